<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xrWOARemplir
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur de rapports
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de rapports
    'Elle peut être modifiée à l'aide du Concepteur de rapports.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xrWOARemplir))
        Dim ShapeRectangle1 As DevExpress.XtraPrinting.Shape.ShapeRectangle = New DevExpress.XtraPrinting.Shape.ShapeRectangle()
        Dim ShapeRectangle2 As DevExpress.XtraPrinting.Shape.ShapeRectangle = New DevExpress.XtraPrinting.Shape.ShapeRectangle()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTitre = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.GroupHeaderENT = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine30 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine29 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine28 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine27 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine26 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine25 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine24 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine23 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine22 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine21 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine20 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine19 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine18 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine17 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine16 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine15 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine14 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine13 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine12 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine11 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine9 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine8 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblDescriptionENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine7 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblEntrepriseENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblOdometreENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblRefENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDateDueENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblEtatENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDemandeParENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine10 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine6 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDateENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTechnicienENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffEntreprise = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffTechnicien = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape1 = New DevExpress.XtraReports.UI.XRShape()
        Me.XrShape2 = New DevExpress.XtraReports.UI.XRShape()
        Me.GroupHeaderVE = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.lblGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAffNomGroupe = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupFooterVE = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100!)
        '
        'TopMargin
        '
        resources.ApplyResources(Me.TopMargin, "TopMargin")
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100!)
        '
        'BottomMargin
        '
        resources.ApplyResources(Me.BottomMargin, "BottomMargin")
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100!)
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine3, Me.lblHeader, Me.lblTitre, Me.XrPageInfo1})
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
        'lblHeader
        '
        Me.lblHeader.Borders = DevExpress.XtraPrinting.BorderSide.None
        resources.ApplyResources(Me.lblHeader, "lblHeader")
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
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
        'GroupHeaderENT
        '
        Me.GroupHeaderENT.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel25, Me.XrLabel24, Me.XrLabel23, Me.XrLine30, Me.XrLine29, Me.XrLine28, Me.XrLine27, Me.XrLabel22, Me.XrLabel21, Me.XrLine26, Me.XrLine25, Me.XrLine24, Me.XrLine23, Me.XrLabel20, Me.XrLabel14, Me.XrLabel13, Me.XrLabel11, Me.XrLabel9, Me.XrLabel3, Me.XrLabel19, Me.XrLabel18, Me.XrLabel17, Me.XrLabel16, Me.XrLabel15, Me.XrLabel12, Me.XrLine22, Me.XrLine21, Me.XrLine20, Me.XrLine19, Me.XrLine18, Me.XrLine17, Me.XrLine16, Me.XrLine15, Me.XrLine14, Me.XrLine13, Me.XrLine12, Me.XrLine11, Me.XrLine9, Me.XrLine8, Me.XrLabel7, Me.XrLine1, Me.lblDescriptionENT, Me.XrLine2, Me.XrLine7, Me.XrLabel1, Me.lblEntrepriseENT, Me.lblOdometreENT, Me.lblRefENT, Me.XrLabel10, Me.lblDateDueENT, Me.XrLabel4, Me.lblEtatENT, Me.XrLabel6, Me.lblDemandeParENT, Me.XrLabel8, Me.XrLine10, Me.XrLine6, Me.XrLabel5, Me.lblDateENT, Me.lblTechnicienENT, Me.lblAffEntreprise, Me.XrLabel2, Me.lblAffTechnicien, Me.XrShape1, Me.XrShape2})
        resources.ApplyResources(Me.GroupHeaderENT, "GroupHeaderENT")
        Me.GroupHeaderENT.Name = "GroupHeaderENT"
        '
        'XrLabel25
        '
        resources.ApplyResources(Me.XrLabel25, "XrLabel25")
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.StylePriority.UseFont = False
        Me.XrLabel25.StylePriority.UseForeColor = False
        Me.XrLabel25.StylePriority.UseTextAlignment = False
        '
        'XrLabel24
        '
        resources.ApplyResources(Me.XrLabel24, "XrLabel24")
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.StylePriority.UseFont = False
        Me.XrLabel24.StylePriority.UseForeColor = False
        Me.XrLabel24.StylePriority.UseTextAlignment = False
        '
        'XrLabel23
        '
        resources.ApplyResources(Me.XrLabel23, "XrLabel23")
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.StylePriority.UseFont = False
        Me.XrLabel23.StylePriority.UseForeColor = False
        Me.XrLabel23.StylePriority.UseTextAlignment = False
        '
        'XrLine30
        '
        resources.ApplyResources(Me.XrLine30, "XrLine30")
        Me.XrLine30.Name = "XrLine30"
        '
        'XrLine29
        '
        resources.ApplyResources(Me.XrLine29, "XrLine29")
        Me.XrLine29.Name = "XrLine29"
        '
        'XrLine28
        '
        Me.XrLine28.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine28, "XrLine28")
        Me.XrLine28.Name = "XrLine28"
        '
        'XrLine27
        '
        Me.XrLine27.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine27, "XrLine27")
        Me.XrLine27.Name = "XrLine27"
        '
        'XrLabel22
        '
        resources.ApplyResources(Me.XrLabel22, "XrLabel22")
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.StylePriority.UseFont = False
        Me.XrLabel22.StylePriority.UseForeColor = False
        Me.XrLabel22.StylePriority.UseTextAlignment = False
        '
        'XrLabel21
        '
        Me.XrLabel21.Angle = 90.0!
        resources.ApplyResources(Me.XrLabel21, "XrLabel21")
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.StylePriority.UseForeColor = False
        Me.XrLabel21.StylePriority.UseTextAlignment = False
        '
        'XrLine26
        '
        resources.ApplyResources(Me.XrLine26, "XrLine26")
        Me.XrLine26.Name = "XrLine26"
        '
        'XrLine25
        '
        Me.XrLine25.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine25, "XrLine25")
        Me.XrLine25.Name = "XrLine25"
        '
        'XrLine24
        '
        Me.XrLine24.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine24, "XrLine24")
        Me.XrLine24.Name = "XrLine24"
        '
        'XrLine23
        '
        Me.XrLine23.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine23, "XrLine23")
        Me.XrLine23.Name = "XrLine23"
        '
        'XrLabel20
        '
        resources.ApplyResources(Me.XrLabel20, "XrLabel20")
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.StylePriority.UseForeColor = False
        Me.XrLabel20.StylePriority.UseTextAlignment = False
        '
        'XrLabel14
        '
        resources.ApplyResources(Me.XrLabel14, "XrLabel14")
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseForeColor = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        '
        'XrLabel13
        '
        resources.ApplyResources(Me.XrLabel13, "XrLabel13")
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseForeColor = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        '
        'XrLabel11
        '
        resources.ApplyResources(Me.XrLabel11, "XrLabel11")
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseForeColor = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        '
        'XrLabel9
        '
        resources.ApplyResources(Me.XrLabel9, "XrLabel9")
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseForeColor = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        '
        'XrLabel3
        '
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        '
        'XrLabel19
        '
        resources.ApplyResources(Me.XrLabel19, "XrLabel19")
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.StylePriority.UseForeColor = False
        Me.XrLabel19.StylePriority.UseTextAlignment = False
        '
        'XrLabel18
        '
        resources.ApplyResources(Me.XrLabel18, "XrLabel18")
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.StylePriority.UseForeColor = False
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        '
        'XrLabel17
        '
        resources.ApplyResources(Me.XrLabel17, "XrLabel17")
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseForeColor = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        '
        'XrLabel16
        '
        resources.ApplyResources(Me.XrLabel16, "XrLabel16")
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseForeColor = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        '
        'XrLabel15
        '
        resources.ApplyResources(Me.XrLabel15, "XrLabel15")
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseForeColor = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        '
        'XrLabel12
        '
        resources.ApplyResources(Me.XrLabel12, "XrLabel12")
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseForeColor = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        '
        'XrLine22
        '
        Me.XrLine22.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine22, "XrLine22")
        Me.XrLine22.Name = "XrLine22"
        '
        'XrLine21
        '
        Me.XrLine21.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine21, "XrLine21")
        Me.XrLine21.Name = "XrLine21"
        '
        'XrLine20
        '
        Me.XrLine20.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine20, "XrLine20")
        Me.XrLine20.Name = "XrLine20"
        '
        'XrLine19
        '
        Me.XrLine19.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine19, "XrLine19")
        Me.XrLine19.Name = "XrLine19"
        '
        'XrLine18
        '
        Me.XrLine18.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine18, "XrLine18")
        Me.XrLine18.Name = "XrLine18"
        '
        'XrLine17
        '
        resources.ApplyResources(Me.XrLine17, "XrLine17")
        Me.XrLine17.Name = "XrLine17"
        '
        'XrLine16
        '
        Me.XrLine16.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine16, "XrLine16")
        Me.XrLine16.Name = "XrLine16"
        '
        'XrLine15
        '
        Me.XrLine15.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine15, "XrLine15")
        Me.XrLine15.Name = "XrLine15"
        '
        'XrLine14
        '
        Me.XrLine14.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine14, "XrLine14")
        Me.XrLine14.Name = "XrLine14"
        '
        'XrLine13
        '
        Me.XrLine13.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine13, "XrLine13")
        Me.XrLine13.Name = "XrLine13"
        '
        'XrLine12
        '
        Me.XrLine12.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine12, "XrLine12")
        Me.XrLine12.Name = "XrLine12"
        '
        'XrLine11
        '
        Me.XrLine11.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine11, "XrLine11")
        Me.XrLine11.Name = "XrLine11"
        '
        'XrLine9
        '
        Me.XrLine9.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine9, "XrLine9")
        Me.XrLine9.Name = "XrLine9"
        '
        'XrLine8
        '
        Me.XrLine8.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.XrLine8, "XrLine8")
        Me.XrLine8.Name = "XrLine8"
        '
        'XrLabel7
        '
        Me.XrLabel7.Angle = 90.0!
        resources.ApplyResources(Me.XrLabel7, "XrLabel7")
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseForeColor = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        '
        'XrLine1
        '
        Me.XrLine1.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine1, "XrLine1")
        Me.XrLine1.Name = "XrLine1"
        '
        'lblDescriptionENT
        '
        resources.ApplyResources(Me.lblDescriptionENT, "lblDescriptionENT")
        Me.lblDescriptionENT.Name = "lblDescriptionENT"
        Me.lblDescriptionENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        Me.lblDescriptionENT.StylePriority.UseFont = False
        '
        'XrLine2
        '
        Me.XrLine2.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine2, "XrLine2")
        Me.XrLine2.Name = "XrLine2"
        '
        'XrLine7
        '
        Me.XrLine7.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant
        resources.ApplyResources(Me.XrLine7, "XrLine7")
        Me.XrLine7.Name = "XrLine7"
        '
        'XrLabel1
        '
        resources.ApplyResources(Me.XrLabel1, "XrLabel1")
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        '
        'lblEntrepriseENT
        '
        resources.ApplyResources(Me.lblEntrepriseENT, "lblEntrepriseENT")
        Me.lblEntrepriseENT.Name = "lblEntrepriseENT"
        Me.lblEntrepriseENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        '
        'lblOdometreENT
        '
        resources.ApplyResources(Me.lblOdometreENT, "lblOdometreENT")
        Me.lblOdometreENT.Name = "lblOdometreENT"
        Me.lblOdometreENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        Me.lblOdometreENT.StylePriority.UseTextAlignment = False
        '
        'lblRefENT
        '
        resources.ApplyResources(Me.lblRefENT, "lblRefENT")
        Me.lblRefENT.Name = "lblRefENT"
        Me.lblRefENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        Me.lblRefENT.StylePriority.UseTextAlignment = False
        '
        'XrLabel10
        '
        resources.ApplyResources(Me.XrLabel10, "XrLabel10")
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseForeColor = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        '
        'lblDateDueENT
        '
        resources.ApplyResources(Me.lblDateDueENT, "lblDateDueENT")
        Me.lblDateDueENT.Name = "lblDateDueENT"
        Me.lblDateDueENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        '
        'XrLabel4
        '
        resources.ApplyResources(Me.XrLabel4, "XrLabel4")
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        '
        'lblEtatENT
        '
        resources.ApplyResources(Me.lblEtatENT, "lblEtatENT")
        Me.lblEtatENT.Name = "lblEtatENT"
        Me.lblEtatENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        Me.lblEtatENT.StylePriority.UseTextAlignment = False
        '
        'XrLabel6
        '
        resources.ApplyResources(Me.XrLabel6, "XrLabel6")
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseForeColor = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        '
        'lblDemandeParENT
        '
        resources.ApplyResources(Me.lblDemandeParENT, "lblDemandeParENT")
        Me.lblDemandeParENT.Name = "lblDemandeParENT"
        Me.lblDemandeParENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        '
        'XrLabel8
        '
        resources.ApplyResources(Me.XrLabel8, "XrLabel8")
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        '
        'XrLine10
        '
        resources.ApplyResources(Me.XrLine10, "XrLine10")
        Me.XrLine10.Name = "XrLine10"
        '
        'XrLine6
        '
        resources.ApplyResources(Me.XrLine6, "XrLine6")
        Me.XrLine6.Name = "XrLine6"
        '
        'XrLabel5
        '
        resources.ApplyResources(Me.XrLabel5, "XrLabel5")
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        '
        'lblDateENT
        '
        resources.ApplyResources(Me.lblDateENT, "lblDateENT")
        Me.lblDateENT.Name = "lblDateENT"
        Me.lblDateENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        '
        'lblTechnicienENT
        '
        resources.ApplyResources(Me.lblTechnicienENT, "lblTechnicienENT")
        Me.lblTechnicienENT.Name = "lblTechnicienENT"
        Me.lblTechnicienENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100!)
        '
        'lblAffEntreprise
        '
        resources.ApplyResources(Me.lblAffEntreprise, "lblAffEntreprise")
        Me.lblAffEntreprise.Name = "lblAffEntreprise"
        Me.lblAffEntreprise.StylePriority.UseFont = False
        Me.lblAffEntreprise.StylePriority.UseForeColor = False
        Me.lblAffEntreprise.StylePriority.UseTextAlignment = False
        '
        'XrLabel2
        '
        resources.ApplyResources(Me.XrLabel2, "XrLabel2")
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseForeColor = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        '
        'lblAffTechnicien
        '
        resources.ApplyResources(Me.lblAffTechnicien, "lblAffTechnicien")
        Me.lblAffTechnicien.Name = "lblAffTechnicien"
        Me.lblAffTechnicien.StylePriority.UseFont = False
        Me.lblAffTechnicien.StylePriority.UseForeColor = False
        Me.lblAffTechnicien.StylePriority.UseTextAlignment = False
        '
        'XrShape1
        '
        Me.XrShape1.FillColor = System.Drawing.Color.LightBlue
        resources.ApplyResources(Me.XrShape1, "XrShape1")
        Me.XrShape1.Name = "XrShape1"
        Me.XrShape1.Shape = ShapeRectangle1
        '
        'XrShape2
        '
        Me.XrShape2.FillColor = System.Drawing.Color.LightBlue
        resources.ApplyResources(Me.XrShape2, "XrShape2")
        Me.XrShape2.Name = "XrShape2"
        Me.XrShape2.Shape = ShapeRectangle2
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
        'GroupFooterVE
        '
        resources.ApplyResources(Me.GroupFooterVE, "GroupFooterVE")
        Me.GroupFooterVE.Name = "GroupFooterVE"
        '
        'PageFooter
        '
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        Me.PageFooter.Name = "PageFooter"
        '
        'xrWOARemplir
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.GroupHeaderENT, Me.GroupHeaderVE, Me.GroupFooterVE, Me.PageFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(60, 60, 52, 51)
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
    Friend WithEvents GroupHeaderENT As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeaderVE As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupFooterVE As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitre As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffNomGroupe As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescriptionENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblEntrepriseENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblOdometreENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblRefENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateDueENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblEtatENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDemandeParENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTechnicienENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffEntreprise As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAffTechnicien As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine7 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine10 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine6 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine22 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine21 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine20 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine19 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine18 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine17 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine16 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine15 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine14 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine13 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine12 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine11 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine9 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine8 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine26 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine25 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine24 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine23 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine27 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine30 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine29 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine28 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrShape1 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents XrShape2 As DevExpress.XtraReports.UI.XRShape

End Class
