<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ProgrammeEntretienListeGlobale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ProgrammeEntretienListeGlobale))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblAff_Rech0 = New System.Windows.Forms.Label
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech1 = New System.Windows.Forms.Label
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech2 = New System.Windows.Forms.Label
        Me.Txt_Rech2 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech3 = New System.Windows.Forms.Label
        Me.Txt_Rech3 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech4 = New System.Windows.Forms.Label
        Me.Txt_Rech4 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox_Rech3 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox_Rech4 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBox_Rech5 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkBox_NonEchus = New System.Windows.Forms.CheckBox
        Me.ChkBox_PresqueEchus = New System.Windows.Forms.CheckBox
        Me.ChkBox_Echus = New System.Windows.Forms.CheckBox
        Me.dgvProgrammeEntretien = New System.Windows.Forms.DataGridView
        Me.cmsProgrammeEntretienGlobal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAjouterProgrammeEntretien = New System.Windows.Forms.Button
        Me.btnModifierProgrammeEntretien = New System.Windows.Forms.Button
        Me.btnSupprimerProgrammeEntretien = New System.Windows.Forms.Button
        Me.Lbl_RecCnt = New System.Windows.Forms.Label
        Me.btnQuitter = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvProgrammeEntretien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsProgrammeEntretienGlobal.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech0)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech0)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech1)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech1)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech2)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech2)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech3)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech3)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech4)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'LblAff_Rech0
        '
        resources.ApplyResources(Me.LblAff_Rech0, "LblAff_Rech0")
        Me.LblAff_Rech0.Name = "LblAff_Rech0"
        '
        'Txt_Rech0
        '
        resources.ApplyResources(Me.Txt_Rech0, "Txt_Rech0")
        Me.Txt_Rech0.Name = "Txt_Rech0"
        '
        'LblAff_Rech1
        '
        resources.ApplyResources(Me.LblAff_Rech1, "LblAff_Rech1")
        Me.LblAff_Rech1.Name = "LblAff_Rech1"
        '
        'Txt_Rech1
        '
        resources.ApplyResources(Me.Txt_Rech1, "Txt_Rech1")
        Me.Txt_Rech1.Name = "Txt_Rech1"
        '
        'LblAff_Rech2
        '
        resources.ApplyResources(Me.LblAff_Rech2, "LblAff_Rech2")
        Me.LblAff_Rech2.Name = "LblAff_Rech2"
        '
        'Txt_Rech2
        '
        resources.ApplyResources(Me.Txt_Rech2, "Txt_Rech2")
        Me.Txt_Rech2.Name = "Txt_Rech2"
        '
        'LblAff_Rech3
        '
        resources.ApplyResources(Me.LblAff_Rech3, "LblAff_Rech3")
        Me.LblAff_Rech3.Name = "LblAff_Rech3"
        '
        'Txt_Rech3
        '
        resources.ApplyResources(Me.Txt_Rech3, "Txt_Rech3")
        Me.Txt_Rech3.Name = "Txt_Rech3"
        '
        'LblAff_Rech4
        '
        resources.ApplyResources(Me.LblAff_Rech4, "LblAff_Rech4")
        Me.LblAff_Rech4.Name = "LblAff_Rech4"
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
        'ComboBox_Rech3
        '
        Me.ComboBox_Rech3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech3.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech3, "ComboBox_Rech3")
        Me.ComboBox_Rech3.Name = "ComboBox_Rech3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ComboBox_Rech4
        '
        Me.ComboBox_Rech4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech4.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech4, "ComboBox_Rech4")
        Me.ComboBox_Rech4.Name = "ComboBox_Rech4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ComboBox_Rech5
        '
        Me.ComboBox_Rech5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech5.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech5, "ComboBox_Rech5")
        Me.ComboBox_Rech5.Name = "ComboBox_Rech5"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.ChkBox_NonEchus)
        Me.GroupBox2.Controls.Add(Me.ChkBox_PresqueEchus)
        Me.GroupBox2.Controls.Add(Me.ChkBox_Echus)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ChkBox_NonEchus
        '
        resources.ApplyResources(Me.ChkBox_NonEchus, "ChkBox_NonEchus")
        Me.ChkBox_NonEchus.Name = "ChkBox_NonEchus"
        Me.ChkBox_NonEchus.UseVisualStyleBackColor = True
        '
        'ChkBox_PresqueEchus
        '
        resources.ApplyResources(Me.ChkBox_PresqueEchus, "ChkBox_PresqueEchus")
        Me.ChkBox_PresqueEchus.Name = "ChkBox_PresqueEchus"
        Me.ChkBox_PresqueEchus.UseVisualStyleBackColor = True
        '
        'ChkBox_Echus
        '
        resources.ApplyResources(Me.ChkBox_Echus, "ChkBox_Echus")
        Me.ChkBox_Echus.Name = "ChkBox_Echus"
        Me.ChkBox_Echus.UseVisualStyleBackColor = True
        '
        'dgvProgrammeEntretien
        '
        Me.dgvProgrammeEntretien.AllowUserToAddRows = False
        Me.dgvProgrammeEntretien.AllowUserToDeleteRows = False
        Me.dgvProgrammeEntretien.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvProgrammeEntretien, "dgvProgrammeEntretien")
        Me.dgvProgrammeEntretien.BackgroundColor = System.Drawing.Color.White
        Me.dgvProgrammeEntretien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProgrammeEntretien.ContextMenuStrip = Me.cmsProgrammeEntretienGlobal
        Me.dgvProgrammeEntretien.Name = "dgvProgrammeEntretien"
        Me.dgvProgrammeEntretien.ReadOnly = True
        Me.dgvProgrammeEntretien.RowHeadersVisible = False
        Me.dgvProgrammeEntretien.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProgrammeEntretien.TabStop = False
        '
        'cmsProgrammeEntretienGlobal
        '
        Me.cmsProgrammeEntretienGlobal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9})
        Me.cmsProgrammeEntretienGlobal.Name = "cmsProgrammeEntretienGlobal"
        resources.ApplyResources(Me.cmsProgrammeEntretienGlobal, "cmsProgrammeEntretienGlobal")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'btnAjouterProgrammeEntretien
        '
        resources.ApplyResources(Me.btnAjouterProgrammeEntretien, "btnAjouterProgrammeEntretien")
        Me.btnAjouterProgrammeEntretien.Name = "btnAjouterProgrammeEntretien"
        Me.btnAjouterProgrammeEntretien.UseVisualStyleBackColor = True
        '
        'btnModifierProgrammeEntretien
        '
        resources.ApplyResources(Me.btnModifierProgrammeEntretien, "btnModifierProgrammeEntretien")
        Me.btnModifierProgrammeEntretien.Name = "btnModifierProgrammeEntretien"
        Me.btnModifierProgrammeEntretien.UseVisualStyleBackColor = True
        '
        'btnSupprimerProgrammeEntretien
        '
        resources.ApplyResources(Me.btnSupprimerProgrammeEntretien, "btnSupprimerProgrammeEntretien")
        Me.btnSupprimerProgrammeEntretien.Name = "btnSupprimerProgrammeEntretien"
        Me.btnSupprimerProgrammeEntretien.UseVisualStyleBackColor = True
        '
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
        '
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = True
        '
        'Frm_ProgrammeEntretienListeGlobale
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.dgvProgrammeEntretien)
        Me.Controls.Add(Me.btnAjouterProgrammeEntretien)
        Me.Controls.Add(Me.btnModifierProgrammeEntretien)
        Me.Controls.Add(Me.btnSupprimerProgrammeEntretien)
        Me.Controls.Add(Me.Lbl_RecCnt)
        Me.Controls.Add(Me.btnQuitter)
        Me.KeyPreview = True
        Me.Name = "Frm_ProgrammeEntretienListeGlobale"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvProgrammeEntretien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsProgrammeEntretienGlobal.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblAff_Rech0 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech0 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech1 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech2 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech3 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech4 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech4 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Rech3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Rech4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Rech5 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBox_NonEchus As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_PresqueEchus As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Echus As System.Windows.Forms.CheckBox
    Friend WithEvents dgvProgrammeEntretien As System.Windows.Forms.DataGridView
    Friend WithEvents cmsProgrammeEntretienGlobal As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAjouterProgrammeEntretien As System.Windows.Forms.Button
    Friend WithEvents btnModifierProgrammeEntretien As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerProgrammeEntretien As System.Windows.Forms.Button
    Friend WithEvents Lbl_RecCnt As System.Windows.Forms.Label
    Friend WithEvents btnQuitter As System.Windows.Forms.Button
End Class
