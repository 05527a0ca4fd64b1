' Rebuilds the wizard's chart preview so it matches the chart type currently selected in
' m_ChartType. ChangeChartType first reloads the layout saved in m_DefaultChartString and switches
' off 3D on both chart groups. It then maps the selected key onto Group0's chart type, stacking,
' 100% scaling, 3D, orientation and per-series symbol, line, fit and offset settings. Last, it
' enables or shows the dialog controls that only apply to bubble or high-low results. It needs
' m_DefaultChartString to hold a serialized layout and m_ChartType to hold a key before it is
' called.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars
Imports C1.Win.C1Chart

Partial Public Class frmChartWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates the chart as necessary to represent the selected chart type
    ''' </summary>
    Private Function ChangeChartType() As Boolean

        Dim l_ChartDataSeries As ChartDataSeries
        Dim l_ChartGroup As ChartGroup

        ' Reloading returns the chart to the stored state, so each case only sets what differs
        ' from it. Without this step, settings such as the series Offset of 20 from an exploded
        ' pie would remain when the user next picks a plain pie.
        chtChart.LoadChartFromString(m_DefaultChartString)

        ' Group1 is only touched here and never configured below, so this clears any 3D flag it
        ' carries in the default layout.
        chtChart.ChartGroups.Group1.Use3D = False
        ' Every type-specific change below goes to Group0 through l_ChartGroup.
        l_ChartGroup = chtChart.ChartGroups.Group0
        ' 3D starts off, so only the cases that set Use3D, directly or from "3D" in the key, turn
        ' it on.
        l_ChartGroup.Use3D = False

        ' A key that matches no case leaves the reloaded default chart type in place, with 3D off.
        Select Case m_ChartType.Key

            ' Line charts are XY plots with symbols hidden on every series, so only the connecting
            ' lines are drawn. Stacked is cleared explicitly.
            Case "Line", "XY-PlotLines"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
                l_ChartGroup.Stacked = False
                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.SymbolStyle.Shape = SymbolShapeEnum.None
                Next

            Case "Step"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Step
                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.SymbolStyle.Shape = SymbolShapeEnum.None
                Next

            ' Unlike "Step", this case does not clear the symbols, so any symbols in the default
            ' layout stay visible in 3D.
            Case "Step3D"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Step
                l_ChartGroup.Use3D = True

            ' Symbols are left as they are in the default layout.
            Case "StepSymbols"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Step

            Case "Line3D"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
                l_ChartGroup.Use3D = True
                l_ChartGroup.Stacked = False
                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.SymbolStyle.Shape = SymbolShapeEnum.None
                Next

            Case "LineStacked"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
                ' Stacked draws each series on top of the previous ones instead of from the axis.
                l_ChartGroup.Stacked = True
                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.SymbolStyle.Shape = SymbolShapeEnum.None
                Next

            Case "LineStacked3D"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
                l_ChartGroup.Use3D = True
                l_ChartGroup.Stacked = True
                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.SymbolStyle.Shape = SymbolShapeEnum.None
                Next

            ' The "Symbols" variants skip the symbol loop, so the default layout's symbols stay
            ' together with the lines.
            Case "LineSymbols", "XY-PlotLinesSymbols"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
                l_ChartGroup.Stacked = False

            Case "LineSymbolsStacked"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
                l_ChartGroup.Stacked = True

            ' Symbols only: setting LinePattern to None on each series hides the connecting lines.
            Case "XYPlotSymbols"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot

                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.LineStyle.Pattern = LinePatternEnum.None
                Next

            Case "XYPlotLines"

            ' A Spline fit curves the line through the points, and hiding the symbols leaves only
            ' the smooth curve.
            Case "XYPlotSmoothLines"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
                l_ChartGroup.Stacked = False

                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.SymbolStyle.Shape = SymbolShapeEnum.None
                    l_ChartDataSeries.FitType = C1.Win.C1Chart.FitTypeEnum.Spline
                Next

            Case "XYPlotSmoothLinesSymbols"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
                l_ChartGroup.Stacked = False
                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.FitType = C1.Win.C1Chart.FitTypeEnum.Spline
                Next

            ' Bubble chart with the lines between bubbles hidden. "XYPlotBubbleLines" below keeps
            ' the default lines.
            Case "XYPlotBubble"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bubble
                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.LineStyle.Pattern = LinePatternEnum.None
                Next

            Case "XYPlotBubbleLines"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bubble

            ' The flags come from substrings of the key. "BarColumnStacked3D100" gives Inverted
            ' False (it contains "Column"), with Use3D, Stacked and Is100Percent all True. A plain
            ' "Bar" gives Inverted True, which swaps the axes to draw horizontal bars, and leaves
            ' the other three False.
            Case "BarColumn", "BarColumn3D", "BarColumnStacked", "BarColumnStacked100", _
                  "BarColumnStacked3D", "BarColumnStacked3D100", _
                  "Bar", "Bar3D", "BarStacked", "BarStacked100", "BarStacked3D", _
                  "BarStacked3D100"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bar
                chtChart.ChartArea.Inverted = Not CStr(m_ChartType.Key).Contains("Column")
                l_ChartGroup.Use3D = CStr(m_ChartType.Key).Contains("3D")
                l_ChartGroup.Stacked = CStr(m_ChartType.Key).Contains("Stacked")
                l_ChartGroup.Is100Percent = CStr(m_ChartType.Key).Contains("100")

            ' This uses the same substring rules without inversion. For example, "AreaStacked100"
            ' gives Stacked and Is100Percent True and Use3D False.
            Case "Area", "Area3D", "AreaStacked", "AreaStacked100", "AreaStacked3D", _
                "AreaStacked3D100"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Area
                l_ChartGroup.Use3D = CStr(m_ChartType.Key).Contains("3D")
                l_ChartGroup.Stacked = CStr(m_ChartType.Key).Contains("Stacked")
                l_ChartGroup.Is100Percent = CStr(m_ChartType.Key).Contains("100")

            ' "Hole" keys set an inner radius of 40, which draws a ring instead of a full pie.
            ' "PieHole3D" also turns on 3D.
            Case "Pie", "Pie3D", "PieHole3D", "PieHole"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie
                l_ChartGroup.Use3D = CStr(m_ChartType.Key).Contains("3D")

                If CStr(m_ChartType.Key).Contains("Hole") Then
                    l_ChartGroup.Pie.InnerRadius = 40
                End If

            ' An Offset of 20 on each series moves every slice out from the centre. The Hole and
            ' 3D flags are derived as for the plain pie keys.
            Case "PieExploded", "PieExploded3D", "PieHoleExploded3D", _
                 "PieHoleExploded"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie

                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.Offset = 20
                Next

                If CStr(m_ChartType.Key).Contains("Hole") Then
                    l_ChartGroup.Pie.InnerRadius = 40
                End If

                l_ChartGroup.Use3D = CStr(m_ChartType.Key).Contains("3D")

            ' The three stock keys map to the library's HiLo, HiLoOpenClose and Candle types. The
            ' first two also reveal grpErrorOptions below.
            Case "StockHilo"
                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.HiLo

            Case "StockErrorBars"
                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.HiLoOpenClose

            Case "StockBoxAndWhisker"
                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Candle

            ' Polar with lines hidden, which leaves only symbols. "PolarLines" below does the
            ' reverse.
            Case "PolarSymbol"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Polar

                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.LineStyle.Pattern = LinePatternEnum.None
                Next

            Case "PolarLines"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Polar

                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.SymbolStyle.Shape = SymbolShapeEnum.None
                Next

            Case "PolarLinesSymbol"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Polar

            ' Radar with symbols hidden. "RadarLinesSymbols" keeps the default symbols, and
            ' "RadarFilled" fills the enclosed area.
            Case "RadarLines"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Radar

                For Each l_ChartDataSeries In chtChart.ChartGroups.Group0.ChartData.SeriesList
                    l_ChartDataSeries.SymbolStyle.Shape = SymbolShapeEnum.None
                Next

            Case "RadarLinesSymbols"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Radar

            Case "RadarFilled"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Radar
                l_ChartGroup.Radar.Filled = True

            ' Use3D is forced True for every pyramid key, so "3D" in a name such as
            ' "BarPyramidStacked3D100" has no separate effect. "Stacked", "100" and "Column" are
            ' still read from the key.
            Case "BarPyramid", "BarPyramidColumn", "BarPyramidStacked", _
                 "BarPyramidColumnStacked", "BarPyramidStacked3D100", _
                 "BarPyramidColumnStacked3D100"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bar
                l_ChartGroup.Bar.Appearance = BarAppearanceEnum.Pyramid
                l_ChartGroup.Stacked = CStr(m_ChartType.Key).Contains("Stacked")
                l_ChartGroup.Is100Percent = CStr(m_ChartType.Key).Contains("100")
                chtChart.ChartArea.Inverted = Not CStr(m_ChartType.Key).Contains("Column")
                l_ChartGroup.Use3D = True

            ' This follows the same rules as the pyramid case, with a cone bar appearance.
            Case "BarCone", "BarConeStacked", "BarConeStacked3D100", _
                 "BarConeColumn", "BarConeColumnStacked", _
                 "BarConeColumnStacked3D100"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bar
                l_ChartGroup.Bar.Appearance = BarAppearanceEnum.Cone
                l_ChartGroup.Stacked = CStr(m_ChartType.Key).Contains("Stacked")
                l_ChartGroup.Is100Percent = CStr(m_ChartType.Key).Contains("100")
                chtChart.ChartArea.Inverted = Not CStr(m_ChartType.Key).Contains("Column")
                l_ChartGroup.Use3D = True

            ' This follows the same rules as the pyramid case, with a cylinder bar appearance.
            Case "BarCylinder", "BarCylinderStacked", "BarCylinderStacked3D100", _
                 "BarCylinderColumn", "BarCylinderColumnStacked", _
                 "BarCylinderColumnStacked3D100"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bar
                l_ChartGroup.Bar.Appearance = BarAppearanceEnum.Cylinder
                l_ChartGroup.Stacked = CStr(m_ChartType.Key).Contains("Stacked")
                l_ChartGroup.Is100Percent = CStr(m_ChartType.Key).Contains("100")
                chtChart.ChartArea.Inverted = Not CStr(m_ChartType.Key).Contains("Column")
                l_ChartGroup.Use3D = True

            Case "Histogram"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Histogram

            Case "HistogramFit"

                l_ChartGroup.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Histogram
                ' This shows the normal-distribution curve on top of the histogram bars.
                l_ChartGroup.Histogram.NormalDisplay.Visible = True

        End Select

        ' These read the type back from Group0 after the switch. When no case matched, they
        ' therefore reflect the default layout's type. cboY1Axis is enabled only for bubble
        ' charts.
        cboY1Axis.Enabled = chtChart.ChartGroups.Group0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bubble
        ' The error options apply only to HiLo ("StockHilo") and HiLoOpenClose ("StockErrorBars").
        ' The Candle type used by "StockBoxAndWhisker" hides them.
        grpErrorOptions.Visible = (chtChart.ChartGroups.Group0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.HiLoOpenClose OrElse chtChart.ChartGroups.Group0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.HiLo)

        ' True is the only value returned, so callers cannot detect an unmatched key from the
        ' result.
        Return True

    End Function

End Class
