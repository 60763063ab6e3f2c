' The four forms written for the missing classes: the template picker, the global maintenance
' programme, the vehicle documents and the users of a vehicle group, each through its own code on
' a fresh database.
Public Class ListesTests

    Private ReadOnly Formes As VehicleFleetManager.My.MyProject.MyForms = VehicleFleetManager.My.MyProject.Forms

    ' Runs action once, at the first idle moment of the message loop (of a dialog about to open)
    ' when pret() holds. Timers do not tick inside the test host; Application.Idle is raised.
    Private Sub Quand(ByVal pret As Func(Of Boolean), ByVal action As System.Action)
        Dim h As EventHandler = Nothing
        h = Sub()
                If Not pret() Then Exit Sub
                RemoveHandler Application.Idle, h
                action()
            End Sub
        AddHandler Application.Idle, h
    End Sub

    ' The Yes button of the confirmation box that is open, if any.
    Private Function BoutonOui() As Button
        For Each f As Form In Application.OpenForms
            For Each c As Control In f.Controls
                If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = "Yes" Then Return CType(c, Button)
            Next
        Next
        Return Nothing
    End Function

    Private Sub RepondreOui()
        Quand(Function() BoutonOui() IsNot Nothing, Sub() BoutonOui().PerformClick())
    End Sub

    ' A dialog leaves a WindowsFormsSynchronizationContext on the test thread, under which
    ' FbConnection.ClearAllPools (in FermetureDBase) never returns.
    Private Sub SansContexteFenetres()
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
    End Sub

    Private Function Valeur(ByVal sRequete As String) As String
        Dim Reader As Object = Nothing
        LectureFBReader(Reader, sRequete)
        Reader.Read()
        Valeur = Reader.GetValue(0).ToString
        Reader.Close()
    End Function

    ' The picker hands back the stNoSeq of the chosen template through its default instance
    ' (Frm_Main.LocationsEtEntretiens.vb reads it after ShowDialog), and 0 after Annuler.
    <Fact>
    Public Sub LeChoixDUneListeDEntretiensEstRendu()
        NouvelleBase()
        Try
            ExecuteQuery("INSERT INTO ServicesTemplates (stNom) VALUES ('A - Base')")
            ExecuteQuery("INSERT INTO ServicesTemplates (stNom) VALUES ('B - Hiver')")
            Dim sHiver As String = Valeur("SELECT stNoSeq FROM ServicesTemplates WHERE stNom = 'B - Hiver'")

            Quand(Function() Formes.Frm_SelListeEntretien.Visible, Sub()
                           Formes.Frm_SelListeEntretien.DataGridView1.ClearSelection()
                           Formes.Frm_SelListeEntretien.DataGridView1.Rows(1).Selected = True
                           Formes.Frm_SelListeEntretien.OK()
                       End Sub)
            Formes.Frm_SelListeEntretien.ShowDialog()
            Assert.Equal(CInt(sHiver), Formes.Frm_SelListeEntretien.NoTemplateSelEnCours)

            Quand(Function() Formes.Frm_SelListeEntretien.Visible, Sub() Formes.Frm_SelListeEntretien.btnAnnuler.PerformClick())
            Formes.Frm_SelListeEntretien.ShowDialog()
            Assert.Equal(0, Formes.Frm_SelListeEntretien.NoTemplateSelEnCours)
        Finally
            Formes.Frm_SelListeEntretien.Dispose()
            SansContexteFenetres()
            FermetureDBase()
        End Try
    End Sub

    ' The global programme lists the services of every vehicle; the due-state boxes and the
    ' search boxes narrow it, and a deleted service goes with its ENTRET alert.
    <Fact>
    Public Sub LeProgrammeGlobalListeFiltreEtSupprime()
        ' The due-state boxes are saved in config.cfg, in the program's folder.
        Directory.CreateDirectory(Path.Combine(NouvelleBase(), "VehicleFleetManager"))
        Dim frm As Frm_ProgrammeEntretienListeGlobale = Formes.Frm_ProgrammeEntretienListeGlobale
        Try
            ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele) VALUES ('101', 'Ford', 'F150')")
            ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele) VALUES ('102', 'Toyota', 'Hilux')")
            ExecuteQuery("INSERT INTO ServicesVehicules (svNoVehicule, svDescrService, svFreqRappelActif, svEtatEntretien) SELECT veNoSeq, 'Vidange', 0, 0 FROM Vehicules WHERE veNumero2 = '101'")
            ExecuteQuery("INSERT INTO ServicesVehicules (svNoVehicule, svDescrService, svFreqRappelActif, svEtatEntretien) SELECT veNoSeq, 'Freins', 0, 2 FROM Vehicules WHERE veNumero2 = '102'")
            Dim sFreins As String = Valeur("SELECT svNoSeq FROM ServicesVehicules WHERE svDescrService = 'Freins'")
            ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, alProvNoSeq) VALUES ('ENTRET', " & sFreins & ")")

            g289LargColonneProgrammeEntretienGlobal0 = 100 : g290LargColonneProgrammeEntretienGlobal1 = 100 : g291LargColonneProgrammeEntretienGlobal2 = 100
            g292LargColonneProgrammeEntretienGlobal3 = 100 : g293LargColonneProgrammeEntretienGlobal4 = 100 : g294LargColonneProgrammeEntretienGlobal5 = 100
            g295LargColonneProgrammeEntretienGlobal6 = 100 : g296LargColonneProgrammeEntretienGlobal7 = 100 : g297LargColonneProgrammeEntretienGlobal8 = 100
            g298FenetreProgrammeEntretienGlobalChkBox_NonEchus = 1 : g299FenetreProgrammeEntretienGlobalChkBox_PresqueEchus = 1 : g300FenetreProgrammeEntretienGlobalChkBox_Echus = 1
            g441LargFenetreProgrammeEntretienGlobal = 900 : g442HautFenetreProgrammeEntretienGlobal = 600

            frm.Show()
            Assert.Equal(2, frm.dgvProgrammeEntretien.Rows.Count)

            frm.ChkBox_Echus.Checked = False
            Assert.Equal(1, frm.dgvProgrammeEntretien.Rows.Count)
            frm.ChkBox_Echus.Checked = True

            frm.Txt_Rech1.Text = "toy"
            frm.RefreshDatagridProgrammeEntretien()
            Assert.Equal(1, frm.dgvProgrammeEntretien.Rows.Count)
            Assert.Equal(CInt(sFreins), frm.NoSeqEnCoursProgrammeEntretien)

            RepondreOui()
            frm.btnSupprimerProgrammeEntretien.PerformClick()
            Assert.Equal(0, frm.dgvProgrammeEntretien.Rows.Count)
            Assert.Equal("0", Valeur("SELECT COUNT(*) FROM ServicesVehicules WHERE svNoSeq = " & sFreins))
            Assert.Equal("0", Valeur("SELECT COUNT(*) FROM Alertes WHERE alProvNoSeq = " & sFreins))
        Finally
            frm.Close()
            frm.Dispose()
            SansContexteFenetres()
            FermetureDBase()
        End Try
    End Sub

    ' A document is attached to a vehicle (FichiersVehicules), then modified through the same form.
    <Fact>
    Public Sub UnDocumentEstJointAUnVehiculePuisModifie()
        NouvelleBase()
        Try
            ExecuteQuery("INSERT INTO Vehicules (veNumero2) VALUES ('101')")
            Dim sVehicule As String = Valeur("SELECT MAX(veNoSeq) FROM Vehicules")
            bProvFrm_Main = False

            gActionFichiersVehiculesEnCours = 2
            Dim frm As Frm_FichiersVehiculesAjoutModif = Formes.Frm_FichiersVehiculesAjoutModif
            frm.NoVehiculeEnCours = CInt(sVehicule)
            frm.Show()
            frm.Txt_Feuille0.Text = "D-1"
            frm.Txt_Feuille1.Text = "Certificat d'immatriculation"
            frm.Txt_Feuille2.Text = "/tmp/certificat.pdf"
            frm.Enregistrer()
            Dim sDoc As String = Valeur("SELECT MAX(fvNoSeq) FROM FichiersVehicules")
            Assert.Equal(sVehicule & "|Certificat d'immatriculation|/tmp/certificat.pdf", Valeur("SELECT fvNoVehicule || '|' || fvTitre || '|' || fvChemin FROM FichiersVehicules WHERE fvNoSeq = " & sDoc))

            gActionFichiersVehiculesEnCours = 1
            gNoSeqFichiersVehiculesEnCours = CInt(sDoc)
            frm = Formes.Frm_FichiersVehiculesAjoutModif
            frm.NoVehiculeEnCours = CInt(sVehicule)
            frm.Show()
            Assert.Equal("Certificat d'immatriculation", frm.Txt_Feuille1.Text)
            frm.Txt_Feuille3.Text = "Renouveler en mars"
            frm.Enregistrer()
            Assert.Equal("Renouveler en mars", Valeur("SELECT fvNote FROM FichiersVehicules WHERE fvNoSeq = " & sDoc))
        Finally
            FermetureDBase()
        End Try
    End Sub

    ' Users picked in Frm_SelUsager are given the group (UsagersGroupes), which is what the group
    ' lists read for a user; a removed user loses it.
    <Fact>
    Public Sub LesUsagersDUnGroupeSontAjoutesEtRetires()
        NouvelleBase()
        Dim frm As Frm_GroupeVE_Usagers = Formes.Frm_GroupeVE_Usagers
        Try
            ExecuteQuery("INSERT INTO NiveauxAcces (naDescription) VALUES ('Complet')")
            ExecuteQuery("INSERT INTO Usagers (usPrenom, usNom, usUsername, usNiveauAcces) SELECT 'Marie', 'Tremblay', 'mtremblay', MAX(naNoSeq) FROM NiveauxAcces")
            ExecuteQuery("INSERT INTO GroupeVehicules (gvCode) VALUES ('SUD')")
            Dim sUsager As String = Valeur("SELECT MAX(usNoSeq) FROM Usagers")
            Formes.Frm_GestionGroupesVE.NoSeqEnCours = CInt(Valeur("SELECT MAX(gvNoSeq) FROM GroupeVehicules"))

            frm.Show()
            Quand(Function() Formes.Frm_SelUsager.Visible, Sub()
                           Formes.Frm_SelUsager.DataGridView1.SelectAll()
                           Formes.Frm_SelUsager.OK()
                       End Sub)
            frm.AjouterUsagers()
            Assert.Equal(1, frm.DataGridView1.Rows.Count)
            Assert.Equal("SUD", Valeur("SELECT gvCode FROM GroupeVehicules JOIN UsagersGroupes ON ugNoGroupe = gvNoSeq WHERE ugNoUsager = " & sUsager))

            frm.DataGridView1.Rows(0).Selected = True
            RepondreOui()
            frm.RetirerUsagers()
            Assert.Equal(0, frm.DataGridView1.Rows.Count)
            Assert.Equal("0", Valeur("SELECT COUNT(*) FROM UsagersGroupes WHERE ugNoUsager = " & sUsager))
        Finally
            frm.Close()
            frm.Dispose()
            SansContexteFenetres()
            FermetureDBase()
        End Try
    End Sub

End Class
