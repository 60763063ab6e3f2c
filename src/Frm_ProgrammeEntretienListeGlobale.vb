''' <summary>
''' Global list of the maintenance programme: the ServicesVehicules rows of every vehicle, filtered
''' by the search boxes, the three lookup combos and the three due-state boxes. Add, modify and
''' delete go through Frm_ProgrammeEntretienAjoutModif, which reads NoSeqEnCoursProgrammeEntretien and
''' NoSeqVehiculeEnCours here while bProvFrm_ProgrammeEntretienListeGlobale is True.
''' </summary>
Public Class Frm_ProgrammeEntretienListeGlobale
    ''' <summary>
    ''' Count of rows captured by RemplirTabl_sTablSelectedRowsProgrammeEntretien. It bounds the
    ''' loop that reselects rows after a refresh and the loop that deletes services, so it must
    ''' match the second dimension of sTablSelectedRowsProgrammeEntretien.
    ''' </summary>
    Private NB_SelectedRowsEnCoursProgrammeEntretien As Integer
    ''' <summary>
    ''' Slot (0, n) holds the grid row index and slot (1, n) the svNoSeq of the nth selected row.
    ''' </summary>
    Dim sTablSelectedRowsProgrammeEntretien(,) As Integer
    ''' <summary>
    ''' svNoSeq of the first selected row, set by RefreshNoSeqProgrammeEntretien. A value of 0 means
    ''' no row is selected: Modify and Delete are then disabled, and ModifierProgrammeEntretien
    ''' refuses to open the dialog.
    ''' </summary>
    Public NoSeqEnCoursProgrammeEntretien As Integer
    ''' <summary>
    ''' Vehicle of the selected row (svNoVehicule), or the vehicle chosen for an add.
    ''' </summary>
    Public NoSeqVehiculeEnCours As Integer = 0

    ''' <summary>
    ''' False while the form is hidden or still being filled. The combo and check box handlers test
    ''' it, so setting their values in VisibleChanged neither reloads the grid nor writes the config
    ''' file.
    ''' </summary>
    Dim bFormLoadFini As Boolean = False
    ''' <summary>
    ''' Class-level loop counter, used by the combo fill loop in VisibleChanged.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Reader opened by LectureFBReader for each combo query and closed once its rows are read.
    ''' </summary>
    Dim FBReader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Sized to NB_ChampsRecherche each time the form becomes visible.
    ''' </summary>
    Public sTxt_Rech() As String 'Textes des champs recherches.
    ''' <summary>
    ''' Matches the three filter combos ComboBox_Rech3 to ComboBox_Rech5.
    ''' </summary>
    Public NB_ComboBox As Integer = 3

    ''' <summary>
    ''' Row j holds, in column 0, the lookup table and, in column 1, the number of the ComboBox_Rech
    ''' it feeds, as text. VisibleChanged sizes it to NB_ComboBox rows by 2 columns.
    ''' </summary>
    Public sTableComboBox(,) As String
    ''' <summary>
    ''' Same layout as sTableComboBox, but column 0 lists the fields to select. The description must
    ''' come first and the key second, because the fill reads the description from field 0 and the
    ''' key from field 1.
    ''' </summary>
    Public sChampsComboBox(,) As String
    ''' <summary>
    ''' Also the number of search boxes, Txt_Rech0 to Txt_Rech4, and the size of the search arrays.
    ''' </summary>
    Public Const NB_ChampsRecherche = 5 'Constante donnant le nombres de champs de recherche

    ''' <summary>
    ''' Column expression searched by Txt_Rech i. VisibleChanged wraps each one in UPPER(), so both
    ''' sides of the LIKE are upper case, matching the UCase that RetClauseWHERE applies to the
    ''' typed text.
    ''' </summary>
    Private sChampsRecherche() As String
    ''' <summary>
    ''' Passed with the control list to FormKeyDown and FormKeyUp. When FormKeyUp returns True, the
    ''' grid is reloaded.
    ''' </summary>
    Private sMemChampsRecherche() As String

    ''' <summary>
    ''' Filled by FillListeControles with the GroupBox1 combos whose name starts with "ComboBox".
    ''' VisibleChanged looks up ComboBox_Rech3 to ComboBox_Rech5 in it by name.
    ''' </summary>
    Public ComboBoxes As New List(Of ComboBox)

    ''' <summary>
    ''' Class-level loop variables shared by RetClauseWHERE, FillListeControles and the combo fill.
    ''' </summary>
    Private Ctl As Control
    Private ComboBox As ComboBox

    ''' <summary>
    ''' Builds the grid query and fills lstValeurs with the values of its "?" placeholders, in
    ''' order. Indices 0 to 8 are the columns of the column chooser; svEtatEntretien (9),
    ''' svNoVehicule (10) and svNoSeq (11, renamed "NoSeq") are hidden.
    ''' </summary>
    Public Function RetQueryGrid(ByVal lstValeurs As List(Of Object)) As String
        ' The columns up to NextDueOdo come from ml_string, with this text as its default. The
        ' three hidden columns and the joins are appended outside it, so indices 9 to 11 do not
        ' depend on that text. Example of TimeFrequency: with svFreqRappelActif 1, svFreqType 3,
        ' svFreqNB 6, svFreqOdo 10000 and veLectureOdometreEn 1, it gives "6 mois ou 10000 Km".
        ' The LEFT JOINs keep vehicles that have no type, department or group, and leave those
        ' columns empty.
        RetQueryGrid = ml_string(9210, "SELECT (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, stvDescription, sdeDescription, gvCode, svDescrService, " & _
            "(CASE WHEN svFreqRappelActif = 0 THEN 'Lorsque nécessaire' " & _
            "WHEN svFreqRappelActif = 1 THEN (CASE WHEN svFreqType = 1 THEN svFreqNB || ' jours' WHEN svFreqType = 2 THEN svFreqNB || ' semaines' WHEN svFreqType = 3 THEN svFreqNB || ' mois' WHEN svFreqType = 4 THEN svFreqNB || ' ans' end) || ' ou ' || CAST(svFreqOdo AS INTEGER) || ' ' || " & _
            "(CASE WHEN veLectureOdometreEn = 1 THEN 'Km' WHEN veLectureOdometreEn = 2 THEN 'Miles' WHEN veLectureOdometreEn = 3 THEN 'Hres' end) END) AS TimeFrequency, " & _
            "svLastPerformed, svNextDueDate, (CAST(svNextDueOdo AS INTEGER) || ' ' || (CASE WHEN veLectureOdometreEn = 1 THEN 'Km' WHEN veLectureOdometreEn = 2 THEN 'Miles' WHEN veLectureOdometreEn = 3 THEN 'Hres' end)) AS NextDueOdo, ") & _
            "COALESCE(svEtatEntretien, 0) AS svEtatEntretien, svNoVehicule, svNoSeq " & _
            "FROM ServicesVehicules JOIN Vehicules ON veNoSeq = svNoVehicule LEFT JOIN SF_TypeVehicule ON stvNoSeq = VENOSF_TYPEVEHICULE LEFT JOIN SF_Departement ON sdeNoSeq = VENOSF_Departement LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES "
        ' RetClauseWHERE adds its values to lstValeurs in the same order as its "?" placeholders,
        ' and nothing after it adds a placeholder, so the list and the SQL stay aligned. ORDER BY
        ' only sets the first order; a column sort chosen by the user is reapplied on the grid by
        ' RefreshDatagridProgrammeEntretien.
        RetQueryGrid += RetClauseWHERE(lstValeurs) & " ORDER BY svNextDueDate"
    End Function

    ''' <summary>
    ''' Each search box filters by "contains" (a * in the text stands for any text), each combo
    ''' above its "*" entry (value 0) filters on its key, and only the due states whose box is
    ''' checked are listed.
    ''' </summary>
    Public Function RetClauseWHERE(ByVal lstValeurs As List(Of Object)) As String
        Dim i As Integer
        Dim sEtats As String = ""
        ' Starting with "1 = 1" lets every filter be appended as " AND ..." whatever precedes it.
        RetClauseWHERE = " WHERE 1 = 1"

        ' For each field index, the GroupBox1 controls are scanned for Txt_Rech i; an empty box
        ' adds nothing. Example: "ab*c" typed in Txt_Rech4 adds " AND UPPER(svDescrService) LIKE
        ' ?" with the value "%AB%C%".
        For i = 0 To NB_ChampsRecherche - 1
            For Each Ctl In GroupBox1.Controls
                If Ctl.Name = "Txt_Rech" & i.ToString And Ctl.Text <> "" Then
                    RetClauseWHERE &= " AND " & sChampsRecherche(i) & " LIKE ?"
                    ' The typed text is passed as a parameter value, not spliced into the SQL, so
                    ' quotes in it are matched as characters.
                    lstValeurs.Add("%" & UCase(Replace(Ctl.Text, "*", "%")) & "%")
                End If
            Next
        Next i

        ' SelectedItem is the ValueDescriptionPair added by VisibleChanged. Its "*" entry has
        ' Value 0, so only a real key adds the filter. The cast needs an item to be selected;
        ' VisibleChanged sets SelectedIndex 0 on each combo.
        If DirectCast(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value > 0 Then
            RetClauseWHERE &= " AND VENOSF_TYPEVEHICULE = ?"
            lstValeurs.Add(CInt(DirectCast(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value))
        End If
        If DirectCast(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value > 0 Then
            RetClauseWHERE &= " AND VENOSF_Departement = ?"
            lstValeurs.Add(CInt(DirectCast(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value))
        End If
        If DirectCast(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value > 0 Then
            RetClauseWHERE &= " AND VENOGROUPEVEHICULES = ?"
            lstValeurs.Add(CInt(DirectCast(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value))
        End If

        ' svEtatEntretien: 0 not due, 1 nearly due, 2 due (as UpdateAlertes sets it).
        If ChkBox_NonEchus.Checked Then sEtats &= ", 0"
        If ChkBox_PresqueEchus.Checked Then sEtats &= ", 1"
        If ChkBox_Echus.Checked Then sEtats &= ", 2"
        ' With no box checked, " AND 1 = 0" returns no rows instead of producing an empty IN list.
        If sEtats = "" Then
            RetClauseWHERE &= " AND 1 = 0"
        Else
            ' Mid from position 3 drops the leading ", ". Example: with only the nearly due and
            ' due boxes checked, sEtats is ", 1, 2" and the clause is "IN (1, 2)". COALESCE counts
            ' a null state as 0, as the select does.
            RetClauseWHERE &= " AND COALESCE(svEtatEntretien, 0) IN (" & Mid(sEtats, 3) & ")"
        End If
    End Function

    ''' <summary>
    ''' Fills myTableData from a query whose values are passed as OLE DB parameters.
    ''' </summary>
    Private Sub FillDataGridParam(ByVal myTableData As DataTable, ByVal sQuery As String, ByVal lstValeurs As List(Of Object))
        ' A new connection is opened for each fill and closed after it. An error from Fill is
        ' shown in a message box, and the table keeps whatever rows were filled before the error;
        ' an error from Open is not caught here.
        Dim mConn As New OleDb.OleDbConnection(ConnStr)
        Dim cmd As New OleDb.OleDbCommand(sQuery, mConn)
        For Each oValeur As Object In lstValeurs
            ' OLE DB parameters are positional: the "?" name is not used, so the order of
            ' lstValeurs must match the order of the placeholders.
            cmd.Parameters.AddWithValue("?", oValeur)
        Next
        Dim adapt As New OleDb.OleDbDataAdapter(cmd)
        mConn.Open()
        Try
            adapt.Fill(myTableData)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        mConn.Close()
    End Sub

    Public Sub AjouterProgrammeEntretien()
        ' The new service belongs to a vehicle chosen first.
        gNoVehiculeSelEnCours = 9999999
        ' The flag puts Frm_SelVehicule in selection mode for this dialog only; it is reset to
        ' False as soon as the dialog closes.
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        ' The 9999999 set before the dialog is checked here. If the dialog closed without changing
        ' it, or set it to 0, no add is made.
        If gNoVehiculeSelEnCours = 9999999 Or gNoVehiculeSelEnCours = 0 Then Exit Sub

        NoSeqVehiculeEnCours = gNoVehiculeSelEnCours
        ' A 0 with gAjout tells Frm_ProgrammeEntretienAjoutModif to create a new record.
        gNoSeqProgrammeEntretienEnCours = 0
        gActionProgrammeEntretienEnCours = gAjout 'Action Ajouter
        ' The flag is True only while the modal dialog is open, so the dialog reads this form's
        ' fields only when it was opened from here.
        bProvFrm_ProgrammeEntretienListeGlobale = True
        Frm_ProgrammeEntretienAjoutModif.ShowDialog()
        bProvFrm_ProgrammeEntretienListeGlobale = False
    End Sub

    ''' <summary>
    ''' Checking the button state means a double-click obeys the same access rules as the button.
    ''' </summary>
    Public Sub ModifierProgrammeEntretien()
        If btnModifierProgrammeEntretien.Enabled = True Then
            If gPasSuppressionEtEditionPourCeNA = True Then
                MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
                Exit Sub
            End If
            ' A NoSeq of 0 means RefreshNoSeqProgrammeEntretien found no selected row.
            If NoSeqEnCoursProgrammeEntretien = 0 Then
                MsgBox(ml_string(2254, "Vous devez sélectionner un entretien!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!"))
                Exit Sub
            End If
            ' The selected rows' positions are captured before the dialog opens, so a later
            ' RefreshDatagridProgrammeEntretien with bPointeSurEnregModifie True can reselect
            ' them.
            RemplirTabl_sTablSelectedRowsProgrammeEntretien()
            gNoSeqProgrammeEntretienEnCours = NoSeqEnCoursProgrammeEntretien
            gActionProgrammeEntretienEnCours = gModif 'Action Modifier
            bProvFrm_ProgrammeEntretienListeGlobale = True
            Frm_ProgrammeEntretienAjoutModif.ShowDialog()
            bProvFrm_ProgrammeEntretienListeGlobale = False
        End If
    End Sub

    Private Sub dgvProgrammeEntretien_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgrammeEntretien.CellDoubleClick
        ' A double-click on a header gives row -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The name of the clicked column is published in gChampsAModifier before the dialog opens.
        gChampsAModifier = dgvProgrammeEntretien.Columns(e.ColumnIndex).Name
        ModifierProgrammeEntretien()
    End Sub

    Private Sub dgvProgrammeEntretien_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvProgrammeEntretien.CellMouseUp
        ' Selection changes made with the mouse or the keyboard both resync the current record,
        ' the buttons and the counter.
        RefreshNoSeqProgrammeEntretien()
    End Sub

    Private Sub dgvProgrammeEntretien_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvProgrammeEntretien.KeyUp
        RefreshNoSeqProgrammeEntretien()
    End Sub

    Private Sub dgvProgrammeEntretien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvProgrammeEntretien.MouseDown
        dgvRightClickSel(sender, e, dgvProgrammeEntretien)
    End Sub

    Private Sub dgvProgrammeEntretien_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvProgrammeEntretien.DataBindingComplete
        ' Row colours are set on the rows as they stand, so they are reapplied each time binding
        ' completes.
        UpdDGVEtatEntretiens()
    End Sub

    ''' <summary>
    ''' Colours rows by svEtatEntretien as the programme tab does: 0 white, 1 yellow, 2 tomato.
    ''' </summary>
    Public Sub UpdDGVEtatEntretiens()
        Dim i As Integer
        ' Until the query's twelve columns are bound, index 9 does not exist, so the method
        ' returns. A state other than 0, 1 or 2 leaves the row colour unchanged.
        If dgvProgrammeEntretien.Columns.Count < 12 Then Exit Sub
        For i = 0 To dgvProgrammeEntretien.Rows.Count - 1
            Select Case CInt(dgvProgrammeEntretien.Rows(i).Cells(9).Value)
                Case 0 : dgvProgrammeEntretien.Rows(i).DefaultCellStyle.BackColor = Color.White
                Case 1 : dgvProgrammeEntretien.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                Case 2 : dgvProgrammeEntretien.Rows(i).DefaultCellStyle.BackColor = Color.Tomato
            End Select
        Next i
    End Sub

    ''' <summary>
    ''' Keeps NoSeqEnCoursProgrammeEntretien, NoSeqVehiculeEnCours and the buttons in step with the
    ''' grid. If rows exist but none is selected, row 0 is selected first.
    ''' </summary>
    Public Sub RefreshNoSeqProgrammeEntretien()
        ' Selecting row 0 when nothing is selected keeps a current record whenever the grid has
        ' rows.
        If dgvProgrammeEntretien.Rows.Count > 0 And dgvProgrammeEntretien.SelectedRows.Count = 0 Then
            dgvProgrammeEntretien.Rows(0).Selected = True
        End If
        If dgvProgrammeEntretien.SelectedRows.Count > 0 Then
            ' Cells("NoSeq") relies on the rename done in RefreshDatagridProgrammeEntretien;
            ' column 10 is svNoVehicule. When no row is selected, NoSeqVehiculeEnCours keeps its
            ' previous value.
            NoSeqEnCoursProgrammeEntretien = dgvProgrammeEntretien.SelectedRows(0).Cells("NoSeq").Value
            NoSeqVehiculeEnCours = dgvProgrammeEntretien.SelectedRows(0).Cells(10).Value
        Else
            NoSeqEnCoursProgrammeEntretien = 0
        End If
        ' Only a NoSeq of 0 disables the buttons here. At any level other than 3, the buttons keep
        ' the state set elsewhere, such as the disabling done by VisibleChanged at level 2.
        If NoSeqEnCoursProgrammeEntretien = 0 Then
            btnSupprimerProgrammeEntretien.Enabled = False
            btnModifierProgrammeEntretien.Enabled = False
        ElseIf gNA_VE_ProgrammeEntretien = 3 Then
            btnSupprimerProgrammeEntretien.Enabled = True
            btnModifierProgrammeEntretien.Enabled = True
        End If
        RefreshFeuille()
    End Sub

    ''' <summary>
    ''' The first argument is taken as bPointeSurEnregModifie: Frm_ProgrammeEntretienAjoutModif
    ''' passes the vehicle number there after an add, and NoSeqAPointer then picks the new row.
    ''' </summary>
    Public Sub RefreshDatagridProgrammeEntretien(Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim i As Integer
        Dim sSensTri As String = ""
        Dim sSortColonne As System.Windows.Forms.DataGridViewColumn
        ' The sort column and direction are saved before the new table is bound, because the new
        ' binding does not carry the old sort.
        sSortColonne = Me.dgvProgrammeEntretien.SortedColumn
        Dim sSortSens As System.Windows.Forms.SortOrder
        sSortSens = Me.dgvProgrammeEntretien.SortOrder
        ' sSensTri is "1" for ascending, "2" for descending and "" for no sort, so an unsorted
        ' grid keeps the query order.
        If sSortSens = System.Windows.Forms.SortOrder.Ascending Then
            sSensTri = "1"
        ElseIf sSortSens = System.Windows.Forms.SortOrder.Descending Then
            sSensTri = "2"
        End If
        Dim ds As New DataTable
        Dim lstValeurs As New List(Of Object)
        ' The same list goes first to RetQueryGrid, which fills it, and then to the fill, so its
        ' values match the placeholders.
        FillDataGridParam(ds, RetQueryGrid(lstValeurs), lstValeurs)

        With dgvProgrammeEntretien
            .DataSource = ds
            ' The saved column belongs to the old binding, so the column of the same name in the
            ' new binding is looked up and sorted instead.
            If Not sSortColonne Is Nothing Then
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = sSortColonne.Name Then
                        sSortColonne = dgvProgrammeEntretien.Columns(i)
                        Exit For
                    End If
                Next i
                If sSensTri = "1" Then
                    .Sort(sSortColonne, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSensTri = "2" Then
                    .Sort(sSortColonne, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If
            ' Headers, formats, widths and visibility are applied only when MiseEnFormeAAppliquer
            ' returns True for this grid and bMiseEnFormeVisuelle. The first load and the column
            ' chooser pass True.
            If MiseEnFormeAAppliquer(dgvProgrammeEntretien, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(2239, "Véhicule (numéro/marque/modèle/année/plaque)")
                .Columns(1).HeaderText = ml_string(1469, "Type de véhicule")
                .Columns(2).HeaderText = ml_string(2245, "Département")
                .Columns(3).HeaderText = ml_string(1466, "Groupe")
                .Columns(4).HeaderText = ml_string(1880, "Entretien")
                .Columns(5).HeaderText = ml_string(1879, "Fréquence")
                .Columns(6).HeaderText = ml_string(1878, "Exécuté le")
                .Columns(7).HeaderText = ml_string(9211, "Prochain entretien (date)")
                .Columns(8).HeaderText = ml_string(9212, "Prochain entretien (odomètre)")

                ' The "d" format shows dates in the current culture's short date format.
                .Columns(6).DefaultCellStyle.Format = "d"
                .Columns(6).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(7).DefaultCellStyle.Format = "d"
                .Columns(7).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(8).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight

                .Columns(9).Visible = False 'svEtatEntretien
                .Columns(10).Visible = False 'svNoVehicule
                .Columns(11).Visible = False 'NoSeq
                ' RefreshNoSeqProgrammeEntretien, RemplirTabl_sTablSelectedRowsProgrammeEntretien
                ' and the NoSeqAPointer lookup all address this column by the name "NoSeq".
                .Columns(11).Name = "NoSeq"

                ' Widths come from slots 289 to 297, which the ColumnWidthChanged handler writes
                ' back when the user resizes a column.
                .Columns(0).Width = g289LargColonneProgrammeEntretienGlobal0
                .Columns(1).Width = g290LargColonneProgrammeEntretienGlobal1
                .Columns(2).Width = g291LargColonneProgrammeEntretienGlobal2
                .Columns(3).Width = g292LargColonneProgrammeEntretienGlobal3
                .Columns(4).Width = g293LargColonneProgrammeEntretienGlobal4
                .Columns(5).Width = g294LargColonneProgrammeEntretienGlobal5
                .Columns(6).Width = g295LargColonneProgrammeEntretienGlobal6
                .Columns(7).Width = g296LargColonneProgrammeEntretienGlobal7
                .Columns(8).Width = g297LargColonneProgrammeEntretienGlobal8

                ' A stored 0 hides the column and any other value shows it.
                .Columns(0).Visible = (g280ColonneProgrammeEntretienGlobal0 <> 0)
                .Columns(1).Visible = (g281ColonneProgrammeEntretienGlobal1 <> 0)
                .Columns(2).Visible = (g282ColonneProgrammeEntretienGlobal2 <> 0)
                .Columns(3).Visible = (g283ColonneProgrammeEntretienGlobal3 <> 0)
                .Columns(4).Visible = (g284ColonneProgrammeEntretienGlobal4 <> 0)
                .Columns(5).Visible = (g285ColonneProgrammeEntretienGlobal5 <> 0)
                .Columns(6).Visible = (g286ColonneProgrammeEntretienGlobal6 <> 0)
                .Columns(7).Visible = (g287ColonneProgrammeEntretienGlobal7 <> 0)
                .Columns(8).Visible = (g288ColonneProgrammeEntretienGlobal8 <> 0)
            End If
            .RefreshEdit()
            UpdDGVEtatEntretiens()
            ' Rows are reselected by their saved position, not by NoSeq.
            If bPointeSurEnregModifie = True Then
                ' Example: if rows 2 and 5 were captured and the grid now has 4 rows, only row 2
                ' is reselected, since 5 is not below the row count.
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCoursProgrammeEntretien - 1
                    If .Rows.Count > sTablSelectedRowsProgrammeEntretien(0, i) Then .Rows(sTablSelectedRowsProgrammeEntretien(0, i)).Selected = True
                Next i
            End If
            ' Each pointing option clears the selection, so the last one that applies wins.
            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If
            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If
            ' A NoRowAPointer beyond the last row selects the last row. A value of 0 means unused,
            ' so row 0 is reached through bPointeSurPremierEnreg instead.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else : .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' The match is made on the NoSeq column. If no row has that value, nothing is selected
            ' here, and RefreshNoSeqProgrammeEntretien then selects row 0.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next i
            End If
            ' With no selected row, SelectedRows(0) throws and the scroll position is left
            ' unchanged.
            Try : .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index : Catch ex As Exception : End Try
        End With
        ' Resyncs the current record, the buttons and the counter with the resulting selection.
        RefreshNoSeqProgrammeEntretien()
    End Sub

    ''' <summary>
    ''' Records the grid position and svNoSeq of each selected row, in grid order. With no
    ''' selection, the count is 0 and the second dimension is redimensioned with upper bound -1, so
    ''' it is empty and the loops that use it do nothing.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsProgrammeEntretien()
        Dim X As Integer
        Dim Y As Integer
        NB_SelectedRowsEnCoursProgrammeEntretien = 0
        ' A first pass counts the selected rows, so the array can be sized once; the second pass
        ' fills it.
        For X = 0 To dgvProgrammeEntretien.RowCount - 1
            If dgvProgrammeEntretien.Rows(X).Selected = True Then NB_SelectedRowsEnCoursProgrammeEntretien += 1
        Next X
        ReDim sTablSelectedRowsProgrammeEntretien(1, NB_SelectedRowsEnCoursProgrammeEntretien - 1)
        Y = 0
        For X = 0 To dgvProgrammeEntretien.RowCount - 1
            If dgvProgrammeEntretien.Rows(X).Selected = True Then
                sTablSelectedRowsProgrammeEntretien(0, Y) = X
                sTablSelectedRowsProgrammeEntretien(1, Y) = dgvProgrammeEntretien.Rows(X).Cells("NoSeq").Value
                Y += 1
            End If
        Next X
    End Sub

    Public Sub RefreshFeuille()
        If dgvProgrammeEntretien.SelectedRows.Count > 0 Then
            ' Example with the default texts: the third of 10 rows selected shows "Enreg. 3 de
            ' 10".
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (dgvProgrammeEntretien.SelectedRows(0).Index + 1).ToString & ml_string(162, " de ") & dgvProgrammeEntretien.Rows.Count.ToString
        Else : Lbl_RecCnt.Text = ml_string(163, "Aucun")
        End If
    End Sub

    Private Sub Frm_ProgrammeEntretienListeGlobale_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Reset so the combo and check box handlers stay idle until the next VisibleChanged load
        ' completes.
        bFormLoadFini = False
    End Sub

    Private Sub Frm_ProgrammeEntretienListeGlobale_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Width and height come from TailleNormale(Me); the maximized state is stored separately
        ' in slot 443. VisibleChanged restores all three.
        g441LargFenetreProgrammeEntretienGlobal = TailleNormale(Me).Width
        g442HautFenetreProgrammeEntretienGlobal = TailleNormale(Me).Height
        If Me.WindowState = FormWindowState.Maximized Then g443EtatFenetreProgrammeEntretienGlobal = 1 Else g443EtatFenetreProgrammeEntretienGlobal = 0
        ' The values are copied into gTablFichier, which is written whole to config.cfg under the
        ' application data folder.
        gTablFichier(441) = g441LargFenetreProgrammeEntretienGlobal
        gTablFichier(442) = g442HautFenetreProgrammeEntretienGlobal
        gTablFichier(443) = g443EtatFenetreProgrammeEntretienGlobal
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Public Sub FillListeControles()
        ComboBoxes.Clear()
        For Each Ctl In GroupBox1.Controls
            ' Like "ComboBox*" matches any name that starts with ComboBox.
            If TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then ComboBoxes.Add(Ctl)
        Next
    End Sub

    ''' <summary>
    ''' KeyPreview is set in the designer, so these handlers see keys before the focused control.
    ''' </summary>
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' When FormKeyUp returns True, the grid is reloaded with the current filters.
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) = True Then RefreshDatagridProgrammeEntretien()
    End Sub

    Private Sub Frm_ProgrammeEntretienListeGlobale_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Cursor = Cursors.WaitCursor
            ' Keeps the combo and check box handlers from refreshing the grid while they are set.
            bFormLoadFini = False

            Dim i As Integer
            Dim sQuery As String = ""

            ' These arrays are reallocated, and so cleared, each time the form becomes visible;
            ' they are filled again below.
            ReDim sChampsRecherche(NB_ChampsRecherche - 1), sMemChampsRecherche(NB_ChampsRecherche - 1), sTxt_Rech(NB_ChampsRecherche - 1)
            ReDim sTableComboBox(NB_ComboBox - 1, 1), sChampsComboBox(NB_ComboBox - 1, 1)

            ' A saved size of 0 leaves the designer size in place.
            If g441LargFenetreProgrammeEntretienGlobal > 0 Then Me.Width = g441LargFenetreProgrammeEntretienGlobal
            If g442HautFenetreProgrammeEntretienGlobal > 0 Then Me.Height = g442HautFenetreProgrammeEntretienGlobal
            If g443EtatFenetreProgrammeEntretienGlobal = 1 Then Me.WindowState = FormWindowState.Maximized Else Me.WindowState = FormWindowState.Normal

            ' The boxes are set while bFormLoadFini is False, so their handler neither saves nor
            ' reloads.
            ChkBox_NonEchus.Checked = (g298FenetreProgrammeEntretienGlobalChkBox_NonEchus <> 0)
            ChkBox_PresqueEchus.Checked = (g299FenetreProgrammeEntretienGlobalChkBox_PresqueEchus <> 0)
            ChkBox_Echus.Checked = (g300FenetreProgrammeEntretienGlobalChkBox_Echus <> 0)

            FillListeControles()

            'Données pour remplir les combo. Données non-liées
            sTableComboBox(0, 0) = "SF_TYPEVEHICULE"
            sTableComboBox(0, 1) = "3"
            sTableComboBox(1, 0) = "SF_DEPARTEMENT"
            sTableComboBox(1, 1) = "4"
            sTableComboBox(2, 0) = "GROUPEVEHICULES"
            sTableComboBox(2, 1) = "5"

            sChampsComboBox(0, 0) = "stvDescription, stvNoSeq"
            sChampsComboBox(0, 1) = "3"
            sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq"
            sChampsComboBox(1, 1) = "4"
            sChampsComboBox(2, 0) = "gvCode, gvNoSeq"
            sChampsComboBox(2, 1) = "5"

            ' For each of ComboBox_Rech3 to ComboBox_Rech5, the row of sChampsComboBox whose
            ' column 1 equals that number supplies the query. Example: i = 4 matches row 1 and
            ' gives "SELECT sdeDescription, sdeNoSeq FROM SF_DEPARTEMENT" followed by the
            ' AjoutOrderByComboBox clause.
            For i = 3 To 5
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox_Rech" & (i).ToString Then
                        ComboBox.Items.Clear()
                        For j = 0 To NB_ComboBox - 1
                            If sChampsComboBox(j, 1) = i Then
                                sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                sQuery &= AjoutOrderByComboBox(sTableComboBox(j, 0))
                                Exit For
                            End If
                        Next j
                        ' "*" with value 0 goes first, so index 0 means no filter.
                        ComboBox.Items.Add(New ValueDescriptionPair(0, "*"))
                        LectureFBReader(FBReader, sQuery)
                        Do While FBReader.Read
                            ' The key is taken from field 1 and the description from field 0,
                            ' following the field order in sChampsComboBox.
                            ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                        Loop
                        FBReader.Close()
                        ' Setting index 0 raises SelectedIndexChanged, but bFormLoadFini is still
                        ' False, so the grid is not reloaded.
                        ComboBox.SelectedIndex = 0
                    End If
                Next ComboBox
            Next i

            'Les champs sur lesquels la recherche ce fait par les Txt_Rech0 à ...
            sChampsRecherche(0) = "veNumero2"
            sChampsRecherche(1) = "VEFABRICANT"
            sChampsRecherche(2) = "veModele"
            sChampsRecherche(3) = "veImmatriculation"
            sChampsRecherche(4) = "svDescrService"
            For i = 0 To NB_ChampsRecherche - 1
                sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
            Next i

            ' The first load points at the first row and applies the column layout.
            RefreshDatagridProgrammeEntretien(False, False, True, True)

            ' Level 2 disables the three buttons. Level 3 enables Add here; Modify and Delete are
            ' enabled by RefreshNoSeqProgrammeEntretien when a row is selected.
            If gNA_VE_ProgrammeEntretien = 2 Then
                btnAjouterProgrammeEntretien.Enabled = False
                btnModifierProgrammeEntretien.Enabled = False
                btnSupprimerProgrammeEntretien.Enabled = False
            ElseIf gNA_VE_ProgrammeEntretien = 3 Then : btnAjouterProgrammeEntretien.Enabled = True
            End If

            ' From here on, the combo and check box handlers reload the grid.
            bFormLoadFini = True
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        ' Closed before disposed: under Mono a dialog disposed first leaves its owner disabled.
        Close()
        Dispose()
    End Sub

    Private Sub btnAjouterProgrammeEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterProgrammeEntretien.Click
        AjouterProgrammeEntretien()
    End Sub

    Private Sub btnModifierProgrammeEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierProgrammeEntretien.Click
        ModifierProgrammeEntretien()
    End Sub

    ''' <summary>
    ''' Deletes the selected services with their ENTRET alerts, as the programme tab does.
    ''' </summary>
    Private Sub btnSupprimerProgrammeEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerProgrammeEntretien.Click
        Dim i As Integer
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsProgrammeEntretien()

        ' Confirmation is asked only when rows are selected. With none selected, the delete loop
        ' does nothing and the grid is still reloaded.
        If NB_SelectedRowsEnCoursProgrammeEntretien > 0 Then
            Select Case MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
                Case MsgBoxResult.No.ToString : Exit Sub
                Case MsgBoxResult.Cancel.ToString : Exit Sub
            End Select
        End If

        For i = 0 To NB_SelectedRowsEnCoursProgrammeEntretien - 1
            ' For each captured svNoSeq, its ENTRET alerts are deleted first and then the service,
            ' as two separate statements.
            ExecuteQueryParam("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND alProvNoSeq = ?", sTablSelectedRowsProgrammeEntretien(1, i))
            ExecuteQueryParam("DELETE FROM ServicesVehicules WHERE svNoSeq = ?", sTablSelectedRowsProgrammeEntretien(1, i))
        Next i

        ' After the delete, the reload points at the first row.
        RefreshDatagridProgrammeEntretien(False, False, True)
        RefreshNoSeqProgrammeEntretien()
    End Sub

    ''' <summary>
    ''' One handler serves the three filter combos. It does nothing until the form has finished
    ''' loading.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Rech3.SelectedIndexChanged, ComboBox_Rech4.SelectedIndexChanged, ComboBox_Rech5.SelectedIndexChanged
        If bFormLoadFini = True Then RefreshDatagridProgrammeEntretien()
    End Sub

    ''' <summary>
    ''' The three due-state boxes are kept in slots 298 to 300.
    ''' </summary>
    Private Sub ChkBox_NonEchus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBox_NonEchus.CheckedChanged, ChkBox_PresqueEchus.CheckedChanged, ChkBox_Echus.CheckedChanged
        If bFormLoadFini = False Then Exit Sub
        ' All three boxes are saved whichever one changed; config.cfg is then written and the grid
        ' reloaded with the new state filter.
        g298FenetreProgrammeEntretienGlobalChkBox_NonEchus = IIf(ChkBox_NonEchus.Checked, 1, 0)
        g299FenetreProgrammeEntretienGlobalChkBox_PresqueEchus = IIf(ChkBox_PresqueEchus.Checked, 1, 0)
        g300FenetreProgrammeEntretienGlobalChkBox_Echus = IIf(ChkBox_Echus.Checked, 1, 0)
        gTablFichier(298) = g298FenetreProgrammeEntretienGlobalChkBox_NonEchus
        gTablFichier(299) = g299FenetreProgrammeEntretienGlobalChkBox_PresqueEchus
        gTablFichier(300) = g300FenetreProgrammeEntretienGlobalChkBox_Echus
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        RefreshDatagridProgrammeEntretien()
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Frm_GestionColonnesProgrammeEntretienGlobal.ShowDialog()
        ' After the column chooser closes, the layout is reapplied and the row with the current
        ' NoSeq is reselected.
        RefreshDatagridProgrammeEntretien(False, False, False, True, 0, NoSeqEnCoursProgrammeEntretien)
        RefreshNoSeqProgrammeEntretien()
    End Sub

    Private Sub dgvProgrammeEntretien_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvProgrammeEntretien.ColumnWidthChanged
        ' Column n maps to slot 289 + n in gTablFichier.
        Select Case e.Column.Index
            Case 0 : g289LargColonneProgrammeEntretienGlobal0 = e.Column.Width : gTablFichier(289) = g289LargColonneProgrammeEntretienGlobal0
            Case 1 : g290LargColonneProgrammeEntretienGlobal1 = e.Column.Width : gTablFichier(290) = g290LargColonneProgrammeEntretienGlobal1
            Case 2 : g291LargColonneProgrammeEntretienGlobal2 = e.Column.Width : gTablFichier(291) = g291LargColonneProgrammeEntretienGlobal2
            Case 3 : g292LargColonneProgrammeEntretienGlobal3 = e.Column.Width : gTablFichier(292) = g292LargColonneProgrammeEntretienGlobal3
            Case 4 : g293LargColonneProgrammeEntretienGlobal4 = e.Column.Width : gTablFichier(293) = g293LargColonneProgrammeEntretienGlobal4
            Case 5 : g294LargColonneProgrammeEntretienGlobal5 = e.Column.Width : gTablFichier(294) = g294LargColonneProgrammeEntretienGlobal5
            Case 6 : g295LargColonneProgrammeEntretienGlobal6 = e.Column.Width : gTablFichier(295) = g295LargColonneProgrammeEntretienGlobal6
            Case 7 : g296LargColonneProgrammeEntretienGlobal7 = e.Column.Width : gTablFichier(296) = g296LargColonneProgrammeEntretienGlobal7
            Case 8 : g297LargColonneProgrammeEntretienGlobal8 = e.Column.Width : gTablFichier(297) = g297LargColonneProgrammeEntretienGlobal8
            ' Columns 9 to 11 have no slot, so resizing them writes nothing.
            Case Else : Exit Sub
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
End Class
