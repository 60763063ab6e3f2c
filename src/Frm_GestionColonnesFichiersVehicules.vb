''' <summary>
''' Edits four on/off flags for the columns of the vehicles' files, kept in the globals
''' g226ColonneFichiersVehicules0 to 3. On load, the checkboxes are set from those globals.
''' Enregistrer runs from the save button or from Enter in the form's KeyPress handler. It turns
''' each box into 1 or 0, copies the values as text into gTablFichier slots 226 to 229, and passes
''' the whole array to WriteFile for config.cfg. Cancel closes the form without changing anything.
''' </summary>
Public Class Frm_GestionColonnesFichiersVehicules
    ''' <summary>
    ''' The globals are updated first because the array slots are filled from them, not from the
    ''' checkboxes directly.
    ''' </summary>
    Public Sub Enregistrer()
        If chkColonne0.Checked = True Then
            g226ColonneFichiersVehicules0 = 1
        Else
            g226ColonneFichiersVehicules0 = 0
        End If
        If chkColonne1.Checked = True Then
            g227ColonneFichiersVehicules1 = 1
        Else
            g227ColonneFichiersVehicules1 = 0
        End If
        If chkColonne2.Checked = True Then
            g228ColonneFichiersVehicules2 = 1
        Else
            g228ColonneFichiersVehicules2 = 0
        End If
        If chkColonne3.Checked = True Then
            g229ColonneFichiersVehicules3 = 1
        Else
            g229ColonneFichiersVehicules3 = 0
        End If
        ' Each global goes to the slot of its number (194 to 197 belong to the accidents' columns).
        gTablFichier(226) = g226ColonneFichiersVehicules0.ToString
        gTablFichier(227) = g227ColonneFichiersVehicules1.ToString
        gTablFichier(228) = g228ColonneFichiersVehicules2.ToString
        gTablFichier(229) = g229ColonneFichiersVehicules3.ToString
        ' The full array is written, so every setting gTablFichier currently holds is saved, not
        ' only these four slots.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        ' Dispose follows Close, so this instance cannot be reopened and a new one is needed each
        ' time.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' ChrW(13) is the Enter key, which saves exactly as the save button does.
        If e.KeyChar = ChrW(13) Then
            Enregistrer()
        End If
    End Sub


    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the value 1 checks a box; 0 or any other number leaves it unchecked, and saving
        ' then stores 0.
        If g226ColonneFichiersVehicules0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If
        If g227ColonneFichiersVehicules1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If
        If g228ColonneFichiersVehicules2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If
        If g229ColonneFichiersVehicules3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Nothing is written, so the globals and the file keep their earlier values.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
