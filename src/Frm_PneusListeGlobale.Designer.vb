<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PneusListeGlobale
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_PneusListeGlobale))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Lbl_RecCnt = New System.Windows.Forms.Label()
        Me.btnModifierPneus = New System.Windows.Forms.Button()
        Me.btnSupprimerPneus = New System.Windows.Forms.Button()
        Me.btnAjouterPneus = New System.Windows.Forms.Button()
        Me.dgvPneus = New System.Windows.Forms.DataGridView()
        Me.cmsPneusGlobal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Rech6 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_Rech3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Rech5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Rech4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Rech3 = New System.Windows.Forms.ComboBox()
        Me.LblAff_Rech5 = New System.Windows.Forms.Label()
        Me.LblAff_Rech4 = New System.Windows.Forms.Label()
        Me.Txt_Rech2 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech3 = New System.Windows.Forms.Label()
        Me.LblAff_Rech2 = New System.Windows.Forms.Label()
        Me.LblAff_Rech1 = New System.Windows.Forms.Label()
        Me.LblAff_Rech0 = New System.Windows.Forms.Label()
        Me.btnQuitter = New System.Windows.Forms.Button()
        CType(Me.dgvPneus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsPneusGlobal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
        '
        'btnModifierPneus
        '
        resources.ApplyResources(Me.btnModifierPneus, "btnModifierPneus")
        Me.btnModifierPneus.Name = "btnModifierPneus"
        Me.btnModifierPneus.UseVisualStyleBackColor = True
        '
        'btnSupprimerPneus
        '
        resources.ApplyResources(Me.btnSupprimerPneus, "btnSupprimerPneus")
        Me.btnSupprimerPneus.Name = "btnSupprimerPneus"
        Me.btnSupprimerPneus.UseVisualStyleBackColor = True
        '
        'btnAjouterPneus
        '
        resources.ApplyResources(Me.btnAjouterPneus, "btnAjouterPneus")
        Me.btnAjouterPneus.Name = "btnAjouterPneus"
        Me.btnAjouterPneus.UseVisualStyleBackColor = True
        '
        'dgvPneus
        '
        Me.dgvPneus.AllowUserToAddRows = False
        Me.dgvPneus.AllowUserToDeleteRows = False
        Me.dgvPneus.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvPneus, "dgvPneus")
        Me.dgvPneus.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPneus.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPneus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPneus.ContextMenuStrip = Me.cmsPneusGlobal
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPneus.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPneus.Name = "dgvPneus"
        Me.dgvPneus.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPneus.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPneus.RowHeadersVisible = False
        Me.dgvPneus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPneus.TabStop = False
        '
        'cmsPneusGlobal
        '
        Me.cmsPneusGlobal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9})
        Me.cmsPneusGlobal.Name = "cmsGridEntretien"
        resources.ApplyResources(Me.cmsPneusGlobal, "cmsPneusGlobal")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech6)
        Me.GroupBox1.Controls.Add(Me.Label7)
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
        'ComboBox_Rech6
        '
        Me.ComboBox_Rech6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech6.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech6, "ComboBox_Rech6")
        Me.ComboBox_Rech6.Name = "ComboBox_Rech6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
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
        'Frm_PneusListeGlobale
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_RecCnt)
        Me.Controls.Add(Me.btnModifierPneus)
        Me.Controls.Add(Me.btnSupprimerPneus)
        Me.Controls.Add(Me.btnAjouterPneus)
        Me.Controls.Add(Me.dgvPneus)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnQuitter)
        Me.KeyPreview = True
        Me.Name = "Frm_PneusListeGlobale"
        Me.ShowInTaskbar = False
        CType(Me.dgvPneus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsPneusGlobal.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_RecCnt As System.Windows.Forms.Label
    Friend WithEvents btnModifierPneus As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerPneus As System.Windows.Forms.Button
    Friend WithEvents btnAjouterPneus As System.Windows.Forms.Button
    Friend WithEvents dgvPneus As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Rech6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Rech5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech4 As System.Windows.Forms.ComboBox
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
    Friend WithEvents cmsPneusGlobal As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox_Rech3 As System.Windows.Forms.ComboBox
End Class
