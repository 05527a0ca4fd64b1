Imports FarPoint.Win.Spread

''' <summary>R dialogs on what the user picks and shows: Factor Analysis on a sheet of its list, R's plots in a window.</summary>
Public Class RDialogTests

    <Fact>
    Public Sub FactorAnalysisAnalysesTheSheetPickedInItsList()
        RTests.NewSheet({"name"}, {"p", "q", "r", "s"})
        App.Run(Sub()
                    ' The counts go into the book's second sheet (index 1), not the active first
                    ' one, so the analysis must follow the pick in the sheet list rather than the
                    ' active sheet.
                    Dim sheet As SheetView = App.Main.ActiveData.Book.Sheets(1)
                    ' counts(c) holds column c: a is 10, 4, 6, 12, b is 3, 9, 5, 8 and c is 7, 2,
                    ' 11, 4, matching the data frame in the R call below.
                    Dim counts As Double()() = {New Double() {10, 4, 6, 12}, New Double() {3, 9, 5, 8}, New Double() {7, 2, 11, 4}}
                    For c As Integer = 0 To 2
                        ' Headers a, b and c are one-character slices of the string abc.
                        sheet.ColumnHeader.Cells(0, c).Text = "abc".Substring(c, 1)
                        sheet.Columns(c).CellType = New CellType.NumberCellType
                        For r As Integer = 0 To 3
                            sheet.Cells(r, c).Value = counts(c)(r)
                        Next
                    Next
                End Sub)
        Dim report = RTests.RunDialog(Of frmR_Facto)("tsbR.Facto", Sub(d)
                                                                      d.chkPlot.Checked = False
                                                                      ' Any preselection is cleared first, so only the
                                                                      ' second sheet's entry stays picked.
                                                                      d.lvwSheets.SelectedItems.Clear()
                                                                      d.lvwSheets.SelectedItems.Add(d.lvwSheets.Items(1))
                                                                  End Sub)
        ' R: summary(FactoMineR::CA(data.frame(a = c(10, 4, 6, 12), b = c(3, 9, 5, 8), c = c(7, 2, 11, 4))))
        Assert.Contains("14.94286", report)
        ' The \s+ lets the spacing between the variances of the first two dimensions vary with R's
        ' column widths.
        Assert.Matches("Variance\s+0\.130\s+0\.055", report)
    End Sub

    <Fact>
    Public Sub NormalQQPlotDrawsInAnRWindowAndWritesNoPdf()
        RTests.NewSheet({"x"}, {5.1, 4.9, 6.2, 5.8, 6.0, 5.5, 5.3, 6.1}.Cast(Of Object).ToArray)
        App.Run(Sub()
                    ' R must be active; every graphics device is then closed and any leftover
                    ' Rplots.pdf removed, so the later checks see only what this plot creates.
                    Assert.True(VST.RActivated())
                    VST.VSTRConnector.EvaluateNoReturn("graphics.off(); unlink('Rplots.pdf')")
                End Sub)
        App.Dialog(Of frmR_qplot)(Sub() App.Click("tsbR.qplot.QQNorm"),
                                  Sub(d)
                                      d.lvwVariables.SelectedItems.Add(d.lvwVariables.Items(0))
                                      d.OK_Button.PerformClick()
                                  End Sub)
        ' The current device's name and whether the PDF exists are both read before graphics.off
        ' closes the window, and the asserts come after that cleanup, so a failing check leaves no
        ' device open.
        Dim device = App.Run(Function() CStr(VST.VSTRConnector.Evaluate("names(dev.cur())")))
        Dim pdf = App.Run(Function() CBool(VST.VSTRConnector.Evaluate("file.exists('Rplots.pdf')")))
        App.Run(Sub() VST.VSTRConnector.EvaluateNoReturn("graphics.off()"))
        Assert.StartsWith("X11", device)
        Assert.False(pdf)
    End Sub

    <Fact>
    Public Sub QQPlotPreselectsTheFirstNumericColumn()
        ' The first column is text, so a preselection of the first numeric column must land on the
        ' second column, x.
        RTests.NewSheet({"name", "x"}, {"p", "q", "r", "s"}, {5.1, 4.9, 6.2, 5.8}.Cast(Of Object).ToArray)
        Dim picked As String = Nothing
        App.Dialog(Of frmR_qplot)(Sub() App.Click("tsbR.qplot.QQNorm"),
                                  Sub(d)
                                      ' Takes the value of the first visible selected item, or
                                      ' Nothing when there is none.
                                      picked = d.lvwVariables.SelectedItems.Cast(Of Infragistics.Win.UltraWinListView.UltraListViewItem).Where(Function(i) i.Visible).Select(Function(i) CStr(i.Value)).FirstOrDefault
                                      ' Cancel closes the dialog without running any analysis.
                                      d.Cancel_Button.PerformClick()
                                  End Sub)
        Assert.Equal("x", picked)
    End Sub
End Class
