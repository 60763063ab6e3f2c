<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Personnaliser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Personnaliser))
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPneus = New System.Windows.Forms.CheckBox()
        Me.chkAlertes = New System.Windows.Forms.CheckBox()
        Me.chkPiecesGarantie = New System.Windows.Forms.CheckBox()
        Me.chkPannes = New System.Windows.Forms.CheckBox()
        Me.chkAccidents = New System.Windows.Forms.CheckBox()
        Me.chkAssurancesEtDivers = New System.Windows.Forms.CheckBox()
        Me.chkDocuments = New System.Windows.Forms.CheckBox()
        Me.chkPieces = New System.Windows.Forms.CheckBox()
        Me.chkConducteurs = New System.Windows.Forms.CheckBox()
        Me.chkRelevesOdometre = New System.Windows.Forms.CheckBox()
        Me.chkRevenus = New System.Windows.Forms.CheckBox()
        Me.chkAutresFrais = New System.Windows.Forms.CheckBox()
        Me.chkFraisLocation = New System.Windows.Forms.CheckBox()
        Me.chkPleinsEssence = New System.Windows.Forms.CheckBox()
        Me.chkEntretiensEffectues = New System.Windows.Forms.CheckBox()
        Me.chkProgrammeEntretien = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonQuestion = New System.Windows.Forms.RadioButton()
        Me.RadioButtonNon = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOui = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAnnuler
        '
        resources.ApplyResources(Me.btnAnnuler, "btnAnnuler")
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.UseVisualStyleBackColor = true
        '
        'btnEnregistrer
        '
        resources.ApplyResources(Me.btnEnregistrer, "btnEnregistrer")
        Me.btnEnregistrer.Name = "btnEnregistrer"
        Me.btnEnregistrer.UseVisualStyleBackColor = true
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPneus)
        Me.GroupBox1.Controls.Add(Me.chkAlertes)
        Me.GroupBox1.Controls.Add(Me.chkPiecesGarantie)
        Me.GroupBox1.Controls.Add(Me.chkPannes)
        Me.GroupBox1.Controls.Add(Me.chkAccidents)
        Me.GroupBox1.Controls.Add(Me.chkAssurancesEtDivers)
        Me.GroupBox1.Controls.Add(Me.chkDocuments)
        Me.GroupBox1.Controls.Add(Me.chkPieces)
        Me.GroupBox1.Controls.Add(Me.chkConducteurs)
        Me.GroupBox1.Controls.Add(Me.chkRelevesOdometre)
        Me.GroupBox1.Controls.Add(Me.chkRevenus)
        Me.GroupBox1.Controls.Add(Me.chkAutresFrais)
        Me.GroupBox1.Controls.Add(Me.chkFraisLocation)
        Me.GroupBox1.Controls.Add(Me.chkPleinsEssence)
        Me.GroupBox1.Controls.Add(Me.chkEntretiensEffectues)
        Me.GroupBox1.Controls.Add(Me.chkProgrammeEntretien)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = false
        '
        'chkPneus
        '
        resources.ApplyResources(Me.chkPneus, "chkPneus")
        Me.chkPneus.Name = "chkPneus"
        Me.chkPneus.UseVisualStyleBackColor = true
        '
        'chkAlertes
        '
        resources.ApplyResources(Me.chkAlertes, "chkAlertes")
        Me.chkAlertes.Name = "chkAlertes"
        Me.chkAlertes.UseVisualStyleBackColor = true
        '
        'chkPiecesGarantie
        '
        resources.ApplyResources(Me.chkPiecesGarantie, "chkPiecesGarantie")
        Me.chkPiecesGarantie.Name = "chkPiecesGarantie"
        Me.chkPiecesGarantie.UseVisualStyleBackColor = true
        '
        'chkPannes
        '
        resources.ApplyResources(Me.chkPannes, "chkPannes")
        Me.chkPannes.Name = "chkPannes"
        Me.chkPannes.UseVisualStyleBackColor = true
        '
        'chkAccidents
        '
        resources.ApplyResources(Me.chkAccidents, "chkAccidents")
        Me.chkAccidents.Name = "chkAccidents"
        Me.chkAccidents.UseVisualStyleBackColor = true
        '
        'chkAssurancesEtDivers
        '
        resources.ApplyResources(Me.chkAssurancesEtDivers, "chkAssurancesEtDivers")
        Me.chkAssurancesEtDivers.Name = "chkAssurancesEtDivers"
        Me.chkAssurancesEtDivers.UseVisualStyleBackColor = true
        '
        'chkDocuments
        '
        resources.ApplyResources(Me.chkDocuments, "chkDocuments")
        Me.chkDocuments.Name = "chkDocuments"
        Me.chkDocuments.UseVisualStyleBackColor = true
        '
        'chkPieces
        '
        resources.ApplyResources(Me.chkPieces, "chkPieces")
        Me.chkPieces.Name = "chkPieces"
        Me.chkPieces.UseVisualStyleBackColor = true
        '
        'chkConducteurs
        '
        resources.ApplyResources(Me.chkConducteurs, "chkConducteurs")
        Me.chkConducteurs.Name = "chkConducteurs"
        Me.chkConducteurs.UseVisualStyleBackColor = true
        '
        'chkRelevesOdometre
        '
        resources.ApplyResources(Me.chkRelevesOdometre, "chkRelevesOdometre")
        Me.chkRelevesOdometre.Name = "chkRelevesOdometre"
        Me.chkRelevesOdometre.UseVisualStyleBackColor = true
        '
        'chkRevenus
        '
        resources.ApplyResources(Me.chkRevenus, "chkRevenus")
        Me.chkRevenus.Name = "chkRevenus"
        Me.chkRevenus.UseVisualStyleBackColor = true
        '
        'chkAutresFrais
        '
        resources.ApplyResources(Me.chkAutresFrais, "chkAutresFrais")
        Me.chkAutresFrais.Name = "chkAutresFrais"
        Me.chkAutresFrais.UseVisualStyleBackColor = true
        '
        'chkFraisLocation
        '
        resources.ApplyResources(Me.chkFraisLocation, "chkFraisLocation")
        Me.chkFraisLocation.Name = "chkFraisLocation"
        Me.chkFraisLocation.UseVisualStyleBackColor = true
        '
        'chkPleinsEssence
        '
        resources.ApplyResources(Me.chkPleinsEssence, "chkPleinsEssence")
        Me.chkPleinsEssence.Name = "chkPleinsEssence"
        Me.chkPleinsEssence.UseVisualStyleBackColor = true
        '
        'chkEntretiensEffectues
        '
        resources.ApplyResources(Me.chkEntretiensEffectues, "chkEntretiensEffectues")
        Me.chkEntretiensEffectues.Name = "chkEntretiensEffectues"
        Me.chkEntretiensEffectues.UseVisualStyleBackColor = true
        '
        'chkProgrammeEntretien
        '
        resources.ApplyResources(Me.chkProgrammeEntretien, "chkProgrammeEntretien")
        Me.chkProgrammeEntretien.Name = "chkProgrammeEntretien"
        Me.chkProgrammeEntretien.UseVisualStyleBackColor = true
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = false
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButtonQuestion)
        Me.GroupBox2.Controls.Add(Me.RadioButtonNon)
        Me.GroupBox2.Controls.Add(Me.RadioButtonOui)
        Me.GroupBox2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = false
        '
        'RadioButtonQuestion
        '
        resources.ApplyResources(Me.RadioButtonQuestion, "RadioButtonQuestion")
        Me.RadioButtonQuestion.Checked = true
        Me.RadioButtonQuestion.Name = "RadioButtonQuestion"
        Me.RadioButtonQuestion.TabStop = true
        Me.RadioButtonQuestion.UseVisualStyleBackColor = true
        '
        'RadioButtonNon
        '
        resources.ApplyResources(Me.RadioButtonNon, "RadioButtonNon")
        Me.RadioButtonNon.Name = "RadioButtonNon"
        Me.RadioButtonNon.UseVisualStyleBackColor = true
        '
        'RadioButtonOui
        '
        resources.ApplyResources(Me.RadioButtonOui, "RadioButtonOui")
        Me.RadioButtonOui.Name = "RadioButtonOui"
        Me.RadioButtonOui.UseVisualStyleBackColor = true
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Frm_Personnaliser
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Frm_Personnaliser"
        Me.ShowInTaskbar = false
        Me.TabPage1.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents chkProgrammeEntretien As System.Windows.Forms.CheckBox
    Friend WithEvents chkDocuments As System.Windows.Forms.CheckBox
    Friend WithEvents chkPieces As System.Windows.Forms.CheckBox
    Friend WithEvents chkConducteurs As System.Windows.Forms.CheckBox
    Friend WithEvents chkRelevesOdometre As System.Windows.Forms.CheckBox
    Friend WithEvents chkRevenus As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutresFrais As System.Windows.Forms.CheckBox
    Friend WithEvents chkFraisLocation As System.Windows.Forms.CheckBox
    Friend WithEvents chkPleinsEssence As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntretiensEffectues As System.Windows.Forms.CheckBox
    Friend WithEvents chkAssurancesEtDivers As System.Windows.Forms.CheckBox
    Friend WithEvents chkAccidents As System.Windows.Forms.CheckBox
    Friend WithEvents chkPiecesGarantie As System.Windows.Forms.CheckBox
    Friend WithEvents chkPannes As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlertes As System.Windows.Forms.CheckBox
    Friend WithEvents chkPneus As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonQuestion As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNon As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOui As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
