<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrFicheDetailVehicule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrFicheDetailVehicule))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.lblCust3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffCust3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCust4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffCust4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffCust1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCust1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffCust2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCust2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNumeroDeSerie = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblConducteur = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCondAffNOM = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCondAffREF = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCondNumero = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCondPermis = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCondAffPermis = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCondAffExpireLe = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPermisExpireLe = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCond = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDateASS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblReferenceASS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCieAssurance = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDateRenouvellementASS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAssureur = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffUD2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblUD2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDateRenouvellementPlaque = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPlaque = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffUD1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblUD1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPictureBox1 = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.lblMarque = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblModele = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCouleur = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNumero = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAnnee = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTypeVE = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDepartement = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblGroupeVE = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNote = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTypeCA = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTypeODO = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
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
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCust3, Me.lblAffCust3, Me.lblCust4, Me.lblAffCust4, Me.lblAffCust1, Me.lblCust1, Me.lblAffCust2, Me.lblCust2, Me.XrLabel14, Me.lblNumeroDeSerie, Me.lblConducteur, Me.lblCondAffNOM, Me.lblCondAffREF, Me.lblCondNumero, Me.lblCondPermis, Me.lblCondAffPermis, Me.lblCondAffExpireLe, Me.lblPermisExpireLe, Me.lblCond, Me.lblDateASS, Me.XrLabel27, Me.lblReferenceASS, Me.XrLabel25, Me.XrLabel23, Me.lblCieAssurance, Me.lblDateRenouvellementASS, Me.XrLabel21, Me.XrLabel18, Me.XrLabel10, Me.lblAssureur, Me.XrLabel20, Me.lblAffUD2, Me.lblUD2, Me.XrLabel2, Me.lblDateRenouvellementPlaque, Me.XrLabel17, Me.XrLabel15, Me.XrLabel13, Me.lblPlaque, Me.XrLabel16, Me.lblAffUD1, Me.lblUD1, Me.XrPictureBox1, Me.lblMarque, Me.XrLabel5, Me.XrLabel7, Me.XrLabel9, Me.lblModele, Me.lblCouleur, Me.lblNumero, Me.XrLine1, Me.XrLabel1, Me.XrLabel3, Me.lblAnnee, Me.lblTypeVE, Me.lblDepartement, Me.lblGroupeVE, Me.lblNote, Me.XrLabel11, Me.lblTypeCA, Me.XrLabel4, Me.XrLabel6, Me.lblTypeODO, Me.XrLabel8})
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.KeepTogether = True
        Me.Detail.KeepTogetherWithDetailReports = True
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'lblCust3
        '
        resources.ApplyResources(Me.lblCust3, "lblCust3")
        Me.lblCust3.Name = "lblCust3"
        Me.lblCust3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblAffCust3
        '
        resources.ApplyResources(Me.lblAffCust3, "lblAffCust3")
        Me.lblAffCust3.Name = "lblAffCust3"
        Me.lblAffCust3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffCust3.StylePriority.UseFont = False
        '
        'lblCust4
        '
        resources.ApplyResources(Me.lblCust4, "lblCust4")
        Me.lblCust4.Name = "lblCust4"
        Me.lblCust4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblAffCust4
        '
        resources.ApplyResources(Me.lblAffCust4, "lblAffCust4")
        Me.lblAffCust4.Name = "lblAffCust4"
        Me.lblAffCust4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffCust4.StylePriority.UseFont = False
        '
        'lblAffCust1
        '
        resources.ApplyResources(Me.lblAffCust1, "lblAffCust1")
        Me.lblAffCust1.Name = "lblAffCust1"
        Me.lblAffCust1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffCust1.StylePriority.UseFont = False
        '
        'lblCust1
        '
        resources.ApplyResources(Me.lblCust1, "lblCust1")
        Me.lblCust1.Name = "lblCust1"
        Me.lblCust1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblAffCust2
        '
        resources.ApplyResources(Me.lblAffCust2, "lblAffCust2")
        Me.lblAffCust2.Name = "lblAffCust2"
        Me.lblAffCust2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffCust2.StylePriority.UseFont = False
        '
        'lblCust2
        '
        resources.ApplyResources(Me.lblCust2, "lblCust2")
        Me.lblCust2.Name = "lblCust2"
        Me.lblCust2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel14
        '
        resources.ApplyResources(Me.XrLabel14, "XrLabel14")
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.StylePriority.UseFont = False
        '
        'lblNumeroDeSerie
        '
        resources.ApplyResources(Me.lblNumeroDeSerie, "lblNumeroDeSerie")
        Me.lblNumeroDeSerie.Name = "lblNumeroDeSerie"
        Me.lblNumeroDeSerie.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblConducteur
        '
        resources.ApplyResources(Me.lblConducteur, "lblConducteur")
        Me.lblConducteur.Name = "lblConducteur"
        Me.lblConducteur.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblCondAffNOM
        '
        resources.ApplyResources(Me.lblCondAffNOM, "lblCondAffNOM")
        Me.lblCondAffNOM.Name = "lblCondAffNOM"
        Me.lblCondAffNOM.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCondAffNOM.StylePriority.UseFont = False
        '
        'lblCondAffREF
        '
        resources.ApplyResources(Me.lblCondAffREF, "lblCondAffREF")
        Me.lblCondAffREF.Name = "lblCondAffREF"
        Me.lblCondAffREF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCondAffREF.StylePriority.UseFont = False
        '
        'lblCondNumero
        '
        resources.ApplyResources(Me.lblCondNumero, "lblCondNumero")
        Me.lblCondNumero.Name = "lblCondNumero"
        Me.lblCondNumero.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblCondPermis
        '
        resources.ApplyResources(Me.lblCondPermis, "lblCondPermis")
        Me.lblCondPermis.Name = "lblCondPermis"
        Me.lblCondPermis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblCondAffPermis
        '
        resources.ApplyResources(Me.lblCondAffPermis, "lblCondAffPermis")
        Me.lblCondAffPermis.Name = "lblCondAffPermis"
        Me.lblCondAffPermis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCondAffPermis.StylePriority.UseFont = False
        '
        'lblCondAffExpireLe
        '
        resources.ApplyResources(Me.lblCondAffExpireLe, "lblCondAffExpireLe")
        Me.lblCondAffExpireLe.Name = "lblCondAffExpireLe"
        Me.lblCondAffExpireLe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCondAffExpireLe.StylePriority.UseFont = False
        '
        'lblPermisExpireLe
        '
        resources.ApplyResources(Me.lblPermisExpireLe, "lblPermisExpireLe")
        Me.lblPermisExpireLe.Name = "lblPermisExpireLe"
        Me.lblPermisExpireLe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblCond
        '
        resources.ApplyResources(Me.lblCond, "lblCond")
        Me.lblCond.Name = "lblCond"
        Me.lblCond.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCond.StylePriority.UseFont = False
        '
        'lblDateASS
        '
        resources.ApplyResources(Me.lblDateASS, "lblDateASS")
        Me.lblDateASS.Name = "lblDateASS"
        Me.lblDateASS.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel27
        '
        resources.ApplyResources(Me.XrLabel27, "XrLabel27")
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel27.StylePriority.UseFont = False
        '
        'lblReferenceASS
        '
        resources.ApplyResources(Me.lblReferenceASS, "lblReferenceASS")
        Me.lblReferenceASS.Name = "lblReferenceASS"
        Me.lblReferenceASS.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel25
        '
        resources.ApplyResources(Me.XrLabel25, "XrLabel25")
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.StylePriority.UseFont = False
        '
        'XrLabel23
        '
        resources.ApplyResources(Me.XrLabel23, "XrLabel23")
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel23.StylePriority.UseFont = False
        '
        'lblCieAssurance
        '
        resources.ApplyResources(Me.lblCieAssurance, "lblCieAssurance")
        Me.lblCieAssurance.Name = "lblCieAssurance"
        Me.lblCieAssurance.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblDateRenouvellementASS
        '
        resources.ApplyResources(Me.lblDateRenouvellementASS, "lblDateRenouvellementASS")
        Me.lblDateRenouvellementASS.Name = "lblDateRenouvellementASS"
        Me.lblDateRenouvellementASS.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel21
        '
        resources.ApplyResources(Me.XrLabel21, "XrLabel21")
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.StylePriority.UseFont = False
        '
        'XrLabel18
        '
        resources.ApplyResources(Me.XrLabel18, "XrLabel18")
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel18.StylePriority.UseFont = False
        '
        'XrLabel10
        '
        resources.ApplyResources(Me.XrLabel10, "XrLabel10")
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.StylePriority.UseFont = False
        '
        'lblAssureur
        '
        resources.ApplyResources(Me.lblAssureur, "lblAssureur")
        Me.lblAssureur.Name = "lblAssureur"
        Me.lblAssureur.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel20
        '
        resources.ApplyResources(Me.XrLabel20, "XrLabel20")
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel20.StylePriority.UseFont = False
        '
        'lblAffUD2
        '
        resources.ApplyResources(Me.lblAffUD2, "lblAffUD2")
        Me.lblAffUD2.Multiline = True
        Me.lblAffUD2.Name = "lblAffUD2"
        Me.lblAffUD2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffUD2.StylePriority.UseFont = False
        '
        'lblUD2
        '
        resources.ApplyResources(Me.lblUD2, "lblUD2")
        Me.lblUD2.Name = "lblUD2"
        Me.lblUD2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel2
        '
        resources.ApplyResources(Me.XrLabel2, "XrLabel2")
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        '
        'lblDateRenouvellementPlaque
        '
        resources.ApplyResources(Me.lblDateRenouvellementPlaque, "lblDateRenouvellementPlaque")
        Me.lblDateRenouvellementPlaque.Name = "lblDateRenouvellementPlaque"
        Me.lblDateRenouvellementPlaque.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel17
        '
        resources.ApplyResources(Me.XrLabel17, "XrLabel17")
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.StylePriority.UseFont = False
        '
        'XrLabel15
        '
        resources.ApplyResources(Me.XrLabel15, "XrLabel15")
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.StylePriority.UseFont = False
        '
        'XrLabel13
        '
        resources.ApplyResources(Me.XrLabel13, "XrLabel13")
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.StylePriority.UseFont = False
        '
        'lblPlaque
        '
        resources.ApplyResources(Me.lblPlaque, "lblPlaque")
        Me.lblPlaque.Name = "lblPlaque"
        Me.lblPlaque.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel16
        '
        resources.ApplyResources(Me.XrLabel16, "XrLabel16")
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.StylePriority.UseFont = False
        '
        'lblAffUD1
        '
        resources.ApplyResources(Me.lblAffUD1, "lblAffUD1")
        Me.lblAffUD1.Multiline = True
        Me.lblAffUD1.Name = "lblAffUD1"
        Me.lblAffUD1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffUD1.StylePriority.UseFont = False
        '
        'lblUD1
        '
        resources.ApplyResources(Me.lblUD1, "lblUD1")
        Me.lblUD1.Name = "lblUD1"
        Me.lblUD1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrPictureBox1
        '
        resources.ApplyResources(Me.XrPictureBox1, "XrPictureBox1")
        Me.XrPictureBox1.Name = "XrPictureBox1"
        Me.XrPictureBox1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage
        '
        'lblMarque
        '
        resources.ApplyResources(Me.lblMarque, "lblMarque")
        Me.lblMarque.Name = "lblMarque"
        Me.lblMarque.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel5
        '
        resources.ApplyResources(Me.XrLabel5, "XrLabel5")
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.StylePriority.UseFont = False
        '
        'XrLabel7
        '
        resources.ApplyResources(Me.XrLabel7, "XrLabel7")
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.StylePriority.UseFont = False
        '
        'XrLabel9
        '
        resources.ApplyResources(Me.XrLabel9, "XrLabel9")
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.StylePriority.UseFont = False
        '
        'lblModele
        '
        resources.ApplyResources(Me.lblModele, "lblModele")
        Me.lblModele.Name = "lblModele"
        Me.lblModele.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblCouleur
        '
        resources.ApplyResources(Me.lblCouleur, "lblCouleur")
        Me.lblCouleur.Name = "lblCouleur"
        Me.lblCouleur.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblNumero
        '
        resources.ApplyResources(Me.lblNumero, "lblNumero")
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLine1
        '
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        '
        'XrLabel1
        '
        resources.ApplyResources(Me.XrLabel1, "XrLabel1")
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.StylePriority.UseFont = False
        '
        'XrLabel3
        '
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.StylePriority.UseFont = False
        '
        'lblAnnee
        '
        resources.ApplyResources(Me.lblAnnee, "lblAnnee")
        Me.lblAnnee.Name = "lblAnnee"
        Me.lblAnnee.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblTypeVE
        '
        resources.ApplyResources(Me.lblTypeVE, "lblTypeVE")
        Me.lblTypeVE.Name = "lblTypeVE"
        Me.lblTypeVE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblDepartement
        '
        resources.ApplyResources(Me.lblDepartement, "lblDepartement")
        Me.lblDepartement.Name = "lblDepartement"
        Me.lblDepartement.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblGroupeVE
        '
        resources.ApplyResources(Me.lblGroupeVE, "lblGroupeVE")
        Me.lblGroupeVE.Name = "lblGroupeVE"
        Me.lblGroupeVE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblNote
        '
        resources.ApplyResources(Me.lblNote, "lblNote")
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel11
        '
        resources.ApplyResources(Me.XrLabel11, "XrLabel11")
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        '
        'lblTypeCA
        '
        resources.ApplyResources(Me.lblTypeCA, "lblTypeCA")
        Me.lblTypeCA.Name = "lblTypeCA"
        Me.lblTypeCA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel4
        '
        resources.ApplyResources(Me.XrLabel4, "XrLabel4")
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.StylePriority.UseFont = False
        '
        'XrLabel6
        '
        resources.ApplyResources(Me.XrLabel6, "XrLabel6")
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.StylePriority.UseFont = False
        '
        'lblTypeODO
        '
        resources.ApplyResources(Me.lblTypeODO, "lblTypeODO")
        Me.lblTypeODO.Name = "lblTypeODO"
        Me.lblTypeODO.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel8
        '
        resources.ApplyResources(Me.XrLabel8, "XrLabel8")
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        '
        'TopMargin
        '
        resources.ApplyResources(Me.TopMargin, "TopMargin")
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'BottomMargin
        '
        resources.ApplyResources(Me.BottomMargin, "BottomMargin")
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo3, Me.XrLine3, Me.XrPageInfo1, Me.lblHeader, Me.lblTitre})
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrPageInfo3
        '
        resources.ApplyResources(Me.XrPageInfo3, "XrPageInfo3")
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo3.StylePriority.UseTextAlignment = False
        '
        'XrLine3
        '
        resources.ApplyResources(Me.XrLine3, "XrLine3")
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.StylePriority.UseBorderColor = False
        Me.XrLine3.StylePriority.UseForeColor = False
        '
        'XrPageInfo1
        '
        resources.ApplyResources(Me.XrPageInfo1, "XrPageInfo1")
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        '
        'lblHeader
        '
        Me.lblHeader.Borders = DevExpress.XtraPrinting.BorderSide.None
        resources.ApplyResources(Me.lblHeader, "lblHeader")
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHeader.StylePriority.UseBorders = False
        Me.lblHeader.StylePriority.UseFont = False
        Me.lblHeader.StylePriority.UseTextAlignment = False
        '
        'lblTitre
        '
        resources.ApplyResources(Me.lblTitre, "lblTitre")
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.StylePriority.UseFont = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine4, Me.lblGroupe, Me.lblAffNomGroupe})
        resources.ApplyResources(Me.GroupHeader1, "GroupHeader1")
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrLine4
        '
        resources.ApplyResources(Me.XrLine4, "XrLine4")
        Me.XrLine4.Name = "XrLine4"
        '
        'lblGroupe
        '
        resources.ApplyResources(Me.lblGroupe, "lblGroupe")
        Me.lblGroupe.Name = "lblGroupe"
        Me.lblGroupe.StylePriority.UseFont = False
        '
        'lblAffNomGroupe
        '
        resources.ApplyResources(Me.lblAffNomGroupe, "lblAffNomGroupe")
        Me.lblAffNomGroupe.Name = "lblAffNomGroupe"
        Me.lblAffNomGroupe.StylePriority.UseFont = False
        Me.lblAffNomGroupe.StylePriority.UseForeColor = False
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine5, Me.XrPageInfo2, Me.lblFooter})
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLine5
        '
        resources.ApplyResources(Me.XrLine5, "XrLine5")
        Me.XrLine5.Name = "XrLine5"
        Me.XrLine5.StylePriority.UseBorderColor = False
        Me.XrLine5.StylePriority.UseForeColor = False
        '
        'XrPageInfo2
        '
        resources.ApplyResources(Me.XrPageInfo2, "XrPageInfo2")
        Me.XrPageInfo2.Name = "XrPageInfo2"
        '
        'lblFooter
        '
        Me.lblFooter.Borders = DevExpress.XtraPrinting.BorderSide.None
        resources.ApplyResources(Me.lblFooter, "lblFooter")
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblFooter.StylePriority.UseBorders = False
        Me.lblFooter.StylePriority.UseFont = False
        '
        'xrFicheDetailVehicule
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.GroupHeader1, Me.PageFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.PrintOnEmptyDataSource = False
        Me.SnappingMode = DevExpress.XtraReports.UI.SnappingMode.SnapToGrid
        Me.SnapToGrid = False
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
    Friend WithEvents lblPlaque As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffUD1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblUD1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPictureBox1 As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents lblMarque As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblModele As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCouleur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNumero As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAnnee As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTypeVE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDepartement As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGroupeVE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNote As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTypeCA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTypeODO As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblFooter As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateRenouvellementPlaque As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffUD2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblUD2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateASS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblReferenceASS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCieAssurance As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateRenouvellementASS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAssureur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblConducteur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCondAffNOM As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCondAffREF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCondNumero As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCondPermis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCondAffPermis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCondAffExpireLe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPermisExpireLe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCond As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNumeroDeSerie As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCust3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffCust3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCust4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffCust4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffCust1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCust1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffCust2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCust2 As DevExpress.XtraReports.UI.XRLabel
End Class
