<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ImportRO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ImportRO))
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnSelImage2 = New System.Windows.Forms.Button
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnSelImage2
        '
        resources.ApplyResources(Me.btnSelImage2, "btnSelImage2")
        Me.btnSelImage2.Name = "btnSelImage2"
        Me.btnSelImage2.UseVisualStyleBackColor = True
        '
        'Txt_Feuille2
        '
        Me.Txt_Feuille2.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Txt_Feuille2, "Txt_Feuille2")
        Me.Txt_Feuille2.Name = "Txt_Feuille2"
        '
        'LblAff_Feuille2
        '
        resources.ApplyResources(Me.LblAff_Feuille2, "LblAff_Feuille2")
        Me.LblAff_Feuille2.Name = "LblAff_Feuille2"
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Frm_ImportRO
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnSelImage2)
        Me.Controls.Add(Me.Txt_Feuille2)
        Me.Controls.Add(Me.LblAff_Feuille2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ImportRO"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnSelImage2 As System.Windows.Forms.Button
    Friend WithEvents Txt_Feuille2 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
