<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_SelVehicule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_SelVehicule))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Txt_Rech11 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech11 = New System.Windows.Forms.Label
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
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox
        Me.LblAff_Rech6 = New System.Windows.Forms.Label
        Me.LblAff_Rech5 = New System.Windows.Forms.Label
        Me.LblAff_Rech2 = New System.Windows.Forms.Label
        Me.LblAff_Rech1 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Lbl_RecCnt = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Txt_Rech11)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech11)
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
        Me.GroupBox1.Controls.Add(Me.Txt_Rech1)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech6)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech5)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech2)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'Txt_Rech1
        '
        resources.ApplyResources(Me.Txt_Rech1, "Txt_Rech1")
        Me.Txt_Rech1.Name = "Txt_Rech1"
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
        Me.DataGridView1.MinimumSize = New System.Drawing.Size(294, 431)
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
        'btnAnnuler
        '
        resources.ApplyResources(Me.btnAnnuler, "btnAnnuler")
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
        '
        'Frm_SelVehicule
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_RecCnt)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.KeyPreview = True
        Me.Name = "Frm_SelVehicule"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Rech11 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech11 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech8 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech8 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech10 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech9 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech10 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech9 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech7 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech3 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech7 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech4 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech0 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech4 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech0 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech6 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech1 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech6 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech5 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Lbl_RecCnt As System.Windows.Forms.Label
End Class
