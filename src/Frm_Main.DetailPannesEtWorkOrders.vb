' Manages two grids on the main form: the cost lines attached to a breakdown (dgvDetailPannes) and
' the work orders of the current vehicle (dgvWorkOrders). Grid clicks and key presses feed a
' shared cycle: the selection is read into a current sequence number, and buttons are enabled from
' that number and from access levels. Add and edit actions set global action and sequence values,
' then open a modal dialog. Before an edit or delete, the selected rows are copied into a two-row
' array so refreshes can restore the selection and deletes can work by sequence number. Deletes
' run SQL per selected record and then refresh the dependent grids, and column width changes are
' written to the configuration file.
Imports System.Data
Imports System.Data.DataRow
Imports System.IO		'Gestion des fichiers
Imports System.Text		'Gestion des chaines de caractères
Imports System.Environment
Imports Microsoft.Win32.Registry

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region "Sub/Function - DETAIL ENTRETIENS et DETAIL PANNES"


#Region "Détail ENTRETIENS"
#Region "Sub/Function - Détail Entretiens"
    'Indice ligne
    'Liste des index de lignes sélectionnées sur le datagrid

#End Region

#Region "dgvDetailPannes - Mouse/Key"

    Private Sub DataGridViewDetailPannes_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailPannes.CellDoubleClick
        ' Records the clicked column's name in gChampsAModifier before ModifierDetailPannes runs,
        ' so the value is already set when the edit dialog opens.
        gChampsAModifier = dgvDetailPannes.Columns(e.ColumnIndex).Name
        ModifierDetailPannes()
    End Sub

    Private Sub DataGridViewDetailPannes_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDetailPannes.CellMouseUp
        ' Mouse and key handlers both re-read the selection, so the current detail sequence number
        ' and the button states follow any selection change.
        RefreshNoSeqDetailPannes()
    End Sub

    Private Sub DataGridViewDetailPannes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvDetailPannes.KeyUp
        RefreshNoSeqDetailPannes()
    End Sub

#End Region


    Public Sub RefreshNoSeqDetailPannes()
        ' If rows exist but none is selected, the first row is selected so that a current record
        ' is always defined when the grid has data.
        If dgvDetailPannes.Rows.Count > 0 And dgvDetailPannes.SelectedRows.Count = 0 Then
            dgvDetailPannes.Rows(0).Selected = True
        End If
        'Issue no seq du premier enreg sélectionné dans le datagrid
        If dgvDetailPannes.SelectedRows.Count > 0 Then
            ' Reads the hidden "NoSeq" column, so this depends on RefreshDatagridDetailPannes
            ' having renamed column 5 to that name.
            NoSeqEnCoursDetailPannes = dgvDetailPannes.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursDetailPannes = 0
        End If
        ' A sequence of 0 means no current line and disables edit and delete. A non-zero sequence
        ' enables them only when gNA_VE_Pannes is 3; for any other value the buttons keep whatever
        ' state they already had.
        If NoSeqEnCoursDetailPannes = 0 Then
            btnSupprimerDetailPannes.Enabled = False
            btnModifierDetailPannes.Enabled = False
        Else
            If gNA_VE_Pannes = 3 Then
                btnSupprimerDetailPannes.Enabled = True
                btnModifierDetailPannes.Enabled = True
            End If
        End If
    End Sub

#Region "btnNoSeq - Mouse"

    Private Sub btnModifierDetailPannes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierDetailPannes.Click
        ModifierDetailPannes()
    End Sub

    Private Sub btnAjouterDetailPannes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterDetailPannes.Click
        AjouterDetailPannes()
    End Sub


#End Region

    Public Sub AjouterDetailPannes()
        ' Adding a cost line needs a current breakdown; NoSeqEnCoursPannes is the parent record,
        ' not a detail line.
        If NoSeqEnCoursPannes = 0 Then
            MsgBox(MLString.ml_string(2302, "Vous devez sélectionner un Pannes!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Reads the veInactif cell of the first selected row of the vehicle grid; the value 1
        ' cancels the action.
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Sequence 0 together with gAjout tells the shared detail dialog to create a record rather
        ' than load one.
        gNoSeqDetailEntretienEnCours = 0
        gActionDetailEntretienEnCours = gAjout
        ' bProvModifDetailPannes is True only while the modal dialog is open, and is reset as soon
        ' as ShowDialog returns.
        bProvModifDetailPannes = True
        Frm_DetailEntretienAjoutModif.ShowDialog()
        bProvModifDetailPannes = False
    End Sub

    Public Sub ModifierDetailPannes()
        ' Leaving when the button is disabled makes a double-click obey the same selection and
        ' access-level gating as the button.
        If btnModifierDetailPannes.Enabled = False Then Exit Sub
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If
        'Issue no seq du premier enreg sélectionné dans le datagrid
        If NoSeqEnCoursPannes = 0 Then
            MsgBox(MLString.ml_string(2302, "Vous devez sélectionner un Pannes!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Snapshots the selected rows before the dialog opens, so a refresh with
        ' bPointeSurEnregModifie can select the same grid rows again afterwards.
        RemplirTabl_sTablSelectedRowsDetailPannes()
        gNoSeqDetailEntretienEnCours = NoSeqEnCoursDetailPannes
        gActionDetailEntretienEnCours = gModif
        ' The dialog opens only for a real line; if RefreshNoSeqDetailPannes left the sequence at
        ' 0, nothing happens.
        If gNoSeqDetailEntretienEnCours > 0 Then
            bProvModifDetailPannes = True
            Frm_DetailEntretienAjoutModif.ShowDialog()
            bProvModifDetailPannes = False
        End If
    End Sub

    Public Sub RefreshDatagridDetailPannes(ByVal NoPannes As Integer,
                                            Optional ByVal bPointeSurEnregModifie As Boolean = False,
                                            Optional ByVal bPointeSurDernierEnreg As Boolean = False,
                                            Optional ByVal bPointeSurPremierEnreg As Boolean = False,
                                            Optional ByVal bMiseEnFormeVisuelle As Boolean = False,
                                            Optional ByVal NoRowAPointer As Integer = 0,
                                            Optional ByVal NoSeqAPointer As Integer = 0)
        Dim DirTri As String = ""
        'Mémorisation tri en cours
        Dim ColTri As System.Windows.Forms.DataGridViewColumn = dgvDetailPannes.SortedColumn
        Dim DirTriEnCours As System.Windows.Forms.SortOrder = dgvDetailPannes.SortOrder
        ' The direction becomes "1" for ascending or "2" for descending; an unsorted grid leaves
        ' DirTri empty, so no sort is reapplied later.
        Select Case DirTriEnCours
            Case SortOrder.Ascending
                DirTri = "1"
            Case SortOrder.Descending
                DirTri = "2"
        End Select

        Dim Tbl As New System.Data.DataTable
        ' The query lists only lines with deLieAUnePanne = 1 for this breakdown. TypeFrais turns
        ' deTypeFrais into a label, and DescrFrais shows the part for types 1 and 4, the
        ' technician for type 2, and deDescrAutres otherwise. CoutTot is computed per row, for
        ' example quantity 2.5 at unit cost 40 gives 100.
        FillDataGrid(Tbl, MLString.ml_string(2439, "SELECT (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' WHEN deTypeFrais = 3 THEN 'Autres' WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") & _
                " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 2 THEN coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom ELSE deDescrAutres END) AS DescrFrais, deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, deNoSeq FROM DetailEntretiens LEFT JOIN Conducteurs ON coNoSeq = deNoTechnicien LEFT JOIN Pieces ON deNoPiece = piNoSeq  WHERE deLieAUnePanne = 1 AND deNoEntretien = " & NoPannes.ToString())

        With dgvDetailPannes
            .DataSource = Tbl
            Dim I As Integer
            If Not ColTri Is Nothing Then
                For I = 0 To .ColumnCount - 1
                    ' The saved column belongs to the old binding, so the column with the same
                    ' name is looked up among the new columns before sorting on it.
                    If .Columns(I).Name = ColTri.Name Then
                        ColTri = .Columns(I)
                        Exit For
                    End If
                Next
                If DirTri = "1" Then
                    .Sort(ColTri, ComponentModel.ListSortDirection.Ascending)
                ElseIf DirTri = "2" Then
                    .Sort(ColTri, ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Headers, formats, widths and the renaming of column 5 happen only when
            ' MiseEnFormeAAppliquer returns True. Code that reads cells by "NoSeq" relies on that
            ' renaming having taken place at least once.
            If MiseEnFormeAAppliquer(dgvDetailPannes, bMiseEnFormeVisuelle) Then

                .Columns(0).HeaderText = MLString.ml_string(1570, "Type de dépense")
                .Columns(1).HeaderText = MLString.ml_string(1528, "Description")
                .Columns(2).HeaderText = MLString.ml_string(2011, "Qté.")
                ' Quantity uses "n2", two decimals; unit cost and total use "c", the current
                ' culture's currency format.
                .Columns(2).DefaultCellStyle.Format = "n2"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderText = MLString.ml_string(2012, "Coût un.")
                .Columns(3).DefaultCellStyle.Format = "c"
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderText = MLString.ml_string(1784, "Coût total")
                .Columns(4).DefaultCellStyle.Format = "c"
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' Each visible column's Tag holds its SQL field name from the query above.
                .Columns(0).Tag = "TypeFrais"
                .Columns(1).Tag = "DescrFrais"
                .Columns(2).Tag = "deQte"
                .Columns(3).Tag = "deCoutUn"
                .Columns(4).Tag = "CoutTot"

                ' Widths come from the saved width globals, so user-sized columns are restored on
                ' each formatted refresh.
                .Columns(0).Width = g82LargColonneDetailEntretien0
                .Columns(1).Width = g83LargColonneDetailEntretien1
                .Columns(2).Width = g84LargColonneDetailEntretien2
                .Columns(3).Width = g85LargColonneDetailEntretien3
                .Columns(4).Width = g86LargColonneDetailEntretien4

                ' deNoSeq is the sixth query column; it stays hidden but keeps the record key that
                ' the selection routines read.
                .Columns(5).Visible = False
                .Columns(5).Name = "NoSeq"

            End If
            .RefreshEdit()

            'Mettre en évidence ligne(s) modifiée(s)
            If bPointeSurEnregModifie Then
                Dim Indice As Integer
                .ClearSelection()
                For Indice = 0 To NB_SelectedRowsEnCoursDetailPannes - 1
                    .Rows(sTablSelectedRowsDetailPannes(0, Indice)).Selected = True
                Next
            End If

            ' Each positioning option clears the selection first, so when several are passed the
            ' last one applied wins: last row, then first row, then row number, then sequence
            ' number.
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

            'Pointer sur la ligne ayant un no de ligne spécifié
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= (.RowCount - 1) Then
                    .Rows(NoRowAPointer).Selected = True
                Else 'Pointer sur la dernière ligne
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            'Pointer sur la ligne ayant un no de seq. spécifié
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                Dim Indice As Integer
                For Indice = 0 To .Rows.Count - 1
                    If .Rows(Indice).Cells("NoSeq").Value = NoSeqAPointer Then
                        .Rows(Indice).Selected = True
                        Exit For
                    End If
                Next
            End If


            'S'assure que la première rangée sélectionée est toujours visible.
            Try
                ' SelectedRows(0) throws when nothing is selected, such as on an empty grid; the
                ' exception is swallowed so the refresh still completes.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With
        ' Called last so the current detail sequence and the button states reflect the reloaded
        ' rows.
        RefreshNoSeqDetailPannes()
    End Sub

    'Sauvegarder la sélection
    Public Sub RemplirTabl_sTablSelectedRowsDetailPannes()
        Dim Indice As Integer
        Dim Indice2 As Integer

        'Déterminer le nombre de ligne sélectionné
        NB_SelectedRowsEnCoursDetailPannes = 0
        For Indice = 0 To dgvDetailPannes.RowCount - 1
            If dgvDetailPannes.Rows(Indice).Selected = True Then
                NB_SelectedRowsEnCoursDetailPannes = NB_SelectedRowsEnCoursDetailPannes + 1
            End If
        Next

        ' Row 0 of the array holds grid row indices and row 1 holds the record sequence number
        ' from cell 5. With no selection the upper bound is -1, which gives an empty array.
        ReDim sTablSelectedRowsDetailPannes(1, NB_SelectedRowsEnCoursDetailPannes - 1)

        Indice2 = 0
        For Indice = 0 To dgvDetailPannes.RowCount - 1
            If dgvDetailPannes.Rows(Indice).Selected = True Then
                ' For example, with rows 2 and 5 selected: (0,0)=2, (1,0)=row 2's sequence,
                ' (0,1)=5, (1,1)=row 5's sequence.
                sTablSelectedRowsDetailPannes(0, Indice2) = Indice
                sTablSelectedRowsDetailPannes(1, Indice2) = dgvDetailPannes.Rows(Indice).Cells(5).Value
                Indice2 = Indice2 + 1
            End If
        Next

    End Sub

    Private Sub btnSupprimerDetailPannes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerDetailPannes.Click
        Dim I As Integer
        Dim Reponse As String
        Dim RsAccess As OleDb.OleDbDataReader
        Dim Qte As Double
        Dim NoPiece As Integer = 0
        'Empêcher la suppression si l'usager avec le profil ne possède que le droit d'édition
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If
        'Actions si le véhicule est inactif
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Deletion works from the snapshot, so every selected line is removed, not only the
        ' current one.
        RemplirTabl_sTablSelectedRowsDetailPannes()
        If NB_SelectedRowsEnCoursDetailPannes > 0 Then
            ' The question is shown only when something is selected; with zero rows the loop below
            ' does nothing, and only the refreshes run.
            Reponse = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case Reponse
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If
        For I = 0 To NB_SelectedRowsEnCoursDetailPannes - 1
            RsAccess = Nothing
            ' Each line's quantity and part number are read before it is deleted, because the
            ' DELETE removes the data needed to restore the stock.
            LectureFBReader(RsAccess, "SELECT deQte, deNoPiece FROM DetailEntretiens WHERE deLieAUnePanne = 1 AND deNoSeq = " & sTablSelectedRowsDetailPannes(1, I), Nothing)
            RsAccess.Read()
            Qte = RsAccess.Item("deQte")
            NoPiece = RsAccess.Item("deNoPiece")
            RsAccess.Close()
            ' When the line refers to a part, its quantity is added back to piQteEnMain. The
            ' invariant culture keeps a dot as the decimal separator in the SQL, so 1,5 under a
            ' French culture is written as 1.5.
            If NoPiece > 0 Then
                ExecuteQuery("UPDATE Pieces SET piQteEnMain = piQteEnMain + " & Qte.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE piNoSeq = " & NoPiece.ToString)
            End If
            ExecuteQuery("DELETE FROM DetailEntretiens WHERE deLieAUnePanne = 1 AND deNoSeq = " & sTablSelectedRowsDetailPannes(1, I))
        Next
        ' The detail grid is reloaded with the first row selected. The breakdown grid is then
        ' refreshed and pointed at the same breakdown so that its total reflects the removed
        ' costs.
        RefreshDatagridDetailPannes(NoSeqEnCoursPannes, False, False, True, False, 0, 0)
        'Mise à jour datagrid Pannes pour afficher le nouveau coût total
        RefreshDatagridPannes(NoSeqEnCours, False, False, False, False, 0, NoSeqEnCoursPannes)
        RefreshNoSeqDetailPannes()
    End Sub

#End Region
#End Region

#Region "Détail Work Orders"
    'Mémorisation des largeurs de colonnes
    Private Sub dgvDetailWorkOrders_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvDetailWorkOrders.ColumnWidthChanged
        ' Maps each column index to its width global and to its slot in gTablFichier (561 to 565).
        ' Other indices change nothing in the array, but the file is still rewritten.
        Select Case e.Column.Index
            Case 0
                g561LargColonneDetailWorkOrders0 = e.Column.Width
                gTablFichier(561) = g561LargColonneDetailWorkOrders0.ToString
            Case 1
                g562LargColonneDetailWorkOrders1 = e.Column.Width
                gTablFichier(562) = g562LargColonneDetailWorkOrders1.ToString
            Case 2
                g563LargColonneDetailWorkOrders2 = e.Column.Width
                gTablFichier(563) = g563LargColonneDetailWorkOrders2.ToString
            Case 3
                g564LargColonneDetailWorkOrders3 = e.Column.Width
                gTablFichier(564) = g564LargColonneDetailWorkOrders3.ToString
            Case 4
                g565LargColonneDetailWorkOrders4 = e.Column.Width
                gTablFichier(565) = g565LargColonneDetailWorkOrders4.ToString
        End Select
        ' The whole configuration array is written on every width change, so a drag that fires
        ' many events rewrites the file many times.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
#End Region

#Region "Work Orders"
#Region "Sub/Function - Work Orders"

    'Indice ligne
    'Liste des index de lignes sélectionnées sur le datagrid

#End Region

    Public Sub ModifierWorkOrders()
        ' Uses the same gating as ModifierDetailPannes: disabled button, edit-restricted access
        ' level, no current work order, then an inactive vehicle.
        If btnModifierWorkOrders.Enabled = False Then Exit Sub
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If
        'Issue no seq du premier enreg sélectionné dans le datagrid
        If NoSeqEnCoursWorkOrders = 0 Then
            MsgBox(MLString.ml_string(2977, "Vous devez sélectionner un ordre de travail!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Snapshots the selection before the dialog opens so a later refresh can select the same
        ' rows again.
        RemplirTabl_sTablSelectedRowsWorkOrders()
        gNoSeqWorkOrdersEnCours = NoSeqEnCoursWorkOrders
        gActionWorkOrdersEnCours = gModif
        If gNoSeqWorkOrdersEnCours > 0 Then
            ' bProvFrm_Main stays True only for as long as the modal dialog is open.
            bProvFrm_Main = True
            'Envoyer le véhicule en cours vers la feuille pour affichage
            Frm_WorkOrdersAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_WorkOrdersAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If
    End Sub

#Region "dgvWorkOrders - Mouse/Key"

    Private Sub DataGridViewWorkOrders_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkOrders.CellDoubleClick
        gChampsAModifier = dgvWorkOrders.Columns(e.ColumnIndex).Name
        ModifierWorkOrders()
    End Sub
    Private Sub DataGridViewWorkOrders_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvWorkOrders.CellMouseUp
        ' The order matters: the current work order must be read first, because the detail grid is
        ' reloaded for NoSeqEnCoursWorkOrders with formatting requested, and only then can its own
        ' current line be read.
        RefreshNoSeqWorkOrders()
        'Rafraîchir contenu dataGrid des détails
        RefreshDatagridDetailWorkOrders(NoSeqEnCoursWorkOrders, False, False, False, True, 0, 0)
        RefreshNoSeqDetailWorkOrders()
    End Sub
    Private Sub dgvWorkOrders_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvWorkOrders.ColumnWidthChanged
        ' Same scheme as the detail grid, using slots 550 to 560 for the eleven work order
        ' columns.
        Select Case e.Column.Index
            Case 0
                g550LargColonneWorkOrders0 = e.Column.Width
                gTablFichier(550) = g550LargColonneWorkOrders0.ToString
            Case 1
                g551LargColonneWorkOrders1 = e.Column.Width
                gTablFichier(551) = g551LargColonneWorkOrders1.ToString
            Case 2
                g552LargColonneWorkOrders2 = e.Column.Width
                gTablFichier(552) = g552LargColonneWorkOrders2.ToString
            Case 3
                g553LargColonneWorkOrders3 = e.Column.Width
                gTablFichier(553) = g553LargColonneWorkOrders3.ToString
            Case 4
                g554LargColonneWorkOrders4 = e.Column.Width
                gTablFichier(554) = g554LargColonneWorkOrders4.ToString
            Case 5
                g555LargColonneWorkOrders5 = e.Column.Width
                gTablFichier(555) = g555LargColonneWorkOrders5.ToString
            Case 6
                g556LargColonneWorkOrders6 = e.Column.Width
                gTablFichier(556) = g556LargColonneWorkOrders6.ToString
            Case 7
                g557LargColonneWorkOrders7 = e.Column.Width
                gTablFichier(557) = g557LargColonneWorkOrders7.ToString
            Case 8
                g558LargColonneWorkOrders8 = e.Column.Width
                gTablFichier(558) = g558LargColonneWorkOrders8.ToString
            Case 9
                g559LargColonneWorkOrders9 = e.Column.Width
                gTablFichier(559) = g559LargColonneWorkOrders9.ToString
            Case 10
                g560LargColonneWorkOrders10 = e.Column.Width
                gTablFichier(560) = g560LargColonneWorkOrders10.ToString

        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
    Private Sub DataGridViewWorkOrders_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvWorkOrders.KeyUp
        ' The keyboard handler repeats the mouse-up sequence so that arrow-key navigation also
        ' reloads the details.
        RefreshNoSeqWorkOrders()
        'Rafraîchir contenu dataGrid des détails
        RefreshDatagridDetailWorkOrders(NoSeqEnCoursWorkOrders, False, False, False, True, 0, 0) 'Ajout juin 09
        RefreshNoSeqDetailWorkOrders()
    End Sub

#End Region

    Public Sub RefreshNoSeqWorkOrders()

        If dgvWorkOrders.Rows.Count > 0 And dgvWorkOrders.SelectedRows.Count = 0 Then
            dgvWorkOrders.Rows(0).Selected = True
        End If

        'Issue no seq du premier enreg sélectionné dans le datagrid
        If dgvWorkOrders.SelectedRows.Count > 0 Then
            NoSeqEnCoursWorkOrders = dgvWorkOrders.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursWorkOrders = 0
        End If
        ' No current work order disables all four actions, including adding detail lines and
        ' converting to a completed maintenance.
        If NoSeqEnCoursWorkOrders = 0 Then
            btnSupprimerWorkOrders.Enabled = False
            btnModifierWorkOrders.Enabled = False
            btnAjouterDetailWorkOrders.Enabled = False
            btnConvertEntretienEffectue.Enabled = False
        Else
            ' The buttons are enabled only when gNA_CONFIG_WorkOrders is 3. Conversion also needs
            ' the selected row's woEtat cell to equal 3; otherwise it is disabled.
            If gNA_CONFIG_WorkOrders = 3 Then
                btnSupprimerWorkOrders.Enabled = True
                btnModifierWorkOrders.Enabled = True
                btnAjouterDetailWorkOrders.Enabled = True

                If dgvWorkOrders.SelectedRows(0).Cells("woEtat").Value = 3 Then
                    btnConvertEntretienEffectue.Enabled = True
                Else
                    btnConvertEntretienEffectue.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub btnAjouterWorkOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterWorkOrders.Click
        AjouterWorkOrders()
    End Sub

    Private Sub btnModifierWorkOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierWorkOrders.Click
        ModifierWorkOrders()
    End Sub

    Private Sub btnSupprimerWorkOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerWorkOrders.Click
        Dim I As Integer
        Dim Reponse As String

        'Empêcher la suppression si l'usager avec le profil ne possède que le droit d'édition
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Work orders to delete come from the selection snapshot, by sequence number in row 1 of
        ' the array.
        RemplirTabl_sTablSelectedRowsWorkOrders()
        If NB_SelectedRowsEnCoursWorkOrders > 0 Then
            Reponse = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case Reponse
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If

        For I = 0 To NB_SelectedRowsEnCoursWorkOrders - 1
            ' Each work order is deleted and then its matching odometer reading is removed through
            ' UpdateAjoutReleveOdo, using mode 3, tag "WO" and the current vehicle.
            ExecuteQuery("DELETE FROM WorkOrders WHERE woNoSeq = " & sTablSelectedRowsWorkOrders(1, I))
            'Suppresion du relevé d'odomètre correspondant
            UpdateAjoutReleveOdo(3, "WO", sTablSelectedRowsWorkOrders(1, I), Nothing, Nothing, NoSeqEnCours)
        Next
        'Mettre à jour le datagrid Work Orders
        RefreshDatagridWorkOrders(NoSeqEnCours, False, False, True, False, 0, 0)
        ' After the grid reload, the current work order and its detail number are recomputed, and
        ' the vehicle's alerts are then recalculated through UpdateAlertes.
        RefreshNoSeqWorkOrders()

        RefreshNoSeqDetailWorkOrders()

        UpdateAlertes(NoSeqEnCours, 0L, True, True, False)

    End Sub

    Public Sub AjouterWorkOrders()
        ' A work order can only be added for a selected vehicle; NoSeqEnCours is the vehicle
        ' sequence, and 0 means none is selected.
        If NoSeqEnCours = 0 Then
            MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Sequence 0 with gAjout puts the shared work order dialog in creation mode.
        gNoSeqWorkOrdersEnCours = 0
        gActionWorkOrdersEnCours = gAjout
        bProvFrm_Main = True
        'Envoyer le véhicule en cours vers la feuille pour affichage
        Frm_WorkOrdersAjoutModif.NoVehiculeEnCours = NoSeqEnCours
        Frm_WorkOrdersAjoutModif.ShowDialog()
        bProvFrm_Main = False
    End Sub
#End Region

End Class
