Imports System.Data.OleDb

''' <summary>
''' Form that adds or edits one row of the AutresFrais table. Each editable field is described by
''' its position i in the parallel sChampsEditable, sTypeChampsEditable and
''' sTypeControleChampsEditable arrays. Its control is found by a name that ends in that same i, for
''' example Txt_Feuille6 for field 6 (afCout) or ComboBox2 for field 2 (afNoFournisseur).
''' VisibleChanged fills the arrays and combos, LoadDataFeuille puts values into the controls, and
''' Enregistrer writes them back.
''' </summary>
Public Class Frm_AutresFraisAjoutModif

    ''' <summary>
    ''' Default values used in add mode, indexed like sChampsEditable and filled each time the form
    ''' becomes visible. For combo fields the value is an item index, not a key.
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String
    ''' <summary>
    ''' Vehicle key. In add mode it preselects ComboBox0; Enregistrer overwrites it from ComboBox0
    ''' before saving. The default 0 equals the key of the "N/D" item.
    ''' </summary>
    Public NoVehiculeEnCours As Integer = 0
    Dim FeuilleAppelante As New Frm_Main
    ''' <summary>
    ''' Key of the row just inserted, read back by RetQueryINSERTINTO and passed to the list refresh
    ''' and to UpdateAjoutReleveOdo.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0

    'Liste des champs editables de la table SOUS forme de tableau
    Public Const NB_ChampsEditable As Integer = 9
    ''' <summary>
    ''' Field names in the order LoadDataFeuille reads them. Column i of the reader is taken as
    ''' field i, so reordering this array also changes which column each control receives.
    ''' </summary>
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    ''' <summary>
    ''' Passed to RetListeValuesINSERT and RetListeValuesUPDATE along with the form; nothing in this
    ''' form writes to it.
    ''' </summary>
    Public sValEnCoursChampsEditable() As String

    'Liste des champs NON EDITABLES de la table (cle primaire, etc.)
    Public Const NB_ChampsSpeciaux As Integer = 0
    ''' <summary>
    ''' With NB_ChampsSpeciaux at 0, the ReDim to index -1 in VisibleChanged leaves these arrays
    ''' empty rather than Nothing.
    ''' </summary>
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String

    'tableau recensant les tables associees aux ComboBox de la feuille (dont le 1er element doit etre le nom de champ lui-meme)
    Public NB_ComboBox As Integer = 3
    ''' <summary>
    ''' Row k describes one combo. sTableComboBox(k,0) is the source table and sTableComboBox(k,1)
    ''' is the index of the field it feeds. sChampsComboBox(k,0) is a select list whose column 0 is
    ''' the displayed text and column 1 the stored key.
    ''' </summary>
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String
    Public Const NB_GroupeOptions As Integer = 0

    Private NB_TotalRadioButtonsFeuille As Integer

    Public sListeRadioButtons(,) As String              'utilisation non anticipee a ce jour
    Public sListeGroupeOptions(,) As String             'utilisation non anticipee a ce jour

    ''' <summary>
    ''' sTable is used for SELECT and UPDATE, sTableSeule for INSERT and the MAX query, and
    ''' sChampsRef is the key column in the WHERE and MAX clauses.
    ''' </summary>
    Public sTable As String = "AutresFrais"
    Public sTableSeule As String = "AutresFrais"
    Public sChampsRef As String = "afNoSeq"

    ''' <summary>
    ''' One reader shared by every query in the form; each LectureFBReader call reuses this same
    ''' field.
    ''' </summary>
    Private FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand()

    ''' <summary>
    ''' Filled by FillListeControles. Other methods search these lists by control name instead of
    ''' referring to controls directly.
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
    ''' Module-level loop variables. Each For Each over a list assigns to these fields rather than
    ''' to locals.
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

    ''' <summary>
    ''' Clears the lists, then collects the form's own controls whose type and name prefix match.
    ''' GroupBoxes2 and GroupBoxes3 are neither cleared nor filled here. Because the lists are
    ''' cleared first, calling this again does not duplicate entries.
    ''' </summary>
    Sub FillListeControles()
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        ' Like with a trailing * is a prefix test, so a control named Txt_Feuille4 is kept and one
        ' named Txt_Autre is ignored.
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

        ' Second pass, one level deep: controls inside collected GroupBox* boxes are added too.
        ' Radio buttons are only collected here, never at form level.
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

    ''' <summary>
    ''' Fills the controls from the database in modify mode, or from the defaults in add mode. Which
    ''' record key is used depends on the opening form: the alert forms use
    ''' gNoSeqAutresFraisEnCours, the global list uses its own NoSeqEnCoursAutresFrais, and
    ''' otherwise Frm_Main's is used. Must run after VisibleChanged has filled the arrays and the
    ''' combo items.
    ''' </summary>
    Sub LoadDataFeuille()

        Dim i As Integer, j As Integer, CaseChampEnCours As Boolean, NoOptionMiseEnForme As Integer

        If gActionAutresFraisEnCours = gModif Then
            If bProvFrm_Alertes Or bProvDGV_Alertes Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(gNoSeqAutresFraisEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            Else
                If bProvFrm_AutresFraisListeGlobale Then
                    LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_AutresFraisListeGlobale.NoSeqEnCoursAutresFrais, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
                Else
                    LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursAutresFrais, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
                End If
            End If
            ' No matching row: return and leave the controls as VisibleChanged set them, with
            ' combos on "N/D".
            If Not FBReader.Read() Then Exit Sub

            For i = 0 To NB_ChampsEditable - 1
                ' gChampsAModifier names the field the caller wants highlighted; only that field's
                ' control gets focus and selection inside the loop.
                If sChampsEditable(i) = gChampsAModifier Then
                    CaseChampEnCours = True
                Else
                    CaseChampEnCours = False
                End If

                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then
                            ' FormatChampsDBase turns column i into text according to the field's
                            ' type code, such as "argent2" for afCout.
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                            If CaseChampEnCours Then
                                ' Selecting the full length starting at 0 highlights the whole
                                ' value, so typing replaces it.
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
                            ' A returned "NULL" string marks an empty date: the picker shows the
                            ' current time but stays unchecked.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "") = "NULL" Then
                                DateTimePick.Value = DateTime.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                ' The formatted string is converted implicitly to a date. Checked
                                ' is only touched when the picker shows a checkbox.
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                                If DateTimePick.ShowCheckBox Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            Select Case sTypeChampsEditable(i)
                                Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                                ' "heure" uses the locale time pattern with ":ss" removed, so a
                                ' pattern such as "HH:mm:ss" becomes "HH:mm".
                                Case "heure" : DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If CaseChampEnCours Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then
                            ' Only a stored 1 checks the box; 0 or any other number leaves it
                            ' unchecked.
                            If CInt(FBReader.GetValue(i)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' The stored number picks the option: field 3 holding 2 would check RadioButton3_2
                ' inside GroupBox3.
                If sTypeControleChampsEditable(i) Like "boutons_radio*" Then
                    NoOptionMiseEnForme = FBReader.GetValue(i)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & NoOptionMiseEnForme.ToString() Then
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
                                ' Column i holds a file path. If the file cannot be loaded, the
                                ' box is simply left empty.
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
                            ' The stored key is matched against each item's Value; for example
                            ' afNoFournisseur 12 selects the item whose key is 12. With no match,
                            ' the selection stays at index 0 ("N/D").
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
            ' Focus ends on Txt_Feuille4 (afDescription) after the loop, after any focus set for
            ' gChampsAModifier.
            Txt_Feuille4.Focus()
        ElseIf gActionAutresFraisEnCours = gAjout Then
            ' Add mode: for each field index, apply the default to every control whose name
            ' carries that index.
            For i = 0 To NB_ChampsEditable - 1

                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & i.ToString Then
                        ' The default is an item index, so "0" selects the first item, "N/D".
                        ComboBox.SelectedIndex = CInt(sValAjoutParDefautChampsEditable(i))
                    End If
                Next
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & i.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(i)
                    End If
                Next
                For Each DateTimePick In DateTimePicks
                    ' "DateTimePicker" is 14 characters, so Mid from position 15 reads the field
                    ' index: DateTimePicker1 gives 1, type "date", short format. Names containing
                    ' "_Time" keep their own format.
                    If DateTimePick.Name = "DateTimePicker" & i.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        Dim Type As String = sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                        Select Case Type
                            Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                            Case "heure" : DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                            Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If

                    If DateTimePick.Name = "DateTimePicker" & i.ToString Then
                        ' A "NULL" default shows an unchecked checkbox. Otherwise the string, such
                        ' as Date.Today.ToString for field 1, is converted to the picker's value.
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
                        ' The string default is compared numerically: "0" unchecks and any other
                        ' number checks.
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
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & i.ToString Then
                        ' "GroupBox" is 8 characters, so Mid from position 9 yields the index;
                        ' GroupBox5 with default "1" checks RadioButton5_1.
                        NoOptionMiseEnForme = Mid(GroupBox.Name, 9, 2)
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & NoOptionMiseEnForme.ToString & "_" & sValAjoutParDefautChampsEditable(i) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next

                ' Runs inside the field loop, after ComboBox0's index default at i = 0, so the
                ' vehicle key in NoVehiculeEnCours wins. Later passes repeat the same selection.
                For j = 0 To ComboBox0.Items.Count - 1
                    If NoVehiculeEnCours = CLng(CType(ComboBox0.Items(j), ValueDescriptionPair).Value) Then
                        ComboBox0.SelectedIndex = j
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Builds the INSERT from the helper-built column and value lists and executes it. NouvNoSeq is
    ''' then set to the largest afNoSeq in the table after the insert. Returns the SQL text through
    ''' the function name.
    ''' </summary>
    Function RetQueryINSERTINTO() As String
        Dim ValeursChampsAInserer, VirgDebutValeursChampsAI, valDefaut As String
        valDefaut = ""
        VirgDebutValeursChampsAI = ""
        ValeursChampsAInserer = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        ' The comma is prepended only when there are special fields. With none, as here, the
        ' column list ends at afNote with no trailing comma.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            VirgDebutValeursChampsAI = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            VirgDebutValeursChampsAI = ""
        End If

        ' valDefaut is empty, so VALUES holds only what RetListeValuesINSERT returned.
        RetQueryINSERTINTO = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & VirgDebutValeursChampsAI & ") VALUES(" & ValeursChampsAInserer & valDefaut & ")"

        ExecuteQuery(RetQueryINSERTINTO)
        LectureFBReader(FBReader, "SELECT MAX(" + sChampsRef + ") FROM " + sTableSeule, Nothing)
        FBReader.Read()
        ' The MAX result is converted implicitly to Integer.
        NouvNoSeq = FBReader.GetValue(0)
    End Function

    ''' <summary>
    ''' Updates the row whose key is gNoSeqAutresFraisEnCours with the helper-built SET list, then
    ''' executes it and returns the SQL text.
    ''' </summary>
    Function RetQueryUPDATE() As String
        Dim ValeursChampsAUpdater As String
        ValeursChampsAUpdater = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        RetQueryUPDATE = "UPDATE " & sTable & " SET " & ValeursChampsAUpdater & " WHERE " & sChampsRef & " = " & gNoSeqAutresFraisEnCours.ToString

        ExecuteQuery(RetQueryUPDATE)
    End Function

    ''' <summary>
    ''' Saves the form. A vehicle must be chosen unless the form was opened from Frm_Main, where
    ''' ComboBox0 is preset and disabled. The method then inserts or updates and refreshes the
    ''' calling list. It records the odometer reading using DateTimePicker1 (afDate) and
    ''' Txt_Feuille7 (afOdometre), updates alerts, and closes. Each refresh follows the SQL so it
    ''' sees the saved row, and the add branch needs NouvNoSeq from RetQueryINSERTINTO.
    ''' </summary>
    Public Sub Enregistrer()
        If Not bProvFrm_Main AndAlso Not isPieceSel(ComboBox0) Then
            MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"))
            ComboBox0.Focus()
            Exit Sub
        Else
            ' The selected item's key becomes the vehicle used for the refresh, odometer and alert
            ' calls below.
            NoVehiculeEnCours = CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value
        End If
        If gActionAutresFraisEnCours = gAjout Then
            RetQueryINSERTINTO()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridAutresFrais(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            ElseIf bProvFrm_AutresFraisListeGlobale Then
                Frm_AutresFraisListeGlobale.RefreshDatagridAutresFrais(False, False, False, False, 0, NouvNoSeq)
            End If
            ' New rows pass NouvNoSeq and existing rows pass gNoSeqAutresFraisEnCours, each tagged
            ' "AF".
            UpdateAjoutReleveOdo(gActionAutresFraisEnCours, "AF", NouvNoSeq, DateTimePicker1.Value, CLng(ConvertNombreValide(Txt_Feuille7.Text)), NoVehiculeEnCours)
        ElseIf gActionAutresFraisEnCours = gModif Then
            RetQueryUPDATE()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridAutresFrais(NoVehiculeEnCours, True, False, False, False, 0, 0)
            ElseIf bProvFrm_AutresFraisListeGlobale Then
                Frm_AutresFraisListeGlobale.RefreshDatagridAutresFrais(False, False, False, False, 0, CInt(Frm_AutresFraisListeGlobale.NoSeqEnCoursAutresFrais))
            End If
            UpdateAjoutReleveOdo(gActionAutresFraisEnCours, "AF", gNoSeqAutresFraisEnCours, DateTimePicker1.Value, CLng(ConvertNombreValide(Txt_Feuille7.Text)), NoVehiculeEnCours)
        End If
        UpdateAlertes(NoVehiculeEnCours, 0, True, False, False)
        ' The form is disposed after saving; the next showing rebuilds its arrays and combos in
        ' VisibleChanged.
        Close()
        Dispose()
    End Sub

    Private Sub btnSelVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gNoVehiculeSelEnCours = 9999999
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        Dim i As Integer
        For i = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the distance unit for the vehicle whose key is selected in ComboBox0.
    ''' </summary>
    Public Sub RefreshLblUnitDist()
        Lbl_UniteDist.Text = RetStrLongTypeOdometre(CInt(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value))
    End Sub

    ''' <summary>
    ''' On showing, this handler resizes the arrays, collects the controls, and sets field names,
    ''' defaults, type codes and control kinds. It then loads each combo and calls LoadDataFeuille,
    ''' which needs all of these in place. The Frm_Main lock at the end also runs when the form is
    ''' hidden.
    ''' </summary>
    Private Sub Frm_AutresFraisAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim sListeRequete As String = "", i As Integer, j As Integer
        If Me.Visible = True Then

            ' ReDim without Preserve discards earlier contents, so each showing starts from fresh
            ' values.
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

            ' Two columns per combo; see the field declarations for their meaning.
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)


            FillListeControles()

            sChampsEditable(0) = "afNoVehicule"
            sChampsEditable(1) = "afDate"
            sChampsEditable(2) = "afNoFournisseur"
            sChampsEditable(3) = "afNoConducteurs"
            sChampsEditable(4) = "afDescription"
            sChampsEditable(5) = "afNoFacture"
            sChampsEditable(6) = "afCout"
            sChampsEditable(7) = "afOdometre"
            sChampsEditable(8) = "afNote"

            sValAjoutParDefautChampsEditable(0) = "0"
            sValAjoutParDefautChampsEditable(1) = Date.Today.ToString
            sValAjoutParDefautChampsEditable(2) = "0"
            sValAjoutParDefautChampsEditable(3) = "0"
            sValAjoutParDefautChampsEditable(4) = ""
            sValAjoutParDefautChampsEditable(5) = ""
            sValAjoutParDefautChampsEditable(6) = "0"
            ' From the global list no current vehicle is known, so the odometer defaults to 0.
            ' Otherwise it defaults to LastOdometerReading for Frm_Main.NoSeqEnCours.
            If bProvFrm_AutresFraisListeGlobale Then
                sValAjoutParDefautChampsEditable(7) = "0"
            Else
                sValAjoutParDefautChampsEditable(7) = LastOdometerReading(Frm_Main.NoSeqEnCours, 1).ToString
            End If
            sValAjoutParDefautChampsEditable(8) = ""


            ' Type codes read by FormatChampsDBase, the helpers that build SQL, and the picker
            ' formatting in LoadDataFeuille.
            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "date"
            sTypeChampsEditable(2) = "nombre0"
            sTypeChampsEditable(3) = "nombre0"
            sTypeChampsEditable(4) = "texte"
            sTypeChampsEditable(5) = "texte"
            sTypeChampsEditable(6) = "argent2"
            sTypeChampsEditable(7) = "nombre0"
            sTypeChampsEditable(8) = "texte"

            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "datetime_picker"
            sTypeControleChampsEditable(2) = "combobox"
            sTypeControleChampsEditable(3) = "combobox"
            sTypeControleChampsEditable(4) = "case_texte"
            sTypeControleChampsEditable(5) = "case_texte"
            sTypeControleChampsEditable(6) = "case_texte"
            sTypeControleChampsEditable(7) = "case_texte"
            sTypeControleChampsEditable(8) = "case_texte"

            If NB_ComboBox > 0 Then

                sTableComboBox(0, 0) = "Vehicules"
                sTableComboBox(1, 0) = "Fournisseurs"
                sTableComboBox(2, 0) = "Conducteurs"

                ' Column 1 holds the target field index as text; it is compared with the Integer i
                ' by implicit conversion, so "2" routes Fournisseurs to ComboBox2.
                sTableComboBox(0, 1) = "0"
                sTableComboBox(1, 1) = "2"
                sTableComboBox(2, 1) = "3"

                ' The SQL || operator builds the display text in column 0; the second column is
                ' the key.
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(1, 0) = "foNom, foNoSeq"
                sChampsComboBox(2, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"

                sChampsComboBox(0, 1) = "0"
                sChampsComboBox(1, 1) = "2"
                sChampsComboBox(2, 1) = "3"

                For i = 0 To NB_ChampsEditable - 1
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & i.ToString Then
                                ComboBox.Items.Clear()
                                For j = 0 To NB_ComboBox - 1
                                    If sChampsComboBox(j, 1) = i Then
                                        sListeRequete = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                        ' Only in add mode are inactive vehicles and drivers left
                                        ' out; in modify mode they stay listed so a stored
                                        ' inactive key still matches an item.
                                        If gActionAutresFraisEnCours = gAjout Then
                                            If sTableComboBox(j, 0) = "Vehicules" Then
                                                sListeRequete = sListeRequete & " WHERE veInactif = 0"
                                            End If
                                            If sTableComboBox(j, 0) = "Conducteurs" Then
                                                sListeRequete = sListeRequete & " WHERE coInactif = 0"
                                            End If
                                        End If
                                        sListeRequete = sListeRequete & AjoutOrderByComboBox(sTableComboBox(j, 0))
                                        Exit For
                                    End If
                                Next
                                ' Item 0 is always "N/D" with key 0, so both a default index of
                                ' "0" and a stored key of 0 show "N/D".
                                ComboBox.Items.Add(New ValueDescriptionPair(0, "N/D"))
                                LectureFBReader(FBReader, sListeRequete, Nothing)
                                While (FBReader.Read())
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While
                                ' Count is at least 1 because of "N/D", so the combo always starts
                                ' on that item.
                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                            End If
                        Next
                    End If

                Next

            End If
            LoadDataFeuille()
        End If

        ' Opened from Frm_Main, the vehicle is fixed: both the vehicle combo and its selection
        ' button are disabled.
        If bProvFrm_Main Then
            ComboBox0.Enabled = False
            btnSelVehicule.Enabled = False
        End If
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(13) is carriage return: pressing Enter saves the form.
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' One handler for fields 4 to 8 and the date picker; sender is late-bound, so any control
    ''' listed here needs a BackColor property.
    ''' </summary>
    Private Sub Txt_Feuille0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille8.Enter, Txt_Feuille7.Enter, Txt_Feuille6.Enter, Txt_Feuille5.Enter, Txt_Feuille4.Enter, DateTimePicker1.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    ''' <summary>
    ''' Restores the normal background set on Enter.
    ''' </summary>
    Private Sub Txt_Feuille0_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille8.Leave, Txt_Feuille7.Leave, Txt_Feuille6.Leave, Txt_Feuille5.Leave, Txt_Feuille4.Leave, DateTimePicker1.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Txt_Feuille4 is passed as the fallback control, along with the field arrays and control
        ' lists.
        SetFocusControle(Me.Txt_Feuille4, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionAutresFraisEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Driver picker. The global is set to 9999999 before the dialog. Afterward, the key left
        ' in gNoConducteurSelEnCours is searched in ComboBox3 (afNoConducteurs); if no item has
        ' that key, the selection is unchanged.
        gNoConducteurSelEnCours = 9999999
        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False
        Frm_Personnel.bSelConducteursSeul = False
        Dim i As Integer
        For i = 0 To ComboBox3.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(CType(ComboBox3.Items(i), ValueDescriptionPair).Value) Then
                ComboBox3.SelectedIndex = i
            End If
        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same sequence as the driver picker, using gNoFournisseurSelEnCours and ComboBox2
        ' (afNoFournisseur).
        gNoFournisseurSelEnCours = 9999999
        Frm_Fournisseurs.bAsFenetreSelection = True
        Frm_Fournisseurs.ShowDialog()
        Frm_Fournisseurs.bAsFenetreSelection = False
        Frm_Fournisseurs.bSelFournStationEssenceSeul = False
        Dim i As Integer
        For i = 0 To ComboBox2.Items.Count - 1
            If gNoFournisseurSelEnCours = CLng(CType(ComboBox2.Items(i), ValueDescriptionPair).Value) Then
                ComboBox2.SelectedIndex = i
            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens the driver add form in add mode while keeping this form's global state. gActionEnCours
    ''' and gNoSeqEnCours are saved, overridden and restored around the dialog; gAnnulation is
    ''' restored at the end whether or not OK was pressed. On OK, ComboBox3 is reloaded with the
    ''' same query as in VisibleChanged, and the driver in gNoConducteurSelEnCours is selected.
    ''' </summary>
    Private Sub btnAjoutConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutConducteur.Click
        Dim i As Integer, sListeRequete As String = ""
        Dim TempActionEnCours As Integer, TempNoSeqEnCours As Long
        Dim TempAnnulation As Boolean
        TempActionEnCours = gActionEnCours
        TempNoSeqEnCours = gNoSeqEnCours
        TempAnnulation = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        bProvFrm_AutresFraisAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_AutresFraisAjoutModif = False
        gActionEnCours = TempActionEnCours
        gNoSeqEnCours = TempNoSeqEnCours
        If gbOKPressed Then
            ComboBox3.Items.Clear()
            sListeRequete = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0)
            If gActionAutresFraisEnCours = gAjout Then sListeRequete = sListeRequete & " WHERE coInactif = 0"
            sListeRequete = sListeRequete & AjoutOrderByComboBox(sTableComboBox(2, 0))
            ComboBox3.Items.Add(New ValueDescriptionPair(0, "N/D"))
            ComboBox3.SelectedIndex = 0
            LectureFBReader(FBReader, sListeRequete, Nothing)
            While (FBReader.Read())
                ' Here the key is converted with CInt before being stored in the pair.
                ComboBox3.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            If ComboBox3.Items.Count > 0 Then ComboBox3.SelectedIndex = 0

            For i = 0 To ComboBox3.Items.Count - 1
                If gNoConducteurSelEnCours = CLng(CType(ComboBox3.Items(i), ValueDescriptionPair).Value) Then
                    ComboBox3.SelectedIndex = i
                End If
            Next

            ' The reader is only closed on this path, after the reload loop.
            FBReader.Close()
        End If
        gAnnulation = TempAnnulation

    End Sub

    ''' <summary>
    ''' Same pattern as the driver button, for suppliers and ComboBox2. The dialog is flagged
    ''' through bProvFrm_PleinsEssenceAjoutModif. The reload is the bare select on Fournisseurs,
    ''' with no inactive filter and no AjoutOrderByComboBox suffix.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer, sListeRequete As String = ""
        Dim TempActionEnCours As Integer, TempNoSeqEnCours As Long
        Dim TempAnnulation As Boolean
        TempActionEnCours = gActionEnCours
        TempNoSeqEnCours = gNoSeqEnCours
        TempAnnulation = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        bProvFrm_PleinsEssenceAjoutModif = True
        Frm_FournisseursAjoutModif.ShowDialog()
        bProvFrm_PleinsEssenceAjoutModif = False
        gActionEnCours = TempActionEnCours
        gNoSeqEnCours = TempNoSeqEnCours
        If gbOKPressed Then
            ComboBox2.Items.Clear()
            sListeRequete = "SELECT " & sChampsComboBox(1, 0) & " FROM " & sTableComboBox(1, 0)
            ComboBox2.Items.Add(New ValueDescriptionPair(0, "N/D"))
            ComboBox2.SelectedIndex = 0
            LectureFBReader(FBReader, sListeRequete, Nothing)
            While (FBReader.Read())
                ComboBox2.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            If ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0

            For i = 0 To ComboBox2.Items.Count - 1
                If gNoFournisseurSelEnCours = CLng(CType(ComboBox2.Items(i), ValueDescriptionPair).Value) Then
                    ComboBox2.SelectedIndex = i
                End If
            Next

            FBReader.Close()
        End If
        gAnnulation = TempAnnulation

    End Sub

    Private Sub btnSelVehicule_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        ' Vehicle picker. The selected key is returned in gNoVehiculeSelEnCours and matched
        ' against ComboBox0; with no match, the selection stays put.
        gNoVehiculeSelEnCours = 9999999
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        Dim i As Integer
        For i = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = i
            End If
        Next
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Closes without writing anything to the database.
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox0.SelectedIndexChanged
        ' Keeps the distance unit label in step with the selected vehicle.
        RefreshLblUnitDist()
    End Sub
End Class
