Imports System.ComponentModel

''' <summary>
''' Lists revenue records for every vehicle in one grid, filtered by four vehicle text fields and
''' four lookup combos. It opens the add/edit dialog through shared globals and deletes selected
''' records. Column widths, column visibility and window size are kept in gTablFichier and written
''' to config.cfg.
''' </summary>
Public Class Frm_RevenusListeGlobale

    ''' <summary>
    ''' Number of grid rows selected at the last call to RemplirTabl_sTablSelectedRowsRevenus. It
    ''' bounds the loops over sTablSelectedRowsRevenus in RefreshDatagridRevenus and in the delete
    ''' handler.
    ''' </summary>
    Private NB_SelectedRowsEnCoursRevenus As Integer
    ''' <summary>
    ''' Two rows per selected grid row. Row 0 holds the grid row index and row 1 holds that row's
    ''' rvNoSeq. RefreshDatagridRevenus reselects rows by row 0, and the delete handler deletes
    ''' records by row 1.
    ''' </summary>
    Private sTablSelectedRowsRevenus(,) As Integer
    ''' <summary>
    ''' rvNoSeq of the first selected row, or 0 when nothing is selected. RefreshNoSeqRevenus sets
    ''' it, and ModifierRevenus and the Modify/Delete button states depend on it.
    ''' </summary>
    Public NoSeqEnCoursRevenus As Long
    Public lNoVehicule As Long
    Public pNoSeqAPointer As Long
    Public NoSeqVehiculeEnCours As Long = 0

    Dim bDataBindingEnCours As Boolean = False

    Dim NB_SelectedRowsEnCours As Integer
    Dim sTablSelectedRows(,) As Integer
    ''' <summary>
    ''' Stays False while VisibleChanged fills the combos and sets SelectedIndex. This keeps the
    ''' shared SelectedIndexChanged handler from reloading the grid before the search arrays and the
    ''' other combos are ready.
    ''' </summary>
    Dim bFormLoadFini As Boolean = False
    ''' <summary>
    ''' Form-level counter used by the combo-filling loop in VisibleChanged.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Form-level reader used only while filling the combos. The delete handler declares its own
    ''' local reader with the same name.
    ''' </summary>
    Dim FBReader As OleDb.OleDbDataReader
    ''' <summary>
    ''' One search text per field in sChampsRecherche. It is sized to NB_ChampsRecherche each time
    ''' the form is shown and passed to RetClauseWHERESelonRech.
    ''' </summary>
    Public sTxt_Rech() As String
    ''' <summary>
    ''' Number of lookup combos filled from the database. sTableComboBox and sChampsComboBox each
    ''' get one row per combo: column 0 holds the table name or field list, and column 1 holds the
    ''' ComboBox_Rech suffix as text.
    ''' </summary>
    Public NB_ComboBox As Integer = 4
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String

    ''' <summary>
    ''' Must match the number of vehicle search columns assigned in VisibleChanged, because every
    ''' search array is sized from it.
    ''' </summary>
    Public Const NB_ChampsRecherche As Integer = 4
    ''' <summary>
    ''' Column expressions searched by the text boxes. Each is stored already wrapped in UPPER(...)
    ''' before the first grid load.
    ''' </summary>
    Dim sChampsRecherche() As String
    Dim sTitreChampsRecherche() As String
    Dim sTypeChampsRecherche() As String
    ''' <summary>
    ''' Passed to FormKeyDown and FormKeyUp together with the field count.
    ''' </summary>
    Dim sMemChampsRecherche() As String

    ''' <summary>
    ''' Passed to RetClauseWHERESelonRech. Nothing in this form changes it from empty.
    ''' </summary>
    Public sClauseGroupBy As String = ""

#Region "FONCTIONS ET SUBS PROPRES A L'ETAT ACTIF DU PROGRAMME"

    ''' <summary>
    ''' Builds the full grid query. The 18 select items are read by position elsewhere:
    ''' RefreshDatagridRevenus sets headers, formats and widths on columns 0 to 16 and hides column
    ''' 17 (rvNoSeq). Adding or reordering a select item therefore means changing those indexes, the
    ''' width and visibility globals, and the ColumnWidthChanged mapping.
    ''' </summary>
    Function RetQueryGrid() As String


        ' Type 1 revenues take their date and rental columns from the rental fields. Type 2 takes
        ' RVDATEAUTRETYPE and shows 'N/A' in the start, end and hours columns. Distance is
        ' computed only when both odometers are above zero: 1200 and 1350 give 150, while 0 and
        ' 1350 give NULL. Odometer unit codes 1/2/3 become Km, Miles or Hres.
        RetQueryGrid = "SELECT (CASE WHEN rvTypeRevenu = 1 THEN CAST(rvDebutLocation AS Date) WHEN rvTypeRevenu = 2 THEN CAST(RVDATEAUTRETYPE AS Date) end) AS RvDate, (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, stvDescription, sdeDescription, gvCode, clNom, (CASE WHEN rvTypeRevenu = 1 THEN 'Revenu de location' WHEN rvTypeRevenu = 2 THEN 'Autre type de revenu - ' || rvDescription end) AS Description, (TRIM(CASE WHEN rvTypeRevenu = 1 THEN CAST(rvDebutLocation AS Date) WHEN rvTypeRevenu = 2 THEN 'N/A' end)), (TRIM(CASE WHEN rvTypeRevenu = 1 THEN CAST(rvRetourLocation AS Date) WHEN rvTypeRevenu = 2 THEN 'N/A' end)), (TRIM(CASE WHEN rvTypeRevenu = 1 THEN rvTotalHeures WHEN rvTypeRevenu = 2 THEN 'N/A' end)), rvMontant, rvOdometre, rvOdometreFin, (CASE WHEN rvOdometreFin > 0 AND rvOdometre> 0 THEN (rvOdometreFin - rvOdometre) ELSE NULL END) AS DistParcourue,(CASE WHEN veLectureOdometreEn = 1 THEN 'Km' WHEN veLectureOdometreEn = 2 THEN 'Miles' WHEN veLectureOdometreEn = 3 THEN 'Hres' end) AS TypeOdometre, rvNoFacture, rvNote, rvNoSeq " & _
            " FROM Revenus JOIN Vehicules ON veNoSeq = rvNoVehicule LEFT JOIN Clients ON clNoSeq = rvNoClient LEFT JOIN SF_TypeVehicule ON stvNoSeq = VENOSF_TYPEVEHICULE LEFT JOIN SF_Departement ON sdeNoSeq = VENOSF_Departement LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES "
        ' The filters go between the joins and the ORDER BY. The sort repeats the date CASE
        ' expression, so the newest revenue of either type comes first.
        RetQueryGrid = RetQueryGrid & RetClauseWHERE() & _
            " ORDER BY (CASE WHEN rvTypeRevenu = 1 THEN CAST(rvDebutLocation AS Date) WHEN rvTypeRevenu = 2 THEN CAST(RVDATEAUTRETYPE AS Date) end) DESC"

    End Function

    ''' <summary>
    ''' Joins the text-search clause to one equality filter per lookup combo. Each combo's first
    ''' item "*" has value 0, which adds no filter. For example, a department item with value 7 adds
    ''' " AND VENOSF_Departement = 7 ". Each combo needs a selected item, which VisibleChanged
    ''' provides by selecting index 0.
    ''' </summary>
    Function RetClauseWHERE() As String

        Dim sClauseWHERERech As String
        Dim sClauseWHERERechClient As String

        ' Runs on this form and GroupBox1 before sTxt_Rech is read on the next line.
        RetTexteRech(Me, True, GroupBox1)
        sClauseWHERERech = Module1.RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

        Dim sClauseWHERE_TypeVehicule As String
        Dim sClauseWHERE_Departement As String
        Dim sClauseWHERE_GroupeVehicules As String

        If CType(ComboBox_Rech3.SelectedItem, Module1.ValueDescriptionPair).Value > 0 Then
            sClauseWHERE_TypeVehicule = " AND VENOSF_TYPEVEHICULE = " & CType(ComboBox_Rech3.SelectedItem, Module1.ValueDescriptionPair).Value.ToString & " "
        Else
            sClauseWHERE_TypeVehicule = " "
        End If

        If CType(ComboBox_Rech4.SelectedItem, Module1.ValueDescriptionPair).Value > 0 Then
            sClauseWHERE_Departement = " AND VENOSF_Departement = " & CType(ComboBox_Rech4.SelectedItem, Module1.ValueDescriptionPair).Value.ToString & " "
        Else
            sClauseWHERE_Departement = " "
        End If

        If CType(ComboBox_Rech5.SelectedItem, Module1.ValueDescriptionPair).Value > 0 Then
            sClauseWHERE_GroupeVehicules = " AND VENOGROUPEVEHICULES = " & CType(ComboBox_Rech5.SelectedItem, Module1.ValueDescriptionPair).Value.ToString & " "
        Else
            sClauseWHERE_GroupeVehicules = " "
        End If

        ' The client filter tests the revenue's own rvNoClient. The other three filters test
        ' columns of the joined vehicle.
        If CType(ComboBox_Rech6.SelectedItem, Module1.ValueDescriptionPair).Value > 0 Then
            sClauseWHERERechClient = " AND rvNoClient = " & CType(ComboBox_Rech6.SelectedItem, Module1.ValueDescriptionPair).Value.ToString() & " "
        Else
            sClauseWHERERechClient = " "
        End If

        ' An unused filter contributes a single space, so the concatenation stays valid whichever
        ' combos are set.
        RetClauseWHERE = sClauseWHERERech & sClauseWHERE_TypeVehicule & sClauseWHERE_Departement & sClauseWHERE_GroupeVehicules & sClauseWHERERechClient

    End Function

    ''' <summary>
    ''' Opens the edit dialog for the current record after three guards: the Modify button must be
    ''' enabled, the access level must allow editing, and a record must be selected. The button
    ''' check also blocks double-click editing when RefreshNoSeqRevenus or VisibleChanged left the
    ''' button disabled.
    ''' </summary>
    Public Sub ModifierRevenus()

        If Not btnModifierRevenus.Enabled Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursRevenus = 0 Then
            MsgBox(MLString.ml_string(2689, "Vous devez sélectionner un revenus!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Captures the selection before the dialog opens, so RefreshDatagridRevenus(True) can
        ' reselect the same row positions afterwards.
        RemplirTabl_sTablSelectedRowsRevenus()
        ' The dialog gets its record number and mode from these globals rather than from
        ' parameters.
        gNoSeqRevenusEnCours = NoSeqEnCoursRevenus
        gActionRevenusEnCours = gModif

        If gNoSeqRevenusEnCours > 0 Then
            ' Marks, only for the time the modal dialog is open, that it was opened from this
            ' list. The flag is reset as soon as ShowDialog returns.
            bProvFrm_RevenusListeGlobale = True
            Frm_RevenusAjoutModif.ShowDialog()
            bProvFrm_RevenusListeGlobale = False
        End If

    End Sub

    Private Sub DataGridViewRevenus_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRevenus.CellDoubleClick

        ' Passes the name of the double-clicked column in gChampsAModifier before opening the edit
        ' dialog.
        gChampsAModifier = Me.dgvRevenus.Columns(e.ColumnIndex).Name

        ModifierRevenus()

    End Sub

    Private Sub DataGridViewRevenus_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRevenus.CellMouseUp

        ' Resyncs the current record after a mouse selection, since the grid's selection can
        ' change without a refresh.
        RefreshNoSeqRevenus()

    End Sub

    ''' <summary>
    ''' Saves a resized width both in the matching global and in gTablFichier. Grid column i maps to
    ''' slot 493+i: dragging column 5 to 120 pixels sets g498 and gTablFichier(498) to 120. The
    ''' whole array is then rewritten to config.cfg. Column 17, the hidden key, has no slot. Setting
    ''' widths in RefreshDatagridRevenus can also raise this event.
    ''' </summary>
    Private Sub dgvRevenus_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvRevenus.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0 : g493LargColonneRevenusGlobal0 = e.Column.Width : gTablFichier(493) = g493LargColonneRevenusGlobal0
            Case 1 : g494LargColonneRevenusGlobal1 = e.Column.Width : gTablFichier(494) = g494LargColonneRevenusGlobal1
            Case 2 : g495LargColonneRevenusGlobal2 = e.Column.Width : gTablFichier(495) = g495LargColonneRevenusGlobal2
            Case 3 : g496LargColonneRevenusGlobal3 = e.Column.Width : gTablFichier(496) = g496LargColonneRevenusGlobal3
            Case 4 : g497LargColonneRevenusGlobal4 = e.Column.Width : gTablFichier(497) = g497LargColonneRevenusGlobal4
            Case 5 : g498LargColonneRevenusGlobal5 = e.Column.Width : gTablFichier(498) = g498LargColonneRevenusGlobal5
            Case 6 : g499LargColonneRevenusGlobal6 = e.Column.Width : gTablFichier(499) = g499LargColonneRevenusGlobal6
            Case 7 : g500LargColonneRevenusGlobal7 = e.Column.Width : gTablFichier(500) = g500LargColonneRevenusGlobal7
            Case 8 : g501LargColonneRevenusGlobal8 = e.Column.Width : gTablFichier(501) = g501LargColonneRevenusGlobal8
            Case 9 : g502LargColonneRevenusGlobal9 = e.Column.Width : gTablFichier(502) = g502LargColonneRevenusGlobal9
            Case 10 : g503LargColonneRevenusGlobal10 = e.Column.Width : gTablFichier(503) = g503LargColonneRevenusGlobal10
            Case 11 : g504LargColonneRevenusGlobal11 = e.Column.Width : gTablFichier(504) = g504LargColonneRevenusGlobal11
            Case 12 : g505LargColonneRevenusGlobal12 = e.Column.Width : gTablFichier(505) = g505LargColonneRevenusGlobal12
            Case 13 : g506LargColonneRevenusGlobal13 = e.Column.Width : gTablFichier(506) = g506LargColonneRevenusGlobal13
            Case 14 : g507LargColonneRevenusGlobal14 = e.Column.Width : gTablFichier(507) = g507LargColonneRevenusGlobal14
            Case 15 : g508LargColonneRevenusGlobal15 = e.Column.Width : gTablFichier(508) = g508LargColonneRevenusGlobal15
            Case 16 : g509LargColonneRevenusGlobal16 = e.Column.Width : gTablFichier(509) = g509LargColonneRevenusGlobal16
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub DataGridViewRevenus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRevenus.KeyUp

        ' Keyboard navigation changes the selection too, so the current record is read again after
        ' each key.
        RefreshNoSeqRevenus()

    End Sub

    ''' <summary>
    ''' Makes sure a row is selected whenever the grid has rows. It then takes rvNoSeq from
    ''' SelectedRows(0) and updates the buttons and the record counter. With no rows, the number
    ''' becomes 0 and Modify/Delete are disabled.
    ''' </summary>
    Public Sub RefreshNoSeqRevenus()

        If dgvRevenus.Rows.Count > 0 And dgvRevenus.SelectedRows.Count = 0 Then

            dgvRevenus.Rows.Item(0).Selected = True

        End If

        If dgvRevenus.SelectedRows.Count > 0 Then
            ' Reads the hidden last column, which RefreshDatagridRevenus names "rvNoSeq".
            NoSeqEnCoursRevenus = CType(dgvRevenus.SelectedRows(0).Cells("rvNoSeq").Value, Long)
        Else
            NoSeqEnCoursRevenus = 0
        End If

        If NoSeqEnCoursRevenus = 0 Then
            btnSupprimerRevenus.Enabled = False
            btnModifierRevenus.Enabled = False
        Else
            ' Only access level 3 enables Modify/Delete here. Any other level leaves the buttons
            ' in their current state.
            If gNA_VE_Revenus = 3 Then
                btnSupprimerRevenus.Enabled = True
                btnModifierRevenus.Enabled = True
            End If
        End If

        RefreshFeuille()

    End Sub

    ''' <summary>
    ''' Opens the same dialog as ModifierRevenus in add mode. Record number 0 together with gAjout
    ''' marks a new revenue. This method does no access check of its own; it relies on the Add
    ''' button being disabled.
    ''' </summary>
    Public Sub AjouterRevenus()

        gNoSeqRevenusEnCours = 0
        gActionRevenusEnCours = gAjout

        bProvFrm_RevenusListeGlobale = True
        Frm_RevenusAjoutModif.ShowDialog()
        bProvFrm_RevenusListeGlobale = False

    End Sub

    ''' <summary>
    ''' Reloads the grid from RetQueryGrid, puts back the user's sort, and optionally reapplies
    ''' headers, formats, widths and visibility. The selection options run in order, and each clears
    ''' the previous selection, so the last one that applies wins: stored rows, last row, first row,
    ''' NoRowAPointer, NoSeqAPointer. For example, (, , True) selects row 0.
    ''' </summary>
    Public Sub RefreshDatagridRevenus(Optional ByVal bPointeSurEnregModifie As Boolean = False, _
        Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
        Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
        Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
        Optional ByVal NoRowAPointer As Integer = 0, _
        Optional ByVal NoSeqAPointer As Integer = 0)

        Dim I As Integer
        Dim CurrentColumn As DataGridViewColumn
        Dim CurrentOrder As SortOrder
        Dim iTypeOrder As String = ""

        ' Keeps the sorted column and direction before the data source is replaced. iTypeOrder
        ' stays "" when the grid is unsorted, and then no sort is applied.
        CurrentColumn = dgvRevenus.SortedColumn
        CurrentOrder = dgvRevenus.SortOrder

        If CurrentOrder = SortOrder.Ascending Then
            iTypeOrder = "1"
        ElseIf CurrentOrder = SortOrder.Descending Then
            iTypeOrder = "2"
        End If

        Dim datTbl As New DataTable
        Module1.FillDataGrid(datTbl, RetQueryGrid)

        With dgvRevenus

            .DataSource = datTbl

            If Not CurrentColumn Is Nothing Then

                ' The sorted column is looked up again by name so that Sort receives a column that
                ' belongs to the grid after rebinding.
                For I = 0 To .ColumnCount - 1

                    If .Columns(I).Name = CurrentColumn.Name Then
                        CurrentColumn = .Columns(I)
                        Exit For
                    End If

                Next

                If iTypeOrder = "1" Then
                    .Sort(CurrentColumn, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf iTypeOrder = "2" Then
                    .Sort(CurrentColumn, System.ComponentModel.ListSortDirection.Descending)
                End If

            End If

            ' Formatting is applied only when MiseEnFormeAAppliquer returns True for this grid and
            ' flag. The indexes below follow the select order of RetQueryGrid.
            If MiseEnFormeAAppliquer(dgvRevenus, bMiseEnFormeVisuelle) Then

                ' Header texts come from MLString by message number, with the French text as the
                ' fallback.
                .Columns(0).HeaderText = MLString.ml_string(1617, "Date")
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderText = MLString.ml_string(2239, "Véhicule (numéro/marque/modèle/année/plaque)")
                .Columns(2).HeaderText = MLString.ml_string(1469, "Type de véhicule")
                .Columns(3).HeaderText = MLString.ml_string(2384, "Departement")
                .Columns(4).HeaderText = MLString.ml_string(1466, "Groupe")
                .Columns(5).HeaderText = MLString.ml_string(2680, "Client")
                .Columns(6).HeaderText = MLString.ml_string(1528, "Description")
                .Columns(7).HeaderText = MLString.ml_string(2682, "Début location")
                .Columns(8).HeaderText = MLString.ml_string(2683, "Fin location")
                .Columns(9).HeaderText = MLString.ml_string(2684, "Nbre heures")
                .Columns(10).HeaderText = MLString.ml_string(2348, "Montant")
                .Columns(11).HeaderText = MLString.ml_string(1872, "Odo. début")
                .Columns(12).HeaderText = MLString.ml_string(1871, "Odo. fin")
                .Columns(13).HeaderText = MLString.ml_string(1736, "Distance parcourue")
                .Columns(14).HeaderText = MLString.ml_string(2383, "Unité odo.")
                .Columns(15).HeaderText = MLString.ml_string(2349, "# Réf.")
                .Columns(16).HeaderText = MLString.ml_string(1609, "Note")

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' Format strings: n2 is two decimals for hours, c is currency in the current
                ' culture, and n0 is whole numbers for the odometer and distance columns.
                .Columns(9).DefaultCellStyle.Format = "n2"
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(10).DefaultCellStyle.Format = "c"
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(11).DefaultCellStyle.Format = "n0"
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(12).DefaultCellStyle.Format = "n0"
                .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(13).DefaultCellStyle.Format = "n0"
                .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' The record key stays in the data but is hidden, and it is renamed so every
                ' lookup can use Cells("rvNoSeq").
                .Columns(17).Visible = False
                .Columns(17).Name = "rvNoSeq"

                ' Widths come from the globals that ColumnWidthChanged saves, using the same
                ' mapping: column i uses g(493+i).
                .Columns(0).Width = g493LargColonneRevenusGlobal0
                .Columns(1).Width = g494LargColonneRevenusGlobal1
                .Columns(2).Width = g495LargColonneRevenusGlobal2
                .Columns(3).Width = g496LargColonneRevenusGlobal3
                .Columns(4).Width = g497LargColonneRevenusGlobal4
                .Columns(5).Width = g498LargColonneRevenusGlobal5
                .Columns(6).Width = g499LargColonneRevenusGlobal6
                .Columns(7).Width = g500LargColonneRevenusGlobal7
                .Columns(8).Width = g501LargColonneRevenusGlobal8
                .Columns(9).Width = g502LargColonneRevenusGlobal9
                .Columns(10).Width = g503LargColonneRevenusGlobal10
                .Columns(11).Width = g504LargColonneRevenusGlobal11
                .Columns(12).Width = g505LargColonneRevenusGlobal12
                .Columns(13).Width = g506LargColonneRevenusGlobal13
                .Columns(14).Width = g507LargColonneRevenusGlobal14
                .Columns(15).Width = g508LargColonneRevenusGlobal15
                .Columns(16).Width = g509LargColonneRevenusGlobal16
                ' Visibility flags occupy slots 476 to 492, one per column 0 to 16. A value of 0
                ' hides the column and any other value shows it.
                If g476ColonneRevenusGlobal0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g477ColonneRevenusGlobal1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g478ColonneRevenusGlobal2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g479ColonneRevenusGlobal3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If
                If g480ColonneRevenusGlobal4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If
                If g481ColonneRevenusGlobal5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If
                If g482ColonneRevenusGlobal6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If
                If g483ColonneRevenusGlobal7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If
                If g484ColonneRevenusGlobal8 = 0 Then
                    .Columns(8).Visible = False
                Else
                    .Columns(8).Visible = True
                End If
                If g485ColonneRevenusGlobal9 = 0 Then
                    .Columns(9).Visible = False
                Else
                    .Columns(9).Visible = True
                End If
                If g486ColonneRevenusGlobal10 = 0 Then
                    .Columns(10).Visible = False
                Else
                    .Columns(10).Visible = True
                End If
                If g487ColonneRevenusGlobal11 = 0 Then
                    .Columns(11).Visible = False
                Else
                    .Columns(11).Visible = True
                End If
                If g488ColonneRevenusGlobal12 = 0 Then
                    .Columns(12).Visible = False
                Else
                    .Columns(12).Visible = True
                End If
                If g489ColonneRevenusGlobal13 = 0 Then
                    .Columns(13).Visible = False
                Else
                    .Columns(13).Visible = True
                End If
                If g490ColonneRevenusGlobal14 = 0 Then
                    .Columns(14).Visible = False
                Else
                    .Columns(14).Visible = True
                End If
                If g491ColonneRevenusGlobal15 = 0 Then
                    .Columns(15).Visible = False
                Else
                    .Columns(15).Visible = True
                End If
                If g492ColonneRevenusGlobal16 = 0 Then
                    .Columns(16).Visible = False
                Else
                    .Columns(16).Visible = True
                End If
            End If

            .RefreshEdit()

            ' Reselects by stored row position, not by record number. Positions past the new row
            ' count are skipped: if rows 3 and 9 were stored and only 8 rows remain, only row 3 is
            ' selected.
            If bPointeSurEnregModifie Then

                .ClearSelection()

                For I = 0 To NB_SelectedRowsEnCoursRevenus - 1

                    If CInt(sTablSelectedRowsRevenus(0, I)) < .Rows.Count Then .Rows(sTablSelectedRowsRevenus(0, I)).Selected = True

                Next I

            End If

            If bPointeSurDernierEnreg Then
                .ClearSelection()

                If .Rows.Count > 0 Then
                    .Rows.Item(.Rows.Count - 1).Selected = True
                End If
            End If

            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows.Item(0).Selected = True
            End If

            ' A value of 0 means the option is unused, so row 0 cannot be requested this way. A
            ' request past the end is clamped: NoRowAPointer 12 with 10 rows selects row 9.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= (.RowCount - 1) Then
                    .Rows.Item(NoRowAPointer).Selected = True
                Else
                    .Rows.Item(.RowCount - 1).Selected = True
                End If
            End If

            ' Finds the row whose rvNoSeq equals the requested number. If none matches, the
            ' selection stays cleared, and RefreshNoSeqRevenus below then selects row 0.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For I = 0 To .Rows.Count - 1
                    If CType(.Rows.Item(I).Cells.Item("rvNoSeq").Value, Integer) = NoSeqAPointer Then
                        .Rows.Item(I).Selected = True
                        Exit For
                    End If
                Next I
            End If

            ' Scrolls the selected row to the top. With an empty grid or no selection,
            ' SelectedRows(0) throws, and the exception is ignored.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception 'ArgumentOutOfRangeException
            End Try

        End With

        ' Always ends by resyncing the current record, the button states and the record counter
        ' with the new data.
        RefreshNoSeqRevenus()

    End Sub

    ''' <summary>
    ''' Copies the current selection into sTablSelectedRowsRevenus in two passes: the first counts
    ''' the selected rows, and the second stores each row's index and rvNoSeq. With no selection,
    ''' the ReDim gives an upper bound of -1, so later loops over the array do nothing.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsRevenus()

        Dim I As Integer
        Dim J As Integer

        NB_SelectedRowsEnCoursRevenus = 0

        For I = 0 To Me.dgvRevenus.RowCount - 1

            If Me.dgvRevenus.Rows.Item(I).Selected Then
                NB_SelectedRowsEnCoursRevenus = NB_SelectedRowsEnCoursRevenus + 1
            End If

        Next I

        ReDim sTablSelectedRowsRevenus(1, (NB_SelectedRowsEnCoursRevenus - 1))

        J = 0

        For I = 0 To Me.dgvRevenus.RowCount - 1

            If Me.dgvRevenus.Rows.Item(I).Selected Then
                sTablSelectedRowsRevenus(0, J) = I
                ' rvNoSeq is stored in an Integer array, so the record number is narrowed from the
                ' grid value.
                sTablSelectedRowsRevenus(1, J) = Me.dgvRevenus.Rows.Item(I).Cells.Item("rvNoSeq").Value
                J = J + 1
            End If
        Next I

    End Sub

    ''' <summary>
    ''' Shows the position of the first selected row, for example "Enreg. 3 de 10" for index 2 of 10
    ''' rows. Otherwise it shows "Aucun".
    ''' </summary>
    Public Sub RefreshFeuille()

        If Me.dgvRevenus.SelectedRows.Count > 0 Then
            Lbl_RecCnt.Text = MLString.ml_string(161, "Enreg. ") & (Me.dgvRevenus.SelectedRows(0).Index + 1).ToString & MLString.ml_string(162, " de ") & Me.dgvRevenus.Rows.Count.ToString
        Else
            Lbl_RecCnt.Text = MLString.ml_string(163, "Aucun")
        End If

    End Sub
#End Region

    Private Sub Frm_ProgrammeRevenus_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Makes combo events ignored until the next VisibleChanged finishes loading.
        bFormLoadFini = False
    End Sub

    ''' <summary>
    ''' Saves the window's normal-state size from TailleNormale and a maximized flag (1 or 0) in
    ''' slots 510 to 512, then rewrites config.cfg.
    ''' </summary>
    Private Sub Frm_ProgrammeRevenus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        g510LargFenetreRevenusGlobal = TailleNormale(Me).Width
        g511HautFenetreRevenusGlobal = TailleNormale(Me).Height
        If Me.WindowState = FormWindowState.Maximized Then
            g512EtatFenetreRevenusGlobal = 1
        Else
            g512EtatFenetreRevenusGlobal = 0
        End If
        gTablFichier(512) = g512EtatFenetreRevenusGlobal
        gTablFichier(510) = g510LargFenetreRevenusGlobal
        gTablFichier(511) = g511HautFenetreRevenusGlobal
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    ''' <summary>
    ''' Filled by FillListeControles and searched by name when the combos are loaded. Ctl and
    ''' ComboBox serve as form-level loop variables.
    ''' </summary>
    Public ComboBoxes As New List(Of Windows.Forms.ComboBox)
    Private Ctl As System.Windows.Forms.Control
    Private ComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Collects every ComboBox whose name starts with "ComboBox", either directly on the form or
    ''' directly inside GroupBox1. Combos nested deeper are not found. The list is cleared first, so
    ''' showing the form again does not add the same combos twice.
    ''' </summary>
    Public Sub FillListeControles()

        ComboBoxes.Clear()

        For Each Ctl In Me.Controls
            If TypeOf Ctl Is System.Windows.Forms.ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(CType(Ctl, Windows.Forms.ComboBox))
            End If
        Next

        For Each Ctl In GroupBox1.Controls
            If TypeOf Ctl Is System.Windows.Forms.ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(CType(Ctl, Windows.Forms.ComboBox))
            End If
        Next

    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Key handling is delegated to FormKeyDown with the search field count and the memory
        ' array.
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' The grid reloads only when FormKeyUp returns True.
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) Then
            RefreshDatagridRevenus()
        End If
    End Sub

    ''' <summary>
    ''' Does the form's loading work each time it becomes visible; hiding it does nothing. It resets
    ''' the arrays, restores the window state, fills the lookup combos and the search fields, and
    ''' loads the grid with formatting. bFormLoadFini is set to True only at the end.
    ''' </summary>
    Private Sub Frm_EntretiesEffectuesListeGlobale_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        Dim iNo_Cmb As Integer
        Dim CurrentSQL As String

        If Me.Visible Then

            Me.Cursor = Cursors.WaitCursor

            bFormLoadFini = False

            CurrentSQL = ""

            ' ReDim without Preserve empties these arrays on every showing before they are filled
            ' again below.
            ReDim sChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTxt_Rech(NB_ChampsRecherche - 1)

            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            ' A saved size of 0 keeps the designer size.
            If g510LargFenetreRevenusGlobal > 0 Then Me.Width = g510LargFenetreRevenusGlobal
            If g511HautFenetreRevenusGlobal > 0 Then Me.Height = g511HautFenetreRevenusGlobal
            If g512EtatFenetreRevenusGlobal = 1 Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If

            FillListeControles()

            If NB_ComboBox > 0 Then

                ' Column 1 links each table to ComboBox_Rech3 to ComboBox_Rech6. RetClauseWHERE
                ' reads those same combos by name.
                sTableComboBox(0, 0) = "SF_TYPEVEHICULE" : sTableComboBox(0, 1) = "3"
                sTableComboBox(1, 0) = "SF_DEPARTEMENT" : sTableComboBox(1, 1) = "4"
                sTableComboBox(2, 0) = "GROUPEVEHICULES" : sTableComboBox(2, 1) = "5"
                sTableComboBox(3, 0) = "Clients" : sTableComboBox(3, 1) = "6"

                ' The description must come first and the key second, because the reader loop uses
                ' GetString(0) for the text and GetValue(1) for the value.
                sChampsComboBox(0, 0) = "stvDescription, stvNoSeq" : sChampsComboBox(0, 1) = "3"
                sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq" : sChampsComboBox(1, 1) = "4"
                sChampsComboBox(2, 0) = "gvCode, gvNoSeq" : sChampsComboBox(2, 1) = "5"
                sChampsComboBox(3, 0) = "clNom, clNoSeq" : sChampsComboBox(3, 1) = "6"

                ' For each suffix, finds the combo with that name and builds its query from the
                ' mapping row whose column 1 equals the suffix. For example, suffix 4 gives
                ' "SELECT sdeDescription, sdeNoSeq FROM SF_DEPARTEMENT" followed by the text from
                ' AjoutOrderByComboBox.
                For iNo_Cmb = 3 To 8

                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox_Rech" & iNo_Cmb.ToString Then

                            ComboBox.Items.Clear()

                            For j = 0 To NB_ComboBox - 1
                                If CDbl(sChampsComboBox(j, 1)) = iNo_Cmb Then
                                    CurrentSQL = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                    CurrentSQL = CurrentSQL & Module1.AjoutOrderByComboBox(sTableComboBox(j, 0))
                                    Exit For
                                End If
                            Next

                            ' The "*" item with value 0 always goes first, so index 0 means no
                            ' filter in RetClauseWHERE.
                            ComboBox.Items.Add(New Module1.ValueDescriptionPair(0, "*"))

                            Module1.LectureFBReader(FBReader, CurrentSQL, Nothing)

                            Do While FBReader.Read()
                                ComboBox.Items.Add(New Module1.ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                            Loop
                            FBReader.Close()

                            If ComboBox.Items.Count > 0 Then
                                ' Selecting index 0 raises SelectedIndexChanged, which is ignored
                                ' here because bFormLoadFini is still False.
                                ComboBox.SelectedIndex = 0
                            End If

                        End If
                    Next

                Next

            End If

            ' Vehicle number, make, model and plate are the four text-search fields, all of type
            ' "texte".
            sChampsRecherche(0) = "veNumero2" : sTypeChampsRecherche(0) = "texte"
            sChampsRecherche(1) = "VEFABRICANT" : sTypeChampsRecherche(1) = "texte"
            sChampsRecherche(2) = "veModele" : sTypeChampsRecherche(2) = "texte"
            sChampsRecherche(3) = "veImmatriculation" : sTypeChampsRecherche(3) = "texte"

            For iNo_Cmb = 0 To 3
                sChampsRecherche(iNo_Cmb) = "UPPER(" & sChampsRecherche(iNo_Cmb) & ")"
            Next

            ' The first load requests only formatting, with no pointer options, so
            ' RefreshNoSeqRevenus ends up selecting row 0.
            RefreshDatagridRevenus(False, False, False, True)

            ' Level 2 disables all three edit buttons. Level 3 enables Add here, while Modify and
            ' Delete were already set by RefreshNoSeqRevenus during the load. Other levels keep
            ' the designer states.
            If gNA_VE_Revenus = 2 Then
                btnAjouterRevenus.Enabled = False
                btnModifierRevenus.Enabled = False
                btnSupprimerRevenus.Enabled = False
            Else
                If gNA_VE_Revenus = 3 Then
                    btnAjouterRevenus.Enabled = True
                End If
            End If

            bFormLoadFini = True

            Me.Cursor = Cursors.Default

        End If

    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnAjouterRevenus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjouterRevenus.Click

        AjouterRevenus()

    End Sub

    Private Sub btnModifierRevenus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModifierRevenus.Click

        ModifierRevenus()

    End Sub

    ''' <summary>
    ''' Deletes every selected revenue after confirmation. Before each delete it reads the record's
    ''' vehicle and records one vehicle/record pair per change of vehicle. After all deletes, it
    ''' calls UpdateAjoutReleveOdo and UpdateAlertes once per recorded pair, then reloads the grid
    ''' on its first row.
    ''' </summary>
    Private Sub btnSupprimerRevenus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSupprimerRevenus.Click
        Dim iRep As String
        Dim FBReader As OleDb.OleDbDataReader = Nothing
        Dim I As Integer
        Dim NoVehicule As Long = 0
        Dim NoVehiculeEnCours As Long = 0
        Dim j As Long = 0
        Dim sTablNoVehiculeNoSeqRevenus(,) As String

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsRevenus()
        ' Has one more row than there are selected records, so at least one row stays empty and
        ' ends the loop over the pairs below.
        ReDim sTablNoVehiculeNoSeqRevenus(NB_SelectedRowsEnCoursRevenus, 1)

        If NB_SelectedRowsEnCoursRevenus > 0 Then

            ' The prompt appears only when rows are selected. With none, both loops below do
            ' nothing.
            iRep = CType(MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager"), MsgBoxResult).ToString()

            Select Case iRep
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select

        End If

        For I = 0 To NB_SelectedRowsEnCoursRevenus - 1

            LectureFBReader(FBReader, "SELECT rvNoVehicule FROM Revenus WHERE rvNoSeq = " & sTablSelectedRowsRevenus(1, I), Nothing)

            FBReader.Read()

            ' Only consecutive repeats are merged. Records from vehicles A, A, B, A give the pairs
            ' A, B, A, so vehicle A is updated twice. The record number kept is the first one
            ' deleted in each run.
            If NoVehiculeEnCours <> FBReader.GetValue(0) Then

                sTablNoVehiculeNoSeqRevenus(j, 0) = FBReader.GetValue(0)
                sTablNoVehiculeNoSeqRevenus(j, 1) = sTablSelectedRowsRevenus(1, I)

                NoVehiculeEnCours = FBReader.GetValue(0)

                j = j + 1

            End If

            FBReader.Close()

            ' The delete comes after reading rvNoVehicule, because the record would no longer
            ' exist to be read afterwards.
            ExecuteQuery("DELETE FROM Revenus WHERE rvNoSeq = " & sTablSelectedRowsRevenus(1, I))

        Next

        ' Stops at the first pair with an empty vehicle, which is the first unused row of the
        ' array.
        For I = 0 To sTablNoVehiculeNoSeqRevenus.GetUpperBound(0)

            If sTablNoVehiculeNoSeqRevenus(I, 0) = "" Then

                Exit For

            Else

                UpdateAjoutReleveOdo(3, "RV", CInt(sTablNoVehiculeNoSeqRevenus(I, 1)), #12:00:00 AM#, 0, CInt(sTablNoVehiculeNoSeqRevenus(I, 0)))
                UpdateAlertes(CInt(sTablNoVehiculeNoSeqRevenus(I, 0)), 0, True, False, True)

            End If

        Next

        ' Points at the first row, because the stored row positions may no longer exist after the
        ' delete.
        RefreshDatagridRevenus(, , True)

        RefreshNoSeqRevenus()

    End Sub

    ''' <summary>
    ''' Shared by the four lookup combos. A change reloads the grid only after VisibleChanged has
    ''' finished.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Rech3.SelectedIndexChanged, ComboBox_Rech4.SelectedIndexChanged, ComboBox_Rech5.SelectedIndexChanged, ComboBox_Rech6.SelectedIndexChanged

        If bFormLoadFini Then

            RefreshDatagridRevenus()

        End If

    End Sub

    Private Sub Frm_RevenusListeGlobale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvRevenus.MouseDown
        ' Passes the mouse-down to dgvRightClickSel along with this grid.
        dgvRightClickSel(sender, e, dgvRevenus)
    End Sub

    Private Sub dgvRevenus_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRevenus.CellContentClick

    End Sub

    Private Sub cmsGridRevenus_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub AfficherCacherDesColonnesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AfficherCacherDesColonnesToolStripMenuItem.Click
        ' After the column dialog closes, the grid is reloaded with formatting so the new width
        ' and visibility globals apply. The reselect uses the rows last stored by
        ' RemplirTabl_sTablSelectedRowsRevenus, which this handler does not call.
        Frm_GestionColonnesRevenusListeGlobale.ShowDialog()

        RefreshDatagridRevenus(True, , , True)
        RefreshNoSeqRevenus()

    End Sub
End Class
