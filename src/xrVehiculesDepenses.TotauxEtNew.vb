' Holds this report's cost totals in one set of running fields and one set of grand-total fields,
' all starting at zero, and builds and releases the designer components.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI

Partial Public Class xrVehiculesDepenses

    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Designer

    Dim CoutTotSommaireAF As Double = 0
    Dim CoutTotSommairePE As Double = 0
    Dim CoutTotSommairePA As Double = 0
    Dim CoutTotSommairePAN As Double = 0
    Dim CoutTotSommaireENT As Double = 0
    Dim CoutTotSommairePV As Double = 0

    ''' <summary>
    ''' A second set of totals, one per suffix matching the fields above, also starting at zero.
    ''' </summary>
    Dim CoutGrandTotSommaireAF As Double = 0
    Dim CoutGrandTotSommairePE As Double = 0
    Dim CoutGrandTotSommairePA As Double = 0
    Dim CoutGrandTotSommairePAN As Double = 0
    Dim CoutGrandTotSommaireENT As Double = 0
    Dim CoutGrandTotSommairePV As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, and only when the designer created
        ' one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
