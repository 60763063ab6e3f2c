' The report families of the reports window, each through the window's own dispatcher
' (Frm_Rapports.LanceImpression) on a fresh database with two vehicles: the text that the report
' shows in PrintControl1 is read back.
Public Class ReportTests

    ' Two vehicles; V-01 in a department and a group, with a driver and a supplier.
    Private Sub DeuxVehicules()
        ExecuteQuery("INSERT INTO SF_Departement (sdeDescription) VALUES ('Livraison')")
        ExecuteQuery("INSERT INTO GroupeVehicules (gvCode) VALUES ('Nord')")
        ExecuteQuery("INSERT INTO Conducteurs (coNumero, coNom, coPrenom) VALUES ('E1', 'Tremblay', 'Luc')")
        ExecuteQuery("INSERT INTO Fournisseurs (foNom) VALUES ('Garage Central')")
        ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele, veAnneeFabrication, veImmatriculation, VENOSF_DEPARTEMENT, VENOGROUPEVEHICULES) VALUES ('V-01', 'Renault', 'Kangoo', '2019', 'AB-123', 1, 1)")
        ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele, veAnneeFabrication, veImmatriculation) VALUES ('V-02', 'Ford', 'Transit', '2021', 'CD-456')")
    End Sub

    ' Opens the reports window (its default instance: the reports read their options from it)
    ' with every expense type and maintenance item checked, both vehicles selected and the
    ' period of year 2024.
    Private Function OuvrirRapports(ByVal sDossier As String) As Frm_Rapports
        ' The window saves its settings in config.cfg of this folder; its grid refuses a column
        ' width of 0, so the widths are given as config.cfg would give them.
        Directory.CreateDirectory(Path.Combine(sDossier, "VehicleFleetManager"))
        g448LargColonneRapports0 = 80 : g449LargColonneRapports1 = 80 : g450LargColonneRapports2 = 80
        g451LargColonneRapports3 = 80 : g452LargColonneRapports4 = 80 : g453LargColonneRapports5 = 80
        Dim frm As Frm_Rapports = Global.VehicleFleetManager.My.MyProject.Forms.Frm_Rapports
        frm.Show()
        frm.TabControl1.SelectedTab = frm.tpRapportsVehicules
        For Each chk As CheckBox In New CheckBox() {frm.chkTD_PE, frm.chkTD_AF, frm.chkTD_PA, frm.chkTD_PAN, frm.chkTD_PV, frm.chkTD_ENT, frm.chkIE_PI, frm.chkIE_MDO, frm.chkIE_AUTRES, frm.chkIE_MAT}
            chk.Checked = True
        Next
        frm.RadBtnPerAnnee.Checked = True
        frm.cmbPerAnnee.SelectedItem = "2024"
        frm.DataGridView1.SelectAll()
        Return frm
    End Function

    Private Function TexteRapport(ByVal frm As Frm_Rapports, ByVal iCode As Integer) As String
        frm.ListBox1.SelectedIndex = iCode
        frm.LanceImpression(False, True)
        Return frm.PrintControl1.DocumentText
    End Function

    Private Sub FermerBase()
        ' The window leaves readers open on the program's connections; they are closed before
        ' FermetureDBase disposes them (disposing them open hangs in the Firebird client).
        For Each Connexion In New Object() {FbConn, FbConn2, FbConn3, FbConn4, FbConn5, FbConn6, FbConnResTransacLoc, FbConnResUpdateAlertes, FbConnResLastOdoReading, FbConnResLastDateOdoReading, _
                                            FbConnResRetrieveEtatEntretien, FbConnResRetrieveEtatAlertesVehicule, FbConnResRetrieveEtatVehicule, FbConnResRetUneValDBase, SQLConnResRetUneValDBase}
            If Connexion IsNot Nothing Then Connexion.Close()
        Next
        FermetureDBase()
    End Sub

    ' Expenses grouped by vehicle, in summary mode: each vehicle's costs of the year are summed
    ' (fuel, other costs, a breakdown), then the whole report; a fill-up of 2023 is left out. Then
    ' in detail mode, where each breakdown prints under its columns' captions.
    <Fact>
    Public Sub RapportDepensesSommeChaqueVehicule()
        Dim sDossier As String = NouvelleBase()
        Try
            DeuxVehicules()
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout) VALUES (1, '02.03.2024', 40, 50.25)")
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout) VALUES (1, '20.03.2024', 32, 40)")
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout) VALUES (1, '20.12.2023', 30, 500)")
            ExecuteQuery("INSERT INTO AutresFrais (afNoVehicule, afDate, afDescription, afCout) VALUES (1, '10.03.2024', 'Lavage', 30)")
            ExecuteQuery("INSERT INTO Pannes (panNoVehicule, panDateDebut, panDescription) VALUES (2, '13.03.2024', 'Batterie')")
            ExecuteQuery("INSERT INTO DetailEntretiens (deNoEntretien, deLieAUnePanne, deTypeFrais, deDescrAutres, deQte, deCoutUn) VALUES (1, 1, 3, 'Batterie', 1, 120)")
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout) VALUES (2, '05.03.2024', 45, 60)")

            Dim frm As Frm_Rapports = OuvrirRapports(sDossier)
            frm.ChkAffDetailTD.Checked = False
            Dim sTexte As String = TexteRapport(frm, Frm_Rapports.iRappDepenses_GroupeVehicule)
            frm.ChkAffDetailTD.Checked = True
            Dim lignesDetail() As String = TexteRapport(frm, Frm_Rapports.iRappDepenses_GroupeVehicule).Split(CChar(vbLf))
            frm.Close()

            Assert.Contains("V-01 - Renault/Kangoo/2019/AB-123", sTexte)
            Assert.Contains("V-02 - Ford/Transit/2021/CD-456", sTexte)
            Assert.Contains(Format(120.25, "c"), sTexte)
            Assert.Contains(Format(180, "c"), sTexte)
            Assert.DoesNotContain(Format(500, "c"), sTexte)
            ' As printed: the grand total after its caption, the breakdown's start date under "Date début".
            Dim sGrandTotal As String = sTexte.Split(CChar(vbLf)).First(Function(l) l.Contains("Grand total :"))
            Assert.StartsWith(Format(300.25, "c"), sGrandTotal.Substring(sGrandTotal.IndexOf("Grand total :") + 13).Trim())
            Dim sDebut As String = Format(#3/13/2024#, "d")
            Assert.Equal(lignesDetail.First(Function(l) l.Contains("Date début")).IndexOf("Date début"), lignesDetail.First(Function(l) l.Contains(sDebut)).IndexOf(sDebut))
        Finally
            FermerBase()
        End Try
    End Sub

    ' Fill-ups grouped by vehicle: each fill-up with its consumption per 100 distance units, the
    ' quantity and cost of each vehicle, then of the report.
    <Fact>
    Public Sub RapportPleinsEssenceTotaliseChaqueVehicule()
        Dim sDossier As String = NouvelleBase()
        Try
            DeuxVehicules()
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout, peOdometre, peOdometreFin, peNoConducteurs) VALUES (1, '02.03.2024', 40, 50.25, 1000, 1500, 1)")
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout) VALUES (1, '20.03.2024', 32.5, 40)")
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout) VALUES (2, '05.03.2024', 45, 60)")

            Dim frm As Frm_Rapports = OuvrirRapports(sDossier)
            Dim sTexte As String = TexteRapport(frm, Frm_Rapports.iRappPE_GroupeVehicule)
            frm.Close()

            Assert.Contains("E1 - TREMBLAY, Luc", sTexte)
            Assert.Contains(Format(8, "n2"), sTexte)
            Assert.Contains(Format(72.5, "n2"), sTexte)
            Assert.Contains(Format(90.25, "c"), sTexte)
            Assert.Contains(Format(117.5, "n2"), sTexte)
            Assert.Contains(Format(150.25, "c"), sTexte)
        Finally
            FermerBase()
        End Try
    End Sub

    ' Maintenance in detail: the lines of the checked item types only, and the maintenance total.
    <Fact>
    Public Sub RapportEntretiensGardeLesTypesCoches()
        Dim sDossier As String = NouvelleBase()
        Try
            DeuxVehicules()
            ExecuteQuery("INSERT INTO Pieces (piNumero, piDescription, piNoFourn) VALUES ('F-1', 'Filtre', 1)")
            ExecuteQuery("INSERT INTO Entretiens (entNoVehicule, entDate, entDescription, entNoTechnicien, entNoFournisseur) VALUES (1, '15.03.2024', 'Vidange', 1, 1)")
            ExecuteQuery("INSERT INTO DetailEntretiens (deNoEntretien, deTypeFrais, deNoPiece, deQte, deCoutUn) VALUES (1, 1, 1, 2, 15)")
            ExecuteQuery("INSERT INTO DetailEntretiens (deNoEntretien, deTypeFrais, deNoTechnicien, deQte, deCoutUn) VALUES (1, 2, 1, 1.5, 60)")

            Dim frm As Frm_Rapports = OuvrirRapports(sDossier)
            frm.chkIE_MDO.Checked = False
            Dim sTexte As String = TexteRapport(frm, Frm_Rapports.iRappENTEff_DetailEtGroupeVehicule)
            frm.Close()

            Assert.Contains("Vidange", sTexte)
            Assert.Contains("F-1 - Filtre", sTexte)
            Assert.Contains(Format(30, "c"), sTexte)
            Assert.DoesNotContain(Format(90, "c"), sTexte)
        Finally
            FermerBase()
        End Try
    End Sub

    ' Revenues against expenses: the revenues, expenses and difference of each vehicle and of the
    ' report.
    <Fact>
    Public Sub RapportComparatifDonneLaDifference()
        Dim sDossier As String = NouvelleBase()
        Try
            DeuxVehicules()
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout) VALUES (1, '02.03.2024', 40, 50.25)")
            ExecuteQuery("INSERT INTO Locations (loNoVehicule, loDate, loMontant) VALUES (2, '12.03.2024', 99)")
            ExecuteQuery("INSERT INTO Revenus (rvNoVehicule, rvTypeRevenu, rvDebutLocation, rvMontant) VALUES (1, 1, '21.03.2024', 250)")
            ExecuteQuery("INSERT INTO Revenus (rvNoVehicule, rvTypeRevenu, RVDATEAUTRETYPE, rvDescription, rvMontant) VALUES (2, 2, '22.03.2024', 'Pub', 75)")

            Dim frm As Frm_Rapports = OuvrirRapports(sDossier)
            Dim sTexte As String = TexteRapport(frm, Frm_Rapports.iRappComparatifRevenuDep)
            frm.Close()

            Assert.Contains(Format(199.75, "c"), sTexte)
            Assert.Contains(Format(-24, "c"), sTexte)
            Assert.Contains(Format(325, "c"), sTexte)
            Assert.Contains(Format(149.25, "c"), sTexte)
            Assert.Contains(Format(175.75, "c"), sTexte)
        Finally
            FermerBase()
        End Try
    End Sub

    ' The cost-per-distance sheet of the Coût/km tab: the fill-ups' caption on the line of their total
    ' and cost per km (80.00 over 1,200 km).
    <Fact>
    Public Sub CoutKmLegendeSurLaLigneDuMontant()
        Dim sDossier As String = NouvelleBase()
        Try
            DeuxVehicules()
            ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre) VALUES (1, '01.03.2024', 10000)")
            ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre) VALUES (1, '31.03.2024', 11200)")
            ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, peQte, peCout) VALUES (1, '10.03.2024', 50, 80)")

            Dim frm As Frm_Rapports = OuvrirRapports(sDossier)
            frm.TabControl1.SelectedTab = frm.tpCoutKm
            frm.RadBtnPerTousCK.Checked = True
            frm.chkTD_PE_CK.Checked = True
            frm.LanceImpressionCK(1, False, True)
            Dim sTexte As String = frm.PrintControl2.DocumentText
            frm.Close()

            Assert.Contains(sTexte.Split(CChar(vbLf)), Function(l) l.StartsWith("Pleins d'essence") AndAlso l.Contains(Format(80, "c")) AndAlso l.Contains(Format(80 / 1200, "c")))
        Finally
            FermerBase()
        End Try
    End Sub

    ' Frm_Personnel's reports tab, the detailed sheet of every employee: the hire date (not the
    ' birth date) and the hourly cost of the employee.
    <Fact>
    Public Sub FicheDetailleePersonnelDonneLEmbauche()
        NouvelleBaseEtConfig()
        Try
            ExecuteQuery("INSERT INTO Conducteurs (coNumero, coNom, coPrenom, coIsConducteur, coDateEmbauche, coDateNaissance, coSalCoutant) VALUES ('E1', 'Tremblay', 'Luc', 1, '01.03.2020', '15.06.1985', 25)")

            Dim frm As Frm_Personnel = Global.VehicleFleetManager.My.MyProject.Forms.Frm_Personnel
            frm.Show()
            frm.TabControl1.SelectedTab = frm.tpRapports
            frm.radbtnEmplTous.Checked = True
            frm.ListBox1.SelectedIndex = 5
            frm.LanceImpression(False, True)
            Dim sTexte As String = frm.PrintControl1.DocumentText
            frm.Close()

            Assert.Contains(Format(#3/1/2020#, "d"), sTexte)
            Assert.DoesNotContain(Format(#6/15/1985#, "d"), sTexte)
            Assert.Contains(Format(25, "c"), sTexte)
        Finally
            FermerBase()
        End Try
    End Sub

End Class
