' Manages the odometer-reading and "other expenses" grids on the main form for the vehicle
' currently selected in DataGridView1. A grid refresh loads a DataTable for one vehicle through
' FillDataGrid and binds it. It then reapplies the user's previous sort by column name and applies
' headers, formats and widths when MiseEnFormeAAppliquer allows it. It reselects rows as the flags
' request and ends by updating the current record's sequence number. Edit and delete actions first
' copy the selected rows into a shared array (grid index, record sequence), set global "current
' record" and "current action" values, and then open a modal add/edit form with bProvFrm_Main
' raised only during that call. Deleting expenses also calls UpdateAjoutReleveOdo and
' UpdateAlertes, and resizing an expense column rewrites the configuration file.
Imports MlRuntime
Imports DevExpress.XtraCharts

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form


#Region "Gestion des relevés d'odomètres"
    ''' <summary>
    ''' Rebuilds the odometer grid for NoVehicule. The selection options run in a fixed order:
    ''' modified rows, then last row, then first row, then NoRowAPointer, then NoSeqAPointer. Each
    ''' one that applies clears the selection first, so the last one that applies wins. For example,
    ''' bPointeSurPremierEnreg=True with NoSeqAPointer=42 ends with the row whose roNoSeq is 42
    ''' selected. If 42 is not found, no row is selected. A value of 0 for NoRowAPointer or
    ''' NoSeqAPointer means "not requested".
    ''' </summary>
    Public Sub RefreshDatagridReleveOdometre(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim i As Integer
        Dim x As Integer

        Dim sColNameSelect As String
        sColNameSelect = "roNoSeq"

        Dim sGridViewSortColOrder As String
        sGridViewSortColOrder = ""
        Dim sGridViewSortCol As DataGridViewColumn

        'Valeurs possibles = 1 = ASC, 2 = DESC
        sGridViewSortCol = dgvReleveOdometre.SortedColumn
        Select Case dgvReleveOdometre.SortOrder
            Case System.Windows.Forms.SortOrder.Ascending
                sGridViewSortColOrder = "1"
            Case System.Windows.Forms.SortOrder.Descending
                sGridViewSortColOrder = "2"
        End Select

        Dim dtbDataGrid As New DataTable
        'Système en cours: Vfm. Langue en cours: Français.
        With Me.dgvReleveOdometre
            ' The column order of this SELECT is fixed by the index-based formatting below: 0
            ' date, 1 provenance label, 2 odometer, 3 unit, 4 note, 5 roNoSeq, 6 roProvNoSeq, 7
            ' roProv, 8 roIncoherent. The CASE turns each roProv code into a localized label, and
            ' a code not listed yields NULL. The unit CASE maps veLectureOdometreEn 1/2/3 to
            ' km/miles/hours. Rows come newest date first, and for the same date the highest
            ' odometer first.
            FillDataGrid(dtbDataGrid, "SELECT roDate, " & _
                                      "CASE roProv " & _
                                      "WHEN 'AUTO' THEN '" & gsLors_dun_ajout_automatique & "' " & _
                                      " WHEN 'VE' THEN '" & gsLors_de_lajout_dun_vehicule & "' " & _
                                      " WHEN 'PA' THEN '" & gsLors_de_lajout_dun_achat_de_pneus & "'" & _
                                      " WHEN 'PAN' THEN '" & gsLors_de_lajout_dune_panne & "'" & _
                                      " WHEN 'RE' THEN '" & gsLors_de_lajout_dun_entretien & "'" & _
                                      " WHEN 'AF' THEN '" & gsLors_de_lajout_dun_autre_frais & "'" & _
                                      " WHEN 'MA' THEN '" & gsAjout_manuel & "'" & _
                                      " WHEN 'SV' THEN '" & gsLors_de_lajout_dun_entretien_complete & "'" & _
                                      " WHEN 'PE' THEN '" & gsLors_de_lajout_dun_plein_dessence & "'" & _
                                      "  WHEN 'RV' THEN '" & gsLors_de_lajout_dun_revenu & "'" & _
                                      " WHEN 'WO' THEN '" & gsLors_de_lajout_dun_ordre_de_travail & "' " & _
                                      "END, " & _
                                      "roOdometre," & _
                                      "(CASE WHEN veLectureOdometreEn = 1 THEN '" & gsKm & "' WHEN veLectureOdometreEn = 2 THEN '" & gsMiles & "' WHEN veLectureOdometreEn = 3 THEN '" & gsHres & "' end) AS TypeOdometre, " & _
                                      "roNote, " & _
                                      "roNoSeq, " & _
                                      "roProvNoSeq, " & _
                                      "roProv, " & _
                                      "roIncoherent " & _
                                      "FROM ReleveOdometre " & _
                                      "JOIN Vehicules ON roNoVehicule = veNoSeq " & _
                                      "WHERE veNoSeq = " & NoVehicule.ToString() & " " & _
                                      "ORDER BY roDate DESC, roOdometre DESC")

            .DataSource = dtbDataGrid

            ' The old column object belongs to the previous binding, so the matching column of the
            ' new binding is looked up by name before sorting.
            If Not sGridViewSortCol Is Nothing Then
                'Remettre le tri avant de faire le refresh
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = sGridViewSortCol.Name Then
                        sGridViewSortCol = .Columns(i)
                        Exit For
                    End If
                Next

                If sGridViewSortColOrder = "1" Then
                    'Tri Ascendant
                    .Sort(sGridViewSortCol, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sGridViewSortColOrder = "2" Then
                    'Tri Descendant
                    .Sort(sGridViewSortCol, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If


            ' Headers, formats, widths and names are applied when requested, or when a new
            ' DataSource rebuilt the columns (Mono).
            If MiseEnFormeAAppliquer(dgvReleveOdometre, bMiseEnFormeVisuelle) Then

                ' Column 3 holds only the unit shown beside the odometer value, hence its empty
                ' header. The Tags give each column a stable identifier that does not depend on
                ' the localized header.
                .Columns(0).HeaderText = ml_string(1617, "Date")
                .Columns(1).HeaderText = ml_string(2318, "Créé...")
                .Columns(2).HeaderText = ml_string(1611, "Odomètre")
                .Columns(3).HeaderText = ""
                .Columns(4).HeaderText = ml_string(1609, "Note")

                .Columns(0).Tag = "roDate"
                .Columns(1).Tag = "Provenance"
                .Columns(2).Tag = "roOdometre"
                .Columns(3).Tag = "TypeOdometre"
                .Columns(4).Tag = "roNote"

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(2).DefaultCellStyle.Format = "n0"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                'Masquer les colonnes ajoutées simplement afin de ne pas utiliser l'index en valeur numérique...
                .Columns(5).Visible = False : .Columns(5).Name = sColNameSelect
                ' The hidden columns get names so that other code can read them with
                ' Cells("roNoSeq") and similar. RemplirTabl_sTablSelectedRowsReleveOdometre and
                ' the NoSeqAPointer search below both rely on the name given to column 5.
                .Columns(6).Visible = False : .Columns(6).Name = "roProvNoSeq"
                .Columns(7).Visible = False : .Columns(7).Name = "roProv"
                .Columns(8).Visible = False : .Columns(8).Name = "roIncoherent"

                ' Widths come from the global settings values, so a layout saved earlier is
                ' restored on each formatted refresh.
                .Columns(0).Width = g111ColonneReleveOdometre0
                .Columns(1).Width = g112ColonneReleveOdometre1
                .Columns(2).Width = g113ColonneReleveOdometre2
                .Columns(3).Width = g114ColonneReleveOdometre3
                .Columns(4).Width = g628LargColonneReleveOdometre4

            End If

            .RefreshEdit()

            'Re-pointer sur les enreg. en cours
            'Utilisé pour pointer sur l'enregistrement ajouté ou modifié...
            If bPointeSurEnregModifie Then
                .ClearSelection()
                'Traiter ici l'enregistrement qui vient d'être ajouté ou modifié
                For x = 0 To NB_SelectedRowsEnCoursReleveOdometre - 1
                    .Rows(sTablSelectedRowsReleveOdometre(0, x)).Selected = True
                Next
            End If
            'Pointer sur dernier enregistrement si demandé
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If
            'Pointer sur premier enregistrement si demandé
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            ' Out-of-range row numbers are clamped to the last row. For example, with 10 rows and
            ' NoRowAPointer=15, row 9 is selected.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' This is a linear search over the hidden sequence column that stops at the first
            ' match.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows.Item(i).Cells(sColNameSelect).Value) = NoSeqAPointer Then
                        .Rows.Item(i).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' This scrolls the first selected row into view. When nothing is selected,
            ' SelectedRows.Item(0) throws, and the empty Catch lets the refresh continue.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows.Item(0).Index
            Catch ex As Exception

            End Try
        End With

        'Mise à jour des variables de #séquence en cours sur les relevés d'odomètre
        RefreshNoSeqReleveOdometre()
    End Sub
    ''' <summary>
    ''' Runs two passes over the odometer grid. The first counts the selected rows, the second fills
    ''' the array. Row 0 of the array holds grid indices and row 1 holds record sequences, with 0
    ''' used for DBNull. For example, if rows 2 and 5 are selected with sequences 17 and 30, the
    ''' result is (0,0)=2, (1,0)=17, (0,1)=5, (1,1)=30. Entries follow grid order, not click order.
    ''' With no selection, ReDim gives a zero-length second dimension, so the loops that read the
    ''' array do nothing.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsReleveOdometre()

        Dim i As Integer 'Pour le compteur de nombre d'enregistrement précité
        Dim x As Integer

        'Trouver le nombre d'enregistrement sélectionné
        NB_SelectedRowsEnCoursReleveOdometre = 0
        For i = 0 To dgvReleveOdometre.RowCount - 1
            If dgvReleveOdometre.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursReleveOdometre += 1
            End If
        Next

        'Bâtir le tableau selon le nombre d'enregistrement sélectionné (colonnes supplémentaires possibles dans le "1" pour d'autres champs éventuellement)
        ReDim sTablSelectedRowsReleveOdometre(1, NB_SelectedRowsEnCoursReleveOdometre - 1)

        x = 0
        For i = 0 To dgvReleveOdometre.RowCount - 1
            If dgvReleveOdometre.Rows(i).Selected = True Then
                sTablSelectedRowsReleveOdometre(0, x) = i
                If dgvReleveOdometre.Rows(i).Cells("roNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsReleveOdometre(1, x) = 0
                Else
                    sTablSelectedRowsReleveOdometre(1, x) = dgvReleveOdometre.Rows(i).Cells("roNoSeq").Value
                End If
                x += 1
            End If
        Next

    End Sub

    Private Sub btnModifierReleveOdometre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModifierReleveOdometre.Click
        ModifierReleveOdometre()
    End Sub
    ''' <summary>
    ''' The guards run in order: disabled button, then access level, then no current reading, then
    ''' inactive vehicle. Only after all of them does it snapshot the selection and set the shared
    ''' "current reading" and "current action" globals that the edit form uses.
    ''' </summary>
    Public Sub ModifierReleveOdometre()
        If btnModifierReleveOdometre.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), vbExclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursReleveOdometre = 0 Then
            MsgBox(ml_string(2319, "Vous devez sélectionner un relevé d'odomètre!"), vbExclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The veInactif cell of the first selected vehicle row decides the case, and the value 1
        ' cancels the action.
        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then

            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), vbExclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The snapshot is taken before the dialog opens, so a later refresh with
        ' bPointeSurEnregModifie can reselect the same grid positions.
        RemplirTabl_sTablSelectedRowsReleveOdometre()

        'Mise à jour de la variable avec la valeur montré à l'écran
        gNoSeqReleveOdometreEnCours = Me.NoSeqEnCoursReleveOdometre

        'Mise à jour de la variable utilisée pour savoir quelle action il s'agit sur les relevés d'odomètres
        gActionReleveOdometreEnCours = gModif

        If gNoSeqReleveOdometreEnCours > 0 Then
            ' ShowDialog blocks, so bProvFrm_Main is True exactly while the edit form is open and
            ' is reset as soon as it closes.
            bProvFrm_Main = True
            Frm_ReleveOdometreAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_ReleveOdometreAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If
    End Sub
#End Region

#Region "Gestion des autres frais"
    Private Sub btnAjouterAutresFrais_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjouterAutresFrais.Click
        AjouterAutresFrais()
    End Sub
    ''' <summary>
    ''' Adding requires a selected vehicle that is not inactive. A record sequence of 0 together
    ''' with the gAjout action tells the shared add/edit form to create a new expense rather than
    ''' load one.
    ''' </summary>
    Public Sub AjouterAutresFrais()
        If Me.NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), vbExclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then

            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), vbExclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        gNoSeqAutresFraisEnCours = 0
        gActionAutresFraisEnCours = gAjout    '0=n/a; 1=Modifier; 2=Nouveau; 3=Nouveau ajouter fichier pre-defini

        bProvFrm_Main = True
        Frm_AutresFraisAjoutModif.NoVehiculeEnCours = NoSeqEnCours
        Frm_AutresFraisAjoutModif.ShowDialog()
        bProvFrm_Main = False
    End Sub
    ''' <summary>
    ''' Deletes every selected expense of the current vehicle. The confirmation is asked only when
    ''' at least one row is selected. The MsgBoxResult is compared by its name ("No", "Cancel")
    ''' because the result was converted to a string.
    ''' </summary>
    Private Sub btnSupprimerAutresFrais_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSupprimerAutresFrais.Click
        Dim i As Integer, sRep As String
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), vbExclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then

            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), vbExclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The sequence numbers to delete come from row 1 of the array filled here, so the
        ' deletions match the rows selected at the moment of the click.
        RemplirTabl_sTablSelectedRowsAutresFrais()

        If NB_SelectedRowsEnCoursAutresFrais > 0 Then
            sRep = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), vbYesNo, "Vehicle Fleet Manager").ToString()

            Select Case sRep
                Case MsgBoxResult.No.ToString()
                    Exit Sub

                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        For i = 0 To NB_SelectedRowsEnCoursAutresFrais - 1
            'Supprimer le vrai enregistrement
            ExecuteQuery("DELETE FROM AutresFrais WHERE afNoSeq = " & sTablSelectedRowsAutresFrais(1, i))

            'Supprimer l'enregistrement au relevé d'odomètre
            UpdateAjoutReleveOdo(3, "AF", sTablSelectedRowsAutresFrais(1, i), Nothing, 0, Me.NoSeqEnCours)
        Next

        ' The third optional argument is bPointeSurPremierEnreg, so after a deletion the first
        ' remaining row is selected.
        RefreshDatagridAutresFrais(Me.NoSeqEnCours, , , True)
        RefreshNoSeqAutresFrais()

        UpdateAlertes(Me.NoSeqEnCours, 0, True, True, False)
    End Sub
    ''' <summary>
    ''' Makes sure a row is selected whenever the grid has rows, then reads the current expense's
    ''' sequence from the hidden afNoSeq column of the first selected row. When a record is current,
    ''' the edit and delete buttons are enabled only if gNA_VE_AutresFrais is 3. With any other
    ''' level, the buttons keep whatever state they already had. With no current record, both
    ''' buttons are always disabled.
    ''' </summary>
    Public Sub RefreshNoSeqAutresFrais()
        'Remettre le pointeur au début si rien sélectionné
        If dgvAutresFrais.Rows.Count > 0 And dgvAutresFrais.SelectedRows.Count = 0 Then dgvAutresFrais.Rows.Item(0).Selected = True

        If dgvAutresFrais.SelectedRows.Count > 0 Then
            NoSeqEnCoursAutresFrais = dgvAutresFrais.SelectedRows(0).Cells("afNoSeq").Value
        Else
            NoSeqEnCoursAutresFrais = 0
        End If

        If NoSeqEnCoursAutresFrais > 0 Then
            If gNA_VE_AutresFrais = 3 Then
                btnSupprimerAutresFrais.Enabled = True
                btnModifierAutresFrais.Enabled = True
            End If
        Else
            NoSeqEnCoursAutresFrais = 0
            btnSupprimerAutresFrais.Enabled = False
            btnModifierAutresFrais.Enabled = False
        End If
    End Sub

    Private Sub dgvAutresFrais_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAutresFrais.CellDoubleClick
        ' The name of the double-clicked column is stored in the shared gChampsAModifier before
        ' the edit form opens.
        gChampsAModifier = dgvAutresFrais.Columns(e.ColumnIndex).Name
        ModifierAutresFrais()
    End Sub
    Private Sub dgvAutresFrais_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAutresFrais.CellMouseUp
        ' Mouse-up and key-up both re-read the current record, so the sequence number and the
        ' button states follow selection changes made with the mouse or the keyboard.
        RefreshNoSeqAutresFrais()
    End Sub
    Private Sub dgvAutresFrais_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvAutresFrais.KeyUp
        RefreshNoSeqAutresFrais()
    End Sub

    Private Sub dgvAutresFrais_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvAutresFrais.DataBindingComplete
        UpdDGVEtatAutresFrais()
    End Sub
    Public Sub UpdDGVEtatAutresFrais()

    End Sub
    Private Sub dgvAutresFrais_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvAutresFrais.ColumnWidthChanged

        ' Column indices 0–7 map to the globals and to config slots 174–181. Hidden column 8 is
        ' not stored. For example, dragging column 2 to 120 pixels sets
        ' g176LargColonneAutresFrais2=120 and gTablFichier(176)="120". The event also fires when
        ' RefreshDatagridAutresFrais assigns a width that differs from the current one.
        Select Case e.Column.Index
            Case 0
                g174LargColonneAutresFrais0 = e.Column.Width
                gTablFichier(174) = g174LargColonneAutresFrais0.ToString()
            Case 1
                g175LargColonneAutresFrais1 = e.Column.Width
                gTablFichier(175) = g175LargColonneAutresFrais1.ToString()
            Case 2
                g176LargColonneAutresFrais2 = e.Column.Width
                gTablFichier(176) = g176LargColonneAutresFrais2.ToString()
            Case 3
                g177LargColonneAutresFrais3 = e.Column.Width
                gTablFichier(177) = g177LargColonneAutresFrais3.ToString()
            Case 4
                g178LargColonneAutresFrais4 = e.Column.Width
                gTablFichier(178) = g178LargColonneAutresFrais4.ToString()
            Case 5
                g179LargColonneAutresFrais5 = e.Column.Width
                gTablFichier(179) = g179LargColonneAutresFrais5.ToString()
            Case 6
                g180LargColonneAutresFrais6 = e.Column.Width
                gTablFichier(180) = g180LargColonneAutresFrais6.ToString()
            Case 7
                g181LargColonneAutresFrais7 = e.Column.Width
                gTablFichier(181) = g181LargColonneAutresFrais7.ToString()
        End Select

        ' The whole settings array is rewritten to the configuration file on every width change,
        ' not only the slot that changed.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
    ''' <summary>
    ''' Works like RefreshDatagridReleveOdometre but for the expenses table, using the same sort
    ''' restoration and the same order of selection options. The one difference is that reselecting
    ''' modified rows skips stored indices that are no longer in range.
    ''' </summary>
    Public Sub RefreshDatagridAutresFrais(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim i As Integer
        Dim x As Integer

        Dim sColNameSelect As String
        sColNameSelect = "afNoSeq"

        Dim sGridViewSortColOrder As String
        sGridViewSortColOrder = ""
        Dim sGridViewSortCol As DataGridViewColumn

        'Valeurs possibles = 1 = ASC, 2 = DESC
        sGridViewSortCol = dgvAutresFrais.SortedColumn
        Select Case dgvAutresFrais.SortOrder
            Case System.Windows.Forms.SortOrder.Ascending
                sGridViewSortColOrder = "1"
            Case System.Windows.Forms.SortOrder.Descending
                sGridViewSortColOrder = "2"
        End Select

        Dim dtbDataGrid As New DataTable
        ' The SELECT order fixes the column indices used below: 0 date, 1 supplier, 2 driver, 3
        ' description, 4 reference, 5 cost, 6 odometer, 7 note, 8 afNoSeq. The joins are LEFT
        ' JOINs, so expenses without a supplier or driver still appear. A missing driver makes the
        ' || concatenation NULL, which shows as an empty cell.
        FillDataGrid(dtbDataGrid, "SELECT afDate, foNom, " &
                                  " (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomConduteur," &
                                  " afDescription, afNoFacture, afCout, afOdometre, afNote, afNoSeq " &
                                  "FROM AutresFrais " &
                                  "LEFT JOIN Fournisseurs ON foNoSeq = afNoFournisseur " &
                                  "LEFT JOIN Conducteurs ON afNoConducteurs = coNoSeq " &
                                  "WHERE afNoVehicule = " & NoVehicule.ToString & " " &
                                  "ORDER BY afDate DESC")

        With Me.dgvAutresFrais
            .DataSource = dtbDataGrid

            If Not sGridViewSortCol Is Nothing Then
                'Remettre le tri avant de faire le refresh
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = sGridViewSortCol.Name Then
                        sGridViewSortCol = .Columns(i)
                        Exit For
                    End If
                Next

                If sGridViewSortColOrder = "1" Then
                    'Tri Ascendant
                    .Sort(sGridViewSortCol, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sGridViewSortColOrder = "2" Then
                    'Tri Descendant
                    .Sort(sGridViewSortCol, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            If MiseEnFormeAAppliquer(dgvAutresFrais, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1617, "Date")
                .Columns(1).HeaderText = ml_string(1680, "Fournisseur")
                .Columns(2).HeaderText = ml_string(1399, "Conducteur")
                .Columns(3).HeaderText = ml_string(1528, "Description")
                .Columns(4).HeaderText = ml_string(1612, "# Référence")
                .Columns(5).HeaderText = ml_string(1613, "Coût")
                ' The unit in this header comes from the form's current vehicle (NoSeqEnCours),
                ' not from the NoVehicule parameter.
                .Columns(6).HeaderText = ml_string(2300, "Odomètre (") & RetStrTypeOdometre(Me.NoSeqEnCours) & ")"
                .Columns(7).HeaderText = ml_string(1609, "Note")

                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' The "c" format shows the cost as currency in the current culture, and "n0" shows
                ' the odometer as a whole number with group separators.
                .Columns(5).DefaultCellStyle.Format = "c"
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(6).DefaultCellStyle.Format = "n0"
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                'Masquer les colonnes ajoutées simplement afin de ne pas utiliser l'index en valeur numérique...
                .Columns(8).Visible = False : .Columns(8).Name = sColNameSelect

                .Columns(0).Width = g174LargColonneAutresFrais0
                .Columns(1).Width = g175LargColonneAutresFrais1
                .Columns(2).Width = g176LargColonneAutresFrais2
                .Columns(3).Width = g177LargColonneAutresFrais3
                .Columns(4).Width = g178LargColonneAutresFrais4
                .Columns(5).Width = g179LargColonneAutresFrais5
                .Columns(6).Width = g180LargColonneAutresFrais6
                .Columns(7).Width = g181LargColonneAutresFrais7

                ' The per-column visibility settings hide a column when the setting is 0 and show
                ' it for any other value. Column 8 stays hidden regardless of these settings.
                If g182ColonneAutresFrais0 = 0 Then .Columns(0).Visible = False Else .Columns(0).Visible = True
                If g183ColonneAutresFrais1 = 0 Then .Columns(1).Visible = False Else .Columns(1).Visible = True
                If g184ColonneAutresFrais2 = 0 Then .Columns(2).Visible = False Else .Columns(2).Visible = True
                If g185ColonneAutresFrais3 = 0 Then .Columns(3).Visible = False Else .Columns(3).Visible = True
                If g186ColonneAutresFrais4 = 0 Then .Columns(4).Visible = False Else .Columns(4).Visible = True
                If g187ColonneAutresFrais5 = 0 Then .Columns(5).Visible = False Else .Columns(5).Visible = True
                If g188ColonneAutresFrais6 = 0 Then .Columns(6).Visible = False Else .Columns(6).Visible = True
                If g189ColonneAutresFrais7 = 0 Then .Columns(7).Visible = False Else .Columns(7).Visible = True
            End If

            .RefreshEdit()

            'Re-pointer sur les enreg. en cours
            'Utilisé pour pointer sur l'enregistrement ajouté ou modifié...
            If bPointeSurEnregModifie Then
                .ClearSelection()
                'Traiter ici l'enregistrement qui vient d'être ajouté ou modifié
                For x = 0 To NB_SelectedRowsEnCoursAutresFrais - 1
                    ' Only stored indices below the current row count are reselected. For example,
                    ' after two of five rows are deleted, stored index 4 is skipped.
                    If CInt(sTablSelectedRowsAutresFrais(0, x)) < .Rows.Count Then .Rows(sTablSelectedRowsAutresFrais(0, x)).Selected = True
                Next
            End If
            'Pointer sur dernier enregistrement si demandé
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If
            'Pointer sur premier enregistrement si demandé
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If
            ' Out-of-range row numbers are clamped to the last row, as in the odometer grid.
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
                    If CInt(.Rows.Item(i).Cells(sColNameSelect).Value) = NoSeqAPointer Then
                        .Rows.Item(i).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' With no selected row, SelectedRows.Item(0) throws and the empty Catch skips the
            ' scrolling.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows.Item(0).Index
            Catch ex As Exception

            End Try
        End With

        ' Called last so the current expense sequence and the button states match the selection
        ' just made.
        RefreshNoSeqAutresFrais()
    End Sub
    ''' <summary>
    ''' Same two-pass snapshot as the odometer version, but it reads the afNoSeq column of
    ''' dgvAutresFrais. The results go to NB_SelectedRowsEnCoursAutresFrais and
    ''' sTablSelectedRowsAutresFrais, which the delete handler and the modified-row reselection both
    ''' use.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsAutresFrais()
        Dim i As Integer 'Pour le compteur de nombre d'enregistrement précité
        Dim x As Integer

        'Trouver le nombre d'enregistrement sélectionné
        NB_SelectedRowsEnCoursAutresFrais = 0
        For i = 0 To dgvAutresFrais.RowCount - 1
            If dgvAutresFrais.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursAutresFrais += 1
            End If
        Next

        'Bâtir le tableau selon le nombre d'enregistrement sélectionné (colonnes supplémentaires possibles dans le "1" pour d'autres champs éventuellement)
        ReDim sTablSelectedRowsAutresFrais(1, NB_SelectedRowsEnCoursAutresFrais - 1)

        x = 0
        For i = 0 To dgvAutresFrais.RowCount - 1
            If dgvAutresFrais.Rows(i).Selected = True Then
                sTablSelectedRowsAutresFrais(0, x) = i
                If dgvAutresFrais.Rows(i).Cells("afNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsAutresFrais(1, x) = 0
                Else
                    sTablSelectedRowsAutresFrais(1, x) = dgvAutresFrais.Rows(i).Cells("afNoSeq").Value
                End If
                x += 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' The guards run in order: disabled button, then access level, then no current expense, then
    ''' inactive vehicle. After that it snapshots the selection and hands the current expense and
    ''' the gModif action to the shared add/edit form through globals.
    ''' </summary>
    Public Sub ModifierAutresFrais()
        If btnModifierAutresFrais.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), vbExclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursAutresFrais = 0 Then
            MsgBox(ml_string(2244, "Vous devez sélectionner un autre frais!"), vbExclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then

            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), vbExclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsAutresFrais()

        'Mise à jour de la variable avec la valeur montré à l'écran
        gNoSeqAutresFraisEnCours = Me.NoSeqEnCoursAutresFrais

        'Mise à jour de la variable utilisée pour savoir quelle action il s'agit sur les autres frais
        gActionAutresFraisEnCours = gModif

        ' The dialog opens only for an existing record. bProvFrm_Main stays True for as long as
        ' the modal form is open.
        If gNoSeqAutresFraisEnCours > 0 Then
            bProvFrm_Main = True
            Frm_AutresFraisAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_AutresFraisAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If
    End Sub
    Private Sub btnModifierAutresFrais_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModifierAutresFrais.Click
        ModifierAutresFrais()
    End Sub
#End Region

#Region "Gestion des pneus"
    Private Sub btnAjouterPneus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjouterPneus.Click
        ' The tires add button only forwards to AjouterPneus.
        AjouterPneus()
    End Sub
#End Region

End Class
