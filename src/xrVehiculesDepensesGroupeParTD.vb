<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xrVehiculesDepensesGroupeParTD
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Requise par le Concepteur de rapport
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so handler methods in this class can bind to its events
    ''' with Handles clauses. Friend access lets other code in the same assembly reach the control
    ''' directly. The unnumbered XrLabel and XrLine fields are referenced only by name, so renaming
    ''' one means updating every place that uses it.
    ''' </summary>
    Friend WithEvents XrLabel30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel29 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine14 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The AF controls make up one section of the report. A ReportHeaderBand prints once at the
    ''' start, a GroupHeaderBand prints at each group break, and a ReportFooterBand prints once at
    ''' the end, so moving a control to another band changes how often it prints.
    ''' </summary>
    Friend WithEvents GroupHeaderSommaireAF As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents ReportHeaderAF As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents LineHeaderSommaireAF As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel32 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblRefAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblOdometreAF As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The AF section holds cost at three levels in separate labels: this per-row label,
    ''' lblCoutTotGroupeAF for the group, and lblCoutGrandTotSommaireAF for the whole report. Format
    ''' or summary changes must be made to each label on its own.
    ''' </summary>
    Friend WithEvents lblCoutAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescriptionAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblConducteurAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblFournisseurAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine22 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblCoutTotGroupeAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportFooterSommaireAF As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents XrLine23 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblCoutGrandTotSommaireAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotSommaireAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGroupeSommaireAF As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The PAN section has its own report header, group header and report footer bands. These are
    ''' distinct objects from the AF bands, so the two sections can be laid out, shown or hidden
    ''' separately.
    ''' </summary>
    Friend WithEvents GroupHeaderSommairePAN As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents ReportHeaderPAN As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents LineHeaderSommairePAN As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportFooterSommairePAN As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents lblGroupePAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotSommairePAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGroupeSommairePAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine24 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel56 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel55 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel58 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel57 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel37 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine21 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel53 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel38 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The PAN detail fields include start date and time, end date and time, and a stop-time label.
    ''' The AF set has none of these, so the two sections do not share one column layout.
    ''' </summary>
    Friend WithEvents lblDateDebutPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHreDebutPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateFinPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHreFinPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHreArretPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblRefPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescriptionPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblOdometrePAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel60 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine25 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblCoutTotGroupePAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine26 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblCoutGrandTotSommairePAN As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' PAN totals its stop-time label per group, alongside the group cost in lblCoutTotGroupePAN.
    ''' AF has a group total only for cost.
    ''' </summary>
    Friend WithEvents lblHreArretTotGroupePAN As DevExpress.XtraReports.UI.XRLabel

    'Déclaration des variables

End Class
