<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PersonnelAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_PersonnelAjoutModif))
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker26 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille25 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille26 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker24 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille23 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille24 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_Feuille0 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille4 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille5 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille17 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker6 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker7 = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Txt_Feuille19 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille21 = New System.Windows.Forms.TextBox()
        Me.ChkBox1 = New System.Windows.Forms.CheckBox()
        Me.ChkBox27 = New System.Windows.Forms.CheckBox()
        Me.LblAff_Feuille13 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille7 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille12 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille5 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille4 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille3 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label()
        Me.Txt_Feuille8 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille9 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille11 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille12 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille10 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille16 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille15 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille14 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille13 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille18 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille20 = New System.Windows.Forms.TextBox()
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.ChkBox3 = New System.Windows.Forms.CheckBox()
        Me.btnSelImage28 = New System.Windows.Forms.Button()
        Me.Txt_Feuille28 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxUDF8 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille52 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker44 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille36 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille52 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille44 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille36 = New System.Windows.Forms.Label()
        Me.GroupBoxUDF7 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille51 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker43 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille35 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille51 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille43 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille35 = New System.Windows.Forms.Label()
        Me.GroupBoxUDF6 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille50 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker42 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille34 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille50 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille42 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille34 = New System.Windows.Forms.Label()
        Me.GroupBoxUDF5 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille49 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker41 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille33 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille49 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille41 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille33 = New System.Windows.Forms.Label()
        Me.GroupBoxUDF4 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille48 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker40 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille32 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille48 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille40 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille32 = New System.Windows.Forms.Label()
        Me.GroupBoxUDF3 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille47 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker39 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille31 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille47 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille39 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille31 = New System.Windows.Forms.Label()
        Me.GroupBoxUDF2 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille46 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker38 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille30 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille46 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille38 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille30 = New System.Windows.Forms.Label()
        Me.GroupBoxUDF1 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille45 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker37 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille29 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille45 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille37 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBoxUDF8.SuspendLayout()
        Me.GroupBoxUDF7.SuspendLayout()
        Me.GroupBoxUDF6.SuspendLayout()
        Me.GroupBoxUDF5.SuspendLayout()
        Me.GroupBoxUDF4.SuspendLayout()
        Me.GroupBoxUDF3.SuspendLayout()
        Me.GroupBoxUDF2.SuspendLayout()
        Me.GroupBoxUDF1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DateTimePicker26)
        Me.GroupBox3.Controls.Add(Me.Txt_Feuille25)
        Me.GroupBox3.Controls.Add(Me.LblAff_Feuille26)
        Me.GroupBox3.Controls.Add(Me.Label22)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'DateTimePicker26
        '
        resources.ApplyResources(Me.DateTimePicker26, "DateTimePicker26")
        Me.DateTimePicker26.Name = "DateTimePicker26"
        Me.DateTimePicker26.ShowCheckBox = True
        '
        'Txt_Feuille25
        '
        Me.Txt_Feuille25.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille25, "Txt_Feuille25")
        Me.Txt_Feuille25.Name = "Txt_Feuille25"
        '
        'LblAff_Feuille26
        '
        resources.ApplyResources(Me.LblAff_Feuille26, "LblAff_Feuille26")
        Me.LblAff_Feuille26.Name = "LblAff_Feuille26"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'PictureBox22
        '
        Me.PictureBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox22, "PictureBox22")
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DateTimePicker24)
        Me.GroupBox2.Controls.Add(Me.Txt_Feuille23)
        Me.GroupBox2.Controls.Add(Me.LblAff_Feuille24)
        Me.GroupBox2.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DateTimePicker24
        '
        resources.ApplyResources(Me.DateTimePicker24, "DateTimePicker24")
        Me.DateTimePicker24.Name = "DateTimePicker24"
        Me.DateTimePicker24.ShowCheckBox = True
        '
        'Txt_Feuille23
        '
        Me.Txt_Feuille23.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille23, "Txt_Feuille23")
        Me.Txt_Feuille23.Name = "Txt_Feuille23"
        '
        'LblAff_Feuille24
        '
        resources.ApplyResources(Me.LblAff_Feuille24, "LblAff_Feuille24")
        Me.LblAff_Feuille24.Name = "LblAff_Feuille24"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'LblAff_Feuille0
        '
        resources.ApplyResources(Me.LblAff_Feuille0, "LblAff_Feuille0")
        Me.LblAff_Feuille0.Name = "LblAff_Feuille0"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Txt_Feuille0
        '
        Me.Txt_Feuille0.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille0, "Txt_Feuille0")
        Me.Txt_Feuille0.Name = "Txt_Feuille0"
        '
        'Txt_Feuille4
        '
        Me.Txt_Feuille4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille4, "Txt_Feuille4")
        Me.Txt_Feuille4.Name = "Txt_Feuille4"
        '
        'Txt_Feuille5
        '
        Me.Txt_Feuille5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille5, "Txt_Feuille5")
        Me.Txt_Feuille5.Name = "Txt_Feuille5"
        '
        'Txt_Feuille17
        '
        Me.Txt_Feuille17.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille17, "Txt_Feuille17")
        Me.Txt_Feuille17.Name = "Txt_Feuille17"
        '
        'DateTimePicker6
        '
        resources.ApplyResources(Me.DateTimePicker6, "DateTimePicker6")
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.ShowCheckBox = True
        '
        'DateTimePicker7
        '
        resources.ApplyResources(Me.DateTimePicker7, "DateTimePicker7")
        Me.DateTimePicker7.Name = "DateTimePicker7"
        Me.DateTimePicker7.ShowCheckBox = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        '
        'Txt_Feuille19
        '
        Me.Txt_Feuille19.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille19, "Txt_Feuille19")
        Me.Txt_Feuille19.Name = "Txt_Feuille19"
        '
        'Txt_Feuille21
        '
        Me.Txt_Feuille21.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille21, "Txt_Feuille21")
        Me.Txt_Feuille21.Name = "Txt_Feuille21"
        '
        'ChkBox1
        '
        resources.ApplyResources(Me.ChkBox1, "ChkBox1")
        Me.ChkBox1.Name = "ChkBox1"
        Me.ChkBox1.UseVisualStyleBackColor = True
        '
        'ChkBox27
        '
        resources.ApplyResources(Me.ChkBox27, "ChkBox27")
        Me.ChkBox27.Name = "ChkBox27"
        Me.ChkBox27.UseVisualStyleBackColor = True
        '
        'LblAff_Feuille13
        '
        resources.ApplyResources(Me.LblAff_Feuille13, "LblAff_Feuille13")
        Me.LblAff_Feuille13.Name = "LblAff_Feuille13"
        '
        'LblAff_Feuille7
        '
        resources.ApplyResources(Me.LblAff_Feuille7, "LblAff_Feuille7")
        Me.LblAff_Feuille7.Name = "LblAff_Feuille7"
        '
        'LblAff_Feuille8
        '
        resources.ApplyResources(Me.LblAff_Feuille8, "LblAff_Feuille8")
        Me.LblAff_Feuille8.Name = "LblAff_Feuille8"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'LblAff_Feuille12
        '
        resources.ApplyResources(Me.LblAff_Feuille12, "LblAff_Feuille12")
        Me.LblAff_Feuille12.Name = "LblAff_Feuille12"
        '
        'LblAff_Feuille5
        '
        resources.ApplyResources(Me.LblAff_Feuille5, "LblAff_Feuille5")
        Me.LblAff_Feuille5.Name = "LblAff_Feuille5"
        '
        'LblAff_Feuille4
        '
        resources.ApplyResources(Me.LblAff_Feuille4, "LblAff_Feuille4")
        Me.LblAff_Feuille4.Name = "LblAff_Feuille4"
        '
        'LblAff_Feuille3
        '
        resources.ApplyResources(Me.LblAff_Feuille3, "LblAff_Feuille3")
        Me.LblAff_Feuille3.Name = "LblAff_Feuille3"
        '
        'LblAff_Feuille1
        '
        resources.ApplyResources(Me.LblAff_Feuille1, "LblAff_Feuille1")
        Me.LblAff_Feuille1.Name = "LblAff_Feuille1"
        '
        'LblAff_Feuille2
        '
        resources.ApplyResources(Me.LblAff_Feuille2, "LblAff_Feuille2")
        Me.LblAff_Feuille2.Name = "LblAff_Feuille2"
        '
        'Txt_Feuille8
        '
        Me.Txt_Feuille8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille8, "Txt_Feuille8")
        Me.Txt_Feuille8.Name = "Txt_Feuille8"
        '
        'Txt_Feuille9
        '
        Me.Txt_Feuille9.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille9, "Txt_Feuille9")
        Me.Txt_Feuille9.Name = "Txt_Feuille9"
        '
        'Txt_Feuille11
        '
        Me.Txt_Feuille11.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille11, "Txt_Feuille11")
        Me.Txt_Feuille11.Name = "Txt_Feuille11"
        '
        'Txt_Feuille12
        '
        Me.Txt_Feuille12.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille12, "Txt_Feuille12")
        Me.Txt_Feuille12.Name = "Txt_Feuille12"
        '
        'Txt_Feuille10
        '
        Me.Txt_Feuille10.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille10, "Txt_Feuille10")
        Me.Txt_Feuille10.Name = "Txt_Feuille10"
        '
        'Txt_Feuille16
        '
        resources.ApplyResources(Me.Txt_Feuille16, "Txt_Feuille16")
        Me.Txt_Feuille16.Name = "Txt_Feuille16"
        '
        'Txt_Feuille15
        '
        resources.ApplyResources(Me.Txt_Feuille15, "Txt_Feuille15")
        Me.Txt_Feuille15.Name = "Txt_Feuille15"
        '
        'Txt_Feuille14
        '
        resources.ApplyResources(Me.Txt_Feuille14, "Txt_Feuille14")
        Me.Txt_Feuille14.Name = "Txt_Feuille14"
        '
        'Txt_Feuille13
        '
        resources.ApplyResources(Me.Txt_Feuille13, "Txt_Feuille13")
        Me.Txt_Feuille13.Name = "Txt_Feuille13"
        '
        'Txt_Feuille18
        '
        resources.ApplyResources(Me.Txt_Feuille18, "Txt_Feuille18")
        Me.Txt_Feuille18.Name = "Txt_Feuille18"
        '
        'Txt_Feuille20
        '
        Me.Txt_Feuille20.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille20, "Txt_Feuille20")
        Me.Txt_Feuille20.Name = "Txt_Feuille20"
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
        'ChkBox3
        '
        resources.ApplyResources(Me.ChkBox3, "ChkBox3")
        Me.ChkBox3.Name = "ChkBox3"
        Me.ChkBox3.UseVisualStyleBackColor = True
        '
        'btnSelImage28
        '
        resources.ApplyResources(Me.btnSelImage28, "btnSelImage28")
        Me.btnSelImage28.Name = "btnSelImage28"
        Me.btnSelImage28.TabStop = False
        Me.btnSelImage28.UseVisualStyleBackColor = True
        '
        'Txt_Feuille28
        '
        resources.ApplyResources(Me.Txt_Feuille28, "Txt_Feuille28")
        Me.Txt_Feuille28.Name = "Txt_Feuille28"
        Me.Txt_Feuille28.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.btnSelImage28)
        Me.GroupBox1.Controls.Add(Me.PictureBox22)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF8)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF7)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF6)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF5)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF4)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF3)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF2)
        Me.GroupBox4.Controls.Add(Me.GroupBoxUDF1)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'GroupBoxUDF8
        '
        Me.GroupBoxUDF8.Controls.Add(Me.Txt_Feuille52)
        Me.GroupBoxUDF8.Controls.Add(Me.DateTimePicker44)
        Me.GroupBoxUDF8.Controls.Add(Me.Txt_Feuille36)
        Me.GroupBoxUDF8.Controls.Add(Me.LblAff_Feuille52)
        Me.GroupBoxUDF8.Controls.Add(Me.LblAff_Feuille44)
        Me.GroupBoxUDF8.Controls.Add(Me.LblAff_Feuille36)
        resources.ApplyResources(Me.GroupBoxUDF8, "GroupBoxUDF8")
        Me.GroupBoxUDF8.Name = "GroupBoxUDF8"
        Me.GroupBoxUDF8.TabStop = False
        '
        'Txt_Feuille52
        '
        Me.Txt_Feuille52.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille52, "Txt_Feuille52")
        Me.Txt_Feuille52.Name = "Txt_Feuille52"
        '
        'DateTimePicker44
        '
        resources.ApplyResources(Me.DateTimePicker44, "DateTimePicker44")
        Me.DateTimePicker44.Name = "DateTimePicker44"
        Me.DateTimePicker44.ShowCheckBox = True
        '
        'Txt_Feuille36
        '
        Me.Txt_Feuille36.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille36, "Txt_Feuille36")
        Me.Txt_Feuille36.Name = "Txt_Feuille36"
        '
        'LblAff_Feuille52
        '
        resources.ApplyResources(Me.LblAff_Feuille52, "LblAff_Feuille52")
        Me.LblAff_Feuille52.Name = "LblAff_Feuille52"
        '
        'LblAff_Feuille44
        '
        resources.ApplyResources(Me.LblAff_Feuille44, "LblAff_Feuille44")
        Me.LblAff_Feuille44.Name = "LblAff_Feuille44"
        '
        'LblAff_Feuille36
        '
        resources.ApplyResources(Me.LblAff_Feuille36, "LblAff_Feuille36")
        Me.LblAff_Feuille36.Name = "LblAff_Feuille36"
        '
        'GroupBoxUDF7
        '
        Me.GroupBoxUDF7.Controls.Add(Me.Txt_Feuille51)
        Me.GroupBoxUDF7.Controls.Add(Me.DateTimePicker43)
        Me.GroupBoxUDF7.Controls.Add(Me.Txt_Feuille35)
        Me.GroupBoxUDF7.Controls.Add(Me.LblAff_Feuille51)
        Me.GroupBoxUDF7.Controls.Add(Me.LblAff_Feuille43)
        Me.GroupBoxUDF7.Controls.Add(Me.LblAff_Feuille35)
        resources.ApplyResources(Me.GroupBoxUDF7, "GroupBoxUDF7")
        Me.GroupBoxUDF7.Name = "GroupBoxUDF7"
        Me.GroupBoxUDF7.TabStop = False
        '
        'Txt_Feuille51
        '
        Me.Txt_Feuille51.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille51, "Txt_Feuille51")
        Me.Txt_Feuille51.Name = "Txt_Feuille51"
        '
        'DateTimePicker43
        '
        resources.ApplyResources(Me.DateTimePicker43, "DateTimePicker43")
        Me.DateTimePicker43.Name = "DateTimePicker43"
        Me.DateTimePicker43.ShowCheckBox = True
        '
        'Txt_Feuille35
        '
        Me.Txt_Feuille35.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille35, "Txt_Feuille35")
        Me.Txt_Feuille35.Name = "Txt_Feuille35"
        '
        'LblAff_Feuille51
        '
        resources.ApplyResources(Me.LblAff_Feuille51, "LblAff_Feuille51")
        Me.LblAff_Feuille51.Name = "LblAff_Feuille51"
        '
        'LblAff_Feuille43
        '
        resources.ApplyResources(Me.LblAff_Feuille43, "LblAff_Feuille43")
        Me.LblAff_Feuille43.Name = "LblAff_Feuille43"
        '
        'LblAff_Feuille35
        '
        resources.ApplyResources(Me.LblAff_Feuille35, "LblAff_Feuille35")
        Me.LblAff_Feuille35.Name = "LblAff_Feuille35"
        '
        'GroupBoxUDF6
        '
        Me.GroupBoxUDF6.Controls.Add(Me.Txt_Feuille50)
        Me.GroupBoxUDF6.Controls.Add(Me.DateTimePicker42)
        Me.GroupBoxUDF6.Controls.Add(Me.Txt_Feuille34)
        Me.GroupBoxUDF6.Controls.Add(Me.LblAff_Feuille50)
        Me.GroupBoxUDF6.Controls.Add(Me.LblAff_Feuille42)
        Me.GroupBoxUDF6.Controls.Add(Me.LblAff_Feuille34)
        resources.ApplyResources(Me.GroupBoxUDF6, "GroupBoxUDF6")
        Me.GroupBoxUDF6.Name = "GroupBoxUDF6"
        Me.GroupBoxUDF6.TabStop = False
        '
        'Txt_Feuille50
        '
        Me.Txt_Feuille50.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille50, "Txt_Feuille50")
        Me.Txt_Feuille50.Name = "Txt_Feuille50"
        '
        'DateTimePicker42
        '
        resources.ApplyResources(Me.DateTimePicker42, "DateTimePicker42")
        Me.DateTimePicker42.Name = "DateTimePicker42"
        Me.DateTimePicker42.ShowCheckBox = True
        '
        'Txt_Feuille34
        '
        Me.Txt_Feuille34.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille34, "Txt_Feuille34")
        Me.Txt_Feuille34.Name = "Txt_Feuille34"
        '
        'LblAff_Feuille50
        '
        resources.ApplyResources(Me.LblAff_Feuille50, "LblAff_Feuille50")
        Me.LblAff_Feuille50.Name = "LblAff_Feuille50"
        '
        'LblAff_Feuille42
        '
        resources.ApplyResources(Me.LblAff_Feuille42, "LblAff_Feuille42")
        Me.LblAff_Feuille42.Name = "LblAff_Feuille42"
        '
        'LblAff_Feuille34
        '
        resources.ApplyResources(Me.LblAff_Feuille34, "LblAff_Feuille34")
        Me.LblAff_Feuille34.Name = "LblAff_Feuille34"
        '
        'GroupBoxUDF5
        '
        Me.GroupBoxUDF5.Controls.Add(Me.Txt_Feuille49)
        Me.GroupBoxUDF5.Controls.Add(Me.DateTimePicker41)
        Me.GroupBoxUDF5.Controls.Add(Me.Txt_Feuille33)
        Me.GroupBoxUDF5.Controls.Add(Me.LblAff_Feuille49)
        Me.GroupBoxUDF5.Controls.Add(Me.LblAff_Feuille41)
        Me.GroupBoxUDF5.Controls.Add(Me.LblAff_Feuille33)
        resources.ApplyResources(Me.GroupBoxUDF5, "GroupBoxUDF5")
        Me.GroupBoxUDF5.Name = "GroupBoxUDF5"
        Me.GroupBoxUDF5.TabStop = False
        '
        'Txt_Feuille49
        '
        Me.Txt_Feuille49.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille49, "Txt_Feuille49")
        Me.Txt_Feuille49.Name = "Txt_Feuille49"
        '
        'DateTimePicker41
        '
        resources.ApplyResources(Me.DateTimePicker41, "DateTimePicker41")
        Me.DateTimePicker41.Name = "DateTimePicker41"
        Me.DateTimePicker41.ShowCheckBox = True
        '
        'Txt_Feuille33
        '
        Me.Txt_Feuille33.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille33, "Txt_Feuille33")
        Me.Txt_Feuille33.Name = "Txt_Feuille33"
        '
        'LblAff_Feuille49
        '
        resources.ApplyResources(Me.LblAff_Feuille49, "LblAff_Feuille49")
        Me.LblAff_Feuille49.Name = "LblAff_Feuille49"
        '
        'LblAff_Feuille41
        '
        resources.ApplyResources(Me.LblAff_Feuille41, "LblAff_Feuille41")
        Me.LblAff_Feuille41.Name = "LblAff_Feuille41"
        '
        'LblAff_Feuille33
        '
        resources.ApplyResources(Me.LblAff_Feuille33, "LblAff_Feuille33")
        Me.LblAff_Feuille33.Name = "LblAff_Feuille33"
        '
        'GroupBoxUDF4
        '
        Me.GroupBoxUDF4.Controls.Add(Me.Txt_Feuille48)
        Me.GroupBoxUDF4.Controls.Add(Me.DateTimePicker40)
        Me.GroupBoxUDF4.Controls.Add(Me.Txt_Feuille32)
        Me.GroupBoxUDF4.Controls.Add(Me.LblAff_Feuille48)
        Me.GroupBoxUDF4.Controls.Add(Me.LblAff_Feuille40)
        Me.GroupBoxUDF4.Controls.Add(Me.LblAff_Feuille32)
        resources.ApplyResources(Me.GroupBoxUDF4, "GroupBoxUDF4")
        Me.GroupBoxUDF4.Name = "GroupBoxUDF4"
        Me.GroupBoxUDF4.TabStop = False
        '
        'Txt_Feuille48
        '
        Me.Txt_Feuille48.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille48, "Txt_Feuille48")
        Me.Txt_Feuille48.Name = "Txt_Feuille48"
        '
        'DateTimePicker40
        '
        resources.ApplyResources(Me.DateTimePicker40, "DateTimePicker40")
        Me.DateTimePicker40.Name = "DateTimePicker40"
        Me.DateTimePicker40.ShowCheckBox = True
        '
        'Txt_Feuille32
        '
        Me.Txt_Feuille32.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille32, "Txt_Feuille32")
        Me.Txt_Feuille32.Name = "Txt_Feuille32"
        '
        'LblAff_Feuille48
        '
        resources.ApplyResources(Me.LblAff_Feuille48, "LblAff_Feuille48")
        Me.LblAff_Feuille48.Name = "LblAff_Feuille48"
        '
        'LblAff_Feuille40
        '
        resources.ApplyResources(Me.LblAff_Feuille40, "LblAff_Feuille40")
        Me.LblAff_Feuille40.Name = "LblAff_Feuille40"
        '
        'LblAff_Feuille32
        '
        resources.ApplyResources(Me.LblAff_Feuille32, "LblAff_Feuille32")
        Me.LblAff_Feuille32.Name = "LblAff_Feuille32"
        '
        'GroupBoxUDF3
        '
        Me.GroupBoxUDF3.Controls.Add(Me.Txt_Feuille47)
        Me.GroupBoxUDF3.Controls.Add(Me.DateTimePicker39)
        Me.GroupBoxUDF3.Controls.Add(Me.Txt_Feuille31)
        Me.GroupBoxUDF3.Controls.Add(Me.LblAff_Feuille47)
        Me.GroupBoxUDF3.Controls.Add(Me.LblAff_Feuille39)
        Me.GroupBoxUDF3.Controls.Add(Me.LblAff_Feuille31)
        resources.ApplyResources(Me.GroupBoxUDF3, "GroupBoxUDF3")
        Me.GroupBoxUDF3.Name = "GroupBoxUDF3"
        Me.GroupBoxUDF3.TabStop = False
        '
        'Txt_Feuille47
        '
        Me.Txt_Feuille47.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille47, "Txt_Feuille47")
        Me.Txt_Feuille47.Name = "Txt_Feuille47"
        '
        'DateTimePicker39
        '
        resources.ApplyResources(Me.DateTimePicker39, "DateTimePicker39")
        Me.DateTimePicker39.Name = "DateTimePicker39"
        Me.DateTimePicker39.ShowCheckBox = True
        '
        'Txt_Feuille31
        '
        Me.Txt_Feuille31.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille31, "Txt_Feuille31")
        Me.Txt_Feuille31.Name = "Txt_Feuille31"
        '
        'LblAff_Feuille47
        '
        resources.ApplyResources(Me.LblAff_Feuille47, "LblAff_Feuille47")
        Me.LblAff_Feuille47.Name = "LblAff_Feuille47"
        '
        'LblAff_Feuille39
        '
        resources.ApplyResources(Me.LblAff_Feuille39, "LblAff_Feuille39")
        Me.LblAff_Feuille39.Name = "LblAff_Feuille39"
        '
        'LblAff_Feuille31
        '
        resources.ApplyResources(Me.LblAff_Feuille31, "LblAff_Feuille31")
        Me.LblAff_Feuille31.Name = "LblAff_Feuille31"
        '
        'GroupBoxUDF2
        '
        Me.GroupBoxUDF2.Controls.Add(Me.Txt_Feuille46)
        Me.GroupBoxUDF2.Controls.Add(Me.DateTimePicker38)
        Me.GroupBoxUDF2.Controls.Add(Me.Txt_Feuille30)
        Me.GroupBoxUDF2.Controls.Add(Me.LblAff_Feuille46)
        Me.GroupBoxUDF2.Controls.Add(Me.LblAff_Feuille38)
        Me.GroupBoxUDF2.Controls.Add(Me.LblAff_Feuille30)
        resources.ApplyResources(Me.GroupBoxUDF2, "GroupBoxUDF2")
        Me.GroupBoxUDF2.Name = "GroupBoxUDF2"
        Me.GroupBoxUDF2.TabStop = False
        '
        'Txt_Feuille46
        '
        Me.Txt_Feuille46.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille46, "Txt_Feuille46")
        Me.Txt_Feuille46.Name = "Txt_Feuille46"
        '
        'DateTimePicker38
        '
        resources.ApplyResources(Me.DateTimePicker38, "DateTimePicker38")
        Me.DateTimePicker38.Name = "DateTimePicker38"
        Me.DateTimePicker38.ShowCheckBox = True
        '
        'Txt_Feuille30
        '
        Me.Txt_Feuille30.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille30, "Txt_Feuille30")
        Me.Txt_Feuille30.Name = "Txt_Feuille30"
        '
        'LblAff_Feuille46
        '
        resources.ApplyResources(Me.LblAff_Feuille46, "LblAff_Feuille46")
        Me.LblAff_Feuille46.Name = "LblAff_Feuille46"
        '
        'LblAff_Feuille38
        '
        resources.ApplyResources(Me.LblAff_Feuille38, "LblAff_Feuille38")
        Me.LblAff_Feuille38.Name = "LblAff_Feuille38"
        '
        'LblAff_Feuille30
        '
        resources.ApplyResources(Me.LblAff_Feuille30, "LblAff_Feuille30")
        Me.LblAff_Feuille30.Name = "LblAff_Feuille30"
        '
        'GroupBoxUDF1
        '
        Me.GroupBoxUDF1.Controls.Add(Me.Txt_Feuille45)
        Me.GroupBoxUDF1.Controls.Add(Me.DateTimePicker37)
        Me.GroupBoxUDF1.Controls.Add(Me.Txt_Feuille29)
        Me.GroupBoxUDF1.Controls.Add(Me.LblAff_Feuille45)
        Me.GroupBoxUDF1.Controls.Add(Me.LblAff_Feuille37)
        Me.GroupBoxUDF1.Controls.Add(Me.LblAff_Feuille29)
        resources.ApplyResources(Me.GroupBoxUDF1, "GroupBoxUDF1")
        Me.GroupBoxUDF1.Name = "GroupBoxUDF1"
        Me.GroupBoxUDF1.TabStop = False
        '
        'Txt_Feuille45
        '
        Me.Txt_Feuille45.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille45, "Txt_Feuille45")
        Me.Txt_Feuille45.Name = "Txt_Feuille45"
        '
        'DateTimePicker37
        '
        resources.ApplyResources(Me.DateTimePicker37, "DateTimePicker37")
        Me.DateTimePicker37.Name = "DateTimePicker37"
        Me.DateTimePicker37.ShowCheckBox = True
        '
        'Txt_Feuille29
        '
        Me.Txt_Feuille29.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille29, "Txt_Feuille29")
        Me.Txt_Feuille29.Name = "Txt_Feuille29"
        '
        'LblAff_Feuille45
        '
        resources.ApplyResources(Me.LblAff_Feuille45, "LblAff_Feuille45")
        Me.LblAff_Feuille45.Name = "LblAff_Feuille45"
        '
        'LblAff_Feuille37
        '
        resources.ApplyResources(Me.LblAff_Feuille37, "LblAff_Feuille37")
        Me.LblAff_Feuille37.Name = "LblAff_Feuille37"
        '
        'LblAff_Feuille29
        '
        resources.ApplyResources(Me.LblAff_Feuille29, "LblAff_Feuille29")
        Me.LblAff_Feuille29.Name = "LblAff_Feuille29"
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Frm_PersonnelAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Txt_Feuille28)
        Me.Controls.Add(Me.ChkBox3)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.Txt_Feuille20)
        Me.Controls.Add(Me.Txt_Feuille18)
        Me.Controls.Add(Me.Txt_Feuille16)
        Me.Controls.Add(Me.Txt_Feuille15)
        Me.Controls.Add(Me.Txt_Feuille14)
        Me.Controls.Add(Me.Txt_Feuille13)
        Me.Controls.Add(Me.Txt_Feuille12)
        Me.Controls.Add(Me.Txt_Feuille10)
        Me.Controls.Add(Me.Txt_Feuille11)
        Me.Controls.Add(Me.Txt_Feuille9)
        Me.Controls.Add(Me.Txt_Feuille8)
        Me.Controls.Add(Me.LblAff_Feuille13)
        Me.Controls.Add(Me.LblAff_Feuille7)
        Me.Controls.Add(Me.LblAff_Feuille8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblAff_Feuille12)
        Me.Controls.Add(Me.LblAff_Feuille5)
        Me.Controls.Add(Me.LblAff_Feuille4)
        Me.Controls.Add(Me.LblAff_Feuille3)
        Me.Controls.Add(Me.LblAff_Feuille1)
        Me.Controls.Add(Me.LblAff_Feuille2)
        Me.Controls.Add(Me.ChkBox27)
        Me.Controls.Add(Me.ChkBox1)
        Me.Controls.Add(Me.Txt_Feuille21)
        Me.Controls.Add(Me.Txt_Feuille19)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.DateTimePicker7)
        Me.Controls.Add(Me.DateTimePicker6)
        Me.Controls.Add(Me.Txt_Feuille17)
        Me.Controls.Add(Me.Txt_Feuille5)
        Me.Controls.Add(Me.Txt_Feuille4)
        Me.Controls.Add(Me.Txt_Feuille0)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblAff_Feuille0)
        Me.Controls.Add(Me.Label5)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_PersonnelAjoutModif"
        Me.ShowInTaskbar = False
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBoxUDF8.ResumeLayout(False)
        Me.GroupBoxUDF8.PerformLayout()
        Me.GroupBoxUDF7.ResumeLayout(False)
        Me.GroupBoxUDF7.PerformLayout()
        Me.GroupBoxUDF6.ResumeLayout(False)
        Me.GroupBoxUDF6.PerformLayout()
        Me.GroupBoxUDF5.ResumeLayout(False)
        Me.GroupBoxUDF5.PerformLayout()
        Me.GroupBoxUDF4.ResumeLayout(False)
        Me.GroupBoxUDF4.PerformLayout()
        Me.GroupBoxUDF3.ResumeLayout(False)
        Me.GroupBoxUDF3.PerformLayout()
        Me.GroupBoxUDF2.ResumeLayout(False)
        Me.GroupBoxUDF2.PerformLayout()
        Me.GroupBoxUDF1.ResumeLayout(False)
        Me.GroupBoxUDF1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblAff_Feuille26 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblAff_Feuille24 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille0 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille4 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille17 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker26 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille25 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker24 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille23 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille19 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille21 As System.Windows.Forms.TextBox
    Friend WithEvents ChkBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox27 As System.Windows.Forms.CheckBox
    Friend WithEvents LblAff_Feuille13 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille7 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille12 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille5 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille4 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille3 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille1 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille8 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille9 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille11 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille12 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille10 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille16 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille15 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille14 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille13 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille18 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille20 As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents ChkBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelImage28 As System.Windows.Forms.Button
    Friend WithEvents Txt_Feuille28 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxUDF1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblAff_Feuille45 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille37 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille29 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF2 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Feuille46 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker38 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille30 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille46 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille38 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille30 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille45 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker37 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille29 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxUDF8 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Feuille52 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker44 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille36 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille52 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille44 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille36 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF7 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Feuille51 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker43 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille35 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille51 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille43 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille35 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF6 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Feuille50 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker42 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille34 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille50 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille42 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille34 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF5 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Feuille49 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker41 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille33 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille49 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille41 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille33 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF4 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Feuille48 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker40 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille32 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille48 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille40 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille32 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF3 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Feuille47 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker39 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Feuille31 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille47 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille39 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille31 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
