' Employees and drivers: the employee list (Frm_Personnel) and its add/edit windows for the
' employee, the vehicles driven, the accidents and the driver files, and the vehicle documents of
' Frm_Main's tpDocuments tab, each through the forms' own code on a fresh database.
Public Class PersonnelTests

    Private ReadOnly Formes As VehicleFleetManager.My.MyProject.MyForms = VehicleFleetManager.My.MyProject.Forms

    Private ReadOnly Attentes As New List(Of EventHandler)

    ' Runs action once, at the first idle moment of the message loop (of a dialog about to open)
    ' when pret() holds.
    Private Sub Quand(ByVal pret As Func(Of Boolean), ByVal action As System.Action)
        Dim h As EventHandler = Nothing
        h = Sub()
                If Not pret() Then Exit Sub
                RemoveHandler Application.Idle, h
                action()
            End Sub
        Attentes.Add(h)
        AddHandler Application.Idle, h
    End Sub

    ' The button of an open message box whose text is sTexte ("Yes", "OK"), if any.
    Private Function Bouton(ByVal sTexte As String) As Button
        For Each f As Form In Application.OpenForms
            For Each c As Control In f.Controls
                If TypeOf c Is Button AndAlso c.Visible AndAlso c.Text.Replace("&", "") = sTexte Then Return CType(c, Button)
            Next
        Next
        Return Nothing
    End Function

    Private Sub Repondre(ByVal sTexte As String)
        Quand(Function() Bouton(sTexte) IsNot Nothing, Sub() Bouton(sTexte).PerformClick())
    End Sub

    Private Function Valeur(ByVal sRequete As String) As String
        Dim Reader As Object = Nothing
        LectureFBReader(Reader, sRequete)
        Reader.Read()
        Valeur = Reader.GetValue(0).ToString
        Reader.Close()
    End Function

    ' Picks the entry of a key in one of the add/edit windows' lists.
    Private Sub Choisir(ByVal Liste As ComboBox, ByVal iCle As Integer)
        For i As Integer = 0 To Liste.Items.Count - 1
            If CInt(CType(Liste.Items(i), ValueDescriptionPair).Value) = iCle Then Liste.SelectedIndex = i
        Next
    End Sub

    ' Drops the answers a failed test left waiting and closes the windows left open; a dialog
    ' leaves a WindowsFormsSynchronizationContext under which FermetureDBase never returns.
    Private Sub Fermer()
        For Each h As EventHandler In Attentes
            RemoveHandler Application.Idle, h
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        FermetureDBase()
    End Sub

    ' A vehicle with its amounts at 0, as its window saves them (Frm_Main's sheet formats them).
    Private Function AjouterVehicule(ByVal sNumero As String) As Integer
        ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele, veAnneeFabrication, veOdoAchat, veCoutAchat, veTauxHoraireFacturation, veTransactLocMontantDefaut) VALUES ('" & sNumero & "', 'Ford', 'F150', '2020', 0, 0, 0, 0)")
        Return CInt(Valeur("SELECT MAX(veNoSeq) FROM Vehicules"))
    End Function

    ' Adds an employee through Frm_Personnel's Ajouter and the edit window; the list then points
    ' at him. Returns his coNoSeq.
    Private Function AjouterEmploye(ByVal sNom As String) As Integer
        Quand(Function() Formes.Frm_PersonnelAjoutModif.Visible, Sub()
                                                                     Formes.Frm_PersonnelAjoutModif.Txt_Feuille4.Text = "Luc"
                                                                     Formes.Frm_PersonnelAjoutModif.Txt_Feuille5.Text = sNom
                                                                     Formes.Frm_PersonnelAjoutModif.Enregistrer()
                                                                 End Sub)
        Formes.Frm_Personnel.AjouterEnreg()
        Return Formes.Frm_Personnel.NoSeqEnCours
    End Function

    ' An employee is added and shown in the list, then given an expired licence: the save
    ' updates his row and UpdateAlertes raises his PERMCO alert.
    <Fact>
    Public Sub UnEmployeEstAjoutePuisModifie()
        NouvelleBaseEtConfig()
        Try
            Formes.Frm_Personnel.Show()
            Dim iEmploye As Integer = AjouterEmploye("Tremblay")
            Assert.Equal("Luc|Tremblay|1|0", Valeur("SELECT coPrenom || '|' || coNom || '|' || coIsConducteur || '|' || coInactif FROM Conducteurs WHERE coNoSeq = " & iEmploye))
            Assert.Equal("TREMBLAY, Luc", Formes.Frm_Personnel.DataGridView1.SelectedRows(0).Cells(1).Value.ToString)

            Quand(Function() Formes.Frm_PersonnelAjoutModif.Visible, Sub()
                                                                         Formes.Frm_PersonnelAjoutModif.Txt_Feuille23.Text = "T1234"
                                                                         Formes.Frm_PersonnelAjoutModif.DateTimePicker24.Checked = True
                                                                         Formes.Frm_PersonnelAjoutModif.DateTimePicker24.Value = Today.AddDays(-3)
                                                                         Formes.Frm_PersonnelAjoutModif.Enregistrer()
                                                                     End Sub)
            Formes.Frm_Personnel.ModifierEnreg()
            Assert.Equal("T1234", Valeur("SELECT coNoPermis FROM Conducteurs WHERE coNoSeq = " & iEmploye))
            Assert.Equal(Today.AddDays(-3), CDate(Valeur("SELECT alDateRef FROM Alertes WHERE alTypeAlerte = 'PERMCO' AND alNoConducteur = " & iEmploye)))
        Finally
            Fermer()
        End Try
    End Sub

    ' From the employee's tpVehiculesConduits tab, he is marked driver of a vehicle since today
    ' (no end): VehiculesConduits gets the row and the tab lists it.
    <Fact>
    Public Sub UnEmployeEstMarqueConducteurDUnVehicule()
        NouvelleBaseEtConfig()
        Try
            Dim iVehicule As Integer = AjouterVehicule("101")
            Formes.Frm_Personnel.Show()
            Dim iEmploye As Integer = AjouterEmploye("Tremblay")
            Formes.Frm_Personnel.TabControl1.SelectedTab = Formes.Frm_Personnel.tpVehiculesConduits

            Quand(Function() Formes.Frm_VehiculesConduitsAjoutModif.Visible, Sub()
                                                                                 Choisir(Formes.Frm_VehiculesConduitsAjoutModif.ComboBox0, iVehicule)
                                                                                 Formes.Frm_VehiculesConduitsAjoutModif.DateTimePicker3.Checked = False
                                                                                 Formes.Frm_VehiculesConduitsAjoutModif.Enregistrer()
                                                                             End Sub)
            Formes.Frm_Personnel.AjouterVehiculesConduits()
            Assert.Equal(iVehicule & "|" & iEmploye & "|" & Today.ToString("yyyy-MM-dd") & "|", Valeur("SELECT vcNoVehicule || '|' || vcNoConducteur || '|' || CAST(vcDateDebut AS DATE) || '|' || COALESCE(vcDateFin, '') FROM VehiculesConduits"))
            Assert.Equal("101 - Ford/F150/2020", Formes.Frm_Personnel.dgvVehiculesConduits.Rows(0).Cells(0).Value.ToString)
        Finally
            Fermer()
        End Try
    End Sub

    ' From the employee's tpAccidents tab, an accident with a vehicle is recorded for him.
    <Fact>
    Public Sub UnAccidentEstAjouteAUnConducteur()
        NouvelleBaseEtConfig()
        Try
            Dim iVehicule As Integer = AjouterVehicule("101")
            Formes.Frm_Personnel.Show()
            Dim iEmploye As Integer = AjouterEmploye("Tremblay")
            Formes.Frm_Personnel.TabControl1.SelectedTab = Formes.Frm_Personnel.tpAccidents

            Quand(Function() Formes.Frm_AccidentsAjoutModif.Visible, Sub()
                                                                         Choisir(Formes.Frm_AccidentsAjoutModif.ComboBox0, iVehicule)
                                                                         Formes.Frm_AccidentsAjoutModif.Txt_Feuille3.Text = "R-77"
                                                                         Formes.Frm_AccidentsAjoutModif.Enregistrer()
                                                                     End Sub)
            Formes.Frm_Personnel.AjouterAccidents()
            Assert.Equal(iVehicule & "|" & iEmploye & "|R-77", Valeur("SELECT acNoVehicule || '|' || acNoConducteur || '|' || acRef1 FROM Accidents"))
            Assert.Equal("R-77", Formes.Frm_Personnel.dgvAccidents.Rows(0).Cells(2).Value.ToString)
        Finally
            Fermer()
        End Try
    End Sub

    ' From the employee's tpDocuments tab, a file is attached to him (FichiersConducteurs), then
    ' opened: without shell32 it goes to xdg-open (here a stand-in that notes the file it got).
    <Fact>
    Public Sub UnFichierEstJointAUnConducteur()
        Dim sDossier As String = NouvelleBaseEtConfig()
        Dim sFichier As String = Path.Combine(sDossier, "mon permis.pdf")
        File.WriteAllText(sFichier, "")
        File.WriteAllText(Path.Combine(sDossier, "xdg-open"), "#!/bin/sh" & vbLf & "cd """ & sDossier & """ && echo ""$1"" > note && mv note ouvert" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(sDossier, "xdg-open") & """").WaitForExit()
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", sDossier & ":" & sPath)
        Try
            Formes.Frm_Personnel.Show()
            Dim iEmploye As Integer = AjouterEmploye("Tremblay")
            Formes.Frm_Personnel.TabControl1.SelectedTab = Formes.Frm_Personnel.tpDocuments

            Quand(Function() Formes.Frm_FichiersConducteursAjoutModif.Visible, Sub()
                                                                                   Formes.Frm_FichiersConducteursAjoutModif.Txt_Feuille1.Text = "Permis"
                                                                                   Formes.Frm_FichiersConducteursAjoutModif.Txt_Feuille2.Text = sFichier
                                                                                   Formes.Frm_FichiersConducteursAjoutModif.Enregistrer()
                                                                               End Sub)
            Formes.Frm_Personnel.AjouterFichiersConducteurs()
            Assert.Equal(iEmploye & "|Permis|" & sFichier, Valeur("SELECT fcNoConducteurs || '|' || fcTitre || '|' || fcChemin FROM FichiersConducteurs"))
            Assert.Equal("Permis", Formes.Frm_Personnel.dgvFichiersConducteurs.Rows(0).Cells(1).Value.ToString)

            Formes.Frm_Personnel.OpenFileDoc()
            Threading.SpinWait.SpinUntil(Function() File.Exists(Path.Combine(sDossier, "ouvert")), 10000)
            Assert.Equal(sFichier, File.ReadAllText(Path.Combine(sDossier, "ouvert")).TrimEnd())
        Finally
            Environment.SetEnvironmentVariable("PATH", sPath)
            Fermer()
        End Try
    End Sub

    ' Two employees are selected for deletion: the one still driving a vehicle is kept (the
    ' refusal is shown), the other one is deleted.
    <Fact>
    Public Sub UnEmployeReferenceNEstPasSupprime()
        NouvelleBaseEtConfig()
        Try
            Dim iVehicule As Integer = AjouterVehicule("101")
            Formes.Frm_Personnel.Show()
            Dim iReference As Integer = AjouterEmploye("Tremblay")
            Dim iLibre As Integer = AjouterEmploye("Gagnon")
            ExecuteQuery("INSERT INTO VehiculesConduits (vcNoVehicule, vcNoConducteur) VALUES (" & iVehicule & ", " & iReference & ")")

            Formes.Frm_Personnel.DataGridView1.SelectAll()
            Repondre("Yes")
            Repondre("OK")
            Formes.Frm_Personnel.btnSupprimer.PerformClick()
            Assert.Equal(iReference.ToString, Valeur("SELECT LIST(coNoSeq) FROM Conducteurs"))
            Assert.Equal(1, Formes.Frm_Personnel.DataGridView1.Rows.Count)
        Finally
            Fermer()
        End Try
    End Sub

    ' With two employees listed and none selected, Supprimer deletes nothing and the list stays.
    <Fact>
    Public Sub SupprimerSansEmployeSelectionneNeSupprimeRien()
        NouvelleBaseEtConfig()
        Try
            Formes.Frm_Personnel.Show()
            AjouterEmploye("Tremblay")
            AjouterEmploye("Gagnon")
            Formes.Frm_Personnel.DataGridView1.ClearSelection()
            Formes.Frm_Personnel.btnSupprimer.PerformClick()
            Assert.Equal("2", Valeur("SELECT COUNT(*) FROM Conducteurs"))
            Assert.Equal(2, Formes.Frm_Personnel.DataGridView1.Rows.Count)
        Finally
            Fermer()
        End Try
    End Sub

    ' The last of a driver's two vehicle-use rows is deleted, then the column dialog of that tab
    ' is opened and closed: the tab lists the row left.
    <Fact>
    Public Sub LesColonnesDesVehiculesConduitsSuiventUneSuppression()
        NouvelleBaseEtConfig()
        Try
            Dim iVehicule As Integer = AjouterVehicule("101")
            Formes.Frm_Personnel.Show()
            Dim iEmploye As Integer = AjouterEmploye("Tremblay")
            ExecuteQuery("INSERT INTO VehiculesConduits (vcNoVehicule, vcNoConducteur, vcDateDebut) VALUES (" & iVehicule & ", " & iEmploye & ", '2026-03-01')")
            ExecuteQuery("INSERT INTO VehiculesConduits (vcNoVehicule, vcNoConducteur, vcDateDebut) VALUES (" & iVehicule & ", " & iEmploye & ", '2026-04-01')")
            Formes.Frm_Personnel.TabControl1.SelectedTab = Formes.Frm_Personnel.tpVehiculesConduits
            Formes.Frm_Personnel.dgvVehiculesConduits.ClearSelection()
            Formes.Frm_Personnel.dgvVehiculesConduits.Rows(1).Selected = True
            Formes.Frm_Personnel.RefreshNoSeqVehiculesConduits()
            Repondre("Yes")
            Formes.Frm_Personnel.btnSupprimerVehiculesConduits.PerformClick()

            Quand(Function() Formes.Frm_GestionColonnesVehiculesConduitsPersonnel.Visible, Sub() Formes.Frm_GestionColonnesVehiculesConduitsPersonnel.btnAnnuler.PerformClick())
            Formes.Frm_Personnel.ToolStripMenuItem8.PerformClick()
            Assert.Equal(1, Formes.Frm_Personnel.dgvVehiculesConduits.Rows.Count)
            Assert.Equal("1", Valeur("SELECT COUNT(*) FROM VehiculesConduits"))
        Finally
            Fermer()
        End Try
    End Sub

    ' From Frm_Main's tpDocuments tab, a document is attached to the current vehicle
    ' (FichiersVehicules) and listed there.
    <Fact>
    Public Sub UnDocumentEstJointAUnVehiculeDepuisLOnglet()
        Dim sDossier As String = NouvelleBaseEtConfig()
        Dim iVehicule As Integer = AjouterVehicule("101")
        ' Frm_Main's Load reads the workstation settings from the user's folder: the same data folder.
        WriteFile(Path.Combine(sDossier, "VehicleFleetManager", "config.cfg"), gTablFichier)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", sDossier)
        Try
            Formes.Frm_Main.Show()
            Formes.Frm_Main.TabControl1.SelectedTab = Formes.Frm_Main.tpDocuments
            Assert.Equal(iVehicule, Formes.Frm_Main.NoSeqEnCours)

            Quand(Function() Formes.Frm_FichiersVehiculesAjoutModif.Visible, Sub()
                                                                                 Formes.Frm_FichiersVehiculesAjoutModif.Txt_Feuille1.Text = "Immatriculation"
                                                                                 Formes.Frm_FichiersVehiculesAjoutModif.Txt_Feuille2.Text = "/tmp/immatriculation.pdf"
                                                                                 Formes.Frm_FichiersVehiculesAjoutModif.Enregistrer()
                                                                             End Sub)
            Formes.Frm_Main.AjouterFichiersVehicules()
            Assert.Equal(iVehicule & "|Immatriculation", Valeur("SELECT fvNoVehicule || '|' || fvTitre FROM FichiersVehicules"))
            Assert.Equal("Immatriculation", Formes.Frm_Main.dgvFichiersVehicules.Rows(0).Cells(1).Value.ToString)
        Finally
            Fermer()
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        End Try
    End Sub

End Class
