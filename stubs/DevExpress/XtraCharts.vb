' Stand-in for DevExpress XtraCharts (DevExpress.XtraCharts), the charting part of the DevExpress renderer that
' cannot be had here. Only the types and members that the program calls: ChartControl (a Control that draws each
' series plainly from its DataSource: one polyline per series over its argument/value columns, with point labels
' passed through CustomDrawSeriesPoint, and a legend of the series names), Series and SeriesCollection, XYDiagram
' and its axes, labels, views and enums as the designer sets them.
Namespace Global.DevExpress.XtraCharts

    Public Enum ViewType
        Bar
        StackedBar
        Point
        Line
        StepLine
        Spline
        ScatterLine
        Area
        Pie
    End Enum

    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
    End Enum

    Public Class SeriesLabelBase
        Implements System.ComponentModel.ISupportInitialize
        Public Property Visible As Boolean = True
        Public Property LineVisible As Boolean
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PointSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Class SeriesViewBase
        Implements System.ComponentModel.ISupportInitialize
        Public Property Color As Color = Color.Empty
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LineSeriesView
        Inherits SeriesViewBase
    End Class

    Public Class SplineSeriesView
        Inherits LineSeriesView
    End Class

    Public Class ValueDataMemberCollection
        Inherits List(Of String)
    End Class

    Public Class SeriesBase
        Private ReadOnly mValeurs As New ValueDataMemberCollection()
        Public Property Label As SeriesLabelBase = New PointSeriesLabel()
        Public Property View As SeriesViewBase = New LineSeriesView()
        Public Property ArgumentScaleType As ScaleType = ScaleType.Auto
        Public Property ValueScaleType As ScaleType = ScaleType.Numerical
        Public Property ArgumentDataMember As String = ""

        Public ReadOnly Property ValueDataMembers As ValueDataMemberCollection
            Get
                Return mValeurs
            End Get
        End Property
    End Class

    Public Class Series
        Inherits SeriesBase
        Implements System.ComponentModel.ISupportInitialize

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property DataSource As Object
        Public Property Visible As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal viewType As ViewType)
            Me.Name = name
            If viewType = ViewType.Spline Then Me.View = New SplineSeriesView()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Series)

        Private ReadOnly mChart As ChartControl

        Friend Sub New(ByVal chart As ChartControl)
            mChart = chart
        End Sub

        Public Overloads Function Add(ByVal name As String, ByVal viewType As ViewType) As Series
            Dim s As New Series(name, viewType)
            Add(s)
            Return s
        End Function

        Public Sub AddRange(ByVal series() As Series)
            For Each s As Series In series
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            MyBase.InsertItem(index, item)
            mChart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mChart.Invalidate()
        End Sub
    End Class

    Public Class AxisLabel
        Public Property Angle As Integer
        Public Property Visible As Boolean = True
    End Class

    Public Class ScrollingRange
        Public Property SideMarginsEnabled As Boolean
    End Class

    Public Class AxisRange
        Public Property SideMarginsEnabled As Boolean
        Public Property ScrollingRange As New ScrollingRange()
    End Class

    Public Class Axis
        Public Property Label As New AxisLabel()
        Public Property Range As New AxisRange()
        Public Property VisibleInPanesSerializable As String = ""
    End Class

    Public Class AxisX
        Inherits Axis
    End Class

    Public Class AxisY
        Inherits Axis
    End Class

    Public Class Diagram
    End Class

    Public Class XYDiagram
        Inherits Diagram
        Implements System.ComponentModel.ISupportInitialize
        Public Property AxisX As New AxisX()
        Public Property AxisY As New AxisY()
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CustomDrawSeriesPointEventArgs
        Inherits EventArgs
        Public Property Series As Series
        Public Property LabelText As String
        Public Property Argument As Object
        Public Property Value As Double
    End Class

    Public Delegate Sub CustomDrawSeriesPointEventHandler(ByVal sender As Object, ByVal e As CustomDrawSeriesPointEventArgs)

    Public Class ChartControl
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly mSeries As SeriesCollection
        Private Shared ReadOnly Couleurs() As Color = {Color.SteelBlue, Color.OrangeRed, Color.SeaGreen, Color.Purple, Color.Goldenrod, Color.Teal, Color.Crimson, Color.SaddleBrown}

        Public Event CustomDrawSeriesPoint As CustomDrawSeriesPointEventHandler

        Public Sub New()
            mSeries = New SeriesCollection(Me)
            Me.DoubleBuffered = True
            Me.BackColor = Color.White
        End Sub

        Public Property Diagram As Diagram = New XYDiagram()
        Public Property AppearanceNameSerializable As String = ""
        Public Property SeriesTemplate As New SeriesBase()

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return mSeries
            End Get
        End Property

        Public Property SeriesSerializable As Series()
            Get
                Return mSeries.ToArray()
            End Get
            Set(ByVal value As Series())
                mSeries.Clear()
                mSeries.AddRange(value)
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>The series' points (argument as a number: dates as OLE dates) from its DataSource.</summary>
        Private Shared Function Points(ByVal s As Series) As List(Of KeyValuePair(Of Object, Double))
            Dim res As New List(Of KeyValuePair(Of Object, Double))
            Dim dv As DataView = Nothing
            If TypeOf s.DataSource Is DataTable Then dv = DirectCast(s.DataSource, DataTable).DefaultView
            If TypeOf s.DataSource Is DataView Then dv = DirectCast(s.DataSource, DataView)
            If dv Is Nothing OrElse s.ValueDataMembers.Count = 0 Then Return res
            Dim cols As DataColumnCollection = dv.Table.Columns
            If Not cols.Contains(s.ValueDataMembers(0)) OrElse Not cols.Contains(s.ArgumentDataMember) Then Return res
            For Each r As DataRowView In dv
                Dim a As Object = r(s.ArgumentDataMember)
                Dim v As Object = r(s.ValueDataMembers(0))
                If IsDBNull(a) OrElse IsDBNull(v) OrElse Not IsNumeric(v) Then Continue For
                res.Add(New KeyValuePair(Of Object, Double)(a, CDbl(v)))
            Next
            Return res
        End Function

        Private Shared Function EnNombre(ByVal a As Object, ByVal rang As Integer) As Double
            If TypeOf a Is Date Then Return DirectCast(a, Date).ToOADate()
            If IsNumeric(a) Then Return CDbl(a)
            Return rang
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(Me.BackColor)
            Dim police As Font = Me.Font

            ' Legend: one line per series.
            Dim yLegende As Single = 4
            For i As Integer = 0 To mSeries.Count - 1
                Using pinceau As New SolidBrush(Couleurs(i Mod Couleurs.Length))
                    g.FillRectangle(pinceau, 8, yLegende + 3, 10, 10)
                End Using
                g.DrawString(mSeries(i).Name, police, Brushes.Black, 22, yLegende)
                yLegende += police.Height + 2
            Next

            Dim donnees As New List(Of List(Of KeyValuePair(Of Object, Double)))
            Dim minX As Double = Double.MaxValue, maxX As Double = Double.MinValue, minY As Double = Double.MaxValue, maxY As Double = Double.MinValue
            For Each s As Series In mSeries
                Dim pts As List(Of KeyValuePair(Of Object, Double)) = Points(s)
                donnees.Add(pts)
                For j As Integer = 0 To pts.Count - 1
                    Dim x As Double = EnNombre(pts(j).Key, j)
                    minX = Math.Min(minX, x) : maxX = Math.Max(maxX, x)
                    minY = Math.Min(minY, pts(j).Value) : maxY = Math.Max(maxY, pts(j).Value)
                Next
            Next

            Dim zone As New RectangleF(60, yLegende + 10, Me.Width - 80, Me.Height - yLegende - 40)
            If zone.Width < 10 OrElse zone.Height < 10 Then Return
            g.DrawLine(Pens.Black, zone.Left, zone.Bottom, zone.Right, zone.Bottom)
            g.DrawLine(Pens.Black, zone.Left, zone.Top, zone.Left, zone.Bottom)
            If minX > maxX Then Return
            If maxX = minX Then minX -= 1 : maxX += 1
            If maxY = minY Then minY -= 1 : maxY += 1

            Dim dates As Boolean = mSeries.Count > 0 AndAlso mSeries(0).ArgumentScaleType = ScaleType.DateTime
            Dim txtMinX As String = If(dates, Date.FromOADate(minX).ToShortDateString(), minX.ToString("n2"))
            Dim txtMaxX As String = If(dates, Date.FromOADate(maxX).ToShortDateString(), maxX.ToString("n2"))
            g.DrawString(txtMinX, police, Brushes.Black, zone.Left, zone.Bottom + 2)
            g.DrawString(txtMaxX, police, Brushes.Black, zone.Right - g.MeasureString(txtMaxX, police).Width, zone.Bottom + 2)
            g.DrawString(minY.ToString("n2"), police, Brushes.Black, 2, zone.Bottom - police.Height)
            g.DrawString(maxY.ToString("n2"), police, Brushes.Black, 2, zone.Top)

            For i As Integer = 0 To mSeries.Count - 1
                Dim pts As List(Of KeyValuePair(Of Object, Double)) = donnees(i)
                Dim ecran As New List(Of PointF)
                For j As Integer = 0 To pts.Count - 1
                    Dim x As Double = EnNombre(pts(j).Key, j)
                    ecran.Add(New PointF(CSng(zone.Left + (x - minX) / (maxX - minX) * zone.Width), CSng(zone.Bottom - (pts(j).Value - minY) / (maxY - minY) * zone.Height)))
                Next
                Dim couleur As Color = Couleurs(i Mod Couleurs.Length)
                Using crayon As New Pen(couleur, 2), pinceau As New SolidBrush(couleur)
                    If ecran.Count > 1 Then g.DrawLines(crayon, ecran.ToArray())
                    For j As Integer = 0 To ecran.Count - 1
                        g.FillEllipse(pinceau, ecran(j).X - 3, ecran(j).Y - 3, 6, 6)
                        Dim arg As New CustomDrawSeriesPointEventArgs With {.Series = mSeries(i), .Argument = pts(j).Key, .Value = pts(j).Value, .LabelText = pts(j).Value.ToString()}
                        RaiseEvent CustomDrawSeriesPoint(Me, arg)
                        If Not String.IsNullOrEmpty(arg.LabelText) AndAlso (mSeries(i).Label Is Nothing OrElse mSeries(i).Label.Visible) Then
                            g.DrawString(arg.LabelText, police, pinceau, ecran(j).X + 4, ecran(j).Y - police.Height - 2)
                        End If
                    Next
                End Using
            Next
        End Sub
    End Class

End Namespace
