''' <summary>
''' Shows an error message in a dialog whose text box is fully selected on load, so it can be copied
''' at once; Button1 closes it.
''' </summary>
Public Class Frm_MessageErreur

    Private Sub Frm_MessageErreur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtMessage.SelectAll()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
