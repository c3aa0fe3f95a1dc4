' Stand-in for the Dundas Chart for WinForms control (Dundas.Charting.WinControl): holds series, points, chart areas, axes, legends and titles, binds and groups points; draws nothing.
Namespace Dundas.Charting.WinControl

    Public Class Chart
        Inherits System.Windows.Forms.Control

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Printing As New PrintingManager
        Public ReadOnly Property UI As New ChartUI
        Public ReadOnly Property DataManipulator As DataManipulator
        Public Property DataSource As Object
        Public Property Palette As ChartColorPalette

        Public Sub New()
            DataManipulator = New DataManipulator(Me)
            Legends.list.Add(New Legend("Default"))
        End Sub

        ''' <summary>The first legend, named "Default".</summary>
        Public ReadOnly Property Legend As Legend
            Get
                Return Legends(0)
            End Get
        End Property

        ''' <summary>Fills every series that has ValueMembersY from the rows of DataSource (DataSet: its first table).</summary>
        Public Sub DataBind()
            Dim view As DataView
            If TypeOf DataSource Is DataSet Then
                view = CType(DataSource, DataSet).Tables(0).DefaultView
            ElseIf TypeOf DataSource Is DataTable Then
                view = CType(DataSource, DataTable).DefaultView
            Else
                ' Only a DataSet, DataTable or DataView is handled here, and any other DataSource
                ' fails this cast with an InvalidCastException. The library's DataBind also
                ' accepts other enumerable sources, such as lists and data readers.
                view = CType(DataSource, DataView)
            End If

            For Each s As Series In Series.list
                If s.ValueMembersY <> "" Then
                    Dim cols() As String = s.ValueMembersY.Split(","c)
                    Dim pts As New List(Of DataPoint)
                    For Each row As DataRowView In view
                        Dim p As New DataPoint
                        If s.ValueMemberX <> "" Then p.SetX(row(s.ValueMemberX))
                        p.yv = Array.ConvertAll(cols, Function(c) DataPoint.ToDouble(row(c.Trim())))
                        pts.Add(p)
                    Next
                    s.Points.list = pts
                End If
            Next
        End Sub
    End Class

    Public Class ChartAreaCollection
        Friend list As New List(Of ChartArea)

        Default Public ReadOnly Property Item(nameOrIndex As Object) As ChartArea
            Get
                ' A name that matches no element gives Nothing in this stub, and so do the same
                ' lookups on series and legends. The library's named collections throw an
                ' ArgumentException instead, so a misspelt name fails later here, at the first
                ' member access.
                If TypeOf nameOrIndex Is String Then Return list.Find(Function(a) a.Name = CStr(nameOrIndex))
                Return list(CInt(nameOrIndex))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Add(area As ChartArea) As Integer
            list.Add(area)
            Return list.Count - 1
        End Function

        Public Function Contains(area As ChartArea) As Boolean
            Return list.Contains(area)
        End Function
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public Property AlignWithChartArea As String
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
    End Class

    Public Class Cursor
        Public Property AutoScroll As Boolean
        Public Property Position As Double
        Public Property Interval As Double
    End Class

    Public Class Axis
        Public Property Title As String
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MinorTickMark As New TickMark
        Public Property LineWidth As Integer
        Public Property LineColor As System.Drawing.Color
        Public Property LineStyle As ChartDashStyle
        Public Property Crossing As Double
        Public Property Enabled As AxisEnabled
        ''' <summary>
        ''' Minimum and Maximum start at 0 in this stub. The library starts them at Double.NaN,
        ''' which means the range is calculated automatically from the data.
        ''' </summary>
        Public Property Minimum As Double
        Public Property Maximum As Double
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property Interlaced As Boolean
        Public Property InterlacedColor As System.Drawing.Color
        Public ReadOnly Property ScrollBar As AxisScrollBar
        Public ReadOnly Property View As New AxisDataView
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection

        Public Sub New()
            ScrollBar = New AxisScrollBar(Me)
        End Sub
    End Class

    Public Class LabelStyle
        Public Property OffsetLabels As Boolean
        Public Property ShowEndLabels As Boolean
        Public Property Enabled As Boolean = True
        Public Property Format As String
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class Grid
        Public Property LineColor As System.Drawing.Color
        ''' <summary>
        ''' Enabled starts False for every grid here, the major grid included. The library shows the
        ''' major grid by default.
        ''' </summary>
        Public Property Enabled As Boolean
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
    End Class

    Public Class AxisScrollBar
        Private ReadOnly axis As Axis

        Public Sub New(axis As Axis)
            Me.axis = axis
        End Sub

        Public Property Enabled As Boolean
        Public Property BackColor As System.Drawing.Color
        Public Property Buttons As ScrollBarButtonStyle
        Public Property PositionInside As Boolean
        Public Property Size As Double
    End Class

    Public Class AxisDataView
        Public Property Size As Double
        Public Property Position As Double
    End Class

    Public Class CustomLabelsCollection
        ' Each entry: step, interval type, format, row, mark.
        Friend list As New List(Of Object())

        Public Sub Add(labelsStep As Double, intervalType As DateTimeIntervalType, format As String, rowIndex As LabelRow, markStyle As LabelMark)
            list.Add(New Object() {labelsStep, intervalType, format, rowIndex, markStyle})
        End Sub
    End Class

    Public Class SeriesCollection
        Friend list As New List(Of Series)

        Default Public ReadOnly Property Item(nameOrIndex As Object) As Series
            Get
                If TypeOf nameOrIndex Is String Then Return list.Find(Function(s) s.Name = CStr(nameOrIndex))
                Return list(CInt(nameOrIndex))
            End Get
        End Property

        Public Function Add(s As Series) As Integer
            list.Add(s)
            Return list.Count - 1
        End Function

        Public Sub Remove(s As Series)
            list.Remove(s)
        End Sub
    End Class

    Public Class Series
        Private ReadOnly attributes As New Dictionary(Of String, String)

        Friend ReadOnly Property Name As String

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Default Public Property CustomAttribute(name As String) As String
            Get
                Dim v As String = Nothing
                attributes.TryGetValue(name, v)
                Return v
            End Get
            Set(value As String)
                attributes(name) = value
            End Set
        End Property

        Public Property ValueMemberX As String
        Public Property ValueMembersY As String
        Public Property BackGradientType As GradientType
        Public Property BackGradientEndColor As System.Drawing.Color
        Public Property Color As System.Drawing.Color
        Public Property ToolTip As String
        Public Property FontAngle As Integer
        Public Property LabelFormat As String
        Public Property ChartArea As String
        Public Property ShowInLegend As Boolean = True
        Public Property BorderWidth As Integer
        Public Property LegendText As String
        Public Property LegendToolTip As String
        Public Property Type As SeriesChartType
        Public ReadOnly Property Points As New DataPointCollection

        ''' <summary>Orders the points by their first Y value, or by "X" or "AxisLabel" when sortBy names it.</summary>
        Public Sub Sort(order As PointsSortOrder, Optional sortBy As String = "Y")
            Dim key As Func(Of DataPoint, Object)
            Select Case sortBy.ToUpperInvariant()
                Case "X"
                    key = Function(p) p.XValue
                Case "AXISLABEL"
                    key = Function(p) p.AxisLabel
                Case Else
                    key = Function(p) p.YValues(0)
            End Select
            If order = PointsSortOrder.Ascending Then
                Points.list = Points.list.OrderBy(key).ToList()
            Else
                Points.list = Points.list.OrderByDescending(key).ToList()
            End If
        End Sub
    End Class

    Public Class DataPointCollection
        Friend list As New List(Of DataPoint)

        Default Public ReadOnly Property Item(index As Integer) As DataPoint
            Get
                Return list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Add(p As DataPoint) As Integer
            list.Add(p)
            Return list.Count - 1
        End Function

        Public Function AddXY(x As Object, ParamArray y As Object()) As Integer
            Dim p As New DataPoint
            p.SetValueXY(x, y)
            Return Add(p)
        End Function

        Public Sub RemoveRange(index As Integer, count As Integer)
            list.RemoveRange(index, count)
        End Sub
    End Class

    Public Class DataPoint
        Friend yv As Double() = {0}

        Public ReadOnly Property YValues As Double()
            Get
                Return yv
            End Get
        End Property

        Public Property XValue As Double
        Public Property AxisLabel As String = ""
        Public Property LegendText As String
        Public Property Color As System.Drawing.Color
        Public Property ShowLabelAsValue As Boolean

        Public Sub SetValueXY(x As Object, ParamArray y As Object())
            SetX(x)
            SetValueY(y)
        End Sub

        Public Sub SetValueY(ParamArray y As Object())
            yv = Array.ConvertAll(Of Object, Double)(y, AddressOf ToDouble)
        End Sub

        ''' <summary>A date is kept as its OLE Automation number; a text becomes the axis label.</summary>
        Friend Sub SetX(x As Object)
            If TypeOf x Is String Then
                AxisLabel = CStr(x)
            Else
                XValue = ToDouble(x)
            End If
        End Sub

        Friend Shared Function ToDouble(v As Object) As Double
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            Return CDbl(v)
        End Function
    End Class

    Public Class LegendCollection
        Friend list As New List(Of Legend)

        Default Public ReadOnly Property Item(nameOrIndex As Object) As Legend
            Get
                If TypeOf nameOrIndex Is String Then Return list.Find(Function(l) l.Name = CStr(nameOrIndex))
                Return list(CInt(nameOrIndex))
            End Get
        End Property
    End Class

    Public Class Legend
        Friend ReadOnly Property Name As String

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property Docking As LegendDocking
        Public Property Alignment As System.Drawing.StringAlignment
        Public Property LegendStyle As LegendStyle
        Public Property Font As System.Drawing.Font
        Public Property EquallySpacedItems As Boolean
        Public Property BackImageAlign As ChartImageAlign
        Public ReadOnly Property CustomItems As New LegendItemsCollection
        Public ReadOnly Property Position As New ElementPosition
    End Class

    Public Class ElementPosition
        ''' <summary>Right edge; nothing is laid out, so every element is still at 0.</summary>
        Public Function Right() As Single
            Return 0
        End Function
    End Class

    Public Class LegendItemsCollection
        Friend list As New List(Of LegendItem)

        Public Function Add(item As LegendItem) As Integer
            list.Add(item)
            Return list.Count - 1
        End Function
    End Class

    Public Class LegendItem
        Public Property Name As String
        Public Property Style As LegendImageStyle
        Public Property ShadowOffset As Integer
        Public Property Color As System.Drawing.Color
        Public Property MarkerStyle As MarkerStyle
    End Class

    Public Class TitleCollection
        Friend list As New List(Of Title)

        Public Function Add(t As Title) As Integer
            list.Add(t)
            Return list.Count - 1
        End Function
    End Class

    Public Class Title
        Public Property Text As String
        Public Property Font As System.Drawing.Font
    End Class

    Public Class DataManipulator
        Private ReadOnly chart As Chart

        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub

        ''' <summary>Replaces the series' points by one point per interval of days or months of X (as a date), at the interval start.</summary>
        Public Sub Group(formula As String, interval As Double, kind As IntervalType, inputSeriesName As String)
            Dim s As Series = chart.Series(inputSeriesName)
            s.Points.list = s.Points.list.
                GroupBy(Function(p) PeriodStart(p.XValue, interval, kind)).
                OrderBy(Function(g) g.Key).
                Select(Function(g) New DataPoint With {.XValue = g.Key, .yv = Combine(formula, g.ToList())}).
                ToList()
        End Sub

        ''' <summary>One point per distinct AxisLabel of the input series, written to the output series.</summary>
        Public Sub GroupByAxisLabel(formula As String, inputSeriesName As String, outputSeriesName As String)
            Dim pts As List(Of DataPoint) = chart.Series(inputSeriesName).Points.list.
                GroupBy(Function(p) p.AxisLabel).
                Select(Function(g) New DataPoint With {.XValue = g.First().XValue, .AxisLabel = g.Key, .yv = Combine(formula, g.ToList())}).
                ToList()
            chart.Series(outputSeriesName).Points.list = pts
        End Sub

        Private Shared Function PeriodStart(x As Double, interval As Double, kind As IntervalType) As Double
            If kind = IntervalType.Months Then
                Dim d As Date = Date.FromOADate(x)
                Dim m As Integer = d.Year * 12 + d.Month - 1
                m -= m Mod CInt(interval)
                Return New Date(m \ 12, m Mod 12 + 1, 1).ToOADate()
            End If
            Return Math.Floor(Math.Floor(x) / interval) * interval
        End Function

        Private Shared Function Combine(formula As String, pts As List(Of DataPoint)) As Double()
            Dim result(pts(0).YValues.Length - 1) As Double
            For i As Integer = 0 To result.Length - 1
                Dim k As Integer = i
                Dim values As List(Of Double) = pts.ConvertAll(Function(p) p.YValues(k))
                Select Case formula.ToUpperInvariant()
                    Case "SUM" : result(i) = values.Sum()
                    Case "AVE" : result(i) = values.Average()
                    Case "MAX" : result(i) = values.Max()
                    Case "MIN" : result(i) = values.Min()
                    Case "COUNT" : result(i) = values.Count
                    ' Only these five formulas are accepted in this stub. The library's Group also
                    ' takes formulas such as FIRST and LAST, and per-value forms such as
                    ' "Y:MAX,Y2:MIN", all of which throw here.
                    Case Else : Throw New ArgumentException("Unknown formula: " & formula)
                End Select
            Next
            Return result
        End Function
    End Class

    Public Class PrintingManager
        Public ReadOnly Property PrintDocument As New ChartPrintDocument
    End Class

    ''' <summary>The page the chart is printed on; there is no printer here, so its settings are only kept.</summary>
    Public Class ChartPrintDocument
        Public ReadOnly Property DefaultPageSettings As New ChartPageSettings
    End Class

    Public Class ChartPageSettings
        Public Property Landscape As Boolean
        Public ReadOnly Property Margins As New System.Drawing.Printing.Margins
    End Class

    Public Class ChartUI
        Public ReadOnly Property Toolbar As New UIToolbar
    End Class

    Public Class UIToolbar
        Public Property Enabled As Boolean
        Public ReadOnly Property Items As New UIToolbarItemsCollection
    End Class

    Public Class UIToolbarItemsCollection
        Friend list As New List(Of UIToolbarItem)

        ''' <summary>Items are made as the code reaches them.</summary>
        Default Public ReadOnly Property Item(index As Integer) As UIToolbarItem
            Get
                While list.Count <= index
                    list.Add(New UIToolbarItem)
                End While
                Return list(index)
            End Get
        End Property
    End Class

    Public Class UIToolbarItem
        Public ReadOnly Property Command As New UICommand
    End Class

    Public Class UICommand
        Public Property Visible As Boolean = True
    End Class

    Public Enum ChartColorPalette
        SemiTransparent
        Bright
    End Enum

    Public Enum GradientType
        VerticalCenter
        HorizontalCenter
    End Enum

    Public Enum SeriesChartType
        Stock
        Pie
        StackedBar
    End Enum

    Public Enum IntervalType
        Days
        Months
    End Enum

    Public Enum DateTimeIntervalType
        Days
        Months
        Weeks
        Years
        Milliseconds
    End Enum

    Public Enum PointsSortOrder
        Ascending
        Descending
    End Enum

    Public Enum AxisEnabled
        [True]
        [False]
    End Enum

    Public Enum ChartDashStyle
        Dash
    End Enum

    Public Enum LegendStyle
        Row
        Column
        Table
    End Enum

    Public Enum LegendDocking
        Bottom
        Right
    End Enum

    Public Enum ChartImageAlign
        Right
    End Enum

    Public Enum LegendImageStyle
        Marker
    End Enum

    Public Enum MarkerStyle
        None
    End Enum

    Public Enum ScrollBarButtonStyle
        All
    End Enum

    Public Enum LabelRow
        First
        Second
    End Enum

    Public Enum LabelMark
        SideMark
        LineSideMark
    End Enum

End Namespace
