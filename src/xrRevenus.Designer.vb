<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrRevenus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrRevenus))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.lblMontant = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblFin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblRefence = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDistance = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblVehiculeOUClient = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDebut = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.lblCritPeriode = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCritEmployes = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffCritere = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNoEmpl = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffVehiculeOuConducteur = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblFacture = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDistanceTotRapport = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblMontantTotRapport = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.lblFooter = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.lblAffTotGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDistanceTotGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblMontantTotGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblMontant, Me.lblFin, Me.lblRefence, Me.lblDistance, Me.lblVehiculeOUClient, Me.lblDate, Me.lblDebut, Me.lblDescription})
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'lblMontant
        '
        resources.ApplyResources(Me.lblMontant, "lblMontant")
        Me.lblMontant.Name = "lblMontant"
        Me.lblMontant.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblMontant.StylePriority.UseTextAlignment = False
        '
        'lblFin
        '
        resources.ApplyResources(Me.lblFin, "lblFin")
        Me.lblFin.Name = "lblFin"
        Me.lblFin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblFin.StylePriority.UseTextAlignment = False
        '
        'lblRefence
        '
        resources.ApplyResources(Me.lblRefence, "lblRefence")
        Me.lblRefence.Name = "lblRefence"
        Me.lblRefence.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRefence.StylePriority.UseTextAlignment = False
        '
        'lblDistance
        '
        resources.ApplyResources(Me.lblDistance, "lblDistance")
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDistance.StylePriority.UseTextAlignment = False
        '
        'lblVehiculeOUClient
        '
        resources.ApplyResources(Me.lblVehiculeOUClient, "lblVehiculeOUClient")
        Me.lblVehiculeOUClient.Name = "lblVehiculeOUClient"
        Me.lblVehiculeOUClient.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'lblDebut
        '
        resources.ApplyResources(Me.lblDebut, "lblDebut")
        Me.lblDebut.Name = "lblDebut"
        Me.lblDebut.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDebut.StylePriority.UseTextAlignment = False
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCritPeriode, Me.lblCritEmployes, Me.XrLine3, Me.XrPageInfo3, Me.XrPageInfo1, Me.lblTitre, Me.lblAffCritere, Me.lblHeader})
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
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
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.lblNoEmpl, Me.XrLabel2, Me.XrLabel5, Me.XrLabel4, Me.XrLabel3, Me.lblGroupe, Me.lblAffVehiculeOuConducteur, Me.XrLine2, Me.lblAffNomGroupe, Me.lblFacture, Me.XrLine4})
        resources.ApplyResources(Me.GroupHeader1, "GroupHeader1")
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrLabel1
        '
        resources.ApplyResources(Me.XrLabel1, "XrLabel1")
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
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
        'XrLabel3
        '
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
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
        'XrLine4
        '
        resources.ApplyResources(Me.XrLine4, "XrLine4")
        Me.XrLine4.Name = "XrLine4"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel11, Me.lblDistanceTotRapport, Me.lblMontantTotRapport})
        resources.ApplyResources(Me.ReportFooter, "ReportFooter")
        Me.ReportFooter.Name = "ReportFooter"
        '
        'XrLabel11
        '
        resources.ApplyResources(Me.XrLabel11, "XrLabel11")
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        '
        'lblDistanceTotRapport
        '
        resources.ApplyResources(Me.lblDistanceTotRapport, "lblDistanceTotRapport")
        Me.lblDistanceTotRapport.Name = "lblDistanceTotRapport"
        Me.lblDistanceTotRapport.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDistanceTotRapport.StylePriority.UseFont = False
        Me.lblDistanceTotRapport.StylePriority.UseTextAlignment = False
        '
        'lblMontantTotRapport
        '
        resources.ApplyResources(Me.lblMontantTotRapport, "lblMontantTotRapport")
        Me.lblMontantTotRapport.Name = "lblMontantTotRapport"
        Me.lblMontantTotRapport.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblMontantTotRapport.StylePriority.UseFont = False
        Me.lblMontantTotRapport.StylePriority.UseTextAlignment = False
        '
        'XrLine1
        '
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.StylePriority.UseBorderColor = False
        Me.XrLine1.StylePriority.UseForeColor = False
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
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblAffTotGroupe, Me.lblDistanceTotGroupe, Me.XrLine5, Me.lblMontantTotGroupe})
        resources.ApplyResources(Me.GroupFooter1, "GroupFooter1")
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'lblAffTotGroupe
        '
        resources.ApplyResources(Me.lblAffTotGroupe, "lblAffTotGroupe")
        Me.lblAffTotGroupe.Name = "lblAffTotGroupe"
        Me.lblAffTotGroupe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblAffTotGroupe.StylePriority.UseFont = False
        Me.lblAffTotGroupe.StylePriority.UseTextAlignment = False
        '
        'lblDistanceTotGroupe
        '
        resources.ApplyResources(Me.lblDistanceTotGroupe, "lblDistanceTotGroupe")
        Me.lblDistanceTotGroupe.Name = "lblDistanceTotGroupe"
        Me.lblDistanceTotGroupe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDistanceTotGroupe.StylePriority.UseTextAlignment = False
        '
        'XrLine5
        '
        resources.ApplyResources(Me.XrLine5, "XrLine5")
        Me.XrLine5.Name = "XrLine5"
        '
        'lblMontantTotGroupe
        '
        resources.ApplyResources(Me.lblMontantTotGroupe, "lblMontantTotGroupe")
        Me.lblMontantTotGroupe.Name = "lblMontantTotGroupe"
        Me.lblMontantTotGroupe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblMontantTotGroupe.StylePriority.UseTextAlignment = False
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.XrPageInfo2, Me.lblFooter})
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        Me.PageFooter.Name = "PageFooter"
        '
        'xrRevenus
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.GroupHeader1, Me.ReportFooter, Me.GroupFooter1, Me.PageFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.Version = "11.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblFooter As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNoEmpl As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffVehiculeOuConducteur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblAffNomGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblFacture As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblMontant As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblFin As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblRefence As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDistance As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblVehiculeOUClient As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDebut As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents lblAffTotGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDistanceTotGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblMontantTotGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDistanceTotRapport As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblMontantTotRapport As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCritPeriode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCritEmployes As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffCritere As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
End Class
