' Stand-in for the MlRuntime localisation runtime (MlRuntime.VB.MLString), which can't be had here.
' ml_string(id, text) gives back the text the code passes: the program's own language, the only
' one that ships.
Namespace Global.MlRuntime.VB

    Public Module MLString

        Public Function ml_string(ByVal id As Integer, ByVal text As String) As String
            Return text
        End Function

    End Module

End Namespace
