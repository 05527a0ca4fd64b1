Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinExplorerBar

''' <summary>Dialogs as the user works them: a group of an explorer bar chosen by its header, an item of an option set.</summary>
Public Class PaneTests
    Implements IDisposable
    ''' <summary>Closes the books and reports that the test opened, unsaved, as after the statistics tests.</summary>
    Private ReadOnly opened As New StatsTests

    Public Sub Dispose() Implements IDisposable.Dispose
        opened.Dispose()
    End Sub

    <Fact>
    Public Sub TwoSampleKSRunsOnTheColumnsGroupChosenByItsHeader()
        StatsTests.NewBook({5.1, 4.9, 6.2, 5.8, 6.0, 5.5, 5.3, 6.4}, {4.2, 5.0, 4.8, 5.6, 4.4, 4.95, 5.2, 4.1})
        ' Records each open report's text length before the run, keyed by window, so only text
        ' appended by this test is read afterwards; a report missing from this map is new and is
        ' read from its start.
        Dim lengths = App.Run(Function() App.Main.MdiChildren.OfType(Of frmReport).ToDictionary(Function(r) r, Function(r) r.Report.TextLength))
        Dim boxes As List(Of String) = Nothing
        App.Dialog(Of frmParametricTwoKSTest)(Sub() App.Click("tsbStatTwoKSTest"),
            Sub(d)
                ' The group is found by its Key, and the button whose caption equals that group's
                ' header text is then clicked, as a user would; Single fails the test if no button
                ' or more than one matches.
                Dim group = d.exbData.Groups.Cast(Of UltraExplorerBarGroup).Single(Function(g) g.Key = "Column")
                d.exbData.Controls.OfType(Of Button).Single(Function(b) b.Text = group.Text).PerformClick()
                ' Picks the first entry of one list and the second entry of the other, so that two
                ' different entries are compared.
                d.lvwData1.SelectedItems.Add(d.lvwData1.Items(0))
                d.lvwData2.SelectedItems.Add(d.lvwData2.Items(1))
                ' Answer wraps the OK click and yields the message boxes met on the way; the
                ' assertion after the dialog expects none.
                boxes = OutputTests.Answer(Sub() d.OK_Button.PerformClick())
            End Sub)
        Assert.Empty(boxes)
        ' Concatenates the new text of every open report: a report with a recorded length
        ' contributes only the part past it, and a report opened during the test contributes all
        ' of its text.
        Dim text = App.Run(Function() String.Concat(App.Main.MdiChildren.OfType(Of frmReport).Select(Function(r) r.Report.Text.Substring(If(lengths.ContainsKey(r), lengths(r), 0)))))
        ' R: ks.test(x, y), exact (no ties)
        StatsTests.HasNumbers(text, 0.625, 0.08702408702)
    End Sub

    <Fact>
    Public Sub ImportTextFileSplitsAtTheSemicolonChosen()
        Dim file As String = Path.Combine(NewFolder(), "semicolon.txt")
        ' A header line and two data lines whose fields are split only by semicolons, so any other
        ' delimiter would leave x;y in a single column.
        IO.File.WriteAllText(file, "x;y" & vbCrLf & "1.5;u" & vbCrLf & "2.5;v" & vbCrLf)
        App.Run(Sub() App.Click("tsbFileNew"))
        App.Dialog(Of frmImport)(Sub() App.Click("tsbFileImportText"),
            Sub(d)
                d.txtFileName.Text = file
                ' The radio button is found by its caption and must lie wholly inside its group's
                ' client area, so a layout that puts it out of view fails with its bounds in the
                ' message.
                Dim semicolon = d.rdbDelimiterVariable.Controls.OfType(Of RadioButton).Single(Function(b) b.Text = "Semicolon")
                Assert.True(d.rdbDelimiterVariable.ClientRectangle.Contains(semicolon.Bounds), "Semicolon at " & semicolon.Bounds.ToString)
                semicolon.PerformClick()
                d.OK_Button.PerformClick()
            End Sub)
        App.Run(Sub()
                    Dim sh As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    ' Header y in column 1 and the values 2.5 and v in row 1 show that the first
                    ' line became the headers and that every line was split at its semicolon.
                    Assert.Equal("y", sh.ColumnHeader.Cells(0, 1).Text)
                    Assert.Equal("2.5", sh.Cells(1, 0).Text)
                    Assert.Equal("v", sh.Cells(1, 1).Text)
                End Sub)
    End Sub
End Class
