' Drives three grids on the main form that show the records of the selected vehicle: accidents,
' driver assignments (VehiculesConduits) and attached files (FichiersVehicules). Each Refresh
' routine rebinds its grid from a query filtered by vehicle number. It then restores the user's
' sort, applies localized headers, saved widths and visibility flags, reselects rows, and finally
' calls the matching RefreshNoSeq routine, which records the current record's sequence number and
' enables or disables the edit buttons. Before an edit or delete, a RemplirTabl routine copies the
' selection into a two-slot array of grid row index and sequence number, which the delete loops
' and the post-edit reselection both read. Add and modify routines hand the work to modal forms
' through globals that are set just before ShowDialog: record number, action code and
' bProvFrm_Main.
Imports System.ComponentModel
Imports TenTec.Windows.iGridLib
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraPrinting

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    '********************************************
    '************* Section Accidents ************
    '********************************************    
    'Rafraichissement du DatagridAccidents
    Public Sub RefreshDatagridAccidents(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        'Préparation du tri
        Dim acNoSeq As String = "acNoSeq"
        ' The sort column and direction are read before the grid is rebound, because assigning a
        ' new DataSource discards them; they are reapplied once the new table is in place.
        Dim ColumnAsorter As DataGridViewColumn
        Dim iRow As Integer
        Dim sDirection As String = ""
        ColumnAsorter = dgvAccidents.SortedColumn
        ' sDirection stays empty when the grid is unsorted, and then no Sort call is made after
        ' rebinding, so rows keep the query's newest-date-first order.
        Select Case dgvAccidents.SortOrder
            Case SortOrder.Ascending
                sDirection = "1"
            Case SortOrder.Descending
                sDirection = "2"
        End Select

        Dim oDtAccidents As DataTable = New DataTable
        ' The order of the result columns matters: acDate, driver label, acRef1, acNote and
        ' acNoSeq become grid columns 0 to 4, which the formatting block addresses by index. The
        ' LEFT JOIN keeps accidents with no matching driver, and the label is built as number -
        ' NAME, first name.
        FillDataGrid(oDtAccidents, _
        "SELECT acDate, " & _
        " (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomConduteur, " & _
        "acRef1, acNote, acNoSeq " & _
        "FROM Accidents " & _
        "LEFT JOIN Conducteurs ON acNoConducteur = coNoSeq " & _
        "WHERE acNoVehicule = " & NoVehicule.ToString & _
        " ORDER BY acDate DESC")

        With dgvAccidents

            ' Rebinding replaces every row, so the previous selection is lost; the selection steps
            ' further down rebuild it.
            .DataSource = oDtAccidents
            
            'Mise en place des tris sur colonnes, si besoin est
            If Not ColumnAsorter Is Nothing Then
                'Boucle en vue de retrouver la colonne visible originale....car elle a pu être masquée depuis.
                For iLoop As Integer = 0 To .ColumnCount - 1
                    ' The match is made by Name so that the Sort call uses the column object
                    ' currently held by the grid.
                    If .Columns(iLoop).Name = ColumnAsorter.Name Then
                        ColumnAsorter = .Columns(iLoop)
                        Exit For
                    End If
                Next
                If sDirection = "1" Then
                    .Sort(ColumnAsorter, ListSortDirection.Ascending)
                ElseIf sDirection = "2" Then
                    .Sort(ColumnAsorter, ListSortDirection.Descending)
                End If
            End If

            ' Headers, formats, widths and visibility are set only when MiseEnFormeAAppliquer
            ' returns True for this grid and the bMiseEnFormeVisuelle flag.
            If MiseEnFormeAAppliquer(dgvAccidents, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1617, "Date")
                .Columns(1).HeaderText = ml_string(1399, "Conducteur")
                .Columns(2).HeaderText = ml_string(1612, "# Référence")
                .Columns(3).HeaderText = ml_string(1609, "Note")
                ' Format "d" shows the short date form of the current culture; the date column and
                ' its header are right-aligned.
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Column 4 holds acNoSeq. It is hidden and given that exact name because the
                ' NoSeqAPointer search and RemplirTabl_sTablSelectedRowsAccidents look the cell up
                ' by that name.
                .Columns(4).Visible = False
                .Columns(4).Name = acNoSeq
                ' Widths come from the saved preference globals g190 to g193.
                .Columns(0).Width = g190LargColonneAccidents0
                .Columns(1).Width = g191LargColonneAccidents1
                .Columns(2).Width = g192LargColonneAccidents2
                .Columns(3).Width = g193LargColonneAccidents3

                'Masquage des colonnes selon les préférences de l'utilisateur
                If g194ColonneAccidents0 = 0 Then
                    ' A flag of 0 hides the column and any other value shows it, so a column
                    ' hidden earlier becomes visible again once its flag changes.
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g195ColonneAccidents1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g196ColonneAccidents2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g197ColonneAccidents3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If

            End If

            ' RefreshEdit reloads the current cell's value from the new data source, dropping any
            ' pending edit, before rows are reselected.
            .RefreshEdit()

            ' The selection options run in this order, and each one that fires clears the
            ' selection first. When several are passed, the last one that fires wins:
            ' NoSeqAPointer overrides NoRowAPointer, which overrides first row, last row and the
            ' saved selection.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                'Resélection des items qui étaient sélectionnés (si on est en modification d'enregistrement)
                For iRow = 0 To NB_SelectedRowsEnCoursAccidents - 1
                    ' Rows saved by RemplirTabl_sTablSelectedRowsAccidents are reselected by
                    ' position, not by sequence number. An index at or past the new row count, for
                    ' example 5 once the grid holds 5 rows, is skipped instead of raising an
                    ' error.
                    If CInt(sTablSelectedRowsAccidents(0, iRow)) < .Rows.Count Then .Rows(sTablSelectedRowsAccidents(0, iRow)).Selected = True
                Next
            End If

            ' With the default newest-first order, the last row is the earliest accident; after a
            ' user sort, it is whichever row ends up last.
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

            ' A NoRowAPointer of 0 means the option is not requested, so row 0 cannot be targeted
            ' this way; bPointeSurPremierEnreg covers that case. An index past the end is clamped:
            ' asking for row 10 in a 4-row grid selects row 3.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Selects only the first row whose hidden acNoSeq equals NoSeqAPointer; if no row
            ' matches, the grid is left with nothing selected.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For iRow = 0 To .Rows.Count - 1
                    If CInt(.Rows(iRow).Cells(acNoSeq).Value) = NoSeqAPointer Then
                        .Rows(iRow).Selected = True
                        Exit For
                    End If
                Next
            End If

            'Descente automatique du scrollbar si besoin
            Try
                ' When nothing is selected, SelectedRows(0) throws and the empty Catch lets the
                ' refresh go on without scrolling; otherwise the first selected row becomes the
                ' top visible row.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
            
        End With

        'Rafraichissement du N° de séquence enregistré
        RefreshNoSeqAccidents()

    End Sub

    'Remplissage de sTabSelectedRows à partir de dgvAccidents
    Public Sub RemplirTabl_sTablSelectedRowsAccidents()
        Dim iRow As Integer
        ' Two passes over the rows: the first counts the selected rows to size the array, and the
        ' second fills it.
        NB_SelectedRowsEnCoursAccidents = 0

        'Recompte du nb d'items sélectionnés
        For iRow = 0 To dgvAccidents.RowCount - 1
            If dgvAccidents.Rows(iRow).Selected Then
                NB_SelectedRowsEnCoursAccidents += 1
            End If
        Next
        ' The first dimension has two slots: 0 holds the grid row index and 1 holds acNoSeq. For
        ' example, rows 1 and 3 selected with sequence numbers 42 and 57 give (0,0)=1, (1,0)=42,
        ' (0,1)=3, (1,1)=57. With no selected row the upper bound is -1, so the loops that read
        ' the array run zero times.
        ReDim sTablSelectedRowsAccidents(1, NB_SelectedRowsEnCoursAccidents - 1)

        'Remplissage du tableau sTablSelectedRows
        Dim iLin As Integer = 0
        For iRow = 0 To dgvAccidents.RowCount - 1
            If dgvAccidents.Rows(iRow).Selected Then
                sTablSelectedRowsAccidents(0, iLin) = iRow
                ' A null acNoSeq is stored as 0, so readers of the array get a number rather than
                ' DBNull.
                If dgvAccidents.Rows(iRow).Cells("acNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsAccidents(1, iLin) = 0
                Else
                    sTablSelectedRowsAccidents(1, iLin) = dgvAccidents.Rows(iRow).Cells("acNoSeq").Value
                End If
                iLin += 1
            End If
        Next iRow
    End Sub

    'Modifier un enregistrement de la section Accidents
    Public Sub ModifierAccidents()

        ' Guards run in order and each one ends the routine: disabled button, restricted access
        ' level, no accident selected, then inactive vehicle. The first guard makes callers other
        ' than the button, such as a double-click, honour the button's enabled state.
        If btnModifierAccidents.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursAccidents = 0 Then
            MsgBox(ml_string(2322, "Vous devez sélectionner un accident!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        ' The inactive check reads veInactif from the first selected row of the vehicle grid
        ' DataGridView1, so a vehicle row must be selected there; a value of 1 blocks the edit.
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        'Remplissage de sTablSelectedRows à partir de dgvAccidents
        RemplirTabl_sTablSelectedRowsAccidents()
        gNoSeqAccidentsEnCours = NoSeqEnCoursAccidents  'car routine Frm_AccidentsAjoutModif ne sait pas lire à partir de cette variable
        ' The selection copy taken just before opening the dialog is what a later refresh with
        ' bPointeSurEnregModifie uses to restore the same row positions.
        gActionAccidentsEnCours = gModif

        If gNoSeqAccidentsEnCours > 0 Then
            ' bProvFrm_Main is True only while the modal dialog is open; ShowDialog blocks until
            ' the dialog closes, and the flag is reset right after.
            bProvFrm_Main = True
            With Frm_AccidentsAjoutModif
                .NoVehiculeEnCours = NoSeqEnCours
                .ShowDialog()
                bProvFrm_Main = False
            End With
        End If
    End Sub

    Private Sub btnModifierAccidents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierAccidents.Click
        ModifierAccidents()
    End Sub

    '******************************************************************************
    '************* Actions sur les enregistrements de VehiculesConduits ***********
    '******************************************************************************
    Private Sub btnAjouterVehiculesConduits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterVehiculesConduits.Click
        AjouterVehiculesConduits()
    End Sub

    Public Sub AjouterVehiculesConduits()
        ' Adding needs a selected vehicle (NoSeqEnCours not 0) that is also active; unlike the
        ' modify routines, there is no access-level check here.
        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        ' Record number 0 together with the gAjout action marks a new assignment, and the vehicle
        ' is handed to the dialog through NoVehiculeEnCours.
        gNoSeqVehiculesConduitsEnCours = 0
        gActionVehiculesConduitsEnCours = gAjout

        bProvFrm_Main = True
        With Frm_VehiculesConduitsAjoutModif
            .NoVehiculeEnCours = NoSeqEnCours
            .ShowDialog()
            bProvFrm_Main = False
        End With
    End Sub

    '********************************************
    '************* Section VehiculesConduits ************
    '********************************************    
    Private Sub btnSupprimerVehiculesConduits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerVehiculesConduits.Click
        'Supprimer un ou plusieurs enregistrements de la section VehiculesConduits
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        'Remplissage de sTablSelectedRows à partir de dgvVehiculesConduits
        RemplirTabl_sTablSelectedRowsVehiculesConduits()
        
        ' Confirmation is asked only when at least one row is selected; with none, the delete loop
        ' runs zero times and only the refresh happens.
        If NB_SelectedRowsEnCoursVehiculesConduits > 0 Then
            Dim myAns As String = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager")
            ' A YesNo box can only answer Yes or No, and any answer other than No or Cancel goes
            ' on to the delete.
            Select Case myAns
                Case MsgBoxResult.No
                    Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        'Effacement de l'enregistrement en cours
        Dim iCount As Integer
        ' One DELETE per selected row, keyed by the sequence number slot (index 1) of the
        ' selection copy rather than the grid row index. The grid is then reloaded with the first
        ' row selected.
        For iCount = 0 To NB_SelectedRowsEnCoursVehiculesConduits - 1
            ExecuteQuery("DELETE FROM " & "VehiculesConduits WHERE vcNoSeq = " & sTablSelectedRowsVehiculesConduits(1, iCount))
        Next iCount
        'Rafraichissement de la grille
        RefreshDatagridVehiculesConduits(NoSeqEnCours, False, False, True)

        'Rafraichissement du N° de séquence enregistré
        RefreshNoSeqVehiculesConduits()
    End Sub

    'Rafraichissement du N° de séquence enregistré
    Public Sub RefreshNoSeqVehiculesConduits()
        'Pour éviter l'erreur "Index is outside the bounds of the array" si la grille est vide.
        If dgvVehiculesConduits.Rows.Count > 0 And dgvVehiculesConduits.SelectedRows.Count = 0 Then
            ' Selecting row 0 whenever rows exist but none is selected makes sure there is a
            ' current record after a refresh that left nothing selected, for example when
            ' NoSeqAPointer matched no row.
            dgvVehiculesConduits.Rows(0).Selected = True
        End If

        'Rafraichissement du N° de séquence enregistré
        If dgvVehiculesConduits.SelectedRows.Count > 0 Then
            NoSeqEnCoursVehiculesConduits = dgvVehiculesConduits.SelectedRows(0).Cells("vcNoSeq").Value
        Else
            NoSeqEnCoursVehiculesConduits = 0
        End If

        If NoSeqEnCoursVehiculesConduits > 0 Then
            ' Both buttons are turned on only at access level 3. At other levels they keep their
            ' previous state while a record is current, and they are disabled whenever the
            ' sequence number is 0 or less.
            If gNA_VE_Conducteurs = 3 Then 'Modif-suppression
                btnSupprimerVehiculesConduits.Enabled = True
                btnModifierVehiculesConduits.Enabled = True
            End If
        Else
            btnSupprimerVehiculesConduits.Enabled = False
            btnModifierVehiculesConduits.Enabled = False
        End If

    End Sub

    'Hot keys
    Private Sub dgvVehiculesConduits_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvVehiculesConduits.CellDoubleClick
        ' The name of the clicked column is stored in gChampsAModifier before the edit routine
        ' runs, and ModifierVehiculesConduits still applies all of its guards.
        gChampsAModifier = dgvVehiculesConduits.Columns(e.ColumnIndex).Name
        ModifierVehiculesConduits()
    End Sub

    Private Sub dgvVehiculesConduits_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvVehiculesConduits.CellMouseUp
        ' Mouse-up and key-up both re-read the current record after the user changes the
        ' selection, keeping NoSeqEnCoursVehiculesConduits and the button states in step.
        RefreshNoSeqVehiculesConduits()
    End Sub

    Private Sub dgvVehiculesConduits_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvVehiculesConduits.KeyUp
        RefreshNoSeqVehiculesConduits()
    End Sub

    Private Sub dgvVehiculesConduits_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvVehiculesConduits.DataBindingComplete
        ' Fires after each rebinding of the grid, including every call of
        ' RefreshDatagridVehiculesConduits.
        UpdDGVEtatVehiculesConduits()
    End Sub

    Public Sub UpdDGVEtatVehiculesConduits()
    End Sub

    Private Sub dgvVehiculesConduits_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvVehiculesConduits.ColumnWidthChanged
        ' Each width change is stored both in its global and in the matching gTablFichier slot
        ' (218 to 221 for columns 0 to 3), so the next refresh reuses it. Any other column index
        ' updates nothing but still rewrites config.cfg below.
        Select Case e.Column.Index
            Case 0
                g218LargColonneVehiculesConduits0 = e.Column.Width
                gTablFichier(218) = g218LargColonneVehiculesConduits0.ToString
            Case 1
                g219LargColonneVehiculesConduits1 = e.Column.Width
                gTablFichier(219) = g219LargColonneVehiculesConduits1.ToString
            Case 2
                g220LargColonneVehiculesConduits2 = e.Column.Width
                gTablFichier(220) = g220LargColonneVehiculesConduits2.ToString
            Case 3
                g221LargColonneVehiculesConduits3 = e.Column.Width
                gTablFichier(221) = g221LargColonneVehiculesConduits3.ToString
        End Select
        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    'Rafraichissement du DatagridVehiculesConduits
    Public Sub RefreshDatagridVehiculesConduits(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        'Préparation du tri
        Dim vcNoSeq As String = "vcNoSeq"
        ' Same sort handling as the accidents grid: the column and direction are captured before
        ' rebinding and reapplied by column name afterwards.
        Dim ColumnAsorter As DataGridViewColumn
        Dim iRow As Integer
        Dim sDirection As String = ""
        ColumnAsorter = dgvVehiculesConduits.SortedColumn
        Select Case dgvVehiculesConduits.SortOrder
            Case SortOrder.Ascending
                sDirection = "1"
            Case SortOrder.Descending
                sDirection = "2"
        End Select

        Dim oDtVehiculesConduits As DataTable = New DataTable
        ' Start and end are each built by casting the date field to DATE, appending a space and
        ' the time field, and casting that text to TIMESTAMP. The column order is driver label,
        ' start, end, vcNote, vcNoSeq, matching indexes 0 to 4 below, and rows come newest start
        ' date first.
        FillDataGrid(oDtVehiculesConduits, _
         "SELECT " & _
         " (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomConduteur, " & _
         "CAST(CAST(vcDateDebut AS DATE) || ' ' || vcHreDebut AS TIMESTAMP), " & _
         " CAST(CAST(vcDateFin AS DATE) || ' ' || vcHreFin AS TIMESTAMP), " & _
         "vcNote, vcNoSeq " & _
         "FROM VehiculesConduits " & _
         "LEFT JOIN Conducteurs ON vcNoConducteur = coNoSeq " & _
         "WHERE vcNoVehicule = " & NoVehicule.ToString & _
         " ORDER BY vcDateDebut DESC")

        With dgvVehiculesConduits

            .DataSource = oDtVehiculesConduits
            
            'Mise en place des tris sur colonnes, si besoin est
            If Not ColumnAsorter Is Nothing Then
                'Boucle en vue de retrouver la colonne visible originale....car elle a pu être masquée depuis.
                For iLoop As Integer = 0 To .ColumnCount - 1
                    If .Columns(iLoop).Name = ColumnAsorter.Name Then
                        ColumnAsorter = .Columns(iLoop)
                        Exit For
                    End If
                Next
                If sDirection = "1" Then
                    .Sort(ColumnAsorter, ListSortDirection.Ascending)
                ElseIf sDirection = "2" Then
                    .Sort(ColumnAsorter, ListSortDirection.Descending)
                End If
            End If

            If MiseEnFormeAAppliquer(dgvVehiculesConduits, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1399, "Conducteur")
                .Columns(1).HeaderText = ml_string(1744, "Début")
                .Columns(2).HeaderText = ml_string(1743, "Fin")
                .Columns(3).HeaderText = ml_string(1609, "Note")
                ' Format "g" shows the short date plus short time of the current culture for both
                ' the start and end columns.
                .Columns(1).DefaultCellStyle.Format = "g"
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).DefaultCellStyle.Format = "g"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Column 4 is hidden and named vcNoSeq, the name used by the NoSeqAPointer search
                ' and by RemplirTabl_sTablSelectedRowsVehiculesConduits.
                .Columns(4).Visible = False
                .Columns(4).Name = vcNoSeq
                ' Widths come from globals g218 to g221, the values
                ' dgvVehiculesConduits_ColumnWidthChanged saves, while visibility comes from flags
                ' g214 to g217.
                .Columns(0).Width = g218LargColonneVehiculesConduits0
                .Columns(1).Width = g219LargColonneVehiculesConduits1
                .Columns(2).Width = g220LargColonneVehiculesConduits2
                .Columns(3).Width = g221LargColonneVehiculesConduits3

                'Masquage des colonnes selon les préférences de l'utilisateur
                If g214ColonneVehiculesConduits0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g215ColonneVehiculesConduits1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g216ColonneVehiculesConduits2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g217ColonneVehiculesConduits3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If

            End If

            .RefreshEdit()
            
            ' The pointing options follow the same order and override rules as in
            ' RefreshDatagridAccidents.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                'Resélection des items qui étaient sélectionnés (si on est en modification d'enregistrement)
                For iRow = 0 To NB_SelectedRowsEnCoursVehiculesConduits - 1
                    ' Positions come from the selection copy taken in ModifierVehiculesConduits; a
                    ' position no longer in the grid is skipped.
                    If CInt(sTablSelectedRowsVehiculesConduits(0, iRow)) < .Rows.Count Then .Rows(sTablSelectedRowsVehiculesConduits(0, iRow)).Selected = True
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
                For iRow = 0 To .Rows.Count - 1
                    ' Stops at the first row whose hidden vcNoSeq equals NoSeqAPointer; if none
                    ' matches, RefreshNoSeqVehiculesConduits, called at the end, falls back to row
                    ' 0.
                    If CInt(.Rows(iRow).Cells(vcNoSeq).Value) = NoSeqAPointer Then
                        .Rows(iRow).Selected = True
                        Exit For
                    End If
                Next
            End If

            'Descente automatique du scrollbar si besoin
            Try
                ' When nothing is selected, the exception from SelectedRows(0) is swallowed so the
                ' refresh still reaches RefreshNoSeqVehiculesConduits.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
            
        End With

        'Rafraichissement du N° de séquence enregistré
        RefreshNoSeqVehiculesConduits()

    End Sub

    'Remplissage de sTabSelectedRows à partir de dgvVehiculesConduits
    Public Sub RemplirTabl_sTablSelectedRowsVehiculesConduits()
        Dim iRow As Integer
        ' Same two-pass layout as the accidents version: slot 0 receives grid row indexes and slot
        ' 1 receives vcNoSeq values, with 0 for null.
        NB_SelectedRowsEnCoursVehiculesConduits = 0

        'Recompte du nb d'items sélectionnés
        For iRow = 0 To dgvVehiculesConduits.RowCount - 1
            If dgvVehiculesConduits.Rows(iRow).Selected Then
                NB_SelectedRowsEnCoursVehiculesConduits += 1
            End If
        Next
        ReDim sTablSelectedRowsVehiculesConduits(1, NB_SelectedRowsEnCoursVehiculesConduits - 1)

        'Remplissage du tableau sTablSelectedRows
        Dim iLin As Integer = 0
        For iRow = 0 To dgvVehiculesConduits.RowCount - 1
            If dgvVehiculesConduits.Rows(iRow).Selected Then
                sTablSelectedRowsVehiculesConduits(0, iLin) = iRow
                If dgvVehiculesConduits.Rows(iRow).Cells("vcNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsVehiculesConduits(1, iLin) = 0
                Else
                    sTablSelectedRowsVehiculesConduits(1, iLin) = dgvVehiculesConduits.Rows(iRow).Cells("vcNoSeq").Value
                End If
                iLin += 1
            End If
        Next iRow
    End Sub

    'Modifier un enregistrement de la section VehiculesConduits
    Public Sub ModifierVehiculesConduits()

        ' The guards mirror ModifierAccidents; the disabled-button check means a double-click does
        ' nothing at access levels where RefreshNoSeqVehiculesConduits never enabled the button.
        If btnModifierVehiculesConduits.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursVehiculesConduits = 0 Then
            MsgBox(ml_string(2304, "Vous devez sélectionner un enregistrement!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        'Remplissage de sTablSelectedRows à partir de dgvVehiculesConduits
        RemplirTabl_sTablSelectedRowsVehiculesConduits()
        gNoSeqVehiculesConduitsEnCours = NoSeqEnCoursVehiculesConduits  'car routine Frm_VehiculesConduitsAjoutModif ne sait pas lire à partir de cette variable
        gActionVehiculesConduitsEnCours = gModif

        ' Nothing is refreshed here once the dialog closes.
        If gNoSeqVehiculesConduitsEnCours > 0 Then
            bProvFrm_Main = True
            With Frm_VehiculesConduitsAjoutModif
                .NoVehiculeEnCours = NoSeqEnCours
                .ShowDialog()
                bProvFrm_Main = False
            End With
        End If
    End Sub

    Private Sub btnModifierVehiculesConduits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierVehiculesConduits.Click
        ModifierVehiculesConduits()
    End Sub

    '******************************************************************************
    '************* Actions sur les enregistrements de FichiersVehicules ***********
    '******************************************************************************
    Private Sub btnAjouterFichiersVehicules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterFichiersVehicules.Click
        AjouterFichiersVehicules()
    End Sub

    Public Sub AjouterFichiersVehicules()
        ' Same preconditions as adding an assignment: a vehicle must be selected and active.
        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        ' Record number 0 with gAjout marks a new attached-file record for the dialog.
        gNoSeqFichiersVehiculesEnCours = 0
        gActionFichiersVehiculesEnCours = gAjout

        bProvFrm_Main = True
        With Frm_FichiersVehiculesAjoutModif
            .NoVehiculeEnCours = NoSeqEnCours
            .ShowDialog()
            bProvFrm_Main = False
        End With
    End Sub

    '********************************************
    '************* Section FichiersVehicules ************
    '********************************************    
    Private Sub btnSupprimerFichiersVehicules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerFichiersVehicules.Click
        'Supprimer un ou plusieurs enregistrements de la section FichiersVehicules
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        'Remplissage de sTablSelectedRows à partir de dgvFichiersVehicules
        RemplirTabl_sTablSelectedRowsFichiersVehicules()
        
        ' As for assignments, confirmation is asked only when rows are selected, and No or Cancel
        ' ends the routine.
        If NB_SelectedRowsEnCoursFichiersVehicules > 0 Then
            Dim myAns As String = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager")
            Select Case myAns
                Case MsgBoxResult.No
                    Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        'Effacement de l'enregistrement en cours
        Dim iCount As Integer
        For iCount = 0 To NB_SelectedRowsEnCoursFichiersVehicules - 1
            ' Deletes by the fvNoSeq slot of the selection copy, one statement per selected row,
            ' then reloads the grid with the first row selected.
            ExecuteQuery("DELETE FROM " & "FichiersVehicules WHERE fvNoSeq = " & sTablSelectedRowsFichiersVehicules(1, iCount))
        Next iCount
        'Rafraichissement de la grille
        RefreshDatagridFichiersVehicules(NoSeqEnCours, False, False, True)

        'Rafraichissement du N° de séquence enregistré
        RefreshNoSeqFichiersVehicules()
    End Sub

    'Rafraichissement du N° de séquence enregistré
    Public Sub RefreshNoSeqFichiersVehicules()
        'Pour éviter l'erreur "Index is outside the bounds of the array" si la grille est vide.
        If dgvFichiersVehicules.Rows.Count > 0 And dgvFichiersVehicules.SelectedRows.Count = 0 Then
            dgvFichiersVehicules.Rows(0).Selected = True
        End If

        'Rafraichissement du N° de séquence enregistré
        If dgvFichiersVehicules.SelectedRows.Count > 0 Then
            NoSeqEnCoursFichiersVehicules = dgvFichiersVehicules.SelectedRows(0).Cells("fvNoSeq").Value
        Else
            NoSeqEnCoursFichiersVehicules = 0
        End If

        If NoSeqEnCoursFichiersVehicules > 0 Then
            ' Here the modify and delete buttons depend on gNA_VE_FichiersAttaches, an access
            ' level separate from the one checked for driver assignments.
            If gNA_VE_FichiersAttaches = 3 Then 'Modif-suppression
                btnSupprimerFichiersVehicules.Enabled = True
                btnModifierFichiersVehicules.Enabled = True
            End If
        Else
            btnSupprimerFichiersVehicules.Enabled = False
            btnModifierFichiersVehicules.Enabled = False
        End If

    End Sub

    'Hot keys
    Private Sub dgvFichiersVehicules_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvFichiersVehicules.CellDoubleClick
        ' Stores the clicked column name in gChampsAModifier, then goes through the same guarded
        ' modify path as the button.
        gChampsAModifier = dgvFichiersVehicules.Columns(e.ColumnIndex).Name
        ModifierFichiersVehicules()
    End Sub

    Private Sub dgvFichiersVehicules_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvFichiersVehicules.CellMouseUp
        ' Re-reads the current attached file after a click, so the sequence number and button
        ' states follow the new selection.
        RefreshNoSeqFichiersVehicules()
    End Sub

End Class
