' Lets the user browse, add, edit and delete maintenance lists from ServicesTemplates, and the
' maintenance items each list holds in DetailServicesTemplates. Control runs one way: Load
' configures the columns and calls RefreshGrid, which rebinds the upper grid and calls
' RefreshFeuille. RefreshFeuille sets NoSeqEnCours from the selected row and reloads the lower
' grid through RefreshDatagridEntretien, then RefreshNoSeqEntretien sets NoSeqEnCoursEntretien.
' Those two keys decide which buttons are enabled and which rows are deleted. Adding and editing
' are handed to Frm_ListesEntretiensAjoutModif through the globals gNoSeqEnCours and
' gActionEnCours, and items are picked in Frm_Entretiens.
Imports DevExpress.Data
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraCharts.Design
Public Class Frm_ListesEntretiens

    ''' <summary>
    ''' Passes the upper grid to dgvRightClickSel, so a right click is handled on the row under the
    ''' mouse before any context action runs.
    ''' </summary>
    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, Me.DataGridView1)
    End Sub
    ''' <summary>
    ''' Despite its name, this handler serves the lower grid, dgvEntretien, and passes that grid to
    ''' dgvRightClickSel.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvEntretien.MouseDown
        dgvRightClickSel(sender, e, Me.dgvEntretien)
    End Sub

    ''' <summary>
    ''' When True, the form only serves as a picker: adding, editing and deleting each exit at once.
    ''' </summary>
    Public bAsFenetreSelection As Boolean = False

    ''' <summary>
    ''' Only one visible field (stNom) is configured. The grid still gets a second column, read as
    ''' the record key in Cells(1), which RefreshGrid hides.
    ''' </summary>
    Const NB_ChampsGrid As Integer = 1
    Dim sChampsGrid() As String
    Dim sTitreChampsGrid() As String
    Dim sChampsTriGrid() As String
    Dim LargeurColGrid() As Double
    Dim sTypeChampsGrid() As String

    ''' <summary>
    ''' Zero sheet fields, so the sheet arrays become empty in Load, and the field loops in
    ''' RefreshFeuille never run.
    ''' </summary>
    Public Const NB_ChampsFeuille As Integer = 0
    Public sChampsFeuille() As String
    Public sTitreChampsFeuille() As String
    Public sTypeChampsFeuille() As String

    ''' <summary>
    ''' Zero search fields, so the search arrays are empty, and the key and WHERE helpers receive no
    ''' criteria to apply.
    ''' </summary>
    Public Const NB_ChampsRecherche As Integer = 0
    Dim sChampsRecherche() As String
    Dim sTitreChampsRecherche() As String
    Dim sTypeChampsRecherche() As String
    Dim sMemChampsRecherche() As String

    Public Const NB_GroupeOptions As Integer = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    ''' <summary>
    ''' sTable feeds the SELECT builders, while sTableSeule names the table in the DELETE statement;
    ''' both hold the same name here.
    ''' </summary>
    Public sTable As String = "ServicesTemplates"
    Public sTableSeule As String = "ServicesTemplates"
    ''' <summary>
    ''' Key column of ServicesTemplates, used by the query builders and in the DELETE of a list.
    ''' </summary>
    Public sChampsRef As String = "stNoSeq"
    Public sClauseGroupBy As String = ""

    ''' <summary>
    ''' Snapshot of the upper grid's selection, filled by RemplirTabl_sTablSelectedRows. Row 0 of
    ''' the array holds grid row indexes and row 1 holds the record keys.
    ''' </summary>
    Dim NB_SelectedRowsEnCours As Integer
    Dim sTablSelectedRows(,) As Integer

    ''' <summary>
    ''' Same layout as the upper snapshot, but for dgvEntretien, with dstNoSeq keys in row 1.
    ''' </summary>
    Dim NB_SelectedRowsEnCoursEntretien As Integer
    Dim sTablSelectedRowsEntretien(,) As Integer

    ''' <summary>
    ''' Key of the list shown in the sheet, set by RefreshFeuille; 0 means that no list is selected.
    ''' </summary>
    Public NoSeqEnCours As Integer
    Public ActionEnCours As Integer

    ''' <summary>
    ''' dstNoSeq of the selected item in dgvEntretien; 0 disables the item delete button.
    ''' </summary>
    Public NoSeqEnCoursEntretien As Integer

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' NB_ChampsGrid - 1 is the upper bound, so each array gets exactly NB_ChampsGrid slots.
        ' With a count of 0, as for the sheet and search arrays, the bound is -1, which yields an
        ' empty array rather than an error.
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

        ' sTxt_Rech is sized like the search fields, because RetClauseWHERE reads one text entry
        ' per search field.
        ReDim sTxt_Rech(NB_ChampsRecherche - 1)

        Me.Text = MLString.ml_string(1618, "Gestion des listes d'entretiens")

        sChampsGrid(0) = "stNom"
        sTitreChampsGrid(0) = MLString.ml_string(1619, "Listes d'entretiens")
        sTypeChampsGrid(0) = "texte"

        Dim intBoucle As Integer

        ' Picks a default width from each field's type. The "argent*" and "nombre*" patterns also
        ' match suffixed types such as "nombre2".
        For intBoucle = 0 To NB_ChampsGrid - 1
            If sTypeChampsGrid(intBoucle) = "texte" Then
                LargeurColGrid(intBoucle) = 100
            End If
            If sTypeChampsGrid(intBoucle) = "date" Then
                LargeurColGrid(intBoucle) = 80
            End If
            If sTypeChampsGrid(intBoucle) = "heure" Then
                LargeurColGrid(intBoucle) = 45
            End If
            If sTypeChampsGrid(intBoucle) = "heure:ss" Then
                LargeurColGrid(intBoucle) = 60
            End If
            If sTypeChampsGrid(intBoucle) Like "argent*" Then
                LargeurColGrid(intBoucle) = 80
            End If
            If sTypeChampsGrid(intBoucle) Like "nombre*" Then
                LargeurColGrid(intBoucle) = 80
            End If
            If sTypeChampsGrid(intBoucle) = "chemin_image" Then
                LargeurColGrid(intBoucle) = 200
            End If
        Next intBoucle

        ' Overrides the 100 px given to the "texte" type, so the single name column fills the
        ' grid.
        LargeurColGrid(0) = 344

        ' The first load applies the column formatting (True) and selects the first row (last
        ' True).
        RefreshGrid(True, False, False, True)

    End Sub

    ''' <summary>
    ''' Stores the new width of column 0 to 3 into global slots 49 to 52 and their text copies in
    ''' gTablFichier, so the width survives a restart.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged

        Select Case e.Column.Index
            Case 0
                g49LargColonneFournisseur0 = e.Column.Width
                gTablFichier(49) = g49LargColonneFournisseur0.ToString
            Case 1
                g50LargColonneFournisseur1 = e.Column.Width
                gTablFichier(50) = g50LargColonneFournisseur1.ToString
            Case 2
                g51LargColonneFournisseur2 = e.Column.Width
                gTablFichier(51) = g51LargColonneFournisseur2.ToString
            Case 3
                g52LargColonneFournisseur3 = e.Column.Width
                gTablFichier(52) = g52LargColonneFournisseur3.ToString
        End Select

        ' Rewrites the whole configuration file on every width change, including each step of a
        ' drag resize.
        Call WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    ''' <summary>
    ''' Forwards key handling to FormKeyDown with the search memory array; with no search fields
    ''' that array is empty.
    ''' </summary>
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        FormKeyDown(Me.Controls, 0, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' FormKeyUp returns True when the upper grid must be requeried. The refresh passes False
        ' for formatting, so the current column setup is kept.
        If FormKeyUp(Me.Controls, 0, sMemChampsRecherche) Then
            Call RefreshGrid(False)
        End If
    End Sub

    ''' <summary>
    ''' One text entry per search field, read by RetClauseWHERE when it builds the filter.
    ''' </summary>
    Public sTxt_Rech() As String

    ''' <summary>
    ''' Builds the SELECT for the configured grid fields and the key, then appends the WHERE clause
    ''' produced from the current search entries.
    ''' </summary>
    Function RetQueryGrid() As String
        RetQueryGrid = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)

        ' Voici le Where
        RetQueryGrid = RetQueryGrid & RetClauseWHERE()
    End Function

    ''' <summary>
    ''' Passes the search texts, starting offset 0, the search field names and the GROUP BY text,
    ''' which is empty here, to the shared WHERE builder.
    ''' </summary>
    Function RetClauseWHERE() As String
        RetClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, 0, sChampsRecherche, sClauseGroupBy)
    End Function
    ''' <summary>
    ''' Requeries the upper grid while keeping the user's sort. It optionally restyles the columns,
    ''' then selects a row and refreshes the sheet. The selection options run in order and each
    ''' clears the selection first, so the last applicable one wins. NoSeqAPointer takes precedence
    ''' over NoRowAPointer, which takes precedence over the first or last row flags.
    ''' </summary>
    Public Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                           Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
                           Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        ' The sort column and direction are read before DataSource is replaced, since rebinding
        ' discards them. sSensTri stays "" when the grid is unsorted.
        Dim sSensTri As String = ""
        Dim column As System.Windows.Forms.DataGridViewColumn = Me.DataGridView1.SortedColumn
        Dim so As System.Windows.Forms.SortOrder = Me.DataGridView1.SortOrder

        Select Case so
            Case System.Windows.Forms.SortOrder.Ascending
                sSensTri = "1"
            Case System.Windows.Forms.SortOrder.Descending
                sSensTri = "2"
        End Select

        Dim lNoSeqADemeurerPointe As Long
        lNoSeqADemeurerPointe = NoSeqEnCours

        ' FillDataGrid loads the rows of RetQueryGrid into a new table, which then replaces the
        ' old binding.
        Dim dt As New DataTable
        FillDataGrid(dt, RetQueryGrid)

        With Me.DataGridView1
            .DataSource = dt
            ' The saved column object belongs to the old binding, so the matching column of the
            ' new binding is looked up by name before sorting again.
            If Not (column Is Nothing) Then
                Dim i As Integer
                For i = 0 To Me.DataGridView1.ColumnCount - 1
                    If (Me.DataGridView1.Columns(i).Name = column.Name) Then
                        column = Me.DataGridView1.Columns(i)
                        Exit For
                    End If
                Next i
                If (sSensTri = "1") Then
                    Me.DataGridView1.Sort(column, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf (sSensTri = "2") Then
                    Me.DataGridView1.Sort(column, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If
        End With

        ' Styling is applied only when MiseEnFormeAAppliquer returns True for this grid and flag.
        ' Without it, headers, formats and widths keep their current values.
        If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then

            Dim intBoucle As Integer

            For intBoucle = 0 To NB_ChampsGrid - 1
                DataGridView1.Columns(intBoucle).HeaderText = sTitreChampsGrid(intBoucle)

                If sTypeChampsGrid(intBoucle) Like "argent*" Or sTypeChampsGrid(intBoucle) Like "nombre*" Then
                    If sTypeChampsGrid(intBoucle) Like "argent*" Then
                        ' Takes the 7th character of the type as the decimal count, right after
                        ' "argent" or "nombre". For example, "argent2" gives format "c2" and
                        ' "nombre0" gives "n0". A bare "argent" gives "c".
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(intBoucle), 7, 1)
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                    If sTypeChampsGrid(intBoucle) Like "nombre*" Then
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(intBoucle), 7, 1)
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                End If

                Select Case sTypeChampsGrid(intBoucle)
                    Case "date"
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Format = "d"
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case "heure"
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Format = "t"
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case "heure:ss"
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Format = "T"
                        DataGridView1.Columns(intBoucle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select

                DataGridView1.Columns(intBoucle).Width = CInt(LargeurColGrid(intBoucle))
            Next intBoucle

            ' Column 1 holds the record key read through Cells(1) elsewhere, so it stays bound but
            ' hidden.
            DataGridView1.Columns(1).Visible = False 'Style D'affichage d'une colonne invisible...
        End If

        DataGridView1.RefreshEdit()

        ' Reselects by the row indexes saved by RemplirTabl_sTablSelectedRows, not by key. A
        ' requery that reorders or removes rows can therefore land on other records or out of
        ' range.
        If bPointeSurEnregModifie = True Then

            Dim fBoucle As Integer

            DataGridView1.ClearSelection()

            For fBoucle = 0 To NB_SelectedRowsEnCours - 1
                Me.DataGridView1.Rows(sTablSelectedRows(0, fBoucle)).Selected = True
            Next fBoucle

        End If

        If bPointeSurDernierEnreg = True Then
            Me.DataGridView1.ClearSelection()
            If Me.DataGridView1.Rows.Count > 0 Then
                Me.DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            End If
        End If

        If bPointeSurPremierEnreg = True And Me.DataGridView1.Rows.Count > 0 Then
            Me.DataGridView1.ClearSelection()
            Me.DataGridView1.Rows(0).Selected = True
        End If

        ' Row 0 is never handled here, because only values above 0 act. Indexes beyond the end are
        ' clamped to the last row: a request for row 5 with 3 rows selects row 2.
        If NoRowAPointer > 0 And DataGridView1.RowCount > 0 Then
            Me.DataGridView1.ClearSelection()
            If NoRowAPointer <= DataGridView1.RowCount - 1 Then
                Me.DataGridView1.Rows(NoRowAPointer).Selected = True
            Else
                Me.DataGridView1.Rows(DataGridView1.RowCount - 1).Selected = True
            End If
        End If

        ' Looks up the row whose hidden key in column 1 equals NoSeqAPointer, and selects only the
        ' first match.
        If NoSeqAPointer > 0 And DataGridView1.RowCount > 0 Then
            Me.DataGridView1.ClearSelection()
            Dim intBoucle As Integer
            For intBoucle = 0 To Me.DataGridView1.Rows.Count - 1
                If CInt(Me.DataGridView1.Rows(intBoucle).Cells(1).Value) = NoSeqAPointer Then
                    Me.DataGridView1.Rows(intBoucle).Selected = True
                    Exit For
                End If
            Next intBoucle
        End If


        ' Faire remonter la ligne sélectionnée en haut du datagrid...
        Try
            ' Scrolls the selected row to the top. With no selected row, SelectedRows(0) throws
            ' and the exception is ignored, so the view stays where it is.
            Me.DataGridView1.FirstDisplayedScrollingRowIndex = Me.DataGridView1.SelectedRows(0).Index
        Catch myerror As Exception
        End Try

        ' Always ends by refreshing the sheet, which in turn reloads the item grid for the new
        ' selection.
        RefreshFeuille()

    End Sub

    ''' <summary>
    ''' Reads the selected list record into the Lbl_Feuille labels and PictureBox controls. It sets
    ''' NoSeqEnCours and the record counter, enables or disables the edit and delete buttons, and
    ''' finally reloads the item grid for that list.
    ''' </summary>
    Public Sub RefreshFeuille()
        Dim Controls_Label_Feuilles As New List(Of Label)
        Dim Controls_PictureBoxes As New List(Of PictureBox)
        Dim Control As Control
        ' Only top-level controls are scanned, so sheet labels inside containers are not found.
        For Each Control In Me.Controls
            If TypeOf Control Is Label And Control.Name Like "Lbl_Feuille*" Then
                Controls_Label_Feuilles.Add(DirectCast(Control, Label))
            ElseIf TypeOf Control Is PictureBox And Control.Name Like "PictureBox*" Then
                Controls_PictureBoxes.Add(DirectCast(Control, PictureBox))
            End If
        Next Control

        Dim intColonne As Integer
        Dim intCelulle As Integer

        intColonne = 0
        intCelulle = 0

        ' Uses the hidden key of the first selected row to read that record with the sheet fields.
        If Me.DataGridView1.SelectedRows.Count > 0 Then
            LectureFBReader(FBReader, RetQuerySelonNoSeq(CLng(DataGridView1.SelectedRows(0).Cells(1).Value), 0, sChampsFeuille, sTable, sChampsRef), Nothing)

            ' The result of Read is not checked, so the GetValue calls below assume the key query
            ' returned a row.
            FBReader.Read()

            Dim IntBoucle As Integer
            For IntBoucle = 0 To NB_ChampsFeuille - 1
                If sTypeChampsFeuille(IntBoucle) Like "argent*" Or sTypeChampsFeuille(IntBoucle) Like "nombre*" Or sTypeChampsFeuille(IntBoucle) = "texte" Or sTypeChampsFeuille(IntBoucle) = "date" Or _
                    sTypeChampsFeuille(IntBoucle) = "heure" Or sTypeChampsFeuille(IntBoucle) Like "option*" Or sTypeChampsFeuille(IntBoucle) = "heure:ss" Or _
                    sTypeChampsFeuille(IntBoucle) = "date/heure" Or sTypeChampsFeuille(IntBoucle) = "date/heure:ss" Or sTypeChampsFeuille(IntBoucle) = "chemin_image" Or sTypeChampsFeuille(IntBoucle) = "bool" Then
                    For Each Control_Label_Feuille As Label In Controls_Label_Feuilles
                        ' "Lbl_Feuille" is 11 characters, so characters 12 and 13 hold the field
                        ' index. "Lbl_Feuille3" gives "3" and "Lbl_Feuille12" gives "12", which
                        ' keeps field 1 from matching label 12.
                        If Mid(Control_Label_Feuille.Name, 12, 2) = IntBoucle.ToString Then
                            Select Case sTypeChampsFeuille(IntBoucle)
                                Case "texte"
                                    Control_Label_Feuille.Text = FBReader.GetValue(IntBoucle).ToString
                                Case "date"
                                    Control_Label_Feuille.Text = Format(FBReader.GetDateTime(IntBoucle), "d")
                                Case "heure"
                                    Control_Label_Feuille.Text = Format(FBReader.GetDateTime(IntBoucle), "t")
                                Case "heure:ss"
                                    Control_Label_Feuille.Text = Format(FBReader.GetDateTime(IntBoucle), "T")
                                Case "chemin_image"
                                    Control_Label_Feuille.Text = FBReader.GetValue(IntBoucle).ToString
                                Case "bool"
                                    ' A bool field toggles the label's visibility instead of its
                                    ' text. Values other than 0 or 1 leave it unchanged.
                                    If CType(FBReader.GetValue(IntBoucle), Integer) = 1 Then
                                        Control_Label_Feuille.Visible = True
                                    ElseIf CType(FBReader.GetValue(IntBoucle), Integer) = 0 Then
                                        Control_Label_Feuille.Visible = False
                                    End If
                            End Select

                            If sTypeChampsFeuille(IntBoucle) Like "argent*" Or sTypeChampsFeuille(IntBoucle) Like "nombre*" Then

                                If sTypeChampsFeuille(IntBoucle) Like "argent*" Then
                                    ' Same decimal rule as the grid: "argent2" formats with "c2",
                                    ' and the text is right-aligned.
                                    Control_Label_Feuille.Text = Format(FBReader.GetValue(IntBoucle), "c" & Mid(sTypeChampsFeuille(IntBoucle), 7, 1))
                                End If

                                If sTypeChampsFeuille(IntBoucle) Like "nombre*" Then
                                    Control_Label_Feuille.Text = Format(FBReader.GetValue(IntBoucle), "n" & Mid(sTypeChampsFeuille(IntBoucle), 7, 1))
                                End If

                                Control_Label_Feuille.TextAlign = ContentAlignment.MiddleRight

                            End If

                            ' For option fields, the label shows the caption of the radio button
                            ' entry whose field index and stored value match. Column 2 of
                            ' sListeRadioButtons holds that caption.
                            If sTypeChampsFeuille(IntBoucle) Like "option*" Then
                                Dim intBoucleYY As Integer
                                For intBoucleYY = 0 To NB_TotalRadioButtonsFeuille - 1
                                    If sListeRadioButtons(intBoucleYY, 0) = IntBoucle.ToString And sListeRadioButtons(intBoucleYY, 1) = FBReader.GetValue(IntBoucle).ToString Then
                                        Control_Label_Feuille.Text = sListeRadioButtons(intBoucleYY, 2)
                                    End If
                                Next intBoucleYY
                            End If
                            Exit For
                        End If
                    Next Control_Label_Feuille
                End If

                ' The type is compared with a translated string, so image fields depend on
                ' ml_string 160 matching the type text. "PictureBox" is 10 characters, so the
                ' index starts at the 11th.
                If sTypeChampsFeuille(IntBoucle) = MLString.ml_string(160, "image") Then
                    For Each Control_PictureBox As PictureBox In Controls_PictureBoxes
                        If Mid(Control_PictureBox.Name, 11, 2) = IntBoucle.ToString Then
                            Try
                                ' An unreadable path or file clears the picture instead of raising
                                ' an error.
                                Control_PictureBox.Image = Image.FromFile(FBReader.GetString(IntBoucle))
                            Catch
                                Control_PictureBox.Image = Nothing
                            End Try
                        End If
                    Next Control_PictureBox
                End If

            Next IntBoucle

            ' The first column of the read record becomes the current list key, which gates
            ' editing and deletion and filters the item grid.
            NoSeqEnCours = CInt(FBReader.GetValue(0))
            ' Shows the 1-based position of the selected row against the row count, for example
            ' "Enreg. 3 de 10".
            Me.Label.Text = MLString.ml_string(161, "Enreg. ") & Me.DataGridView1.SelectedRows(0).Index + 1 & MLString.ml_string(162, " de ") & Me.DataGridView1.Rows.Count.ToString

        Else

            ' With no selection, each sheet label is blanked except bool labels, whose meaning is
            ' carried by their visibility.
            For IntBoucle As Integer = 0 To NB_ChampsFeuille - 1
                For Each Control In Me.Controls
                    If Control.Name = "Lbl_Feuille" & IntBoucle.ToString And Not (sTypeChampsFeuille(IntBoucle) = "bool") Then
                        Control.Text = ""
                        Exit For
                    End If
                Next Control
            Next IntBoucle

            NoSeqEnCours = 0
            Me.Label.Text = MLString.ml_string(163, "Aucun")
        End If

        ' A key of 0 means no list is selected, so editing and deleting are disabled.
        ' ModifierEnreg checks this Enabled state before it opens the editor.
        If NoSeqEnCours = 0 Then
            Me.btnSupprimer.Enabled = False
            Me.btnModifier.Enabled = False
        Else
            Me.btnSupprimer.Enabled = True
            Me.btnModifier.Enabled = True
        End If

        ' Reloads the items of the current list and selects the first one, then syncs the item key
        ' and its delete button.
        RefreshDatagridEntretien(NoSeqEnCours, False, False, False, True)
        RefreshNoSeqEntretien()

    End Sub

    ''' <summary>
    ''' Keeps one item selected when items exist, and derives NoSeqEnCoursEntretien from the hidden
    ''' dstNoSeq in column 2. The item delete button (Button1) is enabled only for a nonzero key.
    ''' </summary>
    Public Sub RefreshNoSeqEntretien()

        ' The first row is selected only when rows exist and none is selected yet, so a selection
        ' placed by RefreshDatagridEntretien is kept.
        If Me.dgvEntretien.Rows.Count > 0 And Me.dgvEntretien.SelectedRows.Count = 0 Then
            Me.dgvEntretien.Rows(0).Selected = True
        End If

        If Me.dgvEntretien.SelectedRows.Count > 0 Then

            NoSeqEnCoursEntretien = CInt(Me.dgvEntretien.SelectedRows(0).Cells(2).Value)

        Else

            NoSeqEnCoursEntretien = 0

        End If

        If NoSeqEnCoursEntretien = 0 Then
            Me.Button1.Enabled = False
        Else
            Me.Button1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Loads the items of the list whose key is passed, while preserving the item grid's sort. It
    ''' optionally styles the columns and selects a row. The key is appended as a number after the
    ''' WHERE on DSTNOSERVICETEMPLATE.
    ''' </summary>
    Public Sub RefreshDatagridEntretien(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False)

        Dim sSensTri As String = ""
        Dim column As System.Windows.Forms.DataGridViewColumn = Me.dgvEntretien.SortedColumn
        Dim so As System.Windows.Forms.SortOrder = Me.dgvEntretien.SortOrder

        Select Case so
            Case System.Windows.Forms.SortOrder.Ascending
                sSensTri = "1"
            Case System.Windows.Forms.SortOrder.Descending
                sSensTri = "2"
        End Select

        Dim dt As New DataTable
        ' The translated query returns description, a frequency text and dstNoSeq. If
        ' lsFreqRappelActif is 0, the text is 'Lorsque nécessaire'. Otherwise lsFreqType 1 to 4
        ' picks days, weeks, months or years, and the odometer limit is appended. For example,
        ' type 3 with lsFreqNB 6 and lsFreqOdo 10000 gives "6 mois ou 10000 (unité d'odomètre)".
        FillDataGrid(dt, MLString.ml_string(2443, "SELECT lsDescr, (CASE WHEN lsFreqRappelActif = 0 THEN 'Lorsque nécessaire' WHEN lsFreqRappelActif = 1 THEN (CASE WHEN lsFreqType = 1 THEN lsFreqNB || ' jours' WHEN lsFreqType = 2 THEN lsFreqNB || ' semaines' WHEN lsFreqType = 3 THEN lsFreqNB || ' mois' WHEN lsFreqType = 4 THEN lsFreqNB || ' ans' end) || ' ou ' || lsFreqOdo || ' (unité d''odomètre)' END) AS TimeFrequency, dstNoSeq FROM DetailServicesTemplates JOIN ListeServices ON lsNoSeq = dstNoListesServices WHERE DSTNOSERVICETEMPLATE = ") & NoVehicule.ToString)

        Dim i As Integer

        With Me.dgvEntretien
            .DataSource = dt
            If Not (column Is Nothing) Then
                For i = 0 To Me.dgvEntretien.ColumnCount - 1
                    If (Me.dgvEntretien.Columns(i).Name = column.Name) Then
                        column = Me.dgvEntretien.Columns(i)
                        Exit For
                    End If
                Next i
                If (sSensTri = "1") Then
                    Me.dgvEntretien.Sort(column, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf (sSensTri = "2") Then
                    Me.dgvEntretien.Sort(column, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

        End With

        ' The default for bMiseEnFormeVisuelle is False, so callers that omit it pass False to
        ' MiseEnFormeAAppliquer.
        If MiseEnFormeAAppliquer(dgvEntretien, bMiseEnFormeVisuelle) Then

            With Me.dgvEntretien
                .Columns(0).HeaderText = MLString.ml_string(1880, "Entretien")
                .Columns(1).HeaderText = MLString.ml_string(1879, "Fréquence")

                .Columns(0).Tag = "svDescrService"
                .Columns(1).Tag = "TimeFrequency"

                .Columns(0).Width = 324
                .Columns(1).Width = 186

                ' dstNoSeq stays bound in column 2 for RefreshNoSeqEntretien and the item
                ' snapshot, but is hidden from view.
                .Columns(2).Visible = False
            End With

        End If

        Me.dgvEntretien.RefreshEdit()

        ' Restores the selection from the row indexes saved by
        ' RemplirTabl_sTablSelectedRowsEntretien.
        If bPointeSurEnregModifie = True Then

            Me.dgvEntretien.ClearSelection()

            For i = 0 To NB_SelectedRowsEnCoursEntretien - 1
                Me.dgvEntretien.Rows(sTablSelectedRowsEntretien(0, i)).Selected = True
            Next i

        End If

        If bPointeSurDernierEnreg = True Then
            Me.dgvEntretien.ClearSelection()
            If Me.dgvEntretien.Rows.Count > 0 Then
                Me.dgvEntretien.Rows(Me.dgvEntretien.Rows.Count - 1).Selected = True
            End If
        End If

        If bPointeSurPremierEnreg = True And Me.dgvEntretien.Rows.Count > 0 Then
            Me.dgvEntretien.ClearSelection()
            Me.dgvEntretien.Rows(0).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the upper selection snapshot in two passes: the first counts selected rows so the
    ''' array can be sized, and the second stores each row index with the key from column 1.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRows()

        ' Déterminer les nb_rows sélectionnés
        NB_SelectedRowsEnCours = 0

        Dim intBoucle As Integer

        For intBoucle = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(intBoucle).Selected = True Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
            End If
        Next intBoucle
        ' With nothing selected, the second bound is -1, so the array has no columns and the
        ' delete and reselect loops do nothing.
        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)


        Dim intColonneTablSelectedRow As Integer
        intColonneTablSelectedRow = 0

        ' Rows are stored in grid order, not in the order the user selected them.
        For intBoucle = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(intBoucle).Selected = True Then
                sTablSelectedRows(0, intColonneTablSelectedRow) = intBoucle
                sTablSelectedRows(1, intColonneTablSelectedRow) = CInt(DataGridView1.Rows(intBoucle).Cells(1).Value)
                intColonneTablSelectedRow = intColonneTablSelectedRow + 1
            End If
        Next intBoucle

    End Sub

    ''' <summary>
    ''' Same two-pass snapshot as for the upper grid, taking the item key from column 2 of
    ''' dgvEntretien.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsEntretien()

        ' Déterminer les nb_rows sélectionnés
        NB_SelectedRowsEnCoursEntretien = 0

        Dim intBoucle As Integer

        For intBoucle = 0 To Me.dgvEntretien.RowCount - 1
            If Me.dgvEntretien.Rows(intBoucle).Selected = True Then
                NB_SelectedRowsEnCoursEntretien = NB_SelectedRowsEnCoursEntretien + 1
            End If
        Next intBoucle
        ' Zero selected items give an empty second dimension, so later loops over the snapshot do
        ' not run.
        ReDim sTablSelectedRowsEntretien(1, NB_SelectedRowsEnCoursEntretien - 1)


        Dim intColonneTablSelectedRow As Integer
        intColonneTablSelectedRow = 0

        For intBoucle = 0 To Me.dgvEntretien.RowCount - 1
            If Me.dgvEntretien.Rows(intBoucle).Selected = True Then
                sTablSelectedRowsEntretien(0, intColonneTablSelectedRow) = intBoucle
                sTablSelectedRowsEntretien(1, intColonneTablSelectedRow) = CInt(Me.dgvEntretien.Rows(intBoucle).Cells(2).Value)
                intColonneTablSelectedRow = intColonneTablSelectedRow + 1
            End If
        Next intBoucle

    End Sub

    ''' <summary>
    ''' Stores the field name of the double-clicked column in a global before opening the editor, so
    ''' the editor can tell which column was clicked.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        gChampsAModifier = sChampsGrid(e.ColumnIndex)
        ModifierEnreg()
    End Sub

    ''' <summary>
    ''' Mouse and key releases on the upper grid both reload the sheet and the item grid, keeping
    ''' them in step with the selected row.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        RefreshFeuille()
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Reader shared by RefreshFeuille, filled by LectureFBReader with the selected record.
    ''' </summary>
    Dim FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand

    Public Sub btnModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifier.Click
        ModifierEnreg()
    End Sub

    Public Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
        AjouterEnreg()
    End Sub

    ''' <summary>
    ''' Opens the editor in add mode: key 0 and gAjout tell Frm_ListesEntretiensAjoutModif to create
    ''' a record. ShowDialog blocks until the editor closes.
    ''' </summary>
    Public Sub AjouterEnreg()
        If bAsFenetreSelection = True Then Exit Sub

        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        Frm_ListesEntretiensAjoutModif.ShowDialog()
    End Sub

    ''' <summary>
    ''' Guards run in order: no current record (button disabled), an access level that forbids
    ''' editing, then picker mode. Only after these checks is the selection saved and the editor
    ''' opened.
    ''' </summary>
    Public Sub ModifierEnreg()

        If btnModifier.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If bAsFenetreSelection = True Then Exit Sub

        ' The selection is saved before the dialog, so a later RefreshGrid with
        ' bPointeSurEnregModifie can reselect the same rows.
        Call RemplirTabl_sTablSelectedRows()

        gNoSeqEnCours = NoSeqEnCours
        gActionEnCours = gModif

        If gNoSeqEnCours > 0 Then

            ' L'ouverture se fait sur un enregistrement non nul
            Frm_ListesEntretiensAjoutModif.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Deletes every selected list and all of its item rows, after a confirmation. It then
    ''' requeries the grid near the previously selected position.
    ''' </summary>
    Private Sub btnSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click

        If bAsFenetreSelection = True Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        Call RemplirTabl_sTablSelectedRows()

        Dim intBoucle As Integer


        ' Confirmation is asked only when rows are selected. The result is compared as text, and
        ' either No or Cancel aborts.
        If NB_SelectedRowsEnCours > 0 Then
            Select Case MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo).ToString
                Case MsgBoxResult.No.ToString, MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If

        ' Each list is deleted by key from its own table, then its items are deleted from
        ' DetailServicesTemplates by template key, so no orphan items remain.
        For intBoucle = 0 To NB_SelectedRowsEnCours - 1
            'Voici la suppression à proprement parler.
            ExecuteQuery("DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & sTablSelectedRows(1, intBoucle))
            ExecuteQuery("DELETE FROM DetailServicesTemplates WHERE dstNoServiceTemplate = " & sTablSelectedRows(1, intBoucle))
        Next intBoucle

        ' The grid still shows the deleted rows here, so the old selection index is passed.
        ' RefreshGrid clamps it to the new last row when the grid shrank.
        If DataGridView1.RowCount > 1 Then
            RefreshGrid(False, False, False, False, DataGridView1.SelectedRows(0).Index)
        Else
            RefreshGrid(False, False, False, False, 0)
        End If
    End Sub

    Private Sub ml_UpdateControls()
    End Sub

    ''' <summary>
    ''' Subscribes to language changes after the designer controls exist. The handler is removed in
    ''' Disposed, so the event no longer calls into a closed form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private Sub Frm_ListesEntretiens_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub


    ''' <summary>
    ''' Close hides the form, and Dispose then releases it, which also triggers the Disposed handler
    ''' that detaches from the language event.
    ''' </summary>
    Private Sub btnQuitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens Frm_Entretiens as a picker to change the items of the current list. It refuses to open
    ''' when no list is selected, and reloads the item grid once the picker closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New Frm_Entretiens

        If NoSeqEnCours = 0 Then
            Select Case MsgBox(MLString.ml_string(2293, "Vous devez sélectionner une liste d'entretiens!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString
                Case Else

            End Select
            Exit Sub
        End If

        ' These globals are read by Frm_Entretiens to adjust its behaviour;
        ' bProvFrm_ListesEntretiens tells it that it was opened from this form.
        gNoEntretienSelEnCours = 9999999

        'Permet d'ajuster l'apparence de la fenêtre Frm_Entretion...
        bProvFrm_ListesEntretiens = True

        ' Picker mode is set on the new instance before ShowDialog, which blocks until the user
        ' closes it. The flag is then cleared again.
        frm.bAsFenetreSelection = True
        frm.ShowDialog()
        frm.bAsFenetreSelection = False

        'Préjuger car l'entretien changé, peut (ou non) être décoché de la liste.
        bProvFrm_ListesEntretiens = False

        ' The item grid is reloaded unconditionally, since the picker may have added or removed
        ' items of this list.
        RefreshDatagridEntretien(NoSeqEnCours)
        RefreshNoSeqEntretien()

    End Sub

    ''' <summary>
    ''' Deletes the selected items of the current list by dstNoSeq, under the same picker and
    ''' access-level guards as list deletion.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If bAsFenetreSelection = True Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        Call RemplirTabl_sTablSelectedRowsEntretien()

        Dim iBoucle As Integer


        If NB_SelectedRowsEnCoursEntretien > 0 Then
            Select Case MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo).ToString
                Case MsgBoxResult.No.ToString, MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If

        ' Only DetailServicesTemplates rows are removed; the list itself and the ListeServices
        ' entries stay untouched.
        For iBoucle = 0 To NB_SelectedRowsEnCoursEntretien - 1

            ExecuteQuery("DELETE FROM DetailServicesTemplates WHERE dstNoSeq = " & sTablSelectedRowsEntretien(1, iBoucle))

        Next iBoucle

        ' When more than one row was shown, the last remaining item is selected after reloading;
        ' otherwise no selection option is passed. RefreshNoSeqEntretien then selects the first
        ' row if needed and updates the item key.
        If Me.dgvEntretien.RowCount > 1 Then
            RefreshDatagridEntretien(NoSeqEnCours, False, True, False)
        Else
            RefreshDatagridEntretien(NoSeqEnCours)
        End If
        RefreshNoSeqEntretien()
    End Sub
End Class
