''' <summary>
''' Adds or edits one fuel fill-up row of the PleinsEssence table, with the mode and the calling
''' form taken from global flags that are read when the form becomes visible. Each time it is shown,
''' it builds parallel arrays that describe the 13 editable columns (name, value type, control kind,
''' default for a new row) and collects its controls by name prefix. It then fills the combo boxes
''' from lookup tables and calls LoadDataFeuille, which copies either the stored row or the defaults
''' into the controls. A control is tied to a column by the index at the end of its name, so
''' Txt_Feuille8, ComboBox0 and DateTimePicker4 hold sChampsEditable(8), (0) and (4). Enregistrer
''' may set the previous fill-up's end odometer, then runs the INSERT or UPDATE built from these
''' arrays, refreshes the calling grid, records an odometer reading and alerts, and closes the form.
''' </summary>
Public Class Frm_PleinsEssenceAjoutModif
    ''' <summary>
    ''' Set False while VisibleChanged builds the form and True at its end. UpdateComboBox returns
    ''' at once while it is False, so CheckedChanged events raised when the filter checkboxes are
    ''' preset do not rebuild combos before their queries exist.
    ''' </summary>
    Dim bFormLoadFini As Boolean = False
    ''' <summary>
    ''' In add mode, LoadDataFeuille selects the ComboBox0 item whose key equals this value, and 0
    ''' picks the "N/D" entry. Enregistrer overwrites it with the selected vehicle before saving.
    ''' </summary>
    Public NoVehiculeEnCours As Integer = 0
    ''' <summary>
    ''' Start odometer (Txt_Feuille8) as it stood when the edit form was shown. Enregistrer compares
    ''' the saved value against it to decide whether the previous fill-up's end odometer must be
    ''' updated.
    ''' </summary>
    Dim lMemOdoDebutModif As Long
    ''' <summary>
    ''' Defaults for a new row, indexed like sChampsEditable and held as strings even for numbers
    ''' and dates. "NULL" means a date picker left unchecked, and for combos the value is a list
    ''' position, not a key.
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String
    Dim FeuilleAppelante As New Frm_Main
    ''' <summary>
    ''' After an INSERT, holds MAX(peNoSeq); it is passed to the grid refresh and to
    ''' UpdateAjoutReleveOdo as the new row's key.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0

#Region "Variables pour la gestion des champs et des enregistrements"
    ''' <summary>
    ''' Length of every sChampsEditable-style array. The field loops run from 0 to 12, and the
    ''' control names end with these indices.
    ''' </summary>
    Public Const NB_ChampsEditable As Integer = 13
    'Champs de la version 3.0. Anciens champs:
    'Tous les anciens champs restent les mêmes, on en a ajouté un en position 12 (Odomètre final une fois le refuelage terminé)
    '"peNoVehicule", "peCout", "peQte", "peDate"
    '"peNoConducteurs", "peNoFournisseur", "peNoFacture", "peOdometre", "PEPROVETAT","PEVILLE", "peNote"
    '"peOdometreFin"
    Public sChampsEditable As String()
    Public sTitreChampsEditable As String()
    ''' <summary>
    ''' Value type codes ("nombre0", "argent2", "date", "texte"...) that are passed to
    ''' FormatChampsDBase when loading and to the INSERT/UPDATE list builders when saving.
    ''' </summary>
    Public sTypeChampsEditable As String()
    ''' <summary>
    ''' Control kind for each column ("case_texte", "combobox", "datetime_picker"...); it chooses
    ''' which branch of LoadDataFeuille fills the column.
    ''' </summary>
    Public sTypeControleChampsEditable As String()
    ''' <summary>
    ''' Passed with the form and the type array to RetListeValuesINSERT and RetListeValuesUPDATE
    ''' when the queries are built.
    ''' </summary>
    Public sValEnCoursChampsEditable As String()

    ''' <summary>
    ''' Zero, so the three special-field arrays are re-dimensioned to length zero.
    ''' RetQueryINSERTINTO adds them to the column list only when RetListeChamps returns text for
    ''' them.
    ''' </summary>
    Public Const NB_ChampsSpeciaux As Integer = 0
    Public sNomChampsSpeciaux As String()
    Public sValChampsSpeciaux As String()
    Public sTypeChampsSpeciaux As String()

    ''' <summary>
    ''' Rows in sTableComboBox and sChampsComboBox. Column 0 holds the table name or the SELECT
    ''' list, and column 1 holds the index of the editable field, and so the ComboBoxN, that the row
    ''' feeds.
    ''' </summary>
    Public NB_ComboBox As Integer = 4
    Public sTableComboBox As String(,)
    Public sChampsComboBox As String(,)

    Public Const NB_GroupeOptions As Integer = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons As String(,)
    Public sListeGroupeOptions As String(,)

    ''' <summary>
    ''' sTable is used in the edit SELECT and in the UPDATE, and sTableSeule in the INSERT and in
    ''' the MAX(key) read; both name the same table here.
    ''' </summary>
    Public sTable As String = "PleinsEssence"
    Public sTableSeule As String = "PleinsEssence"
    ''' <summary>
    ''' Key column: used in the UPDATE's WHERE clause, in the SELECT for the edited row, and in
    ''' MAX() after an insert.
    ''' </summary>
    Public sChampsRef As String = "peNoSeq"
#End Region

    ''' <summary>
    ''' One reader shared by every query in this form. It is handed to LectureFBReader before each
    ''' read, so a read loop has to be finished before the next query is issued.
    ''' </summary>
    Dim FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand

#Region "Déclaration de fonction spécifiques et universelles"
    ''' <summary>
    ''' Hands the control lists and field arrays to SetFocusControle together with Txt_Feuille3 and
    ''' the current mode on every activation. It depends on those lists having been filled by
    ''' VisibleChanged.
    ''' </summary>
    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SetFocusControle(Txt_Feuille3, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, _
                         gActionPleinsEssenceEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

#Region "Méthodes pour lister les différents controles présents sur le formulaire"
    ''' <summary>
    ''' Filled by FillListeControles. LoadDataFeuille and the save helpers find the control for
    ''' field i by searching these lists for the name ending in i.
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
    ''' Fields used as For Each variables by FillListeControles and LoadDataFeuille. After a loop
    ''' they still hold the last control visited.
    ''' </summary>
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
    ''' Rebuilds the control lists from scratch. Only top-level controls and the direct children of
    ''' GroupBox* containers are scanned, and a control is kept only if both its type and its name
    ''' prefix match. A TextBox named "TextBox1", or one placed in a Panel, is therefore never
    ''' listed, and LoadDataFeuille will not fill it.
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
            ' Like with "*" matches any name starting with the prefix, so Txt_Feuille0 through
            ' Txt_Feuille12 all fall into CasesTexte.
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

        ' Second pass, one level into each collected group box. Radio buttons are gathered only
        ' here, and inputs placed inside a frame get the same prefix tests as top-level ones.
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
        Next

    End Sub
#End Region

#Region "Méthodes d'ajout et de lecture des données en fonction de la valeur donnée à gActionPleinsEssenceEnCours"

    ''' <summary>
    ''' In edit mode, reads the selected row and writes reader column i into the control for field
    ''' i. This relies on RetQuerySelonNoSeq returning the columns in sChampsEditable order. In add
    ''' mode, it writes the strings of sValAjoutParDefautChampsEditable instead. Combo values are
    ''' matched against items that VisibleChanged has already loaded, so this must run after the
    ''' combos are filled.
    ''' </summary>
    Public Sub LoadDataFeuille()
        Dim i, j As Integer, bMoveFocus As Boolean
        Dim iProv As Integer

        If gActionPleinsEssenceEnCours = gModif Then
            ' The key of the row to edit comes from whichever form opened this one: the global
            ' list or the main form.
            If bProvFrm_PleinsEssenceListeGlobale Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_PleinsEssenceListeGlobale.NoSeqEnCoursPleinsEssence, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            Else
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursPleinsEssence, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            End If
            ' When no row comes back, the method stops and the controls keep what setup gave them:
            ' "N/D" in each combo, and whatever the other controls held before.
            If Not FBReader.Read() Then Exit Sub

            For i = 0 To NB_ChampsEditable - 1
                ' gChampsAModifier names the column to focus. If it equals "peQte", only i = 3
                ' sets bMoveFocus, and Txt_Feuille3 receives focus with its text selected.
                If sChampsEditable(i) = gChampsAModifier Then
                    bMoveFocus = True
                Else
                    bMoveFocus = False
                End If

                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In CasesTexte
                        ' Exact name comparison, so field 1 never lands in Txt_Feuille10 or
                        ' Txt_Feuille11.
                        If Txt.Name = "Txt_Feuille" & i.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                            If bMoveFocus Then
                                ' The whole text is selected so the first keystroke replaces the
                                ' stored value.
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
                            ' A "NULL" result from FormatChampsDBase shows the current time but
                            ' leaves the picker unchecked, marking the date as absent. Otherwise
                            ' the formatted text is converted back to a date.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "") = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                                ' Checked is set only when the picker displays its checkbox.
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            ' "date" uses the short date format. "heure" uses the locale time
                            ' format with ":ss" removed, so "HH:mm:ss" becomes "HH:mm". "heure:ss"
                            ' uses the full time format.
                            Select Case sTypeChampsEditable(i)
                                Case Is = "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case Is = "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case Is = "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bMoveFocus Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then
                            ' A stored 1 checks the box and any other integer unchecks it. CInt on
                            ' a DBNull column raises an exception.
                            If CInt(FBReader.GetValue(i)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' A stored value v selects RadioButtonI_v inside GroupBoxI; for example, i = 9
                ' with a stored value of 2 checks RadioButton9_2.
                If sTypeControleChampsEditable(i) Like "boutons_radio*" Then
                    iProv = FBReader.GetValue(i)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & iProv.ToString Then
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
                                ' The column holds an image file path. Any failure while loading
                                ' it (missing file, bad path, null) leaves the box empty instead
                                ' of raising an error.
                                PicBox.Image = System.Drawing.Image.FromFile(FBReader.GetString(i))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If

                ' Selects the item whose ValueDescriptionPair key equals the stored foreign key; a
                ' stored supplier key of 42 selects the item with Value 42. When no key matches,
                ' the selection stays at index 0 ("N/D"), as set during loading.
                If sTypeControleChampsEditable(i) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then
                            For iProv = 0 To ComboBox.Items.Count - 1
                                ' Writes the raw column value to the trace listeners once for each
                                ' item compared.
                                Trace.WriteLine(FBReader.GetValue(i))
                                If CInt(FBReader.GetValue(i)) = CInt(CType(ComboBox.Items(iProv), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = iProv
                                    ' Leaves only the item loop; the outer loop then moves to the
                                    ' next combo in the list.
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Next i

        ElseIf gActionPleinsEssenceEnCours = gAjout Then
            ' Add mode: for each index, every control whose name ends in that index receives the
            ' default string.
            For i = 0 To NB_ChampsEditable - 1
                'Pour Combobox
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & i.ToString Then
                        ' The default is used as a list position, so "0" selects the "N/D" entry
                        ' that loading placed first.
                        ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(i)
                    End If
                Next
                'Pour Textbox
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & i.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(i)
                    End If
                Next
                'Pour DateTimePicker
                For Each DateTimePick In DateTimePicks
                    ' Format is set only for pickers without "_Time" in their name. Mid(Name, 15,
                    ' 2) takes the text after the 14-character "DateTimePicker": "DateTimePicker4"
                    ' gives "4" (type "date"), and a two-digit suffix such as "12" would also fit.
                    If DateTimePick.Name = "DateTimePicker" & i.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                            Case Is = "date"
                                DateTimePick.Format = DateTimePickerFormat.Short
                            Case Is = "heure"
                                DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                DateTimePick.Format = DateTimePickerFormat.Custom
                            Case Is = "heure:ss"
                                DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If
                    If DateTimePick.Name = "DateTimePicker" & i.ToString Then
                        ' "NULL" shows the picker's checkbox unchecked. Any other default is
                        ' converted to a date; for field 4 that is Date.Today.ToString.
                        If sValAjoutParDefautChampsEditable(i) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = sValAjoutParDefautChampsEditable(i)
                        End If
                    End If
                Next
                'Pour CheckBox
                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & i.ToString Then
                        ' Defaults are parsed as numbers: "0" unchecks and any other number
                        ' checks. A non-numeric default would make CDbl raise an exception.
                        If CDbl(sValAjoutParDefautChampsEditable(i)) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next
                'Pour Image
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & i.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next
                'Pour Boutons Radio
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & i.ToString Then
                        ' "GroupBox" has 8 characters, so Mid from position 9 reads the index;
                        ' "GroupBox9" gives 9, which equals i because the names matched.
                        j = CInt(Mid(GroupBox.Name, 9, 2))
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & j.ToString & "_" & sValAjoutParDefautChampsEditable(i) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next
                ' Sits inside the field loop, so it runs once for each of the 13 indices. It
                ' overrides the positional default of ComboBox0 with the item whose key is
                ' NoVehiculeEnCours, and a key of 0 selects "N/D".
                For iProv = 0 To ComboBox0.Items.Count - 1
                    If NoVehiculeEnCours = CLng(CType(ComboBox0.Items.Item(iProv), ValueDescriptionPair).Value) Then
                        ComboBox0.SelectedIndex = iProv
                    End If
                Next
            Next
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds the column list from the arrays and the value list from the form through
    ''' RetListeValuesINSERT, runs the INSERT, then stores the table's largest key in NouvNoSeq.
    ''' Enregistrer depends on NouvNoSeq afterwards and ignores the returned SQL text.
    ''' </summary>
    Function RetQueryINSERTINTO() As String
        Dim sQuery As String
        Dim sListeValuesINSERT As String
        Dim sOntDesValChampsSpeciaux As String
        Dim sValSupplChampsAvecSeq As String = ""
        sOntDesValChampsSpeciaux = ""

        sListeValuesINSERT = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        ' The comma is added only when RetListeChamps yields text for the special fields, so an
        ' empty list does not leave a trailing comma before ")".
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sOntDesValChampsSpeciaux = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sOntDesValChampsSpeciaux = ""
        End If

        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & _
            sOntDesValChampsSpeciaux & ") VALUES(" & sListeValuesINSERT & sValSupplChampsAvecSeq & ")"
        Trace.WriteLine(sQuery)
        ExecuteQuery(sQuery)

        ' The new row's key is taken as the largest key in the table after the insert.
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)

        Return sQuery
    End Function

    ''' <summary>
    ''' Rewrites every editable column of the row whose key is gNoSeqPleinsEssenceEnCours.
    ''' LoadDataFeuille read the row named by the caller's NoSeqEnCoursPleinsEssence, so both must
    ''' refer to the same record.
    ''' </summary>
    Function RetQueryUPDATE() As String
        Dim sListeValuesUPDATE, sQuery As String

        sListeValuesUPDATE = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        sQuery = "UPDATE " & sTable & " SET " & sListeValuesUPDATE & " WHERE " & sChampsRef & " = " & gNoSeqPleinsEssenceEnCours.ToString
        ExecuteQuery(sQuery)

        Return sQuery
    End Function

#End Region

#Region "Boutons et Enregistrer/Quitter"

    ''' <summary>
    ''' Saves the form. It requires a vehicle, may first update the previous fill-up's end odometer,
    ''' runs the INSERT or UPDATE, refreshes the grid of the calling form, records the odometer
    ''' reading, recomputes alerts, and closes.
    ''' </summary>
    Public Sub Enregistrer()
        ' The vehicle check is skipped when the form was opened from the main form, where
        ' ComboBox0 is preset and disabled.
        If bProvFrm_Main = False Then
            If isPieceSel(ComboBox0) = False Then
                MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"))
                ComboBox0.Focus()
                Exit Sub
            End If
        End If
        'Disposition permettant d'éviter les erreurs du à des valeurs mal passée à la procédure
        'en cas de bogue suite à la sélection d'un véhicule dans l'écran principal.
        NoVehiculeEnCours = CType(ComboBox0.Items.Item(ComboBox0.SelectedIndex), ValueDescriptionPair).Value

        If gActionPleinsEssenceEnCours = gAjout Then
            'Si 139 = 0, demander
            If CDbl(ConvertNombreValide(Txt_Feuille8.Text)) > 0 Then
                If g139NePlusDemanderOdoPE = 0 Then
                    Frm_MsgBoxPE.NoVehicule = NoVehiculeEnCours
                    Frm_MsgBoxPE.ShowDialog()
                    ' The dialog reports its answer as the string "vbYes" in Reponse, which is
                    ' read before the dialog is disposed.
                    If Frm_MsgBoxPE.Reponse = "vbYes" Then
                        ExecuteQuery("UPDATE PleinsEssence SET peOdometreFin = " & FormatValMoneyDBase(Txt_Feuille8.Text) & _
                                     " WHERE peNoSeq = " & LastOdometerReadingNoSeqPE(NoVehiculeEnCours, False).ToString)
                    End If
                    Frm_MsgBoxPE.Dispose()
                ElseIf g139NePlusDemanderOdoPE = 1 Then
                    ExecuteQuery("UPDATE PleinsEssence SET peOdometreFin = " & FormatValMoneyDBase(Txt_Feuille8.Text) & _
                                 " WHERE peNoSeq = " & LastOdometerReadingNoSeqPE(NoVehiculeEnCours, False).ToString)
                End If
            End If
            ' The lookup above ran before this INSERT, so the row being added was not yet in the
            ' table when the previous record was chosen.
            RetQueryINSERTINTO()
            ' Only the form that opened this one is refreshed; the new key is passed along with
            ' it.
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridPleinsEssence(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            ElseIf bProvFrm_PleinsEssenceListeGlobale Then
                Frm_PleinsEssenceListeGlobale.RefreshDatagridPleinsEssence(False, False, False, False, 0, NouvNoSeq)
            End If

            ' The reading recorded uses the end odometer (Txt_Feuille12) when it is positive and
            ' the start odometer otherwise. With start 45210 and end 0, 45210 is stored; with end
            ' 45260, 45260 is stored. The date comes from DateTimePicker4.
            If CLng(ConvertNombreValide(Txt_Feuille12.Text)) > 0 Then
                UpdateAjoutReleveOdo(gActionPleinsEssenceEnCours, "PE", NouvNoSeq, DateTimePicker4.Value, CLng(ConvertNombreValide(Txt_Feuille12.Text)), NoVehiculeEnCours)
            Else
                UpdateAjoutReleveOdo(gActionPleinsEssenceEnCours, "PE", NouvNoSeq, DateTimePicker4.Value, CLng(ConvertNombreValide(Txt_Feuille8.Text)), NoVehiculeEnCours)
            End If

        ElseIf gActionPleinsEssenceEnCours = gModif Then
            ' And binds tighter than Or: the test is (saved = 0 And new > 0) Or (new > 0 And new
            ' <> saved). With 45210 saved, a new value of 45300 passes, while 45210 or 0 does not.
            If lMemOdoDebutModif = 0 And CDbl(ConvertNombreValide(Txt_Feuille8.Text)) > 0 _
                Or (CDbl(ConvertNombreValide(Txt_Feuille8.Text)) > 0 And CDbl(ConvertNombreValide(Txt_Feuille8.Text)) <> lMemOdoDebutModif) Then
                'S'assurer que le premier odomètre valide de la fiche saisie soit le dernier avant cette dernière.
                If g139NePlusDemanderOdoPE = 0 Then
                    ' The edited row already exists, so this path sets
                    ' bAvantDernierPlutotQueDernier and calls LastOdometerReadingNoSeqPE with
                    ' True, where the add path uses False.
                    Frm_MsgBoxPE.bAvantDernierPlutotQueDernier = True
                    Frm_MsgBoxPE.NoVehicule = NoVehiculeEnCours
                    Frm_MsgBoxPE.ShowDialog()
                    If Frm_MsgBoxPE.Reponse = "vbYes" Then
                        ExecuteQuery("UPDATE PleinsEssence SET peOdometreFin = " & FormatValMoneyDBase(Txt_Feuille8.Text) & _
                                     " WHERE peNoSeq = " & LastOdometerReadingNoSeqPE(NoVehiculeEnCours, True).ToString)
                    End If
                    Frm_MsgBoxPE.Dispose()
                ElseIf g139NePlusDemanderOdoPE = 1 Then
                    ExecuteQuery("UPDATE PleinsEssence SET peOdometreFin = " & FormatValMoneyDBase(Txt_Feuille8.Text) & _
                                 " WHERE peNoSeq = " & LastOdometerReadingNoSeqPE(NoVehiculeEnCours, True).ToString)
                End If
            End If

            ' The UPDATE runs after the odometer question, as in the add path, and the refresh
            ' passes the edited key.
            RetQueryUPDATE()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridPleinsEssence(NoVehiculeEnCours, False, False, False, False, 0, CInt(gNoSeqPleinsEssenceEnCours))
            ElseIf bProvFrm_PleinsEssenceListeGlobale Then
                Frm_PleinsEssenceListeGlobale.RefreshDatagridPleinsEssence(False, False, False, False, 0, CInt(gNoSeqPleinsEssenceEnCours))
            End If

            ' Same end-or-start odometer rule as in the add path, applied with the existing row's
            ' key.
            If CLng(ConvertNombreValide(Txt_Feuille12.Text)) > 0 Then
                UpdateAjoutReleveOdo(gActionPleinsEssenceEnCours, "PE", gNoSeqPleinsEssenceEnCours, DateTimePicker4.Value, CLng(ConvertNombreValide(Txt_Feuille12.Text)), NoVehiculeEnCours)
            Else
                UpdateAjoutReleveOdo(gActionPleinsEssenceEnCours, "PE", gNoSeqPleinsEssenceEnCours, DateTimePicker4.Value, CLng(ConvertNombreValide(Txt_Feuille8.Text)), NoVehiculeEnCours)
            End If

        End If

        ' Alerts are recomputed for the vehicle before the form closes. FormClosing then stores
        ' the filter checkbox choices.
        UpdateAlertes(NoVehiculeEnCours, 0, True, False, False)
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Closes without saving; FormClosing still writes the checkbox preferences.
    ''' </summary>
    Private Sub btnAnnuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Runs on save, on cancel and on any other close. It copies the two filter checkboxes into
    ''' globals as 1 or 0, stores them at entries 137 and 138 of gTablFichier, and writes the whole
    ''' table back to config.cfg under the application data folder.
    ''' </summary>
    Private Sub Frm_PleinsEssenceAjoutModif_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If CheckBoxFourn.Checked = True Then
            g137SelFournStationEssenceSeulementPourPE = 1
        Else
            g137SelFournStationEssenceSeulementPourPE = 0
        End If
        If CheckBoxCond.Checked = True Then
            g138SelConducteurSeulementPourPE = 1
        Else
            g138SelConducteurSeulementPourPE = 0
        End If
        gTablFichier(137) = g137SelFournStationEssenceSeulementPourPE.ToString
        gTablFichier(138) = g138SelConducteurSeulementPourPE.ToString
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

#End Region

#Region "Les ComboBox automatisés et les changements dynamiques selon des valeurs particulières d'un champ"
    ''' <summary>
    ''' Shows the odometer unit of the selected vehicle in both distance labels. When adding from
    ''' the global list, where the start odometer default is 0, it also fills Txt_Feuille8 with that
    ''' vehicle's last reading.
    ''' </summary>
    Public Sub RefreshLblUnitDist()
        Lbl_UniteDist.Text = RetStrLongTypeOdometre(CInt(CType(ComboBox0.Items.Item(ComboBox0.SelectedIndex), ValueDescriptionPair).Value))
        Lbl_UniteDist2.Text = Lbl_UniteDist.Text
        If gActionPleinsEssenceEnCours = gAjout And bProvFrm_PleinsEssenceListeGlobale = True Then
            Txt_Feuille8.Text = LastOdometerReading(CInt(CType(ComboBox0.Items.Item(ComboBox0.SelectedIndex), ValueDescriptionPair).Value), 1).ToString
        End If
    End Sub

    ''' <summary>
    ''' Setup runs only when the form becomes visible. The statements after the If (storing the edit
    ''' odometer, disabling the vehicle controls, setting bFormLoadFini) also run when it is hidden.
    ''' </summary>
    Private Sub Frm_ReleveOdometreAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i, j As Integer
        Dim sQuery As String

        If Me.Visible = True Then

            bFormLoadFini = False
            sQuery = ""

            ' The arrays are re-dimensioned on every show, so no value from a previous use of the
            ' form carries over.
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            ' NB_ChampsSpeciaux is 0, so these become zero-length arrays.
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

            ' Two columns per combo row: the text (table or SELECT list) and the index of the
            ' field it feeds.
            ReDim sTableComboBox(NB_ComboBox - 1, 1), sChampsComboBox(NB_ComboBox - 1, 1)

            ' Setting these checkboxes raises CheckedChanged. UpdateComboBox ignores it because
            ' bFormLoadFini is still False.
            If g137SelFournStationEssenceSeulementPourPE = 1 Then
                CheckBoxFourn.Checked = True
            Else
                CheckBoxFourn.Checked = False
            End If
            If g138SelConducteurSeulementPourPE = 1 Then
                CheckBoxCond.Checked = True
            Else
                CheckBoxCond.Checked = False
            End If

            RadioButton_CoutVol.Text = MLString.ml_string(2274, "Coût/") & LCase(gsUniteVolNom) & " :"
            Lbl_UniteVol.Text = gsUniteVolNom

            ' The lists must exist before the combo loop and LoadDataFeuille search them by name.
            FillListeControles()

            ' The array position is the link to the controls: index 0 ↔ ComboBox0, 4 ↔
            ' DateTimePicker4, 8 ↔ Txt_Feuille8, 12 ↔ Txt_Feuille12. Reordering these entries
            ' means renaming controls.
            sChampsEditable(0) = "peNoVehicule"
            sChampsEditable(1) = "peCout"
            sChampsEditable(2) = "PECOUTSELONQTE"
            sChampsEditable(3) = "peQte"
            sChampsEditable(4) = "peDate"
            sChampsEditable(5) = "peNoConducteurs"
            sChampsEditable(6) = "peNoFournisseur"
            sChampsEditable(7) = "peNoFacture"
            sChampsEditable(8) = "peOdometre"
            sChampsEditable(9) = "PEPROVETAT"
            sChampsEditable(10) = "PEVILLE"
            sChampsEditable(11) = "peNote"
            sChampsEditable(12) = "peOdometreFin"

            sValAjoutParDefautChampsEditable(0) = "0"
            sValAjoutParDefautChampsEditable(1) = "0"
            ' A positive last price puts the form in cost-per-volume mode, so the price box
            ' becomes the editable one and the total is computed from it.
            If LastPrixEssence() > 0 Then
                RadioButton_CoutVol.Checked = True
            End If
            sValAjoutParDefautChampsEditable(2) = LastPrixEssence.ToString
            sValAjoutParDefautChampsEditable(3) = "0"
            sValAjoutParDefautChampsEditable(4) = Date.Today.ToString
            sValAjoutParDefautChampsEditable(5) = "0"
            sValAjoutParDefautChampsEditable(6) = "0"
            sValAjoutParDefautChampsEditable(7) = ""
            ' Start odometer default. From the global list it is 0, and RefreshLblUnitDist fills
            ' it once a vehicle is picked. Otherwise the vehicle's last end odometer is used if
            ' positive (for example 45260), else its last start reading (for example 45210).
            If bProvFrm_PleinsEssenceListeGlobale Then
                sValAjoutParDefautChampsEditable(8) = "0"
            ElseIf LastOdometerReadingFinPE(Frm_Main.NoSeqEnCours, False) > 0 Then
                sValAjoutParDefautChampsEditable(8) = LastOdometerReadingFinPE(Frm_Main.NoSeqEnCours, False).ToString
            Else
                sValAjoutParDefautChampsEditable(8) = LastOdometerReadingPE(Frm_Main.NoSeqEnCours, False).ToString
            End If
            sValAjoutParDefautChampsEditable(9) = "0"
            sValAjoutParDefautChampsEditable(10) = ""
            sValAjoutParDefautChampsEditable(11) = ""
            sValAjoutParDefautChampsEditable(12) = "0"

            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "argent2"
            sTypeChampsEditable(2) = "argent4"
            sTypeChampsEditable(3) = "nombre2"
            sTypeChampsEditable(4) = "date"
            sTypeChampsEditable(5) = "nombre0"
            sTypeChampsEditable(6) = "nombre0"
            sTypeChampsEditable(7) = "texte"
            sTypeChampsEditable(8) = "nombre0"
            sTypeChampsEditable(9) = "nombre0"
            sTypeChampsEditable(10) = "texte"
            sTypeChampsEditable(11) = "texte"
            sTypeChampsEditable(12) = "nombre0"

            ' Fields 0, 5, 6 and 9 are combos, 4 is a date picker, and the rest are text boxes.
            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "case_texte"
            sTypeControleChampsEditable(2) = "case_texte"
            sTypeControleChampsEditable(3) = "case_texte"
            sTypeControleChampsEditable(4) = "datetime_picker"
            sTypeControleChampsEditable(5) = "combobox"
            sTypeControleChampsEditable(6) = "combobox"
            sTypeControleChampsEditable(7) = "case_texte"
            sTypeControleChampsEditable(8) = "case_texte"
            sTypeControleChampsEditable(9) = "combobox"
            sTypeControleChampsEditable(10) = "case_texte"
            sTypeControleChampsEditable(11) = "case_texte"
            sTypeControleChampsEditable(12) = "case_texte"

            ' Row j feeds the field index in column 1: vehicles → 0, SF_EtatProv → 9, suppliers →
            ' 6, drivers → 5. The loop below compares that index with i.
            If NB_ComboBox > 0 Then
                sTableComboBox(0, 0) = "Vehicules"
                sTableComboBox(0, 1) = "0"
                sTableComboBox(1, 0) = "SF_EtatProv"
                sTableComboBox(1, 1) = "9"
                sTableComboBox(2, 0) = "Fournisseurs"
                sTableComboBox(2, 1) = "6"
                sTableComboBox(3, 0) = "Conducteurs"
                sTableComboBox(3, 1) = "5"
                ' Each SELECT list gives the display text first and the key second; the loader
                ' reads GetString(0) as the description and GetValue(1) as the value. || is SQL
                ' string concatenation.
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(0, 1) = "0"
                sChampsComboBox(1, 0) = "sepDescription, sepNoSeq"
                sChampsComboBox(1, 1) = "9"
                sChampsComboBox(2, 0) = "foNom, foNoSeq"
                sChampsComboBox(2, 1) = "6"
                sChampsComboBox(3, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"
                sChampsComboBox(3, 1) = "5"

                'Déclaration et chargement des ComboBoxes
                For i = 0 To NB_ChampsEditable - 1
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & i.ToString Then
                                ComboBox.Items.Clear()
                                For j = 0 To NB_ComboBox - 1
                                    ' The string in column 1 is compared with the integer i under
                                    ' implicit conversion; each configured row matches exactly one
                                    ' combo index.
                                    If sChampsComboBox(j, 1) = i Then
                                        ' With the supplier filter on, the join keeps only
                                        ' suppliers whose category has scfNonSupprimable = 1.
                                        If j = 2 And CheckBoxFourn.Checked Then
                                            sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0) & " JOIN SF_CategorieFournisseur ON scfNoSeq = foType WHERE scfNonSupprimable = 1"
                                            If gActionPleinsEssenceEnCours = gAjout Then
                                                If sTableComboBox(j, 0) = "Vehicules" Then
                                                    sQuery = sQuery & " AND veInactif = 0"
                                                End If
                                            End If
                                        ElseIf j = 3 And CheckBoxCond.Checked Then
                                            ' With the driver filter on, only rows with
                                            ' coIsConducteur = 1 are listed, and in add mode
                                            ' inactive drivers are excluded with AND because a
                                            ' WHERE clause is already present.
                                            sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0) & " WHERE coIsConducteur = 1"
                                            If gActionPleinsEssenceEnCours = gAjout Then
                                                If sTableComboBox(j, 0) = "Conducteurs" Then
                                                    sQuery = sQuery & " AND coInactif = 0"
                                                End If
                                            End If
                                        Else
                                            sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                            ' Inactive vehicles and drivers are excluded only when
                                            ' adding. In edit mode they stay listed, so a stored
                                            ' inactive key can still be selected by
                                            ' LoadDataFeuille instead of falling back to "N/D".
                                            If gActionPleinsEssenceEnCours = gAjout Then
                                                If sTableComboBox(j, 0) = "Vehicules" Then
                                                    sQuery = sQuery & " WHERE veInactif = 0"
                                                End If
                                                If sTableComboBox(j, 0) = "Conducteurs" Then
                                                    sQuery = sQuery & " WHERE coInactif = 0"
                                                End If
                                            End If
                                        End If
                                        ' AjoutOrderByComboBox supplies the ordering for the
                                        ' table.
                                        sQuery = sQuery & AjoutOrderByComboBox(sTableComboBox(j, 0))
                                    End If
                                Next j
                                ' Key 0 "N/D" is placed first in every list. A positional default
                                ' of "0" selects it, and a stored key of 0 matches it.
                                ComboBox.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))

                                LectureFBReader(FBReader, sQuery, Nothing)
                                While FBReader.Read()
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While
                                ' The list holds at least "N/D", so index 0 is selected before any
                                ' stored value is applied.
                                If ComboBox.Items.Count > 0 Then
                                    ComboBox.SelectedIndex = 0
                                End If
                            End If
                        Next
                    End If
                Next

            End If

            ' Runs after the combos are filled, because LoadDataFeuille selects combo items by
            ' key.
            LoadDataFeuille()

        End If

        ' Stored after LoadDataFeuille has written the row's start odometer into Txt_Feuille8.
        If gActionPleinsEssenceEnCours = gModif Then
            lMemOdoDebutModif = CLng(ConvertNombreValide(Txt_Feuille8.Text))
        End If

        ' When opened from the main form, the vehicle is fixed: both the combo and the selection
        ' button are disabled.
        If bProvFrm_Main = True Then
            ComboBox0.Enabled = False
            btnSelVehicule.Enabled = False
        End If

        bFormLoadFini = True
    End Sub

    ''' <summary>
    ''' Rebuilds the supplier (6) or driver (5) list after its filter checkbox changes and keeps the
    ''' current key if it is still listed, otherwise falls back to "N/D". Any other number does
    ''' nothing. The rebuilt query carries only the category or driver filter.
    ''' </summary>
    Sub UpdateComboBox(ByVal NoChampsCombobox As Integer)
        Dim i, ProvisoireVal As Integer
        Dim sQuery As String

        If bFormLoadFini = False Then Exit Sub
        If NoChampsCombobox = 6 Then
            ' The selected key is saved before Clear removes the items.
            ProvisoireVal = CType(ComboBox6.SelectedItem, ValueDescriptionPair).Value
            ComboBox6.Items.Clear()
            If CheckBoxFourn.Checked Then
                sQuery = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0) & " JOIN SF_CategorieFournisseur ON scfNoSeq = foType WHERE scfNonSupprimable = 1"
            Else
                sQuery = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0)
            End If
            ComboBox6.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))
            LectureFBReader(FBReader, sQuery, Nothing)
            While FBReader.Read()
                ComboBox6.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
            End While
            ' If the key is found, Exit For leaves i below Count. If not, the loop ends with i =
            ' Count; with 5 items and no match, i becomes 5 and the test below selects index 0.
            For i = 0 To ComboBox6.Items.Count - 1
                If ProvisoireVal = CInt(CType(ComboBox6.Items.Item(i), ValueDescriptionPair).Value) Then
                    ComboBox6.SelectedIndex = i
                    Exit For
                End If
            Next
            If i = ComboBox6.Items.Count Then
                ComboBox6.SelectedIndex = 0
            End If
        End If
        If NoChampsCombobox = 5 Then
            ProvisoireVal = CType(ComboBox5.SelectedItem, ValueDescriptionPair).Value
            ComboBox5.Items.Clear()
            If CheckBoxCond.Checked Then
                sQuery = "SELECT " & sChampsComboBox(3, 0) & " FROM " & sTableComboBox(3, 0) & " WHERE coIsConducteur = 1"
            Else
                sQuery = "SELECT " & sChampsComboBox(3, 0) & " FROM " & sTableComboBox(3, 0)
            End If
            ComboBox5.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))
            LectureFBReader(FBReader, sQuery, Nothing)
            While FBReader.Read()
                ComboBox5.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
            End While
            For i = 0 To ComboBox5.Items.Count - 1
                If ProvisoireVal = CInt(CType(ComboBox5.Items.Item(i), ValueDescriptionPair).Value) Then
                    ComboBox5.SelectedIndex = i
                    Exit For
                End If
            Next
            If i = ComboBox5.Items.Count Then
                ComboBox5.SelectedIndex = 0
            End If
        End If
    End Sub

#End Region

#Region "Autres boutons"

    ''' <summary>
    ''' Same save path as the Enter key in the form's KeyPress handler.
    ''' </summary>
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

#Region "Calculs automatiques"

    ''' <summary>
    ''' White marks the box the user types in and grey the computed one: Txt_Feuille1 is the total
    ''' cost (peCout), Txt_Feuille2 the unit price (PECOUTSELONQTE), and Txt_Feuille3 the quantity
    ''' (peQte).
    ''' </summary>
    Sub UpdateCaseSelonCheck()
        If RadioButton_CoutTotal.Checked = True Then
            Txt_Feuille1.BackColor = Color.White
            Txt_Feuille2.BackColor = Color.LightGray
        ElseIf RadioButton_CoutVol.Checked = True Then
            Txt_Feuille1.BackColor = Color.LightGray
            Txt_Feuille2.BackColor = Color.White
        End If
    End Sub

    Private Sub RadioButton_CoutTotal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_CoutTotal.CheckedChanged
        UpdateCaseSelonCheck()
    End Sub

    Private Sub RadioButton_CoutVol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_CoutVol.CheckedChanged
        UpdateCaseSelonCheck()
    End Sub

    ''' <summary>
    ''' Clicking the total box switches to total mode, so the unit price becomes the computed value.
    ''' </summary>
    Private Sub Txt_Feuille1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille1.Click
        RadioButton_CoutTotal.Checked = True
        UpdateCaseSelonCheck()
    End Sub

    ''' <summary>
    ''' In total mode, price = total / quantity, formatted "c4" (currency with four decimals); for
    ''' example 60.00 / 40 gives 1.5000. A quantity of 0 or less, or text that cannot be converted,
    ''' shows "N/A" instead. Writing Txt_Feuille2 raises its TextChanged, but that handler acts only
    ''' in price mode, so the two handlers do not loop.
    ''' </summary>
    Private Sub Txt_Feuille1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille1.TextChanged
        If RadioButton_CoutTotal.Checked = True Then
            Try
                If CDbl(ConvertNombreValide(Txt_Feuille3.Text)) > 0 Then
                    Txt_Feuille2.Text = Format(CDbl(ConvertNombreValide(Txt_Feuille1.Text)) / CDbl(ConvertNombreValide(Txt_Feuille3.Text)), "c4")
                Else
                    Txt_Feuille2.Text = MLString.ml_string(2379, "N/A")
                End If
            Catch Ex As Exception
                Trace.WriteLine(Err.Number.ToString & Err.Description)
                Txt_Feuille2.Text = MLString.ml_string(2379, "N/A")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clicking the price box switches to price mode, so the total becomes the computed value.
    ''' </summary>
    Private Sub Txt_Feuille2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille2.Click
        RadioButton_CoutVol.Checked = True
        UpdateCaseSelonCheck()
    End Sub

    ''' <summary>
    ''' In price mode, total = price × quantity, formatted "n2"; for example 1.4990 × 40 gives
    ''' 59.96. A conversion failure shows "N/A". Txt_Feuille1's handler acts only in total mode, so
    ''' the two handlers do not call each other.
    ''' </summary>
    Private Sub Txt_Feuille2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille2.TextChanged
        If RadioButton_CoutVol.Checked = True Then
            Try
                Txt_Feuille1.Text = Format(CDbl(ConvertNombreValide(Txt_Feuille2.Text)) * CDbl(ConvertNombreValide(Txt_Feuille3.Text)), "n2")
            Catch Ex As Exception
                Trace.WriteLine(Err.Number.ToString & Err.Description)
                Txt_Feuille1.Text = MLString.ml_string(2379, "N/A")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A change in quantity recomputes whichever box the current mode derives, using the same
    ''' formulas and "N/A" fallbacks as the two handlers above.
    ''' </summary>
    Private Sub Txt_Feuille3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.TextChanged
        If RadioButton_CoutVol.Checked = True Then
            Try
                Txt_Feuille1.Text = Format(CDbl(ConvertNombreValide(Txt_Feuille2.Text)) * CDbl(ConvertNombreValide(Txt_Feuille3.Text)), "n2")
            Catch Ex As Exception
                Trace.WriteLine(Err.Number.ToString & Err.Description)
                Txt_Feuille1.Text = MLString.ml_string(2379, "N/A")
            End Try
        End If
        If RadioButton_CoutTotal.Checked = True Then
            Try
                If CDbl(ConvertNombreValide(Txt_Feuille3.Text)) > 0 Then
                    Txt_Feuille2.Text = Format(CDbl(ConvertNombreValide(Txt_Feuille1.Text)) / CDbl(ConvertNombreValide(Txt_Feuille3.Text)), "c4")
                Else
                    Txt_Feuille2.Text = MLString.ml_string(2379, "N/A")
                End If
            Catch Ex As Exception
                Trace.WriteLine(Err.Number.ToString & Err.Description)
                Txt_Feuille2.Text = MLString.ml_string(2379, "N/A")
            End Try
        End If
    End Sub

#End Region

#End Region

#Region "Gestion ajout CheckBoxCond et CheckBoxFourn et leurs impacts"

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter key (character 13) saves the form exactly like the save button.
        If e.KeyChar = ChrW(13) Then
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' Toggling the driver filter rebuilds ComboBox5 through UpdateComboBox.
    ''' </summary>
    Private Sub CheckBoxCond_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxCond.CheckedChanged
        UpdateComboBox(5)
    End Sub

    ''' <summary>
    ''' Toggling the supplier filter rebuilds ComboBox6 through UpdateComboBox.
    ''' </summary>
    Private Sub CheckBoxFourn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxFourn.CheckedChanged
        UpdateComboBox(6)
    End Sub

    ''' <summary>
    ''' Opens the personnel form to add a driver. Before the dialog it saves the global action, key
    ''' and cancel flag and sets add mode with key 0; afterwards it restores them. If the dialog
    ''' reports OK, ComboBox5 is rebuilt with the same filters as during setup, and the item whose
    ''' key is gNoConducteurSelEnCours is selected.
    ''' </summary>
    Private Sub btnAjoutConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutConducteur.Click
        Dim Feuille As String = ""
        Dim iProv As Integer
        Dim NoSeqProv As Long
        Dim AnnulProv As Boolean
        Dim i As Integer
        iProv = gActionEnCours
        NoSeqProv = gNoSeqEnCours
        AnnulProv = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        bProvFrm_PleinsEssenceAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_PleinsEssenceAjoutModif = False
        gActionEnCours = iProv
        gNoSeqEnCours = NoSeqProv
        If gbOKPressed Then
            ComboBox5.Items.Clear()
            If CheckBoxCond.Checked Then
                Feuille = "SELECT " & sChampsComboBox(3, 0) & " FROM " & sTableComboBox(3, 0) & " WHERE coIsConducteur = 1"
                If gActionPleinsEssenceEnCours = gAjout Then Feuille = Feuille & " AND coInactif = 0"
            Else
                Feuille = "SELECT " & sChampsComboBox(3, 0) & " FROM " & sTableComboBox(3, 0)
                If gActionPleinsEssenceEnCours = gAjout Then Feuille = Feuille & " WHERE coInactif = 0"
            End If
            Feuille = Feuille & AjoutOrderByComboBox(sTableComboBox(3, 0))
            ComboBox5.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))
            ' Index 0 is selected as soon as "N/D" exists, so the combo has a selection while the
            ' rest of the list loads.
            ComboBox5.SelectedIndex = 0
            LectureFBReader(FBReader, Feuille, Nothing)
            While FBReader.Read()
                ComboBox5.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            If ComboBox5.Items.Count > 0 Then
                ComboBox5.SelectedIndex = 0
            End If
            ' Every item is scanned without stopping, so the last item with a matching key is the
            ' one selected.
            For i = 0 To ComboBox5.Items.Count - 1
                If gNoConducteurSelEnCours = CLng(CType(ComboBox5.Items.Item(i), ValueDescriptionPair).Value) Then
                    ComboBox5.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        ' The cancel flag is restored whether or not OK was pressed.
        gAnnulation = AnnulProv
    End Sub

    ''' <summary>
    ''' Opens the supplier list as a picker. The selection global is preset to 9999999, so if the
    ''' dialog closes without a pick, no key matches and ComboBox6 keeps its selection. The
    ''' station-only flag is passed only when the supplier filter is checked and is reset after the
    ''' dialog.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        gNoFournisseurSelEnCours = 9999999
        Frm_Fournisseurs.bAsFenetreSelection = True
        If CheckBoxFourn.Checked Then
            Frm_Fournisseurs.bSelFournStationEssenceSeul = True
        End If
        Frm_Fournisseurs.ShowDialog()
        Frm_Fournisseurs.bAsFenetreSelection = False
        Frm_Fournisseurs.bSelFournStationEssenceSeul = False
        For i = 0 To ComboBox6.Items.Count - 1
            If gNoFournisseurSelEnCours = CLng(CType(ComboBox6.Items.Item(i), ValueDescriptionPair).Value) Then
                ComboBox6.SelectedIndex = i
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Driver picker, working like the supplier picker: a 9999999 sentinel, the drivers-only flag
    ''' passed when the filter is checked, and the match selected afterwards in ComboBox5.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        gNoConducteurSelEnCours = 9999999
        If CheckBoxCond.Checked = True Then
            Frm_Personnel.bSelConducteursSeul = True
        End If
        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False
        Frm_Personnel.bSelConducteursSeul = False
        For i = 0 To ComboBox5.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(CType(ComboBox5.Items.Item(i), ValueDescriptionPair).Value) Then
                ComboBox5.SelectedIndex = i
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Opens the supplier form to add a supplier, saving and restoring the globals as the driver
    ''' version does. On OK, ComboBox6 is rebuilt and the item whose key is gNoFournisseurSelEnCours
    ''' is selected.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Feuille As String = ""
        Dim iProv As Integer
        Dim NoSeqProv As Long
        Dim AnnulProv As Boolean
        Dim i As Integer
        iProv = gActionEnCours
        NoSeqProv = gNoSeqEnCours
        AnnulProv = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        bProvFrm_PleinsEssenceAjoutModif = True
        Frm_FournisseursAjoutModif.ShowDialog()
        bProvFrm_PleinsEssenceAjoutModif = False
        gActionEnCours = iProv
        gNoSeqEnCours = NoSeqProv
        If gbOKPressed Then
            ComboBox6.Items.Clear()
            If CheckBoxFourn.Checked Then
                Feuille = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0) & " JOIN SF_CategorieFournisseur ON scfNoSeq = foType WHERE scfNonSupprimable = 1"
            Else
                Feuille = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0)
            End If
            ComboBox6.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))
            ComboBox6.SelectedIndex = 0
            LectureFBReader(FBReader, Feuille, Nothing)
            While FBReader.Read()
                ComboBox6.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            If ComboBox6.Items.Count > 0 Then
                ComboBox6.SelectedIndex = 0
            End If
            For i = 0 To ComboBox6.Items.Count - 1
                If gNoFournisseurSelEnCours = CLng(CType(ComboBox6.Items.Item(i), ValueDescriptionPair).Value) Then
                    ComboBox6.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = AnnulProv
    End Sub

#End Region

    ''' <summary>
    ''' Vehicle picker with the same 9999999 sentinel. Selecting a match raises
    ''' SelectedIndexChanged, which refreshes the unit labels.
    ''' </summary>
    Private Sub btnSelVehicule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        Dim i As Integer
        gNoVehiculeSelEnCours = 9999999
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        For i = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items.Item(i), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = i
            End If
        Next i
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille1.Enter, _
                                                                                                Txt_Feuille2.Enter, _
                                                                                                Txt_Feuille3.Enter, _
                                                                                                Txt_Feuille7.Enter, _
                                                                                                Txt_Feuille8.Enter, _
                                                                                                Txt_Feuille10.Enter, _
                                                                                                Txt_Feuille11.Enter, _
                                                                                                Txt_Feuille12.Enter, _
                                                                                                DateTimePicker4.Enter
        ' Highlights the box that has focus. backcolor is resolved at run time on the Object
        ' sender, so every control listed in Handles needs that property.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille1.Leave, _
                                                                                                Txt_Feuille2.Leave, _
                                                                                                Txt_Feuille3.Leave, _
                                                                                                Txt_Feuille7.Leave, _
                                                                                                Txt_Feuille8.Leave, _
                                                                                                Txt_Feuille10.Leave, _
                                                                                                Txt_Feuille11.Leave, _
                                                                                                Txt_Feuille12.Leave, _
                                                                                                DateTimePicker4.Leave
        ' Restores white on leaving any of the listed controls.
        sender.backcolor = Color.White
    End Sub

    ''' <summary>
    ''' Empty. All setup is done in VisibleChanged, which runs each time the form is shown.
    ''' </summary>
    Private Sub Frm_PleinsEssenceAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' A vehicle change updates the distance unit labels and, when adding from the global list, the
    ''' start odometer default.
    ''' </summary>
    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox0.SelectedIndexChanged
        RefreshLblUnitDist()
    End Sub
End Class
