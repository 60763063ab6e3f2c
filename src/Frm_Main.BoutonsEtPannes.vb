' Drives the main form's breakdown (Pannes) section and the enabling of record buttons across all
' vehicle tabs. UpdateButtons sets each tab's edit and delete buttons from the current record
' numbers, the vehicle state returned by RetrieveEtatVehicule and the gNA_ access levels, where
' only 3 enables anything. RefreshDatagridPannes reloads the breakdown grid for a vehicle,
' restores the user's sort, formatting and selection, then calls RefreshNoSeqPannes and reloads
' the detail grid for the row that ends up selected. Modify and delete take a snapshot of the
' selected rows with RemplirTabl_sTablSelectedRowsPannes first, so that a later refresh can select
' the same rows again. Column width handlers save each new width in gTablFichier and rewrite the
' whole configuration file.
Imports System.Drawing.Printing
Imports TenTec.Windows.iGridLib
Imports System.Web.Mail
Imports System.Drawing.Imaging
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts the vehicle's work orders whose woEtat is not 3 and shows that count in the
    ''' work-order tab caption. For example, 4 such orders give the translated label followed by "
    ''' (4)", and 0 gives the bare label. When gNA_CONFIG_WorkOrders is 1 or less, the caption is
    ''' left as it was.
    ''' </summary>
    Public Sub UpdateNBWO(ByVal NoVE As Integer)
        Dim NBWO As Integer

        NBWO = RetUneValeurDBase("COUNT(woNoSeq)", _
                                    "WorkOrders", _
                                    "WHERE woNoVehicule = " & NoVE.ToString & " AND woEtat <> 3", "INT", False)
        ' The count is still queried when this level is 1 or less, but it is then discarded.
        If gNA_CONFIG_WorkOrders > 1 Then
            If NBWO > 0 Then
                TabControl1.TabPages("tpWorkOrders").Text = ml_string(2970, "Ordre de travail") & " (" & NBWO.ToString & ")"
            Else
                TabControl1.TabPages("tpWorkOrders").Text = ml_string(2970, "Ordre de travail")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each section follows the same rule: with no current record the buttons are disabled; with a
    ''' record and an access level of 3 they are enabled; with a record and any other level they
    ''' keep whatever state they already had. Add buttons are only ever disabled here, in the
    ''' inactive branch. A vehicle state other than 0 or 1 leaves every tab button untouched.
    ''' </summary>
    Public Sub UpdateButtons()

        ' The general vehicle edit and delete buttons depend only on NoSeqEnCours and
        ' gNA_VE_General. They are set before the vehicle state is checked.
        If NoSeqEnCours > 0 Then
            If gNA_VE_General = 3 Then
                btnSupprimer.Enabled = True
                btnModifier.Enabled = True
            End If
        Else
            btnSupprimer.Enabled = False
            btnModifier.Enabled = False
        End If

        ' A state of 1 locks every tab, including the add buttons and the selection-independent
        ' ones, whatever records are selected.
        If RetrieveEtatVehicule(NoSeqEnCours) = 1 Then
            'Véhicule inactif
            btnAjouterVehiculesConduits.Enabled = False
            btnSupprimerVehiculesConduits.Enabled = False
            btnModifierVehiculesConduits.Enabled = False
            btnAjouterReleveOdometre.Enabled = False
            btnSupprimerReleveOdometre.Enabled = False
            btnModifierReleveOdometre.Enabled = False
            btnAjouterProgrammeEntretien.Enabled = False
            btnSupprimerProgrammeEntretien.Enabled = False
            btnModifierProgrammeEntretien.Enabled = False
            btnAnnulerEntretien.Enabled = False
            btnEntretienComplete.Enabled = False
            btnAjouterPneus.Enabled = False
            btnSupprimerPneus.Enabled = False
            btnModifierPneus.Enabled = False
            btnAjouterPleinsEssence.Enabled = False
            btnSupprimerPleinsEssence.Enabled = False
            btnModifierPleinsEssence.Enabled = False
            btnAjouterPieces.Enabled = False
            btnSupprimerPieces.Enabled = False
            btnAccesEntretien.Enabled = False
            btnAjouterPaiement.Enabled = False
            btnSupprimerPaiement.Enabled = False
            btnModifierPaiement.Enabled = False
            btnAjouterFichiersVehicules.Enabled = False
            btnSupprimerFichiersVehicules.Enabled = False
            btnModifierFichiersVehicules.Enabled = False
            btnAjouterPannes.Enabled = False
            btnSupprimerPannes.Enabled = False
            btnModifierPannes.Enabled = False
            btnAjouterDetailPannes.Enabled = False
            btnAjouterAccidents.Enabled = False
            btnSupprimerAccidents.Enabled = False
            btnModifierAccidents.Enabled = False
            btnShowProvAlerte.Enabled = False
            btnMarquerNonVerifie.Enabled = False
            btnMarquerVerifie.Enabled = False
            btnModifierEtatAlerte.Enabled = False
            btnAjouterAutresFrais.Enabled = False
            btnSupprimerAutresFrais.Enabled = False
            btnModifierAutresFrais.Enabled = False
            btnAjouterDetailEntretien.Enabled = False
            btnSupprimerDetailEntretien.Enabled = False
            btnModifierDetailEntretien.Enabled = False
            btnAjouterEntretien.Enabled = False
            btnSupprimerEntretien.Enabled = False
            btnModifierEntretien.Enabled = False
            btnAjouterDetailEntretien.Enabled = False
            btnAjouterDetailPannes.Enabled = False
            btnSupprimerDetailPannes.Enabled = False
            btnModifierDetailPannes.Enabled = False
            btnSupprimerWorkOrders.Enabled = False
            btnModifierWorkOrders.Enabled = False
            btnSupprimerRevenus.Enabled = False
            btnModifierRevenus.Enabled = False
        ElseIf RetrieveEtatVehicule(NoSeqEnCours) = 0 Then
            If NoSeqEnCoursVehiculesConduits > 0 Then
                If gNA_VE_Conducteurs = 3 Then
                    btnSupprimerVehiculesConduits.Enabled = True
                    btnModifierVehiculesConduits.Enabled = True
                End If
            Else
                btnSupprimerVehiculesConduits.Enabled = False
                btnModifierVehiculesConduits.Enabled = False
            End If
            If NoSeqEnCoursReleveOdometre = 0 Then
                btnSupprimerReleveOdometre.Enabled = False
                btnModifierReleveOdometre.Enabled = False
            Else
                If gNA_VE_LectureOdo = 3 Then
                    btnSupprimerReleveOdometre.Enabled = True
                    btnModifierReleveOdometre.Enabled = True
                End If
            End If
            If NoSeqEnCoursProgrammeEntretien = 0 Then
                btnSupprimerProgrammeEntretien.Enabled = False
                btnModifierProgrammeEntretien.Enabled = False
                btnAnnulerEntretien.Enabled = False
                btnEntretienComplete.Enabled = False
            Else
                If gNA_VE_ProgrammeEntretien = 3 Then
                    btnSupprimerProgrammeEntretien.Enabled = True
                    btnModifierProgrammeEntretien.Enabled = True
                    btnAnnulerEntretien.Enabled = True
                    btnEntretienComplete.Enabled = True
                    ' LinkLabel1 is enabled together with the maintenance-program buttons, but no
                    ' branch of this method disables it.
                    LinkLabel1.Enabled = True
                End If
            End If

            If NoSeqEnCoursPneus > 0 Then
                If gNA_VE_Pneus = 3 Then
                    btnSupprimerPneus.Enabled = True
                    btnModifierPneus.Enabled = True
                End If
            Else
                btnSupprimerPneus.Enabled = False
                btnModifierPneus.Enabled = False
            End If
            If NoSeqEnCoursPleinsEssence = 0 Then
                btnSupprimerPleinsEssence.Enabled = False
                btnModifierPleinsEssence.Enabled = False
            Else
                If gNA_VE_PleinsEssence = 3 Then
                    btnSupprimerPleinsEssence.Enabled = True
                    btnModifierPleinsEssence.Enabled = True
                End If
            End If
            If NoSeqEnCoursRevenus = 0 Then
                btnSupprimerRevenus.Enabled = False
                btnModifierRevenus.Enabled = False
            Else
                If gNA_VE_Revenus = 3 Then
                    btnSupprimerRevenus.Enabled = True
                    btnModifierRevenus.Enabled = True
                End If
            End If
            ' This button depends only on whether DateDernUtilisationPiece still equals the
            ' literal date compared here, not on an access level. Any other date enables it.
            If DateDernUtilisationPiece = #1901-01-01# Then
                btnAccesEntretien.Enabled = False
            Else
                btnAccesEntretien.Enabled = True
            End If
            ' Only the delete button exists for parts. It is governed by
            ' gNA_VE_PiecesUtiliseesGaranties.
            If NoSeqEnCoursPieces = 0 Then
                btnSupprimerPieces.Enabled = False
            Else
                If gNA_VE_PiecesUtiliseesGaranties = 3 Then
                    btnSupprimerPieces.Enabled = True
                End If
            End If
            If NoSeqEnCoursPaiement = 0 Then
                btnSupprimerPaiement.Enabled = False
                btnModifierPaiement.Enabled = False
            Else
                If gNA_VE_InfoAchatLocation = 3 Then
                    btnSupprimerPaiement.Enabled = True
                    btnModifierPaiement.Enabled = True
                End If
            End If
            If NoSeqEnCoursFichiersVehicules > 0 Then
                If gNA_VE_FichiersAttaches = 3 Then
                    btnSupprimerFichiersVehicules.Enabled = True
                    btnModifierFichiersVehicules.Enabled = True
                End If
            Else
                btnSupprimerFichiersVehicules.Enabled = False
                btnModifierFichiersVehicules.Enabled = False
            End If
            ' Adding a breakdown detail needs a selected breakdown, so that button follows the
            ' breakdown selection rather than the detail selection.
            If NoSeqEnCoursPannes = 0 Then
                btnSupprimerPannes.Enabled = False
                btnModifierPannes.Enabled = False
                btnAjouterDetailPannes.Enabled = False
            Else
                If gNA_VE_Pannes = 3 Then
                    btnSupprimerPannes.Enabled = True
                    btnModifierPannes.Enabled = True
                    btnAjouterDetailPannes.Enabled = True
                End If
            End If
            If NoSeqEnCoursAccidents > 0 Then
                If gNA_VE_Accidents = 3 Then
                    btnSupprimerAccidents.Enabled = True
                    btnModifierAccidents.Enabled = True
                End If
            Else
                btnSupprimerAccidents.Enabled = False
                btnModifierAccidents.Enabled = False
            End If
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
            If NoSeqEnCoursAutresFrais > 0 Then
                If gNA_VE_AutresFrais = 3 Then
                    btnSupprimerAutresFrais.Enabled = True
                    btnModifierAutresFrais.Enabled = True
                End If
            Else
                btnSupprimerAutresFrais.Enabled = False
                btnModifierAutresFrais.Enabled = False
            End If
            If NoSeqEnCoursDetailEntretien = 0 Then
                btnSupprimerDetailEntretien.Enabled = False
                btnModifierDetailEntretien.Enabled = False
            Else
                If gNA_VE_EntretiensEffectues = 3 Then
                    btnSupprimerDetailEntretien.Enabled = True
                    btnModifierDetailEntretien.Enabled = True
                End If
            End If
            ' Breakdown details share the gNA_VE_Pannes access level with the breakdowns
            ' themselves.
            If NoSeqEnCoursDetailPannes = 0 Then
                btnSupprimerDetailPannes.Enabled = False
                btnModifierDetailPannes.Enabled = False
            Else
                If gNA_VE_Pannes = 3 Then
                    btnSupprimerDetailPannes.Enabled = True
                    btnModifierDetailPannes.Enabled = True
                End If
            End If

            ' Work orders are governed by the gNA_CONFIG_WorkOrders setting instead of a gNA_VE_
            ' level, and only its value 3 enables them.
            If NoSeqEnCoursWorkOrders = 0 Then
                btnSupprimerWorkOrders.Enabled = False
                btnModifierWorkOrders.Enabled = False
            Else
                If gNA_CONFIG_WorkOrders = 3 Then
                    btnSupprimerWorkOrders.Enabled = True
                    btnModifierWorkOrders.Enabled = True
                End If
            End If


            ' As with breakdowns, adding a maintenance detail requires a selected maintenance
            ' record.
            If NoSeqEnCoursEntretien = 0 Then
                btnSupprimerEntretien.Enabled = False
                btnModifierEntretien.Enabled = False
                btnAjouterDetailEntretien.Enabled = False
            Else
                If gNA_VE_EntretiensEffectues = 3 Then
                    btnSupprimerEntretien.Enabled = True
                    btnModifierEntretien.Enabled = True
                    btnAjouterDetailEntretien.Enabled = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves the new width of columns 0 to 4 of this grid into the g82 to g86 globals and into
    ''' slots 82 to 86 of gTablFichier. For example, widening column 2 to 150 pixels stores "150" in
    ''' gTablFichier(84). A column index above 4 stores nothing, but the file is still rewritten.
    ''' </summary>
    Private Sub dgvDetailPannes_ColumnWidthChanged(ByVal sender As Object, _
                                                   ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvDetailPannes.ColumnWidthChanged


        Select Case e.Column.Index
            Case 0
                g82LargColonneDetailEntretien0 = e.Column.Width
                gTablFichier(82) = g82LargColonneDetailEntretien0.ToString
            Case 1
                g83LargColonneDetailEntretien1 = e.Column.Width
                gTablFichier(83) = g83LargColonneDetailEntretien1.ToString
            Case 2
                g84LargColonneDetailEntretien2 = e.Column.Width
                gTablFichier(84) = g84LargColonneDetailEntretien2.ToString
            Case 3
                g85LargColonneDetailEntretien3 = e.Column.Width
                gTablFichier(85) = g85LargColonneDetailEntretien3.ToString
            Case 4
                g86LargColonneDetailEntretien4 = e.Column.Width
                gTablFichier(86) = g86LargColonneDetailEntretien4.ToString

        End Select
        ' The entire gTablFichier array is written on every width event. Dragging a column edge
        ' can therefore rewrite the file several times.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    ''' <summary>
    ''' Opens the breakdown editor for the selected breakdown after a chain of guards. The method
    ''' returns silently when the modify button is disabled, so a double-click cannot bypass the
    ''' rules set by UpdateButtons and RefreshNoSeqPannes. It then checks the edit restriction, a
    ''' breakdown selection and whether the vehicle is inactive, in that order. The dialog reads its
    ''' mode and record from the shared globals set before it opens.
    ''' </summary>
    Public Sub ModifierPannes()

        If Not btnModifierPannes.Enabled Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursPannes = 0 Then
            MsgBox(ml_string(2298, "Vous devez sélectionner une panne!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' Expects DataGridView1, the vehicle grid, to have a selected row. A veInactif value of 1
        ' cancels the action.
        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selection snapshot is taken before the dialog opens, so a refresh with
        ' bPointeSurEnregModifie can select the same row positions afterwards.
        RemplirTabl_sTablSelectedRowsPannes()

        gNoSeqPannesEnCours = NoSeqEnCoursPannes
        ' gNoSeqPannesEnCours and gActionPannesEnCours tell Frm_PannesAjoutModif which record to
        ' load and whether it is editing or adding.
        gActionPannesEnCours = gModif

        If gNoSeqPannesEnCours > 0 Then
            bProvFrm_Main = True
            Frm_PannesAjoutModif.NoVehiculeEnCours = NoSeqEnCours
            ' ShowDialog blocks until the editor closes, so bProvFrm_Main stays True for exactly
            ' the lifetime of the dialog.
            Frm_PannesAjoutModif.ShowDialog()
            bProvFrm_Main = False
        End If

    End Sub

    Private Sub DataGridViewPannes_CellDoubleClick(ByVal sender As Object, _
                                                   ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPannes.CellDoubleClick
        ' Stores the name of the double-clicked column in gChampsAModifier before the editor
        ' opens. After that, the double-click follows the same guards as the modify button.
        gChampsAModifier = dgvPannes.Columns(e.ColumnIndex).Name
        ModifierPannes()
    End Sub


    Private Sub DataGridViewPannes_CellMouseUp(ByVal sender As Object, _
                                               ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPannes.CellMouseUp


        ' The order matters: the current breakdown number is set first, the detail grid is
        ' reloaded for it with formatting applied, and only then is the detail selection read from
        ' the fresh grid.
        RefreshNoSeqPannes()
        RefreshDatagridDetailPannes(NoSeqEnCoursPannes, False, False, False, True, 0, 0)
        RefreshNoSeqDetailPannes()

    End Sub

    ''' <summary>
    ''' Saves widths for the eight visible columns, 0 to 7, into the g206 to g213 globals and into
    ''' gTablFichier slots 206 to 213. The hidden NoSeq column at index 8 matches no case, so it is
    ''' never stored.
    ''' </summary>
    Private Sub dgvPannes_ColumnWidthChanged(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvPannes.ColumnWidthChanged

        Select Case e.Column.Index
            Case 0
                g206LargColonnePannes0 = e.Column.Width
                gTablFichier(206) = g206LargColonnePannes0.ToString
            Case 1
                g207LargColonnePannes1 = e.Column.Width
                gTablFichier(207) = g207LargColonnePannes1.ToString
            Case 2
                g208LargColonnePannes2 = e.Column.Width
                gTablFichier(208) = g208LargColonnePannes2.ToString
            Case 3
                g209LargColonnePannes3 = e.Column.Width
                gTablFichier(209) = g209LargColonnePannes3.ToString
            Case 4
                g210LargColonnePannes4 = e.Column.Width
                gTablFichier(210) = g210LargColonnePannes4.ToString
            Case 5
                g211LargColonnePannes5 = e.Column.Width
                gTablFichier(211) = g211LargColonnePannes5.ToString
            Case 6
                g212LargColonnePannes6 = e.Column.Width
                gTablFichier(212) = g212LargColonnePannes6.ToString
            Case 7
                g213LargColonnePannes7 = e.Column.Width
                gTablFichier(213) = g213LargColonnePannes7.ToString

        End Select

        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    Private Sub DataGridViewPannes_KeyUp(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPannes.KeyUp


        ' The keyboard selection path mirrors the mouse path so that arrow-key navigation also
        ' updates the detail grid.
        RefreshNoSeqPannes()
        RefreshDatagridDetailPannes(NoSeqEnCoursPannes, False, False, False, True, 0, 0)
        RefreshNoSeqDetailPannes()

    End Sub

    ''' <summary>
    ''' Keeps NoSeqEnCoursPannes in step with the grid. A non-empty grid with no selection gets its
    ''' first row selected, so any loaded breakdown list has a current record. The button rule
    ''' matches UpdateButtons, but the vehicle's active state is not checked here.
    ''' </summary>
    Public Sub RefreshNoSeqPannes()
        If dgvPannes.Rows.Count > 0 And dgvPannes.SelectedRows.Count = 0 Then
            dgvPannes.Rows(0).Selected = True
        End If
        If dgvPannes.SelectedRows.Count > 0 Then
            ' Reads the hidden column that RefreshDatagridPannes names "NoSeq". That name is only
            ' assigned when formatting is applied.
            NoSeqEnCoursPannes = dgvPannes.SelectedRows.Item(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursPannes = 0
        End If
        If NoSeqEnCoursPannes = 0 Then
            btnSupprimerPannes.Enabled = False
            btnModifierPannes.Enabled = False
            btnAjouterDetailPannes.Enabled = False
        Else
            If gNA_VE_Pannes = 3 Then
                btnSupprimerPannes.Enabled = True
                btnModifierPannes.Enabled = True
                btnAjouterDetailPannes.Enabled = True
            End If
        End If
    End Sub

    Private Sub btnAjouterPannes_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btnAjouterPannes.Click
        AjouterPannes()
    End Sub

    Private Sub btnModifierPannes_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles btnModifierPannes.Click
        ModifierPannes()
    End Sub

    ''' <summary>
    ''' Deletes every selected breakdown after the access and inactive-vehicle guards. Confirmation
    ''' is asked only when the snapshot holds at least one row. With none selected, the loop runs
    ''' zero times but the grid, selection and alerts are still refreshed.
    ''' </summary>
    Private Sub btnSupprimerPannes_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles btnSupprimerPannes.Click

        Dim Reponse As String
        Dim i As Integer
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If
        RemplirTabl_sTablSelectedRowsPannes()
        If NB_SelectedRowsEnCoursPannes > 0 Then
            ' The dialog result is compared by its enum name as a string. Any answer other than No
            ' or Cancel continues to the deletion.
            Reponse = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case Reponse
                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If
        For i = 0 To NB_SelectedRowsEnCoursPannes - 1
            ' Row 1 of the snapshot holds each breakdown's NoSeq. The deletions run one statement
            ' per selected row.
            ExecuteQuery("DELETE FROM Pannes WHERE panNoSeq = " & sTablSelectedRowsPannes(1, i))
            ' Each deleted breakdown's number is passed to UpdateAjoutReleveOdo with the "PAN"
            ' tag, the mode 3 and the current vehicle.
            UpdateAjoutReleveOdo(3, "PAN", sTablSelectedRowsPannes(1, i), Date.MinValue, 0, NoSeqEnCours)
        Next i

        ' The first record is selected because the deleted rows' positions no longer exist.
        RefreshDatagridPannes(NoSeqEnCours, False, False, True, False, 0, 0)
        RefreshNoSeqPannes()
        RefreshNoSeqDetailPannes()
        ' Alerts for the vehicle are recalculated once, after all the deletions.
        UpdateAlertes(NoSeqEnCours, 0, True, True, False)

    End Sub

    ''' <summary>
    ''' Opens the breakdown editor in add mode. A gNoSeqPannesEnCours of 0 together with gAjout
    ''' tells the dialog that no existing record is loaded. Unlike ModifierPannes, this method does
    ''' not check the button state or the edit restriction, only that a vehicle is selected and
    ''' active.
    ''' </summary>
    Public Sub AjouterPannes()
        If NoSeqEnCours = 0 Then
            MsgBox(ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        gNoSeqPannesEnCours = 0
        gActionPannesEnCours = gAjout
        bProvFrm_Main = True
        Frm_PannesAjoutModif.NoVehiculeEnCours = NoSeqEnCours
        Frm_PannesAjoutModif.ShowDialog()
        bProvFrm_Main = False
    End Sub

    ''' <summary>
    ''' Rebinds the breakdown grid to a new query for NoVehicule, then restores the sort, formatting
    ''' and selection. The selection options are applied in a fixed order, and each one clears the
    ''' previous selection, so the last one that applies wins: snapshot rows, last row, first row,
    ''' NoRowAPointer, NoSeqAPointer. A value of 0 disables NoRowAPointer and NoSeqAPointer, so row
    ''' 0 is reached through bPointeSurPremierEnreg instead.
    ''' </summary>
    Public Sub RefreshDatagridPannes(ByVal NoVehicule As Integer, _
                                     Optional ByVal bPointeSurEnregModifie As Boolean = False, _
                                     Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
                                     Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
                                     Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
                                     Optional ByVal NoRowAPointer As Integer = 0, _
                                     Optional ByVal NoSeqAPointer As Integer = 0)
        Dim i As Integer
        Dim SortColumnPannes As DataGridViewColumn
        Dim SortOrderPannes As System.Windows.Forms.SortOrder

        Dim sSensTri As String = ""
        ' The sort is captured before DataSource is replaced, because rebinding drops the user's
        ' sort. An unsorted grid leaves sSensTri empty and no sort is reapplied.
        SortColumnPannes = dgvPannes.SortedColumn
        SortOrderPannes = dgvPannes.SortOrder
        If SortOrderPannes = SortOrder.Ascending Then
            sSensTri = "1"
        ElseIf SortOrderPannes = SortOrder.Descending Then
            sSensTri = "2"
        End If

        Dim dt As New Data.DataTable
        ' Returns nine columns whose positions are fixed by the formatting and width code:
        ' description, start and end timestamps built from date plus time text, downtime hours,
        ' cost, reference, odometer, note and panNoSeq. The cost is the sum of deCoutUn times
        ' deQte over detail rows with deLieAUnePanne = 1 that point to the breakdown, and it is
        ' NULL when none exist. The newest start dates come first.
        FillDataGrid(dt, "SELECT panDescription, CAST(panDateDebut || ' ' || panHreDebut AS TIMESTAMP), " & _
                         " CAST(panDateFin || ' ' || panHreFin AS TIMESTAMP), " & _
                         "PANNBREHEUREARRET, (SELECT SUM(deCoutUn * deQte) " & _
                         "FROM DetailEntretiens WHERE deLieAUnePanne = 1 AND deNoEntretien = panNoSeq), " & _
                         "panNoFacture, panOdometre,panNote, panNoSeq " & _
                         "FROM Pannes JOIN Vehicules ON veNoSeq = panNoVehicule  " & _
                     "WHERE panNoVehicule = " & NoVehicule.ToString & _
                    " ORDER BY panDateDebut DESC")


        With dgvPannes
            .DataSource = dt

            ' After rebinding, the captured column may belong to the old column set, so the column
            ' with the same name is looked up in the new set. When no name matches, the old
            ' reference is kept.
            If Not SortColumnPannes Is Nothing Then
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = SortColumnPannes.Name Then
                        SortColumnPannes = .Columns(i)
                        Exit For
                    End If
                Next i

                If sSensTri = "1" Then
                    .Sort(SortColumnPannes, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf sSensTri = "2" Then
                    .Sort(SortColumnPannes, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Headers, formats, widths, visibility and the "NoSeq" name are applied only when
            ' MiseEnFormeAAppliquer returns True. Otherwise the grid keeps its previous column
            ' setup.
            If MiseEnFormeAAppliquer(dgvPannes, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1727, "Description de la panne")
                .Columns(1).HeaderText = ml_string(1726, "Date de la panne")
                .Columns(1).DefaultCellStyle.Format = "g"
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(2).HeaderText = ml_string(1725, "Date de remise en service")
                .Columns(2).DefaultCellStyle.Format = "g"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(3).HeaderText = ml_string(2301, "Nbre d'heure d'arrêt")
                .Columns(3).DefaultCellStyle.Format = "n2"
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(4).HeaderText = ml_string(1613, "Coût")
                .Columns(4).DefaultCellStyle.Format = "c"
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(5).HeaderText = ml_string(2100, "# Ref.")
                ' The odometer header appends the unit text that RetStrTypeOdometre returns for
                ' NoSeqEnCours, the current vehicle.
                .Columns(6).HeaderText = ml_string(2300, "Odomètre (") & RetStrTypeOdometre(NoSeqEnCours) & ")"
                .Columns(6).DefaultCellStyle.Format = "n0"
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(7).HeaderText = ml_string(1609, "Note")
                ' These widths come from the same globals that dgvPannes_ColumnWidthChanged saves,
                ' so resized columns come back at their saved size.
                .Columns(0).Width = g206LargColonnePannes0
                .Columns(1).Width = g207LargColonnePannes1
                .Columns(2).Width = g208LargColonnePannes2
                .Columns(3).Width = g209LargColonnePannes3
                .Columns(4).Width = g210LargColonnePannes4
                .Columns(5).Width = g211LargColonnePannes5
                .Columns(6).Width = g212LargColonnePannes6
                .Columns(7).Width = g213LargColonnePannes7

                ' Each of the flags g198 to g205 controls one column: 0 hides the column, and any
                ' other value shows it.
                If g198ColonnePannes0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g199ColonnePannes1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g200ColonnePannes2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g201ColonnePannes3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If
                If g202ColonnePannes4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If
                If g203ColonnePannes5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If
                If g204ColonnePannes6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If
                If g205ColonnePannes7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If

                ' The key column stays hidden, but its name is what the selection lookups and
                ' RefreshNoSeqPannes use.
                .Columns(8).Visible = False
                .Columns(8).Name = "NoSeq"

            End If

            ' RefreshEdit is called after the formatting and before any of the selection options
            ' are applied.
            .RefreshEdit()

            ' Rows are selected again by their saved grid index, not by NoSeq. If the data or sort
            ' order changed, the same positions are selected even if they now hold other records.
            If bPointeSurEnregModifie Then
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCoursPannes - 1
                    ' Saved indexes at or beyond the new row count are skipped, so a list that has
                    ' shrunk cannot raise an out-of-range error here.
                    If CInt(sTablSelectedRowsPannes(0, i)) < .Rows.Count Then .Rows(sTablSelectedRowsPannes(0, i)).Selected = True
                Next i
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

            ' An index past the end falls back to the last row. For example, NoRowAPointer = 10
            ' with 6 rows selects row 5.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' If no row holds NoSeqAPointer, the selection stays cleared, and RefreshNoSeqPannes
            ' then selects row 0.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next i
            End If
            Try
                ' Scrolls the selected row to the top of the view. When nothing is selected,
                ' SelectedRows(0) throws and the exception is ignored.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try


        End With

        ' Syncs the current breakdown number and reloads the detail grid for it after every
        ' rebind, so callers do not need to do this themselves.
        RefreshNoSeqPannes()
        RefreshDatagridDetailPannes(NoSeqEnCoursPannes, False, False, False, True, 0, 0)

    End Sub

    ''' <summary>
    ''' Takes a snapshot of the selected breakdown rows into sTablSelectedRowsPannes in two passes:
    ''' the first counts them and the second fills the array. Slot 0 holds the grid index and slot 1
    ''' holds the NoSeq. For example, if rows 1 and 4 are selected with NoSeq 57 and 12, the array
    ''' is (0,0)=1, (1,0)=57, (0,1)=4 and (1,1)=12. The entries follow grid order, not the order in
    ''' which rows were clicked.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsPannes()
        Dim j As Integer
        Dim i As Integer
        NB_SelectedRowsEnCoursPannes = 0

        For i = 0 To dgvPannes.RowCount - 1
            If dgvPannes.Rows(i).Selected Then
                NB_SelectedRowsEnCoursPannes += 1
            End If
        Next i

        ' With no selected rows this becomes ReDim (1, -1), which leaves an empty second
        ' dimension, and NB_SelectedRowsEnCoursPannes stays 0. Loops that run up to that count
        ' then do nothing.
        ReDim sTablSelectedRowsPannes(1, (NB_SelectedRowsEnCoursPannes - 1))
        j = 0

        For i = 0 To dgvPannes.RowCount - 1
            If dgvPannes.Rows(i).Selected Then
                sTablSelectedRowsPannes(0, j) = i
                sTablSelectedRowsPannes(1, j) = CInt(dgvPannes.Rows(i).Cells("NoSeq").Value)
                j += 1
            End If
        Next i

    End Sub

End Class
