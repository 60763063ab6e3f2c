' Builds, filters, formats and persists a vehicle grid on the reports form, and saves the form's
' options when it closes. RefreshGrid asks RetQueryGrid for the SELECT, RetClauseWHERE adds the
' combo and inactive-vehicle filters, and RefreshGrid appends the ORDER BY, loads the rows,
' restores the previous sort, formats and hides columns, and restores the selection. Binding the
' new table raises DataBindingComplete, which colours each row by its alert state. Column widths
' and form options are stored in shared globals and in gTablFichier, which is written to
' config.cfg after each column resize and on closing.
Imports TenTec.Windows.iGridLib
Imports System.ComponentModel

Partial Public Class Frm_Rapports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised after RefreshGrid assigns DataSource, so every reload re-applies the row colours.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        UpdDGVEtatVehicules()
    End Sub

    Sub UpdDGVEtatVehicules()
        With DataGridView1
            If .Rows.Count > 0 Then
                For i As Integer = 0 To .Rows.Count - 1
                    ' A result of 0 paints the row white and 1 paints it tomato; any other value
                    ' leaves the row's current colour unchanged.
                    Select Case RetrieveEtatAlertesVehicule(CInt(.Rows(i).Cells("veNoSeq").Value))
                        Case 0
                            .Rows(i).DefaultCellStyle.BackColor = Color.White
                        Case 1
                            .Rows(i).DefaultCellStyle.BackColor = Color.Tomato
                    End Select
                Next i
            End If
        End With
    End Sub

    ''' <summary>
    ''' ComboBoxes is cleared first so that repeated calls do not add duplicates; only combos
    ''' directly on the form or directly inside GroupBox1 are collected, not those in other nested
    ''' containers.
    ''' </summary>
    Sub FillListeControles()

        ComboBoxes.Clear()

        For Each Ctl In Me.Controls
            ' Both the type test and the name pattern must match, so a ComboBox named otherwise is
            ' skipped.
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

        For Each Ctl In GroupBox1.Controls
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Columns 0 to 5 each map to their own global and to gTablFichier slots 448 to 453; resizing
    ''' any other column changes no slot, but the file is still rewritten.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g448LargColonneRapports0 = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(448) = g448LargColonneRapports0.ToString
            Case 1
                g449LargColonneRapports1 = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(449) = g449LargColonneRapports1.ToString
            Case 2
                g450LargColonneRapports2 = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(450) = g450LargColonneRapports2.ToString
            Case 3
                g451LargColonneRapports3 = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(451) = g451LargColonneRapports3.ToString
            Case 4
                g452LargColonneRapports4 = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(452) = g452LargColonneRapports4.ToString
            Case 5
                g453LargColonneRapports5 = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(453) = g453LargColonneRapports5.ToString
        End Select
        ' The whole array is written on every width change, so dragging a column edge can write
        ' the file many times.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Copies every checkbox and radio-button choice into its global and its gTablFichier slot,
    ''' then writes the file once.
    ''' </summary>
    Private Sub Frm_Rapports_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If chkIE_AUTRES.Checked Then g470Rapports_chkIE_AUTRES = 1 Else g470Rapports_chkIE_AUTRES = 0
        If chkIE_MAT.Checked Then g468Rapports_chkIE_MAT = 1 Else g468Rapports_chkIE_MAT = 0
        If chkIE_MDO.Checked Then g469Rapports_chkIE_MDO = 1 Else g469Rapports_chkIE_MDO = 0
        If chkIE_PI.Checked Then g467Rapports_chkIE_PI = 1 Else g467Rapports_chkIE_PI = 0
        If chkTD_AF.Checked Then g465Rapports_chkTD_AF = 1 Else g465Rapports_chkTD_AF = 0
        If chkTD_ENT.Checked Then g462Rapports_chkTD_ENT = 1 Else g462Rapports_chkTD_ENT = 0
        If chkTD_PA.Checked Then g464Rapports_chkTD_PA = 1 Else g464Rapports_chkTD_PA = 0
        If chkTD_PAN.Checked Then g466Rapports_chkTD_PAN = 1 Else g466Rapports_chkTD_PAN = 0
        If chkTD_PE.Checked Then g463Rapports_chkTD_PE = 1 Else g463Rapports_chkTD_PE = 0
        If chkTD_PV.Checked Then g461Rapports_chkTD_PV = 1 Else g461Rapports_chkTD_PV = 0
        If ChkAffDetailTD.Checked Then g471Rapports_chkAffDetailTD = 1 Else g471Rapports_chkAffDetailTD = 0

        ' If neither button is checked, the global keeps its earlier value, and that earlier value
        ' is what gets saved.
        If radbtnEmplSel.Checked Then
            g460RappEmplSelRapports = 1
        ElseIf radbtnEmplTous.Checked Then
            g460RappEmplSelRapports = 2
        End If

        ' Period choice is saved as 1 to 4 in the order year, month, period, all; with none
        ' checked the previous value is kept.
        If RadBtnPerAnnee.Checked Then
            g459RappPerSelRapports = 1
        ElseIf RadBtnPerMois.Checked Then
            g459RappPerSelRapports = 2
        ElseIf RadBtnPerPeriode.Checked Then
            g459RappPerSelRapports = 3
        ElseIf RadBtnPerTous.Checked Then
            g459RappPerSelRapports = 4
        End If


        If chkAffLabels.Checked Then g474GraphConsomm_AffLabels = 1 Else g474GraphConsomm_AffLabels = 0

        If RadBtn_TypeConsommation1.Checked Then
            g472GraphConsomm_TypeConsomm = 1
        ElseIf RadBtn_TypeConsommation2.Checked Then
            g472GraphConsomm_TypeConsomm = 2
        End If

        If RadBtn_ModeCalculConsomm1.Checked Then
            g473GraphConsomm_ModeCalculConsomm = 1
        ElseIf RadBtn_ModeCalculConsomm2.Checked Then
            g473GraphConsomm_ModeCalculConsomm = 2
        End If

        If ChkBoxInactif.Checked Then g446CaseACocherVehiculeInactifFrm_Rapports = 1 Else g446CaseACocherVehiculeInactifFrm_Rapports = 0
        gTablFichier(446) = g446CaseACocherVehiculeInactifFrm_Rapports.ToString

        ' A maximized or minimized window keeps its normal size; the state flag records the
        ' maximized case separately.
        g454LargFenetreRapports = TailleNormale(Me).Width
        g455HautFenetreRapports = TailleNormale(Me).Height
        If Me.WindowState = FormWindowState.Maximized Then g456EtatFenetreRapports = 1 Else g456EtatFenetreRapports = 0

        ' Slots 454 to 456 hold width, height and the maximized flag, written as strings like the
        ' other slots.
        gTablFichier(456) = g456EtatFenetreRapports.ToString
        gTablFichier(454) = g454LargFenetreRapports.ToString
        gTablFichier(455) = g455HautFenetreRapports.ToString

        gTablFichier(459) = g459RappPerSelRapports.ToString
        gTablFichier(460) = g460RappEmplSelRapports.ToString

        gTablFichier(461) = g461Rapports_chkTD_PV.ToString
        gTablFichier(462) = g462Rapports_chkTD_ENT.ToString
        gTablFichier(463) = g463Rapports_chkTD_PE.ToString
        gTablFichier(464) = g464Rapports_chkTD_PA.ToString
        gTablFichier(465) = g465Rapports_chkTD_AF.ToString
        gTablFichier(466) = g466Rapports_chkTD_PAN.ToString
        gTablFichier(467) = g467Rapports_chkIE_PI.ToString
        gTablFichier(468) = g468Rapports_chkIE_MAT.ToString
        gTablFichier(469) = g469Rapports_chkIE_MDO.ToString
        gTablFichier(470) = g470Rapports_chkIE_AUTRES.ToString

        gTablFichier(471) = g471Rapports_chkAffDetailTD

        gTablFichier(472) = g472GraphConsomm_TypeConsomm
        gTablFichier(473) = g473GraphConsomm_ModeCalculConsomm
        gTablFichier(474) = g474GraphConsomm_AffLabels
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        ' The form is disposed after the settings are saved, so no control can be read after this
        ' point.
        Dispose()
    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Passes the form's controls, the value 12 and sMemChampsRecherche to the shared key
        ' handler.
        FormKeyDown(Me.Controls, 12, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The grid reloads only when FormKeyUp returns True, so keys it rejects do not re-query
        ' the data.
        If FormKeyUp(Me.Controls, 12, sMemChampsRecherche) Then
            RefreshGrid()
        End If
    End Sub

    ''' <summary>
    ''' The WHERE text is appended straight after the base SELECT, and RefreshGrid adds ORDER BY
    ''' after that, so nothing may follow the filters here.
    ''' </summary>
    Function RetQueryGrid() As String
        Dim sSelectQuery As String
        sSelectQuery = RetQueryGridSelonRech(7, sChampsGrid, sTable, sChampsRef)

        sSelectQuery += RetClauseWHERE()

        Return sSelectQuery
    End Function

    Function RetClauseWHERE() As String
        Dim sFiltre As String
        Dim sFiltreELIGBLE As String
        Dim sFiltreTYPE As String
        Dim sClauseWHERECodeTVE As String
        Dim sFiltreGroupeVehic As String


        ' Called before sTxt_Rech is read below, within the scope of GroupBox1.
        RetTexteRech(Me, True, GroupBox1)

        ' A selected value greater than 0 adds an equality filter on that column; 0 or less adds
        ' no filter, only a space.
        If CType(ComboBox_Rech1.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sFiltreTYPE = " AND VENOSF_TYPEVEHICULE = " & (CType(ComboBox_Rech1.SelectedItem, ValueDescriptionPair).Value.ToString & " ")
        Else
            sFiltreTYPE = " "
        End If

        If CType(ComboBox_Rech2.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sFiltreELIGBLE = " AND VENOSF_Departement = " & (CType(ComboBox_Rech2.SelectedItem, ValueDescriptionPair).Value.ToString & " ")
        Else
            sFiltreELIGBLE = " "
        End If


        ' When ComboBox_Rech3 has no items at all, a fixed group-number filter is appended in
        ' place of no filter, so the row set depends on that constant.
        If ComboBox_Rech3.Items.Count > 0 Then          '***** Le contenu de la combo de recherche doit être considéré
            If CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value > 0 Then
                sFiltreGroupeVehic = " AND VENOGROUPEVEHICULES = " & (CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value.ToString & " ")
            Else
                sFiltreGroupeVehic = " "
            End If
        Else
            sFiltreGroupeVehic = " AND VENOGROUPEVEHICULES = 999999999"
        End If

        ' Checking ChkBoxInactif removes the veInactif = 0 condition, so inactive vehicles are
        ' listed too.
        If ChkBoxInactif.Checked Then
            sClauseWHERECodeTVE = ""
        Else
            sClauseWHERECodeTVE = " AND veInactif = 0 "
        End If

        ' Each extra filter begins with AND, so it only joins correctly after the condition text
        ' returned by RetClauseWHERESelonRech.
        sFiltre = RetClauseWHERESelonRech(sTxt_Rech, 12, sChampsRecherche, sClauseGroupBy) & sFiltreTYPE & sFiltreELIGBLE & sFiltreGroupeVehic & sClauseWHERECodeTVE

        Return sFiltre
    End Function

    ''' <summary>
    ''' The selection options are applied in order, and each one clears the selection first, so when
    ''' several are passed the last applicable one wins.
    ''' </summary>
    Sub RefreshGrid(Optional ByVal bMiseEnFormeVisuelle As Boolean = False,
                    Optional ByVal bPointeSurEnregModifie As Boolean = False,
                    Optional ByVal bPointeSurDernierEnreg As Boolean = False,
                    Optional ByVal bPointeSurPremierEnreg As Boolean = False,
                    Optional ByVal NoRowAPointer As Integer = 0,
                    Optional ByVal NoSeqAPointer As Integer = 0)

        Dim i As Integer
        Dim iNoSeqEnCours As Long
        Dim sSortOrder As System.Windows.Forms.SortOrder
        Dim sSensTri As String = ""

        '*** Mémoriser la colonne en cours de tri + le sens de tri
        Dim iSortedColumn As DataGridViewColumn

        ' The sort column and direction are read before DataSource is replaced, because the new
        ' binding resets both; "1" means ascending and "2" descending, and with no sort the string
        ' stays empty.
        iSortedColumn = DataGridView1.SortedColumn
        sSortOrder = DataGridView1.SortOrder
        Select Case sSortOrder
            Case SortOrder.Ascending
                sSensTri = "1"
            Case SortOrder.Descending
                sSensTri = "2"
        End Select

        '*** Mémoriser le no séquentiel de l'enregistrement courant
        iNoSeqEnCours = NoSeqEnCours

        '*** Création d'une table temporaire pour récupération du contenu du SELECT
        Dim tblTEMP As New DataTable

        '*** Remplissage de cette table
        If gbTrierVENumeriquement Then
            ' With gbTrierVENumeriquement set, veNumero2 is cast to INT, so 10 sorts after 9
            ' instead of after 1.
            FillDataGrid(tblTEMP, RetQueryGrid() & " ORDER BY CAST(veNumero2 AS INT)")
        Else
            FillDataGrid(tblTEMP, RetQueryGrid() & " ORDER BY veNumero2")
        End If

        '*** Mise en place de la table temporaire dans la grille
        With DataGridView1
            .DataSource = tblTEMP

            '*** Repositionnement sur la colonne en cours de tri
            If iSortedColumn IsNot Nothing Then
                ' The old column object belongs to the previous binding, so the column with the
                ' same name is looked up in the new columns before sorting.
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = iSortedColumn.Name Then
                        iSortedColumn = .Columns(i)
                        Exit For
                    End If
                Next i
                If sSensTri = "1" Then
                    .Sort(iSortedColumn, ComponentModel.ListSortDirection.Ascending)
                ElseIf sSensTri = "2" Then
                    .Sort(iSortedColumn, ComponentModel.ListSortDirection.Descending)
                End If
            End If

            '*** Mise en forme des colonnes numériques et des colonnes dates
            If MiseEnFormeAAppliquer(DataGridView1, bMiseEnFormeVisuelle) Then
                ' Only columns 0 to 6 are formatted; column 7 holds the sequence number matched at
                ' the NoSeqAPointer step and is hidden.
                For i = 0 To 6
                    .Columns(i).HeaderText = sTitreChampsGrid(i)
                    If sTypeChampsGrid(i) Like "argent*" Or _
                       sTypeChampsGrid(i) Like "nombre*" Then

                        If sTypeChampsGrid(i) Like "argent*" Then
                            ' Both prefixes have six letters, so character 7 is the decimal count:
                            ' "argent2" gives format "c2" and "nombre3" gives "n3"; with no
                            ' seventh character the format is just "c" or "n".
                            .Columns(i).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If

                        If sTypeChampsGrid(i) Like "nombre*" Then
                            .Columns(i).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(i), 7, 1)
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If

                    End If
                    ' Checked separately from the prefixes above, so only the exact strings
                    ' "date", "heure" and "heure:ss" get date or time formats.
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
                Next i
                .Columns(7).Visible = False
            End If

            '*** Utilisation de la largeur en cours de la colonne
            .Columns(0).Width = g448LargColonneRapports0
            .Columns(1).Width = g449LargColonneRapports1
            .Columns(2).Width = g450LargColonneRapports2
            .Columns(3).Width = g451LargColonneRapports3
            .Columns(4).Width = g452LargColonneRapports4
            .Columns(5).Width = g453LargColonneRapports5
            ' Column 6 is hidden on every refresh, whether or not formatting was applied.
            .Columns(6).Visible = False

            '*** Mise en service/hors service des colonnes
            If g17ColonneVENumero = 0 Then
                .Columns(0).Visible = False
            Else
                .Columns(0).Visible = True
            End If
            If g18ColonneVETypeDeVehicule = 0 Then
                .Columns(1).Visible = False
            Else
                .Columns(1).Visible = True
            End If
            If g19ColonneVEModele = 0 Then
                .Columns(2).Visible = False
            Else
                .Columns(2).Visible = True
            End If
            If g20ColonneVEImmatriculation = 0 Then
                .Columns(3).Visible = False
            Else
                .Columns(3).Visible = True
            End If
            If g21ColonneVEDepartement = 0 Then
                .Columns(4).Visible = False
            Else
                .Columns(4).Visible = True
            End If
            If g22ColonneVEGroupe = 0 Then
                .Columns(5).Visible = False
            Else
                .Columns(5).Visible = True
            End If
            .RefreshEdit()

            '*** Restitution du pointage sur le dernier enregistrement modifié
            If bPointeSurEnregModifie Then
                .ClearSelection()
                ' Row indexes are read from sTablSelectedRows(0, i) for the first
                ' NB_SelectedRowsEnCours entries; they must still be valid indexes in the reloaded
                ' grid.
                For i = 0 To NB_SelectedRowsEnCours - 1
                    .Rows(sTablSelectedRows(0, i)).Selected = True
                Next i
            End If

            '*** Restitution du pointage sur le dernier enregistrement de la grille
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If

            '*** Restitution du pointage sur le premier enregistrement de la grille
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            '*** Restitution du pointage sur la ligne "Nobre à Row" de la grille (n° de la ligne)
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            '*** Restitution du pointage sur l'enregistrement N° NoSeqAPointer
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    ' Compares column 7 with NoSeqAPointer and stops at the first match; if no row
                    ' matches, the grid is left with no selection.
                    If CInt(DataGridView1.Rows(i).Cells(7).Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next i
            End If

            Try
                ' When nothing is selected, SelectedRows(0) throws and the scroll is skipped by
                ' the empty Catch.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try

        End With

        ' Called after all selection steps, so it sees the final selection.
        RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Handles all three search combos; bFormLoadFini keeps the grid from reloading while the
    ''' combos are being filled during load.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Rech1.SelectedIndexChanged, ComboBox_Rech2.SelectedIndexChanged, ComboBox_Rech3.SelectedIndexChanged
        If bFormLoadFini Then
            RefreshGrid()
        End If
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        ' RefreshFeuille runs on every key release, while LanceImpression runs only after loading
        ' has finished.
        RefreshFeuille()
        If Not bFormLoadFini Then Exit Sub
        LanceImpression(False, True)
    End Sub

End Class
