<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrFicheDetailPersonnel
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNom = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrenom = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNumero = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblFonction = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDepartement = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblEmbaucheLe = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAdresse = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblVille = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblProvEtat = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCodePostal = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPays = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescrTel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescrTel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCourriel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNoPermis = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDateExpirePermis = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNoExamSante = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDateExpireExamSante = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTauxHoraireCoutant = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblUrgences = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPictureBox1 = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.lblNom, Me.XrLabel2, Me.lblPrenom, Me.XrLabel3, Me.lblNumero, Me.XrLabel4, Me.lblFonction, Me.XrLabel5, Me.lblDepartement, Me.XrLabel6, Me.lblEmbaucheLe, Me.XrLabel7, Me.lblAdresse, Me.XrLabel8, Me.lblVille, Me.XrLabel9, Me.lblProvEtat, Me.XrLabel10, Me.lblCodePostal, Me.XrLabel11, Me.lblPays, Me.lblDescrTel1, Me.lblTel1, Me.lblDescrTel2, Me.lblTel2, Me.XrLabel12, Me.lblCourriel, Me.XrLabel13, Me.lblNoPermis, Me.XrLabel14, Me.lblDateExpirePermis, Me.XrLabel15, Me.lblNoExamSante, Me.XrLabel16, Me.lblDateExpireExamSante, Me.XrLabel17, Me.lblTauxHoraireCoutant, Me.XrLabel18, Me.lblUrgences, Me.XrPictureBox1, Me.XrLine1})
        Me.Detail.HeightF = 260.0!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'XrLabel1
        '
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "Nom :"
        '
        'lblNom
        '
        Me.lblNom.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 0.0!)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNom.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel2
        '
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 0.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = "Prénom :"
        '
        'lblPrenom
        '
        Me.lblPrenom.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 0.0!)
        Me.lblPrenom.Name = "lblPrenom"
        Me.lblPrenom.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrenom.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 20.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "Numéro :"
        '
        'lblNumero
        '
        Me.lblNumero.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 20.0!)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNumero.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 20.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = "Fonction :"
        '
        'lblFonction
        '
        Me.lblFonction.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 20.0!)
        Me.lblFonction.Name = "lblFonction"
        Me.lblFonction.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblFonction.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 40.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.Text = "Département :"
        '
        'lblDepartement
        '
        Me.lblDepartement.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 40.0!)
        Me.lblDepartement.Name = "lblDepartement"
        Me.lblDepartement.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDepartement.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel6
        '
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 40.0!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = "Embauché le :"
        '
        'lblEmbaucheLe
        '
        Me.lblEmbaucheLe.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 40.0!)
        Me.lblEmbaucheLe.Name = "lblEmbaucheLe"
        Me.lblEmbaucheLe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblEmbaucheLe.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 60.0!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.Text = "Adresse :"
        '
        'lblAdresse
        '
        Me.lblAdresse.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 60.0!)
        Me.lblAdresse.Name = "lblAdresse"
        Me.lblAdresse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAdresse.SizeF = New System.Drawing.SizeF(620.0!, 20.0!)
        '
        'XrLabel8
        '
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 80.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.Text = "Ville :"
        '
        'lblVille
        '
        Me.lblVille.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 80.0!)
        Me.lblVille.Name = "lblVille"
        Me.lblVille.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblVille.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 80.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.Text = "Prov./État :"
        '
        'lblProvEtat
        '
        Me.lblProvEtat.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 80.0!)
        Me.lblProvEtat.Name = "lblProvEtat"
        Me.lblProvEtat.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblProvEtat.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel10
        '
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 100.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.Text = "Code postal :"
        '
        'lblCodePostal
        '
        Me.lblCodePostal.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 100.0!)
        Me.lblCodePostal.Name = "lblCodePostal"
        Me.lblCodePostal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCodePostal.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel11
        '
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 100.0!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "Pays :"
        '
        'lblPays
        '
        Me.lblPays.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 100.0!)
        Me.lblPays.Name = "lblPays"
        Me.lblPays.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPays.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'lblDescrTel1
        '
        Me.lblDescrTel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 120.0!)
        Me.lblDescrTel1.Name = "lblDescrTel1"
        Me.lblDescrTel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescrTel1.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.lblDescrTel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDescrTel1.StylePriority.UseFont = False
        '
        'lblTel1
        '
        Me.lblTel1.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 120.0!)
        Me.lblTel1.Name = "lblTel1"
        Me.lblTel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTel1.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'lblDescrTel2
        '
        Me.lblDescrTel2.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 120.0!)
        Me.lblDescrTel2.Name = "lblDescrTel2"
        Me.lblDescrTel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescrTel2.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.lblDescrTel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDescrTel2.StylePriority.UseFont = False
        '
        'lblTel2
        '
        Me.lblTel2.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 120.0!)
        Me.lblTel2.Name = "lblTel2"
        Me.lblTel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTel2.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel12
        '
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 140.0!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.Text = "Courriel :"
        '
        'lblCourriel
        '
        Me.lblCourriel.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 140.0!)
        Me.lblCourriel.Name = "lblCourriel"
        Me.lblCourriel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCourriel.SizeF = New System.Drawing.SizeF(620.0!, 20.0!)
        '
        'XrLabel13
        '
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 160.0!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.Text = "No de permis :"
        '
        'lblNoPermis
        '
        Me.lblNoPermis.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 160.0!)
        Me.lblNoPermis.Name = "lblNoPermis"
        Me.lblNoPermis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNoPermis.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel14
        '
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 160.0!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.Text = "Expire le :"
        '
        'lblDateExpirePermis
        '
        Me.lblDateExpirePermis.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 160.0!)
        Me.lblDateExpirePermis.Name = "lblDateExpirePermis"
        Me.lblDateExpirePermis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDateExpirePermis.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel15
        '
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 180.0!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.Text = "Examen de santé :"
        '
        'lblNoExamSante
        '
        Me.lblNoExamSante.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 180.0!)
        Me.lblNoExamSante.Name = "lblNoExamSante"
        Me.lblNoExamSante.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNoExamSante.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel16
        '
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 180.0!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.Text = "Expire le :"
        '
        'lblDateExpireExamSante
        '
        Me.lblDateExpireExamSante.LocationFloat = New DevExpress.Utils.PointFloat(560.0!, 180.0!)
        Me.lblDateExpireExamSante.Name = "lblDateExpireExamSante"
        Me.lblDateExpireExamSante.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDateExpireExamSante.SizeF = New System.Drawing.SizeF(240.0!, 20.0!)
        '
        'XrLabel17
        '
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 200.0!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.Text = "Taux horaire coûtant :"
        '
        'lblTauxHoraireCoutant
        '
        Me.lblTauxHoraireCoutant.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 200.0!)
        Me.lblTauxHoraireCoutant.Name = "lblTauxHoraireCoutant"
        Me.lblTauxHoraireCoutant.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTauxHoraireCoutant.SizeF = New System.Drawing.SizeF(620.0!, 20.0!)
        '
        'XrLabel18
        '
        Me.XrLabel18.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 220.0!)
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel18.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.Text = "En cas d'urgence :"
        '
        'lblUrgences
        '
        Me.lblUrgences.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 220.0!)
        Me.lblUrgences.Name = "lblUrgences"
        Me.lblUrgences.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblUrgences.SizeF = New System.Drawing.SizeF(620.0!, 20.0!)
        '
        'XrPictureBox1
        '
        Me.XrPictureBox1.LocationFloat = New DevExpress.Utils.PointFloat(820.0!, 0.0!)
        Me.XrPictureBox1.Name = "XrPictureBox1"
        Me.XrPictureBox1.SizeF = New System.Drawing.SizeF(160.0!, 160.0!)
        Me.XrPictureBox1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 245.0!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(980.0!, 10.0!)
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 60.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 60.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo3, Me.XrLine3, Me.XrPageInfo1, Me.lblHeader, Me.lblTitre})
        Me.ReportHeader.HeightF = 75.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.Format = "{0:d}"
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(780.0!, 0.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(200.0!, 20.0!)
        Me.XrPageInfo3.StylePriority.UseTextAlignment = False
        Me.XrPageInfo3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLine3
        '
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 60.0!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(980.0!, 10.0!)
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Format = "{0:t}"
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(780.0!, 20.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(200.0!, 20.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblHeader
        '
        Me.lblHeader.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblHeader.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHeader.SizeF = New System.Drawing.SizeF(700.0!, 25.0!)
        Me.lblHeader.StylePriority.UseBorders = False
        Me.lblHeader.StylePriority.UseFont = False
        '
        'lblTitre
        '
        Me.lblTitre.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitre.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 30.0!)
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.SizeF = New System.Drawing.SizeF(700.0!, 25.0!)
        Me.lblTitre.StylePriority.UseFont = False
        Me.lblTitre.Text = "Fiche détaillée du personnel"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine4, Me.lblGroupe, Me.lblAffNomGroupe})
        Me.GroupHeader1.HeightF = 35.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrLine4
        '
        Me.XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 25.0!)
        Me.XrLine4.Name = "XrLine4"
        Me.XrLine4.SizeF = New System.Drawing.SizeF(980.0!, 10.0!)
        '
        'lblGroupe
        '
        Me.lblGroupe.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblGroupe.LocationFloat = New DevExpress.Utils.PointFloat(160.0!, 0.0!)
        Me.lblGroupe.Name = "lblGroupe"
        Me.lblGroupe.SizeF = New System.Drawing.SizeF(620.0!, 20.0!)
        Me.lblGroupe.StylePriority.UseFont = False
        '
        'lblAffNomGroupe
        '
        Me.lblAffNomGroupe.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblAffNomGroupe.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblAffNomGroupe.Name = "lblAffNomGroupe"
        Me.lblAffNomGroupe.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.lblAffNomGroupe.StylePriority.UseFont = False
        Me.lblAffNomGroupe.Text = "Groupe :"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine5, Me.XrPageInfo2, Me.lblFooter})
        Me.PageFooter.HeightF = 35.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLine5
        '
        Me.XrLine5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine5.Name = "XrLine5"
        Me.XrLine5.SizeF = New System.Drawing.SizeF(980.0!, 10.0!)
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Format = "Page {0} de {1}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(780.0!, 10.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(200.0!, 20.0!)
        '
        'lblFooter
        '
        Me.lblFooter.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblFooter.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.0!)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblFooter.SizeF = New System.Drawing.SizeF(700.0!, 20.0!)
        Me.lblFooter.StylePriority.UseBorders = False
        '
        'xrFicheDetailPersonnel
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.GroupHeader1, Me.PageFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.PrintOnEmptyDataSource = False
        Me.Version = "11.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffNomGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNom As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrenom As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNumero As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblFonction As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDepartement As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblEmbaucheLe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAdresse As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblVille As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblProvEtat As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCodePostal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPays As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescrTel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescrTel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCourriel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNoPermis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateExpirePermis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNoExamSante As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateExpireExamSante As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTauxHoraireCoutant As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblUrgences As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPictureBox1 As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblFooter As DevExpress.XtraReports.UI.XRLabel
End Class
