<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ImportExcel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ImportExcel))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DBaseFields = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExcelSheetFields = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonPI = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPE = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnSelImage2 = New System.Windows.Forms.Button()
        Me.Txt_Feuille2 = New System.Windows.Forms.TextBox()
        Me.LblAff_Feuille2 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ComboBoxTables = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DBaseFields, Me.ExcelSheetFields})
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        '
        'DBaseFields
        '
        resources.ApplyResources(Me.DBaseFields, "DBaseFields")
        Me.DBaseFields.Name = "DBaseFields"
        Me.DBaseFields.ReadOnly = True
        '
        'ExcelSheetFields
        '
        resources.ApplyResources(Me.ExcelSheetFields, "ExcelSheetFields")
        Me.ExcelSheetFields.Name = "ExcelSheetFields"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonPI)
        Me.GroupBox1.Controls.Add(Me.RadioButtonPE)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RadioButtonPI
        '
        resources.ApplyResources(Me.RadioButtonPI, "RadioButtonPI")
        Me.RadioButtonPI.Name = "RadioButtonPI"
        Me.RadioButtonPI.UseVisualStyleBackColor = True
        '
        'RadioButtonPE
        '
        resources.ApplyResources(Me.RadioButtonPE, "RadioButtonPE")
        Me.RadioButtonPE.Checked = True
        Me.RadioButtonPE.Name = "RadioButtonPE"
        Me.RadioButtonPE.TabStop = True
        Me.RadioButtonPE.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnSelImage2
        '
        resources.ApplyResources(Me.btnSelImage2, "btnSelImage2")
        Me.btnSelImage2.Name = "btnSelImage2"
        Me.btnSelImage2.UseVisualStyleBackColor = True
        '
        'Txt_Feuille2
        '
        Me.Txt_Feuille2.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Txt_Feuille2, "Txt_Feuille2")
        Me.Txt_Feuille2.Name = "Txt_Feuille2"
        '
        'LblAff_Feuille2
        '
        resources.ApplyResources(Me.LblAff_Feuille2, "LblAff_Feuille2")
        Me.LblAff_Feuille2.Name = "LblAff_Feuille2"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'ComboBoxTables
        '
        Me.ComboBoxTables.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxTables, "ComboBoxTables")
        Me.ComboBoxTables.Name = "ComboBoxTables"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Tomato
        Me.Label2.Name = "Label2"
        '
        'Frm_ImportExcel
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxTables)
        Me.Controls.Add(Me.btnSelImage2)
        Me.Controls.Add(Me.Txt_Feuille2)
        Me.Controls.Add(Me.LblAff_Feuille2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ImportExcel"
        Me.ShowInTaskbar = False
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonPI As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPE As System.Windows.Forms.RadioButton
    Friend WithEvents DBaseFields As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExcelSheetFields As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnSelImage2 As System.Windows.Forms.Button
    Friend WithEvents Txt_Feuille2 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille2 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ComboBoxTables As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
