''' <summary>
''' Add-and-edit dialog for one delivery row of the Livraisons table, keyed by liNoSeq. Each time
''' the form becomes visible, the VisibleChanged handler rebuilds parallel metadata arrays for the
''' 13 editable fields, gathers the form's controls into typed lists, fills the five vehicle and
''' person comboboxes from the database, then calls LoadDataFeuille to copy either the current
''' record (gModif) or default values (gAjout) into the controls. Controls are bound to fields only
''' by name, a prefix plus the field index, such as ComboBox0 or Txt_Feuille7. Enregistrer
''' validates, runs an INSERT or UPDATE built from those arrays, refreshes Frm_Main's delivery grid
''' and closes.
''' </summary>
Public Class Frm_LivraisonsAjoutModif

    Dim sMemTempsTotal As String
    Dim sMemMontantTotal As String
    Dim bFormLoadFini As Boolean = False
    ''' <summary>
    ''' Vehicle key shared with the caller: in add mode LoadDataFeuille selects the matching
    ''' ComboBox0 entry and reads that vehicle's capacity, and Enregistrer overwrites it from the
    ''' ComboBox0 selection before refreshing the grid for that vehicle.
    ''' </summary>
    Public NoVehiculeEnCours As Integer = 0
    Dim lMemOdoDebutModif As Long
    ''' <summary>
    ''' Default value per field index used in add mode. Entries are strings even for combobox
    ''' indexes, checkbox states and times, and "NULL" means a date picker is shown unchecked. Sized
    ''' and filled in the VisibleChanged handler.
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String
    Dim FeuilleAppelante As New Frm_Main
    ''' <summary>
    ''' Key of the row just inserted, read back by RetQueryINSERTINTO and passed by Enregistrer to
    ''' RefreshDatagridLivraisons.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0
#Region "Déclaration des variables globales"
    '---------------------------------
    'Déclaration des variables globales
    '---------------------------------

    'Champs Editable


    Public Const NB_ChampsEditable As Integer = 13
    ''' <summary>
    ''' Parallel arrays indexed by field number 0 to NB_ChampsEditable - 1: column name, title, data
    ''' type (nombre0, date, heure, options2, texte), control kind (combobox, datetime_picker,
    ''' boutons_radio2, case_texte) and current value. Index n of every array must describe the same
    ''' column, and the control bound to it must carry n in its name.
    ''' </summary>
    Public sChampsEditable(), sTitreChampsEditable(), sTypeChampsEditable(), sTypeControleChampsEditable(), sValEnCoursChampsEditable() As String
    'Champs Spéciaux (sauvegardés dans la BD mais ni editables ni calculés)
    Public Const NB_ChampsSpeciaux As Integer = 0
    ''' <summary>
    ''' With NB_ChampsSpeciaux at 0 these are redimensioned to (-1), which gives empty arrays, so no
    ''' extra columns join the INSERT or UPDATE.
    ''' </summary>
    Public sNomChampsSpeciaux(), sValChampsSpeciaux(), sTypeChampsSpeciaux() As String
    'Champs ComboBox
    Public NB_ComboBox As Integer = 5
    ''' <summary>
    ''' Row n2 of each two-column array describes one lookup: column 0 holds the table name or the
    ''' SELECT list, column 1 holds, as text, the field index whose ComboBox it fills.
    ''' </summary>
    Public sTableComboBox(,), sChampsComboBox(,) As String
    'Champs GroupeOptions (n boutons radio)
    Public Const NB_GroupeOptions As Integer = 1
    Dim NB_TotalRadioButtonsFeuille As Integer
    ''' <summary>
    ''' sListeGroupeOptions keeps, per option group, the button count in column 1 and the group box
    ''' name in column 2; sListeRadioButtons keeps one row per radio button with the field number in
    ''' column 0 and the 1-based button number in column 1.
    ''' </summary>
    Public sListeRadioButtons(,), sListeGroupeOptions(,) As String
    '-----------------------------------------------
    'Paramètres spécifiques de la feuille
    Public sTable As String = "Livraisons"
    Public sTableSeule As String = "Livraisons"
    ''' <summary>
    ''' Primary key column, used in the UPDATE WHERE clause and to read back the newest key after an
    ''' insert.
    ''' </summary>
    Public sChampsRef As String = "liNoSeq"


    'Définition des variables nécessaires pour la lectures de colonnes
    'dans la base de données
    Dim FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand
#End Region

#Region "Déclaration des variables globales feuille"
    'Déclaration des tableaux qui pointe sur les controles de la feuille
    Public CasesTexte As New List(Of TextBox)
    Public CasesACocher As New List(Of CheckBox)
    Public BoitesImage As New List(Of PictureBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton)
    Public GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Public ComboBoxes As New List(Of ComboBox)
    ''' <summary>
    ''' Loop variables shared by the For Each loops of several methods; their values carry no
    ''' meaning between calls.
    ''' </summary>
    Dim Ctl As Control '1 control
    Dim Txt As TextBox 'en vue de l'identification par "Txt.Name" de chaque
    Dim Chk As CheckBox 'control Txt ou Chk de la Feuille
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim ComboBox As ComboBox
    Dim ListeCasesTexte As New List(Of TextBox)
#End Region

#Region "Code associé à l'entrée au clavier"
    '---------------------
    'Code associé à l'entrée au clavier
    '---------------------
    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' On every activation, focus placement is handed to SetFocusControle together with the
        ' field metadata, the current delivery action and the control lists, with Txt_Feuille7
        ' (the route field) as first argument.
        SetFocusControle(Txt_Feuille7, NB_ChampsEditable, sChampsEditable, _
                         sTypeControleChampsEditable, gActionLivraisonsEnCours, _
                         CasesTexte, DateTimePicks, ComboBoxes)
    End Sub
#End Region

#Region "Code associé au remplissage des cases texte et des comboBox"
    '-----------------------------------------------
    'Code associé au remplissage des cases texte et des comboBox
    '-----------------------------------------------
    Public Sub FillListeControles()

        'Remplissage Liste cases texte  
        CasesTexte.Clear()

        ' Every list is cleared first because the VisibleChanged handler calls this each time the
        ' form is shown, and appending again would duplicate entries.
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        ' First pass covers direct children of the form, classified by both type and name prefix,
        ' so a control whose name lacks the expected prefix is never bound to a field.
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(Ctl)
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(Ctl)
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then 'boites image
                BoitesImage.Add(Ctl)
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(Ctl)
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(Ctl)
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next
        ' GroupBox6 carries field 6, the boutons_radio2 option group; adding it here makes the
        ' second loop collect its radio buttons, which LoadDataFeuille finds by the names
        ' RadioButton6_n.
        GroupBoxes.Add(GroupBox6)

        'Pour chaque groupbox de la meModif
        For Each GroupBox In GroupBoxes
            ' Second pass looks one level inside each group box. Radio buttons are collected only
            ' here, so a radio button placed directly on the form is never in BoutonsRadio.
            For Each Ctl In GroupBox.Controls()
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
                If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                    CasesTexte.Add(Ctl)
                ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                    CasesACocher.Add(Ctl)
                ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then 'boites image
                    BoitesImage.Add(Ctl)
                ElseIf TypeOf Ctl Is DateTimePicker And (Ctl.Name Like "DateTimePicker*" Or Ctl.Name Like "DateTimePicker*_Time") Then
                    DateTimePicks.Add(Ctl)
                ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                    ComboBoxes.Add(Ctl)
                End If
            Next Ctl
        Next GroupBox

    End Sub
    ''' <summary>
    ''' Copies values into the controls according to gActionLivraisonsEnCours: gModif reads the
    ''' current record, gAjout writes sValAjoutParDefautChampsEditable, and any other action leaves
    ''' the controls as the combobox filling left them. Each field index n is matched to a control
    ''' by name (Txt_FeuilleN, DateTimePickerN, ChkBoxN, GroupBoxN, PictureBoxN, ComboBoxN), so it
    ''' must run after FillListeControles and after the comboboxes have their items.
    ''' </summary>
    Public Sub LoadDataFeuille()

        Dim NoColChamp As Integer
        Dim iItem As Integer
        Dim bCeChampEstLeChampEnCours As Boolean
        Dim NoRadioButtonSel As Integer

        'En mode Modification
        If gActionLivraisonsEnCours = gModif Then
            'Lecture base de données
            Call LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursLivraisons, _
                                                    NB_ChampsEditable, sChampsEditable, _
                                                    sTable, sChampsRef), Nothing)

            '----------------
            'Remplissage des champs
            If Not FBReader.Read() Then Exit Sub
            ' Reader column NoColChamp is taken as field NoColChamp, which holds only while
            ' RetQuerySelonNoSeq selects the columns in sChampsEditable order. When no row comes
            ' back, the method has already exited with the controls untouched.
            For NoColChamp = 0 To NB_ChampsEditable - 1
                'Controle type CaseTexte
                If sChampsEditable(NoColChamp) = gChampsAModifier Then
                    ' gChampsAModifier names the column the caller wants edited; that field's
                    ' control gets focus, and a text box also gets its whole text selected.
                    bCeChampEstLeChampEnCours = True
                Else
                    bCeChampEstLeChampEnCours = False
                End If
                ' The blocks below are tested in turn for each field; once a control matches, the
                ' GoTo skips the rest of that search, and the later blocks fail their control-kind
                ' test, so the loop moves on to the next field.
                If sTypeControleChampsEditable(NoColChamp) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" + NoColChamp.ToString Then
                            'Mise à jour de la case texte
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(NoColChamp), _
                                                         FBReader, NoColChamp, "")
                            If bCeChampEstLeChampEnCours Then 'si ce champ est le champ en cours
                                'alors on sélectionne le texte et on le place au 1er plan
                                Txt.SelectionLength = Txt.Text.Length : Txt.SelectionStart = 0 : Txt.Focus()
                            End If
                            GoTo SuiteFillDateTime
                        End If
                    Next
                End If
SuiteFillDateTime:
                'Controle type DateTimePick
                If sTypeControleChampsEditable(NoColChamp) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" + NoColChamp.ToString Or DateTimePick.Name = "DateTimePicker" + NoColChamp.ToString + "_Time" Then
                            'Mise à jour du DateTimepicker
                            If FormatChampsDBase(sTypeChampsEditable(NoColChamp), FBReader, NoColChamp, "") = "NULL" Then
                                ' A NULL column is shown as an unchecked picker holding the
                                ' current time, since a picker always needs some value.
                                DateTimePick.Value = DateTime.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(NoColChamp), _
                                                                       FBReader, NoColChamp, "")
                                ' Checked is only set when the picker displays a checkbox; without
                                ' one the picker always holds a value.
                                If DateTimePick.ShowCheckBox Then DateTimePick.Checked = True
                            End If
                            Select Case sTypeChampsEditable(NoColChamp)
                                Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    ' For heure fields the locale time pattern is used with ":ss"
                                    ' removed, so a pattern such as HH:mm:ss becomes HH:mm and
                                    ' seconds are hidden; heure:ss keeps the standard time format
                                    ' with seconds.
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, _
                                                                 ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bCeChampEstLeChampEnCours Then
                                DateTimePick.Focus() : GoTo SuiteFillCasesCocher
                            Else : GoTo SuiteFillCasesCocher
                            End If
                        End If
                    Next
                End If
SuiteFillCasesCocher:
                'Controle type CaseACocher
                If sTypeControleChampsEditable(NoColChamp) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" + NoColChamp.ToString Then
                            ' Checkbox columns are stored as integers: exactly 1 checks the box,
                            ' any other value clears it.
                            If CInt(FBReader.GetValue(NoColChamp)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            GoTo SuiteFillBoutonsRadio
                        End If
                    Next
                End If
SuiteFillBoutonsRadio:
                'Controle type BoutonsRadio
                If sTypeControleChampsEditable(NoColChamp) Like "boutons_radio*" Then
                    ' The stored integer is the 1-based button number: a value of 2 in field 6
                    ' checks RadioButton6_2 inside GroupBox6, and WinForms then clears the other
                    ' buttons sharing that group box.
                    NoRadioButtonSel = FBReader.GetValue(NoColChamp)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" + NoColChamp.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" + NoColChamp.ToString + "_" + NoRadioButtonSel.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next RadButt
                        End If
                    Next
                End If
SuiteFillBoitesImage:
                'Controle type BoitesImage
                If sTypeControleChampsEditable(NoColChamp) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" + NoColChamp.ToString Then
                            Try
                                ' The column holds an image file path; a missing or unreadable
                                ' file, or a non-string value, leaves the picture box empty
                                ' instead of raising.
                                PicBox.Image = Image.FromFile(FBReader.GetString(NoColChamp))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            GoTo SuiteFillComboBox
                        End If
                    Next
                End If
SuiteFillComboBox:
                'Controle type ComboBox
                If sTypeControleChampsEditable(NoColChamp) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" + NoColChamp.ToString Then

                            For iItem = 0 To ComboBox.Items.Count - 1
                                ' Writes the raw column value to the trace output once per item
                                ' compared.
                                Trace.WriteLine(FBReader.GetValue(NoColChamp))
                                ' Selects the first item whose ValueDescriptionPair key equals the
                                ' stored key; for example a stored 0 selects the N/D entry at
                                ' index 0. With no match, the index 0 chosen during filling
                                ' remains.
                                If CInt(FBReader.GetValue(NoColChamp)) = CInt(CType(ComboBox.Items.Item(iItem), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = iItem
                                    Exit For
                                End If
                            Next iItem
                        End If
                    Next
                End If
SuiteCasesTextePourcentage:
            Next

        ElseIf gActionLivraisonsEnCours = gAjout Then
            ' Add mode: each field index is offered to every control list, and only controls named
            ' with that index change, so fields without a control of a given kind are untouched.
            For NoColChamp = 0 To NB_ChampsEditable - 1
                'Controle type ComboBox
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" + NoColChamp.ToString Then
                        ' The default string becomes an index, not a key: "0" selects position 0,
                        ' which is the N/D entry placed first when the combobox was filled.
                        ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(NoColChamp)
                    End If
                Next
                'Controle type CaseTexte
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" + NoColChamp.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(NoColChamp)
                    End If
                Next
                'Controle type DateTimePick
                For Each DateTimePick In DateTimePicks
                    'On enlève la possibilité de saisir une date manuellement
                    If DateTimePick.Name = "DateTimePicker" + NoColChamp.ToString Or _
                      DateTimePick.Name = "DateTimePicker" + NoColChamp.ToString + "_Time" Then


                        If DateTimePick.Name = "DateTimePicker" + NoColChamp.ToString Then
                            ' Mid from position 15 takes the characters after the 14-letter prefix
                            ' DateTimePicker, so DateTimePicker5 gives 5 and the type is read for
                            ' that same field.
                            Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                                Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, _
                                                                 ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                        ElseIf DateTimePick.Name = "DateTimePicker" + NoColChamp.ToString + "_Time" Then
                            ' Same format choice for the _Time companion picker, with the field
                            ' index obtained from ConvertNombreValide applied to the control name.
                            Select Case sTypeChampsEditable(ConvertNombreValide(DateTimePick.Name))
                                Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, _
                                                                 ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                        End If


                        If DateTimePick.Name = "DateTimePicker" + NoColChamp.ToString Then
                            ' A NULL default shows a checkbox left unchecked; otherwise the
                            ' default is assigned, e.g. field 5 receives today's date.
                            If sValAjoutParDefautChampsEditable(NoColChamp) = "NULL" Then
                                DateTimePick.ShowCheckBox = True : DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = sValAjoutParDefautChampsEditable(NoColChamp)
                            End If
                        ElseIf DateTimePick.Name = "DateTimePicker" + NoColChamp.ToString + "_Time" Then
                            If sValAjoutParDefautChampsEditable(NoColChamp) = "NULL" Then
                                DateTimePick.ShowCheckBox = True : DateTimePick.Checked = False
                            Else
                                ' A _Time picker receives today's date joined with the default
                                ' time, so "00:00" becomes today at midnight, because a picker
                                ' value needs a full date.
                                DateTimePick.Value = Today.Date & " " & sValAjoutParDefautChampsEditable(NoColChamp)
                            End If
                        End If
                    End If
                Next
                'Controle type CaseACocher
                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" + NoColChamp.ToString Then
                        ' The string default is compared as a number: "0" leaves the box
                        ' unchecked, any other number checks it.
                        If sValAjoutParDefautChampsEditable(NoColChamp) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next
                'Controle type BoitesImage
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" + NoColChamp.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next
                'Controle type BoutonsRadio
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" + NoColChamp.ToString Then
                        ' Mid from position 9 skips the 8-letter prefix GroupBox, so GroupBox6
                        ' yields 6; with the default "1" this checks RadioButton6_1.
                        NoRadioButtonSel = CInt(Mid(GroupBox.Name, 9, 2))
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" + NoRadioButtonSel.ToString + "_" + sValAjoutParDefautChampsEditable(NoColChamp) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next

                ' Selects the ComboBox0 item whose key equals NoVehiculeEnCours, a later match
                ' overriding an earlier one; with no match the index set above stays. This step
                ' and the capacity lookup sit inside the field loop and give the same result on
                ' every pass.
                For iItem = 0 To ComboBox0.Items.Count - 1
                    'On vérifie si le vehicule sélectionné est chargeable
                    If NoVehiculeEnCours = CLng(CType(ComboBox0.Items.Item(iItem), ValueDescriptionPair).Value) Then
                        ComboBox0.SelectedIndex = iItem
                    End If
                Next iItem

                ' Fills field 11 (LICAPACITECAMIONKG) with the vehicle's VECAPACITECHARGEMENT read
                ' from Vehicules, the integer key being concatenated into the WHERE clause.
                Txt_Feuille11.Text = RetUneValeurDBase("VECAPACITECHARGEMENT", _
                                                       "Vehicules", _
                                                       "WHERE veNoSeq = " & NoVehiculeEnCours.ToString, _
                                                       "INT", _
                                                       False)
            Next

        End If
    End Sub
#End Region

#Region " Création de la Requête 'INSERT' 'UPDATE' "
    ''' <summary>
    ''' Builds and runs the INSERT for a new delivery, stores its key in NouvNoSeq and returns the
    ''' SQL text. The column list and the value list both come from helpers driven by the same
    ''' arrays, so their order and count must agree.
    ''' </summary>
    Public Function RetQueryINSERTINTO() As String
        Dim sValChamps, sQuery, sSuiteValuesINSERT, sChampsSpec As String
        sSuiteValuesINSERT = ""
        sChampsSpec = ""

        sValChamps = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, _
                                          sTypeChampsEditable, sValEnCoursChampsEditable, _
                                          sValChampsSpeciaux)

        ' The special-field list is prefixed with a comma only when non-empty; with none,
        ' sChampsSpec stays empty and the column list closes cleanly.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sChampsSpec = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sChampsSpec = ""
        End If


        sQuery = "INSERT INTO " & sTableSeule & " (" & _
                RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sChampsSpec & ") VALUES(" & _
                sValChamps & sSuiteValuesINSERT & ")"

        ExecuteQuery(sQuery)

        'récupération du NoSeq nouvellement créé
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        ' The new key is read as MAX(liNoSeq) straight after the insert, which relies on keys
        ' increasing and no other insert landing in between.
        FBReader.Read()

        ' Kept for Enregistrer, which passes it to the grid refresh so the new row can be located.
        NouvNoSeq = FBReader.GetValue(0)

        Return sQuery

    End Function
    ''' <summary>
    ''' Updates every editable column of the row whose liNoSeq equals gNoSeqLivraisonsEnCours and
    ''' returns the SQL; that global must name the same record LoadDataFeuille read through
    ''' Frm_Main.NoSeqEnCoursLivraisons.
    ''' </summary>
    Public Function RetQueryUPDATE() As String
        Dim sValChamps, sQuery As String
        sValChamps = RetListeValuesUPDATE(Me, sChampsEditable, _
                                          NB_ChampsEditable, NB_ChampsSpeciaux, _
                                          sTypeChampsEditable, sValEnCoursChampsEditable, _
                                          sValChampsSpeciaux, sNomChampsSpeciaux)

        sQuery = "UPDATE " & sTable & " SET " & sValChamps & " WHERE " & sChampsRef & " = " & gNoSeqLivraisonsEnCours.ToString
        ExecuteQuery(sQuery)
        Return sQuery
    End Function
#End Region

#Region "Bouttons"
    '-----------------------------------
    'Bouttons et "Me_modif"
    '-----------------------------------
    Public Sub Enregistrer()
        ' The vehicle check is skipped when bProvFrm_Main is true; ComboBox0 is then disabled and
        ' keeps the vehicle already set by LoadDataFeuille.
        If bProvFrm_Main = False Then
            If isPieceSel(ComboBox0) = False Then
                MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager") : ComboBox0.Focus() : Exit Sub
            End If
        End If
        ' Each failed check shows a message, moves focus to the offending control and returns,
        ' leaving the form open with nothing written.
        If isPieceSel(ComboBox1) = False Then
            MsgBox(ml_string(2368, "Vous devez sélectionner un conducteur!"), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager") : ComboBox1.Focus() : Exit Sub
        End If
        ' The route is the only required text field; blank text stops the save.
        If Txt_Feuille7.Text = "" Then
            MsgBox(ml_string(3058, "Vous devez inscrire une route!"), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager") : Txt_Feuille7.Focus() : Exit Sub
        End If

        ' The vehicle key for the grid refresh is taken from ComboBox0 and replaces
        ' NoVehiculeEnCours; with N/D selected it is 0.
        NoVehiculeEnCours = CInt(CType(ComboBox0.Items.Item(ComboBox0.SelectedIndex), ValueDescriptionPair).Value)

        If gActionLivraisonsEnCours = gAjout Then
            RetQueryINSERTINTO()
            ' Refreshes Frm_Main's grid for this vehicle, passing the freshly inserted key as the
            ' last argument.
            Frm_Main.RefreshDatagridLivraisons(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
        Else
            If gActionLivraisonsEnCours = gModif Then
                RetQueryUPDATE()
                ' In edit mode the edited record's key is passed instead, converted to Integer.
                Frm_Main.RefreshDatagridLivraisons(NoVehiculeEnCours, False, False, False, False, 0, CInt(gNoSeqLivraisonsEnCours))
            End If
        End If
        ' The form is closed and disposed after either save path; only a failed validation keeps
        ' it open.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub btnAnnuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAnnuler.Click
        ' Cancel writes nothing and does not refresh Frm_Main's grid.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Frm_LivraisonsAjoutModif_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
#End Region

#Region "Déclaration des fonctions génériques pour les feuilles du projet"
    Public Sub RefreshLblUnitDist()
    End Sub
    ''' <summary>
    ''' Set-up runs each time the form becomes visible rather than once at load: arrays are resized
    ''' and refilled, controls re-listed, comboboxes re-queried and values loaded, so a reshown form
    ''' follows the current action and record.
    ''' </summary>
    Private Sub Frm_ReleveOdometreAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            bFormLoadFini = False
            Dim sLocal As String = ""
            Dim n, n2, x, z, taillequery As Integer

            'Redimensionnement des Arrays pour compter chaque champ
            'Initialisation des variables propres à chaque fiche
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
            ' Every parallel array is sized from NB_ChampsEditable; adding a field needs the
            ' constant raised and an entry set in each array below.
            ReDim sChampsEditable(NB_ChampsEditable - 1) : ReDim sTitreChampsEditable(NB_ChampsEditable - 1) : ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1) : ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1) : ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1) : ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ' The second dimension 0 to 1 gives the two columns described at the declaration of
            ' these arrays.
            ReDim sTableComboBox(NB_ComboBox - 1, 1) : ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            ' The control lists must exist before the comboboxes are filled and before
            ' LoadDataFeuille searches them.
            FillListeControles()

            'DEFINITION DES PARAMETRES DES CHAMPS EDITABLES
            '----------------------------------------------
            'DEFINITION DE:  sChampsEditable()
            '                sTypeChampsEditable()
            '                sTypeControleChampsEditable
            '                sValEnCoursChampsEditable
            '                sValAjoutParDefautChampsEditable
            'sChampsEditable()
            sChampsEditable(0) = "liNoVehicule"
            sChampsEditable(1) = "LINOCONDUCTEURS"
            sChampsEditable(2) = "LINOASSISTANT1"
            sChampsEditable(3) = "LINOASSISTANT2"
            sChampsEditable(4) = "LINOASSISTANT3"
            sChampsEditable(5) = "LIDATE"
            sChampsEditable(6) = "LITYPELIVRAISON"
            sChampsEditable(7) = "LIROUTE"
            sChampsEditable(8) = "LIHREDEPART"
            sChampsEditable(9) = "LIHREARRIVE"
            sChampsEditable(10) = "LICARGAISONKG"
            sChampsEditable(11) = "LICAPACITECAMIONKG"
            sChampsEditable(12) = "LINOTE"

            'SValAjoutParDefautChampsEditable
            sValAjoutParDefautChampsEditable(0) = "0"
            sValAjoutParDefautChampsEditable(1) = "0"
            sValAjoutParDefautChampsEditable(2) = "0"
            sValAjoutParDefautChampsEditable(3) = "0"
            sValAjoutParDefautChampsEditable(4) = "0"
            ' Date.Today is stored as a string through implicit conversion and assigned back to
            ' the date picker in add mode.
            sValAjoutParDefautChampsEditable(5) = Date.Today()
            ' Default option 1 makes add mode check RadioButton6_1.
            sValAjoutParDefautChampsEditable(6) = "1"
            sValAjoutParDefautChampsEditable(7) = ""
            ' Time defaults are joined with today's date when applied to a _Time picker.
            sValAjoutParDefautChampsEditable(8) = "00:00"
            sValAjoutParDefautChampsEditable(9) = "00:00"
            sValAjoutParDefautChampsEditable(10) = "0"
            sValAjoutParDefautChampsEditable(11) = "0"
            sValAjoutParDefautChampsEditable(12) = ""

            'sTypeChampsEditable()
            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "nombre0"
            sTypeChampsEditable(2) = "nombre0"
            sTypeChampsEditable(3) = "nombre0"
            sTypeChampsEditable(4) = "nombre0"
            sTypeChampsEditable(5) = "date"
            ' In options2 the digit after "options" is the number of radio buttons, read back with
            ' Mid when the option lists are built.
            sTypeChampsEditable(6) = "options2"
            sTypeChampsEditable(7) = "texte"

            sTypeChampsEditable(8) = "heure"
            sTypeChampsEditable(9) = "heure"
            sTypeChampsEditable(10) = "nombre0"
            sTypeChampsEditable(11) = "nombre0"
            sTypeChampsEditable(12) = "texte"

            'sTypeControleChampsEditable()
            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "combobox"
            sTypeControleChampsEditable(2) = "combobox"
            sTypeControleChampsEditable(3) = "combobox"
            sTypeControleChampsEditable(4) = "combobox"
            sTypeControleChampsEditable(5) = "datetime_picker"
            sTypeControleChampsEditable(6) = "boutons_radio2"
            sTypeControleChampsEditable(7) = "case_texte"

            sTypeControleChampsEditable(8) = "datetime_picker"
            sTypeControleChampsEditable(9) = "datetime_picker"
            sTypeControleChampsEditable(10) = "case_texte"
            sTypeControleChampsEditable(11) = "case_texte"
            sTypeControleChampsEditable(12) = "case_texte"

            'Pour le remplissage des combobox
            'DEFINITION DES PARAMETRES DES CHAMPS COMBOBOX
            '----------------------------------------
            'DEFINITION DE:  sTableComboBox()
            '                sChampsComboBox()
            If NB_ComboBox > 0 Then
                'sTableComboBox()
                sTableComboBox(0, 0) = "Vehicules"
                ' Row index and the field index in column 1 coincide here, one row for each of
                ' comboboxes 0 to 4.
                sTableComboBox(0, 1) = "0"
                sTableComboBox(1, 0) = "Conducteurs"
                sTableComboBox(1, 1) = "1"
                sTableComboBox(2, 0) = "Conducteurs"
                sTableComboBox(2, 1) = "2"
                sTableComboBox(3, 0) = "Conducteurs"
                sTableComboBox(3, 1) = "3"
                sTableComboBox(4, 0) = "Conducteurs"
                sTableComboBox(4, 1) = "4"

                'sChampsComboBox()
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(0, 1) = "0"
                sChampsComboBox(1, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"
                sChampsComboBox(1, 1) = "1"
                sChampsComboBox(2, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"
                sChampsComboBox(2, 1) = "2"
                sChampsComboBox(3, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"
                sChampsComboBox(3, 1) = "3"
                sChampsComboBox(4, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"
                sChampsComboBox(4, 1) = "4"

                'Remplissage des combobox
                For n = 0 To NB_ChampsEditable - 1
                    ' Only fields whose control kind is combobox are filled, and only through the
                    ' control named ComboBox plus that index.
                    If sTypeControleChampsEditable(n) = "combobox" Then
                        'Pour chaque combobox
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" + n.ToString Then
                                'On vide la combobox
                                ComboBox.Items.Clear()

                                For n2 = 0 To NB_ComboBox - 1
                                    ' Column 1 is a string compared with the integer n, which VB
                                    ' compares numerically, so row 2 matches field 2. If several
                                    ' rows matched, the last one would win because sLocal is
                                    ' rebuilt each time.
                                    If sChampsComboBox(n2, 1) = n Then
                                        sLocal = "SELECT " + sChampsComboBox(n2, 0) & " FROM " + sTableComboBox(n2, 0)
                                        ' Inactive vehicles and drivers are excluded only when
                                        ' adding, so an existing delivery that refers to one can
                                        ' still show it when edited. For field 1 in add mode the
                                        ' query is the NomComplet list FROM Conducteurs WHERE
                                        ' coInactif = 0, followed by the clause from
                                        ' AjoutOrderByComboBox.
                                        If gActionLivraisonsEnCours = gAjout Then
                                            If sTableComboBox(n2, 0) = "Vehicules" Then
                                                sLocal = sLocal & " WHERE veInactif = 0"
                                            End If
                                            If sTableComboBox(n2, 0) = "Conducteurs" Then
                                                sLocal = sLocal & " WHERE coInactif = 0"
                                            End If
                                        End If
                                        sLocal = sLocal & AjoutOrderByComboBox(sTableComboBox(n2, 0))

                                    End If
                                Next n2

                                'Ajout valeur vide
                                ComboBox.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))

                                'Exécution de la requete de lecture
                                LectureFBReader(FBReader, sLocal, Nothing)
                                ' Each row becomes an item with key from column 1 and text from
                                ' column 0, after the N/D entry with key 0, so an unset reference
                                ' displays as N/D.
                                While FBReader.Read()
                                    'Ajout des lignes
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), _
                                                                             FBReader.GetString(0)))
                                End While
                                If ComboBox.Items.Count > 0 Then
                                    ' Index 0 is the N/D entry; LoadDataFeuille may change the
                                    ' selection afterwards.
                                    ComboBox.SelectedIndex = 0
                                End If
                            End If
                        Next
                    End If
                Next
            End If

            'DEFINITION DES PARAMETRES DES GROUPS D'OPTIONS
            '----------------------------------------------

            'Définition du nombre de choix possibles pour chaque groupeOption
            ReDim sListeGroupeOptions(NB_GroupeOptions - 1, 2)
            ' Records, for each options* field, its button count and its group box; with options2
            ' at index 6, row 0 gets count 2 and name GroupBox6. The number of such fields must
            ' not exceed NB_GroupeOptions.
            n = 0
            For x = 0 To NB_ChampsEditable - 1
                If sTypeChampsEditable(x) Like "option*" Then
                    ' Mid from position 8 skips the 7 letters of "options", so "options2" yields
                    ' 2.
                    sListeGroupeOptions(n, 1) = Val(Mid(sTypeChampsEditable(x), 8, 2)).ToString
                    sListeGroupeOptions(n, 2) = "GroupBox" + x.ToString
                    n = n + 1
                End If
            Next x

            'Définition du nombre total de radiabuttons de la meModif
            NB_TotalRadioButtonsFeuille = 0
            For x = 0 To NB_GroupeOptions - 1
                ' The sum of button counts, 2 here, sizes sListeRadioButtons.
                NB_TotalRadioButtonsFeuille = NB_TotalRadioButtonsFeuille + CInt(sListeGroupeOptions(x, 1))
            Next x

            'Définition de la Liste Radio Button de la meModif
            '-------------------------------------------------
            'Définition de:  sListeRadioButtons()
            ReDim sListeRadioButtons(NB_TotalRadioButtonsFeuille - 1, 2)
            z = 0
            For x = 0 To NB_GroupeOptions - 1
                n2 = sListeGroupeOptions(x, 1)
                For n = 0 To n2 - 1
                    ' Mid from position 9 drops the GroupBox prefix, so the rows become (6, 1) and
                    ' (6, 2), one per button.
                    sListeRadioButtons(z, 0) = Val(Mid(sListeGroupeOptions(x, 2), 9, 2)).ToString
                    sListeRadioButtons(z, 1) = (n + 1).ToString
                    z = z + 1
                Next n
            Next x

            ' Values are loaded last, once the comboboxes hold their items, because combobox
            ' selection searches those items.
            LoadDataFeuille()

        End If

        ' Runs whether the form was shown or hidden; when opened from Frm_Main the vehicle cannot
        ' be changed, which matches Enregistrer skipping the vehicle check in that case.
        If bProvFrm_Main = True Then ComboBox0.Enabled = False : btnSelVehicule.Enabled = False
        bFormLoadFini = True

    End Sub
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnEnregistrer.Click
        Enregistrer()
    End Sub
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                                Handles Me.KeyPress
        ' A carriage return reaching the form's KeyPress handler saves exactly as the Save button
        ' does.
        If e.KeyChar = ControlChars.Cr Then
            Enregistrer()
        End If
    End Sub
#End Region

#Region "Code associé au boutons de Saisie Rapide"
    ''''''''''''''''''
    'Code associé au boutons de Saisie Rapide
    ''''''''''''''''''
    Private Sub btnAjoutConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutConducteur.Click
        ' Opens the personnel form to create a driver, then reloads ComboBox1 and selects the new
        ' person. The globals that form uses are saved and restored around the modal call so this
        ' form's action and key survive it.
        Dim n As Integer
        Dim SaveAction As Integer
        Dim SaveNoSeqEnCours As Long
        Dim SaveAnnulation As Boolean
        Dim sLocal As String = ""

        'Sauvegarde des valeurs
        SaveAction = gActionEnCours
        SaveNoSeqEnCours = gNoSeqEnCours
        SaveAnnulation = gAnnulation

        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        ' Tells the personnel form it was opened from here; reset as soon as the modal dialog
        ' returns.
        bProvFrm_LivraisonsAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_LivraisonsAjoutModif = False

        'Restauration des valeurs
        gActionEnCours = SaveAction
        gNoSeqEnCours = SaveNoSeqEnCours

        ' Reloads only after OK, repeating the set-up query so that add mode still lists active
        ' drivers only.
        If gbOKPressed = True Then
            ComboBox1.Items.Clear()
            sLocal = "SELECT " + sChampsComboBox(1, 0) & " FROM " + sTableComboBox(1, 0)
            If gActionLivraisonsEnCours = gAjout Then sLocal = sLocal & " WHERE coInactif = 0"
            sLocal = sLocal & AjoutOrderByComboBox(sTableComboBox(1, 0))

            'Ajout valeur vide
            ComboBox1.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
            ComboBox1.SelectedIndex = 0

            'Exécution de la requete de lecture
            LectureFBReader(FBReader, sLocal, Nothing)
            While FBReader.Read()
                'Ajout des lignes
                ComboBox1.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), _
                                                             FBReader.GetString(0)))
            End While
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.SelectedIndex = 0
            End If

            'On sélectionne le conducteur nouvellement créé
            For n = 0 To ComboBox1.Items.Count - 1
                ' Selects the item whose key equals gNoConducteurSelEnCours; if none matches, N/D
                ' at index 0 stays selected.
                If gNoConducteurSelEnCours = CLng(CType(ComboBox1.Items(n), ValueDescriptionPair).Value) Then
                    ComboBox1.SelectedIndex = n
                End If
            Next n

            ' The reader is closed once the list has been read.
            FBReader.Close()

        End If
    End Sub
    Private Sub btnSelConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelConducteur.Click
        Dim n As Integer

        ' Preset to 9999999 so that, if the picker leaves it unchanged, the loop below matches no
        ' item unless one has that key, and the current selection stays.
        gNoConducteurSelEnCours = 9999999

        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False

        'Pour sélectionner l'enregistrement choisi par l'utilisateur
        For n = 0 To ComboBox1.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(CType(ComboBox1.Items(n), ValueDescriptionPair).Value) Then
                ComboBox1.SelectedIndex = n
            End If
        Next n
    End Sub

    ''' <summary>
    ''' Same quick-add flow as for the driver, applied to ComboBox2, which is filled from
    ''' Conducteurs as well.
    ''' </summary>
    Private Sub btnAjoutAssistant1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutAssistant1.Click
        Dim n As Integer
        Dim SaveAction As Integer
        Dim SaveNoSeqEnCours As Long
        Dim SaveAnnulation As Boolean
        Dim sLocal As String = ""

        'Sauvegarde des valeurs
        SaveAction = gActionEnCours
        SaveNoSeqEnCours = gNoSeqEnCours
        SaveAnnulation = gAnnulation

        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        bProvFrm_LivraisonsAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_LivraisonsAjoutModif = False

        'Restauration des valeurs
        gActionEnCours = SaveAction
        gNoSeqEnCours = SaveNoSeqEnCours

        If gbOKPressed = True Then
            ComboBox2.Items.Clear()
            sLocal = "SELECT " + sChampsComboBox(2, 0) & " FROM " + sTableComboBox(2, 0)
            If gActionLivraisonsEnCours = gAjout Then sLocal = sLocal & " WHERE coInactif = 0"
            sLocal = sLocal & AjoutOrderByComboBox(sTableComboBox(2, 0))

            'Ajout valeur vide
            ComboBox2.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
            ComboBox2.SelectedIndex = 0

            'Exécution de la requete de lecture
            LectureFBReader(FBReader, sLocal, Nothing)
            While FBReader.Read()
                'Ajout des lignes
                ComboBox2.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), _
                                                             FBReader.GetString(0)))
            End While
            If ComboBox2.Items.Count > 0 Then
                ComboBox2.SelectedIndex = 0
            End If

            'On sélectionne le conducteur nouvellement créé
            For n = 0 To ComboBox2.Items.Count - 1
                ' Selects the newly returned person in ComboBox2 by key; with no match N/D stays
                ' selected.
                If gNoConducteurSelEnCours = CLng(CType(ComboBox2.Items(n), ValueDescriptionPair).Value) Then
                    ComboBox2.SelectedIndex = n
                End If
            Next n

            FBReader.Close()

        End If
    End Sub
    Private Sub btnSelAssistant1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelAssistant1.Click
        Dim n As Integer

        ' Same picker pattern as for the driver, selecting into ComboBox2.
        gNoConducteurSelEnCours = 9999999

        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False

        'Pour sélectionner l'enregistrement choisi par l'utilisateur
        For n = 0 To ComboBox2.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(CType(ComboBox2.Items(n), ValueDescriptionPair).Value) Then
                ComboBox2.SelectedIndex = n
            End If
        Next n
    End Sub

    ''' <summary>
    ''' Same quick-add flow, applied to ComboBox3.
    ''' </summary>
    Private Sub btnAjoutAssistant2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutAssistant2.Click
        Dim n As Integer
        Dim SaveAction As Integer
        Dim SaveNoSeqEnCours As Long
        Dim SaveAnnulation As Boolean
        Dim sLocal As String = ""

        'Sauvegarde des valeurs
        SaveAction = gActionEnCours
        SaveNoSeqEnCours = gNoSeqEnCours
        SaveAnnulation = gAnnulation

        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        bProvFrm_LivraisonsAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_LivraisonsAjoutModif = False

        'Restauration des valeurs
        gActionEnCours = SaveAction
        gNoSeqEnCours = SaveNoSeqEnCours

        If gbOKPressed = True Then
            ComboBox3.Items.Clear()
            sLocal = "SELECT " + sChampsComboBox(3, 0) & " FROM " + sTableComboBox(3, 0)
            If gActionLivraisonsEnCours = gAjout Then sLocal = sLocal & " WHERE coInactif = 0"
            sLocal = sLocal & AjoutOrderByComboBox(sTableComboBox(3, 0))

            'Ajout valeur vide
            ComboBox3.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
            ComboBox3.SelectedIndex = 0

            'Exécution de la requete de lecture
            LectureFBReader(FBReader, sLocal, Nothing)
            While FBReader.Read()
                'Ajout des lignes
                ComboBox3.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), _
                                                             FBReader.GetString(0)))
            End While
            If ComboBox3.Items.Count > 0 Then
                ComboBox3.SelectedIndex = 0
            End If

            'On sélectionne le conducteur nouvellement créé
            For n = 0 To ComboBox3.Items.Count - 1
                If gNoConducteurSelEnCours = CLng(CType(ComboBox3.Items(n), ValueDescriptionPair).Value) Then
                    ComboBox3.SelectedIndex = n
                End If
            Next n

            FBReader.Close()

        End If
    End Sub
    Private Sub btnSelAssistant2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelAssistant2.Click
        Dim n As Integer

        ' Same picker pattern, selecting into ComboBox3.
        gNoConducteurSelEnCours = 9999999

        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False

        'Pour sélectionner l'enregistrement choisi par l'utilisateur
        For n = 0 To ComboBox3.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(CType(ComboBox3.Items(n), ValueDescriptionPair).Value) Then
                ComboBox3.SelectedIndex = n
            End If
        Next n
    End Sub

    ''' <summary>
    ''' Same quick-add flow, applied to ComboBox4.
    ''' </summary>
    Private Sub btnAjoutAssistant3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutAssistant3.Click
        Dim n As Integer
        Dim SaveAction As Integer
        Dim SaveNoSeqEnCours As Long
        Dim SaveAnnulation As Boolean
        Dim sLocal As String = ""

        'Sauvegarde des valeurs
        SaveAction = gActionEnCours
        SaveNoSeqEnCours = gNoSeqEnCours
        SaveAnnulation = gAnnulation

        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        bProvFrm_LivraisonsAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_LivraisonsAjoutModif = False

        'Restauration des valeurs
        gActionEnCours = SaveAction
        gNoSeqEnCours = SaveNoSeqEnCours

        If gbOKPressed = True Then
            ComboBox4.Items.Clear()
            sLocal = "SELECT " + sChampsComboBox(4, 0) & " FROM " + sTableComboBox(4, 0)
            If gActionLivraisonsEnCours = gAjout Then sLocal = sLocal & " WHERE coInactif = 0"
            sLocal = sLocal & AjoutOrderByComboBox(sTableComboBox(4, 0))

            'Ajout valeur vide
            ComboBox4.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
            ComboBox4.SelectedIndex = 0

            'Exécution de la requete de lecture
            LectureFBReader(FBReader, sLocal, Nothing)
            While FBReader.Read()
                'Ajout des lignes
                ComboBox4.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), _
                                                             FBReader.GetString(0)))
            End While
            If ComboBox4.Items.Count > 0 Then
                ComboBox4.SelectedIndex = 0
            End If

            'On sélectionne le conducteur nouvellement créé
            For n = 0 To ComboBox4.Items.Count - 1
                If gNoConducteurSelEnCours = CLng(CType(ComboBox4.Items(n), ValueDescriptionPair).Value) Then
                    ComboBox4.SelectedIndex = n
                End If
            Next n

            FBReader.Close()

        End If
    End Sub
    Private Sub btnSelAssistant3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelAssistant3.Click
        Dim n As Integer

        ' Same picker pattern, selecting into ComboBox4.
        gNoConducteurSelEnCours = 9999999

        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False

        'Pour sélectionner l'enregistrement choisi par l'utilisateur
        For n = 0 To ComboBox4.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(CType(ComboBox4.Items(n), ValueDescriptionPair).Value) Then
                ComboBox4.SelectedIndex = n
            End If
        Next n
    End Sub
    Private Sub btnSelVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        Dim n As Integer

        ' Preset before Frm_SelVehicule opens in selection mode; the loop then selects the
        ' ComboBox0 item whose key equals the value left by the picker.
        gNoVehiculeSelEnCours = 9999999

        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False

        'Pour sélectionner l'enregistrement choisi par l'utilisateur
        For n = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items(n), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = n
            End If
        Next n
    End Sub
#End Region

#Region "Code associé à la feuille ME_Modif"
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille7.Enter, Txt_Feuille12.Enter, Txt_Feuille10.Enter, Txt_Feuille11.Enter, DateTimePicker5.Enter
        ' Highlights the focused field; sender is late-bound, so BackColor is resolved by name at
        ' run time.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub
    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille7.Leave, Txt_Feuille12.Leave, Txt_Feuille10.Leave, Txt_Feuille11.Leave, DateTimePicker5.Leave
        ' Restores the white background when the field loses focus.
        sender.backcolor = Color.White
    End Sub
    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox0.SelectedIndexChanged
        ' Also fires when code sets SelectedIndex during filling and loading, not only on a user
        ' choice.
        RefreshLblUnitDist()
        CalculMontantTotal()
    End Sub
    Public Function CalculTempsTotal() As Double

    End Function
    Public Function CalculMontantTotal() As Double

    End Function
    Private Sub Frm_LivraisonsAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
#End Region
End Class
