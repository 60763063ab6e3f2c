<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_LivraisonsAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_LivraisonsAjoutModif))
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RadioButton6_1 = New System.Windows.Forms.RadioButton
        Me.RadioButton6_2 = New System.Windows.Forms.RadioButton
        Me.DateTimePicker5 = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.Txt_Feuille10 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.DateTimePicker9_Time = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateTimePicker8_Time = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txt_Feuille12 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Txt_Feuille7 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSelConducteur = New System.Windows.Forms.Button
        Me.btnAjoutConducteur = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSelVehicule = New System.Windows.Forms.Button
        Me.ComboBox0 = New System.Windows.Forms.ComboBox
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnSelAssistant1 = New System.Windows.Forms.Button
        Me.btnAjoutAssistant1 = New System.Windows.Forms.Button
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSelAssistant2 = New System.Windows.Forms.Button
        Me.btnAjoutAssistant2 = New System.Windows.Forms.Button
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnSelAssistant3 = New System.Windows.Forms.Button
        Me.btnAjoutAssistant3 = New System.Windows.Forms.Button
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Txt_Feuille11 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioButton6_1)
        Me.GroupBox6.Controls.Add(Me.RadioButton6_2)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'RadioButton6_1
        '
        resources.ApplyResources(Me.RadioButton6_1, "RadioButton6_1")
        Me.RadioButton6_1.Checked = True
        Me.RadioButton6_1.Name = "RadioButton6_1"
        Me.RadioButton6_1.TabStop = True
        Me.RadioButton6_1.UseVisualStyleBackColor = True
        '
        'RadioButton6_2
        '
        resources.ApplyResources(Me.RadioButton6_2, "RadioButton6_2")
        Me.RadioButton6_2.Name = "RadioButton6_2"
        Me.RadioButton6_2.UseVisualStyleBackColor = True
        '
        'DateTimePicker5
        '
        Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.DateTimePicker5, "DateTimePicker5")
        Me.DateTimePicker5.Name = "DateTimePicker5"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Txt_Feuille10
        '
        resources.ApplyResources(Me.Txt_Feuille10, "Txt_Feuille10")
        Me.Txt_Feuille10.Name = "Txt_Feuille10"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'DateTimePicker9_Time
        '
        resources.ApplyResources(Me.DateTimePicker9_Time, "DateTimePicker9_Time")
        Me.DateTimePicker9_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker9_Time.Name = "DateTimePicker9_Time"
        Me.DateTimePicker9_Time.ShowUpDown = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'DateTimePicker8_Time
        '
        resources.ApplyResources(Me.DateTimePicker8_Time, "DateTimePicker8_Time")
        Me.DateTimePicker8_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker8_Time.Name = "DateTimePicker8_Time"
        Me.DateTimePicker8_Time.ShowUpDown = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Txt_Feuille12
        '
        resources.ApplyResources(Me.Txt_Feuille12, "Txt_Feuille12")
        Me.Txt_Feuille12.Name = "Txt_Feuille12"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Txt_Feuille7
        '
        resources.ApplyResources(Me.Txt_Feuille7, "Txt_Feuille7")
        Me.Txt_Feuille7.Name = "Txt_Feuille7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'btnSelConducteur
        '
        resources.ApplyResources(Me.btnSelConducteur, "btnSelConducteur")
        Me.btnSelConducteur.Name = "btnSelConducteur"
        Me.btnSelConducteur.TabStop = False
        Me.btnSelConducteur.UseVisualStyleBackColor = True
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
        'btnSelAssistant1
        '
        resources.ApplyResources(Me.btnSelAssistant1, "btnSelAssistant1")
        Me.btnSelAssistant1.Name = "btnSelAssistant1"
        Me.btnSelAssistant1.TabStop = False
        Me.btnSelAssistant1.UseVisualStyleBackColor = True
        '
        'btnAjoutAssistant1
        '
        resources.ApplyResources(Me.btnAjoutAssistant1, "btnAjoutAssistant1")
        Me.btnAjoutAssistant1.Name = "btnAjoutAssistant1"
        Me.btnAjoutAssistant1.TabStop = False
        Me.btnAjoutAssistant1.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnSelAssistant2
        '
        resources.ApplyResources(Me.btnSelAssistant2, "btnSelAssistant2")
        Me.btnSelAssistant2.Name = "btnSelAssistant2"
        Me.btnSelAssistant2.TabStop = False
        Me.btnSelAssistant2.UseVisualStyleBackColor = True
        '
        'btnAjoutAssistant2
        '
        resources.ApplyResources(Me.btnAjoutAssistant2, "btnAjoutAssistant2")
        Me.btnAjoutAssistant2.Name = "btnAjoutAssistant2"
        Me.btnAjoutAssistant2.TabStop = False
        Me.btnAjoutAssistant2.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox3, "ComboBox3")
        Me.ComboBox3.Name = "ComboBox3"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'btnSelAssistant3
        '
        resources.ApplyResources(Me.btnSelAssistant3, "btnSelAssistant3")
        Me.btnSelAssistant3.Name = "btnSelAssistant3"
        Me.btnSelAssistant3.TabStop = False
        Me.btnSelAssistant3.UseVisualStyleBackColor = True
        '
        'btnAjoutAssistant3
        '
        resources.ApplyResources(Me.btnAjoutAssistant3, "btnAjoutAssistant3")
        Me.btnAjoutAssistant3.Name = "btnAjoutAssistant3"
        Me.btnAjoutAssistant3.TabStop = False
        Me.btnAjoutAssistant3.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox4, "ComboBox4")
        Me.ComboBox4.Name = "ComboBox4"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Txt_Feuille11
        '
        resources.ApplyResources(Me.Txt_Feuille11, "Txt_Feuille11")
        Me.Txt_Feuille11.Name = "Txt_Feuille11"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Frm_LivraisonsAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Txt_Feuille11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Txt_Feuille10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSelAssistant3)
        Me.Controls.Add(Me.btnAjoutAssistant3)
        Me.Controls.Add(Me.DateTimePicker9_Time)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.DateTimePicker8_Time)
        Me.Controls.Add(Me.btnSelAssistant2)
        Me.Controls.Add(Me.btnAjoutAssistant2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnSelAssistant1)
        Me.Controls.Add(Me.btnAjoutAssistant1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.DateTimePicker5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Txt_Feuille12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Txt_Feuille7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnSelConducteur)
        Me.Controls.Add(Me.btnAjoutConducteur)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSelVehicule)
        Me.Controls.Add(Me.ComboBox0)
        Me.Controls.Add(Me.LblAff_Feuille29)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.btnAnnuler)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_LivraisonsAjoutModif"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6_1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6_2 As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille10 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker9_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker8_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille12 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille7 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSelConducteur As System.Windows.Forms.Button
    Friend WithEvents btnAjoutConducteur As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSelVehicule As System.Windows.Forms.Button
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblAff_Feuille29 As System.Windows.Forms.Label
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnSelAssistant1 As System.Windows.Forms.Button
    Friend WithEvents btnAjoutAssistant1 As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSelAssistant2 As System.Windows.Forms.Button
    Friend WithEvents btnAjoutAssistant2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnSelAssistant3 As System.Windows.Forms.Button
    Friend WithEvents btnAjoutAssistant3 As System.Windows.Forms.Button
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille11 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
