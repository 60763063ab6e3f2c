Partial Class Frm_VehiculesAjoutModif
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_VehiculesAjoutModif))
        Me.LblAff_Feuille43 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille24 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille21 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille18 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille11 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille7 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille4 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille3 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille8 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label()
        Me.Txt_Feuille0 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille4 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille7 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille8 = New System.Windows.Forms.TextBox()
        Me.btnSelImage19 = New System.Windows.Forms.Button()
        Me.Txt_Feuille19 = New System.Windows.Forms.TextBox()
        Me.btnAjoutCarburant = New System.Windows.Forms.Button()
        Me.btnAjoutTypeVehicule = New System.Windows.Forms.Button()
        Me.ComboBox24 = New System.Windows.Forms.ComboBox()
        Me.ComboBox18 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker25 = New System.Windows.Forms.DateTimePicker()
        Me.btnAjoutDepartement = New System.Windows.Forms.Button()
        Me.btnAjoutGroupeVE = New System.Windows.Forms.Button()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox42 = New System.Windows.Forms.ComboBox()
        Me.Txt_Feuille21 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille10 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille9 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille10 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille9 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker6 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille5 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille6 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille5 = New System.Windows.Forms.Label()
        Me.btnAjoutConducteur = New System.Windows.Forms.Button()
        Me.ComboBox41 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker34 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker33 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille37 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille36 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille35 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille31 = New System.Windows.Forms.TextBox()
        Me.RadioButton32_2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton32_1 = New System.Windows.Forms.RadioButton()
        Me.LblAff_Feuille33 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille34 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille31 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille37 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille36 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille35 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille28 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille27 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille25 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille26 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille20 = New System.Windows.Forms.Label()
        Me.Txt_Feuille27 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ComboBox29 = New System.Windows.Forms.ComboBox()
        Me.Txt_Feuille26 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker28 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille20 = New System.Windows.Forms.TextBox()
        Me.RadioButton30_1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton30_2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.btnSelFournisseur = New System.Windows.Forms.Button()
        Me.PictureBox45 = New System.Windows.Forms.PictureBox()
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.ChkBox22 = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_Feuille44 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker17 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker16 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille15 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille14 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille13 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille12 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille14 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille13 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille12 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille15 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille17 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille16 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker40 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker39 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille38 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt_Feuille43 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille38 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille40 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille39 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille23 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille47 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTimePicker49 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker48 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Feuille46 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_Feuille50 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille49 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBoxCust = New System.Windows.Forms.GroupBox()
        Me.Txt_Feuille52 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille53 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech14 = New System.Windows.Forms.Label()
        Me.Txt_Feuille54 = New System.Windows.Forms.TextBox()
        Me.Txt_Feuille51 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech15 = New System.Windows.Forms.Label()
        Me.LblAff_Rech12 = New System.Windows.Forms.Label()
        Me.LblAff_Rech13 = New System.Windows.Forms.Label()
        Me.ChkBox55 = New System.Windows.Forms.CheckBox()
        Me.Txt_Feuille56 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_Feuille57 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille57 = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBoxCust.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblAff_Feuille43
        '
        resources.ApplyResources(Me.LblAff_Feuille43, "LblAff_Feuille43")
        Me.LblAff_Feuille43.Name = "LblAff_Feuille43"
        '
        'LblAff_Feuille24
        '
        resources.ApplyResources(Me.LblAff_Feuille24, "LblAff_Feuille24")
        Me.LblAff_Feuille24.Name = "LblAff_Feuille24"
        '
        'LblAff_Feuille21
        '
        resources.ApplyResources(Me.LblAff_Feuille21, "LblAff_Feuille21")
        Me.LblAff_Feuille21.Name = "LblAff_Feuille21"
        '
        'LblAff_Feuille18
        '
        resources.ApplyResources(Me.LblAff_Feuille18, "LblAff_Feuille18")
        Me.LblAff_Feuille18.Name = "LblAff_Feuille18"
        '
        'LblAff_Feuille11
        '
        resources.ApplyResources(Me.LblAff_Feuille11, "LblAff_Feuille11")
        Me.LblAff_Feuille11.Name = "LblAff_Feuille11"
        '
        'LblAff_Feuille7
        '
        resources.ApplyResources(Me.LblAff_Feuille7, "LblAff_Feuille7")
        Me.LblAff_Feuille7.Name = "LblAff_Feuille7"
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
        'LblAff_Feuille2
        '
        resources.ApplyResources(Me.LblAff_Feuille2, "LblAff_Feuille2")
        Me.LblAff_Feuille2.Name = "LblAff_Feuille2"
        '
        'LblAff_Feuille1
        '
        resources.ApplyResources(Me.LblAff_Feuille1, "LblAff_Feuille1")
        Me.LblAff_Feuille1.Name = "LblAff_Feuille1"
        '
        'LblAff_Feuille8
        '
        resources.ApplyResources(Me.LblAff_Feuille8, "LblAff_Feuille8")
        Me.LblAff_Feuille8.Name = "LblAff_Feuille8"
        '
        'LblAff_Feuille0
        '
        resources.ApplyResources(Me.LblAff_Feuille0, "LblAff_Feuille0")
        Me.LblAff_Feuille0.Name = "LblAff_Feuille0"
        '
        'Txt_Feuille0
        '
        resources.ApplyResources(Me.Txt_Feuille0, "Txt_Feuille0")
        Me.Txt_Feuille0.Name = "Txt_Feuille0"
        '
        'Txt_Feuille2
        '
        resources.ApplyResources(Me.Txt_Feuille2, "Txt_Feuille2")
        Me.Txt_Feuille2.Name = "Txt_Feuille2"
        '
        'Txt_Feuille4
        '
        resources.ApplyResources(Me.Txt_Feuille4, "Txt_Feuille4")
        Me.Txt_Feuille4.Name = "Txt_Feuille4"
        '
        'Txt_Feuille3
        '
        resources.ApplyResources(Me.Txt_Feuille3, "Txt_Feuille3")
        Me.Txt_Feuille3.Name = "Txt_Feuille3"
        '
        'Txt_Feuille7
        '
        resources.ApplyResources(Me.Txt_Feuille7, "Txt_Feuille7")
        Me.Txt_Feuille7.Name = "Txt_Feuille7"
        '
        'Txt_Feuille8
        '
        resources.ApplyResources(Me.Txt_Feuille8, "Txt_Feuille8")
        Me.Txt_Feuille8.Name = "Txt_Feuille8"
        '
        'btnSelImage19
        '
        resources.ApplyResources(Me.btnSelImage19, "btnSelImage19")
        Me.btnSelImage19.Name = "btnSelImage19"
        Me.btnSelImage19.TabStop = False
        Me.btnSelImage19.UseVisualStyleBackColor = True
        '
        'Txt_Feuille19
        '
        resources.ApplyResources(Me.Txt_Feuille19, "Txt_Feuille19")
        Me.Txt_Feuille19.Name = "Txt_Feuille19"
        Me.Txt_Feuille19.TabStop = False
        '
        'btnAjoutCarburant
        '
        resources.ApplyResources(Me.btnAjoutCarburant, "btnAjoutCarburant")
        Me.btnAjoutCarburant.Name = "btnAjoutCarburant"
        Me.btnAjoutCarburant.TabStop = False
        Me.btnAjoutCarburant.UseVisualStyleBackColor = True
        '
        'btnAjoutTypeVehicule
        '
        resources.ApplyResources(Me.btnAjoutTypeVehicule, "btnAjoutTypeVehicule")
        Me.btnAjoutTypeVehicule.Name = "btnAjoutTypeVehicule"
        Me.btnAjoutTypeVehicule.TabStop = False
        Me.btnAjoutTypeVehicule.UseVisualStyleBackColor = True
        '
        'ComboBox24
        '
        Me.ComboBox24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox24.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox24, "ComboBox24")
        Me.ComboBox24.Name = "ComboBox24"
        '
        'ComboBox18
        '
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox18, "ComboBox18")
        Me.ComboBox18.Name = "ComboBox18"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'DateTimePicker25
        '
        resources.ApplyResources(Me.DateTimePicker25, "DateTimePicker25")
        Me.DateTimePicker25.Name = "DateTimePicker25"
        '
        'btnAjoutDepartement
        '
        resources.ApplyResources(Me.btnAjoutDepartement, "btnAjoutDepartement")
        Me.btnAjoutDepartement.Name = "btnAjoutDepartement"
        Me.btnAjoutDepartement.TabStop = False
        Me.btnAjoutDepartement.UseVisualStyleBackColor = True
        '
        'btnAjoutGroupeVE
        '
        resources.ApplyResources(Me.btnAjoutGroupeVE, "btnAjoutGroupeVE")
        Me.btnAjoutGroupeVE.Name = "btnAjoutGroupeVE"
        Me.btnAjoutGroupeVE.TabStop = False
        Me.btnAjoutGroupeVE.UseVisualStyleBackColor = True
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox11, "ComboBox11")
        Me.ComboBox11.Name = "ComboBox11"
        '
        'ComboBox42
        '
        Me.ComboBox42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox42.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox42, "ComboBox42")
        Me.ComboBox42.Name = "ComboBox42"
        '
        'Txt_Feuille21
        '
        resources.ApplyResources(Me.Txt_Feuille21, "Txt_Feuille21")
        Me.Txt_Feuille21.Name = "Txt_Feuille21"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Txt_Feuille10)
        Me.GroupBox4.Controls.Add(Me.Txt_Feuille9)
        Me.GroupBox4.Controls.Add(Me.LblAff_Feuille10)
        Me.GroupBox4.Controls.Add(Me.LblAff_Feuille9)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Txt_Feuille10
        '
        resources.ApplyResources(Me.Txt_Feuille10, "Txt_Feuille10")
        Me.Txt_Feuille10.Name = "Txt_Feuille10"
        '
        'Txt_Feuille9
        '
        resources.ApplyResources(Me.Txt_Feuille9, "Txt_Feuille9")
        Me.Txt_Feuille9.Name = "Txt_Feuille9"
        '
        'LblAff_Feuille10
        '
        resources.ApplyResources(Me.LblAff_Feuille10, "LblAff_Feuille10")
        Me.LblAff_Feuille10.Name = "LblAff_Feuille10"
        '
        'LblAff_Feuille9
        '
        resources.ApplyResources(Me.LblAff_Feuille9, "LblAff_Feuille9")
        Me.LblAff_Feuille9.Name = "LblAff_Feuille9"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DateTimePicker6)
        Me.GroupBox2.Controls.Add(Me.Txt_Feuille5)
        Me.GroupBox2.Controls.Add(Me.LblAff_Feuille6)
        Me.GroupBox2.Controls.Add(Me.LblAff_Feuille5)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DateTimePicker6
        '
        resources.ApplyResources(Me.DateTimePicker6, "DateTimePicker6")
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.ShowCheckBox = True
        '
        'Txt_Feuille5
        '
        resources.ApplyResources(Me.Txt_Feuille5, "Txt_Feuille5")
        Me.Txt_Feuille5.Name = "Txt_Feuille5"
        '
        'LblAff_Feuille6
        '
        resources.ApplyResources(Me.LblAff_Feuille6, "LblAff_Feuille6")
        Me.LblAff_Feuille6.Name = "LblAff_Feuille6"
        '
        'LblAff_Feuille5
        '
        resources.ApplyResources(Me.LblAff_Feuille5, "LblAff_Feuille5")
        Me.LblAff_Feuille5.Name = "LblAff_Feuille5"
        '
        'btnAjoutConducteur
        '
        resources.ApplyResources(Me.btnAjoutConducteur, "btnAjoutConducteur")
        Me.btnAjoutConducteur.Name = "btnAjoutConducteur"
        Me.btnAjoutConducteur.TabStop = False
        Me.btnAjoutConducteur.UseVisualStyleBackColor = True
        '
        'ComboBox41
        '
        Me.ComboBox41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox41.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox41, "ComboBox41")
        Me.ComboBox41.Name = "ComboBox41"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.DateTimePicker34)
        Me.GroupBox32.Controls.Add(Me.DateTimePicker33)
        Me.GroupBox32.Controls.Add(Me.Txt_Feuille37)
        Me.GroupBox32.Controls.Add(Me.Txt_Feuille36)
        Me.GroupBox32.Controls.Add(Me.Txt_Feuille35)
        Me.GroupBox32.Controls.Add(Me.Txt_Feuille31)
        Me.GroupBox32.Controls.Add(Me.RadioButton32_2)
        Me.GroupBox32.Controls.Add(Me.RadioButton32_1)
        Me.GroupBox32.Controls.Add(Me.LblAff_Feuille33)
        Me.GroupBox32.Controls.Add(Me.LblAff_Feuille34)
        Me.GroupBox32.Controls.Add(Me.LblAff_Feuille31)
        Me.GroupBox32.Controls.Add(Me.LblAff_Feuille37)
        Me.GroupBox32.Controls.Add(Me.LblAff_Feuille36)
        Me.GroupBox32.Controls.Add(Me.LblAff_Feuille35)
        resources.ApplyResources(Me.GroupBox32, "GroupBox32")
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.TabStop = False
        '
        'DateTimePicker34
        '
        resources.ApplyResources(Me.DateTimePicker34, "DateTimePicker34")
        Me.DateTimePicker34.Name = "DateTimePicker34"
        '
        'DateTimePicker33
        '
        resources.ApplyResources(Me.DateTimePicker33, "DateTimePicker33")
        Me.DateTimePicker33.Name = "DateTimePicker33"
        '
        'Txt_Feuille37
        '
        resources.ApplyResources(Me.Txt_Feuille37, "Txt_Feuille37")
        Me.Txt_Feuille37.Name = "Txt_Feuille37"
        '
        'Txt_Feuille36
        '
        resources.ApplyResources(Me.Txt_Feuille36, "Txt_Feuille36")
        Me.Txt_Feuille36.Name = "Txt_Feuille36"
        '
        'Txt_Feuille35
        '
        resources.ApplyResources(Me.Txt_Feuille35, "Txt_Feuille35")
        Me.Txt_Feuille35.Name = "Txt_Feuille35"
        '
        'Txt_Feuille31
        '
        resources.ApplyResources(Me.Txt_Feuille31, "Txt_Feuille31")
        Me.Txt_Feuille31.Name = "Txt_Feuille31"
        '
        'RadioButton32_2
        '
        resources.ApplyResources(Me.RadioButton32_2, "RadioButton32_2")
        Me.RadioButton32_2.Name = "RadioButton32_2"
        Me.RadioButton32_2.UseVisualStyleBackColor = True
        '
        'RadioButton32_1
        '
        resources.ApplyResources(Me.RadioButton32_1, "RadioButton32_1")
        Me.RadioButton32_1.Checked = True
        Me.RadioButton32_1.Name = "RadioButton32_1"
        Me.RadioButton32_1.TabStop = True
        Me.RadioButton32_1.UseVisualStyleBackColor = True
        '
        'LblAff_Feuille33
        '
        resources.ApplyResources(Me.LblAff_Feuille33, "LblAff_Feuille33")
        Me.LblAff_Feuille33.Name = "LblAff_Feuille33"
        '
        'LblAff_Feuille34
        '
        resources.ApplyResources(Me.LblAff_Feuille34, "LblAff_Feuille34")
        Me.LblAff_Feuille34.Name = "LblAff_Feuille34"
        '
        'LblAff_Feuille31
        '
        resources.ApplyResources(Me.LblAff_Feuille31, "LblAff_Feuille31")
        Me.LblAff_Feuille31.Name = "LblAff_Feuille31"
        '
        'LblAff_Feuille37
        '
        resources.ApplyResources(Me.LblAff_Feuille37, "LblAff_Feuille37")
        Me.LblAff_Feuille37.Name = "LblAff_Feuille37"
        '
        'LblAff_Feuille36
        '
        resources.ApplyResources(Me.LblAff_Feuille36, "LblAff_Feuille36")
        Me.LblAff_Feuille36.Name = "LblAff_Feuille36"
        '
        'LblAff_Feuille35
        '
        resources.ApplyResources(Me.LblAff_Feuille35, "LblAff_Feuille35")
        Me.LblAff_Feuille35.Name = "LblAff_Feuille35"
        '
        'LblAff_Feuille29
        '
        resources.ApplyResources(Me.LblAff_Feuille29, "LblAff_Feuille29")
        Me.LblAff_Feuille29.Name = "LblAff_Feuille29"
        '
        'LblAff_Feuille28
        '
        resources.ApplyResources(Me.LblAff_Feuille28, "LblAff_Feuille28")
        Me.LblAff_Feuille28.Name = "LblAff_Feuille28"
        '
        'LblAff_Feuille27
        '
        resources.ApplyResources(Me.LblAff_Feuille27, "LblAff_Feuille27")
        Me.LblAff_Feuille27.Name = "LblAff_Feuille27"
        '
        'LblAff_Feuille25
        '
        resources.ApplyResources(Me.LblAff_Feuille25, "LblAff_Feuille25")
        Me.LblAff_Feuille25.Name = "LblAff_Feuille25"
        '
        'LblAff_Feuille26
        '
        resources.ApplyResources(Me.LblAff_Feuille26, "LblAff_Feuille26")
        Me.LblAff_Feuille26.Name = "LblAff_Feuille26"
        '
        'LblAff_Feuille20
        '
        resources.ApplyResources(Me.LblAff_Feuille20, "LblAff_Feuille20")
        Me.LblAff_Feuille20.Name = "LblAff_Feuille20"
        '
        'Txt_Feuille27
        '
        resources.ApplyResources(Me.Txt_Feuille27, "Txt_Feuille27")
        Me.Txt_Feuille27.Name = "Txt_Feuille27"
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ComboBox29
        '
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox29, "ComboBox29")
        Me.ComboBox29.FormattingEnabled = True
        Me.ComboBox29.Name = "ComboBox29"
        '
        'Txt_Feuille26
        '
        resources.ApplyResources(Me.Txt_Feuille26, "Txt_Feuille26")
        Me.Txt_Feuille26.Name = "Txt_Feuille26"
        '
        'DateTimePicker28
        '
        resources.ApplyResources(Me.DateTimePicker28, "DateTimePicker28")
        Me.DateTimePicker28.Name = "DateTimePicker28"
        Me.DateTimePicker28.ShowCheckBox = True
        '
        'Txt_Feuille20
        '
        resources.ApplyResources(Me.Txt_Feuille20, "Txt_Feuille20")
        Me.Txt_Feuille20.Name = "Txt_Feuille20"
        '
        'RadioButton30_1
        '
        resources.ApplyResources(Me.RadioButton30_1, "RadioButton30_1")
        Me.RadioButton30_1.Checked = True
        Me.RadioButton30_1.Name = "RadioButton30_1"
        Me.RadioButton30_1.TabStop = True
        Me.RadioButton30_1.UseVisualStyleBackColor = True
        '
        'RadioButton30_2
        '
        resources.ApplyResources(Me.RadioButton30_2, "RadioButton30_2")
        Me.RadioButton30_2.Name = "RadioButton30_2"
        Me.RadioButton30_2.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.btnSelFournisseur)
        Me.GroupBox30.Controls.Add(Me.GroupBox32)
        Me.GroupBox30.Controls.Add(Me.RadioButton30_2)
        Me.GroupBox30.Controls.Add(Me.DateTimePicker25)
        Me.GroupBox30.Controls.Add(Me.RadioButton30_1)
        Me.GroupBox30.Controls.Add(Me.LblAff_Feuille20)
        Me.GroupBox30.Controls.Add(Me.Txt_Feuille20)
        Me.GroupBox30.Controls.Add(Me.LblAff_Feuille26)
        Me.GroupBox30.Controls.Add(Me.DateTimePicker28)
        Me.GroupBox30.Controls.Add(Me.LblAff_Feuille25)
        Me.GroupBox30.Controls.Add(Me.Txt_Feuille26)
        Me.GroupBox30.Controls.Add(Me.LblAff_Feuille27)
        Me.GroupBox30.Controls.Add(Me.Button4)
        Me.GroupBox30.Controls.Add(Me.LblAff_Feuille28)
        Me.GroupBox30.Controls.Add(Me.ComboBox29)
        Me.GroupBox30.Controls.Add(Me.LblAff_Feuille29)
        Me.GroupBox30.Controls.Add(Me.Txt_Feuille27)
        resources.ApplyResources(Me.GroupBox30, "GroupBox30")
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.TabStop = False
        '
        'btnSelFournisseur
        '
        resources.ApplyResources(Me.btnSelFournisseur, "btnSelFournisseur")
        Me.btnSelFournisseur.Name = "btnSelFournisseur"
        Me.btnSelFournisseur.TabStop = False
        Me.btnSelFournisseur.UseVisualStyleBackColor = True
        '
        'PictureBox45
        '
        Me.PictureBox45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox45, "PictureBox45")
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.TabStop = False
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
        'ChkBox22
        '
        resources.ApplyResources(Me.ChkBox22, "ChkBox22")
        Me.ChkBox22.Name = "ChkBox22"
        Me.ChkBox22.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Txt_Feuille44)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.DateTimePicker17)
        Me.GroupBox6.Controls.Add(Me.DateTimePicker16)
        Me.GroupBox6.Controls.Add(Me.Txt_Feuille15)
        Me.GroupBox6.Controls.Add(Me.Txt_Feuille14)
        Me.GroupBox6.Controls.Add(Me.Txt_Feuille13)
        Me.GroupBox6.Controls.Add(Me.Txt_Feuille12)
        Me.GroupBox6.Controls.Add(Me.LblAff_Feuille14)
        Me.GroupBox6.Controls.Add(Me.LblAff_Feuille13)
        Me.GroupBox6.Controls.Add(Me.LblAff_Feuille12)
        Me.GroupBox6.Controls.Add(Me.LblAff_Feuille15)
        Me.GroupBox6.Controls.Add(Me.LblAff_Feuille17)
        Me.GroupBox6.Controls.Add(Me.LblAff_Feuille16)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Txt_Feuille44
        '
        resources.ApplyResources(Me.Txt_Feuille44, "Txt_Feuille44")
        Me.Txt_Feuille44.Name = "Txt_Feuille44"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'DateTimePicker17
        '
        resources.ApplyResources(Me.DateTimePicker17, "DateTimePicker17")
        Me.DateTimePicker17.Name = "DateTimePicker17"
        Me.DateTimePicker17.ShowCheckBox = True
        '
        'DateTimePicker16
        '
        resources.ApplyResources(Me.DateTimePicker16, "DateTimePicker16")
        Me.DateTimePicker16.Name = "DateTimePicker16"
        Me.DateTimePicker16.ShowCheckBox = True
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
        'Txt_Feuille12
        '
        resources.ApplyResources(Me.Txt_Feuille12, "Txt_Feuille12")
        Me.Txt_Feuille12.Name = "Txt_Feuille12"
        '
        'LblAff_Feuille14
        '
        resources.ApplyResources(Me.LblAff_Feuille14, "LblAff_Feuille14")
        Me.LblAff_Feuille14.Name = "LblAff_Feuille14"
        '
        'LblAff_Feuille13
        '
        resources.ApplyResources(Me.LblAff_Feuille13, "LblAff_Feuille13")
        Me.LblAff_Feuille13.Name = "LblAff_Feuille13"
        '
        'LblAff_Feuille12
        '
        resources.ApplyResources(Me.LblAff_Feuille12, "LblAff_Feuille12")
        Me.LblAff_Feuille12.Name = "LblAff_Feuille12"
        '
        'LblAff_Feuille15
        '
        resources.ApplyResources(Me.LblAff_Feuille15, "LblAff_Feuille15")
        Me.LblAff_Feuille15.Name = "LblAff_Feuille15"
        '
        'LblAff_Feuille17
        '
        resources.ApplyResources(Me.LblAff_Feuille17, "LblAff_Feuille17")
        Me.LblAff_Feuille17.Name = "LblAff_Feuille17"
        '
        'LblAff_Feuille16
        '
        resources.ApplyResources(Me.LblAff_Feuille16, "LblAff_Feuille16")
        Me.LblAff_Feuille16.Name = "LblAff_Feuille16"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DateTimePicker40)
        Me.GroupBox7.Controls.Add(Me.DateTimePicker39)
        Me.GroupBox7.Controls.Add(Me.Txt_Feuille38)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.Txt_Feuille43)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.LblAff_Feuille38)
        Me.GroupBox7.Controls.Add(Me.LblAff_Feuille40)
        Me.GroupBox7.Controls.Add(Me.LblAff_Feuille39)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'DateTimePicker40
        '
        resources.ApplyResources(Me.DateTimePicker40, "DateTimePicker40")
        Me.DateTimePicker40.Name = "DateTimePicker40"
        Me.DateTimePicker40.ShowCheckBox = True
        '
        'DateTimePicker39
        '
        resources.ApplyResources(Me.DateTimePicker39, "DateTimePicker39")
        Me.DateTimePicker39.Name = "DateTimePicker39"
        Me.DateTimePicker39.ShowCheckBox = True
        '
        'Txt_Feuille38
        '
        resources.ApplyResources(Me.Txt_Feuille38, "Txt_Feuille38")
        Me.Txt_Feuille38.Name = "Txt_Feuille38"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Txt_Feuille43
        '
        resources.ApplyResources(Me.Txt_Feuille43, "Txt_Feuille43")
        Me.Txt_Feuille43.Name = "Txt_Feuille43"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'LblAff_Feuille38
        '
        resources.ApplyResources(Me.LblAff_Feuille38, "LblAff_Feuille38")
        Me.LblAff_Feuille38.Name = "LblAff_Feuille38"
        '
        'LblAff_Feuille40
        '
        resources.ApplyResources(Me.LblAff_Feuille40, "LblAff_Feuille40")
        Me.LblAff_Feuille40.Name = "LblAff_Feuille40"
        '
        'LblAff_Feuille39
        '
        resources.ApplyResources(Me.LblAff_Feuille39, "LblAff_Feuille39")
        Me.LblAff_Feuille39.Name = "LblAff_Feuille39"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Txt_Feuille23)
        Me.GroupBox1.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Txt_Feuille23
        '
        resources.ApplyResources(Me.Txt_Feuille23, "Txt_Feuille23")
        Me.Txt_Feuille23.Name = "Txt_Feuille23"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.PictureBox45)
        Me.GroupBox3.Controls.Add(Me.btnSelImage19)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Txt_Feuille47)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.DateTimePicker49)
        Me.GroupBox5.Controls.Add(Me.DateTimePicker48)
        Me.GroupBox5.Controls.Add(Me.Txt_Feuille46)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Txt_Feuille50)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.LblAff_Feuille49)
        Me.GroupBox5.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Txt_Feuille47
        '
        resources.ApplyResources(Me.Txt_Feuille47, "Txt_Feuille47")
        Me.Txt_Feuille47.Name = "Txt_Feuille47"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'DateTimePicker49
        '
        resources.ApplyResources(Me.DateTimePicker49, "DateTimePicker49")
        Me.DateTimePicker49.Name = "DateTimePicker49"
        Me.DateTimePicker49.ShowCheckBox = True
        '
        'DateTimePicker48
        '
        resources.ApplyResources(Me.DateTimePicker48, "DateTimePicker48")
        Me.DateTimePicker48.Name = "DateTimePicker48"
        Me.DateTimePicker48.ShowCheckBox = True
        '
        'Txt_Feuille46
        '
        resources.ApplyResources(Me.Txt_Feuille46, "Txt_Feuille46")
        Me.Txt_Feuille46.Name = "Txt_Feuille46"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Txt_Feuille50
        '
        resources.ApplyResources(Me.Txt_Feuille50, "Txt_Feuille50")
        Me.Txt_Feuille50.Name = "Txt_Feuille50"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'LblAff_Feuille49
        '
        resources.ApplyResources(Me.LblAff_Feuille49, "LblAff_Feuille49")
        Me.LblAff_Feuille49.Name = "LblAff_Feuille49"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'GroupBoxCust
        '
        Me.GroupBoxCust.Controls.Add(Me.Txt_Feuille52)
        Me.GroupBoxCust.Controls.Add(Me.Txt_Feuille53)
        Me.GroupBoxCust.Controls.Add(Me.LblAff_Rech14)
        Me.GroupBoxCust.Controls.Add(Me.Txt_Feuille54)
        Me.GroupBoxCust.Controls.Add(Me.Txt_Feuille51)
        Me.GroupBoxCust.Controls.Add(Me.LblAff_Rech15)
        Me.GroupBoxCust.Controls.Add(Me.LblAff_Rech12)
        Me.GroupBoxCust.Controls.Add(Me.LblAff_Rech13)
        resources.ApplyResources(Me.GroupBoxCust, "GroupBoxCust")
        Me.GroupBoxCust.Name = "GroupBoxCust"
        Me.GroupBoxCust.TabStop = False
        '
        'Txt_Feuille52
        '
        resources.ApplyResources(Me.Txt_Feuille52, "Txt_Feuille52")
        Me.Txt_Feuille52.Name = "Txt_Feuille52"
        '
        'Txt_Feuille53
        '
        resources.ApplyResources(Me.Txt_Feuille53, "Txt_Feuille53")
        Me.Txt_Feuille53.Name = "Txt_Feuille53"
        '
        'LblAff_Rech14
        '
        resources.ApplyResources(Me.LblAff_Rech14, "LblAff_Rech14")
        Me.LblAff_Rech14.Name = "LblAff_Rech14"
        '
        'Txt_Feuille54
        '
        resources.ApplyResources(Me.Txt_Feuille54, "Txt_Feuille54")
        Me.Txt_Feuille54.Name = "Txt_Feuille54"
        '
        'Txt_Feuille51
        '
        resources.ApplyResources(Me.Txt_Feuille51, "Txt_Feuille51")
        Me.Txt_Feuille51.Name = "Txt_Feuille51"
        '
        'LblAff_Rech15
        '
        resources.ApplyResources(Me.LblAff_Rech15, "LblAff_Rech15")
        Me.LblAff_Rech15.Name = "LblAff_Rech15"
        '
        'LblAff_Rech12
        '
        resources.ApplyResources(Me.LblAff_Rech12, "LblAff_Rech12")
        Me.LblAff_Rech12.Name = "LblAff_Rech12"
        '
        'LblAff_Rech13
        '
        resources.ApplyResources(Me.LblAff_Rech13, "LblAff_Rech13")
        Me.LblAff_Rech13.Name = "LblAff_Rech13"
        '
        'ChkBox55
        '
        resources.ApplyResources(Me.ChkBox55, "ChkBox55")
        Me.ChkBox55.Name = "ChkBox55"
        Me.ChkBox55.UseVisualStyleBackColor = True
        '
        'Txt_Feuille56
        '
        resources.ApplyResources(Me.Txt_Feuille56, "Txt_Feuille56")
        Me.Txt_Feuille56.Name = "Txt_Feuille56"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Txt_Feuille57
        '
        resources.ApplyResources(Me.Txt_Feuille57, "Txt_Feuille57")
        Me.Txt_Feuille57.Name = "Txt_Feuille57"
        '
        'LblAff_Feuille57
        '
        resources.ApplyResources(Me.LblAff_Feuille57, "LblAff_Feuille57")
        Me.LblAff_Feuille57.Name = "LblAff_Feuille57"
        '
        'Frm_VehiculesAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Txt_Feuille57)
        Me.Controls.Add(Me.LblAff_Feuille57)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Txt_Feuille56)
        Me.Controls.Add(Me.ChkBox55)
        Me.Controls.Add(Me.GroupBoxCust)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Txt_Feuille19)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ChkBox22)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.GroupBox30)
        Me.Controls.Add(Me.btnAjoutConducteur)
        Me.Controls.Add(Me.ComboBox41)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Txt_Feuille21)
        Me.Controls.Add(Me.btnAjoutDepartement)
        Me.Controls.Add(Me.btnAjoutGroupeVE)
        Me.Controls.Add(Me.ComboBox11)
        Me.Controls.Add(Me.ComboBox42)
        Me.Controls.Add(Me.btnAjoutCarburant)
        Me.Controls.Add(Me.btnAjoutTypeVehicule)
        Me.Controls.Add(Me.ComboBox24)
        Me.Controls.Add(Me.ComboBox18)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Txt_Feuille7)
        Me.Controls.Add(Me.Txt_Feuille8)
        Me.Controls.Add(Me.Txt_Feuille4)
        Me.Controls.Add(Me.Txt_Feuille3)
        Me.Controls.Add(Me.Txt_Feuille2)
        Me.Controls.Add(Me.Txt_Feuille0)
        Me.Controls.Add(Me.LblAff_Feuille43)
        Me.Controls.Add(Me.LblAff_Feuille24)
        Me.Controls.Add(Me.LblAff_Feuille21)
        Me.Controls.Add(Me.LblAff_Feuille18)
        Me.Controls.Add(Me.LblAff_Feuille11)
        Me.Controls.Add(Me.LblAff_Feuille7)
        Me.Controls.Add(Me.LblAff_Feuille4)
        Me.Controls.Add(Me.LblAff_Feuille3)
        Me.Controls.Add(Me.LblAff_Feuille2)
        Me.Controls.Add(Me.LblAff_Feuille1)
        Me.Controls.Add(Me.LblAff_Feuille8)
        Me.Controls.Add(Me.LblAff_Feuille0)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_VehiculesAjoutModif"
        Me.ShowInTaskbar = False
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBoxCust.ResumeLayout(False)
        Me.GroupBoxCust.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
