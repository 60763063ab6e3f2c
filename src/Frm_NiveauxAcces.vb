Imports MlRuntime

''' <summary>
''' List screen for access levels: a grid with one visible column, 32 sheet fields shown as labels,
''' and search on two fields. Adds and edits go through Frm_NiveauxAccesAjoutModif.
''' </summary>
Public Class Frm_NiveauxAcces

    ' En-tête de colonne du DataGrid (en référence à la méthode RefreshGrid):

    ' Nombre total de champs désirés dans le DataGrid:
    Private Const NB_ChampsGrid As Integer = 1

    ' Nom du champs lui-même:
    Private sChampsGrid() As String

    ' Étiquette(Caption)/Remarque propre aux colonnes du DataGrid:
    Private sTitreChampsGrid() As String

    ' Champs de référence pour le tri des données:
    Private sChampsTriGrid() As String

    ' Largeur des colonnes du dataGrid (tel que réglé à l'origine, en pixels VB):
    Private LargeurColGrid() As Double

    ' Type de champs à afficher dans le DataGrid:
    Private sTypeChampsGrid() As String


    ' Champs de la feuille (en référence à la méthode RefreshFeuille):

    ' Nombre total de champs à importer sur la feuille:
    Public Const NB_ChampsFeuille As Integer = 32

    ' Nom du champs lui-même:
    Public sChampsFeuille() As String

    ' Étiquette(Caption)/Remarque propre aux champs de la feuille:
    Public sTitreChampsFeuille() As String

    ' Type de champs à afficher sur la feuille:
    Public sTypeChampsFeuille() As String


    ' Champs de recherche des enregistrements:

    ' Nombre total de champs offerts pour la recherche d'enregistrements:
    Public Const NB_ChampsRecherche As Integer = 2

    ' Nom du champs lui-même:
    Private sChampsRecherche() As String

    ' Étiquette(Caption)/Remarque propre aux champs offerts pour la recherche:
    Private sTitreChampsRecherche() As String

    ' Type de champs offerts pour la recherche d'enregistrements:
    Private sTypeChampsRecherche() As String

    ' Champs de mémorisation des données de recherche:
    Private sMemChampsRecherche() As String


    ' Nombre total de radiobuttons prévus dans la feuille:
    Public Const NB_GroupeOptions As Integer = 31

    ' Nombre TOTAL de radiobuttons dans la feuille (variable):
    Private NB_TotalRadioButtonsFeuille As Integer

    ' Array contenant les valeurs des radios buttons et leur correspondance:
    Public sListeRadioButtons(,) As String

    ' Array contenant la liste des GroupOptions et leur NO:
    Public sListeGroupeOptions(,) As String


    ' Table de travail:
    Public sTable As String = "NIVEAUXACCES"

    ' Table de travail sans l'alias:
    Public sTableSeule As String = "NIVEAUXACCES"

    ' Champs de référence:
    Public sChampsRef As String = "naNoSeq"

    ' Clause Group By:
    Public sClauseGroupBy As String = ""

    ' Nombre d'enregistrements sélectionnés:
    Private NB_SelectedRowsEnCours As Integer

    ' Table de mémorisation des SelectedRows:
    Private sTablSelectedRows(,) As Integer

    ' No de séquence de l'enregistrement en cours d'affichage:
    Public NoSeqEnCours As Integer

    ' Action à effectuer afin de permettre l'utilisation du module commun:
    Public ActionEnCours As Integer
    '   0 = ne pas modifier
    '   1 = modifier
    '   2 = ajouter

    ' Texte utilisé pour la sélection du filtre
    Public sTxt_Rech() As String


    ' Objet de lecture de base de données (fiche):
    Private FBReader As OleDb.OleDbDataReader
    Private FbComm As New OleDb.OleDbCommand


    ' Chargement de la fiche:
    Private Sub Form1_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles MyBase.Load

        ' Bounds are counts minus one because VB array bounds are upper indices: 1 grid column, 32
        ' sheet fields and 2 search fields.
        ReDim sChampsGrid(NB_ChampsGrid - 1)
        ReDim sTitreChampsGrid(NB_ChampsGrid - 1)
        ReDim sChampsTriGrid(NB_ChampsGrid - 1)
        ReDim sTypeChampsGrid(NB_ChampsGrid - 1)
        ReDim LargeurColGrid(NB_ChampsGrid - 1)

        ReDim sChampsFeuille(NB_ChampsFeuille - 1)
        ReDim sTitreChampsFeuille(NB_ChampsFeuille - 1)
        ReDim sTypeChampsFeuille(NB_ChampsFeuille - 1)

        ReDim sChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTxt_Rech(NB_ChampsRecherche - 1)

        ' Titre de la fiche:
        Me.Text = ml_string(217, "Gestion des niveaux d'accès")

        ' Composantes du DataGrid:
        sChampsGrid(0) = "naDescription"
        sTitreChampsGrid(0) = ml_string(918, "Niveaux d'accès")
        sTypeChampsGrid(0) = "texte"
        LargeurColGrid(0) = 277

        ' Composantes de la feuille:
        sChampsFeuille(0) = "naCONFIG_Fournisseurs"
        sChampsFeuille(1) = "naCONFIG_EntretiensMaitre"
        sChampsFeuille(2) = "naCONFIG_ListePiecesMateriel"
        sChampsFeuille(3) = "naCONFIG_GestionGroupesVE"
        sChampsFeuille(4) = "naCONFIG_Usagers"
        sChampsFeuille(5) = "naCONFIG_NiveauxAcces"
        sChampsFeuille(6) = "naCONFIG_OptionsSecurite"
        sChampsFeuille(7) = "naCONFIG_ChampsSelection"
        sChampsFeuille(8) = "naCONFIG_ParametresGlobaux"
        sChampsFeuille(9) = "naCONFIG_ImportationDonnees"
        sChampsFeuille(10) = "naCONFIG_ConnexionBaseDonnees"
        sChampsFeuille(11) = "naEMPL_General"
        sChampsFeuille(12) = "naEMPL_VehiculesConduits"
        sChampsFeuille(13) = "naEMPL_Accidents"
        sChampsFeuille(14) = "naEMPL_FichiersAttaches"
        sChampsFeuille(15) = "naVE_General"
        sChampsFeuille(16) = "naVE_InfoAchatLocation"
        sChampsFeuille(17) = "naVE_ProgrammeEntretien"
        sChampsFeuille(18) = "naVE_EntretiensEffectues"
        sChampsFeuille(19) = "naVE_PiecesUtiliseesGaranties"
        sChampsFeuille(20) = "naVE_PleinsEssence"
        sChampsFeuille(21) = "naVE_Pneus"
        sChampsFeuille(22) = "naVE_AutresFrais"
        sChampsFeuille(23) = "naVE_Revenus"
        sChampsFeuille(24) = "naVE_Accidents"
        sChampsFeuille(25) = "naVE_Pannes"
        sChampsFeuille(26) = "naVE_LectureOdo"
        sChampsFeuille(27) = "naVE_Conducteurs"
        sChampsFeuille(28) = "naVE_FichiersAttaches"
        sChampsFeuille(29) = "naVE_Alertes"
        sChampsFeuille(30) = "naNote"

        ' Index 31 equals NB_GroupeOptions and is the last of the 32 sheet fields (0 to 31). Index
        ' 30 is the only text field, so 31 of the 32 fields are option groups.
        sChampsFeuille(NB_GroupeOptions) = "naCONFIG_WorkOrders"

        sTypeChampsFeuille(0) = "option3"
        sTypeChampsFeuille(1) = "option3"
        sTypeChampsFeuille(2) = "option3"
        sTypeChampsFeuille(3) = "option3"
        sTypeChampsFeuille(4) = "option3"
        sTypeChampsFeuille(5) = "option3"
        sTypeChampsFeuille(6) = "option3"
        sTypeChampsFeuille(7) = "option3"
        sTypeChampsFeuille(8) = "option3"
        sTypeChampsFeuille(9) = "option3"
        sTypeChampsFeuille(10) = "option3"
        sTypeChampsFeuille(11) = "option3"
        sTypeChampsFeuille(12) = "option3"
        sTypeChampsFeuille(13) = "option3"
        sTypeChampsFeuille(14) = "option3"
        sTypeChampsFeuille(15) = "option3"
        sTypeChampsFeuille(16) = "option3"
        sTypeChampsFeuille(17) = "option3"
        sTypeChampsFeuille(18) = "option3"
        sTypeChampsFeuille(19) = "option3"
        sTypeChampsFeuille(20) = "option3"
        sTypeChampsFeuille(21) = "option3"
        sTypeChampsFeuille(22) = "option3"
        sTypeChampsFeuille(23) = "option3"
        sTypeChampsFeuille(24) = "option3"
        sTypeChampsFeuille(25) = "option3"
        sTypeChampsFeuille(26) = "option3"
        sTypeChampsFeuille(27) = "option3"
        sTypeChampsFeuille(28) = "option3"
        sTypeChampsFeuille(29) = "option3"
        sTypeChampsFeuille(30) = "texte"

        sTypeChampsFeuille(NB_GroupeOptions) = "option3"


        ' Composantes pour la recherche d'enregistrements:
        sChampsRecherche(0) = "naDescription"
        sChampsRecherche(1) = "naNote"

        Dim intcpt, i As Integer
        For i = 0 To NB_ChampsRecherche - 1
            ' Each search field is wrapped in UPPER(...) before the WHERE clause is built from
            ' these expressions: "naDescription" becomes "UPPER(naDescription)".
            sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
        Next i

        sTitreChampsRecherche(0) = "Description :"
        sTitreChampsRecherche(1) = "Note :"

        sTypeChampsRecherche(0) = "texte"
        sTypeChampsRecherche(1) = "texte"

        ' Aménagement pour la gestion des radiobuttons sur la feuille.
        ' ************************************************************

        '   Chargement du nombre total de radiobuttons contenu 
        '   dans chacun des groupOptions (dans sListeGroupeOptions):
        ReDim sListeGroupeOptions(NB_GroupeOptions - 1, 2)
        intcpt = 0

        ' The loop runs from 0 to NB_GroupeOptions inclusive so it covers all 32 sheet fields. The
        ' number of "option*" fields among them must equal NB_GroupeOptions (31), because
        ' sListeGroupeOptions holds exactly that many rows and one extra option field would
        ' overrun it.
        For i = 0 To NB_GroupeOptions
            If sTypeChampsFeuille(i) Like "option*" Then
                ' The digits after "option" give the button count: Mid("option3", 7, 2) is "3", so
                ' each group has 3 buttons.
                sListeGroupeOptions(intcpt, 1) = Val(Mid(sTypeChampsFeuille(i), 7, 2))
                ' Row number and field index part ways after field 30. Option field 31 lands in
                ' row 30 but keeps the name "GroupBox31", and that name is how its real field
                ' index survives.
                sListeGroupeOptions(intcpt, 2) = "GroupBox" & i.ToString
                intcpt = intcpt + 1
            End If
        Next

        ' Calcul du nombre total de radiobuttons dans la feuille
        NB_TotalRadioButtonsFeuille = 0
        For i = 0 To NB_GroupeOptions - 1
            ' With 31 groups of 3 buttons the total is 93, so sListeRadioButtons gets rows 0 to
            ' 92.
            NB_TotalRadioButtonsFeuille = NB_TotalRadioButtonsFeuille + CInt(sListeGroupeOptions(i, 1))
        Next

        ' Chargement de sListeRadioButtons:
        ReDim sListeRadioButtons(NB_TotalRadioButtonsFeuille - 1, 2)

        Dim intcpt2 As Integer
        Dim VartempNbRadioBtnCtrl As Integer
        intcpt2 = 0

        For i = 0 To NB_GroupeOptions - 1
            VartempNbRadioBtnCtrl = sListeGroupeOptions(i, 1)

            For intcpt = 0 To VartempNbRadioBtnCtrl - 1
                ' Mid("GroupBox31", 9, 2) yields "31" and Mid("GroupBox5", 9, 2) yields "5".
                ' Column 0 therefore holds the sheet field index, not the group row, and
                ' RefreshFeuille matches on it.
                sListeRadioButtons(intcpt2, 0) = Val(Mid(sListeGroupeOptions(i, 2), 9, 2)).ToString
                ' Column 1 holds the button number, 1 to 3, and is compared as text with the value
                ' stored in the field.
                sListeRadioButtons(intcpt2, 1) = (intcpt + 1).ToString
                intcpt2 = intcpt2 + 1
            Next intcpt

        Next i

        ' Idem ci-dessus, ainsi que stockage des valeurs en français des radiobuttons (dans sListeRadioButtons(,2)):
        ' Fiche vierge:
        sListeRadioButtons(0, 2) = ml_string(231, "Accès refusé")
        ' A group's rows come in the order button 1, 2, 3, so the labels repeat denied, read-only,
        ' full control every three rows. A stored value of 1 shows as denied, 2 as read-only and 3
        ' as full control.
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

        ' NB_GroupeOptions and NB_ChampsFeuille serve here only as row numbers 31 and 32 in that
        ' three-row cycle. Changing either constant moves these two labels out of step.
        sListeRadioButtons(NB_GroupeOptions, 2) = ml_string(232, "Lecture seule")
        sListeRadioButtons(NB_ChampsFeuille, 2) = ml_string(233, "Contrôle total")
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


        ' 3 - Rafraîchissement du DataGridView et mise à jour visuelle de l'interface usager (avec curseurs):
        RefreshGrid(True, False,, True)

        ' Si l'usager connecté à un NA pour lequel l'usager n'a que droit de lecture, ne pas
        ' permettre les changements via contrôle des boutons ajout/suppr/modif:
        If Module1.gNA_CONFIG_NiveauxAcces = 2 Then
            ' Value 2 is read-only on the 1-to-3 scale above. Disabling btnModifier also blocks
            ' double-click edits, because ModifierEnreg exits when that button is disabled.
            Me.btnAjouter.Enabled = False
            Me.btnSupprimer.Enabled = False
            Me.btnModifier.Enabled = False
        End If

    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' KeyPreview on the form sends keys typed in the search boxes to these handlers first.
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)

    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' The grid is queried again only when FormKeyUp returns True.
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) Then

            ' 3 - Rafraîchissement du DataGridView:
            RefreshGrid()

        End If

    End Sub

    ''' <summary>
    ''' Builds the SELECT on the grid fields plus sChampsRef, then appends the WHERE clause.
    ''' </summary>
    Function RetQueryGrid() As String

        Dim sChaineSql As String

        ' Ajout de la clause SELECT:
        sChaineSql = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)

        ' Ajout de la clause WHERE:
        sChaineSql = sChaineSql & RetClauseWHERE()

        ' Retour de la chaîne de requête SQL:
        RetQueryGrid = sChaineSql

    End Function

    ''' <summary>
    ''' Search text is collected from GroupBox1 on every call, so each query uses the current
    ''' contents of the boxes.
    ''' </summary>
    Function RetClauseWHERE() As String

        ' Assemblage des contrôles de recherche:
        RetTexteRech(Me, True, GroupBox1)

        ' Appel à la fonction permettant de bâtir la clause WHERE:
        RetClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

    End Function

    ''' <summary>
    ''' Requeries the grid, restores the sort, applies the pointing options in order 6.2 to 6.6, and
    ''' then refreshes the sheet.
    ''' </summary>
    Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
                    Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                    Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
                    Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
                    Optional ByVal NoRowAPointer As Integer = 0, _
                    Optional ByVal NoSeqAPointer As Integer = 0)


        ' Cette fonction permet de mettre à jour le DataGridView. Cette fonction
        ' comporte les étapes suivantes:
        '
        ' 1- Chargement de variables de travail
        ' 2- Sauvegarde de l'information de position 
        ' 3- Remplissage d'un objet DataTable
        ' 4- Insertion des données dans le DataGridView
        ' 5- Mise en forme visuelle du DataGridView (si bMiseEnFormeVisuelle=True)
        '    et pointage des curseurs visuel selon valeurs reçues
        ' 6.1- Rafraichissement visuel
        ' 6.2- Pointage sur l'enreg.venant juste d'être modifié (si bPointeSurEnregModifie=True)
        ' 6.3- Pointage sur le dernier enreg. venant d'être ajouté (bPointeSurDernierEnreg=True)
        ' 6.4- Pointage sur le 1er enregistrement (bPointeSurPremierEnreg=True)
        ' 6.5- Pointage sur la rangée reçue en paramètre (NoRowAPointer > 0)
        ' 6.6- Pointage sur l'enregistrement ayant le NoSeq reçu en paramètre (NoSeqAPointer > 0)
        ' 7- Mise à jour de la section feuille/formulaire

        ' 1- Chargement de variables de travail :
        ' 2- Sauvegarde de l'information de position:

        Dim sTRI_Enc As String = ""
        ' The sort column and direction are captured before the new DataTable is bound, because
        ' binding replaces the columns. The old column object is then matched by name to its new
        ' counterpart.
        Dim sSortedCol As DataGridViewColumn = DataGridView1.SortedColumn
        Dim sSortOrder As SortOrder = DataGridView1.SortOrder
        Dim intcou As Integer
        Dim i As Integer

        Select Case sSortOrder
            Case SortOrder.Ascending
                sTRI_Enc = "1"
            Case SortOrder.Descending
                sTRI_Enc = "2"
        End Select

        Dim curid As Long = NoSeqEnCours

        ' 3- Remplissage d'un objet DataTable :

        Dim MyDataTable As New DataTable()
        ' The query is rebuilt on every refresh and includes the current search filter.
        FillDataGrid(MyDataTable, RetQueryGrid)

        ' 4-Insertion des données dans le DataGridView :

        With Me.DataGridView1
            .DataSource = MyDataTable

            If Not sSortedCol Is Nothing Then
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = sSortedCol.Name Then
                        sSortedCol = .Columns(i)
                        Exit For
                    End If
                Next
                ' An unsorted grid leaves sTRI_Enc empty and is not re-sorted.
                If sTRI_Enc = "1" Then
                    .Sort(sSortedCol, System.ComponentModel.ListSortDirection.Ascending)
                Else
                    If sTRI_Enc = "2" Then
                        .Sort(sSortedCol, System.ComponentModel.ListSortDirection.Descending)
                    End If
                End If
            End If

            ' 5-Mise en forme visuelle du DataGridView (si bMiseEnFormeVisuelle=True) et pointage des
            ' curseurs visuel selon valeurs reçues :

            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                Dim intcolhead As Integer
                For intcolhead = 0 To NB_ChampsGrid - 1
                    .Columns(intcolhead).HeaderText = sTitreChampsGrid(intcolhead)

                    ' Ajout du formattage pour les colonnes numériques et monnaie
                    If sTypeChampsGrid(intcolhead) Like "argent*" Or sTypeChampsGrid(intcolhead) Like "nombre*" Then
                        If sTypeChampsGrid(intcolhead) Like "argent*" Then
                            ' "argent" and "nombre" are six letters each, which puts the decimal
                            ' count at position 7: "argent2" gives format "c2" and "nombre0" gives
                            ' "n0".
                            .Columns(intcolhead).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(intcolhead), 7, 1)
                            .Columns(intcolhead).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                        If sTypeChampsGrid(intcolhead) Like "nombre*" Then
                            .Columns(intcolhead).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(intcolhead), 7, 1)
                            .Columns(intcolhead).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    End If

                    ' Ajout du formattage pour les colonnes date et heure
                    Select Case sTypeChampsGrid(intcolhead)
                        Case "date"
                            .Columns(intcolhead).DefaultCellStyle.Format = "d"
                            .Columns(intcolhead).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure"
                            .Columns(intcolhead).DefaultCellStyle.Format = "t"
                            .Columns(intcolhead).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure:ss"
                            .Columns(intcolhead).DefaultCellStyle.Format = "T"
                            .Columns(intcolhead).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select

                    ' Widths are stored as Double and rounded to whole pixels.
                    .Columns(intcolhead).Width = CInt(LargeurColGrid(intcolhead))
                Next intcolhead

                ' Cacher les colonnes de stockage de la clé primaire si existent 
                ' ***************************************************************
                .Columns(1).Visible = False
            End If

            ' 6.1.- Rafraichissement visuel :

            .RefreshEdit()

            ' 6.2.- Pointage sur l'enreg.venant juste d'être modifié (si bPointeSurEnregModifie=True) :

            If bPointeSurEnregModifie Then
                ' The rows are reselected by the positions saved in sTablSelectedRows(0, ...)
                ' before the edit, not by sequence number.
                .ClearSelection()
                For intcou = 0 To NB_SelectedRowsEnCours - 1
                    .Rows(sTablSelectedRows(0, intcou)).Selected = True
                Next intcou
            End If

            ' 6.3- Pointage sur le dernier enreg. venant d'être ajouté (bPointeSurDernierEnreg=True) :

            If bPointeSurDernierEnreg Then
                ' Each pointing step clears the selection first, so when several steps are
                ' requested the later one wins.
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows.Item(.Rows.Count - 1).Selected = True
            End If

            ' 6.4- Pointage sur le 1er enregistrement (bPointeSurPremierEnreg=True) :
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                ' Pointer sur le 1er enregistrement:
                .Rows(0).Selected = True
            End If

            ' 6.5- Pointage sur la rangée reçue en paramètre (NoRowAPointer > 0) :

            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                ' Row 0 cannot be targeted this way, since 0 means no request. A row past the end
                ' falls back to the last one: 7 with 5 rows selects row 4.
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows.Item(NoRowAPointer).Selected = True
                Else
                    .Rows.Item(.RowCount - 1).Selected = True
                End If
            End If

            ' 6.6- Pointage sur l'enregistrement ayant le NoSeq reçu en paramètre (NoSeqAPointer > 0) :

            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                ' Déplacement en avant/arrière de la ligne de sélection visuelle 
                ' ***************************************************************
                For intcou = 0 To .Rows.Count - 1
                    ' The value is compared against the hidden key column, and the first match
                    ' wins.
                    If CInt(.Rows(intcou).Cells(1).Value) = NoSeqAPointer Then
                        .Rows.Item(intcou).Selected = True
                        Exit For
                    End If
                Next intcou
            End If

            'Faire basculer le focus sur le 1er enregistrement s'il y a lieu
            Try
                ' SelectedRows(0) throws when nothing is selected, as with an empty result. The
                ' exception is swallowed, so the scroll position simply stays where it was.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try

        End With

        ' 7- Mise à jour de la section feuille/formulaire :

        RefreshFeuille()

    End Sub

    ''' <summary>
    ''' Fills the sheet labels from the record selected in the grid, or blanks them when no row is
    ''' selected.
    ''' </summary>
    Sub RefreshFeuille()

        ' 7- Mise à jour de la section feuille/formulaire:
        ' ************************************************

        Dim cntcpt, intcpt As Integer
        Dim MyControl, myControlPage, myControlTabControl As Control
        Dim intX, intY As Integer


        ' All the labels needs to be cleared or else data from last active record shows up
        ' even when all fields are set to empty
        Dim LstLbls As New List(Of Label)
        Dim MyLabel As Label
        Dim MyPictureBox As PictureBox
        ' Add here other controls here
        Dim lstPBx As New List(Of PictureBox)

        ' Store all applicable labels and picture boxes on form.
        For Each MyControl In Me.Controls
            If TypeOf MyControl Is Label And MyControl.Name Like "Lbl_Feuille*" Then
                LstLbls.Add(MyControl)
            ElseIf TypeOf MyControl Is PictureBox And MyControl.Name Like "PictureBox*" Then
                lstPBx.Add(MyControl)
            End If
        Next

        ' Labels on "TabPage*" pages inside "TabControl*" controls are gathered too, so they are
        ' refreshed along with the form's own labels.
        For Each MyControlTabControl In Me.Controls
            If MyControlTabControl.Name Like "TabControl*" Then
                For Each MyControlPage In MyControlTabControl.Controls
                    If MyControlPage.Name Like "TabPage*" Then
                        For Each MyControl In MyControlPage.Controls
                            If TypeOf MyControl Is Label And MyControl.Name Like "Lbl_Feuille*" Then LstLbls.Add(MyControl)
                        Next
                    End If
                Next
            End If
        Next

        intX = 0
        intY = 0

        ' The sheet follows only the first selected row, even when several are selected.
        If DataGridView1.SelectedRows.Count > 0 Then

            ' Remplissage de la feuille/formulaire (section standard):
            ' ********************************************************
            LectureFBReader(FBReader, _
                            RetQuerySelonNoSeq(DataGridView1.SelectedRows.Item(0).Cells(1).Value, _
                            NB_ChampsFeuille, sChampsFeuille, sTable, sChampsRef), Nothing)

            ' A single row is read for the selected key. Reader column i is then treated as sheet
            ' field i.
            FBReader.Read()

            ' On ajoute ici les contrôles affichables.

            For cntcpt = 0 To NB_GroupeOptions

                If sTypeChampsFeuille(cntcpt) Like "argent*" Or sTypeChampsFeuille(cntcpt) Like "nombre*" Or _
                   sTypeChampsFeuille(cntcpt) = "texte" Or sTypeChampsFeuille(cntcpt) = "date" Or _
                   sTypeChampsFeuille(cntcpt) = "heure" Or sTypeChampsFeuille(cntcpt) Like "option*" Or _
                   sTypeChampsFeuille(cntcpt) = "heure:ss" Or sTypeChampsFeuille(cntcpt) = "date/heure" Or _
                   sTypeChampsFeuille(cntcpt) = "date/heure:ss" Or sTypeChampsFeuille(cntcpt) = "chemin_image" Or _
                   sTypeChampsFeuille(cntcpt) = "bool" Then

                    ' Texte standard, date, heure, etc :
                    ' ********************

                    ' Ajout ligne pour gérer toutes les variables du type... Modifier cette partie ci-dessous pour customiser!
                    For Each MyLabel In LstLbls
                        ' "Lbl_Feuille" is 11 characters, so the index starts at position 12:
                        ' "Lbl_Feuille7" gives "7" and "Lbl_Feuille23" gives "23". Two characters
                        ' allow indices up to 99.
                        If Mid(MyLabel.Name, 12, 2) = cntcpt.ToString Then

                            Select Case sTypeChampsFeuille(cntcpt)
                                Case "texte"
                                    MyLabel.Text = FBReader.GetValue(cntcpt).ToString
                                Case "date"
                                    ' A null date shows as "N/D".
                                    If FBReader(cntcpt) Is System.DBNull.Value Then
                                        MyLabel.Text = "N/D"
                                    Else
                                        MyLabel.Text = Format(FBReader.GetDateTime(cntcpt), "d")
                                    End If
                                Case "heure"
                                    MyLabel.Text = Format(FBReader.GetDateTime(cntcpt), "t")
                                Case "heure:ss"
                                    MyLabel.Text = Format(FBReader.GetDateTime(cntcpt), "T")
                                Case "chemin_image"
                                    MyLabel.Text = FBReader.GetValue(cntcpt).ToString
                                Case "bool"
                                    If CType(FBReader.GetValue(cntcpt), Integer) = 1 Then
                                        MyLabel.Visible = True
                                    ElseIf CType(FBReader.GetValue(cntcpt), Integer) = 0 Then
                                        MyLabel.Visible = False
                                    End If
                            End Select

                            If sTypeChampsFeuille(cntcpt) Like "argent*" Or sTypeChampsFeuille(cntcpt) Like "nombre*" Then
                                If sTypeChampsFeuille(cntcpt) Like "argent*" Then
                                    MyLabel.Text = Format(FBReader.GetValue(cntcpt), "c" & Mid(sTypeChampsFeuille(cntcpt), 7, 1))
                                End If

                                If sTypeChampsFeuille(cntcpt) Like "nombre*" Then
                                    MyLabel.Text = Format(FBReader.GetValue(cntcpt), "n" & Mid(sTypeChampsFeuille(cntcpt), 7, 1))
                                End If
                                MyLabel.TextAlign = ContentAlignment.MiddleRight
                            End If

                            ' A non-option field is finished with its own label. Option fields go
                            ' on to the label lookup below.
                            If Not sTypeChampsFeuille(cntcpt) Like "option*" Then Exit For

                            ' Vérifier si champs est de type radiobutton.
                            ' Si oui, trouver dans sListeRadioButtons la valeur à afficher:
                            For intcpt = 0 To NB_TotalRadioButtonsFeuille - 1
                                ' Both the field index and the stored value must match. A value
                                ' with no matching row leaves the label's text and colour as they
                                ' were.
                                If sListeRadioButtons(intcpt, 0) = cntcpt.ToString And _
                                   sListeRadioButtons(intcpt, 1) = FBReader.GetValue(cntcpt).ToString Then

                                    MyLabel.Text = sListeRadioButtons(intcpt, 2)
                                    ' The colour follows the stored value: denied is red,
                                    ' read-only is yellow and full control is yellow-green.
                                    If FBReader.GetValue(cntcpt) = 1 Then MyLabel.BackColor = Color.Tomato
                                    If FBReader.GetValue(cntcpt) = 2 Then MyLabel.BackColor = Color.Yellow
                                    If FBReader.GetValue(cntcpt) = 3 Then MyLabel.BackColor = Color.GreenYellow
                                    If FBReader.GetValue(cntcpt) = 4 Then MyLabel.BackColor = Color.Green

                                End If

                            Next intcpt
                            ' Only one label is filled per field index.
                            Exit For
                        End If
                    Next
                End If

                If sTypeChampsFeuille(cntcpt) = "image" Then

                    ' Ajout ligne pour afficher l'image:
                    ' **********************************
                    For Each MyPictureBox In lstPBx
                        ' "PictureBox" is 10 characters, so the field index starts at position 11.
                        If Mid(MyPictureBox.Name, 11, 2) = cntcpt.ToString Then
                            Try
                                MyPictureBox.Image = System.Drawing.Image.FromFile(FBReader.GetString(cntcpt))
                            Catch
                                ' A missing or unreadable image file clears the picture instead of
                                ' failing the refresh.
                                MyPictureBox.Image = Nothing
                            End Try
                        End If
                    Next
                End If

            Next cntcpt

            ' The column at index NB_ChampsFeuille (32), just past the 32 sheet fields, is taken
            ' as the record's sequence number. ModifierEnreg relies on this value.
            NoSeqEnCours = FBReader.GetValue(NB_ChampsFeuille)

            ' Mise à jour du compteur d'enregistrement:
            ' *****************************************
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows.Item(0).Index + 1).ToString & ml_string(162, " de ") & DataGridView1.Rows.Count.ToString

        Else

            ' Aucun enregistrement:
            ' *********************

            ' Remplissage de la feuille/formulaire (section standard):
            ' ********************************************************
            For intcpt = 0 To NB_GroupeOptions
                ' Only labels placed directly on the form are cleared here. Option labels also
                ' turn gray.
                For Each MyControl In Me.Controls
                    If MyControl.Name = "Lbl_Feuille" & intcpt.ToString Then
                        If sTypeChampsFeuille(intcpt) Like "option*" Then MyControl.BackColor = Color.Gray
                        MyControl.Text = ""
                        Exit For
                    End If
                Next
            Next intcpt

            ' Zero marks that no record is shown, and ModifierEnreg opens no dialog for it.
            NoSeqEnCours = 0

            ' Mise à jour du compteur d'enregistrement:
            ' *****************************************
            Lbl_RecCnt.Text = ml_string(163, "Aucun")

        End If

    End Sub

    ''' <summary>
    ''' Records which grid rows are selected and their sequence numbers, for use by edit and delete.
    ''' </summary>
    Sub RemplirTabl_sTablSelectedRows()

        ' Cette fonction a pour but d'identifier le nombre de rangées (records) sélectionnés
        ' dans le data grid. 

        Dim i As Integer
        ' This takes two passes: the first counts the selected rows to size the table, and the
        ' second fills it. With nothing selected, the second dimension is empty.
        NB_SelectedRowsEnCours = 0
        For i = 0 To DataGridView1.RowCount - 1 Step 1
            If DataGridView1.Rows(i).Selected = True Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
            End If
        Next i

        ' Se créer une table ayant le nombre de rangées sélectionnées et
        ' y stocker les numéros de rangées ({0,x}) ainsi que les numéros
        ' de séquences ({1,x}).
        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)
        Dim indice_ligne As Integer = 0
        For i = 0 To DataGridView1.RowCount - 1 Step 1
            If DataGridView1.Rows(i).Selected = True Then
                ' Row 0 keeps grid positions for reselecting after an edit. Row 1 keeps sequence
                ' numbers for deleting.
                sTablSelectedRows(0, indice_ligne) = i
                sTablSelectedRows(1, indice_ligne) = DataGridView1.Rows(i).Cells(1).Value
                indice_ligne = indice_ligne + 1
            End If
        Next

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' The column's field name is recorded before the access checks in ModifierEnreg run, so it
        ' is set even when no dialog opens.
        gChampsAModifier = sChampsGrid(e.ColumnIndex)
        ModifierEnreg()

    End Sub

    ''' <summary>
    ''' Clicking a row or moving with the keyboard refreshes the sheet for the new selection.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp

        ' 7- Mise à jour de la section feuille/formulaire:
        ' ************************************************
        RefreshFeuille()

    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp

        ' 7- Mise à jour de la section feuille/formulaire:
        ' ************************************************
        RefreshFeuille()

    End Sub

    Sub btnModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifier.Click

        ModifierEnreg()

    End Sub

    Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click

        AjouterEnreg()

    End Sub

    ''' <summary>
    ''' Opens the add/edit dialog in add mode. This path tests no access flag of its own, so
    ''' blocking read-only users rests on btnAjouter being disabled.
    ''' </summary>
    Sub AjouterEnreg()

        ' Alimentation des variables servant pour le module (passage standard):
        ' *********************************************************************
        gNoSeqEnCours = 0
        ' 2 means add and 1 means modify, as in the ActionEnCours legend. A sequence number of 0
        ' means there is no existing record.
        gActionEnCours = gAjout

        Frm_NiveauxAccesAjoutModif.ShowDialog()

    End Sub

    ''' <summary>
    ''' This is the single edit entry point for the button, a grid double-click and label
    ''' double-clicks, and each of them goes through the two access checks below.
    ''' </summary>
    Sub ModifierEnreg()

        ' Vérifier si l'usager a le droit de modifier l'enregistrement:
        If Not btnModifier.Enabled Then Exit Sub


        ' Cette fonctionnalité peut ne pas être permise selon le gPasSuppressionEtEditionPourCeNA...
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If


        ' Saving the selection here lets a later RefreshGrid with bPointeSurEnregModifie reselect
        ' the same rows.
        RemplirTabl_sTablSelectedRows()
        ' NoSeqEnCours is set by the last RefreshFeuille, so it is the record shown in the sheet.
        gNoSeqEnCours = NoSeqEnCours

        gActionEnCours = gModif
        If gNoSeqEnCours > 0 Then
            Frm_NiveauxAccesAjoutModif.ShowDialog()
        End If

    End Sub

    Private Sub btnSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click

        ' Si le niveau d'accès n'autorise pas la suppression d'information, fermer immédiatement
        ' cette fonctionnalité:

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRows()

        Dim intcpt As Integer
        Dim sActionUsager As String

        If NB_SelectedRowsEnCours > 0 Then
            ' MsgBox with YesNo returns only Yes or No, and the result is compared by its name
            ' text.
            sActionUsager = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, _
                "Vehicle Fleet Manager").ToString

            Select Case sActionUsager
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
                Case Else
                    ' Suppression du (des) enregistrement(s):
                    For intcpt = 0 To NB_SelectedRowsEnCours - 1

                        ' Exécution de la requête qui suit:
                        ExecuteQuery("DELETE FROM " & sTable & _
                                     " WHERE " & sChampsRef & " = " & sTablSelectedRows(1, intcpt))


                    Next intcpt
            End Select
        End If

        ' RowCount and the selected index are still the values from before the deletion. The old
        ' position is passed so the selection lands near the deleted row, or on the last row if it
        ' now falls past the end. An index of 0 means no pointing.
        If DataGridView1.RowCount > 1 AndAlso DataGridView1.SelectedRows.Count > 0 Then
            RefreshGrid(False, False, False, False, DataGridView1.SelectedRows.Item(0).Index)
        Else
            RefreshGrid(False, False, False, False)
        End If

    End Sub

    Private Sub Lbl_Feuille0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille0.DoubleClick

        ' Mid of the label's name gives its field index ("0" here), which is converted to an index
        ' into sChampsFeuille. Each label therefore edits its own field.
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille0.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille1.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille1.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille2.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille2.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille3.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille3.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille4.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille4.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille5.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille5.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille6.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille6.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille7.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille7.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille8_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille8.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille8.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille9.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille9.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille10.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille10.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille11.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille11.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille12.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille12.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille13_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille13.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille13.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille14_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille14.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille14.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille15_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille15.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille15.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille16_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille16.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille16.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille17_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille17.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille17.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille18_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille18.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille18.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille19_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille19.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille19.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub Lbl_Feuille20_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille20.DoubleClick

        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille20.Name, 12, 2))
        ModifierEnreg()

    End Sub

    Private Sub ml_UpdateControls()
    End Sub

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls

    End Sub

    Private Sub Frm_NiveauxAcces_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown

        dgvRightClickSel(sender, e, DataGridView1)

    End Sub

End Class
