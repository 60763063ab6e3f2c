<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PleinsEssenceAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_PleinsEssenceAjoutModif))
        Me.CheckBoxFourn = New System.Windows.Forms.CheckBox()
        Me.btnSelVehicule = New System.Windows.Forms.Button()
        Me.ComboBox0 = New System.Windows.Forms.ComboBox()
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.Txt_Feuille7 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnAjoutConducteur = New System.Windows.Forms.Button()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbl_UniteDist = New System.Windows.Forms.Label()
        Me.Txt_Feuille8 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.RadioButton_CoutTotal = New System.Windows.Forms.RadioButton()
        Me.Txt_Feuille1 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox()
        Me.RadioButton_CoutVol = New System.Windows.Forms.RadioButton()
        Me.Lbl_UniteVol = New System.Windows.Forms.Label()
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBoxCond = New System.Windows.Forms.CheckBox()
        Me.Txt_Feuille10 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_Feuille11 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbl_UniteDist2 = New System.Windows.Forms.Label()
        Me.Txt_Feuille12 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CheckBoxFourn
        '
        resources.ApplyResources(Me.CheckBoxFourn, "CheckBoxFourn")
        Me.CheckBoxFourn.Name = "CheckBoxFourn"
        Me.CheckBoxFourn.UseVisualStyleBackColor = True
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
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox6, "ComboBox6")
        Me.ComboBox6.Name = "ComboBox6"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox5, "ComboBox5")
        Me.ComboBox5.Name = "ComboBox5"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Lbl_UniteDist
        '
        resources.ApplyResources(Me.Lbl_UniteDist, "Lbl_UniteDist")
        Me.Lbl_UniteDist.Name = "Lbl_UniteDist"
        '
        'Txt_Feuille8
        '
        resources.ApplyResources(Me.Txt_Feuille8, "Txt_Feuille8")
        Me.Txt_Feuille8.Name = "Txt_Feuille8"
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
        'DateTimePicker4
        '
        resources.ApplyResources(Me.DateTimePicker4, "DateTimePicker4")
        Me.DateTimePicker4.Name = "DateTimePicker4"
        '
        'RadioButton_CoutTotal
        '
        resources.ApplyResources(Me.RadioButton_CoutTotal, "RadioButton_CoutTotal")
        Me.RadioButton_CoutTotal.Checked = True
        Me.RadioButton_CoutTotal.Name = "RadioButton_CoutTotal"
        Me.RadioButton_CoutTotal.TabStop = True
        Me.RadioButton_CoutTotal.UseVisualStyleBackColor = True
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
        'RadioButton_CoutVol
        '
        resources.ApplyResources(Me.RadioButton_CoutVol, "RadioButton_CoutVol")
        Me.RadioButton_CoutVol.Name = "RadioButton_CoutVol"
        Me.RadioButton_CoutVol.UseVisualStyleBackColor = True
        '
        'Lbl_UniteVol
        '
        resources.ApplyResources(Me.Lbl_UniteVol, "Lbl_UniteVol")
        Me.Lbl_UniteVol.Name = "Lbl_UniteVol"
        '
        'Txt_Feuille3
        '
        resources.ApplyResources(Me.Txt_Feuille3, "Txt_Feuille3")
        Me.Txt_Feuille3.Name = "Txt_Feuille3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CheckBoxCond
        '
        resources.ApplyResources(Me.CheckBoxCond, "CheckBoxCond")
        Me.CheckBoxCond.Name = "CheckBoxCond"
        Me.CheckBoxCond.UseVisualStyleBackColor = True
        '
        'Txt_Feuille10
        '
        resources.ApplyResources(Me.Txt_Feuille10, "Txt_Feuille10")
        Me.Txt_Feuille10.Name = "Txt_Feuille10"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox9, "ComboBox9")
        Me.ComboBox9.Name = "ComboBox9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Txt_Feuille11
        '
        resources.ApplyResources(Me.Txt_Feuille11, "Txt_Feuille11")
        Me.Txt_Feuille11.Name = "Txt_Feuille11"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Lbl_UniteDist2
        '
        resources.ApplyResources(Me.Lbl_UniteDist2, "Lbl_UniteDist2")
        Me.Lbl_UniteDist2.Name = "Lbl_UniteDist2"
        '
        'Txt_Feuille12
        '
        resources.ApplyResources(Me.Txt_Feuille12, "Txt_Feuille12")
        Me.Txt_Feuille12.Name = "Txt_Feuille12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Frm_PleinsEssenceAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_UniteDist2)
        Me.Controls.Add(Me.Txt_Feuille12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Txt_Feuille11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Txt_Feuille10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBoxFourn)
        Me.Controls.Add(Me.CheckBoxCond)
        Me.Controls.Add(Me.Lbl_UniteVol)
        Me.Controls.Add(Me.Txt_Feuille3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txt_Feuille2)
        Me.Controls.Add(Me.RadioButton_CoutVol)
        Me.Controls.Add(Me.Txt_Feuille1)
        Me.Controls.Add(Me.RadioButton_CoutTotal)
        Me.Controls.Add(Me.Txt_Feuille7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnAjoutConducteur)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Lbl_UniteDist)
        Me.Controls.Add(Me.Txt_Feuille8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DateTimePicker4)
        Me.Controls.Add(Me.btnSelVehicule)
        Me.Controls.Add(Me.ComboBox0)
        Me.Controls.Add(Me.LblAff_Feuille29)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.btnAnnuler)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_PleinsEssenceAjoutModif"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBoxFourn As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelVehicule As System.Windows.Forms.Button
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblAff_Feuille29 As System.Windows.Forms.Label
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents Txt_Feuille7 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnAjoutConducteur As System.Windows.Forms.Button
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UniteDist As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille8 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton_CoutTotal As System.Windows.Forms.RadioButton
    Friend WithEvents Txt_Feuille1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille2 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_CoutVol As System.Windows.Forms.RadioButton
    Friend WithEvents Lbl_UniteVol As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxCond As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_Feuille10 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille11 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UniteDist2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille12 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
