Imports System.Data.OleDb


Public Class Frm_GestionGroupesVEAjoutModif

    ''' <summary>
    ''' A separate instance of the grid form, created along with this form. It is disposed when this
    ''' form is disposed. Saving refreshes the grid through the Frm_GestionGroupesVE class itself,
    ''' not through this instance.
    ''' </summary>
    Dim FeuilleAppelante As New Frm_GestionGroupesVE
    ''' <summary>
    ''' Key number of the row just inserted. RetQueryINSERTINTO reads it back and it is passed to
    ''' the grid refresh so the new row can be located; it stays 0 in modification mode.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0

    '*** Nombre de champs saisissables dans la feuille***
    Public Const NB_ChampsEditable = 3

    '*** Variables propres à cette feuille ***
    Public sChampsEditable() As String
    ''' <summary>
    ''' Parallel arrays indexed by field number K (0 to NB_ChampsEditable - 1) hold the database
    ''' column name, title, data type, control kind and current value. They are resized and refilled
    ''' each time the form becomes visible.
    ''' </summary>
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    Public sValEnCoursChampsEditable() As String

    '*** Variables liées au boutons options (handycaps) d'un formulaire (à modifier au besoin) ***
    Public Const NB_ChampsSpeciaux = 0
    ''' <summary>
    ''' With NB_ChampsSpeciaux at 0, these are resized to 0 To -1, which gives empty arrays.
    ''' </summary>
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String


    '*** Variables liées aux combobox communes à un formulaire (à modifier au besoin) ***
    Public NB_ComboBox As Integer = 1
    ''' <summary>
    ''' Two columns per combobox, sized from NB_ComboBox when the form is shown.
    ''' </summary>
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String

    '*** Variables liées aux groupbox d'options à choix multiples ***
    Public Const NB_GroupeOptions = 0
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    '=====================================================================================================================
    '*** Variables liées à l'instruction d'Insertion ou Update de la Base de données - CUSTOMISABLES!!! (à modifier au besoin) ***
    Public sTable As String = "GroupeVehicules"
    ''' <summary>
    ''' The insert and the MAX lookup use sTableSeule, while loading and updating use sTable; both
    ''' name the same table here. sChampsRef is the key column used in the WHERE of the update and
    ''' in the MAX after an insert.
    ''' </summary>
    Public sTableSeule As String = "GroupeVehicules"
    Public sChampsRef As String = "gvNoSeq"

    ''' <summary>
    ''' A single reader reused by LoadDataFeuille and RetQueryINSERTINTO; each use fills it through
    ''' LectureFBReader before calling Read.
    ''' </summary>
    Dim FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand

    ''' <summary>
    ''' Filled by FillListeControles from the control names. LoadDataFeuille finds the control for
    ''' field K by searching these lists for a name ending in K.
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
    Dim Ctl As Control

    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim GroupBox2 As GroupBox
    Dim ComboBox As ComboBox

    Private ListeCasesTexte As New List(Of TextBox)


    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' With KeyPreview, this form-level handler catches Enter from any control, so pressing
        ' Enter saves without clicking the button.
        If e.KeyChar = Chr(Keys.Enter) Then

            Call Enregistrer()
            e.Handled = True ' With KeyPreview the text box's own KeyPress would otherwise save a second time.

        End If
    End Sub

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each activation hands focus placement to SetFocusControle, passing the first text box,
        ' the field descriptions, the current action and the control lists.
        Call SetFocusControle(Txt_Feuille0, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    Public Sub FillListeControles()
        'Vidage des listes
        CasesTexte.Clear()
        ' The lists are emptied first because this runs on every VisibleChanged; without this,
        ' showing the form again would append the same controls twice.
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        ' Only direct children of the form are scanned, and a control is kept only when both its
        ' type and its name prefix match. A text box not named Txt_Feuille... is therefore never
        ' loaded or reset.
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is System.Windows.Forms.TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(Ctl)
            ElseIf TypeOf Ctl Is System.Windows.Forms.CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(Ctl)
            ElseIf TypeOf Ctl Is System.Windows.Forms.PictureBox And Ctl.Name Like "PictureBox*" Then
                BoitesImage.Add(Ctl)
            ElseIf TypeOf Ctl Is System.Windows.Forms.DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(Ctl)
            ElseIf TypeOf Ctl Is System.Windows.Forms.GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(Ctl)
            ElseIf TypeOf Ctl Is System.Windows.Forms.ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

        ' Radio buttons live inside group boxes, so they are collected in a second pass over the
        ' group boxes found above.
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is System.Windows.Forms.RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
            Next
        Next

    End Sub

    Public Sub LoadDataFeuille()
        Dim K As Integer

        'Alimentation des données de la feuille dans le cas d'une modification
        If gActionEnCours = gModif Then  'Chargement modif
            'ATTENTION - à customiser selon les besoins
            LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_GestionGroupesVE.NoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            'Affichage des valeurs retournées par la requête
            If Not FBReader.Read() Then Exit Sub

            ' Column K of the row feeds the control whose name ends in K, so the SELECT columns
            ' must follow the order of sChampsEditable. If no row was returned, the method has
            ' already exited with the controls unchanged.
            For K = 0 To NB_ChampsEditable - 1

                Dim FocusCtrl As Boolean
                ' The field named in gChampsAModifier gets focus and, for a text box, has its
                ' whole text selected so typing replaces it.
                If sChampsEditable(K) = gChampsAModifier Then
                    FocusCtrl = True
                Else
                    FocusCtrl = False
                End If

                'Alimentation des cases textes
                If sTypeControleChampsEditable(K) = "case_texte" Then
                    ' The first text box named Txt_Feuille & K receives the formatted value; Exit
                    ' For stops the search once it is found.
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & K.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(K), FBReader, K, "")
                            If FocusCtrl Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Alimentation des DateTimePicks
                If sTypeControleChampsEditable(K) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & K.ToString Then
                            ' A value formatted as "NULL" shows the current time with the check
                            ' box cleared, so the picker reads as unset. Otherwise the stored
                            ' value is shown and the box is checked when the picker has one.
                            If FormatChampsDBase(sTypeChampsEditable(K), FBReader, K, "") = "NULL" Then
                                DateTimePick.Value = Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(K), FBReader, K, "")
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            Select Case sTypeChampsEditable(K)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    ' Removing ":ss" from the locale time format shows hours and
                                    ' minutes only; for example "HH:mm:ss" becomes "HH:mm".
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If FocusCtrl Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Alimentation des cases à cocher
                If sTypeControleChampsEditable(K) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & K.ToString Then
                            ' A column value of 1 checks the box; any other value clears it.
                            If CInt(FBReader.GetValue(K)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Alimentation des boutons radio
                If sTypeControleChampsEditable(K) Like "boutons_radio*" Then
                    ' The stored integer picks the button named RadioButton & K & "_" & value. For
                    ' example, field 3 holding 2 checks RadioButton3_2; a value with no matching
                    ' name leaves the group unchanged.
                    Dim NoRadioButtonActif As Integer = FBReader.GetValue(K)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & K.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & K.ToString & "_" & NoRadioButtonActif.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next

                End If

                'Ajout fichier (photo) pour chaque fiche
                If sTypeControleChampsEditable(K) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & K.ToString Then
                            Try
                                ' The column holds an image file path. Any failure to load it,
                                ' such as a missing file or a null value, leaves the picture empty
                                ' instead of raising an error.
                                PicBox.Image = Image.FromFile(FBReader.GetString(K))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If

            Next

            '-----------------------------------------------------------------------------------------
            '---------------------------------- Ajout d'un enregistrement ----------------------------
            '-----------------------------------------------------------------------------------------

        ElseIf gActionEnCours = gAjout Then

            'Alimentation des cases textes
            For Each Txt In CasesTexte
                ' In add mode every control is reset to a default value instead of being read from
                ' the database.
                If Txt.Name Like "Txt_Feuille*" Then
                    Txt.Text = ""
                End If
            Next

            'Alimentation des DateTimePicks
            For Each DateTimePick In DateTimePicks
                If DateTimePick.Name Like "DateTimePicker*" And InStr(DateTimePick.Name, "_Time") = 0 Then
                    ' "DateTimePicker" is 14 characters, so Mid from position 15 gives the field
                    ' number: "DateTimePicker2" gives 2 and "DateTimePicker12" gives 12. Pickers
                    ' with "_Time" in the name keep their format but still get the current time
                    ' below.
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
                DateTimePick.Value = Now
            Next

            'Alimentation des cases à cocher
            For Each Chk In CasesACocher
                If Chk.Name Like "ChkBox*" Then
                    ' 0 converts to False, so every box starts unchecked.
                    Chk.Checked = 0
                End If
            Next

            'Ajout d'une image
            For Each PicBox In BoitesImage
                If PicBox.Name Like "PictureBox*" Then
                    PicBox.Image = Nothing
                End If
            Next

            'Alimentation des boutons radio
            Dim NoRadioButtonActif As Integer

            For Each GroupBox In GroupBoxes
                If GroupBox.Name Like "GroupBox*" Then
                    ' "GroupBox" is 8 characters, so Mid from position 9 gives the group number;
                    ' for example "GroupBox4" gives 4, and RadioButton4_1 becomes the default
                    ' choice.
                    NoRadioButtonActif = Mid(GroupBox.Name, 9, 2)
                    For Each RadButt In BoutonsRadio
                        If RadButt.Name = "RadioButton" & NoRadioButtonActif.ToString & "_1" Then
                            RadButt.Checked = True
                        End If
                    Next
                End If
            Next

        End If

    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click

        ' Cancel closes the form without writing anything to the database.
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub Frm_GestionGroupesVEAjoutModif_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FeuilleAppelante.Dispose() ' its LanguageChanged handler is released with it
    End Sub

    Public Function RetQueryINSERTINTO() As String

        'ID Formulaire - Centre : 1_VF_16_W 
        Dim sValues As String
        ' The insert is built from field names and values that helpers produce from the arrays
        ' filled on VisibleChanged, so those arrays must be set before saving.
        Dim sQuery As String
        Dim sChampsNonOptionnels As String
        Dim sValuesSaisiesChampsOptionnels As String
        sValuesSaisiesChampsOptionnels = ""
        sChampsNonOptionnels = ""

        sValues = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        ' The special fields are appended with a leading comma only when their list is non-empty,
        ' so no dangling comma ends up in the column list.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sChampsNonOptionnels = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sChampsNonOptionnels = ""
        End If

        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sChampsNonOptionnels & ") VALUES(" & sValues & sValuesSaisiesChampsOptionnels & ")"
        Call ExecuteQuery(sQuery)

        ' After the insert, the highest key in the table is taken as the new row's number and
        ' stored in NouvNoSeq for the grid refresh.
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()

        NouvNoSeq = CInt(FBReader.GetValue(0))

        Return sQuery

    End Function

    Public Function RetQueryUPDATE() As String

        Dim sQuery As String
        Dim sAllChampsAvecValues As String
        sAllChampsAvecValues = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        ' The update targets only the row being edited; for example, with gNoSeqEnCours = 42 the
        ' statement ends with WHERE gvNoSeq = 42.
        sQuery = "UPDATE " & sTable & " SET " & sAllChampsAvecValues & " WHERE " & sChampsRef & " = " & gNoSeqEnCours.ToString

        Call ExecuteQuery(sQuery)

        Return sQuery

    End Function

    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        Call Enregistrer()

    End Sub

    Public Sub Enregistrer()

        ' The mode the caller set in gActionEnCours chooses between insert and update. If it holds
        ' neither value, nothing is written but the form still closes.
        If gActionEnCours = gAjout Then
            Call RetQueryINSERTINTO()
            ' The new key is passed so the grid can position itself on the inserted row; after an
            ' update, 0 is passed instead.
            Frm_GestionGroupesVE.RefreshGrid(True, False, False, False, 0, NouvNoSeq)
        ElseIf gActionEnCours = gModif Then
            Call RetQueryUPDATE()
            Frm_GestionGroupesVE.RefreshGrid(True, True, False, False, 0, 0)
        End If
        ' Disposing here also disposes FeuilleAppelante through the Disposed handler.
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Enter, Txt_Feuille1.Enter, Txt_Feuille2.Enter
        ' sender is used late-bound: the text box being edited is highlighted while it has focus
        ' and turns white again on Leave.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Leave, Txt_Feuille1.Leave, Txt_Feuille2.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Txt_Feuille0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille0.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then

            ' Each of the three text boxes has the same Enter-to-save behaviour as the form-level
            ' handler.
            Call Enregistrer()

        End If
    End Sub

    Private Sub Txt_Feuille1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then

            Call Enregistrer()

        End If
    End Sub

    Private Sub Txt_Feuille2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then

            Call Enregistrer()

        End If
    End Sub

    Private Sub Frm_FournisseursAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Setup runs only when the form becomes visible, not when it is hidden, and it repeats on
        ' every showing. The arrays are resized, the control lists rebuilt and the field
        ' descriptions set, then the data is loaded; LoadDataFeuille depends on all three of those
        ' steps.
        If Me.Visible = True Then

            Dim NomControleActif As String = ""

            'Dimensionnement dynamique des tableaux contenant les valeurs
            ReDim sChampsEditable(0 To NB_ChampsEditable - 1)
            ' ReDim discards the previous contents, so the field descriptions below must be
            ' assigned again after each resize.
            ReDim sTitreChampsEditable(0 To NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(0 To NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(0 To NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(0 To NB_ChampsEditable - 1)

            'Dimensionnement dynamique des tableaux contenant les valeurs des boutons " options "(handycaps)
            ReDim sNomChampsSpeciaux(0 To NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(0 To NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(0 To NB_ChampsSpeciaux - 1)

            'Dimensionnement dynamique des tableaux contenant les valeurs des comboboxes faisant office de tables de consultation
            ReDim sTableComboBox(0 To NB_ComboBox - 1, 0 To 1)
            ReDim sChampsComboBox(0 To NB_ComboBox - 1, 0 To 1)

            'This method compiles list of controls
            Call FillListeControles()

            ' Index K ties each column to the control named with K; for example, gvDescription is
            ' shown in Txt_Feuille1. Adding a field means raising NB_ChampsEditable and adding a
            ' control whose name matches.
            sChampsEditable(0) = "gvCode"
            sChampsEditable(1) = "gvDescription"
            sChampsEditable(2) = "gvNote"

            sTypeChampsEditable(0) = "texte"
            sTypeChampsEditable(1) = "texte"
            sTypeChampsEditable(2) = "texte"

            ' The control kind decides which branch of LoadDataFeuille fills the field; all three
            ' fields here are text boxes.
            sTypeControleChampsEditable(0) = "case_texte"
            sTypeControleChampsEditable(1) = "case_texte"
            sTypeControleChampsEditable(2) = "case_texte"

            Call LoadDataFeuille()

        End If

    End Sub

    Private Sub Frm_GestionGroupesVEAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

End Class
