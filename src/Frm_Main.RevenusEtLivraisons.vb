' Manages the revenue and delivery grids of the main form for the vehicle selected in
' DataGridView1, whose sequence number is NoSeqEnCours. Each grid keeps a current record number
' (NoSeqEnCoursRevenus, NoSeqEnCoursLivraisons) that its RefreshNoSeq method takes from the
' selection and uses to switch the edit and delete buttons. Mouse-up, key-up, deletions and the
' revenue reload all recompute that number. Deletion copies the selected rows into a two-row array
' of grid indexes and sequence numbers, asks for confirmation, deletes by sequence number, then
' reloads the grid and the alerts. Editing and adding set shared globals for the mode and record
' before opening a modal form, and raise bProvFrm_Main around that call.
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region "Variables"

#Region "Revenus"
#End Region

#Region "Livraisons"
#End Region

#End Region

#Region "REVENUS"

#Region "Formulaire de classe"
    ''' <summary>
    ''' Deletes the selected revenues of the current vehicle. The access-level flag is checked
    ''' first, then an inactive vehicle (veInactif = 1 on the row selected in DataGridView1) cancels
    ''' the action. Each deleted sequence number is also passed to UpdateAjoutReleveOdo with code 3,
    ''' source "RV", Date.MinValue and 0, one call per row. The grid is then reloaded on its first
    ''' row and the vehicle's alerts are recomputed.
    ''' </summary>
    Private Sub btnSupprimerRevenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerRevenus.Click
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        'vérifie si le véhicule est inactif, dans ce cas on ne supprime aucun revenus
        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation,
                    ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selection must be captured first, because the count and array it fills drive both
        ' the confirmation and the delete loop. With nothing selected the count is 0: no question
        ' is asked and the loop does nothing, but the grid is still reloaded.
        RemplirTabl_sTablSelectedRowsRevenus()
        Dim j As Integer

        If NB_SelectedRowsEnCoursRevenus > 0 Then
            Dim Reponse As String
            ' The answer is compared by its enum name as text ("Yes" or "No"), so only a Yes
            ' answer reaches the deletion.
            Reponse = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString

            Select Case Reponse
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        For j = 0 To NB_SelectedRowsEnCoursRevenus - 1
            ' Row 1 of the array holds the sequence numbers. A row whose rvNoSeq was DBNull was
            ' stored as 0, which gives "rvNoSeq = 0" here.
            ExecuteQuery("DELETE FROM Revenus WHERE rvNoSeq = " & sTablSelectedRowsRevenus(1, j))
            UpdateAjoutReleveOdo(3, "RV", sTablSelectedRowsRevenus(1, j), Date.MinValue, 0, NoSeqEnCours)
        Next

        ' The first row is selected rather than the saved grid indexes, since removing rows shifts
        ' the positions of the records that remain.
        RefreshDatagridRevenus(NoSeqEnCours, False, False, True)
        RefreshNoSeqRevenus()
        UpdateAlertes(NoSeqEnCours, 0, True, True, False)
    End Sub

    ''' <summary>
    ''' Derives NoSeqEnCoursRevenus from the grid and matches the buttons to it. If rows exist but
    ''' none is selected, row 0 is selected first, so an empty grid is the only way to get 0 here. A
    ''' 0 turns both buttons off. They are turned on only when gNA_VE_Revenus equals 3; at any other
    ''' level they keep their current state. ModifierRevenus exits when its button is off, so this
    ''' state also gates editing.
    ''' </summary>
    Public Sub RefreshNoSeqRevenus()
        'Place le focus sur le premier enreg du grid s'il ne contient aucun enreg
        If dgvRevenus.Rows.Count > 0 And dgvRevenus.SelectedRows.Count = 0 Then
            dgvRevenus.Rows(0).Selected = True
        End If

        If dgvRevenus.SelectedRows.Count > 0 Then
            NoSeqEnCoursRevenus = dgvRevenus.SelectedRows(0).Cells.Item("rvNoSeq").Value
        Else
            NoSeqEnCoursRevenus = 0
        End If

        If NoSeqEnCoursRevenus = 0 Then
            btnSupprimerRevenus.Enabled = False
            btnModifierRevenus.Enabled = False
        ElseIf gNA_VE_Revenus = 3 Then
            btnSupprimerRevenus.Enabled = True
            btnModifierRevenus.Enabled = True
        End If

    End Sub

    Private Sub dgvRevenus_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRevenus.CellDoubleClick
        ' Stores the double-clicked column's name in the shared gChampsAModifier before starting
        ' the edit, so it is set when the edit path runs.
        gChampsAModifier = dgvRevenus.Columns(e.ColumnIndex).Name
        ModifierRevenus()
    End Sub

    ''' <summary>
    ''' Mouse and keyboard navigation both change the selection, so each one recomputes the current
    ''' number and the button states.
    ''' </summary>
    Private Sub dgvRevenus_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRevenus.CellMouseUp
        RefreshNoSeqRevenus()
    End Sub

    Private Sub dgvRevenus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRevenus.KeyUp
        RefreshNoSeqRevenus()
    End Sub

    Private Sub dgvRevenus_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvRevenus.DataBindingComplete
        UpdDGVEtatRevenus()
    End Sub
    Public Sub UpdDGVEtatRevenus()
        'aucun code
    End Sub

    ''' <summary>
    ''' Saves a resized column's width. Column index i maps to the global g(526+i) and to slot 526 +
    ''' i of gTablFichier; for example, resizing column 4 stores the width in
    ''' g530LargColonneRevenus4 and gTablFichier(530). RefreshDatagridRevenus applies the same
    ''' globals as widths. Column 13, which is hidden, matches no case.
    ''' </summary>
    Private Sub dgvRevenus_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvRevenus.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g526LargColonneRevenus0 = e.Column.Width
                gTablFichier(526) = g526LargColonneRevenus0.ToString
            Case 1
                g527LargColonneRevenus1 = e.Column.Width
                gTablFichier(527) = g527LargColonneRevenus1.ToString
            Case 2
                g528LargColonneRevenus2 = e.Column.Width
                gTablFichier(528) = g528LargColonneRevenus2.ToString
            Case 3
                g529LargColonneRevenus3 = e.Column.Width
                gTablFichier(529) = g529LargColonneRevenus3.ToString
            Case 4
                g530LargColonneRevenus4 = e.Column.Width
                gTablFichier(530) = g530LargColonneRevenus4.ToString
            Case 5
                g531LargColonneRevenus5 = e.Column.Width
                gTablFichier(531) = g531LargColonneRevenus5.ToString
            Case 6
                g532LargColonneRevenus6 = e.Column.Width
                gTablFichier(532) = g532LargColonneRevenus6.ToString
            Case 7
                g533LargColonneRevenus7 = e.Column.Width
                gTablFichier(533) = g533LargColonneRevenus7.ToString
            Case 8
                g534LargColonneRevenus8 = e.Column.Width
                gTablFichier(534) = g534LargColonneRevenus8.ToString
            Case 9
                g535LargColonneRevenus9 = e.Column.Width
                gTablFichier(535) = g535LargColonneRevenus9.ToString
            Case 10
                g536LargColonneRevenus10 = e.Column.Width
                gTablFichier(536) = g536LargColonneRevenus10.ToString
            Case 11
                g537LargColonneRevenus11 = e.Column.Width
                gTablFichier(537) = g537LargColonneRevenus11.ToString
            Case 12
                g538LargColonneRevenus12 = e.Column.Width
                gTablFichier(538) = g538LargColonneRevenus12.ToString
        End Select

        ' The whole gTablFichier array is rewritten to config.cfg under the application-data
        ' folder on every width-change event. That includes events matching no case and width
        ' assignments made in RefreshDatagridRevenus.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
#End Region

    ''' <summary>
    ''' Reloads the revenue grid for vehicle NoVehicule while keeping the user's sort and choosing
    ''' which rows to select. The sort column and direction are read before rebinding and reapplied
    ''' afterwards by column name. The selection options run in a fixed order: saved rows, last row,
    ''' first row, row number, then sequence number. Each option that applies clears the selection
    ''' first, so the last one that applies wins.
    ''' </summary>
    Public Sub RefreshDatagridRevenus(ByVal NoVehicule As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)

        Dim sChampNoSeq as string = "rvNoSeq"

        'Note: C'est possible que des revenus soit liés à un véhicule inactif, aussi on ne filtre pas en fonction de veInactif


        '***************************************************
        'Avant de réactualiser, je recupere l'infos sur la 
        'largeur/position de la colonne en cours qui va 
        'déterminer comment sera trié les données
        '***************************************************
        Dim Colonne_CoursRevenus As DataGridViewColumn
        Dim i As Integer
        Dim OrdreRevenus As SortOrder
        ' "1" means ascending and "2" descending. The value stays empty for SortOrder.None, and
        ' then no sort is reapplied.
        Dim sTypeTriRevenus As String = ""

        Colonne_CoursRevenus = dgvRevenus.SortedColumn 'Récupère la colonnes de tris en cours (Contient Nothing si aucun tri n'est encore fait
        OrdreRevenus = dgvRevenus.SortOrder

        If OrdreRevenus = SortOrder.Ascending Then
            sTypeTriRevenus = "1"
        Else
            If OrdreRevenus = SortOrder.Descending Then sTypeTriRevenus = "2"
        End If
        '***************************************************

        Dim dtb As New DataTable()

        ' Returns one row per revenue of the vehicle. Type 1 (rental) rows take their date from
        ' rvDebutLocation and type 2 rows from RVDATEAUTRETYPE. Type 2 rows show their label
        ' joined to rvDescription with " - " and 'N/A' in the start, end and hours columns.
        ' Apostrophes in the labels are doubled so each stays one SQL literal. DistParcourue is
        ' computed only when both readings are above 0: 12500 and 12800 give 300, while a 0
        ' reading gives NULL. Rows are sorted newest first by the same date expression.
        FillDataGrid(dtb, "SELECT " &
                            "(CASE WHEN rvTypeRevenu = 1 THEN CAST(rvDebutLocation AS Date) " &
                            "WHEN rvTypeRevenu = 2 THEN CAST(RVDATEAUTRETYPE AS Date) end) AS RvDate, " &
                            "clNom, " &
                            "(CASE WHEN rvTypeRevenu = 1 THEN '" & Replace(gsRevenuDeLocation, "'", "''") & "' " &
                            "WHEN rvTypeRevenu = 2 THEN '" & Replace(gsAutreTypeDeRevenu, "'", "''") & " - ' || rvDescription end) AS Description, " &
                            "(TRIM(CASE WHEN rvTypeRevenu = 1 THEN CAST(rvDebutLocation AS Date) " &
                            "WHEN rvTypeRevenu = 2 THEN 'N/A' end)), " &
                            "(TRIM(CASE WHEN rvTypeRevenu = 1 THEN CAST(rvRetourLocation AS Date) " &
                            "WHEN rvTypeRevenu = 2 THEN 'N/A' end)), " &
                            "(TRIM(CASE WHEN rvTypeRevenu = 1 THEN rvTotalHeures " &
                            "WHEN rvTypeRevenu = 2 THEN 'N/A' end)), " &
                            "rvMontant, rvOdometre, rvOdometreFin, " &
                            "(CASE WHEN rvOdometreFin > 0 AND rvOdometre> 0 " &
                            "THEN (rvOdometreFin - rvOdometre) ELSE NULL END) AS DistParcourue," &
                            "(CASE WHEN veLectureOdometreEn = 1 THEN '" & Replace(gsKm, "'", "''") & "' " &
                            "WHEN veLectureOdometreEn = 2 THEN '" & Replace(gsMiles, "'", "''") & "' " &
                            "WHEN veLectureOdometreEn = 3 THEN '" & Replace(gsHres, "'", "''") & "' end) AS TypeOdometre, " &
                            "rvNoFacture, rvNote, rvNoSeq " &
                            " FROM Revenus " &
                            "JOIN Vehicules ON veNoSeq = rvNoVehicule " &
                            "LEFT JOIN Clients ON clNoSeq = rvNoClient " &
                            "LEFT JOIN SF_TypeVehicule ON stvNoSeq = VENOSF_TYPEVEHICULE " &
                            "LEFT JOIN SF_Departement ON sdeNoSeq = VENOSF_Departement " &
                            "LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES " &
                            "WHERE rvNoVehicule = " & NoVehicule.ToString & "  " &
                            "ORDER BY (CASE WHEN rvTypeRevenu = 1 THEN CAST(rvDebutLocation AS Date) " &
                                            "WHEN rvTypeRevenu = 2 THEN CAST(RVDATEAUTRETYPE AS Date) end) DESC")


        With dgvRevenus
            'Attache un nouveau datasource
            .DataSource = dtb


            ' The saved column object belongs to the previous binding, so the column with the same
            ' Name is found among the new columns and sorted in the saved direction. For example,
            ' a descending sort on clNom stays descending on clNom after the reload.
            If Not Colonne_CoursRevenus Is Nothing Then

                'Va chercher le nouvel objet Column dans notre nouveau DataGridView qui va être comparé avec l'ancien objet Column de notre 
                'ancien DataGridView pour trouver la nouvelle column du nouveau datagridview (nouveau binding) qui a les mêmes propriétés que
                'la column sur laquelle nous voulons trier 
                'Exemple: Si nous voulons trier parceque l'utilisateur veut trier sur le vehiculeNom, nous allons commencer à chercher dans le 
                'nouveau DataGridView la column qui a les mêmes propriétés que l'ancienne column trié ( soit vueNomVehiculeNumero )
                'Si l'utilisateur n'avait pas choisi de tri, nous passons plus loin.
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = Colonne_CoursRevenus.Name Then
                        Colonne_CoursRevenus = .Columns(i)
                        Exit For
                    End If
                Next

                'Trie de la grille en Ascendant
                If sTypeTriRevenus = "1" Then .Sort(Colonne_CoursRevenus, System.ComponentModel.ListSortDirection.Ascending)


                'Trie de la grille en Descendant
                If sTypeTriRevenus = "2" Then .Sort(Colonne_CoursRevenus, System.ComponentModel.ListSortDirection.Descending)
            End If


            ' Headers, formats, widths and visibility are applied only when MiseEnFormeAAppliquer
            ' returns True for this grid and flag. The indexes follow the select list: 0 date, 1
            ' client, 2 description, 3 to 5 rental start, end and hours, 6 amount, 7 and 8
            ' odometer start and end, 9 distance, 10 unit, 11 rvNoFacture, 12 note, 13 rvNoSeq.
            ' Changing the select list shifts all of these indexes and the width slots 526 to 538.
            If MiseEnFormeAAppliquer(dgvRevenus, bMiseEnFormeVisuelle) Then
                '***************************************************
                'Pour trouver le nom de table/column de la BD 
                'en fonction du header de la colonne : Ouvrir 
                '[frmListeDesGrilles] et faire un remplacement global : "HeaderText = " vers "<<<<<< "
                '***************************************************

                .Columns(0).HeaderText = ml_string(1617, "Date")
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderText = ml_string(2680, "Client")
                .Columns(2).HeaderText = ml_string(1528, "Description")
                .Columns(3).HeaderText = ml_string(2682, "Début location")
                .Columns(4).HeaderText = ml_string(2683, "Fin location")
                .Columns(5).HeaderText = ml_string(2684, "Nbre heures")
                .Columns(6).HeaderText = ml_string(2348, "Montant")
                .Columns(7).HeaderText = ml_string(1872, "Odo. début")
                .Columns(8).HeaderText = ml_string(1871, "Odo. fin")
                .Columns(9).HeaderText = ml_string(1736, "Distance parcourue")
                .Columns(10).HeaderText = ml_string(2383, "Unité odo.")
                .Columns(11).HeaderText = ml_string(2349, "# Réf.")
                .Columns(12).HeaderText = ml_string(1609, "Note")


                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' "n2" shows two decimals, "c" shows the current culture's currency, and "n0"
                ' shows whole numbers with group separators, for example 12800 as 12,800 under an
                ' English culture.
                .Columns(5).DefaultCellStyle.Format = "n2"
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).DefaultCellStyle.Format = "c"
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).DefaultCellStyle.Format = "n0"
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).DefaultCellStyle.Format = "n0"
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Format = "n0"
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' Column 13 holds the sequence number that RefreshNoSeqRevenus,
                ' RemplirTabl_sTablSelectedRowsRevenus and the NoSeqAPointer search read by name.
                ' It is hidden and has no width or visibility slot.
                .Columns(13).Visible = False
                .Columns(13).Name = "rvNoSeq"

                '***************************************************
                '*** Charge la largeur de chacune des colonnes
                '***************************************************
                .Columns(0).Width = g526LargColonneRevenus0
                ' Each column i reads its width from slot 526 + i, kept up to date by
                ' dgvRevenus_ColumnWidthChanged. Each assignment that changes a width raises that
                ' handler again.
                .Columns(1).Width = g527LargColonneRevenus1
                .Columns(2).Width = g528LargColonneRevenus2
                .Columns(3).Width = g529LargColonneRevenus3
                .Columns(4).Width = g530LargColonneRevenus4
                .Columns(5).Width = g531LargColonneRevenus5
                .Columns(6).Width = g532LargColonneRevenus6
                .Columns(7).Width = g533LargColonneRevenus7
                .Columns(8).Width = g534LargColonneRevenus8
                .Columns(9).Width = g535LargColonneRevenus9
                .Columns(10).Width = g536LargColonneRevenus10
                .Columns(11).Width = g537LargColonneRevenus11
                .Columns(12).Width = g538LargColonneRevenus12
                '***************************************************

                '***************************************************
                '** Charge la visibilité de chacune des colonnes
                '***************************************************
                If g513ColonneRevenus0 = 0 Then
                    ' A value of 0 in g513ColonneRevenus0 to g525ColonneRevenus12 hides the
                    ' matching column 0 to 12; any other value shows it.
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g514ColonneRevenus1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g515ColonneRevenus2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g516ColonneRevenus3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If
                If g517ColonneRevenus4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If
                If g518ColonneRevenus5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If
                If g519ColonneRevenus6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If
                If g520ColonneRevenus7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If
                If g521ColonneRevenus8 = 0 Then
                    .Columns(8).Visible = False
                Else
                    .Columns(8).Visible = True
                End If
                If g522ColonneRevenus9 = 0 Then
                    .Columns(9).Visible = False
                Else
                    .Columns(9).Visible = True
                End If
                If g523ColonneRevenus10 = 0 Then
                    .Columns(10).Visible = False
                Else
                    .Columns(10).Visible = True
                End If
                If g524ColonneRevenus11 = 0 Then
                    .Columns(11).Visible = False
                Else
                    .Columns(11).Visible = True
                End If
                If g525ColonneRevenus12 = 0 Then
                    .Columns(12).Visible = False
                Else
                    .Columns(12).Visible = True
                End If
                '***************************************************

            End If

            '***************************************************
            'Cette opération libère l'usage d'une ressource
            'qui avait été locké par .DataSource = dtb
            '***************************************************
            .RefreshEdit()
            '***************************************************

            If bPointeSurEnregModifie = True Then
                ' Reselects the grid indexes that RemplirTabl_sTablSelectedRowsRevenus last saved
                ' in row 0 of the array. This relies on that call having run and on rows keeping
                ' their positions: saved indexes 2 and 5 reselect rows 2 and 5, whatever records
                ' now sit there.
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCoursRevenus - 1
                    .Rows(sTablSelectedRowsRevenus(0, i)).Selected = True
                Next
            End If

            'Pointe sur le dernier enreg
            If bPointeSurDernierEnreg = True Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If

            'Pointe sur le premier enreg
            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            'Pointe sur le # row
            If NoRowAPointer > 0 And .RowCount > 0 Then
                ' A row number of 0 is ignored here (bPointeSurPremierEnreg handles row 0). A
                ' number past the end is clamped, so NoRowAPointer 7 with 4 rows selects row 3.
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            'Pointe sur le# de sequence
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                ' If no rvNoSeq equals NoSeqAPointer, the selection stays cleared, and the closing
                ' RefreshNoSeqRevenus then selects row 0.
                .ClearSelection()

                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells(sChampNoSeq).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next

            End If

            'S'assure que l'on voit le ou les enreg sélectionnés
            Try
                ' With no selected row, SelectedRows(0) throws and the empty Catch leaves the
                ' scroll position as it was.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try
        End With
        RefreshNoSeqRevenus()

    End Sub

    ''' <summary>
    ''' Copies the grid selection into sTablSelectedRowsRevenus and sets
    ''' NB_SelectedRowsEnCoursRevenus; the delete loop and the bPointeSurEnregModifie restore both
    ''' read these. A first pass counts the selected rows so the array can be sized once. A second
    ''' pass fills it in grid order, with grid indexes in row 0 and rvNoSeq values in row 1 (0 for
    ''' DBNull). For example, rows 2 and 5 holding 41 and 17 give (0,0)=2, (1,0)=41, (0,1)=5,
    ''' (1,1)=17.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsRevenus()
        Dim i, j As Integer
        NB_SelectedRowsEnCoursRevenus = 0

        For i = 0 To dgvRevenus.RowCount - 1
            If dgvRevenus.Rows(i).Selected Then NB_SelectedRowsEnCoursRevenus += 1
        Next

        ' With no selection the upper bound is -1, so the second dimension is empty and the fill
        ' loop writes nothing.
        ReDim sTablSelectedRowsRevenus(1, NB_SelectedRowsEnCoursRevenus - 1)
        j = 0

        For i = 0 To dgvRevenus.RowCount - 1
            If dgvRevenus.Rows(i).Selected Then
                sTablSelectedRowsRevenus(0, j) = i

                If dgvRevenus.Rows(i).Cells("rvNoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsRevenus(1, j) = 0
                Else
                    sTablSelectedRowsRevenus(1, j) = dgvRevenus.Rows(i).Cells("rvNoSeq").Value
                End If
                j += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the revenue form in modification mode for NoSeqEnCoursRevenus. A disabled button
    ''' returns silently. The access flag and an empty selection each show a message, and an
    ''' inactive vehicle cancels. The record and mode are left in gNoSeqRevenusEnCours and
    ''' gActionRevenusEnCours. bProvFrm_Main is set before ShowDialog, which blocks until the form
    ''' closes, and reset afterwards.
    ''' </summary>
    Public Sub ModifierRevenus()

        If Not btnModifierRevenus.Enabled Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursRevenus = 0 Then
            MsgBox(ml_string(2689, "Vous devez sélectionner un revenus!"), MsgBoxStyle.Exclamation,
                    ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        'vérifie si le véhicule est inactif, dans ce cas on ne modifie aucun revenus
        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation,
                    ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Saving the current grid indexes lets a later reload with bPointeSurEnregModifie reselect
        ' the edited rows.
        RemplirTabl_sTablSelectedRowsRevenus()

        '*** Il est IMPORTANT de faire la ligne suivante 
        '*** parce que cela permet de savoir sur quel enreg
        '*** nous allons focusser si c'est un ajout de rempl par une recherche
        gNoSeqRevenusEnCours = NoSeqEnCoursRevenus
        gActionRevenusEnCours = gModif
        If gNoSeqRevenusEnCours > 0 Then
            bProvFrm_Main = True


            Frm_RevenusAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            Frm_RevenusAjoutModif.ShowDialog()

            bProvFrm_Main = False
        End If
    End Sub

    Private Sub btnModifierRevenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierRevenus.Click
        ModifierRevenus()
    End Sub

#End Region

#Region "LIVRAISONS"
    Private Sub btnAjouterLivraisons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterLivraisons.Click
        AjouterLivraisons()
    End Sub

    ''' <summary>
    ''' Opens the delivery form in add mode for the current vehicle. A vehicle must be selected
    ''' (NoSeqEnCours not 0) and active. Record number 0 together with gAjout marks a new delivery.
    ''' No access-level flag is checked on this path.
    ''' </summary>
    Public Sub AjouterLivraisons()
        If NoSeqEnCours = 0 Then 'Aucune sélection de faite
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, _
                    ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        'vérifie si le véhicule est inactif, dans ce cas on ne peut pas ajouter de livraisons
        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation,
                    ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        gNoSeqLivraisonsEnCours = 0
        gActionLivraisonsEnCours = gAjout
        bProvFrm_Main = True

        Frm_LivraisonsAjoutModif.NoVehiculeEnCours = NoSeqEnCours
        Frm_LivraisonsAjoutModif.ShowDialog()

        bProvFrm_Main = False
    End Sub

    ''' <summary>
    ''' Deletes the selected deliveries with the same sequence as revenues: access flag, inactive
    ''' vehicle, confirmation, then one DELETE per liNoSeq. No odometer update is made per row. The
    ''' reload selects the first row, with no row or sequence targeting.
    ''' </summary>
    Private Sub btnSupprimerLivraisons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerLivraisons.Click
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        'vérifie si le véhicule est inactif, dans ce cas on ne supprime aucune livraison
        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation,
                    ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsLivraisons()
        Dim j As Integer

        If NB_SelectedRowsEnCoursLivraisons > 0 Then
            Dim Reponse As String
            Reponse = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString

            Select Case Reponse
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        For j = 0 To NB_SelectedRowsEnCoursLivraisons - 1
            ExecuteQuery("DELETE FROM Livraisons WHERE liNoSeq = " & sTablSelectedRowsLivraisons(1, j))
        Next
        RefreshDatagridLivraisons(NoSeqEnCours, False, False, True, False, 0, 0)
        RefreshNoSeqLivraisons()
        UpdateAlertes(NoSeqEnCours, 0, True, True, False)
    End Sub

    ''' <summary>
    ''' Works like RefreshNoSeqRevenus but reads liNoSeq, and it enables both buttons whenever a
    ''' delivery is selected, with no access-level condition.
    ''' </summary>
    Public Sub RefreshNoSeqLivraisons()
        'Place le focus sur le premier enreg du grid s'il ne contient aucun enreg
        If dgvLivraisons.Rows.Count > 0 And dgvLivraisons.SelectedRows.Count = 0 Then
            dgvLivraisons.Rows(0).Selected = True
        End If

        If dgvLivraisons.SelectedRows.Count > 0 Then
            NoSeqEnCoursLivraisons = dgvLivraisons.SelectedRows(0).Cells.Item("liNoSeq").Value
        Else
            NoSeqEnCoursLivraisons = 0
        End If

        If NoSeqEnCoursLivraisons = 0 Then
            btnSupprimerLivraisons.Enabled = False
            btnModifierLivraisons.Enabled = False
        Else
            btnSupprimerLivraisons.Enabled = True
            btnModifierLivraisons.Enabled = True
        End If
    End Sub

    Private Sub dgvLivraisons_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLivraisons.CellDoubleClick
        ' As for revenues, the clicked column's name is stored in gChampsAModifier before the edit
        ' starts.
        gChampsAModifier = dgvLivraisons.Columns(e.ColumnIndex).Name
        ModifierLivraisons()
    End Sub

    ''' <summary>
    ''' Selection changes by mouse or keyboard recompute the current delivery number and the button
    ''' states.
    ''' </summary>
    Private Sub dgvLivraisons_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLivraisons.CellMouseUp
        RefreshNoSeqLivraisons()
    End Sub

    Private Sub dgvLivraisons_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvLivraisons.KeyUp
        RefreshNoSeqLivraisons()
    End Sub

    Private Sub dgvLivraisons_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvLivraisons.DataBindingComplete
        UpdDGVEtatLivraisons()
    End Sub

    Public Sub UpdDGVEtatLivraisons()
        'Aucun code ... pas encore en marche. 
    End Sub
#End Region

End Class
