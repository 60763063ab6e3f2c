Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraReports
Imports System.DirectoryServices
Imports System.Web

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DataBindingComplete fires after each rebinding, including the DataSource assignment in
    ''' RefreshGrid, so the alert colours are reapplied after every refresh.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        UpdDGVEtatVehicules()
    End Sub

    ''' <summary>
    ''' Colours rows by the value RetrieveEtatAlertesVehicule returns for the row's veNoSeq: 0 gives
    ''' White, 1 gives Tomato, and any other value leaves the row's colour as it was. The default of
    ''' -1 means every row; any other value recolours only that row index.
    ''' </summary>
    Public Sub UpdDGVEtatVehicules(Optional ByVal NoRowVE As Integer = -1)
        If NoRowVE = -1 Then
            If DataGridView1.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To DataGridView1.Rows.Count - 1
                    Select Case RetrieveEtatAlertesVehicule(CInt(DataGridView1.Rows.Item(i).Cells("veNoSeq").Value))
                        Case 0
                            DataGridView1.Rows.Item(i).DefaultCellStyle.BackColor = Color.White
                        Case 1
                            DataGridView1.Rows.Item(i).DefaultCellStyle.BackColor = Color.Tomato
                        Case Else
                    End Select
                Next
            End If
        Else
            If DataGridView1.Rows.Count > 0 Then
                Select Case RetrieveEtatAlertesVehicule(CInt(DataGridView1.Rows.Item(NoRowVE).Cells("veNoSeq").Value))
                    Case 0
                        DataGridView1.Rows.Item(NoRowVE).DefaultCellStyle.BackColor = Color.White
                    Case 1
                        DataGridView1.Rows.Item(NoRowVE).DefaultCellStyle.BackColor = Color.Tomato
                    Case Else
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ComboBoxes list from controls named "ComboBox*" placed directly on the form or
    ''' directly in GroupBox1. It is cleared first, so repeated calls do not add duplicates.
    ''' </summary>
    Public Sub FillListeControles()
        ComboBoxes.Clear()
        For Each Ctl In Me.Controls
            If TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(CType(Ctl, ComboBox))
            End If
        Next Ctl

        For Each Ctl In GroupBox1.Controls
            If TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(CType(Ctl, ComboBox))
            End If
        Next Ctl
    End Sub

    ''' <summary>
    ''' Takes a snapshot of each search box's text before the key is applied, so that Frm_Main_KeyUp
    ''' can tell whether the key changed the text.
    ''' </summary>
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim ctlForm As Control
        g_TempsVerrouil = 0 'Une touche est une activité : le compte avant le verrouillage repart à zéro
        For Each ctlForm In Me.Controls
            If ctlForm.Name = "GroupBox1" Then
                Dim ctl2 As Control
                Dim i As Integer
                For Each ctl2 In ctlForm.Controls
                    If ctl2.Name Like "Txt_Rech*" Then
                        ' Maps a box name to its slot, so "Txt_Rech3" is stored in
                        ' sMemChampsRecherche(3). A box such as "Txt_Rech16" matches the Like
                        ' pattern but has no slot, so it is not stored. Any exception leaves the
                        ' whole handler, and later boxes are not snapshotted.
                        For i = 0 To 15
                            Try
                                If ctl2.Name = "Txt_Rech" & i.ToString Then
                                    sMemChampsRecherche(i) = ctl2.Text
                                    Exit For
                                End If
                            Catch ex As Exception
                                Exit Sub
                            End Try
                        Next i
                    End If
                Next ctl2
            End If
        Next ctlForm
    End Sub

    ''' <summary>
    ''' Re-queries the grid only when the focused search box's text differs from the KeyDown
    ''' snapshot, so keys that do not change the text, such as arrows, cause no refresh.
    ''' </summary>
    Private Sub Frm_Main_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim bCriteresSaisis As Boolean
        Dim ctlForm As Control
        For Each ctlForm In Me.Controls
            If ctlForm.Name = "GroupBox1" Then
                Dim ctl2 As Control
                For Each ctl2 In ctlForm.Controls
                    If ctl2.Name Like "Txt_Rech*" Then
                        Dim i As Integer
                        For i = 0 To 15
                            Try
                                ' Only the focused box can match, so at most one RefreshGrid runs
                                ' per key release; bCriteresSaisis then breaks out of the control
                                ' loop.
                                If ctl2.Name = "Txt_Rech" & i.ToString And ctl2.Focused = True And sMemChampsRecherche(i) <> ctl2.Text Then
                                    RefreshGrid(True)
                                    bCriteresSaisis = True
                                    Exit For
                                End If
                            Catch ex As Exception
                                Exit Sub
                            End Try
                        Next i
                    End If
                    If bCriteresSaisis = True Then
                        Exit For
                    End If
                Next ctl2
            End If
        Next ctlForm
        bCriteresSaisis = False
    End Sub

    ''' <summary>
    ''' The 8 here matches the eight formatted columns 0 to 7 in RefreshGrid. The WHERE text is
    ''' appended last because RefreshGrid appends ORDER BY after this result.
    ''' </summary>
    Public Function RetQueryGrid() As String
        Dim LaQuery As String
        LaQuery = RetQueryGridSelonRech(8, sChampsGrid, sTable, sChampsRef)
        LaQuery = LaQuery & RetClauseWHERE()
        Return LaQuery
    End Function

    Function RetClauseWHERE() As String
        Dim LaClauseWhere As String

        ' Called on GroupBox1 before the clause is built, ahead of sTxt_Rech being passed on
        ' below.
        RetTexteRech(Me, True, GroupBox1)

        Dim ClauseTypeVehicule As String
        Dim ClauseDepartement As String
        Dim ClauseGroupeVehicule As String

        ' Only a Value above 0 adds a filter. For example, Value 4 gives " AND VENOSF_TYPEVEHICULE
        ' = 4 ", and 0 or less adds nothing. This assumes the combo has a selected
        ' ValueDescriptionPair.
        If CType(ComboBox_Rech1.SelectedItem, ValueDescriptionPair).Value > 0 Then
            ClauseTypeVehicule = " AND VENOSF_TYPEVEHICULE = " & CType(ComboBox_Rech1.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            ClauseTypeVehicule = " "
        End If


        If CType(ComboBox_Rech2.SelectedItem, ValueDescriptionPair).Value > 0 Then
            ClauseDepartement = " AND VENOSF_Departement = " & CType(ComboBox_Rech2.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            ClauseDepartement = " "
        End If

        ' When ComboBox_Rech3 has no items, the group filter is still added with a fixed value
        ' instead of being left open. A filter taken from the selection is added only when the
        ' combo has items.
        If ComboBox_Rech3.Items.Count > 0 Then
            If CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value > 0 Then
                ClauseGroupeVehicule = " AND VENOGROUPEVEHICULES = " & CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value.ToString & " "
            Else
                ClauseGroupeVehicule = " "
            End If
        Else
            ClauseGroupeVehicule = " AND VENOGROUPEVEHICULES = 999999999"
        End If

        Dim ClauseInactif As String
        ' When the box is unchecked, only rows with veInactif = 0 are returned.
        If ChkBoxInactif.Checked = True Then
            ClauseInactif = ""
        Else
            ClauseInactif = " AND veInactif = 0 "
        End If

        ' Every extra clause starts with " AND ", so each is appended to the condition returned by
        ' RetClauseWHERESelonRech, in the order type, department, group, inactive.
        LaClauseWhere = RetClauseWHERESelonRech(sTxt_Rech, 16, sChampsRecherche, sClauseGroupBy) & ClauseTypeVehicule & ClauseDepartement & ClauseGroupeVehicule & ClauseInactif

        Return LaClauseWhere
    End Function

    ''' <summary>
    ''' Rebinds DataGridView1 and then, in order, restores the user's sort, applies formatting,
    ''' column widths and visibility, reselects rows, scrolls to the selection and calls
    ''' RefreshFeuille.
    ''' </summary>
    Public Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False,
                           Optional ByVal bPointeSurEnregModifie As Boolean = False,
                           Optional ByVal bPointeSurDernierEnreg As Boolean = False,
                           Optional ByVal bPointeSurPremierEnreg As Boolean = False,
                           Optional ByVal NoRowAPointer As Integer = 0,
                           Optional ByVal NoSeqAPointer As Integer = 0)
        Dim sSortOrder As String = ""
        ' The sorted column and direction are read before DataSource is replaced. Later, the new
        ' columns are matched by name, because the old column object belongs to the previous
        ' binding.
        Dim iCol As DataGridViewColumn = DataGridView1.SortedColumn
        Dim columnHeaderSortDirection As System.Windows.Forms.SortOrder = DataGridView1.SortOrder

        If columnHeaderSortDirection = Windows.Forms.SortOrder.Ascending Then
            sSortOrder = "1"
        ElseIf columnHeaderSortDirection = Windows.Forms.SortOrder.Descending Then
            sSortOrder = "2"
        End If

        Dim NoSeqEnCoursAConserver As Long

        NoSeqEnCoursAConserver = NoSeqEnCours

        Dim dt As New DataTable
        ' On first opening no ORDER BY is added. Otherwise veNumero2 is ordered numerically or as
        ' upper-case text: numerically, 2 comes before 10, while as text "10" comes before "2".
        If bPremiereOuverture = True Then
            FillDataGrid(dt, RetQueryGrid & " ")
        Else
            If gbTrierVENumeriquement = True Then
                FillDataGrid(dt, RetQueryGrid & " ORDER BY CAST(veNumero2 AS NUMERIC)")
            Else
                FillDataGrid(dt, RetQueryGrid & " ORDER BY UPPER(veNumero2)")
            End If
        End If
        With DataGridView1
            Dim i As Integer
            .DataSource = dt
            ' With SortOrder.None, sSortOrder stays empty and no sort is reapplied even if a
            ' column is found.
            If Not iCol Is Nothing Then
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = iCol.Name Then
                        iCol = .Columns(i)

                        Exit For
                    End If
                Next
                If sSortOrder = "1" Then
                    .Sort(iCol, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSortOrder = "2" Then
                    .Sort(iCol, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If
            ' Column 8 is hidden because it carries the sequence number that the NoSeqAPointer
            ' lookup below reads from Cells(8).
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                For i = 0 To 7
                    .Columns(i).HeaderText = sTitreChampsGrid(i)

                    If sTypeChampsGrid(i) Like "argent*" Or sTypeChampsGrid(i) Like "nombre*" Then
                        If sTypeChampsGrid(i) Like "argent*" Then
                            ' Both prefixes have six letters, so Mid takes the 7th character as
                            ' the decimal count: "argent2" gives currency format "c2" and
                            ' "nombre0" gives number format "n0".
                            .Columns(i).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                        If sTypeChampsGrid(i) Like "nombre*" Then
                            .Columns(i).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    End If

                    ' Exact type names select date, short time ("t") or long time with seconds
                    ' ("T") formatting.
                    Select Case sTypeChampsGrid(i)
                        Case "date"
                            .Columns(i).DefaultCellStyle.Format = "d"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure"
                            .Columns(i).DefaultCellStyle.Format = "t"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure:ss"
                            .Columns(i).DefaultCellStyle.Format = "T"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                Next i
                .Columns(8).Visible = False
            End If

            ' Widths and visibility come from Module1 settings and are applied on every refresh,
            ' not only when formatting is redone. A visibility setting of 0 hides its column, and
            ' column 7 is always hidden.
            .Columns(0).Width = Module1.g23LargColonneVENumero
            .Columns(1).Width = Module1.g24LargColonneVETypeDeVehicule
            .Columns(2).Width = Module1.g25LargColonneVEModele
            .Columns(3).Width = Module1.g26LargColonneVEImmatriculation
            .Columns(4).Width = Module1.g27LargColonneVEDepartement
            .Columns(5).Width = Module1.g28LargColonneVEGroupe
            .Columns(6).Width = Module1.g630LargColonneVEConducteur

            .Columns(7).Visible = False

            If Module1.g17ColonneVENumero = 0 Then
                .Columns(0).Visible = False
            Else
                .Columns(0).Visible = True
            End If

            If Module1.g18ColonneVETypeDeVehicule = 0 Then
                .Columns(1).Visible = False
            Else
                .Columns(1).Visible = True
            End If

            If Module1.g19ColonneVEModele = 0 Then
                .Columns(2).Visible = False
            Else
                .Columns(2).Visible = True
            End If

            If Module1.g20ColonneVEImmatriculation = 0 Then
                .Columns(3).Visible = False
            Else
                .Columns(3).Visible = True
            End If

            If Module1.g21ColonneVEDepartement = 0 Then
                .Columns(4).Visible = False
            Else
                .Columns(4).Visible = True
            End If

            If Module1.g22ColonneVEGroupe = 0 Then
                .Columns(5).Visible = False
            Else
                .Columns(5).Visible = True
            End If

            If Module1.g631ColonneVEConducteur = 0 Then
                .Columns(6).Visible = False
            Else
                .Columns(6).Visible = True
            End If

            .RefreshEdit()

            ' Rows are reselected by the grid positions stored in sTablSelectedRows(0, i), not by
            ' sequence number.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCours - 1
                    .Rows.Item(sTablSelectedRows(0, i)).Selected = True
                Next i
            End If
            ' Each option below clears the selection first, so a later option wins: NoSeqAPointer
            ' overrides NoRowAPointer, which overrides the first-row and last-row options.
            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows.Item(.Rows.Count - 1).Selected = True
                End If
            End If
            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows.Item(0).Selected = True
            End If

            ' Zero means no request, so row 0 cannot be targeted this way. Out-of-range values are
            ' clamped: with 5 rows, NoRowAPointer = 9 selects row 4.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows.Item(NoRowAPointer).Selected = True
                Else
                    .Rows.Item(.RowCount - 1).Selected = True
                End If
            End If

            ' If no row carries NoSeqAPointer in column 8, the selection stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows.Item(i).Cells(8).Value) = NoSeqAPointer Then
                        .Rows.Item(i).Selected = True
                        Exit For
                    End If
                Next i
            End If

            ' SelectedRows(0) throws when nothing is selected. The exception is swallowed and the
            ' scroll position stays as it was.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows.Item(0).Index
            Catch ex As Exception

            End Try
        End With
        ' Runs after the grid is rebound and the selection is set.
        RefreshFeuille()
    End Sub

End Class
