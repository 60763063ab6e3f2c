''' <summary>
''' Checks that a language confirmed in the SelectLanguage dialog is reused at the next start
''' without showing the dialog, by counting dialog showings and LanguageChanged events. The user's
''' saved language file is set aside first and put back afterwards.
''' </summary>
Public Class LanguageTests

    ' The language menu saves the choice; at the next start LoadSettingsAndShow(False) reads it
    ' back and shows no dialog.
    <Fact>
    Public Sub LeChoixDeLangueEstReluAuDemarrageSuivant()
        Dim sFichier As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "VehicleFleetManager", "langue.cfg")
        Dim sChoixUtilisateur As String = Nothing
        ' Removing any saved choice means the file read at the second start can only be the one
        ' this test's first dialog writes.
        If File.Exists(sFichier) Then
            sChoixUtilisateur = File.ReadAllText(sFichier)
            File.Delete(sFichier)
        End If

        Dim nAffichages As Integer = 0
        Dim nChangements As Integer = 0
        Dim hChangement As Global.MlRuntime.MlRuntime.LanguageChangedEventHandler = Sub() nChangements += 1
        AddHandler Global.MlRuntime.MlRuntime.LanguageChanged, hChangement
        Try
            ' Language menu: the dialog opens and the user confirms the language shown.
            Dim frmMenu As New Global.MlRuntime.SelectLanguage
            AddHandler frmMenu.Shown, Sub()
                                          nAffichages += 1
                                          ' Clicking the AcceptButton confirms the language shown;
                                          ' the cast needs AcceptButton to be a Button.
                                          CType(frmMenu.AcceptButton, Button).PerformClick()
                                      End Sub
            frmMenu.LoadSettingsAndShow(True)
            frmMenu.Dispose()

            ' Next start.
            Dim frmDemarrage As New Global.MlRuntime.SelectLanguage
            AddHandler frmDemarrage.Shown, Sub()
                                               nAffichages += 1
                                               ' If the second start wrongly showed the dialog,
                                               ' closing it lets the test continue and makes
                                               ' nAffichages 2, so the first assertion fails.
                                               frmDemarrage.Close()
                                           End Sub
            frmDemarrage.LoadSettingsAndShow(False)
            frmDemarrage.Dispose()

            Assert.Equal(1, nAffichages)
            Assert.Equal(1, nChangements)
        Finally
            ' LanguageChanged is shared, so the handler is removed even on failure to keep it out
            ' of other tests.
            RemoveHandler Global.MlRuntime.MlRuntime.LanguageChanged, hChangement
            If sChoixUtilisateur IsNot Nothing Then
                File.WriteAllText(sFichier, sChoixUtilisateur)
            ElseIf File.Exists(sFichier) Then
                File.Delete(sFichier)
            End If
        End Try
    End Sub

End Class
