' Reloads the personnel grid and collects the form's sheet labels and pictures. RefreshGrid notes
' the current sort and fills a new DataTable through FillDataGrid with RetQueryGrid. It binds that
' table and sorts again on the same column. It can apply column titles, formats and widths, and it
' sets column visibility from global settings. It then sets the selection from its optional
' arguments, scrolls to that selection and calls RefreshFeuille last. LoadControles scans the form
' and a fixed list of containers for labels and picture boxes, and tags each label with a number
' read from its name.
Imports System.Windows.Forms
Imports DevExpress
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts
Imports System.Web.HttpUtility
Imports System.Drawing.SystemIcons
Imports TenTec.Windows.iGridLib

Partial Public Class Frm_Personnel
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------
    ' Afficher la feuille dans la datagridview
    '---------------------------------------------------------------------
    Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
                          Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                          Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
                          Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
                          Optional ByVal NoRowAPointer As Integer = 0, _
                          Optional ByVal NoSeqAPointer As Integer = 0)

        ' The sorted column and its direction are read before DataSource is replaced. After
        ' rebinding, the column is matched again by Name only.
        Dim colTriee As DataGridViewColumn
        Dim itemIndex As Integer


        ' Holds "1" for ascending, "2" for descending, or stays empty when no column is sorted, in
        ' which case no sort is applied again.
        Dim AscDesc As String = ""
        colTriee = DataGridView1.SortedColumn
        If DataGridView1.SortOrder = SortOrder.Ascending Then
            AscDesc = "1"
        ElseIf DataGridView1.SortOrder = SortOrder.Descending Then
            AscDesc = "2"
        End If
        Dim ligneEnCours As Long = NoSeqEnCours

        Dim dt_Personnel As New DataTable

        ' Each call fills and binds a new table, so rows are reloaded rather than updated in
        ' place.
        Call FillDataGrid(dt_Personnel, RetQueryGrid)

        With DataGridView1
            .DataSource = dt_Personnel

            If Not colTriee Is Nothing Then
                ' Find the new column in the DataGridView.
                For itemIndex = 0 To .ColumnCount - 1
                    If .Columns.Item(itemIndex).Name = colTriee.Name Then
                        colTriee = .Columns.Item(itemIndex)
                        Exit For

                    End If
                Next

                ' Sort the same column again, keeping the SortOrder.
                If AscDesc = "1" Then
                    .Sort(colTriee, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf AscDesc = "2" Then
                    .Sort(colTriee, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Titles, formats and widths come from the parallel arrays sTitreChampsGrid,
            ' sTypeChampsGrid and LargeurColGrid, indexed by column position 0 to 6. They are
            ' applied only when MiseEnFormeAAppliquer returns True.
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                '-- format h1,h2:mm,x:ss,m/y,m/y h:nn, d, t, c0 à c9, n0 à n9 ()

                For itemIndex = 0 To 6
                    .Columns.Item(itemIndex).HeaderText = sTitreChampsGrid(itemIndex)
                    If sTypeChampsGrid(itemIndex) Like "argent*" Or sTypeChampsGrid(itemIndex) Like "nombre*" Then
                        If sTypeChampsGrid(itemIndex) Like "argent*" Then
                            ' Mid takes the 7th character, the one right after the six-letter
                            ' prefix, as the decimal count. "argent2" gives "c2" and "nombre0"
                            ' gives "n0". If that character is missing, Mid returns "" and the
                            ' plain "c" or "n" format is used.
                            .Columns.Item(itemIndex).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(itemIndex), 7, 1)
                            .Columns.Item(itemIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                        If sTypeChampsGrid(itemIndex) Like "nombre*" Then
                            .Columns.Item(itemIndex).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(itemIndex), 7, 1)
                            .Columns.Item(itemIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    End If
                    ' These are exact matches, so "date", "heure" and "heure:ss" map to the short
                    ' date, short time and long time standard formats.
                    Select Case sTypeChampsGrid(itemIndex)
                        Case Is = "date"
                            .Columns.Item(itemIndex).DefaultCellStyle.Format = "d"
                            .Columns.Item(itemIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case Is = "heure"
                            .Columns.Item(itemIndex).DefaultCellStyle.Format = "t"
                            .Columns.Item(itemIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case Is = "heure:ss"
                            .Columns.Item(itemIndex).DefaultCellStyle.Format = "T"
                            .Columns.Item(itemIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    .Columns.Item(itemIndex).Width = LargeurColGrid(itemIndex)
                Next
                ' Column 7 holds the value that the NoSeqAPointer search compares against, so it
                ' stays bound but hidden.
                .Columns.Item(7).Visible = False
            End If

            'Colonnes de la grid
            If g254ColonnePersonnel0 = 0 Then : .Columns.Item(0).Visible = False : Else : .Columns.Item(0).Visible = True : End If
            If g255ColonnePersonnel1 = 0 Then : .Columns.Item(1).Visible = False : Else : .Columns.Item(1).Visible = True : End If
            If g256ColonnePersonnel2 = 0 Then : .Columns.Item(2).Visible = False : Else : .Columns.Item(2).Visible = True : End If
            If g257ColonnePersonnel3 = 0 Then : .Columns.Item(3).Visible = False : Else : .Columns.Item(3).Visible = True : End If
            If g258ColonnePersonnel4 = 0 Then : .Columns.Item(4).Visible = False : Else : .Columns.Item(4).Visible = True : End If
            .Columns.Item(5).Visible = False
            .Columns.Item(6).Visible = False
            '--


            .RefreshEdit()

            '-- si on a modifié un enregistrement,  re selectionner tous les enregistrements sélectionnés précédemment en début de sub
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                For itemIndex = 0 To NB_SelectedRowsEnCours - 1
                    .Rows(sTablSelectedRows(0, itemIndex)).Selected = True
                Next
            End If

            '-- si on veut pointer sur le dernier enreg
            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            '-- si on veut pointer sur le premier enreg ET s'il y a au moins un enreg
            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            '-- si on veut pointer sur le rowX
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' The first row whose column 7 value equals NoSeqAPointer is selected. If nothing
            ' matches, the grid is left with no selection.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For itemIndex = 0 To .Rows.Count - 1
                    If CInt(.Rows(itemIndex).Cells(7).Value) = NoSeqAPointer Then
                        .Rows(itemIndex).Selected = True
                        Exit For
                    End If
                Next
            End If
            'Suite à pb avec colonne 7 masquée par défaut en mode design
            Try
                ' Scrolls so the first selected row is at the top. When no row is selected,
                ' SelectedRows.Item(0) throws and the exception is swallowed, so the scroll
                ' position stays as it is.
                .FirstDisplayedScrollingRowIndex = .SelectedRows.Item(0).Index
            Catch ex As Exception
            End Try

        End With

        ' Runs only after the data, the selection and the scroll position are all in place.
        Call RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Only direct children of each container are scanned, with no recursion. That is why the form,
    ''' three tab pages and each group box are listed one by one.
    ''' </summary>
    Sub LoadControles()

        Dim ctl As System.Windows.Forms.Control
        For Each ctl In Me.Controls
            ' Labels must start with "Lbl_Feuille" and picture boxes with "PictureBox"; other
            ' controls of those types are ignored. Both collections are only appended to here,
            ' never cleared.
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next

        ' The tab pages are looked up by their Name key, so "tpGeneral", "tpContact" and
        ' "tpDivers" must exist for these loops to run.
        For Each ctl In TabControl1.TabPages("tpGeneral").Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next

        For Each ctl In TabControl1.TabPages("tpContact").Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next

        For Each ctl In TabControl1.TabPages("tpDivers").Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next

        For Each ctl In GroupBox2.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next
        For Each ctl In GroupBox3.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next

        For Each ctl In GroupBoxUDF1.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next
        For Each ctl In GroupBoxUDF2.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next
        For Each ctl In GroupBoxUDF3.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next
        For Each ctl In GroupBoxUDF4.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next
        For Each ctl In GroupBoxUDF5.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next
        For Each ctl In GroupBoxUDF6.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next
        For Each ctl In GroupBoxUDF7.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next
        For Each ctl In GroupBoxUDF8.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then : labels.Add(ctl)
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then : pictures.Add(ctl)
            End If
        Next

        ' "Lbl_Feuille" is 11 characters long, so Mid reads the two characters after it. Val
        ' parses them as a number, stopping at the first non-digit. "Lbl_Feuille07" gives 7,
        ' "Lbl_Feuille3a" gives 3, and a name with no digits there gives 0.
        For Each ctl In labels
            ctl.Tag = Val(Mid(ctl.Name, 12, 2))
        Next
    End Sub

End Class
