''' <summary>
''' Users who see a vehicle group when security is on: the UsagersGroupes rows (ugNoUsager,
''' ugNoGroupe) of the group that is current in Frm_GestionGroupesVE, opened from its LinkLabel1.
''' Users are added through Frm_SelUsager (multi-select) and removed from the list.
''' </summary>
Public Class Frm_GroupeVE_Usagers

    ''' <summary>
    ''' gvNoSeq of the group, taken from Frm_GestionGroupesVE.NoSeqEnCours each time the form shows.
    ''' </summary>
    Public NoGroupeEnCours As Integer = 0

    ''' <summary>
    ''' Runs a query that yields one value on a short-lived connection of its own, inside a
    ''' transaction committed before the connection closes, and returns the first column of the
    ''' first row; it gives the group code and the membership count used by AjouterUsagers.
    ''' </summary>
    Private Function RetValeurParam(ByVal sQuery As String, ByVal ParamArray valeurs() As Object) As Object
        Dim mConn As New OleDb.OleDbConnection(ConnStr)
        Dim cmd As OleDb.OleDbCommand = RetCommandeParam(mConn, sQuery, valeurs)
        mConn.Open()
        cmd.Transaction = mConn.BeginTransaction
        RetValeurParam = cmd.ExecuteScalar()
        cmd.Transaction.Commit()
        mConn.Close()
    End Function

    Public Sub RefreshGrid(Optional ByVal NoSeqAPointer As Integer = 0)
        Dim i As Integer
        Dim dt As New DataTable
        Dim mConn As New OleDb.OleDbConnection(ConnStr)
        ' Only users linked to the current group through UsagersGroupes come back, sorted by
        ' surname and then first name; the fourth selected column, usNoSeq, is what the row
        ' selection and removal match on.
        Dim cmd As OleDb.OleDbCommand = RetCommandeParam(mConn, "SELECT usPrenom, usNom, usUsername, usNoSeq FROM Usagers JOIN UsagersGroupes ON ugNoUsager = usNoSeq WHERE ugNoGroupe = ? ORDER BY usNom, usPrenom", NoGroupeEnCours)
        Dim adapt As New OleDb.OleDbDataAdapter(cmd)
        mConn.Open()
        adapt.Fill(dt)
        mConn.Close()

        With DataGridView1
            .DataSource = dt
            .Columns(0).HeaderText = ml_string(296, "Prénom")
            .Columns(1).HeaderText = ml_string(1001, "Nom")
            .Columns(2).HeaderText = ml_string(297, "Nom d'usager")
            .Columns(0).Width = 119
            .Columns(1).Width = 119
            .Columns(2).Width = 119
            ' Column 3 carries the usNoSeq read by Retirer.
            .Columns(3).Visible = False
            ' A value of 0 means no row is targeted and the grid keeps its default selection;
            ' otherwise the selection is cleared, and it stays empty if no row carries that
            ' usNoSeq.
            If NoSeqAPointer > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells(3).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next i
            End If
        End With

        ' With an empty group there is nothing to remove, so the Retirer button is disabled and
        ' the label shows 0.
        btnRetirer.Enabled = (DataGridView1.Rows.Count > 0)
        Lbl_RecCnt.Text = DataGridView1.Rows.Count.ToString & ml_string(9241, " usager(s)")
    End Sub

    Private Sub Frm_GroupeVE_Usagers_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            ' The group is read again on each showing, so reopening the form for another group
            ' shows that group's code and members.
            NoGroupeEnCours = Frm_GestionGroupesVE.NoSeqEnCours
            Lbl_Groupe.Text = ml_string(9240, "Groupe : ") & RetValeurParam("SELECT gvCode FROM GroupeVehicules WHERE gvNoSeq = ?", NoGroupeEnCours).ToString
            RefreshGrid()
        End If
    End Sub

    ''' <summary>
    ''' Adds the users picked in Frm_SelUsager; a user already in the group is not added twice.
    ''' </summary>
    Public Sub AjouterUsagers()
        Dim TablUsagers As Array
        Dim iUsager As Integer

        ' Clearing the global first means a dialog closed without a choice leaves it empty, and
        ' the exit below then adds nothing.
        gsNoUsagerMultiSelEnCours = ""
        ' Multi-select is turned on only for this call and turned off right after, so other users
        ' of Frm_SelUsager keep single selection.
        Frm_SelUsager.bAllowMultiSelect = True
        Frm_SelUsager.ShowDialog()
        Frm_SelUsager.bAllowMultiSelect = False

        If gsNoUsagerMultiSelEnCours = "" Then Exit Sub

        ' The list reads ",12,45": the first comma is dropped before splitting.
        TablUsagers = Split(Replace(gsNoUsagerMultiSelEnCours, ",", "", 1, 1), ",")
        ' Each picked number gets its own count query, and the insert runs only when that count is
        ' 0; for "12,45" with user 12 already in the group, only user 45 is inserted.
        For iUsager = 0 To TablUsagers.Length - 1
            If CInt(RetValeurParam("SELECT COUNT(*) FROM UsagersGroupes WHERE ugNoUsager = ? AND ugNoGroupe = ?", CInt(TablUsagers(iUsager)), NoGroupeEnCours)) = 0 Then
                ExecuteQueryParam("INSERT INTO UsagersGroupes (ugNoUsager, ugNoGroupe) VALUES(?, ?)", CInt(TablUsagers(iUsager)), NoGroupeEnCours)
            End If
        Next
        gsNoUsagerMultiSelEnCours = ""

        ' The last picked user is selected after the refresh, even if that user was already a
        ' member.
        RefreshGrid(CInt(TablUsagers(TablUsagers.Length - 1)))
    End Sub

    Public Sub RetirerUsagers()
        Dim i As Integer
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox(ml_string(2422, "Vous devez sélectionner un usager!"), MsgBoxStyle.Exclamation, ml_string(571, "Attention"))
            Exit Sub
        End If
        ' The answer and the cases are compared as result names; Yes matches no case, so the
        ' removal goes on.
        Select Case MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Case MsgBoxResult.No.ToString : Exit Sub
            Case MsgBoxResult.Cancel.ToString : Exit Sub
        End Select
        ' One DELETE runs for each selected row, keyed on the hidden usNoSeq in column 3 together
        ' with the current group, so the same user stays in any other group.
        For i = 0 To DataGridView1.SelectedRows.Count - 1
            ExecuteQueryParam("DELETE FROM UsagersGroupes WHERE ugNoUsager = ? AND ugNoGroupe = ?", CInt(DataGridView1.SelectedRows(i).Cells(3).Value), NoGroupeEnCours)
        Next i
        RefreshGrid()
    End Sub

    Private Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
        AjouterUsagers()
    End Sub

    Private Sub btnRetirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetirer.Click
        RetirerUsagers()
    End Sub

    Private Sub btnFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFermer.Click
        ' Closed before disposed: under Mono a dialog disposed first leaves its owner disabled.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub

End Class
