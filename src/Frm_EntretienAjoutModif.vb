Imports System.Data.OleDb

Public Class Frm_EntretienAjoutModif

    ''' <summary>
    ''' Vehicle key for the record. A caller sets it before an add, and LoadDataFeuille preselects
    ''' the matching ComboBox7 item. Enregistrer overwrites it with the selected vehicle's value,
    ''' then uses it for the refresh calls, the odometer reading and UpdateAlertes.
    ''' </summary>
    Public NoVehiculeEnCours As Integer
    Dim FeuilleAppelante As Frm_Main = New Frm_Main
    ''' <summary>
    ''' Sequence number of the row just inserted. RetQueryINSERTINTO fills it, and Enregistrer then
    ''' uses it to link the price detail line, the odometer reading and the list refresh to the new
    ''' record.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0

    'Ajout/modif d'entretiens
    Public Const NB_ChampsEditable = 8
    ''' <summary>
    ''' These arrays run in parallel, indexed by field position 0 to NB_ChampsEditable - 1. Position
    ''' i is bound to the control whose name ends in i, such as Txt_Feuille3, ComboBox7 or
    ''' DateTimePicker0. The arrays are re-dimensioned and filled each time the form becomes
    ''' visible.
    ''' </summary>
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    Public sValEnCoursChampsEditable() As String
    Public Const NB_ChampsSpeciaux = 0 '--> C'est le nombre de champs qui n'appartiennent pas à la classe en cours (Vehicules), mais qui apparaissent dans le tableau de visualisation de la feuille appelante
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String
    ''' <summary>
    ''' Must equal the number of rows filled into sTableComboBox and sChampsComboBox in
    ''' VisibleChanged, which currently fills three: technicians, suppliers and vehicles.
    ''' </summary>
    Public NB_ComboBox As Integer = 3
    ''' <summary>
    ''' Column 0 holds the source table. Column 1 holds, as text, the field index whose ComboBox
    ''' receives the rows. That text is compared to an Integer index when the lists are filled.
    ''' </summary>
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String
    Public Const NB_GroupeOptions = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String
    ''' <summary>
    ''' The UPDATE statement uses sTable and the INSERT statement uses sTableSeule. Here both name
    ''' the same table.
    ''' </summary>
    Public sTable As String = "Entretiens"
    Public sTableSeule As String = "Entretiens"
    ''' <summary>
    ''' Key column of the table. UPDATE uses it in its WHERE clause, and after an insert MAX of this
    ''' column is read as the new record's number.
    ''' </summary>
    Public sChampsRef As String = "entNoSeq"
    ''' <summary>
    ''' One reader is shared by every query in the form. Each LectureFBReader call reuses it, so a
    ''' reader must be fully consumed before the next query starts.
    ''' </summary>
    Dim FBReader As OleDbDataReader
    Dim FbComm As OleDbCommand = New OleDbCommand

    'variables et fonctions globales qui serviraont pour tous les enregistrements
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
    ''' These are class-level variables used as For Each iterators throughout the form. They do not
    ''' belong to any single method.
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

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        SetFocusControle(Txt_Feuille3, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionEntretienEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    ''' <summary>
    ''' Collects the form's direct child controls into the typed lists, keeping only names that
    ''' match the expected prefixes. It then scans each collected GroupBox for RadioButtons, because
    ''' radio buttons sit inside group boxes and not directly on the form. Each list is cleared
    ''' first, so calling this on every show does not duplicate entries.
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
        ' Only RadioButtons inside a GroupBox already accepted by the loop above are collected. A
        ' radio button placed directly on the form is ignored.
        For Each GroupBox In GroupBoxes '--> Il faut une boucle foreach pour chaque Groupbox, pour faire le foreach des controles contenus dans chaque groupbox
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Puts the form's controls into their starting state. In modification mode it reads one row
    ''' and copies each field into the control named for its index. In add mode it blanks or resets
    ''' every control and preselects the current vehicle. It must run after the ComboBoxes are
    ''' filled, because it selects items by matching their stored values.
    ''' </summary>
    Sub LoadDataFeuille()
        Dim NoSelEnregEnCours As Integer
        Dim i As Integer
        Dim j As Integer
        Dim IsTrouve As Boolean

        ' The record number comes from whichever list form opened this one.
        ' bProvFrm_EntretiensEffectuesListeGlobale selects the global list; otherwise Frm_Main is
        ' used.
        If gActionEntretienEnCours = gModif Then  'modification
            If bProvFrm_EntretiensEffectuesListeGlobale Then
                NoSelEnregEnCours = Frm_EntretiensEffectuesListeGlobale.NoSeqEnCoursEntretien
            Else
                NoSelEnregEnCours = Frm_Main.NoSeqEnCoursEntretien
            End If
            ' The field list passed in is the one built in VisibleChanged. Column i of the reader
            ' therefore corresponds to sChampsEditable(i), which is what the index-based loop
            ' below relies on.
            LectureFBReader(FBReader, RetQuerySelonNoSeq(NoSelEnregEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef))
            ' If no row exists for that number, the method returns before setting anything, so
            ' controls keep whatever the fill step left in them.
            If Not FBReader.Read() Then Exit Sub
            For i = 0 To NB_ChampsEditable - 1 'Attrape les données des controles standards (c'est à dire tous sauf les DataGridView)
                ' When this field matches gChampsAModifier, its control receives focus (and for
                ' text, a full selection) once loaded. For example, if gChampsAModifier is
                ' "entOdometre", index 5 matches and Txt_Feuille5 gets the focus.
                If sChampsEditable(i) = gChampsAModifier Then
                    IsTrouve = True
                Else
                    IsTrouve = False
                End If
                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In CasesTexte ' which is outside the routine  
                        If Txt.Name = "Txt_Feuille" + i.ToString Then
                            ' FormatChampsDBase turns the raw column into text using the field's
                            ' declared type, so "nombre0" and "texte" fields arrive already
                            ' formatted for display.
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i)
                            If IsTrouve Then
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
                        If DateTimePick.Name = "DateTimePicker" + i.ToString Then
                            ' A null date comes back as the literal "NULL". In that case the
                            ' picker shows the current time but is unchecked, so the field reads
                            ' as having no date.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i) = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i)
                                ' A picker is only checked when it displays its check box, so
                                ' pickers without one stay as they are.
                                If DateTimePick.ShowCheckBox = True Then DateTimePick.Checked = True
                            End If
                            Select Case sTypeChampsEditable(i)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    ' Builds the format from the system time pattern with the
                                    ' seconds part removed. For example, "HH:mm:ss" becomes
                                    ' "HH:mm", so only hours and minutes show.
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString(), ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If IsTrouve Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" + i.ToString Then
                            ' The stored value 1 checks the box, and any other integer value
                            ' clears it.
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
                    ' For radio groups, the stored value picks the button suffix. For field 2 with
                    ' value 3, the button named RadioButton2_3 inside GroupBox2 is checked.
                    Dim NbOption As Integer = FBReader.GetValue(i)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" + i.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" + i.ToString + "_" + NbOption.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" + i.ToString Then
                            Try
                                ' The column holds an image file path. Any failure to load it,
                                ' including a missing file, leaves the box empty instead of
                                ' stopping the load.
                                PicBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch ex As Exception
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" + i.ToString Then
                            For j = 0 To ComboBox.Items.Count - 1
                                ' Selects the item whose Value equals the stored key. If none
                                ' matches, the selection set when the list was filled (index 0,
                                ' "N/D") remains.
                                If CInt(FBReader.GetValue(i)) = CInt(DirectCast(ComboBox.Items(j), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = j
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            ' In modification mode the price cannot be edited. It is shown as the total of the
            ' record's detail lines instead.
            Txt_Prix.Enabled = False
            ' Sums quantity times unit cost over detail lines of this record that belong to
            ' neither a breakdown nor a work order, then formats the result as currency. The line
            ' Enregistrer creates on add has quantity 1 and the entered price as unit cost, so a
            ' price of 125.50 reads back as 125.50 here.
            Txt_Prix.Text = String.Format("{0:c}", CDec(RetUneValeurDBase("SUM(deCoutUn * deQte)", "DetailEntretiens", "WHERE deLieAUnePanne = 0 AND deLieAUnWorkOrder = 0 AND deNoEntretien = " & NoSelEnregEnCours.ToString, "DOUBLE")))
        ElseIf gActionEntretienEnCours = gAjout Then 'ajout
            ' Add mode. Every control is reset instead of read from the database.
            For Each Txt In CasesTexte
                If Txt.Name Like "Txt_Feuille*" Then 'initialise toutes les cases de texte (ne fais qu'un blanking)
                    Txt.Text = ""
                End If
            Next
            Dim FormatHeure As String
            For Each DateTimePick In DateTimePicks         'Met toutes les date_timepicker à la date courante !
                ' Pickers whose name contains "_Time" skip the format step, but they still receive
                ' the current time below.
                If DateTimePick.Name Like "DateTimePicker*" And InStr(DateTimePick.Name, "_Time") = 0 Then 'Parce que les controles DateTimePicker _Time sont des controles avec juste l'heure, donc il faut un traitement différent
                    ' "DateTimePicker" is 14 characters, so the text from position 15 is the field
                    ' index. For "DateTimePicker0" this gives "0", which selects
                    ' sTypeChampsEditable(0) = "date" and a short date format.
                    FormatHeure = sTypeChampsEditable(Mid(DateTimePick.Name, 15, 2))
                    Select Case FormatHeure
                        Case "date"
                            DateTimePick.Format = DateTimePickerFormat.Short
                        Case "heure"
                            DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString(), ":ss", "")
                            DateTimePick.Format = DateTimePickerFormat.Custom
                        Case "heure:ss"
                            DateTimePick.Format = DateTimePickerFormat.Time
                    End Select
                End If
                ' This assignment sits outside the name test, so every picker in the list starts
                ' at the current date and time.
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
                    ' "GroupBox" is 8 characters, so position 9 onward is the field index. Button
                    ' _1 of that group becomes the default choice.
                    Dim NbOption As Integer = Mid(GroupBox.Name, 9, 2)
                    For Each RadButt In BoutonsRadio
                        If RadButt.Name = "RadioButton" + NbOption.ToString + "_1" Then
                            RadButt.Checked = True
                        End If
                    Next
                End If
            Next
            ' Preselects the vehicle the caller stored in NoVehiculeEnCours. If no item carries
            ' that key, the selection left by the fill step stays.
            For j = 0 To ComboBox7.Items.Count - 1
                If NoVehiculeEnCours = CInt(DirectCast(ComboBox7.Items(j), ValueDescriptionPair).Value) Then
                    ComboBox7.SelectedIndex = j
                End If
            Next
            ' A new record starts with a zero price, formatted with the current culture's currency
            ' pattern.
            Txt_Prix.Text = String.Format("{0:c}", 0D)
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing anything. Nothing is saved unless Enregistrer runs.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds and runs the INSERT statement from the controls' current values. It then reads the
    ''' largest key in the table into NouvNoSeq. That read must follow the insert, because
    ''' Enregistrer uses NouvNoSeq to attach the detail line and odometer reading to the new row.
    ''' </summary>
    Function RetQueryINSERTINTO() As String
        Dim ValChamps As String
        Dim sValPostAjoutEnregSelonTypeControl As String = ""
        Dim ListeChampsAInserer As String = ""
        ' The values come from RetListeValuesINSERT reading the form's controls in field order.
        ' The column list built below must be in the same order.
        ValChamps = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        ' Special fields are only added to the column list, with a leading comma, when
        ' RetListeChamps returns something for them.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux) <> "" Then
            ListeChampsAInserer = ", " + RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux)
        Else
            ListeChampsAInserer = ""
        End If
        ' The column list comes from sChampsEditable. sValPostAjoutEnregSelonTypeControl is still
        ' empty at this point, so nothing is appended to the values.
        Dim QueryINSERTINTO = "INSERT INTO " + sTableSeule + " (" + RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable) + ListeChampsAInserer + ") VALUES(" & ValChamps & sValPostAjoutEnregSelonTypeControl & ")"
        ExecuteQuery(QueryINSERTINTO)
        LectureFBReader(FBReader, "SELECT MAX(" + sChampsRef + ") FROM " + sTableSeule)
        FBReader.Read()
        ' Takes the new record's number as MAX of the key column, read right after the insert.
        NouvNoSeq = FBReader.GetValue(0)
        Return QueryINSERTINTO
    End Function

    ''' <summary>
    ''' Writes the controls' current values back to the row identified by gNoSeqEntretienEnCours,
    ''' and returns the statement it ran.
    ''' </summary>
    Function RetQueryUPDATE() As String
        Dim sQueryUpdateList As String
        sQueryUpdateList = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        Dim QueryUPDATE = "UPDATE " + sTable + " SET " + sQueryUpdateList + " WHERE " + sChampsRef + " = " & gNoSeqEntretienEnCours.ToString
        ExecuteQuery(QueryUPDATE)
        Return QueryUPDATE
    End Function

    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    ''' <summary>
    ''' Saves the form. It validates the vehicle, then inserts or updates depending on
    ''' gActionEntretienEnCours. It refreshes the calling list, records the odometer reading and
    ''' updates alerts, then closes the form. Both the save button and the Enter key reach it.
    ''' </summary>
    Sub Enregistrer()
        ' The vehicle check is skipped when Frm_Main opened the form. In that case ComboBox7 is
        ' disabled and was preset to the current vehicle.
        If Not (bProvFrm_Main) Then
            If Not isPieceSel(ComboBox7) Then
                MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"))
                ComboBox7.Focus()
                Exit Sub
            End If
        End If

        ' This reads the selected item directly, so ComboBox7 must have a selection at this point.
        NoVehiculeEnCours = DirectCast(ComboBox7.Items(ComboBox7.SelectedIndex), ValueDescriptionPair).Value
        If gActionEntretienEnCours = gAjout Then 'ajout
            RetQueryINSERTINTO()
            ' A price above zero is stored as a single detail line. The record itself has no price
            ' column.
            If CDec(ConvertNombreValide(Txt_Prix.Text)) > 0 Then
                ' The detail line is linked to NouvNoSeq with quantity 1.00, unit cost equal to
                ' the entered price, type 3, and today's date. It has no part and no technician.
                ' Its deLieAUnePanne of 0 puts it in the sum that LoadDataFeuille shows as the
                ' price.
                ExecuteQuery("INSERT INTO DetailEntretiens (deLieAUnePanne, deNoEntretien, deNoPiece, deNoTechnicien, deQte, deCoutUn, deNote, deDescrAutres, dePieceGarantie, deRefGarantie, DEDATEEXPIRATIONGARANTIE, deTypeFrais) VALUES(0, " & NouvNoSeq.ToString & ", 0, 0, 1.00, " & FormatValMoneyDBase(Txt_Prix.Text) & ", '', '', 0, '', " & FormatDateDBase(Today.Date) & ", 3)")
            End If
            ' Only the form that opened this one is refreshed. NouvNoSeq is passed so the new row
            ' can be located there.
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridEntretien(NoVehiculeEnCours, False, , , , , NouvNoSeq)
            ElseIf bProvFrm_EntretiensEffectuesListeGlobale Then
                Frm_EntretiensEffectuesListeGlobale.RefreshDatagridEntretien(False, , , , , NouvNoSeq)
            End If
            ' Records an odometer reading of kind "RE" for the new record. It uses the date in
            ' DateTimePicker0 and the value in Txt_Feuille5, which is field 5, entOdometre.
            UpdateAjoutReleveOdo(gActionEntretienEnCours, "RE", NouvNoSeq, DateTimePicker0.Value, ConvertNombreValide(Txt_Feuille5.Text), NoVehiculeEnCours)
        ElseIf gActionEntretienEnCours = gModif Then 'modif
            ' Modification mode. The price is not written here, because Txt_Prix is disabled and
            ' any existing detail lines are left as they are.
            RetQueryUPDATE()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridEntretien(NoVehiculeEnCours, True)
            ElseIf bProvFrm_EntretiensEffectuesListeGlobale Then
                Frm_EntretiensEffectuesListeGlobale.RefreshDatagridEntretien(False, , , , , Frm_EntretiensEffectuesListeGlobale.NoSeqEnCoursEntretien)
            End If
            ' The reading is keyed by gNoSeqEntretienEnCours, the same number the UPDATE used.
            UpdateAjoutReleveOdo(gActionEntretienEnCours, "RE", gNoSeqEntretienEnCours, DateTimePicker0.Value, ConvertNombreValide(Txt_Feuille5.Text), NoVehiculeEnCours)
        End If
        ' Runs after either branch, using the vehicle just saved.
        UpdateAlertes(NoVehiculeEnCours)
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Sets up the form each time it becomes visible. The steps run in a fixed order: size the
    ''' field tables, collect the controls, describe the fields, fill the ComboBoxes from the
    ''' database, then load data. LoadDataFeuille comes last because it selects ComboBox items that
    ''' must already exist.
    ''' </summary>
    Private Sub Frm_EntretienAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Dim i As Integer
        Dim j As Integer
        Dim SqlQuery As String
        If Me.Visible = True Then
            SqlQuery = ""
            ' The array bounds come from the constants, so the arrays are rebuilt with exactly
            ' NB_ChampsEditable entries on each show.
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)
            ' With NB_ChampsSpeciaux at 0, ReDim with an upper bound of -1 gives zero-length
            ' arrays.
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ' Two columns per list: column 0 for text, column 1 for the target field index.
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)
            '*******Insérez ici le titre du formulaire*******
            Me.Text = ml_string(1582, "Ajout/modification d'entretien")
            ' Must run before the ComboBox loop below, which searches the ComboBoxes list for each
            ' list's control.
            FillListeControles()
            Txt_Feuille3.MaxLength = 250
            Txt_Feuille4.MaxLength = 50
            Txt_Feuille5.MaxLength = 10
            Txt_Feuille6.MaxLength = 500

            'dimensionne tous les tableaux et assigne tous les champs de la table en cours, qui sont editables
            'Dans l'ordre du controle
            sChampsEditable(0) = "entDate" 'Reference : Sub LoadDataFeuille ; Dans Sub RetQueryUPDATE ; Dans Sub RetQueryINSERTINTO ; RetQuerySelonNoSeq qui elle est dans Module1.vb
            sChampsEditable(1) = "entNoTechnicien"
            sChampsEditable(2) = "ENTNOFOURNISSEUR"
            sChampsEditable(3) = "entDescription"
            sChampsEditable(4) = "entNoFacture"
            sChampsEditable(5) = "entOdometre"
            sChampsEditable(6) = "entNote"
            sChampsEditable(7) = "entNoVehicule"

            sTypeChampsEditable(0) = "date" 'Peut prendre les valeurs : texte, nombre0, date, heure, heure:ss
            sTypeChampsEditable(1) = "nombre0"
            sTypeChampsEditable(2) = "nombre0"
            sTypeChampsEditable(3) = "texte"
            sTypeChampsEditable(4) = "texte"
            sTypeChampsEditable(5) = "nombre0"
            sTypeChampsEditable(6) = "texte"
            sTypeChampsEditable(7) = "nombre0"

            sTypeControleChampsEditable(0) = "datetime_picker" 'Peut prendre les valeurs: case_texte, datetime_picker, combobox, case_a_cocher, boite_image, boutons_radio
            sTypeControleChampsEditable(1) = "combobox"
            sTypeControleChampsEditable(2) = "combobox"
            sTypeControleChampsEditable(3) = "case_texte"
            sTypeControleChampsEditable(4) = "case_texte"
            sTypeControleChampsEditable(5) = "case_texte"
            sTypeControleChampsEditable(6) = "case_texte"
            sTypeControleChampsEditable(7) = "combobox"


            If NB_ComboBox > 0 Then
                sTableComboBox(0, 0) = "Conducteurs"
                sTableComboBox(0, 1) = "1"
                ' The select list must return the display text first and the key second, because
                ' the fill loop reads description from column 0 and value from column 1.
                sChampsComboBox(0, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom), coNoSeq"
                sChampsComboBox(0, 1) = "1"

                sTableComboBox(1, 0) = "Fournisseurs"
                sTableComboBox(1, 1) = "2"
                sChampsComboBox(1, 0) = "foNom, foNoSeq"
                sChampsComboBox(1, 1) = "2"

                sTableComboBox(2, 0) = "Vehicules"
                sTableComboBox(2, 1) = "7"
                sChampsComboBox(2, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(2, 1) = "7"

                'Remplit une ComboBox spéciale directement à partir de la BD
                For i = 0 To NB_ChampsEditable - 1
                    ' For each combobox field, the matching configuration row is the one whose
                    ' column 1 equals the field index i. For i = 7 that is row 2, Vehicules.
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" + i.ToString Then
                                ComboBox.Items.Clear()
                                For j = 0 To NB_ComboBox - 1
                                    If sChampsComboBox(j, 1) = i Then
                                        SqlQuery = "SELECT " + sChampsComboBox(j, 0) + " FROM " + sTableComboBox(j, 0)
                                        ' In add mode only active vehicles and active technicians
                                        ' are listed. In modification mode the inactive filter is
                                        ' dropped, so a record that points at an inactive
                                        ' technician or vehicle still finds its item when
                                        ' LoadDataFeuille selects by key. Suppliers are never
                                        ' filtered.
                                        If gActionEntretienEnCours = gAjout Then
                                            If sTableComboBox(j, 0) = "Vehicules" Then
                                                SqlQuery = SqlQuery + " WHERE veInactif = 0"
                                            End If
                                            If sTableComboBox(j, 0) = "Conducteurs" Then
                                                SqlQuery = SqlQuery + " WHERE coInactif = 0 AND coIsTechnicien = 1"
                                            End If
                                        Else
                                            If sTableComboBox(j, 0) = "Conducteurs" Then
                                                SqlQuery = SqlQuery + " WHERE coIsTechnicien = 1"
                                            End If
                                        End If
                                        ' Exit For stops at the first configuration row for this
                                        ' field.
                                        SqlQuery = SqlQuery + AjoutOrderByComboBox(sTableComboBox(j, 0))
                                        Exit For
                                    End If
                                Next
                                ' Every list starts with an "N/D" item of value 0 at index 0. That
                                ' item stays selected when no stored key matches.
                                ComboBox.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
                                LectureFBReader(FBReader, SqlQuery)
                                While FBReader.Read()
                                    ' Column 1 is the key and column 0 the display text, as laid
                                    ' out in sChampsComboBox.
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
            ' Loads or resets the controls now that the lists are filled and the field tables are
            ' set.
            LoadDataFeuille()
        End If

        ' This runs on every visibility change. When Frm_Main is the caller, the vehicle cannot be
        ' changed.
        If bProvFrm_Main = True Then
            ComboBox7.Enabled = False
            btnSelVehicule.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the vehicle selection form as a dialog, then selects the ComboBox7 item whose key
    ''' equals gNoVehiculeSelEnCours. The preset 9999999 is what the comparison sees if the dialog
    ''' leaves the variable untouched; if no item carries it, the selection does not change.
    ''' </summary>
    Private Sub btnSelVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        Dim i As Integer
        gNoVehiculeSelEnCours = 9999999
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        For i = 0 To ComboBox7.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(DirectCast(ComboBox7.Items(i), ValueDescriptionPair).Value) Then
                ComboBox7.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' A carriage return saves the form through the same path as the save button.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If
    End Sub

    Private Sub Frm_EntretienAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Shared highlight for the listed inputs. sender is used late-bound, so the same handler
    ''' serves both the TextBoxes and the DateTimePicker.
    ''' </summary>
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker0.Enter, Txt_Feuille3.Enter, Txt_Feuille6.Enter, Txt_Feuille5.Enter, Txt_Feuille4.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    ''' <summary>
    ''' Restores the background that the Enter handler changed.
    ''' </summary>
    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker0.Leave, Txt_Feuille3.Leave, Txt_Feuille6.Leave, Txt_Feuille5.Leave, Txt_Feuille4.Leave
        sender.backcolor = Color.White
    End Sub

    ''' <summary>
    ''' Shows the distance unit returned for the selected vehicle's key. ComboBox7 must have a
    ''' selection, or the index lookup fails.
    ''' </summary>
    Sub RefreshLblUnitDist()
        Me.Lbl_UnitDist.Text = RetStrLongTypeOdometre(CInt(DirectCast(Me.ComboBox7.Items(Me.ComboBox7.SelectedIndex), ValueDescriptionPair).Value))
    End Sub

    ''' <summary>
    ''' Same pattern as the vehicle picker: open the personnel form in selection mode, then select
    ''' the ComboBox1 item whose key equals gNoConducteurSelEnCours.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        gNoConducteurSelEnCours = 9999999
        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False
        For i = 0 To ComboBox1.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(DirectCast(ComboBox1.Items(i), ValueDescriptionPair).Value) Then
                ComboBox1.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Supplier picker. It selects the ComboBox2 item matching gNoFournisseurSelEnCours after the
    ''' selection dialog closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        gNoFournisseurSelEnCours = 9999999
        Frm_Fournisseurs.bAsFenetreSelection = True
        Frm_Fournisseurs.ShowDialog()
        Frm_Fournisseurs.bAsFenetreSelection = False
        For i = 0 To ComboBox2.Items.Count - 1
            If gNoFournisseurSelEnCours = CLng(DirectCast(ComboBox2.Items(i), ValueDescriptionPair).Value) Then
                ComboBox2.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the personnel entry form in add mode while this form stays open. It saves the shared
    ''' globals first and restores them afterwards, so the entry form's use of gActionEnCours and
    ''' gNoSeqEnCours does not change this form's state. On OK it reloads the technician list and
    ''' selects gNoConducteurSelEnCours.
    ''' </summary>
    Private Sub btnAjoutConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutConducteur.Click  'Permet d'ajouter un conducteur pendant l'ajout d'entretien
        Dim i As Integer
        Dim NoVehiculeSauv As Long
        Dim ActionSauv As Integer
        Dim AnnulationSauv As Boolean
        Dim SqlQuery As String = ""

        ActionSauv = gActionEnCours
        NoVehiculeSauv = gNoSeqEnCours
        AnnulationSauv = gAnnulation

        ' The entry form reads these globals. Zero and gAjout start a blank new entry.
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        bProvFrm_VehiculesAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = ActionSauv
        gNoSeqEnCours = NoVehiculeSauv

        ' The list is rebuilt only when the entry form was confirmed. It uses the same
        ' mode-dependent filter as VisibleChanged, so the list looks the same as on first fill
        ' plus the new person.
        If gbOKPressed Then
            ComboBox1.Items.Clear()
            SqlQuery = "SELECT " + sChampsComboBox(0, 0) + " FROM " + sTableComboBox(0, 0)
            If gActionEntretienEnCours = gAjout Then
                SqlQuery = SqlQuery + " WHERE coInactif = 0 AND coIsTechnicien = 1"
            Else
                SqlQuery = SqlQuery + " WHERE coIsTechnicien = 1"
            End If
            SqlQuery = SqlQuery + AjoutOrderByComboBox(sTableComboBox(0, 0))
            ComboBox1.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
            LectureFBReader(FBReader, SqlQuery)
            While FBReader.Read()
                ComboBox1.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.SelectedIndex = 0
            End If
            ' Runs after index 0 is preselected, so "N/D" remains selected when no row matches
            ' gNoConducteurSelEnCours.
            For i = 0 To ComboBox1.Items.Count - 1
                If gNoConducteurSelEnCours = CLng(DirectCast(ComboBox1.Items(i), ValueDescriptionPair).Value) Then
                    ComboBox1.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        ' gAnnulation is restored whether or not OK was pressed.
        gAnnulation = AnnulationSauv
    End Sub

    ''' <summary>
    ''' Adds a supplier through the supplier entry form, using the same save and restore of globals
    ''' as btnAjoutConducteur_Click, then reloads ComboBox2 and selects gNoFournisseurSelEnCours.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click  'Permet d'ajouter fournisseur pendant ajout d'entretien
        Dim i As Integer
        Dim NoVehiculeSauv As Long
        Dim ActionSauv As Integer
        Dim AnnulationSauv As Boolean
        Dim SqlQuery As String = ""

        ActionSauv = gActionEnCours
        NoVehiculeSauv = gNoSeqEnCours
        AnnulationSauv = gAnnulation

        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        bProvFrm_VehiculesAjoutModif = True
        Frm_FournisseursAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = ActionSauv
        gNoSeqEnCours = NoVehiculeSauv

        If gbOKPressed Then
            ComboBox2.Items.Clear()
            ' This reload uses the bare select list with no ORDER BY clause.
            SqlQuery = "SELECT " + sChampsComboBox(1, 0) + " FROM " + sTableComboBox(1, 0)
            LectureFBReader(FBReader, SqlQuery)
            While FBReader.Read()
                ComboBox2.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            ' Here "N/D" is added after the rows, so index 0 is the first supplier returned when
            ' any exist. Selecting index 0 therefore picks that supplier unless the loop below
            ' finds gNoFournisseurSelEnCours.
            ComboBox2.Items.Add(New ValueDescriptionPair(0, "N/D"))
            If ComboBox2.Items.Count > 0 Then
                ComboBox2.SelectedIndex = 0
            End If
            For i = 0 To ComboBox2.Items.Count - 1
                If gNoFournisseurSelEnCours = CLng(DirectCast(ComboBox2.Items(i), ValueDescriptionPair).Value) Then
                    ComboBox2.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = AnnulationSauv
    End Sub

    ''' <summary>
    ''' Keeps the distance unit label in step with the vehicle selected in ComboBox7.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        RefreshLblUnitDist()
    End Sub
End Class
