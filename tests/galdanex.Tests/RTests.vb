Imports FarPoint.Win.Spread

''' <summary>The R dialogs, the R script window and the command window, run on Debian's R through the connector stand-in.</summary>
Public Class RTests
    ''' <summary>
    ''' Two fixed samples of eight values shared by the tests; each expected number below is R's
    ''' result on these samples.
    ''' </summary>
    Private Shared ReadOnly X As Double() = {5.1, 4.9, 6.2, 5.8, 6.0, 5.5, 5.3, 6.1}
    Private Shared ReadOnly Y As Double() = {4.2, 4.8, 5.0, 4.6, 5.3, 4.4, 4.9, 4.1}
    ''' <summary>
    ''' Set after the first successful RSetup run, so later calls skip the run; it is Shared and
    ''' therefore holds for the whole test process.
    ''' </summary>
    Private Shared registered As Boolean

    ''' <summary>Registers R as its installer does (RSetup), once, in the registry this process reads.</summary>
    Friend Shared Sub SetupR()
        If registered Then Return
        Dim output As String = ""
        Dim reg As String = Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")
        ' Uses MONO_REGISTRY_PATH when it is set and falls back to /etc/mono/registry otherwise;
        ' RSetup must exit 0, and if it fails, registered stays False so the next call tries
        ' again.
        Assert.Equal(0, Mono(Repo("stubs", "R", "bin", "RSetup.exe"), NewFolder(), If(String.IsNullOrEmpty(reg), "/etc/mono/registry", reg), output))
        registered = True
    End Sub

    ''' <summary>A new book whose columns are numbers, headed by their names.</summary>
    Friend Shared Sub NewSheet(names As String(), ParamArray columns As Object()())
        ' Registers R first, so any sheet made here can go straight to an R dialog.
        SetupR()
        App.Run(Sub()
                    App.Click("tsbFileNew")
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    For c As Integer = 0 To columns.Length - 1
                        sheet.ColumnHeader.Cells(0, c).Text = names(c)
                        ' A column is typed by its first value only: a non-String first value
                        ' gives the whole column a number cell type. names must have at least as
                        ' many entries as there are columns.
                        If TypeOf columns(c)(0) IsNot String Then sheet.Columns(c).CellType = New CellType.NumberCellType
                        ' Columns may differ in length; each one writes its own rows starting at
                        ' row 0.
                        For r As Integer = 0 To columns(c).Length - 1
                            sheet.Cells(r, c).Value = columns(c)(r)
                        Next
                    Next
                End Sub)
    End Sub

    ''' <summary>Runs the ribbon command's dialog, lets work set it, clicks OK; returns the text of the report written.</summary>
    Friend Shared Function RunDialog(Of T As Form)(key As String, Optional work As Action(Of T) = Nothing) As String
        ' Snapshot of each open report's text length before the dialog, keyed by window.
        Dim before = App.Run(Function() App.Main.MdiChildren.OfType(Of frmReport).ToDictionary(Function(f) f, Function(f) f.Report.TextLength))
        ' App.Dialog's result is compared with T's name, so the command must open a dialog of
        ' exactly that type.
        Assert.Equal(GetType(T).Name, App.Dialog(Of T)(Sub() App.Click(key),
            Sub(dlg)
                If work IsNot Nothing Then work(dlg)
                ' OK is looked up by name through the whole control tree and the first match is
                ' clicked, so this works for any dialog type without knowing its fields.
                CType(dlg.Controls.Find("OK_Button", True)(0), Button).PerformClick()
            End Sub))
        ' The report written: a new one, or the text added to an open one.
        Return App.Run(Function()
                           ' The first report that is new or whose text grew wins.
                           For Each f In App.Main.MdiChildren.OfType(Of frmReport)
                               Dim n As Integer = 0
                               ' TryGetValue leaves n at 0 for a new window, so its whole text is
                               ' returned; for a grown window only the part past its old length is
                               ' returned. For example, a report that had 120 characters and now
                               ' has 300 yields its characters from index 120 on.
                               before.TryGetValue(f, n)
                               If f.Report.TextLength > n OrElse Not before.ContainsKey(f) Then Return f.Report.Text.Substring(n)
                           Next
                           ' No report changed, so the test fails here, and the Return after it is
                           ' not reached.
                           Assert.Fail("no report")
                           Return ""
                       End Function)
    End Function

    Private Shared Function Num(Of T)(values As T()) As Object()
        ' Boxes each value as Object, so numeric arrays fit NewSheet's Object() columns.
        Return values.Cast(Of Object).ToArray
    End Function

    ''' <summary>The number printed after label in the report.</summary>
    Private Shared Function After(report As String, label As String) As Double
        ' The label is escaped so that characters such as ( or . match literally; after optional
        ' whitespace, the first run of digits, minus signs, dots and e's is taken, so p-value =
        ' 0.0091 gives 0.0091.
        Dim m = Text.RegularExpressions.Regex.Match(report, Text.RegularExpressions.Regex.Escape(label) & "\s*([-0-9.e]+)")
        Assert.True(m.Success, label & " not in " & report)
        ' Parsed with the invariant culture, so a decimal-comma locale cannot misread the dot.
        Return Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>actual as R prints it (4 or 5 significant digits) against R's full value.</summary>
    Private Shared Sub Near(expected As Double, actual As Double)
        ' Relative tolerance of 0.05%: for 3.569625885 the accepted range is about 3.567841 to
        ' 3.571411, while an expected 0 would allow no slack at all.
        Assert.InRange(actual, expected - Math.Abs(expected) * 0.0005, expected + Math.Abs(expected) * 0.0005)
    End Sub

    <Fact>
    Public Sub OneSampleTTestGivesRsTAndP()
        NewSheet({"x"}, Num(X))
        ' Hypothesised mean of 5 against X, whose mean is 44.9 / 8 = 5.6125.
        Dim report = RunDialog(Of frmR_t_test_one)("tsbR.t.test.one", Sub(d) d.txtHypMean.Text = "5")
        Near(3.569625885, After(report, "t ="))
        Near(0.009101473, After(report, "p-value ="))
    End Sub
    ''' <summary>
    ''' Group labels for 16 rows, eight a's followed by eight b's, lining up with X and then Y in
    ''' one stacked column.
    ''' </summary>
    Private Shared ReadOnly G As Object() = Enumerable.Repeat(Of Object)("a", 8).Concat(Enumerable.Repeat(Of Object)("b", 8)).ToArray

    <Fact>
    Public Sub TwoSampleTTestByGroupPrintsRsWelchTest()
        ' Stacked layout: a value column v with all 16 values and a group column g.
        NewSheet({"v", "g"}, Num(X).Concat(Num(Y)).ToArray, G)
        Dim report = RunDialog(Of frmR_t_test_two)("tsbR.t.test.two", Sub(d)
                                                                          ' With grouping on, the first list picks v as the
                                                                          ' variable and the second list picks g, at index 1,
                                                                          ' as the grouping column.
                                                                          d.chkGrouping.Checked = True
                                                                          d.lvwVariables.SelectedItems.Add(d.lvwVariables.Items(0))
                                                                          d.lvwVariables2.SelectedItems.Add(d.lvwVariables2.Items(1))
                                                                      End Sub)
        Assert.Contains("Welch Two Sample t-test", report)
        Near(4.212944641, After(report, "t ="))
        Near(0.0009143771, After(report, "p-value ="))
    End Sub

    <Fact>
    Public Sub PairwiseTTestGivesRsAdjustedPValues()
        ' z <- c(5.6, 5.9, 4.7, 5.2, 5.0, 6.3, 4.8, 5.4); pairwise.t.test(c(X, Y, z), rep(c("a", "b", "c"), each = 8),
        '   p.adjust.method = "bonferroni", pool.sd = FALSE)$p.value  # b-a 0.002743131387, c-a 1, c-b 0.03970513304
        NewSheet({"v", "g"}, Num(X).Concat(Num(Y)).Concat(Num({5.6, 5.9, 4.7, 5.2, 5.0, 6.3, 4.8, 5.4})).ToArray, G.Concat(Enumerable.Repeat(Of Object)("c", 8)).ToArray)
        Dim report = RunDialog(Of frmR_pairwise_t_test)("tsbR.pairwise.t.test", Sub(d)
                                                                                    d.lvwVariables.SelectedItems.Add(d.lvwVariables.Items(0))
                                                                                    d.UltraListView1.SelectedItems.Add(d.UltraListView1.Items(0))
                                                                                    ' Index 3 of the adjustment list is taken to be
                                                                                    ' Bonferroni, which the report check on bonferroni
                                                                                    ' confirms.
                                                                                    d.cboPAdjustMethod.SelectedIndex = 3
                                                                                    d.chkPooledSD.Checked = False
                                                                                End Sub)
        Assert.Contains("non-pooled SD", report)
        Assert.Contains("bonferroni", report)
        ' Singleline lets .* cross line breaks; the pattern takes the number after row label b and
        ' the two after row label c in R's lower-triangle table, giving b-a, c-a and c-b in that
        ' order.
        Dim p = Text.RegularExpressions.Regex.Match(report, "\nb\s+([0-9.]+).*\nc\s+([0-9.]+)\s+([0-9.]+)", Text.RegularExpressions.RegexOptions.Singleline)
        Dim expected As Double() = {0.002743131387, 1, 0.03970513304}
        For i As Integer = 0 To 2
            ' R prints them with 4 decimals.
            Assert.InRange(Double.Parse(p.Groups(i + 1).Value, Globalization.CultureInfo.InvariantCulture), expected(i) - 0.00005, expected(i) + 0.00005)
        Next
    End Sub

    <Fact>
    Public Sub VarianceTestOfTwoColumnsGivesRsF()
        NewSheet({"x", "y"}, Num(X), Num(Y))
        Dim report = RunDialog(Of frmR_var_test)("tsbR.var.test", Sub(d)
                                                                      d.lvwVariables.SelectedItems.Add(d.lvwVariables.Items(0))
                                                                      d.lvwVariables2.SelectedItems.Add(d.lvwVariables2.Items(1))
                                                                  End Sub)
        Near(1.375391032, After(report, "F ="))
        Near(0.6846823147, After(report, "p-value ="))
    End Sub

    <Fact>
    Public Sub LinearModelSummaryGivesRsCoefficients()
        NewSheet({"x", "y"}, Num(X), Num(Y))
        Dim report = RunDialog(Of frmR_lm)("tsbR.lm", Sub(d)
                                                          ' Dependent index 1 is y and independent item 0 is
                                                          ' x, so the model fits y on x.
                                                          d.cboDependent.SelectedIndex = 1
                                                          d.lvwIndependent.SelectedItems.Add(d.lvwIndependent.Items(0))
                                                      End Sub)
        Near(3.798711145, After(report, "(Intercept)"))
        ' Prefixing vbLf anchors the label at the start of a line, so an x inside earlier words of
        ' the report is not matched.
        Near(0.1539044731, After(report, vbLf & "x"))
    End Sub

    <Fact>
    Public Sub ChiSquareTestOfTwoFactorsGivesRsStatistic()
        ' Both columns are text, so NewSheet leaves them untyped and each holds 16 labels of two
        ' levels.
        NewSheet({"a", "b"}, {"u", "u", "v", "v", "u", "v", "u", "u", "v", "u", "v", "v", "u", "u", "v", "v"}, {"p", "q", "p", "q", "p", "p", "q", "p", "q", "q", "q", "p", "p", "p", "q", "q"})
        Dim report = RunDialog(Of frmR_chisq_test)("tsbR.chisq.test", Sub(d)
                                                                          d.lvwVariables.SelectedItems.Add(d.lvwVariables.Items(0))
                                                                          d.lvwVariables2.SelectedItems.Add(d.lvwVariables2.Items(1))
                                                                      End Sub)
        ' With a 2x2 table, R's chisq.test applies Yates' correction by default.
        Assert.Contains("Yates' continuity correction", report)
        Near(0.25, After(report, "X-squared ="))
        Near(0.6170750775, After(report, "p-value ="))
    End Sub

    <Fact>
    Public Sub ShapiroTestGivesRsW()
        NewSheet({"x"}, Num(X))
        Dim report = RunDialog(Of frmR_shapiro_test)("tsbR.shapiro.test")
        Near(0.9362048816, After(report, "W ="))
        Near(0.5741679459, After(report, "p-value ="))
    End Sub

    <Fact>
    Public Sub TableCountsTheLevelsOfAColumn()
        NewSheet({"a"}, {"u", "u", "v", "w", "u"})
        Dim report = RunDialog(Of frmR_table)("tsbR.table")
        ' The levels sit on one line with their counts below: u, u, v, w, u gives u 3, v 1 and w
        ' 1, and \r?\n accepts either line ending.
        Assert.Matches("u\s+v\s+w\s*\r?\n\s*3\s+1\s+1", report)
    End Sub
    <Fact>
    Public Sub LillieforsNormalityTestLoadsNortestAndGivesRsD()
        NewSheet({"x"}, Num(X))
        ' The menu key chooses the test within the shared dialog type frmR_test.
        Dim report = RunDialog(Of frmR_test)("tsbR.test.Lilliefors")
        Near(0.1626929534, After(report, "D ="))
        Near(0.7703876624, After(report, "p-value ="))
    End Sub

    ''' <summary>Types the command in the command window and presses Enter; returns the window's text.</summary>
    Friend Shared Function Enter(command As String) As String
        SetupR()
        Return App.Run(Function()
                           ' WriteText appends the command to the window.
                           App.Main.txtCommand.WriteText(command)
                           ' OnKeyDown is protected, so it is invoked by reflection with an Enter
                           ' key, as a real key press would do; the returned text is the whole
                           ' window, earlier output included.
                           GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App.Main.txtCommand, {New KeyEventArgs(Keys.Enter)})
                           Return App.Main.txtCommand.Text
                       End Function)
    End Function

    <Fact>
    Public Sub CommandWindowPrintsRsAnswer()
        ' qt(0.975, 7) is the 97.5% quantile of Student's t with 7 degrees of freedom.
        Assert.Contains("[1] 2.364624", Enter("qt(0.975, 7)"))
    End Sub

    <Fact>
    Public Sub CommandHistoryExecuteRunsTheCommandOnce()
        Enter("qt(0.95, 7)")
        Dim counts = App.Run(Function()
                                 With App.Main
                                     ' Answers are counted by splitting the window text on the
                                     ' printed value: n occurrences give n + 1 pieces.
                                     Dim runs = Function() Split(.txtCommand.Text, "[1] 1.894579").Length - 1
                                     ' Counts the history entries whose text is exactly this
                                     ' command.
                                     Dim entries = Function() .lvwCommandHistory.Items.Cast(Of ListViewItem).Count(Function(i) i.Text = "qt(0.95, 7)")
                                     Dim before = {runs(), entries()}
                                     ' The history pane is activated and only the last matching
                                     ' entry is selected, so execute acts on a single entry.
                                     .dockManager.ControlPanes("CommandHistory").Activate()
                                     .lvwCommandHistory.SelectedItems.Clear()
                                     .lvwCommandHistory.Items.Cast(Of ListViewItem).Last(Function(i) i.Text = "qt(0.95, 7)").Selected = True
                                     ' Calls the toolbar handler directly with the execute tool,
                                     ' as a click on that tool would.
                                     .tlbManager_ToolClick(.tlbCommandHistory, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(.tlbCommandHistory.Tools("tsbR.history.execute"), Nothing))
                                     ' Both differences must be exactly 1, which catches a command
                                     ' run twice or logged twice.
                                     Return {runs() - before(0), entries() - before(1)}
                                 End With
                             End Function)
        ' Rscript: qt(0.95, 7) is 1.894579; one more answer and one more history entry.
        Assert.Equal({1, 1}, counts)
    End Sub

    <Fact>
    Public Sub ScriptWindowRunsTheScriptInRAndSavesIt()
        SetupR()
        Dim file As String = Path.Combine(NewFolder(), "s.r")
        Dim output = App.Run(Function()
                                 App.Click("tsbFileNewScript")
                                 Dim script = CType(App.Main.ActiveMdiChild, frmScript)
                                 ' The mean of 2, 4 and 9 is 5, and times 10 it is 50.
                                 script.Script.Text = "z <- c(2, 4, 9)" & vbCrLf & "mean(z) * 10"
                                 App.Click("tsbR.script.run")
                                 ' Save is private and is called by reflection; its Boolean result
                                 ' is turned into a string and dropped, so the save is judged by
                                 ' the file's content afterwards.
                                 CType(GetType(frmScript).GetMethod("Save", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(script, {file}), Boolean).ToString()
                                 Return script.Output.Text
                             End Function)
        Assert.Contains("[1] 50", output)
        ' TrimEnd lets the saved file end with a line break.
        Assert.Equal("z <- c(2, 4, 9)" & vbCrLf & "mean(z) * 10", IO.File.ReadAllText(file).TrimEnd())
    End Sub

    <Fact>
    Public Sub DataSetViewListsRsDataFramesAndShowsOneInABook()
        NewSheet({"x"}, Num(X))
        ' An R dialog is run on the sheet first; the data set list below is then expected to hold
        ' an entry keyed XSheet1.
        RunDialog(Of frmR_shapiro_test)("tsbR.shapiro.test")
        Dim sheet = App.Run(Function()
                                Dim args As New Infragistics.Win.UltraWinToolbars.BeforeToolDropdownEventArgs(App.Main.tlbManager.Tools("tsbR.dataset.view"), Nothing)
                                ' The dropdown handler is invoked by reflection, as opening the
                                ' menu would do, and it must not cancel; the list tool is searched
                                ' only after that.
                                App.Main.GetType().GetMethod("tlbManager_BeforeToolDropdown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App.Main, {App.Main.tlbManager, args})
                                Assert.False(args.Cancel)
                                Dim list = CType(App.Main.tlbManager.Tools("tsbR.dataset.view.mru"), Infragistics.Win.UltraWinToolbars.ListTool)
                                Dim item = list.ListToolItems.Cast(Of Infragistics.Win.UltraWinToolbars.ListToolItem).First(Function(i) i.Key = "XSheet1")
                                ' Clicking that item is expected to show the data frame in a book,
                                ' whose active sheet is returned.
                                App.Main.tlbManager_ToolClick(App.Main.tlbManager, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(list, item))
                                Return App.Main.ActiveData.Book.ActiveSheet
                            End Function)
        App.Run(Sub()
                    Assert.Equal("x", sheet.ColumnHeader.Cells(0, 0).Text)
                    ' Row 2 holds X's third value, 6.2.
                    Assert.Equal(6.2, CDbl(sheet.Cells(2, 0).Value))
                End Sub)
    End Sub
    <Fact>
    Public Sub HelpRequestInTheCommandWindowShowsRsHelpPage()
        ' Without a working web browser pane (Mono) the request falls back to R's text help.
        Dim text = Enter("?t.test")
        ' Enter returns the whole window text, so the help page is looked for anywhere in it.
        Assert.Contains("Student's t-Test", text)
        Assert.Contains("Performs one and two sample t-tests", text)
    End Sub

    ' --- jobs 6 and 7: R data sets ---

    ''' <summary>Enters a command in the command window; returns what R answered.</summary>
    Private Shared Function Command(line As String) As String
        ' The length before the command, so the Substring keeps only the echoed command and R's
        ' answer.
        Dim n = App.Run(Function() App.Main.txtCommand.TextLength)
        Return Enter(line).Substring(n)
    End Function

    <Fact>
    Public Sub ImportDatasetReadsATextFileIntoAnRDataFrame()
        SetupR()
        Dim file As String = Path.Combine(NewFolder(), "plants.txt")
        ' Tab-separated with LF line endings: a header and three rows, whose mean height is (4.5 +
        ' 6 + 7.25) / 3 = 5.916667.
        IO.File.WriteAllText(file, "height" & vbTab & "kind" & vbLf & "4.5" & vbTab & "a" & vbLf & "6" & vbTab & "b" & vbLf & "7.25" & vbTab & "a" & vbLf)
        ' Answer runs the import click with file as its given answer, so the dialog opens on that
        ' file.
        App.Dialog(Of frmImportDataset)(Sub() OutputTests.Answer(Sub() App.Click("tsbR.dataset.import"), file),
                                        Sub(d)
                                            ' The data set is expected to be named after the file
                                            ' without its extension, and the preview to show the
                                            ' header height, 3 rows and b at row 1, column 1.
                                            Assert.Equal("plants", d.cboDataset.Text)
                                            Dim preview = d.DataView.ActiveSheet
                                            Assert.Equal({"height", "3", "b"}, {preview.ColumnHeader.Cells(0, 0).Text, CStr(preview.RowCount), preview.Cells(1, 1).Text})
                                            d.OK_Button.PerformClick()
                                        End Sub)
        ' R: d <- read.delim("plants.txt"); dim(d); mean(d$height)
        Dim answer = Command("dim(plants); mean(plants$height)")
        ' The dim result means 3 rows and 2 columns.
        Assert.Contains("[1] 3 2", answer)
        Assert.Contains("[1] 5.916667", answer)
    End Sub

    <Fact>
    Public Sub ExportDatasetWritesAnRDataFrameThatRReadsBack()
        SetupR()
        ' The data frame is made in R itself, so the export has to read it from R rather than from
        ' a sheet.
        Command("trees3 <- head(trees, 3)")
        Dim file As String = Path.Combine(NewFolder(), "trees3.txt")
        App.Dialog(Of frmExportDataset)(Sub() App.Click("tsbR.dataset.export"),
                                        Sub(d)
                                            d.lstDataFrame.SelectedItem = "trees3"
                                            d.txtFileName.Text = file
                                            d.OK_Button.PerformClick()
                                        End Sub)
        ' R: sum(head(trees, 3)$Volume) is 30.8
        Assert.Contains("[1] 30.8", Command("sum(read.delim(""" & file & """)$Volume)"))
    End Sub

    <Fact>
    Public Sub ExportToSheetCopiesAnRDataFrameIntoTheChosenBook()
        NewSheet({"x"}, Num(X))
        ' The doubled quotes in the VB literal give R the strings "p" and "q".
        Command("pair <- data.frame(u = c(1.5, 2.5), w = c(""p"", ""q""))")
        ' The active book and its sheet count are kept, so the export can be shown to add one
        ' sheet to this very book.
        Dim book = App.Run(Function() App.Main.ActiveData)
        Dim sheets = App.Run(Function() book.Book.Sheets.Count)
        App.Dialog(Of frmExport2Sheet)(Sub() App.Click("tsbSheetExport"),
                                       Sub(d)
                                           ' The book is picked by the item whose Tag is that book
                                           ' object, not by its caption.
                                           d.cboBook.SelectedItem = d.cboBook.Items.Cast(Of Infragistics.Win.ValueListItem).First(Function(i) i.Tag Is book)
                                           d.lstDataFrame.SelectedItem = "pair"
                                           ' The sheet name is typed rather than picked; the
                                           ' export is expected to create it, raising the sheet
                                           ' count by one.
                                           d.cboSheet.Text = "pairs"
                                           d.OK_Button.PerformClick()
                                       End Sub)
        App.Run(Sub()
                    Dim sheet = book.Book.ActiveSheet
                    Assert.Equal({"pairs", "u", "w", "2.5", "q"}, {sheet.SheetName, sheet.ColumnHeader.Cells(0, 0).Text, sheet.ColumnHeader.Cells(0, 1).Text, sheet.Cells(1, 0).Text, sheet.Cells(1, 1).Text})
                    Assert.Equal(sheets + 1, book.Book.Sheets.Count)
                End Sub)
    End Sub
    <Fact>
    Public Sub DataFrameOfOneRowFillsTheSheetWithItsRowName()
        NewSheet({"x"}, Num(X))
        ' A data frame of one row, which must still fill the sheet and give the row header R's row
        ' name 1.
        Command("one <- data.frame(u = 4.5)")
        App.Run(Sub()
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    Assert.True(VST.RDataFrame2Sheet("one", sheet, True))
                    Assert.Equal({"4.5", "1"}, {sheet.Cells(0, 0).Text, sheet.RowHeader.Cells(0, 0).Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub ImportDatasetRereadsWhenTheOwnDelimiterIsChanged()
        SetupR()
        Dim file As String = Path.Combine(NewFolder(), "kinds.txt")
        ' Semicolon-delimited, so only ; splits it correctly.
        IO.File.WriteAllText(file, "height;kind" & vbLf & "4.5;a" & vbLf & "6;b" & vbLf)
        Dim header As String = ""
        App.Dialog(Of frmImportDataset)(Sub() OutputTests.Answer(Sub() App.Click("tsbR.dataset.import"), file),
                                        Sub(d)
                                            ' Switching to a comma and back must read the file
                                            ' again, so column 1's header shows kind after the
                                            ' second change.
                                            d.txtVariableDelimiter.Text = ","
                                            d.txtVariableDelimiter.Text = ";"
                                            header = d.DataView.ActiveSheet.ColumnHeader.Cells(0, 1).Text
                                        End Sub)
        Assert.Equal("kind", header)
    End Sub
End Class
