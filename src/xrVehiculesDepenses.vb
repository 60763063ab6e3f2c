Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xrVehiculesDepenses
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A GroupFooterBand prints after the last detail row of each group at its level, so a total
    ''' shown in it covers only that group if the total restarts when each new group begins.
    ''' </summary>
    Friend WithEvents GroupFooterSommairePA As DevExpress.XtraReports.UI.GroupFooterBand
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new label to it moves any Handles-bound event
    ''' handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents lblCoutTotSommairePA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel61 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel60 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupFooterSommaireAF As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents lblCoutTotSommaireAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel63 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel62 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupFooterSommairePAN As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents lblCoutTotSommairePAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel65 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel64 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotSommaireVE As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' An XRLine only draws a rule; it holds no data and plays no part in any total.
    ''' </summary>
    Friend WithEvents XrLine21 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel66 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' When several groups end on the same row, the footer of the innermost group prints before the
    ''' footers of the groups that enclose it.
    ''' </summary>
    Friend WithEvents GroupFooterVE As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents LineHeaderSommaireVE As DevExpress.XtraReports.UI.XRLine
    ''' <summary>
    ''' A ReportFooterBand prints once, after all groups. A value shown here has to be final by
    ''' then, so it must come from totals that are never reset per group.
    ''' </summary>
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    ''' <summary>
    ''' Declaring these report-level labels as Friend lets any code in the same assembly read or set
    ''' them, not only this class.
    ''' </summary>
    Friend WithEvents lblCoutTotRapportPAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel77 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel76 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotRapportPA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotRapportAF As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel73 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotRapportPE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel71 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotRapportENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel69 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotRapportPV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel67 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCoutTotRapportGRANDTOTAL As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel79 As DevExpress.XtraReports.UI.XRLabel

End Class
