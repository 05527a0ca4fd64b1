' Builds and fills C1Chart controls for statistical output. ChartDraw takes columns of data and
' computes per-column statistics through CommonStat and the NMath statistics classes. It opens a
' frmChart window for each chart and appends that window to the caller's list. In ChartDraw each
' chart is made in two calls: an Initialize function sets the chart type, styles, titles and X
' value labels from a Plot-derived settings object, then a Load function clears and fills the
' series. Box plots and error bars pass their numbers as jagged arrays whose rows have fixed
' meanings, and they place point i at X = i + 1 so it lines up with the value label added at
' NumericValue i + 1.
Imports C1.Win.C1Chart
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports NMathStats = CenterSpace.NMath.Stats

Friend Module ChartTools
  Private Const LargeImageIndexFirstChart As Integer = 6

#Region "Chart Initialisation"
    ''' <summary>
    ''' Applies a fixed colour and border scheme to a chart used for PCA or PLS plots: a framed,
    ''' centred header, a hidden footer, a legend shown at the top and a boxed plot area. It changes
    ''' only styles, never series or axes, and always returns True.
    ''' </summary>
    Public Function InitializeMVAChart(ByVal cht As C1.Win.C1Chart.C1Chart) As Boolean
        With cht
            .Style.BackColor = System.Drawing.Color.PaleTurquoise
            .Header.Style.BackColor = System.Drawing.Color.Tan
            .Header.Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Dot
            .Header.Style.Border.Thickness = 3
            .Header.Style.Font = New System.Drawing.Font("Lucida console", 10.0!, System.Drawing.FontStyle.Bold)
            .Header.Style.HorizontalAlignment = C1.Win.C1Chart.AlignHorzEnum.Center

            .Footer.Visible = False

            .Legend.Style.BackColor = Color.PowderBlue
            .Legend.Style.HorizontalAlignment = C1.Win.C1Chart.AlignHorzEnum.Center
            .Legend.Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Border2
            .Legend.Compass = CompassEnum.North
            .Legend.Visible = True

            .ChartArea.Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Double
            .ChartArea.Style.Border.Thickness = 2
            .ChartArea.Style.BackColor = System.Drawing.Color.PowderBlue
            .ChartArea.PlotArea.Boxed = True
        End With

        Return True
    End Function

    ''' <summary>Initialize a chart for PCA or PLS plots</summary>
    ''' <param name="cht">The chart to be initialized</param>
    ''' <param name="axis">The axis to plot in reference to the axis</param>
    ''' <returns>The success of the operation</returns>
    Public Function PlotMVAChart(ByVal cht As C1.Win.C1Chart.C1Chart, ByVal axis As VST.AxisPlot) As Boolean
        ' Adds two reference lines through the origin in chart group 1. A red horizontal line at Y
        ' = 0 spans group 0's X range, and a blue vertical line at X = 0 spans its Y range. Group
        ' 0 must already hold the plotted scores, because MinX, MaxX, MinY and MaxY are read from
        ' it. With scores from -3 to 5 on X, the red line runs from (-3, 0) to (5, 0).
        Dim lineData As C1.Win.C1Chart.ChartDataSeries, ydata(1) As Double, xdata(1) As Double, zdata(1) As Double

        ' ydata is used twice: as the Y values of the horizontal line and as the X values of the
        ' vertical line, which is what pins both lines to zero.
        ydata(0) = 0
        ydata(1) = 0
        With cht.ChartGroups.Group0.ChartData
            ' The extents are read before group 1 is cleared and refilled, so they describe only
            ' the data points and not the reference lines.
            xdata(0) = .MinX
            xdata(1) = .MaxX

            zdata(0) = .MinY
            zdata(1) = .MaxY
        End With

        With cht
            ' Group 1 is cleared first so that repeated calls replace the two reference lines
            ' instead of stacking more of them.
            .ChartGroups(1).ChartData.SeriesList.Clear()
            lineData = .ChartGroups.Group1.ChartData.SeriesList.AddNewSeries()
            With lineData
                .X.CopyDataIn(xdata)
                .Y.CopyDataIn(ydata)
                .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
                .LineStyle.Color = Color.Red
                .LineStyle.Thickness = 1
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.HorizontalLine
                ' The label joins a resource prefix with the component name taken from axis.X; the
                ' vertical line below uses axis.Y the same way.
                .Label = mainres.GetString("multivariate.pca.04") & axis.X
            End With

            lineData = .ChartGroups.Group1.ChartData.SeriesList.AddNewSeries()

            With lineData
                .X.CopyDataIn(ydata)
                .Y.CopyDataIn(zdata)
                .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
                .LineStyle.Color = Color.Blue
                .LineStyle.Thickness = 1
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Cross
                .Label = mainres.GetString("multivariate.pca.04") & axis.Y
            End With

            With .ChartArea.AxisX
                .GridMajor.Visible = False
                .GridMinor.Visible = False

                .Thickness = 1

                ' The axis titles use the same prefix-plus-component text as the series labels, so
                ' the legend entries and the axes name the same components.
                .Text = mainres.GetString("multivariate.pca.04") & axis.X
            End With
            With .ChartArea.AxisY
                .GridMajor.Visible = False
                .GridMinor.Visible = False

                .Thickness = 1

                .Text = mainres.GetString("multivariate.pca.04") & axis.Y
            End With

            ' The secondary Y axis is hidden, so only the primary axes frame the plot.
            With .ChartArea.AxisY2
                .Visible = False
            End With
        End With
        Return True
    End Function

    ''' <summary>This method checks the options (Histo, BoxPlot and HistoCurve) and draw requested charts
    ''' For the error bar one chart is created by column in the OutputWindow
    ''' </summary>
    ''' <param name="dic">the columns to be graphed, grouped by variable</param>
    ''' <param name="ChartList">the chart list created</param>
    ''' <param name="BoxPlot">The option for the boxplot</param>
    ''' <param name="ErrorBar">The option for the ErrorBar</param>
    ''' <param name="Histogram">The option for an histogram</param>
    ''' <param name="HistogramCurve">The option for an histogram</param>
    Public Function ChartDraw(ByVal dic As Dictionary(Of NMathStats.IDFColumn, List(Of NMathStats.IDFColumn)), ByVal ChartList As List(Of frmChart), _
                                    ByVal BoxPlot As Boolean, ByVal ErrorBar As Boolean, _
                                    ByVal Histogram As Boolean, ByVal HistogramCurve As Boolean, ByVal Inverted As Boolean, _
                                    ByVal ExcludeMissingValue As Boolean, _
                                    Optional ByVal MeanOption As AutoError = AutoError.ci, Optional ByVal Multiplier As Integer = 2, _
                                    Optional ByVal CI As Integer = 95, Optional ByVal xtitle As ArrayList = Nothing, _
                                    Optional ByVal XAxisTitle As String = "", Optional ByVal Rotation As Integer = 0) As Boolean

        ' Keys are grouping variables, and each value list holds the columns to compare under that
        ' key. Histograms and histogram curves get one chart per column across all lists. Box
        ' plots get one chart per key and error bars one chart per value list, with one X position
        ' per column. The method returns False for an empty dictionary and True otherwise. Charts
        ' are appended to ChartList in the order histograms, curves, box plots, error bars.
        If dic.Count = 0 Then
            Return False
        End If

        Dim PointLabels As ArrayList
        Dim YData As Double()()
        ' This default Y title is replaced by the key's label in the box plot pass.
        Dim YTitle As String = mainres.GetString("chart.data")

        YData = Nothing

        If Histogram Then
            For Each entry As List(Of NMathStats.IDFColumn) In dic.Values
                For Each column As NMathStats.IDFColumn In entry
                    ' Every chart gets its own window from frmMain.Create. Tooltips are enabled on
                    ' each chart, so the tooltip text set on the series below is shown.
                    Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                    frmc.SetChange(True)
                    frmc.Chart.ToolTip.Enabled = True

                    ' Clean's result replaces the loop variable, so the array size below and the
                    ' copied values both come from the cleaned column. Without ExcludeMissingValue
                    ' the raw column is charted.
                    If ExcludeMissingValue Then
                        column = column.Clean()
                    End If

                    ' YData is reused here as a one-row jagged array, because LoadHistogram reads
                    ' only row 0.
                    ReDim YData(0)
                    YData(0) = New Double(column.Count - 1) {}

                    Dim Histo As New Histogram()

                    With Histo
                        .XAxisTitle = column.Label
                        .YAxisTitle = mainres.GetString("chart.title.histo.y")
                        .ChartTitle = mainres.GetString("chart.title.histo") & column.Label
                        .ShowChartTitle = True
                    End With

                    Array.Copy(column.ToDoubleArray(), YData(0), column.Count)
                    ' InitializeHistogramm must run before LoadHistogram, because it removes every
                    ' series from group 0; calling them in the other order would leave the chart
                    ' empty.
                    InitializeHistogramm(frmc.Chart, Histo)
                    LoadHistogram(frmc.Chart, YData, Histo)

                    ChartList.Add(frmc)
                Next
            Next

        End If

        ' This pass repeats the histogram pass but sets NormalDisplay, which InitializeHistogramm
        ' uses to make the chart group's normal-curve overlay visible.
        If HistogramCurve Then
            For Each entry As List(Of NMathStats.IDFColumn) In dic.Values
                For Each column As NMathStats.IDFColumn In entry
                    Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                    frmc.SetChange(True)
                    frmc.Chart.ToolTip.Enabled = True

                    If ExcludeMissingValue Then
                        column = column.Clean()
                    End If

                    ReDim YData(0)
                    YData(0) = New Double(column.Count - 1) {}

                    Dim Histo As New Histogram()

                    With Histo
                        .XAxisTitle = column.Label
                        .YAxisTitle = mainres.GetString("chart.title.histo.y")
                        .ChartTitle = mainres.GetString("chart.title.histo") & column.Label
                        .ShowChartTitle = True
                        .NormalDisplay = True
                    End With

                    Array.Copy(column.ToDoubleArray(), YData(0), column.Count)
                    InitializeHistogramm(frmc.Chart, Histo)
                    LoadHistogram(frmc.Chart, YData, Histo)

                    ChartList.Add(frmc)
                Next
            Next

        End If

        If BoxPlot Then
            ' One box plot is made per key. The key column itself is not charted; only its label
            ' is used, as the Y axis title and in the chart title.
            For Each cols As NMathStats.IDFColumn In dic.Keys
                Dim xvar As NMathStats.IDFColumn = cols
                Dim column As List(Of NMathStats.IDFColumn) = dic(cols)
                Dim n_UniqueCol As Integer = column.Count

                ' Each array is declared with upper bound n_UniqueCol, so it has one slot more
                ' than the loop fills. Only indices 0 to n_UniqueCol - 1 are copied into YData.
                Dim Q1(n_UniqueCol) As Double, Q3(n_UniqueCol) As Double, Max(n_UniqueCol) As Double, Min(n_UniqueCol) As Double, Median(n_UniqueCol) As Double, Mean(n_UniqueCol) As Double

                PointLabels = New ArrayList

                For i As Integer = 0 To n_UniqueCol - 1 Step 1
                    Try
                        Dim col As NMathStats.IDFColumn = column.Item(i)
                        If ExcludeMissingValue Then
                            col = col.Clean()
                        End If

                        PointLabels.Add(col.Label)

                        ' Each statistic comes from a fresh CommonStat selected by StatFunction.
                        ' Index i matches column i of the key's list, and it becomes X position i
                        ' + 1 in the chart.
                        Q1(i) = New CommonStat(CommonStat.StatFunction.Q1).Compute(col)
                        Q3(i) = New CommonStat(CommonStat.StatFunction.Q3).Compute(col)
                        Median(i) = New CommonStat(CommonStat.StatFunction.Median).Compute(col)
                        Mean(i) = New CommonStat(CommonStat.StatFunction.Mean).Compute(col)
                        Max(i) = New CommonStat(CommonStat.StatFunction.Max).Compute(col)
                        Min(i) = New CommonStat(CommonStat.StatFunction.Min).Compute(col)

                    Catch ex As InvalidCastException
                        Q1(i) = 0
                        Q3(i) = 0
                        Median(i) = 0
                        Mean(i) = 0
                        Max(i) = 0
                        Min(i) = 0
                    End Try
                Next

                Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                frmc.SetChange(True)
                frmc.Chart.ToolTip.Enabled = True

                ' Six rows in the fixed order LoadBoxPlot expects: 0 min, 1 max, 2 median, 3 Q1, 4
                ' Q3, 5 mean. Each row holds one value per column.
                ReDim YData(5)

                Dim cnt As Integer
                For cnt = 0 To 5 Step 1
                    ReDim YData(cnt)(n_UniqueCol - 1)
                Next

                For i As Integer = 0 To n_UniqueCol - 1 Step 1
                    YData(0)(i) = Min(i)
                    YData(1)(i) = Max(i)
                    YData(2)(i) = Median(i)
                    YData(3)(i) = Q1(i)
                    YData(4)(i) = Q3(i)
                    YData(5)(i) = Mean(i)
                Next

                Dim Box As New BoxPlot

                ' The early return guarantees dic.Count is positive, so the Y title here is always
                ' the key's label.
                If dic.Count > 0 Then YTitle = xvar.Label

                With Box
                    .PointLabels = PointLabels
                    .XAxisTitle = XAxisTitle
                    .YAxisTitle = YTitle
                    ' The title is built even though ShowChartTitle is False below.
                    ' InitializeBoxPlot stores it in the header, but its visibility check keeps
                    ' the header hidden.
                    .ChartTitle = mainres.GetString("chart.title.boxplot") & YTitle & mainres.GetString("chart.by") & XAxisTitle
                    .PointCount = n_UniqueCol
                    .SerieCount = 6
                    .Inverted = Inverted
                    .ShowChartTitle = False
                    ' ShowLines makes LoadBoxPlot draw the mean markers as a connected solid line
                    ' across the boxes.
                    .ShowLines = True
                    ' Rotation is passed on to the X axis annotation by InitializeBoxPlot; only
                    ' this overload sets it.
                    .AnnotationRotation = Rotation
                End With

                ' InitializeBoxPlot sets the group chart types and the value labels, then
                ' LoadBoxPlot clears and refills both groups.
                InitializeBoxPlot(frmc.Chart, Box)
                LoadBoxPlot(frmc.Chart, YData, Box)
                ' LoadBoxPlot puts only the candle series in group 0, so this loop styles that one
                ' series. Its hidden data label reads Y1 (min) and Y (max). Its tooltip shows Q1
                ' from Y2, Q3 from Y3 and the whisker range as min; max.
                For Each item As ChartDataSeries In frmc.Chart.ChartGroups.Group0.ChartData.SeriesList
                    With item
                        .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.SouthWest

                        .DataLabel.Text = "{#Y1VAL}; {#YVAL}"
                        .DataLabel.Visible = False
                        .TooltipText = "Q1 = {#Y2VAL}" & VB.vbNewLine & "Q3 = {#Y3VAL}" _
                        & VB.vbNewLine & mainres.GetString("chart.datalabels.whisker") & "{#Y1VAL}; {#YVAL}"
                    End With

                Next

                ChartList.Add(frmc)

            Next

        End If

        ' BoxPlot

        ' error bar
        If ErrorBar Then
            ' Error bar pass: one chart per dictionary value, with each column of the list at its
            ' own X position.
            For Each column As List(Of NMathStats.IDFColumn) In dic.Values
                Dim Freq As ArrayList

                Dim n_UniqueCol As Integer = column.Count
                Dim Mean() As Double, StdVar() As Double

                Freq = New ArrayList
                ReDim Mean(n_UniqueCol)
                ReDim StdVar(n_UniqueCol)
                PointLabels = New ArrayList

                For i As Integer = 0 To n_UniqueCol - 1 Step 1
                    Try
                        Dim col As NMathStats.IDFColumn = column.Item(i)
                        If ExcludeMissingValue Then
                            col = col.Clean()
                        End If

                        PointLabels.Add(col.Label)

                        ' Freq holds each column's count from NMath's StatsFunctions.Count, which
                        ' drives the t distribution's degrees of freedom and the standard-error
                        ' divisor. StdVar holds the variance, not the standard deviation; square
                        ' roots are taken when the bounds are computed.
                        Freq.Add(NMathStats.StatsFunctions.Count(col))
                        Mean(i) = New CommonStat(CommonStat.StatFunction.Mean).Compute(col)
                        StdVar(i) = New CommonStat(CommonStat.StatFunction.Variance).Compute(col)

                    Catch ex As InvalidCastException
                        Mean(i) = 0
                        StdVar(i) = 0
                    End Try
                Next

                Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                frmc.SetChange(True)
                frmc.Chart.ToolTip.Enabled = True

                ' This constructor sets only the type. Level and Multiple are set in the block
                ' that follows.
                Dim UneVar As New ErrorBar(MeanOption)

                With UneVar
                    .Multiple = Multiplier
                    ' CI is a confidence percentage and Level is the two-sided tail area: CI = 95
                    ' gives (100 - 95) / 100 = 0.05. VB's / operator is floating division, so the
                    ' integer operands are not truncated.
                    .Level = (100 - CI) / 100
                    .PointLabels = PointLabels
                    .XAxisTitle = XAxisTitle
                    .PointCount = n_UniqueCol
                    .SerieCount = 3
                    .Inverted = Inverted
                    .ShowChartTitle = False
                End With

                ' LoadErrorBar places points at X = 1 to n, so an axis from 0.5 to n + 0.5 leaves
                ' half a unit on each side. With 3 columns the axis runs from 0.5 to 3.5.
                frmc.Chart.ChartArea.AxisX.Max = n_UniqueCol + 0.5
                frmc.Chart.ChartArea.AxisX.Min = 0.5

                InitializeErrorBar(frmc.Chart, UneVar)
                ' Three rows in the order LoadErrorBar reads: 0 lower bound, 1 mean, 2 upper
                ' bound. ReDim fills them with 0, and a point keeps those zeros when its branch
                ' below sets no bounds.
                ReDim YData(2)
                Dim cnt As Integer
                For cnt = 0 To 2 Step 1
                    ReDim YData(cnt)(n_UniqueCol - 1)
                Next

                ' This is the legend text for the ci case. FormatPercent(1 - 0.05, 0) gives 95
                ' percent, formatted for the current culture. The stdev and stderr branches
                ' overwrite it.
                Dim Legende As String = VB.FormatPercent(1 - UneVar.Level, 0) & mainres.GetString("chart.ci")
                Dim error_value As Double, T_Distribution As NMathStats.TDistribution


                For i As Integer = 0 To n_UniqueCol - 1 Step 1
                    YData(1)(i) = Mean(i)
                    Select Case MeanOption
                        Case AutoError.ci
                            ' At least two values are needed, because the t distribution below has
                            ' count - 1 degrees of freedom. Points with a count of 0 or 1 keep
                            ' bounds of 0.
                            If CInt(Freq(i)) > 1 Then

                                T_Distribution = New NMathStats.TDistribution(CInt(Freq.Item(i)) - 1)

                                ' Half-width is the t quantile at 1 - Level / 2 times the standard
                                ' error. Example: Level 0.05, count 10 and variance 4 give the
                                ' 0.975 quantile of t with 9 degrees of freedom (about 2.262)
                                ' times 2 / sqrt(10) (about 0.632). That is roughly 1.43 on each
                                ' side of the mean.
                                error_value = T_Distribution.InverseCDF(1 - UneVar.Level / 2) * Math.Sqrt(StdVar(i)) / Math.Sqrt(CInt(Freq(i)))

                                YData(0)(i) = Mean(i) - error_value
                                YData(2)(i) = Mean(i) + error_value
                            End If

                        ' The assignments after this If apply to every point, whatever its count.
                        ' The result is always mean ± Multiple × sqrt(variance): with variance 9
                        ' and Multiple 2, the bar spans mean ± 6.
                        Case AutoError.stdev
                            If CInt(Freq(i)) > 1 Then
                                error_value = Math.Sqrt(StdVar(i)) * UneVar.Multiple

                                YData(0)(i) = Mean(i) - error_value
                                YData(2)(i) = Mean(i) + error_value
                            End If

                            error_value = Math.Sqrt(StdVar(i)) * UneVar.Multiple

                            YData(0)(i) = Mean(i) - error_value
                            YData(2)(i) = Mean(i) + error_value

                            Legende = mainres.GetString("chart.mean.p.m") & UneVar.Multiple & mainres.GetString("chart.stddev")

                        ' Half-width is Multiple × sqrt(variance / count). Variance 9, count 4 and
                        ' Multiple 2 give 2 × 1.5 = 3. Points with a count of 0 or 1 keep bounds
                        ' of 0.
                        Case AutoError.stderr
                            If CInt(Freq(i)) > 1 Then
                                error_value = Math.Sqrt(StdVar(i) / CInt(Freq(i))) * UneVar.Multiple

                                YData(0)(i) = Mean(i) - error_value
                                YData(2)(i) = Mean(i) + error_value
                            End If
                            Legende = mainres.GetString("chart.mean.p.m") & UneVar.Multiple & mainres.GetString("chart.stderr")
                        Case Else
                            'ignore

                    End Select

                Next

                ' LoadErrorBar clears both groups, refills them and then freezes the Y range.
                ' After it runs, group 0 holds only the bar series that the loop below styles.
                LoadErrorBar(frmc.Chart, YData, UneVar)
                For Each item As ChartDataSeries In frmc.Chart.ChartGroups.Group0.ChartData.SeriesList
                    With item
                        .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.SouthWest
                        ' This overload formats the bounds with two decimals. YVAL is the upper
                        ' bound and Y1VAL the lower bound, as LoadErrorBar loads them.
                        .DataLabel.Text = "{#YVAL:0.00}; {#Y1VAL:0.00}"
                        .DataLabel.Visible = False
                        .TooltipText = Legende + VB.vbNewLine & mainres.GetString("chart.datalabels.interval") & "{#YVAL:0.00}; {#Y1VAL:0.00}"
                    End With
                Next

                ChartList.Add(frmc)
            Next

        End If 'error bar

        Return True
    End Function

    ''' <summary>This method checks the options (Histo, BoxPlot and HistoCurve) and draw requested charts
    ''' For the error bar one chart is created by column in the OutputWindow
    ''' </summary>
    ''' <param name="lldfc">the column (a list of columns) to be graphed</param>
    ''' <param name="ChartList">the chart list created</param>
    ''' <param name="BoxPlot">The option for the boxplot</param>
    ''' <param name="ErrorBar">The option for the ErrorBar</param>
    ''' <param name="Histogram">The option for an histogram</param>
    ''' <param name="HistogramCurve">The option for an histogram</param>
    Public Function ChartDraw(ByVal lldfc As List(Of List(Of NMathStats.IDFColumn)), ByVal ChartList As List(Of frmChart), _
                        ByVal BoxPlot As Boolean, ByVal ErrorBar As Boolean, _
                        ByVal Histogram As Boolean, ByVal HistogramCurve As Boolean, ByVal Inverted As Boolean, _
                        ByVal ExcludeMissingValue As Boolean, _
                        Optional ByVal MeanOption As AutoError = AutoError.ci, Optional ByVal Multiplier As Integer = 2, _
                        Optional ByVal CI As Integer = 95, Optional ByVal xtitle As ArrayList = Nothing) As Boolean

        ' Runs the same passes as the dictionary overload, but the outer list has no keys. Each
        ' inner list yields one box plot and one error bar chart, and histograms are made for
        ' every column of every inner list. The X axis titles and the box plot title suffix use
        ' xtitle_string, which stays empty. Returns False for an empty outer list.
        If lldfc.Count = 0 Then
            Return False
        End If

        Dim xtitle_string As String = "" 'qualify the entries
        Dim PointLabels As ArrayList
        Dim YData As Double()()
        ' With no key column, every box plot here keeps this resource text as its Y axis title.
        Dim YTitle As String = mainres.GetString("chart.data")

        YData = Nothing

        If Histogram Then
            For Each entry As List(Of NMathStats.IDFColumn) In lldfc
                For Each column As NMathStats.IDFColumn In entry
                    Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                    frmc.SetChange(True)
                    frmc.Chart.ToolTip.Enabled = True

                    ' As in the dictionary overload, the cleaned column replaces the loop
                    ' variable, so both the size and the values come from it.
                    If ExcludeMissingValue Then
                        column = column.Clean()
                    End If

                    ReDim YData(0)
                    YData(0) = New Double(column.Count - 1) {}

                    Dim Histo As New Histogram()

                    With Histo
                        .XAxisTitle = column.Label
                        .YAxisTitle = mainres.GetString("chart.title.histo.y")
                        .ChartTitle = mainres.GetString("chart.title.histo") & column.Label
                        .ShowChartTitle = True
                    End With

                    Array.Copy(column.ToDoubleArray(), YData(0), column.Count)
                    ' The same order holds as in the dictionary overload: InitializeHistogramm
                    ' empties group 0 before LoadHistogram adds the series.
                    InitializeHistogramm(frmc.Chart, Histo)
                    LoadHistogram(frmc.Chart, YData, Histo)

                    ChartList.Add(frmc)
                Next
            Next

        End If

        If HistogramCurve Then
            For Each entry As List(Of NMathStats.IDFColumn) In lldfc
                For Each column As NMathStats.IDFColumn In entry
                    Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                    frmc.SetChange(True)
                    frmc.Chart.ToolTip.Enabled = True

                    If ExcludeMissingValue Then
                        column = column.Clean()
                    End If

                    ReDim YData(0)
                    YData(0) = New Double(column.Count - 1) {}

                    Dim Histo As New Histogram()

                    With Histo
                        .XAxisTitle = column.Label
                        .YAxisTitle = mainres.GetString("chart.title.histo.y")
                        .ChartTitle = mainres.GetString("chart.title.histo") & column.Label
                        .ShowChartTitle = True
                        .NormalDisplay = True
                    End With

                    Array.Copy(column.ToDoubleArray(), YData(0), column.Count)
                    InitializeHistogramm(frmc.Chart, Histo)
                    LoadHistogram(frmc.Chart, YData, Histo)

                    ChartList.Add(frmc)
                Next
            Next

        End If

        If BoxPlot Then
            ' One box plot per inner list, with each column of that list at X positions 1 to n.
            For Each column As List(Of NMathStats.IDFColumn) In lldfc

                Dim n_UniqueCol As Integer = column.Count

                Dim Q1(n_UniqueCol) As Double, Q3(n_UniqueCol) As Double, Max(n_UniqueCol) As Double, Min(n_UniqueCol) As Double, Median(n_UniqueCol) As Double, Mean(n_UniqueCol) As Double

                PointLabels = New ArrayList

                For i As Integer = 0 To n_UniqueCol - 1 Step 1
                    Try
                        Dim col As NMathStats.IDFColumn = column.Item(i)
                        If ExcludeMissingValue Then
                            col = col.Clean()
                        End If

                        PointLabels.Add(col.Label)

                        Q1(i) = New CommonStat(CommonStat.StatFunction.Q1).Compute(col)
                        Q3(i) = New CommonStat(CommonStat.StatFunction.Q3).Compute(col)
                        Median(i) = New CommonStat(CommonStat.StatFunction.Median).Compute(col)
                        Mean(i) = New CommonStat(CommonStat.StatFunction.Mean).Compute(col)
                        Max(i) = New CommonStat(CommonStat.StatFunction.Max).Compute(col)
                        Min(i) = New CommonStat(CommonStat.StatFunction.Min).Compute(col)

                    Catch ex As InvalidCastException
                        Q1(i) = 0
                        Q3(i) = 0
                        Median(i) = 0
                        Mean(i) = 0
                        Max(i) = 0
                        Min(i) = 0
                    End Try
                Next

                Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                frmc.SetChange(True)
                frmc.Chart.ToolTip.Enabled = True

                ' The rows use the same fixed order as in the dictionary overload: min, max,
                ' median, Q1, Q3, mean.
                ReDim YData(5)

                Dim cnt As Integer
                For cnt = 0 To 5 Step 1
                    ReDim YData(cnt)(n_UniqueCol - 1)
                Next

                For i As Integer = 0 To n_UniqueCol - 1 Step 1
                    YData(0)(i) = Min(i)
                    YData(1)(i) = Max(i)
                    YData(2)(i) = Median(i)
                    YData(3)(i) = Q1(i)
                    YData(4)(i) = Q3(i)
                    YData(5)(i) = Mean(i)
                Next

                Dim Box As New BoxPlot

                With Box
                    .PointLabels = PointLabels
                    .XAxisTitle = xtitle_string
                    .YAxisTitle = YTitle
                    .ChartTitle = mainres.GetString("chart.title.boxplot") & YTitle & mainres.GetString("chart.by") & xtitle_string
                    .PointCount = n_UniqueCol
                    .SerieCount = 6
                    .Inverted = Inverted
                    .ShowChartTitle = False
                    ' No AnnotationRotation is set, so the BoxPlot default of 0 reaches
                    ' InitializeBoxPlot.
                    .ShowLines = True
                End With

                InitializeBoxPlot(frmc.Chart, Box)
                LoadBoxPlot(frmc.Chart, YData, Box)
                ' The tooltip and hidden data label read the candle fields loaded by LoadBoxPlot:
                ' Y2 is Q1, Y3 is Q3, and Y1 and Y give the whisker range.
                For Each item As ChartDataSeries In frmc.Chart.ChartGroups.Group0.ChartData.SeriesList
                    With item
                        .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.SouthWest

                        .DataLabel.Text = "{#Y1VAL}; {#YVAL}"
                        .DataLabel.Visible = False
                        .TooltipText = "Q1 = {#Y2VAL}" & VB.vbNewLine & "Q3 = {#Y3VAL}" _
                        & VB.vbNewLine & mainres.GetString("chart.datalabels.whisker") & "{#Y1VAL}; {#YVAL}"
                    End With

                Next

                ChartList.Add(frmc)

            Next

        End If

        ' BoxPlot

        ' error bar
        If ErrorBar Then
            ' One error bar chart per inner list.
            For Each column As List(Of NMathStats.IDFColumn) In lldfc
                Dim Freq As ArrayList

                Dim n_UniqueCol As Integer = column.Count
                Dim Mean() As Double, StdVar() As Double

                Freq = New ArrayList
                ReDim Mean(n_UniqueCol)
                ReDim StdVar(n_UniqueCol)
                PointLabels = New ArrayList

                For i As Integer = 0 To n_UniqueCol - 1 Step 1
                    Try
                        Dim col As NMathStats.IDFColumn = column.Item(i)
                        If ExcludeMissingValue Then
                            col = col.Clean()
                        End If

                        PointLabels.Add(col.Label)

                        ' The count feeds the t degrees of freedom and the standard error; the
                        ' variance is kept unrooted until the bounds are computed.
                        Freq.Add(NMathStats.StatsFunctions.Count(col))
                        Mean(i) = New CommonStat(CommonStat.StatFunction.Mean).Compute(col)
                        StdVar(i) = New CommonStat(CommonStat.StatFunction.Variance).Compute(col)

                    Catch ex As InvalidCastException
                        Mean(i) = 0
                        StdVar(i) = 0
                    End Try
                Next

                Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                frmc.SetChange(True)
                frmc.Chart.ToolTip.Enabled = True

                Dim UneVar As New ErrorBar(MeanOption)

                With UneVar
                    .Multiple = Multiplier
                    ' CI = 90, for example, gives Level 0.10 and a t quantile at 0.95.
                    .Level = (100 - CI) / 100
                    .PointLabels = PointLabels
                    .XAxisTitle = xtitle_string
                    .PointCount = n_UniqueCol
                    .SerieCount = 3
                    .Inverted = Inverted
                    .ShowChartTitle = False
                End With

                ' Half a unit of margin around the X positions 1 to n.
                frmc.Chart.ChartArea.AxisX.Max = n_UniqueCol + 0.5
                frmc.Chart.ChartArea.AxisX.Min = 0.5

                InitializeErrorBar(frmc.Chart, UneVar)
                ReDim YData(2)
                Dim cnt As Integer
                For cnt = 0 To 2 Step 1
                    ReDim YData(cnt)(n_UniqueCol - 1)
                Next

                Dim Legende As String = VB.FormatPercent(1 - UneVar.Level, 0) & mainres.GetString("chart.ci")
                Dim error_value As Double, T_Distribution As NMathStats.TDistribution


                For i As Integer = 0 To n_UniqueCol - 1 Step 1
                    YData(1)(i) = Mean(i)
                    Select Case MeanOption
                        Case AutoError.ci
                            ' Points with fewer than two values keep bounds of 0 in the ci and
                            ' stderr cases.
                            If CInt(Freq(i)) > 1 Then

                                T_Distribution = New NMathStats.TDistribution(CInt(Freq.Item(i)) - 1)

                                error_value = T_Distribution.InverseCDF(1 - UneVar.Level / 2) * Math.Sqrt(StdVar(i)) / Math.Sqrt(CInt(Freq(i)))

                                YData(0)(i) = Mean(i) - error_value
                                YData(2)(i) = Mean(i) + error_value
                            End If

                        Case AutoError.stdev
                            If CInt(Freq(i)) > 1 Then
                                error_value = Math.Sqrt(StdVar(i)) * UneVar.Multiple

                                YData(0)(i) = Mean(i) - error_value
                                YData(2)(i) = Mean(i) + error_value
                            End If

                            ' For stdev, the bounds are set after the If for every point, whatever
                            ' its count.
                            error_value = Math.Sqrt(StdVar(i)) * UneVar.Multiple

                            YData(0)(i) = Mean(i) - error_value
                            YData(2)(i) = Mean(i) + error_value

                            Legende = mainres.GetString("chart.mean.p.m") & UneVar.Multiple & mainres.GetString("chart.stddev")

                        Case AutoError.stderr
                            If CInt(Freq(i)) > 1 Then
                                error_value = Math.Sqrt(StdVar(i) / CInt(Freq(i))) * UneVar.Multiple

                                YData(0)(i) = Mean(i) - error_value
                                YData(2)(i) = Mean(i) + error_value
                            End If
                            Legende = mainres.GetString("chart.mean.p.m") & UneVar.Multiple & mainres.GetString("chart.stderr")
                        Case Else
                            'ignore

                    End Select

                Next

                LoadErrorBar(frmc.Chart, YData, UneVar)
                For Each item As ChartDataSeries In frmc.Chart.ChartGroups.Group0.ChartData.SeriesList
                    With item
                        .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.SouthWest
                        ' Unlike the dictionary overload, these labels show the bounds without a
                        ' two-decimal format.
                        .DataLabel.Text = "{#YVAL}; {#Y1VAL}"
                        .DataLabel.Visible = False
                        .TooltipText = Legende + VB.vbNewLine & mainres.GetString("chart.datalabels.interval") & "{#YVAL}; {#Y1VAL}"
                    End With
                Next

                ChartList.Add(frmc)
            Next

        End If 'error bar

        Return True
    End Function

    ''' <summary>This method computes the statistics to input in the chart
    ''' For the error bar there's only one chart as the comparison is done over the selected columns
    ''' </summary>
    ''' <param name="ldfc">the list of columns to be graphed</param>
    ''' <param name="ChartList">the chart list created</param>
    ''' <param name="BoxPlot">The option for the BoxPlot</param>
    ''' <param name="ErrorBar">The option for the ErrorBar</param>
    ''' <param name="Histogram">The option for an histogram</param>
    ''' <param name="HistogramCurve">The option for an histogram curve</param>
    Public Function ChartDraw(ByVal ldfc As List(Of NMathStats.IDFColumn), ByVal ChartList As List(Of frmChart), _
                            ByVal BoxPlot As Boolean, ByVal ErrorBar As Boolean, _
                            ByVal Histogram As Boolean, ByVal HistogramCurve As Boolean, ByVal Inverted As Boolean, _
                            ByVal ExcludeMissingValue As Boolean, _
                            Optional ByVal MeanOption As AutoError = AutoError.ci, Optional ByVal Multiplier As Integer = 2, _
                            Optional ByVal CI As Integer = 95) As Boolean

        ' Treats every column of ldfc as one X position of a single comparison. Statistics are
        ' computed once, up front, and shared by one box plot chart and one error bar chart.
        ' Histograms and curves still get one chart per column. Returns False for an empty list.
        If ldfc.Count = 0 Then
            Return False
        End If

        Dim xtitle As String = "" 'qualify the entries
        Dim YLen As Integer 'the length of the data
        Dim YData As Double()()
        Dim YTitle As String = ""

        ' YLen is both the number of columns and the point count of the box plot and error bar
        ' charts.
        YLen = ldfc.Count
        YTitle = mainres.GetString("chart.data")

        Dim PointLabels As New ArrayList
        YData = Nothing
        Dim Freq As New ArrayList
        ' Mean feeds the error bar and MeanBox feeds the box plot; both come from the same Mean
        ' statistic. Arrays have upper bound YLen, one more than the loop fills.
        Dim Mean(YLen) As Double, StdVar(YLen) As Double, q3(YLen) As Double, q1(YLen) As Double, Max(YLen) As Double, Min(YLen) As Double, Median(YLen) As Double, MeanBox(YLen) As Double

        ' Statistics are gathered only when a chart needs them. Otherwise Freq and PointLabels
        ' stay empty, and the histogram passes read the columns directly.
        If BoxPlot OrElse ErrorBar Then

            For i As Integer = 0 To YLen - 1 Step 1
                Try
                    Dim col As NMathStats.IDFColumn = ldfc.Item(i)
                    If ExcludeMissingValue Then
                        col = col.Clean()
                    End If

                    PointLabels.Add(col.Label)

                    Freq.Add(NMathStats.StatsFunctions.Count(col))
                    Mean(i) = New CommonStat(CommonStat.StatFunction.Mean).Compute(col)
                    StdVar(i) = New CommonStat(CommonStat.StatFunction.Variance).Compute(col)

                    ' The box statistics are computed only when a box plot is requested. Mean and
                    ' variance are always computed here, because the error bar pass may need them.
                    If BoxPlot Then
                        q1(i) = New CommonStat(CommonStat.StatFunction.Q1).Compute(col)
                        q3(i) = New CommonStat(CommonStat.StatFunction.Q3).Compute(col)
                        Median(i) = New CommonStat(CommonStat.StatFunction.Median).Compute(col)
                        MeanBox(i) = New CommonStat(CommonStat.StatFunction.Mean).Compute(col)
                        Max(i) = New CommonStat(CommonStat.StatFunction.Max).Compute(col)
                        Min(i) = New CommonStat(CommonStat.StatFunction.Min).Compute(col)
                    End If

                Catch ex As InvalidCastException
                    Mean(i) = 0
                    StdVar(i) = 0
                    If BoxPlot Then
                        q1(i) = 0
                        q3(i) = 0
                        Median(i) = 0
                        MeanBox(i) = 0
                        Max(i) = 0
                        Min(i) = 0
                    End If
                End Try
            Next i

        End If

        If Histogram Then

            For Each column As NMathStats.IDFColumn In ldfc

                Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                frmc.SetChange(True)
                frmc.Chart.ToolTip.Enabled = True

                ' The cleaned column replaces the loop variable, so a column with missing values
                ' excluded yields a shorter data row.
                If ExcludeMissingValue Then
                    column = column.Clean()
                End If

                ReDim YData(0)
                YData(0) = New Double(column.Count - 1) {}

                Dim Histo As New Histogram()

                With Histo
                    .XAxisTitle = column.Label
                    .YAxisTitle = mainres.GetString("chart.title.histo.y")
                    .ChartTitle = mainres.GetString("chart.title.histo") & column.Label
                    .ShowChartTitle = True
                End With

                Array.Copy(column.ToDoubleArray(), YData(0), column.Count)
                InitializeHistogramm(frmc.Chart, Histo)
                LoadHistogram(frmc.Chart, YData, Histo)

                ChartList.Add(frmc)
            Next

        End If

        If HistogramCurve Then

            For Each column As NMathStats.IDFColumn In ldfc

                Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
                frmc.SetChange(True)
                frmc.Chart.ToolTip.Enabled = True

                If ExcludeMissingValue Then
                    column = column.Clean()
                End If

                ReDim YData(0)
                YData(0) = New Double(column.Count - 1) {}

                Dim Histo As New Histogram()

                With Histo
                    .XAxisTitle = column.Label
                    .YAxisTitle = mainres.GetString("chart.title.histo.y")
                    .ChartTitle = mainres.GetString("chart.title.histo") & column.Label
                    .ShowChartTitle = True
                    .NormalDisplay = True
                End With

                Array.Copy(column.ToDoubleArray(), YData(0), column.Count)
                InitializeHistogramm(frmc.Chart, Histo)
                LoadHistogram(frmc.Chart, YData, Histo)

                ChartList.Add(frmc)
            Next

        End If

        If BoxPlot Then

            ' A single box plot covering all columns, one box per column.
            Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
            frmc.SetChange(True)
            frmc.Chart.ToolTip.Enabled = True

            ReDim YData(5)

            Dim cnt As Integer
            For cnt = 0 To 5 Step 1
                ' Six rows of YLen values each: min, max, median, Q1, Q3, mean, the order
                ' LoadBoxPlot reads.
                ReDim YData(cnt)(YLen - 1)
            Next

            For i As Integer = 0 To YLen - 1 Step 1
                YData(0)(i) = Min(i)
                YData(1)(i) = Max(i)
                YData(2)(i) = Median(i)
                YData(3)(i) = q1(i)
                YData(4)(i) = q3(i)
                YData(5)(i) = MeanBox(i)
            Next

            Dim Box As New BoxPlot

            With Box
                .PointLabels = PointLabels
                ' xtitle stays empty here, so the X axis has no title and the chart title ends
                ' with the "by" resource text alone.
                .XAxisTitle = xtitle
                .YAxisTitle = YTitle
                .ChartTitle = mainres.GetString("chart.title.boxplot") & YTitle & mainres.GetString("chart.by") & xtitle
                .PointCount = YLen
                .SerieCount = 6
                .Inverted = Inverted
                .ShowChartTitle = False
                ' With a single column there is nothing to connect, so the mean line is drawn only
                ' when there are two or more columns.
                .ShowLines = ldfc.Count > 1
            End With

            InitializeBoxPlot(frmc.Chart, Box)
            LoadBoxPlot(frmc.Chart, YData, Box)
            For Each item As ChartDataSeries In frmc.Chart.ChartGroups.Group0.ChartData.SeriesList
                With item
                    .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.SouthWest

                    .DataLabel.Text = "{#Y1VAL}; {#YVAL}"
                    .DataLabel.Visible = False
                    .TooltipText = "Q1 = {#Y2VAL}" & VB.vbNewLine & "Q3 = {#Y3VAL}" _
                    & VB.vbNewLine & mainres.GetString("chart.datalabels.whisker") & "{#Y1VAL}; {#YVAL}"
                End With

            Next
            ChartList.Add(frmc)

        End If 'bx

        ' A single error bar chart comparing all columns, one interval per column.
        If ErrorBar Then
            ' error bar
            Dim frmc As frmChart = frmMain.Create(New frmChart(), DocumentClass.Chart, False, "")
            frmc.SetChange(True)
            frmc.Chart.ToolTip.Enabled = True

            Dim UneVar As New ErrorBar(MeanOption)

            With UneVar
                .Multiple = Multiplier
                .Level = (100 - CI) / 100
                .PointLabels = PointLabels
                .XAxisTitle = xtitle
                .PointCount = YLen
                .SerieCount = 3
                .Inverted = Inverted
                .ShowChartTitle = False
            End With

            ' X positions run from 1 to YLen, so 0.5 to YLen + 0.5 centres them with half a unit
            ' of margin.
            frmc.Chart.ChartArea.AxisX.Max = YLen + 0.5
            frmc.Chart.ChartArea.AxisX.Min = 0.5

            InitializeErrorBar(frmc.Chart, UneVar)
            ReDim YData(2)
            Dim cnt As Integer
            For cnt = 0 To 2 Step 1
                ReDim YData(cnt)(YLen - 1)
            Next

            ' The ci legend is the default; the stdev and stderr branches replace it with the mean
            ' ± Multiple wording.
            Dim Legende As String = VB.FormatPercent(1 - UneVar.Level, 0) & mainres.GetString("chart.ci")
            Dim error_value As Double, T_Distribution As NMathStats.TDistribution


            For i As Integer = 0 To YLen - 1 Step 1
                YData(1)(i) = Mean(i)
                Select Case MeanOption
                    Case AutoError.ci
                        ' The ci bounds need a count of at least 2 for the t distribution's count
                        ' - 1 degrees of freedom.
                        If CInt(Freq(i)) > 1 Then

                            T_Distribution = New NMathStats.TDistribution(CInt(Freq.Item(i)) - 1)

                            error_value = T_Distribution.InverseCDF(1 - UneVar.Level / 2) * Math.Sqrt(StdVar(i)) / Math.Sqrt(CInt(Freq(i)))

                            YData(0)(i) = Mean(i) - error_value
                            YData(2)(i) = Mean(i) + error_value
                        End If

                    Case AutoError.stdev
                        If CInt(Freq(i)) > 1 Then
                            error_value = Math.Sqrt(StdVar(i)) * UneVar.Multiple

                            YData(0)(i) = Mean(i) - error_value
                            YData(2)(i) = Mean(i) + error_value
                        End If

                        ' These stdev bounds are assigned for every point, including those with a
                        ' count of 0 or 1.
                        error_value = Math.Sqrt(StdVar(i)) * UneVar.Multiple

                        YData(0)(i) = Mean(i) - error_value
                        YData(2)(i) = Mean(i) + error_value

                        Legende = mainres.GetString("chart.mean.p.m") & UneVar.Multiple & mainres.GetString("chart.stddev")

                    Case AutoError.stderr
                        ' Standard error bounds are skipped for counts of 0 or 1, leaving 0 from
                        ' ReDim.
                        If CInt(Freq(i)) > 1 Then
                            error_value = Math.Sqrt(StdVar(i) / CInt(Freq(i))) * UneVar.Multiple

                            YData(0)(i) = Mean(i) - error_value
                            YData(2)(i) = Mean(i) + error_value
                        End If
                        Legende = mainres.GetString("chart.mean.p.m") & UneVar.Multiple & mainres.GetString("chart.stderr")
                    Case Else
                        'ignore

                End Select

            Next

            LoadErrorBar(frmc.Chart, YData, UneVar)
            For Each item As ChartDataSeries In frmc.Chart.ChartGroups.Group0.ChartData.SeriesList
                With item
                    .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.SouthWest
                    ' YVAL is the upper bound and Y1VAL the lower bound, unformatted in this
                    ' overload.
                    .DataLabel.Text = "{#YVAL}; {#Y1VAL}"
                    .DataLabel.Visible = False
                    .TooltipText = Legende + VB.vbNewLine & mainres.GetString("chart.datalabels.interval") & "{#YVAL}; {#Y1VAL}"
                End With
            Next
            ChartList.Add(frmc)

        End If

        Return True
    End Function

    ''' <summary>Get the data from a C1Chart</summary>
    ''' <param name="cht">The chart</param>
    ''' <param name="SerieLabels">The list of serie label</param>
    ''' <returns>The float data</returns>
    Public Function xGetChartData(ByRef cht As C1Chart, ByRef SerieLabels() As String, _
        Optional ByRef ValueLabels As ValueLabelsCollection = Nothing) As Single()()

        ' Returns the Y values of every series in group 0 as a Single jagged array indexed
        ' [series][point]. Through ByRef it also fills SerieLabels with the series labels and
        ' ValueLabels with the X axis value labels. The point count comes from series 0, so every
        ' series is read to that length, and group 0 needs at least one series. X coordinates are
        ' not returned.
        Dim cdata As ChartData = cht.ChartGroups.Group0.ChartData
        Dim temp_data As ChartDataArray
        Dim PointCount As Integer
        Dim SerieCount As Integer
        Dim ChartData As Single()()
        Dim Coord As PointF()
        Dim LoopC As Integer, LoopD As Integer

        SerieCount = cdata.SeriesList.Count
        PointCount = cdata.SeriesList(0).Length
        ' Returns the axis collection itself, not a copy of the labels.
        ValueLabels = cht.ChartArea.AxisX.ValueLabels

        'define the dimension of the array returning the chart data
        ReDim SerieLabels(SerieCount - 1)
        ReDim ChartData(SerieCount - 1)
        For LoopC = 0 To SerieCount - 1 Step 1
            ReDim ChartData(LoopC)(PointCount - 1)
        Next LoopC

        For LoopC = 0 To SerieCount - 1 Step 1
            temp_data = cdata.SeriesList(LoopC).PointData

            SerieLabels(LoopC) = cdata.SeriesList(LoopC).Label
            ' Point data comes out as PointF, so the values pass through single precision and only
            ' the Y part is kept.
            ReDim Coord(temp_data.Length)
            temp_data.CopyTo(Coord, 0)

            For LoopD = 0 To PointCount - 1 Step 1
                ChartData(LoopC)(LoopD) = Coord(LoopD).Y
            Next LoopD

        Next LoopC

        Return ChartData

    End Function

    ''' <summary>Get data from a C1Chart</summary>
    ''' <param name="cht">The chart</param>
    ''' <returns>The data without the point label</returns>
    Public Function GetChartData(ByVal cht As C1Chart) As String
        ' Builds a text dump of group 0 using tabs and newlines. It writes a leading tab for each
        ' X value label, then for each series its label, an "X tab Y" header line and one
        ' tab-separated X and Y pair per point. The text is accumulated in the function name.
        ' Example: one series A with points (1, 2) and (2, 3) and no value labels gives the lines
        ' A, X Y, 1 2 and 2 3.
        Dim cdata As ChartData
        Dim temp_data As ChartDataArray
        Dim Coord As PointF()
        Dim LoopC, LoopD As Integer
        Dim ValueLab As ValueLabel

        GetChartData = ""
        cdata = cht.ChartGroups.Group0.ChartData

        ' Only the number of value labels matters; their text is not written.
        For Each ValueLab In cht.ChartArea.AxisX.ValueLabels
            GetChartData = GetChartData & VB.vbTab
        Next

        For LoopC = 0 To cdata.SeriesList.Count - 1 Step 1
            temp_data = cdata.SeriesList(LoopC).PointData
            GetChartData = GetChartData & cdata.SeriesList(LoopC).Label & VB.vbNewLine
            ReDim Coord(temp_data.Length)
            temp_data.CopyTo(Coord, 0)

            GetChartData = GetChartData & "X" & VB.vbTab & "Y" & VB.vbNewLine

            ' Each series is read to its own Length, so series of different lengths are dumped in
            ' full.
            For LoopD = 0 To cdata.SeriesList(LoopC).Length - 1 Step 1
                GetChartData = GetChartData & Coord(LoopD).X.ToString & VB.vbTab & Coord(LoopD).Y.ToString & VB.vbNewLine
            Next LoopD

        Next LoopC

    End Function

    ''' <summary>Initialize the histogram.</summary>
    Public Function InitializeHistogramm(ByRef Chart As C1.Win.C1Chart.C1Chart, ByVal Histo As Histogram) _
        As Boolean

        ' Turns group 0 into a histogram and removes all its series, so LoadHistogram starts from
        ' an empty list. It sets up a translucent yellow normal-curve overlay whose visibility
        ' follows Histo.NormalDisplay. Axis titles come from Histo, and the header shows
        ' ChartTitle only when ShowChartTitle is set and the text is not empty.
        Dim HistogramType As ChartGroup = Chart.ChartGroups(0)
        HistogramType.ChartData.SeriesList.RemoveAll()

        HistogramType.ChartType = Chart2DTypeEnum.Histogram

        With HistogramType.Histogram.NormalDisplay
            ' Alpha 64 out of 255 keeps the overlay fill mostly see-through, so the bars stay
            ' visible beneath it.
            .FillStyle.Alpha = 64
            .FillStyle.Color1 = Color.Yellow
            .Visible = Histo.NormalDisplay

        End With

        With Chart.ChartArea
            .AxisX.Text = Histo.XAxisTitle
            .AxisY.Text = Histo.YAxisTitle
        End With

        With Chart.Header
            .Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Border2
            .Text = Histo.ChartTitle

            .Style.Font = New Font("Arial", 12)
            ' The header is visible only if it is enabled and has text; an empty title hides it
            ' even when ShowChartTitle is True.
            .Visible = Histo.ShowChartTitle AndAlso .Text <> ""
        End With

        Return True

    End Function

    ''' <summary>Initialize Box</summary>
    ''' <remarks>The information is the one used in Minitab</remarks>
    Public Function InitializeBoxPlot(ByRef Chart As C1.Win.C1Chart.C1Chart, ByVal Box As BoxPlot) As Boolean
        'BOXPLOT

        Dim ValueLabelRef As ValueLabel

        ' Group 0 becomes a candle chart for the boxes and whiskers, and group 1 an XY plot for
        ' the min, max, median and mean markers that LoadBoxPlot adds. The X axis uses value
        ' labels at 1 to PointCount taken from Box.PointLabels, matching LoadBoxPlot's X values.
        ' The labels are rebuilt only when ShowValueLabels is set, which is the Plot default;
        ' PointLabels must then hold at least PointCount entries.
        With Chart.ChartGroups(0)
            .ChartType = Chart2DTypeEnum.Candle
        End With

        With Chart.ChartGroups(1)
            .ChartType = Chart2DTypeEnum.XYPlot

        End With


        With Chart
            .Style.BackColor = Color.LightGray

            With .ChartArea
                .Inverted = Box.Inverted
                .Style.BackColor = Color.Wheat
                .Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Dot
                .Style.Border.Thickness = 2
                .PlotArea.BackColor = Color.BlanchedAlmond
                .PlotArea.Boxed = True
                ' One major unit per box, with minor ticks off, so each box sits on exactly one
                ' labelled tick.
                .AxisX.UnitMajor = 1
                .AxisX.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
                .AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                ' Rotation lets long column labels be turned so they do not overlap.
                .AxisX.AnnotationRotation = Box.AnnotationRotation
                .AxisX.Text = Box.XAxisTitle
                .AxisY.Text = Box.YAxisTitle
                .AxisY2.Visible = False
                .Inverted = Box.Inverted
            End With


            With .Header
                .Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Border2
                .Text = Box.ChartTitle
                .Style.Font = New Font("Arial", 12)
                ' ChartDraw passes ShowChartTitle False, so in practice the box plot header stays
                ' hidden.
                .Visible = Box.ShowChartTitle AndAlso .Text <> ""
            End With

            'the values labels are the point labels
            If Box.ShowValueLabels Then
                ' Old labels are cleared first, so a reused chart does not keep labels from an
                ' earlier plot.
                .ChartArea.AxisX.ValueLabels.Clear()

                For i As Integer = 0 To Box.PointCount - 1
                    ValueLabelRef = .ChartArea.AxisX.ValueLabels.AddNewLabel
                    ' NumericValue i + 1 matches XDat in LoadBoxPlot, tying label i to box i.
                    ValueLabelRef.NumericValue = i + 1
                    ValueLabelRef.Text = Box.PointLabels(i).ToString
                Next i
            End If

        End With

        Return True
    End Function

    ''' <summary>Initialize error bar</summary>
    Public Function InitializeErrorBar(ByRef Chart As C1.Win.C1Chart.C1Chart, ByVal Interval As ErrorBar, Optional ByVal ChartType As Chart2DTypeEnum = Chart2DTypeEnum.HiLoOpenClose) As Boolean

        ' Sets group 0 to ChartType, HiLoOpenClose by default, for the bars, and group 1 to an XY
        ' plot for the means. It colours the axes and builds the header and Y axis text from
        ' Interval.Type. Value labels at 1 to PointCount come from PointLabels, which must hold at
        ' least PointCount entries.
        With Chart

            .Style.BackColor = Color.LightBlue
            ' The header text is first chosen by interval type, then replaced by ChartTitle when
            ' that is not empty.
            Select Case Interval.Type
                Case AutoError.ci
                    .Header.Text = mainres.GetString("chart.title.mean.ci")
                Case AutoError.stderr
                    .Header.Text = mainres.GetString("chart.title.mean.stderr")
                Case AutoError.stdev
                    .Header.Text = mainres.GetString("chart.title.mean.stddev")
            End Select

            If Interval.ChartTitle <> "" Then .Header.Text = Interval.ChartTitle

            With .Header
                ' ChartDraw always passes ShowChartTitle False, so its error bar charts show no
                ' header.
                .Visible = Interval.ShowChartTitle AndAlso .Text <> ""
            End With
            .Header.Style.Font = New Font("Arial", 12)

            'the errorbar
            With .ChartArea.Style
                .BackColor = Color.LightYellow
                .Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Dot
                .Border.Thickness = 2
            End With

            .ChartGroups(0).ChartType = ChartType
            ' HiLoData.FullWidth is applied only when the group really is HiLoOpenClose, that is,
            ' when the caller kept the default ChartType.
            If .ChartGroups(0).ChartType = Chart2DTypeEnum.HiLoOpenClose Then
                CType(.ChartGroups(0), ChartGroup).HiLoData.FullWidth = True
            End If

            .ChartGroups(1).ChartType = Chart2DTypeEnum.XYPlot

            With .ChartArea
                .Inverted = Interval.Inverted
                .AxisX.ForeColor = Color.Red
                .AxisX.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
                .AxisX.GridMajor.Visible = False
                .AxisY.ForeColor = Color.Blue
                .AxisY2.Visible = False

                .AxisX.Text = Interval.XAxisTitle

                Select Case Interval.Type
                    Case AutoError.ci
                        ' For ci the Y title states the confidence level: Level 0.05 gives 95
                        ' percent followed by the ci resource text.
                        .AxisY.Text = VB.FormatPercent(1 - Interval.Level, 0) & mainres.GetString("chart.ci")
                    Case AutoError.stderr
                        .AxisY.Text = mainres.GetString("chart.mean.p.m") & Interval.Multiple & mainres.GetString("chart.stderr")
                    Case AutoError.stdev
                        .AxisY.Text = mainres.GetString("chart.mean.p.m") & Interval.Multiple & mainres.GetString("chart.stddev")
                End Select

                ' ChartDraw never sets YAxisTitle on the ErrorBar, and VB concatenates Nothing as
                ' an empty string, so the title there ends with the "of" text.
                .AxisY.Text = .AxisY.Text & mainres.GetString("chart.of") & Interval.YAxisTitle

                'the values labels are the point labels
                .AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                ' Labels are rebuilt on every call, at 1 to PointCount, matching the X values
                ' LoadErrorBar uses.
                .AxisX.ValueLabels.Clear()

                For i As Integer = 0 To Interval.PointCount - 1
                    Dim ValueLabelRef As ValueLabel = .AxisX.ValueLabels.AddNewLabel
                    ValueLabelRef.NumericValue = i + 1
                    ValueLabelRef.Text = Interval.PointLabels(i).ToString
                Next i

            End With
        End With

        Return True
    End Function

    ''' <summary>Initialisation for a scatter plot</summary>
    Public Function InitializeScatterPlot(ByRef Chart As C1.Win.C1Chart.C1Chart, ByVal PlotScatter As Plot, Optional ByVal IsBubble As Boolean = False) As Boolean

        ' Styles a chart for scatter data. Group 0 is set to an XY plot, then switched to Bubble
        ' when IsBubble is set, which pairs with the Y1 row that LoadScatterPlot loads for
        ' bubbles. The header shows only when ShowChartTitle is set and the title is not empty,
        ' and the footer is hidden.
        With Chart
            .ChartGroups(0).ChartType = Chart2DTypeEnum.XYPlot
            If IsBubble Then
                .ChartGroups(0).ChartType = Chart2DTypeEnum.Bubble
            End If


            .Style.BackColor = Color.PaleTurquoise

            With .Header
                .Style.Border.BorderStyle = BorderStyleEnum.Border2
                .Style.Font = New Font("Arial", 12)
                .Text = PlotScatter.ChartTitle
            End With

            .Header.Visible = PlotScatter.ShowChartTitle AndAlso Chart.Header.Text <> ""
            .Footer.Visible = False

            With .ChartArea
                .Style.BackColor = Color.White
                .Style.Border.BorderStyle = BorderStyleEnum.Dot
                .Style.Border.Thickness = 2
                .PlotArea.BackColor = Color.White
                .PlotArea.Boxed = True
                .AxisX.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
                .AxisY.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
                .AxisY2.Visible = False
                .AxisX.Text = PlotScatter.XAxisTitle
                .AxisY.Text = PlotScatter.YAxisTitle
                ' Inverted swaps the roles of the two axes on screen.
                .Inverted = PlotScatter.Inverted
            End With

        End With

        Return True

    End Function

    ''' <summary>Initialisation for a polar plot</summary>
    Public Function InitializePolarPlot(ByRef Chart As C1.Win.C1Chart.C1Chart, ByVal Polar As Plot, ByVal Degrees As Boolean) As Boolean

        ' Sets group 0 to a polar chart with a fixed style. Degrees sets the Circular Degrees flag
        ' for the X (angle) data. The header follows ShowChartTitle and non-empty text, and the X
        ' axis title is cleared.
        With Chart
            .ChartGroups(0).ChartType = Chart2DTypeEnum.Polar
            DirectCast(.ChartGroups(0).Polar, C1.Win.C1Chart.Circular).Degrees = Degrees
            .Style.BackColor = Color.PaleTurquoise

            With .Header
                .Style.Border.BorderStyle = BorderStyleEnum.Border2
                .Style.Font = New Font("Arial", 12)
                .Text = Polar.ChartTitle
            End With

            .Header.Visible = Polar.ShowChartTitle AndAlso .Header.Text <> ""
            .Footer.Visible = False

            With .ChartArea
                .Style.BackColor = Color.Wheat
                .Style.Border.BorderStyle = BorderStyleEnum.Dot
                .Style.Border.Thickness = 2
                .PlotArea.BackColor = Color.White
                .AxisX.Text = ""
            End With

        End With

        Return True

    End Function

    ''' <summary>Initialisation for a radar plot</summary>
    Public Function InitializeRadarPlot(ByRef Chart As C1.Win.C1Chart.C1Chart, ByVal Radar As Plot, ByVal Degrees As Boolean) As Boolean

        ' Sets group 0 to a radar chart; it mirrors InitializePolarPlot, with Degrees applied to
        ' the Radar settings and the X axis title cleared.
        With Chart
            .ChartGroups(0).ChartType = Chart2DTypeEnum.Radar
            DirectCast(.ChartGroups(0).Radar, C1.Win.C1Chart.Circular).Degrees = Degrees

            .Style.BackColor = Color.PaleTurquoise

            With .Header
                .Style.Border.BorderStyle = BorderStyleEnum.Border2
                .Style.Font = New Font("Arial", 12)
                .Text = Radar.ChartTitle
            End With

            .Header.Visible = Radar.ShowChartTitle AndAlso .Header.Text <> ""
            .Footer.Visible = False

            With .ChartArea
                .Style.BackColor = Color.Wheat
                .Style.Border.BorderStyle = BorderStyleEnum.Dot
                .Style.Border.Thickness = 2

                .PlotArea.BackColor = Color.White
                .AxisX.Text = ""
            End With
        End With

        Return True

    End Function

    ''' <summary>Initialisation for a Bar chart</summary>
    Public Function InitializeBarChart(ByRef Chart As C1.Win.C1Chart.C1Chart, ByVal ChartPlot As Plot, Optional ByVal ChartType As Chart2DTypeEnum = Chart2DTypeEnum.Bar) As Boolean
        ' Prepares a bar chart, or whatever type ChartType names, such as Radar, with one value
        ' label per point at X = 1 to PointCount, matching LoadBarChart. The legend is shown only
        ' for more than one series. The header uses ChartTitle, falling back to the bar title
        ' resource when ChartTitle is empty.
        Dim ValueLabelRef As ValueLabel
        Dim GridRef As ChartGridStyle

        With Chart
            .ChartGroups(0).ChartType = ChartType
            .Style.BackColor = Color.LightGray
            With .Legend
                .Style.Border.BorderStyle = BorderStyleEnum.BorderRaised
                .Text = ChartPlot.LegendText
                ' A single series needs no legend, so the legend is shown only when SerieCount is
                ' above 1.
                .Visible = ChartPlot.SerieCount > 1
            End With

            With .ChartArea
                .Style.BackColor = Color.Wheat
                .Style.Border.BorderStyle = BorderStyleEnum.Dot
                .Style.Border.Thickness = 2
                .PlotArea.BackColor = Color.BlanchedAlmond
                .PlotArea.Boxed = True
                .AxisX.UnitMajor = 1
                .AxisX.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
                .AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                .AxisX.Text = ChartPlot.XAxisTitle
                .AxisY.Text = ChartPlot.YAxisTitle
                .Inverted = ChartPlot.Inverted
            End With

            ' Radar charts get a solid black major grid on the X axis; the other types keep the
            ' default grid.
            If ChartType = Chart2DTypeEnum.Radar Then
                With .ChartArea.AxisX
                    GridRef = .GridMajor
                    GridRef.Visible = True
                    GridRef.Color = Color.Black
                    GridRef.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
                End With
            End If

            'the values labels are the point labels
            'the chart title is loaded
            With .Header
                .Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Border2
                .Text = mainres.GetString("chart.bar")
                If ChartPlot.ChartTitle <> "" Then .Text = ChartPlot.ChartTitle
                .Style.Font = New Font("Arial", 12)
                .Visible = ChartPlot.ShowChartTitle AndAlso .Text <> ""
            End With


            ' Labels are cleared and rebuilt, so PointLabels must hold at least PointCount
            ' entries.
            .ChartArea.AxisX.ValueLabels.Clear()

            For i As Integer = 0 To ChartPlot.PointCount - 1
                ValueLabelRef = .ChartArea.AxisX.ValueLabels.AddNewLabel
                ValueLabelRef.NumericValue = i + 1
                ValueLabelRef.Text = ChartPlot.PointLabels(i).ToString
            Next i
        End With

        Return True
    End Function

    ''' <summary>Load the boxplot data</summary>
    Public Function LoadBoxPlot(ByRef Chart As C1.Win.C1Chart.C1Chart, ByRef ChartData As Double()(), ByVal Box As BoxPlot) As Boolean
        ' Replaces the series of groups 0 and 1 with one candle series and four marker series
        ' built from the six rows of ChartData: 0 min, 1 max, 2 median, 3 Q1, 4 Q3, 5 mean. All
        ' series sit at X = 1 to Box.PointCount. Call it after InitializeBoxPlot, which sets the
        ' group chart types this layout depends on.
        Dim dataseries As C1.Win.C1Chart.ChartDataSeries
        Dim PointCount As Integer = 0
        Dim PointCount2 As Integer = Box.PointCount
        Dim group_0 As ChartGroup = Chart.ChartGroups(0)
        group_0.ChartData.SeriesList.Clear()
        Dim group_1 As ChartGroup = Chart.ChartGroups(1)
        group_1.ChartData.SeriesList.Clear()

        ' X values are 1-based, matching the value labels added by InitializeBoxPlot.
        Dim XDat(PointCount2 - 1) As Integer

        For PointCount = 0 To PointCount2 - 1 Step 1
            XDat(PointCount) = PointCount + 1
        Next

        'box plot
        dataseries = group_0.ChartData.SeriesList.AddNewSeries

        ' The candle series takes the max in Y, the min in Y1, Q1 in Y2 and Q3 in Y3. ChartDraw's
        ' tooltips read those same fields.
        With dataseries
            .X.CopyDataIn(XDat)
            .Y.CopyDataIn(ChartData(1))
            .Y1.CopyDataIn(ChartData(0))
            .Y2.CopyDataIn(ChartData(3))
            .Y3.CopyDataIn(ChartData(4))
            ' Size 24 gives the boxes and markers a common width, so the min, max and median
            ' markers span each box.
            .SymbolStyle.Size = 24
            .LineStyle.Color = Color.Purple
            .LineStyle.Thickness = 1
            .Label = "Box"
        End With

        'Fences
        'minimum
        dataseries = group_1.ChartData.SeriesList.AddNewSeries
        With dataseries
            .X.CopyDataIn(XDat)
            .Y.CopyDataIn(ChartData(0))
            ' Pattern None draws only the markers, not a line joining the minima across boxes.
            .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            If Box.Inverted Then
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.HorizontalLine
            Else
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Cross
            End If
            .SymbolStyle.Size = 24
            .SymbolStyle.Color = Color.Purple

            .Label = "Lower Limit"
        End With

        'Maximum
        dataseries = group_1.ChartData.SeriesList.AddNewSeries
        With dataseries
            .X.CopyDataIn(XDat)
            .Y.CopyDataIn(ChartData(1))
            .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            If Box.Inverted Then
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.HorizontalLine
            Else
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Cross
            End If
            .SymbolStyle.Size = 24
            .SymbolStyle.Color = Color.Purple

            .Label = "Upper Limit"
        End With


        'Median
        dataseries = group_1.ChartData.SeriesList.AddNewSeries
        With dataseries
            .X.CopyDataIn(XDat)
            .Y.CopyDataIn(ChartData(2))
            .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            If Box.Inverted Then
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.HorizontalLine
            Else
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Cross
            End If
            .SymbolStyle.Size = 24
            .LineStyle.Thickness = 1
            .SymbolStyle.Color = Color.Purple
            .Label = "Median"
        End With

        'Mean
        dataseries = group_1.ChartData.SeriesList.AddNewSeries
        With dataseries
            .X.CopyDataIn(XDat)
            .Y.CopyDataIn(ChartData(5))
            .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            ' Small red boxes keep the mean distinguishable from the purple median marker.
            .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Box
            .SymbolStyle.Size = 4
            .SymbolStyle.Color = Color.Red
            .Label = "Mean"

            ' With ShowLines the means are joined by a solid line; otherwise they stay as isolated
            ' markers.
            If Box.ShowLines Then
                .LineStyle.Pattern = LinePatternEnum.Solid
            End If
        End With

        Return True
    End Function

    ''' <summary>Load the error bar data</summary>
    Public Function LoadErrorBar(ByRef Chart As C1.Win.C1Chart.C1Chart, _
                                 ByRef ChartData As Double()(), ByVal Interval As ErrorBar) As Boolean

        ' Clears both groups. It puts the mean (row 1) in group 1 as an XY series, and the
        ' interval in group 0 with Y and Y3 from the upper bound (row 2) and Y1 and Y2 from the
        ' lower bound (row 0), all at X = 1 to PointCount. It then fixes the Y axis range and
        ' copies it to AxisY2.
        Dim YLen As Integer, YLen2 As Integer
        Dim dataseries As C1.Win.C1Chart.ChartDataSeries

        YLen = 0
        YLen2 = Interval.PointCount

        Dim group_0 As ChartGroup = Chart.ChartGroups(0)
        group_0.ChartData.SeriesList.Clear()
        Dim group_1 As ChartGroup = Chart.ChartGroups(1)
        group_1.ChartData.SeriesList.Clear()

        Dim XDat(YLen2 - 1) As Integer

        For YLen = 0 To YLen2 - 1 Step 1
            XDat(YLen) = YLen + 1
        Next YLen

        'the error bars
        dataseries = group_1.ChartData.SeriesList.AddNewSeries

        With dataseries

            .X.CopyDataIn(XDat)
            .Y.CopyDataIn(ChartData(1))

            ' ShowLines defaults to False in ErrorBar, so the means are normally drawn as
            ' unconnected dots.
            If Not Interval.ShowLines Then
                .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            End If
            .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Dot
            .SymbolStyle.Size = 4
            .SymbolStyle.Color = Color.Black
            .Label = "Mean"


        End With

        dataseries = group_0.ChartData.SeriesList.AddNewSeries
        With dataseries
            .X.CopyDataIn(XDat)
            .Y.CopyDataIn(ChartData(2))
            .Y1.CopyDataIn(ChartData(0))
            .Y2.CopyDataIn(ChartData(0))
            .Y3.CopyDataIn(ChartData(2))
            .SymbolStyle.Size = 10
            .LineStyle.Color = Color.Purple
            .LineStyle.Thickness = 1
            .Label = "Bar"
        End With

        ' The refresh comes before AxisY.Min and AxisY.Max are read, so the values copied are
        ' those of the laid-out chart. Turning automatic scaling off then keeps that range fixed.
        Chart.Refresh()

        With Chart.ChartArea
            .AxisY.AutoMax = False
            .AxisY.AutoMin = False
            .AxisY2.Min = .AxisY.Min
            .AxisY2.Max = .AxisY.Max
        End With

        Return True

    End Function

    ''' <summary>Load the histogram data</summary>
    Public Function LoadHistogram(ByRef Chart As C1.Win.C1Chart.C1Chart, ByRef ChartData As Double()(), ByVal Histo As Histogram) As Boolean
        ' Adds one histogram series to group 0 from row 0 of ChartData and lets C1Chart build the
        ' intervals (IntervalMethodEnum.Number). The series is shown as Histo.DisplayType, and
        ' only Y data is supplied. Group 0 is not cleared here; InitializeHistogramm does that, so
        ' calling this twice adds a second series.
        Dim pNewSeries As C1.Win.C1Chart.ChartDataSeries

        pNewSeries = Chart.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries

        With pNewSeries
            .Histogram.IntervalCreationMethod = C1.Win.C1Chart.IntervalMethodEnum.Number
            .Histogram.DisplayType = Histo.DisplayType
            .FitType = FitTypeEnum.Spline
            .FillStyle.Alpha = 64
            .FillStyle.Color1 = Color.Blue
            .Y.CopyDataIn(ChartData(0))
        End With

        Return True

    End Function

    ''' <summary>Load a scatter plot</summary>
    ''' <param name="Chart">the Chart to be populated with data</param>
    ''' <param name="ChartData">the data (XData, YData)(n)(p)
    ''' where n is the data set and p the point number
    ''' </param>
    ''' <param name="IsBubble">if the chart should display zData</param>
    Public Function LoadScatterPlot(ByRef Chart As C1.Win.C1Chart.C1Chart, ByRef ChartData As Double()(), _
                                    ByVal Scatter As Plot, Optional ByVal wizard As Boolean = False, _
                                    Optional ByVal IsBubble As Boolean = False) As Boolean

        ' Has two paths. With wizard set, the chart's series list is kept and its first series is
        ' filled: X from row 0, Y from row 1, and Y1 from row 2 when IsBubble. Without wizard,
        ' group 0 is cleared and one new series gets Y from row 0 and X from row 1, the reverse of
        ' the wizard path. In both paths the points are drawn unconnected.
        Dim i As Integer, PCount As Integer = Scatter.PointCount
        Dim l_SeriesList As ChartDataSeriesCollection
        Dim dseries As C1.Win.C1Chart.ChartDataSeries

        'Scatter plot
        If wizard Then
            l_SeriesList = Chart.ChartGroups(0).ChartData.SeriesList
            With l_SeriesList
                ' AddNewSeries guarantees that Item(0) exists. If the chart already had series,
                ' the existing first one is reused and restyled.
                .AddNewSeries()
                With .Item(0)
                    .X.CopyDataIn(ChartData(0))
                    .Y.CopyDataIn(ChartData(1))

                    .SymbolStyle.Color = Color.Red
                    .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Diamond
                    .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None

                    If IsBubble Then
                        .Y1.CopyDataIn(ChartData(2))
                        .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Box
                    End If

                End With

                'removes all the other series
                For i = .Count - 1 To 1 Step -1
                    .RemoveAt(i)
                Next i
            End With

        Else

            Chart.ChartGroups(0).ChartData.SeriesList.Clear()
            dseries = Chart.ChartGroups(0).ChartData.SeriesList.AddNewSeries

            With dseries

                .Y.CopyDataIn(ChartData(0))
                .X.CopyDataIn(ChartData(1))
                If IsBubble Then
                    .Y1.CopyDataIn(ChartData(2))
                End If

                .SymbolStyle.Color = Color.Red
                .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Box
                .SymbolStyle.Size = 6
                .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            End With

        End If

        Return True

    End Function

    ''' <summary>Load a polar plot</summary>
    ''' <param name="Chart">the Chart to be populated with data</param>
    ''' <param name="XData">the X coordninate of the plot
    ''' The data is organized in a column mamnner
    ''' XData(n)(pi)
    ''' Where n is the data set and pi is the point number
    ''' </param>
    ''' <param name="YData">the Y coordninate of the plot
    ''' The data is organized in a column mamnner
    ''' YData(n)(pi)
    ''' Where n is the data set and pi is the point number
    ''' </param>
    Public Function LoadPolarPlot(ByRef Chart As C1.Win.C1Chart.C1Chart, ByRef XData As Double()(), _
                                  ByRef YData As Double()(), ByVal Polar As Plot) As Boolean

        ' Clears group 0 and adds one series per row of XData, pairing XData(n) with YData(n) and
        ' labelling it from Polar.SerieLabels(n). YData and SerieLabels must hold at least as many
        ' entries as XData.
        Dim PCount As Integer, Dataserie As C1.Win.C1Chart.ChartDataSeries

        Chart.ChartGroups(0).ChartData.SeriesList.Clear()

        For PCount = 0 To XData.Length - 1 Step 1

            Dataserie = New C1.Win.C1Chart.ChartDataSeries
            ' The series that counts is the one AddNewSeries returns; it is already part of group
            ' 0's list.
            Dataserie = Chart.ChartGroups(0).ChartData.SeriesList.AddNewSeries
            Dataserie.X.CopyDataIn(XData(PCount))
            Dataserie.Y.CopyDataIn(YData(PCount))

            Dataserie.SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Box
            Dataserie.Label = Polar.SerieLabels(PCount).ToString
        Next

        Return True
    End Function

    ''' <summary>Load a radar plot</summary>
    ''' <param name="Chart">the Chart to be populated with data</param>
    ''' <param name="ChartData">the data to be charted. The data is organized in columns ChartData(n)(p)
    ''' where it is the pth entry of the nth data set
    ''' </param>
    ''' <returns>the success of the function</returns>
    ''' <remarks>the timing is the entry point</remarks>

    Public Function LoadRadarChart(ByRef Chart As C1.Win.C1Chart.C1Chart, ByRef ChartData As Double()(), _
                                    ByVal ChartPlot As Plot) As Boolean

        ' Clears group 0 and adds SerieCount series, each at X = 1 to PointCount. Each takes its Y
        ' values from ChartData of the same index and its label from SerieLabels. ChartData and
        ' SerieLabels must hold at least SerieCount entries.
        Dim PCount As Integer, SDCount As Integer

        Chart.ChartGroups(0).ChartData.SeriesList.Clear()

        Dim YLen As Integer = ChartPlot.PointCount
        Dim YLen2 As Integer = ChartPlot.SerieCount
        Dim serielist As C1.Win.C1Chart.ChartDataSeriesCollection

        Dim XDat(YLen - 1) As Integer

        For PCount = 0 To YLen - 1 Step 1 'create the x data
            XDat(PCount) = PCount + 1
        Next PCount

        serielist = Chart.ChartGroups(0).ChartData.SeriesList
        With serielist
            For SDCount = 0 To YLen2 - 1 Step 1
                .AddNewSeries()
                .Item(SDCount).Label = ChartPlot.SerieLabels(SDCount).ToString
                .Item(SDCount).X.CopyDataIn(XDat)
                .Item(SDCount).Y.CopyDataIn(ChartData(SDCount))
            Next
        End With
        Return True
    End Function

    ''' <summary>Load a vertical bar plot</summary>
    ''' <param name="Chart">the Chart to be populated with data</param>
    ''' <param name="ChartData">the data to be charted the data is organized in columns
    ''' ChartData(0)(n), where (pointcount) = n is the nth entry of the data set
    ''' </param>
    ''' <returns>the success of the function</returns>
    Public Function LoadBarChart(ByRef Chart As C1.Win.C1Chart.C1Chart, ByRef ChartData As Double()(), _
                                ByVal ChartPlot As Plot) As Boolean

        ' Fills group 0 with SerieCount series at X = 1 to PointCount, each with Y values from
        ' ChartData and a label from SerieLabels. The list is not cleared first. New series are
        ' added and the first SerieCount items are overwritten, then any surplus is removed, so
        ' the list ends with exactly SerieCount series.
        Dim PCount As Integer, SDCount As Integer

        Dim YLen As Integer = ChartPlot.PointCount
        Dim YLen2 As Integer = ChartPlot.SerieCount
        Dim serielist As C1.Win.C1Chart.ChartDataSeriesCollection

        Dim XDat(YLen - 1) As Integer

        For PCount = 0 To YLen - 1 Step 1
            XDat(PCount) = PCount + 1
        Next

        With Chart
            ' Sets a fixed 3D view. With a single series, shading is turned off and its line is
            ' drawn dark gray.
            With .ChartArea.PlotArea.View3D
                .Elevation = 5
                .Rotation = 10
                .Depth = 15
                If YLen2 = 1 Then .Shading = ShadingEnum.None
            End With

            serielist = .ChartGroups(0).ChartData.SeriesList

            With serielist
                For SDCount = 0 To YLen2 - 1 Step 1
                    .AddNewSeries()

                    .Item(SDCount).Label = ChartPlot.SerieLabels(SDCount).ToString
                    .Item(SDCount).X.CopyDataIn(XDat)
                    .Item(SDCount).Y.CopyDataIn(ChartData(SDCount))
                Next

                ' Series are removed from the end backwards. Example: 2 old series plus 3 added
                ' makes 5; items 0 to 2 hold the new data, and items 4 and 3 are removed.
                For SDCount = .Count - 1 To YLen2 Step -1
                    .RemoveAt(SDCount)
                Next

                If YLen2 = 1 Then
                    .Item(0).LineStyle.Color = Color.DarkGray
                End If
            End With

        End With
        Return True
    End Function
#End Region

#Region "Enumeration"

#Region "Enumeration"
    Public Enum DataLabels
        None
        YValue
        XYValue
        RowNumber
        RowHeader
        Outlier
        Quartile
    End Enum

    ''' <summary>
    ''' Chooses how the error bar half-width is computed in ChartDraw and how InitializeErrorBar
    ''' titles the chart. ci uses a t-based confidence interval, stderr uses Multiple standard
    ''' errors, and stdev uses Multiple standard deviations.
    ''' </summary>
    Public Enum AutoError
        ci
        stderr
        stdev
    End Enum

    Public Enum Display
        Count
        Percentage
    End Enum

    Public Enum Orientation
        Horizontal
        Vertical
    End Enum

    Public Enum RegPlot
        response
        fit
        residu
        studentized
        jackknife
        sqrtresidual
    End Enum

#End Region
#End Region

#Region "Chart Structure"

    Class cccc
    End Class

    ''' <summary>
    ''' Settings object passed to the Initialize and Load functions: titles, point and series
    ''' counts, label lists and display flags. Its properties store values with no checks, so
    ''' keeping PointLabels and SerieLabels at least as long as PointCount and SerieCount is up to
    ''' the caller.
    ''' </summary>
    Class Plot

        Private m_SerieCount As Integer
        Private m_PointCount As Integer
        Private m_XAxisTitle As String
        Private m_YAxisTitle As String
        ''' <summary>
        ''' Both label lists start with one element built from vbNullChar, not empty. ChartDraw and
        ''' the bar, radar and polar loaders read them by index, so callers assign their own lists.
        ''' </summary>
        Private m_PointLabels As New ArrayList(vbNullChar.ToCharArray)
        Private m_SerieLabels As New ArrayList(vbNullChar.ToCharArray)
        Private m_ChartTitle As String
        ''' <summary>
        ''' Defaults to True, so InitializeBoxPlot rebuilds the X value labels unless a caller turns
        ''' this off.
        ''' </summary>
        Private m_ShowValueLabels As Boolean = True
        Private m_LegendText As String 'added for bar chart
        Private m_Inverted As Boolean
        ''' <summary>
        ''' Defaults to True, but ChartDraw sets it to False for every box plot and error bar chart.
        ''' </summary>
        Private m_ShowChartTitle As Boolean = True

        Public Property ShowChartTitle() As Boolean
            Get
                Return m_ShowChartTitle
            End Get
            Set(ByVal value As Boolean)
                m_ShowChartTitle = value
            End Set
        End Property

        Public Property Inverted() As Boolean
            Get
                Return m_Inverted
            End Get
            Set(ByVal value As Boolean)
                m_Inverted = value
            End Set
        End Property

        Public Property LegendText() As String
            Get
                Return m_LegendText
            End Get
            Set(ByVal Value As String)
                m_LegendText = Value
            End Set
        End Property

        Public Property ShowValueLabels() As Boolean
            Get
                Return m_ShowValueLabels
            End Get
            Set(ByVal value As Boolean)
                m_ShowValueLabels = value
            End Set
        End Property

        Public Property ChartTitle() As String
            Get
                Return m_ChartTitle
            End Get
            Set(ByVal Value As String)
                m_ChartTitle = Value
            End Set
        End Property

        Public Property PointLabels() As ArrayList
            Get
                Return m_PointLabels
            End Get
            Set(ByVal Value As ArrayList)
                m_PointLabels = Value
            End Set
        End Property

        Public Property SerieLabels() As ArrayList
            Get
                Return m_SerieLabels
            End Get
            Set(ByVal Value As ArrayList)
                m_SerieLabels = Value
            End Set
        End Property

        Public Property YAxisTitle() As String
            Get
                Return m_YAxisTitle
            End Get
            Set(ByVal Value As String)
                m_YAxisTitle = Value
            End Set
        End Property

        Public Property XAxisTitle() As String
            Get
                Return m_XAxisTitle
            End Get
            Set(ByVal Value As String)
                m_XAxisTitle = Value
            End Set
        End Property

        Public Property PointCount() As Integer
            Get
                Return m_PointCount
            End Get
            Set(ByVal value As Integer)
                m_PointCount = value
            End Set
        End Property

        Public Property SerieCount() As Integer
            Get
                Return m_SerieCount
            End Get
            Set(ByVal Value As Integer)
                m_SerieCount = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Adds the histogram options. NormalDisplay controls the normal-curve overlay in
    ''' InitializeHistogramm. DisplayType, Histogram by default, is passed to the series by
    ''' LoadHistogram.
    ''' </summary>
    Class Histogram
        Inherits Plot

        Private m_NormalDisplay As Boolean
        Private m_DisplayType As C1.Win.C1Chart.DisplayTypeEnum = DisplayTypeEnum.Histogram
        Private m_FitType As C1.Win.C1Chart.FitTypeEnum

        Public Property FitType() As C1.Win.C1Chart.FitTypeEnum
            Get
                Return m_FitType
            End Get
            Set(ByVal Value As C1.Win.C1Chart.FitTypeEnum)
                m_FitType = Value
            End Set
        End Property

        Public Property DisplayType() As C1.Win.C1Chart.DisplayTypeEnum
            Get
                Return m_DisplayType
            End Get
            Set(ByVal Value As C1.Win.C1Chart.DisplayTypeEnum)
                m_DisplayType = Value
            End Set
        End Property

        Public Property NormalDisplay() As Boolean
            Get
                Return m_NormalDisplay
            End Get
            Set(ByVal Value As Boolean)
                m_NormalDisplay = Value
            End Set
        End Property
    End Class

    Class ScatterPlot
        Inherits Plot
    End Class

    ''' <summary>
    ''' Adds the box-plot-only settings. ShowLines joins the mean markers with a line in
    ''' LoadBoxPlot, and AnnotationRotation turns the X axis labels.
    ''' </summary>
    Class BoxPlot
        Inherits Plot
        Private m_ShowLines As Boolean = False
        Private m_AnnotationRotation As Integer = 0

        Public Property AnnotationRotation() As Integer
            Get
                Return m_AnnotationRotation
            End Get
            Set(ByVal Value As Integer)
                m_AnnotationRotation = Value
            End Set
        End Property
        Public Property ShowLines() As Boolean
            Get
                Return m_ShowLines
            End Get
            Set(ByVal Value As Boolean)
                m_ShowLines = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds the interval settings. Type selects the half-width formula in ChartDraw and the titles
    ''' in InitializeErrorBar. Level is the two-sided tail area, so 0.05 means a 95 percent
    ''' interval. Multiple is the factor applied in the stderr and stdev cases.
    ''' </summary>
    Class ErrorBar
        Inherits Plot

        Private m_Type As AutoError
        Private m_Multiple As Double
        ''' <summary>
        ''' The default 0.05 makes an interval built without setting Level a 95 percent one, shown
        ''' by FormatPercent(1 - Level) as 95 percent.
        ''' </summary>
        Private m_Level As Double = 5.0 / 100
        Private m_ShowLines As Boolean = False


        Public Property ShowLines() As Boolean
            Get
                Return m_ShowLines
            End Get
            Set(ByVal Value As Boolean)
                m_ShowLines = Value
            End Set
        End Property
        Public Property Type() As AutoError
            Get
                Return m_Type
            End Get
            Set(ByVal Value As AutoError)
                m_Type = Value
            End Set
        End Property

        Public Property Level() As Double
            Get
                Return m_Level
            End Get
            Set(ByVal Value As Double)
                m_Level = Value
            End Set
        End Property

        Public Property Multiple() As Double
            Get
                Return m_Multiple
            End Get
            Set(ByVal Value As Double)
                m_Multiple = Value
            End Set
        End Property
        ''' <summary>
        ''' Sets all three interval settings at once. ChartDraw uses the one-argument form and
        ''' assigns Level and Multiple afterwards.
        ''' </summary>
        Sub New(ByVal vType As AutoError, ByVal dLevel As Double, ByVal dMultiple As Double)
            m_Type = vType
            m_Level = dLevel
            m_Multiple = dMultiple
        End Sub

        ''' <summary>
        ''' Leaves Level at 0.05 and Multiple at 0 until they are assigned; ChartDraw sets both
        ''' right after constructing.
        ''' </summary>
        Sub New(ByVal vType As AutoError)
            m_Type = vType
        End Sub
    End Class

#End Region
End Module
