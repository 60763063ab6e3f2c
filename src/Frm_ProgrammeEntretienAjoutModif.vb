''' <summary>
''' Windows form for adding or editing one maintenance-schedule row of the ServicesVehicules table
''' for the current vehicle. Each time the form becomes visible, the VisibleChanged handler defines
''' ten editable fields in parallel arrays indexed by field number. It then collects the form's
''' controls into typed lists, fills the unit combo boxes and calls LoadDataFeuille, which either
''' reads the row or applies the add-mode defaults. Each control is tied to its field by the number
''' at the end of its name, so Txt_Feuille2 shows field 2. Saving goes through Enregistrer, which
''' runs an INSERT or an UPDATE depending on the global action flag, refreshes alerts and the
''' calling form's grid, and closes the form. The calling form, either the global schedule list or
''' the main form, is chosen by bProvFrm_ProgrammeEntretienListeGlobale and supplies the vehicle and
''' row numbers.
''' </summary>
Public Class Frm_ProgrammeEntretienAjoutModif

  Dim FeuilleAppelante As Frm_Main = New Frm_Main
  ''' <summary>
  ''' Receives the highest svNoSeq read back after an INSERT; Enregistrer passes it to the global
  ''' list's grid refresh.
  ''' </summary>
  Dim NouvNoSeq As Integer = 0

  ''' <summary>
  ''' Default value strings for add mode, one per field index, as text even for numbers and dates.
  ''' </summary>
  Public sValAjoutParDefautChampsEditable() As String
  ''' <summary>
  ''' Length of every per-field array; index i also names the control suffix and the reader column
  ''' for that field.
  ''' </summary>
  Public Const NB_ChampsEditable = 10
  Public sChampsEditable() As String    'Utilisés pour Select, puis Read, 
  Public sTitreChampsEditable() As String 'Utilisés pour compléter typage tableau
  Public sTypeChampsEditable() As String    'Utilisés pour compléter typage tableau
  Public sTypeControleChampsEditable() As String 'Utilisés pour compléter typage tableau
  Public sValEnCoursChampsEditable() As String 'Utilisés pour update

  ''' <summary>
  ''' Special fields are written on INSERT but have no control; here the single one carries the
  ''' vehicle number.
  ''' </summary>
  Public Const NB_ChampsSpeciaux = 1
  Public sNomChampsSpeciaux() As String
  Public sValChampsSpeciaux() As String
  Public sTypeChampsSpeciaux() As String

  Public NB_ComboBox As Integer = 2
  Public sTableComboBox(,) As String
  Public sChampsComboBox(,) As String

  Public Const NB_GroupeOptions = 0
  Dim NB_TotalRadioButtonsFeuille As Integer
  Public sListeRadioButtons(,) As String
  Public sListeGroupeOptions(,) As String

  ''' <summary>
  ''' sTable is used in UPDATE, sTableSeule in INSERT and the MAX query, and sChampsRef is the key
  ''' column in both WHERE and MAX.
  ''' </summary>
  Public sTable As String = "ServicesVehicules"
  Public sTableSeule As String = "ServicesVehicules"
  Public sChampsRef As String = "svNoSeq"


  ''' <summary>
  ''' On each activation, passes the control lists and field metadata to SetFocusControle with
  ''' Txt_Feuille0, so the lists must already be filled by FillListeControles.
  ''' </summary>
  Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    SetFocusControle(Txt_Feuille0, _
                     NB_ChampsEditable, _
                     sChampsEditable, _
                     sTypeControleChampsEditable, _
                     gActionProgrammeEntretienEnCours, _
                     CasesTexte, _
                     DateTimePicks,
                     ComboBoxes)

  End Sub


  ''' <summary>
  ''' Rebuilds the typed control lists from the form's direct children and from the children of each
  ''' group box whose name starts with GroupBox. Deeper nesting is not scanned, and radio buttons
  ''' are only gathered inside those group boxes. Clearing the lists first keeps repeated calls, one
  ''' per time the form is shown, from adding duplicates.
  ''' </summary>
  Public Sub FillListeControles()

    'Efface la liste de cases
    CasesTexte.Clear()
    CasesACocher.Clear()
    BoitesImage.Clear()
    DateTimePicks.Clear()
    GroupBoxes.Clear()
    BoutonsRadio.Clear()
    ComboBoxes.Clear()

    'On remplit la liste des Cases et autre objets
    For Each Ctl In Me.Controls
      ' Both the type and the name prefix must match; a TextBox with another name is ignored.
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

    ' GroupBoxes is complete at this point because the first loop over Me.Controls has finished.
    For Each GroupBox In GroupBoxes
      For Each Ctl In GroupBox.Controls
        If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
          BoutonsRadio.Add(Ctl)
        End If
        If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
          CasesTexte.Add(Ctl)
        ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
          CasesACocher.Add(Ctl)
        ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
          BoitesImage.Add(Ctl)
        ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
          DateTimePicks.Add(Ctl)
        ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
          ComboBoxes.Add(Ctl)
        End If
      Next
    Next GroupBox
  End Sub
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
  ''' Single reader shared by LoadDataFeuille and RetQueryINSERTINTO; each LectureFBReader call
  ''' replaces it with a new query.
  ''' </summary>
  Private FBReader As OleDb.OleDbDataReader
  Private FbComm As New OleDb.OleDbCommand

  'Déclaration des variables utilisées
  Private Ctl As Control
  Private Txt As TextBox
  Private Chk As CheckBox
  Private PicBox As PictureBox
  Private DateTimePick As DateTimePicker
  Private RadButt As RadioButton
  Private GroupBox As GroupBox
  Private ComboBox As ComboBox
  Private ListeCasesTexte As New List(Of TextBox)

  ''' <summary>
  ''' In modify mode, reads the current row and pushes column i into the control whose name ends in
  ''' i, choosing how to write it from sTypeControleChampsEditable(i). In add mode, writes
  ''' sValAjoutParDefautChampsEditable(i) into every control named with suffix i, whatever its
  ''' declared control type. It relies on the combo boxes already holding their items, because
  ''' selection is done by index or by item Value.
  ''' </summary>
  Public Sub LoadDataFeuille()

    Dim i, j, NoCtrl As Integer

    If gActionProgrammeEntretienEnCours = gModif Then

      ' The row number comes from whichever form opened this one.
      If bProvFrm_ProgrammeEntretienListeGlobale Then
        LectureFBReader(FBReader, _
                        RetQuerySelonNoSeq(Frm_ProgrammeEntretienListeGlobale.NoSeqEnCoursProgrammeEntretien, _
                                           NB_ChampsEditable, _
                                           sChampsEditable, _
                                           sTable, _
                                           sChampsRef), _
                        Nothing)
      Else
        LectureFBReader(FBReader, _
                        RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursProgrammeEntretien, _
                                           NB_ChampsEditable, _
                                           sChampsEditable, _
                                           sTable, _
                                           sChampsRef), _
                        Nothing)
      End If
      ' If the row is not found, every control keeps whatever the VisibleChanged handler put
      ' there, such as combo index 0.
      If Not FBReader.Read() Then Exit Sub

      For i = 0 To NB_ChampsEditable - 1

        Dim bProvFocusCaseVoulu As Boolean
        ' The field named by gChampsAModifier gets the focus and, for a text box, has its whole
        ' text selected.
        If sChampsEditable(i) = gChampsAModifier Then
          bProvFocusCaseVoulu = True
        Else
          bProvFocusCaseVoulu = False
        End If

        'Si c'est une case texte qui est à remplir
        If sTypeControleChampsEditable(i) = "case_texte" Then
          ' Reader column i is read for field i, so the SELECT must list its columns in
          ' sChampsEditable order.
          For Each Txt In CasesTexte
            If Txt.Name = "Txt_Feuille" & i.ToString Then
              Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), _
                                           FBReader, _
                                           i, _
                                           "")

              If bProvFocusCaseVoulu Then
                ' Length is set from the text just written, so the selection covers the full value
                ' before Focus is called.
                Txt.SelectionLength = Txt.Text.Length
                Txt.SelectionStart = 0
                Txt.Focus()
              End If
              Exit For
            End If
          Next Txt
        End If

        'Si c'est une case dateTimePicker qui est à remplir
        If sTypeControleChampsEditable(i) = "datetime_picker" Then
          For Each DateTimePick In DateTimePicks
            If DateTimePick.Name = "DateTimePicker" & i.ToString Then
              'Si le champ est sql NULL, on met la date en cours, mais on ne la considère
              'pas comme remplie (DateTimePick.Checked = False)
              If FormatChampsDBase(sTypeChampsEditable(i), _
                                   FBReader, _
                                   i, _
                                   "") = "NULL" Then
                DateTimePick.Value = Date.Now.ToString
                DateTimePick.Checked = False
              Else
                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(i), _
                                                       FBReader, _
                                                       i, _
                                                       "")
                ' Checked is only set when the picker shows a check box.
                If DateTimePick.ShowCheckBox Then DateTimePick.Checked = True
              End If
              Select Case sTypeChampsEditable(i)
                Case "date"
                  DateTimePick.Format = DateTimePickerFormat.Short
                Case "heure"
                  ' The hour format is the locale short time pattern with ":ss" removed, so
                  ' "HH:mm:ss" becomes "HH:mm".
                  DateTimePick.CustomFormat = Replace(GetLocaleInfo _
                              (GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                  DateTimePick.Format = DateTimePickerFormat.Custom
                Case "heure:ss"
                  DateTimePick.Format = DateTimePickerFormat.Time
              End Select
              If bProvFocusCaseVoulu Then
                DateTimePick.Focus()
              End If
              Exit For
            End If
          Next DateTimePick
        End If

        'Si c'est une case à cocher qui est à remplir
        If sTypeControleChampsEditable(i) = "case_a_cocher" Then
          For Each Chk In CasesACocher
            If Chk.Name = "ChkBox" & i.ToString Then
              ' Only a stored 1 checks the box; 0 or any other integer leaves it unchecked.
              If CInt(FBReader.GetValue(i)) = 1 Then
                Chk.Checked = True
              Else
                Chk.Checked = False
              End If
              Exit For
            End If
          Next Chk
        End If

        'Si c'est une case à boutons radio qui est à remplir
        If sTypeControleChampsEditable(i) Like "boutons_radio*" Then
          'Mettrre le numéro du bouton à true dans la feuille.
          NoCtrl = FBReader.GetValue(i)
          For Each GroupBox In GroupBoxes
            If GroupBox.Name = "GroupBox" & i.ToString Then
              For Each RadButt In BoutonsRadio
                If RadButt.Name = "RadioButton" & i.ToString & "_" & NoCtrl.ToString Then
                  RadButt.Checked = True
                End If
              Next RadButt
            End If
          Next GroupBox
        End If

        'Si c'est une case image qui est à remplir
        If sTypeControleChampsEditable(i) = "boite_image" Then
          For Each PicBox In BoitesImage
            If PicBox.Name = "PictureBox" & i.ToString Then
              Try
                ' The column is read as a file path; if the file cannot be loaded, the box is left
                ' empty instead of raising an error.
                PicBox.Image = Image.FromFile(FBReader.GetString(i))
              Catch
                PicBox.Image = Nothing
              End Try
              Exit For
            End If
          Next PicBox
        End If

        If sTypeControleChampsEditable(i) = "combobox" Then
          For Each ComboBox In ComboBoxes
            If ComboBox.Name = "ComboBox" & i.ToString Then
              ' The stored number is matched against each item's Value, not its position. For
              ' example, 3 selects "mois" at index 2. If nothing matches, the index 0 set when the
              ' items were filled stays selected.
              For j = 0 To ComboBox.Items.Count - 1
                If CInt(FBReader.GetValue(i)) = CInt(DirectCast(ComboBox.Items(j), ValueDescriptionPair).Value) Then
                  ComboBox.SelectedIndex = j
                  Exit For
                End If
              Next
            End If
          Next
        End If

      Next i

    ElseIf gActionProgrammeEntretienEnCours = gAjout Then

      For i = 0 To NB_ChampsEditable - 1
        For Each ComboBox In ComboBoxes
          If ComboBox.Name = "ComboBox" & i.ToString Then
            ' Here the default string is converted to a SelectedIndex, not matched against item
            ' Values. Field 3's default "3" selects index 3 ("ans", Value 4), and field 6's "2"
            ' selects index 2 ("mois").
            ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(i)
          End If
        Next
        For Each Txt In CasesTexte
          If Txt.Name = "Txt_Feuille" & i.ToString Then
            Txt.Text = sValAjoutParDefautChampsEditable(i)
          End If
        Next Txt
        For Each DateTimePick In DateTimePicks
          ' Pickers whose name contains "_Time" keep their designer format. For the others, the
          ' field index is parsed from the characters after the 14-letter "DateTimePicker" prefix,
          ' so "DateTimePicker8" gives 8.
          If DateTimePick.Name = "DateTimePicker" & i.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
            Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
              Case "date"
                DateTimePick.Format = DateTimePickerFormat.Short
              Case "heure"
                DateTimePick.CustomFormat = Replace(GetLocaleInfo _
                            (GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                DateTimePick.Format = DateTimePickerFormat.Custom
              Case "heure:ss"
                DateTimePick.Format = DateTimePickerFormat.Time
            End Select
          End If
          If DateTimePick.Name = "DateTimePicker" & i.ToString Then
            ' A "NULL" default shows an unchecked check box so that no date is entered. Any other
            ' default is parsed with CDate, so it must be a valid date string.
            If sValAjoutParDefautChampsEditable(i) = "NULL" Then
              DateTimePick.ShowCheckBox = True
              DateTimePick.Checked = False
            Else
              DateTimePick.Value = CDate(sValAjoutParDefautChampsEditable(i))
            End If
          End If
        Next DateTimePick
        For Each Chk In CasesACocher
          If Chk.Name = "ChkBox" & i.ToString Then
            ' The default is parsed as a number, so an empty string would fail here for any field
            ' that has a ChkBox control.
            If CDbl(sValAjoutParDefautChampsEditable(i)) = 0 Then
              Chk.Checked = False
            Else
              Chk.Checked = True
            End If
          End If
        Next Chk
        For Each PicBox In BoitesImage
          If PicBox.Name = "PictureBox" & i.ToString Then
            PicBox.Image = Nothing
          End If
        Next PicBox
        For Each GroupBox In GroupBoxes
          If GroupBox.Name = "GroupBox" & i.ToString Then
            ' The field number is taken from the characters after the 8-letter "GroupBox" prefix,
            ' so "GroupBox5" gives 5.
            NoCtrl = CInt(Mid(GroupBox.Name, 9, 2))
            For Each RadButt In BoutonsRadio
              If RadButt.Name = "RadioButton" & NoCtrl.ToString & "_" & sValAjoutParDefautChampsEditable(i) Then
                RadButt.Checked = True
              End If
            Next RadButt
          End If
        Next GroupBox
      Next i

    End If
  End Sub

  ''' <summary>
  ''' Closes without writing anything, leaving the database and the calling form unchanged.
  ''' </summary>
  Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
    Me.Close()
    Me.Dispose()
  End Sub

  ''' <summary>
  ''' Builds and runs the INSERT for the editable fields followed by the special fields, then stores
  ''' the new row's number in NouvNoSeq. Values come from RetListeValuesINSERT reading this form, so
  ''' the field arrays must already be set up by the VisibleChanged handler.
  ''' </summary>
  Public Function RetQueryINSERTINTO() As String

    Dim sListeValues As String
    Dim sSuiteValuesINSERT As String = ""
    Dim sListeChampsSpeciaux As String
    Dim sQuery As String

    'Insert
    sListeChampsSpeciaux = ""

    sListeValues = RetListeValuesINSERT(Me, _
                                        NB_ChampsEditable, _
                                        NB_ChampsSpeciaux, _
                                        sTypeChampsEditable, _
                                        sValEnCoursChampsEditable, _
                                        sValChampsSpeciaux)

    ' The special field list is appended after a comma only when it is non-empty, so an empty list
    ' adds nothing to the column list.
    If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
      sListeChampsSpeciaux = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
    Else
      sListeChampsSpeciaux = ""
    End If
    sQuery = _
    "INSERT INTO " & sTableSeule & _
      " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sListeChampsSpeciaux & ") " & _
      "VALUES(" & sListeValues & sSuiteValuesINSERT & ")"
    ExecuteQuery(sQuery)

    ' The new row's number is taken as the highest key in the table after the insert.
    LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
    FBReader.Read()
    NouvNoSeq = FBReader.GetValue(0)

    Return sQuery

  End Function

  ''' <summary>
  ''' Builds the SET list from the form through RetListeValuesUPDATE and limits the UPDATE to the
  ''' row whose key equals gNoSeqProgrammeEntretienEnCours. The query is also written to the trace
  ''' output before it runs.
  ''' </summary>
  Public Function RetQueryUPDATE() As String

    'Update
    Dim sListeValues As String
    Dim sQuery As String
    sListeValues = RetListeValuesUPDATE(Me, _
                                        sChampsEditable, _
                                        NB_ChampsEditable, _
                                        NB_ChampsSpeciaux, _
                                        sTypeChampsEditable, _
                                        sValEnCoursChampsEditable, _
                                        sValChampsSpeciaux, _
                                        sNomChampsSpeciaux)

    sQuery = "UPDATE " & sTable & " SET " & sListeValues & " WHERE " & sChampsRef & " = " & gNoSeqProgrammeEntretienEnCours.ToString
    Trace.WriteLine(sQuery)
    ExecuteQuery(sQuery)

    Return sQuery
  End Function

  ''' <summary>
  ''' The button and the Enter key both lead to the same save path.
  ''' </summary>
  Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
    Enregistrer()
  End Sub

  ''' <summary>
  ''' Writes the row, then refreshes alerts for the vehicle and then the calling form's grid, and
  ''' finally closes and disposes this form. The refresh arguments differ by caller and mode: after
  ''' an add, the global list gets NouvNoSeq as its last argument, while the main form gets 0.
  ''' </summary>
  Public Sub Enregistrer()
    If gActionProgrammeEntretienEnCours = gAjout Then

      RetQueryINSERTINTO()
      ' The vehicle number used for alerts comes from the same calling form that supplied it when
      ' the form was shown.
      If bProvFrm_ProgrammeEntretienListeGlobale Then
        UpdateAlertes(Frm_ProgrammeEntretienListeGlobale.NoSeqVehiculeEnCours, 0, True, False, True)
        Frm_ProgrammeEntretienListeGlobale.RefreshDatagridProgrammeEntretien(Frm_ProgrammeEntretienListeGlobale.NoSeqVehiculeEnCours, _
                                                                             False, _
                                                                             False, _
                                                                             False, _
                                                                             0, _
                                                                             NouvNoSeq)
      Else
        UpdateAlertes(Frm_Main.NoSeqEnCours, 0, True, False, True)
        Frm_Main.RefreshDatagridProgrammeEntretien(Frm_Main.NoSeqEnCours, _
                                                         True, _
                                                         False, _
                                                         False, _
                                                         False, _
                                                         0, _
                                                         0)
      End If

    ElseIf gActionProgrammeEntretienEnCours = gModif Then

      RetQueryUPDATE()
      If bProvFrm_ProgrammeEntretienListeGlobale Then
        UpdateAlertes(Frm_ProgrammeEntretienListeGlobale.NoSeqVehiculeEnCours, 0, True, False, True)
        Frm_ProgrammeEntretienListeGlobale.RefreshDatagridProgrammeEntretien(False, _
                                                                              False, _
                                                                              False, _
                                                                              False, _
                        0, _
                        Frm_ProgrammeEntretienListeGlobale.NoSeqEnCoursProgrammeEntretien)

      Else
        UpdateAlertes(Frm_Main.NoSeqEnCours, 0, True, False, True)
        Frm_Main.RefreshDatagridProgrammeEntretien(Frm_Main.NoSeqEnCours, _
                                                         False, _
                                                         False, _
                                                         False, _
                                                         False, _
                        0, _
                        Frm_Main.NoSeqEnCoursProgrammeEntretien)
      End If
    End If

    ' Dispose follows Close, so the form cannot be shown again; each add or edit needs a new
    ' instance.
    Me.Close()
    Me.Dispose()

  End Sub

  ''' <summary>
  ''' The setup runs each time the form becomes visible, not once at load. Order matters: the arrays
  ''' are re-created, then the control lists are filled, then the field metadata is set, then the
  ''' combo boxes are filled, and only then are the data loaded, because LoadDataFeuille searches
  ''' both the lists and the combo items.
  ''' </summary>
  Private Sub Frm_EntretiensAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
    Dim i As Integer
    Dim sNiveau As String

    If Me.Visible = True Then
      sNiveau = ""

      ' Each ReDim creates a new empty array, so every field entry below must be reassigned on
      ' each showing.
      ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
      ReDim sChampsEditable(NB_ChampsEditable - 1)     'Utilisés pour Select, puis Read, 
      ReDim sTitreChampsEditable(NB_ChampsEditable - 1)  'Utilisés pour compléter typage tableau
      ReDim sTypeChampsEditable(NB_ChampsEditable - 1)   'Utilisés pour compléter typage tableau
      ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1) 'Utilisés pour compléter typage tableau
      ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1) 'Utilisés pour update

      ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
      ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
      ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

      ReDim sTableComboBox(NB_ComboBox - 1, 1)
      ReDim sChampsComboBox(NB_ComboBox - 1, 1)


      Me.Text = MLString.ml_string(1582, "Ajout/modification d'entretien")

      FillListeControles()

      ' Field names, defaults, data types and control types are parallel arrays. Entry i of each
      ' describes the same column and the same control suffix i.
      sChampsEditable(0) = "SVDESCRSERVICE"
      sChampsEditable(1) = "svFREQRAPPELACTIF"
      sChampsEditable(2) = "svFREQNB"
      sChampsEditable(3) = "svFREQTYPE"
      sChampsEditable(4) = "svFREQODO"
      sChampsEditable(5) = "svRAPPAVANTDUFREQNB"
      sChampsEditable(6) = "svRAPPAVANTDUFREQTYPE"
      sChampsEditable(7) = "svRAPPAVANTDUFREQODO"
      sChampsEditable(8) = "svNextDueDate"
      sChampsEditable(9) = "svNextDueOdo"


      sValAjoutParDefautChampsEditable(0) = ""
      sValAjoutParDefautChampsEditable(1) = "1"
      sValAjoutParDefautChampsEditable(2) = "1"
      sValAjoutParDefautChampsEditable(3) = "3"
      sValAjoutParDefautChampsEditable(4) = "2000"
      sValAjoutParDefautChampsEditable(5) = "1"
      sValAjoutParDefautChampsEditable(6) = "2"
      sValAjoutParDefautChampsEditable(7) = "500"
      ' The date default is stored as text and parsed back with CDate in add mode.
      sValAjoutParDefautChampsEditable(8) = Date.Today.ToString
      sValAjoutParDefautChampsEditable(9) = ""

      sTypeChampsEditable(0) = "texte"
      sTypeChampsEditable(1) = "bool"
      sTypeChampsEditable(2) = "nombre0"
      sTypeChampsEditable(3) = "nombre0"
      sTypeChampsEditable(4) = "nombre0"
      sTypeChampsEditable(5) = "nombre0"
      sTypeChampsEditable(6) = "nombre0"
      sTypeChampsEditable(7) = "nombre0"
      sTypeChampsEditable(8) = "date"
      sTypeChampsEditable(9) = "nombre0"

      ' This control type picks the branch in LoadDataFeuille; it must match the control that
      ' actually carries suffix i on the form.
      sTypeControleChampsEditable(0) = "case_texte"
      sTypeControleChampsEditable(1) = "case_a_cocher"
      sTypeControleChampsEditable(2) = "case_texte"
      sTypeControleChampsEditable(3) = "combobox"
      sTypeControleChampsEditable(4) = "case_texte"
      sTypeControleChampsEditable(5) = "case_texte"
      sTypeControleChampsEditable(6) = "combobox"
      sTypeControleChampsEditable(7) = "case_texte"
      sTypeControleChampsEditable(8) = "datetime_picker"
      sTypeControleChampsEditable(9) = "case_texte"
      sNomChampsSpeciaux(0) = "svNoVehicule"
      sTypeChampsSpeciaux(0) = "nombre0"   'Valeur précédée d'une espace : RetListeValuesINSERT retire une valeur spéciale d'un seul caractère

      ' The odometer unit label and the vehicle number for the INSERT both come from the vehicle
      ' of the calling form.
      If bProvFrm_ProgrammeEntretienListeGlobale Then
        Lbl_UniteDist1.Text = RetStrTypeOdometre(Frm_ProgrammeEntretienListeGlobale.NoSeqVehiculeEnCours)
        sValChampsSpeciaux(0) = " " & Frm_ProgrammeEntretienListeGlobale.NoSeqVehiculeEnCours.ToString
      Else
        Lbl_UniteDist1.Text = RetStrTypeOdometre(Frm_Main.NoSeqEnCours)
        sValChampsSpeciaux(0) = " " & Frm_Main.NoSeqEnCours.ToString
      End If
      Lbl_UniteDist2.Text = Lbl_UniteDist1.Text
      ' The third label reuses the same unit text and adds a translated suffix.
      Lbl_UniteDist3.Text = Lbl_UniteDist1.Text & MLString.ml_string(2386, " avant l'expiration")

      ' Every combo box tied to a field gets the same four units with Values 1 to 4 (days, weeks,
      ' months, years) and starts on the first item. LoadDataFeuille then selects the stored or
      ' default entry.
      If NB_ComboBox > 0 Then
        For i = 0 To NB_ChampsEditable - 1
          If sTypeControleChampsEditable(i) = "combobox" Then
            For Each ComboBox In ComboBoxes
              If ComboBox.Name = "ComboBox" & i.ToString Then
                ComboBox.Items.Clear()
                ComboBox.Items.Add(New ValueDescriptionPair(1, MLString.ml_string(2259, "jours")))
                ComboBox.Items.Add(New ValueDescriptionPair(2, MLString.ml_string(2260, "semaines")))
                ComboBox.Items.Add(New ValueDescriptionPair(3, MLString.ml_string(2261, "mois")))
                ComboBox.Items.Add(New ValueDescriptionPair(4, MLString.ml_string(2262, "ans")))
                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
              End If
            Next
          End If
        Next i
      End If

      LoadDataFeuille()

      ' Runs after loading so the enabled state matches the loaded checkbox value.
      Call UpdateRB30()

    End If

  End Sub

  ''' <summary>
  ''' Pressing Enter saves and closes the form, just like the save button.
  ''' </summary>
  Private Sub Frm_KeyPressAjoutModif_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      Call Enregistrer()
    End If
  End Sub

  Private Sub ChkBox1_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBox1.CheckedChanged
    UpdateRB30()
  End Sub

  ''' <summary>
  ''' Enables or disables the time-frequency and distance-frequency inputs (fields 2, 3 and 4)
  ''' together with their labels, according to ChkBox1, which is field 1. It is called after loading
  ''' and on every change of ChkBox1.
  ''' </summary>
  Public Sub UpdateRB30()

    If ChkBox1.Checked Then
      Txt_Feuille2.Enabled = True
      Txt_Feuille4.Enabled = True
      ComboBox3.Enabled = True
      Label2.Enabled = True
      Lbl_UniteDist1.Enabled = True
    ElseIf Not ChkBox1.Checked Then
      Txt_Feuille2.Enabled = False
      Txt_Feuille4.Enabled = False
      ComboBox3.Enabled = False
      Label2.Enabled = False
      Lbl_UniteDist1.Enabled = False
    End If

  End Sub

  ''' <summary>
  ''' One handler serves every listed input: it highlights the control with a pale yellow background
  ''' while the control has focus.
  ''' </summary>
  Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Enter, _
                                                                                              Txt_Feuille4.Enter, _
                                                                                              Txt_Feuille7.Enter, _
                                                                                              Txt_Feuille2.Enter, _
                                                                                              Txt_Feuille9.Enter, _
                                                                                              DateTimePicker8.Enter, _
                                                                                              Txt_Feuille5.Enter

    ' The sender is typed as Object, so BackColor is reached through late binding.
    sender.backcolor = Color.LightGoldenrodYellow

  End Sub

  Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Leave, _
                                                                                               Txt_Feuille4.Leave, _
                                                                                               Txt_Feuille7.Leave, _
                                                                                               Txt_Feuille2.Leave, _
                                                                                               Txt_Feuille9.Leave, _
                                                                                               DateTimePicker8.Leave, _
                                                                                               Txt_Feuille5.Leave

    ' Leaving any of the same controls resets its background to white, undoing the highlight set
    ' on Enter.
    sender.backcolor = Color.White

  End Sub

  Private Sub Frm_ProgrammeEntretienAjoutModif_Load(sender As Object, e As EventArgs) Handles MyBase.Load

  End Sub
End Class
