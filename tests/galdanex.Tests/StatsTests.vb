Imports FarPoint.Win.Spread

''' <summary>Basic statistics dialogs (summaries, parametric, non-parametric and count tests), run from the ribbon on a
''' new book; the statistics and p values are checked against Debian's R.</summary>
Public Class StatsTests
    Implements IDisposable
    Private ReadOnly before As Form() = App.Run(Function() App.Main.MdiChildren)

    ''' <summary>Closes the books, reports and charts that the test opened, unsaved, as they were.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        App.Run(Sub()
                    For Each f In App.Main.MdiChildren.Except(before)
                        f.Text = f.Text.Replace("*", "")
                        f.Close()
                    Next
                End Sub)
    End Sub

    ''' <summary>A new book whose numeric columns x1, x2, ... hold the values given (NaN leaves a cell empty).</summary>
    Friend Shared Sub NewBook(ParamArray columns()() As Double)
        App.Run(Sub()
                    App.Click("tsbFileNew")
                    Dim shv = App.Main.ActiveData.Book.ActiveSheet
                    For j = 0 To columns.Length - 1
                        shv.RowCount = Math.Max(shv.RowCount, columns(j).Length)
                        shv.Columns(j).CellType = New CellType.NumberCellType
                        shv.Columns(j).Label = "x" & (j + 1)
                        For i = 0 To columns(j).Length - 1
                            If Not Double.IsNaN(columns(j)(i)) Then shv.SetValue(i, j, columns(j)(i))
                        Next
                    Next
                End Sub)
    End Sub

    ''' <summary>Opens the dialog of a ribbon key, selects the variables of the given indexes, runs work, presses OK
    ''' and returns the text of the report written (the newest report window).</summary>
    Friend Shared Function Report(Of T As Form)(key As String, variables As Integer(), Optional work As Action(Of T) = Nothing, Optional list As String = "lvwVariables") As String
        Dim before = App.Run(Function() App.Main.MdiChildren.OfType(Of frmReport).ToDictionary(Function(r) r, Function(r) r.Report.TextLength))
        Assert.Equal(GetType(T).Name, App.Dialog(Of T)(Sub() App.Click(key),
            Sub(dlg)
                Dim bar = dlg.Controls.Find("exbData", True).OfType(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar).FirstOrDefault
                If bar IsNot Nothing Then bar.SelectedGroup = bar.Groups.Cast(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup).First(Function(g) g.Key = "Column")
                ' Two-list dialogs (lvwData1, lvwData2) take one variable from each.
                For Each l In If(list = "", {"lvwData1", "lvwData2"}, {list})
                    Dim lvw = CType(dlg.Controls.Find(l, True)(0), Infragistics.Win.UltraWinListView.UltraListView)
                    lvw.SelectedItems.Clear()
                    For Each i In If(list = "", {variables(If(l = "lvwData1", 0, 1))}, variables)
                        lvw.SelectedItems.Add(lvw.Items(i))
                    Next
                Next
                If work IsNot Nothing Then work(dlg)
                CType(dlg.Controls.Find("OK_Button", True)(0), Button).PerformClick()
            End Sub))
        Return App.Run(Function()
                           ' The text added to a new report or to the one written to.
                           Dim written = App.Main.MdiChildren.OfType(Of frmReport).Single(Function(r) Not before.ContainsKey(r) OrElse r.Report.TextLength > before(r))
                           Return written.Report.Text.Substring(If(before.ContainsKey(written), before(written), 0))
                       End Function)
    End Function

    ''' <summary>Asserts that the report holds each number, to the tolerance of its shown decimals.</summary>
    Friend Shared Sub HasNumbers(text As String, ParamArray expected() As Double)
        Dim shown = System.Text.RegularExpressions.Regex.Matches(text, "-?\d+(\.\d+)?(E-?\d+)?").Cast(Of System.Text.RegularExpressions.Match).Select(Function(m) Double.Parse(m.Value, Globalization.CultureInfo.InvariantCulture)).ToList
        For Each x In expected
            Assert.True(shown.Any(Function(s) Math.Abs(s - x) <= 0.00015 + Math.Abs(x) * 0.0001), x & " not in: " & text)
        Next
    End Sub

    <Fact>
    Public Sub OneSampleTTest()
        NewBook({5.1, 4.9, 6.2, 5.8, 6.0, 5.5, 5.3, 6.4})
        Dim text = Report(Of frmParametricOneTTest)("tsbStatOneTTest", {0}, Sub(dlg) dlg.txtHypMean.Value = 5.0)
        ' R: t.test(x, mu = 5)
        HasNumbers(text, 3.422407236, 0.01109905303, 5.200899219, 6.099100781)
    End Sub

    Private Shared ReadOnly Xs As Double() = {5.1, 4.9, 6.2, 5.8, 6.0, 5.5, 5.3, 6.4}
    Private Shared ReadOnly Ys As Double() = {4.2, 5.0, 4.8, 5.6, 4.4, 4.9, 5.2, 4.1}

    <Fact>
    Public Sub DescriptiveStatistics()
        NewBook(Xs)
        ' R: mean(x), sd(x), median(x)
        HasNumbers(Report(Of frmSummaryDesc)("tsbStatSummaryDesc", {0}), 5.65, 0.5371884479)
    End Sub

    <Fact>
    Public Sub UnpairedTTest()
        NewBook(Xs, Ys)
        ' R: t.test(x, y, var.equal = TRUE)
        HasNumbers(Report(Of frmParametricUnpairedTTest)("tsbStatUnpairedTTest", {0, 1}, list:=""), 3.32633674318, 0.004993627773)
    End Sub

    <Fact>
    Public Sub PairedTTest()
        NewBook(Xs, Ys)
        ' R: t.test(x, y, paired = TRUE)
        HasNumbers(Report(Of frmParametricPairedTTest)("tsbStatPairedTTest", {0, 1}, list:=""), 2.95352264805, 0.02130003604)
    End Sub

    <Fact>
    Public Sub FTest()
        NewBook(Xs, Ys)
        ' R: var.test(x, y)
        HasNumbers(Report(Of frmParametricFTest)("tsbStatFTest", {0, 1}, list:=""), 1.0889487871, 0.9133863797)
    End Sub

    <Fact>
    Public Sub MannWhitney()
        NewBook(Xs, Ys)
        ' R: wilcox.test(x, y) gives W = 56.5 (U of y: 8 * 8 - 56.5) with continuity correction
        HasNumbers(Report(Of frmNonParametricMW)("tsbStatMW", {0, 1}, list:=""), 7.5, 0.01165705038)
    End Sub

    <Fact>
    Public Sub MannWhitneyLargeTiedSamples()
        ' 1300 values each, 0/1 in both, so a tie group of 1517 zeros.
        NewBook(Enumerable.Range(0, 1300).Select(Function(i) CDbl(i Mod 2)).ToArray, Enumerable.Range(0, 1300).Select(Function(i) If(i Mod 3 = 2, 1.0, 0.0)).ToArray)
        ' As R's wilcox.test(x, y) computes it: W = 986050 (U of y: 703950), z with continuity and tie correction
        HasNumbers(Report(Of frmNonParametricMW)("tsbStatMW", {0, 1}, Sub(dlg) dlg.chkTies.Checked = True, list:=""), 703950, 8.630864836)
    End Sub

    <Fact>
    Public Sub SpearmanRho()
        NewBook(Xs, Ys)
        ' R: cor.test(x, y, method = "spearman")
        HasNumbers(Report(Of frmNonParametricRhoS)("tsbStatRhoS", {0, 1}, list:=""), -0.4047619048)
    End Sub

    <Fact>
    Public Sub PearsonChiSquare()
        NewBook(A, B)
        ' R: chisq.test(table(a, b), correct = FALSE)
        HasNumbers(Report(Of frmCountPearson)("tsbStatPearson", {0, 1}, list:=""), 3.08571428571, 0.07898257926)
    End Sub
    Private Shared ReadOnly A As Double() = {1, 1, 2, 2, 1, 2, 1, 1, 2, 2, 1, 2}
    Private Shared ReadOnly B As Double() = {1, 2, 2, 2, 1, 1, 1, 2, 2, 2, 1, 2}

    <Fact>
    Public Sub Frequencies()
        NewBook(B)
        ' 5 ones and 7 twos of 12
        HasNumbers(Report(Of frmSummaryFreq)("tsbStatSummaryFreq", {0}), 5, 7, 41.6667, 58.3333)
    End Sub

    <Fact>
    Public Sub OneSampleZTest()
        NewBook(Xs)
        ' R: z <- (mean(x) - 5) / (0.5 / sqrt(8)); 2 * pnorm(-abs(z))
        HasNumbers(Report(Of frmParametricOneZTest)("tsbStatOneZTest", {0}, Sub(dlg)
                                                                              dlg.txtHypMean.Value = 5.0
                                                                              dlg.txtHypStdDeviation.Value = 0.5
                                                                          End Sub), 3.67695526217, 0.0002360344165)
    End Sub

    <Fact>
    Public Sub TwoSampleKolmogorovSmirnov()
        NewBook(Xs, {4.2, 5.0, 4.8, 5.6, 4.4, 4.95, 5.2, 4.1})
        ' R: ks.test(x, y), exact (no ties)
        HasNumbers(Report(Of frmParametricTwoKSTest)("tsbStatTwoKSTest", {0, 1}, list:=""), 0.625, 0.08702408702)
    End Sub

    <Fact>
    Public Sub KruskalWallis()
        NewBook(Xs, Ys)
        ' R: kruskal.test(list(x, y))
        HasNumbers(Report(Of frmNonParametricKW)("tsbStatKW", {0, 1}, list:="lvwData"), 6.63015463918, 0.01002665595)
    End Sub

    <Fact>
    Public Sub KendallTau()
        NewBook(Xs, Ys)
        ' R: cor.test(x, y, method = "kendall")
        HasNumbers(Report(Of frmNonParametricRhoK)("tsbStatRhoK", {0, 1}, list:=""), -0.2857142857)
    End Sub

    <Fact>
    Public Sub KendallTauTiesInBothSamples()
        NewBook({1, 1, 2, 3, 3, 3, 4, 5}, {2, 1, 1, 3, 4, 4, 5, 5})
        ' As R's cor.test(x, y, method = "kendall", exact = FALSE) computes it: S = 20, the sd of S, z and p
        HasNumbers(Report(Of frmNonParametricRhoK)("tsbStatRhoK", {0, 1}, Sub(dlg) dlg.chkTies.Checked = True, list:=""), 20, 7.622023228, 2.62397521, 0.008691011064)
    End Sub

    <Fact>
    Public Sub KendallTauLargeTieGroup()
        ' 1300 pairs: x holds 1100 zeros then 1100 to 1299, y = i \ 7.
        NewBook(Enumerable.Range(0, 1300).Select(Function(i) CDbl(If(i < 1100, 0, i))).ToArray, Enumerable.Range(0, 1300).Select(Function(i) CDbl(i \ 7)).ToArray)
        ' As R's cor.test(x, y, method = "kendall", exact = FALSE) computes it: S and z
        HasNumbers(Report(Of frmNonParametricRhoK)("tsbStatRhoK", {0, 1}, Sub(dlg) dlg.chkTies.Checked = True, list:=""), 239302, 24.38566704)
    End Sub

    <Fact>
    Public Sub SignTest()
        NewBook(Xs, Ys)
        ' R: binom.test(sum(x > y), 8): 7 of 8
        HasNumbers(Report(Of frmNonParametricSign)("tsbStatSign", {0, 1}, list:=""), 7, 0.0703125)
    End Sub

    <Fact>
    Public Sub WilcoxonOneSample()
        NewBook(Xs)
        ' R: wilcox.test(x, mu = 5, exact = FALSE, correct = FALSE): V = 34.5, signed rank sum 2 * 34.5 - 36
        HasNumbers(Report(Of frmNonParametricWOne)("tsbStatWOne", {0}, Sub(dlg) dlg.txtHypMedian.Value = 5.0), 33, 0.02070621647)
    End Sub

    <Fact>
    Public Sub WilcoxonPaired()
        NewBook(Xs, Ys)
        ' R: wilcox.test(x, y, paired = TRUE, exact = FALSE, correct = FALSE): V = 34.5, signed rank sum 33
        HasNumbers(Report(Of frmNonParametricWPair)("tsbStatWPair", {0, 1}, list:=""), 33, 0.02070621647)
    End Sub

    <Fact>
    Public Sub McNemar()
        NewBook(A, B)
        ' R: mcnemar.test(table(a, b), correct = FALSE)
        HasNumbers(Report(Of frmCountMcNemar)("tsbStatMcNemar", {0, 1}, list:=""), 0.3333333333, 0.5637028617)
    End Sub

    <Fact>
    Public Sub LikelihoodRatio()
        NewBook(A, B)
        ' R: E <- outer(rowSums(t), colSums(t)) / 12; G <- 2 * sum(t * log(t / E)); 1 - pchisq(G, 1)
        HasNumbers(Report(Of frmCountLikelihoodRatio)("tsbStatLikelihoodRatio", {0, 1}, list:=""), 3.25573385786, 0.07117407117)
    End Sub

    <Fact>
    Public Sub Bowker()
        NewBook(A, B)
        ' On a 2 x 2 table Bowker's statistic is McNemar's without correction.
        HasNumbers(Report(Of frmCountBowker)("tsbStatBowker", {0, 1}, list:=""), 0.3333333333, 0.5637028617)
    End Sub

    <Fact>
    Public Sub SummaryTableCrossTabulates()
        NewBook(A, B)
        ' R: table(a, b) = 4 2 / 1 5, margins 6 6 and 5 7 of 12
        Dim text = Report(Of frmSummaryTable)("tsbStatSummaryTable", {}, Sub(dlg)
                                                                           dlg.lvwRow.SelectedItems.Add(dlg.lvwRow.Items(0))
                                                                           dlg.lvwColumn.SelectedItems.Add(dlg.lvwColumn.Items(1))
                                                                       End Sub, "lvwRow")
        HasNumbers(text, 4, 2, 1, 5, 6, 7, 12)
    End Sub

    <Fact>
    Public Sub OneSampleKolmogorovSmirnov()
        NewBook(Xs)
        ' R: ks.test(x, "pnorm", 5.5, 0.5)
        HasNumbers(Report(Of xfrmParametricOneKSTest)("tsbStatOneKSTest", {0}, Sub(dlg)
                                                                                  dlg.txtParam0.Value = 5.5
                                                                                  dlg.txtParam1.Value = 0.5
                                                                              End Sub), 0.2257468822, 0.7316200977)
    End Sub

    <Fact>
    Public Sub InvalidNumbersKeepTheLastValueWithoutMessage()
        NewBook(Xs)
        ' Typed text that is no number (or out of range) is dropped on leaving: the test runs at the 95 % level.
        Dim text = Report(Of frmParametricOneTTest)("tsbStatOneTTest", {0}, Sub(dlg)
                                                                              dlg.txtHypMean.Value = 5.0
                                                                              dlg.txtCI.Text = "abc"
                                                                              dlg.txtSampleStdDeviation.Text = "-1"
                                                                              dlg.ValidateChildren()
                                                                          End Sub)
        HasNumbers(text, 5.200899219, 6.099100781)
        ' Cancelling with an invalid box closes the dialog with no message.
        Assert.Equal("frmParametricOneTTest", App.Dialog(Of frmParametricOneTTest)(Sub() App.Click("tsbStatOneTTest"),
            Sub(dlg)
                dlg.txtCI.Text = ""
                dlg.Cancel_Button.PerformClick()
                Assert.False(dlg.Visible)
            End Sub))
    End Sub

    <Fact>
    Public Sub OneSampleTTestFromSummaryFigures()
        NewBook(Xs)
        ' The "Data" group takes typed n, mean and standard deviation (those of x): R's t.test(x, mu = 5) again.
        HasNumbers(Report(Of frmParametricOneTTest)("tsbStatOneTTest", {}, Sub(dlg)
                                                                             dlg.exbData.SelectedGroup = dlg.exbData.Groups.Cast(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup).First(Function(g) g.Key = "Data")
                                                                             dlg.txtSampleSize.Value = 8
                                                                             dlg.txtSampleMean.Value = 5.65
                                                                             dlg.txtSampleStdDeviation.Value = 0.5371884479
                                                                             dlg.txtHypMean.Value = 5.0
                                                                         End Sub), 3.422407236, 0.01109905303, 5.200899219, 6.099100781)
    End Sub

    <Fact>
    Public Sub UnpairedTTestByFactorLevels()
        NewBook(Xs.Concat(Ys).ToArray, {1, 1, 1, 1, 1, 1, 1, 1, 2, 2, 2, 2, 2, 2, 2, 2})
        ' The "Factor" group splits x1 by the levels 1 and 2 of x2: R's t.test(x, y, var.equal = TRUE) again.
        HasNumbers(Report(Of frmParametricUnpairedTTest)("tsbStatUnpairedTTest", {}, Sub(dlg)
                                                                                      dlg.exbData.SelectedGroup = dlg.exbData.Groups.Cast(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup).First(Function(g) g.Key = "Factor")
                                                                                      dlg.cboFactor.SelectedIndex = 1
                                                                                      dlg.lvwData.SelectedItems.Add(dlg.lvwData.Items(0))
                                                                                  End Sub, "lvwData"), 3.32633674318, 0.004993627773)
    End Sub

    <Fact>
    Public Sub SortOfTwoCasesInDescendingOrder()
        Dim m As Double()() = {New Double() {2, 1}, New Double() {10, 20}}
        Assert.True(VST.SortMatrix(m, 0))
        Assert.Equal({1.0, 2.0}, m(0))
        Assert.Equal({20.0, 10.0}, m(1))
    End Sub

    <Fact>
    Public Sub SummaryTableMinAbsLeavesOutMissingValues()
        Dim minAbs As New VST.CommonStat(VST.CommonStat.StatFunction.MinAbs)
        Assert.Equal(0.5, minAbs.DoubleFunction.Invoke(New CenterSpace.NMath.Stats.DFNumericColumn("x", {1.0, Double.NaN, -0.5})))
    End Sub

    <Fact>
    Public Sub KruskalWallisWithTiesOnManyValues()
        ' 1320 values in four columns (a sheet has 500 rows), each value repeated 33 times in its column.
        NewBook(Enumerable.Range(1, 4).Select(Function(j) Enumerable.Range(0, 330).Select(Function(i) CDbl(i Mod 10 + j)).ToArray).ToArray)
        ' R: kruskal.test(lapply(1:4, function(j) rep(j:(j + 9), 33)))
        HasNumbers(Report(Of frmNonParametricKW)("tsbStatKW", {0, 1, 2, 3}, Sub(dlg) dlg.chkTies.Checked = True, "lvwData"), 156.235425331)
    End Sub

    <Fact>
    Public Sub FTestFromTypedSizesAndDeviations()
        NewBook(Xs)
        ' The "Data" group: n 10 and 12, standard deviations 3 and 2. R: f <- (3 / 2)^2; 2 * min(pf(f, 9, 11), 1 - pf(f, 9, 11))
        Dim text = Report(Of frmParametricFTest)("tsbStatFTest", {}, Sub(dlg)
                                                                       dlg.exbData.SelectedGroup = dlg.exbData.Groups.Cast(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup).First(Function(g) g.Key = "Data")
                                                                       dlg.txtSampleSize1.Value = 10
                                                                       dlg.txtStdDeviation1.Value = 3.0
                                                                       dlg.txtSampleSize2.Value = 12
                                                                       dlg.txtSampleStdDeviation2.Value = 2.0
                                                                   End Sub, "lvwData")
        HasNumbers(text, 2.25, 0.205578918791)
        ' Each value under its own head, both degrees of freedom included, and no head beyond them.
        Assert.Matches("(?m) DF1 +DF2 +\S+ confidence interval +F +p-value +Null hypothesis\r?$", text)
    End Sub

    <Fact>
    Public Sub SummaryByAGroupOfTooManyLevelsTellsItAndStaysOpen()
        NewBook(Enumerable.Range(1, 33).Select(Function(i) CDbl(i)).ToArray)
        Dim told As List(Of String) = Nothing, open As Boolean
        App.Dialog(Of frmSummaryDesc)(Sub() App.Click("tsbStatSummaryDesc"),
            Sub(dlg)
                dlg.lvwGroup.SelectedItems.Add(dlg.lvwGroup.Items(0))
                told = OutputTests.Answer(Sub() dlg.OK_Button.PerformClick())
                open = dlg.Visible
            End Sub)
        Assert.Single(told)
        Assert.True(open)
    End Sub

    <Fact>
    Public Sub OneSampleKolmogorovSmirnovOnATriangularLawShowsBothBoundsInTheRow()
        NewBook(Xs)
        Dim text = Report(Of xfrmParametricOneKSTest)("tsbStatOneKSTest", {0}, Sub(dlg)
                                                                                  dlg.cboDistribution.SelectedIndex = Array.IndexOf([Enum].GetValues(GetType(VST.CommonDist.ProbaDistribution)), VST.CommonDist.ProbaDistribution.Triangular)
                                                                                  dlg.txtParam1.Value = 7
                                                                              End Sub)
        ' N, the lower bound, then the upper bound, as the header reads.
        Assert.Matches("(?m)^\s*x1\s+8\s+0\.0+\s+7\.0+\s", text)
    End Sub
End Class
