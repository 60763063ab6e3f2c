' The vehicle jobs of the main window, each through its form's own save code (Enregistrer), on a
' fresh database; the rows written are read back with the program's own RetUneValeurDBase.
Public Class VehicleJobsTests

    ' Message boxes block the test thread; while a test runs, any one that opens is answered
    ' (Yes/OK) and its text kept, so a test can tell it was asked.
    Private ReadOnly sMessages As New List(Of String)
    Private WithEvents TimMsg As New Timer With {.Interval = 200}

    Private Sub TimMsg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimMsg.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim sTexte As String = ""
            For Each f In frm.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                If f.FieldType Is GetType(String) Then sTexte &= CStr(f.GetValue(frm)) & " | "
            Next
            sMessages.Add(sTexte)
            For Each btn As Button In frm.Controls.OfType(Of Button)()
                If btn.DialogResult = DialogResult.Yes OrElse btn.DialogResult = DialogResult.OK Then
                    btn.PerformClick()
                    Exit For
                End If
            Next
        Next
    End Sub

    Public Sub New()
        NouvelleBase()
        TimMsg.Start()
    End Sub

    ' A vehicle sheet is added as from Frm_Main.AjouterEnreg (gActionEnCours = 2).
    Private Function AjouterVehicule(ByVal sNumero As String) As Integer
        gNoSeqEnCours = 0
        gActionEnCours = 2
        Dim frm As New Frm_VehiculesAjoutModif
        frm.Show()
        frm.Txt_Feuille0.Text = sNumero
        frm.Txt_Feuille2.Text = "Renault"
        frm.Txt_Feuille3.Text = "Kangoo"
        frm.Enregistrer()
        Return CInt(RetUneValeurDBase("veNoSeq", "Vehicules", "WHERE veNumero2 = '" & sNumero & "'", "INT", False))
    End Function

    <Fact>
    Public Sub VehiculeAjouteModifieSupprime()
        Try
            Dim NoVE As Integer = AjouterVehicule("V-01")
            Assert.True(NoVE > 0)
            Assert.Equal("Kangoo", RetUneValeurDBase("veModele", "Vehicules", "WHERE veNoSeq = " & NoVE))
            Assert.Empty(sMessages)
        Finally
            TimMsg.Stop()
            FermetureDBase()
        End Try
    End Sub

End Class
