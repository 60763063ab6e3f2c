<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_WorkOrdersListeGlobale
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_WorkOrdersListeGlobale))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkEnRetard = New System.Windows.Forms.CheckBox
        Me.chkFerme = New System.Windows.Forms.CheckBox
        Me.chkEnCours = New System.Windows.Forms.CheckBox
        Me.chkEnAttente = New System.Windows.Forms.CheckBox
        Me.ComboBox_Rech8 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox_Rech7 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Rech6 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Txt_Rech5 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Txt_Rech4 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Txt_Rech3 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox_Rech5 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Rech4 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Rech3 = New System.Windows.Forms.ComboBox
        Me.LblAff_Rech5 = New System.Windows.Forms.Label
        Me.LblAff_Rech4 = New System.Windows.Forms.Label
        Me.Txt_Rech2 = New System.Windows.Forms.TextBox
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech3 = New System.Windows.Forms.Label
        Me.LblAff_Rech2 = New System.Windows.Forms.Label
        Me.LblAff_Rech1 = New System.Windows.Forms.Label
        Me.LblAff_Rech0 = New System.Windows.Forms.Label
        Me.btnModifierDetailWorkOrders = New System.Windows.Forms.Button
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnSupprimerDetailWorkOrders = New System.Windows.Forms.Button
        Me.cmsGridDetaiEntretien = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.dgvDetailWorkOrders = New System.Windows.Forms.DataGridView
        Me.btnAjouterDetailWorkOrders = New System.Windows.Forms.Button
        Me.dgvWorkOrders = New System.Windows.Forms.DataGridView
        Me.cmsGridWorkOrders = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AffichercacherDesColonnesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAjouterWorkOrders = New System.Windows.Forms.Button
        Me.btnSupprimerWorkOrders = New System.Windows.Forms.Button
        Me.btnModifierWorkOrders = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnQuitter = New System.Windows.Forms.Button
        Me.TimerWOFlash = New System.Windows.Forms.Timer(Me.components)
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnShow = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnPrintEmptyWO = New System.Windows.Forms.Button
        Me.btnShowEmptyWO = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.cmsGridDetaiEntretien.SuspendLayout()
        CType(Me.dgvDetailWorkOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvWorkOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGridWorkOrders.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.chkEnRetard)
        Me.GroupBox1.Controls.Add(Me.chkFerme)
        Me.GroupBox1.Controls.Add(Me.chkEnCours)
        Me.GroupBox1.Controls.Add(Me.chkEnAttente)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech8)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech7)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech6)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech5)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech4)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech3)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech5)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech4)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech2)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech1)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech0)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech3)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech2)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech1)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkEnRetard
        '
        resources.ApplyResources(Me.chkEnRetard, "chkEnRetard")
        Me.chkEnRetard.BackColor = System.Drawing.Color.Tomato
        Me.chkEnRetard.Checked = True
        Me.chkEnRetard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnRetard.Name = "chkEnRetard"
        Me.chkEnRetard.UseVisualStyleBackColor = False
        '
        'chkFerme
        '
        resources.ApplyResources(Me.chkFerme, "chkFerme")
        Me.chkFerme.BackColor = System.Drawing.Color.LawnGreen
        Me.chkFerme.Checked = True
        Me.chkFerme.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFerme.Name = "chkFerme"
        Me.chkFerme.UseVisualStyleBackColor = False
        '
        'chkEnCours
        '
        resources.ApplyResources(Me.chkEnCours, "chkEnCours")
        Me.chkEnCours.BackColor = System.Drawing.Color.LightSteelBlue
        Me.chkEnCours.Checked = True
        Me.chkEnCours.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnCours.Name = "chkEnCours"
        Me.chkEnCours.UseVisualStyleBackColor = False
        '
        'chkEnAttente
        '
        resources.ApplyResources(Me.chkEnAttente, "chkEnAttente")
        Me.chkEnAttente.BackColor = System.Drawing.Color.Yellow
        Me.chkEnAttente.Checked = True
        Me.chkEnAttente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnAttente.Name = "chkEnAttente"
        Me.chkEnAttente.UseVisualStyleBackColor = False
        '
        'ComboBox_Rech8
        '
        Me.ComboBox_Rech8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech8.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech8, "ComboBox_Rech8")
        Me.ComboBox_Rech8.Name = "ComboBox_Rech8"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'ComboBox_Rech7
        '
        Me.ComboBox_Rech7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech7.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech7, "ComboBox_Rech7")
        Me.ComboBox_Rech7.Name = "ComboBox_Rech7"
        '
        'ComboBox_Rech6
        '
        Me.ComboBox_Rech6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech6.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech6, "ComboBox_Rech6")
        Me.ComboBox_Rech6.Name = "ComboBox_Rech6"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Txt_Rech5
        '
        resources.ApplyResources(Me.Txt_Rech5, "Txt_Rech5")
        Me.Txt_Rech5.Name = "Txt_Rech5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Txt_Rech4
        '
        resources.ApplyResources(Me.Txt_Rech4, "Txt_Rech4")
        Me.Txt_Rech4.Name = "Txt_Rech4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Txt_Rech3
        '
        resources.ApplyResources(Me.Txt_Rech3, "Txt_Rech3")
        Me.Txt_Rech3.Name = "Txt_Rech3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ComboBox_Rech5
        '
        Me.ComboBox_Rech5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech5.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech5, "ComboBox_Rech5")
        Me.ComboBox_Rech5.Name = "ComboBox_Rech5"
        '
        'ComboBox_Rech4
        '
        Me.ComboBox_Rech4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech4.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech4, "ComboBox_Rech4")
        Me.ComboBox_Rech4.Name = "ComboBox_Rech4"
        '
        'ComboBox_Rech3
        '
        Me.ComboBox_Rech3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech3.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech3, "ComboBox_Rech3")
        Me.ComboBox_Rech3.Name = "ComboBox_Rech3"
        '
        'LblAff_Rech5
        '
        resources.ApplyResources(Me.LblAff_Rech5, "LblAff_Rech5")
        Me.LblAff_Rech5.Name = "LblAff_Rech5"
        '
        'LblAff_Rech4
        '
        resources.ApplyResources(Me.LblAff_Rech4, "LblAff_Rech4")
        Me.LblAff_Rech4.Name = "LblAff_Rech4"
        '
        'Txt_Rech2
        '
        resources.ApplyResources(Me.Txt_Rech2, "Txt_Rech2")
        Me.Txt_Rech2.Name = "Txt_Rech2"
        '
        'Txt_Rech1
        '
        resources.ApplyResources(Me.Txt_Rech1, "Txt_Rech1")
        Me.Txt_Rech1.Name = "Txt_Rech1"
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
        'btnModifierDetailWorkOrders
        '
        resources.ApplyResources(Me.btnModifierDetailWorkOrders, "btnModifierDetailWorkOrders")
        Me.btnModifierDetailWorkOrders.Name = "btnModifierDetailWorkOrders"
        Me.btnModifierDetailWorkOrders.TabStop = False
        Me.btnModifierDetailWorkOrders.UseVisualStyleBackColor = True
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'btnSupprimerDetailWorkOrders
        '
        resources.ApplyResources(Me.btnSupprimerDetailWorkOrders, "btnSupprimerDetailWorkOrders")
        Me.btnSupprimerDetailWorkOrders.Name = "btnSupprimerDetailWorkOrders"
        Me.btnSupprimerDetailWorkOrders.TabStop = False
        Me.btnSupprimerDetailWorkOrders.UseVisualStyleBackColor = True
        '
        'cmsGridDetaiEntretien
        '
        Me.cmsGridDetaiEntretien.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.cmsGridDetaiEntretien.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsGridDetaiEntretien, "cmsGridDetaiEntretien")
        '
        'dgvDetailWorkOrders
        '
        Me.dgvDetailWorkOrders.AllowUserToAddRows = False
        Me.dgvDetailWorkOrders.AllowUserToDeleteRows = False
        Me.dgvDetailWorkOrders.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvDetailWorkOrders, "dgvDetailWorkOrders")
        Me.dgvDetailWorkOrders.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetailWorkOrders.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetailWorkOrders.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetailWorkOrders.ContextMenuStrip = Me.cmsGridDetaiEntretien
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDetailWorkOrders.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDetailWorkOrders.Name = "dgvDetailWorkOrders"
        Me.dgvDetailWorkOrders.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetailWorkOrders.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDetailWorkOrders.RowHeadersVisible = False
        Me.dgvDetailWorkOrders.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetailWorkOrders.TabStop = False
        '
        'btnAjouterDetailWorkOrders
        '
        resources.ApplyResources(Me.btnAjouterDetailWorkOrders, "btnAjouterDetailWorkOrders")
        Me.btnAjouterDetailWorkOrders.Name = "btnAjouterDetailWorkOrders"
        Me.btnAjouterDetailWorkOrders.TabStop = False
        Me.btnAjouterDetailWorkOrders.UseVisualStyleBackColor = True
        '
        'dgvWorkOrders
        '
        Me.dgvWorkOrders.AllowUserToAddRows = False
        Me.dgvWorkOrders.AllowUserToDeleteRows = False
        Me.dgvWorkOrders.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvWorkOrders, "dgvWorkOrders")
        Me.dgvWorkOrders.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWorkOrders.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvWorkOrders.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWorkOrders.ContextMenuStrip = Me.cmsGridWorkOrders
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvWorkOrders.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvWorkOrders.Name = "dgvWorkOrders"
        Me.dgvWorkOrders.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWorkOrders.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvWorkOrders.RowHeadersVisible = False
        Me.dgvWorkOrders.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvWorkOrders.TabStop = False
        '
        'cmsGridWorkOrders
        '
        Me.cmsGridWorkOrders.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichercacherDesColonnesToolStripMenuItem, Me.ToolStripSeparator1, Me.ToolStripMenuItem2, Me.ImprimerToolStripMenuItem})
        Me.cmsGridWorkOrders.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsGridWorkOrders, "cmsGridWorkOrders")
        '
        'AffichercacherDesColonnesToolStripMenuItem
        '
        Me.AffichercacherDesColonnesToolStripMenuItem.Name = "AffichercacherDesColonnesToolStripMenuItem"
        resources.ApplyResources(Me.AffichercacherDesColonnesToolStripMenuItem, "AffichercacherDesColonnesToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ImprimerToolStripMenuItem
        '
        Me.ImprimerToolStripMenuItem.Name = "ImprimerToolStripMenuItem"
        resources.ApplyResources(Me.ImprimerToolStripMenuItem, "ImprimerToolStripMenuItem")
        '
        'btnAjouterWorkOrders
        '
        resources.ApplyResources(Me.btnAjouterWorkOrders, "btnAjouterWorkOrders")
        Me.btnAjouterWorkOrders.Name = "btnAjouterWorkOrders"
        Me.btnAjouterWorkOrders.TabStop = False
        Me.btnAjouterWorkOrders.UseVisualStyleBackColor = True
        '
        'btnSupprimerWorkOrders
        '
        resources.ApplyResources(Me.btnSupprimerWorkOrders, "btnSupprimerWorkOrders")
        Me.btnSupprimerWorkOrders.Name = "btnSupprimerWorkOrders"
        Me.btnSupprimerWorkOrders.TabStop = False
        Me.btnSupprimerWorkOrders.UseVisualStyleBackColor = True
        '
        'btnModifierWorkOrders
        '
        resources.ApplyResources(Me.btnModifierWorkOrders, "btnModifierWorkOrders")
        Me.btnModifierWorkOrders.Name = "btnModifierWorkOrders"
        Me.btnModifierWorkOrders.TabStop = False
        Me.btnModifierWorkOrders.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = False
        '
        'TimerWOFlash
        '
        Me.TimerWOFlash.Enabled = True
        Me.TimerWOFlash.Interval = 500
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
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.btnPrint)
        Me.GroupBox2.Controls.Add(Me.btnShow)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.btnPrintEmptyWO)
        Me.GroupBox3.Controls.Add(Me.btnShowEmptyWO)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnPrintEmptyWO
        '
        resources.ApplyResources(Me.btnPrintEmptyWO, "btnPrintEmptyWO")
        Me.btnPrintEmptyWO.Name = "btnPrintEmptyWO"
        Me.btnPrintEmptyWO.UseVisualStyleBackColor = True
        '
        'btnShowEmptyWO
        '
        resources.ApplyResources(Me.btnShowEmptyWO, "btnShowEmptyWO")
        Me.btnShowEmptyWO.Name = "btnShowEmptyWO"
        Me.btnShowEmptyWO.UseVisualStyleBackColor = True
        '
        'Frm_WorkOrdersListeGlobale
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgvWorkOrders)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnModifierDetailWorkOrders)
        Me.Controls.Add(Me.btnSupprimerDetailWorkOrders)
        Me.Controls.Add(Me.btnAjouterWorkOrders)
        Me.Controls.Add(Me.dgvDetailWorkOrders)
        Me.Controls.Add(Me.btnAjouterDetailWorkOrders)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSupprimerWorkOrders)
        Me.Controls.Add(Me.btnQuitter)
        Me.Controls.Add(Me.btnModifierWorkOrders)
        Me.Controls.Add(Me.Label4)
        Me.KeyPreview = True
        Me.Name = "Frm_WorkOrdersListeGlobale"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsGridDetaiEntretien.ResumeLayout(False)
        CType(Me.dgvDetailWorkOrders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvWorkOrders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGridWorkOrders.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Rech7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech5 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech4 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Rech5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech3 As System.Windows.Forms.ComboBox
    Friend WithEvents LblAff_Rech5 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech4 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech0 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech3 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech1 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech0 As System.Windows.Forms.Label
    Friend WithEvents btnModifierDetailWorkOrders As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSupprimerDetailWorkOrders As System.Windows.Forms.Button
    Friend WithEvents cmsGridDetaiEntretien As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dgvDetailWorkOrders As System.Windows.Forms.DataGridView
    Friend WithEvents btnAjouterDetailWorkOrders As System.Windows.Forms.Button
    Friend WithEvents dgvWorkOrders As System.Windows.Forms.DataGridView
    Friend WithEvents cmsGridWorkOrders As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AffichercacherDesColonnesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAjouterWorkOrders As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerWorkOrders As System.Windows.Forms.Button
    Friend WithEvents btnModifierWorkOrders As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnQuitter As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Rech8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkFerme As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnCours As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnAttente As System.Windows.Forms.CheckBox
    Friend WithEvents TimerWOFlash As System.Windows.Forms.Timer
    Friend WithEvents chkEnRetard As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrintEmptyWO As System.Windows.Forms.Button
    Friend WithEvents btnShowEmptyWO As System.Windows.Forms.Button
End Class
