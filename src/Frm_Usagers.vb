' Lists user accounts from the USAGERS table, joined to their access-level description, in a grid
' of four text columns plus a hidden key column, and shows the selected record in labels named
' Lbl_Feuille*. Load fills the column, title, type, width and search arrays, then calls
' RefreshGrid. RefreshGrid builds the query from those arrays and the search text, rebinds the
' grid while keeping the user's sort, reselects a row and ends with RefreshFeuille. RefreshFeuille
' reads the selected record by its key and sets NoSeqEnCours, which ModifierEnreg passes to
' Frm_UsagersAjoutModif through global variables. Editing and deleting work on the rows recorded
' by RemplirTabl_sTablSelectedRows, and both are refused when gPasSuppressionEtEditionPourCeNA is
' True.
Imports System.Data.OleDb

Public Class Frm_Usagers
    ''' <summary>
    ''' Number of visible grid columns; it is also the index of the extra column that the code reads
    ''' as each row's key (usNoSeq) and hides.
    ''' </summary>
    Private Const NB_ChampsGrid As Integer = 4

    Private sChampsGrid() As String
    Private sTitreChampsGrid() As String
    Private sChampsTriGrid() As String
    ''' <summary>
    ''' Widths in pixels, filled in Load from each column's type; the loop sizes every "texte"
    ''' column to 119.
    ''' </summary>
    Private LargeurColGrid() As Double
    Private sTypeChampsGrid() As String

    ''' <summary>
    ''' With 0 detail fields, the ReDim in Load makes the sChampsFeuille arrays zero-length, so the
    ''' field loop in RefreshFeuille runs no passes.
    ''' </summary>
    Public Const NB_ChampsFeuille As Integer = 0
    Public sChampsFeuille() As String
    Public sTitreChampsFeuille() As String
    Public sTypeChampsFeuille() As String

    ''' <summary>
    ''' Count of searchable fields; it sizes the field, type, memory and text arrays for the search
    ''' boxes, which are kept index-aligned.
    ''' </summary>
    Public Const NB_ChampsRecherche As Integer = 4

    Private sChampsRecherche() As String
    Private sTitreChampsRecherche() As String
    Private sTypeChampsRecherche() As String
    Private sMemChampsRecherche() As String

    Public Const NB_GroupeOptions As Integer = 0
    Private NB_TotalRadioButtonsFeuille As Integer
    ''' <summary>
    ''' Each row of sListeRadioButtons holds a detail column index, a stored value and the text to
    ''' display for it; RefreshFeuille matches on the first two and shows the third.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    ''' <summary>
    ''' The grid and detail queries read from this join so that naDescription is available; a user
    ''' with no matching access level still appears because of the LEFT JOIN.
    ''' </summary>
    Public sTable As String = "USAGERS LEFT JOIN NiveauxAcces ON usNiveauAcces = naNoSeq"
    ''' <summary>
    ''' DELETE statements target this single table rather than the join in sTable.
    ''' </summary>
    Public sTableSeule As String = "USAGERS"
    Public sChampsRef As String = "usNoSeq"
    Public sClauseGroupBy As String = ""

    Private NB_SelectedRowsEnCours As Integer
    ''' <summary>
    ''' Two-row table filled by RemplirTabl_sTablSelectedRows: row 0 holds grid row indexes and row
    ''' 1 the key of each selected row, one column per selected row.
    ''' </summary>
    Private sTablSelectedRows(,) As Integer

    ''' <summary>
    ''' Key of the record shown in the labels, set by RefreshFeuille (0 when nothing is selected)
    ''' and copied to gNoSeqEnCours by ModifierEnreg.
    ''' </summary>
    Public NoSeqEnCours As Integer
    Public ActionEnCours As Integer

    ''' <summary>
    ''' Public so that helpers receiving the form can reach it; RetClauseWHERE passes it as the
    ''' search text, one entry per search field.
    ''' </summary>
    Public sTxt_Rech() As String

    ''' <summary>
    ''' Sizes every configuration array from its count constant, fills the arrays in matching index
    ''' order, loads the grid with formatting applied and the first row selected, then applies the
    ''' access restriction.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim k As Integer

        ReDim sChampsGrid(NB_ChampsGrid - 1)
        ReDim sTitreChampsGrid(NB_ChampsGrid - 1)
        ReDim sChampsTriGrid(NB_ChampsGrid - 1)
        ReDim sTypeChampsGrid(NB_ChampsGrid - 1)
        ReDim LargeurColGrid(NB_ChampsGrid - 1)
        ReDim sChampsFeuille(NB_ChampsFeuille - 1)
        ReDim sTitreChampsFeuille(NB_ChampsFeuille - 1)
        ReDim sTypeChampsFeuille(NB_ChampsFeuille - 1)
        ReDim sChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTxt_Rech(NB_ChampsRecherche - 1)

        '----------------------------------------------------------------------------------------------------------------------------------------

        sChampsGrid(0) = "usPrenom"
        sChampsGrid(1) = "usNom"
        sChampsGrid(2) = "usUsername"
        sChampsGrid(3) = "naDescription"

        sTitreChampsGrid(0) = ml_string(296, "Prénom")       'titre de la première colonne de la grille
        sTitreChampsGrid(1) = ml_string(1001, "Nom")    'titre de la 2è colonne de la grille
        sTitreChampsGrid(2) = ml_string(297, "Nom d'usager")    'titre de la 3è colonne de la grille
        sTitreChampsGrid(3) = ml_string(298, "Niveau d'accès")    'titre de la 4è colonne de la grille

        sTypeChampsGrid(0) = "texte"
        sTypeChampsGrid(1) = "texte"
        sTypeChampsGrid(2) = "texte"
        sTypeChampsGrid(3) = "texte"

        'assignation de la largeur de la colonne en fonction du type de champ
        For k = 0 To NB_ChampsGrid - 1
            ' These checks are independent Ifs, so only the last matching type sets the width; all
            ' four columns here are "texte" and get 119.0.
            If sTypeChampsGrid(k) = "texte" Then
                LargeurColGrid(k) = 119.0
            End If
            If sTypeChampsGrid(k) = "date" Then
                LargeurColGrid(k) = 80.0
            End If
            If sTypeChampsGrid(k) = "heure" Then
                LargeurColGrid(k) = 45.0
            End If
            If sTypeChampsGrid(k) = "heure:ss" Then
                LargeurColGrid(k) = 60.0
            End If
            If sTypeChampsGrid(k) Like "argent*" Then
                LargeurColGrid(k) = 80.0
            End If
            If sTypeChampsGrid(k) Like "nombre*" Then
                LargeurColGrid(k) = 80.0
            End If
            If sTypeChampsGrid(k) = "chemin_image" Then
                LargeurColGrid(k) = 200.0
            End If
        Next

        ' Overrides the loop's value for the access-level column, so it ends at 118 instead of
        ' 119.
        LargeurColGrid(3) = 118.0

        '----------------------------------------------------------------------------------------------------------------------------------------

        sChampsRecherche(0) = "usPrenom"
        sChampsRecherche(1) = "usNom"
        sChampsRecherche(2) = "usUsername"
        sChampsRecherche(3) = "naDescription"

        'Modifie les champs de recherches pour utiliser sans discrimination si MAJUSCULE ou non-Majuscule
        For k = 0 To NB_ChampsRecherche - 1
            ' Wraps each field, for example usNom becomes UPPER(usNom), so the search compares in
            ' upper case regardless of stored case.
            sChampsRecherche(k) = "UPPER(" & sChampsRecherche(k) & ")"
        Next

        sTypeChampsRecherche(0) = "texte"
        sTypeChampsRecherche(1) = "texte"
        sTypeChampsRecherche(2) = "texte"
        sTypeChampsRecherche(3) = "texte"

        '----------------------------------------------------------------------------------------------------------------------------------------

        RefreshGrid(True, False, False, True)

        ' At access configuration 2 the three buttons are disabled; ModifierEnreg also checks
        ' btnModifier.Enabled, so a double-click cannot get round this.
        If gNA_CONFIG_Usagers = 2 Then
            btnAjouter.Enabled = False
            btnSupprimer.Enabled = False
            btnModifier.Enabled = False
        End If
    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' The grid is requeried only when FormKeyUp returns True, using the same search field
        ' count and memory array as the KeyDown handler.
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) Then
            RefreshGrid()
        End If
    End Sub

    ''' <summary>
    ''' Joins the SELECT built from the grid fields, table and key field with the WHERE clause from
    ''' the current search boxes.
    ''' </summary>
    Public Function RetQueryGrid() As String
        Dim sQL As String

        sQL = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)

        sQL = sQL & RetClauseWHERE()
        RetQueryGrid = sQL
    End Function

    Public Function RetClauseWHERE() As String
        ' Called with the form and GroupBox1 before the clause is built; the form's public
        ' sTxt_Rech array is then passed as the search text.
        RetTexteRech(Me, True, Me.GroupBox1)

        RetClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)
    End Function

    ''' <summary>
    ''' Requeries and rebinds the grid, then selects a row according to whichever flags or targets
    ''' are given; later requests clear and override earlier ones, and RefreshFeuille runs at the
    ''' end in every case.
    ''' </summary>
    Public Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        'pour conserver le tri si l'usager a trié la grille alors que la cliquant sur les titres des colonnes
        Dim ColSorted As DataGridViewColumn
        Dim col, k As Integer
        Dim NoEnregAReafficher As Long
        Dim sTriAConserver As String = ""
        ' Captured before the DataSource is replaced, since rebinding resets the sort;
        ' SortOrder.None leaves sTriAConserver empty, so no sort is reapplied.
        ColSorted = DataGridView1.SortedColumn

        Select Case DataGridView1.SortOrder
            Case SortOrder.Ascending
                sTriAConserver = "1"
            Case SortOrder.Descending
                sTriAConserver = "2"
        End Select

        'Enrgistrement actuellement en cours
        NoEnregAReafficher = NoSeqEnCours

        Dim data As New DataTable
        ' A new DataTable is filled on each call, so the grid never shows rows left from the
        ' previous query.
        FillDataGrid(data, RetQueryGrid)

        With DataGridView1
            .DataSource = data

            If Not ColSorted Is Nothing Then
                For k = 0 To .ColumnCount - 1
                    ' The saved column object belongs to the old binding, so the matching column
                    ' in the new binding is found by name before sorting.
                    If .Columns(k).Name = ColSorted.Name Then
                        ColSorted = .Columns(k)
                        Exit For
                    End If
                Next

                If sTriAConserver = "1" Then
                    .Sort(ColSorted, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sTriAConserver = "2" Then
                    .Sort(ColSorted, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Titles, formats and widths are applied only when MiseEnFormeAAppliquer returns True
            ' for the bMiseEnFormeVisuelle flag.
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                For col = 0 To NB_ChampsGrid - 1
                    .Columns(col).HeaderText = sTitreChampsGrid(col)

                    If sTypeChampsGrid(col) Like "argent*" Or sTypeChampsGrid(col) Like "nombre*" Then
                        If sTypeChampsGrid(col) Like "argent*" Then
                            ' The seventh character of the type string gives the decimal count, so
                            ' "argent2" yields format "c2"; a bare "argent" or "nombre" has no
                            ' seventh character and yields "c" or "n".
                            .Columns(col).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(col), 7, 1)
                            .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                        If sTypeChampsGrid(col) Like "nombre*" Then
                            .Columns(col).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(col), 7, 1)
                            .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    End If

                    Select Case sTypeChampsGrid(col)
                        Case "date"
                            .Columns(col).DefaultCellStyle.Format = "d"
                            .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure"
                            .Columns(col).DefaultCellStyle.Format = "t"
                            .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure:ss"
                            .Columns(col).DefaultCellStyle.Format = "T"
                            .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select

                    .Columns(col).Width = LargeurColGrid(col)
                Next

                ' Hides the key column that follows the visible ones; its values are still read
                ' for selection, detail loading and deletion.
                .Columns(NB_ChampsGrid).Visible = False
            End If

            .RefreshEdit()

            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                For col = 0 To NB_SelectedRowsEnCours - 1
                    ' Reselects rows by the grid indexes stored earlier, so it expects that table
                    ' to have been filled since the grid last changed.
                    .Rows(sTablSelectedRows(0, col)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            ' Load uses this flag so that the first record is shown when the form opens.
            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            'Il peut toutefois sarriver que le NoRowAPointer soit > NoRowCount, cest le cas lorsque plus bas dans...
            'la liste il ne reste plus assez de lignes pour que la ligne voulue soit élevée à la position du Header
            '..on va donc sélectionner la dernière ligne
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                ' Example: with 10 rows and NoRowAPointer = 12, row 9 is selected; a value of 0
                ' counts as no request, so row 0 cannot be targeted this way.
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For col = 0 To .Rows.Count - 1
                    ' Searches the hidden key column and selects the first row whose key equals
                    ' NoSeqAPointer; if none matches, the grid is left with no selection.
                    If CInt(.Rows(col).Cells(NB_ChampsGrid).Value) = NoSeqAPointer Then
                        .Rows(col).Selected = True
                        Exit For
                    End If
                Next
            End If

            Try
                ' Scrolls the first selected row to the top; with nothing selected SelectedRows(0)
                ' throws, and the empty Catch leaves the scroll position as it was.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try
        End With

        ' Keeps the labels and NoSeqEnCours in step with the new selection.
        RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Loads the first selected grid row's record by its key and writes each detail field into the
    ''' label or picture box whose name ends with that field's index, then updates NoSeqEnCours and
    ''' the record counter.
    ''' </summary>
    Public Sub RefreshFeuille()

        Dim Xctl As Control
        Dim Xctl_Ctl As Control
        Dim Xctl_Ctl_Ctl As Control
        Dim col, row As Integer
        Dim c As Integer
        Dim lst As List(Of Label) = New List(Of Label)
        Dim Xlabel As Label
        Dim Xpic As PictureBox
        Dim lstPic As List(Of PictureBox) = New List(Of PictureBox)

        'Remplir la liste des Labels
        For Each Xctl In Me.Controls
            ' Gathers matching labels and picture boxes placed directly on the form; labels inside
            ' tab pages are gathered by the next loop, which searches exactly one TabControl and
            ' TabPage level deep.
            If TypeOf Xctl Is Label And Xctl.Name Like "Lbl_Feuille*" Then
                lst.Add(CType(Xctl, Label))
            ElseIf TypeOf Xctl Is PictureBox And Xctl.Name Like "PictureBox*" Then
                lstPic.Add(CType(Xctl, PictureBox))
            End If
        Next
        For Each Xctl In Me.Controls
            If Xctl.Name Like "TabControl*" Then
                For Each Xctl_Ctl In Xctl.Controls
                    If Xctl_Ctl.Name Like "TabPage*" Then
                        For Each Xctl_Ctl_Ctl In Xctl_Ctl.Controls
                            If TypeOf Xctl_Ctl_Ctl Is Label And Xctl_Ctl_Ctl.Name Like "Lbl_Feuille*" Then
                                lst.Add(CType(Xctl_Ctl_Ctl, Label))
                            End If
                        Next
                    End If
                Next
            End If
        Next

        col = 0
        row = 0

        If DataGridView1.SelectedRows.Count > 0 Then

            ' The key from the hidden column selects the record, and FBReader is positioned on its
            ' single row by the Read call that follows.
            LectureFBReader(FBReader, RetQuerySelonNoSeq(DataGridView1.SelectedRows(0).Cells(NB_ChampsGrid).Value, NB_ChampsFeuille, sChampsFeuille, sTable, sChampsRef), Nothing)
            FBReader.Read()

            'Remplir les Labels avec le contenu des records du datareader
            For col = 0 To NB_ChampsFeuille - 1
                If sTypeChampsFeuille(col) Like "argent*" Or sTypeChampsFeuille(col) Like "nombre*" _
                    Or sTypeChampsFeuille(col) = "texte" Or sTypeChampsFeuille(col) = "date" _
                    Or sTypeChampsFeuille(col) = "heure" Or sTypeChampsFeuille(col) Like "option*" _
                    Or sTypeChampsFeuille(col) = "heure:ss" Or sTypeChampsFeuille(col) = "date/heure" _
                    Or sTypeChampsFeuille(col) = "date/heure:ss" _
                    Or sTypeChampsFeuille(col) = "chemin_image" Or sTypeChampsFeuille(col) = "bool" Then

                    For Each Xlabel In lst
                        ' "Lbl_Feuille" is 11 characters, so characters 12 and 13 hold the index:
                        ' Lbl_Feuille3 matches column 3 and Lbl_Feuille12 matches column 12, but
                        ' Lbl_Feuille03 matches no column.
                        If Mid(Xlabel.Name, 12, 2) = col.ToString Then
                            Select Case sTypeChampsFeuille(col)
                                Case "texte"
                                    Xlabel.Text = FBReader.GetValue(col).ToString
                                Case "date"
                                    If FBReader(col) Is DBNull.Value Then
                                        Xlabel.Text = "N/D"
                                    Else
                                        Xlabel.Text = Format(FBReader.GetDateTime(col), "d")
                                    End If
                                Case "heure"
                                    Xlabel.Text = Format(FBReader.GetDateTime(col), "t")
                                Case "heure:ss"
                                    Xlabel.Text = Format(FBReader.GetDateTime(col), "T")
                                Case "chemin_image"
                                    Xlabel.Text = FBReader.GetValue(col).ToString
                                Case "bool"
                                    ' A value of 1 shows the label and 0 hides it; any other value
                                    ' leaves its visibility unchanged.
                                    If CInt(FBReader.GetValue(col)) = 1 Then
                                        Xlabel.Visible = True
                                    ElseIf CInt(FBReader.GetValue(col)) = 0 Then
                                        Xlabel.Visible = False
                                    End If
                            End Select

                            If sTypeChampsFeuille(col) Like "argent*" Or sTypeChampsFeuille(col) Like "nombre*" Then
                                If sTypeChampsFeuille(col) Like "argent*" Then
                                    ' Same decimal rule as the grid: type "nombre1" formats the
                                    ' value with "n1".
                                    Xlabel.Text = Format(FBReader.GetValue(col), "c" & Mid(sTypeChampsFeuille(col), 7, 1))
                                End If
                                If sTypeChampsFeuille(col) Like "nombre*" Then
                                    Xlabel.Text = Format(FBReader.GetValue(col), "n" & Mid(sTypeChampsFeuille(col), 7, 1))
                                End If
                                Xlabel.TextAlign = ContentAlignment.MiddleRight
                            End If

                            If sTypeChampsFeuille(col) Like "option*" Then
                                'Le bloc de code suivant permet de faire que les Options ne se effectuent plus juste selon
                                ' leur numéro de séquence mais aussi leur GroupeDOptions. Une même valeur pourrait...
                                ' avoir plus dune définition à lintérieur de la table des Options
                                For c = 0 To NB_TotalRadioButtonsFeuille - 1
                                    ' There is no Exit For, so if several entries match, the last
                                    ' one's text remains on the label.
                                    If sListeRadioButtons(c, 0) = col.ToString And _
                                        sListeRadioButtons(c, 1) = FBReader.GetValue(col).ToString Then
                                        Xlabel.Text = sListeRadioButtons(c, 2)

                                    End If
                                Next
                            End If

                            Exit For
                        End If
                    Next
                End If

                If sTypeChampsFeuille(col) = "image" Then
                    For Each Xpic In lstPic
                        ' "PictureBox" is 10 characters, so the index starts at character 11; for
                        ' example PictureBox5 receives column 5, and a path that cannot be loaded
                        ' clears the image.
                        If Mid(Xpic.Name, 11, 2) = col.ToString Then
                            Try
                                Xpic.Image = System.Drawing.Image.FromFile(FBReader.GetString(col))
                            Catch
                                Xpic.Image = Nothing
                            End Try
                        End If
                    Next
                End If

            Next

            ' Takes the first field of the record read above as the current key, which edit and
            ' delete rely on.
            NoSeqEnCours = FBReader.GetValue(0)
            ' Shows the 1-based position of the first selected row, for example "Enreg. 3 de 10"
            ' when grid row 2 of 10 is selected.
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows(0).Index + 1).ToString & ml_string(162, " de ") & DataGridView1.Rows.Count.ToString
        Else
            NoSeqEnCours = 0
            Lbl_RecCnt.Text = ml_string(163, "Aucun")
        End If
    End Sub

    ''' <summary>
    ''' Makes two passes over the grid, one to count selected rows and one to store each row's index
    ''' and key, so the array can be sized exactly; with no selection the count is 0 and the array's
    ''' second dimension is empty.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRows()
        Dim TempRow, TempCol As Integer

        NB_SelectedRowsEnCours = 0

        With DataGridView1
            For TempRow = 0 To .RowCount - 1
                If DataGridView1.Rows(TempRow).Selected = True Then
                    NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
                End If
            Next

            ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)

            TempCol = 0

            For TempRow = 0 To .RowCount - 1
                If DataGridView1.Rows(TempRow).Selected = True Then
                    sTablSelectedRows(0, TempCol) = TempRow
                    sTablSelectedRows(1, TempCol) = .Rows(TempRow).Cells(NB_ChampsGrid).Value
                    TempCol = TempCol + 1
                End If
            Next
        End With
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Records which field was double-clicked, by its name in sChampsGrid, in a global before
        ' opening the editor.
        gChampsAModifier = sChampsGrid(e.ColumnIndex)
        ModifierEnreg()
    End Sub

    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        ' Mouse and keyboard moves in the grid change the selection without a requery, so only the
        ' labels are refreshed.
        RefreshFeuille()
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

    Public Sub btnModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifier.Click
        ModifierEnreg()
    End Sub

    Public Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
        AjouterEnreg()
    End Sub

    ''' <summary>
    ''' A key of 0 with the add action tells the modal dialog to create a new record rather than
    ''' load one.
    ''' </summary>
    Public Sub AjouterEnreg()
        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        Frm_UsagersAjoutModif.ShowDialog()
    End Sub

    Public Sub ModifierEnreg()

        ' The same routine serves the button and a grid double-click, so this guard applies the
        ' button's disabled state to both.
        If btnModifier.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
        Else

            ' Records the selection so that a later RefreshGrid with bPointeSurEnregModifie can
            ' reselect the same rows.
            RemplirTabl_sTablSelectedRows()

            gNoSeqEnCours = NoSeqEnCours
            gActionEnCours = gModif

            ' NoSeqEnCours is 0 when no row is selected, in which case no dialog opens.
            If gNoSeqEnCours > 0 Then
                Frm_UsagersAjoutModif.ShowDialog()
            End If
        End If
    End Sub

    Private Sub btnSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click
        Dim i As Integer

        ' Checked before anything else so that no selection is recorded and no prompt appears when
        ' deletion is not allowed.
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRows()

        If NB_SelectedRowsEnCours > 0 Then
            ' Results are compared as strings; with YesNo only No can occur, and it cancels the
            ' whole deletion.
            Select Case MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If

        ' Deletes one record per selected row, using the keys captured above rather than the
        ' current grid, whose rows are not refreshed until after the loop.
        For i = 0 To NB_SelectedRowsEnCours - 1
            ExecuteQuery("DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & sTablSelectedRows(1, i))
        Next

        ' The grid still shows the deleted rows here, so reselecting at the first selected row's
        ' index lands on the record that now takes its place, or on the last row if the list
        ' became shorter.
        If DataGridView1.RowCount > 1 AndAlso DataGridView1.SelectedRows.Count > 0 Then
            RefreshGrid(False, False, False, False, DataGridView1.SelectedRows(0).Index, 0)
        Else
            RefreshGrid()
        End If
    End Sub

    Private Sub ml_UpdateControls()

    End Sub

    ''' <summary>
    ''' The LanguageChanged handler added here is removed in the Disposed handler, so the event does
    ''' not keep a reference to a closed form.
    ''' </summary>
    Sub New()

        ' Appel requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        '----------------------------------------------------------------------------------------------------------------
        ' Ajout pour supporter le changement de language en cours de session
        '----------------------------------------------------------------------------------------------------------------
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls

    End Sub

    Private Sub Frm_Usagers_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls
    End Sub

    ''' <summary>
    ''' Shared by LectureFBReader and RefreshFeuille, which reads the selected record through it.
    ''' </summary>
    Private FBReader As OleDbDataReader
    Private FbComm As New OleDbCommand

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        ' Closing and then disposing also triggers the Disposed handler, which removes the
        ' language handler.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        '--------------------------------------------------------------------------------
        ' ce lignes-ci font en sorte qu'un click-droit fait aussi la selection de ligne
        '--------------------------------------------------------------------------------
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub

End Class
