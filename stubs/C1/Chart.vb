' Stands in for ComponentOne's C1.Win.C1Chart object model (chart groups, series, data arrays, axes, labels, styles, enums),
' written from the galdanex callers. The control itself and its drawing are in ChartControl.vb.
Namespace C1.Win.C1Chart
    Public Enum Chart2DTypeEnum : XYPlot : Pie : Bar : Area : Polar : Radar : Bubble : HiLo : HiLoOpenClose : Candle : Gantt : [Step] : Histogram : End Enum
    Public Enum LinePatternEnum : Solid : Dash : Dot : DashDot : DashDotDot : None : End Enum
    Public Enum SymbolShapeEnum : None : Dot : Box : Tri : Diamond : Star : VerticalLine : HorizontalLine : Cross : Circle : Square : InvertedTri : End Enum
    Public Enum LabelCompassEnum : Auto : North : NorthEast : East : SouthEast : South : SouthWest : West : NorthWest : Center : Radial : RadialText : Orthogonal : Near : End Enum
    Public Enum CompassEnum : North : South : East : West : End Enum
    Public Enum AttachMethodEnum : Coordinate : DataCoordinate : DataIndex : DataIndexY : End Enum
    Public Enum BorderStyleEnum : None : Empty : Solid : Dashed : Dotted : Dash : Dot : DashDot : DashDotDot : [Double] : Groove : Ridge : Inset : Outset : Opaque : Raised : RaisedBevel : Sunken : SunkenBevel : Border2 : BorderRaised : End Enum
    Public Enum AlignHorzEnum : General : Near : Center : Far : End Enum
    Public Enum TickMarksEnum : None : Cross : Inside : Outside : End Enum
    Public Enum FitTypeEnum : Line : Spline : Beziers : End Enum
    Public Enum DisplayTypeEnum : Histogram : FrequencyGraph : StepChart : End Enum
    Public Enum IntervalMethodEnum : Number : SemiAutomatic : Manual : End Enum
    Public Enum AnnotationMethodEnum : Values : ValueLabels : DateTimeFormat : Mixed : End Enum
    Public Enum ShadingEnum : None : ColorDark : ColorLight : Plain : End Enum
    Public Enum BarAppearanceEnum : Normal : Pyramid : Cone : Cylinder : End Enum
    Public Enum SeriesDisplayEnum : Show : Hide : Exclude : ExcludeHoles : End Enum

    Public Class Border
        Public Property BorderStyle As BorderStyleEnum = BorderStyleEnum.None
        Public Property Thickness As Integer = 1
        Public Property Color As Color = Color.Black
    End Class
    Public Class Style
        Public Property BackColor As Color = Color.Transparent
        Public Property BackColor2 As Color = Color.Empty
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font = New Font("Arial", 8.25F)
        Public Property Border As New Border
        Public Property HorizontalAlignment As AlignHorzEnum = AlignHorzEnum.Center
    End Class
    Public Class Title
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Style As New Style
        Public Property Compass As CompassEnum = CompassEnum.North
    End Class
    Public Class Legend
        Inherits Title
        Public Sub New()
            Visible = False : Compass = CompassEnum.East
        End Sub
    End Class
    Public Class View3D
        Public Property Elevation As Integer
        Public Property Rotation As Integer
        Public Property Depth As Integer
        Public Property Shading As ShadingEnum = ShadingEnum.ColorDark
    End Class
    Public Class PlotArea
        Public Property BackColor As Color = Color.Empty
        Public Property Boxed As Boolean
        Public Property ForeColor As Color = Color.Black
        Public Property View3D As New View3D
    End Class
    Public Class ChartGridStyle
        Public Property Visible As Boolean
        Public Property Pattern As LinePatternEnum = LinePatternEnum.Dot
        Public Property Color As Color = Color.LightGray
        Public Property Thickness As Integer = 1
    End Class
    Public Class ValueLabel
        Public Property NumericValue As Double
        Public Property Text As String = ""
        Public Property Color As Color = Color.Black
        Public Property Appearance As Integer
        Public Property Value As Object
    End Class
    Public Class ValueLabelsCollection
        Inherits List(Of ValueLabel)
        Public Function AddNewLabel() As ValueLabel
            Dim v As New ValueLabel : Add(v) : Return v
        End Function
        Public Overloads Sub RemoveAll()
            Clear()
        End Sub
    End Class

    Public Class Axis
        Private m_Min As Double = Double.NaN, m_Max As Double = Double.NaN
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Private m_AutoMin As Boolean = True, m_AutoMax As Boolean = True
        ''' <summary>Turning AutoMin (AutoMax) off keeps the limit last computed.</summary>
        Public Property AutoMin As Boolean
            Get
                Return m_AutoMin
            End Get
            Set(v As Boolean)
                If m_AutoMin AndAlso Not v AndAlso AutoLimits IsNot Nothing Then m_Min = AutoLimits()(0)
                m_AutoMin = v
            End Set
        End Property
        Public Property AutoMax As Boolean
            Get
                Return m_AutoMax
            End Get
            Set(v As Boolean)
                If m_AutoMax AndAlso Not v AndAlso AutoLimits IsNot Nothing Then m_Max = AutoLimits()(1)
                m_AutoMax = v
            End Set
        End Property
        Public Property AutoMajor As Boolean = True
        Public Property UnitMajor As Double
        Public Property TickMajor As TickMarksEnum = TickMarksEnum.Outside
        Public Property TickMinor As TickMarksEnum = TickMarksEnum.Outside
        Public Property AnnoMethod As AnnotationMethodEnum = AnnotationMethodEnum.Values
        Public Property AnnotationRotation As Integer
        Public Property AnnoFormatString As String = ""
        Public Property ValueLabels As New ValueLabelsCollection
        Public Property GridMajor As New ChartGridStyle
        Public Property GridMinor As New ChartGridStyle
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font
        Public Property Reversed As Boolean
        Public Property Thickness As Integer = 1
        Public Property Compass As CompassEnum
        ''' <summary>Gives the automatic limits {min, max} from the chart's data.</summary>
        Friend AutoLimits As Func(Of Double())
        ''' <summary>Lowest value shown: the automatic one while AutoMin; setting it turns AutoMin off.</summary>
        Public Property Min As Double
            Get
                If AutoMin AndAlso AutoLimits IsNot Nothing Then Return AutoLimits()(0)
                Return If(Double.IsNaN(m_Min), 0, m_Min)
            End Get
            Set(v As Double)
                m_Min = v : m_AutoMin = False
            End Set
        End Property
        Public Property Max As Double
            Get
                If AutoMax AndAlso AutoLimits IsNot Nothing Then Return AutoLimits()(1)
                Return If(Double.IsNaN(m_Max), 0, m_Max)
            End Get
            Set(v As Double)
                m_Max = v : m_AutoMax = False
            End Set
        End Property
    End Class
    Public Class ChartArea
        Public Property Style As New Style With {.BackColor = Color.Transparent}
        Public Property PlotArea As New PlotArea
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property AxisY2 As New Axis With {.Visible = False}
        Public Property Inverted As Boolean
    End Class

    Public Class LineStyle
        Public Property Color As Color = Color.Empty
        Public Property Thickness As Integer = 1
        Public Property Pattern As LinePatternEnum = LinePatternEnum.Solid
    End Class
    Public Class SymbolStyle
        Public Property Color As Color = Color.Empty
        Public Property OutlineColor As Color = Color.Empty
        Public Property Shape As SymbolShapeEnum = SymbolShapeEnum.Box
        Public Property Size As Integer = 5
    End Class
    Public Class FillStyle
        Public Property Alpha As Integer = 255
        Public Property Color1 As Color = Color.Empty
    End Class
    Public Class DataLabel
        Public Property Text As String = ""
        Public Property Visible As Boolean
        Public Property Compass As LabelCompassEnum = LabelCompassEnum.North
        Public Property Offset As Integer
        Public Property Style As New Style
    End Class
    ''' <summary>How a series' values are cut into intervals for a histogram.</summary>
    Public Class ChartHistogram
        Public Property IntervalCreationMethod As IntervalMethodEnum = IntervalMethodEnum.SemiAutomatic
        Public Property DisplayType As DisplayTypeEnum = DisplayTypeEnum.Histogram
        Public Property NumberOfIntervals As Integer = 10
        Public Property IntervalStart As Double = Double.NaN
        Public Property IntervalWidth As Double = Double.NaN
        Public Property AboveIntervalCount As Integer
        Public Property BelowIntervalCount As Integer
        ''' <summary>Interval bounds and counts of the values.</summary>
        Friend Function Compute(values As IList(Of Double), ByRef edges As Double(), ByRef counts As Double()) As Boolean
            Dim v = values.Where(Function(x) Not Double.IsNaN(x) AndAlso Not Double.IsInfinity(x)).ToList
            If v.Count = 0 Then Return False
            Dim lo = v.Min, hi = v.Max
            Dim n = NumberOfIntervals
            If IntervalCreationMethod = IntervalMethodEnum.SemiAutomatic OrElse n <= 0 Then n = Math.Max(1, CInt(Math.Ceiling(Math.Log(v.Count, 2) + 1)))
            Dim w = (hi - lo) / n
            If IntervalCreationMethod = IntervalMethodEnum.Manual AndAlso Not Double.IsNaN(IntervalStart) AndAlso IntervalWidth > 0 Then
                lo = IntervalStart : w = IntervalWidth : n = Math.Max(1, CInt(Math.Ceiling((hi - lo) / w)))
            End If
            If w <= 0 Then w = 1 : lo -= 0.5
            ReDim edges(n), counts(n - 1)
            For i = 0 To n : edges(i) = lo + i * w : Next
            AboveIntervalCount = 0 : BelowIntervalCount = 0
            For Each x In v
                Dim k = CInt(Math.Floor((x - lo) / w))
                If k = n AndAlso x <= lo + n * w + w * 0.000000001 Then k = n - 1
                If k < 0 Then
                    BelowIntervalCount += 1
                ElseIf k >= n Then
                    AboveIntervalCount += 1
                Else
                    counts(k) += 1
                End If
            Next
            Return True
        End Function
    End Class
    ''' <summary>The normal curve drawn over a histogram group, fitted to the values' mean and deviation.</summary>
    Public Class NormalDisplay
        Public Property Visible As Boolean
        Public Property FillStyle As New FillStyle
        Public Property LineStyle As New LineStyle
    End Class
    Public Class GroupHistogram
        Public Property NormalDisplay As New NormalDisplay
    End Class
    Public Class HiLoData
        Public Property FullWidth As Boolean
    End Class
    Public Class Circular
        Public Property Degrees As Boolean = True
        Public Property Filled As Boolean
    End Class
    Public Class BarData
        Public Property ClusterWidth As Integer = 50
        Public Property Appearance As BarAppearanceEnum
    End Class
    Public Class PieData
        Public Property InnerRadius As Integer
    End Class

    ''' <summary>A column of values (X, Y, Y1 ...) of a series.</summary>
    Public Class ChartDataArray
        Implements IEnumerable
        Private m_Data As Object() = {}
        ''' <summary>Counts the changes of chart data (values and series); a chart shown redraws when it moves on.</summary>
        Friend Shared Edits As Integer
        Public Sub CopyDataIn(data As Object)
            Edits += 1
            If data Is Nothing Then
                m_Data = {}
            ElseIf TypeOf data Is Array Then
                m_Data = CType(data, Array).Cast(Of Object).ToArray
            ElseIf TypeOf data Is IEnumerable AndAlso Not TypeOf data Is String Then
                m_Data = CType(data, IEnumerable).Cast(Of Object).ToArray
            Else
                m_Data = {data}
            End If
        End Sub
        Public Sub CopyTo(a As Array, index As Integer)
            Array.Copy(m_Data, 0, a, index, m_Data.Length)
        End Sub
        Public ReadOnly Property Length As Integer
            Get
                Return m_Data.Length
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return m_Data.Length
            End Get
        End Property
        Default Public Property Item(i As Integer) As Object
            Get
                Return If(i >= 0 AndAlso i < m_Data.Length, m_Data(i), Nothing)
            End Get
            Set(v As Object)
                If i >= m_Data.Length Then ReDim Preserve m_Data(i)
                m_Data(i) = v
                Edits += 1
            End Set
        End Property
        Public Sub Clear()
            m_Data = {}
        End Sub
        ''' <summary>The values as numbers (NaN where a value is not a number); dates count as OA dates.</summary>
        Friend Function ToDoubles() As Double()
            Return m_Data.Select(Function(o) ToDouble(o)).ToArray
        End Function
        Friend Shared Function ToDouble(o As Object) As Double
            If o Is Nothing OrElse IsDBNull(o) Then Return Double.NaN
            If TypeOf o Is Date Then Return CDate(o).ToOADate
            If TypeOf o Is PointF Then Return CType(o, PointF).Y
            Dim d As Double
            If TypeOf o Is String Then Return If(Double.TryParse(CStr(o), d), d, Double.NaN)
            Try
                Return Convert.ToDouble(o)
            Catch
                Return Double.NaN
            End Try
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Data.GetEnumerator
        End Function
    End Class

    Public Class ChartDataSeries
        Public Property X As New ChartDataArray
        Public Property Y As New ChartDataArray
        Public Property Y1 As New ChartDataArray
        Public Property Y2 As New ChartDataArray
        Public Property Y3 As New ChartDataArray
        Public Property Label As String = ""
        Public Property LegendEntry As Boolean = True
        Public Property LineStyle As New LineStyle
        Public Property SymbolStyle As New SymbolStyle
        Public Property FillStyle As New FillStyle
        Public Property DataLabel As New DataLabel
        Public Property Histogram As New ChartHistogram
        Public Property FitType As FitTypeEnum = FitTypeEnum.Line
        Public Property TooltipText As String = ""
        Public Property Display As SeriesDisplayEnum = SeriesDisplayEnum.Show
        Public Property Offset As Integer
        ''' <summary>Points of the series: X (or the point's number when X is empty) and Y.</summary>
        Public ReadOnly Property PointData As ChartDataArray
            Get
                Dim p As New ChartDataArray
                Dim xs = X.ToDoubles, ys = Y.ToDoubles
                p.CopyDataIn(Enumerable.Range(0, ys.Length).Select(Function(i) New PointF(CSng(If(i < xs.Length, xs(i), i + 1)), CSng(ys(i)))).ToArray)
                Return p
            End Get
        End Property
        Public ReadOnly Property Length As Integer
            Get
                Return Math.Max(X.Length, Y.Length)
            End Get
        End Property
        Friend Function XAt(i As Integer) As Double
            Return If(i < X.Length, ChartDataArray.ToDouble(X(i)), i + 1)
        End Function
    End Class
    Public Class ChartDataSeriesCollection
        Inherits List(Of ChartDataSeries)
        Private ReadOnly m_Palette As Color() = {Color.DarkBlue, Color.Red, Color.Green, Color.Orange, Color.Purple, Color.Teal, Color.Brown, Color.Magenta, Color.Olive, Color.SteelBlue}
        Public Function AddNewSeries() As ChartDataSeries
            Dim c = m_Palette(Count Mod m_Palette.Length)
            Dim s As New ChartDataSeries
            s.LineStyle.Color = c : s.SymbolStyle.Color = c : s.FillStyle.Color1 = c
            s.Label = "Series" & Count
            ChartDataArray.Edits += 1
            Add(s) : Return s
        End Function
        Public Overloads Sub RemoveAll()
            ChartDataArray.Edits += 1
            Clear()
        End Sub
    End Class
    Public Class ChartData
        Public Property SeriesList As New ChartDataSeriesCollection
        Private Function All(f As Func(Of ChartDataSeries, IEnumerable(Of Double))) As IEnumerable(Of Double)
            Return SeriesList.SelectMany(f).Where(Function(d) Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d)).DefaultIfEmpty(0)
        End Function
        ''' <summary>Extremes of the X (or point numbers) and Y values of all the series.</summary>
        Public ReadOnly Property MinX As Double
            Get
                Return All(Function(s) Enumerable.Range(0, s.Length).Select(AddressOf s.XAt)).Min
            End Get
        End Property
        Public ReadOnly Property MaxX As Double
            Get
                Return All(Function(s) Enumerable.Range(0, s.Length).Select(AddressOf s.XAt)).Max
            End Get
        End Property
        Public ReadOnly Property MinY As Double
            Get
                Return All(Function(s) s.Y.ToDoubles).Min
            End Get
        End Property
        Public ReadOnly Property MaxY As Double
            Get
                Return All(Function(s) s.Y.ToDoubles).Max
            End Get
        End Property
        ''' <summary>Reads what SaveDataToFile writes: a label line, a header line, then the points until the next label.</summary>
        Public Sub LoadDataFromFile(fileName As String)
            SeriesList.Clear()
            Dim cur As ChartDataSeries = Nothing, cols As List(Of Object)() = Nothing
            Dim flush = Sub()
                            If cur Is Nothing Then Return
                            Dim arrs = {cur.X, cur.Y, cur.Y1, cur.Y2, cur.Y3}
                            For k = 0 To 4 : arrs(k).CopyDataIn(If(cols(k).All(Function(o) o Is Nothing), New Object() {}, cols(k).ToArray)) : Next
                        End Sub
            Dim lines = IO.File.ReadAllLines(fileName)
            Dim i = 0
            While i < lines.Length
                Dim parts = lines(i).Split(ControlChars.Tab)
                If i + 1 < lines.Length AndAlso lines(i + 1).StartsWith("X" & vbTab & "Y") Then
                    flush()
                    cur = SeriesList.AddNewSeries : cur.Label = lines(i)
                    cols = Enumerable.Range(0, 5).Select(Function(k) New List(Of Object)).ToArray
                    i += 2 : Continue While
                End If
                If cur IsNot Nothing AndAlso lines(i) <> "" Then
                    For k = 0 To 4
                        Dim d As Double
                        cols(k).Add(If(k < parts.Length AndAlso Double.TryParse(parts(k), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d), CObj(d), Nothing))
                    Next
                End If
                i += 1
            End While
            flush()
        End Sub
        ''' <summary>Writes the series as text: label, then X, Y, Y1, Y2, Y3 of each point, tab-separated.</summary>
        Public Sub SaveDataToFile(fileName As String)
            Dim sb As New Text.StringBuilder
            For Each s In SeriesList
                sb.AppendLine(s.Label)
                sb.AppendLine("X" & vbTab & "Y" & vbTab & "Y1" & vbTab & "Y2" & vbTab & "Y3")
                For i = 0 To s.Length - 1
                    sb.AppendLine(String.Join(vbTab, {s.X(i), s.Y(i), s.Y1(i), s.Y2(i), s.Y3(i)}.Select(Function(o) If(o Is Nothing, "", Convert.ToString(o, Globalization.CultureInfo.InvariantCulture)))))
                Next
            Next
            IO.File.WriteAllText(fileName, sb.ToString)
        End Sub
    End Class
    Public Class ChartGroup
        Public Property ChartType As Chart2DTypeEnum = Chart2DTypeEnum.XYPlot
        Public Property ChartData As New ChartData
        Public Property Histogram As New GroupHistogram
        Public Property HiLoData As New HiLoData
        Public Property Polar As New Circular
        Public Property Radar As New Circular
        Public Property Bar As New BarData
        Public Property Pie As New PieData
        Public Property Stacked As Boolean
        Public Property Is100Percent As Boolean
        Public Property Use3D As Boolean
        Public Property Visible As Boolean = True
    End Class
    Public Class ChartGroups
        Implements IEnumerable
        Public ReadOnly Property Group0 As New ChartGroup
        Public ReadOnly Property Group1 As New ChartGroup
        Default Public ReadOnly Property Item(i As Integer) As ChartGroup
            Get
                Return If(i = 0, Group0, Group1)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return 2
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return {Group0, Group1}.GetEnumerator
        End Function
    End Class

    ''' <summary>Where a label is fastened: to a point of a series (by index), or to chart or data coordinates.</summary>
    Public Class AttachMethodData
        Public Property GroupIndex As Integer
        Public Property SeriesIndex As Integer
        Public Property PointIndex As Integer
        Public Property X As Double
        Public Property Y As Double
    End Class
    Public Class Label
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Compass As LabelCompassEnum = LabelCompassEnum.North
        Public Property Offset As Integer
        Public Property AttachMethod As AttachMethodEnum = AttachMethodEnum.Coordinate
        Public Property AttachMethodData As New AttachMethodData
        Public Property Style As New Style
    End Class
    Public Class LabelsCollection
        Inherits List(Of Label)
        Public Function AddNewLabel() As Label
            Dim l As New Label : Add(l) : Return l
        End Function
        Public Overloads Sub RemoveAll()
            Clear()
        End Sub
    End Class
    Public Class ChartLabels
        Public Property LabelsCollection As New LabelsCollection
    End Class
    Public Class ChartToolTip
        Public Property Enabled As Boolean
    End Class
    Public Class Interaction
        Public Property Enabled As Boolean
    End Class
End Namespace
