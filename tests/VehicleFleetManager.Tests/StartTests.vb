Public Class StartTests

    ' The program's start (Frm_Main_Load) on a user whose application-data folder is empty:
    ' config.cfg is made there, and the database is made from the schema in the default data
    ' folder beside it, then connected.
    <Fact>
    Public Sub LeDemarrageSurUnDossierVideCreeConfigEtBase()
        Dim sDossierProgramme As String = Path.Combine(DossierUsagerVide(), "VehicleFleetManager")

        Dim frm As New Frm_Main
        Try
            frm.Show()

            Assert.True(File.Exists(Path.Combine(sDossierProgramme, "config.cfg")))
            Assert.True(File.Exists(Path.Combine(sDossierProgramme, "GESTIONFLOTTE.FDB")))
            Assert.True(gConnexionOK, gsErreurConnexion)
        Finally
            frm.Close()
            FermetureDBase()
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        End Try
    End Sub

    ' A user's new, empty application-data folder.
    Private Function DossierUsagerVide() As String
        DossierUsagerVide = Path.Combine(Path.GetTempPath(), "vfm-start-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(DossierUsagerVide)
        ' Under Mono, the application-data folder is XDG_CONFIG_HOME; a new process has no data folder yet.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", DossierUsagerVide)
        sCheminData = ""
    End Function

    ' After that start, a window that takes its size from config.cfg, whose slot is still empty,
    ' opens at its designed size, so that each of its controls is in it.
    <Fact>
    Public Sub UneFenetreSansTailleEnregistreeSOuvreASaTailleDessinee()
        DossierUsagerVide()
        Dim frm As New Frm_Main
        Dim Liste As New Frm_WorkOrdersListeGlobale
        Dim TailleDessinee As Drawing.Size = Liste.ClientSize
        Try
            frm.Show()
            Liste.Show()
            Assert.Equal(TailleDessinee, Liste.ClientSize)
        Finally
            Liste.Dispose()
            frm.Close()
            FermetureDBase()
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        End Try
    End Sub

End Class
