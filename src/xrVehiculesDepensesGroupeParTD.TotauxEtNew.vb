' Declares a report class holding two sets of six Double cost accumulators, all starting at zero,
' with a constructor and a Dispose override.
Partial Public Class xrVehiculesDepensesGroupeParTD
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Designer

    Private CoutTotSommaireAF As Double = 0
    Private CoutTotSommairePE As Double = 0
    Private CoutTotSommairePA As Double = 0
    Private CoutTotSommairePAN As Double = 0
    Private CoutTotSommaireENT As Double = 0
    Private CoutTotSommairePV As Double = 0
    Private CoutGrandTotSommaireAF As Double = 0
    Private CoutGrandTotSommairePE As Double = 0
    Private CoutGrandTotSommairePA As Double = 0
    Private CoutGrandTotSommairePAN As Double = 0
    Private CoutGrandTotSommaireENT As Double = 0
    Private CoutGrandTotSommairePV As Double = 0

    ''' <summary>
    ''' InitializeComponent sets up the designer components that Dispose later releases.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose and when a container exists; the
        ' base Dispose call below runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
