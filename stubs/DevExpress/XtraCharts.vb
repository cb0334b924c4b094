' Stand-in for DevExpress XtraCharts: a chart control that draws its series' points plainly (bars, lines or a pie)
' from the points it holds, from a series' DataSource, or from a pivot grid or table split into series.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraCharts
    Public Enum ViewType
        Bar = 0
        StackedBar = 1
        Line = 2
        Spline = 3
        Area = 4
        Point = 5
        Pie = 6
        Doughnut = 7
    End Enum
    Public Enum ScaleType
        Qualitative = 0
        Numerical = 1
        DateTime = 2
        Auto = 3
    End Enum
    Public Enum LegendMarkerMode
        Marker = 0
        CheckBox = 1
        CheckBoxAndMarker = 2
        None = 3
    End Enum
    Public Enum PieSeriesLabelPosition
        Inside = 0
        Outside = 1
        TwoColumns = 2
        Radial = 3
        Tangent = 4
    End Enum

    ''' Designer objects of the chart take BeginInit/EndInit; nothing to do for them.
    Public MustInherit Class ChartElement
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class ChartTitleBase
        Inherits ChartElement
        Public Property Text As String = ""
        Public Property Visible As Boolean
        Public Property Font As Font
        Public Property TextColor As Color
    End Class
    Partial Public Class LegendTitle
        Inherits ChartTitleBase
    End Class
    Partial Public Class ChartTitle
        Inherits ChartTitleBase
        Public Sub New()
            Visible = True
        End Sub
    End Class

    Partial Public Class Legend
        Inherits ChartElement
        Public Property Name As String = ""
        Public Property Visibility As DefaultBoolean = DefaultBoolean.Default
        Public Property MarkerMode As LegendMarkerMode
        Public Property MaxHorizontalPercentage As Double = 100
        Public Property MaxVerticalPercentage As Double = 100
        Public Property UseCheckBoxes As Boolean
        Public ReadOnly Property Title As New LegendTitle
    End Class

    Partial Public Class AxisLabel
        Public Property TextPattern As String = ""
        Public Property Angle As Integer
    End Class
    Partial Public Class Axis
        Public Property Visibility As DefaultBoolean = DefaultBoolean.Default
        Public Property VisibleInPanesSerializable As String = ""
        Public ReadOnly Property Label As New AxisLabel
        Public ReadOnly Property Title As New ChartTitleBase
    End Class

    Partial Public Class Diagram
        Inherits ChartElement
    End Class
    Partial Public Class XYDiagram
        Inherits Diagram
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Property Rotated As Boolean
    End Class

    Partial Public Class SeriesLabelBase
        Inherits ChartElement
        Public Property TextPattern As String = ""
        Public Property LineVisibility As DefaultBoolean = DefaultBoolean.Default
    End Class
    Partial Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
    End Class
    Partial Public Class PointSeriesLabel
        Inherits SeriesLabelBase
    End Class
    Partial Public Class PieSeriesLabel
        Inherits SeriesLabelBase
        Public Property Position As PieSeriesLabelPosition
    End Class

    Partial Public Class SeriesAnimationBase
        Inherits ChartElement
    End Class
    Partial Public Class PieFanGrowUpAnimation
        Inherits SeriesAnimationBase
    End Class

    Partial Public Class SeriesViewBase
        Inherits ChartElement
        Public Overridable ReadOnly Property Kind As ViewType
            Get
                Return ViewType.Bar
            End Get
        End Property
        Public Property Animation As SeriesAnimationBase
        Public Property Color As Color
        Friend Shared Function Create(kind As ViewType) As SeriesViewBase
            Select Case kind
                Case ViewType.Pie, ViewType.Doughnut : Return New PieSeriesView
                ' Spline, Area and Point become a LineSeriesView and Doughnut a PieSeriesView in
                ' this stub, so they draw as lines or as a pie and their Kind reads Line or Pie.
                ' StackedBar falls to a side-by-side bar view. DevExpress makes its own view class
                ' for each ViewType.
                Case ViewType.Line, ViewType.Spline, ViewType.Area, ViewType.Point : Return New LineSeriesView
                Case Else : Return New SideBySideBarSeriesView
            End Select
        End Function
    End Class
    Partial Public Class SideBySideBarSeriesView
        Inherits SeriesViewBase
    End Class
    Partial Public Class LineSeriesView
        Inherits SeriesViewBase
        Public Overrides ReadOnly Property Kind As ViewType
            Get
                Return ViewType.Line
            End Get
        End Property
    End Class
    Partial Public Class PieSeriesView
        Inherits SeriesViewBase
        Public Overrides ReadOnly Property Kind As ViewType
            Get
                Return ViewType.Pie
            End Get
        End Property
    End Class

    Partial Public Class SeriesPoint
        Public Sub New()
        End Sub
        Public Sub New(argument As Object, values As Object())
            Me.Argument = Convert.ToString(argument)
            Me.Values = values.Select(Function(v) If(v Is Nothing OrElse IsDBNull(v), 0.0, Convert.ToDouble(v))).ToArray()
        End Sub
        Public Sub New(argument As Object, values As Object(), id As Integer)
            Me.New(argument, values)
            Me.SeriesPointID = id
        End Sub
        Public Property Argument As String = ""
        Public Property Values As Double() = {}
        Public Property SeriesPointID As Integer
        Public Property Tag As Object
        Public ReadOnly Property Value As Double
            Get
                Return If(Values.Length > 0, Values(0), 0)
            End Get
        End Property
    End Class

    Partial Public Class SeriesPointCollection
        Inherits ObjectModel.Collection(Of SeriesPoint)
        Public Sub AddRange(points As SeriesPoint())
            For Each p In points
                Add(p)
            Next
        End Sub
    End Class

    Partial Public Class ValueDataMemberCollection
        Inherits ObjectModel.Collection(Of String)
        Public Sub AddRange(members As String())
            Clear()
            For Each m In members
                Add(m)
            Next
        End Sub
    End Class

    ''' What a series and the chart's series template share.
    Partial Public Class SeriesBase
        Inherits ChartElement
        Private _view As SeriesViewBase = New SideBySideBarSeriesView
        Public Property ArgumentDataMember As String = ""
        Public ReadOnly Property ValueDataMembers As New ValueDataMemberCollection
        Public Property ArgumentScaleType As ScaleType = ScaleType.Auto
        Public Property ValueScaleType As ScaleType = ScaleType.Numerical
        Public Property Label As SeriesLabelBase = New SideBySideBarSeriesLabel
        Public Property LabelsVisibility As DefaultBoolean = DefaultBoolean.Default
        Public Property ToolTipEnabled As DefaultBoolean = DefaultBoolean.Default
        Public Property ToolTipPointPattern As String = ""
        Public Property ToolTipSeriesPattern As String = ""
        Public Property SeriesDataMember As String = ""
        Public Property SeriesColorizer As Object
        Public Property ShowInLegend As Boolean = True
        Public Property ValueDataMembersSerializable As String
            Get
                Return String.Join(";", ValueDataMembers)
            End Get
            Set(value As String)
                ValueDataMembers.AddRange(If(value, "").Split({";"c}, StringSplitOptions.RemoveEmptyEntries))
            End Set
        End Property
        Public Property View As SeriesViewBase
            Get
                Return _view
            End Get
            Set(value As SeriesViewBase)
                _view = If(value, New SideBySideBarSeriesView)
            End Set
        End Property
        Public Sub ChangeView(kind As ViewType)
            View = SeriesViewBase.Create(kind)
        End Sub
    End Class

    Partial Public Class Series
        Inherits SeriesBase
        Public Sub New()
        End Sub
        Public Sub New(name As String, kind As ViewType)
            Me.Name = name : ChangeView(kind)
        End Sub
        Public Property Name As String = ""
        Public Property LegendName As String = ""
        Public Property LegendText As String = ""
        Public Property Visible As Boolean = True
        Public Property DataSource As Object
        Public Property Tag As Object
        Public ReadOnly Property Points As New SeriesPointCollection

        ''' The points to draw: those of the DataSource when there is one, else those held.
        Friend Function ActualPoints() As List(Of SeriesPoint)
            Dim t = ChartControl.AsTable(DataSource)
            If t Is Nothing OrElse Not t.Columns.Contains(ArgumentDataMember) OrElse ValueDataMembers.Count = 0 Then Return Points.ToList()
            Dim list As New List(Of SeriesPoint)
            For Each r As DataRow In t.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                list.Add(New SeriesPoint(r(ArgumentDataMember), ValueDataMembers.Where(Function(m) t.Columns.Contains(m)).Select(Function(m) r(m)).ToArray()))
            Next
            Return list
        End Function
    End Class

    Partial Public Class SeriesCollection
        Inherits ObjectModel.Collection(Of Series)
        Private ReadOnly _owner As ChartControl
        Friend Sub New(owner As ChartControl)
            _owner = owner
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Return Me.FirstOrDefault(Function(s) s.Name = name)
            End Get
        End Property
        Public Sub AddRange(series As Series())
            For Each s In series
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            _owner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.Invalidate()
        End Sub
    End Class

    Partial Public Class ChartTitleCollection
        Inherits ObjectModel.Collection(Of ChartTitle)
        Public Sub AddRange(titles As ChartTitle())
            For Each t In titles
                Add(t)
            Next
        End Sub
    End Class

    Partial Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize
        Private _dataSource As Object
        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.DarkOrange, Color.Teal, Color.SlateGray, Color.OliveDrab, Color.Crimson}

        Public Sub New()
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property SeriesTemplate As New SeriesBase
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property Titles As New ChartTitleCollection
        Public Property Diagram As Diagram = New XYDiagram
        Public Property SeriesDataMember As String = ""
        Public Property SeriesSorting As Integer

        ''' The designer writes DataBindings = Nothing; the bindings stay those of the control.
        Public Shadows Property DataBindings As ControlBindingsCollection
            Get
                Return MyBase.DataBindings
            End Get
            Set(value As ControlBindingsCollection)
            End Set
        End Property

        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                If value IsNot Nothing Then Series.AddRange(value)
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                Dim old = TryCast(_dataSource, XtraPivotGrid.PivotGridControl)
                If old IsNot Nothing Then RemoveHandler old.DataChanged, AddressOf Source_Changed
                _dataSource = value
                Dim pivot = TryCast(value, XtraPivotGrid.PivotGridControl)
                If pivot IsNot Nothing Then AddHandler pivot.DataChanged, AddressOf Source_Changed
                Invalidate()
            End Set
        End Property

        Private Sub Source_Changed(sender As Object, e As EventArgs)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub RefreshData()
            Invalidate()
        End Sub

        Friend Shared Function AsTable(source As Object) As DataTable
            Dim bs = TryCast(source, BindingSource)
            If bs IsNot Nothing Then source = If(TypeOf bs.List Is DataView, bs.List, bs.DataSource)
            If TypeOf source Is DataView Then Return DirectCast(source, DataView).ToTable()
            If TypeOf source Is DataSet AndAlso DirectCast(source, DataSet).Tables.Count > 0 Then Return DirectCast(source, DataSet).Tables(0)
            Dim pivot = TryCast(source, XtraPivotGrid.PivotGridControl)
            If pivot IsNot Nothing Then Return pivot.ChartTable()
            Return TryCast(source, DataTable)
        End Function

        ''' The series shown: the chart's own, then those made from the DataSource split by SeriesDataMember.
        Friend Function ShownSeries() As List(Of Series)
            Dim list = Series.Where(Function(s) s.Visible).ToList()
            Dim t = AsTable(_dataSource)
            Dim argMember = If(SeriesTemplate.ArgumentDataMember, "")
            Dim valueMember = SeriesTemplate.ValueDataMembers.FirstOrDefault()
            If t Is Nothing OrElse Not t.Columns.Contains(argMember) OrElse valueMember Is Nothing OrElse Not t.Columns.Contains(valueMember) Then Return list
            Dim byName As New Dictionary(Of String, Series)
            Dim splitBy = If(t.Columns.Contains(SeriesDataMember), SeriesDataMember, If(t.Columns.Contains(SeriesTemplate.SeriesDataMember), SeriesTemplate.SeriesDataMember, Nothing))
            For Each r As DataRow In t.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                Dim name = If(splitBy Is Nothing, valueMember, Convert.ToString(r(splitBy)))
                Dim s As Series = Nothing
                If Not byName.TryGetValue(name, s) Then
                    s = New Series With {.Name = name, .View = SeriesViewBase.Create(SeriesTemplate.View.Kind), .Label = SeriesTemplate.Label, .LabelsVisibility = SeriesTemplate.LabelsVisibility}
                    byName(name) = s : list.Add(s)
                End If
                s.Points.Add(New SeriesPoint(r(argMember), {r(valueMember)}))
            Next
            Return list
        End Function

        ''' <summary>
        ''' Only the {A}, {V} and {VP} placeholders are replaced in this stub. Others, such as {S}
        ''' (the series name in DevExpress patterns), stay as literal text.
        ''' </summary>
        Private Shared Function PointText(pattern As String, p As SeriesPoint, total As Double) As String
            If String.IsNullOrEmpty(pattern) Then Return p.Value.ToString("#,0.##")
            Dim s = pattern.Replace("{A}", p.Argument)
            s = Regex.Replace(s, "\{VP(:([^}]*))?\}", Function(m) If(total = 0, 0.0, p.Value / total).ToString(If(m.Groups(2).Success, m.Groups(2).Value, "P1")))
            s = Regex.Replace(s, "\{V(:([^}]*))?\}", Function(m) p.Value.ToString(If(m.Groups(2).Success, m.Groups(2).Value, "#,0.##")))
            Return s
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim shown = ShownSeries()
            Dim area = New Rectangle(8, 8, Math.Max(1, Width - 16), Math.Max(1, Height - 16))
            Dim y0 = area.Top
            For Each t In Titles.Where(Function(x) x.Visible)
                g.DrawString(t.Text, If(t.Font, Font), Brushes.Black, area.Left, y0) : y0 += Font.Height + 4
            Next
            If Legend.Title.Visible AndAlso Legend.Title.Text <> "" Then
                g.DrawString(Legend.Title.Text, New Font(Font, FontStyle.Bold), Brushes.Black, area.Left, y0) : y0 += Font.Height + 4
            End If
            area = New Rectangle(area.Left, y0, area.Width, Math.Max(1, area.Bottom - y0))
            If shown.Count = 0 Then Return
            ' When any shown series is a pie, only the first pie series is drawn here and every
            ' other series is left out. DevExpress draws each pie series as its own pie.
            Dim pie = shown.FirstOrDefault(Function(s) s.View.Kind = ViewType.Pie)
            If pie IsNot Nothing Then
                DrawPie(g, pie, area)
            Else
                DrawXY(g, shown, area)
            End If
        End Sub

        Private Sub DrawPie(g As Graphics, s As Series, area As Rectangle)
            Dim pts = s.ActualPoints()
            Dim total = pts.Sum(Function(p) Math.Max(0, p.Value))
            Dim size = Math.Min(area.Height, area.Width \ 2) - 4
            If size <= 0 OrElse total <= 0 Then Return
            Dim rect = New Rectangle(area.Left, area.Top, size, size)
            Dim start As Single = -90
            For i = 0 To pts.Count - 1
                Dim sweep = CSng(360 * Math.Max(0, pts(i).Value) / total)
                Using b As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillPie(b, rect, start, sweep)
                    g.FillRectangle(b, rect.Right + 10, area.Top + i * (Font.Height + 2), 10, Font.Height - 2)
                End Using
                g.DrawString(PointText(s.Label?.TextPattern, pts(i), total), Font, Brushes.Black, rect.Right + 24, area.Top + i * (Font.Height + 2))
                start += sweep
            Next
        End Sub

        Private Sub DrawXY(g As Graphics, shown As List(Of Series), area As Rectangle)
            Dim args As New List(Of String)
            Dim pointsOf = shown.ToDictionary(Function(s) s, Function(s) s.ActualPoints())
            For Each pts In pointsOf.Values
                For Each p In pts
                    If Not args.Contains(p.Argument) Then args.Add(p.Argument)
                Next
            Next
            If args.Count = 0 Then Return
            Dim legendWidth = If(Legend.Visibility = DefaultBoolean.False, 0, Math.Min(area.Width \ 3, 160))
            Dim plot = New Rectangle(area.Left + 50, area.Top, Math.Max(1, area.Width - 50 - legendWidth), Math.Max(1, area.Height - Font.Height - 6))
            Dim all = pointsOf.Values.SelectMany(Function(x) x).Select(Function(p) p.Value).ToList()
            Dim max = Math.Max(0, all.Max()), min = Math.Min(0, all.Min())
            If max = min Then max = min + 1
            Dim yOf = Function(v As Double) CSng(plot.Bottom - (v - min) / (max - min) * plot.Height)
            g.DrawLine(Pens.Gray, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Gray, plot.Left, yOf(0), plot.Right, yOf(0))
            g.DrawString(max.ToString("#,0.##"), Font, Brushes.Black, area.Left, plot.Top)
            g.DrawString(min.ToString("#,0.##"), Font, Brushes.Black, area.Left, plot.Bottom - Font.Height)
            Dim slot = plot.Width / args.Count
            For a = 0 To args.Count - 1
                g.DrawString(args(a), Font, Brushes.Black, New RectangleF(plot.Left + a * slot, plot.Bottom + 2, slot, Font.Height + 2))
            Next
            Dim bars = shown.Where(Function(s) s.View.Kind <> ViewType.Line).ToList()
            For i = 0 To shown.Count - 1
                Dim s = shown(i)
                Using b As New SolidBrush(Palette(i Mod Palette.Length)), pen As New Pen(Palette(i Mod Palette.Length), 2)
                    Dim last As PointF? = Nothing
                    For Each p In pointsOf(s)
                        Dim a = args.IndexOf(p.Argument)
                        If s.View.Kind = ViewType.Line Then
                            Dim pt = New PointF(CSng(plot.Left + (a + 0.5) * slot), yOf(p.Value))
                            If last.HasValue Then g.DrawLine(pen, last.Value, pt)
                            g.FillEllipse(b, pt.X - 3, pt.Y - 3, 6, 6)
                            last = pt
                        Else
                            Dim w = CSng(slot * 0.8 / Math.Max(1, bars.Count))
                            Dim x = CSng(plot.Left + a * slot + slot * 0.1 + bars.IndexOf(s) * w)
                            Dim top = Math.Min(yOf(p.Value), yOf(0)), h = Math.Abs(yOf(p.Value) - yOf(0))
                            g.FillRectangle(b, x, top, Math.Max(1, w - 1), Math.Max(1, h))
                        End If
                    Next
                    If legendWidth > 0 Then
                        g.FillRectangle(b, plot.Right + 8, area.Top + i * (Font.Height + 2), 10, Font.Height - 2)
                        g.DrawString(If(s.LegendText <> "", s.LegendText, s.Name), Font, Brushes.Black, plot.Right + 22, area.Top + i * (Font.Height + 2))
                    End If
                End Using
            Next
        End Sub
    End Class
End Namespace
