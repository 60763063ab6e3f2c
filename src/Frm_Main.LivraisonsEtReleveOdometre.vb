' Runs the deliveries grid and the odometer-readings grid on the main form. It reloads a vehicle's
' deliveries while keeping the user's sort order and selection, and records the selected rows
' before an edit so they can be selected again afterwards. It also opens the add and modify
' dialogs, deletes odometer readings, and colours inconsistent readings. Column widths the user
' drags are stored in fixed slots of the shared gTablFichier array, and the whole array is saved
' to config.cfg each time. RefreshDatagridLivraisons reads those same width globals when it
' formats the grid. Each dialog is shown modally, with bProvFrm_Main set to True only while it is
' open.
Imports TenTec.Windows.iGridLib
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    '===============================================================================================================================================

    Private Sub dgvLivraisons_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvLivraisons.ColumnWidthChanged
        ' The column index selects a fixed slot: column i goes to its width global and to
        ' gTablFichier(616 + i). For example, resizing column 3 to 150 pixels stores 150 in
        ' g619LargColonneLivraisonsGlobal3 and "150" in slot 619. Indices above 11 match no case,
        ' so nothing is stored for them.
        Select Case e.Column.Index
            Case 0 : g616LargColonneLivraisonsGlobal0 = e.Column.Width : gTablFichier(616) = g616LargColonneLivraisonsGlobal0.ToString
            Case 1 : g617LargColonneLivraisonsGlobal1 = e.Column.Width : gTablFichier(617) = g617LargColonneLivraisonsGlobal1.ToString
            Case 2 : g618LargColonneLivraisonsGlobal2 = e.Column.Width : gTablFichier(618) = g618LargColonneLivraisonsGlobal2.ToString
            Case 3 : g619LargColonneLivraisonsGlobal3 = e.Column.Width : gTablFichier(619) = g619LargColonneLivraisonsGlobal3.ToString
            Case 4 : g620LargColonneLivraisonsGlobal4 = e.Column.Width : gTablFichier(620) = g620LargColonneLivraisonsGlobal4.ToString
            Case 5 : g621LargColonneLivraisonsGlobal5 = e.Column.Width : gTablFichier(621) = g621LargColonneLivraisonsGlobal5.ToString
            Case 6 : g622LargColonneLivraisonsGlobal6 = e.Column.Width : gTablFichier(622) = g622LargColonneLivraisonsGlobal6.ToString
            Case 7 : g623LargColonneLivraisonsGlobal7 = e.Column.Width : gTablFichier(623) = g623LargColonneLivraisonsGlobal7.ToString
            Case 8 : g624LargColonneLivraisonsGlobal8 = e.Column.Width : gTablFichier(624) = g624LargColonneLivraisonsGlobal8.ToString
            Case 9 : g625LargColonneLivraisonsGlobal9 = e.Column.Width : gTablFichier(625) = g625LargColonneLivraisonsGlobal9.ToString
            Case 10 : g626LargColonneLivraisonsGlobal10 = e.Column.Width : gTablFichier(626) = g626LargColonneLivraisonsGlobal10.ToString
            Case 11 : g627LargColonneLivraisonsGlobal11 = e.Column.Width : gTablFichier(627) = g627LargColonneLivraisonsGlobal11.ToString
        End Select
        ' The whole array is written back on every width change, including changes to columns that
        ' have no slot.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    '===============================================================================================================================================

#Region "module livraisons"

    ''' <summary>
    ''' Reloads the deliveries of vehicle NoVehicule, then positions the selection. The positioning
    ''' options run in this order: modified rows, last row, first row, row index, then key. Each one
    ''' clears the selection first, so when several are set, the last one applied wins.
    ''' </summary>
    Public Sub RefreshDatagridLivraisons(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim sNomChampNoSeq As String = "liNoSeq"
        Dim sSortColonneTrieeAEnregistrer As String = ""
        ' The sorted column and direction are captured before DataSource is replaced, because
        ' rebinding drops the grid's sort. When the grid is unsorted, the code stays empty and no
        ' sort is reapplied.
        Dim ColonneTrieeAuDepart As DataGridViewColumn = dgvLivraisons.SortedColumn
        Select Case dgvLivraisons.SortOrder
            Case SortOrder.Ascending : sSortColonneTrieeAEnregistrer = "1" 'Ascending
            Case SortOrder.Descending : sSortColonneTrieeAEnregistrer = "2" 'Descending
        End Select
        Dim inti As Int32
        Dim dt As New DataTable
        ' The query returns thirteen columns in a fixed order, and all the index-based formatting
        ' below depends on that order. Delivery type 1 or 2 becomes localized text, and any other
        ' value gives NULL. The LEFT JOINs keep deliveries that have no driver or assistant; with
        ' standard || concatenation, a missing person yields NULL rather than a lone comma. Rows
        ' come newest date first unless a saved sort is reapplied.
        FillDataGrid(dt, "SELECT liDate, (CASE WHEN liTypeLivraison = 1 THEN '" & gsPrevue & "' WHEN liTypeLivraison = 2 THEN '" & gsNonPrevue & "' end) AS TypeLivraison, liRoute, (UPPER(Conducteur1.coNom) || ', ' || Conducteur1.coPrenom) AS Conducteurs, (UPPER(Assistant1.coNom) || ', ' || Assistant1.coPrenom) AS Assistant1, (UPPER(Assistant2.coNom) || ', ' || Assistant2.coPrenom) AS Assistant2, (UPPER(Assistant3.coNom) || ', ' || Assistant3.coPrenom) AS Assistant3, liHreDepart, liHreArrive, LICARGAISONKG, LICAPACITECAMIONKG, liNote, liNoSeq  FROM Livraisons JOIN Vehicules ON veNoSeq = liNoVehicule LEFT JOIN Conducteurs AS Conducteur1 ON Conducteur1.coNoSeq = liNoConducteurs LEFT JOIN Conducteurs AS Assistant1 ON Assistant1.coNoSeq = liNoAssistant1 LEFT JOIN Conducteurs AS Assistant2 ON Assistant2.coNoSeq = liNoAssistant2  LEFT JOIN Conducteurs AS Assistant3 ON Assistant3.coNoSeq = liNoAssistant3 WHERE liNoVehicule = " & NoVehicule.ToString & "  ORDER BY liDate DESC")
        With dgvLivraisons
            .DataSource = dt
            'Remettre le tri associé à la col
            If ColonneTrieeAuDepart IsNot Nothing Then
                ' The saved column object belongs to the old binding, so the matching column of
                ' the new binding is found by name before sorting.
                For inti = 0 To .ColumnCount - 1
                    If .Columns.Item(inti).Name = ColonneTrieeAuDepart.Name Then
                        ColonneTrieeAuDepart = .Columns.Item(inti)
                        Exit For
                    End If
                Next inti

                If sSortColonneTrieeAEnregistrer = "1" Then 'Ascending
                    .Sort(ColonneTrieeAuDepart, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSortColonneTrieeAEnregistrer = "2" Then 'Descending
                    .Sort(ColonneTrieeAuDepart, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Captions, formats and widths are applied only when MiseEnFormeAAppliquer returns
            ' True for this grid.
            If MiseEnFormeAAppliquer(dgvLivraisons, bMiseEnFormeVisuelle) Then
                .Columns.Item(0).HeaderText = ml_string(1617, "Date")
                ' "d" is the short date pattern, "t" the short time pattern, and "n0" a grouped
                ' number with no decimals; for example, 12345.6 shows as 12,346 in an en-US
                ' culture.
                .Columns.Item(0).DefaultCellStyle.Format = "d"
                .Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(1).HeaderText = ml_string(3011, "Type de livraison")
                .Columns.Item(2).HeaderText = ml_string(3050, "Route")
                .Columns.Item(3).HeaderText = ml_string(1399, "Conducteur")
                .Columns.Item(4).HeaderText = ml_string(3051, "Assistant #1")
                .Columns.Item(5).HeaderText = ml_string(3052, "Assistant #2")
                .Columns.Item(6).HeaderText = ml_string(3053, "Assistant #3")
                .Columns.Item(7).HeaderText = ml_string(3054, "Départ")
                .Columns.Item(8).HeaderText = ml_string(3055, "Arrivée")
                .Columns.Item(9).HeaderText = ml_string(3056, "Cargaison (kg)")
                .Columns.Item(10).HeaderText = ml_string(3057, "Capacité du camion (kg)")
                .Columns.Item(11).HeaderText = ml_string(1609, "Note")
                .Columns.Item(7).DefaultCellStyle.Format = "t"
                .Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(8).DefaultCellStyle.Format = "t"
                .Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(9).DefaultCellStyle.Format = "n0"
                .Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(10).DefaultCellStyle.Format = "n0"
                .Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' The key column is hidden but keeps the name liNoSeq, which the key lookups below
                ' and RemplirTabl_sTablSelectedRowsLivraisons depend on.
                .Columns.Item(12).Visible = False
                .Columns.Item(12).Name = "liNoSeq"

                ' Widths come from the globals kept up to date by
                ' dgvLivraisons_ColumnWidthChanged. Any width that actually changes here raises
                ' that handler, which stores the same value again and rewrites config.cfg.
                .Columns(0).Width = g616LargColonneLivraisonsGlobal0
                .Columns(1).Width = g617LargColonneLivraisonsGlobal1
                .Columns(2).Width = g618LargColonneLivraisonsGlobal2
                .Columns(3).Width = g619LargColonneLivraisonsGlobal3
                .Columns(4).Width = g620LargColonneLivraisonsGlobal4
                .Columns(5).Width = g621LargColonneLivraisonsGlobal5
                .Columns(6).Width = g622LargColonneLivraisonsGlobal6
                .Columns(7).Width = g623LargColonneLivraisonsGlobal7
                .Columns(8).Width = g624LargColonneLivraisonsGlobal8
                .Columns(9).Width = g625LargColonneLivraisonsGlobal9
                .Columns(10).Width = g626LargColonneLivraisonsGlobal10
                .Columns(11).Width = g627LargColonneLivraisonsGlobal11
            End If

            .RefreshEdit()
            If bPointeSurEnregModifie Then
                .ClearSelection()
                ' Reselects by the grid row indices recorded in slot 0 of
                ' sTablSelectedRowsLivraisons, not by key. It therefore relies on the reloaded
                ' rows keeping their positions.
                For inti = 0 To NB_SelectedRowsEnCoursLivraisons - 1
                    .Rows(sTablSelectedRowsLivraisons(0, inti)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg Then 'SE POSITIONNER SUR LE DERNIER ENREGISTREMENT
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If
            If bPointeSurPremierEnreg And (.Rows.Count > 0) Then 'SE POSITIONNER SUR LE PREMIER ENREGISTREMENT
                .ClearSelection()
                .Rows(0).Selected = True
            End If
            ' Zero means "not requested", so row 0 cannot be targeted this way; use
            ' bPointeSurPremierEnreg instead. An index past the end is clamped: with 5 rows,
            ' NoRowAPointer 8 selects row 4.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= (.RowCount - 1) Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' Searches the hidden key column for NoSeqAPointer. If no row matches, the selection
            ' stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For inti = 0 To .Rows.Count - 1
                    If CInt(.Rows(inti).Cells.Item(sNomChampNoSeq).Value) = NoSeqAPointer Then
                        .Rows(inti).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' Scrolls the first selected row into view. When nothing is selected, SelectedRows(0)
            ' throws; the exception is swallowed and the scroll position is left as it was.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception '16 déc 08 : Le Introuvable est catché
            End Try
        End With
        ' Called last, so it sees the final selection chosen above.
        RefreshNoSeqLivraisons()
    End Sub

    ''' <summary>
    ''' Fills sTablSelectedRowsLivraisons with the grid row index in slot 0 and the liNoSeq key in
    ''' slot 1 (0 when the key is null). Rows are stored in grid order, not in the order they were
    ''' clicked. For example, if rows 2 and 5 are selected with keys 40 and 17, the table holds (2,
    ''' 40) and then (5, 17).
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsLivraisons()
        'Met 2 fois toutes les lignes sélectionnées dans tablSelectedRows (une 1ere fois pr avoir le nb de lignes sélectionnées et une 2eme pr remplir tablSelectedRows)
        Dim inti As Integer
        Dim cpt As Integer
        With dgvLivraisons
            NB_SelectedRowsEnCoursLivraisons = 0
            For inti = 0 To .RowCount - 1
                If .Rows(inti).Selected Then
                    NB_SelectedRowsEnCoursLivraisons = NB_SelectedRowsEnCoursLivraisons + 1
                End If
            Next
            ' With no row selected, the upper bound is -1, which gives an empty second dimension;
            ' callers that loop up to the count then do nothing.
            ReDim sTablSelectedRowsLivraisons(1, NB_SelectedRowsEnCoursLivraisons - 1)
            cpt = 0
            For inti = 0 To .RowCount - 1
                If .Rows(inti).Selected Then
                    sTablSelectedRowsLivraisons(0, cpt) = inti
                    If .Rows(inti).Cells.Item("liNoSeq").Value Is DBNull.Value Then
                        sTablSelectedRowsLivraisons(1, cpt) = 0
                    Else
                        sTablSelectedRowsLivraisons(1, cpt) = CInt(.Rows(inti).Cells.Item("liNoSeq").Value)
                    End If
                    cpt = cpt + 1
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' The guards run in this order: disabled button, access level, no current delivery, inactive
    ''' vehicle. The first failing guard ends the method. The inactive check reads the first
    ''' selected row of DataGridView1, so a vehicle row must be selected there.
    ''' </summary>
    Public Sub ModifierLivraisons()
        '18 août 09 : Ajout check pour le droit de modifier ici
        If btnModifierLivraisons.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursLivraisons = 0 Then
            MsgBox(ml_string(2689, "Vous devez sélectionner un revenus!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selection is recorded before the dialog opens, so that a refresh with
        ' bPointeSurEnregModifie afterwards can select the same rows again.
        RemplirTabl_sTablSelectedRowsLivraisons()

        ' The shared fields are set before ShowDialog, so they are already in place while the
        ' modal dialog runs.
        gNoSeqLivraisonsEnCours = NoSeqEnCoursLivraisons
        gActionLivraisonsEnCours = gModif '  1-modifier;2-ajouter
        If gNoSeqLivraisonsEnCours > 0 Then
            bProvFrm_Main = True
            Frm_LivraisonsAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_LivraisonsAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If
        Exit Sub
    End Sub
#End Region

#Region "Releve Odometre"

    Private Sub btnModifierLivraisons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierLivraisons.Click
        ModifierLivraisons()
    End Sub

    Private Sub btnAjouterReleveOdometre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterReleveOdometre.Click
        AjouterReleveOdometre()
    End Sub

    ''' <summary>
    ''' Opens the odometer dialog in add mode. Key 0 and gAjout mark a new record for the current
    ''' vehicle NoSeqEnCours. The same access and inactive-vehicle guards as the modify path apply,
    ''' except that no access-level check is made here.
    ''' </summary>
    Public Sub AjouterReleveOdometre()
        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        gNoSeqReleveOdometreEnCours = 0
        gActionReleveOdometreEnCours = gAjout '  1-modifier;2-ajouter
        bProvFrm_Main = True
        Frm_ReleveOdometreAjoutModif.NoVehiculeEnCours = NoSeqEnCours
        Frm_ReleveOdometreAjoutModif.ShowDialog()
        bProvFrm_Main = False

        Exit Sub
    End Sub

    '23 mai 09 : Modification du programme pour l'intégration des alertes automatiques
    Private Sub btnSupprimerReleveOdometre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerReleveOdometre.Click

        ' Deletes every selected odometer reading for the current vehicle, then recomputes the
        ' dependent state.
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsReleveOdometre()
        Dim inti As Integer
        ' Confirmation is asked only when at least one reading is selected. Any answer other than
        ' No or Cancel proceeds. With nothing selected, the loop does nothing, but the recompute
        ' and refresh below still run.
        If NB_SelectedRowsEnCoursReleveOdometre > 0 Then
            Dim sMsgBoxResult As String = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case sMsgBoxResult
                Case MsgBoxResult.No.ToString : Exit Sub
                Case MsgBoxResult.Cancel.ToString : Exit Sub
                Case Else
            End Select
        End If

        For inti = 0 To NB_SelectedRowsEnCoursReleveOdometre - 1

            ' UpdateOdoReleveSelonModifRO is called with True while the reading still exists, and
            ' only afterwards is the row deleted by the key held in slot 1.
            UpdateOdoReleveSelonModifRO(sTablSelectedRowsReleveOdometre(1, inti), True)

            ExecuteQuery("DELETE FROM ReleveOdometre WHERE roNoSeq = " & sTablSelectedRowsReleveOdometre(1, inti))

        Next inti

        ' The inconsistency flags are recomputed before the grid reloads, so the colouring done on
        ' DataBindingComplete reflects the new flags. The reload then selects the first row, and
        ' the alerts are updated afterwards.
        SetValOdometreIncoherent(NoSeqEnCours)
        RefreshDatagridReleveOdometre(NoSeqEnCours, False, False, True, False, 0, 0)
        UpdateAlertes(NoSeqEnCours, 0, True, False, False)
        RefreshNoSeqReleveOdometre()
    End Sub

    Public Sub RefreshNoSeqReleveOdometre()
        ' If the grid has rows but none is selected, the first row is selected, so a non-empty
        ' grid always yields a current reading.
        If dgvReleveOdometre.Rows.Count > 0 And dgvReleveOdometre.SelectedRows.Count = 0 Then
            dgvReleveOdometre.Rows(0).Selected = True
        End If
        If dgvReleveOdometre.SelectedRows.Count > 0 Then
            NoSeqEnCoursReleveOdometre = CInt(dgvReleveOdometre.SelectedRows(0).Cells.Item("roNoSeq").Value)
            ' btnShowProvRO is disabled when roProv is "MA" or "VE" and enabled for any other
            ' value, including a null, whose text is empty.
            If dgvReleveOdometre.SelectedRows(0).Cells.Item("roProv").Value.ToString = "MA" Or dgvReleveOdometre.SelectedRows(0).Cells.Item("roProv").Value.ToString = "VE" Then
                btnShowProvRO.Enabled = False
            Else
                btnShowProvRO.Enabled = True
            End If
        Else
            NoSeqEnCoursReleveOdometre = 0
        End If

        ' With no current reading, both buttons are disabled. They are enabled only when
        ' gNA_VE_LectureOdo is 3; at other levels they keep whatever state they already had.
        If NoSeqEnCoursReleveOdometre = 0 Then
            btnSupprimerReleveOdometre.Enabled = False
            btnModifierReleveOdometre.Enabled = False
        ElseIf gNA_VE_LectureOdo = 3 Then 'lecture-ecriture
            btnSupprimerReleveOdometre.Enabled = True
            btnModifierReleveOdometre.Enabled = True
        End If
    End Sub

    Private Sub dgvReleveOdometre_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReleveOdometre.CellDoubleClick
        ' The double-clicked column name is stored in the shared gChampsAModifier first, so that
        ' ModifierReleveOdometre sees it when it runs.
        gChampsAModifier = dgvReleveOdometre.Columns(e.ColumnIndex).Name
        ModifierReleveOdometre()
    End Sub

    Private Sub dgvReleveOdometre_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvReleveOdometre.CellMouseUp
        ' Mouse and keyboard both change the selection, so each resyncs the current reading and
        ' the button states.
        RefreshNoSeqReleveOdometre()
    End Sub

    Private Sub dgvReleveOdometre_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvReleveOdometre.KeyUp
        RefreshNoSeqReleveOdometre()
    End Sub

    '24 avril 09 : Ajout mise en couleur des records incohérents (roIncoherent=1)
    Private Sub dgvReleveOdometre_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvReleveOdometre.DataBindingComplete
        ' Reassigning DataSource rebuilds the rows and loses their per-row styles, so the colours
        ' are reapplied after every binding.
        UpdDGVEtatReleveOdometre()

    End Sub

    '24 avril 09 : Ajout mise en couleur des records cohérents si besoin 
    Sub UpdDGVEtatReleveOdometre()
        Dim intj As Integer
        With dgvReleveOdometre
            If .Rows.Count > 0 Then
                ' Every row is set explicitly, so a reading that has become consistent loses its
                ' red background. For example, roIncoherent 1 gives Tomato and 0 gives White.
                For intj = 0 To .Rows.Count - 1
                    If CInt(.Rows(intj).Cells.Item("roIncoherent").Value) = 1 Then
                        .Rows(intj).DefaultCellStyle.BackColor = Color.Tomato
                    Else
                        .Rows(intj).DefaultCellStyle.BackColor = Color.White
                    End If
                Next intj
            End If
        End With
    End Sub

    Private Sub dgvReleveOdometre_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvReleveOdometre.ColumnWidthChanged
        ' Columns 0 to 3 map to slots 111 to 114, but column 4 maps to slot 628. For example,
        ' widening column 4 to 90 stores "90" in slot 628. Columns beyond 4 are not stored.
        Select Case e.Column.Index
            Case 0 : g111ColonneReleveOdometre0 = e.Column.Width : gTablFichier(111) = g111ColonneReleveOdometre0.ToString
            Case 1 : g112ColonneReleveOdometre1 = e.Column.Width : gTablFichier(112) = g112ColonneReleveOdometre1.ToString
            Case 2 : g113ColonneReleveOdometre2 = e.Column.Width : gTablFichier(113) = g113ColonneReleveOdometre2.ToString
            Case 3 : g114ColonneReleveOdometre3 = e.Column.Width : gTablFichier(114) = g114ColonneReleveOdometre3.ToString
            Case 4 : g628LargColonneReleveOdometre4 = e.Column.Width : gTablFichier(628) = g628LargColonneReleveOdometre4.ToString
        End Select
        ' The whole array is written back to config.cfg on every width change, just as in the
        ' deliveries handler.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

#End Region

    '===============================================================================================================================================
End Class
