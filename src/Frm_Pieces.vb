' Lists parts and equipment from the Pieces table, joined to their suppliers, in a grid filtered
' by five uppercase search fields. The form serves either as a management window (add, edit,
' delete, Excel import) or as a picker. The Load handler fills the parallel field arrays, then
' RefreshGrid builds SQL through RetQueryGrid and RetClauseWHERE, binds the result, restores sort
' and selection, and calls RefreshFeuille. RefreshFeuille reads the selected row's key into
' NoSeqEnCours. Edit, delete and confirm all work from that key or from column 8 of the selected
' rows, which RemplirTabl_sTablSelectedRows snapshots. Column widths and window size live in
' shared globals and are written back to the configuration file when they change or the form
' closes.
Imports System.Data
Imports System.Drawing.Printing
Imports System.Data.OleDb

Public Class Frm_Pieces
    'bAsFenetreSelection = True: Sert de fenetre de sélection et false, de fenetre de gestion
    Public bAsFenetreSelection As Boolean = False

    'Tableau contenant les champs de la grille
    Private Const NB_ChampsGrid As Integer = 8
    ''' <summary>
    ''' Parallel arrays indexed 0 to NB_ChampsGrid - 1: the SQL expression, header, type and width
    ''' of one grid column share an index, and grid column Cnt is formatted from entry Cnt.
    ''' </summary>
    Private sChampsGrid() As String
    Private sTitreChampsGrid() As String
    Private sChampsTriGrid() As String
    ''' <summary>
    ''' Widths start from per-type defaults in the Load handler and are then overwritten by the
    ''' saved global widths before RefreshGrid applies them.
    ''' </summary>
    Private LargeurColGrid() As Double
    Private sTypeChampsGrid() As String

    'Tableau contenant les champs de la feuille
    Public Const NB_ChampsFeuille As Integer = 0
    ''' <summary>
    ''' With NB_ChampsFeuille at 0, these arrays are empty after ReDim (upper bound -1), so
    ''' RefreshFeuille's per-field loop has nothing to fill.
    ''' </summary>
    Public sChampsFeuille() As String
    Public sTitreChampsFeuille() As String
    Public sTypeChampsFeuille() As String

    'Tableau contenant les champs de recherche
    Public Const NB_ChampsRecherche As Integer = 5
    ''' <summary>
    ''' Entries are wrapped in UPPER during Load, and RetClauseWHERE may replace entry 0 for the
    ''' rest of the form's life.
    ''' </summary>
    Private sChampsRecherche() As String
    Private sTitreChampsRecherche() As String
    Private sTypeChampsRecherche() As String
    ''' <summary>
    ''' Handed to FormKeyDown and FormKeyUp on every key event, so its contents persist between
    ''' keystrokes.
    ''' </summary>
    Private sMemChampsRecherche() As String

    'Tableau contenant les groupes d'options à 2 niveaux (optionboxes comparés à une correspondance textuelle)
    Public Const NB_GroupeOptions As Integer = 0
    Private NB_TotalRadioButtonsFeuille As Integer
    ''' <summary>
    ''' RefreshFeuille reads each row as (field index, stored value, display text);
    ''' NB_TotalRadioButtonsFeuille bounds that scan.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    'Tableau des données spécifiques à la read du form
    Public sTable As String = "Pieces JOIN Fournisseurs ON foNoSeq = piNoFourn"
    ''' <summary>
    ''' sTable is the joined source used for reads, and RetQueryGrid may overwrite it; deletes go
    ''' against sTableSeule alone, keyed by sChampsRef.
    ''' </summary>
    Public sTableSeule As String = "Pieces"
    Public sChampsRef As String = "piNoSeq"
    ''' <summary>
    ''' RetClauseWHERE passes this field on; RetQueryGrid declares a local of the same name for its
    ''' vehicle filter, which shadows this field there.
    ''' </summary>
    Public sClauseGroupBy As String = ""

    Private NB_SelectedRowsEnCours As Integer
    ''' <summary>
    ''' Filled by RemplirTabl_sTablSelectedRows: row 0 holds grid row indexes, row 1 holds record
    ''' keys, and NB_SelectedRowsEnCours counts the used columns.
    ''' </summary>
    Private sTablSelectedRows(,) As Integer

    ''' <summary>
    ''' Key of the record shown by RefreshFeuille, 0 when nothing is selected; ModifierEnreg and OK
    ''' both require it to be greater than 0.
    ''' </summary>
    Public NoSeqEnCours As Integer
    Public ActionEnCours As Integer

    Private labels As New List(Of Label)
    Private pictures As New List(Of PictureBox)


    Public sTxt_Rech() As String

    ''' <summary>
    ''' One reader reused by every RefreshFeuille call through LectureFBReader.
    ''' </summary>
    Private FBReader As OleDbDataReader
    Private FbComm As New OleDbCommand()

    ''' <summary>
    ''' Stores the window size into slots 95 and 96 of gTablFichier and writes the whole array to
    ''' the configuration file, so the next Load can restore the size.
    ''' </summary>
    Private Sub Frm_Entretiens_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        g95LargFenetrePieces = TailleNormale(Me).Width
        g96HautFenetrePieces = TailleNormale(Me).Height
        gTablFichier(95) = g95LargFenetrePieces.ToString
        gTablFichier(96) = g96HautFenetrePieces.ToString
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter goes to OK in both modes; OK only warns unless a record key is current.
        If e.KeyChar = ChrW(Keys.Enter) Then
            OK()
        End If
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub

    ''' <summary>
    ''' Order matters: the field arrays must be filled and LoadControles must run before
    ''' RefreshGrid, because RefreshGrid formats from those arrays and RefreshFeuille walks the
    ''' collected labels.
    ''' </summary>
    Private Sub Frm_Entretien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Cnt As Integer


        '------------------------------------------------------------------------------------------
        'INITIALISATIONS DU FORMULAIRE
        '------------------------------------------------------------------------------------------

        'Réservation de l'espace pour le tableau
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

        ' Sized to match the search fields; RetClauseWHERE pairs its entries with sChampsRecherche
        ' by index.
        ReDim sTxt_Rech(NB_ChampsRecherche - 1)

        '------------------------------------------------------------------------------------------
        'Définition des champs de la grille
        '------------------------------------------------------------------------------------------

        sChampsGrid(0) = "PIQTEENMAIN"
        ' The CASE turns piTypePiece into a label: 1 gives the part text, 2 gives the equipment
        ' text, and any other value gives NULL. The whole expression passes through ml_string with
        ' this text as its default.
        sChampsGrid(1) = ml_string(2463, "(CASE WHEN piTypePiece = 1 THEN 'Pièce' WHEN piTypePiece = 2 THEN 'Matériel' END) AS TypePiece")
        sChampsGrid(2) = "piNumero"
        sChampsGrid(3) = "piDescription"
        sChampsGrid(4) = "piCout"
        sChampsGrid(5) = "piDateMAJPrix"
        sChampsGrid(6) = "foNom"
        sChampsGrid(7) = "piManufacturier"

        sTitreChampsGrid(0) = ml_string(2320, "Qté")
        sTitreChampsGrid(1) = ml_string(1665, "Type")
        sTitreChampsGrid(2) = ml_string(1529, "Numéro")
        sTitreChampsGrid(3) = ml_string(1528, "Description")
        sTitreChampsGrid(4) = ml_string(2377, "Prix un.")
        sTitreChampsGrid(5) = ml_string(2376, "Prix mis à jour le")
        sTitreChampsGrid(6) = ml_string(1680, "Fournisseur")
        sTitreChampsGrid(7) = ml_string(1681, "Manufacturier")

        sTypeChampsGrid(0) = "nombre2"
        sTypeChampsGrid(1) = "texte"
        sTypeChampsGrid(2) = "texte"
        sTypeChampsGrid(3) = "texte"
        sTypeChampsGrid(4) = "argent2"
        sTypeChampsGrid(5) = "date"
        sTypeChampsGrid(6) = "texte"
        sTypeChampsGrid(7) = "texte"

        ' Default width by type; for example, 'argent2' matches 'argent*' and gets 80, while a
        ' type with no match keeps 0.
        For Cnt = 0 To NB_ChampsGrid - 1 Step 1
            If sTypeChampsGrid(Cnt) = "texte" Then LargeurColGrid(Cnt) = 100
            If sTypeChampsGrid(Cnt) = "date" Then LargeurColGrid(Cnt) = 80
            If sTypeChampsGrid(Cnt) = "heure" Then LargeurColGrid(Cnt) = 45
            If sTypeChampsGrid(Cnt) = "heure:ss" Then LargeurColGrid(Cnt) = 60
            If sTypeChampsGrid(Cnt) Like "argent*" Then LargeurColGrid(Cnt) = 80
            If sTypeChampsGrid(Cnt) Like "nombre*" Then LargeurColGrid(Cnt) = 80
            If sTypeChampsGrid(Cnt) = "chemin_image" Then LargeurColGrid(Cnt) = 200
        Next

        ' Each of the eight entries is overwritten here by its saved global width, which takes
        ' precedence over the type defaults above.
        LargeurColGrid(0) = g87LargColonnePieces0
        LargeurColGrid(1) = g88LargColonnePieces1
        LargeurColGrid(2) = g89LargColonnePieces2
        LargeurColGrid(3) = g90LargColonnePieces3
        LargeurColGrid(4) = g91LargColonnePieces4
        LargeurColGrid(5) = g92LargColonnePieces5
        LargeurColGrid(6) = g93LargColonnePieces6
        LargeurColGrid(7) = g94LargColonnePieces7

        ' A saved size of 0 or less keeps the designer size.
        If g95LargFenetrePieces > 0 Then Me.Width = g95LargFenetrePieces
        If g96HautFenetrePieces > 0 Then Me.Height = g96HautFenetrePieces

        '------------------------------------------------------------------------------------------
        'Définition des champs de recherche
        '------------------------------------------------------------------------------------------
        sChampsRecherche(0) = "(CASE WHEN piTypePiece = 1 THEN 'Pièce' WHEN piTypePiece = 2 THEN 'Matériel' END)"
        sChampsRecherche(1) = "piNumero"
        sChampsRecherche(2) = "piDescription"
        sChampsRecherche(3) = "foNom"
        sChampsRecherche(4) = "piManufacturier"

        ' Wraps each search expression so matching compares uppercase text; for example, piNumero
        ' becomes UPPER(piNumero). The bound 4 equals NB_ChampsRecherche - 1.
        For Cnt = 0 To 4
            sChampsRecherche(Cnt) = "UPPER(" & sChampsRecherche(Cnt) & ")"
        Next

        sTypeChampsRecherche(0) = "texte"
        sTypeChampsRecherche(1) = "texte"
        sTypeChampsRecherche(2) = "texte"
        sTypeChampsRecherche(3) = "texte"
        sTypeChampsRecherche(4) = "texte"

        '------------------------------------------------------------------------------------------
        'Déclaration des composantes
        '------------------------------------------------------------------------------------------

        LoadControles()

        '------------------------------------------------------------------------------------------
        'Chargement du datagrid
        '------------------------------------------------------------------------------------------

        RefreshGrid(True, False, False, True)

        ' Selection mode hides the editing buttons and shows OK and Cancel; management mode does
        ' the reverse.
        If bAsFenetreSelection = True Then
            btnAjouter.Visible = False
            btnModifier.Visible = False
            btnSupprimer.Visible = False
            btnQuitter.Visible = False
            btnOK.Visible = True
            btnAnnuler.Visible = True
            Me.Text = ml_string(2378, "Sélection de pièce/matériel")
        Else
            btnAjouter.Visible = True
            btnModifier.Visible = True
            btnSupprimer.Visible = True
            btnQuitter.Visible = True
            btnOK.Visible = False
            btnAnnuler.Visible = False
            Me.Text = ml_string(1661, "Pièces et matériel")
        End If

        ' Access level 2 disables add, edit and delete; because ModifierEnreg returns when
        ' btnModifier is disabled, editing by double-click is blocked too.
        If gNA_CONFIG_ListePiecesMateriel = 2 Then
            btnAjouter.Enabled = False
            btnSupprimer.Enabled = False
            btnModifier.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Maps the column index to its global and gTablFichier slot (column 0 to slot 87 through
    ''' column 7 to slot 94), then rewrites the whole file on every width change. That includes
    ''' changes RefreshGrid causes when it assigns widths. Column 8 matches no case but still
    ''' triggers a write.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged

        'Sauvegarde de la largeur des colonnes
        Select Case e.Column.Index
            Case 0
                g87LargColonnePieces0 = e.Column.Width
                gTablFichier(87) = g87LargColonnePieces0.ToString
            Case 1
                g88LargColonnePieces1 = e.Column.Width
                gTablFichier(88) = g88LargColonnePieces1.ToString
            Case 2
                g89LargColonnePieces2 = e.Column.Width
                gTablFichier(89) = g89LargColonnePieces2.ToString
            Case 3
                g90LargColonnePieces3 = e.Column.Width
                gTablFichier(90) = g90LargColonnePieces3.ToString
            Case 4
                g91LargColonnePieces4 = e.Column.Width
                gTablFichier(91) = g91LargColonnePieces4.ToString
            Case 5
                g92LargColonnePieces5 = e.Column.Width
                gTablFichier(92) = g92LargColonnePieces5.ToString
            Case 6
                g93LargColonnePieces6 = e.Column.Width
                gTablFichier(93) = g93LargColonnePieces6.ToString
            Case 7
                g94LargColonnePieces7 = e.Column.Width
                gTablFichier(94) = g94LargColonnePieces7.ToString
        End Select

        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Shares sMemChampsRecherche with the KeyUp handler below.
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub


    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim bRetVal As Boolean
        ' The grid reloads only when FormKeyUp returns True; otherwise the list stays as it is.
        bRetVal = FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
        If bRetVal = True Then
            RefreshGrid()
        End If

    End Sub

    ''' <summary>
    ''' Builds the full grid query in three parts: the select from RetQueryGridSelonRech, the filter
    ''' from RetClauseWHERE, then a GROUP BY naming piNoSeq and every grouped grid column.
    ''' </summary>
    Public Function RetQueryGrid() As String
        Dim sTxt As String
        Dim sClauseGroupBy As String

        ' When the form is opened from Frm_Main, sTable is rewritten to LEFT JOIN that vehicle's
        ' DetailPiecesVe rows, and dpvNoVE IS NULL keeps only parts not yet linked to it. The
        ' assignment to sTable persists, so RefreshFeuille reads through this join too.
        If bProvFrm_Main = True Then
            sTable = " Pieces JOIN Fournisseurs ON piNoFourn = foNoSeq LEFT JOIN DetailPiecesVe ON dpvNoPieces = piNoSeq AND dpvNoVE = " & Frm_Main.NoSeqEnCours.ToString
            sClauseGroupBy = " AND dpvNoVE IS NULL"
        Else
            sClauseGroupBy = ""
        End If

        sTxt = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)
        ' The local sClauseGroupBy is appended right after the filter text; a part already linked
        ' to the vehicle has a non-null dpvNoVE and drops out.
        sTxt = sTxt & RetClauseWHERE() & sClauseGroupBy & " GROUP BY piNoSeq, PIQTEENMAIN, piTypePiece, piNumero, piDescription, piCout, piDateMAJPrix, foNom, piManufacturier"

        Return sTxt
    End Function

    Public Function RetClauseWHERE() As String
        Dim sTxt As String

        ' Called before the override below, so when the override applies, entry 0 set there is
        ' what RetClauseWHERESelonRech receives.
        RetTexteRech(Me, True, GroupBox1)

        ' When called from the maintenance detail form, the first digit of gNoPieceSelEnCours
        ' forces the type filter. A value such as 812 matches '8*' and restricts to piTypePiece 1;
        ' a value such as 705 matches '7*' and restricts to 2. Entry 0 of sChampsRecherche loses
        ' its UPPER(CASE ...) form permanently.
        If bProvFrm_DetailEntretienAjoutModif = True And gNoPieceSelEnCours.ToString Like "8*" = True Then
            sTxt_Rech(0) = "1"
            sChampsRecherche(0) = "piTypePiece"

        ElseIf bProvFrm_DetailEntretienAjoutModif = True And gNoPieceSelEnCours.ToString Like "7*" = True Then
            sTxt_Rech(0) = "2"
            sChampsRecherche(0) = "piTypePiece"

        End If

        sTxt = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

        Return sTxt
    End Function

    ''' <summary>
    ''' Optional integers defaulting to Nothing arrive as 0, and the &gt; 0 tests below treat 0 as
    ''' absent, so row 0 or key 0 cannot be targeted through these two parameters. The selection
    ''' options are applied in order, and a later one replaces the selection made by an earlier one.
    ''' </summary>
    Public Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal NoRowAPointer As Integer = Nothing, Optional ByVal NoSeqAPointer As Integer = Nothing)
        Dim Cnt As Integer
        Dim sOrdreTri As String = ""

        Dim NoSeqMem As Long

        ' The sort column and direction are captured before rebinding so the user's sort survives
        ' the reload.
        Dim Icolonne As DataGridViewColumn = DataGridView1.SortedColumn
        Dim iOrdre As System.Windows.Forms.SortOrder = DataGridView1.SortOrder

        'Memorisation de sOrdreTri et du NoSeq en cours avant le refresh
        If iOrdre = System.Windows.Forms.SortOrder.Ascending Then
            sOrdreTri = "1"
        ElseIf iOrdre = System.Windows.Forms.SortOrder.Descending Then
            sOrdreTri = "2"
        End If
        NoSeqMem = NoSeqEnCours

        Dim dstGrid As New DataTable
        Dim SQLTxt As String

        SQLTxt = RetQueryGrid()

        FillDataGrid(dstGrid, SQLTxt)

        With DataGridView1
            .DataSource = dstGrid

            '----------------------------
            'MISE EN FORME DE LA GRILLE
            '----------------------------

            If Icolonne IsNot Nothing Then
                ' The column is found again by name among the columns present after rebinding, and
                ' that object is passed to Sort.
                For i As Integer = 0 To .ColumnCount - 1
                    If .Columns(i).Name = Icolonne.Name Then
                        Icolonne = .Columns(i)

                        Exit For
                    End If
                Next

                If sOrdreTri = "1" Then
                    .Sort(Icolonne, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sOrdreTri = "2" Then
                    .Sort(Icolonne, System.ComponentModel.ListSortDirection.Descending)
                End If

            End If


            ' Formatting runs only when MiseEnFormeAAppliquer returns True for the flag passed in,
            ' and the Load handler passes True. Column 8, one past the eight defined fields, stays
            ' bound but hidden; other methods read record keys from Cells(8).
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                'Mise en forme de la grille
                For Cnt = 0 To NB_ChampsGrid - 1

                    'Mise en forme des titres de colonnes
                    .Columns(Cnt).HeaderText = sTitreChampsGrid(Cnt)

                    'Mise en forme de l'alignement des données
                    If sTypeChampsGrid(Cnt) Like "argent*" Or sTypeChampsGrid(Cnt) Like "nombre*" Then
                        If sTypeChampsGrid(Cnt) Like "argent*" Then
                            ' The digit after the six-letter type name becomes the precision:
                            ' 'argent2' gives format c2 (currency, two decimals), and 'nombre2'
                            ' gives n2.
                            .Columns(Cnt).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(Cnt), 7, 1)
                            .Columns(Cnt).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                        If sTypeChampsGrid(Cnt) Like "nombre*" Then
                            .Columns(Cnt).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(Cnt), 7, 1)
                            .Columns(Cnt).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If

                    End If
                    Select Case sTypeChampsGrid(Cnt)
                        Case "date"
                            .Columns(Cnt).DefaultCellStyle.Format = "d"
                            .Columns(Cnt).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure"
                            .Columns(Cnt).DefaultCellStyle.Format = "t"
                            .Columns(Cnt).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "heure:ss"
                            .Columns(Cnt).DefaultCellStyle.Format = "T"
                            .Columns(Cnt).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select

                    ' Assigning a width raises ColumnWidthChanged when the width actually changes,
                    ' which saves the configuration file again.
                    .Columns(Cnt).Width = CInt(LargeurColGrid(Cnt))
                Next

                'Rendre invisible la colonne de liaison
                .Columns(8).Visible = False
            End If

            .RefreshEdit()

            ' Reselects the rows snapshotted by RemplirTabl_sTablSelectedRows by row index,
            ' skipping indexes now past the end; it restores positions, not keys.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()

                For Cnt = 0 To NB_SelectedRowsEnCours - 1
                    If .Rows.Count > sTablSelectedRows(0, Cnt) Then
                        .Rows(sTablSelectedRows(0, Cnt)).Selected = True
                    End If
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            ' Unlike the last-record case, the selection is cleared only when there is a row to
            ' select.
            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' Example: after one of 6 rows is deleted with index 5 passed, the grid holds 5 rows
            ' (indexes 0 to 4), so 5 > 4 and row 4 is selected.
            If NoRowAPointer > 0 And .RowCount > 0 Then

                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Scans Cells(8) for the key and selects the first match; if none matches, the
            ' selection stays cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For Cnt = 0 To .Rows.Count - 1
                    If CInt(.Rows(Cnt).Cells(8).Value) = NoSeqAPointer Then
                        .Rows(Cnt).Selected = True
                        Exit For
                    End If
                Next
            End If

            Try
                ' SelectedRows(0) throws whenever no row is selected, so the catch also covers a
                ' filled grid with no selection.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
                'On ne fait rien. C'est de cette façon qu'on 
                'empeche l'erreur d'apparaitre quand la grid est vide
            End Try

        End With

        'Rafraichissement de la feuille
        RefreshFeuille()

    End Sub

    ''' <summary>
    ''' Only direct children of the form are scanned, so labels or pictures inside containers such
    ''' as GroupBox1 are not collected.
    ''' </summary>
    Public Sub LoadControles()
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is Label And ctl.Name Like "Lbl_Feuille*" Then
                labels.Add(CType(ctl, Label))
            ElseIf TypeOf ctl Is PictureBox And ctl.Name Like "PictureBox*" Then
                pictures.Add(CType(ctl, PictureBox))
            End If
        Next
        For Each ctl In labels
            ' 'Lbl_Feuille' has 11 characters, so characters 12 and 13 hold the field index:
            ' Lbl_Feuille3 gets Tag 3, and Lbl_Feuille12 gets 12. The clearing branch of
            ' RefreshFeuille uses this Tag to look up the field type.
            ctl.Tag = Val(Mid(ctl.Name, 12, 2))
        Next
    End Sub

    ''' <summary>
    ''' Reads the record whose key is in Cells(8) of the first selected row, copies each field into
    ''' the label named with that field's index, and stores the key in NoSeqEnCours. With no
    ''' selection, it blanks text labels, hides bool labels and resets the key to 0.
    ''' </summary>
    Public Sub RefreshFeuille()
        Dim i, j As Integer
        Dim ctl As Control

        If DataGridView1.SelectedRows.Count > 0 Then
            'MODIFICATION DANS LE RECORDSET
            LectureFBReader(FBReader, RetQuerySelonNoSeq(CLng(DataGridView1.SelectedRows(0).Cells(8).Value), 0, sChampsFeuille, sTable, sChampsRef), Nothing)
            FBReader.Read()

            ' With NB_ChampsFeuille at 0, this loop runs zero times and only the key and counter
            ' below are set.
            For i = 0 To NB_ChampsFeuille - 1 Step 1
                'On avance dans les onglets dans l'ordre
                If sTypeChampsFeuille(i) Like "argent*" Or _
                sTypeChampsFeuille(i) Like "nombre*" Or _
                sTypeChampsFeuille(i) = "texte" Or _
                sTypeChampsFeuille(i) = "date" Or _
                sTypeChampsFeuille(i) = "heure" Or sTypeChampsFeuille(i) Like "option*" Or _
                sTypeChampsFeuille(i) = "heure:ss" Or _
                sTypeChampsFeuille(i) = "date/heure" Or _
                sTypeChampsFeuille(i) = "date/heure:ss" Or _
                sTypeChampsFeuille(i) = "chemin_image" Or _
                sTypeChampsFeuille(i) = "bool" Then

                    For Each ctl In labels
                        ' Matches a label by the two characters after 'Lbl_Feuille' against the
                        ' field index written as text.
                        If Mid(ctl.Name, 12, 2) = i.ToString Then
                            Select Case sTypeChampsFeuille(i)
                                Case "texte"
                                    ctl.Text = FBReader.GetValue(i).ToString
                                Case "date"
                                    ' A null date leaves the label empty.
                                    If FBReader(i) Is DBNull.Value Then
                                        ctl.Text = "N/D"
                                        ctl.Text = ""
                                    Else
                                        ctl.Text = Format(FBReader.GetDateTime(i), "d")
                                    End If
                                Case "heure"
                                    ctl.Text = Format(FBReader.GetDateTime(i), "t")
                                Case "heure:ss"
                                    ctl.Text = Format(FBReader.GetDateTime(i), "T")
                                Case "chemin_image"
                                    ctl.Text = FBReader.GetValue(i).ToString
                                Case "bool"
                                    ' 1 shows the label and 0 hides it; any other value leaves
                                    ' visibility as it was.
                                    If CInt(FBReader.GetValue(i)) = 1 Then
                                        ctl.Visible = True
                                    ElseIf CInt(FBReader.GetValue(i)) = 0 Then
                                        ctl.Visible = False
                                    End If
                            End Select
                            If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Then
                                If sTypeChampsFeuille(i) Like "argent*" Then
                                    ctl.Text = Format(FBReader.GetValue(i), "c" & Mid(sTypeChampsFeuille(i), 7, 1))
                                End If
                                If sTypeChampsFeuille(i) Like "nombre*" Then
                                    ctl.Text = Format(FBReader.GetValue(i), "n" & Mid(sTypeChampsFeuille(i), 7, 1))
                                End If
                                CType(ctl, Label).TextAlign = ContentAlignment.MiddleRight
                            End If

                            If sTypeChampsFeuille(i) Like "option*" Then
                                For j = 0 To NB_TotalRadioButtonsFeuille - 1 Step 1
                                    ' Shows the text of the row whose field index and stored value
                                    ' both match; if several rows match, the last one wins.
                                    If sListeRadioButtons(j, 0) = i.ToString And sListeRadioButtons(j, 1) = FBReader.GetValue(i).ToString Then
                                        ctl.Text = sListeRadioButtons(j, 2)
                                    End If
                                Next
                            End If

                            Exit For
                        End If
                    Next
                End If

                If sTypeChampsFeuille(i) = "image" Then
                    For Each ctlPictureBox As PictureBox In pictures
                        ' 'PictureBox' has 10 characters, so characters 11 and 12 hold the field
                        ' index; a path that cannot be loaded leaves the picture empty.
                        If Mid(ctlPictureBox.Name, 11, 2) = i.ToString Then
                            Try
                                ctlPictureBox.Image = Image.FromFile(FBReader.GetString(i))
                            Catch
                                ctlPictureBox.Image = Nothing
                            End Try
                        End If
                    Next
                End If
            Next

            ' Takes the key from ordinal 0 of the reader.
            NoSeqEnCours = FBReader.GetValue(0) 'Le champ clé DOIT etre en position 0 dans le tableau sChampsFeuille
            ' Shows a 1-based position; for example, selected index 4 among 10 rows reads as 5 of
            ' 10.
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows(0).Index + 1).ToString & ml_string(162, " de ") & DataGridView1.Rows.Count.ToString
        Else
            For Each ctl In labels

                If ctl.Name Like "Lbl_Feuille*" And sTypeChampsFeuille(ctl.Tag) <> "bool" Then
                    'On efface les controles
                    ctl.Text = ""
                ElseIf ctl.Name Like "Lbl_Feuille*" And sTypeChampsFeuille(ctl.Tag) = "bool" Then
                    'On cache les controles qui doivent l'être
                    ctl.Visible = False
                End If

            Next
            NoSeqEnCours = Nothing
            Lbl_RecCnt.Text = ml_string(163, "Aucun")
        End If
    End Sub

    ''' <summary>
    ''' Works in two passes: the first counts the selected rows, and the second fills the array in
    ''' grid order. With no selection the second dimension gets upper bound -1, so callers' loops
    ''' over NB_SelectedRowsEnCours do nothing.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRows()
        Dim Cnt1 As Integer
        Dim Cnt2 As Integer

        NB_SelectedRowsEnCours = 0
        For Cnt1 = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(Cnt1).Selected = True Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
            End If
        Next

        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)

        Cnt2 = 0
        For Cnt1 = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(Cnt1).Selected = True Then
                sTablSelectedRows(0, Cnt2) = Cnt1
                sTablSelectedRows(1, Cnt2) = DataGridView1.Rows(Cnt1).Cells(8).Value 'NoSeq
                Cnt2 = Cnt2 + 1
            End If
        Next

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If bAsFenetreSelection = True Then
            OK()
        Else
            ' Records the grid expression of the clicked column in gChampsAModifier before opening
            ' the edit dialog.
            gChampsAModifier = sChampsGrid(e.ColumnIndex)
            ModifierEnreg()
        End If
    End Sub

    ''' <summary>
    ''' Mouse and keyboard navigation both refresh the record details and NoSeqEnCours.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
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
    ''' gNoSeqEnCours at 0 together with gAjout asks the dialog for a new record.
    ''' </summary>
    Public Sub AjouterEnreg()
        If bAsFenetreSelection = False Then
            gNoSeqEnCours = Nothing
            gActionEnCours = gAjout
            Frm_PiecesAjoutModif.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: disabled button, access restriction, then mode. The selection is
    ''' snapshotted before the dialog so that a later RefreshGrid with bPointeSurEnregModifie can
    ''' restore it. The dialog opens only when a record is current.
    ''' </summary>
    Public Sub ModifierEnreg()
        If btnModifier.Enabled = False Then
            Return
        End If
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Return
        End If
        If bAsFenetreSelection = False Then
            RemplirTabl_sTablSelectedRows()

            gNoSeqEnCours = NoSeqEnCours
            gActionEnCours = gModif

            If gNoSeqEnCours > 0 Then
                Frm_PiecesAjoutModif.ShowDialog()
            End If
        End If
    End Sub

    Private Sub btnSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click
        Dim Cnt As Integer


        If bAsFenetreSelection = False Then
            If gPasSuppressionEtEditionPourCeNA Then
                MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
                Return
            End If
            RemplirTabl_sTablSelectedRows()

            ' The question is asked only when rows are selected; with none selected, the delete
            ' loop runs zero times. Both No and Cancel return before anything is deleted.
            If NB_SelectedRowsEnCours > 0 Then
                Select Case MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo).ToString
                    Case MsgBoxResult.No.ToString
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString
                        Exit Sub
                End Select
            End If

            ' Sends one DELETE per key from row 1 of the snapshot, against sTableSeule alone.
            For Cnt = 0 To NB_SelectedRowsEnCours - 1
                ExecuteQuery("DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & CStr(sTablSelectedRows(1, Cnt)))
            Next

            ' -----------------------------------------------------
            'Repositionne l'enregistrement en cours
            ' -----------------------------------------------------
            If DataGridView1.RowCount > 1 AndAlso DataGridView1.SelectedRows.Count > 0 Then
                ' Passes the first selected row's index so RefreshGrid reselects that position, or
                ' the last row if the list got shorter.
                RefreshGrid(False, False, False, False, DataGridView1.SelectedRows(0).Index, Nothing)
            Else
                RefreshGrid()
            End If

        End If


    End Sub


    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ml_UpdateControls()
    End Sub

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' The Disposed handler removes this handler, so the shared event stops referencing the
        ' form once it is disposed.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private Sub Frm_Pieces_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        OK()
    End Sub

    ''' <summary>
    ''' Requires a current key. When opened from Frm_Main, it inserts one DetailPiecesVE row per
    ''' selected row, linking that vehicle to each key in Cells(8), so a multi-row selection links
    ''' several parts. Otherwise NoSeqEnCours is handed back through gNoPieceSelEnCours. The form
    ''' closes in both cases.
    ''' </summary>
    Public Sub OK()
        If NoSeqEnCours > 0 Then
            If bProvFrm_Main = True Then
                Dim Cnt As Integer
                For Cnt = 0 To DataGridView1.SelectedRows.Count - 1
                    ExecuteQuery("INSERT INTO DetailPiecesVE (dpvNoVE, dpvNoPieces) VALUES(" _
                                 & Frm_Main.NoSeqEnCours.ToString & ", " & DataGridView1.SelectedRows(Cnt).Cells(8).Value.ToString _
                                 & ")")
                Next
            Else
                gNoPieceSelEnCours = NoSeqEnCours
            End If
            Me.Close()
            Me.Dispose()
        Else
            MsgBox(ml_string(2249, "Vous devez sélectionner une pièce!"), MsgBoxStyle.Exclamation, ml_string(571, "Attention"))
        End If
    End Sub

    Private Sub btnQuitter_Click(sender As System.Object, e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnImportExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnImportExcel.Click
        ' After the import dialog closes, the grid reloads and selects the last row.
        Frm_ImportExcel.sTypeImportation = "Pieces"
        Frm_ImportExcel.ShowDialog()
        RefreshGrid(False, False, True)
    End Sub
End Class
