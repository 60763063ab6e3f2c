<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AccidentsAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_AccidentsAjoutModif))
        Me.Txt_Feuille4 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnAjoutConducteur = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.btnSelVehicule = New System.Windows.Forms.Button()
        Me.ComboBox0 = New System.Windows.Forms.ComboBox()
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Txt_Feuille4
        '
        resources.ApplyResources(Me.Txt_Feuille4, "Txt_Feuille4")
        Me.Txt_Feuille4.Name = "Txt_Feuille4"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Txt_Feuille3
        '
        resources.ApplyResources(Me.Txt_Feuille3, "Txt_Feuille3")
        Me.Txt_Feuille3.Name = "Txt_Feuille3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnAjoutConducteur
        '
        resources.ApplyResources(Me.btnAjoutConducteur, "btnAjoutConducteur")
        Me.btnAjoutConducteur.Name = "btnAjoutConducteur"
        Me.btnAjoutConducteur.TabStop = False
        Me.btnAjoutConducteur.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'DateTimePicker2
        '
        resources.ApplyResources(Me.DateTimePicker2, "DateTimePicker2")
        Me.DateTimePicker2.Name = "DateTimePicker2"
        '
        'btnSelVehicule
        '
        resources.ApplyResources(Me.btnSelVehicule, "btnSelVehicule")
        Me.btnSelVehicule.Name = "btnSelVehicule"
        Me.btnSelVehicule.TabStop = False
        Me.btnSelVehicule.UseVisualStyleBackColor = True
        '
        'ComboBox0
        '
        Me.ComboBox0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox0, "ComboBox0")
        Me.ComboBox0.FormattingEnabled = True
        Me.ComboBox0.Name = "ComboBox0"
        '
        'LblAff_Feuille29
        '
        resources.ApplyResources(Me.LblAff_Feuille29, "LblAff_Feuille29")
        Me.LblAff_Feuille29.Name = "LblAff_Feuille29"
        '
        'btnEnregistrer
        '
        resources.ApplyResources(Me.btnEnregistrer, "btnEnregistrer")
        Me.btnEnregistrer.MaximumSize = New System.Drawing.Size(65, 46)
        Me.btnEnregistrer.MinimumSize = New System.Drawing.Size(65, 46)
        Me.btnEnregistrer.Name = "btnEnregistrer"
        Me.btnEnregistrer.UseVisualStyleBackColor = True
        '
        'btnAnnuler
        '
        resources.ApplyResources(Me.btnAnnuler, "btnAnnuler")
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.UseVisualStyleBackColor = True
        '
        'Frm_AccidentsAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Txt_Feuille4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Txt_Feuille3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnAjoutConducteur)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.btnSelVehicule)
        Me.Controls.Add(Me.ComboBox0)
        Me.Controls.Add(Me.LblAff_Feuille29)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.btnAnnuler)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_AccidentsAjoutModif"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Txt_Feuille4 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnAjoutConducteur As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSelVehicule As System.Windows.Forms.Button
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblAff_Feuille29 As System.Windows.Forms.Label
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
End Class
