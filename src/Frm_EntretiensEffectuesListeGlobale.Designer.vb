<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EntretiensEffectuesListeGlobale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_EntretiensEffectuesListeGlobale))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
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
        Me.btnQuitter = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnModifierEntretien = New System.Windows.Forms.Button
        Me.btnSupprimerEntretien = New System.Windows.Forms.Button
        Me.btnAjouterEntretien = New System.Windows.Forms.Button
        Me.dgvDetailEntretiens = New System.Windows.Forms.DataGridView
        Me.cmsGridDetaiEntretien = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnModifierDetailEntretien = New System.Windows.Forms.Button
        Me.btnSupprimerDetailEntretien = New System.Windows.Forms.Button
        Me.btnAjouterDetailEntretien = New System.Windows.Forms.Button
        Me.dgvEntretiens = New System.Windows.Forms.DataGridView
        Me.cmsGridEntretien = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AffichercacherDesColonnesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvDetailEntretiens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGridDetaiEntretien.SuspendLayout()
        CType(Me.dgvEntretiens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGridEntretien.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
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
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = False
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
        'btnModifierEntretien
        '
        resources.ApplyResources(Me.btnModifierEntretien, "btnModifierEntretien")
        Me.btnModifierEntretien.Name = "btnModifierEntretien"
        Me.btnModifierEntretien.TabStop = False
        Me.btnModifierEntretien.UseVisualStyleBackColor = True
        '
        'btnSupprimerEntretien
        '
        resources.ApplyResources(Me.btnSupprimerEntretien, "btnSupprimerEntretien")
        Me.btnSupprimerEntretien.Name = "btnSupprimerEntretien"
        Me.btnSupprimerEntretien.TabStop = False
        Me.btnSupprimerEntretien.UseVisualStyleBackColor = True
        '
        'btnAjouterEntretien
        '
        resources.ApplyResources(Me.btnAjouterEntretien, "btnAjouterEntretien")
        Me.btnAjouterEntretien.Name = "btnAjouterEntretien"
        Me.btnAjouterEntretien.TabStop = False
        Me.btnAjouterEntretien.UseVisualStyleBackColor = True
        '
        'dgvDetailEntretiens
        '
        Me.dgvDetailEntretiens.AllowUserToAddRows = False
        Me.dgvDetailEntretiens.AllowUserToDeleteRows = False
        Me.dgvDetailEntretiens.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvDetailEntretiens, "dgvDetailEntretiens")
        Me.dgvDetailEntretiens.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetailEntretiens.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetailEntretiens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetailEntretiens.ContextMenuStrip = Me.cmsGridDetaiEntretien
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDetailEntretiens.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDetailEntretiens.Name = "dgvDetailEntretiens"
        Me.dgvDetailEntretiens.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetailEntretiens.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDetailEntretiens.RowHeadersVisible = False
        Me.dgvDetailEntretiens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetailEntretiens.TabStop = False
        '
        'cmsGridDetaiEntretien
        '
        Me.cmsGridDetaiEntretien.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.cmsGridDetaiEntretien.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsGridDetaiEntretien, "cmsGridDetaiEntretien")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'btnModifierDetailEntretien
        '
        resources.ApplyResources(Me.btnModifierDetailEntretien, "btnModifierDetailEntretien")
        Me.btnModifierDetailEntretien.Name = "btnModifierDetailEntretien"
        Me.btnModifierDetailEntretien.TabStop = False
        Me.btnModifierDetailEntretien.UseVisualStyleBackColor = True
        '
        'btnSupprimerDetailEntretien
        '
        resources.ApplyResources(Me.btnSupprimerDetailEntretien, "btnSupprimerDetailEntretien")
        Me.btnSupprimerDetailEntretien.Name = "btnSupprimerDetailEntretien"
        Me.btnSupprimerDetailEntretien.TabStop = False
        Me.btnSupprimerDetailEntretien.UseVisualStyleBackColor = True
        '
        'btnAjouterDetailEntretien
        '
        resources.ApplyResources(Me.btnAjouterDetailEntretien, "btnAjouterDetailEntretien")
        Me.btnAjouterDetailEntretien.Name = "btnAjouterDetailEntretien"
        Me.btnAjouterDetailEntretien.TabStop = False
        Me.btnAjouterDetailEntretien.UseVisualStyleBackColor = True
        '
        'dgvEntretiens
        '
        Me.dgvEntretiens.AllowUserToAddRows = False
        Me.dgvEntretiens.AllowUserToDeleteRows = False
        Me.dgvEntretiens.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvEntretiens, "dgvEntretiens")
        Me.dgvEntretiens.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEntretiens.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvEntretiens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEntretiens.ContextMenuStrip = Me.cmsGridEntretien
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEntretiens.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEntretiens.Name = "dgvEntretiens"
        Me.dgvEntretiens.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEntretiens.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvEntretiens.RowHeadersVisible = False
        Me.dgvEntretiens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntretiens.TabStop = False
        '
        'cmsGridEntretien
        '
        Me.cmsGridEntretien.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichercacherDesColonnesToolStripMenuItem})
        Me.cmsGridEntretien.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsGridEntretien, "cmsGridEntretien")
        '
        'AffichercacherDesColonnesToolStripMenuItem
        '
        Me.AffichercacherDesColonnesToolStripMenuItem.Name = "AffichercacherDesColonnesToolStripMenuItem"
        resources.ApplyResources(Me.AffichercacherDesColonnesToolStripMenuItem, "AffichercacherDesColonnesToolStripMenuItem")
        '
        'Frm_EntretiensEffectuesListeGlobale
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnModifierEntretien)
        Me.Controls.Add(Me.btnSupprimerEntretien)
        Me.Controls.Add(Me.btnAjouterEntretien)
        Me.Controls.Add(Me.dgvDetailEntretiens)
        Me.Controls.Add(Me.btnModifierDetailEntretien)
        Me.Controls.Add(Me.btnSupprimerDetailEntretien)
        Me.Controls.Add(Me.btnAjouterDetailEntretien)
        Me.Controls.Add(Me.dgvEntretiens)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnQuitter)
        Me.KeyPreview = True
        Me.Name = "Frm_EntretiensEffectuesListeGlobale"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvDetailEntretiens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGridDetaiEntretien.ResumeLayout(False)
        CType(Me.dgvEntretiens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGridEntretien.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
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
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnModifierEntretien As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerEntretien As System.Windows.Forms.Button
    Friend WithEvents btnAjouterEntretien As System.Windows.Forms.Button
    Friend WithEvents dgvDetailEntretiens As System.Windows.Forms.DataGridView
    Friend WithEvents btnModifierDetailEntretien As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerDetailEntretien As System.Windows.Forms.Button
    Friend WithEvents btnAjouterDetailEntretien As System.Windows.Forms.Button
    Friend WithEvents dgvEntretiens As System.Windows.Forms.DataGridView
    Friend WithEvents cmsGridEntretien As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AffichercacherDesColonnesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Txt_Rech5 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech4 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Rech7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmsGridDetaiEntretien As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
