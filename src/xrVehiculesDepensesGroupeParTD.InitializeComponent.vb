Imports DevExpress.XtraPrinting
Imports System.ComponentModel
Imports DevExpress.XtraReports.UI

Partial Public Class xrVehiculesDepensesGroupeParTD
    Inherits DevExpress.XtraReports.UI.XtraReport

   
    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrVehiculesDepensesGroupeParTD))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.DetailReportPV = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailPV = New DevExpress.XtraReports.UI.DetailBand
        Me.lblTransactionCreePV = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutPV = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDatePV = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefPV = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderPV = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrLabel43 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel41 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine16 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel39 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine15 = New DevExpress.XtraReports.UI.XRLine
        Me.lblGroupePV = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterPV = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel46 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine17 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutTotGroupePV = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderPV = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.LineHeaderSommairePV = New DevExpress.XtraReports.UI.XRLine
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderSommairePV = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblCoutTotSommairePV = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupeSommairePV = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooterSommairePV = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutGrandTotSommairePV = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReportENT = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailENT = New DevExpress.XtraReports.UI.DetailBand
        Me.lblCoutENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometreENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblEntrepriseENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDateENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTechnicienENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblEntretienEffectueENT = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderENT = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine6 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupeENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterENT = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotGroupeENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine8 = New DevExpress.XtraReports.UI.XRLine
        Me.ReportHeaderENT = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.LineHeaderSommaireENT = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooterSommaireENT = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLine7 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutGrandTotSommaireENT = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderSommaireENT = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblCoutTotSommaireENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupeSommaireENT = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReportPE = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailPE = New DevExpress.XtraReports.UI.DetailBand
        Me.lblCoutTotPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutUnPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDistancePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblFournisseurPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblConducteurPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblQtePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDatePE = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderPE = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine10 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLine9 = New DevExpress.XtraReports.UI.XRLine
        Me.lblGroupePE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterPE = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblCoutTotGroupePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDistanceTotGroupePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblQteTotGroupePE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine11 = New DevExpress.XtraReports.UI.XRLine
        Me.ReportHeaderPE = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.LineHeaderSommairePE = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderSommairePE = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblCoutTotSommairePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupeSommairePE = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooterSommairePE = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLine12 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutGrandTotSommairePE = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReportPA = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailPA = New DevExpress.XtraReports.UI.DetailBand
        Me.lblRefPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDatePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometrePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblQtePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblMarquePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblFournisseurPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblEntreposagePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblModelePA = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderPA = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblGroupePA = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine18 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel40 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine19 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel47 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel48 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterPA = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine20 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutTotGroupePA = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderPA = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.LineHeaderSommairePA = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderSommairePA = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblCoutTotSommairePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupeSommairePA = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooterSommairePA = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLine13 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutGrandTotSommairePA = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReportAF = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailAF = New DevExpress.XtraReports.UI.DetailBand
        Me.lblRefAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometreAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDescriptionAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblConducteurAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblFournisseurAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDateAF = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderAF = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblGroupeAF = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel31 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel30 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine14 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterAF = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel34 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine22 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutTotGroupeAF = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderSommaireAF = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblCoutTotSommaireAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupeSommaireAF = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderAF = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.LineHeaderSommaireAF = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel32 = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooterSommaireAF = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLine23 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutGrandTotSommaireAF = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReportPAN = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailPAN = New DevExpress.XtraReports.UI.DetailBand
        Me.lblDateDebutPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHreDebutPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDateFinPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHreFinPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHreArretPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDescriptionPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometrePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderPAN = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrLine24 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel37 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine21 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel53 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel35 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterPAN = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblHreArretTotGroupePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel60 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine25 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutTotGroupePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderSommairePAN = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblCoutTotSommairePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupeSommairePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderPAN = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.LineHeaderSommairePAN = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooterSommairePAN = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLine26 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutGrandTotSommairePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.lblCritPeriode = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCritEmployes = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffCritere = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLabel76 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportAF = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel77 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportGRANDTOTAL = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel79 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel69 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportPV = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel67 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel73 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportPE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel71 = New DevExpress.XtraReports.UI.XRLabel
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        resources.ApplyResources(Me.TopMargin, "TopMargin")
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        resources.ApplyResources(Me.BottomMargin, "BottomMargin")
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.DetailReportPV.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailPV, Me.GroupHeaderPV, Me.GroupFooterPV, Me.ReportHeaderPV, Me.GroupHeaderSommairePV, Me.ReportFooterSommairePV})
        Me.DetailReportPV.Level = 0
        Me.DetailReportPV.Name = "DetailReportPV"
        Me.DetailReportPV.PrintOnEmptyDataSource = False
        Me.DetailPV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTransactionCreePV, Me.lblCoutPV, Me.lblDatePV, Me.lblRefPV})
        resources.ApplyResources(Me.DetailPV, "DetailPV")
        Me.DetailPV.Name = "DetailPV"
        resources.ApplyResources(Me.lblTransactionCreePV, "lblTransactionCreePV")
        Me.lblTransactionCreePV.Name = "lblTransactionCreePV"
        Me.lblTransactionCreePV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblCoutPV, "lblCoutPV")
        Me.lblCoutPV.Name = "lblCoutPV"
        Me.lblCoutPV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutPV.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDatePV, "lblDatePV")
        Me.lblDatePV.Name = "lblDatePV"
        Me.lblDatePV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblRefPV, "lblRefPV")
        Me.lblRefPV.Name = "lblRefPV"
        Me.lblRefPV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefPV.StylePriority.UseTextAlignment = False
        Me.GroupHeaderPV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel43, Me.XrLabel42, Me.XrLabel41, Me.XrLine16, Me.XrLabel39, Me.XrLine15, Me.lblGroupePV, Me.XrLabel36})
        resources.ApplyResources(Me.GroupHeaderPV, "GroupHeaderPV")
        Me.GroupHeaderPV.KeepTogether = True
        Me.GroupHeaderPV.Name = "GroupHeaderPV"
        resources.ApplyResources(Me.XrLabel43, "XrLabel43")
        Me.XrLabel43.Name = "XrLabel43"
        Me.XrLabel43.StylePriority.UseFont = False
        Me.XrLabel43.StylePriority.UseForeColor = False
        Me.XrLabel43.StylePriority.UseTextAlignment = False
        Me.XrLabel42.CanGrow = False
        resources.ApplyResources(Me.XrLabel42, "XrLabel42")
        Me.XrLabel42.Name = "XrLabel42"
        Me.XrLabel42.StylePriority.UseFont = False
        Me.XrLabel42.StylePriority.UseForeColor = False
        Me.XrLabel42.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel41, "XrLabel41")
        Me.XrLabel41.Name = "XrLabel41"
        Me.XrLabel41.StylePriority.UseFont = False
        Me.XrLabel41.StylePriority.UseForeColor = False
        Me.XrLabel41.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine16, "XrLine16")
        Me.XrLine16.Name = "XrLine16"
        Me.XrLabel39.CanGrow = False
        resources.ApplyResources(Me.XrLabel39, "XrLabel39")
        Me.XrLabel39.Name = "XrLabel39"
        Me.XrLabel39.StylePriority.UseFont = False
        Me.XrLabel39.StylePriority.UseForeColor = False
        Me.XrLabel39.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine15, "XrLine15")
        Me.XrLine15.Name = "XrLine15"
        resources.ApplyResources(Me.lblGroupePV, "lblGroupePV")
        Me.lblGroupePV.Name = "lblGroupePV"
        Me.lblGroupePV.StylePriority.UseFont = False
        resources.ApplyResources(Me.XrLabel36, "XrLabel36")
        Me.XrLabel36.Name = "XrLabel36"
        Me.XrLabel36.StylePriority.UseFont = False
        Me.XrLabel36.StylePriority.UseForeColor = False
        Me.XrLabel36.StylePriority.UseTextAlignment = False
        Me.GroupFooterPV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel46, Me.XrLine17, Me.lblCoutTotGroupePV})
        resources.ApplyResources(Me.GroupFooterPV, "GroupFooterPV")
        Me.GroupFooterPV.Name = "GroupFooterPV"
        resources.ApplyResources(Me.XrLabel46, "XrLabel46")
        Me.XrLabel46.Name = "XrLabel46"
        Me.XrLabel46.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel46.StylePriority.UseFont = False
        Me.XrLabel46.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine17, "XrLine17")
        Me.XrLine17.Name = "XrLine17"
        resources.ApplyResources(Me.lblCoutTotGroupePV, "lblCoutTotGroupePV")
        Me.lblCoutTotGroupePV.Name = "lblCoutTotGroupePV"
        Me.lblCoutTotGroupePV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupePV.StylePriority.UseTextAlignment = False
        Me.ReportHeaderPV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LineHeaderSommairePV, Me.lblAffNomGroupe})
        resources.ApplyResources(Me.ReportHeaderPV, "ReportHeaderPV")
        Me.ReportHeaderPV.Name = "ReportHeaderPV"
        resources.ApplyResources(Me.LineHeaderSommairePV, "LineHeaderSommairePV")
        Me.LineHeaderSommairePV.Name = "LineHeaderSommairePV"
        resources.ApplyResources(Me.lblAffNomGroupe, "lblAffNomGroupe")
        Me.lblAffNomGroupe.Name = "lblAffNomGroupe"
        Me.lblAffNomGroupe.StylePriority.UseFont = False
        Me.lblAffNomGroupe.StylePriority.UseForeColor = False
        Me.GroupHeaderSommairePV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommairePV, Me.lblGroupeSommairePV})
        resources.ApplyResources(Me.GroupHeaderSommairePV, "GroupHeaderSommairePV")
        Me.GroupHeaderSommairePV.Level = 1
        Me.GroupHeaderSommairePV.Name = "GroupHeaderSommairePV"
        resources.ApplyResources(Me.lblCoutTotSommairePV, "lblCoutTotSommairePV")
        Me.lblCoutTotSommairePV.Name = "lblCoutTotSommairePV"
        Me.lblCoutTotSommairePV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommairePV.StylePriority.UseFont = False
        Me.lblCoutTotSommairePV.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblGroupeSommairePV, "lblGroupeSommairePV")
        Me.lblGroupeSommairePV.Name = "lblGroupeSommairePV"
        Me.lblGroupeSommairePV.StylePriority.UseFont = False
        Me.ReportFooterSommairePV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine2, Me.lblCoutGrandTotSommairePV})
        resources.ApplyResources(Me.ReportFooterSommairePV, "ReportFooterSommairePV")
        Me.ReportFooterSommairePV.Name = "ReportFooterSommairePV"
        resources.ApplyResources(Me.XrLine2, "XrLine2")
        Me.XrLine2.Name = "XrLine2"
        resources.ApplyResources(Me.lblCoutGrandTotSommairePV, "lblCoutGrandTotSommairePV")
        Me.lblCoutGrandTotSommairePV.Name = "lblCoutGrandTotSommairePV"
        Me.lblCoutGrandTotSommairePV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutGrandTotSommairePV.StylePriority.UseFont = False
        Me.lblCoutGrandTotSommairePV.StylePriority.UseTextAlignment = False
        Me.DetailReportENT.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailENT, Me.GroupHeaderENT, Me.GroupFooterENT, Me.ReportHeaderENT, Me.ReportFooterSommaireENT, Me.GroupHeaderSommaireENT})
        Me.DetailReportENT.Level = 1
        Me.DetailReportENT.Name = "DetailReportENT"
        Me.DetailReportENT.PrintOnEmptyDataSource = False
        Me.DetailENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutENT, Me.lblOdometreENT, Me.lblRefENT, Me.lblEntrepriseENT, Me.lblDateENT, Me.lblTechnicienENT, Me.lblEntretienEffectueENT})
        resources.ApplyResources(Me.DetailENT, "DetailENT")
        Me.DetailENT.Name = "DetailENT"
        resources.ApplyResources(Me.lblCoutENT, "lblCoutENT")
        Me.lblCoutENT.Name = "lblCoutENT"
        Me.lblCoutENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblOdometreENT, "lblOdometreENT")
        Me.lblOdometreENT.Name = "lblOdometreENT"
        Me.lblOdometreENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometreENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblRefENT, "lblRefENT")
        Me.lblRefENT.Name = "lblRefENT"
        Me.lblRefENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblEntrepriseENT, "lblEntrepriseENT")
        Me.lblEntrepriseENT.Name = "lblEntrepriseENT"
        Me.lblEntrepriseENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblDateENT, "lblDateENT")
        Me.lblDateENT.Name = "lblDateENT"
        Me.lblDateENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblTechnicienENT, "lblTechnicienENT")
        Me.lblTechnicienENT.Name = "lblTechnicienENT"
        Me.lblTechnicienENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblEntretienEffectueENT, "lblEntretienEffectueENT")
        Me.lblEntretienEffectueENT.Name = "lblEntretienEffectueENT"
        Me.lblEntretienEffectueENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.GroupHeaderENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel10, Me.XrLabel9, Me.XrLabel12, Me.XrLabel11, Me.XrLine5, Me.XrLabel6, Me.XrLabel7, Me.XrLine6, Me.XrLabel4, Me.lblGroupeENT, Me.XrLabel3})
        resources.ApplyResources(Me.GroupHeaderENT, "GroupHeaderENT")
        Me.GroupHeaderENT.KeepTogether = True
        Me.GroupHeaderENT.Name = "GroupHeaderENT"
        Me.XrLabel10.CanGrow = False
        resources.ApplyResources(Me.XrLabel10, "XrLabel10")
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseForeColor = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel9, "XrLabel9")
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseForeColor = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel12.CanGrow = False
        resources.ApplyResources(Me.XrLabel12, "XrLabel12")
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseForeColor = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel11.CanGrow = False
        resources.ApplyResources(Me.XrLabel11, "XrLabel11")
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseForeColor = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine5, "XrLine5")
        Me.XrLine5.Name = "XrLine5"
        resources.ApplyResources(Me.XrLabel6, "XrLabel6")
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseForeColor = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel7, "XrLabel7")
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseForeColor = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine6, "XrLine6")
        Me.XrLine6.Name = "XrLine6"
        resources.ApplyResources(Me.XrLabel4, "XrLabel4")
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblGroupeENT, "lblGroupeENT")
        Me.lblGroupeENT.Name = "lblGroupeENT"
        Me.lblGroupeENT.StylePriority.UseFont = False
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.GroupFooterENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel23, Me.lblCoutTotGroupeENT, Me.XrLine8})
        resources.ApplyResources(Me.GroupFooterENT, "GroupFooterENT")
        Me.GroupFooterENT.Name = "GroupFooterENT"
        resources.ApplyResources(Me.XrLabel23, "XrLabel23")
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel23.StylePriority.UseFont = False
        Me.XrLabel23.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotGroupeENT, "lblCoutTotGroupeENT")
        Me.lblCoutTotGroupeENT.Name = "lblCoutTotGroupeENT"
        Me.lblCoutTotGroupeENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupeENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine8, "XrLine8")
        Me.XrLine8.Name = "XrLine8"
        Me.ReportHeaderENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LineHeaderSommaireENT, Me.XrLabel1})
        resources.ApplyResources(Me.ReportHeaderENT, "ReportHeaderENT")
        Me.ReportHeaderENT.Name = "ReportHeaderENT"
        resources.ApplyResources(Me.LineHeaderSommaireENT, "LineHeaderSommaireENT")
        Me.LineHeaderSommaireENT.Name = "LineHeaderSommaireENT"
        resources.ApplyResources(Me.XrLabel1, "XrLabel1")
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.ReportFooterSommaireENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine7, Me.lblCoutGrandTotSommaireENT})
        resources.ApplyResources(Me.ReportFooterSommaireENT, "ReportFooterSommaireENT")
        Me.ReportFooterSommaireENT.Name = "ReportFooterSommaireENT"
        resources.ApplyResources(Me.XrLine7, "XrLine7")
        Me.XrLine7.Name = "XrLine7"
        resources.ApplyResources(Me.lblCoutGrandTotSommaireENT, "lblCoutGrandTotSommaireENT")
        Me.lblCoutGrandTotSommaireENT.Name = "lblCoutGrandTotSommaireENT"
        Me.lblCoutGrandTotSommaireENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutGrandTotSommaireENT.StylePriority.UseFont = False
        Me.lblCoutGrandTotSommaireENT.StylePriority.UseTextAlignment = False
        Me.GroupHeaderSommaireENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommaireENT, Me.lblGroupeSommaireENT})
        resources.ApplyResources(Me.GroupHeaderSommaireENT, "GroupHeaderSommaireENT")
        Me.GroupHeaderSommaireENT.Level = 1
        Me.GroupHeaderSommaireENT.Name = "GroupHeaderSommaireENT"
        resources.ApplyResources(Me.lblCoutTotSommaireENT, "lblCoutTotSommaireENT")
        Me.lblCoutTotSommaireENT.Name = "lblCoutTotSommaireENT"
        Me.lblCoutTotSommaireENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommaireENT.StylePriority.UseFont = False
        Me.lblCoutTotSommaireENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblGroupeSommaireENT, "lblGroupeSommaireENT")
        Me.lblGroupeSommaireENT.Name = "lblGroupeSommaireENT"
        Me.lblGroupeSommaireENT.StylePriority.UseFont = False
        Me.DetailReportPE.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailPE, Me.GroupHeaderPE, Me.GroupFooterPE, Me.ReportHeaderPE, Me.GroupHeaderSommairePE, Me.ReportFooterSommairePE})
        Me.DetailReportPE.Level = 2
        Me.DetailReportPE.Name = "DetailReportPE"
        Me.DetailReportPE.PrintOnEmptyDataSource = False
        Me.DetailPE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotPE, Me.lblCoutUnPE, Me.lblRefPE, Me.lblDistancePE, Me.lblFournisseurPE, Me.lblConducteurPE, Me.lblQtePE, Me.lblDatePE})
        resources.ApplyResources(Me.DetailPE, "DetailPE")
        Me.DetailPE.Name = "DetailPE"
        resources.ApplyResources(Me.lblCoutTotPE, "lblCoutTotPE")
        Me.lblCoutTotPE.Name = "lblCoutTotPE"
        Me.lblCoutTotPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotPE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutUnPE, "lblCoutUnPE")
        Me.lblCoutUnPE.Name = "lblCoutUnPE"
        Me.lblCoutUnPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutUnPE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblRefPE, "lblRefPE")
        Me.lblRefPE.Name = "lblRefPE"
        Me.lblRefPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefPE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDistancePE, "lblDistancePE")
        Me.lblDistancePE.Name = "lblDistancePE"
        Me.lblDistancePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDistancePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblFournisseurPE, "lblFournisseurPE")
        Me.lblFournisseurPE.Name = "lblFournisseurPE"
        Me.lblFournisseurPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblConducteurPE, "lblConducteurPE")
        Me.lblConducteurPE.Name = "lblConducteurPE"
        Me.lblConducteurPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblQtePE, "lblQtePE")
        Me.lblQtePE.Name = "lblQtePE"
        Me.lblQtePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblQtePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDatePE, "lblDatePE")
        Me.lblDatePE.Name = "lblDatePE"
        Me.lblDatePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.GroupHeaderPE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel16, Me.XrLabel15, Me.XrLabel17, Me.XrLabel19, Me.XrLabel18, Me.XrLabel13, Me.XrLabel8, Me.XrLabel14, Me.XrLine10, Me.XrLine9, Me.lblGroupePE, Me.XrLabel5})
        resources.ApplyResources(Me.GroupHeaderPE, "GroupHeaderPE")
        Me.GroupHeaderPE.KeepTogether = True
        Me.GroupHeaderPE.Name = "GroupHeaderPE"
        Me.XrLabel16.CanGrow = False
        resources.ApplyResources(Me.XrLabel16, "XrLabel16")
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseForeColor = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel15.CanGrow = False
        resources.ApplyResources(Me.XrLabel15, "XrLabel15")
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseForeColor = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel17.CanGrow = False
        resources.ApplyResources(Me.XrLabel17, "XrLabel17")
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseForeColor = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel19.CanGrow = False
        resources.ApplyResources(Me.XrLabel19, "XrLabel19")
        Me.XrLabel19.Multiline = True
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.StylePriority.UseForeColor = False
        Me.XrLabel19.StylePriority.UseTextAlignment = False
        Me.XrLabel18.CanGrow = False
        resources.ApplyResources(Me.XrLabel18, "XrLabel18")
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.StylePriority.UseForeColor = False
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        Me.XrLabel13.CanGrow = False
        resources.ApplyResources(Me.XrLabel13, "XrLabel13")
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseForeColor = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel8.CanGrow = False
        resources.ApplyResources(Me.XrLabel8, "XrLabel8")
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel14.CanGrow = False
        resources.ApplyResources(Me.XrLabel14, "XrLabel14")
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseForeColor = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine10, "XrLine10")
        Me.XrLine10.Name = "XrLine10"
        resources.ApplyResources(Me.XrLine9, "XrLine9")
        Me.XrLine9.Name = "XrLine9"
        resources.ApplyResources(Me.lblGroupePE, "lblGroupePE")
        Me.lblGroupePE.Name = "lblGroupePE"
        Me.lblGroupePE.StylePriority.UseFont = False
        resources.ApplyResources(Me.XrLabel5, "XrLabel5")
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.GroupFooterPE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotGroupePE, Me.lblDistanceTotGroupePE, Me.lblQteTotGroupePE, Me.XrLabel21, Me.XrLine11})
        resources.ApplyResources(Me.GroupFooterPE, "GroupFooterPE")
        Me.GroupFooterPE.Name = "GroupFooterPE"
        resources.ApplyResources(Me.lblCoutTotGroupePE, "lblCoutTotGroupePE")
        Me.lblCoutTotGroupePE.Name = "lblCoutTotGroupePE"
        Me.lblCoutTotGroupePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDistanceTotGroupePE, "lblDistanceTotGroupePE")
        Me.lblDistanceTotGroupePE.Name = "lblDistanceTotGroupePE"
        Me.lblDistanceTotGroupePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDistanceTotGroupePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblQteTotGroupePE, "lblQteTotGroupePE")
        Me.lblQteTotGroupePE.Name = "lblQteTotGroupePE"
        Me.lblQteTotGroupePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblQteTotGroupePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel21, "XrLabel21")
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine11, "XrLine11")
        Me.XrLine11.Name = "XrLine11"
        Me.ReportHeaderPE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LineHeaderSommairePE, Me.XrLabel2})
        resources.ApplyResources(Me.ReportHeaderPE, "ReportHeaderPE")
        Me.ReportHeaderPE.Name = "ReportHeaderPE"
        resources.ApplyResources(Me.LineHeaderSommairePE, "LineHeaderSommairePE")
        Me.LineHeaderSommairePE.Name = "LineHeaderSommairePE"
        resources.ApplyResources(Me.XrLabel2, "XrLabel2")
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseForeColor = False
        Me.GroupHeaderSommairePE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommairePE, Me.lblGroupeSommairePE})
        resources.ApplyResources(Me.GroupHeaderSommairePE, "GroupHeaderSommairePE")
        Me.GroupHeaderSommairePE.Level = 1
        Me.GroupHeaderSommairePE.Name = "GroupHeaderSommairePE"
        resources.ApplyResources(Me.lblCoutTotSommairePE, "lblCoutTotSommairePE")
        Me.lblCoutTotSommairePE.Name = "lblCoutTotSommairePE"
        Me.lblCoutTotSommairePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommairePE.StylePriority.UseFont = False
        Me.lblCoutTotSommairePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblGroupeSommairePE, "lblGroupeSommairePE")
        Me.lblGroupeSommairePE.Name = "lblGroupeSommairePE"
        Me.lblGroupeSommairePE.StylePriority.UseFont = False
        Me.ReportFooterSommairePE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine12, Me.lblCoutGrandTotSommairePE})
        resources.ApplyResources(Me.ReportFooterSommairePE, "ReportFooterSommairePE")
        Me.ReportFooterSommairePE.Name = "ReportFooterSommairePE"
        resources.ApplyResources(Me.XrLine12, "XrLine12")
        Me.XrLine12.Name = "XrLine12"
        resources.ApplyResources(Me.lblCoutGrandTotSommairePE, "lblCoutGrandTotSommairePE")
        Me.lblCoutGrandTotSommairePE.Name = "lblCoutGrandTotSommairePE"
        Me.lblCoutGrandTotSommairePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutGrandTotSommairePE.StylePriority.UseFont = False
        Me.lblCoutGrandTotSommairePE.StylePriority.UseTextAlignment = False
        Me.DetailReportPA.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailPA, Me.GroupHeaderPA, Me.GroupFooterPA, Me.ReportHeaderPA, Me.GroupHeaderSommairePA, Me.ReportFooterSommairePA})
        Me.DetailReportPA.Level = 3
        Me.DetailReportPA.Name = "DetailReportPA"
        Me.DetailReportPA.PrintOnEmptyDataSource = False
        Me.DetailPA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblRefPA, Me.lblDatePA, Me.lblOdometrePA, Me.lblCoutPA, Me.lblQtePA, Me.lblMarquePA, Me.lblFournisseurPA, Me.lblEntreposagePA, Me.lblModelePA})
        resources.ApplyResources(Me.DetailPA, "DetailPA")
        Me.DetailPA.Name = "DetailPA"
        resources.ApplyResources(Me.lblRefPA, "lblRefPA")
        Me.lblRefPA.Name = "lblRefPA"
        Me.lblRefPA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefPA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDatePA, "lblDatePA")
        Me.lblDatePA.Name = "lblDatePA"
        Me.lblDatePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblOdometrePA, "lblOdometrePA")
        Me.lblOdometrePA.Name = "lblOdometrePA"
        Me.lblOdometrePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometrePA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutPA, "lblCoutPA")
        Me.lblCoutPA.Name = "lblCoutPA"
        Me.lblCoutPA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutPA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblQtePA, "lblQtePA")
        Me.lblQtePA.Name = "lblQtePA"
        Me.lblQtePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblQtePA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblMarquePA, "lblMarquePA")
        Me.lblMarquePA.Name = "lblMarquePA"
        Me.lblMarquePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblFournisseurPA, "lblFournisseurPA")
        Me.lblFournisseurPA.Name = "lblFournisseurPA"
        Me.lblFournisseurPA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblEntreposagePA, "lblEntreposagePA")
        Me.lblEntreposagePA.Name = "lblEntreposagePA"
        Me.lblEntreposagePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblModelePA, "lblModelePA")
        Me.lblModelePA.Name = "lblModelePA"
        Me.lblModelePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.GroupHeaderPA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblGroupePA, Me.XrLabel22, Me.XrLine18, Me.XrLabel49, Me.XrLabel40, Me.XrLine19, Me.XrLabel44, Me.XrLabel50, Me.XrLabel51, Me.XrLabel52, Me.XrLabel47, Me.XrLabel48, Me.XrLabel45})
        resources.ApplyResources(Me.GroupHeaderPA, "GroupHeaderPA")
        Me.GroupHeaderPA.KeepTogether = True
        Me.GroupHeaderPA.Name = "GroupHeaderPA"
        resources.ApplyResources(Me.lblGroupePA, "lblGroupePA")
        Me.lblGroupePA.Name = "lblGroupePA"
        Me.lblGroupePA.StylePriority.UseFont = False
        resources.ApplyResources(Me.XrLabel22, "XrLabel22")
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.StylePriority.UseFont = False
        Me.XrLabel22.StylePriority.UseForeColor = False
        Me.XrLabel22.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine18, "XrLine18")
        Me.XrLine18.Name = "XrLine18"
        resources.ApplyResources(Me.XrLabel49, "XrLabel49")
        Me.XrLabel49.Name = "XrLabel49"
        Me.XrLabel49.StylePriority.UseFont = False
        Me.XrLabel49.StylePriority.UseForeColor = False
        Me.XrLabel49.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel40, "XrLabel40")
        Me.XrLabel40.Name = "XrLabel40"
        Me.XrLabel40.StylePriority.UseFont = False
        Me.XrLabel40.StylePriority.UseForeColor = False
        Me.XrLabel40.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine19, "XrLine19")
        Me.XrLine19.Name = "XrLine19"
        Me.XrLabel44.CanGrow = False
        resources.ApplyResources(Me.XrLabel44, "XrLabel44")
        Me.XrLabel44.Name = "XrLabel44"
        Me.XrLabel44.StylePriority.UseFont = False
        Me.XrLabel44.StylePriority.UseForeColor = False
        Me.XrLabel44.StylePriority.UseTextAlignment = False
        Me.XrLabel50.CanGrow = False
        resources.ApplyResources(Me.XrLabel50, "XrLabel50")
        Me.XrLabel50.Name = "XrLabel50"
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.StylePriority.UseForeColor = False
        Me.XrLabel50.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel51, "XrLabel51")
        Me.XrLabel51.Name = "XrLabel51"
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.StylePriority.UseForeColor = False
        Me.XrLabel51.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel52, "XrLabel52")
        Me.XrLabel52.Name = "XrLabel52"
        Me.XrLabel52.StylePriority.UseFont = False
        Me.XrLabel52.StylePriority.UseForeColor = False
        Me.XrLabel52.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel47, "XrLabel47")
        Me.XrLabel47.Name = "XrLabel47"
        Me.XrLabel47.StylePriority.UseFont = False
        Me.XrLabel47.StylePriority.UseForeColor = False
        Me.XrLabel47.StylePriority.UseTextAlignment = False
        Me.XrLabel48.CanGrow = False
        resources.ApplyResources(Me.XrLabel48, "XrLabel48")
        Me.XrLabel48.Name = "XrLabel48"
        Me.XrLabel48.StylePriority.UseFont = False
        Me.XrLabel48.StylePriority.UseForeColor = False
        Me.XrLabel48.StylePriority.UseTextAlignment = False
        Me.XrLabel45.CanGrow = False
        resources.ApplyResources(Me.XrLabel45, "XrLabel45")
        Me.XrLabel45.Name = "XrLabel45"
        Me.XrLabel45.StylePriority.UseFont = False
        Me.XrLabel45.StylePriority.UseForeColor = False
        Me.XrLabel45.StylePriority.UseTextAlignment = False
        Me.GroupFooterPA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel54, Me.XrLine20, Me.lblCoutTotGroupePA})
        resources.ApplyResources(Me.GroupFooterPA, "GroupFooterPA")
        Me.GroupFooterPA.Name = "GroupFooterPA"
        resources.ApplyResources(Me.XrLabel54, "XrLabel54")
        Me.XrLabel54.Name = "XrLabel54"
        Me.XrLabel54.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel54.StylePriority.UseFont = False
        Me.XrLabel54.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine20, "XrLine20")
        Me.XrLine20.Name = "XrLine20"
        resources.ApplyResources(Me.lblCoutTotGroupePA, "lblCoutTotGroupePA")
        Me.lblCoutTotGroupePA.Name = "lblCoutTotGroupePA"
        Me.lblCoutTotGroupePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupePA.StylePriority.UseTextAlignment = False
        Me.ReportHeaderPA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LineHeaderSommairePA, Me.XrLabel20})
        resources.ApplyResources(Me.ReportHeaderPA, "ReportHeaderPA")
        Me.ReportHeaderPA.Name = "ReportHeaderPA"
        resources.ApplyResources(Me.LineHeaderSommairePA, "LineHeaderSommairePA")
        Me.LineHeaderSommairePA.Name = "LineHeaderSommairePA"
        resources.ApplyResources(Me.XrLabel20, "XrLabel20")
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.StylePriority.UseForeColor = False
        Me.GroupHeaderSommairePA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommairePA, Me.lblGroupeSommairePA})
        resources.ApplyResources(Me.GroupHeaderSommairePA, "GroupHeaderSommairePA")
        Me.GroupHeaderSommairePA.Level = 1
        Me.GroupHeaderSommairePA.Name = "GroupHeaderSommairePA"
        resources.ApplyResources(Me.lblCoutTotSommairePA, "lblCoutTotSommairePA")
        Me.lblCoutTotSommairePA.Name = "lblCoutTotSommairePA"
        Me.lblCoutTotSommairePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommairePA.StylePriority.UseFont = False
        Me.lblCoutTotSommairePA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblGroupeSommairePA, "lblGroupeSommairePA")
        Me.lblGroupeSommairePA.Name = "lblGroupeSommairePA"
        Me.lblGroupeSommairePA.StylePriority.UseFont = False
        Me.ReportFooterSommairePA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine13, Me.lblCoutGrandTotSommairePA})
        resources.ApplyResources(Me.ReportFooterSommairePA, "ReportFooterSommairePA")
        Me.ReportFooterSommairePA.Name = "ReportFooterSommairePA"
        resources.ApplyResources(Me.XrLine13, "XrLine13")
        Me.XrLine13.Name = "XrLine13"
        resources.ApplyResources(Me.lblCoutGrandTotSommairePA, "lblCoutGrandTotSommairePA")
        Me.lblCoutGrandTotSommairePA.Name = "lblCoutGrandTotSommairePA"
        Me.lblCoutGrandTotSommairePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutGrandTotSommairePA.StylePriority.UseFont = False
        Me.lblCoutGrandTotSommairePA.StylePriority.UseTextAlignment = False
        Me.DetailReportAF.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailAF, Me.GroupHeaderAF, Me.GroupFooterAF, Me.GroupHeaderSommaireAF, Me.ReportHeaderAF, Me.ReportFooterSommaireAF})
        Me.DetailReportAF.Level = 4
        Me.DetailReportAF.Name = "DetailReportAF"
        Me.DetailReportAF.PrintOnEmptyDataSource = False
        Me.DetailAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblRefAF, Me.lblOdometreAF, Me.lblCoutAF, Me.lblDescriptionAF, Me.lblConducteurAF, Me.lblFournisseurAF, Me.lblDateAF})
        resources.ApplyResources(Me.DetailAF, "DetailAF")
        Me.DetailAF.Name = "DetailAF"
        resources.ApplyResources(Me.lblRefAF, "lblRefAF")
        Me.lblRefAF.Name = "lblRefAF"
        Me.lblRefAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblOdometreAF, "lblOdometreAF")
        Me.lblOdometreAF.Name = "lblOdometreAF"
        Me.lblOdometreAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometreAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutAF, "lblCoutAF")
        Me.lblCoutAF.Name = "lblCoutAF"
        Me.lblCoutAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDescriptionAF, "lblDescriptionAF")
        Me.lblDescriptionAF.Name = "lblDescriptionAF"
        Me.lblDescriptionAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblConducteurAF, "lblConducteurAF")
        Me.lblConducteurAF.Name = "lblConducteurAF"
        Me.lblConducteurAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblFournisseurAF, "lblFournisseurAF")
        Me.lblFournisseurAF.Name = "lblFournisseurAF"
        Me.lblFournisseurAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblDateAF, "lblDateAF")
        Me.lblDateAF.Name = "lblDateAF"
        Me.lblDateAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.GroupHeaderAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblGroupeAF, Me.XrLabel31, Me.XrLabel28, Me.XrLabel27, Me.XrLabel30, Me.XrLabel29, Me.XrLine14, Me.XrLine4, Me.XrLabel24, Me.XrLabel26, Me.XrLabel25})
        resources.ApplyResources(Me.GroupHeaderAF, "GroupHeaderAF")
        Me.GroupHeaderAF.KeepTogether = True
        Me.GroupHeaderAF.Name = "GroupHeaderAF"
        resources.ApplyResources(Me.lblGroupeAF, "lblGroupeAF")
        Me.lblGroupeAF.Name = "lblGroupeAF"
        Me.lblGroupeAF.StylePriority.UseFont = False
        resources.ApplyResources(Me.XrLabel31, "XrLabel31")
        Me.XrLabel31.Name = "XrLabel31"
        Me.XrLabel31.StylePriority.UseFont = False
        Me.XrLabel31.StylePriority.UseForeColor = False
        Me.XrLabel31.StylePriority.UseTextAlignment = False
        Me.XrLabel28.CanGrow = False
        resources.ApplyResources(Me.XrLabel28, "XrLabel28")
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.StylePriority.UseFont = False
        Me.XrLabel28.StylePriority.UseForeColor = False
        Me.XrLabel28.StylePriority.UseTextAlignment = False
        Me.XrLabel27.CanGrow = False
        resources.ApplyResources(Me.XrLabel27, "XrLabel27")
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.StylePriority.UseFont = False
        Me.XrLabel27.StylePriority.UseForeColor = False
        Me.XrLabel27.StylePriority.UseTextAlignment = False
        Me.XrLabel30.CanGrow = False
        resources.ApplyResources(Me.XrLabel30, "XrLabel30")
        Me.XrLabel30.Name = "XrLabel30"
        Me.XrLabel30.StylePriority.UseFont = False
        Me.XrLabel30.StylePriority.UseForeColor = False
        Me.XrLabel30.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel29, "XrLabel29")
        Me.XrLabel29.Name = "XrLabel29"
        Me.XrLabel29.StylePriority.UseFont = False
        Me.XrLabel29.StylePriority.UseForeColor = False
        Me.XrLabel29.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine14, "XrLine14")
        Me.XrLine14.Name = "XrLine14"
        resources.ApplyResources(Me.XrLine4, "XrLine4")
        Me.XrLine4.Name = "XrLine4"
        resources.ApplyResources(Me.XrLabel24, "XrLabel24")
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.StylePriority.UseFont = False
        Me.XrLabel24.StylePriority.UseForeColor = False
        Me.XrLabel24.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel26, "XrLabel26")
        Me.XrLabel26.Name = "XrLabel26"
        Me.XrLabel26.StylePriority.UseFont = False
        Me.XrLabel26.StylePriority.UseForeColor = False
        Me.XrLabel26.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel25, "XrLabel25")
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.StylePriority.UseFont = False
        Me.XrLabel25.StylePriority.UseForeColor = False
        Me.XrLabel25.StylePriority.UseTextAlignment = False
        Me.GroupFooterAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel34, Me.XrLine22, Me.lblCoutTotGroupeAF})
        resources.ApplyResources(Me.GroupFooterAF, "GroupFooterAF")
        Me.GroupFooterAF.Name = "GroupFooterAF"
        resources.ApplyResources(Me.XrLabel34, "XrLabel34")
        Me.XrLabel34.Name = "XrLabel34"
        Me.XrLabel34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel34.StylePriority.UseFont = False
        Me.XrLabel34.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine22, "XrLine22")
        Me.XrLine22.Name = "XrLine22"
        resources.ApplyResources(Me.lblCoutTotGroupeAF, "lblCoutTotGroupeAF")
        Me.lblCoutTotGroupeAF.Name = "lblCoutTotGroupeAF"
        Me.lblCoutTotGroupeAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupeAF.StylePriority.UseTextAlignment = False
        Me.GroupHeaderSommaireAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommaireAF, Me.lblGroupeSommaireAF})
        resources.ApplyResources(Me.GroupHeaderSommaireAF, "GroupHeaderSommaireAF")
        Me.GroupHeaderSommaireAF.Level = 1
        Me.GroupHeaderSommaireAF.Name = "GroupHeaderSommaireAF"
        resources.ApplyResources(Me.lblCoutTotSommaireAF, "lblCoutTotSommaireAF")
        Me.lblCoutTotSommaireAF.Name = "lblCoutTotSommaireAF"
        Me.lblCoutTotSommaireAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommaireAF.StylePriority.UseFont = False
        Me.lblCoutTotSommaireAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblGroupeSommaireAF, "lblGroupeSommaireAF")
        Me.lblGroupeSommaireAF.Name = "lblGroupeSommaireAF"
        Me.lblGroupeSommaireAF.StylePriority.UseFont = False
        Me.ReportHeaderAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LineHeaderSommaireAF, Me.XrLabel32})
        resources.ApplyResources(Me.ReportHeaderAF, "ReportHeaderAF")
        Me.ReportHeaderAF.Name = "ReportHeaderAF"
        resources.ApplyResources(Me.LineHeaderSommaireAF, "LineHeaderSommaireAF")
        Me.LineHeaderSommaireAF.Name = "LineHeaderSommaireAF"
        resources.ApplyResources(Me.XrLabel32, "XrLabel32")
        Me.XrLabel32.Name = "XrLabel32"
        Me.XrLabel32.StylePriority.UseFont = False
        Me.XrLabel32.StylePriority.UseForeColor = False
        Me.ReportFooterSommaireAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine23, Me.lblCoutGrandTotSommaireAF})
        resources.ApplyResources(Me.ReportFooterSommaireAF, "ReportFooterSommaireAF")
        Me.ReportFooterSommaireAF.Name = "ReportFooterSommaireAF"
        resources.ApplyResources(Me.XrLine23, "XrLine23")
        Me.XrLine23.Name = "XrLine23"
        resources.ApplyResources(Me.lblCoutGrandTotSommaireAF, "lblCoutGrandTotSommaireAF")
        Me.lblCoutGrandTotSommaireAF.Name = "lblCoutGrandTotSommaireAF"
        Me.lblCoutGrandTotSommaireAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutGrandTotSommaireAF.StylePriority.UseFont = False
        Me.lblCoutGrandTotSommaireAF.StylePriority.UseTextAlignment = False
        Me.DetailReportPAN.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailPAN, Me.GroupHeaderPAN, Me.GroupFooterPAN, Me.GroupHeaderSommairePAN, Me.ReportHeaderPAN, Me.ReportFooterSommairePAN})
        Me.DetailReportPAN.Level = 5
        Me.DetailReportPAN.Name = "DetailReportPAN"
        Me.DetailReportPAN.PrintOnEmptyDataSource = False
        Me.DetailPAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblDateDebutPAN, Me.lblHreDebutPAN, Me.lblDateFinPAN, Me.lblHreFinPAN, Me.lblHreArretPAN, Me.lblRefPAN, Me.lblDescriptionPAN, Me.lblCoutPAN, Me.lblOdometrePAN})
        resources.ApplyResources(Me.DetailPAN, "DetailPAN")
        Me.DetailPAN.Name = "DetailPAN"
        resources.ApplyResources(Me.lblDateDebutPAN, "lblDateDebutPAN")
        Me.lblDateDebutPAN.Name = "lblDateDebutPAN"
        Me.lblDateDebutPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblHreDebutPAN, "lblHreDebutPAN")
        Me.lblHreDebutPAN.Name = "lblHreDebutPAN"
        Me.lblHreDebutPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblDateFinPAN, "lblDateFinPAN")
        Me.lblDateFinPAN.Name = "lblDateFinPAN"
        Me.lblDateFinPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblHreFinPAN, "lblHreFinPAN")
        Me.lblHreFinPAN.Name = "lblHreFinPAN"
        Me.lblHreFinPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblHreArretPAN, "lblHreArretPAN")
        Me.lblHreArretPAN.Name = "lblHreArretPAN"
        Me.lblHreArretPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHreArretPAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblRefPAN, "lblRefPAN")
        Me.lblRefPAN.Name = "lblRefPAN"
        Me.lblRefPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefPAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDescriptionPAN, "lblDescriptionPAN")
        Me.lblDescriptionPAN.Name = "lblDescriptionPAN"
        Me.lblDescriptionPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblCoutPAN, "lblCoutPAN")
        Me.lblCoutPAN.Name = "lblCoutPAN"
        Me.lblCoutPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutPAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblOdometrePAN, "lblOdometrePAN")
        Me.lblOdometrePAN.Name = "lblOdometrePAN"
        Me.lblOdometrePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometrePAN.StylePriority.UseTextAlignment = False
        Me.GroupHeaderPAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine24, Me.XrLabel56, Me.XrLabel55, Me.XrLabel58, Me.XrLabel57, Me.XrLabel37, Me.XrLine21, Me.XrLabel53, Me.XrLabel38, Me.lblGroupePAN, Me.XrLabel35})
        resources.ApplyResources(Me.GroupHeaderPAN, "GroupHeaderPAN")
        Me.GroupHeaderPAN.KeepTogether = True
        Me.GroupHeaderPAN.Name = "GroupHeaderPAN"
        resources.ApplyResources(Me.XrLine24, "XrLine24")
        Me.XrLine24.Name = "XrLine24"
        Me.XrLabel56.CanGrow = False
        resources.ApplyResources(Me.XrLabel56, "XrLabel56")
        Me.XrLabel56.Name = "XrLabel56"
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.StylePriority.UseForeColor = False
        Me.XrLabel56.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel55, "XrLabel55")
        Me.XrLabel55.Name = "XrLabel55"
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseForeColor = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        Me.XrLabel58.CanGrow = False
        resources.ApplyResources(Me.XrLabel58, "XrLabel58")
        Me.XrLabel58.Name = "XrLabel58"
        Me.XrLabel58.StylePriority.UseFont = False
        Me.XrLabel58.StylePriority.UseForeColor = False
        Me.XrLabel58.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel57, "XrLabel57")
        Me.XrLabel57.Name = "XrLabel57"
        Me.XrLabel57.StylePriority.UseFont = False
        Me.XrLabel57.StylePriority.UseForeColor = False
        Me.XrLabel57.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel37, "XrLabel37")
        Me.XrLabel37.Name = "XrLabel37"
        Me.XrLabel37.StylePriority.UseFont = False
        Me.XrLabel37.StylePriority.UseForeColor = False
        Me.XrLabel37.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine21, "XrLine21")
        Me.XrLine21.Name = "XrLine21"
        Me.XrLabel53.CanGrow = False
        resources.ApplyResources(Me.XrLabel53, "XrLabel53")
        Me.XrLabel53.Name = "XrLabel53"
        Me.XrLabel53.StylePriority.UseFont = False
        Me.XrLabel53.StylePriority.UseForeColor = False
        Me.XrLabel53.StylePriority.UseTextAlignment = False
        Me.XrLabel38.CanGrow = False
        resources.ApplyResources(Me.XrLabel38, "XrLabel38")
        Me.XrLabel38.Name = "XrLabel38"
        Me.XrLabel38.StylePriority.UseFont = False
        Me.XrLabel38.StylePriority.UseForeColor = False
        Me.XrLabel38.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblGroupePAN, "lblGroupePAN")
        Me.lblGroupePAN.Name = "lblGroupePAN"
        Me.lblGroupePAN.StylePriority.UseFont = False
        resources.ApplyResources(Me.XrLabel35, "XrLabel35")
        Me.XrLabel35.Name = "XrLabel35"
        Me.XrLabel35.StylePriority.UseFont = False
        Me.XrLabel35.StylePriority.UseForeColor = False
        Me.XrLabel35.StylePriority.UseTextAlignment = False
        Me.GroupFooterPAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblHreArretTotGroupePAN, Me.XrLabel60, Me.XrLine25, Me.lblCoutTotGroupePAN})
        resources.ApplyResources(Me.GroupFooterPAN, "GroupFooterPAN")
        Me.GroupFooterPAN.Name = "GroupFooterPAN"
        resources.ApplyResources(Me.lblHreArretTotGroupePAN, "lblHreArretTotGroupePAN")
        Me.lblHreArretTotGroupePAN.Name = "lblHreArretTotGroupePAN"
        Me.lblHreArretTotGroupePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHreArretTotGroupePAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel60, "XrLabel60")
        Me.XrLabel60.Name = "XrLabel60"
        Me.XrLabel60.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel60.StylePriority.UseFont = False
        Me.XrLabel60.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine25, "XrLine25")
        Me.XrLine25.Name = "XrLine25"
        resources.ApplyResources(Me.lblCoutTotGroupePAN, "lblCoutTotGroupePAN")
        Me.lblCoutTotGroupePAN.Name = "lblCoutTotGroupePAN"
        Me.lblCoutTotGroupePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupePAN.StylePriority.UseTextAlignment = False
        Me.GroupHeaderSommairePAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommairePAN, Me.lblGroupeSommairePAN})
        resources.ApplyResources(Me.GroupHeaderSommairePAN, "GroupHeaderSommairePAN")
        Me.GroupHeaderSommairePAN.Level = 1
        Me.GroupHeaderSommairePAN.Name = "GroupHeaderSommairePAN"
        resources.ApplyResources(Me.lblCoutTotSommairePAN, "lblCoutTotSommairePAN")
        Me.lblCoutTotSommairePAN.Name = "lblCoutTotSommairePAN"
        Me.lblCoutTotSommairePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommairePAN.StylePriority.UseFont = False
        Me.lblCoutTotSommairePAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblGroupeSommairePAN, "lblGroupeSommairePAN")
        Me.lblGroupeSommairePAN.Name = "lblGroupeSommairePAN"
        Me.lblGroupeSommairePAN.StylePriority.UseFont = False
        Me.ReportHeaderPAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LineHeaderSommairePAN, Me.XrLabel33})
        resources.ApplyResources(Me.ReportHeaderPAN, "ReportHeaderPAN")
        Me.ReportHeaderPAN.Name = "ReportHeaderPAN"
        resources.ApplyResources(Me.LineHeaderSommairePAN, "LineHeaderSommairePAN")
        Me.LineHeaderSommairePAN.Name = "LineHeaderSommairePAN"
        resources.ApplyResources(Me.XrLabel33, "XrLabel33")
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.StylePriority.UseFont = False
        Me.XrLabel33.StylePriority.UseForeColor = False
        Me.ReportFooterSommairePAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine26, Me.lblCoutGrandTotSommairePAN})
        resources.ApplyResources(Me.ReportFooterSommairePAN, "ReportFooterSommairePAN")
        Me.ReportFooterSommairePAN.Name = "ReportFooterSommairePAN"
        resources.ApplyResources(Me.XrLine26, "XrLine26")
        Me.XrLine26.Name = "XrLine26"
        resources.ApplyResources(Me.lblCoutGrandTotSommairePAN, "lblCoutGrandTotSommairePAN")
        Me.lblCoutGrandTotSommairePAN.Name = "lblCoutGrandTotSommairePAN"
        Me.lblCoutGrandTotSommairePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutGrandTotSommairePAN.StylePriority.UseFont = False
        Me.lblCoutGrandTotSommairePAN.StylePriority.UseTextAlignment = False
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCritPeriode, Me.lblCritEmployes, Me.XrLine3, Me.XrPageInfo3, Me.XrPageInfo1, Me.lblTitre, Me.lblAffCritere, Me.lblHeader})
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
        resources.ApplyResources(Me.lblCritPeriode, "lblCritPeriode")
        Me.lblCritPeriode.Name = "lblCritPeriode"
        Me.lblCritPeriode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritPeriode.StylePriority.UseFont = False
        resources.ApplyResources(Me.lblCritEmployes, "lblCritEmployes")
        Me.lblCritEmployes.Name = "lblCritEmployes"
        Me.lblCritEmployes.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritEmployes.StylePriority.UseFont = False
        resources.ApplyResources(Me.XrLine3, "XrLine3")
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.StylePriority.UseBorderColor = False
        Me.XrLine3.StylePriority.UseForeColor = False
        resources.ApplyResources(Me.XrPageInfo3, "XrPageInfo3")
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo3.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrPageInfo1, "XrPageInfo1")
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblTitre, "lblTitre")
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.StylePriority.UseFont = False
        resources.ApplyResources(Me.lblAffCritere, "lblAffCritere")
        Me.lblAffCritere.Name = "lblAffCritere"
        Me.lblAffCritere.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffCritere.StylePriority.UseFont = False
        Me.lblHeader.Borders = DevExpress.XtraPrinting.BorderSide.None
        resources.ApplyResources(Me.lblHeader, "lblHeader")
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHeader.StylePriority.UseBorders = False
        Me.lblHeader.StylePriority.UseFont = False
        Me.lblHeader.StylePriority.UseTextAlignment = False
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.XrPageInfo2, Me.lblFooter})
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        Me.PageFooter.Name = "PageFooter"
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.StylePriority.UseBorderColor = False
        Me.XrLine1.StylePriority.UseForeColor = False
        resources.ApplyResources(Me.XrPageInfo2, "XrPageInfo2")
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.lblFooter.Borders = DevExpress.XtraPrinting.BorderSide.None
        resources.ApplyResources(Me.lblFooter, "lblFooter")
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblFooter.StylePriority.UseBorders = False
        Me.lblFooter.StylePriority.UseFont = False
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel76, Me.lblCoutTotRapportPA, Me.lblCoutTotRapportAF, Me.XrLabel77, Me.lblCoutTotRapportGRANDTOTAL, Me.XrLabel79, Me.lblCoutTotRapportPAN, Me.XrLabel69, Me.lblCoutTotRapportPV, Me.XrLabel67, Me.lblCoutTotRapportENT, Me.XrLabel73, Me.lblCoutTotRapportPE, Me.XrLabel71})
        resources.ApplyResources(Me.ReportFooter, "ReportFooter")
        Me.ReportFooter.KeepTogether = True
        Me.ReportFooter.Name = "ReportFooter"
        resources.ApplyResources(Me.XrLabel76, "XrLabel76")
        Me.XrLabel76.Name = "XrLabel76"
        Me.XrLabel76.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel76.StylePriority.UseFont = False
        Me.XrLabel76.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotRapportPA, "lblCoutTotRapportPA")
        Me.lblCoutTotRapportPA.Name = "lblCoutTotRapportPA"
        Me.lblCoutTotRapportPA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotRapportPA.StylePriority.UseFont = False
        Me.lblCoutTotRapportPA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotRapportAF, "lblCoutTotRapportAF")
        Me.lblCoutTotRapportAF.Name = "lblCoutTotRapportAF"
        Me.lblCoutTotRapportAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotRapportAF.StylePriority.UseFont = False
        Me.lblCoutTotRapportAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel77, "XrLabel77")
        Me.XrLabel77.Name = "XrLabel77"
        Me.XrLabel77.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel77.StylePriority.UseFont = False
        Me.XrLabel77.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotRapportGRANDTOTAL, "lblCoutTotRapportGRANDTOTAL")
        Me.lblCoutTotRapportGRANDTOTAL.Name = "lblCoutTotRapportGRANDTOTAL"
        Me.lblCoutTotRapportGRANDTOTAL.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotRapportGRANDTOTAL.StylePriority.UseFont = False
        Me.lblCoutTotRapportGRANDTOTAL.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel79, "XrLabel79")
        Me.XrLabel79.Name = "XrLabel79"
        Me.XrLabel79.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel79.StylePriority.UseFont = False
        Me.XrLabel79.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotRapportPAN, "lblCoutTotRapportPAN")
        Me.lblCoutTotRapportPAN.Name = "lblCoutTotRapportPAN"
        Me.lblCoutTotRapportPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotRapportPAN.StylePriority.UseFont = False
        Me.lblCoutTotRapportPAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel69, "XrLabel69")
        Me.XrLabel69.Name = "XrLabel69"
        Me.XrLabel69.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel69.StylePriority.UseFont = False
        Me.XrLabel69.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotRapportPV, "lblCoutTotRapportPV")
        Me.lblCoutTotRapportPV.Name = "lblCoutTotRapportPV"
        Me.lblCoutTotRapportPV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotRapportPV.StylePriority.UseFont = False
        Me.lblCoutTotRapportPV.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel67, "XrLabel67")
        Me.XrLabel67.Name = "XrLabel67"
        Me.XrLabel67.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel67.StylePriority.UseFont = False
        Me.XrLabel67.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotRapportENT, "lblCoutTotRapportENT")
        Me.lblCoutTotRapportENT.Name = "lblCoutTotRapportENT"
        Me.lblCoutTotRapportENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotRapportENT.StylePriority.UseFont = False
        Me.lblCoutTotRapportENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel73, "XrLabel73")
        Me.XrLabel73.Name = "XrLabel73"
        Me.XrLabel73.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel73.StylePriority.UseFont = False
        Me.XrLabel73.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotRapportPE, "lblCoutTotRapportPE")
        Me.lblCoutTotRapportPE.Name = "lblCoutTotRapportPE"
        Me.lblCoutTotRapportPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotRapportPE.StylePriority.UseFont = False
        Me.lblCoutTotRapportPE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel71, "XrLabel71")
        Me.XrLabel71.Name = "XrLabel71"
        Me.XrLabel71.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel71.StylePriority.UseFont = False
        Me.XrLabel71.StylePriority.UseTextAlignment = False
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.DetailReportPV, Me.DetailReportENT, Me.DetailReportPE, Me.DetailReportPA, Me.DetailReportAF, Me.DetailReportPAN, Me.ReportHeader, Me.PageFooter, Me.ReportFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.Version = "11.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub


End Class
