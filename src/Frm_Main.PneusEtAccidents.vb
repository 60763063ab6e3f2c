' Handles two lists on the main form for the vehicle selected in DataGridView1: tire purchases
' (dgvPneus) and accidents (dgvAccidents). Add and modify set shared globals first: the record
' number, the action mode and the bProvFrm_Main flag. Only then do they open a modal dialog, which
' works from those globals. Delete copies the selected rows into sTablSelectedRows arrays, asks
' for confirmation, runs one DELETE per row, reloads the grid and re-reads the current record.
' RefreshDatagridPneus rebuilds the tire grid from the database and keeps the previous sort,
' headers, widths, visibility and the requested selection. It always ends in RefreshNoSeqPneus,
' which picks the current record and sets the edit buttons. Column resizes are copied into
' numbered gTablFichier slots and the whole array is rewritten to config.cfg.
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region "Pneus achetés"
    ''' <summary>
    ''' Requires a selected vehicle (NoSeqEnCours not 0) whose first selected row in DataGridView1
    ''' does not have veInactif = 1. Otherwise it only shows a warning.
    ''' </summary>
    Public Sub AjouterPneus()
        If NoSeqEnCours = 0 Then
            MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
        ElseIf DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
        Else
            ' A record number of 0 together with gAjout tells the dialog to create a new purchase
            ' rather than load one.
            gNoSeqPneusEnCours = 0
            gActionPneusEnCours = gAjout
            ' ShowDialog blocks until the dialog closes, so bProvFrm_Main is True exactly while
            ' the dialog is open.
            bProvFrm_Main = True
            Frm_PneusAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_PneusAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If
    End Sub

    ''' <summary>
    ''' Runs its checks in a fixed order: access level, then inactive vehicle, then selection
    ''' snapshot and confirmation. After that it deletes, reloads the grid on its first row,
    ''' re-reads the current record and updates alerts.
    ''' </summary>
    Private Sub btnSupprimerPneus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerPneus.Click
        Dim Reponse As String
        Dim i As Integer

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If


        ' Copies the selected rows into sTablSelectedRowsPneus before the confirmation box. Row 1
        ' of the array holds each paNoSeq, so the ids being deleted are fixed before the user
        ' answers.
        RemplirTabl_sTablSelectedRowsPneus()

        ' The question is only asked when at least one row is selected. With none, the delete loop
        ' below runs zero times and only the refresh steps happen.
        If NB_SelectedRowsEnCoursPneus > 0 Then
            Reponse = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"),
                            MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()

            ' MsgBox's result was turned into a string, so it is compared with the names of the
            ' MsgBoxResult values. Any answer other than these two continues to the deletion.
            Select Case Reponse
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        ' Deletes each purchase separately by its paNoSeq. It then calls UpdateAjoutReleveOdo with
        ' 3, "PA", the same id, Date.MinValue, 0 and the vehicle number.
        For i = 0 To NB_SelectedRowsEnCoursPneus - 1 Step 1
            ExecuteQuery("DELETE FROM PneusAchat WHERE paNoSeq = " & sTablSelectedRowsPneus(1, i))
            UpdateAjoutReleveOdo(3, "PA", sTablSelectedRowsPneus(1, i), Date.MinValue, 0, NoSeqEnCours)
        Next

        'Rafraîchir le Datagrid
        RefreshDatagridPneus(NoSeqEnCours, False, False, True)

        'Refresh NoSeq en cours pour Pneus
        RefreshNoSeqPneus()

        ' Alerts are recomputed for the current vehicle once all rows are gone. The accident
        ' delete path makes no such call.
        UpdateAlertes(NoSeqEnCours, 0, True, True, False)
    End Sub

    ''' <summary>
    ''' If the grid has rows but none is selected, row 0 is selected first. NoSeqEnCoursPneus is
    ''' then taken from paNoSeq of the first selected row, or set to 0 for an empty grid. Buttons
    ''' are enabled only when gNA_VE_Pneus is 3, disabled when there is no record, and left as they
    ''' were when a record exists but the level is not 3.
    ''' </summary>
    Public Sub RefreshNoSeqPneus()
        If (dgvPneus.Rows.Count > 0) And (dgvPneus.SelectedRows.Count = 0) Then
            dgvPneus.Rows(0).Selected = True
        End If

        If dgvPneus.SelectedRows.Count > 0 Then
            NoSeqEnCoursPneus = dgvPneus.SelectedRows(0).Cells("paNoSeq").Value
        Else
            NoSeqEnCoursPneus = 0
        End If

        If NoSeqEnCoursPneus > 0 Then
            If gNA_VE_Pneus = 3 Then
                btnSupprimerPneus.Enabled = True
                btnModifierPneus.Enabled = True
            End If
        Else
            btnSupprimerPneus.Enabled = False
            btnModifierPneus.Enabled = False
        End If
    End Sub

    Private Sub dgvPneus_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPneus.CellDoubleClick
        ' Stores the name of the double-clicked column in the shared gChampsAModifier before
        ' taking the normal modify path.
        gChampsAModifier = dgvPneus.Columns(e.ColumnIndex).Name
        ModifierPneus()
    End Sub

    Private Sub dgvPneus_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPneus.CellMouseUp
        ' Mouse and keyboard navigation both re-read the current record, so NoSeqEnCoursPneus and
        ' the buttons follow arrow-key moves as well as clicks.
        RefreshNoSeqPneus()
    End Sub

    Private Sub dgvPneus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPneus.KeyUp
        RefreshNoSeqPneus()
    End Sub

    Private Sub dgvPneus_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvPneus.DataBindingComplete
        UpdDGVEtatPneus()
    End Sub


    Public Sub UpdDGVEtatPneus()
    End Sub

    Private Sub dgvPneus_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvPneus.ColumnWidthChanged
        ' Column index 0 to 9 maps to global g270 to g279 and to gTablFichier slot 270 to 279. For
        ' example, resizing column 3 to 120 pixels sets g273LargColonnePneus3 to 120 and
        ' gTablFichier(273) to "120".
        Select Case e.Column.Index
            Case 0
                g270LargColonnePneus0 = e.Column.Width
                gTablFichier(270) = g270LargColonnePneus0.ToString
            Case 1
                g271LargColonnePneus1 = e.Column.Width
                gTablFichier(271) = g271LargColonnePneus1.ToString
            Case 2
                g272LargColonnePneus2 = e.Column.Width
                gTablFichier(272) = g272LargColonnePneus2.ToString
            Case 3
                g273LargColonnePneus3 = e.Column.Width
                gTablFichier(273) = g273LargColonnePneus3.ToString
            Case 4
                g274LargColonnePneus4 = e.Column.Width
                gTablFichier(274) = g274LargColonnePneus4.ToString
            Case 5
                g275LargColonnePneus5 = e.Column.Width
                gTablFichier(275) = g275LargColonnePneus5.ToString
            Case 6
                g276LargColonnePneus6 = e.Column.Width
                gTablFichier(276) = g276LargColonnePneus6.ToString
            Case 7
                g277LargColonnePneus7 = e.Column.Width
                gTablFichier(277) = g277LargColonnePneus7.ToString
            Case 8
                g278LargColonnePneus8 = e.Column.Width
                gTablFichier(278) = g278LargColonnePneus8.ToString
            Case 9
                g279LargColonnePneus9 = e.Column.Width
                gTablFichier(279) = g279LargColonnePneus9.ToString

        End Select

        ' The whole gTablFichier array is written out on every resize. This also happens for a
        ' column index outside 0 to 9, even though no slot changed.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' The pointing options run in this order: modified rows, last row, first row, row index,
    ''' NoSeq. Each one that applies clears the selection first, so the last applicable option wins.
    ''' NoRowAPointer and NoSeqAPointer are ignored at 0, so row 0 cannot be requested through
    ''' NoRowAPointer.
    ''' </summary>
    Public Sub RefreshDatagridPneus(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim ColAttribue As DataGridViewColumn
        Dim NameNoSeq As String = "paNoSeq"
        Dim sortstate As String = ""

        Dim cSortOrder As SortOrder

        Dim i As Integer

        ' Sort column and direction are captured before the DataSource is replaced. sortstate is
        ' "1" for ascending, "2" for descending and stays "" when the grid is unsorted.
        ColAttribue = dgvPneus.SortedColumn()

        cSortOrder = dgvPneus.SortOrder()
        If (cSortOrder = SortOrder.Ascending) Then
            sortstate = "1"
        ElseIf (cSortOrder = SortOrder.Descending) Then
            sortstate = "2"
        End If

        Dim dt As New DataTable
        ' Column positions in this SELECT are relied on below: indexes 0 to 9 get headers, formats
        ' and widths, and paNoSeq must remain at index 10.
        FillDataGrid(dt, "SELECT paDate, foNom, paMarque, paModele, paQte, paCout, paNoFacture, paOdometre, paEntreposage, paNote, paNoSeq FROM PneusAchat LEFT JOIN Fournisseurs ON foNoSeq = paNoFournisseur WHERE paNoVehicule = " & NoVehicule.ToString & " ORDER BY paDate DESC")

        With dgvPneus
            .DataSource = dt

            ' Rétablir le tri qu'il y avait avant le refresh
            If Not ColAttribue Is Nothing Then
                ' The saved column object belongs to the previous binding, so the matching column
                ' of the new binding is found by name before sorting.
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = ColAttribue.Name Then
                        ColAttribue = .Columns(i)
                        Exit For
                    End If
                Next
                If sortstate = "1" Then
                    .Sort(ColAttribue, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sortstate = "2" Then
                    .Sort(ColAttribue, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Headers, formats, widths and visibility are applied only when MiseEnFormeAAppliquer
            ' returns True for this grid and flag.
            If MiseEnFormeAAppliquer(dgvPneus, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = MLString.ml_string(1617, "Date")
                .Columns(1).HeaderText = MLString.ml_string(1680, "Fournisseur")
                .Columns(2).HeaderText = MLString.ml_string(1786, "Marque")
                .Columns(3).HeaderText = MLString.ml_string(1468, "Modèle")
                .Columns(4).HeaderText = MLString.ml_string(2320, "Qté")
                .Columns(5).HeaderText = MLString.ml_string(1784, "Coût total")
                .Columns(6).HeaderText = MLString.ml_string(1612, "# Référence")
                ' The odometer header gets a suffix from RetStrTypeOdometre for the current
                ' vehicle, placed inside the parentheses.
                .Columns(7).HeaderText = MLString.ml_string(2300, "Odomètre (") & RetStrTypeOdometre(NoSeqEnCours) & ")"
                .Columns(8).HeaderText = MLString.ml_string(1783, "Entreposage")
                .Columns(9).HeaderText = MLString.ml_string(1609, "Note")


                ' The format strings mean: "d" is a short date, "n0" a whole number with group
                ' separators, and "c" a currency value, all following the current culture.
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).DefaultCellStyle.Format = "n0"
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).DefaultCellStyle.Format = "c"
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).DefaultCellStyle.Format = "n0"
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' paNoSeq is hidden but explicitly named. RefreshNoSeqPneus,
                ' RemplirTabl_sTablSelectedRowsPneus and the NoSeq search below all look it up by
                ' this name.
                .Columns(10).Visible = False
                .Columns(10).Name = NameNoSeq

                ' Widths come from the same globals that dgvPneus_ColumnWidthChanged fills, so a
                ' resize survives the next reload.
                .Columns(0).Width = g270LargColonnePneus0
                .Columns(1).Width = g271LargColonnePneus1
                .Columns(2).Width = g272LargColonnePneus2
                .Columns(3).Width = g273LargColonnePneus3
                .Columns(4).Width = g274LargColonnePneus4
                .Columns(5).Width = g275LargColonnePneus5
                .Columns(6).Width = g276LargColonnePneus6
                .Columns(7).Width = g277LargColonnePneus7
                .Columns(8).Width = g278LargColonnePneus8
                .Columns(9).Width = g279LargColonnePneus9

                ' Each visibility flag, g260 to g269, hides its column when 0 and shows it for any
                ' other value.
                If g260ColonnePneus0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If

                If g261ColonnePneus1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If

                If g262ColonnePneus2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If

                If g263ColonnePneus3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If

                If g264ColonnePneus4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If

                If g265ColonnePneus5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If

                If g266ColonnePneus6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If

                If g267ColonnePneus7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If

                If g268ColonnePneus8 = 0 Then
                    .Columns(8).Visible = False
                Else
                    .Columns(8).Visible = True
                End If

                If g269ColonnePneus9 = 0 Then
                    .Columns(9).Visible = False
                Else
                    .Columns(9).Visible = True
                End If

            End If

            .RefreshEdit() ' Permet de voir changements immédiatement

            ' Reselects using the grid row indices saved in row 0 of sTablSelectedRowsPneus.
            ' Indices at or beyond the new row count are skipped.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCoursPneus - 1 Step 1
                    If CInt(sTablSelectedRowsPneus(0, i)) < .Rows.Count Then .Rows(sTablSelectedRowsPneus(0, i)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' Si on spécifie un numéro de row à pointer, le pointer
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()

                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Si on spécifie un numéro de NoSeq à pointer, le pointer
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()

                For i = 0 To .Rows.Count - 1 Step 1
                    If CInt(.Rows(i).Cells(NameNoSeq).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next

            End If

            ' Scrolls the selected row to the top. When nothing is selected, SelectedRows(0)
            ' throws, and the empty Catch lets the refresh continue.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With

        RefreshNoSeqPneus()

    End Sub

    ''' <summary>
    ''' Uses two passes: the first counts selected rows so ReDim can size the array, and the second
    ''' fills it. Column k holds the grid row index in slot 0 and paNoSeq in slot 1, with 0 when
    ''' paNoSeq is DBNull. With no selection the second dimension has no elements.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsPneus()
        Dim i As Integer
        Dim k As Integer

        NB_SelectedRowsEnCoursPneus = 0
        For i = 0 To dgvPneus.RowCount - 1 Step 1
            If dgvPneus.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursPneus += 1
            End If
        Next


        ReDim sTablSelectedRowsPneus(1, NB_SelectedRowsEnCoursPneus - 1)

        k = 0

        For i = 0 To dgvPneus.RowCount - 1 Step 1
            If dgvPneus.Rows(i).Selected = True Then
                sTablSelectedRowsPneus(0, k) = i
                If dgvPneus.Rows(i).Cells("paNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsPneus(1, k) = 0
                Else
                    sTablSelectedRowsPneus(1, k) = dgvPneus.Rows(i).Cells("paNoSeq").Value
                End If

                k += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Exits silently when btnModifierPneus is disabled, which also filters double-clicks when
    ''' there is no record or the access level is not 3. It then checks access, the current purchase
    ''' and the inactive vehicle, and only after that sets the globals and opens the dialog.
    ''' </summary>
    Public Sub ModifierPneus()
        If btnModifierPneus.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursPneus = 0 Then
            MsgBox(MLString.ml_string(2321, "Vous devez sélectionner un achat de pneus!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
        ElseIf DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
        Else
            ' The selection snapshot lets a later RefreshDatagridPneus call with
            ' bPointeSurEnregModifie reselect the same row indices.
            RemplirTabl_sTablSelectedRowsPneus()

            ' gModif with a nonzero gNoSeqPneusEnCours tells the dialog which purchase to edit.
            gNoSeqPneusEnCours = NoSeqEnCoursPneus
            gActionPneusEnCours = gModif

            If gNoSeqPneusEnCours > 0 Then
                bProvFrm_Main = True
                Frm_PneusAjoutModif.NoVehiculeEnCours = NoSeqEnCours
                Frm_PneusAjoutModif.ShowDialog()
                bProvFrm_Main = False
            End If
        End If

    End Sub

    Private Sub btnModifierPneus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierPneus.Click
        ModifierPneus()
    End Sub
#End Region

#Region "Accidents"

    Private Sub btnAjouterAccidents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterAccidents.Click
        AjouterAccidents()
    End Sub
    ''' <summary>
    ''' Mirrors AjouterPneus using the accident globals and Frm_AccidentsAjoutModif, with the same
    ''' vehicle and inactive checks.
    ''' </summary>
    Public Sub AjouterAccidents()
        If NoSeqEnCours = 0 Then
            MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
        ElseIf DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
        Else
            gNoSeqAccidentsEnCours = 0
            gActionAccidentsEnCours = gAjout
            bProvFrm_Main = True
            Frm_AccidentsAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_AccidentsAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same order as the tire delete: access, inactive vehicle, snapshot, confirm,
    ''' delete, reload on the first row, re-read the current record.
    ''' </summary>
    Private Sub btnSupprimerAccidents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerAccidents.Click
        Dim Reponse As String
        Dim i As Integer

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsAccidents()

        If NB_SelectedRowsEnCoursAccidents > 0 Then
            Reponse = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"),
                            MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
            Select Case Reponse
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        For i = 0 To NB_SelectedRowsEnCoursAccidents - 1 Step 1
            ' Each selected accident is deleted by its acNoSeq. There is no odometer or alert call
            ' here.
            ExecuteQuery("DELETE FROM Accidents WHERE acNoSeq = " & sTablSelectedRowsAccidents(1, i))
        Next

        'Rafraîchir le Datagrid
        RefreshDatagridAccidents(NoSeqEnCours, False, False, True)

        'Refresh NoSeq en cours pour Accidents
        RefreshNoSeqAccidents()
    End Sub

    ''' <summary>
    ''' Same selection and button rules as RefreshNoSeqPneus, using acNoSeq and the access level
    ''' gNA_VE_Accidents.
    ''' </summary>
    Public Sub RefreshNoSeqAccidents()
        If (dgvAccidents.Rows.Count > 0) And (dgvAccidents.SelectedRows.Count = 0) Then
            dgvAccidents.Rows(0).Selected = True
        End If

        If dgvAccidents.SelectedRows.Count > 0 Then
            NoSeqEnCoursAccidents = dgvAccidents.SelectedRows(0).Cells("acNoSeq").Value
        Else
            NoSeqEnCoursAccidents = 0
        End If

        If NoSeqEnCoursAccidents > 0 Then
            If gNA_VE_Accidents = 3 Then
                btnSupprimerAccidents.Enabled = True
                btnModifierAccidents.Enabled = True
            End If
        Else
            btnSupprimerAccidents.Enabled = False
            btnModifierAccidents.Enabled = False
        End If
    End Sub

    Private Sub dgvAccidents_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAccidents.CellDoubleClick
        ' Stores the double-clicked column name in gChampsAModifier, then follows the normal
        ' accident modify path.
        gChampsAModifier = dgvAccidents.Columns(e.ColumnIndex).Name
        ModifierAccidents()
    End Sub

    Private Sub dgvAccidents_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAccidents.CellMouseUp
        ' Keeps NoSeqEnCoursAccidents and the accident buttons in step after a mouse click.
        RefreshNoSeqAccidents()
    End Sub

    Private Sub dgvAccidents_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvAccidents.KeyUp
        ' Keeps NoSeqEnCoursAccidents and the accident buttons in step after keyboard navigation.
        RefreshNoSeqAccidents()
    End Sub

    Private Sub dgvAccidents_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvAccidents.DataBindingComplete
        UpdDGVEtatAccidents()
    End Sub


    Public Sub UpdDGVEtatAccidents()
    End Sub


    Private Sub dgvAccidents_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvAccidents.ColumnWidthChanged
        ' Only columns 0 to 3 are stored, in slots 190 to 193. For example, resizing column 2 to
        ' 85 pixels sets gTablFichier(192) to "85". Wider indexes still rewrite the file
        ' unchanged.
        Select Case e.Column.Index
            Case 0
                g190LargColonneAccidents0 = e.Column.Width
                gTablFichier(190) = g190LargColonneAccidents0.ToString
            Case 1
                g191LargColonneAccidents1 = e.Column.Width
                gTablFichier(191) = g191LargColonneAccidents1.ToString
            Case 2
                g192LargColonneAccidents2 = e.Column.Width
                gTablFichier(192) = g192LargColonneAccidents2.ToString
            Case 3
                g193LargColonneAccidents3 = e.Column.Width
                gTablFichier(193) = g193LargColonneAccidents3.ToString
        End Select

        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
#End Region

End Class
