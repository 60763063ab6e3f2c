<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrComparatifRevenusDepenses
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

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrComparatifRevenusDepenses))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.lblDifference = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotAUTRE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotLOC = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGrandTotREV = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.lblGrandTotDEP = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotPV = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine
        Me.lblAffTOT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffPAN = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffAF = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffPA = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffPE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffPV = New DevExpress.XtraReports.UI.XRLabel
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.lblAffCritere = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblCritEmployes = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCritPeriode = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        Me.lblDifference_REPORT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGrandTotREV_REPORT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblGrandTotDEP_REPORT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblDifference, Me.XrLabel12, Me.lblTotAUTRE, Me.XrLabel18, Me.lblTotLOC, Me.lblGrandTotREV, Me.XrLabel17, Me.XrLabel10, Me.XrLabel11, Me.XrLabel16, Me.XrLine1, Me.lblGrandTotDEP, Me.lblTotPAN, Me.lblTotAF, Me.lblTotPA, Me.lblTotPE, Me.lblTotENT, Me.lblTotPV, Me.XrLabel9, Me.XrLabel8, Me.XrLine5, Me.lblAffTOT, Me.lblAffPAN, Me.lblAffAF, Me.lblAffPA, Me.lblAffPE, Me.lblAffENT, Me.lblAffPV})
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'lblDifference
        '
        resources.ApplyResources(Me.lblDifference, "lblDifference")
        Me.lblDifference.Name = "lblDifference"
        Me.lblDifference.StylePriority.UseFont = False
        Me.lblDifference.StylePriority.UseForeColor = False
        Me.lblDifference.StylePriority.UseTextAlignment = False
        '
        'XrLabel12
        '
        resources.ApplyResources(Me.XrLabel12, "XrLabel12")
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseForeColor = False
        '
        'lblTotAUTRE
        '
        resources.ApplyResources(Me.lblTotAUTRE, "lblTotAUTRE")
        Me.lblTotAUTRE.Name = "lblTotAUTRE"
        Me.lblTotAUTRE.StylePriority.UseFont = False
        Me.lblTotAUTRE.StylePriority.UseForeColor = False
        Me.lblTotAUTRE.StylePriority.UseTextAlignment = False
        '
        'XrLabel18
        '
        resources.ApplyResources(Me.XrLabel18, "XrLabel18")
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.StylePriority.UseForeColor = False
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        '
        'lblTotLOC
        '
        resources.ApplyResources(Me.lblTotLOC, "lblTotLOC")
        Me.lblTotLOC.Name = "lblTotLOC"
        Me.lblTotLOC.StylePriority.UseFont = False
        Me.lblTotLOC.StylePriority.UseForeColor = False
        Me.lblTotLOC.StylePriority.UseTextAlignment = False
        '
        'lblGrandTotREV
        '
        resources.ApplyResources(Me.lblGrandTotREV, "lblGrandTotREV")
        Me.lblGrandTotREV.Name = "lblGrandTotREV"
        Me.lblGrandTotREV.StylePriority.UseFont = False
        Me.lblGrandTotREV.StylePriority.UseForeColor = False
        Me.lblGrandTotREV.StylePriority.UseTextAlignment = False
        '
        'XrLabel17
        '
        Me.XrLabel17.Borders = DevExpress.XtraPrinting.BorderSide.All
        resources.ApplyResources(Me.XrLabel17, "XrLabel17")
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.StylePriority.UseBorders = False
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseForeColor = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        '
        'XrLabel10
        '
        resources.ApplyResources(Me.XrLabel10, "XrLabel10")
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseForeColor = False
        '
        'XrLabel11
        '
        resources.ApplyResources(Me.XrLabel11, "XrLabel11")
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseForeColor = False
        '
        'XrLabel16
        '
        resources.ApplyResources(Me.XrLabel16, "XrLabel16")
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseForeColor = False
        '
        'XrLine1
        '
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        '
        'lblGrandTotDEP
        '
        resources.ApplyResources(Me.lblGrandTotDEP, "lblGrandTotDEP")
        Me.lblGrandTotDEP.Name = "lblGrandTotDEP"
        Me.lblGrandTotDEP.StylePriority.UseFont = False
        Me.lblGrandTotDEP.StylePriority.UseForeColor = False
        Me.lblGrandTotDEP.StylePriority.UseTextAlignment = False
        '
        'lblTotPAN
        '
        resources.ApplyResources(Me.lblTotPAN, "lblTotPAN")
        Me.lblTotPAN.Name = "lblTotPAN"
        Me.lblTotPAN.StylePriority.UseFont = False
        Me.lblTotPAN.StylePriority.UseForeColor = False
        Me.lblTotPAN.StylePriority.UseTextAlignment = False
        '
        'lblTotAF
        '
        resources.ApplyResources(Me.lblTotAF, "lblTotAF")
        Me.lblTotAF.Name = "lblTotAF"
        Me.lblTotAF.StylePriority.UseFont = False
        Me.lblTotAF.StylePriority.UseForeColor = False
        Me.lblTotAF.StylePriority.UseTextAlignment = False
        '
        'lblTotPA
        '
        resources.ApplyResources(Me.lblTotPA, "lblTotPA")
        Me.lblTotPA.Name = "lblTotPA"
        Me.lblTotPA.StylePriority.UseFont = False
        Me.lblTotPA.StylePriority.UseForeColor = False
        Me.lblTotPA.StylePriority.UseTextAlignment = False
        '
        'lblTotPE
        '
        resources.ApplyResources(Me.lblTotPE, "lblTotPE")
        Me.lblTotPE.Name = "lblTotPE"
        Me.lblTotPE.StylePriority.UseFont = False
        Me.lblTotPE.StylePriority.UseForeColor = False
        Me.lblTotPE.StylePriority.UseTextAlignment = False
        '
        'lblTotENT
        '
        resources.ApplyResources(Me.lblTotENT, "lblTotENT")
        Me.lblTotENT.Name = "lblTotENT"
        Me.lblTotENT.StylePriority.UseFont = False
        Me.lblTotENT.StylePriority.UseForeColor = False
        Me.lblTotENT.StylePriority.UseTextAlignment = False
        '
        'lblTotPV
        '
        resources.ApplyResources(Me.lblTotPV, "lblTotPV")
        Me.lblTotPV.Name = "lblTotPV"
        Me.lblTotPV.StylePriority.UseFont = False
        Me.lblTotPV.StylePriority.UseForeColor = False
        Me.lblTotPV.StylePriority.UseTextAlignment = False
        '
        'XrLabel9
        '
        resources.ApplyResources(Me.XrLabel9, "XrLabel9")
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseForeColor = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        '
        'XrLabel8
        '
        Me.XrLabel8.Borders = DevExpress.XtraPrinting.BorderSide.All
        resources.ApplyResources(Me.XrLabel8, "XrLabel8")
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        '
        'XrLine5
        '
        resources.ApplyResources(Me.XrLine5, "XrLine5")
        Me.XrLine5.Name = "XrLine5"
        '
        'lblAffTOT
        '
        resources.ApplyResources(Me.lblAffTOT, "lblAffTOT")
        Me.lblAffTOT.Name = "lblAffTOT"
        Me.lblAffTOT.StylePriority.UseFont = False
        Me.lblAffTOT.StylePriority.UseForeColor = False
        '
        'lblAffPAN
        '
        resources.ApplyResources(Me.lblAffPAN, "lblAffPAN")
        Me.lblAffPAN.Name = "lblAffPAN"
        Me.lblAffPAN.StylePriority.UseFont = False
        Me.lblAffPAN.StylePriority.UseForeColor = False
        '
        'lblAffAF
        '
        resources.ApplyResources(Me.lblAffAF, "lblAffAF")
        Me.lblAffAF.Name = "lblAffAF"
        Me.lblAffAF.StylePriority.UseFont = False
        Me.lblAffAF.StylePriority.UseForeColor = False
        '
        'lblAffPA
        '
        resources.ApplyResources(Me.lblAffPA, "lblAffPA")
        Me.lblAffPA.Name = "lblAffPA"
        Me.lblAffPA.StylePriority.UseFont = False
        Me.lblAffPA.StylePriority.UseForeColor = False
        '
        'lblAffPE
        '
        resources.ApplyResources(Me.lblAffPE, "lblAffPE")
        Me.lblAffPE.Name = "lblAffPE"
        Me.lblAffPE.StylePriority.UseFont = False
        Me.lblAffPE.StylePriority.UseForeColor = False
        '
        'lblAffENT
        '
        resources.ApplyResources(Me.lblAffENT, "lblAffENT")
        Me.lblAffENT.Name = "lblAffENT"
        Me.lblAffENT.StylePriority.UseFont = False
        Me.lblAffENT.StylePriority.UseForeColor = False
        '
        'lblAffPV
        '
        resources.ApplyResources(Me.lblAffPV, "lblAffPV")
        Me.lblAffPV.Name = "lblAffPV"
        Me.lblAffPV.StylePriority.UseFont = False
        Me.lblAffPV.StylePriority.UseForeColor = False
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblAffCritere, Me.XrLine3, Me.lblHeader, Me.XrPageInfo3, Me.XrPageInfo1, Me.lblCritEmployes, Me.lblTitre, Me.lblCritPeriode})
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
        '
        'lblAffCritere
        '
        resources.ApplyResources(Me.lblAffCritere, "lblAffCritere")
        Me.lblAffCritere.Name = "lblAffCritere"
        Me.lblAffCritere.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffCritere.StylePriority.UseFont = False
        '
        'XrLine3
        '
        resources.ApplyResources(Me.XrLine3, "XrLine3")
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.StylePriority.UseBorderColor = False
        Me.XrLine3.StylePriority.UseForeColor = False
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
        'XrPageInfo3
        '
        resources.ApplyResources(Me.XrPageInfo3, "XrPageInfo3")
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo3.StylePriority.UseTextAlignment = False
        '
        'XrPageInfo1
        '
        resources.ApplyResources(Me.XrPageInfo1, "XrPageInfo1")
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        '
        'lblCritEmployes
        '
        resources.ApplyResources(Me.lblCritEmployes, "lblCritEmployes")
        Me.lblCritEmployes.Name = "lblCritEmployes"
        Me.lblCritEmployes.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritEmployes.StylePriority.UseFont = False
        '
        'lblTitre
        '
        resources.ApplyResources(Me.lblTitre, "lblTitre")
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.StylePriority.UseFont = False
        '
        'lblCritPeriode
        '
        resources.ApplyResources(Me.lblCritPeriode, "lblCritPeriode")
        Me.lblCritPeriode.Name = "lblCritPeriode"
        Me.lblCritPeriode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritPeriode.StylePriority.UseFont = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblGroupe, Me.lblAffNomGroupe})
        resources.ApplyResources(Me.GroupHeader1, "GroupHeader1")
        Me.GroupHeader1.Name = "GroupHeader1"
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
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine2, Me.lblDifference_REPORT, Me.XrLabel20, Me.lblGrandTotREV_REPORT, Me.XrLabel15, Me.lblGrandTotDEP_REPORT, Me.XrLabel13})
        Me.ReportFooter.Name = "ReportFooter"
        '
        'XrLine2
        '
        resources.ApplyResources(Me.XrLine2, "XrLine2")
        Me.XrLine2.Name = "XrLine2"
        '
        'lblDifference_REPORT
        '
        resources.ApplyResources(Me.lblDifference_REPORT, "lblDifference_REPORT")
        Me.lblDifference_REPORT.Name = "lblDifference_REPORT"
        Me.lblDifference_REPORT.StylePriority.UseFont = False
        Me.lblDifference_REPORT.StylePriority.UseForeColor = False
        Me.lblDifference_REPORT.StylePriority.UseTextAlignment = False
        '
        'XrLabel20
        '
        resources.ApplyResources(Me.XrLabel20, "XrLabel20")
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.StylePriority.UseForeColor = False
        '
        'lblGrandTotREV_REPORT
        '
        resources.ApplyResources(Me.lblGrandTotREV_REPORT, "lblGrandTotREV_REPORT")
        Me.lblGrandTotREV_REPORT.Name = "lblGrandTotREV_REPORT"
        Me.lblGrandTotREV_REPORT.StylePriority.UseFont = False
        Me.lblGrandTotREV_REPORT.StylePriority.UseForeColor = False
        Me.lblGrandTotREV_REPORT.StylePriority.UseTextAlignment = False
        '
        'XrLabel15
        '
        resources.ApplyResources(Me.XrLabel15, "XrLabel15")
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseForeColor = False
        '
        'lblGrandTotDEP_REPORT
        '
        resources.ApplyResources(Me.lblGrandTotDEP_REPORT, "lblGrandTotDEP_REPORT")
        Me.lblGrandTotDEP_REPORT.Name = "lblGrandTotDEP_REPORT"
        Me.lblGrandTotDEP_REPORT.StylePriority.UseFont = False
        Me.lblGrandTotDEP_REPORT.StylePriority.UseForeColor = False
        Me.lblGrandTotDEP_REPORT.StylePriority.UseTextAlignment = False
        '
        'XrLabel13
        '
        resources.ApplyResources(Me.XrLabel13, "XrLabel13")
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseForeColor = False
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine4, Me.XrPageInfo2, Me.lblFooter})
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLine4
        '
        resources.ApplyResources(Me.XrLine4, "XrLine4")
        Me.XrLine4.Name = "XrLine4"
        Me.XrLine4.StylePriority.UseBorderColor = False
        Me.XrLine4.StylePriority.UseForeColor = False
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
        'xrComparatifRevenusDepenses
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.GroupHeader1, Me.ReportFooter, Me.PageFooter})
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.Version = "11.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents lblAffCritere As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblCritEmployes As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCritPeriode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffPA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffPE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffPV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffNomGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffTOT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGrandTotDEP As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTotPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTotAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTotPA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTotPE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTotENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTotPV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblTotAUTRE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTotLOC As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGrandTotREV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblDifference As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDifference_REPORT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGrandTotREV_REPORT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGrandTotDEP_REPORT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblFooter As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
End Class
