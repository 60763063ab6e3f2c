<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_DetailEntretienAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_DetailEntretienAjoutModif))
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.RadioButton10_3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10_2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10_4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10_1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker9 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_Feuille8 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ChkBox7 = New System.Windows.Forms.CheckBox()
        Me.ComboBox0 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Txt_Feuille5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbl_Unit = New System.Windows.Forms.Label()
        Me.Txt_CoutTotal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt_Feuille4 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lbl_Descr = New System.Windows.Forms.Label()
        Me.btnSel = New System.Windows.Forms.Button()
        Me.btnAjout = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Txt_Feuille6 = New System.Windows.Forms.TextBox()
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton10_3)
        Me.GroupBox10.Controls.Add(Me.RadioButton10_2)
        Me.GroupBox10.Controls.Add(Me.RadioButton10_4)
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
        'RadioButton10_4
        '
        resources.ApplyResources(Me.RadioButton10_4, "RadioButton10_4")
        Me.RadioButton10_4.Name = "RadioButton10_4"
        Me.RadioButton10_4.UseVisualStyleBackColor = True
        '
        'RadioButton10_1
        '
        resources.ApplyResources(Me.RadioButton10_1, "RadioButton10_1")
        Me.RadioButton10_1.Checked = True
        Me.RadioButton10_1.Name = "RadioButton10_1"
        Me.RadioButton10_1.TabStop = True
        Me.RadioButton10_1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.ComboBox0)
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.Controls.Add(Me.Txt_Feuille5)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Lbl_Unit)
        Me.GroupBox2.Controls.Add(Me.Txt_CoutTotal)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Txt_Feuille4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Txt_Feuille3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Lbl_Descr)
        Me.GroupBox2.Controls.Add(Me.btnSel)
        Me.GroupBox2.Controls.Add(Me.btnAjout)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.Txt_Feuille6)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DateTimePicker9)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Txt_Feuille8)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.ChkBox7)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'DateTimePicker9
        '
        resources.ApplyResources(Me.DateTimePicker9, "DateTimePicker9")
        Me.DateTimePicker9.Name = "DateTimePicker9"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Txt_Feuille8
        '
        resources.ApplyResources(Me.Txt_Feuille8, "Txt_Feuille8")
        Me.Txt_Feuille8.Name = "Txt_Feuille8"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'ChkBox7
        '
        resources.ApplyResources(Me.ChkBox7, "ChkBox7")
        Me.ChkBox7.Name = "ChkBox7"
        Me.ChkBox7.UseVisualStyleBackColor = True
        '
        'ComboBox0
        '
        Me.ComboBox0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox0.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox0, "ComboBox0")
        Me.ComboBox0.Name = "ComboBox0"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        '
        'Txt_Feuille5
        '
        resources.ApplyResources(Me.Txt_Feuille5, "Txt_Feuille5")
        Me.Txt_Feuille5.Name = "Txt_Feuille5"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Lbl_Unit
        '
        resources.ApplyResources(Me.Lbl_Unit, "Lbl_Unit")
        Me.Lbl_Unit.Name = "Lbl_Unit"
        '
        'Txt_CoutTotal
        '
        resources.ApplyResources(Me.Txt_CoutTotal, "Txt_CoutTotal")
        Me.Txt_CoutTotal.Name = "Txt_CoutTotal"
        Me.Txt_CoutTotal.ReadOnly = True
        Me.Txt_CoutTotal.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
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
        'Txt_Feuille3
        '
        resources.ApplyResources(Me.Txt_Feuille3, "Txt_Feuille3")
        Me.Txt_Feuille3.Name = "Txt_Feuille3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Lbl_Descr
        '
        resources.ApplyResources(Me.Lbl_Descr, "Lbl_Descr")
        Me.Lbl_Descr.Name = "Lbl_Descr"
        '
        'btnSel
        '
        resources.ApplyResources(Me.btnSel, "btnSel")
        Me.btnSel.Name = "btnSel"
        Me.btnSel.TabStop = False
        Me.btnSel.UseVisualStyleBackColor = True
        '
        'btnAjout
        '
        resources.ApplyResources(Me.btnAjout, "btnAjout")
        Me.btnAjout.Name = "btnAjout"
        Me.btnAjout.TabStop = False
        Me.btnAjout.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Txt_Feuille6
        '
        resources.ApplyResources(Me.Txt_Feuille6, "Txt_Feuille6")
        Me.Txt_Feuille6.Name = "Txt_Feuille6"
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
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Frm_DetailEntretienAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox10)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_DetailEntretienAjoutModif"
        Me.ShowInTaskbar = False
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton10_1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10_4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_Feuille4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Descr As System.Windows.Forms.Label
    Friend WithEvents btnSel As System.Windows.Forms.Button
    Friend WithEvents btnAjout As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt_CoutTotal As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Unit As System.Windows.Forms.Label
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_Feuille5 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille6 As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents ChkBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Feuille8 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker9 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
