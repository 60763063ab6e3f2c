Public Class LoginForm1

    ''' <summary>
    ''' Each showing starts with an empty password. A login asked from the main window (menu
    ''' "Verrouiller" or the inactivity lock, bProvMainLogin) can't be cancelled, and keeps the name
    ''' of the accepted login (the form is hidden between showings), read-only: the user who locked
    ''' unlocks. With security off no one logged in, and the empty name stays free.
    ''' </summary>
    Private Sub LoginForm1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub

        Txt_MotPasse.Text = ""
        btnAnnuler.Enabled = Not bProvMainLogin
        Txt_NomUsager.ReadOnly = bProvMainLogin And Txt_NomUsager.Text <> ""
        If Txt_NomUsager.Text = "" Then
            Txt_NomUsager.Select()
        Else
            Txt_MotPasse.Select()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' RetrieveAccessData fills the gNA_* levels of the user and gives False when the name or
        ' the password is refused.
        If RetrieveAccessData(Txt_NomUsager.Text, Txt_MotPasse.Text) Then
            ' From the main window the levels are applied at once; at the start the main
            ' window applies them itself when it first shows.
            If bProvMainLogin Then Frm_Main.CheckUserAccess(True)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox(ml_string(9110, "Le nom d'usager ou le mot de passe est invalide. Veuillez vérifier et corriger s.v.p."), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Txt_MotPasse.Text = ""
            Txt_MotPasse.Select()
        End If
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub LoginForm1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A lock ends only with an accepted login: closing the window does not unlock.
        If bProvMainLogin And Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then e.Cancel = True
    End Sub

    Private Sub Txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_NomUsager.Enter, Txt_MotPasse.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_NomUsager.Leave, Txt_MotPasse.Leave
        sender.backcolor = Color.White
    End Sub

End Class
