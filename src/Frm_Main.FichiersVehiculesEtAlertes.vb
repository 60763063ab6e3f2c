' Frm_Main drives two per-vehicle grids, the vehicle's attached files and its alerts, and
' owner-draws the main tab strip. Each RefreshDatagrid… method loads rows for one vehicle into a
' fresh DataTable, rebinds the grid, reapplies the user's sort and then applies headers, widths
' and visibility from the g… globals. Next it reselects rows according to its flags and updates
' the current sequence number. The RemplirTabl… methods record the selected row indexes and
' sequence numbers before an edit, so that a later refresh with bPointeSurEnregModifie can select
' them again. Column-width handlers copy each new width into a global and into gTablFichier, then
' rewrite config.cfg at once.
Imports System.ComponentModel

Partial Public Class Frm_Main
  Inherits System.Windows.Forms.Form

  '************************************** D A T A   G R I D   A L E R T E S ***********************************************

  '************************************** D A T A   G R I D   F I C H I E R S   V O  E H I C U L E S ***********************************************

  '************************************** D A T A   G R I D   G E N E R A L ***********************************************

  '************************************** F I C H I E R S   V O  E H I C U L E S ***********************************************

  Private Sub dgvFichiersVehicules_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvFichiersVehicules.KeyUp
    ' Runs the same selection refresh that ends RefreshDatagridFichiersVehicules, so moving the
    ' selection with the keyboard updates the current file just as a reload does.
    RefreshNoSeqFichiersVehicules()
  End Sub

  Private Sub dgvFichiersVehicules_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvFichiersVehicules.DataBindingComplete
    UpdDGVEtatFichiersVehicules()
  End Sub

  Public Sub UpdDGVEtatFichiersVehicules()

  End Sub

  ''' <summary>
  ''' Also fires when RefreshDatagridFichiersVehicules assigns the saved widths, so a reload that
  ''' changes widths can trigger several file writes.
  ''' </summary>
  Private Sub dgvFichiersVehicules_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvFichiersVehicules.ColumnWidthChanged
    '************************************************************************************************
    'Attention!!!
    'Sauvegarder les positions, dimensions, colonnes, ordre au moment du Closing de la forme,
    'tellement il y a d'énergie consommée en multiples accès disque lorsqu'effectué au Resize et/ou au Move
    '************************************************************************************************
    Select Case e.Column.Index
      Case 0
        g222LargColonneFichiersVehicules0 = e.Column.Width
        gTablFichier(222) = g222LargColonneFichiersVehicules0.ToString
      Case 1
        g223LargColonneFichiersVehicules1 = e.Column.Width
        gTablFichier(223) = g223LargColonneFichiersVehicules1.ToString
      Case 2
        g224LargColonneFichiersVehicules2 = e.Column.Width
        gTablFichier(224) = g224LargColonneFichiersVehicules2.ToString
      Case 3
        g225LargColonneFichiersVehicules3 = e.Column.Width
        gTablFichier(225) = g225LargColonneFichiersVehicules3.ToString
    End Select
    ' && C'EST ICI QUE CA CONSOMME EN ACCÈS DISQUE
    WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)
  End Sub

  ''' <summary>
  ''' Selection options are applied in a fixed order, and each one clears the previous selection:
  ''' modified rows, last row, first row, NoRowAPointer, then NoSeqAPointer. When several are given,
  ''' the last one that applies wins.
  ''' </summary>
  Public Sub RefreshDatagridFichiersVehicules(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                                   Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
                                   Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
                                   Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
    Dim i As Integer

    '**********************************************************************
    'Toujours isoler le ou les return dans une fonction ou sub pour bien pouvoir
    'visualiser toutes les sorties possibles et bien penser à tout dans le code

    Dim sNomColonneNoSeq As String = "fvNoSeq"
    ' The sorted column and direction are captured before rebinding, because assigning a new
    ' DataSource regenerates the columns and loses the user's sort.
    Dim sOrder As String = ""
    Dim oColonneEnCours As DataGridViewColumn = dgvFichiersVehicules.SortedColumn
    Dim so As SortOrder = dgvFichiersVehicules.SortOrder

    ' SortOrder values are None = 0, Ascending = 1 and Descending = 2; with None, sOrder stays
    ' empty and no sort is reapplied.
    If so = 1 Then
      sOrder = "1" 'Ascending
    ElseIf so = 2 Then
      sOrder = "2" 'Descending
    End If

    Dim dt As New DataTable
    ' Rows arrive newest sequence first through ORDER BY fvNoSeq DESC, and that order remains
    ' unless a user sort is reapplied below.
    FillDataGrid(dt, "SELECT  fvID, fvTitre, fvChemin, fvNote, fvNoSeq FROM FichiersVehicules WHERE fvNoVehicule = " & NoVehicule.ToString _
                 & " ORDER BY fvNoSeq DESC")

    With dgvFichiersVehicules
      .DataSource = dt

      ' The captured column belongs to the old column set, so the matching new column is found by
      ' Name before sorting on it.
      If oColonneEnCours IsNot Nothing Then
        For i = 0 To .ColumnCount - 1
          If .Columns(i).Name = oColonneEnCours.Name Then
            oColonneEnCours = .Columns(i)
            Exit For
          End If
        Next

        If sOrder = "1" Then
          .Sort(oColonneEnCours, System.ComponentModel.ListSortDirection.Ascending)
        ElseIf sOrder = "2" Then
          .Sort(oColonneEnCours, System.ComponentModel.ListSortDirection.Descending)
        End If

      End If

      ' Headers, widths and visibility are applied only when MiseEnFormeAAppliquer returns True
      ' for this grid and the bMiseEnFormeVisuelle flag.
      If MiseEnFormeAAppliquer(dgvFichiersVehicules, bMiseEnFormeVisuelle) Then
        .Columns(0).HeaderText = MLString.ml_string(1612, "# Référence")
        .Columns(1).HeaderText = MLString.ml_string(1721, "Titre")
        .Columns(2).HeaderText = MLString.ml_string(37, "Fichier")
        .Columns(3).HeaderText = MLString.ml_string(1609, "Note")
        ' The hidden column 4 holds the sequence number; the searches below and
        ' RemplirTabl_sTablSelectedRowsFichiersVehicules read it by the name fvNoSeq.
        .Columns(4).Visible = False
        .Columns(4).Name = sNomColonneNoSeq

        ' These widths are the same globals that dgvFichiersVehicules_ColumnWidthChanged saves, so
        ' a width the user set comes back after each reload.
        .Columns(0).Width = g222LargColonneFichiersVehicules0
        .Columns(1).Width = g223LargColonneFichiersVehicules1
        .Columns(2).Width = g224LargColonneFichiersVehicules2
        .Columns(3).Width = g225LargColonneFichiersVehicules3
        ' Settings 226 to 229 act as show flags for columns 0 to 3: 0 hides the column and any
        ' other value shows it.
        If g226ColonneFichiersVehicules0 = 0 Then
          .Columns(0).Visible = False
        Else
          .Columns(0).Visible = True
        End If
        If g227ColonneFichiersVehicules1 = 0 Then
          .Columns(1).Visible = False
        Else
          .Columns(1).Visible = True
        End If
        If g228ColonneFichiersVehicules2 = 0 Then
          .Columns(2).Visible = False
        Else
          .Columns(2).Visible = True
        End If
        If g229ColonneFichiersVehicules3 = 0 Then
          .Columns(3).Visible = False
        Else
          .Columns(3).Visible = True
        End If
      End If

      .RefreshEdit()
      If bPointeSurEnregModifie Then
        .ClearSelection()
        ' Row 0 of the saved array holds grid row indexes. An index at or past the new row count
        ' is skipped: with 4 rows now loaded, a saved index 4 selects nothing.
        For i = 0 To NB_SelectedRowsEnCoursFichiersVehicules - 1
          If CInt(sTablSelectedRowsFichiersVehicules(0, i)) < .Rows.Count Then .Rows(sTablSelectedRowsFichiersVehicules(0, i)).Selected = True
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
      ' Row 0 cannot be targeted this way because the test is > 0. An index past the end is
      ' clamped: with 3 rows and NoRowAPointer = 7, row 2 is selected.
      If NoRowAPointer > 0 And .RowCount > 0 Then
        .ClearSelection()
        If NoRowAPointer <= .RowCount - 1 Then
          .Rows(NoRowAPointer).Selected = True
        Else
          .Rows(.RowCount - 1).Selected = True
        End If
      End If
      ' Selects only the first row whose hidden fvNoSeq equals NoSeqAPointer; if no row matches,
      ' the selection stays cleared.
      If NoSeqAPointer > 0 And .RowCount > 0 Then
        .ClearSelection()
        For i = 0 To .Rows.Count - 1
          If CInt(.Rows(i).Cells(sNomColonneNoSeq).Value) = NoSeqAPointer Then
            .Rows(i).Selected = True
            Exit For
          End If
        Next
      End If

      Try 'Pour éviter erreurs lorsque la liste est vide
        ' Scrolls the first selected row to the top; when nothing is selected, SelectedRows(0)
        ' throws and the exception is swallowed.
        .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
      Catch ex As Exception

      End Try

    End With

    ' Runs after the selection is final, so the current sequence number reflects the row chosen
    ' above.
    RefreshNoSeqFichiersVehicules()

  End Sub

  ''' <summary>
  ''' Two passes over the grid: the first counts selected rows to size the array, the second fills
  ''' it. Column j holds the grid index in (0, j) and fvNoSeq in (1, j), and a DBNull sequence is
  ''' stored as 0. Example: with rows 1 and 3 selected, holding sequences 12 and DBNull, the result
  ''' is (0,0)=1, (1,0)=12, (0,1)=3, (1,1)=0. Entries follow row order, not the order in which rows
  ''' were clicked.
  ''' </summary>
  Public Sub RemplirTabl_sTablSelectedRowsFichiersVehicules()
    Dim i As Integer

    'Combien de selection
    NB_SelectedRowsEnCoursFichiersVehicules = 0
    For i = 0 To dgvFichiersVehicules.RowCount - 1
      If dgvFichiersVehicules.Rows(i).Selected Then
        NB_SelectedRowsEnCoursFichiersVehicules = NB_SelectedRowsEnCoursFichiersVehicules + 1
      End If
    Next
    ' With no selected row, the upper bound is -1, so the second dimension has zero length and the
    ' second loop writes nothing.
    ReDim sTablSelectedRowsFichiersVehicules(1, NB_SelectedRowsEnCoursFichiersVehicules - 1)

    Dim j As Integer = 0
    For i = 0 To dgvFichiersVehicules.RowCount - 1
      If dgvFichiersVehicules.Rows(i).Selected Then
        sTablSelectedRowsFichiersVehicules(0, j) = i
        If dgvFichiersVehicules.Rows(i).Cells("fvNoSeq").Value Is DBNull.Value Then
          sTablSelectedRowsFichiersVehicules(1, j) = 0
        Else
          sTablSelectedRowsFichiersVehicules(1, j) = CInt(dgvFichiersVehicules.Rows(i).Cells("fvNoSeq").Value)
        End If
        j = j + 1
      End If
    Next
  End Sub

  ''' <summary>
  ''' Guards run in order: a disabled button exits silently, then the access-level, no-file and
  ''' inactive-vehicle checks each show a message and stop.
  ''' </summary>
  Public Sub ModifierFichiersVehicules()
    If btnModifierFichiersVehicules.Enabled = False Then
      Exit Sub
    End If
    If gPasSuppressionEtEditionPourCeNA Then
      MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
      Return
    End If

    Dim sRep As String

    If NoSeqEnCoursFichiersVehicules = 0 Then
      sRep = MsgBox(MLString.ml_string(2323, "Vous devez sélectionner un fichier!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString
      Exit Sub
    End If

    ' The inactive check reads veInactif from the first selected row of DataGridView1, the vehicle
    ' grid, rather than from the files grid.
    If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
      sRep = MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString
      Exit Sub
    End If

    ' Records the current selection before the dialog opens, so a refresh afterwards with
    ' bPointeSurEnregModifie can reselect the same rows.
    RemplirTabl_sTablSelectedRowsFichiersVehicules()

    ' The dialog receives its context through globals: the file's sequence number, the gModif
    ' action and, from NoSeqEnCours, the vehicle number.
    gNoSeqFichiersVehiculesEnCours = NoSeqEnCoursFichiersVehicules
    gActionFichiersVehiculesEnCours = gModif
    If gNoSeqFichiersVehiculesEnCours > 0 Then

      ' bProvFrm_Main is True only while the modal dialog is open; ShowDialog blocks until it
      ' closes, and the flag is then reset to False.
      bProvFrm_Main = True
      Frm_FichiersVehiculesAjoutModif.NoVehiculeEnCours = NoSeqEnCours
      Frm_FichiersVehiculesAjoutModif.ShowDialog()
      bProvFrm_Main = False

    End If
  End Sub

  Private Sub btnModifierFichiersVehicules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierFichiersVehicules.Click
    ModifierFichiersVehicules()
  End Sub

#Region " A L E R T E S "

#Region " Actions "

  '************************************** A L E R T E S ***********************************************

  Public Sub RefreshNoSeqAlertes()
    'Sélection par défaut
    If dgvAlertes.Rows.Count > 0 And dgvAlertes.SelectedRows.Count = 0 Then
      ' When rows exist but none is selected, row 0 becomes the default, so a loaded grid always
      ' has a current alert.
      dgvAlertes.Rows(0).Selected = True
    End If

    If dgvAlertes.SelectedRows.Count > 0 Then
      ' Reads the hidden column renamed "NoSeq" in RefreshDatagridAlertes, so this works only
      ' after that renaming has run.
      NoSeqEnCoursAlertes = CInt(dgvAlertes.SelectedRows(0).Cells("NoSeq").Value)
    Else
      NoSeqEnCoursAlertes = 0
    End If

    ' With no current alert, all four action buttons are disabled. They are enabled only when
    ' gNA_VE_Alertes is 3; at any other level they keep their previous state.
    If NoSeqEnCoursAlertes = 0 Then
      btnShowProvAlerte.Enabled = False
      btnMarquerNonVerifie.Enabled = False
      btnMarquerVerifie.Enabled = False
      btnModifierEtatAlerte.Enabled = False
    Else
      If gNA_VE_Alertes = 3 Then
        btnShowProvAlerte.Enabled = True
        btnMarquerNonVerifie.Enabled = True
        btnMarquerVerifie.Enabled = True
        btnModifierEtatAlerte.Enabled = True
      End If
    End If
  End Sub

  Private Sub dgvAlertes_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlertes.CellDoubleClick
    'Le simple clique n'affiche pas la boite, et le doubleclique n'est pas associé à un CellClick
    gChampsAModifier = dgvAlertes.Columns(e.ColumnIndex).Name
    ShowProvAlerte()
  End Sub

  Private Sub dgvAlertes_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAlertes.CellMouseUp
    RefreshNoSeqAlertes()
  End Sub

  Private Sub dgvAlertes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvAlertes.KeyUp
    RefreshNoSeqAlertes()
  End Sub

  ''' <summary>
  ''' Colours each row from its hidden columns. The Etat cell turns green when alLu = 1 and red when
  ''' alLu = 0. The alDateRef cell is coloured by alert type: dated types against the reminder
  ''' window, ENTRET through RetrieveEtatEntretien, and RELODO always red.
  ''' </summary>
  Public Sub UpdDGVEtatAlertes()
    Dim i, nNbreJourRappel As Integer
    Dim dDateRef As Date

    If dgvAlertes.Rows.Count > 0 Then
      For i = 0 To dgvAlertes.Rows.Count - 1
        nNbreJourRappel = CInt(dgvAlertes.Rows(i).Cells("alNbreJourRappel").Value)
        If CInt(dgvAlertes.Rows(i).Cells("alLu").Value) = 1 Then
          dgvAlertes.Rows(i).Cells("Etat").Style.BackColor = Color.LawnGreen
        ElseIf CInt(dgvAlertes.Rows(i).Cells("alLu").Value) = 0 Then
          dgvAlertes.Rows(i).Cells("Etat").Style.BackColor = Color.Tomato
        End If

        ' For ENTRET, the query turns alDateRef into text that combines the next due date and
        ' odometer reading, so that type cannot go through CDate and takes its own branch.
        If dgvAlertes.Rows(i).Cells("alTypeAlerte").Value.ToString <> "RELODO" And dgvAlertes.Rows(i).Cells("alTypeAlerte").Value.ToString <> "ENTRET" Then
          dDateRef = CDate(dgvAlertes.Rows(i).Cells("alDateRef").Value)
          ' The window runs from nNbreJourRappel days before dDateRef up to dDateRef itself. With
          ' a 14-day reminder, a reference date 10 days away is yellow, one 20 days away is white,
          ' and a past one is red.
          If Date.Today >= dDateRef.AddDays(-nNbreJourRappel) And Date.Today <= dDateRef Then
            dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Yellow
          ElseIf Date.Today > dDateRef Then
            dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Tomato
          Else
            dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.White
          End If

        ElseIf dgvAlertes.Rows(i).Cells("alTypeAlerte").Value.ToString = "ENTRET" Then
          ' RetrieveEtatEntretien may be called twice for the same row: a result of 1 gives
          ' yellow, 2 gives red, and anything else gives white.
          If RetrieveEtatEntretien(CInt(dgvAlertes.Rows(i).Cells("alProvNoSeq").Value)) = 1 Then
            dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Yellow
          ElseIf RetrieveEtatEntretien(CInt(dgvAlertes.Rows(i).Cells("alProvNoSeq").Value)) = 2 Then
            dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Tomato
          Else
            dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.White
          End If

        ElseIf dgvAlertes.Rows(i).Cells("alTypeAlerte").Value.ToString = "RELODO" Then
          dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Tomato

        End If
      Next
    End If
  End Sub

  Private Sub AffichercacherDesColonnesAlertesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAfficherColonnes.Click

  End Sub

  ''' <summary>
  ''' Same scheme as the files grid but with slots 116 to 119: resizing column 1 to 90 px stores 90
  ''' in g117ColonneAlertes1 and "90" in gTablFichier(117).
  ''' </summary>
  Private Sub dgvAlertes_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvAlertes.ColumnWidthChanged
    '************************************************************************************************
    'Attention!!!
    'Sauvegarder les positions, dimensions, colonnes, ordre au moment du Closing de la forme,
    'tellement il y a d'énergie consommée en multiples accès disque lorsqu'effectué au Resize et/ou au Move
    '************************************************************************************************
    Select Case e.Column.Index
      Case 0
        g116ColonneAlertes0 = e.Column.Width
        gTablFichier(116) = g116ColonneAlertes0.ToString
      Case 1
        g117ColonneAlertes1 = e.Column.Width
        gTablFichier(117) = g117ColonneAlertes1.ToString
      Case 2
        g118ColonneAlertes2 = e.Column.Width
        gTablFichier(118) = g118ColonneAlertes2.ToString
      Case 3
        g119ColonneAlertes3 = e.Column.Width
        gTablFichier(119) = g119ColonneAlertes3.ToString
    End Select
    ' && C'EST ICI QUE CA CONSOMME EN ACCÈS DISQUE
    WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
  End Sub

  ''' <summary>
  ''' Also handles Sorted, so the colours are recomputed after each rebinding and each sort of the
  ''' alerts grid.
  ''' </summary>
  Private Sub dgvAlertes_DataBindingComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAlertes.DataBindingComplete, dgvAlertes.Sorted
    UpdDGVEtatAlertes()
  End Sub

  'Affiche l'élément temporaire basé sur l'alerte sélectionnée
  Public Sub ShowProvAlerte()

    ' Acts only when there is a current alert. The alert type chooses the destination: a tab of
    ' this form, or the personnel form pointed at the related record.
    If NoSeqEnCoursAlertes > 0 Then

      ' alProvNoSeq is the sequence number of the record that raised the alert, for example the
      ' service row for ENTRET. The types listed below use it, and any other type changes nothing.
      pNoSeqAPointer = CInt(dgvAlertes.SelectedRows(0).Cells("alProvNoSeq").Value)
      Select Case (dgvAlertes.SelectedRows(0).Cells("alTypeAlerte").Value.ToString)
        Case "ENTRET"
          TabControl1.SelectedTab = TabControl1.TabPages("tpProgrammeEntretien")
        Case "ASSURA", "PERMVE", "INSPEC"
          TabControl1.SelectedTab = TabControl1.TabPages("tpAssurancesEtDivers")
        Case "PLAQUE"
          TabControl1.SelectedTab = TabControl1.TabPages("tpGeneral")
        Case "RELODO"
          TabControl1.SelectedTab = TabControl1.TabPages("tpRelevesOdometre")
        Case "PERMCO"
          Frm_Personnel.Show()
          Frm_Personnel.RefreshGrid(False, False, False, False, 0, pNoSeqAPointer)
      End Select

      ' Reset to 0 after the switch, so the value is held only for the duration of this call.
      pNoSeqAPointer = 0

    End If

  End Sub

  Private Sub btnShowProvAlerte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowProvAlerte.Click
    ShowProvAlerte()
  End Sub

#End Region

#Region " PRINCIPAL - SecteurAffaires - Données Task/Phase_Revenus/Depenses"

  ''' <summary>
  ''' Follows the same pattern as RefreshDatagridFichiersVehicules, but first deletes orphaned
  ''' maintenance alerts, builds a localized SQL query and renames hidden columns so the cell
  ''' lookups work.
  ''' </summary>
  Public Sub RefreshDatagridAlertes(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                                    Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
                                    Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
                                    Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
    Dim i As Integer

    '**********************************************************************
    'Toujours isoler le ou les return dans une fonction ou sub pour bien pouvoir
    'visualiser toutes les sorties possibles et bien penser à tout dans le code

    Dim sOrder As String = ""
    Dim oColonneEnCours As DataGridViewColumn = dgvAlertes.SortedColumn
    Dim so As SortOrder = dgvAlertes.SortOrder

    If so = 1 Then
      sOrder = "1" 'Ascending
    ElseIf so = 2 Then
      sOrder = "2" 'Descending
    End If

    Dim dt As New DataTable

    'Destruction des vieilles alertes des services non existans
    ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND (SELECT COUNT(veNoSeq) FROM vehicules WHERE veNoSeq = alNoVehicule) = 0")
    ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND (SELECT COUNT(svNoSeq) FROM ServicesVehicules WHERE svNoSeq = alProvNoSeq) = 0")

    ' The SQL is assembled from ml_string fragments, so translated texts must keep valid SQL. The
    ' LEFT JOIN keeps alerts that have no service row, and the odometer unit comes from
    ' RetStrTypeOdometre for NoSeqEnCours rather than for NoVehicule.
    FillDataGrid(dt, MLString.ml_string(2343, "SELECT alDateCree, (CASE alTypeAlerte WHEN 'ASSURA' THEN 'Assurance expirée' WHEN 'PLAQUE' THEN 'Immatriculation/plaque expirée'") _
                 & MLString.ml_string(2235, " WHEN 'PERMVE' THEN 'Permis du véhicule expiré' WHEN 'INSPEC' THEN 'Visite technique expirée' WHEN 'ENTRET' THEN 'Entretien en retard : ' || SVDESCRSERVICE ") _
                 & MLString.ml_string(2344, "WHEN 'RELODO' THEN 'Relevé d''odomètre incohérent' END), ") _
                 & MLString.ml_string(2440, " (CASE alTypeAlerte WHEN 'ENTRET' THEN (svNextDueDate || ' ou ' || svNextDueOdo || ' ' || ' ") _
                 & RetStrTypeOdometre(NoSeqEnCours) & "') ELSE alDateRef END) AS alDateRef, " _
                 & MLString.ml_string(2345, "(CASE alLu WHEN 1 THEN 'Reconnue' WHEN 0 THEN 'Non reconnue' END) AS Etat, alNoSeq, alProvNoSeq, alNbreJourRappel, alTypeAlerte, alLu FROM Alertes LEFT JOIN ServicesVehicules ON svNoSeq = alProvNoSeq  ") _
                 & " WHERE alNoVehicule = " & NoVehicule.ToString _
                 & " ORDER BY alDateCree DESC")

    ' Sends the same query text to the trace listeners; it must be edited together with the
    ' FillDataGrid call above to stay identical.
    Trace.WriteLine(MLString.ml_string(2343, "SELECT alDateCree, (CASE alTypeAlerte WHEN 'ASSURA' THEN 'Assurance expirée' WHEN 'PLAQUE' THEN 'Immatriculation/plaque expirée'") _
                 & MLString.ml_string(2235, " WHEN 'PERMVE' THEN 'Permis du véhicule expiré' WHEN 'INSPEC' THEN 'Visite technique expirée' WHEN 'ENTRET' THEN 'Entretien en retard : ' || SVDESCRSERVICE ") _
                 & MLString.ml_string(2344, "WHEN 'RELODO' THEN 'Relevé d''odomètre incohérent' END), ") _
                 & MLString.ml_string(2440, " (CASE alTypeAlerte WHEN 'ENTRET' THEN (svNextDueDate || ' ou ' || svNextDueOdo || ' ' || ' ") _
                 & RetStrTypeOdometre(NoSeqEnCours) & "') ELSE alDateRef END) AS alDateRef, " _
                 & MLString.ml_string(2345, "(CASE alLu WHEN 1 THEN 'Reconnue' WHEN 0 THEN 'Non reconnue' END) AS Etat, alNoSeq, alProvNoSeq, alNbreJourRappel, alTypeAlerte, alLu FROM Alertes LEFT JOIN ServicesVehicules ON svNoSeq = alProvNoSeq  ") _
                 & " WHERE alNoVehicule = " & NoVehicule.ToString _
                 & " ORDER BY alDateCree DESC")

    With dgvAlertes
      .DataSource = dt

      If oColonneEnCours IsNot Nothing Then
        For i = 0 To .ColumnCount - 1
          If .Columns(i).Name = oColonneEnCours.Name Then
            oColonneEnCours = .Columns(i)
            Exit For
          End If
        Next

        If sOrder = "1" Then
          .Sort(oColonneEnCours, System.ComponentModel.ListSortDirection.Ascending)
        ElseIf sOrder = "2" Then
          .Sort(oColonneEnCours, System.ComponentModel.ListSortDirection.Descending)
        End If

      End If

      If MiseEnFormeAAppliquer(dgvAlertes, bMiseEnFormeVisuelle) Then
        .Columns(0).HeaderText = MLString.ml_string(2002, "Créée le")
        .Columns(1).HeaderText = MLString.ml_string(2000, "Type d'alerte")
        .Columns(2).HeaderText = MLString.ml_string(2001, "Date dù")
        .Columns(3).HeaderText = MLString.ml_string(1999, "État")
        ' Column 0 shows alDateCree in short date format, with the cells and header right-aligned.
        .Columns(0).DefaultCellStyle.Format = "d"
        .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Code elsewhere reads cells by the names "alDateRef", "NoSeq", "alProvNoSeq",
        ' "alNbreJourRappel", "alTypeAlerte" and "alLu". Those lookups rely on these renames,
        ' which also run when a new DataSource rebuilt the columns. The indexes here follow the SELECT
        ' column order.
        .Columns(2).Name = "alDateRef"
        .Columns(4).Visible = False
        .Columns(4).Name = "NoSeq"
        .Columns(5).Visible = False
        .Columns(5).Name = "alProvNoSeq"
        .Columns(6).Visible = False
        .Columns(6).Name = "alNbreJourRappel"
        .Columns(7).Visible = False
        .Columns(7).Name = "alTypeAlerte"
        .Columns(8).Visible = False
        .Columns(8).Name = "alLu"
        .Columns(0).Width = g116ColonneAlertes0
        .Columns(1).Width = g117ColonneAlertes1
        .Columns(2).Width = g118ColonneAlertes2
        .Columns(3).Width = g119ColonneAlertes3
      End If

      .RefreshEdit()
      If bPointeSurEnregModifie Then
        .ClearSelection()
        ' Unlike the files version, there is no row-count check, so every saved index must still
        ' exist in the reloaded rows.
        For i = 0 To NB_SelectedRowsEnCoursAlertes - 1
          .Rows(sTablSelectedRowsAlertes(0, i)).Selected = True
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
        For i = 0 To .Rows.Count - 1
          ' Matches on the hidden column renamed "NoSeq" above, which holds alNoSeq.
          If CInt(.Rows(i).Cells("NoSeq").Value) = NoSeqAPointer Then
            .Rows(i).Selected = True
            Exit For
          End If
        Next
      End If

      Try 'Pour éviter erreurs lorsque la liste est vide
        .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
      Catch ex As Exception

      End Try

    End With

    'Sélectionner la première par défaut et actualiser valeur de l'enreg sélectionné
    RefreshNoSeqAlertes()

  End Sub

  ''' <summary>
  ''' Same two-pass snapshot as RemplirTabl_sTablSelectedRowsFichiersVehicules, reading the hidden
  ''' "NoSeq" column: (0, j) is the row index and (1, j) is alNoSeq, or 0 when it is DBNull.
  ''' </summary>
  Public Sub RemplirTabl_sTablSelectedRowsAlertes()
    Dim i As Integer

    'Combien de selection
    NB_SelectedRowsEnCoursAlertes = 0
    For i = 0 To dgvAlertes.RowCount - 1
      If dgvAlertes.Rows(i).Selected Then
        NB_SelectedRowsEnCoursAlertes = NB_SelectedRowsEnCoursAlertes + 1
      End If
    Next
    ReDim sTablSelectedRowsAlertes(1, NB_SelectedRowsEnCoursAlertes - 1)

    Dim j As Integer = 0
    For i = 0 To dgvAlertes.RowCount - 1
      If dgvAlertes.Rows(i).Selected Then
        sTablSelectedRowsAlertes(0, j) = i
        If dgvAlertes.Rows(i).Cells("NoSeq").Value Is DBNull.Value Then
          sTablSelectedRowsAlertes(1, j) = 0
        Else
          sTablSelectedRowsAlertes(1, j) = CInt(dgvAlertes.Rows(i).Cells("NoSeq").Value)
        End If
        j = j + 1
      End If
    Next
  End Sub

  Public Sub ModifierAlertes()
  End Sub

  Private Sub btnModifierAlertes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierAlertes.Click
    ModifierAlertes()
  End Sub

#End Region

#End Region

#Region "000 TabButton change color when selected """

  ''' <summary>
  ''' Paints each tab: a tomato fill with white text, inverted for the selected tab, which also
  ''' grows by 2 px on each side to stand out.
  ''' </summary>
  Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
    Dim CurrentTab As TabPage = CType(TabControl1.TabPages(e.Index), TabPage)
    Dim ItemRect As Rectangle = TabControl1.GetTabRect(e.Index)

    Dim FillBrush As New SolidBrush(Color.Tomato)
    Dim TextBrush As New SolidBrush(Color.White)
    Dim sf As New StringFormat
    sf.Alignment = StringAlignment.Center
    sf.LineAlignment = StringAlignment.Center

    'If we are currently painting the Selected TabItem we'll
    'change the brush colors and inflate the rectangle.
    If (CBool(e.State And DrawItemState.Selected)) Then
      FillBrush.Color = Color.White
      TextBrush.Color = Color.Tomato
      ItemRect.Inflate(2, 2)
    End If

    'Set up rotation for left and right aligned tabs
    If (TabControl1.Alignment = TabAlignment.Left Or TabControl1.Alignment = TabAlignment.Right) Then
      ' Left tabs rotate 270° and right tabs 90°, so the text reads along the tab edge.
      Dim RotateAngle As Single = 90
      If (TabControl1.Alignment = TabAlignment.Left) Then RotateAngle = 270
      ' The origin moves to the tab centre before rotating, and width and height swap around that
      ' origin. A 30×100 tab at (0,0) has its centre at (15,50) and is redrawn as
      ' (-50,-15,100,30). Integer division can lose a pixel on odd sizes.
      Dim cp As New PointF(ItemRect.Left + (ItemRect.Width \ 2), ItemRect.Top + (ItemRect.Height \ 2))
      e.Graphics.TranslateTransform(cp.X, cp.Y)
      e.Graphics.RotateTransform(RotateAngle)
      ItemRect = New Rectangle(-(ItemRect.Height \ 2), -(ItemRect.Width \ 2), ItemRect.Height, ItemRect.Width)
    End If

    'Next we'll paint the TabItem with our Fill Brush
    e.Graphics.FillRectangle(FillBrush, ItemRect)

    'Now draw the text.
    e.Graphics.DrawString(CurrentTab.Text, e.Font, TextBrush, ItemRect, sf)

    'Reset any Graphics rotation
    e.Graphics.ResetTransform()

    'Finally, we should Dispose of our brushes.
    FillBrush.Dispose()
    ' Brushes and StringFormat hold GDI+ resources, so each call disposes the ones it created.
    TextBrush.Dispose()
    sf.Dispose()
  End Sub
#End Region

End Class
