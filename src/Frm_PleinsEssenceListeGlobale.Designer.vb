<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PleinsEssenceListeGlobale
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_PleinsEssenceListeGlobale))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Lbl_RecCnt = New System.Windows.Forms.Label
        Me.btnModifierPleinsEssence = New System.Windows.Forms.Button
        Me.btnSupprimerPleinsEssence = New System.Windows.Forms.Button
        Me.btnAjouterPleinsEssence = New System.Windows.Forms.Button
        Me.dgvPleinsEssence = New System.Windows.Forms.DataGridView
        Me.cmsGridPleinsEssence = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AffichercacherDesColonnesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox_Rech8 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBox_Rech7 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Rech6 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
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
        Me.btnQuitter = New System.Windows.Forms.Button
        CType(Me.dgvPleinsEssence, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGridPleinsEssence.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
        '
        'btnModifierPleinsEssence
        '
        resources.ApplyResources(Me.btnModifierPleinsEssence, "btnModifierPleinsEssence")
        Me.btnModifierPleinsEssence.Name = "btnModifierPleinsEssence"
        Me.btnModifierPleinsEssence.UseVisualStyleBackColor = True
        '
        'btnSupprimerPleinsEssence
        '
        resources.ApplyResources(Me.btnSupprimerPleinsEssence, "btnSupprimerPleinsEssence")
        Me.btnSupprimerPleinsEssence.Name = "btnSupprimerPleinsEssence"
        Me.btnSupprimerPleinsEssence.UseVisualStyleBackColor = True
        '
        'btnAjouterPleinsEssence
        '
        resources.ApplyResources(Me.btnAjouterPleinsEssence, "btnAjouterPleinsEssence")
        Me.btnAjouterPleinsEssence.Name = "btnAjouterPleinsEssence"
        Me.btnAjouterPleinsEssence.UseVisualStyleBackColor = True
        '
        'dgvPleinsEssence
        '
        Me.dgvPleinsEssence.AllowUserToAddRows = False
        Me.dgvPleinsEssence.AllowUserToDeleteRows = False
        Me.dgvPleinsEssence.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvPleinsEssence, "dgvPleinsEssence")
        Me.dgvPleinsEssence.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPleinsEssence.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPleinsEssence.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPleinsEssence.ContextMenuStrip = Me.cmsGridPleinsEssence
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPleinsEssence.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPleinsEssence.Name = "dgvPleinsEssence"
        Me.dgvPleinsEssence.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPleinsEssence.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPleinsEssence.RowHeadersVisible = False
        Me.dgvPleinsEssence.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPleinsEssence.TabStop = False
        '
        'cmsGridPleinsEssence
        '
        Me.cmsGridPleinsEssence.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichercacherDesColonnesToolStripMenuItem})
        Me.cmsGridPleinsEssence.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsGridPleinsEssence, "cmsGridPleinsEssence")
        '
        'AffichercacherDesColonnesToolStripMenuItem
        '
        Me.AffichercacherDesColonnesToolStripMenuItem.Name = "AffichercacherDesColonnesToolStripMenuItem"
        resources.ApplyResources(Me.AffichercacherDesColonnesToolStripMenuItem, "AffichercacherDesColonnesToolStripMenuItem")
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech8)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech7)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech6)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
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
        'ComboBox_Rech8
        '
        Me.ComboBox_Rech8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech8.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech8, "ComboBox_Rech8")
        Me.ComboBox_Rech8.Name = "ComboBox_Rech8"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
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
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = False
        '
        'Frm_PleinsEssenceListeGlobale
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_RecCnt)
        Me.Controls.Add(Me.btnModifierPleinsEssence)
        Me.Controls.Add(Me.btnSupprimerPleinsEssence)
        Me.Controls.Add(Me.btnAjouterPleinsEssence)
        Me.Controls.Add(Me.dgvPleinsEssence)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnQuitter)
        Me.KeyPreview = True
        Me.Name = "Frm_PleinsEssenceListeGlobale"
        Me.ShowInTaskbar = False
        CType(Me.dgvPleinsEssence, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGridPleinsEssence.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_RecCnt As System.Windows.Forms.Label
    Friend WithEvents btnModifierPleinsEssence As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerPleinsEssence As System.Windows.Forms.Button
    Friend WithEvents btnAjouterPleinsEssence As System.Windows.Forms.Button
    Friend WithEvents dgvPleinsEssence As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Rech7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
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
    Friend WithEvents btnQuitter As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Rech8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmsGridPleinsEssence As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AffichercacherDesColonnesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
