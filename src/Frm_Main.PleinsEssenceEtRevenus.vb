' Manages the selected vehicle's fuel records (PleinsEssence) and adds its revenue entries, all on
' the main form. Add and edit set shared globals for the action and record id and then open a
' modal dialog. Delete runs SQL directly against the database. RefreshDatagridPleinsEssence
' rebinds dgvPleinsEssence for one vehicle, keeps the user's sort and applies saved column widths
' and visibility. RefreshNoSeqPleinsEssence then copies the selected row's peNoSeq into
' NoSeqEnCoursPleinsEssence and sets the edit and delete buttons from it.
' RemplirTabl_sTablSelectedRowsPleinsEssence takes a snapshot of the selected rows; both the
' delete loop and the refresh's reselect step read that snapshot.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region "Trucks fuel"

#Region "dgvEssence"

    ''' <summary>
    ''' Starts a new fuel entry for the current vehicle (NoSeqEnCours). It refuses when no vehicle
    ''' is chosen (id 0) or the vehicle is flagged inactive. Otherwise it marks the pending action
    ''' as an add with record id 0 before showing the modal dialog.
    ''' </summary>
    Public Sub AjouterPleinsEssence()

        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Reads the first selected row of the vehicle grid, so a vehicle row must be selected; a
        ' veInactif value of 1 blocks the action.
        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Both globals must be set before ShowDialog, because the dialog is opened with no other
        ' arguments than the vehicle id.
        gNoSeqPleinsEssenceEnCours = 0
        gActionPleinsEssenceEnCours = gAjout

        'À cause de la bulle d'aide 
        bProvFrm_Main = True
        Frm_PleinsEssenceAjoutModif.NoVehiculeEnCours = NoSeqEnCours
        Frm_PleinsEssenceAjoutModif.ShowDialog()
        ' bProvFrm_Main is True only while the modal dialog is open and is reset as soon as it
        ' closes.
        bProvFrm_Main = False

    End Sub

    ''' <summary>
    ''' Deletes every selected fuel row after an access check, an inactive-vehicle check and a
    ''' confirmation; then it reloads the grid and alerts.
    ''' </summary>
    Private Sub btnSupprimerPleinsEssence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerPleinsEssence.Click

        'Gère l'accès
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Takes the snapshot before the question is asked, so the loop below deletes exactly the
        ' rows selected at the time of the click.
        RemplirTabl_sTablSelectedRowsPleinsEssence()

        Dim Rep As String
        Dim I As Integer

        ' The question is only asked when at least one row is selected; with zero rows the loop
        ' below does nothing.
        If NB_SelectedRowsEnCoursPleinsEssence > 0 Then
            Rep = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case Rep
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If

        ' Column 1 of the snapshot holds peNoSeq. A row whose id was DBNull was stored as 0, so
        ' its DELETE targets peNoSeq = 0. Each deletion is followed by UpdateAjoutReleveOdo for
        ' the same id and vehicle.
        For I = 0 To NB_SelectedRowsEnCoursPleinsEssence - 1

            ExecuteQuery("DELETE FROM PleinsEssence WHERE peNoSeq = " & sTablSelectedRowsPleinsEssence(1, I))

            UpdateAjoutReleveOdo(3, "PE", sTablSelectedRowsPleinsEssence(1, I), Nothing, 0, NoSeqEnCours)
        Next

        ' Reloads with the first row selected, because the rows that were selected no longer
        ' exist.
        RefreshDatagridPleinsEssence(NoSeqEnCours, False, False, True, False, 0, 0)

        RefreshNoSeqPleinsEssence()
        UpdateAlertes(NoSeqEnCours, 0, True, True, False)
    End Sub

    ''' <summary>
    ''' Keeps NoSeqEnCoursPleinsEssence in step with the grid. It selects row 0 if rows exist but
    ''' none is selected, then copies that row's peNoSeq, or 0 when the grid is empty.
    ''' </summary>
    Public Sub RefreshNoSeqPleinsEssence()

        If dgvPleinsEssence.Rows.Count > 0 And dgvPleinsEssence.SelectedRows.Count = 0 Then
            dgvPleinsEssence.Rows(0).Selected = True
        End If

        If dgvPleinsEssence.SelectedRows.Count > 0 Then
            NoSeqEnCoursPleinsEssence = dgvPleinsEssence.SelectedRows(0).Cells("peNoSeq").Value
        Else
            NoSeqEnCoursPleinsEssence = 0
        End If

        ' An id of 0 always disables edit and delete. Enabling them needs access level
        ' gNA_VE_PleinsEssence = 3; at any other level the buttons keep whatever state they
        ' already had.
        If NoSeqEnCoursPleinsEssence = 0 Then
            btnSupprimerPleinsEssence.Enabled = False
            btnModifierPleinsEssence.Enabled = False
        Else
            If gNA_VE_PleinsEssence = 3 Then
                btnSupprimerPleinsEssence.Enabled = True
                btnModifierPleinsEssence.Enabled = True
            End If
        End If

    End Sub

    Private Sub dgvPleinsEssence_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPleinsEssence.CellDoubleClick
        ' Stores the name of the double-clicked column in gChampsAModifier before editing, so the
        ' clicked field is known while the edit runs.
        gChampsAModifier = dgvPleinsEssence.Columns(e.ColumnIndex).Name
        ModifierPleinsEssence()
    End Sub

    ''' <summary>
    ''' Selection can change by mouse click or by keyboard (arrows, Page Up/Down). Both handlers
    ''' resync the current id after the change.
    ''' </summary>
    Private Sub dgvPleinsEssence_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPleinsEssence.CellMouseUp
        RefreshNoSeqPleinsEssence()
    End Sub

    Private Sub dgvPleinsEssence_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPleinsEssence.KeyUp

        RefreshNoSeqPleinsEssence()

    End Sub

    ''' <summary>
    ''' Setting DataSource in RefreshDatagridPleinsEssence raises this event after each rebind.
    ''' </summary>
    Private Sub dgvPleinsEssence_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvPleinsEssence.DataBindingComplete
        UpdDGVEtatPleinsEssence()
    End Sub

    Public Sub UpdDGVEtatPleinsEssence()
    End Sub

    ''' <summary>
    ''' Saves a resized column's width to its global and to the config array, where slot = column
    ''' index + 159. Example: column 4 widened to 120 sets g163 to 120 and gTablFichier(163) to
    ''' "120". The hidden id column (13) has no case, but the file is still rewritten. The width
    ''' assignments in RefreshDatagridPleinsEssence also trigger this handler whenever a width
    ''' actually changes.
    ''' </summary>
    Private Sub dgvPleinsEssence_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvPleinsEssence.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g159LargColonnePleinsEssence0 = e.Column.Width
                gTablFichier(159) = g159LargColonnePleinsEssence0.ToString
            Case 1
                g160LargColonnePleinsEssence1 = e.Column.Width
                gTablFichier(160) = g160LargColonnePleinsEssence1.ToString
            Case 2
                g161LargColonnePleinsEssence2 = e.Column.Width
                gTablFichier(161) = g161LargColonnePleinsEssence2.ToString
            Case 3
                g162LargColonnePleinsEssence3 = e.Column.Width
                gTablFichier(162) = g162LargColonnePleinsEssence3.ToString
            Case 4
                g163LargColonnePleinsEssence4 = e.Column.Width
                gTablFichier(163) = g163LargColonnePleinsEssence4.ToString
            Case 5
                g164LargColonnePleinsEssence5 = e.Column.Width
                gTablFichier(164) = g164LargColonnePleinsEssence5.ToString
            Case 6
                g165LargColonnePleinsEssence6 = e.Column.Width
                gTablFichier(165) = g165LargColonnePleinsEssence6.ToString
            Case 7
                g166LargColonnePleinsEssence7 = e.Column.Width
                gTablFichier(166) = g166LargColonnePleinsEssence7.ToString
            Case 8
                g167LargColonnePleinsEssence8 = e.Column.Width
                gTablFichier(167) = g167LargColonnePleinsEssence8.ToString
            Case 9
                g168LargColonnePleinsEssence9 = e.Column.Width
                gTablFichier(168) = g168LargColonnePleinsEssence9.ToString
            Case 10
                g169LargColonnePleinsEssence10 = e.Column.Width
                gTablFichier(169) = g169LargColonnePleinsEssence10.ToString
            Case 11
                g170LargColonnePleinsEssence11 = e.Column.Width
                gTablFichier(170) = g170LargColonnePleinsEssence11.ToString
            Case 12
                g171LargColonnePleinsEssence12 = e.Column.Width
                gTablFichier(171) = g171LargColonnePleinsEssence12.ToString
        End Select

        'Pour sauvegarder l'information
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Reloads the fuel grid for NoVehicule. The optional flags pick which row ends up selected;
    ''' each later option that applies clears and overrides the earlier ones. NoRowAPointer and
    ''' NoSeqAPointer are ignored when 0.
    ''' </summary>
    Public Sub RefreshDatagridPleinsEssence(ByVal NoVehicule As Integer,
                                   Optional ByVal bPointeSurEnregModifie As Boolean = False,
                                   Optional ByVal bPointeSurDernierEnreg As Boolean = False,
                                   Optional ByVal bPointeSurPremierEnreg As Boolean = False,
                                   Optional ByVal bMiseEnFormeVisuelle As Boolean = False,
                                   Optional ByVal NoRowAPointer As Integer = 0,
                                   Optional ByVal NoSeqAPointer As Integer = 0)

        Dim sNomColNoSeq As String = "peNoSeq"

        'Lire le tri sauvegardé
        Dim sCurrentColumnOrderPLE As String = ""
        Dim sColumnOrder As SortOrder
        Dim ColumnSortedPLE As DataGridViewColumn
        ' The sort is read before the rebind, because replacing DataSource drops the grid's
        ' current sort.
        ColumnSortedPLE = dgvPleinsEssence.SortedColumn
        sColumnOrder = dgvPleinsEssence.SortOrder
        ' Encodes the sort as "1" for ascending, "2" for descending, or leaves it empty when
        ' unsorted.
        If sColumnOrder = SortOrder.Ascending Then sCurrentColumnOrderPLE = "1" Else If sColumnOrder = SortOrder.Descending Then sCurrentColumnOrderPLE = "2"

        Dim FeuilRElevTable As New DataTable

        ' Writes the same SQL that is run below to the trace output.
        Trace.WriteLine("SELECT peDate, foNom, " &
                     " (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomConduteur, " &
                     "peQte, peCoutSelonQTE, peCout, peOdometre, peOdometreFin, " &
                     "(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 THEN (peOdometreFin - peOdometre) ELSE NULL END) AS DistParcourue," &
                     "(CASE WHEN peOdometreFin > 0 AND peOdometre > 0 AND peQte > 0 THEN " &
                     "(CASE WHEN peQte > 0 THEN (peOdometreFin - peOdometre)/peQte ELSE 0 END) ELSE NULL END) AS Consommation," &
                     "(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 AND peQte > 0 THEN " &
                     "(CASE WHEN (peOdometreFin - peOdometre) > 0 THEN (peQte * 100) / (peOdometreFin - peOdometre) ELSE 0 END) ELSE NULL END) AS Consommation2," &
                     "peNoFacture, peNote, " & sNomColNoSeq &
                     " FROM PleinsEssence" &
                     " LEFT JOIN Fournisseurs ON foNoSeq = peNoFournisseur" &
                     " LEFT JOIN Conducteurs ON peNoConducteurs = coNoSeq" &
                     " WHERE peNoVehicule = " & NoVehicule.ToString() &
                     " ORDER BY peDate DESC")
        ' The column order of the query is what the index-based formatting below relies on, with
        ' peNoSeq last at index 13. Distance and both consumption values are NULL unless both
        ' odometers (and, for consumption, the quantity) are positive. Example: odometer 1000 to
        ' 1500 with quantity 50 gives DistParcourue 500, Consommation 500/50 = 10 and
        ' Consommation2 50*100/500 = 10.
        FillDataGrid(FeuilRElevTable, "SELECT peDate, foNom, " &
                     " (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomConduteur, " &
                     "peQte, peCoutSelonQTE, peCout, peOdometre, peOdometreFin, " &
                     "(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 THEN (peOdometreFin - peOdometre) ELSE NULL END) AS DistParcourue," &
                     "(CASE WHEN peOdometreFin > 0 AND peOdometre > 0 AND peQte > 0 THEN " &
                     "(CASE WHEN peQte > 0 THEN (peOdometreFin - peOdometre)/peQte ELSE 0 END) ELSE NULL END) AS Consommation," &
                     "(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 AND peQte > 0 THEN " &
                     "(CASE WHEN (peOdometreFin - peOdometre) > 0 THEN (peQte * 100) / (peOdometreFin - peOdometre) ELSE 0 END) ELSE NULL END) AS Consommation2," &
                     "peNoFacture, peNote, " & sNomColNoSeq &
                     " FROM PleinsEssence" &
                     " LEFT JOIN Fournisseurs ON foNoSeq = peNoFournisseur" &
                     " LEFT JOIN Conducteurs ON peNoConducteurs = coNoSeq" &
                     " WHERE peNoVehicule = " & NoVehicule.ToString() &
                     " ORDER BY peDate DESC")

        With dgvPleinsEssence

            .DataSource = FeuilRElevTable
            Dim I As Integer

            'Tri sauvegardé
            If Not ColumnSortedPLE Is Nothing Then

                ' The saved column object belongs to the old binding, so its same-named
                ' counterpart is looked up in the new column set before sorting. If no name
                ' matches, the old object is left in place.
                For I = 0 To .ColumnCount - 1
                    If .Columns(I).Name = ColumnSortedPLE.Name Then
                        ColumnSortedPLE = .Columns(I)
                        Exit For
                    End If
                Next
                If sCurrentColumnOrderPLE = "1" Then
                    .Sort(ColumnSortedPLE, System.ComponentModel.ListSortDirection.Ascending)
                Else
                    If sCurrentColumnOrderPLE = "2" Then .Sort(ColumnSortedPLE, System.ComponentModel.ListSortDirection.Descending)
                End If

            End If

            ' Headers, formats, widths and visibility are applied only when MiseEnFormeAAppliquer
            ' returns True for this grid and flag.
            If MiseEnFormeAAppliquer(dgvPleinsEssence, bMiseEnFormeVisuelle) Then

                .Columns(0).HeaderText = ml_string(1617, "Date")
                .Columns(1).HeaderText = ml_string(1680, "Fournisseur")
                .Columns(2).HeaderText = ml_string(1399, "Conducteur")
                ' Unit labels come from gsUniteVolNom and from RetStrTypeOdometre for the current
                ' vehicle, so headers follow the configured units.
                .Columns(3).HeaderText = ml_string(2313, "Qté. (") & gsUniteVolNom & ")"
                .Columns(4).HeaderText = ml_string(2274, "Coût/") & gsUniteVolNom & ""
                .Columns(5).HeaderText = ml_string(1784, "Coût total")
                .Columns(6).HeaderText = ml_string(2312, "Odo. début (") & RetStrTypeOdometre(NoSeqEnCours) & ")"
                .Columns(7).HeaderText = ml_string(2311, "Odo. fin (") & RetStrTypeOdometre(NoSeqEnCours) & ")"
                .Columns(8).HeaderText = ml_string(2310, "Distance parcourue (") & RetStrTypeOdometre(NoSeqEnCours) & ")"
                .Columns(9).HeaderText = ml_string(2308, "Consommation (") & RetStrTypeOdometre(NoSeqEnCours) & "/" & gsUniteVolNom & ")"
                .Columns(10).HeaderText = ml_string(2308, "Consommation (") & gsUniteVolNom & "/100 " & RetStrTypeOdometre(NoSeqEnCours) & ")"
                .Columns(11).HeaderText = ml_string(2100, "# Ref.")
                .Columns(12).HeaderText = ml_string(1609, "Note")

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).DefaultCellStyle.Format = "n2"
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Unit cost uses four-decimal currency ("c4"); the total cost uses default
                ' currency ("c").
                .Columns(4).DefaultCellStyle.Format = "c4"
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).DefaultCellStyle.Format = "c"
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).DefaultCellStyle.Format = "n0"
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).DefaultCellStyle.Format = "n0"
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).DefaultCellStyle.Format = "n0"
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Format = "n2"
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(10).DefaultCellStyle.Format = "n2"
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' The id column is hidden but kept, because selection and delete code read peNoSeq
                ' from it by name.
                .Columns(13).Visible = False
                .Columns(13).Name = sNomColNoSeq

                ' Widths come from the globals that the ColumnWidthChanged handler saves.
                .Columns(0).Width = g159LargColonnePleinsEssence0
                .Columns(1).Width = g160LargColonnePleinsEssence1
                .Columns(2).Width = g161LargColonnePleinsEssence2
                .Columns(3).Width = g162LargColonnePleinsEssence3
                .Columns(4).Width = g163LargColonnePleinsEssence4
                .Columns(5).Width = g164LargColonnePleinsEssence5
                .Columns(6).Width = g165LargColonnePleinsEssence6
                .Columns(7).Width = g166LargColonnePleinsEssence7
                .Columns(8).Width = g167LargColonnePleinsEssence8
                .Columns(9).Width = g168LargColonnePleinsEssence9
                .Columns(10).Width = g169LargColonnePleinsEssence10
                .Columns(11).Width = g170LargColonnePleinsEssence11
                .Columns(12).Width = g171LargColonnePleinsEssence12


                ' Visibility flags g146 to g158 map to columns 0 to 12; a value of 0 hides the
                ' column and any other value shows it.
                If g146ColonnePleinsEssence0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If

                If g147ColonnePleinsEssence1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If

                If g148ColonnePleinsEssence2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If

                If g149ColonnePleinsEssence3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If

                If g150ColonnePleinsEssence4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If

                If g151ColonnePleinsEssence5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If

                If g152ColonnePleinsEssence6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If

                If g153ColonnePleinsEssence7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If

                If g154ColonnePleinsEssence8 = 0 Then
                    .Columns(8).Visible = False
                Else
                    .Columns(8).Visible = True
                End If

                If g155ColonnePleinsEssence9 = 0 Then
                    .Columns(9).Visible = False
                Else
                    .Columns(9).Visible = True
                End If

                If g156ColonnePleinsEssence10 = 0 Then
                    .Columns(10).Visible = False
                Else
                    .Columns(10).Visible = True
                End If

                If g157ColonnePleinsEssence11 = 0 Then
                    .Columns(11).Visible = False
                Else
                    .Columns(11).Visible = True
                End If

                If g158ColonnePleinsEssence12 = 0 Then
                    .Columns(12).Visible = False
                Else
                    .Columns(12).Visible = True
                End If

            End If

            .RefreshEdit()

            ' Reselects by row position taken from the last snapshot, not by id. The count check
            ' skips positions beyond the new row count, and a different sort can land on different
            ' records.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                For I = 0 To NB_SelectedRowsEnCoursPleinsEssence - 1
                    If .Rows.Count > sTablSelectedRowsPleinsEssence(0, I) Then
                        .Rows(sTablSelectedRowsPleinsEssence(0, I)).Selected = True
                    End If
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

            ' A target past the end selects the last row. Example: NoRowAPointer 10 with 4 rows
            ' selects row 3.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Selecting by id is the last step, so it wins over every other option when a match
            ' exists. If no row matches, nothing stays selected until RefreshNoSeqPleinsEssence
            ' selects row 0.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For I = 0 To .Rows.Count - 1
                    If CInt(.Rows(I).Cells(sNomColNoSeq).Value) = NoSeqAPointer Then
                        .Rows(I).Selected = True
                        Exit For
                    End If
                Next
            End If

            Try
                ' Scrolls the selected row into view; with no selection, SelectedRows(0) throws
                ' and the exception is ignored.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try

        End With

        ' Runs after selection is settled so the current id and buttons match the reloaded grid.
        RefreshNoSeqPleinsEssence()

        Dim dConsomm As Double
        Dim d100Consomm As Double
        ' Whole-vehicle consumption is fetched in both forms (mode 1 and mode 2); a result of
        ' exactly 0 shows as N/D.
        dConsomm = RetConsommVehicule(NoSeqEnCours, 1)
        d100Consomm = RetConsommVehicule(NoSeqEnCours, 2)
        If dConsomm <> 0 Then
            lblConsomm1.Text = Format(dConsomm, "n") & " " & RetStrTypeOdometre(NoSeqEnCours) & "/" & gsUniteVol
        Else
            lblConsomm1.Text = ml_string(631, "N/D")
        End If

        If d100Consomm <> 0 Then
            lblConsomm2.Text = Format(d100Consomm, "n") & " " & gsUniteVol & "/100" & RetStrTypeOdometre(NoSeqEnCours)
        Else
            lblConsomm2.Text = ml_string(631, "N/D")
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the selection snapshot in two passes: the first counts the selected rows, then the
    ''' array is sized, then the second fills it. Row 0 of the array holds the grid row index and
    ''' row 1 holds peNoSeq. Example: rows 2 and 5 selected with ids 17 and 40 give (0,0)=2,
    ''' (1,0)=17, (0,1)=5, (1,1)=40. With no selection the upper bound is -1, so the array is empty.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsPleinsEssence()

        NB_SelectedRowsEnCoursPleinsEssence = 0
        Dim I As Integer
        Dim J As Integer

        For I = 0 To dgvPleinsEssence.RowCount - 1
            If dgvPleinsEssence.Rows(I).Selected = True Then
                NB_SelectedRowsEnCoursPleinsEssence = NB_SelectedRowsEnCoursPleinsEssence + 1
            End If
        Next

        ReDim sTablSelectedRowsPleinsEssence(1, NB_SelectedRowsEnCoursPleinsEssence - 1)

        J = 0
        For I = 0 To dgvPleinsEssence.RowCount - 1
            If dgvPleinsEssence.Rows(I).Selected = True Then
                sTablSelectedRowsPleinsEssence(0, J) = I
                If dgvPleinsEssence.Rows(I).Cells("peNoSeq").Value Is System.DBNull.Value Then
                    sTablSelectedRowsPleinsEssence(1, J) = 0
                Else
                    sTablSelectedRowsPleinsEssence(1, J) = dgvPleinsEssence.Rows(I).Cells("peNoSeq").Value
                End If
                J = J + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shared by the button and by double-click. It returns silently while the button is disabled,
    ''' so double-click follows the same enabling rules.
    ''' </summary>
    Public Sub ModifierPleinsEssence()

        If btnModifierPleinsEssence.Enabled = False Then
            Exit Sub
        End If

        'Gère l'accès
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        ' An id of 0 means the grid had no row to select.
        If NoSeqEnCoursPleinsEssence = 0 Then
            MsgBox(ml_string(2314, "Vous devez sélectionner un plein d'essence!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Takes the snapshot so that a later refresh with bPointeSurEnregModifie can reselect
        ' those row positions.
        RemplirTabl_sTablSelectedRowsPleinsEssence()

        gNoSeqPleinsEssenceEnCours = NoSeqEnCoursPleinsEssence
        gActionPleinsEssenceEnCours = gModif

        ' The dialog opens only for a real record; the check above already rules out id 0.
        If gNoSeqPleinsEssenceEnCours > 0 Then
            bProvFrm_Main = True
            Frm_PleinsEssenceAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_PleinsEssenceAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If

    End Sub

    Private Sub btnModifierPleinsEssence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierPleinsEssence.Click

        ModifierPleinsEssence()

    End Sub


#End Region

    Private Sub btnAjouterRevenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterRevenus.Click

        AjouterRevenus()

    End Sub


    ''' <summary>
    ''' Same flow as a new fuel entry, but it uses the revenue globals and the revenue dialog. The
    ''' vehicle must be chosen and active, the record id is set to 0 and the action to an add before
    ''' the modal dialog opens.
    ''' </summary>
    Public Sub AjouterRevenus()

        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        gNoSeqRevenusEnCours = 0
        gActionRevenusEnCours = gAjout

        'À cause de la bulle d'aide 
        bProvFrm_Main = True
        Frm_RevenusAjoutModif.NoVehiculeEnCours = NoSeqEnCours
        Frm_RevenusAjoutModif.ShowDialog()
        bProvFrm_Main = False

    End Sub

#End Region

End Class
