<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsSecurite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsSecurite))
        Me.Chk_Activer = New System.Windows.Forms.CheckBox()
        Me.Frame_Verouillage = New System.Windows.Forms.GroupBox()
        Me.Opt_Verouillage1 = New System.Windows.Forms.RadioButton()
        Me.Lbl_Verouillage = New System.Windows.Forms.Label()
        Me.Opt_Verouillage0 = New System.Windows.Forms.RadioButton()
        Me.Cmb_Verouillage = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.Frame_Verouillage.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chk_Activer
        '
        resources.ApplyResources(Me.Chk_Activer, "Chk_Activer")
        Me.Chk_Activer.Name = "Chk_Activer"
        Me.Chk_Activer.UseVisualStyleBackColor = True
        '
        'Frame_Verouillage
        '
        Me.Frame_Verouillage.Controls.Add(Me.Opt_Verouillage1)
        Me.Frame_Verouillage.Controls.Add(Me.Lbl_Verouillage)
        Me.Frame_Verouillage.Controls.Add(Me.Opt_Verouillage0)
        Me.Frame_Verouillage.Controls.Add(Me.Cmb_Verouillage)
        resources.ApplyResources(Me.Frame_Verouillage, "Frame_Verouillage")
        Me.Frame_Verouillage.Name = "Frame_Verouillage"
        Me.Frame_Verouillage.TabStop = False
        '
        'Opt_Verouillage1
        '
        resources.ApplyResources(Me.Opt_Verouillage1, "Opt_Verouillage1")
        Me.Opt_Verouillage1.Name = "Opt_Verouillage1"
        Me.Opt_Verouillage1.TabStop = True
        Me.Opt_Verouillage1.UseVisualStyleBackColor = True
        '
        'Lbl_Verouillage
        '
        resources.ApplyResources(Me.Lbl_Verouillage, "Lbl_Verouillage")
        Me.Lbl_Verouillage.Name = "Lbl_Verouillage"
        '
        'Opt_Verouillage0
        '
        resources.ApplyResources(Me.Opt_Verouillage0, "Opt_Verouillage0")
        Me.Opt_Verouillage0.Name = "Opt_Verouillage0"
        Me.Opt_Verouillage0.TabStop = True
        Me.Opt_Verouillage0.UseVisualStyleBackColor = True
        '
        'Cmb_Verouillage
        '
        Me.Cmb_Verouillage.FormattingEnabled = True
        Me.Cmb_Verouillage.Items.AddRange(New Object() {resources.GetString("Cmb_Verouillage.Items"), resources.GetString("Cmb_Verouillage.Items1"), resources.GetString("Cmb_Verouillage.Items2"), resources.GetString("Cmb_Verouillage.Items3"), resources.GetString("Cmb_Verouillage.Items4"), resources.GetString("Cmb_Verouillage.Items5"), resources.GetString("Cmb_Verouillage.Items6"), resources.GetString("Cmb_Verouillage.Items7"), resources.GetString("Cmb_Verouillage.Items8"), resources.GetString("Cmb_Verouillage.Items9"), resources.GetString("Cmb_Verouillage.Items10")})
        resources.ApplyResources(Me.Cmb_Verouillage, "Cmb_Verouillage")
        Me.Cmb_Verouillage.Name = "Cmb_Verouillage"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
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
        'Frm_OptionsSecurite
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Frame_Verouillage)
        Me.Controls.Add(Me.Chk_Activer)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_OptionsSecurite"
        Me.ShowInTaskbar = False
        Me.Frame_Verouillage.ResumeLayout(False)
        Me.Frame_Verouillage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chk_Activer As System.Windows.Forms.CheckBox
    Friend WithEvents Frame_Verouillage As System.Windows.Forms.GroupBox
    Friend WithEvents Cmb_Verouillage As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Verouillage As System.Windows.Forms.Label
    Friend WithEvents Opt_Verouillage0 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_Verouillage1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
End Class
