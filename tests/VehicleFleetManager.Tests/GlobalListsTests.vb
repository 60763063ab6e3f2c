' The global lists of the main window's history menu, each through its own query code on a fresh
' database with records on two vehicles: both vehicles' rows show, a search box and a filter
' combo narrow them (a search text with an apostrophe too), and the selected row is the one the
' modify form reads; a search keeps the grid's headers.
Public Class GlobalListsTests

    ''' <summary>
    ''' Each property of the My.Forms collection is the form's default instance, so `Formes.Frm_X`
    ''' here is the same object the program reaches by writing `Frm_X`. Once that instance is
    ''' disposed, the next access builds a new one.
    ''' </summary>
    Private ReadOnly Formes As VehicleFleetManager.My.MyProject.MyForms = VehicleFleetManager.My.MyProject.Forms

    ' Vehicles 101 (Ford) and 102 (Toyota); the lists' widths and windows set as at start-up
    ' (Frm_Main gives every empty config slot a value), and a supplier and a client to filter on.
    Private Sub DeuxVehicules()
        Directory.CreateDirectory(Path.Combine(NouvelleBase(), "VehicleFleetManager"))
        ' Public fields of Module1 are Shared, so SetValue takes Nothing as its target. Only
        ' Integer fields whose names match the Like pattern `g*Global*` (starting with g and
        ' containing Global) are set to 100; other fields keep their values.
        For Each Champ As Reflection.FieldInfo In GetType(Module1).GetFields()
            If Champ.FieldType Is GetType(Integer) AndAlso Champ.Name Like "g*Global*" Then Champ.SetValue(Nothing, 100)
        Next
        ' The database assigns each vehicle its veNoSeq. Ajout later finds these vehicles by
        ' veNumero2.
        ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele) VALUES ('101', 'Ford', 'F150')")
        ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele) VALUES ('102', 'Toyota', 'Hilux')")
        ' Each of these tables gets one row here, so `SELECT MAX(foNoSeq)` and `SELECT
        ' MAX(clNoSeq)` in the tests pick exactly these two rows.
        ExecuteQuery("INSERT INTO Fournisseurs (foNom) VALUES ('Garage Sud')")
        ExecuteQuery("INSERT INTO Clients (clNom) VALUES ('Location Nord')")
    End Sub

    ' Inserts one row of a table for vehicle sVehicule ('101' or '102'): sColonnes/sValeurs after
    ' the vehicle column and its veNoSeq.
    Private Sub Ajout(ByVal sTable As String, ByVal sColonneVehicule As String, ByVal sColonnes As String, ByVal sValeurs As String, ByVal sVehicule As String)
        ' The row's vehicle key comes from the SELECT, so a number that matches no vehicle inserts
        ' nothing. sValeurs goes into the SQL as written: quotes must be doubled and subqueries
        ' are allowed. For example, `Ajout("X", "c", "a, b", "1, 2", "101")` runs `INSERT INTO X
        ' (c, a, b) SELECT veNoSeq, 1, 2 FROM Vehicules WHERE veNumero2 = '101'`.
        ExecuteQuery("INSERT INTO " & sTable & " (" & sColonneVehicule & ", " & sColonnes & ") SELECT veNoSeq, " & sValeurs & " FROM Vehicules WHERE veNumero2 = '" & sVehicule & "'")
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row read, as an Integer.
    ''' </summary>
    Private Function Valeur(ByVal sRequete As String) As Integer
        Dim Reader As Object = Nothing
        LectureFBReader(Reader, sRequete)
        Reader.Read()
        Valeur = CInt(Reader.GetValue(0))
        Reader.Close()
    End Function

    ''' <summary>
    ''' Dispose makes the next `Formes` access build a new form. Showing a form leaves a WinForms
    ''' synchronization context on the test thread, so it is cleared before the next test runs on
    ''' that thread. The database is closed last.
    ''' </summary>
    Private Sub Fermer(ByVal frm As Form)
        frm.Close()
        frm.Dispose()
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        FermetureDBase()
    End Sub

    <Fact>
    Public Sub LesEntretiensEffectuesDeTousLesVehiculesSontListesEtFiltres()
        DeuxVehicules()
        ' Vehicle 101's record has supplier 0 and vehicle 102's has the inserted supplier. The
        ' filter test relies on that difference.
        Ajout("Entretiens", "entNoVehicule", "entDate, entDescription, entNoTechnicien, entNoFournisseur", "'2026-03-01', 'Vidange', 0, 0", "101")
        Ajout("Entretiens", "entNoVehicule", "entDate, entDescription, entNoTechnicien, entNoFournisseur", "'2026-04-01', 'Freins', 0, (SELECT MAX(foNoSeq) FROM Fournisseurs)", "102")
        Dim iFreins As Integer = Valeur("SELECT entNoSeq FROM Entretiens WHERE entDescription = 'Freins'")
        Dim frm As Frm_EntretiensEffectuesListeGlobale = Formes.Frm_EntretiensEffectuesListeGlobale
        Try
            frm.Show()
            Assert.Equal(2, frm.dgvEntretiens.Rows.Count)
            ' The lowercase "frei" is expected to match "Freins", and RefreshDatagridEntretien is
            ' called by hand after the text is set.
            frm.Txt_Rech5.Text = "frei"
            frm.RefreshDatagridEntretien()
            Assert.Equal(1, frm.dgvEntretiens.Rows.Count)
            ' After the refresh, the current key follows the only row left.
            Assert.Equal(iFreins, frm.NoSeqEnCoursEntretien)
            frm.Txt_Rech5.Text = ""
            ' No refresh call follows: changing the combo's selection alone must reload the grid.
            ' The search box is emptied first so that it does not also narrow the rows.
            frm.ComboBox_Rech7.SelectedIndex = 1
            Assert.Equal(1, frm.dgvEntretiens.Rows.Count)
            Assert.Equal(iFreins, frm.NoSeqEnCoursEntretien)
        Finally
            Fermer(frm)
        End Try
    End Sub

    <Fact>
    Public Sub LesPleinsDEssenceDeTousLesVehiculesSontListesEtFiltres()
        DeuxVehicules()
        ExecuteQuery("INSERT INTO SF_EtatProv (sepDescription) VALUES ('Québec')")
        Ajout("PleinsEssence", "peNoVehicule", "peDate, peQte, peProvEtat", "'2026-03-01', 40, 0", "101")
        Ajout("PleinsEssence", "peNoVehicule", "peDate, peQte, peProvEtat", "'2026-04-01', 50, (SELECT MAX(sepNoSeq) FROM SF_EtatProv)", "102")
        Dim iToyota As Integer = Valeur("SELECT peNoSeq FROM PleinsEssence WHERE peQte = 50")
        Dim frm As Frm_PleinsEssenceListeGlobale = Formes.Frm_PleinsEssenceListeGlobale
        Try
            frm.Show()
            Assert.Equal(2, frm.dgvPleinsEssence.Rows.Count)
            ' "toy" matches no fill-up column; it matches the manufacturer of vehicle 102, so the
            ' search reaches the vehicle's fields.
            frm.Txt_Rech1.Text = "toy"
            frm.RefreshDatagridPleinsEssence()
            Assert.Equal(1, frm.dgvPleinsEssence.Rows.Count)
            Assert.Equal(iToyota, CInt(frm.NoSeqEnCoursPleinsEssence))
            frm.Txt_Rech1.Text = ""
            frm.ComboBox_Rech8.SelectedIndex = 1
            Assert.Equal(1, frm.dgvPleinsEssence.Rows.Count)
            Assert.Equal(iToyota, CInt(frm.NoSeqEnCoursPleinsEssence))
        Finally
            Fermer(frm)
        End Try
    End Sub

    ' A fill-up is opened for editing and closed, the list is filtered down to one row, then the
    ' column dialog is opened and closed: the list keeps that row.
    <Fact>
    Public Sub LesColonnesDesPleinsDEssenceSuiventLeFiltre()
        DeuxVehicules()
        ExecuteQuery("INSERT INTO SF_EtatProv (sepDescription) VALUES ('Québec')")
        Dim sColonnes As String = "peDate, peQte, peCout, peCoutSelonQTE, peOdometre, peOdometreFin, peNoConducteurs, peNoFournisseur, peProvEtat"
        ' The cost per quantity is consistent on both rows: 60 / 40 = 1.5 and 75 / 50 = 1.5.
        Ajout("PleinsEssence", "peNoVehicule", sColonnes, "'2026-03-01', 40, 60, 1.5, 1000, 0, 0, 0, 0", "101")
        Ajout("PleinsEssence", "peNoVehicule", sColonnes, "'2026-04-01', 50, 75, 1.5, 2000, 0, 0, 0, (SELECT MAX(sepNoSeq) FROM SF_EtatProv)", "102")
        Dim frm As Frm_PleinsEssenceListeGlobale = Formes.Frm_PleinsEssenceListeGlobale
        Try
            frm.Show()
            frm.dgvPleinsEssence.ClearSelection()
            ' Selects the second row and copies its key with RefreshNoSeqPleinsEssence, so
            ' ModifierPleinsEssence opens that fill-up.
            frm.dgvPleinsEssence.Rows(1).Selected = True
            frm.RefreshNoSeqPleinsEssence()
            ' The given action closes the modify form, and any exception handed to the handler is
            ' rethrown so the test fails.
            AuAffichage(Formes.Frm_PleinsEssenceAjoutModif, Sub() Formes.Frm_PleinsEssenceAjoutModif.Close(), Sub(ex) Throw ex)
            frm.ModifierPleinsEssence()
            frm.ComboBox_Rech8.SelectedIndex = 1
            AuAffichage(Formes.Frm_GestionColonnesPleinsEssenceListeGlobale, Sub() Formes.Frm_GestionColonnesPleinsEssenceListeGlobale.Close(), Sub(ex) Throw ex)
            ' Opens the column dialog, which the action registered above closes. The single row
            ' asserted next shows that the grid kept the combo's filter through the dialog.
            frm.AffichercacherDesColonnesToolStripMenuItem.PerformClick()
            Assert.Equal(1, frm.dgvPleinsEssence.Rows.Count)
        Finally
            Fermer(frm)
        End Try
    End Sub

    <Fact>
    Public Sub LesAutresFraisDeTousLesVehiculesSontListesEtFiltres()
        DeuxVehicules()
        Ajout("AutresFrais", "afNoVehicule", "afDate, afDescription, afNoFournisseur", "'2026-03-01', 'Lavage', 0", "101")
        ' The doubled apostrophe stores the text "Frais d'immatriculation".
        Ajout("AutresFrais", "afNoVehicule", "afDate, afDescription, afNoFournisseur", "'2026-04-01', 'Frais d''immatriculation', (SELECT MAX(foNoSeq) FROM Fournisseurs)", "102")
        Dim iFrais As Integer = Valeur("SELECT afNoSeq FROM AutresFrais WHERE afDescription = 'Frais d''immatriculation'")
        Dim frm As Frm_AutresFraisListeGlobale = Formes.Frm_AutresFraisListeGlobale
        Try
            frm.Show()
            Assert.Equal(2, frm.dgvAutresFrais.Rows.Count)
            ' This search text holds a single apostrophe; the list must still find the matching
            ' row.
            frm.Txt_Rech4.Text = "frais d'"
            frm.RefreshDatagridAutresFrais()
            Assert.Equal(1, frm.dgvAutresFrais.Rows.Count)
            Assert.Equal(iFrais, CInt(frm.NoSeqEnCoursAutresFrais))
            frm.Txt_Rech4.Text = ""
            frm.ComboBox_Rech6.SelectedIndex = 1
            Assert.Equal(1, frm.dgvAutresFrais.Rows.Count)
            Assert.Equal(iFrais, CInt(frm.NoSeqEnCoursAutresFrais))
        Finally
            Fermer(frm)
        End Try
    End Sub

    <Fact>
    Public Sub LesPneusDeTousLesVehiculesSontListesEtFiltres()
        DeuxVehicules()
        Ajout("PneusAchat", "paNoVehicule", "paDate, paMarque, paNoFournisseur", "'2026-03-01', 'Michelin', 0", "101")
        Ajout("PneusAchat", "paNoVehicule", "paDate, paMarque, paNoFournisseur", "'2026-04-01', 'Pirelli', (SELECT MAX(foNoSeq) FROM Fournisseurs)", "102")
        Dim iPirelli As Integer = Valeur("SELECT paNoSeq FROM PneusAchat WHERE paMarque = 'Pirelli'")
        Dim frm As Frm_PneusListeGlobale = Formes.Frm_PneusListeGlobale
        Try
            frm.Show()
            Assert.Equal(2, frm.dgvPneus.Rows.Count)
            ' "hil" matches the model Hilux of vehicle 102, not a tire brand.
            frm.Txt_Rech2.Text = "hil"
            frm.RefreshDatagridPneus()
            Assert.Equal(1, frm.dgvPneus.Rows.Count)
            Assert.Equal(iPirelli, frm.NoSeqEnCoursPneus)
            frm.Txt_Rech2.Text = ""
            frm.ComboBox_Rech6.SelectedIndex = 1
            Assert.Equal(1, frm.dgvPneus.Rows.Count)
            Assert.Equal(iPirelli, frm.NoSeqEnCoursPneus)
        Finally
            Fermer(frm)
        End Try
    End Sub

    <Fact>
    Public Sub LesRevenusDeTousLesVehiculesSontListesEtFiltres()
        DeuxVehicules()
        ' Type 1 is a rental with start and return dates. Type 2 uses rvDateAutreType and a
        ' description, and its row is the one linked to the client.
        Ajout("Revenus", "rvNoVehicule", "rvTypeRevenu, rvDebutLocation, rvRetourLocation, rvMontant, rvNoClient", "1, '2026-03-01', '2026-03-03', 150, 0", "101")
        Ajout("Revenus", "rvNoVehicule", "rvTypeRevenu, rvDateAutreType, rvDescription, rvMontant, rvNoClient", "2, '2026-04-01', 'Publicité', 80, (SELECT MAX(clNoSeq) FROM Clients)", "102")
        Dim iPub As Integer = Valeur("SELECT rvNoSeq FROM Revenus WHERE rvTypeRevenu = 2")
        Dim frm As Frm_RevenusListeGlobale = Formes.Frm_RevenusListeGlobale
        Try
            frm.Show()
            Assert.Equal(2, frm.dgvRevenus.Rows.Count)
            frm.Txt_Rech0.Text = "102"
            frm.RefreshDatagridRevenus()
            Assert.Equal(1, frm.dgvRevenus.Rows.Count)
            Assert.Equal("Client", frm.dgvRevenus.Columns(5).HeaderText)
            Assert.Equal(iPub, CInt(frm.NoSeqEnCoursRevenus))
            frm.Txt_Rech0.Text = ""
            frm.ComboBox_Rech6.SelectedIndex = 1
            Assert.Equal(1, frm.dgvRevenus.Rows.Count)
            Assert.Equal(iPub, CInt(frm.NoSeqEnCoursRevenus))
        Finally
            Fermer(frm)
        End Try
    End Sub

    ' 502 rows selected in the global revenue and other-costs lists, the vehicle changing from
    ' each row to the next: Supprimer deletes them all.
    <Fact>
    Public Sub LesListesGlobalesSupprimentToutesLesLignesSelectionnees()
        DeuxVehicules()
        ' Creates 502 rows in each table (i from 0 to 501), dated one day apart from 2024-01-01,
        ' so the last one is 2025-05-16. Even rows belong to vehicle 101 and odd rows to 102, so
        ' the vehicle changes from each row to the next.
        For i As Integer = 0 To 501
            Dim sDate As String = "'" & #1/1/2024#.AddDays(i).ToString("yyyy-MM-dd") & "'"
            Ajout("Revenus", "rvNoVehicule", "rvTypeRevenu, rvDebutLocation, rvMontant, rvNoClient", "1, " & sDate & ", 10, 0", If(i Mod 2 = 0, "101", "102"))
            Ajout("AutresFrais", "afNoVehicule", "afDate, afDescription, afNoFournisseur", sDate & ", 'Lavage', 0", If(i Mod 2 = 0, "101", "102"))
        Next
        Dim frmRevenus As Frm_RevenusListeGlobale = Formes.Frm_RevenusListeGlobale
        Dim frmAutresFrais As Frm_AutresFraisListeGlobale = Formes.Frm_AutresFraisListeGlobale
        Try
            ToutSupprimer(frmRevenus.dgvRevenus, frmRevenus.btnSupprimerRevenus)
            Assert.Equal(0, Valeur("SELECT COUNT(*) FROM Revenus"))
            ToutSupprimer(frmAutresFrais.dgvAutresFrais, frmAutresFrais.btnSupprimerAutresFrais)
            Assert.Equal(0, Valeur("SELECT COUNT(*) FROM AutresFrais"))
        Finally
            ' Fermer also closes the database, so it runs once, on the last form.
            frmRevenus.Dispose()
            Fermer(frmAutresFrais)
        End Try
    End Sub

    ''' <summary>
    ''' Showing the form fills its grid before every row is selected. The Yes responder stays alive
    ''' only during the click: its WinForms timer ticks inside the message loop of any modal box the
    ''' click opens and confirms each one.
    ''' </summary>
    Private Shared Sub ToutSupprimer(ByVal grille As DataGridView, ByVal bouton As Button)
        grille.FindForm().Show()
        grille.SelectAll()
        Using repondeur As New RepondeurMessages(DialogResult.Yes)
            bouton.PerformClick()
        End Using
    End Sub

End Class
