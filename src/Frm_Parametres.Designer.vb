<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Parametres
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Parametres))
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnEnregistrer = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpGeneral = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtLabelUserFieldVE2 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtLabelUserFieldVE1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtNomUMVol = New System.Windows.Forms.TextBox
        Me.lblAffUMVol = New System.Windows.Forms.Label
        Me.txtAbrUMVol = New System.Windows.Forms.TextBox
        Me.lblNomUMVol = New System.Windows.Forms.Label
        Me.txtNbreJourAvantRappel = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.tpInfoEntreprise = New System.Windows.Forms.TabPage
        Me.txtCIEWebsite = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtCIEEmail = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtCIEFax = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtCIEPhone = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtCIEZipCode = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtCIECountry = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtCIEState = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtCIECity = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtCIEAddress = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtCIEName = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtTaxe2 = New System.Windows.Forms.TextBox
        Me.txtTaxe1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBoxCalculTaxe = New System.Windows.Forms.GroupBox
        Me.radbtnModeCalculTaxe2 = New System.Windows.Forms.RadioButton
        Me.radbtnModeCalculTaxe1 = New System.Windows.Forms.RadioButton
        Me.txtLabelTaxe2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLabelTaxe1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtMailServer = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSender = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkSortNumerically = New System.Windows.Forms.CheckBox
        Me.TabControl1.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tpInfoEntreprise.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBoxCalculTaxe.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpGeneral)
        Me.TabControl1.Controls.Add(Me.tpInfoEntreprise)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.chkSortNumerically)
        Me.tpGeneral.Controls.Add(Me.GroupBox2)
        Me.tpGeneral.Controls.Add(Me.GroupBox5)
        Me.tpGeneral.Controls.Add(Me.txtNbreJourAvantRappel)
        Me.tpGeneral.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.tpGeneral, "tpGeneral")
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtLabelUserFieldVE2)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtLabelUserFieldVE1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtLabelUserFieldVE2
        '
        resources.ApplyResources(Me.txtLabelUserFieldVE2, "txtLabelUserFieldVE2")
        Me.txtLabelUserFieldVE2.Name = "txtLabelUserFieldVE2"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtLabelUserFieldVE1
        '
        resources.ApplyResources(Me.txtLabelUserFieldVE1, "txtLabelUserFieldVE1")
        Me.txtLabelUserFieldVE1.Name = "txtLabelUserFieldVE1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtNomUMVol)
        Me.GroupBox5.Controls.Add(Me.lblAffUMVol)
        Me.GroupBox5.Controls.Add(Me.txtAbrUMVol)
        Me.GroupBox5.Controls.Add(Me.lblNomUMVol)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'txtNomUMVol
        '
        resources.ApplyResources(Me.txtNomUMVol, "txtNomUMVol")
        Me.txtNomUMVol.Name = "txtNomUMVol"
        '
        'lblAffUMVol
        '
        resources.ApplyResources(Me.lblAffUMVol, "lblAffUMVol")
        Me.lblAffUMVol.Name = "lblAffUMVol"
        '
        'txtAbrUMVol
        '
        resources.ApplyResources(Me.txtAbrUMVol, "txtAbrUMVol")
        Me.txtAbrUMVol.Name = "txtAbrUMVol"
        '
        'lblNomUMVol
        '
        resources.ApplyResources(Me.lblNomUMVol, "lblNomUMVol")
        Me.lblNomUMVol.Name = "lblNomUMVol"
        '
        'txtNbreJourAvantRappel
        '
        resources.ApplyResources(Me.txtNbreJourAvantRappel, "txtNbreJourAvantRappel")
        Me.txtNbreJourAvantRappel.Name = "txtNbreJourAvantRappel"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'tpInfoEntreprise
        '
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIEWebsite)
        Me.tpInfoEntreprise.Controls.Add(Me.Label26)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIEEmail)
        Me.tpInfoEntreprise.Controls.Add(Me.Label27)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIEFax)
        Me.tpInfoEntreprise.Controls.Add(Me.Label28)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIEPhone)
        Me.tpInfoEntreprise.Controls.Add(Me.Label29)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIEZipCode)
        Me.tpInfoEntreprise.Controls.Add(Me.Label23)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIECountry)
        Me.tpInfoEntreprise.Controls.Add(Me.Label24)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIEState)
        Me.tpInfoEntreprise.Controls.Add(Me.Label25)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIECity)
        Me.tpInfoEntreprise.Controls.Add(Me.Label22)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIEAddress)
        Me.tpInfoEntreprise.Controls.Add(Me.Label21)
        Me.tpInfoEntreprise.Controls.Add(Me.txtCIEName)
        Me.tpInfoEntreprise.Controls.Add(Me.Label20)
        resources.ApplyResources(Me.tpInfoEntreprise, "tpInfoEntreprise")
        Me.tpInfoEntreprise.Name = "tpInfoEntreprise"
        Me.tpInfoEntreprise.UseVisualStyleBackColor = True
        '
        'txtCIEWebsite
        '
        resources.ApplyResources(Me.txtCIEWebsite, "txtCIEWebsite")
        Me.txtCIEWebsite.Name = "txtCIEWebsite"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'txtCIEEmail
        '
        resources.ApplyResources(Me.txtCIEEmail, "txtCIEEmail")
        Me.txtCIEEmail.Name = "txtCIEEmail"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'txtCIEFax
        '
        resources.ApplyResources(Me.txtCIEFax, "txtCIEFax")
        Me.txtCIEFax.Name = "txtCIEFax"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'txtCIEPhone
        '
        resources.ApplyResources(Me.txtCIEPhone, "txtCIEPhone")
        Me.txtCIEPhone.Name = "txtCIEPhone"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'txtCIEZipCode
        '
        resources.ApplyResources(Me.txtCIEZipCode, "txtCIEZipCode")
        Me.txtCIEZipCode.Name = "txtCIEZipCode"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'txtCIECountry
        '
        resources.ApplyResources(Me.txtCIECountry, "txtCIECountry")
        Me.txtCIECountry.Name = "txtCIECountry"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtCIEState
        '
        resources.ApplyResources(Me.txtCIEState, "txtCIEState")
        Me.txtCIEState.Name = "txtCIEState"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'txtCIECity
        '
        resources.ApplyResources(Me.txtCIECity, "txtCIECity")
        Me.txtCIECity.Name = "txtCIECity"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtCIEAddress
        '
        resources.ApplyResources(Me.txtCIEAddress, "txtCIEAddress")
        Me.txtCIEAddress.Name = "txtCIEAddress"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'txtCIEName
        '
        resources.ApplyResources(Me.txtCIEName, "txtCIEName")
        Me.txtCIEName.Name = "txtCIEName"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtTaxe2)
        Me.GroupBox4.Controls.Add(Me.txtTaxe1)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.GroupBoxCalculTaxe)
        Me.GroupBox4.Controls.Add(Me.txtLabelTaxe2)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtLabelTaxe1)
        Me.GroupBox4.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtTaxe2
        '
        resources.ApplyResources(Me.txtTaxe2, "txtTaxe2")
        Me.txtTaxe2.Name = "txtTaxe2"
        '
        'txtTaxe1
        '
        resources.ApplyResources(Me.txtTaxe1, "txtTaxe1")
        Me.txtTaxe1.Name = "txtTaxe1"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'GroupBoxCalculTaxe
        '
        Me.GroupBoxCalculTaxe.Controls.Add(Me.radbtnModeCalculTaxe2)
        Me.GroupBoxCalculTaxe.Controls.Add(Me.radbtnModeCalculTaxe1)
        resources.ApplyResources(Me.GroupBoxCalculTaxe, "GroupBoxCalculTaxe")
        Me.GroupBoxCalculTaxe.Name = "GroupBoxCalculTaxe"
        Me.GroupBoxCalculTaxe.TabStop = False
        '
        'radbtnModeCalculTaxe2
        '
        resources.ApplyResources(Me.radbtnModeCalculTaxe2, "radbtnModeCalculTaxe2")
        Me.radbtnModeCalculTaxe2.Name = "radbtnModeCalculTaxe2"
        Me.radbtnModeCalculTaxe2.TabStop = True
        Me.radbtnModeCalculTaxe2.UseVisualStyleBackColor = True
        '
        'radbtnModeCalculTaxe1
        '
        resources.ApplyResources(Me.radbtnModeCalculTaxe1, "radbtnModeCalculTaxe1")
        Me.radbtnModeCalculTaxe1.Name = "radbtnModeCalculTaxe1"
        Me.radbtnModeCalculTaxe1.TabStop = True
        Me.radbtnModeCalculTaxe1.UseVisualStyleBackColor = True
        '
        'txtLabelTaxe2
        '
        resources.ApplyResources(Me.txtLabelTaxe2, "txtLabelTaxe2")
        Me.txtLabelTaxe2.Name = "txtLabelTaxe2"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtLabelTaxe1
        '
        resources.ApplyResources(Me.txtLabelTaxe1, "txtLabelTaxe1")
        Me.txtLabelTaxe1.Name = "txtLabelTaxe1"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtMailServer)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtSender)
        Me.GroupBox3.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtMailServer
        '
        resources.ApplyResources(Me.txtMailServer, "txtMailServer")
        Me.txtMailServer.Name = "txtMailServer"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtSender
        '
        resources.ApplyResources(Me.txtSender, "txtSender")
        Me.txtSender.Name = "txtSender"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chkSortNumerically
        '
        resources.ApplyResources(Me.chkSortNumerically, "chkSortNumerically")
        Me.chkSortNumerically.Name = "chkSortNumerically"
        Me.chkSortNumerically.UseVisualStyleBackColor = True
        '
        'Frm_Parametres
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.GroupBox3)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Parametres"
        Me.ShowInTaskbar = False
        Me.TabControl1.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tpInfoEntreprise.ResumeLayout(False)
        Me.tpInfoEntreprise.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBoxCalculTaxe.ResumeLayout(False)
        Me.GroupBoxCalculTaxe.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMailServer As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tpInfoEntreprise As System.Windows.Forms.TabPage
    Friend WithEvents txtCIEName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCIEWebsite As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtCIEEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtCIEFax As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtCIEPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtCIEZipCode As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCIECountry As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtCIEState As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtCIECity As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtCIEAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTaxe2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxe1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCalculTaxe As System.Windows.Forms.GroupBox
    Friend WithEvents radbtnModeCalculTaxe2 As System.Windows.Forms.RadioButton
    Friend WithEvents radbtnModeCalculTaxe1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtLabelTaxe2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLabelTaxe1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLabelUserFieldVE2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtLabelUserFieldVE1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNbreJourAvantRappel As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomUMVol As System.Windows.Forms.TextBox
    Friend WithEvents lblAffUMVol As System.Windows.Forms.Label
    Friend WithEvents txtAbrUMVol As System.Windows.Forms.TextBox
    Friend WithEvents lblNomUMVol As System.Windows.Forms.Label
    Friend WithEvents chkSortNumerically As System.Windows.Forms.CheckBox
End Class
