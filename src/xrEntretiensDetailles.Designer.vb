<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrEntretiensDetailles
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the XtraReport designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the XtraReport designer
    'It can be modified using the XtraReport designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrEntretiensDetailles))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.XrLine9 = New DevExpress.XtraReports.UI.XRLine
        Me.lblTypeDepenseIE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotal = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutUn = New DevExpress.XtraReports.UI.XRLabel
        Me.lblQte = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDescription = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine8 = New DevExpress.XtraReports.UI.XRLine
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.XrLine6 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeaderENT = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrLine7 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        Me.lblEntretienENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblRefENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblOdometreENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblEntrepriseENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTechnicienENT = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDateENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffEntreprise = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffTechnicien = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblNoEmpl = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine10 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupHeaderVE = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.lblGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblCritPeriode = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCritEmployes = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffCritere = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine
        Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupFooterENT = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotalENT = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupFooterVE = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.lblAffTotalGroupeVE = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCoutTotalVE = New DevExpress.XtraReports.UI.XRLabel
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine9, Me.lblTypeDepenseIE, Me.lblCoutTotal, Me.lblCoutUn, Me.lblQte, Me.lblDescription, Me.XrLine8})
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'XrLine9
        '
        Me.XrLine9.LineDirection = DevExpress.XtraReports.UI.LineDirection.Slant
        resources.ApplyResources(Me.XrLine9, "XrLine9")
        Me.XrLine9.Name = "XrLine9"
        '
        'lblTypeDepenseIE
        '
        resources.ApplyResources(Me.lblTypeDepenseIE, "lblTypeDepenseIE")
        Me.lblTypeDepenseIE.Name = "lblTypeDepenseIE"
        Me.lblTypeDepenseIE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblCoutTotal
        '
        resources.ApplyResources(Me.lblCoutTotal, "lblCoutTotal")
        Me.lblCoutTotal.Name = "lblCoutTotal"
        Me.lblCoutTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotal.StylePriority.UseTextAlignment = False
        '
        'lblCoutUn
        '
        resources.ApplyResources(Me.lblCoutUn, "lblCoutUn")
        Me.lblCoutUn.Name = "lblCoutUn"
        Me.lblCoutUn.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutUn.StylePriority.UseTextAlignment = False
        '
        'lblQte
        '
        resources.ApplyResources(Me.lblQte, "lblQte")
        Me.lblQte.Name = "lblQte"
        Me.lblQte.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblQte.StylePriority.UseTextAlignment = False
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLine8
        '
        Me.XrLine8.LineDirection = DevExpress.XtraReports.UI.LineDirection.Slant
        resources.ApplyResources(Me.XrLine8, "XrLine8")
        Me.XrLine8.Name = "XrLine8"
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
        'XrLine6
        '
        resources.ApplyResources(Me.XrLine6, "XrLine6")
        Me.XrLine6.Name = "XrLine6"
        '
        'XrLabel9
        '
        resources.ApplyResources(Me.XrLabel9, "XrLabel9")
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseForeColor = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        '
        'XrLabel13
        '
        resources.ApplyResources(Me.XrLabel13, "XrLabel13")
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseForeColor = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        '
        'XrLabel14
        '
        resources.ApplyResources(Me.XrLabel14, "XrLabel14")
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseForeColor = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        '
        'XrLine4
        '
        resources.ApplyResources(Me.XrLine4, "XrLine4")
        Me.XrLine4.Name = "XrLine4"
        '
        'XrLabel11
        '
        resources.ApplyResources(Me.XrLabel11, "XrLabel11")
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseForeColor = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        '
        'GroupHeaderENT
        '
        Me.GroupHeaderENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine7, Me.XrLine2, Me.lblEntretienENT, Me.XrLabel1, Me.lblRefENT, Me.lblOdometreENT, Me.lblCoutENT, Me.lblEntrepriseENT, Me.lblTechnicienENT, Me.lblDateENT, Me.XrLabel5, Me.XrLabel4, Me.lblAffEntreprise, Me.lblAffTechnicien, Me.XrLabel2, Me.lblNoEmpl, Me.XrLine4, Me.XrLabel11, Me.XrLabel14, Me.XrLabel13, Me.XrLabel9, Me.XrLine6, Me.XrLabel3, Me.XrLine10})
        resources.ApplyResources(Me.GroupHeaderENT, "GroupHeaderENT")
        Me.GroupHeaderENT.Name = "GroupHeaderENT"
        '
        'XrLine7
        '
        Me.XrLine7.LineDirection = DevExpress.XtraReports.UI.LineDirection.Slant
        resources.ApplyResources(Me.XrLine7, "XrLine7")
        Me.XrLine7.Name = "XrLine7"
        '
        'XrLine2
        '
        Me.XrLine2.LineDirection = DevExpress.XtraReports.UI.LineDirection.Slant
        resources.ApplyResources(Me.XrLine2, "XrLine2")
        Me.XrLine2.Name = "XrLine2"
        '
        'lblEntretienENT
        '
        resources.ApplyResources(Me.lblEntretienENT, "lblEntretienENT")
        Me.lblEntretienENT.Name = "lblEntretienENT"
        Me.lblEntretienENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblEntretienENT.StylePriority.UseFont = False
        '
        'XrLabel1
        '
        resources.ApplyResources(Me.XrLabel1, "XrLabel1")
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        '
        'lblRefENT
        '
        resources.ApplyResources(Me.lblRefENT, "lblRefENT")
        Me.lblRefENT.Name = "lblRefENT"
        Me.lblRefENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefENT.StylePriority.UseTextAlignment = False
        '
        'lblOdometreENT
        '
        resources.ApplyResources(Me.lblOdometreENT, "lblOdometreENT")
        Me.lblOdometreENT.Name = "lblOdometreENT"
        Me.lblOdometreENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometreENT.StylePriority.UseTextAlignment = False
        '
        'lblCoutENT
        '
        resources.ApplyResources(Me.lblCoutENT, "lblCoutENT")
        Me.lblCoutENT.Name = "lblCoutENT"
        Me.lblCoutENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutENT.StylePriority.UseTextAlignment = False
        '
        'lblEntrepriseENT
        '
        resources.ApplyResources(Me.lblEntrepriseENT, "lblEntrepriseENT")
        Me.lblEntrepriseENT.Name = "lblEntrepriseENT"
        Me.lblEntrepriseENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblTechnicienENT
        '
        resources.ApplyResources(Me.lblTechnicienENT, "lblTechnicienENT")
        Me.lblTechnicienENT.Name = "lblTechnicienENT"
        Me.lblTechnicienENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblDateENT
        '
        resources.ApplyResources(Me.lblDateENT, "lblDateENT")
        Me.lblDateENT.Name = "lblDateENT"
        Me.lblDateENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'XrLabel5
        '
        resources.ApplyResources(Me.XrLabel5, "XrLabel5")
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        '
        'XrLabel4
        '
        resources.ApplyResources(Me.XrLabel4, "XrLabel4")
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        '
        'lblAffEntreprise
        '
        resources.ApplyResources(Me.lblAffEntreprise, "lblAffEntreprise")
        Me.lblAffEntreprise.Name = "lblAffEntreprise"
        Me.lblAffEntreprise.StylePriority.UseFont = False
        Me.lblAffEntreprise.StylePriority.UseForeColor = False
        Me.lblAffEntreprise.StylePriority.UseTextAlignment = False
        '
        'lblAffTechnicien
        '
        resources.ApplyResources(Me.lblAffTechnicien, "lblAffTechnicien")
        Me.lblAffTechnicien.Name = "lblAffTechnicien"
        Me.lblAffTechnicien.StylePriority.UseFont = False
        Me.lblAffTechnicien.StylePriority.UseForeColor = False
        Me.lblAffTechnicien.StylePriority.UseTextAlignment = False
        '
        'XrLabel2
        '
        resources.ApplyResources(Me.XrLabel2, "XrLabel2")
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseForeColor = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        '
        'lblNoEmpl
        '
        resources.ApplyResources(Me.lblNoEmpl, "lblNoEmpl")
        Me.lblNoEmpl.Name = "lblNoEmpl"
        Me.lblNoEmpl.StylePriority.UseFont = False
        Me.lblNoEmpl.StylePriority.UseForeColor = False
        Me.lblNoEmpl.StylePriority.UseTextAlignment = False
        '
        'XrLabel3
        '
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        '
        'XrLine10
        '
        resources.ApplyResources(Me.XrLine10, "XrLine10")
        Me.XrLine10.Name = "XrLine10"
        '
        'GroupHeaderVE
        '
        Me.GroupHeaderVE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblGroupe, Me.lblAffNomGroupe})
        resources.ApplyResources(Me.GroupHeaderVE, "GroupHeaderVE")
        Me.GroupHeaderVE.Level = 1
        Me.GroupHeaderVE.Name = "GroupHeaderVE"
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
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine3, Me.XrPageInfo3, Me.lblCritPeriode, Me.lblCritEmployes, Me.lblAffCritere, Me.lblHeader, Me.XrPageInfo1, Me.lblTitre})
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLine3
        '
        resources.ApplyResources(Me.XrLine3, "XrLine3")
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.StylePriority.UseBorderColor = False
        Me.XrLine3.StylePriority.UseForeColor = False
        '
        'XrPageInfo3
        '
        resources.ApplyResources(Me.XrPageInfo3, "XrPageInfo3")
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        Me.XrPageInfo3.StylePriority.UseTextAlignment = False
        '
        'lblCritPeriode
        '
        resources.ApplyResources(Me.lblCritPeriode, "lblCritPeriode")
        Me.lblCritPeriode.Name = "lblCritPeriode"
        Me.lblCritPeriode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritPeriode.StylePriority.UseFont = False
        '
        'lblCritEmployes
        '
        resources.ApplyResources(Me.lblCritEmployes, "lblCritEmployes")
        Me.lblCritEmployes.Name = "lblCritEmployes"
        Me.lblCritEmployes.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritEmployes.StylePriority.UseFont = False
        '
        'lblAffCritere
        '
        resources.ApplyResources(Me.lblAffCritere, "lblAffCritere")
        Me.lblAffCritere.Name = "lblAffCritere"
        Me.lblAffCritere.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffCritere.StylePriority.UseFont = False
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
        'XrPageInfo1
        '
        resources.ApplyResources(Me.XrPageInfo1, "XrPageInfo1")
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        '
        'lblTitre
        '
        resources.ApplyResources(Me.lblTitre, "lblTitre")
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.StylePriority.UseFont = False
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo2, Me.XrLine5, Me.lblFooter})
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        Me.PageFooter.Name = "PageFooter"
        '
        'XrPageInfo2
        '
        resources.ApplyResources(Me.XrPageInfo2, "XrPageInfo2")
        Me.XrPageInfo2.Name = "XrPageInfo2"
        '
        'XrLine5
        '
        resources.ApplyResources(Me.XrLine5, "XrLine5")
        Me.XrLine5.Name = "XrLine5"
        Me.XrLine5.StylePriority.UseBorderColor = False
        Me.XrLine5.StylePriority.UseForeColor = False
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
        'GroupFooterENT
        '
        Me.GroupFooterENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel7, Me.lblCoutTotalENT, Me.XrLine1})
        resources.ApplyResources(Me.GroupFooterENT, "GroupFooterENT")
        Me.GroupFooterENT.Name = "GroupFooterENT"
        '
        'XrLabel7
        '
        resources.ApplyResources(Me.XrLabel7, "XrLabel7")
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseForeColor = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalENT
        '
        resources.ApplyResources(Me.lblCoutTotalENT, "lblCoutTotalENT")
        Me.lblCoutTotalENT.Name = "lblCoutTotalENT"
        Me.lblCoutTotalENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotalENT.StylePriority.UseTextAlignment = False
        '
        'XrLine1
        '
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        '
        'GroupFooterVE
        '
        Me.GroupFooterVE.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblAffTotalGroupeVE, Me.lblCoutTotalVE})
        resources.ApplyResources(Me.GroupFooterVE, "GroupFooterVE")
        Me.GroupFooterVE.Level = 1
        Me.GroupFooterVE.Name = "GroupFooterVE"
        '
        'lblAffTotalGroupeVE
        '
        resources.ApplyResources(Me.lblAffTotalGroupeVE, "lblAffTotalGroupeVE")
        Me.lblAffTotalGroupeVE.Name = "lblAffTotalGroupeVE"
        Me.lblAffTotalGroupeVE.StylePriority.UseFont = False
        Me.lblAffTotalGroupeVE.StylePriority.UseForeColor = False
        Me.lblAffTotalGroupeVE.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalVE
        '
        resources.ApplyResources(Me.lblCoutTotalVE, "lblCoutTotalVE")
        Me.lblCoutTotalVE.Name = "lblCoutTotalVE"
        Me.lblCoutTotalVE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCoutTotalVE.StylePriority.UseFont = False
        Me.lblCoutTotalVE.StylePriority.UseTextAlignment = False
        '
        'xrEntretiensDetailles
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeaderENT, Me.GroupHeaderVE, Me.ReportHeader, Me.PageFooter, Me.GroupFooterENT, Me.GroupFooterVE})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.Name = "xrEntretiensDetailles"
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
    Friend WithEvents GroupHeaderENT As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeaderVE As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblFooter As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupFooterENT As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents GroupFooterVE As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblCritPeriode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCritEmployes As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffCritere As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNoEmpl As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine6 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutUn As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblQte As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblEntretienENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblRefENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblOdometreENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblEntrepriseENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTechnicienENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffEntreprise As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffTechnicien As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTypeDepenseIE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffNomGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalVE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffTotalGroupeVE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine9 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine8 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine7 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine10 As DevExpress.XtraReports.UI.XRLine
End Class
