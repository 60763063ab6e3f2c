<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrFournisseurs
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

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrFournisseurs))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.lblTel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblContact = New DevExpress.XtraReports.UI.XRLabel
        Me.lblPays = New DevExpress.XtraReports.UI.XRLabel
        Me.lblProvEtat = New DevExpress.XtraReports.UI.XRLabel
        Me.lblVille = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAdresse = New DevExpress.XtraReports.UI.XRLabel
        Me.lblFournisseur = New DevExpress.XtraReports.UI.XRLabel
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblNoEmpl = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.lblFacture = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.lblGroupe = New DevExpress.XtraReports.UI.XRLabel
        Me.lblAffVehiculeOuConducteur = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTel1, Me.lblContact, Me.lblPays, Me.lblProvEtat, Me.lblVille, Me.lblAdresse, Me.lblFournisseur})
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'lblTel1
        '
        resources.ApplyResources(Me.lblTel1, "lblTel1")
        Me.lblTel1.Name = "lblTel1"
        Me.lblTel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblContact
        '
        resources.ApplyResources(Me.lblContact, "lblContact")
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblPays
        '
        resources.ApplyResources(Me.lblPays, "lblPays")
        Me.lblPays.Name = "lblPays"
        Me.lblPays.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblProvEtat
        '
        resources.ApplyResources(Me.lblProvEtat, "lblProvEtat")
        Me.lblProvEtat.Name = "lblProvEtat"
        Me.lblProvEtat.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblVille
        '
        resources.ApplyResources(Me.lblVille, "lblVille")
        Me.lblVille.Name = "lblVille"
        Me.lblVille.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblAdresse
        '
        resources.ApplyResources(Me.lblAdresse, "lblAdresse")
        Me.lblAdresse.Name = "lblAdresse"
        Me.lblAdresse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblFournisseur
        '
        resources.ApplyResources(Me.lblFournisseur, "lblFournisseur")
        Me.lblFournisseur.Name = "lblFournisseur"
        Me.lblFournisseur.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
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
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel4, Me.XrLabel3, Me.XrLabel1, Me.lblNoEmpl, Me.XrLabel2, Me.lblAffNomGroupe, Me.lblFacture, Me.XrLine1, Me.lblGroupe, Me.lblAffVehiculeOuConducteur, Me.XrLine2})
        resources.ApplyResources(Me.GroupHeader1, "GroupHeader1")
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrLabel4
        '
        resources.ApplyResources(Me.XrLabel4, "XrLabel4")
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        '
        'XrLabel3
        '
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        '
        'XrLabel1
        '
        resources.ApplyResources(Me.XrLabel1, "XrLabel1")
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        '
        'lblNoEmpl
        '
        resources.ApplyResources(Me.lblNoEmpl, "lblNoEmpl")
        Me.lblNoEmpl.Name = "lblNoEmpl"
        Me.lblNoEmpl.StylePriority.UseFont = False
        Me.lblNoEmpl.StylePriority.UseForeColor = False
        Me.lblNoEmpl.StylePriority.UseTextAlignment = False
        '
        'XrLabel2
        '
        resources.ApplyResources(Me.XrLabel2, "XrLabel2")
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseForeColor = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        '
        'lblAffNomGroupe
        '
        resources.ApplyResources(Me.lblAffNomGroupe, "lblAffNomGroupe")
        Me.lblAffNomGroupe.Name = "lblAffNomGroupe"
        Me.lblAffNomGroupe.StylePriority.UseFont = False
        Me.lblAffNomGroupe.StylePriority.UseForeColor = False
        '
        'lblFacture
        '
        resources.ApplyResources(Me.lblFacture, "lblFacture")
        Me.lblFacture.Name = "lblFacture"
        Me.lblFacture.StylePriority.UseFont = False
        Me.lblFacture.StylePriority.UseForeColor = False
        Me.lblFacture.StylePriority.UseTextAlignment = False
        '
        'XrLine1
        '
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        '
        'lblGroupe
        '
        resources.ApplyResources(Me.lblGroupe, "lblGroupe")
        Me.lblGroupe.Name = "lblGroupe"
        Me.lblGroupe.StylePriority.UseFont = False
        '
        'lblAffVehiculeOuConducteur
        '
        resources.ApplyResources(Me.lblAffVehiculeOuConducteur, "lblAffVehiculeOuConducteur")
        Me.lblAffVehiculeOuConducteur.Name = "lblAffVehiculeOuConducteur"
        Me.lblAffVehiculeOuConducteur.StylePriority.UseFont = False
        Me.lblAffVehiculeOuConducteur.StylePriority.UseForeColor = False
        '
        'XrLine2
        '
        resources.ApplyResources(Me.XrLine2, "XrLine2")
        Me.XrLine2.Name = "XrLine2"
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
        'xrFournisseurs
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageFooter, Me.GroupHeader1, Me.GroupFooter1})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.Version = "10.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNoEmpl As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffNomGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblFacture As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffVehiculeOuConducteur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblContact As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPays As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblProvEtat As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblVille As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAdresse As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblFournisseur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblFooter As DevExpress.XtraReports.UI.XRLabel
End Class
