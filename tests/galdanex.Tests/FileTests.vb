Imports FarPoint.Win.Spread

''' <summary>Books and charts as files: text files with tabs, .csv import through Browse, chart images and Excel export.</summary>
Public Class FileTests
    Implements IDisposable
    ''' <summary>Closes, as after a StatsTests test, the books and charts that the test opened, answering their questions.</summary>
    Private ReadOnly windows As New StatsTests
    ''' <summary>
    ''' A folder made for this test instance; every file these tests write goes under it.
    ''' </summary>
    Private ReadOnly Dir As String = Run.NewFolder()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' windows.Dispose is passed as the action to OutputTests.Answer, so the closing runs
        ' inside it.
        OutputTests.Answer(AddressOf windows.Dispose)
    End Sub

    ''' <summary>Runs File › Export with the type of this mode and the file name given, then OK; returns the file written.</summary>
    Private Shared Function Export(mode As ieMode, file As String, Optional work As Action(Of frmExport) = Nothing) As String
        ' The result of App.Dialog is compared with the form's type name, so the test fails here
        ' if some other window came up.
        Assert.Equal("frmExport", App.Dialog(Of frmExport)(Sub() App.Click("tsbFileExport"),
            Sub(d)
                ' First throws if no export type has the mode asked for.
                d.cboType.SelectedItem = d.cboType.Items.Cast(Of ieType).First(Function(t) t.Mode = mode)
                d.txtFileName.Text = file
                ' The captured parameter is reassigned inside the lambda, so Return gives the path
                ' with the chosen type's extension, which is where the export writes.
                file = Path.ChangeExtension(file, CType(d.cboType.SelectedItem, ieType).Extension)
                ' work runs after the type and name are set and before OK, so it sees the options
                ' of the chosen type.
                If work IsNot Nothing Then work(d)
                d.OK_Button.PerformClick()
            End Sub))
        Return file
    End Function

    <Fact>
    Public Sub TextFileSavedAsTabsOpensToTheSameCells()
        Dim file As String = Path.Combine(Dir, "typed.txt")
        StatsTests.NewBook({3, 1, 4, 2, 5}, {3.25, 2.5, 1, 5.5, 4}, {9, 8, 7, 6, 5})
        OutputTests.Answer(Sub() App.Click("tsbFileSaveAsText"), file)
        ' Row 0 (3, 3.25 and 9) is written as one tab-separated line ending in CR LF.
        Assert.Contains("3" & vbTab & "3.25" & vbTab & "9" & vbCrLf, IO.File.ReadAllText(file))
        OutputTests.Answer(Sub() App.Click("tsbFileClose"))
        App.Run(Sub()
                    Dim sh As SheetView = CType(App.Main.OpenDocument(file), frmBook).Book.ActiveSheet
                    ' The cells are read relative to the last non-empty data column, so the check
                    ' does not depend on where the columns start after reopening. In row 3, the
                    ' three columns hold 2, 5.5 and 6.
                    Dim last As Integer = sh.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
                    Assert.Equal({"2", "5.5", "6"}, {sh.Cells(3, last - 2).Text, sh.Cells(3, last - 1).Text, sh.Cells(3, last).Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub CsvChosenWithBrowseFillsTheImportedSheet()
        Dim file As String = Path.Combine(Dir, "weights.csv")
        ' The file has a header line and two data rows, separated by commas.
        IO.File.WriteAllText(file, "kg,cm" & vbCrLf & "72.5,180" & vbCrLf & "65,172" & vbCrLf)
        StatsTests.NewBook({1})
        App.Dialog(Of frmImport)(Sub() App.Click("tsbFileImportText"),
            Sub(d)
                ' The delimiter option at index 2 is the one used with this comma-separated file.
                d.rdbDelimiterVariable.CheckedIndex = 2
                ' Browse opens a file chooser, which is answered with the path.
                OutputTests.Answer(Sub() d.cmdBrowse.PerformClick(), file)
                d.OK_Button.PerformClick()
            End Sub)
        App.Run(Sub()
                    Dim sh As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    ' The file's first line becomes the column headers, so data row 1 is the
                    ' second record: 65 and 172.
                    Assert.Equal("cm", sh.ColumnHeader.Cells(0, 1).Text)
                    Assert.Equal({"65", "172"}, {sh.Cells(1, 0).Text, sh.Cells(1, 1).Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub ChartExportedAsPngLandsInTheChosenFolder()
        ' A new chart document is made and becomes active, so the export offers chart types.
        App.Dialog(Of frmNewItem)(Sub() App.Click("tsbFileNewItem"),
                                  Sub(d)
                                      d.lvwItem.Items("DataChart").Activate()
                                      d.OK_Button.PerformClick()
                                  End Sub)
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Dir, "out68")).FullName
        Export(ieMode.ChartPNG, Path.Combine(folder, "chart.png"))
        ' The decoded image format is compared with PNG's, which checks the content and not only
        ' the extension; Using releases the bitmap and its file.
        Using img As New Drawing.Bitmap(Path.Combine(folder, "chart.png"))
            Assert.Equal(Drawing.Imaging.ImageFormat.Png.Guid, img.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub ExcelExportWithColumnHeadersWritesThemAsTheFirstRow()
        StatsTests.NewBook({1.5, 2.5}, {7, 8})
        ' The user's choice: Yes on the row labelled "Include Column Headers".
        Dim file As String = Export(ieMode.SheetExcel, Path.Combine(Dir, "headers.xls"), Sub(d)
                                 ' At this point the text-export options sheet still shows "None"
                                 ' in row 3, column 1.
                                 Assert.Equal("None", d.fpsSheetText.ActiveSheet.Cells(3, 1).Text)
                                 Dim options As SheetView = d.fpsSheetExcel.ActiveSheet
                                 ' The row is found by its label, not by a fixed index; First
                                 ' throws if the label is missing.
                                 Dim row As Integer = Enumerable.Range(0, options.RowCount).First(Function(r) options.Cells(r, 0).Text = "Include Column Headers")
                                 ' The cell stores an index into the MultiOptionCellType's Items,
                                 ' so "Yes" is set as its position there.
                                 options.Cells(row, 1).Value = Array.IndexOf(CType(options.Cells(row, 1).CellType, CellType.MultiOptionCellType).Items, "Yes")
                             End Sub)
        App.Run(Sub()
                    Dim sh As SheetView = CType(App.Main.OpenDocument(file), frmBook).Book.ActiveSheet
                    ' The headers take row 0, so the data starts in row 1, and x1's second value,
                    ' 2.5, is in row 2.
                    Assert.Equal({"x1", "x2"}, {sh.Cells(0, 0).Text, sh.Cells(0, 1).Text})
                    Assert.Equal("2.5", sh.Cells(2, 0).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub TextExportOfTheSelectionWithNoneSelectedWritesTheSheet()
        StatsTests.NewBook({1.5, 2.5})
        App.Run(Sub() App.Main.ActiveData.Book.ActiveSheet.ClearSelection())
        ' The selection option is ticked while nothing is selected; the file still holds 2.5, so
        ' the whole sheet was written.
        Dim file As String = Export(ieMode.SheetText, Path.Combine(Dir, "all.txt"), Sub(d) d.rdbObjectSelected.Checked = True)
        Assert.Contains("2.5", IO.File.ReadAllText(file))
    End Sub
End Class
