' Rebuilds the wizard's preview chart from the current control selections. It first checks that
' the fields the chosen chart kind needs are set. It then reads the selected data-frame columns
' into jagged Double arrays shaped as series by points, and passes them to the matching ChartTools
' Initialize and Load pair, always in that order. The kind comes from m_ChartGroupKey: histogram,
' scatter, polar or radar, stock as box plot or error bar, and a bar or pie default, with the
' Chart2D type already on chtChart's group 0 steering the sub-cases. It returns False when it
' stops early or logs an exception, and True once a chart has been loaded with its tooltips and
' labels.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Diagnostics
Imports System.Drawing
Imports System.Math
Imports System.Resources
Imports System.Text
Imports System.Windows.Forms

Imports CenterSpace.NMath
Imports CenterSpace.NMath.Stats

Imports C1.C1Pdf
Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinSpellChecker
Imports Infragistics.Win.UltraWinTree

Partial Public Class frmChartWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates chart.
    ''' </summary>
    ''' <returns>true if updated; otherwise false.</returns>
    Private Function UpdateChart() As Boolean
        ' The m_Loading and m_Exit flags stop any rebuild while the form is being filled or
        ' closed, and nothing on the chart changes then.
        If m_Loading = True Then Return False
        If m_Exit = True Then Return False

        ' Mean option 0 is the t-based confidence interval, which uses the CI percentage; options
        ' 1 and 2 scale the standard error or standard deviation by the multiplier, so only the
        ' matching text box is enabled. This runs before validation, so the boxes follow the combo
        ' even when no chart is drawn.
        txtMultiplier.Enabled = Not (CInt(cboMeanOption.SelectedItem.DataValue) = 0)
        txtCI.Enabled = (CInt(cboMeanOption.SelectedItem.DataValue) = 0)

        ' A bar chart cannot be drawn without a category axis; the other kinds are checked in the
        ' Select that follows.
        If cboXAxis.SelectedIndex = -1 Then
            If m_ChartGroupKey = "Bar" Then
                Return False
            End If
        End If

        ' Each chart kind has its own required selections. Any missing one returns False without
        ' touching the chart, except the default case, which also warns the user.
        Select Case m_ChartGroupKey
            Case "Scatter"
                If cboXAxisXY.SelectedIndex = -1 OrElse cboYAxisXY.SelectedIndex = -1 Then
                    Return False
                End If
                ' Bubble charts also need a third column for the bubble size, read from cboY1Axis.
                If chtChart.ChartGroups.Group0.ChartType = Chart2DTypeEnum.Bubble AndAlso cboY1Axis.SelectedIndex = -1 Then
                    Return False
                End If
            Case "Polar"
                ' Radar charts take their series from the selected items of lvwRadius; other polar
                ' charts need both an X and a Y column.
                If m_ChartType.Key.Contains("Radar") Then
                    If lvwRadius.SelectedItems.Count = 0 Then
                        Return False
                    End If
                Else
                    If cboPolarXAxis.SelectedIndex = -1 OrElse cboPolarYAxis.SelectedIndex = -1 Then
                        Return False
                    End If
                End If
            Case "Histogram", "HistogramFit"
                If cboXAxisXY.SelectedIndex = -1 Then
                    Return False
                End If
            Case "Stock"
                ' The stock page has two modes, chosen by which explorer-bar group is selected: a
                ' value column split by a factor, or several columns side by side.
                If exbHilo.Groups("egpHILOFactor").Selected = True Then
                    If cboXAxisHILO.SelectedIndex = -1 OrElse cboYAxisHILO.SelectedIndex = -1 Then
                        Return False
                    End If
                End If
                If exbHilo.Groups("egpHILOColumn").Selected = True Then
                    If lvwColumns.SelectedItems.Count = 0 Then
                        Return False
                    End If
                End If
            Case Else
                If cboXAxis.SelectedIndex = -1 Then
                    Return False
                Else
                    ' A function over values needs a value column, so the user is sent to the data
                    ' group and warned, and the function choice is cleared so later calls skip
                    ' this branch until a function is chosen again.
                    If cboYAxis.SelectedItem Is Nothing AndAlso cboFunction.SelectedIndex <> -1 Then
                        exbChart.Groups("egpData").Selected = True
                        cboYAxis.Focus()
                        '//You need to choose one or more value elements in order to select a function.
                        MsgBox(mainres.GetString("yaxis.need"), MsgBoxStyle.Exclamation)
                        cboFunction.SelectedIndex = -1
                        Return False
                    End If
                End If
        End Select

        ' Scratch buffers shared by the branches below: m_point_labels holds category names,
        ' r_tmp_data series names, and m_tmp_data per-category counts in category order.
        ' m_dbl_data is indexed [series][point]; the polar case uses m_dbl_data1 and m_dbl_data2
        ' for X and Y.
        Dim m_point_labels As New ArrayList, r_tmp_data As New ArrayList, m_tmp_data As New ArrayList
        Dim m_dbl_data()() As Double = Nothing
        Dim m_dbl_data1()() As Double = Nothing
        Dim m_dbl_data2()() As Double = Nothing

        Dim m_tmp_int_data()() As Integer = Nothing
        Dim m_datalabel_format As ChartTools.DataLabels = ChartTools.DataLabels.None
        Dim histo As ChartTools.Histogram

        ' Any exception while building is logged and becomes a False result, so a partly
        ' configured chart may remain on screen.
        Try

            chtChart.ToolTip.Enabled = chkToolTip.Checked

            Select Case m_ChartGroupKey
                Case "Histogram", "HistogramFit"
                    ' The histogram takes one column; with missing-value exclusion on, Clean
                    ' replaces it before its Count sizes the single series.
                    Dim x_value As IDFColumn = cboXAxisXY.SelectedItem.DataValue
                    If chkExcludeMissingValue.Checked = True Then
                        x_value = x_value.Clean
                    End If
                    ReDim m_dbl_data(0)
                    ReDim m_dbl_data(0)(x_value.Count - 1)

                    ' The same settings object goes to both the initializer and the loader, so its
                    ' titles and NormalDisplay are set first.
                    histo = New ChartTools.Histogram
                    With histo
                        .XAxisTitle = x_value.Label
                        .YAxisTitle = mainres.GetString("chart.title.histo.y")
                        .ChartTitle = mainres.GetString("chart.title.histo") & x_value.Label
                        .NormalDisplay = chkNormalDisplay.Checked
                        .ShowChartTitle = True
                    End With

                    Array.Copy(x_value.ToDoubleArray, m_dbl_data(0), x_value.Count)
                    ChartTools.InitializeHistogramm(chtChart, histo)
                    ChartTools.LoadHistogram(chtChart, m_dbl_data, histo)

                Case "Scatter"
                    Dim x_value As IDFColumn = cboXAxisXY.SelectedItem.DataValue
                    Dim y_value As IDFColumn = cboYAxisXY.SelectedItem.DataValue

                    ' Three series for X, Y and bubble size, first sized to Rows + 2 slots so
                    ' every row fits, then trimmed to the number of kept rows.
                    ReDim m_dbl_data(2)
                    ReDim m_dbl_data(0)(m_DataFrame.Rows + 1)
                    ReDim m_dbl_data(1)(m_DataFrame.Rows + 1)
                    ReDim m_dbl_data(2)(m_DataFrame.Rows + 1)

                    Dim m_row_names As New List(Of String)
                    Dim index As Integer
                    ' Rows are kept only where both X and Y are numeric; index counts kept rows
                    ' and packs them to the front. With rows 0 to 3 and row 1 non-numeric, rows 0,
                    ' 2 and 3 land in slots 0, 1 and 2 and index ends at 3. m_row_names stays
                    ' parallel to the packed slots.
                    For i As Integer = 0 To x_value.ToArray.Length - 1
                        If IsNumeric(x_value(i)) AndAlso IsNumeric(y_value(i)) Then
                            m_dbl_data(0)(index) = x_value(i)
                            m_dbl_data(1)(index) = y_value(i)
                            ' Without a bubble column the third series stays all zeros.
                            If Not cboY1Axis.SelectedItem Is Nothing Then
                                m_dbl_data(2)(index) = CType(cboY1Axis.SelectedItem.DataValue, IDFColumn)(i)
                            End If
                            m_row_names.Add(m_names(i))
                            index += 1
                        End If
                    Next

                    ' Trimming to index - 1 leaves exactly index points; when no row qualifies the
                    ' upper bound is -1 and each series becomes empty.
                    ReDim Preserve m_dbl_data(0)(index - 1)
                    ReDim Preserve m_dbl_data(1)(index - 1)
                    ReDim Preserve m_dbl_data(2)(index - 1)

                    ' PointCount is the packed count, not the frame's row count.
                    Dim scatter_data As New ChartTools.Plot
                    With scatter_data
                        .ShowChartTitle = False
                        .XAxisTitle = x_value.Label
                        .YAxisTitle = y_value.Label
                        .PointCount = index
                    End With

                    ' The bubble flag comes from the chart type already set on group 0.
                    ChartTools.InitializeScatterPlot(chtChart, scatter_data, chtChart.ChartGroups.Group0.ChartType = Chart2DTypeEnum.Bubble)
                    ChartTools.LoadScatterPlot(chtChart, m_dbl_data, scatter_data, True, chtChart.ChartGroups.Group0.ChartType = Chart2DTypeEnum.Bubble)

                    ' Tooltip and label formats use the chart's per-point placeholders such as
                    ' {#XVAL}, {#YVAL} and {#IPOINT}.
                    For Each cds As ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                        With cds
                            .DataLabel.Visible = Not rdbDataLabelNone.Checked
                            .DataLabel.Compass = LabelCompassEnum.SouthWest
                            .TooltipText = mainres.GetString("chart.datalabels.row") & "{#IPOINT}" & ControlChars.NewLine & x_value.Label & " = {#XVAL}" & "; " & y_value.Label & " = {#YVAL}"

                            ' Free labels from a previous build are cleared before row-header
                            ' labels may be added; the clear sits inside the series loop, so each
                            ' series pass starts from an empty collection.
                            chtChart.ChartLabels.LabelsCollection.RemoveAll()

                            If rdbDataLabelYValue.Checked = True Then
                                .DataLabel.Text = "{#YVAL}"
                            ElseIf rdbDataLabelXYValue.Checked = True Then
                                .DataLabel.Text = "({#XVAL},{#YVAL})"
                            ElseIf rdbDataLabelRowIndex.Checked = True Then
                                .DataLabel.Text = "{#IPOINT}"
                            ElseIf rdbDataLabelRowHeader.Checked = True Then
                                ' Row headers have no placeholder, so the built-in data label is
                                ' hidden and one free label per kept point is attached to group 0,
                                ' series 0, taking its text from m_row_names at the same packed
                                ' index.
                                .DataLabel.Visible = False

                                For i = 0 To index - 1
                                    With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                        .AttachMethod = AttachMethodEnum.DataIndex
                                        .AttachMethodData.GroupIndex = 0
                                        .AttachMethodData.SeriesIndex = 0
                                        .AttachMethodData.PointIndex = i
                                        .Text = m_row_names.Item(i)
                                        .Visible = True
                                    End With
                                Next

                            End If
                        End With
                    Next

                Case "Polar"
                    Dim x_value As IDFColumn, y_value As IDFColumn
                    Dim subs() As CenterSpace.NMath.Stats.Subset
                    Dim series_label_format As String = ""

                    If m_ChartType.Key.Contains("Radar") = True Then

                        Dim radar_data As New ChartTools.Plot

                        radar_data.SerieLabels = New ArrayList
                        ' One series per selected radius column, labelled by the column; the point
                        ' count is taken from the first selected column's length.
                        ReDim m_dbl_data(lvwRadius.SelectedItems.Count - 1)
                        For i = 0 To lvwRadius.SelectedItems.Count - 1
                            x_value = CType(lvwRadius.SelectedItems(i).Tag, DFColumn)
                            m_dbl_data(i) = x_value.ToDoubleArray
                            radar_data.SerieLabels.Add(x_value.Label)
                        Next
                        radar_data.SerieCount = lvwRadius.SelectedItems.Count
                        radar_data.PointCount = m_dbl_data(0).Length

                        ' chkAngleDegree is passed to the initializer for both radar and polar
                        ' plots.
                        ChartTools.InitializeRadarPlot(chtChart, radar_data, chkAngleDegree.Checked)
                        ChartTools.LoadRadarChart(chtChart, m_dbl_data, radar_data)

                        For Each cds As ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                            With cds
                                .DataLabel.Visible = Not rdbDataLabelNone.Checked
                                .DataLabel.Compass = LabelCompassEnum.SouthWest
                                ' Radar tooltips show the series name, the row as X and the radius
                                ' as Y, and every data label shows the Y value.
                                .TooltipText = mainres.GetString("chart.datalabels.serie") & "{#TEXT}" & ControlChars.NewLine & mainres.GetString("chart.datalabels.row") & " = {#XVAL}; " & mainres.GetString("chart.datalabels.radius") & "{#YVAL}"
                                .DataLabel.Text = "{#YVAL}"
                            End With
                        Next
                    Else

                        x_value = cboPolarXAxis.SelectedItem.DataValue
                        y_value = cboPolarYAxis.SelectedItem.DataValue

                        Dim polar_data As New ChartTools.Plot
                        ' Without a grouping column, the whole X and Y columns form one series
                        ' labelled "X - Y".
                        If cboPolarGroup.SelectedIndex = -1 Then
                            ReDim m_dbl_data1(0), m_dbl_data2(0)

                            m_dbl_data1(0) = x_value.ToDoubleArray
                            m_dbl_data2(0) = y_value.ToDoubleArray
                            polar_data.SerieLabels = New ArrayList(New String() {x_value.Label & " - " & y_value.Label})
                        Else
                            ' With a grouping column, each factor level becomes a series:
                            ' GetGroupings yields one row subset per level, and SubColumn keeps
                            ' only those rows of X and Y. Series labels come from Levels, so the
                            ' code relies on GetGroupings following the Levels order.
                            series_label_format = mainres.GetString("chart.datalabels.serie") & "{#TEXT}; "
                            Dim g_value As IDFColumn = cboPolarGroup.SelectedItem.DataValue
                            polar_data.SerieLabels = New ArrayList(g_value.GetFactor().Levels)

                            subs = Subset.GetGroupings(g_value.GetFactor())

                            ReDim m_dbl_data1(subs.Length - 1), m_dbl_data2(subs.Length - 1)
                            For i = 0 To subs.Length - 1
                                m_dbl_data1(i) = CType(cboPolarXAxis.SelectedItem.DataValue, IDFColumn).SubColumn(subs(i)).ToDoubleArray
                                m_dbl_data2(i) = CType(cboPolarYAxis.SelectedItem.DataValue, IDFColumn).SubColumn(subs(i)).ToDoubleArray
                            Next
                        End If

                        ChartTools.InitializePolarPlot(chtChart, polar_data, chkAngleDegree.Checked)
                        ChartTools.LoadPolarPlot(chtChart, m_dbl_data1, m_dbl_data2, polar_data)

                        For Each cds As ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                            With cds
                                .DataLabel.Visible = Not rdbDataLabelNone.Checked
                                .DataLabel.Compass = LabelCompassEnum.SouthWest
                                .DataLabel.Text = "{#YVAL}"
                                ' series_label_format is empty unless a grouping column is chosen,
                                ' so ungrouped tooltips start directly with the row.
                                .TooltipText = series_label_format & mainres.GetString("chart.datalabels.row") & "{#IPOINT}" & ControlChars.NewLine & x_value.Label & " = {#XVAL}" & "; " & y_value.Label & " = {#YVAL}"
                            End With
                        Next

                    End If

                Case "Stock"
                    ' A candle type selects the box-plot branch, which needs quartiles, median,
                    ' extremes and mean; any other stock type takes the error-bar branch, which
                    ' uses only count, mean and variance.
                    Dim is_open_available As Boolean = chtChart.ChartGroups.Group0.ChartType = Chart2DTypeEnum.Candle
                    Dim m_y_lst As New List(Of IDFColumn)
                    Dim x_title As String = ""
                    Dim y_title As String = ""
                    Dim var_count As Integer
                    Dim x_value As IDFColumn, y_value As IDFColumn
                    If exbHilo.Groups("egpHILOFactor").Selected = True Then
                        y_value = cboYAxisHILO.SelectedItem.DataValue
                        x_value = cboXAxisHILO.SelectedItem.DataValue
                        ' Factor mode: one category per level of the X factor, each holding the Y
                        ' values of the rows in that level.
                        m_point_labels = New ArrayList(x_value.GetFactor.Levels)
                        Dim subs As New List(Of Subset)(Subset.GetGroupings(x_value.GetFactor))

                        ' Removing the missing-value level at the same index from both the subsets
                        ' and the labels keeps them aligned; levels {A, missing, B} leave subsets
                        ' and labels for A and B only.
                        If chkExcludeMissingValue.Checked = True AndAlso m_point_labels.Contains(StatsSettings.StringMissingValue) Then
                            subs.RemoveAt(m_point_labels.IndexOf(StatsSettings.StringMissingValue))
                            m_point_labels.Remove(StatsSettings.StringMissingValue)
                        End If
                        ' var_count is the number of categories left, and subs(i) pairs with
                        ' m_point_labels(i).
                        var_count = m_point_labels.Count
                        For i = 0 To var_count - 1
                            m_y_lst.Add(y_value.SubColumn(subs(i)))
                        Next
                        x_title = x_value.Label
                        y_title = y_value.Label

                    Else
                        ' Column mode: each selected column is one category named by its label,
                        ' optionally cleaned of missing values, and the X title stays empty.
                        Dim col As UltraListViewItem
                        For Each col In lvwColumns.SelectedItems
                            y_value = CType(col.Tag, DFColumn)
                            If chkExcludeMissingValue.Checked = True Then
                                y_value = y_value.Clean
                            End If
                            m_y_lst.Add(y_value)
                            m_point_labels.Add(y_value.Label)
                        Next
                        var_count = m_y_lst.Count
                        y_title = mainres.GetString("chart.data")
                    End If


                    ' These arrays are declared with upper bound var_count, so they hold var_count
                    ' + 1 items; only the first var_count are filled and read.
                    Dim max_data(var_count) As Double, min_data(var_count) As Double
                    Dim Q1_data(var_count) As Double, Q3_data(var_count) As Double, m_Median_data(var_count) As Double
                    Dim m_m_data(var_count) As Double, m_v_data(var_count) As Double, m_var_data(var_count) As Double

                    ' For each category the count is appended to m_tmp_data at the same index, and
                    ' mean and variance are kept for the error bars even when the box-plot values
                    ' are also computed.
                    For i = 0 To var_count - 1
                        Try
                            m_tmp_data.Add(StatsFunctions.Count(m_y_lst(i)))
                            m_v_data(i) = New VST.CommonStat(VST.CommonStat.StatFunction.Mean).Compute(m_y_lst(i))
                            m_var_data(i) = New VST.CommonStat(VST.CommonStat.StatFunction.Variance).Compute(m_y_lst(i))
                            If is_open_available = True Then
                                Q1_data(i) = New VST.CommonStat(VST.CommonStat.StatFunction.Q1).Compute(m_y_lst(i))
                                Q3_data(i) = New VST.CommonStat(VST.CommonStat.StatFunction.Q3).Compute(m_y_lst(i))
                                m_Median_data(i) = New VST.CommonStat(VST.CommonStat.StatFunction.Median).Compute(m_y_lst(i))
                                m_m_data(i) = New VST.CommonStat(VST.CommonStat.StatFunction.Mean).Compute(m_y_lst(i))
                                max_data(i) = New VST.CommonStat(VST.CommonStat.StatFunction.Max).Compute(m_y_lst(i))
                                min_data(i) = New VST.CommonStat(VST.CommonStat.StatFunction.Min).Compute(m_y_lst(i))
                            End If

                        Catch ex As InvalidCastException
                            ' A category whose values cannot be cast gets zero statistics instead
                            ' of stopping the chart; other exception types still reach the outer
                            ' handler.
                            m_v_data(i) = 0
                            m_var_data(i) = 0
                            If is_open_available = True Then
                                Q1_data(i) = 0
                                Q3_data(i) = 0
                                m_Median_data(i) = 0
                                m_m_data(i) = 0
                                max_data(i) = 0
                                min_data(i) = 0
                            End If
                        End Try
                    Next

                    If is_open_available = True Then
                        ' Box-plot data are six series over var_count points in a fixed order: 0
                        ' min, 1 max, 2 median, 3 Q1, 4 Q3, 5 mean. The label code below reads
                        ' them by these indices.
                        ReDim m_dbl_data(6 - 1)

                        For i = 0 To 6 - 1
                            ReDim m_dbl_data(i)(var_count - 1)
                        Next

                        For ii = 0 To var_count - 1
                            m_dbl_data(0)(ii) = min_data(ii)
                            m_dbl_data(1)(ii) = max_data(ii)
                            m_dbl_data(2)(ii) = m_Median_data(ii)
                            m_dbl_data(3)(ii) = Q1_data(ii)
                            m_dbl_data(4)(ii) = Q3_data(ii)
                            m_dbl_data(5)(ii) = m_m_data(ii)

                        Next

                        Dim boxplot_data As New ChartTools.BoxPlot
                        With boxplot_data
                            .PointLabels = m_point_labels
                            .XAxisTitle = x_title
                            .YAxisTitle = y_title
                            .ChartTitle = mainres.GetString("chart.title.boxplot") & y_title & mainres.GetString("chart.by") & x_title
                            .PointCount = var_count
                            .SerieCount = 6
                            .Inverted = chkOrientation.Checked
                            .ShowChartTitle = False
                        End With

                        ChartTools.InitializeBoxPlot(chtChart, boxplot_data)
                        ChartTools.LoadBoxPlot(chtChart, m_dbl_data, boxplot_data)

                        For Each cds As ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                            With cds
                                ' Box tooltips read the extra Y values of each point ({#Y1VAL},
                                ' {#Y2VAL}, {#Y3VAL}) along with {#YVAL}.
                                .TooltipText = "Q1 = {#Y2VAL}" & ControlChars.NewLine & "Q3 = {#Y3VAL}" & ControlChars.NewLine & mainres.GetString("chart.datalabels.whisker") & "{#Y1VAL}; {#YVAL}"
                            End With
                        Next

                        ' Labels are rebuilt from scratch on each update. Each uses DataIndexY,
                        ' pinned to point i at the Y of the value it shows and shifted by an
                        ' offset of 12.
                        chtChart.ChartLabels.LabelsCollection.RemoveAll()
                        For i = 0 To var_count - 1
                            ' Whisker labels mark the min and max on group 0, series 0, and
                            ' quartile labels mark Q1 and Q3 the same way.
                            If chkDataLabelWhisker.Checked = True Then

                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 0
                                    .AttachMethodData.SeriesIndex = 0
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(0)(i)
                                    .Text = m_dbl_data(0)(i).ToString
                                    .Offset = 12
                                    .Visible = True
                                End With

                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 0
                                    .AttachMethodData.SeriesIndex = 0
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(1)(i)
                                    .Text = m_dbl_data(1)(i).ToString
                                    .Offset = 12
                                    .Visible = True
                                End With

                            End If

                            If chkDataLabelQuartile.Checked = True Then

                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 0
                                    .AttachMethodData.SeriesIndex = 0
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(3)(i)
                                    .Text = m_dbl_data(3)(i).ToString
                                    .Offset = 12
                                    .Visible = True
                                End With

                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 0
                                    .AttachMethodData.SeriesIndex = 0
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(4)(i)
                                    .Text = m_dbl_data(4)(i).ToString
                                    .Offset = 12
                                    .Visible = True
                                End With

                            End If

                            ' Median and mean labels attach to group 1 at series 2 and 3 rather
                            ' than group 0; the mean text goes through FormatNumber while the
                            ' other box labels use plain ToString.
                            If chkDataLabelMedian.Checked = True Then

                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 1
                                    .AttachMethodData.SeriesIndex = 2
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(2)(i)
                                    .Text = m_dbl_data(2)(i).ToString
                                    .Offset = 12
                                    .Visible = True
                                End With

                            End If

                            If chkDataLabelMean.Checked = True Then

                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 1
                                    .AttachMethodData.SeriesIndex = 3
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(5)(i)
                                    .Text = FormatNumber(m_dbl_data(5)(i))
                                    .Offset = 12
                                    .Visible = True
                                End With

                            End If
                        Next

                    Else
                        '/Error bar chart

                        Dim error_data As New ChartTools.ErrorBar(cboMeanOption.SelectedItem.DataValue)
                        ' Level is the two-sided tail area: a CI of 95 gives (100 - 95) / 100 =
                        ' 0.05.
                        With error_data
                            .Multiple = txtMultiplier.Value
                            .Level = (100 - CInt(txtCI.Value)) / 100

                            .PointLabels = m_point_labels
                            .XAxisTitle = x_title
                            .YAxisTitle = y_title
                            .PointCount = var_count
                            .SerieCount = 3
                            .Inverted = chkOrientation.Checked
                            .ShowChartTitle = False

                        End With

                        ' The X axis spans 0.5 to var_count + 0.5, leaving half a unit on both
                        ' sides of the categories; 3 categories give 0.5 to 3.5.
                        chtChart.ChartArea.AxisX.Max = var_count + 0.5
                        chtChart.ChartArea.AxisX.Min = 0.5

                        ChartTools.InitializeErrorBar(chtChart, error_data, chtChart.ChartGroups.Group0.ChartType)

                        ' Three series per category: 0 lower bound, 1 mean, 2 upper bound. Bounds
                        ' that are not set stay 0.
                        ReDim m_dbl_data(2)
                        For ff = 0 To 2
                            ReDim m_dbl_data(ff)(var_count - 1)
                        Next

                        ' Default tooltip heading for the t interval: Level 0.05 gives "95%"
                        ' followed by the CI text. Options 1 and 2 replace it.
                        Dim error_bar_label As String = FormatPercent(1 - error_data.Level, 0) & mainres.GetString("chart.ci")
                        Dim tvalue As Double
                        For i = 0 To var_count - 1

                            m_dbl_data(1)(i) = m_v_data(i)

                            Select Case CInt(cboMeanOption.SelectedItem.DataValue)
                                Case 0
                                    ' Case 0: t interval with n - 1 degrees of freedom, half-width
                                    ' = t(1 - Level / 2) times s over root n. With n = 10,
                                    ' variance 4 and Level 0.05, t at 0.975 with 9 degrees is
                                    ' about 2.262, so the half-width is 2.262 * 2 / 3.162, about
                                    ' 1.43. Categories with one value or none keep both bounds at
                                    ' 0.
                                    If CType(m_tmp_data(i), Integer) > 1 Then
                                        Dim T_value As New TDistribution(CType(m_tmp_data(i), Integer) - 1)
                                        tvalue = T_value.InverseCDF(1 - (error_data.Level / 2)) * Sqrt(m_var_data(i)) / Sqrt(CType(m_tmp_data(i), Integer))
                                        m_dbl_data(0)(i) = m_v_data(i) - tvalue
                                        m_dbl_data(2)(i) = m_v_data(i) + tvalue
                                    End If
                                ' Case 2: mean plus or minus Multiple standard deviations;
                                ' variance 9 and Multiple 2 give bounds at mean minus 6 and mean
                                ' plus 6. The bounds are written whatever the count.
                                Case 2
                                    If CType(m_tmp_data(i), Integer) > 1 Then
                                        tvalue = Sqrt(m_var_data(i)) * error_data.Multiple
                                        m_dbl_data(0)(i) = m_v_data(i) - tvalue
                                        m_dbl_data(2)(i) = m_v_data(i) + tvalue
                                    End If
                                    tvalue = Sqrt(m_var_data(i)) * error_data.Multiple
                                    m_dbl_data(0)(i) = m_v_data(i) - tvalue
                                    m_dbl_data(2)(i) = m_v_data(i) + tvalue
                                    error_bar_label = mainres.GetString("chart.mean.p.m") & error_data.Multiple & mainres.GetString("chart.stddev")

                                ' Case 1: mean plus or minus Multiple standard errors,
                                ' sqrt(variance / n); variance 4, n = 16 and Multiple 2 give plus
                                ' or minus 1. When n is 1 or less, the bounds stay 0.
                                Case 1
                                    If CType(m_tmp_data(i), Integer) > 1 Then
                                        tvalue = Sqrt(m_var_data(i) / CType(m_tmp_data(i), Integer)) * error_data.Multiple
                                        m_dbl_data(0)(i) = m_v_data(i) - tvalue
                                        m_dbl_data(2)(i) = m_v_data(i) + tvalue
                                    End If
                                    error_bar_label = mainres.GetString("chart.mean.p.m") & error_data.Multiple & mainres.GetString("chart.stderr")
                            End Select
                        Next
                        ChartTools.LoadErrorBar(chtChart, m_dbl_data, error_data)

                        For Each cds As ChartDataSeries In chtChart.ChartGroups(0).ChartData.SeriesList
                            With cds
                                ' The interval tooltip prints two point values with two decimals.
                                .TooltipText = error_bar_label & ControlChars.NewLine & mainres.GetString("chart.datalabels.interval") & "{#YVAL:0.00}; {#Y1VAL:0.00}"
                            End With
                        Next

                        ' Bound labels go on group 0, series 0 at the lower and upper values; the
                        ' mean label goes on group 1, series 0.
                        chtChart.ChartLabels.LabelsCollection.RemoveAll()
                        For i = 0 To var_count - 1
                            If chkDataLabelBound.Checked = True Then

                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 0
                                    .AttachMethodData.SeriesIndex = 0
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(0)(i)
                                    .Text = FormatNumber(m_dbl_data(0)(i))
                                    .Offset = 12
                                    .Visible = True
                                End With

                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 0
                                    .AttachMethodData.SeriesIndex = 0
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(2)(i)
                                    .Text = FormatNumber(m_dbl_data(2)(i))
                                    .Offset = 12
                                    .Visible = True
                                End With

                            End If

                            If chkDataLabelMean.Checked = True Then
                                With chtChart.ChartLabels.LabelsCollection.AddNewLabel()
                                    .AttachMethod = AttachMethodEnum.DataIndexY
                                    .AttachMethodData.GroupIndex = 1
                                    .AttachMethodData.SeriesIndex = 0
                                    .AttachMethodData.PointIndex = i
                                    .AttachMethodData.Y = m_dbl_data(1)(i)
                                    .Text = FormatNumber(m_dbl_data(1)(i))
                                    .Offset = 12
                                    .Visible = True
                                End With
                            End If
                        Next

                    End If

                Case Else
                    ' Default bar or pie path: the categories are the levels of the X factor, and
                    ' the value column is optional because counts and percentages need none.
                    Dim y_value As IDFColumn = Nothing
                    If cboYAxis.SelectedIndex <> -1 Then
                        y_value = CType(cboYAxis.SelectedItem.DataValue, IDFColumn)
                    End If
                    Dim x_value As IDFColumn = cboXAxis.SelectedItem.DataValue

                    m_point_labels = New ArrayList(x_value.GetFactor().Levels)
                    Dim x_factor_format As String = ""

                    ' Without a grouping column there is one series with one point per X level.
                    If cboGroup.SelectedIndex = -1 Then
                        Dim subs As New List(Of Subset)(Subset.GetGroupings(x_value.GetFactor))

                        If chkExcludeMissingValue.Checked = True AndAlso m_point_labels.Contains(StatsSettings.StringMissingValue) Then
                            subs.RemoveAt(m_point_labels.IndexOf(StatsSettings.StringMissingValue))
                            m_point_labels.Remove(StatsSettings.StringMissingValue)
                        End If

                        ' p_count and s_count are the point and series counts handed to the plot
                        ' settings; the pie case swaps them.
                        Dim p_count As Integer = m_point_labels.Count
                        Dim s_count As Integer = 1


                        ' The single series is sized from the label count after any missing level
                        ' has been removed.
                        ReDim m_dbl_data(0)
                        ReDim m_dbl_data(0)(m_point_labels.Count - 1)

                        ' In percent mode each level's count is divided by the value NaNCount
                        ' returns for the whole X column, then multiplied by 100: 25 of 200 gives
                        ' 12.5.
                        Dim n_count As Integer = StatsFunctions.NaNCount(x_value)
                        For i = 0 To subs.Count - 1
                            m_tmp_data.Add(StatsFunctions.Count(x_value.SubColumn(subs(i))))
                            ' Each point gets the chosen statistic over the Y rows in that level,
                            ' the percentage, or the raw count. x_factor_format becomes the start
                            ' of the Y-axis title.
                            If rdbYAxisFunction.Checked = True AndAlso Not cboFunction.SelectedItem Is Nothing AndAlso Not y_value Is Nothing Then
                                Dim ff As VST.CommonStat = cboFunction.SelectedItem.DataValue
                                m_dbl_data(0)(i) = ff.Compute(y_value.SubColumn(subs(i)))
                                x_factor_format = ff.Text & mainres.GetString("title.of")
                            ElseIf rdbYAxisPercent.Checked = True Then
                                m_dbl_data(0)(i) = (CType(m_tmp_data(i), Double) / n_count) * 100
                                x_factor_format = mainres.GetString("title.percent")
                            Else
                                m_dbl_data(0)(i) = CType(m_tmp_data(i), Double)
                                x_factor_format = mainres.GetString("title.count")
                            End If
                        Next

                        Dim bar_data As New ChartTools.Plot
                        ' Pie charts turn the layout around: each level becomes its own one-point
                        ' series, so 3 levels give three series. The level names move to the
                        ' series labels, and the point labels become a single null character.
                        If chtChart.ChartGroups.Group0.ChartType = Chart2DTypeEnum.Pie Then

                            Dim tmp_dbl()() As Double = Nothing

                            s_count = p_count
                            p_count = 1
                            ReDim tmp_dbl(s_count - 1)
                            For i = 0 To s_count - 1
                                ReDim tmp_dbl(i)(0)
                                tmp_dbl(i)(0) = m_dbl_data(0)(i)
                            Next
                            m_dbl_data = tmp_dbl

                            r_tmp_data = m_point_labels
                            bar_data.SerieLabels = r_tmp_data

                            m_point_labels = New ArrayList(vbNullChar.ToCharArray)
                            ' Types whose key contains "Hole" take their inner radius from
                            ' txtInnerRadius.
                            If m_ChartType.Key.Contains("Hole") Then
                                chtChart.ChartGroups.Group0.Pie.InnerRadius = CInt(txtInnerRadius.Value)
                            End If
                        End If

                        With bar_data
                            .PointLabels = m_point_labels

                            ' Non-pie charts have one series named after the X column.
                            If Not chtChart.ChartGroups.Group0.ChartType = Chart2DTypeEnum.Pie Then
                                .SerieLabels = New ArrayList(New String() {x_value.Label})
                            End If
                            .XAxisTitle = x_value.Label
                            .YAxisTitle = x_factor_format
                            ' The Y column's label is appended to the axis title whenever one is
                            ' chosen, even in count or percent mode.
                            If Not cboYAxis.SelectedItem Is Nothing Then
                                .YAxisTitle += CType(cboYAxis.SelectedItem.DataValue, IDFColumn).Label
                            End If
                            .PointCount = p_count
                            .SerieCount = s_count
                            .Inverted = chtChart.ChartArea.Inverted
                            .ShowChartTitle = False
                        End With

                        ChartTools.InitializeBarChart(chtChart, bar_data, chtChart.ChartGroups.Group0.ChartType)
                        ChartTools.LoadBarChart(chtChart, m_dbl_data, bar_data)
                    Else
                        ' Grouped path: one series per level of the grouping factor and one point
                        ' per X level, so m_dbl_data is [group][x].
                        Dim group_value As IDFColumn = cboGroup.SelectedItem.DataValue
                        r_tmp_data = New ArrayList(group_value.GetFactor().Levels)
                        Dim x_miss As Integer = -1, g_miss As Integer = -1

                        ' Only the labels lose the missing level here. x_miss and g_miss keep its
                        ' index so the loops can skip the matching subsets, which still include
                        ' it. The group label is checked only when the X labels contain that
                        ' level, and g_miss stays -1 when the group has none.
                        If chkExcludeMissingValue.Checked = True AndAlso m_point_labels.Contains(StatsSettings.StringMissingValue) Then
                            x_miss = m_point_labels.IndexOf(StatsSettings.StringMissingValue)
                            g_miss = r_tmp_data.IndexOf(StatsSettings.StringMissingValue)
                            m_point_labels.Remove(StatsSettings.StringMissingValue)
                            r_tmp_data.Remove(StatsSettings.StringMissingValue)
                        End If

                        ' Two-way groupings: subs(x, g) holds the rows in X level x and group
                        ' level g, indexed over the full level lists.
                        Dim subs(,) As Subset = Subset.GetGroupings(x_value.GetFactor(), group_value.GetFactor())
                        ReDim m_dbl_data(r_tmp_data.Count - 1)

                        For i = 0 To r_tmp_data.Count - 1
                            ReDim m_dbl_data(i)(m_point_labels.Count - 1)
                        Next

                        Dim subs1() As Subset = Subset.GetGroupings(x_value.GetFactor())
                        Dim data_count As Integer

                        For i = 0 To m_point_labels.Count - 1
                            ' Maps a label index back to a subset index by stepping over the
                            ' removed level: with the missing level at 1, label indexes 0 and 1
                            ' map to subsets 0 and 2.
                            Dim xi As Integer = If(x_miss <> -1 AndAlso i >= x_miss, i + 1, i)
                            ' Rows in X level xi form the base for percentages in this branch.
                            data_count = StatsFunctions.Count(x_value.SubColumn(subs1(xi)))

                            For ff = 0 To r_tmp_data.Count - 1
                                Dim gi As Integer = If(g_miss <> -1 AndAlso ff >= g_miss, ff + 1, ff)

                                If rdbYAxisFunction.Checked = True AndAlso Not cboFunction.SelectedItem Is Nothing AndAlso Not cboYAxis.SelectedItem Is Nothing Then
                                    ' Empty cells stay at 0 instead of computing a statistic over
                                    ' no rows. The Y column is looked up in m_DataFrame by its
                                    ' label.
                                    If subs(xi, gi).Length <> 0 Then
                                        Dim ff1 As VST.CommonStat = cboFunction.SelectedItem.DataValue
                                        m_dbl_data(ff)(i) = ff1.Compute(m_DataFrame.Item(m_DataFrame.IndexOfColumn(y_value.Label), subs(xi, gi)))
                                        x_factor_format = ff1.Text & mainres.GetString("title.of")
                                    End If

                                ElseIf rdbYAxisPercent.Checked = True Then
                                    ' Percent within each X level: the cell count over the level
                                    ' count, times 100, so 6 of 24 gives 25. The cell count comes
                                    ' from StatsFunctions.Count on column 0 of the frame
                                    ' restricted to the cell's rows.
                                    m_dbl_data(ff)(i) = (CType(StatsFunctions.Count(m_DataFrame.Item(0, subs(xi, gi))), Double) / CType(data_count, Double)) * 100
                                    x_factor_format = mainres.GetString("title.percent")
                                Else
                                    m_dbl_data(ff)(i) = StatsFunctions.Count(m_DataFrame.Item(0, subs(xi, gi)))
                                    x_factor_format = mainres.GetString("title.count")
                                End If

                            Next
                        Next

                        Dim bar_data1 As New ChartTools.Plot
                        With bar_data1
                            .PointLabels = m_point_labels
                            .SerieLabels = r_tmp_data
                            .XAxisTitle = x_value.Label
                            .YAxisTitle = x_factor_format
                            If Not cboYAxis.SelectedItem Is Nothing Then
                                .YAxisTitle += CType(cboYAxis.SelectedItem.DataValue, IDFColumn).Label
                            End If
                            .PointCount = m_point_labels.Count
                            .SerieCount = r_tmp_data.Count
                            .Inverted = chtChart.ChartArea.Inverted
                            .ShowChartTitle = False
                            ' The legend takes the grouping column's name.
                            .LegendText = group_value.Label
                        End With

                        ChartTools.InitializeBarChart(chtChart, bar_data1, chtChart.ChartGroups.Group0.ChartType)
                        ChartTools.LoadBarChart(chtChart, m_dbl_data, bar_data1)
                    End If

                    ' Data labels show two decimals, except in count mode, where the raw value is
                    ' shown.
                    For Each cds As ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                        With cds
                            .DataLabel.Visible = Not rdbDataLabelNone.Checked
                            .DataLabel.Compass = LabelCompassEnum.SouthWest
                            .DataLabel.Text = "{#YVAL:0.00}"

                            If rdbYAxisCount.Checked = True Then
                                .DataLabel.Text = "{#YVAL}"
                            End If
                            .TooltipText = mainres.GetString("chart.datalabels.serie") & "{#TEXT}; Point = {#XVAL}" & ControlChars.NewLine & mainres.GetString("chart.datalabels.value") & "{#YVAL}"
                        End With
                    Next

            End Select

            ' Reached only after the chosen chart kind has been fully loaded.
            Return True


        Catch ex As Exception

            ' When the exception wraps another, the wrapped one is logged instead of the outer,
            ' and the update reports False.
            If Not ex.InnerException Is Nothing Then
                WriteLogMessages(ex.InnerException, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Else
                WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End If
            Return False
        End Try

    End Function

End Class
