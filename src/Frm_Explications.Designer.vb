<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Explications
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Explications))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBoxFR = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkNePasAfficher = New System.Windows.Forms.CheckBox
        Me.PictureBoxEN = New System.Windows.Forms.PictureBox
        Me.PictureBoxES = New System.Windows.Forms.PictureBox
        CType(Me.PictureBoxFR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxEN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Name = "Label6"
        '
        'PictureBoxFR
        '
        resources.ApplyResources(Me.PictureBoxFR, "PictureBoxFR")
        Me.PictureBoxFR.Name = "PictureBoxFR"
        Me.PictureBoxFR.TabStop = False
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkNePasAfficher
        '
        resources.ApplyResources(Me.chkNePasAfficher, "chkNePasAfficher")
        Me.chkNePasAfficher.Name = "chkNePasAfficher"
        Me.chkNePasAfficher.UseVisualStyleBackColor = True
        '
        'PictureBoxEN
        '
        resources.ApplyResources(Me.PictureBoxEN, "PictureBoxEN")
        Me.PictureBoxEN.Name = "PictureBoxEN"
        Me.PictureBoxEN.TabStop = False
        '
        'PictureBoxES
        '
        resources.ApplyResources(Me.PictureBoxES, "PictureBoxES")
        Me.PictureBoxES.Name = "PictureBoxES"
        Me.PictureBoxES.TabStop = False
        '
        'Frm_Explications
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBoxES)
        Me.Controls.Add(Me.PictureBoxEN)
        Me.Controls.Add(Me.chkNePasAfficher)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBoxFR)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Explications"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.PictureBoxFR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxEN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxFR As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkNePasAfficher As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBoxEN As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxES As System.Windows.Forms.PictureBox
End Class
