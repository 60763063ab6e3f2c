' Drives the maintenance part of the main form: it loads one vehicle's maintenance records into
' dgvEntretiens and the selected record's cost lines into dgvDetailEntretiens, and handles
' selection for dgvProgrammeEntretien. Reloading the upper grid ends by calling
' RefreshNoSeqEntretien and then RefreshDatagridDetailEntretien, so the lower grid always follows
' the current maintenance record. The selected sequence numbers (NoSeqEnCoursEntretien,
' NoSeqEnCoursDetailEntretien, NoSeqEnCoursProgrammeEntretien) are form-level state that the add,
' edit and delete actions read. Before a dialog or a deletion, the RemplirTabl_ methods snapshot
' the selected rows, and a later refresh with bPointeSurEnregModifie reselects those row indices.
' Cost-line deletion returns the deleted quantity of a linked part to stock before removing the
' row.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports System.Windows.Forms
Imports System.ComponentModel

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region "Déclaration de variables"

#End Region

#Region "Entretien"
    ''' <summary>
    ''' Syncs NoSeqEnCoursEntretien with the grid selection and sets the button states. If rows
    ''' exist but none is selected, the first row is selected so a freshly loaded grid always has a
    ''' current record. The "NoSeq" cell is the hidden column that RefreshDatagridEntretien renames
    ''' from entNoSeq.
    ''' </summary>
    Public Sub RefreshNoSeqEntretien()
        If dgvEntretiens.Rows.Count > 0 And _
           dgvEntretiens.SelectedRows.Count = 0 Then
            dgvEntretiens.Rows(0).Selected = True
        End If

        If dgvEntretiens.SelectedRows.Count > 0 Then
            NoSeqEnCoursEntretien = dgvEntretiens.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursEntretien = 0
        End If

        ' With no current record, all three buttons are disabled. With a record, they are enabled
        ' only when gNA_VE_EntretiensEffectues equals 3; any other value leaves them in their
        ' current state.
        If NoSeqEnCoursEntretien = 0 Then
            btnSupprimerEntretien.Enabled = False
            btnModifierEntretien.Enabled = False
            btnAjouterDetailEntretien.Enabled = False
        Else
            If gNA_VE_EntretiensEffectues = 3 Then
                btnSupprimerEntretien.Enabled = True
                btnModifierEntretien.Enabled = True
                btnAjouterDetailEntretien.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the maintenance dialog in add mode for the vehicle in NoSeqEnCours. It refuses when no
    ''' vehicle is current, and when the first selected row of DataGridView1 has veInactif = 1.
    ''' </summary>
    Public Sub AjouterEntretien()
        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
        Else
            If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
                MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Else
                ' Sequence 0 plus gAjout tells the dialog that it is creating a new record rather
                ' than loading one.
                gNoSeqEntretienEnCours = 0
                gActionEntretienEnCours = gAjout

                ' ShowDialog is modal, so bProvFrm_Main stays True exactly while the dialog is
                ' open and is reset as soon as it closes.
                bProvFrm_Main = True

                Frm_EntretienAjoutModif.NoVehiculeEnCours = NoSeqEnCours
                Frm_EntretienAjoutModif.ShowDialog()

                bProvFrm_Main = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the maintenance records of vehicle NoVehicule, keeps the user's sort, formats the
    ''' columns when MiseEnFormeAAppliquer allows it, and selects a row. The optional selection
    ''' arguments are applied in a fixed order, and each one clears the previous selection, so the
    ''' last one that applies wins: saved rows, then the last row, the first row, a row index, and
    ''' finally a record sequence number.
    ''' </summary>
    Public Sub RefreshDatagridEntretien(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim sSortOrder As String = ""

        Dim ProvDataGridViewColumn As DataGridViewColumn

        ' The sorted column and direction are captured before rebinding, because assigning a new
        ' DataSource drops the grid's current sort.
        ProvDataGridViewColumn = dgvEntretiens.SortedColumn

        Dim DGVSortDirection As System.Windows.Forms.SortOrder = dgvEntretiens.SortOrder
        If DGVSortDirection = System.Windows.Forms.SortOrder.Ascending Then
            sSortOrder = "1"
        ElseIf DGVSortDirection = System.Windows.Forms.SortOrder.Descending Then
            sSortOrder = "2"
        Else
            sSortOrder = ""
        End If

        Dim sSQL As String

        Dim OleDbDataReader As OleDbDataReader

        Dim NoRow As Integer

        Dim ProvTable As New DataTable

        ' Column order matters, since formatting and lookups below use column indices 0 to 9. Cost
        ' is a subquery summing deCoutUn * deQte over detail lines with deLieAUnWorkOrder = 0 and
        ' deLieAUnePanne = 0. For example, lines of 2 × 15.00 and 1 × 30.00 give 60.00, and a
        ' record with no such lines gets NULL. Column 7 is an empty literal, and column 9 is
        ' entNoSeq.
        sSQL = ml_string(2446, "SELECT entDate, (CASE WHEN entNoTechnicien = 0 THEN 'N/D' ELSE coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom END), " & _
         "(CASE WHEN entNoFournisseur = 0 THEN 'N/D' ELSE foNom END), " & _
         "entDescription,(SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens " & _
         "WHERE deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND deNoEntretien = entNoSeq), entNoFacture, entOdometre,'',entNote, entNoSeq FROM Entretiens " & _
         "JOIN Vehicules ON veNoSeq = entNoVehicule " & _
         "LEFT JOIN Conducteurs ON coNoSeq = entNoTechnicien ") & _
         "LEFT JOIN Fournisseurs ON foNoSeq = entNoFournisseur " & _
         "WHERE entNoVehicule = " & NoVehicule.ToString & _
         " ORDER BY entDate DESC"

        FillDataGrid(ProvTable, sSQL)

        With dgvEntretiens
            .DataSource = ProvTable

            ' The saved column object belongs to the old binding, so the column with the same name
            ' is looked up in the new column set before re-sorting. "1" and "2" encode ascending
            ' and descending, and an empty code means no sort is restored.
            If Not (ProvDataGridViewColumn Is Nothing) Then
                For i As Integer = 0 To .ColumnCount - 1
                    If .Columns(i).Name = ProvDataGridViewColumn.Name Then
                        ProvDataGridViewColumn = .Columns(i)
                        Exit For
                    End If
                Next
                If sSortOrder = "1" Then
                    .Sort(ProvDataGridViewColumn, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSortOrder = "2" Then
                    .Sort(ProvDataGridViewColumn, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            If MiseEnFormeAAppliquer(dgvEntretiens, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1617, "Date")
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderText = ml_string(1616, "Technicien en charge")
                .Columns(2).HeaderText = ml_string(1615, "Entreprise en charge")
                .Columns(3).HeaderText = ml_string(1870, "Entretien effectué")
                .Columns(4).HeaderText = ml_string(1613, "Coût")
                .Columns(4).DefaultCellStyle.Format = "c"
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).HeaderText = ml_string(2100, "# Ref.")
                ' The odometer header includes the unit returned by RetStrTypeOdometre for the
                ' current vehicle (NoSeqEnCours).
                .Columns(6).HeaderText = ml_string(2300, "Odomètre (") + RetStrTypeOdometre(NoSeqEnCours) + ml_string(2303, ")")
                .Columns(6).DefaultCellStyle.Format = "n0"
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).HeaderText = ""
                .Columns(8).HeaderText = ml_string(1609, "Note")

                ' Tags hold the source field names of the visible columns. Column 7, the empty
                ' literal, has an empty tag.
                .Columns(0).Tag = "entDate"
                .Columns(1).Tag = "Technicien"
                .Columns(2).Tag = "Fournisseur"
                .Columns(3).Tag = "entDescription"
                .Columns(4).Tag = "Cout"
                .Columns(5).Tag = "entNofacture"
                .Columns(6).Tag = "entOdometre"
                .Columns(7).Tag = ""
                .Columns(8).Tag = "entNote"

                ' Widths and visibility come from global settings. A visibility setting of 0 hides
                ' the column, and any other value shows it.
                .Columns(0).Width = g64LargColonneEntretien0
                .Columns(1).Width = g65LargColonneEntretien1
                .Columns(2).Width = g66LargColonneEntretien2
                .Columns(3).Width = g67LargColonneEntretien3
                .Columns(4).Width = g68LargColonneEntretien4
                .Columns(5).Width = g69LargColonneEntretien5
                .Columns(6).Width = g70LargColonneEntretien6
                .Columns(7).Width = g71LargColonneEntretien7
                .Columns(8).Width = g72LargColonneEntretien8

                If g73ColonneEntretien0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If

                If g74ColonneEntretien1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If

                If g75ColonneEntretien2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If

                If g76ColonneEntretien3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If

                If g77ColonneEntretien4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If

                If g78ColonneEntretien5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If

                If g79ColonneEntretien6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If

                If g80ColonneEntretien7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If

                If g81ColonneEntretien8 = 0 Then
                    .Columns(8).Visible = False
                Else
                    .Columns(8).Visible = True
                End If

                ' Renaming entNoSeq to "NoSeq" is what makes the Cells("NoSeq") lookups in this
                ' file resolve.
                .Columns(9).Visible = False
                .Columns(9).Name = "NoSeq"
            End If

            .RefreshEdit()

            ' Reselects the rows saved by RemplirTabl_sTablSelectedRowsEntretien. Saved indices
            ' that are no longer below the new row count are skipped.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                For NoRow = 0 To NB_SelectedRowsEnCoursEntretien - 1
                    If CInt(sTablSelectedRowsEntretien(0, NoRow)) < .Rows.Count Then .Rows(sTablSelectedRowsEntretien(0, NoRow)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            If (bPointeSurPremierEnreg = True) And (.Rows.Count > 0) Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' NoRowAPointer = 0 means "not requested", so row 0 cannot be targeted this way;
            ' bPointeSurPremierEnreg does that. An index past the end is clamped. For example, 7
            ' with 5 rows selects row 4.
            If (NoRowAPointer > 0) And (.RowCount > 0) Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Finds the row whose hidden NoSeq equals NoSeqAPointer. If no row matches, the grid
            ' is left with no selection, and RefreshNoSeqEntretien then picks row 0.
            If (NoSeqAPointer > 0) And (.RowCount > 0) Then
                .ClearSelection()
                For NoRow = 0 To .Rows.Count - 1
                    If .Rows(NoRow).Cells("NoSeq").Value = NoSeqAPointer Then
                        .Rows(NoRow).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' Scrolls the selected row into view. When nothing is selected, SelectedRows(0)
            ' throws, and the exception is swallowed on purpose so that the refresh continues.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try

        End With

        ' The current record is resolved first, and the detail grid is then reloaded for it with
        ' formatting requested. A reload of this grid therefore always resets the lower grid.
        RefreshNoSeqEntretien()

        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True, 0, 0)

    End Sub

    ''' <summary>
    ''' Snapshots the selected rows into sTablSelectedRowsEntretien. Row 0 of the array holds the
    ''' grid row index and row 1 holds the NoSeq value. A first pass counts the selected rows so the
    ''' array can be sized before a second pass fills it. With no selection, the second dimension is
    ''' empty and NB_SelectedRowsEnCoursEntretien is 0.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsEntretien()
        Dim NoRow As Integer

        NB_SelectedRowsEnCoursEntretien = 0
        For NoRow = 0 To dgvEntretiens.RowCount - 1
            If dgvEntretiens.Rows(NoRow).Selected = True Then
                NB_SelectedRowsEnCoursEntretien = NB_SelectedRowsEnCoursEntretien + 1
            End If
        Next

        ReDim sTablSelectedRowsEntretien(1, NB_SelectedRowsEnCoursEntretien - 1)

        Dim NoSelectedRow As Integer = 0
        For NoRow = 0 To dgvEntretiens.RowCount - 1
            If dgvEntretiens.Rows(NoRow).Selected = True Then
                sTablSelectedRowsEntretien(0, NoSelectedRow) = NoRow
                sTablSelectedRowsEntretien(1, NoSelectedRow) = dgvEntretiens.Rows(NoRow).Cells("NoSeq").Value
                NoSelectedRow = NoSelectedRow + 1
            End If
        Next
    End Sub

#End Region

#Region "DetailEntretien"

    ''' <summary>
    ''' Stores the double-clicked column's name in gChampsAModifier before opening the edit.
    ''' </summary>
    Private Sub DataGridViewDetailEntretiens_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailEntretiens.CellDoubleClick
        gChampsAModifier = dgvDetailEntretiens.Columns(e.ColumnIndex).Name
        ModifierDetailEntretien()
    End Sub

    ''' <summary>
    ''' Mouse and key releases both resync the current cost line, so arrow-key navigation updates
    ''' the state as well as clicks do.
    ''' </summary>
    Private Sub DataGridViewDetailEntretiens_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDetailEntretiens.CellMouseUp
        RefreshNoSeqDetailEntretien()
    End Sub

    Private Sub DataGridViewDetailEntretiens_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvDetailEntretiens.KeyUp

        RefreshNoSeqDetailEntretien()
    End Sub

    ''' <summary>
    ''' Same logic as RefreshNoSeqEntretien, applied to the cost-line grid: selects the first row if
    ''' none is selected, reads the hidden NoSeq, and enables delete and edit only when
    ''' gNA_VE_EntretiensEffectues equals 3.
    ''' </summary>
    Public Sub RefreshNoSeqDetailEntretien()
        If dgvDetailEntretiens.Rows.Count > 0 And _
           dgvDetailEntretiens.SelectedRows.Count = 0 Then
            dgvDetailEntretiens.Rows(0).Selected = True
        End If

        If dgvDetailEntretiens.SelectedRows.Count > 0 Then
            NoSeqEnCoursDetailEntretien = dgvDetailEntretiens.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursDetailEntretien = 0
        End If

        If NoSeqEnCoursDetailEntretien = 0 Then
            btnSupprimerDetailEntretien.Enabled = False
            btnModifierDetailEntretien.Enabled = False

        Else

            If gNA_VE_EntretiensEffectues = 3 Then

                btnSupprimerDetailEntretien.Enabled = True
                btnModifierDetailEntretien.Enabled = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the cost-line dialog in add mode. It needs a current maintenance record and an active
    ''' vehicle, which is checked on the first selected row of DataGridView1.
    ''' </summary>
    Public Sub AjouterDetailEntretien()
        If NoSeqEnCoursEntretien = 0 Then
            MsgBox(ml_string(2254, "Vous devez sélectionner un entretien!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        gNoSeqDetailEntretienEnCours = 0
        gActionDetailEntretienEnCours = gAjout

        Frm_DetailEntretienAjoutModif.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the cost-line dialog in edit mode. The first check makes a double-click obey the same
    ''' rules as the edit button, which RefreshNoSeqDetailEntretien enables or disables.
    ''' </summary>
    Public Sub ModifierDetailEntretien()
        If btnModifierDetailEntretien.Enabled = False Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursEntretien = 0 Then
            MsgBox(ml_string(2254, "Vous devez sélectionner un entretien!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selection is snapshotted before the dialog, so that a refresh with
        ' bPointeSurEnregModifie can reselect the edited rows afterwards.
        RemplirTabl_sTablSelectedRowsDetailEntretien()

        gNoSeqDetailEntretienEnCours = NoSeqEnCoursDetailEntretien
        gActionDetailEntretienEnCours = gModif

        ' No dialog is opened when there is no current cost line (sequence 0).
        If gNoSeqDetailEntretienEnCours > 0 Then

            Frm_DetailEntretienAjoutModif.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Reloads the cost lines of maintenance record NoEntretien. Sort restoration, formatting and
    ''' the selection options behave as in RefreshDatagridEntretien, including the order in which
    ''' they are applied.
    ''' </summary>
    Public Sub RefreshDatagridDetailEntretien(ByVal NoEntretien As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim sSortOrder As String = ""

        Dim ProvDataGridViewColumn As DataGridViewColumn

        ProvDataGridViewColumn = dgvDetailEntretiens.SortedColumn

        Dim DGVSortDirection As System.Windows.Forms.SortOrder = dgvDetailEntretiens.SortOrder
        If DGVSortDirection = System.Windows.Forms.SortOrder.Ascending Then
            sSortOrder = "1"
        ElseIf DGVSortDirection = System.Windows.Forms.SortOrder.Descending Then
            sSortOrder = "2"
        Else
            sSortOrder = ""
        End If

        Dim sSQL As String

        Dim OleDbDataReader As OleDbDataReader

        Dim NoRow As Integer

        Dim ProvTable As New DataTable

        ' deTypeFrais 1 and 4 are described by part number and part description, 2 by the
        ' technician, and any other value by deDescrAutres. A value outside 1 to 4 gets a NULL
        ' type label. CoutTot is quantity × unit cost; for example, 2.5 × 40.00 gives 100.00. The
        ' WHERE clause uses the same flag filter as the cost subquery of the maintenance grid, so
        ' both grids show the same lines.
        sSQL = ml_string(2439, "SELECT (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' " & _
                "WHEN deTypeFrais = 3 THEN 'Autres' " & _
                "WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") & _
                " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription " & _
                "WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription " & _
                "WHEN deTypeFrais = 2 THEN coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom " & _
                "ELSE deDescrAutres END) AS DescrFrais, " & _
                "deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, deNoSeq " & _
                "FROM DetailEntretiens " & _
                "LEFT JOIN Conducteurs ON coNoSeq = deNoTechnicien " & _
                "LEFT JOIN Pieces ON deNoPiece = piNoSeq " & _
                " WHERE deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND deNoEntretien = " & NoEntretien.ToString

        FillDataGrid(ProvTable, sSQL)

        With dgvDetailEntretiens
            .DataSource = ProvTable

            If Not (ProvDataGridViewColumn Is Nothing) Then
                For i As Integer = 0 To .ColumnCount - 1
                    If .Columns(i).Name = ProvDataGridViewColumn.Name Then
                        ProvDataGridViewColumn = .Columns(i)
                        Exit For
                    End If
                Next
                If sSortOrder = "1" Then
                    .Sort(ProvDataGridViewColumn, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSortOrder = "2" Then
                    .Sort(ProvDataGridViewColumn, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' deNoSeq is column 5 and is hidden and renamed "NoSeq" here.
            ' RemplirTabl_sTablSelectedRowsDetailEntretien reads it by index 5.
            If MiseEnFormeAAppliquer(dgvDetailEntretiens, bMiseEnFormeVisuelle) Then

                .Columns(0).HeaderText = ml_string(1570, "Type de dépense")
                .Columns(1).HeaderText = ml_string(1528, "Description")
                .Columns(2).HeaderText = ml_string(2011, "Qté.")
                .Columns(2).DefaultCellStyle.Format = "n2"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderText = ml_string(2012, "Coût un.")
                .Columns(3).DefaultCellStyle.Format = "c"
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderText = ml_string(1784, "Coût total")
                .Columns(4).DefaultCellStyle.Format = "c"
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(0).Tag = "TypeFrais"
                .Columns(1).Tag = "DescrFrais"
                .Columns(2).Tag = "deQte"
                .Columns(3).Tag = "deCoutUn"
                .Columns(4).Tag = "CoutTot"

                .Columns(0).Width = g82LargColonneDetailEntretien0
                .Columns(1).Width = g83LargColonneDetailEntretien1
                .Columns(2).Width = g84LargColonneDetailEntretien2
                .Columns(3).Width = g85LargColonneDetailEntretien3
                .Columns(4).Width = g86LargColonneDetailEntretien4

                .Columns(5).Visible = False
                .Columns(5).Name = "NoSeq"
            End If

            .RefreshEdit()

            ' Saved row indices are applied as they are, so they must still be valid for the
            ' reloaded grid.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                For NoRow = 0 To NB_SelectedRowsEnCoursDetailEntretien - 1
                    .Rows(sTablSelectedRowsDetailEntretien(0, NoRow)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            If (bPointeSurPremierEnreg = True) And (.Rows.Count > 0) Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            If (NoRowAPointer > 0) And (.RowCount > 0) Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            If (NoSeqAPointer > 0) And (.RowCount > 0) Then
                .ClearSelection()
                For NoRow = 0 To .Rows.Count - 1
                    If .Rows(NoRow).Cells("NoSeq").Value = NoSeqAPointer Then
                        .Rows(NoRow).Selected = True
                        Exit For
                    End If
                Next
            End If

            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try

        End With

        RefreshNoSeqDetailEntretien()

    End Sub

    ''' <summary>
    ''' Same two-pass snapshot as the maintenance version, filling sTablSelectedRowsDetailEntretien
    ''' with the grid index in row 0 and the column-5 sequence in row 1.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsDetailEntretien()
        Dim NoRow As Integer

        NB_SelectedRowsEnCoursDetailEntretien = 0
        For NoRow = 0 To dgvDetailEntretiens.RowCount - 1
            If dgvDetailEntretiens.Rows(NoRow).Selected = True Then
                NB_SelectedRowsEnCoursDetailEntretien = NB_SelectedRowsEnCoursDetailEntretien + 1
            End If
        Next

        ReDim sTablSelectedRowsDetailEntretien(1, NB_SelectedRowsEnCoursDetailEntretien - 1)

        Dim NoSelectedRow As Integer = 0
        For NoRow = 0 To dgvDetailEntretiens.RowCount - 1
            If dgvDetailEntretiens.Rows(NoRow).Selected = True Then
                sTablSelectedRowsDetailEntretien(0, NoSelectedRow) = NoRow
                sTablSelectedRowsDetailEntretien(1, NoSelectedRow) = dgvDetailEntretiens.Rows(NoRow).Cells(5).Value
                NoSelectedRow = NoSelectedRow + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Deletes the selected cost lines after an access check, an inactive-vehicle check and a
    ''' confirmation. The selection is snapshotted first, because the refreshes at the end rebind
    ''' the grid. With nothing selected, no confirmation is shown, the loop does not run, and only
    ''' the refreshes happen.
    ''' </summary>
    Private Sub btnSupprimerDetailEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerDetailEntretien.Click

        Dim sResponse As String
        Dim OleDbDataReader As OleDbDataReader
        Dim i As Integer
        Dim NoPiece As Integer = 0
        Dim lQte As Double

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsDetailEntretien()

        If NB_SelectedRowsEnCoursDetailEntretien > 0 Then
            ' The MsgBox result is compared through its enum name string. Only No or Cancel aborts
            ' the deletion.
            sResponse = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
            Select Case sResponse
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        For i = 0 To NB_SelectedRowsEnCoursDetailEntretien - 1

            OleDbDataReader = Nothing
            ' The quantity and the part are read from the database for each line, not from the
            ' grid, before the line is deleted.
            LectureFBReader(OleDbDataReader, "SELECT deQte, deNoPiece FROM DetailEntretiens WHERE deNoSeq = " & _
                            sTablSelectedRowsDetailEntretien(1, i), Nothing)

            OleDbDataReader.Read()

            lQte = OleDbDataReader("deQte")
            NoPiece = OleDbDataReader("deNoPiece")

            OleDbDataReader.Close()

            ' When the line uses a part, its quantity is returned to piQteEnMain. InvariantCulture
            ' keeps the decimal point in the SQL text, so 1.5 is written as "1.5" and not "1,5".
            If NoPiece > 0 Then
                ExecuteQuery("UPDATE Pieces SET piQteEnMain = piQteEnMain + " & lQte.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                             " WHERE piNoSeq = " & NoPiece.ToString)
            End If

            ExecuteQuery("DELETE FROM DetailEntretiens WHERE deLieAUnePanne = 0 AND deNoSeq = " & sTablSelectedRowsDetailEntretien(1, i))

        Next

        ' Reloads the lines with the first one selected. The maintenance grid is then reloaded on
        ' the same record, so that its Cost total drops by the removed amounts. That reload also
        ' reloads the detail grid again.
        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, True, False, 0, 0)
        RefreshDatagridEntretien(NoSeqEnCours, False, False, False, False, 0, NoSeqEnCoursEntretien)

        RefreshNoSeqDetailEntretien()

    End Sub

#End Region

#Region "ProgrammeEntretien"

    ''' <summary>
    ''' Syncs NoSeqEnCoursProgrammeEntretien from the "svNoSeq" cell, selecting the first row if
    ''' none is selected. The four programme buttons are disabled when there is no current row. When
    ''' there is one, they are enabled together with LinkLabel1 only when gNA_VE_ProgrammeEntretien
    ''' equals 3.
    ''' </summary>
    Public Sub RefreshNoSeqProgrammeEntretien()
        If dgvProgrammeEntretien.Rows.Count > 0 And _
           dgvProgrammeEntretien.SelectedRows.Count = 0 Then
            dgvProgrammeEntretien.Rows(0).Selected = True
        End If

        If dgvProgrammeEntretien.SelectedRows.Count > 0 Then
            NoSeqEnCoursProgrammeEntretien = dgvProgrammeEntretien.SelectedRows(0).Cells("svNoSeq").Value
        Else
            NoSeqEnCoursProgrammeEntretien = 0
        End If

        If NoSeqEnCoursProgrammeEntretien = 0 Then
            btnSupprimerProgrammeEntretien.Enabled = False
            btnModifierProgrammeEntretien.Enabled = False
            btnAnnulerEntretien.Enabled = False
            btnEntretienComplete.Enabled = False

        Else
            If gNA_VE_ProgrammeEntretien = 3 Then

                btnSupprimerProgrammeEntretien.Enabled = True
                btnModifierProgrammeEntretien.Enabled = True
                btnAnnulerEntretien.Enabled = True
                btnEntretienComplete.Enabled = True
                LinkLabel1.Enabled = True

            End If
        End If

    End Sub

    Private Sub dgvProgrammeEntretien_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvProgrammeEntretien.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Records the double-clicked column name in gChampsAModifier and opens the programme edit.
    ''' </summary>
    Private Sub DataGridViewProgrammeEntretiens_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgrammeEntretien.CellDoubleClick

        gChampsAModifier = dgvProgrammeEntretien.Columns(e.ColumnIndex).Name

        ModifierProgrammeEntretien()

    End Sub

    Private Sub DataGridViewProgrammeEntretiens_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvProgrammeEntretien.CellMouseUp
        RefreshNoSeqProgrammeEntretien()
    End Sub

    Private Sub DataGridViewProgrammeEntretiens_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvProgrammeEntretien.KeyUp

        RefreshNoSeqProgrammeEntretien()
    End Sub

    ''' <summary>
    ''' UpdDGVEtatEntretiens runs every time data binding of the programme grid completes, so it
    ''' follows every rebind of that grid.
    ''' </summary>
    Private Sub dgvProgrammeEntretien_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvProgrammeEntretien.DataBindingComplete

        UpdDGVEtatEntretiens()

    End Sub

#End Region


End Class
