Imports FarPoint.Win.Spread

''' <summary>What a dialog or R writes shows: an R dialog's report, Sheet Split's new book; the command history and
''' Variable Format log no error.</summary>
Public Class OutputShowTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit creates a new instance of the class for each test and disposes it afterwards, so every
    ''' test here gets the cleanup that StatsTests does after its own tests.
    ''' </summary>
    Private ReadOnly cleanup As New StatsTests

    Public Sub Dispose() Implements IDisposable.Dispose
        cleanup.Dispose()
    End Sub

    ''' <summary>
    ''' Counts the entries in the main window's error list, read on the window's thread. Tests take
    ''' this count before and after an action, so only entries added by that action count.
    ''' </summary>
    Private Shared Function Errors() As Integer
        Return App.Run(Function() App.Main.lvwErrorList.Items.Count)
    End Function

    <Fact>
    Public Sub OneSampleTTestShowsItsReport()
        RTests.SetupR()
        ' The eight values sum to 44.9, so the mean is 5.6125. Tested against a hypothesised mean
        ' of 5, this gives df = 8 - 1 = 7.
        StatsTests.NewBook({5.1, 4.9, 6.2, 5.8, 6.0, 5.5, 5.3, 6.1})
        App.Dialog(Of frmR_t_test_one)(Sub() App.Click("tsbR.t.test.one"),
                                       Sub(d)
                                           d.txtHypMean.Text = "5"
                                           d.OK_Button.PerformClick()
                                       End Sub)
        App.Run(Sub()
                    ' The report comes up as the active child window. The cast throws if the
                    ' active child is not a frmReport.
                    Dim report = CType(App.Main.ActiveMdiChild, frmReport)
                    Assert.True(report.Visible)
                    ' R: t.test(x, mu = 5)
                    Assert.Matches("t = 3\.5696, df = 7, p-value = 0\.009101", report.Report.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub TwentyCommandsInTheCommandWindowLogNoError()
        RTests.SetupR()
        ' The count is taken after R is set up, so entries from setting up R do not count against
        ' the twenty commands.
        Dim before = Errors()
        ' Past a dozen entries the history list, never shown yet, used to scroll out of its range.
        For i As Integer = 1 To 20
            ' Each command is entered in turn. The last one, 1 + 20, prints [1] 21 and must be the
            ' last history item.
            RTests.Enter("1 + " & i)
        Next
        App.Run(Sub()
                    Assert.Contains("[1] 21", App.Main.txtCommand.Text)
                    Assert.Equal("1 + 20", App.Main.lvwCommandHistory.Items.Cast(Of ListViewItem).Last.Text)
                    Assert.Equal(before, App.Main.lvwErrorList.Items.Count)
                End Sub)
    End Sub

    <Fact>
    Public Sub SheetSplitOpensTheNewBookWithASheetPerLevel()
        ' Three columns, x1 to x3. Grouping on the third puts rows 2 and 5 at level 1 and rows 1,
        ' 3 and 4 at level 2, which gives sheets of 2 and 3 rows.
        StatsTests.NewBook({1, 2, 3, 4, 5}, {6, 7, 8, 9, 10}, {2, 1, 2, 2, 1})
        App.Dialog(Of frmSheetSplit)(Sub() App.Click("tsbSheetSplit"),
                                     Sub(d)
                                         ' Index 2 is the third column, the one that holds the
                                         ' levels 2, 1, 2, 2, 1.
                                         d.cboColumn.SelectedIndex = 2
                                         d.OK_Button.PerformClick()
                                     End Sub)
        App.Run(Sub()
                    Dim book = CType(App.Main.ActiveMdiChild, frmBook)
                    Assert.True(book.Visible)
                    ' Each sheet is named column=level, and the sheets come in ascending order of
                    ' level.
                    Assert.Equal({"x3=1", "x3=2"}, book.Book.Sheets.Cast(Of SheetView).Select(Function(s) s.SheetName))
                    Assert.Equal({2, 3}, book.Book.Sheets.Cast(Of SheetView).Select(Function(s) s.RowCount))
                End Sub)
    End Sub

    <Fact>
    Public Sub VariableFormatToNumberLogsNothing()
        App.Run(Sub()
                    App.Click("tsbFileNew")
                    ' A numeric text in the first cell gives the conversion to Number a value to
                    ' convert.
                    App.Main.ActiveData.Book.ActiveSheet.Cells(0, 0).Text = "2.5"
                End Sub)
        Dim before = Errors()
        App.Dialog(Of frmColumnFormat)(Sub() App.Click("tsbVariableFormat"),
                                       Sub(d)
                                           ' As the window manager activates it (which ends its loading), then the user picks Number.
                                           GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {EventArgs.Empty})
                                           d.cboVariableType.SelectedIndex = 2
                                           d.OK_Button.PerformClick()
                                       End Sub)
        App.Run(Sub()
                    Assert.Equal(before, App.Main.lvwErrorList.Items.Count)
                    ' The format change shows up as the cell type of the first column.
                    Assert.IsType(Of CellType.NumberCellType)(App.Main.ActiveData.Book.ActiveSheet.Columns(0).CellType)
                End Sub)
    End Sub
End Class
