<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frm_ProgrammeEntretienAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ProgrammeEntretienAjoutModif))
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Lbl_UniteDist3 = New System.Windows.Forms.Label()
        Me.Txt_Feuille5 = New System.Windows.Forms.TextBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_Feuille7 = New System.Windows.Forms.TextBox()
        Me.Lbl_UniteDist1 = New System.Windows.Forms.Label()
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ChkBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_Feuille4 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_Feuille0 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker8 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lbl_UniteDist2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_Feuille9 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Lbl_UniteDist3)
        Me.GroupBox1.Controls.Add(Me.Txt_Feuille5)
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Txt_Feuille7)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Lbl_UniteDist3
        '
        resources.ApplyResources(Me.Lbl_UniteDist3, "Lbl_UniteDist3")
        Me.Lbl_UniteDist3.Name = "Lbl_UniteDist3"
        '
        'Txt_Feuille5
        '
        resources.ApplyResources(Me.Txt_Feuille5, "Txt_Feuille5")
        Me.Txt_Feuille5.Name = "Txt_Feuille5"
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {resources.GetString("ComboBox6.Items"), resources.GetString("ComboBox6.Items1"), resources.GetString("ComboBox6.Items2"), resources.GetString("ComboBox6.Items3")})
        resources.ApplyResources(Me.ComboBox6, "ComboBox6")
        Me.ComboBox6.Name = "ComboBox6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Txt_Feuille7
        '
        resources.ApplyResources(Me.Txt_Feuille7, "Txt_Feuille7")
        Me.Txt_Feuille7.Name = "Txt_Feuille7"
        '
        'Lbl_UniteDist1
        '
        resources.ApplyResources(Me.Lbl_UniteDist1, "Lbl_UniteDist1")
        Me.Lbl_UniteDist1.Name = "Lbl_UniteDist1"
        '
        'Txt_Feuille2
        '
        resources.ApplyResources(Me.Txt_Feuille2, "Txt_Feuille2")
        Me.Txt_Feuille2.Name = "Txt_Feuille2"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {resources.GetString("ComboBox3.Items"), resources.GetString("ComboBox3.Items1"), resources.GetString("ComboBox3.Items2"), resources.GetString("ComboBox3.Items3")})
        resources.ApplyResources(Me.ComboBox3, "ComboBox3")
        Me.ComboBox3.Name = "ComboBox3"
        '
        'ChkBox1
        '
        resources.ApplyResources(Me.ChkBox1, "ChkBox1")
        Me.ChkBox1.Name = "ChkBox1"
        Me.ChkBox1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Txt_Feuille4
        '
        resources.ApplyResources(Me.Txt_Feuille4, "Txt_Feuille4")
        Me.Txt_Feuille4.Name = "Txt_Feuille4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Txt_Feuille0
        '
        resources.ApplyResources(Me.Txt_Feuille0, "Txt_Feuille0")
        Me.Txt_Feuille0.Name = "Txt_Feuille0"
        '
        'DateTimePicker8
        '
        resources.ApplyResources(Me.DateTimePicker8, "DateTimePicker8")
        Me.DateTimePicker8.Name = "DateTimePicker8"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Lbl_UniteDist2
        '
        resources.ApplyResources(Me.Lbl_UniteDist2, "Lbl_UniteDist2")
        Me.Lbl_UniteDist2.Name = "Lbl_UniteDist2"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Txt_Feuille9
        '
        resources.ApplyResources(Me.Txt_Feuille9, "Txt_Feuille9")
        Me.Txt_Feuille9.Name = "Txt_Feuille9"
        '
        'Frm_ProgrammeEntretienAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_UniteDist2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Txt_Feuille9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DateTimePicker8)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Lbl_UniteDist1)
        Me.Controls.Add(Me.Txt_Feuille2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ChkBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt_Feuille4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Txt_Feuille0)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ProgrammeEntretienAjoutModif"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_UniteDist3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille5 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille7 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_UniteDist1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ChkBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille4 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille0 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UniteDist2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille9 As System.Windows.Forms.TextBox
End Class
