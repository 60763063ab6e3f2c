Imports System.Data.OleDb


''' <summary>
''' Add or edit window for one FichiersConducteurs row. gActionFichiersConducteursEnCours selects
''' the mode: 1 edits and 2 adds.
''' </summary>
Public Class Frm_FichiersConducteursAjoutModif

    ' Déclaration des variables propres à cette fiche
    ' ----------------------------------------------
    Public NoConducteurEnCours As Long = 0 ' Ce champ est renseigné sur simple appel de cette feuille par la feuile Infos Conducteurs
    ''' <summary>
    ''' The values shown in add mode, one per field, as text. "NULL" leaves a date picker unchecked.
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String
    Private FeuilleAppelante As New Frm_Personnel
    ''' <summary>
    ''' Only set after an insert, and then passed to the staff screen so it can locate the new row.
    ''' </summary>
    Private NouvNoSeq As Integer = 0 ' stocke le no du seq créé par l'ajout
    ' ----------------------------------------------


    ' Déclaration des champs généraux
    ' -------------------------------
    Public Const NB_ChampsEditable As Integer = 4
    ''' <summary>
    ''' The parallel arrays below are indexed by field number, 0 to NB_ChampsEditable - 1. The same
    ''' number is the suffix of the control that shows the field.
    ''' </summary>
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    Public sValEnCoursChampsEditable() As String

    Public Const NB_ChampsSpeciaux As Integer = 0
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String
    ' -------------------------------


    ' Déclaration des variables propres aux combobox de cette feuille
    ' ---------------------------------------------------------------
    Public NB_ComboBox As Integer = 0 ' le nb de ComboBox (grise du même coup plein de choses)
    ''' <summary>
    ''' Column 0 holds the table name, and column 1 holds the index of the field it fills, as text.
    ''' </summary>
    Public sTableComboBox(,) As String ' stocke les noms de tables correspondant aux différentes combobox
    Public sChampsComboBox(,) As String ' stocke le descriptif des combobox et leurs tables liées ( (0,0) = description : (champ) AS xyz ; (0,1) = nom de la table (utilisée pour le select_sql)
    ' ---------------------------------------------------------------


    ' Déclaration des variables propres aux radiobuttons de cette feuille
    ' -------------------------------------------------------------------
    Public Const NB_GroupeOptions = 0
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String
    ' -------------------------------------------------------------------


    ' Déclaration de variables liées aux requetes envoyées vers la bdd
    ' ---------------------------------------------------------------
    Public sTable As String = "FichiersConducteurs" ' Nom de la table
    ''' <summary>
    ''' INSERT and the MAX lookup use sTableSeule, while the UPDATE uses sTable.
    ''' </summary>
    Public sTableSeule As String = "FichiersConducteurs" ' Nom de la table SANS aucun IIF dans le nom
    ''' <summary>
    ''' The key column, used in the UPDATE's WHERE and in the MAX lookup after an insert.
    ''' </summary>
    Public sChampsRef As String = "fcNoSeq" ' Champ servant de référence par rapport à l'appelante (sera sans doute un champ de type A-Nombre)
    ''' <summary>
    ''' A single reader reassigned by every query in this form.
    ''' </summary>
    Private FBReader As OleDbDataReader
    Private FbComm As OleDbCommand = New OleDbCommand
    ' ---------------------------------------------------------------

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
    ''' These fields serve as the For Each loop variables in every method. Nested loops must each
    ''' use a different one, and after a loop each field still holds the last control visited.
    ''' </summary>
    Private Ctl As Control
    Private Txt As TextBox
    Private Chk As CheckBox
    Private PicBox As PictureBox
    Private DateTimePick As DateTimePicker
    Private RadButt As RadioButton
    Private GroupBox As GroupBox
    Private ComboBox As ComboBox

    Private ListeCasesTexte As List(Of TextBox) = New List(Of TextBox) ' = 0 sert pour l'insert / 1 sert pour l'update (gActionPJEnCours)

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The literal 4 is the field count and must match NB_ChampsEditable.
        SetFocusControle(Txt_Feuille0, 4, sChampsEditable, sTypeControleChampsEditable, gActionFichiersConducteursEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    ''' <summary>
    ''' Only controls on the form itself and one level inside GroupBox* containers are found. Radio
    ''' buttons are only picked up inside those groups. The lists are cleared first, so calling this
    ''' again does not add duplicates.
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

            ' The type and the name prefix must both match, so the LblAff_ labels are left out.
            If TypeOf (Ctl) Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(Ctl)
            ElseIf TypeOf (Ctl) Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(Ctl)
            ElseIf TypeOf (Ctl) Is PictureBox And Ctl.Name Like "PictureBox*" Then
                BoitesImage.Add(Ctl)
            ElseIf TypeOf (Ctl) Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(Ctl)
            ElseIf TypeOf (Ctl) Is GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(Ctl)
            ElseIf TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

        ' récupère les radios buttons se trouvant dans les GroupBox
        ' ---------------------------------------------------------

        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf (Ctl) Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If

                If TypeOf (Ctl) Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                    CasesTexte.Add(Ctl)
                ElseIf TypeOf (Ctl) Is CheckBox And Ctl.Name Like "ChkBox*" Then
                    CasesACocher.Add(Ctl)
                ElseIf TypeOf (Ctl) Is PictureBox And Ctl.Name Like "PictureBox*" Then
                    BoitesImage.Add(Ctl)
                ElseIf TypeOf (Ctl) Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                    DateTimePicks.Add(Ctl)
                ElseIf TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then
                    ComboBoxes.Add(Ctl)
                End If

            Next
        Next
    End Sub

    ''' <summary>
    ''' Mode 1 fills the controls from the stored row, and mode 2 fills them from
    ''' sValAjoutParDefautChampsEditable. Any other value of gActionFichiersConducteursEnCours
    ''' leaves the controls untouched.
    ''' </summary>
    Public Sub LoadDataFeuille()

        Dim i As Integer
        Dim j As Integer
        Dim bProvChangeFocus As Boolean
        Dim loopIndex As Integer
        Dim NoGroupeBoutonsRadio As Integer


        '   ----------------------------------------------------------------
        '   ------------    MODIFICATION EN COURS DE CE CONDUCTEUR (affichage)
        '   ----------------------------------------------------------------

        If gActionFichiersConducteursEnCours = gModif Then ' 1 = En cours de modification d'un conducteur => ouvre la feuille d'ajout et pré-remplit tout avec les infos liées au conducteur

            ' récupère le dataset
            LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Personnel.NoSeqEnCoursFichiersConducteurs, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            If Not FBReader.Read() Then Exit Sub

            For i = 0 To NB_ChampsEditable - 1

                ' détermine si le cas à remplir est en cours de modif ou non
                If sChampsEditable(i) = gChampsAModifier Then
                    bProvChangeFocus = True
                Else
                    bProvChangeFocus = False
                End If

                '==========================   CAS TEXTE
                If sTypeControleChampsEditable(i) = "case_texte" Then ' alimente la case de texte liée
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then ' v 2.5.145
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i) ' v 2.0.46
                            If bProvChangeFocus Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                '==========================   CAS DATETIME-PICKER
                If sTypeControleChampsEditable(i) = "datetime_picker" Then ' alimente la case de texte liée
                    For Each DateTimePick In Me.DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & i.ToString Then ' v 2.5.145
                            ' The text "NULL" marks an empty date: the picker shows now and is
                            ' unchecked, so the empty value is kept.
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i) = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i)
                                If DateTimePick.ShowCheckBox Then ' v 2.5.186
                                    DateTimePick.Checked = True
                                End If
                            End If

                            ' gère le format des time pickers
                            Select Case sTypeChampsEditable(i)
                                Case "date" : DateTimePick.Format = System.Windows.Forms.DateTimePickerFormat.Short
                                ' The locale time pattern loses its seconds, for example
                                ' "HH:mm:ss" becomes "HH:mm".
                                Case "heure" : DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select

                            If bProvChangeFocus Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If

                '==========================   CAS CASE A COCHER
                If sTypeControleChampsEditable(i) = "case_a_cocher" Then ' alimente la case_a_cocher liée
                    For Each Chk In Me.CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then ' v 2.5.145
                            ' Only the stored value 1 checks the box, and any other number
                            ' unchecks it.
                            If CInt(FBReader.GetValue(i)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If

                '==========================   CAS BOUTONS RADIO
                If sTypeControleChampsEditable(i) Like "boutons_radio*" Then
                    ' The stored value selects the button named RadioButton{i}_{value}. For
                    ' example, field 2 with value 3 checks RadioButton2_3, and a value with no
                    ' such button checks nothing.
                    loopIndex = FBReader.GetValue(i)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then ' v 2.5.145
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & loopIndex.ToString Then ' v 2.5.145
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If

                '==========================   CAS BOITE IMAGE
                If sTypeControleChampsEditable(i) = "boite_image" Then ' alimente la case de texte liée
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & i.ToString Then ' v 2.5.145
                            Try
                                ' Any failure to load the file at the stored path, missing or
                                ' unreadable, leaves the picture empty instead of stopping the
                                ' load.
                                PicBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch ex As Exception
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If

                '==========================   CAS COMBOBOX
                If sTypeControleChampsEditable(i) = "combobox" Then ' alimente la combobox liée
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then ' v 2.5.145
                            ' Items are matched on the integer ValueDescriptionPair.Value. With no
                            ' match the selection stays at index 0, the "N/D" item with value 0
                            ' added during loading.
                            For j = 0 To ComboBox.Items.Count - 1
                                Trace.WriteLine(DirectCast(ComboBox.Items(j), ValueDescriptionPair).Value) ' v 2.5.151
                                If CInt(FBReader.GetValue(i)) = CInt(DirectCast(ComboBox.Items(j), ValueDescriptionPair).Value) Then ' v 2.5.149
                                    ComboBox.SelectedIndex = j
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If

            Next


            '   ----------------------------------------------------------------
            '   ------------    CREATION D'UN NOUVEAU CONDUCTEUR (affichage par defaut)
            '   ----------------------------------------------------------------

        ElseIf gActionFichiersConducteursEnCours = gAjout Then

            For i = 0 To NB_ChampsEditable - 1

                '==========================   COMBOBOX
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & i.ToString Then ' v 2.5.145
                        ' SelectedIndex takes the default string as an index, so combobox defaults
                        ' must be numeric text.
                        ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(i)
                    End If
                Next

                '==========================   CASES TEXTE
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & i.ToString Then ' v 2.5.145
                        Txt.Text = sValAjoutParDefautChampsEditable(i)
                    End If
                Next

                '==========================   DATETIMEPICKERS
                For Each DateTimePick In Me.DateTimePicks
                    ' Pickers whose name contains "_Time" keep their designer format.
                    If DateTimePick.Name = "DateTimePicker" & i.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then ' v 2.5.145
                        ' gère le format des time pickers
                        Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                            Case "date" : DateTimePick.Format = System.Windows.Forms.DateTimePickerFormat.Short
                            Case "heure" : DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                            Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If
                    If DateTimePick.Name = "DateTimePicker" & i.ToString Then ' v 2.5.145
                        ' A "NULL" default shows the picker's checkbox unchecked, so a date is
                        ' only stored once the user checks it.
                        If sValAjoutParDefautChampsEditable(i) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = sValAjoutParDefautChampsEditable(i)
                        End If
                    End If
                Next

                '==========================   CASES A COCHER
                For Each Chk In Me.CasesACocher
                    If Chk.Name = "ChkBox" & i.ToString Then ' v 2.5.145
                        ' The default is compared as a number. "0" unchecks the box and any other
                        ' number checks it.
                        If sValAjoutParDefautChampsEditable(i) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next

                '==========================   BOITES IMAGE
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & i.ToString Then ' v 2.5.145
                        PicBox.Image = Nothing
                    End If
                Next

                '==========================   BOUTONS RADIO
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & i.ToString Then ' v 2.5.145
                        ' "GroupBox" is 8 characters, so Mid from 9 for 2 yields the group index.
                        ' For example, "GroupBox5" gives 5, which equals i since the name has just
                        ' matched.
                        NoGroupeBoutonsRadio = CInt(Mid(GroupBox.Name, 9, 2))

                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & NoGroupeBoutonsRadio.ToString & "_" & sValAjoutParDefautChampsEditable(i) Then ' v 2.5.145
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next


            Next

        End If

    End Sub


    ' Construit la requete INSERT INTO
    ' -------------------------------------------------------------------------------
    ' Cette fonction retourne la requete d'insertion qui sera envoyée à la BDD
    Public Function RetQueryINSERTINTO() As String
        ' Attention cette fonction est écrites en dur pour l'instant (pas pratique quoi)


        Dim strSqlQuery As String
        Dim strValues As String
        Dim strChpsSpeciaux As String
        Dim sAjoutChampsParents As String = "" ' ajoute les noSeq des champs ParentBid (on ne gère ces champs que lors de l'ajout, pas lors de la modif)


        strChpsSpeciaux = ""


        ' Assemble les champs devant être créés automatiquement
        ' ------------------------------------------------------

        ' AJOUTE LES CHAMPS COMPACTES CI-DESSOUS
        ' Dans cette fenêtre, il n'existe aucun champ spécial (cad pas de champs INSERT INTO avec une valeur non comprise dans une feuille, cad sans avoir besoin de pointer sur un quelconque contrôle)
        ' cad par exemple dans la table Factures pour remplacer le champs coFacMontantTTC, il faut aller chercher le contenu du contrôle
        strValues = RetListeValuesINSERT_GestionNULL(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        ' The special field list gets its leading comma only when it is non-empty, so the column
        ' list stays valid. With NB_ChampsSpeciaux = 0 nothing is appended.
        If RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            strChpsSpeciaux = ", " & RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) ' Ex : ", coDateMaJ, coHeureMaJ, coPilote, coFacMontantTTC"
        Else
            strChpsSpeciaux = ""
        End If

        ' -------------------------------------------------------------------
        ' ADAPTER LES CHAMPS DEPUIS CI-DESSUS ET CI-DESSOUS
        ' -------------------------------------------------------------------


        strSqlQuery = "INSERT INTO " & sTableSeule & " (fcNoConducteurs, " & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & strChpsSpeciaux & ") VALUES(" & NoConducteurEnCours.ToString & ", " & strValues & sAjoutChampsParents & ")"

        ' The statement runs here. The text is returned as well, but Enregistrer does not use it.
        ExecuteQuery(strSqlQuery)

        ' Récupère le N° de seq créé pour le renvoyer vers la feuille appelante
        ' ---------------------------------------------------------------------------------
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        ' The sequence of the new row is taken as the highest fcNoSeq in the table. It is then
        ' handed to RefreshDatagridFichiersConducteurs by Enregistrer.
        NouvNoSeq = CInt(FBReader.GetValue(0))
        ' ---------------------------------------------------------------------------------

        Return strSqlQuery

    End Function

    ''' <summary>
    ''' The row is loaded by Frm_Personnel.NoSeqEnCoursFichiersConducteurs, but this update targets
    ''' gNoSeqFichiersConducteursEnCours. The caller must set both to the same fcNoSeq, or the edit
    ''' lands on another row.
    ''' </summary>
    Public Function RetQueryUPDATE() As String
        Dim strValues As String
        Dim strGoodWhere As String

        strValues = RetListeValuesUPDATE_GestionNULL(Me, sChampsEditable, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        ' On est obligé de différencier deux cas de figure suivant que la feuille a été chargée via la feuille des conducteurs ou par la feuille des véhicules
        ' chaque feuille d'ailleurs n'utilise pas les mêmes variables globales celles du conducteurs (NoConducteurEnCours et noseq n'est pas utilisé) alors que pour les véhicule idem mais on passe par noseq
        ' et igrid col 17. (col 17 notamment).
        ' Pour tout ca voir declaration des variables

        strGoodWhere = sChampsRef & " = " & gNoSeqFichiersConducteursEnCours.ToString


        Dim sRqtSql As String

        sRqtSql = "UPDATE " & sTable & " SET " & strValues & " WHERE " & strGoodWhere

        ExecuteQuery(sRqtSql)

        Return sRqtSql

    End Function


    ''' <summary>
    ''' Mode 2 inserts and passes the new sequence to the refresh. Mode 1 updates and passes True
    ''' with sequence 0. The staff screen is only refreshed when bProvFrm_Personnel is True. The
    ''' form closes in every mode.
    ''' </summary>
    Public Sub Enregistrer()

        If gActionFichiersConducteursEnCours = gAjout Then
            RetQueryINSERTINTO()
            If bProvFrm_Personnel = True Then ' v 2.0.5  (rapatrié les 3 appels sur 3 lignes)
                With Frm_Personnel
                    .RefreshDatagridFichiersConducteurs(NoConducteurEnCours, False, False, False, False, 0, NouvNoSeq) ' v 2.5.149
                End With
            End If
        ElseIf gActionFichiersConducteursEnCours = gModif Then ' modifie les données
            RetQueryUPDATE()

            If bProvFrm_Personnel = True Then ' v 2.0.5  (rapatrié les 3 appels sur 3 lignes)
                With Frm_Personnel
                    .RefreshDatagridFichiersConducteurs(NoConducteurEnCours, True, False, False, False, 0, 0) ' v 2.5.149
                End With
            End If
        End If

        ' Once disposed, this instance cannot be shown again, so each add or edit needs a new
        ' form.
        Me.Close()
        Me.Dispose() ' v 2.5.137 ' Dispose cette feuille volontairement pour libérer de la place mémoire

    End Sub

    Private Sub Frm_FichiersConducteursAjoutModif_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FeuilleAppelante.Dispose() ' its LanguageChanged handler is released with it
    End Sub


    ''' <summary>
    ''' Runs every time the form becomes visible, not only once. The arrays are rebuilt and the
    ''' record is read again, so hiding and reshowing the form discards unsaved edits.
    ''' </summary>
    Private Sub Frm_FichiersConducteursAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' On passe ici si la form vient de se rendre visible
        If Me.Visible Then

            Dim i As Integer
            Dim j As Integer
            Dim sProvSQL As String


            ' --------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' Défini ici manuellement les indices de boucle pour traiter les éléments de la table via les boucles
            ' --------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            sProvSQL = ""


            ' Every per-field array is indexed 0 to NB_ChampsEditable - 1. ReDim drops any earlier
            ' contents.
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)

            ' Vide les tableaux dans lesquels sont stockés les infos sur les contrôles
            ' ------------------------------------------------------------------------
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            ' NB_ChampsSpeciaux is 0, so these become empty arrays.
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)


            ' With a count of 0 these become empty arrays of bounds (-1, 1).
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)


            ' The control lists must be filled before LoadDataFeuille, which finds controls by
            ' name in them. Field index i binds to Txt_Feuille{i}: 0 fcID, 1 fcTitre, 2 fcChemin
            ' (set by the browse button), 3 fcNote. A renamed control or reordered field must
            ' change in both places.
            FillListeControles() ' récupère la liste des checkbox
            ' ------------------------------------------------------------------------


            ' Attribue ici manuellement les noms de champs servant à lire les valeurs dans la BDD

            sChampsEditable(0) = "fcID"
            sChampsEditable(1) = "fcTitre"
            sChampsEditable(2) = "fcChemin"
            sChampsEditable(3) = "fcNote"


            ' Défini ici manuellement ici les valeurs par défaut à afficher lors de l'ajout d'un enregistrement
            sValAjoutParDefautChampsEditable(0) = ""
            sValAjoutParDefautChampsEditable(1) = ""
            sValAjoutParDefautChampsEditable(2) = ""
            sValAjoutParDefautChampsEditable(3) = ""


            ' Défini ici manuellement ici les types de format de chaque champs (ne peuvent être défini par la requete sql)
            sTypeChampsEditable(0) = "texte"
            sTypeChampsEditable(1) = "texte"
            sTypeChampsEditable(2) = "texte"
            sTypeChampsEditable(3) = "texte"


            ' Défini ici manuellement ici le type de contrôle que contient chaque champ
            ' ------------------------------------------------------------------------
            sTypeControleChampsEditable(0) = "case_texte" ' N° conducteur
            sTypeControleChampsEditable(1) = "case_texte" ' Titre
            sTypeControleChampsEditable(2) = "case_texte" ' chemin
            sTypeControleChampsEditable(3) = "case_texte" ' Note


            ' Défini ici manuellement les combobox devant remplir ces tables [optionnel]
            ' --------------------------------------------------------------------------
            If NB_ComboBox > 0 Then

                ' Défini ici manuellement les combobox devant remplir ces tables [optionnel]
                ' --------------------------------------------------------------------------
                sTableComboBox(0, 0) = "Vehicules"
                sTableComboBox(0, 1) = "0"

                sTableComboBox(1, 0) = "Conducteurs"
                sTableComboBox(1, 1) = "1"


                ' Défini ici manuellement les combobox devant remplir ces champs avec leurs liaisons tables [optionnel]
                ' ----------------------------------------------------------------------------------------------------
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq" ' Ex : (coNom || ', ' || coPrenom) AS NomCompletConducteurAssure, Adresse
                sChampsComboBox(0, 1) = "0"

                sChampsComboBox(1, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq" ' Ex : (coNom || ', ' || coPrenom) AS NomCompletConducteurAssure, Adresse
                sChampsComboBox(1, 1) = "1"


                ' Ajoute ici tous les éléments spéciaux à la table (ces champs sont mis à jour automatiquement à chaque mise à jour de l'enreg par ce formulaire)
                ' -----------------------------------------------------------------------------------------------------------------------------------------

                '     ex dans dossiers clients :
                '     coFacMontantTTC / Type Nombre / 0 (Attention à chaque nouvelle saisie, ce champs SERA ACTUALISER PAR CETTE FEUILLE => FAIRE TRES ATTENTION)

                ' --------------------------------------------------------------------------------------------------------

                For i = 0 To NB_ChampsEditable - 1
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & i.ToString Then ' v 2.5.145

                                ' Vide chacune des combobox portées par la feuille
                                ' ------------------------------------------------
                                ComboBox.Items.Clear()


                                ' Boucle de traitement pour les combobox
                                ' --------------------------------------
                                For j = 0 To NB_ComboBox - 1 ' permet de faire le tour de l'ensemble des combobox à traiter

                                    ' Column 1 holds the field index as text, compared here with
                                    ' i. The first matching definition wins.
                                    If sChampsComboBox(j, 1) = i Then ' C'est bien la combobox que l'on doit alimenter
                                        sProvSQL = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)

                                        ' Inactive vehicles and drivers are left out of the lists.
                                        If sTableComboBox(j, 0) = "Vehicules" Then
                                            sProvSQL = sProvSQL & " WHERE veInactif = 0"
                                        End If

                                        If sTableComboBox(j, 0) = "Conducteurs" Then
                                            sProvSQL = sProvSQL & " WHERE coInactif = 0"
                                        End If

                                        sProvSQL = sProvSQL & AjoutOrderByComboBox(sTableComboBox(j, 0))

                                        Exit For
                                    End If
                                Next


                                ' Ajoute un élément vide en tête de chaque combobox traitée
                                ' ----------------------------------------------------------
                                ComboBox.Items.Add(New ValueDescriptionPair(0, "N/D"))

                                ' Boucle sur chaque combobox en cours de traitement
                                ' -------------------------------------------------
                                LectureFBReader(FBReader, sProvSQL, Nothing)
                                ' Each item keeps column 1, the record's sequence, as its value,
                                ' and column 0 as its text.
                                While FBReader.Read()
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While


                                ' Fixe le bon élément dans cette combobox
                                ' ---------------------------------------
                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0


                            End If
                        Next

                    End If
                Next
            End If


            ' Charge enfin l'ensemble des valeur par défaut des différents contôles ne devant pas l'être dans le concepteur (combobox,radiobuttons)
            ' -------------------------------------------------------------------------------------------------------------------------------------
            LoadDataFeuille()

        End If

    End Sub


    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is set on the form, so Enter in any field saves.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Enregistrer()
        End If

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose() ' v 2.5.137
    End Sub


    Private Sub btnSelImage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelImage2.Click
        Dim file As String = ""

        ' FileName is cleared first, so a cancelled dialog writes an empty path into the box.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        file = OpenFileDialog1.FileName
        Txt_Feuille2.Text = file

    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Enter, Txt_Feuille2.Enter, Txt_Feuille0.Enter, Txt_Feuille1.Enter
        ' The same handler serves all four text boxes. sender is late-bound, which relies on
        ' Option Strict being off.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Leave, Txt_Feuille2.Leave, Txt_Feuille0.Leave, Txt_Feuille1.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_FichiersConducteursAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
