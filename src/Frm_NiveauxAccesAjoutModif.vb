''' <summary>
''' Form that adds or edits one row of the NIVEAUXACCES table, whose key is naNoSeq; the row holds
''' 31 three-choice permission fields, a description, a note and a yes/no flag. On load it fills
''' parallel arrays indexed by field number (column name, data type, control kind, add-mode
''' default), gathers the form's controls into typed lists by name prefix, and builds a radio-button
''' table that supplies each button's caption. LoadDataFeuille then fills the controls, either from
''' the record read through FBReader when modifying or from the defaults when adding, and it pairs
''' each control with its field only by the number in the control's name. Saving, from the button or
''' the Enter key, goes through Enregistrer, which runs an INSERT or UPDATE built from the same
''' arrays, refreshes the grid of Frm_NiveauxAcces, and closes and disposes the form. Loading and
''' saving both branch on gActionEnCours, so it must equal gAjout or gModif before the form loads.
''' </summary>
Public Class Frm_NiveauxAccesAjoutModif

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille30.Enter, Txt_Feuille31.Enter 'Modif ML. MLAjoute
        ' BackColor is reached through late binding on sender, so this handler works for any
        ' control that has a BackColor property. It highlights the description or note box while
        ' that box has focus, and the matching Leave handler restores white.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Pressing Enter anywhere on the form saves the record, and the form closes as part of the
        ' save.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Enregistrer()
            e.Handled = True ' With KeyPreview the text box's own KeyPress would otherwise save a second time.
        End If
    End Sub

    Private Sub Txt_Feuille1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille31.Leave, Txt_Feuille30.Leave 'Modif ML. MLAjoute
        ' Reverses the yellow highlight set in the Enter handler when focus leaves either text
        ' box.
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_GabaritAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sIncludeCat As String = ""
        Dim id As Integer
        Dim ik As Integer
        Dim NBZ As Integer

        ' Each per-field array gets one slot per field, indices 0 to NB_ChampsEditable - 1 (0 to
        ' 33). Every assignment below writes into these slots, so any new field needs
        ' NB_ChampsEditable raised first.
        ReDim sChampsEditable(NB_ChampsEditable - 1)
        ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
        ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
        ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
        ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

        ' Holds the values shown in add mode. The text boxes take them as text, the checkbox
        ' compares them with 0, and the radio groups use them as the suffix of the button to
        ' check.
        ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)

        ' NB_ChampsSpeciaux is 0, so ReDim with an upper bound of -1 creates empty arrays. The
        ' special-field lists built when saving then come out empty.
        ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
        ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
        ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

        ' NB_ComboBox is 0, so these two-column arrays have no rows.
        ReDim sTableComboBox(NB_ComboBox - 1, 1)
        ReDim sChampsComboBox(NB_ComboBox - 1, 1)


        ' Fills CasesTexte, GroupBoxes, BoutonsRadio and the other control lists from the designer
        ' controls before any field data is applied.
        FillListeControles()

        Text = ml_string(237, "Ajout/modification de niveau d'accès")

        ' Limits typing in the description box to 250 characters and in the note box to 500.
        Txt_Feuille30.MaxLength = 250
        Txt_Feuille31.MaxLength = 500

        ' The index of each column name here is the field number used everywhere else. Field id
        ' maps to Txt_Feuille{id}, ChkBox{id}, GroupBox{id} and its buttons RadioButton{id}_{n},
        ' and it is also the reader column read for that field. Controls must therefore be named
        ' to match this order.
        sChampsEditable(0) = "naCONFIG_Fournisseurs"
        sChampsEditable(1) = "naCONFIG_EntretiensMaitre"
        sChampsEditable(2) = "naCONFIG_ListePiecesMateriel"
        sChampsEditable(3) = "naCONFIG_GestionGroupesVE"
        sChampsEditable(4) = "naCONFIG_Usagers"
        sChampsEditable(5) = "naCONFIG_NiveauxAcces"
        sChampsEditable(6) = "naCONFIG_OptionsSecurite"
        sChampsEditable(7) = "naCONFIG_ChampsSelection"
        sChampsEditable(8) = "naCONFIG_ParametresGlobaux"
        sChampsEditable(9) = "naCONFIG_ImportationDonnees"
        sChampsEditable(10) = "naCONFIG_ConnexionBaseDonnees"
        sChampsEditable(11) = "naEMPL_General"
        sChampsEditable(12) = "naEMPL_VehiculesConduits"
        sChampsEditable(13) = "naEMPL_Accidents"
        sChampsEditable(14) = "naEMPL_FichiersAttaches"
        sChampsEditable(15) = "naVE_General"
        sChampsEditable(16) = "naVE_InfoAchatLocation"
        sChampsEditable(17) = "naVE_ProgrammeEntretien"
        sChampsEditable(18) = "naVE_EntretiensEffectues"
        sChampsEditable(19) = "naVE_PiecesUtiliseesGaranties"
        sChampsEditable(20) = "naVE_PleinsEssence"
        sChampsEditable(21) = "naVE_Pneus"
        sChampsEditable(22) = "naVE_AutresFrais"
        sChampsEditable(23) = "naVE_Revenus"
        sChampsEditable(24) = "naVE_Accidents"
        sChampsEditable(25) = "naVE_Pannes"
        sChampsEditable(26) = "naVE_LectureOdo"
        sChampsEditable(27) = "naVE_Conducteurs"
        sChampsEditable(28) = "naVE_FichiersAttaches"
        sChampsEditable(29) = "naVE_Alertes"
        sChampsEditable(30) = "naDescription"
        sChampsEditable(31) = "naNote"
        sChampsEditable(32) = "naPasSuppression"
        sChampsEditable(33) = "naCONFIG_WorkOrders"


        ' Type codes: "option3" means an exclusive group of three choices, and the digits after
        ' "option" give the choice count. "texte" marks the description and note. "bool" marks
        ' field 32.
        sTypeChampsEditable(0) = "option3"
        sTypeChampsEditable(1) = "option3"
        sTypeChampsEditable(2) = "option3"
        sTypeChampsEditable(3) = "option3"
        sTypeChampsEditable(4) = "option3"
        sTypeChampsEditable(5) = "option3"
        sTypeChampsEditable(6) = "option3"
        sTypeChampsEditable(7) = "option3"
        sTypeChampsEditable(8) = "option3"
        sTypeChampsEditable(9) = "option3"
        sTypeChampsEditable(10) = "option3"
        sTypeChampsEditable(11) = "option3"
        sTypeChampsEditable(12) = "option3"
        sTypeChampsEditable(13) = "option3"
        sTypeChampsEditable(14) = "option3"
        sTypeChampsEditable(15) = "option3"
        sTypeChampsEditable(16) = "option3"
        sTypeChampsEditable(17) = "option3"
        sTypeChampsEditable(18) = "option3"
        sTypeChampsEditable(19) = "option3"
        sTypeChampsEditable(20) = "option3"
        sTypeChampsEditable(21) = "option3"
        sTypeChampsEditable(22) = "option3"
        sTypeChampsEditable(23) = "option3"
        sTypeChampsEditable(24) = "option3"
        sTypeChampsEditable(25) = "option3"
        sTypeChampsEditable(26) = "option3"
        sTypeChampsEditable(27) = "option3"
        sTypeChampsEditable(28) = "option3"
        sTypeChampsEditable(29) = "option3"
        sTypeChampsEditable(30) = "texte"
        sTypeChampsEditable(31) = "texte"
        sTypeChampsEditable(32) = "bool"
        sTypeChampsEditable(33) = "option3"
        ' Only the two text fields get a caption through ml_string. The radio groups take their
        ' captions from sListeRadioButtons further down.
        sTitreChampsEditable(30) = ml_string(181, "Description :")
        sTitreChampsEditable(31) = ml_string(157, "Note :")


        ' Permission fields start at "0" and text fields start empty. Field 15 (naVE_General)
        ' starts at "2", so in add mode RadioButton15_2, captioned read-only, is checked.
        sValAjoutParDefautChampsEditable(0) = "0"
        sValAjoutParDefautChampsEditable(1) = "0"
        sValAjoutParDefautChampsEditable(2) = "0"
        sValAjoutParDefautChampsEditable(3) = "0"
        sValAjoutParDefautChampsEditable(4) = "0"
        sValAjoutParDefautChampsEditable(5) = "0"
        sValAjoutParDefautChampsEditable(6) = "0"
        sValAjoutParDefautChampsEditable(7) = "0"
        sValAjoutParDefautChampsEditable(8) = "0"
        sValAjoutParDefautChampsEditable(9) = "0"
        sValAjoutParDefautChampsEditable(10) = "0"
        sValAjoutParDefautChampsEditable(11) = "0"
        sValAjoutParDefautChampsEditable(12) = "0"
        sValAjoutParDefautChampsEditable(13) = "0"
        sValAjoutParDefautChampsEditable(14) = "0"
        sValAjoutParDefautChampsEditable(15) = "2"
        sValAjoutParDefautChampsEditable(16) = "0"
        sValAjoutParDefautChampsEditable(17) = "0"
        sValAjoutParDefautChampsEditable(18) = "0"
        sValAjoutParDefautChampsEditable(19) = "0"
        sValAjoutParDefautChampsEditable(20) = "0"
        sValAjoutParDefautChampsEditable(21) = "0"
        sValAjoutParDefautChampsEditable(22) = "0"
        sValAjoutParDefautChampsEditable(23) = "0"
        sValAjoutParDefautChampsEditable(24) = "0"
        sValAjoutParDefautChampsEditable(25) = "0"
        sValAjoutParDefautChampsEditable(26) = "0"
        sValAjoutParDefautChampsEditable(27) = "0"
        sValAjoutParDefautChampsEditable(28) = "0"
        sValAjoutParDefautChampsEditable(29) = "0"
        sValAjoutParDefautChampsEditable(30) = ""
        sValAjoutParDefautChampsEditable(31) = ""
        sValAjoutParDefautChampsEditable(32) = "0"
        sValAjoutParDefautChampsEditable(33) = "0"

        ' The control kind decides which branch of LoadDataFeuille fills the field. Fields 30 and
        ' 31 are text boxes, 32 is a checkbox, and all others are three-button radio groups.
        sTypeControleChampsEditable(0) = "boutons_radio3"
        sTypeControleChampsEditable(1) = "boutons_radio3"
        sTypeControleChampsEditable(2) = "boutons_radio3"
        sTypeControleChampsEditable(3) = "boutons_radio3"
        sTypeControleChampsEditable(4) = "boutons_radio3"
        sTypeControleChampsEditable(5) = "boutons_radio3"
        sTypeControleChampsEditable(6) = "boutons_radio3"
        sTypeControleChampsEditable(7) = "boutons_radio3"
        sTypeControleChampsEditable(8) = "boutons_radio3"
        sTypeControleChampsEditable(9) = "boutons_radio3"
        sTypeControleChampsEditable(10) = "boutons_radio3"
        sTypeControleChampsEditable(11) = "boutons_radio3"
        sTypeControleChampsEditable(12) = "boutons_radio3"
        sTypeControleChampsEditable(13) = "boutons_radio3"
        sTypeControleChampsEditable(14) = "boutons_radio3"
        sTypeControleChampsEditable(15) = "boutons_radio3"
        sTypeControleChampsEditable(16) = "boutons_radio3"
        sTypeControleChampsEditable(17) = "boutons_radio3"
        sTypeControleChampsEditable(18) = "boutons_radio3"
        sTypeControleChampsEditable(19) = "boutons_radio3"
        sTypeControleChampsEditable(20) = "boutons_radio3"
        sTypeControleChampsEditable(21) = "boutons_radio3"
        sTypeControleChampsEditable(22) = "boutons_radio3"
        sTypeControleChampsEditable(23) = "boutons_radio3"
        sTypeControleChampsEditable(24) = "boutons_radio3"
        sTypeControleChampsEditable(25) = "boutons_radio3"
        sTypeControleChampsEditable(26) = "boutons_radio3"
        sTypeControleChampsEditable(27) = "boutons_radio3"
        sTypeControleChampsEditable(28) = "boutons_radio3"
        sTypeControleChampsEditable(29) = "boutons_radio3"
        sTypeControleChampsEditable(30) = "case_texte"
        sTypeControleChampsEditable(31) = "case_texte"
        sTypeControleChampsEditable(32) = "case_a_cocher"
        sTypeControleChampsEditable(33) = "boutons_radio3"

        ''''''''''''''''''''''''''''''''''''''''''''
        'Listes des RadioButtons et valeurs valides
        ''''''''''''''''''''''''''''''''''''''''''''
        'Combien y a-t-il de groupes de (plus d'une) ligne
        'dans lesquels on doit avoir des options "exclusives"
        ReDim sListeGroupeOptions(NB_GroupeOptions - 1, 2)
        ' Makes one row per option-type field. ik counts only the option fields, and here they are
        ' 0 to 29 plus 33, which gives 31 rows. That count must equal NB_GroupeOptions, otherwise
        ' the array bound set just above is wrong.
        ik = 0
        ' The upper bound 33 is written out rather than taken from NB_ChampsEditable, so it must
        ' be changed by hand when fields are added.
        For id = 0 To 33
            If sTypeChampsEditable(id) Like "option*" Then
                ' Characters 7 and 8 of the type code hold the choice count. For example,
                ' Mid("option3", 7, 2) gives "3", and Val turns it into 3.
                sListeGroupeOptions(ik, 1) = Val(Mid(sTypeChampsEditable(id), 7, 2)).ToString 'LE NOMBRE D'OPTIONS DANS LE GROUPE
                sListeGroupeOptions(ik, 2) = "GroupBox" & id.ToString 'LE NO DU GROUPBOX CORRESPONDANT
                ik = ik + 1
            End If
        Next
        'Combien de RadioButtons sous contrôle en tout
        NB_TotalRadioButtonsFeuille = 0
        For id = 0 To NB_GroupeOptions - 1
            NB_TotalRadioButtonsFeuille = NB_TotalRadioButtonsFeuille + CInt(sListeGroupeOptions(id, 1))
        Next
        'Quels sont-les RadioButtons dans chaque groupe
        ReDim sListeRadioButtons(NB_TotalRadioButtonsFeuille - 1, 2)
        Dim cpt As Integer = 0
        For id = 0 To NB_GroupeOptions - 1
            ' NBZ is this group's choice count. Assigning the string from the array to an Integer
            ' relies on VB's implicit conversion.
            NBZ = sListeGroupeOptions(id, 1)
            'parcourir les RadioButtons un par un
            For ik = 0 To NBZ - 1
                ' The group number is read back from the GroupBox name. "GroupBox" has 8
                ' characters, so Mid(…, 9, 2) of "GroupBox33" gives "33". Column 0 is the group
                ' number, column 1 is the button's 1-based position within the group, and column 2
                ' is filled just below.
                sListeRadioButtons(cpt, 0) = Val(Mid(sListeGroupeOptions(id, 2), 9, 2)).ToString
                sListeRadioButtons(cpt, 1) = (ik + 1).ToString
                cpt = cpt + 1
            Next
        Next
        'Que doivent afficher les RadioButtons
        sListeRadioButtons(0, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(1, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(2, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(3, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(4, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(5, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(6, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(7, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(8, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(9, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(10, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(11, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(12, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(13, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(14, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(15, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(16, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(17, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(18, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(19, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(20, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(21, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(22, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(23, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(24, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(25, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(26, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(27, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(28, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(29, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(30, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(31, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(32, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(33, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(34, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(35, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(36, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(37, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(38, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(39, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(40, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(41, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(42, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(43, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(44, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(45, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(46, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(47, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(48, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(49, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(50, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(51, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(52, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(53, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(54, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(55, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(56, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(57, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(58, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(59, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(60, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(61, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(62, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(63, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(64, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(65, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(66, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(67, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(68, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(69, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(70, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(71, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(72, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(73, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(74, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(75, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(76, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(77, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(78, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(79, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(80, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(81, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(82, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(83, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(84, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(85, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(86, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(87, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(88, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(89, 2) = ml_string(233, "Contrôle total")
        sListeRadioButtons(90, 2) = ml_string(231, "Accès refusé")
        sListeRadioButtons(91, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(92, 2) = ml_string(233, "Contrôle total")

        '2.07 On remplit de nouveau les variables de contrôle
        ' pour mettre à jour les contenus des GroupBoxes.
        FillListeControles()

        '1.93 Charger les données selon l'action
        LoadDataFeuille()

        '2.07 Remplir le contenu des RadioButtons
        FillLblRadButt()
    End Sub

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Sends the first description box, the field arrays, the current action and the control
        ' lists to SetFocusControle each time the form becomes active.
        Call SetFocusControle(Txt_Feuille30, NB_ChampsEditable, sChampsEditable, _
            sTypeControleChampsEditable, gActionEnCours, _
            CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    '2.07
    Sub FillLblRadButt()
        Dim i As Integer
        Dim j As Integer

        Dim Ctl As Control

        For Each Ctl In GroupBoxes

            If Ctl.Name Like "GroupBox*" Then
                ' Only the two characters after "GroupBox" are read, so group numbers above 99
                ' could not be told apart.
                j = Val(Mid(Ctl.Name, 9, 2))
                For Each RadButt As Control In Ctl.Controls

                    ' The pattern needs an underscore right after the number. Because of that,
                    ' with j = 1 it accepts RadioButton1_3 but not RadioButton12_1.
                    If RadButt.Name Like "RadioButton" & j.ToString & "_*" Then

                        'TROUVER LE NO DU RADIOBUTTON
                        For i = 0 To NB_TotalRadioButtonsFeuille - 1
                            ' Column 0 is a string compared with the Integer j, and VB converts
                            ' the types implicitly. The whole table is searched for every button,
                            ' which means 93 rows per button.
                            If RadButt.Name = "RadioButton" & j.ToString & "_" & sListeRadioButtons(i, 1) And _
                                sListeRadioButtons(i, 0) = j Then
                                RadButt.Text = sListeRadioButtons(i, 2)
                            End If
                        Next i
                    End If
                Next
            End If
        Next
    End Sub

    '2.07 On remplit de nouveau les variables de contrôle
    ' pour mettre à jour les contenus des GroupBoxes.
    Sub FillListeControles()
        Dim CtlTab, Ctl1, Ctl2 As Control
        ' The lists are cleared first because Load calls this method twice. Without the clear,
        ' every control would be listed twice, and the lookups that match by name would visit
        ' duplicates.
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()

        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()


        ' Ctl is a class-level field, not a local variable, so this loop and the one over
        ' GroupBoxes overwrite the same variable one after the other.
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(Ctl)
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(Ctl)
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
                BoitesImage.Add(Ctl)
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(Ctl)
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(Ctl)
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

        'GroupBoxes in Contrôle Tab
        For Each CtlTab In Me.Controls
            ' Only controls exactly two levels below a TabControl are examined. A control nested
            ' deeper, such as inside a panel on a tab page, is left out.
            If CtlTab.Name Like "TabControl*" Then
                For Each Ctl1 In CtlTab.Controls
                    If Ctl1.Name Like "TabPage*" Then
                        For Each Ctl2 In Ctl1.Controls
                            If TypeOf Ctl2 Is TextBox And Ctl2.Name Like "Txt_Feuille*" Then
                                CasesTexte.Add(Ctl2)
                            ElseIf TypeOf Ctl2 Is CheckBox And Ctl2.Name Like "ChkBox*" Then
                                CasesACocher.Add(Ctl2)
                            ElseIf TypeOf Ctl2 Is PictureBox And Ctl2.Name Like "PictureBox*" Then
                                BoitesImage.Add(Ctl2)
                            ElseIf TypeOf Ctl2 Is DateTimePicker And Ctl2.Name Like "DateTimePicker*" Then
                                DateTimePicks.Add(Ctl2)
                            ElseIf TypeOf Ctl2 Is GroupBox And Ctl2.Name Like "GroupBox*" Then
                                GroupBoxes.Add(Ctl2)
                            ElseIf TypeOf Ctl2 Is ComboBox And Ctl2.Name Like "ComboBox*" Then
                                ComboBoxes.Add(Ctl2)
                            End If
                        Next
                    End If
                Next
            End If
        Next

        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                ' Buttons are taken only from inside collected group boxes. LoadDataFeuille and
                ' FillLblRadButt therefore never see a radio button placed anywhere else.
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Puts the field values into the controls. In modification mode it reads one row and gives
    ''' each field id its reader column id, so the query's column order must follow sChampsEditable.
    ''' In add mode it applies sValAjoutParDefautChampsEditable. Any other action leaves the
    ''' controls untouched.
    ''' </summary>
    Public Sub LoadDataFeuille()
        Dim id As Integer
        Dim ComboId As Integer
        Dim CtlFoc As Boolean
        Dim radio_index As Integer
        If gActionEnCours = gModif Then
            '1. on remplit les variables de formulaire
            LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_NiveauxAcces.NoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)

            ' If no row comes back, every control keeps its designer state and no field receives
            ' focus.
            If Not FBReader.Read() Then Exit Sub
            'MODIF ML. MLAjoute
            For id = 0 To NB_ChampsEditable - 1
                ' The field whose column name equals gChampsAModifier gets focus. For a text box
                ' its whole text is also selected.
                If sChampsEditable(id) = gChampsAModifier Then
                    CtlFoc = True
                Else
                    CtlFoc = False
                End If
                ' Case texte
                If sTypeControleChampsEditable(id) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & id.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(id), FBReader, id, "")
                            If CtlFoc = True Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If
                ' DateTimePicker
                If sTypeControleChampsEditable(id) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & id.ToString Then
                            ' A value formatted as "NULL" shows today's date with the picker
                            ' unchecked. Any other value is put into the picker and checks it when
                            ' a checkbox is shown.
                            If FormatChampsDBase(sTypeChampsEditable(id), FBReader, id, "") = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(id), FBReader, id, "")
                                If DateTimePick.ShowCheckBox = True Then DateTimePick.Checked = True
                            End If
                            Select Case sTypeChampsEditable(id)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    ' The "heure" type uses the locale's time format with ":ss"
                                    ' removed, so only hours and minutes appear.
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If CtlFoc = True Then DateTimePick.Focus()
                            Exit For
                        End If
                    Next
                End If
                ' Case à cocher
                If sTypeControleChampsEditable(id) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & id.ToString Then
                            ' Only a stored 1 checks the box, and any other number leaves it
                            ' unchecked. CInt cannot convert a database NULL, so this column has
                            ' to hold a number.
                            If CInt(FBReader.GetValue(id)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If
                ' RadioBoutons
                If sTypeControleChampsEditable(id) Like "boutons_radio*" Then
                    ' The stored number becomes the button suffix. For example, 3 in naVE_Pneus
                    ' (field 21) checks RadioButton21_3. Checking one button clears the others in
                    ' the same GroupBox. If no button has that suffix, none is checked by this
                    ' loop.
                    radio_index = FBReader.GetValue(id)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & id.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & id.ToString & "_" & radio_index.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If
                ' Boîtes image
                If sTypeControleChampsEditable(id) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & id.ToString Then
                            Try
                                ' The column holds an image file path. If the file is missing or
                                ' unreadable, the image is cleared and no error is shown.
                                PicBox.Image = Image.FromFile(FBReader.GetString(id))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If
                ' ComboBoxes
                If sTypeControleChampsEditable(id) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & id.ToString Then
                            For ComboId = 0 To ComboBox.Items.Count - 1
                                ' Every item must be a ValueDescriptionPair for DirectCast to
                                ' succeed. The first item whose Value equals the stored number is
                                ' selected, and if none matches, the selection is left as it was.
                                If CInt(FBReader.GetValue(id)) = CInt(DirectCast(ComboBox.Items(ComboId), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = ComboId
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        ElseIf gActionEnCours = gAjout Then
            For id = 0 To NB_ChampsEditable - 1
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & id.ToString Then
                        ' Both text fields default to an empty string, so a new record starts with
                        ' a blank description and note.
                        Txt.Text = sValAjoutParDefautChampsEditable(id)
                    End If
                Next

                For Each DateTimePick In DateTimePicks
                    ' Initialiser le format des DateTimePicker quand le VBCode est trop rapide
                    If DateTimePick.Name = "DateTimePicker" & id.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        Select Case sTypeChampsEditable(Mid(DateTimePick.Name, 15, 2))
                            Case "date"
                                DateTimePick.Format = DateTimePickerFormat.Short
                            Case "heure"
                                DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                DateTimePick.Format = DateTimePickerFormat.Custom
                            Case "heure:ss"
                                DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If
                    If DateTimePick.Name = "DateTimePicker" & id.ToString Then
                        ' A default of "NULL" shows an unchecked checkbox on the picker. Any other
                        ' default must be a string that CDate can convert.
                        If sValAjoutParDefautChampsEditable(id) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = CDate(sValAjoutParDefautChampsEditable(id))
                        End If
                    End If
                Next

                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & id.ToString Then
                        ' The string default is compared numerically: "0" leaves the box unchecked
                        ' and any other number checks it. Field 32's default "0" starts the
                        ' no-deletion flag cleared.
                        If sValAjoutParDefautChampsEditable(id) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next

                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & id.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & id.ToString Then
                        ' radio_index is the field id again, read from characters 9 and 10 of the
                        ' GroupBox name.
                        radio_index = Mid(GroupBox.Name, 9, 2)
                        For Each RadButt In BoutonsRadio
                            ' Most defaults are "0", so the button searched for is
                            ' RadioButton{id}_0. For field 15 the default "2" makes it
                            ' RadioButton15_2.
                            If RadButt.Name = "RadioButton" & radio_index.ToString & "_" & sValAjoutParDefautChampsEditable(id) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next
            Next
        End If
        'FIN DE MODIF ML. MLAjoute
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Close disposes a form shown modelessly but only hides one opened with ShowDialog. The
        ' explicit Dispose releases the form in both cases.
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Inserts a new row built from the controls and returns the SQL text. It then reads the
    ''' largest naNoSeq in the table into NouvNoSeq, which Enregistrer passes on to refresh the
    ''' grid.
    ''' </summary>
    Public Function RetQueryINSERTINTO() As String

        Dim Terminaison As String
        Dim Valeurs As String
        Dim QueryINSERT As String
        Dim ChampSpec As String

        Terminaison = ""
        ChampSpec = ""

        ' The helper receives the form itself and the field type arrays, and it builds the VALUES
        ' list from the current control contents.
        Valeurs = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        '1.85 On construit la liste des champs spéciaux qui
        'ne sont pas des cases à cocher

        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            ChampSpec = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            ChampSpec = ""
        End If

        ' The result has the form INSERT INTO NIVEAUXACCES (<editable columns>) VALUES(<values>).
        ' The column list and the value list are both driven by NB_ChampsEditable and the same
        ' type array, so they line up field by field.
        QueryINSERT = "INSERT INTO " & sTable & " (" & _
        RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) + _
        ChampSpec & ") VALUES(" & Valeurs & Terminaison + ")"
        ' Exécuter requête
        ExecuteQuery(QueryINSERT)
        ' Déterminer le nouvel ID pour enregistrer en mode Ajout
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTable, Nothing)
        ' The reader is advanced to its single row before column 0 is read.
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)

        RetQueryINSERTINTO = QueryINSERT
    End Function

    ''' <summary>
    ''' Writes the control contents back to the row identified by gNoSeqEnCours and returns the SQL
    ''' text. For example, a key of 12 gives UPDATE NIVEAUXACCES SET … WHERE naNoSeq = 12.
    ''' </summary>
    Public Function RetQueryUPDATE() As String
        Dim ListeValeurs As String
        Dim QueryUPDATE As String

        ListeValeurs = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        QueryUPDATE = "UPDATE " & sTable & " SET " & _
            ListeValeurs & " WHERE " & sChampsRef & " = " & (gNoSeqEnCours.ToString)

        ExecuteQuery(QueryUPDATE)

        RetQueryUPDATE = QueryUPDATE
    End Function
    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub
    Public Sub Enregistrer()
        ' Adding passes the new key NouvNoSeq to RefreshGrid, while modifying passes 0 and True as
        ' the second argument. With any other action nothing is written and the form just closes.
        If gActionEnCours = gAjout Then
            'Exécute SQL Insert et détermine nouveau ID
            RetQueryINSERTINTO()
            Frm_NiveauxAcces.RefreshGrid(True, False, False, False, 0, NouvNoSeq)
        ElseIf gActionEnCours = gModif Then
            RetQueryUPDATE()
            Frm_NiveauxAcces.RefreshGrid(True, True, False, False, 0, 0)
        End If
        ' The form closes and is disposed after every save. Any code that runs after Enregistrer
        ' returns is working with a disposed form.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Txt_Feuille0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille30.KeyPress
        ' Enter in Txt_Feuille30 saves the whole record and closes the form, just like the Save
        ' button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            '2.0 forcer validation avant enregistrement pour ne pas
            'causer problèmes de compatibilité future
            Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille31.KeyPress
        ' Enter in Txt_Feuille31 triggers the same save and close as the description box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            '2.0 forcer validation avant enregistrement pour ne pas
            'causer problèmes de compatibilité future
            Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille0_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille30.Validated
        ' After the description passes validation, its text is reformatted according to its field
        ' type, which is "texte".
        FormatString(Txt_Feuille30, sTypeChampsEditable(30))
    End Sub

    Private Sub Txt_Feuille1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille31.Validated
        ' The note box gets the same type-based reformatting after validation.
        FormatString(Txt_Feuille31, sTypeChampsEditable(31))
    End Sub

    Private Sub GroupBox10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox10.Enter
    End Sub

    Private Sub GroupBox7_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox7.Enter
    End Sub

    Private Sub GroupBox13_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox13.Enter
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox14.Enter
    End Sub

    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14_1.CheckedChanged
    End Sub

    Private Sub ml_UpdateControls()
    End Sub

    Private Sub Frm_NiveauxAccesAjoutModif_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Pairs with the AddHandler in New. Removing the handler here means the language-change
        ' event no longer calls into this form once it is disposed.
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
        FeuilleAppelante.Dispose() ' its LanguageChanged handler is released with it
    End Sub

    ''' <summary>
    ''' A Frm_NiveauxAcces instance is created along with each instance of this form and disposed in
    ''' the Disposed handler.
    ''' </summary>
    Dim FeuilleAppelante As New Frm_NiveauxAcces
    ''' <summary>
    ''' Set by RetQueryINSERTINTO to the key read after the insert, and read by Enregistrer for the
    ''' grid refresh.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls

    End Sub
    '1.81 Compteurs de contrôles
    Public Const NB_ChampsEditable As Integer = 34
    ''' <summary>
    ''' These parallel arrays share the field number as their index and are all sized in Load.
    ''' </summary>
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    ''' <summary>
    ''' Passed to the INSERT and UPDATE helpers together with the type array. Load never fills it.
    ''' </summary>
    Public sValEnCoursChampsEditable() As String

    ' Valeurs prédéfinies
    Public sValAjoutParDefautChampsEditable() As String

    'Pour champs spéciaux
    Public Const NB_ChampsSpeciaux As Integer = 0
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String

    'Pour ComboBox
    Public NB_ComboBox As Integer = 0
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String

    ' Liste des groupeboxes d'options
    Public Const NB_GroupeOptions As Integer = 31
    ''' <summary>
    ''' Computed in Load as the total of all groups' choice counts, which is 93 here. It bounds both
    ''' the array size and the caption search in FillLblRadButt.
    ''' </summary>
    Dim NB_TotalRadioButtonsFeuille As Integer
    ''' <summary>
    ''' Column 0 actually holds the group number, column 1 the button's position in its group (1 to
    ''' 3), and column 2 the caption.
    ''' </summary>
    Public sListeRadioButtons(,) As String 'le nom du radio button, le groupe, le texte
    ''' <summary>
    ''' Column 0 of each row is never filled. Only columns 1 and 2 are used.
    ''' </summary>
    Public sListeGroupeOptions(,) As String 'le nombre d'options, le nom du groupbox

    ''' <summary>
    ''' The table and its key column are used to build every SELECT, INSERT and UPDATE on this form.
    ''' </summary>
    Public sTable As String = "NIVEAUXACCES"
    Public sChampsRef As String = "naNoSeq"

    ''' <summary>
    ''' A single reader serves both the record load in LoadDataFeuille and the MAX(naNoSeq) query
    ''' after an insert.
    ''' </summary>
    Private FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand

    ''' <summary>
    ''' Filled by FillListeControles. These lists are the only place LoadDataFeuille and
    ''' FillLblRadButt look for controls.
    ''' </summary>
    Public CasesTexte As New List(Of TextBox)
    Public CasesACocher As New List(Of CheckBox)
    Public BoitesImage As New List(Of PictureBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton)

    ''' <summary>
    ''' These class-level variables serve as loop variables in several methods. Any loop that uses
    ''' one overwrites the value another method left in it.
    ''' </summary>
    Dim Ctl As Control, Txt As TextBox, Chk As CheckBox
    Dim PicBox As PictureBox, DateTimePick As DateTimePicker
    ''' <summary>
    ''' Holds the group boxes whose numbered radio buttons make up the permission choices, and
    ''' FillLblRadButt iterates over it.
    ''' </summary>
    Public GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Dim RadButt As RadioButton, GroupBox As GroupBox
    ''' <summary>
    ''' Stays empty on this form because no field has the "combobox" control kind.
    ''' </summary>
    Public ComboBoxes As New List(Of ComboBox)
    Dim ComboBox As ComboBox


    Private Sub RadioButton31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton29_3.CheckedChanged

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1_3.CheckedChanged

    End Sub
End Class
