<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_SelectionFields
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_SelectionFields))
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Me.ListBox1 = New System.Windows.Forms.ListBox
    Me.dgvSelectionFields = New System.Windows.Forms.DataGridView
    Me.btnModifierImage = New System.Windows.Forms.Button
    Me.btnSupprimerImage = New System.Windows.Forms.Button
    Me.btnAjouterImage = New System.Windows.Forms.Button
    Me.btnQuitter = New System.Windows.Forms.Button
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    CType(Me.dgvSelectionFields, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ListBox1
    '
    Me.ListBox1.FormattingEnabled = True
    Me.ListBox1.Items.AddRange(New Object() {resources.GetString("ListBox1.Items"), resources.GetString("ListBox1.Items1"), resources.GetString("ListBox1.Items2"), resources.GetString("ListBox1.Items3"), resources.GetString("ListBox1.Items4")})
    resources.ApplyResources(Me.ListBox1, "ListBox1")
    Me.ListBox1.Name = "ListBox1"
    Me.ListBox1.TabStop = False
    '
    'dgvSelectionFields
    '
    Me.dgvSelectionFields.AllowUserToAddRows = False
    Me.dgvSelectionFields.AllowUserToDeleteRows = False
    Me.dgvSelectionFields.AllowUserToResizeRows = False
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgvSelectionFields.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.dgvSelectionFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.dgvSelectionFields.DefaultCellStyle = DataGridViewCellStyle2
    resources.ApplyResources(Me.dgvSelectionFields, "dgvSelectionFields")
    Me.dgvSelectionFields.Name = "dgvSelectionFields"
    Me.dgvSelectionFields.ReadOnly = True
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgvSelectionFields.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
    Me.dgvSelectionFields.RowHeadersVisible = False
    Me.dgvSelectionFields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvSelectionFields.TabStop = False
    '
    'btnModifierImage
    '
    resources.ApplyResources(Me.btnModifierImage, "btnModifierImage")
    Me.btnModifierImage.Name = "btnModifierImage"
    Me.btnModifierImage.UseVisualStyleBackColor = True
    '
    'btnSupprimerImage
    '
    resources.ApplyResources(Me.btnSupprimerImage, "btnSupprimerImage")
    Me.btnSupprimerImage.Name = "btnSupprimerImage"
    Me.btnSupprimerImage.UseVisualStyleBackColor = True
    '
    'btnAjouterImage
    '
    resources.ApplyResources(Me.btnAjouterImage, "btnAjouterImage")
    Me.btnAjouterImage.Name = "btnAjouterImage"
    Me.btnAjouterImage.UseVisualStyleBackColor = True
    '
    'btnQuitter
    '
    Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.btnQuitter, "btnQuitter")
    Me.btnQuitter.Name = "btnQuitter"
    Me.btnQuitter.UseVisualStyleBackColor = False
    '
    'Label1
    '
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Name = "Label1"
    '
    'Label2
    '
    resources.ApplyResources(Me.Label2, "Label2")
    Me.Label2.Name = "Label2"
    '
    'Frm_SelectionFields
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.btnQuitter)
    Me.Controls.Add(Me.btnModifierImage)
    Me.Controls.Add(Me.btnSupprimerImage)
    Me.Controls.Add(Me.btnAjouterImage)
    Me.Controls.Add(Me.dgvSelectionFields)
    Me.Controls.Add(Me.ListBox1)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Frm_SelectionFields"
    Me.ShowInTaskbar = False
    CType(Me.dgvSelectionFields, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
  Friend WithEvents dgvSelectionFields As System.Windows.Forms.DataGridView
  Friend WithEvents btnModifierImage As System.Windows.Forms.Button
  Friend WithEvents btnSupprimerImage As System.Windows.Forms.Button
  Friend WithEvents btnAjouterImage As System.Windows.Forms.Button
  Friend WithEvents btnQuitter As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
