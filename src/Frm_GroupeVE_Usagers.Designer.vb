<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_GroupeVE_Usagers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_GroupeVE_Usagers))
        Me.Lbl_Groupe = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Lbl_RecCnt = New System.Windows.Forms.Label
        Me.btnAjouter = New System.Windows.Forms.Button
        Me.btnRetirer = New System.Windows.Forms.Button
        Me.btnFermer = New System.Windows.Forms.Button
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lbl_Groupe
        '
        resources.ApplyResources(Me.Lbl_Groupe, "Lbl_Groupe")
        Me.Lbl_Groupe.Name = "Lbl_Groupe"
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
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
        '
        'btnAjouter
        '
        resources.ApplyResources(Me.btnAjouter, "btnAjouter")
        Me.btnAjouter.Name = "btnAjouter"
        Me.btnAjouter.UseVisualStyleBackColor = True
        '
        'btnRetirer
        '
        resources.ApplyResources(Me.btnRetirer, "btnRetirer")
        Me.btnRetirer.Name = "btnRetirer"
        Me.btnRetirer.UseVisualStyleBackColor = True
        '
        'btnFermer
        '
        resources.ApplyResources(Me.btnFermer, "btnFermer")
        Me.btnFermer.Name = "btnFermer"
        Me.btnFermer.UseVisualStyleBackColor = True
        '
        'Frm_GroupeVE_Usagers
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_Groupe)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Lbl_RecCnt)
        Me.Controls.Add(Me.btnAjouter)
        Me.Controls.Add(Me.btnRetirer)
        Me.Controls.Add(Me.btnFermer)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_GroupeVE_Usagers"
        Me.ShowInTaskbar = False
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_Groupe As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Lbl_RecCnt As System.Windows.Forms.Label
    Friend WithEvents btnAjouter As System.Windows.Forms.Button
    Friend WithEvents btnRetirer As System.Windows.Forms.Button
    Friend WithEvents btnFermer As System.Windows.Forms.Button
End Class
