''' <summary>ANOVA and regression dialogs, run from the ribbon on a new book; the tables are checked against Debian's R.</summary>
Public Class ModelTests
    Implements IDisposable
    ''' <summary>The windows that the test opens are closed as the basic statistics tests close theirs.</summary>
    Private ReadOnly windows As New StatsTests

    Public Sub Dispose() Implements IDisposable.Dispose
        windows.Dispose()
    End Sub

    ' Three groups of five: y = c(x1, x2, x3), g = factor(rep(1:3, each = 5)), the same five subjects in each column.
    Private Shared ReadOnly G1 As Double() = {5.1, 4.9, 6.2, 5.8, 6.0}
    Private Shared ReadOnly G2 As Double() = {4.2, 5.0, 4.8, 5.6, 4.4}
    Private Shared ReadOnly G3 As Double() = {6.5, 6.9, 7.3, 6.2, 6.8}

    ''' <summary>Selects the explorer bar group "Factor" (the Report helper opens "Column").</summary>
    Private Shared Sub FactorGroup(bar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar)
        bar.SelectedGroup = bar.Groups.Cast(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup).First(Function(g) g.Key = "Factor")
    End Sub

    <Fact>
    Public Sub OneWayAnovaByFactorWithEstimation()
        StatsTests.NewBook(G1.Concat(G2).Concat(G3).ToArray, {1, 1, 1, 1, 1, 2, 2, 2, 2, 2, 3, 3, 3, 3, 3})
        Dim text = StatsTests.Report(Of frmOneWayAnova)("tsbStatOneWayAnova", {}, Sub(dlg)
                                                                                     FactorGroup(dlg.exbData)
                                                                                     dlg.cboFactor.SelectedIndex = 1
                                                                                     dlg.lvwResponse.SelectedItems.Add(dlg.lvwResponse.Items(0))
                                                                                     dlg.chkEstimation.Checked = True
                                                                                 End Sub, "lvwResponse")
        ' R: summary(aov(y ~ g)); sqrt(0.266); t.test(x1)$conf.int at the default 95 %
        StatsTests.HasNumbers(text, 9.505333333, 3.192, 4.752666667, 0.266, 17.86717, 0.00025241, 0.5157519, 4.892142612, 6.307857388)
    End Sub

    <Fact>
    Public Sub OneWayRepeatedAnova()
        StatsTests.NewBook(G1, G2, G3)
        ' R: s <- factor(rep(1:5, 3)); summary(aov(y ~ g + Error(s/g)))
        StatsTests.HasNumbers(StatsTests.Report(Of frmOneWayRanova)("tsbStatOneWayRanova", {0, 1, 2}, list:="lvwData"), 1.157333333, 0.2893333333, 2.034666667, 0.254333333, 18.68676, 0.00096638)
    End Sub

    ' y by A (levels 1 to 3, repeated within a subject) and B (levels 1 and 2), three rows (subjects) a cell:
    ' A = factor(rep(rep(1:3, each = 3), 2)); B = factor(rep(1:2, each = 9)); s = factor(rep(1:3, 6))
    Private Shared ReadOnly Y As Double() = {5.1, 4.9, 6.2, 5.8, 6, 6.6, 7.1, 6.4, 7.5, 4.2, 5, 4.8, 5.6, 4.4, 5.9, 6.5, 6.9, 7.3}
    Private Shared ReadOnly FA As Double() = {1, 1, 1, 2, 2, 2, 3, 3, 3, 1, 1, 1, 2, 2, 2, 3, 3, 3}
    Private Shared ReadOnly FB As Double() = {1, 1, 1, 1, 1, 1, 1, 1, 1, 2, 2, 2, 2, 2, 2, 2, 2, 2}

    ''' <summary>Runs a two-way dialog on x1 by the factors x2 (first combo) and x3 (second combo).</summary>
    Private Shared Function TwoWay(Of T As Form)(key As String, a As String, b As String, Optional work As Action(Of T) = Nothing) As String
        StatsTests.NewBook(Y, FA, FB)
        Return StatsTests.Report(Of T)(key, {0}, Sub(dlg)
                                                     CType(dlg.Controls.Find(a, True)(0), Object).SelectedIndex = 1
                                                     CType(dlg.Controls.Find(b, True)(0), Object).SelectedIndex = 2
                                                     If work IsNot Nothing Then work(dlg)
                                                 End Sub, "lvwData")
    End Function

    <Fact>
    Public Sub TwoWayAnovaWithEstimation()
        Dim text = TwoWay(Of frmTwoWayAnova)("tsbStatTwoWayAnova", "cboFactorA", "cboFactorB", Sub(dlg) dlg.chkMeanA.Checked = True)
        ' R: summary(aov(y ~ A * B)); summary(lm(y ~ A * B))$adj.r.squared; t.test(y[A == 1])$conf.int
        StatsTests.HasNumbers(text, 11.323333, 5.661667, 17.54045, 0.00027417, 1.388889, 4.30293, 0.06022258, 0.474444, 0.73494, 0.49992541, 3.873333, 0.322778, 67.84, 4.347844844, 5.718821823)
    End Sub

    <Fact>
    Public Sub TwoWayAnovaRepeatedOnOneFactor()
        Dim text = TwoWay(Of frmTwoWayRanova)("tsbStatTwoWayRanova", "cboFactorRepeated", "cboFactorNonrepeated")
        ' R: subj <- factor(as.integer(B) * 10 + as.integer(s)); summary(aov(y ~ A * B + Error(subj/A)))
        StatsTests.HasNumbers(text, 2.43191, 0.1939, 2.284444, 28.50629, 0.00022928, 1.19441, 0.35163859, 1.588889, 0.198611)
    End Sub

    <Fact>
    Public Sub TwoWayAnovaRepeatedOnBothFactors()
        Dim text = TwoWay(Of frmTwoWayRanovaTwo)("tsbStatTwoWayRanovaTwo", "cboFactorA", "cboFactorB")
        ' R: summary(aov(y ~ A * B + Error(s/(A * B))))
        StatsTests.HasNumbers(text, 2.143333, 67.94, 0.00081773, 19.68504, 0.04723, 0.333333, 0.1411111, 0.75575, 0.52672, 1.2555556)
    End Sub

    <Fact>
    Public Sub CorrelationMatrixSavedInTheBook()
        StatsTests.NewBook(Y, FA, FB)
        Dim text = StatsTests.Report(Of frmRegresionCorr)("tsbStatCorrelation", {0, 1, 2}, Sub(dlg) dlg.chkSaveMatrix.Checked = True)
        ' R: cor(cbind(y, a = as.numeric(A), b = as.numeric(B)))
        StatsTests.HasNumbers(text, 0.803743926, -0.2853278989)
        Assert.Equal(0.8037, App.Run(Function() CDbl(App.Main.ActiveData.XData.Matrices.Values.Single.Table.Rows(0)(1))))
    End Sub

    <Fact>
    Public Sub LinearRegressionWithSavedDfits()
        StatsTests.NewBook(Y, FA, FB)
        Dim text = StatsTests.Report(Of frmRegresionGLM)("tsbStatGLM", {1, 2}, Sub(dlg)
                                                                                 dlg.cboResponse.SelectedIndex = 0
                                                                                 dlg.chkSaveDFITS.Checked = True
                                                                             End Sub, "lvwPredictors")
        ' R: m <- lm(y ~ a + b); summary(m); confint(m); quantile(resid(m)); anova(m)
        StatsTests.HasNumbers(text, 4.8166667, 0.5249495, 9.17549, 0.9583333, 0.1607323, 5.96229, -0.5555556, 0.2624748, -2.11661, 0.051421,
                              3.6977632, 5.9355701, 0.6157405, 1.3009261, -1.1150073, 0.0038962, -1.2222222, -0.2840278, 0.3319444, 0.9805556,
                              0.7274163, 0.6910718, 0.5567931, 12.4097222, 4.6502778, 0.3100185, 20.01449)
        ' R: dffits(m)[c(3, 14)]
        Dim dfits = App.Run(Function() App.Main.ActiveData.XData.Vectors.Values.Single(Function(v) v.Text = "dfits").Table.Rows.Cast(Of Data.DataRow).Select(Function(r) CDbl(r(0))).ToArray)
        Assert.Equal(1.08020787, dfits(2), 6)
        Assert.Equal(-0.99514771, dfits(13), 6)
    End Sub

    ''' <summary>Box plot by factor on a book whose first row has a response of 10 beside a missing factor; returns the boxes' maxima.</summary>
    Private Shared Function OneWayBoxMaxima(Of T As Form)(key As String) As Double()
        StatsTests.NewBook({10, 1, 2, 3, 4, 5, 6}, {Double.NaN, 1, 1, 1, 2, 2, 2})
        Dim charts = App.Run(Function() App.Main.MdiChildren.OfType(Of frmChart).ToList)
        StatsTests.Report(Of T)(key, {}, Sub(dlg)
                                             Dim c = Function(name As String) CType(dlg.Controls.Find(name, True)(0), Object)
                                             FactorGroup(c("exbData"))
                                             c("cboFactor").SelectedIndex = 1
                                             Dim lvw = CType(c("lvwResponse"), Infragistics.Win.UltraWinListView.UltraListView)
                                             lvw.SelectedItems.Add(lvw.Items(0))
                                             c("chkExcludeMissingValue").Checked = True
                                             c("chkBoxPlot").Checked = True
                                         End Sub, "lvwResponse")
        Return App.Run(Function() App.Main.MdiChildren.OfType(Of frmChart).Except(charts).Single.Chart.ChartGroups.Group0.ChartData.SeriesList(0).Y.Cast(Of Object).Select(Function(v) CDbl(v)).ToArray)
    End Function

    <Fact>
    Public Sub OneWayBoxPlotsLeaveOutTheRowOfAMissingFactor()
        ' Level 1 holds 1, 2, 3 and level 2 holds 4, 5, 6; the 10 beside the missing factor is in neither.
        Assert.Equal({3.0, 6.0}, OneWayBoxMaxima(Of frmOneWayAnova)("tsbStatOneWayAnova"))
        Assert.Equal({3.0, 6.0}, OneWayBoxMaxima(Of frmOneWayRanova)("tsbStatOneWayRanova"))
    End Sub

    ''' <summary>
    ''' Runs a two-way dialog with a box plot on x1 by x2 and x3, the book led by a row whose factors are empty
    ''' (missing values excluded, as by default); returns the box maxima, factor A's levels outer.
    ''' </summary>
    Private Shared Function BoxMaxima(Of T As Form)(key As String, a As String, b As String) As Double()
        StatsTests.NewBook({9.9}.Concat(Y).ToArray, {Double.NaN}.Concat(FA).ToArray, {Double.NaN}.Concat(FB).ToArray)
        Dim charts = App.Run(Function() App.Main.MdiChildren.OfType(Of frmChart).ToList)
        StatsTests.Report(Of T)(key, {0}, Sub(dlg)
                                              CType(dlg.Controls.Find(a, True)(0), Object).SelectedIndex = 1
                                              CType(dlg.Controls.Find(b, True)(0), Object).SelectedIndex = 2
                                              CType(dlg.Controls.Find("chkBoxPlot", True)(0), CheckBox).Checked = True
                                          End Sub, "lvwData")
        Return App.Run(Function() App.Main.MdiChildren.OfType(Of frmChart).Single(Function(c) Not charts.Contains(c)).Chart.ChartGroups.Group0.ChartData.SeriesList(0).Y.Cast(Of Object).Select(Function(v) CDbl(v)).ToArray)
    End Function

    <Fact>
    Public Sub TwoWayRepeatedBoxPlotLeavesOutTheRowWithoutFactors()
        ' R: tapply(y, list(B, A), max), read by columns
        Assert.Equal({6.2, 5.0, 6.6, 5.9, 7.5, 7.3}, BoxMaxima(Of frmTwoWayRanova)("tsbStatTwoWayRanova", "cboFactorRepeated", "cboFactorNonrepeated"))
    End Sub

    <Fact>
    Public Sub TwoWayAnovaBoxPlotLeavesOutTheRowWithoutFactors()
        Assert.Equal({6.2, 5.0, 6.6, 5.9, 7.5, 7.3}, BoxMaxima(Of frmTwoWayAnova)("tsbStatTwoWayAnova", "cboFactorA", "cboFactorB"))
    End Sub

    <Fact>
    Public Sub TwoWayRepeatedOnBothBoxPlotLeavesOutTheRowWithoutFactors()
        Assert.Equal({6.2, 5.0, 6.6, 5.9, 7.5, 7.3}, BoxMaxima(Of frmTwoWayRanovaTwo)("tsbStatTwoWayRanovaTwo", "cboFactorA", "cboFactorB"))
    End Sub

    <Fact>
    Public Sub LinearRegressionWithoutInterceptSavesRsCooksDistance()
        StatsTests.NewBook(Y, FA, FB)
        StatsTests.Report(Of frmRegresionGLM)("tsbStatGLM", {1, 2}, Sub(dlg)
                                                                       dlg.cboResponse.SelectedIndex = 0
                                                                       dlg.chkIntercept.Checked = False
                                                                       dlg.chkSaveCook.Checked = True
                                                                   End Sub, "lvwPredictors")
        ' R: cooks.distance(lm(y ~ 0 + a + b))[c(3, 14)]
        Dim cook = App.Run(Function() App.Main.ActiveData.XData.Vectors.Values.Single(Function(v) v.Text = "cook").Table.Rows.Cast(Of Data.DataRow).Select(Function(r) CDbl(r(0))).ToArray)
        Assert.Equal(0.06333241185, cook(2), 6)
        Assert.Equal(0.10328458641, cook(13), 6)
    End Sub
End Class
