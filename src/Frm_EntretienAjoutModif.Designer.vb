<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EntretienAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_EntretienAjoutModif))
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DateTimePicker0 = New System.Windows.Forms.DateTimePicker()
        Me.LblAff_Feuille6 = New System.Windows.Forms.Label()
        Me.btnAjoutConducteur = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label()
        Me.Txt_Feuille4 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label()
        Me.Txt_Feuille5 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_Feuille6 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbl_UnitDist = New System.Windows.Forms.Label()
        Me.btnSelVehicule = New System.Windows.Forms.Button()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label()
        Me.Txt_Prix = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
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
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DateTimePicker0
        '
        resources.ApplyResources(Me.DateTimePicker0, "DateTimePicker0")
        Me.DateTimePicker0.Name = "DateTimePicker0"
        '
        'LblAff_Feuille6
        '
        resources.ApplyResources(Me.LblAff_Feuille6, "LblAff_Feuille6")
        Me.LblAff_Feuille6.Name = "LblAff_Feuille6"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Txt_Feuille3
        '
        resources.ApplyResources(Me.Txt_Feuille3, "Txt_Feuille3")
        Me.Txt_Feuille3.Name = "Txt_Feuille3"
        '
        'LblAff_Feuille0
        '
        resources.ApplyResources(Me.LblAff_Feuille0, "LblAff_Feuille0")
        Me.LblAff_Feuille0.Name = "LblAff_Feuille0"
        '
        'Txt_Feuille4
        '
        resources.ApplyResources(Me.Txt_Feuille4, "Txt_Feuille4")
        Me.Txt_Feuille4.Name = "Txt_Feuille4"
        '
        'LblAff_Feuille2
        '
        resources.ApplyResources(Me.LblAff_Feuille2, "LblAff_Feuille2")
        Me.LblAff_Feuille2.Name = "LblAff_Feuille2"
        '
        'Txt_Feuille5
        '
        resources.ApplyResources(Me.Txt_Feuille5, "Txt_Feuille5")
        Me.Txt_Feuille5.Name = "Txt_Feuille5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Txt_Feuille6
        '
        resources.ApplyResources(Me.Txt_Feuille6, "Txt_Feuille6")
        Me.Txt_Feuille6.Name = "Txt_Feuille6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Lbl_UnitDist
        '
        resources.ApplyResources(Me.Lbl_UnitDist, "Lbl_UnitDist")
        Me.Lbl_UnitDist.Name = "Lbl_UnitDist"
        '
        'btnSelVehicule
        '
        resources.ApplyResources(Me.btnSelVehicule, "btnSelVehicule")
        Me.btnSelVehicule.Name = "btnSelVehicule"
        Me.btnSelVehicule.TabStop = False
        Me.btnSelVehicule.UseVisualStyleBackColor = True
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox7, "ComboBox7")
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Name = "ComboBox7"
        '
        'LblAff_Feuille29
        '
        resources.ApplyResources(Me.LblAff_Feuille29, "LblAff_Feuille29")
        Me.LblAff_Feuille29.Name = "LblAff_Feuille29"
        '
        'Txt_Prix
        '
        resources.ApplyResources(Me.Txt_Prix, "Txt_Prix")
        Me.Txt_Prix.Name = "Txt_Prix"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Frm_EntretienAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Txt_Prix)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSelVehicule)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.LblAff_Feuille29)
        Me.Controls.Add(Me.Lbl_UnitDist)
        Me.Controls.Add(Me.Txt_Feuille6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txt_Feuille5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txt_Feuille4)
        Me.Controls.Add(Me.LblAff_Feuille2)
        Me.Controls.Add(Me.Txt_Feuille3)
        Me.Controls.Add(Me.LblAff_Feuille0)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DateTimePicker0)
        Me.Controls.Add(Me.LblAff_Feuille6)
        Me.Controls.Add(Me.btnAjoutConducteur)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_EntretienAjoutModif"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker0 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblAff_Feuille6 As System.Windows.Forms.Label
    Friend WithEvents btnAjoutConducteur As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille3 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille4 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille5 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille6 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UnitDist As System.Windows.Forms.Label
    Friend WithEvents btnSelVehicule As System.Windows.Forms.Button
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents LblAff_Feuille29 As System.Windows.Forms.Label
    Friend WithEvents Txt_Prix As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
