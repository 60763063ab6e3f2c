' Manages the driver documents, accidents and driven-vehicle tabs of the personnel form. Each
' RefreshDatagrid method loads a DataTable through Module1.FillDataGrid and rebinds its grid. It
' then puts back the user's sort column and direction, applies headers, widths and visibility from
' global settings when MiseEnFormeAAppliquer allows, reselects a row according to its pointer
' options, and ends with the matching RefreshNoSeq call. Edit and delete actions first record the
' selected rows in a two-row array (grid index, sequence number). Add and edit actions publish the
' record number and mode in globals, then open a modal editing form while bProvFrm_Personnel is
' True.
#Region "Imports"
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports System.Resources
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
#End Region

Partial Public Class Frm_Personnel
    Inherits System.Windows.Forms.Form

#Region "Contrôles"
#End Region

#Region "Variables"

#Region "Variables accidents"
#End Region

#Region "Variables fichiers conducteurs"
#End Region

#Region "Variables tableau général"
#End Region

#End Region

#Region "Subs et fonctions"

#Region "Fichiers conducteurs"

    ''' <summary>
    ''' Reloads the documents of the employee in NoSeqEnCours (the query filters on that field). The
    ''' pointer options run in this order: saved selection, last row, first row, row number,
    ''' sequence number. Each one clears the selection first, so the last one that applies wins. For
    ''' example, bPointeSurDernierEnreg together with NoRowAPointer = 2 leaves row 2 selected. A
    ''' value of 0 for NoRowAPointer or NoSeqAPointer means "not used", so row 0 can only be
    ''' targeted through bPointeSurPremierEnreg.
    ''' </summary>
    Public Sub RefreshDatagridFichiersConducteurs(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                                   Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
                                   Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
                                   Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
                                   Optional ByVal NoRowAPointer As Integer = 0, _
                                   Optional ByVal NoSeqAPointer As Integer = 0)

        Dim sNomChampNoSeq As String = "fcNoSeq"
        Dim sSortOrder As String = ""
        Dim columnActu As DataGridViewColumn
        columnActu = dgvFichiersConducteurs.SortedColumn
        ' The direction is coded as "1" for ascending and "2" for descending. SortOrder.None
        ' leaves sSortOrder empty, so no sort is reapplied below.
        Select Case dgvFichiersConducteurs.SortOrder
            Case SortOrder.Ascending
                sSortOrder = "1"
            Case SortOrder.Descending
                sSortOrder = "2"
        End Select

        Dim source1 As New DataTable

        ' Rows arrive with the highest fcNoSeq first. A user sort restored below replaces that
        ' order on screen.
        Module1.FillDataGrid(source1, "SELECT  fcID, fcTitre, fcChemin, fcNote, fcNoSeq " & _
                         "FROM FichiersConducteurs " & _
                         "WHERE fcNoConducteurs = " & NoSeqEnCours.ToString & " " & _
                         "ORDER BY fcNoSeq DESC")

        With dgvFichiersConducteurs

            .DataSource = source1

            'SORT
            If columnActu IsNot Nothing Then
                'Replacing the column to allow sorting
                Dim iCol As Integer
                ' The old column is matched by name to its counterpart in the new column set,
                ' because Sort needs a column that belongs to the grid as it is now.
                For iCol = 0 To .ColumnCount - 1
                    If .Columns(iCol).Name = columnActu.Name Then
                        columnActu = .Columns(iCol)
                        Exit For
                    End If
                Next
                If sSortOrder = "1" Then
                    .Sort(columnActu, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSortOrder = "2" Then
                    .Sort(columnActu, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Column indexes follow the SELECT order: fcID, fcTitre, fcChemin, fcNote, fcNoSeq.
            If MiseEnFormeAAppliquer(dgvFichiersConducteurs, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = MLString.ml_string(1612, "# Référence") 'fcID
                .Columns(1).HeaderText = MLString.ml_string(1721, "Titre") 'fcTitre
                .Columns(2).HeaderText = MLString.ml_string(37, "Fichier") 'fcChemin
                .Columns(3).HeaderText = MLString.ml_string(1609, "Note") 'fcNote
                .Columns(4).Visible = False 'fcNoSeq
                ' The hidden column 4 is named "fcNoSeq" so that the NoSeqAPointer search and
                ' RemplirTabl_sTablSelectedRowsFichiersConducteurs can find it by name.
                .Columns(4).Name = sNomChampNoSeq 'fcNoSeq

                .Columns(0).Width = g230LargColonneFichiersConducteurs0
                .Columns(1).Width = g231LargColonneFichiersConducteurs1
                .Columns(2).Width = g232LargColonneFichiersConducteurs2
                .Columns(3).Width = g233LargColonneFichiersConducteurs3
                ' A visibility setting of 0 hides the column; any other value shows it.
                If g234ColonneFichiersConducteurs0 = 0 Then .Columns(0).Visible = False Else .Columns(0).Visible = True
                If g235ColonneFichiersConducteurs1 = 0 Then .Columns(1).Visible = False Else .Columns(1).Visible = True
                If g236ColonneFichiersConducteurs2 = 0 Then .Columns(2).Visible = False Else .Columns(2).Visible = True
                If g237ColonneFichiersConducteurs3 = 0 Then .Columns(3).Visible = False Else .Columns(3).Visible = True

            End If

            .RefreshEdit()

            ' The saved selection is restored by grid position (row 0 of the array), not by
            ' sequence number. Saved positions past the new row count are skipped: with 3 rows
            ' left, a saved index 5 is dropped.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                Dim i As Integer
                For i = 0 To NB_SelectedRowsEnCoursFichiersConducteurs - 1
                    If CInt(sTablSelectedRowsFichiersConducteurs(0, i)) < .Rows.Count Then .Rows(sTablSelectedRowsFichiersConducteurs(0, i)).Selected = True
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

            ' A row number past the end is clamped to the last row. For example, NoRowAPointer =
            ' 10 on a 4-row grid selects row 3.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Selects the first row whose hidden sequence cell equals NoSeqAPointer. If no row
            ' matches, the selection stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells(sNomChampNoSeq).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' Scrolls the selected row to the top. When nothing is selected, SelectedRows(0)
            ' throws, the exception is swallowed, and the scroll position stays as it was.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With

        ' Runs after the selection is final, so the current-document state matches what is shown.
        RefreshNoSeqFichiersConducteurs()

    End Sub

    ''' <summary>
    ''' on remplit la table qui contient les index en cours...
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemplirTabl_sTablSelectedRowsFichiersConducteurs()
        ' Two passes over the grid: the first counts the selected rows so the array can be sized,
        ' the second fills it.
        Dim i As Integer
        Dim j As Integer

        'on verifie si les lignes sélectionnées sont toujours valides (donc qu'elles -Ou leur numfact correspondant- n'ont pas été supprimés...)
        'on commence par compter le nombre de lignes sélectionnées
        NB_SelectedRowsEnCoursFichiersConducteurs = 0
        ' The count is taken again from the grid on every call. The previous contents of the array
        ' are never reused.
        For i = 0 To dgvFichiersConducteurs.RowCount - 1
            If dgvFichiersConducteurs.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursFichiersConducteurs = NB_SelectedRowsEnCoursFichiersConducteurs + 1
            End If
        Next

        'on dimensionne la table
        ReDim sTablSelectedRowsFichiersConducteurs(1, NB_SelectedRowsEnCoursFichiersConducteurs - 1)
        'et on la remplit
        j = 0
        ' With no selection the array's second dimension has upper bound -1, which means zero
        ' length, so this loop and every loop bounded by NB_SelectedRowsEnCoursFichiersConducteurs
        ' do nothing. Array column j holds the grid index in row 0 and fcNoSeq in row 1, in grid
        ' order.
        For i = 0 To dgvFichiersConducteurs.RowCount - 1
            If dgvFichiersConducteurs.Rows(i).Selected = True Then
                sTablSelectedRowsFichiersConducteurs(0, j) = i
                ' A missing sequence number is stored as 0 rather than DBNull, so code that reads
                ' row 1 always gets a number.
                If dgvFichiersConducteurs.Rows(i).Cells("fcNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsFichiersConducteurs(1, j) = 0
                Else
                    sTablSelectedRowsFichiersConducteurs(1, j) = dgvFichiersConducteurs.Rows(i).Cells("fcNoSeq").Value
                End If
                j = j + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' appelé depuis l'evenement du clic sur l'onget 'modifier'
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ModifierFichiersConducteurs()
        ' The button's enabled state acts as a gate even when this method is called directly
        ' rather than through the button.
        If btnModifierFichiersConducteurs.Enabled = False Then Exit Sub

        ' Zero means no document row is current.
        If NoSeqEnCoursFichiersConducteurs = 0 Then
            MsgBox(MLString.ml_string(2323, "Vous devez sélectionner un fichier!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Reads the employee grid's first selected row. An employee whose coInactif cell is 1
        ' cannot have documents edited.
        If DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selection is recorded before the dialog opens, so a later refresh with
        ' bPointeSurEnregModifie can reselect the same positions.
        RemplirTabl_sTablSelectedRowsFichiersConducteurs()

        ' The record number and the gModif mode are published in globals before the dialog opens.
        ' The employee number goes through the dialog's NoConducteurEnCours property.
        gNoSeqFichiersConducteursEnCours = NoSeqEnCoursFichiersConducteurs
        gActionFichiersConducteursEnCours = gModif

        If gNoSeqFichiersConducteursEnCours > 0 Then

            ' bProvFrm_Personnel is True only while the modal dialog is open and is reset once
            ' ShowDialog returns.
            bProvFrm_Personnel = True
            Frm_FichiersConducteursAjoutModif.NoConducteurEnCours = NoSeqEnCours
            Frm_FichiersConducteursAjoutModif.ShowDialog()
            bProvFrm_Personnel = False
        End If

    End Sub

    Private Sub btnModifierFichiersConducteurs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierFichiersConducteurs.Click
        ModifierFichiersConducteurs()
    End Sub

    ''' <summary>
    ''' Only the tab being shown is reloaded. Visual formatting is requested (fifth argument True)
    ''' and no pointer option is set, so the selection falls back to what RefreshNoSeq does.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedTab.Name
            Case "tpAccidents"
                RefreshDatagridAccidents(NoSeqEnCours, False, False, False, True, 0, 0)
                RefreshNoSeqAccidents()
            Case "tpVehiculesConduits"
                RefreshDatagridVehiculesConduits(NoSeqEnCours, False, False, False, True, 0, 0)
                RefreshNoSeqVehiculesConduits()
            Case "tpDocuments"
                RefreshDatagridFichiersConducteurs(NoSeqEnCours, False, False, False, True, 0, 0)
                RefreshNoSeqFichiersConducteurs()
        End Select
    End Sub


    ''' <summary>
    ''' Looks up the stored path of the current document by its sequence number and hands it to the
    ''' shell. Nothing happens when no document is current.
    ''' </summary>
    Public Sub OpenFileDoc()
        Dim Reader_1 As OleDbDataReader = Nothing

        gNoSeqFichiersConducteursEnCours = NoSeqEnCoursFichiersConducteurs

        If gNoSeqFichiersConducteursEnCours > 0 Then
            Dim sCheminFichier As String = RetUneValeurDBase("fcChemin", "FichiersConducteurs", "WHERE fcNoSeq = " & gNoSeqFichiersConducteursEnCours.ToString, "String", False)
            ' Dir finds no match for a missing file, so both a missing file and an empty path end
            ' in the error message instead of a shell call.
            If Dir(sCheminFichier) = "" Or sCheminFichier = "" Then
                MsgBox(MLString.ml_string(2358, "Le fichier que vous tentez d'ouvrir est introuvable! Vérifiez si le chemin est valide."), MsgBoxStyle.Critical, MLString.ml_string(2357, "Erreur"))
            Else
                Try
                    ' Asks the shell to open the file with the application associated with it
                    ' through the "open" verb.
                    Call ShellExecute(0, "open", sCheminFichier, "", "", 3)
                Catch ex As TypeLoadException 'DllNotFoundException, ou EntryPointNotFoundException sous Mono
                    OuvrirAvecXdgOpen(sCheminFichier)
                End Try
            End If
        End If
    End Sub

    Private Sub btnOpenFileDoc_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenFileDoc.Click
        OpenFileDoc()
    End Sub

#End Region

#Region "Accidents"

    Private Sub btnAjouterAccidents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterAccidents.Click
        AjouterAccidents()
    End Sub

    ''' <summary>
    ''' Three checks run in order: an employee is chosen, the employee is a driver, and the employee
    ''' is active. Record number 0 combined with gAjout tells the dialog that a new accident is
    ''' being created.
    ''' </summary>
    Public Sub AjouterAccidents()

        If NoSeqEnCours = 0 Then
            MsgBox(MLString.ml_string(2368, "Vous devez sélectionner un conducteur!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' A coIsConducteur value of 0 marks an employee who is not a driver.
        If DataGridView1.SelectedRows(0).Cells("coIsConducteur").Value = 0 Then
            MsgBox(MLString.ml_string(2372, "Cet employé n'est pas un conducteur! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        'appel du Form frm_Accidents 
        gNoSeqAccidentsEnCours = 0
        gActionAccidentsEnCours = gAjout

        bProvFrm_Personnel = True
        Frm_AccidentsAjoutModif.NoConducteurEnCours = NoSeqEnCours
        Frm_AccidentsAjoutModif.ShowDialog()
        bProvFrm_Personnel = False

    End Sub

    ''' <summary>
    ''' Checks run in order: the access-level flag, then the inactive flag (checked only when an
    ''' employee row is selected), then confirmation. Deletion goes by sequence number, not by grid
    ''' position.
    ''' </summary>
    Private Sub btnSupprimerAccidents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerAccidents.Click

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Count > 0 AndAlso DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selection is recorded first, so the confirmation and the delete loop both work on
        ' the same set of rows.
        RemplirTabl_sTablSelectedRowsAccidents()

        Dim i As Integer

        If NB_SelectedRowsEnCoursAccidents > 0 Then
            ' The answer is compared by enumeration name. Only a "Yes" answer reaches the delete
            ' loop, and the question is skipped when nothing is selected.
            Select Case MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                Case MsgBoxResult.No.ToString 'Non
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString 'Cancel
                    Exit Sub
            End Select
        End If

        ' Issues one DELETE per selected accident, using the acNoSeq value stored in row 1 of the
        ' array. A row whose sequence number was DBNull was stored as 0.
        For i = 0 To NB_SelectedRowsEnCoursAccidents - 1
            ExecuteQuery("DELETE FROM Accidents WHERE acNoSeq = " & sTablSelectedRowsAccidents(1, i))
        Next

        ' The fourth argument selects the first row, because the positions recorded before the
        ' deletion no longer point to the same accidents.
        RefreshDatagridAccidents(NoSeqEnCours, False, False, True, False, 0, 0)
        RefreshNoSeqAccidents()

    End Sub

    ''' <summary>
    ''' When rows exist but none is selected, the first row is selected so that a current accident
    ''' always exists. The edit and delete buttons are enabled only at access level 3 outside
    ''' selection-window mode; otherwise they keep their previous state. With no rows, the current
    ''' number becomes 0 and both buttons are disabled.
    ''' </summary>
    Public Sub RefreshNoSeqAccidents()
        If dgvAccidents.Rows.Count > 0 And dgvAccidents.SelectedRows.Count = 0 Then
            dgvAccidents.Rows(0).Selected = True
        End If
        If dgvAccidents.SelectedRows.Count > 0 Then
            NoSeqEnCoursAccidents = dgvAccidents.SelectedRows(0).Cells("acNoSeq").Value

            If gNA_EMPL_Accidents = 3 And bAsFenetreSelection = False Then
                btnSupprimerAccidents.Enabled = True
                btnModifierAccidents.Enabled = True
            End If
        Else
            NoSeqEnCoursAccidents = 0

            btnSupprimerAccidents.Enabled = False
            btnModifierAccidents.Enabled = False
        End If
    End Sub

    Private Sub dgvAccidents_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAccidents.CellDoubleClick
        ' The double-clicked column's name is stored in gChampsAModifier before the edit starts.
        gChampsAModifier = dgvAccidents.Columns(e.ColumnIndex).Name
        ModifierAccidents()
    End Sub

    ''' <summary>
    ''' Selection changes made with the mouse or the keyboard both update the current accident.
    ''' </summary>
    Private Sub dgvAccidents_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAccidents.CellMouseUp
        RefreshNoSeqAccidents()
    End Sub

    Private Sub dgvAccidents_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvAccidents.KeyUp
        RefreshNoSeqAccidents()
    End Sub

    Private Sub dgvAccidents_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvAccidents.DataBindingComplete
        UpdDGVEtatAccidents()
    End Sub

    Public Sub UpdDGVEtatAccidents()
    End Sub

    ''' <summary>
    ''' Widths of columns 0 to 3 go into their globals and into slots 238 to 241 of the
    ''' configuration array. Other columns are not stored, but the configuration file is written
    ''' again on every width change.
    ''' </summary>
    Private Sub dgvAccidents_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvAccidents.ColumnWidthChanged

        Select Case e.Column.Index
            Case 0
                g238LargColonneAccidentsPersonnel0 = e.Column.Width
                gTablFichier(238) = g238LargColonneAccidentsPersonnel0.ToString
            Case 1
                g239LargColonneAccidentsPersonnel1 = e.Column.Width
                gTablFichier(239) = g239LargColonneAccidentsPersonnel1.ToString
            Case 2
                g240LargColonneAccidentsPersonnel2 = e.Column.Width
                gTablFichier(240) = g240LargColonneAccidentsPersonnel2.ToString
            Case 3
                g241LargColonneAccidentsPersonnel3 = e.Column.Width
                gTablFichier(241) = g241LargColonneAccidentsPersonnel3.ToString
        End Select

        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Same flow and pointer order as the documents refresh, with the rows filtered on the
    ''' NoConducteur argument and sorted by acDate, newest first.
    ''' </summary>
    Public Sub RefreshDatagridAccidents(ByVal NoConducteur As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                                       Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
                                       Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
                                       Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
                                       Optional ByVal NoRowAPointer As Integer = 0, _
                                       Optional ByVal NoSeqAPointer As Integer = 0)

        Dim sNomChampNoSeq As String = "acNoSeq"
        Dim sSortOrder As String = ""
        Dim columnActu As DataGridViewColumn
        columnActu = dgvAccidents.SortedColumn
        Select Case dgvAccidents.SortOrder
            Case SortOrder.Ascending
                sSortOrder = "1"
            Case SortOrder.Descending
                sSortOrder = "2"
        End Select

        Dim source1 As New DataTable

        ' The LEFT JOIN keeps accidents whose acNoVehicule has no matching vehicle. The vehicle
        ' label is built in SQL from its number, maker, model and year.
        Module1.FillDataGrid(source1, "SELECT acDate, " & _
                                 " (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule" & _
                                 ", acRef1, acNote, acNoSeq " & _
                                 "FROM Accidents LEFT JOIN Vehicules ON acNoVehicule = veNoSeq " & _
                                 "WHERE acNoConducteur = " & NoConducteur.ToString & " " & _
                                 "ORDER BY acDate DESC")

        With dgvAccidents

            .DataSource = source1

            'SORT
            If columnActu IsNot Nothing Then
                'Replacing the column to allow sorting
                Dim iCol As Integer
                For iCol = 0 To .ColumnCount - 1
                    If .Columns(iCol).Name = columnActu.Name Then
                        columnActu = .Columns(iCol)
                        Exit For
                    End If
                Next
                If sSortOrder = "1" Then
                    .Sort(columnActu, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSortOrder = "2" Then
                    .Sort(columnActu, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            If MiseEnFormeAAppliquer(dgvAccidents, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = MLString.ml_string(1617, "Date") 'acDate
                .Columns(1).HeaderText = MLString.ml_string(1718, "Véhicule") 'Vehicule
                .Columns(2).HeaderText = MLString.ml_string(1612, "# Référence") 'acRef1
                .Columns(3).HeaderText = MLString.ml_string(1609, "Note") 'acNote

                ' "d" displays the short date of the current culture. The cells and the header of
                ' the date column are both right-aligned.
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).Visible = False 'acNoSeq
                .Columns(4).Name = sNomChampNoSeq 'acNoSeq

                .Columns(0).Width = g238LargColonneAccidentsPersonnel0
                .Columns(1).Width = g239LargColonneAccidentsPersonnel1
                .Columns(2).Width = g240LargColonneAccidentsPersonnel2
                .Columns(3).Width = g241LargColonneAccidentsPersonnel3
                If g242ColonneAccidentsPersonnel0 = 0 Then .Columns(0).Visible = False Else .Columns(0).Visible = True
                If g243ColonneAccidentsPersonnel1 = 0 Then .Columns(1).Visible = False Else .Columns(1).Visible = True
                If g244ColonneAccidentsPersonnel2 = 0 Then .Columns(2).Visible = False Else .Columns(2).Visible = True
                If g245ColonneAccidentsPersonnel3 = 0 Then .Columns(3).Visible = False Else .Columns(3).Visible = True

            End If

            .RefreshEdit()

            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                Dim i As Integer
                For i = 0 To NB_SelectedRowsEnCoursAccidents - 1
                    If CInt(sTablSelectedRowsAccidents(0, i)) < .Rows.Count Then .Rows(sTablSelectedRowsAccidents(0, i)).Selected = True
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
                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells(sNomChampNoSeq).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next
            End If

            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With

        RefreshNoSeqAccidents()

    End Sub

    ''' <summary>
    ''' on remplit la table qui contient les index en cours...
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemplirTabl_sTablSelectedRowsAccidents()
        ' Same two-pass snapshot as the documents version: grid index in row 0 and acNoSeq (0 for
        ' DBNull) in row 1, with zero length when nothing is selected.
        Dim i As Integer
        Dim j As Integer

        'on verifie si les lignes sélectionnées sont toujours valides (donc qu'elles -Ou leur numfact correspondant- n'ont pas été supprimés...)
        'on commence par compter le nombre de lignes sélectionnées
        NB_SelectedRowsEnCoursAccidents = 0
        For i = 0 To dgvAccidents.RowCount - 1
            If dgvAccidents.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursAccidents = NB_SelectedRowsEnCoursAccidents + 1
            End If
        Next

        'on dimensionne la table
        ReDim sTablSelectedRowsAccidents(1, NB_SelectedRowsEnCoursAccidents - 1)
        'et on la remplit

        j = 0
        For i = 0 To dgvAccidents.RowCount - 1
            If dgvAccidents.Rows(i).Selected = True Then
                sTablSelectedRowsAccidents(0, j) = i
                If dgvAccidents.Rows(i).Cells("acNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsAccidents(1, j) = 0
                Else
                    sTablSelectedRowsAccidents(1, j) = dgvAccidents.Rows(i).Cells("acNoSeq").Value
                End If
                j = j + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' appelé depuis l'evenement du clic sur l'onget 'modifier'
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ModifierAccidents()
        ' A double-click on a cell also reaches this method, so the disabled button is what blocks
        ' the edit at insufficient access levels.
        If btnModifierAccidents.Enabled = False Then Exit Sub

        If NoSeqEnCoursAccidents = 0 Then
            MsgBox(MLString.ml_string(2322, "Vous devez sélectionner un accident!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Unlike the delete handler, this check does not first verify that an employee row is
        ' selected.
        If DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selection is recorded so the refresh after the edit can reselect the same grid
        ' positions.
        RemplirTabl_sTablSelectedRowsAccidents()

        'appel du Form frm_Accidents
        gNoSeqAccidentsEnCours = NoSeqEnCoursAccidents
        gActionAccidentsEnCours = gModif

        If gNoSeqAccidentsEnCours > 0 Then

            bProvFrm_Personnel = True
            Frm_AccidentsAjoutModif.NoConducteurEnCours = NoSeqEnCours
            Frm_AccidentsAjoutModif.ShowDialog()
            bProvFrm_Personnel = False
        End If

    End Sub

    Private Sub btnModifierAccidents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierAccidents.Click
        ModifierAccidents()
    End Sub

#End Region

#Region "VehiculesConduits"

    Private Sub btnAjouterVehiculesConduits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterVehiculesConduits.Click
        AjouterVehiculesConduits()
    End Sub

    ''' <summary>
    ''' Same checks, in the same order, as AjouterAccidents. Record number 0 with gAjout tells the
    ''' driven-vehicle dialog that a new entry is being created.
    ''' </summary>
    Public Sub AjouterVehiculesConduits()

        If NoSeqEnCours = 0 Then
            MsgBox(MLString.ml_string(2368, "Vous devez sélectionner un conducteur!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("coIsConducteur").Value = 0 Then
            MsgBox(MLString.ml_string(2372, "Cet employé n'est pas un conducteur! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("coInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2371, "Cet employé est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        gNoSeqVehiculesConduitsEnCours = 0
        gActionVehiculesConduitsEnCours = gAjout

        bProvFrm_Personnel = True
        Frm_VehiculesConduitsAjoutModif.NoConducteurEnCours = NoSeqEnCours
        Frm_VehiculesConduitsAjoutModif.ShowDialog()
        bProvFrm_Personnel = False

    End Sub

#End Region

#End Region

End Class
