' Lets the user pick one user, or several, from a grid listing users joined with their access
' level, with search fields that narrow the list. Form1_Load sizes and fills the parallel column
' and search arrays, then calls RefreshGrid. RefreshGrid builds the query from the grid fields and
' a WHERE clause taken from the search fields, binds it, restores the previous sort and selection,
' and then calls RefreshFeuille. RefreshFeuille reads the selected row's record to set
' NoSeqEnCours and the record counter, and it runs again after each mouse-up or key-up in the
' grid. OK writes the chosen key or keys into the shared globals gNoUsagerSelEnCours or
' gsNoUsagerMultiSelEnCours and closes the form.
Imports System.Data.OleDb
Imports System.Windows
Imports DevExpress.XtraPrinting
Imports System.ComponentModel

Public Class Frm_SelUsager
    'Formulaire permettant de sélectionner un usager à partir d'un FrmLst_Gabarit

    Public bAllowMultiSelect As Boolean
    ''' <summary>
    ''' Count of visible grid columns, and also the index of the extra hidden column after them,
    ''' which holds the record number (NoSeq) read through Cells(NB_ChampsGrid).
    ''' </summary>
    Const NB_ChampsGrid As Integer = 4
    ''' <summary>
    ''' These parallel arrays are indexed 0 to NB_ChampsGrid - 1 and are sized in Form1_Load, so
    ''' RefreshGrid must not run before the load.
    ''' </summary>
    Dim sChampsGrid() As String
    Dim sTitreChampsGrid() As String
    Dim sChampsTriGrid() As String
    ''' <summary>
    ''' Width in pixels per column, kept as Double and converted with CInt when applied.
    ''' </summary>
    Dim LargeurColGrid() As Double
    ''' <summary>
    ''' The type string drives both width and display format: "texte", "date", "heure", "heure:ss",
    ''' "chemin_image", or "argent"/"nombre" followed by one digit for the number of decimals.
    ''' </summary>
    Dim sTypeChampsGrid() As String
    'N.B. Pour tous les objets dans la grille :  nom par défaut = progiciel + "data" + nom du champ dans la table.  Exemples :  "PlaceauForumdatapl_IDPlace",  "PictureBoxplst_Image"


    'Onglets dynamiques
    Public Const NB_ChampsFeuille As Integer = 0

    ''' <summary>
    ''' NB_ChampsFeuille is 0, so these arrays are empty after the load and the field loop in
    ''' RefreshFeuille never runs for this form.
    ''' </summary>
    Public sChampsFeuille() As String
    Public sTitreChampsFeuille() As String
    Public sTypeChampsFeuille() As String


    'Fenêtre de recherche
    Public Const NB_ChampsRecherche As Integer = 4
    ''' <summary>
    ''' Search field expressions, one per search slot, wrapped in UPPER(...) during the load before
    ''' they are handed to the WHERE builder.
    ''' </summary>
    Dim sChampsRecherche() As String
    Dim sTitreChampsRecherche() As String
    Dim sTypeChampsRecherche() As String
    ''' <summary>
    ''' Passed with the search count to FormKeyDown and FormKeyUp on every key event of the form.
    ''' </summary>
    Dim sMemChampsRecherche() As String

    'Groupe options dans la feuille
    Public Const NB_GroupeOptions As Integer = 0
    ''' <summary>
    ''' Not assigned in this form, so it keeps its default of 0 and the option loop in
    ''' RefreshFeuille does nothing.
    ''' </summary>
    Dim NB_TotalRadioButtonsFeuille As Integer
    ''' <summary>
    ''' Columns as read by RefreshFeuille: (n,0) field index as text, (n,1) stored value as text,
    ''' (n,2) text shown in the label when both match.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String 'ex.: sListeGroupeOptions(0,0) = "lst_Groupe1", sListeGroupeOptions(0,1) = "0"

    'Propriétés usuelles
    Public sTable As String = "Usagers JOIN NiveauxAcces ON usNiveauAcces = naNoSeq"
    Public sTableSeule As String = "Usagers"
    ''' <summary>
    ''' Key field name passed to every query builder, both for the grid and for the single-record
    ''' read.
    ''' </summary>
    Public sChampsRef As String = "usNoSeq"
    ''' <summary>
    ''' Empty here; passed as the last argument of the WHERE builder.
    ''' </summary>
    Public sClauseGroupBy As String = ""

    ''' <summary>
    ''' Filled by RemplirTabl_sTablSelectedRows: row 0 of the table holds grid row indexes and row 1
    ''' holds the matching NoSeq values; RefreshGrid reads row 0 when bPointeSurEnregModifie is
    ''' True.
    ''' </summary>
    Dim NB_SelectedRowsEnCours As Integer
    Dim sTablSelectedRows(,) As Integer

    ''' <summary>
    ''' Set by RefreshFeuille from the selected record, and 0 when nothing is selected; OK refuses
    ''' to close while it is not above 0.
    ''' </summary>
    Public NoSeqEnCours As Integer
    Public ActionEnCours As Integer 'Pas utile pour ce formulaire.
    Dim FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand

    ''' <summary>
    ''' One entry per search field, sized in the load and passed to RetClauseWHERESelonRech on each
    ''' query build.
    ''' </summary>
    Public sTxt_Rech() As String


    ''' <summary>
    ''' Order matters: every array is ReDim'd first, then filled, and only then is RefreshGrid
    ''' called, because RefreshGrid and the key handlers index into these arrays. The final call
    ''' applies visual formatting and selects the first row.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Remplir le grid avec les données
        ReDim sChampsGrid(NB_ChampsGrid - 1)
        ReDim sTitreChampsGrid(NB_ChampsGrid - 1)
        ReDim sChampsTriGrid(NB_ChampsGrid - 1)
        ReDim sTypeChampsGrid(NB_ChampsGrid - 1)
        ReDim LargeurColGrid(NB_ChampsGrid - 1)

        'Redim pour les onglets à ajouter dynamiquement au FrmLst
        ReDim sChampsFeuille(NB_ChampsFeuille - 1)
        ReDim sTitreChampsFeuille(NB_ChampsFeuille - 1)
        ReDim sTypeChampsFeuille(NB_ChampsFeuille - 1)

        'Fenêtre de recherche
        ReDim sChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTxt_Rech(NB_ChampsRecherche - 1)


        sChampsGrid(0) = "usPrenom"
        sChampsGrid(1) = "usNom"
        sChampsGrid(2) = "usUsername"
        sChampsGrid(3) = "naDescription"

        sTitreChampsGrid(0) = ml_string(296, "Prénom")
        sTitreChampsGrid(1) = ml_string(1001, "Nom")
        sTitreChampsGrid(2) = ml_string(297, "Nom d'usager")
        sTitreChampsGrid(3) = ml_string(298, "Niveau d'accès")

        sTypeChampsGrid(0) = "texte"
        sTypeChampsGrid(1) = "texte"
        sTypeChampsGrid(2) = "texte"
        sTypeChampsGrid(3) = "texte"


        ' Width is chosen from the type; a type matching none of these keeps width 0. Example:
        ' "texte" gives 119.
        For i As Integer = 0 To NB_ChampsGrid - 1
            If sTypeChampsGrid(i) = "texte" Then
                LargeurColGrid(i) = 119
            End If
            If sTypeChampsGrid(i) = "date" Then
                LargeurColGrid(i) = 80
            End If
            If sTypeChampsGrid(i) = "heure" Then
                LargeurColGrid(i) = 45
            End If
            If sTypeChampsGrid(i) = "heure:ss" Then
                LargeurColGrid(i) = 60
            End If
            ' Like "argent*" matches variants with a decimals digit, such as "argent2".
            If sTypeChampsGrid(i) Like "argent*" Then
                LargeurColGrid(i) = 80
            End If
            If sTypeChampsGrid(i) Like "nombre*" Then
                LargeurColGrid(i) = 80
            End If
            If sTypeChampsGrid(i) = "chemin_image" Then
                LargeurColGrid(i) = 200
            End If
        Next

        ' Runs after the loop so it overrides the 119 that "texte" gave column 3.
        LargeurColGrid(3) = 118 'Niveau d'accès

        'Fenêtre de recherche
        'Préciser les champs à afficher dans la fentêtre de recherche.

        sChampsRecherche(0) = "usPrenom"
        sChampsRecherche(1) = "usNom"
        sChampsRecherche(2) = "usUsername"
        sChampsRecherche(3) = "naDescription"

        ' Example: "usNom" becomes "UPPER(usNom)"; the display titles and grid fields are left
        ' unwrapped.
        For i As Integer = 0 To NB_ChampsRecherche - 1
            sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
        Next

        sTypeChampsRecherche(0) = "texte"
        sTypeChampsRecherche(1) = "texte"
        sTypeChampsRecherche(2) = "texte"
        sTypeChampsRecherche(3) = "texte"

        'Remplir le grid avec les données
        RefreshGrid(True, False, False, True)

    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Every form key press is forwarded with the whole control collection and the search
        ' memory array.
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' The grid is reloaded only when FormKeyUp returns True; other key releases leave the
        ' current list as it is.
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) = True Then
            RefreshGrid()
        End If

    End Sub

    Function RetQueryGrid() As String

        ' The result is the select text from RetQueryGridSelonRech, with RetClauseWHERE's text
        ' appended directly after it.
        RetQueryGrid = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)
        RetQueryGrid = RetQueryGrid & RetClauseWHERE()

    End Function

    Function RetClauseWHERE() As String

        ' Called on each query build, ahead of the clause built from sTxt_Rech, with the form and
        ' GroupBox1 as arguments.
        RetTexteRech(Me, True, Me.GroupBox1)
        RetClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

    End Function

    ''' <summary>
    ''' Later positioning options override earlier ones, since each one clears the selection before
    ''' selecting. NoRowAPointer and NoSeqAPointer count as unset at 0, so row 0 can only be reached
    ''' through bPointeSurPremierEnreg.
    ''' </summary>
    Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        'NoRowAPointer...Optionnel.  
        '   Si défini (ainsi que NoSeqAPointer, le curseur est amené sur la ligne fournie, sinon, 
        '   prend la ligne la plus proche qui a un no inférieur à ce no
        'NoSeqAPointer...Optionnel.  Si défini, le curseur est amené sur le noSeq fourni

        'Remplir le grid avec les données

        Dim sTriTexte As String = ""
        Dim ColTrieAvant As DataGridViewColumn
        Dim sNameColTrieAvant As String
        Dim i As Integer
        Dim datasort As SortOrder
        Dim NoSeqAAllerPointer As Long

        ' The sort column and direction are captured before DataSource is replaced, because the
        ' rebinding produces new column objects.
        ColTrieAvant = DataGridView1.SortedColumn
        datasort = DataGridView1.SortOrder

        ' sTriTexte is "1" for ascending, "2" for descending, or stays "" when the grid was
        ' unsorted, in which case no re-sort is done.
        If datasort = SortOrder.Ascending Then
            sTriTexte = "1"
        ElseIf datasort = SortOrder.Descending Then
            sTriTexte = "2"
        End If

        NoSeqAAllerPointer = NoSeqEnCours
        Dim dtGrid As New DataTable
        FillDataGrid(dtGrid, RetQueryGrid)

        With DataGridView1

            .DataSource = dtGrid

            ' The old column object does not belong to the new binding, so the new column with the
            ' same Name is looked up and used for the sort.
            If Not ColTrieAvant Is Nothing Then

                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = ColTrieAvant.Name Then
                        ColTrieAvant = .Columns(i)
                        Exit For
                    End If
                Next

                If sTriTexte = "1" Then
                    .Sort(ColTrieAvant, ComponentModel.ListSortDirection.Ascending)
                ElseIf sTriTexte = "2" Then
                    .Sort(ColTrieAvant, ComponentModel.ListSortDirection.Descending)
                End If
            End If


            ' Headers, formats and widths are applied only when MiseEnFormeAAppliquer returns
            ' True; bMiseEnFormeVisuelle is passed to it.
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                For i = 0 To NB_ChampsGrid - 1

                    .Columns(i).HeaderText = sTitreChampsGrid(i)

                    If sTypeChampsGrid(i) Like "argent*" Or sTypeChampsGrid(i) Like "nombre*" Then
                        If sTypeChampsGrid(i) Like "argent*" Then
                            ' Mid takes the 7th character, the one after "argent" or "nombre".
                            ' Example: "argent2" gives "c2", currency with 2 decimals; "nombre0"
                            ' gives "n0". Without a digit, Mid returns "" and the format is plain
                            ' "c" or "n".
                            .Columns(i).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                        If sTypeChampsGrid(i) Like "nombre*" Then
                            .Columns(i).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    End If

                    ' Standard .NET format strings: "d" is short date, "t" short time, "T" long
                    ' time with seconds.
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
                    .Columns(i).Width = CInt(LargeurColGrid(i))

                Next

                ' The result set must have at least NB_ChampsGrid + 1 columns; the column right
                ' after the visible ones carries the NoSeq and is hidden.
                .Columns(NB_ChampsGrid).Visible = False


            End If

            .RefreshEdit()

            ' Restores the selection by the row positions saved earlier, not by NoSeq values, so
            ' it depends on RemplirTabl_sTablSelectedRows having been called before the refresh.
            If bPointeSurEnregModifie = True Then

                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCours - 1
                    .Rows(sTablSelectedRows(0, i)).Selected = True
                Next

            End If

            If bPointeSurDernierEnreg = True Then
                ' Clear any selections on the datagrid
                .ClearSelection()

                ' Select the last row
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If


            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                ' Clear any selections on the datagrid
                .ClearSelection()

                ' Select the first row
                .Rows(0).Selected = True
            End If

            ' Example: NoRowAPointer = 10 with 5 rows selects the last row, index 4.
            If NoRowAPointer > 0 And .RowCount > 0 Then

                ' Clear any selections on the datagrid
                .ClearSelection()

                If NoRowAPointer <= .RowCount - 1 Then
                    ' Select the NoRowAPointer row
                    .Rows(NoRowAPointer).Selected = True
                Else
                    ' Select the last row
                    .Rows(.RowCount - 1).Selected = True
                End If

            End If


            ' Compares the hidden NoSeq cell with the requested value; if no row matches, the
            ' selection stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then

                ' Clear any selections on the datagrid
                .ClearSelection()

                'Boucler pour sélectionner le noSeq actif ...
                For i = 0 To .Rows.Count - 1

                    If CInt(.Rows(i).Cells(NB_ChampsGrid).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If

                Next

            End If

            ' With no selected row, SelectedRows.Item(0) throws; the exception is swallowed and
            ' the scroll position stays as it is.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows.Item(0).Index
            Catch ex As Exception

            End Try

        End With

        ' Runs last so that NoSeqEnCours and the counter follow the selection just set.
        RefreshFeuille()

    End Sub

    ''' <summary>
    ''' Labels named Lbl_Feuille* are collected both on the form itself and inside TabPage* pages of
    ''' TabControl* controls; PictureBox* controls are collected only from the form's own controls.
    ''' </summary>
    Sub RefreshFeuille()

        'Dans FrmLst_Incident, RefreshFeuille affiche les stats de la 
        'ligne sélectionnée du Grid dans les labels de la TabeControl1

        Dim col_Label As New List(Of System.Windows.Forms.Label)
        Dim col_Ctrl As System.Windows.Forms.Control
        Dim col_CtrlDansTabControl As System.Windows.Forms.Control
        Dim col_CtrlSousTabPage As System.Windows.Forms.Control
        Dim col_Label_Cherche As System.Windows.Forms.Label
        Dim col_PictureBox_Cherche As System.Windows.Forms.PictureBox
        Dim col_PictureBox As New List(Of System.Windows.Forms.PictureBox)

        For Each col_Ctrl In Me.Controls
            If TypeOf (col_Ctrl) Is System.Windows.Forms.Label And col_Ctrl.Name Like "Lbl_Feuille*" Then
                col_Label.Add(CType(col_Ctrl, System.Windows.Forms.Label))
            ElseIf TypeOf (col_Ctrl) Is System.Windows.Forms.PictureBox And col_Ctrl.Name Like "PictureBox*" Then
                col_PictureBox.Add(CType(col_Ctrl, System.Windows.Forms.PictureBox))
            End If
        Next

        For Each col_CtrlDansTabControl In Me.Controls
            If col_CtrlDansTabControl.Name Like "TabControl*" Then
                For Each col_CtrlSousTabPage In col_CtrlDansTabControl.Controls
                    If col_CtrlSousTabPage.Name Like "TabPage*" Then
                        For Each col_Ctrl In col_CtrlSousTabPage.Controls
                            If TypeOf (col_Ctrl) Is System.Windows.Forms.Label And col_Ctrl.Name Like "Lbl_Feuille*" Then
                                col_Label.Add(CType(col_Ctrl, System.Windows.Forms.Label))
                            End If
                        Next
                    End If
                Next
            End If
        Next

        Dim lngCol_Label_Cherche As Integer
        Dim lngCol_PictureBox_Cherche As Integer
        lngCol_Label_Cherche = 0
        lngCol_PictureBox_Cherche = 0

        ' With no selection, NoSeqEnCours goes back to 0, which makes OK refuse to close.
        If DataGridView1.SelectedRows.Count > 0 Then

            'Remplir le Fbreader.  FBReader doit être déclaré à l'extérieur de toute procédure pour pouvoir être utilisé par plusieurs procédures.
            LectureFBReader(FBReader, RetQuerySelonNoSeq(CLng(DataGridView1.SelectedRows(0).Cells(NB_ChampsGrid).Value), 0, sChampsFeuille, sTable, sChampsRef), Nothing)

            FBReader.Read()

            For i As Integer = 0 To NB_ChampsFeuille - 1

                If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Or sTypeChampsFeuille(i) = "texte" Or sTypeChampsFeuille(i) = "date" Or sTypeChampsFeuille(i) = "heure" Or sTypeChampsFeuille(i) Like "option*" Or sTypeChampsFeuille(i) = "heure:ss" Or sTypeChampsFeuille(i) = "date/heure" Or sTypeChampsFeuille(i) = "date/heure:ss" Or sTypeChampsFeuille(i) = "chemin_image" Or sTypeChampsFeuille(i) = "bool" Then

                        For Each col_Label_Cherche In col_Label
                            ' "Lbl_Feuille" has 11 characters, so characters 12 and 13 are the
                            ' field index. Example: "Lbl_Feuille3" gives "3" and matches i = 3;
                            ' "Lbl_Feuille12" gives "12".
                            If Mid(col_Label_Cherche.Name, 12, 2) = i.ToString Then

                                Select Case sTypeChampsFeuille(i)

                                    Case "texte"
                                        col_Label_Cherche.Text = FBReader.GetValue(i).ToString
                                    Case "date"
                                        If FBReader.Item(i) Is DBNull.Value Then
                                            col_Label_Cherche.Text = "N/D"
                                        Else
                                            col_Label_Cherche.Text = Format(FBReader.GetDateTime(i), "d")
                                        End If
                                    Case "heure"
                                        col_Label_Cherche.Text = Format(FBReader.GetDateTime(i), "t")
                                    Case "heure:ss"
                                        col_Label_Cherche.Text = Format(FBReader.GetDateTime(i), "T")
                                    Case "chemin_image"
                                        col_Label_Cherche.Text = FBReader.GetValue(i).ToString
                                    Case "bool"
                                        If CInt(FBReader.GetValue(i)) = 1 Then
                                            col_Label_Cherche.Visible = True
                                        ElseIf CInt(FBReader.GetValue(i)) = 0 Then
                                            col_Label_Cherche.Visible = False
                                        End If

                                End Select

                                If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Then
                                    If sTypeChampsFeuille(i) Like "argent*" Then
                                        col_Label_Cherche.Text = Format(FBReader.GetValue(i), "c" & Mid(sTypeChampsFeuille(i), 7, 1))
                                    End If
                                    If sTypeChampsFeuille(i) Like "nombre*" Then
                                        col_Label_Cherche.Text = Format(FBReader.GetValue(i), "n" & Mid(sTypeChampsFeuille(i), 7, 1))
                                    End If
                                    col_Label_Cherche.TextAlign = ContentAlignment.MiddleRight
                                End If

                                If sTypeChampsFeuille(i) Like "option*" Then 'Groupe d'options...

                                    For im As Integer = 0 To NB_TotalRadioButtonsFeuille - 1

                                        If sListeRadioButtons(im, 0) = i.ToString And sListeRadioButtons(im, 1) = FBReader.GetValue(i).ToString Then

                                            col_Label_Cherche.Text = sListeRadioButtons(im, 2)
                                        End If

                                    Next

                                End If
                                ' Stops at the first matching label, so only one label per field
                                ' index is filled.
                                GoTo LabelEnregistre

                            End If

                        Next

                End If


LabelEnregistre:


                If sTypeChampsFeuille(i) = "image" Then

                    For Each col_PictureBox_Cherche In col_PictureBox

                        ' "PictureBox" has 10 characters, so characters 11 and 12 are the field
                        ' index. If the file cannot be loaded, the image is cleared.
                        If Mid(col_PictureBox_Cherche.Name, 11, 2) = i.ToString Then

                            Try
                                col_PictureBox_Cherche.Image = Image.FromFile(FBReader.GetString(i))

                            Catch ex As Exception
                                col_PictureBox_Cherche.Image = Nothing
                            End Try

                        End If

                    Next

                End If

            Next


            ' Column 0 of the reader becomes the current number that OK uses for single selection.
            NoSeqEnCours = CInt(FBReader.GetValue(0))


            ' The counter is 1-based. Example: selected index 4 in 20 rows gives "Enreg. 5 de 20".
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows(0).Index + 1).ToString & ml_string(162, " de ") & DataGridView1.Rows.Count.ToString

        Else
            NoSeqEnCours = 0
            Lbl_RecCnt.Text = ml_string(163, "Aucun")
        End If

    End Sub

    ''' <summary>
    ''' Two passes over the rows: the first counts the selected rows so the table can be sized, the
    ''' second stores each row's index and its NoSeq in order.
    ''' </summary>
    Sub RemplirTabl_sTablSelectedRows()


        NB_SelectedRowsEnCours = 0

        For i As Integer = 0 To DataGridView1.RowCount - 1

            If DataGridView1.Rows(i).Selected Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
            End If

        Next


        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)

        Dim j As Integer
        j = 0

        For i As Integer = 0 To DataGridView1.RowCount - 1

            If DataGridView1.Rows(i).Selected Then

                sTablSelectedRows(0, j) = i
                sTablSelectedRows(1, j) = CInt(DataGridView1.Rows(i).Cells(NB_ChampsGrid).Value) 'NoSeq

                j = j + 1

            End If

        Next



    End Sub


    ''' <summary>
    ''' Selection changes made with the mouse or the keyboard both refresh NoSeqEnCours and the
    ''' counter.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp

        RefreshFeuille()

    End Sub


    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

    Private Sub ml_UpdateControls()

    End Sub

    ''' <summary>
    ''' The language handler is attached here and removed in the Disposed handler, so the static
    ''' event does not keep a reference to a disposed form.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Connecter le gestionnaire d'évènements qui est amené à être appelé luorsque la langue est modifiée par l'utilisateur
        ' ml_UpdateControls() is the method to be fired when the language is changed
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls

    End Sub

    Private Sub Frm_SelUsager_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click

        ' Both Close and Dispose are called, so the form cannot be shown again afterwards.
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' In multi-select mode, each selected NoSeq is appended with a leading comma to whatever the
    ''' global already holds. Example: keys 7 and 9 add ",7,9". In single mode, only NoSeqEnCours is
    ''' stored.
    ''' </summary>
    Sub OK()
        If NoSeqEnCours > 0 Then
            If bAllowMultiSelect Then

                For i As Integer = 0 To DataGridView1.SelectedRows.Count - 1
                    gsNoUsagerMultiSelEnCours = gsNoUsagerMultiSelEnCours & "," & DataGridView1.SelectedRows(i).Cells(NB_ChampsGrid).Value.ToString

                Next

            Else
                gNoUsagerSelEnCours = NoSeqEnCours
            End If

            Me.Close()
            Me.Dispose()
        Else
            MsgBox(ml_string(2422, "Vous devez sélectionner un usager!"), MsgBoxStyle.Exclamation, ml_string(571, "Attention"))
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        OK()
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        ' Mouse presses on the grid are forwarded to dgvRightClickSel together with the grid.
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub

End Class
