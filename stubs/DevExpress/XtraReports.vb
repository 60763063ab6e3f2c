' Stand-in for DevExpress XtraReports (DevExpress.XtraReports.UI), a reporting renderer that cannot be had here.
' Only the types and members that the program calls. A report runs as its code sets it up: bands in order
' (top margin, report header, page header, group headers, the detail band once per row of the DataSource, its
' DetailReportBands on their own DataSource, group footers when a GroupField value changes, report footer, page
' footer, bottom margin), BeforePrint/AfterPrint raised on bands and controls, XRBinding values with their
' FormatString and XRSummary results (Sum, Count, Avg, Min, Max per group or report) written into the labels.
' The result is plain text, one line per row of controls: CreateDocument hands it to the report's PrintingSystem
' (that a PrintControl shows), ShowPreview/ShowPreviewDialog show it in a window, Print/PrintDialog write it to a
' text file in the temp folder, GetRenderedText returns it.
Namespace Global.DevExpress.XtraReports.UI

    ''' <summary>
    ''' Renders a report built from these classes into plain text rather than paginated output, so
    ''' no pages are laid out. Page header, page footer and margin bands therefore run once per
    ''' report instead of once per page. Layout settings such as fonts, colors, borders, CanGrow,
    ''' KeepTogether, page size, orientation and margins are stored but have no effect, while
    ''' DevExpress applies them when it builds pages.
    ''' </summary>
    Public Enum SummaryFunc
        Avg
        Count
        Max
        Min
        RecordNumber
        RunningSum
        Sum
    End Enum

    Public Enum SummaryRunning
        None
        Group
        ''' <summary>
        ''' Page summaries get no page of their own here. Resumer sums from the first row up to the
        ''' current row, the end of the band's group, or the end of the report, depending on the
        ''' band, whereas DevExpress totals each printed page.
        ''' </summary>
        Page
        Report
    End Enum

    Public Enum LineDirection
        Horizontal
        Vertical
        Slant
        BackSlant
    End Enum

    Public Enum SnappingMode
        None
        SnapLines
        SnapToGrid
        SnapToGridAndSnapLines
    End Enum

    Public Enum XRColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseForeColor As Boolean = True
        Public Property UseBackColor As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UseBorderColor As Boolean = True
        Public Property UseBorderWidth As Boolean = True
        Public Property UsePadding As Boolean = True
    End Class

    Public Class XRControl
        Inherits System.ComponentModel.Component

        Private ReadOnly mControls As XRControlCollection
        Private ReadOnly mBindings As New XRBindingCollection()
        Private ReadOnly mStyle As New StylePriority()

        Public Sub New()
            mControls = New XRControlCollection(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Single = 1.0!
        Public Property Borders As Global.DevExpress.XtraPrinting.BorderSide
        Public Property Font As Font
        Public Property Padding As Global.DevExpress.XtraPrinting.PaddingInfo
        Public Property TextAlignment As Global.DevExpress.XtraPrinting.TextAlignment
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean = True
        Public Property KeepTogether As Boolean
        Public Property Angle As Single
        Public Property Dpi As Single = 100.0!
        Public Property Tag As Object
        Public Property LocationFloat As Global.DevExpress.Utils.PointFloat
        Public Property SizeF As SizeF

        Public Property Location As Point
            Get
                Return New Point(CInt(LocationFloat.X), CInt(LocationFloat.Y))
            End Get
            Set(ByVal value As Point)
                LocationFloat = New Global.DevExpress.Utils.PointFloat(value.X, value.Y)
            End Set
        End Property

        Public Property Size As Size
            Get
                Return New Size(CInt(SizeF.Width), CInt(SizeF.Height))
            End Get
            Set(ByVal value As Size)
                SizeF = New SizeF(value.Width, value.Height)
            End Set
        End Property

        Public ReadOnly Property StylePriority As StylePriority
            Get
                Return mStyle
            End Get
        End Property

        Public ReadOnly Property Controls As XRControlCollection
            Get
                Return mControls
            End Get
        End Property

        Public ReadOnly Property DataBindings As XRBindingCollection
            Get
                Return mBindings
            End Get
        End Property

        Public Property Parent As XRControl

        ''' <summary>The report or detail report whose current row this control shows.</summary>
        Friend ReadOnly Property OwnerReport As XtraReportBase
            Get
                Dim c As XRControl = Me
                Do While c IsNot Nothing
                    If TypeOf c Is Band AndAlso DirectCast(c, Band).Owner IsNot Nothing Then Return DirectCast(c, Band).Owner
                    c = c.Parent
                Loop
                Return TryCast(Me, XtraReportBase)
            End Get
        End Property

        Public Event BeforePrint As System.Drawing.Printing.PrintEventHandler
        Public Event AfterPrint As EventHandler

        Friend Sub OnBeforePrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            RaiseEvent BeforePrint(Me, e)
        End Sub

        Friend Sub OnAfterPrint()
            RaiseEvent AfterPrint(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class XRControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRControl)

        Private ReadOnly mOwner As XRControl

        Public Sub New(ByVal owner As XRControl)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal controls() As XRControl)
            For Each c As XRControl In controls
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XRControl)
            item.Parent = mOwner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class XRBinding
        Public Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String = ""

        Public Sub New(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String)
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = dataMember
        End Sub

        Public Sub New(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, ByVal formatString As String)
            Me.New(propertyName, dataSource, dataMember)
            Me.FormatString = formatString
        End Sub
    End Class

    Public Class XRBindingCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRBinding)

        Public Sub AddRange(ByVal bindings() As XRBinding)
            For Each b As XRBinding In bindings
                Add(b)
            Next
        End Sub
    End Class

    Public Class XRSummary
        Private mResult As Object

        Public Property Func As SummaryFunc = SummaryFunc.Sum
        Public Property Running As SummaryRunning = SummaryRunning.None
        Public Property FormatString As String = ""
        ''' <summary>
        ''' IgnoreNullValues is never read. Resumer always skips null and non-numeric values, while
        ''' DevExpress takes this setting into account when it computes a summary.
        ''' </summary>
        Public Property IgnoreNullValues As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal running As SummaryRunning, ByVal func As SummaryFunc, ByVal formatString As String)
            Me.Running = running
            Me.Func = func
            Me.FormatString = formatString
        End Sub

        ''' <summary>The value computed when the label was last printed.</summary>
        Public Function GetResult() As Object
            Return mResult
        End Function

        Friend Sub SetResult(ByVal value As Object)
            mResult = value
        End Sub
    End Class

    Public Class XRLabel
        Inherits XRControl
        Public Property Summary As New XRSummary()
    End Class

    Public Class XRPageInfo
        Inherits XRLabel
        Public Property PageInfo As Global.DevExpress.XtraPrinting.PageInfo = Global.DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        Public Property Format As String = ""
        Public Property StartPageNumber As Integer = 1
    End Class

    Public Class XRLine
        Inherits XRControl
        Public Property LineDirection As LineDirection
        Public Property LineStyle As System.Drawing.Drawing2D.DashStyle
        Public Property LineWidth As Integer = 1
    End Class

    Public Class XRShape
        Inherits XRControl
        Public Property Shape As Global.DevExpress.XtraPrinting.Shape.ShapeBase
        Public Property FillColor As Color
        Public Property LineWidth As Integer = 1
    End Class

    Public Class XRPictureBox
        Inherits XRControl
        Public Property Sizing As Global.DevExpress.XtraPrinting.ImageSizeMode
        Public Property ImageUrl As String = ""
        Public Property Image As Image
    End Class

    Public Class GroupField
        Public Property FieldName As String = ""
        Public Property SortOrder As XRColumnSortOrder = XRColumnSortOrder.Ascending

        Public Sub New()
        End Sub

        Public Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal sortOrder As XRColumnSortOrder)
            Me.FieldName = fieldName
            Me.SortOrder = sortOrder
        End Sub
    End Class

    Public Class GroupFieldCollection
        Inherits System.Collections.ObjectModel.Collection(Of GroupField)

        Public Sub AddRange(ByVal fields() As GroupField)
            For Each f As GroupField In fields
                Add(f)
            Next
        End Sub
    End Class

    Public Class Band
        Inherits XRControl

        ''' <summary>The report or detail report whose Bands hold this band.</summary>
        Friend Property Owner As XtraReportBase

        Public Property HeightF As Single

        Public Property Height As Integer
            Get
                Return CInt(HeightF)
            End Get
            Set(ByVal value As Integer)
                HeightF = value
            End Set
        End Property
    End Class

    Public Class BandCollection
        Inherits System.Collections.ObjectModel.Collection(Of Band)

        Private ReadOnly mOwner As XtraReportBase

        Public Sub New(ByVal owner As XtraReportBase)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal bands() As Band)
            For Each b As Band In bands
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Band)
            item.Owner = mOwner
            item.Parent = mOwner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class DetailBand
        Inherits Band
        Public Property KeepTogetherWithDetailReports As Boolean
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

    Public Class GroupBand
        Inherits Band
        ''' <summary>Nesting: the highest level is the outermost group, level 0 the one next to the detail band.</summary>
        Public Property Level As Integer
        Public Property RepeatEveryPage As Boolean
    End Class

    Public Class GroupHeaderBand
        Inherits GroupBand

        Private ReadOnly mFields As New GroupFieldCollection()

        Public ReadOnly Property GroupFields As GroupFieldCollection
            Get
                Return mFields
            End Get
        End Property
    End Class

    Public Class GroupFooterBand
        Inherits GroupBand
    End Class

    ''' <summary>A report or detail report: bands run over the rows of its DataSource.</summary>
    Public Class XtraReportBase
        Inherits Band

        Private ReadOnly mBands As BandCollection

        ' Rows of the run in progress, the current row, and the group levels (outermost first).
        Private mRows As List(Of DataRowView)
        Private mIndex As Integer = -1
        Private mLevels As New List(Of NiveauGroupe)

        Private Class NiveauGroupe
            Public Level As Integer
            Public Header As GroupHeaderBand
            Public Footer As GroupFooterBand
            Public ReadOnly Property Fields As IEnumerable(Of GroupField)
                Get
                    If Header Is Nothing Then Return New GroupField() {}
                    Return Header.GroupFields
                End Get
            End Property
        End Class

        Public Sub New()
            mBands = New BandCollection(Me)
        End Sub

        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property FilterString As String = ""
        Public Property PrintOnEmptyDataSource As Boolean = True

        Public ReadOnly Property Bands As BandCollection
            Get
                Return mBands
            End Get
        End Property

        ''' <summary>Number of rows of the DataSource (after FilterString).</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Dim r As List(Of DataRowView) = LireLignes()
                Return If(r Is Nothing, 0, r.Count)
            End Get
        End Property

        ''' <summary>The row being printed (a DataRowView), Nothing without data.</summary>
        Public Function GetCurrentRow() As Object
            If mRows Is Nothing OrElse mIndex < 0 OrElse mIndex >= mRows.Count Then Return Nothing
            Return mRows(mIndex)
        End Function

        ''' <summary>The DataSource's rows as DataRowViews; Nothing when there is no DataSource.</summary>
        Private Function LireLignes() As List(Of DataRowView)
            Dim src As Object = DataSource
            If src Is Nothing Then Return Nothing
            If TypeOf src Is DataSet Then
                Dim ds As DataSet = DirectCast(src, DataSet)
                If ds.Tables.Count = 0 Then Return New List(Of DataRowView)
                Dim nomTable As String = DataMember
                ' Only the part before the first dot picks the table, so a master-detail member
                ' like Table.Relation gives the master table itself, not its related rows. A
                ' DetailReportBand's rows are thus never limited to the current master row here,
                ' where DevExpress follows the relation and shows only that row's children.
                If Not String.IsNullOrEmpty(nomTable) AndAlso nomTable.Contains(".") Then nomTable = nomTable.Substring(0, nomTable.IndexOf("."c))
                src = If(Not String.IsNullOrEmpty(nomTable) AndAlso ds.Tables.Contains(nomTable), ds.Tables(nomTable), ds.Tables(0))
            End If
            Dim dv As DataView
            If TypeOf src Is DataTable Then
                dv = New DataView(DirectCast(src, DataTable))
            ElseIf TypeOf src Is DataView Then
                Dim v As DataView = DirectCast(src, DataView)
                dv = New DataView(v.Table, v.RowFilter, v.Sort, v.RowStateFilter)
            Else
                Return New List(Of DataRowView)
            End If
            ' The filter is applied as a DataView RowFilter expression and silently dropped when
            ' that syntax rejects it. DevExpress parses FilterString in its own criteria language.
            If Not String.IsNullOrEmpty(FilterString) Then
                Try
                    dv.RowFilter = FilterString
                Catch ex As Exception
                End Try
            End If
            Return dv.Cast(Of DataRowView)().ToList()
        End Function

        ''' <summary>A column's value in a row; "Table.Column" names are taken by their column part.</summary>
        Friend Shared Function ValeurChamp(ByVal ligne As DataRowView, ByVal nom As String) As Object
            If ligne Is Nothing OrElse String.IsNullOrEmpty(nom) Then Return Nothing
            Dim cols As DataColumnCollection = ligne.Row.Table.Columns
            If cols.Contains(nom) Then Return ligne(nom)
            Dim p As Integer = nom.LastIndexOf("."c)
            If p >= 0 AndAlso cols.Contains(nom.Substring(p + 1)) Then Return ligne(nom.Substring(p + 1))
            Return Nothing
        End Function

        Friend Shared Function Formater(ByVal format As String, ByVal valeur As Object) As String
            If valeur Is Nothing OrElse IsDBNull(valeur) Then Return ""
            If String.IsNullOrEmpty(format) Then Return Convert.ToString(valeur)
            Try
                Return String.Format(format, valeur)
            Catch ex As FormatException
                ' A time column (TimeSpan) with a date/time format such as {0:t}.
                If TypeOf valeur Is TimeSpan Then Return String.Format(format, Date.MinValue.Add(DirectCast(valeur, TimeSpan)))
                Return Convert.ToString(valeur)
            End Try
        End Function

        Private Class Comparateur
            Implements IComparer(Of Object)
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
                Dim xNul As Boolean = x Is Nothing OrElse IsDBNull(x)
                Dim yNul As Boolean = y Is Nothing OrElse IsDBNull(y)
                If xNul OrElse yNul Then Return If(xNul, 0, 1) - If(yNul, 0, 1)
                If x.GetType() Is y.GetType() AndAlso TypeOf x Is IComparable Then Return DirectCast(x, IComparable).CompareTo(y)
                If IsNumeric(x) AndAlso IsNumeric(y) Then Return CDbl(x).CompareTo(CDbl(y))
                Return String.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.CurrentCulture)
            End Function
        End Class

        Private Function MemeGroupe(ByVal i As Integer, ByVal j As Integer, ByVal niveau As Integer) As Boolean
            For k As Integer = 0 To niveau
                For Each gf As GroupField In mLevels(k).Fields
                    If Not Object.Equals(ValeurChamp(mRows(i), gf.FieldName), ValeurChamp(mRows(j), gf.FieldName)) Then Return False
                Next
            Next
            Return True
        End Function

        ''' <summary>Runs the bands over the rows and appends the printed lines.</summary>
        Friend Sub Executer(ByVal sortie As List(Of String), ByVal principal As Boolean)
            Dim lignes As List(Of DataRowView) = LireLignes()
            If lignes Is Nothing Then
                lignes = New List(Of DataRowView) From {Nothing}
            ElseIf lignes.Count = 0 AndAlso Not PrintOnEmptyDataSource Then
                Return
            End If

            ' Group levels from the group bands, outermost (highest Level) first.
            Dim niveaux As New SortedDictionary(Of Integer, NiveauGroupe)
            For Each b As Band In mBands
                If TypeOf b Is GroupBand Then
                    Dim lv As Integer = DirectCast(b, GroupBand).Level
                    If Not niveaux.ContainsKey(lv) Then niveaux(lv) = New NiveauGroupe With {.Level = lv}
                    If TypeOf b Is GroupHeaderBand Then niveaux(lv).Header = DirectCast(b, GroupHeaderBand) Else niveaux(lv).Footer = DirectCast(b, GroupFooterBand)
                End If
            Next
            mLevels = niveaux.Values.Reverse().ToList()

            ' Rows are sorted on the group fields (stable, so the DataSource's order stays within a group).
            Dim tri As IOrderedEnumerable(Of DataRowView) = Nothing
            For Each niv As NiveauGroupe In mLevels
                For Each gf As GroupField In niv.Fields
                    If gf.SortOrder = XRColumnSortOrder.None Then Continue For
                    Dim nom As String = gf.FieldName
                    Dim cle As Func(Of DataRowView, Object) = Function(r) ValeurChamp(r, nom)
                    If tri Is Nothing Then
                        tri = If(gf.SortOrder = XRColumnSortOrder.Descending, lignes.OrderByDescending(cle, New Comparateur()), lignes.OrderBy(cle, New Comparateur()))
                    Else
                        tri = If(gf.SortOrder = XRColumnSortOrder.Descending, tri.ThenByDescending(cle, New Comparateur()), tri.ThenBy(cle, New Comparateur()))
                    End If
                Next
            Next
            If tri IsNot Nothing Then lignes = tri.ToList()

            mRows = lignes
            mIndex = If(lignes.Count > 0, 0, -1)

            If principal Then ImprimerBandes(Of TopMarginBand)(sortie)
            ImprimerBandes(Of ReportHeaderBand)(sortie)
            If principal Then ImprimerBandes(Of PageHeaderBand)(sortie)

            For i As Integer = 0 To lignes.Count - 1
                mIndex = i
                ' Headers of every group that starts at this row, outermost first.
                Dim debut As Integer = 0
                If i > 0 Then
                    debut = mLevels.Count
                    For k As Integer = 0 To mLevels.Count - 1
                        If Not MemeGroupe(i - 1, i, k) Then debut = k : Exit For
                    Next
                End If
                For k As Integer = debut To mLevels.Count - 1
                    If mLevels(k).Header IsNot Nothing Then ImprimerBande(mLevels(k).Header, sortie)
                Next

                ImprimerBandes(Of DetailBand)(sortie)

                For Each d As DetailReportBand In mBands.OfType(Of DetailReportBand)().OrderBy(Function(x) x.Level).ToList()
                    If Not d.Visible Then Continue For
                    Dim e As New System.Drawing.Printing.PrintEventArgs()
                    d.OnBeforePrint(e)
                    If e.Cancel OrElse Not d.Visible Then Continue For
                    d.Executer(sortie, False)
                    d.OnAfterPrint()
                Next

                ' Footers of every group that ends at this row, innermost first.
                Dim fin As Integer = 0
                If i < lignes.Count - 1 Then
                    fin = mLevels.Count
                    For k As Integer = 0 To mLevels.Count - 1
                        If Not MemeGroupe(i, i + 1, k) Then fin = k : Exit For
                    Next
                End If
                For k As Integer = mLevels.Count - 1 To fin Step -1
                    If mLevels(k).Footer IsNot Nothing Then ImprimerBande(mLevels(k).Footer, sortie)
                Next
            Next

            ImprimerBandes(Of ReportFooterBand)(sortie)
            If principal Then ImprimerBandes(Of PageFooterBand)(sortie)
            If principal Then ImprimerBandes(Of BottomMarginBand)(sortie)
        End Sub

        Private Sub ImprimerBandes(Of T As Band)(ByVal sortie As List(Of String))
            For Each b As Band In mBands.ToList()
                If TypeOf b Is T Then ImprimerBande(b, sortie)
            Next
        End Sub

        Private Sub ImprimerBande(ByVal b As Band, ByVal sortie As List(Of String))
            If Not b.Visible Then Return
            Dim e As New System.Drawing.Printing.PrintEventArgs()
            b.OnBeforePrint(e)
            If e.Cancel OrElse Not b.Visible Then Return
            Dim imprimes As New List(Of XRControl)
            For Each c As XRControl In b.Controls.ToList()
                PreparerControle(c, b, imprimes)
            Next
            Rendre(imprimes, sortie)
            b.OnAfterPrint()
        End Sub

        Private Sub PreparerControle(ByVal c As XRControl, ByVal b As Band, ByVal imprimes As List(Of XRControl))
            If Not c.Visible Then Return
            For Each bd As XRBinding In c.DataBindings
                Dim texte As String = Formater(bd.FormatString, ValeurChamp(TryCast(GetCurrentRow(), DataRowView), bd.DataMember))
                If String.Equals(bd.PropertyName, "Text", StringComparison.OrdinalIgnoreCase) Then
                    c.Text = texte
                Else
                    Try
                        CallByName(c, bd.PropertyName, CallType.Let, texte)
                    Catch ex As Exception
                    End Try
                End If
            Next
            If TypeOf c Is XRLabel Then Resumer(DirectCast(c, XRLabel), b)
            Dim e As New System.Drawing.Printing.PrintEventArgs()
            c.OnBeforePrint(e)
            If e.Cancel OrElse Not c.Visible Then Return
            imprimes.Add(c)
            For Each enfant As XRControl In c.Controls.ToList()
                PreparerControle(enfant, b, imprimes)
            Next
            c.OnAfterPrint()
        End Sub

        ''' <summary>Computes the label's summary over the rows of its group (or report) and shows it.</summary>
        Private Sub Resumer(ByVal lbl As XRLabel, ByVal b As Band)
            Dim s As XRSummary = lbl.Summary
            If s Is Nothing OrElse s.Running = SummaryRunning.None Then Return
            Dim liaison As XRBinding = lbl.DataBindings.FirstOrDefault(Function(x) String.Equals(x.PropertyName, "Text", StringComparison.OrdinalIgnoreCase))
            Dim champ As String = If(liaison Is Nothing, "", liaison.DataMember)

            Dim bas As Integer = 0, haut As Integer = -1
            If mRows IsNot Nothing AndAlso mIndex >= 0 Then
                Dim cur As Integer = mIndex
                Dim k As Integer = -1
                If TypeOf b Is GroupBand Then
                    k = mLevels.FindIndex(Function(nv) nv.Level = DirectCast(b, GroupBand).Level)
                ElseIf TypeOf b Is DetailBand Then
                    k = mLevels.Count - 1
                End If
                haut = mRows.Count - 1
                If k >= 0 Then
                    Dim lo As Integer = cur, hi As Integer = cur
                    Do While lo > 0 AndAlso MemeGroupe(lo - 1, cur, k) : lo -= 1 : Loop
                    Do While hi < mRows.Count - 1 AndAlso MemeGroupe(hi + 1, cur, k) : hi += 1 : Loop
                    haut = hi
                    If s.Running = SummaryRunning.Group Then bas = lo
                End If
                If TypeOf b Is DetailBand Then haut = cur
            End If

            Dim somme As Double = 0, n As Integer = 0
            Dim mini As Double = Double.MaxValue, maxi As Double = Double.MinValue
            For i As Integer = bas To haut
                Dim v As Object = ValeurChamp(mRows(i), champ)
                If v Is Nothing OrElse IsDBNull(v) OrElse Not IsNumeric(v) Then Continue For
                Dim d As Double = CDbl(v)
                somme += d
                n += 1
                mini = Math.Min(mini, d)
                maxi = Math.Max(maxi, d)
            Next
            Dim resultat As Double
            Select Case s.Func
                Case SummaryFunc.Count, SummaryFunc.RecordNumber
                    resultat = If(champ = "", haut - bas + 1, n)
                Case SummaryFunc.Avg
                    resultat = If(n = 0, 0, somme / n)
                Case SummaryFunc.Min
                    resultat = If(n = 0, 0, mini)
                Case SummaryFunc.Max
                    resultat = If(n = 0, 0, maxi)
                Case Else
                    resultat = somme
            End Select
            s.SetResult(resultat)
            lbl.Text = Formater(If(String.IsNullOrEmpty(s.FormatString), If(liaison Is Nothing, "", liaison.FormatString), s.FormatString), resultat)
        End Sub

        Private Shared Function TexteControle(ByVal c As XRControl) As String
            ' Lines, shapes and pictures leave no trace in the text output, while DevExpress draws
            ' them on the page.
            If TypeOf c Is XRLine OrElse TypeOf c Is XRShape OrElse TypeOf c Is XRPictureBox Then Return ""
            If TypeOf c Is XRPageInfo Then
                Dim p As XRPageInfo = DirectCast(c, XRPageInfo)
                Select Case p.PageInfo
                    Case Global.DevExpress.XtraPrinting.PageInfo.DateTime
                        Return If(String.IsNullOrEmpty(p.Format), Now.ToString("g"), String.Format(p.Format, Now))
                    Case Global.DevExpress.XtraPrinting.PageInfo.Number
                        ' Page numbers stay fixed at StartPageNumber because this stub has no
                        ' pages. NumberOfTotal shows that number for both the page and the total,
                        ' "1 / 1" by default, whereas DevExpress counts the real pages.
                        Return String.Format(If(String.IsNullOrEmpty(p.Format), "{0}", p.Format), p.StartPageNumber)
                    Case Global.DevExpress.XtraPrinting.PageInfo.NumberOfTotal
                        Return String.Format(If(String.IsNullOrEmpty(p.Format), "{0} / {1}", p.Format), p.StartPageNumber, p.StartPageNumber)
                    Case Global.DevExpress.XtraPrinting.PageInfo.UserName
                        Return Environment.UserName
                End Select
            End If
            Return If(c.Text, "").Replace(vbCrLf, " ").Replace(vbLf, " ").Replace(vbCr, " ")
        End Function

        ''' <summary>Writes the printed controls as text lines: one line per row (Y), columns from X (8 units a character).</summary>
        Private Shared Sub Rendre(ByVal controles As List(Of XRControl), ByVal sortie As List(Of String))
            Dim cellules = controles.Select(Function(c) New With {.Y = c.LocationFloat.Y, .X = c.LocationFloat.X, .H = c.SizeF.Height, .T = TexteControle(c)}) _
                                    .Where(Function(x) x.T.Trim() <> "").OrderBy(Function(x) x.Y).ThenBy(Function(x) x.X).ToList()
            Dim i As Integer = 0
            Do While i < cellules.Count
                Dim yLigne As Single = cellules(i).Y
                Dim tol As Single = Math.Max(5.0!, cellules(i).H / 2)
                Dim ligne = cellules.Skip(i).TakeWhile(Function(x) x.Y < yLigne + tol).OrderBy(Function(x) x.X).ToList()
                Dim sb As New System.Text.StringBuilder()
                For Each cel In ligne
                    Dim col As Integer = CInt(cel.X / 8)
                    If sb.Length > 0 Then
                        If col > sb.Length + 1 Then sb.Append(" "c, col - sb.Length) Else sb.Append("  ")
                    ElseIf col > 0 Then
                        sb.Append(" "c, col)
                    End If
                    sb.Append(cel.T)
                Next
                sortie.Add(sb.ToString().TrimEnd())
                i += ligne.Count
            Loop
        End Sub
    End Class

    Public Class DetailReportBand
        Inherits XtraReportBase
        Public Property Level As Integer
    End Class

    Public Class XtraReport
        Inherits XtraReportBase
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly mPs As New Global.DevExpress.XtraPrinting.PrintingSystem()

        Public Property Margins As New System.Drawing.Printing.Margins(100, 100, 100, 100)
        Public Property PageWidth As Integer = 850
        Public Property PageHeight As Integer = 1100
        Public Property Landscape As Boolean
        Public Property PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.Letter
        Public Property Version As String = ""
        Public Property SnappingMode As SnappingMode
        Public Property SnapToGrid As Boolean = True
        Public Property SnapGridSize As Single = 12.5!
        Public Property DisplayName As String = ""

        Public ReadOnly Property PrintingSystem As Global.DevExpress.XtraPrinting.PrintingSystem
            Get
                Return mPs
            End Get
        End Property

        ''' <summary>Runs the report and gives its text to the PrintingSystem.</summary>
        Public Sub CreateDocument()
            Dim sortie As New List(Of String)
            If Visible Then
                Dim e As New System.Drawing.Printing.PrintEventArgs()
                OnBeforePrint(e)
                If Not e.Cancel Then Executer(sortie, True)
                OnAfterPrint()
            End If
            mPs.SetDocument(Me.GetType().Name, String.Join(vbCrLf, sortie))
        End Sub

        ''' <summary>Runs the report and returns the text it prints.</summary>
        Public Function GetRenderedText() As String
            CreateDocument()
            Return mPs.Text
        End Function

        ''' <summary>
        ''' The preview here is a plain form holding a read-only monospaced text box, not the
        ''' DevExpress print preview window with its toolbar, navigation and export.
        ''' </summary>
        Public Sub ShowPreview()
            CreateDocument()
            FenetreApercu().Show()
        End Sub

        Public Function ShowPreviewDialog() As DialogResult
            CreateDocument()
            Using f As Form = FenetreApercu()
                Return f.ShowDialog()
            End Using
        End Function

        ''' <summary>Prints to a text file in the temp folder (PrintingSystem.LastPrintedFile).</summary>
        Public Sub Print(Optional ByVal printerName As String = "")
            ' The printerName argument is ignored and nothing reaches a printer, whereas
            ' DevExpress prints on the named or default printer.
            CreateDocument()
            mPs.WriteToFile()
        End Sub

        ''' <summary>
        ''' No dialog appears and the result is always OK, unlike DevExpress, which lets the user
        ''' choose a printer and can return Cancel.
        ''' </summary>
        Public Function PrintDialog() As DialogResult
            Print()
            Return DialogResult.OK
        End Function

        Private Function FenetreApercu() As Form
            Dim f As New Form()
            f.Text = If(String.IsNullOrEmpty(DisplayName), Me.GetType().Name, DisplayName)
            f.Size = New Size(900, 700)
            f.StartPosition = FormStartPosition.CenterScreen
            Dim zone As New TextBox()
            zone.Multiline = True
            zone.ReadOnly = True
            zone.WordWrap = False
            zone.ScrollBars = ScrollBars.Both
            zone.Dock = DockStyle.Fill
            zone.Font = New Font(FontFamily.GenericMonospace, 9.0!)
            zone.BackColor = Color.White
            zone.Text = mPs.Text
            f.Controls.Add(zone)
            ' Mono selects the whole text when the area first takes the focus.
            AddHandler f.Shown, Sub(s, e) zone.Select(0, 0)
            Return f
        End Function

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
