<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrDernierReleveOdometre
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur d'états
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur d’états
    'Elle peut être modifiée à l’aide du Concepteur d’états.  
    'Ne la modifiez pas à l’aide de l’éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrDernierReleveOdometre))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.lblOdometre = New DevExpress.XtraReports.UI.XRLabel
        Me.lblVehicule = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDate = New DevExpress.XtraReports.UI.XRLabel
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.lblCritEmployes = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffCritere = New DevExpress.XtraReports.UI.XRLabel
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.lblDebut = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        Me.lblAffVehiculeOuConducteur = New DevExpress.XtraReports.UI.XRLabel
        Me.lblNoEmpl = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblOdometre, Me.lblVehicule, Me.lblDate})
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'lblOdometre
        '
        resources.ApplyResources(Me.lblOdometre, "lblOdometre")
        Me.lblOdometre.Name = "lblOdometre"
        Me.lblOdometre.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblOdometre.StylePriority.UseTextAlignment = False
        '
        'lblVehicule
        '
        resources.ApplyResources(Me.lblVehicule, "lblVehicule")
        Me.lblVehicule.Name = "lblVehicule"
        Me.lblVehicule.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCritEmployes, Me.XrLine3, Me.XrPageInfo3, Me.XrPageInfo1, Me.lblTitre, Me.lblAffCritere, Me.lblHeader, Me.XrLine1, Me.lblDebut, Me.XrLine2, Me.lblAffVehiculeOuConducteur, Me.lblNoEmpl})
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
        '
        'lblCritEmployes
        '
        resources.ApplyResources(Me.lblCritEmployes, "lblCritEmployes")
        Me.lblCritEmployes.Name = "lblCritEmployes"
        Me.lblCritEmployes.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCritEmployes.StylePriority.UseFont = False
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
        'lblTitre
        '
        resources.ApplyResources(Me.lblTitre, "lblTitre")
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.StylePriority.UseFont = False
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
        'XrLine1
        '
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        '
        'lblDebut
        '
        resources.ApplyResources(Me.lblDebut, "lblDebut")
        Me.lblDebut.Name = "lblDebut"
        Me.lblDebut.StylePriority.UseFont = False
        Me.lblDebut.StylePriority.UseForeColor = False
        Me.lblDebut.StylePriority.UseTextAlignment = False
        '
        'XrLine2
        '
        resources.ApplyResources(Me.XrLine2, "XrLine2")
        Me.XrLine2.Name = "XrLine2"
        '
        'lblAffVehiculeOuConducteur
        '
        resources.ApplyResources(Me.lblAffVehiculeOuConducteur, "lblAffVehiculeOuConducteur")
        Me.lblAffVehiculeOuConducteur.Name = "lblAffVehiculeOuConducteur"
        Me.lblAffVehiculeOuConducteur.StylePriority.UseFont = False
        Me.lblAffVehiculeOuConducteur.StylePriority.UseForeColor = False
        '
        'lblNoEmpl
        '
        resources.ApplyResources(Me.lblNoEmpl, "lblNoEmpl")
        Me.lblNoEmpl.Name = "lblNoEmpl"
        Me.lblNoEmpl.StylePriority.UseFont = False
        Me.lblNoEmpl.StylePriority.UseForeColor = False
        Me.lblNoEmpl.StylePriority.UseTextAlignment = False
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
        'xrDernierReleveOdometre
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageFooter})
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.PrintOnEmptyDataSource = False
        Me.Version = "10.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents lblCritEmployes As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffCritere As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblDebut As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblAffVehiculeOuConducteur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNoEmpl As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblOdometre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblVehicule As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblFooter As DevExpress.XtraReports.UI.XRLabel
End Class
