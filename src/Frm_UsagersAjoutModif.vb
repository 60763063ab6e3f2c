Imports System.IO
Imports System.Math
Imports System.Data.OleDb

Public Class Frm_UsagersAjoutModif
    ''' <summary>
    ''' Username as it stood once the form was loaded. It is captured after LoadDataFeuille, so in
    ''' modify mode it is the stored name and in add mode it is the empty default. RetQueryUPDATE
    ''' runs its duplicate-name check only when the box no longer equals this value, so a user who
    ''' keeps their own name does not collide with their own row.
    ''' </summary>
    Dim sInitUsername As String
    Dim FeuilleAppelante As New Frm_Usagers
    ''' <summary>
    ''' Key of the row just inserted. RetQueryINSERTINTO fills it, and Enregistrer passes it to
    ''' RefreshGrid. It stays 0 in modify mode and when an insert is cancelled.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0 'NoSeq de l'usager, suite à un INSERT

    ' *** Constantes de structure par défaut ******************************************************
    Public NB_ComboBox As Integer = 1    'Nombre de ComboBox sur la feuille
    ''' <summary>
    ''' Read only for the SELECT built in LoadDataFeuille. The join lets that query reach
    ''' NiveauxAcces, while INSERT and UPDATE are written against sTableSeule alone.
    ''' </summary>
    Public sTable As String = "USAGERS LEFT JOIN NiveauxAcces ON usNiveauAcces = naNoSeq"       'Table SQL principale associée à la feuille
    Public sTableSeule As String = "USAGERS" 'Table principale sans les LEFT JOIN ou INNER JOIN associées pour afficher la description des codes
    ''' <summary>
    ''' Key column. It is used in the modify SELECT, in the UPDATE's WHERE clause and in the MAX()
    ''' lookup after an insert.
    ''' </summary>
    Public sChampsRef As String = "usNoSeq"      'Champ de la clé primaire de la table principale SQL   
    ' **********************************************************************************************

    ' *** Variables propres à la structure de base de cette feuille (ne pas modifier) **************
    Dim FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand
    ''' <summary>
    ''' These lists are rebuilt by FillListeControles. The other methods pick a control from them by
    ''' its name suffix, which must equal the field's index in sChampsEditable, for example
    ''' Txt_Feuille3 or ComboBox4.
    ''' </summary>
    Public CasesTexte As New List(Of System.Windows.Forms.TextBox)
    Public CasesACocher As New List(Of System.Windows.Forms.CheckBox)
    Public BoitesImage As New List(Of System.Windows.Forms.PictureBox)
    Public DateTimePicks As New List(Of System.Windows.Forms.DateTimePicker)
    Public BoutonsRadio As New List(Of System.Windows.Forms.RadioButton)
    Public GroupBoxes As New List(Of System.Windows.Forms.GroupBox)
    Public GroupBoxes2 As New List(Of System.Windows.Forms.GroupBox)
    Public GroupBoxes3 As New List(Of System.Windows.Forms.GroupBox)
    Public ComboBoxes As New List(Of System.Windows.Forms.ComboBox)
    ''' <summary>
    ''' Class-level variables used as For Each iterators by several methods. After a loop ends, each
    ''' one still points at the last control it visited.
    ''' </summary>
    Dim Ctl As System.Windows.Forms.Control
    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim ComboBox As ComboBox
    ' **********************************************************************************************


    Public Const NB_ChampsEditable As Integer = 6       'Nombre TOTAL de champs entre Phase I et III
    ''' <summary>
    ''' The arrays below are parallel and indexed 0 to NB_ChampsEditable - 1. The same index j is
    ''' also the control-name suffix and the column ordinal read from FBReader, so the order of the
    ''' fields cannot change without renaming controls.
    ''' </summary>
    Public sChampsEditable() As String                  'Liste des champs de la table SQL
    Public sTitreChampsEditable() As String             'Titre des champs
    Public sTypeChampsEditable() As String              'Type de champs (TEXTE, NOMBRE, BOOLEEN, DATEHEURE, DATE, HEURE,...)
    Public sTypeControleChampsEditable() As String      'Type d'obket de contrôle (case_texte, case_a_cocher, boite_image, combobox,...)
    Public sValEnCoursChampsEditable() As String        'Valeur en cours d'édition
    Public sValAjoutParDefautChampsEditable() As String 'Valeur par défaut lors d'un ajout

    ''' <summary>
    ''' With 0, ReDim x(-1) in Load gives zero-length arrays, so the special-field lists contribute
    ''' nothing to the INSERT or UPDATE.
    ''' </summary>
    Public Const NB_ChampsSpeciaux As Integer = 0     'Nombre de champs de type spécial (situés AVANT la Phase I)
    Public sNomChampsSpeciaux() As String               'Liste des champs
    Public sValChampsSpeciaux() As String               'Valeur des champs
    Public sTypeChampsSpeciaux() As String              'Type de champs (TEXTE, NOMBRE, BOOLEEN, DATEHEURE, DATE, HEURE,...)

    ''' <summary>
    ''' Each row describes one combo box. Column 0 holds the source table, and column 1 holds the
    ''' field index the box feeds, stored as a string.
    ''' </summary>
    Public sTableComboBox(,) As String        'Un tableau à deux dimensions %DIMENSION_ComboBox%
    Public sChampsComboBox(,) As String       'Un tableau à deux dimensions %DIMENSION_ComboBox%

    ''' <summary>
    ''' Must equal the number of sTypeChampsEditable entries starting with "option". The loop in
    ''' Load writes one sListeGroupeOptions row per such entry, and extra entries would overrun the
    ''' array.
    ''' </summary>
    Public Const NB_GroupeOptions As Integer = 1        'Nombre de groupes d'options (affichage des champs de type BOOLEEN, GENRES, STATUTS,...)
    Dim NB_TotalRadioButtonsFeuille As Integer          'Nombre total de RadioButtons pour la feuille entière
    ''' <summary>
    ''' One row per radio button on the form: column 0 is the group number taken from the GroupBox
    ''' name, column 1 is the 1-based button number, and column 2 is left blank.
    ''' </summary>
    Public sListeRadioButtons(,) As String              'Un tableau à deux dimensions %DIMENSION_RadioButtons%
    Public sListeGroupeOptions(,) As String             'Un tableau à deux dimensions %DIMENSION_GroupeOptions%

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Enter, Txt_Feuille1.Enter, Txt_Feuille2.Enter, Txt_Feuille3.Enter
        ' sender is typed Object, so BackColor is set through late binding. The Leave handler
        ' below restores white.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille1.Leave, Txt_Feuille2.Leave, Txt_Feuille0.Leave, Txt_Feuille3.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' ControlChars.Cr is the character KeyPress reports for the Enter key, so Enter anywhere
        ' on the form saves.
        If e.KeyChar = ControlChars.Cr Then
            Call Enregistrer()
            e.Handled = True ' With KeyPreview the text box's own KeyPress would otherwise save a second time.
        End If
    End Sub

    ''' <summary>
    ''' Setup order matters. The arrays are sized first, then the controls are collected, the field
    ''' metadata is declared, and the combo box is filled from the database. The radio-button tables
    ''' are built next, and only then does LoadDataFeuille run, because it selects combo items by
    ''' matching their stored values. The initial username is read last.
    ''' </summary>
    Private Sub Frm_GabaritAjoutModif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Redimensionnement des tableaux (déclaration de type)
        ReDim sChampsEditable(NB_ChampsEditable - 1)
        ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
        ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
        ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
        ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)
        ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
        ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
        ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
        ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)
        ' Two columns per combo box row, matching the two columns described for sTableComboBox.
        ReDim sTableComboBox(NB_ComboBox - 1, 1)
        ReDim sChampsComboBox(NB_ComboBox - 1, 1)

        'Déclaration des objets de contrôles (tableaux de contrôles)
        FillListeControles()

        Me.Text = ml_string(299, "Ajout/modification d'usager")

        Txt_Feuille0.MaxLength = 25
        Txt_Feuille1.MaxLength = 25
        Txt_Feuille2.MaxLength = 25
        Txt_Feuille3.MaxLength = 25

        'Déclaration de la liste des champs (sTableSeule.%CHAMP%)
        sChampsEditable(0) = "usPrenom"
        sChampsEditable(1) = "usNom"
        sChampsEditable(2) = "usUsername"
        sChampsEditable(3) = "usPassword"
        ' Stores the naNoSeq key of an access level, the same column sTable joins on. It is edited
        ' through ComboBox4.
        sChampsEditable(4) = "usNiveauAcces"                           'Niveau d'accès
        sChampsEditable(5) = "usAccesGroupes"

        'Déclaration des titres correspondants à chaque champ
        sTitreChampsEditable(0) = ml_string(189, "Prénom :")
        sTitreChampsEditable(1) = ml_string(770, "Nom :")
        sTitreChampsEditable(2) = ml_string(300, "Nom d'usager :")
        sTitreChampsEditable(3) = ml_string(301, "Mot de passe :")
        sTitreChampsEditable(4) = ml_string(302, "Niveau d'accès :")               'Niveau d'accès
        sTitreChampsEditable(5) = ml_string(2423, "Accès aux groupes de véhicules :")

        'Déclaration de la valeur par défaut au moment d'un ajout (Menu/Edition/Ajouter ou ajout de rangée)
        sValAjoutParDefautChampsEditable(0) = ""
        sValAjoutParDefautChampsEditable(1) = ""
        sValAjoutParDefautChampsEditable(2) = ""
        sValAjoutParDefautChampsEditable(3) = ""
        sValAjoutParDefautChampsEditable(4) = ""
        ' Empty default for the radio field. In add mode LoadDataFeuille looks for a button named
        ' RadioButton5_ with nothing after the underscore, so a button is checked only if one is
        ' named that way.
        sValAjoutParDefautChampsEditable(5) = ""

        'Déclaration des types de champs (pour formatage avec FormatString)
        '   0    :       Texte = ""
        '   Not0 :       Chiffre = 0

        sTypeChampsEditable(0) = "texte"
        sTypeChampsEditable(1) = "texte"
        sTypeChampsEditable(2) = "texte"
        sTypeChampsEditable(3) = "texte"
        sTypeChampsEditable(4) = ""
        ' The digits after "option" give the group's button count. Mid("option2", 7, 2) is "2", so
        ' Load counts two radio buttons for GroupBox5.
        sTypeChampsEditable(5) = "option2"

        'Déclaration des types de contrôle (pour sélection de l'item par mouseUp
        sTypeControleChampsEditable(0) = "case_texte"
        sTypeControleChampsEditable(1) = "case_texte"
        sTypeControleChampsEditable(2) = "case_texte"
        sTypeControleChampsEditable(3) = "case_texte"
        sTypeControleChampsEditable(4) = "combobox"
        ' LoadDataFeuille matches this value with Like "boutons_radio*", so the trailing digit is
        ' not read there.
        sTypeControleChampsEditable(5) = "boutons_radio2"

        Dim i As Integer
        Dim j As Integer

        'Remplissage des objets ComboBox1 (si applicable)
        If NB_ComboBox > 0 Then
            'Déclaration des tables SQL associées à chaque objet ComboBox
            sTableComboBox(0, 0) = "NIVEAUXACCES"
            ' Links combo row 0 to field index 4 (usNiveauAcces, ComboBox4).
            sTableComboBox(0, 1) = "4"

            'Déclaration de la liste des champs associés aux objets ComboBox
            sChampsComboBox(0, 0) = "naDescription, naNoSeq"
            ' Column order is relied on below: column 0 (naDescription) becomes the item text
            ' through GetString(0), and column 1 (naNoSeq) becomes its value through GetValue(1).
            ' Column 1 of this array, "4", is the field index compared with i on the line that
            ' builds the query.
            sChampsComboBox(0, 1) = "4"

            'Chargement de la valeur des objets ComboBox à partir de la BD
            Dim sSqlStr As String = ""
            ' Scans field indexes 0 to 5, that is 0 to NB_ChampsEditable - 1, for combo-box
            ' fields. Only index 4 qualifies here.
            For i = 0 To 5
                If sTypeControleChampsEditable(i) = "combobox" Then
                    ' ComboBoxes was filled by the first FillListeControles call above; without
                    ' that call this loop would find nothing.
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then
                            ComboBox.Items.Clear()
                            For j = 0 To NB_ComboBox - 1
                                ' String-to-integer comparison: "4" equals i = 4, so the query for
                                ' NIVEAUXACCES is built when the loop reaches ComboBox4.
                                If sChampsComboBox(j, 1) = i Then
                                    sSqlStr = "SELECT " + sChampsComboBox(j, 0) & " FROM " + sTableComboBox(j, 0)
                                    ' The result is "SELECT naDescription, naNoSeq FROM
                                    ' NIVEAUXACCES" followed by whatever ordering
                                    ' AjoutOrderByComboBox appends for that table.
                                    sSqlStr = sSqlStr + AjoutOrderByComboBox(sTableComboBox(j, 0))
                                End If
                            Next

                            ' FBReader is read right after, so this call must leave it positioned
                            ' before the first row of sSqlStr's results.
                            Call LectureFBReader(FBReader, sSqlStr, Nothing)

                            Do While FBReader.Read
                                ' Each item pairs the access-level key (the value) with its
                                ' description (the text shown). LoadDataFeuille later compares the
                                ' stored usNiveauAcces against .Value.
                                ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                            Loop
                            'Ajout d'un item vide (mettre à null) pour effacer la valeur dans la table SQL
                            ComboBox.Items.Add(New ValueDescriptionPair(0, "N/D"))

                            If ComboBox.Items.Count > 0 Then
                                ' Selects the first item loaded from the query, not the N/D entry,
                                ' which was added last. In add mode LoadDataFeuille leaves combo
                                ' boxes alone, so a new user starts on this first level.
                                ComboBox.SelectedIndex = 0
                            End If
                        End If
                    Next
                End If
            Next
        End If

        'Déclaration des groupes d'options (boutons radio)
        ReDim sListeGroupeOptions(NB_GroupeOptions - 1, 2)
        ' Row counter into sListeGroupeOptions, advanced once per option-type field.
        Dim z As Integer = 0

        For i = 0 To 5
            If sTypeChampsEditable(i) Like "option*" Then
                ' Column 1 receives the button count, for example "option2" → "2".
                sListeGroupeOptions(z, 1) = Val(Mid(sTypeChampsEditable(i), 7, 2)).ToString
                ' Column 2 receives the group box name, here "GroupBox5" for field 5.
                sListeGroupeOptions(z, 2) = "GroupBox" & (i).ToString
                z += 1
            End If
        Next

        sListeGroupeOptions(0, 0) = ""

        'Nombre total de radioButtons
        NB_TotalRadioButtonsFeuille = 0
        ' Sums the per-group button counts. With one group of 2, the radio table gets two rows (0
        ' and 1).
        For i = 0 To NB_GroupeOptions - 1
            NB_TotalRadioButtonsFeuille += CInt(sListeGroupeOptions(i, 1))
        Next
        ReDim sListeRadioButtons(NB_TotalRadioButtonsFeuille - 1, 2)
        Dim x As Integer = 0
        For i = 0 To NB_GroupeOptions - 1
            ' For each button of the group, the group number comes from Mid("GroupBox5", 9, 2) =
            ' "5". With the count of 2 this produces rows (5, 1) and (5, 2).
            For j = 0 To CInt(sListeGroupeOptions(i, 1)) - 1
                'No_GroupeOptions
                sListeRadioButtons(x, 0) = Val(Mid(sListeGroupeOptions(i, 2), 9, 2)).ToString  'No_GroupeOptions

                'No_RadioButton
                sListeRadioButtons(x, 1) = (j + 1).ToString

                x += 1
            Next
        Next
        ' Rows 0 and 1 are written directly, so the form needs at least two radio buttons in total
        ' or these lines go past the array's end.
        sListeRadioButtons(0, 2) = ""
        sListeRadioButtons(1, 2) = ""

        'Déclaration des objets de contrôles (tableaux de contrôles)
        FillListeControles()

        'Chargement de la valeur des objets de contrôle à partir de la BD SQL et attribution du focus
        LoadDataFeuille()

        ' Taken after LoadDataFeuille so it reflects the value read from the database in modify
        ' mode.
        sInitUsername = Txt_Feuille2.Text

    End Sub


    'DÉCLARER ACTION RELATIVE À LA FENÊTRE
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires on every activation, not only the first, so focus is set again each time
        ' the form comes back to the front. The literal 6 matches NB_ChampsEditable.
        Call SetFocusControle(Txt_Feuille0, 6, sChampsEditable, sTypeControleChampsEditable, gActionEnCours, CasesTexte, DateTimePicks, ComboBoxes)


    End Sub

    ''' <summary>
    ''' Clears every list and rebuilds it by walking the form's direct children, then the children
    ''' of each TabPage inside a TabControl. A control is kept only when both its type and its name
    ''' prefix match. Radio buttons are taken only from group boxes already collected. Because the
    ''' lists are cleared first, calling this twice does not duplicate entries. Controls nested any
    ''' other way are not collected.
    ''' </summary>
    Sub FillListeControles()
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Vider les listes
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        Dim TabPg As Control
        Dim TabPageCtl As Control
        Dim Ctl2 As Control

        'Ajouter les contrôles à leur tableau respectif
        For Each Ctl In Controls
            ' VB's And evaluates both sides. The Like pattern requires the name to start with
            ' Txt_Feuille, so other text boxes on the form are ignored.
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

        'Ajouter les contrôles enfants de TabPage (si applicable)
        For Each TabPg In Controls
            ' Only containers whose names start with TabControl are searched, and within them only
            ' children named TabPage*.
            If TabPg.Name Like "TabControl*" Then
                For Each TabPageCtl In TabPg.Controls
                    If TabPageCtl.Name Like "TabPage*" Then
                        For Each Ctl2 In TabPageCtl.Controls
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
        ' Runs after both scans so that group boxes placed on tab pages also contribute their
        ' radio buttons.
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills the controls according to gActionEnCours. In modify mode it reads one row for
    ''' Frm_Usagers.NoSeqEnCours and copies column j into the control whose name ends in j, choosing
    ''' how by sTypeControleChampsEditable(j). In add mode it writes
    ''' sValAjoutParDefautChampsEditable(j) instead. With any other action it changes nothing. If
    ''' the SELECT returns no row, it leaves the controls as Load set them.
    ''' </summary>
    Sub LoadDataFeuille()
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim iItem As Integer
        Dim bChampAModifier As Boolean
        Dim j As Integer
        Dim No_RadioButton As Integer
        If gActionEnCours = Action.Modifier Then
            'Formulation de la requête
            Call LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Usagers.NoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)

            'Lecture de l'enregistrement
            If Not FBReader.Read() Then Exit Sub

            'Remplissage des valeurs des différents objets de contrôle par la valeur dans la table SQL pour le champ associé
            For j = 0 To NB_ChampsEditable - 1
                ' gChampsAModifier names the one field to focus. For example "usPassword" puts
                ' focus in Txt_Feuille3 with its whole text selected.
                If sChampsEditable(j) = gChampsAModifier Then
                    bChampAModifier = True
                Else
                    bChampAModifier = False
                End If

                'CASE_TEXTE
                If sTypeControleChampsEditable(j) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & j.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(j), FBReader, j, "")
                            If bChampAModifier Then
                                ' A selection length covering the whole text combined with start 0
                                ' selects everything, so typing replaces the old value.
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                'DATEHEURE
                If sTypeControleChampsEditable(j) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & j.ToString Then
                            ' FormatChampsDBase returns "NULL" for a missing date. The picker is
                            ' then shown unchecked, holding today's date only as a placeholder.
                            If FormatChampsDBase(sTypeChampsEditable(j), FBReader, j, "") = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(j), FBReader, j, "")
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If

                            Select Case sTypeChampsEditable(j)
                                Case Is = "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case Is = "heure"
                                    ' Takes the locale's time pattern and strips ":ss", so the
                                    ' picker shows hours and minutes only.
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case Is = "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                                Case Else
                            End Select
                            If bChampAModifier Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                'CASE_A_COCHER
                If sTypeControleChampsEditable(j) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & j.ToString Then
                            ' Only a stored value of 1 checks the box; any other number leaves it
                            ' unchecked.
                            If CInt(FBReader.GetValue(j)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                'RADIOBUTTONS
                If sTypeControleChampsEditable(j) Like "boutons_radio*" Then
                    ' The stored number selects the button. For field 5, a value of 2 checks
                    ' RadioButton5_2. A value with no matching button leaves every button in the
                    ' group as it was.
                    No_RadioButton = FBReader.GetValue(j)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & j.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & j.ToString & "_" & No_RadioButton.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If

                'BOITE_IMAGE
                If sTypeControleChampsEditable(j) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & j.ToString Then
                            Try
                                ' The column holds an image file path. If the load fails, for
                                ' example because the file is missing, the box is simply left
                                ' empty.
                                PicBox.Image = System.Drawing.Image.FromFile(FBReader.GetString(j))    'Disk image file
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If

                'COMBOBOX
                If sTypeControleChampsEditable(j) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & j.ToString Then
                            For iItem = 0 To ComboBox.Items.Count - 1
                                ' Matches the stored key against each item's Value. A stored 0
                                ' lands on the N/D entry. If nothing matches, the box keeps the
                                ' first item that Load selected.
                                If CInt(FBReader.GetValue(j)) = CInt(CType(ComboBox.Items(iItem), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = iItem
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If

            Next

        ElseIf gActionEnCours = Action.Ajouter Then
            ' Unlike the modify branch, this loop does not check the control type. It tries every
            ' kind of control for each j and acts on whichever one carries that suffix.
            For j = 0 To NB_ChampsEditable - 1
                'CASE_TEXTE
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & j.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(j)
                    End If
                Next

                'DATEHEURE
                For Each DateTimePick In DateTimePicks
                    If DateTimePick.Name = "DateTimePicker" & j.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        ' "DateTimePicker" is 14 characters long, so the field index starts at
                        ' character 15. For example "DateTimePicker3" gives 3.
                        Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                            Case Is = "date"
                                DateTimePick.Format = DateTimePickerFormat.Short
                            Case Is = "heure"
                                DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                DateTimePick.Format = DateTimePickerFormat.Custom
                            Case Is = "heure:ss"
                                DateTimePick.Format = DateTimePickerFormat.Time
                            Case Else
                        End Select
                    End If
                    If DateTimePick.Name = "DateTimePicker" & j.ToString Then
                        ' A default of "NULL" shows the checkbox unchecked, so the field starts
                        ' empty. Any other default must parse as a date.
                        If sValAjoutParDefautChampsEditable(j) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = sValAjoutParDefautChampsEditable(j)
                        End If
                    End If
                Next

                'CASE_A_COCHER
                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & j.ToString Then
                        If sValAjoutParDefautChampsEditable(j) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next

                'BOITE_IMAGE
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & j.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next

                'RADIOBUTTONS
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & j.ToString Then
                        ' Mid("GroupBox5", 9, 2) = "5" is converted to the integer 5 and used to
                        ' build the button name RadioButton5_<default>.
                        No_RadioButton = Mid(GroupBox.Name, 9, 2)
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & No_RadioButton.ToString & "_" & sValAjoutParDefautChampsEditable(j) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Closes without saving; nothing has been written to the database at this point.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the INSERT from the current control values and refuses to run it when another row
    ''' already has the username in Txt_Feuille2. In that case it sets bCancel and leaves focus on
    ''' the name. Otherwise it executes the INSERT, then reads back the new key into NouvNoSeq. The
    ''' query text is returned whether or not it ran.
    ''' </summary>
    Public Function RetQueryINSERTINTO(Optional ByRef bCancel As Boolean = False) As Object
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim sListeChampsANouveau As String
        Dim sListeValuesDeChampsANouveau As String
        Dim sQueryInsert As Object
        Dim sListeChampsSpeciaux As String = ""

        sListeChampsANouveau = ""
        sListeValuesDeChampsANouveau = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        ' When the special-field list is empty nothing is appended, so the column list gets no
        ' stray leading comma.
        If RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sListeChampsSpeciaux = ", " & RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sListeChampsSpeciaux = ""
        End If

        'Création de la requête INSERT INTO
        sQueryInsert = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sListeChampsSpeciaux & ") VALUES(" & sListeValuesDeChampsANouveau & sListeChampsANouveau & ")"

        'Vérification qu'il n'y a pas déjà un enregistrement contenant le même nom d'usager dans la table SQL Usagers
        '-----------------------------------------------------------------
        LectureFBReader(FBReader, "SELECT COUNT(usNoSeq) AS Tot FROM " & sTableSeule & " WHERE usUsername = '" & Replace(Txt_Feuille2.Text, "'", "''") & "'", Nothing)
        ' The COUNT query always returns one row, so Read succeeds and column 0 is the number of
        ' users with that name. The name is placed in the SQL with its quotes doubled, so a name
        ' such as O'Neil stays inside the string literal.
        FBReader.Read()
        If FBReader.GetValue(0) > 0 Then
            MsgBox(ml_string(303, "Le nom d'usager inscrit existe déjà.  Corrigez s.v.p.  "), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Txt_Feuille2.Focus()
            Txt_Feuille2.SelectionStart = 0
            Txt_Feuille2.SelectionLength = Len(Txt_Feuille2.Text)
            ' Tells Enregistrer to keep the form open so the user can correct the name.
            bCancel = True
        Else
            ' The insert runs only after the count came back zero.
            ExecuteQuery(sQueryInsert)

            Dim mConn As New OleDb.OleDbConnection(ConnStr)
            ' The ? is an OLE DB positional parameter filled with the username. Since the count
            ' has just shown that no row held this name, the MAX key among rows with it is the row
            ' just inserted.
            Dim cmd As OleDb.OleDbCommand = RetCommandeParam(mConn, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule & " WHERE usUsername = ?", Txt_Feuille2.Text)
            mConn.Open()
            ' ExecuteScalar returns an Object, which is converted implicitly to the Integer key.
            NouvNoSeq = cmd.ExecuteScalar()
            mConn.Close()
        End If

        Return sQueryInsert
    End Function

    ''' <summary>
    ''' Builds the SET list from the controls and targets the row whose key equals gNoSeqEnCours.
    ''' The duplicate-name check runs only when the username differs from sInitUsername. When a
    ''' duplicate is found, bCancel is set and the query is returned without being executed.
    ''' </summary>
    Public Function RetQueryUPDATE(Optional ByRef bCancel As Boolean = False) As Object
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim sQueryUpdate As String = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        'Création de la requête UPDATE SET
        Dim sQueryUpdate2 As Object = "UPDATE " & sTableSeule & " SET " & sQueryUpdate & " WHERE " & sChampsRef & " = " & gNoSeqEnCours.ToString

        'Vérification qu'il n'y a pas déjà un enregistrement contenant le même nom d'usager dans la table SQL Usagers
        '-----------------------------------------------------------------
        If sInitUsername <> Txt_Feuille2.Text Then
            ' Same COUNT check as in the insert. Here any match belongs to another user, because
            ' this user's own row still holds sInitUsername.
            LectureFBReader(FBReader, "SELECT COUNT(usNoSeq) AS Tot FROM " & sTableSeule & " WHERE usUsername = '" & Replace(Txt_Feuille2.Text, "'", "''") & "'", Nothing)
            FBReader.Read()
            If FBReader.GetValue(0) > 0 Then
                MsgBox(ml_string(303, "Le nom d'usager inscrit existe déjà.  Corrigez s.v.p.  "), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
                Txt_Feuille2.Focus()
                Txt_Feuille2.SelectionStart = 0
                Txt_Feuille2.SelectionLength = Len(Txt_Feuille2.Text)

                bCancel = True
                Return sQueryUpdate2
            End If
        End If

        ' Reached only when the name is unchanged or not found in the table.
        ExecuteQuery(sQueryUpdate2)
        Return sQueryUpdate2
    End Function

    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Effectuer l'ajout ou la modif d'enregistrement
        Call Enregistrer()
    End Sub

    ''' <summary>
    ''' Single save path, reached from the button, the form's KeyPress and each text box's KeyPress.
    ''' It dispatches on gActionEnCours and closes the form only when bCancel is still False. After
    ''' a failed duplicate check the form stays open with the user's input intact.
    ''' </summary>
    Public Sub Enregistrer()
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Dim bCancel As Boolean = False
        If gActionEnCours = Action.Ajouter Then
            Call RetQueryINSERTINTO(bCancel)

            If bCancel = False Then
                ' The grid is refreshed through Frm_Usagers, not the FeuilleAppelante field. The
                ' new key is passed as the last argument; the modify branch passes 0 there.
                Frm_Usagers.RefreshGrid(True, False, False, False, 0, NouvNoSeq)    'Rafrîchir la grid

                'Fermer la fenêtre
                Me.Close()
                Me.Dispose()
            End If
        ElseIf gActionEnCours = Action.Modifier Then
            Call RetQueryUPDATE(bCancel)

            If bCancel = False Then
                Frm_Usagers.RefreshGrid(True, True, False, False, 0, 0)   'Rafrîchir la grid

                'Fermer la fenêtre
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub Txt_Feuille0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille0.KeyPress
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If e.KeyChar = ControlChars.Cr Then
            ' Unlike the form-level handler, e.Handled is not set here.
            Call Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille1.KeyPress
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If e.KeyChar = ControlChars.Cr Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille2.KeyPress
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If e.KeyChar = ControlChars.Cr Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille3.KeyPress
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If e.KeyChar = ControlChars.Cr Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille0_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Validated
        'FORMAT DE L'OBJET DE TEXTE
        FormatString(Txt_Feuille0, sTypeChampsEditable(0))
    End Sub

    Private Sub Txt_Feuille1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille1.Validated
        'FORMAT DE L'OBJET DE TEXTE
        FormatString(Txt_Feuille1, sTypeChampsEditable(1))
    End Sub

    Private Sub Txt_Feuille2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille2.Validated
        'FORMAT DE L'OBJET DE TEXTE
        FormatString(Txt_Feuille2, sTypeChampsEditable(2))
    End Sub

    Private Sub Txt_Feuille3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Validated
        'FORMAT DE L'OBJET DE TEXTE
        FormatString(Txt_Feuille3, sTypeChampsEditable(3))
    End Sub

    Private Sub Txt_Feuille0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.TextChanged

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'GESTION DES TEXTES EN MULTI-LINGUES
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub ml_UpdateControls()
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    End Sub

    Private Sub Frm_UsagersAjoutModif_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Pairs with the AddHandler in New. Without it, the LanguageChanged event would keep a
        ' delegate pointing at this disposed form.
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls
        FeuilleAppelante.Dispose() ' its LanguageChanged handler is released with it
    End Sub

    Public Sub New()
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Subscribed after InitializeComponent so that the controls exist before any
        ' language-change callback can run.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub
End Class
