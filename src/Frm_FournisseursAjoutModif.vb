''' <summary>
''' Runs the supplier add/edit dialog. Each time the form becomes visible it builds parallel arrays
''' that describe 19 editable columns of the Fournisseurs table, collects its controls by name,
''' fills the category combo box from its lookup table, and then either loads the current record or
''' resets the controls. The index n ties everything together: array entry n, reader column n, and
''' the control whose name ends in n (Txt_Feuille n, ChkBox n, ComboBox n). Saving, by button or by
''' Enter, builds an INSERT or UPDATE from the same arrays through shared helpers. It then refreshes
''' the supplier grid or passes the new key back through gNoFournisseurSelEnCours, and closes the
''' form. The combo box must be filled before LoadDataFeuille runs, because loading selects among
''' items that must already be present.
''' </summary>
Public Class Frm_FournisseursAjoutModif

    ''' <summary>
    ''' btnAnnuler_Click sets this to True just before it closes the form.
    ''' </summary>
    Dim bAnnulation As Boolean = False
    Dim FeuilleAppelante As New Frm_Fournisseurs
    ''' <summary>
    ''' RetQueryINSERTINTO sets this from the highest foNoSeq after an insert, and Enregistrer reads
    ''' it to refresh the grid or to pass the key to the calling form.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0
    '
    Public Const NB_ChampsEditable As Integer = 19
    '
    Public sChampsEditable(), sTitreChampsEditable(), sTypeChampsEditable(), sTypeControleChampsEditable(), sValEnCoursChampsEditable() As String
    '
    Public Const NB_ChampsSpeciaux As Integer = 0
    '
    Public sNomChampsSpeciaux(), _
           sValChampsSpeciaux(), _
           sTypeChampsSpeciaux() As String
    '
    '*** CHAMPS COMBOBOX ***
    '*** ln: 0=ComboBox1, 1=ComboBox2...
    '*** Col0 = noms tables
    '*** Col1 = n° séquence du champs à afficher dans la liste
    Public NB_ComboBox As Integer = 1
    ''' <summary>
    ''' VisibleChanged re-dimensions both arrays to NB_ComboBox rows by two columns each time the
    ''' form is shown, so any values set earlier are discarded.
    ''' </summary>
    Public sTableComboBox(,), sChampsComboBox(,) As String
    '*** CHAMPS COMBOBOX ***
    '
    '*** "Frames", ex: "Données mécaniques" ***
    Public Const NB_GroupeOptions As Integer = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    '*** FIN "Frames", ex: "Données mécaniques" ***
    '
    '*** RADIO-BUTTONS ***
    '*** ln: 0=RadioButtons Fille0_1 à 0_x (ou x = NB_TotalRadioButtonsFeuille - 1), 
    '***     1=RadioButtons Ftille1_1 à 1_x ... 
    '*** col: 0=No col, 1=Champs associé au .Tag (ex: meNom), 2=Valeur du champs ci-haut (ex: Séquence!)
    Public sListeRadioButtons(,) As String
    '*** FIN RADIO-BUTTONS ***
    '*** GroupeOptions ***
    '*** ln: 0=tblType, 1=tblGenre
    '*** col: 0=Nom TAG RadioButton,Nom champs,Valeur champs, 1=Valeur champs
    Public sListeGroupeOptions(,) As String
    '*** FIN GroupeOptions ***
    '
    '*** PRIMARY KEY TABLE COURANTE ***
    Public sTable As String = "Fournisseurs"
    ''' <summary>
    ''' sTable is used by the record load query and the UPDATE, while sTableSeule is used by the
    ''' INSERT and the MAX query; here both name the same table.
    ''' </summary>
    Public sTableSeule As String = "Fournisseurs"
    ''' <summary>
    ''' This key column is both the UPDATE's WHERE column and the column whose MAX gives the key of
    ''' a newly inserted row.
    ''' </summary>
    Public sChampsRef As String = "foNoSeq" '(ex: "citNoSeq", "couNoSeq", "paraNoSeq") 
    '*** FIN PRIMARY KEY TABLE COURANTE ***
    '
    'DataBase
    Dim FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand

    'Listes de controles
    Public CasesTexte As New List(Of TextBox)
    ''' <summary>
    ''' FillListeControles clears and refills these lists each time the form is shown.
    ''' LoadDataFeuille finds the control for field n by scanning them for the matching name.
    ''' </summary>
    Public CasesACocher As New List(Of CheckBox)
    Public BoitesImage As New List(Of PictureBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton)
    Public GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Public ComboBoxes As New List(Of ComboBox)
    '
    '*** VARIABLES DE CONTROLES ***
    Dim Ctl As Control
    ''' <summary>
    ''' These class-level variables serve as For Each loop variables in FillListeControles and
    ''' LoadDataFeuille. After a loop they still hold the last control visited, so never read them
    ''' as if they were fresh.
    ''' </summary>
    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim GroupBox2 As GroupBox
    Dim ComboBox As ComboBox
    Dim ListeCasesTexte As New List(Of TextBox)
    '
    '*** FIN VARIABLES DE CONTROLES ***

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Handled: with KeyPreview the text box's own KeyPress would otherwise save a second time.
        If e.KeyChar = Chr(13) Then Enregistrer() : e.Handled = True
    End Sub

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The whole field description is passed on every activation, so focus placement depends on
        ' the current gActionEnCours and on the arrays built in VisibleChanged.
        SetFocusControle(Txt_Feuille0, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub
    ''' <summary>
    ''' Only direct children of the form are scanned for most control kinds, and each must be both
    ''' the right type and match the name pattern. Radio buttons are gathered in a second pass from
    ''' inside the group boxes found here.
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
            ' The name check is what binds a control to a field: a TextBox not named Txt_Feuille
            ' followed by something is never loaded or reset.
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
        '
        '*** FillListeControles de la liste BoutonsRadio possédés par une GroupBox ***
        For Each GroupBox In GroupBoxes
            ' Radio buttons live inside their GroupBox's own Controls collection, so they are
            ' invisible to the first loop over Me.Controls.
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
            Next
        Next GroupBox
        '*** FIN FillListeControles de la liste BoutonsRadio possédés par une GroupBox ***

    End Sub
    ''' <summary>
    ''' In edit mode this copies one database row into the controls, dispatching on
    ''' sTypeControleChampsEditable(n). In add mode it blanks the controls instead. Combo boxes are
    ''' not touched in add mode, so they keep the first item selected by VisibleChanged.
    ''' </summary>
    Sub LoadDataFeuille()
        Dim n As Integer
        Dim bFocusEnCours As Boolean
        Dim nChoixSel As Integer
        '
        If gActionEnCours = gModif Then

            '
            '*** load des données ***
            LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Fournisseurs.NoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            ' Reader columns are read by position n. The query from RetQuerySelonNoSeq must
            ' therefore return the columns in sChampsEditable order. If no row matches the key,
            ' the controls keep whatever they held before.
            If Not FBReader.Read() Then Exit Sub
            '
            For n = 0 To NB_ChampsEditable - 1
                ' gChampsAModifier names one column. The control of the field whose name equals it
                ' receives focus, with its text fully selected for a text box.
                If sChampsEditable(n) = gChampsAModifier Then
                    bFocusEnCours = True
                Else : bFocusEnCours = False
                End If
                '*** LOAD CASE TEXTE ***
                If sTypeControleChampsEditable(n) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & n.ToString Then
                            ' Example: field 5 (foCodePostal, type "texte") goes into the box
                            ' named Txt_Feuille5.
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, "")
                            '*** gestion du focus ***
                            If bFocusEnCours Then '*** On applique le focus et on exit de la boucle ***
                                ' Selecting the whole text lets the user overwrite the focused
                                ' value by typing straight away.
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                                Exit For
                            End If
                            Exit For
                        End If
                    Next Txt
                End If
                '*** LOAD CASE TEXTE ***
                '
                '*** LOAD DATETIMEPICKER ***
                If sTypeControleChampsEditable(n) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & n.ToString Then
                            ' A "NULL" result from FormatChampsDBase means the column is empty.
                            ' The picker then shows the current time with its check box cleared,
                            ' so an unchecked picker stands for no value.
                            If FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, "") = "NULL" Then
                                DateTimePick.Value = Now.ToString
                                DateTimePick.Checked = False
                            Else
                                ' The formatted text is converted implicitly to a Date. The check
                                ' box is ticked only if the picker displays one.
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, "")
                                If DateTimePick.ShowCheckBox Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            '*** GESTION DU FORMAT D'AFFICHAGE ***
                            Select Case sTypeChampsEditable(n)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    ' Taking the locale's time pattern and removing ":ss" hides
                                    ' the seconds. For example, "HH:mm:ss" becomes "HH:mm".
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            '*** FIN GESTION DU FORMAT D'AFFICHAGE ***
                            '*** gestion du focus ***
                            If bFocusEnCours Then '*** On applique le focus et on exit de la boucle ***
                                DateTimePick.Focus()
                                Exit For
                            End If
                            Exit For
                        End If
                    Next DateTimePick
                End If
                '*** LOAD DATETIMEPICKER ***
                '
                '*** LOAD CASE A COCHER ***
                If sTypeControleChampsEditable(n) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & n.ToString Then
                            ' The column is converted with CInt, and only the value 1 ticks the
                            ' box; 0 or any other number leaves it unticked. For this form that is
                            ' field 15, foInactif, shown in ChkBox15.
                            If CInt(FBReader.GetValue(n)) = 1 Then
                                Chk.Checked = True
                            Else : Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next Chk
                End If
                '*** LOAD CASE A COCHER ***
                '
                '*** LOAD BOUTONS RADIO ***
                If sTypeControleChampsEditable(n) Like "boutons_radio*" Then
                    ' The stored number picks the radio button by name. For example, field 3
                    ' holding 2 checks RadioButton3_2 inside GroupBox3. If no button has that
                    ' suffix, nothing is checked.
                    nChoixSel = FBReader.GetValue(n)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & n.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & n.ToString & "_" & nChoixSel.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next RadButt
                        End If
                    Next GroupBox
                End If
                '*** LOAD BOUTONS RADIO ***
                '
                '*** LOAD BOITE IMAGE ***
                If sTypeControleChampsEditable(n) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & n.ToString Then
                            Try
                                ' The column holds an image file path. A missing file, an
                                ' unreadable image or an empty column leaves the box without an
                                ' image instead of stopping the load.
                                PicBox.Image = Image.FromFile(FBReader.GetString(n))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next PicBox
                End If
                '*** LOAD BOITE IMAGE ***
                '
                '*** LOAD COMBOBOX ***
                If sTypeControleChampsEditable(n) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & n.ToString Then
                            For i = 0 To ComboBox.Items.Count - 1
                                ' Items are ValueDescriptionPair objects whose Value came from the
                                ' lookup table's key column. The stored key is compared as an
                                ' integer, so key 4 selects the item whose Value is 4. If no item
                                ' matches, the first item selected during filling stays selected.
                                If CInt(FBReader.GetValue(n)) = CInt(CType(ComboBox.Items(i), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = i
                                    Exit For
                                End If
                            Next i
                        End If
                    Next ComboBox
                End If
                '*** LOAD COMBOBOX ***
                '
            Next n
            '*** load des données ***

        ElseIf gActionEnCours = gAjout Then

            '
            '*** RESET champs texte ***
            For Each Txt In CasesTexte
                ' Add mode clears every gathered text box, whatever field it belongs to.
                If Txt.Name Like "Txt_Feuille*" Then
                    Txt.Text = ""
                End If
            Next Txt
            '
            '*** RESET datetimepicker ***
            For Each DateTimePick In DateTimePicks
                ' Pickers whose name contains "_Time" skip the format step but still get the
                ' current time below.
                If DateTimePick.Name Like "DateTimePicker*" And InStr(DateTimePick.Name, "_Time") = 0 Then
                    '*** GESTION DU FORMAT D'AFFICHAGE ***
                    Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                        Case "date"
                            DateTimePick.Format = DateTimePickerFormat.Short
                        Case "heure"
                            DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                            DateTimePick.Format = DateTimePickerFormat.Custom
                        Case "heure:ss"
                            DateTimePick.Format = DateTimePickerFormat.Time
                    End Select
                    '*** FIN GESTION DU FORMAT D'AFFICHAGE ***
                End If
                ' Every picker, "_Time" ones included, starts a new record at the current date and
                ' time.
                DateTimePick.Value = Now
            Next DateTimePick
            '
            '*** RESET CheckBox ***
            For Each Chk In CasesACocher
                If Chk.Name Like "ChkBox*" Then
                    Chk.Checked = False
                End If
            Next Chk
            '
            '*** RESET boite image ***
            For Each PicBox In BoitesImage
                If PicBox.Name Like "PictureBox*" Then
                    PicBox.Image = Nothing
                End If
            Next PicBox
            '
            '*** RESET boutons radio ***
            For Each GroupBox In GroupBoxes
                If GroupBox.Name Like "GroupBox*" Then
                    ' "GroupBox" has 8 characters, so Mid from position 9 yields the field index.
                    ' GroupBox17 gives 17, so RadioButton17_1 becomes the default choice.
                    nChoixSel = Mid(GroupBox.Name, 9, 2)
                    For Each RadButt In BoutonsRadio
                        If RadButt.Name = "RadioButton" & nChoixSel.ToString & "_1" Then
                            '*** choix #1 sélectionnée par défaut ***
                            RadButt.Checked = True
                        End If
                    Next RadButt
                End If
            Next GroupBox
            '
            '*** RESET combobox ***
            '*** ComboBoxes déjà rempli ***
            '*** (voir Private Sub Frm_FournisseursAjoutModif_VisibleChanged) ***
            '

        End If
        '
    End Sub
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        bAnnulation = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Column names come from RetListeChamps and values from RetListeValuesINSERT, both over the
    ''' same arrays. Their orders therefore line up by field index.
    ''' </summary>
    Function RetQueryINSERTINTO() As String
        Dim sQuery, sValeursInsert, sListeTousChampsAInserer, sSuiteValuesINSERT As String
        '
        sSuiteValuesINSERT = ""
        sListeTousChampsAInserer = ""
        '
        sValeursInsert = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        ' Special fields are appended only when RetListeChamps returns a non-empty list. With
        ' NB_ChampsSpeciaux at 0 the arrays are empty and nothing is added.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sListeTousChampsAInserer = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sListeTousChampsAInserer = ""
        End If

        ' The column list and the VALUES list are built from the same arrays and have to stay the
        ' same length. Adding a field means adding it to every array in VisibleChanged.
        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sListeTousChampsAInserer & _
                  ") VALUES(" & sValeursInsert & sSuiteValuesINSERT & ")"
        ExecuteQuery(sQuery)
        '
        '*** LOAD nouvNoSeq ***
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        ' The new key is taken as the largest foNoSeq after the insert. This depends on the
        ' inserted row receiving the highest value.
        NouvNoSeq = FBReader.GetValue(0)
        '*** LOAD nouvNoSeq ***
        '
        Return sQuery

    End Function
    Function RetQueryUPDATE() As String
        Dim sQuery As String
        Dim sValeurUPDATE As String
        '
        sValeurUPDATE = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, _
                                             sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        ' The row to update is chosen by gNoSeqEnCours. The record load uses
        ' Frm_Fournisseurs.NoSeqEnCours, so both must point to the same supplier.
        sQuery = "UPDATE " & sTable & " SET " & sValeurUPDATE & " WHERE " & sChampsRef & " = " & gNoSeqEnCours.ToString
        '
        ExecuteQuery(sQuery)
        Return sQuery
    End Function
    Sub btnEnregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub
    Sub Enregistrer()

        ' VisibleChanged resets this flag to False, so once the form closes a True value means a
        ' save was attempted rather than a cancel.
        gbOKPressed = True

        If gActionEnCours = gAjout Then
            '*** AJOUT ***
            RetQueryINSERTINTO()

            ' When the dialog was opened from the vehicle, fuel or work-order forms, the new key
            ' is returned through gNoFournisseurSelEnCours. Otherwise the supplier grid is
            ' refreshed using NouvNoSeq.
            If bProvFrm_VehiculesAjoutModif Or bProvFrm_PleinsEssenceAjoutModif Or (bProvFrm_WorkOrdersAjoutModif) Then
                gNoFournisseurSelEnCours = NouvNoSeq
            Else
                Frm_Fournisseurs.RefreshGrid(True, False, False, False, 0, NouvNoSeq)
            End If
            '*** FIN AJOUT ***
        ElseIf gActionEnCours = gModif Then
            '*** MODIFICATION ***
            RetQueryUPDATE()
            ' After an update the grid is refreshed with different flags and a zero key, unlike
            ' the add path.
            Frm_Fournisseurs.RefreshGrid(True, True, False, False, 0, 0)
            '*** FIN MODIFICATION ***
        End If

        ' The form closes after either path. Its state is rebuilt the next time it becomes
        ' visible.
        Me.Close()

    End Sub
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Enter, Txt_Feuille11.Enter, Txt_Feuille7.Enter, Txt_Feuille9.Enter, Txt_Feuille5.Enter, Txt_Feuille2.Enter, Txt_Feuille3.Enter, Txt_Feuille16.Enter, Txt_Feuille1.Enter, Txt_Feuille4.Enter, Txt_Feuille6.Enter, Txt_Feuille12.Enter, Txt_Feuille13.Enter, Txt_Feuille14.Enter, Txt_Feuille18.Enter, Txt_Feuille8.Enter, Txt_Feuille10.Enter
        ' The late-bound sender lets one handler colour whichever listed text box gained focus.
        ' Leave restores white.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub
    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Leave, Txt_Feuille11.Leave, Txt_Feuille7.Leave, Txt_Feuille9.Leave, Txt_Feuille5.Leave, Txt_Feuille2.Leave, Txt_Feuille3.Leave, Txt_Feuille16.Leave, Txt_Feuille1.Leave, Txt_Feuille4.Leave, Txt_Feuille6.Leave, Txt_Feuille12.Leave, Txt_Feuille13.Leave, Txt_Feuille14.Leave, Txt_Feuille18.Leave, Txt_Feuille8.Leave, Txt_Feuille10.Leave
        sender.backcolor = Color.White
    End Sub
    ''' <summary>
    ''' Pressing Enter in one of the first fourteen text boxes saves and closes the form through
    ''' Enregistrer.
    ''' </summary>
    Private Sub Txt_Feuille0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille0.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille1.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille2.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille3.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille4.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille5.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille6.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille7.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille8_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille8.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille9.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille10.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille11_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille11.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille12_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille12.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Txt_Feuille13_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille13.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    Private Sub Frm_FournisseursAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Dim i As Integer
        Dim sQuery As String

        ' Setup runs each time the form becomes visible, not only once at load. The steps must
        ' stay in this order: reset the flag, check access, size the arrays, gather the controls,
        ' describe the fields, fill the combo box, then call LoadDataFeuille.
        If Me.Visible Then

            gbOKPressed = False

            ' When gNA_CONFIG_Fournisseurs is 1, the form shows a refusal message and closes
            ' before any array or control is prepared.
            If gNA_CONFIG_Fournisseurs = 1 Then
                MsgBox(MLString.ml_string(231, "Accès refusé"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
                Me.Close()
                Exit Sub
            End If
            '
            sQuery = ""
            '
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)
            '
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ' ReDim with an upper bound of -1 gives an empty array, which is how NB_ChampsSpeciaux
            ' = 0 turns off special fields.
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)
            '
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)
            '
            Me.Text = MLString.ml_string(1541, "Ajout/modification de fournisseur")
            '
            '*******************************************************
            '*******************************************************
            '************ Tableau des champs dans Feuille0 *********
            '*******************************************************
            '*******************************************************

            '*** Ajout aux listes les objets CasesTexte, CasesACocher, BoitesImage, DateTimePicks, GroupBoxes ***
            FillListeControles()

            ' The index chosen here is the contract. Field n is read from reader column n and
            ' shown in the control whose name ends in n, for example foNom in Txt_Feuille0.
            sChampsEditable(0) = "foNom"
            sChampsEditable(1) = "foAdresse1"
            sChampsEditable(2) = "foVille"
            sChampsEditable(3) = "foProvEtat"
            sChampsEditable(4) = "foPays"
            sChampsEditable(5) = "foCodePostal"
            sChampsEditable(6) = "foContacter"
            sChampsEditable(7) = "foTel1"
            sChampsEditable(8) = "foTel2"
            sChampsEditable(9) = "foFax"
            sChampsEditable(10) = "foDescrTel1"
            sChampsEditable(11) = "foDescrTel2"
            sChampsEditable(12) = "foCourriel"
            sChampsEditable(13) = "foNote"
            sChampsEditable(14) = "foNoCompte"
            sChampsEditable(15) = "foInactif"

            sChampsEditable(16) = "foAdresse2"
            sChampsEditable(17) = "foType"
            sChampsEditable(18) = "foSiteWeb"
            '
            sTypeChampsEditable(0) = "texte"
            ' These type strings steer FormatChampsDBase and the INSERT and UPDATE value builders.
            ' Each entry must match its column's kind.
            sTypeChampsEditable(1) = "texte"
            sTypeChampsEditable(2) = "texte"
            sTypeChampsEditable(3) = "texte"
            sTypeChampsEditable(4) = "texte"
            sTypeChampsEditable(5) = "texte"
            sTypeChampsEditable(6) = "texte"
            sTypeChampsEditable(7) = "texte"
            sTypeChampsEditable(8) = "texte"
            sTypeChampsEditable(9) = "texte"
            sTypeChampsEditable(10) = "texte"
            sTypeChampsEditable(11) = "texte"
            sTypeChampsEditable(12) = "texte"
            sTypeChampsEditable(13) = "texte"
            sTypeChampsEditable(14) = "texte"
            sTypeChampsEditable(15) = "texte"

            sTypeChampsEditable(16) = "texte"
            ' foType holds a number, the key of a category, rather than text.
            sTypeChampsEditable(17) = "nombre0"
            sTypeChampsEditable(18) = "texte"
            '
            sTypeControleChampsEditable(0) = "case_texte"
            ' The control kind selects which branch of LoadDataFeuille fills the field.
            sTypeControleChampsEditable(1) = "case_texte"
            sTypeControleChampsEditable(2) = "case_texte"
            sTypeControleChampsEditable(3) = "case_texte"
            sTypeControleChampsEditable(4) = "case_texte"
            sTypeControleChampsEditable(5) = "case_texte"
            sTypeControleChampsEditable(6) = "case_texte"
            sTypeControleChampsEditable(7) = "case_texte"
            sTypeControleChampsEditable(8) = "case_texte"
            sTypeControleChampsEditable(9) = "case_texte"
            sTypeControleChampsEditable(10) = "case_texte"
            sTypeControleChampsEditable(11) = "case_texte"
            sTypeControleChampsEditable(12) = "case_texte"
            sTypeControleChampsEditable(13) = "case_texte"
            sTypeControleChampsEditable(14) = "case_texte"
            ' foInactif is shown as a check box, loaded as ticked only when the column equals 1.
            sTypeControleChampsEditable(15) = "case_a_cocher"

            sTypeControleChampsEditable(16) = "case_texte"
            ' Field 17 is drawn as ComboBox17 and filled from the lookup table set up below.
            sTypeControleChampsEditable(17) = "combobox"
            sTypeControleChampsEditable(18) = "case_texte"
            '
            '*******************************************************
            '*******************************************************
            '************ FIN Tableau des champs dans Feuille0 *****
            '*******************************************************
            '*******************************************************

            '
            '*** TYPE CONTROLE DES CHAMPS cases en combobox ***
            '
            '*** COMBOBOX ***
            If NB_ComboBox > 0 Then
                '*** Type Catégorie ***
                sTableComboBox(0, 0) = "SF_CategorieFournisseur" : sTableComboBox(0, 1) = "17"
                ' Row 0 ties the lookup table and its two selected columns to field 17. Column 1
                ' holds that index as text and is compared with the loop variable below.
                sChampsComboBox(0, 0) = "scfDescription, scfNoSeq" : sChampsComboBox(0, 1) = "17"
                '
                For i = 0 To 18
                    ' The loop runs through every field index, 0 to 18, and fills only the fields
                    ' marked "combobox".
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & i.ToString Then
                                ComboBox.Items.Clear()
                                For j = 0 To NB_ComboBox - 1
                                    If sChampsComboBox(j, 1) = i Then
                                        '
                                        sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                        ' AjoutOrderByComboBox adds the sort clause for the lookup
                                        ' table.
                                        sQuery &= AjoutOrderByComboBox(sTableComboBox(j, 0))

                                    End If
                                Next j
                                LectureFBReader(FBReader, sQuery, Nothing)
                                Do While FBReader.Read
                                    ' The second selected column (scfNoSeq) becomes the item's
                                    ' Value and the first (scfDescription) its shown text. The
                                    ' SELECT order must therefore stay description first, key
                                    ' second.
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                Loop
                                If ComboBox.Items.Count > 0 Then
                                    ' Pre-selecting the first item gives a new record a category
                                    ' by default. In edit mode LoadDataFeuille then replaces it
                                    ' with the stored one when a match exists.
                                    ComboBox.SelectedIndex = 0
                                End If
                            End If
                        Next ComboBox
                    End If
                Next i
            End If
            '*** FIN COMBOBOX ***

            LoadDataFeuille()

        End If

    End Sub

    Private Sub Frm_FournisseursAjoutModif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnAjoutTypeVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
End Class
