' Lets the user choose which of thirteen columns are turned on, each checkbox chkColonneN standing
' for the global flag whose number is 146 + N. On load, the form copies those globals into the
' checkboxes. Saving, by the button or the Enter key, copies the checkbox states back into the
' globals as 1 or 0. It then copies those values into gTablFichier slots 146 to 158, writes the
' whole array to config.cfg and closes the form. Cancelling closes without writing anything back.
Option Explicit On

Public Class Frm_GestionColonnesPleinsEssence

    ''' <summary>
    ''' Each flag gets 1 when its box is checked and 0 otherwise, so the flags only ever hold those
    ''' two values. For example, checking only chkColonne3 leaves g149ColonnePleinsEssence3 at 1 and
    ''' the other twelve at 0.
    ''' </summary>
    Public Sub Enregistrer()
        If chkColonne0.Checked = True Then
            g146ColonnePleinsEssence0 = 1
        Else
            g146ColonnePleinsEssence0 = 0
        End If

        If chkColonne1.Checked = True Then
            g147ColonnePleinsEssence1 = 1
        Else
            g147ColonnePleinsEssence1 = 0
        End If

        If chkColonne2.Checked = True Then
            g148ColonnePleinsEssence2 = 1
        Else
            g148ColonnePleinsEssence2 = 0
        End If

        If chkColonne3.Checked = True Then
            g149ColonnePleinsEssence3 = 1
        Else
            g149ColonnePleinsEssence3 = 0
        End If

        If chkColonne4.Checked = True Then
            g150ColonnePleinsEssence4 = 1
        Else
            g150ColonnePleinsEssence4 = 0
        End If

        If chkColonne5.Checked = True Then
            g151ColonnePleinsEssence5 = 1
        Else
            g151ColonnePleinsEssence5 = 0
        End If

        If chkColonne6.Checked = True Then
            g152ColonnePleinsEssence6 = 1
        Else
            g152ColonnePleinsEssence6 = 0
        End If

        If chkColonne7.Checked = True Then
            g153ColonnePleinsEssence7 = 1
        Else
            g153ColonnePleinsEssence7 = 0
        End If

        If chkColonne8.Checked = True Then
            g154ColonnePleinsEssence8 = 1
        Else
            g154ColonnePleinsEssence8 = 0
        End If


        If chkColonne9.Checked = True Then
            g155ColonnePleinsEssence9 = 1
        Else
            g155ColonnePleinsEssence9 = 0
        End If


        If chkColonne10.Checked = True Then
            g156ColonnePleinsEssence10 = 1
        Else
            g156ColonnePleinsEssence10 = 0
        End If

        If chkColonne11.Checked = True Then
            g157ColonnePleinsEssence11 = 1
        Else
            g157ColonnePleinsEssence11 = 0
        End If

        If chkColonne12.Checked = True Then
            g158ColonnePleinsEssence12 = 1
        Else
            g158ColonnePleinsEssence12 = 0
        End If

        ' The index into gTablFichier equals the number in the flag's name: slot 146 holds column
        ' 0 and slot 158 holds column 12. This method changes only these thirteen slots. Every
        ' other entry of gTablFichier is passed to WriteFile as it already stands.
        gTablFichier(146) = CStr(g146ColonnePleinsEssence0)
        gTablFichier(147) = CStr(g147ColonnePleinsEssence1)
        gTablFichier(148) = CStr(g148ColonnePleinsEssence2)
        gTablFichier(149) = CStr(g149ColonnePleinsEssence3)

        gTablFichier(150) = CStr(g150ColonnePleinsEssence4)
        gTablFichier(151) = CStr(g151ColonnePleinsEssence5)
        gTablFichier(152) = CStr(g152ColonnePleinsEssence6)
        gTablFichier(153) = CStr(g153ColonnePleinsEssence7)
        gTablFichier(154) = CStr(g154ColonnePleinsEssence8)
        gTablFichier(155) = CStr(g155ColonnePleinsEssence9)
        gTablFichier(156) = CStr(g156ColonnePleinsEssence10)
        gTablFichier(157) = CStr(g157ColonnePleinsEssence11)
        gTablFichier(158) = CStr(g158ColonnePleinsEssence12)


        ' The globals and the array are updated before this write. If WriteFile throws, the
        ' in-memory settings already hold the new choices and the form stays open. Dispose follows
        ' Close, so this form instance cannot be shown again after a save.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    ''' <summary>
    ''' Pressing Enter saves exactly as the button does, including writing the file and closing the
    ''' form.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then

            Enregistrer()

        End If
    End Sub

    ''' <summary>
    ''' Only a flag equal to "1" checks its box. Any other value, such as 0 or an empty value,
    ''' leaves the box unchecked. For example, if g150ColonnePleinsEssence4 is "1", then chkColonne4
    ''' starts checked.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g146ColonnePleinsEssence0 = "1" Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If g147ColonnePleinsEssence1 = "1" Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If
        If g148ColonnePleinsEssence2 = "1" Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g149ColonnePleinsEssence3 = "1" Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If
        If g150ColonnePleinsEssence4 = "1" Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If
        If g151ColonnePleinsEssence5 = "1" Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If

        If g152ColonnePleinsEssence6 = "1" Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If

        If g153ColonnePleinsEssence7 = "1" Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If

        If g154ColonnePleinsEssence8 = "1" Then
            chkColonne8.Checked = True
        Else
            chkColonne8.Checked = False
        End If

        If g155ColonnePleinsEssence9 = "1" Then
            chkColonne9.Checked = True
        Else
            chkColonne9.Checked = False
        End If

        If g156ColonnePleinsEssence10 = "1" Then
            chkColonne10.Checked = True
        Else
            chkColonne10.Checked = False
        End If

        If g157ColonnePleinsEssence11 = "1" Then
            chkColonne11.Checked = True
        Else
            chkColonne11.Checked = False
        End If

        If g158ColonnePleinsEssence12 = "1" Then
            chkColonne12.Checked = True
        Else
            chkColonne12.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' The checkbox states are copied out only by Enregistrer, so closing here discards any
    ''' changes. Neither the globals nor config.cfg are touched.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
