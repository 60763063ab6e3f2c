' Lists clients in a searchable grid and shows all fields of the selected client in labels on a
' detail tab. It works in one of two modes: a management window with add, edit and delete buttons,
' or, when bAsFenetreSelection is set, a picker whose OK stores the chosen key in
' gNoClientSelEnCours. When the form becomes visible it fills the parallel arrays that name the
' grid, detail and search fields, then calls RefreshGrid. RefreshGrid builds the query from those
' arrays and the search boxes, rebinds the grid and calls RefreshFeuille, which reads the selected
' row's full record. Each grid row carries its key in a hidden column at index NB_ChampsGrid, and
' that key flows into NoSeqEnCours, the selection table iTablSelectedRows and the globals set
' before the edit dialog opens. RefreshGrid and RefreshFeuille index those arrays, so they depend
' on VisibleChanged having filled them first.
Imports System.Data.OleDb

Public Class Frm_Clients
    ''' <summary>
    ''' Client key to select on first display; 0 selects the first row instead, and any other value
    ''' is passed to RefreshGrid as NoSeqAPointer.
    ''' </summary>
    Public NoClientParDefautAuLancement As Integer = 0

    ''' <summary>
    ''' When True the form acts as a picker: add, edit and delete return at once, double-click and
    ''' Enter call OK, and only OK and Annuler are shown.
    ''' </summary>
    Public bAsFenetreSelection As Boolean = False
    Public bSelFournStationEssenceSeul As Boolean = False

    Private NB_SelectedRowsEnCoursCOC As Integer
    Private iTablSelectedRowsCOC(,) As Integer

    Public NoSeqEnCoursCOC As Long

    ''' <summary>
    ''' Number of visible grid columns. It is also the index of the hidden key column that follows
    ''' them, so with 3 fields the key sits in column 3.
    ''' </summary>
    Const NB_ChampsGrid As Integer = 3

    Dim sChampsGrid() As String, sTitreChampsGrid() As String, sChampsTriGrid() As String
    Dim LargeurColGrid() As Double
    Dim sTypeChampsGrid() As String
    ''' <summary>
    ''' Count of detail fields read for the selected record; the record key is read at this index,
    ''' right after the 19 fields.
    ''' </summary>
    Public Const NB_ChampsFeuille As Integer = 19
    Public sChampsFeuille() As String, sTitreChampsFeuille() As String, sTypeChampsFeuille() As String

    Public Const NB_ChampsRecherche As Integer = 4
    Dim sChampsRecherche() As String, sTitreChampsRecherche() As String, sTypeChampsRecherche() As String
    ''' <summary>
    ''' Passed with the field count to FormKeyDown and FormKeyUp; a True result from FormKeyUp is
    ''' what triggers a grid refresh.
    ''' </summary>
    Dim sMemChampsRecherche() As String

    Public Const NB_GroupeOptions As Integer = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    ''' <summary>
    ''' Rows of field index as text, stored value and display text, used by RefreshFeuille to turn
    ''' an option field's stored value into its label text.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    Public sTable As String = "Clients"
    Public sTableSeule As String = "Clients"
    ''' <summary>
    ''' Key column used in the WHERE of the detail query and of DELETE; its values are read from the
    ''' hidden last grid column.
    ''' </summary>
    Public sChampsRef As String = "clNoSeq"
    Public sClauseGroupBy As String = ""

    Dim NB_SelectedRowsEnCours As Integer
    ''' <summary>
    ''' Snapshot of the selected rows: row 0 holds grid row indexes and row 1 the matching keys, in
    ''' grid order; filled by RemplirTabl_iTablSelectedRows.
    ''' </summary>
    Dim iTablSelectedRows(,) As Integer
    ''' <summary>
    ''' Key of the record shown in the detail tab, set by RefreshFeuille; 0 means nothing is
    ''' selected, and then OK and editing do nothing.
    ''' </summary>
    Public NoSeqEnCours As Integer
    Public ActionEnCours As Integer

    Public sTxt_Rech() As String
    ''' <summary>
    ''' Reader reused by RefreshFeuille for the one-record detail query.
    ''' </summary>
    Dim FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand

    Private Sub Frm_Fournisseurs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    Private Sub DataGridView_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter on the form confirms like the OK button in either mode; OK still refuses when no
        ' client is selected.
        If e.KeyChar = Chr(13) Then
            OK()
        End If
    End Sub
    Private Sub DataGridView1_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
    End Sub
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyData As Integer
        KeyData = e.KeyData
        '
        If KeyData = Keys.Enter Then
            Exit Sub
        End If
        '
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        '
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) Then
            RefreshGrid()
        End If
    End Sub
    ''' <summary>
    ''' Builds the full grid query: the SELECT part from the grid fields, table and key field,
    ''' followed by the WHERE and ORDER BY part from RetClauseWHERE.
    ''' </summary>
    Public Function RetQueryGrid() As String
        Dim sQueryGrid As String
        '
        sQueryGrid = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)

        sQueryGrid = sQueryGrid & RetClauseWHERE()

        RetQueryGrid = sQueryGrid
    End Function

    Public Function RetClauseWHERE() As String
        Dim sClauseWHERE As String

        ' RetTexteRech runs first, and the clause built next reads sTxt_Rech, so this order keeps
        ' the filter in step with the search boxes.
        RetTexteRech(Me, True, GroupBox1)

        sClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

        ' The order by name is fixed and always last in the query; a column sort chosen by the
        ' user is reapplied on the grid itself by RefreshGrid.
        sClauseWHERE = sClauseWHERE & " ORDER BY clNom"

        RetClauseWHERE = sClauseWHERE
    End Function

    ''' <summary>
    ''' Re-runs the query, rebinds the grid, reselects rows by the optional rules and refreshes the
    ''' detail tab. The rules run in this order, each clearing the selection first, so a later one
    ''' wins: restore iTablSelectedRows, last row, first row, row index NoRowAPointer, then key
    ''' NoSeqAPointer. RefreshVisuelOnly forces formatting and skips scrolling to the selection.
    ''' </summary>
    Public Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal bPointeSurEnregModifie As Boolean = False,
                           Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False,
                           Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0, Optional ByVal RefreshVisuelOnly As Boolean = False)
        Dim i As Integer, NoSeqEnCoursSvg As Long

        Dim DATab As DataTable
        Dim sColToSort As DataGridViewColumn, iNoCol As Integer

        Dim sSortParameters As String = ""

        ' The current sort is captured before the DataSource is replaced so it can be reapplied
        ' afterwards; 1 means ascending, 2 descending, and empty means unsorted.
        sColToSort = DataGridView1.SortedColumn
        Select Case DataGridView1.SortOrder
            Case SortOrder.Ascending
                sSortParameters = "1"
            Case SortOrder.Descending
                sSortParameters = "2"
        End Select

        NoSeqEnCoursSvg = NoSeqEnCours


        DATab = New DataTable
        ' The table is filled from RetQueryGrid, so the current search boxes filter the rows
        ' shown.
        FillDataGrid(DATab, RetQueryGrid())

        With DataGridView1

            .DataSource = DATab

            ' The saved column object belongs to the previous binding, so the column with the same
            ' name is looked up in the new column set before sorting on it.
            If Not sColToSort Is Nothing Then
                For iNoCol = 0 To .ColumnCount - 1
                    If .Columns(iNoCol).Name = sColToSort.Name Then
                        sColToSort = .Columns(iNoCol)
                        Exit For
                    End If
                Next
                If sSortParameters = "1" Then
                    .Sort(sColToSort, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSortParameters = "2" Then
                    .Sort(sColToSort, System.ComponentModel.ListSortDirection.Descending)
                End If

            End If
            '
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle Or RefreshVisuelOnly) Then
                For i = 0 To NB_ChampsGrid - 1
                    DataGridView1.Columns(i).HeaderText = sTitreChampsGrid(i)
                    '
                    If sTypeChampsGrid(i) Like "argent*" Or sTypeChampsGrid(i) Like "nombre*" Then
                        If sTypeChampsGrid(i) Like "argent*" Then
                            ' The digit after the six-letter prefix gives the decimals: a type of
                            ' argent2 gives format c2, and nombre0 gives n0.
                            DataGridView1.Columns(i).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(i), 7, 1)
                            DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                        If sTypeChampsGrid(i) Like "nombre*" Then
                            DataGridView1.Columns(i).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(i), 7, 1)
                            DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    End If

                    Select Case sTypeChampsGrid(i)
                        Case "date"
                            DataGridView1.Columns(i).DefaultCellStyle.Format = "d"
                            DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure"
                            DataGridView1.Columns(i).DefaultCellStyle.Format = "t"
                            DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure:ss"
                            DataGridView1.Columns(i).DefaultCellStyle.Format = "T"
                            DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    '
                    DataGridView1.Columns(i).Visible = False    ' Pour éviter ensuite lors de l'affichage que si on a plus de col. que d'espace hori.,
                Next                                            ' .net ne tronque pas (avec un (...) ) la derniére colonne en affichant une barre de défil. hori.
                '
                DataGridView1.Columns(NB_ChampsGrid).Visible = False    ' La colonne invisible (qui "tient" nos no.s de Seq.)
            End If

            ' These fixed widths are applied on every refresh, after the formatting block, so a
            ' column resized by the user keeps its width only until the next refresh.
            DataGridView1.Columns(0).Width = 200
            DataGridView1.Columns(1).Width = 151
            DataGridView1.Columns(2).Width = 100

            ' Columns hidden in the formatting loop are shown again here once widths are set; the
            ' key column at index NB_ChampsGrid stays hidden.
            For i = 0 To NB_ChampsGrid - 1
                DataGridView1.Columns(i).Visible = True
            Next

            ' On peut aussi se servir du .ContainsFocus pour connaitre l'état de focus d'un datagridview.
            DataGridView1.RefreshEdit()

            ' Restores the saved rows by grid row index, read from row 0 of iTablSelectedRows, not
            ' by key.
            If bPointeSurEnregModifie Then
                DataGridView1.ClearSelection()
                For i = 0 To NB_SelectedRowsEnCours - 1
                    DataGridView1.Rows(iTablSelectedRows(0, i)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg Then
                DataGridView1.ClearSelection()
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            End If
            If bPointeSurPremierEnreg And DataGridView1.Rows.Count > 0 Then
                DataGridView1.ClearSelection()
                DataGridView1.Rows(0).Selected = True
            End If

            ' Only indexes above 0 apply here; row 0 is reached with bPointeSurPremierEnreg
            ' instead.
            If NoRowAPointer > 0 And DataGridView1.RowCount > 0 Then
                DataGridView1.ClearSelection()

                ' Mesure de protection !!!
                If NoRowAPointer <= DataGridView1.RowCount - 1 Then
                    DataGridView1.Rows(NoRowAPointer).Selected = True
                Else
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Selected = True
                End If
            End If

            ' Compares each row's hidden key column; if no row has the key, nothing stays selected
            ' after ClearSelection.
            If NoSeqAPointer > 0 And DataGridView1.RowCount > 0 Then
                DataGridView1.ClearSelection()

                For i = 0 To DataGridView1.Rows.Count - 1
                    If CInt(DataGridView1.Rows(i).Cells(NB_ChampsGrid).Value) = NoSeqAPointer Then
                        DataGridView1.Rows(i).Selected = True
                    End If
                Next
            End If


            ' Scrolls the first selected row into view. With no selection SelectedRows(0) throws,
            ' and the empty Catch leaves the scroll position as it was.
            If Not RefreshVisuelOnly Then
                Try
                    .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
                Catch ex As Exception
                End Try
            End If
        End With

        ' The detail tab is refreshed last so it follows the selection set above.
        RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Reads the full record of the first selected grid row into the detail labels, matching each
    ''' label to a field index by its name, and sets NoSeqEnCours and the record counter. With no
    ''' selection it blanks the labels and sets NoSeqEnCours to 0.
    ''' </summary>
    Public Sub RefreshFeuille()
        Dim iNoChamps As Integer
        Dim Control As Control
        Dim lstCtrlsFeuille As New List(Of Label)
        Dim ctrlLabel As Label
        Dim iNumChamp As Integer
        Dim lstImageCtrlsFeuille As New List(Of PictureBox)
        Dim ctrlImage As PictureBox

        ' Only controls placed directly on the tpGeneral tab page are scanned; labels named
        ' Lbl_Feuille plus an index and picture boxes named PictureBox plus an index are
        ' collected.
        For Each Control In TabControl1.TabPages("tpGeneral").Controls
            If TypeOf Control Is Label And Control.Name Like "Lbl_Feuille*" Then
                lstCtrlsFeuille.Add(Control)
            ElseIf TypeOf Control Is PictureBox And Control.Name Like "PictureBox*" Then
                lstImageCtrlsFeuille.Add(Control)
            End If
        Next

        Dim iCmptSelectedCells As Integer, iCmptTotalCells As Integer
        iCmptSelectedCells = 0
        iCmptTotalCells = 0

        If DataGridView1.SelectedRows.Count > 0 Then

            ' Queries the detail fields for the key in the hidden column of the first selected
            ' row; the reader returns the NB_ChampsFeuille fields and then the key.
            LectureFBReader(FBReader, RetQuerySelonNoSeq(DataGridView1.SelectedRows(0).Cells(NB_ChampsGrid).Value, NB_ChampsFeuille, sChampsFeuille, sTable, sChampsRef), Nothing)
            With FBReader
                ' A single Read is done, since the query asks for one key.
                .Read()

                For iNoChamps = 0 To NB_ChampsFeuille - 1
                    '
                    If sTypeChampsFeuille(iNoChamps) Like "argent*" Or sTypeChampsFeuille(iNoChamps) Like "nombre*" Or sTypeChampsFeuille(iNoChamps) = "texte" Or
                       sTypeChampsFeuille(iNoChamps) = "date" Or sTypeChampsFeuille(iNoChamps) = "heure" Or sTypeChampsFeuille(iNoChamps) Like "option*" Or
                       sTypeChampsFeuille(iNoChamps) = "heure:ss" Or sTypeChampsFeuille(iNoChamps) = "date/heure" Or sTypeChampsFeuille(iNoChamps) = "date/heure:ss" Or
                       sTypeChampsFeuille(iNoChamps) = "chemin_image" Or sTypeChampsFeuille(iNoChamps) = "bool" Or sTypeChampsFeuille(iNoChamps) = "bool_inv" Then

                        For Each ctrlLabel In lstCtrlsFeuille
                            ' Lbl_Feuille is 11 characters, so characters 12 and 13 hold the
                            ' index: Lbl_Feuille7 gives 7 and Lbl_Feuille15 gives 15, compared
                            ' with iNoChamps as text.
                            If Mid(ctrlLabel.Name, 12, 2) = iNoChamps.ToString Then

                                Select Case sTypeChampsFeuille(iNoChamps)
                                    Case "texte"
                                        ctrlLabel.Text = .GetValue(iNoChamps).ToString
                                    Case "date"
                                        ctrlLabel.Text = Format(.GetDateTime(iNoChamps), "d")
                                    Case "heure"
                                        ctrlLabel.Text = Format(.GetDateTime(iNoChamps), "t")
                                    Case "heure:ss"
                                        ctrlLabel.Text = Format(.GetDateTime(iNoChamps), "T")
                                    Case "chemin_image"
                                        ctrlLabel.Text = .GetValue(iNoChamps).ToString
                                    Case "bool"
                                        ' Both 1 and -1 count as true and show the label; 0 hides
                                        ' it, and any other value leaves its visibility as it was.
                                        If (CInt(.GetValue(iNoChamps)) = 1) Or (CInt(.GetValue(iNoChamps)) = -1) Then
                                            ctrlLabel.Visible = True
                                        ElseIf (CInt(.GetValue(iNoChamps)) = 0) Then
                                            ctrlLabel.Visible = False
                                        End If
                                    Case "bool_inv"
                                        If (CInt(.GetValue(iNoChamps)) = 1) Or (CInt(.GetValue(iNoChamps)) = -1) Then
                                            ctrlLabel.Visible = False
                                        ElseIf (CInt(.GetValue(iNoChamps)) = 0) Then
                                            ctrlLabel.Visible = True
                                        End If
                                End Select

                                If sTypeChampsFeuille(iNoChamps) Like "argent*" Or sTypeChampsFeuille(iNoChamps) Like "nombre*" Then
                                    If sTypeChampsFeuille(iNoChamps) Like "argent*" Then
                                        ' Same rule as in the grid: argent2 gives currency with 2
                                        ' decimals, and nombre1 gives a number with 1.
                                        ctrlLabel.Text = Format(.GetValue(iNoChamps), "c" & Mid(sTypeChampsFeuille(iNoChamps), 7, 1))
                                    End If
                                    If sTypeChampsFeuille(iNoChamps) Like "nombre*" Then
                                        ctrlLabel.Text = Format(.GetValue(iNoChamps), "n" & Mid(sTypeChampsFeuille(iNoChamps), 7, 1))
                                    End If
                                    ctrlLabel.TextAlign = ContentAlignment.MiddleRight
                                End If

                                If sTypeChampsFeuille(iNoChamps) Like "option*" Then
                                    For iNumChamp = 0 To NB_TotalRadioButtonsFeuille - 1
                                        ' The display text comes from the third column of the row
                                        ' whose field index and stored value both match; if none
                                        ' matches, the label keeps its previous text.
                                        If sListeRadioButtons(iNumChamp, 0) = iNoChamps.ToString And sListeRadioButtons(iNumChamp, 1) = .GetValue(iNoChamps).ToString Then
                                            ctrlLabel.Text = sListeRadioButtons(iNumChamp, 2)
                                        End If
                                    Next
                                End If
                                ' Each field feeds one label, so the search stops at the first
                                ' match.
                                Exit For
                            End If
                        Next
                    End If

                    If sTypeChampsFeuille(iNoChamps) = "image" Then
                        For Each ctrlImage In lstImageCtrlsFeuille
                            ' PictureBox is 10 characters, so characters 11 and 12 give the index,
                            ' as in PictureBox3 for field 3.
                            If Mid(ctrlImage.Name, 11, 2) = iNoChamps.ToString Then
                                Try
                                    ' The field holds a file path; a missing or unreadable file
                                    ' clears the picture instead of stopping the refresh.
                                    ctrlImage.Image = Image.FromFile(.GetString(iNoChamps))
                                Catch ex As Exception
                                    ctrlImage.Image = Nothing
                                End Try
                            End If
                        Next
                    End If
                Next
            End With

            ' The key follows the detail fields at index NB_ChampsFeuille and becomes the current
            ' record for OK and ModifierEnreg.
            NoSeqEnCours = FBReader.GetValue(NB_ChampsFeuille)

            ' Shows the one-based position of the first selected row and the row count; row index
            ' 2 among 10 rows shows position 3 of 10.
            Lbl_RecCnt.Text = MLString.ml_string(161, "Enreg. ") & DataGridView1.SelectedRows(0).Index + 1 & MLString.ml_string(162, " de ") & DataGridView1.Rows.Count.ToString

        Else

            For iNoChamps = 0 To NB_ChampsFeuille - 1
                For Each ctrlLabel In lstCtrlsFeuille
                    ' Labels are matched by exact name here, and bool and bool_inv labels are
                    ' skipped, so they keep their visibility and text.
                    If ctrlLabel.Name = "Lbl_Feuille" & iNoChamps.ToString And sTypeChampsFeuille(iNoChamps) <> "bool" And sTypeChampsFeuille(iNoChamps) <> "bool_inv" Then
                        ctrlLabel.Text = ""
                        Exit For
                    End If
                Next
            Next
            ' 0 marks no current record, so OK shows its warning and ModifierEnreg opens nothing.
            NoSeqEnCours = 0
            Lbl_RecCnt.Text = MLString.ml_string(163, "Aucun")
        End If
    End Sub

    ''' <summary>
    ''' Counts the selected rows, sizes the table to match, then stores each selected row's index
    ''' and key in a second pass. With no selection the second dimension gets upper bound -1, giving
    ''' an empty table, and NB_SelectedRowsEnCours is 0.
    ''' </summary>
    Public Sub RemplirTabl_iTablSelectedRows()
        Dim i As Integer, iCmpt As Integer
        '
        NB_SelectedRowsEnCours = 0
        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Selected Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
            End If
        Next
        ReDim iTablSelectedRows(1, NB_SelectedRowsEnCours - 1)
        '
        iCmpt = 0
        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Selected Then
                iTablSelectedRows(0, iCmpt) = i
                iTablSelectedRows(1, iCmpt) = DataGridView1.Rows(i).Cells(NB_ChampsGrid).Value
                iCmpt = iCmpt + 1
            End If
        Next
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' In picker mode a double-click picks the client instead of editing it.
        If bAsFenetreSelection Then
            OK()
            Exit Sub
        End If

        ' The clicked column's field name is stored in gChampsAModifier before the edit dialog
        ' opens.
        gChampsAModifier = sChampsGrid(e.ColumnIndex)
        ModifierEnreg()
    End Sub

    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        ' Clicks and key presses in the grid both re-read the detail record for the new selection.
        RefreshFeuille()
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

    Public Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
        AjouterEnreg()
    End Sub
    ''' <summary>
    ''' Opens the dialog modally with key 0 and the add action; picker mode refuses it. The grid is
    ''' not refreshed in this method.
    ''' </summary>
    Public Sub AjouterEnreg()
        If bAsFenetreSelection = True Then
            Return
        End If

        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        Call Frm_ClientsAjoutModif.ShowDialog()
    End Sub

    Public Sub btnModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifier.Click
        ModifierEnreg()
    End Sub
    Public Sub ModifierEnreg()
        ' A disabled Modifier button also blocks double-click edits, because those handlers call
        ' this method; the button is disabled when gNA_VE_Revenus is 2.
        If btnModifier.Enabled = False Then
            Return
        End If
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Return
        End If
        If bAsFenetreSelection = True Then
            Return
        End If

        ' Snapshots the selection before the dialog, so a later RefreshGrid with
        ' bPointeSurEnregModifie can restore it.
        RemplirTabl_iTablSelectedRows()

        gNoSeqEnCours = NoSeqEnCours
        gActionEnCours = gModif

        ' Only a positive key opens the dialog, so with nothing selected the call does nothing.
        If gNoSeqEnCours > 0 Then
            Call Frm_ClientsAjoutModif.ShowDialog()
        End If

    End Sub
    Private Sub btnSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click
        Dim i As Integer
        Dim sSQLcmd As String

        If bAsFenetreSelection Then
            Return
        End If

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Return
        End If

        ' The selection and its keys are captured before the prompt, from the hidden column.
        RemplirTabl_iTablSelectedRows()

        ' The question is asked only when something is selected. A YesNo box offers no Cancel, so
        ' only No aborts.
        If NB_SelectedRowsEnCours > 0 Then
            Select Case MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo)
                Case MsgBoxResult.No : Exit Sub
                Case MsgBoxResult.Cancel : Exit Sub
            End Select
        End If

        ' The count query selects the Revenus rows whose RVNOCLIENT is the key. A DELETE runs only
        ' when VerifSiEnregPeutEtreSupprime returns True, so clients are handled one by one and a
        ' refused one does not stop the others.
        For i = 0 To (NB_SelectedRowsEnCours - 1)
            ' On vérifie ci-dessous si on peut supprimer: il ne doit pas y avoir de revenus liés au client.
            If VerifSiEnregPeutEtreSupprime("SELECT COUNT(rvNoSeq) FROM Revenus WHERE RVNOCLIENT = " & iTablSelectedRows(1, i),
                                            iTablSelectedRows(1, i), "Clients", "clNom", "clNoSeq", MLString.ml_string(2685, "enregistrements de revenu")) = True Then
                ' The key is written into the SQL as a number taken from iTablSelectedRows, which
                ' holds Integer values only.
                sSQLcmd = "DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & iTablSelectedRows(1, i)
                ExecuteQuery(sSQLcmd)
            End If
        Next

        ' The row index of the first selected row is reused as NoRowAPointer, which RefreshGrid
        ' clamps to the new last row; index 0 or a single row falls back to a plain refresh.
        If DataGridView1.RowCount > 1 AndAlso DataGridView1.SelectedRows.Count > 0 Then
            RefreshGrid(, , , , DataGridView1.SelectedRows(0).Index)
        Else
            RefreshGrid()
        End If
    End Sub
    Private Sub Lbl_Feuille1111_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille1.DoubleClick
        ' Each detail label's double-click reads its own field index from its name, so
        ' Lbl_Feuille15 edits sChampsFeuille(15), clTEL2. The text returned by Mid is converted to
        ' the array index.
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille1.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille22_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille2.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille2.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille3.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille3.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille4.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille4.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille5.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille5.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille6.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille6.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille5_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille7.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille7.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille6_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille8.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille8.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille7_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille9.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille9.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille8_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille15.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille15.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille9_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille17.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille17.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille14_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille14.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille14.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille16_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille16.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille16.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille18_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille18.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille18.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille0_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille0.DoubleClick
        ' Lbl_Feuille0 yields 0, which is clNote.
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille0.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille10_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille10.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille10.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille11_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille11.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille11.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille12_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille12.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille12.Name, 12, 2))
        ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille13_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille13.DoubleClick
        gChampsAModifier = sChampsFeuille(Mid(Lbl_Feuille13.Name, 12, 2))
        ModifierEnreg()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Closing this way sets neither gbOKPressed nor gNoClientSelEnCours.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        OK()
    End Sub
    ''' <summary>
    ''' Stores the current key in gNoClientSelEnCours and sets gbOKPressed before closing; with
    ''' NoSeqEnCours at 0 it warns and keeps the form open.
    ''' </summary>
    Public Sub OK()
        If NoSeqEnCours > 0 Then
            gNoClientSelEnCours = NoSeqEnCours
            gbOKPressed = True
            Me.Close()
            Me.Dispose()
        Else
            MsgBox(MLString.ml_string(2686, "Vous devez sélectionner un client!"), MsgBoxStyle.Exclamation, MLString.ml_string(571, "Attention"))
        End If
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Frm_Fournisseurs_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim iCnt As Integer
        '
        If Me.Visible = True Then
            ' ReDim discards earlier contents, so the arrays always start from the values assigned
            ' below.
            ReDim sChampsGrid(0 To NB_ChampsGrid - 1), sTitreChampsGrid(0 To NB_ChampsGrid - 1), sChampsTriGrid(0 To NB_ChampsGrid - 1), sTypeChampsGrid(0 To NB_ChampsGrid - 1)
            ReDim LargeurColGrid(0 To NB_ChampsGrid - 1)

            ReDim sChampsFeuille(0 To NB_ChampsFeuille - 1), sTitreChampsFeuille(0 To NB_ChampsFeuille - 1), sTypeChampsFeuille(0 To NB_ChampsFeuille - 1)
            '
            ReDim sChampsRecherche(0 To NB_ChampsRecherche - 1), sTitreChampsRecherche(0 To NB_ChampsRecherche - 1), sTypeChampsRecherche(0 To NB_ChampsRecherche - 1)
            ReDim sMemChampsRecherche(0 To NB_ChampsRecherche - 1)
            '
            ReDim sTxt_Rech(0 To NB_ChampsRecherche - 1)
            '
            sChampsGrid(0) = "clNom"
            sChampsGrid(1) = "clVille"
            sChampsGrid(2) = "clTel1"
            '
            sTitreChampsGrid(0) = MLString.ml_string(1001, "Nom")
            sTitreChampsGrid(1) = MLString.ml_string(2067, "Ville")
            sTitreChampsGrid(2) = MLString.ml_string(2068, "Tél. #1")
            '
            sTypeChampsGrid(0) = "texte"
            sTypeChampsGrid(1) = "texte"
            sTypeChampsGrid(2) = "texte"
            '
            For iCnt = 0 To NB_ChampsGrid - 1
                ' A width is set per column type, then overwritten for the three columns just
                ' below.
                If sTypeChampsGrid(iCnt) = "texte" Then LargeurColGrid(iCnt) = 100
                If sTypeChampsGrid(iCnt) = "date" Then LargeurColGrid(iCnt) = 80
                If sTypeChampsGrid(iCnt) = "heure" Then LargeurColGrid(iCnt) = 45
                If sTypeChampsGrid(iCnt) = "heure:ss" Then LargeurColGrid(iCnt) = 60
                If sTypeChampsGrid(iCnt) Like "argent*" Then LargeurColGrid(iCnt) = 80
                If sTypeChampsGrid(iCnt) Like "nombre*" Then LargeurColGrid(iCnt) = 80
                If sTypeChampsGrid(iCnt) = "chemin_image" Then LargeurColGrid(iCnt) = 200
            Next

            LargeurColGrid(0) = 251
            LargeurColGrid(1) = 100
            LargeurColGrid(2) = 100

            ' The order here must match the label indexes, since RefreshFeuille pairs field i with
            ' the label named Lbl_Feuille plus i and with reader column i.
            sChampsFeuille(0) = "clNote"
            sChampsFeuille(1) = "clNom"
            sChampsFeuille(2) = "clNoCompte"
            sChampsFeuille(3) = "clAdresse1"
            sChampsFeuille(4) = "clVille"
            sChampsFeuille(5) = "clProvEtat"
            sChampsFeuille(6) = "clPays"
            sChampsFeuille(7) = "clCodePostal"
            sChampsFeuille(8) = "clAdresse2"
            sChampsFeuille(9) = "clVille2"
            sChampsFeuille(10) = "clProvEtat2"
            sChampsFeuille(11) = "clPays2"
            sChampsFeuille(12) = "clCodePostal2"
            sChampsFeuille(13) = "clTEL1"
            sChampsFeuille(14) = "clDescrTel1"
            sChampsFeuille(15) = "clTEL2"
            sChampsFeuille(16) = "clDescrTel2"
            sChampsFeuille(17) = "clFAX"
            sChampsFeuille(18) = "clCourriel"

            sTypeChampsFeuille(0) = "texte"
            sTypeChampsFeuille(1) = "texte"
            sTypeChampsFeuille(2) = "texte"
            sTypeChampsFeuille(3) = "texte"
            sTypeChampsFeuille(4) = "texte"
            sTypeChampsFeuille(5) = "texte"
            sTypeChampsFeuille(6) = "texte"
            sTypeChampsFeuille(7) = "texte"
            sTypeChampsFeuille(8) = "texte"
            sTypeChampsFeuille(9) = "texte"
            sTypeChampsFeuille(10) = "texte"
            sTypeChampsFeuille(11) = "texte"
            sTypeChampsFeuille(12) = "texte"
            sTypeChampsFeuille(13) = "texte"
            sTypeChampsFeuille(14) = "texte"
            sTypeChampsFeuille(15) = "texte"
            sTypeChampsFeuille(15) = "texte"
            sTypeChampsFeuille(16) = "texte"
            sTypeChampsFeuille(17) = "texte"
            sTypeChampsFeuille(18) = "texte"

            '
            sChampsRecherche(0) = "clNom"
            sChampsRecherche(1) = "clVille"
            sChampsRecherche(2) = "clTel1"
            sChampsRecherche(3) = "CLNOCOMPTE"

            For iCnt = 0 To NB_ChampsRecherche - 1
                ' Each search field becomes UPPER(clNom) and the like, as the search text is upper-cased.
                sChampsRecherche(iCnt) = "UPPER(" & sChampsRecherche(iCnt) & ")"
            Next

            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"
            '
            If NoClientParDefautAuLancement = 0 Then
                RefreshGrid(True, , , True)
            Else
                RefreshGrid(True, , , , , NoClientParDefautAuLancement)
            End If
            '
            If bAsFenetreSelection = True Then
                btnAjouter.Visible = False
                btnModifier.Visible = False
                btnSupprimer.Visible = False
                btnQuitter.Visible = False

                btnOK.Visible = True
                btnAnnuler.Visible = True
                Me.Text = MLString.ml_string(2687, "Sélection d'un client")
            Else
                btnAjouter.Visible = True
                btnModifier.Visible = True
                btnSupprimer.Visible = True
                btnQuitter.Visible = True

                btnOK.Visible = False
                btnAnnuler.Visible = False
                Me.Text = MLString.ml_string(2593, "Clients")
            End If

            ' At access level 2 the add, delete and edit buttons are disabled, and ModifierEnreg
            ' also checks btnModifier.Enabled.
            If gNA_VE_Revenus = 2 Then
                btnAjouter.Enabled = False
                btnSupprimer.Enabled = False
                btnModifier.Enabled = False
            End If

        End If
    End Sub
    Private Sub CacherafficherDesColonnesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Frm_Clients_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
