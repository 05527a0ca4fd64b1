''' <summary>What the test reports say around their numbers: the decision at the chosen level and the report heading.</summary>
Public Class DecisionTests
    Implements IDisposable
    ''' <summary>Closes, as after a StatsTests test, the books, reports and charts that the test opened.</summary>
    Private ReadOnly windows As New StatsTests

    Public Sub Dispose() Implements IDisposable.Dispose
        windows.Dispose()
    End Sub

    <Fact>
    Public Sub WilcoxonPairedAcceptsTheAlternativeWhenTheTwoSidedPIsUnderTheLevel()
        StatsTests.NewBook({4.9, 4.8, 5.3, 5.4, 5.5, 5.6, 5.7, 5.8}, {5, 5, 5, 5, 5, 5, 5, 5})
        ' R: wilcox.test(x, y, paired = TRUE, exact = FALSE, correct = FALSE): p 0.03569, between 0.025 and 0.05
        Dim text = StatsTests.Report(Of frmNonParametricWPair)("tsbStatWPair", {0, 1}, list:="")
        StatsTests.HasNumbers(text, 0.0356928)
        Assert.Contains("Accept the alternative hypothesis", text)
    End Sub

    <Fact>
    Public Sub McNemarReportIsNotHeadedAsBowkersTest()
        StatsTests.NewBook({1, 1, 2, 2, 1, 2}, {1, 2, 2, 1, 1, 2})
        Dim text = StatsTests.Report(Of frmCountMcNemar)("tsbStatMcNemar", {0, 1}, list:="")
        Assert.DoesNotContain("Bowker", text)
    End Sub
End Class
