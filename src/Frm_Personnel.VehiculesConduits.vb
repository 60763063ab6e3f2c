' Shows and edits the vehicles driven by the employee selected in the personnel form.
' RefreshDatagridVehiculesConduits loads one driver's rows from VehiculesConduits joined to
' Vehicules, keeps the user's current sort, applies the saved column widths and visibility, and
' then picks rows according to its flags. Each change of selection goes through
' RefreshNoSeqVehiculesConduits, which stores the current vcNoSeq and enables or disables the edit
' and delete buttons. Delete and modify first copy the selected rows into
' sTablSelectedRowsVehiculesConduits, and a later refresh can reselect rows from that copy. Column
' widths are saved to config.cfg through gTablFichier, and the menu and radio handlers reopen
' column dialogs or rerun printing.
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports iGrid = TenTec.Windows.iGridLib.iGrid
Imports DevExpress.XtraCharts
Imports System.Math
Partial Public Class Frm_Personnel
    Inherits System.Windows.Forms.Form

#Region "GLOBAL_VARIABLES"

#Region "variables_Vehicules_Conduits"
#End Region

#Region "variables_personnel"
#End Region

#End Region

#Region "SUB_VEHICLES_USERS"

    Private Sub btnSupprimerVehiculesConduits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerVehiculesConduits.Click
        ' The access-level check comes before the inactive-employee check, so a user without
        ' delete rights sees only the access message.
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        ' Inactive employees can't have their entries deleted.
        If DataGridView1.SelectedRows.Count > 0 AndAlso DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            ' The inactive flag is read from the employee grid DataGridView1, not from the
            ' vehicles grid, and a value of 1 blocks the delete.
            MsgBox(ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Copies the selection: row indices go into slot 0, vcNoSeq keys into slot 1, and the
        ' count into NB_SelectedRowsEnCoursVehiculesConduits.
        Me.RemplirTabl_sTablSelectedRowsVehiculesConduits()

        Dim N As Integer

        ' With zero selected rows no confirmation is asked, and the delete loop below runs no
        ' iterations.
        If NB_SelectedRowsEnCoursVehiculesConduits > 0 Then
            ' The MsgBoxResult is turned into its name, so the cases compare strings such as "No"
            ' rather than enum values.
            Dim response As String = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()

            Select Case response
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        For N = 0 To NB_SelectedRowsEnCoursVehiculesConduits - 1
            ' Sends one DELETE per selected row, keyed by the vcNoSeq copied above, so the grid's
            ' later reordering cannot change which records go.
            ExecuteQuery("DELETE FROM VehiculesConduits WHERE vcNoSeq = " & sTablSelectedRowsVehiculesConduits(1, N))
        Next

        ' Reloads the current employee's rows and selects the first one, since the deleted rows
        ' can no longer be reselected.
        RefreshDatagridVehiculesConduits(NoSeqEnCours, False, False, True)
        RefreshNoSeqVehiculesConduits()

    End Sub

    ''' <summary>
    ''' Selects row 0 when rows exist but none is selected, then stores that row's key. The buttons
    ''' are enabled only for access level 3 outside selection mode. Otherwise they keep their
    ''' earlier state, and with no rows both are disabled and the key becomes 0.
    ''' </summary>
    Public Sub RefreshNoSeqVehiculesConduits()
        If dgvVehiculesConduits.Rows.Count > 0 And dgvVehiculesConduits.SelectedRows.Count = 0 Then dgvVehiculesConduits.Rows(0).Selected = True
        If dgvVehiculesConduits.SelectedRows.Count > 0 Then
            NoSeqEnCoursVehiculesConduits = CInt(dgvVehiculesConduits.SelectedRows(0).Cells("vcNoSeq").Value)
            If gNA_EMPL_VehiculesConduits = 3 And bAsFenetreSelection = False Then
                btnSupprimerVehiculesConduits.Enabled = True
                btnModifierVehiculesConduits.Enabled = True
            End If
        Else
            NoSeqEnCoursVehiculesConduits = 0
            btnSupprimerVehiculesConduits.Enabled = False
            btnModifierVehiculesConduits.Enabled = False
        End If
    End Sub

    Private Sub dgvVehiculesConduits_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVehiculesConduits.CellDoubleClick
        ' The name of the double-clicked column is stored in gChampsAModifier before the edit form
        ' opens, for example "vcNote" for the note column.
        gChampsAModifier = dgvVehiculesConduits.Columns(e.ColumnIndex).Name
        ModifierVehiculesConduits()
    End Sub

    Private Sub dgvVehiculesConduits_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvVehiculesConduits.CellMouseUp
        ' Mouse and key releases both resync the current key after the user changes the selection.
        RefreshNoSeqVehiculesConduits()
    End Sub

    Private Sub dgvVehiculesConduits_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvVehiculesConduits.KeyUp
        RefreshNoSeqVehiculesConduits()
    End Sub

    Private Sub dgvVehiculesConduits_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvVehiculesConduits.DataBindingComplete
        UpdDGVEtatVehiculesConduits()
    End Sub

    Public Sub UpdDGVEtatVehiculesConduits()

    End Sub

    Private Sub dgvVehiculesConduits_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvVehiculesConduits.ColumnWidthChanged
        ' Only the first four columns map to settings slots 250 to 253. For example, widening
        ' column 2 to 120 stores "120" in gTablFichier(252). The whole settings array is rewritten
        ' to config.cfg on every width change, including changes to other columns.
        Select Case e.Column.Index
            Case 0
                g250LargColonneVehiculesConduitsPersonnel0 = e.Column.Width
                gTablFichier(250) = g250LargColonneVehiculesConduitsPersonnel0.ToString()
            Case 1
                g251LargColonneVehiculesConduitsPersonnel1 = e.Column.Width
                gTablFichier(251) = g251LargColonneVehiculesConduitsPersonnel1.ToString()
            Case 2
                g252LargColonneVehiculesConduitsPersonnel2 = e.Column.Width
                gTablFichier(252) = g252LargColonneVehiculesConduitsPersonnel2.ToString()
            Case 3
                g253LargColonneVehiculesConduitsPersonnel3 = e.Column.Width
                gTablFichier(253) = g253LargColonneVehiculesConduitsPersonnel3.ToString()
        End Select
        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager" + "\config.cfg", gTablFichier)
    End Sub

    Public Sub RefreshDatagridVehiculesConduits(ByVal NoConducteur As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional NoRowAPointer As Integer = 0, Optional NoSeqAPointer As Integer = 0)
        ' Key column name, used both to rename column 4 and to find rows by key.
        Dim IndiceColonneTriee As String = "vcNoSeq"
        Dim sensTri As String = ""
        Dim selectedColumn As DataGridViewColumn
        Dim ordreTri As SortOrder
        ' The sort column and direction are read before the data source is replaced, because
        ' rebinding drops the sort. sensTri is "1" for ascending, "2" for descending and empty
        ' when the grid is unsorted.
        selectedColumn = dgvVehiculesConduits.SortedColumn
        ordreTri = dgvVehiculesConduits.SortOrder
        If ordreTri = SortOrder.Ascending Then
            sensTri = "1"
        ElseIf ordreTri = SortOrder.Descending Then
            sensTri = "2"
        End If

        Dim dat As New DataTable
        ' The vehicle label joins number, maker, model and year with "||", and each date and time
        ' pair is cast to one TIMESTAMP. Under standard SQL, a missing joined vehicle or any NULL
        ' part makes the whole label NULL. Rows come newest start first.
        FillDataGrid(dat, "SELECT  (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule, CAST(CAST(vcDateDebut AS DATE) || ' ' || vcHreDebut AS TIMESTAMP),  CAST(CAST(vcDateFin AS DATE) || ' ' || vcHreFin AS TIMESTAMP), vcNote, vcNoSeq FROM VehiculesConduits LEFT JOIN Vehicules ON vcNoVehicule = veNoSeq WHERE vcNoConducteur = " & NoConducteur.ToString & " ORDER BY vcDateDebut DESC")
        With dgvVehiculesConduits
            .DataSource = dat

            ' Finds the column with the same name in the new column set, so the sort can be
            ' applied to a column that belongs to the rebuilt grid.
            If Not selectedColumn Is Nothing Then
                Dim I As Integer
                For I = 0 To .ColumnCount - 1 'vérifie si la colonne selectionnée n'a pas disparu lors du refresh
                    If .Columns(I).Name = selectedColumn.Name Then
                        selectedColumn = .Columns(I)
                        Exit For
                    End If
                Next

                If sensTri = "1" Then
                    .Sort(selectedColumn, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sensTri = "2" Then
                    .Sort(selectedColumn, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If


            ' Headers, formats, widths and visibility are applied only when MiseEnFormeAAppliquer
            ' returns True for this grid and flag.
            If MiseEnFormeAAppliquer(dgvVehiculesConduits, bMiseEnFormeVisuelle) Then
                ' Translate the columns
                .Columns(0).HeaderText = ml_string(1718, "Véhicule")
                .Columns(1).HeaderText = ml_string(1744, "Début")
                .Columns(2).HeaderText = ml_string(1743, "Fin")
                .Columns(3).HeaderText = ml_string(1609, "Note")

                'alignement et mise en forme de la DataGridView
                .Columns(1).DefaultCellStyle.Format = "g"
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(2).DefaultCellStyle.Format = "g"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                'cache la clé primaire
                .Columns(4).Visible = False
                ' Renaming column 4 keeps Cells("vcNoSeq") working in the selection and key
                ' lookups.
                .Columns(4).Name = IndiceColonneTriee

                'largeur de colonnes 
                .Columns(0).Width = g250LargColonneVehiculesConduitsPersonnel0
                ' Setting Width here raises ColumnWidthChanged, which writes the same values back
                ' to config.cfg.
                .Columns(1).Width = g251LargColonneVehiculesConduitsPersonnel1
                .Columns(2).Width = g252LargColonneVehiculesConduitsPersonnel2
                .Columns(3).Width = g253LargColonneVehiculesConduitsPersonnel3

                'affichage des colonnes
                If g246ColonneVehiculesConduitsPersonnel0 = 0 Then
                    ' Visibility settings 246 to 249 hide a column when they equal 0 and show it
                    ' for any other value.
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If

                If g247ColonneVehiculesConduitsPersonnel1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If

                If g248ColonneVehiculesConduitsPersonnel2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If

                If g249ColonneVehiculesConduitsPersonnel3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If

            End If

            .RefreshEdit()

            Dim N As Integer

            ' The selection modes run in this order, and each one clears the previous selection,
            ' so a later flag overrides an earlier one.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                For N = 0 To NB_SelectedRowsEnCoursVehiculesConduits - 1
                    ' Reselects rows by their old row index, not by key, and skips any index
                    ' beyond the new row count.
                    If CInt(sTablSelectedRowsVehiculesConduits(0, N)) < .Rows.Count Then .Rows(sTablSelectedRowsVehiculesConduits(0, N)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If

            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' A value of 0 is ignored here, so row 0 is reached through bPointeSurPremierEnreg
            ' instead. An index past the end selects the last row, for example 10 with 4 rows
            ' selects row 3.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For N = 0 To .Rows.Count - 1
                    ' Selects the row whose hidden key equals NoSeqAPointer. If no key matches,
                    ' the grid is left with no selection.
                    If CInt(.Rows(N).Cells(IndiceColonneTriee).Value) = NoSeqAPointer Then
                        .Rows(N).Selected = True
                        Exit For
                    End If
                Next
            End If

            Try
                ' Scrolls to the first selected row. With no selection SelectedRows(0) throws, and
                ' the empty Catch leaves the scroll position unchanged.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch err As Exception

            End Try

        End With

        ' Syncs the stored key and the buttons with whatever selection the steps above produced.
        RefreshNoSeqVehiculesConduits()

    End Sub

    ''' <summary>
    ''' Works in two passes: the first counts the selected rows, the second fills the array. With
    ''' zero selected rows the ReDim gives a second dimension of length zero.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsVehiculesConduits()
        Dim I As Integer
        NB_SelectedRowsEnCoursVehiculesConduits = 0

        For I = 0 To dgvVehiculesConduits.RowCount - 1
            If dgvVehiculesConduits.Rows(I).Selected Then NB_SelectedRowsEnCoursVehiculesConduits += 1
        Next

        ReDim sTablSelectedRowsVehiculesConduits(1, NB_SelectedRowsEnCoursVehiculesConduits - 1)

        Dim compt As Integer = 0

        For I = 0 To dgvVehiculesConduits.RowCount - 1
            If dgvVehiculesConduits.Rows(I).Selected Then
                sTablSelectedRowsVehiculesConduits(0, compt) = I
                If dgvVehiculesConduits.Rows(I).Cells("vcNoSeq").Value Is DBNull.Value Then 'évite un plantage danns les cas où le dgv est vide
                    ' A DBNull key is stored as 0, so later code sees a number instead of failing
                    ' on the cast.
                    sTablSelectedRowsVehiculesConduits(1, compt) = 0
                Else
                    sTablSelectedRowsVehiculesConduits(1, compt) = CInt(dgvVehiculesConduits.Rows(I).Cells("vcNoSeq").Value)
                End If
                compt += 1
            End If
        Next
    End Sub

    Public Sub ModifierVehiculesConduits()
        ' Because of this check, a double-click on a row does nothing while the modify button is
        ' disabled.
        If btnModifierVehiculesConduits.Enabled = False Then Exit Sub
        If NoSeqEnCoursVehiculesConduits = 0 Then
            MsgBox(ml_string(2304, "Vous devez sélectionner un enregistrement!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        ' Expects a selected row in DataGridView1, the employee whose vehicles are shown.
        If DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            MsgBox(ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        Me.RemplirTabl_sTablSelectedRowsVehiculesConduits()

        ' The record key and the modify mode are handed to the dialog through globals, which must
        ' be set before ShowDialog.
        gNoSeqVehiculesConduitsEnCours = NoSeqEnCoursVehiculesConduits
        gActionVehiculesConduitsEnCours = gModif
        If gNoSeqVehiculesConduitsEnCours > 0 Then
            ' bProvFrm_Personnel is True only while the modal dialog is open.
            bProvFrm_Personnel = True
            ' The driver number given to the dialog is the current employee key NoSeqEnCours.
            Frm_VehiculesConduitsAjoutModif.NoConducteurEnCours = NoSeqEnCours
            Frm_VehiculesConduitsAjoutModif.ShowDialog()
            bProvFrm_Personnel = False
        End If

    End Sub

    Private Sub btnModifierVehiculesConduits_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModifierVehiculesConduits.Click
        ModifierVehiculesConduits()
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' After the column dialog closes, the grid is reloaded with visual formatting on so the
        ' new settings apply, and the previous rows are reselected by index.
        Frm_GestionColonnesVehiculesConduitsPersonnel.ShowDialog()
        RefreshDatagridVehiculesConduits(NoSeqEnCours, True, False, False, True)
        RefreshNoSeqVehiculesConduits()
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Frm_GestionColonnesAccidentsPersonnel.ShowDialog()
        ' Follows the same reload pattern for the accidents grid.
        RefreshDatagridAccidents(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqAccidents()
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Frm_GestionColonnesFichiersConducteurs.ShowDialog()
        ' Follows the same reload pattern for the driver files grid.
        RefreshDatagridFichiersConducteurs(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqFichiersConducteurs()

    End Sub

#End Region

#Region "SUB_GENERAL"

    Private Sub AffichercacherDesColonnesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AffichercacherDesColonnesToolStripMenuItem.Click
        Dim NoSeqAPointer As Integer = 0
        ' The current employee key is saved before the dialog so RefreshGrid can reselect that
        ' employee afterwards.
        NoSeqAPointer = NoSeqEnCours
        Frm_GestionColonnesPersonnel.ShowDialog()
        RefreshGrid(True, False, False, False, 0, NoSeqAPointer)

    End Sub


    Private Sub RadBtnPer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadBtnPerTous.CheckedChanged, RadBtnPerPeriode.CheckedChanged, RadBtnPerAnnee.CheckedChanged, RadBtnPerMois.CheckedChanged
        ' Events raised while the form is still loading are ignored. Switching options raises
        ' CheckedChanged on both the old and the new button, so this runs twice per switch.
        If bFormLoadFini = False Then Exit Sub
        RefreshGroupBoxPeriode()
        LanceImpression(False, True)
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ' The Show button calls LanceImpression with its flags reversed compared with the period
        ' handler above.
        LanceImpression(True, False)
    End Sub


#End Region

End Class
