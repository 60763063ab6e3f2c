<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Alertes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Alertes))
        Me.ChkBox_Reconnues = New System.Windows.Forms.CheckBox
        Me.ChkBox_NonReconnues = New System.Windows.Forms.CheckBox
        Me.Lbl_RecCnt = New System.Windows.Forms.Label
        Me.LblAff_Rech5 = New System.Windows.Forms.Label
        Me.LblAff_Rech4 = New System.Windows.Forms.Label
        Me.btnMarquerNonVerifie = New System.Windows.Forms.Button
        Me.btnMarquerVerifie = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Txt_Rech3 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ChkBox_AutresAlertes = New System.Windows.Forms.CheckBox
        Me.ChkBox_AlertesRELODO = New System.Windows.Forms.CheckBox
        Me.ChkBox_AlertesENTRET = New System.Windows.Forms.CheckBox
        Me.ComboBox_Rech6 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox_Rech5 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Rech4 = New System.Windows.Forms.ComboBox
        Me.ComboBox_Rech3 = New System.Windows.Forms.ComboBox
        Me.Txt_Rech2 = New System.Windows.Forms.TextBox
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech3 = New System.Windows.Forms.Label
        Me.LblAff_Rech2 = New System.Windows.Forms.Label
        Me.LblAff_Rech1 = New System.Windows.Forms.Label
        Me.LblAff_Rech0 = New System.Windows.Forms.Label
        Me.MarquéCommeÉtantVérifiéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModifierLétatDeLalerteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.dgvAlertes = New System.Windows.Forms.DataGridView
        Me.btnQuitter = New System.Windows.Forms.Button
        Me.btnShowProvAlerte = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnShow = New System.Windows.Forms.Button
        Me.rbTriParDate = New System.Windows.Forms.RadioButton
        Me.rbTriParTypeAlerte = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dgvAlertes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkBox_Reconnues
        '
        Me.ChkBox_Reconnues.BackColor = System.Drawing.Color.LawnGreen
        resources.ApplyResources(Me.ChkBox_Reconnues, "ChkBox_Reconnues")
        Me.ChkBox_Reconnues.Name = "ChkBox_Reconnues"
        Me.ChkBox_Reconnues.UseVisualStyleBackColor = False
        '
        'ChkBox_NonReconnues
        '
        Me.ChkBox_NonReconnues.BackColor = System.Drawing.Color.Tomato
        Me.ChkBox_NonReconnues.Checked = True
        Me.ChkBox_NonReconnues.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ChkBox_NonReconnues, "ChkBox_NonReconnues")
        Me.ChkBox_NonReconnues.Name = "ChkBox_NonReconnues"
        Me.ChkBox_NonReconnues.UseVisualStyleBackColor = False
        '
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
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
        'btnMarquerNonVerifie
        '
        resources.ApplyResources(Me.btnMarquerNonVerifie, "btnMarquerNonVerifie")
        Me.btnMarquerNonVerifie.Name = "btnMarquerNonVerifie"
        Me.btnMarquerNonVerifie.TabStop = False
        Me.btnMarquerNonVerifie.UseVisualStyleBackColor = True
        '
        'btnMarquerVerifie
        '
        resources.ApplyResources(Me.btnMarquerVerifie, "btnMarquerVerifie")
        Me.btnMarquerVerifie.Name = "btnMarquerVerifie"
        Me.btnMarquerVerifie.TabStop = False
        Me.btnMarquerVerifie.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Txt_Rech3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ChkBox_AutresAlertes)
        Me.GroupBox1.Controls.Add(Me.ChkBox_AlertesRELODO)
        Me.GroupBox1.Controls.Add(Me.ChkBox_AlertesENTRET)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech6)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech5)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech4)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Rech3)
        Me.GroupBox1.Controls.Add(Me.ChkBox_Reconnues)
        Me.GroupBox1.Controls.Add(Me.ChkBox_NonReconnues)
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
        'ChkBox_AutresAlertes
        '
        Me.ChkBox_AutresAlertes.Checked = True
        Me.ChkBox_AutresAlertes.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ChkBox_AutresAlertes, "ChkBox_AutresAlertes")
        Me.ChkBox_AutresAlertes.Name = "ChkBox_AutresAlertes"
        Me.ChkBox_AutresAlertes.UseVisualStyleBackColor = True
        '
        'ChkBox_AlertesRELODO
        '
        Me.ChkBox_AlertesRELODO.Checked = True
        Me.ChkBox_AlertesRELODO.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ChkBox_AlertesRELODO, "ChkBox_AlertesRELODO")
        Me.ChkBox_AlertesRELODO.Name = "ChkBox_AlertesRELODO"
        Me.ChkBox_AlertesRELODO.UseVisualStyleBackColor = True
        '
        'ChkBox_AlertesENTRET
        '
        Me.ChkBox_AlertesENTRET.Checked = True
        Me.ChkBox_AlertesENTRET.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ChkBox_AlertesENTRET, "ChkBox_AlertesENTRET")
        Me.ChkBox_AlertesENTRET.Name = "ChkBox_AlertesENTRET"
        Me.ChkBox_AlertesENTRET.UseVisualStyleBackColor = True
        '
        'ComboBox_Rech6
        '
        Me.ComboBox_Rech6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Rech6.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Rech6, "ComboBox_Rech6")
        Me.ComboBox_Rech6.Name = "ComboBox_Rech6"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'MarquéCommeÉtantVérifiéToolStripMenuItem
        '
        Me.MarquéCommeÉtantVérifiéToolStripMenuItem.Name = "MarquéCommeÉtantVérifiéToolStripMenuItem"
        resources.ApplyResources(Me.MarquéCommeÉtantVérifiéToolStripMenuItem, "MarquéCommeÉtantVérifiéToolStripMenuItem")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarquéCommeÉtantVérifiéToolStripMenuItem, Me.MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem, Me.ModifierLétatDeLalerteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem
        '
        Me.MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem.Name = "MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem"
        resources.ApplyResources(Me.MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem, "MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem")
        '
        'ModifierLétatDeLalerteToolStripMenuItem
        '
        Me.ModifierLétatDeLalerteToolStripMenuItem.Name = "ModifierLétatDeLalerteToolStripMenuItem"
        resources.ApplyResources(Me.ModifierLétatDeLalerteToolStripMenuItem, "ModifierLétatDeLalerteToolStripMenuItem")
        '
        'dgvAlertes
        '
        Me.dgvAlertes.AllowUserToAddRows = False
        Me.dgvAlertes.AllowUserToDeleteRows = False
        Me.dgvAlertes.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvAlertes, "dgvAlertes")
        Me.dgvAlertes.BackgroundColor = System.Drawing.Color.White
        Me.dgvAlertes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAlertes.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dgvAlertes.Name = "dgvAlertes"
        Me.dgvAlertes.ReadOnly = True
        Me.dgvAlertes.RowHeadersVisible = False
        Me.dgvAlertes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAlertes.TabStop = False
        '
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = False
        '
        'btnShowProvAlerte
        '
        resources.ApplyResources(Me.btnShowProvAlerte, "btnShowProvAlerte")
        Me.btnShowProvAlerte.Name = "btnShowProvAlerte"
        Me.btnShowProvAlerte.TabStop = False
        Me.btnShowProvAlerte.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.Tomato
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Yellow
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 7000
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
        'rbTriParDate
        '
        resources.ApplyResources(Me.rbTriParDate, "rbTriParDate")
        Me.rbTriParDate.Checked = True
        Me.rbTriParDate.Name = "rbTriParDate"
        Me.rbTriParDate.TabStop = True
        Me.rbTriParDate.UseVisualStyleBackColor = True
        '
        'rbTriParTypeAlerte
        '
        resources.ApplyResources(Me.rbTriParTypeAlerte, "rbTriParTypeAlerte")
        Me.rbTriParTypeAlerte.Name = "rbTriParTypeAlerte"
        Me.rbTriParTypeAlerte.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.btnShow)
        Me.GroupBox2.Controls.Add(Me.rbTriParTypeAlerte)
        Me.GroupBox2.Controls.Add(Me.btnPrint)
        Me.GroupBox2.Controls.Add(Me.rbTriParDate)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Frm_Alertes
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Lbl_RecCnt)
        Me.Controls.Add(Me.btnShowProvAlerte)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgvAlertes)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.btnQuitter)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnMarquerNonVerifie)
        Me.Controls.Add(Me.btnMarquerVerifie)
        Me.KeyPreview = True
        Me.Name = "Frm_Alertes"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dgvAlertes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkBox_Reconnues As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_NonReconnues As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_RecCnt As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech5 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech4 As System.Windows.Forms.Label
    Friend WithEvents btnMarquerNonVerifie As System.Windows.Forms.Button
    Friend WithEvents btnMarquerVerifie As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Rech2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech0 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech3 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech1 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech0 As System.Windows.Forms.Label
    Friend WithEvents MarquéCommeÉtantVérifiéToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvAlertes As System.Windows.Forms.DataGridView
    Friend WithEvents btnQuitter As System.Windows.Forms.Button
    Friend WithEvents btnShowProvAlerte As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Rech5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Rech6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkBox_AlertesENTRET As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_AutresAlertes As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_AlertesRELODO As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Txt_Rech3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ModifierLétatDeLalerteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents rbTriParDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbTriParTypeAlerte As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
