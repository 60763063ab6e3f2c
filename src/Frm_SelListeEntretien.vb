''' <summary>
''' Picker of a maintenance template (ServicesTemplates) for the programme tab. The caller reads
''' NoTemplateSelEnCours after ShowDialog: the stNoSeq chosen, or 0 when none was chosen. The form
''' is only closed, not disposed, so that the default instance still holds the choice.
''' </summary>
Public Class Frm_SelListeEntretien

    ''' <summary>
    ''' Reset to 0 on every show and by Cancel, so a key from an earlier visit cannot carry into a
    ''' new one. Only OK stores a key read from the grid.
    ''' </summary>
    Public NoTemplateSelEnCours As Integer = 0

    Private Sub Frm_SelListeEntretien_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when Close hides the form. This test limits the reload and
        ' reset to showing, so the key set by OK survives the close.
        If Me.Visible = True Then
            NoTemplateSelEnCours = 0

            Dim dt As New DataTable
            FillDataGrid(dt, "SELECT stNom, stNoSeq FROM ServicesTemplates ORDER BY stNom")
            With DataGridView1
                .DataSource = dt
                .Columns(0).HeaderText = MLString.ml_string(1619, "Listes d'entretiens")
                .Columns(0).Width = 344
                ' Column 1 carries the stNoSeq handed back by OK.
                .Columns(1).Visible = False
                If .Rows.Count > 0 Then
                    .ClearSelection()
                    ' The first row is preselected so OK works without a click. With no templates
                    ' nothing is selected, and OK shows the warning instead.
                    .Rows(0).Selected = True
                End If
            End With
            RefreshFeuille()
        End If
    End Sub

    Public Sub RefreshFeuille()
        If DataGridView1.SelectedRows.Count > 0 Then
            ' The position is 1-based: with the third of 10 rows selected, the label reads "Enreg.
            ' 3 de 10".
            Lbl_RecCnt.Text = MLString.ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows(0).Index + 1).ToString & MLString.ml_string(162, " de ") & DataGridView1.Rows.Count.ToString
        Else
            Lbl_RecCnt.Text = MLString.ml_string(163, "Aucun")
        End If
    End Sub

    Public Sub OK()
        If DataGridView1.SelectedRows.Count > 0 Then
            NoTemplateSelEnCours = CInt(DataGridView1.SelectedRows(0).Cells(1).Value)
            Me.Close()
        Else
            MsgBox(MLString.ml_string(9200, "Vous devez sélectionner une liste d'entretiens!"), MsgBoxStyle.Exclamation, MLString.ml_string(571, "Attention"))
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        OK()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        NoTemplateSelEnCours = 0
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A double-click on the column header gives RowIndex -1, and that is not taken as a
        ' choice.
        If e.RowIndex >= 0 Then OK()
    End Sub

    ''' <summary>
    ''' The counter is refreshed after mouse and key moves, the two ways the selection changes here.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        RefreshFeuille()
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

End Class
