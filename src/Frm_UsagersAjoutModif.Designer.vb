<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_UsagersAjoutModif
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
    'Elle peut être modifiée à l’aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l’aide de l’éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_UsagersAjoutModif))
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label
        Me.Txt_Feuille0 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille1 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.LblAff_Feuille4 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox
        Me.LblAff_Feuille3 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.RadioButton5_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton5_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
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
        'Txt_Feuille0
        '
        resources.ApplyResources(Me.Txt_Feuille0, "Txt_Feuille0")
        Me.Txt_Feuille0.Name = "Txt_Feuille0"
        '
        'Txt_Feuille1
        '
        resources.ApplyResources(Me.Txt_Feuille1, "Txt_Feuille1")
        Me.Txt_Feuille1.Name = "Txt_Feuille1"
        '
        'Txt_Feuille2
        '
        resources.ApplyResources(Me.Txt_Feuille2, "Txt_Feuille2")
        Me.Txt_Feuille2.Name = "Txt_Feuille2"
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
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'LblAff_Feuille4
        '
        resources.ApplyResources(Me.LblAff_Feuille4, "LblAff_Feuille4")
        Me.LblAff_Feuille4.Name = "LblAff_Feuille4"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox4, "ComboBox4")
        Me.ComboBox4.Name = "ComboBox4"
        '
        'Txt_Feuille3
        '
        resources.ApplyResources(Me.Txt_Feuille3, "Txt_Feuille3")
        Me.Txt_Feuille3.Name = "Txt_Feuille3"
        Me.Txt_Feuille3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'LblAff_Feuille3
        '
        resources.ApplyResources(Me.LblAff_Feuille3, "LblAff_Feuille3")
        Me.LblAff_Feuille3.Name = "LblAff_Feuille3"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton5_2)
        Me.GroupBox5.Controls.Add(Me.RadioButton5_1)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'RadioButton5_2
        '
        resources.ApplyResources(Me.RadioButton5_2, "RadioButton5_2")
        Me.RadioButton5_2.Name = "RadioButton5_2"
        Me.RadioButton5_2.UseVisualStyleBackColor = True
        '
        'RadioButton5_1
        '
        resources.ApplyResources(Me.RadioButton5_1, "RadioButton5_1")
        Me.RadioButton5_1.Checked = True
        Me.RadioButton5_1.Name = "RadioButton5_1"
        Me.RadioButton5_1.TabStop = True
        Me.RadioButton5_1.UseVisualStyleBackColor = True
        '
        'Frm_UsagersAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Txt_Feuille3)
        Me.Controls.Add(Me.LblAff_Feuille3)
        Me.Controls.Add(Me.LblAff_Feuille4)
        Me.Controls.Add(Me.ComboBox4)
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
        Me.Name = "Frm_UsagersAjoutModif"
        Me.ShowInTaskbar = False
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblAff_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille0 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille2 As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LblAff_Feuille4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_Feuille3 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5_1 As System.Windows.Forms.RadioButton
End Class
