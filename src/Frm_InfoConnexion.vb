''' <summary>
''' Edits the database server name and data folder: Load fills both fields from globals, and saving
''' copies them back into globals and slots 2 and 3 of gTablFichier, then writes that array to
''' config.cfg under the application data folder. When gNA_CONFIG_ConnexionBaseDonnees is 2, the
''' save button is disabled and Enregistrer leaves everything unchanged. Pressing Enter also saves.
''' Cancel ends the whole program when bProvLoadApp is set, otherwise it just closes the form.
''' </summary>
Public Class Frm_InfoConnexion

    ''' <summary>
    ''' The Enter-key handler can call this too, which bypasses the disabled button, so the mode
    ''' check here is what keeps automatic mode read-only.
    ''' </summary>
    Sub Enregistrer()
        If gNA_CONFIG_ConnexionBaseDonnees = 2 Then 'Connexion Automatique
            'ne rien faire car le répertoire et le nom server ne peuvent être modifié manuellement lorsqu'on est en mode de connexion automatique tel que configuré dans le menu Dbases dans le fichier de config.
        Else
            gs2ServeurDBase = cmbServerName.Text
            sCheminData = txtCheminData.Text
            ' sCheminData and gs3CheminData both receive the same folder.
            gs3CheminData = sCheminData
            gTablFichier(2) = gs2ServeurDBase
            gTablFichier(3) = sCheminData

            ' The whole array is written, so the slots not set above keep whatever values they
            ' held before.
            WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

            ' The restart notice is shown only when the form was opened from the menu, before the
            ' form is closed and disposed.
            If bProvMenuInfoConnexion = True Then
                MsgBox(ml_string(652, "Vous devrez redémarrer le logiciel avant que les modifications ne prennent effet."))
            End If

            Close()
            Dispose()
        End If
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheminData.Enter, cmbServerName.Enter
        ' Late-bound, so it works for both the combo box and the text box; the matching Leave
        ' handler restores white.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServerName.Leave, txtCheminData.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' When opened during startup, cancelling stops the program at once rather than continuing
        ' without a connection.
        If bProvLoadApp = True Then
            End
        Else
            Close()
            Dispose()
        End If
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Enregistrer()
        End If
    End Sub

    Private Sub Frm_InfoConnexion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If gsErreurConnexion = "" Then
            Button1.Visible = False
        Else
            Button1.Visible = True
        End If
        cmbServerName.Text = gs2ServeurDBase
        txtCheminData.Text = sCheminData

        If gNA_CONFIG_ConnexionBaseDonnees = 2 Then
            btnEnregistrer.Enabled = False
        End If

        If bProvMenuInfoConnexion = True Then
            Label1.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox(gsErreurConnexion)
    End Sub

    Private Sub cmbServerName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbServerName.SelectedIndexChanged

    End Sub

    Private Sub cmbServerName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServerName.TextChanged
        ' The folder button appears only when the server is "(local)" or this machine's own name.
        If cmbServerName.Text = "(local)" Or cmbServerName.Text = ComputerName Then
            btnShowFileInFolder.Visible = True
        Else
            btnShowFileInFolder.Visible = False
        End If
    End Sub

    Private Sub btnShowFileInFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowFileInFolder.Click
        ' Backslashes become forward slashes before the path is handed to the xdg-open helper.
        OuvrirAvecXdgOpen(txtCheminData.Text.Replace("\", "/"))
    End Sub
End Class
