<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FournisseursAjoutModif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FournisseursAjoutModif))
        Me.Txt_Feuille13 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille12 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille9 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Txt_Feuille11 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille8 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Txt_Feuille10 = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Txt_Feuille7 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille6 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille5 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille4 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille3 = New System.Windows.Forms.TextBox
        Me.ChkBox15 = New System.Windows.Forms.CheckBox
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille1 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille0 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille16 = New System.Windows.Forms.TextBox
        Me.Txt_Feuille14 = New System.Windows.Forms.TextBox
        Me.ComboBox17 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblAff_Feuille6 = New System.Windows.Forms.Label
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label
        Me.LblAff_Feuille5 = New System.Windows.Forms.Label
        Me.LblAff_Feuille4 = New System.Windows.Forms.Label
        Me.LblAff_Feuille3 = New System.Windows.Forms.Label
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LblAff_Feuille13 = New System.Windows.Forms.Label
        Me.LblAff_Feuille12 = New System.Windows.Forms.Label
        Me.LblAff_Feuille9 = New System.Windows.Forms.Label
        Me.LblAff_Feuille8 = New System.Windows.Forms.Label
        Me.LblAff_Feuille7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txt_Feuille18 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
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
        'Txt_Feuille9
        '
        resources.ApplyResources(Me.Txt_Feuille9, "Txt_Feuille9")
        Me.Txt_Feuille9.Name = "Txt_Feuille9"
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Txt_Feuille11
        '
        resources.ApplyResources(Me.Txt_Feuille11, "Txt_Feuille11")
        Me.Txt_Feuille11.Name = "Txt_Feuille11"
        '
        'Txt_Feuille8
        '
        resources.ApplyResources(Me.Txt_Feuille8, "Txt_Feuille8")
        Me.Txt_Feuille8.Name = "Txt_Feuille8"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Txt_Feuille10
        '
        resources.ApplyResources(Me.Txt_Feuille10, "Txt_Feuille10")
        Me.Txt_Feuille10.Name = "Txt_Feuille10"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Txt_Feuille7
        '
        resources.ApplyResources(Me.Txt_Feuille7, "Txt_Feuille7")
        Me.Txt_Feuille7.Name = "Txt_Feuille7"
        '
        'Txt_Feuille6
        '
        resources.ApplyResources(Me.Txt_Feuille6, "Txt_Feuille6")
        Me.Txt_Feuille6.Name = "Txt_Feuille6"
        '
        'Txt_Feuille5
        '
        resources.ApplyResources(Me.Txt_Feuille5, "Txt_Feuille5")
        Me.Txt_Feuille5.Name = "Txt_Feuille5"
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
        'ChkBox15
        '
        resources.ApplyResources(Me.ChkBox15, "ChkBox15")
        Me.ChkBox15.Name = "ChkBox15"
        Me.ChkBox15.UseVisualStyleBackColor = True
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
        'Txt_Feuille2
        '
        resources.ApplyResources(Me.Txt_Feuille2, "Txt_Feuille2")
        Me.Txt_Feuille2.Name = "Txt_Feuille2"
        '
        'Txt_Feuille1
        '
        resources.ApplyResources(Me.Txt_Feuille1, "Txt_Feuille1")
        Me.Txt_Feuille1.Name = "Txt_Feuille1"
        '
        'Txt_Feuille0
        '
        Me.Txt_Feuille0.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txt_Feuille0, "Txt_Feuille0")
        Me.Txt_Feuille0.Name = "Txt_Feuille0"
        '
        'Txt_Feuille16
        '
        resources.ApplyResources(Me.Txt_Feuille16, "Txt_Feuille16")
        Me.Txt_Feuille16.Name = "Txt_Feuille16"
        '
        'Txt_Feuille14
        '
        resources.ApplyResources(Me.Txt_Feuille14, "Txt_Feuille14")
        Me.Txt_Feuille14.Name = "Txt_Feuille14"
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox17, "ComboBox17")
        Me.ComboBox17.Name = "ComboBox17"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LblAff_Feuille6
        '
        resources.ApplyResources(Me.LblAff_Feuille6, "LblAff_Feuille6")
        Me.LblAff_Feuille6.Name = "LblAff_Feuille6"
        '
        'LblAff_Feuille0
        '
        resources.ApplyResources(Me.LblAff_Feuille0, "LblAff_Feuille0")
        Me.LblAff_Feuille0.Name = "LblAff_Feuille0"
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
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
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
        'LblAff_Feuille9
        '
        resources.ApplyResources(Me.LblAff_Feuille9, "LblAff_Feuille9")
        Me.LblAff_Feuille9.Name = "LblAff_Feuille9"
        '
        'LblAff_Feuille8
        '
        resources.ApplyResources(Me.LblAff_Feuille8, "LblAff_Feuille8")
        Me.LblAff_Feuille8.Name = "LblAff_Feuille8"
        '
        'LblAff_Feuille7
        '
        resources.ApplyResources(Me.LblAff_Feuille7, "LblAff_Feuille7")
        Me.LblAff_Feuille7.Name = "LblAff_Feuille7"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Txt_Feuille18
        '
        resources.ApplyResources(Me.Txt_Feuille18, "Txt_Feuille18")
        Me.Txt_Feuille18.Name = "Txt_Feuille18"
        '
        'Frm_FournisseursAjoutModif
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt_Feuille18)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblAff_Feuille13)
        Me.Controls.Add(Me.LblAff_Feuille12)
        Me.Controls.Add(Me.LblAff_Feuille9)
        Me.Controls.Add(Me.LblAff_Feuille8)
        Me.Controls.Add(Me.LblAff_Feuille7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblAff_Feuille6)
        Me.Controls.Add(Me.LblAff_Feuille0)
        Me.Controls.Add(Me.LblAff_Feuille5)
        Me.Controls.Add(Me.LblAff_Feuille4)
        Me.Controls.Add(Me.LblAff_Feuille3)
        Me.Controls.Add(Me.LblAff_Feuille2)
        Me.Controls.Add(Me.LblAff_Feuille1)
        Me.Controls.Add(Me.ComboBox17)
        Me.Controls.Add(Me.Txt_Feuille14)
        Me.Controls.Add(Me.Txt_Feuille16)
        Me.Controls.Add(Me.Txt_Feuille13)
        Me.Controls.Add(Me.Txt_Feuille12)
        Me.Controls.Add(Me.Txt_Feuille9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txt_Feuille11)
        Me.Controls.Add(Me.Txt_Feuille8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txt_Feuille10)
        Me.Controls.Add(Me.Txt_Feuille7)
        Me.Controls.Add(Me.Txt_Feuille6)
        Me.Controls.Add(Me.Txt_Feuille5)
        Me.Controls.Add(Me.Txt_Feuille4)
        Me.Controls.Add(Me.Txt_Feuille3)
        Me.Controls.Add(Me.ChkBox15)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.Txt_Feuille2)
        Me.Controls.Add(Me.Txt_Feuille1)
        Me.Controls.Add(Me.Txt_Feuille0)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FournisseursAjoutModif"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Txt_Feuille13 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille12 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille9 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille11 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille8 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille10 As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Txt_Feuille7 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille6 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille4 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille3 As System.Windows.Forms.TextBox
    Friend WithEvents ChkBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents Txt_Feuille2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille0 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille16 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Feuille14 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille6 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille5 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille4 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille3 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille13 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille12 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille9 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille8 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Feuille18 As System.Windows.Forms.TextBox
End Class
