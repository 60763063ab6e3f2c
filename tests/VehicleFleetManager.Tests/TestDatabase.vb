' Shared set-up for the tests: a fresh data folder with an embedded database made from the
' program's schema, through the program's own connection code (Module1.ConnexionDBase).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestDatabase

    ''' <summary>
    ''' Points the program at a new empty data folder (config.cfg slots 2 and 3) and connects,
    ''' which creates GESTIONFLOTTE.FDB there. Returns the data folder.
    ''' </summary>
    Public Function NouvelleBase() As String
        Dim sDossier As String = Path.Combine(Path.GetTempPath(), "vfm-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDossier)
        ReDim gTablFichier(999)
        For i As Integer = 0 To 999
            gTablFichier(i) = ""
        Next
        gTablFichier(2) = "(local)"
        gTablFichier(3) = sDossier
        sCheminApplicationDataFolder = sDossier
        sCheminData = sDossier
        Assert.True(ConnexionDBase(), gsErreurConnexion)
        Return sDossier
    End Function

End Module
