Imports System.Data.OleDb

Public Class Frm_DetailEntretienAjoutModif

    ''' <summary>
    ''' Set True at the start of the visible branch of the VisibleChanged handler and back to False
    ''' after it. While it is True, UpdCoutTotal, UpdCoutUn and the ComboBox1/ComboBox2
    ''' SelectedIndexChanged handlers return at once, so filling the combos and loading the record
    ''' does not overwrite the unit cost or the total.
    ''' </summary>
    Dim bFormLoadEnCours As Boolean = False
    ''' <summary>
    ''' Holds a default value for each field index and is used only when
    ''' gActionDetailEntretienEnCours = gAjout. Every entry is a string, even for numbers, booleans
    ''' and dates, and is converted implicitly where it is assigned (for example "0" becomes a
    ''' SelectedIndex of 0).
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String
    ''' <summary>
    ''' Key of the row just inserted, read back by RetQueryINSERTINTO. In add mode Enregistrer
    ''' passes it as the last argument of the Frm_Main detail grid refresh.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0

    ''' <summary>
    ''' Size of all the parallel field arrays. Index i of each array describes the same column, and
    ''' the matching control is found by name suffix: field 3 is shown in Txt_Feuille3, field 9 in
    ''' DateTimePicker9 and field 10 in GroupBox10.
    ''' </summary>
    Public Const NB_ChampsEditable As Integer = 11
    ''' <summary>
    ''' Each array is re-created with exactly NB_ChampsEditable entries whenever the form becomes
    ''' visible. sValEnCoursChampsEditable receives the current control values through
    ''' RemplirTabl_sValEnCoursChampsEditable just before each query is built.
    ''' </summary>
    Public sChampsEditable(), sTitreChampsEditable(), sTypeChampsEditable(), sTypeControleChampsEditable(), sValEnCoursChampsEditable() As String
    '0 to NB_ChampsEditable-1 de sChampsEditable() par rapport a la table correspondante ('Pi_'= Pièces, 'Co_' = Conducteurs, etc.)
    'Taille de sTypeControleChampsEditable() doit etre aussi grande (NB_ChampsEditable), avec les valeurs suivantes possibles: case_texte, datetime_picker, combobox, case_a_cocher, boite_image, combobox_cb_no_seq, case_texte_cb_no_seq, boutons_radio

    Public Const NB_ChampsSpeciaux As Integer = 0
    ''' <summary>
    ''' With NB_ChampsSpeciaux = 0 these arrays are re-dimensioned to zero length. The special-field
    ''' part of the INSERT column list therefore depends only on what RetListeChamps returns for an
    ''' empty list.
    ''' </summary>
    Public sNomChampsSpeciaux(), sValChampsSpeciaux(), sTypeChampsSpeciaux() As String
    'Par rapport a la table sTable (ex: "" si champs de type produit avec addition "datesubstracted" comme table cb_no_seq
    'sValTousChampsSpeciaux() ne sera pas utilisée (jamais gardée dans les 2 feuilles); elle vient de sValAjoutParDefautChampsEditable()
    'Taille de sTypeChampsSpeciaux() doit etre aussi hrande (NB_ChampsSpeciaux), avec les valeurs suivantes possibles: text, counter, currency, product, datesubtract, datedifference

    'Variables combo boxes
    Public NB_ComboBox As Integer = 3 'N.B. ComboBoxes AJOUTÉES A LA MAIN LORS DE CHAQUE VENTILATION OU ZONE!! REPRENDRE ICI LA LISTE DES COMBOBX
    ''' <summary>
    ''' Row k describes one combo source. sTableComboBox(k, 0) is the table and sChampsComboBox(k,
    ''' 0) the select list, with the display text first and the key second. The (k, 1) column holds
    ''' the field index i of the ComboBox{i} that the row feeds.
    ''' </summary>
    Public sTableComboBox(,), sChampsComboBox(,) As String

    'Variables groupes d'options
    Public Const NB_GroupeOptions As Integer = 1
    ''' <summary>
    ''' Sum of the button counts of all option groups, computed from the option&lt;n&gt; field
    ''' types; it sizes the rows of sListeRadioButtons.
    ''' </summary>
    Dim NB_TotalRadioButtonsFeuille As Integer 'doit etre assez grande pour colonnes vides si plusieurs groupes de boutons-radio
    Public sListeRadioButtons(,), sListeGroupeOptions(,) As String
    'sListeGroupeOptions( , 0) = Titre; sListeGroupeOptions( , 1) = sValAjoutParDefautChampsEditable associée; sListeGroupeOptions( , 2) = Nom ("GroupBox1", "GroupBox2", ...)
    'sListeRadioButtons( , 0) et sListeRadioButtons( , 1) = valeurs associées; sListeRadioButtons( , 2) = "0" pour "Test0", "Test1", ... (même ordre que sListeGroupeOptions(t,1))

    Public sTable As String = "DetailEntretiens"
    ''' <summary>
    ''' Table named in the INSERT statements and in the MAX query, while UPDATE uses sTable; both
    ''' hold the same name here.
    ''' </summary>
    Public sTableSeule As String = "DetailEntretiens"
    ''' <summary>
    ''' Key column used both in the UPDATE WHERE clause and to read back the highest key after an
    ''' insert.
    ''' </summary>
    Public sChampsRef As String = "deNoSeq"

    ''' <summary>
    ''' Shared reader that each LectureFBReader call in this form reassigns, so a new query replaces
    ''' whatever reader another method left in it.
    ''' </summary>
    Dim FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand

    ''' <summary>
    ''' Rebuilt by FillListeControles. LoadDataFeuille and the combo-filling loop search these lists
    ''' by control name instead of using the designer fields directly.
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
    ''' Class-level loop variables. Every For Each that iterates with them overwrites the same
    ''' field, so after a loop each one holds the last control visited.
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

    '------------------------------------------------------------------------------------------------------------------------

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not only the first. It hands the field descriptors and control
        ' lists to the shared focus helper, with Txt_Feuille3 as the first argument.
        SetFocusControle(Txt_Feuille3, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionDetailEntretienEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    ''' <summary>
    ''' Must run before LoadDataFeuille and the combo-filling loop, which find controls only through
    ''' these lists. It scans the form's top-level controls, then one level inside each collected
    ''' GroupBox, then GroupBox3 directly.
    ''' </summary>
    Public Sub FillListeControles()
        ' Clearing first keeps repeated visibility changes from adding the same controls again.
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        ' Only names with the expected prefix are collected, so a control of a matching type but
        ' named otherwise never enters the lists.
        For Each Ctl In Controls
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

        ' Radio buttons are looked for only inside the collected group boxes, so a RadioButton
        ' placed directly on the form is not collected.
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

        ' Inside GroupBox3 only text boxes, check boxes and date pickers are collected; picture
        ' boxes and combo boxes there are not.
        For Each Ctl In GroupBox3.Controls
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(Ctl)
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(Ctl)
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(Ctl)
            End If
        Next

    End Sub

    ''' <summary>
    ''' In modify mode this reads one row and pushes each column into the control whose name ends
    ''' with its index; in add mode it applies sValAjoutParDefautChampsEditable instead. Columns are
    ''' read by position i, so the query from RetQuerySelonNoSeq must return the fields in
    ''' sChampsEditable order.
    ''' </summary>
    Public Sub LoadDataFeuille()
        'ATTENTION: cette fonction utilise dans certains cas gActionDetailEntretienEnCours = 1 et gNoSeqDetailEntretienEnCours et dans d'autres cas gActionDetailEntretienEnCours = 2 et gNoSeqDetailEntretienEnCours
        Dim i As Integer
        Dim j As Integer
        Dim bisChamsAModifier As Boolean

        Dim Nombre0 As Integer

        ' The row key comes from whichever origin flag is set, tested in this order. When no flag
        ' is set, Frm_Main's current maintenance detail key is used.
        If gActionDetailEntretienEnCours = gModif Then

            'CAS FEUILLE CONTENU DU DETAIL DES PANNES
            If bProvModifDetailPannes Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursDetailPannes, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)

                'CAS FEUILLE CONTENU DU DETAIL DES WORKORDERS
            ElseIf bProvModifDetailWorkOrders Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursDetailWorkOrders, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)

                'CAS FEUILLE CONTENU DU DETAIL DES ENTRETIENS GLOBAL
            ElseIf bProvFrm_EntretiensEffectuesListeGlobale Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_EntretiensEffectuesListeGlobale.NoSeqEnCoursDetailEntretien, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)

                'CAS FEUILLE CONTENU DU DETAIL DES WORKORDERS GLOBAL
            ElseIf bProvFrm_WorkOrdersListeGlobale Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_WorkOrdersListeGlobale.NoSeqEnCoursDetailWorkOrder, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)

            Else
                'CAS FEUILLE CONTENU DU DETAIL DES ENTRETIENS
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursDetailEntretien, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            End If

            ' If the key matches no row, the controls keep the values they already had and no
            ' defaults are applied either.
            If Not FBReader.Read() Then Exit Sub

            'POUR CHAQUE CHAMPS EDITABLE ET SPÉCIAL, ON LUI MET LA VALEUR CONTENUE DANS LA DATABASE:
            'Changement de text box
            For i = 0 To NB_ChampsEditable - 1
                ' Only the field named by gChampsAModifier gets its text selected and the focus,
                ' so opening the form for a given column places the cursor there.
                If sChampsEditable(i) = gChampsAModifier Then 'pour sélectionner le text box sur le champs a modifier seulement
                    bisChamsAModifier = True
                Else
                    bisChamsAModifier = False
                End If

                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                            If bisChamsAModifier Then
                                ' Selecting the whole text lets the user's typing replace the old
                                ' value outright.
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Changement de case de date et heure
                If sTypeControleChampsEditable(i) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & i.ToString Then
                            ' A "NULL" result from FormatChampsDBase means the column is empty.
                            ' The picker is then set to now but left unchecked, so it shows no
                            ' date.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "") = "NULL" Then
                                DateTimePick.Value = DateTime.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                                ' Checked is forced only on pickers that show a checkbox; the
                                ' others have no unchecked state.
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If

                            ' "heure" uses the system time pattern with ":ss" removed, showing
                            ' hours and minutes only. "heure:ss" keeps the standard time format
                            ' with seconds.
                            Select Case sTypeChampsEditable(i)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select

                            If bisChamsAModifier Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Changement de case a cocher
                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then
                            ' The stored value is converted to an integer, and only 1 checks the
                            ' box; 0 or any other number clears it.
                            If CInt(FBReader.GetValue(i)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Changement de bouton-radio
                If sTypeControleChampsEditable(i) Like "boutons_radio*" Then
                    ' The stored option number picks the button named RadioButton{i}_{n}. For
                    ' field 10, a value of 4 checks RadioButton10_4, which UpdRadBtn then treats
                    ' as the matériel mode.
                    Nombre0 = FBReader.GetValue(i)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & Nombre0.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If

                'Changement de zone d'image
                If sTypeControleChampsEditable(i) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & i.ToString Then
                            Try
                                ' The column holds a file path. If the file cannot be loaded as an
                                ' image, the box is cleared instead of raising an error.
                                PicBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If

                'Changement de Combobox
                If sTypeControleChampsEditable(i) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then
                            ' Items are ValueDescriptionPair entries, and the item whose Value
                            ' equals the stored key is selected. Fields 0 and 1 share the column
                            ' deNoPiece, so the same key is searched in both ComboBox0 and
                            ' ComboBox1. Where the key is absent, the index set during filling
                            ' stays.
                            For j = 0 To ComboBox.Items.Count - 1
                                If CInt(FBReader.GetValue(i)) = CInt(CType(ComboBox.Items.Item(j), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = j
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If

            Next i

            'CAS AJOUT, ON MET LES VALEURS PAR DÉFAUT POUR CHAQUE CHAMP EDITABLE
        ElseIf gActionDetailEntretienEnCours = gAjout Then
            'Changement de text box
            For i = 0 To NB_ChampsEditable - 1

                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & i.ToString Then
                        ' The default string, for example "0", is converted to an index, so each
                        ' combo starts on its first item.
                        ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(i)
                    End If
                Next

                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & i.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(i)
                    End If
                Next

                For Each DateTimePick In DateTimePicks
                    'Le cas de la date seulement (pas les DateTimePicker temps)
                    If DateTimePick.Name = "DateTimePicker" & i.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        Select Case sTypeChampsEditable(CType(Mid(DateTimePick.Name, 15, 2), Integer))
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
                        ' A "NULL" default shows an unchecked checkbox so the field starts empty.
                        ' Otherwise the default string is parsed into Value; field 9, for example,
                        ' starts at today plus one year.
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
                        ' "0" compares equal to the number 0, so only a nonzero default checks the
                        ' box.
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
                        ' Characters 9 and 10 of the name are the field index after "GroupBox".
                        ' Only a button whose suffix equals the default value is checked; if no
                        ' button has that suffix, the group keeps its current state.
                        Nombre0 = Mid(GroupBox.Name, 9, 2)
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & Nombre0.ToString & "_" & sValAjoutParDefautChampsEditable(i) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next

            Next i
        End If

    End Sub

    ''' <summary>
    ''' Builds and runs the INSERT for a new detail line, then reads the highest key back into
    ''' NouvNoSeq and returns the SQL text. The control values are captured at the start, so it must
    ''' be called while the controls still hold the user's input.
    ''' </summary>
    Public Function RetQueryINSERTINTO() As String

        Dim i As Integer
        Dim QueryString, sValeurs As String
        Dim QueryString2 As String = ""

        RemplirTabl_sValEnCoursChampsEditable(Me)

        'AJOUT D'UNE NOUVELLE ENTRÉE:
        sValeurs = ""

        ' Fields 0 and 1 both map to deNoPiece, and the column list collapses them into one
        ' deNoPiece, so exactly one of them supplies a value. Field 1 is used only in matériel
        ' mode (RadioButton10_4); with 10_1, 10_2 or 10_3 checked, field 0 goes in, carrying
        ' ComboBox0's value.
        For i = 0 To NB_ChampsEditable - 1

            If RadioButton10_1.Checked = True AndAlso i = 1 Then
                Continue For
            ElseIf RadioButton10_4.Checked = True AndAlso i = 0 Then
                Continue For
            ElseIf RadioButton10_1.Checked = True OrElse RadioButton10_4.Checked = True OrElse i <> 1 Then
                If sTypeChampsEditable(i) <> "image" Then
                    ' Fields 0 to 9 end with ", " and field 10 is appended last without one, so a
                    ' full list needs no trimming. An image-typed field would be skipped here.
                    If i < 10 Then
                        sValeurs = sValeurs & sValEnCoursChampsEditable(i) & ", "
                    ElseIf i = 10 Then
                        sValeurs = sValeurs & sValEnCoursChampsEditable(i)
                    End If
                End If
            End If
        Next i

        ' Mid at Len-1 reads the second-to-last character, which is the comma of a trailing ", ";
        ' the pair is cut and replaced by a space.
        If Mid(sValeurs, Len(sValeurs) - 1, 1) = "," Then
            sValeurs = Mid(sValeurs, 1, Len(sValeurs) - 2) & " "
        End If

        Dim sSuiteValuesINSERT As String = ""
        If Mid(sValeurs, Len(sValeurs) - 1, 1) = "," Then
            sValeurs = Mid(sValeurs, 1, Len(sValeurs) - 2) & " "
        End If

        'Pour les champs spéciaux fixes:
        If RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            QueryString2 = ", " & RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            QueryString2 = ""
        End If

        'DETAIL_PANNES.deLieAUnePanne = 1 Si c'est une pièce ajouté (ou matériel) pour le détail d'une panne
        If bProvModifDetailPannes = True Then
            QueryString = "INSERT INTO " & sTableSeule & " (deLieAUnePanne, deNoEntretien, " & Replace(RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True), "deNoPiece, deNoPiece", "deNoPiece") & QueryString2 & ") VALUES(1, " & Frm_Main.NoSeqEnCoursPannes.ToString & ", " & sValeurs & sSuiteValuesINSERT & ")"

            'DETAIL_ENTRETIEN.deLieAUnWorkOrder = 1 Si c'est une pièce ajouté (ou matériel) pour le détail d'un WorkOrder
        ElseIf bProvModifDetailWorkOrders = True Then
            QueryString = "INSERT INTO " & sTableSeule & " (deLieAUnWorkOrder, deNoEntretien, " & Replace(RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True), "deNoPiece, deNoPiece", "deNoPiece") & QueryString2 & ") VALUES(1, " & Frm_Main.NoSeqEnCoursWorkOrders.ToString & ", " & sValeurs & sSuiteValuesINSERT & ")"
        ElseIf bProvFrm_EntretiensEffectuesListeGlobale = True Then
            QueryString = "INSERT INTO " & sTableSeule & " (deLieAUnePanne, deNoEntretien, " & Replace(RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True), "deNoPiece, deNoPiece", "deNoPiece") & QueryString2 & ") VALUES(0, " & Frm_EntretiensEffectuesListeGlobale.NoSeqEnCoursEntretien.ToString & ", " & sValeurs & sSuiteValuesINSERT & ")"

            'DETAIL_WORKORDER.deLieAUnWorkOrder = 1 Si c'est un WorkOrder dans la liste global des entretiens à faire (ajouté à la main)
        ElseIf bProvFrm_WorkOrdersListeGlobale = True Then
            QueryString = "INSERT INTO " & sTableSeule & " (deLieAUnWorkOrder, deNoEntretien, " & Replace(RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True), "deNoPiece, deNoPiece", "deNoPiece") & QueryString2 & ") VALUES(1, " & Frm_WorkOrdersListeGlobale.NoSeqEnCoursWorkOrder.ToString & ", " & sValeurs & sSuiteValuesINSERT & ")"

        Else
            QueryString = "INSERT INTO " & sTableSeule & " (deLieAUnePanne, deNoEntretien, " & Replace(RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True), "deNoPiece, deNoPiece", "deNoPiece") & QueryString2 & ") VALUES(0, " & Frm_Main.NoSeqEnCoursEntretien.ToString & ", " & sValeurs & sSuiteValuesINSERT & ")"
        End If

        ExecuteQuery(QueryString)

        'Récupère le No du nouveau détail
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)

        Return QueryString

    End Function

    ''' <summary>
    ''' Builds and runs an UPDATE of the row whose deNoSeq equals gNoSeqDetailEntretienEnCours,
    ''' setting each included field to its captured value, and returns the SQL text.
    ''' </summary>
    Public Function RetQueryUPDATE() As String

        Dim i As Integer
        Dim QueryString As String
        Dim sValeurs As String = ""
        RemplirTabl_sValEnCoursChampsEditable(Me)

        'MODIFIER ENTRÉE EXISTANTE:
        For i = 0 To NB_ChampsEditable - 1

            ' Piece mode (10_1) writes field 0 and skips field 1, and matériel mode (10_4) writes
            ' field 1 and skips field 0. The other two modes write neither, so deNoPiece keeps its
            ' stored value for labour and other lines.
            If RadioButton10_1.Checked = True Then
                If i = 1 Then Continue For
            ElseIf RadioButton10_4.Checked = True Then
                If i = 0 Then Continue For
            ElseIf i = 1 Or i = 0 Then
                Continue For
            End If

            If sTypeChampsEditable(i) <> "image" Then
                ' Each entry is "column = value"; for example, field 3 with a captured value V
                ' adds "deQte = V, ".
                If i < 10 Then
                    sValeurs = sValeurs & sChampsEditable(i) & " = " & sValEnCoursChampsEditable(i) & ", "
                ElseIf i = 10 Then
                    sValeurs = sValeurs & sChampsEditable(i) & " = " & sValEnCoursChampsEditable(i)
                End If
            End If

        Next i

        If Mid(sValeurs, Len(sValeurs) - 1, 1) = "," Then
            sValeurs = Mid(sValeurs, 1, Len(sValeurs) - 2) & " "
        End If

        QueryString = "UPDATE " & sTable & " SET " & sValeurs & " WHERE " & sChampsRef & " = " & gNoSeqDetailEntretienEnCours.ToString

        ExecuteQuery(QueryString)
        Return QueryString

    End Function

    ''' <summary>
    ''' The warranty reference, the expiry date and their labels are usable only while the warranty
    ''' box ChkBox7 is checked.
    ''' </summary>
    Public Sub UpdChkGarantie()

        If ChkBox7.Checked = True Then
            Txt_Feuille8.Enabled = True
            DateTimePicker9.Enabled = True
            Label7.Enabled = True
            Label6.Enabled = True
        Else
            Txt_Feuille8.Enabled = False
            DateTimePicker9.Enabled = False
            Label7.Enabled = False
            Label6.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Switches the form between the four expense types, RadioButton10_1 to 10_4. It sets which
    ''' lookup combo or description box is visible, whether the warranty area is active, the caption
    ''' and unit labels, and whether the select and add buttons show. In add mode it also refreshes
    ''' the unit cost for the new type.
    ''' </summary>
    Public Sub UpdRadBtn()
        If RadioButton10_1.Checked Then
            ComboBox0.Visible = True
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            Txt_Feuille6.Visible = False
            ' Only this branch enables GroupBox3 and leaves the warranty fields to follow ChkBox7.
            GroupBox3.Enabled = True
            ChkBox7.Enabled = True
            UpdChkGarantie()

            Lbl_Descr.Text = ml_string(1581, "Pièce :")
            Lbl_Unit.Text = ""

            btnAjout.Visible = True
            btnSel.Visible = True

        ElseIf RadioButton10_2.Checked Then
            ComboBox0.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = True
            Txt_Feuille6.Visible = False
            GroupBox3.Enabled = False
            ChkBox7.Enabled = False
            Txt_Feuille8.Enabled = False
            DateTimePicker9.Enabled = False
            Label7.Enabled = False
            Label6.Enabled = False
            ' Unchecking ChkBox7 raises its CheckedChanged handler, which runs UpdChkGarantie and
            ' keeps the fields disabled. The reference text is cleared as well.
            ChkBox7.Checked = False
            Txt_Feuille8.Text = ""

            Lbl_Descr.Text = ml_string(1593, "Technicien :")
            ' The unit label shows the hours text for technician lines.
            Lbl_Unit.Text = ml_string(1577, "hres")

            btnAjout.Visible = True
            btnSel.Visible = True

        ElseIf RadioButton10_3.Checked Then
            ComboBox0.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            Txt_Feuille6.Visible = True
            GroupBox3.Enabled = False
            ChkBox7.Enabled = False
            Txt_Feuille8.Enabled = False
            DateTimePicker9.Enabled = False
            Label7.Enabled = False
            Label6.Enabled = False
            ChkBox7.Checked = False
            Txt_Feuille8.Text = ""

            Lbl_Descr.Text = ml_string(2251, "Description:")
            Lbl_Unit.Text = ""

            ' Free-text lines have no item to pick or create, so both lookup buttons are hidden.
            btnAjout.Visible = False
            btnSel.Visible = False

        ElseIf RadioButton10_4.Checked = True Then
            ComboBox0.Visible = False
            ComboBox1.Visible = True
            ComboBox2.Visible = False
            Txt_Feuille6.Visible = False
            GroupBox3.Enabled = False
            ChkBox7.Enabled = False
            Txt_Feuille8.Enabled = False
            DateTimePicker9.Enabled = False
            Label7.Enabled = False
            Label6.Enabled = False
            ChkBox7.Checked = False
            Txt_Feuille8.Text = ""

            Lbl_Descr.Text = ml_string(2250, "Matériel :")
            Lbl_Unit.Text = ""

            btnAjout.Visible = True
            btnSel.Visible = True

        End If

        ' In modify mode the stored unit cost is kept here; only a new line takes the current cost
        ' of the chosen item.
        If gActionDetailEntretienEnCours = gAjout Then
            UpdCoutUn()
        End If

    End Sub

    ''' <summary>
    ''' Validates the selection, writes the line, adjusts piece stock, refreshes the calling form's
    ''' grids, then closes this form. When a check fails, it shows a message, focuses the combo and
    ''' returns without saving, leaving the form open.
    ''' </summary>
    Public Sub Enregistrer()

        Dim NoSeqPieceOuMat As Integer = 0
        If gActionDetailEntretienEnCours = gAjout Then
            If RadioButton10_1.Checked Then
                ' Pieces and matériel need a chosen item, and its key is kept for the stock
                ' update. Technician and other lines skip this check and leave NoSeqPieceOuMat at
                ' 0.
                If Not isPieceSel(ComboBox0) Then
                    MsgBox(ml_string(2249, "Vous devez sélectionner une pièce!"))
                    ComboBox0.Focus()
                    Exit Sub
                Else
                    NoSeqPieceOuMat = CType(ComboBox0.SelectedItem, ValueDescriptionPair).Value
                End If
            ElseIf RadioButton10_4.Checked Then
                If Not isPieceSel(ComboBox1) Then
                    MsgBox(ml_string(2248, "Vous devez sélectionner un item de matériel!"))
                    ComboBox1.Focus()
                    Exit Sub
                Else
                    NoSeqPieceOuMat = CType(ComboBox1.SelectedItem, ValueDescriptionPair).Value
                End If
            End If
            ' The INSERT runs before the stock change and sets NouvNoSeq, which the refresh below
            ' uses.
            RetQueryINSERTINTO()

            'Update inventaire réserves dans qui débute la durée en main
            If NoSeqPieceOuMat > 0 Then
                ExecuteQuery("UPDATE Pieces SET piQteEnMain = piQteEnMain - " & FormatValMoneyDBase(Txt_Feuille3.Text) & " WHERE piNoSeq = " & NoSeqPieceOuMat)
            End If

            ' Each origin refreshes its own header grid, then its detail grid. The Frm_Main cases
            ' pass NouvNoSeq as the last argument, while the global-list forms get 0.
            If bProvModifDetailPannes Then 'Si on provient du détail des pannes
                Frm_Main.RefreshDatagridPannes(Frm_Main.NoSeqEnCours, False, False, False, False, 0, Frm_Main.NoSeqEnCoursPannes)
                Frm_Main.RefreshDatagridDetailPannes(Frm_Main.NoSeqEnCoursPannes, False, False, False, False, 0, NouvNoSeq)

            ElseIf bProvModifDetailWorkOrders Then 'Si on provient du détail des workorders
                Frm_Main.RefreshDatagridWorkOrders(Frm_Main.NoSeqEnCours, False, False, False, False, 0, Frm_Main.NoSeqEnCoursWorkOrders)
                Frm_Main.RefreshDatagridDetailWorkOrders(Frm_Main.NoSeqEnCoursWorkOrders, False, False, False, False, 0, NouvNoSeq)

            ElseIf bProvFrm_EntretiensEffectuesListeGlobale Then 'Si on provient de la feuille détail des entretiens à faire ajoutés à la main (la listeglobal)
                Frm_EntretiensEffectuesListeGlobale.RefreshDatagridEntretien(False, False, False, False, 0, Frm_EntretiensEffectuesListeGlobale.NoSeqEnCoursEntretien)
                Frm_EntretiensEffectuesListeGlobale.RefreshDatagridDetailEntretien(Frm_EntretiensEffectuesListeGlobale.NoSeqEnCoursEntretien, True, False, False, False, 0, 0)

            ElseIf bProvFrm_WorkOrdersListeGlobale Then 'Si on provient de la feuille détail des workorders ajoutés à la main (la listeglobal)
                Frm_WorkOrdersListeGlobale.RefreshDatagridWorkOrder(False, False, False, False, 0, Frm_WorkOrdersListeGlobale.NoSeqEnCoursWorkOrder)
                Frm_WorkOrdersListeGlobale.RefreshDatagridDetailWorkOrder(Frm_WorkOrdersListeGlobale.NoSeqEnCoursWorkOrder, True, False, False, False, 0, 0)

            Else 'Si on provient du détail des entretiens
                Frm_Main.RefreshDatagridEntretien(Frm_Main.NoSeqEnCours, False, False, False, False, 0, Frm_Main.NoSeqEnCoursEntretien)
                Frm_Main.RefreshDatagridDetailEntretien(Frm_Main.NoSeqEnCoursEntretien, False, False, False, False, 0, NouvNoSeq)
            End If

        ElseIf gActionDetailEntretienEnCours = gModif Then
            If RadioButton10_1.Checked Then
                If Not isPieceSel(ComboBox0) Then
                    MsgBox(ml_string(2249, "Vous devez sélectionner une pièce!"))
                    ComboBox0.Focus()
                    Exit Sub
                Else
                    NoSeqPieceOuMat = CType(ComboBox0.SelectedItem, ValueDescriptionPair).Value
                End If
            ElseIf RadioButton10_4.Checked Then
                If Not isPieceSel(ComboBox1) Then
                    MsgBox(ml_string(2248, "Vous devez sélectionner un item de matériel!"))
                    ComboBox1.Focus()
                    Exit Sub
                Else
                    NoSeqPieceOuMat = CType(ComboBox1.SelectedItem, ValueDescriptionPair).Value
                End If
            End If
            ' The previous quantity and piece are read before RetQueryUPDATE overwrites them.
            ' Adjusting stock after the UPDATE would compare against the new values.
            If NoSeqPieceOuMat > 0 Then
                Dim Dr_coût As OleDbDataReader = Nothing
                If NoSeqPieceOuMat > 0 Then
                    LectureFBReader(Dr_coût, "SELECT deQte, deNoPiece FROM DetailEntretiens WHERE deNoSeq = " & gNoSeqDetailEntretienEnCours.ToString, Nothing)
                    Dr_coût.Read()

                    'Update inventaire réserves dans qui débute la durée en main
                    Dim PrevQte As Double = CDbl(Dr_coût.GetValue(0))
                    ' An empty deNoPiece reads as 0, so a line that had no item is compared as key
                    ' 0.
                    Dim PrevNoPiece As Integer = If(IsDBNull(Dr_coût.GetValue(1)), 0, CInt(Dr_coût.GetValue(1)))
                    Dr_coût.Close()
                    ' Same item: only the difference is applied, so a previous 5 and a new 3 give
                    ' piQteEnMain + 2. Different item: the old item gets its full previous
                    ' quantity back and the new item loses the new quantity.
                    If PrevNoPiece = NoSeqPieceOuMat Then
                        ExecuteQuery("UPDATE Pieces SET piQteEnMain = piQteEnMain + " & FormatValMoneyDBase((PrevQte - ConvertNombreValide(Txt_Feuille3.Text)).ToString) & " WHERE piNoSeq = " & NoSeqPieceOuMat)
                    Else
                        ExecuteQuery("UPDATE Pieces SET piQteEnMain = piQteEnMain + " & FormatValMoneyDBase(PrevQte.ToString) & " WHERE piNoSeq = " & PrevNoPiece)
                        ExecuteQuery("UPDATE Pieces SET piQteEnMain = piQteEnMain - " & FormatValMoneyDBase(Txt_Feuille3.Text) & " WHERE piNoSeq = " & NoSeqPieceOuMat)
                    End If
                End If
            End If
            ' Captures the controls and writes the row after the stock has been adjusted.
            RetQueryUPDATE()

            ' Same refresh sequence as for an add, but the Frm_Main detail grids get the detail
            ' key the form was opened with.
            If bProvModifDetailPannes Then 'Si on provient du détail des pannes
                Frm_Main.RefreshDatagridPannes(Frm_Main.NoSeqEnCours, False, False, False, False, 0, Frm_Main.NoSeqEnCoursPannes)
                Frm_Main.RefreshDatagridDetailPannes(Frm_Main.NoSeqEnCoursPannes, False, False, False, False, 0, Frm_Main.NoSeqEnCoursDetailPannes)

            ElseIf bProvModifDetailWorkOrders Then 'Si on provient du détail des workorders
                Frm_Main.RefreshDatagridWorkOrders(Frm_Main.NoSeqEnCours, False, False, False, False, 0, Frm_Main.NoSeqEnCoursWorkOrders)
                Frm_Main.RefreshDatagridDetailWorkOrders(Frm_Main.NoSeqEnCoursWorkOrders, False, False, False, False, 0, Frm_Main.NoSeqEnCoursDetailWorkOrders)

            ElseIf bProvFrm_EntretiensEffectuesListeGlobale Then 'Si on provient de la feuille détail des entretiens à faire ajoutés à la main (la listeglobal)
                Frm_EntretiensEffectuesListeGlobale.RefreshDatagridEntretien(False, False, False, False, 0, Frm_EntretiensEffectuesListeGlobale.NoSeqEnCoursEntretien)
                Frm_EntretiensEffectuesListeGlobale.RefreshDatagridDetailEntretien(Frm_EntretiensEffectuesListeGlobale.NoSeqEnCoursEntretien, True, False, False, False, 0, 0)

            ElseIf bProvFrm_WorkOrdersListeGlobale Then 'Si on provient de la feuille détail des workorders ajoutés à la main (la listeglobal)
                Frm_WorkOrdersListeGlobale.RefreshDatagridWorkOrder(False, False, False, False, 0, Frm_WorkOrdersListeGlobale.NoSeqEnCoursWorkOrder)
                Frm_WorkOrdersListeGlobale.RefreshDatagridDetailWorkOrder(Frm_WorkOrdersListeGlobale.NoSeqEnCoursWorkOrder, True, False, False, False, 0, 0)

            Else 'Si on provient du détail des entretiens
                Frm_Main.RefreshDatagridEntretien(Frm_Main.NoSeqEnCours, False, False, False, False, 0, Frm_Main.NoSeqEnCoursEntretien)
                Frm_Main.RefreshDatagridDetailEntretien(Frm_Main.NoSeqEnCoursEntretien, False, False, False, False, 0, Frm_Main.NoSeqEnCoursDetailEntretien)
            End If
        End If
        ' Closing then disposing means these controls and lists are not reused after a save.
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Runs the whole setup each time the form becomes visible: it sizes and fills the field
    ''' arrays, collects the controls, fills the three lookup combos, builds the option-group and
    ''' radio tables, then loads the record or the defaults. The three calls after the If run on
    ''' every visibility change, including when the form is hidden.
    ''' </summary>
    Private Sub Frm_EntretiensAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i, k As Integer
        Dim sSQLQuery As String = ""
        If Me.Visible Then
            bFormLoadEnCours = True

            'REDIM DES TABLEAUX EXACTEMENT COMME LEUR TAILLE:
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            ' NB_ChampsSpeciaux is 0, so these become empty arrays.
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

            'Variables combo boxe
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            Me.Text = ml_string(2252, "Ajout/modification de dépense d'entretien")

            ' Controls are collected before any of the lookups by name below.
            FillListeControles()

            'REMPLIR TABLEAUX POUR CHAMPS EDITABLE ET POUR CONSTRUCTION DE LA QUERY:
            'pour esquiver le champ deNoSeq
            sChampsEditable(0) = "deNoPiece"
            sChampsEditable(1) = "deNoPiece"
            sChampsEditable(2) = "deNoTechnicien"
            sChampsEditable(3) = "deQte"
            sChampsEditable(4) = "deCoutUn"
            sChampsEditable(5) = "deNote"
            sChampsEditable(6) = "deDescrAutres"
            sChampsEditable(7) = "dePieceGarantie"
            sChampsEditable(8) = "deRefGarantie"
            sChampsEditable(9) = "DEDATEEXPIRATIONGARANTIE"
            sChampsEditable(10) = "deTypeFrais"

            'REMPLIR LES DIFFÉRENTS TABLEAUX AVEC LES VALEURS PAR DÉFAUT DE AJOUT (UNIQUEMENT, PAS MODIFICATION)
            sValAjoutParDefautChampsEditable(0) = "0"
            sValAjoutParDefautChampsEditable(1) = "0"
            sValAjoutParDefautChampsEditable(2) = "0"
            ' The quantity defaults to 1 with two decimals and the unit cost to zero in the
            ' current currency format, so the total starts at zero.
            sValAjoutParDefautChampsEditable(3) = FormatNumber("1", 2)
            sValAjoutParDefautChampsEditable(4) = String.Format("{0:c}", 0D)
            sValAjoutParDefautChampsEditable(5) = ""
            sValAjoutParDefautChampsEditable(6) = ""
            sValAjoutParDefautChampsEditable(7) = "0"
            sValAjoutParDefautChampsEditable(8) = ""
            ' The warranty expiry defaults to one year after today, as a date string parsed back
            ' when it is assigned to DateTimePicker9.
            sValAjoutParDefautChampsEditable(9) = Date.Today.AddYears(1).ToString
            sValAjoutParDefautChampsEditable(10) = "0"

            sTypeChampsEditable(0) = "nombre0"   'pour esquiver le champ deNoSeq
            sTypeChampsEditable(1) = "nombre0"   'pour esquiver le champ deNoSeq
            sTypeChampsEditable(2) = "nombre0"   'pour esquiver le champ deNoSeq
            sTypeChampsEditable(3) = "nombre2"
            sTypeChampsEditable(4) = "argent2"
            sTypeChampsEditable(5) = "texte"
            sTypeChampsEditable(6) = "texte"
            sTypeChampsEditable(7) = "bool"
            sTypeChampsEditable(8) = "texte"
            sTypeChampsEditable(9) = "date"
            ' "option4" makes field 10 an option group of four buttons; the digits after "option"
            ' are read below to size the radio table.
            sTypeChampsEditable(10) = "option4"

            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "combobox"
            sTypeControleChampsEditable(2) = "combobox"
            sTypeControleChampsEditable(3) = "case_texte"
            sTypeControleChampsEditable(4) = "case_texte"
            sTypeControleChampsEditable(5) = "case_texte"
            sTypeControleChampsEditable(6) = "case_texte"
            sTypeControleChampsEditable(7) = "case_a_cocher"
            sTypeControleChampsEditable(8) = "case_texte"
            sTypeControleChampsEditable(9) = "datetime_picker"
            sTypeControleChampsEditable(10) = "boutons_radio4"

            'Combo boxes
            If NB_ComboBox > 0 Then
                ' Rows 0 and 1 both read Pieces and differ only in the field they feed. The WHERE
                ' filter on piTypePiece is picked below from the field index: 1 for field 0 and 2
                ' for field 1.
                sTableComboBox(0, 0) = "Pieces"
                sTableComboBox(0, 1) = "0"
                ' || concatenates strings in the SQL, so each item shows its number and
                ' description, with the key as the second column.
                sChampsComboBox(0, 0) = "(piNumero || ' - ' || piDescription), piNoSeq"
                sChampsComboBox(0, 1) = "0"

                sTableComboBox(1, 0) = "Pieces"
                sTableComboBox(1, 1) = "1"
                sChampsComboBox(1, 0) = "(piNumero || ' - ' || piDescription), piNoSeq"
                sChampsComboBox(1, 1) = "1"

                sTableComboBox(2, 0) = "Conducteurs"
                sTableComboBox(2, 1) = "2"
                ' Technicians are listed as number, upper-cased last name and first name.
                sChampsComboBox(2, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom), coNoSeq"
                sChampsComboBox(2, 1) = "2"

                'Boucle qui remplie les différentes ComboBoxes
                For i = 0 To NB_ChampsEditable - 1
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & i.ToString Then
                                ComboBox.Items.Clear()

                                For k = 0 To NB_ComboBox - 1
                                    ' The string in column 1 is compared numerically with i, so
                                    ' row k feeds ComboBox{i} when it holds i. The matching row
                                    ' supplies the query and its ORDER BY suffix.
                                    If sChampsComboBox(k, 1) = i Then
                                        If i = 0 Then
                                            sSQLQuery = "SELECT " & sChampsComboBox(k, 0) & " FROM " & sTableComboBox(k, 0) & " WHERE piTypePiece = 1"
                                        ElseIf i = 1 Then
                                            sSQLQuery = "SELECT " & sChampsComboBox(k, 0) & " FROM " & sTableComboBox(k, 0) & " WHERE piTypePiece = 2"
                                        Else 'Pour coNom de Conducteurs
                                            sSQLQuery = "SELECT " & sChampsComboBox(k, 0) & " FROM " & sTableComboBox(k, 0) & " WHERE coIsTechnicien = 1 AND coInactif = 0" 'isTechnicien = 1 si on garde aussi les conducteurs comme techniciens, isTechnicien = 0 = on ne garde que les techniciens
                                        End If
                                        sSQLQuery = sSQLQuery & AjoutOrderByComboBox(sTableComboBox(k, 0))
                                    End If
                                Next
                                LectureFBReader(FBReader, sSQLQuery, Nothing)
                                ' N/D with key 0 is added before the database rows, so after this
                                ' fill index 0 means no item and is the selected entry.
                                ComboBox.Items.Add(New ValueDescriptionPair(0, "N/D")) 'Ajout de l'item qui est égal à aucune valeur

                                Do While FBReader.Read()
                                    ' Column 1 of the query is the key and column 0 the display
                                    ' text.
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                Loop

                                If ComboBox.Items.Count > 0 Then
                                    ComboBox.SelectedIndex = 0
                                End If

                            End If
                        Next
                    End If
                Next

            End If


            'groupes d'options
            ReDim sListeGroupeOptions(NB_GroupeOptions - 1, 2)
            ' Each field typed option<n> adds a row: (k, 1) gets n from the characters after
            ' "option" and (k, 2) the group box name. Here field 10 gives 4 and "GroupBox10".
            k = 0
            For i = 0 To NB_ChampsEditable - 1
                If sTypeChampsEditable(i) Like "option*" Then
                    sListeGroupeOptions(k, 1) = Val(Mid(sTypeChampsEditable(i), 7, 2)).ToString
                    sListeGroupeOptions(k, 2) = "GroupBox" & i.ToString
                    k = k + 1
                End If
            Next i
            sListeGroupeOptions(0, 0) = "Type de dépense"

            'list des radio-boutons de la feuille (bcp de cases vides pour qu'il y en ait assez). Chaque ligne doit etre identiqye au autre sauf pour la valeur qui change et la feuille est compatible avec les ligne de code ajouté plus haut
            NB_TotalRadioButtonsFeuille = 0
            For i = 0 To NB_GroupeOptions - 1
                NB_TotalRadioButtonsFeuille = NB_TotalRadioButtonsFeuille + CInt(sListeGroupeOptions(i, 1))
            Next i

            ReDim sListeRadioButtons(NB_TotalRadioButtonsFeuille - 1, 2)
            Dim NoCase As Integer = 0
            For i = 0 To NB_GroupeOptions - 1
                Dim TotalButtons As Integer = CType(sListeGroupeOptions(i, 1), Integer)
                For k = 0 To TotalButtons - 1
                    ' Column 0 is the group's field index read after "GroupBox" (10 here) and
                    ' column 1 is the button value, 1 to n.
                    sListeRadioButtons(NoCase, 0) = Val(Mid(sListeGroupeOptions(i, 2), 9, 2)).ToString
                    sListeRadioButtons(NoCase, 1) = (k + 1).ToString
                    NoCase = NoCase + 1
                Next k
            Next i

            'SOUS-BOUTONS DE LA FEUILLE
            sListeRadioButtons(0, 2) = "1Pièces"
            sListeRadioButtons(1, 2) = "2Matériel"
            sListeRadioButtons(2, 2) = "3Main d'oeuvre"
            sListeRadioButtons(3, 2) = "4Autres"

            ' The record loads last, after the combos are filled, because modify mode selects
            ' combo items by key.
            LoadDataFeuille()

        End If
        ' The flag is cleared before UpdRadBtn and UpdCoutTotal so both actually run; in add mode
        ' UpdRadBtn then loads the unit cost of the default selection.
        bFormLoadEnCours = False
        UpdRadBtn()
        UpdCoutTotal()
    End Sub


    Private Sub btnEnregistrer_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub btnAnnuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Cancel closes and disposes the form without writing anything or touching stock.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10_1.CheckedChanged, RadioButton10_2.CheckedChanged, RadioButton10_3.CheckedChanged, RadioButton10_4.CheckedChanged
        ' Unlike the call inside UpdRadBtn, UpdCoutUn here runs in modify mode too, so switching
        ' type while editing replaces the unit cost. The event fires for the button being cleared
        ' as well as for the one being set.
        UpdRadBtn()
        UpdCoutUn()
    End Sub

    Private Sub RadioButton10_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton10_1.Validated, RadioButton10_2.Validated, RadioButton10_3.Validated, RadioButton10_4.Validated
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter, when it reaches the form's KeyPress, saves the line with the same checks as the
        ' save button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' Total = quantity × unit cost in currency format; 2 and 12.50 give 25.00 in the local
    ''' currency. A conversion error blanks the total, and nothing is computed while loading.
    ''' </summary>
    Public Sub UpdCoutTotal()
        If Not bFormLoadEnCours Then
            Try
                Txt_CoutTotal.Text = Format(CDbl(ConvertNombreValide(Txt_Feuille3.Text)) * ConvertNombreValide(Txt_Feuille4.Text), "currency")
            Catch ex As Exception
                Txt_CoutTotal.Text = ""
            End Try
        End If
    End Sub


    Private Sub ChkBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBox7.CheckedChanged
        UpdChkGarantie()
    End Sub

    ''' <summary>
    ''' Opens the pieces or personnel list as a modal picker for the current type, then selects the
    ''' returned key in the matching combo.
    ''' </summary>
    Private Sub btnSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSel.Click
        Dim i, j, k As Integer

        'OPEN FORM PIECES EN MODE SÉLECTION:
        If RadioButton10_1.Checked Then
            ' The global is set before the dialog. Afterwards only a combo item whose key equals
            ' it is selected, so if the picker leaves the preset value and no item has that key,
            ' the selection stays as it was.
            gNoPieceSelEnCours = 899999999
            bProvFrm_DetailEntretienAjoutModif = True
            Frm_Pieces.bAsFenetreSelection = True

            'showform en mode sélection pour être filtré par pièces (pas matériel)
            Frm_Pieces.ShowDialog()

            ' The selection-mode flags are reset once the modal dialog returns, so they are set
            ' only while it is open.
            Frm_Pieces.bAsFenetreSelection = False
            bProvFrm_DetailEntretienAjoutModif = False
            ' The loop does not stop at the first match; with unique keys it selects the one
            ' matching item.
            For i = 0 To ComboBox0.Items.Count - 1
                If gNoPieceSelEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                    ComboBox0.SelectedIndex = i
                End If
            Next i

        ElseIf RadioButton10_2.Checked Then
            gNoConducteurSelEnCours = 9999999
            bProvFrm_DetailEntretienAjoutModif = True
            Frm_Personnel.bAsFenetreSelection = True

            Frm_Personnel.ShowDialog()

            Frm_Personnel.bAsFenetreSelection = False
            bProvFrm_DetailEntretienAjoutModif = False
            For j = 0 To ComboBox2.Items.Count - 1
                If gNoConducteurSelEnCours = CLng(CType(ComboBox2.Items(j), ValueDescriptionPair).Value) Then
                    ComboBox2.SelectedIndex = j
                End If
            Next j


        ElseIf RadioButton10_4.Checked Then
            gNoPieceSelEnCours = 799999999
            bProvFrm_DetailEntretienAjoutModif = True
            Frm_Pieces.bAsFenetreSelection = True

            Frm_Pieces.ShowDialog()

            Frm_Pieces.bAsFenetreSelection = False
            bProvFrm_DetailEntretienAjoutModif = False
            For k = 0 To ComboBox1.Items.Count - 1
                If gNoPieceSelEnCours = CLng(CType(ComboBox1.Items(k), ValueDescriptionPair).Value) Then
                    ComboBox1.SelectedIndex = k
                End If
            Next k
        End If

        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the unit cost
        ' is reloaded here explicitly.
        UpdCoutUn()
    End Sub

    ''' <summary>
    ''' Opens the piece or personnel edit form in add mode so a missing item can be created from
    ''' here, then rebuilds the affected combo and selects the new item.
    ''' </summary>
    Private Sub btnAjout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjout.Click

        Dim i, ActionEnCoursTempo As Integer
        Dim NoSeqEnCoursTempo As Long
        Dim ModeVisuTempo As Boolean
        Dim SQLQuery As String = ""

        'Ajout d'une pièce
        If RadioButton10_1.Checked = True Or RadioButton10_4.Checked = True Then
            ' gActionEnCours, gNoSeqEnCours and gAnnulation are shared with the form being opened.
            ' They are saved, set for an add with key 0, and restored after the dialog so this
            ' form's own state survives.
            ActionEnCoursTempo = gActionEnCours
            NoSeqEnCoursTempo = gNoSeqEnCours
            ModeVisuTempo = gAnnulation
            gNoSeqEnCours = 0
            gActionEnCours = gAjout
            If RadioButton10_1.Checked = True Then
                ' 1 tells the opened form it adds a piece and 2 a matériel item; the value is
                ' reset to 0 after the dialog.
                bProvModifPieceOuMateriel = 1
            Else
                bProvModifPieceOuMateriel = 2
            End If
            bProvFrm_DetailEntretienAjoutModif = True 'Permet de revenir et refresh detail pièces ou matériel et d'insanciciser le noseq de la pièce ou item du matériel
            Frm_PiecesAjoutModif.ShowDialog()

            bProvFrm_DetailEntretienAjoutModif = False
            bProvModifPieceOuMateriel = 0  'Pour redéfinir l'action na pas refresher listeglobal mais indiquer si c'est une pièce ou un item de matériel
            gActionEnCours = ActionEnCoursTempo
            gNoSeqEnCours = NoSeqEnCoursTempo


            ' Only a completed add rebuilds the list; after a cancelled dialog the combo stays
            ' unchanged.
            If gAnnulation = False Then 'Si n'appui pas Annulation on fait le refresh de l'ajout, sinon on ne fait pas le refresh car annulé
                If RadioButton10_1.Checked = True Then
                    ComboBox0.Items.Clear()

                    'Refresh combobox Peices
                    SQLQuery = "SELECT " & sChampsComboBox(0, 0) & " FROM " & sTableComboBox(0, 0) & " WHERE piTypePiece = 1 ORDER BY piNumero"
                    LectureFBReader(FBReader, SQLQuery, Nothing)
                    Do While FBReader.Read()
                        ComboBox0.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
                    Loop
                    ComboBox0.Items.Add(New ValueDescriptionPair(0, "N/D")) 'Ajout de l'item qui est égal à aucune valeur


                    If ComboBox0.Items.Count > 0 Then
                        ComboBox0.SelectedIndex = 0
                    End If

                    For i = 0 To ComboBox0.Items.Count - 1
                        ' Each key is compared with gNoPieceSelEnCours, so the new item is
                        ' selected when the opened form left its key there.
                        If gNoPieceSelEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                            ComboBox0.SelectedIndex = i
                        End If
                    Next i

                ElseIf RadioButton10_4.Checked = True Then
                    ComboBox1.Items.Clear()

                    'Refresh combobox Matériel
                    SQLQuery = "SELECT " & sChampsComboBox(1, 0) & " FROM " & sTableComboBox(1, 0) & " WHERE piTypePiece = 2 ORDER BY piNumero"
                    LectureFBReader(FBReader, SQLQuery, Nothing)
                    Do While FBReader.Read()
                        ComboBox1.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
                    Loop
                    ComboBox1.Items.Add(New ValueDescriptionPair(0, "N/D")) 'Ajout de l'item qui est égal à aucune valeur
                    If ComboBox1.Items.Count > 0 Then
                        ComboBox1.SelectedIndex = 0
                    End If

                    For i = 0 To ComboBox1.Items.Count - 1
                        If gNoPieceSelEnCours = CLng(CType(ComboBox1.Items(i), ValueDescriptionPair).Value) Then
                            ComboBox1.SelectedIndex = i
                        End If
                    Next i
                End If
                FBReader.Close()
            End If
            ' gAnnulation is restored whether or not the list was rebuilt.
            gAnnulation = ModeVisuTempo

            'Ajout d'un conducteur/technicien
        ElseIf RadioButton10_2.Checked = True Then
            ActionEnCoursTempo = gActionEnCours
            NoSeqEnCoursTempo = gNoSeqEnCours
            ModeVisuTempo = gAnnulation
            gNoSeqEnCours = 0
            gActionEnCours = gAjout
            ' The personnel branch uses bProvFrm_VehiculesAjoutModif as its origin flag, and
            ' gbOKPressed instead of gAnnulation decides whether the list is rebuilt.
            bProvFrm_VehiculesAjoutModif = True
            Frm_PersonnelAjoutModif.ShowDialog()
            bProvFrm_VehiculesAjoutModif = False
            gActionEnCours = ActionEnCoursTempo
            gNoSeqEnCours = NoSeqEnCoursTempo

            If gbOKPressed Then
                ComboBox2.Items.Clear()

                'Refresh combobox conducteurs
                SQLQuery = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0) & " WHERE coIsTechnicien = 1 AND coInactif = 0" & AjoutOrderByComboBox(sTableComboBox(2, 0))
                ComboBox2.Items.Add(New ValueDescriptionPair(0, "N/D")) 'Ajout de l'item qui est égal à aucune valeur
                LectureFBReader(FBReader, SQLQuery, Nothing)
                Do While FBReader.Read()
                    ComboBox2.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
                Loop

                If ComboBox2.Items.Count > 0 Then
                    ComboBox2.SelectedIndex = 0
                End If

                For i = 0 To ComboBox2.Items.Count - 1
                    ' Selects the technician whose key is in gNoConducteurSelEnCours.
                    If gNoConducteurSelEnCours = CLng(CType(ComboBox2.Items(i), ValueDescriptionPair).Value) Then
                        ComboBox2.SelectedIndex = i
                    End If
                Next i
                FBReader.Close()
            End If
            gAnnulation = ModeVisuTempo
        End If

    End Sub

    ''' <summary>
    ''' Editing the quantity or the unit cost recomputes the total immediately.
    ''' </summary>
    Private Sub Txt_Feuille_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille4.TextChanged, Txt_Feuille3.TextChanged
        UpdCoutTotal()
    End Sub

    ''' <summary>
    ''' Loads the selected technician's COSALCOUTANT into the unit cost; a missing or
    ''' non-formattable value gives zero. It reads through mConn2 and closes that connection each
    ''' time.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If bFormLoadEnCours = True Then Exit Sub
        Dim Dr_coût As OleDbDataReader = Nothing
        LectureFBReader(Dr_coût, "SELECT COSALCOUTANT FROM Conducteurs WHERE coNoSeq = " & CType(ComboBox2.Items(ComboBox2.SelectedIndex), ValueDescriptionPair).Value.ToString, mConn2)
        Dr_coût.Read()
        Try
            Txt_Feuille4.Text = Format(Dr_coût.GetValue(0), "currency")
        Catch ex As Exception
            Txt_Feuille4.Text = Format(0, "currency")
        End Try
        Dr_coût.Close()
        mConn2.Close()
    End Sub

    ''' <summary>
    ''' Same as for technicians, using piCout of the selected matériel item.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If bFormLoadEnCours = True Then Exit Sub
        Dim Dr_coût As OleDbDataReader = Nothing
        LectureFBReader(Dr_coût, "SELECT piCout FROM Pieces WHERE piNoSeq = " & CType(ComboBox1.Items(ComboBox1.SelectedIndex), ValueDescriptionPair).Value.ToString, mConn2)
        Dr_coût.Read()
        Try
            Txt_Feuille4.Text = Format(Dr_coût.GetValue(0), "currency")
        Catch ex As Exception
            Txt_Feuille4.Text = Format(0, "currency")
        End Try
        Dr_coût.Close()
        mConn2.Close()
    End Sub

    ''' <summary>
    ''' Looks up the unit cost for the current type: piCout of the chosen piece or matériel item, or
    ''' the technician's COSALCOUTANT. Any error, including no selection (SelectedIndex -1) or a key
    ''' with no row, sets zero. The Finally blocks close the reader and mConn2.
    ''' </summary>
    Public Sub UpdCoutUn()
        If bFormLoadEnCours = True Then Exit Sub
        If RadioButton10_1.Checked Then
            Dim Dr_coût As OleDbDataReader = Nothing
            Try
                LectureFBReader(Dr_coût, "SELECT piCout FROM Pieces WHERE piNoSeq = " & CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value.ToString, mConn2)
                Dr_coût.Read()
                Txt_Feuille4.Text = Format(Dr_coût.GetValue(0), "currency")
            Catch ex As Exception
                Txt_Feuille4.Text = Format(0, "currency")
            Finally
                If Dr_coût IsNot Nothing Then Dr_coût.Close()
                mConn2.Close()
            End Try

        ElseIf RadioButton10_4.Checked Then
            Dim Dr_coût As OleDbDataReader = Nothing
            Try
                LectureFBReader(Dr_coût, "SELECT piCout FROM Pieces WHERE piNoSeq = " & CType(ComboBox1.Items(ComboBox1.SelectedIndex), ValueDescriptionPair).Value.ToString, mConn2)
                Dr_coût.Read()
                Txt_Feuille4.Text = Format(Dr_coût.GetValue(0), "currency")
            Catch ex As Exception
                Txt_Feuille4.Text = Format(0, "currency")
            Finally
                If Dr_coût IsNot Nothing Then Dr_coût.Close()
                mConn2.Close()
            End Try


        ElseIf RadioButton10_2.Checked Then
            Dim Dr_coût As OleDbDataReader = Nothing
            Try
                LectureFBReader(Dr_coût, "SELECT COSALCOUTANT FROM Conducteurs WHERE coNoSeq = " & CType(ComboBox2.Items(ComboBox2.SelectedIndex), ValueDescriptionPair).Value.ToString, mConn2)
                Dr_coût.Read()
                Txt_Feuille4.Text = Format(Dr_coût.GetValue(0), "currency")
            Catch ex As Exception
                Txt_Feuille4.Text = Format(0, "currency")
            Finally
                If Dr_coût IsNot Nothing Then Dr_coût.Close()
                mConn2.Close()
            End Try

        ElseIf RadioButton10_3.Checked = True Then
            ' Other lines have no lookup, so whatever unit cost was typed is kept.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user commits a choice in one of the three
    ''' combos, so cost reloads follow the user and not selections made in code.
    ''' </summary>
    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox0.SelectionChangeCommitted, ComboBox1.SelectionChangeCommitted, ComboBox2.SelectionChangeCommitted
        UpdCoutUn()
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Enter, Txt_Feuille4.Enter, Txt_Feuille5.Enter, Txt_Feuille6.Enter, DateTimePicker9.Enter, Txt_Feuille8.Enter
        ' The field with focus is highlighted and turns white again when it loses focus; BackColor
        ' is set through late binding on sender.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Leave, Txt_Feuille4.Leave, Txt_Feuille5.Leave, Txt_Feuille6.Leave, DateTimePicker9.Leave, Txt_Feuille8.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_DetailEntretienAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
