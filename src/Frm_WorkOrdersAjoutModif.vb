''' <summary>
''' Dialog form that adds or edits one WorkOrders row. When it becomes visible it defines eleven
''' editable fields in parallel arrays indexed 0 to 10, gathers its controls by name prefix, fills
''' the four lookup combo boxes from the Vehicules, Conducteurs and Fournisseurs tables, and then
''' calls LoadDataFeuille to read the row or reset the controls. Each field J is bound to the
''' control whose name ends in J (Txt_FeuilleJ, DateTimePickerJ, ChkBoxJ, ComboBoxJ, or GroupBoxJ
''' holding RadioButtonJ_value), and the same J selects column J of the reader. The global
''' gActionWorkOrdersEnCours picks the gAjout or gModif path both when loading and in Enregistrer,
''' and the bProvFrm_Main and bProvFrm_WorkOrdersListeGlobale flags decide which calling grid is
''' refreshed after saving. Side buttons open selection or add dialogs whose chosen key comes back
''' through globals and is matched against the combo items.
''' </summary>
Public Class Frm_WorkOrdersAjoutModif

    Private NbreHeureCalculEnCours As Double    'Ajouté le 20 août 2007
    ''' <summary>
    ''' Vehicle key for the work order. In add mode it preselects ComboBox0, and on save it is
    ''' passed to the grid refresh, the odometer update and UpdateAlertes. When the form was opened
    ''' from the global list, it is overwritten from the ComboBox0 selection before those calls.
    ''' </summary>
    Public NoVehiculeEnCours As Integer
    Private FeuilleAppelante As New Frm_Main
    ''' <summary>
    ''' Key of the row just inserted, set by RetQueryINSERTINTO from MAX(woNoSeq). Enregistrer reads
    ''' it only after that call.
    ''' </summary>
    Private NouvNoSeq As Integer = 0

    'Constantes, variables et tableaux pour les champs standards de saisie:
    Public Const NB_ChampsEditable As Integer = 11
    ''' <summary>
    ''' Parallel arrays sized to NB_ChampsEditable on each show. Entry J of each array describes the
    ''' same field, so all five must keep the same order as the control name suffixes.
    ''' </summary>
    Public sChampsEditable(), sTitreChampsEditable() As String
    Public sTypeChampsEditable(), sTypeControleChampsEditable() As String
    ''' <summary>
    ''' Sized on each show and passed as is to the INSERT and UPDATE value-list helpers.
    ''' </summary>
    Public sValEnCoursChampsEditable() As String

    'Constantes, variables et tableaux pour les champs spéciaux:
    Public Const NB_ChampsSpeciaux As Integer = 0
    ''' <summary>
    ''' With NB_ChampsSpeciaux at 0, the ReDim to an upper bound of -1 leaves these arrays empty,
    ''' and RetQueryINSERTINTO then adds no extra columns.
    ''' </summary>
    Public sNomChampsSpeciaux(), sValChampsSpeciaux(), sTypeChampsSpeciaux() As String

    'Constantes, variables et tableaux pour les listes déroulantes:
    Public NB_ComboBox As Integer = 4
    Public sTableComboBox(,), sChampsComboBox(,) As String

    'Constantes, variables et tableaux pour les groupes d'options:
    Public Const NB_GroupeOptions As Integer = 0

    'Constantes, variables et tableaux pour les boutons d'options:
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,), sListeGroupeOptions(,) As String

    'Variables ajoutées le 23 octobre 2007:
    Public sTable As String = "WorkOrders"
    Public sTableSeule As String = "WorkOrders"
    ''' <summary>
    ''' Key column used in the WHERE clause of the UPDATE and in the MAX query that recovers the new
    ''' key after an INSERT.
    ''' </summary>
    Public sChampsRef As String = "woNoSeq"

    ''' <summary>
    ''' One reader shared by row loading, combo filling and new-key lookup. Each use replaces it
    ''' through LectureFBReader before reading.
    ''' </summary>
    Private FBReader As OleDb.OleDbDataReader
    Private FbComm As New OleDb.OleDbCommand

    'Déclaration d'objets génériques:
    Public CasesTexte As New List(Of TextBox) 'Utilisé pour regrouper les cases texte de la feuille
    Public CasesACocher As New List(Of CheckBox) 'Utilisé pour regrouper les cases à cocher de la feuille
    Public BoitesImage As New List(Of PictureBox) 'Utilisé pour regrouper les boîtes image de la feuille
    Public DateTimePicks As New List(Of DateTimePicker) 'Utilisé pour regrouper les contrôles de date et d'heure de la feuille
    Public BoutonsRadio As New List(Of RadioButton) 'Utilisé pour regrouper les boutons radio de la feuille
    Public GroupBoxes As New List(Of GroupBox) 'Utilisé pour regrouper les cadres d'option de la feuille 
    Public GroupBoxes2 As New List(Of GroupBox) 'La somme des points reçus dans chaque critère
    Public GroupBoxes3 As New List(Of GroupBox) 'Le total des points possibles dans chaque critère
    Public ComboBoxes As New List(Of ComboBox) 'Utilisé pour regrouper les listes déroulantes de la feuille

    'Déclaration des variables individuels pour lesquels les types par défaut sont spécifiés
    Private Ctl As Control

    'Déclaration de variables individuels pour lesquels un type spécifique est requis:
    Private Txt As TextBox
    Private Chk As CheckBox
    Private PicBox As PictureBox
    Private DateTimePick As DateTimePicker
    Private RadButt As RadioButton
    Private GroupBox As GroupBox
    Private GroupBox2 As GroupBox
    Private ComboBox As ComboBox

    'Variables conservées pour un bon fonctionnement temporaire du code (actuellement, cette feuille fonctionne
    'en mode autonome, donc ces variables ne doivent plus être utilisées):
    Private ListeCasesTexte As New List(Of TextBox)

    Public Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez du code d'initialisation après l'appel InitializeComponent().
    End Sub

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Runs on every activation, for example after a modal child dialog closes, not only on the
        ' first show. The focus target depends on the current action mode.
        SetFocusControle(Txt_Feuille6, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionWorkOrdersEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    ''' <summary>
    ''' Clears the lists first so that repeated shows do not add duplicates. A control is kept only
    ''' if both its type and its name prefix match.
    ''' </summary>
    Public Sub FillListeControles()

        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        ' Only direct children of the form are scanned, so a matching control placed inside any
        ' other container is not collected by this loop.
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(DirectCast(Ctl, TextBox))
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(DirectCast(Ctl, CheckBox))
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
                BoitesImage.Add(DirectCast(Ctl, PictureBox))
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(DirectCast(Ctl, DateTimePicker))
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(DirectCast(Ctl, GroupBox))
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(DirectCast(Ctl, ComboBox))
            End If
        Next

        ' Radio buttons live inside the group boxes, so a second pass over the already collected
        ' GroupBoxes is needed to find them. The GroupBox pass must run first.
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(DirectCast(Ctl, RadioButton))
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' In gModif it reads the current row and pushes column J into the control for field J. In
    ''' gAjout it resets every control to its default. The combo boxes must already be filled,
    ''' because selection is done by matching item values.
    ''' </summary>
    Public Sub LoadDataFeuille()

        Dim J As Integer
        Dim bEstChampsModif As Boolean
        Dim i As Integer
        Dim iVal As Integer

        ' This box is made read-only because, in add mode, its value is generated below from the
        ' highest existing woCounterReference.
        If gCust_calvolor = "1" Then
            Txt_Feuille7.Enabled = False
        End If

        If gActionWorkOrdersEnCours = gModif Then 'Modifier
            ' The key of the row to edit comes from whichever form opened this one.
            If bProvFrm_WorkOrdersListeGlobale Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_WorkOrdersListeGlobale.NoSeqEnCoursWorkOrder, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            Else
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursWorkOrders, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            End If

            ' With no matching row the method stops, leaving the controls as the combo fill and
            ' designer set them.
            If Not FBReader.Read() Then Exit Sub
            ' Column J of the reader is read for field J, which relies on the query listing its
            ' columns in sChampsEditable order.
            For J = 0 To NB_ChampsEditable - 1
                ' The field named in gChampsAModifier gets focus (and, for text, full selection)
                ' so that editing starts there.
                If sChampsEditable(J) = gChampsAModifier Then
                    bEstChampsModif = True
                Else
                    bEstChampsModif = False
                End If

                If sTypeControleChampsEditable(J) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & J.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(J), FBReader, J, "")
                            If bEstChampsModif Then
                                ' Selecting the whole text makes the first keystroke replace the
                                ' old value.
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                If sTypeControleChampsEditable(J) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        ' Both DateTimePickerJ and DateTimePickerJ_Time match, so a separate date
                        ' picker and time picker for the same field both receive the value.
                        If DateTimePick.Name = "DateTimePicker" & J.ToString Or DateTimePick.Name = "DateTimePicker" & J.ToString & "_Time" Then
                            ' The string "NULL" returned by FormatChampsDBase means no value. The
                            ' picker then shows the current time but is unchecked, which marks the
                            ' field as empty when its checkbox is shown.
                            If FormatChampsDBase(sTypeChampsEditable(J), FBReader, J, "") = "NULL" Then
                                DateTimePick.Value = System.DateTime.Now.ToString()
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = CDate(FormatChampsDBase(sTypeChampsEditable(J), FBReader, J, ""))
                                ' Pickers without a checkbox are left alone, since Checked only
                                ' matters when ShowCheckBox is on.
                                If DateTimePick.ShowCheckBox Then
                                    DateTimePick.Checked = True
                                End If
                            End If

                            ' The display format follows the field type. "heure" takes the locale
                            ' time pattern with ":ss" removed, so "HH:mm:ss" becomes "HH:mm".
                            ' "heure:ss" uses the standard time format, which includes seconds.
                            Select Case sTypeChampsEditable(J)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select

                            If bEstChampsModif Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Ajouté le 31 mai 2008:
                If sTypeControleChampsEditable(J) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & J.ToString Then
                            ' Only a stored value of 1 checks the box. Every other number unchecks
                            ' it.
                            If CInt(FBReader.GetValue(J)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' The stored integer picks the button by name. For example, field 10 holding 2
                ' checks RadioButton10_2 inside GroupBox10. A value with no matching button
                ' changes nothing in that group.
                If sTypeControleChampsEditable(J) Like "boutons_radio*" Then
                    'Utilisation de la valeur stockée dans la bdd pour déterminer la valeur du bouton radio:
                    iVal = CInt(FBReader.GetValue(J))

                    'Utilisation du nom du groupe d'options pour sélectionner la valeur:
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & J.ToString Then
                            For Each RadButt In BoutonsRadio
                                'Situation pour laquelle deux boutons radio ne sont pas sélectionnés simultanément:
                                If RadButt.Name = "RadioButton" & J.ToString & "_" & iVal.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If

                ' The column holds an image file path. If loading it fails for any reason, the box
                ' is cleared instead.
                If sTypeControleChampsEditable(J) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & J.ToString Then
                            Try
                                PicBox.Image = Image.FromFile(FBReader.GetString(J))
                                Exit For
                            Catch
                                PicBox.Image = Nothing
                                Exit For
                            End Try
                        End If
                    Next
                End If

                ' Selects the item whose key equals the stored number. For example, a stored 0
                ' matches the N/D item added first during the fill. If no key matches, the
                ' selection stays where the fill left it (index 0).
                If sTypeControleChampsEditable(J) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & J.ToString Then
                            For i = 0 To ComboBox.Items.Count - 1
                                If CInt(FBReader.GetValue(J)) = CInt(CType(ComboBox.Items(i), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = i
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Next

        ElseIf gActionWorkOrdersEnCours = gAjout Then

            ' Add mode: every collected control is reset to an empty or default state.
            For Each Txt In CasesTexte
                If Txt.Name Like "Txt_Feuille*" Then
                    Txt.Text = ""
                End If
            Next
            For Each DateTimePick In DateTimePicks
                'Condition qui assure qu'on ne fait pas qu'un contrôle avec le même No puisque deux sont DateTimePicker et DateTimePicker_Time:
                If DateTimePick.Name Like "DateTimePicker*" And InStr(DateTimePick.Name, "_Time") = 0 Then
                    Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                        Case "date"
                            DateTimePick.Format = DateTimePickerFormat.Short
                        Case "heure"
                            DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                            DateTimePick.Format = DateTimePickerFormat.Custom
                        Case "heure:ss"
                            DateTimePick.Format = DateTimePickerFormat.Time
                    End Select
                End If
                ' Every picker, including the "_Time" ones, starts at the current date and time.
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
                    ' Reads the field index after the 8-letter prefix, so "GroupBox10" gives 10,
                    ' and the group defaults to its RadioButton10_1 option.
                    iVal = CInt(Mid(GroupBox.Name, 9, 2))
                    For Each RadButt In BoutonsRadio
                        If RadButt.Name = "RadioButton" & iVal.ToString & "_1" Then
                            RadButt.Checked = True
                        End If
                    Next
                End If
            Next

            ' Preselects the vehicle passed in by the caller. If it is not in the active-vehicle
            ' list, the N/D item stays selected.
            For i = 0 To ComboBox0.Items.Count - 1
                If NoVehiculeEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                    ComboBox0.SelectedIndex = i
                End If
            Next

            If gCust_calvolor = "1" Then
                ' An empty or "0" maximum starts the sequence at 7. Otherwise the next value is
                ' the maximum plus one: for example, a maximum of 41 gives "42". The value is
                ' shown as text and saved with the other fields.
                If RetUneValeurDBase("MAX(woCounterReference)", "WorkOrders", "", "String", False) = "" Or RetUneValeurDBase("MAX(woCounterReference)", "WorkOrders", "", "String", False) = "0" Then
                    Txt_Feuille7.Text = "7"
                Else
                    Txt_Feuille7.Text = CStr(CInt(RetUneValeurDBase("MAX(woCounterReference)", "WorkOrders", "", "String", False)) + 1)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Closes without writing anything, leaving the database and the calling grids untouched.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds "INSERT INTO WorkOrders (columns) VALUES(values)" from the field arrays, runs it, and
    ''' then stores the largest woNoSeq in NouvNoSeq as the new row's key. The returned query text
    ''' is not used by Enregistrer.
    ''' </summary>
    Public Function RetQueryINSERTINTO() As String

        Dim sChaine, sQuery, sListeValsAInserer, sSuite As String

        sSuite = ""
        sChaine = ""

        sListeValsAInserer = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        ' Extra columns are appended with a leading comma only when the special-field list is
        ' non-empty, so the column list never starts or ends with a stray comma.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sChaine = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sChaine = ""
        End If

        sQuery = "INSERT INTO " + sTableSeule + " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sChaine & ") VALUES(" & sListeValsAInserer & sSuite & ")"

        ExecuteQuery(sQuery)

        ' The new key is taken as the highest woNoSeq in the table right after the insert.
        LectureFBReader(FBReader, "SELECT MAX(" + sChampsRef + ") FROM " + sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = CInt(FBReader.GetValue(0))

        Return sQuery
    End Function

    ''' <summary>
    ''' Builds and runs "UPDATE WorkOrders SET ... WHERE woNoSeq = key". The key comes from
    ''' gNoSeqWorkOrdersEnCours, not from the key used to load the row, so the caller must set both
    ''' to the same work order.
    ''' </summary>
    Public Function RetQueryUPDATE() As String

        'Conserver au besoin:
        Dim sSectionSET, sQuery As String

        sSectionSET = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        sQuery = "UPDATE " + sTable + " SET " + sSectionSET + " WHERE " + sChampsRef + " = " + gNoSeqWorkOrdersEnCours.ToString

        ExecuteQuery(sQuery)

        Return sQuery

    End Function

    Public Sub btnEnregistrer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    ''' <summary>
    ''' Validates the vehicle, writes the row, refreshes the grid of the calling form, records the
    ''' odometer reading, recomputes alerts and closes. The same path runs from the save button and
    ''' from the Enter key.
    ''' </summary>
    Public Sub Enregistrer()

        ' The vehicle check is skipped when opened from the main form, because ComboBox0 is then
        ' locked to NoVehiculeEnCours.
        If Not bProvFrm_Main Then
            If Not isPieceSel(ComboBox0) Then
                MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"))
                ComboBox0.Focus()
                Exit Sub
            End If
        End If

        If gActionWorkOrdersEnCours = gAjout Then 'Ajout

            RetQueryINSERTINTO()
            'Ajouté le 1er septembre 2008:
            If bProvFrm_Main Then
                ' The new key is passed to the refresh call so the calling grid receives the row
                ' just added.
                Frm_Main.RefreshDatagridWorkOrders(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            ElseIf bProvFrm_WorkOrdersListeGlobale Then
                Frm_WorkOrdersListeGlobale.RefreshDatagridWorkOrder(False, False, False, False, 0, NouvNoSeq)
                ' From the global list the vehicle may be changed in ComboBox0, so the chosen key
                ' replaces NoVehiculeEnCours before the odometer and alert updates use it.
                NoVehiculeEnCours = CLng(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value)
            End If

            'Ajouté le 15 septembre 2008:
            UpdateAjoutReleveOdo(gActionWorkOrdersEnCours, "WO", NouvNoSeq, DateTimePicker1.Value, CLng(FormatValMoneyDBase(Txt_Feuille8.Text)), NoVehiculeEnCours)
        ElseIf gActionWorkOrdersEnCours = gModif Then 'Modifier

            RetQueryUPDATE()
            'Ajouté le 1er septembre 2008:
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridWorkOrders(NoVehiculeEnCours, True, False, False, False, 0, 0)
            ElseIf bProvFrm_WorkOrdersListeGlobale Then
                ' Refreshes the global list using the key of the edited row.
                Frm_WorkOrdersListeGlobale.RefreshDatagridWorkOrder(False, False, False, False, 0, CInt(gNoSeqWorkOrdersEnCours))
                NoVehiculeEnCours = CLng(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value)
            End If

            'Ajouté le 15 septembre 2008:
            UpdateAjoutReleveOdo(gActionWorkOrdersEnCours, "WO", gNoSeqWorkOrdersEnCours, DateTimePicker1.Value, CLng(FormatValMoneyDBase(Txt_Feuille8.Text)), NoVehiculeEnCours)

        End If

        'Ajouté le 21 janvier 2009:
        UpdateAlertes(NoVehiculeEnCours, 0L, True, False, False)

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' One handler for several controls. Entering a control highlights it, and the Leave handler
    ''' below restores white. sender is used late-bound.
    ''' </summary>
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Feuille6.Enter, Txt_Feuille7.Enter, Txt_Feuille8.Enter, Txt_Feuille9.Enter, DateTimePicker1.Enter, DateTimePicker3.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Feuille6.Leave, Txt_Feuille7.Leave, Txt_Feuille8.Leave, Txt_Feuille9.Leave, DateTimePicker1.Leave, DateTimePicker3.Leave
        sender.backcolor = Color.White
    End Sub

    ''' <summary>
    ''' Fires on both show and hide. Setup runs only when the form becomes visible, in a fixed
    ''' order: size the arrays, collect the controls, define the fields, fill the combos, set the
    ''' unit label, then LoadDataFeuille, which depends on all the earlier steps.
    ''' </summary>
    Private Sub Frm_WorkOrdersAjoutModif_VisibleChanged(ByVal sender As Object, ByVal ev As EventArgs) Handles Me.VisibleChanged

        Dim sText As String
        Dim J, I As Integer

        If Me.Visible = True Then

            sText = ""

            ' ReDim without Preserve discards the previous contents, so each show starts from
            ' fresh definitions.
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            ' An upper bound of NB_ChampsSpeciaux - 1 = -1 produces zero-length arrays rather than
            ' an error.
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            Me.Text = MLString.ml_string(2978, "Ajout/modification d'ordre de travail")

            'Procédure qui remplit les listes des objets:
            FillListeControles()

            ' Text length limits for fields 6 to 9.
            Txt_Feuille6.MaxLength = 250
            Txt_Feuille7.MaxLength = 50
            Txt_Feuille8.MaxLength = 10
            Txt_Feuille9.MaxLength = 500

            ' The order of these column names sets both the column order of the generated queries
            ' and the J suffix of each bound control.
            sChampsEditable(0) = "woNoVehicule"
            sChampsEditable(1) = "woDateDemande"
            sChampsEditable(2) = "woDemandePar"
            sChampsEditable(3) = "woDateDue"
            sChampsEditable(4) = "woNoTechnicien"
            sChampsEditable(5) = "woNoFournisseur"
            sChampsEditable(6) = "woDescription"
            sChampsEditable(7) = "woNoReference"
            sChampsEditable(8) = "woOdometre"
            sChampsEditable(9) = "woNote"
            sChampsEditable(10) = "woEtat"

            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "date"
            sTypeChampsEditable(2) = "nombre0"
            sTypeChampsEditable(3) = "date"
            sTypeChampsEditable(4) = "nombre0"
            sTypeChampsEditable(5) = "nombre0"
            sTypeChampsEditable(6) = "texte"
            sTypeChampsEditable(7) = "texte"
            sTypeChampsEditable(8) = "nombre0"
            sTypeChampsEditable(9) = "texte"
            ' Field 10 is the only radio-group field. Its stored integer selects RadioButton10_n.
            sTypeChampsEditable(10) = "options3"

            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "datetime_picker"
            sTypeControleChampsEditable(2) = "combobox"
            sTypeControleChampsEditable(3) = "datetime_picker"
            sTypeControleChampsEditable(4) = "combobox"
            sTypeControleChampsEditable(5) = "combobox"
            sTypeControleChampsEditable(6) = "case_texte"
            sTypeControleChampsEditable(7) = "case_texte"
            sTypeControleChampsEditable(8) = "case_texte"
            sTypeControleChampsEditable(9) = "case_texte"
            sTypeControleChampsEditable(10) = "boutons_radio3"

            If NB_ComboBox > 0 Then
                sTableComboBox(0, 0) = "Vehicules"
                sTableComboBox(0, 1) = "0"
                ' The first selected column is the display text built with ||, and the second is
                ' the key. The fill loop reads them as GetString(0) and GetValue(1).
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(0, 1) = "0"

                sTableComboBox(1, 0) = "Conducteurs"
                sTableComboBox(1, 1) = "2"
                sChampsComboBox(1, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom), coNoSeq"
                sChampsComboBox(1, 1) = "2"

                sTableComboBox(2, 0) = "Conducteurs"
                sTableComboBox(2, 1) = "4"
                sChampsComboBox(2, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom), coNoSeq"
                sChampsComboBox(2, 1) = "4"

                sTableComboBox(3, 0) = "Fournisseurs"
                sTableComboBox(3, 1) = "5"
                sChampsComboBox(3, 0) = "foNom, foNoSeq"
                sChampsComboBox(3, 1) = "5"

                ' For each combo field J, the loop finds ComboBoxJ, looks up the configuration row
                ' whose column 1 equals J, and builds its SELECT.
                For J = 0 To NB_ChampsEditable - 1
                    If sTypeControleChampsEditable(J) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & J.ToString Then
                                ComboBox.Items.Clear()
                                For I = 0 To NB_ComboBox - 1
                                    If CDbl(sChampsComboBox(I, 1)) = J Then
                                        sText = "SELECT " & sChampsComboBox(I, 0) & " FROM " & sTableComboBox(I, 0)

                                        ' Vehicules and Conducteurs rows are limited to active
                                        ' records. Fournisseurs gets no WHERE clause.
                                        If sTableComboBox(I, 0) = "Vehicules" Then
                                            sText = sText & " WHERE veInactif = 0"
                                        End If

                                        If sTableComboBox(I, 0) = "Conducteurs" Then
                                            sText = sText & " WHERE coInactif = 0"
                                        End If

                                        ' The AND relies on the Conducteurs WHERE added just
                                        ' above. For field 4 the result is "SELECT ... FROM
                                        ' Conducteurs WHERE coInactif = 0 AND coIsTechnicien = 1"
                                        ' followed by the ordering clause.
                                        If sTableComboBox(I, 1) = "4" Then
                                            sText = sText & " AND coIsTechnicien = 1"
                                        End If

                                        sText = sText & AjoutOrderByComboBox(sTableComboBox(I, 0))
                                        Exit For
                                    End If
                                Next
                                ' N/D with key 0 is inserted first, so index 0 means no selection
                                ' and a stored 0 maps back to it.
                                ComboBox.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))
                                LectureFBReader(FBReader, sText, Nothing)
                                While FBReader.Read
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While

                                ' Always true here because N/D was just added, so each combo
                                ' starts on N/D.
                                If ComboBox.Items.Count > 0 Then
                                    ComboBox.SelectedIndex = 0
                                End If

                            End If
                        Next
                    End If
                Next
            End If

            ' The unit label is first set from the vehicle passed in. Later selection changes use
            ' RefreshLblUnitDist instead.
            Lbl_UnitDist.Text = RetStrTypeOdometre(NoVehiculeEnCours)

            LoadDataFeuille()

        End If

        ' Runs on hide as well as on show. When opened from the main form, the vehicle cannot be
        ' changed.
        If bProvFrm_Main Then
            ComboBox0.Enabled = False
            btnSelVehicule.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Reads the key of the selected vehicle. It also runs for every programmatic selection change
    ''' during filling and loading.
    ''' </summary>
    Public Sub RefreshLblUnitDist()
        Lbl_UnitDist.Text = RetStrLongTypeOdometre(CInt(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value))
    End Sub

    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox0.SelectedIndexChanged
        RefreshLblUnitDist()
    End Sub

    Private Sub btnSelVehicule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelVehicule.Click

        Dim i As Integer

        ' The key is reset to 9999999 before the dialog. If the dialog leaves that value
        ' unchanged, no item matches and the current selection is kept.
        gNoVehiculeSelEnCours = 9999999

        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False

        For i = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = i
            End If
        Next

    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Pressing Enter anywhere the form receives the key saves, the same as the save button.
        If e.KeyChar = ControlChars.Cr Then
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' Opens the supplier add form in add mode, then, if it reports OK, reloads ComboBox5 and
    ''' selects gNoFournisseurSelEnCours. The global action, key and cancel flag are saved before
    ''' the dialog and restored after, because the child form reuses them.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click

        Dim sQuery As String = ""
        Dim ConstReader As OleDb.OleDbDataReader = Nothing
        Dim i As Integer
        Dim strTemp As Integer
        Dim AnnulationTemp As Boolean
        Dim NoSeqEnCoursTemp As Long

        strTemp = gActionEnCours
        NoSeqEnCoursTemp = gNoSeqEnCours
        AnnulationTemp = gAnnulation
        ' The child form reads these globals to start a new, empty record.
        gNoSeqEnCours = 0 'Valeur ajoutée le 3 janvier 2007
        gActionEnCours = gAjout 'Valeur ajoutée le 3 janvier 2007
        bProvFrm_VehiculesAjoutModif = True
        Frm_FournisseursAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = strTemp
        gNoSeqEnCours = NoSeqEnCoursTemp

        If gbOKPressed Then

            ComboBox5.Items.Clear()
            ' The reload uses configuration row 3 (Fournisseurs) without an ordering clause.
            sQuery = "SELECT " & sChampsComboBox(3, 0) & " FROM " & sTableComboBox(3, 0)
            LectureFBReader(ConstReader, sQuery, Nothing)
            While ConstReader.Read
                ComboBox5.Items.Add(New ValueDescriptionPair(CInt(ConstReader.GetValue(1)), ConstReader.GetString(0)))
            End While
            ' N/D is appended after the supplier rows here, so the default index 0 picks the first
            ' listed supplier until the loop below finds gNoFournisseurSelEnCours.
            ComboBox5.Items.Add(New ValueDescriptionPair(0, "N/D"))
            If ComboBox5.Items.Count > 0 Then
                ComboBox5.SelectedIndex = 0
            End If

            For i = 0 To ComboBox5.Items.Count - 1
                ' Compares the global key to each item's Value. The last match wins, and no match
                ' leaves the default selection.
                If gNoFournisseurSelEnCours = CType(ComboBox5.Items(i), ValueDescriptionPair).Value Then
                    ComboBox5.SelectedIndex = i
                End If
            Next
            ConstReader.Close()
        End If

        gAnnulation = AnnulationTemp

    End Sub

    ''' <summary>
    ''' Opens the supplier list as a selection window and selects the returned key in ComboBox5. The
    ''' 9999999 reset keeps the current choice if nothing comes back.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click

        Dim i As Integer

        gNoFournisseurSelEnCours = 9999999

        Frm_Fournisseurs.bAsFenetreSelection = True
        Frm_Fournisseurs.ShowDialog()
        Frm_Fournisseurs.bAsFenetreSelection = False

        For i = 0 To ComboBox5.Items.Count - 1
            If gNoFournisseurSelEnCours = CType(ComboBox5.Items(i), ValueDescriptionPair).Value Then
                ComboBox5.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Picks a person for ComboBox4 (the technician field). bProvFrm_WorkOrdersAjoutModif2 tells
    ''' the personnel list which combo is asking, while Button4 sets bProvFrm_WorkOrdersAjoutModif
    ''' for ComboBox2.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        Dim i As Integer

        gNoConducteurSelEnCours = 9999999

        bProvFrm_WorkOrdersAjoutModif2 = True
        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False
        bProvFrm_WorkOrdersAjoutModif2 = False

        For i = 0 To ComboBox4.Items.Count - 1
            If gNoConducteurSelEnCours = CType(ComboBox4.Items(i), ValueDescriptionPair).Value Then
                ComboBox4.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a person, then reloads ComboBox4 with the same active-technician filter and ordering as
    ''' the first fill, and selects gNoConducteurSelEnCours. The action, key and cancel globals are
    ''' restored around the dialog.
    ''' </summary>
    Private Sub btnAjoutConducteur_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAjoutConducteur.Click

        Dim sQuery As String = ""
        Dim ConstReader As OleDb.OleDbDataReader = Nothing
        Dim i As Integer
        Dim strTemp As Integer
        Dim AnnulationTemp As Boolean
        Dim NoSeqEnCoursTemp As Long

        strTemp = gActionEnCours
        NoSeqEnCoursTemp = gNoSeqEnCours
        AnnulationTemp = gAnnulation
        gNoSeqEnCours = 0 'Valeur ajoutée le 3 janvier 2007
        gActionEnCours = gAjout 'Valeur ajoutée le 3 janvier 2007
        bProvFrm_VehiculesAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = strTemp
        gNoSeqEnCours = NoSeqEnCoursTemp

        If gbOKPressed Then
            ComboBox4.Items.Clear()
            sQuery = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0) & " WHERE coInactif = 0 AND coIsTechnicien = 1" & AjoutOrderByComboBox(sTableComboBox(2, 0))
            ' N/D with key 0 is put back first so index 0 keeps meaning no selection.
            ComboBox4.Items.Add(New ValueDescriptionPair(0, "N/D"))
            LectureFBReader(ConstReader, sQuery, Nothing)
            While ConstReader.Read
                ComboBox4.Items.Add(New ValueDescriptionPair(CInt(ConstReader.GetValue(1)), ConstReader.GetString(0)))
            End While
            If ComboBox4.Items.Count > 0 Then
                ComboBox4.SelectedIndex = 0
            End If

            For i = 0 To ComboBox4.Items.Count - 1
                If gNoConducteurSelEnCours = CType(ComboBox4.Items(i), ValueDescriptionPair).Value Then
                    ComboBox4.SelectedIndex = i
                End If
            Next
            ConstReader.Close()
        End If

        gAnnulation = AnnulationTemp

    End Sub

    ''' <summary>
    ''' Selection dialog for the field-2 person combo. The sentinel reset keeps the current choice
    ''' if the dialog returns no key.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click

        Dim i As Integer

        gNoConducteurSelEnCours = 9999999

        bProvFrm_WorkOrdersAjoutModif = True
        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False
        bProvFrm_WorkOrdersAjoutModif = False

        For i = 0 To ComboBox2.Items.Count - 1
            If gNoConducteurSelEnCours = CType(ComboBox2.Items(i), ValueDescriptionPair).Value Then
                ComboBox2.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a person, then reloads ComboBox2 with active people only (no technician filter), as in
    ''' the first fill, and selects the returned key.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click

        Dim sQuery As String = ""
        Dim ConstReader As OleDb.OleDbDataReader = Nothing
        Dim i As Integer
        Dim strTemp As Integer
        Dim AnnulationTemp As Boolean
        Dim NoSeqEnCoursTemp As Long

        strTemp = gActionEnCours
        NoSeqEnCoursTemp = gNoSeqEnCours
        AnnulationTemp = gAnnulation
        gNoSeqEnCours = 0 'Valeur ajoutée le 3 janvier 2007
        gActionEnCours = gAjout 'Valeur ajoutée le 3 janvier 2007
        bProvFrm_VehiculesAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = strTemp
        ' Restoring the action and key before testing gbOKPressed keeps this form's add or modify
        ' mode intact for the later save.
        gNoSeqEnCours = NoSeqEnCoursTemp


        If gbOKPressed Then

            ComboBox2.Items.Clear()
            sQuery = "SELECT " & sChampsComboBox(1, 0) & " FROM " & sTableComboBox(1, 0) & " WHERE coInactif = 0" & AjoutOrderByComboBox(sTableComboBox(1, 0))
            ComboBox2.Items.Add(New ValueDescriptionPair(0, "N/D"))
            LectureFBReader(ConstReader, sQuery, Nothing)
            While ConstReader.Read
                ComboBox2.Items.Add(New ValueDescriptionPair(CInt(ConstReader.GetValue(1)), ConstReader.GetString(0)))
            End While
            If ComboBox2.Items.Count > 0 Then
                ComboBox2.SelectedIndex = 0
            End If

            For i = 0 To ComboBox2.Items.Count - 1
                If gNoConducteurSelEnCours = CType(ComboBox2.Items(i), ValueDescriptionPair).Value Then
                    ComboBox2.SelectedIndex = i
                End If
            Next
            ConstReader.Close()
        End If

        gAnnulation = AnnulationTemp

    End Sub

    Private Sub Frm_WorkOrdersAjoutModif_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub
End Class
