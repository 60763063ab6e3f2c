<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_NiveauxAccesAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_NiveauxAccesAjoutModif))
        Me.LblAff_Feuille30 = New System.Windows.Forms.Label
        Me.LblAff_Feuille31 = New System.Windows.Forms.Label
        Me.Txt_Feuille30 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille31 = New System.Windows.Forms.TextBox
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.RadioButton8_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton8_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton8_1 = New System.Windows.Forms.RadioButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton2_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton2_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.RadioButton14_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton14_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton14_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton4_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton4_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.RadioButton5_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton5_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton5_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RadioButton6_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton6_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton6_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.RadioButton7_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton7_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton7_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.RadioButton10_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton10_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton10_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.RadioButton11_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton11_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton11_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.RadioButton12_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton12_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton12_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.RadioButton13_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton13_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton13_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.RadioButton9_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton9_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton9_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.RadioButton15_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton15_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton15_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.RadioButton16_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton16_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton16_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.RadioButton17_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton17_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton17_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.RadioButton18_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton18_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton18_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.RadioButton19_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton19_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton19_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.RadioButton20_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton20_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton20_1 = New System.Windows.Forms.RadioButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.RadioButton29_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton29_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton29_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.RadioButton25_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton25_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton25_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.RadioButton26_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton26_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton26_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.RadioButton27_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton27_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton27_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.RadioButton28_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton28_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton28_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.RadioButton21_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton21_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton21_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.RadioButton22_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton22_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton22_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.RadioButton23_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton23_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton23_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.RadioButton24_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton24_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton24_1 = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox0 = New System.Windows.Forms.GroupBox
        Me.RadioButton0_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton0_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton0_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton3_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton3_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton1_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton1_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1_1 = New System.Windows.Forms.RadioButton
        Me.ChkBox32 = New System.Windows.Forms.CheckBox
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.RadioButton33_3 = New System.Windows.Forms.RadioButton
        Me.RadioButton33_2 = New System.Windows.Forms.RadioButton
        Me.RadioButton33_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox0.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblAff_Feuille30
        '
        resources.ApplyResources(Me.LblAff_Feuille30, "LblAff_Feuille30")
        Me.LblAff_Feuille30.Name = "LblAff_Feuille30"
        '
        'LblAff_Feuille31
        '
        resources.ApplyResources(Me.LblAff_Feuille31, "LblAff_Feuille31")
        Me.LblAff_Feuille31.Name = "LblAff_Feuille31"
        '
        'Txt_Feuille30
        '
        resources.ApplyResources(Me.Txt_Feuille30, "Txt_Feuille30")
        Me.Txt_Feuille30.Name = "Txt_Feuille30"
        '
        'Txt_Feuille31
        '
        resources.ApplyResources(Me.Txt_Feuille31, "Txt_Feuille31")
        Me.Txt_Feuille31.Name = "Txt_Feuille31"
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
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RadioButton8_3)
        Me.GroupBox8.Controls.Add(Me.RadioButton8_2)
        Me.GroupBox8.Controls.Add(Me.RadioButton8_1)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'RadioButton8_3
        '
        resources.ApplyResources(Me.RadioButton8_3, "RadioButton8_3")
        Me.RadioButton8_3.Name = "RadioButton8_3"
        Me.RadioButton8_3.UseVisualStyleBackColor = True
        '
        'RadioButton8_2
        '
        resources.ApplyResources(Me.RadioButton8_2, "RadioButton8_2")
        Me.RadioButton8_2.Name = "RadioButton8_2"
        Me.RadioButton8_2.UseVisualStyleBackColor = True
        '
        'RadioButton8_1
        '
        resources.ApplyResources(Me.RadioButton8_1, "RadioButton8_1")
        Me.RadioButton8_1.Checked = True
        Me.RadioButton8_1.Name = "RadioButton8_1"
        Me.RadioButton8_1.TabStop = True
        Me.RadioButton8_1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton2_3)
        Me.GroupBox2.Controls.Add(Me.RadioButton2_2)
        Me.GroupBox2.Controls.Add(Me.RadioButton2_1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadioButton2_3
        '
        resources.ApplyResources(Me.RadioButton2_3, "RadioButton2_3")
        Me.RadioButton2_3.Name = "RadioButton2_3"
        Me.RadioButton2_3.UseVisualStyleBackColor = True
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
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.RadioButton14_3)
        Me.GroupBox14.Controls.Add(Me.RadioButton14_2)
        Me.GroupBox14.Controls.Add(Me.RadioButton14_1)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'RadioButton14_3
        '
        resources.ApplyResources(Me.RadioButton14_3, "RadioButton14_3")
        Me.RadioButton14_3.Name = "RadioButton14_3"
        Me.RadioButton14_3.UseVisualStyleBackColor = True
        '
        'RadioButton14_2
        '
        resources.ApplyResources(Me.RadioButton14_2, "RadioButton14_2")
        Me.RadioButton14_2.Name = "RadioButton14_2"
        Me.RadioButton14_2.UseVisualStyleBackColor = True
        '
        'RadioButton14_1
        '
        resources.ApplyResources(Me.RadioButton14_1, "RadioButton14_1")
        Me.RadioButton14_1.Checked = True
        Me.RadioButton14_1.Name = "RadioButton14_1"
        Me.RadioButton14_1.TabStop = True
        Me.RadioButton14_1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton4_3)
        Me.GroupBox4.Controls.Add(Me.RadioButton4_2)
        Me.GroupBox4.Controls.Add(Me.RadioButton4_1)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'RadioButton4_3
        '
        resources.ApplyResources(Me.RadioButton4_3, "RadioButton4_3")
        Me.RadioButton4_3.Name = "RadioButton4_3"
        Me.RadioButton4_3.UseVisualStyleBackColor = True
        '
        'RadioButton4_2
        '
        resources.ApplyResources(Me.RadioButton4_2, "RadioButton4_2")
        Me.RadioButton4_2.Name = "RadioButton4_2"
        Me.RadioButton4_2.UseVisualStyleBackColor = True
        '
        'RadioButton4_1
        '
        resources.ApplyResources(Me.RadioButton4_1, "RadioButton4_1")
        Me.RadioButton4_1.Checked = True
        Me.RadioButton4_1.Name = "RadioButton4_1"
        Me.RadioButton4_1.TabStop = True
        Me.RadioButton4_1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton5_3)
        Me.GroupBox5.Controls.Add(Me.RadioButton5_2)
        Me.GroupBox5.Controls.Add(Me.RadioButton5_1)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'RadioButton5_3
        '
        resources.ApplyResources(Me.RadioButton5_3, "RadioButton5_3")
        Me.RadioButton5_3.Name = "RadioButton5_3"
        Me.RadioButton5_3.UseVisualStyleBackColor = True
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
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioButton6_3)
        Me.GroupBox6.Controls.Add(Me.RadioButton6_2)
        Me.GroupBox6.Controls.Add(Me.RadioButton6_1)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'RadioButton6_3
        '
        resources.ApplyResources(Me.RadioButton6_3, "RadioButton6_3")
        Me.RadioButton6_3.Name = "RadioButton6_3"
        Me.RadioButton6_3.UseVisualStyleBackColor = True
        '
        'RadioButton6_2
        '
        resources.ApplyResources(Me.RadioButton6_2, "RadioButton6_2")
        Me.RadioButton6_2.Name = "RadioButton6_2"
        Me.RadioButton6_2.UseVisualStyleBackColor = True
        '
        'RadioButton6_1
        '
        resources.ApplyResources(Me.RadioButton6_1, "RadioButton6_1")
        Me.RadioButton6_1.Checked = True
        Me.RadioButton6_1.Name = "RadioButton6_1"
        Me.RadioButton6_1.TabStop = True
        Me.RadioButton6_1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RadioButton7_3)
        Me.GroupBox7.Controls.Add(Me.RadioButton7_2)
        Me.GroupBox7.Controls.Add(Me.RadioButton7_1)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'RadioButton7_3
        '
        resources.ApplyResources(Me.RadioButton7_3, "RadioButton7_3")
        Me.RadioButton7_3.Name = "RadioButton7_3"
        Me.RadioButton7_3.UseVisualStyleBackColor = True
        '
        'RadioButton7_2
        '
        resources.ApplyResources(Me.RadioButton7_2, "RadioButton7_2")
        Me.RadioButton7_2.Name = "RadioButton7_2"
        Me.RadioButton7_2.UseVisualStyleBackColor = True
        '
        'RadioButton7_1
        '
        resources.ApplyResources(Me.RadioButton7_1, "RadioButton7_1")
        Me.RadioButton7_1.Checked = True
        Me.RadioButton7_1.Name = "RadioButton7_1"
        Me.RadioButton7_1.TabStop = True
        Me.RadioButton7_1.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton10_3)
        Me.GroupBox10.Controls.Add(Me.RadioButton10_2)
        Me.GroupBox10.Controls.Add(Me.RadioButton10_1)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'RadioButton10_3
        '
        resources.ApplyResources(Me.RadioButton10_3, "RadioButton10_3")
        Me.RadioButton10_3.Name = "RadioButton10_3"
        Me.RadioButton10_3.UseVisualStyleBackColor = True
        '
        'RadioButton10_2
        '
        resources.ApplyResources(Me.RadioButton10_2, "RadioButton10_2")
        Me.RadioButton10_2.Name = "RadioButton10_2"
        Me.RadioButton10_2.UseVisualStyleBackColor = True
        '
        'RadioButton10_1
        '
        resources.ApplyResources(Me.RadioButton10_1, "RadioButton10_1")
        Me.RadioButton10_1.Checked = True
        Me.RadioButton10_1.Name = "RadioButton10_1"
        Me.RadioButton10_1.TabStop = True
        Me.RadioButton10_1.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.RadioButton11_3)
        Me.GroupBox11.Controls.Add(Me.RadioButton11_2)
        Me.GroupBox11.Controls.Add(Me.RadioButton11_1)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'RadioButton11_3
        '
        resources.ApplyResources(Me.RadioButton11_3, "RadioButton11_3")
        Me.RadioButton11_3.Name = "RadioButton11_3"
        Me.RadioButton11_3.UseVisualStyleBackColor = True
        '
        'RadioButton11_2
        '
        resources.ApplyResources(Me.RadioButton11_2, "RadioButton11_2")
        Me.RadioButton11_2.Name = "RadioButton11_2"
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
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.RadioButton12_3)
        Me.GroupBox12.Controls.Add(Me.RadioButton12_2)
        Me.GroupBox12.Controls.Add(Me.RadioButton12_1)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'RadioButton12_3
        '
        resources.ApplyResources(Me.RadioButton12_3, "RadioButton12_3")
        Me.RadioButton12_3.Name = "RadioButton12_3"
        Me.RadioButton12_3.UseVisualStyleBackColor = True
        '
        'RadioButton12_2
        '
        resources.ApplyResources(Me.RadioButton12_2, "RadioButton12_2")
        Me.RadioButton12_2.Name = "RadioButton12_2"
        Me.RadioButton12_2.UseVisualStyleBackColor = True
        '
        'RadioButton12_1
        '
        resources.ApplyResources(Me.RadioButton12_1, "RadioButton12_1")
        Me.RadioButton12_1.Checked = True
        Me.RadioButton12_1.Name = "RadioButton12_1"
        Me.RadioButton12_1.TabStop = True
        Me.RadioButton12_1.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.RadioButton13_3)
        Me.GroupBox13.Controls.Add(Me.RadioButton13_2)
        Me.GroupBox13.Controls.Add(Me.RadioButton13_1)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'RadioButton13_3
        '
        resources.ApplyResources(Me.RadioButton13_3, "RadioButton13_3")
        Me.RadioButton13_3.Name = "RadioButton13_3"
        Me.RadioButton13_3.UseVisualStyleBackColor = True
        '
        'RadioButton13_2
        '
        resources.ApplyResources(Me.RadioButton13_2, "RadioButton13_2")
        Me.RadioButton13_2.Name = "RadioButton13_2"
        Me.RadioButton13_2.UseVisualStyleBackColor = True
        '
        'RadioButton13_1
        '
        resources.ApplyResources(Me.RadioButton13_1, "RadioButton13_1")
        Me.RadioButton13_1.Checked = True
        Me.RadioButton13_1.Name = "RadioButton13_1"
        Me.RadioButton13_1.TabStop = True
        Me.RadioButton13_1.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RadioButton9_3)
        Me.GroupBox9.Controls.Add(Me.RadioButton9_2)
        Me.GroupBox9.Controls.Add(Me.RadioButton9_1)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'RadioButton9_3
        '
        resources.ApplyResources(Me.RadioButton9_3, "RadioButton9_3")
        Me.RadioButton9_3.Name = "RadioButton9_3"
        Me.RadioButton9_3.UseVisualStyleBackColor = True
        '
        'RadioButton9_2
        '
        resources.ApplyResources(Me.RadioButton9_2, "RadioButton9_2")
        Me.RadioButton9_2.Name = "RadioButton9_2"
        Me.RadioButton9_2.UseVisualStyleBackColor = True
        '
        'RadioButton9_1
        '
        resources.ApplyResources(Me.RadioButton9_1, "RadioButton9_1")
        Me.RadioButton9_1.Checked = True
        Me.RadioButton9_1.Name = "RadioButton9_1"
        Me.RadioButton9_1.TabStop = True
        Me.RadioButton9_1.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RadioButton15_3)
        Me.GroupBox15.Controls.Add(Me.RadioButton15_2)
        Me.GroupBox15.Controls.Add(Me.RadioButton15_1)
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'RadioButton15_3
        '
        resources.ApplyResources(Me.RadioButton15_3, "RadioButton15_3")
        Me.RadioButton15_3.Name = "RadioButton15_3"
        Me.RadioButton15_3.UseVisualStyleBackColor = True
        '
        'RadioButton15_2
        '
        resources.ApplyResources(Me.RadioButton15_2, "RadioButton15_2")
        Me.RadioButton15_2.Checked = True
        Me.RadioButton15_2.Name = "RadioButton15_2"
        Me.RadioButton15_2.TabStop = True
        Me.RadioButton15_2.UseVisualStyleBackColor = True
        '
        'RadioButton15_1
        '
        resources.ApplyResources(Me.RadioButton15_1, "RadioButton15_1")
        Me.RadioButton15_1.Name = "RadioButton15_1"
        Me.RadioButton15_1.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.RadioButton16_3)
        Me.GroupBox16.Controls.Add(Me.RadioButton16_2)
        Me.GroupBox16.Controls.Add(Me.RadioButton16_1)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'RadioButton16_3
        '
        resources.ApplyResources(Me.RadioButton16_3, "RadioButton16_3")
        Me.RadioButton16_3.Name = "RadioButton16_3"
        Me.RadioButton16_3.UseVisualStyleBackColor = True
        '
        'RadioButton16_2
        '
        resources.ApplyResources(Me.RadioButton16_2, "RadioButton16_2")
        Me.RadioButton16_2.Name = "RadioButton16_2"
        Me.RadioButton16_2.UseVisualStyleBackColor = True
        '
        'RadioButton16_1
        '
        resources.ApplyResources(Me.RadioButton16_1, "RadioButton16_1")
        Me.RadioButton16_1.Checked = True
        Me.RadioButton16_1.Name = "RadioButton16_1"
        Me.RadioButton16_1.TabStop = True
        Me.RadioButton16_1.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.RadioButton17_3)
        Me.GroupBox17.Controls.Add(Me.RadioButton17_2)
        Me.GroupBox17.Controls.Add(Me.RadioButton17_1)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'RadioButton17_3
        '
        resources.ApplyResources(Me.RadioButton17_3, "RadioButton17_3")
        Me.RadioButton17_3.Name = "RadioButton17_3"
        Me.RadioButton17_3.UseVisualStyleBackColor = True
        '
        'RadioButton17_2
        '
        resources.ApplyResources(Me.RadioButton17_2, "RadioButton17_2")
        Me.RadioButton17_2.Name = "RadioButton17_2"
        Me.RadioButton17_2.UseVisualStyleBackColor = True
        '
        'RadioButton17_1
        '
        resources.ApplyResources(Me.RadioButton17_1, "RadioButton17_1")
        Me.RadioButton17_1.Checked = True
        Me.RadioButton17_1.Name = "RadioButton17_1"
        Me.RadioButton17_1.TabStop = True
        Me.RadioButton17_1.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.RadioButton18_3)
        Me.GroupBox18.Controls.Add(Me.RadioButton18_2)
        Me.GroupBox18.Controls.Add(Me.RadioButton18_1)
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'RadioButton18_3
        '
        resources.ApplyResources(Me.RadioButton18_3, "RadioButton18_3")
        Me.RadioButton18_3.Name = "RadioButton18_3"
        Me.RadioButton18_3.UseVisualStyleBackColor = True
        '
        'RadioButton18_2
        '
        resources.ApplyResources(Me.RadioButton18_2, "RadioButton18_2")
        Me.RadioButton18_2.Name = "RadioButton18_2"
        Me.RadioButton18_2.UseVisualStyleBackColor = True
        '
        'RadioButton18_1
        '
        resources.ApplyResources(Me.RadioButton18_1, "RadioButton18_1")
        Me.RadioButton18_1.Checked = True
        Me.RadioButton18_1.Name = "RadioButton18_1"
        Me.RadioButton18_1.TabStop = True
        Me.RadioButton18_1.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.RadioButton19_3)
        Me.GroupBox19.Controls.Add(Me.RadioButton19_2)
        Me.GroupBox19.Controls.Add(Me.RadioButton19_1)
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'RadioButton19_3
        '
        resources.ApplyResources(Me.RadioButton19_3, "RadioButton19_3")
        Me.RadioButton19_3.Name = "RadioButton19_3"
        Me.RadioButton19_3.UseVisualStyleBackColor = True
        '
        'RadioButton19_2
        '
        resources.ApplyResources(Me.RadioButton19_2, "RadioButton19_2")
        Me.RadioButton19_2.Name = "RadioButton19_2"
        Me.RadioButton19_2.UseVisualStyleBackColor = True
        '
        'RadioButton19_1
        '
        resources.ApplyResources(Me.RadioButton19_1, "RadioButton19_1")
        Me.RadioButton19_1.Checked = True
        Me.RadioButton19_1.Name = "RadioButton19_1"
        Me.RadioButton19_1.TabStop = True
        Me.RadioButton19_1.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.RadioButton20_3)
        Me.GroupBox20.Controls.Add(Me.RadioButton20_2)
        Me.GroupBox20.Controls.Add(Me.RadioButton20_1)
        resources.ApplyResources(Me.GroupBox20, "GroupBox20")
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.TabStop = False
        '
        'RadioButton20_3
        '
        resources.ApplyResources(Me.RadioButton20_3, "RadioButton20_3")
        Me.RadioButton20_3.Name = "RadioButton20_3"
        Me.RadioButton20_3.UseVisualStyleBackColor = True
        '
        'RadioButton20_2
        '
        resources.ApplyResources(Me.RadioButton20_2, "RadioButton20_2")
        Me.RadioButton20_2.Name = "RadioButton20_2"
        Me.RadioButton20_2.UseVisualStyleBackColor = True
        '
        'RadioButton20_1
        '
        resources.ApplyResources(Me.RadioButton20_1, "RadioButton20_1")
        Me.RadioButton20_1.Checked = True
        Me.RadioButton20_1.Name = "RadioButton20_1"
        Me.RadioButton20_1.TabStop = True
        Me.RadioButton20_1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox29)
        Me.TabPage1.Controls.Add(Me.GroupBox25)
        Me.TabPage1.Controls.Add(Me.GroupBox26)
        Me.TabPage1.Controls.Add(Me.GroupBox27)
        Me.TabPage1.Controls.Add(Me.GroupBox28)
        Me.TabPage1.Controls.Add(Me.GroupBox21)
        Me.TabPage1.Controls.Add(Me.GroupBox22)
        Me.TabPage1.Controls.Add(Me.GroupBox23)
        Me.TabPage1.Controls.Add(Me.GroupBox24)
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.TabPage1.Controls.Add(Me.GroupBox20)
        Me.TabPage1.Controls.Add(Me.GroupBox16)
        Me.TabPage1.Controls.Add(Me.GroupBox19)
        Me.TabPage1.Controls.Add(Me.GroupBox17)
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.RadioButton29_3)
        Me.GroupBox29.Controls.Add(Me.RadioButton29_2)
        Me.GroupBox29.Controls.Add(Me.RadioButton29_1)
        resources.ApplyResources(Me.GroupBox29, "GroupBox29")
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.TabStop = False
        '
        'RadioButton29_3
        '
        resources.ApplyResources(Me.RadioButton29_3, "RadioButton29_3")
        Me.RadioButton29_3.Name = "RadioButton29_3"
        Me.RadioButton29_3.UseVisualStyleBackColor = True
        '
        'RadioButton29_2
        '
        resources.ApplyResources(Me.RadioButton29_2, "RadioButton29_2")
        Me.RadioButton29_2.Name = "RadioButton29_2"
        Me.RadioButton29_2.UseVisualStyleBackColor = True
        '
        'RadioButton29_1
        '
        resources.ApplyResources(Me.RadioButton29_1, "RadioButton29_1")
        Me.RadioButton29_1.Checked = True
        Me.RadioButton29_1.Name = "RadioButton29_1"
        Me.RadioButton29_1.TabStop = True
        Me.RadioButton29_1.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.RadioButton25_3)
        Me.GroupBox25.Controls.Add(Me.RadioButton25_2)
        Me.GroupBox25.Controls.Add(Me.RadioButton25_1)
        resources.ApplyResources(Me.GroupBox25, "GroupBox25")
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.TabStop = False
        '
        'RadioButton25_3
        '
        resources.ApplyResources(Me.RadioButton25_3, "RadioButton25_3")
        Me.RadioButton25_3.Name = "RadioButton25_3"
        Me.RadioButton25_3.UseVisualStyleBackColor = True
        '
        'RadioButton25_2
        '
        resources.ApplyResources(Me.RadioButton25_2, "RadioButton25_2")
        Me.RadioButton25_2.Name = "RadioButton25_2"
        Me.RadioButton25_2.UseVisualStyleBackColor = True
        '
        'RadioButton25_1
        '
        resources.ApplyResources(Me.RadioButton25_1, "RadioButton25_1")
        Me.RadioButton25_1.Checked = True
        Me.RadioButton25_1.Name = "RadioButton25_1"
        Me.RadioButton25_1.TabStop = True
        Me.RadioButton25_1.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.RadioButton26_3)
        Me.GroupBox26.Controls.Add(Me.RadioButton26_2)
        Me.GroupBox26.Controls.Add(Me.RadioButton26_1)
        resources.ApplyResources(Me.GroupBox26, "GroupBox26")
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.TabStop = False
        '
        'RadioButton26_3
        '
        resources.ApplyResources(Me.RadioButton26_3, "RadioButton26_3")
        Me.RadioButton26_3.Name = "RadioButton26_3"
        Me.RadioButton26_3.UseVisualStyleBackColor = True
        '
        'RadioButton26_2
        '
        resources.ApplyResources(Me.RadioButton26_2, "RadioButton26_2")
        Me.RadioButton26_2.Name = "RadioButton26_2"
        Me.RadioButton26_2.UseVisualStyleBackColor = True
        '
        'RadioButton26_1
        '
        resources.ApplyResources(Me.RadioButton26_1, "RadioButton26_1")
        Me.RadioButton26_1.Checked = True
        Me.RadioButton26_1.Name = "RadioButton26_1"
        Me.RadioButton26_1.TabStop = True
        Me.RadioButton26_1.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.RadioButton27_3)
        Me.GroupBox27.Controls.Add(Me.RadioButton27_2)
        Me.GroupBox27.Controls.Add(Me.RadioButton27_1)
        resources.ApplyResources(Me.GroupBox27, "GroupBox27")
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.TabStop = False
        '
        'RadioButton27_3
        '
        resources.ApplyResources(Me.RadioButton27_3, "RadioButton27_3")
        Me.RadioButton27_3.Name = "RadioButton27_3"
        Me.RadioButton27_3.UseVisualStyleBackColor = True
        '
        'RadioButton27_2
        '
        resources.ApplyResources(Me.RadioButton27_2, "RadioButton27_2")
        Me.RadioButton27_2.Name = "RadioButton27_2"
        Me.RadioButton27_2.UseVisualStyleBackColor = True
        '
        'RadioButton27_1
        '
        resources.ApplyResources(Me.RadioButton27_1, "RadioButton27_1")
        Me.RadioButton27_1.Checked = True
        Me.RadioButton27_1.Name = "RadioButton27_1"
        Me.RadioButton27_1.TabStop = True
        Me.RadioButton27_1.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.RadioButton28_3)
        Me.GroupBox28.Controls.Add(Me.RadioButton28_2)
        Me.GroupBox28.Controls.Add(Me.RadioButton28_1)
        resources.ApplyResources(Me.GroupBox28, "GroupBox28")
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.TabStop = False
        '
        'RadioButton28_3
        '
        resources.ApplyResources(Me.RadioButton28_3, "RadioButton28_3")
        Me.RadioButton28_3.Name = "RadioButton28_3"
        Me.RadioButton28_3.UseVisualStyleBackColor = True
        '
        'RadioButton28_2
        '
        resources.ApplyResources(Me.RadioButton28_2, "RadioButton28_2")
        Me.RadioButton28_2.Name = "RadioButton28_2"
        Me.RadioButton28_2.UseVisualStyleBackColor = True
        '
        'RadioButton28_1
        '
        resources.ApplyResources(Me.RadioButton28_1, "RadioButton28_1")
        Me.RadioButton28_1.Checked = True
        Me.RadioButton28_1.Name = "RadioButton28_1"
        Me.RadioButton28_1.TabStop = True
        Me.RadioButton28_1.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.RadioButton21_3)
        Me.GroupBox21.Controls.Add(Me.RadioButton21_2)
        Me.GroupBox21.Controls.Add(Me.RadioButton21_1)
        resources.ApplyResources(Me.GroupBox21, "GroupBox21")
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.TabStop = False
        '
        'RadioButton21_3
        '
        resources.ApplyResources(Me.RadioButton21_3, "RadioButton21_3")
        Me.RadioButton21_3.Name = "RadioButton21_3"
        Me.RadioButton21_3.UseVisualStyleBackColor = True
        '
        'RadioButton21_2
        '
        resources.ApplyResources(Me.RadioButton21_2, "RadioButton21_2")
        Me.RadioButton21_2.Name = "RadioButton21_2"
        Me.RadioButton21_2.UseVisualStyleBackColor = True
        '
        'RadioButton21_1
        '
        resources.ApplyResources(Me.RadioButton21_1, "RadioButton21_1")
        Me.RadioButton21_1.Checked = True
        Me.RadioButton21_1.Name = "RadioButton21_1"
        Me.RadioButton21_1.TabStop = True
        Me.RadioButton21_1.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.RadioButton22_3)
        Me.GroupBox22.Controls.Add(Me.RadioButton22_2)
        Me.GroupBox22.Controls.Add(Me.RadioButton22_1)
        resources.ApplyResources(Me.GroupBox22, "GroupBox22")
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.TabStop = False
        '
        'RadioButton22_3
        '
        resources.ApplyResources(Me.RadioButton22_3, "RadioButton22_3")
        Me.RadioButton22_3.Name = "RadioButton22_3"
        Me.RadioButton22_3.UseVisualStyleBackColor = True
        '
        'RadioButton22_2
        '
        resources.ApplyResources(Me.RadioButton22_2, "RadioButton22_2")
        Me.RadioButton22_2.Name = "RadioButton22_2"
        Me.RadioButton22_2.UseVisualStyleBackColor = True
        '
        'RadioButton22_1
        '
        resources.ApplyResources(Me.RadioButton22_1, "RadioButton22_1")
        Me.RadioButton22_1.Checked = True
        Me.RadioButton22_1.Name = "RadioButton22_1"
        Me.RadioButton22_1.TabStop = True
        Me.RadioButton22_1.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.RadioButton23_3)
        Me.GroupBox23.Controls.Add(Me.RadioButton23_2)
        Me.GroupBox23.Controls.Add(Me.RadioButton23_1)
        resources.ApplyResources(Me.GroupBox23, "GroupBox23")
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.TabStop = False
        '
        'RadioButton23_3
        '
        resources.ApplyResources(Me.RadioButton23_3, "RadioButton23_3")
        Me.RadioButton23_3.Name = "RadioButton23_3"
        Me.RadioButton23_3.UseVisualStyleBackColor = True
        '
        'RadioButton23_2
        '
        resources.ApplyResources(Me.RadioButton23_2, "RadioButton23_2")
        Me.RadioButton23_2.Name = "RadioButton23_2"
        Me.RadioButton23_2.UseVisualStyleBackColor = True
        '
        'RadioButton23_1
        '
        resources.ApplyResources(Me.RadioButton23_1, "RadioButton23_1")
        Me.RadioButton23_1.Checked = True
        Me.RadioButton23_1.Name = "RadioButton23_1"
        Me.RadioButton23_1.TabStop = True
        Me.RadioButton23_1.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.RadioButton24_3)
        Me.GroupBox24.Controls.Add(Me.RadioButton24_2)
        Me.GroupBox24.Controls.Add(Me.RadioButton24_1)
        resources.ApplyResources(Me.GroupBox24, "GroupBox24")
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.TabStop = False
        '
        'RadioButton24_3
        '
        resources.ApplyResources(Me.RadioButton24_3, "RadioButton24_3")
        Me.RadioButton24_3.Name = "RadioButton24_3"
        Me.RadioButton24_3.UseVisualStyleBackColor = True
        '
        'RadioButton24_2
        '
        resources.ApplyResources(Me.RadioButton24_2, "RadioButton24_2")
        Me.RadioButton24_2.Name = "RadioButton24_2"
        Me.RadioButton24_2.UseVisualStyleBackColor = True
        '
        'RadioButton24_1
        '
        resources.ApplyResources(Me.RadioButton24_1, "RadioButton24_1")
        Me.RadioButton24_1.Checked = True
        Me.RadioButton24_1.Name = "RadioButton24_1"
        Me.RadioButton24_1.TabStop = True
        Me.RadioButton24_1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Controls.Add(Me.GroupBox12)
        Me.TabPage2.Controls.Add(Me.GroupBox14)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox33)
        Me.TabPage3.Controls.Add(Me.GroupBox0)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox0
        '
        Me.GroupBox0.Controls.Add(Me.RadioButton0_3)
        Me.GroupBox0.Controls.Add(Me.RadioButton0_2)
        Me.GroupBox0.Controls.Add(Me.RadioButton0_1)
        resources.ApplyResources(Me.GroupBox0, "GroupBox0")
        Me.GroupBox0.Name = "GroupBox0"
        Me.GroupBox0.TabStop = False
        '
        'RadioButton0_3
        '
        resources.ApplyResources(Me.RadioButton0_3, "RadioButton0_3")
        Me.RadioButton0_3.Name = "RadioButton0_3"
        Me.RadioButton0_3.UseVisualStyleBackColor = True
        '
        'RadioButton0_2
        '
        resources.ApplyResources(Me.RadioButton0_2, "RadioButton0_2")
        Me.RadioButton0_2.Name = "RadioButton0_2"
        Me.RadioButton0_2.UseVisualStyleBackColor = True
        '
        'RadioButton0_1
        '
        resources.ApplyResources(Me.RadioButton0_1, "RadioButton0_1")
        Me.RadioButton0_1.Checked = True
        Me.RadioButton0_1.Name = "RadioButton0_1"
        Me.RadioButton0_1.TabStop = True
        Me.RadioButton0_1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton3_3)
        Me.GroupBox3.Controls.Add(Me.RadioButton3_2)
        Me.GroupBox3.Controls.Add(Me.RadioButton3_1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'RadioButton3_3
        '
        resources.ApplyResources(Me.RadioButton3_3, "RadioButton3_3")
        Me.RadioButton3_3.Name = "RadioButton3_3"
        Me.RadioButton3_3.UseVisualStyleBackColor = True
        '
        'RadioButton3_2
        '
        resources.ApplyResources(Me.RadioButton3_2, "RadioButton3_2")
        Me.RadioButton3_2.Name = "RadioButton3_2"
        Me.RadioButton3_2.UseVisualStyleBackColor = True
        '
        'RadioButton3_1
        '
        resources.ApplyResources(Me.RadioButton3_1, "RadioButton3_1")
        Me.RadioButton3_1.Checked = True
        Me.RadioButton3_1.Name = "RadioButton3_1"
        Me.RadioButton3_1.TabStop = True
        Me.RadioButton3_1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1_3)
        Me.GroupBox1.Controls.Add(Me.RadioButton1_2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1_1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RadioButton1_3
        '
        resources.ApplyResources(Me.RadioButton1_3, "RadioButton1_3")
        Me.RadioButton1_3.Name = "RadioButton1_3"
        Me.RadioButton1_3.UseVisualStyleBackColor = True
        '
        'RadioButton1_2
        '
        resources.ApplyResources(Me.RadioButton1_2, "RadioButton1_2")
        Me.RadioButton1_2.Name = "RadioButton1_2"
        Me.RadioButton1_2.UseVisualStyleBackColor = True
        '
        'RadioButton1_1
        '
        resources.ApplyResources(Me.RadioButton1_1, "RadioButton1_1")
        Me.RadioButton1_1.Checked = True
        Me.RadioButton1_1.Name = "RadioButton1_1"
        Me.RadioButton1_1.TabStop = True
        Me.RadioButton1_1.UseVisualStyleBackColor = True
        '
        'ChkBox32
        '
        resources.ApplyResources(Me.ChkBox32, "ChkBox32")
        Me.ChkBox32.Name = "ChkBox32"
        Me.ChkBox32.UseVisualStyleBackColor = True
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.RadioButton33_3)
        Me.GroupBox33.Controls.Add(Me.RadioButton33_2)
        Me.GroupBox33.Controls.Add(Me.RadioButton33_1)
        resources.ApplyResources(Me.GroupBox33, "GroupBox33")
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.TabStop = False
        '
        'RadioButton33_3
        '
        resources.ApplyResources(Me.RadioButton33_3, "RadioButton33_3")
        Me.RadioButton33_3.Name = "RadioButton33_3"
        Me.RadioButton33_3.UseVisualStyleBackColor = True
        '
        'RadioButton33_2
        '
        resources.ApplyResources(Me.RadioButton33_2, "RadioButton33_2")
        Me.RadioButton33_2.Name = "RadioButton33_2"
        Me.RadioButton33_2.UseVisualStyleBackColor = True
        '
        'RadioButton33_1
        '
        resources.ApplyResources(Me.RadioButton33_1, "RadioButton33_1")
        Me.RadioButton33_1.Checked = True
        Me.RadioButton33_1.Name = "RadioButton33_1"
        Me.RadioButton33_1.TabStop = True
        Me.RadioButton33_1.UseVisualStyleBackColor = True
        '
        'Frm_NiveauxAccesAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ChkBox32)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.Txt_Feuille31)
        Me.Controls.Add(Me.Txt_Feuille30)
        Me.Controls.Add(Me.LblAff_Feuille30)
        Me.Controls.Add(Me.LblAff_Feuille31)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_NiveauxAccesAjoutModif"
        Me.ShowInTaskbar = False
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox0.ResumeLayout(False)
        Me.GroupBox0.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblAff_Feuille30 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille31 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille30 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille31 As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton8_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8_1 As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton14_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton10_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton11_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton12_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton13_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton9_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton15_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton16_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton17_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton18_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton19_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton20_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20_1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton29_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton25_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton26_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton27_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton28_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton21_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton22_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton23_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton24_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox0 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton0_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton0_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton0_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents ChkBox32 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton33_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33_1 As System.Windows.Forms.RadioButton
End Class
