''' <summary>Multivariate dialogs (principal components, hierarchical clustering, correspondence analysis) and the
''' probability and random number dialogs, run from the ribbon on a new book; numbers are checked against Debian's R.</summary>
Public Class MultivariateTests
    Implements IDisposable
    ''' <summary>Closes, as after a StatsTests test, the books, reports and charts that the test opened.</summary>
    Private ReadOnly windows As New StatsTests

    Public Sub Dispose() Implements IDisposable.Dispose
        windows.Dispose()
    End Sub

    Private Shared ReadOnly X1 As Double() = {2.5, 0.5, 2.2, 1.9, 3.1, 2.3}
    Private Shared ReadOnly X2 As Double() = {2.4, 0.7, 2.9, 2.2, 3.0, 2.7}
    Private Shared ReadOnly X3 As Double() = {1.0, 3.0, 2.0, 5.0, 4.0, 1.5}

    ''' <summary>The texts of column 1 of the active sheet that are not empty.</summary>
    Private Shared Function OutputColumn() As String()
        Return App.Run(Function()
                           Dim sh = App.Main.ActiveData.Book.ActiveSheet
                           Return Enumerable.Range(0, sh.RowCount).Select(Function(i) sh.GetText(i, 1)).Where(Function(t) t <> "").ToArray
                       End Function)
    End Function

    <Fact>
    Public Sub PrincipalComponents()
        StatsTests.NewBook(X1, X2, X3)
        Dim text = StatsTests.Report(Of frmMultivariatePCA)("tsbStatPCA", {0, 1, 2}, Sub(dlg) dlg.chkSaveEigenValue.Checked = True)
        ' R: p <- prcomp(cbind(x1, x2, x3), scale. = TRUE); p$sdev^2; p$rotation (signs are arbitrary)
        StatsTests.HasNumbers(text, 1.963179, 0.9741572, 0.0626638, 0.695699225, 0.699257541, 0.985884952)
        ' The eigenvalues asked to be saved are a vector of the book.
        Dim saved = App.Run(Function() App.Main.ActiveData.XData.Vectors.Values.Single(Function(v) v.Text = "EigenValue").Table.Rows.Cast(Of System.Data.DataRow).Select(Function(r) r(0).ToString).ToArray)
        Assert.Equal(3, saved.Length)
        StatsTests.HasNumbers(String.Join(" ", saved), 1.963179, 0.9741572, 0.0626638)
    End Sub

    <Fact>
    Public Sub HierarchicalClustering()
        StatsTests.NewBook(X1, X2, X3)
        Dim text = StatsTests.Report(Of frmMultivariateHCA)("tsbStatHCA", {0, 1, 2}, Sub(dlg) dlg.txtNumericFormat.Text = "F4")
        ' R: h <- hclust(dist(cbind(x1, x2, x3)), "average"); h$height
        StatsTests.HasNumbers(text, 0.5477, 0.887, 1.755, 3.1097, 3.1626)
        ' h$merge[1, ] is cases 3 and 6: node 7 joins them, 2 cases listed by their numbers.
        Assert.Matches("\|\s+7\|.*\|\s+3\|\s+6\|\s+2\| 3 +6 ", text)
    End Sub

    <Fact>
    Public Sub HierarchicalClusteringNamesTheCasesKeptAfterADroppedRow()
        StatsTests.NewBook(X1, {2.4, Double.NaN, 2.9, 2.2, 3.0, 2.7}, X3)
        App.Run(Sub()
                    For i = 0 To 5
                        App.Main.ActiveData.Book.ActiveSheet.Rows(i).Label = "case" & "ABCDEF"(i)
                    Next
                End Sub)
        ' caseB has a missing value and is left out; the cases after it keep their own names, standardized or not.
        For Each standardize In {False, True}
            Dim text = StatsTests.Report(Of frmMultivariateHCA)("tsbStatHCA", {0, 1, 2}, Sub(dlg) dlg.chkStandardize.Checked = standardize)
            Assert.DoesNotContain("caseB", text)
            Assert.Contains("caseF", text)
        Next
    End Sub

    <Fact>
    Public Sub HierarchicalClusteringRefusesAnEmptySimilarityLevelWhenSaving()
        StatsTests.NewBook(X1, X2, X3)
        Dim boxes As List(Of String) = Nothing
        Dim open As Boolean
        App.Dialog(Of frmMultivariateHCA)(Sub() App.Click("tsbStatHCA"), Sub(dlg)
                                                                             dlg.rdbSimilarityLevel.Checked = True
                                                                             dlg.txtSimilarityLevel.Value = DBNull.Value
                                                                             dlg.chkSaveDistances.Checked = True
                                                                             boxes = OutputTests.Answer(Sub() dlg.OK_Button.PerformClick())
                                                                             open = dlg.Visible
                                                                         End Sub)
        ' A message, and the dialog stays open for a level.
        Assert.Single(boxes)
        Assert.True(open)
    End Sub

    <Fact>
    Public Sub CorrespondenceAnalysis()
        StatsTests.NewBook({10, 4, 7, 3}, {5, 8, 6, 9}, {3, 6, 2, 8})
        ' Every variable starts selected; the report goes to a new window.
        Dim reports = App.Run(Function() App.Main.MdiChildren.OfType(Of frmReport).ToArray)
        App.Dialog(Of frmMultivariateCA)(Sub() App.Click("tsbStatCA"), Sub(dlg)
                                                                           dlg.cboReport.SelectedIndex = dlg.cboReport.Items.Count - 2
                                                                           dlg.OK_Button.PerformClick()
                                                                       End Sub)
        Dim text = App.Run(Function() App.Main.MdiChildren.OfType(Of frmReport).Except(reports).Single.Report.Text)
        ' R: N <- cbind(c(10, 4, 7, 3), c(5, 8, 6, 9), c(3, 6, 2, 8)); P <- N / sum(N); r <- rowSums(P); k <- colSums(P); s <- svd(diag(1 / sqrt(r)) %*% (P - r %o% k) %*% diag(1 / sqrt(k)))
        ' s$d^2 and the row coordinates on axis 1, diag(1 / sqrt(r)) %*% s$u %*% diag(s$d)
        StatsTests.HasNumbers(text, 0.1385388, 0.0058203, 0.9597, -0.452, 0.249, -0.317, 0.421)
    End Sub

    <Fact>
    Public Sub NormalProbabilities()
        StatsTests.NewBook({-1.5, 0, 0.5, 1.96})
        ' The dialog's own parameters (mean 0, standard deviation 1), cumulative, into a new column p.
        App.Dialog(Of frmProbability)(Sub() App.Click("tsbProbability.Normal"), Sub(dlg)
                                                                                  dlg.cboColumnOut.Text = "p"
                                                                                  dlg.rdbResultType.CheckedIndex = 1
                                                                                  dlg.OK_Button.PerformClick()
                                                                              End Sub)
        Dim cells = OutputColumn()
        ' R: pnorm(c(-1.5, 0, 0.5, 1.96))
        Assert.Equal(4, cells.Length)
        StatsTests.HasNumbers(String.Join(" ", cells), 0.0668072, 0.5, 0.6914625, 0.9750021)
        Assert.Equal("p", App.Run(Function() App.Main.ActiveData.Book.ActiveSheet.Columns(1).Label))
    End Sub

    <Fact>
    Public Sub NormalRandomNumbers()
        StatsTests.NewBook({1, 2, 3})
        App.Dialog(Of frmRandom)(Sub() App.Click("tsbRandom.Normal"), Sub(dlg)
                                                                        dlg.cboColumnOut.Text = "r"
                                                                        dlg.txtParam0.Value = 10.0
                                                                        dlg.txtParam1.Value = 4.0
                                                                        dlg.txtSampleSize.Value = 1000
                                                                        dlg.OK_Button.PerformClick()
                                                                    End Sub)
        ' 1000 draws of mean 10 and variance 4: the sample mean within 0.3 and the standard deviation within 0.2.
        Dim xs = OutputColumn().Select(Function(t) CDbl(t)).ToArray
        Assert.Equal(1000, xs.Length)
        Dim m = xs.Average
        Assert.InRange(m, 9.7, 10.3)
        Assert.InRange(Math.Sqrt(xs.Sum(Function(x) (x - m) ^ 2) / 999), 1.8, 2.2)
        ' The book is changed: the next dialog's data holds the new column.
        Assert.Equal(3, App.Run(Function() App.Main.ActiveData.ActiveDataFrame.Cols))
    End Sub

    <Fact>
    Public Sub ExponentialProbabilitiesWithAFractionalRate()
        StatsTests.NewBook({1, 2})
        App.Dialog(Of frmProbability)(Sub() App.Click("tsbProbability.Exponential"), Sub(dlg)
                                                                                       dlg.cboColumnOut.Text = "p"
                                                                                       dlg.rdbResultType.CheckedIndex = 1
                                                                                       dlg.txtParam0.Value = 0.5
                                                                                       OutputTests.Answer(Sub() dlg.OK_Button.PerformClick())
                                                                                   End Sub)
        ' R: pexp(c(1, 2), 0.5)
        StatsTests.HasNumbers(String.Join(" ", OutputColumn()), 0.3934693, 0.6321206)
    End Sub

    <Fact>
    Public Sub JacobiOfTwoColumnsOfEqualLengthWithANegativeProduct()
        Dim v As New CenterSpace.NMath.Core.DoubleMatrix(2, 2)
        v(0, 0) = 1 : v(0, 1) = -0.5 : v(1, 0) = -0.5 : v(1, 1) = 1
        Dim e As New CenterSpace.NMath.Core.DoubleVector(2)
        Assert.True(Threading.Tasks.Task.Run(Sub() VST.Jacobi(v, e, 2)).Wait(10000))
        ' R: eigen(matrix(c(1, -0.5, -0.5, 1), 2))$values
        Assert.Equal({1.5, 0.5}, {Math.Round(e(0), 6), Math.Round(e(1), 6)})
    End Sub

    <Fact>
    Public Sub CorrespondenceAnalysisSavesEachEigenValue()
        StatsTests.NewBook({10, 4, 7, 3}, {5, 8, 6, 9}, {3, 6, 2, 8})
        App.Dialog(Of frmMultivariateCA)(Sub() App.Click("tsbStatCA"), Sub(dlg)
                                                                           dlg.chkSaveEigenValue.Checked = True
                                                                           dlg.OK_Button.PerformClick()
                                                                       End Sub)
        Dim saved = App.Run(Function() App.Main.ActiveData.XData.Vectors.Values.Single(Function(v) v.Text = "EigenValue").Table.Rows.Cast(Of System.Data.DataRow).Select(Function(r) r(0).ToString).ToArray)
        ' R: s$d^2 of CorrespondenceAnalysis's table, one per axis (the trivial one left out)
        Assert.Equal(2, saved.Length)
        StatsTests.HasNumbers(String.Join(" ", saved), 0.1385388, 0.0058203)
    End Sub

    <Fact>
    Public Sub CorrespondenceAnalysisSupplementaryPositionPastTheSelectedColumns()
        StatsTests.NewBook({10, 4, 7, 3}, {5, 8, 6, 9}, {3, 6, 2, 8}, {1, 2, 3, 4})
        ' Two of four variables chosen, the first supplementary column at 4: both are principal.
        Dim reports = App.Run(Function() App.Main.MdiChildren.OfType(Of frmReport).ToArray)
        App.Dialog(Of frmMultivariateCA)(Sub() App.Click("tsbStatCA"), Sub(dlg)
                                                                           dlg.lvwVariables.SelectedItems.Clear()
                                                                           dlg.lvwVariables.SelectedItems.Add(dlg.lvwVariables.Items(0))
                                                                           dlg.lvwVariables.SelectedItems.Add(dlg.lvwVariables.Items(1))
                                                                           dlg.txtSuppColumn.Value = 4
                                                                           dlg.cboReport.SelectedIndex = dlg.cboReport.Items.Count - 2
                                                                           dlg.OK_Button.PerformClick()
                                                                       End Sub)
        Dim text = App.Run(Function() App.Main.MdiChildren.OfType(Of frmReport).Except(reports).Single.Report.Text)
        ' R: the same svd on cbind(c(10, 4, 7, 3), c(5, 8, 6, 9)): s$d^2
        StatsTests.HasNumbers(text, 0.1116071)
    End Sub

    <Fact>
    Public Sub ProbabilitiesStayBesideTheirValuesPastAnEmptyCell()
        ' Typed into a column of no set type (read as text), the second row left empty.
        App.Run(Sub()
                    App.Click("tsbFileNew")
                    Dim shv = App.Main.ActiveData.Book.ActiveSheet
                    shv.Columns(0).Label = "x1"
                    shv.SetValue(0, 0, -1.5)
                    shv.SetValue(2, 0, 0.5)
                    shv.SetValue(3, 0, 1.96)
                End Sub)
        App.Dialog(Of frmProbability)(Sub() App.Click("tsbProbability.Normal"), Sub(dlg)
                                                                                  dlg.cboColumnOut.Text = "p"
                                                                                  dlg.rdbResultType.CheckedIndex = 1
                                                                                  dlg.OK_Button.PerformClick()
                                                                              End Sub)
        ' R: pnorm(c(0.5, 1.96)), in the rows of 0.5 and 1.96
        Dim cells = App.Run(Function() {2, 3}.Select(Function(i) App.Main.ActiveData.Book.ActiveSheet.GetText(i, 1)).ToArray)
        StatsTests.HasNumbers(cells(0), 0.6914625)
        StatsTests.HasNumbers(cells(1), 0.9750021)
    End Sub
End Class
