Option Explicit On
Imports System.Data
Imports System.Data.OleDb

''' <summary>
''' Add-and-edit dialog for one row of the Clients table: it shows 19 editable columns in controls
''' whose names end with the field index, fills them from the selected row or with blank values, and
''' saves them with an INSERT or UPDATE when the user clicks save or presses Enter. The mode comes
''' from the shared gActionEnCours value, compared with gAjout and gModif. Each time the form
''' becomes visible, the VisibleChanged handler sizes and fills the parallel field arrays, collects
''' the controls into typed lists through FillListeControles, then calls LoadDataFeuille. Those
''' arrays and lists must be ready before any loading, focusing or saving, because every step finds
''' a field's control by building its name from the array index. After saving, the dialog either
''' refreshes the Frm_Clients grid or hands the new client key back through gNoClientSelEnCours,
''' then closes and disposes itself.
''' </summary>
Public Class Frm_ClientsAjoutModif

    'Les procédures et variables déclarées dans ce module sont communes à toutes les
    '  feuilles "_GabAjoutModif_xxxxx".  Le contenu de ce module ne devrait pas être
    '  modifié dans les feuilles de code de la feuille "_GabAjoutModif_xxxxx".

    'Les variables devant être déclarées et initialisées (ou laissées vides) sont marquées
    '  de la balise : " 'A MODIFIER => ... "

    Private FeuilleAppelante As Frm_Clients = New Frm_Clients
    ''' <summary>
    ''' Key given to the row created by the last INSERT. RetQueryINSERTINTO sets it, and Enregistrer
    ''' reads it. It stays 0 until an insert has run.
    ''' </summary>
    Private NouvNoSeq As Integer = 0

    'A MODIFIER
    Public Const NB_ChampsEditable As Integer = 19   'Inclure également tous les champs à cocher
    Public sChampsEditable(), sTitreChampsEditable(), sTypeChampsEditable(), _
            sTypeControleChampsEditable(), sValEnCoursChampsEditable() As String
    'A MODIFIER
    Public Const NB_ChampsSpeciaux As Integer = 0
    ''' <summary>
    ''' Arrays for extra columns that are saved but not edited. With NB_ChampsSpeciaux = 0, the
    ''' ReDim to upper bound -1 leaves them empty.
    ''' </summary>
    Public sNomChampsSpeciaux(), sValChampsSpeciaux(), sTypeChampsSpeciaux() As String

    'A MODIFIER
    'Procédures standards
    'ComboBox
    Public NB_ComboBox As Integer = 0
    ''' <summary>
    ''' Two-column tables, one row per combo box. Column 0 holds the source table or the SELECT
    ''' column list, and column 1 holds the field index, as text, of the combo box that uses it.
    ''' </summary>
    Public sTableComboBox(,), sChampsComboBox(,) As String
    'GroupeOptions
    Public Const NB_GroupeOptions = 0
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,), sListeGroupeOptions(,) As String

    'Requete de la table pour alimenter le "Data Grid"
    Public sTable As String = "Clients"
    Public sTableSeule As String = "Clients"
    ''' <summary>
    ''' Key column of the table. It is used in the WHERE clause of UPDATE, in the MAX lookup after
    ''' INSERT, and when reading a row by its number.
    ''' </summary>
    Public sChampsRef As String = "clNoSeq"

    ''' <summary>
    ''' Single reader shared by the record load in LoadDataFeuille and by the combo-box fill in the
    ''' VisibleChanged handler.
    ''' </summary>
    Private FBReader As OleDbDataReader
    Private FbComm As New OleDbCommand

    ''' <summary>
    ''' Typed lists of the form's controls, rebuilt by FillListeControles. Every per-field search
    ''' scans these lists by name rather than the form's Controls collection.
    ''' </summary>
    Public CasesTexte As New List(Of TextBox)
    Public CasesACocher As New List(Of Windows.Forms.CheckBox)
    Public BoitesImage As New List(Of Windows.Forms.PictureBox)
    Public DateTimePicks As New List(Of Windows.Forms.DateTimePicker)
    Public BoutonsRadio As New List(Of Windows.Forms.RadioButton)
    Public GroupBoxes As New List(Of Windows.Forms.GroupBox)
    Public GroupBoxes2 As New List(Of Windows.Forms.GroupBox)
    Public GroupBoxes3 As New List(Of Windows.Forms.GroupBox)

    Public ComboBoxes As New List(Of Windows.Forms.ComboBox)
    Public MaskEditBoxes As New List(Of Windows.Forms.MaskedTextBox)

    ''' <summary>
    ''' Form-level variables reused as For Each loop variables by several methods, so after any loop
    ''' each one holds the last control visited.
    ''' </summary>
    Dim Ctl As Windows.Forms.Control
    Dim Txt As Windows.Forms.TextBox
    Dim Chk As Windows.Forms.CheckBox
    Dim PicBox As Windows.Forms.PictureBox
    Dim DateTimePick As Windows.Forms.DateTimePicker
    Dim MaskEditBox As Windows.Forms.MaskedTextBox
    Dim RadButt As Windows.Forms.RadioButton
    Dim GroupBox As Windows.Forms.GroupBox
    Dim GroupBox2 As Windows.Forms.GroupBox
    Dim ComboBox As Windows.Forms.ComboBox

    Private ListeCasesTexte As New List(Of TextBox)

#Disable Warning

    ''' <summary>
    ''' Runs on every Activated event, not only the first, so focus is set again each time the
    ''' dialog regains activation.
    ''' </summary>
    Private Sub FrmAjMod_Gabarit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        SetFocusControle()
    End Sub

    ''' <summary>
    ''' An Enter keystroke that reaches the form's KeyPress event saves and closes the dialog, just
    ''' like the save button.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            Enregistrer()

        End If
    End Sub

    ''' <summary>
    ''' Puts the caret on the field the user asked to change when editing, or on the name box when
    ''' adding. It relies on the arrays and control lists already being filled.
    ''' </summary>
    Public Sub SetFocusControle()

        'Sélectionne le premier champs si on est en code d'ajout ou selon la rubrique sur laquelle 
        '  on a demandé la modification s'il y a changement de champs en cours de modification
        If gActionEnCours = gModif Then
            ' Walks every field index. Only text boxes and date pickers are looked up; other
            ' control types are skipped here.
            For I = 0 To NB_ChampsEditable - 1
                Dim bRubriqueEnCours As Boolean
                ' gChampsAModifier holds a column name. When it matches no field, nothing gets
                ' focus in edit mode.
                If sChampsEditable(I) = gChampsAModifier Then
                    bRubriqueEnCours = True
                Else
                    bRubriqueEnCours = False
                End If
                'Cases à texte
                If sTypeControleChampsEditable(I) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & I.ToString Then
                            If bRubriqueEnCours = True Then
                                ' Selecting the whole text means the user's first keystroke
                                ' replaces the old value.
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            Else
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If
                'Date Time Picker
                If sTypeControleChampsEditable(I) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & I.ToString Then
                            If bRubriqueEnCours = True Then
                                DateTimePick.Focus()
                            Else
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If
            Next
        ElseIf gActionEnCours = gAjout Then
            ' In add mode, focus goes to Txt_Feuille1, which shows field 1 (clNom).
            Txt_Feuille1.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Sorts the form's controls into the typed lists by type and name prefix. A control whose name
    ''' lacks the expected prefix, such as a TextBox not named Txt_Feuille*, is never seen by the
    ''' load, focus or save logic.
    ''' </summary>
    Public Sub FillListeControles()

        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()
        MaskEditBoxes.Clear()

        ' First pass covers only the form's direct children. Radio buttons are not collected here;
        ' they are found only inside group boxes.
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
            ElseIf TypeOf Ctl Is MaskedTextBox And Ctl.Name Like "MaskEditBox*" Then
                MaskEditBoxes.Add(Ctl)
            End If
        Next

        ' Second pass looks one level down, inside each collected group box. This is where radio
        ' buttons and any fields placed inside a frame are picked up.
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                ElseIf TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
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
                ElseIf TypeOf Ctl Is MaskedTextBox And Ctl.Name Like "MaskEditBox*" Then
                    MaskEditBoxes.Add(Ctl)
                End If
            Next
        Next

    End Sub

    Public Sub LoadDataFeuille()

        'Chargement des données sur la feuille en cours d'ajout ou de modification
        If gActionEnCours = gModif Then

            'Mode modification
            'Lecture de la BD
            LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Clients.NoSeqEnCours, _
                                                         NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            ' If the row for Frm_Clients.NoSeqEnCours is not found, the method returns early and
            ' the controls keep whatever they already showed.
            If Not FBReader.Read() Then Exit Sub

            For I = 0 To NB_ChampsEditable - 1
                Dim bRubriqueEnCours As Boolean
                If sChampsEditable(I) = gChampsAModifier Then
                    bRubriqueEnCours = True
                Else
                    bRubriqueEnCours = False
                End If

                'Cases à texte
                If sTypeControleChampsEditable(I) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & I.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(I), FBReader, I, "")
                            If bRubriqueEnCours = True Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            FormatString(Txt, sTypeChampsEditable(I))
                            Exit For

                        End If
                    Next
                End If
                'Cases à texte masquées
                If sTypeControleChampsEditable(I) = "maskeditbox" Then
                    For Each MaskEditBox In MaskEditBoxes
                        If MaskEditBox.Name = "MaskEditBox" & I.ToString Then
                            ' Only the "date" and "texte" types fill a masked box; any other type
                            ' leaves its text unchanged.
                            Select Case sTypeChampsEditable(I)
                                Case "date"
                                    MaskEditBox.Text = FormatChampsDBase(sTypeChampsEditable(I), FBReader, I, "")
                                Case "texte"
                                    MaskEditBox.Text = FormatChampsDBase(sTypeChampsEditable(I), FBReader, I, "")
                            End Select
                            If bRubriqueEnCours = True Then
                                MaskEditBox.Focus()
                            Else
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If
                'Date Time Picker
                If sTypeControleChampsEditable(I) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & I.ToString Then
                            ' FormatChampsDBase reports a database null as the text "NULL". The
                            ' picker then shows today's date but is unchecked, which marks the
                            ' value as absent.
                            If FormatChampsDBase(sTypeChampsEditable(I), FBReader, I, "") = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(I), FBReader, I, "")
                                ' A stored date checks the picker only when the picker displays a
                                ' checkbox.
                                If DateTimePick.ShowCheckBox = True Then DateTimePick.Checked = True
                            End If
                            Select Case sTypeChampsEditable(I)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                    'Au lieu de VbLongTime retournant ":ss" après le format heure
                                Case "heure"
                                    ' Takes the user's locale time pattern and removes ":ss", so
                                    ' the picker shows hours and minutes only. For example,
                                    ' "HH:mm:ss" becomes "HH:mm".
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bRubriqueEnCours = True Then
                                DateTimePick.Focus()
                            Else
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If
                'Cases à cocher
                If sTypeControleChampsEditable(I) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & I.ToString Then
                            ' A stored 1 checks the box. Any other integer, including -1, leaves
                            ' it unchecked.
                            If CInt(FBReader.GetValue(I)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If
                'Cases à cocher
                If sTypeControleChampsEditable(I) = "case_a_cocher_inv" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & I.ToString Then
                            ' Inverted checkbox: a stored 1 or -1 clears the box, and any other
                            ' value, such as 0, checks it.
                            If CInt(FBReader.GetValue(I)) = 1 Or CInt(FBReader.GetValue(I)) = -1 Then
                                Chk.Checked = False
                            Else
                                Chk.Checked = True
                            End If
                            Exit For
                        End If
                    Next
                End If
                'Boutons radios
                If sTypeControleChampsEditable(I) Like "boutons_radio*" Then
                    ' The stored integer selects the radio button by suffix. For example, field 5
                    ' with value 2 checks "RadioButton5_2" inside "GroupBox5". A value with no
                    ' matching button checks nothing.
                    Dim iChoixGroupeOption As Integer = CInt(FBReader.GetValue(I))
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & I.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & I.ToString & "_" & iChoixGroupeOption.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If

                'Boîtes Image
                If sTypeControleChampsEditable(I) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & I.ToString Then
                            Try
                                ' The column holds a file path. If the file is missing or cannot
                                ' be read as an image, the picture box is cleared instead of
                                ' raising an error.
                                PicBox.Image = Image.FromFile(FBReader.GetString(I))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If
            Next

            ' The reader is closed here so the shared reader can be reused, for example by the
            ' combo-box fill on the next display.
            FBReader.Close()

        ElseIf gActionEnCours = gAjout Then

            'Mode d'ajout
            For Each Txt In CasesTexte
                ' Add mode: every collected control is reset to an empty or default state so no
                ' values remain from an earlier display.
                If Txt.Name Like "Txt_Feuille*" Then Txt.Text = ""
            Next
            For Each DateTimePick In DateTimePicks
                ' Pickers with "_Time" in their name keep their designer format. The field index
                ' comes from the characters after the 14-letter "DateTimePicker" prefix, so
                ' "DateTimePicker12" gives 12 and "DateTimePicker3" gives 3.
                If DateTimePick.Name Like "DateTimePicker*" And InStr(DateTimePick.Name, "_Time") = 0 Then
                    'Le nom du DateTimePick contient le numéro de la rubrique associée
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
                ' This line sits outside the If, so every picker, including the "_Time" ones,
                ' starts at the current date and time.
                DateTimePick.Value = Now
            Next
            For Each Chk In CasesACocher
                If Chk.Name Like "ChkBox*" Then Chk.Checked = False
            Next
            For Each PicBox In BoitesImage
                If PicBox.Name Like "PictureBox*" Then PicBox.Image = Nothing
            Next
            For Each GroupBox In GroupBoxes
                If GroupBox.Name Like "GroupBox*" Then
                    ' Characters after the 8-letter "GroupBox" prefix give the field number. For
                    ' example, "GroupBox4" gives 4, and "RadioButton4_1" is then checked as the
                    ' default choice.
                    Dim iNumGroupBox As Integer = CInt(Mid(GroupBox.Name, 9, 2))
                    For Each RadButt In BoutonsRadio
                        If RadButt.Name = "RadioButton" & iNumGroupBox.ToString & "_1" Then
                            RadButt.Checked = True
                        End If
                    Next
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Closes without saving. gbOKPressed is not set on this path; only Enregistrer sets it.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds and runs the INSERT for a new client, records the new key in NouvNoSeq, and returns
    ''' the SQL text that was executed.
    ''' </summary>
    Public Function RetQueryINSERTINTO() As String

        'A MODIFIER suivant les beosins
        'Exemple : si des listviews sont sur la feuille, il faut les reconstituer ici avant de passer
        '  à la formulation de la requete de sauvegarde des autres rubriques de la table

        Dim Requete As String
        Dim QueryChampsSpeciaux, QueryValSpeciaux, sValeurs As String

        'Valeurs des autres champs
        sValeurs = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, _
                                           sValChampsSpeciaux)

        'Valeurs des champs spéciaux
        QueryValSpeciaux = ""

        ' The special-field column list is added only when it is non-empty, and a leading comma
        ' lets it follow the editable column list.
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            QueryChampsSpeciaux = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            QueryChampsSpeciaux = ""
        End If

        'Le numéro de référence ne doit pas figurer dans la liste des champs (le numéro est automatique)
        Requete = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) _
                    & QueryChampsSpeciaux & ") VALUES(" & sValeurs & QueryValSpeciaux & ")"
        'Exécuter la requete
        ExecuteQuery(Requete)

        'Obtenir le numéro de référence (qui a été attribué automatiquement lors de la commande)
        NouvNoSeq = RetUneValeurDBase("MAX(" & sChampsRef & ")", sTableSeule, "", "INT", False)

        Return Requete

    End Function

    ''' <summary>
    ''' Builds and runs the UPDATE for the edited client, and returns the SQL text that was
    ''' executed.
    ''' </summary>
    Public Function RetQueryUPDATE() As String

        'A MODIFIER selon les besoins
        'Exemple : si des listviews sont sur la feuille, il faut les recontituer ici avanr de passer
        '  à la formulation de la requete de sauvegarde des autres rubriques de la table

        Dim Requete As String
        Dim QueryValeurs As String

        QueryValeurs = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, _
                                            sTypeChampsEditable, sValEnCoursChampsEditable, _
                                            sValChampsSpeciaux, sNomChampsSpeciaux)

        ' The WHERE clause uses gNoSeqEnCours, while LoadDataFeuille read the row for
        ' Frm_Clients.NoSeqEnCours, so both must refer to the same client for the edit to reach
        ' the displayed row.
        Requete = "UPDATE " & sTable & " SET " & QueryValeurs & " WHERE " & _
                    sChampsRef & " = " & gNoSeqEnCours.ToString

        'Exécuter la requete
        ExecuteQuery(Requete)

        Return Requete

    End Function

    ''' <summary>
    ''' Save button; shares the same path as the Enter key.
    ''' </summary>
    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        Enregistrer()

    End Sub

    ''' <summary>
    ''' Saves according to gActionEnCours, refreshes or reports the key to the caller, then closes
    ''' the dialog. Close followed by Dispose means a new instance is needed to show the form again.
    ''' </summary>
    Public Sub Enregistrer()

        Dim Requete As String

        ' Set before the mode test, so it is true even if gActionEnCours is neither gAjout nor
        ' gModif. In that case nothing is saved, but the form still closes.
        gbOKPressed = True
        If gActionEnCours = gAjout Then
            'MODE D'AJOUT

            'Enregistrement des données par un INSERT
            Requete = RetQueryINSERTINTO()
            'Si la feuille a été ouverte depuis les revenus, mettre à jour
            '  le no SEQ du client sélectionné
            If bProvFrm_RevenusListeGlobale Or bProvFrm_RevenusAjoutModif Then
                ' When the dialog was opened from a revenue form, the new client's key is handed
                ' back through gNoClientSelEnCours, and the client grid is not refreshed.
                gNoClientSelEnCours = NouvNoSeq
            Else
                'Rafraichir le DataGrid
                Frm_Clients.RefreshGrid(True, False, False, False, 0, NouvNoSeq, False)
            End If

        ElseIf gActionEnCours = gModif Then
            'MODE DE MODIFICATION
            'Enregistrement des données par UN UPDATE
            Requete = RetQueryUPDATE()
            'Rafraichir le DataGrid
            Frm_Clients.RefreshGrid(True, False, False, False, 0, Frm_Clients.NoSeqEnCours, False)

        End If

        Me.Close()
        Me.Dispose()

    End Sub

#Enable Warning
    ''' <summary>
    ''' Click handler shared by all 19 field text boxes. The sender is the box that was clicked.
    ''' </summary>
    Private Sub TextBox_Click(sender As Object, e As EventArgs) Handles Txt_Feuille0.Click, _
                                                                        Txt_Feuille1.Click, _
                                                                        Txt_Feuille2.Click, _
                                                                        Txt_Feuille3.Click, _
                                                                        Txt_Feuille4.Click, _
                                                                        Txt_Feuille5.Click, _
                                                                        Txt_Feuille6.Click, _
                                                                        Txt_Feuille7.Click, _
                                                                        Txt_Feuille8.Click, _
                                                                        Txt_Feuille9.Click, _
                                                                        Txt_Feuille10.Click, _
                                                                        Txt_Feuille11.Click, _
                                                                        Txt_Feuille12.Click, _
                                                                        Txt_Feuille13.Click, _
                                                                        Txt_Feuille14.Click, _
                                                                        Txt_Feuille15.Click, _
                                                                        Txt_Feuille16.Click, _
                                                                        Txt_Feuille17.Click, _
                                                                        Txt_Feuille18.Click

        SelTexteBox2emeAction(sender)

    End Sub

    ''' <summary>
    ''' Focus-entry handler shared by all 19 field text boxes. It passes the sender box with False
    ''' to SelTexteBox.
    ''' </summary>
    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles Txt_Feuille0.Enter, _
                                                                        Txt_Feuille1.Enter, _
                                                                        Txt_Feuille2.Enter, _
                                                                        Txt_Feuille3.Enter, _
                                                                        Txt_Feuille4.Enter, _
                                                                        Txt_Feuille5.Enter, _
                                                                        Txt_Feuille6.Enter, _
                                                                        Txt_Feuille7.Enter, _
                                                                        Txt_Feuille8.Enter, _
                                                                        Txt_Feuille9.Enter, _
                                                                        Txt_Feuille10.Enter, _
                                                                        Txt_Feuille11.Enter, _
                                                                        Txt_Feuille12.Enter, _
                                                                        Txt_Feuille13.Enter, _
                                                                        Txt_Feuille14.Enter, _
                                                                        Txt_Feuille15.Enter, _
                                                                        Txt_Feuille16.Enter, _
                                                                        Txt_Feuille17.Enter, _
                                                                        Txt_Feuille18.Enter

        SelTexteBox(sender, False)

    End Sub

    ''' <summary>
    ''' Leave handler shared by all 19 field text boxes.
    ''' </summary>
    Private Sub Txt_Feuille0_leave(sender As Object, e As EventArgs) Handles Txt_Feuille0.Leave, _
                                                                             Txt_Feuille1.Leave, _
                                                                             Txt_Feuille2.Leave, _
                                                                             Txt_Feuille3.Leave, _
                                                                             Txt_Feuille4.Leave, _
                                                                             Txt_Feuille5.Leave, _
                                                                             Txt_Feuille6.Leave, _
                                                                             Txt_Feuille7.Leave, _
                                                                             Txt_Feuille8.Leave, _
                                                                             Txt_Feuille9.Leave, _
                                                                             Txt_Feuille10.Leave, _
                                                                             Txt_Feuille11.Leave, _
                                                                             Txt_Feuille12.Leave, _
                                                                             Txt_Feuille13.Leave, _
                                                                             Txt_Feuille14.Leave, _
                                                                             Txt_Feuille15.Leave, _
                                                                             Txt_Feuille16.Leave, _
                                                                             Txt_Feuille17.Leave, _
                                                                             Txt_Feuille18.Leave

        ' Late-bound property set on the sender, which restores a white background when focus
        ' leaves the box.
        sender.backcolor = Color.White
    End Sub

    ''' <summary>
    ''' Does its work only when the form becomes visible. Hiding and showing the form again rebuilds
    ''' every array and reloads from the database, which discards any values typed but not saved.
    ''' </summary>
    Private Sub Frm_FournisseursAjoutModif_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If Me.Visible Then

            Dim I, J As Integer
            Dim sWClauseInitFB As String

#Disable Warning

            sWClauseInitFB = ""

            'Nombre de champs éditables : A MODIFIER
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            'Nombre de champs spéciaux : A MODIFIER (0 si aucun)
            ReDim sNomChampsSpeciaux(-1 + NB_ChampsSpeciaux)
            ReDim sValChampsSpeciaux(-1 + NB_ChampsSpeciaux)
            ReDim sTypeChampsSpeciaux(-1 + NB_ChampsSpeciaux)

            ' With NB_ComboBox = 0, the first dimension has upper bound -1, so both tables are
            ' empty.
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            ' Must run before LoadDataFeuille at the end of this handler, because loading finds
            ' each control in the lists built here.
            FillListeControles()

#Enable Warning

            'Noms des champs : A MODIFIER
            sChampsEditable(0) = "clNote"
            sChampsEditable(1) = "clNom"
            sChampsEditable(2) = "clNoCompte"
            sChampsEditable(3) = "clAdresse1"
            sChampsEditable(4) = "clVille"
            sChampsEditable(5) = "clProvEtat"
            sChampsEditable(6) = "clPays"
            sChampsEditable(7) = "clCodePostal"
            sChampsEditable(8) = "clAdresse2"
            sChampsEditable(9) = "clVille2"
            sChampsEditable(10) = "clProvEtat2"
            sChampsEditable(11) = "clPays2"
            sChampsEditable(12) = "clCodePostal2"
            sChampsEditable(13) = "clTEL1"
            sChampsEditable(14) = "clDescrTel1"
            sChampsEditable(15) = "clTEL2"
            sChampsEditable(16) = "clDescrTel2"
            sChampsEditable(17) = "clFAX"
            sChampsEditable(18) = "clCourriel"


            'PRECISER ICI LE TYPE DE CHAMPS CORRESPONDANT A CHAQUE CHAMPS DE LA TABLE "Clients"
            'Pour chaque rubrique de la table, Indiquer si c'est un champs "texte", "entier"(int), "numérique"(num) ou "date"(date), "boolean"
            sTypeChampsEditable(0) = "texte"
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
            sTypeChampsEditable(17) = "texte"
            sTypeChampsEditable(18) = "texte"

            ' Each value selects one branch in LoadDataFeuille and SetFocusControle. With every
            ' field set to "case_texte", only the text-box branches run for this form.
            sTypeControleChampsEditable(0) = "case_texte"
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
            sTypeControleChampsEditable(15) = "case_texte"
            sTypeControleChampsEditable(16) = "case_texte"
            sTypeControleChampsEditable(17) = "case_texte"
            sTypeControleChampsEditable(18) = "case_texte"

            ' Skipped while NB_ComboBox is 0, so the combo-box settings below take effect only if
            ' that count is raised and the arrays are sized to match.
            If NB_ComboBox > 0 Then
                'sTableComboBox et sChampsComboBox
                'Associer pour chaque ComboBox sa table (dans laquelle la clé interne va être recherchée)
                sTableComboBox(0, 0) = "SF_CategorieFournisseur"
                sTableComboBox(0, 1) = "17"
                sChampsComboBox(0, 0) = "scfDescription, scfNoSeq"
                sChampsComboBox(0, 1) = "17"

                'ComboBox
                For I = 0 To NB_ChampsEditable - 1

                    If sTypeControleChampsEditable(I) = "combobox" Then

                        For Each ComboBox In ComboBoxes

                            If ComboBox.Name = "ComboBox" & I.ToString Then

                                ComboBox.Items.Clear()
                                'Source de données pour les Combobox : contenu à afficher, ID à sauvegarder
                                For J = 0 To NB_ComboBox - 1
                                    ' Column 1 stores the field index as text, so "17" matches the
                                    ' combo box for field 17 and selects its SELECT statement.
                                    If sChampsComboBox(J, 1) = I Then
                                        sWClauseInitFB = "SELECT " & sChampsComboBox(J, 0) & " FROM " & sTableComboBox(J, 0)
                                    End If
                                Next
                                ' Reads the rows of the SELECT chosen above from the shared
                                ' reader.
                                LectureFBReader(FBReader, sWClauseInitFB, Nothing)
                                While FBReader.Read
                                    ' Each item keeps column 1, the internal key, as its value and
                                    ' shows column 0, the description text. This matches the order
                                    ' "description, key" in the column list.
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While
                                ' Preselects the first item so the combo box never starts blank
                                ' when rows exist.
                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0

                            End If
                        Next
                    End If
                Next
            End If

            'Chargement des donénes sur la feuille
            LoadDataFeuille()

        End If

    End Sub

    Private Sub btnAjoutTypeVehicule_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Empty Load handler; all setup happens in the VisibleChanged handler instead.
    ''' </summary>
    Private Sub Frm_FournisseursAjoutModif_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Empty handler attached to Txt_Feuille16's TextChanged event, so typing in that box triggers
    ''' no extra logic.
    ''' </summary>
    Private Sub Txt_Feuille11_TextChanged(sender As Object, e As EventArgs) Handles Txt_Feuille16.TextChanged

    End Sub

    ''' <summary>
    ''' Empty handler attached to Txt_Feuille3's TextChanged event; it runs on each change but does
    ''' nothing.
    ''' </summary>
    Private Sub Txt_Feuille1_TextChanged(sender As Object, e As EventArgs) Handles Txt_Feuille3.TextChanged

    End Sub

End Class
