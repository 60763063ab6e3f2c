Partial Class Frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWorkOrders As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutilsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsDeSécuritéToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NiveauxAccesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsagersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerouillerMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SauvegardeBaseDeDonnéesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestaurationBaseDeDonnéesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParamètresGlobauxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PersonalisationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LangueToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AideToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TutorielsVidéoEnLigneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VérifierLesMisesÀJourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoumettreUnProblèmeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÀProposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutilsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestionDesRelevésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PleinsDessenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RéparationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutresFraisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RevenusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListeDesRappelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoriqueGlobalDesEntretiensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportationDeDonnéesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TimerVerouillage As System.Windows.Forms.Timer
    Friend WithEvents TimerVerifActivite As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MnuDemoActivationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage

    'Requise par le Concepteur Windows Form
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Nomme un contrôle, le place dans son conteneur avec son texte et son ancrage.
    ''' </summary>
    Private Sub Placer(ByVal Conteneur As Control, ByVal Ctl As Control, ByVal sNom As String, ByVal X As Integer, ByVal Y As Integer, ByVal Largeur As Integer, ByVal Hauteur As Integer, Optional ByVal sTexte As String = "", Optional ByVal Ancrage As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left)
        Ctl.Name = sNom
        Ctl.Bounds = New Rectangle(X, Y, Largeur, Hauteur)
        Ctl.Text = sTexte
        Ctl.Anchor = Ancrage
        Conteneur.Controls.Add(Ctl)
    End Sub

    ''' <summary>
    ''' Place un champ de la fiche : son titre LblAff_FeuilleN et sa valeur Lbl_FeuilleN à droite.
    ''' </summary>
    Private Sub PlacerChamp(ByVal Conteneur As Control, ByVal NoChamp As Integer, ByVal LblAff As Label, ByVal Lbl As Label, ByVal X As Integer, ByVal Y As Integer, ByVal LargeurTitre As Integer, ByVal LargeurValeur As Integer, ByVal sTitre As String)
        If LblAff IsNot Nothing Then Placer(Conteneur, LblAff, "LblAff_Feuille" & NoChamp.ToString, X, Y, LargeurTitre, 18, sTitre)
        Placer(Conteneur, Lbl, "Lbl_Feuille" & NoChamp.ToString, X + LargeurTitre + 2, Y, LargeurValeur, 18)
        Lbl.ForeColor = Color.Navy
        Lbl.AutoEllipsis = True
    End Sub

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.tsbWorkOrders = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutilsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NiveauxAccesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsagersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerouillerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonalisationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LangueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AideToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.OutilsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PleinsDessenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutresFraisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RevenusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeDesRappelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoriqueGlobalDesEntretiensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TimerVerouillage = New System.Windows.Forms.Timer(Me.components)
        Me.TimerVerifActivite = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MnuDemoActivationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.tpProgrammeEntretien = New System.Windows.Forms.TabPage()
        Me.tpPleinsEssence = New System.Windows.Forms.TabPage()
        Me.tpEntretiensEffectues = New System.Windows.Forms.TabPage()
        Me.tpPieces = New System.Windows.Forms.TabPage()
        Me.tpConducteurs = New System.Windows.Forms.TabPage()
        Me.tpDocuments = New System.Windows.Forms.TabPage()
        Me.tpAutresFrais = New System.Windows.Forms.TabPage()
        Me.tpRevenus = New System.Windows.Forms.TabPage()
        Me.tpFraisLocation = New System.Windows.Forms.TabPage()
        Me.tpRelevesOdometre = New System.Windows.Forms.TabPage()
        Me.Lbl_RecCnt = New System.Windows.Forms.Label()
        Me.LblAff_Feuille24 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille24 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille22 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille21 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille22 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille21 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille18 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille18 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille11 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille11 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille7 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille7 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille4 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille3 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille2 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille1 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille4 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille3 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille8 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille8 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille0 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label()
        Me.tpAssurancesEtDivers = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Lbl_Feuille43 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille43 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille30 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille29 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille28 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille32 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille30 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille28 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille35 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille35 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille27 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille27 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille25 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille25 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille26 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille26 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille20 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille20 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille41 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille41 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille40 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille39 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille40 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille39 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille15 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille15 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille16 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille16 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille17 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille17 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblAff_Feuille6 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille6 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille5 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblAff_Feuille45 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille45 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille44 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille44 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille42 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille42 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille23 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille23 = New System.Windows.Forms.Label()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Feuille10 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille10 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille9 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille9 = New System.Windows.Forms.Label()
        Me.Lbl_ResteAPayer = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lbl_MontantPaye = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Feuille32 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille33 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille33 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille34 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille34 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille31 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille31 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille38 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille37 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille36 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille38 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille37 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille36 = New System.Windows.Forms.Label()
        Me.dgvPaiements = New System.Windows.Forms.DataGridView()
        Me.btnModifierPaiement = New System.Windows.Forms.Button()
        Me.btnSupprimerPaiement = New System.Windows.Forms.Button()
        Me.btnAjouterPaiement = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tim_AjoutLocations = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Feuille14 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille13 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille12 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille14 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille13 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille12 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.tpAccidents = New System.Windows.Forms.TabPage()
        Me.tpPannes = New System.Windows.Forms.TabPage()
        Me.btnModifierProgrammeEntretien = New System.Windows.Forms.Button()
        Me.btnSupprimerProgrammeEntretien = New System.Windows.Forms.Button()
        Me.btnAjouterProgrammeEntretien = New System.Windows.Forms.Button()
        Me.dgvProgrammeEntretien = New System.Windows.Forms.DataGridView()
        Me.btnEntretienComplete = New System.Windows.Forms.Button()
        Me.Lbl_DateLectureOdo = New System.Windows.Forms.Label()
        Me.Lbl_OdometreEnCours = New System.Windows.Forms.Label()
        Me.dgvEntretiens = New System.Windows.Forms.DataGridView()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnAnnulerEntretien = New System.Windows.Forms.Button()
        Me.dgvDetailEntretiens = New System.Windows.Forms.DataGridView()
        Me.btnModifierDetailEntretien = New System.Windows.Forms.Button()
        Me.btnSupprimerDetailEntretien = New System.Windows.Forms.Button()
        Me.btnAjouterDetailEntretien = New System.Windows.Forms.Button()
        Me.btnModifierEntretien = New System.Windows.Forms.Button()
        Me.btnSupprimerEntretien = New System.Windows.Forms.Button()
        Me.btnAjouterEntretien = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmsGridEntretien = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AffichercacherDesColonnesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsGridListeVehicules = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AffichercacherDesColonnesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsOngletsVE = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AffichercacherDesOngletsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Feuille49 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille46 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille48 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille47 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnSupprimerPieces = New System.Windows.Forms.Button()
        Me.btnAjouterPieces = New System.Windows.Forms.Button()
        Me.dgvPieces = New System.Windows.Forms.DataGridView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnModifierPieces = New System.Windows.Forms.Button()
        Me.btnAccesEntretien = New System.Windows.Forms.Button()
        Me.cmsGridPieces = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAfficherColonnes = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModifierReleveOdometre = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnSupprimerReleveOdometre = New System.Windows.Forms.Button()
        Me.btnAjouterReleveOdometre = New System.Windows.Forms.Button()
        Me.dgvReleveOdometre = New System.Windows.Forms.DataGridView()
        Me.btnShowProvRO = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tpAlertes = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dgvAlertes = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnShowProvAlerte = New System.Windows.Forms.Button()
        Me.btnModifierAlertes = New System.Windows.Forms.Button()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.btnModifierPleinsEssence = New System.Windows.Forms.Button()
        Me.btnSupprimerPleinsEssence = New System.Windows.Forms.Button()
        Me.btnAjouterPleinsEssence = New System.Windows.Forms.Button()
        Me.dgvPleinsEssence = New System.Windows.Forms.DataGridView()
        Me.btnMarquerNonVerifie = New System.Windows.Forms.Button()
        Me.btnMarquerVerifie = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnModifierEtatAlerte = New System.Windows.Forms.Button()
        Me.cmsGridPleinsEssence = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModifierAutresFrais = New System.Windows.Forms.Button()
        Me.btnSupprimerAutresFrais = New System.Windows.Forms.Button()
        Me.btnAjouterAutresFrais = New System.Windows.Forms.Button()
        Me.dgvAutresFrais = New System.Windows.Forms.DataGridView()
        Me.cmsAutresFrais = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModifierAccidents = New System.Windows.Forms.Button()
        Me.btnSupprimerAccidents = New System.Windows.Forms.Button()
        Me.btnAjouterAccidents = New System.Windows.Forms.Button()
        Me.dgvAccidents = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.cmsAccidents = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnModifierPannes = New System.Windows.Forms.Button()
        Me.btnSupprimerPannes = New System.Windows.Forms.Button()
        Me.btnAjouterPannes = New System.Windows.Forms.Button()
        Me.dgvDetailPannes = New System.Windows.Forms.DataGridView()
        Me.btnModifierDetailPannes = New System.Windows.Forms.Button()
        Me.btnSupprimerDetailPannes = New System.Windows.Forms.Button()
        Me.btnAjouterDetailPannes = New System.Windows.Forms.Button()
        Me.dgvPannes = New System.Windows.Forms.DataGridView()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.cmsPannes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModifierVehiculesConduits = New System.Windows.Forms.Button()
        Me.btnSupprimerVehiculesConduits = New System.Windows.Forms.Button()
        Me.btnAjouterVehiculesConduits = New System.Windows.Forms.Button()
        Me.dgvVehiculesConduits = New System.Windows.Forms.DataGridView()
        Me.cmsVehiculesConduits = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModifierFichiersVehicules = New System.Windows.Forms.Button()
        Me.btnSupprimerFichiersVehicules = New System.Windows.Forms.Button()
        Me.btnAjouterFichiersVehicules = New System.Windows.Forms.Button()
        Me.dgvFichiersVehicules = New System.Windows.Forms.DataGridView()
        Me.cmsFichiersVehicules = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOpenFileDoc = New System.Windows.Forms.Button()
        Me.tpPneus = New System.Windows.Forms.TabPage()
        Me.btnModifierPneus = New System.Windows.Forms.Button()
        Me.btnSupprimerPneus = New System.Windows.Forms.Button()
        Me.btnAjouterPneus = New System.Windows.Forms.Button()
        Me.dgvPneus = New System.Windows.Forms.DataGridView()
        Me.cmsPneus = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerAvertFlash = New System.Windows.Forms.Timer(Me.components)
        Me.TimerVerifAvert = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImportExcel = New System.Windows.Forms.Button()
        Me.ChkBoxInactif = New System.Windows.Forms.CheckBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.lblConsomm2 = New System.Windows.Forms.Label()
        Me.lblConsomm1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ProgressBarMAJAlertes = New System.Windows.Forms.ProgressBar()
        Me.lblMAJAlertes = New System.Windows.Forms.Label()
        Me.ExporterLesRapportsVersMSExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lbl_Feuille52 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille52 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille51 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille51 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille50 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille50 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille53 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille53 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnModifierRevenus = New System.Windows.Forms.Button()
        Me.btnSupprimerRevenus = New System.Windows.Forms.Button()
        Me.btnAjouterRevenus = New System.Windows.Forms.Button()
        Me.dgvRevenus = New System.Windows.Forms.DataGridView()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnSupprimer = New System.Windows.Forms.Button()
        Me.btnQuitter = New System.Windows.Forms.Button()
        Me.btnModifier = New System.Windows.Forms.Button()
        Me.btnAjouter = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Txt_Rech13 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech14 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech14 = New System.Windows.Forms.Label()
        Me.Txt_Rech15 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech12 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech15 = New System.Windows.Forms.Label()
        Me.LblAff_Rech12 = New System.Windows.Forms.Label()
        Me.LblAff_Rech13 = New System.Windows.Forms.Label()
        Me.ComboBox_Rech1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Rech2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Rech3 = New System.Windows.Forms.ComboBox()
        Me.Txt_Rech11 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech11 = New System.Windows.Forms.Label()
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech8 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech8 = New System.Windows.Forms.Label()
        Me.Txt_Rech10 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech9 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech10 = New System.Windows.Forms.Label()
        Me.LblAff_Rech9 = New System.Windows.Forms.Label()
        Me.Txt_Rech7 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech3 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech7 = New System.Windows.Forms.Label()
        Me.LblAff_Rech3 = New System.Windows.Forms.Label()
        Me.Txt_Rech4 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech4 = New System.Windows.Forms.Label()
        Me.LblAff_Rech0 = New System.Windows.Forms.Label()
        Me.Txt_Rech6 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech5 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech2 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech6 = New System.Windows.Forms.Label()
        Me.LblAff_Rech5 = New System.Windows.Forms.Label()
        Me.LblAff_Rech2 = New System.Windows.Forms.Label()
        Me.LblAff_Rech1 = New System.Windows.Forms.Label()
        Me.tpWorkOrders = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnModifierWorkOrders = New System.Windows.Forms.Button()
        Me.btnSupprimerWorkOrders = New System.Windows.Forms.Button()
        Me.btnAjouterWorkOrders = New System.Windows.Forms.Button()
        Me.dgvDetailWorkOrders = New System.Windows.Forms.DataGridView()
        Me.btnModifierDetailWorkOrders = New System.Windows.Forms.Button()
        Me.btnSupprimerDetailWorkOrders = New System.Windows.Forms.Button()
        Me.btnAjouterDetailWorkOrders = New System.Windows.Forms.Button()
        Me.dgvWorkOrders = New System.Windows.Forms.DataGridView()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TimerWOFlash = New System.Windows.Forms.Timer(Me.components)
        Me.TimerVerifWO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerWOGridFlash = New System.Windows.Forms.Timer(Me.components)
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnConvertEntretienEffectue = New System.Windows.Forms.Button()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lbl_Feuille54 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille54 = New System.Windows.Forms.Label()
        Me.tpLivraisons = New System.Windows.Forms.TabPage()
        Me.btnModifierLivraisons = New System.Windows.Forms.Button()
        Me.btnSupprimerLivraisons = New System.Windows.Forms.Button()
        Me.btnAjouterLivraisons = New System.Windows.Forms.Button()
        Me.dgvLivraisons = New System.Windows.Forms.DataGridView()
        Me.timVerifMAJMatin = New System.Windows.Forms.Timer(Me.components)
        Me.OptionsDeSécuritéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SauvegardeBaseDeDonnéesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestaurationBaseDeDonnéesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParamètresGlobauxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutorielsVidéoEnLigneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VérifierLesMisesÀJourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoumettreUnProblèmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÀProposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestionDesRelevésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RéparationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportationDeDonnéesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarquéCommeÉtantVérifiéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifierLétatDeLalerteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CréerUnVéhiculeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CréerUnEntretienmaîtreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CréerEtAppliquerUneListeDentretiensÀUnVéhiculeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CréerUnGroupeDeVéhiculesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportationPersonnaliséeDeFichiersExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportationRelevéDodomètresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()

        Dim Tout As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Dim HautLarge As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Dim Bas As AnchorStyles = AnchorStyles.Bottom Or AnchorStyles.Left
        Dim HautDroite As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Right
        Dim i As Integer

        '
        'Frm_Main
        '
        Me.Name = "Frm_Main"
        Me.Text = "Vehicle Fleet Manager"
        Me.ClientSize = New System.Drawing.Size(1300, 820)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1

        '
        'MenuStrip1 : Fichier, Configuration, Outils, Historiques, Aide
        '
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.OutilsToolStripMenuItem, Me.OutilsToolStripMenuItem1, Me.ToolStripMenuItem1})
        Me.FileToolStripMenuItem.Text = "&Fichier"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerouillerMenuItem, Me.ToolStripSeparator4, Me.SauvegardeBaseDeDonnéesToolStripMenuItem, Me.RestaurationBaseDeDonnéesToolStripMenuItem, Me.ToolStripMenuItem7, Me.ToolStripSeparator5, Me.QuitterToolStripMenuItem})
        Me.VerouillerMenuItem.Text = "&Verrouiller"
        Me.SauvegardeBaseDeDonnéesToolStripMenuItem.Text = "&Sauvegarde de la base de données..."
        Me.RestaurationBaseDeDonnéesToolStripMenuItem.Text = "&Restauration de la base de données..."
        Me.ToolStripMenuItem7.Text = "&Connexion à la base de données..."
        Me.QuitterToolStripMenuItem.Text = "&Quitter"
        Me.ConfigurationToolStripMenuItem.Text = "&Configuration"
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParamètresGlobauxToolStripMenuItem, Me.PersonalisationToolStripMenuItem, Me.ToolStripMenuItem2, Me.LangueToolStripMenuItem1, Me.ToolStripSeparator6, Me.OptionsDeSécuritéToolStripMenuItem, Me.NiveauxAccesToolStripMenuItem, Me.UsagersToolStripMenuItem})
        Me.ParamètresGlobauxToolStripMenuItem.Text = "&Paramètres globaux..."
        Me.PersonalisationToolStripMenuItem.Text = "P&ersonnalisation..."
        Me.ToolStripMenuItem2.Text = "&Champs de sélection..."
        Me.LangueToolStripMenuItem1.Text = "&Langue..."
        Me.OptionsDeSécuritéToolStripMenuItem.Text = "&Options de sécurité..."
        Me.NiveauxAccesToolStripMenuItem.Text = "&Niveaux d'accès..."
        Me.UsagersToolStripMenuItem.Text = "&Usagers..."
        Me.OutilsToolStripMenuItem.Text = "&Outils"
        Me.OutilsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ToolStripMenuItem13, Me.ToolStripSeparator8, Me.ImportationDeDonnéesToolStripMenuItem, Me.ImportationPersonnaliséeDeFichiersExcelToolStripMenuItem, Me.ImportationRelevéDodomètresToolStripMenuItem})
        Me.ToolStripMenuItem11.Text = "Gestion des &groupes de véhicules..."
        Me.ToolStripMenuItem13.Text = "&Clients..."
        Me.ImportationDeDonnéesToolStripMenuItem.Text = "&Importation de données (Excel)..."
        Me.ImportationPersonnaliséeDeFichiersExcelToolStripMenuItem.Text = "Importation &personnalisée de fichiers Excel..."
        Me.ImportationRelevéDodomètresToolStripMenuItem.Text = "Importation de &relevés d'odomètre..."
        Me.OutilsToolStripMenuItem1.Text = "&Historiques"
        Me.OutilsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListeDesRappelsToolStripMenuItem, Me.HistoriqueGlobalDesEntretiensToolStripMenuItem, Me.ToolStripSeparator9, Me.GestionDesRelevésToolStripMenuItem})
        Me.ListeDesRappelsToolStripMenuItem.Text = "Liste des &rappels (alertes)..."
        Me.HistoriqueGlobalDesEntretiensToolStripMenuItem.Text = "Historique global des &entretiens..."
        Me.GestionDesRelevésToolStripMenuItem.Text = "&Gestion des relevés"
        Me.GestionDesRelevésToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RéparationsToolStripMenuItem, Me.PleinsDessenceToolStripMenuItem, Me.ToolStripMenuItem12, Me.AutresFraisToolStripMenuItem, Me.ToolStripSeparator10, Me.RevenusToolStripMenuItem})
        Me.RéparationsToolStripMenuItem.Text = "&Entretiens effectués et réparations..."
        Me.PleinsDessenceToolStripMenuItem.Text = "&Pleins d'essence..."
        Me.ToolStripMenuItem12.Text = "P&neus..."
        Me.AutresFraisToolStripMenuItem.Text = "&Autres frais..."
        Me.RevenusToolStripMenuItem.Text = "&Revenus..."
        Me.ToolStripMenuItem1.Text = "&Aide"
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AideToolStripMenuItem1, Me.TutorielsVidéoEnLigneToolStripMenuItem, Me.ToolStripSeparator7, Me.VérifierLesMisesÀJourToolStripMenuItem, Me.SoumettreUnProblèmeToolStripMenuItem, Me.MnuDemoActivationToolStripMenuItem, Me.ÀProposToolStripMenuItem})
        Me.AideToolStripMenuItem1.Text = "&Aide en ligne"
        Me.TutorielsVidéoEnLigneToolStripMenuItem.Text = "&Tutoriels vidéo en ligne"
        Me.TutorielsVidéoEnLigneToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CréerUnVéhiculeToolStripMenuItem, Me.CréerUnEntretienmaîtreToolStripMenuItem, Me.CréerEtAppliquerUneListeDentretiensÀUnVéhiculeToolStripMenuItem, Me.CréerUnGroupeDeVéhiculesToolStripMenuItem, Me.ExporterLesRapportsVersMSExcelToolStripMenuItem})
        Me.CréerUnVéhiculeToolStripMenuItem.Text = "Créer un véhicule"
        Me.CréerUnEntretienmaîtreToolStripMenuItem.Text = "Créer un entretien-maître"
        Me.CréerEtAppliquerUneListeDentretiensÀUnVéhiculeToolStripMenuItem.Text = "Créer et appliquer une liste d'entretiens à un véhicule"
        Me.CréerUnGroupeDeVéhiculesToolStripMenuItem.Text = "Créer un groupe de véhicules"
        Me.ExporterLesRapportsVersMSExcelToolStripMenuItem.Text = "Exporter les rapports vers MS Excel"
        Me.VérifierLesMisesÀJourToolStripMenuItem.Text = "&Vérifier les mises à jour..."
        Me.SoumettreUnProblèmeToolStripMenuItem.Text = "&Soumettre un problème..."
        Me.MnuDemoActivationToolStripMenuItem.Text = "&Commander la version complète..."
        Me.ÀProposToolStripMenuItem.Text = "À &propos de Vehicle Fleet Manager..."

        '
        'ToolStrip1 : listes principales, rapports et aide
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton3, Me.tsbWorkOrders, Me.ToolStripButton8, Me.ToolStripSeparator1, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton6, Me.ToolStripSeparator3})
        Me.ToolStripButton1.Text = "Entretiens-maîtres"
        Me.ToolStripButton2.Text = "Employés"
        Me.ToolStripButton5.Text = "Fournisseurs"
        Me.ToolStripButton3.Text = "Pièces et matériel"
        Me.tsbWorkOrders.Text = "Ordres de travail"
        Me.ToolStripButton8.Text = "Alertes"
        Me.ToolStripButton4.Text = "Rapports"
        Me.ToolStripButton6.Text = "Aide"
        For Each Bouton As System.Windows.Forms.ToolStripButton In New System.Windows.Forms.ToolStripButton() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton3, Me.tsbWorkOrders, Me.ToolStripButton8, Me.ToolStripButton4, Me.ToolStripButton6}
            Bouton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Next


        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.tsbWorkOrders.Name = "tsbWorkOrders"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.OutilsToolStripMenuItem.Name = "OutilsToolStripMenuItem"
        Me.NiveauxAccesToolStripMenuItem.Name = "NiveauxAccesToolStripMenuItem"
        Me.UsagersToolStripMenuItem.Name = "UsagersToolStripMenuItem"
        Me.VerouillerMenuItem.Name = "VerouillerMenuItem"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.PersonalisationToolStripMenuItem.Name = "PersonalisationToolStripMenuItem"
        Me.LangueToolStripMenuItem1.Name = "LangueToolStripMenuItem1"
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.AideToolStripMenuItem1.Name = "AideToolStripMenuItem1"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.OutilsToolStripMenuItem1.Name = "OutilsToolStripMenuItem1"
        Me.PleinsDessenceToolStripMenuItem.Name = "PleinsDessenceToolStripMenuItem"
        Me.AutresFraisToolStripMenuItem.Name = "AutresFraisToolStripMenuItem"
        Me.RevenusToolStripMenuItem.Name = "RevenusToolStripMenuItem"
        Me.ListeDesRappelsToolStripMenuItem.Name = "ListeDesRappelsToolStripMenuItem"
        Me.HistoriqueGlobalDesEntretiensToolStripMenuItem.Name = "HistoriqueGlobalDesEntretiensToolStripMenuItem"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.MnuDemoActivationToolStripMenuItem.Name = "MnuDemoActivationToolStripMenuItem"
        Me.cmsGridEntretien.Name = "cmsGridEntretien"
        Me.AffichercacherDesColonnesToolStripMenuItem.Name = "AffichercacherDesColonnesToolStripMenuItem"
        Me.cmsGridListeVehicules.Name = "cmsGridListeVehicules"
        Me.AffichercacherDesColonnesToolStripMenuItem1.Name = "AffichercacherDesColonnesToolStripMenuItem1"
        Me.cmsOngletsVE.Name = "cmsOngletsVE"
        Me.AffichercacherDesOngletsToolStripMenuItem.Name = "AffichercacherDesOngletsToolStripMenuItem"
        Me.cmsGridPieces.Name = "cmsGridPieces"
        Me.tsmiAfficherColonnes.Name = "tsmiAfficherColonnes"
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.cmsGridPleinsEssence.Name = "cmsGridPleinsEssence"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.cmsAutresFrais.Name = "cmsAutresFrais"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.cmsAccidents.Name = "cmsAccidents"
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.cmsPannes.Name = "cmsPannes"
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.cmsVehiculesConduits.Name = "cmsVehiculesConduits"
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.cmsFichiersVehicules.Name = "cmsFichiersVehicules"
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.cmsPneus.Name = "cmsPneus"
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ExporterLesRapportsVersMSExcelToolStripMenuItem.Name = "ExporterLesRapportsVersMSExcelToolStripMenuItem"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.OptionsDeSécuritéToolStripMenuItem.Name = "OptionsDeSécuritéToolStripMenuItem"
        Me.SauvegardeBaseDeDonnéesToolStripMenuItem.Name = "SauvegardeBaseDeDonnéesToolStripMenuItem"
        Me.RestaurationBaseDeDonnéesToolStripMenuItem.Name = "RestaurationBaseDeDonnéesToolStripMenuItem"
        Me.ParamètresGlobauxToolStripMenuItem.Name = "ParamètresGlobauxToolStripMenuItem"
        Me.TutorielsVidéoEnLigneToolStripMenuItem.Name = "TutorielsVidéoEnLigneToolStripMenuItem"
        Me.VérifierLesMisesÀJourToolStripMenuItem.Name = "VérifierLesMisesÀJourToolStripMenuItem"
        Me.SoumettreUnProblèmeToolStripMenuItem.Name = "SoumettreUnProblèmeToolStripMenuItem"
        Me.ÀProposToolStripMenuItem.Name = "ÀProposToolStripMenuItem"
        Me.GestionDesRelevésToolStripMenuItem.Name = "GestionDesRelevésToolStripMenuItem"
        Me.RéparationsToolStripMenuItem.Name = "RéparationsToolStripMenuItem"
        Me.ImportationDeDonnéesToolStripMenuItem.Name = "ImportationDeDonnéesToolStripMenuItem"
        Me.MarquéCommeÉtantVérifiéToolStripMenuItem.Name = "MarquéCommeÉtantVérifiéToolStripMenuItem"
        Me.MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem.Name = "MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem"
        Me.ModifierLétatDeLalerteToolStripMenuItem.Name = "ModifierLétatDeLalerteToolStripMenuItem"
        Me.CréerUnVéhiculeToolStripMenuItem.Name = "CréerUnVéhiculeToolStripMenuItem"
        Me.CréerUnEntretienmaîtreToolStripMenuItem.Name = "CréerUnEntretienmaîtreToolStripMenuItem"
        Me.CréerEtAppliquerUneListeDentretiensÀUnVéhiculeToolStripMenuItem.Name = "CréerEtAppliquerUneListeDentretiensÀUnVéhiculeToolStripMenuItem"
        Me.CréerUnGroupeDeVéhiculesToolStripMenuItem.Name = "CréerUnGroupeDeVéhiculesToolStripMenuItem"
        Me.ImportationPersonnaliséeDeFichiersExcelToolStripMenuItem.Name = "ImportationPersonnaliséeDeFichiersExcelToolStripMenuItem"
        Me.ImportationRelevéDodomètresToolStripMenuItem.Name = "ImportationRelevéDodomètresToolStripMenuItem"

        '
        'Menus contextuels des grilles et des onglets
        '
        Me.cmsGridListeVehicules.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichercacherDesColonnesToolStripMenuItem1})
        Me.AffichercacherDesColonnesToolStripMenuItem1.Text = "Afficher/cacher des colonnes..."
        Me.cmsOngletsVE.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichercacherDesOngletsToolStripMenuItem})
        Me.AffichercacherDesOngletsToolStripMenuItem.Text = "Afficher/cacher des onglets..."
        Me.cmsGridEntretien.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichercacherDesColonnesToolStripMenuItem})
        Me.AffichercacherDesColonnesToolStripMenuItem.Text = "Afficher/cacher des colonnes..."
        Me.cmsGridPieces.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAfficherColonnes})
        Me.tsmiAfficherColonnes.Text = "Afficher/cacher des colonnes..."
        Me.cmsGridPleinsEssence.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3})
        Me.ToolStripMenuItem3.Text = "Afficher/cacher des colonnes..."
        Me.cmsAutresFrais.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4})
        Me.ToolStripMenuItem4.Text = "Afficher/cacher des colonnes..."
        Me.cmsAccidents.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5})
        Me.ToolStripMenuItem5.Text = "Afficher/cacher des colonnes..."
        Me.cmsPannes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripSeparator11, Me.ToolStripMenuItem15, Me.ToolStripMenuItem14})
        Me.ToolStripMenuItem6.Text = "Afficher/cacher des colonnes..."
        Me.ToolStripMenuItem15.Text = "Afficher l'ordre de travail"
        Me.ToolStripMenuItem14.Text = "Imprimer l'ordre de travail"
        Me.cmsVehiculesConduits.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8})
        Me.ToolStripMenuItem8.Text = "Afficher/cacher des colonnes..."
        Me.cmsFichiersVehicules.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9})
        Me.ToolStripMenuItem9.Text = "Afficher/cacher des colonnes..."
        Me.cmsPneus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10})
        Me.ToolStripMenuItem10.Text = "Afficher/cacher des colonnes..."
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarquéCommeÉtantVérifiéToolStripMenuItem, Me.MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem, Me.ModifierLétatDeLalerteToolStripMenuItem})
        Me.MarquéCommeÉtantVérifiéToolStripMenuItem.Text = "Marquer les alertes sélectionnées comme étant reconnues"
        Me.MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem.Text = "Marquer les alertes sélectionnées comme étant non reconnues"
        Me.ModifierLétatDeLalerteToolStripMenuItem.Text = "Modifier l'état de l'alerte..."

        '
        'Minuteries (démarrées par Frm_Main_Load)
        '
        Me.TimerVerouillage.Interval = 1000         'compte les secondes d'inactivité (comparées aux minutes * 60)
        Me.TimerVerifActivite.Interval = 1000       'remet le compte à zéro sur une activité de la souris
        Me.Tim_AjoutLocations.Interval = 60000      'une minute par tour de MinutesTimerTransactionsLocation
        Me.TimerVerifAvert.Interval = 10000
        Me.TimerAvertFlash.Interval = 500
        Me.TimerVerifWO.Interval = 10000
        Me.TimerWOFlash.Interval = 500
        Me.TimerWOGridFlash.Interval = 1000
        Me.timVerifMAJMatin.Interval = 60000

        '
        'GroupBox1 : critères de recherche de la liste des véhicules (à gauche)
        '
        Placer(Me, Me.GroupBox1, "GroupBox1", 0, 49, 235, 771, "Recherche")
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Dim LblAff_Rech() As Label = {Me.LblAff_Rech0, Me.LblAff_Rech1, Me.LblAff_Rech2, Me.LblAff_Rech3, Me.LblAff_Rech4, Me.LblAff_Rech5, Me.LblAff_Rech6, Me.LblAff_Rech7, Me.LblAff_Rech8, Me.LblAff_Rech9, Me.LblAff_Rech10, Me.LblAff_Rech11, Me.LblAff_Rech12, Me.LblAff_Rech13, Me.LblAff_Rech14, Me.LblAff_Rech15}
        Dim Txt_Rech() As TextBox = {Me.Txt_Rech0, Me.Txt_Rech1, Me.Txt_Rech2, Me.Txt_Rech3, Me.Txt_Rech4, Me.Txt_Rech5, Me.Txt_Rech6, Me.Txt_Rech7, Me.Txt_Rech8, Me.Txt_Rech9, Me.Txt_Rech10, Me.Txt_Rech11, Me.Txt_Rech12, Me.Txt_Rech13, Me.Txt_Rech14, Me.Txt_Rech15}
        Dim sTitresRech() As String = {"# d'unité :", "Type :", "Marque :", "Modèle :", "Année :", "Plaque :", "Département :", "Groupe :", "# de série :", "Conducteur :", "Utilisateur 1 :", "Utilisateur 2 :", "Personnalisé 1 :", "Personnalisé 2 :", "Personnalisé 3 :", "Personnalisé 4 :"}
        For i = 0 To 15
            Placer(Me.GroupBox1, LblAff_Rech(i), "LblAff_Rech" & i.ToString, 6, 23 + i * 26, 92, 18, sTitresRech(i))
            Placer(Me.GroupBox1, Txt_Rech(i), "Txt_Rech" & i.ToString, 100, 20 + i * 26, 128, 20)
            Txt_Rech(i).TabIndex = i
        Next
        'Le type, le département et le groupe se choisissent dans leur liste (0 = tous); leur zone de texte reste vide
        Placer(Me.GroupBox1, Me.ComboBox_Rech1, "ComboBox_Rech1", 100, 20 + 1 * 26, 128, 21)
        Placer(Me.GroupBox1, Me.ComboBox_Rech2, "ComboBox_Rech2", 100, 20 + 6 * 26, 128, 21)
        Placer(Me.GroupBox1, Me.ComboBox_Rech3, "ComboBox_Rech3", 100, 20 + 7 * 26, 128, 21)
        Me.Txt_Rech1.Visible = False
        Me.Txt_Rech6.Visible = False
        Me.Txt_Rech7.Visible = False
        For Each Combo As ComboBox In New ComboBox() {Me.ComboBox_Rech1, Me.ComboBox_Rech2, Me.ComboBox_Rech3}
            Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Next
        Me.ComboBox_Rech1.TabIndex = 1
        Me.ComboBox_Rech2.TabIndex = 6
        Me.ComboBox_Rech3.TabIndex = 7
        Placer(Me.GroupBox1, Me.ChkBoxInactif, "ChkBoxInactif", 8, 20 + 16 * 26 + 4, 220, 20, "Afficher les véhicules inactifs")
        Me.ChkBoxInactif.TabIndex = 16

        '
        'SplitContainer2 : liste des véhicules (Panel1) et fiche du véhicule (Panel2)
        '
        Placer(Me, Me.SplitContainer2, "SplitContainer2", 235, 49, 1065, 771)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.SplitterWidth = 4
        Me.SplitContainer2.SplitterDistance = 400
        Me.SplitContainer2.Panel1.Name = "Panel1"
        Me.SplitContainer2.Panel2.Name = "Panel2"
        Dim Liste As Control = Me.SplitContainer2.Panel1
        Placer(Liste, Me.Lbl_RecCnt, "Lbl_RecCnt", 4, 4, 392, 18, "Aucun")
        Me.Lbl_RecCnt.Anchor = HautLarge
        Placer(Liste, Me.DataGridView1, "DataGridView1", 0, 24, 400, 707, "", Tout)
        Me.DataGridView1.ContextMenuStrip = Me.cmsGridListeVehicules
        Placer(Liste, Me.btnAjouter, "btnAjouter", 4, 737, 92, 28, "&Ajouter", Bas)
        Placer(Liste, Me.btnModifier, "btnModifier", 100, 737, 92, 28, "&Modifier", Bas)
        Placer(Liste, Me.btnSupprimer, "btnSupprimer", 196, 737, 92, 28, "&Supprimer", Bas)
        Placer(Liste, Me.btnQuitter, "btnQuitter", 304, 737, 92, 28, "&Quitter", AnchorStyles.Bottom Or AnchorStyles.Right)
        'Button4 : essai d'insertion de 1 001 pleins, jamais relié à un événement
        Placer(Liste, Me.Button4, "Button4", 304, 700, 92, 28, "Button4", AnchorStyles.Bottom Or AnchorStyles.Right)
        Me.Button4.Visible = False

        Placer(Me.SplitContainer2.Panel2, Me.TabControl1, "TabControl1", 0, 0, 661, 771)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Multiline = True
        'Chaque rangée d'onglets est ajustée à la largeur du contrôle, sans onglet au-delà du bord droit
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.ContextMenuStrip = Me.cmsOngletsVE

        'Onglets de la fiche, dans l'ordre d'affichage
        Dim Onglets() As TabPage = {Me.tpGeneral, Me.tpAssurancesEtDivers, Me.tpFraisLocation, Me.tpProgrammeEntretien, Me.tpEntretiensEffectues, Me.tpWorkOrders, Me.tpPannes, Me.tpPieces, Me.tpPleinsEssence, Me.tpPneus, Me.tpAutresFrais, Me.tpRevenus, Me.tpLivraisons, Me.tpRelevesOdometre, Me.tpConducteurs, Me.tpAccidents, Me.tpDocuments, Me.tpAlertes}
        Dim sNomsOnglets() As String = {"tpGeneral", "tpAssurancesEtDivers", "tpFraisLocation", "tpProgrammeEntretien", "tpEntretiensEffectues", "tpWorkOrders", "tpPannes", "tpPieces", "tpPleinsEssence", "tpPneus", "tpAutresFrais", "tpRevenus", "tpLivraisons", "tpRelevesOdometre", "tpConducteurs", "tpAccidents", "tpDocuments", "tpAlertes"}
        Dim sTitresOnglets() As String = {"Général", "Assurances et divers", "Achat / location", "Programme d'entretien", "Entretiens effectués", "Ordre de travail", "Pannes", "Pièces et garanties", "Pleins d'essence", "Pneus", "Autres frais", "Revenus", "Livraisons", "Relevés d'odomètre", "Conducteurs", "Accidents", "Documents", "Alertes"}
        For i = 0 To Onglets.Length - 1
            Onglets(i).SuspendLayout()
            Onglets(i).Name = sNomsOnglets(i)
            Onglets(i).Text = sTitresOnglets(i)
            Onglets(i).Size = New System.Drawing.Size(653, 690)
            Onglets(i).UseVisualStyleBackColor = True
            Me.TabControl1.TabPages.Add(Onglets(i))
        Next

        '
        'tpGeneral
        '
        Dim Onglet As Control = Me.tpGeneral
        PlacerChamp(Onglet, 0, Me.LblAff_Feuille0, Me.Lbl_Feuille0, 8, 10, 150, 150, "# d'unité :")
        PlacerChamp(Onglet, 1, Me.LblAff_Feuille1, Me.Lbl_Feuille1, 8, 32, 150, 150, "Type de véhicule :")
        PlacerChamp(Onglet, 2, Me.LblAff_Feuille2, Me.Lbl_Feuille2, 8, 54, 150, 150, "Marque :")
        PlacerChamp(Onglet, 3, Me.LblAff_Feuille3, Me.Lbl_Feuille3, 8, 76, 150, 150, "Modèle :")
        PlacerChamp(Onglet, 4, Me.LblAff_Feuille4, Me.Lbl_Feuille4, 8, 98, 150, 150, "Année :")
        PlacerChamp(Onglet, 7, Me.LblAff_Feuille7, Me.Lbl_Feuille7, 8, 120, 150, 150, "# de série :")
        PlacerChamp(Onglet, 8, Me.LblAff_Feuille8, Me.Lbl_Feuille8, 8, 142, 150, 150, "Couleur :")
        PlacerChamp(Onglet, 11, Me.LblAff_Feuille11, Me.Lbl_Feuille11, 8, 164, 150, 150, "Département :")
        PlacerChamp(Onglet, 43, Me.LblAff_Feuille43, Me.Lbl_Feuille43, 8, 186, 150, 150, "Groupe :")
        PlacerChamp(Onglet, 18, Me.LblAff_Feuille18, Me.Lbl_Feuille18, 8, 208, 150, 150, "Carburant :")
        PlacerChamp(Onglet, 24, Me.LblAff_Feuille24, Me.Lbl_Feuille24, 8, 230, 150, 150, "Odomètre en :")
        PlacerChamp(Onglet, 23, Me.LblAff_Feuille23, Me.Lbl_Feuille23, 8, 252, 150, 150, "Taux horaire facturé :")
        PlacerChamp(Onglet, 54, Me.LblAff_Feuille54, Me.Lbl_Feuille54, 8, 274, 150, 150, "Capacité de chargement :")
        PlacerChamp(Onglet, 50, Me.LblAff_Feuille50, Me.Lbl_Feuille50, 8, 304, 150, 150, "Champ personnalisé 1 :")
        PlacerChamp(Onglet, 51, Me.LblAff_Feuille51, Me.Lbl_Feuille51, 8, 326, 150, 150, "Champ personnalisé 2 :")
        PlacerChamp(Onglet, 52, Me.LblAff_Feuille52, Me.Lbl_Feuille52, 8, 348, 150, 150, "Champ personnalisé 3 :")
        PlacerChamp(Onglet, 53, Me.LblAff_Feuille53, Me.Lbl_Feuille53, 8, 370, 150, 150, "Champ personnalisé 4 :")
        PlacerChamp(Onglet, 21, Me.LblAff_Feuille21, Me.Lbl_Feuille21, 8, 446, 150, 480, "Note :")
        Me.Lbl_Feuille21.Height = 80
        Me.Lbl_Feuille21.Anchor = HautLarge
        'Champ 22 (veInactif, type bool) : visible seulement quand le véhicule est inactif
        PlacerChamp(Onglet, 22, Me.LblAff_Feuille22, Me.Lbl_Feuille22, 330, 10, 0, 300, "")
        Me.LblAff_Feuille22.Visible = False
        Me.Lbl_Feuille22.Text = "VÉHICULE INACTIF"
        Me.Lbl_Feuille22.ForeColor = Color.Red
        Me.Lbl_Feuille22.Font = New Font(Me.Font, FontStyle.Bold)
        'Champ 19 (vePhoto1, type image)
        Placer(Onglet, Me.PictureBox19, "PictureBox19", 420, 32, 220, 150)
        Me.PictureBox19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Placer(Onglet, Me.GroupBox2, "GroupBox2", 330, 190, 315, 70, "Immatriculation")
        PlacerChamp(Me.GroupBox2, 5, Me.LblAff_Feuille5, Me.Lbl_Feuille5, 8, 18, 120, 170, "Plaque :")
        PlacerChamp(Me.GroupBox2, 6, Me.LblAff_Feuille6, Me.Lbl_Feuille6, 8, 40, 120, 170, "Renouvellement :")
        Placer(Onglet, Me.GroupBox4, "GroupBox4", 330, 266, 315, 70, "Champs utilisateur")
        PlacerChamp(Me.GroupBox4, 9, Me.LblAff_Feuille9, Me.Lbl_Feuille9, 8, 18, 120, 170, "Champ utilisateur 1 :")
        PlacerChamp(Me.GroupBox4, 10, Me.LblAff_Feuille10, Me.Lbl_Feuille10, 8, 40, 120, 170, "Champ utilisateur 2 :")
        Placer(Onglet, Me.GroupBox3, "GroupBox3", 330, 342, 315, 94, "Conducteur")
        PlacerChamp(Me.GroupBox3, 42, Me.LblAff_Feuille42, Me.Lbl_Feuille42, 8, 18, 120, 170, "Nom :")
        PlacerChamp(Me.GroupBox3, 44, Me.LblAff_Feuille44, Me.Lbl_Feuille44, 8, 40, 120, 170, "Numéro :")
        PlacerChamp(Me.GroupBox3, 45, Me.LblAff_Feuille45, Me.Lbl_Feuille45, 8, 62, 120, 170, "Téléphone :")

        '
        'tpAssurancesEtDivers
        '
        Onglet = Me.tpAssurancesEtDivers
        Placer(Onglet, Me.GroupBox6, "GroupBox6", 6, 6, 641, 162, "Assurance", HautLarge)
        PlacerChamp(Me.GroupBox6, 12, Me.LblAff_Feuille12, Me.Lbl_Feuille12, 8, 20, 170, 200, "Assureur :")
        PlacerChamp(Me.GroupBox6, 13, Me.LblAff_Feuille13, Me.Lbl_Feuille13, 8, 42, 170, 200, "Compagnie d'assurance :")
        PlacerChamp(Me.GroupBox6, 14, Me.LblAff_Feuille14, Me.Lbl_Feuille14, 8, 64, 170, 200, "# de police :")
        PlacerChamp(Me.GroupBox6, 16, Me.LblAff_Feuille16, Me.Lbl_Feuille16, 8, 86, 170, 200, "Date :")
        PlacerChamp(Me.GroupBox6, 17, Me.LblAff_Feuille17, Me.Lbl_Feuille17, 8, 108, 170, 200, "Date d'expiration :")
        PlacerChamp(Me.GroupBox6, 15, Me.LblAff_Feuille15, Me.Lbl_Feuille15, 8, 130, 170, 440, "Note :")
        Placer(Onglet, Me.GroupBox7, "GroupBox7", 6, 174, 641, 96, "Visite technique (inspection)", HautLarge)
        PlacerChamp(Me.GroupBox7, 39, Me.LblAff_Feuille39, Me.Lbl_Feuille39, 8, 20, 170, 440, "Description :")
        PlacerChamp(Me.GroupBox7, 40, Me.LblAff_Feuille40, Me.Lbl_Feuille40, 8, 42, 170, 200, "Date :")
        PlacerChamp(Me.GroupBox7, 41, Me.LblAff_Feuille41, Me.Lbl_Feuille41, 8, 64, 170, 200, "Date d'expiration :")
        Placer(Onglet, Me.GroupBox8, "GroupBox8", 6, 276, 641, 118, "Permis du véhicule", HautLarge)
        Placer(Me.GroupBox8, Me.Label7, "Label7", 8, 20, 170, 18, "Référence :")
        PlacerChamp(Me.GroupBox8, 46, Nothing, Me.Lbl_Feuille46, 8, 20, 170, 440, "")
        Placer(Me.GroupBox8, Me.Label8, "Label8", 8, 42, 170, 18, "Date :")
        PlacerChamp(Me.GroupBox8, 48, Nothing, Me.Lbl_Feuille48, 8, 42, 170, 200, "")
        Placer(Me.GroupBox8, Me.Label9, "Label9", 8, 64, 170, 18, "Date d'expiration :")
        PlacerChamp(Me.GroupBox8, 49, Nothing, Me.Lbl_Feuille49, 8, 64, 170, 200, "")
        Placer(Me.GroupBox8, Me.Label13, "Label13", 8, 86, 170, 18, "Note :")
        PlacerChamp(Me.GroupBox8, 47, Nothing, Me.Lbl_Feuille47, 8, 86, 170, 440, "")

        '
        'tpFraisLocation : achat, location et paiements
        '
        Onglet = Me.tpFraisLocation
        Placer(Onglet, Me.GroupBox5, "GroupBox5", 6, 6, 641, 162, "Achat", HautLarge)
        PlacerChamp(Me.GroupBox5, 30, Me.LblAff_Feuille30, Me.Lbl_Feuille30, 8, 20, 130, 170, "Acquisition :")
        PlacerChamp(Me.GroupBox5, 25, Me.LblAff_Feuille25, Me.Lbl_Feuille25, 8, 42, 130, 170, "Date d'achat :")
        PlacerChamp(Me.GroupBox5, 26, Me.LblAff_Feuille26, Me.Lbl_Feuille26, 8, 64, 130, 170, "Coût d'achat :")
        PlacerChamp(Me.GroupBox5, 27, Me.LblAff_Feuille27, Me.Lbl_Feuille27, 8, 86, 130, 170, "Odomètre à l'achat :")
        PlacerChamp(Me.GroupBox5, 20, Me.LblAff_Feuille20, Me.Lbl_Feuille20, 8, 130, 130, 490, "Note :")
        PlacerChamp(Me.GroupBox5, 28, Me.LblAff_Feuille28, Me.Lbl_Feuille28, 320, 20, 130, 180, "Fin de la garantie :")
        PlacerChamp(Me.GroupBox5, 29, Me.LblAff_Feuille29, Me.Lbl_Feuille29, 320, 42, 130, 180, "Fournisseur :")
        Placer(Me.GroupBox5, Me.Label2, "Label2", 320, 64, 130, 18, "Montant payé :")
        Placer(Me.GroupBox5, Me.Lbl_MontantPaye, "Lbl_MontantPaye", 452, 64, 180, 18)
        Placer(Me.GroupBox5, Me.Label3, "Label3", 320, 86, 130, 18, "Reste à payer :")
        Placer(Me.GroupBox5, Me.Lbl_ResteAPayer, "Lbl_ResteAPayer", 452, 86, 180, 18)
        PlacerChamp(Onglet, 32, Me.LblAff_Feuille32, Me.Lbl_Feuille32, 14, 174, 160, 460, "Paiements :")
        PlacerChamp(Onglet, 31, Me.LblAff_Feuille31, Me.Lbl_Feuille31, 14, 196, 160, 140, "Jours entre paiements :")
        PlacerChamp(Onglet, 33, Me.LblAff_Feuille33, Me.Lbl_Feuille33, 14, 218, 160, 140, "À partir du :")
        PlacerChamp(Onglet, 34, Me.LblAff_Feuille34, Me.Lbl_Feuille34, 14, 240, 160, 140, "Jusqu'au :")
        PlacerChamp(Onglet, 35, Me.LblAff_Feuille35, Me.Lbl_Feuille35, 14, 262, 160, 140, "Indéfiniment :")
        Me.Lbl_Feuille35.Text = "Oui"
        PlacerChamp(Onglet, 36, Me.LblAff_Feuille36, Me.Lbl_Feuille36, 330, 196, 130, 170, "Montant par défaut :")
        PlacerChamp(Onglet, 37, Me.LblAff_Feuille37, Me.Lbl_Feuille37, 330, 218, 130, 170, "Réf. par défaut :")
        PlacerChamp(Onglet, 38, Me.LblAff_Feuille38, Me.Lbl_Feuille38, 330, 240, 130, 170, "Note par défaut :")
        Placer(Onglet, Me.Label1, "Label1", 6, 288, 300, 18, "Paiements de location")
        Placer(Onglet, Me.dgvPaiements, "dgvPaiements", 6, 308, 641, 338, "", Tout)
        Placer(Onglet, Me.btnAjouterPaiement, "btnAjouterPaiement", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Onglet, Me.btnModifierPaiement, "btnModifierPaiement", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Onglet, Me.btnSupprimerPaiement, "btnSupprimerPaiement", 194, 652, 90, 28, "Supprimer", Bas)

        '
        'tpProgrammeEntretien
        '
        Onglet = Me.tpProgrammeEntretien
        Placer(Onglet, Me.Lbl_OdometreEnCours, "Lbl_OdometreEnCours", 6, 6, 400, 18, "Odomètre en cours :")
        Placer(Onglet, Me.Lbl_DateLectureOdo, "Lbl_DateLectureOdo", 6, 24, 400, 18, "Dernière lecture effectuée le :")
        Placer(Onglet, Me.LinkLabel1, "LinkLabel1", 407, 6, 240, 18, "Appliquer une liste d'entretiens", HautDroite)
        Me.LinkLabel1.AutoSize = True
        Placer(Onglet, Me.dgvProgrammeEntretien, "dgvProgrammeEntretien", 6, 46, 641, 600, "", Tout)
        Placer(Onglet, Me.btnAjouterProgrammeEntretien, "btnAjouterProgrammeEntretien", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Onglet, Me.btnModifierProgrammeEntretien, "btnModifierProgrammeEntretien", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Onglet, Me.btnSupprimerProgrammeEntretien, "btnSupprimerProgrammeEntretien", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Onglet, Me.btnEntretienComplete, "btnEntretienComplete", 300, 652, 130, 28, "Entretien effectué", Bas)
        Placer(Onglet, Me.btnAnnulerEntretien, "btnAnnulerEntretien", 434, 652, 130, 28, "Annuler l'entretien", Bas)

        '
        'tpEntretiensEffectues : entretiens et leur détail
        '
        Onglet = Me.tpEntretiensEffectues
        Placer(Onglet, Me.Label4, "Label4", 6, 4, 300, 18, "Entretiens effectués")
        Placer(Onglet, Me.dgvEntretiens, "dgvEntretiens", 6, 22, 641, 290, "", HautLarge)
        Me.dgvEntretiens.ContextMenuStrip = Me.cmsGridEntretien
        Placer(Onglet, Me.btnAjouterEntretien, "btnAjouterEntretien", 6, 318, 90, 28, "Ajouter")
        Placer(Onglet, Me.btnModifierEntretien, "btnModifierEntretien", 100, 318, 90, 28, "Modifier")
        Placer(Onglet, Me.btnSupprimerEntretien, "btnSupprimerEntretien", 194, 318, 90, 28, "Supprimer")
        Placer(Onglet, Me.Label5, "Label5", 6, 354, 400, 18, "Détail de l'entretien (pièces, main-d'œuvre et autres frais)")
        Placer(Onglet, Me.dgvDetailEntretiens, "dgvDetailEntretiens", 6, 372, 641, 274, "", Tout)
        Placer(Onglet, Me.btnAjouterDetailEntretien, "btnAjouterDetailEntretien", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Onglet, Me.btnModifierDetailEntretien, "btnModifierDetailEntretien", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Onglet, Me.btnSupprimerDetailEntretien, "btnSupprimerDetailEntretien", 194, 652, 90, 28, "Supprimer", Bas)

        '
        'tpWorkOrders : ordres de travail et leur détail, légende des couleurs d'état
        '
        Onglet = Me.tpWorkOrders
        Placer(Onglet, Me.Label23, "Label23", 6, 4, 150, 18, "Ordres de travail")
        Placer(Onglet, Me.Label25, "Label25", 250, 4, 14, 14)
        Me.Label25.BackColor = Color.Yellow
        Placer(Onglet, Me.Label26, "Label26", 266, 4, 70, 16, "En attente")
        Placer(Onglet, Me.Label27, "Label27", 340, 4, 14, 14)
        Me.Label27.BackColor = Color.LightSteelBlue
        Placer(Onglet, Me.Label28, "Label28", 356, 4, 70, 16, "En cours")
        Placer(Onglet, Me.Label29, "Label29", 430, 4, 14, 14)
        Me.Label29.BackColor = Color.LawnGreen
        Placer(Onglet, Me.Label30, "Label30", 446, 4, 70, 16, "Fermé")
        Placer(Onglet, Me.Label31, "Label31", 520, 4, 14, 14)
        Me.Label31.BackColor = Color.Tomato
        Placer(Onglet, Me.Label32, "Label32", 536, 4, 80, 16, "En retard")
        Placer(Onglet, Me.dgvWorkOrders, "dgvWorkOrders", 6, 22, 641, 290, "", HautLarge)
        Me.dgvWorkOrders.ContextMenuStrip = Me.cmsPannes
        Placer(Onglet, Me.btnAjouterWorkOrders, "btnAjouterWorkOrders", 6, 318, 90, 28, "Ajouter")
        Placer(Onglet, Me.btnModifierWorkOrders, "btnModifierWorkOrders", 100, 318, 90, 28, "Modifier")
        Placer(Onglet, Me.btnSupprimerWorkOrders, "btnSupprimerWorkOrders", 194, 318, 90, 28, "Supprimer")
        Placer(Onglet, Me.btnConvertEntretienEffectue, "btnConvertEntretienEffectue", 300, 318, 210, 28, "Convertir en entretien effectué")
        Placer(Onglet, Me.Label24, "Label24", 6, 354, 400, 18, "Détail de l'ordre de travail")
        Placer(Onglet, Me.dgvDetailWorkOrders, "dgvDetailWorkOrders", 6, 372, 641, 274, "", Tout)
        Placer(Onglet, Me.btnAjouterDetailWorkOrders, "btnAjouterDetailWorkOrders", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Onglet, Me.btnModifierDetailWorkOrders, "btnModifierDetailWorkOrders", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Onglet, Me.btnSupprimerDetailWorkOrders, "btnSupprimerDetailWorkOrders", 194, 652, 90, 28, "Supprimer", Bas)

        '
        'tpPannes : pannes et leur détail
        '
        Onglet = Me.tpPannes
        Placer(Onglet, Me.Label20, "Label20", 6, 4, 300, 18, "Pannes")
        Placer(Onglet, Me.dgvPannes, "dgvPannes", 6, 22, 641, 290, "", HautLarge)
        Me.dgvPannes.ContextMenuStrip = Me.cmsPannes
        Placer(Onglet, Me.btnAjouterPannes, "btnAjouterPannes", 6, 318, 90, 28, "Ajouter")
        Placer(Onglet, Me.btnModifierPannes, "btnModifierPannes", 100, 318, 90, 28, "Modifier")
        Placer(Onglet, Me.btnSupprimerPannes, "btnSupprimerPannes", 194, 318, 90, 28, "Supprimer")
        Placer(Onglet, Me.Label21, "Label21", 6, 354, 400, 18, "Détail de la panne")
        Placer(Onglet, Me.dgvDetailPannes, "dgvDetailPannes", 6, 372, 641, 274, "", Tout)
        Placer(Onglet, Me.btnAjouterDetailPannes, "btnAjouterDetailPannes", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Onglet, Me.btnModifierDetailPannes, "btnModifierDetailPannes", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Onglet, Me.btnSupprimerDetailPannes, "btnSupprimerDetailPannes", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Onglet, Me.Button7, "Button7", 300, 652, 90, 28, "Button7", Bas)
        Me.Button7.Visible = False

        '
        'tpPieces : pièces utilisées et garanties
        '
        Onglet = Me.tpPieces
        Placer(Onglet, Me.Label6, "Label6", 6, 4, 14, 14)
        Me.Label6.BackColor = Color.SpringGreen
        Placer(Onglet, Me.Label10, "Label10", 22, 4, 120, 16, "Sous garantie")
        Placer(Onglet, Me.Label11, "Label11", 150, 4, 14, 14)
        Me.Label11.BackColor = Color.DarkOrange
        Placer(Onglet, Me.Label12, "Label12", 166, 4, 140, 16, "Garantie expirée")
        Placer(Onglet, Me.dgvPieces, "dgvPieces", 6, 24, 641, 622, "", Tout)
        Me.dgvPieces.ContextMenuStrip = Me.cmsGridPieces
        Placer(Onglet, Me.btnAjouterPieces, "btnAjouterPieces", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Onglet, Me.btnModifierPieces, "btnModifierPieces", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Onglet, Me.btnSupprimerPieces, "btnSupprimerPieces", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Onglet, Me.btnAccesEntretien, "btnAccesEntretien", 300, 652, 150, 28, "Voir l'entretien", Bas)
        Placer(Onglet, Me.Button3, "Button3", 460, 652, 90, 28, "Button3", Bas)
        Me.Button3.Visible = False

        '
        'tpPleinsEssence
        '
        Onglet = Me.tpPleinsEssence
        Placer(Onglet, Me.dgvPleinsEssence, "dgvPleinsEssence", 6, 6, 641, 610, "", Tout)
        Me.dgvPleinsEssence.ContextMenuStrip = Me.cmsGridPleinsEssence
        Placer(Onglet, Me.Label22, "Label22", 6, 624, 160, 18, "Consommation moyenne :", Bas)
        Placer(Onglet, Me.lblConsomm1, "lblConsomm1", 170, 624, 180, 18, "", Bas)
        Placer(Onglet, Me.lblConsomm2, "lblConsomm2", 356, 624, 200, 18, "", Bas)
        Placer(Onglet, Me.btnAjouterPleinsEssence, "btnAjouterPleinsEssence", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Onglet, Me.btnModifierPleinsEssence, "btnModifierPleinsEssence", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Onglet, Me.btnSupprimerPleinsEssence, "btnSupprimerPleinsEssence", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Onglet, Me.btnImportExcel, "btnImportExcel", 300, 652, 150, 28, "Importer (Excel)...", Bas)

        '
        'Onglets d'une seule grille avec Ajouter, Modifier et Supprimer
        '
        Placer(Me.tpPneus, Me.dgvPneus, "dgvPneus", 6, 6, 641, 640, "", Tout)
        Me.dgvPneus.ContextMenuStrip = Me.cmsPneus
        Placer(Me.tpPneus, Me.btnAjouterPneus, "btnAjouterPneus", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Me.tpPneus, Me.btnModifierPneus, "btnModifierPneus", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Me.tpPneus, Me.btnSupprimerPneus, "btnSupprimerPneus", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Me.tpAutresFrais, Me.dgvAutresFrais, "dgvAutresFrais", 6, 6, 641, 640, "", Tout)
        Me.dgvAutresFrais.ContextMenuStrip = Me.cmsAutresFrais
        Placer(Me.tpAutresFrais, Me.btnAjouterAutresFrais, "btnAjouterAutresFrais", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Me.tpAutresFrais, Me.btnModifierAutresFrais, "btnModifierAutresFrais", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Me.tpAutresFrais, Me.btnSupprimerAutresFrais, "btnSupprimerAutresFrais", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Me.tpRevenus, Me.dgvRevenus, "dgvRevenus", 6, 6, 641, 640, "", Tout)
        Placer(Me.tpRevenus, Me.btnAjouterRevenus, "btnAjouterRevenus", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Me.tpRevenus, Me.btnModifierRevenus, "btnModifierRevenus", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Me.tpRevenus, Me.btnSupprimerRevenus, "btnSupprimerRevenus", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Me.tpLivraisons, Me.dgvLivraisons, "dgvLivraisons", 6, 6, 641, 640, "", Tout)
        Placer(Me.tpLivraisons, Me.btnAjouterLivraisons, "btnAjouterLivraisons", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Me.tpLivraisons, Me.btnModifierLivraisons, "btnModifierLivraisons", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Me.tpLivraisons, Me.btnSupprimerLivraisons, "btnSupprimerLivraisons", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Me.tpConducteurs, Me.dgvVehiculesConduits, "dgvVehiculesConduits", 6, 6, 641, 640, "", Tout)
        Me.dgvVehiculesConduits.ContextMenuStrip = Me.cmsVehiculesConduits
        Placer(Me.tpConducteurs, Me.btnAjouterVehiculesConduits, "btnAjouterVehiculesConduits", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Me.tpConducteurs, Me.btnModifierVehiculesConduits, "btnModifierVehiculesConduits", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Me.tpConducteurs, Me.btnSupprimerVehiculesConduits, "btnSupprimerVehiculesConduits", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Me.tpAccidents, Me.dgvAccidents, "dgvAccidents", 6, 6, 641, 640, "", Tout)
        Me.dgvAccidents.ContextMenuStrip = Me.cmsAccidents
        Placer(Me.tpAccidents, Me.btnAjouterAccidents, "btnAjouterAccidents", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Me.tpAccidents, Me.btnModifierAccidents, "btnModifierAccidents", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Me.tpAccidents, Me.btnSupprimerAccidents, "btnSupprimerAccidents", 194, 652, 90, 28, "Supprimer", Bas)
        'DataGridView2 : grille inutilisée de l'onglet des accidents
        Placer(Me.tpAccidents, Me.DataGridView2, "DataGridView2", 300, 652, 90, 28, "", Bas)
        Me.DataGridView2.Visible = False
        Placer(Me.tpDocuments, Me.dgvFichiersVehicules, "dgvFichiersVehicules", 6, 6, 641, 640, "", Tout)
        Me.dgvFichiersVehicules.ContextMenuStrip = Me.cmsFichiersVehicules
        Placer(Me.tpDocuments, Me.btnAjouterFichiersVehicules, "btnAjouterFichiersVehicules", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Me.tpDocuments, Me.btnModifierFichiersVehicules, "btnModifierFichiersVehicules", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Me.tpDocuments, Me.btnSupprimerFichiersVehicules, "btnSupprimerFichiersVehicules", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Me.tpDocuments, Me.btnOpenFileDoc, "btnOpenFileDoc", 300, 652, 130, 28, "Ouvrir le fichier", Bas)

        '
        'tpRelevesOdometre
        '
        Onglet = Me.tpRelevesOdometre
        Placer(Onglet, Me.Label14, "Label14", 6, 4, 14, 14)
        Me.Label14.BackColor = Color.Tomato
        Placer(Onglet, Me.Label15, "Label15", 22, 4, 200, 16, "Relevé incohérent")
        Placer(Onglet, Me.dgvReleveOdometre, "dgvReleveOdometre", 6, 24, 641, 622, "", Tout)
        Placer(Onglet, Me.btnAjouterReleveOdometre, "btnAjouterReleveOdometre", 6, 652, 90, 28, "Ajouter", Bas)
        Placer(Onglet, Me.btnModifierReleveOdometre, "btnModifierReleveOdometre", 100, 652, 90, 28, "Modifier", Bas)
        Placer(Onglet, Me.btnSupprimerReleveOdometre, "btnSupprimerReleveOdometre", 194, 652, 90, 28, "Supprimer", Bas)
        Placer(Onglet, Me.btnShowProvRO, "btnShowProvRO", 300, 652, 160, 28, "Afficher la provenance", Bas)
        Placer(Onglet, Me.Button1, "Button1", 470, 652, 90, 28, "Button1", Bas)
        Me.Button1.Visible = False

        '
        'tpAlertes
        '
        Onglet = Me.tpAlertes
        Placer(Onglet, Me.Label16, "Label16", 6, 4, 14, 14)
        Me.Label16.BackColor = Color.Yellow
        Placer(Onglet, Me.Label17, "Label17", 22, 4, 120, 16, "Échéance proche")
        Placer(Onglet, Me.Label18, "Label18", 150, 4, 14, 14)
        Me.Label18.BackColor = Color.Tomato
        Placer(Onglet, Me.Label19, "Label19", 166, 4, 160, 16, "Échue / non reconnue")
        Placer(Onglet, Me.lblMAJAlertes, "lblMAJAlertes", 340, 4, 150, 16, "Mise à jour des alertes...")
        Placer(Onglet, Me.ProgressBarMAJAlertes, "ProgressBarMAJAlertes", 494, 4, 150, 14)
        Me.lblMAJAlertes.Visible = False
        Me.ProgressBarMAJAlertes.Visible = False
        Placer(Onglet, Me.dgvAlertes, "dgvAlertes", 6, 24, 641, 588, "", Tout)
        Me.dgvAlertes.ContextMenuStrip = Me.ContextMenuStrip1
        Placer(Onglet, Me.btnShowProvAlerte, "btnShowProvAlerte", 6, 618, 160, 28, "Afficher la provenance", Bas)
        Placer(Onglet, Me.btnModifierEtatAlerte, "btnModifierEtatAlerte", 170, 618, 140, 28, "Modifier l'état...", Bas)
        Placer(Onglet, Me.btnModifierAlertes, "btnModifierAlertes", 314, 618, 90, 28, "Modifier", Bas)
        Me.btnModifierAlertes.Visible = False
        Placer(Onglet, Me.btnMarquerVerifie, "btnMarquerVerifie", 6, 652, 190, 28, "Marquer comme reconnue(s)", Bas)
        Placer(Onglet, Me.btnMarquerNonVerifie, "btnMarquerNonVerifie", 200, 652, 210, 28, "Marquer comme non reconnue(s)", Bas)
        Placer(Onglet, Me.btnShow, "btnShow", 420, 652, 110, 28, "Aperçu...", Bas)
        Placer(Onglet, Me.btnPrint, "btnPrint", 534, 652, 110, 28, "Imprimer...", Bas)
        Placer(Onglet, Me.Button2, "Button2", 420, 618, 90, 28, "Button2", Bas)
        Me.Button2.Visible = False

        'Grilles en lecture seule, sélection par ligne entière
        For Each Grille As DataGridView In New DataGridView() {Me.DataGridView1, Me.DataGridView2, Me.dgvPaiements, Me.dgvProgrammeEntretien, Me.dgvEntretiens, Me.dgvDetailEntretiens, Me.dgvWorkOrders, Me.dgvDetailWorkOrders, Me.dgvPannes, Me.dgvDetailPannes, Me.dgvPieces, Me.dgvPleinsEssence, Me.dgvPneus, Me.dgvAutresFrais, Me.dgvRevenus, Me.dgvLivraisons, Me.dgvVehiculesConduits, Me.dgvAccidents, Me.dgvFichiersVehicules, Me.dgvReleveOdometre, Me.dgvAlertes}
            Grille.AllowUserToAddRows = False
            Grille.AllowUserToDeleteRows = False
            Grille.ReadOnly = True
            Grille.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Grille.RowHeadersVisible = False
            Grille.BackgroundColor = SystemColors.Window
        Next

        For i = 0 To Onglets.Length - 1
            Onglets(i).ResumeLayout(False)
        Next
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)

        'Barres en haut, recherche à gauche puis liste et fiche
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.SetChildIndex(Me.SplitContainer2, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
