<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_GestionColonnesListeVehicules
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_GestionColonnesListeVehicules))
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkColonneVEGroupe = New System.Windows.Forms.CheckBox
        Me.chkColonneVEDepartement = New System.Windows.Forms.CheckBox
        Me.chkColonneVEImmatriculation = New System.Windows.Forms.CheckBox
        Me.chkColonneVEModele = New System.Windows.Forms.CheckBox
        Me.chkColonneVETypeDeVehicule = New System.Windows.Forms.CheckBox
        Me.chkColonneVENumero = New System.Windows.Forms.CheckBox
        Me.chkColonneVEConducteur = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkColonneVEConducteur)
        Me.GroupBox2.Controls.Add(Me.chkColonneVEGroupe)
        Me.GroupBox2.Controls.Add(Me.chkColonneVEDepartement)
        Me.GroupBox2.Controls.Add(Me.chkColonneVEImmatriculation)
        Me.GroupBox2.Controls.Add(Me.chkColonneVEModele)
        Me.GroupBox2.Controls.Add(Me.chkColonneVETypeDeVehicule)
        Me.GroupBox2.Controls.Add(Me.chkColonneVENumero)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkColonneVEGroupe
        '
        resources.ApplyResources(Me.chkColonneVEGroupe, "chkColonneVEGroupe")
        Me.chkColonneVEGroupe.Name = "chkColonneVEGroupe"
        Me.chkColonneVEGroupe.UseVisualStyleBackColor = True
        '
        'chkColonneVEDepartement
        '
        resources.ApplyResources(Me.chkColonneVEDepartement, "chkColonneVEDepartement")
        Me.chkColonneVEDepartement.Name = "chkColonneVEDepartement"
        Me.chkColonneVEDepartement.UseVisualStyleBackColor = True
        '
        'chkColonneVEImmatriculation
        '
        resources.ApplyResources(Me.chkColonneVEImmatriculation, "chkColonneVEImmatriculation")
        Me.chkColonneVEImmatriculation.Name = "chkColonneVEImmatriculation"
        Me.chkColonneVEImmatriculation.UseVisualStyleBackColor = True
        '
        'chkColonneVEModele
        '
        resources.ApplyResources(Me.chkColonneVEModele, "chkColonneVEModele")
        Me.chkColonneVEModele.Name = "chkColonneVEModele"
        Me.chkColonneVEModele.UseVisualStyleBackColor = True
        '
        'chkColonneVETypeDeVehicule
        '
        resources.ApplyResources(Me.chkColonneVETypeDeVehicule, "chkColonneVETypeDeVehicule")
        Me.chkColonneVETypeDeVehicule.Name = "chkColonneVETypeDeVehicule"
        Me.chkColonneVETypeDeVehicule.UseVisualStyleBackColor = True
        '
        'chkColonneVENumero
        '
        resources.ApplyResources(Me.chkColonneVENumero, "chkColonneVENumero")
        Me.chkColonneVENumero.Name = "chkColonneVENumero"
        Me.chkColonneVENumero.UseVisualStyleBackColor = True
        '
        'chkColonneVEConducteur
        '
        resources.ApplyResources(Me.chkColonneVEConducteur, "chkColonneVEConducteur")
        Me.chkColonneVEConducteur.Name = "chkColonneVEConducteur"
        Me.chkColonneVEConducteur.UseVisualStyleBackColor = True
        '
        'Frm_GestionColonnesListeVehicules
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_GestionColonnesListeVehicules"
        Me.ShowInTaskbar = False
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkColonneVEGroupe As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonneVEDepartement As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonneVEImmatriculation As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonneVEModele As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonneVETypeDeVehicule As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonneVENumero As System.Windows.Forms.CheckBox
    Friend WithEvents chkColonneVEConducteur As System.Windows.Forms.CheckBox
End Class
