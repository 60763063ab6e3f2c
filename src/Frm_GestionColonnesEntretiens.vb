''' <summary>
''' Lets the user choose which of nine maintenance columns are enabled, each stored as a global
''' string flag of "1" or "0". On load the checkboxes are set from those globals. Saving, by button
''' or Enter key, writes the checkbox states back into the globals, copies them into slots 73 to 81
''' of gTablFichier, writes that whole array to config.cfg, then closes the form. Cancel closes
''' without changing the globals or the file.
''' </summary>
Public Class Frm_GestionColonnesEntretiens

    ''' <summary>
    ''' Shared by the save button and the Enter key handler, so both paths persist identically.
    ''' Flags are kept as the strings "1"/"0" rather than Booleans because they go straight into the
    ''' string array written to the config file.
    ''' </summary>
    Sub Enregistrer()

        If chkColonne0.Checked = True Then
            g73ColonneEntretien0 = "1"

        Else
            g73ColonneEntretien0 = "0"
        End If

        If chkColonne1.Checked = True Then
            g74ColonneEntretien1 = "1"

        Else
            g74ColonneEntretien1 = "0"
        End If

        If chkColonne2.Checked = True Then
            g75ColonneEntretien2 = "1"
        Else
            g75ColonneEntretien2 = "0"
        End If




        If chkColonne3.Checked = True Then
            g76ColonneEntretien3 = "1"

        Else
            g76ColonneEntretien3 = "0"
        End If

        If chkColonne4.Checked = True Then
            g77ColonneEntretien4 = "1"

        Else
            g77ColonneEntretien4 = "0"
        End If

        If chkColonne5.Checked = True Then
            g78ColonneEntretien5 = "1"

        Else
            g78ColonneEntretien5 = "0"
        End If


        If chkColonne6.Checked = True Then
            g79ColonneEntretien6 = "1"

        Else
            g79ColonneEntretien6 = "0"
        End If

        If chkColonne7.Checked = True Then
            g80ColonneEntretien7 = "1"

        Else
            g80ColonneEntretien7 = "0"
        End If

        If chkColonne8.Checked = True Then
            g81ColonneEntretien8 = "1"

        Else
            g81ColonneEntretien8 = "0"
        End If


        ' Each flag's slot matches the number in its global's name, e.g. g77ColonneEntretien4 goes
        ' to index 77. Every other slot of gTablFichier is written out with whatever value it
        ' already holds.
        gTablFichier(73) = g73ColonneEntretien0
        gTablFichier(74) = g74ColonneEntretien1
        gTablFichier(75) = g75ColonneEntretien2
        gTablFichier(76) = g76ColonneEntretien3
        gTablFichier(77) = g77ColonneEntretien4
        gTablFichier(78) = g78ColonneEntretien5
        gTablFichier(79) = g79ColonneEntretien6
        gTablFichier(80) = g80ColonneEntretien7
        gTablFichier(81) = g81ColonneEntretien8

        ' The path is joined with a literal backslash, so sCheminApplicationDataFolder must not
        ' end with one.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        ' The form is closed and disposed right after saving, so it cannot be reused and must be
        ' created anew to open again.
        Close()
        Dispose()

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Keys.Enter converted with ChrW is the carriage-return character, which is what KeyPress
        ' reports for the Enter key.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Enregistrer()
        End If
    End Sub

    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only the exact string "1" checks a box; "0", an empty string or Nothing all leave it
        ' unchecked.
        If g73ColonneEntretien0 = "1" Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If g74ColonneEntretien1 = "1" Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If g75ColonneEntretien2 = "1" Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g76ColonneEntretien3 = "1" Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If g77ColonneEntretien4 = "1" Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If
        If g78ColonneEntretien5 = "1" Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If
        If g79ColonneEntretien6 = "1" Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If

        If g80ColonneEntretien7 = "1" Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If

        If g81ColonneEntretien8 = "1" Then
            chkColonne8.Checked = True
        Else
            chkColonne8.Checked = False
        End If
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Leaves the globals and config.cfg untouched, so any checkbox changes are discarded.
        Close() : Dispose()
    End Sub
End Class
