Public Class Frm_Activation
    Dim FBReader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Each showing reads the identification code as Frm_About shows it and starts with an empty
    ''' activation code.
    ''' </summary>
    Private Sub Frm_Activation_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub

        LectureFBReader(FBReader, "SELECT rcTorvotiaSoftID FROM ReglesCompil", Nothing)
        FBReader.Read()
        lblCodeIdentification.Text = FBReader.GetString(0)
        FBReader.Close()

        Txt_CodeActivation.Text = ""
        Txt_CodeActivation.Select()
    End Sub

    ''' <summary>
    ''' No activation key ships with the program, so no code can be verified here: every code is
    ''' refused, nothing is saved and the edition stays as it is.
    ''' </summary>
    Private Function CodeActivationValide(ByVal sCodeActivation As String) As Boolean
        Return False
    End Function

    Private Sub btnActiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActiver.Click
        If Not CodeActivationValide(Txt_CodeActivation.Text) Then
            MsgBox(ml_string(9120, "Le code d'activation est invalide. Veuillez vérifier et corriger s.v.p."), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Txt_CodeActivation.Select()
            Txt_CodeActivation.SelectAll()
        End If
    End Sub

    Private Sub btnFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFermer.Click
        Me.Close()
    End Sub

End Class
