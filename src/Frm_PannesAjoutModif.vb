Option Explicit On

Imports System.Data
Imports System.Data.OleDb

Public Class Frm_PannesAjoutModif

    ''' <summary>
    ''' Minutes, not hours, between the start and end date-times, set by UpdateNbreHeure with
    ''' DateDiff "n"; reset to 0 when no end date is checked, and divided by 60 only for display in
    ''' Txt_Feuille5.
    ''' </summary>
    Dim NbreHeureCalculEnCours As Double
    ''' <summary>
    ''' Vehicle number set by the caller; preselects ComboBox0 in add mode and is passed to the
    ''' odometer, grid refresh, alert and distance-unit helpers.
    ''' </summary>
    Public NoVehiculeEnCours As Integer
    Dim FeuilleAppelante As New Frm_Main
    ''' <summary>
    ''' Key of the row just inserted, filled by RetQueryINSERTINTO and read by Enregistrer
    ''' afterwards, so the insert must run first.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0

    ''' <summary>
    ''' Field count for the parallel arrays below; field index i also names its control by suffix
    ''' (ComboBox0, DateTimePicker1, Txt_Feuille5...), and reader column i holds field i.
    ''' </summary>
    Public Const NB_ChampsEditable As Integer = 10
    ''' <summary>
    ''' Parallel arrays sized to NB_ChampsEditable in VisibleChanged: column name, caption, value
    ''' type code and control kind per field index, plus current values passed to the value
    ''' builders.
    ''' </summary>
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    Public sValEnCoursChampsEditable() As String
    ''' <summary>
    ''' With this set to 0 the special-field arrays are redimensioned with upper bound -1, i.e.
    ''' empty, so no extra column is added unless RetListeChamps returns text for them.
    ''' </summary>
    Public Const NB_ChampsSpeciaux As Integer = 0
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String

    ''' <summary>
    ''' Row count of sTableComboBox and sChampsComboBox; column 0 holds the table name or select
    ''' list, and column 1 holds, as text, the field index of the combo to fill.
    ''' </summary>
    Public NB_ComboBox As Integer = 1
    Public sTableComboBox(,) As String ' Nom de la table pour les données
    Public sChampsComboBox(,) As String ' Nom de la table pour les données


    Public Const NB_GroupeOptions As Integer = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String ' Val1 = no du groupe / Val2 = Nom du bouton / Val3 = valeur / Val4 = vignette à afficher si actif
    Public sListeGroupeOptions(,) As String ' Val1 = no du groupe / Val2 = nom du groupbox

    ''' <summary>
    ''' sTable is used for the row read and the UPDATE, sTableSeule for the INSERT and the MAX
    ''' query; sChampsRef is the key column in both.
    ''' </summary>
    Public sTable As String = "Pannes"
    Public sTableSeule As String = "Pannes"
    Public sChampsRef As String = "panNoSeq"

    ''' <summary>
    ''' Reader shared by LoadDataFeuille, RetQueryINSERTINTO and the combo filling in
    ''' VisibleChanged; each passes it to LectureFBReader with a new query before reading.
    ''' </summary>
    Dim FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand

    ''' <summary>
    ''' Control lists rebuilt by FillListeControles; LoadDataFeuille and SetFocusControle find
    ''' controls only through them, so they must be filled first.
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
    ''' Class-level loop variables: the For Each loops in this class iterate with these fields
    ''' instead of locals, so after a loop each keeps the last element visited.
    ''' </summary>
    Dim Ctl As Control
    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox, GroupBox2 As GroupBox
    Dim ComboBox As ComboBox

    Private ListeCasesTexte As New List(Of TextBox)

    ''' <summary>
    ''' Each activation hands focus placement to SetFocusControle, with Txt_Feuille6 as the default
    ''' control, the field arrays, the current action and the control lists built when the form
    ''' became visible.
    ''' </summary>
    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        SetFocusControle(Me.Txt_Feuille6, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionPannesEnCours, CasesTexte, DateTimePicks, ComboBoxes)

    End Sub

    ''' <summary>
    ''' Scans only the form's direct children, keeping a control when both its type and its name
    ''' prefix match; controls inside panels are not found. Clearing first keeps the lists free of
    ''' duplicates, since this runs each time the form is shown.
    ''' </summary>
    Public Sub FillListeControles()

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

        ' Radio buttons are looked for only as direct children of the group boxes collected above.
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' In modify mode, reads the record given by Frm_Main.NoSeqEnCoursPannes and places column i
    ''' into the control whose name ends in i; in add mode it resets every control. Both paths
    ''' finish by recomputing the duration.
    ''' </summary>
    Public Sub LoadDataFeuille()

        If gActionPannesEnCours = gModif Then

            ' The row loaded here comes from Frm_Main.NoSeqEnCoursPannes, while RetQueryUPDATE
            ' writes to gNoSeqPannesEnCours, so both must hold the same key for the save to hit
            ' this record.
            LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursPannes, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            ' With no matching row, the controls keep their current contents and UpdateNbreHeure
            ' is skipped.
            If Not FBReader.Read() Then Exit Sub
            Dim bIsChampEnCours, bIsDateEnCours As Boolean
            Dim i As Integer

            ' The upper bound 9 is written out and matches NB_ChampsEditable = 10; changing the
            ' constant requires changing this loop.
            For i = 0 To 9

                ' The field named in gChampsAModifier gets focus, and for a text box its whole
                ' text is selected.
                If sChampsEditable(i) = gChampsAModifier Then
                    bIsChampEnCours = True
                Else
                    bIsChampEnCours = False
                End If

                ' For example, field 5 (panNbreHeureArret, type "nombre2") goes to Txt_Feuille5,
                ' formatted by FormatChampsDBase.
                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i)
                            If bIsChampEnCours Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        ' An index maps to either DateTimePickerN or DateTimePickerN_Time, e.g.
                        ' field 2 to DateTimePicker2_Time; Exit For stops at the first match, so
                        ' only one picker per index is set.
                        If DateTimePick.Name = "DateTimePicker" & i.ToString Or _
                           DateTimePick.Name = "DateTimePicker" & i.ToString & "_Time" Then
                            ' FormatChampsDBase returns "NULL" for a missing value; the picker
                            ' then shows now and is unchecked, and for DateTimePicker3 this makes
                            ' UpdateNbreHeure treat the breakdown as having no end.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i) = "NULL" Then
                                DateTimePick.Value = DateTime.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = CDate(FormatChampsDBase(sTypeChampsEditable(i), FBReader, i))
                                If DateTimePick.ShowCheckBox Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            ' "date" uses the short date format, "heure" the locale time pattern
                            ' with ":ss" removed (e.g. HH:mm:ss becomes HH:mm), and "heure:ss" the
                            ' full time format.
                            Select Case sTypeChampsEditable(i)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.[Short]
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bIsChampEnCours Then
                                DateTimePick.Focus()
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then
                            ' A stored 1 checks the box; any other integer unchecks it.
                            If CInt(FBReader.GetValue(i)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' The stored integer picks the button named RadioButton{field}_{value}, e.g. field
                ' 3 with value 2 selects RadioButton3_2 inside GroupBox3.
                If sTypeControleChampsEditable(i) Like "boutons_radio*" Then
                    Dim iValeurOptionRadio As Integer
                    iValeurOptionRadio = CInt(FBReader.GetValue(i))
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & iValeurOptionRadio.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next

                End If

                ' The column holds an image file path; if loading fails for any reason the picture
                ' is cleared.
                If sTypeControleChampsEditable(i) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & i.ToString Then
                            Try
                                PicBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If

                ' Selects the item whose Value equals the stored integer; if none matches, the
                ' combo keeps the selection set in VisibleChanged, index 0 ("N/D").
                If sTypeControleChampsEditable(i) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then
                            Dim j As Integer
                            For j = 0 To ComboBox.Items.Count - 1
                                If CInt(FBReader.GetValue(i)) = CInt(CType(ComboBox.Items(j), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = j
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If

            Next

        ElseIf gActionPannesEnCours = gAjout Then

            For Each Txt In CasesTexte
                If Txt.Name Like "Txt_Feuille*" Then
                    Txt.Text = ""
                End If
            Next

            Dim sTypedate As String
            For Each DateTimePick In DateTimePicks
                If DateTimePick.Name Like "DateTimePicker*" And InStr(DateTimePick.Name, "_Time") = 0 Then
                    ' "DateTimePicker" is 14 characters, so Mid from position 15 takes the one- or
                    ' two-digit field index, e.g. DateTimePicker3 gives 3; _Time pickers are
                    ' excluded above because their suffix would not convert, so they keep their
                    ' designer format.
                    sTypedate = sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                    Select Case sTypedate
                        Case "date"
                            DateTimePick.Format = DateTimePickerFormat.[Short]
                        Case "heure"
                            DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                            DateTimePick.Format = DateTimePickerFormat.Custom
                        Case "heure:ss"
                            DateTimePick.Format = DateTimePickerFormat.Time
                    End Select
                End If
                ' This sits outside the If, so every picker, including the _Time ones, starts at
                ' the current date and time.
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

            Dim iValeurOptionRadio As Integer
            For Each GroupBox In GroupBoxes
                If GroupBox.Name Like "GroupBox*" Then
                    ' "GroupBox" is 8 characters, so position 9 onward gives the field index;
                    ' option _1 of each group becomes the default.
                    iValeurOptionRadio = CInt(Mid(GroupBox.Name, 9, 2))
                    For Each RadButt In BoutonsRadio
                        If RadButt.Name = "RadioButton" & iValeurOptionRadio.ToString & "_1" Then
                            RadButt.Checked = True
                        End If
                    Next
                End If
            Next

            Dim j As Integer
            ' Preselects the caller's vehicle; with no Exit For the last matching item wins, and
            ' with no match index 0 ("N/D") stays.
            For j = 0 To ComboBox0.Items.Count - 1
                If NoVehiculeEnCours = CLng(CType(ComboBox0.Items(j), ValueDescriptionPair).Value) Then
                    ComboBox0.SelectedIndex = j
                End If
            Next

        End If

        ' Keeps Txt_Feuille5 and the end-hour picker state consistent with the loaded or reset
        ' dates.
        UpdateNbreHeure()

    End Sub

    ''' <summary>
    ''' Leaves without writing anything to the database.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the column list from sChampsEditable and the value list from the form, executes the
    ''' INSERT, then takes the largest panNoSeq as the new key, so it counts on the inserted row
    ''' having the highest value.
    ''' </summary>
    Public Function RetQueryINSERTINTO() As String
        Dim sQuery As String
        Dim strValues, NomChampSpeciauxValeur As String
        Dim sSuiteValuesINSERT As String = ""
        NomChampSpeciauxValeur = ""

        strValues = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        ' Special columns get a leading comma only when RetListeChamps returns text, so an empty
        ' list adds nothing to the column list.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, , True) <> "" Then
            NomChampSpeciauxValeur = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, , True)
        Else
            NomChampSpeciauxValeur = ""
        End If

        ' Produces INSERT INTO Pannes (columns) VALUES(values); sSuiteValuesINSERT stays empty
        ' here.
        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, , True) & NomChampSpeciauxValeur & ") VALUES(" & strValues & sSuiteValuesINSERT & ")"
        ExecuteQuery(sQuery)

        'Pour updater le No de Sequence utilisé pour cette panne!
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)
        FBReader.Close()

        Return sQuery
    End Function

    Public Function RetQueryUPDATE() As String
        Dim strValues As String
        Dim sQuery As String
        strValues = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        ' Targets only the row whose panNoSeq equals gNoSeqPannesEnCours.
        sQuery = "UPDATE " & sTable & " SET " & strValues & " WHERE " & sChampsRef & " = " & gNoSeqPannesEnCours.ToString
        ExecuteQuery(sQuery)
        Return sQuery
    End Function

    Public Sub btnEnregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    ''' <summary>
    ''' Validates, writes the record, refreshes the caller, records the odometer reading, updates
    ''' alerts, then closes. A vehicle choice is checked only when the form was not opened from
    ''' Frm_Main, where ComboBox0 is disabled and the vehicle is fixed.
    ''' </summary>
    Public Sub Enregistrer()
        If Not bProvFrm_Main Then
            If Not isPieceSel(Me.ComboBox0) Then
                MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"))
                Me.ComboBox0.Focus()
                Exit Sub
            End If
        End If

        If gActionPannesEnCours = gAjout Then
            RetQueryINSERTINTO()
            If bProvFrm_Main Then
                ' Passes the freshly read NouvNoSeq to the grid refresh, which is why
                ' RetQueryINSERTINTO must run just before.
                Frm_Main.RefreshDatagridPannes(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            End If
            ' The odometer entry is tagged "PAN" with the record key, the start date from
            ' DateTimePicker1 and the Txt_Feuille8 text converted by FormatValMoneyDBase.
            UpdateAjoutReleveOdo(gActionPannesEnCours, "PAN", NouvNoSeq, Me.DateTimePicker1.Value, FormatValMoneyDBase(Me.Txt_Feuille8.Text), NoVehiculeEnCours)
        ElseIf gActionPannesEnCours = gModif Then
            RetQueryUPDATE()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridPannes(NoVehiculeEnCours, True, False, False, False, 0, 0)
            End If
            UpdateAjoutReleveOdo(gActionPannesEnCours, "PAN", gNoSeqPannesEnCours, Me.DateTimePicker1.Value, FormatValMoneyDBase(Me.Txt_Feuille8.Text), NoVehiculeEnCours)
        End If

        ' Runs after either save path so alerts reflect the new odometer reading.
        UpdateAlertes(NoVehiculeEnCours, 0, True, False, False)

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' One handler for both text boxes and pickers; the late-bound sender.backcolor works on either
    ''' type. Txt_Feuille5, which holds the computed duration, is not in the list.
    ''' </summary>
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.Enter, Txt_Feuille9.Enter, Txt_Feuille8.Enter, Txt_Feuille7.Enter, _
                    Txt_Feuille6.Enter, DateTimePicker3.Enter, DateTimePicker4_Time.Enter, DateTimePicker2_Time.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.Leave, Txt_Feuille9.Leave, Txt_Feuille8.Leave, Txt_Feuille7.Leave, _
                Txt_Feuille6.Leave, DateTimePicker3.Leave, DateTimePicker2_Time.Leave, DateTimePicker4_Time.Leave
        sender.backcolor = Color.White
    End Sub

    ''' <summary>
    ''' Runs on every show and hide; on show it rebuilds the field arrays, control lists and combo
    ''' items, then loads the data, so that setup must come before LoadDataFeuille.
    ''' </summary>
    Private Sub Frm_PannesAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If Me.Visible Then

            Dim iCompteur As Integer
            Dim sSQL As String = ""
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

            Me.Text = MLString.ml_string(1755, "Ajout/modification de panne")

            Call FillListeControles()
            Txt_Feuille6.MaxLength = 250
            Txt_Feuille7.MaxLength = 50
            ' Limits the odometer box to 10 characters, the current value of NB_ChampsEditable.
            Txt_Feuille8.MaxLength = NB_ChampsEditable
            Txt_Feuille9.MaxLength = 500

            ' This order fixes both the reader column order in RetQuerySelonNoSeq and the control
            ' suffixes: 0 vehicle combo, 1 and 2 start date and hour, 3 and 4 end date and hour, 5
            ' to 9 text boxes.
            sChampsEditable(0) = "panNoVehicule"
            sChampsEditable(1) = "panDateDebut"
            sChampsEditable(2) = "panHreDebut"
            sChampsEditable(3) = "panDateFin"
            sChampsEditable(4) = "panHreFin"
            sChampsEditable(5) = "panNbreHeureArret"
            sChampsEditable(6) = "panDescription"
            sChampsEditable(7) = "panNoFacture"
            sChampsEditable(8) = "panOdometre"
            sChampsEditable(9) = "panNote"

            ' Type codes read by FormatChampsDBase, by the value builders and by the picker
            ' formatting in LoadDataFeuille.
            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "date"
            sTypeChampsEditable(2) = "heure"
            sTypeChampsEditable(3) = "date"
            sTypeChampsEditable(4) = "heure"
            sTypeChampsEditable(5) = "nombre2"
            sTypeChampsEditable(6) = "texte"
            sTypeChampsEditable(7) = "texte"
            sTypeChampsEditable(8) = "nombre0"
            sTypeChampsEditable(9) = "texte"

            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "datetime_picker"
            sTypeControleChampsEditable(2) = "datetime_picker"
            sTypeControleChampsEditable(3) = "datetime_picker"
            sTypeControleChampsEditable(4) = "datetime_picker"
            sTypeControleChampsEditable(5) = "case_texte"
            sTypeControleChampsEditable(6) = "case_texte"
            sTypeControleChampsEditable(7) = "case_texte"
            sTypeControleChampsEditable(8) = "case_texte"
            sTypeControleChampsEditable(9) = "case_texte"

            If NB_ComboBox > 0 Then

                ' Row 0 fills the combo of field 0 from Vehicules; the select list returns the
                ' label text as column 0 and veNoSeq as column 1, matching GetString(0) and
                ' GetValue(1) in the read loop below.
                sTableComboBox(0, 0) = "Vehicules"
                sTableComboBox(0, 1) = "0"
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(0, 1) = "0"

                Dim j As Integer
                For iCompteur = 0 To 9
                    If sTypeControleChampsEditable(iCompteur) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & iCompteur.ToString Then
                                ComboBox.Items.Clear()
                                For j = 0 To NB_ComboBox - 1
                                    ' Compares the text in column 1 with the integer index through
                                    ' implicit conversion; the first matching configuration row
                                    ' supplies the query.
                                    If sChampsComboBox(j, 1) = iCompteur Then
                                        sSQL = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                        If sTableComboBox(j, 0) = "Vehicules" Then
                                            ' Only active vehicles or drivers are listed;
                                            ' AjoutOrderByComboBox appends the sort clause for the
                                            ' table.
                                            sSQL = sSQL & " WHERE veInactif = 0"
                                        End If
                                        If sTableComboBox(j, 0) = "Conducteurs" Then
                                            sSQL = sSQL & " WHERE coInactif = 0"
                                        End If
                                        sSQL = sSQL & AjoutOrderByComboBox(sTableComboBox(j, 0))
                                        Exit For
                                    End If
                                Next

                                ' The "N/D" entry with value 0 is always first, so the count test
                                ' below always passes and each combo starts on "N/D".
                                ComboBox.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))
                                LectureFBReader(FBReader, sSQL, Nothing)

                                While FBReader.Read()
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While

                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                            End If
                        Next
                    End If
                Next

            End If

            ' The distance unit label follows the caller's vehicle, not the combo selection.
            Lbl_UnitDist.Text = RetStrTypeOdometre(Me.NoVehiculeEnCours)

            LoadDataFeuille()
        End If

        ' Runs on show and hide alike; when opened from Frm_Main the vehicle cannot be changed
        ' here.
        If bProvFrm_Main Then
            Me.ComboBox0.Enabled = False
            Me.btnSelVehicule.Enabled = False
        End If

    End Sub

    Private Sub btnSelVehicule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        ' If the dialog leaves the global at this value, the loop below changes the selection only
        ' when some vehicle has this number.
        gNoVehiculeSelEnCours = 9999999
        ' The flag is set only for the modal dialog's lifetime and cleared once ShowDialog
        ' returns.
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        Dim j As Integer
        For j = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items(j), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = j
            End If
        Next
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter saves the form directly, with the same validation as the save button.
        If e.KeyChar = Chr(Keys.Enter) Then
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' Without a checked end date the duration is blank and the end hour disabled. Otherwise the
    ''' minutes between start date+time and end date+time are shown in hours, e.g. 08:00 to 10:30 on
    ''' the same day gives 150 minutes, shown as 2.50; an end before the start gives a negative
    ''' value.
    ''' </summary>
    Public Sub UpdateNbreHeure()

        If DateTimePicker3.Checked = False Then
            DateTimePicker4_Time.Enabled = False
            NbreHeureCalculEnCours = 0
            Txt_Feuille5.Text = ""
        Else
            DateTimePicker4_Time.Enabled = True
            ' Each date and time of day is joined as text and parsed back with CDate, so parsing
            ' follows the current culture settings.
            NbreHeureCalculEnCours = DateDiff("n", CDate(DateTimePicker1.Value.Date & " " & DateTimePicker2_Time.Value.TimeOfDay.ToString), CDate(DateTimePicker3.Value.Date & " " & DateTimePicker4_Time.Value.TimeOfDay.ToString))
            Txt_Feuille5.Text = Format(NbreHeureCalculEnCours / 60, "n2")
        End If

    End Sub

    ''' <summary>
    ''' Any of the four pickers changing recomputes the duration, including changes made while
    ''' LoadDataFeuille fills them.
    ''' </summary>
    Private Sub DateTimePicker4_Time_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2_Time.ValueChanged, DateTimePicker4_Time.ValueChanged, DateTimePicker1.ValueChanged, DateTimePicker3.ValueChanged
        UpdateNbreHeure()
    End Sub

    Private Sub Frm_PannesAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
