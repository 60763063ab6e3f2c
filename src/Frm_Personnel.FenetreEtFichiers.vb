' Builds the employee window each time it becomes visible. It rebuilds the grid, sheet and search
' field arrays, restores the saved window size, splitter, radio and checkbox choices from globals,
' fills the period controls, then loads the grid and applies selection mode and access levels. It
' also holds the attached-files tab handlers. Adding opens a modal dialog for the selected
' employee, deleting removes the chosen rows from FichiersConducteurs and refreshes the grid, and
' RefreshNoSeqFichiersConducteurs keeps NoSeqEnCoursFichiersConducteurs and the edit buttons in
' step with that grid's selection. Shared state runs through NoSeqEnCours (the selected employee,
' 0 when none), the gNA_EMPL_* access levels (1 no access, 2 read only, 3 full access, as the
' code's own comments say) and bAsFenetreSelection.
Imports System.Data.OleDb

Partial Public Class Frm_Personnel
    Inherits System.Windows.Forms.Form

#Region "Gestion de la fenêtre"
    '------------------------------------------------------------------------------------------------
    'GESTION DE LA FENETRE
    '------------------------------------------------------------------------------------------------
    Private Sub Frm_Personnel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The Load handler below is empty, so all setup lives here. It runs only when the form
        ' turns visible, not when it is hidden, and it is redone in full on every showing.
        If Me.Visible = True Then

            ' With no access, the form closes before any array or control is set up, and Exit Sub
            ' stops the rest of the setup.
            If gNA_EMPL_General = 1 Then 'Aucun accès
                MsgBox(ml_string(231, "Accès refusé"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
                Me.Close()
                Exit Sub
            End If

            ' This stays False for the whole setup and is set True only after the last access rule
            ' is applied, so it marks whether this setup has finished.
            bFormLoadFini = False

            ' ReDim without Preserve throws away any earlier contents. Each showing therefore
            ' starts from seven empty slots, indices 0 to 6, which the assignments below fill one
            ' by one.
            ReDim sChampsGrid(6)
            ReDim sTitreChampsGrid(6)
            ReDim sChampsTriGrid(6)
            ReDim sTypeChampsGrid(6)
            ReDim LargeurColGrid(6)

            ' Indices 0 to 50 are assigned below, so NB_ChampsFeuille must be at least 51, or the
            ' assignments throw an index-out-of-range error.
            ReDim sChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sTitreChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sTypeChampsFeuille(NB_ChampsFeuille - 1)

            ' There are six search slots, 0 to 5. sMemChampsRecherche and sTxt_Rech are also
            ' cleared here, so any search text kept from a previous showing is lost.
            ReDim sChampsRecherche(5)
            ReDim sTitreChampsRecherche(5)
            ReDim sTypeChampsRecherche(5)
            ReDim sMemChampsRecherche(5)
            ReDim sTxt_Rech(5)

            Me.Text = ml_string(816, "Employés")

            'Champs du grid
            sChampsGrid(0) = "coNumero"
            ' The grid shows one combined name column. For example, coNom 'abc' and coPrenom 'Def'
            ' give 'ABC, Def'.
            sChampsGrid(1) = "(UPPER(coNom) || ', ' || coPrenom)"
            ' An employee with no department description shows 'N/D' instead of an empty cell.
            sChampsGrid(2) = "(CASE WHEN sdeDescription IS NULL THEN 'N/D' ELSE sdeDescription END)"
            ' Maps the two flags to a label. For example, coIsConducteur 1 with coIsTechnicien 0
            ' gives 'Conducteur', and both at 0 give 'N/D'. The sheet field at index 1 uses the
            ' same key 2256, so grid and sheet show the same wording.
            sChampsGrid(3) = ml_string(2256, "(CASE coIsConducteur WHEN 1 THEN (CASE coIsTechnicien WHEN 1 THEN 'Conducteur et technicien' WHEN 0 THEN 'Conducteur' END)  WHEN 0 THEN (CASE coIsTechnicien WHEN 1 THEN 'Technicien' WHEN 0 THEN 'N/D' END) END)")
            sChampsGrid(4) = "coNoPermis"
            sChampsGrid(5) = "coInactif"
            sChampsGrid(6) = "coIsConducteur"

            'Titres Champs du grid
            sTitreChampsGrid(0) = ml_string(1529, "Numéro")
            sTitreChampsGrid(1) = ml_string(2369, "Nom")
            sTitreChampsGrid(2) = ml_string(1467, "Département")
            sTitreChampsGrid(3) = ml_string(1730, "Fonction")
            sTitreChampsGrid(4) = ml_string(1729, "# Permis")
            ' Columns 5 and 6 get no title and the narrowest width below. They only carry coInactif and
            ' coIsConducteur for code that reads cells by name, as at 526.
            sTitreChampsGrid(5) = ""
            sTitreChampsGrid(6) = ""

            'Types Champs du grid
            sTypeChampsGrid(0) = "texte"
            sTypeChampsGrid(1) = "texte"
            sTypeChampsGrid(2) = "texte"
            sTypeChampsGrid(3) = "texte"
            sTypeChampsGrid(4) = "texte"
            sTypeChampsGrid(5) = "texte"
            sTypeChampsGrid(6) = "texte"

            'Largeur par défaut selon le type
            Dim i As Integer = 0
            ' Sets a default width per type. "texte" gives 100, "date" 80, "heure" 45, "heure:ss"
            ' 60, any type starting with "argent" or "nombre" gives 80, and "chemin_image" gives
            ' 200. Types not listed keep 0.
            Do While i <= 6
                If sTypeChampsGrid(i) = "texte" Then
                    LargeurColGrid(i) = 100
                End If
                If sTypeChampsGrid(i) = "date" Then
                    LargeurColGrid(i) = 80
                End If
                If sTypeChampsGrid(i) = "heure" Then
                    LargeurColGrid(i) = 45
                End If
                If sTypeChampsGrid(i) = "heure:ss" Then
                    LargeurColGrid(i) = 60
                End If
                If sTypeChampsGrid(i) Like "argent*" = True Then
                    LargeurColGrid(i) = 80
                End If
                If sTypeChampsGrid(i) Like "nombre*" = True Then
                    LargeurColGrid(i) = 80
                End If
                If sTypeChampsGrid(i) = "chemin_image" Then
                    LargeurColGrid(i) = 200
                End If
                i = i + 1
            Loop

            'Largeur des colonnes
            LargeurColGrid(0) = g38LargColonnePersonnel0
            LargeurColGrid(1) = g39LargColonnePersonnel1
            LargeurColGrid(2) = g40LargColonnePersonnel2
            LargeurColGrid(3) = g41LargColonnePersonnel3
            LargeurColGrid(4) = g42LargColonnePersonnel4
            ' Columns 5 and 6 are hidden: 5 is the narrowest width a grid column accepts (under Mono,
            ' less throws).
            LargeurColGrid(5) = 5
            LargeurColGrid(6) = 5

            ' A stored value of 0 or less leaves the designer size as it is. For example, g43 =
            ' 900 gives a width of 900, while g43 = 0 keeps the default width.
            If g43LargFenetrePersonnel > 0 Then Me.Width = g43LargFenetrePersonnel
            If g44HautFenetrePersonnel > 0 Then Me.Height = g44HautFenetrePersonnel
            ' Only 1 maximizes the window. Any other stored value, including 0, restores the
            ' normal state.
            If g136EtatFenetrePersonnel = 1 Then
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Else
                Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            End If

            ' The splitter position is applied only when a positive distance was saved.
            If g445SplitContainerPersonnel_SplitterDistance > 0 Then
                Me.SplitContainer1.SplitterDistance = g445SplitContainerPersonnel_SplitterDistance
            End If

            ' The code restores 1 as the selected-employees option and 2 as the all-employees
            ' option. Any other value leaves the radio buttons as the designer set them.
            If g458RappEmplSelPersonnel = 1 Then
                Me.radbtnEmplSel.Checked = True
            ElseIf g458RappEmplSelPersonnel = 2 Then
                Me.radbtnEmplTous.Checked = True
            End If

            ' Values 1 to 4 pick year, month, custom period or all. RefreshGroupBoxPeriode, called
            ' further down, reads these buttons, so they must be set first.
            If g457RappPerSelPersonnel = 1 Then
                Me.RadBtnPerAnnee.Checked = True
            ElseIf g457RappPerSelPersonnel = 2 Then
                Me.RadBtnPerMois.Checked = True
            ElseIf g457RappPerSelPersonnel = 3 Then
                Me.RadBtnPerPeriode.Checked = True
            ElseIf g457RappPerSelPersonnel = 4 Then
                Me.RadBtnPerTous.Checked = True
            End If

            'Champs de la feuille------------------------------------------------------------------------------------------------------------
            sChampsFeuille(0) = "coNumero"
            ' This is the same key and expression as the grid's Fonction column, so the sheet
            ' shows the same label for the two flags.
            sChampsFeuille(1) = ml_string(2256, "(CASE coIsConducteur WHEN 1 THEN (CASE coIsTechnicien WHEN 1 THEN 'Conducteur et technicien' WHEN 0 THEN 'Conducteur' END)  WHEN 0 THEN (CASE coIsTechnicien WHEN 1 THEN 'Technicien' WHEN 0 THEN 'N/D' END) END)")
            sChampsFeuille(2) = "sdeDescription"
            sChampsFeuille(3) = "coInactif"
            sChampsFeuille(4) = "coPrenom"
            sChampsFeuille(5) = "coNom"
            sChampsFeuille(6) = "coDateNaissance"
            sChampsFeuille(7) = "coDateEmbauche"
            sChampsFeuille(8) = "coAdresse"
            sChampsFeuille(9) = "coVille"
            sChampsFeuille(10) = "coEtatProvince"
            sChampsFeuille(11) = "coPays"
            sChampsFeuille(12) = "coCodePostal"
            sChampsFeuille(13) = "coTel1"
            sChampsFeuille(14) = "coDescrTel1"
            sChampsFeuille(15) = "coTel2"
            sChampsFeuille(16) = "coDescrTel2"
            sChampsFeuille(17) = "coSalCoutant"
            sChampsFeuille(18) = "coEmail"
            sChampsFeuille(19) = "coCertification"
            sChampsFeuille(20) = "COINFOCONTACTURGENCE"
            sChampsFeuille(21) = "coNote"
            sChampsFeuille(22) = "coPhoto"
            sChampsFeuille(23) = "coNoPermis"
            sChampsFeuille(24) = "coDateExpirePermis"
            sChampsFeuille(25) = "COREFEXAMENSANTE"
            sChampsFeuille(26) = "CODATEEXPIREEXAMENSANTE"
            sChampsFeuille(27) = "coUDF1_Ref"
            sChampsFeuille(28) = "coUDF2_Ref"
            sChampsFeuille(29) = "coUDF3_Ref"
            sChampsFeuille(30) = "coUDF4_Ref"
            sChampsFeuille(31) = "coUDF5_Ref"
            sChampsFeuille(32) = "coUDF6_Ref"
            sChampsFeuille(33) = "coUDF7_Ref"
            sChampsFeuille(34) = "coUDF8_Ref"
            sChampsFeuille(35) = "coUDF1_DateExpire"
            sChampsFeuille(36) = "coUDF2_DateExpire"
            sChampsFeuille(37) = "coUDF3_DateExpire"
            sChampsFeuille(38) = "coUDF4_DateExpire"
            sChampsFeuille(39) = "coUDF5_DateExpire"
            sChampsFeuille(40) = "coUDF6_DateExpire"
            sChampsFeuille(41) = "coUDF7_DateExpire"
            sChampsFeuille(42) = "coUDF8_DateExpire"
            sChampsFeuille(43) = "coUDF1_Note"
            sChampsFeuille(44) = "coUDF2_Note"
            sChampsFeuille(45) = "coUDF3_Note"
            sChampsFeuille(46) = "coUDF4_Note"
            sChampsFeuille(47) = "coUDF5_Note"
            sChampsFeuille(48) = "coUDF6_Note"
            sChampsFeuille(49) = "coUDF7_Note"
            sChampsFeuille(50) = "coUDF8_Note"

            ' Each type sits at the same index as its field in sChampsFeuille. For example, index
            ' 3, coInactif, is "bool", index 17, coSalCoutant, is "argent2", and index 22,
            ' coPhoto, is "image".
            sTypeChampsFeuille(0) = "texte"
            sTypeChampsFeuille(1) = "texte"
            sTypeChampsFeuille(2) = "texte"
            sTypeChampsFeuille(3) = "bool"
            sTypeChampsFeuille(4) = "texte"
            sTypeChampsFeuille(5) = "texte"
            sTypeChampsFeuille(6) = "date"
            sTypeChampsFeuille(7) = "date"
            sTypeChampsFeuille(8) = "texte"
            sTypeChampsFeuille(9) = "texte"
            sTypeChampsFeuille(10) = "texte"
            sTypeChampsFeuille(11) = "texte"
            sTypeChampsFeuille(12) = "texte"
            sTypeChampsFeuille(13) = "texte"
            sTypeChampsFeuille(14) = "texte"
            sTypeChampsFeuille(15) = "texte"
            sTypeChampsFeuille(15) = "texte"
            sTypeChampsFeuille(16) = "texte"
            sTypeChampsFeuille(17) = "argent2"
            sTypeChampsFeuille(18) = "texte"
            sTypeChampsFeuille(19) = "texte"
            sTypeChampsFeuille(20) = "texte"
            sTypeChampsFeuille(21) = "texte"
            sTypeChampsFeuille(22) = "image"
            sTypeChampsFeuille(23) = "texte"
            sTypeChampsFeuille(24) = "date"
            sTypeChampsFeuille(25) = "texte"
            sTypeChampsFeuille(26) = "date"
            sTypeChampsFeuille(27) = "texte"
            sTypeChampsFeuille(28) = "texte"
            sTypeChampsFeuille(29) = "texte"
            sTypeChampsFeuille(30) = "texte"
            sTypeChampsFeuille(31) = "texte"
            sTypeChampsFeuille(32) = "texte"
            sTypeChampsFeuille(33) = "texte"
            sTypeChampsFeuille(34) = "texte"
            sTypeChampsFeuille(35) = "date"
            sTypeChampsFeuille(36) = "date"
            sTypeChampsFeuille(37) = "date"
            sTypeChampsFeuille(38) = "date"
            sTypeChampsFeuille(39) = "date"
            sTypeChampsFeuille(40) = "date"
            sTypeChampsFeuille(41) = "date"
            sTypeChampsFeuille(42) = "date"
            sTypeChampsFeuille(43) = "texte"
            sTypeChampsFeuille(44) = "texte"
            sTypeChampsFeuille(45) = "texte"
            sTypeChampsFeuille(46) = "texte"
            sTypeChampsFeuille(47) = "texte"
            sTypeChampsFeuille(48) = "texte"
            sTypeChampsFeuille(49) = "texte"
            sTypeChampsFeuille(50) = "texte"


            'Champs pour la recherche---------------------------------------------------------------------------------------------------------
            sChampsRecherche(0) = "coNumero"
            sChampsRecherche(1) = "coPrenom"
            sChampsRecherche(2) = "coNom"
            sChampsRecherche(3) = "sdeDescription"
            sChampsRecherche(4) = "coNoPermis"
            sChampsRecherche(5) = "COREFEXAMENSANTE"

            ' Wraps each search column so the query works on its upper-case form. For example,
            ' coNom becomes UPPER(coNom).
            For i = 0 To 5
                sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
            Next

            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"
            sTypeChampsRecherche(4) = "texte"
            sTypeChampsRecherche(5) = "texte"


            ' Each saved checkbox state is applied only when it is exactly 0 or 1. Any other value
            ' leaves the box as the designer set it.
            If g45FenetrePersonnelChkBox_Conducteurs = 0 Then
                ChkBox_Conducteurs.Checked = False
            ElseIf g45FenetrePersonnelChkBox_Conducteurs = 1 Then
                ChkBox_Conducteurs.Checked = True
            End If

            If g46FenetrePersonnelChkBox_Techniciens = 0 Then
                ChkBox_Techniciens.Checked = False
            ElseIf g46FenetrePersonnelChkBox_Techniciens = 1 Then
                ChkBox_Techniciens.Checked = True
            End If

            If g47FenetrePersonnelChkBox_Actifs = 0 Then
                ChkBox_Actifs.Checked = False
            ElseIf g47FenetrePersonnelChkBox_Actifs = 1 Then
                ChkBox_Actifs.Checked = True
            End If

            If g48FenetrePersonnelChkBox_Inactifs = 0 Then
                ChkBox_Inactifs.Checked = False
            ElseIf g48FenetrePersonnelChkBox_Inactifs = 1 Then
                ChkBox_Inactifs.Checked = True
            End If


            Dim objFBReader As OleDbDataReader = Nothing

            ' Asks for the earliest start date found in VehiculesConduits, which becomes the
            ' default start of the custom period.
            LectureFBReader( _
                        objFBReader, _
                        "SELECT MIN(VCDATEDEBUT) FROM VehiculesConduits " & _
                         "JOIN Vehicules ON veInactif = 0", _
                         Nothing)
            objFBReader.Read()
            Try
                ' GetDateTime throws when the first column cannot be read as a date, for example
                ' when MIN returns NULL because there are no rows. The catch then falls back to
                ' today.
                Me.dtpPerDebut.Value = objFBReader.GetDateTime(0)
            Catch ex As Exception
                Me.dtpPerDebut.Value = Date.Today.Date
            End Try
            objFBReader.Close()
            Me.dtpPerFin.Value = Date.Today.Date


            Dim dtDebutMois As Date = Date.Today.Date

            cmbPerAnnee.Items.Clear()
            ' Lists 26 years, newest first. In year Y the list runs Y, Y-1, and so on down to
            ' Y-25, and index 0 selects the current year.
            For i = 0 To 25
                cmbPerAnnee.Items.Add((CInt(Date.Today.Date.Year) - i).ToString)
            Next
            cmbPerAnnee.SelectedIndex = 0 'Annee courante

            'Mois
            Me.cmbPerMois.Items.Clear()
            Me.cmbPerMoisAnnee.Items.Clear()
            For i = 1 To 12
                ' Months are shown as two digits, "01" to "12". Month 3 gives index 2, which is
                ' "03".
                Me.cmbPerMois.Items.Add(Format(i, "00"))
            Next
            Me.cmbPerMois.SelectedIndex = Date.Now.Month - 1

            'une année a l'avance
            Me.cmbPerMoisAnnee.Items.Add(Date.Now.AddYears(1).Year.ToString)
            For i = 0 To 15
                Me.cmbPerMoisAnnee.Items.Add(Date.Now.AddYears(i * -1).Year.ToString)
            Next
            Me.cmbPerMoisAnnee.SelectedIndex = 1

            'Groupbox Periode
            RefreshLabelUDF()
            RefreshGroupBoxPeriode()

            'Juste pour remplir la liste des employés et des vehicules
            LoadControles()


            RefreshGrid(True, False, False, True, 0, 0)

            ' In selection mode, the add, modify, delete and quit buttons give way to OK and
            ' Cancel, and every sub-tab edit button is disabled. Otherwise the reverse is applied,
            ' so a window reused in a different mode gets its buttons reset.
            If bAsFenetreSelection = True Then
                btnAjouterVehiculesConduits.Enabled = False
                btnAjouterAccidents.Enabled = False
                btnAjouterFichiersConducteurs.Enabled = False
                btnModifierVehiculesConduits.Enabled = False
                btnModifierAccidents.Enabled = False
                btnModifierFichiersConducteurs.Enabled = False
                btnSupprimerVehiculesConduits.Enabled = False
                btnSupprimerAccidents.Enabled = False
                btnSupprimerFichiersConducteurs.Enabled = False
                btnAjouter.Visible = False
                btnModifier.Visible = False
                btnSupprimer.Visible = False
                btnQuitter.Visible = False
                btnOK.Visible = True
                btnAnnuler.Visible = True
                Me.Text = ml_string(2370, "Sélection d'employé")
            Else
                btnAjouterVehiculesConduits.Enabled = True
                btnAjouterAccidents.Enabled = True
                btnAjouterFichiersConducteurs.Enabled = True
                btnModifierVehiculesConduits.Enabled = True
                btnModifierAccidents.Enabled = True
                btnModifierFichiersConducteurs.Enabled = True
                btnSupprimerVehiculesConduits.Enabled = True
                btnSupprimerAccidents.Enabled = True
                btnSupprimerFichiersConducteurs.Enabled = True
                btnAjouter.Visible = True
                btnModifier.Visible = True
                btnSupprimer.Visible = True
                btnQuitter.Visible = True
                btnOK.Visible = False
                btnAnnuler.Visible = False
                Me.Text = ml_string(816, "Employés")
            End If

            'Désactivation des accès lecture seulement
            If gNA_EMPL_General = 2 Then 'lecture seulement
                btnAjouter.Enabled = False
                btnSupprimer.Enabled = False
                btnModifier.Enabled = False
            End If
            If gNA_EMPL_Accidents = 1 Then 'aucun acces
                ' Without access to a sub-tab, the page is removed from the control rather than
                ' disabled. Read-only access or selection mode instead disables that tab's three
                ' edit buttons.
                HideTabPage(TabControl1.TabPages("tpAccidents"))
            ElseIf (gNA_EMPL_Accidents = 2) Or (bAsFenetreSelection = True) Then 'lecture seulement
                btnAjouterAccidents.Enabled = False
                btnSupprimerAccidents.Enabled = False
                btnModifierAccidents.Enabled = False
            End If
            If gNA_EMPL_FichiersAttaches = 1 Then 'aucun acces
                HideTabPage(TabControl1.TabPages("tpDocuments"))
            ElseIf (gNA_EMPL_FichiersAttaches = 2) Or (bAsFenetreSelection = True) Then 'lecture seulement
                btnAjouterFichiersConducteurs.Enabled = False
                btnSupprimerFichiersConducteurs.Enabled = False
                btnModifierFichiersConducteurs.Enabled = False
            End If
            If gNA_EMPL_VehiculesConduits = 1 Then 'aucun acces
                HideTabPage(TabControl1.TabPages("tpVehiculesConduits"))
            ElseIf (gNA_EMPL_VehiculesConduits = 2) Or (bAsFenetreSelection = True) Then 'lecture seulement
                btnAjouterVehiculesConduits.Enabled = False
                btnSupprimerVehiculesConduits.Enabled = False
                btnModifierVehiculesConduits.Enabled = False
            End If

            ' Setup is complete from this point on.
            bFormLoadFini = True

        End If
    End Sub


    ''' <summary>
    ''' Each of the eight group boxes takes its caption from the matching glblUDF*_CON label. An
    ''' empty label shows "(N/D)" instead.
    ''' </summary>
    Public Sub RefreshLabelUDF()
        If glblUDF1_CON = "" Then
            GroupBoxUDF1.Text = ml_string(3003, "(N/D)")
        Else
            GroupBoxUDF1.Text = glblUDF1_CON
        End If
        If glblUDF2_CON = "" Then
            GroupBoxUDF2.Text = ml_string(3003, "(N/D)")
        Else
            GroupBoxUDF2.Text = glblUDF2_CON
        End If
        If glblUDF3_CON = "" Then
            GroupBoxUDF3.Text = ml_string(3003, "(N/D)")
        Else
            GroupBoxUDF3.Text = glblUDF3_CON
        End If
        If glblUDF4_CON = "" Then
            GroupBoxUDF4.Text = ml_string(3003, "(N/D)")
        Else
            GroupBoxUDF4.Text = glblUDF4_CON
        End If
        If glblUDF5_CON = "" Then
            GroupBoxUDF5.Text = ml_string(3003, "(N/D)")
        Else
            GroupBoxUDF5.Text = glblUDF5_CON
        End If
        If glblUDF6_CON = "" Then
            GroupBoxUDF6.Text = ml_string(3003, "(N/D)")
        Else
            GroupBoxUDF6.Text = glblUDF6_CON
        End If
        If glblUDF7_CON = "" Then
            GroupBoxUDF7.Text = ml_string(3003, "(N/D)")
        Else
            GroupBoxUDF7.Text = glblUDF7_CON
        End If
        If glblUDF8_CON = "" Then
            GroupBoxUDF8.Text = ml_string(3003, "(N/D)")
        Else
            GroupBoxUDF8.Text = glblUDF8_CON
        End If
    End Sub


    ''' <summary>
    ''' Stores the chosen period in iPerSelectionnee: 1 is year, 2 is month, 3 is custom period and
    ''' 4 is all. Only the inputs for that period stay enabled.
    ''' </summary>
    Public Sub RefreshGroupBoxPeriode()
        ' Value 4 is preset, so it also holds when no period button is checked, since the last
        ' branch never assigns a value.
        iPerSelectionnee = 4
        If Me.RadBtnPerAnnee.Checked = True Then
            iPerSelectionnee = 1
            Me.cmbPerAnnee.Enabled = True
            Me.dtpPerDebut.Enabled = False
            Me.dtpPerFin.Enabled = False
            Me.cmbPerMois.Enabled = False
            Me.cmbPerMoisAnnee.Enabled = False
        ElseIf Me.RadBtnPerMois.Checked = True Then
            iPerSelectionnee = 2
            Me.cmbPerAnnee.Enabled = False
            Me.dtpPerDebut.Enabled = False
            Me.dtpPerFin.Enabled = False
            Me.cmbPerMois.Enabled = True
            Me.cmbPerMoisAnnee.Enabled = True
        ElseIf Me.RadBtnPerPeriode.Checked = True Then
            iPerSelectionnee = 3
            Me.cmbPerAnnee.Enabled = False
            Me.dtpPerDebut.Enabled = True
            Me.dtpPerFin.Enabled = True
            Me.cmbPerMois.Enabled = False
            Me.cmbPerMoisAnnee.Enabled = False
        ElseIf Me.RadBtnPerTous.Checked = True Then
            Me.cmbPerAnnee.Enabled = False
            Me.dtpPerDebut.Enabled = False
            Me.dtpPerFin.Enabled = False
            Me.cmbPerMois.Enabled = False
            Me.cmbPerMoisAnnee.Enabled = False
        End If
    End Sub


    'HideTabPage: "Hides" a page (not an invisible property)
    Private Sub HideTabPage(ByVal tp As TabPage)
        ' The Contains test makes a second call for a page already removed do nothing. Any
        ' exception is swallowed, so the form setup keeps going.
        Try
            If Me.TabControl1.TabPages.Contains(tp) Then
                Me.TabControl1.TabPages.Remove(tp)
            End If
        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "Gestion du clavier"
    '------------------------------------------------------------------------------------------------
    'GESTION DU CLAVIER
    '------------------------------------------------------------------------------------------------
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Character 13 is the Enter key, and pressing it runs OK().
        If e.KeyChar = ChrW(13) Then 'enter
            OK()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Nothing is done at load time. The whole setup happens in the VisibleChanged handler above.
    ''' </summary>
    Private Sub Frm_Personnel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


#Region "Onglet fichiers Conducteurs"
    '------------------------------------------------------------------------------------------------
    'ONGLET FICHIERS CONDUCTEURS
    '------------------------------------------------------------------------------------------------
    'Bouton AJOUTER fichiers attachés
    Private Sub btnAjouterFichiersConducteurs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterFichiersConducteurs.Click
        AjouterFichiersConducteurs()
    End Sub
    ''' <summary>
    ''' NoSeqEnCours at 0 means no employee is selected, so the action stops with a warning.
    ''' </summary>
    Public Sub AjouterFichiersConducteurs()
        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2368, "Vous devez sélectionner un conducteur!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Files cannot be added to an inactive employee. The flag is read from the hidden
        ' coInactif column of the first selected grid row.
        If Me.DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            MsgBox(ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' A sequence number of 0 together with gAjout tells the dialog that it is creating a new
        ' record rather than editing one.
        gNoSeqFichiersConducteursEnCours = 0
        gActionFichiersConducteursEnCours = gAjout 'ajouter

        ' The flag is True only while the modal dialog is open. ShowDialog blocks until the dialog
        ' closes, and the flag is cleared right after.
        bProvFrm_Personnel = True
        Frm_FichiersConducteursAjoutModif.NoConducteurEnCours = NoSeqEnCours
        Frm_FichiersConducteursAjoutModif.ShowDialog()
        bProvFrm_Personnel = False
    End Sub

    'Bouton SUPPRIMER fichiers attachés
    Private Sub btnSupprimerFichiersConducteurs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerFichiersConducteurs.Click

        ' This access level blocks deletion before any row is looked at.
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        ' Unlike the add path, this one first checks that an employee row is selected before
        ' reading its coInactif cell.
        If Me.DataGridView1.SelectedRows.Count > 0 AndAlso Me.DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            MsgBox(ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Fills sTablSelectedRowsFichiersConducteurs and NB_SelectedRowsEnCoursFichiersConducteurs
        ' from the selected file rows. The loop below then deletes by that table's row 1 entry, as
        ' fcNoSeq.
        RemplirTabl_sTablSelectedRowsFichiersConducteurs()
        If NB_SelectedRowsEnCoursFichiersConducteurs > 0 Then
            'demander confirmation
            Dim sResp As String
            ' The answer is compared as text against the enum names. No or Cancel ends the action
            ' before anything is deleted.
            sResp = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
            Select Case sResp
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If
        ' Sends one DELETE per selected file. For example, two selected rows with fcNoSeq 7 and 9
        ' send two statements, one for each number.
        For i As Integer = 0 To NB_SelectedRowsEnCoursFichiersConducteurs - 1
            ExecuteQuery("DELETE FROM FichiersConducteurs WHERE fcNoSeq = " & sTablSelectedRowsFichiersConducteurs(1, i))
        Next
        ' The grid is reloaded for the current employee first. Only then can the selection refresh
        ' find a remaining row to select.
        RefreshDatagridFichiersConducteurs(NoSeqEnCours, False, False, True, False, 0, 0)
        RefreshNoSeqFichiersConducteurs()
    End Sub

    Public Sub RefreshNoSeqFichiersConducteurs()
        ' When rows exist but none is selected, the first row is selected, so the current file
        ' number is set whenever the grid is not empty.
        If (Me.dgvFichiersConducteurs.Rows.Count > 0) And (Me.dgvFichiersConducteurs.SelectedRows.Count = 0) Then
            Me.dgvFichiersConducteurs.Rows(0).Selected = True
        End If

        If Me.dgvFichiersConducteurs.SelectedRows.Count > 0 Then
            ' The current file number comes from the fcNoSeq column of the selected row.
            NoSeqEnCoursFichiersConducteurs = Me.dgvFichiersConducteurs.SelectedRows(0).Cells("fcNoSeq").Value
            ' The buttons are enabled only with full access outside selection mode. In every other
            ' case they keep the state set when the window was shown.
            If gNA_EMPL_FichiersAttaches = 3 And bAsFenetreSelection = False Then '3 = acces total
                btnSupprimerFichiersConducteurs.Enabled = True
                btnModifierFichiersConducteurs.Enabled = True
            End If
        Else
            ' An empty grid gives file number 0 and disables modify and delete, whatever the
            ' access level.
            NoSeqEnCoursFichiersConducteurs = 0
            btnSupprimerFichiersConducteurs.Enabled = False
            btnModifierFichiersConducteurs.Enabled = False
        End If
    End Sub

    'Modifier
    Private Sub dgvFichiersConducteurs_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFichiersConducteurs.CellDoubleClick
        ' The name of the double-clicked column is stored in gChampsAModifier before the modify
        ' routine runs.
        gChampsAModifier = Me.dgvFichiersConducteurs.Columns(e.ColumnIndex).Name
        ModifierFichiersConducteurs()
    End Sub

    'Sélectionner cellules
    Private Sub dgvFichiersConducteurs_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvFichiersConducteurs.CellMouseUp
        ' The current file number and the button states are updated after each mouse selection,
        ' and after each key release in the handler below.
        RefreshNoSeqFichiersConducteurs()
    End Sub

    Private Sub dgvFichiersConducteurs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvFichiersConducteurs.KeyUp
        RefreshNoSeqFichiersConducteurs()
    End Sub


    ''' <summary>
    ''' Runs every time the files grid finishes data binding.
    ''' </summary>
    Private Sub dgvFichiersConducteurs_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvFichiersConducteurs.DataBindingComplete
        UpdDGVEtatFichiersConducteurs()
    End Sub
    Public Sub UpdDGVEtatFichiersConducteurs()

    End Sub

    ''' <summary>
    ''' Only columns 0 to 3 are saved, in slots 230 to 233 of gTablFichier. For example, dragging
    ''' column 2 to 150 stores 150 in g232LargColonneFichiersConducteurs2 and "150" in
    ''' gTablFichier(232). The whole array is then written to config.cfg under
    ''' sCheminApplicationDataFolder after each width change, including changes to columns that are
    ''' not stored.
    ''' </summary>
    Private Sub dgvFichiersConducteurs_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvFichiersConducteurs.ColumnWidthChanged
        Select Case e.Column.Index
            Case Is = 0
                g230LargColonneFichiersConducteurs0 = e.Column.Width
                gTablFichier(230) = g230LargColonneFichiersConducteurs0.ToString
            Case Is = 1
                g231LargColonneFichiersConducteurs1 = e.Column.Width
                gTablFichier(231) = g231LargColonneFichiersConducteurs1.ToString
            Case Is = 2
                g232LargColonneFichiersConducteurs2 = e.Column.Width
                gTablFichier(232) = g232LargColonneFichiersConducteurs2.ToString
            Case Is = 3
                g233LargColonneFichiersConducteurs3 = e.Column.Width
                gTablFichier(233) = g233LargColonneFichiersConducteurs3.ToString

        End Select
        ' Sauvegarde du tableau
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

#End Region

End Class
