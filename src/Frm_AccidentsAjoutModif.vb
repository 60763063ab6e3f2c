''' <summary>
''' Add/edit dialog for one Accidents row, driven by the field tables below. gActionAccidentsEnCours
''' picks the mode: 1 is edit and saves with UPDATE, 2 is add and saves with INSERT.
''' </summary>
Public Class Frm_AccidentsAjoutModif

    'valeurs par défaut des champs en mode Ajout, pour chaque champ
    Public sValAjoutParDefautChampsEditable() As String
    ''' <summary>
    ''' Key of the calling list's vehicle, with the driver's key below. In add mode it preselects
    ''' the combo, and it is passed back when the list is refreshed.
    ''' </summary>
    Public NoVehiculeEnCours As Integer = 0
    Public NoConducteurEnCours As Integer = 0
    Private FeuilleAppelante As Frm_Main = New Frm_Main
    Private NouvNoSeq As Integer = 0

    ''' <summary>
    ''' Field i binds to the control whose name ends in i (ComboBox0, DateTimePicker2,
    ''' Txt_Feuille3...). Renaming a control or reordering the field arrays breaks the link. Here 0
    ''' is the vehicle, 1 the driver, 2 the date, 3 the reference and 4 the note.
    ''' </summary>
    Public Const NB_ChampsEditable As Integer = 5
    'Liste des noms des champs qui vont être lus et modifiés dans la feuille d'AE (Dans la table principale de la feuille OU dans les tables secondaires!)
    Public sChampsEditable() As String
    'Titre des différents champs, qui servira comme titre dans le formulaire de Saisie au clavier
    Public sTitreChampsEditable() As String
    'donne le type de chaque champ
    Public sTypeChampsEditable() As String
    'donne le type de contrôle de saisie (textbox, checkbox...) de chaque champ
    Public sTypeControleChampsEditable() As String
    'donne les valeurs en cours de AE du champs (avant modif, on y met la BDD avant modif, après modif, on y met ce qui a été saisi. Ça sert à mettre à jour
    'la base de données
    Public sValEnCoursChampsEditable() As String

    'Liste des noms des champs spéciaux dont les valeurs doivent être lues et modifiées (ici, sont pris en charge les champs spéciaux servant à décrire la 
    'position dans la Table Toutes les infos des conducteurs)
    Public Const NB_ChampsSpeciaux As Integer = 0
    ''' <summary>
    ''' With NB_ChampsSpeciaux at 0, these are ReDimmed to (-1), which gives zero-length arrays
    ''' rather than Nothing.
    ''' </summary>
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String

    'Liste des ComboBox de la feuille et les champs sur lesquels ils sont liés
    Public NB_ComboBox As Integer = 2
    ''' <summary>
    ''' In sTableComboBox, row i holds the table in column 0 and the field index in column 1. In
    ''' sChampsComboBox, column 0 holds the SELECT list and column 1 the field index that picks the
    ''' target combo.
    ''' </summary>
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String

    'Liste des CheckBox de la feuille et les champs sur lesquels ils sont liés
    Public Const NB_GroupeOptions As Integer = 0
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    ''' <summary>
    ''' The UPDATE uses sTable, while the INSERT and the MAX lookup use sTableSeule; both must name
    ''' the same table.
    ''' </summary>
    Public sTable As String = "Accidents"
    Public sTableSeule As String = "Accidents"

    Public sChampsRef As String = "acNoSeq" ' en cas de clé primaire multiple, mettre les champs séparés par |

    Private FBReader As OleDb.OleDbDataReader
    Private FbComm As New OleDb.OleDbCommand

    'Stocke les références de la liste des cases à saisie texte (textbox ou combobox) en cours de la feuille
    Public CasesTexte As New List(Of TextBox)
    Public CasesACocher As New List(Of CheckBox)
    Public BoitesImage As New List(Of PictureBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton)
    Public GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Public ComboBoxes As New List(Of ComboBox)

    Dim Ctl As Control
    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim ComboBox As ComboBox
    Private ListeCasesTexte As New List(Of TextBox)

    ''' <summary>
    ''' Collects only controls whose names start with the listed prefixes, from the form and one
    ''' level inside GroupBox* containers; deeper nesting is not scanned. This must run before
    ''' LoadDataFeuille, which finds controls only through these lists.
    ''' </summary>
    Public Sub FillListeControles()
        'Vide les listes
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        'remplissage des listes à partir de ce que contient la feuille en cours (présence de GroupBox)
        For Each Ctl In Controls
            If TypeOf (Ctl) Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(Ctl)
            ElseIf TypeOf (Ctl) Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(Ctl)
            ElseIf TypeOf (Ctl) Is PictureBox And Ctl.Name Like "PictureBox*" Then
                BoitesImage.Add(Ctl)
            ElseIf TypeOf (Ctl) Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(Ctl)
            ElseIf TypeOf (Ctl) Is GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(Ctl)
            ElseIf TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next
        For Each GroupBox In GroupBoxes
            'On peut créer des groupes de boutons radio: ils doivent s'appeler GroupBox0, Groupbox 1, etc. et les boutons radio dedans doivent
            's'appeler RadioButton[N° du groupbox]_[N° pos dans le groupBox]
            For Each Ctl In GroupBox.Controls
                If TypeOf (Ctl) Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
                If TypeOf (Ctl) Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                    'on peut avoir un GroupBox avec les différentes options à l'intérieur
                    CasesTexte.Add(Ctl)
                ElseIf TypeOf (Ctl) Is CheckBox And Ctl.Name Like "ChkBox*" Then
                    CasesACocher.Add(Ctl)
                ElseIf TypeOf (Ctl) Is PictureBox And Ctl.Name Like "PictureBox*" Then
                    BoitesImage.Add(Ctl)
                ElseIf TypeOf (Ctl) Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                    DateTimePicks.Add(Ctl)
                ElseIf TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then
                    ComboBoxes.Add(Ctl)
                End If
            Next
        Next
    End Sub

    Public Sub LoadDataFeuille()
        'remplit les champs correspondants avec les infos de la BDD
        'utilise les variables de nom de champs et les contrôles associés pour faire une boucle

        Dim PositionRadioButton As Integer
        Dim sValRadioButton As Integer
        Dim Index As Integer
        Dim bThisOne As Boolean

        ' Mode 1 is edit: the row is read from the list that opened the dialog. Mode 2 is add:
        ' every field gets its default.
        If gActionAccidentsEnCours = gModif Then
            If bProvFrm_Main Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursAccidents, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            ElseIf bProvFrm_Personnel Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Personnel.NoSeqEnCoursAccidents, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            End If

            ' The loop reads reader column Index as field Index, so the query must return its
            ' columns in the order of sChampsEditable.
            If Not FBReader.Read() Then Exit Sub
            For Index = 0 To (NB_ChampsEditable - 1)
                ' The field named in gChampsAModifier gets its text selected and the focus.
                If sChampsEditable(Index) = gChampsAModifier Then
                    bThisOne = True
                Else
                    bThisOne = False
                End If
                'on gère les champs échelle
                If sTypeControleChampsEditable(Index) = "case_texte" Then
                    'on scanne toutes les cases de texte à la recherche de la case de texte
                    'dont le numéro du champ correspond
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & Index.ToString Then
                            'this is the one!
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(Index), FBReader, Index, "")
                            If bThisOne Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(Index) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & Index.ToString Then
                            ' A "NULL" date is shown as now with the check box cleared, because
                            ' the picker cannot hold an empty value.
                            If FormatChampsDBase(sTypeChampsEditable(Index), FBReader, Index, "") = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(Index), FBReader, Index, "")
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            'sets date format accordingly
                            Select Case sTypeChampsEditable(Index)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    ' The locale time pattern without seconds. For example,
                                    ' "HH:mm:ss" becomes "HH:mm".
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                                Case Else

                            End Select
                            If bThisOne Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Case à cocher
                If sTypeControleChampsEditable(Index) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & Index.ToString Then
                            ' Only a stored 1 checks the box; any other number clears it.
                            If CInt(FBReader.GetValue(Index)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                'boutons radio
                If sTypeControleChampsEditable(Index) Like "boutons_radio*" Then
                    sValRadioButton = FBReader.GetValue(Index)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & Index.ToString Then
                            'ici, on sait que c'est le bon Group Box, on va cocher le radio button correspondant à la valeur actuelle
                            For Each RadButt In BoutonsRadio
                                ' Buttons are named RadioButton{field}_{value}. For example, value
                                ' 3 of field 2 is RadioButton2_3.
                                If RadButt.Name = "RadioButton" & Index.ToString & "_" & sValRadioButton.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If

                'Boite-images
                If sTypeControleChampsEditable(Index) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & Index.ToString Then
                            Try
                                ' The field holds an image file path; any failure to load leaves
                                ' the box empty.
                                PicBox.Image = Image.FromFile(FBReader.GetString(Index))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            'the_picture_name the name of the picture in the database
                            Exit For
                        End If
                    Next
                End If

                'ComboBox
                If sTypeControleChampsEditable(Index) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & Index.ToString Then
                            ' Selects the item whose key equals the stored value. If nothing
                            ' matches, for example a vehicle filtered out as inactive, the
                            ' selection stays on item 0, "N/D".
                            For PositionRadioButton = 0 To ComboBox.Items.Count - 1
                                Trace.WriteLine(CType(ComboBox.Items.Item(PositionRadioButton), ValueDescriptionPair).Value)
                                If CInt(FBReader.GetValue(Index)) = CInt(CType(ComboBox.Items.Item(PositionRadioButton), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = PositionRadioButton
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            ' This runs after the loop, so edit mode ends with the focus on Txt_Feuille3, whatever
            ' bThisOne set.
            Txt_Feuille3.Focus()

        ElseIf gActionAccidentsEnCours = gAjout Then
            'ajout d'un nouveau champ
            'on donne des valeurs par défaut à modifier!
            For Index = 0 To (NB_ChampsEditable - 1)
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & Index.ToString Then
                        ' The default is used as a list position, not as a key: "0" selects the
                        ' "N/D" item.
                        ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(Index)
                    End If
                Next
                'on gère les champs échelle
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & Index.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(Index)
                    End If
                Next

                For Each DateTimePick In DateTimePicks
                    If DateTimePick.Name = "DateTimePicker" & Index.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        ' "DateTimePicker" is 14 characters, so Mid from 15 takes the field number
                        ' that follows. For example, "DateTimePicker2" gives "2", and so the date
                        ' type of field 2.
                        Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                            Case "date"
                                DateTimePick.Format = DateTimePickerFormat.Short
                            Case "heure"
                                DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                DateTimePick.Format = DateTimePickerFormat.Custom
                            Case "heure:ss"
                                DateTimePick.Format = DateTimePickerFormat.Time
                            Case Else

                        End Select

                    End If
                    If DateTimePick.Name = "DateTimePicker" & Index.ToString Then
                        ' "NULL" shows the check box unchecked. Other defaults are parsed by
                        ' CDate; the date default comes from Date.Today.ToString in the current
                        ' culture, so it parses back.
                        If sValAjoutParDefautChampsEditable(Index) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = CDate(sValAjoutParDefautChampsEditable(Index))
                        End If
                    End If
                Next

                'Case à cocher
                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & Index.ToString Then
                        If CDbl(sValAjoutParDefautChampsEditable(Index)) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next

                'de même avec la boîte image
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & Index.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next

                'nécessité de vider tous les boutons-radio, pour ne pas avoir de valeur par défaut cochée!!!
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & Index.ToString Then
                        'on récupère le numéro entre Groupbox##
                        sValRadioButton = Mid(GroupBox.Name, 9, 2)
                        For Each RadButt In BoutonsRadio
                            'le nom du radio bouton doit être "Radiobutton" + "N° Groupe" + "_" + NoFeuille.toString
                            If RadButt.Name = "RadioButton" & sValRadioButton.ToString & "_" & sValAjoutParDefautChampsEditable(Index) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next

                'Sélection du véhicule
                If bProvFrm_Main Then
                    For PositionRadioButton = 0 To ComboBox0.Items.Count - 1
                        If NoVehiculeEnCours = CLng(CType(ComboBox0.Items.Item(PositionRadioButton), ValueDescriptionPair).Value) Then
                            ComboBox0.SelectedIndex = PositionRadioButton
                        End If
                    Next
                ElseIf bProvFrm_Personnel Then
                    For PositionRadioButton = 0 To ComboBox1.Items.Count - 1
                        If NoConducteurEnCours = CInt(CType(ComboBox1.Items.Item(PositionRadioButton), ValueDescriptionPair).Value) Then
                            ComboBox1.SelectedIndex = PositionRadioButton
                        End If
                    Next
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Builds and runs the INSERT from the field arrays, then takes the new row's key as the
    ''' largest acNoSeq in the table. That key is the new row's only if keys grow and no other
    ''' insert lands between the two statements.
    ''' </summary>
    Public Function RetQueryINSERTINTO() As String
        Dim ChampsValues As String
        Dim ParamSuppl As String = ""
        Dim ChampsSpeciaux As String = ""
        Dim Query As String

        'Les numéros des équipements n'apparaissent pas car lorsqu'il faut les mettre à jour, c'est traité comme un champ spécial

        'valeur des champs
        ChampsValues = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        'action d'enregistrement des modifs en BDD

        If RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            ChampsSpeciaux = ", " & RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            ChampsSpeciaux = ""
        End If

        Query = "INSERT INTO " & sTableSeule & " (" & _
                RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & ChampsSpeciaux & _
                ") VALUES(" & ChampsValues & ParamSuppl & ")"
        ExecuteQuery(Query)

        'recherche de la valeur du nouveau NoSeq
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()

        NouvNoSeq = FBReader.GetValue(0)

        Return Query
    End Function

    ''' <summary>
    ''' The WHERE uses gNoSeqAccidentsEnCours, while LoadDataFeuille read the row through
    ''' NoSeqEnCoursAccidents of the calling form. Both must name the same record whenever the
    ''' dialog opens in edit mode.
    ''' </summary>
    Public Function RetQueryUPDATE() As String
        Dim Query As String

        Dim UpdateValues As String

        'valeur des champs
        UpdateValues = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        'action d'enregistrement des modifs en BDD
        Query = "UPDATE " & sTable & " SET " & UpdateValues & _
                " WHERE " & sChampsRef & " = " & gNoSeqAccidentsEnCours.ToString
        ExecuteQuery(Query)

        Return Query
    End Function

    ''' <summary>
    ''' A vehicle is required only when the dialog was not opened from Frm_Main, because there the
    ''' vehicle is fixed and ComboBox0 is disabled.
    ''' </summary>
    Public Sub Enregistrer()

        If bProvFrm_Main = False Then
            'on vérifie qu'un véhicule soit sélectionné (pas la peine de vérifier en cas de "datagrid" ou de colonne "fiche"
            If Not isPieceSel(ComboBox0) Then
                MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"))
                ComboBox0.Focus()
                Exit Sub
            End If
        End If

        'enregistre
        If gActionAccidentsEnCours = gAjout Then
            RetQueryINSERTINTO()
            If bProvFrm_Main Then
                ' Passes the new key to the calling list's refresh; an update passes 0 instead.
                Frm_Main.RefreshDatagridAccidents(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            Else
                Frm_Personnel.RefreshDatagridAccidents(NoConducteurEnCours, False, False, False, False, 0, NouvNoSeq)
            End If

        ElseIf gActionAccidentsEnCours = gModif Then
            RetQueryUPDATE()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridAccidents(NoVehiculeEnCours, True, False, False, False, 0, 0)
            Else
                Frm_Personnel.RefreshDatagridAccidents(NoConducteurEnCours, True, False, False, False, 0, 0)
            End If
        End If

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnSelVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim loop1 As Integer

        ' No list item is expected to carry this key. If the selection dialog leaves it unchanged,
        ' the loop matches nothing and the current choice stays.
        gNoVehiculeSelEnCours = 9999999

        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False

        For loop1 = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items.Item(loop1), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = loop1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the field tables and refills the combos each time the form is shown, in this order:
    ''' arrays, control lists, field definitions, combo items, then record data. LoadDataFeuille
    ''' selects combo items by key, so the items must exist first.
    ''' </summary>
    Private Sub Frm_AccidentsAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim loop1, loop2 As Integer
        Dim sCondition As String

        If Me.Visible Then
            sCondition = ""

            'Dimensionnement du tableaux
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            FillListeControles()

            'valeurs par défaut modifiables pour le mode Ajout
            'On met du "" par défaut, pour ne pas avoir de "Null" dans la query !!! cohérant avec AE
            sChampsEditable(0) = "acNoVehicule"
            sChampsEditable(1) = "acNoConducteur"
            sChampsEditable(2) = "acDate"
            sChampsEditable(3) = "acRef1"
            sChampsEditable(4) = "acNote"

            sValAjoutParDefautChampsEditable(0) = "0"
            sValAjoutParDefautChampsEditable(1) = "0"
            sValAjoutParDefautChampsEditable(2) = Date.Today.ToString
            sValAjoutParDefautChampsEditable(3) = ""
            sValAjoutParDefautChampsEditable(4) = ""

            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "nombre0"
            sTypeChampsEditable(2) = "date"
            sTypeChampsEditable(3) = "texte"
            sTypeChampsEditable(4) = "texte"

            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "combobox"
            sTypeControleChampsEditable(2) = "datetime_picker"
            sTypeControleChampsEditable(3) = "case_texte"
            sTypeControleChampsEditable(4) = "case_texte"

            'Remplissage des combobox
            If NB_ComboBox > 0 Then
                sTableComboBox(0, 0) = "Vehicules"
                sTableComboBox(0, 1) = "0"
                sTableComboBox(1, 0) = "Conducteurs"
                sTableComboBox(1, 1) = "1"
                ' Column 0 is the display text and column 1 the key. The fill loop reads them with
                ' GetString(0) and GetValue(1), so this order must stay.
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(0, 1) = "0"
                sChampsComboBox(1, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"
                sChampsComboBox(1, 1) = "1"

                For loop1 = 0 To NB_ChampsEditable - 1
                    If sTypeControleChampsEditable(loop1) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & loop1.ToString Then
                                ComboBox.Items.Clear()
                                'on vide tous les items avant de faire tourner le code qui suit
                                For loop2 = 0 To NB_ComboBox - 1
                                    ' Column 1 holds the field index as text. The comparison with
                                    ' the Integer loop1 converts it, so "1" matches ComboBox1.
                                    If sChampsComboBox(loop2, 1) = loop1 Then
                                        'on a trouvé le bon ComboBox, donc on sait quelle table lire pour avoir les sChampsComboBox(loop2, 0)

                                        sCondition = "SELECT " & sChampsComboBox(loop2, 0) & " FROM " & sTableComboBox(loop2, 0)
                                        If sTableComboBox(loop2, 0) = "Vehicules" Then
                                            sCondition = sCondition & " WHERE veInactif = 0"
                                        End If
                                        If sTableComboBox(loop2, 0) = "Conducteurs" Then
                                            'dans le cas de Conducteurs, on ne veut pas faire apparaître les inactifs ni les infos seules (coisConducteurs = 0)
                                            sCondition = sCondition & " WHERE coIsConducteur = 1" & " AND coInactif = 0"
                                        End If
                                        sCondition = sCondition & AjoutOrderByComboBox(sTableComboBox(loop2, 0))
                                        Exit For
                                    End If
                                Next

                                ' "N/D" with value 0 is always item 0. So a field with no vehicle
                                ' or driver stores 0, the add-mode default "0" selects it, and the
                                ' list is never empty.
                                ComboBox.Items.Add(New ValueDescriptionPair(0, "N/D"))

                                LectureFBReader(FBReader, sCondition, Nothing)

                                While FBReader.Read()
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While
                                If ComboBox.Items.Count > 0 Then
                                    ComboBox.SelectedIndex = 0
                                End If

                            End If
                        Next
                    End If
                Next
            End If

            'Que ce soit en ajout ou modif, on va remplir tous les champs avec ceux de la DB
            LoadDataFeuille()
        End If


        ' This also runs when the form is hidden, since it sits outside the If. It locks the
        ' selector the calling list already fixes: the vehicle from Frm_Main, the driver from
        ' Frm_Personnel.
        If bProvFrm_Main Then
            ComboBox0.Enabled = False
            btnSelVehicule.Enabled = False
        ElseIf bProvFrm_Personnel Then
            ComboBox1.Enabled = False
            Button1.Enabled = False
            btnAjoutConducteur.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' KeyPreview is set in the designer, so Enter pressed in any control reaches this handler and
    ''' saves.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim loop1 As Integer

        gNoConducteurSelEnCours = 9999999

        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False
        Frm_Personnel.bSelConducteursSeul = False

        For loop1 = 0 To ComboBox1.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(CType(ComboBox1.Items.Item(loop1), ValueDescriptionPair).Value) Then
                ComboBox1.SelectedIndex = loop1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Saves the global action, key and cancel flag, opens the driver form in add mode with key 0,
    ''' then restores them. The new driver is selected only if gNoConducteurSelEnCours holds its key
    ''' afterwards.
    ''' </summary>
    Private Sub btnAjoutConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutConducteur.Click
        'on modifie temporairement la valeur de la action en cours de la feuille conducteur en ajout
        'le ramène à modif ensuite
        Dim sConducteurs As String = ""
        Dim providerActionSave As Integer
        Dim NoConducteurActerionSave As Long
        Dim AnnulationSave As Boolean
        Dim loop1 As Integer
        ' push action values onto stack
        providerActionSave = gActionEnCours
        NoConducteurActerionSave = gNoSeqEnCours
        AnnulationSave = gAnnulation
        gNoSeqEnCours = 0

        gActionEnCours = gAjout
        bProvFrm_AccidentsAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_AccidentsAjoutModif = False
        'pop action values OUT of stack
        gActionEnCours = providerActionSave
        gNoSeqEnCours = NoConducteurActerionSave

        If gbOKPressed Then
            'rafraichit la liste de sélection des conducteurs
            ComboBox1.Items.Clear()
            sConducteurs = "SELECT " & sChampsComboBox(1, 0) & " FROM " & sTableComboBox(1, 0) & " WHERE coIsConducteur = 1 AND coInactif = 0" & AjoutOrderByComboBox(sTableComboBox(1, 0))
            ComboBox1.Items.Add(New ValueDescriptionPair(0, "N/D"))
            ComboBox1.SelectedIndex = 0

            LectureFBReader(FBReader, sConducteurs, Nothing)
            While FBReader.Read()
                ComboBox1.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While

            If ComboBox1.Items.Count > 0 Then
                ComboBox1.SelectedIndex = 0
            End If
            'Sélectionne le conducteur qui a été ajouté (sans sortir de la fenêtre avec save clicked)
            For loop1 = 0 To ComboBox1.Items.Count - 1
                If gNoConducteurSelEnCours = CLng(CType(ComboBox1.Items.Item(loop1), ValueDescriptionPair).Value) Then
                    ComboBox1.SelectedIndex = loop1
                End If
            Next
            FBReader.Close()
        End If
        ' restore flag
        gAnnulation = AnnulationSave
    End Sub

    Private Sub btnSelVehicule_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        Dim loop1 As Integer

        gNoVehiculeSelEnCours = 9999999

        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False

        For loop1 = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items.Item(loop1), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = loop1
            End If
        Next

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'SetFocusControle doit retourner le contrôle qui a le focus
        'on ne passe pas directement Txt_Feuille1 en cas de ByRef (trop dangereux , peut être null, etc..)
        'ceci est un contournement!!

        Dim TheControlWhereToSetTheFocus As Control = Txt_Feuille3

        SetFocusControle(TheControlWhereToSetTheFocus, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionAccidentsEnCours, CasesTexte, DateTimePicks, ComboBoxes)

        'récupère le contrôle ave le focus
        Txt_Feuille3 = TheControlWhereToSetTheFocus

    End Sub

    ''' <summary>
    ''' sender is late-bound, so this file needs Option Strict Off, and every control in the Handles
    ''' list must have a BackColor.
    ''' </summary>
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Enter, DateTimePicker2.Enter, Txt_Feuille4.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Leave, DateTimePicker2.Leave, Txt_Feuille4.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_AccidentsAjoutModif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
