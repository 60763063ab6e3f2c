' Lists tire purchases from PneusAchat joined to their vehicle, supplier, vehicle type, department
' and group, filtered by four text search fields and four combo boxes, and lets the user add,
' modify or delete purchases. The VisibleChanged handler does the loading: it sizes the arrays,
' restores the window size, fills the combos, sets the search fields and then calls
' RefreshDatagridPneus. RefreshDatagridPneus builds its SQL through RetQueryGrid and
' RetClauseWHERE, binds the result, restores sort, layout and selection, and ends in
' RefreshNoSeqPneus. That call updates NoSeqEnCoursPneus, the button states and the record
' counter. bFormLoadFini stays False during loading so that combo events do not re-query too
' early, and column widths and window size are written back to the shared config file.
Imports System.ComponentModel
Imports System.Data.OleDb

Public Class Frm_PneusListeGlobale
    ''' <summary>
    ''' Number of selected rows captured by RemplirTabl_sTablSelectedRowsPneus; it bounds the
    ''' selection-restore loop and the delete loop.
    ''' </summary>
    Private NB_SelectedRowsEnCoursPneus As Integer
    ''' <summary>
    ''' Two-row array filled in grid order: row 0 holds each selected row's grid index, and row 1
    ''' holds that row's NoSeq.
    ''' </summary>
    Private sTablSelectedRowsPneus(,) As Integer
    ''' <summary>
    ''' NoSeq of the first selected grid row, or 0 when nothing is selected; ModifierPneus refuses
    ''' to run on 0.
    ''' </summary>
    Public NoSeqEnCoursPneus As Integer
    Public lNoVehicule As Long
    Public pNoSeqAPointer As Long
    Public NoSeqVehiculeEnCours As Long = 0
    Private bDataBindingEnCours As Boolean = False
    Private NB_SelectedRowsEnCours As Integer
    Private sTablSelectedRows(,) As Integer
    ''' <summary>
    ''' False while the VisibleChanged handler is loading and after the form closes; the combo
    ''' SelectedIndexChanged handler ignores events until it is True.
    ''' </summary>
    Private bFormLoadFini As Boolean = False
    ''' <summary>
    ''' Loop counter used by the combo-filling loop in the VisibleChanged handler.
    ''' </summary>
    Private j As Integer
    ''' <summary>
    ''' One reader reused for each combo query and closed after each combo is filled.
    ''' </summary>
    Private FBReader As OleDbDataReader
    Public sTxt_Rech() As String
    Public NB_ComboBox As Integer = 4
    ''' <summary>
    ''' Column 0 holds a table name and column 1 holds, as text, the suffix of the ComboBox_Rech
    ''' control it feeds.
    ''' </summary>
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String
    ''' <summary>
    ''' Sizes the search arrays; each of the four entries is set in the VisibleChanged handler.
    ''' </summary>
    Public Const NB_ChampsRecherche As Integer = 4
    Private sChampsRecherche() As String
    Private sTitreChampsRecherche() As String
    Private sTypeChampsRecherche() As String
    Private sMemChampsRecherche() As String
    Public sClauseGroupBy As String = ""
    ''' <summary>
    ''' Rebuilt by FillListeControles each time the form is shown.
    ''' </summary>
    Public ComboBoxes As New List(Of ComboBox)
    Private Ctl As Control
    Private ComboBox As ComboBox

    ''' <summary>
    ''' The grid code addresses result columns by position (0 to 15, with 15 renamed NoSeq), so
    ''' adding or reordering columns in this SELECT shifts every header, width and visibility
    ''' setting. The inner JOIN on Vehicules drops purchases with no matching vehicle, while the
    ''' LEFT JOINs keep rows that have no supplier, type, department or group; those cells come back
    ''' empty.
    ''' </summary>
    Public Function RetQueryGrid() As String
        RetQueryGrid = MLString.ml_string(2385, "SELECT paDate," & _
                " (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule,stvDescription," & _
                " sdeDescription, gvCode," & _
                " foNom, paMarque, paModele, paQte," & _
                " paCout, paNoFacture," & _
                " paOdometre, (CASE WHEN veLectureOdometreEn = 1 THEN 'Km' WHEN veLectureOdometreEn = 2 THEN 'Miles' WHEN veLectureOdometreEn = 3 THEN 'Hres' end) AS TypeOdometre, paEntreposage, paNote," & _
                " paNoSeq ") & _
                        "FROM PneusAchat" & _
                        " JOIN Vehicules" & _
                        " ON veNoSeq = paNoVehicule" & _
                        " LEFT JOIN Fournisseurs" & _
                        " ON foNoSeq = paNoFournisseur" & _
                        " LEFT JOIN SF_TypeVehicule" & _
                        " ON stvNoSeq = VENOSF_TYPEVEHICULE" & _
                        " LEFT JOIN SF_Departement" & _
                        " ON sdeNoSeq = VENOSF_Departement" & _
                        " LEFT JOIN GroupeVehicules" & _
                        " ON gvNoSeq = VENOGROUPEVEHICULES "

        ' Newest purchases come first, but RefreshDatagridPneus reapplies any column sort the user
        ' chose on top of this order.
        RetQueryGrid += RetClauseWHERE() + " ORDER BY paDate DESC"

    End Function

    ''' <summary>
    ''' Starts from the text-search clause and then adds one AND condition for each combo whose
    ''' selected value is above 0. The "*" entry carries 0 and adds nothing. For example, a vehicle
    ''' type with value 7 adds " AND VENOSF_TYPEVEHICULE = 7 ".
    ''' </summary>
    Public Function RetClauseWHERE() As String
        Dim ClauseWHERE As String
        Dim sClause2 As String
        Dim sClause3 As String
        Dim sClause4 As String
        Dim sClause5 As String

        'Obtenir les textes de recherche
        RetTexteRech(Me, True, GroupBox1)

        'retourne la clause WHERE en fonction des champs de recherche
        ClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

        ' Each combo condition begins with AND, so it relies on ClauseWHERE already opening a
        ' WHERE clause.
        If CInt(CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClause3 = " AND VENOSF_TYPEVEHICULE = " & CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sClause3 = " "
        End If

        If CInt(CType(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClause2 = " AND VENOSF_Departement = " & CType(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sClause2 = " "
        End If

        If CInt(CType(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClause4 = " AND VENOGROUPEVEHICULES = " & CType(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sClause4 = " "
        End If

        If CInt(CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClause5 = " AND paNoFournisseur = " & CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sClause5 = " "
        End If

        ' Conditions are appended in the order type, department, group, supplier; an unused combo
        ' adds only a space.
        Return ClauseWHERE + sClause3 + sClause2 + sClause4 + sClause5

    End Function

    ''' <summary>
    ''' Checks run in this order: disabled button, the global no-edit flag, then no current record.
    ''' Only then are the selection captured and the dialog opened.
    ''' </summary>
    Public Sub ModifierPneus()

        ' The double-click handler also ends here, so this check stops a double-click from getting
        ' past the button state set by RefreshNoSeqPneus.
        If btnModifierPneus.Enabled = False Then Exit Sub

        'Seulement si le niveau d'accès le permet
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursPneus = 0 Then
            MsgBox(MLString.ml_string(2314, "Vous devez sélectionner un plein d'essence!"), vbExclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        'Mémoriser la ligne en cours
        RemplirTabl_sTablSelectedRowsPneus()

        'Passage de paramètres
        gNoSeqPneusEnCours = NoSeqEnCoursPneus
        gActionPneusEnCours = gModif

        If gNoSeqPneusEnCours > 0 Then
            'TP 2981
            bProvFrm_PneusListeGlobale = True
            Frm_PneusAjoutModif.ShowDialog()
            bProvFrm_PneusListeGlobale = False
        End If

    End Sub


    Private Sub DataGridViewPneus_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPneus.CellDoubleClick
        ' The name of the double-clicked column is passed on, for example "paMarque" for the brand
        ' column, because the grid's columns are generated from the DataTable field names.
        gChampsAModifier = dgvPneus.Columns(e.ColumnIndex).Name
        ModifierPneus()
    End Sub

    Private Sub DataGridViewPneus_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPneus.CellMouseUp
        ' Clicking can change the selection, so the current NoSeq and the buttons are re-read.
        RefreshNoSeqPneus()
    End Sub

    Private Sub DataGridViewPneus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPneus.KeyUp
        ' Arrow keys and paging move the selection without a mouse event, so keys trigger the same
        ' refresh.
        RefreshNoSeqPneus()
    End Sub

    ''' <summary>
    ''' Derives the current NoSeq from the grid selection, sets the modify and delete buttons from
    ''' it and updates the record counter.
    ''' </summary>
    Public Sub RefreshNoSeqPneus()

        ' With rows present but none selected, such as after a NoSeqAPointer search that found
        ' nothing, the first row is selected so a current record exists.
        If dgvPneus.Rows.Count > 0 And dgvPneus.SelectedRows.Count = 0 Then
            dgvPneus.Rows(0).Selected = True
        End If

        If dgvPneus.SelectedRows.Count > 0 Then
            ' Relies on the hidden column having been renamed NoSeq during formatting in
            ' RefreshDatagridPneus.
            NoSeqEnCoursPneus = dgvPneus.SelectedRows(0).Cells.Item("NoSeq").Value
        Else
            NoSeqEnCoursPneus = 0
        End If

        'à ajuster selon le niveaux d'accès
        If NoSeqEnCoursPneus = 0 Then
            btnSupprimerPneus.Enabled = False
            btnModifierPneus.Enabled = False
        Else
            ' The buttons are enabled only at level 3; at other levels they keep whatever state
            ' they already had.
            If gNA_VE_Pneus = 3 Then
                btnSupprimerPneus.Enabled = True
                btnModifierPneus.Enabled = True
            End If
        End If

        RefreshFeuille()

    End Sub

    Public Sub AjouterPneus()

        ' A zero NoSeq together with gAjout tells the shared edit dialog to create a new purchase.
        gNoSeqPneusEnCours = 0
        gActionPneusEnCours = gAjout

        'Ajout TP 2981
        bProvFrm_PneusListeGlobale = True
        'Démarrer l'ajout
        Frm_PneusAjoutModif.ShowDialog()
        bProvFrm_PneusListeGlobale = False

    End Sub

    ''' <summary>
    ''' Re-queries and rebinds the grid, restores sort and layout, then applies the positioning
    ''' options in a fixed order. Each option clears the selection first, so the last one that
    ''' applies wins: saved rows, then last row, then first row, then row index, then NoSeq.
    ''' </summary>
    Public Sub RefreshDatagridPneus(Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim i As Integer

        Dim vSortedColumn As DataGridViewColumn
        Dim vSortOrder As System.Windows.Forms.SortOrder
        Dim sSortOrder As String = ""

        'Sauvegarder la variable dernière colonne triée et le sens de tri.
        vSortedColumn = dgvPneus.SortedColumn
        vSortOrder = dgvPneus.SortOrder

        ' "1" means ascending and "2" descending; an empty value leaves the new data in query
        ' order.
        If vSortOrder = SortOrder.Ascending Then
            sSortOrder = "1"
        ElseIf vSortOrder = SortOrder.Descending Then
            sSortOrder = "2"
        End If

        'Utilise un DataTable
        Dim DataTable1 As New DataTable()

        '1. Récupération
        FillDataGrid(DataTable1, RetQueryGrid)

        '2. Affichage
        With dgvPneus

            'On associe le datatable au grid
            .DataSource = DataTable1

            'remettre le tri
            If Not (vSortedColumn Is Nothing) Then

                ' The new DataSource can recreate the column objects, so the saved column is
                ' matched by name to the current one before sorting.
                For i = 0 To .ColumnCount - 1
                    If .Columns.Item(i).Name = vSortedColumn.Name Then
                        vSortedColumn = .Columns.Item(i)
                        Exit For
                    End If
                Next

                If sSortOrder = "1" Then
                    .Sort(vSortedColumn, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSortOrder = "2" Then
                    .Sort(vSortedColumn, System.ComponentModel.ListSortDirection.Descending)
                End If

            End If


            ' Headers, formats, widths and visibility are applied when this is requested, which
            ' happens on first display and after the column manager closes, and whenever a new
            ' DataSource rebuilt the columns (Mono).
            If MiseEnFormeAAppliquer(dgvPneus, bMiseEnFormeVisuelle) Then

                'Modifie les entêtes de colonnes
                .Columns(0).HeaderText = MLString.ml_string(1617, "Date")
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderText = MLString.ml_string(2239, "Véhicule (numéro/marque/modèle/année/plaque)")
                .Columns(2).HeaderText = MLString.ml_string(1469, "Type de véhicule")
                .Columns(3).HeaderText = MLString.ml_string(2384, "Departement")
                .Columns(4).HeaderText = MLString.ml_string(1466, "Groupe")
                .Columns(5).HeaderText = MLString.ml_string(1680, "Fournisseur")
                .Columns(6).HeaderText = MLString.ml_string(1786, "Marque")
                .Columns(7).HeaderText = MLString.ml_string(1468, "Modèle")
                .Columns(8).HeaderText = MLString.ml_string(2320, "Qté")
                .Columns(9).HeaderText = MLString.ml_string(1784, "Coût total")
                .Columns(10).HeaderText = MLString.ml_string(1612, "# Référence")
                .Columns(11).HeaderText = MLString.ml_string(1611, "Odomètre")
                ' Column 12 holds the odometer unit (Km, Miles, Hres); its blank header makes it
                ' read as a suffix of column 11.
                .Columns(12).HeaderText = ""
                .Columns(13).HeaderText = MLString.ml_string(1783, "Entreposage")
                .Columns(14).HeaderText = MLString.ml_string(1609, "Note")

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' "n0" shows whole numbers with group separators, "c" shows currency in the
                ' current culture, and "d" shows a short date.
                .Columns(8).DefaultCellStyle.Format = "n0"
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Format = "c"
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(11).DefaultCellStyle.Format = "n0"
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                'Masque NoSeq et faire la taille de la colonne 1
                .Columns(15).Visible = False
                ' The "NoSeq" lookups in RefreshNoSeqPneus, RemplirTabl_sTablSelectedRowsPneus and
                ' the NoSeqAPointer search depend on this rename, which happens only inside this
                ' formatting block.
                .Columns(15).Name = "NoSeq"

                ' Widths come from globals g394 to g408; setting them can raise
                ' ColumnWidthChanged, which writes the same values back to the config.
                .Columns(0).Width = g394LargColonnePneusGlobal0
                .Columns(1).Width = g395LargColonnePneusGlobal1
                .Columns(2).Width = g396LargColonnePneusGlobal2
                .Columns(3).Width = g397LargColonnePneusGlobal3
                .Columns(4).Width = g398LargColonnePneusGlobal4
                .Columns(5).Width = g399LargColonnePneusGlobal5
                .Columns(6).Width = g400LargColonnePneusGlobal6
                .Columns(7).Width = g401LargColonnePneusGlobal7
                .Columns(8).Width = g402LargColonnePneusGlobal8
                .Columns(9).Width = g403LargColonnePneusGlobal9
                .Columns(10).Width = g404LargColonnePneusGlobal10
                .Columns(11).Width = g405LargColonnePneusGlobal11
                .Columns(12).Width = g406LargColonnePneusGlobal12
                .Columns(13).Width = g407LargColonnePneusGlobal13
                .Columns(14).Width = g408LargColonnePneusGlobal14

                ' A stored value of 0 hides the column; any other value shows it.
                If g379ColonnePneusGlobal0 = 0 Then .Columns(0).Visible = False Else .Columns(0).Visible = True
                If g380ColonnePneusGlobal1 = 0 Then .Columns(1).Visible = False Else .Columns(1).Visible = True
                If g381ColonnePneusGlobal2 = 0 Then .Columns(2).Visible = False Else .Columns(2).Visible = True
                If g382ColonnePneusGlobal3 = 0 Then .Columns(3).Visible = False Else .Columns(3).Visible = True
                If g383ColonnePneusGlobal4 = 0 Then .Columns(4).Visible = False Else .Columns(4).Visible = True
                If g384ColonnePneusGlobal5 = 0 Then .Columns(5).Visible = False Else .Columns(5).Visible = True
                If g385ColonnePneusGlobal6 = 0 Then .Columns(6).Visible = False Else .Columns(6).Visible = True
                If g386ColonnePneusGlobal7 = 0 Then .Columns(7).Visible = False Else .Columns(7).Visible = True
                If g387ColonnePneusGlobal8 = 0 Then .Columns(8).Visible = False Else .Columns(8).Visible = True
                If g388ColonnePneusGlobal9 = 0 Then .Columns(9).Visible = False Else .Columns(9).Visible = True
                If g389ColonnePneusGlobal10 = 0 Then .Columns(10).Visible = False Else .Columns(10).Visible = True
                If g390ColonnePneusGlobal11 = 0 Then .Columns(11).Visible = False Else .Columns(11).Visible = True
                If g391ColonnePneusGlobal12 = 0 Then .Columns(12).Visible = False Else .Columns(12).Visible = True
                If g392ColonnePneusGlobal13 = 0 Then .Columns(13).Visible = False Else .Columns(13).Visible = True
                If g393ColonnePneusGlobal14 = 0 Then .Columns(14).Visible = False Else .Columns(14).Visible = True

            End If

            ' Reloads the current cell's displayed value from the newly bound data.
            .RefreshEdit()

            ' Rows are reselected by their saved grid index, not by NoSeq, so the same positions
            ' are selected even if the re-query moved records.
            If bPointeSurEnregModifie = True Then
                'retablit les 1 ou X lignes sélectionnées
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCoursPneus - 1
                    .Rows(sTablSelectedRowsPneus(0, i)).Selected = True
                Next i
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If

            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            'bouton actualiser non actionné (probablement pointage suite à suppression par ex)
            'Retablit la ligne sélectionnée d'avant l'effacement si autre qu'un bouton actualiser appuyé
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Linear search on the NoSeq column; if no row matches, nothing stays selected and
            ' RefreshNoSeqPneus then selects the first row.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells.Item("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next
            End If

            'Si une ligne est sélectionnée alors la mettre en première ligne
            Try
                ' Throws when no row is selected, and the exception is swallowed so an empty grid
                ' still refreshes.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try

        End With

        'rafraichir le # d'enregistrement
        RefreshNoSeqPneus()

    End Sub

    ''' <summary>
    ''' Column index n maps to global g(394+n) and to config slot 394+n; for example, column 3 goes
    ''' to slot 397. Other columns match no case, but the file is still rewritten.
    ''' </summary>
    Private Sub dgvPneus_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvPneus.ColumnWidthChanged

        Select Case e.Column.Index

            Case 0 : g394LargColonnePneusGlobal0 = e.Column.Width
                gTablFichier(394) = g394LargColonnePneusGlobal0.ToString()
            Case 1 : g395LargColonnePneusGlobal1 = e.Column.Width
                gTablFichier(395) = g395LargColonnePneusGlobal1.ToString()
            Case 2 : g396LargColonnePneusGlobal2 = e.Column.Width
                gTablFichier(396) = g396LargColonnePneusGlobal2.ToString()
            Case 3 : g397LargColonnePneusGlobal3 = e.Column.Width
                gTablFichier(397) = g397LargColonnePneusGlobal3.ToString()
            Case 4 : g398LargColonnePneusGlobal4 = e.Column.Width
                gTablFichier(398) = g398LargColonnePneusGlobal4.ToString()
            Case 5 : g399LargColonnePneusGlobal5 = e.Column.Width
                gTablFichier(399) = g399LargColonnePneusGlobal5.ToString()
            Case 6 : g400LargColonnePneusGlobal6 = e.Column.Width
                gTablFichier(400) = g400LargColonnePneusGlobal6.ToString()
            Case 7 : g401LargColonnePneusGlobal7 = e.Column.Width
                gTablFichier(401) = g401LargColonnePneusGlobal7.ToString()
            Case 8 : g402LargColonnePneusGlobal8 = e.Column.Width
                gTablFichier(402) = g402LargColonnePneusGlobal8.ToString()
            Case 9 : g403LargColonnePneusGlobal9 = e.Column.Width
                gTablFichier(403) = g403LargColonnePneusGlobal9.ToString()
            Case 10 : g404LargColonnePneusGlobal10 = e.Column.Width
                gTablFichier(404) = g404LargColonnePneusGlobal10.ToString()
            Case 11 : g405LargColonnePneusGlobal11 = e.Column.Width
                gTablFichier(405) = g405LargColonnePneusGlobal11.ToString()
            Case 12 : g406LargColonnePneusGlobal12 = e.Column.Width
                gTablFichier(406) = g406LargColonnePneusGlobal12.ToString()
            Case 13 : g407LargColonnePneusGlobal13 = e.Column.Width
                gTablFichier(407) = g407LargColonnePneusGlobal13.ToString()
            Case 14 : g408LargColonnePneusGlobal14 = e.Column.Width
                gTablFichier(408) = g408LargColonnePneusGlobal14.ToString()

        End Select

        'Sauvegarder le fichier
        WriteFile(sCheminApplicationDataFolder & "\" & "VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    ''' <summary>
    ''' Makes two passes over the grid: the first counts the selected rows and the second stores
    ''' their index and NoSeq. For example, with rows 2 and 5 selected, the count is 2, (0,0)=2 and
    ''' (0,1)=5, and row 1 holds their NoSeq values.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsPneus()
        Dim i As Integer
        Dim j As Integer

        'savoir combien il y a de lignes sélectionnées
        NB_SelectedRowsEnCoursPneus = 0
        For i = 0 To dgvPneus.RowCount - 1
            If dgvPneus.Rows(i).Selected = True Then NB_SelectedRowsEnCoursPneus += 1
        Next i

        'déclaration et remplissage du tableau contenant les lignes à rétablir
        ReDim sTablSelectedRowsPneus(1, NB_SelectedRowsEnCoursPneus - 1)
        j = 0
        For i = 0 To dgvPneus.RowCount - 1
            If dgvPneus.Rows(i).Selected = True Then
                sTablSelectedRowsPneus(0, j) = i
                sTablSelectedRowsPneus(1, j) = dgvPneus.Rows(i).Cells.Item("NoSeq").Value
                j += 1
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Shows a one-based position; for example, selected index 2 in a 10-row grid gives "Enreg. 3
    ''' de 10".
    ''' </summary>
    Public Sub RefreshFeuille()

        If dgvPneus.SelectedRows.Count > 0 Then
            Lbl_RecCnt.Text = MLString.ml_string(161, "Enreg. ") & (dgvPneus.SelectedRows(0).Index + 1).ToString & MLString.ml_string(162, " de ") & dgvPneus.Rows.Count.ToString
        Else
            Lbl_RecCnt.Text = MLString.ml_string(163, "Aucun")
        End If

    End Sub

    Private Sub Frm_ProgrammePneus_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Indqui que le chargement complet n'est pas terminé.
        bFormLoadFini = False

    End Sub

    Private Sub Frm_ProgrammePneus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Mémorise les dimensions en cours de la fenêtre
        ' A maximized or minimized window keeps its normal size. Width, height and state go to
        ' config slots 409, 410 and 411.
        g409LargFenetrePneusGlobal = TailleNormale(Me).Width
        g410HautFenetrePneusGlobal = TailleNormale(Me).Height

        ' A minimized window is stored as 0, so it reopens in the normal state.
        If Me.WindowState = FormWindowState.Maximized Then
            g411EtatFenetrePneusGlobal = 1
        Else
            g411EtatFenetrePneusGlobal = 0
        End If

        'Sauvegarder le fichier
        gTablFichier(411) = g411EtatFenetrePneusGlobal.ToString
        gTablFichier(409) = g409LargFenetrePneusGlobal.ToString
        gTablFichier(410) = g410HautFenetrePneusGlobal.ToString
        WriteFile(sCheminApplicationDataFolder & "\" & "VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    ''' <summary>
    ''' Only combos named "ComboBox*" that sit directly on the form or directly in GroupBox1 are
    ''' collected; combos nested deeper are not.
    ''' </summary>
    Public Sub FillListeControles()

        ComboBoxes.Clear()

        ' récupérer tous les contrôles sur le formulaire
        For Each Ctl In Controls

            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then ComboBoxes.Add(Ctl)

        Next

        ' aussi les contrôles dans le group
        For Each Ctl In GroupBox1.Controls

            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then ComboBoxes.Add(Ctl)

        Next

    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        FormKeyDown(Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The grid reloads only when FormKeyUp returns True.
        If FormKeyUp(Controls, NB_ChampsRecherche, sMemChampsRecherche) Then RefreshDatagridPneus()
    End Sub

    ''' <summary>
    ''' Acts as the load routine: it runs each time the form becomes visible and exits when the form
    ''' is hidden.
    ''' </summary>
    Private Sub Frm_EntretiesEffectuesListeGlobale_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Dim i As Integer

        If Me.Visible = False Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        bFormLoadFini = False

        Dim sRequete As String = ""

        ' Re-dimensioned on every show, which clears the search fields and the remembered search
        ' text.
        ReDim sChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTxt_Rech(NB_ChampsRecherche - 1)

        ReDim sTableComboBox(NB_ComboBox - 1, 1)
        ReDim sChampsComboBox(NB_ComboBox - 1, 1)

        ' A stored size of 0 leaves the designer size in place.
        If g409LargFenetrePneusGlobal > 0 Then Me.Width = g409LargFenetrePneusGlobal
        If g410HautFenetrePneusGlobal > 0 Then Me.Height = g410HautFenetrePneusGlobal

        If g411EtatFenetrePneusGlobal = 1 Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        'Obtention de la liste des ComboBoxes sur le formulaire
        FillListeControles()

        If NB_ComboBox > 0 Then

            'Remplissage des combobox
            'définition des tables et champs utilisés par chaque combobox

            sTableComboBox(0, 0) = "SF_TYPEVEHICULE"
            sTableComboBox(0, 1) = "3"
            sTableComboBox(1, 0) = "SF_DEPARTEMENT"
            sTableComboBox(1, 1) = "4"
            sTableComboBox(2, 0) = "GROUPEVEHICULES"
            sTableComboBox(2, 1) = "5"
            sTableComboBox(3, 0) = "Fournisseurs"
            sTableComboBox(3, 1) = "6"

            ' Description comes first and NoSeq second, matching GetString(0) for the text and
            ' GetValue(1) for the value when the items are added.
            sChampsComboBox(0, 0) = "stvDescription, stvNoSeq"
            sChampsComboBox(0, 1) = "3"
            sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq"
            sChampsComboBox(1, 1) = "4"
            sChampsComboBox(2, 0) = "gvCode, gvNoSeq"
            sChampsComboBox(2, 1) = "5"
            sChampsComboBox(3, 0) = "foNom, foNoSeq"
            sChampsComboBox(3, 1) = "6"

            ' Suffixes 3 to 8 are tried, but only 3 to 6 have a table definition above. For
            ' example, i = 5 builds "SELECT gvCode, gvNoSeq FROM GROUPEVEHICULES" plus its ORDER
            ' BY.
            For i = 3 To 8

                For Each ComboBox In ComboBoxes

                    If ComboBox.Name = "ComboBox_Rech" & i.ToString Then

                        ' Cleared first so that showing the form again does not duplicate the
                        ' items.
                        ComboBox.Items.Clear()

                        For j = 0 To NB_ComboBox - 1

                            If sChampsComboBox(j, 1) = i Then

                                'Lecture des données de la combobox
                                sRequete = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)

                                'ajouter le order by selon les tables
                                sRequete += AjoutOrderByComboBox(sTableComboBox(j, 0))

                                Exit For

                            End If

                        Next

                        'Boucler pour lire les enregistrements et placer les valeurs dans la combobox
                        ComboBox.Items.Add(New ValueDescriptionPair(0, "*"))

                        LectureFBReader(FBReader, sRequete, Nothing)

                        While FBReader.Read

                            ComboBox.Items().Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))

                        End While
                        FBReader.Close()

                        'Sélection d'un élément dans la combobox
                        If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0

                    End If

                Next

            Next

        End If

        'Champs de recherche
        sChampsRecherche(0) = "veNumero2"
        sChampsRecherche(1) = "VEFABRICANT"
        sChampsRecherche(2) = "veModele"
        sChampsRecherche(3) = "veImmatriculation"

        'Mettre en majuscule les champs de recherche
        For i = 0 To NB_ChampsRecherche - 1
            ' For example, "veModele" becomes "UPPER(veModele)", so the column side of each search
            ' comparison is upper-cased.
            sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
        Next

        sTypeChampsRecherche(0) = "texte"
        sTypeChampsRecherche(1) = "texte"
        sTypeChampsRecherche(2) = "texte"
        sTypeChampsRecherche(3) = "texte"

        'Afficher une première fois tous les enregistrements.
        RefreshDatagridPneus(bPointeSurPremierEnreg:=False, bMiseEnFormeVisuelle:=True)

        ' At level 2 all three buttons are disabled; at level 3 only Add is enabled here, because
        ' Modify and Delete follow the selection in RefreshNoSeqPneus.
        If gNA_VE_Pneus = 2 Then
            btnAjouterPneus.Enabled = False
            btnModifierPneus.Enabled = False
            btnSupprimerPneus.Enabled = False
        ElseIf gNA_VE_Pneus = 3 Then
            btnAjouterPneus.Enabled = True
        End If

        'Indique que le chargement du form est maintenant complet.
        bFormLoadFini = True
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnQuitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        ' Close raises FormClosing, which saves the window size, before the form is disposed.
        Close()
        Dispose()
    End Sub

    Private Sub btnAjouterPneus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjouterPneus.Click
        AjouterPneus()
    End Sub

    Private Sub btnModifierPneus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModifierPneus.Click
        ModifierPneus()
    End Sub

    ''' <summary>
    ''' Deletes every selected purchase, then recalculates the odometer readings and alerts once for
    ''' each distinct vehicle collected in T.
    ''' </summary>
    Private Sub btnSupprimerPneus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerPneus.Click
        Dim RReader As OleDbDataReader = Nothing
        Dim i As Integer
        Dim sRet As String
        Dim NoVehiculeEnCours As Long = 0
        Dim NoVehiculeTemp As Long = 0
        Dim iIndexDansT As Long = 0
        ' Holds pairs of vehicle number and purchase NoSeq.
        Dim T(,) As String

        'Seulement si le niveau d'accès le permet
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsPneus()
        ' VB upper bounds are inclusive, so T has one more row than there are selected purchases
        ' and always ends with an empty row that stops the second loop.
        ReDim T(NB_SelectedRowsEnCoursPneus, 1)

        ' Confirmation is asked only when at least one row is selected; with none, both loops do
        ' nothing.
        If NB_SelectedRowsEnCoursPneus > 0 Then

            sRet = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString

            Select Case sRet
                Case MsgBoxResult.No.ToString
                    Exit Sub

                Case MsgBoxResult.Cancel.ToString
                    Exit Sub

                Case Else

            End Select

        End If

        'le numéro de véhicule a intérêt à ne pas changer d’une ligne à l’autre pour ne pas corrompre la mise à jour des alertes
        For i = 0 To NB_SelectedRowsEnCoursPneus - 1

            'Lecture du RowID du véhicule dans les achats de pneus
            LectureFBReader(RReader, "SELECT paNoVehicule FROM PneusAchat WHERE paNoSeq = " & sTablSelectedRowsPneus(1, i), Nothing)

            ' The vehicle is read before the DELETE, while the purchase row still exists.
            RReader.Read()

            ' A vehicle is recorded only when it differs from the previous row's vehicle, together
            ' with that row's NoSeq. For example, vehicles 12, 12, 7 give two entries, while 12,
            ' 7, 12 give three.
            If NoVehiculeTemp <> CLng(RReader.GetValue(0)) Then

                T(iIndexDansT, 0) = RReader.GetValue(0).ToString()
                T(iIndexDansT, 1) = sTablSelectedRowsPneus(1, i).ToString
                NoVehiculeTemp = RReader.GetValue(0)
                iIndexDansT += 1

            End If

            RReader.Close()

            'Suppression de la ligne
            ExecuteQuery("DELETE FROM PneusAchat WHERE paNoSeq = " & sTablSelectedRowsPneus(1, i))

        Next

        'Tant qu'une valeur est pas vide dans T
        For i = 0 To T.GetUpperBound(0)

            If T(i, 0) = "" Then Exit For

            'mise à jour de la table avec le dernier odomètre utilisé pour ce véhicule
            UpdateAjoutReleveOdo(3, "PA", CInt(T(i, 1)), Nothing, 0, CInt(T(i, 0)))

            'Mettre à jour les alertes pour remplir les champs KmRestantSuggere, MoisRestantSuggere, HeureRestantSuggere, KmDepuisEntretien, MoisDepuisEntretien, HeuresDepuisEntretien.
            UpdateAlertes(CInt(T(i, 0)), 0, True, False, True)

        Next

        ' The selection returns to the first row because the deleted rows no longer exist.
        RefreshDatagridPneus(bPointeSurPremierEnreg:=True)

        RefreshNoSeqPneus()

    End Sub

    ''' <summary>
    ''' One handler serves all four filter combos; each change re-queries the grid with the new
    ''' WHERE clause.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Rech4.SelectedIndexChanged, ComboBox_Rech5.SelectedIndexChanged, ComboBox_Rech6.SelectedIndexChanged, ComboBox_Rech3.SelectedIndexChanged

        'éviter la réexécution alors que pas assez de variables sont initialisées
        If bFormLoadFini = False Then Exit Sub

        RefreshDatagridPneus()

    End Sub

    Private Sub Frm_PneusListeGlobale_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Frm_GestionColonnesPneusListeGlobale.ShowDialog()
        ' After the column manager closes, formatting is reapplied and the current record is
        ' reselected by its NoSeq.
        RefreshDatagridPneus(bMiseEnFormeVisuelle:=True, NoSeqAPointer:=NoSeqEnCoursPneus)
        RefreshNoSeqPneus()
    End Sub

    Private Sub DataGridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvPneus.MouseDown
        dgvRightClickSel(sender, e, dgvPneus)
    End Sub

    Private Sub dgvPneus_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPneus.CellContentClick

    End Sub
End Class
