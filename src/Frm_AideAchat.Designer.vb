<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AideAchat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_AideAchat))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCommanderHome = New System.Windows.Forms.Button
        Me.btnCommanderPro = New System.Windows.Forms.Button
        Me.btnPageCommande = New System.Windows.Forms.Button
        Me.btnContact = New System.Windows.Forms.Button
        Me.btnFermer = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnCommanderHome
        '
        resources.ApplyResources(Me.btnCommanderHome, "btnCommanderHome")
        Me.btnCommanderHome.Name = "btnCommanderHome"
        Me.btnCommanderHome.UseVisualStyleBackColor = True
        '
        'btnCommanderPro
        '
        resources.ApplyResources(Me.btnCommanderPro, "btnCommanderPro")
        Me.btnCommanderPro.Name = "btnCommanderPro"
        Me.btnCommanderPro.UseVisualStyleBackColor = True
        '
        'btnPageCommande
        '
        resources.ApplyResources(Me.btnPageCommande, "btnPageCommande")
        Me.btnPageCommande.Name = "btnPageCommande"
        Me.btnPageCommande.UseVisualStyleBackColor = True
        '
        'btnContact
        '
        resources.ApplyResources(Me.btnContact, "btnContact")
        Me.btnContact.Name = "btnContact"
        Me.btnContact.UseVisualStyleBackColor = True
        '
        'btnFermer
        '
        resources.ApplyResources(Me.btnFermer, "btnFermer")
        Me.btnFermer.Name = "btnFermer"
        Me.btnFermer.UseVisualStyleBackColor = True
        '
        'Frm_AideAchat
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnFermer
        Me.Controls.Add(Me.btnFermer)
        Me.Controls.Add(Me.btnContact)
        Me.Controls.Add(Me.btnPageCommande)
        Me.Controls.Add(Me.btnCommanderPro)
        Me.Controls.Add(Me.btnCommanderHome)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_AideAchat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCommanderHome As System.Windows.Forms.Button
    Friend WithEvents btnCommanderPro As System.Windows.Forms.Button
    Friend WithEvents btnPageCommande As System.Windows.Forms.Button
    Friend WithEvents btnContact As System.Windows.Forms.Button
    Friend WithEvents btnFermer As System.Windows.Forms.Button
End Class
