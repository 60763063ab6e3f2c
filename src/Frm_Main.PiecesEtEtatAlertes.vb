' Handles maintenance, parts, odometer and alert actions on the vehicle screen, mostly by jumping
' from one record to a related record on another tab. Navigation works through shared state: a
' handler puts the target record number in pNoSeqAPointer and selects a tab.
' TabControl1_SelectedIndexChanged then passes that number to the matching grid refresh, and the
' handler resets it to 0. Alert actions update the Alertes table one row at a time, open the edit
' dialog that fits the alert type, then refresh the alert grid. Parts grid column widths are kept
' in globals and written straight to the configuration file.
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the tab for the newest record in which the selected part (piNoSeqEnCoursPieces)
    ''' appears with deTypeFrais = 1 for the current vehicle on DateDernUtilisationPiece. Each query
    ''' groups by its link flag, so a row carries the highest record number on one side of the join
    ''' plus the flag that tells which side it came from. If both flag values occur, two groups come
    ''' back, and only the first row read is used.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccesEntretien.Click
        ' Holds a record number (entNoSeq, panNoSeq or woNoSeq), not a vehicle number. A value of
        ' 0 means nothing was found, and then no tab opens.
        Dim lVehicule As Integer
        Dim bTypeFraisEntretiendePanne As Boolean
        Dim bTypeFraisEntretiendeWorkOrder As Boolean

        LectureFBReader2(FBReader, "SELECT (CASE WHEN deLieAUnePanne = 0 THEN MAX(entNoSeq)" & _
                         " WHEN deLieAUnePanne = 1 THEN MAX(panNoSeq) END), deLieAUnePanne" & _
                         " FROM DetailEntretiens LEFT JOIN Entretiens ON entNoSeq = deNoEntretien LEFT JOIN Pannes ON panNoSeq = deNoEntretien" & _
                         " JOIN Pieces ON piNoSeq = deNoPiece" & _
                         " WHERE (entDate = " & FormatDateDBase(DateDernUtilisationPiece, "d") & " OR panDateDebut = " & FormatDateDBase(DateDernUtilisationPiece, "d") & ")" & _
                         " AND piNoSeq = " & piNoSeqEnCoursPieces.ToString & " AND deTypeFrais = 1 AND (panNoVehicule = " & NoSeqEnCours.ToString & " OR entNoVehicule = " & NoSeqEnCours.ToString & ")" & _
                         " GROUP BY deLieAUnePanne", mConn5)
        ' The result of Read is not checked. When no row matches, or the CASE yields NULL,
        ' GetValue or the conversion throws, and the catch falls back to 0 and False.
        FBReader.Read()
        Try
            lVehicule = FBReader.GetValue(0)
            ' A flag of 1 means the detail line is tied to a breakdown, so lVehicule is a
            ' panNoSeq. Otherwise it is an entNoSeq.
            If CInt(FBReader.GetValue(1)) = 1 Then bTypeFraisEntretiendePanne = True Else bTypeFraisEntretiendePanne = False
        Catch ex As Exception
            lVehicule = 0
            bTypeFraisEntretiendePanne = False
        End Try
        FBReader.Close()

        ' Follows the same pattern as the first query, with WorkOrders and woDateDemande in place
        ' of Pannes and panDateDebut.
        LectureFBReader2(FBReader, "SELECT (CASE WHEN deLieAUnWorkOrder = 0 THEN MAX(entNoSeq)" & _
                         " WHEN deLieAUnWorkOrder = 1 THEN MAX(woNoSeq) END), deLieAUnWorkOrder" & _
                         " FROM DetailEntretiens LEFT JOIN Entretiens ON entNoSeq = deNoEntretien LEFT JOIN WorkOrders ON woNoSeq = deNoEntretien" & _
                         " JOIN Pieces ON piNoSeq = deNoPiece" & _
                         " WHERE (entDate = " & FormatDateDBase(DateDernUtilisationPiece, "d") & " OR woDateDemande = " & FormatDateDBase(DateDernUtilisationPiece, "d") & ")" & _
                         " AND piNoSeq = " & piNoSeqEnCoursPieces.ToString & " AND deTypeFrais = 1 AND (woNoVehicule = " & NoSeqEnCours.ToString & " OR entNoVehicule = " & NoSeqEnCours.ToString & ")" & _
                         " GROUP BY deLieAUnWorkOrder", mConn5)
        FBReader.Read()
        Try
            ' A row from this query overwrites the number found by the first query. When this
            ' query finds nothing, the catch leaves lVehicule as it was, so the first result
            ' stands.
            lVehicule = FBReader.GetValue(0)
            If CInt(FBReader.GetValue(1)) = 1 Then bTypeFraisEntretiendeWorkOrder = True Else bTypeFraisEntretiendeWorkOrder = False
        Catch ex As Exception
            bTypeFraisEntretiendeWorkOrder = False
        End Try
        FBReader.Close()

        ' The breakdown flag is tested before the work-order flag. With neither flag set, the
        ' number is treated as an entNoSeq and the completed-maintenance tab opens.
        If lVehicule > 0 Then
            If bTypeFraisEntretiendePanne = True Then
                ' Setting SelectedTab raises SelectedIndexChanged synchronously, which refreshes
                ' the grid positioned on pNoSeqAPointer. The pointer must be set before the switch
                ' and cleared after it, so later tab switches don't reuse it. If the tab is
                ' already selected, no event fires and the grid is not refreshed.
                pNoSeqAPointer = lVehicule
                TabControl1.SelectedTab = TabControl1.TabPages("tpPannes")
                pNoSeqAPointer = 0
            ElseIf bTypeFraisEntretiendeWorkOrder = True Then
                pNoSeqAPointer = lVehicule
                TabControl1.SelectedTab = TabControl1.TabPages("tpWorkOrders")
                pNoSeqAPointer = 0
            Else
                pNoSeqAPointer = lVehicule
                TabControl1.SelectedTab = TabControl1.TabPages("tpEntretiensEffectues")
                pNoSeqAPointer = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves each width change of the parts grid. Column index 0 to 6 maps to a global and to slots
    ''' 97 to 103 of gTablFichier; for example, resizing column 2 stores its width in slot 99. The
    ''' whole array is then rewritten to config.cfg, so every resize event writes the file. Columns
    ''' past index 6 change nothing in the array but still cause the write.
    ''' </summary>
    Private Sub dgvPieces_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvPieces.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0 : g97LargColonnePiecesUtilisees0 = e.Column.Width : gTablFichier(97) = g97LargColonnePiecesUtilisees0.ToString
            Case 1 : g98LargColonnePiecesUtilisees1 = e.Column.Width : gTablFichier(98) = g98LargColonnePiecesUtilisees1.ToString
            Case 2 : g99LargColonnePiecesUtilisees2 = e.Column.Width : gTablFichier(99) = g99LargColonnePiecesUtilisees2.ToString
            Case 3 : g100LargColonnePiecesUtilisees3 = e.Column.Width : gTablFichier(100) = g100LargColonnePiecesUtilisees3.ToString
            Case 4 : g101LargColonnePiecesUtilisees4 = e.Column.Width : gTablFichier(101) = g101LargColonnePiecesUtilisees4.ToString
            Case 5 : g102LargColonnePiecesUtilisees5 = e.Column.Width : gTablFichier(102) = g102LargColonnePiecesUtilisees5.ToString
            Case 6 : g103LargColonnePiecesUtilisees6 = e.Column.Width : gTablFichier(103) = g103LargColonnePiecesUtilisees6.ToString
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub cmsGridEntretien_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsGridEntretien.Opening

    End Sub

    ''' <summary>
    ''' Opens the record that produced the selected odometer reading. roProv names the kind of
    ''' source and roProvNoSeq its record number, which is passed through pNoSeqAPointer. A code not
    ''' listed below, such as 'EN' written by ModifierEtatAlerte, selects no tab.
    ''' </summary>
    Private Sub btnShowProvRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowProvRO.Click
        Dim lNoSeq As Integer
        ' With no selected row, SelectedRows(0) throws and the catch ends the handler without
        ' navigating.
        Try
            lNoSeq = dgvReleveOdometre.SelectedRows(0).Cells("roProvNoSeq").Value
            Select Case dgvReleveOdometre.SelectedRows(0).Cells("roProv").Value.ToString
                Case "SV"
                    pNoSeqAPointer = lNoSeq
                    TabControl1.SelectedTab = TabControl1.TabPages("tpProgrammeEntretien")
                    pNoSeqAPointer = 0
                Case "PE"
                    pNoSeqAPointer = lNoSeq
                    TabControl1.SelectedTab = TabControl1.TabPages("tpPleinsEssence")
                    pNoSeqAPointer = 0
                Case "RV"
                    pNoSeqAPointer = lNoSeq
                    TabControl1.SelectedTab = TabControl1.TabPages("tpRevenus")
                    pNoSeqAPointer = 0
                Case "PAN"
                    pNoSeqAPointer = lNoSeq
                    TabControl1.SelectedTab = TabControl1.TabPages("tpPannes")
                    pNoSeqAPointer = 0
                Case "RE"
                    pNoSeqAPointer = lNoSeq
                    TabControl1.SelectedTab = TabControl1.TabPages("tpEntretiensEffectues")
                    pNoSeqAPointer = 0
                Case "AF"
                    pNoSeqAPointer = lNoSeq
                    TabControl1.SelectedTab = TabControl1.TabPages("tpAutresFrais")
                    pNoSeqAPointer = 0
                Case "PA"
                    pNoSeqAPointer = lNoSeq
                    TabControl1.SelectedTab = TabControl1.TabPages("tpPneus")
                    pNoSeqAPointer = 0
                Case "WO"
                    pNoSeqAPointer = lNoSeq
                    TabControl1.SelectedTab = TabControl1.TabPages("tpWorkOrders")
                    pNoSeqAPointer = 0
            End Select
        Catch ex As Exception
            lNoSeq = 0
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes only the grid of the tab just selected. The grid is scoped to the vehicle in
    ''' NoSeqEnCours and positioned on pNoSeqAPointer, which is 0 unless a caller set it. Tabs not
    ''' named here get no refresh.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedTab.Name
            Case "tpFraisLocation" : RefreshDatagridPaiements(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpProgrammeEntretien" : RefreshDatagridProgrammeEntretien(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            ' This tab refreshes two grids: the maintenance list for the vehicle, then the detail
            ' lines of the maintenance held in NoSeqEnCoursEntretien.
            Case "tpEntretiensEffectues" : RefreshDatagridEntretien(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer) : RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpPieces" : RefreshDatagridPieces(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpRelevesOdometre" : RefreshDatagridReleveOdometre(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpPleinsEssence" : RefreshDatagridPleinsEssence(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpAlertes" : RefreshDatagridAlertes(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpAutresFrais" : RefreshDatagridAutresFrais(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpAccidents" : RefreshDatagridAccidents(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpPannes" : RefreshDatagridPannes(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpConducteurs" : RefreshDatagridVehiculesConduits(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpDocuments" : RefreshDatagridFichiersVehicules(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpPneus" : RefreshDatagridPneus(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpRevenus" : RefreshDatagridRevenus(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpWorkOrders" : RefreshDatagridWorkOrders(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
            Case "tpLivraisons" : RefreshDatagridLivraisons(NoSeqEnCours, False, False, False, True, 0, pNoSeqAPointer)
        End Select
    End Sub

    ''' <summary>
    ''' Passes the group chosen in ComboBox_Rech3 to Frm_Alertes through gNoGroupeSelFrm_Main.
    ''' ShowDialog blocks until the dialog closes, and then the global goes back to 0.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        gNoGroupeSelFrm_Main = CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value
        Frm_Alertes.ShowDialog()
        gNoGroupeSelFrm_Main = 0
    End Sub

    ''' <summary>
    ''' Each of these MouseDown handlers passes its own grid to dgvRightClickSel, so right-click
    ''' selection behaves the same in every grid.
    ''' </summary>
    Private Sub dgvAlertes2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvAlertes.MouseDown
        dgvRightClickSel(sender, e, dgvAlertes)
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvAccidents.MouseDown
        dgvRightClickSel(sender, e, dgvAccidents)
    End Sub

    Private Sub DataGridViewAF_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvAutresFrais.MouseDown
        dgvRightClickSel(sender, e, dgvAutresFrais)
    End Sub

    Private Sub DataGridView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvEntretiens.MouseDown
        dgvRightClickSel(sender, e, dgvEntretiens)
    End Sub

    Private Sub DataGridView3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvPaiements.MouseDown
        dgvRightClickSel(sender, e, dgvPaiements)
    End Sub

    Private Sub DataGridView4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvPieces.MouseDown
        dgvRightClickSel(sender, e, dgvPieces)
    End Sub

    Private Sub DataGridView5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvProgrammeEntretien.MouseDown
        dgvRightClickSel(sender, e, dgvProgrammeEntretien)
    End Sub

    Private Sub DataGridView6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvReleveOdometre.MouseDown
        dgvRightClickSel(sender, e, dgvReleveOdometre)
    End Sub

    Private Sub DataGridView7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvPleinsEssence.MouseDown
        dgvRightClickSel(sender, e, dgvPleinsEssence)
    End Sub

    Private Sub btnMarquerVerifie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarquerVerifie.Click
        ' The MsgBox result is compared as text with MsgBoxResult.Yes.ToString, so only a Yes
        ' answer continues; No does nothing.
        Dim sRep As String = MsgBox(MLString.ml_string(2240, "Êtes-vous certain de vouloir marquer les alertes sélectionnées comme étant 'Reconnues'?"), MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, MLString.ml_string(1747, "Attention!")).ToString
        Select Case sRep
            Case MsgBoxResult.Yes.ToString : MarquerReconnues()
        End Select
    End Sub

    Private Sub btnMarquerNonVerifie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarquerNonVerifie.Click
        Dim sRep As String = MsgBox(MLString.ml_string(2241, "Êtes-vous certain de vouloir marquer les alertes sélectionnées comme étant 'Non reconnues'?"), MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, MLString.ml_string(1747, "Attention!")).ToString
        Select Case sRep
            Case MsgBoxResult.Yes.ToString : MarquerNonReconnues()
        End Select
    End Sub

    ''' <summary>
    ''' Marks the selected alerts as acknowledged by setting alLu to 1.
    ''' RemplirTabl_sTablSelectedRowsAlertes must run first, because it fills
    ''' NB_SelectedRowsEnCoursAlertes and sTablSelectedRowsAlertes, whose first index 1 holds each
    ''' alNoSeq. One UPDATE runs per alert. With no selection the loop runs zero times, but the
    ''' refresh and UpdDGVEtatVehicules(-1) still run.
    ''' </summary>
    Sub MarquerReconnues()
        Dim i As Integer
        RemplirTabl_sTablSelectedRowsAlertes()
        For i = 0 To NB_SelectedRowsEnCoursAlertes - 1
            ExecuteQuery("UPDATE Alertes SET alLu = 1 WHERE alNoSeq = " & sTablSelectedRowsAlertes(1, i))
        Next
        ' With more than one row and a selection, the refresh keeps the first selected row's
        ' index. Otherwise it returns to row 0.
        If dgvAlertes.RowCount > 1 AndAlso dgvAlertes.SelectedRows.Count > 0 Then
            RefreshDatagridAlertes(NoSeqEnCours, False, False, False, False, dgvAlertes.SelectedRows(0).Index, 0)
        Else
            RefreshDatagridAlertes(NoSeqEnCours, False, False, False, False, 0, 0)
        End If
        UpdDGVEtatVehicules(-1)
    End Sub

    ''' <summary>
    ''' Follows the same steps as MarquerReconnues but sets alLu back to 0, so a change to either
    ''' method should be mirrored in the other.
    ''' </summary>
    Sub MarquerNonReconnues()
        Dim i As Integer
        RemplirTabl_sTablSelectedRowsAlertes()
        For i = 0 To NB_SelectedRowsEnCoursAlertes - 1
            ExecuteQuery("UPDATE Alertes SET alLu = 0 WHERE alNoSeq = " & sTablSelectedRowsAlertes(1, i))
        Next
        If dgvAlertes.RowCount > 1 AndAlso dgvAlertes.SelectedRows.Count > 0 Then
            RefreshDatagridAlertes(NoSeqEnCours, False, False, False, False, dgvAlertes.SelectedRows(0).Index, 0)
        Else
            RefreshDatagridAlertes(NoSeqEnCours, False, False, False, False, 0, 0)
        End If
        UpdDGVEtatVehicules(-1)
    End Sub

    ''' <summary>
    ''' Acts on the selected alert according to alTypeAlerte. ENTRET records the work done and
    ''' reschedules the service. ASSURA, PERMVE, INSPEC and PLAQUE open Frm_VehiculesAjoutModif, and
    ''' PERMCO and EXAMSA open Frm_PersonnelAjoutModif, on the record in alProvNoSeq. RELODO opens a
    ''' reading flagged as inconsistent. pNoSeqAPointer carries the record number and is cleared at
    ''' the end, and also on each early exit in the ENTRET branch.
    ''' </summary>
    Sub ModifierEtatAlerte()
        Dim bKilometrageMaJ As Boolean
        Dim SR_Entretien As System.Data.OleDb.OleDbDataReader = Nothing
        Dim dNextDueDate As Date
        Dim lNextDueOdo As Long
        Dim sDescriptionService As String

        ' Does nothing unless gNA_VE_Alertes is at least 3.
        If gNA_VE_Alertes < 3 Then Exit Sub

        bKilometrageMaJ = False
        ' An inactive vehicle (veInactif = 1 in the selected vehicle row) blocks every alert
        ' action.
        If DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!"))
            Exit Sub
        End If
        gChampsAModifier = dgvAlertes.SelectedRows(0).Cells("alTypeAlerte").Value.ToString
        ' When NoSeqEnCoursAlertes is 0 nothing opens, although gChampsAModifier has already been
        ' set from the alert type.
        If NoSeqEnCoursAlertes > 0 Then
            pNoSeqAPointer = dgvAlertes.SelectedRows(0).Cells("alProvNoSeq").Value
            Select Case dgvAlertes.SelectedRows(0).Cells("alTypeAlerte").Value.ToString
                ' lNoVehicule starts as the current vehicle so that LastOdometerReading below can
                ' use it. It is replaced by svNoVehicule only after the next due odometer has been
                ' computed.
                Case "ENTRET"
                    lNoVehicule = NoSeqEnCours
                    gbOKPressed = False
                    Frm_EntretienEffectue.ShowDialog()
                    ' Cancelling resets pNoSeqAPointer and leaves here.
                    If gbOKPressed = False Then pNoSeqAPointer = 0 : Exit Sub

                    ' Reads the service schedule row the alert points to. svFreqType chooses the
                    ' unit and svFreqNB the count, and the next due date is counted from the date
                    ' entered in the dialog.
                    LectureFBReader(SR_Entretien, "SELECT svFreqNB, svFreqType, svFreqODO, SVDESCRSERVICE, svNextDueDate, svNextDueOdo, svNoVehicule FROM ServicesVehicules WHERE svNoSeq = " & pNoSeqAPointer.ToString, mConn2)
                    SR_Entretien.Read()
                    ' Type 1 adds days, 2 adds weeks, 3 adds months and 4 adds years; for example,
                    ' type 3 with svFreqNB 6 gives six months after DateEntretien. Any other type
                    ' leaves dNextDueDate at Date.MinValue, which fails the 1801 check below and
                    ' ends the method with no writes.
                    If CInt(SR_Entretien.GetValue(1)) = 1 Then
                        dNextDueDate = DateAdd(DateInterval.Day, SR_Entretien.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                    ElseIf CInt(SR_Entretien.GetValue(1)) = 2 Then
                        dNextDueDate = DateAdd(DateInterval.WeekOfYear, SR_Entretien.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                    ElseIf CInt(SR_Entretien.GetValue(1)) = 3 Then
                        dNextDueDate = DateAdd(DateInterval.Month, SR_Entretien.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                    ElseIf CInt(SR_Entretien.GetValue(1)) = 4 Then
                        dNextDueDate = DateAdd(DateInterval.Year, SR_Entretien.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                    End If
                    ' The next due odometer is the new reading plus svFreqODO. A reading of 120000
                    ' with a frequency of 5000 gives 125000. A reading of 0 uses the vehicle's last
                    ' odometer reading instead.
                    lNextDueOdo = CLng(SR_Entretien.GetValue(2)) + If(Frm_EntretienEffectue.lLectureOdometre > 0, Frm_EntretienEffectue.lLectureOdometre, LastOdometerReading(lNoVehicule, 1))
                    ' GetString and GetInt32 need non-null values in SVDESCRSERVICE and
                    ' svNoVehicule.
                    sDescriptionService = SR_Entretien.GetString(3)
                    lNoVehicule = SR_Entretien.GetInt32(6)
                    SR_Entretien.Close()
                    mConn2.Close()
                    ' Both date checks run after the reader and connection are closed, so an exit
                    ' here leaves the database unchanged and only clears pNoSeqAPointer.
                    If dNextDueDate < CDate("1801-01-01") Then pNoSeqAPointer = 0 : Exit Sub
                    If Frm_EntretienEffectue.DateEntretien < CDate("1801-01-01") Then pNoSeqAPointer = 0 : Exit Sub 'si date vide alors année inf 1801 alors pas de changement odo
                    ' Moves the schedule forward: svLastPerformed gets the entered date, and the
                    ' next due date and odometer get the values computed above.
                    ExecuteQuery("UPDATE ServicesVehicules SET svLastPerformed = " & FormatDateDBase(Frm_EntretienEffectue.DateEntretien, "d") & _
                                 ", svNextDueDate = " & FormatDateDBase(dNextDueDate, "d") & _
                                 ", svNextDueODO = " & lNextDueOdo.ToString & _
                                 "  WHERE svNoSeq = " & pNoSeqAPointer.ToString)
                    ' Everything needed from the service row is copied into locals first, because
                    ' the reader and mConn2 are closed before the update and insert below.
                    ' A reading is stored in ReleveOdometre only when the form returned a positive
                    ' odometer value.
                    If Frm_EntretienEffectue.lLectureOdometre > 0 Then bKilometrageMaJ = True
                    ' Records the completed work as a new Entretiens row for the service's
                    ' vehicle, using the service description. Text values pass through
                    ' Module1.CheckApos before being placed between quotes. The odometer stored is
                    ' the raw dialog value, so it can be 0 even when the next due odometer was
                    ' based on the last reading.
                    ExecuteQuery("INSERT INTO Entretiens (entNOVEHICULE, entDescription, entDATE, entODOMETRE, entNoTechnicien, ENTNOFOURNISSEUR, entNoFacture) VALUES(" & lNoVehicule.ToString & ", '" & Module1.CheckApos(sDescriptionService) & "', " & FormatDateDBase(Frm_EntretienEffectue.DateEntretien, "d") & ", " & Frm_EntretienEffectue.lLectureOdometre.ToString & ", " & Frm_EntretienEffectue.NoTechnicien.ToString & ", " & Frm_EntretienEffectue.NoFournisseur.ToString & ",'" & Module1.CheckApos(Frm_EntretienEffectue.Reference) & "')")
                    If bKilometrageMaJ = True Then
                        ' The reading is tagged 'EN', and roProvNoSeq gets the svNoSeq of the
                        ' service rather than the new Entretiens row. SetValOdometreIncoherent
                        ' then runs for that vehicle with the new reading in place.
                        Module1.ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & lNoVehicule.ToString & ", " & FormatDateDBase(Frm_EntretienEffectue.DateEntretien, "d") & ", " & Frm_EntretienEffectue.lLectureOdometre.ToString & ", 'EN', " & pNoSeqAPointer.ToString & ")")
                        Module1.SetValOdometreIncoherent(lNoVehicule)
                        bKilometrageMaJ = False
                    End If
                    ' UpdateAlertes runs for the vehicle before the refresh, so the alert grid
                    ' reads the Alertes table after that update.
                    UpdateAlertes(lNoVehicule, 0, True, False, True)
                    RefreshDatagridAlertes(NoSeqEnCours, False, False, True, False, 0, 0)

                Case "ASSURA", "PERMVE", "INSPEC", "PLAQUE"
                    ' The edit dialog gets its record and mode from Module1.gNoSeqEnCours and
                    ' gActionEnCours. With a record number of 0, no dialog opens.
                    Module1.gNoSeqEnCours = pNoSeqAPointer
                    Module1.gActionEnCours = gModif
                    If Module1.gNoSeqEnCours > 0 Then
                        Frm_VehiculesAjoutModif.ShowDialog()
                    End If

                Case "RELODO"
                    lNoVehicule = NoSeqEnCours
                    ' Takes the first row returned among the vehicle's readings with roIncoherent
                    ' = 1. The query has no ORDER BY, so the database decides which flagged
                    ' reading comes first.
                    Module1.LectureFBReader(SR_Entretien, "SELECT roNoSeq FROM ReleveOdometre WHERE roIncoherent = 1 AND roNoVehicule = " & lNoVehicule.ToString, Nothing)
                    SR_Entretien.Read()
                    pNoSeqAPointer = SR_Entretien.GetValue(0)
                    SR_Entretien.Close()
                    gNoSeqReleveOdometreEnCours = pNoSeqAPointer
                    gActionReleveOdometreEnCours = gModif
                    If Module1.gNoSeqReleveOdometreEnCours > 0 Then
                        ' bProvDGV_Alertes is True only while the dialog is open. After the dialog
                        ' closes, SetValOdometreIncoherent runs again for the vehicle.
                        bProvDGV_Alertes = True
                        Frm_ReleveOdometreAjoutModif.ShowDialog()
                        bProvDGV_Alertes = False
                        Module1.SetValOdometreIncoherent(lNoVehicule)
                    End If

                Case "PERMCO", "EXAMSA"
                    Module1.gNoSeqEnCours = pNoSeqAPointer
                    Module1.gActionEnCours = gModif
                    If Module1.gNoSeqEnCours > 0 Then
                        bProvDGV_Alertes = True
                        Frm_PersonnelAjoutModif.ShowDialog()
                        bProvDGV_Alertes = False
                    End If
            End Select
            ' Reached by every path that does not exit early, including an alert type not listed
            ' above.
            pNoSeqAPointer = 0 'remettre à zéro!
        End If
    End Sub

    ''' <summary>
    ''' These context-menu items mark the alerts directly, without the confirmation box the buttons
    ''' show.
    ''' </summary>
    Private Sub MarquéCommeÉtantVérifiéToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarquéCommeÉtantVérifiéToolStripMenuItem.Click
        MarquerReconnues()
    End Sub

    Private Sub MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem.Click
        MarquerNonReconnues()
    End Sub

    Private Sub dgvAlertes_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvAlertes.MouseDown
        dgvRightClickSel(sender, e, dgvAlertes)
    End Sub

    Private Sub ModifierLétatDeLalerteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifierLétatDeLalerteToolStripMenuItem.Click
        ModifierEtatAlerte()
    End Sub

    Private Sub dgvAlertes_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlertes.CellContentClick

    End Sub

    ''' <summary>
    ''' After the column-management dialog closes, the fuel grid is rebuilt with its second argument
    ''' set to True, and then RefreshNoSeqPleinsEssence runs. Both run whatever was done in the
    ''' dialog.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Frm_GestionColonnesPleinsEssence.ShowDialog()
        RefreshDatagridPleinsEssence(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqPleinsEssence()
    End Sub

End Class
