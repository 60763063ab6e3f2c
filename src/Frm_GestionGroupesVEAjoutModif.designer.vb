<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_GestionGroupesVEAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_GestionGroupesVEAjoutModif))
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label
        Me.LblAff_Feuille13 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.Txt_Feuille1 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille0 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'LblAff_Feuille0
        '
        resources.ApplyResources(Me.LblAff_Feuille0, "LblAff_Feuille0")
        Me.LblAff_Feuille0.Name = "LblAff_Feuille0"
        '
        'LblAff_Feuille1
        '
        resources.ApplyResources(Me.LblAff_Feuille1, "LblAff_Feuille1")
        Me.LblAff_Feuille1.Name = "LblAff_Feuille1"
        '
        'LblAff_Feuille13
        '
        resources.ApplyResources(Me.LblAff_Feuille13, "LblAff_Feuille13")
        Me.LblAff_Feuille13.Name = "LblAff_Feuille13"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Txt_Feuille2
        '
        resources.ApplyResources(Me.Txt_Feuille2, "Txt_Feuille2")
        Me.Txt_Feuille2.Name = "Txt_Feuille2"
        '
        'btnAnnuler
        '
        Me.btnAnnuler.BackColor = System.Drawing.SystemColors.Control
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
        'Txt_Feuille1
        '
        resources.ApplyResources(Me.Txt_Feuille1, "Txt_Feuille1")
        Me.Txt_Feuille1.Name = "Txt_Feuille1"
        '
        'Txt_Feuille0
        '
        Me.Txt_Feuille0.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille0, "Txt_Feuille0")
        Me.Txt_Feuille0.Name = "Txt_Feuille0"
        '
        'Frm_GestionGroupesVEAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LblAff_Feuille0)
        Me.Controls.Add(Me.LblAff_Feuille1)
        Me.Controls.Add(Me.LblAff_Feuille13)
        Me.Controls.Add(Me.Txt_Feuille2)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.Txt_Feuille1)
        Me.Controls.Add(Me.Txt_Feuille0)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_GestionGroupesVEAjoutModif"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblAff_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille1 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille13 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Txt_Feuille2 As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents Txt_Feuille1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille0 As System.Windows.Forms.TextBox
End Class
