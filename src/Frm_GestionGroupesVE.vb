''' <summary>
''' Manages vehicle groups. DataGridView1 lists the GroupeVehicules rows (code and description),
''' filtered by the search fields, and dgvVehicule lists the vehicles whose veNoGroupeVehicules
''' points at the selected group. Each time the form becomes visible it defines the grid and search
''' field arrays and calls RefreshGrid, which reloads and reselects groups and then calls
''' RefreshFeuille. RefreshFeuille reads the selected group, stores its key in NoSeqEnCours and
''' reloads the vehicle grid, which sets NoSeqEnCoursVehicule through RefreshNoSeqVehicule. Adding
''' or editing a group hands gNoSeqEnCours and gActionEnCours to Frm_GestionGroupesVEAjoutModif,
''' while deleting runs SQL here, and vehicles join or leave the current group only by updating
''' their veNoGroupeVehicules column.
''' </summary>
Public Class Frm_GestionGroupesVE

    'Variables détails véhicules
    Dim NB_SelectedRowsEnCoursVehicule As Integer
    ''' <summary>
    ''' Selected rows of dgvVehicule, as filled by RemplirTabl_sTablSelectedRowsVehicule. First
    ''' index 0 holds the grid row index and first index 1 holds the veNoSeq value (0 when the cell
    ''' is DBNull). The second dimension runs over the NB_SelectedRowsEnCoursVehicule selected rows.
    ''' </summary>
    Dim sTablSelectedRowsVehicule(,) As Integer
    ''' <summary>
    ''' veNoSeq of the first selected vehicle row, or 0 when the vehicle grid is empty;
    ''' RefreshNoSeqVehicule keeps it current.
    ''' </summary>
    Public NoSeqEnCoursVehicule As Long

    ''' <summary>
    ''' When True, AjouterEnreg, ModifierEnreg and the group delete button return at once, so the
    ''' form can be shown for choosing a group without changing data.
    ''' </summary>
    Public bAsFenetreSelection As Boolean = False
    Public bSelFournStationEssenceSeul As Boolean = False

    ''' <summary>
    ''' Number of displayed group columns. It is also the index of the hidden column after them that
    ''' carries gvNoSeq, which is read as Cells(NB_ChampsGrid) throughout.
    ''' </summary>
    Const NB_ChampsGrid As Integer = 2
    Dim sChampsGrid() As String
    Dim sTitreChampsGrid() As String
    Dim sChampsTriGrid() As String
    Dim LargeurColGrid() As Double
    Dim sTypeChampsGrid() As String

    ''' <summary>
    ''' At 0, the ReDims in the VisibleChanged handler create empty arrays, and every loop over the
    ''' detail fields in RefreshFeuille runs no iteration.
    ''' </summary>
    Public Const NB_ChampsFeuille As Integer = 0
    Public sChampsFeuille() As String
    Public sTitreChampsFeuille() As String
    Public sTypeChampsFeuille() As String

    ''' <summary>
    ''' Count of search criteria; sChampsRecherche, sTypeChampsRecherche, sMemChampsRecherche and
    ''' sTxt_Rech are all sized from it when the form becomes visible.
    ''' </summary>
    Public Const NB_ChampsRecherche As Integer = 2
    Dim sChampsRecherche() As String
    Dim sTitreChampsRecherche() As String
    Dim sTypeChampsRecherche() As String
    ''' <summary>
    ''' Passed to both FormKeyDown and FormKeyUp, so the two key handlers work on the same array
    ''' between a key press and its release.
    ''' </summary>
    Dim sMemChampsRecherche() As String
    '-------------NOM DES ONGLETS ET GROUPES D'OPTIONS M POUR INDIQUER

    Public Const NB_GroupeOptions As Integer = 0

    Dim NB_TotalRadioButtonsFeuille As Integer

    ''' <summary>
    ''' Rows of (field index as text, stored value, text to display); RefreshFeuille scans the first
    ''' NB_TotalRadioButtonsFeuille rows to turn an option field value into its label.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    ''' <summary>
    ''' sTable feeds the grid and detail queries, while sTableSeule is the table named in the
    ''' DELETE; both name the same table here.
    ''' </summary>
    Public sTable As String = "GroupeVehicules"
    Public sTableSeule As String = "GroupeVehicules"
    ''' <summary>
    ''' Key column of the group table; RetQueryGridSelonRech and RetQuerySelonNoSeq receive it, and
    ''' the DELETE filters on it.
    ''' </summary>
    Public sChampsRef As String = "gvNoSeq"
    ''' <summary>
    ''' Left empty and passed to RetClauseWHERESelonRech along with the search criteria.
    ''' </summary>
    Public sClauseGroupBy As String = ""
    Dim NB_SelectedRowsEnCours As Integer
    ''' <summary>
    ''' Selected rows of DataGridView1, stored as (0, n) for the grid row index and (1, n) for the
    ''' gvNoSeq value. RemplirTabl_sTablSelectedRows rebuilds it before each edit or delete.
    ''' </summary>
    Dim sTablSelectedRows(,) As Integer
    ''' <summary>
    ''' gvNoSeq of the group shown in the detail area. RefreshFeuille sets it from the selected row,
    ''' or to 0 when no row is selected, and the vehicle grid and vehicle buttons act on this group.
    ''' </summary>
    Public NoSeqEnCours As Integer
    Public ActionEnCours As Integer
    Public sTxt_Rech() As String
    ''' <summary>
    ''' Reader reused by RefreshFeuille for each lookup of the selected group, opened through
    ''' LectureFBReader.
    ''' </summary>
    Dim FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown

        dgvRightClickSel(sender, e, DataGridView1)

    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        FormKeyDown(Controls, NB_ChampsRecherche, sMemChampsRecherche)

    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp


        ' A True result from FormKeyUp triggers a reload, so the grid follows the search criteria
        ' as keys are released.
        If FormKeyUp(Controls, NB_ChampsRecherche, sMemChampsRecherche) = True Then
            RefreshGrid()
        End If

    End Sub

    Function RetQueryGrid() As String
        ' The select part comes from the grid field list, table and key; the WHERE part built from
        ' the current search criteria is appended to it.
        RetQueryGrid = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)
        RetQueryGrid = RetQueryGrid & RetClauseWHERE()
    End Function

    Function RetClauseWHERE() As String

        ' RetTexteRech receives this form and GroupBox1 before sTxt_Rech is handed to the WHERE
        ' builder, so this call has to come first.
        RetTexteRech(Me, True, GroupBox1)
        RetClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

    End Function

    ''' <summary>
    ''' Reloads DataGridView1 from RetQueryGrid, restores the user's sort, and formats the columns
    ''' when MiseEnFormeAAppliquer agrees. It then picks the row to select from the options and
    ''' finishes with RefreshFeuille. Each positioning option clears the selection first, so when
    ''' several are given the last one applied wins, in this order: saved rows, last row, first row,
    ''' row index, sequence number.
    ''' </summary>
    Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim gridCol As DataGridViewColumn
        Dim iCol As Integer
        Dim lNoSeqEnCours As Long
        Dim sDirectionTri As String = ""
        Dim sortOrd As System.Windows.Forms.SortOrder

        ' Sort column and order are read before the DataSource is replaced, because the columns
        ' are regenerated from the new table.
        gridCol = DataGridView1.SortedColumn
        sortOrd = DataGridView1.SortOrder

        If sortOrd = SortOrder.Ascending Then
            sDirectionTri = "1"
        ElseIf sortOrd = SortOrder.Descending Then
            sDirectionTri = "2"
        End If

        lNoSeqEnCours = NoSeqEnCours

        Dim m_DataTable As New DataTable

        FillDataGrid(m_DataTable, RetQueryGrid())

        With DataGridView1

            .DataSource = m_DataTable

            If gridCol IsNot Nothing Then

                For iCol = 0 To .ColumnCount - 1

                    ' The saved column object belongs to the old binding, so the column with the
                    ' same name in the new set is the one used to sort.
                    If .Columns(iCol).Name = gridCol.Name Then
                        gridCol = .Columns(iCol)
                        Exit For
                    End If

                Next

                ' Only an ascending or descending sort is replayed; with no sort, sDirectionTri
                ' stays empty and the rows keep the query order.
                If sDirectionTri = "1" Then
                    .Sort(gridCol, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sDirectionTri = "2" Then
                    .Sort(gridCol, System.ComponentModel.ListSortDirection.Descending)
                End If

            End If

            ' Headers, formats and widths are applied only to the first NB_ChampsGrid columns,
            ' taken from the parallel arrays filled in the VisibleChanged handler.
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                For iCol = 0 To NB_ChampsGrid - 1

                    'Mise en forme des entetes de colonne
                    '------------------------------------
                    .Columns(iCol).HeaderText = sTitreChampsGrid(iCol)

                    'Mise en forme des donnees contenues
                    '-----------------------------------
                    If sTypeChampsGrid(iCol) Like "argent*" Or sTypeChampsGrid(iCol) Like "nombre*" Then
                        'Marche pas si définir des colonnes via SQL: FORMAT(v.veNumero2, 'fixed') AS 'Code vehicule'
                        'Solution: le définir ici apres assignation de la source

                        'DataGridViewCellStyle.Format
                        'Currency = "c"
                        'Fixed-point = "f"
                        'General Number = "g"
                        'Number = "n"
                        'Percent = "p"
                        'Scientific = "e"
                        'Hexadecimal = "x"

                        If sTypeChampsGrid(iCol) Like "argent*" Then
                            ' Character 7 of the type is the decimal count: 'argent2' gives format
                            ' 'c2' and 'nombre0' gives 'n0'. With just 'argent', Mid returns an
                            ' empty string and the format is plain 'c'.
                            .Columns(iCol).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(iCol), 7, 1)
                            .Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If

                        If sTypeChampsGrid(iCol) Like "nombre*" Then
                            .Columns(iCol).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(iCol), 7, 1)
                            .Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If

                    End If

                    ' Date and time types map to short date 'd', short time 't' and long time 'T';
                    ' 'texte' columns get no format.
                    Select Case sTypeChampsGrid(iCol)
                        Case "date"
                            .Columns(iCol).DefaultCellStyle.Format = "d"
                            .Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure"
                            .Columns(iCol).DefaultCellStyle.Format = "t"
                            .Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure:ss"
                            .Columns(iCol).DefaultCellStyle.Format = "T"
                            .Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select

                    'Mise en forme de la largeur des colonnes
                    .Columns(iCol).Width = LargeurColGrid(iCol)
                Next
                .Columns(NB_ChampsGrid).Visible = False     'masquage de la colonne contenant le # de sequence
            End If

            .RefreshEdit()

            ' Reselects rows by the grid indexes that RemplirTabl_sTablSelectedRows saved before
            ' the reload, so this relies on the rows keeping their positions.
            If bPointeSurEnregModifie = True Then ' ok
                .ClearSelection()

                For iCol = 0 To NB_SelectedRowsEnCours - 1
                    .Rows(sTablSelectedRows(0, iCol)).Selected = True
                Next

            End If

            If bPointeSurDernierEnreg = True Then   '13
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then  '14 PAS OK` SI SUR PREMIER DES FOSSES
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' Row 0 cannot be targeted because of the > 0 test. An index past the end falls back
            ' to the last row: index 7 with 5 rows selects row 4.
            If NoRowAPointer > 0 And .RowCount > 0 Then

                .ClearSelection()

                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If

            End If


            ' Scans the hidden gvNoSeq column for the requested key and selects the first match;
            ' if no row matches, the selection stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then

                .ClearSelection()

                For iCol = 0 To .Rows.Count - 1
                    If CInt(.Rows(iCol).Cells(NB_ChampsGrid).Value) = NoSeqAPointer Then
                        .Rows(iCol).Selected = True
                        Exit For
                    End If
                Next

            End If

            ' SelectedRows(0) throws when nothing is selected; the exception is swallowed and the
            ' scroll position is left as it is.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch expt As Exception
                'Pas de ligne selectionnee
            End Try
        End With

        ' Called last so that the detail area and the vehicle grid follow the group selected
        ' above.
        RefreshFeuille()

    End Sub

    ''' <summary>
    ''' Fills the detail labels and picture boxes of the selected group from a fresh read of its
    ''' row, then updates NoSeqEnCours. It then reloads the vehicle grid for that group and resets
    ''' the current vehicle.
    ''' </summary>
    Sub RefreshFeuille()


        Dim iChamps As Integer
        Dim NB_OptionsOuverts As Integer

        Dim ListCtrlSource As New List(Of Label)
        Dim CtrlSource As Label

        Dim ListCtrlPicbox As New List(Of PictureBox)
        Dim CtrlPicbox As PictureBox

        ' Detail controls are found by name prefix; the digits after the prefix tie each control
        ' to a position in sChampsFeuille.
        For Each c As Control In Controls
            If TypeOf c Is Label And c.Name Like "Lbl_Feuille*" Then
                ListCtrlSource.Add(c)
            ElseIf TypeOf c Is PictureBox And c.Name Like "PictureBox*" Then
                ListCtrlPicbox.Add(c)
            End If
        Next

        NB_OptionsOuverts = 0

        iChamps = 0

        If DataGridView1.SelectedRows.Count > 0 Then


            ' The key is taken from the hidden column of the first selected row, and the row is
            ' fetched with the sChampsFeuille columns.
            LectureFBReader(FBReader, RetQuerySelonNoSeq(DataGridView1.SelectedRows(0).Cells(NB_ChampsGrid).Value, 0, sChampsFeuille, sTable, sChampsRef), Nothing)

            ' A single Read positions the reader on the first returned row, which the GetValue
            ' calls below use.
            FBReader.Read()

            For iChamps = 0 To NB_ChampsFeuille - 1
                If sTypeChampsFeuille(iChamps) Like "argent*" Or sTypeChampsFeuille(iChamps) Like "nombre*" Or sTypeChampsFeuille(iChamps) = "texte" Or sTypeChampsFeuille(iChamps) = "date" Or sTypeChampsFeuille(iChamps) = "heure" Or sTypeChampsFeuille(iChamps) Like "option*" Or sTypeChampsFeuille(iChamps) = "heure:ss" Or sTypeChampsFeuille(iChamps) = "date/heure" Or sTypeChampsFeuille(iChamps) = "date/heure:ss" Or sTypeChampsFeuille(iChamps) = "chemin_image" Or sTypeChampsFeuille(iChamps) = "bool" Then

                    For Each CtrlSource In ListCtrlSource
                        ' 'Lbl_Feuille' has 11 characters, so characters 12 and 13 are the field
                        ' index: 'Lbl_Feuille3' yields '3' and 'Lbl_Feuille12' yields '12'.
                        If Mid(CtrlSource.Name, 12, 2) = iChamps.ToString Then

                            Select Case sTypeChampsFeuille(iChamps)
                                Case "texte"
                                    CtrlSource.Text = FBReader.GetValue(iChamps).ToString
                                Case "date"
                                    CtrlSource.Text = Format(FBReader.GetDateTime(iChamps), "d")
                                Case "heure"
                                    CtrlSource.Text = Format(FBReader.GetDateTime(iChamps), "t")
                                Case "heure:ss"
                                    CtrlSource.Text = Format(FBReader.GetDateTime(iChamps), "T")
                                Case "chemin_image"
                                    CtrlSource.Text = FBReader.GetValue(iChamps).ToString
                                Case "bool"
                                    ' A value of 1 shows the label and 0 hides it; any other value
                                    ' leaves its visibility unchanged.
                                    If CInt(FBReader.GetValue(iChamps)) = 1 Then
                                        CtrlSource.Visible = True
                                    ElseIf CInt(FBReader.GetValue(iChamps)) = 0 Then
                                        CtrlSource.Visible = False
                                    End If
                            End Select

                            If sTypeChampsFeuille(iChamps) Like "argent*" Or sTypeChampsFeuille(iChamps) Like "nombre*" Then

                                'Currency = "c"
                                'Fixed-point = "f"
                                'General Number = "g"
                                'Number = "n"
                                'Percent = "p"
                                'Scientific = "e"
                                'Hexadecimal = "x"

                                If sTypeChampsFeuille(iChamps) Like "argent*" Then
                                    ' Same decimal rule as the grid: 'argent2' formats with 'c2'.
                                    ' The label is right-aligned afterwards.
                                    CtrlSource.Text = Format(FBReader.GetValue(iChamps), "c" & Mid(sTypeChampsFeuille(iChamps), 7, 1))
                                End If
                                If sTypeChampsFeuille(iChamps) Like "nombre*" Then
                                    CtrlSource.Text = Format(FBReader.GetValue(iChamps), "n" & Mid(sTypeChampsFeuille(iChamps), 7, 1))
                                End If

                                CtrlSource.TextAlign = ContentAlignment.MiddleRight

                            End If

                            If sTypeChampsFeuille(iChamps) Like "option*" Then
                                For s = 0 To NB_TotalRadioButtonsFeuille - 1
                                    ' The entry must match on both the field index and the stored
                                    ' value; when several entries match, the label keeps the text
                                    ' of the last one.
                                    If sListeRadioButtons(s, 0) = iChamps.ToString And sListeRadioButtons(s, 1) = FBReader.GetValue(iChamps).ToString Then
                                        CtrlSource.Text = sListeRadioButtons(s, 2)
                                    End If
                                Next
                            End If

                            Exit For ' Ca pointait sur la derniere fenetre

                        End If
                    Next
                End If

                If sTypeChampsFeuille(iChamps) = "image" Then

                    For Each CtrlPicbox In ListCtrlPicbox
                        ' 'PictureBox' has 10 characters, so characters 11 and 12 give the index.
                        ' Any failure to load the file path clears the image instead of raising an
                        ' error.
                        If Mid(CtrlPicbox.Name, 11, 2) = iChamps.ToString Then
                            Try
                                CtrlPicbox.Image = Image.FromFile(FBReader.GetString(iChamps))
                            Catch
                                CtrlPicbox.Image = Nothing
                            End Try
                        End If
                    Next

                End If

            Next

            ' Column 0 of the row that was read is stored as the current group key.
            NoSeqEnCours = FBReader.GetValue(0)

        Else

            ' With no selection, each detail label whose field is not 'bool' is emptied; labels
            ' for 'bool' fields keep their current visibility.
            For iChamps = 0 To NB_ChampsFeuille - 1

                For Each c As Control In Controls
                    If c.Name = "Lbl_Feuille" & iChamps.ToString And Not sTypeChampsFeuille(iChamps) = "bool" Then
                        c.Text = ""
                        Exit For
                    End If
                Next
            Next

            ' A value of 0 means no group, which makes AjouterVehicule and ModifierEnreg do
            ' nothing.
            NoSeqEnCours = 0

        End If

        ' Reloads the vehicles of the group with formatting requested, then selects the first
        ' vehicle when none is selected.
        RefreshDatagridVehicule(NoSeqEnCours, , , , True)
        RefreshNoSeqVehicule()

    End Sub

    ''' <summary>
    ''' Makes two passes over DataGridView1: the first counts selected rows to size the array, and
    ''' the second stores each row's index and gvNoSeq. With rows 1 and 4 selected, the array holds
    ''' (1, key of row 1) and (4, key of row 4). With no row selected, ReDim (1, -1) leaves an empty
    ''' second dimension and nothing is stored.
    ''' </summary>
    Sub RemplirTabl_sTablSelectedRows()
        'ON COMPTE ET RETOURNE EN TABLEAU TOUS LES ENREGISTREMENTS SELECTIONNES'
        Dim iRows As Integer ' Le numero de la ligne (commence à 1) correspond au numéro de séquence de la BD
        Dim iCol As Integer '  iCol pointe toujours sur le bon numero d'enregistrement dans la table -1 ex: record 5 --> 4
        ' iCol(0) = no de row ds le dataGridView1
        ' iCol(1) = nosequence de la BD à effacer, modif,...

        NB_SelectedRowsEnCours = 0
        For iCol = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(iCol).Selected = True Then
                NB_SelectedRowsEnCours += 1
            End If
        Next

        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)

        iRows = 0

        For iCol = 0 To DataGridView1.RowCount - 1

            If DataGridView1.Rows(iCol).Selected = True Then
                sTablSelectedRows(0, iRows) = iCol
                sTablSelectedRows(1, iRows) = DataGridView1.Rows(iCol).Cells(NB_ChampsGrid).Value
                iRows += 1
            End If
        Next

    End Sub


    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The clicked column's field name is left in gChampsAModifier for the edit dialog before
        ' it opens.
        gChampsAModifier = sChampsGrid(e.ColumnIndex)
        ModifierEnreg()
    End Sub

    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp

        RefreshFeuille()

    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

    Sub btnModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierGroupe.Click
        ModifierEnreg()
    End Sub

    Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterGroupe.Click
        AjouterEnreg()
    End Sub

    Sub AjouterEnreg()

        If bAsFenetreSelection = True Then Exit Sub ' Pas de modif ds fenetre de selection

        ' gNoSeqEnCours at 0 together with gAjout tells the shared edit dialog to create a new
        ' group.
        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        Frm_GestionGroupesVEAjoutModif.ShowDialog()
    End Sub

    Sub ModifierEnreg()

        ' Testing the button means the configuration that disables it also blocks edits started by
        ' a double-click.
        If btnModifierGroupe.Enabled = False Then Exit Sub

        If bAsFenetreSelection = True Then Exit Sub ' Pas de modif ds fenetre de selection

        RemplirTabl_sTablSelectedRows()

        ' The dialog receives the group shown in the detail area; when that key is 0, nothing is
        ' opened.
        gNoSeqEnCours = NoSeqEnCours
        gActionEnCours = gModif

        If gNoSeqEnCours > 0 Then
            Frm_GestionGroupesVEAjoutModif.ShowDialog()
        End If

    End Sub

    Private Sub btnSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerGroupe.Click
        Dim iCol As Integer
        Dim sRep As String

        If bAsFenetreSelection = True Then Exit Sub ' Pas de modif ds fenetre de selection

        RemplirTabl_sTablSelectedRows()

        ' The confirmation appears only when rows are selected. Yes falls through to the delete
        ' loop, while No returns without changes.
        If NB_SelectedRowsEnCours > 0 Then
            sRep = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo).ToString

            Select Case sRep
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If

        For iCol = 0 To NB_SelectedRowsEnCours - 1 ' Passer sur toutes les rangees selectionnees pour les supprimer  '16

            ' Each selected group is removed only if VerifSiEnregPeutEtreSupprime returns True; it
            ' is given a count of the vehicles still assigned to that group.
            If VerifSiEnregPeutEtreSupprime("SELECT COUNT(veNoSeq) FROM Vehicules WHERE VENOGROUPEVEHICULES = " & sTablSelectedRows(1, iCol), sTablSelectedRows(1, iCol), "GroupeVehicules", "GVCODE", "gvNoSeq", ml_string(2457, "groupe")) = True Then
                ExecuteQuery("DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & sTablSelectedRows(1, iCol))
            End If

        Next

        ' The selected row index is read before the reload and passed as NoRowAPointer. The
        ' selection therefore lands at the same position, or on the last row when fewer rows
        ' remain.
        If DataGridView1.RowCount > 1 AndAlso DataGridView1.SelectedRows.Count > 0 Then
            RefreshGrid(, , , , DataGridView1.SelectedRows(0).Index)    '18
        Else
            RefreshGrid()
        End If

    End Sub


    Private Sub ml_UpdateControls() 'Placed by Multilizer

    End Sub

    Public Sub New() 'Placed by Multilizer

        MyBase.New()

        InitializeComponent()

        ' The handler is registered on a shared event, so the Disposed handler removes it;
        ' otherwise the event would keep a reference to this form.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls

    End Sub

    Private Sub Frm_GestionGroupesVE_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        ' Disposing after Close also runs the Disposed handler, which unregisters the language
        ' event.
        Dispose()

    End Sub

    Private Sub Frm_Fournisseurs_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Runs each time the form becomes visible, so all field arrays are rebuilt and the grid is
        ' reloaded on every showing. RefreshGrid depends on these arrays and must run after them.
        If Me.Visible = True Then

            '*******************************************************************
            ' DEFINIR LES CHAMPS POUR LE DATA GRID
            '*******************************************************************        

            ReDim sChampsGrid(NB_ChampsGrid - 1)
            ReDim sTitreChampsGrid(NB_ChampsGrid - 1)
            ReDim sChampsTriGrid(NB_ChampsGrid - 1)

            ReDim sTypeChampsGrid(NB_ChampsGrid - 1)
            ReDim LargeurColGrid(NB_ChampsGrid - 1)

            '*******************************************************************
            ' DEFINIR LES CHAMPS POUR LA FEUILLE
            '*******************************************************************        

            ReDim sChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sTitreChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sTypeChampsFeuille(NB_ChampsFeuille - 1)

            '*******************************************************************
            ' DEFINIR LES CHAMPS POUR LA RECHERCHE
            '*******************************************************************        

            ReDim sChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)

            '**********************************************

            ReDim sTxt_Rech(NB_ChampsRecherche - 1)

            '---------------------------------------------------------
            ' DEFINIR TOUS LES CHAMPS (ETIQUETTES + NOMS DES CHAMPS)
            '---------------------------------------------------------

            sChampsGrid(0) = "gvCode"
            sChampsGrid(1) = "gvDescription"

            ' Header texts come from ml_string by message number, with the French text as the
            ' fallback.
            sTitreChampsGrid(0) = ml_string(2270, "Code")
            sTitreChampsGrid(1) = ml_string(1528, "Description")

            sTypeChampsGrid(0) = "texte"
            sTypeChampsGrid(1) = "texte"

            ' Widths for the two displayed columns, applied by RefreshGrid.
            LargeurColGrid(0) = 150
            LargeurColGrid(1) = 201

            sChampsRecherche(0) = "gvCode"
            sChampsRecherche(1) = "gvDescription"

            ' Each search field is wrapped in UPPER, so 'gvCode' becomes 'UPPER(gvCode)' before it
            ' reaches the WHERE builder.
            For iChamps = 0 To NB_ChampsRecherche - 1
                sChampsRecherche(iChamps) = "UPPER(" & sChampsRecherche(iChamps) & ")"
            Next

            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"

            ' Requests formatting and selects the first row, which also fills the detail area and
            ' vehicle grid through RefreshFeuille.
            RefreshGrid(True, , , True)

            If bSecuriteActive = False Then
                LinkLabel1.Visible = False
            End If

            ' When this setting is 2, the group and vehicle editing buttons and the link are
            ' disabled. ModifierEnreg and LinkLabel1_LinkClicked test btnModifierGroupe, so
            ' double-clicks and link clicks are blocked too.
            If gNA_CONFIG_GestionGroupesVE = 2 Then
                btnAjouterGroupe.Enabled = False
                btnSupprimerGroupe.Enabled = False
                btnModifierGroupe.Enabled = False

                btnAjouterVehicule.Enabled = False
                btnSupprimerVehicule.Enabled = False
                LinkLabel1.Enabled = False

            End If

        End If
    End Sub

    Private Sub btnAjouterVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterVehicule.Click
        AjouterVehicule()

    End Sub

    Sub AjouterVehicule()

        If NoSeqEnCours = 0 Then Exit Sub ' Aucun groupe selectionne

        gNoVehiculeSelEnCours = 9999999
        gsNoVehiculeMultiSelEnCours = ""
        ' bProvFrm_GestionGroupesVE is True only while the selection dialog is open. The dialog's
        ' flags are set before ShowDialog and put back after it, so later users of the same form
        ' instance see their defaults.
        bProvFrm_GestionGroupesVE = True

        Frm_SelVehicule.bAllowMultiSelect = True
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        Frm_SelVehicule.bAllowMultiSelect = False

        bProvFrm_GestionGroupesVE = False

        ' The chosen vehicle keys come back as a comma list in gsNoVehiculeMultiSelEnCours; an
        ' empty string means nothing was chosen.
        If gsNoVehiculeMultiSelEnCours <> "" Then

            Dim TablVehicules As Array
            Dim iVehicule As Integer

            ' Replace with start 1 and count 1 removes only the first comma: ',12,15' becomes
            ' '12,15', which splits into '12' and '15'.
            TablVehicules = Split(Replace(gsNoVehiculeMultiSelEnCours, ",", "", 1, 1), ",")

            For iVehicule = 0 To TablVehicules.Length - 1
                ' Each chosen vehicle is moved into the current group by overwriting its group
                ' key.
                ExecuteQuery("UPDATE Vehicules SET veNoGroupeVehicules = " & NoSeqEnCours.ToString & " WHERE veNoSeq = " & TablVehicules(iVehicule).ToString)
            Next

            ' After the loop, iVehicule equals the array length, so iVehicule - 1 is the last key.
            ' That key is passed as NoSeqAPointer to select the vehicle, with formatting on.
            RefreshDatagridVehicule(NoSeqEnCours, , , , True, , TablVehicules(iVehicule - 1))
            RefreshNoSeqVehicule()
        End If

    End Sub

    Private Sub btnSupprimerVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerVehicule.Click

        Dim iCol As Integer
        Dim sRep As String

        RemplirTabl_sTablSelectedRowsVehicule()

        If NB_SelectedRowsEnCoursVehicule > 0 Then
            sRep = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString

            Select Case sRep
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If

        For iCol = 0 To NB_SelectedRowsEnCoursVehicule - 1 ' Passer sur toutes les rangees selectionnees pour les supprimer  '16

            ' Vehicles are only detached by setting their group key to 0; the vehicle rows
            ' themselves stay in the table.
            ExecuteQuery("UPDATE Vehicules SET VENOGROUPEVEHICULES = 0 WHERE veNoSeq = " & sTablSelectedRowsVehicule(1, iCol))

        Next

        ' The fourth optional argument is bPointeSurPremierEnreg, so the first remaining vehicle
        ' gets selected.
        RefreshDatagridVehicule(NoSeqEnCours, , , True)
        RefreshNoSeqVehicule()

    End Sub

    Sub RefreshNoSeqVehicule()

        ' Forces a selection whenever rows exist, so NoSeqEnCoursVehicule is 0 only for an empty
        ' grid, and the grid is disabled in that case.
        If dgvVehicule.Rows.Count > 0 And dgvVehicule.SelectedRows.Count = 0 Then dgvVehicule.Rows(0).Selected = True

        If dgvVehicule.SelectedRows.Count > 0 Then
            NoSeqEnCoursVehicule = dgvVehicule.SelectedRows(0).Cells("veNoSeq").Value
            dgvVehicule.Enabled = True
        Else
            NoSeqEnCoursVehicule = 0
            dgvVehicule.Enabled = False
        End If

    End Sub

    Private Sub dgvVehicule_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvVehicule.CellMouseUp
        RefreshNoSeqVehicule()
    End Sub

    Private Sub dgvVehicule_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvVehicule.KeyUp
        RefreshNoSeqVehicule()
    End Sub

    Private Sub dgvVehicule_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvVehicule.DataBindingComplete
        UpdDGVEtatVehicule()
    End Sub

    Sub UpdDGVEtatVehicule()

    End Sub

    ''' <summary>
    ''' Reloads dgvVehicule with the vehicles of group NoGroupe and mirrors RefreshGrid: it restores
    ''' the sort, applies optional formatting, then applies the selection options, where the last
    ''' applicable one wins. It ends with RefreshNoSeqVehicule.
    ''' </summary>
    Sub RefreshDatagridVehicule(ByVal NoGroupe As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim gridCol As DataGridViewColumn
        Dim iCol As Integer
        Dim sDirectionTri As String = ""
        Dim sortOrd As System.Windows.Forms.SortOrder

        ' This local shadows the form's sChampsRef, so key lookups inside this method use veNoSeq
        ' rather than gvNoSeq.
        Dim sChampsRef As String = "veNoSeq"

        gridCol = dgvVehicule.SortedColumn
        sortOrd = dgvVehicule.SortOrder

        If sortOrd = SortOrder.Ascending Then
            sDirectionTri = "1"
        ElseIf sortOrd = SortOrder.Descending Then
            sDirectionTri = "2"
        End If

        Dim m_DataTable As New DataTable

        ' The left joins add the type and department descriptions, and the Vehicule column joins
        ' maker, model and year with '/' using the || operator. The filter on gvNoSeq keeps only
        ' vehicles of this group, and veNoSeq is selected last so it lands at column 5.
        FillDataGrid(m_DataTable, "SELECT veNumero2, stvDescription, (veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule, veImmatriculation, sdeDescription, veNoSeq FROM Vehicules " & _
                 "LEFT JOIN SF_TypeVehicule ON veNoSF_TypeVehicule = stvNoSeq " & _
                 "LEFT JOIN SF_Departement ON veNoSF_Departement = sdeNoSeq " & _
                 "LEFT JOIN GroupeVehicules ON gvNoSeq = veNoGroupeVehicules " & _
                 "WHERE  gvNoSeq = " & NoGroupe.ToString)

        With dgvVehicule

            .DataSource = m_DataTable

            If gridCol IsNot Nothing Then

                For iCol = 0 To .ColumnCount - 1

                    If .Columns(iCol).Name = gridCol.Name Then
                        gridCol = .Columns(iCol)
                        Exit For
                    End If

                Next

                If sDirectionTri = "1" Then
                    .Sort(gridCol, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sDirectionTri = "2" Then
                    .Sort(gridCol, System.ComponentModel.ListSortDirection.Descending)
                End If

            End If


            ' Column positions follow the SELECT order: columns 0 (unit number) through 4
            ' (department) are shown, and column 5 holds the key.
            If MiseEnFormeAAppliquer(dgvVehicule, bMiseEnFormeVisuelle) Then

                'Modif visuel
                '** N° unité et description

                .Columns(0).HeaderText = ml_string(2088, "# d'unité")
                .Columns(1).HeaderText = ml_string(1469, "Type de véhicule")
                .Columns(2).HeaderText = ml_string(2089, "Marque/Modèle/Année")
                .Columns(3).HeaderText = ml_string(2087, "Plaque")
                .Columns(4).HeaderText = ml_string(2265, "Département")

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).Visible = False
                ' Column 5 is hidden but named veNoSeq, so the Cells("veNoSeq") lookups here and
                ' in the other vehicle methods find it.
                .Columns(5).Name = sChampsRef
                .Columns(0).Width = 62
                .Columns(1).Width = 100
                .Columns(2).Width = 220
                .Columns(3).Width = 103
                .Columns(4).Width = 103

            End If

            .RefreshEdit()

            ' Restores rows from sTablSelectedRowsVehicule by grid index, following the same rule
            ' as RefreshGrid.
            If bPointeSurEnregModifie = True Then ' ok
                .ClearSelection()

                For iCol = 0 To NB_SelectedRowsEnCoursVehicule - 1
                    .Rows(sTablSelectedRowsVehicule(0, iCol)).Selected = True
                Next

            End If

            If bPointeSurDernierEnreg = True Then   '13
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then  '14 PAS OK` SI SUR PREMIER DES FOSSES
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            If NoRowAPointer > 0 And .RowCount > 0 Then

                .ClearSelection()

                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If

            End If

            If NoSeqAPointer > 0 And .RowCount > 0 Then

                .ClearSelection()

                For iCol = 0 To .Rows.Count - 1
                    If CInt(.Rows(iCol).Cells(sChampsRef).Value) = NoSeqAPointer Then
                        .Rows(iCol).Selected = True
                        Exit For
                    End If
                Next

            End If

            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch expt As Exception
                'Pas de ligne selectionnee
            End Try

        End With

        ' Called after the selection is set, so NoSeqEnCoursVehicule matches the selected vehicle,
        ' or the first row when nothing was selected.
        RefreshNoSeqVehicule()

    End Sub

    ''' <summary>
    ''' Same two-pass build as RemplirTabl_sTablSelectedRows, but on dgvVehicule and reading the key
    ''' by column name.
    ''' </summary>
    Sub RemplirTabl_sTablSelectedRowsVehicule()
        'ON COMPTE ET RETOURNE EN TABLEAU TOUS LES ENREGISTREMENTS SELECTIONNES'
        Dim iRows As Integer ' Le numero de la ligne (commence à 1) correspond au numéro de séquence de la BD
        Dim iCol As Integer '  iCol pointe toujours sur le bon numero d'enregistrement dans la table -1 ex: record 5 --> 4
        ' iCol(0) = no de row ds le dataGridView1
        ' iCol(1) = nosequence de la BD à effacer, modif,...

        NB_SelectedRowsEnCoursVehicule = 0
        For iCol = 0 To dgvVehicule.RowCount - 1
            If dgvVehicule.Rows(iCol).Selected = True Then
                NB_SelectedRowsEnCoursVehicule += 1
            End If
        Next

        ReDim sTablSelectedRowsVehicule(1, NB_SelectedRowsEnCoursVehicule - 1)

        iRows = 0

        For iCol = 0 To dgvVehicule.RowCount - 1

            If dgvVehicule.Rows(iCol).Selected = True Then

                sTablSelectedRowsVehicule(0, iRows) = iCol

                ' A DBNull key is stored as 0 so that the conversion to Integer does not fail.
                If dgvVehicule.Rows(iCol).Cells("veNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsVehicule(1, iRows) = 0
                Else
                    sTablSelectedRowsVehicule(1, iRows) = dgvVehicule.Rows(iCol).Cells("veNoSeq").Value
                End If

                iRows += 1
            End If
        Next

    End Sub

    Private Sub Frm_GestionGroupesVE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Opens the group users dialog only when group editing is enabled.
        If btnModifierGroupe.Enabled = False Then Exit Sub

        Frm_GroupeVE_Usagers.ShowDialog()
    End Sub

    Private Sub Frm_GestionGroupesVE_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating

    End Sub
End Class
