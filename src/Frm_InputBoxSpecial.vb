''' <summary>
''' Collects one line of text and hands it back through globals: OK, or Enter via the form's
''' KeyPress, sets gbOKPressed and copies Txt_Code into gReponseInputBoxSpecial, while Cancel sets a
''' Cancel result and clears sVal.
''' </summary>
Public Class Frm_InputBoxSpecial

    Public sVal As String

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        sVal = ""
        Me.Close()
    End Sub

    Private Sub Frm_InputBox_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Txt_Code.Focus()
        Txt_Code.SelectAll()
        ' Because this copy is made on every activation, gReponseInputBoxSpecial already holds the
        ' preset text before OK is pressed; use gbOKPressed to tell the cases apart.
        gReponseInputBoxSpecial = Txt_Code.Text
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Touche entrée pressée
        If e.KeyChar = Chr(13) Then
            ' PerformClick puts Enter on the same path as the OK button.
            OK_Button.PerformClick()
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        gbOKPressed = True
        gReponseInputBoxSpecial = Txt_Code.Text
        Me.Close()
    End Sub

    Private Sub Frm_InputBoxSpecial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
