Imports System.Data
Imports System.Data.OleDb
''' <summary>
''' Lists the master maintenance tasks. The same window serves for editing and for picking tasks for
''' a vehicle or a template.
''' </summary>
Public Class Frm_Entretiens
    ''' <summary>
    ''' Must be set before the window is shown. VisibleChanged reads it to choose which buttons are
    ''' visible and the title.
    ''' </summary>
    Public bAsFenetreSelection As Boolean = False   'Si la fenêtre contient habituellement la liste des immeubles et que l'on n'affectue que la sélection (boutons d'actions enlevés).
    Private Const NB_ChampsGrid = 3          'Nombre de champs dans DataGRid
    Private sChampsGrid() As String    'Champs à afficher dans DataGrid
    Private sTitreChampsGrid() As String 'Titre a afficher dans le DataGRid
    Private sChampsTriGrid() As String    'Champs de tri éventuels pour le DataGrid
    Private LargeurColGrid() As Double    'Largeur de depart des colonnes du DataGrid
    Private sTypeChampsGrid() As String   'Sert à définir le format d'affichage des champs dans le DataGrid
    Public Const NB_ChampsFeuille = 0                     'Nombre de champs dans le formulaire
    Public sChampsFeuille() As String   'Champs affichés à l'écran
    Public sTitreChampsFeuille() As String 'Titre des champs
    Public sTypeChampsFeuille() As String  'Type de donnée pour chaque champ pour chaque enregistrement
    Public Const NB_ChampsRecherche = 1   'Champs sur lesquels on peut faire une recherche incrémentale
    Private sChampsRecherche() As String   'Champs de ces champs de recherche
    Private sTitreChampsRecherche() As String 'Titre des champs de recherche
    Private sTypeChampsRecherche() As String   'Type de champs de recherche
    Private sMemChampsRecherche() As String ' Texte de recherche rentré
    Public Const NB_GroupeOptions = 0                             'Nombre de groupes d'options dans la forme
    Private NB_TotalRadioButtonsFeuille As Integer                 'Nombre total de radio button dans tout les groupes d'options
    Public sListeRadioButtons(,) As String 'Le (1) le no de l'option d'un groupe, (2) la valeur BD stocké, (3) le texte à afficher pour cette option
    Public sListeGroupeOptions(,) As String  'Le grouboptions pour chaque option dans sListeRadioButtons
    Public sTable As String = "ListeServices"                 'Table des interventions
    Public sTableSeule As String = "ListeServices"
    Public sChampsRef As String = "lsNoSeq"               'Champs Ref (Unique) pour chaque enregistrement
    Public sClauseGroupBy As String = ""
    Private NB_SelectedRowsEnCours As Integer
    ''' <summary>
    ''' The first index is 0 for the grid row number and 1 for the sequence number. The second index
    ''' runs over the selected rows.
    ''' </summary>
    Private sTablSelectedRows(,) As Integer      'Première dimension = No de ligne (0 = No de No de Row dans DataGRid Principal, 1 = No de séQuence du IMMEUBLE), 2iÈme dimension contient chaque élément sélectionné
    Public NoSeqEnCours As Integer
    Public ActionEnCours As Integer
    Private labels As New List(Of Label)
    Private pictures As New List(Of PictureBox)
    Public sTxt_Rech() As String
    Private FBReader As OleDbDataReader
    Private FbComm As New OleDbCommand

    Private Sub Frm_Entretiens_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Slots 58, 59 and 134 of gTablFichier hold this window's size and state. The whole
        ' configuration file is rewritten on every close.
        g58LargFenetreEntretiens = TailleNormale(Me).Width
        g59HautFenetreEntretiens = TailleNormale(Me).Height
        If Me.WindowState = FormWindowState.Maximized Then
            g134EtatFenetreEntretiens = 1
        Else
            g134EtatFenetreEntretiens = 0
        End If
        gTablFichier(134) = g134EtatFenetreEntretiens.ToString
        gTablFichier(58) = g58LargFenetreEntretiens.ToString
        gTablFichier(59) = g59HautFenetreEntretiens.ToString
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so Return pressed in any child control reaches this handler and runs
        ' OK in selection mode.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) AndAlso bAsFenetreSelection Then
            OK()
        End If
    End Sub

    Private Sub Frm_Entretien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Every column resize rewrites the configuration file. Only columns 0 to 2 are stored, and
    ''' slots 55 to 57 hold their widths.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g55LargColonneEntretiens0 = e.Column.Width
                gTablFichier(55) = g55LargColonneEntretiens0.ToString
            Case 1
                g56LargColonneEntretiens1 = e.Column.Width
                gTablFichier(56) = g56LargColonneEntretiens1.ToString
            Case 2
                g57LargColonneEntretiens2 = e.Column.Width
                gTablFichier(57) = g57LargColonneEntretiens2.ToString
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' The grid is reloaded only when FormKeyUp returns True. sMemChampsRecherche keeps the
        ' previously entered text between key events.
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) = True Then
            RefreshGrid()
        End If
    End Sub

    Public Function RetQueryGrid() As String
        Dim sQuery As String
        sQuery = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)
        sQuery = sQuery & RetClauseWHERE()
        Return sQuery
    End Function

    Public Function RetClauseWHERE() As String
        ' RetTexteRech fills sTxt_Rech from the search box. It must run before the WHERE clause is
        ' built from that array.
        RetTexteRech(Me, True, GroupBox1)
        Return RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)
    End Function

    Public Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim colTriee As DataGridViewColumn
        Dim i As Integer
        Dim NoSeqRowSelected As Long
        Dim SortDirStr As String = ""          'Direction selon laquelle est triée le DataGridView
        Dim SortDir As SortOrder        'Direction selon laquelle est triée le DataGridView
        colTriee = DataGridView1.SortedColumn
        SortDir = DataGridView1.SortOrder
        If SortDir = SortOrder.Ascending Then
            SortDirStr = "1"
        ElseIf SortDir = SortOrder.Descending Then
            SortDirStr = "2"
        End If
        NoSeqRowSelected = NoSeqEnCours             'On memorise toujours l'enregistrement pointé ou sélectionné avant ce refresh afin de le re-pointer lorsqu'on gère l'ajout ou la modification (pb: si fiche actuellement pointée a été modifiée pour que la clause where de la requete ne lui revoit plus aucune valeur, il faut trouver une nouvelle fiche à pointer)
        Dim Dtab As New DataTable
        FillDataGrid(Dtab, RetQueryGrid)
        With DataGridView1
            .DataSource = Dtab
            ' The data source was replaced, so the sort column is looked up by name in the new
            ' columns before the previous direction is applied again.
            If colTriee Is Nothing = False Then
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = colTriee.Name Then
                        colTriee = .Columns(i)
                        Exit For
                    End If
                Next
                If SortDirStr = "1" Then
                    .Sort(colTriee, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf SortDirStr = "2" Then
                    .Sort(colTriee, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                For i = 0 To NB_ChampsGrid - 1
                    .Columns(i).HeaderText = sTitreChampsGrid(i)             'Titre de chaque colonne
                    If sTypeChampsGrid(i) Like "argent*" Or sTypeChampsGrid(i) Like "nombre*" Then
                        If sTypeChampsGrid(i) Like "argent*" Then
                            ' Mid(type, 7, 1) is the character after the six-letter prefix.
                            ' "argent2" gives format "c2" and "nombre0" gives "n0".
                            .Columns(i).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight        'aligner à droite une colonne montant
                        End If
                        If sTypeChampsGrid(i) Like "nombre*" Then
                            .Columns(i).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight        'aligner à droite une colonne montant
                        End If
                    End If
                    Select Case sTypeChampsGrid(i)
                        Case "date"
                            .Columns(i).DefaultCellStyle.Format = "d"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure"        'Court, heure:minute
                            .Columns(i).DefaultCellStyle.Format = "t"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure:ss"        'Long, heure:minute:seconde
                            .Columns(i).DefaultCellStyle.Format = "T"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    .Columns(i).Width = LargeurColGrid(i)  'Largeur de chaque colonne
                Next
                ' Column 3 holds the record key (sChampsRef, lsNoSeq). Cells(3) is read as the
                ' sequence number in RefreshFeuille, RemplirTabl_sTablSelectedRows, OK and the
                ' NoSeqAPointer search, so the grid query must keep the key in this fourth
                ' position.
                .Columns(3).Visible = False             'Car la 4iÈme colonne contient le no de séquence de la ligne (clé primaire donc unique par enregistrement)
            End If
            .RefreshEdit()
            ' Each pointing option below clears the previous selection, so when several are
            ' passed, the last one that applies wins.
            If bPointeSurEnregModifie = True Then                         'Cette section s'il s'agit d'une modification dans lequel il est possible que la ligne selectionnée ne réponde plus aux critères de la clause WHERE (pas le cas d'un ajout d'enregistrement car alors ou pointe sur l'enregistrement ajouté après le refresh puisqu'il respecte surement la clause WHERE)
                .ClearSelection()
                ' Selection is restored by row position, not by key. Positions beyond the new row
                ' count are skipped.
                For i = 0 To NB_SelectedRowsEnCours - 1
                    If .Rows.Count > sTablSelectedRows(0, i) Then
                        .Rows(sTablSelectedRows(0, i)).Selected = True
                    End If
                Next
            End If
            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True      'Car si jamais un vehicule est supprimé et que c'était le dernier, il faut re-pointer sur le dernier véhicule 
            End If
            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then                           'Notamment utilisé au premier Glid.ReFresh du formulaire lorsqu'aucun véhicules ne sont sélectionnés (ex: au lancement du programme)
                .ClearSelection()
                .Rows(0).Selected = True                                  'Pointer le premier véhicules s'il y en a un, si aucun alors ce code n'est pas exécuté car s'il n'y a aucun véhicules, il ne peut y avoir de véhicule pointé
            End If
            ' A value of 0 means no row was requested, so row 0 cannot be targeted this way. An
            ' index past the end selects the last row: with 5 rows, NoRowAPointer = 7 selects row
            ' 4.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then          'Si possible, on pointe sur le No de row passé en paramètre...
                    .Rows(NoRowAPointer).Selected = True
                Else                                             'Sinon, on pointe sur le dernier row
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' If no row carries this key, nothing stays selected, and RefreshFeuille then shows
            ' the empty state.
            If NoSeqAPointer > 0 And .RowCount > 0 Then   'Utilisée pour sélectionner un enregistrement après un ajout d'enregistrement en spécifiant le No de séquence
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CType(.Rows(i).Cells(3).Value, Integer) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next
            End If
            ' When no row is selected, SelectedRows(0) throws and the scroll position is left
            ' unchanged.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try
        End With
        ' RefreshFeuille sets NoSeqEnCours from the selected row. OK and ModifierEnreg rely on it
        ' being current after every refresh.
        RefreshFeuille()
    End Sub

    Public Sub LoadControles()     'Chargement en mémoire des Label Lbl_Feuille* et PictureBox*. Label de titre commence par Lbl_Title*  et Label de description commence par Lbl_Description*
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then
                labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then
                pictures.Add(ctl)
            End If
        Next
        For Each ctl As Control In labels
            ' "Lbl_Feuille" is 11 characters, so the field number starts at position 12.
            ' "Lbl_Feuille3" gets Tag 3. Only two digits are read.
            ctl.Tag = Val(Mid(ctl.Name, 12, 2))             'Tag contient le no de champ (commence à 0)
        Next
    End Sub

    Public Sub RefreshFeuille()
        Dim NbChamps As Integer = 0
        Dim NoOptions As Integer = 0
        If DataGridView1.SelectedRows.Count > 0 Then                'Si aucun enregistrements respectent les critères de sélection, alors ne pas tenter de remplir le formulaire
            ' With NB_ChampsFeuille = 0, the field loop below does not run. The read still sets
            ' NoSeqEnCours from column 0 of the result and updates the record counter.
            LectureFBReader(FBReader, RetQuerySelonNoSeq(DataGridView1.SelectedRows(0).Cells(3).Value, NB_GroupeOptions, sChampsFeuille, sTable, sChampsRef), Nothing)
            FBReader.Read()
            For i = 0 To NB_ChampsFeuille - 1             'Pour chacun des champs affichés sur la 'feuille'...
                If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Or sTypeChampsFeuille(i) = "texte" Or sTypeChampsFeuille(i) = "date" Or sTypeChampsFeuille(i) = "heure" Or sTypeChampsFeuille(i) Like "option*" Or sTypeChampsFeuille(i) = "heure:ss" Or sTypeChampsFeuille(i) = "date/heure" Or sTypeChampsFeuille(i) = "date/heure:ss" Or sTypeChampsFeuille(i) = "chemin_image" Or sTypeChampsFeuille(i) = "bool" Then 'Si le type de donnée correspond à une zone de label...
                    For Each LBL As Label In labels           'Chercher le label correspondant au numéro du champ pour y inscrire les data
                        ' The comparison is textual, so "Lbl_Feuille03" would not match field 3.
                        If Mid(LBL.Name, 12, 2) = i.ToString Then
                            Select Case sTypeChampsFeuille(i)
                                Case "texte"
                                    LBL.Text = FBReader.GetValue(i).ToString
                                Case "date"
                                    If FBReader.Item(i) Is DBNull.Value Then   'Si la date demeure non-existante
                                        LBL.Text = "N/D"
                                        LBL.Text = ""
                                    Else
                                        LBL.Text = Format(FBReader.GetDateTime(i), "d")
                                    End If
                                Case "heure"        'Court, heure:minute
                                    LBL.Text = Format(FBReader.GetDateTime(i), "t")
                                Case "heure:ss"        'Long, heure:minute:seconde
                                    LBL.Text = Format(FBReader.GetDateTime(i), "T")
                                Case "chemin_image"
                                    LBL.Text = FBReader.GetValue(i).ToString
                                Case "bool"
                                    ' Values other than 0 or 1 leave the label's visibility
                                    ' unchanged.
                                    If CInt(FBReader.GetValue(i)) = 1 Then
                                        LBL.Visible = True
                                    ElseIf CInt(FBReader.GetValue(i)) = 0 Then
                                        LBL.Visible = False
                                    End If
                            End Select
                            If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Then                 'Mise en forme spécifique pour montants et nombre
                                If sTypeChampsFeuille(i) Like "argent*" Then
                                    LBL.Text = Format(FBReader.GetValue(i), "c" & Mid(sTypeChampsFeuille(i), 7, 1))
                                End If
                                If sTypeChampsFeuille(i) Like "nombre*" Then
                                    LBL.Text = Format(FBReader.GetValue(i), "n" & Mid(sTypeChampsFeuille(i), 7, 1))
                                End If
                                LBL.TextAlign = ContentAlignment.MiddleRight
                            End If
                            If sTypeChampsFeuille(i) Like "option*" Then
                                For j = 0 To NB_TotalRadioButtonsFeuille - 1
                                    If CStr(sListeRadioButtons(j, 0)) = i.ToString And sListeRadioButtons(j, 1) = FBReader.GetValue(i).ToString Then
                                        LBL.Text = sListeRadioButtons(j, 2)
                                    End If
                                Next
                            End If
                            Exit For                                         'Puisque le Label correspondant à été trouvé, ne pas continuer la recherche
                        End If
                    Next
                End If
                If sTypeChampsFeuille(i) = "image" Then
                    For Each PicBox As PictureBox In pictures                   'Chercher la pictureBox correspondant au numéro du champ pour y inscrire les data
                        ' "PictureBox" is 10 characters, so the field number starts at position
                        ' 11.
                        If Mid(PicBox.Name, 11, 2) = i.ToString Then
                            Try
                                ' A missing or unreadable image file leaves the picture empty
                                ' instead of raising an error.
                                PicBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                        End If
                    Next
                End If
            Next i
            ' Column 0 of the per-record query is taken as the sequence number. It becomes 0 when
            ' nothing is selected, and that blocks OK and modification.
            NoSeqEnCours = CType(FBReader.GetValue(0), Integer)      'Noter le numéro de séquence de ligne en cours
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows(0).Index + 1).ToString & ml_string(162, " de ") & DataGridView1.Rows.Count.ToString           'No de l'enregistrement affiché dans la liste
        Else                                        'Si aucune rangée dans le tableau ne répond aux critères de recherche
            For Each LBL As Control In labels       'Chercher le label correspondant au numéro du champ pour y inscrire les data
                ' Tag is used as an index into sTypeChampsFeuille, so LoadControles must have run
                ' first.
                If LBL.Name Like "Lbl_Feuille*" And sTypeChampsFeuille(LBL.Tag) <> "bool" Then
                    LBL.Text = ""
                ElseIf LBL.Name Like "Lbl_Feuille*" And sTypeChampsFeuille(LBL.Tag) = "bool" Then
                    LBL.Visible = False
                End If
            Next
            NoSeqEnCours = 0
            Lbl_RecCnt.Text = ml_string(163, "Aucun")
        End If
    End Sub

    Public Sub RemplirTabl_sTablSelectedRows()
        NB_SelectedRowsEnCours = 0
        For i = 0 To DataGridView1.RowCount - 1         'Cette première boucle détermine le nombre d'enregistrements sélectionnés
            If DataGridView1.Rows(i).Selected = True Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
            End If
        Next i
        ' Row 0 holds the grid row index and row 1 holds the record key. With no selection, the
        ' second dimension has no elements.
        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)
        Dim z As Integer = 0
        For i = 0 To DataGridView1.RowCount - 1         'Cette deuxième boucle remplie le tableau qui contient la liste des enregistrements sélectionnés
            If DataGridView1.Rows(i).Selected = True Then
                sTablSelectedRows(0, z) = i
                sTablSelectedRows(1, z) = CInt(DataGridView1.Rows(i).Cells(3).Value)
                z = z + 1
            End If
        Next i
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' In selection mode, a double-click confirms the choice instead of opening the editor.
        If bAsFenetreSelection Then
            OK()                                    'Sélectionner l'enregistrement en cours par double-click dans le cas où la forme sert pour la sélection d'enregistrement (et pas l'édition de l'enregistrement)
        Else
            ' For columns 1 and 2, this passes the whole CASE expression, not a plain field name.
            gChampsAModifier = sChampsGrid(e.ColumnIndex)
            ModifierEnreg()
        End If
    End Sub

    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        RefreshFeuille()
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

    Public Sub btnModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifier.Click
        ModifierEnreg()
    End Sub

    Public Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
        AjouterEnreg()
    End Sub

    Public Sub AjouterEnreg()
        If bAsFenetreSelection = False Then
            gNoSeqEnCours = 0
            ' gActionEnCours is 2 for an add and 1 for a modification. The dialog reads these
            ' globals, so they must be set before ShowDialog.
            gActionEnCours = gAjout
            Frm_EntretiensAjoutModif.ShowDialog()
        End If
    End Sub

    Public Sub ModifierEnreg()
        ' Double-click also reaches this method. Checking the button state makes the access level
        ' that disables btnModifier block editing by double-click as well.
        If btnModifier.Enabled = False Then Exit Sub
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        If bAsFenetreSelection = False Then

            RemplirTabl_sTablSelectedRows()
            gNoSeqEnCours = NoSeqEnCours
            gActionEnCours = gModif
            ' With no current record the edit dialog is not opened.
            If gNoSeqEnCours > 0 Then
                Frm_EntretiensAjoutModif.ShowDialog()

            End If
        End If
    End Sub

    Private Sub btnSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click
        If bAsFenetreSelection = False Then
            If gPasSuppressionEtEditionPourCeNA = True Then
                MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
                Exit Sub
            End If

            RemplirTabl_sTablSelectedRows()
            Dim sResultMsgBox As String
            ' The confirmation is asked only when rows are selected. With none, the delete loop
            ' does nothing.
            If NB_SelectedRowsEnCours > 0 Then
                sResultMsgBox = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo).ToString
                Select Case sResultMsgBox
                    Case MsgBoxResult.No.ToString
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString
                        Exit Sub
                End Select
            End If

            For i = 0 To NB_SelectedRowsEnCours - 1
                ' Deletion uses the keys captured before any refresh, so the grid changing
                ' afterwards does not affect which records are removed.
                ExecuteQuery("DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & CType(sTablSelectedRows(1, i), String))
            Next
            ' With more than one row, the same row position is pointed again after the refresh,
            ' clamped to the last row by RefreshGrid.
            If DataGridView1.RowCount > 1 AndAlso DataGridView1.SelectedRows.Count > 0 Then
                RefreshGrid(, , , , DataGridView1.SelectedRows(0).Index)
            Else
                RefreshGrid()
            End If
        End If
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ml_UpdateControls()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The handler is attached to a shared event when the form is constructed.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub Frm_Entretiens_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls
    End Sub

    Public Sub OK()
        If NoSeqEnCours > 0 Then

            If bProvFrm_Main Then
                For i = 0 To DataGridView1.SelectedRows.Count - 1
                    ' Inserts one vehicle service per selected master task, copying its frequency
                    ' and reminder settings. Last performed is left NULL, the next due date is
                    ' today, and the next due odometer is the last reading of the vehicle current
                    ' in Frm_Main.
                    ExecuteQuery("INSERT INTO ServicesVehicules (svLastPerformed, svNextDueDate, svNextDueOdo, svFreqNB, svFreqType, svFreqOdo, svFreqRappelActif, svRappAvantDuFreqType, svRappAvantDuFreqNB, svRappAvantDuFreqOdo, svDescrService, svNoVehicule) SELECT NULL, " & FormatDateDBase(Today.Date, "d") & ", " & LastOdometerReading(Frm_Main.NoSeqEnCours, 1).ToString & ", lsFreqNB, lsFreqType, lsFreqOdo, lsFreqRappelActif, lsRappAvantDuFreqType, lsRappAvantDuFreqNB, lsRappAvantDuFreqOdo, lsDescr, " & Frm_Main.NoSeqEnCours.ToString & " FROM ListeServices WHERE lsNoSeq = " & DataGridView1.SelectedRows(i).Cells(3).Value.ToString)
                Next
            ElseIf bProvFrm_ListesEntretiens Then
                For i = 0 To DataGridView1.SelectedRows.Count - 1
                    ' Links each selected master task to the template that is current in
                    ' Frm_ListesEntretiens.
                    ExecuteQuery("INSERT INTO DetailServicesTemplates (DSTNOSERVICETEMPLATE, DSTNOLISTESSERVICES) VALUES(" & Frm_ListesEntretiens.NoSeqEnCours.ToString & ", " & DataGridView1.SelectedRows(i).Cells(3).Value.ToString & ")")
                Next
            Else
                ' Without a calling window, only the single current record number is handed back,
                ' even when several rows are selected.
                gNoEntretienSelEnCours = NoSeqEnCours
            End If
            Me.Close()
            Me.Dispose()
        Else
            MsgBox(ml_string(2254, "Vous devez sélectionner un entretien!"), MsgBoxStyle.Exclamation, ml_string(571, "Attention"))
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        OK()
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Frm_Entretiens_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Frm_ListesEntretiens.ShowDialog()
    End Sub

    Private Sub Frm_Entretiens_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The setup runs every time the window becomes visible, so all arrays are reallocated and
        ' the grid is rebuilt each time. With NB_ChampsFeuille = 0, the sheet arrays are empty.
        If Me.Visible Then
            ReDim sChampsGrid(0 To NB_ChampsGrid - 1)              'Champs à afficher dans DataGrid
            ReDim sTitreChampsGrid(0 To NB_ChampsGrid - 1)         'Titre a afficher dans le DataGRid
            ReDim sChampsTriGrid(0 To NB_ChampsGrid - 1)           'Champs de tri éventuels pour le DataGrid
            ReDim sTypeChampsGrid(0 To NB_ChampsGrid - 1)          'Sert à définir le format d'affichage des champs dans le DataGrid
            ReDim LargeurColGrid(0 To NB_ChampsGrid - 1)           'Largeur de depart des colonnes du DataGrid
            ReDim sChampsFeuille(0 To NB_ChampsFeuille - 1)        'Champs affichés à l'écran
            ReDim sTitreChampsFeuille(0 To NB_ChampsFeuille - 1)   'Titre des champs
            ReDim sTypeChampsFeuille(0 To NB_ChampsFeuille - 1)    'Type de donnée pour chaque champ pour chaque enregistrement
            ReDim sChampsRecherche(0 To NB_ChampsRecherche - 1)   'Champs de ces champs de recherche
            ReDim sTitreChampsRecherche(0 To NB_ChampsRecherche - 1) 'Titre des champs de recherche
            ReDim sTypeChampsRecherche(0 To NB_ChampsRecherche - 1)   'Type de champs de recherche
            ReDim sMemChampsRecherche(0 To NB_ChampsRecherche - 1)   'Memoire du texte qui a été rentré pour la recherche
            ReDim sTxt_Rech(0 To NB_ChampsRecherche - 1)            'Variable public qui contient le texte cherchés en recherche incrémentale

            Me.Text = ml_string(1594, "Entretiens")
            sChampsGrid(0) = "lsDescr"
            ' The column is a SQL expression with an alias, and it passes through ml_string, so
            ' the display words and the SQL are translated together. A translation must keep valid
            ' SQL, the || concatenation and the alias. Type codes 1 to 4 give days, weeks, months
            ' and years. For example, lsFreqRappelActif = 1, lsFreqType = 3, lsFreqNB = 6 and
            ' lsFreqOdo = 10000 display as "6 mois ou 10000 (unité d'odomètre)".
            sChampsGrid(1) = ml_string(2441, "(CASE WHEN lsFreqRappelActif = 0 THEN 'Lorsque nécessaire' WHEN lsFreqRappelActif = 1 THEN (CASE WHEN lsFreqType = 1 THEN lsFreqNB || ' jours' WHEN lsFreqType = 2 THEN lsFreqNB || ' semaines' WHEN lsFreqType = 3 THEN lsFreqNB || ' mois' WHEN lsFreqType = 4 THEN lsFreqNB || ' ans' end) || ' ou ' || lsFreqOdo || ' (unité d''odomètre)' END) AS TimeFrequency")
            sChampsGrid(2) = ml_string(2442, "(CASE WHEN lsRappAvantDuFreqType = 1 THEN lsRappAvantDuFreqNB || ' jours' WHEN lsRappAvantDuFreqType = 2 THEN lsRappAvantDuFreqNB || ' semaines' WHEN lsRappAvantDuFreqType = 3 THEN lsRappAvantDuFreqNB || ' mois' WHEN lsRappAvantDuFreqType = 4 THEN lsRappAvantDuFreqNB || ' ans' end) || ' ou ' || lsRappAvantDuFreqOdo || ' (unité d''odomètre) avant l''expiration' AS TimeFrequencyRapp")
            sTitreChampsGrid(0) = ml_string(1614, "Description de l'entretien")
            sTitreChampsGrid(1) = ml_string(2255, "Effectuer l'entretien à tout les")
            sTitreChampsGrid(2) = ml_string(1605, "Afficher un rappel")

            sTypeChampsGrid(0) = "texte"
            sTypeChampsGrid(1) = "texte"
            sTypeChampsGrid(2) = "texte"

            Dim i As Integer
            For i = 0 To NB_ChampsGrid - 1                                'Définir une largeur par défaut pour chacune des colonnes à afficher dans le DataGrid
                If sTypeChampsGrid(i) = "texte" Then LargeurColGrid(i) = 100
                If sTypeChampsGrid(i) = "date" Then LargeurColGrid(i) = 80
                If sTypeChampsGrid(i) = "heure" Then LargeurColGrid(i) = 45
                If sTypeChampsGrid(i) = "heure:ss" Then LargeurColGrid(i) = 60
                If sTypeChampsGrid(i) Like "argent*" Then LargeurColGrid(i) = 80
                If sTypeChampsGrid(i) Like "nombre*" Then LargeurColGrid(i) = 80
                If sTypeChampsGrid(i) = "chemin_image" Then LargeurColGrid(i) = 200
            Next
            LargeurColGrid(0) = g55LargColonneEntretiens0
            LargeurColGrid(1) = g56LargColonneEntretiens1
            LargeurColGrid(2) = g57LargColonneEntretiens2

            If g58LargFenetreEntretiens > 0 Then Me.Width = g58LargFenetreEntretiens
            If g59HautFenetreEntretiens > 0 Then Me.Height = g59HautFenetreEntretiens
            If g134EtatFenetreEntretiens = 1 Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            sChampsRecherche(0) = "lsDescr"
            For i = 0 To NB_ChampsRecherche - 1
                ' The search columns are compared as UPPER(...) expressions.
                sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
            Next i
            sTypeChampsRecherche(0) = "texte"

            LoadControles()
            ' Applies the column formatting and points to the first row when the window opens.
            RefreshGrid(True, , , True)                   'Rafraichir le DataGrid et faire la mise en Forme
            If bAsFenetreSelection Then
                btnAjouter.Visible = False
                btnModifier.Visible = False
                btnSupprimer.Visible = False
                btnQuitter.Visible = False
                btnOK.Visible = True
                btnAnnuler.Visible = True
                Button1.Visible = False
                Me.Text = ml_string(2257, "Sélection d'entretien")
            Else
                btnAjouter.Visible = True
                btnModifier.Visible = True
                btnSupprimer.Visible = True
                btnQuitter.Visible = True
                btnOK.Visible = False
                btnAnnuler.Visible = False
                Button1.Visible = True
                Me.Text = ml_string(2258, "Liste des entretiens maître")
            End If

            ' At access level 2, the add, delete, modify and template buttons are disabled in both
            ' modes.
            If gNA_CONFIG_EntretiensMaitre = 2 Then
                btnAjouter.Enabled = False
                btnSupprimer.Enabled = False
                btnModifier.Enabled = False
                Button1.Enabled = False
            End If

        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
