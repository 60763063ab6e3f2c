' Handles the main window's vehicle grid and its per-vehicle payment grid. Payments are rows of
' the Locations table, and vehicles can be added or edited. Both kinds of action publish a key and
' an action code in shared globals, then open a modal dialog. Afterwards, RefreshDatagridPaiements
' rebinds the payment grid and RefreshNoSeqPaiements re-derives the current payment key and the
' button states. The RemplirTabl_ routines first copy the selected rows into two-row arrays of row
' index and key, so the selection can be used after rebinding. Two timers share g_TempsVerrouil:
' one resets it on mouse or key activity, and the other counts up to the configured minutes times
' 60 and then shows the login dialog.
Imports Microsoft.Win32.Registry
Imports System.Reflection
Imports System.Resources
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports DevExpress.XtraCharts
Imports TenTec
Imports TenTec.Windows
Imports System.Security.Cryptography
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Globalization.CultureInfo
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    Dim bPremiereOuvertureCreationVariable As Boolean = False

    'Variable qui garde en mémoire le nombre total de ComboBox dans le formulaire.
    Public NB_ComboBox As Integer = 3
    'Work Liste qui contint les ComboBox.
    Public ComboBoxes As New List(Of ComboBox)

    'Variable utilisé pour copie les propriétés communes entre les ComboBox pendant la procédure Initiliase_ComboBox

    Public sTable As String = "Vehicules LEFT JOIN SF_Carburant ON veNoSF_Carburant = scaNoSeq LEFT JOIN SF_TypeVehicule ON veNoSF_TypeVehicule = stvNoSeq LEFT JOIN SF_Departement ON veNoSF_Departement = sdeNoSeq LEFT JOIN SF_LectureOdometreEn ON veLectureOdometreEn = sloNoSeq LEFT JOIN Fournisseurs ON veNoFournisseur = foNoSeq LEFT JOIN GroupeVehicules ON gvNoSeq = veNoGroupeVehicules LEFT JOIN Conducteurs ON coNoSeq = veNoConducteurs"
    Public sTableSeule As String = "Vehicules"
    ''' <summary>
    ''' Key column of the Vehicules table, matching the table named in sTableSeule.
    ''' </summary>
    Public sChampsRef As String = "veNoSeq"
    Public sClauseGroupBy As String = ""

    Public bFormLoadFini As Boolean = False 'Utilisation avec les filter de rapports.  On doit utiliser le "buggama", si le form n'est pas encore affiché. *2*

    Private FbComm As New OleDbCommand

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub AjouterPaiement()
        ' A NoSeqEnCours of 0 means no vehicle is current, so no payment can be attached.
        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
        Else
            ' Reads veInactif from the first selected vehicle row, so a vehicle row must be
            ' selected here; a value of 1 blocks the action.
            If Me.DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
                MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Else
                ' A key of 0 together with gAjout tells the payment dialog to create a new payment
                ' instead of loading one.
                gNoSeqPaiementEnCours = 0
                gActionPaiementEnCours = gAjout
                Frm_PaiementAjoutModif.ShowDialog()

            End If
        End If
    End Sub
    Public Sub ModifierPaiement()
        ' Double-click also comes through here, so the button's enabled state, set by
        ' RefreshNoSeqPaiements, gates both ways of editing.
        If Me.btnModifierPaiement.Enabled = False Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If Me.NoSeqEnCoursPaiement = 0 Then
            MsgBox(ml_string(2346, "Vous devez sélectionner une transaction!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
        Else
            If Me.DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
                MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Else
                ' Records the selected rows before the dialog opens, so a later refresh with
                ' bPointeSurEnregModifie can reselect them by position.
                RemplirTabl_sTablSelectedRowsPaiements()

                gNoSeqPaiementEnCours = Me.NoSeqEnCoursPaiement
                gActionPaiementEnCours = gModif
                ' Guard against a zero key, because 0 would make the dialog act as if adding.
                If gNoSeqPaiementEnCours > 0 Then

                    Frm_PaiementAjoutModif.ShowDialog()

                End If
            End If
        End If
    End Sub
    Private Sub btnModifierPaiement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierPaiement.Click
        ModifierPaiement()
    End Sub

    Private Sub btnSupprimerPaiement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerPaiement.Click

        Dim i As Integer

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If Me.DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
        Else

            ' Fills sTablSelectedRowsPaiements and its count, which the confirmation and the
            ' delete loop below both rely on.
            RemplirTabl_sTablSelectedRowsPaiements() 'Ajouter


            ' Confirmation is asked only when something is selected; with zero rows the delete
            ' loop simply runs zero times.
            If NB_SelectedRowsEnCoursPaiements > 0 Then 'Ajouter
                Dim sReponse As String
                ' The MsgBox result is turned into its enum name and compared by name; Yes matches
                ' neither case and falls through to deletion. Cancel cannot come from YesNo
                ' buttons but is handled the same as No.
                sReponse = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
                Select Case sReponse
                    Case MsgBoxResult.No.ToString
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString
                        Exit Sub
                End Select


            End If

            ' Row 1 of the array holds the loNoSeq keys, so each selected payment gets its own
            ' DELETE.
            For i = 0 To NB_SelectedRowsEnCoursPaiements - 1
                ExecuteQuery("DELETE FROM Locations WHERE loNoSeq = " & sTablSelectedRowsPaiements(1, i))
            Next

            ' Rebinds the current vehicle's payments with bPointeSurPremierEnreg set, so the first
            ' remaining row becomes selected after the deletion.
            RefreshDatagridPaiements(CInt(Me.NoSeqEnCours), , , True)
            RefreshNoSeqPaiements()
        End If
    End Sub

    Private Sub dgvPaiements_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvPaiements.ColumnWidthChanged

        ' Only the five visible columns 0 to 4 are stored, in slots 30 to 34 of gTablFichier and
        ' the matching globals; the hidden key column 5 is ignored.
        Select Case e.Column.Index
            Case 0
                g30LargColonnePAIE0 = e.Column.Width
                gTablFichier(30) = g30LargColonnePAIE0.ToString
            Case 1
                g31LargColonnePAIE1 = e.Column.Width
                gTablFichier(31) = g31LargColonnePAIE1.ToString
            Case 2
                g32LargColonnePAIE2 = e.Column.Width
                gTablFichier(32) = g32LargColonnePAIE2.ToString
            Case 3
                g33LargColonnePAIE3 = e.Column.Width
                gTablFichier(33) = g33LargColonnePAIE3.ToString
            Case 4
                g34LargColonnePAIE4 = e.Column.Width
                gTablFichier(34) = g34LargColonnePAIE4.ToString
        End Select

        ' The whole settings array is rewritten to config.cfg on every width change event,
        ' including those raised when widths are set in RefreshDatagridPaiements.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    Public Sub RefreshNoSeqPaiements()

        ' When rows exist but none is selected, the first row is selected, so a non-empty grid
        ' always has a current payment.
        If Me.dgvPaiements.Rows.Count > 0 And Me.dgvPaiements.SelectedRows.Count = 0 Then
            Me.dgvPaiements.Rows(0).Selected = True
        End If

        If Me.dgvPaiements.SelectedRows.Count > 0 Then
            ' Column 5 is loNoSeq, the last field of the SELECT in RefreshDatagridPaiements.
            NoSeqEnCoursPaiement = Me.dgvPaiements.SelectedRows(0).Cells(5).Value
        Else
            NoSeqEnCoursPaiement = 0
        End If

        ' With no current payment, both buttons are disabled. They are re-enabled only when
        ' gNA_VE_InfoAchatLocation is 3; any other level leaves them as they were.
        If NoSeqEnCoursPaiement = 0 Then

            btnSupprimerPaiement.Enabled = False
            btnModifierPaiement.Enabled = False

            '*** Ajouté le 2012 02 03 ***
        ElseIf gNA_VE_InfoAchatLocation = 3 Then
            btnSupprimerPaiement.Enabled = True
            btnModifierPaiement.Enabled = True
            '**************    
        End If

    End Sub

    Private Sub DataGridViewPaiements_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPaiements.CellDoubleClick

        ' The double-clicked column's name goes into gChampsAModifier before the edit path runs;
        ' ModifierPaiement may still refuse the edit.
        gChampsAModifier = dgvPaiements.Columns(e.ColumnIndex).Name
        ModifierPaiement()

    End Sub

    Private Sub DataGridViewPaiements_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPaiements.CellMouseUp

        ' A click may have moved the selection, so the current key and the buttons are recomputed.
        RefreshNoSeqPaiements()

    End Sub

    Private Sub DataGridViewPaiements_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPaiements.KeyUp

        ' Arrow and page keys move the selection without a click, so the same recomputation runs
        ' on key release.
        RefreshNoSeqPaiements()

    End Sub

    ''' <summary>
    ''' Reloads the payments of NoVehicule and reapplies the previous sort, then applies formatting
    ''' and restores a selection. The selection options run in a fixed order: edited rows, last row,
    ''' first row, row index, key. Each one clears the selection first, so the last one that applies
    ''' wins.
    ''' </summary>
    Public Sub RefreshDatagridPaiements(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim i As Integer

        Dim oNewColumn As DataGridViewColumn
        Dim sSensTri As String = ""
        Dim DirectionSortColumn As System.Windows.Forms.SortOrder

        ' The sorted column and its direction are captured before DataSource is replaced, so the
        ' same sort can be reapplied to the new table.
        oNewColumn = Me.dgvPaiements.SortedColumn
        DirectionSortColumn = Me.dgvPaiements.SortOrder

        ' sSensTri stays empty when the grid was unsorted, and then no sort is applied below.
        If DirectionSortColumn = System.Windows.Forms.SortOrder.Ascending Then
            'Quand deja en ordre descendant, la procedure SortOrderColName a la fin de ce module inverse le ordre.  Donc, si on remet un meme champs dans SortOrderColName alors que c'est en order descendant, ca met en ordre "Ascending".
            sSensTri = "1"
        ElseIf DirectionSortColumn = System.Windows.Forms.SortOrder.Descending Then
            sSensTri = "2"
        End If

        Dim dt As New DataTable()

        ' The CASE turns creation mode 1 or 2 into text. The column order is fixed (date, ref,
        ' amount, mode, note, key), and every index used below depends on it.
        FillDataGrid(dt, ml_string(2447, "SELECT loDate, loNoRef, loMontant,  (CASE loModeCreationTransaction WHEN 1 THEN 'Manuellement' WHEN 2 THEN 'Automatiquement' END), loNote, loNoSeq FROM Locations WHERE loNoVehicule = ") & NoVehicule.ToString())
        With Me.dgvPaiements
            .DataSource = dt

            If Not oNewColumn Is Nothing Then
                ' The captured column belongs to the previous binding, so the column with the same
                ' name is looked up among the new columns before sorting.
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = oNewColumn.Name Then
                        oNewColumn = .Columns(i)
                        Exit For
                    End If
                Next i
                If sSensTri = "1" Then
                    .Sort(oNewColumn, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSensTri = "2" Then
                    .Sort(oNewColumn, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If


            ' Headers, tags, formats, widths and the hidden key column are set only when
            ' MiseEnFormeAAppliquer returns true.
            If MiseEnFormeAAppliquer(dgvPaiements, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1617, "Date")
                .Columns(1).HeaderText = ml_string(2349, "# Réf.")
                .Columns(2).HeaderText = ml_string(2348, "Montant")
                .Columns(3).HeaderText = ml_string(2347, "Transaction créée")
                .Columns(4).HeaderText = ml_string(1609, "Note")

                ' Each Tag holds the source field name; column 3 gets an empty tag because its
                ' value is computed by the CASE.
                .Columns(0).Tag = "loDate"
                .Columns(1).Tag = "loNoRef"
                .Columns(2).Tag = "loMontant"
                .Columns(3).Tag = ""
                .Columns(4).Tag = "loNote"

                ' "d" and "c" are the short-date and currency formats of the current culture.
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(2).DefaultCellStyle.Format = "c"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' Widths come from the globals saved by dgvPaiements_ColumnWidthChanged; assigning
                ' a changed width raises that event again.
                .Columns(0).Width = g30LargColonnePAIE0
                .Columns(1).Width = g31LargColonnePAIE1
                .Columns(2).Width = g32LargColonnePAIE2
                .Columns(3).Width = g33LargColonnePAIE3
                .Columns(4).Width = g34LargColonnePAIE4
                .Columns(5).Visible = False
                .Columns(5).Name = "NoSeq"
            End If

            .RefreshEdit()

            'Si on vient de modifier un enregistrement dans le datagrid qui s'est trié à nouveau et donc qu'il ne faut plus qu'il reste pointé, on le sélectionne à nouveau
            If bPointeSurEnregModifie = True Then
                ' Reselects by the row positions stored in row 0 of sTablSelectedRowsPaiements,
                ' not by key.
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCoursPaiements - 1
                    .Rows(sTablSelectedRowsPaiements(0, i)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If

            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' A NoRowAPointer of 0 is the default and means "none", so row 0 cannot be targeted
            ' this way. An index past the end is clamped: asking for row 10 with 4 rows selects
            ' row 3.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If


            ' Searches by key and stops at the first match; if no row matches, the selection stays
            ' cleared.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()

                For i = 0 To .Rows.Count - 1
                    ' Column 5 is loNoSeq, as in RefreshNoSeqPaiements; the name "NoSeq" is given
                    ' only in the formatting branch above and is lost when the grid is bound again.
                    If CInt(.Rows(i).Cells(5).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next

            End If

            ' Scrolls the first selected row to the top; with no selection, SelectedRows(0) throws
            ' and the error is swallowed.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try

        End With


        ' Runs last so the current key and the buttons reflect whichever selection the steps above
        ' left.
        RefreshNoSeqPaiements()

    End Sub

    ''' <summary>
    ''' Counts the selected payment rows, then fills a 2 x N array: row 0 holds grid positions, and
    ''' row 1 holds the keys from column 5. For example, with rows 2 and 5 selected, (0,0)=2,
    ''' (0,1)=5, and (1,0) and (1,1) hold their loNoSeq values. With none selected, the ReDim gives
    ''' an empty second dimension.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsPaiements()
        Dim i, j As Integer

        NB_SelectedRowsEnCoursPaiements = 0
        For i = 0 To Me.dgvPaiements.RowCount - 1
            If Me.dgvPaiements.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursPaiements = NB_SelectedRowsEnCoursPaiements + 1
            End If
        Next

        ReDim sTablSelectedRowsPaiements(1, NB_SelectedRowsEnCoursPaiements - 1)  '0 = NumLigne; 1 = NoSeq de l'enregistrement
        j = 0

        For i = 0 To Me.dgvPaiements.RowCount - 1
            If Me.dgvPaiements.Rows(i).Selected = True Then
                sTablSelectedRowsPaiements(0, j) = i
                sTablSelectedRowsPaiements(1, j) = Me.dgvPaiements.Rows(i).Cells(5).Value
                j = j + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same two-pass fill for the vehicle grid, except the key is read from column 8.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRows()
        Dim i, j As Integer

        NB_SelectedRowsEnCours = 0
        For i = 0 To Me.DataGridView1.RowCount - 1
            If Me.DataGridView1.Rows(i).Selected = True Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
            End If
        Next

        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1) '0 = NumLigne; 1 = NoSeq de l'enregistrement
        j = 0

        For i = 0 To Me.DataGridView1.RowCount - 1
            If Me.DataGridView1.Rows(i).Selected = True Then
                sTablSelectedRows(0, j) = i
                sTablSelectedRows(1, j) = Me.DataGridView1.Rows(i).Cells(8).Value
                j = j + 1
            End If
        Next
    End Sub


    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' sChampsGrid maps the clicked column index to a field name, stored in gChampsAModifier
        ' before editing.
        gChampsAModifier = sChampsGrid(e.ColumnIndex)
        ModifierEnreg()

    End Sub

    'Pour gerer le double clique.
    Sub btnModifier_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ModifierEnreg()
    End Sub

    Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AjouterEnreg()
    End Sub

    Public Sub AjouterEnreg()

        Dim NoLigneEnCours As Integer

        ' Vehicle count limits apply to every edition code except "P" and "PN".
        If Version_Pro_Home <> "P" And Version_Pro_Home <> "PN" Then

            ' A single-row COUNT query; Read moves to that row so GetValue(0) gives the total.
            LectureFBReader(FBReader, "SELECT COUNT(veNoSeq) AS Tot FROM Vehicules", Nothing)
            FBReader.Read()

            ' Each edition code has its own ceiling. The check uses >=, so with "PRO15" and 15
            ' vehicles already stored, adding a sixteenth is refused.
            If Version_Pro_Home = "H" And FBReader.GetValue(0) >= 5 Then
                MsgBox(ml_string(2515, "L'édition HOME permet un maximum de 5 véhicules! Impossible d'ajouter un véhicule supplémentaire. Contactez nous à l'adresse suivante si vous désirez augmenter votre édition : sales@vendor.example"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
                Exit Sub
            End If

            If (Version_Pro_Home = "PRO15" Or Version_Pro_Home = "PRO15N") And FBReader.GetValue(0) >= 15 Then
                MsgBox(ml_string(2516, "L'édition PRO 15 permet un maximum de 15 véhicules! Impossible d'ajouter un véhicule supplémentaire. Contactez nous à l'adresse suivante si vous désirez augmenter votre édition : sales@vendor.example"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
                Exit Sub
            End If

            If (Version_Pro_Home = "PRO50" Or Version_Pro_Home = "PRO50N") And FBReader.GetValue(0) >= 50 Then
                MsgBox(ml_string(2517, "L'édition PRO 50 permet un maximum de 50 véhicules! Impossible d'ajouter un véhicule supplémentaire. Contactez nous à l'adresse suivante si vous désirez augmenter votre édition : sales@vendor.example"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
                Exit Sub
            End If

            If (Version_Pro_Home = "PRO200" Or Version_Pro_Home = "PRO200N") And FBReader.GetValue(0) >= 200 Then
                MsgBox(ml_string(2518, "L'édition PRO 200 permet un maximume de 200 véhicules! Impossible d'ajouter un véhicule supplémentaire. Contactez nous à l'adresse suivante si vous désirez augmenter votre édition : sales@vendor.example"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
                Exit Sub
            End If

            ' The reader is closed once all limit checks have passed.
            FBReader.Close()
        End If

        NoLigneEnCours = Me.DataGridView1.RowCount
        ' A key of 0 with gAjout tells the vehicle dialog to create a new vehicle.
        gNoSeqEnCours = 0    '***** 1-2 VERSION DEMO.  
        gActionEnCours = gAjout
        Frm_VehiculesAjoutModif.ShowDialog()
    End Sub


    Public Sub ModifierEnreg()
        Dim bAnnulerModification As Boolean
        ' Same gate as ModifierPaiement, so double-click follows the button's enabled state.
        If Me.btnModifier.Enabled = False Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If


        ' Snapshots the selected vehicle rows before the dialog opens.
        RemplirTabl_sTablSelectedRows()

        gNoSeqEnCours = Me.NoSeqEnCours
        gActionEnCours = gModif
        If gNoSeqEnCours > 0 Then

            ' The current tab index and bProvFrm_Main are set only while the dialog is open, and
            ' both are reset after ShowDialog returns.
            gTabEnCours = Me.TabControl1.SelectedIndex          'tabDonnees

            bProvFrm_Main = True
            Frm_VehiculesAjoutModif.ShowDialog()
            bProvFrm_Main = False
            gTabEnCours = 0

            ' Clears the cancellation flag that may have been raised during the dialog.
            If gbAnnulationModif Then gbAnnulationModif = False

        End If
    End Sub

    Private Sub btnSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LangueToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LangueToolStripMenuItem1.Click
        Dim LgSelect As New SelectLanguage
        ' The language dialog is shown, then disposed once it returns.
        LgSelect.LoadSettingsAndShow(True)
        LgSelect.Dispose()
        LgSelect = Nothing

    End Sub


    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerouillerMenuItem.Click

        ' bProvMainLogin is true only while the login dialog is open from this menu.
        bProvMainLogin = True
        LoginForm1.ShowDialog(Me)
        bProvMainLogin = False

    End Sub

    Private Sub TimerVerouillage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVerouillage.Tick
        If gConnexionOK = False Then Exit Sub

        ' Locking is off when the default duration is 0 or security is inactive; the empty branch
        ' does nothing.
        If g5DureeTimerAvantVerouillageParDefaut = 0 Or bSecuriteActive = False Then
        Else
            ' The counter starts at 0 and rises by 1 per tick, so it reaches the target exactly.
            ' The target is gTablFichier(5) times 60; a setting of 5 gives 300 ticks.
            If g_TempsVerrouil = Val(gTablFichier(5)) * 60 Then
                ' Reset before the dialog opens, so the countdown restarts after unlocking.
                g_TempsVerrouil = 0

                bProvMainLogin = True
                LoginForm1.ShowDialog(Me)
                bProvMainLogin = False
            Else
                g_TempsVerrouil = g_TempsVerrouil + 1
            End If
        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Frm_Pieces.ShowDialog()
    End Sub


    Private Sub TimerVerifActivite_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVerifActivite.Tick

        'Cette section test s'il y a eu une activitée quelconque dans la fenêtre principale de l'application, par lequel cas le temps de vérrouillage précédent est annulé et on repart à zéro.

        Dim i As Integer
        Dim Result As Long

        If gConnexionOK = False Then Exit Sub

        'cette section est pour le positionn de la souris

        If g_MemPositionSouris <> System.Windows.Forms.Control.MousePosition Then
            ' Any mouse movement since the previous tick restarts the lock countdown.
            g_TempsVerrouil = 0
        End If
        g_MemPositionSouris = System.Windows.Forms.Control.MousePosition

        'cette section est pour vérifier les clavier
        ' Where user32 doesn't exist, the keys of the main window restart the countdown in its
        ' KeyDown (KeyPreview) instead.
        Try
            ' Polls virtual key codes 1 to 256. The 32768 bit of the returned state means the key
            ' is currently down, which counts as activity.
            For i = 1 To 256
                Result = GetAsyncKeyState(i)
                If (Result And 32768) <> 0 Then
                    g_TempsVerrouil = 0
                End If
            Next
        Catch ex As TypeLoadException 'DllNotFoundException, ou EntryPointNotFoundException sous Mono
        End Try

    End Sub

    Private Sub SauvegardeBaseDeDonneesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SauvegardeBaseDeDonnéesToolStripMenuItem.Click
        Dim sNomFichierSansDossier As String
        Dim sNomFichierNBK As String
        Dim sCommandLineDosCommand As String
        Dim sCommandLineNbackup As String
        Dim oFSO
        Dim sSourceFile As String

        ' The default name is "VFM_" plus year, month, day, hour and minute, each part after the
        ' year padded to two digits.
        sNomFichierSansDossier = "VFM_" & Date.Now.Year & Format(Date.Now.Month, "00") & Format(Date.Now.Day, "00") & Format(Date.Now.Hour, "00") & Format(Date.Now.Minute, "00")
        SaveFileDialog1.Filter = ml_string(657, "Copie de bases de données(*.gbk)|*.gbk")

        SaveFileDialog1.FileName = sNomFichierSansDossier
        SaveFileDialog1.ShowDialog()
        sNomFichierNBK = SaveFileDialog1.FileName

        ' The dialog result is not read; an unchanged FileName is treated as a cancel, since
        ' accepting a name yields a full path.
        If sNomFichierNBK = sNomFichierSansDossier Then
            Exit Sub
        End If

        sCommandLineDosCommand = sCheminApp & "\nbackup.exe "
        sCommandLineNbackup = " -U SYSDBA -P " & gMotPDBase & " -L """ & sCheminData & "\GESTIONFLOTTE.fdb"""

        sSourceFile = Nothing
        ' The database file is copied to the chosen path through a late-bound FileSystemObject.
        oFSO = CreateObject("Scripting.FileSystemObject")
        Try
            Call oFSO.copyfile(sCheminData & "\GESTIONFLOTTE.fdb", sNomFichierNBK)
        Catch ex As Exception
            ' VB error numbers 76 and 53 (path not found and file not found) are reported as the
            ' data server not being local; any other error shows its own message.
            If Err.Number = 76 Or Err.Number = 53 Then
                MsgBox(ml_string(658, "Le serveur de données configuré actuellement n'est pas ''(local)''.  Pour effectuer une sauvegarde de la base de données sur le serveur, vous devez le faire à partir de celui-ci."))
            Else
                MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            End If
        End Try

    End Sub

    Private Sub ToolStripMenuInfoConnexionDBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        bProvMenuInfoConnexion = True
        Frm_InfoConnexion.ShowDialog()
        bProvMenuInfoConnexion = False
    End Sub

    Private Sub RestaurationBaseDeDonnéesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestaurationBaseDeDonnéesToolStripMenuItem.Click


        ' Restoration only shows instructions, and the text differs depending on whether the
        ' configured server is "(local)".
        If gs2ServeurDBase = "(local)" Then
            MsgBox(ml_string(659, "Pour effectuer une restauration de la base de données, vous devez d'abord fermer le programme. Ensuite, remplacez le fichier """) & sCheminData & ml_string(660, "\GESTIONFLOTTE.FDB"" par un fichier de sauvegarde (*.gbk) et renommez ce dernier avec le nom ""GESTIONFLOTTE.FDB""") _
                    , MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
        Else
            MsgBox(ml_string(661, "Pour effectuer une restauration de la base de données, vous devez d'abord fermer toutes les applications cliente. Ensuite, remplacez le fichier """) & sCheminData & ml_string(662, "\GESTIONFLOTTE.FDB"" sur l'ordinateur """) & gs2ServeurDBase & ml_string(663, """, par un fichier de sauvegarde (*.gbk) et renommez ce dernier avec le nom ""GESTIONFLOTTE.FDB""") _
                    , MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
        End If

    End Sub

    Private Sub MnuDemoActivationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDemoActivationToolStripMenuItem.Click
        ' The demo activation menu hands off to GotoOrderPage.
        GotoOrderPage()
    End Sub

End Class
