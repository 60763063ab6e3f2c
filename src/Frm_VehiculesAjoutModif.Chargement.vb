Partial Public Class Frm_VehiculesAjoutModif
    Inherits System.Windows.Forms.Form

#Region "Declaration des variables"

    ' <group box>
    ' </group box>

    '<declarations n-a-placer-en-globale-si-modif-modele>
#End Region

    ''' <summary>
    ''' A form receives KeyPress for keys typed in its child controls only when KeyPreview is True.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Enter is 13, so this matches a carriage return.
        If (e.KeyChar = Chr(Keys.Enter)) Then
            Call Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' sender is typed Object, so .backcolor is late-bound and needs Option Strict Off. A new text
    ''' box must be added to both this list and the Leave list, or it keeps the highlight after
    ''' losing focus.
    ''' </summary>
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Txt_Feuille0.Enter, Txt_Feuille2.Enter, Txt_Feuille3.Enter, Txt_Feuille4.Enter, Txt_Feuille5.Enter, _
    Txt_Feuille7.Enter, Txt_Feuille8.Enter, Txt_Feuille9.Enter, Txt_Feuille10.Enter, _
    Txt_Feuille12.Enter, Txt_Feuille13.Enter, Txt_Feuille14.Enter, Txt_Feuille15.Enter, _
    Txt_Feuille19.Enter, Txt_Feuille20.Enter, Txt_Feuille21.Enter, _
    Txt_Feuille23.Enter, Txt_Feuille26.Enter, Txt_Feuille27.Enter, _
    Txt_Feuille31.Enter, Txt_Feuille35.Enter, Txt_Feuille36.Enter, Txt_Feuille37.Enter, _
    Txt_Feuille38.Enter, Txt_Feuille43.Enter, Txt_Feuille44.Enter, _
    Txt_Feuille46.Enter, Txt_Feuille47.Enter, Txt_Feuille50.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Txt_Feuille0.Leave, Txt_Feuille2.Leave, Txt_Feuille3.Leave, Txt_Feuille4.Leave, Txt_Feuille5.Leave, _
    Txt_Feuille7.Leave, Txt_Feuille8.Leave, Txt_Feuille9.Leave, Txt_Feuille10.Leave, _
    Txt_Feuille12.Leave, Txt_Feuille13.Leave, Txt_Feuille14.Leave, Txt_Feuille15.Leave, _
    Txt_Feuille19.Leave, Txt_Feuille20.Leave, Txt_Feuille21.Leave, _
    Txt_Feuille23.Leave, Txt_Feuille26.Leave, Txt_Feuille27.Leave, _
    Txt_Feuille31.Leave, Txt_Feuille35.Leave, Txt_Feuille36.Leave, Txt_Feuille37.Leave, _
    Txt_Feuille38.Leave, Txt_Feuille43.Leave, Txt_Feuille44.Leave, _
    Txt_Feuille46.Leave, Txt_Feuille47.Leave, Txt_Feuille50.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_GabaritAjoutModif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, j As Integer, sSqlComboBox As String = ""

        'Declaration des tableaux() songitudinaux: tous la longuer du NBre de controles editables du formulaire (=NB_Champ - Numero_Auto)
        ReDim sChampsEditable(0 To NB_ChampsEditable - 1)
        ' ReDim without Preserve runs on every load and clears anything left from a previous load.
        ReDim sTypeChampsEditable(0 To NB_ChampsEditable - 1)
        ReDim sTypeControleChampsEditable(0 To NB_ChampsEditable - 1)
        ReDim sValEnCoursChampsEditable(0 To NB_ChampsEditable - 1)
        ReDim sValAjoutParDefautChampsEditable(0 To NB_ChampsEditable - 1)

        'Declaration des Champs SPECIAUX = Non affiches dans le formulaire mais ajoutes automatiquement s'ils sont dans la table
        ReDim sNomChampsSpeciaux(0 To -1)  'Resizing: Efface les valeurs déjà assignées, met la limite supérieure a -1. = Tableau vide (sinon vide on ne sait pas ou on est et il faudrait utiliser le ubound)
        ReDim sValChampsSpeciaux(0 To -1)
        ReDim sTypeChampsSpeciaux(0 To -1)

        'Combobox: 
        ReDim sTableComboBox(0 To NB_ComboBox - 1, 0 To 1) 'Associe le nom de table a chaque combobox pour le remplir (ne charge pas les choix inactifs deja selectionnes)
        ' Row j of sTableComboBox and row j of sChampsComboBox describe the same combo. With
        ' NB_ComboBox at 0 both arrays are empty and the fill block is skipped.
        ReDim sChampsComboBox(0 To NB_ComboBox - 1, 0 To 1) 'Associe les champs de chaque table que l'on charge dans le combobox (champs description et champs index)

        'Appel de fonction pour avoir les index des combobox 
        Call FillListeControles() 'Combobox

        Me.Text = MLString.ml_string(1388, "Ajout/modification de véhicule")

        'CHAMPS: Tous les champs a editer dans l'enregistrement #tabDesSchema, verifier le nbre dans la tabAvancee: VOIR NB_ChampsEditable=(ex:Champs email) 
        sChampsEditable(0) = "veNumero2"
        sChampsEditable(1) = "veNoSF_TypeVehicule"
        sChampsEditable(2) = "veFabricant"
        sChampsEditable(3) = "veModele"
        sChampsEditable(4) = "veAnneeFabrication"
        sChampsEditable(5) = "veImmatriculation"
        sChampsEditable(6) = "veImmatrDateRenouvellement"
        sChampsEditable(7) = "veNoSerie"
        sChampsEditable(8) = "veCouleur"
        sChampsEditable(9) = "veUSER1"
        sChampsEditable(10) = "veUSER2"
        sChampsEditable(11) = "veNoSF_Departement"
        sChampsEditable(12) = "veAssureur"
        sChampsEditable(13) = "veCIEAssurance"
        sChampsEditable(14) = "veRefAssurance"
        sChampsEditable(15) = "veNoteAssurance"
        sChampsEditable(16) = "veDateAssurance"
        sChampsEditable(17) = "veDateExpireAssurance"
        sChampsEditable(18) = "veNoSF_Carburant"
        sChampsEditable(19) = "vePhoto1"
        sChampsEditable(20) = "veNoteAchat"
        sChampsEditable(21) = "veNote"
        sChampsEditable(22) = "veInactif"
        sChampsEditable(23) = "veTauxHoraireFacturation"

        sChampsEditable(24) = "veLectureOdometreEn"
        sChampsEditable(25) = "veDateAchat"
        sChampsEditable(26) = "veCoutAchat"
        sChampsEditable(27) = "veOdoAchat"
        sChampsEditable(28) = "veDateFinGarantie"
        sChampsEditable(29) = "veNoFournisseur"

        sChampsEditable(30) = "veAchatLocation"
        sChampsEditable(31) = "veNbreJoursEntreTransactLoc"
        sChampsEditable(32) = "veAjoutAutoTransactLoc"
        sChampsEditable(33) = "veTransactLocAPartirDe"
        sChampsEditable(34) = "veTransactLocJusqua"
        sChampsEditable(35) = "veTransactLocMontantDefaut"
        sChampsEditable(36) = "veTransactLocRefDefaut"
        sChampsEditable(37) = "veTransactLocNoteDefaut"

        sChampsEditable(38) = "veVisiteTechnique"
        sChampsEditable(39) = "veDateVisiteTechnique"
        sChampsEditable(40) = "veDateExpireVisiteTechnique"
        sChampsEditable(41) = "veNoConducteurs"
        sChampsEditable(42) = "veNoGroupeVehicules"
        sChampsEditable(43) = "veNbreJourRappelInspection"
        sChampsEditable(44) = "veNbreJourRappelAssurance"


        ' Same column as index 19. Here it is bound to a "boite_image" control of type "image",
        ' while index 19 uses a "case_texte" of type "chemin_image".
        sChampsEditable(45) = "vePhoto1"

        sChampsEditable(46) = "vePermisRef"
        sChampsEditable(47) = "vePermisNote"
        sChampsEditable(48) = "vePermisDate"
        sChampsEditable(49) = "vePermisExpire"
        sChampsEditable(50) = "VENBREJOURRAPPELPERMIS"

        sChampsEditable(51) = "veCust1"
        sChampsEditable(52) = "veCust2"
        sChampsEditable(53) = "veCust3"
        sChampsEditable(54) = "veCust4"

        sChampsEditable(55) = "veUpdateOdoAutomatic"
        sChampsEditable(56) = "veUpdateOdoAutomaticVal"

        sChampsEditable(57) = "veCapaciteChargement"

        'VALEUR PAR DEFAUT: * Dimensionner tous les champs editables avec une valeur pas defaut (aucune valeur = "")
        sValAjoutParDefautChampsEditable(0) = ""
        sValAjoutParDefautChampsEditable(1) = "0"
        sValAjoutParDefautChampsEditable(2) = ""
        sValAjoutParDefautChampsEditable(3) = ""
        sValAjoutParDefautChampsEditable(4) = ""
        sValAjoutParDefautChampsEditable(5) = ""
        ' "NULL" is a marker string, not Nothing. It is the default for each date field that may
        ' stay empty.
        sValAjoutParDefautChampsEditable(6) = "NULL"
        sValAjoutParDefautChampsEditable(7) = ""
        sValAjoutParDefautChampsEditable(8) = ""
        sValAjoutParDefautChampsEditable(9) = ""
        sValAjoutParDefautChampsEditable(10) = ""

        sValAjoutParDefautChampsEditable(11) = "0"
        sValAjoutParDefautChampsEditable(12) = ""
        sValAjoutParDefautChampsEditable(13) = ""
        sValAjoutParDefautChampsEditable(14) = ""
        sValAjoutParDefautChampsEditable(15) = ""
        sValAjoutParDefautChampsEditable(16) = "NULL"
        sValAjoutParDefautChampsEditable(17) = "NULL"

        sValAjoutParDefautChampsEditable(18) = "0"
        sValAjoutParDefautChampsEditable(19) = ""
        sValAjoutParDefautChampsEditable(20) = ""
        sValAjoutParDefautChampsEditable(21) = ""
        sValAjoutParDefautChampsEditable(22) = "0"
        sValAjoutParDefautChampsEditable(23) = "0"

        sValAjoutParDefautChampsEditable(24) = "1"
        ' The purchase date defaults to today, formatted as text with the current culture at load
        ' time.
        sValAjoutParDefautChampsEditable(25) = System.DateTime.Today.ToString
        sValAjoutParDefautChampsEditable(26) = "0"
        sValAjoutParDefautChampsEditable(27) = "0"
        sValAjoutParDefautChampsEditable(28) = "NULL"
        sValAjoutParDefautChampsEditable(29) = "0"

        sValAjoutParDefautChampsEditable(30) = "1"
        sValAjoutParDefautChampsEditable(31) = "0"
        sValAjoutParDefautChampsEditable(32) = ""
        sValAjoutParDefautChampsEditable(33) = "NULL"
        sValAjoutParDefautChampsEditable(34) = "NULL"
        sValAjoutParDefautChampsEditable(35) = "0"
        sValAjoutParDefautChampsEditable(36) = ""
        sValAjoutParDefautChampsEditable(37) = ""

        sValAjoutParDefautChampsEditable(38) = ""
        sValAjoutParDefautChampsEditable(39) = "NULL"
        sValAjoutParDefautChampsEditable(40) = "NULL"
        sValAjoutParDefautChampsEditable(41) = "0"
        sValAjoutParDefautChampsEditable(42) = "0"
        ' Converted to a string when the form loads. The three reminder-day fields (43, 44 and 50)
        ' share this default.
        sValAjoutParDefautChampsEditable(43) = gNbreJourParDefautAvantRappel 'Modif mars 2011: Alerter quand la valeur du service est supérieur au nbre de jours pour un renouvellement (= inspection)
        sValAjoutParDefautChampsEditable(44) = gNbreJourParDefautAvantRappel

        sValAjoutParDefautChampsEditable(45) = ""

        sValAjoutParDefautChampsEditable(46) = "" 'vePermisRef"
        sValAjoutParDefautChampsEditable(47) = "" '"vePermisNote"
        sValAjoutParDefautChampsEditable(48) = "NULL" '"vePermisDate"
        sValAjoutParDefautChampsEditable(49) = "NULL" '"vePermisExpire"
        sValAjoutParDefautChampsEditable(50) = gNbreJourParDefautAvantRappel 'VENBREJOURRAPPELPERMIS

        sValAjoutParDefautChampsEditable(51) = ""
        sValAjoutParDefautChampsEditable(52) = ""
        sValAjoutParDefautChampsEditable(53) = ""
        sValAjoutParDefautChampsEditable(54) = ""

        sValAjoutParDefautChampsEditable(55) = "0"
        sValAjoutParDefautChampsEditable(56) = "0"

        sValAjoutParDefautChampsEditable(57) = "0"

        'Types: * Redimensionner l'array du "sTypeChampsEditable" a la longeur du nombre de champs (0 to NB_Champs-1)
        sTypeChampsEditable(0) = "texte"
        sTypeChampsEditable(1) = "nombre0"
        sTypeChampsEditable(2) = "texte"
        sTypeChampsEditable(3) = "texte"
        sTypeChampsEditable(4) = "texte"
        sTypeChampsEditable(5) = "texte"
        sTypeChampsEditable(6) = "date"
        sTypeChampsEditable(7) = "texte"
        sTypeChampsEditable(8) = "texte"
        sTypeChampsEditable(9) = "texte"
        sTypeChampsEditable(10) = "texte"
        sTypeChampsEditable(11) = "nombre0"
        sTypeChampsEditable(12) = "texte"
        sTypeChampsEditable(13) = "texte"
        sTypeChampsEditable(14) = "texte"
        sTypeChampsEditable(15) = "texte"
        sTypeChampsEditable(16) = "date"
        sTypeChampsEditable(17) = "date"

        sTypeChampsEditable(18) = "nombre0"
        sTypeChampsEditable(19) = "chemin_image"
        sTypeChampsEditable(20) = "texte"
        sTypeChampsEditable(21) = "texte"
        sTypeChampsEditable(22) = "bool"
        sTypeChampsEditable(23) = "argent2"

        sTypeChampsEditable(24) = "nombre0"
        sTypeChampsEditable(25) = "date"
        sTypeChampsEditable(26) = "argent2"
        sTypeChampsEditable(27) = "nombre2" 'veOdoAchat : visibilité cachée du plateau (le plateau texte)
        sTypeChampsEditable(28) = "date"
        sTypeChampsEditable(29) = "nombre0"

        sTypeChampsEditable(30) = "option2"
        sTypeChampsEditable(31) = "nombre0"
        sTypeChampsEditable(32) = "option2"

        sTypeChampsEditable(33) = "date"
        sTypeChampsEditable(34) = "date"
        sTypeChampsEditable(35) = "argent2"
        sTypeChampsEditable(36) = "texte"
        sTypeChampsEditable(37) = "texte"

        sTypeChampsEditable(38) = "texte"
        sTypeChampsEditable(39) = "date"
        sTypeChampsEditable(40) = "date"
        sTypeChampsEditable(41) = "nombre0" 'Conducteur
        sTypeChampsEditable(42) = "nombre0" 'Groupe de véhicules

        sTypeChampsEditable(43) = "nombre0" 'Inspection/Permis
        sTypeChampsEditable(44) = "nombre0" 'Assurance

        sTypeChampsEditable(45) = "image"

        sTypeChampsEditable(46) = "texte" 'vePermisRef"
        sTypeChampsEditable(47) = "texte" '"vePermisNote"
        sTypeChampsEditable(48) = "date" '"vePermisDate"
        sTypeChampsEditable(49) = "date" '"vePermisExpire"
        sTypeChampsEditable(50) = "nombre0" 'VENBREJOURRAPPELPERMIS


        sTypeChampsEditable(51) = "texte"
        sTypeChampsEditable(52) = "texte"
        sTypeChampsEditable(53) = "texte"
        sTypeChampsEditable(54) = "texte"

        sTypeChampsEditable(55) = "bool"
        sTypeChampsEditable(56) = "nombre0"

        sTypeChampsEditable(57) = "nombre0"

        'CONTROLE DU CHAMPS (= champ du solid qqpart dans pagcontrol1) 
        'Doit correspondre a l'ordre PHYSIQUE de creation des controles dans toutes les pages
        sTypeControleChampsEditable(0) = "case_texte"
        sTypeControleChampsEditable(1) = "combobox"
        sTypeControleChampsEditable(2) = "case_texte"
        sTypeControleChampsEditable(3) = "case_texte"
        sTypeControleChampsEditable(4) = "case_texte"
        sTypeControleChampsEditable(5) = "case_texte"
        sTypeControleChampsEditable(6) = "datetime_picker"
        sTypeControleChampsEditable(7) = "case_texte"
        sTypeControleChampsEditable(8) = "case_texte"
        sTypeControleChampsEditable(9) = "case_texte"
        sTypeControleChampsEditable(10) = "case_texte"
        sTypeControleChampsEditable(11) = "combobox"
        sTypeControleChampsEditable(12) = "case_texte"
        sTypeControleChampsEditable(13) = "case_texte"
        sTypeControleChampsEditable(14) = "case_texte"
        sTypeControleChampsEditable(15) = "case_texte"
        sTypeControleChampsEditable(16) = "datetime_picker"
        sTypeControleChampsEditable(17) = "datetime_picker"
        sTypeControleChampsEditable(18) = "combobox"
        sTypeControleChampsEditable(19) = "case_texte"
        sTypeControleChampsEditable(20) = "case_texte"
        sTypeControleChampsEditable(21) = "case_texte"
        sTypeControleChampsEditable(22) = "case_a_cocher"
        sTypeControleChampsEditable(23) = "case_texte"

        sTypeControleChampsEditable(24) = "combobox"
        sTypeControleChampsEditable(25) = "datetime_picker"
        sTypeControleChampsEditable(26) = "case_texte"
        sTypeControleChampsEditable(27) = "case_texte"
        sTypeControleChampsEditable(28) = "datetime_picker"
        sTypeControleChampsEditable(29) = "combobox"

        sTypeControleChampsEditable(30) = "boutons_radio2"
        sTypeControleChampsEditable(31) = "case_texte"
        sTypeControleChampsEditable(32) = "boutons_radio2"

        sTypeControleChampsEditable(33) = "datetime_picker"
        sTypeControleChampsEditable(34) = "datetime_picker"
        sTypeControleChampsEditable(35) = "case_texte"
        sTypeControleChampsEditable(36) = "case_texte"
        sTypeControleChampsEditable(37) = "case_texte"

        sTypeControleChampsEditable(38) = "case_texte"
        sTypeControleChampsEditable(39) = "datetime_picker"
        sTypeControleChampsEditable(40) = "datetime_picker"
        sTypeControleChampsEditable(41) = "combobox" 'Conducteur
        sTypeControleChampsEditable(42) = "combobox" 'Groupe de véhicules
        sTypeControleChampsEditable(43) = "case_texte" 'rappel inspection
        sTypeControleChampsEditable(44) = "case_texte" 'rappel assurance

        sTypeControleChampsEditable(45) = "boite_image"

        sTypeControleChampsEditable(46) = "case_texte" 'vePermisRef
        sTypeControleChampsEditable(47) = "case_texte" '"vePermisNote"
        sTypeControleChampsEditable(48) = "datetime_picker" '"vePermisDate"
        sTypeControleChampsEditable(49) = "datetime_picker"  '"vePermisExpire"
        sTypeControleChampsEditable(50) = "case_texte"

        sTypeControleChampsEditable(51) = "case_texte"
        sTypeControleChampsEditable(52) = "case_texte"
        sTypeControleChampsEditable(53) = "case_texte"
        sTypeControleChampsEditable(54) = "case_texte"


        sTypeControleChampsEditable(55) = "case_a_cocher"
        sTypeControleChampsEditable(56) = "case_texte"
        sTypeControleChampsEditable(57) = "case_texte"


        LblAff_Feuille9.Text = gsLabelUserFieldVE1 & " :"
        LblAff_Feuille10.Text = gsLabelUserFieldVE2 & " :"
        'Principe de toujours utiliser un dimension variable pour tous les controles textes et autres correspondant 
        'au sChampsEditable (a mettre dans la CONSTANTE de base de donnees correspondante): ATENTION, CONGRüENCE 1 ET 1
        'Les sChampsSpeciaux sont gérés automatiquement par la function EnregisterFormulaire() et non dans cette sub(event)

        'ComboBox: *Remplissage automatique
        'Dimensionner *feuille.NB_ComboBox avec le nombre de combobox a remplir
        If NB_ComboBox > 0 Then
            'ComboBox: 1) Remplir la ListeComboBox avec: no.combobox, nom.de.combobox (voir remplissage), 
            'ATTENTION AU NUMERO DE LA COMBO POUR: *sChampsComboBox 
            sTableComboBox(0, 0) = "SF_TypeVehicule"          'Choix No 1 contenu dans la combobox
            ' The fill loop matches on sChampsComboBox(j, 1), not on this column. Both must hold
            ' the same field index, here 1 (veNoSF_TypeVehicule).
            sTableComboBox(0, 1) = 1           'Num de la combobox correspondant dans la boucle (0 a "NB_Champs_Editables-1"+4 champs a part (last update & recap odo)). 
            sTableComboBox(1, 0) = "SF_Departement"
            sTableComboBox(1, 1) = 11
            sTableComboBox(2, 0) = "SF_Carburant"
            sTableComboBox(2, 1) = 18
            sTableComboBox(3, 0) = "SF_LectureOdometreEn"
            sTableComboBox(3, 1) = 24
            sTableComboBox(4, 0) = "Fournisseurs"
            sTableComboBox(4, 1) = 29
            sTableComboBox(5, 0) = "Conducteurs"
            sTableComboBox(5, 1) = 41
            sTableComboBox(6, 0) = "GroupeVehicules"
            sTableComboBox(6, 1) = 42

            'ComboBox: 2) 
            'Pas besoin de renseigner "HlpHasChampsComboBox(," car cet array identifie les champs dans les questions du solid!

            'ComboBox: 3) 
            'sSql1: Champs voulu (descr, no du  controle (ex: combobox2), 'c'  
            sChampsComboBox(0, 0) = "stvDescription, stvNoSeq"
            sChampsComboBox(0, 1) = 1
            sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq"
            sChampsComboBox(1, 1) = 11
            sChampsComboBox(2, 0) = "scaDescription, scaNoSeq"
            sChampsComboBox(2, 1) = 18
            sChampsComboBox(3, 0) = "sloDescription, sloNoSeq"
            sChampsComboBox(3, 1) = 24
            sChampsComboBox(4, 0) = "foNom, foNoSeq"
            sChampsComboBox(4, 1) = 29
            ' Column 0 is a display string built with the SQL || concatenation operator and
            ' aliased NomComplet. coNoSeq stays in position 1 as the key.
            sChampsComboBox(5, 0) = "(coNumero || ' - ' || UPPER(COALESCE(coNom, '')) || ', ' || COALESCE(coPrenom, '')) AS NomComplet, coNoSeq"
            sChampsComboBox(5, 1) = 41
            sChampsComboBox(6, 0) = "gvCode, gvNoSeq"
            sChampsComboBox(6, 1) = 42

            'Remplir toute les combobox un a la fois (boucle d'initialisation)
            For i = 0 To 57
                ' The bound 57 above is NB_ChampsEditable - 1 written out, so change both
                ' together.
                If sTypeControleChampsEditable(i) = "combobox" Then
                    ' ComboBoxes must already hold the combo controls here, and the only call
                    ' before this loop is FillListeControles. Each control is matched by the name
                    ' "ComboBox" plus the field index, e.g. "ComboBox41" for veNoConducteurs.
                    For Each ComboBox In ComboBoxes
                        'A partir du tableau des comboboxes: 
                        'Pour chaque combobox du tableau, (selon son name) soit chaque combobox avec son index respectif dans le tableau de combobox
                        If ComboBox.Name = "ComboBox" & i.ToString Then
                            ' Cleared first so that loading again does not duplicate entries.
                            ComboBox.Items.Clear()

                            'Construire le sSql1 qui va remplir la combo correspondante
                            For j = 0 To NB_ComboBox - 1
                                ' sChampsComboBox stores the field index as text, so this
                                ' comparison relies on implicit conversion. Because of the Exit
                                ' For below, only the first matching row builds the query.
                                If sChampsComboBox(j, 1) = i Then               'Associe les combobox (associes aux champs)

                                    sSqlComboBox = "SELECT " & _
                                                        sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)

                                    If sTableComboBox(j, 0) = "Vehicules" Then
                                        sSqlComboBox = sSqlComboBox & " WHERE veInactif = 0"
                                    End If
                                    ' Only active drivers are offered as choices.
                                    If sTableComboBox(j, 0) = "Conducteurs" Then
                                        sSqlComboBox = sSqlComboBox & " WHERE coInactif = 0"
                                    End If

                                    ' Appended last so that any ORDER BY comes after the WHERE
                                    ' filter above.
                                    sSqlComboBox = sSqlComboBox & AjoutOrderByComboBox(sTableComboBox(j, 0))  'Module de code

                                    Exit For
                                End If
                            Next

                            Call LectureFBReader(FBReader, sSqlComboBox, Nothing)  'Subroutine module1 avec variable

                            ' veLectureOdometreEn (index 24) gets no "N/D" entry, so it always
                            ' selects a real unit row. Every other combo starts with value 0,
                            ' matching the "0" defaults at indexes 1, 11, 18, 29, 41 and 42.
                            If i <> 24 Then
                                ComboBox.Items.Add(New ValueDescriptionPair(0, "N/D"))
                            End If
                            While FBReader.Read()

                                ' Column order matters: column 0 is the displayed text and column
                                ' 1 the key, so every sChampsComboBox(j, 0) lists the description
                                ' first. GetString throws on a NULL description.
                                ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), _
                               FBReader.GetString(0)))
                            End While

                            If ComboBox.Items.Count > 0 Then
                                ' Index 0 is "N/D" for every combo except index 24, where it is
                                ' the first row the query returns.
                                ComboBox.SelectedIndex = 0               'La premiere item de la combobox  (cet valeur par defaut est remplace par la location
                            End If
                        End If

                    Next
                End If        '** Remplissage des combobox
            Next

        End If      'NB_ComboBox > 0

        'BUTTONS RADIO: * Remplissage automatique:
        'ATTENTION ***Pour differencier les options (=OPTions radio...)
        'Doit stocker le nom du type "opt12" pour chaque sChampEditable*
        'Construire la grille: le nombre de controles RadioButtons est declare statiquement dans general
        ReDim sListeGroupeOptions(0 To 1, 0 To 2) 'Choix ampure2: Chaque groupe ou option correspondant a un enregistrement et nombre de button d'option allant jusqu'a un max de 9 par groupe
        ' Sized for exactly two option groups, the "option2" fields at indexes 30 and 32. A third
        ' "option*" type would write past row 1 in the loop below.
        Dim iRow As Integer = 0 'Pour la grille sListeGroupeoptions
        Dim iGroupeOption As Integer = 0 'Pour la grille

        'Construire la grille
        For iGroupeOption = 0 To NB_ChampsEditable - 1
            If sTypeChampsEditable(iGroupeOption) Like "option*" Then
                ' Mid is 1-based and "option" is 6 characters, so the button count starts at
                ' character 7. "option2" gives 2, and "option12" would give 12.
                sListeGroupeOptions((iRow), 1) = Val(Mid(sTypeChampsEditable(iGroupeOption), 7, 2)).ToString 'Extrait le 2 derniers chars = indique le nombre de boutons d'options constituant le champs
                sListeGroupeOptions((iRow), 2) = "GroupBox" & (iGroupeOption).ToString
                iRow += 1 'incremente pour chaque colonne dans le tableau soit pour chaque nouveau groupe de boutons (enregistrement de la table)
            End If
        Next

        'Montage du tableau
        sListeGroupeOptions(0, 0) = "" 'Formule=Index (Feuille.Groupbox.Index)
        sListeGroupeOptions(1, 0) = ""

        NB_TotalRadioButtonsFeuille = 0 'Calcul de la somme des RadioButtons pour determiner la grille
        ' With both groups at 2 buttons the total is 4, so sListeRadioButtons gets rows 0 to 3.
        For iRow = 0 To 1
            NB_TotalRadioButtonsFeuille = NB_TotalRadioButtonsFeuille + CType(sListeGroupeOptions(iRow, 1), Integer)
        Next

        ' Rows 0 to NB_TotalRadioButtonsFeuille - 1. With no buttons this becomes an empty (0 To
        ' -1) array.
        ReDim sListeRadioButtons(0 To NB_TotalRadioButtonsFeuille - 1, 0 To 2) 'Choix ampure 1: Linéarite de chaque bouton radio independement: Tableau indiquant le groupebox(option),no du button ainsi que l'index
        Dim RBIndex As Integer = 0 'Index pour la grille
        iRow = 0                    'Index des lignes du tableau sListeGroupeOptions          'Remplissage: Option: 2 ou plusieurs, Groupbox: 

        'Construction de la grille 
        For iRow = 0 To 1
            'Construit le nombre de button d'option selon le tableau de grille des OPTCHOIX()
            For iGroupeOption = 0 To CType(sListeGroupeOptions(iRow, 1), Integer) - 1
                ' "GroupBox" is 8 characters, so character 9 onward is the field index.
                ' "GroupBox30" gives 30, and "GroupBox5" gives 5.
                sListeRadioButtons(RBIndex, 0) = Val(Mid(sListeGroupeOptions(iRow, 2), 9, 2)).ToString 'Extrait le 2 derniers chars = le nbre du champs du record (soit le CHAMP du record #x) 
                ' Button numbers start at 1, giving the rows (30,1), (30,2), (32,1), (32,2).
                sListeRadioButtons(RBIndex, 1) = (iGroupeOption + 1).ToString 'No. de button d'option
                RBIndex += 1

            Next
        Next

        'Calcul de l'index de la feuille (méthode1 pas d'index) TOUTES LES FEUILLE: Mettre sur la premiere case de texte 
        Call FillListeControles()

        'SQL de population de tous les controles avec procedure appelee a partir du module 1
        Call LoadDataFeuille()  'double trim() dans la procedure appelee
    End Sub

    ''' <summary>
    ''' Activated fires each time the form becomes active again, not only on first show, so
    ''' SetFocusControle runs every time the user returns to this window.
    ''' </summary>
    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Call SetFocusControle(Me.Txt_Feuille0, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub
End Class
