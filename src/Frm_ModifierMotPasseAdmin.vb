Imports System.Data.OleDb

Public Class Frm_ModifierMotPasseAdmin

    ''' <summary>
    ''' Reads rcMotPasseAdmin from ReglesCompil and compares it with the old-password box, then
    ''' checks that the new and confirmation boxes match. Only when both checks pass does it write
    ''' the new password, report success and close the form. On a failed check it focuses the faulty
    ''' box with its whole text selected and returns, leaving the form open for correction.
    ''' </summary>
    Public Sub Enregistrer()
        Dim Drd As OleDbDataReader = Nothing
        LectureFBReader(Drd, "SELECT rcMotPasseAdmin FROM ReglesCompil", Nothing)
        Drd.Read()
        Dim MotPasseAdmin As String = Drd.GetString(0)
        ' The reader is closed before any further query, so the connection behind it is not left
        ' with an open reader.
        Drd.Close()

        If MotPasseAdmin <> Txt_AncMotPasse.Text Then
            MsgBox(ml_string(664, "L'ancien mot de passe saisi est invalide. Veuillez vérifier et corriger s.v.p."), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Txt_AncMotPasse.Focus()
            Txt_AncMotPasse.SelectionStart = 0
            Txt_AncMotPasse.SelectionLength = Len(Txt_AncMotPasse.Text)
            Exit Sub
        End If
        If Txt_NouvMotPasse.Text <> Txt_Confirmation.Text Then
            MsgBox(ml_string(666, "La confirmation du mot de passe est invalide. Veuillez vérifier et corriger s.v.p."), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Txt_Confirmation.Focus()
            Txt_Confirmation.SelectionStart = 0
            Txt_Confirmation.SelectionLength = Len(Txt_Confirmation.Text)
            Exit Sub
        End If

        ' The UPDATE has no WHERE clause, so every row of ReglesCompil receives the new password.
        ' The text goes through CheckApos before being put inside the quoted literal.
        ExecuteQuery("UPDATE ReglesCompil SET rcMotPasseAdmin = '" & CheckApos(Txt_NouvMotPasse.Text) & "'")
        MsgBox(ml_string(668, "Le mot de passe administrateur a été modifié avec succès!"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")

        ' Closing and disposing here means a successful save ends the dialog, just as the cancel
        ' button does.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Enter in this box runs the same save as the button, so a failed check simply reselects the
    ''' faulty box.
    ''' </summary>
    Private Sub Txt_AncMotPasse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_AncMotPasse.KeyPress
        If e.KeyChar = ChrW(13) Then
            Enregistrer()
        End If
    End Sub

    Private Sub Txt_Confirmation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Confirmation.KeyPress
        If e.KeyChar = ChrW(13) Then
            Enregistrer()
        End If
    End Sub

    Private Sub Txt_NouvMotPasse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_NouvMotPasse.KeyPress
        If e.KeyChar = ChrW(13) Then
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' The three password boxes share these Enter/Leave handlers to highlight the focused one.
    ''' Because sender is typed as Object, backcolor is set through late binding.
    ''' </summary>
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_AncMotPasse.Enter, Txt_NouvMotPasse.Enter, Txt_Confirmation.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_AncMotPasse.Leave, Txt_NouvMotPasse.Leave, Txt_Confirmation.Leave
        sender.backcolor = Color.White
    End Sub


    Private Sub Frm_ModifierMotPasseAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' This form-wide handler lets Enter save from any control on the form.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(13) Then
            Enregistrer()
            e.Handled = True ' With KeyPreview the text box's own KeyPress would otherwise save a second time.
        End If
    End Sub
End Class
