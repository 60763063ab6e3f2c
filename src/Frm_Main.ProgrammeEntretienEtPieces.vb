' Fills and manages two grids for the vehicle in NoSeqEnCours: the maintenance schedule
' (dgvProgrammeEntretien) and the parts used (dgvPieces). Each grid is reloaded from an SQL query
' into a new DataTable, the user's previous sort is put back, and a row is selected according to
' the optional arguments. After a reload, RefreshNoSeqPieces copies the selected part row into
' form-level fields and enables or disables buttons. The add, edit and delete handlers read those
' fields. Before a dialog or a delete, the selected rows are saved as pairs of (row index,
' sequence number), so a later refresh with bPointeSurEnregModifie can select the same positions
' again.
Imports System.Data.OleDb
Imports VehicleFleetManager.Module1
Imports Microsoft.Win32


Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Reloads the maintenance schedule of NoVehicule. The selection options run in a fixed order:
    ''' saved rows, last row, first row, NoRowAPointer, NoSeqAPointer. Each one that applies clears
    ''' the selection first, so the later one wins. For example, bPointeSurPremierEnreg = True with
    ''' NoRowAPointer = 3 on 10 rows leaves only row 3 selected.
    ''' </summary>
    Public Sub RefreshDatagridProgrammeEntretien(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim NoSeqColName As String = "svNoSeq"
        Dim sSensTri As String = ""

        ' The current sort column and direction are read before the new DataTable is bound, so the
        ' same sort can be applied to the reloaded rows.
        Dim LastSortedColumn As DataGridViewColumn = dgvProgrammeEntretien.SortedColumn
        Dim lastSortOrder As SortOrder = dgvProgrammeEntretien.SortOrder

        ' The direction is kept as "1" for ascending and "2" for descending. An empty string means
        ' the grid was not sorted, and no sort is applied again.
        If lastSortOrder = System.Windows.Forms.SortOrder.Ascending Then
            sSensTri = "1"
        ElseIf lastSortOrder = System.Windows.Forms.SortOrder.Descending Then
            sSensTri = "2"
        End If

        Dim dataTable As New DataTable

        ' The SQL goes through ml_string, so translated text can replace it. TimeFrequency is
        ' built from the reminder settings. When svFreqRappelActif = 0 it is fixed text. When it
        ' is 1, svFreqNB gets a unit picked by svFreqType (1 days, 2 weeks, 3 months, 4 years),
        ' followed by " ou ", svFreqOdo and the odometer unit from
        ' RetStrTypeOdometre(NoSeqEnCours). Example: type 3, NB 6, Odo 10000 gives "6 mois ou
        ' 10000 " plus the unit. The formatting below uses the column positions 0 to 5 of this
        ' SELECT.
        FillDataGrid(dataTable, ml_string(2444, "SELECT svDescrService, " & _
         " (CASE WHEN svFreqRappelActif = 0 THEN 'Lorsque nécessaire' " & _
         "WHEN svFreqRappelActif = 1 THEN (CASE WHEN svFreqType = 1 THEN svFreqNB || ' jours' WHEN svFreqType = 2 THEN svFreqNB || ' semaines' WHEN svFreqType = 3 THEN svFreqNB || ' mois' WHEN svFreqType = 4 THEN svFreqNB || ' ans' end) || ' ou ' || svFreqOdo || ' ") & RetStrTypeOdometre(NoSeqEnCours) & ml_string(2589, "' END) AS TimeFrequency, " & _
         "(CASE  WHEN svLastPerformed IS NULL THEN 'N/A' ELSE svLastPerformed END) AS svLastPerformed, " & _
         " (svNextDueDate || ' ou ' || svNextDueOdo || ' ' || ' ") & RetStrTypeOdometre(NoSeqEnCours) & "') AS NextDue, svEtatEntretien, svNoSeq " & _
         "FROM ServicesVehicules WHERE svNoVehicule = " & NoVehicule.ToString)

        With dgvProgrammeEntretien

            .DataSource = dataTable

            ' The saved column belongs to the old binding, so the column with the same name is
            ' looked up among the new columns before sorting.
            If Not (LastSortedColumn Is Nothing) Then
                Dim i As Integer

                For i = 0 To .ColumnCount - 1
                    If .Columns.Item(i).Name = LastSortedColumn.Name Then
                        LastSortedColumn = .Columns.Item(i)
                        Exit For
                    End If
                Next

                If sSensTri = "1" Then
                    .Sort(LastSortedColumn, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSensTri = "2" Then
                    .Sort(LastSortedColumn, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Headers, widths and hidden columns are set by position, so they depend on the SELECT
            ' order above. The hidden columns 4 and 5 are given names here, so
            ' UpdDGVEtatEntretiens ("svEtatEntretien") and the NoSeqAPointer search (NoSeqColName)
            ' can find them by name.
            If MiseEnFormeAAppliquer(dgvProgrammeEntretien, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1880, "Entretien")
                .Columns(1).HeaderText = ml_string(1879, "Fréquence")
                .Columns(2).HeaderText = ml_string(1878, "Exécuté le")
                .Columns(3).HeaderText = ml_string(1876, "Prochain entretien")

                ' Each visible column's Tag holds the SQL column name or alias that feeds it.
                .Columns(0).Tag = "svDescrService"
                .Columns(1).Tag = "TimeFrequency"
                .Columns(2).Tag = "svLastPerformed"
                .Columns(3).Tag = "NextDue"

                .Columns(0).Width = g60LargColonneProgrammeEntretien0
                .Columns(1).Width = g61LargColonneProgrammeEntretien1
                .Columns(2).Width = g62LargColonneProgrammeEntretien2
                .Columns(3).Width = g63LargColonneProgrammeEntretien3

                .Columns(4).Visible = False
                .Columns(4).Name = "svEtatEntretien"
                .Columns(5).Visible = False
                .Columns(5).Name = NoSeqColName

            End If


            .RefreshEdit()

            ' Selects again the row positions saved by
            ' RemplirTabl_sTablSelectedRowsProgrammeEntretien, from row 0 of the array. The match
            ' is by position, not by svNoSeq, so after a change in sort or data the selection can
            ' land on another record.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                Dim i As Integer
                For i = 0 To NB_SelectedRowsEnCoursProgrammeEntretien - 1
                    .Rows(sTablSelectedRowsProgrammeEntretien(0, i)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            If (bPointeSurPremierEnreg = True And .Rows.Count > 0) Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' Zero means no request, so row 0 cannot be chosen this way; bPointeSurPremierEnreg
            ' does that. An index past the end is clamped: NoRowAPointer = 8 with 5 rows selects
            ' row 4.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()

                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Looks for the row whose hidden svNoSeq equals NoSeqAPointer. If none matches, the
            ' selection stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()

                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells(NoSeqColName).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' Scrolls to the first selected row. When nothing is selected, SelectedRows(0) throws,
            ' and the empty Catch leaves the scroll position as it was.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try

        End With

        RefreshNoSeqProgrammeEntretien()

    End Sub

    ''' <summary>
    ''' Colours each schedule row by its hidden svEtatEntretien value: 0 white, 1 yellow, 2 tomato.
    ''' Any other value leaves the row's colour unchanged. This needs the column name set in
    ''' RefreshDatagridProgrammeEntretien.
    ''' </summary>
    Public Sub UpdDGVEtatEntretiens()

        With dgvProgrammeEntretien

            If (.Rows.Count > 0) Then

                Dim i As Integer

                For i = 0 To .Rows.Count - 1
                    Select Case CInt(.Rows(i).Cells("svEtatEntretien").Value)
                        Case 0
                            .Rows(i).DefaultCellStyle.BackColor = Color.White
                        Case 1
                            .Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                        Case 2
                            .Rows(i).DefaultCellStyle.BackColor = Color.Tomato
                    End Select
                Next

            End If

        End With

    End Sub
    ''' <summary>
    ''' The first pass counts the selected rows, so the array can be sized (1, n-1); the second pass
    ''' fills it. Index 0 holds the grid row index and index 1 holds svNoSeq. Example: with rows 2
    ''' and 5 selected, (0,0)=2 and (0,1)=5. With nothing selected, the ReDim gives an empty second
    ''' dimension, and the reselect loop runs zero times.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsProgrammeEntretien()
        'Garder en mémoire les lignes sélectionnées

        NB_SelectedRowsEnCoursProgrammeEntretien = 0
        Dim i As Integer

        For i = 0 To dgvProgrammeEntretien.RowCount - 1
            If dgvProgrammeEntretien.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursProgrammeEntretien = NB_SelectedRowsEnCoursProgrammeEntretien + 1
            End If
        Next

        ReDim sTablSelectedRowsProgrammeEntretien(1, NB_SelectedRowsEnCoursProgrammeEntretien - 1)

        Dim ii As Integer = 0
        Dim iRow As Integer

        For iRow = 0 To dgvProgrammeEntretien.RowCount - 1
            If dgvProgrammeEntretien.Rows(iRow).Selected = True Then
                sTablSelectedRowsProgrammeEntretien(0, ii) = iRow
                sTablSelectedRowsProgrammeEntretien(1, ii) = dgvProgrammeEntretien.Rows(iRow).Cells("svNoSeq").Value
                ii = ii + 1
            End If
        Next


    End Sub
    Private Sub btnAjouterPieces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterPieces.Click
        AjouterPieces()
    End Sub
    Private Sub btnModifierPieces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierPieces.Click
        ModifierPieces()
    End Sub
    ''' <summary>
    ''' The Enabled check also covers the double-click path, which calls this method directly
    ''' without the button.
    ''' </summary>
    Public Sub ModifierPieces()

        If (btnModifierPieces.Enabled = False) Then
            Exit Sub
        End If

        ' NoSeqEnCours = 0 means no vehicle is selected. The inactive check reads veInactif from
        ' the row selected in DataGridView1.
        If (NoSeqEnCours = 0) Then
            MsgBox(ml_string(2304, "Vous devez sélectionner un enregistrement!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If


        ' The part selection is saved before the dialog opens, so the refresh afterwards
        ' (bPointeSurEnregModifie = True) can select the same row positions again.
        RemplirTabl_sTablSelectedRowsPieces()

        ' gNoSeqEnCours gets the part's piNoSeq and gActionEnCours is set to gModif before
        ' Frm_PiecesAjoutModif opens. bProvFrm_Main is True only while that modal dialog is open.
        gNoSeqEnCours = piNoSeqEnCoursPieces
        gActionEnCours = gModif

        ' NoSeqEnCoursPieces is 0 when the selected row has no DetailPiecesVE sequence. This
        ' happens for parts that appear only through maintenance details. In that case no edit
        ' dialog opens.
        If NoSeqEnCoursPieces > 0 Then
            bProvFrm_Main = True
            Frm_PiecesAjoutModif.ShowDialog()
            bProvFrm_Main = False
            RefreshDatagridPieces(NoSeqEnCours, True)
        Else
            Exit Sub
        End If

    End Sub
    Public Sub AjouterPieces()

        If (NoSeqEnCours = 0) Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        gNoPieceSelEnCours = 9999999

        bProvFrm_Main = True
        ' Frm_Pieces opens as a selection window. Its flag and bProvFrm_Main are reset once the
        ' modal dialog returns, and the parts grid is then reloaded.
        Frm_Pieces.bAsFenetreSelection = True

        Frm_Pieces.ShowDialog()

        Frm_Pieces.bAsFenetreSelection = False
        bProvFrm_Main = False

        RefreshDatagridPieces(Me.NoSeqEnCours)

    End Sub

    ''' <summary>
    ''' Deletes the DetailPiecesVE links of the selected part rows. It checks, in order: the access
    ''' level, whether the vehicle is inactive, and the user's confirmation.
    ''' </summary>
    Private Sub btnSupprimerPieces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerPieces.Click

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsPieces()
        If NB_SelectedRowsEnCoursPieces > 0 Then
            'on s'assure de la suppression voulue
            Dim sReponse As String
            ' The MsgBox result is compared as text with the enum names. With a YesNo box only No
            ' can end the method; the Cancel case cannot occur.
            sReponse = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case sReponse

                Case MsgBoxResult.No.ToString
                    Exit Sub

                Case MsgBoxResult.Cancel.ToString
                    'rien faire
                    Exit Sub
            End Select
        End If

        ' One DELETE per saved row, keyed on the dpvNoSeq taken from index 1. Rows whose NoSeq was
        ' null were saved as 0.
        Dim i As Integer

        For i = 0 To NB_SelectedRowsEnCoursPieces - 1
            ExecuteQuery("DELETE FROM DetailPiecesVE WHERE dpvNoSeq = " & sTablSelectedRowsPieces(1, i))
        Next

        ' After deleting, the grid is reloaded with the first row selected.
        RefreshDatagridPieces(NoSeqEnCours, , , True)

        RefreshNoSeqPieces()


    End Sub
    ''' <summary>
    ''' Selects the first row when rows exist but none is selected. It then copies the hidden NoSeq
    ''' (dpvNoSeq), piNoSeq and DateEntretien of the selected row into the form fields. When nothing
    ''' can be selected, these fields are reset to 0 and "1901-01-01".
    ''' </summary>
    Public Sub RefreshNoSeqPieces()
        With dgvPieces

            If (.Rows.Count > 0 And .SelectedRows.Count = 0) Then
                .Rows(0).Selected = True
            End If

            If (.SelectedRows.Count > 0) Then

                ' NoSeq is null for rows from the second half of the UNION whose part has no
                ' DetailPiecesVE link for this vehicle.
                If .SelectedRows(0).Cells("NoSeq").Value Is DBNull.Value Then
                    NoSeqEnCoursPieces = 0
                Else
                    NoSeqEnCoursPieces = .SelectedRows(0).Cells("NoSeq").Value
                End If

                piNoSeqEnCoursPieces = .SelectedRows(0).Cells("piNoSeq").Value

                If .SelectedRows(0).Cells("DateEntretien").Value Is DBNull.Value Then
                    ' "1901-01-01" marks a part with no known usage date. It disables
                    ' btnAccesEntretien below.
                    DateDernUtilisationPiece = "1901-01-01"
                Else
                    DateDernUtilisationPiece = CDate(.SelectedRows(0).Cells("DateEntretien").Value)
                End If
            Else
                NoSeqEnCoursPieces = 0
                piNoSeqEnCoursPieces = 0
                DateDernUtilisationPiece = "1901-01-01"
            End If

            If DateDernUtilisationPiece = "1901-01-01" Then
                btnAccesEntretien.Enabled = False
            Else
                btnAccesEntretien.Enabled = True
            End If


            ' The delete button is enabled only when NoSeq is not 0 and
            ' gNA_VE_PiecesUtiliseesGaranties = 3. When NoSeq is not 0 but the level is something
            ' else, the button keeps its previous Enabled state.
            If NoSeqEnCoursPieces = 0 Then
                btnSupprimerPieces.Enabled = False
            Else
                If gNA_VE_PiecesUtiliseesGaranties = 3 Then
                    btnSupprimerPieces.Enabled = True
                End If
            End If

        End With
    End Sub

    Private Sub dgvPieces_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPieces.CellDoubleClick
        ' The name of the double-clicked column is stored in gChampsAModifier before the edit
        ' starts.
        gChampsAModifier = dgvPieces.Columns.Item(e.ColumnIndex).Name
        ModifierPieces()
    End Sub


    ''' <summary>
    ''' The selection state is read again after each mouse or key selection change, so the buttons
    ''' and fields follow the current row.
    ''' </summary>
    Private Sub dgvPieces_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPieces.CellMouseUp
        RefreshNoSeqPieces()
    End Sub
    Private Sub dgvPieces_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPieces.KeyUp

        RefreshNoSeqPieces()
    End Sub


    ''' <summary>
    ''' Runs after every binding, so rows are recoloured each time RefreshDatagridPieces assigns a
    ''' new DataSource.
    ''' </summary>
    Private Sub dgvPieces_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvPieces.DataBindingComplete

        UpdDGVEtatPieces()

    End Sub

    ''' <summary>
    ''' Colours each part row by its warranty expiry. A null date gives white, a date before today
    ''' gives dark orange, and today or later gives spring green. Example: a part expiring yesterday
    ''' is orange; one expiring today is green.
    ''' </summary>
    Public Sub UpdDGVEtatPieces()

        With dgvPieces

            If (.Rows.Count > 0) Then

                Dim i As Integer

                For i = 0 To .Rows.Count - 1

                    If .Rows(i).Cells("DateExpireGarantie").Value Is DBNull.Value Then
                        .Rows(i).DefaultCellStyle.BackColor = Color.White
                    Else
                        If CDate(.Rows(i).Cells("DateExpireGarantie").Value) < Date.Today Then
                            .Rows(i).DefaultCellStyle.BackColor = Color.DarkOrange
                        ElseIf CDate(.Rows(i).Cells("DateExpireGarantie").Value) >= Date.Today Then
                            .Rows(i).DefaultCellStyle.BackColor = Color.SpringGreen
                        Else
                            .Rows(i).DefaultCellStyle.BackColor = Color.Transparent
                        End If
                    End If

                Next

            End If

        End With

    End Sub
    ''' <summary>
    ''' After the column dialog closes, the grid is reloaded with bMiseEnFormeVisuelle = True. It
    ''' selects again the positions last saved in sTablSelectedRowsPieces, because this handler does
    ''' not save them again.
    ''' </summary>
    Private Sub AffichercacherDesColonnesPiecesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAfficherColonnes.Click

        Frm_GestionColonnesPieces.ShowDialog()

        RefreshDatagridPieces(Me.NoSeqEnCours, True, , , True)

        RefreshNoSeqPieces()

    End Sub
    ''' <summary>
    ''' Reloads the parts grid of NoVehicule. Sort restore, selection options and scrolling work as
    ''' in RefreshDatagridProgrammeEntretien, and the same later-wins order applies.
    ''' </summary>
    Public Sub RefreshDatagridPieces(ByVal NoVehicule As Integer, _
                                    Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                                    Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
                                    Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
                                    Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
                                    Optional ByVal NoRowAPointer As Integer = 0, _
                                    Optional ByVal NoSeqAPointer As Integer = 0)


        Dim sSensTri As String = ""

        Dim LastSortedColumn As DataGridViewColumn = dgvPieces.SortedColumn
        Dim lastSortOrder As SortOrder = dgvPieces.SortOrder

        If lastSortOrder = System.Windows.Forms.SortOrder.Ascending Then
            sSensTri = "1"
        ElseIf lastSortOrder = System.Windows.Forms.SortOrder.Descending Then
            sSensTri = "2"
        End If

        Dim dataTable As New DataTable

        ' A UNION of two queries. The first lists parts linked to the vehicle in DetailPiecesVE.
        ' Its subqueries take the latest usage date and the latest warranty expiry from
        ' DetailEntretiens rows of this vehicle. The second lists parts found only through those
        ' DetailEntretiens rows, with dpvNoSeq looked up separately, which can make it null. For
        ' each detail, the date comes from entDate, panDateDebut or WODATEDEMANDE, chosen by the
        ' deLieAUnePanne and deLieAUnWorkOrder flags. The sixth column of the first SELECT has no
        ' alias, so column 5 is named explicitly below.
        FillDataGrid(dataTable, "SELECT piNumero, piDescription, piManufacturier, foNom, piCout, " & _
            "(SELECT MAX((CASE WHEN (deLieAUnePanne = 0 AND deLieAUnWorkOrder = 0) THEN (entDate) WHEN deLieAUnePanne = 1 THEN (panDateDebut) WHEN deLieAUnWorkOrder = 1 THEN (WODATEDEMANDE) " & _
            "END)) FROM  DetailEntretiens" & _
            " LEFT JOIN Pannes ON panNoSeq = deNoEntretien AND deLieAUnePanne = 1 LEFT JOIN WorkOrders ON woNoSeq = deNoEntretien AND deLieAUnWorkOrder = 1 LEFT JOIN " & _
            "Entretiens ON entNoSeq = deNoEntretien AND deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 " & _
            "  WHERE (entNoVehicule = " & NoVehicule.ToString & " or panNoVehicule = " & NoVehicule.ToString & " or woNoVehicule = " & NoVehicule.ToString & ")  AND deNoPiece = piNoSeq) " & _
            ",(SELECT MAX(DEDATEEXPIRATIONGARANTIE) FROM  DetailEntretiens" & _
            " LEFT JOIN Entretiens ON entNoSeq = deNoEntretien  AND deLieAUnePanne = 0" & _
            " LEFT JOIN WorkOrders ON woNoSeq = deNoEntretien AND deLieAUnWorkOrder = 1 LEFT JOIN Pannes ON panNoSeq = deNoEntretien AND deLieAUnePanne = 1 " & _
            " WHERE DEPIECEGARANTIE = 1 AND (entNoVehicule = " & NoVehicule.ToString & " or panNoVehicule = " & NoVehicule.ToString & " or woNoVehicule = " & NoVehicule.ToString & ") AND deNoPiece = piNoSeq) AS DateExpireGarantie " & _
            ", dpvNoSeq, piNoSeq FROM DetailPiecesVE  " & _
            " JOIN Pieces ON dpvNoPieces = piNoSeq LEFT JOIN Fournisseurs ON foNoSeq = piNoFourn WHERE dpvNoVE = " & NoVehicule.ToString & _
            " UNION SELECT  piNumero, piDescription, piManufacturier, foNom, piCout, " & _
            "(CASE WHEN (deLieAUnePanne = 0 AND deLieAUnWorkOrder = 0) THEN MAX(entDate) WHEN deLieAUnePanne = 1 THEN MAX(panDateDebut) WHEN deLieAUnWorkOrder = 1 THEN MAX(WODATEDEMANDE) " & _
            "END) AS DateEntretien, " & _
            "CASE WHEN DEPIECEGARANTIE = 1 THEN MAX(DEDATEEXPIRATIONGARANTIE) ELSE NULL END  AS DateExpireGarantie," & _
            " (SELECT MAX(dpvNoSeq) FROM DetailPiecesVE WHERE dpvNoPieces = deNoPiece AND dpvNoVE = " & NoVehicule.ToString & ") AS dpvNoSeq, piNoSeq" & _
            " FROM DetailEntretiens" & _
            " LEFT JOIN Pannes ON panNoSeq = deNoEntretien AND deLieAUnePanne = 1 LEFT JOIN WorkOrders ON woNoSeq = deNoEntretien AND deLieAUnWorkOrder = 1 LEFT JOIN" & _
            " Entretiens ON entNoSeq = deNoEntretien AND deLieAUnePanne = 0 AND deLieAUnWorkOrder = 0" & _
            " JOIN Pieces ON deNoPiece = piNoSeq LEFT JOIN Fournisseurs ON foNoSeq = piNoFourn WHERE entNoVehicule = " & NoVehicule.ToString & " OR panNoVehicule = " & NoVehicule.ToString & " OR woNoVehicule = " & NoVehicule.ToString & _
            " GROUP BY piNumero, piDescription, piManufacturier, foNom, piCout,DEPIECEGARANTIE, deNoPiece,dpvNoSeq, deLieAUnePanne,deLieAUnWorkOrder,piNoSeq")


        With dgvPieces

            .DataSource = dataTable

            If Not (LastSortedColumn Is Nothing) Then
                Dim i As Integer

                For i = 0 To .ColumnCount - 1
                    If .Columns.Item(i).Name = LastSortedColumn.Name Then
                        LastSortedColumn = .Columns.Item(i)
                        Exit For
                    End If
                Next

                If sSensTri = "1" Then
                    .Sort(LastSortedColumn, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSensTri = "2" Then
                    .Sort(LastSortedColumn, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Column positions follow the SELECT. Dates use the "d" short-date format, cost uses
            ' the "c" currency format, and all three are right-aligned.
            If MiseEnFormeAAppliquer(dgvPieces, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1529, "Numéro")
                .Columns(1).HeaderText = ml_string(1528, "Description")
                .Columns(2).HeaderText = ml_string(1681, "Manufacturier")
                .Columns(3).HeaderText = ml_string(1680, "Fournisseur")
                .Columns(4).HeaderText = ml_string(2012, "Coût un.")
                .Columns(5).HeaderText = ml_string(2306, "Dernière utilisation le :")
                .Columns(6).HeaderText = ml_string(2305, "Pièce garantie jusqu'au :")

                .Columns(0).Tag = "piNumero"
                .Columns(1).Tag = "piDescription"
                .Columns(2).Tag = "PIMANUFACTURIER"
                .Columns(3).Tag = "foNom"
                .Columns(4).Tag = "piCout"
                .Columns(5).Tag = "DateEntretien"
                .Columns(6).Tag = "DateExpireGarantie"


                .Columns(5).DefaultCellStyle.Format = "d"
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(6).DefaultCellStyle.Format = "d"
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(4).DefaultCellStyle.Format = "c"
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(0).Width = g97LargColonnePiecesUtilisees0
                .Columns(1).Width = g98LargColonnePiecesUtilisees1
                .Columns(2).Width = g99LargColonnePiecesUtilisees2
                .Columns(3).Width = g100LargColonnePiecesUtilisees3
                .Columns(4).Width = g101LargColonnePiecesUtilisees4
                .Columns(5).Width = g102LargColonnePiecesUtilisees5
                .Columns(6).Width = g103LargColonnePiecesUtilisees6

                ' Fixed names let UpdDGVEtatPieces, RefreshNoSeqPieces and
                ' RemplirTabl_sTablSelectedRowsPieces read these cells by name.
                .Columns(5).Name = "DateEntretien"
                .Columns(6).Name = "DateExpireGarantie"

                ' Columns 7 (dpvNoSeq, named NoSeq) and 8 (piNoSeq) stay hidden. Each of the seven
                ' visible columns is then shown or hidden by its g104–g110 setting, where 0 hides
                ' it.
                .Columns(7).Visible = False
                .Columns(7).Name = "NoSeq"
                .Columns(8).Visible = False
                .Columns(8).Name = "piNoSeq"

                'définir si la colonne doit être visible ou non
                If g104ColonneEntretien0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If

                If g105ColonneEntretien1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If

                If g106ColonneEntretien2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If

                If g107ColonneEntretien3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If

                If g108ColonneEntretien4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If

                If g109ColonneEntretien5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If

                If g110ColonneEntretien6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If


            End If


            .RefreshEdit()
            ' A saved row index that is not below the new row count is skipped. For example, after
            ' rows were removed, index 5 on a 4-row grid selects nothing.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                Dim i As Integer
                For i = 0 To NB_SelectedRowsEnCoursPieces - 1
                    If CInt(sTablSelectedRowsPieces(0, i)) < .Rows.Count Then .Rows(sTablSelectedRowsPieces(0, i)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If
            If (bPointeSurPremierEnreg = True And .Rows.Count > 0) Then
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
            ' Looks for the row whose hidden NoSeq (dpvNoSeq) equals NoSeqAPointer. If none
            ' matches, nothing stays selected.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()

                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells("NoSeq").Value) = NoSeqAPointer Then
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

        ' Copies the new selection into NoSeqEnCoursPieces and the related fields, and updates the
        ' buttons.
        RefreshNoSeqPieces()

    End Sub
    ''' <summary>
    ''' Same two-pass layout as the schedule version: row index at index 0, NoSeq at index 1. A null
    ''' NoSeq is stored as 0, so the delete loop receives 0 for parts that have no DetailPiecesVE
    ''' link.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsPieces()
        'Garder en mémoire les lignes sélectionnées

        NB_SelectedRowsEnCoursPieces = 0
        Dim i As Integer

        For i = 0 To dgvPieces.RowCount - 1
            If dgvPieces.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursPieces = NB_SelectedRowsEnCoursPieces + 1
            End If
        Next

        ReDim sTablSelectedRowsPieces(1, NB_SelectedRowsEnCoursPieces - 1)

        Dim ii As Integer = 0
        Dim iRow As Integer

        For iRow = 0 To dgvPieces.RowCount - 1
            If dgvPieces.Rows(iRow).Selected = True Then
                sTablSelectedRowsPieces(0, ii) = iRow
                If dgvPieces.Rows(iRow).Cells("NoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsPieces(1, ii) = 0
                Else
                    sTablSelectedRowsPieces(1, ii) = dgvPieces.Rows(iRow).Cells("NoSeq").Value
                End If

                ii = ii + 1
            End If
        Next


    End Sub
    ''' <summary>
    ''' Adds fuel entries by handing over to AjouterPleinsEssence.
    ''' </summary>
    Private Sub btnAjouterPleinsEssence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterPleinsEssence.Click
        AjouterPleinsEssence()

    End Sub

End Class
