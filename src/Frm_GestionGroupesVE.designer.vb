<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_GestionGroupesVE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_GestionGroupesVE))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech2 = New System.Windows.Forms.Label
        Me.LblAff_Rech0 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Label111 = New System.Windows.Forms.Label
        Me.btnModifierGroupe = New System.Windows.Forms.Button
        Me.btnSupprimerGroupe = New System.Windows.Forms.Button
        Me.btnQuitter = New System.Windows.Forms.Button
        Me.btnAjouterGroupe = New System.Windows.Forms.Button
        Me.btnSupprimerVehicule = New System.Windows.Forms.Button
        Me.btnAjouterVehicule = New System.Windows.Forms.Button
        Me.dgvVehicule = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvVehicule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Txt_Rech1)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech0)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech2)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'LblAff_Rech2
        '
        resources.ApplyResources(Me.LblAff_Rech2, "LblAff_Rech2")
        Me.LblAff_Rech2.Name = "LblAff_Rech2"
        '
        'LblAff_Rech0
        '
        resources.ApplyResources(Me.LblAff_Rech0, "LblAff_Rech0")
        Me.LblAff_Rech0.Name = "LblAff_Rech0"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label111
        '
        resources.ApplyResources(Me.Label111, "Label111")
        Me.Label111.Name = "Label111"
        '
        'btnModifierGroupe
        '
        resources.ApplyResources(Me.btnModifierGroupe, "btnModifierGroupe")
        Me.btnModifierGroupe.Name = "btnModifierGroupe"
        Me.btnModifierGroupe.UseVisualStyleBackColor = True
        '
        'btnSupprimerGroupe
        '
        resources.ApplyResources(Me.btnSupprimerGroupe, "btnSupprimerGroupe")
        Me.btnSupprimerGroupe.Name = "btnSupprimerGroupe"
        Me.btnSupprimerGroupe.UseVisualStyleBackColor = True
        '
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = False
        '
        'btnAjouterGroupe
        '
        resources.ApplyResources(Me.btnAjouterGroupe, "btnAjouterGroupe")
        Me.btnAjouterGroupe.Name = "btnAjouterGroupe"
        Me.btnAjouterGroupe.UseVisualStyleBackColor = True
        '
        'btnSupprimerVehicule
        '
        resources.ApplyResources(Me.btnSupprimerVehicule, "btnSupprimerVehicule")
        Me.btnSupprimerVehicule.Name = "btnSupprimerVehicule"
        Me.btnSupprimerVehicule.UseVisualStyleBackColor = True
        '
        'btnAjouterVehicule
        '
        resources.ApplyResources(Me.btnAjouterVehicule, "btnAjouterVehicule")
        Me.btnAjouterVehicule.Name = "btnAjouterVehicule"
        Me.btnAjouterVehicule.UseVisualStyleBackColor = True
        '
        'dgvVehicule
        '
        Me.dgvVehicule.AllowUserToAddRows = False
        Me.dgvVehicule.AllowUserToDeleteRows = False
        Me.dgvVehicule.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvVehicule, "dgvVehicule")
        Me.dgvVehicule.BackgroundColor = System.Drawing.Color.White
        Me.dgvVehicule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVehicule.Name = "dgvVehicule"
        Me.dgvVehicule.ReadOnly = True
        Me.dgvVehicule.RowHeadersVisible = False
        Me.dgvVehicule.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'Frm_GestionGroupesVE
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.dgvVehicule)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSupprimerVehicule)
        Me.Controls.Add(Me.btnAjouterVehicule)
        Me.Controls.Add(Me.btnModifierGroupe)
        Me.Controls.Add(Me.btnSupprimerGroupe)
        Me.Controls.Add(Me.btnQuitter)
        Me.Controls.Add(Me.btnAjouterGroupe)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label111)
        Me.KeyPreview = True
        Me.Name = "Frm_GestionGroupesVE"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvVehicule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Rech1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech0 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech0 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents btnModifierGroupe As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerGroupe As System.Windows.Forms.Button
    Friend WithEvents btnQuitter As System.Windows.Forms.Button
    Friend WithEvents btnAjouterGroupe As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerVehicule As System.Windows.Forms.Button
    Friend WithEvents btnAjouterVehicule As System.Windows.Forms.Button
    Friend WithEvents dgvVehicule As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
