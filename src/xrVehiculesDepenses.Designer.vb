Partial Class xrVehiculesDepenses
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrVehiculesDepenses))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblCritPeriode = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCritEmployes = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffCritere = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderVE = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.LineHeaderSommaireVE = New DevExpress.XtraReports.UI.XRLine
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReport_PE = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailPE = New DevExpress.XtraReports.UI.DetailBand
        Me.lblRefPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDistancePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutUnPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblQtePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDatePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblFournisseurPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblConducteurPE = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderPE = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterPE = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblAffTotGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDistanceTotGroupePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotGroupePE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblQteTotGroupePE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine7 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupFooterSommairePE = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblCoutTotSommairePE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReport_ENT = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailENT = New DevExpress.XtraReports.UI.DetailBand
        Me.lblRefENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometreENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblEntrepriseENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblEntretienEffectueENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTechnicienENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDateENT = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderENT = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLine6 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterENT = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotGroupeENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine8 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupFooterSommaireENT = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblCoutTotSommaireENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterSommaireVE = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblCoutTotSommaireVE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine21 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel66 = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReport_AF = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailAF = New DevExpress.XtraReports.UI.DetailBand
        Me.lblCoutAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometreAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDescriptionAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDateAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblFournisseurAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblConducteurAF = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderAF = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine10 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine9 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterAF = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel35 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotGroupeAF = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine11 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupFooterSommaireAF = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblCoutTotSommaireAF = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel63 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel62 = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReport_PAN = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailPAN = New DevExpress.XtraReports.UI.DetailBand
        Me.lblDateFinPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHreFinPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDateDebutPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHreDebutPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHreArretPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometrePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDescriptionPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderPAN = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrLabel30 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel32 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel31 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel34 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine13 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine12 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterPAN = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblHreArretTotGroupePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel37 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotGroupePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine14 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupFooterSommairePAN = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblCoutTotSommairePAN = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel65 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel64 = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReport_PV = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailPV = New DevExpress.XtraReports.UI.DetailBand
        Me.lblTransactionCreePV = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefPV = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDatePV = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutPV = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderPV = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrLabel41 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel43 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine15 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel39 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine16 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupFooterPV = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel46 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine17 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutTotGroupePV = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterSommairePV = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblCoutTotSommairePV = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel53 = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReport_PA = New DevExpress.XtraReports.UI.DetailReportBand
        Me.DetailPA = New DevExpress.XtraReports.UI.DetailBand
        Me.lblFournisseurPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblMarquePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblModelePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblEntreposagePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblQtePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDatePA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometrePA = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeaderPA = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel47 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel48 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine18 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel40 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine19 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupFooterPA = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine20 = New DevExpress.XtraReports.UI.XRLine
        Me.lblCoutTotGroupePA = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterSommairePA = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblCoutTotSommairePA = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel61 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel60 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterVE = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.lblCoutTotRapportGRANDTOTAL = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel79 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel77 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel76 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportAF = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel73 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportPE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel71 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel69 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotRapportPV = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel67 = New DevExpress.XtraReports.UI.XRLabel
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine3, Me.XrPageInfo3, Me.lblCritPeriode, Me.lblCritEmployes, Me.lblAffCritere, Me.lblHeader, Me.XrPageInfo1, Me.lblTitre})
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
        resources.ApplyResources(Me.XrLine3, "XrLine3")
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.StylePriority.UseBorderColor = False
        Me.XrLine3.StylePriority.UseForeColor = False
        resources.ApplyResources(Me.XrPageInfo3, "XrPageInfo3")
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo3.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCritPeriode, "lblCritPeriode")
        Me.lblCritPeriode.Name = "lblCritPeriode"
        Me.lblCritPeriode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritPeriode.StylePriority.UseFont = False
        resources.ApplyResources(Me.lblCritEmployes, "lblCritEmployes")
        Me.lblCritEmployes.Name = "lblCritEmployes"
        Me.lblCritEmployes.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritEmployes.StylePriority.UseFont = False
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
        resources.ApplyResources(Me.XrPageInfo1, "XrPageInfo1")
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblTitre, "lblTitre")
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.StylePriority.UseFont = False
        Me.GroupHeaderVE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblAffNomGroupe, Me.lblGroupe, Me.LineHeaderSommaireVE})
        resources.ApplyResources(Me.GroupHeaderVE, "GroupHeaderVE")
        Me.GroupHeaderVE.Name = "GroupHeaderVE"
        resources.ApplyResources(Me.lblAffNomGroupe, "lblAffNomGroupe")
        Me.lblAffNomGroupe.Name = "lblAffNomGroupe"
        Me.lblAffNomGroupe.StylePriority.UseFont = False
        Me.lblAffNomGroupe.StylePriority.UseForeColor = False
        resources.ApplyResources(Me.lblGroupe, "lblGroupe")
        Me.lblGroupe.Name = "lblGroupe"
        Me.lblGroupe.StylePriority.UseFont = False
        resources.ApplyResources(Me.LineHeaderSommaireVE, "LineHeaderSommaireVE")
        Me.LineHeaderSommaireVE.Name = "LineHeaderSommaireVE"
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
        Me.DetailReport_PE.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailPE, Me.ReportHeaderPE, Me.GroupFooterPE, Me.GroupFooterSommairePE})
        Me.DetailReport_PE.FilterString = "[veNoSeq] = 1"
        Me.DetailReport_PE.Level = 2
        Me.DetailReport_PE.Name = "DetailReport_PE"
        Me.DetailReport_PE.PrintOnEmptyDataSource = False
        Me.DetailPE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblRefPE, Me.lblDistancePE, Me.lblCoutTotPE, Me.lblCoutUnPE, Me.lblQtePE, Me.lblDatePE, Me.lblFournisseurPE, Me.lblConducteurPE})
        resources.ApplyResources(Me.DetailPE, "DetailPE")
        Me.DetailPE.Name = "DetailPE"
        resources.ApplyResources(Me.lblRefPE, "lblRefPE")
        Me.lblRefPE.Name = "lblRefPE"
        Me.lblRefPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefPE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDistancePE, "lblDistancePE")
        Me.lblDistancePE.Name = "lblDistancePE"
        Me.lblDistancePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDistancePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotPE, "lblCoutTotPE")
        Me.lblCoutTotPE.Name = "lblCoutTotPE"
        Me.lblCoutTotPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotPE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutUnPE, "lblCoutUnPE")
        Me.lblCoutUnPE.Name = "lblCoutUnPE"
        Me.lblCoutUnPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutUnPE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblQtePE, "lblQtePE")
        Me.lblQtePE.Name = "lblQtePE"
        Me.lblQtePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblQtePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDatePE, "lblDatePE")
        Me.lblDatePE.Name = "lblDatePE"
        Me.lblDatePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblFournisseurPE, "lblFournisseurPE")
        Me.lblFournisseurPE.Name = "lblFournisseurPE"
        Me.lblFournisseurPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblConducteurPE, "lblConducteurPE")
        Me.lblConducteurPE.Name = "lblConducteurPE"
        Me.lblConducteurPE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReportHeaderPE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel18, Me.XrLabel17, Me.XrLabel16, Me.XrLabel15, Me.XrLabel14, Me.XrLabel2, Me.XrLine4, Me.XrLine5, Me.XrLabel1, Me.XrLabel5, Me.XrLabel4})
        resources.ApplyResources(Me.ReportHeaderPE, "ReportHeaderPE")
        Me.ReportHeaderPE.KeepTogether = True
        Me.ReportHeaderPE.Name = "ReportHeaderPE"
        Me.XrLabel18.CanGrow = False
        resources.ApplyResources(Me.XrLabel18, "XrLabel18")
        Me.XrLabel18.Multiline = True
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.StylePriority.UseForeColor = False
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        Me.XrLabel17.CanGrow = False
        resources.ApplyResources(Me.XrLabel17, "XrLabel17")
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseForeColor = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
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
        Me.XrLabel14.CanGrow = False
        resources.ApplyResources(Me.XrLabel14, "XrLabel14")
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseForeColor = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel2, "XrLabel2")
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseForeColor = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine4, "XrLine4")
        Me.XrLine4.Name = "XrLine4"
        resources.ApplyResources(Me.XrLine5, "XrLine5")
        Me.XrLine5.Name = "XrLine5"
        Me.XrLabel1.CanGrow = False
        resources.ApplyResources(Me.XrLabel1, "XrLabel1")
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel5.CanGrow = False
        resources.ApplyResources(Me.XrLabel5, "XrLabel5")
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel4.CanGrow = False
        resources.ApplyResources(Me.XrLabel4, "XrLabel4")
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.GroupFooterPE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblAffTotGroupe, Me.lblDistanceTotGroupePE, Me.lblCoutTotGroupePE, Me.lblQteTotGroupePE, Me.XrLine7})
        resources.ApplyResources(Me.GroupFooterPE, "GroupFooterPE")
        Me.GroupFooterPE.KeepTogether = True
        Me.GroupFooterPE.Name = "GroupFooterPE"
        resources.ApplyResources(Me.lblAffTotGroupe, "lblAffTotGroupe")
        Me.lblAffTotGroupe.Name = "lblAffTotGroupe"
        Me.lblAffTotGroupe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffTotGroupe.StylePriority.UseFont = False
        Me.lblAffTotGroupe.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDistanceTotGroupePE, "lblDistanceTotGroupePE")
        Me.lblDistanceTotGroupePE.Name = "lblDistanceTotGroupePE"
        Me.lblDistanceTotGroupePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDistanceTotGroupePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotGroupePE, "lblCoutTotGroupePE")
        Me.lblCoutTotGroupePE.Name = "lblCoutTotGroupePE"
        Me.lblCoutTotGroupePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblQteTotGroupePE, "lblQteTotGroupePE")
        Me.lblQteTotGroupePE.Name = "lblQteTotGroupePE"
        Me.lblQteTotGroupePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblQteTotGroupePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine7, "XrLine7")
        Me.XrLine7.Name = "XrLine7"
        Me.GroupFooterSommairePE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommairePE, Me.XrLabel59, Me.XrLabel56})
        resources.ApplyResources(Me.GroupFooterSommairePE, "GroupFooterSommairePE")
        Me.GroupFooterSommairePE.Level = 1
        Me.GroupFooterSommairePE.Name = "GroupFooterSommairePE"
        resources.ApplyResources(Me.lblCoutTotSommairePE, "lblCoutTotSommairePE")
        Me.lblCoutTotSommairePE.Name = "lblCoutTotSommairePE"
        Me.lblCoutTotSommairePE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommairePE.StylePriority.UseFont = False
        Me.lblCoutTotSommairePE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel59, "XrLabel59")
        Me.XrLabel59.Name = "XrLabel59"
        Me.XrLabel59.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel59.StylePriority.UseFont = False
        Me.XrLabel59.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel56, "XrLabel56")
        Me.XrLabel56.Name = "XrLabel56"
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.StylePriority.UseForeColor = False
        Me.XrLabel56.StylePriority.UseTextAlignment = False
        Me.DetailReport_ENT.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailENT, Me.ReportHeaderENT, Me.GroupFooterENT, Me.GroupFooterSommaireENT})
        Me.DetailReport_ENT.Level = 1
        Me.DetailReport_ENT.Name = "DetailReport_ENT"
        Me.DetailReport_ENT.PrintOnEmptyDataSource = False
        Me.DetailENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblRefENT, Me.lblOdometreENT, Me.lblCoutENT, Me.lblEntrepriseENT, Me.lblEntretienEffectueENT, Me.lblTechnicienENT, Me.lblDateENT})
        resources.ApplyResources(Me.DetailENT, "DetailENT")
        Me.DetailENT.Name = "DetailENT"
        resources.ApplyResources(Me.lblRefENT, "lblRefENT")
        Me.lblRefENT.Name = "lblRefENT"
        Me.lblRefENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblOdometreENT, "lblOdometreENT")
        Me.lblOdometreENT.Name = "lblOdometreENT"
        Me.lblOdometreENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometreENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutENT, "lblCoutENT")
        Me.lblCoutENT.Name = "lblCoutENT"
        Me.lblCoutENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblEntrepriseENT, "lblEntrepriseENT")
        Me.lblEntrepriseENT.Name = "lblEntrepriseENT"
        Me.lblEntrepriseENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblEntretienEffectueENT, "lblEntretienEffectueENT")
        Me.lblEntretienEffectueENT.Name = "lblEntretienEffectueENT"
        Me.lblEntretienEffectueENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblTechnicienENT, "lblTechnicienENT")
        Me.lblTechnicienENT.Name = "lblTechnicienENT"
        Me.lblTechnicienENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblDateENT, "lblDateENT")
        Me.lblDateENT.Name = "lblDateENT"
        Me.lblDateENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReportHeaderENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel12, Me.XrLabel11, Me.XrLabel10, Me.XrLabel9, Me.XrLine2, Me.XrLine6, Me.XrLabel8, Me.XrLabel3, Me.XrLabel6, Me.XrLabel7})
        resources.ApplyResources(Me.ReportHeaderENT, "ReportHeaderENT")
        Me.ReportHeaderENT.KeepTogether = True
        Me.ReportHeaderENT.Name = "ReportHeaderENT"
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
        resources.ApplyResources(Me.XrLine2, "XrLine2")
        Me.XrLine2.Name = "XrLine2"
        resources.ApplyResources(Me.XrLine6, "XrLine6")
        Me.XrLine6.Name = "XrLine6"
        resources.ApplyResources(Me.XrLabel8, "XrLabel8")
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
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
        Me.GroupFooterENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel23, Me.lblCoutTotGroupeENT, Me.XrLine8})
        resources.ApplyResources(Me.GroupFooterENT, "GroupFooterENT")
        Me.GroupFooterENT.KeepTogether = True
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
        Me.GroupFooterSommaireENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommaireENT, Me.XrLabel58, Me.XrLabel57})
        resources.ApplyResources(Me.GroupFooterSommaireENT, "GroupFooterSommaireENT")
        Me.GroupFooterSommaireENT.Level = 1
        Me.GroupFooterSommaireENT.Name = "GroupFooterSommaireENT"
        resources.ApplyResources(Me.lblCoutTotSommaireENT, "lblCoutTotSommaireENT")
        Me.lblCoutTotSommaireENT.Name = "lblCoutTotSommaireENT"
        Me.lblCoutTotSommaireENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommaireENT.StylePriority.UseFont = False
        Me.lblCoutTotSommaireENT.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel58, "XrLabel58")
        Me.XrLabel58.Name = "XrLabel58"
        Me.XrLabel58.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel58.StylePriority.UseFont = False
        Me.XrLabel58.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel57, "XrLabel57")
        Me.XrLabel57.Name = "XrLabel57"
        Me.XrLabel57.StylePriority.UseFont = False
        Me.XrLabel57.StylePriority.UseForeColor = False
        Me.XrLabel57.StylePriority.UseTextAlignment = False
        Me.GroupFooterSommaireVE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommaireVE, Me.XrLine21, Me.XrLabel66})
        resources.ApplyResources(Me.GroupFooterSommaireVE, "GroupFooterSommaireVE")
        Me.GroupFooterSommaireVE.Name = "GroupFooterSommaireVE"
        resources.ApplyResources(Me.lblCoutTotSommaireVE, "lblCoutTotSommaireVE")
        Me.lblCoutTotSommaireVE.Name = "lblCoutTotSommaireVE"
        Me.lblCoutTotSommaireVE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommaireVE.StylePriority.UseFont = False
        Me.lblCoutTotSommaireVE.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine21, "XrLine21")
        Me.XrLine21.Name = "XrLine21"
        resources.ApplyResources(Me.XrLabel66, "XrLabel66")
        Me.XrLabel66.Name = "XrLabel66"
        Me.XrLabel66.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel66.StylePriority.UseFont = False
        Me.XrLabel66.StylePriority.UseTextAlignment = False
        Me.DetailReport_AF.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailAF, Me.ReportHeaderAF, Me.GroupFooterAF, Me.GroupFooterSommaireAF})
        Me.DetailReport_AF.Level = 4
        Me.DetailReport_AF.Name = "DetailReport_AF"
        Me.DetailReport_AF.PrintOnEmptyDataSource = False
        Me.DetailAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutAF, Me.lblOdometreAF, Me.lblRefAF, Me.lblDescriptionAF, Me.lblDateAF, Me.lblFournisseurAF, Me.lblConducteurAF})
        resources.ApplyResources(Me.DetailAF, "DetailAF")
        Me.DetailAF.Name = "DetailAF"
        resources.ApplyResources(Me.lblCoutAF, "lblCoutAF")
        Me.lblCoutAF.Name = "lblCoutAF"
        Me.lblCoutAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblOdometreAF, "lblOdometreAF")
        Me.lblOdometreAF.Name = "lblOdometreAF"
        Me.lblOdometreAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometreAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblRefAF, "lblRefAF")
        Me.lblRefAF.Name = "lblRefAF"
        Me.lblRefAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDescriptionAF, "lblDescriptionAF")
        Me.lblDescriptionAF.Name = "lblDescriptionAF"
        Me.lblDescriptionAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblDateAF, "lblDateAF")
        Me.lblDateAF.Name = "lblDateAF"
        Me.lblDateAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblFournisseurAF, "lblFournisseurAF")
        Me.lblFournisseurAF.Name = "lblFournisseurAF"
        Me.lblFournisseurAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblConducteurAF, "lblConducteurAF")
        Me.lblConducteurAF.Name = "lblConducteurAF"
        Me.lblConducteurAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReportHeaderAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel24, Me.XrLabel22, Me.XrLabel26, Me.XrLabel25, Me.XrLine10, Me.XrLabel20, Me.XrLabel19, Me.XrLine9, Me.XrLabel21, Me.XrLabel13})
        resources.ApplyResources(Me.ReportHeaderAF, "ReportHeaderAF")
        Me.ReportHeaderAF.KeepTogether = True
        Me.ReportHeaderAF.Name = "ReportHeaderAF"
        Me.XrLabel24.CanGrow = False
        resources.ApplyResources(Me.XrLabel24, "XrLabel24")
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.StylePriority.UseFont = False
        Me.XrLabel24.StylePriority.UseForeColor = False
        Me.XrLabel24.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel22, "XrLabel22")
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.StylePriority.UseFont = False
        Me.XrLabel22.StylePriority.UseForeColor = False
        Me.XrLabel22.StylePriority.UseTextAlignment = False
        Me.XrLabel26.CanGrow = False
        resources.ApplyResources(Me.XrLabel26, "XrLabel26")
        Me.XrLabel26.Name = "XrLabel26"
        Me.XrLabel26.StylePriority.UseFont = False
        Me.XrLabel26.StylePriority.UseForeColor = False
        Me.XrLabel26.StylePriority.UseTextAlignment = False
        Me.XrLabel25.CanGrow = False
        resources.ApplyResources(Me.XrLabel25, "XrLabel25")
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.StylePriority.UseFont = False
        Me.XrLabel25.StylePriority.UseForeColor = False
        Me.XrLabel25.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine10, "XrLine10")
        Me.XrLine10.Name = "XrLine10"
        resources.ApplyResources(Me.XrLabel20, "XrLabel20")
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.StylePriority.UseForeColor = False
        Me.XrLabel20.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel19, "XrLabel19")
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.StylePriority.UseForeColor = False
        Me.XrLabel19.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine9, "XrLine9")
        Me.XrLine9.Name = "XrLine9"
        resources.ApplyResources(Me.XrLabel21, "XrLabel21")
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.StylePriority.UseForeColor = False
        Me.XrLabel21.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel13, "XrLabel13")
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseForeColor = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.GroupFooterAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel35, Me.lblCoutTotGroupeAF, Me.XrLine11})
        resources.ApplyResources(Me.GroupFooterAF, "GroupFooterAF")
        Me.GroupFooterAF.KeepTogether = True
        Me.GroupFooterAF.Name = "GroupFooterAF"
        resources.ApplyResources(Me.XrLabel35, "XrLabel35")
        Me.XrLabel35.Name = "XrLabel35"
        Me.XrLabel35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel35.StylePriority.UseFont = False
        Me.XrLabel35.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotGroupeAF, "lblCoutTotGroupeAF")
        Me.lblCoutTotGroupeAF.Name = "lblCoutTotGroupeAF"
        Me.lblCoutTotGroupeAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupeAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine11, "XrLine11")
        Me.XrLine11.Name = "XrLine11"
        Me.GroupFooterSommaireAF.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommaireAF, Me.XrLabel63, Me.XrLabel62})
        resources.ApplyResources(Me.GroupFooterSommaireAF, "GroupFooterSommaireAF")
        Me.GroupFooterSommaireAF.Level = 1
        Me.GroupFooterSommaireAF.Name = "GroupFooterSommaireAF"
        resources.ApplyResources(Me.lblCoutTotSommaireAF, "lblCoutTotSommaireAF")
        Me.lblCoutTotSommaireAF.Name = "lblCoutTotSommaireAF"
        Me.lblCoutTotSommaireAF.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommaireAF.StylePriority.UseFont = False
        Me.lblCoutTotSommaireAF.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel63, "XrLabel63")
        Me.XrLabel63.Name = "XrLabel63"
        Me.XrLabel63.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel63.StylePriority.UseFont = False
        Me.XrLabel63.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel62, "XrLabel62")
        Me.XrLabel62.Name = "XrLabel62"
        Me.XrLabel62.StylePriority.UseFont = False
        Me.XrLabel62.StylePriority.UseForeColor = False
        Me.XrLabel62.StylePriority.UseTextAlignment = False
        Me.DetailReport_PAN.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailPAN, Me.ReportHeaderPAN, Me.GroupFooterPAN, Me.GroupFooterSommairePAN})
        Me.DetailReport_PAN.Level = 5
        Me.DetailReport_PAN.Name = "DetailReport_PAN"
        Me.DetailReport_PAN.PrintOnEmptyDataSource = False
        Me.DetailPAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblDateFinPAN, Me.lblHreFinPAN, Me.lblDateDebutPAN, Me.lblHreDebutPAN, Me.lblHreArretPAN, Me.lblCoutPAN, Me.lblOdometrePAN, Me.lblRefPAN, Me.lblDescriptionPAN})
        resources.ApplyResources(Me.DetailPAN, "DetailPAN")
        Me.DetailPAN.Name = "DetailPAN"
        resources.ApplyResources(Me.lblDateFinPAN, "lblDateFinPAN")
        Me.lblDateFinPAN.Name = "lblDateFinPAN"
        Me.lblDateFinPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblHreFinPAN, "lblHreFinPAN")
        Me.lblHreFinPAN.Name = "lblHreFinPAN"
        Me.lblHreFinPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblDateDebutPAN, "lblDateDebutPAN")
        Me.lblDateDebutPAN.Name = "lblDateDebutPAN"
        Me.lblDateDebutPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblHreDebutPAN, "lblHreDebutPAN")
        Me.lblHreDebutPAN.Name = "lblHreDebutPAN"
        Me.lblHreDebutPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblHreArretPAN, "lblHreArretPAN")
        Me.lblHreArretPAN.Name = "lblHreArretPAN"
        Me.lblHreArretPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHreArretPAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutPAN, "lblCoutPAN")
        Me.lblCoutPAN.Name = "lblCoutPAN"
        Me.lblCoutPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutPAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblOdometrePAN, "lblOdometrePAN")
        Me.lblOdometrePAN.Name = "lblOdometrePAN"
        Me.lblOdometrePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometrePAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblRefPAN, "lblRefPAN")
        Me.lblRefPAN.Name = "lblRefPAN"
        Me.lblRefPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefPAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDescriptionPAN, "lblDescriptionPAN")
        Me.lblDescriptionPAN.Name = "lblDescriptionPAN"
        Me.lblDescriptionPAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReportHeaderPAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel30, Me.XrLabel28, Me.XrLabel32, Me.XrLabel31, Me.XrLabel34, Me.XrLabel33, Me.XrLine13, Me.XrLabel29, Me.XrLine12, Me.XrLabel27})
        resources.ApplyResources(Me.ReportHeaderPAN, "ReportHeaderPAN")
        Me.ReportHeaderPAN.KeepTogether = True
        Me.ReportHeaderPAN.Name = "ReportHeaderPAN"
        Me.XrLabel30.CanGrow = False
        resources.ApplyResources(Me.XrLabel30, "XrLabel30")
        Me.XrLabel30.Name = "XrLabel30"
        Me.XrLabel30.StylePriority.UseFont = False
        Me.XrLabel30.StylePriority.UseForeColor = False
        Me.XrLabel30.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel28, "XrLabel28")
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.StylePriority.UseFont = False
        Me.XrLabel28.StylePriority.UseForeColor = False
        Me.XrLabel28.StylePriority.UseTextAlignment = False
        Me.XrLabel32.CanGrow = False
        resources.ApplyResources(Me.XrLabel32, "XrLabel32")
        Me.XrLabel32.Name = "XrLabel32"
        Me.XrLabel32.StylePriority.UseFont = False
        Me.XrLabel32.StylePriority.UseForeColor = False
        Me.XrLabel32.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel31, "XrLabel31")
        Me.XrLabel31.Name = "XrLabel31"
        Me.XrLabel31.StylePriority.UseFont = False
        Me.XrLabel31.StylePriority.UseForeColor = False
        Me.XrLabel31.StylePriority.UseTextAlignment = False
        Me.XrLabel34.CanGrow = False
        resources.ApplyResources(Me.XrLabel34, "XrLabel34")
        Me.XrLabel34.Name = "XrLabel34"
        Me.XrLabel34.StylePriority.UseFont = False
        Me.XrLabel34.StylePriority.UseForeColor = False
        Me.XrLabel34.StylePriority.UseTextAlignment = False
        Me.XrLabel33.CanGrow = False
        resources.ApplyResources(Me.XrLabel33, "XrLabel33")
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.StylePriority.UseFont = False
        Me.XrLabel33.StylePriority.UseForeColor = False
        Me.XrLabel33.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine13, "XrLine13")
        Me.XrLine13.Name = "XrLine13"
        resources.ApplyResources(Me.XrLabel29, "XrLabel29")
        Me.XrLabel29.Name = "XrLabel29"
        Me.XrLabel29.StylePriority.UseFont = False
        Me.XrLabel29.StylePriority.UseForeColor = False
        Me.XrLabel29.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine12, "XrLine12")
        Me.XrLine12.Name = "XrLine12"
        resources.ApplyResources(Me.XrLabel27, "XrLabel27")
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.StylePriority.UseFont = False
        Me.XrLabel27.StylePriority.UseForeColor = False
        Me.XrLabel27.StylePriority.UseTextAlignment = False
        Me.GroupFooterPAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblHreArretTotGroupePAN, Me.XrLabel37, Me.lblCoutTotGroupePAN, Me.XrLine14})
        resources.ApplyResources(Me.GroupFooterPAN, "GroupFooterPAN")
        Me.GroupFooterPAN.KeepTogether = True
        Me.GroupFooterPAN.Name = "GroupFooterPAN"
        resources.ApplyResources(Me.lblHreArretTotGroupePAN, "lblHreArretTotGroupePAN")
        Me.lblHreArretTotGroupePAN.Name = "lblHreArretTotGroupePAN"
        Me.lblHreArretTotGroupePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHreArretTotGroupePAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel37, "XrLabel37")
        Me.XrLabel37.Name = "XrLabel37"
        Me.XrLabel37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel37.StylePriority.UseFont = False
        Me.XrLabel37.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblCoutTotGroupePAN, "lblCoutTotGroupePAN")
        Me.lblCoutTotGroupePAN.Name = "lblCoutTotGroupePAN"
        Me.lblCoutTotGroupePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotGroupePAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine14, "XrLine14")
        Me.XrLine14.Name = "XrLine14"
        Me.GroupFooterSommairePAN.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommairePAN, Me.XrLabel65, Me.XrLabel64})
        resources.ApplyResources(Me.GroupFooterSommairePAN, "GroupFooterSommairePAN")
        Me.GroupFooterSommairePAN.Level = 1
        Me.GroupFooterSommairePAN.Name = "GroupFooterSommairePAN"
        resources.ApplyResources(Me.lblCoutTotSommairePAN, "lblCoutTotSommairePAN")
        Me.lblCoutTotSommairePAN.Name = "lblCoutTotSommairePAN"
        Me.lblCoutTotSommairePAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommairePAN.StylePriority.UseFont = False
        Me.lblCoutTotSommairePAN.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel65, "XrLabel65")
        Me.XrLabel65.Name = "XrLabel65"
        Me.XrLabel65.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel65.StylePriority.UseFont = False
        Me.XrLabel65.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel64, "XrLabel64")
        Me.XrLabel64.Name = "XrLabel64"
        Me.XrLabel64.StylePriority.UseFont = False
        Me.XrLabel64.StylePriority.UseForeColor = False
        Me.XrLabel64.StylePriority.UseTextAlignment = False
        Me.DetailReport_PV.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailPV, Me.ReportHeaderPV, Me.GroupFooterPV, Me.GroupFooterSommairePV})
        Me.DetailReport_PV.Level = 0
        Me.DetailReport_PV.Name = "DetailReport_PV"
        Me.DetailReport_PV.PrintOnEmptyDataSource = False
        Me.DetailPV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTransactionCreePV, Me.lblRefPV, Me.lblDatePV, Me.lblCoutPV})
        resources.ApplyResources(Me.DetailPV, "DetailPV")
        Me.DetailPV.Name = "DetailPV"
        resources.ApplyResources(Me.lblTransactionCreePV, "lblTransactionCreePV")
        Me.lblTransactionCreePV.Name = "lblTransactionCreePV"
        Me.lblTransactionCreePV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblRefPV, "lblRefPV")
        Me.lblRefPV.Name = "lblRefPV"
        Me.lblRefPV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefPV.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDatePV, "lblDatePV")
        Me.lblDatePV.Name = "lblDatePV"
        Me.lblDatePV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblCoutPV, "lblCoutPV")
        Me.lblCoutPV.Name = "lblCoutPV"
        Me.lblCoutPV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutPV.StylePriority.UseTextAlignment = False
        Me.ReportHeaderPV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel41, Me.XrLabel42, Me.XrLabel43, Me.XrLine15, Me.XrLabel36, Me.XrLabel39, Me.XrLine16})
        resources.ApplyResources(Me.ReportHeaderPV, "ReportHeaderPV")
        Me.ReportHeaderPV.Name = "ReportHeaderPV"
        resources.ApplyResources(Me.XrLabel41, "XrLabel41")
        Me.XrLabel41.Name = "XrLabel41"
        Me.XrLabel41.StylePriority.UseFont = False
        Me.XrLabel41.StylePriority.UseForeColor = False
        Me.XrLabel41.StylePriority.UseTextAlignment = False
        Me.XrLabel42.CanGrow = False
        resources.ApplyResources(Me.XrLabel42, "XrLabel42")
        Me.XrLabel42.Name = "XrLabel42"
        Me.XrLabel42.StylePriority.UseFont = False
        Me.XrLabel42.StylePriority.UseForeColor = False
        Me.XrLabel42.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel43, "XrLabel43")
        Me.XrLabel43.Name = "XrLabel43"
        Me.XrLabel43.StylePriority.UseFont = False
        Me.XrLabel43.StylePriority.UseForeColor = False
        Me.XrLabel43.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine15, "XrLine15")
        Me.XrLine15.Name = "XrLine15"
        resources.ApplyResources(Me.XrLabel36, "XrLabel36")
        Me.XrLabel36.Name = "XrLabel36"
        Me.XrLabel36.StylePriority.UseFont = False
        Me.XrLabel36.StylePriority.UseForeColor = False
        Me.XrLabel36.StylePriority.UseTextAlignment = False
        Me.XrLabel39.CanGrow = False
        resources.ApplyResources(Me.XrLabel39, "XrLabel39")
        Me.XrLabel39.Name = "XrLabel39"
        Me.XrLabel39.StylePriority.UseFont = False
        Me.XrLabel39.StylePriority.UseForeColor = False
        Me.XrLabel39.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine16, "XrLine16")
        Me.XrLine16.Name = "XrLine16"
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
        Me.GroupFooterSommairePV.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommairePV, Me.XrLabel55, Me.XrLabel53})
        resources.ApplyResources(Me.GroupFooterSommairePV, "GroupFooterSommairePV")
        Me.GroupFooterSommairePV.Level = 1
        Me.GroupFooterSommairePV.Name = "GroupFooterSommairePV"
        resources.ApplyResources(Me.lblCoutTotSommairePV, "lblCoutTotSommairePV")
        Me.lblCoutTotSommairePV.Name = "lblCoutTotSommairePV"
        Me.lblCoutTotSommairePV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommairePV.StylePriority.UseFont = False
        Me.lblCoutTotSommairePV.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel55, "XrLabel55")
        Me.XrLabel55.Name = "XrLabel55"
        Me.XrLabel55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel53, "XrLabel53")
        Me.XrLabel53.Name = "XrLabel53"
        Me.XrLabel53.StylePriority.UseFont = False
        Me.XrLabel53.StylePriority.UseForeColor = False
        Me.XrLabel53.StylePriority.UseTextAlignment = False
        Me.DetailReport_PA.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.DetailPA, Me.ReportHeaderPA, Me.GroupFooterPA, Me.GroupFooterSommairePA})
        Me.DetailReport_PA.Level = 3
        Me.DetailReport_PA.Name = "DetailReport_PA"
        Me.DetailReport_PA.PrintOnEmptyDataSource = False
        Me.DetailPA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblFournisseurPA, Me.lblMarquePA, Me.lblModelePA, Me.lblEntreposagePA, Me.lblQtePA, Me.lblRefPA, Me.lblDatePA, Me.lblCoutPA, Me.lblOdometrePA})
        resources.ApplyResources(Me.DetailPA, "DetailPA")
        Me.DetailPA.Name = "DetailPA"
        resources.ApplyResources(Me.lblFournisseurPA, "lblFournisseurPA")
        Me.lblFournisseurPA.Name = "lblFournisseurPA"
        Me.lblFournisseurPA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblMarquePA, "lblMarquePA")
        Me.lblMarquePA.Name = "lblMarquePA"
        Me.lblMarquePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblModelePA, "lblModelePA")
        Me.lblModelePA.Name = "lblModelePA"
        Me.lblModelePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblEntreposagePA, "lblEntreposagePA")
        Me.lblEntreposagePA.Name = "lblEntreposagePA"
        Me.lblEntreposagePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblQtePA, "lblQtePA")
        Me.lblQtePA.Name = "lblQtePA"
        Me.lblQtePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblQtePA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblRefPA, "lblRefPA")
        Me.lblRefPA.Name = "lblRefPA"
        Me.lblRefPA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefPA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblDatePA, "lblDatePA")
        Me.lblDatePA.Name = "lblDatePA"
        Me.lblDatePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        resources.ApplyResources(Me.lblCoutPA, "lblCoutPA")
        Me.lblCoutPA.Name = "lblCoutPA"
        Me.lblCoutPA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutPA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.lblOdometrePA, "lblOdometrePA")
        Me.lblOdometrePA.Name = "lblOdometrePA"
        Me.lblOdometrePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometrePA.StylePriority.UseTextAlignment = False
        Me.ReportHeaderPA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel52, Me.XrLabel51, Me.XrLabel47, Me.XrLabel45, Me.XrLabel48, Me.XrLabel50, Me.XrLabel49, Me.XrLine18, Me.XrLabel38, Me.XrLabel40, Me.XrLabel44, Me.XrLine19})
        resources.ApplyResources(Me.ReportHeaderPA, "ReportHeaderPA")
        Me.ReportHeaderPA.Name = "ReportHeaderPA"
        resources.ApplyResources(Me.XrLabel52, "XrLabel52")
        Me.XrLabel52.Name = "XrLabel52"
        Me.XrLabel52.StylePriority.UseFont = False
        Me.XrLabel52.StylePriority.UseForeColor = False
        Me.XrLabel52.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel51, "XrLabel51")
        Me.XrLabel51.Name = "XrLabel51"
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.StylePriority.UseForeColor = False
        Me.XrLabel51.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel47, "XrLabel47")
        Me.XrLabel47.Name = "XrLabel47"
        Me.XrLabel47.StylePriority.UseFont = False
        Me.XrLabel47.StylePriority.UseForeColor = False
        Me.XrLabel47.StylePriority.UseTextAlignment = False
        Me.XrLabel45.CanGrow = False
        resources.ApplyResources(Me.XrLabel45, "XrLabel45")
        Me.XrLabel45.Name = "XrLabel45"
        Me.XrLabel45.StylePriority.UseFont = False
        Me.XrLabel45.StylePriority.UseForeColor = False
        Me.XrLabel45.StylePriority.UseTextAlignment = False
        Me.XrLabel48.CanGrow = False
        resources.ApplyResources(Me.XrLabel48, "XrLabel48")
        Me.XrLabel48.Name = "XrLabel48"
        Me.XrLabel48.StylePriority.UseFont = False
        Me.XrLabel48.StylePriority.UseForeColor = False
        Me.XrLabel48.StylePriority.UseTextAlignment = False
        Me.XrLabel50.CanGrow = False
        resources.ApplyResources(Me.XrLabel50, "XrLabel50")
        Me.XrLabel50.Name = "XrLabel50"
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.StylePriority.UseForeColor = False
        Me.XrLabel50.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel49, "XrLabel49")
        Me.XrLabel49.Name = "XrLabel49"
        Me.XrLabel49.StylePriority.UseFont = False
        Me.XrLabel49.StylePriority.UseForeColor = False
        Me.XrLabel49.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine18, "XrLine18")
        Me.XrLine18.Name = "XrLine18"
        resources.ApplyResources(Me.XrLabel38, "XrLabel38")
        Me.XrLabel38.Name = "XrLabel38"
        Me.XrLabel38.StylePriority.UseFont = False
        Me.XrLabel38.StylePriority.UseForeColor = False
        Me.XrLabel38.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel40, "XrLabel40")
        Me.XrLabel40.Name = "XrLabel40"
        Me.XrLabel40.StylePriority.UseFont = False
        Me.XrLabel40.StylePriority.UseForeColor = False
        Me.XrLabel40.StylePriority.UseTextAlignment = False
        Me.XrLabel44.CanGrow = False
        resources.ApplyResources(Me.XrLabel44, "XrLabel44")
        Me.XrLabel44.Name = "XrLabel44"
        Me.XrLabel44.StylePriority.UseFont = False
        Me.XrLabel44.StylePriority.UseForeColor = False
        Me.XrLabel44.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLine19, "XrLine19")
        Me.XrLine19.Name = "XrLine19"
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
        Me.GroupFooterSommairePA.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotSommairePA, Me.XrLabel61, Me.XrLabel60})
        resources.ApplyResources(Me.GroupFooterSommairePA, "GroupFooterSommairePA")
        Me.GroupFooterSommairePA.Level = 1
        Me.GroupFooterSommairePA.Name = "GroupFooterSommairePA"
        resources.ApplyResources(Me.lblCoutTotSommairePA, "lblCoutTotSommairePA")
        Me.lblCoutTotSommairePA.Name = "lblCoutTotSommairePA"
        Me.lblCoutTotSommairePA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotSommairePA.StylePriority.UseFont = False
        Me.lblCoutTotSommairePA.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel61, "XrLabel61")
        Me.XrLabel61.Name = "XrLabel61"
        Me.XrLabel61.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel61.StylePriority.UseFont = False
        Me.XrLabel61.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrLabel60, "XrLabel60")
        Me.XrLabel60.Name = "XrLabel60"
        Me.XrLabel60.StylePriority.UseFont = False
        Me.XrLabel60.StylePriority.UseForeColor = False
        Me.XrLabel60.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.GroupFooterVE, "GroupFooterVE")
        Me.GroupFooterVE.Level = 1
        Me.GroupFooterVE.Name = "GroupFooterVE"
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCoutTotRapportGRANDTOTAL, Me.XrLabel79, Me.lblCoutTotRapportPAN, Me.XrLabel77, Me.XrLabel76, Me.lblCoutTotRapportPA, Me.lblCoutTotRapportAF, Me.XrLabel73, Me.lblCoutTotRapportPE, Me.XrLabel71, Me.lblCoutTotRapportENT, Me.XrLabel69, Me.lblCoutTotRapportPV, Me.XrLabel67})
        resources.ApplyResources(Me.ReportFooter, "ReportFooter")
        Me.ReportFooter.Name = "ReportFooter"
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
        resources.ApplyResources(Me.XrLabel77, "XrLabel77")
        Me.XrLabel77.Name = "XrLabel77"
        Me.XrLabel77.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel77.StylePriority.UseFont = False
        Me.XrLabel77.StylePriority.UseTextAlignment = False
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
        resources.ApplyResources(Me.lblCoutTotRapportENT, "lblCoutTotRapportENT")
        Me.lblCoutTotRapportENT.Name = "lblCoutTotRapportENT"
        Me.lblCoutTotRapportENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotRapportENT.StylePriority.UseFont = False
        Me.lblCoutTotRapportENT.StylePriority.UseTextAlignment = False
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
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.GroupHeaderVE, Me.PageFooter, Me.DetailReport_PE, Me.DetailReport_ENT, Me.GroupFooterSommaireVE, Me.DetailReport_AF, Me.DetailReport_PAN, Me.DetailReport_PV, Me.DetailReport_PA, Me.GroupFooterVE, Me.ReportFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.PrintOnEmptyDataSource = False
        Me.Version = "11.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
