<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FichiersVehiculesAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FichiersVehiculesAjoutModif))
        Me.btnSelImage2 = New System.Windows.Forms.Button
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox
        Me.LblAff_Feuille3 = New System.Windows.Forms.Label
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille1 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille0 = New System.Windows.Forms.TextBox
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'btnSelImage2
        '
        resources.ApplyResources(Me.btnSelImage2, "btnSelImage2")
        Me.btnSelImage2.Name = "btnSelImage2"
        Me.btnSelImage2.TabStop = False
        Me.btnSelImage2.UseVisualStyleBackColor = True
        '
        'Txt_Feuille3
        '
        resources.ApplyResources(Me.Txt_Feuille3, "Txt_Feuille3")
        Me.Txt_Feuille3.Name = "Txt_Feuille3"
        '
        'LblAff_Feuille3
        '
        resources.ApplyResources(Me.LblAff_Feuille3, "LblAff_Feuille3")
        Me.LblAff_Feuille3.Name = "LblAff_Feuille3"
        '
        'btnAnnuler
        '
        resources.ApplyResources(Me.btnAnnuler, "btnAnnuler")
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.UseVisualStyleBackColor = True
        '
        'btnEnregistrer
        '
        resources.ApplyResources(Me.btnEnregistrer, "btnEnregistrer")
        Me.btnEnregistrer.Name = "btnEnregistrer"
        Me.btnEnregistrer.UseVisualStyleBackColor = True
        '
        'Txt_Feuille2
        '
        resources.ApplyResources(Me.Txt_Feuille2, "Txt_Feuille2")
        Me.Txt_Feuille2.Name = "Txt_Feuille2"
        '
        'Txt_Feuille1
        '
        resources.ApplyResources(Me.Txt_Feuille1, "Txt_Feuille1")
        Me.Txt_Feuille1.Name = "Txt_Feuille1"
        '
        'Txt_Feuille0
        '
        resources.ApplyResources(Me.Txt_Feuille0, "Txt_Feuille0")
        Me.Txt_Feuille0.Name = "Txt_Feuille0"
        '
        'LblAff_Feuille0
        '
        resources.ApplyResources(Me.LblAff_Feuille0, "LblAff_Feuille0")
        Me.LblAff_Feuille0.Name = "LblAff_Feuille0"
        '
        'LblAff_Feuille2
        '
        resources.ApplyResources(Me.LblAff_Feuille2, "LblAff_Feuille2")
        Me.LblAff_Feuille2.Name = "LblAff_Feuille2"
        '
        'LblAff_Feuille1
        '
        resources.ApplyResources(Me.LblAff_Feuille1, "LblAff_Feuille1")
        Me.LblAff_Feuille1.Name = "LblAff_Feuille1"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Frm_FichiersVehiculesAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSelImage2)
        Me.Controls.Add(Me.Txt_Feuille3)
        Me.Controls.Add(Me.LblAff_Feuille3)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.Txt_Feuille2)
        Me.Controls.Add(Me.Txt_Feuille1)
        Me.Controls.Add(Me.Txt_Feuille0)
        Me.Controls.Add(Me.LblAff_Feuille0)
        Me.Controls.Add(Me.LblAff_Feuille2)
        Me.Controls.Add(Me.LblAff_Feuille1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FichiersVehiculesAjoutModif"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSelImage2 As System.Windows.Forms.Button
    Friend WithEvents Txt_Feuille3 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille3 As System.Windows.Forms.Label
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents Txt_Feuille2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille0 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
