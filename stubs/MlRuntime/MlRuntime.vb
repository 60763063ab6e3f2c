' Stand-in for the MlRuntime localisation runtime's MlRuntime class, which can't be had here.
' LanguageChanged is raised when the user picks a language (SelectLanguage).
Namespace Global.MlRuntime

    Public Class MlRuntime

        Public Shared Event LanguageChanged()

        Friend Shared Sub RaiseLanguageChanged()
            RaiseEvent LanguageChanged()
        End Sub

    End Class

End Namespace
