Imports System.Data
Imports System.Data.OleDb

Public Class Frm_ListesEntretiensAjoutModif
    Dim FeuilleAppelante As New Frm_Fournisseurs
    Dim NouvNoSeq As Integer = 0

    'Déclaraction des variables
    Public Const NB_ChampsEditable As Integer = 1
    ''' <summary>
    ''' Parallel arrays indexed by field position 0 to NB_ChampsEditable - 1: entry i holds the
    ''' column name, title, data type, control kind and current value of the same field. They are
    ''' sized on each show in the VisibleChanged handler.
    ''' </summary>
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    Public sValEnCoursChampsEditable() As String

    ''' <summary>
    ''' With a count of zero, the ReDim to NB_ChampsSpeciaux - 1 in the VisibleChanged handler
    ''' creates empty arrays. No special columns are added to the INSERT or UPDATE.
    ''' </summary>
    Public Const NB_ChampsSpeciaux As Integer = 0
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String

    ''' <summary>
    ''' A count of zero makes the combo box tables have zero rows after their ReDim to (NB_ComboBox
    ''' - 1, 1).
    ''' </summary>
    Public NB_ComboBox As Integer = 0
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String

    Public Const NB_GroupeOptions As Integer = 0
    Private NB_TotalRadioButtonsFeuille As Integer

    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    ''' <summary>
    ''' sTable and sTableSeule name the same table here. UPDATE uses sTable and INSERT uses
    ''' sTableSeule. sChampsRef is the key column that both queries and the MAX lookup go through.
    ''' </summary>
    Public sTable As String = "ServicesTemplates"
    Public sTableSeule As String = "ServicesTemplates"
    Public sChampsRef As String = "stNoSeq"

    ''' <summary>
    ''' A single reader is shared by LoadDataFeuille and RetQueryINSERTINTO and is refilled by
    ''' LectureFBReader on each use.
    ''' </summary>
    Dim FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand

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
    ''' Class-level loop variables reused by the For Each loops below, so each loop overwrites them.
    ''' </summary>
    Dim Ctl As Control
    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim GroupBox2 As GroupBox
    Dim ComboBox As ComboBox
    Dim ListeCasesTexte As New List(Of TextBox)

    ''' <summary>
    ''' Pressing Enter on the form saves and closes it, exactly like the save button.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = vbCr Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, handing SetFocusControle the first text box, the field count
        ' of 1 and the control lists, so it can place focus for the current add or modify action.
        Call SetFocusControle(Txt_Feuille0, 1, sChampsEditable, sTypeControleChampsEditable, gActionEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    ''' <summary>
    ''' Rebuilds the typed control lists from the designer controls by name prefix. LoadDataFeuille
    ''' depends on the naming convention Txt_Feuille{i}, DateTimePicker{i}, ChkBox{i},
    ''' PictureBox{i}, GroupBox{i} and RadioButton{i}_{j}, where i is the field index. Only direct
    ''' children of the form are scanned here.
    ''' </summary>
    Sub FillListeControles()

        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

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

        ' Radio buttons sit inside their group boxes rather than in Me.Controls, so they are found
        ' only through the group boxes collected above.
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' In modify mode, fills each control from the row whose key equals
    ''' Frm_ListesEntretiens.NoSeqEnCours. Reader column i matches sChampsEditable(i) because the
    ''' query is built from that array. In add mode, it resets every control to a blank or default
    ''' state.
    ''' </summary>
    Sub LoadDataFeuille()
        If gActionEnCours = gModif Then
            Call LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_ListesEntretiens.NoSeqEnCours, 1, sChampsEditable, sTable, sChampsRef))
            ' When no row matches, the controls keep whatever they already held.
            If Not FBReader.Read() Then Exit Sub
            For i As Integer = 0 To NB_ChampsEditable - 1
                Dim bImpChampAModifier As Boolean
                ' gChampsAModifier names the field the caller wants highlighted. Only that field's
                ' control gets selection and focus.
                If sChampsEditable(i) = gChampsAModifier Then
                    bImpChampAModifier = True
                Else
                    bImpChampAModifier = False
                End If
                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i)
                            If bImpChampAModifier Then
                                ' Selecting the whole text lets the user's first keystroke replace
                                ' the old value.
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & i.ToString Then
                            ' A null date comes back as the text "NULL". The picker then shows the
                            ' current time but is unchecked, so the field reads as empty.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i) = "NULL" Then
                                DateTimePick.Value = Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i)
                                If DateTimePick.ShowCheckBox Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            ' For "heure", the locale time format loses its seconds. For example,
                            ' "HH:mm:ss" becomes "HH:mm".
                            Select Case sTypeChampsEditable(i)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bImpChampAModifier Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then
                            ' The column is read as an integer: 1 checks the box and any other
                            ' value clears it.
                            If CInt(FBReader.GetValue(i)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) Like "boutons_radio*" Then
                    ' The stored value selects the option by name. For example, field 2 holding 3
                    ' checks "RadioButton2_3".
                    Dim j As Integer = FBReader.GetValue(i)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & j.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & i.ToString Then
                            Try
                                ' The column holds an image file path. A missing or unreadable
                                ' file leaves the picture empty instead of raising an error.
                                PicBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If
            Next

        ElseIf gActionEnCours = gAjout Then

            For Each Txt In CasesTexte
                If Txt.Name Like "Txt_Feuille*" Then
                    Txt.Text = ""
                End If
            Next

            For Each DateTimePick In DateTimePicks
                ' Pickers whose name contains "_Time" keep their format. For the others, Mid(name,
                ' 15, 2) takes the digits after the 14-character prefix "DateTimePicker". For
                ' example, "DateTimePicker0" gives "0", which is used as the index into
                ' sTypeChampsEditable. Every picker, including the skipped ones, is then set to
                ' Now.
                If DateTimePick.Name Like "DateTimePicker*" And InStr(DateTimePick.Name, "_Time") = 0 Then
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
                DateTimePick.Value = Now
            Next

            For Each Chk In CasesACocher
                If Chk.Name Like "ChkBox*" Then
                    Chk.Checked = False
                End If
            Next

            For Each PicBox In BoitesImage
                If PicBox.Name Like "PictureBox*" Then
                    PicBox.Image = Nothing
                End If
            Next

            For Each GroupBox In GroupBoxes
                If GroupBox.Name Like "GroupBox*" Then
                    ' "GroupBox" has 8 characters, so Mid from position 9 yields the field index.
                    ' For example, "GroupBox12" gives 12. The option ending in "_1" becomes the
                    ' default choice.
                    Dim i As Integer = CInt(Mid(GroupBox.Name, 9, 2))
                    For Each RadButt In BoutonsRadio
                        If RadButt.Name = "RadioButton" & i.ToString & "_1" Then
                            RadButt.Checked = True
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Cancel closes and disposes the form without writing anything.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Frm_ListesEntretiensAjoutModif_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FeuilleAppelante.Dispose() ' its LanguageChanged handler is released with it
    End Sub

    ''' <summary>
    ''' Builds the INSERT column list from the editable fields plus any special fields, and the
    ''' value list from the form's controls, then executes it. It then reads back the largest key in
    ''' the table into NouvNoSeq, which Enregistrer passes to the grid refresh. Returns the query
    ''' text.
    ''' </summary>
    Function RetQueryINSERTINTO() As String
        Dim sQuery As String
        Dim sListeValues As String
        Dim sSuiteQuery As String = ""
        Dim sNomsChampsSpeciaux As String = ""

        sListeValues = RetListeValuesINSERT(Me, 1, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        ' A leading comma is added only when special field names exist; with none, the column list
        ' stays as the editable fields alone.
        If RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sNomsChampsSpeciaux = ", " & RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sNomsChampsSpeciaux = ""
        End If

        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(1, sChampsEditable, sTypeChampsEditable, "", True) & sNomsChampsSpeciaux & ")" & " VALUES(" & sListeValues & sSuiteQuery & ")"
        Call ExecuteQuery(sQuery)

        ' The new row's number is taken as MAX of the key column right after the insert.
        Call LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)

        Return sQuery
    End Function

    ''' <summary>
    ''' Writes the form's values into the row whose key equals gNoSeqEnCours, then returns the
    ''' executed query text.
    ''' </summary>
    Function RetQueryUPDATE() As String
        Dim sQuery As String
        Dim sListeValues As String

        sListeValues = RetListeValuesUPDATE(Me, sChampsEditable, 1, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        sQuery = "UPDATE " & sTable & " SET " & sListeValues & " WHERE " & sChampsRef & " = " & gNoSeqEnCours.ToString

        Call ExecuteQuery(sQuery)
        Return sQuery
    End Function

    Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Call Enregistrer()
    End Sub

    ''' <summary>
    ''' Chooses INSERT or UPDATE from gActionEnCours and refreshes the list form's grid. NouvNoSeq
    ''' is passed only after an insert. The form is closed and disposed in every case, including
    ''' when neither mode is set.
    ''' </summary>
    Sub Enregistrer()
        If gActionEnCours = gAjout Then
            Call RetQueryINSERTINTO()
            Call Frm_ListesEntretiens.RefreshGrid(True, False, False, False, 0, NouvNoSeq)
        ElseIf gActionEnCours = gModif Then
            Call RetQueryUPDATE()
            Call Frm_ListesEntretiens.RefreshGrid(True, True, False, False, 0, 0)
        End If

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Enter
        ' The late-bound sender lets the same handler colour whichever control raised it. Enter
        ' sets the highlight and Leave restores white.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Txt_Feuille0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille0.KeyPress
        ' Enter inside the text box also saves, calling the same path as the form-level key
        ' handler.
        If e.KeyChar = vbCr Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille0_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Validated
        ' After validation, the text is reformatted according to the field's data type, here
        ' "texte".
        Call FormatString(Txt_Feuille0, sTypeChampsEditable(0))
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes visible. It resizes the field arrays, sets the title,
    ''' collects the controls and configures field 0 before loading data. That order is required
    ''' because LoadDataFeuille reads both the arrays and the control lists.
    ''' </summary>
    Private Sub Frm_FournisseursAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Dim sListeValeursComboBox As String = ""

            ' ReDim without Preserve clears the arrays, which is why the field settings below are
            ' reassigned on every show.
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

            ' The caption comes from MLString.ml_string, with the French text as the fallback
            ' argument.
            Me.Text = MLString.ml_string(1621, "Ajout/modification de liste d'entretien")
            'Remplissage des listes de Textbox, checkboxes, image box, date time pickers, group boxes, etc.
            Call FillListeControles()

            'Pour chaque feuille, ajuster les variables dans les subs ci-dessous
            Txt_Feuille0.MaxLength = 50

            ' Field 0 maps the "stNom" column to Txt_Feuille0 as plain text. The index 0 must
            ' match the control's name suffix.
            sChampsEditable(0) = "stNom"
            sTypeChampsEditable(0) = "texte"
            sTypeControleChampsEditable(0) = "case_texte"

            Call LoadDataFeuille()
        End If
    End Sub

    ''' <summary>
    ''' Left empty; all setup happens in the VisibleChanged handler so it repeats each time the form
    ''' is shown.
    ''' </summary>
    Private Sub Frm_ListesEntretiensAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
