Imports System.Data.OleDb

''' <summary>
''' A modal editor for one row of the Revenus table, keyed by rvNoSeq. Its 17 editable fields
''' (indexes 0 to 16) are tied to controls by the number at the end of each control name. Each time
''' the form becomes visible, it rebuilds its field tables and combo lists and then loads either the
''' stored row or the add-mode defaults. Enregistrer writes the row back as an INSERT or an UPDATE,
''' depending on gActionRevenusEnCours.
''' </summary>
Public Class Frm_RevenusAjoutModif
    'TYPE REVENU (rvTypeRevenu):
    '1 = LOCATION
    '2 = AUTRE REVENU
    ''TYPE RAPPORT (rvTypeRapport)
    '1=Nombre de Clients
    '2=Argent
    '3=Compte-Rendu par Loueur

    'TYPE AUTRE REVENU (rvTypeAutreRevenu)
    '1=En Argent
    '2=En Temps

    Dim sMemTempsTotal As String
    ''' <summary>
    ''' Holds the last amount typed by hand while RadioButton13_2 (manual amount) is checked.
    ''' CalculMontantTotal reuses it, and RadioButton13_1_CheckedChanged puts it back into
    ''' Txt_Feuille14 when the user returns to manual mode.
    ''' </summary>
    Dim sMemMontantTotal As String

    ''' <summary>
    ''' Stays False while VisibleChanged fills the controls, so CalculMontantTotal returns at once
    ''' during setup. It turns True only at the end of that handler.
    ''' </summary>
    Dim bFormLoadFini As Boolean = False

    ''' <summary>
    ''' Set by the calling form. In add mode, LoadDataFeuille selects the ComboBox0 entry whose
    ''' value matches it. Enregistrer overwrites it with the selected combo value before saving.
    ''' </summary>
    Public NoVehiculeEnCours As Integer = 0

    ''' <summary>
    ''' Filled from Txt_Feuille4, the start odometer, once the form is visible in modify mode.
    ''' </summary>
    Dim lMemOdoDebutModif As Long

    ''' <summary>
    ''' Add-mode default for each field index, kept as text. LoadDataFeuille reads it according to
    ''' the control kind: a list index for combos, a number for check boxes, a radio suffix for
    ''' option groups, and a date or time string for pickers.
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String
    Dim FeuilleAppelante As New Frm_Main
    ''' <summary>
    ''' Key of the row just inserted, read back in RetQueryINSERTINTO. It is passed to the grid
    ''' refresh and to the odometer update.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0


    '############################################################################

    'Déclaration des variables à utiliser pour tous les nouveaux Projets!********


    Public Const NB_ChampsEditable = 17 ' On met le max ici
    ''' <summary>
    ''' Column name for each field index. The same index is the number at the end of the bound
    ''' control's name; for example, index 14 (RVMONTANT) is Txt_Feuille14.
    ''' </summary>
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    ''' <summary>
    ''' Data format code for each field, such as "nombre0", "options2", "heure" or "argent2". It
    ''' drives how values are formatted on read and how DateTimePickers are displayed.
    ''' </summary>
    Public sTypeChampsEditable() As String
    ''' <summary>
    ''' Control kind for each field. It decides which control list LoadDataFeuille searches for
    ''' index i.
    ''' </summary>
    Public sTypeControleChampsEditable() As String
    ''' <summary>
    ''' Passed to the INSERT and UPDATE value builders along with the other field tables.
    ''' </summary>
    Public sValEnCoursChampsEditable() As String

    ''' <summary>
    ''' With this set to 0, the three special-field arrays are re-dimensioned to zero length in
    ''' VisibleChanged.
    ''' </summary>
    Public Const NB_ChampsSpeciaux = 0
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String

    ''' <summary>
    ''' Number of rows in sTableComboBox and sChampsComboBox. Column 0 holds the table or the select
    ''' list, and column 1 holds the field index of the combo that the row feeds.
    ''' </summary>
    Public NB_ComboBox As Integer = 2
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String

    ''' <summary>
    ''' Must be at least the number of "option*" field types (there are three: fields 2, 11 and 13).
    ''' Otherwise the loop that fills sListeGroupeOptions runs past the array.
    ''' </summary>
    Public Const NB_GroupeOptions = 3
    ''' <summary>
    ''' Sum of the button counts of all option groups. With three groups of 2, it is 6.
    ''' </summary>
    Dim NB_TotalRadioButtonsFeuille As Integer
    ''' <summary>
    ''' One row per radio button. Column 0 is the field index of its group, and column 1 is its
    ''' option number, starting at 1. Column 2 is not filled here.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    ''' <summary>
    ''' One row per option group. Column 1 is its button count, and column 2 is its GroupBox name.
    ''' Column 0 is not filled here.
    ''' </summary>
    Public sListeGroupeOptions(,) As String


    ''' <summary>
    ''' INSERT uses sTableSeule, while UPDATE and the row lookup use sTable. Both name the same
    ''' table here.
    ''' </summary>
    Public sTable As String = "Revenus"
    Public sTableSeule As String = "Revenus"
    Public sChampsRef As String = "rvNoSeq"
    ''' <summary>
    ''' Shared reader. Every query on this form runs through LectureFBReader into this one variable,
    ''' so each query replaces the previous result.
    ''' </summary>
    Dim FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand
    ''' <summary>
    ''' Filled by FillListeControles. LoadDataFeuille finds a field's control in these lists by name
    ''' rather than by direct reference.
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
    ''' Form-level loop variables, used as For Each iterators in several methods. One method's loop
    ''' over a variable must not call another method that iterates with the same variable.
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

'############################################################################


    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' On each activation, passes Txt_Feuille3 with the field tables, the current action and
        ' the control lists to SetFocusControle. That routine decides which control takes focus.
        SetFocusControle(Txt_Feuille3, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionRevenusEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub


'**************************
    Sub FillListeControles()
        '*************************** Pour chaque nouveau projet!***************************
        'Disposant d'une nouvelle FEUILLE
        'Il faut ajouter les Controle à sa Collection de Controle:

        CasesTexte.Clear()
        ' The lists are cleared first because this runs on every VisibleChanged. Without the
        ' clear, controls would be added again on each showing.
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        '############### CONTROLES DE LA FEUILLE ###########
        For Each Ctl In Me.Controls
            ' Only direct children of the form are scanned here. A control is kept only if both
            ' its type and its name prefix match, so a control with another name is never found by
            ' LoadDataFeuille.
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
        '###########################################################

        GroupBoxes.Add(Me.GroupBox13)
        ' GroupBox13 and GroupBox11 are added by hand next to those found above. This lets the
        ' loop below collect the radio buttons and fields inside them.
        GroupBoxes.Add(Me.GroupBox11)

        '############### CONTROLES DES GROUPES ###########
        For Each GroupBox In GroupBoxes


            ' Goes one level into each listed group box. Radio buttons are collected only here, so
            ' a radio button placed straight on the form is not in BoutonsRadio.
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
                ElseIf TypeOf Ctl Is DateTimePicker And (Ctl.Name Like "DateTimePicker*" Or Ctl.Name Like "DateTimePicker*_Time") Then
                    DateTimePicks.Add(Ctl)
                ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                    ComboBoxes.Add(Ctl)
                End If
            Next
        Next
        '###########################################################

    End Sub

    ''' <summary>
    ''' Fills every field control. In modify mode the values come from the stored row; in add mode
    ''' they come from sValAjoutParDefautChampsEditable. This runs after VisibleChanged has built
    ''' the field tables and the combo lists.
    ''' </summary>
    Sub LoadDataFeuille()

        Dim i, J As Integer
        Dim bGUI As Boolean
        Dim iValeurRadioButton As Integer


        ' Modify mode loads the row whose key was chosen in the list form that opened this one.
        If gActionRevenusEnCours = gModif Then

            ' The record number comes from whichever form opened this editor: the global revenue
            ' list or the main form.
            If bProvFrm_RevenusListeGlobale = True Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_RevenusListeGlobale.NoSeqEnCoursRevenus, NB_ChampsEditable, sChampsEditable, Me.sTable, Me.sChampsRef), Nothing)
            Else
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursRevenus, NB_ChampsEditable, sChampsEditable, Me.sTable, Me.sChampsRef), Nothing)
            End If

            ' If the row is not found, the controls keep the state set during VisibleChanged.
            If Not FBReader.Read() Then Exit Sub

            ' The bound 16 equals NB_ChampsEditable - 1. Reader column i is read as field i, so
            ' the query must list its columns in the same order as sChampsEditable.
            For i = 0 To 16

                ' gChampsAModifier names a field to highlight; its control receives focus, and a
                ' text box also gets its text selected.
                If sChampsEditable(i) = gChampsAModifier Then
                    bGUI = True
                Else
                    bGUI = False
                End If


                'Remplissage des CHAMPS TEXTE*************
                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In Me.CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then

                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")

                            If bGUI Then
                                ' Selects the whole text so that typing replaces the value.
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For

                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "datetime_picker" Then
                    For Each DateTimePick In Me.DateTimePicks
                        ' A field may be bound to DateTimePicker{i} or to DateTimePicker{i}_Time.
                        ' For example, field 7 ("heure") uses DateTimePicker7_Time.
                        If DateTimePick.Name = "DateTimePicker" & i.ToString Or DateTimePick.Name = "DateTimePicker" & i.ToString & "_Time" Then

                            ' A "NULL" result means no stored value. The picker is then set to now
                            ' and unchecked, so it shows no date.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "") = "NULL" Then
                                DateTimePick.Value = DateTime.Now.ToString()
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = CDate(FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, ""))
                                ' The picker is checked only if it shows a check box; otherwise
                                ' Checked is left alone.
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            Select Case sTypeChampsEditable(i)
                                Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    ' For "heure", the seconds are removed from the locale time
                                    ' pattern. For example, "HH:mm:ss" becomes "HH:mm".
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select


                            If bGUI Then
                                DateTimePick.Focus()
                            End If
                            Exit For

                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In Me.CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then

                            ' The stored number 1 means checked; any other number means unchecked.
                            If CInt(FBReader.GetValue(i)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For

                        End If
                    Next
                End If

                'Remplissage des CHAMPS GROUPE*************
                If sTypeControleChampsEditable(i) Like "boutons_radio*" Then

                    ' The stored option number picks the button. For example, RVTYPEREVENU = 2
                    ' checks RadioButton2_2.
                    iValeurRadioButton = FBReader.GetValue(i)

                    For Each GroupBox In Me.GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then
                            For Each RadButt In Me.BoutonsRadio
                                ' A button is checked only when a group box named GroupBox{i}
                                ' exists. The button itself is found by name in the shared
                                ' BoutonsRadio list.
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & iValeurRadioButton.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If

                'Remplissage des BOITES IMAGE***************
                If sTypeControleChampsEditable(i) = "boite_image" Then
                    For Each PicBox In Me.BoitesImage
                        If PicBox.Name = "PictureBox" & i.ToString Then

                            Try
                                ' The column holds an image file path. If the file cannot be
                                ' loaded, the picture is cleared instead of failing.
                                PicBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch
                                PicBox.Image = Nothing
                            End Try

                            Exit For

                        End If
                    Next
                End If

                If sTypeControleChampsEditable(i) = "combobox" Then
                    For Each ComboBox In Me.ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then

                            ' Items are ValueDescriptionPair entries. The first item whose Value
                            ' equals the stored id is selected; if none matches, the combo stays
                            ' at index 0 ("N/D") from setup.
                            For J = 0 To ComboBox.Items.Count - 1

                                Trace.WriteLine(FBReader.GetValue(i))

                                If CInt(FBReader.GetValue(i)) = CInt(CType(ComboBox.Items(J), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = J
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If

            Next


            ' When the revenue type is 2 (other revenue), Txt_Montant shows the same amount as
            ' Txt_Feuille14. The two Validated handlers keep them in step afterwards.
            If RadioButton2_2.Checked Then
                Txt_Montant.Text = Txt_Feuille14.Text
            End If


        ElseIf gActionRevenusEnCours = gAjout Then

            ' Add mode: each index is applied to whichever control list holds a control with the
            ' matching name.
            For i = 0 To 16


                'Remplissage des COMBO BOX*********
                For Each ComboBox In Me.ComboBoxes
                    If ComboBox.Name = "ComboBox" & i.ToString Then
                        ' The default text becomes a list index. "0" selects the "N/D" entry.
                        ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(i)
                    End If
                Next


                'Remplissage des CHAMPS TEXTE*************
                For Each Txt In Me.CasesTexte

                    If Txt.Name = "Txt_Feuille" & i.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(i)
                    End If

                Next

                Dim strTypeFormat As String
                Dim strTypeFormat2 As String

                For Each DateTimePick In Me.DateTimePicks
                    If DateTimePick.Name = "DateTimePicker" & i.ToString Or DateTimePick.Name = "DateTimePicker" & i.ToString & "_Time" Then

                        If DateTimePick.Name = "DateTimePicker" & i.ToString Then
                            ' "DateTimePicker" has 14 characters, so characters 15 and 16 give the
                            ' field index. For example, "DateTimePicker15" gives "15" and
                            ' "DateTimePicker8" gives "8". The text is converted implicitly to an
                            ' array index.
                            strTypeFormat = sTypeChampsEditable(Microsoft.VisualBasic.Mid(DateTimePick.Name, 15, 2))

                            Select Case strTypeFormat
                                Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select

                        ElseIf DateTimePick.Name = "DateTimePicker" & i.ToString & "_Time" Then
                            ' For _Time pickers, the whole name is passed through
                            ' ConvertNombreValide, and the result is used as the field index.
                            strTypeFormat2 = sTypeChampsEditable(ConvertNombreValide(DateTimePick.Name))
                            Select Case strTypeFormat2
                                Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                        End If

                    End If

                    ' A second pass over the same picker sets its value now that the format has
                    ' been set.
                    If DateTimePick.Name = "DateTimePicker" & i.ToString Or DateTimePick.Name = "DateTimePicker" & i.ToString & "_Time" Then

                        If DateTimePick.Name = "DateTimePicker" & i.ToString Then

                            ' A "NULL" default gives an unchecked picker with a check box, meaning
                            ' no value. None of the current defaults is "NULL".
                            If sValAjoutParDefautChampsEditable(i) = "NULL" Then
                                DateTimePick.ShowCheckBox = True
                                DateTimePick.Checked = False
                            Else
                                ' The date defaults come from Date.Today converted to text, and
                                ' CDate parses them back here.
                                DateTimePick.Value = CDate(sValAjoutParDefautChampsEditable(i))
                            End If

                        ElseIf DateTimePick.Name = "DateTimePicker" & i.ToString & "_Time" Then
                            If sValAjoutParDefautChampsEditable(i) = "NULL" Then
                                DateTimePick.ShowCheckBox = True
                                DateTimePick.Checked = False
                            Else
                                ' A time-only default such as "00:00" is joined to today's date,
                                ' giving midnight today. Only the time part matters to a time
                                ' picker.
                                DateTimePick.Value = CDate(Today.Date & " " & sValAjoutParDefautChampsEditable(i))
                            End If
                        End If
                    End If
                Next


                'Remplissage des Cases a cocher

                For Each Chk In Me.CasesACocher
                    If Chk.Name = "ChkBox" & i.ToString Then


                        ' A check box default must be numeric: 0 means unchecked, and any other
                        ' number means checked.
                        If CDbl(sValAjoutParDefautChampsEditable(i)) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If

                    End If
                Next

                'Remplissage des BOITES IMAGE***************
                For Each PicBox In Me.BoitesImage
                    If PicBox.Name = "PictureBox" & i.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next

                'Remplissage des CHAMPS GROUPE*************
                For Each GroupBox In Me.GroupBoxes
                    If GroupBox.Name = "GroupBox" & i.ToString Then
                        ' "GroupBox" has 8 characters, so characters 9 and 10 give the field
                        ' index. For example, "GroupBox13" with default "1" checks
                        ' RadioButton13_1.
                        iValeurRadioButton = Microsoft.VisualBasic.Mid(GroupBox.Name, 9, 2)

                        For Each RadButt In Me.BoutonsRadio
                            If RadButt.Name = "RadioButton" & iValeurRadioButton.ToString & "_" & sValAjoutParDefautChampsEditable(i) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next

                ' This runs inside the field loop, once per index. It moves ComboBox0 to the
                ' vehicle in NoVehiculeEnCours; with no match, the index set from the default
                ' stays.
                For J = 0 To ComboBox0.Items.Count - 1
                    If NoVehiculeEnCours = CLng(CType(ComboBox0.Items(J), ValueDescriptionPair).Value) Then
                        ComboBox0.SelectedIndex = J
                    End If
                Next


            Next


        End If

    End Sub


    ''' <summary>
    ''' Runs the INSERT for the current control values, then stores the new row's key in NouvNoSeq.
    ''' It returns the SQL text.
    ''' </summary>
    Function RetQueryINSERTINTO() As String
        Dim sValues, sQuery As String
        Dim strAjout As String = ""
        Dim strAjoutChampSpeciaux As String = ""

        ' The value list is built from the form's controls, using the same field tables as the
        ' column list below.
        sValues = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        ' The special-field column list is added, with a leading comma, only when it is not empty.
        If RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            strAjoutChampSpeciaux = ", " & RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else : strAjoutChampSpeciaux = ""
        End If


        ' Columns come from sChampsEditable in index order. The VALUES list must follow that same
        ' order.
        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & strAjoutChampSpeciaux & ") VALUES(" & sValues & strAjout & ")"

        ExecuteQuery(sQuery)

        ' The new key is taken as the largest rvNoSeq once the insert is done. This relies on the
        ' new row holding the largest key.
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)

        Return sQuery

    End Function

    ''' <summary>
    ''' Runs an UPDATE of every editable column for the current record and returns the SQL text.
    ''' </summary>
    Function RetQueryUPDATE() As String

        Dim sValues, sQuery As String
        sValues = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        ' The row is picked by the global gNoSeqRevenusEnCours. That global must hold the same
        ' record number that LoadDataFeuille read.
        sQuery = "UPDATE " & sTable & " SET " & sValues & " WHERE " & sChampsRef & " = " & gNoSeqRevenusEnCours.ToString
        ExecuteQuery(sQuery)

        Return sQuery

    End Function
    ''' <summary>
    ''' Checks the vehicle and client choices, saves the record, refreshes the grid of the calling
    ''' form, records an odometer reading and updates the vehicle alerts. It then closes the form.
    ''' </summary>
    Public Sub Enregistrer()

        ' A vehicle must be chosen only when the form was not opened from the main form. In that
        ' case ComboBox0 is locked to the current vehicle.
        If bProvFrm_Main = False AndAlso isPieceSel(ComboBox0) = False Then
            MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"), , "Vehicle Fleet Manager")
            ComboBox0.Focus()
            Exit Sub
        End If

        ' A client is required in every mode. isPieceSel decides whether ComboBox1 holds a real
        ' choice.
        If isPieceSel(ComboBox1) = False Then
            MsgBox(MLString.ml_string(2686, "Vous devez sélectionner un client!"), , "Vehicle Fleet Manager")
            ComboBox1.Focus()
            Exit Sub
        End If


        ' After the checks pass, the vehicle id is taken from the selected combo item and used for
        ' every step below.
        NoVehiculeEnCours = CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value


        If gActionRevenusEnCours = gAjout Then

            RetQueryINSERTINTO()
            If bProvFrm_Main = True Then
                ' The new key is passed so the calling grid can refresh around the inserted row.
                Frm_Main.RefreshDatagridRevenus(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            ElseIf bProvFrm_RevenusListeGlobale = True Then
                Frm_RevenusListeGlobale.RefreshDatagridRevenus(False, False, False, False, 0, NouvNoSeq)
            End If

            ' The end odometer (field 5) is recorded when it is above zero; otherwise the start
            ' odometer (field 4) is used. For example, start 12000 and end 0 records 12000, while
            ' end 12150 records 12150. The date comes from DateTimePicker15.
            If CLng(ConvertNombreValide(Txt_Feuille5.Text)) > 0 Then
                UpdateAjoutReleveOdo(gActionRevenusEnCours, "RV", NouvNoSeq, DateTimePicker15.Value, CLng(ConvertNombreValide(Txt_Feuille5.Text)), NoVehiculeEnCours)
            Else
                UpdateAjoutReleveOdo(gActionRevenusEnCours, "RV", NouvNoSeq, DateTimePicker15.Value, CLng(ConvertNombreValide(Txt_Feuille4.Text)), NoVehiculeEnCours)
            End If


        ElseIf gActionRevenusEnCours = gModif Then

            ' Modify mode saves with UPDATE, then repeats the refresh and odometer steps using the
            ' existing key.
            RetQueryUPDATE()
            If bProvFrm_Main = True Then
                Frm_Main.RefreshDatagridRevenus(NoVehiculeEnCours, False, False, False, False, 0, gNoSeqRevenusEnCours)
            ElseIf bProvFrm_RevenusListeGlobale = True Then
                Frm_RevenusListeGlobale.RefreshDatagridRevenus(False, False, False, False, 0, gNoSeqRevenusEnCours)
            End If

            If CLng(ConvertNombreValide(Txt_Feuille5.Text)) > 0 Then
                UpdateAjoutReleveOdo(gActionRevenusEnCours, "RV", gNoSeqRevenusEnCours, DateTimePicker15.Value, CLng(ConvertNombreValide(Txt_Feuille5.Text)), NoVehiculeEnCours)
            Else
                UpdateAjoutReleveOdo(gActionRevenusEnCours, "RV", gNoSeqRevenusEnCours, DateTimePicker15.Value, CLng(ConvertNombreValide(Txt_Feuille4.Text)), NoVehiculeEnCours)
            End If

        End If

        ' Alerts are recomputed for the vehicle after either kind of save.
        UpdateAlertes(NoVehiculeEnCours, 0, True, False, False)

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Closes without saving.
    ''' </summary>
    Private Sub btnAnnuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Frm_RevenusAjoutModif_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Shows the odometer unit of the selected vehicle in both distance labels.
    ''' </summary>
    Sub RefreshLblUnitDist()
        Lbl_UniteDist.Text = RetStrLongTypeOdometre(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value)
        Lbl_UniteDist2.Text = Lbl_UniteDist.Text

        ' When a record is added from the global list, the start odometer default is "0". In that
        ' case it is filled here with the chosen vehicle's last reading.
        If gActionRevenusEnCours = gAjout And bProvFrm_RevenusListeGlobale = True Then
            Txt_Feuille4.Text = LastOdometerReading(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value, 1).ToString()
        End If

    End Sub

    ''' <summary>
    ''' Runs the whole setup on every visibility change: field tables, control lists, combo contents
    ''' and the radio button table, then LoadDataFeuille. Code after the If runs even when the form
    ''' is being hidden.
    ''' </summary>
    Private Sub Frm_ReleveOdometreAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Dim sValFinal As String
        Dim i, J, K, iNbOption As Integer

        If Me.Visible = True Then

            ' Stops amount calculations while combos and radio buttons raise change events during
            ' setup.
            bFormLoadFini = False

            sValFinal = ""

            ' Every field table gets one slot per field index, 0 to 16.
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)


            ' With NB_ChampsSpeciaux at 0, this gives zero-length arrays.
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

            ' Each array gets NB_ComboBox rows and two columns.
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            '***************************************APPEL DE LA SUBPROC. FILLCONTROLES
            FillListeControles()

            'Remplissage des tous les CHAMPS MODIFIABLE

            sChampsEditable(0) = "rvNoVehicule"
            ' The index is also the control suffix. For example, 4 rvOdometre is Txt_Feuille4, and
            ' 8 RVDEBUTLOCATION is DateTimePicker8.
            sChampsEditable(1) = "rvNoClient"
            sChampsEditable(2) = "RVTYPEREVENU"
            sChampsEditable(3) = "RVNOFACTURE"
            sChampsEditable(4) = "rvOdometre"
            sChampsEditable(5) = "rvOdometreFin"
            sChampsEditable(6) = "rvNote"
            sChampsEditable(7) = "rvHreDebutLocation"
            sChampsEditable(8) = "RVDEBUTLOCATION"
            sChampsEditable(9) = "rvHreFinLocation"
            sChampsEditable(10) = "RVRETOURLOCATION"
            sChampsEditable(11) = "RVCALCULTOTALHEURES"
            sChampsEditable(12) = "RVTOTALHEURES"
            sChampsEditable(13) = "RVCALCULMONTANT"
            sChampsEditable(14) = "RVMONTANT"
            sChampsEditable(15) = "RVDATEAUTRETYPE"
            sChampsEditable(16) = "RVDESCRIPTION"


            'Remplissage des valeurs par défaut pour la procédure AJOUT ou la feuille vierge...

            sValAjoutParDefautChampsEditable(0) = "0"
            sValAjoutParDefautChampsEditable(1) = "0"
            sValAjoutParDefautChampsEditable(2) = "1"
            sValAjoutParDefautChampsEditable(3) = ""

            ' From the global list, the vehicle is not yet known, so "0" is used and
            ' RefreshLblUnitDist fills it later. Otherwise the last reading of the main form's
            ' current vehicle is used, and both remaining branches give that same value.
            If bProvFrm_RevenusListeGlobale = True Then
                sValAjoutParDefautChampsEditable(4) = "0"
            ElseIf LastOdometerReading(Frm_Main.NoSeqEnCours, 1) > 0 Then
                sValAjoutParDefautChampsEditable(4) = LastOdometerReading(Frm_Main.NoSeqEnCours, 1).ToString()
            Else
                sValAjoutParDefautChampsEditable(4) = LastOdometerReading(Frm_Main.NoSeqEnCours, 1).ToString()
            End If
            ' The end odometer starts equal to the start odometer.
            sValAjoutParDefautChampsEditable(5) = sValAjoutParDefautChampsEditable(4)
            sValAjoutParDefautChampsEditable(6) = ""
            ' Times are plain "HH:mm" text, joined to today's date when the form loads.
            sValAjoutParDefautChampsEditable(7) = "00:00"
            sValAjoutParDefautChampsEditable(8) = Date.Today
            sValAjoutParDefautChampsEditable(9) = "00:00"
            sValAjoutParDefautChampsEditable(10) = Date.Today
            ' A default of "1" selects the first button. For fields 11 and 13, that is computed
            ' hours and computed amount.
            sValAjoutParDefautChampsEditable(11) = "1"
            sValAjoutParDefautChampsEditable(12) = "0"
            sValAjoutParDefautChampsEditable(13) = "1"
            sValAjoutParDefautChampsEditable(14) = "0"
            sValAjoutParDefautChampsEditable(15) = Date.Today
            sValAjoutParDefautChampsEditable(16) = ""


            'Remplissage du type à mettre dans le FBWriter et/ ou FBReader
            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "nombre0"
            sTypeChampsEditable(2) = "options2"
            sTypeChampsEditable(3) = "texte"
            sTypeChampsEditable(4) = "nombre0"
            sTypeChampsEditable(5) = "nombre0"
            sTypeChampsEditable(6) = "texte"
            sTypeChampsEditable(7) = "heure"
            sTypeChampsEditable(8) = "date"
            sTypeChampsEditable(9) = "heure"
            sTypeChampsEditable(10) = "date"
            sTypeChampsEditable(11) = "options2"
            sTypeChampsEditable(12) = "nombre2"
            sTypeChampsEditable(13) = "options2"
            sTypeChampsEditable(14) = "argent2"
            sTypeChampsEditable(15) = "date"
            sTypeChampsEditable(16) = "texte"

            'Remplissage du type de composantes (propriétés) à mettre dans le FEUILLES (cases à cocher, case texte...)
            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "combobox"
            sTypeControleChampsEditable(2) = "boutons_radio2"
            sTypeControleChampsEditable(3) = "case_texte"
            sTypeControleChampsEditable(4) = "case_texte"
            sTypeControleChampsEditable(5) = "case_texte"
            sTypeControleChampsEditable(6) = "case_texte"
            sTypeControleChampsEditable(7) = "datetime_picker"
            sTypeControleChampsEditable(8) = "datetime_picker"
            sTypeControleChampsEditable(9) = "datetime_picker"
            sTypeControleChampsEditable(10) = "datetime_picker"
            sTypeControleChampsEditable(11) = "boutons_radio2"
            sTypeControleChampsEditable(12) = "case_texte"
            sTypeControleChampsEditable(13) = "boutons_radio2"
            sTypeControleChampsEditable(14) = "case_texte"
            sTypeControleChampsEditable(15) = "datetime_picker"
            sTypeControleChampsEditable(16) = "case_texte"


            'REMPLISSAGE DES COMBO BOX
            If NB_ComboBox > 0 Then

                'Remplissage des tables à joindre
                sTableComboBox(0, 0) = "Vehicules"
                ' Row 0 feeds field 0 (ComboBox0, vehicles), and row 1 feeds field 1 (ComboBox1,
                ' clients).
                sTableComboBox(0, 1) = "0"
                sTableComboBox(1, 0) = "Clients"
                sTableComboBox(1, 1) = "1"

                ' Column 0 of each result is the display text, and column 1 is the id. The ||
                ' operator concatenates strings in the SQL.
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(0, 1) = "0"
                sChampsComboBox(1, 0) = "clNom, clNoSeq"
                sChampsComboBox(1, 1) = "1"

                For i = 0 To 16
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In Me.ComboBoxes
                            If ComboBox.Name = "ComboBox" & i.ToString Then

                                ComboBox.Items.Clear()

                                For K = 0 To NB_ComboBox - 1
                                    ' The text in column 1 is compared with the integer index by
                                    ' implicit conversion.
                                    If sChampsComboBox(K, 1) = i Then
                                        sValFinal = "SELECT " & sChampsComboBox(K, 0) & " FROM " & sTableComboBox(K, 0)
                                        ' Add mode lists only active vehicles. Modify mode lists
                                        ' all vehicles, so a record for an inactive vehicle can
                                        ' still show it.
                                        If gActionRevenusEnCours = gAjout AndAlso sTableComboBox(K, 0) = "Vehicules" Then
                                            sValFinal &= " WHERE veInactif = 0"
                                        End If
                                        sValFinal &= AjoutOrderByComboBox(sTableComboBox(K, 0))
                                    End If
                                Next


                                ' Index 0 is the "N/D" entry with value 0. The real rows follow
                                ' it.
                                ComboBox.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))

                                LectureFBReader(FBReader, sValFinal, Nothing)
                                While FBReader.Read
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While

                                ' Resets each combo to "N/D" before LoadDataFeuille selects the
                                ' stored or default value.
                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                            End If
                        Next


                    End If
                Next

            End If

            '###################################

            'AJOUT DE MES OPTIONS DANS UN ARRAY
            'Calculer le nombre d'options disponibles
            ReDim sListeGroupeOptions(NB_GroupeOptions - 1, 2)

            ' With fields 2, 11 and 13 typed "options2", the rows become (2, GroupBox2), (2,
            ' GroupBox11) and (2, GroupBox13).
            K = 0
            For i = 0 To 16
                If sTypeChampsEditable(i) Like "option*" Then
                    sListeGroupeOptions(K, 1) = Val(Microsoft.VisualBasic.Mid(sTypeChampsEditable(i), 8, 2)).ToString
                    sListeGroupeOptions(K, 2) = "GroupBox" & i.ToString
                    K = K + 1
                End If
            Next


            '***
            NB_TotalRadioButtonsFeuille = 0

            ' The three counts of 2 add up to 6 buttons.
            For i = 0 To NB_GroupeOptions - 1
                NB_TotalRadioButtonsFeuille = NB_TotalRadioButtonsFeuille + CInt(sListeGroupeOptions(i, 1))
            Next

            ' One row per button, with three columns.
            ReDim sListeRadioButtons(NB_TotalRadioButtonsFeuille - 1, 2)

            'Maintenant classer tous mes radiobuttons est plus facile
            '(RadioButton, nombre d'option, options disponibles)

            Dim iElem As Integer

            iElem = 0

            For i = 0 To NB_GroupeOptions - 1

                iNbOption = sListeGroupeOptions(i, 1)

                For J = 0 To iNbOption - 1
                    ' Characters 9 and 10 of the GroupBox name give the field index. The rows
                    ' become (2,1), (2,2), (11,1), (11,2), (13,1) and (13,2).
                    sListeRadioButtons(iElem, 0) = Val(Microsoft.VisualBasic.Mid(sListeGroupeOptions(i, 2), 9, 2)).ToString
                    sListeRadioButtons(iElem, 1) = (J + 1).ToString
                    iElem = iElem + 1

                Next
            Next
            '******************

            '************REMPLISAGE AU DEPART****************************

            LoadDataFeuille()

        End If

        ' After loading, the start odometer of the edited record is kept.
        If gActionRevenusEnCours = gModif Then
            lMemOdoDebutModif = ConvertNombreValide(Txt_Feuille4.Text)
        End If

        ' From the main form, the vehicle is fixed. Both the combo and the vehicle picker button
        ' are disabled.
        If bProvFrm_Main = True Then
            ComboBox0.Enabled = False
            btnSelVehicule.Enabled = False
        End If

        ' From here on, changes to hours, vehicle or mode recompute the amount.
        bFormLoadFini = True

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    ''' <summary>
    ''' Enter saves. Esc is matched but does nothing.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar

            Case Microsoft.VisualBasic.Chr(13) 'ENTER
                Call Enregistrer()

            Case Microsoft.VisualBasic.Chr(27) 'ESC
        End Select

    End Sub

    ''' <summary>
    ''' Opens the client editor in add mode to create a client, then reloads ComboBox1 and selects
    ''' that client. The globals gActionEnCours, gNoSeqEnCours and gAnnulation are saved before the
    ''' dialog and restored after it.
    ''' </summary>
    Private Sub btnAjoutConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim J As Integer
        Dim sActionMem As Integer
        Dim lNoSeqMem As Long
        Dim sValFinal As String = ""
        Dim bAnnulationMem As Boolean

        sActionMem = gActionEnCours
        lNoSeqMem = gNoSeqEnCours
        bAnnulationMem = gAnnulation

        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        ' This flag tells the client editor which form opened it, and it is cleared as soon as the
        ' dialog closes.
        bProvFrm_RevenusAjoutModif = True

        Frm_ClientsAjoutModif.ShowDialog()
        bProvFrm_RevenusAjoutModif = False

        gActionEnCours = sActionMem
        gNoSeqEnCours = lNoSeqMem

        ' When gAnnulation is False, the dialog was not cancelled. The client list is then rebuilt
        ' with the same query pattern as setup.
        If gAnnulation = False Then
            ComboBox1.Items.Clear()
            sValFinal = "SELECT " & sChampsComboBox(1, 0) & " FROM " & sTableComboBox(1, 0)
            ComboBox1.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))

            ComboBox1.SelectedIndex = 0

            LectureFBReader(FBReader, sValFinal, Nothing)
            While FBReader.Read
                ComboBox1.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While

            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

            ' No Exit For here, so the last item matching gNoClientSelEnCours is selected.
            For J = 0 To ComboBox1.Items.Count - 1
                If gNoClientSelEnCours = CLng(CType(ComboBox1.Items(J), ValueDescriptionPair).Value) Then
                    ComboBox1.SelectedIndex = J
                End If
            Next
            FBReader.Close()
        End If
        ' Restores the cancel flag that was in place before the dialog opened.
        gAnnulation = bAnnulationMem
    End Sub

    ''' <summary>
    ''' Lets the user pick a client from Frm_Clients opened in selection mode.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim i As Integer

        ' 9999999 acts as a no-choice marker. If the dialog leaves it unchanged, no item matches
        ' and the current selection stays.
        gNoClientSelEnCours = 9999999

        Frm_Clients.bAsFenetreSelection = True
        Frm_Clients.ShowDialog()
        Frm_Clients.bAsFenetreSelection = False

        For i = 0 To ComboBox1.Items.Count - 1
            If gNoClientSelEnCours = CLng(CType(ComboBox1.Items(i), ValueDescriptionPair).Value) Then
                ComboBox1.SelectedIndex = i
            End If
        Next


    End Sub

    ''' <summary>
    ''' Same selection pattern as for clients, applied to ComboBox0 through Frm_SelVehicule.
    ''' </summary>
    Private Sub btnSelVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click

        Dim i As Integer

        ' Same no-choice marker: an unchanged value keeps the current vehicle.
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

    Private Sub Txt_Feuille0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille5.Enter, _
         Txt_Feuille6.Enter, Txt_Feuille3.Enter, Txt_Feuille4.Enter, DateTimePicker15.Enter


        ' Highlights the focused field. The Leave handler below sets it back to white.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille5.Leave, _
         Txt_Feuille6.Leave, Txt_Feuille3.Leave, Txt_Feuille4.Leave, DateTimePicker15.Leave


        sender.backcolor = Color.White
    End Sub

    ''' <summary>
    ''' The hourly rate belongs to the vehicle, so changing the vehicle updates the units, the
    ''' odometer prefill and the amount.
    ''' </summary>
    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox0.SelectedIndexChanged
        Call RefreshLblUnitDist()
        CalculMontantTotal()
    End Sub


    ''' <summary>
    ''' Txt_Montant and Txt_Feuille14 copy each other on validation, so the saved field 14 matches
    ''' what the user typed in either box.
    ''' </summary>
    Private Sub Txt_Montant_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Montant.Validated
        Txt_Feuille14.Text = Txt_Montant.Text
    End Sub

    Private Sub Txt_Feuille14_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille14.Validated
        Txt_Montant.Text = Txt_Feuille14.Text
    End Sub

    ''' <summary>
    ''' Revenue type 1 (rental) enables GroupBoxType1, and type 2 (other) enables GroupBoxType2. One
    ''' of the two boxes is always disabled.
    ''' </summary>
    Private Sub RadioButton2_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2_1.CheckedChanged
        If RadioButton2_1.Checked = True Then
            GroupBoxType1.Enabled = True
            GroupBoxType2.Enabled = False
        Else
            GroupBoxType1.Enabled = False
            GroupBoxType2.Enabled = True
        End If

    End Sub

    Private Sub RadioButton2_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2_2.CheckedChanged
        If RadioButton2_2.Checked = True Then
            GroupBoxType2.Enabled = True
            GroupBoxType1.Enabled = False
        Else
            GroupBoxType2.Enabled = False
            GroupBoxType1.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Returns the rental length in hours. The start is date picker 8 plus time picker 7, and the
    ''' end is date picker 10 plus time picker 9.
    ''' </summary>
    Function CalculTempsTotal() As Double

        Dim dblTempsTotal As Double
        Dim dateDebut As DateTime
        Dim dateFin As DateTime
        Dim strDateDebut As String
        Dim strTempsDebut As String
        Dim strDateFin As String
        Dim strTempsFin As String

        strDateDebut = DateTimePicker8.Value.Date
        strTempsDebut = String.Format("{0:t}", DateTimePicker7_Time.Value)
        ' The date and the short time are joined as text and converted back to a DateTime, so the
        ' text must parse in the current culture.
        dateDebut = strDateDebut & " " & strTempsDebut

        strDateFin = DateTimePicker10.Value.Date
        strTempsFin = String.Format("{0:t}", DateTimePicker9_Time.Value)
        dateFin = strDateFin & " " & strTempsFin

        ' Minutes divided by 60. For example, 08:00 to 17:30 on the same day is 570 minutes,
        ' giving 9.5. An end before the start gives a negative value.
        dblTempsTotal = DateDiff(DateInterval.Minute, dateDebut, dateFin) / 60

        Return dblTempsTotal

    End Function

    ''' <summary>
    ''' Writes the amount to Txt_Feuille14 in currency format and returns it. It does nothing until
    ''' setup is finished.
    ''' </summary>
    Function CalculMontantTotal() As Double

        Dim dblMontantTotal As Double = 0

        If bFormLoadFini = False Then Exit Function


        ' Computed mode: the vehicle's VETAUXHORAIREFACTURATION times the hours in Txt_Feuille12.
        ' For example, 40 × 9.5 = 380.
        If RadioButton13_1.Checked = True Then
            Dim TauxXHoraire As Double
            TauxXHoraire = RetUneValeurDBase("VETAUXHORAIREFACTURATION", "Vehicules", "WHERE veNoSeq = " & CLng(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value).ToString, "DOUBLE", False)
            dblMontantTotal = TauxXHoraire * ConvertNombreValide(Txt_Feuille12.Text)
        ElseIf RadioButton13_2.Checked = True Then
            ' Manual mode uses the remembered typed amount. If neither button is checked, the
            ' amount is 0.
            dblMontantTotal = CDbl(ConvertNombreValide(sMemMontantTotal))
        End If

        ' Formatted with the current culture's currency pattern. ConvertNombreValide parses this
        ' text back wherever it is read as a number.
        Txt_Feuille14.Text = String.Format("{0:c}", dblMontantTotal)

        Return dblMontantTotal

    End Function


    ''' <summary>
    ''' Computed hours lock the field and fill it from the pickers. Manual hours unlock it and
    ''' restore the last typed value.
    ''' </summary>
    Private Sub RadioButton11_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11_1.CheckedChanged

        If RadioButton11_1.Checked = True Then
            Txt_Feuille12.Enabled = False
            Txt_Feuille12.Text = CalculTempsTotal.ToString
        Else
            Txt_Feuille12.Enabled = True
            Txt_Feuille12.Text = sMemTempsTotal
        End If

    End Sub

    Private Sub DateTimePicker7_Time_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker7_Time.ValueChanged, DateTimePicker8.ValueChanged, DateTimePicker9_Time.ValueChanged, DateTimePicker10.ValueChanged
        ' Changing either date or either time recomputes the hours only in computed mode, with two
        ' decimals. For example, 9.5 is shown as 9.50.
        If RadioButton11_1.Checked = True Then Txt_Feuille12.Text = String.Format("{0:n2}", CalculTempsTotal)
    End Sub

    Private Sub Txt_Feuille12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille12.TextChanged

        ' Every change to the hours recomputes the amount. The value is remembered only while
        ' hours are entered by hand.
        CalculMontantTotal()
        If RadioButton11_2.Checked = True Then
            sMemTempsTotal = Txt_Feuille12.Text
        End If

    End Sub

    Private Sub Txt_Feuille14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille14.TextChanged
        ' A typed amount is remembered only in manual mode, so the computed amounts never
        ' overwrite it.
        If RadioButton13_2.Checked = True Then
            sMemMontantTotal = Txt_Feuille14.Text
        End If
    End Sub

    Private Sub RadioButton13_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13_1.CheckedChanged

        ' CheckedChanged fires when the button is selected and when it is cleared, so this one
        ' handler covers switching both ways.
        CalculMontantTotal()

        If RadioButton13_1.Checked = True Then
            Txt_Feuille14.Enabled = False
        Else
            Txt_Feuille14.Enabled = True
            ' Switching to manual puts back the last typed amount.
            Txt_Feuille14.Text = sMemMontantTotal
        End If

    End Sub
    Private Sub Frm_RevenusAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


End Class
