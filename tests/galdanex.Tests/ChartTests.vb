Imports System.IO
Imports System.Reflection
Imports Infragistics.Win.UltraWinToolbars

''' <summary>Charts: the ribbon's chart gallery and the chart wizard on the active book, the chart window, a chart saved as an image; a results grid.</summary>
Public Class ChartTests
    Implements IDisposable
    ''' <summary>Closes, as after a StatsTests test, the books and charts that the test opened.</summary>
    Private ReadOnly windows As New StatsTests

    Public Sub Dispose() Implements IDisposable.Dispose
        windows.Dispose()
    End Sub

    ''' <summary>
    ''' A new book (group x1, value x2), then the gallery item of this key clicked as the ribbon's gallery does, the
    ''' wizard given x1 on X and the mean of x2, and finished. Returns the new chart window.
    ''' </summary>
    Private Shared Function GalleryChart(key As String, Optional label As String = "x1") As frmChart
        StatsTests.NewBook({1, 1, 2, 2, 2}, {4, 6, 3, 5, 10})
        App.Run(Sub() App.Main.ActiveData.Book.ActiveSheet.Columns(0).Label = label)
        Dim charts = App.Run(Function() App.Main.MdiChildren.OfType(Of frmChart).ToList)
        Assert.Equal("frmChartWizard", App.Dialog(Of frmChartWizard)(
            Sub()
                Dim gallery = CType(App.Main.tlbManager.Tools("tsbChartGallery"), PopupGalleryTool)
                Dim group = gallery.Groups.Cast(Of GalleryToolItemGroup).First(Function(gr) gr.Items.Exists(key))
                GetType(frmMain).GetMethod("tlbManager_GalleryToolItemClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App.Main, {App.Main.tlbManager, New GalleryToolItemEventArgs(gallery, group, group.Items(key))})
            End Sub,
            Sub(w)
                ' The wizard draws once it has been activated, as when the user comes to it.
                Application.DoEvents()
                w.cboXAxis.SelectedIndex = 0
                w.cboYAxis.SelectedIndex = 1
                w.wizChart.FinishButton.PerformClick()
            End Sub))
        Return App.Run(Function() App.Main.MdiChildren.OfType(Of frmChart).Single(Function(c) Not charts.Contains(c)))
    End Function

    <Fact>
    Public Sub GalleryColumnChartShowsTheMeansOfTheBook()
        Dim chart = GalleryChart("BarColumn")
        Dim series = App.Run(Function() chart.Chart.ChartGroups.Group0.ChartData.SeriesList.Cast(Of C1.Win.C1Chart.ChartDataSeries).Select(Function(s) String.Join(" ", s.Y.Cast(Of Object))).ToList)
        ' R: tapply(c(4, 6, 3, 5, 10), c(1, 1, 2, 2, 2), mean)
        Assert.Equal({"5 6"}, series)
    End Sub

    <Fact>
    Public Sub NewItemChartOpensAnEmptyChartWindow()
        App.Dialog(Of frmNewItem)(Sub() App.Click("tsbFileNewItem"),
                                  Sub(d)
                                      d.lvwItem.Items("DataChart").Activate()
                                      d.OK_Button.PerformClick()
                                  End Sub)
        Assert.True(App.Run(Function() TypeOf App.Main.ActiveMdiChild Is frmChart AndAlso App.Main.ActiveMdiChild.Visible))
    End Sub

    <Fact>
    Public Sub NewChartScatterBubbleFinishedWithoutVariablesOpensAnEmptyBubbleChart()
        StatsTests.NewBook()
        App.Dialog(Of frmChartWizard)(
            Sub()
                ' Posted: it runs in the New Chart dialog's loop, where the user picks the bubble chart.
                App.Main.BeginInvoke(New MethodInvoker(Sub()
                                                           Dim d = Application.OpenForms.OfType(Of frmNewChart).First
                                                           d.cmdScatterBubble.Select()
                                                           d.OK_Button.PerformClick()
                                                       End Sub))
                App.Click("tsbChartNew")
            End Sub,
            Sub(w) w.wizChart.FinishButton.PerformClick())
        Assert.Equal(C1.Win.C1Chart.Chart2DTypeEnum.Bubble, App.Run(Function() CType(App.Main.ActiveMdiChild, frmChart).Chart.ChartGroups.Group0.ChartType))
    End Sub

    <Fact>
    Public Sub ChartSavedAsPngIsAnImageOfTheChart()
        Dim chart = GalleryChart("BarColumn")
        Dim file = Path.Combine(Path.GetTempPath(), "galdanex-chart-" & Guid.NewGuid().ToString("N") & ".png")
        Assert.Empty(OutputTests.Answer(Sub() App.Click("tsbFileSaveAsPNG"), file))
        Using img As New Drawing.Bitmap(file)
            Assert.Equal(Drawing.Imaging.ImageFormat.Png.Guid, img.RawFormat.Guid)
            Assert.Equal(App.Run(Function() chart.Chart.ClientSize), img.Size)
            ' Not blank: the bars, axes and labels bring more than the background's colours.
            Dim colours As New HashSet(Of Integer)
            For x = 0 To img.Width - 1 Step 3
                For y = 0 To img.Height - 1 Step 3
                    colours.Add(img.GetPixel(x, y).ToArgb)
                Next
            Next
            Assert.True(colours.Count > 2)
        End Using
    End Sub

    <Fact>
    Public Sub StatisticsResultsGridIsShownWithTheTest()
        StatsTests.NewBook({1, 1, 2, 2, 1, 2, 1, 1, 2, 2, 1, 2}, {1, 2, 2, 2, 1, 1, 1, 2, 2, 2, 1, 2})
        StatsTests.Report(Of frmCountPearson)("tsbStatPearson", {0, 1}, Sub(d) d.cboGrid.SelectedIndex = 0, list:="")
        Dim shown = App.Run(Function() App.Main.MdiChildren.OfType(Of frmGrid).Where(Function(g) g.Visible).Select(Function(g) String.Join(" ", Enumerable.Range(0, g.Grid.Rows.Count).Select(Function(r) g.Grid.GetDataDisplay(r, 2)))).ToList)
        ' R: chisq.test(table(a, b), correct = FALSE)
        Assert.Contains(shown, Function(g) g.Contains("3.0857 1 0.0790"))
    End Sub
    <Fact>
    Public Sub ColumnChartNamesItsSeriesWithTheWholeLabel()
        Dim chart = GalleryChart("BarColumn", "dose group")
        Assert.Equal("dose group", App.Run(Function() chart.Chart.ChartGroups.Group0.ChartData.SeriesList(0).Label))
    End Sub
    <Fact>
    Public Sub SmoothLinesWithSymbolsChartDrawsASpline()
        Dim chart = GalleryChart("XYPlotSmoothLinesSymbols")
        Assert.Equal(C1.Win.C1Chart.FitTypeEnum.Spline, App.Run(Function() chart.Chart.ChartGroups.Group0.ChartData.SeriesList(0).FitType))
    End Sub
End Class
