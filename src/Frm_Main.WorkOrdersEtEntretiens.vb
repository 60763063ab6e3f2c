' Shows the work orders of one vehicle and the cost lines of the selected work order, and handles
' editing for both grids and for the maintenance grid. RefreshDatagridWorkOrders queries and binds
' the work orders, puts back the sort and the selection, then chains to
' RefreshDatagridDetailWorkOrders for NoSeqEnCoursWorkOrders, whose lines feed the cost total of
' the upper grid. Before a dialog or a delete, the RemplirTabl_ methods save the selected rows in
' shared arrays; a later refresh with bPointeSurEnregModifie reselects them. The add and modify
' paths set shared globals and a flag around a modal dialog. Deleting a line that refers to a part
' returns its quantity to stock before the row is removed.
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dgvWorkOrders for vehicle NoVehicule. The optional arguments choose which row ends
    ''' up selected, and bMiseEnFormeVisuelle is passed to MiseEnFormeAAppliquer to decide whether
    ''' headers, formats, widths and visibility are applied again.
    ''' </summary>
    Public Sub RefreshDatagridWorkOrders(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim TriDataGrid As String = ""
        Dim i As Integer
        Dim x As Integer
        ' The sorted column and its direction are read before the DataSource is replaced, because
        ' binding a new table rebuilds the grid and loses the sort the user chose.
        Dim col As DataGridViewColumn = dgvWorkOrders.SortedColumn 'récupère la colonne en cours de tri une seule fois en dehors de la boucle
        ' TriDataGrid stays empty when the grid is unsorted, so no re-sort happens below.
        Select Case dgvWorkOrders.SortOrder 'récupère l'ordre de tri, difficilement récupérable autrement qu'avec une variable
            Case SortOrder.Ascending
                TriDataGrid = "1"
            Case SortOrder.Descending
                TriDataGrid = "2"

        End Select

        Dim dt As New DataTable
        ' The position of each output column matters because the formatting below works by index:
        ' 0 request date, 1 requester, 2 due date, 3 technician, 4 supplier, 5 description, 6
        ' state text, 7 cost, 8 reference, 9 odometer, 10 note, 11 raw woEtat, 12 woNoSeq. An id
        ' of 0 shows 'N/D' instead of a joined name. A state code other than 1, 2 or 3 gives NULL.
        ' The cost subquery sums quantity times unit cost over the detail lines tied to the work
        ' order, so a work order with no lines gets a NULL, blank cost.
        FillDataGrid(dt, "SELECT woDateDemande, " & _
        "(CASE WHEN woDemandePar = 0 THEN 'N/D' ELSE C2.coNumero || ' - ' || UPPER(C2.coNom) || ', ' || C2.coPrenom END) AS DemandePar, " & _
        "woDateDue, " & _
        "(CASE WHEN woNoTechnicien = 0 THEN 'N/D' ELSE C1.coNumero || ' - ' || UPPER(C1.coNom) || ', ' || C1.coPrenom END) AS Technicien, " & _
        "(CASE WHEN woNoFournisseur = 0 THEN 'N/D' ELSE foNom END) AS Fournisseur, woDescription, " & _
        "(CASE woEtat WHEN 1 THEN '" & gsEn_Attente & "' WHEN 2 THEN '" & gsEn_Cours & "' WHEN 3 THEN '" & gsFerme & "' END) AS Etat, " & _
        "(SELECT SUM(deCoutUn * deQte) " & _
        "FROM DetailEntretiens WHERE deLieAUnWorkOrder = 1 AND deNoEntretien = woNoSeq), " & _
        "woNoReference, woOdometre,woNote, woEtat, woNoSeq " & _
        "FROM WorkOrders " & _
        "JOIN Vehicules ON veNoSeq = woNoVehicule " & _
        "LEFT JOIN Conducteurs AS C1 ON C1.coNoSeq = woNoTechnicien " & _
        "LEFT JOIN Conducteurs AS C2 ON C2.coNoSeq = woDemandePar " & _
        "LEFT JOIN Fournisseurs ON foNoSeq = woNoFournisseur " & _
        " WHERE woNoVehicule = " & NoVehicule.ToString & _
        " ORDER BY woDateDemande DESC")

        With dgvWorkOrders
            .DataSource = dt

            'rafraichit le tri
            If Not col Is Nothing Then 'on retrie seulement si une colonne a été spécifiée
                ' After rebinding, the saved column object may no longer belong to the grid, so
                ' the new column with the same name is looked up. If none matches, col keeps the
                ' old reference.
                For x = 0 To .ColumnCount - 1
                    If .Columns(x).Name = col.Name Then
                        col = .Columns(x) 'actualise la colonne pour la trier une fois la fenêtre crée
                        Exit For
                    End If
                Next
                ' With no saved direction the rows keep the query order, newest request date
                ' first.
                If TriDataGrid = "1" Then
                    .Sort(col, System.ComponentModel.ListSortDirection.Ascending) 'retri
                ElseIf TriDataGrid = "2" Then
                    .Sort(col, System.ComponentModel.ListSortDirection.Descending) 'retri
                End If
            End If


            ' Every formatting step below addresses columns by index, so adding or reordering
            ' fields in the SELECT needs matching changes here.
            If MiseEnFormeAAppliquer(dgvWorkOrders, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(2976, "Créé le")
                ' Format "d" shows the short date of the current culture, and "c" on the cost
                ' column shows currency.
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderText = ml_string(2974, "Demandé par")
                .Columns(2).HeaderText = ml_string(2975, "Requis le")
                .Columns(2).DefaultCellStyle.Format = "d"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderText = ml_string(1616, "Technicien en charge")
                .Columns(4).HeaderText = ml_string(1615, "Entreprise en charge")
                .Columns(5).HeaderText = ml_string(1528, "Description")
                .Columns(6).HeaderText = ml_string(1999, "État")
                .Columns(7).HeaderText = ml_string(1613, "Coût")
                .Columns(7).DefaultCellStyle.Format = "c"
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).HeaderText = ml_string(2100, "# Ref.")

                .Columns(9).HeaderText = ml_string(2300, "Odomètre (") & RetStrTypeOdometre(NoSeqEnCours) & ")"
                ' Format "n0" shows the odometer with group separators and no decimals, for
                ' example 123456 as 123,456 in an English culture.
                .Columns(9).DefaultCellStyle.Format = "n0"
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(10).HeaderText = ml_string(1609, "Note")


                ' Column widths come from the per-column globals, one for each of indexes 0 to 10.
                .Columns(0).Width = g550LargColonneWorkOrders0
                .Columns(1).Width = g551LargColonneWorkOrders1
                .Columns(2).Width = g552LargColonneWorkOrders2
                .Columns(3).Width = g553LargColonneWorkOrders3
                .Columns(4).Width = g554LargColonneWorkOrders4
                .Columns(5).Width = g555LargColonneWorkOrders5
                .Columns(6).Width = g556LargColonneWorkOrders6
                .Columns(7).Width = g557LargColonneWorkOrders7
                .Columns(8).Width = g558LargColonneWorkOrders8
                .Columns(9).Width = g559LargColonneWorkOrders9
                .Columns(10).Width = g560LargColonneWorkOrders10


                ' For each visibility global, 0 hides the column and any other value shows it.
                If g539ColonneWorkOrders0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g540ColonneWorkOrders1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g541ColonneWorkOrders2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g542ColonneWorkOrders3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If
                If g543ColonneWorkOrders4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If
                If g544ColonneWorkOrders5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If
                If g545ColonneWorkOrders6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If
                If g546ColonneWorkOrders7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If
                If g547ColonneWorkOrders8 = 0 Then
                    .Columns(8).Visible = False
                Else
                    .Columns(8).Visible = True
                End If
                If g548ColonneWorkOrders9 = 0 Then
                    .Columns(9).Visible = False
                Else
                    .Columns(9).Visible = True
                End If
                If g549ColonneWorkOrders10 = 0 Then
                    .Columns(10).Visible = False
                Else
                    .Columns(10).Visible = True
                End If

                ' Index 11 holds the raw state code and index 12 the record id. Both stay hidden.
                ' Naming index 12 "NoSeq" is what the Cells("NoSeq") lookups in this file depend
                ' on.
                .Columns(11).Visible = False 'État
                .Columns(12).Visible = False
                .Columns(12).Name = "NoSeq"

            End If

            ' RefreshEdit is called before any selection change below.
            .RefreshEdit()
            ' Reselects the grid row indexes saved by RemplirTabl_sTablSelectedRowsWorkOrders and
            ' skips any index past the new row count. Example: saved rows 2 and 5 with 4 rows now
            ' selects only row 2.
            If bPointeSurEnregModifie Then
                .ClearSelection()
                Dim j As Integer
                For j = 0 To NB_SelectedRowsEnCoursWorkOrders - 1
                    If CInt(sTablSelectedRowsWorkOrders(0, j)) < .Rows.Count Then .Rows(sTablSelectedRowsWorkOrders(0, j)).Selected = True
                Next
            End If
            ' The selection options run in this order, and each one that applies clears the
            ' selection first, so the last applicable one wins. NoSeqAPointer overrides all the
            ' others.
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If
            ' The target row is clamped to the last row. Example: NoRowAPointer 7 with 5 rows
            ' selects row 4. A value of 0 means "not requested", so row 0 is reached through
            ' bPointeSurPremierEnreg instead.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= (.RowCount - 1) Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' Finds the row by record id rather than by position, so it still works after a
            ' re-sort. If no row matches, nothing stays selected.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                Dim img As Integer
                For img = 0 To .Rows.Count - 1
                    If CType(.Rows(img).Cells("NoSeq").Value, Integer) = NoSeqAPointer Then
                        .Rows(img).Selected = True
                        Exit For
                    End If
                Next
            End If
            ' Scrolls the first selected row into view. When nothing is selected, SelectedRows(0)
            ' throws, and the empty Catch leaves the scroll position as it was.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With

        ' The detail grid is reloaded with NoSeqEnCoursWorkOrders as it stands after
        ' RefreshNoSeqWorkOrders, with formatting requested by the fifth argument.
        RefreshNoSeqWorkOrders()
        RefreshDatagridDetailWorkOrders(NoSeqEnCoursWorkOrders, False, False, False, True)
        UpdateNBWO(NoSeqEnCours)
        UpdDGVEtatWO()

    End Sub


    ''' <summary>
    ''' Saves the current selection in two passes: the first counts the selected rows so the array
    ''' can be sized, and the second fills it. In the array, row 0 holds the grid row index and row
    ''' 1 the NoSeq id. The rows are scanned by index, so the array follows grid order and not the
    ''' order of selection.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsWorkOrders()
        NB_SelectedRowsEnCoursWorkOrders = 0
        Dim i As Integer
        For i = 0 To dgvWorkOrders.RowCount - 1
            If dgvWorkOrders.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursWorkOrders = NB_SelectedRowsEnCoursWorkOrders + 1
            End If
        Next
        ' With no selection the upper bound is -1, which gives an empty second dimension and lets
        ' the loops that use the count do nothing.
        ReDim sTablSelectedRowsWorkOrders(1, NB_SelectedRowsEnCoursWorkOrders - 1)

        Dim j As Integer
        j = 0
        For i = 0 To dgvWorkOrders.RowCount - 1
            If dgvWorkOrders.Rows(i).Selected = True Then
                sTablSelectedRowsWorkOrders(0, j) = i
                sTablSelectedRowsWorkOrders(1, j) = CType(dgvWorkOrders.Rows(i).Cells("NoSeq").Value, Integer)
                j = j + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' The name of the double-clicked column is stored in gChampsAModifier before the modify path
    ''' opens the dialog.
    ''' </summary>
    Private Sub DataGridViewDetailWorkOrders_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailWorkOrders.CellDoubleClick
        gChampsAModifier = dgvDetailWorkOrders.Columns(e.ColumnIndex).Name
        ModifierDetailWorkOrders()
    End Sub

    ''' <summary>
    ''' Mouse and key releases can change the selected line, so the current detail id and the button
    ''' states are recomputed.
    ''' </summary>
    Private Sub DataGridViewDetailWorkOrders_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDetailWorkOrders.CellMouseUp
        RefreshNoSeqDetailWorkOrders()
    End Sub

    Private Sub DataGridViewDetailWorkOrders_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvDetailWorkOrders.KeyUp
        RefreshNoSeqDetailWorkOrders()
    End Sub

    ''' <summary>
    ''' Keeps NoSeqEnCoursDetailWorkOrders in step with the grid: when rows exist but none is
    ''' selected, the first row is selected; an empty grid gives 0.
    ''' </summary>
    Public Sub RefreshNoSeqDetailWorkOrders()

        With dgvDetailWorkOrders
            If .Rows.Count > 0 And .SelectedRows.Count = 0 Then
                .Rows(0).Selected = True
            End If
            If .SelectedRows.Count > 0 Then
                NoSeqEnCoursDetailWorkOrders = CType(.SelectedRows(0).Cells("NoSeq").Value, Integer)
            Else
                NoSeqEnCoursDetailWorkOrders = 0
            End If
            ' An id of 0 always disables delete and modify. A non-zero id enables them only when
            ' gNA_CONFIG_WorkOrders is 3; otherwise they keep their current state.
            If NoSeqEnCoursDetailWorkOrders = 0 Then
                btnSupprimerDetailWorkOrders.Enabled = False
                btnModifierDetailWorkOrders.Enabled = False
            Else
                If gNA_CONFIG_WorkOrders = 3 Then
                    btnSupprimerDetailWorkOrders.Enabled = True
                    btnModifierDetailWorkOrders.Enabled = True
                End If
            End If
        End With

    End Sub

    Private Sub btnModifierDetailWorkOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierDetailWorkOrders.Click
        ModifierDetailWorkOrders()
    End Sub

    Private Sub btnAjouterDetailWorkOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterDetailWorkOrders.Click
        AjouterDetailWorkOrders()
    End Sub

    ''' <summary>
    ''' Opens the line dialog in add mode. A work order must be selected and the vehicle selected in
    ''' DataGridView1 must not be flagged inactive (veInactif = 1).
    ''' </summary>
    Public Sub AjouterDetailWorkOrders()
        If NoSeqEnCoursWorkOrders = 0 Then
            MsgBox(ml_string(2977, "Vous devez sélectionner un ordre de travail!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Id 0 with gAjout marks a new line. bProvModifDetailWorkOrders is True only while the
        ' modal dialog is open.
        gNoSeqDetailEntretienEnCours = 0
        gActionDetailEntretienEnCours = gAjout 'Ajouter
        bProvModifDetailWorkOrders = True
        Frm_DetailEntretienAjoutModif.ShowDialog()
        bProvModifDetailWorkOrders = False

    End Sub

    ''' <summary>
    ''' Opens the line dialog in modify mode. It returns silently when the modify button is
    ''' disabled, which covers both the no-line and the access-level cases set in
    ''' RefreshNoSeqDetailWorkOrders.
    ''' </summary>
    Public Sub ModifierDetailWorkOrders()
        If btnModifierDetailWorkOrders.Enabled = False Then Exit Sub
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        If NoSeqEnCoursWorkOrders = 0 Then
            MsgBox(ml_string(2977, "Vous devez sélectionner un ordre de travail!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selection is saved before the dialog so a later refresh with bPointeSurEnregModifie
        ' can select the same rows again.
        RemplirTabl_sTablSelectedRowsDetailWorkOrders()
        gNoSeqDetailEntretienEnCours = Me.NoSeqEnCoursDetailWorkOrders
        gActionDetailEntretienEnCours = gModif
        ' The dialog opens only for a real line id. gActionDetailEntretienEnCours is set to gModif
        ' even when it does not open.
        If gNoSeqDetailEntretienEnCours > 0 Then 'Modifier
            bProvModifDetailWorkOrders = True
            Frm_DetailEntretienAjoutModif.ShowDialog()
            bProvModifDetailWorkOrders = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dgvDetailWorkOrders for work order NoWorkOrders. It uses the same sort-restore and
    ''' row-selection rules as RefreshDatagridWorkOrders, with these columns: 0 type, 1 description,
    ''' 2 quantity, 3 unit cost, 4 total, 5 id.
    ''' </summary>
    Public Sub RefreshDatagridDetailWorkOrders(ByVal NoWorkOrders As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim TriDataGrid As String = ""
        Dim i As Integer
        Dim x As Integer
        Dim col As DataGridViewColumn = dgvDetailWorkOrders.SortedColumn 'récupère la colonne en cours de tri une seule fois en dehors de la boucle
        Select Case dgvDetailWorkOrders.SortOrder 'récupère l'ordre de tri, difficilement récupérable autrement qu'avec une variable
            Case SortOrder.Ascending
                TriDataGrid = "1"
            Case SortOrder.Descending
                TriDataGrid = "2"

        End Select

        Dim dt As New DataTable
        ' Only the first part of the query, the CASE with the type labels, goes through ml_string,
        ' so those labels can be translated. Types 1 and 4 describe the line from Pieces, type 2
        ' from the technician in Conducteurs, and any other type uses deDescrAutres. CoutTot is
        ' computed per row. Example: quantity 2.5 at 40 gives 100.
        FillDataGrid(dt, ml_string(2439, "SELECT (CASE WHEN deTypeFrais = 1 THEN 'Pièce' " & _
        "WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' " & _
        "WHEN deTypeFrais = 3 THEN 'Autres' " & _
        "WHEN deTypeFrais = 4 THEN 'Matériel' " & _
        "END) AS TypeFrais, ") & _
        " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription " & _
        "WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription " & _
        "WHEN deTypeFrais = 2 THEN coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom ELSE deDescrAutres END) AS DescrFrais, " & _
        "deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, deNoSeq FROM DetailEntretiens " & _
        "LEFT JOIN Conducteurs ON coNoSeq = deNoTechnicien " & _
        "LEFT JOIN Pieces ON deNoPiece = piNoSeq  " & _
        "WHERE deLieAUnWorkOrder = 1 AND deNoEntretien = " & NoWorkOrders.ToString)

        With dgvDetailWorkOrders
            .DataSource = dt

            'rafraichit le tri
            If Not col Is Nothing Then 'on retrie seulement si une colonne a été spécifiée
                ' The new column is looked up by the name of the column that was sorted before
                ' rebinding, because the old column object no longer belongs to the grid.
                For x = 0 To .ColumnCount - 1
                    If .Columns(x).Name = col.Name Then
                        col = .Columns(x) 'actualise la colonne pour la trier une fois la fenêtre crée
                        Exit For
                    End If
                Next
                If TriDataGrid = "1" Then
                    .Sort(col, System.ComponentModel.ListSortDirection.Ascending) 'retri
                ElseIf TriDataGrid = "2" Then
                    .Sort(col, System.ComponentModel.ListSortDirection.Descending) 'retri
                End If
            End If


            If MiseEnFormeAAppliquer(dgvDetailWorkOrders, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1570, "Type de dépense")
                .Columns(1).HeaderText = ml_string(1528, "Description")
                .Columns(2).HeaderText = ml_string(2011, "Qté.")
                ' Quantity is shown with two decimals ("n2"), and the cost columns as currency.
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
                ' Each visible column's Tag records the name of the field it shows.
                .Columns(0).Tag = "TypeFrais"
                .Columns(1).Tag = "DescrFrais"
                .Columns(2).Tag = "deQte"
                .Columns(3).Tag = "deCoutUn"
                .Columns(4).Tag = "CoutTot"


                .Columns(0).Width = g561LargColonneDetailWorkOrders0
                .Columns(1).Width = g562LargColonneDetailWorkOrders1
                .Columns(2).Width = g563LargColonneDetailWorkOrders2
                .Columns(3).Width = g564LargColonneDetailWorkOrders3
                .Columns(4).Width = g565LargColonneDetailWorkOrders4

                ' Index 5 carries deNoSeq. It is hidden and named "NoSeq" for the id lookups.
                .Columns(5).Visible = False
                .Columns(5).Name = "NoSeq"

            End If

            .RefreshEdit()
            ' Reselects the row indexes saved by RemplirTabl_sTablSelectedRowsDetailWorkOrders, as
            ' they were saved.
            If bPointeSurEnregModifie Then
                .ClearSelection()
                Dim j As Integer
                For j = 0 To NB_SelectedRowsEnCoursDetailWorkOrders - 1
                    .Rows(sTablSelectedRowsDetailWorkOrders(0, j)).Selected = True  'pointe sur l'enreg. qui vient d'être modifié
                Next
            End If
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True  'pointe sur le dernier enreg.
                End If
            End If
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True  'pointe sur le premier enreg.
            End If
            ' The requested row is clamped to the last row. A value of 0 means no request.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= (.RowCount - 1) Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' Finds the line whose hidden NoSeq equals the requested id. If none matches, the
            ' selection stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                Dim img As Integer
                For img = 0 To .Rows.Count - 1
                    If CType(.Rows(img).Cells("NoSeq").Value, Integer) = NoSeqAPointer Then
                        .Rows(img).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' With no selected row, the exception from SelectedRows(0) is ignored and the scroll
            ' position stays as it was.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With

        ' Recomputes the current line id and the delete and modify button states from the new
        ' selection.
        RefreshNoSeqDetailWorkOrders() 'met à jour l'affichage des boutons

    End Sub

    ''' <summary>
    ''' Same two-pass snapshot as for work orders. Row 1 of the array takes the id from column index
    ''' 5, the column named "NoSeq" during formatting.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsDetailWorkOrders()
        NB_SelectedRowsEnCoursDetailWorkOrders = 0
        Dim i As Integer
        For i = 0 To dgvDetailWorkOrders.RowCount - 1
            If dgvDetailWorkOrders.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursDetailWorkOrders = NB_SelectedRowsEnCoursDetailWorkOrders + 1
            End If
        Next
        ReDim sTablSelectedRowsDetailWorkOrders(1, NB_SelectedRowsEnCoursDetailWorkOrders - 1)

        Dim j As Integer
        j = 0
        For i = 0 To dgvDetailWorkOrders.RowCount - 1
            If dgvDetailWorkOrders.Rows(i).Selected = True Then
                sTablSelectedRowsDetailWorkOrders(0, j) = i
                sTablSelectedRowsDetailWorkOrders(1, j) = dgvDetailWorkOrders.Rows(i).Cells(5).Value
                j = j + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletes every selected cost line after the access check, the inactive-vehicle check and a
    ''' confirmation. It gives each line's part quantity back to stock before deleting that line.
    ''' </summary>
    Private Sub btnSupprimerDetailWorkOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerDetailWorkOrders.Click
        Dim i As Integer
        Dim NoPiece As Integer = 0
        Dim Qte As Double
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' The snapshot is what the loop below deletes. When no row is selected, the count is 0, no
        ' confirmation appears and the loop does nothing.
        RemplirTabl_sTablSelectedRowsDetailWorkOrders()
        If NB_SelectedRowsEnCoursDetailWorkOrders > 0 Then 'il y a des enregistrements à supprimer
            Dim sMsgBox As String
            ' The dialog answer is compared as the name of the MsgBoxResult value.
            sMsgBox = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case sMsgBox
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If

        For i = 0 To NB_SelectedRowsEnCoursDetailWorkOrders - 1
            Dim oReader As System.Data.OleDb.OleDbDataReader = Nothing
            ' Each line is read again from the database, not from the grid, to get its stored
            ' quantity and part id.
            LectureFBReader(oReader, "SELECT deQte, deNoPiece FROM DetailEntretiens WHERE deLieAUnWorkOrder = 1 AND deNoSeq = " & sTablSelectedRowsDetailWorkOrders(1, i), Nothing)
            oReader.Read()
            Qte = CType(oReader("deQte"), Double)
            NoPiece = CType(oReader("deNoPiece"), Integer)
            oReader.Close()

            ' Only lines tied to a part (id above 0) give their quantity back. Example: 10 in
            ' stock plus a deleted line of 2 leaves 12. InvariantCulture writes the decimal point
            ' as "." whatever the user's locale, so 1.5 is never sent as "1,5".
            If NoPiece > 0 Then
                ExecuteQuery("UPDATE Pieces SET piQteEnMain = piQteEnMain + " & Qte.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE piNoSeq = " & NoPiece.ToString)
            End If
            ExecuteQuery("DELETE FROM DetailEntretiens WHERE deLieAUnWorkOrder = 1 AND deNoSeq = " & sTablSelectedRowsDetailWorkOrders(1, i))
        Next

        ' The lines are reloaded with the first row selected. Then the work-order grid is
        ' reloaded, pointing at the same work order by id so its cost total reflects the deletion.
        RefreshDatagridDetailWorkOrders(NoSeqEnCoursWorkOrders, False, False, True) 'refresh DetailWorkOrders
        RefreshDatagridWorkOrders(NoSeqEnCours, , , , , , NoSeqEnCoursWorkOrders) 'refresh WorkOrders
        RefreshNoSeqDetailWorkOrders()
    End Sub


    ''' <summary>
    ''' Opens the maintenance dialog in modify mode, with the same guards as the work-order line
    ''' path: enabled button, access level, a selected record and an active vehicle.
    ''' </summary>
    Public Sub ModifierEntretien()
        If btnModifierEntretien.Enabled = False Then Exit Sub
        If gPasSuppressionEtEditionPourCeNA Then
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
        RemplirTabl_sTablSelectedRowsEntretien()
        gNoSeqEntretienEnCours = Me.NoSeqEnCoursEntretien
        gActionEntretienEnCours = gModif
        ' The vehicle id is handed to the dialog through NoVehiculeEnCours before it opens.
        ' bProvFrm_Main is True only while the dialog is open.
        If gNoSeqEntretienEnCours > 0 Then 'Modifier
            bProvFrm_Main = True
            Frm_EntretienAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_EntretienAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If
    End Sub

    ''' <summary>
    ''' The double-clicked column name is stored in gChampsAModifier before the modify path runs.
    ''' </summary>
    Private Sub DataGridViewEntretiens_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEntretiens.CellDoubleClick
        gChampsAModifier = dgvEntretiens.Columns(e.ColumnIndex).Name
        ModifierEntretien()
    End Sub

    ''' <summary>
    ''' The current maintenance id is updated first, because the detail reload that follows reads
    ''' NoSeqEnCoursEntretien. The detail id is recomputed after the reload.
    ''' </summary>
    Private Sub DataGridViewEntretiens_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvEntretiens.CellMouseUp
        RefreshNoSeqEntretien()
        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True)
        RefreshNoSeqDetailEntretien()
    End Sub
    ''' <summary>
    ''' Key releases can move the selection, so the same three-step resync as on a mouse release
    ''' runs here.
    ''' </summary>
    Private Sub DataGridViewEntretiens_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvEntretiens.KeyUp
        RefreshNoSeqEntretien()
        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True)
        RefreshNoSeqDetailEntretien()
    End Sub


End Class
