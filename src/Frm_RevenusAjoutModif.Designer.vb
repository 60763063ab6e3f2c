<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_RevenusAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_RevenusAjoutModif))
        Me.Lbl_UniteDist2 = New System.Windows.Forms.Label
        Me.Txt_Feuille5 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Txt_Feuille6 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.RadioButton2_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton2_1 = New System.Windows.Forms.RadioButton
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Lbl_UniteDist = New System.Windows.Forms.Label
        Me.Txt_Feuille4 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.DateTimePicker15 = New System.Windows.Forms.DateTimePicker
        Me.btnSelVehicule = New System.Windows.Forms.Button
        Me.ComboBox0 = New System.Windows.Forms.ComboBox
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.GroupBoxType1 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Txt_Feuille14 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.RadioButton13_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton13_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Txt_Feuille12 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.RadioButton11_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton11_1 = New System.Windows.Forms.RadioButton
        Me.DateTimePicker9_Time = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker10 = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateTimePicker7_Time = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker8 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBoxType2 = New System.Windows.Forms.GroupBox
        Me.Txt_Montant = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Txt_Feuille16 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBoxType1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBoxType2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_UniteDist2
        '
        resources.ApplyResources(Me.Lbl_UniteDist2, "Lbl_UniteDist2")
        Me.Lbl_UniteDist2.Name = "Lbl_UniteDist2"
        '
        'Txt_Feuille5
        '
        resources.ApplyResources(Me.Txt_Feuille5, "Txt_Feuille5")
        Me.Txt_Feuille5.Name = "Txt_Feuille5"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Txt_Feuille6
        '
        resources.ApplyResources(Me.Txt_Feuille6, "Txt_Feuille6")
        Me.Txt_Feuille6.Name = "Txt_Feuille6"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'RadioButton2_2
        '
        resources.ApplyResources(Me.RadioButton2_2, "RadioButton2_2")
        Me.RadioButton2_2.Name = "RadioButton2_2"
        Me.RadioButton2_2.UseVisualStyleBackColor = True
        '
        'RadioButton2_1
        '
        resources.ApplyResources(Me.RadioButton2_1, "RadioButton2_1")
        Me.RadioButton2_1.Checked = True
        Me.RadioButton2_1.Name = "RadioButton2_1"
        Me.RadioButton2_1.TabStop = True
        Me.RadioButton2_1.UseVisualStyleBackColor = True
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
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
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
        'Lbl_UniteDist
        '
        resources.ApplyResources(Me.Lbl_UniteDist, "Lbl_UniteDist")
        Me.Lbl_UniteDist.Name = "Lbl_UniteDist"
        '
        'Txt_Feuille4
        '
        resources.ApplyResources(Me.Txt_Feuille4, "Txt_Feuille4")
        Me.Txt_Feuille4.Name = "Txt_Feuille4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'DateTimePicker15
        '
        Me.DateTimePicker15.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.DateTimePicker15, "DateTimePicker15")
        Me.DateTimePicker15.Name = "DateTimePicker15"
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
        'GroupBoxType1
        '
        Me.GroupBoxType1.Controls.Add(Me.GroupBox13)
        Me.GroupBoxType1.Controls.Add(Me.GroupBox11)
        Me.GroupBoxType1.Controls.Add(Me.DateTimePicker9_Time)
        Me.GroupBoxType1.Controls.Add(Me.DateTimePicker10)
        Me.GroupBoxType1.Controls.Add(Me.Label4)
        Me.GroupBoxType1.Controls.Add(Me.DateTimePicker7_Time)
        Me.GroupBoxType1.Controls.Add(Me.DateTimePicker8)
        Me.GroupBoxType1.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GroupBoxType1, "GroupBoxType1")
        Me.GroupBoxType1.Name = "GroupBoxType1"
        Me.GroupBoxType1.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Txt_Feuille14)
        Me.GroupBox13.Controls.Add(Me.Label8)
        Me.GroupBox13.Controls.Add(Me.RadioButton13_2)
        Me.GroupBox13.Controls.Add(Me.RadioButton13_1)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'Txt_Feuille14
        '
        resources.ApplyResources(Me.Txt_Feuille14, "Txt_Feuille14")
        Me.Txt_Feuille14.Name = "Txt_Feuille14"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'RadioButton13_2
        '
        Me.RadioButton13_2.Checked = True
        resources.ApplyResources(Me.RadioButton13_2, "RadioButton13_2")
        Me.RadioButton13_2.Name = "RadioButton13_2"
        Me.RadioButton13_2.TabStop = True
        Me.RadioButton13_2.UseVisualStyleBackColor = True
        '
        'RadioButton13_1
        '
        Me.RadioButton13_1.Checked = True
        resources.ApplyResources(Me.RadioButton13_1, "RadioButton13_1")
        Me.RadioButton13_1.Name = "RadioButton13_1"
        Me.RadioButton13_1.TabStop = True
        Me.RadioButton13_1.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Txt_Feuille12)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.RadioButton11_2)
        Me.GroupBox11.Controls.Add(Me.RadioButton11_1)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'Txt_Feuille12
        '
        resources.ApplyResources(Me.Txt_Feuille12, "Txt_Feuille12")
        Me.Txt_Feuille12.Name = "Txt_Feuille12"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'RadioButton11_2
        '
        Me.RadioButton11_2.Checked = True
        resources.ApplyResources(Me.RadioButton11_2, "RadioButton11_2")
        Me.RadioButton11_2.Name = "RadioButton11_2"
        Me.RadioButton11_2.TabStop = True
        Me.RadioButton11_2.UseVisualStyleBackColor = True
        '
        'RadioButton11_1
        '
        resources.ApplyResources(Me.RadioButton11_1, "RadioButton11_1")
        Me.RadioButton11_1.Checked = True
        Me.RadioButton11_1.Name = "RadioButton11_1"
        Me.RadioButton11_1.TabStop = True
        Me.RadioButton11_1.UseVisualStyleBackColor = True
        '
        'DateTimePicker9_Time
        '
        resources.ApplyResources(Me.DateTimePicker9_Time, "DateTimePicker9_Time")
        Me.DateTimePicker9_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker9_Time.Name = "DateTimePicker9_Time"
        Me.DateTimePicker9_Time.ShowUpDown = True
        '
        'DateTimePicker10
        '
        Me.DateTimePicker10.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.DateTimePicker10, "DateTimePicker10")
        Me.DateTimePicker10.Name = "DateTimePicker10"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'DateTimePicker7_Time
        '
        resources.ApplyResources(Me.DateTimePicker7_Time, "DateTimePicker7_Time")
        Me.DateTimePicker7_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker7_Time.Name = "DateTimePicker7_Time"
        Me.DateTimePicker7_Time.ShowUpDown = True
        '
        'DateTimePicker8
        '
        Me.DateTimePicker8.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.DateTimePicker8, "DateTimePicker8")
        Me.DateTimePicker8.Name = "DateTimePicker8"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBoxType2
        '
        Me.GroupBoxType2.Controls.Add(Me.Txt_Montant)
        Me.GroupBoxType2.Controls.Add(Me.Label12)
        Me.GroupBoxType2.Controls.Add(Me.Txt_Feuille16)
        Me.GroupBoxType2.Controls.Add(Me.Label10)
        Me.GroupBoxType2.Controls.Add(Me.DateTimePicker15)
        Me.GroupBoxType2.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GroupBoxType2, "GroupBoxType2")
        Me.GroupBoxType2.Name = "GroupBoxType2"
        Me.GroupBoxType2.TabStop = False
        '
        'Txt_Montant
        '
        resources.ApplyResources(Me.Txt_Montant, "Txt_Montant")
        Me.Txt_Montant.Name = "Txt_Montant"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Txt_Feuille16
        '
        resources.ApplyResources(Me.Txt_Feuille16, "Txt_Feuille16")
        Me.Txt_Feuille16.Name = "Txt_Feuille16"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton2_1)
        Me.GroupBox2.Controls.Add(Me.RadioButton2_2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Frm_RevenusAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxType2)
        Me.Controls.Add(Me.GroupBoxType1)
        Me.Controls.Add(Me.Lbl_UniteDist2)
        Me.Controls.Add(Me.Txt_Feuille5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Txt_Feuille6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Txt_Feuille3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lbl_UniteDist)
        Me.Controls.Add(Me.Txt_Feuille4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSelVehicule)
        Me.Controls.Add(Me.ComboBox0)
        Me.Controls.Add(Me.LblAff_Feuille29)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.btnAnnuler)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_RevenusAjoutModif"
        Me.GroupBoxType1.ResumeLayout(False)
        Me.GroupBoxType1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBoxType2.ResumeLayout(False)
        Me.GroupBoxType2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_UniteDist2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille6 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Txt_Feuille3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UniteDist As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker15 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSelVehicule As System.Windows.Forms.Button
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblAff_Feuille29 As System.Windows.Forms.Label
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents GroupBoxType1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxType2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker9_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker7_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille14 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RadioButton13_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Txt_Feuille12 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton11_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Txt_Feuille16 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Txt_Montant As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
