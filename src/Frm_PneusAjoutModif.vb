' Edits one row of the tyre purchase table (PneusAchat), either adding a new row or changing an
' existing one, through a form whose controls are matched to fields by name suffix. Each time the
' form becomes visible, VisibleChanged rebuilds the field tables, collects the controls, fills the
' two lookup combo boxes and calls LoadDataFeuille, which fills the controls from the database row
' or from the add defaults. Enregistrer then writes the controls back with an INSERT or an UPDATE
' built from the same field tables. After either write it refreshes the screen that opened the
' form, records an odometer reading and updates alerts. The globals gActionPneusEnCours,
' gNoSeqPneusEnCours and the bProv* flags decide the mode, the row and which screen is refreshed.
Imports System.Data.OleDb
Public Class Frm_PneusAjoutModif

    ''' <summary>
    ''' NoVehiculeEnCours preselects the vehicle in add mode and sets the distance unit label;
    ''' Enregistrer overwrites it with the vehicle chosen in ComboBox0.
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String, NoVehiculeEnCours As Integer = 0
    ''' <summary>
    ''' NouvNoSeq receives the key of the row just inserted by RetQueryINSERTINTO, and Enregistrer
    ''' passes it on to the grid refresh and the odometer update.
    ''' </summary>
    Dim FeuilleAppelante As New Frm_Main, NouvNoSeq As Integer = 0
    ''' <summary>
    ''' Fields are numbered 0 to 10, and that number is the suffix of each field's control name, for
    ''' example Txt_Feuille9 or ComboBox0.
    ''' </summary>
    Public Const NB_ChampsEditable = 11
    ''' <summary>
    ''' These are parallel arrays indexed by field number: the database column, its title, its value
    ''' type, its control kind and its current value.
    ''' </summary>
    Public sChampsEditable(), sTitreChampsEditable(), sTypeChampsEditable(), sTypeControleChampsEditable(), sValEnCoursChampsEditable() As String
    ''' <summary>
    ''' With zero special fields, the ReDim to NB_ChampsSpeciaux - 1 gives empty arrays, so no extra
    ''' columns are added to INSERT or UPDATE.
    ''' </summary>
    Public Const NB_ChampsSpeciaux = 0
    Public sNomChampsSpeciaux(), sValChampsSpeciaux(), sTypeChampsSpeciaux() As String
    ''' <summary>
    ''' This is the number of rows in sTableComboBox and sChampsComboBox, one per lookup combo box.
    ''' </summary>
    Public NB_ComboBox As Integer = 2
    ''' <summary>
    ''' Column 0 holds the table or the SELECT list, and column 1 holds the field number, stored as
    ''' a string, of the combo box it fills.
    ''' </summary>
    Public sTableComboBox(,), sChampsComboBox(,) As String 'le NB_ComboBox doit être égal au nombre de ComboBox utilisés sur la forme
    Public Const NB_GroupeOptions = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,), sListeGroupeOptions(,) As String 'c'est la liste de tous les radio bouttons et la liste des groupes d'options
    ''' <summary>
    ''' The UPDATE uses sTable, while the INSERT and the MAX key lookup use sTableSeule; sChampsRef
    ''' is the key column in both.
    ''' </summary>
    Public sTable As String = "PneusAchat", sTableSeule As String = "PneusAchat", sChampsRef As String = "paNoSeq"
    ''' <summary>
    ''' One reader is shared by every query on this form, so each new LectureFBReader call replaces
    ''' the previous result set.
    ''' </summary>
    Dim FBReader As OleDbDataReader, FbComm As New OleDbCommand
    ''' <summary>
    ''' These lists are refilled by FillListeControles and searched by name in LoadDataFeuille.
    ''' </summary>
    Public CasesTexte As New List(Of TextBox), CasesACocher As New List(Of CheckBox), BoitesImage As New List(Of PictureBox), DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton), GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox), GroupBoxes3 As New List(Of GroupBox), ComboBoxes As New List(Of ComboBox)
    

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Relies on the field arrays filled in VisibleChanged, passing them with the current
        ' action so the focus can be chosen per field.
        SetFocusControle(Txt_Feuille3, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionPneusEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub
    ''' <summary>
    ''' These are form-level fields rather than locals, so the For Each loops in different methods
    ''' share them and keep their last value after a loop.
    ''' </summary>
    Dim Ctl As Control ' Loop control
    Dim Txt As TextBox ' TextBox object.
    Dim Chk As CheckBox ' CheckBox object.
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim ComboBox As ComboBox
    Dim ListeCasesTexte As New List(Of TextBox)


    ''' <summary>
    ''' Collects controls by type and name prefix from the form's top level and from one level
    ''' inside each GroupBox* container; deeper nesting is not searched. The lists are cleared first
    ''' so that showing the form again does not add duplicates.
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
        Next Ctl
        ' Radio buttons are only collected inside group boxes, never from the form's top level.
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf (Ctl) Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
                If TypeOf (Ctl) Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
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
            Next Ctl
        Next GroupBox
    End Sub

    ''' <summary>
    ''' In modify mode, reads one row and sets each field's control from column i. In add mode, sets
    ''' each control from sValAjoutParDefautChampsEditable. Controls are found by building the name
    ''' from the field number.
    ''' </summary>
    Sub LoadDataFeuille()
        Dim i As Integer, a As Integer, bEstLeChampsAModifier As Boolean, j As Integer

        If gActionPneusEnCours = gModif Then
            If bProvFrm_Alertes Or bProvDGV_Alertes Then
                ' The row number comes from a different source depending on which screen opened
                ' the form.
                LectureFBReader(FBReader, RetQuerySelonNoSeq(gNoSeqPneusEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            ElseIf bProvFrm_PneusListeGlobale Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_PneusListeGlobale.NoSeqEnCoursPneus, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            Else
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursPneus, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            End If
            ' If the query returns no row, every control keeps the state VisibleChanged gave it,
            ' such as index 0 (N/D) in the combo boxes.
            If Not FBReader.Read() Then Exit Sub

            ' Column i of the reader is read as field i, so the query must return the columns in
            ' the order of sChampsEditable.
            For i = 0 To NB_ChampsEditable - 1
                ' The field named in gChampsAModifier receives focus, and in a text box its whole
                ' content is selected.
                If sChampsEditable(i) = gChampsAModifier Then bEstLeChampsAModifier = True Else bEstLeChampsAModifier = False
                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                            If bEstLeChampsAModifier Then
                                Txt.SelectionLength = Txt.Text.Length()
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
                            ' A "NULL" result from FormatChampsDBase shows the current time with
                            ' the picker unchecked; any other result is parsed into the picker's
                            ' value.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "") = "NULL" Then
                                DateTimePick.Value = DateTime.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                                If DateTimePick.ShowCheckBox Then DateTimePick.Checked = True
                            End If
                            Select Case sTypeChampsEditable(i)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    ' For "heure", ":ss" is removed from the locale time pattern,
                                    ' so for example "HH:mm:ss" becomes "HH:mm".
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bEstLeChampsAModifier Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then
                            ' Only a stored 1 ticks the box; any other number leaves it unticked.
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
                    ' The stored number picks the button named RadioButton{i}_{value}, for example
                    ' field 4 with value 2 gives RadioButton4_2. No field is currently declared as
                    ' boutons_radio.
                    a = CInt(FBReader.GetValue(i))
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & a.ToString Then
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
                                ' The column holds a file path, and any failure to load it leaves
                                ' the box empty.
                                PicBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If


                If sTypeControleChampsEditable(i) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then
                            For j = 0 To ComboBox.Items.Count - 1
                                ' Items are matched by their Value key. A stored 0 selects the N/D
                                ' item added first, and a key with no item leaves the earlier
                                ' selection in place.
                                If CInt(FBReader.GetValue(i)) = CInt(CType(ComboBox.Items(j), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = j
                                    Exit For
                                End If
                            Next j
                        End If
                    Next
                End If


            Next

        ElseIf gActionPneusEnCours = gAjout Then
            ' Add mode: each control gets the default string of its field.
            For i = 0 To NB_ChampsEditable - 1
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & i.ToString Then
                        ' The default string is converted to an index, so the default "0" selects
                        ' the N/D item; ComboBox0 is overridden further down.
                        ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(i)
                    End If
                Next
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & i.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(i)
                    End If
                Next
                Dim sTypeTemp As String
                For Each DateTimePick In DateTimePicks
                    If DateTimePick.Name = "DateTimePicker" & i.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        ' "DateTimePicker" is 14 characters long, so Mid from position 15 yields
                        ' the field number, for example "1" for DateTimePicker1, which selects
                        ' that field's type.
                        sTypeTemp = sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                        Select Case sTypeTemp
                            Case "date"
                                DateTimePick.Format = DateTimePickerFormat.Short
                            Case "heure"
                                DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                DateTimePick.Format = DateTimePickerFormat.Custom
                            Case "heure:ss"
                                DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If
                    If DateTimePick.Name = "DateTimePicker" & i.ToString Then
                        ' A "NULL" default shows an unticked check box on the picker; otherwise
                        ' the default string, such as Date.Today.ToString for field 1, becomes the
                        ' value.
                        If sValAjoutParDefautChampsEditable(i) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = sValAjoutParDefautChampsEditable(i)
                        End If
                    End If
                Next
                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & i.ToString Then
                        ' A default of 0 unticks the box, and any other number ticks it.
                        If sValAjoutParDefautChampsEditable(i) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & i.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next
                'gestion des boutons radio
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & i.ToString Then
                        ' "GroupBox" is 8 characters long, so Mid from position 9 yields the field
                        ' number used in the radio button names.
                        a = CInt(Mid(GroupBox.Name, 9, 2))
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & a.ToString & "_" & sValAjoutParDefautChampsEditable(i) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next
                'Pour l'ajout on selectionnera toujours le véhicule dont on est en train de voir l'écheance dans l'écran principal
                For j = 0 To ComboBox0.Items.Count - 1
                    ' The vehicle key is compared with NoVehiculeEnCours. If no item matches,
                    ' ComboBox0 keeps the N/D default.
                    If NoVehiculeEnCours = CLng(CType(ComboBox0.Items(j), ValueDescriptionPair).Value) Then
                        ComboBox0.SelectedIndex = j
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the INSERT from the current control values and runs it. It then reads MAX of the key
    ''' column and takes that as the new row's number in NouvNoSeq. The SQL text is returned, but
    ''' Enregistrer does not use it.
    ''' </summary>
    Function RetQueryINSERTINTO() As String
        Dim sQueryINSERTINTO As String, sValues As String, sSuiteQueryINSERTINTO As String, sSuiteValuesINSERT As String = ""
        sSuiteQueryINSERTINTO = ""
        sValues = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        ' The special-field columns, with their leading comma, are appended only when their list
        ' is not empty.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sSuiteQueryINSERTINTO = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sSuiteQueryINSERTINTO = ""
        End If
        sQueryINSERTINTO = "INSERT INTO " & sTableSeule _
                    & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) _
                    & sSuiteQueryINSERTINTO _
                    & ") VALUES(" & sValues & sSuiteValuesINSERT & ")"
        ExecuteQuery(sQueryINSERTINTO)
        ' This must follow ExecuteQuery, so that MAX sees the inserted row.
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)
        Return sQueryINSERTINTO
    End Function

    ''' <summary>
    ''' Writes every editable field back to the row whose key equals gNoSeqPneusEnCours.
    ''' </summary>
    Function RetQueryUPDATE() As String
        Dim sValues As String, sQueryUPDATE As String
        sValues = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        sQueryUPDATE = "UPDATE " & sTable _
                      & " SET " & sValues _
                      & " WHERE " & sChampsRef & " = " & gNoSeqPneusEnCours.ToString
        ExecuteQuery(sQueryUPDATE)
        Return sQueryUPDATE
    End Function

    ''' <summary>
    ''' Saves the form. A vehicle must be chosen unless the form came from the main screen, where
    ''' ComboBox0 is locked to the current vehicle. The save then runs the INSERT or UPDATE,
    ''' refreshes the calling grid, records the odometer reading, updates alerts and closes the
    ''' form.
    ''' </summary>
    Sub Enregistrer()

        If Not bProvFrm_Main Then
            If Not isPieceSel(ComboBox0) Then
                MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"))
                ComboBox0.Focus()
                Exit Sub
            End If
        End If

        ' The chosen vehicle's key feeds the grid refresh, the odometer record and the alert
        ' update below.
        NoVehiculeEnCours = CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value
        If gActionPneusEnCours = gAjout Then
            ' The INSERT has to run first, because the refresh and the odometer update both use
            ' the NouvNoSeq it sets.
            RetQueryINSERTINTO()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridPneus(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            ElseIf bProvFrm_PneusListeGlobale Then
                Frm_PneusListeGlobale.RefreshDatagridPneus(False, False, False, False, 0, NouvNoSeq)
            End If
            ' The odometer entry is tagged "PA" and takes its date from DateTimePicker1 (field 1,
            ' paDate) and its reading from Txt_Feuille9 (field 9, paOdometre), converted with
            ' FormatValMoneyDBase and then CLng.
            UpdateAjoutReleveOdo(gActionPneusEnCours, "PA", NouvNoSeq, DateTimePicker1.Value, CLng(FormatValMoneyDBase(Txt_Feuille9.Text)), NoVehiculeEnCours)
        ElseIf gActionPneusEnCours = gModif Then
            RetQueryUPDATE()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridPneus(NoVehiculeEnCours, True, False, False, False, 0, 0)
            ElseIf bProvFrm_PneusListeGlobale Then
                Frm_PneusListeGlobale.RefreshDatagridPneus(False, False, False, False, 0, Frm_PneusListeGlobale.NoSeqEnCoursPneus)
            End If
            ' In modify mode, the odometer entry is linked to the existing row gNoSeqPneusEnCours.
            UpdateAjoutReleveOdo(gActionPneusEnCours, "PA", gNoSeqPneusEnCours, DateTimePicker1.Value, CLng(FormatValMoneyDBase(Txt_Feuille9.Text)), NoVehiculeEnCours)
        End If
        ' Alerts for the vehicle are recalculated after both an add and a change.
        UpdateAlertes(NoVehiculeEnCours, 0L, True, False, False)
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the whole setup each time the form becomes visible: field tables, control lists, lookup
    ''' combo boxes, then LoadDataFeuille. The lock on the vehicle controls at the end sits outside
    ''' the If, so it also runs when the form is hidden.
    ''' </summary>
    Private Sub Frm_PneusAjoutModif_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Dim sQuery As String
            sQuery = ""
            ' ReDim discards earlier values, so each showing starts from fresh tables.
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


            ' The unit label is set from NoVehiculeEnCours here; after that,
            ' ComboBox0_SelectedIndexChanged keeps it in step with the selected vehicle.
            Lbl_UniteDist.Text = RetStrLongTypeOdometre(NoVehiculeEnCours)

            ' The array index is the field number, which must match the suffix of the control that
            ' edits that column.
            sChampsEditable(0) = "paNoVehicule"
            sChampsEditable(1) = "paDate"
            sChampsEditable(2) = "paNoFournisseur"
            sChampsEditable(3) = "paMarque"
            sChampsEditable(4) = "paModele"
            sChampsEditable(5) = "paQte"
            sChampsEditable(6) = "paCout"
            sChampsEditable(7) = "paEntreposage"
            sChampsEditable(8) = "paNoFacture"
            sChampsEditable(9) = "paOdometre"
            sChampsEditable(10) = "paNote"

            ' Defaults are held as strings, so numbers become text, for example quantity 4 is
            ' stored as "4".
            sValAjoutParDefautChampsEditable(0) = 0
            sValAjoutParDefautChampsEditable(1) = Date.Today.ToString
            sValAjoutParDefautChampsEditable(2) = 0
            sValAjoutParDefautChampsEditable(3) = ""
            sValAjoutParDefautChampsEditable(4) = ""
            sValAjoutParDefautChampsEditable(5) = 4
            sValAjoutParDefautChampsEditable(6) = 0
            sValAjoutParDefautChampsEditable(7) = ""
            sValAjoutParDefautChampsEditable(8) = ""
            If bProvFrm_PneusListeGlobale Then
                sValAjoutParDefautChampsEditable(9) = 0
            Else
                ' Outside the global list screen, the default odometer is the last reading for the
                ' main screen's current record.
                sValAjoutParDefautChampsEditable(9) = LastOdometerReading(Frm_Main.NoSeqEnCours, 1)
            End If
            sValAjoutParDefautChampsEditable(10) = ""

            ' The type code controls formatting in FormatChampsDBase and the picker format chosen
            ' in LoadDataFeuille.
            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "date"
            sTypeChampsEditable(2) = "nombre0"
            sTypeChampsEditable(3) = "texte"
            sTypeChampsEditable(4) = "texte"
            sTypeChampsEditable(5) = "nombre0"
            sTypeChampsEditable(6) = "argent2"
            sTypeChampsEditable(7) = "texte"
            sTypeChampsEditable(8) = "texte"
            sTypeChampsEditable(9) = "nombre0"
            sTypeChampsEditable(10) = "texte"

            ' The control kind tells LoadDataFeuille which list to search and which name prefix to
            ' use.
            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "datetime_picker"
            sTypeControleChampsEditable(2) = "combobox"
            sTypeControleChampsEditable(3) = "case_texte"
            sTypeControleChampsEditable(4) = "case_texte"
            sTypeControleChampsEditable(5) = "case_texte"
            sTypeControleChampsEditable(6) = "case_texte"
            sTypeControleChampsEditable(7) = "case_texte"
            sTypeControleChampsEditable(8) = "case_texte"
            sTypeControleChampsEditable(9) = "case_texte"
            sTypeControleChampsEditable(10) = "case_texte"

            If NB_ComboBox > 0 Then
                ' Row 0 fills ComboBox0 (field "0") from Vehicules, and row 1 fills ComboBox2
                ' (field "2") from Fournisseurs.
                sTableComboBox(0, 0) = "Vehicules" : sTableComboBox(0, 1) = "0"
                sTableComboBox(1, 0) = "Fournisseurs" : sTableComboBox(1, 1) = "2"

                ' The first selected column is the display text and the second is the key, which
                ' is read as GetString(0) and GetValue(1).
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq" : sChampsComboBox(0, 1) = "0"
                sChampsComboBox(1, 0) = "foNom, foNoSeq" : sChampsComboBox(1, 1) = "2"

                ' The upper bound 10 equals NB_ChampsEditable - 1.
                For i = 0 To 10
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & i.ToString Then
                                ComboBox.Items.Clear()
                                For j = 0 To NB_ComboBox - 1
                                    ' The stored string field number is compared with the loop
                                    ' index i.
                                    If sChampsComboBox(j, 1) = i Then
                                        sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                        If gActionPneusEnCours = gAjout Then
                                            ' Only in add mode are inactive vehicles hidden; in
                                            ' modify mode all vehicles are listed, so a row that
                                            ' refers to an inactive vehicle still finds its item.
                                            If sTableComboBox(j, 0) = "Vehicules" Then sQuery = sQuery & " WHERE veInactif = 0"
                                            If sTableComboBox(j, 0) = "Conducteurs" Then sQuery = sQuery & " WHERE coInactif = 0"
                                        End If
                                        sQuery = sQuery & AjoutOrderByComboBox(sTableComboBox(j, 0))
                                        Exit For
                                    End If
                                Next
                                ' N/D with key 0 is always item 0, so the combo box never ends up
                                ' empty and index 0 is always valid.
                                ComboBox.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
                                LectureFBReader(FBReader, sQuery, Nothing)
                                While FBReader.Read
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While
                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                            End If
                        Next
                    End If
                Next
            End If
            ' This runs after the combo boxes are filled, because LoadDataFeuille selects items by
            ' their key.
            LoadDataFeuille()
        End If
        ' When the form came from the main screen, the vehicle cannot be changed.
        If bProvFrm_Main Then
            ComboBox0.Enabled = False
            btnSelVehicule.Enabled = False
        End If
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Pressing Return saves, exactly as the Save button does.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then Enregistrer()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The out-of-range number 9999999 means that if the dialog sets no supplier, nothing
        ' matches and the current selection stays.
        gNoFournisseurSelEnCours = 9999999

        Frm_Fournisseurs.bAsFenetreSelection = True
        Frm_Fournisseurs.ShowDialog()
        Frm_Fournisseurs.bAsFenetreSelection = False
        ' The station-only filter flag is reset after the dialog.
        Frm_Fournisseurs.bSelFournStationEssenceSeul = False

        'selection du fournisseur s'il y a lieu
        For i = 0 To ComboBox2.Items.Count - 1
            ' There is no Exit For, so if several items match, the last one wins.
            If gNoFournisseurSelEnCours = CType(ComboBox2.Items(i), ValueDescriptionPair).Value Then
                ComboBox2.SelectedIndex = i
            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens the supplier add form in add mode, saving and restoring the global action, row number
    ''' and cancel flag around it. When OK was pressed, it reloads ComboBox2 and selects the
    ''' supplier in gNoFournisseurSelEnCours.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'formulaire d'ajout d'un fournisseur
        Dim i As Integer, sQuery As String = "", nActionPrecedente As Integer, lNoSeqPrecedent As Long, bAnnulationPrecedent As Boolean

        nActionPrecedente = gActionEnCours
        lNoSeqPrecedent = gNoSeqEnCours
        bAnnulationPrecedent = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        ' The flag is set only while the dialog is open.
        bProvFrm_PleinsEssenceAjoutModif = True
        Frm_FournisseursAjoutModif.ShowDialog()
        bProvFrm_PleinsEssenceAjoutModif = False
        gActionEnCours = nActionPrecedente
        gNoSeqEnCours = lNoSeqPrecedent
        If gbOKPressed = True Then


            ComboBox2.Items.Clear()
            ' This reuses row 1 of the combo tables, so VisibleChanged must have filled them.
            ' Unlike the first load, no ORDER BY is added here.
            sQuery = "SELECT " & sChampsComboBox(1, 0) & " FROM " & sTableComboBox(1, 0)
            ComboBox2.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
            ComboBox2.SelectedIndex = 0
            LectureFBReader(FBReader, sQuery, Nothing)
            While FBReader.Read
                ComboBox2.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            If ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0

            'selection du fournisseur s'il y a lieu
            For i = 0 To ComboBox2.Items.Count - 1
                If gNoFournisseurSelEnCours = CType(ComboBox2.Items(i), ValueDescriptionPair).Value Then
                    ComboBox2.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        ' The cancel flag is restored whether or not OK was pressed.
        gAnnulation = bAnnulationPrecedent
    End Sub

    Private Sub btnSelVehicule_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        Dim i As Integer

        ' The out-of-range number 9999999 leaves the current vehicle selected if the dialog picks
        ' none.
        gNoVehiculeSelEnCours = 9999999
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False

        'selection du véhicule s'il y a lieu
        For i = 0 To ComboBox0.Items.Count - 1
            ' The first item whose key matches is selected, and changing the selection updates the
            ' distance unit label.
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub btnEnregistrer_Click(sender As System.Object, e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub


    Private Sub btnAnnuler_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnuler.Click
        ' Closes without writing anything to the database.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille9.Enter, Txt_Feuille8.Enter, Txt_Feuille7.Enter, Txt_Feuille6.Enter, Txt_Feuille5.Enter, Txt_Feuille3.Enter, Txt_Feuille4.Enter, Txt_Feuille10.Enter, DateTimePicker1.Enter
        ' sender is an untyped Object, so BackColor is resolved at run time for both the text
        ' boxes and the date picker.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille9.Leave, Txt_Feuille8.Leave, Txt_Feuille7.Leave, Txt_Feuille6.Leave, Txt_Feuille5.Leave, Txt_Feuille3.Leave, Txt_Feuille4.Leave, Txt_Feuille10.Leave, DateTimePicker1.Leave
        sender.backcolor = Color.White
    End Sub

    Sub RefreshLblUnitDist()
        ' Shows the distance unit of the vehicle whose key is in the selected ComboBox0 item.
        Lbl_UniteDist.Text = RetStrLongTypeOdometre(CInt(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value))
    End Sub
    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox0.SelectedIndexChanged
        RefreshLblUnitDist()
    End Sub

    ''' <summary>
    ''' All setup is done in VisibleChanged instead, so it runs again each time the form is shown.
    ''' </summary>
    Private Sub Frm_PneusAjoutModif_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
