Imports System.ComponentModel
Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_GestionColonnesFichiersVehicules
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_GestionColonnesFichiersVehicules))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkColonne3 = New System.Windows.Forms.CheckBox
        Me.chkColonne2 = New System.Windows.Forms.CheckBox
        Me.chkColonne1 = New System.Windows.Forms.CheckBox
        Me.chkColonne0 = New System.Windows.Forms.CheckBox
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkColonne3)
        Me.GroupBox2.Controls.Add(Me.chkColonne2)
        Me.GroupBox2.Controls.Add(Me.chkColonne1)
        Me.GroupBox2.Controls.Add(Me.chkColonne0)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkColonne3
        '
        resources.ApplyResources(Me.chkColonne3, "chkColonne3")
        Me.chkColonne3.Name = "chkColonne3"
        Me.chkColonne3.UseVisualStyleBackColor = True
        '
        'chkColonne2
        '
        resources.ApplyResources(Me.chkColonne2, "chkColonne2")
        Me.chkColonne2.Name = "chkColonne2"
        Me.chkColonne2.UseVisualStyleBackColor = True
        '
        'chkColonne1
        '
        resources.ApplyResources(Me.chkColonne1, "chkColonne1")
        Me.chkColonne1.Name = "chkColonne1"
        Me.chkColonne1.UseVisualStyleBackColor = True
        '
        'chkColonne0
        '
        resources.ApplyResources(Me.chkColonne0, "chkColonne0")
        Me.chkColonne0.Name = "chkColonne0"
        Me.chkColonne0.UseVisualStyleBackColor = True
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
        'Frm_GestionColonnesFichiersVehicules
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_GestionColonnesFichiersVehicules"
        Me.ShowInTaskbar = False
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkColonne3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonne2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonne1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonne0 As System.Windows.Forms.CheckBox
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
End Class
