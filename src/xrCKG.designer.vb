<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrCKG
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrCKG))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.lblConsomm2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblConsomm1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblQteConsomm = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPoidsTotalLivre2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffQteConsomm = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffPoidsTotalLivre2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutKgTOT = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutTotalTOT = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutKgPA = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutKgAF = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutKgPAN = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutKgPV = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutKgENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutKgPE = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutTotalPAN = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutTotalAF = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutTotalPA = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutTotalPE = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutTotalENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCoutTotalPV = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffCoutKm = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDate2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDate1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPoidsTotalLivre = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffPoidsTotalLivre1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPeriode = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblVehicule = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblConsomm2, Me.lblConsomm1, Me.XrLabel22, Me.lblQteConsomm, Me.lblPoidsTotalLivre2, Me.lblAffQteConsomm, Me.lblAffPoidsTotalLivre2, Me.XrLabel17, Me.lblCoutKgTOT, Me.lblCoutTotalTOT, Me.lblCoutKgPA, Me.lblCoutKgAF, Me.lblCoutKgPAN, Me.lblCoutKgPV, Me.lblCoutKgENT, Me.lblCoutKgPE, Me.lblCoutTotalPAN, Me.lblCoutTotalAF, Me.lblCoutTotalPA, Me.lblCoutTotalPE, Me.lblCoutTotalENT, Me.lblCoutTotalPV, Me.XrLine1, Me.XrLabel14, Me.lblAffCoutKm, Me.XrLabel12, Me.XrLabel11, Me.XrLabel10, Me.XrLabel9, Me.XrLabel8, Me.XrLabel7, Me.XrLabel6, Me.XrLabel4, Me.lblDate2, Me.XrLabel5, Me.lblDate1, Me.XrLabel3, Me.lblPoidsTotalLivre, Me.lblAffPoidsTotalLivre1, Me.lblPeriode, Me.lblAffNomGroupe, Me.lblVehicule, Me.XrPageInfo3, Me.XrLine3, Me.lblHeader, Me.lblTitre, Me.XrPageInfo1})
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
        '
        'lblConsomm2
        '
        resources.ApplyResources(Me.lblConsomm2, "lblConsomm2")
        Me.lblConsomm2.Name = "lblConsomm2"
        Me.lblConsomm2.StylePriority.UseFont = False
        Me.lblConsomm2.StylePriority.UseTextAlignment = False
        '
        'lblConsomm1
        '
        resources.ApplyResources(Me.lblConsomm1, "lblConsomm1")
        Me.lblConsomm1.Name = "lblConsomm1"
        Me.lblConsomm1.StylePriority.UseFont = False
        Me.lblConsomm1.StylePriority.UseTextAlignment = False
        '
        'XrLabel22
        '
        resources.ApplyResources(Me.XrLabel22, "XrLabel22")
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.StylePriority.UseFont = False
        Me.XrLabel22.StylePriority.UseForeColor = False
        Me.XrLabel22.StylePriority.UseTextAlignment = False
        '
        'lblQteConsomm
        '
        resources.ApplyResources(Me.lblQteConsomm, "lblQteConsomm")
        Me.lblQteConsomm.Name = "lblQteConsomm"
        Me.lblQteConsomm.StylePriority.UseFont = False
        Me.lblQteConsomm.StylePriority.UseTextAlignment = False
        '
        'lblPoidsTotalLivre2
        '
        resources.ApplyResources(Me.lblPoidsTotalLivre2, "lblPoidsTotalLivre2")
        Me.lblPoidsTotalLivre2.Name = "lblPoidsTotalLivre2"
        Me.lblPoidsTotalLivre2.StylePriority.UseFont = False
        Me.lblPoidsTotalLivre2.StylePriority.UseTextAlignment = False
        '
        'lblAffQteConsomm
        '
        resources.ApplyResources(Me.lblAffQteConsomm, "lblAffQteConsomm")
        Me.lblAffQteConsomm.Name = "lblAffQteConsomm"
        Me.lblAffQteConsomm.StylePriority.UseFont = False
        Me.lblAffQteConsomm.StylePriority.UseForeColor = False
        Me.lblAffQteConsomm.StylePriority.UseTextAlignment = False
        '
        'lblAffPoidsTotalLivre2
        '
        resources.ApplyResources(Me.lblAffPoidsTotalLivre2, "lblAffPoidsTotalLivre2")
        Me.lblAffPoidsTotalLivre2.Name = "lblAffPoidsTotalLivre2"
        Me.lblAffPoidsTotalLivre2.StylePriority.UseFont = False
        Me.lblAffPoidsTotalLivre2.StylePriority.UseForeColor = False
        Me.lblAffPoidsTotalLivre2.StylePriority.UseTextAlignment = False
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
        'lblCoutKgTOT
        '
        resources.ApplyResources(Me.lblCoutKgTOT, "lblCoutKgTOT")
        Me.lblCoutKgTOT.Name = "lblCoutKgTOT"
        Me.lblCoutKgTOT.StylePriority.UseFont = False
        Me.lblCoutKgTOT.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalTOT
        '
        resources.ApplyResources(Me.lblCoutTotalTOT, "lblCoutTotalTOT")
        Me.lblCoutTotalTOT.Name = "lblCoutTotalTOT"
        Me.lblCoutTotalTOT.StylePriority.UseFont = False
        Me.lblCoutTotalTOT.StylePriority.UseTextAlignment = False
        '
        'lblCoutKgPA
        '
        resources.ApplyResources(Me.lblCoutKgPA, "lblCoutKgPA")
        Me.lblCoutKgPA.Name = "lblCoutKgPA"
        Me.lblCoutKgPA.StylePriority.UseFont = False
        Me.lblCoutKgPA.StylePriority.UseTextAlignment = False
        '
        'lblCoutKgAF
        '
        resources.ApplyResources(Me.lblCoutKgAF, "lblCoutKgAF")
        Me.lblCoutKgAF.Name = "lblCoutKgAF"
        Me.lblCoutKgAF.StylePriority.UseFont = False
        Me.lblCoutKgAF.StylePriority.UseTextAlignment = False
        '
        'lblCoutKgPAN
        '
        resources.ApplyResources(Me.lblCoutKgPAN, "lblCoutKgPAN")
        Me.lblCoutKgPAN.Name = "lblCoutKgPAN"
        Me.lblCoutKgPAN.StylePriority.UseFont = False
        Me.lblCoutKgPAN.StylePriority.UseTextAlignment = False
        '
        'lblCoutKgPV
        '
        resources.ApplyResources(Me.lblCoutKgPV, "lblCoutKgPV")
        Me.lblCoutKgPV.Name = "lblCoutKgPV"
        Me.lblCoutKgPV.StylePriority.UseFont = False
        Me.lblCoutKgPV.StylePriority.UseTextAlignment = False
        '
        'lblCoutKgENT
        '
        resources.ApplyResources(Me.lblCoutKgENT, "lblCoutKgENT")
        Me.lblCoutKgENT.Name = "lblCoutKgENT"
        Me.lblCoutKgENT.StylePriority.UseFont = False
        Me.lblCoutKgENT.StylePriority.UseTextAlignment = False
        '
        'lblCoutKgPE
        '
        resources.ApplyResources(Me.lblCoutKgPE, "lblCoutKgPE")
        Me.lblCoutKgPE.Name = "lblCoutKgPE"
        Me.lblCoutKgPE.StylePriority.UseFont = False
        Me.lblCoutKgPE.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalPAN
        '
        resources.ApplyResources(Me.lblCoutTotalPAN, "lblCoutTotalPAN")
        Me.lblCoutTotalPAN.Name = "lblCoutTotalPAN"
        Me.lblCoutTotalPAN.StylePriority.UseFont = False
        Me.lblCoutTotalPAN.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalAF
        '
        resources.ApplyResources(Me.lblCoutTotalAF, "lblCoutTotalAF")
        Me.lblCoutTotalAF.Name = "lblCoutTotalAF"
        Me.lblCoutTotalAF.StylePriority.UseFont = False
        Me.lblCoutTotalAF.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalPA
        '
        resources.ApplyResources(Me.lblCoutTotalPA, "lblCoutTotalPA")
        Me.lblCoutTotalPA.Name = "lblCoutTotalPA"
        Me.lblCoutTotalPA.StylePriority.UseFont = False
        Me.lblCoutTotalPA.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalPE
        '
        resources.ApplyResources(Me.lblCoutTotalPE, "lblCoutTotalPE")
        Me.lblCoutTotalPE.Name = "lblCoutTotalPE"
        Me.lblCoutTotalPE.StylePriority.UseFont = False
        Me.lblCoutTotalPE.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalENT
        '
        resources.ApplyResources(Me.lblCoutTotalENT, "lblCoutTotalENT")
        Me.lblCoutTotalENT.Name = "lblCoutTotalENT"
        Me.lblCoutTotalENT.StylePriority.UseFont = False
        Me.lblCoutTotalENT.StylePriority.UseTextAlignment = False
        '
        'lblCoutTotalPV
        '
        resources.ApplyResources(Me.lblCoutTotalPV, "lblCoutTotalPV")
        Me.lblCoutTotalPV.Name = "lblCoutTotalPV"
        Me.lblCoutTotalPV.StylePriority.UseFont = False
        Me.lblCoutTotalPV.StylePriority.UseTextAlignment = False
        '
        'XrLine1
        '
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.StylePriority.UseBorderColor = False
        Me.XrLine1.StylePriority.UseForeColor = False
        '
        'XrLabel14
        '
        resources.ApplyResources(Me.XrLabel14, "XrLabel14")
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseForeColor = False
        '
        'lblAffCoutKm
        '
        resources.ApplyResources(Me.lblAffCoutKm, "lblAffCoutKm")
        Me.lblAffCoutKm.Name = "lblAffCoutKm"
        Me.lblAffCoutKm.StylePriority.UseFont = False
        Me.lblAffCoutKm.StylePriority.UseForeColor = False
        Me.lblAffCoutKm.StylePriority.UseTextAlignment = False
        '
        'XrLabel12
        '
        resources.ApplyResources(Me.XrLabel12, "XrLabel12")
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseForeColor = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        '
        'XrLabel11
        '
        resources.ApplyResources(Me.XrLabel11, "XrLabel11")
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseForeColor = False
        '
        'XrLabel10
        '
        resources.ApplyResources(Me.XrLabel10, "XrLabel10")
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseForeColor = False
        '
        'XrLabel9
        '
        resources.ApplyResources(Me.XrLabel9, "XrLabel9")
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseForeColor = False
        '
        'XrLabel8
        '
        resources.ApplyResources(Me.XrLabel8, "XrLabel8")
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        '
        'XrLabel7
        '
        resources.ApplyResources(Me.XrLabel7, "XrLabel7")
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseForeColor = False
        '
        'XrLabel6
        '
        resources.ApplyResources(Me.XrLabel6, "XrLabel6")
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseForeColor = False
        '
        'XrLabel4
        '
        Me.XrLabel4.Borders = DevExpress.XtraPrinting.BorderSide.All
        resources.ApplyResources(Me.XrLabel4, "XrLabel4")
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.StylePriority.UseBorders = False
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        '
        'lblDate2
        '
        resources.ApplyResources(Me.lblDate2, "lblDate2")
        Me.lblDate2.Name = "lblDate2"
        Me.lblDate2.StylePriority.UseFont = False
        '
        'XrLabel5
        '
        resources.ApplyResources(Me.XrLabel5, "XrLabel5")
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        '
        'lblDate1
        '
        resources.ApplyResources(Me.lblDate1, "lblDate1")
        Me.lblDate1.Name = "lblDate1"
        Me.lblDate1.StylePriority.UseFont = False
        '
        'XrLabel3
        '
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        '
        'lblPoidsTotalLivre
        '
        resources.ApplyResources(Me.lblPoidsTotalLivre, "lblPoidsTotalLivre")
        Me.lblPoidsTotalLivre.Name = "lblPoidsTotalLivre"
        Me.lblPoidsTotalLivre.StylePriority.UseFont = False
        '
        'lblAffPoidsTotalLivre1
        '
        resources.ApplyResources(Me.lblAffPoidsTotalLivre1, "lblAffPoidsTotalLivre1")
        Me.lblAffPoidsTotalLivre1.Name = "lblAffPoidsTotalLivre1"
        Me.lblAffPoidsTotalLivre1.StylePriority.UseFont = False
        Me.lblAffPoidsTotalLivre1.StylePriority.UseForeColor = False
        '
        'lblPeriode
        '
        resources.ApplyResources(Me.lblPeriode, "lblPeriode")
        Me.lblPeriode.Name = "lblPeriode"
        Me.lblPeriode.StylePriority.UseFont = False
        '
        'lblAffNomGroupe
        '
        resources.ApplyResources(Me.lblAffNomGroupe, "lblAffNomGroupe")
        Me.lblAffNomGroupe.Name = "lblAffNomGroupe"
        Me.lblAffNomGroupe.StylePriority.UseFont = False
        Me.lblAffNomGroupe.StylePriority.UseForeColor = False
        '
        'lblVehicule
        '
        resources.ApplyResources(Me.lblVehicule, "lblVehicule")
        Me.lblVehicule.Name = "lblVehicule"
        Me.lblVehicule.StylePriority.UseFont = False
        Me.lblVehicule.StylePriority.UseForeColor = False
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
        'xrCKG
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.SnappingMode = DevExpress.XtraReports.UI.SnappingMode.SnapToGrid
        Me.Version = "11.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblPoidsTotalLivre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffPoidsTotalLivre1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPeriode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffNomGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblVehicule As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDate2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDate1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffCoutKm As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblCoutKgTOT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalTOT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutKgPA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutKgAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutKgPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutKgPV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutKgENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutKgPE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalPA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalPE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotalPV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblConsomm1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblQteConsomm As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPoidsTotalLivre2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffQteConsomm As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffPoidsTotalLivre2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblConsomm2 As DevExpress.XtraReports.UI.XRLabel
End Class
