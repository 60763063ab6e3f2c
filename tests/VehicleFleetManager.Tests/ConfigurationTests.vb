' The configuration and administration jobs, each through its own forms on a fresh database:
' suppliers, clients, vehicle groups, lookup lists, global parameters, column choice, users and
' access levels, the admin password and the activation code.
Public Class ConfigurationTests

    Private ReadOnly Formes As VehicleFleetManager.My.MyProject.MyForms = VehicleFleetManager.My.MyProject.Forms

    ' A fresh database, and the folder where the forms write config.cfg.
    Private Sub PreparerPoste()
        NouvelleBase()
        Directory.CreateDirectory(Path.Combine(sCheminApplicationDataFolder, "VehicleFleetManager"))
        g49LargColonneFournisseur0 = 100 : g50LargColonneFournisseur1 = 100 : g51LargColonneFournisseur2 = 100 : g52LargColonneFournisseur3 = 100
        g53LargFenetreFournisseur = 900 : g54HautFenetreFournisseur = 650
        g140LargColonneSelVehicule0 = 100 : g141LargColonneSelVehicule1 = 100 : g142LargColonneSelVehicule2 = 100
        g143LargColonneSelVehicule3 = 100 : g144LargColonneSelVehicule4 = 100 : g145LargColonneSelVehicule5 = 100
        g172LargFenetreSelVehicule = 900 : g173HautFenetreSelVehicule = 650
    End Sub

    ' Runs action once, ms after the message loop (of a dialog about to open) starts.
    Private Sub Apres(ByVal ms As Integer, ByVal action As System.Action)
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               action()
                           End Sub
        t.Start()
    End Sub

    ' Answers every message box that opens with the first of the buttons named, until stopped.
    Private Function Repondre(ByVal ParamArray sBoutons() As String) As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name <> "MessageBoxForm" Then Continue For
                                   For Each c As Control In f.Controls
                                       If TypeOf c Is Button AndAlso sBoutons.Contains(c.Text.Replace("&", "")) Then
                                           CType(c, Button).PerformClick()
                                           Exit Sub
                                       End If
                                   Next
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ' Clicks the middle of a link label as the mouse does (under Mono, LinkLabel's PerformClick does
    ' nothing); a link without text has nothing there to click.
    Private Sub CliquerLien(ByVal lien As LinkLabel)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, lien.Width \ 2, lien.Height \ 2, 0)
        For Each sMethode As String In {"OnMouseDown", "OnMouseUp"}
            GetType(LinkLabel).GetMethod(sMethode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lien, {e})
        Next
    End Sub

    ' A supplier saved through Frm_FournisseursAjoutModif is added once and shown; deleting it is
    ' refused while a vehicle refers to it.
    <Fact>
    Public Sub UnFournisseurEstAjouteEtNePeutEtreSupprimeSIlSertEncore()
        PreparerPoste()
        Dim frm As Frm_Fournisseurs = Formes.Frm_Fournisseurs
        Try
            frm.Show()
            Apres(300, Sub()
                           Formes.Frm_FournisseursAjoutModif.Txt_Feuille0.Text = "Garage Dupont"
                           Formes.Frm_FournisseursAjoutModif.btnEnregistrer.PerformClick()
                       End Sub)
            frm.btnAjouter.PerformClick()
            Dim sFournisseur As String = RetUneValeurDBase("MAX(foNoSeq)", "Fournisseurs", "WHERE foNom = 'Garage Dupont'", "INT", False)
            Assert.Equal("1", RetUneValeurDBase("COUNT(*)", "Fournisseurs", "", "INT", False))
            Assert.Equal(CInt(sFournisseur), frm.NoSeqEnCours)
            Assert.Equal("Garage Dupont", frm.Lbl_Feuille0.Text)

            ExecuteQuery("INSERT INTO Vehicules (veNumero2, veNoFournisseur) VALUES ('101', " & sFournisseur & ")")
            Dim t As Timer = Repondre("Yes", "OK")
            frm.btnSupprimer.PerformClick()
            t.Stop()
            Assert.Equal("1", RetUneValeurDBase("COUNT(*)", "Fournisseurs", "", "INT", False))
        Finally
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' A client saved through Frm_ClientsAjoutModif is written to Clients and shown in the list.
    <Fact>
    Public Sub UnClientEstAjoute()
        PreparerPoste()
        Dim frm As Frm_Clients = Formes.Frm_Clients
        Try
            frm.Show()
            Apres(300, Sub()
                           Formes.Frm_ClientsAjoutModif.Txt_Feuille1.Text = "Transports Gagnon"
                           Formes.Frm_ClientsAjoutModif.Txt_Feuille4.Text = "Rimouski"
                           Formes.Frm_ClientsAjoutModif.btnEnregistrer.PerformClick()
                       End Sub)
            frm.btnAjouter.PerformClick()
            Assert.Equal("Rimouski", RetUneValeurDBase("clVille", "Clients", "WHERE clNom = 'Transports Gagnon'"))
            Assert.Equal("Transports Gagnon", frm.Lbl_Feuille1.Text)
        Finally
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' A group is made, a vehicle picked in Frm_SelVehicule joins it, and a user picked through
    ' Frm_GroupeVE_Usagers, opened by a click on the group's link, is given access to it.
    <Fact>
    Public Sub UnGroupeRecoitSesVehiculesEtSesUsagers()
        PreparerPoste()
        ExecuteQuery("INSERT INTO Vehicules (veNumero2, veNoGroupeVehicules) VALUES ('201', 0)")
        ExecuteQuery("INSERT INTO NiveauxAcces (naDescription) VALUES ('Tous')")
        ExecuteQuery("INSERT INTO Usagers (usPrenom, usNom, usUsername, usPassword, usNiveauAcces) SELECT 'Luc', 'Roy', 'lroy', 'x', MAX(naNoSeq) FROM NiveauxAcces")
        bSecuriteActive = True
        Dim frm As Frm_GestionGroupesVE = Formes.Frm_GestionGroupesVE
        Try
            frm.Show()
            Apres(300, Sub()
                           Formes.Frm_GestionGroupesVEAjoutModif.Txt_Feuille0.Text = "NORD"
                           Formes.Frm_GestionGroupesVEAjoutModif.btnEnregistrer.PerformClick()
                       End Sub)
            frm.btnAjouterGroupe.PerformClick()
            Dim sGroupe As String = RetUneValeurDBase("gvNoSeq", "GroupeVehicules", "WHERE gvCode = 'NORD'", "INT", False)
            Assert.Equal(CInt(sGroupe), frm.NoSeqEnCours)

            Apres(300, Sub() Formes.Frm_SelVehicule.OK())
            frm.btnAjouterVehicule.PerformClick()
            Assert.Equal(sGroupe, RetUneValeurDBase("veNoGroupeVehicules", "Vehicules", "WHERE veNumero2 = '201'", "INT", False))
            Assert.Equal(1, frm.dgvVehicule.Rows.Count)

            Apres(300, Sub()
                           Apres(300, Sub() Formes.Frm_SelUsager.OK())
                           Formes.Frm_GroupeVE_Usagers.btnAjouter.PerformClick()
                           Formes.Frm_GroupeVE_Usagers.btnFermer.PerformClick()
                       End Sub)
            CliquerLien(frm.LinkLabel1)
            Assert.Equal("1", RetUneValeurDBase("COUNT(*)", "UsagersGroupes JOIN Usagers ON usNoSeq = ugNoUsager", "WHERE usUsername = 'lroy' AND ugNoGroupe = " & sGroupe, "INT", False))
        Finally
            bSecuriteActive = False
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' A value typed in the input box of Frm_SelectionFields joins the chosen lookup list.
    <Fact>
    Public Sub UneValeurEstAjouteeAUneListeDeSelection()
        PreparerPoste()
        Dim frm As Frm_SelectionFields = Formes.Frm_SelectionFields
        Try
            frm.Show()
            frm.ListBox1.SelectedIndex = 2
            Apres(300, Sub()
                           For Each f As Form In Application.OpenForms
                               If f.GetType() Is GetType(Form) Then
                                   f.Controls.OfType(Of TextBox)().First().Text = "Expédition"
                                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                   Exit Sub
                               End If
                           Next
                       End Sub)
            frm.btnAjouterImage.PerformClick()
            Assert.Equal("1", RetUneValeurDBase("COUNT(*)", "SF_Departement", "WHERE sdeDescription = 'Expédition'", "INT", False))
            Assert.Equal("Expédition", frm.dgvSelectionFields.Rows(0).Cells(0).Value.ToString)
        Finally
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' Frm_Parametres writes ReglesCompil and the values the program keeps in memory; a stored
    ' tax rate of three decimals is written back as it was.
    <Fact>
    Public Sub UnParametreGlobalEstEnregistre()
        PreparerPoste()
        ExecuteQuery("UPDATE ReglesCompil SET rcTaxe1 = 9.975")
        Dim frm As Frm_Parametres = Formes.Frm_Parametres
        Try
            frm.Show()
            frm.txtCIEName.Text = "Transports Lemieux"
            frm.txtAbrUMVol.Text = "gal"
            frm.Enregistrer()
            Assert.Equal("Transports Lemieux", RetUneValeurDBase("rcCIEName", "ReglesCompil", ""))
            Assert.Equal("gal", gsUniteVol)
            Assert.Equal(9.975, CDbl(RetUneValeurDBase("rcTaxe1", "ReglesCompil", "", "DOUBLE")))
        Finally
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' A column hidden in the documents' chooser is kept in its own config.cfg slots (226-229),
    ' read at the next start, and leaves the accidents' columns (194-197) alone.
    <Fact>
    Public Sub UnChoixDeColonnesEstGardeDansSaCase()
        PreparerPoste()
        g226ColonneFichiersVehicules0 = 1 : gTablFichier(226) = "1"
        g194ColonneAccidents0 = 1 : gTablFichier(194) = "1"
        Dim frm As Frm_GestionColonnesFichiersVehicules = Formes.Frm_GestionColonnesFichiersVehicules
        Try
            frm.Show()
            frm.chkColonne0.Checked = False
            frm.Enregistrer()
            ReadFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg")
            Assert.Equal("0", gTablFichier(226))
            Assert.Equal("1", gTablFichier(194))
        Finally
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' A read-only access level and a user holding it are made through their forms (the password
    ' box masks what is typed); after the user's login (RetrieveAccessData) with the password typed
    ' there, the levels are read-only and the supplier list is greyed.
    <Fact>
    Public Sub UnUsagerEnLectureSeuleVoitSesEcransGrises()
        PreparerPoste()
        Try
            Formes.Frm_NiveauxAcces.Show()
            Apres(300, Sub()
                           Dim frmNA As Frm_NiveauxAccesAjoutModif = Formes.Frm_NiveauxAccesAjoutModif
                           frmNA.Txt_Feuille30.Text = "Consultation"
                           For Each rb As RadioButton In frmNA.BoutonsRadio
                               If rb.Name Like "RadioButton*_2" Then rb.Checked = True
                           Next
                           frmNA.btnEnregistrer.PerformClick()
                       End Sub)
            Formes.Frm_NiveauxAcces.btnAjouter.PerformClick()
            Dim sNiveau As String = RetUneValeurDBase("naNoSeq", "NiveauxAcces", "WHERE naDescription = 'Consultation'", "INT", False)

            Dim cMasque As Char
            Formes.Frm_Usagers.Show()
            Apres(300, Sub()
                           Dim frmUS As Frm_UsagersAjoutModif = Formes.Frm_UsagersAjoutModif
                           frmUS.Txt_Feuille0.Text = "Marie" : frmUS.Txt_Feuille1.Text = "Lavoie"
                           frmUS.Txt_Feuille2.Text = "mlavoie" : frmUS.Txt_Feuille3.Text = "secret"
                           cMasque = frmUS.Txt_Feuille3.PasswordChar
                           frmUS.ComboBox4.SelectedItem = frmUS.ComboBox4.Items.Cast(Of ValueDescriptionPair)().First(Function(v) v.Value.ToString = sNiveau)
                           frmUS.btnEnregistrer.PerformClick()
                       End Sub)
            Formes.Frm_Usagers.btnAjouter.PerformClick()

            Assert.True(RetrieveAccessData("mlavoie", "secret"))
            Assert.Equal("*"c, cMasque)
            Assert.Equal(2, gNA_CONFIG_Fournisseurs)
            Assert.Equal(2, gNA_VE_General)
            Formes.Frm_Fournisseurs.Show()
            Assert.False(Formes.Frm_Fournisseurs.btnAjouter.Enabled)
            ' In the main window the data import (level 2, read-only too) stays greyed.
            Using frmMain As New Frm_Main
                frmMain.CheckUserAccess()
                Assert.False(frmMain.ImportationDeDonnéesToolStripMenuItem.Enabled)
            End Using
        Finally
            RetrieveAccessData("admin", "") ' (les niveaux de départ : contrôle total)
            gNoUsagerEnCours = 0
            Formes.Frm_Fournisseurs.Dispose()
            Formes.Frm_Usagers.Dispose()
            Formes.Frm_NiveauxAcces.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' Supprimer in the users' and the access levels' lists, with rows shown but none selected,
    ' deletes nothing and leaves the list as it was.
    <Fact>
    Public Sub SupprimerSansRangeeChoisieNeSupprimeRien()
        PreparerPoste()
        ExecuteQuery("INSERT INTO NiveauxAcces (naDescription) VALUES ('Tous')")
        ExecuteQuery("INSERT INTO NiveauxAcces (naDescription) VALUES ('Lecture')")
        ExecuteQuery("INSERT INTO Usagers (usPrenom, usNom, usUsername, usPassword, usNiveauAcces) SELECT 'Luc', 'Roy', 'lroy', 'x', MAX(naNoSeq) FROM NiveauxAcces")
        ExecuteQuery("INSERT INTO Usagers (usPrenom, usNom, usUsername, usPassword, usNiveauAcces) SELECT 'Marc', 'Roy', 'mroy', 'x', MAX(naNoSeq) FROM NiveauxAcces")
        Try
            Formes.Frm_Usagers.Show()
            Formes.Frm_Usagers.DataGridView1.ClearSelection()
            Formes.Frm_Usagers.btnSupprimer.PerformClick()
            Assert.Equal(2, Formes.Frm_Usagers.DataGridView1.Rows.Count)

            Formes.Frm_NiveauxAcces.Show()
            Formes.Frm_NiveauxAcces.DataGridView1.ClearSelection()
            Formes.Frm_NiveauxAcces.btnSupprimer.PerformClick()
            Assert.Equal(2, Formes.Frm_NiveauxAcces.DataGridView1.Rows.Count)
        Finally
            Formes.Frm_Usagers.Dispose()
            Formes.Frm_NiveauxAcces.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' Supprimer in the suppliers', clients' and vehicle groups' lists, with rows shown but none
    ' selected, deletes nothing and leaves the list as it was.
    <Fact>
    Public Sub SupprimerSansRangeeChoisieDansLesListesNeSupprimeRien()
        PreparerPoste()
        For Each sNom As String In {"A", "B"}
            ExecuteQuery("INSERT INTO Fournisseurs (foNom, foInactif, foType) VALUES ('" & sNom & "', 0, 1)")
            ExecuteQuery("INSERT INTO Clients (clNom) VALUES ('" & sNom & "')")
            ExecuteQuery("INSERT INTO GroupeVehicules (gvCode) VALUES ('" & sNom & "')")
        Next
        Try
            Dim Supprimer = Sub(frm As Form, dgv As DataGridView, btn As Button)
                                frm.Show()
                                dgv.ClearSelection()
                                btn.PerformClick()
                                Assert.Equal(2, dgv.Rows.Count)
                            End Sub
            Supprimer(Formes.Frm_Fournisseurs, Formes.Frm_Fournisseurs.DataGridView1, Formes.Frm_Fournisseurs.btnSupprimer)
            Supprimer(Formes.Frm_Clients, Formes.Frm_Clients.DataGridView1, Formes.Frm_Clients.btnSupprimer)
            Supprimer(Formes.Frm_GestionGroupesVE, Formes.Frm_GestionGroupesVE.DataGridView1, Formes.Frm_GestionGroupesVE.btnSupprimerGroupe)
        Finally
            Formes.Frm_Fournisseurs.Dispose()
            Formes.Frm_Clients.Dispose()
            Formes.Frm_GestionGroupesVE.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' The user who logged in at the start locks (bProvMainLogin): the lock's login shows his name,
    ' and it can't be changed, so no other user's levels reach the running main window.
    <Fact>
    Public Sub LeVerrouillageGardeLeNomDeLUsagerQuiAVerrouille()
        PreparerPoste()
        Dim frm As LoginForm1 = Formes.LoginForm1
        Dim sNom As String = "", bLectureSeule As Boolean = False
        Try
            AuAffichage(frm, Sub()
                                 frm.Txt_NomUsager.Text = "admin"
                                 frm.btnOK.PerformClick()
                             End Sub, Sub(ex) Throw ex)
            Assert.Equal(DialogResult.OK, frm.ShowDialog())
            bProvMainLogin = True
            AuAffichage(frm, Sub()
                                 sNom = frm.Txt_NomUsager.Text : bLectureSeule = frm.Txt_NomUsager.ReadOnly
                                 frm.DialogResult = DialogResult.OK
                             End Sub, Sub(ex) Throw ex)
            frm.ShowDialog()
            Assert.Equal("admin", sNom)
            Assert.True(bLectureSeule)
        Finally
            bProvMainLogin = False
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' A lock delay typed in Frm_OptionsSecurite's box, above the list's 120 minutes, is saved and
    ' shown again when the form reopens; an emptied box saves "never lock".
    <Fact>
    Public Sub UnDelaiDeVerrouillageTapeEstGardeEtRelu()
        PreparerPoste()
        Dim t As Timer = Repondre("OK")
        Try
            Formes.Frm_OptionsSecurite.Show()
            Formes.Frm_OptionsSecurite.Chk_Activer.Checked = True
            Formes.Frm_OptionsSecurite.Opt_Verouillage0.Checked = True
            Formes.Frm_OptionsSecurite.Cmb_Verouillage.Text = "200"
            Formes.Frm_OptionsSecurite.Enregistrer()
            Assert.Equal("200", gTablFichier(5))
            Formes.Frm_OptionsSecurite.Show()
            Assert.Equal("200", Formes.Frm_OptionsSecurite.Cmb_Verouillage.Text)

            Formes.Frm_OptionsSecurite.Cmb_Verouillage.Text = ""
            Formes.Frm_OptionsSecurite.Enregistrer()
            Assert.Equal("0", gTablFichier(5))
            Formes.Frm_OptionsSecurite.Show()
            Assert.True(Formes.Frm_OptionsSecurite.Opt_Verouillage1.Checked)
        Finally
            t.Stop()
            bSecuriteActive = False
            g5DureeTimerAvantVerouillageParDefaut = 0
            Formes.Frm_OptionsSecurite.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' Frm_ModifierMotPasseAdmin replaces the admin password: the login takes the new one only.
    <Fact>
    Public Sub LeMotDePasseAdministrateurEstChange()
        PreparerPoste()
        Dim frm As Frm_ModifierMotPasseAdmin = Formes.Frm_ModifierMotPasseAdmin
        Dim t As Timer = Nothing
        Try
            frm.Show()
            frm.Txt_AncMotPasse.Text = ""
            frm.Txt_NouvMotPasse.Text = "Neuf-2024"
            frm.Txt_Confirmation.Text = "Neuf-2024"
            t = Repondre("OK")
            frm.Enregistrer()
            Assert.False(RetrieveAccessData("admin", ""))
            Assert.True(RetrieveAccessData("admin", "Neuf-2024"))
        Finally
            If t IsNot Nothing Then t.Stop()
            gNoUsagerEnCours = 0 ' (RetrieveAccessData de l'administrateur a remis les niveaux de départ)
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' About shows the trial edition; an activation code typed in Frm_Activation is refused and
    ' changes neither the database nor the edition.
    <Fact>
    Public Sub UnCodeDActivationEstRefuse()
        PreparerPoste()
        Version_Pro_Home = "D" ' (comme au démarrage, Frm_Main_Load)
        Dim frm As Frm_About = Formes.Frm_About
        Dim t As Timer = Nothing
        Try
            frm.Show()
            Assert.Equal("Trial Edition", frm.lblEdition.Text)
            t = Repondre("OK")
            Apres(300, Sub()
                           Formes.Frm_Activation.Txt_CodeActivation.Text = "VFM-1234-5678-9012"
                           Formes.Frm_Activation.btnActiver.PerformClick()
                           Formes.Frm_Activation.btnFermer.PerformClick()
                       End Sub)
            frm.btnEnregistrer.PerformClick()
            Assert.Equal("", RetUneValeurDBase("rcCodeActivation", "ReglesCompil", ""))
            Assert.Equal("D", Version_Pro_Home)
            Assert.Equal("Trial Edition", frm.lblEdition.Text)
            Assert.Equal("Non activée!", frm.lblCodeActivation.Text)
        Finally
            If t IsNot Nothing Then t.Stop()
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

    ' Fichier > Connexion à la base de données… > "Ouvrir le dossier" hands the data folder, as
    ' the program names it at its start (with a "\"), to xdg-open, here a script first on PATH
    ' that writes down what it is given: a folder that holds the database, written with "/".
    <Fact>
    Public Sub OuvrirLeDossierConfieLeDossierDeDonneesAXdgOpen()
        PreparerPoste()
        Dim sDossier As String = sCheminData
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        Dim sJournal As String = Path.Combine(sDossier, "xdg-open.log")
        File.WriteAllText(Path.Combine(sDossier, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & sJournal & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(sDossier, "xdg-open")).WaitForExit()
        FermetureDBase()
        gTablFichier(3) = "" : sCheminData = ""
        Assert.True(ConnexionDBase(), gsErreurConnexion)
        Dim frm As Frm_InfoConnexion = Formes.Frm_InfoConnexion
        Try
            Environment.SetEnvironmentVariable("PATH", sDossier & ":" & sPath)
            frm.Show()
            frm.btnShowFileInFolder.PerformClick()
            For i As Integer = 1 To 50
                If File.Exists(sJournal) AndAlso New FileInfo(sJournal).Length > 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Dim sRecu As String = File.ReadAllText(sJournal).Trim()
            Assert.Equal(Path.Combine(sDossier, "VehicleFleetManager"), sRecu)
            Assert.True(File.Exists(Path.Combine(sRecu, sNomFichierDBase)))
        Finally
            Environment.SetEnvironmentVariable("PATH", sPath)
            frm.Dispose()
            FermetureDBase()
        End Try
    End Sub

End Class
