' Shows a filterable list of work orders in one grid and, in a second grid, the cost lines of the
' selected order, with add, edit, delete, print and show actions for both. Filter controls (search
' text, six lookup combo boxes, four status check boxes) feed RetClauseWHERE, whose text
' RetQueryGrid appends to the main SELECT. RefreshDatagridWorkOrder binds that result, restores
' sort and selection, then cascades through RefreshNoSeqWorkOrder, RefreshDatagridDetailWorkOrder
' and RefreshNoSeqDetailWorkOrder so both grids and the buttons match the current row. Selected
' rows are copied into the selection tables before dialogs, deletions and printing, and edit
' dialogs receive their target through the global gNoSeq and gAction variables. Column widths,
' window size and check box states are stored in gTablFichier and written to the config file.
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.data.OleDb

Public Class Frm_WorkOrdersListeGlobale

    ''' <summary>
    ''' Number of work order rows found selected by the last RemplirTabl_sTablSelectedRowsWorkOrder
    ''' call; it bounds every loop over sTablSelectedRowsWorkOrder.
    ''' </summary>
    Dim NB_SelectedRowsEnCoursWorkOrder As Integer
    ''' <summary>
    ''' Two-row table filled by RemplirTabl_sTablSelectedRowsWorkOrder: row 0 holds grid row
    ''' indexes, used to reselect rows after a refresh, and row 1 holds the matching woNoSeq values,
    ''' used for deletes and printing.
    ''' </summary>
    Dim sTablSelectedRowsWorkOrder(,) As Integer
    ''' <summary>
    ''' woNoSeq of the row RefreshNoSeqWorkOrder last read from the selected row; 0 means no work
    ''' order is selected, and the edit, add-detail and delete paths all test for that.
    ''' </summary>
    Public NoSeqEnCoursWorkOrder As Integer

    ''' <summary>
    ''' Detail counterpart of NB_SelectedRowsEnCoursWorkOrder, set by
    ''' RemplirTabl_sTablSelectedRowsDetailWorkOrder.
    ''' </summary>
    Dim NB_SelectedRowsEnCoursDetailWorkOrder As Integer
    ''' <summary>
    ''' Same layout as sTablSelectedRowsWorkOrder but for the detail grid: row 0 grid indexes, row 1
    ''' deNoSeq values read from column 5.
    ''' </summary>
    Dim sTablSelectedRowsDetailWorkOrder(,) As Integer
    ''' <summary>
    ''' deNoSeq of the selected detail line, or 0 when the detail grid is empty;
    ''' ModifierDetailWorkOrder hands it to the detail dialog.
    ''' </summary>
    Public NoSeqEnCoursDetailWorkOrder As Integer
    Public lNoVehicule As Long
    Public pNoSeqAPointer As Long
    Public NoSeqVehiculeEnCours As Long = 0
    Dim bDataBindingEnCours As Boolean = False

    Dim NB_SelectedRowsEnCours As Integer
    Dim sTablSelectedRows(, ) As Integer

    ''' <summary>
    ''' Set to True only at the end of the VisibleChanged setup and back to False on close; the
    ''' combo and check box change handlers refresh the grid only while it is True, so filling the
    ''' controls during setup does not trigger a query per change.
    ''' </summary>
    Dim bFormLoadFini As Boolean = False

    ''' <summary>
    ''' Form-level counter; the combo-filling loop in the VisibleChanged handler uses it, while the
    ''' other methods declare their own local j.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Reader reused for each lookup query that fills the search combo boxes.
    ''' </summary>
    Dim FBReader As System.Data.OleDb.OleDbDataReader
    ''' <summary>
    ''' Search text values, resized to NB_ChampsRecherche entries each time the form is shown and
    ''' passed to RetClauseWHERESelonRech.
    ''' </summary>
    Public sTxt_Rech() As String

    ''' <summary>
    ''' Count of lookup combo boxes; it sizes sTableComboBox and sChampsComboBox and must match the
    ''' six rows filled in the VisibleChanged handler.
    ''' </summary>
    Public NB_ComboBox As Integer = 6
    ''' <summary>
    ''' For each lookup combo: column 0 is the table queried, column 1 is the suffix of the
    ''' ComboBox_Rech control it feeds (3 to 8).
    ''' </summary>
    Public sTableComboBox(,) As String
    ''' <summary>
    ''' For each lookup combo: column 0 is the SELECT list (display text first, key second, as the
    ''' reader loop expects), column 1 the same control suffix.
    ''' </summary>
    Public sChampsComboBox(,) As String

    ''' <summary>
    ''' Six text search fields; sChampsRecherche, sTitreChampsRecherche, sTypeChampsRecherche and
    ''' sMemChampsRecherche are all sized from it.
    ''' </summary>
    Public Const NB_ChampsRecherche As Integer = 6
    Dim sChampsRecherche() As String
    Dim sTitreChampsRecherche() As String
    Dim sTypeChampsRecherche() As String
    Dim sMemChampsRecherche() As String

    ''' <summary>
    ''' Passed unchanged to RetClauseWHERESelonRech; nothing in this class sets it to anything other
    ''' than the empty string.
    ''' </summary>
    Public sClauseGroupBy As String = ""

    ''' <summary>
    ''' Builds the full query for the work order grid: the column list, joins from the order to its
    ''' vehicle, people, supplier and vehicle lookup tables, then the filter text from
    ''' RetClauseWHERE and a fixed ordering.
    ''' </summary>
    Function RetQueryGrid() As String
        Dim QuerySQL As String

        ' Column positions here are relied on by index in RefreshDatagridWorkOrder: 0 request
        ' date, 1 vehicle label, 2-4 type, department, group, 5 requester, 6 due date, 7
        ' technician, 8 supplier, 9 description, 10 state label, 11 cost total, 12 reference, 13
        ' odometer, 14 odometer unit, 15 note, 16 woEtat, 17 woNoSeq; reordering a column means
        ' updating every index there.
        QuerySQL = "SELECT woDateDemande," +
         " (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, " +
         "stvDescription, " & _
           "sdeDescription, " & _
           "gvCode, " +
         "(CASE WHEN woDemandePar = 0 THEN 'N/D' ELSE C1.coNumero || ' - ' || UPPER(C1.coNom) || ', ' || C1.coPrenom END) AS DemandePar, " +
         "woDateDue, " +
         "(CASE WHEN woNoTechnicien = 0 THEN 'N/D' ELSE C2.coNumero || ' - ' || UPPER(C2.coNom) || ', ' || C2.coPrenom END) AS Technicien, " +
         "(CASE WHEN woNoFournisseur = 0 THEN 'N/D' ELSE foNom END) AS Fournisseur, " +
         "woDescription, " +
         "(CASE woEtat WHEN 1 THEN '" & gsEn_Attente & "' WHEN 2 THEN '" & gsEn_Cours & "' WHEN 3 THEN '" & gsFerme & "' END) AS Etat, " +
         "(SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deLieAUnWorkOrder = 1 AND deNoEntretien = woNoSeq), " +
         "woNoReference, " + _
         "woOdometre," & _
         "(CASE WHEN veLectureOdometreEn = 1 THEN '" & gsKm & "' WHEN veLectureOdometreEn = 2 THEN '" & gsMiles & "' WHEN veLectureOdometreEn = 3 THEN '" & gsHres & "' end) AS TypeOdometre, " +
         "woNote, " +
         "woEtat, " + _
           "woNoSeq " +
         "FROM WorkOrders JOIN Vehicules ON veNoSeq = woNoVehicule " +
         "LEFT JOIN Conducteurs AS C1 ON C1.coNoSeq = woDemandePar " +
         "LEFT JOIN Conducteurs AS C2 ON C2.coNoSeq = woNoTechnicien " +
         "LEFT JOIN Fournisseurs ON foNoSeq = woNoFournisseur " +
         "LEFT JOIN SF_TypeVehicule ON stvNoSeq = VENOSF_TYPEVEHICULE " +
         "LEFT JOIN SF_Departement ON sdeNoSeq = VENOSF_Departement " +
           "LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES " + RetClauseWHERE()
        ' Rows come back ordered by due date, but RefreshDatagridWorkOrder reapplies any column
        ' sort the user chose in the grid afterwards.
        RetQueryGrid = QuerySQL + " ORDER BY woDateDue ASC"
    End Function

    ''' <summary>
    ''' Combines the text-search conditions with one condition per lookup combo, a state filter from
    ''' the check boxes, an optional overdue condition and a fixed veInactif = 0 test.
    ''' </summary>
    Function RetClauseWHERE() As String
        Dim sClauseDate As String
        Dim sClauseTech As String
        Dim sClauseEcoute As String
        Dim sClauseDerniereVidange As String
        Dim sClauseDateFinProch1 As String 'Relatif au champ enDateFinProch
        Dim sClauseDateFinProch2 As String 'Relatif au champ enDateFinProch
        Dim sClauseDateDerniereVidange As String
        Dim sClauseFournisseur As String
        Dim sClauseCategorie As String
        Dim sClauseTypeVehicule As String
        Dim sClauseDepartement As String
        Dim sClauseGroupeVehicule As String

        ' RetTexteRech runs first because RetClauseWHERESelonRech reads sTxt_Rech on the next
        ' line; the pieces appended later all start with AND, so the SQL is well formed only if
        ' this returned text opens the WHERE clause.
        RetTexteRech(Me, True, GroupBox1)
        RetClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

        ' Each combo's first item is the "*" entry with value 0 added when the form is shown, so
        ' value 0 adds no condition and any positive key adds an equality test; for example a type
        ' key of 12 adds " AND VENOSF_TYPEVEHICULE = 12 ".
        If CInt(CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseTypeVehicule = " AND VENOSF_TYPEVEHICULE = " + CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value.ToString() + " "
        Else
            sClauseTypeVehicule = " "
        End If
        If CInt(CType(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseDepartement = " AND VENOSF_Departement = " + CType(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value.ToString() + " "
        Else
            sClauseDepartement = " "
        End If
        If CInt(CType(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseGroupeVehicule = " AND VENOGROUPEVEHICULES = " + CType(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value.ToString() + " "
        Else
            sClauseGroupeVehicule = " "
        End If
        If CInt(CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseTech = " AND woNoTechnicien = " + CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value.ToString() + " "
        Else
            sClauseTech = " "
        End If
        If CInt(CType(ComboBox_Rech7.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseFournisseur = " AND woNoFournisseur = " + CType(ComboBox_Rech7.SelectedItem, ValueDescriptionPair).Value.ToString() + " "
        Else
            sClauseFournisseur = " "
        End If
        ' Despite the variable name, ComboBox_Rech8 filters on woDemandePar, the requester column.
        If CInt(CType(ComboBox_Rech8.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseDate = " AND woDemandePar = " + CType(ComboBox_Rech8.SelectedItem, ValueDescriptionPair).Value.ToString() + " "
        Else
            sClauseDate = " "
        End If

        ' The three state check boxes map to woEtat values 1, 2 and 3 (labelled gsEn_Attente,
        ' gsEn_Cours and gsFerme in the query); each combination lists the checked states, e.g.
        ' chkFerme plus chkEnCours gives " AND (woEtat = 3 OR woEtat = 2) ".
        If chkFerme.Checked And chkEnAttente.Checked And chkEnCours.Checked Then
            sClauseDateFinProch1 = " AND (woEtat = 3 OR woEtat = 1 OR woEtat = 2) "
        ElseIf Not chkFerme.Checked And chkEnAttente.Checked And chkEnCours.Checked Then
            sClauseDateFinProch1 = " AND (woEtat = 1 OR woEtat = 2) "
        ElseIf Not chkFerme.Checked And Not chkEnAttente.Checked And chkEnCours.Checked Then
            sClauseDateFinProch1 = " AND (woEtat = 2) "
        ElseIf Not chkFerme.Checked And Not chkEnAttente.Checked And Not chkEnCours.Checked Then
            ' With no state box checked the condition uses 999 rather than any of the 1 to 3
            ' values listed in the other branches.
            sClauseDateFinProch1 = " AND (woEtat = 999) "
        ElseIf chkFerme.Checked And Not chkEnAttente.Checked And chkEnCours.Checked Then
            sClauseDateFinProch1 = " AND (woEtat = 3 OR woEtat = 2) "
        ElseIf chkFerme.Checked And Not chkEnAttente.Checked And Not chkEnCours.Checked Then
            sClauseDateFinProch1 = " AND (woEtat = 3) "
        ElseIf chkFerme.Checked And chkEnAttente.Checked And Not chkEnCours.Checked Then
            sClauseDateFinProch1 = " AND (woEtat = 3 OR woEtat = 1) "
        ElseIf Not chkFerme.Checked And chkEnAttente.Checked And Not chkEnCours.Checked Then
            sClauseDateFinProch1 = " AND (woEtat = 1) "
        Else
            sClauseDateFinProch1 = " AND (woEtat = 999) "
        End If

        ' When chkEnRetard is checked the state condition is widened, not narrowed: orders not in
        ' state 3 whose due date is before today are added to whatever the state boxes selected.
        If chkEnRetard.Checked Then
            sClauseDateFinProch2 = " AND (woDateDue < " + FormatDateDBase(Date.Now, "d") + " AND woEtat <> 3) "

            ' Inserting the extra parenthesis lets the overdue test be OR-ed onto the state test
            ' as one group; e.g. " AND (woEtat = 1) " becomes " AND ((woEtat = 1) OR (woDateDue <
            ' today AND woEtat <> 3)) ".
            sClauseDateFinProch1 = Replace(sClauseDateFinProch1, "AND (woEtat", "AND ((woEtat")
            sClauseDateFinProch1 = sClauseDateFinProch1 + " OR (woDateDue < " + FormatDateDBase(Date.Now, "d") + " AND woEtat <> 3)) "
        Else
            sClauseDateFinProch2 = ""
        End If

        ' All pieces are concatenated in a fixed order; empty combo filters contribute a single
        ' space, and the veInactif = 0 test always closes the clause.
        RetClauseWHERE += sClauseTypeVehicule + sClauseDepartement + _
                          sClauseGroupeVehicule + _
                          sClauseTech + sClauseFournisseur + sClauseDate + sClauseDateFinProch1 + " AND veInactif = 0"
    End Function

    ''' <summary>
    ''' Opens the work order dialog in edit mode for NoSeqEnCoursWorkOrder, after guard checks that
    ''' may each stop with or without a message.
    ''' </summary>
    Public Sub ModifierWorkOrder()
        ' Returning silently when the button is disabled makes the double-click path obey the same
        ' enablement rules as the button, which RefreshNoSeqWorkOrder and the access level set.
        If btnModifierWorkOrders.Enabled = False Then
            Exit Sub
        End If
        ' Access-level flag checked before anything else so a restricted user sees the message
        ' even with a valid selection.
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        ' A zero current key means the grid had no rows when RefreshNoSeqWorkOrder last ran.
        If NoSeqEnCoursWorkOrder = 0 Then
            MsgBox(MLString.ml_string(2977, "Vous devez sélectionner un ordre de travail!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Selection is saved before the dialog so a later refresh with bPointeSurEnregModifie can
        ' reselect the same grid row indexes.
        RemplirTabl_sTablSelectedRowsWorkOrder()
        ' The dialog receives its target and mode through these globals rather than arguments, so
        ' both must be set before ShowDialog.
        gNoSeqWorkOrdersEnCours = NoSeqEnCoursWorkOrder
        gActionWorkOrdersEnCours = gModif
        If gNoSeqWorkOrdersEnCours > 0 Then
            ' bProvFrm_WorkOrdersListeGlobale is True only while the modal dialog is open from
            ' this form and is reset right after it closes.
            bProvFrm_WorkOrdersListeGlobale = True
            Frm_WorkOrdersAjoutModif.ShowDialog()
            bProvFrm_WorkOrdersListeGlobale = False
        End If
    End Sub

    ''' <summary>
    ''' The clicked column's name is stored in gChampsAModifier before opening the editor; the
    ''' editor is only reached if ModifierWorkOrder's guards pass.
    ''' </summary>
    Private Sub DataGridViewWorkOrders_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkOrders.CellDoubleClick
        gChampsAModifier = dgvWorkOrders.Columns(e.ColumnIndex).Name
        ModifierWorkOrder()
    End Sub

    ''' <summary>
    ''' After a click the current key is re-read from the selection, then the detail grid is rebound
    ''' for that order with visual formatting, then the detail key is re-read from the new detail
    ''' rows.
    ''' </summary>
    Private Sub DataGridViewWorkOrders_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvWorkOrders.CellMouseUp
        RefreshNoSeqWorkOrder()
        RefreshDatagridDetailWorkOrder(NoSeqEnCoursWorkOrder, False, False, False, True)
        RefreshNoSeqDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' Each column index has its own global width and its own gTablFichier slot, 582 to 596 for
    ''' columns 0 to 14 and 611 for column 15; the whole settings array is written to disk on every
    ''' resize.
    ''' </summary>
    Private Sub dgvWorkOrders_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvWorkOrders.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g582LargColonneWorkOrdersGlobal0 = e.Column.Width
                gTablFichier(582) = g582LargColonneWorkOrdersGlobal0.ToString()
            Case 1
                g583LargColonneWorkOrdersGlobal1 = e.Column.Width
                gTablFichier(583) = g583LargColonneWorkOrdersGlobal1.ToString()
            Case 2
                g584LargColonneWorkOrdersGlobal2 = e.Column.Width
                gTablFichier(584) = g584LargColonneWorkOrdersGlobal2.ToString()
            Case 3
                g585LargColonneWorkOrdersGlobal3 = e.Column.Width
                gTablFichier(585) = g585LargColonneWorkOrdersGlobal3.ToString()
            Case 4
                g586LargColonneWorkOrdersGlobal4 = e.Column.Width
                gTablFichier(586) = g586LargColonneWorkOrdersGlobal4.ToString()
            Case 5
                g587LargColonneWorkOrdersGlobal5 = e.Column.Width
                gTablFichier(587) = g587LargColonneWorkOrdersGlobal5.ToString()
            Case 6
                g588LargColonneWorkOrdersGlobal6 = e.Column.Width
                gTablFichier(588) = g588LargColonneWorkOrdersGlobal6.ToString()
            Case 7
                g589LargColonneWorkOrdersGlobal7 = e.Column.Width
                gTablFichier(589) = g589LargColonneWorkOrdersGlobal7.ToString()
            Case 8
                g590LargColonneWorkOrdersGlobal8 = e.Column.Width
                gTablFichier(590) = g590LargColonneWorkOrdersGlobal8.ToString()
            Case 9
                g591LargColonneWorkOrdersGlobal9 = e.Column.Width
                gTablFichier(591) = g591LargColonneWorkOrdersGlobal9.ToString()
            Case 10
                g592LargColonneWorkOrdersGlobal10 = e.Column.Width
                gTablFichier(592) = g592LargColonneWorkOrdersGlobal10.ToString()
            Case 11
                g593LargColonneWorkOrdersGlobal11 = e.Column.Width
                gTablFichier(593) = g593LargColonneWorkOrdersGlobal11.ToString()
            Case 12
                g594LargColonneWorkOrdersGlobal12 = e.Column.Width
                gTablFichier(594) = g594LargColonneWorkOrdersGlobal12.ToString()
            Case 13
                g595LargColonneWorkOrdersGlobal13 = e.Column.Width
                gTablFichier(595) = g595LargColonneWorkOrdersGlobal13.ToString()
            Case 14
                g596LargColonneWorkOrdersGlobal14 = e.Column.Width
                gTablFichier(596) = g596LargColonneWorkOrdersGlobal14.ToString()
            Case 15
                ' Column 15 breaks the consecutive numbering: its width goes to slot 611, not 597,
                ' which FormClosing uses for the window width.
                g611LargColonneWorkOrdersGlobal15 = e.Column.Width
                gTablFichier(611) = g611LargColonneWorkOrdersGlobal15.ToString()
        End Select
        ' Setting Width on columns during RefreshDatagridWorkOrder also raises this event when the
        ' stored value differs, so binding can write the file too.
        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Keyboard navigation gets the same three-step refresh as a mouse click so the detail grid
    ''' follows the arrow keys.
    ''' </summary>
    Private Sub DataGridViewWorkOrders_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvWorkOrders.KeyUp
        RefreshNoSeqWorkOrder()
        RefreshDatagridDetailWorkOrder(NoSeqEnCoursWorkOrder, False, False, False, True)
        RefreshNoSeqDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' Reads the current work order key from the first selected row and enables or disables the
    ''' row-dependent buttons from it.
    ''' </summary>
    Public Sub RefreshNoSeqWorkOrder()
        ' With rows but no selection the first row is selected, so any non-empty grid always
        ' yields a nonzero key if its NoSeq values are nonzero.
        If dgvWorkOrders.Rows.Count > 0 And dgvWorkOrders.SelectedRows.Count = 0 Then
            dgvWorkOrders.Rows(0).Selected = True
        End If

        If dgvWorkOrders.SelectedRows.Count > 0 Then
            ' "NoSeq" is the name RefreshDatagridWorkOrder gives to column 17, the woNoSeq column.
            NoSeqEnCoursWorkOrder = dgvWorkOrders.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursWorkOrder = 0
        End If

        ' Buttons are turned off whenever no order is selected, but are turned on only when
        ' gNA_CONFIG_WorkOrders is 3; at any other level they keep whatever state they had.
        If NoSeqEnCoursWorkOrder = 0 Then
            btnSupprimerWorkOrders.Enabled = False
            btnModifierWorkOrders.Enabled = False
            btnAjouterDetailWorkOrders.Enabled = False
        Else
            If gNA_CONFIG_WorkOrders = 3 Then
                btnSupprimerWorkOrders.Enabled = True
                btnModifierWorkOrders.Enabled = True
                btnAjouterDetailWorkOrders.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the work order dialog in add mode: key 0 and gAjout are set as globals first, as in
    ''' ModifierWorkOrder.
    ''' </summary>
    Public Sub AjouterWorkOrder()
        gNoSeqWorkOrdersEnCours = 0
        gActionWorkOrdersEnCours = gAjout
        bProvFrm_WorkOrdersListeGlobale = True
        Frm_WorkOrdersAjoutModif.ShowDialog()
        bProvFrm_WorkOrdersListeGlobale = False
    End Sub

    ''' <summary>
    ''' Rebinds the work order grid from RetQueryGrid and then picks which rows to select; the
    ''' pointing options are applied in sequence, so when several are given the last one that
    ''' applies wins.
    ''' </summary>
    Public Sub RefreshDatagridWorkOrder(Optional bPointeSurEnregModifie As Boolean = False, Optional bPointeSurDernierEnreg As Boolean = False, _
                          Optional bPointeSurPremierEnreg As Boolean = False, Optional bMiseEnFormeVisuelle As Boolean = False, _
                          Optional NoRowAPointer As Integer = 0, Optional NoSeqAPointer As Integer = 0)

        Dim sDirecTri As String = ""
        Dim colTriee As DataGridViewColumn
        Dim counter As Integer
        Dim j As Integer
        Dim sens As System.Windows.Forms.SortOrder

        ' Sort column and direction are captured before DataSource is replaced, because rebinding
        ' rebuilds the columns and loses the sort.
        colTriee = dgvWorkOrders.SortedColumn
        sens = dgvWorkOrders.SortOrder
        If sens = SortOrder.Ascending Then
            sDirecTri = "1"
        ElseIf sens = SortOrder.Descending Then
            sDirecTri = "2"
        End If


        ' A fresh DataTable is filled each time, so the grid never shows rows from a previous
        ' query.
        Dim myDataTable As DataTable = New DataTable()
        FillDataGrid(myDataTable, RetQueryGrid())
        With dgvWorkOrders
            .DataSource = myDataTable
            ' The old column object belongs to the discarded binding, so the matching new column
            ' is found by name before sorting; direction "1" or "2" reflects ascending or
            ' descending, and an empty direction applies no sort.
            If colTriee IsNot Nothing Then
                For counter = 0 To .ColumnCount - 1
                    If .Columns(counter).Name = colTriee.Name Then
                        colTriee = .Columns(counter)
                        Exit For
                    End If
                Next
                If sDirecTri = "1" Then
                    .Sort(colTriee, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sDirecTri = "2" Then
                    .Sort(colTriee, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If
            ' Headers, formats, widths and visibility are set only when MiseEnFormeAAppliquer
            ' returns True for this grid and flag; the rest of the method runs either way.
            If MiseEnFormeAAppliquer(dgvWorkOrders, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = MLString.ml_string(2976, "Créé le")
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderText = MLString.ml_string(2239, "Véhicule (numéro/marque/modèle/année/plaque)")
                .Columns(2).HeaderText = MLString.ml_string(1469, "Type de véhicule")
                .Columns(3).HeaderText = MLString.ml_string(2265, "Département")
                .Columns(4).HeaderText = MLString.ml_string(1466, "Groupe")
                .Columns(5).HeaderText = MLString.ml_string(2974, "Demandé par")
                .Columns(6).HeaderText = MLString.ml_string(2975, "Requis le")
                .Columns(6).DefaultCellStyle.Format = "d"
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).HeaderText = MLString.ml_string(1616, "Technicien en charge")
                .Columns(8).HeaderText = MLString.ml_string(1615, "Entreprise en charge")
                .Columns(9).HeaderText = MLString.ml_string(1528, "Description")
                .Columns(10).HeaderText = MLString.ml_string(1999, "État")
                .Columns(11).HeaderText = MLString.ml_string(1613, "Coût")
                .Columns(11).DefaultCellStyle.Format = "c"
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(12).HeaderText = MLString.ml_string(2100, "# Ref.")
                .Columns(13).HeaderText = MLString.ml_string(1611, "Odomètre")
                .Columns(13).DefaultCellStyle.Format = "n0"
                .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Column 14 is the odometer unit and gets an empty header so it reads as a suffix
                ' to column 13.
                .Columns(14).HeaderText = ""
                .Columns(15).HeaderText = MLString.ml_string(1609, "Note")

                ' Widths come from the globals that dgvWorkOrders_ColumnWidthChanged updates, so
                ' sizes the user set survive a rebind.
                .Columns(0).Width = g582LargColonneWorkOrdersGlobal0
                .Columns(1).Width = g583LargColonneWorkOrdersGlobal1
                .Columns(2).Width = g584LargColonneWorkOrdersGlobal2
                .Columns(3).Width = g585LargColonneWorkOrdersGlobal3
                .Columns(4).Width = g586LargColonneWorkOrdersGlobal4
                .Columns(5).Width = g587LargColonneWorkOrdersGlobal5
                .Columns(6).Width = g588LargColonneWorkOrdersGlobal6
                .Columns(7).Width = g589LargColonneWorkOrdersGlobal7
                .Columns(8).Width = g590LargColonneWorkOrdersGlobal8
                .Columns(9).Width = g591LargColonneWorkOrdersGlobal9
                .Columns(10).Width = g592LargColonneWorkOrdersGlobal10
                .Columns(11).Width = g593LargColonneWorkOrdersGlobal11
                .Columns(12).Width = g594LargColonneWorkOrdersGlobal12
                .Columns(13).Width = g595LargColonneWorkOrdersGlobal13
                .Columns(14).Width = g596LargColonneWorkOrdersGlobal14
                .Columns(15).Width = g611LargColonneWorkOrdersGlobal15

                ' Visibility follows the g567 to g581 and g610 column globals: 0 hides the column,
                ' any other value shows it.
                If g567ColonneWorkOrdersGlobal0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g568ColonneWorkOrdersGlobal1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g569ColonneWorkOrdersGlobal2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g570ColonneWorkOrdersGlobal3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If
                If g571ColonneWorkOrdersGlobal4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If
                If g572ColonneWorkOrdersGlobal5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If
                If g573ColonneWorkOrdersGlobal6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If
                If g574ColonneWorkOrdersGlobal7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If
                If g575ColonneWorkOrdersGlobal8 = 0 Then
                    .Columns(8).Visible = False
                Else
                    .Columns(8).Visible = True
                End If
                If g576ColonneWorkOrdersGlobal9 = 0 Then
                    .Columns(9).Visible = False
                Else
                    .Columns(9).Visible = True
                End If
                If g577ColonneWorkOrdersGlobal10 = 0 Then
                    .Columns(10).Visible = False
                Else
                    .Columns(10).Visible = True
                End If
                If g578ColonneWorkOrdersGlobal11 = 0 Then
                    .Columns(11).Visible = False
                Else
                    .Columns(11).Visible = True
                End If
                If g579ColonneWorkOrdersGlobal12 = 0 Then
                    .Columns(12).Visible = False
                Else
                    .Columns(12).Visible = True
                End If
                If g580ColonneWorkOrdersGlobal13 = 0 Then
                    .Columns(13).Visible = False
                Else
                    .Columns(13).Visible = True
                End If
                If g581ColonneWorkOrdersGlobal14 = 0 Then
                    .Columns(14).Visible = False
                Else
                    .Columns(14).Visible = True
                End If
                If g610ColonneWorkOrdersGlobal15 = 0 Then
                    .Columns(15).Visible = False
                Else
                    .Columns(15).Visible = True
                End If

                ' Columns 16 and 17 are always hidden; 16 keeps woEtat for row colouring and 17 is
                ' renamed NoSeq, the name every lookup in this class uses.
                .Columns(16).Visible = False
                .Columns(17).Visible = False
                .Columns(17).Name = "NoSeq"
            End If
            .RefreshEdit()
            ' Reselects rows by the grid indexes saved in sTablSelectedRowsWorkOrder, skipping
            ' indexes no longer within the new row count; because indexes are positional, a
            ' changed order or filter can select different records.
            If bPointeSurEnregModifie Then
                .ClearSelection()
                For j = 0 To NB_SelectedRowsEnCoursWorkOrder - 1
                    If .Rows.Count > sTablSelectedRowsWorkOrder(0, j) Then .Rows(sTablSelectedRowsWorkOrder(0, j)).Selected = True
                Next
            End If
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If
            ' First-row selection needs a non-empty grid, unlike the last-row option which checks
            ' the count after clearing.
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If
            ' Only positive row numbers are honoured, so row 0 can be chosen only through
            ' bPointeSurPremierEnreg; a number past the end falls back to the last row, e.g. 10
            ' with 4 rows selects row 3.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' Searches the rebound rows for a given woNoSeq and selects the first match; if no row
            ' matches, the selection stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For j = 0 To .Rows.Count - 1
                    If CInt(.Rows(j).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(j).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' Scrolls the first selected row into view; when nothing is selected SelectedRows(0)
            ' throws and the exception is swallowed, leaving the scroll position as it is.
            Try

                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try

        End With

        ' Binding changes the selection, so the current key, the detail grid and the detail key
        ' are recomputed in that order, each depending on the previous one.
        RefreshNoSeqWorkOrder()
        RefreshDatagridDetailWorkOrder(NoSeqEnCoursWorkOrder, False, False, False, True)
        RefreshNoSeqDetailWorkOrder()

    End Sub

    ''' <summary>
    ''' Snapshots the selected work order rows into sTablSelectedRowsWorkOrder in grid order,
    ''' counting first so the array can be sized exactly.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsWorkOrder()
        Dim i As Integer
        Dim j As Integer

        NB_SelectedRowsEnCoursWorkOrder = 0
        For i = 0 To dgvWorkOrders.RowCount - 1
            If dgvWorkOrders.Rows(i).Selected Then
                NB_SelectedRowsEnCoursWorkOrder = NB_SelectedRowsEnCoursWorkOrder + 1
            End If
        Next

        ' With no selected row the second bound is -1, giving an empty table that the callers'
        ' loops skip.
        ReDim sTablSelectedRowsWorkOrder(1, NB_SelectedRowsEnCoursWorkOrder - 1)

        j = 0
        For i = 0 To dgvWorkOrders.RowCount - 1
            If dgvWorkOrders.Rows(i).Selected Then
                sTablSelectedRowsWorkOrder(0, j) = i
                ' The key is read by the NoSeq column name, so this depends on the column having
                ' been renamed during formatting.
                sTablSelectedRowsWorkOrder(1, j) = CInt(dgvWorkOrders.Rows(i).Cells("NoSeq").Value)
                j = j + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same double-click pattern as the work order grid: record the column name, then go through
    ''' ModifierDetailWorkOrder's guards.
    ''' </summary>
    Private Sub DataGridViewDetailWorkOrders_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailWorkOrders.CellDoubleClick
        gChampsAModifier = dgvDetailWorkOrders.Columns(e.ColumnIndex).Name
        ModifierDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' A click in the detail grid only updates the detail key and buttons; the work order grid is
    ''' unaffected.
    ''' </summary>
    Private Sub DataGridViewDetailWorkOrders_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDetailWorkOrders.CellMouseUp
        RefreshNoSeqDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' Detail column widths go to slots 605 to 609 and the whole settings array is rewritten on
    ''' each change.
    ''' </summary>
    Private Sub dgvDetailWorkOrders_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvDetailWorkOrders.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g605LargColonneDetailWorkOrdersGlobal0 = e.Column.Width
                gTablFichier(605) = g605LargColonneDetailWorkOrdersGlobal0.ToString()
            Case 1
                g606LargColonneDetailWorkOrdersGlobal1 = e.Column.Width
                gTablFichier(606) = g606LargColonneDetailWorkOrdersGlobal1.ToString()
            Case 2
                g607LargColonneDetailWorkOrdersGlobal2 = e.Column.Width
                gTablFichier(607) = g607LargColonneDetailWorkOrdersGlobal2.ToString()
            Case 3
                g608LargColonneDetailWorkOrdersGlobal3 = e.Column.Width
                gTablFichier(608) = g608LargColonneDetailWorkOrdersGlobal3.ToString()
            Case 4
                g609LargColonneDetailWorkOrdersGlobal4 = e.Column.Width
                gTablFichier(609) = g609LargColonneDetailWorkOrdersGlobal4.ToString()
        End Select
        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Keyboard moves in the detail grid update the detail key the same way a click does.
    ''' </summary>
    Private Sub DataGridViewDetailWorkOrders_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvDetailWorkOrders.KeyUp
        RefreshNoSeqDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' Detail counterpart of RefreshNoSeqWorkOrder: selects the first row if none is selected,
    ''' reads NoSeq, and toggles the two detail buttons.
    ''' </summary>
    Public Sub RefreshNoSeqDetailWorkOrder()
        If dgvDetailWorkOrders.Rows.Count > 0 And dgvDetailWorkOrders.SelectedRows.Count = 0 Then
            dgvDetailWorkOrders.Rows(0).Selected = True
        End If

        If dgvDetailWorkOrders.SelectedRows.Count > 0 Then
            NoSeqEnCoursDetailWorkOrder = dgvDetailWorkOrders.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursDetailWorkOrder = 0
        End If

        If NoSeqEnCoursDetailWorkOrder = 0 Then
            btnSupprimerDetailWorkOrders.Enabled = False
            btnModifierDetailWorkOrders.Enabled = False
        Else
            ' As with work orders, buttons are enabled only at access level 3 and otherwise left
            ' unchanged.
            If gNA_CONFIG_WorkOrders = 3 Then
                btnSupprimerDetailWorkOrders.Enabled = True
                btnModifierDetailWorkOrders.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the detail dialog in add mode; a detail line is only added when a work order is
    ''' selected, since it must belong to one.
    ''' </summary>
    Public Sub AjouterDetailWorkOrder()
        If NoSeqEnCoursWorkOrder = 0 Then
            MsgBox(MLString.ml_string(2977, "Vous devez sélectionner un ordre de travail!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        gNoSeqDetailEntretienEnCours = 0
        gActionDetailEntretienEnCours = gAjout
        bProvFrm_WorkOrdersListeGlobale = True
        Frm_DetailEntretienAjoutModif.ShowDialog()
        bProvFrm_WorkOrdersListeGlobale = False
    End Sub

    ''' <summary>
    ''' Opens the detail dialog in edit mode for NoSeqEnCoursDetailWorkOrder after the same guards
    ''' as ModifierWorkOrder; the guard checks the selected work order, and the detail key is tested
    ''' just before showing the dialog.
    ''' </summary>
    Public Sub ModifierDetailWorkOrder()
        If btnModifierDetailWorkOrders.Enabled = False Then
            Exit Sub
        End If
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursWorkOrder = 0 Then
            MsgBox(MLString.ml_string(2977, "Vous devez sélectionner un ordre de travail!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The detail selection is saved first so a later refresh can reselect the same detail
        ' rows.
        RemplirTabl_sTablSelectedRowsDetailWorkOrder()
        gNoSeqDetailEntretienEnCours = NoSeqEnCoursDetailWorkOrder
        gActionDetailEntretienEnCours = gModif
        If gNoSeqDetailEntretienEnCours > 0 Then
            bProvFrm_WorkOrdersListeGlobale = True
            Frm_DetailEntretienAjoutModif.ShowDialog()
            bProvFrm_WorkOrdersListeGlobale = False
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the detail grid with the cost lines of one work order, using the same sort
    ''' restoring, formatting and row pointing steps as RefreshDatagridWorkOrder.
    ''' </summary>
    Public Sub RefreshDatagridDetailWorkOrder(ByVal NoWorkOrder As Integer, Optional bPointeSurEnregModifie As Boolean = False, Optional bPointeSurDernierEnreg As Boolean = False, _
                          Optional bPointeSurPremierEnreg As Boolean = False, Optional bMiseEnFormeVisuelle As Boolean = False, _
                          Optional NoRowAPointer As Integer = 0, Optional NoSeqAPointer As Integer = 0)

        Dim sDirecTri As String = ""
        Dim colTriee As DataGridViewColumn
        Dim counter As Integer
        Dim j As Integer
        Dim sens As System.Windows.Forms.SortOrder

        colTriee = dgvDetailWorkOrders.SortedColumn
        sens = dgvDetailWorkOrders.SortOrder
        If sens = SortOrder.Ascending Then
            sDirecTri = "1"
        ElseIf sens = SortOrder.Descending Then
            sDirecTri = "2"
        End If

        Dim myDataTable As DataTable = New DataTable()
        ' Only lines with deLieAUnWorkOrder = 1 and deNoEntretien equal to the given order are
        ' listed; the first part of the SELECT comes from localized text 2439, so its translations
        ' must keep the TypeFrais alias and the same column count.
        FillDataGrid(myDataTable, MLString.ml_string(2439, "SELECT (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' WHEN deTypeFrais = 3 THEN 'Autres' WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") + _
           " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 2 THEN coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom ELSE deDescrAutres END) AS DescrFrais, deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, deNoSeq FROM DetailEntretiens LEFT JOIN Conducteurs ON coNoSeq = deNoTechnicien LEFT JOIN Pieces ON deNoPiece = piNoSeq " + _
           " WHERE deLieAUnWorkOrder = 1 AND deNoEntretien = " + NoWorkOrder.ToString())
        With dgvDetailWorkOrders
            .DataSource = myDataTable

            If colTriee IsNot Nothing Then
                For counter = 0 To .ColumnCount - 1
                    If .Columns(counter).Name = colTriee.Name Then
                        colTriee = .Columns(counter)
                        Exit For
                    End If
                Next
                If sDirecTri = "1" Then
                    .Sort(colTriee, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sDirecTri = "2" Then
                    .Sort(colTriee, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            If MiseEnFormeAAppliquer(dgvDetailWorkOrders, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = MLString.ml_string(1570, "Type de dépense")
                .Columns(1).HeaderText = MLString.ml_string(1528, "Description")
                .Columns(2).HeaderText = MLString.ml_string(2011, "Qté.")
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
                ' Tags carry the SQL column names of the visible columns alongside their localized
                ' headers.
                .Columns(0).Tag = "TypeFrais"
                .Columns(1).Tag = "DescrFrais"
                .Columns(2).Tag = "deQte"
                .Columns(3).Tag = "deCoutUn"
                .Columns(4).Tag = "CoutTot"

                .Columns(0).Width = g605LargColonneDetailWorkOrdersGlobal0
                .Columns(1).Width = g606LargColonneDetailWorkOrdersGlobal1
                .Columns(2).Width = g607LargColonneDetailWorkOrdersGlobal2
                .Columns(3).Width = g608LargColonneDetailWorkOrdersGlobal3
                .Columns(4).Width = g609LargColonneDetailWorkOrdersGlobal4

                If g600ColonneDetailWorkOrdersGlobal0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g601ColonneDetailWorkOrdersGlobal1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g602ColonneDetailWorkOrdersGlobal2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g603ColonneDetailWorkOrdersGlobal3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If
                If g604ColonneDetailWorkOrdersGlobal4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If

                ' Column 5 holds deNoSeq; it is hidden and renamed NoSeq for the lookups in
                ' RefreshNoSeqDetailWorkOrder and in the pointing loop below.
                .Columns(5).Visible = False
                .Columns(5).Name = "NoSeq"
            End If
            .RefreshEdit()
            If bPointeSurEnregModifie Then
                .ClearSelection()
                For j = 0 To NB_SelectedRowsEnCoursDetailWorkOrder - 1
                    If .Rows.Count > sTablSelectedRowsDetailWorkOrder(0, j) Then .Rows(sTablSelectedRowsDetailWorkOrder(0, j)).Selected = True
                Next
            End If
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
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
                For j = 0 To .Rows.Count - 1
                    If CInt(.Rows(j).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(j).Selected = True
                        Exit For
                    End If
                Next
            End If

            Try

                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try

        End With

        ' Only the detail key is refreshed here; callers that also need the master grid refresh it
        ' separately.
        RefreshNoSeqDetailWorkOrder()

    End Sub

    ''' <summary>
    ''' Snapshots the selected detail rows into sTablSelectedRowsDetailWorkOrder, indexes in row 0
    ''' and keys in row 1.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsDetailWorkOrder()
        Dim i As Integer
        Dim j As Integer

        NB_SelectedRowsEnCoursDetailWorkOrder = 0
        For i = 0 To dgvDetailWorkOrders.RowCount - 1
            If dgvDetailWorkOrders.Rows(i).Selected Then
                NB_SelectedRowsEnCoursDetailWorkOrder = NB_SelectedRowsEnCoursDetailWorkOrder + 1
            End If
        Next

        ReDim sTablSelectedRowsDetailWorkOrder(1, NB_SelectedRowsEnCoursDetailWorkOrder - 1)

        j = 0
        For i = 0 To dgvDetailWorkOrders.RowCount - 1
            If dgvDetailWorkOrders.Rows(i).Selected Then
                sTablSelectedRowsDetailWorkOrder(0, j) = i
                ' The key is read by position 5, whereas other detail lookups use the NoSeq name;
                ' both refer to the deNoSeq column only while the query keeps its column order.
                sTablSelectedRowsDetailWorkOrder(1, j) = CInt(dgvDetailWorkOrders.Rows(i).Cells(5).Value)
                j = j + 1
            End If
        Next
    End Sub


    Public Sub RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Clearing the flag on close means the next showing suppresses change-driven refreshes until
    ''' setup completes again.
    ''' </summary>
    Private Sub Frm_ProgrammeWorkOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        bFormLoadFini = False
    End Sub

    ''' <summary>
    ''' Saves window size, maximized state and the four check box states into gTablFichier slots 597
    ''' to 599 and 612 to 615, then writes the settings file.
    ''' </summary>
    Private Sub Frm_ProgrammeWorkOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' TailleNormale supplies the size recorded for the window, read before the maximized test
        ' so both values are stored.
        g597LargFenetreWorkOrdersGlobal = TailleNormale(Me).Width
        g598HautFenetreWorkOrdersGlobal = TailleNormale(Me).Height
        If Me.WindowState = FormWindowState.Maximized Then
            g599EtatFenetreWorkOrdersGlobal = 1
        Else
            g599EtatFenetreWorkOrdersGlobal = 0
        End If
        gTablFichier(599) = g599EtatFenetreWorkOrdersGlobal.ToString()
        gTablFichier(597) = g597LargFenetreWorkOrdersGlobal.ToString()
        gTablFichier(598) = g598HautFenetreWorkOrdersGlobal.ToString()

        ' Check boxes are stored as "1" or "0"; the VisibleChanged handler restores only those two
        ' values and leaves the box as designed for anything else.
        If chkEnAttente.Checked Then g612FenetreWorkOrdersChkEnAttente = "1" Else g612FenetreWorkOrdersChkEnAttente = "0"
        If chkEnCours.Checked Then g613FenetreWorkOrdersChkEnCours = "1" Else g613FenetreWorkOrdersChkEnCours = "0"
        If chkFerme.Checked Then g614FenetreWorkOrdersChkFerme = "1" Else g614FenetreWorkOrdersChkFerme = "0"
        If chkEnRetard.Checked Then g615FenetreWorkOrdersChkEnRetard = "1" Else g615FenetreWorkOrdersChkEnRetard = "0"

        gTablFichier(612) = g612FenetreWorkOrdersChkEnAttente.ToString()
        gTablFichier(613) = g613FenetreWorkOrdersChkEnCours.ToString()
        gTablFichier(614) = g614FenetreWorkOrdersChkFerme.ToString()
        gTablFichier(615) = g615FenetreWorkOrdersChkEnRetard.ToString()

        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Rebuilds ComboBoxes from the form's direct controls and GroupBox1's direct controls whose
    ''' names start with "ComboBox"; clearing first keeps repeated showings from adding duplicates.
    ''' </summary>
    Public Sub FillListeControles()
        ComboBoxes.Clear()

        ' Met dans les listes seulement les combobox faisant partie du groupe de contrôles dont la propriété "Name" commence par "ComboBox". 
        For Each Ctl In Me.Controls
            ' Only direct children are checked, so a combo nested deeper than GroupBox1 is not
            ' collected.
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next Ctl
        'Ajout des combobox du recherche avancée
        For Each Ctl In GroupBox1.Controls
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next Ctl
    End Sub

    ''' <summary>
    ''' Shared loop variables: Ctl for FillListeControles, ComboBox for the combo-filling loop.
    ''' </summary>
    Dim Ctl As Control
    Dim ComboBox As System.Windows.Forms.ComboBox

    'Constructeur
    Sub New()

        ' Cet appel est requis par le concepteur de formulaire.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    ''' <summary>
    ''' Filled by FillListeControles and scanned by name when the lookup combos are loaded.
    ''' </summary>
    Public ComboBoxes As New List(Of ComboBox)

    ''' <summary>
    ''' Key presses at form level go to FormKeyDown with the search field count and
    ''' sMemChampsRecherche.
    ''' </summary>
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    ''' <summary>
    ''' The grid is requeried only when FormKeyUp reports True, not on every key release.
    ''' </summary>
    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) Then
            RefreshDatagridWorkOrder()
        End If
    End Sub

    ''' <summary>
    ''' All setup runs each time the form becomes visible, not once at load: arrays are resized,
    ''' saved layout and check boxes are restored, combos are refilled, search fields defined, the
    ''' grid loaded and buttons set by access level.
    ''' </summary>
    Private Sub Frm_EntretiesEffectuesListeGlobale_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.Cursor = Cursors.WaitCursor
            ' Held False while controls are filled so the check box and combo change handlers do
            ' not query the grid before the combos have items; RetClauseWHERE reads every combo's
            ' SelectedItem.
            bFormLoadFini = False

            Dim sGauche As String
            Dim sDroit As String
            Dim sChaine As String
            Dim k As Integer
            sChaine = ""

            ' ReDim discards previous contents, so the search arrays start empty on each showing.
            ReDim sChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTxt_Rech(NB_ChampsRecherche - 1)
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            ' Saved size is applied only when positive, so a zero stored size keeps the designer
            ' size.
            If g597LargFenetreWorkOrdersGlobal > 0 Then Me.Width = g597LargFenetreWorkOrdersGlobal
            If g598HautFenetreWorkOrdersGlobal > 0 Then Me.Height = g598HautFenetreWorkOrdersGlobal
            If g599EtatFenetreWorkOrdersGlobal = 1 Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            If g612FenetreWorkOrdersChkEnAttente = 0 Then
                chkEnAttente.Checked = False
            ElseIf g612FenetreWorkOrdersChkEnAttente = 1 Then
                chkEnAttente.Checked = True
            End If
            If g613FenetreWorkOrdersChkEnCours = 0 Then
                chkEnCours.Checked = False
            ElseIf g613FenetreWorkOrdersChkEnCours = 1 Then
                chkEnCours.Checked = True
            End If
            If g614FenetreWorkOrdersChkFerme = 0 Then
                chkFerme.Checked = False
            ElseIf g614FenetreWorkOrdersChkFerme = 1 Then
                chkFerme.Checked = True
            End If
            If g615FenetreWorkOrdersChkEnRetard = 0 Then
                chkEnRetard.Checked = False
            ElseIf g615FenetreWorkOrdersChkEnRetard = 1 Then
                chkEnRetard.Checked = True
            End If
            ' GroupBox3 is visible only when gCust_ash equals 1.
            If gCust_ash = 1 Then
                GroupBox3.Visible = True
            Else
                GroupBox3.Visible = False
            End If

            ' The combo list must be built before the loop below looks combos up by name.
            FillListeControles()
            ' Rows 3 and 5 both query Conducteurs; they differ only in the control they feed, and
            ' row 3 alone gets a technician filter below.
            If NB_ComboBox > 0 Then
                sTableComboBox(0, 0) = "SF_TYPEVEHICULE" : sTableComboBox(0, 1) = "3"
                sTableComboBox(1, 0) = "SF_DEPARTEMENT" : sTableComboBox(1, 1) = "4"
                sTableComboBox(2, 0) = "GROUPEVEHICULES" : sTableComboBox(2, 1) = "5"
                sTableComboBox(3, 0) = "Conducteurs" : sTableComboBox(3, 1) = "6"
                sTableComboBox(4, 0) = "Fournisseurs" : sTableComboBox(4, 1) = "7"
                sTableComboBox(5, 0) = "Conducteurs" : sTableComboBox(5, 1) = "8"

                sChampsComboBox(0, 0) = "stvDescription, stvNoSeq" : sChampsComboBox(0, 1) = "3"
                sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq" : sChampsComboBox(1, 1) = "4"
                sChampsComboBox(2, 0) = "gvCode, gvNoSeq" : sChampsComboBox(2, 1) = "5"
                sChampsComboBox(3, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom), coNoSeq" : sChampsComboBox(3, 1) = "6"
                sChampsComboBox(4, 0) = "foNom, foNoSeq" : sChampsComboBox(4, 1) = "7"
                sChampsComboBox(5, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom), coNoSeq" : sChampsComboBox(5, 1) = "8"

                'Faire la même chose pour toutes les comboboxes
                For k = 3 To 8
                    For Each ComboBox In ComboBoxes
                        ' Each numbered combo is found by name; its matching table row is the one
                        ' whose second column equals the same number, e.g. k = 7 picks row 4,
                        ' foNom and foNoSeq from Fournisseurs.
                        If ComboBox.Name = "ComboBox_Rech" + k.ToString() Then
                            ComboBox.Items.Clear()
                            ' Requête SELECT selon les informations dans le tableau des sous-listes 
                            For j = 0 To NB_ComboBox - 1
                                ' Exit For takes the first match, so each number 3 to 8 must
                                ' appear in exactly one row.
                                If CDbl(sChampsComboBox(j, 1)) = k Then
                                    sChaine = "SELECT " + sChampsComboBox(j, 0) + " FROM " + sTableComboBox(j, 0)
                                    'Seuls les techniciens pour la liste des techniciens en charge
                                    If sTableComboBox(j, 0) = "Conducteurs" And j = 3 Then
                                        sChaine = sChaine + " WHERE coIsTechnicien = 1"
                                    End If
                                    ' Ordering for the lookup is supplied by AjoutOrderByComboBox
                                    ' based on the table name.
                                    sChaine = sChaine + AjoutOrderByComboBox(sTableComboBox(j, 0))
                                    Exit For
                                End If
                            Next
                            'Combobox filling
                            ComboBox.Items.Add(New ValueDescriptionPair(0, "*"))
                            ' The "*" item with value 0 is added before the query results, which
                            ' is what makes index 0 mean no filter in RetClauseWHERE.
                            LectureFBReader(FBReader, sChaine, Nothing)
                            While FBReader.Read()
                                ' Column 1 of the lookup is the key and column 0 the display text,
                                ' matching the order in sChampsComboBox.
                                ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                            End While
                            ' Selecting index 0 starts every lookup at "*", so the first query has
                            ' no combo filters.
                            If ComboBox.Items.Count > 0 Then
                                ComboBox.SelectedIndex = 0
                            End If
                        End If
                    Next
                Next k

            End If

            ' Text search columns: vehicle number, maker, model, plate, reference and description,
            ' each wrapped in UPPER below, e.g. "UPPER(veNumero2)".
            sChampsRecherche(0) = "veNumero2"
            sChampsRecherche(1) = "VEFABRICANT"
            sChampsRecherche(2) = "veModele"
            sChampsRecherche(3) = "veImmatriculation"
            sChampsRecherche(4) = "woNoReference"
            sChampsRecherche(5) = "woDescription"

            For k = 0 To NB_ChampsRecherche - 1
                sChampsRecherche(k) = "UPPER(" + sChampsRecherche(k) + ")"
            Next

            ' All six search fields are typed as text.
            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"
            sTypeChampsRecherche(4) = "texte"
            sTypeChampsRecherche(5) = "texte"
            ' First load applies visual formatting, which also names the NoSeq column the later
            ' lookups need.
            RefreshDatagridWorkOrder(False, False, False, True)

            ' Level 2 disables all six action buttons; level 3 enables adding work orders; other
            ' levels leave buttons as designed; row-dependent buttons are set by
            ' RefreshNoSeqWorkOrder.
            If gNA_CONFIG_WorkOrders = 2 Then
                btnAjouterWorkOrders.Enabled = False
                btnModifierWorkOrders.Enabled = False
                btnSupprimerWorkOrders.Enabled = False
                btnAjouterDetailWorkOrders.Enabled = False
                btnModifierDetailWorkOrders.Enabled = False
                btnSupprimerDetailWorkOrders.Enabled = False
            Else
                If gNA_CONFIG_WorkOrders = 3 Then
                    btnAjouterWorkOrders.Enabled = True
                End If
            End If

            ' Only now do combo and check box changes start refreshing the grid.
            bFormLoadFini = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Dispose follows Close so the next opening gets a new form instance.
    ''' </summary>
    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnModifierDetailWorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierDetailWorkOrders.Click
        ModifierDetailWorkOrder()
    End Sub

    Private Sub btnAjouterDetailWorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterDetailWorkOrders.Click
        AjouterDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' Deletes the selected detail lines after confirmation, then refreshes both grids because the
    ''' work order cost column sums these lines.
    ''' </summary>
    Private Sub btnSupprimerDetailWorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerDetailWorkOrders.Click
        Dim j As Integer

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        ' Selection is captured before the prompt; with nothing selected no prompt is shown and
        ' the delete loop does nothing.
        RemplirTabl_sTablSelectedRowsDetailWorkOrder()

        ' Only a "No" or "Cancel" answer stops; any other answer proceeds to delete.
        If NB_SelectedRowsEnCoursDetailWorkOrder > 0 Then
            Dim Rep As String = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
            Select Case Rep
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If
        ' Each delete is its own query keyed by the deNoSeq saved in row 1 of the selection table.
        For j = 0 To NB_SelectedRowsEnCoursDetailWorkOrder - 1
            ExecuteQuery("DELETE FROM DetailEntretiens WHERE deLieAUnWorkOrder = 1 AND deNoSeq = " & sTablSelectedRowsDetailWorkOrder(1, j))
        Next
        ' The detail grid is rebound and its first row selected, then the master grid is rebound
        ' pointing at the same work order so its cost total reflects the removal.
        RefreshDatagridDetailWorkOrder(NoSeqEnCoursWorkOrder, False, False, True)
        RefreshDatagridWorkOrder(False, False, False, False, 0, NoSeqEnCoursWorkOrder)
        RefreshNoSeqDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' Row colours are reapplied after every binding, since new rows carry no style.
    ''' </summary>
    Private Sub dgvWorkOrders_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvWorkOrders.DataBindingComplete
        UpdDGVEtatWO()
    End Sub

    Private Sub btnAjouterWorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterWorkOrders.Click
        AjouterWorkOrder()
    End Sub

    Private Sub btnModifierWorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierWorkOrders.Click
        ModifierWorkOrder()
    End Sub

    ''' <summary>
    ''' Deletes the selected work orders after confirmation, recording the vehicles involved so
    ''' odometer readings and alerts can be updated for them afterwards.
    ''' </summary>
    Private Sub btnSupprimerWorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerWorkOrders.Click
        Dim rsQuer As OleDb.OleDbDataReader = Nothing
        Dim i As Integer
        Dim Rep As String
        Dim NoVehicule As Integer = 0 'Tous les véhicules dont les Odomètres seront recalculés
        Dim NoWorkOrder As Integer = 0
        Dim tblWO(,) As String
        Dim ligneWO As Integer = 0

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        ' Selection is snapshotted first; its keys drive both the vehicle lookups and the deletes.
        RemplirTabl_sTablSelectedRowsWorkOrder()
        ' tblWO gets one more row than there are selections, so at least one row stays empty and
        ' ends the second loop.
        ReDim tblWO(NB_SelectedRowsEnCoursWorkOrder, 1)

        If NB_SelectedRowsEnCoursWorkOrder > 0 Then
            Rep = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
            Select Case Rep
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If
        For i = 0 To NB_SelectedRowsEnCoursWorkOrder - 1
            ' The vehicle is read before the delete because the row is gone afterwards.
            LectureFBReader(rsQuer, "SELECT woNoVehicule FROM WorkOrders WHERE woNoSeq = " & sTablSelectedRowsWorkOrder(1, i), Nothing)
            rsQuer.Read()
            ' A vehicle is recorded only when it differs from the previous selected order's
            ' vehicle. Consecutive orders of one vehicle give one entry, but the same vehicle
            ' reached again later is recorded again.
            If NoVehicule <> CLng(rsQuer.GetValue(0)) Then
                tblWO(ligneWO, 0) = rsQuer.GetValue(0).ToString()
                tblWO(ligneWO, 1) = sTablSelectedRowsWorkOrder(1, i).ToString()
                NoVehicule = CInt(rsQuer.GetValue(0))
                ligneWO += 1
            End If
            ' The reader is closed before the delete query runs on the same order.
            rsQuer.Close()
            ExecuteQuery("DELETE FROM WorkOrders WHERE woNoSeq = " & sTablSelectedRowsWorkOrder(1, i))
        Next i

        ' Stops at the first empty vehicle cell; e.g. orders on vehicles 5, 5, 7 fill rows (5,
        ' first key) and (7, third key) and the loop ends at row 2.
        For i = 0 To tblWO.GetUpperBound(0)
            If tblWO(i, 0) = "" Then Exit For
            ' Each recorded vehicle gets UpdateAjoutReleveOdo with mode 3, "WO" and the recorded
            ' order key, then UpdateAlertes for the same vehicle.
            UpdateAjoutReleveOdo(3, "WO", CInt(tblWO(i, 1)), Date.MinValue, 0, CInt(tblWO(i, 0)))
            UpdateAlertes(CInt(tblWO(i, 0)), 0, True, False, True)
        Next i

        ' The grid is rebound with the first row selected, since the previously selected rows no
        ' longer exist.
        RefreshDatagridWorkOrder(False, False, True)
        RefreshNoSeqWorkOrder()
        RefreshNoSeqDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' One handler for all six lookup combos; each change requeries once setup has finished.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Rech3.SelectedIndexChanged, ComboBox_Rech4.SelectedIndexChanged, ComboBox_Rech5.SelectedIndexChanged, ComboBox_Rech6.SelectedIndexChanged, ComboBox_Rech7.SelectedIndexChanged, ComboBox_Rech8.SelectedIndexChanged
        If bFormLoadFini Then
            RefreshDatagridWorkOrder()
        End If
    End Sub

    Private Sub Frm_WorkOrdersListeGlobale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' After the column dialog the grid is rebound with formatting and reselects the row indexes
    ''' last saved by RemplirTabl_sTablSelectedRowsWorkOrder.
    ''' </summary>
    Private Sub AffichercacherDesColonnesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AffichercacherDesColonnesToolStripMenuItem.Click
        Frm_GestionColonnesWorkOrdersListeGlobale.ShowDialog()
        RefreshDatagridWorkOrder(True, False, False, True)
        RefreshNoSeqWorkOrder()
    End Sub

    ''' <summary>
    ''' Same for the detail grid, rebinding the cost lines of the current work order.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Frm_GestionColonnesDetailWorkOrdersListeGlobale.ShowDialog()
        RefreshDatagridDetailWorkOrder(NoSeqEnCoursWorkOrder, True, False, False, True)
        RefreshNoSeqDetailWorkOrder()
    End Sub

    ''' <summary>
    ''' Both grids pass mouse-down events to dgvRightClickSel together with the grid itself.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvDetailWorkOrders.MouseDown
        dgvRightClickSel(sender, e, dgvDetailWorkOrders)
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvWorkOrders.MouseDown
        dgvRightClickSel(sender, e, dgvWorkOrders)
    End Sub

    ''' <summary>
    ''' One handler for all four state check boxes; each change rebuilds the state clause through a
    ''' full refresh once setup has finished.
    ''' </summary>
    Private Sub chkEnCours_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnAttente.CheckStateChanged, chkEnCours.CheckStateChanged, chkFerme.CheckStateChanged, chkEnRetard.CheckStateChanged
        If bFormLoadFini Then
            RefreshDatagridWorkOrder()
        End If
    End Sub

    ''' <summary>
    ''' On each tick, rows still open (state 1 or 2) with a due date before today alternate between
    ''' Tomato and their state colour; other rows keep their colour.
    ''' </summary>
    Private Sub TimerWOFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWOFlash.Tick
        Dim i As Integer
        Dim j As Integer

        If dgvWorkOrders.Rows.Count > 0 Then
            For i = 0 To dgvWorkOrders.Rows.Count - 1
                ' One COUNT query runs per grid row on every tick, so tick cost grows with the
                ' number of rows shown.
                j = RetUneValeurDBase("COUNT(*)", "WorkOrders", "WHERE (woEtat = 1 OR woEtat = 2) AND woNoSeq = " + CInt(dgvWorkOrders.Rows(i).Cells("NoSeq").Value).ToString() + " AND woDateDue < " + FormatDateDBase(Date.Now, "d"), "INT", False)
                If j = 1 Then
                    ' The toggle reads the current back colour: a state 2 overdue row goes Tomato,
                    ' then LightSteelBlue, then Tomato again on following ticks.
                    If dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.Tomato Then
                        If CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 1 Then
                            dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                        ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 2 Then
                            dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.LightSteelBlue
                        ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 3 Then
                            dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.LawnGreen
                        End If
                    Else
                        dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.Tomato
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Colours each row by the hidden woEtat column: 1 yellow, 2 light steel blue, 3 lawn green;
    ''' other values leave the row style unchanged.
    ''' </summary>
    Public Sub UpdDGVEtatWO()
        Dim i As Integer
        If dgvWorkOrders.Rows.Count > 0 Then
            For i = 0 To dgvWorkOrders.Rows.Count - 1
                If CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 1 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 2 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.LightSteelBlue
                ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 3 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.LawnGreen
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' With several rows selected the user confirms and each saved key is printed in grid order;
    ''' with one row the current key is printed directly; with none nothing happens.
    ''' </summary>
    Private Sub ImprimerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimerToolStripMenuItem.Click
        If dgvWorkOrders.SelectedRows.Count > 1 Then
            RemplirTabl_sTablSelectedRowsWorkOrder()
            If NB_SelectedRowsEnCoursWorkOrder > 0 Then
                Dim Rep As String = MsgBox(MLString.ml_string(2979, "Êtes-vous certain de vouloir imprimer tous les ordres de travail sélectionnés?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                Select Case Rep
                    Case MsgBoxResult.No.ToString()
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString()
                        Exit Sub
                End Select
            End If
            Dim i As Integer
            For i = 0 To NB_SelectedRowsEnCoursWorkOrder - 1
                PrintWorkOders(sTablSelectedRowsWorkOrder(1, i), False, False)
            Next
        ElseIf dgvWorkOrders.SelectedRows.Count = 1 Then
            ' The single-row case uses NoSeqEnCoursWorkOrder rather than the selection table.
            PrintWorkOders(NoSeqEnCoursWorkOrder, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as printing, but PrintWorkOders receives True as its second argument and the
    ''' confirmation uses text 2980.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If dgvWorkOrders.SelectedRows.Count > 1 Then
            RemplirTabl_sTablSelectedRowsWorkOrder()
            If NB_SelectedRowsEnCoursWorkOrder > 0 Then
                Dim Rep As String = MsgBox(MLString.ml_string(2980, "Êtes-vous certain de vouloir afficher tous les ordres de travail sélectionnés?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                Select Case Rep
                    Case MsgBoxResult.No.ToString()
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString()
                        Exit Sub
                End Select
            End If
            Dim i As Integer
            For i = 0 To NB_SelectedRowsEnCoursWorkOrder - 1
                PrintWorkOders(sTablSelectedRowsWorkOrder(1, i), True, False)
            Next
        ElseIf dgvWorkOrders.SelectedRows.Count = 1 Then
            PrintWorkOders(NoSeqEnCoursWorkOrder, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Acts on the current work order only, passing True as the second argument, as the show menu
    ''' item does.
    ''' </summary>
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click

        PrintWorkOders(NoSeqEnCoursWorkOrder, True, False)
    End Sub

    ''' <summary>
    ''' Prints the current work order only, passing False as the second argument.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintWorkOders(NoSeqEnCoursWorkOrder, False, False)
    End Sub

    ''' <summary>
    ''' Calls PrintEmptyWorkOders with the current key; the show and print buttons differ only in
    ''' the second argument.
    ''' </summary>
    Private Sub btnShowEmptyWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowEmptyWO.Click
        PrintEmptyWorkOders(NoSeqEnCoursWorkOrder, True, False)
    End Sub

    Private Sub btnPrintEmptyWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintEmptyWO.Click
        PrintEmptyWorkOders(NoSeqEnCoursWorkOrder, False, False)
    End Sub

End Class
