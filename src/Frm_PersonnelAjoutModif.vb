' Drives a dialog that adds or edits one row of the Conducteurs table, laid out from tables:
' parallel arrays indexed 0 to 52 give each editable field its column name, data type, control
' kind and add-mode default, and that index is also the numeric suffix of the control showing it
' (Txt_Feuille4, DateTimePicker24, ComboBox2). Each time the form becomes visible, the
' VisibleChanged handler sizes and fills those arrays, collects the controls with
' FillListeControles, loads the department combo box, labels the eight user-defined field groups
' and calls LoadDataFeuille. LoadDataFeuille either reads the record or applies the defaults,
' depending on gActionEnCours. Saving by button or Enter runs Enregistrer, which builds an INSERT
' or UPDATE, refreshes whichever form the global bProv flags name as the caller, and closes the
' dialog. The data reader and the loop variables are form fields shared by all these methods.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Public Class Frm_PersonnelAjoutModif
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to True only by the Cancel button, which then closes the form without saving.
    ''' </summary>
    Dim bAnnulation As Boolean = False
    ''' <summary>
    ''' Add-mode default per field index, kept as text and turned into control state by
    ''' LoadDataFeuille: "NULL" leaves a date picker unchecked, a checkbox is checked unless the
    ''' text converts to 0, and a combo box takes the text as a list index.
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String
    Dim FeuilleAppelante As New Frm_Personnel
    ''' <summary>
    ''' Key of the row just inserted, read back by RetQueryINSERTINTO and used by Enregistrer to
    ''' select that row in the caller.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0
    ''' <summary>
    ''' Field count shared by every parallel array below and by the loops over field indexes, so
    ''' valid indexes run from 0 to 52. Adding a field means raising this and filling one more entry
    ''' in each table in the VisibleChanged handler.
    ''' </summary>
    Public Const NB_ChampsEditable As Integer = 53
    ''' <summary>
    ''' Column names by field index. RetQuerySelonNoSeq receives this list, and LoadDataFeuille
    ''' reads reader column i for field i, so the order here must match the order of the selected
    ''' columns.
    ''' </summary>
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    ''' <summary>
    ''' Control kind by field index ("case_texte", "datetime_picker", "case_a_cocher", "combobox",
    ''' "boite_image", or a value starting with "boutons_radio"). LoadDataFeuille picks its branch
    ''' from this and then looks for the control named with the matching prefix and index.
    ''' </summary>
    Public sTypeControleChampsEditable() As String
    ''' <summary>
    ''' Handed to the INSERT and UPDATE list builders. This form only sizes it and never fills it.
    ''' </summary>
    Public sValEnCoursChampsEditable() As String
    ''' <summary>
    ''' Zero, so the three special-field arrays are ReDim'd to no elements and add nothing to the
    ''' INSERT or UPDATE.
    ''' </summary>
    Public Const NB_ChampsSpeciaux As Integer = 0
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String
    ''' <summary>
    ''' Number of rows in the two combo box configuration tables below. Each row is matched to a
    ''' field by its index.
    ''' </summary>
    Public NB_ComboBox As Integer = 1
    ''' <summary>
    ''' Row per combo box: column 0 holds the source table name. Column 1 holds a field index as
    ''' text, though the match in the fill loop reads column 1 of sChampsComboBox.
    ''' </summary>
    Public sTableComboBox(,) As String
    ''' <summary>
    ''' Row per combo box: column 0 is the SELECT list, with the description first and the key
    ''' second, and column 1 is the field index (as text) whose ComboBox it fills.
    ''' </summary>
    Public sChampsComboBox(,) As String
    Public Const NB_GroupeOptions As Integer = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String
    ''' <summary>
    ''' sTable is used for the SELECT and the UPDATE, and sTableSeule for the INSERT and the MAX
    ''' query. Both name the same table here.
    ''' </summary>
    Public sTable As String = "Conducteurs"
    Public sTableSeule As String = "Conducteurs"
    ''' <summary>
    ''' Key column: the WHERE of the SELECT and UPDATE, and the MAX used to recover a new row's key.
    ''' </summary>
    Public sChampsRef As String = "coNoSeq"
    ''' <summary>
    ''' One reader shared by LoadDataFeuille, the combo box fill and the key lookup after an INSERT.
    ''' Each use reassigns it through LectureFBReader before reading.
    ''' </summary>
    Dim FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand
    ''' <summary>
    ''' Controls collected by FillListeControles. The loading code looks a control up by name in
    ''' these lists, so a control that is missing from them is silently left empty.
    ''' </summary>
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
    ''' Loop variables kept as form fields. Loops such as "For Each Me.GroupBox" assign the field
    ''' itself, so its value after a loop is whatever control the loop ended on.
    ''' </summary>
    Dim Ctl As Control
    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim ComboBox As ComboBox
    Dim ListeCasesTexte As New List(Of TextBox)
    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation. It passes Txt_Feuille0 as the default control, together with
        ' the field tables, the current action and the control lists, to SetFocusControle to
        ' choose where focus goes.
        Call SetFocusControle(Me.Txt_Feuille0, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionEnCours, Me.CasesTexte, Me.DateTimePicks, Me.ComboBoxes)
    End Sub
    ''' <summary>
    ''' Rebuilds the control lists from scratch, so it can run again on each show without
    ''' duplicating entries. It must run before the combo box fill and LoadDataFeuille, because both
    ''' look up controls only in these lists.
    ''' </summary>
    Public Sub FillListeControles()
        Me.CasesTexte.Clear()
        Me.CasesACocher.Clear()
        Me.BoitesImage.Clear()
        Me.DateTimePicks.Clear()
        Me.GroupBoxes.Clear()
        Me.BoutonsRadio.Clear()
        Me.ComboBoxes.Clear()

        ' First pass: direct children of the form only, matched by type and by name prefix with
        ' Like. A TextBox not named Txt_Feuille-something, for example, is ignored.
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                Me.CasesTexte.Add(CType(Ctl, TextBox))
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                Me.CasesACocher.Add(CType(Ctl, CheckBox))
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
                Me.BoitesImage.Add(CType(Ctl, PictureBox))
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                Me.DateTimePicks.Add(CType(Ctl, DateTimePicker))
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then
                Me.GroupBoxes.Add(CType(Ctl, GroupBox))
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                Me.ComboBoxes.Add(CType(Ctl, ComboBox))
            End If
        Next Ctl

        ' The eight user-defined field frames are added by name, so their children are scanned in
        ' the second pass even though their names carry no field index.
        Me.GroupBoxes.Add(Me.GroupBoxUDF1)
        Me.GroupBoxes.Add(Me.GroupBoxUDF2)
        Me.GroupBoxes.Add(Me.GroupBoxUDF3)
        Me.GroupBoxes.Add(Me.GroupBoxUDF4)
        Me.GroupBoxes.Add(Me.GroupBoxUDF5)
        Me.GroupBoxes.Add(Me.GroupBoxUDF6)
        Me.GroupBoxes.Add(Me.GroupBoxUDF7)
        Me.GroupBoxes.Add(Me.GroupBoxUDF8)

        ' Second pass: children of each collected group box, one level deep. Controls nested
        ' inside a panel or a second-level group box are not found.
        For Each Me.GroupBox In Me.GroupBoxes
            For Each Ctl In Me.GroupBox.Controls
                ' Radio buttons are gathered only here, from inside group boxes. This test is a
                ' separate If, so a radio button is also checked against the prefixes below, none
                ' of which it matches.
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    Me.BoutonsRadio.Add(CType(Ctl, RadioButton))
                End If
                If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                    Me.CasesTexte.Add(CType(Ctl, TextBox))
                ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                    Me.CasesACocher.Add(CType(Ctl, CheckBox))
                ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
                    Me.BoitesImage.Add(CType(Ctl, PictureBox))
                ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                    Me.DateTimePicks.Add(CType(Ctl, DateTimePicker))
                ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                    Me.ComboBoxes.Add(CType(Ctl, ComboBox))
                End If
            Next Ctl
        Next Me.GroupBox
    End Sub
    ''' <summary>
    ''' Fills the controls in one of two ways. In Modif mode it reads one row and copies column i
    ''' into the control for field i. In Ajout mode it copies sValAjoutParDefautChampsEditable(i).
    ''' It then colours the expiry labels whose checked date is in the past.
    ''' </summary>
    Public Sub LoadDataFeuille()
        'La procédure ci-dessous valable seulement si on remplit les cases TEXTE et NON une GRILLE
        'Chargement des données déjà existantes lorsque existantes :
        If gActionEnCours = gModif Then
            ' The key of the row to edit comes from the form that opened the dialog: the alerts
            ' form's pointer, the global current key when opened from the alerts grid, or the
            ' personnel grid's current row otherwise.
            If bProvFrm_Alertes Then
                Call LectureFBReader(Me.FBReader, RetQuerySelonNoSeq(Frm_Alertes.pNoSeqAPointer, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            ElseIf bProvDGV_Alertes Then
                Call LectureFBReader(Me.FBReader, RetQuerySelonNoSeq(gNoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            Else
                Call LectureFBReader(Me.FBReader, RetQuerySelonNoSeq(Frm_Personnel.NoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            End If
            ' Reads the first row only, and the loop below reads from it without checking the
            ' result, so the key must match an existing row.
            Me.FBReader.Read()

            Dim NoChampEditableEnCours As Integer
            Dim bGetFocus As Boolean

            ' Field i is taken from reader column i, through FormatChampsDBase for text and dates,
            ' or read raw for checkboxes, radio buttons, images and combo boxes.
            For NoChampEditableEnCours = 0 To NB_ChampsEditable - 1
                ' gChampsAModifier names a column the caller wants focused. The matching control,
                ' if any, gets focus after its value is set.
                If sChampsEditable(NoChampEditableEnCours) = gChampsAModifier Then
                    bGetFocus = True
                Else
                    bGetFocus = False
                End If

                ' Finds Txt_Feuille{i} by exact name. "Exit For" stops at the first match, so
                ' Txt_Feuille1 and Txt_Feuille10 cannot be confused.
                If sTypeControleChampsEditable(NoChampEditableEnCours) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & NoChampEditableEnCours.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(NoChampEditableEnCours), Me.FBReader, NoChampEditableEnCours, "")
                            If bGetFocus = True Then
                                ' Selects all of the text so that typing replaces it once the box
                                ' has focus.
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next Txt
                End If
                If sTypeControleChampsEditable(NoChampEditableEnCours) = "datetime_picker" Then
                    For Each DateTimePick In Me.DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & NoChampEditableEnCours.ToString Then
                            ' FormatChampsDBase returns the text "NULL" for an empty date. The
                            ' picker cannot hold no value, so it shows the current time with its
                            ' checkbox cleared, and the cleared checkbox is what marks the field
                            ' as empty.
                            If FormatChampsDBase(sTypeChampsEditable(NoChampEditableEnCours), Me.FBReader, NoChampEditableEnCours, "") = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                ' The formatted string is assigned to Value by implicit
                                ' conversion, which Option Strict Off allows. The checkbox is
                                ' ticked only on pickers that show one.
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(NoChampEditableEnCours), Me.FBReader, NoChampEditableEnCours, "")
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            Select Case sTypeChampsEditable(NoChampEditableEnCours)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                ' The locale time pattern has its ":ss" part removed, so a pattern
                                ' of "HH:mm:ss" becomes "HH:mm" and only hours and minutes appear.
                                Case "heure" '2009 08 13
                                    'La ligne ci-Dessous : cheap-fix du fait que les Version .NET 3.5 et inférieures rajoutaient les secondes malgré l'option Format = 9 (heure:ss)
                                    'remplace bien ce que je cherche à faire, par exemple : 08:15:00 --> 08:15 . Je ne parviens pas à vraiment résoudre le problème de mise à jour des alertes 
                                    'do then when moving appointement of more than 24 hours from a same vehicule !.
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bGetFocus = True Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next DateTimePick
                End If
                ' Only a stored value of exactly 1 ticks the box, and any other number clears it.
                ' The value goes through CInt, so the column must hold something convertible to a
                ' number.
                If sTypeControleChampsEditable(NoChampEditableEnCours) = "case_a_cocher" Then
                    For Each Chk In Me.CasesACocher
                        If Chk.Name = "ChkBox" & NoChampEditableEnCours.ToString Then
                            If CInt(Me.FBReader.GetValue(NoChampEditableEnCours)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next Chk
                End If
                ' Uses the stored number as the button index: for field 5 holding 2, it checks
                ' RadioButton5_2 inside GroupBox5. None of the 53 control kinds set in
                ' VisibleChanged uses this branch.
                If sTypeControleChampsEditable(NoChampEditableEnCours) Like "boutons_radio*" Then
                    Dim NoBoutonSelectionne As Integer = CInt(FBReader.GetValue(NoChampEditableEnCours))
                    For Each Me.GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & NoChampEditableEnCours.ToString Then
                            For Each Me.RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & NoChampEditableEnCours.ToString & "_" & NoBoutonSelectionne.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next Me.RadButt
                        End If
                    Next Me.GroupBox
                End If
                ' The column holds a file path. If the load fails for any reason (missing file,
                ' empty or null value), the box is left without an image instead of raising an
                ' error.
                If sTypeControleChampsEditable(NoChampEditableEnCours) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & NoChampEditableEnCours.ToString Then
                            Try
                                PicBox.Image = Image.FromFile(Me.FBReader.GetString(NoChampEditableEnCours))
                            Catch Ex As Exception
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next PicBox
                End If
                ' Looks for the item whose ValueDescriptionPair.Value equals the stored key. If no
                ' item matches, the combo box keeps the selection made when it was filled (index
                ' 0, "N/D").
                If sTypeControleChampsEditable(NoChampEditableEnCours) = "combobox" Then 'item pour le moment système
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & NoChampEditableEnCours.ToString Then
                            Dim iNoCategProgEnCours As Integer
                            For iNoCategProgEnCours = 0 To ComboBox.Items.Count - 1
                                ' Compares as integers, so the key from the database and the item
                                ' value must both convert to Integer.
                                If CInt(Me.FBReader.GetValue(NoChampEditableEnCours)) = CInt(CType(ComboBox.Items.Item(iNoCategProgEnCours), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = iNoCategProgEnCours
                                    Exit For
                                End If
                            Next iNoCategProgEnCours
                        End If
                    Next ComboBox
                End If
            Next NoChampEditableEnCours
        ElseIf gActionEnCours = gAjout Then
            ' Add mode: for each field index, every control list is searched for the control with
            ' that index, and the default text for the index is applied according to the control's
            ' kind.
            For NoChampEditableEnCours = 0 To NB_ChampsEditable - 1
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & NoChampEditableEnCours.ToString Then
                        ' The default is used as a list position, not as a key. Field 2 defaults
                        ' to "0", which selects the "N/D" entry added first when the combo box was
                        ' filled.
                        ComboBox.SelectedIndex = CInt(sValAjoutParDefautChampsEditable(NoChampEditableEnCours))
                    End If
                Next ComboBox
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & NoChampEditableEnCours.ToString Then
                        ' Plain copy of the default. Field 17 gets the currency format of 0 for
                        ' the current culture, built in VisibleChanged.
                        Txt.Text = sValAjoutParDefautChampsEditable(NoChampEditableEnCours)
                    End If
                Next Txt
                For Each DateTimePick In DateTimePicks
                    ' Sets the display format only for pickers whose name has no "_Time" part. Mid
                    ' is needed to read the field index back from the name.
                    If DateTimePick.Name = "DateTimePicker" & NoChampEditableEnCours.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        ' "DateTimePicker" is 14 characters, so Mid from position 15 takes the
                        ' index: "DateTimePicker37" gives "37" and "DateTimePicker6" gives "6".
                        Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                            Case "date"
                                DateTimePick.Format = DateTimePickerFormat.Short
                            Case "heure" '2009 08 13
                                'La ligne ci-Dessous : cheap-fix du fait que les Version .NET 3.5 et inférieures rajoutaient les secondes malgré l'option Format = 9 (heure:ss)
                                'remplace bien ce que je cherche à faire, par exemple : 08:15:00 --> 08:15 . Je ne parviens pas à vraiment résoudre le problème de mise à jour des alertes 
                                'do then when moving appointement of more than 24 hours from a same vehicule !.
                                DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                DateTimePick.Format = DateTimePickerFormat.Custom
                            Case "heure:ss"
                                DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If
                    ' "NULL" shows the picker's checkbox and clears it, so the field starts empty.
                    ' Any other default is converted to a date and assigned.
                    If DateTimePick.Name = "DateTimePicker" & NoChampEditableEnCours.ToString Then
                        If sValAjoutParDefautChampsEditable(NoChampEditableEnCours) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = sValAjoutParDefautChampsEditable(NoChampEditableEnCours)
                        End If
                    End If
                Next DateTimePick
                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & NoChampEditableEnCours.ToString Then
                        ' Checkbox defaults are numeric text: field 1 ("1") and field 27 ("1")
                        ' start ticked, and field 3 ("0") starts clear.
                        If CDbl(sValAjoutParDefautChampsEditable(NoChampEditableEnCours)) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next Chk
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & NoChampEditableEnCours.ToString Then
                        ' Clears the photo box. The photo itself is reloaded later in the loop
                        ' when field 28's text box is set, through Txt_Feuille28_TextChanged.
                        PicBox.Image = Nothing
                    End If
                Next PicBox
                For Each Me.GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & NoChampEditableEnCours.ToString Then
                        ' "GroupBox" is 8 characters, so Mid from position 9 returns the index:
                        ' "GroupBox12" gives 12, which is then combined with the default to name
                        ' the button, such as RadioButton12_0.
                        Dim NoGroupBox As Integer = CInt(Mid(GroupBox.Name, 9, 2))
                        For Each Me.RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & NoGroupBox.ToString & "_" & sValAjoutParDefautChampsEditable(NoChampEditableEnCours) Then
                                RadButt.Checked = True
                            End If
                        Next Me.RadButt
                    End If
                Next Me.GroupBox
            Next NoChampEditableEnCours
        End If 'ActionEnCours = 1, sinon 2
        ' Runs in both modes: the label for the permit expiry (24), the health exam expiry (26)
        ' and the eight user-defined expiry dates (37 to 44) turns Tomato when its picker is
        ' ticked and holds a date before today. An unticked picker leaves the label black,
        ' whatever date it shows, so a "NULL" date never appears as overdue.
        If Me.DateTimePicker24.Value < Date.Today And Me.DateTimePicker24.Checked Then
            Me.LblAff_Feuille24.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille24.ForeColor = Color.Black
        End If
        If Me.DateTimePicker26.Value < Date.Today And Me.DateTimePicker26.Checked Then
            Me.LblAff_Feuille26.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille26.ForeColor = Color.Black
        End If
        '#####################################################################
        'UDFs
        If Me.DateTimePicker37.Value < Date.Today And Me.DateTimePicker37.Checked Then
            Me.LblAff_Feuille37.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille37.ForeColor = Color.Black
        End If
        If Me.DateTimePicker38.Value < Date.Today And Me.DateTimePicker38.Checked Then
            Me.LblAff_Feuille38.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille38.ForeColor = Color.Black
        End If
        If Me.DateTimePicker39.Value < Date.Today And Me.DateTimePicker39.Checked Then
            Me.LblAff_Feuille39.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille39.ForeColor = Color.Black
        End If
        If Me.DateTimePicker40.Value < Date.Today And Me.DateTimePicker40.Checked Then
            Me.LblAff_Feuille40.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille40.ForeColor = Color.Black
        End If
        If Me.DateTimePicker41.Value < Date.Today And Me.DateTimePicker41.Checked Then
            Me.LblAff_Feuille41.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille41.ForeColor = Color.Black
        End If
        If Me.DateTimePicker42.Value < Date.Today And Me.DateTimePicker42.Checked Then
            Me.LblAff_Feuille42.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille42.ForeColor = Color.Black
        End If
        If Me.DateTimePicker43.Value < Date.Today And Me.DateTimePicker43.Checked Then
            Me.LblAff_Feuille43.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille43.ForeColor = Color.Black
        End If
        If Me.DateTimePicker44.Value < Date.Today And Me.DateTimePicker44.Checked Then
            Me.LblAff_Feuille44.ForeColor = Color.Tomato
        Else
            Me.LblAff_Feuille44.ForeColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Closes without touching gbOKPressed, which the VisibleChanged handler set to False, so the
    ''' caller sees the dialog as not confirmed.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        bAnnulation = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Inserts the new row from the current control values, then stores its key in NouvNoSeq.
    ''' Returns the SQL text it ran.
    ''' </summary>
    Public Function RetQueryINSERTINTO() As String
        Dim ListeValues As String
        Dim sQuery As String
        Dim sListe_NOMSpeciaux As String

        Dim sLISTE_ValuesSpeciaux As String = ""
        sListe_NOMSpeciaux = ""

        ' The values list is built from the form's controls by RetListeValuesINSERT. Its order
        ' must match the column list produced from sChampsEditable below.
        ListeValues = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        ' With no special fields, RetListeChamps yields "" here, and the ", " separator is added
        ' only when it returns something.
        If RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sListe_NOMSpeciaux = ", " & RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sListe_NOMSpeciaux = ""
        End If
        ' For example, the result looks like "INSERT INTO Conducteurs (coNumero, ...)
        ' VALUES(...)". sLISTE_ValuesSpeciaux stays "" here.
        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sListe_NOMSpeciaux & ") " & _
            "VALUES(" & ListeValues & sLISTE_ValuesSpeciaux & ")"
        ExecuteQuery(sQuery)

        'Recup du nouveau NoSeq... pour renvoi ensuite à la feuille grille appelante
        Call LectureFBReader(Me.FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        ' Takes the highest coNoSeq in the table as the key of the row just inserted. This relies
        ' on the key growing with each insert.
        Me.FBReader.Read()
        Me.NouvNoSeq = CInt(Me.FBReader.GetValue(0))

        RetQueryINSERTINTO = sQuery
    End Function
    ''' <summary>
    ''' Updates the row from the current control values and returns the SQL text it ran.
    ''' </summary>
    Public Function RetQueryUPDATE() As String
        Dim ListeVals As String
        Dim sQuery As String
        ListeVals = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        ' The WHERE uses gNoSeqEnCours, whichever source LoadDataFeuille used for the key, so
        ' whoever opens the form in Modif mode must set gNoSeqEnCours to the row being edited.
        sQuery = "UPDATE " & sTable & " SET " & ListeVals & " WHERE " & sChampsRef & " = " & gNoSeqEnCours.ToString
        ExecuteQuery(sQuery)
        RetQueryUPDATE = sQuery
    End Function
    Public Sub btnEnregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Call Enregistrer()
    End Sub
    ''' <summary>
    ''' Saves and closes. gbOKPressed is set first so that, once the form closes, code reading it
    ''' knows the dialog was confirmed. After the INSERT or UPDATE, only the form named by the bProv
    ''' flags is refreshed.
    ''' </summary>
    Public Sub Enregistrer()
        '#################################################################################################################
        gbOKPressed = True

        If gActionEnCours = gAjout Then
            RetQueryINSERTINTO()
            ' When another add/modify form opened this dialog to create a driver, the new key goes
            ' back to it through gNoConducteurSelEnCours, and no grid is refreshed here.
            If bProvFrm_VehiculesAjoutModif = True Or bProvFrm_PleinsEssenceAjoutModif = True Or bProvFrm_AutresFraisAjoutModif _
                        Or bProvFrm_VehiculesConduitsAjoutModif = True Or bProvFrm_WorkOrdersAjoutModif = True _
                        Or bProvFrm_LivraisonsAjoutModif = True Or bProvFrm_AccidentsAjoutModif = True Then
                gNoConducteurSelEnCours = Me.NouvNoSeq
            Else
                ' Reloads the personnel grid positioned on the new key, then recomputes that
                ' person's alerts.
                Frm_Personnel.RefreshGrid(True, False, False, False, 0, Me.NouvNoSeq)
                Call UpdateAlertes(0, Me.NouvNoSeq, True, True, True)
            End If
        ElseIf gActionEnCours = gModif Then
            RetQueryUPDATE()
            ' The branch order sets priority: the alerts form first, then the alerts grid on the
            ' main form, then the personnel grid. If none of the flags is set, the row is updated
            ' but nothing is refreshed.
            If bProvFrm_Alertes Then
                Call UpdateAlertes(0, Frm_Alertes.pNoSeqAPointer, True, True, True)
                Frm_Alertes.RefreshDatagridAlertes(True, False, False, False, 0, 0)
            ElseIf bProvDGV_Alertes = True Then
                Call UpdateAlertes(Frm_Main.lNoVehicule, 0, True, True, False)
                Frm_Main.RefreshDatagridAlertes(Frm_Main.NoSeqEnCours, False, False, False, False, 0, Frm_Main.NoSeqEnCoursAlertes)
            ElseIf bProvFrm_Personnel Then
                Frm_Personnel.RefreshGrid(True, False, False, False, 0, Frm_Personnel.NoSeqEnCours)
                Call UpdateAlertes(0, Frm_Personnel.NoSeqEnCours, True, True, True)
            End If
        End If 'MODIF/AJOUT EN COURS
        ' Closing on success lets the next opening rebuild everything through VisibleChanged.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Highlights whichever listed text box or date picker gains focus. sender is read late-bound,
    ''' which Option Strict Off permits, so both control types share this handler.
    ''' </summary>
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille4.Enter, Txt_Feuille5.Enter, Txt_Feuille8.Enter, Txt_Feuille17.Enter, DateTimePicker6.Enter, DateTimePicker7.Enter, DateTimePicker24.Enter, DateTimePicker26.Enter, Txt_Feuille0.Enter, Txt_Feuille9.Enter, Txt_Feuille11.Enter, Txt_Feuille12.Enter, Txt_Feuille10.Enter, Txt_Feuille16.Enter, Txt_Feuille15.Enter, Txt_Feuille14.Enter, Txt_Feuille13.Enter, Txt_Feuille18.Enter, Txt_Feuille20.Enter, Txt_Feuille25.Enter, Txt_Feuille23.Enter, Txt_Feuille19.Enter, Txt_Feuille21.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub
    ''' <summary>
    ''' Restores the white background when focus leaves one of the same controls.
    ''' </summary>
    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille25.Leave, DateTimePicker6.Leave, DateTimePicker7.Leave, DateTimePicker24.Leave, DateTimePicker26.Leave, Txt_Feuille4.Leave, Txt_Feuille0.Leave, Txt_Feuille8.Leave, Txt_Feuille9.Leave, Txt_Feuille11.Leave, Txt_Feuille12.Leave, Txt_Feuille10.Leave, Txt_Feuille13.Leave, Txt_Feuille16.Leave, Txt_Feuille15.Leave, Txt_Feuille14.Leave, Txt_Feuille18.Leave, Txt_Feuille20.Leave, Txt_Feuille17.Leave, Txt_Feuille5.Leave, Txt_Feuille23.Leave, Txt_Feuille19.Leave, Txt_Feuille21.Leave
        sender.backcolor = Color.White
    End Sub
    ''' <summary>
    ''' Enter (character 13) in this text box saves the record. The form-level KeyPress below
    ''' handles the same key as well.
    ''' </summary>
    Private Sub Txt_Feuille0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille0.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille4.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille5.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille17.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille8.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille9.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille10.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille11.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille12.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille13.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.TextChanged
    End Sub
    ''' <summary>
    ''' Runs every time the form is shown or hidden, and does its work only when it becomes visible.
    ''' The order matters: the arrays are sized and filled, the controls collected, the combo box
    ''' filled, the user-defined field controls enabled or disabled, and only then is the data
    ''' loaded.
    ''' </summary>
    Private Sub Frm_PersonnelAjoutModif_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            ' Reset on each show so that a close by Cancel or by the window button reports no
            ' save. Enregistrer sets it back to True.
            gbOKPressed = False
            ' A value of 1 in this permission global refuses access: the message is shown and the
            ' form closes before any field table is built.
            If gNA_EMPL_General = 1 Then
                Call MsgBox(MLString.ml_string(231, "Accès refusé"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
                Me.Close()
                Exit Sub
            End If
            '##################################################################################################################################################""
            'Initialisations :
            '*****************
            Dim sQuery As String = ""

            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1) 'Comme le tableau a une dimension de 0 à 52 (pas 1 à 52), Ps dim --> il aura donc 53 cases au total, de 0 à 52.

            ' ReDim without Preserve discards the previous show's contents, so every entry must be
            ' set again below.
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            ReDim Me.sNomChampsSpeciaux(NB_ChampsSpeciaux - 1) 'de 0 à NB_ChampsSpeciaux - 1... si = 0 --> Dim de -1 à -1... donc 0 case
            ReDim Me.sValChampsSpeciaux(NB_ChampsSpeciaux - 1)  'de 0 à NB_ChampsSpeciaux - 1... si = 0 --> Dim de -1 à -1... donc 0 case
            ReDim Me.sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)  'de 0 à NB_ChampsSpeciaux - 1... si = 0 --> Dim de -1 à -1... donc 0 case

            ' One row per combo box and two columns, 0 and 1, matching the layout described on the
            ' field declarations.
            ReDim Me.sTableComboBox(NB_ComboBox - 1, 1)
            ReDim Me.sChampsComboBox(NB_ComboBox - 1, 1)

            '#########################################################################################
            'VARIABLES A PERSONNALISER :
            '***************************
            'Titre de la feuille :
            Me.Text = MLString.ml_string(1657, "Ajout/modification de personnel")

            'Appel au filling des combobox d'infos diverses :
            Call FillListeControles()

            'Noms des champs editables :
            Me.sChampsEditable(0) = "coNumero"
            ' Index i here must equal the suffix of the control that edits column i, since
            ' LoadDataFeuille and the save helpers pair them only by that number.
            Me.sChampsEditable(1) = "coIsConducteur"
            Me.sChampsEditable(2) = "coNoSF_Departement"
            Me.sChampsEditable(3) = "coInactif"
            Me.sChampsEditable(4) = "coPrenom"
            Me.sChampsEditable(5) = "coNom"
            Me.sChampsEditable(6) = "coDateNaissance"
            Me.sChampsEditable(7) = "coDateEmbauche"
            Me.sChampsEditable(8) = "coAdresse"
            Me.sChampsEditable(9) = "coVille"
            Me.sChampsEditable(10) = "coEtatProvince"
            Me.sChampsEditable(11) = "coPays"
            Me.sChampsEditable(12) = "coCodePostal"
            Me.sChampsEditable(13) = "coTel1"
            Me.sChampsEditable(14) = "coDescrTel1"
            Me.sChampsEditable(15) = "coTel2"
            Me.sChampsEditable(16) = "coDescrTel2"
            Me.sChampsEditable(17) = "coSalCoutant"
            Me.sChampsEditable(18) = "coEmail"
            Me.sChampsEditable(19) = "coCertification"
            Me.sChampsEditable(20) = "COINFOCONTACTURGENCE"
            Me.sChampsEditable(21) = "coNote"
            Me.sChampsEditable(22) = "coPhoto"
            Me.sChampsEditable(23) = "coNoPermis"
            Me.sChampsEditable(24) = "coDateExpirePermis"
            Me.sChampsEditable(25) = "COREFEXAMENSANTE"
            Me.sChampsEditable(26) = "CODATEEXPIREEXAMENSANTE"
            Me.sChampsEditable(27) = "coIsTechnicien"
            ' coPhoto appears twice: index 22 shows the picture in PictureBox22, and index 28
            ' holds its path in Txt_Feuille28, whose TextChanged handler loads PictureBox22 from
            ' that path.
            Me.sChampsEditable(28) = "coPhoto"
            'UDFs
            Me.sChampsEditable(29) = "coUDF1_Ref"
            ' The user-defined fields come in three blocks of eight: references at 29 to 36,
            ' expiry dates at 37 to 44 and notes at 45 to 52. User-defined field n uses indexes
            ' 28+n, 36+n and 44+n.
            Me.sChampsEditable(30) = "coUDF2_Ref"
            Me.sChampsEditable(31) = "coUDF3_Ref"
            Me.sChampsEditable(32) = "coUDF4_Ref"
            Me.sChampsEditable(33) = "coUDF5_Ref"
            Me.sChampsEditable(34) = "coUDF6_Ref"
            Me.sChampsEditable(35) = "coUDF7_Ref"
            Me.sChampsEditable(36) = "coUDF8_Ref"
            '
            Me.sChampsEditable(37) = "coUDF1_DateExpire"
            Me.sChampsEditable(38) = "coUDF2_DateExpire"
            Me.sChampsEditable(39) = "coUDF3_DateExpire"
            Me.sChampsEditable(40) = "coUDF4_DateExpire"
            Me.sChampsEditable(41) = "coUDF5_DateExpire"
            Me.sChampsEditable(42) = "coUDF6_DateExpire"
            Me.sChampsEditable(43) = "coUDF7_DateExpire"
            Me.sChampsEditable(44) = "coUDF8_DateExpire"
            '
            Me.sChampsEditable(45) = "coUDF1_Note"
            Me.sChampsEditable(46) = "coUDF2_Note"
            Me.sChampsEditable(47) = "coUDF3_Note"
            Me.sChampsEditable(48) = "coUDF4_Note"
            Me.sChampsEditable(49) = "coUDF5_Note"
            Me.sChampsEditable(50) = "coUDF6_Note"
            Me.sChampsEditable(51) = "coUDF7_Note"
            Me.sChampsEditable(52) = "coUDF8_Note"

            'Valeurs par défaut des champs pour le nouvel ajout :
            sValAjoutParDefautChampsEditable(0) = "" 'N° Employé
            ' Date defaults of "NULL" start the pickers unticked. Text defaults of "" start the
            ' boxes empty.
            sValAjoutParDefautChampsEditable(1) = "1" 'Conducteur
            sValAjoutParDefautChampsEditable(2) = "0" 'Département
            sValAjoutParDefautChampsEditable(3) = "0" 'Inactif
            sValAjoutParDefautChampsEditable(4) = "" 'Prénom
            sValAjoutParDefautChampsEditable(5) = "" 'Nom
            sValAjoutParDefautChampsEditable(6) = "NULL" 'Date de naissance
            sValAjoutParDefautChampsEditable(7) = "NULL"  'Date d'embauche
            sValAjoutParDefautChampsEditable(8) = "" 'Adresse
            sValAjoutParDefautChampsEditable(9) = "" 'Ville
            sValAjoutParDefautChampsEditable(10) = "" 'Etat/Province
            sValAjoutParDefautChampsEditable(11) = "" 'PAYS
            sValAjoutParDefautChampsEditable(12) = "" 'Code postal
            sValAjoutParDefautChampsEditable(13) = "" 'TEL 1
            sValAjoutParDefautChampsEditable(14) = "" 'Desc. TEL 1
            sValAjoutParDefautChampsEditable(15) = "" 'TEL 2
            sValAjoutParDefautChampsEditable(16) = "" 'Desc. TEL 2
            ' Formats 0 as currency in the current culture, so the box starts with a value that
            ' has the same shape as a stored amount.
            sValAjoutParDefautChampsEditable(17) = Format(0, "c") 'Salaire coutant par heure
            sValAjoutParDefautChampsEditable(18) = "" 'Courriel
            sValAjoutParDefautChampsEditable(19) = "" 'Certification de conduite
            sValAjoutParDefautChampsEditable(20) = "" 'Info contact d'urgence
            sValAjoutParDefautChampsEditable(21) = "" 'Note.
            sValAjoutParDefautChampsEditable(22) = "" 'Chemin Photo
            sValAjoutParDefautChampsEditable(23) = "" 'N° de permis de conduire
            sValAjoutParDefautChampsEditable(24) = "NULL" 'Date d'expiration du permis
            sValAjoutParDefautChampsEditable(25) = "" 'No d'examen de santé
            sValAjoutParDefautChampsEditable(26) = "NULL" 'Date d'expiration d'examen de santé
            sValAjoutParDefautChampsEditable(27) = "1" 'Technicien
            sValAjoutParDefautChampsEditable(28) = "" 'Photo
            'UDFs
            sValAjoutParDefautChampsEditable(29) = ""
            sValAjoutParDefautChampsEditable(30) = ""
            sValAjoutParDefautChampsEditable(31) = ""
            sValAjoutParDefautChampsEditable(32) = ""
            sValAjoutParDefautChampsEditable(33) = ""
            sValAjoutParDefautChampsEditable(34) = ""
            sValAjoutParDefautChampsEditable(35) = ""
            sValAjoutParDefautChampsEditable(36) = ""
            '
            sValAjoutParDefautChampsEditable(37) = "NULL"
            sValAjoutParDefautChampsEditable(38) = "NULL"
            sValAjoutParDefautChampsEditable(39) = "NULL"
            sValAjoutParDefautChampsEditable(40) = "NULL"
            sValAjoutParDefautChampsEditable(41) = "NULL"
            sValAjoutParDefautChampsEditable(42) = "NULL"
            sValAjoutParDefautChampsEditable(43) = "NULL"
            sValAjoutParDefautChampsEditable(44) = "NULL"
            '
            sValAjoutParDefautChampsEditable(45) = ""
            sValAjoutParDefautChampsEditable(46) = ""
            sValAjoutParDefautChampsEditable(47) = ""
            sValAjoutParDefautChampsEditable(48) = ""
            sValAjoutParDefautChampsEditable(49) = ""
            sValAjoutParDefautChampsEditable(50) = ""
            sValAjoutParDefautChampsEditable(51) = ""
            sValAjoutParDefautChampsEditable(52) = ""

            'Types des champs :
            sTypeChampsEditable(0) = "texte" 'Numero
            ' These type names select the formatting in FormatChampsDBase and in the INSERT and
            ' UPDATE builders. In the add-mode branch, the "date", "heure" and "heure:ss" values
            ' also choose the picker's display format.
            sTypeChampsEditable(1) = "bool" 'isConduct
            sTypeChampsEditable(2) = "nombre0" 'NoSF_Departement
            sTypeChampsEditable(3) = "bool" 'Inactif
            sTypeChampsEditable(4) = "texte" 'Prenom
            sTypeChampsEditable(5) = "texte" 'Nom
            sTypeChampsEditable(6) = "date" 'DateNaiss
            sTypeChampsEditable(7) = "date" 'DateEmbauche
            sTypeChampsEditable(8) = "texte" 'Adresse
            sTypeChampsEditable(9) = "texte" 'ville
            sTypeChampsEditable(10) = "texte" 'Etat_Prov_Ref
            sTypeChampsEditable(11) = "texte" 'Pays
            sTypeChampsEditable(12) = "texte" 'CodePostal
            sTypeChampsEditable(13) = "texte" 'Tel1
            sTypeChampsEditable(14) = "texte" 'DescrTel1
            sTypeChampsEditable(15) = "texte" 'Tel2
            sTypeChampsEditable(16) = "texte" 'DescrTel2
            sTypeChampsEditable(17) = "argent2" 'Sal_Coutant_Heure
            sTypeChampsEditable(18) = "texte" 'Courriel
            sTypeChampsEditable(19) = "texte" 'Certification
            sTypeChampsEditable(20) = "texte" 'InfoContactUrgence
            sTypeChampsEditable(21) = "texte" 'coNote
            sTypeChampsEditable(22) = "image" 'coPhoto
            sTypeChampsEditable(23) = "texte" 'No_Permis
            sTypeChampsEditable(24) = "date" 'DateExpirePermis
            sTypeChampsEditable(25) = "texte" 'RefExamenSante
            sTypeChampsEditable(26) = "date" 'DateExpireExamenSante
            sTypeChampsEditable(27) = "bool" 'IsTechnicien
            ' Field 28 is typed as a path while field 22 is typed as an image, even though both
            ' use the coPhoto column.
            sTypeChampsEditable(28) = "chemin_image" 'Photo
            'UDFs
            sTypeChampsEditable(29) = "texte"
            sTypeChampsEditable(30) = "texte"
            sTypeChampsEditable(31) = "texte"
            sTypeChampsEditable(32) = "texte"
            sTypeChampsEditable(33) = "texte"
            sTypeChampsEditable(34) = "texte"
            sTypeChampsEditable(35) = "texte"
            sTypeChampsEditable(36) = "texte"
            '
            sTypeChampsEditable(37) = "date"
            sTypeChampsEditable(38) = "date"
            sTypeChampsEditable(39) = "date"
            sTypeChampsEditable(40) = "date"
            sTypeChampsEditable(41) = "date"
            sTypeChampsEditable(42) = "date"
            sTypeChampsEditable(43) = "date"
            sTypeChampsEditable(44) = "date"
            '
            sTypeChampsEditable(45) = "texte"
            sTypeChampsEditable(46) = "texte"
            sTypeChampsEditable(47) = "texte"
            sTypeChampsEditable(48) = "texte"
            sTypeChampsEditable(49) = "texte"
            sTypeChampsEditable(50) = "texte"
            sTypeChampsEditable(51) = "texte"
            sTypeChampsEditable(52) = "texte"

            'Types des contrôles :
            Me.sTypeControleChampsEditable(0) = "case_texte"
            ' Must agree with the control that actually exists for each index: a field marked
            ' "case_texte" needs a Txt_Feuille{i} control, or LoadDataFeuille finds nothing to
            ' fill.
            Me.sTypeControleChampsEditable(1) = "case_a_cocher"
            Me.sTypeControleChampsEditable(2) = "combobox"
            Me.sTypeControleChampsEditable(3) = "case_a_cocher"
            Me.sTypeControleChampsEditable(4) = "case_texte"
            Me.sTypeControleChampsEditable(5) = "case_texte"
            Me.sTypeControleChampsEditable(6) = "datetime_picker"
            Me.sTypeControleChampsEditable(7) = "datetime_picker"
            Me.sTypeControleChampsEditable(8) = "case_texte"
            Me.sTypeControleChampsEditable(9) = "case_texte"
            Me.sTypeControleChampsEditable(10) = "case_texte"
            Me.sTypeControleChampsEditable(11) = "case_texte"
            Me.sTypeControleChampsEditable(12) = "case_texte"
            Me.sTypeControleChampsEditable(13) = "case_texte"
            Me.sTypeControleChampsEditable(14) = "case_texte"
            Me.sTypeControleChampsEditable(15) = "case_texte"
            Me.sTypeControleChampsEditable(16) = "case_texte"
            Me.sTypeControleChampsEditable(17) = "case_texte"
            Me.sTypeControleChampsEditable(18) = "case_texte"
            Me.sTypeControleChampsEditable(19) = "case_texte"
            Me.sTypeControleChampsEditable(20) = "case_texte"
            Me.sTypeControleChampsEditable(21) = "case_texte"
            ' Field 22 is shown only as a picture. Its path is edited through field 28, which is a
            ' plain text box.
            Me.sTypeControleChampsEditable(22) = "boite_image"
            Me.sTypeControleChampsEditable(23) = "case_texte"
            Me.sTypeControleChampsEditable(24) = "datetime_picker"
            Me.sTypeControleChampsEditable(25) = "case_texte"
            Me.sTypeControleChampsEditable(26) = "datetime_picker"
            Me.sTypeControleChampsEditable(27) = "case_a_cocher"
            Me.sTypeControleChampsEditable(28) = "case_texte"
            'UDFs
            Me.sTypeControleChampsEditable(29) = "case_texte"
            Me.sTypeControleChampsEditable(30) = "case_texte"
            Me.sTypeControleChampsEditable(31) = "case_texte"
            Me.sTypeControleChampsEditable(32) = "case_texte"
            Me.sTypeControleChampsEditable(33) = "case_texte"
            Me.sTypeControleChampsEditable(34) = "case_texte"
            Me.sTypeControleChampsEditable(35) = "case_texte"
            Me.sTypeControleChampsEditable(36) = "case_texte"
            '
            Me.sTypeControleChampsEditable(37) = "datetime_picker"
            Me.sTypeControleChampsEditable(38) = "datetime_picker"
            Me.sTypeControleChampsEditable(39) = "datetime_picker"
            Me.sTypeControleChampsEditable(40) = "datetime_picker"
            Me.sTypeControleChampsEditable(41) = "datetime_picker"
            Me.sTypeControleChampsEditable(42) = "datetime_picker"
            Me.sTypeControleChampsEditable(43) = "datetime_picker"
            Me.sTypeControleChampsEditable(44) = "datetime_picker"
            '
            Me.sTypeControleChampsEditable(45) = "case_texte"
            Me.sTypeControleChampsEditable(46) = "case_texte"
            Me.sTypeControleChampsEditable(47) = "case_texte"
            Me.sTypeControleChampsEditable(48) = "case_texte"
            Me.sTypeControleChampsEditable(49) = "case_texte"
            Me.sTypeControleChampsEditable(50) = "case_texte"
            Me.sTypeControleChampsEditable(51) = "case_texte"
            Me.sTypeControleChampsEditable(52) = "case_texte"

            'Combobox :
            '####################################################################################################################################
            'DEPARTEMENT
            If NB_ComboBox > 0 Then
                'Combobox 1 :
                '************
                Me.sTableComboBox(0, 0) = "SF_Departement"
                ' The only combo box config row: departments from SF_Departement, feeding field 2
                ' (ComboBox2).
                Me.sTableComboBox(0, 1) = "2"

                Me.sChampsComboBox(0, 0) = "sdeDescription, sdeNoSeq"
                ' Column 1 is the field index this config row serves. The fill loop converts it
                ' with CDbl and compares it with the field index.
                Me.sChampsComboBox(0, 1) = "2"

                ' Goes through the field indexes again, and for each one marked "combobox" finds
                ' its ComboBox{i} and rebuilds its items.
                For NoChampEditableEnCours = 0 To NB_ChampsEditable - 1
                    If Me.sTypeControleChampsEditable(NoChampEditableEnCours) = "combobox" Then
                        For Each ComboBox In Me.ComboBoxes
                            If ComboBox.Name = "ComboBox" & NoChampEditableEnCours.ToString Then

                                ' Emptying the list first keeps repeated shows from stacking
                                ' duplicate entries.
                                ComboBox.Items.Clear()

                                For NoComboBoxEnCours = 0 To NB_ComboBox - 1
                                    ' For field 2 the row holds "2", so CDbl gives 2, which
                                    ' matches, and the query becomes "SELECT sdeDescription,
                                    ' sdeNoSeq FROM SF_Departement" followed by the ordering
                                    ' clause for that table.
                                    If CDbl(Me.sChampsComboBox(NoComboBoxEnCours, 1)) = NoChampEditableEnCours Then
                                        sQuery = "SELECT " & Me.sChampsComboBox(NoComboBoxEnCours, 0) & " FROM " & Me.sTableComboBox(NoComboBoxEnCours, 0)
                                        sQuery = sQuery & AjoutOrderByComboBox(Me.sTableComboBox(NoComboBoxEnCours, 0))
                                    End If
                                Next NoComboBoxEnCours 'Pas d'option manager dans ce module

                                ' If no config row matched, sQuery keeps the text it had before,
                                ' from a previous combo box or the initial "".
                                Call LectureFBReader(Me.FBReader, sQuery, Nothing)

                                'Ajouter un 0 --> "N/D" (Toujours une entrée "N/D" dans les table système, sDesc_xxx et non avec sDesc_xxx_Txt) :
                                '_______________________________________________________________________________________________________________
                                ComboBox.Items.Add(New ValueDescriptionPair(0, "N/D"))
                                While (Me.FBReader.Read())
                                    ' Reader column 0 is the description and column 1 the key, in
                                    ' the order of the SELECT list. Swapping the fields in
                                    ' sChampsComboBox would swap text and value.
                                    ComboBox.Items.Add(New ValueDescriptionPair(Me.FBReader.GetValue(1), Me.FBReader.GetString(0)))
                                End While
                                ' The "N/D" entry guarantees at least one item, so index 0 is
                                ' selected, which is also the fallback when no item matches in
                                ' Modif mode.
                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                            End If
                        Next ComboBox
                    End If
                Next NoChampEditableEnCours
            End If 'NB_Combobox > 0
            '###################################################################################################################################
            If glblUDF1_CON = "" Then
                ' An empty user-defined label shows the translated "(N/D)" as the frame title.
                ' Otherwise the global label text is used as is.
                Me.GroupBoxUDF1.Text = MLString.ml_string(3003, "(N/D)")
            Else
                Me.GroupBoxUDF1.Text = glblUDF1_CON
            End If
            If glblUDF2_CON = "" Then
                Me.GroupBoxUDF2.Text = MLString.ml_string(3003, "(N/D)")
            Else
                Me.GroupBoxUDF2.Text = glblUDF2_CON
            End If
            If glblUDF3_CON = "" Then
                Me.GroupBoxUDF3.Text = MLString.ml_string(3003, "(N/D)")
            Else
                Me.GroupBoxUDF3.Text = glblUDF3_CON
            End If
            If glblUDF4_CON = "" Then
                Me.GroupBoxUDF4.Text = MLString.ml_string(3003, "(N/D)")
            Else
                Me.GroupBoxUDF4.Text = glblUDF4_CON
            End If
            If glblUDF5_CON = "" Then
                Me.GroupBoxUDF5.Text = MLString.ml_string(3003, "(N/D)")
            Else
                Me.GroupBoxUDF5.Text = glblUDF5_CON
            End If
            If glblUDF6_CON = "" Then
                Me.GroupBoxUDF6.Text = MLString.ml_string(3003, "(N/D)")
            Else
                Me.GroupBoxUDF6.Text = glblUDF6_CON
            End If
            If glblUDF7_CON = "" Then
                Me.GroupBoxUDF7.Text = MLString.ml_string(3003, "(N/D)")
            Else
                Me.GroupBoxUDF7.Text = glblUDF7_CON
            End If
            If glblUDF8_CON = "" Then
                Me.GroupBoxUDF8.Text = MLString.ml_string(3003, "(N/D)")
            Else
                Me.GroupBoxUDF8.Text = glblUDF8_CON
            End If
            ' Enables or disables the controls of each user-defined field before loading, so the
            ' fields with no label are greyed out, though they are still filled.
            Call UpdateCTLUDF()

            Call LoadDataFeuille()
        End If
    End Sub
    ''' <summary>
    ''' For each of the eight user-defined fields, an empty global label disables its reference
    ''' label and box, its expiry label and picker, and its note label and box. A non-empty label
    ''' enables them again. TraitGroupBoxUDF calls it again after a label changes.
    ''' </summary>
    Public Sub UpdateCTLUDF()
        If glblUDF1_CON = "" Then
            Me.LblAff_Feuille29.Enabled = False
            Me.LblAff_Feuille37.Enabled = False
            Me.LblAff_Feuille45.Enabled = False
            Me.Txt_Feuille29.Enabled = False
            Me.DateTimePicker37.Enabled = False
            Me.Txt_Feuille45.Enabled = False
        Else
            Me.LblAff_Feuille29.Enabled = True
            Me.LblAff_Feuille37.Enabled = True
            Me.LblAff_Feuille45.Enabled = True
            Me.Txt_Feuille29.Enabled = True
            Me.DateTimePicker37.Enabled = True
            Me.Txt_Feuille45.Enabled = True
        End If
        '#######################################################################################################################################
        If glblUDF2_CON = "" Then
            Me.LblAff_Feuille30.Enabled = False
            Me.LblAff_Feuille38.Enabled = False
            Me.LblAff_Feuille46.Enabled = False
            Me.Txt_Feuille30.Enabled = False
            Me.DateTimePicker38.Enabled = False
            Me.Txt_Feuille46.Enabled = False
        Else
            Me.LblAff_Feuille30.Enabled = True
            Me.LblAff_Feuille38.Enabled = True
            Me.LblAff_Feuille46.Enabled = True
            Me.Txt_Feuille30.Enabled = True
            Me.DateTimePicker38.Enabled = True
            Me.Txt_Feuille46.Enabled = True
        End If
        '#######################################################################################################################################
        If glblUDF3_CON = "" Then
            Me.LblAff_Feuille31.Enabled = False
            Me.LblAff_Feuille39.Enabled = False
            Me.LblAff_Feuille47.Enabled = False
            Me.Txt_Feuille31.Enabled = False
            Me.DateTimePicker39.Enabled = False
            Me.Txt_Feuille47.Enabled = False
        Else
            Me.LblAff_Feuille31.Enabled = True
            Me.LblAff_Feuille39.Enabled = True
            Me.LblAff_Feuille47.Enabled = True
            Me.Txt_Feuille31.Enabled = True
            Me.DateTimePicker39.Enabled = True
            Me.Txt_Feuille47.Enabled = True
        End If
        '#######################################################################################################################################
        If glblUDF4_CON = "" Then
            Me.LblAff_Feuille32.Enabled = False
            Me.LblAff_Feuille40.Enabled = False
            Me.LblAff_Feuille48.Enabled = False
            Me.Txt_Feuille32.Enabled = False
            Me.DateTimePicker40.Enabled = False
            Me.Txt_Feuille48.Enabled = False
        Else
            Me.LblAff_Feuille32.Enabled = True
            Me.LblAff_Feuille40.Enabled = True
            Me.LblAff_Feuille48.Enabled = True
            Me.Txt_Feuille32.Enabled = True
            Me.DateTimePicker40.Enabled = True
            Me.Txt_Feuille48.Enabled = True
        End If
        '#######################################################################################################################################
        If glblUDF5_CON = "" Then
            Me.LblAff_Feuille33.Enabled = False
            Me.LblAff_Feuille41.Enabled = False
            Me.LblAff_Feuille49.Enabled = False
            Me.Txt_Feuille33.Enabled = False
            Me.DateTimePicker41.Enabled = False
            Me.Txt_Feuille49.Enabled = False
        Else
            Me.LblAff_Feuille33.Enabled = True
            Me.LblAff_Feuille41.Enabled = True
            Me.LblAff_Feuille49.Enabled = True
            Me.Txt_Feuille33.Enabled = True
            Me.DateTimePicker41.Enabled = True
            Me.Txt_Feuille49.Enabled = True
        End If
        '#######################################################################################################################################
        If glblUDF6_CON = "" Then
            Me.LblAff_Feuille34.Enabled = False
            Me.LblAff_Feuille42.Enabled = False
            Me.LblAff_Feuille50.Enabled = False
            Me.Txt_Feuille34.Enabled = False
            Me.DateTimePicker42.Enabled = False
            Me.Txt_Feuille50.Enabled = False
        Else
            Me.LblAff_Feuille34.Enabled = True
            Me.LblAff_Feuille42.Enabled = True
            Me.LblAff_Feuille50.Enabled = True
            Me.Txt_Feuille34.Enabled = True
            Me.DateTimePicker42.Enabled = True
            Me.Txt_Feuille50.Enabled = True
        End If
        '#######################################################################################################################################
        If glblUDF7_CON = "" Then
            Me.LblAff_Feuille35.Enabled = False
            Me.LblAff_Feuille43.Enabled = False
            Me.LblAff_Feuille51.Enabled = False
            Me.Txt_Feuille35.Enabled = False
            Me.DateTimePicker43.Enabled = False
            Me.Txt_Feuille51.Enabled = False
        Else
            Me.LblAff_Feuille35.Enabled = True
            Me.LblAff_Feuille43.Enabled = True
            Me.LblAff_Feuille51.Enabled = True
            Me.Txt_Feuille35.Enabled = True
            Me.DateTimePicker43.Enabled = True
            Me.Txt_Feuille51.Enabled = True
        End If
        '#######################################################################################################################################
        If glblUDF8_CON = "" Then
            Me.LblAff_Feuille36.Enabled = False
            Me.LblAff_Feuille44.Enabled = False
            Me.LblAff_Feuille52.Enabled = False
            Me.Txt_Feuille36.Enabled = False
            Me.DateTimePicker44.Enabled = False
            Me.Txt_Feuille52.Enabled = False
        Else
            Me.LblAff_Feuille36.Enabled = True
            Me.LblAff_Feuille44.Enabled = True
            Me.LblAff_Feuille52.Enabled = True
            Me.Txt_Feuille36.Enabled = True
            Me.DateTimePicker44.Enabled = True
            Me.Txt_Feuille52.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' KeyPreview is set in the designer, so this handler sees Enter pressed in any control on the
    ''' form. Handled: the text box's own KeyPress would otherwise save a second time.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Enregistrer()
            e.Handled = True
        End If
    End Sub
    '#########################################################################################################################################################
    '####################################################### CODE SPÉCIFIQUE ICI #############################################################################
    '#########################################################################################################################################################
    Private Sub btnSelImage28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelImage28.Click
        Dim Cheminfich As String = ""

        ' Cleared before showing the dialog, so an empty FileName afterwards can only mean the
        ' user cancelled.
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.ShowDialog()
        Cheminfich = Me.OpenFileDialog1.FileName
        If Cheminfich = "" Then
            'Bouton CANCEL cliqué OU nok ! 
            'Car si OK, la valeur cheminfich sera modifiée à "X:\Chemin_image\NomImage.jpg"
        Else
            Me.Txt_Feuille28.Text = Cheminfich
        End If
    End Sub
    ''' <summary>
    ''' Reloads the preview each time the path text changes, including when LoadDataFeuille fills
    ''' field 28. Because index 28 comes after index 22, this replaces the picture loaded for field
    ''' 22.
    ''' </summary>
    Private Sub Txt_Feuille28_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille28.TextChanged
        ' Image.FromFile keeps the file open until the image is disposed. Disposing the previous
        ' image here releases that file before another one is loaded.
        If Me.PictureBox22.Image IsNot Nothing Then Me.PictureBox22.Image.Dispose()
        Try
            ' An empty or invalid path throws, and the catch leaves the box empty. Clearing the
            ' text therefore clears the preview.
            Me.PictureBox22.Image = Image.FromFile(Me.Txt_Feuille28.Text)
        Catch Ex As Exception
            Me.PictureBox22.Image = Nothing
        End Try
    End Sub
    Private Sub GroupBoxUDF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBoxUDF1.Click
        Call TraitGroupBoxUDF(1, glblUDF1_CON)
    End Sub
    Private Sub GroupBoxUDF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBoxUDF2.Click
        Call TraitGroupBoxUDF(2, glblUDF2_CON)
    End Sub
    Private Sub GroupBoxUDF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBoxUDF3.Click
        Call TraitGroupBoxUDF(3, glblUDF3_CON)
    End Sub
    Private Sub GroupBoxUDF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBoxUDF4.Click
        Call TraitGroupBoxUDF(4, glblUDF4_CON)
    End Sub
    Private Sub GroupBoxUDF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBoxUDF5.Click
        Call TraitGroupBoxUDF(5, glblUDF5_CON)
    End Sub
    Private Sub GroupBoxUDF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBoxUDF6.Click
        Call TraitGroupBoxUDF(6, glblUDF6_CON)
    End Sub
    Private Sub GroupBoxUDF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBoxUDF7.Click
        Call TraitGroupBoxUDF(7, glblUDF7_CON)
    End Sub
    Private Sub GroupBoxUDF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBoxUDF8.Click
        Call TraitGroupBoxUDF(8, glblUDF8_CON)
    End Sub
    ''' <summary>
    ''' Renames user-defined field NoUDF, from 1 to 8, through the shared input dialog. The label is
    ''' stored in the REGLESCOMPIL column rcLabelUDF{n}_CON (n = 3 gives rcLabelUDF3_CON), then read
    ''' back, and the global label, the frame title and the enabled state are all refreshed from
    ''' what was stored.
    ''' </summary>
    Public Sub TraitGroupBoxUDF(ByVal NoUDF As Integer, ByVal sLabelUDFInitial As String)
        Dim sNouveauLabelUDF As String
        Dim sReponse As String
        ' gbOKPressed is borrowed: it is cleared so that the input dialog can set it on OK, then
        ' restored after the dialog. This keeps the value the form reports after closing tied to
        ' its own Save and not to the dialog's OK.
        Dim bOKPressedAvant As Boolean = gbOKPressed
        gbOKPressed = False
        'Sélectionner le groupboxUDF pour modifier son appellation.
        Frm_InputBoxSpecial.lblMessage.Text = MLString.ml_string(3004, "Inscrivez le nom du champs pré-défini :")
        Frm_InputBoxSpecial.Txt_Code.Text = sLabelUDFInitial
        ' The dialog is modal. Its answer comes back through gReponseInputBoxSpecial and its
        ' confirmation through gbOKPressed.
        Frm_InputBoxSpecial.ShowDialog()
        sReponse = gReponseInputBoxSpecial
        ' Writes only when OK was pressed and the text changed. Clearing the text and pressing OK
        ' stores '', which then disables this field's controls. CheckApos is applied to the text
        ' before it goes into the quoted SQL literal.
        If sLabelUDFInitial <> sReponse And gbOKPressed = True Then 'Si OKPressed et Uniquement si différent du LabelUDF initial... Si on efface est OK, ca met à ""
            'Appliquer la modif :
            ExecuteQuery("UPDATE REGLESCOMPIL SET rcLabelUDF" & NoUDF.ToString & "_CON = '" & CheckApos(sReponse) & "'")
        End If
        gbOKPressed = bOKPressedAvant
        ' Reads the stored label back, whether or not anything was written, so the screen shows
        ' what the database holds.
        sNouveauLabelUDF = RetUneValeurDBase("rcLabelUDF" & NoUDF.ToString & "_CON", "REGLESCOMPIL", "", "String", False)
        ' An empty label shows the literal "(N/D)" here, while the VisibleChanged handler uses the
        ' translated string for the same case.
        Select Case NoUDF
            Case 1
                glblUDF1_CON = sNouveauLabelUDF
                If sNouveauLabelUDF = "" Then
                    Me.GroupBoxUDF1.Text = "(N/D)"
                Else
                    Me.GroupBoxUDF1.Text = sNouveauLabelUDF
                End If
            Case 2
                glblUDF2_CON = sNouveauLabelUDF
                If sNouveauLabelUDF = "" Then
                    Me.GroupBoxUDF2.Text = "(N/D)"
                Else
                    Me.GroupBoxUDF2.Text = sNouveauLabelUDF
                End If
            Case 3
                glblUDF3_CON = sNouveauLabelUDF
                If sNouveauLabelUDF = "" Then
                    Me.GroupBoxUDF3.Text = "(N/D)"
                Else
                    Me.GroupBoxUDF3.Text = sNouveauLabelUDF
                End If
            Case 4
                glblUDF4_CON = sNouveauLabelUDF
                If sNouveauLabelUDF = "" Then
                    Me.GroupBoxUDF4.Text = "(N/D)"
                Else
                    Me.GroupBoxUDF4.Text = sNouveauLabelUDF
                End If
            Case 5
                glblUDF5_CON = sNouveauLabelUDF
                If sNouveauLabelUDF = "" Then
                    Me.GroupBoxUDF5.Text = "(N/D)"
                Else
                    Me.GroupBoxUDF5.Text = sNouveauLabelUDF
                End If
            Case 6
                glblUDF6_CON = sNouveauLabelUDF
                If sNouveauLabelUDF = "" Then
                    Me.GroupBoxUDF6.Text = "(N/D)"
                Else
                    Me.GroupBoxUDF6.Text = sNouveauLabelUDF
                End If
            Case 7
                glblUDF7_CON = sNouveauLabelUDF
                If sNouveauLabelUDF = "" Then
                    Me.GroupBoxUDF7.Text = "(N/D)"
                Else
                    Me.GroupBoxUDF7.Text = sNouveauLabelUDF
                End If
            Case 8
                glblUDF8_CON = sNouveauLabelUDF
                If sNouveauLabelUDF = "" Then
                    Me.GroupBoxUDF8.Text = "(N/D)"
                Else
                    Me.GroupBoxUDF8.Text = sNouveauLabelUDF
                End If
        End Select
        ' Re-applies the enabled and disabled state, since a label that was just cleared or newly
        ' set changes whether this field's three controls can be edited.
        Call UpdateCTLUDF()
    End Sub
    ''' <summary>
    ''' Clearing the path text also clears the photo preview, through Txt_Feuille28_TextChanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Txt_Feuille28.Text = ""
    End Sub
End Class
