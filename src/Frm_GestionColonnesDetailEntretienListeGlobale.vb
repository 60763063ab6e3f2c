''' <summary>
''' Lets the user turn five column flags on or off and saves the choice. On load, each checkbox
''' shows the state of its shared flag, g330 to g334. Saving copies the boxes back into those flags,
''' then into slots 330 to 334 of gTablFichier, and writes that array to config.cfg under the
''' application data folder before closing. Cancel closes without touching the flags or the file.
''' </summary>
Public Class Frm_GestionColonnesDetailEntretienListeGlobale

    ''' <summary>
    ''' A checked box stores 1 and an unchecked box stores 0, so after a save each flag is 0 or 1
    ''' whatever it held before. The Save button and the Enter key both call this.
    ''' </summary>
    Sub Enregistrer()


        If chkColonne0.Checked = True Then
            g330ColonneDetailEntretiensGlobal0 = 1
        Else
            g330ColonneDetailEntretiensGlobal0 = 0
        End If

        If chkColonne1.Checked = True Then
            g331ColonneDetailEntretiensGlobal1 = 1
        Else
            g331ColonneDetailEntretiensGlobal1 = 0
        End If

        If chkColonne2.Checked = True Then
            g332ColonneDetailEntretiensGlobal2 = 1
        Else
            g332ColonneDetailEntretiensGlobal2 = 0
        End If

        If chkColonne3.Checked = True Then
            g333ColonneDetailEntretiensGlobal3 = 1
        Else
            g333ColonneDetailEntretiensGlobal3 = 0
        End If

        If chkColonne4.Checked = True Then
            g334ColonneDetailEntretiensGlobal4 = 1
        Else
            g334ColonneDetailEntretiensGlobal4 = 0
        End If

        ' Each slot index matches the number in its flag's name, so a checked first box puts "1"
        ' in gTablFichier(330).
        gTablFichier(330) = g330ColonneDetailEntretiensGlobal0.ToString

        gTablFichier(331) = g331ColonneDetailEntretiensGlobal1.ToString

        gTablFichier(332) = g332ColonneDetailEntretiensGlobal2.ToString

        gTablFichier(333) = g333ColonneDetailEntretiensGlobal3.ToString

        gTablFichier(334) = g334ColonneDetailEntretiensGlobal4.ToString


        ' The whole array is passed, so every setting it holds is written in this one call along
        ' with these five slots.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)


        Close()
        Dispose()

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()

    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyClass.KeyPress
        ' Chr(13) is carriage return, so pressing Enter saves and closes the form just as the Save
        ' button does.
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If
    End Sub

  
    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A box is checked only when its flag equals exactly 1. Any other value, such as 2, shows
        ' as unchecked and is saved back as 0.
        If g330ColonneDetailEntretiensGlobal0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If g331ColonneDetailEntretiensGlobal1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If g332ColonneDetailEntretiensGlobal2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g333ColonneDetailEntretiensGlobal3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If g334ColonneDetailEntretiensGlobal4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If

    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Nothing is copied to the flags or the array before closing, so Cancel leaves the shared
        ' state and config.cfg as they were.
        Close()
        Dispose()
    End Sub

End Class
