' Shows a searchable list of suppliers in a grid and, beside it, the full details of the selected
' supplier in numbered labels; it can add, edit and delete suppliers, or just pick one and hand it
' back to the caller. Each time the form becomes visible, VisibleChanged fills the field-name,
' title, type and width arrays and restores the saved window size. It then calls RefreshGrid.
' RefreshGrid builds its SQL through RetQueryGrid and RetClauseWHERE, rebinds the grid and
' restores sorting and selection. It then calls RefreshFeuille, which reads the selected record by
' the key held in hidden grid column 4 and fills the labels. NoSeqEnCours holds that key. It is
' passed to the add/edit dialog through gNoSeqEnCours, or returned through
' gNoFournisseurSelEnCours in selection mode. Column widths and window geometry are mirrored into
' gTablFichier and rewritten to config.cfg.
Imports System
Imports System.Data
Imports System.IO.File
Imports VehicleFleetManager.Module1
Imports System.Text
Imports MlRuntime

'Note: Le tableau sChampsGrid est base 0

Public Class Frm_Fournisseurs

    ''' <summary>
    ''' Config slots 53, 54 and 135 mirror the size and state globals, so the whole gTablFichier
    ''' array can be rewritten and read back by VisibleChanged on the next showing.
    ''' </summary>
    Private Sub Frm_Fournisseurs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A maximized or minimized window keeps its normal size.
        g53LargFenetreFournisseur = TailleNormale(Me).Width 'On enregistre nos valeurs dans le fichier de configuration
        g54HautFenetreFournisseur = TailleNormale(Me).Height 'On enregistre nos valeurs dans le fichier de configuration
        ' Only Maximized is stored as 1; a minimized window is stored as 0, so the form never
        ' reopens minimized.
        If Me.WindowState = FormWindowState.Maximized Then
            g135EtatFenetreFournisseurs = 1
        Else
            g135EtatFenetreFournisseurs = 0
        End If
        'Mise à jour du tableau primaire
        gTablFichier(135) = g135EtatFenetreFournisseurs
        gTablFichier(53) = g53LargFenetreFournisseur
        gTablFichier(54) = g54HautFenetreFournisseur
        'Réécriture physique du fichier de config
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\" & "config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Grid mouse-down handling is passed to the shared dgvRightClickSel helper along with the grid
    ''' itself.
    ''' </summary>
    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Enter calls OK whatever the mode, so it closes the form only when a record is displayed
    ''' (NoSeqEnCours &gt; 0) and otherwise shows a warning.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            OK()
        End If
    End Sub

    ''' <summary>
    ''' Each width change updates both the global and its config slot (columns 0–3 map to slots
    ''' 49–52) and rewrites the file at once, so VisibleChanged restores the widths next time; other
    ''' column indexes skip the Select and only trigger the rewrite.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g49LargColonneFournisseur0 = e.Column.Width
                gTablFichier(49) = g49LargColonneFournisseur0
            Case 1
                g50LargColonneFournisseur1 = e.Column.Width
                gTablFichier(50) = g50LargColonneFournisseur1
            Case 2
                g51LargColonneFournisseur2 = e.Column.Width
                gTablFichier(51) = g51LargColonneFournisseur2
            Case 3
                g52LargColonneFournisseur3 = e.Column.Width
                gTablFichier(52) = g52LargColonneFournisseur3
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\" & "config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Shared key helpers receive the form's controls, the 4 search fields and the
    ''' sMemChampsRecherche array that they work on.
    ''' </summary>
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        FormKeyDown(Me.Controls, 4, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' The grid is requeried only when FormKeyUp returns True, not on every key release.
        If FormKeyUp(Me.Controls, 4, sMemChampsRecherche) Then RefreshGrid()
    End Sub

    ''' <summary>
    ''' Builds the grid query in a fixed order: the SELECT from RetQueryGridSelonRech over the grid
    ''' fields, the joined table and the key column, then the search clause, then the optional
    ''' category filter, then the ORDER BY foNom.
    ''' </summary>
    Public Function RetQueryGrid() As String
        Dim sRequeteSQL As String
        Dim sClauseselectSefFournStationEssenceSeul As String
        sRequeteSQL = RetQueryGridSelonRech(4, sChampsGrid, sTable, sChampsRef)
        sClauseselectSefFournStationEssenceSeul = ""
        ' bSelFournStationEssenceSeul is a public flag the caller sets before showing the form; it
        ' keeps only suppliers whose category row has scfNonSupprimable = 1. The filter starts
        ' with AND so that it can follow the clause from RetClauseWHERE directly.
        If bSelFournStationEssenceSeul Then
            sClauseselectSefFournStationEssenceSeul = " AND scfNonSupprimable = 1 "
        End If
        sRequeteSQL = sRequeteSQL & RetClauseWHERE() & sClauseselectSefFournStationEssenceSeul & " ORDER BY foNom"
        ' The final SQL is written to the trace listeners before being returned.
        Trace.WriteLine(sRequeteSQL)
        Return sRequeteSQL
    End Function



    Public Function RetClauseWHERE() As String
        ' RetTexteRech runs first, with the form and GroupBox1, before the clause is built from
        ' sTxt_Rech, the 4 upper-cased search fields and the empty group-by string.
        RetTexteRech(Me, True, GroupBox1)
        Return RetClauseWHERESelonRech(sTxt_Rech, 4, sChampsRecherche, sClauseGroupBy)
    End Function

    'Vu le peu d'informations a se mettre dans le datagrid, l'adapter manuellement plutot que d'utiliser Resultat_BgWorker
    Public Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                       Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
                       Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)



        Dim oColumn As DataGridViewColumn
        Dim sAscDesc As String = ""
        Dim lNoSeqEnCoursAvantRefresh As Long
        ' Rebinding the DataSource below regenerates the columns, so the current sort column and
        ' direction are captured first. sAscDesc stays empty when the grid is unsorted, and no
        ' sort is then reapplied.
        oColumn = DataGridView1.SortedColumn
        Select Case DataGridView1.SortOrder
            Case SortOrder.Ascending
                sAscDesc = "1"
            Case SortOrder.Descending
                sAscDesc = "2"
        End Select

        lNoSeqEnCoursAvantRefresh = NoSeqEnCours

        Dim dT As DataTable = New DataTable
        ' FillDataGrid loads the rows returned by RetQueryGrid into the new table, which then
        ' replaces the grid's source.
        FillDataGrid(dT, RetQueryGrid)
        'Copier colonne(s) de tri
        Dim i As Integer
        With DataGridView1
            .DataSource = dT
            If Not oColumn Is Nothing Then
                ' The saved column object belongs to the old column set, so its match is found by
                ' name among the new columns before Sort is called.
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = oColumn.Name Then
                        oColumn = .Columns(i)
                        Exit For
                    End If
                Next
                Select Case sAscDesc
                    Case "1"
                        .Sort(oColumn, System.ComponentModel.ListSortDirection.Ascending)
                    Case "2"
                        .Sort(oColumn, System.ComponentModel.ListSortDirection.Descending)
                End Select
            End If


            ' Titles, formats and widths are applied to the four visible columns only when
            ' MiseEnFormeAAppliquer allows it; column 4 carries the record key and is hidden. For
            ' a type "argent2", Mid(…, 7, 1) takes the seventh character "2" (both "argent" and
            ' "nombre" are six letters), giving the currency format "c2"; "nombre0" gives "n0".
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                For i = 0 To 3
                    .Columns(i).HeaderText = sTitreChampsGrid(i)
                    If sTypeChampsGrid(i) Like "argent*" Or sTypeChampsGrid(i) Like "nombre*" Then
                        If sTypeChampsGrid(i) Like "argent*" Then
                            .Columns(i).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                        If sTypeChampsGrid(i) Like "nombre*" Then
                            .Columns(i).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    End If
                    ' Dates and times use .NET standard format letters: "d" short date, "t" short
                    ' time, "T" long time; all are right-aligned like numbers.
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
                    ' LargeurColGrid holds the widths restored from config in VisibleChanged, so
                    ' user-resized columns keep their size across refreshes.
                    .Columns(i).Width = LargeurColGrid(i)
                Next
                .Columns(4).Visible = False
            End If

            .RefreshEdit()

            ' The positioning options are applied in this order and each one clears the selection
            ' first, so when several are passed the last one that applies wins. This option
            ' reselects the grid row positions recorded by RemplirTabl_sTablSelectedRows before
            ' the refresh, not the record keys.
            If bPointeSurEnregModifie Then
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCours - 1
                    .Rows(sTablSelectedRows(0, i)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' NoRowAPointer is clamped to the last row: asking for row 7 with 5 rows selects row
            ' 4. A value of 0 is ignored, so row 0 is reached through bPointeSurPremierEnreg
            ' instead.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' The key is looked up in hidden column 4 and the first matching row is selected; if
            ' no row matches, the grid is left with no selection.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells(4).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next i
            End If

            ' When nothing is selected, SelectedRows(0) throws and the scroll step is skipped
            ' silently; the detail labels are still refreshed after this block.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With

        'Bind grid controls to data source
        RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Fills the detail labels from the selected grid row. Labels named Lbl_Feuille* and
    ''' PictureBoxes named PictureBox* are gathered, and the full record is read by its key. Field i
    ''' is read at reader ordinal i, and the key sits at ordinal NB_ChampsFeuille, just after the
    ''' last field.
    ''' </summary>
    Public Sub RefreshFeuille()

        Dim i, j As Integer 'Boucle de controles
        Dim oControl As Control 'Variable contenant chaque control un a un

        Dim colLbls As New List(Of Label)
        Dim Lbl_GabaritFeuille As Label
        Dim PBBtn_GabaritFeuille As PictureBox
        Dim colPBBtns As New List(Of PictureBox)
        Dim iLblIndex As Integer 'Tableau du nom du contrôl a son index

        For Each oControl In Me.Controls 'Creation de la collection de label
            If TypeOf oControl Is Label And oControl.Name Like "Lbl_Feuille*" Then 'Membre commun de tous les champs d'affichage
                colLbls.Add(oControl)
            ElseIf TypeOf oControl Is PictureBox And oControl.Name Like "PictureBox*" Then
                colPBBtns.Add(oControl)
            End If
        Next
        'Affichage allant chercher les données sur le serveur (speedup dans l'affichage du gritview)
        iLblIndex = 0

        ' With no selected row, the else branch blanks the labels and resets NoSeqEnCours to 0,
        ' which disables OK and editing.
        If DataGridView1.SelectedRows.Count > 0 Then
            LectureFBReader(FBReader, RetQuerySelonNoSeq(DataGridView1.SelectedRows(0).Cells(4).Value, NB_ChampsFeuille, sChampsFeuille, sTable, sChampsRef), Nothing)

            ' Only the first row returned for the key is used.
            FBReader.Read()
            For i = 0 To NB_ChampsFeuille - 1
                ' Only the listed display types are written into labels; "image" fields are
                ' handled in the PictureBox pass below.
                If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Or sTypeChampsFeuille(i) = "texte" Or sTypeChampsFeuille(i) = "date" Or sTypeChampsFeuille(i) = "heure" Or sTypeChampsFeuille(i) Like "option*" Or sTypeChampsFeuille(i) = "heure:ss" Or sTypeChampsFeuille(i) = "date/heure" Or sTypeChampsFeuille(i) = "date/heure:ss" Or sTypeChampsFeuille(i) = "chemin_image" Or sTypeChampsFeuille(i) = "bool" Then
                    For Each Lbl_GabaritFeuille In colLbls
                        ' "Lbl_Feuille" is 11 characters long, so characters 12–13 give the field
                        ' index: "Lbl_Feuille7" yields "7" and "Lbl_Feuille15" yields "15", each
                        ' compared with i.ToString.
                        If Mid(Lbl_GabaritFeuille.Name, 12, 2) = i.ToString Then
                            Select Case sTypeChampsFeuille(i)
                                Case "texte"
                                    Lbl_GabaritFeuille.Text = FBReader.GetValue(i).ToString
                                Case "date"
                                    Lbl_GabaritFeuille.Text = Format((FBReader.GetDateTime(i)), "d")
                                Case "heure"
                                    Lbl_GabaritFeuille.Text = Format((FBReader.GetDateTime(i)), "t")
                                Case "heure:ss"
                                    Lbl_GabaritFeuille.Text = Format((FBReader.GetDateTime(i)), "T")
                                Case "chemin_image"
                                    Lbl_GabaritFeuille.Text = FBReader.GetValue(i).ToString
                                ' Boolean fields toggle label visibility and leave the label text
                                ' alone; a value other than 0 or 1 leaves visibility as it was.
                                Case "bool"
                                    If CInt(FBReader.GetValue(i)) = 1 Then
                                        Lbl_GabaritFeuille.Visible = True
                                    ElseIf CInt(FBReader.GetValue(i)) = 0 Then
                                        Lbl_GabaritFeuille.Visible = False
                                    End If
                            End Select
                            ' Money and number fields use the same "c"/"n" plus seventh-character
                            ' format codes as the grid.
                            If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Then
                                If sTypeChampsFeuille(i) Like "argent*" Then
                                    Lbl_GabaritFeuille.Text = Format(FBReader.GetValue(i), "c" & Mid(sTypeChampsFeuille(i), 7, 1))
                                End If
                                If sTypeChampsFeuille(i) Like "nombre*" Then
                                    Lbl_GabaritFeuille.Text = Format(FBReader.GetValue(i), "n" & Mid(sTypeChampsFeuille(i), 7, 1))
                                End If
                                Lbl_GabaritFeuille.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                            End If
                            ' Option fields scan sListeRadioButtons for a row whose column 0 is
                            ' this field index and whose column 1 is the stored value, and display
                            ' column 2; if several rows match, the last one wins.
                            If Not sTypeChampsFeuille(i) Like "option*" Then
                            Else
                                For j = 0 To NB_TotalRadioButtonsFeuille - 1
                                    If sListeRadioButtons(j, 0) = i.ToString And sListeRadioButtons(j, 1) = FBReader.GetValue(i).ToString Then
                                        Lbl_GabaritFeuille.Text = sListeRadioButtons(j, 2)
                                    End If
                                Next
                            End If
                            ' Each field index has at most one label, so the search stops at the
                            ' first match.
                            Exit For
                        End If
                    Next Lbl_GabaritFeuille
                End If

                ' "PictureBox" is 10 characters long, so characters 11–12 give the field index;
                ' the field holds an image file path. A load failure clears the picture, and every
                ' box with that index is loaded, since the loop has no Exit For.
                If sTypeChampsFeuille(i) = "image" Then
                    For Each PBBtn_GabaritFeuille In colPBBtns
                        If Mid(PBBtn_GabaritFeuille.Name, 11, 2) = i.ToString Then
                            Try
                                PBBtn_GabaritFeuille.Image = Bitmap.FromFile(FBReader.GetString(i))
                            Catch
                                PBBtn_GabaritFeuille.Image = Nothing
                            End Try
                        End If
                    Next
                End If
            Next
            ' The key at ordinal NB_ChampsFeuille (19) becomes NoSeqEnCours, which OK and
            ' ModifierEnreg rely on.
            NoSeqEnCours = FBReader.GetValue(NB_ChampsFeuille)
            ' The counter is one-based: selected row index 2 of 10 rows shows "Enreg. 3 de 10",
            ' with both text pieces localized.
            Lbl_RecCnt.Text = MLString.ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows(0).Index + 1).ToString & MLString.ml_string(162, " de ") & DataGridView1.Rows.Count.ToString
        Else
            For i = 0 To NB_ChampsFeuille - 1
                For Each oControl In Me.Controls
                    ' Names are matched exactly here; boolean labels are skipped, so they keep
                    ' their last visibility and text.
                    If oControl.Name = "Lbl_Feuille" & i.ToString And sTypeChampsFeuille(i) <> "bool" Then
                        oControl.Text = ""
                        Exit For
                    End If
                Next
            Next i
            NoSeqEnCours = 0
            Lbl_RecCnt.Text = MLString.ml_string(163, "Aucun")
        End If
    End Sub

    '---Selection via checkboxes---------------------------------------------------------------------------------
    Dim NB_SelectedRowsEnCours As Integer
    ''' <summary>
    ''' Column j holds the jth selected row: row 0 is its grid index and row 1 is its record key;
    ''' NB_SelectedRowsEnCours is the column count.
    ''' </summary>
    Dim sTablSelectedRows(,) As Integer

    ''' <summary>
    ''' A counting pass sizes the array exactly before a filling pass stores the selected rows. If
    ''' rows 1 and 3 are selected with keys 12 and 40, the result is (0,0)=1, (1,0)=12, (0,1)=3,
    ''' (1,1)=40. With no selection the array gets zero columns and later loops do nothing.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRows()
        'Dimensionnement du tableau
        NB_SelectedRowsEnCours = 0
        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Selected Then
                NB_SelectedRowsEnCours += 1
            End If
        Next
        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)
        'Remplissage du tableau
        Dim j As Integer = 0
        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Selected Then
                sTablSelectedRows(0, j) = i
                sTablSelectedRows(1, j) = DataGridView1.Rows(i).Cells(4).Value
                j = j + 1
            End If
        Next
    End Sub

    '---Modif et sel par doubleclick--------------------------------------------------------------------------------------
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' In selection mode a double-click returns the supplier. Otherwise the clicked column's
        ' field name is left in gChampsAModifier for the edit dialog before editing starts.
        If bAsFenetreSelection Then
            OK()
        Else
            gChampsAModifier = sChampsGrid(e.ColumnIndex)
            ModifierEnreg()
        End If
    End Sub

    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        ' Details are re-read after mouse selection so the labels follow the grid.
        RefreshFeuille()
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        ' The same re-read after key release covers selection changes made with the arrow keys.
        RefreshFeuille()
    End Sub

    '---btnModif---------------------------------------------------------------------------------------------
    Public Sub btnModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifier.Click
        ModifierEnreg()
    End Sub

    '---btnAjout---------------------------------------------------------------------------------------------
    Public Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
        AjouterEnreg()
    End Sub

    ''' <summary>
    ''' Key 0 together with gAjout tells the shared modal dialog to create a new supplier; nothing
    ''' happens in selection mode.
    ''' </summary>
    Public Sub AjouterEnreg()
        If Not bAsFenetreSelection Then
            gNoSeqEnCours = 0
            gActionEnCours = gAjout
            Frm_FournisseursAjoutModif.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The Enabled check also blocks the double-click paths, since those call this method directly.
    ''' The selected rows are recorded before the dialog opens, so that RefreshGrid's
    ''' bPointeSurEnregModifie option can reselect them; the dialog opens only when a record is
    ''' displayed.
    ''' </summary>
    Public Sub ModifierEnreg()
        If Not btnModifier.Enabled Then Exit Sub
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        If Not bAsFenetreSelection Then

            RemplirTabl_sTablSelectedRows() 'Important
            gNoSeqEnCours = NoSeqEnCours
            gActionEnCours = gModif
            If gNoSeqEnCours > 0 Then
                Frm_FournisseursAjoutModif.ShowDialog()
            End If
        End If
    End Sub

    '---btnSuppr-------------------------------------------------------------------------------------------
    Private Sub btnSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click
        ' Deletion runs only outside selection mode and after the access check; confirmation is
        ' asked only when at least one row is selected.
        If Not bAsFenetreSelection Then
            If gPasSuppressionEtEditionPourCeNA Then
                MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
                Exit Sub
            End If
            Dim i As Integer, sRep As MsgBoxResult

            RemplirTabl_sTablSelectedRows()


            If NB_SelectedRowsEnCours > 0 Then
                sRep = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo)
                Select Case sRep
                    Case MsgBoxResult.No
                        Exit Sub
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If

            ' Each selected key must pass VerifSiEnregPeutEtreSupprime for all six dependent
            ' tables, in turn (vehicles, other costs, maintenance, fuel fill-ups, parts, tire
            ' purchases). The DELETE runs only when all six return True, and it targets
            ' sTableSeule, because the joined sTable cannot be deleted from.
            For i = 0 To NB_SelectedRowsEnCours - 1
                If VerifSiEnregPeutEtreSupprime("SELECT COUNT(veNoSeq) FROM Vehicules WHERE veNoFournisseur = " & sTablSelectedRows(1, i), sTablSelectedRows(1, i), "Fournisseurs", "foNom", "foNoSeq", MLString.ml_string(2449, "véhicule")) Then
                    If VerifSiEnregPeutEtreSupprime("SELECT COUNT(afNoSeq) FROM AutresFrais WHERE AFNOFOURNISSEUR = " & sTablSelectedRows(1, i), sTablSelectedRows(1, i), "Fournisseurs", "foNom", "foNoSeq", MLString.ml_string(2451, "autre frais")) Then
                        If VerifSiEnregPeutEtreSupprime("SELECT COUNT(entNoSeq) FROM Entretiens WHERE ENTNOFOURNISSEUR = " & sTablSelectedRows(1, i), sTablSelectedRows(1, i), "Fournisseurs", "foNom", "foNoSeq", MLString.ml_string(2452, "entretien")) Then
                            If VerifSiEnregPeutEtreSupprime("SELECT COUNT(peNoSeq) FROM PleinsEssence WHERE PENOFOURNISSEUR = " & sTablSelectedRows(1, i), sTablSelectedRows(1, i), "Fournisseurs", "foNom", "foNoSeq", MLString.ml_string(2453, "plein d'essence")) Then
                                If VerifSiEnregPeutEtreSupprime("SELECT COUNT(piNoSeq) FROM Pieces WHERE PINOFOURN = " & sTablSelectedRows(1, i), sTablSelectedRows(1, i), "Fournisseurs", "foNom", "foNoSeq", MLString.ml_string(2455, "pièce")) Then
                                    If VerifSiEnregPeutEtreSupprime("SELECT COUNT(paNoSeq) FROM PneusAchat WHERE PANOFOURNISSEUR = " & sTablSelectedRows(1, i), sTablSelectedRows(1, i), "Fournisseurs", "foNom", "foNoSeq", MLString.ml_string(2456, "achat de pneus")) Then
                                        ExecuteQuery("DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & sTablSelectedRows(1, i))

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' The grid still shows the pre-delete rows here, so the old selected index is passed
            ' as NoRowAPointer and RefreshGrid clamps it to the new last row; index 0 or a single
            ' row falls back to a plain refresh.
            If DataGridView1.RowCount > 1 AndAlso DataGridView1.SelectedRows.Count > 0 Then
                RefreshGrid(, , , , DataGridView1.SelectedRows(0).Index)
            Else
                RefreshGrid()
            End If
        End If
    End Sub

    Private Sub Lbl_Feuille0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille0.DoubleClick
        ' Mid(…, 12, 2) yields the label's index as text, which is converted implicitly to the
        ' array index: "Lbl_Feuille13" gives 13, so "foNote" becomes the field to edit.
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille0.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille1.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille1.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille2.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille2.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille3.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille3.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille4.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille4.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille5.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille5.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille6.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille6.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille7.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille7.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille8_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille8.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille8.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille9.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille9.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille10.DoubleClick
        ' Two-digit suffixes work the same way: "Lbl_Feuille10" yields "10", which picks
        ' "foDescrTel1".
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille10.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille11.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille11.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille12.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille12.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    Private Sub Lbl_Feuille13_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_Feuille13.DoubleClick
        gChampsAModifier = sChampsFeuille((Mid(Lbl_Feuille13.Name, 12, 2)))
        ModifierEnreg()
    End Sub

    '---Boutons de la fenêtre principale---------------------------------------------------------------------------------------------------

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Dispose after Close releases the form and raises Disposed, which detaches the
        ' language-change handler.
        Me.Close()
        Me.Dispose()
    End Sub

    '####################################################################################################################################################
    Private Sub ml_UpdateControls()
    End Sub

#Region "Spécifique à ce form"
    ''' <summary>
    ''' 19 detail fields, 4 search fields and 4 grid columns; the grid query also returns the key as
    ''' a fifth, hidden column.
    ''' </summary>
    Public Const NB_ChampsFeuille As Integer = 19, NB_ChampsRecherche As Integer = 4, NB_GroupeOptions As Integer = 0
    Private Const NB_ChampsGrid As Integer = 4
    Public sChampsFeuille() As String, sTitreChampsFeuille() As String, sTypeChampsFeuille() As String

    ''' <summary>
    ''' Number of rows in sListeRadioButtons that RefreshFeuille scans for option fields.
    ''' </summary>
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String

    Public sListeGroupeOptions(,) As String

    ''' <summary>
    ''' Set by the caller before showing the form. It switches the visible buttons and makes OK and
    ''' double-click return a supplier instead of editing.
    ''' </summary>
    Public bAsFenetreSelection As Boolean = False
    Public bSelFournStationEssenceSeul As Boolean = False


    Dim sChampsGrid() As String
    Dim sTitreChampsGrid() As String
    Dim sChampsTriGrid() As String
    Dim LargeurColGrid() As Double
    Dim sTypeChampsGrid() As String

    Dim sChampsRecherche() As String
    Dim sTitreChampsRecherche() As String
    Dim sTypeChampsRecherche() As String
    Dim sMemChampsRecherche() As String


    ''' <summary>
    ''' sTable joins the category table for reading; the DELETE uses sTableSeule alone. The
    ''' sChampsRef key value appears in grid column 4 and at reader ordinal 19.
    ''' </summary>
    Public sTable As String = "Fournisseurs JOIN SF_CategorieFournisseur ON scfNoSeq = foType", sTableSeule As String = "Fournisseurs", sChampsRef As String = "foNoSeq"
    Public sClauseGroupBy As String = ""


    ''' <summary>
    ''' 0 means no record is displayed; OK and ModifierEnreg both test it before acting.
    ''' </summary>
    Public NoSeqEnCours As Integer


    '---Définition du champ sous contrôle ---
    Public ActionEnCours As Integer

    Public sTxt_Rech() As String


    ''' <summary>
    ''' One reader field is reused by LectureFBReader on every RefreshFeuille call.
    ''' </summary>
    Dim FBReader As OleDb.OleDbDataReader
    '-----------------------------OLE DB----------------------------------
    Dim FbComm As New OleDb.OleDbCommand

#End Region

    '####################################################################################################################################################
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls

    End Sub

    Private Sub Frm_Fournisseurs_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' LanguageChanged is a shared event, so the handler added in the constructor is removed
        ' here; otherwise the event would keep a reference to the disposed form.
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        OK()
    End Sub

    ''' <summary>
    ''' Hands the displayed supplier's key to the caller through gNoFournisseurSelEnCours and
    ''' closes. With no record displayed, the form stays open and a warning is shown.
    ''' </summary>
    Public Sub OK()
        If NoSeqEnCours > 0 Then
            gNoFournisseurSelEnCours = NoSeqEnCours
            Me.Close()
            Me.Dispose()
        Else
            MsgBox(MLString.ml_string(2266, "Vous devez sélectionner un fournisseur!"), MsgBoxStyle.Exclamation, MLString.ml_string(571, "Attention"))
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Txt_Rech2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Rech2.TextChanged

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            'Initialize replacing group
            Dim sAdresse1 As String = String.Empty
            Dim sAdresse2 As String = String.Empty
            Dim sProv As String = String.Empty
            Dim sPays As String = String.Empty
            Dim sCodePostal As String = String.Empty
            Dim sURL As String = String.Empty

            'Initialize the "google" address StringBuilder
            Dim sb As New StringBuilder
            sb.Append("http://maps.google.com/maps?q=")

            'Append the address
            If Lbl_Feuille1.Text <> String.Empty Then
                sAdresse1 = Lbl_Feuille1.Text.Replace(" ", "+") 'Google search uses "+" instead of spaces
                sb.Append(sAdresse1 & ",+")
            End If

            If Lbl_Feuille2.Text <> String.Empty Then
                sAdresse2 = Lbl_Feuille2.Text.Replace(" ", "+") 'Google search uses "+" instead of spaces
                sb.Append(sAdresse2 & ",+")
            End If

            If Lbl_Feuille3.Text <> String.Empty Then
                sProv = Lbl_Feuille3.Text.Replace(" ", "+") 'Google search uses "+" instead of spaces
                sb.Append(sProv & ",+")
            End If

            If Lbl_Feuille4.Text <> String.Empty Then
                sPays = Lbl_Feuille4.Text.Replace(" ", "+") 'Google search uses "+" instead of spaces
                sb.Append(sPays & ",+")

            End If


            If Lbl_Feuille5.Text <> String.Empty Then
                sCodePostal = Lbl_Feuille5.Text
                sb.Append(sCodePostal)


            End If

            'Open up a webbrowser window to go to the URL we've created.
            OuvrirAdresse(sb.ToString)
        Catch ex As Exception
            ' Any failure while building or opening the address is shown in a message box.
            MessageBox.Show(ex.Message.ToString, MLString.ml_string(2267, "Unable to Retrieve Map"))
        End Try
    End Sub

    Private Sub Txt_Rech0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Rech0.TextChanged

    End Sub

    Private Sub LblAff_Rech3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblAff_Rech3.Click

    End Sub

    Private Sub btnWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWebsite.Click
        Try
            Dim sSiteWeb As String = Lbl_Feuille18.Text.Trim()
            Dim oUri As Uri = Nothing
            If Not Uri.TryCreate(sSiteWeb, UriKind.Absolute, oUri) OrElse (oUri.Scheme <> Uri.UriSchemeHttp AndAlso oUri.Scheme <> Uri.UriSchemeHttps) Then
                If Not Uri.TryCreate("http://" & sSiteWeb, UriKind.Absolute, oUri) OrElse oUri.Scheme <> Uri.UriSchemeHttp Then Exit Sub
            End If
            OuvrirAdresse(oUri.AbsoluteUri)

        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Setup runs on every showing. Access level 1 refuses entry and closes the form; level 2 opens
    ''' it read-only by disabling add, delete and modify at the end.
    ''' </summary>
    Private Sub Frm_Fournisseurs_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged


        ' Setup runs every time the form becomes visible, and the arrays are reallocated each
        ' time.
        If Me.Visible Then
            If gNA_CONFIG_Fournisseurs = 1 Then
                MsgBox(MLString.ml_string(231, "Accès refusé"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
                Me.Close()
                Exit Sub
            End If
            ' The arrays are sized from the constants; the upper bound is count − 1 because the
            ' arrays are zero-based.
            ReDim sChampsGrid(NB_ChampsGrid - 1), sTitreChampsGrid(NB_ChampsGrid - 1), sChampsTriGrid(NB_ChampsGrid - 1), sTypeChampsGrid(NB_ChampsGrid - 1), LargeurColGrid(NB_ChampsGrid - 1)
            ReDim sChampsFeuille(NB_ChampsFeuille - 1), sTitreChampsFeuille(NB_ChampsFeuille - 1), sTypeChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sChampsRecherche(NB_ChampsRecherche - 1), sTitreChampsRecherche(NB_ChampsRecherche - 1), sTypeChampsRecherche(NB_ChampsRecherche - 1), sMemChampsRecherche(NB_ChampsRecherche - 1), sTxt_Rech(NB_ChampsRecherche - 1)

            '---Entête---------------------------------------------------------------------------------------------------------------------------------------
            '--- fromtitle---
            Me.Text = MLString.ml_string(1525, "Fournisseurs")

            '---Info sur le grid---------------------------------
            sChampsGrid(0) = "foNom"
            sChampsGrid(1) = "scfDescription"
            sChampsGrid(2) = "foVille"
            sChampsGrid(3) = "foTel1"
            sTitreChampsGrid(0) = MLString.ml_string(1680, "Fournisseur")
            sTitreChampsGrid(1) = MLString.ml_string(2268, "Catégorie")
            sTitreChampsGrid(2) = MLString.ml_string(2067, "Ville")
            sTitreChampsGrid(3) = MLString.ml_string(2068, "Tél. #1")
            'Entrer le type de chaque champ: "date", "texte", "heure", "heure:ss" ou "argent..." ou "nombre..."
            sTypeChampsGrid(0) = "texte"
            sTypeChampsGrid(1) = "texte"
            sTypeChampsGrid(2) = "texte"
            sTypeChampsGrid(3) = "texte"
            ' Widths are first chosen by type and then set to fixed values, but the config values
            ' read just after replace all four, so the saved widths are the ones used.
            For i As Integer = 0 To NB_ChampsGrid - 1
                If sTypeChampsGrid(i) = "texte" Then LargeurColGrid(i) = 100.0!
                If sTypeChampsGrid(i) = "date" Then LargeurColGrid(i) = 80.0!
                If sTypeChampsGrid(i) = "heure" Then LargeurColGrid(i) = 45.0!
                If sTypeChampsGrid(i) = "heure:ss" Then LargeurColGrid(i) = 60.0!
                If sTypeChampsGrid(i) Like "argent*" Then LargeurColGrid(i) = 80.0!
                If sTypeChampsGrid(i) Like "nombre*" Then LargeurColGrid(i) = 80.0!
                If sTypeChampsGrid(i) = "chemin_image" Then LargeurColGrid(i) = 200.0!
            Next i
            LargeurColGrid(0) = 216.0
            LargeurColGrid(1) = 100.0
            LargeurColGrid(2) = 100.0
            LargeurColGrid(3) = 100.0
            'lecture preférence user en ft de la machine
            LargeurColGrid(0) = g49LargColonneFournisseur0
            LargeurColGrid(1) = g50LargColonneFournisseur1
            LargeurColGrid(2) = g51LargColonneFournisseur2
            LargeurColGrid(3) = g52LargColonneFournisseur3
            ' A saved size of 0 is skipped, which keeps the designer size until the form has been
            ' closed once.
            If g53LargFenetreFournisseur > 0 Then Me.Width = g53LargFenetreFournisseur
            If g54HautFenetreFournisseur > 0 Then Me.Height = g54HautFenetreFournisseur
            If g135EtatFenetreFournisseurs = 1 Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            '---Info pour les feuilles/boutons/bulles d'aide---------------------------------------------------------------------------------------------
            sChampsFeuille(0) = "foNom"
            sChampsFeuille(1) = "foAdresse1"
            sChampsFeuille(2) = "foVille"
            sChampsFeuille(3) = "foProvEtat"
            sChampsFeuille(4) = "foPays"
            sChampsFeuille(5) = "foCodePostal"
            sChampsFeuille(6) = "foContacter"
            sChampsFeuille(7) = "foTel1"
            sChampsFeuille(8) = "foTel2"
            sChampsFeuille(9) = "foFax"
            sChampsFeuille(10) = "foDescrTel1"
            sChampsFeuille(11) = "foDescrTel2"
            sChampsFeuille(12) = "foCourriel"
            sChampsFeuille(13) = "foNote"
            sChampsFeuille(14) = "foNoCompte"
            sChampsFeuille(15) = "foInactif"
            sChampsFeuille(16) = "foAdresse2"
            sChampsFeuille(17) = "scfDescription"
            sChampsFeuille(18) = "foSiteWeb"
            'entrer le type de tous les champs (important)
            sTypeChampsFeuille(0) = "texte"
            sTypeChampsFeuille(1) = "texte"
            sTypeChampsFeuille(2) = "texte"
            sTypeChampsFeuille(3) = "texte"
            sTypeChampsFeuille(4) = "texte"
            sTypeChampsFeuille(5) = "texte"
            sTypeChampsFeuille(6) = "texte"
            sTypeChampsFeuille(7) = "texte"
            sTypeChampsFeuille(8) = "texte"
            sTypeChampsFeuille(9) = "texte"
            sTypeChampsFeuille(10) = "texte"
            sTypeChampsFeuille(11) = "texte"
            sTypeChampsFeuille(12) = "texte"
            sTypeChampsFeuille(13) = "texte"
            sTypeChampsFeuille(14) = "texte"
            sTypeChampsFeuille(15) = "texte"
            ' The second assignment is the one that counts: field 15 (foInactif) is handled as a
            ' boolean, so its label is shown or hidden instead of being filled with text.
            sTypeChampsFeuille(15) = "bool"
            sTypeChampsFeuille(16) = "texte"
            sTypeChampsFeuille(17) = "texte"
            sTypeChampsFeuille(18) = "texte"

            'entrer tous les champs Possibles en "rech" (dont les NoSeq)
            sChampsRecherche(0) = "foNom"
            sChampsRecherche(1) = "scfDescription"
            sChampsRecherche(2) = "foVille"
            sChampsRecherche(3) = "foTel1"
            ' Each search field is wrapped in UPPER, so "foNom" becomes "UPPER(foNom)" and
            ' comparisons run on upper-cased column values.
            For i As Integer = 0 To NB_ChampsRecherche - 1
                sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
            Next i
            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"

            ' The refresh runs only after every array is filled; it applies the grid formatting
            ' and selects the first row, which also fills the labels.
            RefreshGrid(True, , , True)

            ' Selection mode shows only OK and Cancel and changes the title; management mode shows
            ' the edit buttons and restores the list title.
            If bAsFenetreSelection Then
                btnAjouter.Visible = False
                btnModifier.Visible = False
                btnSupprimer.Visible = False
                btnQuitter.Visible = False
                btnOK.Visible = True
                btnAnnuler.Visible = True
                Me.Text = MLString.ml_string(2269, "Sélection d'un fournisseur")
            Else
                btnAjouter.Visible = True
                btnModifier.Visible = True
                btnSupprimer.Visible = True
                btnQuitter.Visible = True
                btnOK.Visible = False
                btnAnnuler.Visible = False
                Me.Text = MLString.ml_string(1525, "Fournisseurs")
            End If

            If gNA_CONFIG_Fournisseurs = 2 Then
                btnAjouter.Enabled = False
                btnSupprimer.Enabled = False
                btnModifier.Enabled = False
            End If


        End If
    End Sub




End Class
