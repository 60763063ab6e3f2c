Partial Class Frm_Rapports
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Rapports))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim XyDiagram3 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim Series8 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim PointSeriesLabel8 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel
        Dim SplineSeriesView8 As DevExpress.XtraCharts.SplineSeriesView = New DevExpress.XtraCharts.SplineSeriesView
        Dim Series9 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim PointSeriesLabel9 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel
        Dim SplineSeriesView9 As DevExpress.XtraCharts.SplineSeriesView = New DevExpress.XtraCharts.SplineSeriesView
        Dim PointSeriesLabel10 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel
        Dim SplineSeriesView10 As DevExpress.XtraCharts.SplineSeriesView = New DevExpress.XtraCharts.SplineSeriesView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Lbl_RecCnt = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ChkBoxInactif = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpRapportsVehicules = New System.Windows.Forms.TabPage
        Me.GroupBoxItemEntretien = New System.Windows.Forms.GroupBox
        Me.chkIE_AUTRES = New System.Windows.Forms.CheckBox
        Me.chkIE_MDO = New System.Windows.Forms.CheckBox
        Me.chkIE_MAT = New System.Windows.Forms.CheckBox
        Me.chkIE_PI = New System.Windows.Forms.CheckBox
        Me.GroupBoxTypeDep = New System.Windows.Forms.GroupBox
        Me.ChkAffDetailTD = New System.Windows.Forms.CheckBox
        Me.chkTD_PAN = New System.Windows.Forms.CheckBox
        Me.chkTD_AF = New System.Windows.Forms.CheckBox
        Me.chkTD_PA = New System.Windows.Forms.CheckBox
        Me.chkTD_PE = New System.Windows.Forms.CheckBox
        Me.chkTD_ENT = New System.Windows.Forms.CheckBox
        Me.chkTD_PV = New System.Windows.Forms.CheckBox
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
        Me.tpAutresRapports = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.PrintControlAutresRapports = New DevExpress.XtraPrinting.Control.PrintControl
        Me.btnPrintAR = New System.Windows.Forms.Button
        Me.btnShowAR = New System.Windows.Forms.Button
        Me.ListBoxAutresRapports = New System.Windows.Forms.ListBox
        Me.tpGraphiques = New System.Windows.Forms.TabPage
        Me.tpConsommation = New System.Windows.Forms.TabPage
        Me.pgbGraphConsomm = New System.Windows.Forms.ProgressBar
        Me.chkAffLabels = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadBtn_ModeCalculConsomm2 = New System.Windows.Forms.RadioButton
        Me.RadBtn_ModeCalculConsomm1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadBtn_TypeConsommation2 = New System.Windows.Forms.RadioButton
        Me.RadBtn_TypeConsommation1 = New System.Windows.Forms.RadioButton
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl
        Me.tpCoutKm = New System.Windows.Forms.TabPage
        Me.PrintControl2 = New DevExpress.XtraPrinting.Control.PrintControl
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBoxTypeDepCK = New System.Windows.Forms.GroupBox
        Me.chkTD_PAN_CK = New System.Windows.Forms.CheckBox
        Me.chkTD_AF_CK = New System.Windows.Forms.CheckBox
        Me.chkTD_PA_CK = New System.Windows.Forms.CheckBox
        Me.chkTD_PE_CK = New System.Windows.Forms.CheckBox
        Me.chkTD_ENT_CK = New System.Windows.Forms.CheckBox
        Me.chkTD_PV_CK = New System.Windows.Forms.CheckBox
        Me.GroupBoxPeriodeCK = New System.Windows.Forms.GroupBox
        Me.cmbPerMoisAnneeCK = New System.Windows.Forms.ComboBox
        Me.cmbPerMoisCK = New System.Windows.Forms.ComboBox
        Me.RadBtnPerMoisCK = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpPerFinCK = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpPerDebutCK = New System.Windows.Forms.DateTimePicker
        Me.cmbPerAnneeCK = New System.Windows.Forms.ComboBox
        Me.RadBtnPerTousCK = New System.Windows.Forms.RadioButton
        Me.RadBtnPerPeriodeCK = New System.Windows.Forms.RadioButton
        Me.RadBtnPerAnneeCK = New System.Windows.Forms.RadioButton
        Me.tpCoutKg = New System.Windows.Forms.TabPage
        Me.PrintControlCoutKg = New DevExpress.XtraPrinting.Control.PrintControl
        Me.btnPrintCKG = New System.Windows.Forms.Button
        Me.btnShowCKG = New System.Windows.Forms.Button
        Me.GroupBoxTypeDepCKG = New System.Windows.Forms.GroupBox
        Me.chkTD_PAN_CKG = New System.Windows.Forms.CheckBox
        Me.chkTD_AF_CKG = New System.Windows.Forms.CheckBox
        Me.chkTD_PA_CKG = New System.Windows.Forms.CheckBox
        Me.chkTD_PE_CKG = New System.Windows.Forms.CheckBox
        Me.chkTD_ENT_CKG = New System.Windows.Forms.CheckBox
        Me.chkTD_PV_CKG = New System.Windows.Forms.CheckBox
        Me.GroupBoxPeriodeCKG = New System.Windows.Forms.GroupBox
        Me.cmbPerMoisAnneeCKG = New System.Windows.Forms.ComboBox
        Me.cmbPerMoisCKG = New System.Windows.Forms.ComboBox
        Me.RadBtnPerMoisCKG = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpPerFinCKG = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpPerDebutCKG = New System.Windows.Forms.DateTimePicker
        Me.cmbPerAnneeCKG = New System.Windows.Forms.ComboBox
        Me.RadBtnPerTousCKG = New System.Windows.Forms.RadioButton
        Me.RadBtnPerPeriodeCKG = New System.Windows.Forms.RadioButton
        Me.RadBtnPerAnneeCKG = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox_Rech1 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Rech2 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Rech3 = New System.Windows.Forms.ComboBox
        Me.Txt_Rech11 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech11 = New System.Windows.Forms.Label
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox
        Me.Txt_Rech8 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech8 = New System.Windows.Forms.Label
        Me.Txt_Rech10 = New System.Windows.Forms.TextBox
        Me.Txt_Rech9 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech10 = New System.Windows.Forms.Label
        Me.LblAff_Rech9 = New System.Windows.Forms.Label
        Me.Txt_Rech7 = New System.Windows.Forms.TextBox
        Me.Txt_Rech3 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech7 = New System.Windows.Forms.Label
        Me.LblAff_Rech3 = New System.Windows.Forms.Label
        Me.Txt_Rech4 = New System.Windows.Forms.TextBox
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech4 = New System.Windows.Forms.Label
        Me.LblAff_Rech0 = New System.Windows.Forms.Label
        Me.Txt_Rech6 = New System.Windows.Forms.TextBox
        Me.Txt_Rech5 = New System.Windows.Forms.TextBox
        Me.Txt_Rech2 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech6 = New System.Windows.Forms.Label
        Me.LblAff_Rech5 = New System.Windows.Forms.Label
        Me.LblAff_Rech2 = New System.Windows.Forms.Label
        Me.LblAff_Rech1 = New System.Windows.Forms.Label
        Me.btnQuitter = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tpRapportsVehicules.SuspendLayout()
        Me.GroupBoxItemEntretien.SuspendLayout()
        Me.GroupBoxTypeDep.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBoxPeriode.SuspendLayout()
        Me.tpAutresRapports.SuspendLayout()
        Me.tpConsommation.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SplineSeriesView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SplineSeriesView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SplineSeriesView10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCoutKm.SuspendLayout()
        Me.GroupBoxTypeDepCK.SuspendLayout()
        Me.GroupBoxPeriodeCK.SuspendLayout()
        Me.tpCoutKg.SuspendLayout()
        Me.GroupBoxTypeDepCKG.SuspendLayout()
        Me.GroupBoxPeriodeCKG.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Lbl_RecCnt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ChkBoxInactif)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        '
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.TabStop = False
        '
        'ChkBoxInactif
        '
        resources.ApplyResources(Me.ChkBoxInactif, "ChkBoxInactif")
        Me.ChkBoxInactif.Name = "ChkBoxInactif"
        Me.ChkBoxInactif.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tpRapportsVehicules)
        Me.TabControl1.Controls.Add(Me.tpAutresRapports)
        Me.TabControl1.Controls.Add(Me.tpGraphiques)
        Me.TabControl1.Controls.Add(Me.tpConsommation)
        Me.TabControl1.Controls.Add(Me.tpCoutKm)
        Me.TabControl1.Controls.Add(Me.tpCoutKg)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tpRapportsVehicules
        '
        Me.tpRapportsVehicules.Controls.Add(Me.GroupBoxItemEntretien)
        Me.tpRapportsVehicules.Controls.Add(Me.GroupBoxTypeDep)
        Me.tpRapportsVehicules.Controls.Add(Me.Label16)
        Me.tpRapportsVehicules.Controls.Add(Me.PrintControl1)
        Me.tpRapportsVehicules.Controls.Add(Me.ListBox1)
        Me.tpRapportsVehicules.Controls.Add(Me.btnPrint)
        Me.tpRapportsVehicules.Controls.Add(Me.btnShow)
        Me.tpRapportsVehicules.Controls.Add(Me.GroupBox5)
        Me.tpRapportsVehicules.Controls.Add(Me.GroupBoxPeriode)
        resources.ApplyResources(Me.tpRapportsVehicules, "tpRapportsVehicules")
        Me.tpRapportsVehicules.Name = "tpRapportsVehicules"
        Me.tpRapportsVehicules.UseVisualStyleBackColor = True
        '
        'GroupBoxItemEntretien
        '
        resources.ApplyResources(Me.GroupBoxItemEntretien, "GroupBoxItemEntretien")
        Me.GroupBoxItemEntretien.Controls.Add(Me.chkIE_AUTRES)
        Me.GroupBoxItemEntretien.Controls.Add(Me.chkIE_MDO)
        Me.GroupBoxItemEntretien.Controls.Add(Me.chkIE_MAT)
        Me.GroupBoxItemEntretien.Controls.Add(Me.chkIE_PI)
        Me.GroupBoxItemEntretien.Name = "GroupBoxItemEntretien"
        Me.GroupBoxItemEntretien.TabStop = False
        '
        'chkIE_AUTRES
        '
        resources.ApplyResources(Me.chkIE_AUTRES, "chkIE_AUTRES")
        Me.chkIE_AUTRES.Name = "chkIE_AUTRES"
        Me.chkIE_AUTRES.UseVisualStyleBackColor = True
        '
        'chkIE_MDO
        '
        resources.ApplyResources(Me.chkIE_MDO, "chkIE_MDO")
        Me.chkIE_MDO.Name = "chkIE_MDO"
        Me.chkIE_MDO.UseVisualStyleBackColor = True
        '
        'chkIE_MAT
        '
        resources.ApplyResources(Me.chkIE_MAT, "chkIE_MAT")
        Me.chkIE_MAT.Name = "chkIE_MAT"
        Me.chkIE_MAT.UseVisualStyleBackColor = True
        '
        'chkIE_PI
        '
        resources.ApplyResources(Me.chkIE_PI, "chkIE_PI")
        Me.chkIE_PI.Name = "chkIE_PI"
        Me.chkIE_PI.UseVisualStyleBackColor = True
        '
        'GroupBoxTypeDep
        '
        resources.ApplyResources(Me.GroupBoxTypeDep, "GroupBoxTypeDep")
        Me.GroupBoxTypeDep.Controls.Add(Me.ChkAffDetailTD)
        Me.GroupBoxTypeDep.Controls.Add(Me.chkTD_PAN)
        Me.GroupBoxTypeDep.Controls.Add(Me.chkTD_AF)
        Me.GroupBoxTypeDep.Controls.Add(Me.chkTD_PA)
        Me.GroupBoxTypeDep.Controls.Add(Me.chkTD_PE)
        Me.GroupBoxTypeDep.Controls.Add(Me.chkTD_ENT)
        Me.GroupBoxTypeDep.Controls.Add(Me.chkTD_PV)
        Me.GroupBoxTypeDep.Name = "GroupBoxTypeDep"
        Me.GroupBoxTypeDep.TabStop = False
        '
        'ChkAffDetailTD
        '
        resources.ApplyResources(Me.ChkAffDetailTD, "ChkAffDetailTD")
        Me.ChkAffDetailTD.Name = "ChkAffDetailTD"
        Me.ChkAffDetailTD.UseVisualStyleBackColor = True
        '
        'chkTD_PAN
        '
        resources.ApplyResources(Me.chkTD_PAN, "chkTD_PAN")
        Me.chkTD_PAN.Name = "chkTD_PAN"
        Me.chkTD_PAN.UseVisualStyleBackColor = True
        '
        'chkTD_AF
        '
        resources.ApplyResources(Me.chkTD_AF, "chkTD_AF")
        Me.chkTD_AF.Name = "chkTD_AF"
        Me.chkTD_AF.UseVisualStyleBackColor = True
        '
        'chkTD_PA
        '
        resources.ApplyResources(Me.chkTD_PA, "chkTD_PA")
        Me.chkTD_PA.Name = "chkTD_PA"
        Me.chkTD_PA.UseVisualStyleBackColor = True
        '
        'chkTD_PE
        '
        resources.ApplyResources(Me.chkTD_PE, "chkTD_PE")
        Me.chkTD_PE.Name = "chkTD_PE"
        Me.chkTD_PE.UseVisualStyleBackColor = True
        '
        'chkTD_ENT
        '
        resources.ApplyResources(Me.chkTD_ENT, "chkTD_ENT")
        Me.chkTD_ENT.Name = "chkTD_ENT"
        Me.chkTD_ENT.UseVisualStyleBackColor = True
        '
        'chkTD_PV
        '
        resources.ApplyResources(Me.chkTD_PV, "chkTD_PV")
        Me.chkTD_PV.Name = "chkTD_PV"
        Me.chkTD_PV.UseVisualStyleBackColor = True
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
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.FormattingEnabled = True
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
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.radbtnEmplTous)
        Me.GroupBox5.Controls.Add(Me.radbtnEmplSel)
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
        resources.ApplyResources(Me.GroupBoxPeriode, "GroupBoxPeriode")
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
        'tpAutresRapports
        '
        Me.tpAutresRapports.Controls.Add(Me.Label1)
        Me.tpAutresRapports.Controls.Add(Me.PrintControlAutresRapports)
        Me.tpAutresRapports.Controls.Add(Me.btnPrintAR)
        Me.tpAutresRapports.Controls.Add(Me.btnShowAR)
        Me.tpAutresRapports.Controls.Add(Me.ListBoxAutresRapports)
        resources.ApplyResources(Me.tpAutresRapports, "tpAutresRapports")
        Me.tpAutresRapports.Name = "tpAutresRapports"
        Me.tpAutresRapports.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PrintControlAutresRapports
        '
        resources.ApplyResources(Me.PrintControlAutresRapports, "PrintControlAutresRapports")
        Me.PrintControlAutresRapports.Name = "PrintControlAutresRapports"
        '
        'btnPrintAR
        '
        resources.ApplyResources(Me.btnPrintAR, "btnPrintAR")
        Me.btnPrintAR.Name = "btnPrintAR"
        Me.btnPrintAR.UseVisualStyleBackColor = True
        '
        'btnShowAR
        '
        resources.ApplyResources(Me.btnShowAR, "btnShowAR")
        Me.btnShowAR.Name = "btnShowAR"
        Me.btnShowAR.UseVisualStyleBackColor = True
        '
        'ListBoxAutresRapports
        '
        Me.ListBoxAutresRapports.FormattingEnabled = True
        Me.ListBoxAutresRapports.Items.AddRange(New Object() {resources.GetString("ListBoxAutresRapports.Items"), resources.GetString("ListBoxAutresRapports.Items1"), resources.GetString("ListBoxAutresRapports.Items2"), resources.GetString("ListBoxAutresRapports.Items3")})
        resources.ApplyResources(Me.ListBoxAutresRapports, "ListBoxAutresRapports")
        Me.ListBoxAutresRapports.Name = "ListBoxAutresRapports"
        '
        'tpGraphiques
        '
        resources.ApplyResources(Me.tpGraphiques, "tpGraphiques")
        Me.tpGraphiques.Name = "tpGraphiques"
        Me.tpGraphiques.UseVisualStyleBackColor = True
        '
        'tpConsommation
        '
        Me.tpConsommation.Controls.Add(Me.pgbGraphConsomm)
        Me.tpConsommation.Controls.Add(Me.chkAffLabels)
        Me.tpConsommation.Controls.Add(Me.GroupBox3)
        Me.tpConsommation.Controls.Add(Me.GroupBox2)
        Me.tpConsommation.Controls.Add(Me.ChartControl1)
        resources.ApplyResources(Me.tpConsommation, "tpConsommation")
        Me.tpConsommation.Name = "tpConsommation"
        Me.tpConsommation.UseVisualStyleBackColor = True
        '
        'pgbGraphConsomm
        '
        resources.ApplyResources(Me.pgbGraphConsomm, "pgbGraphConsomm")
        Me.pgbGraphConsomm.Name = "pgbGraphConsomm"
        '
        'chkAffLabels
        '
        resources.ApplyResources(Me.chkAffLabels, "chkAffLabels")
        Me.chkAffLabels.Name = "chkAffLabels"
        Me.chkAffLabels.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.RadBtn_ModeCalculConsomm2)
        Me.GroupBox3.Controls.Add(Me.RadBtn_ModeCalculConsomm1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'RadBtn_ModeCalculConsomm2
        '
        resources.ApplyResources(Me.RadBtn_ModeCalculConsomm2, "RadBtn_ModeCalculConsomm2")
        Me.RadBtn_ModeCalculConsomm2.Name = "RadBtn_ModeCalculConsomm2"
        Me.RadBtn_ModeCalculConsomm2.UseVisualStyleBackColor = True
        '
        'RadBtn_ModeCalculConsomm1
        '
        resources.ApplyResources(Me.RadBtn_ModeCalculConsomm1, "RadBtn_ModeCalculConsomm1")
        Me.RadBtn_ModeCalculConsomm1.Checked = True
        Me.RadBtn_ModeCalculConsomm1.Name = "RadBtn_ModeCalculConsomm1"
        Me.RadBtn_ModeCalculConsomm1.TabStop = True
        Me.RadBtn_ModeCalculConsomm1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.RadBtn_TypeConsommation2)
        Me.GroupBox2.Controls.Add(Me.RadBtn_TypeConsommation1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadBtn_TypeConsommation2
        '
        resources.ApplyResources(Me.RadBtn_TypeConsommation2, "RadBtn_TypeConsommation2")
        Me.RadBtn_TypeConsommation2.Name = "RadBtn_TypeConsommation2"
        Me.RadBtn_TypeConsommation2.UseVisualStyleBackColor = True
        '
        'RadBtn_TypeConsommation1
        '
        resources.ApplyResources(Me.RadBtn_TypeConsommation1, "RadBtn_TypeConsommation1")
        Me.RadBtn_TypeConsommation1.Checked = True
        Me.RadBtn_TypeConsommation1.Name = "RadBtn_TypeConsommation1"
        Me.RadBtn_TypeConsommation1.TabStop = True
        Me.RadBtn_TypeConsommation1.UseVisualStyleBackColor = True
        '
        'ChartControl1
        '
        resources.ApplyResources(Me.ChartControl1, "ChartControl1")
        Me.ChartControl1.AppearanceNameSerializable = "Chameleon"
        XyDiagram3.AxisX.Label.Angle = CType(resources.GetObject("resource.Angle"), Integer)
        XyDiagram3.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram3.AxisX.Range.SideMarginsEnabled = True
        XyDiagram3.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram3.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        XyDiagram3.AxisY.Range.SideMarginsEnabled = True
        XyDiagram3.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl1.Diagram = XyDiagram3
        Me.ChartControl1.Name = "ChartControl1"
        PointSeriesLabel8.LineVisible = True
        Series8.Label = PointSeriesLabel8
        resources.ApplyResources(Series8, "Series1")
        Series8.View = SplineSeriesView8
        PointSeriesLabel9.LineVisible = True
        Series9.Label = PointSeriesLabel9
        resources.ApplyResources(Series9, "Series2")
        Series9.View = SplineSeriesView9
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series8, Series9}
        PointSeriesLabel10.LineVisible = True
        Me.ChartControl1.SeriesTemplate.Label = PointSeriesLabel10
        Me.ChartControl1.SeriesTemplate.View = SplineSeriesView10
        '
        'tpCoutKm
        '
        Me.tpCoutKm.Controls.Add(Me.PrintControl2)
        Me.tpCoutKm.Controls.Add(Me.Button1)
        Me.tpCoutKm.Controls.Add(Me.Button2)
        Me.tpCoutKm.Controls.Add(Me.GroupBoxTypeDepCK)
        Me.tpCoutKm.Controls.Add(Me.GroupBoxPeriodeCK)
        resources.ApplyResources(Me.tpCoutKm, "tpCoutKm")
        Me.tpCoutKm.Name = "tpCoutKm"
        Me.tpCoutKm.UseVisualStyleBackColor = True
        '
        'PrintControl2
        '
        resources.ApplyResources(Me.PrintControl2, "PrintControl2")
        Me.PrintControl2.Name = "PrintControl2"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBoxTypeDepCK
        '
        resources.ApplyResources(Me.GroupBoxTypeDepCK, "GroupBoxTypeDepCK")
        Me.GroupBoxTypeDepCK.Controls.Add(Me.chkTD_PAN_CK)
        Me.GroupBoxTypeDepCK.Controls.Add(Me.chkTD_AF_CK)
        Me.GroupBoxTypeDepCK.Controls.Add(Me.chkTD_PA_CK)
        Me.GroupBoxTypeDepCK.Controls.Add(Me.chkTD_PE_CK)
        Me.GroupBoxTypeDepCK.Controls.Add(Me.chkTD_ENT_CK)
        Me.GroupBoxTypeDepCK.Controls.Add(Me.chkTD_PV_CK)
        Me.GroupBoxTypeDepCK.Name = "GroupBoxTypeDepCK"
        Me.GroupBoxTypeDepCK.TabStop = False
        '
        'chkTD_PAN_CK
        '
        resources.ApplyResources(Me.chkTD_PAN_CK, "chkTD_PAN_CK")
        Me.chkTD_PAN_CK.Checked = True
        Me.chkTD_PAN_CK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_PAN_CK.Name = "chkTD_PAN_CK"
        Me.chkTD_PAN_CK.UseVisualStyleBackColor = True
        '
        'chkTD_AF_CK
        '
        resources.ApplyResources(Me.chkTD_AF_CK, "chkTD_AF_CK")
        Me.chkTD_AF_CK.Checked = True
        Me.chkTD_AF_CK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_AF_CK.Name = "chkTD_AF_CK"
        Me.chkTD_AF_CK.UseVisualStyleBackColor = True
        '
        'chkTD_PA_CK
        '
        resources.ApplyResources(Me.chkTD_PA_CK, "chkTD_PA_CK")
        Me.chkTD_PA_CK.Checked = True
        Me.chkTD_PA_CK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_PA_CK.Name = "chkTD_PA_CK"
        Me.chkTD_PA_CK.UseVisualStyleBackColor = True
        '
        'chkTD_PE_CK
        '
        resources.ApplyResources(Me.chkTD_PE_CK, "chkTD_PE_CK")
        Me.chkTD_PE_CK.Checked = True
        Me.chkTD_PE_CK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_PE_CK.Name = "chkTD_PE_CK"
        Me.chkTD_PE_CK.UseVisualStyleBackColor = True
        '
        'chkTD_ENT_CK
        '
        resources.ApplyResources(Me.chkTD_ENT_CK, "chkTD_ENT_CK")
        Me.chkTD_ENT_CK.Checked = True
        Me.chkTD_ENT_CK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_ENT_CK.Name = "chkTD_ENT_CK"
        Me.chkTD_ENT_CK.UseVisualStyleBackColor = True
        '
        'chkTD_PV_CK
        '
        resources.ApplyResources(Me.chkTD_PV_CK, "chkTD_PV_CK")
        Me.chkTD_PV_CK.Checked = True
        Me.chkTD_PV_CK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_PV_CK.Name = "chkTD_PV_CK"
        Me.chkTD_PV_CK.UseVisualStyleBackColor = True
        '
        'GroupBoxPeriodeCK
        '
        resources.ApplyResources(Me.GroupBoxPeriodeCK, "GroupBoxPeriodeCK")
        Me.GroupBoxPeriodeCK.Controls.Add(Me.cmbPerMoisAnneeCK)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.cmbPerMoisCK)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.RadBtnPerMoisCK)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.Label2)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.dtpPerFinCK)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.Label3)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.dtpPerDebutCK)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.cmbPerAnneeCK)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.RadBtnPerTousCK)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.RadBtnPerPeriodeCK)
        Me.GroupBoxPeriodeCK.Controls.Add(Me.RadBtnPerAnneeCK)
        Me.GroupBoxPeriodeCK.Name = "GroupBoxPeriodeCK"
        Me.GroupBoxPeriodeCK.TabStop = False
        '
        'cmbPerMoisAnneeCK
        '
        Me.cmbPerMoisAnneeCK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerMoisAnneeCK.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerMoisAnneeCK, "cmbPerMoisAnneeCK")
        Me.cmbPerMoisAnneeCK.Name = "cmbPerMoisAnneeCK"
        '
        'cmbPerMoisCK
        '
        Me.cmbPerMoisCK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerMoisCK.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerMoisCK, "cmbPerMoisCK")
        Me.cmbPerMoisCK.Name = "cmbPerMoisCK"
        '
        'RadBtnPerMoisCK
        '
        resources.ApplyResources(Me.RadBtnPerMoisCK, "RadBtnPerMoisCK")
        Me.RadBtnPerMoisCK.Name = "RadBtnPerMoisCK"
        Me.RadBtnPerMoisCK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dtpPerFinCK
        '
        resources.ApplyResources(Me.dtpPerFinCK, "dtpPerFinCK")
        Me.dtpPerFinCK.Name = "dtpPerFinCK"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'dtpPerDebutCK
        '
        resources.ApplyResources(Me.dtpPerDebutCK, "dtpPerDebutCK")
        Me.dtpPerDebutCK.Name = "dtpPerDebutCK"
        '
        'cmbPerAnneeCK
        '
        Me.cmbPerAnneeCK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerAnneeCK.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerAnneeCK, "cmbPerAnneeCK")
        Me.cmbPerAnneeCK.Name = "cmbPerAnneeCK"
        '
        'RadBtnPerTousCK
        '
        resources.ApplyResources(Me.RadBtnPerTousCK, "RadBtnPerTousCK")
        Me.RadBtnPerTousCK.Checked = True
        Me.RadBtnPerTousCK.Name = "RadBtnPerTousCK"
        Me.RadBtnPerTousCK.TabStop = True
        Me.RadBtnPerTousCK.UseVisualStyleBackColor = True
        '
        'RadBtnPerPeriodeCK
        '
        resources.ApplyResources(Me.RadBtnPerPeriodeCK, "RadBtnPerPeriodeCK")
        Me.RadBtnPerPeriodeCK.Name = "RadBtnPerPeriodeCK"
        Me.RadBtnPerPeriodeCK.UseVisualStyleBackColor = True
        '
        'RadBtnPerAnneeCK
        '
        resources.ApplyResources(Me.RadBtnPerAnneeCK, "RadBtnPerAnneeCK")
        Me.RadBtnPerAnneeCK.Name = "RadBtnPerAnneeCK"
        Me.RadBtnPerAnneeCK.UseVisualStyleBackColor = True
        '
        'tpCoutKg
        '
        Me.tpCoutKg.Controls.Add(Me.PrintControlCoutKg)
        Me.tpCoutKg.Controls.Add(Me.btnPrintCKG)
        Me.tpCoutKg.Controls.Add(Me.btnShowCKG)
        Me.tpCoutKg.Controls.Add(Me.GroupBoxTypeDepCKG)
        Me.tpCoutKg.Controls.Add(Me.GroupBoxPeriodeCKG)
        resources.ApplyResources(Me.tpCoutKg, "tpCoutKg")
        Me.tpCoutKg.Name = "tpCoutKg"
        Me.tpCoutKg.UseVisualStyleBackColor = True
        '
        'PrintControlCoutKg
        '
        resources.ApplyResources(Me.PrintControlCoutKg, "PrintControlCoutKg")
        Me.PrintControlCoutKg.Name = "PrintControlCoutKg"
        '
        'btnPrintCKG
        '
        resources.ApplyResources(Me.btnPrintCKG, "btnPrintCKG")
        Me.btnPrintCKG.Name = "btnPrintCKG"
        Me.btnPrintCKG.UseVisualStyleBackColor = True
        '
        'btnShowCKG
        '
        resources.ApplyResources(Me.btnShowCKG, "btnShowCKG")
        Me.btnShowCKG.Name = "btnShowCKG"
        Me.btnShowCKG.UseVisualStyleBackColor = True
        '
        'GroupBoxTypeDepCKG
        '
        resources.ApplyResources(Me.GroupBoxTypeDepCKG, "GroupBoxTypeDepCKG")
        Me.GroupBoxTypeDepCKG.Controls.Add(Me.chkTD_PAN_CKG)
        Me.GroupBoxTypeDepCKG.Controls.Add(Me.chkTD_AF_CKG)
        Me.GroupBoxTypeDepCKG.Controls.Add(Me.chkTD_PA_CKG)
        Me.GroupBoxTypeDepCKG.Controls.Add(Me.chkTD_PE_CKG)
        Me.GroupBoxTypeDepCKG.Controls.Add(Me.chkTD_ENT_CKG)
        Me.GroupBoxTypeDepCKG.Controls.Add(Me.chkTD_PV_CKG)
        Me.GroupBoxTypeDepCKG.Name = "GroupBoxTypeDepCKG"
        Me.GroupBoxTypeDepCKG.TabStop = False
        '
        'chkTD_PAN_CKG
        '
        resources.ApplyResources(Me.chkTD_PAN_CKG, "chkTD_PAN_CKG")
        Me.chkTD_PAN_CKG.Checked = True
        Me.chkTD_PAN_CKG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_PAN_CKG.Name = "chkTD_PAN_CKG"
        Me.chkTD_PAN_CKG.UseVisualStyleBackColor = True
        '
        'chkTD_AF_CKG
        '
        resources.ApplyResources(Me.chkTD_AF_CKG, "chkTD_AF_CKG")
        Me.chkTD_AF_CKG.Checked = True
        Me.chkTD_AF_CKG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_AF_CKG.Name = "chkTD_AF_CKG"
        Me.chkTD_AF_CKG.UseVisualStyleBackColor = True
        '
        'chkTD_PA_CKG
        '
        resources.ApplyResources(Me.chkTD_PA_CKG, "chkTD_PA_CKG")
        Me.chkTD_PA_CKG.Checked = True
        Me.chkTD_PA_CKG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_PA_CKG.Name = "chkTD_PA_CKG"
        Me.chkTD_PA_CKG.UseVisualStyleBackColor = True
        '
        'chkTD_PE_CKG
        '
        resources.ApplyResources(Me.chkTD_PE_CKG, "chkTD_PE_CKG")
        Me.chkTD_PE_CKG.Checked = True
        Me.chkTD_PE_CKG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_PE_CKG.Name = "chkTD_PE_CKG"
        Me.chkTD_PE_CKG.UseVisualStyleBackColor = True
        '
        'chkTD_ENT_CKG
        '
        resources.ApplyResources(Me.chkTD_ENT_CKG, "chkTD_ENT_CKG")
        Me.chkTD_ENT_CKG.Checked = True
        Me.chkTD_ENT_CKG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_ENT_CKG.Name = "chkTD_ENT_CKG"
        Me.chkTD_ENT_CKG.UseVisualStyleBackColor = True
        '
        'chkTD_PV_CKG
        '
        resources.ApplyResources(Me.chkTD_PV_CKG, "chkTD_PV_CKG")
        Me.chkTD_PV_CKG.Checked = True
        Me.chkTD_PV_CKG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTD_PV_CKG.Name = "chkTD_PV_CKG"
        Me.chkTD_PV_CKG.UseVisualStyleBackColor = True
        '
        'GroupBoxPeriodeCKG
        '
        resources.ApplyResources(Me.GroupBoxPeriodeCKG, "GroupBoxPeriodeCKG")
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.cmbPerMoisAnneeCKG)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.cmbPerMoisCKG)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.RadBtnPerMoisCKG)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.Label4)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.dtpPerFinCKG)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.Label5)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.dtpPerDebutCKG)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.cmbPerAnneeCKG)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.RadBtnPerTousCKG)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.RadBtnPerPeriodeCKG)
        Me.GroupBoxPeriodeCKG.Controls.Add(Me.RadBtnPerAnneeCKG)
        Me.GroupBoxPeriodeCKG.Name = "GroupBoxPeriodeCKG"
        Me.GroupBoxPeriodeCKG.TabStop = False
        '
        'cmbPerMoisAnneeCKG
        '
        Me.cmbPerMoisAnneeCKG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerMoisAnneeCKG.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerMoisAnneeCKG, "cmbPerMoisAnneeCKG")
        Me.cmbPerMoisAnneeCKG.Name = "cmbPerMoisAnneeCKG"
        '
        'cmbPerMoisCKG
        '
        Me.cmbPerMoisCKG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerMoisCKG.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerMoisCKG, "cmbPerMoisCKG")
        Me.cmbPerMoisCKG.Name = "cmbPerMoisCKG"
        '
        'RadBtnPerMoisCKG
        '
        resources.ApplyResources(Me.RadBtnPerMoisCKG, "RadBtnPerMoisCKG")
        Me.RadBtnPerMoisCKG.Name = "RadBtnPerMoisCKG"
        Me.RadBtnPerMoisCKG.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'dtpPerFinCKG
        '
        resources.ApplyResources(Me.dtpPerFinCKG, "dtpPerFinCKG")
        Me.dtpPerFinCKG.Name = "dtpPerFinCKG"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'dtpPerDebutCKG
        '
        resources.ApplyResources(Me.dtpPerDebutCKG, "dtpPerDebutCKG")
        Me.dtpPerDebutCKG.Name = "dtpPerDebutCKG"
        '
        'cmbPerAnneeCKG
        '
        Me.cmbPerAnneeCKG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPerAnneeCKG.FormattingEnabled = True
        resources.ApplyResources(Me.cmbPerAnneeCKG, "cmbPerAnneeCKG")
        Me.cmbPerAnneeCKG.Name = "cmbPerAnneeCKG"
        '
        'RadBtnPerTousCKG
        '
        resources.ApplyResources(Me.RadBtnPerTousCKG, "RadBtnPerTousCKG")
        Me.RadBtnPerTousCKG.Checked = True
        Me.RadBtnPerTousCKG.Name = "RadBtnPerTousCKG"
        Me.RadBtnPerTousCKG.TabStop = True
        Me.RadBtnPerTousCKG.UseVisualStyleBackColor = True
        '
        'RadBtnPerPeriodeCKG
        '
        resources.ApplyResources(Me.RadBtnPerPeriodeCKG, "RadBtnPerPeriodeCKG")
        Me.RadBtnPerPeriodeCKG.Name = "RadBtnPerPeriodeCKG"
        Me.RadBtnPerPeriodeCKG.UseVisualStyleBackColor = True
        '
        'RadBtnPerAnneeCKG
        '
        resources.ApplyResources(Me.RadBtnPerAnneeCKG, "RadBtnPerAnneeCKG")
        Me.RadBtnPerAnneeCKG.Name = "RadBtnPerAnneeCKG"
        Me.RadBtnPerAnneeCKG.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech1)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech2)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech3)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech11)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech11)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech1)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech8)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech8)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech10)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech9)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech10)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech9)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech7)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech3)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech7)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech3)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech4)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech0)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech4)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech0)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech6)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech5)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech2)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech6)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech5)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech2)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'ComboBox_Rech1
        '
        Me.ComboBox_Rech1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech1, "ComboBox_Rech1")
        Me.ComboBox_Rech1.Name = "ComboBox_Rech1"
        '
        'ComboBox_Rech2
        '
        Me.ComboBox_Rech2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech2, "ComboBox_Rech2")
        Me.ComboBox_Rech2.Name = "ComboBox_Rech2"
        '
        'ComboBox_Rech3
        '
        Me.ComboBox_Rech3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech3.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech3, "ComboBox_Rech3")
        Me.ComboBox_Rech3.Name = "ComboBox_Rech3"
        '
        'Txt_Rech11
        '
        resources.ApplyResources(Me.Txt_Rech11, "Txt_Rech11")
        Me.Txt_Rech11.Name = "Txt_Rech11"
        '
        'LblAff_Rech11
        '
        resources.ApplyResources(Me.LblAff_Rech11, "LblAff_Rech11")
        Me.LblAff_Rech11.Name = "LblAff_Rech11"
        '
        'Txt_Rech1
        '
        resources.ApplyResources(Me.Txt_Rech1, "Txt_Rech1")
        Me.Txt_Rech1.Name = "Txt_Rech1"
        '
        'Txt_Rech8
        '
        resources.ApplyResources(Me.Txt_Rech8, "Txt_Rech8")
        Me.Txt_Rech8.Name = "Txt_Rech8"
        '
        'LblAff_Rech8
        '
        resources.ApplyResources(Me.LblAff_Rech8, "LblAff_Rech8")
        Me.LblAff_Rech8.Name = "LblAff_Rech8"
        '
        'Txt_Rech10
        '
        resources.ApplyResources(Me.Txt_Rech10, "Txt_Rech10")
        Me.Txt_Rech10.Name = "Txt_Rech10"
        '
        'Txt_Rech9
        '
        resources.ApplyResources(Me.Txt_Rech9, "Txt_Rech9")
        Me.Txt_Rech9.Name = "Txt_Rech9"
        '
        'LblAff_Rech10
        '
        resources.ApplyResources(Me.LblAff_Rech10, "LblAff_Rech10")
        Me.LblAff_Rech10.Name = "LblAff_Rech10"
        '
        'LblAff_Rech9
        '
        resources.ApplyResources(Me.LblAff_Rech9, "LblAff_Rech9")
        Me.LblAff_Rech9.Name = "LblAff_Rech9"
        '
        'Txt_Rech7
        '
        resources.ApplyResources(Me.Txt_Rech7, "Txt_Rech7")
        Me.Txt_Rech7.Name = "Txt_Rech7"
        '
        'Txt_Rech3
        '
        resources.ApplyResources(Me.Txt_Rech3, "Txt_Rech3")
        Me.Txt_Rech3.Name = "Txt_Rech3"
        '
        'LblAff_Rech7
        '
        resources.ApplyResources(Me.LblAff_Rech7, "LblAff_Rech7")
        Me.LblAff_Rech7.Name = "LblAff_Rech7"
        '
        'LblAff_Rech3
        '
        resources.ApplyResources(Me.LblAff_Rech3, "LblAff_Rech3")
        Me.LblAff_Rech3.Name = "LblAff_Rech3"
        '
        'Txt_Rech4
        '
        resources.ApplyResources(Me.Txt_Rech4, "Txt_Rech4")
        Me.Txt_Rech4.Name = "Txt_Rech4"
        '
        'Txt_Rech0
        '
        resources.ApplyResources(Me.Txt_Rech0, "Txt_Rech0")
        Me.Txt_Rech0.Name = "Txt_Rech0"
        '
        'LblAff_Rech4
        '
        resources.ApplyResources(Me.LblAff_Rech4, "LblAff_Rech4")
        Me.LblAff_Rech4.Name = "LblAff_Rech4"
        '
        'LblAff_Rech0
        '
        resources.ApplyResources(Me.LblAff_Rech0, "LblAff_Rech0")
        Me.LblAff_Rech0.Name = "LblAff_Rech0"
        '
        'Txt_Rech6
        '
        resources.ApplyResources(Me.Txt_Rech6, "Txt_Rech6")
        Me.Txt_Rech6.Name = "Txt_Rech6"
        '
        'Txt_Rech5
        '
        resources.ApplyResources(Me.Txt_Rech5, "Txt_Rech5")
        Me.Txt_Rech5.Name = "Txt_Rech5"
        '
        'Txt_Rech2
        '
        resources.ApplyResources(Me.Txt_Rech2, "Txt_Rech2")
        Me.Txt_Rech2.Name = "Txt_Rech2"
        '
        'LblAff_Rech6
        '
        resources.ApplyResources(Me.LblAff_Rech6, "LblAff_Rech6")
        Me.LblAff_Rech6.Name = "LblAff_Rech6"
        '
        'LblAff_Rech5
        '
        resources.ApplyResources(Me.LblAff_Rech5, "LblAff_Rech5")
        Me.LblAff_Rech5.Name = "LblAff_Rech5"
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
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = False
        '
        'Frm_Rapports
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnQuitter)
        Me.Controls.Add(Me.SplitContainer1)
        Me.KeyPreview = True
        Me.Name = "Frm_Rapports"
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tpRapportsVehicules.ResumeLayout(False)
        Me.GroupBoxItemEntretien.ResumeLayout(False)
        Me.GroupBoxItemEntretien.PerformLayout()
        Me.GroupBoxTypeDep.ResumeLayout(False)
        Me.GroupBoxTypeDep.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBoxPeriode.ResumeLayout(False)
        Me.GroupBoxPeriode.PerformLayout()
        Me.tpAutresRapports.ResumeLayout(False)
        Me.tpConsommation.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(XyDiagram3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SplineSeriesView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SplineSeriesView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SplineSeriesView10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCoutKm.ResumeLayout(False)
        Me.GroupBoxTypeDepCK.ResumeLayout(False)
        Me.GroupBoxTypeDepCK.PerformLayout()
        Me.GroupBoxPeriodeCK.ResumeLayout(False)
        Me.GroupBoxPeriodeCK.PerformLayout()
        Me.tpCoutKg.ResumeLayout(False)
        Me.GroupBoxTypeDepCKG.ResumeLayout(False)
        Me.GroupBoxTypeDepCKG.PerformLayout()
        Me.GroupBoxPeriodeCKG.ResumeLayout(False)
        Me.GroupBoxPeriodeCKG.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
