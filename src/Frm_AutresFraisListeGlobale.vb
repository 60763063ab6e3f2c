' Shows "autres frais" cost records in a grid, each joined with its vehicle, type, department,
' group, supplier and driver, and filtered by five text search fields and four combo boxes. Each
' time the form becomes visible, VisibleChanged sets up the search arrays, fills the combos and
' calls RefreshDatagridAutresFrais. That call builds SQL through RetQueryGrid and RetClauseWHERE,
' rebinds the grid, restores the sort, formats the columns and reselects rows, then
' RefreshNoSeqAutresFrais updates the current NoSeq, the buttons and the record label. Adding and
' editing open Frm_AutresFraisAjoutModif modally and hand it the record through shared globals;
' deleting also updates odometer and alert data for each affected vehicle. Column widths, column
' visibility and window size live in globals that are mirrored into gTablFichier and written to
' config.cfg.
Imports System.Data.OleDb

Public Class Frm_AutresFraisListeGlobale
    ''' <summary>
    ''' Number of rows captured by RemplirTabl_sTablSelectedRowsAutresFrais; it is the count of
    ''' filled entries in sTablSelectedRowsAutresFrais that reselection and deletion walk through.
    ''' </summary>
    Private NB_SelectedRowsEnCoursAutresFrais As Integer
    ''' <summary>
    ''' First index 0 holds the grid row index and index 1 holds that row's NoSeq; the second index
    ''' runs over the selected rows in grid order.
    ''' </summary>
    Dim sTablSelectedRowsAutresFrais(,) As Integer
    ''' <summary>
    ''' NoSeq of the first selected grid row, set by RefreshNoSeqAutresFrais; zero means no row, and
    ''' then Modify and Delete are disabled.
    ''' </summary>
    Public NoSeqEnCoursAutresFrais As Long
    Public lNoVehicule As Long
    Public pNoSeqAPointer As Long
    Public NoSeqVehiculeEnCours As Long = 0

    Private bDataBindingEnCours As Boolean = False
    Private NB_SelectedRowsEnCours As Integer
    Dim sTablSelectedRows(,) As Integer
    ''' <summary>
    ''' False while VisibleChanged fills the combos, so the SelectedIndexChanged handler does not
    ''' re-query the grid mid-setup; set True at the end of setup and False again on close.
    ''' </summary>
    Dim bFormLoadFini As Boolean = False
    Dim j As Integer
    Dim FBReader As System.Data.OleDb.OleDbDataReader


    ''' <summary>
    ''' Index-aligned with sChampsRecherche and passed with it to RetClauseWHERESelonRech; sized to
    ''' NB_ChampsRecherche in VisibleChanged.
    ''' </summary>
    Public sTxt_Rech() As String 'Textes des champs recherches.
    ''' <summary>
    ''' Row count of sTableComboBox and sChampsComboBox; each row ties one table and field list to
    ''' the number suffix of the ComboBox_Rech it fills.
    ''' </summary>
    Public NB_ComboBox As Integer = 4

    Public sTableComboBox(,) As String 'Table et Champs utilisés par les ComboBox. sTableComboBox(5,1).Le 2ième Élément sert à dire à quel champ il correspond
    ''' <summary>
    ''' Column 0 is the select list, description first and NoSeq second, because the fill loop reads
    ''' field 1 as the item value and field 0 as its text; column 1 repeats the ComboBox_Rech
    ''' suffix.
    ''' </summary>
    Public sChampsComboBox(,) As String
    Public Const NB_ChampsRecherche = 5 'Constante donnant le nombres de champs de recherche

    Private sChampsRecherche() As String 'Noms des champs pour les recherches classiques. sChampsRecherche(4) pour que ca colle aux indices 0 à 4 de sTextRech
    Private sTitreChampsRecherche() As String 'sTitreChampsRecherche(4)
    Private sTypeChampsRecherche() As String 'sTypeChampsRecherche(4)
    Private sMemChampsRecherche() As String 'sMemChampsRecherche(4)

    Public sClauseGroupBy As String = "" 'Doit être placé à vide ou si non à une valeur de type GROUP BY... max 500 caractères.

    ''' <summary>
    ''' Filled by FillListeControles with the form's and GroupBox1's combo boxes whose names start
    ''' with "ComboBox"; the fill loop in VisibleChanged searches it by name.
    ''' </summary>
    Public ComboBoxes As New List(Of ComboBox)

    ''' <summary>
    ''' Both are fields used as For Each variables, so they keep the last control visited after a
    ''' loop ends.
    ''' </summary>
    Private Ctl As Control
    Private ComboBox As ComboBox

    ''' <summary>
    ''' Column order here fixes the indices used in RefreshDatagridAutresFrais: 0 date, 1 vehicle
    ''' label, 2 to 6 type, department, group, supplier and driver, 7 to 12 description through
    ''' note, and 13 afNoSeq. The inner JOIN on Vehicules drops costs without a matching vehicle,
    ''' while the LEFT JOINs leave null text when a supplier, driver, type, department or group is
    ''' missing. The CASE turns veLectureOdometreEn 1, 2 or 3 into a unit label and yields null for
    ''' any other value.
    ''' </summary>
    Public Function RetQueryGrid() As String
        RetQueryGrid = ml_string(2242, "SELECT afDate, (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule,stvDescription, sdeDescription, gvCode, foNom, " & _
                              " (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomConduteur, afDescription, afNoFacture, afCout, afOdometre, (CASE WHEN veLectureOdometreEn = 1 THEN 'Km' WHEN veLectureOdometreEn = 2 THEN 'Miles' WHEN veLectureOdometreEn = 3 THEN 'Hres' end) AS TypeOdometre, afNote, afNoSeq ") & _
                              "FROM AutresFrais JOIN Vehicules ON veNoSeq = afNoVehicule LEFT JOIN Fournisseurs ON foNoSeq = afNoFournisseur LEFT JOIN Conducteurs ON coNoSeq = afNoConducteurs LEFT JOIN SF_TypeVehicule ON stvNoSeq = VENOSF_TYPEVEHICULE LEFT JOIN SF_Departement ON sdeNoSeq = VENOSF_Departement LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES "
        ' The fixed order is newest first; a grid sort chosen by the user is reapplied after
        ' binding in RefreshDatagridAutresFrais.
        RetQueryGrid += RetClauseWHERE() & " ORDER BY afDate DESC"
    End Function

    ''' <summary>
    ''' Builds the text-search clause, then appends one AND filter for each combo whose selected
    ''' value is above zero. Value 0 is the "*" entry, so leaving a combo on "*" adds only a space.
    ''' Example: picking a department whose NoSeq is 7 appends " AND VENOSF_Departement = 7 ". Each
    ''' combo needs a selected item, which VisibleChanged sets by selecting index 0.
    ''' </summary>
    Public Function RetClauseWHERE() As String
        RetTexteRech(Me, True, GroupBox1)
        RetClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)
        Dim sProvTypeVehicule As String
        Dim sProvDepartement As String
        Dim sProvGroupeVehicule As String
        Dim sProvFournisseur As String

        If DirectCast(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sProvTypeVehicule = " AND VENOSF_TYPEVEHICULE = " & DirectCast(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sProvTypeVehicule = " "
        End If

        If DirectCast(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sProvDepartement = " AND VENOSF_Departement = " & DirectCast(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sProvDepartement = " "
        End If

        If DirectCast(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sProvGroupeVehicule = " AND VENOGROUPEVEHICULES = " & DirectCast(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sProvGroupeVehicule = " "
        End If

        If DirectCast(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sProvFournisseur = " AND afNoFournisseur = " & DirectCast(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sProvFournisseur = " "
        End If

        ' Each piece starts with AND, so the pieces only narrow whatever the text-search clause
        ' already selects.
        RetClauseWHERE = RetClauseWHERE & sProvTypeVehicule & sProvDepartement & sProvGroupeVehicule & sProvFournisseur
    End Function

    ''' <summary>
    ''' Checking the button's Enabled state means a double-click on the grid does nothing when
    ''' RefreshNoSeqAutresFrais has disabled editing. The record and action reach the edit dialog
    ''' only through gNoSeqAutresFraisEnCours and gActionAutresFraisEnCours.
    ''' </summary>
    Public Sub ModifierAutresFrais()
        If btnModifierAutresFrais.Enabled = True Then
            If NoSeqEnCoursAutresFrais = 0 Then
                MsgBox(ml_string(2244, "Vous devez sélectionner un autre frais!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
                Exit Sub
            End If
            ' Snapshots the selected rows before the dialog so a later refresh with
            ' bPointeSurEnregModifie can reselect them by row index.
            RemplirTabl_sTablSelectedRowsAutresFrais()
            gNoSeqAutresFraisEnCours = NoSeqEnCoursAutresFrais
            gActionAutresFraisEnCours = gModif 'Action Modifier
            If gNoSeqAutresFraisEnCours > 0 Then
                ' Kept True only while the modal dialog is open, so code that reads it can tell
                ' this form opened the dialog.
                bProvFrm_AutresFraisListeGlobale = True
                Frm_AutresFraisAjoutModif.ShowDialog()
                bProvFrm_AutresFraisListeGlobale = False
            End If
        End If
    End Sub

    Private Sub DataGridViewAutresFrais_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAutresFrais.CellDoubleClick
        ' Records which column was double-clicked before the editor opens; the header row gives a
        ' negative ColumnIndex, which this line does not check.
        gChampsAModifier = dgvAutresFrais.Columns(e.ColumnIndex).Name
        ModifierAutresFrais()
    End Sub

    Private Sub DataGridViewAutresFrais_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAutresFrais.CellMouseUp
        RefreshNoSeqAutresFrais()
    End Sub

    Private Sub DataGridViewAutresFrais_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvAutresFrais.KeyUp
        RefreshNoSeqAutresFrais()
    End Sub

    ''' <summary>
    ''' Makes sure a row is selected whenever the grid has rows, reads the NoSeq of the first
    ''' selected row, and sets the buttons from it. Buttons are turned on only when
    ''' gNA_VE_AutresFrais is 3; for any other value with a nonzero NoSeq they keep their current
    ''' state. Ends by updating the record-count label.
    ''' </summary>
    Public Sub RefreshNoSeqAutresFrais()
        If dgvAutresFrais.Rows.Count > 0 And dgvAutresFrais.SelectedRows.Count = 0 Then
            dgvAutresFrais.Rows(0).Selected = True
        End If
        If dgvAutresFrais.SelectedRows.Count > 0 Then
            NoSeqEnCoursAutresFrais = dgvAutresFrais.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursAutresFrais = 0
        End If
        If NoSeqEnCoursAutresFrais = 0 Then
            btnSupprimerAutresFrais.Enabled = False
            btnModifierAutresFrais.Enabled = False
        Else : If gNA_VE_AutresFrais = 3 Then
                btnSupprimerAutresFrais.Enabled = True
                btnModifierAutresFrais.Enabled = True
            End If
        End If
        RefreshFeuille()
    End Sub

    ''' <summary>
    ''' A zero NoSeq together with gAjout tells the shared edit dialog to create a new record rather
    ''' than load one.
    ''' </summary>
    Public Sub AjouterAutresFrais()
        gNoSeqAutresFraisEnCours = 0
        gActionAutresFraisEnCours = gAjout 'Action Ajouter
        bProvFrm_AutresFraisListeGlobale = True
        Frm_AutresFraisAjoutModif.ShowDialog()
        bProvFrm_AutresFraisListeGlobale = False
    End Sub

    ''' <summary>
    ''' Re-queries the data and rebinds the grid, then applies the selection options in a fixed
    ''' order. Each active option clears the selection first, so a later one overrides an earlier
    ''' one: modified rows, then last row, first row, row number and NoSeq. Ends by scrolling to the
    ''' selection and refreshing the current NoSeq and buttons.
    ''' </summary>
    Public Sub RefreshDatagridAutresFrais(Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim i As Integer
        Dim sSensTri As String = ""
        Dim sSortColonne As System.Windows.Forms.DataGridViewColumn
        ' The sort column and direction are read before rebinding because assigning a new
        ' DataTable replaces the column objects, which drops the sort.
        sSortColonne = Me.dgvAutresFrais.SortedColumn
        Dim sSortSens As System.Windows.Forms.SortOrder
        sSortSens = Me.dgvAutresFrais.SortOrder
        ' "1" means ascending and "2" descending; an unsorted grid leaves the string empty, and
        ' then no sort is reapplied.
        If sSortSens = System.Windows.Forms.SortOrder.Ascending Then
            sSensTri = "1"
        ElseIf sSortSens = System.Windows.Forms.SortOrder.Descending Then
            sSensTri = "2"
        End If
        Dim ds As New DataTable
        FillDataGrid(ds, RetQueryGrid)

        With dgvAutresFrais
            .DataSource = ds
            If Not sSortColonne Is Nothing Then
                ' The old column object no longer belongs to the grid, so the new column with the
                ' same name is looked up before sorting.
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = sSortColonne.Name Then
                        sSortColonne = dgvAutresFrais.Columns(i)
                        Exit For
                    End If
                Next i
                If sSensTri = "1" Then
                    .Sort(sSortColonne, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSensTri = "2" Then
                    .Sort(sSortColonne, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If
            ' Only when MiseEnFormeAAppliquer returns True are headers, formats, widths and
            ' visibility reapplied; "d" is a short date, "c" is currency and "n0" is a number with
            ' no decimals.
            If MiseEnFormeAAppliquer(dgvAutresFrais, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = "Date"

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderText = ml_string(2239, "Véhicule (numéro/marque/modèle/année/plaque)")
                .Columns(2).HeaderText = ml_string(1469, "Type de véhicule")
                .Columns(3).HeaderText = ml_string(2245, "Département")
                .Columns(4).HeaderText = ml_string(1466, "Groupe")

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(5).HeaderText = ml_string(1680, "Fournisseur")
                .Columns(6).HeaderText = ml_string(1399, "Conducteur")
                .Columns(7).HeaderText = ml_string(1528, "Description")
                .Columns(8).HeaderText = ml_string(1612, "# Référence")
                .Columns(9).HeaderText = ml_string(1613, "Coût")
                .Columns(10).HeaderText = ml_string(1611, "Odomètre")
                ' Column 11 is the odometer unit label from the CASE expression; its header is
                ' left blank so it reads as a suffix to column 10.
                .Columns(11).HeaderText = ""
                .Columns(12).HeaderText = ml_string(1609, "Note")

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Format = "c"
                .Columns(9).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(9).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(10).DefaultCellStyle.Format = "n0"
                .Columns(10).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Columns(10).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight

                ' Column 13 is afNoSeq; it is hidden and renamed because every lookup in this form
                ' reads Cells("NoSeq").
                .Columns(13).Visible = False 'NoSeq
                .Columns(13).Name = "NoSeq"

                ' Widths come from the g425 to g437 globals, which
                ' dgvAutresFrais_ColumnWidthChanged keeps up to date.
                .Columns(0).Width = g425LargColonneAutresFraisGlobal0
                .Columns(1).Width = g426LargColonneAutresFraisGlobal1
                .Columns(2).Width = g427LargColonneAutresFraisGlobal2
                .Columns(3).Width = g428LargColonneAutresFraisGlobal3
                .Columns(4).Width = g429LargColonneAutresFraisGlobal4
                .Columns(5).Width = g430LargColonneAutresFraisGlobal5
                .Columns(6).Width = g431LargColonneAutresFraisGlobal6
                .Columns(7).Width = g432LargColonneAutresFraisGlobal7
                .Columns(8).Width = g433LargColonneAutresFraisGlobal8
                .Columns(9).Width = g434LargColonneAutresFraisGlobal9
                .Columns(10).Width = g435LargColonneAutresFraisGlobal10
                .Columns(11).Width = g436LargColonneAutresFraisGlobal11
                .Columns(12).Width = g437LargColonneAutresFraisGlobal12

                ' Each g412 to g424 flag hides its column when 0 and shows it for any other value.
                If g412ColonneAutresFraisGlobal0 = 0 Then
                    .Columns(0).Visible = False
                Else : .Columns(0).Visible = True
                End If
                If g413ColonneAutresFraisGlobal1 = 0 Then
                    .Columns(1).Visible = False
                Else : .Columns(1).Visible = True
                End If
                If g414ColonneAutresFraisGlobal2 = 0 Then
                    .Columns(2).Visible = False
                Else : .Columns(2).Visible = True
                End If
                If g415ColonneAutresFraisGlobal3 = 0 Then
                    .Columns(3).Visible = False
                Else : .Columns(3).Visible = True
                End If
                If g416ColonneAutresFraisGlobal4 = 0 Then
                    .Columns(4).Visible = False
                Else : .Columns(4).Visible = True
                End If
                If g417ColonneAutresFraisGlobal5 = 0 Then
                    .Columns(5).Visible = False
                Else : .Columns(5).Visible = True
                End If
                If g418ColonneAutresFraisGlobal6 = 0 Then
                    .Columns(6).Visible = False
                Else : .Columns(6).Visible = True
                End If
                If g419ColonneAutresFraisGlobal7 = 0 Then
                    .Columns(7).Visible = False
                Else : .Columns(7).Visible = True
                End If
                If g420ColonneAutresFraisGlobal8 = 0 Then
                    .Columns(8).Visible = False
                Else : .Columns(8).Visible = True
                End If
                If g421ColonneAutresFraisGlobal9 = 0 Then
                    .Columns(9).Visible = False
                Else : .Columns(9).Visible = True
                End If
                If g422ColonneAutresFraisGlobal10 = 0 Then
                    .Columns(10).Visible = False
                Else : .Columns(10).Visible = True
                End If
                If g423ColonneAutresFraisGlobal11 = 0 Then
                    .Columns(11).Visible = False
                Else : .Columns(11).Visible = True
                End If
                If g424ColonneAutresFraisGlobal12 = 0 Then
                    .Columns(12).Visible = False
                Else : .Columns(12).Visible = True
                End If

            End If
            .RefreshEdit()
            If bPointeSurEnregModifie = True Then
                .ClearSelection()
                ' Reselects by saved row index, not NoSeq, and skips indices past the new row
                ' count. Example: saved rows 2 and 5 on a grid now holding 4 rows reselect only
                ' row 2.
                For i = 0 To NB_SelectedRowsEnCoursAutresFrais - 1
                    'Si vous avez comme erreur (entre autres à l'ajout d'un employé) IndexOutOfRangeException was unhandled, vérifez si vous avez le champs NoSeq dans vos queries
                    If .Rows.Count > sTablSelectedRowsAutresFrais(0, i) Then .Rows(sTablSelectedRowsAutresFrais(0, i)).Selected = True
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
            ' Zero means the option is unused, so row 0 cannot be targeted this way; an index past
            ' the end clamps to the last row. Example: 10 on a 6-row grid selects row 5.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else : .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' When no row carries the wanted NoSeq, the selection stays empty and
            ' RefreshNoSeqAutresFrais below falls back to row 0.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next i
            End If
            ' Brings the first selected row to the top; the empty Catch absorbs the exception
            ' raised when nothing is selected.
            Try : .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index : Catch ex As Exception : End Try
        End With
        RefreshNoSeqAutresFrais()
    End Sub

    ''' <summary>
    ''' Makes two passes over the rows: the first counts the selected rows so the array can be sized
    ''' exactly, and the second stores each row's index and NoSeq. With no selection the second
    ''' dimension is empty and the count stays 0.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsAutresFrais()
        Dim X As Integer
        Dim Y As Integer
        NB_SelectedRowsEnCoursAutresFrais = 0
        For X = 0 To dgvAutresFrais.RowCount - 1
            If dgvAutresFrais.Rows(X).Selected = True Then NB_SelectedRowsEnCoursAutresFrais += 1
        Next X
        ReDim sTablSelectedRowsAutresFrais(1, NB_SelectedRowsEnCoursAutresFrais - 1)
        Y = 0
        For X = 0 To dgvAutresFrais.RowCount - 1
            If dgvAutresFrais.Rows(X).Selected = True Then
                sTablSelectedRowsAutresFrais(0, Y) = X
                sTablSelectedRowsAutresFrais(1, Y) = dgvAutresFrais.Rows(X).Cells("NoSeq").Value
                Y += 1
            End If
        Next X
    End Sub

    ''' <summary>
    ''' Shows a 1-based position. Example: a first selected row at Index 4 in a 20-row grid shows
    ''' "Enreg. 5 de 20"; with no selection it shows "Aucun".
    ''' </summary>
    Public Sub RefreshFeuille()
        If dgvAutresFrais.SelectedRows.Count > 0 Then
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (dgvAutresFrais.SelectedRows(0).Index + 1).ToString & ml_string(162, " de ") & dgvAutresFrais.Rows.Count.ToString
        Else : Lbl_RecCnt.Text = ml_string(163, "Aucun")
        End If
    End Sub

    Private Sub Frm_ProgrammeAutresFrais_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        bFormLoadFini = False
    End Sub

    Private Sub Frm_ProgrammeAutresFrais_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' TailleNormale supplies the size that is saved, and the window state is stored as 1 for
        ' maximized and 0 otherwise; VisibleChanged reads these same three globals back.
        g438LargFenetreAutresFraisGlobal = TailleNormale(Me).Width
        g439HautFenetreAutresFraisGlobal = TailleNormale(Me).Height
        If Me.WindowState = FormWindowState.Maximized Then g440EtatFenetreAutresFraisGlobal = 1 Else : g440EtatFenetreAutresFraisGlobal = 0
        ' Each value goes into the gTablFichier slot whose index matches the number in its
        ' global's name, and then the whole table is written to config.cfg.
        gTablFichier(440) = g440EtatFenetreAutresFraisGlobal
        gTablFichier(438) = g438LargFenetreAutresFraisGlobal
        gTablFichier(439) = g439HautFenetreAutresFraisGlobal

        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Only direct children of the form and of GroupBox1 are scanned; a combo nested deeper would
    ''' not be found or filled. The list is cleared first so that repeated calls from VisibleChanged
    ''' do not add the same controls twice.
    ''' </summary>
    Public Sub FillListeControles()
        ComboBoxes.Clear()
        'Remplir la liste des controles de la form(dont les parent contenant des controles
        'Pour savoir tout ce qui a dans la forme(selon l'hiarchie de ses parent)
        For Each Ctl In Me.Controls
            If TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then _
            ComboBoxes.Add(Ctl)
        Next

        For Each Ctl In GroupBox1.Controls
            If TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then _
            ComboBoxes.Add(Ctl)
        Next
    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        FormKeyDown(Me.Controls, 5, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The grid is re-queried only when FormKeyUp returns True.
        If FormKeyUp(Me.Controls, 5, sMemChampsRecherche) = True Then RefreshDatagridAutresFrais()
    End Sub

    ''' <summary>
    ''' Runs the whole setup each time the form becomes visible: the ReDims reset all search and
    ''' combo arrays, the saved window geometry is restored, the combos are refilled and the grid is
    ''' loaded with formatting forced. The wait cursor is shown for the duration.
    ''' </summary>
    Private Sub Frm_EntretiesEffectuesListeGlobale_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Cursor = Cursors.WaitCursor
            bFormLoadFini = False

            Dim i As Integer
            Dim sQuery As String = ""

            ReDim sChampsRecherche(NB_ChampsRecherche - 1), sTitreChampsRecherche(NB_ChampsRecherche - 1), sTypeChampsRecherche(NB_ChampsRecherche - 1), sMemChampsRecherche(NB_ChampsRecherche - 1), sTxt_Rech(NB_ChampsRecherche - 1)
            ReDim sTableComboBox(NB_ComboBox - 1, 1), sChampsComboBox(NB_ComboBox - 1, 1)

            ' A zero width or height means nothing was saved, so the designer size is kept.
            If g438LargFenetreAutresFraisGlobal > 0 Then Me.Width = g438LargFenetreAutresFraisGlobal
            If g439HautFenetreAutresFraisGlobal > 0 Then Me.Height = g439HautFenetreAutresFraisGlobal
            If g440EtatFenetreAutresFraisGlobal = 1 Then Me.WindowState = FormWindowState.Maximized Else Me.WindowState = FormWindowState.Normal

            FillListeControles()

            'Données pour remplir les combo. Données non-liées
            If NB_ComboBox > 0 Then
                sTableComboBox(0, 0) = "SF_TYPEVEHICULE"
                sTableComboBox(0, 1) = "3"
                sTableComboBox(1, 0) = "SF_DEPARTEMENT"
                sTableComboBox(1, 1) = "4"
                sTableComboBox(2, 0) = "GROUPEVEHICULES"
                sTableComboBox(2, 1) = "5"
                sTableComboBox(3, 0) = "Fournisseurs"
                sTableComboBox(3, 1) = "6"


                sChampsComboBox(0, 0) = "stvDescription, stvNoSeq"
                sChampsComboBox(0, 1) = "3"
                sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq"
                sChampsComboBox(1, 1) = "4"
                sChampsComboBox(2, 0) = "gvCode, gvNoSeq"
                sChampsComboBox(2, 1) = "5"
                sChampsComboBox(3, 0) = "foNom, foNoSeq"
                sChampsComboBox(3, 1) = "6"

                ' Suffixes 3 to 8 are tried, but only 3 to 6 have rows in the tables above, so
                ' only those combos are filled.
                For i = 3 To 8
                    'Pour remplir les ComboBoxes WHERE
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox_Rech" & (i).ToString Then
                            ComboBox.Items.Clear()
                            For j = 0 To NB_ComboBox - 1
                                ' The string suffix is compared to the Integer i through VB
                                ' conversion. Example: for ComboBox_Rech4 the match is row 1,
                                ' which gives "SELECT sdeDescription, sdeNoSeq FROM
                                ' SF_DEPARTEMENT" plus the ORDER BY from AjoutOrderByComboBox.
                                If sChampsComboBox(j, 1) = i Then
                                    sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                    sQuery &= AjoutOrderByComboBox(sTableComboBox(j, 0))
                                    Exit For
                                End If
                            Next j
                            ' The "*" entry with value 0 goes first, so index 0 means "no filter"
                            ' and RetClauseWHERE skips it.
                            ComboBox.Items.Add(New ValueDescriptionPair(0, "*"))
                            LectureFBReader(FBReader, sQuery) 'on assigne à FBReader 
                            Do While FBReader.Read 'On lit tout ce qu'il y a dans FBReader
                                ' Field 1 (NoSeq) becomes the value and field 0 the visible text,
                                ' matching the order of the fields in sChampsComboBox.
                                ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                            Loop
                            ' The list always holds at least the "*" entry, so index 0 is
                            ' selected. The SelectedIndexChanged this raises is ignored because
                            ' bFormLoadFini is still False.
                            If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                        End If
                    Next ComboBox
                Next i
            End If

            'Les champs sur lesquels la recherche ce fait par les Txt_Rech0 à ...
            sChampsRecherche(0) = "veNumero2"
            sChampsRecherche(1) = "VEFABRICANT"
            sChampsRecherche(2) = "veModele"
            sChampsRecherche(3) = "veImmatriculation"
            sChampsRecherche(4) = "afDescription"
            ' Wraps each search column in UPPER so the value compared is the uppercased column
            ' text.
            For i = 0 To NB_ChampsRecherche - 1
                sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
            Next i
            'Donnez par défaut les types de champs de recherches(Si c'est autre chose que des textes)
            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"
            sTypeChampsRecherche(4) = "texte"

            ' Passes bMiseEnFormeVisuelle True so that headers, widths and visibility are applied
            ' on every show.
            RefreshDatagridAutresFrais(False, False, False, True)

            ' A level of 2 disables all three buttons and 3 enables Add; Modify and Delete were
            ' already set by RefreshNoSeqAutresFrais during the grid refresh.
            If gNA_VE_AutresFrais = 2 Then
                btnAjouterAutresFrais.Enabled = False
                btnModifierAutresFrais.Enabled = False
                btnSupprimerAutresFrais.Enabled = False
            ElseIf gNA_VE_AutresFrais = 3 Then : btnAjouterAutresFrais.Enabled = True
            End If

            bFormLoadFini = True
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Close()
        Dispose()
    End Sub

    Private Sub btnAjouterAutresFrais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterAutresFrais.Click
        AjouterAutresFrais()
    End Sub

    Private Sub btnModifierAutresFrais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierAutresFrais.Click
        ModifierAutresFrais()
    End Sub

    ''' <summary>
    ''' Stops first when gPasSuppressionEtEditionPourCeNA is set, then snapshots the selection and
    ''' asks for confirmation. For each selected NoSeq it reads the vehicle, records it when it
    ''' differs from the previous one, and deletes the row. Afterwards each recorded vehicle gets
    ''' UpdateAjoutReleveOdo and UpdateAlertes, and the grid is reloaded pointing at its first row.
    ''' </summary>
    Private Sub btnSupprimerAutresFrais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerAutresFrais.Click
        Dim FBReader As OleDbDataReader = Nothing
        Dim i As Integer
        Dim NoSeqVehiculeEnCours As Long = 0
        Dim NoSeqVehiculeAvant As Long = 0
        Dim lNbNoVehicule As Long = 0

        Dim sTablNoVehicule(,) As String '1er indice : 0 à Nb de véhicule dans la sélection. 2me indice : (0) No Véhicule et (1) No Seq de l'autre frais
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsAutresFrais()
        ' Sized to hold one more row than the selection, so at least the last row stays empty and
        ' ends the update loop below.
        ReDim sTablNoVehicule(NB_SelectedRowsEnCoursAutresFrais, 1)

        If NB_SelectedRowsEnCoursAutresFrais > 0 Then
            ' The question is asked only when rows are selected; with none selected, both loops
            ' below do nothing.
            Select Case MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
                Case MsgBoxResult.No.ToString : Exit Sub
                Case MsgBoxResult.Cancel.ToString : Exit Sub
            End Select
        End If


        For i = 0 To NB_SelectedRowsEnCoursAutresFrais - 1
            LectureFBReader(FBReader, "SELECT afNoVehicule FROM AutresFrais WHERE afNoSeq = " & sTablSelectedRowsAutresFrais(1, i)) 'on assigne et lit à FBReader 
            FBReader.Read()
            ' A vehicle is recorded only when it differs from the previous selected row's vehicle.
            ' Example: selected costs on vehicles 4, 4 and 9 give two entries, vehicle 4 with the
            ' first cost's NoSeq and vehicle 9 with its cost's NoSeq.
            If NoSeqVehiculeAvant <> FBReader.GetValue(0) Then
                'Conserver les NoVehicule affectés pour la mise à jour de la table Vehicules(date odo derniere entree)
                sTablNoVehicule(lNbNoVehicule, 0) = FBReader.GetValue(0)
                sTablNoVehicule(lNbNoVehicule, 1) = sTablSelectedRowsAutresFrais(1, i)
                NoSeqVehiculeAvant = FBReader.GetValue(0)
                lNbNoVehicule += 1
            End If
            FBReader.Close()
            ' The vehicle is read before the DELETE because the row is gone afterwards; the reader
            ' is closed before the next query.
            ExecuteQuery("DELETE FROM AutresFrais WHERE afNoSeq = " & sTablSelectedRowsAutresFrais(1, i))
        Next i

        For i = 0 To sTablNoVehicule.GetUpperBound(0)
            ' Entries are filled from index 0 up, so the first empty vehicle number marks the end
            ' of the list.
            If sTablNoVehicule(i, 0) = "" Then Exit For 'Exit for aprés le dernier no seq pas vide
            UpdateAjoutReleveOdo(3, "AF", CInt(sTablNoVehicule(i, 1)), Nothing, 0, sTablNoVehicule(i, 0))
            UpdateAlertes(sTablNoVehicule(i, 0), Nothing, True, False, True)
        Next i

        ' The two 0 arguments convert to False, so only bPointeSurPremierEnreg is set and the
        ' first row is selected.
        RefreshDatagridAutresFrais(0, 0, True)
        RefreshNoSeqAutresFrais()
    End Sub

    ''' <summary>
    ''' One handler serves all four filter combos; it re-queries only after setup has finished, so
    ''' filling the combos does not run the grid query repeatedly.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Rech3.SelectedIndexChanged, ComboBox_Rech4.SelectedIndexChanged, ComboBox_Rech5.SelectedIndexChanged, ComboBox_Rech6.SelectedIndexChanged
        If bFormLoadFini = True Then RefreshDatagridAutresFrais()
    End Sub

    ''' <summary>
    ''' After the column-management dialog, the grid is reloaded with formatting so that changed
    ''' widths and visibility show, and the current record is reselected by its NoSeq.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Frm_GestionColonnesAutresFraisListeGlobale.ShowDialog()
        RefreshDatagridAutresFrais(False, False, False, True, 0, NoSeqEnCoursAutresFrais)
        RefreshNoSeqAutresFrais()
    End Sub

    Private Sub dgvAutresFrais_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAutresFrais.CellContentClick

    End Sub

    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvAutresFrais.MouseDown
        dgvRightClickSel(sender, e, dgvAutresFrais)
    End Sub

    ''' <summary>
    ''' Each width change is stored in its global and in the matching gTablFichier slot, then the
    ''' whole file is written right away. Setting widths in RefreshDatagridAutresFrais also raises
    ''' this event whenever a width actually changes.
    ''' </summary>
    Private Sub dgvAutresFrais_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvAutresFrais.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g425LargColonneAutresFraisGlobal0 = e.Column.Width
                gTablFichier(425) = g425LargColonneAutresFraisGlobal0
            Case 1
                g426LargColonneAutresFraisGlobal1 = e.Column.Width
                gTablFichier(426) = g426LargColonneAutresFraisGlobal1
            Case 2
                g427LargColonneAutresFraisGlobal2 = e.Column.Width
                gTablFichier(427) = g427LargColonneAutresFraisGlobal2
            Case 3
                g428LargColonneAutresFraisGlobal3 = e.Column.Width
                gTablFichier(428) = g428LargColonneAutresFraisGlobal3
            Case 4
                g429LargColonneAutresFraisGlobal4 = e.Column.Width
                gTablFichier(429) = g429LargColonneAutresFraisGlobal4
            Case 5
                g430LargColonneAutresFraisGlobal5 = e.Column.Width
                gTablFichier(430) = g430LargColonneAutresFraisGlobal5
            Case 6
                g431LargColonneAutresFraisGlobal6 = e.Column.Width
                gTablFichier(431) = g431LargColonneAutresFraisGlobal6
            Case 7
                g432LargColonneAutresFraisGlobal7 = e.Column.Width
                gTablFichier(432) = g432LargColonneAutresFraisGlobal7
            Case 8
                g433LargColonneAutresFraisGlobal8 = e.Column.Width
                gTablFichier(433) = g433LargColonneAutresFraisGlobal8
            Case 9
                g434LargColonneAutresFraisGlobal9 = e.Column.Width
                gTablFichier(434) = g434LargColonneAutresFraisGlobal9
            Case 10
                g435LargColonneAutresFraisGlobal10 = e.Column.Width
                gTablFichier(435) = g435LargColonneAutresFraisGlobal10
            Case 11
                g436LargColonneAutresFraisGlobal11 = e.Column.Width
                gTablFichier(436) = g436LargColonneAutresFraisGlobal11
            Case 12
                g437LargColonneAutresFraisGlobal12 = e.Column.Width
                gTablFichier(437) = g437LargColonneAutresFraisGlobal12
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
End Class
