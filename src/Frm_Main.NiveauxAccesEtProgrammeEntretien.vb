' Applies the user's per-module access levels to the main form's buttons, menu items and tabs, and
' can refill the vehicle-group search combo from the database. It also handles adding, modifying
' and deleting maintenance-program entries for the selected vehicle. On a timer, it inserts
' automatic odometer readings for each active vehicle set for automatic updates. Splitter and
' column sizes are saved into the shared gTablFichier array, and the whole array is rewritten to
' config.cfg after each change. Most methods rely on shared form state: the selected vehicle
' NoSeqEnCours, the selected-rows arrays, and the global access-level variables read by
' CheckUserAccess.
#Region "Imports"

Imports System.Data.OleDb

#End Region

Partial Public Class Frm_Main
	Inherits System.Windows.Forms.Form

#Region "UpdateFormOnUserAccess"
    ''' <summary>
    ''' Each module level is tested only against specific values, so a value that matches no branch
    ''' (for example 0) leaves that module's controls in whatever state they already had. Most menu
    ''' and toolbar items are disabled at 1 and enabled above 1. Tab-linked modules hide their tab
    ''' at 1 and disable only their editing buttons at 2; level 3 changes nothing on tabs.
    ''' </summary>
    Public Sub CheckUserAccess(Optional ByVal bUpdateComboBoxGroupeVE As Boolean = False)

        '1 = Interdit
        '2 = Lecture

        '0 = Inconnu
        '3 = Lecture/Ecriture

        'Gestion: Véhicules
        If gNA_VE_General = 2 Then
            ' Only the read-only level disables the main vehicle add, modify and delete buttons;
            ' every other level leaves them as they are.
            btnAjouter.Enabled = False
            btnModifier.Enabled = False
            btnSupprimer.Enabled = False
        End If

        'Employés
        If gNA_EMPL_General = 1 Then
            ' Any level above 1 re-enables the button, so calling this method again after access
            ' changes restores it.
            ToolStripButton2.Enabled = False          '2006-04-25
        ElseIf gNA_EMPL_General > 1 Then
            ToolStripButton2.Enabled = True
        End If

        'ImportationDeDonnéesToolStripMenuItem
        If gNA_CONFIG_ImportationDonnees = 1 Or gNA_CONFIG_ImportationDonnees = 2 Then
            ' Import needs full read/write: levels 1 and 2 both disable the toolbar button and the
            ' menu item.
            btnImportExcel.Enabled = False
            ImportationDeDonnéesToolStripMenuItem.Enabled = False
        ElseIf gNA_CONFIG_ImportationDonnees > 2 Then
            btnImportExcel.Enabled = True
            ImportationDeDonnéesToolStripMenuItem.Enabled = True
        End If

        'Paramètres locaux
        If gNA_CONFIG_ChampsSelection = 1 Then
            ToolStripMenuItem2.Enabled = False
        ElseIf gNA_CONFIG_ChampsSelection > 1 Then
            ToolStripMenuItem2.Enabled = True
        End If

        'Paramètres Connexion Base de Données
        If gNA_CONFIG_ConnexionBaseDonnees = 1 Or gNA_CONFIG_ConnexionBaseDonnees = 2 Then
            ' Database connection settings, backup and restore share one rule: read-only access is
            ' not enough to use them.
            ToolStripMenuItem7.Enabled = False
            SauvegardeBaseDeDonnéesToolStripMenuItem.Enabled = False
            RestaurationBaseDeDonnéesToolStripMenuItem.Enabled = False
        ElseIf gNA_CONFIG_ConnexionBaseDonnees > 2 Then
            ToolStripMenuItem7.Enabled = True
            SauvegardeBaseDeDonnéesToolStripMenuItem.Enabled = True
            RestaurationBaseDeDonnéesToolStripMenuItem.Enabled = True
        End If

        'Work Orders
        If gNA_CONFIG_WorkOrders = 1 Then
            tsbWorkOrders.Enabled = False
        ElseIf gNA_CONFIG_WorkOrders > 1 Then
            tsbWorkOrders.Enabled = True
        End If

        'Entretiens maître
        If gNA_CONFIG_EntretiensMaitre = 1 Then
            ToolStripButton1.Enabled = False
        ElseIf gNA_CONFIG_EntretiensMaitre > 1 Then
            ToolStripButton1.Enabled = True
        End If

        'Fournisseurs
        If gNA_CONFIG_Fournisseurs = 1 Then
            ToolStripButton5.Enabled = False
        ElseIf gNA_CONFIG_Fournisseurs > 1 Then
            ToolStripButton5.Enabled = True
        End If

        'Gestion des groupes de véhicules
        If gNA_CONFIG_GestionGroupesVE = 1 Then
            ToolStripMenuItem11.Enabled = False
        ElseIf gNA_CONFIG_GestionGroupesVE > 1 Then
            ToolStripMenuItem11.Enabled = True
        End If

        'Importation de données
        If gNA_CONFIG_ImportationDonnees = 1 Then
            ' For level 2 neither branch runs here, so the menu item keeps the disabled state set
            ' by the earlier import block.
            ImportationDeDonnéesToolStripMenuItem.Enabled = False
        ElseIf gNA_CONFIG_ImportationDonnees > 2 Then
            ImportationDeDonnéesToolStripMenuItem.Enabled = True
        End If

        'Liste des pièces et matériel
        If gNA_CONFIG_ListePiecesMateriel = 1 Then
            ToolStripButton3.Enabled = False
        ElseIf gNA_CONFIG_ListePiecesMateriel > 1 Then
            ToolStripButton3.Enabled = True
        End If

        'Niveaux d'accès
        If gNA_CONFIG_NiveauxAcces = 1 Then
            NiveauxAccesToolStripMenuItem.Enabled = False
        ElseIf gNA_CONFIG_NiveauxAcces > 1 Then
            NiveauxAccesToolStripMenuItem.Enabled = True
        End If

        'Usagers
        If gNA_CONFIG_Usagers = 1 Then
            UsagersToolStripMenuItem.Enabled = False
        ElseIf gNA_CONFIG_Usagers > 1 Then
            UsagersToolStripMenuItem.Enabled = True
        End If

        'Options de sécurité
        If gNA_CONFIG_OptionsSecurite = 1 Then
            OptionsDeSécuritéToolStripMenuItem.Enabled = False
        ElseIf gNA_CONFIG_OptionsSecurite > 1 Then
            OptionsDeSécuritéToolStripMenuItem.Enabled = True
        End If

        'Paramètres globaux
        If gNA_CONFIG_ParametresGlobaux = 1 Then
            ParamètresGlobauxToolStripMenuItem.Enabled = False
        ElseIf gNA_CONFIG_ParametresGlobaux > 1 Then
            ParamètresGlobauxToolStripMenuItem.Enabled = True
        End If

        'Accidents
        If gNA_VE_Accidents = 1 Then
            ' From here on, a tab is removed with HideTabPage at level 1, while level 2 keeps the
            ' tab visible but disables its editing buttons.
            HideTabPage(TabControl1.TabPages.Item("tpAccidents"))
        ElseIf gNA_VE_Accidents = 2 Then
            btnAjouterAccidents.Enabled = False
            btnModifierAccidents.Enabled = False
            btnSupprimerAccidents.Enabled = False
        End If

        'Alertes
        If gNA_VE_Alertes = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpAlertes"))
            ToolStripButton8.Enabled = False
            ListeDesRappelsToolStripMenuItem.Enabled = False
        ElseIf gNA_VE_Alertes = 2 Then
            ' Read-only access still allows viewing, so the reminder list menu and toolbar button
            ' are enabled while the alert actions are disabled.
            ListeDesRappelsToolStripMenuItem.Enabled = True
            ToolStripButton8.Enabled = True
            btnShowProvAlerte.Enabled = False
            btnModifierEtatAlerte.Enabled = False
            btnMarquerVerifie.Enabled = False
            btnMarquerNonVerifie.Enabled = False
        End If

        'AutresFrais
        If gNA_VE_AutresFrais = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpAutresFrais"))
            AutresFraisToolStripMenuItem.Enabled = False
        ElseIf gNA_VE_AutresFrais = 2 Then
            AutresFraisToolStripMenuItem.Enabled = True
            btnAjouterAutresFrais.Enabled = False
            btnModifierAutresFrais.Enabled = False
            btnSupprimerAutresFrais.Enabled = False
        End If

        'Conducteurs
        If gNA_VE_Conducteurs = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpConducteurs"))
        ElseIf gNA_VE_Conducteurs = 2 Then
            btnAjouterVehiculesConduits.Enabled = False
            btnModifierVehiculesConduits.Enabled = False
            btnSupprimerVehiculesConduits.Enabled = False
        End If

        'Work Orders
        If gNA_CONFIG_WorkOrders = 1 Then
            ' The work-order tab follows the same gNA_CONFIG_WorkOrders value that controls
            ' tsbWorkOrders above.
            HideTabPage(TabControl1.TabPages.Item("tpWorkOrders"))
        ElseIf gNA_CONFIG_WorkOrders = 2 Then
            btnAjouterWorkOrders.Enabled = False
            btnModifierWorkOrders.Enabled = False
            btnSupprimerWorkOrders.Enabled = False
            btnAjouterDetailWorkOrders.Enabled = False
            btnModifierDetailWorkOrders.Enabled = False
            btnSupprimerDetailWorkOrders.Enabled = False
        End If

        'EntretiensEffectues
        If gNA_VE_EntretiensEffectues = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpEntretiensEffectues"))
            RéparationsToolStripMenuItem.Enabled = False
        ElseIf gNA_VE_EntretiensEffectues = 2 Then
            RéparationsToolStripMenuItem.Enabled = True
            btnAjouterEntretien.Enabled = False
            btnModifierEntretien.Enabled = False
            btnSupprimerEntretien.Enabled = False
            btnAjouterDetailEntretien.Enabled = False
            btnModifierDetailEntretien.Enabled = False
            btnSupprimerDetailEntretien.Enabled = False
        End If

        'Documents = Fichiers attachés
        If gNA_VE_FichiersAttaches = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpDocuments"))
        ElseIf gNA_VE_FichiersAttaches = 2 Then
            btnAjouterFichiersVehicules.Enabled = False
            btnModifierFichiersVehicules.Enabled = False
            btnSupprimerFichiersVehicules.Enabled = False
        End If

        'InfoAchat/Location
        If gNA_VE_InfoAchatLocation = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpFraisLocation"))
        ElseIf gNA_VE_InfoAchatLocation = 2 Then
            btnAjouterPaiement.Enabled = False
            btnModifierPaiement.Enabled = False
            btnSupprimerPaiement.Enabled = False
        End If

        'LectureOdo
        If gNA_VE_LectureOdo = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpRelevesOdometre"))
        ElseIf gNA_VE_LectureOdo = 2 Then
            btnAjouterReleveOdometre.Enabled = False
            btnModifierReleveOdometre.Enabled = False
            btnSupprimerReleveOdometre.Enabled = False
        End If

        'Pannes
        If gNA_VE_Pannes = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpPannes"))
        ElseIf gNA_VE_Pannes = 2 Then
            btnAjouterPannes.Enabled = False
            btnModifierPannes.Enabled = False
            btnSupprimerPannes.Enabled = False
            btnAjouterDetailPannes.Enabled = False
            btnModifierDetailPannes.Enabled = False
            btnSupprimerDetailPannes.Enabled = False
        End If

        'PiecesUtiliseesGaranties
        If gNA_VE_PiecesUtiliseesGaranties = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpPieces"))
        ElseIf gNA_VE_PiecesUtiliseesGaranties = 2 Then
            ' The parts tab has only add and delete buttons to disable.
            btnAjouterPieces.Enabled = False
            btnSupprimerPieces.Enabled = False
        End If

        'PleinsEssence
        If gNA_VE_PleinsEssence = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpPleinsEssence"))
            PleinsDessenceToolStripMenuItem.Enabled = False
        ElseIf gNA_VE_PleinsEssence = 2 Then
            PleinsDessenceToolStripMenuItem.Enabled = True
            btnAjouterPleinsEssence.Enabled = False
            btnModifierPleinsEssence.Enabled = False
            btnSupprimerPleinsEssence.Enabled = False
        End If

        'Pneus
        If gNA_VE_Pneus = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpPneus"))
            ToolStripMenuItem12.Enabled = False
        ElseIf gNA_VE_Pneus = 2 Then
            ToolStripMenuItem12.Enabled = True
            btnAjouterPneus.Enabled = False
            btnModifierPneus.Enabled = False
            btnSupprimerPneus.Enabled = False
        End If

        'ProgrammeEntretien
        If gNA_VE_ProgrammeEntretien = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpProgrammeEntretien"))
            HistoriqueGlobalDesEntretiensToolStripMenuItem.Enabled = False
        ElseIf gNA_VE_ProgrammeEntretien = 2 Then
            HistoriqueGlobalDesEntretiensToolStripMenuItem.Enabled = True
            btnAjouterProgrammeEntretien.Enabled = False
            btnModifierProgrammeEntretien.Enabled = False
            btnSupprimerProgrammeEntretien.Enabled = False
            btnEntretienComplete.Enabled = False
            btnAnnulerEntretien.Enabled = False
            ' LinkLabel1 is disabled with the other maintenance-program actions at read-only
            ' level.
            LinkLabel1.Enabled = False
        End If

        'Revenus
        If gNA_VE_Revenus = 1 Then
            HideTabPage(TabControl1.TabPages.Item("tpRevenus"))
            RevenusToolStripMenuItem.Enabled = False
            ToolStripMenuItem13.Enabled = False
        ElseIf gNA_VE_Revenus = 2 Then
            RevenusToolStripMenuItem.Enabled = True
            ToolStripMenuItem13.Enabled = True
            btnAjouterRevenus.Enabled = False
            btnModifierRevenus.Enabled = False
            btnSupprimerRevenus.Enabled = False
        End If

        ' The group combo is rebuilt only when the caller passes True.
        If bUpdateComboBoxGroupeVE = True Then
            Dim ssql As String = ""

            ComboBox_Rech3.Items.Clear()

            ' When security is on, the current user number is not 99999999, and
            ' RetrieveSiUsagerAccesTousGroupe returns False, the query joins UsagersGroupes to
            ' list only the groups linked to this user, and no "*" entry is added. Otherwise every
            ' row of the configured table is listed after a leading "*" entry with value 0.
            If bSecuriteActive = True And gNoUsagerEnCours <> 99999999 _
             And RetrieveSiUsagerAccesTousGroupe() = False Then
                ssql = "SELECT " & sChampsComboBox(0, 0) & " FROM " & _
                     sTableComboBox(0, 0) & " JOIN UsagersGroupes ON ugNoGroupe = gvNoSeq WHERE ugNoUsager = " & _
                     gNoUsagerEnCours.ToString
            Else
                Trace.WriteLine(sChampsComboBox(0, 0))
                ssql = "SELECT " & sChampsComboBox(0, 0) & " FROM " & sTableComboBox(0, 0)
                ComboBox_Rech3.Items.Add(New ValueDescriptionPair(0, "*"))
            End If

            ' FBReader is a shared reader opened on ssql. Column 0 becomes the displayed text and
            ' column 1 the integer value of each pair, so the configured field list must put the
            ' description first and the key second.
            LectureFBReader(FBReader, ssql, Nothing)

            While FBReader.Read
                ComboBox_Rech3.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While

            ' If the list is empty, for example a restricted user with no groups, setting index 0
            ' throws an exception. It is swallowed here, leaving the combo with no selection.
            Try
                ComboBox_Rech3.SelectedIndex = 0
            Catch ex As Exception
            End Try

            ' The shared reader is closed so later queries can reuse FBReader.
            FBReader.Close()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Moves are ignored until bFormLoadFini is set, so initial layout changes do not overwrite the
    ''' saved value. Slot 29 of gTablFichier holds the splitter distance, and the whole array is
    ''' rewritten to config.cfg on every move.
    ''' </summary>
    Private Sub SplitContainer2_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        Dim CheminConfigFile As String

        If bFormLoadFini = False Then Exit Sub
        g29SplitContainer2_SplitterDistance = SplitContainer2.SplitterDistance
        gTablFichier(29) = g29SplitContainer2_SplitterDistance.ToString

        'Écriture du fichier de configuration
        CheminConfigFile = sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg"
        WriteFile(CheminConfigFile, gTablFichier)

    End Sub

#Region "ClicBoutons1"
    ''' <summary>
    ''' The handler is wired to btnAjouterPaiement.Click and adds a payment, whatever its name
    ''' suggests.
    ''' </summary>
    Private Sub btnAjouterImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterPaiement.Click
        AjouterPaiement()
    End Sub
#End Region

    ''' <summary>
    ''' Only the first four columns are saved, in slots 60 to 63. For example, resizing column 2 to
    ''' 150 stores "150" in gTablFichier(62). Other columns change no slot, but the file is still
    ''' rewritten.
    ''' </summary>
    Private Sub dgvProgrammeEntretien_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvProgrammeEntretien.ColumnWidthChanged
        Dim CheminConfigFile As String

        Select Case e.Column.Index
            Case 0 : g60LargColonneProgrammeEntretien0 = e.Column.Width : gTablFichier(60) = g60LargColonneProgrammeEntretien0.ToString
            Case 1 : g61LargColonneProgrammeEntretien1 = e.Column.Width : gTablFichier(61) = g61LargColonneProgrammeEntretien1.ToString
            Case 2 : g62LargColonneProgrammeEntretien2 = e.Column.Width : gTablFichier(62) = g62LargColonneProgrammeEntretien2.ToString
            Case 3 : g63LargColonneProgrammeEntretien3 = e.Column.Width : gTablFichier(63) = g63LargColonneProgrammeEntretien3.ToString
        End Select

        'Écriture du fichier de configuration
        CheminConfigFile = sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg"
        WriteFile(CheminConfigFile, gTablFichier)
    End Sub

    ''' <summary>
    ''' Refuses to run when no vehicle is selected (NoSeqEnCours = 0) or the selected vehicle is
    ''' inactive. Otherwise it opens Frm_Entretiens as a modal selection window and reloads the
    ''' maintenance-program grid afterwards.
    ''' </summary>
    Public Sub AjouterProgrammeEntretien()
        If NoSeqEnCours = 0 Then
            MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' veInactif is read from the first selected row of DataGridView1; the value 1 cancels the
        ' action.
        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' These globals are set before ShowDialog so Frm_Entretiens can read them while it is
        ' open. The two flags are cleared afterwards so later openings of that form do not act as
        ' a selection window for the main form.
        gNoEntretienSelEnCours = 9999999
        bProvFrm_Main = True
        Frm_Entretiens.bAsFenetreSelection = True
        Frm_Entretiens.ShowDialog()
        Frm_Entretiens.bAsFenetreSelection = False
        bProvFrm_Main = False
        RefreshDatagridProgrammeEntretien(NoSeqEnCours, False, False, False, False, 0, 0)
    End Sub

    ''' <summary>
    ''' Checks are applied in order: the button must be enabled, the access level must allow
    ''' editing, an entry must be selected, and the vehicle must be active. Because of the first
    ''' check, access-level disabling done by CheckUserAccess also blocks calls that do not come
    ''' from the button.
    ''' </summary>
    Public Sub ModifierProgrammeEntretien()

        'S'il n'est pas possible de cliquer sur le bouton, on quitte la procédure
        If btnModifierProgrammeEntretien.Enabled = False Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
         "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursProgrammeEntretien = 0 Then
            MsgBox(MLString.ml_string(2254, "Vous devez sélectionner un entretien!"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' The selected-rows array is filled before the edit form opens, so the form can read the
        ' current selection.
        RemplirTabl_sTablSelectedRowsProgrammeEntretien()

        ' Frm_ProgrammeEntretienAjoutModif reads the entry number and the gModif action from these
        ' globals. It is opened only for a positive entry number.
        gNoSeqProgrammeEntretienEnCours = NoSeqEnCoursProgrammeEntretien
        gActionProgrammeEntretienEnCours = gModif 'Modification
        If gNoSeqProgrammeEntretienEnCours > 0 Then
            Frm_ProgrammeEntretienAjoutModif.ShowDialog()
        End If
    End Sub

    Private Sub btnModifierProgrammeEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierProgrammeEntretien.Click
        ModifierProgrammeEntretien()
    End Sub

    ''' <summary>
    ''' Unlike ModifierProgrammeEntretien, this handler does not test the button's Enabled state. It
    ''' does check the access flag and the vehicle's inactive flag, then collects the selected rows.
    ''' </summary>
    Private Sub btnSupprimerProgrammeEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerProgrammeEntretien.Click

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
         "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows(0).Cells.Item("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsProgrammeEntretien()

        ' Confirmation is asked only when at least one row is selected; with none, the loop below
        ' does not run and only the grid refresh happens.
        If NB_SelectedRowsEnCoursProgrammeEntretien > 0 Then
            'Demander confirmation avant de supprimer les enregistrements
            Dim iRes = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, _
             "Vehicle Fleet Manager").ToString()
            ' The dialog result is compared as text against the enum names; "No" or "Cancel" stops
            ' before anything is deleted.
            Select Case iRes
                Case MsgBoxResult.No.ToString : Exit Sub
                Case MsgBoxResult.Cancel.ToString : Exit Sub
            End Select
        End If

        Dim i As Integer
        ' Column 1 of sTablSelectedRowsProgrammeEntretien holds svNoSeq. For each selected entry,
        ' the service row is deleted, along with the current vehicle's 'ENTRET' alerts whose
        ' ALPROVNOSEQ points to that entry. For example, two selected rows give four DELETE
        ' statements.
        For i = 0 To NB_SelectedRowsEnCoursProgrammeEntretien - 1
            ExecuteQuery("DELETE FROM ServicesVehicules WHERE svNoSeq = " & _
                sTablSelectedRowsProgrammeEntretien(1, i))
            ExecuteQuery("DELETE FROM Alertes WHERE alNoVehicule = " & NoSeqEnCours.ToString & _
                " AND alTypeAlerte = 'ENTRET' AND ALPROVNOSEQ = " & _
                sTablSelectedRowsProgrammeEntretien(1, i))
        Next i
        ' After the deletes, the grid is reloaded for the same vehicle and the selected entry
        ' number is recalculated, since the previous selection may no longer exist.
        RefreshDatagridProgrammeEntretien(NoSeqEnCours, False, False, True, False, 0, 0)
        RefreshNoSeqProgrammeEntretien()

    End Sub

#Region "iTrack"

    ''' <summary>
    ''' Each tick adds one to the counter and returns until it reaches 500. On that tick the counter
    ''' resets and both updates run: location transactions first, then odometer readings.
    ''' </summary>
    Private Sub Tim_AjoutLocations_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_AjoutLocations.Tick
        MinutesTimerTransactionsLocation = MinutesTimerTransactionsLocation + 1

        If MinutesTimerTransactionsLocation < 500 Then
            Exit Sub
        End If

        MinutesTimerTransactionsLocation = 0

        UpdateTransactionsLocation()

        UpdateOdometre()
    End Sub

    ''' <summary>
    ''' Runs at most once per stored date. When rcDateDerniereMAJOdometre in ReglesCompil is before
    ''' today, it reads each active vehicle flagged for automatic updates. For each one, it inserts
    ''' daily 'AUTO' readings from the day after the latest reading up to the end bound, raising the
    ''' odometer by the vehicle's veUpdateOdoAutomaticVal each day.
    ''' </summary>
    Public Sub UpdateOdometre()

        Dim i, j As Integer
        Dim maDateLast, maDateTest, myDateFin, myDateFinLast As Date
        Dim myDates() As Date
        Dim bReaderOdometre As OleDbDataReader = Nothing
        Dim bReaderLocations As OleDbDataReader = Nothing
        Dim mLastOdometer, mLastOdometerAUTO As Integer

        ' Nothing is done while bPremiereOuvertureCreationVariable is set.
        If bPremiereOuvertureCreationVariable = True Then Exit Sub

        myDateFin = CDate(RetUneValeurDBase("rcDateDerniereMAJOdometre", "ReglesCompil", _
         "", "DATE", False))

        If myDateFin < Date.Today Then

            Try
                ' The vehicle list is read through the dedicated mConnResTransacLoc connection; if
                ' opening it fails, the method leaves without inserting anything.
                LectureFBReader5(bReaderOdometre, "SELECT veNoSeq, " & _
                 "veUpdateOdoAutomatic,veUpdateOdoAutomaticVal,veUpdateOdoAutomaticDateON FROM " & _
                 "Vehicules WHERE veInactif = 0 AND veUpdateOdoAutomatic = 1", mConnResTransacLoc)
            Catch ex As Exception
                If Err.Number <> 0 Then Exit Sub
            End Try

            With bReaderOdometre
              Try
                While .Read

                    ' j is the step in days between generated readings, fixed at 1.
                    j = 1

                    ' The end bound is tomorrow at the current time of day, so today's date is
                    ' always inside the range.
                    myDateFinLast = Date.Now.AddDays(1)

                    ' The starting value is the larger of the last reading from
                    ' LastOdometerReading and the last AUTO reading, so generated values never go
                    ' below either one.
                    mLastOdometer = LastOdometerReading(CInt(.Item("veNoSeq")), 1)

                    mLastOdometerAUTO = LastOdometerReadingAUTO(CInt(.Item("veNoSeq")))
                    If mLastOdometerAUTO > mLastOdometer Then mLastOdometer = mLastOdometerAUTO

                    ' The start date is the later of the vehicle's automatic-update activation
                    ' date and its last AUTO reading date, moved one day forward. This keeps a day
                    ' that already has an AUTO reading from getting a second one.
                    maDateLast = LastDateOdometerReadingAUTO(CInt(.Item("veNoSeq")))

                    maDateTest = CDate(.Item("veUpdateOdoAutomaticDateON"))

                    If maDateLast > maDateTest Then maDateTest = maDateLast

                    maDateTest = maDateTest.AddDays(1)

                    ' With j = 1, i is the DateDiff day count plus one. For example, a start date
                    ' two days ago gives a DateDiff of 3 to tomorrow, so i = 4 and readings are
                    ' dated two days ago, yesterday, today and tomorrow. A start date after the
                    ' end bound makes i less than 1, and that vehicle is skipped.
                    i = roundDown(CDbl(DateDiff(DateInterval.Day, maDateTest, myDateFinLast)) / j) + 1

                    If i >= 1 Then

                        ReDim myDates(i - 1)

                        For k As Integer = 0 To i - 1
                            myDates(k) = maDateTest.AddDays(k * j)
                        Next

                        For k As Integer = 0 To i - 1
                            ' Each insert uses the running total plus the daily value, and the
                            ' total then advances by that value. For example, last reading 10000
                            ' and daily value 50 over three dates give 10050, 10100 and 10150.
                            ExecuteQuery("INSERT INTO ReleveOdometre " & _
                             "(roNoVehicule, ROODOMETRE, ROPROV, roDate) VALUES(" & _
                             .Item("veNoSeq").ToString & ", " & _
                             (mLastOdometer + .Item("veUpdateOdoAutomaticVal")) & _
                             ", 'AUTO', " & FormatDateDBase(myDates(k), "d") & ")")
                            mLastOdometer = mLastOdometer + .Item("veUpdateOdoAutomaticVal")
                        Next k
                    End If
                End While
              Finally
                ' The Finally block closes the reader and the dedicated connection even if an
                ' insert throws.
                .Close()
                mConnResTransacLoc.Close()
              End Try
            End With

            ' The stored date is set to today only when bPremiereOuverture is False. Once it is
            ' set, later calls on the same day skip the whole block because the stored date is no
            ' longer before today.
            If bPremiereOuverture = False Then
                ExecuteQuery("UPDATE ReglesCompil SET rcDateDerniereMAJOdometre = " & FormatDateDBase(Date.Today, "d"))
            End If
        End If
    End Sub

#End Region

End Class
