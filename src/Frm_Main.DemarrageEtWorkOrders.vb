Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region " Onglets Work Orders "

    ''' <summary>
    ''' Opens Frm_Entretiens modally, so the main window waits here until that window is closed.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Frm_Entretiens.ShowDialog()

    End Sub


    ''' <summary>
    ''' Makes overdue work orders blink. On each tick, and only while the work-order tab is the
    ''' selected tab, every row is checked against the database. A row whose order matches the
    ''' overdue query switches between Tomato and its state color on every tick. Rows that do not
    ''' match are left alone, so they keep the color that UpdDGVEtatWO gave them.
    ''' </summary>
    Private Sub TimerWOGridFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWOGridFlash.Tick

        If TabControl1.SelectedTab.Name = "tpWorkOrders" Then
            If dgvWorkOrders.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To dgvWorkOrders.Rows.Count - 1
                    ' Runs one COUNT query per row on every tick. A row counts only if its vehicle
                    ' is active, its woEtat is 1 or 2, and its woDateDue is earlier than today.
                    ' For example, an order in state 2 that was due yesterday counts 1 and blinks.
                    ' The same order due tomorrow counts 0 and stays light steel blue.
                    Dim iNbDueWO As Integer = RetUneValeurDBase("COUNT(*)", "WorkOrders JOIN Vehicules ON woNoVehicule = veNoSeq", "WHERE veInactif = 0 AND (woEtat = 1 OR woEtat = 2) AND woNoSeq = " & CInt(dgvWorkOrders.Rows(i).Cells("NoSeq").Value) & " AND woDateDue < " & FormatDateDBase(Date.Now, "d"), "INT", False)
                    If iNbDueWO = 1 Then
                        ' This is the toggle. A Tomato row goes back to its state color, and any
                        ' other color becomes Tomato. A state-1 overdue row therefore shows
                        ' Tomato, then Yellow, then Tomato again on successive ticks.
                        If dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.Tomato Then
                            If CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 1 Then
                                dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.Yellow
                            ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 2 Then
                                dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.LightSteelBlue
                            ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 3 Then
                                dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.LawnGreen
                            End If
                        Else
                            dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.Tomato
                        End If
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Paints each work-order row from its woEtat value: 1 gives Yellow, 2 gives LightSteelBlue and
    ''' 3 gives LawnGreen. A row with any other value keeps its current color. The blink timer uses
    ''' these same colors as its off phase.
    ''' </summary>
    Public Sub UpdDGVEtatWO()

        If dgvWorkOrders.Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To dgvWorkOrders.Rows.Count - 1
                If CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 1 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.Yellow
                ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 2 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.LightSteelBlue
                ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 3 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.LawnGreen
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Turns each selected work order into a completed maintenance record. For each order it copies
    ''' the row into Entretiens, reads back the new record's number, date and odometer, and then
    ''' deletes the work order. It then moves the order's detail lines to the new record and updates
    ''' the odometer readings. The grids and alerts for the current vehicle are refreshed
    ''' afterwards.
    ''' </summary>
    Private Sub btnConvertEntretienEffectue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvertEntretienEffectue.Click

        ' The conversion deletes the work order, so users whose access level forbids deletion and
        ' editing are stopped before anything else runs.
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        ' Reads the inactive flag from the row selected in DataGridView1, not from the work-order
        ' grid. A value of 1 cancels the whole action.
        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!"))
            Exit Sub
        End If

        ' Fills NB_SelectedRowsEnCoursWorkOrders and sTablSelectedRowsWorkOrders from the current
        ' selection. The loop below takes column 1 of that array as the work-order number.
        RemplirTabl_sTablSelectedRowsWorkOrders()

        Dim nIndex As Integer
        Dim nNoSeqEntretienCree As Integer
        Dim dDateEntretien As Date
        Dim lOdometreNouvEntretien As Integer

        ' The question is asked only when at least one row is selected. With no selection the loop
        ' runs zero times, but the refresh calls at the end still run.
        If NB_SelectedRowsEnCoursWorkOrders > 0 Then

            ' The answer is compared as text with the enum names. A Yes/No box returns only Yes or
            ' No, so Yes is the only answer that continues.
            Select Case MsgBox(ml_string(2984, "Êtes-vous certain de vouloir convertir l'ordre de travail en cours en entretien? Si vous répondez oui l'ordre de travail sera supprimé et un entretien sera créé."), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString

                Case MsgBoxResult.No.ToString
                    Exit Sub

                Case MsgBoxResult.Cancel.ToString
                    Exit Sub

            End Select

        End If

        For nIndex = 0 To NB_SelectedRowsEnCoursWorkOrders - 1

            ' The INSERT…SELECT maps the fields one to one. woNoReference goes to entNoFacture,
            ' woDateDemande goes to entDate, and the supplier, vehicle, technician, description,
            ' note and odometer fields keep their meaning.
            ExecuteQuery("INSERT INTO Entretiens (entNoFournisseur, entNoVehicule, entNoTechnicien, entNoFacture, entDate, entDescription, entNote, entOdometre) SELECT woNoFournisseur, woNoVehicule, woNoTechnicien, woNoReference, woDateDemande, woDescription, woNote, woOdometre FROM WorkOrders WHERE woNoSeq = " & sTablSelectedRowsWorkOrders(1, nIndex))

            ' The created record is found as the highest entNoSeq. Its date and odometer are then
            ' read back, because the new odometer reading below needs them.
            nNoSeqEntretienCree = RetUneValeurDBase("MAX(entNoSeq)", "Entretiens", "", "INT", False)
            dDateEntretien = RetUneValeurDBase("entDate", "Entretiens", "WHERE entNoSeq = " & nNoSeqEntretienCree.ToString, "DATE", False)
            lOdometreNouvEntretien = RetUneValeurDBase("entOdometre", "Entretiens", "WHERE entNoSeq = " & nNoSeqEntretienCree.ToString, "INT", False)

            ' The work order is deleted only after its data have been copied into Entretiens and
            ' the new record number has been read.
            ExecuteQuery("DELETE FROM WorkOrders WHERE woNoSeq = " & sTablSelectedRowsWorkOrders(1, nIndex))

            ' Detail lines that belong to a work order carry deLieAUnWorkOrder = 1, and their
            ' deNoEntretien holds the work-order number. For example, when order 42 becomes
            ' maintenance record 310, the details with flag 1 and number 42 get deNoEntretien =
            ' 310 and flag 0.
            ExecuteQuery("UPDATE DetailEntretiens SET deLieAUnWorkOrder = 0, deNoEntretien = " & nNoSeqEntretienCree.ToString & " WHERE deLieAUnWorkOrder = 1 AND deNoEntretien = " & sTablSelectedRowsWorkOrders(1, nIndex))

            ' Makes two calls in a fixed order. The first passes mode 3 with type "WO" and the old
            ' work-order number, without a date or odometer. The second passes gAjout with type
            ' "RE", the new record number, and the date and odometer that were read back.
            UpdateAjoutReleveOdo(3, "WO", sTablSelectedRowsWorkOrders(1, nIndex), Nothing, Nothing, NoSeqEnCours)
            UpdateAjoutReleveOdo(gAjout, "RE", nNoSeqEntretienCree, dDateEntretien, lOdometreNouvEntretien, NoSeqEnCours)

        Next

        ' The grids and their sequence numbers are refreshed once, after the whole loop, for the
        ' vehicle shown in NoSeqEnCours.
        RefreshDatagridWorkOrders(NoSeqEnCours, False, False, True, False, 0, 0)
        RefreshNoSeqWorkOrders()
        RefreshNoSeqDetailWorkOrders()

        ' Alerts for the current vehicle are recalculated, because a work order has become a
        ' completed maintenance record.
        UpdateAlertes(NoSeqEnCours, 0, True, True, False)

    End Sub


    Private Sub dgvWorkOrders_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkOrders.CellContentClick

    End Sub

#End Region

    ''' <summary>
    ''' The startup order matters. The workstation configuration must come first, since cases 2 and
    ''' 3 give the connection settings. The connection must exist before ReglesCompil is read. The
    ''' rules must be loaded before login, since bSecuriteActive decides whether a login is asked.
    ''' The timers start only after the daily updates have run.
    ''' </summary>
    Private Sub Frm_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Version et système en cours, repris dans le rapport de défaillance (My\MyApplication.vb)
        sVersionEnCours = Application.ProductVersion
        sOSEnCours = Environment.OSVersion.VersionString

        'Édition : version d'essai. Aucune activation que le programme puisse vérifier n'existe.
        Version_Pro_Home = "D"

        'Configuration du poste : config.cfg dans le dossier des données d'application de l'usager.
        'Chaque g… numéroté reprend la case de gTablFichier de son numéro; une case vide prend sa valeur par défaut.
        sCheminApplicationDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ' CreateDirectory does nothing when the folder already exists. On a first run it creates
        ' the folder where config.cfg is read and kept.
        System.IO.Directory.CreateDirectory(sCheminApplicationDataFolder & "\VehicleFleetManager")
        ' The code below reads gTablFichier by case number. It expects the file's cases to be
        ' loaded there, up to NB_ElementConfigPoste.
        ReadFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", NB_ElementConfigPoste)
        ' ReDim Preserve keeps the existing entries, and the added cases are Nothing. VB's string
        ' = treats Nothing as "", so the loop below gives those cases their default values.
        If UBound(gTablFichier) < NB_ElementConfigPoste Then ReDim Preserve gTablFichier(NB_ElementConfigPoste) 'fichier d'une version qui avait moins de cases
        ' Reflection over the public fields of Module1 links each case to its variable. For
        ' example, g29SplitContainer2_SplitterDistance yields "29" and takes gTablFichier(29).
        For Each Champ As System.Reflection.FieldInfo In GetType(Module1).GetFields()
            Dim sNoCase As String = System.Text.RegularExpressions.Regex.Match(Champ.Name, "^g(\d+)").Groups(1).Value
            ' Names such as gs1NomUsagerEnCours do not match ^g(\d+), because a letter follows the
            ' g, so they give an empty capture and are skipped. Fields that are not Integer are
            ' skipped as well.
            If sNoCase = "" Or Not Champ.FieldType Is GetType(Integer) Then Continue For
            ' The default value is also written back into gTablFichier, so the array and the
            ' variable hold the same value afterwards.
            If gTablFichier(CInt(sNoCase)) = "" Then gTablFichier(CInt(sNoCase)) = ValeurParDefautConfigPoste(Champ.Name)
            ' Val reads only the leading number and CInt rounds it. "300" gives 300, "12.6" gives
            ' 13, and non-numeric text gives 0.
            Champ.SetValue(Nothing, CInt(Val(gTablFichier(CInt(sNoCase)))))
        Next
        ' Case 1 holds text, so it cannot go through the Integer loop and is copied separately.
        gs1NomUsagerEnCours = gTablFichier(1)
        sCheminApp = Application.StartupPath

        'Connexion (serveur et dossier de données des cases 2 et 3). Tant qu'elle échoue, Frm_InfoConnexion
        'permet de les corriger; son bouton Annuler termine le programme pendant le démarrage.
        bProvLoadApp = True
        ' The loop ends only when ConnexionDBase succeeds or the dialog ends the program. Each
        ' failure shows Frm_InfoConnexion again.
        Do While ConnexionDBase() = False
            Frm_InfoConnexion.ShowDialog()
        Loop
        bProvLoadApp = False

        'Règles de la compilation gardées en mémoire (Frm_Parametres, Frm_OptionsSecurite et Frm_Personnel les tiennent à jour)
        LectureFBReader(FBReader, "SELECT rcSecuriteActive, rcTrierVENumeriquement, rcNbreJourParDefautAvantRappel, rcUniteVol, rcUniteVolNom, " & _
                        "RCLABELUSERFIELDVE1, RCLABELUSERFIELDVE2, rcTaxe1, rcTaxe2, rcLabelTaxe1, rcLabelTaxe2, rcModeCalculTaxe, " & _
                        "rcLabelUDF1_CON, rcLabelUDF2_CON, rcLabelUDF3_CON, rcLabelUDF4_CON, rcLabelUDF5_CON, rcLabelUDF6_CON, rcLabelUDF7_CON, rcLabelUDF8_CON FROM ReglesCompil", Nothing)
        ' Only the first row of ReglesCompil is used. Each GetValue index must follow the order of
        ' the SELECT list. The flags use Val, so an empty value gives 0, which means off.
        FBReader.Read()
        bSecuriteActive = (Val(FBReader.GetValue(0).ToString) = 1)
        gbTrierVENumeriquement = (Val(FBReader.GetValue(1).ToString) = 1)
        gNbreJourParDefautAvantRappel = CInt(Val(FBReader.GetValue(2).ToString))
        gsUniteVol = FBReader.GetValue(3).ToString
        gsUniteVolNom = FBReader.GetValue(4).ToString
        gsLabelUserFieldVE1 = FBReader.GetValue(5).ToString
        gsLabelUserFieldVE2 = FBReader.GetValue(6).ToString
        ' Both taxes are converted with CDbl straight from the reader, without Val. A null in
        ' rcTaxe1 or rcTaxe2 therefore raises a conversion error here.
        gTaxe1 = CDbl(FBReader.GetValue(7))
        gTaxe2 = CDbl(FBReader.GetValue(8))
        gLabelTaxe1 = FBReader.GetValue(9).ToString
        gLabelTaxe2 = FBReader.GetValue(10).ToString
        gModeCalculTaxe = CInt(Val(FBReader.GetValue(11).ToString))
        glblUDF1_CON = FBReader.GetValue(12).ToString
        glblUDF2_CON = FBReader.GetValue(13).ToString
        glblUDF3_CON = FBReader.GetValue(14).ToString
        glblUDF4_CON = FBReader.GetValue(15).ToString
        glblUDF5_CON = FBReader.GetValue(16).ToString
        glblUDF6_CON = FBReader.GetValue(17).ToString
        glblUDF7_CON = FBReader.GetValue(18).ToString
        glblUDF8_CON = FBReader.GetValue(19).ToString
        FBReader.Close()

        'Sécurité active : l'usager s'identifie avant que la fenêtre principale ne s'ouvre
        If bSecuriteActive Then
            ' End stops the whole application at once when the login dialog returns anything other
            ' than OK, so the main window never opens.
            If LoginForm1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then End
        End If
        Me.Enabled = True 'Sous Mono, la fenêtre en chargement reste désactivée après ces dialogues modaux

        'Paiements de location et relevés d'odomètre automatiques du jour; Tim_AjoutLocations les reprend ensuite;
        'puis la mise à jour quotidienne des alertes (Frm_PrgBar), une fois par jour selon rcDateDerniereMAJAlertes
        UpdateTransactionsLocation()
        UpdateOdometre()
        MAJQuotidienneAlertes()

        ' The timers start only after the daily updates above have finished. From this point
        ' TimerWOGridFlash begins blinking overdue work orders.
        TimerVerouillage.Start()
        TimerVerifActivite.Start()
        Tim_AjoutLocations.Start()
        TimerVerifAvert.Start()
        TimerVerifWO.Start()
        TimerWOGridFlash.Start()
        timVerifMAJMatin.Start()

    End Sub

    ''' <summary>
    ''' Valeur d'une case de config.cfg encore vide, selon le nom de son g… : onglets, colonnes et
    ''' cases à cocher affichés, largeurs de colonnes usuelles, 0 pour le reste (une taille de fenêtre
    ''' à 0 laisse à la fenêtre sa taille dessinée).
    ''' </summary>
    Private Function ValeurParDefautConfigPoste(ByVal sNomChamp As String) As String
        ' These three exact names are tested first. Otherwise the generic width pattern on the
        ' next line would give them 100 instead of their own widths.
        If sNomChamp = "g55LargColonneEntretiens0" Then Return "300" 'largeurs de départ des colonnes de Frm_Entretiens
        If sNomChamp = "g56LargColonneEntretiens1" Then Return "196"
        If sNomChamp = "g57LargColonneEntretiens2" Then Return "302"
        ' The order of the tests matters, because width names also contain "Colonne" and would
        ' otherwise get 1. For example, g6OnglProgrammeEntretien matches "g*ngl*" and gets "1".
        ' g29SplitContainer2_SplitterDistance and g444CaseACocherVehiculeInactifFrm_Main match no
        ' pattern and get "0".
        If sNomChamp Like "g*LargColonne*" Or sNomChamp Like "g*ColonneReleveOdometre[0-3]" Or sNomChamp Like "g*ColonneAlertes*" Then Return "100" 'largeurs, malgré leur nom
        If sNomChamp Like "g*ngl*" Or sNomChamp Like "g*Colonne*" Or sNomChamp Like "g*[Cc]hk*" Then Return "1"
        Return "0"
    End Function

    Private Sub Frm_Main_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' All set-up runs each time the window becomes visible. The combo, check box and splitter
        ' handlers stay muted until bFormLoadFini is set again at the end.
        If Me.Visible = True Then

            bFormLoadFini = False
            Dim i As Integer

            ' The arrays are rebuilt each time the window becomes visible. Every field list,
            ' title, type and combo definition below is therefore set again from scratch.
            ReDim sChampsGrid(NB_ChampsGrid - 1), sTitreChampsGrid(NB_ChampsGrid - 1), sChampsTriGrid(NB_ChampsGrid - 1), sTypeChampsGrid(NB_ChampsGrid - 1), LargeurColGrid(NB_ChampsGrid - 1)
            ReDim sChampsFeuille(NB_ChampsFeuille - 1), sTitreChampsFeuille(NB_ChampsFeuille - 1), sTypeChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sChampsRecherche(NB_ChampsRecherche - 1), sTitreChampsRecherche(NB_ChampsRecherche - 1), sTypeChampsRecherche(NB_ChampsRecherche - 1), sMemChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTxt_Rech(NB_ChampsRecherche - 1)
            ReDim sTableComboBox(NB_ComboBox - 1, 1), sChampsComboBox(NB_ComboBox - 1, 1)

            'Champs de la liste des véhicules (colonnes 0 à 7); RetQueryGridSelonRech ajoute veNoSeq en colonne 8
            sChampsGrid(0) = "veNumero2"
            ' Column 2 is one SQL expression built with || concatenation, with an alias. Its text
            ' goes into the query as it stands.
            sChampsGrid(1) = "stvDescription"
            sChampsGrid(2) = "(veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule"
            sChampsGrid(3) = "veImmatriculation"
            sChampsGrid(4) = "sdeDescription"
            sChampsGrid(5) = "gvCode"
            sChampsGrid(6) = "(UPPER(coNom) || ', ' || coPrenom) AS Conducteur"
            sChampsGrid(7) = "veInactif"

            sTitreChampsGrid(0) = ml_string(2088, "# d'unité")
            sTitreChampsGrid(1) = ml_string(1469, "Type de véhicule")
            sTitreChampsGrid(2) = ml_string(2089, "Marque/Modèle/Année")
            sTitreChampsGrid(3) = ml_string(2087, "Plaque")
            sTitreChampsGrid(4) = ml_string(2384, "Departement")
            sTitreChampsGrid(5) = ml_string(1466, "Groupe")
            sTitreChampsGrid(6) = ml_string(1399, "Conducteur")
            sTitreChampsGrid(7) = ""

            ' Only the unit-number column can change type: "nombre0" when numeric sorting is on in
            ' ReglesCompil, otherwise "texte". All other columns are "texte".
            If gbTrierVENumeriquement Then sTypeChampsGrid(0) = "nombre0" Else sTypeChampsGrid(0) = "texte"
            For i = 1 To NB_ChampsGrid - 1
                sTypeChampsGrid(i) = "texte"
            Next

            'Champs de la fiche (0 à 54), lus par RefreshFeuille dans les Lbl_Feuille de même numéro; veNoSeq suit en 55
            sChampsFeuille(0) = "veNumero2"
            sChampsFeuille(1) = "stvDescription"
            sChampsFeuille(2) = "veFabricant"
            sChampsFeuille(3) = "veModele"
            sChampsFeuille(4) = "veAnneeFabrication"
            sChampsFeuille(5) = "veImmatriculation"
            sChampsFeuille(6) = "veImmatrDateRenouvellement"
            sChampsFeuille(7) = "veNoSerie"
            sChampsFeuille(8) = "veCouleur"
            sChampsFeuille(9) = "veUSER1"
            sChampsFeuille(10) = "veUSER2"
            sChampsFeuille(11) = "sdeDescription"
            sChampsFeuille(12) = "veAssureur"
            sChampsFeuille(13) = "veCIEAssurance"
            sChampsFeuille(14) = "veRefAssurance"
            sChampsFeuille(15) = "veNoteAssurance"
            sChampsFeuille(16) = "veDateAssurance"
            sChampsFeuille(17) = "veDateExpireAssurance"
            sChampsFeuille(18) = "scaDescription"
            sChampsFeuille(19) = "vePhoto1"
            sChampsFeuille(20) = "veNoteAchat"
            sChampsFeuille(21) = "veNote"
            sChampsFeuille(22) = "veInactif"
            sChampsFeuille(23) = "veTauxHoraireFacturation"
            sChampsFeuille(24) = "sloDescription"
            sChampsFeuille(25) = "veDateAchat"
            sChampsFeuille(26) = "veCoutAchat"
            sChampsFeuille(27) = "veOdoAchat"
            sChampsFeuille(28) = "veDateFinGarantie"
            sChampsFeuille(29) = "foNom"
            ' The whole CASE expression, including its SQL, comes through ml_string. A translation
            ' must keep it valid SQL and keep the alias AchatLocation. The same holds for
            ' AjoutAutoTransactLoc at index 32.
            sChampsFeuille(30) = ml_string(2354, "(CASE veAchatLocation WHEN 1 THEN 'Véhicule acheté' WHEN 2 THEN 'Véhicule en location' END) AS AchatLocation")
            sChampsFeuille(31) = "veNbreJoursEntreTransactLoc"
            sChampsFeuille(32) = ml_string(2355, "(CASE veAjoutAutoTransactLoc WHEN 1 THEN 'Les paiements sont ajoutés manuellement' WHEN 2 THEN 'Les paiements sont ajoutés automatiquement' END) AS AjoutAutoTransactLoc")
            sChampsFeuille(33) = "veTransactLocAPartirDe"
            sChampsFeuille(34) = "veTransactLocJusqua"
            sChampsFeuille(35) = "veTransactLocIndefiniement"
            sChampsFeuille(36) = "veTransactLocMontantDefaut"
            sChampsFeuille(37) = "veTransactLocRefDefaut"
            sChampsFeuille(38) = "veTransactLocNoteDefaut"
            sChampsFeuille(39) = "veVisiteTechnique"
            sChampsFeuille(40) = "veDateVisiteTechnique"
            sChampsFeuille(41) = "veDateExpireVisiteTechnique"
            sChampsFeuille(42) = "(UPPER(coNom) || ', ' || coPrenom) AS Conducteurs"
            sChampsFeuille(43) = "gvCode"
            sChampsFeuille(44) = "coNumero"
            sChampsFeuille(45) = "coTel1"
            sChampsFeuille(46) = "vePermisRef"
            sChampsFeuille(47) = "vePermisNote"
            sChampsFeuille(48) = "vePermisDate"
            sChampsFeuille(49) = "vePermisExpire"
            sChampsFeuille(50) = "veCust1"
            sChampsFeuille(51) = "veCust2"
            sChampsFeuille(52) = "veCust3"
            sChampsFeuille(53) = "veCust4"
            sChampsFeuille(54) = "veCapaciteChargement"

            ' Every field starts as "texte", and the lists below override selected indices. For
            ' example, 6 (registration renewal) becomes "date", 26 (purchase cost) becomes
            ' "argent2" and 27 (purchase odometer) becomes "nombre2".
            For i = 0 To NB_ChampsFeuille - 1
                sTypeChampsFeuille(i) = "texte"
            Next
            ' For Each reuses the Integer i declared above, so i walks the listed indices only.
            For Each i In New Integer() {6, 16, 17, 25, 28, 33, 34, 40, 41, 48, 49}
                sTypeChampsFeuille(i) = "date"
            Next
            For Each i In New Integer() {23, 26, 36}
                sTypeChampsFeuille(i) = "argent2"
            Next
            sTypeChampsFeuille(19) = "image"
            sTypeChampsFeuille(22) = "bool"
            sTypeChampsFeuille(27) = "nombre2"
            sTypeChampsFeuille(35) = "bool"

            'Champs de recherche, dans l'ordre des Txt_Rech0 à Txt_Rech15
            sChampsRecherche(0) = "veNumero2"
            sChampsRecherche(1) = "stvDescription"
            sChampsRecherche(2) = "veFabricant"
            sChampsRecherche(3) = "veModele"
            sChampsRecherche(4) = "veAnneeFabrication"
            sChampsRecherche(5) = "veImmatriculation"
            sChampsRecherche(6) = "sdeDescription"
            sChampsRecherche(7) = "gvCode"
            sChampsRecherche(8) = "veNoSerie"
            sChampsRecherche(9) = "(UPPER(coNom) || ', ' || coPrenom)"
            sChampsRecherche(10) = "veUSER1"
            sChampsRecherche(11) = "veUSER2"
            sChampsRecherche(12) = "veCust1"
            sChampsRecherche(13) = "veCust2"
            sChampsRecherche(14) = "veCust3"
            sChampsRecherche(15) = "veCust4"
            ' Each search expression is wrapped in UPPER(). Index 9, for example, becomes
            ' UPPER((UPPER(coNom) || ', ' || coPrenom)). The remembered search text is reset to
            ' empty.
            For i = 0 To NB_ChampsRecherche - 1
                sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
                sTypeChampsRecherche(i) = "texte"
                sMemChampsRecherche(i) = ""
            Next

            'Les champs utilisateur portent le nom choisi dans les paramètres globaux
            If gsLabelUserFieldVE1 <> "" Then
                LblAff_Feuille9.Text = gsLabelUserFieldVE1 & " :"
                LblAff_Rech10.Text = gsLabelUserFieldVE1 & " :"
            End If
            If gsLabelUserFieldVE2 <> "" Then
                LblAff_Feuille10.Text = gsLabelUserFieldVE2 & " :"
                LblAff_Rech11.Text = gsLabelUserFieldVE2 & " :"
            End If

            'Listes de recherche : groupes (ComboBox_Rech3), types (ComboBox_Rech1) et départements (ComboBox_Rech2).
            'La colonne 0 donne le texte et la colonne 1 la valeur; la valeur 0 ("*") choisit tout.
            sTableComboBox(0, 0) = "GROUPEVEHICULES"
            ' Column 1 of each row is the numeric suffix of the combo's name. Row 0, for example,
            ' fills ComboBox_Rech3 from GROUPEVEHICULES.
            sTableComboBox(0, 1) = "3"
            sTableComboBox(1, 0) = "SF_TYPEVEHICULE"
            sTableComboBox(1, 1) = "1"
            sTableComboBox(2, 0) = "SF_DEPARTEMENT"
            sTableComboBox(2, 1) = "2"
            sChampsComboBox(0, 0) = "gvCode, gvNoSeq"
            sChampsComboBox(0, 1) = "3"
            sChampsComboBox(1, 0) = "stvDescription, stvNoSeq"
            sChampsComboBox(1, 1) = "1"
            sChampsComboBox(2, 0) = "sdeDescription, sdeNoSeq"
            sChampsComboBox(2, 1) = "2"

            ' Each combo in ComboBoxes is compared with all NB_ComboBox definitions, and only a
            ' name that matches is refilled. Combos that match no definition are left untouched.
            FillListeControles()
            For Each ComboBox In ComboBoxes
                For i = 0 To NB_ComboBox - 1
                    If ComboBox.Name = "ComboBox_Rech" & sChampsComboBox(i, 1) Then
                        ComboBox.Items.Clear()
                        ComboBox.Items.Add(New ValueDescriptionPair(0, "*"))
                        ' Each SELECT lists the text column first and the key second. GetValue(1)
                        ' is therefore the item's value and GetValue(0) is its shown text, placed
                        ' after the "*" entry whose value is 0.
                        LectureFBReader(FBReader, "SELECT " & sChampsComboBox(i, 0) & " FROM " & sTableComboBox(i, 0) & AjoutOrderByComboBox(sTableComboBox(i, 0)), Nothing)
                        While FBReader.Read
                            ComboBox.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetValue(0).ToString))
                        End While
                        FBReader.Close()
                        ' Every matched combo goes back to "*" each time the window is shown.
                        ComboBox.SelectedIndex = 0
                    End If
                Next
            Next

            'Onglets masqués dans la personnalisation (1 = affiché)
            If g6OnglProgrammeEntretien = 0 Then HideTabPage(tpProgrammeEntretien)
            If g7OnglEntretiensEffectues = 0 Then HideTabPage(tpEntretiensEffectues)
            If g8OnglPleinsEssence = 0 Then HideTabPage(tpPleinsEssence)
            If g9OnglFraisLocation = 0 Then HideTabPage(tpFraisLocation)
            If g10OnglAutresFrais = 0 Then HideTabPage(tpAutresFrais)
            If g11OnglRevenus = 0 Then HideTabPage(tpRevenus)
            If g12OnglRelevesOdometre = 0 Then HideTabPage(tpRelevesOdometre)
            If g13OnglConducteurs = 0 Then HideTabPage(tpConducteurs)
            ' The parts tab needs both settings. It is hidden when either g14OnglPieces or
            ' g36OnglPiecesGarantie is 0.
            If g14OnglPieces = 0 Or g36OnglPiecesGarantie = 0 Then HideTabPage(tpPieces)
            If g15OnglDocuments = 0 Then HideTabPage(tpDocuments)
            If g16OnglAssurancesEtDivers = 0 Then HideTabPage(tpAssurancesEtDivers)
            If g35OnglAccidents = 0 Then HideTabPage(tpAccidents)
            If g37OnglPannes = 0 Then HideTabPage(tpPannes)
            If g115OnglAlertes = 0 Then HideTabPage(tpAlertes)
            If g259OnglPneus = 0 Then HideTabPage(tpPneus)

            'Position du séparateur entre la liste et la fiche (0 garde celle du concepteur)
            If g29SplitContainer2_SplitterDistance > 0 Then
                SplitContainer2.SplitterDistance = g29SplitContainer2_SplitterDistance
            End If

            'Dernier état de la case des véhicules inactifs
            ChkBoxInactif.Checked = (g444CaseACocherVehiculeInactifFrm_Main = 1)

            'Accès de l'usager; la liste des groupes se limite aux siens quand la sécurité est active
            CheckUserAccess(True)

            ' The vehicle list is loaded only after the field lists, the search lists, the
            ' inactive check box and the user access have been set.
            RefreshGrid(True, False, False, True, 0, 0)

            ' Setting this flag last is what turns the combo, check box and splitter handlers back
            ' on. Setting it earlier would let them react to the set-up above.
            bFormLoadFini = True

        End If
    End Sub

#Region " Importation relevés "
    Private Sub ImportationRelevéDodomètresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportationRelevéDodomètresToolStripMenuItem.Click
        ' Opens the odometer import window modally.
        Frm_ImportRO.ShowDialog()
    End Sub
#End Region


#Region " Codes PrintWorkOrders "

    ''' <summary>
    ''' With several rows selected, the user confirms once and then PrintWorkOders runs once per
    ''' order. With one row it runs directly, and with none nothing happens. This item passes True
    ''' as the second argument, where ToolStripMenuItem14 passes False.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click

        If dgvWorkOrders.SelectedRows.Count > 1 Then
            RemplirTabl_sTablSelectedRowsWorkOrders()
            Dim i As Integer
            If NB_SelectedRowsEnCoursWorkOrders > 0 Then
                Select Case MsgBox(ml_string(2980, "Êtes-vous certain de vouloir afficher tous les ordres de travail sélectionnés?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
                    Case MsgBoxResult.No.ToString
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString
                        Exit Sub
                End Select
            End If

            For i = 0 To NB_SelectedRowsEnCoursWorkOrders - 1
                ' The numbers come from column 1 of the array filled by
                ' RemplirTabl_sTablSelectedRowsWorkOrders, which holds text, so each is converted
                ' with CInt.
                PrintWorkOders(CInt(sTablSelectedRowsWorkOrders(1, i)), True, False)
            Next

        ElseIf dgvWorkOrders.SelectedRows.Count = 1 Then

            PrintWorkOders(CInt(dgvWorkOrders.SelectedRows(0).Cells("NoSeq").Value), True, False)

        End If

    End Sub

    ''' <summary>
    ''' Follows the same logic as ToolStripMenuItem15_Click, but passes False as the second
    ''' argument, and its question asks about printing.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click

        If dgvWorkOrders.SelectedRows.Count > 1 Then
            RemplirTabl_sTablSelectedRowsWorkOrders()
            Dim i As Integer
            If NB_SelectedRowsEnCoursWorkOrders > 0 Then
                Select Case MsgBox(ml_string(2979, "Êtes-vous certain de vouloir imprimer tous les ordres de travail sélectionnés?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
                    Case MsgBoxResult.No.ToString
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString
                        Exit Sub
                End Select
            End If

            For i = 0 To NB_SelectedRowsEnCoursWorkOrders - 1
                PrintWorkOders(CInt(sTablSelectedRowsWorkOrders(1, i)), False, False)
            Next

        ElseIf dgvWorkOrders.SelectedRows.Count = 1 Then

            PrintWorkOders(CInt(dgvWorkOrders.SelectedRows(0).Cells("NoSeq").Value), False, False)

        End If

    End Sub

    ''' <summary>
    ''' One context menu serves two grids. The work-order entries and their separator are shown only
    ''' when the menu opens from dgvWorkOrders. For any other source control their visibility stays
    ''' as it was.
    ''' </summary>
    Private Sub cmsPannes_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsPannes.Opening

        If cmsPannes.SourceControl Is dgvPannes Then
            ToolStripMenuItem15.Visible = False
            ToolStripMenuItem14.Visible = False
            ToolStripSeparator11.Visible = False
        ElseIf cmsPannes.SourceControl Is dgvWorkOrders Then
            ToolStripMenuItem15.Visible = True
            ToolStripMenuItem14.Visible = True
            ToolStripSeparator11.Visible = True
        End If

    End Sub

#End Region

#Region " MAJ Alertes "
    Private Sub timVerifMAJMatin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timVerifMAJMatin.Tick

        ' Works only when gCust_evtevik is "1", and from 1 a.m. on. At midnight Now.Hour is 0, so
        ' nothing runs until the next hour.
        If gCust_evtevik = "1" And Now.Hour >= 1 Then
            If MAJQuotidienneAlertes(True) = 1 Then
            End If
        End If

    End Sub
#End Region

End Class
