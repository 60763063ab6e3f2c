<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Clients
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Clients))
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Lbl_Feuille0 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille13 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille18 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille14 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille13 = New System.Windows.Forms.Label()
        Me.Lbl_RecCnt = New System.Windows.Forms.Label()
        Me.Lbl_Feuille17 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille15 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille9 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille8 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille7 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille1 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille7 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Txt_Rech3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_Rech2 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech1 = New System.Windows.Forms.TextBox()
        Me.Txt_Rech0 = New System.Windows.Forms.TextBox()
        Me.LblAff_Rech2 = New System.Windows.Forms.Label()
        Me.LblAff_Rech1 = New System.Windows.Forms.Label()
        Me.LblAff_Rech0 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnModifier = New System.Windows.Forms.Button()
        Me.btnSupprimer = New System.Windows.Forms.Button()
        Me.btnQuitter = New System.Windows.Forms.Button()
        Me.Lbl_Feuille4 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille0 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille5 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label()
        Me.LblAff_Feuille1 = New System.Windows.Forms.Label()
        Me.btnAjouter = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille9 = New System.Windows.Forms.Label()
        Me.Lbl_Feuille8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAnnuler
        '
        resources.ApplyResources(Me.btnAnnuler, "btnAnnuler")
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Lbl_Feuille0
        '
        Me.Lbl_Feuille0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille0, "Lbl_Feuille0")
        Me.Lbl_Feuille0.Name = "Lbl_Feuille0"
        '
        'LblAff_Feuille13
        '
        resources.ApplyResources(Me.LblAff_Feuille13, "LblAff_Feuille13")
        Me.LblAff_Feuille13.Name = "LblAff_Feuille13"
        '
        'Lbl_Feuille18
        '
        Me.Lbl_Feuille18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille18, "Lbl_Feuille18")
        Me.Lbl_Feuille18.Name = "Lbl_Feuille18"
        '
        'LblAff_Feuille12
        '
        resources.ApplyResources(Me.LblAff_Feuille12, "LblAff_Feuille12")
        Me.LblAff_Feuille12.Name = "LblAff_Feuille12"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Lbl_Feuille14
        '
        Me.Lbl_Feuille14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille14, "Lbl_Feuille14")
        Me.Lbl_Feuille14.Name = "Lbl_Feuille14"
        '
        'Lbl_Feuille16
        '
        Me.Lbl_Feuille16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille16, "Lbl_Feuille16")
        Me.Lbl_Feuille16.Name = "Lbl_Feuille16"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Lbl_Feuille13
        '
        Me.Lbl_Feuille13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille13, "Lbl_Feuille13")
        Me.Lbl_Feuille13.Name = "Lbl_Feuille13"
        '
        'Lbl_RecCnt
        '
        resources.ApplyResources(Me.Lbl_RecCnt, "Lbl_RecCnt")
        Me.Lbl_RecCnt.Name = "Lbl_RecCnt"
        '
        'Lbl_Feuille17
        '
        Me.Lbl_Feuille17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille17, "Lbl_Feuille17")
        Me.Lbl_Feuille17.Name = "Lbl_Feuille17"
        '
        'Lbl_Feuille15
        '
        Me.Lbl_Feuille15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille15, "Lbl_Feuille15")
        Me.Lbl_Feuille15.Name = "Lbl_Feuille15"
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
        'Lbl_Feuille1
        '
        Me.Lbl_Feuille1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille1, "Lbl_Feuille1")
        Me.Lbl_Feuille1.Name = "Lbl_Feuille1"
        '
        'Lbl_Feuille7
        '
        Me.Lbl_Feuille7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille7, "Lbl_Feuille7")
        Me.Lbl_Feuille7.Name = "Lbl_Feuille7"
        '
        'Lbl_Feuille3
        '
        Me.Lbl_Feuille3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille3, "Lbl_Feuille3")
        Me.Lbl_Feuille3.Name = "Lbl_Feuille3"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Txt_Rech3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech2)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech1)
        Me.GroupBox1.Controls.Add(Me.Txt_Rech0)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech2)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech1)
        Me.GroupBox1.Controls.Add(Me.LblAff_Rech0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Txt_Rech3
        '
        resources.ApplyResources(Me.Txt_Rech3, "Txt_Rech3")
        Me.Txt_Rech3.Name = "Txt_Rech3"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Txt_Rech2
        '
        resources.ApplyResources(Me.Txt_Rech2, "Txt_Rech2")
        Me.Txt_Rech2.Name = "Txt_Rech2"
        '
        'Txt_Rech1
        '
        resources.ApplyResources(Me.Txt_Rech1, "Txt_Rech1")
        Me.Txt_Rech1.Name = "Txt_Rech1"
        '
        'Txt_Rech0
        '
        resources.ApplyResources(Me.Txt_Rech0, "Txt_Rech0")
        Me.Txt_Rech0.Name = "Txt_Rech0"
        '
        'LblAff_Rech2
        '
        resources.ApplyResources(Me.LblAff_Rech2, "LblAff_Rech2")
        Me.LblAff_Rech2.Name = "LblAff_Rech2"
        '
        'LblAff_Rech1
        '
        resources.ApplyResources(Me.LblAff_Rech1, "LblAff_Rech1")
        Me.LblAff_Rech1.Name = "LblAff_Rech1"
        '
        'LblAff_Rech0
        '
        resources.ApplyResources(Me.LblAff_Rech0, "LblAff_Rech0")
        Me.LblAff_Rech0.Name = "LblAff_Rech0"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.TabStop = False
        '
        'btnModifier
        '
        resources.ApplyResources(Me.btnModifier, "btnModifier")
        Me.btnModifier.Name = "btnModifier"
        Me.btnModifier.UseVisualStyleBackColor = True
        '
        'btnSupprimer
        '
        resources.ApplyResources(Me.btnSupprimer, "btnSupprimer")
        Me.btnSupprimer.Name = "btnSupprimer"
        Me.btnSupprimer.UseVisualStyleBackColor = True
        '
        'btnQuitter
        '
        resources.ApplyResources(Me.btnQuitter, "btnQuitter")
        Me.btnQuitter.BackColor = System.Drawing.Color.Transparent
        Me.btnQuitter.Name = "btnQuitter"
        Me.btnQuitter.UseVisualStyleBackColor = False
        '
        'Lbl_Feuille4
        '
        Me.Lbl_Feuille4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille4, "Lbl_Feuille4")
        Me.Lbl_Feuille4.Name = "Lbl_Feuille4"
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
        'btnAjouter
        '
        resources.ApplyResources(Me.btnAjouter, "btnAjouter")
        Me.btnAjouter.Name = "btnAjouter"
        Me.btnAjouter.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tpGeneral)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.Label14)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille6)
        Me.tpGeneral.Controls.Add(Me.Label16)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille5)
        Me.tpGeneral.Controls.Add(Me.Label12)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille11)
        Me.tpGeneral.Controls.Add(Me.Label3)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille10)
        Me.tpGeneral.Controls.Add(Me.Label11)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille12)
        Me.tpGeneral.Controls.Add(Me.Label5)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille2)
        Me.tpGeneral.Controls.Add(Me.Label4)
        Me.tpGeneral.Controls.Add(Me.Label9)
        Me.tpGeneral.Controls.Add(Me.Label10)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille9)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille8)
        Me.tpGeneral.Controls.Add(Me.Label7)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille0)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille1)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille2)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille5)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille4)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille3)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille7)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille1)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille0)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille7)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille13)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille8)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille18)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille9)
        Me.tpGeneral.Controls.Add(Me.LblAff_Feuille12)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille15)
        Me.tpGeneral.Controls.Add(Me.Label2)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille17)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille14)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille13)
        Me.tpGeneral.Controls.Add(Me.Lbl_Feuille16)
        Me.tpGeneral.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.tpGeneral, "tpGeneral")
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Lbl_Feuille6
        '
        Me.Lbl_Feuille6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille6, "Lbl_Feuille6")
        Me.Lbl_Feuille6.Name = "Lbl_Feuille6"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Lbl_Feuille5
        '
        Me.Lbl_Feuille5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille5, "Lbl_Feuille5")
        Me.Lbl_Feuille5.Name = "Lbl_Feuille5"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Lbl_Feuille11
        '
        Me.Lbl_Feuille11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille11, "Lbl_Feuille11")
        Me.Lbl_Feuille11.Name = "Lbl_Feuille11"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Lbl_Feuille10
        '
        Me.Lbl_Feuille10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille10, "Lbl_Feuille10")
        Me.Lbl_Feuille10.Name = "Lbl_Feuille10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Lbl_Feuille12
        '
        Me.Lbl_Feuille12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille12, "Lbl_Feuille12")
        Me.Lbl_Feuille12.Name = "Lbl_Feuille12"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Lbl_Feuille2
        '
        Me.Lbl_Feuille2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille2, "Lbl_Feuille2")
        Me.Lbl_Feuille2.Name = "Lbl_Feuille2"
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Lbl_Feuille9
        '
        Me.Lbl_Feuille9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille9, "Lbl_Feuille9")
        Me.Lbl_Feuille9.Name = "Lbl_Feuille9"
        '
        'Lbl_Feuille8
        '
        Me.Lbl_Feuille8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Feuille8, "Lbl_Feuille8")
        Me.Lbl_Feuille8.Name = "Lbl_Feuille8"
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Frm_Clients
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Lbl_RecCnt)
        Me.Controls.Add(Me.btnModifier)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSupprimer)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnQuitter)
        Me.Controls.Add(Me.btnAjouter)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Clients"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Lbl_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille18 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_RecCnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille15 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille9 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille8 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Rech2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rech0 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Rech2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech1 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Rech0 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnModifier As System.Windows.Forms.Button
    Friend WithEvents btnSupprimer As System.Windows.Forms.Button
    Friend WithEvents btnQuitter As System.Windows.Forms.Button
    Friend WithEvents Lbl_Feuille4 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille0 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille5 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents LblAff_Feuille1 As System.Windows.Forms.Label
    Friend WithEvents btnAjouter As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rech3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille12 As System.Windows.Forms.Label
End Class
