''' <summary>
''' Lets the user switch ten global integer flags on or off through ten matching checkboxes, where 1
''' means checked and 0 means unchecked. On load, each checkbox is set from its flag. Saving, by the
''' Save button or the Enter key, writes the boxes back to the flags, copies the flags as strings
''' into slots 260 to 269 of the shared gTablFichier array, and writes that array to config.cfg
''' under the application data folder. Cancel closes the form without touching the flags or the
''' file.
''' </summary>
Public Class Frm_GestionColonnesPneus

    ''' <summary>
    ''' Flags are set before the array slots because each slot is filled from its flag, so memory
    ''' and file stay in step. For example, a checked chkColonne3 makes g263ColonnePneus3 = 1 and
    ''' then gTablFichier(263) = "1".
    ''' </summary>
    Sub Enregistrer()

        If chkColonne0.Checked = True Then
            g260ColonnePneus0 = 1
        Else
            g260ColonnePneus0 = 0
        End If

        If chkColonne1.Checked = True Then
            g261ColonnePneus1 = 1
        Else
            g261ColonnePneus1 = 0
        End If

        If chkColonne2.Checked = True Then
            g262ColonnePneus2 = 1
        Else
            g262ColonnePneus2 = 0
        End If

        If chkColonne3.Checked = True Then
            g263ColonnePneus3 = 1
        Else
            g263ColonnePneus3 = 0
        End If

        If chkColonne4.Checked = True Then
            g264ColonnePneus4 = 1
        Else
            g264ColonnePneus4 = 0
        End If


        If chkColonne5.Checked = True Then
            g265ColonnePneus5 = 1
        Else
            g265ColonnePneus5 = 0
        End If


        If chkColonne6.Checked = True Then
            g266ColonnePneus6 = 1
        Else
            g266ColonnePneus6 = 0
        End If


        If chkColonne7.Checked = True Then
            g267ColonnePneus7 = 1
        Else
            g267ColonnePneus7 = 0
        End If


        If chkColonne8.Checked = True Then
            g268ColonnePneus8 = 1
        Else
            g268ColonnePneus8 = 0
        End If


        If chkColonne9.Checked = True Then
            g269ColonnePneus9 = 1
        Else
            g269ColonnePneus9 = 0
        End If


        ' Each slot index matches the number in its flag's name, 260 through 269.
        gTablFichier(260) = g260ColonnePneus0.ToString()
        gTablFichier(261) = g261ColonnePneus1.ToString()
        gTablFichier(262) = g262ColonnePneus2.ToString()
        gTablFichier(263) = g263ColonnePneus3.ToString()
        gTablFichier(264) = g264ColonnePneus4.ToString()
        gTablFichier(265) = g265ColonnePneus5.ToString()
        gTablFichier(266) = g266ColonnePneus6.ToString()
        gTablFichier(267) = g267ColonnePneus7.ToString()
        gTablFichier(268) = g268ColonnePneus8.ToString()
        gTablFichier(269) = g269ColonnePneus9.ToString()
        ' The whole array is written, so every other setting currently held in gTablFichier is
        ' saved to the file as well.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        ' The form is disposed after saving, so this instance cannot be shown again.
        Close()
        Dispose()
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Call Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Enter is 13, the carriage-return character, so pressing Enter saves exactly like
        ' the Save button.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only the exact value 1 checks a box. Any other stored value, such as 2, leaves it
        ' unchecked, and a later save writes it back as 0.
        If g260ColonnePneus0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If g261ColonnePneus1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If g262ColonnePneus2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g263ColonnePneus3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If g264ColonnePneus4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If

        If g265ColonnePneus5 = 1 Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If

        If g266ColonnePneus6 = 1 Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If

        If g267ColonnePneus7 = 1 Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If

        If g268ColonnePneus8 = 1 Then
            chkColonne8.Checked = True
        Else
            chkColonne8.Checked = False
        End If

        If g269ColonnePneus9 = 1 Then
            chkColonne9.Checked = True
        Else
            chkColonne9.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checkbox changes are discarded here, because only Enregistrer copies them into the flags and
    ''' the file.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Close()
        Dispose()
    End Sub
End Class
