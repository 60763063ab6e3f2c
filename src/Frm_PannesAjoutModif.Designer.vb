<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PannesAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_PannesAjoutModif))
        Me.btnSelVehicule = New System.Windows.Forms.Button
        Me.ComboBox0 = New System.Windows.Forms.ComboBox
        Me.LblAff_Feuille29 = New System.Windows.Forms.Label
        Me.Lbl_UnitDist = New System.Windows.Forms.Label
        Me.Txt_Feuille9 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Txt_Feuille8 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Txt_Feuille7 = New System.Windows.Forms.TextBox
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label
        Me.Txt_Feuille6 = New System.Windows.Forms.TextBox
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.LblAff_Feuille6 = New System.Windows.Forms.Label
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Txt_Feuille5 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DateTimePicker2_Time = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker4_Time = New System.Windows.Forms.DateTimePicker
        Me.SuspendLayout()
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
        'Lbl_UnitDist
        '
        resources.ApplyResources(Me.Lbl_UnitDist, "Lbl_UnitDist")
        Me.Lbl_UnitDist.Name = "Lbl_UnitDist"
        '
        'Txt_Feuille9
        '
        resources.ApplyResources(Me.Txt_Feuille9, "Txt_Feuille9")
        Me.Txt_Feuille9.Name = "Txt_Feuille9"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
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
        'Txt_Feuille7
        '
        resources.ApplyResources(Me.Txt_Feuille7, "Txt_Feuille7")
        Me.Txt_Feuille7.Name = "Txt_Feuille7"
        '
        'LblAff_Feuille2
        '
        resources.ApplyResources(Me.LblAff_Feuille2, "LblAff_Feuille2")
        Me.LblAff_Feuille2.Name = "LblAff_Feuille2"
        '
        'Txt_Feuille6
        '
        resources.ApplyResources(Me.Txt_Feuille6, "Txt_Feuille6")
        Me.Txt_Feuille6.Name = "Txt_Feuille6"
        '
        'LblAff_Feuille0
        '
        resources.ApplyResources(Me.LblAff_Feuille0, "LblAff_Feuille0")
        Me.LblAff_Feuille0.Name = "LblAff_Feuille0"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "d"
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'LblAff_Feuille6
        '
        resources.ApplyResources(Me.LblAff_Feuille6, "LblAff_Feuille6")
        Me.LblAff_Feuille6.Name = "LblAff_Feuille6"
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
        'DateTimePicker3
        '
        resources.ApplyResources(Me.DateTimePicker3, "DateTimePicker3")
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.ShowCheckBox = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Txt_Feuille5
        '
        Me.Txt_Feuille5.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Txt_Feuille5, "Txt_Feuille5")
        Me.Txt_Feuille5.Name = "Txt_Feuille5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'DateTimePicker2_Time
        '
        resources.ApplyResources(Me.DateTimePicker2_Time, "DateTimePicker2_Time")
        Me.DateTimePicker2_Time.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2_Time.Name = "DateTimePicker2_Time"
        Me.DateTimePicker2_Time.ShowUpDown = True
        '
        'DateTimePicker4_Time
        '
        resources.ApplyResources(Me.DateTimePicker4_Time, "DateTimePicker4_Time")
        Me.DateTimePicker4_Time.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker4_Time.Name = "DateTimePicker4_Time"
        Me.DateTimePicker4_Time.ShowUpDown = True
        '
        'Frm_PannesAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DateTimePicker2_Time)
        Me.Controls.Add(Me.DateTimePicker4_Time)
        Me.Controls.Add(Me.Txt_Feuille5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSelVehicule)
        Me.Controls.Add(Me.ComboBox0)
        Me.Controls.Add(Me.LblAff_Feuille29)
        Me.Controls.Add(Me.Lbl_UnitDist)
        Me.Controls.Add(Me.Txt_Feuille9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txt_Feuille8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txt_Feuille7)
        Me.Controls.Add(Me.LblAff_Feuille2)
        Me.Controls.Add(Me.Txt_Feuille6)
        Me.Controls.Add(Me.LblAff_Feuille0)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.LblAff_Feuille6)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_PannesAjoutModif"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSelVehicule As System.Windows.Forms.Button
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblAff_Feuille29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UnitDist As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille9 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille8 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille7 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille6 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblAff_Feuille6 As System.Windows.Forms.Label
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille5 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker4_Time As System.Windows.Forms.DateTimePicker
End Class
