Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports DevExpress.XtraCharts
Imports DevExpress.Charts.Model
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI

Partial Public Class Frm_Rapports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every time the form becomes visible, not once per load, so all setup below repeats on
    ''' each show.
    ''' </summary>
    Private Sub Frm_Rapports_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        'BUT : Initialiser la taille des colonnes quand l'Item de menu du formulaire
        '       est selectonne. (VisibleChanged)

        Dim no_col As Integer
        Dim iCnt As Integer

        If Me.Visible = True Then
            ' Clearing this flag mutes the CheckedChanged, SelectedIndexChanged and SplitterMoved
            ' handlers while saved choices are applied below. Without it each restored control
            ' would rerun RefreshGrid or LanceImpression, and setting the splitter would rewrite
            ' the config file. It must stay False until the end of setup.
            bFormLoadFini = False '15 avril 2013

            ReDim sChampsGrid(6)
            ReDim sTitreChampsGrid(6)
            ReDim sChampsTriGrid(6)
            ReDim sTypeChampsGrid(6)
            ReDim LargeurColGrid(6)

            ReDim sChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sTitreChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sTypeChampsFeuille(NB_ChampsFeuille - 1)

            '10-Recherche data setup

            ReDim sChampsRecherche(11)
            ReDim sTitreChampsRecherche(11)
            ReDim sTypeChampsRecherche(11)
            ReDim sMemChampsRecherche(11)

            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            ReDim sTxt_Rech(11)

            Dim rsf As System.Data.OleDb.OleDbDataReader = Nothing

            sChampsGrid(0) = "veNumero2"
            sChampsGrid(1) = "stvDescription"
            sChampsGrid(2) = "(veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule"
            sChampsGrid(3) = "veImmatriculation"
            sChampsGrid(4) = "sdeDescription"
            sChampsGrid(5) = "gvCode"
            sChampsGrid(6) = "veInactif"

            sTitreChampsGrid(0) = ml_string(2088, "# d'unité")
            sTitreChampsGrid(1) = ml_string(1469, "Type de véhicule")
            sTitreChampsGrid(2) = ml_string(2089, "Marque/Modèle/Année")
            sTitreChampsGrid(3) = ml_string(2087, "Plaque")
            sTitreChampsGrid(4) = ml_string(2384, "Departement")
            sTitreChampsGrid(5) = ml_string(1466, "Groupe")
            sTitreChampsGrid(6) = ""

            If gbTrierVENumeriquement = True Then
                sTypeChampsGrid(0) = "nombre0"
            Else
                sTypeChampsGrid(0) = "texte"
            End If

            sTypeChampsGrid(1) = "texte"
            sTypeChampsGrid(2) = "texte"
            sTypeChampsGrid(3) = "texte"
            sTypeChampsGrid(4) = "texte"
            sTypeChampsGrid(5) = "texte"
            sTypeChampsGrid(6) = "texte"

            For no_col = 0 To 6
                ' Width follows the column type; "nombre0" matches Like "nombre*", so column 0 is
                ' 80 wide when sorted numerically and 100 otherwise.
                If sTypeChampsGrid(no_col) = "texte" Then LargeurColGrid(no_col) = 100
                If sTypeChampsGrid(no_col) = "date" Then LargeurColGrid(no_col) = 80
                If sTypeChampsGrid(no_col) = "heure" Then LargeurColGrid(no_col) = 45
                If sTypeChampsGrid(no_col) = "heure:ss" Then LargeurColGrid(no_col) = 60
                If sTypeChampsGrid(no_col) Like "argent*" Then LargeurColGrid(no_col) = 80
                If sTypeChampsGrid(no_col) Like "nombre*" Then LargeurColGrid(no_col) = 80
                If sTypeChampsGrid(no_col) = "chemin_image" Then LargeurColGrid(no_col) = 200
            Next

            'Recuperer la taille de cette fenetre
            Me.Width = g454LargFenetreRapports
            Me.Height = g455HautFenetreRapports

            ' Only 1 maximizes; any other stored value restores the normal state.
            Select Case g456EtatFenetreRapports
                Case 1
                    Me.WindowState = FormWindowState.Maximized
                Case Else
                    Me.WindowState = FormWindowState.Normal                 'Restore a normal state
            End Select

            'Recuperer et Traiter la position du splitter
            If g447SplitContainerRapports_SplitterDistance > 0 Then
                ' Reached only for a positive saved distance; zero keeps the designer value.
                SplitContainer1.SplitterDistance = g447SplitContainerRapports_SplitterDistance
            End If


            ' Values other than 1 or 2 leave both radio buttons as designed; the same holds for
            ' the other radio groups below.
            If g460RappEmplSelRapports = 1 Then
                radbtnEmplSel.Checked = True
            ElseIf g460RappEmplSelRapports = 2 Then
                radbtnEmplTous.Checked = True
            End If

            If g459RappPerSelRapports = 1 Then
                RadBtnPerAnnee.Checked = True
            ElseIf g459RappPerSelRapports = 2 Then
                RadBtnPerMois.Checked = True
            ElseIf g459RappPerSelRapports = 3 Then
                RadBtnPerPeriode.Checked = True
            ElseIf g459RappPerSelRapports = 4 Then
                RadBtnPerTous.Checked = True
            End If

            ' Only a stored 1 checks the box; any other value unchecks it. The same rule applies
            ' to each checkbox below.
            If g465Rapports_chkTD_AF = 1 Then
                chkTD_AF.Checked = True
            Else
                chkTD_AF.Checked = False
            End If

            If g462Rapports_chkTD_ENT = 1 Then
                chkTD_ENT.Checked = True
            Else
                chkTD_ENT.Checked = False
            End If

            If g464Rapports_chkTD_PA = 1 Then
                chkTD_PA.Checked = True
            Else
                chkTD_PA.Checked = False
            End If

            If g466Rapports_chkTD_PAN = 1 Then
                chkTD_PAN.Checked = True
            Else
                chkTD_PAN.Checked = False
            End If

            If g463Rapports_chkTD_PE = 1 Then
                chkTD_PE.Checked = True
            Else
                chkTD_PE.Checked = False
            End If

            If g461Rapports_chkTD_PV = 1 Then
                chkTD_PV.Checked = True
            Else
                chkTD_PV.Checked = False
            End If

            If g471Rapports_chkAffDetailTD = 1 Then
                ChkAffDetailTD.Checked = True
            Else
                ChkAffDetailTD.Checked = False
            End If

            If g470Rapports_chkIE_AUTRES = 1 Then
                chkIE_AUTRES.Checked = True
            Else
                chkIE_AUTRES.Checked = False
            End If

            If g468Rapports_chkIE_MAT = 1 Then
                chkIE_MAT.Checked = True
            Else
                chkIE_MAT.Checked = False
            End If

            If g469Rapports_chkIE_MDO = 1 Then
                chkIE_MDO.Checked = True
            Else
                chkIE_MDO.Checked = False
            End If

            If g467Rapports_chkIE_PI = 1 Then
                chkIE_PI.Checked = True
            Else
                chkIE_PI.Checked = False
            End If

            If g474GraphConsomm_AffLabels = 1 Then
                chkAffLabels.Checked = True
            Else
                chkAffLabels.Checked = False
            End If

            If g472GraphConsomm_TypeConsomm = 1 Then
                RadBtn_TypeConsommation1.Checked = True
            ElseIf g472GraphConsomm_TypeConsomm = 2 Then
                RadBtn_TypeConsommation2.Checked = True
            End If

            If g473GraphConsomm_ModeCalculConsomm = 1 Then
                RadBtn_ModeCalculConsomm1.Checked = True
            ElseIf g473GraphConsomm_ModeCalculConsomm = 2 Then
                RadBtn_ModeCalculConsomm2.Checked = True
            End If


            '**************************************************
            '   Mettre ici les instuctions de remplissage
            '   des listes deroulantes combobox de recherche.
            '**************************************************
            If NB_ComboBox > 0 Then

                Dim sSelect As String
                Dim Num_Combo As Integer
                Dim Num_Champs As Integer


                sSelect = ""

                'remplir la matice sTableComboBox(,) et sChampsComboBox(,)
                FillListeControles()

                ' These rows overwrite rows 0-2 of the matrix, so NB_ComboBox must be at least 3
                ' or these assignments go out of bounds. The second column holds the target combo
                ' number as text, compared to Num_Combo through Option Strict Off. "3" routes
                ' groups to ComboBox_Rech3, "1" vehicle types to ComboBox_Rech1 and "2"
                ' departments to ComboBox_Rech2.
                sTableComboBox(0, 0) = "GROUPEVEHICULES"
                sTableComboBox(0, 1) = "3"
                sTableComboBox(1, 0) = "SF_TYPEVEHICULE"
                sTableComboBox(1, 1) = "1"
                sTableComboBox(2, 0) = "SF_DEPARTEMENT"
                sTableComboBox(2, 1) = "2"

                ' Column order matters: column 0 is read as the displayed text and column 1 as the
                ' stored value.
                sChampsComboBox(0, 0) = "gvCode, gvNoSeq"
                sChampsComboBox(0, 1) = "3"
                sChampsComboBox(1, 0) = "stvDescription, stvNoSeq"
                sChampsComboBox(1, 1) = "1"
                sChampsComboBox(2, 0) = "sdeDescription, sdeNoSeq"
                sChampsComboBox(2, 1) = "2"

                'remplir combobox 01,02,03,04 a / sTableComboBox(0) et  sChampsComboBox(0)...
                For Num_Combo = 1 To 3

                    For Each ComboBox In ComboBoxes                                   'parcourt matrice de combobox pour trouver la valeur de la variable Num_Combo
                        ' Combos are found by name, so renaming ComboBox_Rech1..3 silently leaves
                        ' them unfilled.
                        If ComboBox.Name = "ComboBox_Rech" & Num_Combo.ToString Then               'teste le nom du combobox
                            ComboBox.Items.Clear()                                             ' définit le combo box comme vide

                            For Num_Champs = 0 To NB_ComboBox - 1

                                'si le numero de combobox de la table et le numero de combo box de recherche match
                                If sChampsComboBox(Num_Champs, 1) = Num_Combo Then

                                    'Pour le GROUPEVEHICULES, seulement charger les groupes que l'usager choisis
                                    If sTableComboBox(Num_Champs, 0) = "GROUPEVEHICULES" And bSecuriteActive And gNoUsagerEnCours <> 99999999 And Not RetrieveSiUsagerAccesTousGroupe() Then
                                        'construction du SELECT
                                        sSelect = "SELECT " + sChampsComboBox(Num_Champs, 0) + " FROM " + sTableComboBox(Num_Champs, 0) + " JOIN UsagersGroupes ON ugNoGroupe = gvNoSeq" _
                                                    + " WHERE ugNoUsager = " + gNoUsagerEnCours.ToString
                                    Else
                                        'construction du SELECT
                                        sSelect = "SELECT " + sChampsComboBox(Num_Champs, 0) + " FROM " + sTableComboBox(Num_Champs, 0)

                                        ' The "*" entry with value 0 is the all-entries choice. It
                                        ' is added only in the unrestricted branch, so a user
                                        ' limited to their own vehicle groups gets only those
                                        ' groups.
                                        ComboBox.Items.Add(New Module1.ValueDescriptionPair(0, "*"))  'Choix tous 
                                    End If

                                    'ajout de l'ORDER BY si necessaire
                                    sSelect = sSelect + AjoutOrderByComboBox(sTableComboBox(Num_Champs, 0))

                                    ' Only the first matrix row matching this combo number is
                                    ' used; later rows with the same number are ignored.
                                    Exit For                 'le bon champs trouve, on peut sortir de la boucle de NB_Combo
                                End If
                            Next
                            'appel procedure lecture 

                            LectureFBReader(FBReader, sSelect, Nothing)

                            While (FBReader.Read() = True)
                                'place valeur dans combo box
                                ComboBox.Items.Add(New Module1.ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))

                            End While

                            ' Selects "*" when it was added, otherwise the first group; an empty
                            ' list keeps no selection.
                            If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0

                        End If
                    Next
                Next

            End If


            '10-Recherche data setup

            sChampsRecherche(0) = "veNumero2"
            sChampsRecherche(1) = "stvDescription"
            sChampsRecherche(2) = "veFabricant"
            sChampsRecherche(3) = "veModele"
            sChampsRecherche(4) = "veAnneeFabrication"
            sChampsRecherche(5) = "veImmatriculation"
            sChampsRecherche(6) = "sdeDescription"
            sChampsRecherche(7) = "gvCode"
            sChampsRecherche(8) = "veNoSerie"
            sChampsRecherche(9) = "(UPPER(coNom) || ', ' || coPrenom)"
            sChampsRecherche(iRappENTEff_DetailEtGroupeEntreprise) = "veUser1"
            sChampsRecherche(iRappENTEff_DetailEtGroupeTechnicien) = "veUser2"

            ' Wraps each search field for case-insensitive matching, e.g. "veFabricant" becomes
            ' "UPPER(veFabricant)". The bound is the report index constant, so only fields up to
            ' that index are wrapped.
            For iCnt = 0 To iRappENTEff_DetailEtGroupeTechnicien
                sChampsRecherche(iCnt) = "UPPER(" + sChampsRecherche(iCnt) + ")"
            Next

            'Ajuste les Labels de certains champs en fonctiond es parametres de l'usager
            LblAff_Rech10.Text = gsLabelUserFieldVE1 + " :"
            LblAff_Rech11.Text = gsLabelUserFieldVE2 + " :"

            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"
            sTypeChampsRecherche(4) = "texte"
            sTypeChampsRecherche(5) = "texte"
            sTypeChampsRecherche(6) = "texte"
            sTypeChampsRecherche(7) = "texte"
            sTypeChampsRecherche(8) = "texte"
            sTypeChampsRecherche(9) = "texte"
            sTypeChampsRecherche(iRappENTEff_DetailEtGroupeEntreprise) = "texte"
            sTypeChampsRecherche(iRappENTEff_DetailEtGroupeTechnicien) = "texte"


            'Recuperer et Traite la valeur de la case a cocher "Inactif"
            If g446CaseACocherVehiculeInactifFrm_Rapports = 1 Then
                ChkBoxInactif.Checked = True
            Else
                ChkBoxInactif.Checked = False
            End If

            'Initlise les DateTimePicker pour une utilisation standard
            Dim vTemp As Date
            'Date debut = 1 janv de l'annee en cours
            dtpPerDebut.Value = (Year(Date.Today)).ToString + "-01-01"
            dtpPerFin.Value = Date.Today

            vTemp = Date.Today
            ' The year count reuses this report index constant: it lists that many years plus one,
            ' descending from the current year at index 0.
            For iCnt = 0 To iRappFicheDetailVehicule_GroupeGroupe
                cmbPerAnnee.Items.Add((Date.Today.Year - iCnt).ToString)
            Next
            cmbPerAnnee.SelectedIndex = 0

            cmbPerMois.Items.Clear()
            cmbPerMoisAnnee.Items.Clear()

            For iCnt = 1 To 12
                cmbPerMois.Items.Add(Format(iCnt, "00"))
            Next
            ' Months are listed as "01".."12", so Month - 1 selects the current month.
            cmbPerMois.SelectedIndex = Now.Month - 1

            ' Next year comes first, then the current year and earlier years, so index 1 is the
            ' current year. The list holds iRappListePiece_GroupeFournisseur + 2 entries.
            cmbPerMoisAnnee.Items.Add((Date.Now.AddYears(1).Year).ToString)
            For iCnt = 0 To iRappListePiece_GroupeFournisseur
                cmbPerMoisAnnee.Items.Add((Date.Now.AddYears(iCnt * -1).Year).ToString)
            Next
            cmbPerMoisAnnee.SelectedIndex = 1

            '----------- Ajouter controle date pour le rapport de consommation
            dtpPerDebutCK.Value = (Year(Date.Today)).ToString + "-01-01"
            dtpPerFinCK.Value = Date.Today

            vTemp = Date.Today
            For iCnt = 0 To iRappFicheDetailVehicule_GroupeGroupe
                cmbPerAnneeCK.Items.Add((Date.Today.Year - iCnt).ToString)
            Next
            cmbPerAnneeCK.SelectedIndex = 0

            cmbPerMoisCK.Items.Clear()
            cmbPerMoisAnneeCK.Items.Clear()

            For iCnt = 1 To 12
                cmbPerMoisCK.Items.Add(Format(iCnt, "00"))
            Next
            cmbPerMoisCK.SelectedIndex = Now.Month - 1

            cmbPerMoisAnneeCK.Items.Add((Date.Now.AddYears(1).Year).ToString)
            For iCnt = 0 To iRappListePiece_GroupeFournisseur
                cmbPerMoisAnneeCK.Items.Add((Date.Now.AddYears(iCnt * -1).Year).ToString)
            Next
            cmbPerMoisAnneeCK.SelectedIndex = 1
            '----------- Ajouter controle date pour le rapport de consommation par groupe
            dtpPerDebutCKG.Value = (Year(Date.Today)).ToString + "-01-01"
            dtpPerFinCKG.Value = Date.Today

            vTemp = Date.Today
            For iCnt = 0 To iRappFicheDetailVehicule_GroupeGroupe
                cmbPerAnneeCKG.Items.Add((Date.Today.Year - iCnt).ToString)
            Next
            cmbPerAnneeCKG.SelectedIndex = 0

            cmbPerMoisCKG.Items.Clear()
            cmbPerMoisAnneeCKG.Items.Clear()

            For iCnt = 1 To 12
                cmbPerMoisCKG.Items.Add(Format(iCnt, "00"))
            Next
            cmbPerMoisCKG.SelectedIndex = Now.Month - 1

            cmbPerMoisAnneeCKG.Items.Add((Date.Now.AddYears(1).Year).ToString)
            For iCnt = 0 To iRappListePiece_GroupeFournisseur
                cmbPerMoisAnneeCKG.Items.Add((Date.Now.AddYears(iCnt * -1).Year).ToString)
            Next
            cmbPerMoisAnneeCKG.SelectedIndex = 1

            RadBtn_TypeConsommation1.Text = ml_string(2394, "(unité d'odo.)/") + gsUniteVol
            RadBtn_TypeConsommation2.Text = gsUniteVol + ml_string(2395, "/100 (unité d'odo)")

            ' When ListBox1 has no items yet, SelectedIndex is -1 here, so the Case Else branch
            ' disables both filter groups.
            RefreshGroupBoxDivers()

            'Initialise les controles de date
            RefreshGroupBoxPeriode()
            RefreshGroupBoxPeriodeCK()
            RefreshGroupBoxPeriodeCKG()


            RefreshGrid(True, False, False, True, 0, 0)
            RefreshGraphConsommation()


            ' Insert throws ArgumentOutOfRangeException when the index exceeds Count, so every
            ' index constant used here must equal its position in this sequence.
            ' RefreshGroupBoxDivers also relies on these positions (0-3, 9-11, 29).
            ListBox1.Items.Insert(0, sTitreRappDepenses_GroupeVehicule)
            ListBox1.Items.Insert(1, sTitreRappDepenses_GroupeTypeDepense)
            ListBox1.Items.Insert(2, sTitreRappDepenses_GroupeDepartement)
            ListBox1.Items.Insert(3, sTitreRappDepenses_GroupeGroupe)
            ListBox1.Items.Insert(4, sTitreRappPE_GroupeVehicule)
            ListBox1.Items.Insert(5, sTitreRappPE_GroupeGroupe)
            ListBox1.Items.Insert(6, sTitreRappPE_GroupeConducteur)
            ListBox1.Items.Insert(7, sTitreRappPE_GroupeNoRef)
            ListBox1.Items.Insert(8, sTitreRappPE_NonGroupe)
            ListBox1.Items.Insert(9, sTitreRappENTEff_DetailEtGroupeVehicule)
            ListBox1.Items.Insert(iRappENTEff_DetailEtGroupeEntreprise, sTitreRappENTEff_DetailEtGroupeEntreprise)
            ListBox1.Items.Insert(iRappENTEff_DetailEtGroupeTechnicien, sTitreRappENTEff_DetailEtGroupeTechnicien)
            ListBox1.Items.Insert(12, sTitreRappProgENT_TousEtGroupeVehicule)
            ListBox1.Items.Insert(iRappProgENT_DuSeulEtGroupeVehicule, sTitreRappProgENT_DuSeulEtGroupeVehicule)

            ListBox1.Items.Insert(iRappListePiece_GroupeVehicule, sTitreRappListePiece_GroupeVehicule)
            ListBox1.Items.Insert(iRappListePiece_GroupeFournisseur, sTitreRappListePiece_GroupeFournisseur)
            ListBox1.Items.Insert(16, sTitreRappDerniereLectureODO)
            ListBox1.Items.Insert(iRappConducteurs, sTitreRappConducteurs)
            ListBox1.Items.Insert(iRappAccidents_GroupeConducteur, sTitreRappAccidents_GroupeConducteur)
            ListBox1.Items.Insert(iRappAccidents_GroupeVehicule, sTitreRappAccidents_GroupeVehicule)
            ListBox1.Items.Insert(iRappAccidents_GroupeGroupe, sTitreRappAccidents_GroupeGroupe)
            ListBox1.Items.Insert(iRappListeVehicule_GroupeDepartement, sTitreRappListeVehicule_GroupeDepartement)
            ListBox1.Items.Insert(iRappListeVehicule_GroupeGroupe, sTitreRappListeVehicule_GroupeGroupe)
            ListBox1.Items.Insert(iRappListeVehicule_NonGroupe, sTitreRappListeVehicule_NonGroupe)
            ListBox1.Items.Insert(iRappFicheDetailVehicule_GroupeDepartement, sTitreRappFicheDetailVehicule_GroupeDepartement)
            ListBox1.Items.Insert(iRappFicheDetailVehicule_GroupeGroupe, sTitreRappFicheDetailVehicule_GroupeGroupe)
            ListBox1.Items.Insert(iRappFicheDetailVehicule_NonGroupe, sTitreRappFicheDetailVehicule_NonGroupe)
            ListBox1.Items.Insert(iRappRevenu_GroupeVehicule, sTitreRappRevenu_GroupeVehicule)
            ListBox1.Items.Insert(iRappRevenu_GroupeClient, sTitreRappRevenu_GroupeClient)
            ListBox1.Items.Insert(iRappComparatifRevenuDep, sTitreRappComparatifRevenuDep)

            'Cacher le tabe des graphiques
            HideTabPage(TabControl1.TabPages.Item("tpGraphiques"))

            'cacher le rapport de cout par kg du client
            If gCust_brimevan = "0" Then HideTabPage(TabControl1.TabPages.Item("tpCoutKg"))


            ' Setup is complete; user changes now trigger refreshes and saves.
            bFormLoadFini = True '15 avril 2013
        End If

    End Sub

    ''' <summary>
    ''' The whole settings table is rewritten to config.cfg on every splitter move after load, with
    ''' the distance stored at slot 447.
    ''' </summary>
    Private Sub SplitContainer2_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved

        ' Skips the move raised when the saved distance is restored during setup, which would
        ' otherwise rewrite the file with the same value.
        If bFormLoadFini Then
            'Sauvegarder la position du splitter et So nEtat
            g447SplitContainerRapports_SplitterDistance = SplitContainer1.SplitterDistance
            gTablFichier(447) = g447SplitContainerRapports_SplitterDistance.ToString

            WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        End If
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
    End Sub

    Private Sub ChkBoxInactif_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxInactif.CheckedChanged
        ' Ignores the change made while restoring the saved checkbox state.
        If bFormLoadFini Then
            RefreshGrid(False, False, False, False, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Tracks the selected vehicle key, which requires a veNoSeq column in the grid. The counter is
    ''' 1-based, e.g. the third of 10 rows shows "Enreg. 3 de 10". With no selection the key is 0.
    ''' </summary>
    Public Sub RefreshFeuille()

        If DataGridView1.SelectedRows.Count > 0 Then

            NoSeqEnCours = CInt(DataGridView1.SelectedRows(0).Cells("veNoSeq").Value)
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") + (DataGridView1.SelectedRows(0).Index + 1).ToString + ml_string(162, " de ") + DataGridView1.Rows.Count.ToString

        Else

            NoSeqEnCours = 0
            Lbl_RecCnt.Text = ml_string(163, "Aucun")

        End If

    End Sub

    Private Sub Frm_Rapports_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Shared handler for report choice and all period and filter controls; after load any change
    ''' reruns LanceImpression.
    ''' </summary>
    Private Sub radbtnEmplTous_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged, _
        radbtnEmplTous.CheckedChanged, radbtnEmplSel.CheckedChanged, cmbPerMoisAnnee.SelectedIndexChanged, cmbPerMois.SelectedIndexChanged, _
        dtpPerFin.ValueChanged, dtpPerDebut.ValueChanged, cmbPerAnnee.SelectedIndexChanged, chkTD_PA.CheckedChanged, chkTD_PE.CheckedChanged, _
        chkTD_ENT.CheckedChanged, chkTD_PV.CheckedChanged, chkIE_AUTRES.CheckedChanged, chkIE_MDO.CheckedChanged, chkIE_MAT.CheckedChanged, _
        chkIE_PI.CheckedChanged, chkTD_PAN.CheckedChanged, chkTD_AF.CheckedChanged, ChkAffDetailTD.CheckedChanged
        If bFormLoadFini Then
            LanceImpression(False, True)
        End If
    End Sub

    ''' <summary>
    ''' Enables the filter groups according to the selected report position. Positions 0-3 enable
    ''' expense types with detail, 9-11 enable maintenance items, and 29 enables expense types
    ''' without detail. All others disable both groups.
    ''' </summary>
    Public Sub RefreshGroupBoxDivers()


        ListBox1.SelectedValue = "d"

        Select Case ListBox1.SelectedIndex

            Case 0, 1, 2, 3

                GroupBoxTypeDep.Enabled = True
                chkTD_AF.Enabled = True
                chkTD_ENT.Enabled = True
                chkTD_PA.Enabled = True
                chkTD_PAN.Enabled = True
                chkTD_PE.Enabled = True
                chkTD_PV.Enabled = True
                ChkAffDetailTD.Enabled = True


                GroupBoxItemEntretien.Enabled = False
                chkIE_AUTRES.Enabled = False
                chkIE_MAT.Enabled = False
                chkIE_MDO.Enabled = False
                chkIE_PI.Enabled = False

            Case 9, 10, 11  'Programme d'entretien

                GroupBoxTypeDep.Enabled = False
                chkTD_AF.Enabled = False
                chkTD_ENT.Enabled = False
                chkTD_PA.Enabled = False
                chkTD_PAN.Enabled = False
                chkTD_PE.Enabled = False
                chkTD_PV.Enabled = False
                ChkAffDetailTD.Enabled = False


                GroupBoxItemEntretien.Enabled = True
                chkIE_AUTRES.Enabled = True
                chkIE_MAT.Enabled = True
                chkIE_MDO.Enabled = True
                chkIE_PI.Enabled = True

            Case 29   'comparatif des depenses par department

                GroupBoxTypeDep.Enabled = True
                chkTD_AF.Enabled = True
                chkTD_ENT.Enabled = True
                chkTD_PA.Enabled = True
                chkTD_PAN.Enabled = True
                chkTD_PE.Enabled = True
                chkTD_PV.Enabled = True
                ChkAffDetailTD.Enabled = False


                GroupBoxItemEntretien.Enabled = False
                chkIE_AUTRES.Enabled = False
                chkIE_MAT.Enabled = False
                chkIE_MDO.Enabled = False
                chkIE_PI.Enabled = False

            Case Else
                GroupBoxTypeDep.Enabled = False
                chkTD_AF.Enabled = False
                chkTD_ENT.Enabled = False
                chkTD_PA.Enabled = False
                chkTD_PAN.Enabled = False
                chkTD_PE.Enabled = False
                chkTD_PV.Enabled = False
                ChkAffDetailTD.Enabled = False

                GroupBoxItemEntretien.Enabled = False
                chkIE_AUTRES.Enabled = False
                chkIE_MAT.Enabled = False
                chkIE_MDO.Enabled = False
                chkIE_PI.Enabled = False


        End Select


    End Sub


End Class
