''' <summary>
''' Purchase help (menu MnuDemoActivation, GotoOrderPage): opens the order and contact pages in
''' the browser. It sells nothing and changes no edition; the activation code is entered in
''' Frm_About.
''' </summary>
Public Class Frm_AideAchat

    Private Sub btnCommanderHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommanderHome.Click
        GotoOrderVersion("home")
    End Sub

    Private Sub btnCommanderPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommanderPro.Click
        GotoOrderVersion("pro")
    End Sub

    Private Sub btnPageCommande_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageCommande.Click
        GotoOrderPageWebsite()
    End Sub

    Private Sub btnContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContact.Click
        GotoContactPage()
    End Sub

    Private Sub btnFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFermer.Click
        Me.Close()
    End Sub

End Class
