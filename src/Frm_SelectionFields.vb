''' <summary>
''' Maintains five lookup lists (vehicle types, fuels, employee departments, state details, supplier
''' categories), and ListBox1's index picks which table each action works on.
''' RefreshGridSelectionFields loads the chosen table into the grid, restores the previous sort and
''' can restore a selection. Add and edit take text from an InputBox, run an INSERT or UPDATE, then
''' refresh. Delete first calls RemplirTabl_sTablSelectedRowsSelectionFields, which fills the shared
''' count and array. It then asks for confirmation, checks each selected key against the tables that
''' use it, and refreshes. That same array lets RefreshGridSelectionFields reselect rows, so it must
''' be filled before the refresh is asked to do so.
''' </summary>
Public Class Frm_SelectionFields

  ''' <summary>
  ''' Number of selected rows recorded by the last RemplirTabl_sTablSelectedRowsSelectionFields
  ''' call; it bounds every loop over sTablSelectedRowsSelectionFields.
  ''' </summary>
  Dim NB_SelectedRowsEnCoursSelectionFields As Integer
  ''' <summary>
  ''' Row 0 holds grid row positions and row 1 holds the hidden key from column 1. For example, if
  ''' grid rows 2 and 5 are selected, (0,0)=2 and (0,1)=5, and (1,0) and (1,1) hold their keys.
  ''' </summary>
  Dim sTablSelectedRowsSelectionFields(,) As Integer
  Public NoSeqEnCoursPaiement As Long

  Private Sub Frm_SelectionFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub

  Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSelectionFields.MouseDown
    Call dgvRightClickSel(sender, e, Me.dgvSelectionFields)
  End Sub

  ''' <summary>
  ''' Rebuilds the grid from scratch on each call. The selection flags are applied in order and each
  ''' one clears the selection first, so when several are True the last applicable one wins: first
  ''' record beats last, and last beats the restored selection.
  ''' </summary>
  Public Sub RefreshGridSelectionFields(Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False)

    Dim i As Integer
    Dim dgvColumnTriee As DataGridViewColumn
    Dim Direction As System.Windows.Forms.SortOrder
    Dim sens_tri As String = ""

    ' The sort state is read before DataSource is replaced, because the new table gives the grid
    ' new column objects; the old column is matched to its new counterpart by name below.
    dgvColumnTriee = Me.dgvSelectionFields.SortedColumn
    Direction = Me.dgvSelectionFields.SortOrder
    ' When the grid is unsorted (SortOrder.None), sens_tri stays empty, so neither Sort call runs.
    If Direction = SortOrder.Ascending Then
      sens_tri = "1"
    ElseIf Direction = SortOrder.Descending Then
      sens_tri = "2"
    End If

    'remplir le Datatable des champs de sélection
    Dim DT_SelectionFields As New DataTable
    ' Every query returns the description first and the key second; the column setup below relies
    ' on that order (column 0 shown, column 1 hidden).
    Select Case Me.ListBox1.SelectedIndex
      Case 0 'Type de véhicules
        FillDataGrid(DT_SelectionFields, "SELECT stvDescription, stvNoSeq FROM SF_TypeVehicule ORDER BY stvDescription")
      Case 1 'Type de carburants
        FillDataGrid(DT_SelectionFields, "SELECT scaDescription, scaNoSeq FROM SF_Carburant ORDER BY scaDescription")
      Case 2 'Département des employés
        FillDataGrid(DT_SelectionFields, "SELECT sdeDescription, sdeNoSeq FROM SF_Departement ORDER BY sdeDescription")
      Case 3 'Détails de l'état
        FillDataGrid(DT_SelectionFields, "SELECT sepDescription, sepNoSeq FROM SF_EtatProv ORDER BY sepDescription")
      Case 4 'Type de fournisseur
        FillDataGrid(DT_SelectionFields, "SELECT scfDescription, scfNoSeq FROM SF_CategorieFournisseur ORDER BY scfDescription")
    End Select

    With Me.dgvSelectionFields
      .DataSource = DT_SelectionFields
      If dgvColumnTriee IsNot Nothing Then
        ' The captured column belongs to the previous binding, so the same-named column of the new
        ' binding is looked up before sorting.
        For i = 0 To .ColumnCount - 1
          If .Columns(i).Name = dgvColumnTriee.Name Then
            dgvColumnTriee = .Columns(i) : Exit For
          End If
        Next
        If sens_tri = "1" Then .Sort(dgvColumnTriee, System.ComponentModel.ListSortDirection.Ascending)
        If sens_tri = "2" Then .Sort(dgvColumnTriee, System.ComponentModel.ListSortDirection.Descending)
      End If

      .Columns(0).HeaderText = ml_string(2419, "Valeur")
      .Columns(0).Tag = ml_string(1528, "Description")
      .Columns(0).Width = 167
      ' The key column is hidden but is still read by edit and delete through Cells(1).
      .Columns(1).Visible = False
      .RowHeadersVisible = False
      .ColumnHeadersVisible = False
      .ScrollBars = ScrollBars.Vertical
      .RefreshEdit()

      If bPointeSurEnregModifie = True Then
        .ClearSelection()
        ' These are row positions, not keys, so the same positions are reselected after the reload
        ' even if sorting has moved records.
        For i = 0 To (Me.NB_SelectedRowsEnCoursSelectionFields - 1) Step 1
          .Rows(Me.sTablSelectedRowsSelectionFields(0, i)).Selected = True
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
    End With
  End Sub

  ''' <summary>
  ''' Two passes are made: first a count of the selected rows, then the array is sized and filled.
  ''' With nothing selected the ReDim gives a second dimension of length zero (upper bound -1), and
  ''' the fill loop stores nothing.
  ''' </summary>
  Public Sub RemplirTabl_sTablSelectedRowsSelectionFields()
    Dim i As Integer
    Dim j As Integer

    Me.NB_SelectedRowsEnCoursSelectionFields = 0
    For i = 0 To Me.dgvSelectionFields.RowCount - 1 Step 1
      ' Trouve le nb d'enrgs sélectionnés
      If Me.dgvSelectionFields.Rows.Item(i).Selected = True Then Me.NB_SelectedRowsEnCoursSelectionFields += 1
    Next

    ReDim Me.sTablSelectedRowsSelectionFields(1, Me.NB_SelectedRowsEnCoursSelectionFields - 1)
    j = 0
    For i = 0 To Me.dgvSelectionFields.RowCount - 1 Step 1
      ' Trouver les enrgs sélectionnés
      'Sauvegarder les fls des enrgs sélectionnés
      If Me.dgvSelectionFields.Rows.Item(i).Selected = True Then
        Me.sTablSelectedRowsSelectionFields(0, j) = i
        ' The key comes from hidden column 1 and is converted to Integer for storage.
        Me.sTablSelectedRowsSelectionFields(1, j) = CInt(Me.dgvSelectionFields.Rows.Item(i).Cells(1).Value)
        j = j + 1
      End If
    Next
  End Sub

  Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    Me.RefreshGridSelectionFields()

  End Sub

  Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
    Me.Close()
    Me.Dispose()
  End Sub

  Private Sub btnAjouterImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterImage.Click
    Dim strValeur As String

    strValeur = InputBox(ml_string(2420, "Valeur :"), "Vehicle Fleet Manager")
    ' InputBox returns an empty string both on Cancel and on blank input, so either one adds
    ' nothing.
    If strValeur <> "" Then
      ' Only the first 250 characters are kept; a 300-character entry is stored as 250.
      strValeur = Mid(strValeur, 1, 250)
      Select Case Me.ListBox1.SelectedIndex
        Case 0 ' Types de vehicules
          ExecuteQuery("INSERT INTO SF_TypeVehicule (stvDescription) VALUES('" & CheckApos(strValeur) & "')")
        Case 1 ' Types de carburants
          ExecuteQuery("INSERT INTO SF_Carburant (scaDescription) VALUES('" & CheckApos(strValeur) & "')")
        Case 2 ' Département des employés
          ExecuteQuery("INSERT INTO SF_Departement (sdeDescription) VALUES('" & CheckApos(strValeur) & "')")
        Case 3 ' Détails de l'état
          ExecuteQuery("INSERT INTO SF_EtatProv (sepDescription) VALUES('" & CheckApos(strValeur) & "')")
        Case 4 ' Type de fournisseur
          ExecuteQuery("INSERT INTO SF_CategorieFournisseur (scfDescription) VALUES('" & CheckApos(strValeur) & "')")
      End Select
      Me.RefreshGridSelectionFields()
    End If
  End Sub

  Private Sub btnModifierImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierImage.Click
    Call UpdateValeur()
  End Sub

  ''' <summary>
  ''' Shared by the edit button and by double-clicking a grid cell. Because it exits when the edit
  ''' button is disabled, the configuration that disables the buttons also blocks editing by
  ''' double-click. Only the first selected row is edited.
  ''' </summary>
  Sub UpdateValeur()
    Dim noseq As Long
    Dim strValeur As String
    Dim strSt As String

    If Me.btnModifierImage.Enabled = False Then Exit Sub
    If Me.dgvSelectionFields.SelectedRows.Count <= 0 Then Exit Sub

    noseq = CLng(Me.dgvSelectionFields.SelectedRows(0).Cells(1).Value)
    ' The current description pre-fills the InputBox, so the user edits the existing text instead
    ' of retyping it.
    strSt = CStr(Me.dgvSelectionFields.SelectedRows(0).Cells(0).Value)
    strValeur = InputBox(ml_string(2420, "Valeur :"), "Vehicle Fleet Manager", strSt)
    ' Clearing the text or pressing Cancel leaves the record unchanged.
    If strValeur <> "" Then
      strValeur = Mid(strValeur, 1, 250)
      Select Case Me.ListBox1.SelectedIndex
        Case 0 ' Types de vehicules
          ExecuteQuery("UPDATE SF_TypeVehicule " & "SET stvDescription = " & "'" & CheckApos(strValeur) & "'" & " WHERE " & "stvNoSeq = " & noseq.ToString)
        Case 1 ' Types de carburants
          ExecuteQuery("UPDATE SF_Carburant " & "SET scaDescription = " & "'" & CheckApos(strValeur) & "'" & " WHERE " & "scaNoSeq = " & noseq.ToString)
        Case 2 ' Département des employés
          ExecuteQuery("UPDATE SF_Departement " & "SET sdeDescription = " & "'" & CheckApos(strValeur) & "'" & " WHERE " & "sdeNoSeq = " & noseq.ToString)
        Case 3 ' Détails de l'état
          ExecuteQuery("UPDATE SF_EtatProv " & "SET sepDescription = " & "'" & CheckApos(strValeur) & "'" & " WHERE " & "sepNoSeq = " & noseq.ToString)
        Case 4 ' Type de fournisseur
          ExecuteQuery("UPDATE SF_CategorieFournisseur " & "SET scfDescription = " & "'" & CheckApos(strValeur) & "'" & " WHERE " & "scfNoSeq = " & noseq.ToString)
      End Select
      Me.RefreshGridSelectionFields()
    End If
  End Sub

  Private Sub dgvSelectionFields_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSelectionFields.CellContentClick

  End Sub

  Private Sub dgvSelectionFields_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSelectionFields.CellDoubleClick
    UpdateValeur()
  End Sub

  Private Sub btnSupprimerImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerImage.Click
    Dim msg As String
    Dim i As Integer
    Dim Ret As OleDb.OleDbDataReader

    ' The selection is captured before the prompt. With no rows selected there is no prompt, the
    ' loop does not run, and the grid is only refreshed.
    Call RemplirTabl_sTablSelectedRowsSelectionFields()

    If Me.NB_SelectedRowsEnCoursSelectionFields > 0 Then
      ' The MsgBox result is compared as the text of the enum name; any answer other than No or
      ' Cancel continues with the deletion.
      msg = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
      Select Case msg
        Case MsgBoxResult.No.ToString : Exit Sub
        Case MsgBoxResult.Cancel.ToString : Exit Sub
      End Select
    End If

    ' Each selected key is handled on its own, so a refusal for one record does not stop the
    ' deletion of the others.
    For i = 0 To Me.NB_SelectedRowsEnCoursSelectionFields - 1 Step 1
      Select Case Me.ListBox1.SelectedIndex
        Case 0 ' Types de vehicules
          ' A count query on the referencing table is passed with the key and the table and column
          ' names; the DELETE runs only when VerifSiEnregPeutEtreSupprime returns True.
          If VerifSiEnregPeutEtreSupprime("SELECT COUNT(veNoSeq) FROM Vehicules WHERE veNoSF_TypeVehicule = " & sTablSelectedRowsSelectionFields(1, i), sTablSelectedRowsSelectionFields(1, i), "SF_TypeVehicule", "stvDescription", "stvNoSeq", ml_string(2458, "véhicule")) Then ExecuteQuery("DELETE FROM SF_TypeVehicule WHERE stvNoSeq = " & sTablSelectedRowsSelectionFields(1, i))
        Case 1 ' Types de carburants
          If VerifSiEnregPeutEtreSupprime("SELECT COUNT(veNoSeq) FROM Vehicules " & " WHERE VENOSF_CARBURANT = " & sTablSelectedRowsSelectionFields(1, i), sTablSelectedRowsSelectionFields(1, i), "SF_Carburant", "scaDescription", "scaNoSeq", ml_string(2459, "véhicule")) Then ExecuteQuery("DELETE FROM SF_Carburant WHERE scaNoSeq = " & sTablSelectedRowsSelectionFields(1, i))
        Case 2 ' Département des employés
          ' A department is checked against both employees and vehicles. VB's And (not AndAlso)
          ' means both checks run even when the first returns False.
          If VerifSiEnregPeutEtreSupprime("SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNOSF_Departement = " & sTablSelectedRowsSelectionFields(1, i), sTablSelectedRowsSelectionFields(1, i), "SF_Departement", "sdeDescription", "sdeNoSeq", ml_string(2460, "employé")) = True And _
             VerifSiEnregPeutEtreSupprime("SELECT COUNT(veNoSeq) FROM Vehicules WHERE VENOSF_Departement = " & sTablSelectedRowsSelectionFields(1, i), sTablSelectedRowsSelectionFields(1, i), "SF_Departement", "sdeDescription", "sdeNoSeq", ml_string(2461, "véhicule")) = True Then ExecuteQuery("DELETE FROM SF_Departement WHERE sdeNoSeq = " & sTablSelectedRowsSelectionFields(1, i))
        Case 3 ' Détails de l'état
          ' State entries are deleted without any reference check.
          ExecuteQuery("DELETE FROM SF_EtatProv WHERE sepNoSeq = " & sTablSelectedRowsSelectionFields(1, i))
        Case 4 ' Type de fournisseur
          Ret = Nothing
          ' For supplier categories the scfNonSupprimable flag is read first. A value of 1 blocks
          ' deletion with a message, and anything else falls through to the usual reference check.
          ' The reader is closed in both branches before any other query runs.
          LectureFBReader(Ret, "SELECT scfNonSupprimable FROM SF_CategorieFournisseur WHERE scfNoSeq = " & sTablSelectedRowsSelectionFields(1, i), Nothing)
          Ret.Read()
          If Ret.GetValue(0) = 1 Then
            Ret.Close()
            Call MsgBox(ml_string(2421, "Impossible de supprimer cet enregistrement. Il représente le type de fournisseur 'Station d'essence' et est utilisé dans la création des pleins d'essence."))
          Else
            Ret.Close()
            If VerifSiEnregPeutEtreSupprime("SELECT COUNT(foNoSeq) FROM Fournisseurs WHERE foType = " & sTablSelectedRowsSelectionFields(1, i), sTablSelectedRowsSelectionFields(1, i), "SF_CategorieFournisseur", "scfDescription", "scfNoSeq", ml_string(2462, "fournisseur")) Then ExecuteQuery("DELETE FROM SF_CategorieFournisseur WHERE scfNoSeq = " & sTablSelectedRowsSelectionFields(1, i))
          End If
      End Select
    Next

    ' No flags are passed, so the grid comes back without the earlier selection.
    Me.RefreshGridSelectionFields()
  End Sub

  Private Sub Frm_SelectionFields_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
    ' Each time the form becomes visible, the list returns to its first entry, which drives a
    ' refresh through SelectedIndexChanged when the index actually changes. When
    ' gNA_CONFIG_ChampsSelection equals 2, the add, edit and delete buttons are disabled; this
    ' code never re-enables them.
    If Me.Visible = True Then
      Me.ListBox1.SelectedIndex = 0
      If gNA_CONFIG_ChampsSelection = 2 Then
        Me.btnAjouterImage.Enabled = False
        Me.btnModifierImage.Enabled = False
        Me.btnSupprimerImage.Enabled = False
      End If
    End If
  End Sub
End Class
