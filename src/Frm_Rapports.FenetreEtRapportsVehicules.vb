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
        ' Shared counter for the search-field wrapping loop and for every year and month list
        ' filled below. Each loop sets its own start value, so no loop depends on where the
        ' previous one stopped.
        Dim iCnt As Integer

        ' VisibleChanged fires both when the form is shown and when it is hidden. Only the showing
        ' case runs the setup; hiding the form changes nothing here.
        If Me.Visible = True Then
            ' Clearing this flag mutes the CheckedChanged, SelectedIndexChanged and SplitterMoved
            ' handlers while saved choices are applied below. Without it each restored control
            ' would rerun RefreshGrid or LanceImpression, and setting the splitter would rewrite
            ' the config file. It must stay False until the end of setup.
            bFormLoadFini = False '15 avril 2013

            ' ReDim without Preserve discards the previous arrays, so every show rebuilds the
            ' seven grid column definitions from nothing. The five arrays are parallel: index n in
            ' each one describes grid column n (SQL expression, title, sort field, type and
            ' width).
            ReDim sChampsGrid(6)
            ReDim sTitreChampsGrid(6)
            ReDim sChampsTriGrid(6)
            ReDim sTypeChampsGrid(6)
            ReDim LargeurColGrid(6)

            ' Sized for NB_ChampsFeuille entries, indices 0 to NB_ChampsFeuille - 1. This handler
            ' only allocates these three arrays and assigns none of their values.
            ReDim sChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sTitreChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sTypeChampsFeuille(NB_ChampsFeuille - 1)

            '10-Recherche data setup

            ReDim sChampsRecherche(11)
            ' The four search arrays share the same twelve slots, 0 to 11. Slot n of each array
            ' describes the same search field, and sTxt_Rech below is sized to match.
            ReDim sTitreChampsRecherche(11)
            ReDim sTypeChampsRecherche(11)
            ReDim sMemChampsRecherche(11)

            ' Two-column matrices with one row per combo source. Column 0 holds the table, or the
            ' field list, and column 1 holds the number of the search combo that the row feeds,
            ' stored as text.
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            ' One entry per search slot, matching the twelve slots of the search arrays above.
            ReDim sTxt_Rech(11)

            Dim rsf As System.Data.OleDb.OleDbDataReader = Nothing

            ' Each entry is an SQL select-list expression rather than a bare column name, so it
            ' can carry an alias, as the vehicle description in column 2 does.
            sChampsGrid(0) = "veNumero2"
            sChampsGrid(1) = "stvDescription"
            ' Joins three fields with '/' under the alias Vehicule, so maker A, model B and year
            ' 2015 give "A/B/2015". Under standard SQL concatenation, a NULL in any of the three
            ' parts makes the whole value NULL.
            sChampsGrid(2) = "(veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule"
            sChampsGrid(3) = "veImmatriculation"
            sChampsGrid(4) = "sdeDescription"
            sChampsGrid(5) = "gvCode"
            sChampsGrid(6) = "veInactif"

            ' Each title comes from ml_string with a numeric id and a default text. Index n here
            ' is the header of the grid column that sChampsGrid(n) defines.
            sTitreChampsGrid(0) = ml_string(2088, "# d'unité")
            sTitreChampsGrid(1) = ml_string(1469, "Type de véhicule")
            sTitreChampsGrid(2) = ml_string(2089, "Marque/Modèle/Année")
            sTitreChampsGrid(3) = ml_string(2087, "Plaque")
            sTitreChampsGrid(4) = ml_string(2384, "Departement")
            sTitreChampsGrid(5) = ml_string(1466, "Groupe")
            ' Column 6 (veInactif) gets an empty title, unlike the six columns before it.
            sTitreChampsGrid(6) = ""

            ' The same flag makes LanceImpression sort vehicles by CAST(veNumero2 AS INT). Text
            ' order would put "10" before "9"; the "nombre0" type lets column 0 be treated as a
            ' number instead.
            If gbTrierVENumeriquement = True Then
                sTypeChampsGrid(0) = "nombre0"
            Else
                sTypeChampsGrid(0) = "texte"
            End If

            ' Every column after the first is typed as text, so the width loop below gives each of
            ' them a width of 100.
            sTypeChampsGrid(1) = "texte"
            sTypeChampsGrid(2) = "texte"
            sTypeChampsGrid(3) = "texte"
            sTypeChampsGrid(4) = "texte"
            sTypeChampsGrid(5) = "texte"
            sTypeChampsGrid(6) = "texte"

            ' Widths start at 0 after the ReDim, so a type that matches none of the tests keeps a
            ' width of 0. With the types set above, columns 1 to 6 all end at 100.
            For no_col = 0 To 6
                ' Width follows the column type; "nombre0" matches Like "nombre*", so column 0 is
                ' 80 wide when sorted numerically and 100 otherwise.
                If sTypeChampsGrid(no_col) = "texte" Then LargeurColGrid(no_col) = 100
                ' The tests are separate If statements, not ElseIf, so a type matching several of
                ' them keeps the width of the last match. None of the types assigned above matches
                ' more than one test.
                If sTypeChampsGrid(no_col) = "date" Then LargeurColGrid(no_col) = 80
                If sTypeChampsGrid(no_col) = "heure" Then LargeurColGrid(no_col) = 45
                If sTypeChampsGrid(no_col) = "heure:ss" Then LargeurColGrid(no_col) = 60
                If sTypeChampsGrid(no_col) Like "argent*" Then LargeurColGrid(no_col) = 80
                If sTypeChampsGrid(no_col) Like "nombre*" Then LargeurColGrid(no_col) = 80
                If sTypeChampsGrid(no_col) = "chemin_image" Then LargeurColGrid(no_col) = 200
            Next

            'Recuperer la taille de cette fenetre
            If g454LargFenetreRapports > 0 Then Me.Width = g454LargFenetreRapports
            ' A stored size of zero or less keeps the designer size for that dimension. Width and
            ' height are restored independently, so one can be restored while the other stays at
            ' its default.
            If g455HautFenetreRapports > 0 Then Me.Height = g455HautFenetreRapports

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
                ' Checking one radio button clears the other button of its group. Each setter
                ' raises CheckedChanged, which stays silent here only because bFormLoadFini is
                ' False.
                radbtnEmplSel.Checked = True
            ElseIf g460RappEmplSelRapports = 2 Then
                radbtnEmplTous.Checked = True
            End If

            ' The stored period choice selects one of four radio buttons. LanceImpression later
            ' reads which one is checked to rebuild its period code, so this restore decides the
            ' period of the first report run after the form opens.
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
                ' chkTD_AF and the five chkTD boxes restored after it choose expense types.
                ' LanceImpression reads them in the report grouped by expense type and in the
                ' revenue/expense comparison.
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

            ' ChkAffDetailTD switches the expense-type report between detail lines and one summary
            ' line per vehicle. No other branch of LanceImpression reads it.
            If g471Rapports_chkAffDetailTD = 1 Then
                ChkAffDetailTD.Checked = True
            Else
                ChkAffDetailTD.Checked = False
            End If

            ' The four chkIE boxes restored from here on filter maintenance cost lines by type.
            ' LanceImpression adds code 3 for AUTRES, 4 for MAT, 2 for MDO and 1 for PI to its
            ' type list.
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

            ' This box and the two radio groups below configure the consumption graph.
            ' RefreshGraphConsommation draws the graph near the end of this setup, after all three
            ' are restored.
            If g474GraphConsomm_AffLabels = 1 Then
                chkAffLabels.Checked = True
            Else
                chkAffLabels.Checked = False
            End If

            ' Type 1 is distance per volume and type 2 is volume per 100 distance units. The
            ' button texts set further down spell both out with gsUniteVol.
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

                ' sSelect holds the query built for the combo being filled. It is declared and
                ' cleared once, before the loop over the three combos.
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

                    ' ComboBoxes is walked in full for each of the three combo numbers. A combo is
                    ' filled only on the pass whose number matches its name.
                    For Each ComboBox In ComboBoxes                                   'parcourt matrice de combobox pour trouver la valeur de la variable Num_Combo
                        ' Combos are found by name, so renaming ComboBox_Rech1..3 silently leaves
                        ' them unfilled.
                        If ComboBox.Name = "ComboBox_Rech" & Num_Combo.ToString Then               'teste le nom du combobox
                            ' The list must be cleared because this setup repeats on every show.
                            ' Without the Clear, each show would append the same rows again.
                            ComboBox.Items.Clear()                                             ' définit le combo box comme vide

                            ' Scans the matrix rows for the first one whose target number equals
                            ' Num_Combo. That row supplies both the table and the field list of
                            ' the query.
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

                            ' Each row read becomes one item: column 1 (the key) is the value and
                            ' column 0 is the text. A row ("G1", 5) shows "G1" and carries 5,
                            ' while the "*" item added earlier carries 0.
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
            ' Slot n holds the field or expression that search box n filters on. Slot 9 searches
            ' the driver as "NAME, First name", built from coNom and coPrenom.
            sChampsRecherche(1) = "stvDescription"
            sChampsRecherche(2) = "veFabricant"
            sChampsRecherche(3) = "veModele"
            sChampsRecherche(4) = "veAnneeFabrication"
            sChampsRecherche(5) = "veImmatriculation"
            sChampsRecherche(6) = "sdeDescription"
            sChampsRecherche(7) = "gvCode"
            sChampsRecherche(8) = "veNoSerie"
            sChampsRecherche(9) = "(UPPER(coNom) || ', ' || coPrenom)"
            ' The two user-defined vehicle fields take the slots named by these report index
            ' constants. Their labels, set just below, come from the captions in
            ' gsLabelUserFieldVE1 and gsLabelUserFieldVE2.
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
            ' Both captions get " :" appended, so a caption "Code" shows as "Code :".
            LblAff_Rech11.Text = gsLabelUserFieldVE2 + " :"

            ' Every search slot is typed as text, which agrees with the UPPER wrapping applied
            ' above.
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
                ' After setup, toggling this box goes through ChkBoxInactif_CheckedChanged, which
                ' reloads the grid. During setup the flag keeps that reload from running.
                ChkBoxInactif.Checked = True
            Else
                ChkBoxInactif.Checked = False
            End If

            'Initlise les DateTimePicker pour une utilisation standard
            Dim vTemp As Date
            'Date debut = 1 janv de l'annee en cours
            dtpPerDebut.Value = (Year(Date.Today)).ToString + "-01-01"
            ' The start picker is set from a text of the form "<year>-01-01", converted to a date
            ' under Option Strict Off. A period report opened right away therefore covers January
            ' 1 of the current year up to today.
            dtpPerFin.Value = Date.Today

            vTemp = Date.Today
            ' The year count reuses this report index constant: it lists that many years plus one,
            ' descending from the current year at index 0.
            cmbPerAnnee.Items.Clear()
            For iCnt = 0 To iRappFicheDetailVehicule_GroupeGroupe
                cmbPerAnnee.Items.Add((Date.Today.Year - iCnt).ToString)
            Next
            ' Index 0 is the current year, the first item added.
            cmbPerAnnee.SelectedIndex = 0

            cmbPerMois.Items.Clear()
            ' Both month lists are cleared before filling because the setup repeats on every show.
            cmbPerMoisAnnee.Items.Clear()

            For iCnt = 1 To 12
                ' The "00" format pads to two digits, giving "01" to "12". The selected text then
                ' reads back through Val as the month number 1 to 12.
                cmbPerMois.Items.Add(Format(iCnt, "00"))
            Next
            ' Months are listed as "01".."12", so Month - 1 selects the current month.
            cmbPerMois.SelectedIndex = Now.Month - 1

            ' Next year comes first, then the current year and earlier years, so index 1 is the
            ' current year. The list holds iRappListePiece_GroupeFournisseur + 2 entries.
            cmbPerMoisAnnee.Items.Add((Date.Now.AddYears(1).Year).ToString)
            ' With current year Y, the list reads Y+1, Y, Y-1 and so on, so the default selection
            ' at index 1 is Y.
            For iCnt = 0 To iRappListePiece_GroupeFournisseur
                cmbPerMoisAnnee.Items.Add((Date.Now.AddYears(iCnt * -1).Year).ToString)
            Next
            cmbPerMoisAnnee.SelectedIndex = 1

            '----------- Ajouter controle date pour le rapport de consommation
            dtpPerDebutCK.Value = (Year(Date.Today)).ToString + "-01-01"
            ' The CK controls repeat the same defaults for the consumption report: January 1 to
            ' today, the current year and the current month. The three date blocks are built
            ' alike, so a change to one must be repeated in the other two.
            dtpPerFinCK.Value = Date.Today

            vTemp = Date.Today
            cmbPerAnneeCK.Items.Clear()
            For iCnt = 0 To iRappFicheDetailVehicule_GroupeGroupe
                cmbPerAnneeCK.Items.Add((Date.Today.Year - iCnt).ToString)
            Next
            cmbPerAnneeCK.SelectedIndex = 0

            cmbPerMoisCK.Items.Clear()
            cmbPerMoisAnneeCK.Items.Clear()

            For iCnt = 1 To 12
                cmbPerMoisCK.Items.Add(Format(iCnt, "00"))
            Next
            ' Month - 1 turns the current month (1 to 12) into its index in the "01".."12" list.
            ' Month 3 selects index 2, which holds "03".
            cmbPerMoisCK.SelectedIndex = Now.Month - 1

            cmbPerMoisAnneeCK.Items.Add((Date.Now.AddYears(1).Year).ToString)
            For iCnt = 0 To iRappListePiece_GroupeFournisseur
                cmbPerMoisAnneeCK.Items.Add((Date.Now.AddYears(iCnt * -1).Year).ToString)
            Next
            ' Index 1 is the current year here too, because next year is added first.
            cmbPerMoisAnneeCK.SelectedIndex = 1
            '----------- Ajouter controle date pour le rapport de consommation par groupe
            dtpPerDebutCKG.Value = (Year(Date.Today)).ToString + "-01-01"
            ' Same defaults for the consumption-by-group controls, which RefreshGroupBoxPeriodeCKG
            ' refreshes below.
            dtpPerFinCKG.Value = Date.Today

            vTemp = Date.Today
            cmbPerAnneeCKG.Items.Clear()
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

            ' With "L" in gsUniteVol and the default texts of ml_string, the two buttons read
            ' "(unité d'odo.)/L" and "L/100 (unité d'odo)".
            RadBtn_TypeConsommation1.Text = ml_string(2394, "(unité d'odo.)/") + gsUniteVol
            RadBtn_TypeConsommation2.Text = gsUniteVol + ml_string(2395, "/100 (unité d'odo)")

            ' When ListBox1 has no items yet, SelectedIndex is -1 here, so the Case Else branch
            ' disables both filter groups.
            RefreshGroupBoxDivers()

            'Initialise les controles de date
            RefreshGroupBoxPeriode()
            ' Each period group box has its own refresh. Each is called after its pickers and
            ' lists are filled.
            RefreshGroupBoxPeriodeCK()
            RefreshGroupBoxPeriodeCKG()


            ' LanceImpression returns at once while the grid has no rows, so this load is what
            ' lets later report choices produce output. LanceImpression also reads grid column 7
            ' as the vehicle key.
            RefreshGrid(True, False, False, True, 0, 0)
            ' Draws the consumption graph with the options restored above.
            RefreshGraphConsommation()


            ' Insert throws ArgumentOutOfRangeException when the index exceeds Count, so every
            ' index constant used here must equal its position in this sequence.
            ' RefreshGroupBoxDivers also relies on these positions (0-3, 9-11, 29).
            ListBox1.Items.Clear()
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

            ' Positions 12 to 16 continue in order: the two maintenance schedule reports, the two
            ' parts lists, then the last-odometer report.
            ListBox1.Items.Insert(iRappListePiece_GroupeVehicule, sTitreRappListePiece_GroupeVehicule)
            ListBox1.Items.Insert(iRappListePiece_GroupeFournisseur, sTitreRappListePiece_GroupeFournisseur)
            ListBox1.Items.Insert(16, sTitreRappDerniereLectureODO)
            ' The remaining entries, from the drivers report to the revenue/expense comparison, go
            ' at positions given by their report index constants. LanceImpression matches the same
            ' constants in its Select Case.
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
            ' The global is updated too, so the next show restores the new distance without
            ' rereading the file.
            gTablFichier(447) = g447SplitContainerRapports_SplitterDistance.ToString

            ' The path is the application data folder plus a fixed subfolder and file name.
            ' WriteFile receives the whole settings table, not only the changed slot.
            WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        End If
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
    End Sub

    Private Sub ChkBoxInactif_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBoxInactif.CheckedChanged
        ' Ignores the change made while restoring the saved checkbox state.
        If bFormLoadFini Then
            ' Only the first and fourth arguments differ from the setup call, which passes True
            ' for both.
            RefreshGrid(False, False, False, False, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Tracks the selected vehicle key, which requires a veNoSeq column in the grid. The counter is
    ''' 1-based, e.g. the third of 10 rows shows "Enreg. 3 de 10". With no selection the key is 0.
    ''' </summary>
    Public Sub RefreshFeuille()

        ' With several rows selected, SelectedRows(0) is the row used for both the key and the
        ' counter.
        If DataGridView1.SelectedRows.Count > 0 Then

            ' The grid must carry a veNoSeq column holding a number. A missing column or a null
            ' value makes this line throw.
            NoSeqEnCours = CInt(DataGridView1.SelectedRows(0).Cells("veNoSeq").Value)
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") + (DataGridView1.SelectedRows(0).Index + 1).ToString + ml_string(162, " de ") + DataGridView1.Rows.Count.ToString

        Else

            ' 0 is the no-selection key, and the label switches to the "none" text.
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
        ' Passes bShowOnly False with bAffPreviewFeuilleSeulement True, so each change rebuilds
        ' the report into PrintControl1. Neither the print dialog nor a separate preview window
        ' opens from this handler.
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

        ' The positions tested are the ones set by the Insert sequence in the setup, where 0 to 3
        ' are the four expense reports.
        Select Case ListBox1.SelectedIndex

            Case 0, 1, 2, 3

                GroupBoxTypeDep.Enabled = True
                chkTD_AF.Enabled = True
                chkTD_ENT.Enabled = True
                chkTD_PA.Enabled = True
                chkTD_PAN.Enabled = True
                chkTD_PE.Enabled = True
                chkTD_PV.Enabled = True
                ' Among the expense reports, only the grouping by expense type reads
                ' ChkAffDetailTD in LanceImpression.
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


                ' These boxes become the deTypeFrais list sTypesFrais in the maintenance detail
                ' branch of LanceImpression.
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
                ' The comparison report prints one line per vehicle and has no detail mode. The
                ' detail toggle stays disabled while the type boxes choose its expense columns.
                ChkAffDetailTD.Enabled = False


                GroupBoxItemEntretien.Enabled = False
                chkIE_AUTRES.Enabled = False
                chkIE_MAT.Enabled = False
                chkIE_MDO.Enabled = False
                chkIE_PI.Enabled = False

            ' Every other position, including -1 when nothing is selected, disables both groups
            ' and their boxes.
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

    ''' <summary>
    ''' Builds and outputs the report picked in ListBox1 (codes 0 to 29, the iRapp constants) for
    ''' the vehicles selected in DataGridView1, or every vehicle when radbtnEmplTous is checked, over
    ''' the chosen period and with the expense-type and maintenance-item filters. With
    ''' bAffPreviewFeuilleSeulement set, the report is shown in PrintControl1 and bShowOnly is
    ''' ignored. Otherwise bShowOnly chooses between a preview and the print dialog. sReqItem and the
    ''' sReqPeriode strings stay on the form: xrVehiculesDepenses reads them while it prints.
    ''' </summary>
    Public Sub LanceImpression(ByVal bShowOnly As Boolean, Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)
        ' Read from the database on every call and printed as the header and footer of whichever
        ' report is built.
        Dim sNomCIE As String
        ' Shared data table filled by most branches. The expense-type branch uses its own six
        ' tables instead.
        Dim dt As New DataTable()
        ' One group field is created per call. Each branch sets its FieldName and adds it to its
        ' report's group header; branches without grouping leave it unused.
        Dim xrGpField As New DevExpress.XtraReports.UI.GroupField()
        ' Stays Nothing when no Case matches the selection, which ends the method once the cursor
        ' is reset.
        Dim oRapport As DevExpress.XtraReports.UI.XtraReport = Nothing
        ' Appended after the filters in the vehicle-ordered reports. The drivers report extends it
        ' with a second sort key.
        Dim sOrderByVE As String
        ' Label of a vehicle and of an employee, as the other reports of the program write them.
        Dim sVehicule As String = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation)"
        Dim sConducteur As String = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom)"
        ' A revenue is dated by its rental start, or by its own date for the other kinds.
        Dim sDateRV As String = "(CASE WHEN rvTypeRevenu = 1 THEN CAST(rvDebutLocation AS Date) WHEN rvTypeRevenu = 2 THEN CAST(RVDATEAUTRETYPE AS Date) END)"

        ' Nothing happens unless the grid has rows, a report is selected and the vehicle reports
        ' tab is active.
        If DataGridView1.Rows.Count <= 0 Or ListBox1.SelectedIndex = -1 Or Not TabControl1.SelectedTab.Name = "tpRapportsVehicules" Then Exit Sub

        ' The wait cursor covers the queries and is reset before any output starts.
        Me.Cursor = Cursors.WaitCursor

        sNomCIE = RetUneValeurDBase("rcCIEName", "ReglesCompil", "", "String", False)

        ' 1 = year, 2 = month, 3 = period, 4 = all, the codes TrouverReqPeriode expects.
        If RadBtnPerAnnee.Checked Then
            iPerSelectionnee = 1
        ElseIf RadBtnPerMois.Checked Then
            iPerSelectionnee = 2
        ElseIf RadBtnPerPeriode.Checked Then
            iPerSelectionnee = 3
        Else
            iPerSelectionnee = 4
        End If

        'Determiner le filtre sur les véhicules (colonne 7 de la grille = veNoSeq)
        TrouverReqListeItem("veNoSeq", ml_string(2400, "Véhicule(s)"), DataGridView1, 7, 1, radbtnEmplTous.Checked, sReqItem, sTexteReqItem)

        'Determiner le filtre sur la période, pour chaque table datée
        TrouverReqPeriode("peDate", sReqPeriodePE, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")
        ' Each call builds the filter for one dated column but writes the same sTexteReqPeriode,
        ' so the reports show the text of the last call. Val reads the combo texts as numbers:
        ' "03" gives 3 and empty text gives 0.
        TrouverReqPeriode("entDate", sReqPeriodeENT, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")
        TrouverReqPeriode("afDate", sReqPeriodeAF, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")
        TrouverReqPeriode("paDate", sReqPeriodePA, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")
        ' Breakdowns are dated by their start, as in the cost per distance sheet.
        TrouverReqPeriode("panDateDebut", sReqPeriodePAN, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")
        TrouverReqPeriode("loDate", sReqPeriodePV, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")
        ' Here the period condition applies to the sDateRV expression. A revenue whose type is
        ' neither 1 nor 2 gets a NULL date, and under SQL rules a NULL fails any date comparison.
        TrouverReqPeriode(sDateRV, sReqPeriodeRV, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")

        If gbTrierVENumeriquement Then
            ' The cast requires every veNumero2 to be numeric text, because the database must
            ' convert each value to sort.
            sOrderByVE = " ORDER BY CAST(veNumero2 AS INT)"
        Else
            ' In text order "10" sorts before "9".
            sOrderByVE = " ORDER BY veNumero2"
        End If

        Select Case ListBox1.SelectedIndex

            Case iRappDepenses_GroupeVehicule, iRappDepenses_GroupeDepartement, iRappDepenses_GroupeGroupe
                ' One row per vehicle, department or group. For each row the group header of the
                ' report queries the checked expense types itself, with sReqItem and the
                ' sReqPeriode strings of this form.
                Dim oCRD As New xrVehiculesDepenses()

                ' Department and group rows use DISTINCT on the key, so each appears once however
                ' many selected vehicles share it. Vehicles without one fall under 'N/D'.
                If ListBox1.SelectedIndex = iRappDepenses_GroupeDepartement Then
                    LierChamp(oCRD.lblGroupe, "Departement")
                    xrGpField.FieldName = "Departement"
                    oCRD.lblAffNomGroupe.Text = ml_string(1405, "Département :")
                    ' The always-true veNoSeq = veNoSeq gives sReqItem a WHERE clause to extend.
                    ' Every query in this method follows the same pattern.
                    FillDataGrid(dt, "SELECT DISTINCT sdeNoSeq, COALESCE(sdeDescription, 'N/D') AS Departement FROM Vehicules LEFT JOIN SF_Departement ON sdeNoSeq = VENOSF_Departement WHERE veNoSeq = veNoSeq " & sReqItem)
                ElseIf ListBox1.SelectedIndex = iRappDepenses_GroupeGroupe Then
                    LierChamp(oCRD.lblGroupe, "Groupe")
                    xrGpField.FieldName = "Groupe"
                    oCRD.lblAffNomGroupe.Text = ml_string(9650, "Groupe :")
                    FillDataGrid(dt, "SELECT DISTINCT gvNoSeq, COALESCE(gvCode, 'N/D') AS Groupe FROM Vehicules LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES WHERE veNoSeq = veNoSeq " & sReqItem)
                Else
                    LierChamp(oCRD.lblGroupe, "Vehicule")
                    xrGpField.FieldName = "Vehicule"
                    oCRD.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                    ' Grouped by vehicle, each selected vehicle becomes one row, labelled with
                    ' sVehicule.
                    FillDataGrid(dt, "SELECT veNoSeq, " & sVehicule & " AS Vehicule FROM Vehicules WHERE veNoSeq = veNoSeq " & sReqItem)
                End If
                ' The group field name is the alias of the query's label column, so the report
                ' breaks on that label.
                oCRD.GroupHeaderVE.GroupFields.Add(xrGpField)

                ' The designer left a filter on one vehicle here; the group header already limits
                ' the fill-ups to its own group.
                oCRD.DetailReport_PE.FilterString = ""

                ' These names must match the columns of the fill-up query that the report runs
                ' itself for each group.
                LierChamp(oCRD.lblDatePE, "peDate", "{0:d}")
                LierChamp(oCRD.lblQtePE, "peQte", "{0:n}")
                LierChamp(oCRD.lblCoutUnPE, "peCoutSelonQte", "{0:c}")
                LierChamp(oCRD.lblCoutTotPE, "peCout", "{0:c}")
                LierChamp(oCRD.lblDistancePE, "Distance", "{0:n0}")
                LierChamp(oCRD.lblRefPE, "peNoFacture")
                LierChamp(oCRD.lblFournisseurPE, "foNom")
                LierChamp(oCRD.lblConducteurPE, "Conducteur")
                ' Group totals use the default Group running and the Sum function. Report-wide
                ' totals in other branches pass Report explicitly.
                LierSomme(oCRD.lblQteTotGroupePE, "peQte", "{0:n}")
                LierSomme(oCRD.lblCoutTotGroupePE, "peCout", "{0:c}")
                LierSomme(oCRD.lblDistanceTotGroupePE, "Distance", "{0:n0}")
                LierSomme(oCRD.lblCoutTotSommairePE, "peCout", "{0:c}")

                ' The maintenance cost comes from the CoutEnt column of the report's own query.
                LierChamp(oCRD.lblDateENT, "entDate", "{0:d}")
                LierChamp(oCRD.lblOdometreENT, "entOdometre", "{0:n0}")
                LierChamp(oCRD.lblRefENT, "entNoFacture")
                LierChamp(oCRD.lblEntretienEffectueENT, "entDescription")
                LierChamp(oCRD.lblCoutENT, "CoutEnt", "{0:c}")
                LierChamp(oCRD.lblTechnicienENT, "Technicien")
                LierChamp(oCRD.lblEntrepriseENT, "foNom")
                LierSomme(oCRD.lblCoutTotGroupeENT, "CoutEnt", "{0:c}")
                LierSomme(oCRD.lblCoutTotSommaireENT, "CoutEnt", "{0:c}")

                LierChamp(oCRD.lblDateAF, "afDate", "{0:d}")
                LierChamp(oCRD.lblOdometreAF, "afOdometre", "{0:n0}")
                LierChamp(oCRD.lblRefAF, "afNoFacture")
                LierChamp(oCRD.lblDescriptionAF, "afDescription")
                LierChamp(oCRD.lblCoutAF, "afCout", "{0:c}")
                LierChamp(oCRD.lblConducteurAF, "Conducteur")
                LierChamp(oCRD.lblFournisseurAF, "foNom")
                LierSomme(oCRD.lblCoutTotGroupeAF, "afCout", "{0:c}")
                LierSomme(oCRD.lblCoutTotSommaireAF, "afCout", "{0:c}")

                ' Breakdown dates use {0:d} and times use {0:t}, the short date and short time
                ' formats of the current culture.
                LierChamp(oCRD.lblDateDebutPAN, "panDateDebut", "{0:d}")
                LierChamp(oCRD.lblHreDebutPAN, "panHreDebut", "{0:t}")
                LierChamp(oCRD.lblDateFinPAN, "panDateFin", "{0:d}")
                LierChamp(oCRD.lblHreFinPAN, "panHreFin", "{0:t}")
                LierChamp(oCRD.lblHreArretPAN, "PANNBREHEUREARRET", "{0:n}")
                LierChamp(oCRD.lblOdometrePAN, "panOdometre", "{0:n0}")
                LierChamp(oCRD.lblRefPAN, "panNoFacture")
                LierChamp(oCRD.lblDescriptionPAN, "panDescription")
                LierChamp(oCRD.lblCoutPAN, "CoutPan", "{0:c}")
                LierSomme(oCRD.lblHreArretTotGroupePAN, "PANNBREHEUREARRET", "{0:n}")
                LierSomme(oCRD.lblCoutTotGroupePAN, "CoutPan", "{0:c}")
                LierSomme(oCRD.lblCoutTotSommairePAN, "CoutPan", "{0:c}")

                ' For rentals the amount column is LOMONTANT, summed per group and in the summary.
                LierChamp(oCRD.lblDatePV, "loDate", "{0:d}")
                LierChamp(oCRD.lblTransactionCreePV, "TypeTransaction")
                LierChamp(oCRD.lblCoutPV, "LOMONTANT", "{0:c}")
                LierChamp(oCRD.lblRefPV, "LONOREF")
                LierSomme(oCRD.lblCoutTotGroupePV, "LOMONTANT", "{0:c}")
                LierSomme(oCRD.lblCoutTotSommairePV, "LOMONTANT", "{0:c}")

                ' The tire quantity uses {0:n0}, a whole number with no decimals.
                LierChamp(oCRD.lblDatePA, "PADATE", "{0:d}")
                LierChamp(oCRD.lblOdometrePA, "paOdometre", "{0:n0}")
                LierChamp(oCRD.lblCoutPA, "PACOUT", "{0:c}")
                LierChamp(oCRD.lblRefPA, "paNoFacture")
                LierChamp(oCRD.lblQtePA, "paQte", "{0:n0}")
                LierChamp(oCRD.lblModelePA, "paModele")
                LierChamp(oCRD.lblMarquePA, "paMarque")
                LierChamp(oCRD.lblEntreposagePA, "paEntreposage")
                LierChamp(oCRD.lblFournisseurPA, "foNom")
                LierSomme(oCRD.lblCoutTotGroupePA, "PACOUT", "{0:c}")
                LierSomme(oCRD.lblCoutTotSommairePA, "PACOUT", "{0:c}")

                ' The criteria texts come from the TrouverReqListeItem call and the last
                ' TrouverReqPeriode call above.
                oCRD.lblCritEmployes.Text = sTexteReqItem
                oCRD.lblCritPeriode.Text = sTexteReqPeriode
                oCRD.lblHeader.Text = sNomCIE
                oCRD.lblFooter.Text = sNomCIE

                ' The rows of dt drive the outer grouping. Each row makes the group header run its
                ' queries for its own vehicle, department or group.
                oCRD.DataSource = dt
                oRapport = oCRD

            Case iRappDepenses_GroupeTypeDepense
                ' One detail report per checked expense type, each on its own rows and grouped by
                ' vehicle. The group footers serve the detail mode and the summary group headers the
                ' summary mode; the report footer of each type holds its grand total.
                Dim oCRT As New xrVehiculesDepensesGroupeParTD()
                ' One table per expense type. Each is bound to its own detail report band, and
                ' only when that type is checked.
                Dim dtPV As New DataTable(), dtENT As New DataTable(), dtPE As New DataTable()
                Dim dtPA As New DataTable(), dtAF As New DataTable(), dtPAN As New DataTable()

                ' Each type gets the vehicle grouping on both its detail header and its summary
                ' header. The switch below hides one of the two sets, so both must be grouped.
                oCRT.GroupHeaderPV.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderSommairePV.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderENT.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderSommaireENT.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderPE.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderSommairePE.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderPA.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderSommairePA.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderAF.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderSommaireAF.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderPAN.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))
                oCRT.GroupHeaderSommairePAN.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Vehicule"))

                'Locations (PV)
                If chkTD_PV.Checked Then
                    ' The same label is bound in both the detail header and the summary header,
                    ' since either may be the one left visible.
                    LierChamp(oCRT.lblGroupePV, "Vehicule")
                    LierChamp(oCRT.lblGroupeSommairePV, "Vehicule")
                    LierChamp(oCRT.lblDatePV, "loDate", "{0:d}")
                    LierChamp(oCRT.lblTransactionCreePV, "TypeTransaction")
                    LierChamp(oCRT.lblCoutPV, "LOMONTANT", "{0:c}")
                    LierChamp(oCRT.lblRefPV, "LONOREF")
                    LierSomme(oCRT.lblCoutTotGroupePV, "LOMONTANT", "{0:c}")
                    LierSomme(oCRT.lblCoutTotSommairePV, "LOMONTANT", "{0:c}")
                    ' The grand total runs over the whole detail report of this type, not per
                    ' vehicle.
                    LierSomme(oCRT.lblCoutGrandTotSommairePV, "LOMONTANT", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                    ' Part of the select list, including the transaction labels in the CASE, comes
                    ' through ml_string. Any translation of that text must keep the same column
                    ' names and valid SQL.
                    FillDataGrid(dtPV, "SELECT veNoSeq, " & sVehicule & " AS Vehicule, " & MLString.ml_string(2401, "loDate, (CASE loModeCreationTransaction WHEN 1 THEN 'Manuellement' WHEN 2 THEN 'Automatiquement' END) AS TypeTransaction,LOMONTANT,LONOREF") & " FROM Locations JOIN Vehicules ON veNoSeq = loNoVehicule WHERE loNoSeq = loNoSeq " & sReqItem & sReqPeriodePV & " ORDER BY loDate DESC")
                    oCRT.DetailReportPV.DataSource = dtPV
                Else
                    ' An unchecked type has no bindings and no data source; hiding its detail band
                    ' keeps it off the report.
                    oCRT.DetailReportPV.Visible = False
                End If

                'Entretiens (ENT), sans les lignes liées à un bon de travail ou à une panne
                If chkTD_ENT.Checked Then
                    LierChamp(oCRT.lblGroupeENT, "Vehicule")
                    LierChamp(oCRT.lblGroupeSommaireENT, "Vehicule")
                    LierChamp(oCRT.lblDateENT, "entDate", "{0:d}")
                    LierChamp(oCRT.lblOdometreENT, "entOdometre", "{0:n0}")
                    LierChamp(oCRT.lblRefENT, "entNoFacture")
                    LierChamp(oCRT.lblEntretienEffectueENT, "entDescription")
                    LierChamp(oCRT.lblCoutENT, "CoutEnt", "{0:c}")
                    LierChamp(oCRT.lblTechnicienENT, "Technicien")
                    LierChamp(oCRT.lblEntrepriseENT, "foNom")
                    LierSomme(oCRT.lblCoutTotGroupeENT, "CoutEnt", "{0:c}")
                    LierSomme(oCRT.lblCoutTotSommaireENT, "CoutEnt", "{0:c}")
                    LierSomme(oCRT.lblCoutGrandTotSommaireENT, "CoutEnt", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                    ' CoutEnt sums quantity times unit cost over lines tied to neither a work
                    ' order nor a breakdown, so lines of 2 × 10 and 1 × 5 give 25. A maintenance
                    ' with no such line gets NULL, since SUM over no rows is NULL.
                    FillDataGrid(dtENT, "SELECT veNoSeq, " & sVehicule & " AS Vehicule, entDate,entOdometre,entNoFacture,entDescription,(SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND deNoEntretien = entNoSeq) AS CoutEnt, " & sConducteur & " AS Technicien, foNom FROM Entretiens JOIN Vehicules ON veNoSeq = entNoVehicule LEFT JOIN Conducteurs ON coNoSeq = entNoTechnicien LEFT JOIN Fournisseurs ON foNoSeq = entNoFournisseur WHERE entNoSeq = entNoSeq " & sReqItem & sReqPeriodeENT & " ORDER BY entDate DESC")
                    oCRT.DetailReportENT.DataSource = dtENT
                Else
                    oCRT.DetailReportENT.Visible = False
                End If

                'Pleins d'essence (PE)
                If chkTD_PE.Checked Then
                    LierChamp(oCRT.lblGroupePE, "Vehicule")
                    LierChamp(oCRT.lblGroupeSommairePE, "Vehicule")
                    LierChamp(oCRT.lblDatePE, "peDate", "{0:d}")
                    LierChamp(oCRT.lblQtePE, "peQte", "{0:n}")
                    LierChamp(oCRT.lblCoutUnPE, "peCoutSelonQte", "{0:c}")
                    LierChamp(oCRT.lblCoutTotPE, "peCout", "{0:c}")
                    LierChamp(oCRT.lblDistancePE, "Distance", "{0:n0}")
                    LierChamp(oCRT.lblRefPE, "peNoFacture")
                    LierChamp(oCRT.lblFournisseurPE, "foNom")
                    LierChamp(oCRT.lblConducteurPE, "Conducteur")
                    LierSomme(oCRT.lblQteTotGroupePE, "peQte", "{0:n}")
                    LierSomme(oCRT.lblCoutTotGroupePE, "peCout", "{0:c}")
                    LierSomme(oCRT.lblDistanceTotGroupePE, "Distance", "{0:n0}")
                    LierSomme(oCRT.lblCoutTotSommairePE, "peCout", "{0:c}")
                    LierSomme(oCRT.lblCoutGrandTotSommairePE, "peCout", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                    ' Distance is the end reading minus the start reading of each fill-up, so
                    ' readings of 1000 and 1250 give 250.
                    FillDataGrid(dtPE, "SELECT veNoSeq, " & sVehicule & " AS Vehicule, peDate,peQte,peNoFacture, peCoutSelonQte,peCout, (peOdometreFin - peOdometre) AS Distance, " & sConducteur & " AS Conducteur, foNom FROM PleinsEssence JOIN Vehicules ON veNoSeq = peNoVehicule LEFT JOIN Conducteurs ON coNoSeq = peNoConducteurs LEFT JOIN Fournisseurs ON foNoSeq = peNoFournisseur WHERE peNoSeq = peNoSeq " & sReqItem & sReqPeriodePE & " ORDER BY peDate DESC")
                    oCRT.DetailReportPE.DataSource = dtPE
                Else
                    oCRT.DetailReportPE.Visible = False
                End If

                'Pneus achetés (PA)
                If chkTD_PA.Checked Then
                    LierChamp(oCRT.lblGroupePA, "Vehicule")
                    LierChamp(oCRT.lblGroupeSommairePA, "Vehicule")
                    LierChamp(oCRT.lblDatePA, "PADATE", "{0:d}")
                    LierChamp(oCRT.lblOdometrePA, "paOdometre", "{0:n0}")
                    LierChamp(oCRT.lblCoutPA, "PACOUT", "{0:c}")
                    LierChamp(oCRT.lblRefPA, "paNoFacture")
                    LierChamp(oCRT.lblQtePA, "paQte", "{0:n0}")
                    LierChamp(oCRT.lblModelePA, "paModele")
                    LierChamp(oCRT.lblMarquePA, "paMarque")
                    LierChamp(oCRT.lblEntreposagePA, "paEntreposage")
                    LierChamp(oCRT.lblFournisseurPA, "foNom")
                    LierSomme(oCRT.lblCoutTotGroupePA, "PACOUT", "{0:c}")
                    LierSomme(oCRT.lblCoutTotSommairePA, "PACOUT", "{0:c}")
                    LierSomme(oCRT.lblCoutGrandTotSommairePA, "PACOUT", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                    ' Tires are sorted newest first, like every detail list in this report.
                    FillDataGrid(dtPA, "SELECT veNoSeq, " & sVehicule & " AS Vehicule, PADATE,paOdometre,PACOUT,paNoFacture,paQte,paModele,paMarque,paEntreposage,foNom FROM PneusAchat JOIN Vehicules ON veNoSeq = paNoVehicule LEFT JOIN Fournisseurs ON foNoSeq = paNoFournisseur WHERE paNoSeq = paNoSeq " & sReqItem & sReqPeriodePA & " ORDER BY paDate DESC")
                    oCRT.DetailReportPA.DataSource = dtPA
                Else
                    oCRT.DetailReportPA.Visible = False
                End If

                'Autres frais (AF)
                If chkTD_AF.Checked Then
                    LierChamp(oCRT.lblGroupeAF, "Vehicule")
                    LierChamp(oCRT.lblGroupeSommaireAF, "Vehicule")
                    LierChamp(oCRT.lblDateAF, "afDate", "{0:d}")
                    LierChamp(oCRT.lblOdometreAF, "afOdometre", "{0:n0}")
                    LierChamp(oCRT.lblRefAF, "afNoFacture")
                    LierChamp(oCRT.lblDescriptionAF, "afDescription")
                    LierChamp(oCRT.lblCoutAF, "afCout", "{0:c}")
                    LierChamp(oCRT.lblConducteurAF, "Conducteur")
                    LierChamp(oCRT.lblFournisseurAF, "foNom")
                    LierSomme(oCRT.lblCoutTotGroupeAF, "afCout", "{0:c}")
                    LierSomme(oCRT.lblCoutTotSommaireAF, "afCout", "{0:c}")
                    LierSomme(oCRT.lblCoutGrandTotSommaireAF, "afCout", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                    ' Other costs carry a driver through AFNOCONDUCTEURS and a supplier, both
                    ' optional through LEFT JOIN.
                    FillDataGrid(dtAF, "SELECT veNoSeq, " & sVehicule & " AS Vehicule, afDate,afOdometre,afNoFacture,afCout, afDescription, " & sConducteur & " AS Conducteur, foNom FROM AutresFrais JOIN Vehicules ON veNoSeq = afNoVehicule LEFT JOIN Conducteurs ON coNoSeq = AFNOCONDUCTEURS LEFT JOIN Fournisseurs ON foNoSeq = afNoFournisseur WHERE afNoSeq = afNoSeq " & sReqItem & sReqPeriodeAF & " ORDER BY afDate DESC")
                    oCRT.DetailReportAF.DataSource = dtAF
                Else
                    oCRT.DetailReportAF.Visible = False
                End If

                'Pannes (PAN)
                If chkTD_PAN.Checked Then
                    LierChamp(oCRT.lblGroupePAN, "Vehicule")
                    LierChamp(oCRT.lblGroupeSommairePAN, "Vehicule")
                    LierChamp(oCRT.lblDateDebutPAN, "panDateDebut", "{0:d}")
                    LierChamp(oCRT.lblHreDebutPAN, "panHreDebut", "{0:t}")
                    LierChamp(oCRT.lblDateFinPAN, "panDateFin", "{0:d}")
                    LierChamp(oCRT.lblHreFinPAN, "panHreFin", "{0:t}")
                    LierChamp(oCRT.lblHreArretPAN, "PANNBREHEUREARRET", "{0:n}")
                    LierChamp(oCRT.lblOdometrePAN, "panOdometre", "{0:n0}")
                    LierChamp(oCRT.lblRefPAN, "panNoFacture")
                    LierChamp(oCRT.lblDescriptionPAN, "panDescription")
                    LierChamp(oCRT.lblCoutPAN, "CoutPan", "{0:c}")
                    LierSomme(oCRT.lblHreArretTotGroupePAN, "PANNBREHEUREARRET", "{0:n}")
                    LierSomme(oCRT.lblCoutTotGroupePAN, "CoutPan", "{0:c}")
                    LierSomme(oCRT.lblCoutTotSommairePAN, "CoutPan", "{0:c}")
                    LierSomme(oCRT.lblCoutGrandTotSommairePAN, "CoutPan", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                    ' Breakdown cost uses the same cost lines as maintenance, picked by
                    ' deLieAUnePanne = 1 with deNoEntretien holding the breakdown key. The parts
                    ' list query below uses the same link.
                    FillDataGrid(dtPAN, "SELECT veNoSeq, " & sVehicule & " AS Vehicule, panDateDebut, panDescription, panDateFin, panHreDebut, panHreFin,PANNBREHEUREARRET,panOdometre,panNoFacture,(SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deLieAUnePanne = 1 AND deNoEntretien = panNoSeq) AS CoutPan FROM Pannes JOIN Vehicules ON veNoSeq = panNoVehicule WHERE panNoSeq = panNoSeq " & sReqItem & sReqPeriodePAN & " ORDER BY panDateDebut DESC")
                    oCRT.DetailReportPAN.DataSource = dtPAN
                Else
                    oCRT.DetailReportPAN.Visible = False
                End If

                ' Detail mode prints every row with a footer total per vehicle; summary mode prints
                ' one line per vehicle with its total.
                If ChkAffDetailTD.Checked Then
                    ' Detail mode hides only the summary headers; the detail band and group footer
                    ' of each type stay visible.
                    oCRT.GroupHeaderSommairePV.Visible = False
                    oCRT.GroupHeaderSommaireENT.Visible = False
                    oCRT.GroupHeaderSommairePE.Visible = False
                    oCRT.GroupHeaderSommairePA.Visible = False
                    oCRT.GroupHeaderSommaireAF.Visible = False
                    oCRT.GroupHeaderSommairePAN.Visible = False
                Else
                    ' Summary mode hides the header, detail and footer of every type. Only the
                    ' summary header, with its per-vehicle total, prints.
                    oCRT.GroupHeaderPV.Visible = False : oCRT.DetailPV.Visible = False : oCRT.GroupFooterPV.Visible = False
                    oCRT.GroupHeaderENT.Visible = False : oCRT.DetailENT.Visible = False : oCRT.GroupFooterENT.Visible = False
                    oCRT.GroupHeaderPE.Visible = False : oCRT.DetailPE.Visible = False : oCRT.GroupFooterPE.Visible = False
                    oCRT.GroupHeaderPA.Visible = False : oCRT.DetailPA.Visible = False : oCRT.GroupFooterPA.Visible = False
                    oCRT.GroupHeaderAF.Visible = False : oCRT.DetailAF.Visible = False : oCRT.GroupFooterAF.Visible = False
                    oCRT.GroupHeaderPAN.Visible = False : oCRT.DetailPAN.Visible = False : oCRT.GroupFooterPAN.Visible = False
                End If

                oCRT.lblCritEmployes.Text = sTexteReqItem
                oCRT.lblCritPeriode.Text = sTexteReqPeriode
                oCRT.lblHeader.Text = sNomCIE
                oCRT.lblFooter.Text = sNomCIE

                oRapport = oCRT

            Case iRappPE_GroupeVehicule, iRappPE_GroupeGroupe, iRappPE_GroupeConducteur, iRappPE_GroupeNoRef, iRappPE_NonGroupe
                ' One query serves all five fill-up groupings; only the group field and the detail
                ' column change.
                Dim oCRP As New xrPleinsEssence()

                ' Grouped by vehicle, the detail column shows the driver; otherwise it shows the
                ' vehicle.
                Select Case ListBox1.SelectedIndex
                    ' iRappPE_NonGroupe matches no Case here, so the group field keeps an empty
                    ' name.
                    Case iRappPE_GroupeVehicule
                        xrGpField.FieldName = "Vehicule"
                        oCRP.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                        LierChamp(oCRP.lblVehiculeOUConducteur, "Conducteur")
                        oCRP.lblAffVehiculeOuConducteur.Text = ml_string(1399, "Conducteur")
                    Case iRappPE_GroupeGroupe
                        xrGpField.FieldName = "Groupe"
                        oCRP.lblAffNomGroupe.Text = ml_string(9650, "Groupe :")
                    Case iRappPE_GroupeConducteur
                        xrGpField.FieldName = "Conducteur"
                        oCRP.lblAffNomGroupe.Text = ml_string(1429, "Conducteur :")
                    Case iRappPE_GroupeNoRef
                        xrGpField.FieldName = "peNoFacture"
                        oCRP.lblAffNomGroupe.Text = ml_string(9651, "# de référence :")
                End Select

                ' For every grouping other than vehicle, including the ungrouped list, the detail
                ' column shows the vehicle.
                If ListBox1.SelectedIndex <> iRappPE_GroupeVehicule Then
                    LierChamp(oCRP.lblVehiculeOUConducteur, "Vehicule")
                    oCRP.lblAffVehiculeOuConducteur.Text = ml_string(1718, "Véhicule")
                End If

                ' Not grouped: the header still prints once, with the column titles.
                If ListBox1.SelectedIndex = iRappPE_NonGroupe Then
                    oCRP.lblGroupe.Visible = False
                    oCRP.lblAffNomGroupe.Visible = False
                Else
                    ' The group label shows the same column that the report breaks on.
                    LierChamp(oCRP.lblGroupe, xrGpField.FieldName)
                    oCRP.GroupHeader1.GroupFields.Add(xrGpField)
                End If

                LierChamp(oCRP.lblDate, "peDate", "{0:d}")
                LierChamp(oCRP.lblQte, "peQte", "{0:n2}")
                LierChamp(oCRP.lblCoutUn, "peCoutSelonQTE", "{0:c}")
                LierChamp(oCRP.lblCoutTotal, "peCout", "{0:c}")
                LierChamp(oCRP.lblDistance, "DistParcourue", "{0:n0}")
                LierChamp(oCRP.lblConsumption, "Consommation2", "{0:n2}")
                LierChamp(oCRP.lblRefence, "peNoFacture")
                LierChamp(oCRP.lblFournisseur, "foNom")
                LierSomme(oCRP.lblQteTotGroupe, "peQte", "{0:n2}")
                LierSomme(oCRP.lblCoutTotGroupe, "peCout", "{0:c}")
                LierSomme(oCRP.lblDistanceTotGroupe, "DistParcourue", "{0:n0}")
                ' Consumption totals are the Avg of per-fill-up values, not total volume over
                ' total distance. Fill-ups of 10 over 100 and 20 over 50 give 10 and 40, which
                ' average 25; the pooled rate would be 30 × 100 / 150 = 20.
                LierSomme(oCRP.lblConsumptionTotGroupe, "Consommation2", "{0:n2}", DevExpress.XtraReports.UI.SummaryRunning.Group, DevExpress.XtraReports.UI.SummaryFunc.Avg)
                LierSomme(oCRP.lblQteTotRapport, "peQte", "{0:n2}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                LierSomme(oCRP.lblCoutTotRapport, "peCout", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                LierSomme(oCRP.lblDistanceTotRapport, "DistParcourue", "{0:n0}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                LierSomme(oCRP.lblConsumptionTotRapport, "Consommation2", "{0:n2}", DevExpress.XtraReports.UI.SummaryRunning.Report, DevExpress.XtraReports.UI.SummaryFunc.Avg)

                oCRP.lblCritEmployes.Text = sTexteReqItem
                oCRP.lblCritPeriode.Text = sTexteReqPeriode
                oCRP.lblHeader.Text = sNomCIE
                oCRP.lblFooter.Text = sNomCIE

                ' peNoVehicule is read by the group header for the distance unit of the vehicle.
                ' Consommation2 is the volume per 100 distance units, as in the fill-ups list.
                FillDataGrid(dt, "SELECT peNoVehicule, peDate, " & sVehicule & " AS Vehicule, " & sConducteur & " AS Conducteur, COALESCE(gvCode, 'N/D') AS Groupe, peNoFacture, peQte, peCoutSelonQTE, peCout, foNom, " _
                             & "(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 THEN (peOdometreFin - peOdometre) ELSE NULL END) AS DistParcourue," _
                             & "(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 AND peQte > 0 THEN (CASE WHEN (peOdometreFin - peOdometre) > 0 THEN (peQte * 100) / (peOdometreFin - peOdometre) ELSE 0 END) ELSE NULL END) AS Consommation2" _
                             & " FROM PleinsEssence JOIN Vehicules ON veNoSeq = peNoVehicule LEFT JOIN Conducteurs ON coNoSeq = peNoConducteurs LEFT JOIN Fournisseurs ON foNoSeq = peNoFournisseur LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES" _
                             & " WHERE peNoSeq = peNoSeq " & sReqItem & sReqPeriodePE & " ORDER BY peDate DESC")

                ' In the query above, a fill-up from 1000 to 1400 with 40 units gives
                ' DistParcourue 400 and Consommation2 40 × 100 / 400 = 10. A zero reading at
                ' either end gives NULL for both. A non-positive distance with positive readings
                ' gives a consumption of 0.
                oCRP.DataSource = dt
                oRapport = oCRP

            Case iRappENTEff_DetailEtGroupeVehicule, iRappENTEff_DetailEtGroupeEntreprise, iRappENTEff_DetailEtGroupeTechnicien
                ' One row per cost line of each maintenance, kept to the checked item types
                ' (1 part, 2 labour, 3 other, 4 material). The 0 in the list matches no line, so
                ' with no type checked the maintenance headers print without lines.
                Dim oCRE As New xrEntretiensDetailles()
                ' Inner grouping on the maintenance key, so each maintenance prints its header
                ' once, above its cost lines, inside the outer group.
                Dim grFieldENT As New DevExpress.XtraReports.UI.GroupField("entNoSeq")
                ' The list starts as "0". With parts and material checked it becomes "0,1,4".
                Dim sTypesFrais As String = "0"
                ' By default the header lines show the company and the technician. The chosen
                ' grouping swaps one of them for the vehicle.
                Dim sChampEntreprise As String = "Entreprise", sChampTechnicien As String = "Technicien"

                If chkIE_PI.Checked Then sTypesFrais &= ",1"
                If chkIE_MDO.Checked Then sTypesFrais &= ",2"
                If chkIE_AUTRES.Checked Then sTypesFrais &= ",3"
                If chkIE_MAT.Checked Then sTypesFrais &= ",4"

                ' Default captions, replaced below when the grouping uses the company or the
                ' technician.
                oCRE.lblAffEntreprise.Text = MLString.ml_string(1584, "Entreprise en charge :")
                oCRE.lblAffTechnicien.Text = MLString.ml_string(1583, "Technicien en charge :")

                ' The outer group is the vehicle, the company or the technician; grouped by company
                ' or technician, that line of the maintenance header shows the vehicle instead.
                If ListBox1.SelectedIndex = iRappENTEff_DetailEtGroupeEntreprise Then
                    xrGpField.FieldName = "Entreprise"
                    oCRE.lblAffNomGroupe.Text = MLString.ml_string(1584, "Entreprise en charge :")
                    sChampEntreprise = "Vehicule"
                    oCRE.lblAffEntreprise.Text = ml_string(1691, "Véhicule :")
                ElseIf ListBox1.SelectedIndex = iRappENTEff_DetailEtGroupeTechnicien Then
                    xrGpField.FieldName = "Technicien"
                    oCRE.lblAffNomGroupe.Text = MLString.ml_string(1583, "Technicien en charge :")
                    sChampTechnicien = "Vehicule"
                    oCRE.lblAffTechnicien.Text = ml_string(1691, "Véhicule :")
                Else
                    xrGpField.FieldName = "Vehicule"
                    oCRE.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                End If
                ' Bound after the grouping is chosen, so the swapped field name is the one used.
                LierChamp(oCRE.lblEntrepriseENT, sChampEntreprise)
                LierChamp(oCRE.lblTechnicienENT, sChampTechnicien)
                LierChamp(oCRE.lblGroupe, xrGpField.FieldName)
                ' The vehicle, company or technician is the outer group and the maintenance the
                ' inner one.
                oCRE.GroupHeaderVE.GroupFields.Add(xrGpField)
                oCRE.GroupHeaderENT.GroupFields.Add(grFieldENT)

                LierChamp(oCRE.lblDateENT, "entDate", "{0:d}")
                LierChamp(oCRE.lblEntretienENT, "entDescription")
                LierChamp(oCRE.lblRefENT, "entNoFacture")
                LierChamp(oCRE.lblOdometreENT, "entOdometre", "{0:n0}")
                LierChamp(oCRE.lblCoutENT, "CoutEnt", "{0:c}")
                LierChamp(oCRE.lblTypeDepenseIE, "TypeFrais")
                LierChamp(oCRE.lblDescription, "DescrFrais")
                LierChamp(oCRE.lblQte, "deQte", "{0:n}")
                LierChamp(oCRE.lblCoutUn, "deCoutUn", "{0:c}")
                LierChamp(oCRE.lblCoutTotal, "CoutTot", "{0:c}")
                ' The same CoutTot column is summed twice with Group running: once per maintenance
                ' and once per outer group, depending on the band each label sits in.
                LierSomme(oCRE.lblCoutTotalENT, "CoutTot", "{0:c}")
                LierSomme(oCRE.lblCoutTotalVE, "CoutTot", "{0:c}")

                oCRE.lblCritEmployes.Text = sTexteReqItem
                oCRE.lblCritPeriode.Text = sTexteReqPeriode
                oCRE.lblHeader.Text = sNomCIE
                oCRE.lblFooter.Text = sNomCIE

                FillDataGrid(dt, "SELECT entNoSeq, entDate, entDescription, entNoFacture, entOdometre, " & sVehicule & " AS Vehicule, (CASE WHEN entNoTechnicien = 0 THEN 'N/D' ELSE CondEnt.coNumero || ' - ' || UPPER(CondEnt.coNom) || ', ' || CondEnt.coPrenom END) AS Technicien, (CASE WHEN entNoFournisseur = 0 THEN 'N/D' ELSE foNom END) AS Entreprise, " _
                             & "(SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND deNoEntretien = entNoSeq) AS CoutEnt, " _
                             & MLString.ml_string(2405, "deTypeFrais, (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' WHEN deTypeFrais = 3 THEN 'Autres' WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") _
                             & " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 2 THEN CondDescrFrais.coNumero || ' - ' || UPPER(CondDescrFrais.coNom) || ', ' || CondDescrFrais.coPrenom ELSE deDescrAutres END) AS DescrFrais, deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot" _
                             & " FROM Entretiens JOIN Vehicules ON veNoSeq = entNoVehicule LEFT JOIN Conducteurs AS CondEnt ON CondEnt.coNoSeq = entNoTechnicien LEFT JOIN Fournisseurs ON foNoSeq = entNoFournisseur" _
                             & " LEFT JOIN DetailEntretiens ON deNoEntretien = entNoSeq AND deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND deTypeFrais IN (" & sTypesFrais & ")" _
                             & " LEFT JOIN Conducteurs AS CondDescrFrais ON CondDescrFrais.coNoSeq = DENOTECHNICIEN LEFT JOIN Pieces ON deNoPiece = piNoSeq" _
                             & " WHERE entNoSeq = entNoSeq " & sReqItem & sReqPeriodeENT & " ORDER BY entDate DESC")

                ' In the query above, the type filter sits in the LEFT JOIN rather than the WHERE,
                ' so a maintenance with no matching line still gives one row with NULL line
                ' fields. CoutEnt ignores that filter: the header cost counts all lines, while the
                ' printed lines show only the checked types. A technician or supplier key of 0
                ' shows as 'N/D'.
                oCRE.DataSource = dt
                oRapport = oCRE

            Case iRappProgENT_TousEtGroupeVehicule, iRappProgENT_DuSeulEtGroupeVehicule
                ' The schedule of each vehicle. "Due only" keeps the services due soon (state 1) or
                ' overdue (state 2), the states that colour the next-due label.
                Dim oCRS As New xrProgrammeEntretien()
                ' veLectureOdometreEn 1, 2 or 3 selects the km, miles or hours text, each passed
                ' through CheckApos before it is quoted. Any other value gives NULL, which makes
                ' every text concatenated with it NULL too.
                Dim sUniteOdo As String = "(CASE WHEN veLectureOdometreEn = 1 THEN '" & CheckApos(gsKm) & "' WHEN veLectureOdometreEn = 2 THEN '" & CheckApos(gsMiles) & "' WHEN veLectureOdometreEn = 3 THEN '" & CheckApos(gsHres) & "' END)"
                ' The blank keeps the query text spaced when no state filter is added.
                Dim sFiltreEtat As String = " "

                ' svEtatEntretien > 0 keeps states 1 and 2.
                If ListBox1.SelectedIndex = iRappProgENT_DuSeulEtGroupeVehicule Then sFiltreEtat = " AND svEtatEntretien > 0 "

                xrGpField.FieldName = "Vehicule"
                LierChamp(oCRS.lblGroupe, "Vehicule")
                oCRS.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                oCRS.GroupHeader1.GroupFields.Add(xrGpField)

                LierChamp(oCRS.lblEntretien, "svDescrService")
                LierChamp(oCRS.lblFrequence, "TimeFrequency")
                LierChamp(oCRS.lblExecuteLe, "svLastPerformed", "{0:d}")
                LierChamp(oCRS.lblProchainEntretien, "NextDue")

                oCRS.lblCritEmployes.Text = sTexteReqItem
                oCRS.lblHeader.Text = sNomCIE
                oCRS.lblFooter.Text = sNomCIE

                FillDataGrid(dt, "SELECT svNoSeq, " & sVehicule & " AS Vehicule, svDescrService, " _
                             & "(CASE WHEN svFreqRappelActif = 0 THEN '" & CheckApos(ml_string(9652, "Lorsque nécessaire")) & "' " _
                             & "WHEN svFreqRappelActif = 1 THEN (CASE WHEN svFreqType = 1 THEN svFreqNB || ' " & CheckApos(ml_string(2259, "jours")) & "' WHEN svFreqType = 2 THEN svFreqNB || ' " & CheckApos(ml_string(2260, "semaines")) & "' WHEN svFreqType = 3 THEN svFreqNB || ' " & CheckApos(ml_string(2261, "mois")) & "' WHEN svFreqType = 4 THEN svFreqNB || ' " & CheckApos(ml_string(2262, "ans")) & "' END) || ' " & CheckApos(ml_string(9653, "ou")) & " ' || svFreqOdo || ' ' || " & sUniteOdo & " END) AS TimeFrequency, " _
                             & "svLastPerformed, (svNextDueDate || ' " & CheckApos(ml_string(9653, "ou")) & " ' || svNextDueOdo || ' ' || " & sUniteOdo & ") AS NextDue, svEtatEntretien" _
                             & " FROM ServicesVehicules JOIN Vehicules ON veNoSeq = svNoVehicule WHERE svNoSeq = svNoSeq " & sReqItem & sFiltreEtat & " ORDER BY svNextDueDate")

                ' With the default texts, an active reminder of type 3, count 6 and odometer step
                ' 10000 on a km vehicle shows "6 mois ou 10000 km". With the reminder off it shows
                ' "Lorsque nécessaire". NextDue joins the next date and odometer the same way. No
                ' period filter applies, and rows are sorted by next due date.
                oCRS.DataSource = dt
                oRapport = oCRS

            Case iRappListePiece_GroupeVehicule, iRappListePiece_GroupeFournisseur
                ' Parts and material used by maintenance, breakdowns and work orders. Each cost
                ' line takes the date and the vehicle of the record it belongs to.
                Dim oCRU As New xrPiecesUtilisees()
                ' A cost line takes its date from its parent: the breakdown start, the work order
                ' request date or the maintenance date, depending on its two link flags.
                Dim sDateUtil As String = "(CASE WHEN deLieAUnePanne = 1 THEN panDateDebut WHEN deLieAUnWorkOrder = 1 THEN woDateDemande ELSE entDate END)"

                ' Grouped by supplier, the detail column shows the vehicle; grouped by vehicle, it
                ' shows the supplier.
                If ListBox1.SelectedIndex = iRappListePiece_GroupeFournisseur Then
                    xrGpField.FieldName = "Fournisseur"
                    oCRU.lblAffNomGroupe.Text = MLString.ml_string(1535, "Fournisseur :")
                    LierChamp(oCRU.lblVehiculeOUFournisseur, "Vehicule")
                    oCRU.lblAffVehiculeOuFournisseur.Text = ml_string(1718, "Véhicule")
                Else
                    xrGpField.FieldName = "Vehicule"
                    oCRU.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                    LierChamp(oCRU.lblVehiculeOUFournisseur, "Fournisseur")
                    oCRU.lblAffVehiculeOuFournisseur.Text = MLString.ml_string(1680, "Fournisseur")
                End If
                LierChamp(oCRU.lblGroupe, xrGpField.FieldName)
                oCRU.GroupHeader1.GroupFields.Add(xrGpField)

                LierChamp(oCRU.lblDate, "DateUtil", "{0:d}")
                LierChamp(oCRU.lblType, "TypeFrais")
                LierChamp(oCRU.lblNumeroDescription, "NumeroDescription")
                LierChamp(oCRU.lblQte, "deQte", "{0:n}")
                LierChamp(oCRU.lblCoutUn, "deCoutUn", "{0:c}")
                LierChamp(oCRU.lblCoutTotal, "CoutTot", "{0:c}")
                LierChamp(oCRU.lblFinGarantie, "FinGarantie", "{0:d}")
                LierSomme(oCRU.lblCoutTotalGroupe, "CoutTot", "{0:c}")
                LierSomme(oCRU.lblCoutTotRapportGRANDTOTAL, "CoutTot", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)

                ' The period here is built on the sDateUtil expression into sReqPeriode, since
                ' that expression is the date of a cost line. The call also rewrites
                ' sTexteReqPeriode.
                TrouverReqPeriode(sDateUtil, sReqPeriode, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")

                oCRU.lblCritEmployes.Text = sTexteReqItem
                oCRU.lblCritPeriode.Text = sTexteReqPeriode
                oCRU.lblHeader.Text = sNomCIE
                oCRU.lblFooter.Text = sNomCIE

                FillDataGrid(dt, "SELECT " & sDateUtil & " AS DateUtil, " & sVehicule & " AS Vehicule, COALESCE(foNom, 'N/D') AS Fournisseur, (PINUMERO || ' - ' || piDescription) AS NumeroDescription, " _
                             & MLString.ml_string(2405, "deTypeFrais, (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' WHEN deTypeFrais = 3 THEN 'Autres' WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") _
                             & " deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, (CASE WHEN DEPIECEGARANTIE = 1 THEN DEDATEEXPIRATIONGARANTIE ELSE NULL END) AS FinGarantie" _
                             & " FROM DetailEntretiens LEFT JOIN Pannes ON panNoSeq = deNoEntretien AND deLieAUnePanne = 1 LEFT JOIN WorkOrders ON woNoSeq = deNoEntretien AND deLieAUnWorkOrder = 1" _
                             & " LEFT JOIN Entretiens ON entNoSeq = deNoEntretien AND deLieAUnePanne = 0 AND deLieAUnWorkOrder = 0" _
                             & " JOIN Vehicules ON veNoSeq = COALESCE(entNoVehicule, panNoVehicule, woNoVehicule) JOIN Pieces ON deNoPiece = piNoSeq LEFT JOIN Fournisseurs ON foNoSeq = piNoFourn" _
                             & " WHERE (deTypeFrais = 1 OR deTypeFrais = 4) " & sReqItem & sReqPeriode & " ORDER BY " & sDateUtil & " DESC")

                ' In the query above, the link flags in each ON clause let a cost line match only
                ' one parent, and COALESCE takes the vehicle of the one that matched. Lines with
                ' no matching parent, vehicle or part are dropped by the inner joins. Only types 1
                ' and 4 are listed. The warranty end shows only when DEPIECEGARANTIE is 1. The
                ' supplier is the part's, or 'N/D' if none.
                oCRU.DataSource = dt
                oRapport = oCRU

            Case iRappDerniereLectureODO
                ' The latest reading of each vehicle; of two readings on the same date, the one
                ' entered last.
                Dim oCRO As New xrDernierReleveOdometre()

                LierChamp(oCRO.lblVehicule, "Vehicule")
                LierChamp(oCRO.lblDate, "roDate", "{0:d}")
                LierChamp(oCRO.lblOdometre, "roOdometre", "{0:n0}")

                oCRO.lblCritEmployes.Text = sTexteReqItem
                oCRO.lblHeader.Text = sNomCIE
                oCRO.lblFooter.Text = sNomCIE

                FillDataGrid(dt, "SELECT " & sVehicule & " AS Vehicule, roDate, roOdometre FROM ReleveOdometre JOIN Vehicules ON veNoSeq = roNoVehicule" _
                             & " WHERE roNoSeq = (SELECT FIRST 1 r2.roNoSeq FROM ReleveOdometre r2 WHERE r2.roNoVehicule = veNoSeq ORDER BY r2.roDate DESC, r2.roNoSeq DESC) " & sReqItem & sOrderByVE)

                ' The inner join on the readings leaves out vehicles that have no reading at all.
                ' The chosen period does not apply to this report, which sets no period label.
                oCRO.DataSource = dt
                oRapport = oCRO

            Case iRappConducteurs
                ' The drivers of each selected vehicle, like Frm_Personnel's report of the
                ' employees driving a vehicle.
                Dim oCRC As New xrVehiculesConduits()

                LierChamp(oCRC.lblGroupe, "Vehicule")
                xrGpField.FieldName = "Vehicule"
                oCRC.GroupHeader1.GroupFields.Add(xrGpField)
                LierChamp(oCRC.lblVehiculeOUConducteur, "Conducteur")
                oCRC.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                oCRC.lblAffVehiculeOuConducteur.Text = ml_string(1399, "Conducteur")

                LierChamp(oCRC.lblDateDebut, "vcDateDebut", "{0:d}")
                LierChamp(oCRC.lblDateFin, "vcDateFin", "{0:d}")
                LierChamp(oCRC.lblHreDebut, "vcHreDebut", "{0:t}")
                LierChamp(oCRC.lblHreFin, "vcHreFin", "{0:t}")
                LierChamp(oCRC.lblNote, "vcNote")

                ' Only this call passes an end column, vcDateFin, as the last argument.
                TrouverReqPeriode("vcDateDebut", sReqPeriode, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "vcDateFin")

                oCRC.lblCritEmployes.Text = sTexteReqItem
                oCRC.lblCritPeriode.Text = sTexteReqPeriode
                oCRC.lblHeader.Text = sNomCIE
                oCRC.lblFooter.Text = sNomCIE

                FillDataGrid(dt, "SELECT " & sVehicule & " AS Vehicule, " & sConducteur & " AS Conducteur, vcDateDebut, vcDateFin,vcHreDebut,vcHreFin, vcNote FROM VehiculesConduits" _
                             & " JOIN Conducteurs ON vcNoConducteur = coNoSeq" _
                             & " JOIN Vehicules ON vcNoVehicule = veNoSeq" _
                             & " WHERE vcNoSeq = vcNoSeq " & sReqItem & sReqPeriode & sOrderByVE & ", vcDateDebut")

                ' sOrderByVE already starts with ORDER BY, so the appended ", vcDateDebut" sorts
                ' each vehicle's assignments by start date within the vehicle order. The inner
                ' join on Conducteurs drops assignments whose driver row is missing.
                oCRC.DataSource = dt
                oRapport = oCRC

            Case iRappAccidents_GroupeConducteur, iRappAccidents_GroupeVehicule, iRappAccidents_GroupeGroupe
                ' The two detail columns show those of vehicle, driver and group that are not the
                ' grouping.
                Dim oCRA As New xrAccidents()

                ' Each grouping binds the other two of vehicle, driver and group to the two detail
                ' columns, with matching captions.
                If ListBox1.SelectedIndex = iRappAccidents_GroupeConducteur Then
                    xrGpField.FieldName = "Conducteur"
                    oCRA.lblAffNomGroupe.Text = ml_string(1429, "Conducteur :")
                    LierChamp(oCRA.lblVehiculeOUConducteur, "Vehicule")
                    oCRA.lblAffVehiculeOuConducteur.Text = ml_string(1718, "Véhicule")
                    LierChamp(oCRA.lblGroupeOUConducteur, "Groupe")
                    oCRA.lblAffGroupeOuConducteur.Text = ml_string(1466, "Groupe")
                ElseIf ListBox1.SelectedIndex = iRappAccidents_GroupeVehicule Then
                    xrGpField.FieldName = "Vehicule"
                    oCRA.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                    LierChamp(oCRA.lblVehiculeOUConducteur, "Conducteur")
                    oCRA.lblAffVehiculeOuConducteur.Text = ml_string(1399, "Conducteur")
                    LierChamp(oCRA.lblGroupeOUConducteur, "Groupe")
                    oCRA.lblAffGroupeOuConducteur.Text = ml_string(1466, "Groupe")
                Else
                    xrGpField.FieldName = "Groupe"
                    oCRA.lblAffNomGroupe.Text = ml_string(9650, "Groupe :")
                    LierChamp(oCRA.lblVehiculeOUConducteur, "Vehicule")
                    oCRA.lblAffVehiculeOuConducteur.Text = ml_string(1718, "Véhicule")
                    LierChamp(oCRA.lblGroupeOUConducteur, "Conducteur")
                    oCRA.lblAffGroupeOuConducteur.Text = ml_string(1399, "Conducteur")
                End If
                LierChamp(oCRA.lblGroupe, xrGpField.FieldName)
                oCRA.GroupHeader1.GroupFields.Add(xrGpField)

                LierChamp(oCRA.lblDate, "acDate", "{0:d}")
                LierChamp(oCRA.lblRef, "acRef1")
                LierChamp(oCRA.lblNote, "acNote")

                TrouverReqPeriode("acDate", sReqPeriode, sTexteReqPeriode, iPerSelectionnee, dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")

                oCRA.lblCritEmployes.Text = sTexteReqItem
                oCRA.lblCritPeriode.Text = sTexteReqPeriode
                oCRA.lblHeader.Text = sNomCIE
                oCRA.lblFooter.Text = sNomCIE

                ' An accident without a driver is kept, with an empty driver.
                FillDataGrid(dt, "SELECT " & sVehicule & " AS Vehicule, " & sConducteur & " AS Conducteur, COALESCE(gvCode, 'N/D') AS Groupe, acDate, acRef1,acNote FROM Accidents" _
                             & " JOIN Vehicules ON acNoVehicule = veNoSeq" _
                             & " LEFT JOIN Conducteurs ON acNoConducteur = coNoSeq" _
                             & " LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES" _
                             & " WHERE acNoSeq = acNoSeq " & sReqItem & sReqPeriode & " ORDER BY acDate DESC")

                ' Accidents are listed newest first within each group.
                oCRA.DataSource = dt
                oRapport = oCRA

            Case iRappListeVehicule_GroupeDepartement, iRappListeVehicule_GroupeGroupe, iRappListeVehicule_NonGroupe
                ' The vehicle list has no period filter, and no criteria labels are set for it.
                Dim oCRL As New xrListeVehicule()

                ' The ungrouped choice leaves the group field name empty; that name is only used
                ' when grouping.
                If ListBox1.SelectedIndex = iRappListeVehicule_GroupeDepartement Then
                    xrGpField.FieldName = "Departement"
                    oCRL.lblAffNomGroupe.Text = ml_string(1405, "Département :")
                ElseIf ListBox1.SelectedIndex = iRappListeVehicule_GroupeGroupe Then
                    xrGpField.FieldName = "Groupe"
                    oCRL.lblAffNomGroupe.Text = ml_string(9650, "Groupe :")
                End If

                ' Not grouped: the header still prints once, with the column titles.
                If ListBox1.SelectedIndex = iRappListeVehicule_NonGroupe Then
                    oCRL.lblGroupe.Visible = False
                    oCRL.lblAffNomGroupe.Visible = False
                Else
                    LierChamp(oCRL.lblGroupe, xrGpField.FieldName)
                    oCRL.GroupHeader1.GroupFields.Add(xrGpField)
                End If

                LierChamp(oCRL.lblNoUnite, "veNumero2")
                LierChamp(oCRL.lblVehicule, "Vehicule")
                LierChamp(oCRL.lblPlaque, "veImmatriculation")
                LierChamp(oCRL.lblTypeVehicule, "stvDescription")
                LierChamp(oCRL.lblDepartement, "Departement")
                LierChamp(oCRL.lblGroupeVE, "Groupe")

                oCRL.lblHeader.Text = sNomCIE
                oCRL.lblFooter.Text = sNomCIE

                FillDataGrid(dt, "SELECT veNumero2, (veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule, veImmatriculation, stvDescription, COALESCE(sdeDescription, 'N/D') AS Departement, COALESCE(gvCode, 'N/D') AS Groupe" _
                             & " FROM Vehicules LEFT JOIN SF_TypeVehicule ON veNoSF_TypeVehicule = stvNoSeq LEFT JOIN SF_Departement ON veNoSF_Departement = sdeNoSeq LEFT JOIN GroupeVehicules ON gvNoSeq = veNoGroupeVehicules" _
                             & " WHERE veNoSeq = veNoSeq " & sReqItem & sOrderByVE)

                ' The LEFT JOINs keep vehicles that lack a type, department or group; department
                ' and group then show 'N/D'.
                oCRL.DataSource = dt
                oRapport = oCRL

            Case iRappFicheDetailVehicule_GroupeDepartement, iRappFicheDetailVehicule_GroupeGroupe, iRappFicheDetailVehicule_NonGroupe
                ' One sheet per vehicle, with its lookups and its driver through sTable.
                Dim oCRF As New xrFicheDetailVehicule()

                If ListBox1.SelectedIndex = iRappFicheDetailVehicule_GroupeDepartement Then
                    xrGpField.FieldName = "Departement"
                    oCRF.lblAffNomGroupe.Text = ml_string(1405, "Département :")
                ElseIf ListBox1.SelectedIndex = iRappFicheDetailVehicule_GroupeGroupe Then
                    xrGpField.FieldName = "Groupe"
                    oCRF.lblAffNomGroupe.Text = ml_string(9650, "Groupe :")
                End If

                If ListBox1.SelectedIndex = iRappFicheDetailVehicule_NonGroupe Then
                    oCRF.lblGroupe.Visible = False
                    oCRF.lblAffNomGroupe.Visible = False
                    ' Unlike the ungrouped lists, this report hides its whole group header.
                    oCRF.GroupHeader1.Visible = False
                Else
                    LierChamp(oCRF.lblGroupe, xrGpField.FieldName)
                    oCRF.GroupHeader1.GroupFields.Add(xrGpField)
                End If

                LierChamp(oCRF.lblNumero, "veNumero2")
                LierChamp(oCRF.lblMarque, "veFabricant")
                LierChamp(oCRF.lblModele, "veModele")
                LierChamp(oCRF.lblAnnee, "veAnneeFabrication")
                LierChamp(oCRF.lblCouleur, "veCouleur")
                LierChamp(oCRF.lblNumeroDeSerie, "veNoSerie")
                LierChamp(oCRF.lblTypeVE, "stvDescription")
                LierChamp(oCRF.lblDepartement, "Departement")
                LierChamp(oCRF.lblGroupeVE, "Groupe")
                LierChamp(oCRF.lblTypeCA, "scaDescription")
                LierChamp(oCRF.lblTypeODO, "sloDescription")
                LierChamp(oCRF.lblNote, "veNote")
                LierChamp(oCRF.lblPlaque, "veImmatriculation")
                LierChamp(oCRF.lblDateRenouvellementPlaque, "veImmatrDateRenouvellement", "{0:d}")
                LierChamp(oCRF.lblUD1, "veUser1")
                LierChamp(oCRF.lblUD2, "veUser2")
                ' The user-field captions reuse the user's own labels, as the search labels do
                ' during form setup.
                oCRF.lblAffUD1.Text = gsLabelUserFieldVE1 & " :"
                oCRF.lblAffUD2.Text = gsLabelUserFieldVE2 & " :"
                LierChamp(oCRF.lblCust1, "veCust1")
                LierChamp(oCRF.lblCust2, "veCust2")
                LierChamp(oCRF.lblCust3, "veCust3")
                LierChamp(oCRF.lblCust4, "veCust4")
                LierChamp(oCRF.lblAssureur, "veAssureur")
                LierChamp(oCRF.lblCieAssurance, "veCIEAssurance")
                LierChamp(oCRF.lblReferenceASS, "veRefAssurance")
                LierChamp(oCRF.lblDateASS, "veDateAssurance", "{0:d}")
                LierChamp(oCRF.lblDateRenouvellementASS, "veDateExpireAssurance", "{0:d}")
                LierChamp(oCRF.lblConducteur, "Conducteur")
                LierChamp(oCRF.lblCondNumero, "coNumero")
                LierChamp(oCRF.lblCondPermis, "coNoPermis")
                LierChamp(oCRF.lblPermisExpireLe, "CODATEEXPIREPERMIS", "{0:d}")
                ' The picture is loaded from the location stored in vePhoto1.
                oCRF.XrPictureBox1.DataBindings.Add(New DevExpress.XtraReports.UI.XRBinding("ImageUrl", Nothing, "vePhoto1"))

                oCRF.lblHeader.Text = sNomCIE
                oCRF.lblFooter.Text = sNomCIE

                FillDataGrid(dt, "SELECT Vehicules.*, stvDescription, COALESCE(sdeDescription, 'N/D') AS Departement, COALESCE(gvCode, 'N/D') AS Groupe, scaDescription, sloDescription, coNumero, (UPPER(coNom) || ', ' || coPrenom) AS Conducteur, coNoPermis, CODATEEXPIREPERMIS" _
                             & " FROM " & sTable & " WHERE veNoSeq = veNoSeq " & sReqItem & sOrderByVE)

                ' The query selects from sTable, which must supply stvDescription, sdeDescription,
                ' gvCode, scaDescription, sloDescription and the driver columns alongside
                ' Vehicules. Vehicules.* supplies the ve fields bound above, including vePhoto1.
                oCRF.DataSource = dt
                oRapport = oCRF

            Case iRappRevenu_GroupeVehicule, iRappRevenu_GroupeClient
                Dim oCRR As New xrRevenus()

                If ListBox1.SelectedIndex = iRappRevenu_GroupeClient Then
                    xrGpField.FieldName = "Client"
                    oCRR.lblAffNomGroupe.Text = ml_string(9654, "Client :")
                    LierChamp(oCRR.lblVehiculeOUClient, "Vehicule")
                    oCRR.lblAffVehiculeOuConducteur.Text = ml_string(1718, "Véhicule")
                Else
                    xrGpField.FieldName = "Vehicule"
                    oCRR.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                    LierChamp(oCRR.lblVehiculeOUClient, "Client")
                    oCRR.lblAffVehiculeOuConducteur.Text = ml_string(2680, "Client")
                End If
                LierChamp(oCRR.lblGroupe, xrGpField.FieldName)
                oCRR.GroupHeader1.GroupFields.Add(xrGpField)

                ' RvDate is the sDateRV value, the same expression used by the period filter and
                ' the ordering.
                LierChamp(oCRR.lblDate, "RvDate", "{0:d}")
                LierChamp(oCRR.lblDescription, "Description")
                ' Debut and Fin show the rental start and return dates for rentals, and 'N/A' for
                ' the other kind of revenue.
                LierChamp(oCRR.lblDebut, "Debut")
                LierChamp(oCRR.lblFin, "Fin")
                LierChamp(oCRR.lblDistance, "DistParcourue", "{0:n0}")
                LierChamp(oCRR.lblRefence, "rvNoFacture")
                LierChamp(oCRR.lblMontant, "rvMontant", "{0:c}")
                LierSomme(oCRR.lblDistanceTotGroupe, "DistParcourue", "{0:n0}")
                LierSomme(oCRR.lblMontantTotGroupe, "rvMontant", "{0:c}")
                LierSomme(oCRR.lblDistanceTotRapport, "DistParcourue", "{0:n0}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                LierSomme(oCRR.lblMontantTotRapport, "rvMontant", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)

                oCRR.lblCritEmployes.Text = sTexteReqItem
                oCRR.lblCritPeriode.Text = sTexteReqPeriode
                oCRR.lblHeader.Text = sNomCIE
                oCRR.lblFooter.Text = sNomCIE

                ' gsRevenuDeLocation and gsAutreTypeDeRevenu already have their quotes doubled.
                FillDataGrid(dt, "SELECT " & sDateRV & " AS RvDate, " & sVehicule & " AS Vehicule, COALESCE(clNom, 'N/D') AS Client, " _
                             & "(CASE WHEN rvTypeRevenu = 1 THEN '" & gsRevenuDeLocation & "' WHEN rvTypeRevenu = 2 THEN '" & gsAutreTypeDeRevenu & " - ' || rvDescription END) AS Description, " _
                             & "(TRIM(CASE WHEN rvTypeRevenu = 1 THEN CAST(rvDebutLocation AS Date) WHEN rvTypeRevenu = 2 THEN 'N/A' END)) AS Debut, " _
                             & "(TRIM(CASE WHEN rvTypeRevenu = 1 THEN CAST(rvRetourLocation AS Date) WHEN rvTypeRevenu = 2 THEN 'N/A' END)) AS Fin, " _
                             & "rvMontant, (CASE WHEN rvOdometreFin > 0 AND rvOdometre> 0 THEN (rvOdometreFin - rvOdometre) ELSE NULL END) AS DistParcourue, rvNoFacture" _
                             & " FROM Revenus JOIN Vehicules ON veNoSeq = rvNoVehicule LEFT JOIN Clients ON clNoSeq = rvNoClient" _
                             & " WHERE rvNoSeq = rvNoSeq " & sReqItem & sReqPeriodeRV & " ORDER BY " & sDateRV & " DESC")

                ' For the other revenue kind, the description is gsAutreTypeDeRevenu, " - " and
                ' rvDescription. DistParcourue uses the same guard as the fill-ups report: NULL
                ' when either reading is zero.
                oCRR.DataSource = dt
                oRapport = oCRR

            Case iRappComparatifRevenuDep
                ' One line per vehicle: each checked expense type over the period, the revenues
                ' (rentals and the other kinds) and the difference. An unchecked type counts 0 and
                ' its line is hidden.
                Dim oCRV As New xrComparatifRevenusDepenses()
                ' Unchecked types keep the literal "0", so they add nothing to sTotDEP and their
                ' column is a constant 0.
                Dim sTotPV As String = "0", sTotENT As String = "0", sTotPE As String = "0"
                Dim sTotPA As String = "0", sTotAF As String = "0", sTotPAN As String = "0"
                Dim sTotDEP, sTotLOC, sTotAUTRE As String

                ' Each total is a subquery tied to the outer vehicle row through veNoSeq and
                ' limited to the period of its own date column. COALESCE turns a vehicle with no
                ' rows into 0.
                If chkTD_PV.Checked Then sTotPV = "COALESCE((SELECT SUM(loMontant) FROM Locations WHERE loNoVehicule = veNoSeq " & sReqPeriodePV & "), 0)"
                If chkTD_ENT.Checked Then sTotENT = "COALESCE((SELECT SUM(deQte * deCoutUn) FROM Entretiens JOIN DetailEntretiens ON deNoEntretien = entNoSeq WHERE deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND entNoVehicule = veNoSeq " & sReqPeriodeENT & "), 0)"
                If chkTD_PE.Checked Then sTotPE = "COALESCE((SELECT SUM(peCout) FROM PleinsEssence WHERE peNoVehicule = veNoSeq " & sReqPeriodePE & "), 0)"
                If chkTD_PA.Checked Then sTotPA = "COALESCE((SELECT SUM(paCout) FROM PneusAchat WHERE paNoVehicule = veNoSeq " & sReqPeriodePA & "), 0)"
                If chkTD_AF.Checked Then sTotAF = "COALESCE((SELECT SUM(afCout) FROM AutresFrais WHERE afNoVehicule = veNoSeq " & sReqPeriodeAF & "), 0)"
                If chkTD_PAN.Checked Then sTotPAN = "COALESCE((SELECT SUM(deQte * deCoutUn) FROM Pannes JOIN DetailEntretiens ON deNoEntretien = panNoSeq WHERE deLieAUnePanne = 1 AND panNoVehicule = veNoSeq " & sReqPeriodePAN & "), 0)"
                ' With rentals at 100 and maintenance at 50 checked and the rest unchecked, this
                ' gives (100 + 50 + 0 + 0 + 0 + 0) = 150.
                sTotDEP = "(" & sTotPV & " + " & sTotENT & " + " & sTotPE & " + " & sTotPA & " + " & sTotAF & " + " & sTotPAN & ")"
                ' Revenues are split by rvTypeRevenu, 1 for rentals and 2 for the other kind, both
                ' over the sDateRV period.
                sTotLOC = "COALESCE((SELECT SUM(rvMontant) FROM Revenus WHERE rvTypeRevenu = 1 AND rvNoVehicule = veNoSeq " & sReqPeriodeRV & "), 0)"
                sTotAUTRE = "COALESCE((SELECT SUM(rvMontant) FROM Revenus WHERE rvTypeRevenu = 2 AND rvNoVehicule = veNoSeq " & sReqPeriodeRV & "), 0)"

                ' The caption and value of each expense type are shown only when that type is
                ' checked.
                oCRV.lblAffPV.Visible = chkTD_PV.Checked : oCRV.lblTotPV.Visible = chkTD_PV.Checked
                oCRV.lblAffENT.Visible = chkTD_ENT.Checked : oCRV.lblTotENT.Visible = chkTD_ENT.Checked
                oCRV.lblAffPE.Visible = chkTD_PE.Checked : oCRV.lblTotPE.Visible = chkTD_PE.Checked
                oCRV.lblAffPA.Visible = chkTD_PA.Checked : oCRV.lblTotPA.Visible = chkTD_PA.Checked
                oCRV.lblAffAF.Visible = chkTD_AF.Checked : oCRV.lblTotAF.Visible = chkTD_AF.Checked
                oCRV.lblAffPAN.Visible = chkTD_PAN.Checked : oCRV.lblTotPAN.Visible = chkTD_PAN.Checked

                xrGpField.FieldName = "Vehicule"
                LierChamp(oCRV.lblGroupe, "Vehicule")
                oCRV.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                oCRV.GroupHeader1.GroupFields.Add(xrGpField)

                LierChamp(oCRV.lblTotPV, "TotPV", "{0:c}")
                LierChamp(oCRV.lblTotENT, "TotENT", "{0:c}")
                LierChamp(oCRV.lblTotPE, "TotPE", "{0:c}")
                LierChamp(oCRV.lblTotPA, "TotPA", "{0:c}")
                LierChamp(oCRV.lblTotAF, "TotAF", "{0:c}")
                LierChamp(oCRV.lblTotPAN, "TotPAN", "{0:c}")
                LierChamp(oCRV.lblGrandTotDEP, "GrandTotDEP", "{0:c}")
                LierChamp(oCRV.lblTotLOC, "TotLOC", "{0:c}")
                LierChamp(oCRV.lblTotAUTRE, "TotAUTRE", "{0:c}")
                LierChamp(oCRV.lblGrandTotREV, "GrandTotREV", "{0:c}")
                LierChamp(oCRV.lblDifference, "Difference", "{0:c}")
                ' The report totals sum the per-vehicle columns over every vehicle.
                LierSomme(oCRV.lblGrandTotDEP_REPORT, "GrandTotDEP", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                LierSomme(oCRV.lblGrandTotREV_REPORT, "GrandTotREV", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)
                LierSomme(oCRV.lblDifference_REPORT, "Difference", "{0:c}", DevExpress.XtraReports.UI.SummaryRunning.Report)

                oCRV.lblCritEmployes.Text = sTexteReqItem
                oCRV.lblCritPeriode.Text = sTexteReqPeriode
                oCRV.lblHeader.Text = sNomCIE
                oCRV.lblFooter.Text = sNomCIE

                FillDataGrid(dt, "SELECT veNoSeq, " & sVehicule & " AS Vehicule, " & sTotPV & " AS TotPV, " & sTotENT & " AS TotENT, " & sTotPE & " AS TotPE, " & sTotPA & " AS TotPA, " & sTotAF & " AS TotAF, " & sTotPAN & " AS TotPAN, " _
                             & sTotDEP & " AS GrandTotDEP, " & sTotLOC & " AS TotLOC, " & sTotAUTRE & " AS TotAUTRE, (" & sTotLOC & " + " & sTotAUTRE & ") AS GrandTotREV, ((" & sTotLOC & " + " & sTotAUTRE & ") - " & sTotDEP & ") AS Difference" _
                             & " FROM Vehicules WHERE veNoSeq = veNoSeq " & sReqItem & sOrderByVE)

                ' With revenues of 300 and 0 and expenses of 150, GrandTotREV is 300 and
                ' Difference is 300 - 150 = 150. A negative Difference means expenses exceed
                ' revenues.
                oCRV.DataSource = dt
                oRapport = oCRV

        End Select

        ' The wait cursor is reset before any dialog or preview opens.
        Me.Cursor = Cursors.Default
        ' No report matched the selection, so nothing is shown or printed.
        If oRapport Is Nothing Then Exit Sub

        ' Outside the embedded viewer, bShowOnly False opens the print dialog and True opens a
        ' preview window.
        If Not bAffPreviewFeuilleSeulement Then
            If Not bShowOnly Then
                oRapport.PrintDialog()
            Else
                oRapport.ShowPreview()
            End If
        Else
            ' The viewer gets the report's PrintingSystem before CreateDocument, so the pages are
            ' built where PrintControl1 shows them.
            PrintControl1.PrintingSystem = oRapport.PrintingSystem
            ' CreateDocument builds the pages from the bindings and data sources set above.
            oRapport.CreateDocument()
            PrintControl1.ExecCommand(CType(15, PrintingSystemCommand))
        End If

    End Sub

    ''' <summary>
    ''' Binds a label's text to a column of its report's DataSource; the format is applied to the
    ''' value, e.g. "{0:c}" for an amount.
    ''' </summary>
    Private Sub LierChamp(ByVal lbl As DevExpress.XtraReports.UI.XRLabel, ByVal sChamp As String, Optional ByVal sFormat As String = "")
        ' With no data source given, the binding reads its column from the data of the band the
        ' label sits in. The same helper therefore serves the main report and each detail report
        ' band.
        lbl.DataBindings.Add(New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, sChamp, sFormat))
    End Sub

    ''' <summary>
    ''' Binds a label to a column and shows the column's sum (or another function) over the label's
    ''' group, or over the whole report.
    ''' </summary>
    Private Sub LierSomme(ByVal lbl As DevExpress.XtraReports.UI.XRLabel, ByVal sChamp As String, ByVal sFormat As String, _
                          Optional ByVal iRunning As DevExpress.XtraReports.UI.SummaryRunning = DevExpress.XtraReports.UI.SummaryRunning.Group, _
                          Optional ByVal iFunc As DevExpress.XtraReports.UI.SummaryFunc = DevExpress.XtraReports.UI.SummaryFunc.Sum)
        ' The column is bound without a format and the format goes to Summary.FormatString,
        ' because the label shows the aggregate, not a row value.
        LierChamp(lbl, sChamp)
        lbl.Summary.FormatString = sFormat
        ' Group running restarts the aggregate at each group of the label's band; Report running
        ' accumulates over the whole report.
        lbl.Summary.Running = iRunning
        lbl.Summary.Func = iFunc
    End Sub

End Class
