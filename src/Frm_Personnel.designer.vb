Partial Class Frm_Personnel
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Personnel))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Txt_Rech2 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Txt_Rech5 = New System.Windows.Forms.TextBox
        Me.Txt_Rech4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ChkBox_Inactifs = New System.Windows.Forms.CheckBox
        Me.ChkBox_Actifs = New System.Windows.Forms.CheckBox
        Me.ChkBox_Techniciens = New System.Windows.Forms.CheckBox
        Me.ChkBox_Conducteurs = New System.Windows.Forms.CheckBox
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox
        Me.Txt_Rech3 = New System.Windows.Forms.TextBox
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech3 = New System.Windows.Forms.Label
        Me.LblAff_Rech2 = New System.Windows.Forms.Label
        Me.LblAff_Rech1 = New System.Windows.Forms.Label
        Me.LblAff_Rech0 = New System.Windows.Forms.Label
        Me.cmsPersonnel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AffichercacherDesColonnesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnModifier = New System.Windows.Forms.Button
        Me.btnSupprimer = New System.Windows.Forms.Button
        Me.btnQuitter = New System.Windows.Forms.Button
        Me.btnAjouter = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.cmsVehiculesConduits = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsAccidents = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsFichiersConducteurs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Lbl_RecCnt = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpGeneral = New System.Windows.Forms.TabPage
        Me.Lbl_Feuille17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille26 = New System.Windows.Forms.Label
        Me.Lbl_AffFeuille26 = New System.Windows.Forms.Label
        Me.Lbl_Feuille25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille24 = New System.Windows.Forms.Label
        Me.Lbl_AffFeuille24 = New System.Windows.Forms.Label
        Me.Lbl_Feuille23 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Lbl_Feuille19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Lbl_Feuille7 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Lbl_Feuille6 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Lbl_Feuille3 = New System.Windows.Forms.Label
        Me.Lbl_Feuille2 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Lbl_Feuille1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Lbl_Feuille0 = New System.Windows.Forms.Label
        Me.Lbl_Feuille21 = New System.Windows.Forms.Label
        Me.Lbl_Feuille4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Lbl_Feuille5 = New System.Windows.Forms.Label
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tpContact = New System.Windows.Forms.TabPage
        Me.LblAff_Feuille13 = New System.Windows.Forms.Label
        Me.Lbl_Feuille20 = New System.Windows.Forms.Label
        Me.Lbl_Feuille15 = New System.Windows.Forms.Label
        Me.LblAff_Feuille7 = New System.Windows.Forms.Label
        Me.LblAff_Feuille8 = New System.Windows.Forms.Label
        Me.Lbl_Feuille11 = New System.Windows.Forms.Label
        Me.Lbl_Feuille10 = New System.Windows.Forms.Label
        Me.Lbl_Feuille13 = New System.Windows.Forms.Label
        Me.Lbl_Feuille8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Lbl_Feuille16 = New System.Windows.Forms.Label
        Me.Lbl_Feuille14 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblAff_Feuille12 = New System.Windows.Forms.Label
        Me.Lbl_Feuille18 = New System.Windows.Forms.Label
        Me.Lbl_Feuille9 = New System.Windows.Forms.Label
        Me.LblAff_Feuille5 = New System.Windows.Forms.Label
        Me.LblAff_Feuille4 = New System.Windows.Forms.Label
        Me.Lbl_Feuille12 = New System.Windows.Forms.Label
        Me.LblAff_Feuille3 = New System.Windows.Forms.Label
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label
        Me.tpDivers = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBoxUDF1 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille43 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Lbl_Feuille35 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Lbl_Feuille27 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.GroupBoxUDF8 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille50 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Lbl_Feuille42 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Lbl_Feuille34 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBoxUDF7 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Lbl_Feuille41 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Lbl_Feuille33 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.GroupBoxUDF6 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille48 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Lbl_Feuille40 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Lbl_Feuille32 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.GroupBoxUDF5 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille47 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Lbl_Feuille39 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Lbl_Feuille31 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.GroupBoxUDF4 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille46 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Lbl_Feuille38 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Lbl_Feuille30 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBoxUDF3 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille45 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Lbl_Feuille37 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Lbl_Feuille29 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBoxUDF2 = New System.Windows.Forms.GroupBox
        Me.Lbl_Feuille44 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Lbl_Feuille36 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Lbl_Feuille28 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.tpVehiculesConduits = New System.Windows.Forms.TabPage
        Me.btnModifierVehiculesConduits = New System.Windows.Forms.Button
        Me.btnSupprimerVehiculesConduits = New System.Windows.Forms.Button
        Me.btnAjouterVehiculesConduits = New System.Windows.Forms.Button
        Me.dgvVehiculesConduits = New System.Windows.Forms.DataGridView
        Me.tpAccidents = New System.Windows.Forms.TabPage
        Me.btnModifierAccidents = New System.Windows.Forms.Button
        Me.btnSupprimerAccidents = New System.Windows.Forms.Button
        Me.btnAjouterAccidents = New System.Windows.Forms.Button
        Me.dgvAccidents = New System.Windows.Forms.DataGridView
        Me.tpDocuments = New System.Windows.Forms.TabPage
        Me.btnOpenFileDoc = New System.Windows.Forms.Button
        Me.btnModifierFichiersConducteurs = New System.Windows.Forms.Button
        Me.btnSupprimerFichiersConducteurs = New System.Windows.Forms.Button
        Me.btnAjouterFichiersConducteurs = New System.Windows.Forms.Button
        Me.dgvFichiersConducteurs = New System.Windows.Forms.DataGridView
        Me.tpRapports = New System.Windows.Forms.TabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.PrintControl1 = New DevExpress.XtraPrinting.Control.PrintControl
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnShow = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.radbtnEmplTous = New System.Windows.Forms.RadioButton
        Me.radbtnEmplSel = New System.Windows.Forms.RadioButton
        Me.GroupBoxPeriode = New System.Windows.Forms.GroupBox
        Me.cmbPerMoisAnnee = New System.Windows.Forms.ComboBox
        Me.cmbPerMois = New System.Windows.Forms.ComboBox
        Me.RadBtnPerMois = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtpPerFin = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtpPerDebut = New System.Windows.Forms.DateTimePicker
        Me.cmbPerAnnee = New System.Windows.Forms.ComboBox
        Me.RadBtnPerTous = New System.Windows.Forms.RadioButton
        Me.RadBtnPerPeriode = New System.Windows.Forms.RadioButton
        Me.RadBtnPerAnnee = New System.Windows.Forms.RadioButton
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.cmsPersonnel.SuspendLayout()
        Me.cmsVehiculesConduits.SuspendLayout()
        Me.cmsAccidents.SuspendLayout()
        Me.cmsFichiersConducteurs.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tpContact.SuspendLayout()
        Me.tpDivers.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBoxUDF1.SuspendLayout()
        Me.GroupBoxUDF8.SuspendLayout()
        Me.GroupBoxUDF7.SuspendLayout()
        Me.GroupBoxUDF6.SuspendLayout()
        Me.GroupBoxUDF5.SuspendLayout()
        Me.GroupBoxUDF4.SuspendLayout()
        Me.GroupBoxUDF3.SuspendLayout()
        Me.GroupBoxUDF2.SuspendLayout()
        Me.tpVehiculesConduits.SuspendLayout()
        CType(Me.dgvVehiculesConduits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAccidents.SuspendLayout()
        CType(Me.dgvAccidents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpDocuments.SuspendLayout()
        CType(Me.dgvFichiersConducteurs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRapports.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBoxPeriode.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Txt_Rech2
        '
        resources.ApplyResources(Me.Txt_Rech2, "Txt_Rech2")
        Me.Txt_Rech2.Name = "Txt_Rech2"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Txt_Rech5)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.ChkBox_Inactifs)
        Me.GroupBox1.Controls.Add(Me.ChkBox_Actifs)
        Me.GroupBox1.Controls.Add(Me.ChkBox_Techniciens)
        Me.GroupBox1.Controls.Add(Me.ChkBox_Conducteurs)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech2)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech1)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech3)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech0)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech3)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech2)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech1)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Txt_Rech5
        '
        resources.ApplyResources(Me.Txt_Rech5, "Txt_Rech5")
        Me.Txt_Rech5.Name = "Txt_Rech5"
        '
        'Txt_Rech4
        '
        resources.ApplyResources(Me.Txt_Rech4, "Txt_Rech4")
        Me.Txt_Rech4.Name = "Txt_Rech4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'ChkBox_Inactifs
        '
        resources.ApplyResources(Me.ChkBox_Inactifs, "ChkBox_Inactifs")
        Me.ChkBox_Inactifs.Name = "ChkBox_Inactifs"
        Me.ChkBox_Inactifs.UseVisualStyleBackColor = True
        '
        'ChkBox_Actifs
        '
        resources.ApplyResources(Me.ChkBox_Actifs, "ChkBox_Actifs")
        Me.ChkBox_Actifs.Name = "ChkBox_Actifs"
        Me.ChkBox_Actifs.UseVisualStyleBackColor = True
        '
        'ChkBox_Techniciens
        '
        resources.ApplyResources(Me.ChkBox_Techniciens, "ChkBox_Techniciens")
        Me.ChkBox_Techniciens.Name = "ChkBox_Techniciens"
        Me.ChkBox_Techniciens.UseVisualStyleBackColor = True
        '
        'ChkBox_Conducteurs
        '
        resources.ApplyResources(Me.ChkBox_Conducteurs, "ChkBox_Conducteurs")
        Me.ChkBox_Conducteurs.Name = "ChkBox_Conducteurs"
        Me.ChkBox_Conducteurs.UseVisualStyleBackColor = True
        '
        'Txt_Rech1
        '
        resources.ApplyResources(Me.Txt_Rech1, "Txt_Rech1")
        Me.Txt_Rech1.Name = "Txt_Rech1"
        '
        'Txt_Rech3
        '
        resources.ApplyResources(Me.Txt_Rech3, "Txt_Rech3")
        Me.Txt_Rech3.Name = "Txt_Rech3"
        '
        'Txt_Rech0
        '
        resources.ApplyResources(Me.Txt_Rech0, "Txt_Rech0")
        Me.Txt_Rech0.Name = "Txt_Rech0"
        '
        'LblAff_Rech3
        '
        resources.ApplyResources(Me.LblAff_Rech3, "LblAff_Rech3")
        Me.LblAff_Rech3.Name = "LblAff_Rech3"
        '
        'LblAff_Rech2
        '
        resources.ApplyResources(Me.LblAff_Rech2, "LblAff_Rech2")
        Me.LblAff_Rech2.Name = "LblAff_Rech2"
        '
        'LblAff_Rech1
        '
        resources.ApplyResources(Me.LblAff_Rech1, "LblAff_Rech1")
        Me.LblAff_Rech1.Name = "LblAff_Rech1"
        '
        'LblAff_Rech0
        '
        resources.ApplyResources(Me.LblAff_Rech0, "LblAff_Rech0")
        Me.LblAff_Rech0.Name = "LblAff_Rech0"
        '
        'cmsPersonnel
        '
        Me.cmsPersonnel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichercacherDesColonnesToolStripMenuItem})
        Me.cmsPersonnel.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsPersonnel, "cmsPersonnel")
        '
        'AffichercacherDesColonnesToolStripMenuItem
        '
        Me.AffichercacherDesColonnesToolStripMenuItem.Name = "AffichercacherDesColonnesToolStripMenuItem"
        resources.ApplyResources(Me.AffichercacherDesColonnesToolStripMenuItem, "AffichercacherDesColonnesToolStripMenuItem")
        '
        'btnModifier
        '
        resources.ApplyResources(Me.btnModifier, "btnModifier")
        Me.btnModifier.Name = "btnModifier"
        Me.btnModifier.UseVisualStyleBackColor = True
        '
        'btnSupprimer
        '
        resources.ApplyResources(Me.btnSupprimer, "btnSupprimer")
        Me.btnSupprimer.Name = "btnSupprimer"
        Me.btnSupprimer.UseVisualStyleBackColor = True
        '
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = False
        '
        'btnAjouter
        '
        resources.ApplyResources(Me.btnAjouter, "btnAjouter")
        Me.btnAjouter.Name = "btnAjouter"
        Me.btnAjouter.UseVisualStyleBackColor = True
        '
        'cmsVehiculesConduits
        '
        Me.cmsVehiculesConduits.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8})
        Me.cmsVehiculesConduits.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsVehiculesConduits, "cmsVehiculesConduits")
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'cmsAccidents
        '
        Me.cmsAccidents.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5})
        Me.cmsAccidents.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsAccidents, "cmsAccidents")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'cmsFichiersConducteurs
        '
        Me.cmsFichiersConducteurs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9})
        Me.cmsFichiersConducteurs.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsFichiersConducteurs, "cmsFichiersConducteurs")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'btnAnnuler
        '
        resources.ApplyResources(Me.btnAnnuler, "btnAnnuler")
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Lbl_RecCnt)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.cmsPersonnel
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.TabStop = False
        '
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tpGeneral)
        Me.TabControl1.Controls.Add(Me.tpContact)
        Me.TabControl1.Controls.Add(Me.tpDivers)
        Me.TabControl1.Controls.Add(Me.tpVehiculesConduits)
        Me.TabControl1.Controls.Add(Me.tpAccidents)
        Me.TabControl1.Controls.Add(Me.tpDocuments)
        Me.TabControl1.Controls.Add(Me.tpRapports)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille17)
        Me.tpGeneral.Controls.Add(Me.Label14)
        Me.tpGeneral.Controls.Add(Me.GroupBox3)
        Me.tpGeneral.Controls.Add(Me.PictureBox22)
        Me.tpGeneral.Controls.Add(Me.GroupBox2)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille19)
        Me.tpGeneral.Controls.Add(Me.Label17)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille7)
        Me.tpGeneral.Controls.Add(Me.Label15)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille6)
        Me.tpGeneral.Controls.Add(Me.Label13)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille3)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille2)
        Me.tpGeneral.Controls.Add(Me.Label11)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille1)
        Me.tpGeneral.Controls.Add(Me.Label9)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille0)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille21)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille4)
        Me.tpGeneral.Controls.Add(Me.Label7)
        Me.tpGeneral.Controls.Add(Me.Label3)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille5)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille0)
        Me.tpGeneral.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.tpGeneral, "tpGeneral")
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'Lbl_Feuille17
        '
        Me.Lbl_Feuille17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille17, "Lbl_Feuille17")
        Me.Lbl_Feuille17.Name = "Lbl_Feuille17"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Lbl_Feuille26)
        Me.GroupBox3.Controls.Add(Me.Lbl_AffFeuille26)
        Me.GroupBox3.Controls.Add(Me.Lbl_Feuille25)
        Me.GroupBox3.Controls.Add(Me.Label22)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Lbl_Feuille26
        '
        Me.Lbl_Feuille26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille26, "Lbl_Feuille26")
        Me.Lbl_Feuille26.Name = "Lbl_Feuille26"
        '
        'Lbl_AffFeuille26
        '
        resources.ApplyResources(Me.Lbl_AffFeuille26, "Lbl_AffFeuille26")
        Me.Lbl_AffFeuille26.Name = "Lbl_AffFeuille26"
        '
        'Lbl_Feuille25
        '
        Me.Lbl_Feuille25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille25, "Lbl_Feuille25")
        Me.Lbl_Feuille25.Name = "Lbl_Feuille25"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'PictureBox22
        '
        Me.PictureBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox22, "PictureBox22")
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Lbl_Feuille24)
        Me.GroupBox2.Controls.Add(Me.Lbl_AffFeuille24)
        Me.GroupBox2.Controls.Add(Me.Lbl_Feuille23)
        Me.GroupBox2.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Lbl_Feuille24
        '
        Me.Lbl_Feuille24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille24, "Lbl_Feuille24")
        Me.Lbl_Feuille24.Name = "Lbl_Feuille24"
        '
        'Lbl_AffFeuille24
        '
        resources.ApplyResources(Me.Lbl_AffFeuille24, "Lbl_AffFeuille24")
        Me.Lbl_AffFeuille24.Name = "Lbl_AffFeuille24"
        '
        'Lbl_Feuille23
        '
        Me.Lbl_Feuille23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille23, "Lbl_Feuille23")
        Me.Lbl_Feuille23.Name = "Lbl_Feuille23"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Lbl_Feuille19
        '
        Me.Lbl_Feuille19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille19, "Lbl_Feuille19")
        Me.Lbl_Feuille19.Name = "Lbl_Feuille19"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Lbl_Feuille7
        '
        Me.Lbl_Feuille7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille7, "Lbl_Feuille7")
        Me.Lbl_Feuille7.Name = "Lbl_Feuille7"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Lbl_Feuille6
        '
        Me.Lbl_Feuille6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille6, "Lbl_Feuille6")
        Me.Lbl_Feuille6.Name = "Lbl_Feuille6"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Lbl_Feuille3
        '
        Me.Lbl_Feuille3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lbl_Feuille3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille3, "Lbl_Feuille3")
        Me.Lbl_Feuille3.Name = "Lbl_Feuille3"
        '
        'Lbl_Feuille2
        '
        Me.Lbl_Feuille2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille2, "Lbl_Feuille2")
        Me.Lbl_Feuille2.Name = "Lbl_Feuille2"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Lbl_Feuille1
        '
        Me.Lbl_Feuille1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille1, "Lbl_Feuille1")
        Me.Lbl_Feuille1.Name = "Lbl_Feuille1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Lbl_Feuille0
        '
        Me.Lbl_Feuille0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille0, "Lbl_Feuille0")
        Me.Lbl_Feuille0.Name = "Lbl_Feuille0"
        '
        'Lbl_Feuille21
        '
        resources.ApplyResources(Me.Lbl_Feuille21, "Lbl_Feuille21")
        Me.Lbl_Feuille21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Feuille21.Name = "Lbl_Feuille21"
        '
        'Lbl_Feuille4
        '
        Me.Lbl_Feuille4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille4, "Lbl_Feuille4")
        Me.Lbl_Feuille4.Name = "Lbl_Feuille4"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Lbl_Feuille5
        '
        Me.Lbl_Feuille5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille5, "Lbl_Feuille5")
        Me.Lbl_Feuille5.Name = "Lbl_Feuille5"
        '
        'LblAff_Feuille0
        '
        resources.ApplyResources(Me.LblAff_Feuille0, "LblAff_Feuille0")
        Me.LblAff_Feuille0.Name = "LblAff_Feuille0"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'tpContact
        '
        Me.tpContact.Controls.Add(Me.LblAff_Feuille13)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille20)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille15)
        Me.tpContact.Controls.Add(Me.LblAff_Feuille7)
        Me.tpContact.Controls.Add(Me.LblAff_Feuille8)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille11)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille10)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille13)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille8)
        Me.tpContact.Controls.Add(Me.Label1)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille16)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille14)
        Me.tpContact.Controls.Add(Me.Label2)
        Me.tpContact.Controls.Add(Me.LblAff_Feuille12)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille18)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille9)
        Me.tpContact.Controls.Add(Me.LblAff_Feuille5)
        Me.tpContact.Controls.Add(Me.LblAff_Feuille4)
        Me.tpContact.Controls.Add(Me.Lbl_Feuille12)
        Me.tpContact.Controls.Add(Me.LblAff_Feuille3)
        Me.tpContact.Controls.Add(Me.LblAff_Feuille1)
        Me.tpContact.Controls.Add(Me.LblAff_Feuille2)
        resources.ApplyResources(Me.tpContact, "tpContact")
        Me.tpContact.Name = "tpContact"
        Me.tpContact.UseVisualStyleBackColor = True
        '
        'LblAff_Feuille13
        '
        resources.ApplyResources(Me.LblAff_Feuille13, "LblAff_Feuille13")
        Me.LblAff_Feuille13.Name = "LblAff_Feuille13"
        '
        'Lbl_Feuille20
        '
        Me.Lbl_Feuille20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille20, "Lbl_Feuille20")
        Me.Lbl_Feuille20.Name = "Lbl_Feuille20"
        '
        'Lbl_Feuille15
        '
        Me.Lbl_Feuille15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille15, "Lbl_Feuille15")
        Me.Lbl_Feuille15.Name = "Lbl_Feuille15"
        '
        'LblAff_Feuille7
        '
        resources.ApplyResources(Me.LblAff_Feuille7, "LblAff_Feuille7")
        Me.LblAff_Feuille7.Name = "LblAff_Feuille7"
        '
        'LblAff_Feuille8
        '
        resources.ApplyResources(Me.LblAff_Feuille8, "LblAff_Feuille8")
        Me.LblAff_Feuille8.Name = "LblAff_Feuille8"
        '
        'Lbl_Feuille11
        '
        Me.Lbl_Feuille11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille11, "Lbl_Feuille11")
        Me.Lbl_Feuille11.Name = "Lbl_Feuille11"
        '
        'Lbl_Feuille10
        '
        Me.Lbl_Feuille10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille10, "Lbl_Feuille10")
        Me.Lbl_Feuille10.Name = "Lbl_Feuille10"
        '
        'Lbl_Feuille13
        '
        Me.Lbl_Feuille13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille13, "Lbl_Feuille13")
        Me.Lbl_Feuille13.Name = "Lbl_Feuille13"
        '
        'Lbl_Feuille8
        '
        Me.Lbl_Feuille8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille8, "Lbl_Feuille8")
        Me.Lbl_Feuille8.Name = "Lbl_Feuille8"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Lbl_Feuille16
        '
        Me.Lbl_Feuille16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille16, "Lbl_Feuille16")
        Me.Lbl_Feuille16.Name = "Lbl_Feuille16"
        '
        'Lbl_Feuille14
        '
        Me.Lbl_Feuille14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille14, "Lbl_Feuille14")
        Me.Lbl_Feuille14.Name = "Lbl_Feuille14"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'LblAff_Feuille12
        '
        resources.ApplyResources(Me.LblAff_Feuille12, "LblAff_Feuille12")
        Me.LblAff_Feuille12.Name = "LblAff_Feuille12"
        '
        'Lbl_Feuille18
        '
        Me.Lbl_Feuille18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille18, "Lbl_Feuille18")
        Me.Lbl_Feuille18.Name = "Lbl_Feuille18"
        '
        'Lbl_Feuille9
        '
        Me.Lbl_Feuille9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille9, "Lbl_Feuille9")
        Me.Lbl_Feuille9.Name = "Lbl_Feuille9"
        '
        'LblAff_Feuille5
        '
        resources.ApplyResources(Me.LblAff_Feuille5, "LblAff_Feuille5")
        Me.LblAff_Feuille5.Name = "LblAff_Feuille5"
        '
        'LblAff_Feuille4
        '
        resources.ApplyResources(Me.LblAff_Feuille4, "LblAff_Feuille4")
        Me.LblAff_Feuille4.Name = "LblAff_Feuille4"
        '
        'Lbl_Feuille12
        '
        Me.Lbl_Feuille12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille12, "Lbl_Feuille12")
        Me.Lbl_Feuille12.Name = "Lbl_Feuille12"
        '
        'LblAff_Feuille3
        '
        resources.ApplyResources(Me.LblAff_Feuille3, "LblAff_Feuille3")
        Me.LblAff_Feuille3.Name = "LblAff_Feuille3"
        '
        'LblAff_Feuille1
        '
        resources.ApplyResources(Me.LblAff_Feuille1, "LblAff_Feuille1")
        Me.LblAff_Feuille1.Name = "LblAff_Feuille1"
        '
        'LblAff_Feuille2
        '
        resources.ApplyResources(Me.LblAff_Feuille2, "LblAff_Feuille2")
        Me.LblAff_Feuille2.Name = "LblAff_Feuille2"
        '
        'tpDivers
        '
        Me.tpDivers.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.tpDivers, "tpDivers")
        Me.tpDivers.Name = "tpDivers"
        Me.tpDivers.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF1)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF8)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF7)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF6)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF5)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF4)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF3)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF2)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'GroupBoxUDF1
        '
        Me.GroupBoxUDF1.Controls.Add(Me.Lbl_Feuille43)
        Me.GroupBoxUDF1.Controls.Add(Me.Label68)
        Me.GroupBoxUDF1.Controls.Add(Me.Lbl_Feuille35)
        Me.GroupBoxUDF1.Controls.Add(Me.Label70)
        Me.GroupBoxUDF1.Controls.Add(Me.Lbl_Feuille27)
        Me.GroupBoxUDF1.Controls.Add(Me.Label72)
        resources.ApplyResources(Me.GroupBoxUDF1, "GroupBoxUDF1")
        Me.GroupBoxUDF1.Name = "GroupBoxUDF1"
        Me.GroupBoxUDF1.TabStop = False
        '
        'Lbl_Feuille43
        '
        Me.Lbl_Feuille43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille43, "Lbl_Feuille43")
        Me.Lbl_Feuille43.Name = "Lbl_Feuille43"
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'Lbl_Feuille35
        '
        Me.Lbl_Feuille35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille35, "Lbl_Feuille35")
        Me.Lbl_Feuille35.Name = "Lbl_Feuille35"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'Lbl_Feuille27
        '
        Me.Lbl_Feuille27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille27, "Lbl_Feuille27")
        Me.Lbl_Feuille27.Name = "Lbl_Feuille27"
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'GroupBoxUDF8
        '
        Me.GroupBoxUDF8.Controls.Add(Me.Lbl_Feuille50)
        Me.GroupBoxUDF8.Controls.Add(Me.Label44)
        Me.GroupBoxUDF8.Controls.Add(Me.Lbl_Feuille42)
        Me.GroupBoxUDF8.Controls.Add(Me.Label46)
        Me.GroupBoxUDF8.Controls.Add(Me.Lbl_Feuille34)
        Me.GroupBoxUDF8.Controls.Add(Me.Label48)
        resources.ApplyResources(Me.GroupBoxUDF8, "GroupBoxUDF8")
        Me.GroupBoxUDF8.Name = "GroupBoxUDF8"
        Me.GroupBoxUDF8.TabStop = False
        '
        'Lbl_Feuille50
        '
        Me.Lbl_Feuille50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille50, "Lbl_Feuille50")
        Me.Lbl_Feuille50.Name = "Lbl_Feuille50"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Lbl_Feuille42
        '
        Me.Lbl_Feuille42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille42, "Lbl_Feuille42")
        Me.Lbl_Feuille42.Name = "Lbl_Feuille42"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'Lbl_Feuille34
        '
        Me.Lbl_Feuille34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille34, "Lbl_Feuille34")
        Me.Lbl_Feuille34.Name = "Lbl_Feuille34"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'GroupBoxUDF7
        '
        Me.GroupBoxUDF7.Controls.Add(Me.Lbl_Feuille49)
        Me.GroupBoxUDF7.Controls.Add(Me.Label50)
        Me.GroupBoxUDF7.Controls.Add(Me.Lbl_Feuille41)
        Me.GroupBoxUDF7.Controls.Add(Me.Label52)
        Me.GroupBoxUDF7.Controls.Add(Me.Lbl_Feuille33)
        Me.GroupBoxUDF7.Controls.Add(Me.Label54)
        resources.ApplyResources(Me.GroupBoxUDF7, "GroupBoxUDF7")
        Me.GroupBoxUDF7.Name = "GroupBoxUDF7"
        Me.GroupBoxUDF7.TabStop = False
        '
        'Lbl_Feuille49
        '
        Me.Lbl_Feuille49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille49, "Lbl_Feuille49")
        Me.Lbl_Feuille49.Name = "Lbl_Feuille49"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'Lbl_Feuille41
        '
        Me.Lbl_Feuille41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille41, "Lbl_Feuille41")
        Me.Lbl_Feuille41.Name = "Lbl_Feuille41"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Lbl_Feuille33
        '
        Me.Lbl_Feuille33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille33, "Lbl_Feuille33")
        Me.Lbl_Feuille33.Name = "Lbl_Feuille33"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'GroupBoxUDF6
        '
        Me.GroupBoxUDF6.Controls.Add(Me.Lbl_Feuille48)
        Me.GroupBoxUDF6.Controls.Add(Me.Label56)
        Me.GroupBoxUDF6.Controls.Add(Me.Lbl_Feuille40)
        Me.GroupBoxUDF6.Controls.Add(Me.Label58)
        Me.GroupBoxUDF6.Controls.Add(Me.Lbl_Feuille32)
        Me.GroupBoxUDF6.Controls.Add(Me.Label60)
        resources.ApplyResources(Me.GroupBoxUDF6, "GroupBoxUDF6")
        Me.GroupBoxUDF6.Name = "GroupBoxUDF6"
        Me.GroupBoxUDF6.TabStop = False
        '
        'Lbl_Feuille48
        '
        Me.Lbl_Feuille48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille48, "Lbl_Feuille48")
        Me.Lbl_Feuille48.Name = "Lbl_Feuille48"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Lbl_Feuille40
        '
        Me.Lbl_Feuille40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille40, "Lbl_Feuille40")
        Me.Lbl_Feuille40.Name = "Lbl_Feuille40"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Lbl_Feuille32
        '
        Me.Lbl_Feuille32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille32, "Lbl_Feuille32")
        Me.Lbl_Feuille32.Name = "Lbl_Feuille32"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'GroupBoxUDF5
        '
        Me.GroupBoxUDF5.Controls.Add(Me.Lbl_Feuille47)
        Me.GroupBoxUDF5.Controls.Add(Me.Label62)
        Me.GroupBoxUDF5.Controls.Add(Me.Lbl_Feuille39)
        Me.GroupBoxUDF5.Controls.Add(Me.Label64)
        Me.GroupBoxUDF5.Controls.Add(Me.Lbl_Feuille31)
        Me.GroupBoxUDF5.Controls.Add(Me.Label66)
        resources.ApplyResources(Me.GroupBoxUDF5, "GroupBoxUDF5")
        Me.GroupBoxUDF5.Name = "GroupBoxUDF5"
        Me.GroupBoxUDF5.TabStop = False
        '
        'Lbl_Feuille47
        '
        Me.Lbl_Feuille47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille47, "Lbl_Feuille47")
        Me.Lbl_Feuille47.Name = "Lbl_Feuille47"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'Lbl_Feuille39
        '
        Me.Lbl_Feuille39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille39, "Lbl_Feuille39")
        Me.Lbl_Feuille39.Name = "Lbl_Feuille39"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'Lbl_Feuille31
        '
        Me.Lbl_Feuille31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille31, "Lbl_Feuille31")
        Me.Lbl_Feuille31.Name = "Lbl_Feuille31"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'GroupBoxUDF4
        '
        Me.GroupBoxUDF4.Controls.Add(Me.Lbl_Feuille46)
        Me.GroupBoxUDF4.Controls.Add(Me.Label26)
        Me.GroupBoxUDF4.Controls.Add(Me.Lbl_Feuille38)
        Me.GroupBoxUDF4.Controls.Add(Me.Label28)
        Me.GroupBoxUDF4.Controls.Add(Me.Lbl_Feuille30)
        Me.GroupBoxUDF4.Controls.Add(Me.Label30)
        resources.ApplyResources(Me.GroupBoxUDF4, "GroupBoxUDF4")
        Me.GroupBoxUDF4.Name = "GroupBoxUDF4"
        Me.GroupBoxUDF4.TabStop = False
        '
        'Lbl_Feuille46
        '
        Me.Lbl_Feuille46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille46, "Lbl_Feuille46")
        Me.Lbl_Feuille46.Name = "Lbl_Feuille46"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Lbl_Feuille38
        '
        Me.Lbl_Feuille38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille38, "Lbl_Feuille38")
        Me.Lbl_Feuille38.Name = "Lbl_Feuille38"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Lbl_Feuille30
        '
        Me.Lbl_Feuille30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille30, "Lbl_Feuille30")
        Me.Lbl_Feuille30.Name = "Lbl_Feuille30"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'GroupBoxUDF3
        '
        Me.GroupBoxUDF3.Controls.Add(Me.Lbl_Feuille45)
        Me.GroupBoxUDF3.Controls.Add(Me.Label32)
        Me.GroupBoxUDF3.Controls.Add(Me.Lbl_Feuille37)
        Me.GroupBoxUDF3.Controls.Add(Me.Label34)
        Me.GroupBoxUDF3.Controls.Add(Me.Lbl_Feuille29)
        Me.GroupBoxUDF3.Controls.Add(Me.Label36)
        resources.ApplyResources(Me.GroupBoxUDF3, "GroupBoxUDF3")
        Me.GroupBoxUDF3.Name = "GroupBoxUDF3"
        Me.GroupBoxUDF3.TabStop = False
        '
        'Lbl_Feuille45
        '
        Me.Lbl_Feuille45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille45, "Lbl_Feuille45")
        Me.Lbl_Feuille45.Name = "Lbl_Feuille45"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Lbl_Feuille37
        '
        Me.Lbl_Feuille37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille37, "Lbl_Feuille37")
        Me.Lbl_Feuille37.Name = "Lbl_Feuille37"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Lbl_Feuille29
        '
        Me.Lbl_Feuille29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille29, "Lbl_Feuille29")
        Me.Lbl_Feuille29.Name = "Lbl_Feuille29"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'GroupBoxUDF2
        '
        Me.GroupBoxUDF2.Controls.Add(Me.Lbl_Feuille44)
        Me.GroupBoxUDF2.Controls.Add(Me.Label19)
        Me.GroupBoxUDF2.Controls.Add(Me.Lbl_Feuille36)
        Me.GroupBoxUDF2.Controls.Add(Me.Label21)
        Me.GroupBoxUDF2.Controls.Add(Me.Lbl_Feuille28)
        Me.GroupBoxUDF2.Controls.Add(Me.Label24)
        resources.ApplyResources(Me.GroupBoxUDF2, "GroupBoxUDF2")
        Me.GroupBoxUDF2.Name = "GroupBoxUDF2"
        Me.GroupBoxUDF2.TabStop = False
        '
        'Lbl_Feuille44
        '
        Me.Lbl_Feuille44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille44, "Lbl_Feuille44")
        Me.Lbl_Feuille44.Name = "Lbl_Feuille44"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Lbl_Feuille36
        '
        Me.Lbl_Feuille36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille36, "Lbl_Feuille36")
        Me.Lbl_Feuille36.Name = "Lbl_Feuille36"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Lbl_Feuille28
        '
        Me.Lbl_Feuille28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille28, "Lbl_Feuille28")
        Me.Lbl_Feuille28.Name = "Lbl_Feuille28"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'tpVehiculesConduits
        '
        Me.tpVehiculesConduits.Controls.Add(Me.btnModifierVehiculesConduits)
        Me.tpVehiculesConduits.Controls.Add(Me.btnSupprimerVehiculesConduits)
        Me.tpVehiculesConduits.Controls.Add(Me.btnAjouterVehiculesConduits)
        Me.tpVehiculesConduits.Controls.Add(Me.dgvVehiculesConduits)
        resources.ApplyResources(Me.tpVehiculesConduits, "tpVehiculesConduits")
        Me.tpVehiculesConduits.Name = "tpVehiculesConduits"
        Me.tpVehiculesConduits.UseVisualStyleBackColor = True
        '
        'btnModifierVehiculesConduits
        '
        resources.ApplyResources(Me.btnModifierVehiculesConduits, "btnModifierVehiculesConduits")
        Me.btnModifierVehiculesConduits.Name = "btnModifierVehiculesConduits"
        Me.btnModifierVehiculesConduits.UseVisualStyleBackColor = True
        '
        'btnSupprimerVehiculesConduits
        '
        resources.ApplyResources(Me.btnSupprimerVehiculesConduits, "btnSupprimerVehiculesConduits")
        Me.btnSupprimerVehiculesConduits.Name = "btnSupprimerVehiculesConduits"
        Me.btnSupprimerVehiculesConduits.UseVisualStyleBackColor = True
        '
        'btnAjouterVehiculesConduits
        '
        resources.ApplyResources(Me.btnAjouterVehiculesConduits, "btnAjouterVehiculesConduits")
        Me.btnAjouterVehiculesConduits.Name = "btnAjouterVehiculesConduits"
        Me.btnAjouterVehiculesConduits.UseVisualStyleBackColor = True
        '
        'dgvVehiculesConduits
        '
        Me.dgvVehiculesConduits.AllowUserToAddRows = False
        Me.dgvVehiculesConduits.AllowUserToDeleteRows = False
        Me.dgvVehiculesConduits.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvVehiculesConduits, "dgvVehiculesConduits")
        Me.dgvVehiculesConduits.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVehiculesConduits.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvVehiculesConduits.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVehiculesConduits.ContextMenuStrip = Me.cmsVehiculesConduits
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVehiculesConduits.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvVehiculesConduits.Name = "dgvVehiculesConduits"
        Me.dgvVehiculesConduits.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVehiculesConduits.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvVehiculesConduits.RowHeadersVisible = False
        Me.dgvVehiculesConduits.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tpAccidents
        '
        Me.tpAccidents.Controls.Add(Me.btnModifierAccidents)
        Me.tpAccidents.Controls.Add(Me.btnSupprimerAccidents)
        Me.tpAccidents.Controls.Add(Me.btnAjouterAccidents)
        Me.tpAccidents.Controls.Add(Me.dgvAccidents)
        resources.ApplyResources(Me.tpAccidents, "tpAccidents")
        Me.tpAccidents.Name = "tpAccidents"
        Me.tpAccidents.UseVisualStyleBackColor = True
        '
        'btnModifierAccidents
        '
        resources.ApplyResources(Me.btnModifierAccidents, "btnModifierAccidents")
        Me.btnModifierAccidents.Name = "btnModifierAccidents"
        Me.btnModifierAccidents.UseVisualStyleBackColor = True
        '
        'btnSupprimerAccidents
        '
        resources.ApplyResources(Me.btnSupprimerAccidents, "btnSupprimerAccidents")
        Me.btnSupprimerAccidents.Name = "btnSupprimerAccidents"
        Me.btnSupprimerAccidents.UseVisualStyleBackColor = True
        '
        'btnAjouterAccidents
        '
        resources.ApplyResources(Me.btnAjouterAccidents, "btnAjouterAccidents")
        Me.btnAjouterAccidents.Name = "btnAjouterAccidents"
        Me.btnAjouterAccidents.UseVisualStyleBackColor = True
        '
        'dgvAccidents
        '
        Me.dgvAccidents.AllowUserToAddRows = False
        Me.dgvAccidents.AllowUserToDeleteRows = False
        Me.dgvAccidents.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvAccidents, "dgvAccidents")
        Me.dgvAccidents.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAccidents.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvAccidents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAccidents.ContextMenuStrip = Me.cmsAccidents
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAccidents.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvAccidents.Name = "dgvAccidents"
        Me.dgvAccidents.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAccidents.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvAccidents.RowHeadersVisible = False
        Me.dgvAccidents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tpDocuments
        '
        Me.tpDocuments.Controls.Add(Me.btnOpenFileDoc)
        Me.tpDocuments.Controls.Add(Me.btnModifierFichiersConducteurs)
        Me.tpDocuments.Controls.Add(Me.btnSupprimerFichiersConducteurs)
        Me.tpDocuments.Controls.Add(Me.btnAjouterFichiersConducteurs)
        Me.tpDocuments.Controls.Add(Me.dgvFichiersConducteurs)
        resources.ApplyResources(Me.tpDocuments, "tpDocuments")
        Me.tpDocuments.Name = "tpDocuments"
        Me.tpDocuments.UseVisualStyleBackColor = True
        '
        'btnOpenFileDoc
        '
        resources.ApplyResources(Me.btnOpenFileDoc, "btnOpenFileDoc")
        Me.btnOpenFileDoc.Name = "btnOpenFileDoc"
        Me.btnOpenFileDoc.UseVisualStyleBackColor = True
        '
        'btnModifierFichiersConducteurs
        '
        resources.ApplyResources(Me.btnModifierFichiersConducteurs, "btnModifierFichiersConducteurs")
        Me.btnModifierFichiersConducteurs.Name = "btnModifierFichiersConducteurs"
        Me.btnModifierFichiersConducteurs.UseVisualStyleBackColor = True
        '
        'btnSupprimerFichiersConducteurs
        '
        resources.ApplyResources(Me.btnSupprimerFichiersConducteurs, "btnSupprimerFichiersConducteurs")
        Me.btnSupprimerFichiersConducteurs.Name = "btnSupprimerFichiersConducteurs"
        Me.btnSupprimerFichiersConducteurs.UseVisualStyleBackColor = True
        '
        'btnAjouterFichiersConducteurs
        '
        resources.ApplyResources(Me.btnAjouterFichiersConducteurs, "btnAjouterFichiersConducteurs")
        Me.btnAjouterFichiersConducteurs.Name = "btnAjouterFichiersConducteurs"
        Me.btnAjouterFichiersConducteurs.UseVisualStyleBackColor = True
        '
        'dgvFichiersConducteurs
        '
        Me.dgvFichiersConducteurs.AllowUserToAddRows = False
        Me.dgvFichiersConducteurs.AllowUserToDeleteRows = False
        Me.dgvFichiersConducteurs.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvFichiersConducteurs, "dgvFichiersConducteurs")
        Me.dgvFichiersConducteurs.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFichiersConducteurs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvFichiersConducteurs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFichiersConducteurs.ContextMenuStrip = Me.cmsFichiersConducteurs
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFichiersConducteurs.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvFichiersConducteurs.Name = "dgvFichiersConducteurs"
        Me.dgvFichiersConducteurs.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFichiersConducteurs.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvFichiersConducteurs.RowHeadersVisible = False
        Me.dgvFichiersConducteurs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tpRapports
        '
        Me.tpRapports.Controls.Add(Me.Label16)
        Me.tpRapports.Controls.Add(Me.PrintControl1)
        Me.tpRapports.Controls.Add(Me.ListBox1)
        Me.tpRapports.Controls.Add(Me.btnPrint)
        Me.tpRapports.Controls.Add(Me.btnShow)
        Me.tpRapports.Controls.Add(Me.GroupBox5)
        Me.tpRapports.Controls.Add(Me.GroupBoxPeriode)
        resources.ApplyResources(Me.tpRapports, "tpRapports")
        Me.tpRapports.Name = "tpRapports"
        Me.tpRapports.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'PrintControl1
        '
        resources.ApplyResources(Me.PrintControl1, "PrintControl1")
        Me.PrintControl1.Name = "PrintControl1"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {resources.GetString("ListBox1.Items"), resources.GetString("ListBox1.Items1"), resources.GetString("ListBox1.Items2"), resources.GetString("ListBox1.Items3"), resources.GetString("ListBox1.Items4"), resources.GetString("ListBox1.Items5"), resources.GetString("ListBox1.Items6"), resources.GetString("ListBox1.Items7"), resources.GetString("ListBox1.Items8"), resources.GetString("ListBox1.Items9")})
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.Name = "ListBox1"
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnShow
        '
        resources.ApplyResources(Me.btnShow, "btnShow")
        Me.btnShow.Name = "btnShow"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.radbtnEmplTous)
        Me.GroupBox5.Controls.Add(Me.radbtnEmplSel)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'radbtnEmplTous
        '
        resources.ApplyResources(Me.radbtnEmplTous, "radbtnEmplTous")
        Me.radbtnEmplTous.Name = "radbtnEmplTous"
        Me.radbtnEmplTous.UseVisualStyleBackColor = True
        '
        'radbtnEmplSel
        '
        resources.ApplyResources(Me.radbtnEmplSel, "radbtnEmplSel")
        Me.radbtnEmplSel.Checked = True
        Me.radbtnEmplSel.Name = "radbtnEmplSel"
        Me.radbtnEmplSel.TabStop = True
        Me.radbtnEmplSel.UseVisualStyleBackColor = True
        '
        'GroupBoxPeriode
        '
        Me.GroupBoxPeriode.Controls.Add(Me.cmbPerMoisAnnee)
        Me.GroupBoxPeriode.Controls.Add(Me.cmbPerMois)
        Me.GroupBoxPeriode.Controls.Add(Me.RadBtnPerMois)
        Me.GroupBoxPeriode.Controls.Add(Me.Label12)
        Me.GroupBoxPeriode.Controls.Add(Me.dtpPerFin)
        Me.GroupBoxPeriode.Controls.Add(Me.Label10)
        Me.GroupBoxPeriode.Controls.Add(Me.dtpPerDebut)
        Me.GroupBoxPeriode.Controls.Add(Me.cmbPerAnnee)
        Me.GroupBoxPeriode.Controls.Add(Me.RadBtnPerTous)
        Me.GroupBoxPeriode.Controls.Add(Me.RadBtnPerPeriode)
        Me.GroupBoxPeriode.Controls.Add(Me.RadBtnPerAnnee)
        resources.ApplyResources(Me.GroupBoxPeriode, "GroupBoxPeriode")
        Me.GroupBoxPeriode.Name = "GroupBoxPeriode"
        Me.GroupBoxPeriode.TabStop = False
        '
        'cmbPerMoisAnnee
        '
        Me.cmbPerMoisAnnee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerMoisAnnee.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerMoisAnnee, "cmbPerMoisAnnee")
        Me.cmbPerMoisAnnee.Name = "cmbPerMoisAnnee"
        '
        'cmbPerMois
        '
        Me.cmbPerMois.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerMois.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerMois, "cmbPerMois")
        Me.cmbPerMois.Name = "cmbPerMois"
        '
        'RadBtnPerMois
        '
        resources.ApplyResources(Me.RadBtnPerMois, "RadBtnPerMois")
        Me.RadBtnPerMois.Name = "RadBtnPerMois"
        Me.RadBtnPerMois.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'dtpPerFin
        '
        resources.ApplyResources(Me.dtpPerFin, "dtpPerFin")
        Me.dtpPerFin.Name = "dtpPerFin"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'dtpPerDebut
        '
        resources.ApplyResources(Me.dtpPerDebut, "dtpPerDebut")
        Me.dtpPerDebut.Name = "dtpPerDebut"
        '
        'cmbPerAnnee
        '
        Me.cmbPerAnnee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerAnnee.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerAnnee, "cmbPerAnnee")
        Me.cmbPerAnnee.Name = "cmbPerAnnee"
        '
        'RadBtnPerTous
        '
        resources.ApplyResources(Me.RadBtnPerTous, "RadBtnPerTous")
        Me.RadBtnPerTous.Checked = True
        Me.RadBtnPerTous.Name = "RadBtnPerTous"
        Me.RadBtnPerTous.TabStop = True
        Me.RadBtnPerTous.UseVisualStyleBackColor = True
        '
        'RadBtnPerPeriode
        '
        resources.ApplyResources(Me.RadBtnPerPeriode, "RadBtnPerPeriode")
        Me.RadBtnPerPeriode.Name = "RadBtnPerPeriode"
        Me.RadBtnPerPeriode.UseVisualStyleBackColor = True
        '
        'RadBtnPerAnnee
        '
        resources.ApplyResources(Me.RadBtnPerAnnee, "RadBtnPerAnnee")
        Me.RadBtnPerAnnee.Name = "RadBtnPerAnnee"
        Me.RadBtnPerAnnee.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label39
        '
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label37)
        Me.GroupBox9.Controls.Add(Me.Label38)
        Me.GroupBox9.Controls.Add(Me.Label39)
        Me.GroupBox9.Controls.Add(Me.Label40)
        Me.GroupBox9.Controls.Add(Me.Label41)
        Me.GroupBox9.Controls.Add(Me.Label42)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'Frm_Personnel
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnModifier)
        Me.Controls.Add(Me.btnSupprimer)
        Me.Controls.Add(Me.btnQuitter)
        Me.Controls.Add(Me.btnAjouter)
        Me.Controls.Add(Me.SplitContainer1)
        Me.KeyPreview = True
        Me.Name = "Frm_Personnel"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsPersonnel.ResumeLayout(False)
        Me.cmsVehiculesConduits.ResumeLayout(False)
        Me.cmsAccidents.ResumeLayout(False)
        Me.cmsFichiersConducteurs.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tpContact.ResumeLayout(False)
        Me.tpContact.PerformLayout()
        Me.tpDivers.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBoxUDF1.ResumeLayout(False)
        Me.GroupBoxUDF1.PerformLayout()
        Me.GroupBoxUDF8.ResumeLayout(False)
        Me.GroupBoxUDF8.PerformLayout()
        Me.GroupBoxUDF7.ResumeLayout(False)
        Me.GroupBoxUDF7.PerformLayout()
        Me.GroupBoxUDF6.ResumeLayout(False)
        Me.GroupBoxUDF6.PerformLayout()
        Me.GroupBoxUDF5.ResumeLayout(False)
        Me.GroupBoxUDF5.PerformLayout()
        Me.GroupBoxUDF4.ResumeLayout(False)
        Me.GroupBoxUDF4.PerformLayout()
        Me.GroupBoxUDF3.ResumeLayout(False)
        Me.GroupBoxUDF3.PerformLayout()
        Me.GroupBoxUDF2.ResumeLayout(False)
        Me.GroupBoxUDF2.PerformLayout()
        Me.tpVehiculesConduits.ResumeLayout(False)
        CType(Me.dgvVehiculesConduits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAccidents.ResumeLayout(False)
        CType(Me.dgvAccidents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDocuments.ResumeLayout(False)
        CType(Me.dgvFichiersConducteurs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRapports.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBoxPeriode.ResumeLayout(False)
        Me.GroupBoxPeriode.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
