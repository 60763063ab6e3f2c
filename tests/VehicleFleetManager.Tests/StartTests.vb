Public Class StartTests

    ' The program's start (Frm_Main_Load) on a user whose application-data folder is empty:
    ' config.cfg is made there, and the database is made from the schema in the default data
    ' folder beside it, then connected.
    <Fact>
    Public Sub LeDemarrageSurUnDossierVideCreeConfigEtBase()
        Dim sDossierUsager As String = Path.Combine(Path.GetTempPath(), "vfm-start-" & Guid.NewGuid().ToString("N"))
        Dim sDossierProgramme As String = Path.Combine(sDossierUsager, "VehicleFleetManager")
        Directory.CreateDirectory(sDossierUsager)
        ' Under Mono, the application-data folder is XDG_CONFIG_HOME; a new process has no data folder yet.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", sDossierUsager)
        sCheminData = ""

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

End Class
