<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xrListePieces
  Inherits DevExpress.XtraReports.UI.XtraReport

  'XtraReport overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the XtraReport Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the XtraReport Designer
  'It can be modified using the XtraReport Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrListePieces))
    Me.Detail = New DevExpress.XtraReports.UI.DetailBand
    Me.lblQteEnMain = New DevExpress.XtraReports.UI.XRLabel
    Me.lblType = New DevExpress.XtraReports.UI.XRLabel
    Me.lblManufacturierOuFournisseur = New DevExpress.XtraReports.UI.XRLabel
    Me.lblCoutUn = New DevExpress.XtraReports.UI.XRLabel
    Me.lblNumeroDescription = New DevExpress.XtraReports.UI.XRLabel
    Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
    Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
    Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
    Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo
    Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine
    Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel
    Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel
    Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
    Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand
    Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
    Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
    Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
    Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
    Me.lblGroupe = New DevExpress.XtraReports.UI.XRLabel
    Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
    Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
    Me.lblAffManufacturierOuFournisseur = New DevExpress.XtraReports.UI.XRLabel
    Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel
    Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand
    Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine
    Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
    Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
    Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine
    Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail
    '
    Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblQteEnMain, Me.lblType, Me.lblManufacturierOuFournisseur, Me.lblCoutUn, Me.lblNumeroDescription})
    resources.ApplyResources(Me.Detail, "Detail")
    Me.Detail.Name = "Detail"
    Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    '
    'lblQteEnMain
    '
    resources.ApplyResources(Me.lblQteEnMain, "lblQteEnMain")
    Me.lblQteEnMain.Name = "lblQteEnMain"
    Me.lblQteEnMain.StylePriority.UseFont = False
    Me.lblQteEnMain.StylePriority.UseForeColor = False
    Me.lblQteEnMain.StylePriority.UseTextAlignment = False
    '
    'lblType
    '
    resources.ApplyResources(Me.lblType, "lblType")
    Me.lblType.Name = "lblType"
    Me.lblType.StylePriority.UseFont = False
    Me.lblType.StylePriority.UseForeColor = False
    '
    'lblManufacturierOuFournisseur
    '
    resources.ApplyResources(Me.lblManufacturierOuFournisseur, "lblManufacturierOuFournisseur")
    Me.lblManufacturierOuFournisseur.Name = "lblManufacturierOuFournisseur"
    Me.lblManufacturierOuFournisseur.StylePriority.UseFont = False
    Me.lblManufacturierOuFournisseur.StylePriority.UseForeColor = False
    '
    'lblCoutUn
    '
    resources.ApplyResources(Me.lblCoutUn, "lblCoutUn")
    Me.lblCoutUn.Name = "lblCoutUn"
    Me.lblCoutUn.StylePriority.UseFont = False
    Me.lblCoutUn.StylePriority.UseForeColor = False
    Me.lblCoutUn.StylePriority.UseTextAlignment = False
    '
    'lblNumeroDescription
    '
    resources.ApplyResources(Me.lblNumeroDescription, "lblNumeroDescription")
    Me.lblNumeroDescription.Name = "lblNumeroDescription"
    Me.lblNumeroDescription.StylePriority.UseFont = False
    Me.lblNumeroDescription.StylePriority.UseForeColor = False
    Me.lblNumeroDescription.StylePriority.UseTextAlignment = False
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
    Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo3, Me.XrLine3, Me.lblHeader, Me.lblTitre, Me.XrPageInfo1})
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
    'XrPageInfo1
    '
    resources.ApplyResources(Me.XrPageInfo1, "XrPageInfo1")
    Me.XrPageInfo1.Name = "XrPageInfo1"
    Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
    Me.XrPageInfo1.StylePriority.UseTextAlignment = False
    '
    'GroupHeader1
    '
    Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel5, Me.XrLabel3, Me.XrLabel2, Me.XrLine2, Me.lblGroupe, Me.XrLine1, Me.XrLabel1, Me.lblAffManufacturierOuFournisseur, Me.lblAffNomGroupe})
    resources.ApplyResources(Me.GroupHeader1, "GroupHeader1")
    Me.GroupHeader1.Name = "GroupHeader1"
    '
    'XrLabel5
    '
    resources.ApplyResources(Me.XrLabel5, "XrLabel5")
    Me.XrLabel5.Name = "XrLabel5"
    Me.XrLabel5.StylePriority.UseFont = False
    Me.XrLabel5.StylePriority.UseForeColor = False
    Me.XrLabel5.StylePriority.UseTextAlignment = False
    '
    'XrLabel3
    '
    resources.ApplyResources(Me.XrLabel3, "XrLabel3")
    Me.XrLabel3.Name = "XrLabel3"
    Me.XrLabel3.StylePriority.UseFont = False
    Me.XrLabel3.StylePriority.UseForeColor = False
    Me.XrLabel3.StylePriority.UseTextAlignment = False
    '
    'XrLabel2
    '
    resources.ApplyResources(Me.XrLabel2, "XrLabel2")
    Me.XrLabel2.Name = "XrLabel2"
    Me.XrLabel2.StylePriority.UseFont = False
    Me.XrLabel2.StylePriority.UseForeColor = False
    Me.XrLabel2.StylePriority.UseTextAlignment = False
    '
    'XrLine2
    '
    resources.ApplyResources(Me.XrLine2, "XrLine2")
    Me.XrLine2.Name = "XrLine2"
    '
    'lblGroupe
    '
    resources.ApplyResources(Me.lblGroupe, "lblGroupe")
    Me.lblGroupe.Name = "lblGroupe"
    Me.lblGroupe.StylePriority.UseFont = False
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
    Me.XrLabel1.StylePriority.UseFont = False
    Me.XrLabel1.StylePriority.UseForeColor = False
    '
    'lblAffManufacturierOuFournisseur
    '
    resources.ApplyResources(Me.lblAffManufacturierOuFournisseur, "lblAffManufacturierOuFournisseur")
    Me.lblAffManufacturierOuFournisseur.Name = "lblAffManufacturierOuFournisseur"
    Me.lblAffManufacturierOuFournisseur.StylePriority.UseFont = False
    Me.lblAffManufacturierOuFournisseur.StylePriority.UseForeColor = False
    '
    'lblAffNomGroupe
    '
    resources.ApplyResources(Me.lblAffNomGroupe, "lblAffNomGroupe")
    Me.lblAffNomGroupe.Name = "lblAffNomGroupe"
    Me.lblAffNomGroupe.StylePriority.UseFont = False
    Me.lblAffNomGroupe.StylePriority.UseForeColor = False
    '
    'GroupFooter1
    '
    Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine4})
    resources.ApplyResources(Me.GroupFooter1, "GroupFooter1")
    Me.GroupFooter1.Name = "GroupFooter1"
    '
    'XrLine4
    '
    resources.ApplyResources(Me.XrLine4, "XrLine4")
    Me.XrLine4.Name = "XrLine4"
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
    'xrListePieces
    '
    Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.GroupHeader1, Me.GroupFooter1, Me.PageFooter})
    Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
    Me.Version = "10.2"
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
  Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
  Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
  Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
  Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
  Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
  Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffManufacturierOuFournisseur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffNomGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblQteEnMain As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblType As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblManufacturierOuFournisseur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutUn As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNumeroDescription As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblFooter As DevExpress.XtraReports.UI.XRLabel

End Class
