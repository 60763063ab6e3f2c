' Collects Frm_Main's handlers for menus, context menus, toolbar buttons and timers. Most menu
' handlers open a modal dialog. Where the dialog manages grid columns, the handler then refreshes
' the matching grid and its sequence number for the current vehicle NoSeqEnCours. Two timer pairs
' drive the toolbar warnings: a check timer counts unread alerts or open work orders in the
' database and turns a flash timer on or off, and the flash timer alternates the button's back
' color. The file also opens attached files, builds the alert report with a DevExpress report,
' deletes vehicles together with their related rows, and saves a checkbox state to the config file
' on close.
Imports System.Net.WebClient


Imports DevExpress.XtraReports.UI

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region "Autres frais"

    Private Sub cmsAutresFrais_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsAutresFrais.Opening

    End Sub
    ''' <summary>
    ''' ShowDialog is modal, so the grid refresh and RefreshNoSeqAutresFrais run only after the
    ''' column dialog is closed. The same dialog-then-refresh order is used by the Conducteurs,
    ''' Accidents, Fichiers attachés and Pneus handlers below.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

        Frm_GestionColonnesAutresFrais.ShowDialog()
        RefreshDatagridAutresFrais(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqAutresFrais()

    End Sub

#End Region

#Region "Conducteurs"

    ''' <summary>
    ''' The Handles clause wires this method to ToolStripMenuItem8, not to the item its name
    ''' suggests, so renaming or replacing that menu item means updating this clause.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click

        Frm_GestionColonnesVehiculesConduits.ShowDialog()
        RefreshDatagridVehiculesConduits(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqVehiculesConduits()

    End Sub

#End Region

#Region "Accidents"

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click

        Frm_GestionColonnesAccidents.ShowDialog()
        RefreshDatagridAccidents(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqAccidents()

    End Sub

#End Region

#Region "Pannes et réparations"

    ''' <summary>
    ''' One menu item serves two grids. The sender's owning ContextMenuStrip reports in
    ''' SourceControl which grid opened the menu, and only that grid's column dialog and refresh
    ''' run. If the menu was opened from any other control, the click does nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click

        Dim cms As ContextMenuStrip
        Dim mi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' CType throws InvalidCastException if this item is ever placed under an owner that is not
        ' a ContextMenuStrip.
        cms = CType(mi.Owner, ContextMenuStrip)

        If cms.SourceControl Is dgvPannes Then
            Frm_GestionColonnesPannes.ShowDialog()
            RefreshDatagridPannes(NoSeqEnCours, True, False, False, True, 0, 0)
            RefreshNoSeqPannes()
        ElseIf cms.SourceControl Is dgvWorkOrders Then
            Frm_GestionColonnesWorkOrders.ShowDialog()
            RefreshDatagridWorkOrders(NoSeqEnCours, True, False, False, True, 0, 0)
            RefreshNoSeqWorkOrders()
        End If

    End Sub

#End Region

#Region "Fichiers attachés"

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click

        Frm_GestionColonnesFichiersVehicules.ShowDialog()
        RefreshDatagridFichiersVehicules(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqFichiersVehicules()

    End Sub

#End Region

#Region "Pneus"

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click

        Frm_GestionColonnesPneus.ShowDialog()
        RefreshDatagridPneus(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqPneus()

    End Sub

#End Region

#Region "Fichiers attachés"

    ''' <summary>
    ''' Opens the attached file selected in the files grid with the program associated with it. The
    ''' selected sequence number is first copied into the global gNoSeqFichiersVehiculesEnCours. A
    ''' value of 0 or less means no file is selected, and nothing happens. The stored path is read
    ''' from FichiersVehicules.fvChemin.
    ''' </summary>
    Sub OpenFileDoc()
        Dim NomFichierComplet As String
        Dim bAucunFichier As Boolean
        Dim mDataReaderFichierVehicule As OleDb.OleDbDataReader = Nothing

        gNoSeqFichiersVehiculesEnCours = NoSeqEnCoursFichiersVehicules
        If gNoSeqFichiersVehiculesEnCours > 0 Then

            NomFichierComplet = RetUneValeurDBase("fvChemin", "FichiersVehicules", "WHERE fvNoSeq = " & gNoSeqFichiersVehiculesEnCours.ToString, "String", False)

            ' Dir returns an empty string when no matching file is found. A missing file or an
            ' empty stored path therefore shows the error and leaves before ShellExecute is
            ' reached.
            If Dir(NomFichierComplet, FileAttribute.Normal) = "" Or NomFichierComplet = "" Then

                MsgBox(ml_string(2358, "Le fichier que vous tentez d'ouvrir est introuvable! Vérifiez si le chemin est valide."), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, ml_string(2357, "Erreur"))
                Exit Sub

            End If

            ' ShellExecute with the "open" verb hands the file to its registered application. The
            ' two empty strings are the parameters and the working directory.
            Try
                ShellExecute(0 _
                , "open" _
                , NomFichierComplet _
                , "" _
                , "" _
                , 3)
            Catch ex As TypeLoadException 'DllNotFoundException, ou EntryPointNotFoundException sous Mono
                ' Only load-type failures of the native call fall back to OuvrirAvecXdgOpen. Any
                ' other exception from ShellExecute propagates to the caller.
                OuvrirAvecXdgOpen(NomFichierComplet)
            End Try

        End If

    End Sub
    Private Sub btnOpenFileDoc_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFileDoc.Click

        OpenFileDoc()

    End Sub
    ''' <summary>
    ''' Opens its own connection from ConnStr and runs the same fixed INSERT into PleinsEssence
    ''' inside one transaction, committing once at the end. The loop runs from 0 to 1000 inclusive,
    ''' so 1001 identical rows are inserted. Trace records the time of day just before the batch.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Connection As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        Dim Cpt As Integer

        Connection = New OleDb.OleDbConnection(ConnStr)
        Command = New OleDb.OleDbCommand("INSERT INTO PleinsEssence " & _
        "(peCout, peNoVehicule,peDate) " & _
        "VALUES(999.99,20,'2010.01.01')", Connection)

        Trace.WriteLine(TimeOfDay())

        Command.Connection.Open()
        ' The transaction must be set on the command before ExecuteNonQuery, because OleDb refuses
        ' to execute a command on a connection with a pending local transaction unless the command
        ' carries it.
        Command.Transaction = Connection.BeginTransaction()

        For Cpt = 0 To 1000

            Command.ExecuteNonQuery()

        Next Cpt
        Command.Transaction.Commit()

        Command.Connection.Close()
        Connection.Close()

    End Sub
#End Region

#Region "Menu contextuel du DataGrid listeVehicules"

    Private Sub cmsGridListeVehicules_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsGridListeVehicules.Opening

    End Sub

#End Region

#Region "Alertes"

    Private Sub ListeDesRappelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeDesRappelsToolStripMenuItem.Click
        Frm_Alertes.ShowDialog()
    End Sub
    Private Sub OptionsDeSécuritéToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsDeSécuritéToolStripMenuItem.Click

        Frm_OptionsSecurite.ShowDialog()

    End Sub

#End Region

#Region "TimerVerification Alertes/Avertissements"

    Private Sub UsagersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsagersToolStripMenuItem.Click
        Frm_Usagers.ShowDialog()
    End Sub
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click

        Frm_GestionGroupesVE.ShowDialog()

    End Sub

    Sub TimerVerifAvert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVerifAvert.Tick

        VerifAvert()

    End Sub
    ''' <summary>
    ''' Counts unread alerts (alLu = 0) and switches the toolbar flash on or off. It returns at once
    ''' when gConnexionOK is False, leaving the flash as it was. With 4 unread alerts the flash
    ''' timer is enabled. With 0 it is disabled and ToolStripButton8 is set back to the control
    ''' color, because the flash may have stopped while the button was red.
    ''' </summary>
    Sub VerifAvert()

        Dim mDataReader As OleDb.OleDbDataReader = Nothing
        Dim NbreAVerifier As Integer

        If gConnexionOK = False Then
            Exit Sub
        End If

        LectureFBReader(mDataReader, "SELECT COUNT(*) FROM Alertes " & _
        "WHERE (alLu = 0)", mConn5)


        ' COUNT(*) always yields exactly one row, so Read is called once without testing its
        ' result.
        mDataReader.Read()
        NbreAVerifier = CInt(mDataReader.GetValue(0))

        If NbreAVerifier > 0 Then
            TimerAvertFlash.Enabled = True
        Else
            TimerAvertFlash.Enabled = False
            ToolStripButton8.BackColor = SystemColors.Control
        End If

        ' The reader is closed before mConn5, the connection that was passed to LectureFBReader.
        mDataReader.Close()
        mConn5.Close()


    End Sub
    ''' <summary>
    ''' Each tick toggles the button between Tomato and the system control color, which produces the
    ''' flashing.
    ''' </summary>
    Private Sub TimerAvertFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAvertFlash.Tick
        If ToolStripButton8.BackColor <> Color.Tomato Then
            ToolStripButton8.BackColor = Color.Tomato
        Else
            ToolStripButton8.BackColor = SystemColors.Control
        End If
    End Sub

    Sub TimerVerifWO_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVerifWO.Tick

        VerifWO()

    End Sub
    ''' <summary>
    ''' Counts work orders of active vehicles (veInactif = 0) by state. The tooltip reports woEtat 1
    ''' as pending and woEtat 2 as in progress. Late orders are those in either state whose
    ''' woDateDue is earlier than today's date, as formatted by FormatDateDBase. All three counts
    ''' are shown together, one per line, in the tooltip of tsbWorkOrders. The method returns
    ''' without touching anything when gConnexionOK is False.
    ''' </summary>
    Sub VerifWO()

        Dim mDataReader As OleDb.OleDbDataReader = Nothing
        Dim NbrWOAFaire As Integer
        Dim NbrWOEncours As Integer
        Dim NbrWOEnRetard As Integer
        Dim Resultat_JulianDateNow As Double

        If gConnexionOK = False Then
            Exit Sub
        End If

        NbrWOAFaire = CInt(RetUneValeurDBase("COUNT(*)", _
        "WorkOrders JOIN Vehicules ON woNoVehicule = veNoSeq", _
        "WHERE veInactif = 0 AND (woEtat = 1)", "INT", False))

        NbrWOEncours = CInt(RetUneValeurDBase("COUNT(*)", _
        "WorkOrders JOIN Vehicules ON woNoVehicule = veNoSeq", _
        "WHERE veInactif = 0 AND (woEtat = 2)", "INT", False))

        NbrWOEnRetard = CInt(RetUneValeurDBase("COUNT(*)", _
      "WorkOrders JOIN Vehicules ON woNoVehicule = veNoSeq", _
      "WHERE veInactif = 0 AND (woEtat = 1 OR woEtat = 2) AND woDateDue < " & FormatDateDBase(Date.Now, "d"), "INT", False))

        Dim sToolTipText As String


        sToolTipText = NbrWOAFaire.ToString & ml_string(2981, " ordres de travail en attente")
        Dim sToolTipText2 As String = NbrWOEncours.ToString & ml_string(2982, " ordres de travail en cours")
        Dim sToolTipText3 As String = NbrWOEnRetard.ToString & ml_string(2983, " ordres de travail en retard")

        tsbWorkOrders.ToolTipText = sToolTipText & Environment.NewLine & sToolTipText2 & Environment.NewLine & sToolTipText3

        ' Late work orders take precedence over pending ones. With 2 late and 5 pending, the flash
        ' is red. With 0 late and 5 pending, it is yellow. In-progress orders alone, say 0 late, 0
        ' pending and 3 in progress, stop the flash and reset the button color.
        If NbrWOEnRetard > 0 Then
            ' TimerWOFlash_Tick reads sCouleurFlashWO to pick the color, so these strings must
            ' match the ones tested there exactly.
            sCouleurFlashWO = "rouge"
            TimerWOFlash.Enabled = True

        ElseIf NbrWOAFaire > 0 Then

            sCouleurFlashWO = "jaune"
            TimerWOFlash.Enabled = True

        Else
            TimerWOFlash.Enabled = False
            tsbWorkOrders.BackColor = SystemColors.Control
        End If

    End Sub
    ''' <summary>
    ''' Alternates between the flash color and the control color. When the button shows neither
    ''' Tomato nor Yellow, it is painted with the color named by sCouleurFlashWO; otherwise it is
    ''' reset. If the color switches from yellow to red while yellow is showing, the next tick
    ''' clears it and the one after shows Tomato. A value other than "rouge" or "jaune" leaves the
    ''' button unpainted.
    ''' </summary>
    Private Sub TimerWOFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWOFlash.Tick

        If tsbWorkOrders.BackColor <> Color.Tomato And tsbWorkOrders.BackColor <> Color.Yellow Then
            If sCouleurFlashWO = "rouge" Then
                tsbWorkOrders.BackColor = Color.Tomato
            ElseIf sCouleurFlashWO = "jaune" Then
                tsbWorkOrders.BackColor = Color.Yellow
            End If
        Else
            tsbWorkOrders.BackColor = SystemColors.Control
        End If

    End Sub

#End Region

#Region "Historiques des entretiens, réparations, plein de gaz, etc."

    Private Sub NiveauxAccesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NiveauxAccesToolStripMenuItem.Click

        Frm_NiveauxAcces.ShowDialog()

    End Sub
    Private Sub HistoriqueGlobalDesEntretiensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoriqueGlobalDesEntretiensToolStripMenuItem.Click
        Frm_ProgrammeEntretienListeGlobale.ShowDialog()
    End Sub
    Private Sub RéparationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RéparationsToolStripMenuItem.Click
        Frm_EntretiensEffectuesListeGlobale.ShowDialog()
    End Sub
    Private Sub PleinsDessenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PleinsDessenceToolStripMenuItem.Click
        Frm_PleinsEssenceListeGlobale.ShowDialog()
    End Sub
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Frm_PneusListeGlobale.ShowDialog()
    End Sub
    Private Sub AutresFraisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutresFraisToolStripMenuItem.Click
        Frm_AutresFraisListeGlobale.ShowDialog()
    End Sub

#End Region

#Region "Menu contextuel des DataGrid"

    ''' <summary>
    ''' Each grid's MouseDown passes the event and the grid itself to dgvRightClickSel, so all these
    ''' grids share one mouse-down routine.
    ''' </summary>
    Private Sub dgvPneus_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvPneus.MouseDown
        dgvRightClickSel(sender, e, dgvPneus)
    End Sub
    Private Sub dgvPneus_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPneus.CellContentClick

    End Sub
    Private Sub dgvPannes_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvPannes.MouseDown
        dgvRightClickSel(sender, e, dgvPannes)
    End Sub
    Private Sub dgvPannes_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPannes.CellContentClick

    End Sub

    Private Sub dgvDetailPannes_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvDetailPannes.MouseDown
        dgvRightClickSel(sender, e, dgvDetailPannes)
    End Sub
    Private Sub dgvDetailPannes_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailPannes.CellContentClick

    End Sub

    Private Sub dgvReleveOdometre_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReleveOdometre.CellContentClick

    End Sub
    Private Sub dgvReleveOdometre_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvReleveOdometre.DoubleClick


    End Sub

    Private Sub dgvVehiculesConduits_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVehiculesConduits.CellContentClick

    End Sub
    Private Sub dgvVehiculesConduits_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvVehiculesConduits.MouseDown
        dgvRightClickSel(sender, e, dgvVehiculesConduits)
    End Sub

    Private Sub dgvFichiersVehicules_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFichiersVehicules.CellContentClick

    End Sub
    Private Sub dgvFichiersVehicules_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvFichiersVehicules.MouseDown
        dgvRightClickSel(sender, e, dgvFichiersVehicules)
    End Sub

#End Region

    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnModifierEtatAlerte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierEtatAlerte.Click

        ModifierEtatAlerte()

    End Sub

#Region "Outil d'importation Excel"

    Private Sub ImportationDeDonnéesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportationDeDonnéesToolStripMenuItem.Click

        Frm_ImportExcel.sTypeImportation = "PE"
        Frm_ImportExcel.ShowDialog()

    End Sub
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportExcel.Click

        ' AndAlso ensures SelectedRows(0) is read only when a row is selected. With no selection
        ' the inactive check is skipped and the import dialog opens anyway. A vehicle whose
        ' veInactif cell equals 1 stops the import with a warning.
        If DataGridView1.SelectedRows.Count > 0 AndAlso DataGridView1.SelectedRows(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' sTypeImportation is set on the Frm_ImportExcel default instance before ShowDialog, so
        ' the dialog already has the import type when it opens. The menu handler above sets the
        ' same "PE" value.
        Frm_ImportExcel.sTypeImportation = "PE"
        Frm_ImportExcel.ShowDialog()

    End Sub

#End Region

    Private Sub ChkBoxInactif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxInactif.CheckedChanged

        ' RefreshGrid runs only once bFormLoadFini is set, so checkbox changes made before the
        ' form finishes loading do not trigger a grid reload.
        If bFormLoadFini Then
            RefreshGrid(True, False, False, False, 0, 0)
        End If

    End Sub

#Region "Codes à exécuter lors de la fermeture..."

    ''' <summary>
    ''' Runs when the main form closes, including through btnQuitter. It records whether inactive
    ''' vehicles were shown.
    ''' </summary>
    Private Sub Frm_Main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        'Sauvegarder l'état de la case à cocher de l'affichage des véhicules inactifs
        If ChkBoxInactif.Checked Then
            g444CaseACocherVehiculeInactifFrm_Main = 1
        Else
            g444CaseACocherVehiculeInactifFrm_Main = 0
        End If

        gTablFichier(444) = g444CaseACocherVehiculeInactifFrm_Main.ToString   'Dernière position de la case à cocher.
        ' The whole gTablFichier array is passed to WriteFile, with slot 444 updated just before.
        ' The file is written to the VehicleFleetManager folder under
        ' sCheminApplicationDataFolder.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\" & "config" & ".cfg", gTablFichier)

    End Sub

#End Region

#Region "Rapports"

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

        Frm_Rapports.ShowDialog()

    End Sub

#End Region

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click

        LanceImpression(True, False)

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        LanceImpression(False, False)

    End Sub

    ''' <summary>
    ''' Builds the xrAlertes DevExpress report for the alerts of the current vehicle NoSeqEnCours.
    ''' It then previews the report when bShowOnly is True or opens the print dialog when it is
    ''' False. When bAffPreviewFeuilleSeulement is True, the report is fully bound but neither shown
    ''' nor printed. Nothing happens when dgvAlertes has no rows.
    ''' </summary>
    Sub LanceImpression(ByVal bShowOnly As Boolean, Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)


        Dim myDataReader As OleDb.OleDbDataReader = Nothing
        Dim sNomCompil As String = ""
        Dim sProjetCibleEnTitre As String = ""
        Dim gf As New GroupField
        Dim myDataSet As New DataTable
        Dim xralert As New xrAlertes

        If dgvAlertes.Rows.Count <= 0 Then
            Exit Sub
        End If

        ' The wait cursor covers the database reads below and is restored before any preview or
        ' print dialog appears. The early exit above returns before the cursor is changed.
        Me.Cursor = Cursors.WaitCursor


        'LANCEMENT DU RAPPORT
        'Nom de la compil pour affichage dans le footer et la ligne 1 de l'en-tête

        sProjetCibleEnTitre = RetUneValeurDBase("rcCIEName", "ReglesCompil", "", "String", False)
        'Groupement par véhicule
        xralert.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Vehicule")})
        ' The group header starts a new group, labelled by lblGroupe, whenever the Vehicule value
        ' changes. Because the query below is limited to one vehicle, the report holds a single
        ' group.
        gf.FieldName = "Vehicule"
        xralert.GroupHeader1.GroupFields.Add(gf)
        xralert.lblConducteur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Conducteur")})

        xralert.lblCreeeLe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "alDateCree")})
        ' {0:d} shows alDateCree as a short date in the current culture; lblDateDu below uses the
        ' same format.
        xralert.lblCreeeLe.DataBindings(0).FormatString = "{0:d}"

        xralert.lblDateDu.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "alDateRef")})
        xralert.lblDateDu.DataBindings(0).FormatString = "{0:d}"

        xralert.lblEtat.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Etat")})

        xralert.lblTypeAlerte.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TypeAlerte")})

        ' The same company name, read from ReglesCompil.rcCIEName with an empty WHERE clause, is
        ' used as both the report header and footer.
        xralert.lblHeader.Text = sProjetCibleEnTitre
        xralert.lblFooter.Text = sProjetCibleEnTitre


        ' The SQL is assembled from several ml_string pieces, so every translated piece must
        ' remain valid SQL. Each must also keep the aliases Vehicule, TypeAlerte, alDateRef and
        ' Etat that the label bindings above rely on. The CASE turns alert codes into readable
        ' text. For ENTRET, the date column becomes the next due date, ' ou ', the due odometer
        ' reading and the unit from RetStrTypeOdometre. Rows are limited to NoSeqEnCours and
        ' sorted newest first.
        FillDataGrid(myDataSet, ml_string(2359, "SELECT alDateCree, " _
        & "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, " _
        & "(CASE alTypeAlerte WHEN 'ASSURA' THEN 'Assurance expirée' WHEN 'PLAQUE' THEN 'Immatriculation/plaque expirée'") _
        & ml_string(2235, " WHEN 'PERMVE' THEN 'Permis du véhicule expiré' WHEN 'INSPEC' THEN 'Visite technique expirée' WHEN 'ENTRET' THEN 'Entretien en retard : ' || SVDESCRSERVICE ") _
        & ml_string(2360, "WHEN 'RELODO' THEN 'Relevé d''odomètre incohérent' END) AS TypeAlerte, ") _
        & ml_string(2440, " (CASE alTypeAlerte WHEN 'ENTRET' THEN (svNextDueDate || ' ou ' || svNextDueOdo || ' ' || ' ") & RetStrTypeOdometre(NoSeqEnCours) _
        & "') ELSE alDateRef END) AS alDateRef, " _
        & ml_string(2361, "(CASE alLu WHEN 1 THEN 'Reconnue' WHEN 0 THEN 'Non reconnue' END) AS Etat, " _
        & "alNoSeq, alProvNoSeq, alNbreJourRappel, alTypeAlerte, alLu, svEtatEntretien " _
        & "FROM Alertes LEFT JOIN Vehicules ON veNoSeq = alNoVehicule LEFT JOIN ServicesVehicules ON svNoSeq = alProvNoSeq  ") _
        & " WHERE alNoVehicule = " & NoSeqEnCours.ToString & " ORDER BY alDateCree DESC")

        ' The DataTable filled above becomes the report's data source, which makes every binding
        ' set earlier resolve against its columns.
        xralert.DataSource = myDataSet

        Me.Cursor = Cursors.Default

        ' Returning here leaves the report bound but unshown. Since xralert is local, nothing
        ' outside this method can display it afterward.
        If bAffPreviewFeuilleSeulement Then
            Exit Sub
        End If

        ' PrintDialog lets the user pick a printer before printing, while ShowPreview opens the
        ' report in a preview window instead.
        If Not bShowOnly Then
            xralert.PrintDialog()
        Else
            xralert.ShowPreview()
        End If

    End Sub

    Private Sub VérifierLesMisesÀJourToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VérifierLesMisesÀJourToolStripMenuItem.Click
        ' Process.Start launches the update client from the sCheminApp folder and returns without
        ' waiting for it to finish.
        Try

            ' Any failure to start the update client is caught and its message is shown.
            System.Diagnostics.Process.Start(sCheminApp & "\vfm_updateclient.exe")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, ml_string(2357, "Erreur"))

        End Try

    End Sub

    Private Sub ÀProposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÀProposToolStripMenuItem.Click

        Frm_About.ShowDialog()

    End Sub

#Region "Menu contextuel de la liste des véhicules"

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' The three alert-state items are enabled or disabled on every opening according to
        ' NoSeqEnCoursAlertes. A value of 0 greys them out, so they cannot run with no current
        ' alert.
        If NoSeqEnCoursAlertes = 0 Then

            ModifierLétatDeLalerteToolStripMenuItem.Enabled = False
            MarquéCommeÉtantVérifiéToolStripMenuItem.Enabled = False
            MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem.Enabled = False

        Else

            ModifierLétatDeLalerteToolStripMenuItem.Enabled = True
            MarquéCommeÉtantVérifiéToolStripMenuItem.Enabled = True
            MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem.Enabled = True

        End If

    End Sub

#Region "Créer un véhicule"

    Private Sub CréerUnVéhiculeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CréerUnVéhiculeToolStripMenuItem.Click
        TutorialCreateVehicle()
    End Sub

#End Region

#Region "Créer et appliquer une liste d'entretiens à un véhicule"

    Private Sub CréerEtAppliquerUneListeDentretiensÀUnVéhiculeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CréerEtAppliquerUneListeDentretiensÀUnVéhiculeToolStripMenuItem.Click
        TutorialCreateServiceTemplate()
    End Sub

#End Region

#Region "Créer un entretien-maître"

    Private Sub CréerUnEntretienmaîtreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CréerUnEntretienmaîtreToolStripMenuItem.Click
        TutorialCreateMasterService()
    End Sub
    Private Sub ExporterLesRapportsVersMSExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExporterLesRapportsVersMSExcelToolStripMenuItem.Click
        TutorialExportToExcel()
    End Sub

#End Region

#Region "Créer un groupe de véhicules"

    Private Sub CréerUnGroupeDeVéhiculesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CréerUnGroupeDeVéhiculesToolStripMenuItem.Click
        TutorialCreateVehicleGroup()
    End Sub

#End Region


    Private Sub cmsPneus_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsPneus.Opening

    End Sub

    Private Sub LblAff_Feuille7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblAff_Feuille7.Click

    End Sub
#End Region

    Private Sub ImportationPersonnaliséeDeFichiersExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportationPersonnaliséeDeFichiersExcelToolStripMenuItem.Click
        Frm_ImportExcelCustom.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Frm_Clients.ShowDialog()
    End Sub

    Private Sub RevenusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RevenusToolStripMenuItem.Click
        Frm_RevenusListeGlobale.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts nbackup.exe from the application folder against GESTIONFLOTTEFK.FDB in sCheminData,
    ''' passing the user SYSDBA and the value of gMotPDBase on its command line. Chr(34) wraps the
    ''' executable and database paths in quotes so that paths containing spaces stay single
    ''' arguments. Shell is called with Wait set to False, so the method returns immediately without
    ''' the tool's exit status.
    ''' </summary>
    Private Sub Button4_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sParam As String
        sParam = " -U SYSDBA -P " + (gMotPDBase) + " -F " + Chr(34) + (sCheminData) + "\GESTIONFLOTTEFK.FDB" + Chr(34)
        Shell(Chr(34) + sCheminApp + "\nbackup.exe" + Chr(34) + " " + sParam, AppWinStyle.MinimizedFocus, False, -1)
    End Sub


    Private Sub btnAjouter_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
        AjouterEnreg()
    End Sub

    Private Sub btnModifier_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifier.Click
        ModifierEnreg()
    End Sub

    ''' <summary>
    ''' Deletes every selected vehicle together with its rows in the related tables, after the user
    ''' confirms. When gPasSuppressionEtEditionPourCeNA is set for the user's access level, a
    ''' message is shown and nothing is deleted.
    ''' </summary>
    Private Sub btnSupprimer_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click

        Dim VeSelected As String
        Dim NB_SelectedRows As Integer
        Dim i As Integer

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        NB_SelectedRows = DataGridView1.RowCount
        ' RemplirTabl_sTablSelectedRows is called before NB_SelectedRowsEnCours and
        ' sTablSelectedRows are read below. Entry (1, i) of sTablSelectedRows is the vehicle key
        ' that each DELETE concatenates into its WHERE clause.
        RemplirTabl_sTablSelectedRows()

        If NB_SelectedRowsEnCours > 0 Then
            ' MsgBoxStyle.OkOnly is 0, so the box shows only Yes and No. The answer is compared as
            ' text with vbNo and vbCancel, and any other answer goes on to the deletes. When no
            ' row is selected the question is skipped, and the loop below runs zero times.
            VeSelected = MsgBox(ml_string(2464, "ATTENTION! Vous êtes sur le point de supprimer un véhicule. Si vous supprimez un véhicule, tout les enregistrements liés " _
            & "(entretiens, pleins d'Essence, etc.) seront supprimés du même coup. " & _
            " Êtes-vous certain de vouloir supprimer le(s) véhicule(s) sélectionné(s)? " & _
            " "), MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()

            Select Case VeSelected

                Case vbNo.ToString()
                    Exit Sub
                Case vbCancel.ToString()
                    Exit Sub
            End Select
        End If

        ' For each selected vehicle, the rows of the related tables are removed first. The row in
        ' the table named by sTableSeule, matched on sChampsRef, is deleted last.
        For i = 0 To NB_SelectedRowsEnCours - 1

            'Dans les alertes
            ExecuteQuery("DELETE FROM Alertes WHERE alNoVehicule = " & sTablSelectedRows(1, i) & "")

            'Dans autres frais
            ExecuteQuery("DELETE FROM AutresFrais WHERE afNoVehicule = " & sTablSelectedRows(1, i))

            'Dans les entretiens
            ExecuteQuery("DELETE FROM Entretiens WHERE entNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Dans les pleins gaz
            ExecuteQuery("DELETE FROM PleinsEssence WHERE peNoVehicule = " & _
            sTablSelectedRows(1, i))
            'Dans les accidents
            ExecuteQuery("DELETE FROM Accidents WHERE acNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Dans les work orders
            ExecuteQuery("DELETE FROM WorkOrders WHERE woNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Dans le détail des pièces de véhicules
            ExecuteQuery("DELETE FROM DetailPiecesVE WHERE dpvNoVE = " & _
            sTablSelectedRows(1, i))

            'Dans les fichiers liés à ce véhicule
            ExecuteQuery("DELETE FROM FichiersVehicules WHERE fvNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Dans les locations
            ExecuteQuery("DELETE FROM Locations WHERE loNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Dans les Pannes
            ExecuteQuery("DELETE FROM Pannes WHERE panNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Achats de Pneus
            ExecuteQuery("DELETE FROM PneusAchat WHERE paNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Relevés d'odomètre
            ExecuteQuery("DELETE FROM ReleveOdometre WHERE roNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Revenus
            ExecuteQuery("DELETE FROM Revenus WHERE rvNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Dans les SERVICES VEHICULES
            ExecuteQuery("DELETE FROM ServicesVehicules WHERE svNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Dans les  Conducteurs/véhicules
            ExecuteQuery("DELETE FROM VehiculesConduits WHERE vcNoVehicule = " & _
            sTablSelectedRows(1, i))

            'Supprime dans la table attachée
            ExecuteQuery("DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & _
            sTablSelectedRows(1, i))

        Next i

        ' RowCount is read after the deletions but before the grid is refreshed, so it still
        ' includes the deleted rows.
        If DataGridView1.RowCount > 1 Then
            'SELECT DERNIER DE LA GRILLE DES VEHICULES
            'SI L'ENREGISTREMENT SUPPRIMÉ EST LE DERNIER,ALORS GridRowSelected SELECTIONNE LE NOUVEAU DERNIER
            RefreshGrid(True, False, False, False, DataGridView1.SelectedRows(0).Index, 0)
        Else
            RefreshGrid(True, False, False, False, 0, 0)
        End If

    End Sub

    Private Sub btnQuitter_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click

        ' Close raises FormClosed first, so Frm_Main_FormClosed saves the config before End stops
        ' the whole application, including any other open forms.
        Close()
        End

    End Sub

    ''' <summary>
    ''' One handler serves all three search combo boxes. Each selection change calls RefreshGrid
    ''' starting from row 0, but only once bFormLoadFini is set.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Rech1.SelectedIndexChanged, ComboBox_Rech2.SelectedIndexChanged, ComboBox_Rech3.SelectedIndexChanged
        If bFormLoadFini Then
            RefreshGrid(True, False, False, False, 0, 0)
        End If

    End Sub

End Class
