Imports FarPoint.Win.Spread

''' <summary>Ribbon state buttons of the sheet, case and variable tabs, and the tabs of reports, scripts and charts.</summary>
Public Class RibbonTests
    Inherits ClosesItsBooks

    <Fact>
    Public Sub SheetCaseAndVariableToolsSetTheActiveSheet()
        ' The two test methods here share no state. Each one runs its steps through App.Run and
        ' reads the results inside those same blocks. The new book from tsbFileNew gets the label
        ' "b" on column 1, so the insert-left check at the end can see that column shift.
        App.Run(Sub() App.Click("tsbFileNew"))
        App.Run(Sub()
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    sheet.Columns(1).Label = "b"
                    ' Active cell (2, 1) sets the targets: the case tool acts on row 2 and the
                    ' variable tools act on column 1. The asserts below read back exactly that row
                    ' and that column.
                    sheet.SetActiveCell(2, 1)
                    FormatTests.Toggle("tsbSheetLock")
                    FormatTests.Toggle("tsbSheetHeaderPrint", False)
                    FormatTests.Toggle("tsbCaseVisible", False)
                    FormatTests.Toggle("tsbVariableAutoFilter")
                    FormatTests.Toggle("tsbVariableValidationFactorDisallow")
                    Assert.True(sheet.Protect)
                    Assert.Equal(PrintHeader.Hide, sheet.PrintInfo.ShowColumnHeader)
                    Assert.False(sheet.Rows(2).Visible)
                    Assert.True(sheet.Columns(1).AllowAutoFilter)
                    Assert.Equal(VST.MisplacedItem.Disallow, VST.ColumnGetValidation(sheet.Columns(1)).MisplacedItem)
                    ' The selection is cleared first so that only the added range is selected when
                    ' tsbSheetPrintArea reads it.
                    sheet.ClearSelection()
                    ' The arguments are row 1, column 0, 2 rows and 3 columns. That covers rows 1
                    ' to 2 and columns 0 to 2, which is the {1, 2, 0, 2} the next assert expects.
                    sheet.AddSelection(1, 0, 2, 3)
                    App.Click("tsbSheetPrintArea")
                    Assert.Equal({1, 2, 0, 2}, {sheet.PrintInfo.RowStart, sheet.PrintInfo.RowEnd, sheet.PrintInfo.ColStart, sheet.PrintInfo.ColEnd})
                    ' Inserting a column left of the active column 1 pushes the labelled "b"
                    ' column to index 2.
                    FormatTests.Toggle("tsbVariableInsertLeft")
                    Assert.Equal("b", sheet.Columns(2).Label)
                End Sub)
    End Sub

    <Fact>
    Public Sub ReportScriptAndChartToolsActOnTheActiveWindow()
        ' The report form is returned from App.Run so the next block can check it. Its text is
        ' "mean 72.5", and Select(0, 4) selects "mean", so the bold tool has a selection to
        ' format. Activate makes it the window the tools act on.
        Dim report = App.Run(Function()
                                 Dim r = CType(App.Main.Create(New frmReport, VST.DocumentClass.Report, True, ""), frmReport)
                                 r.Report.Text = "mean 72.5"
                                 r.Report.Select(0, 4)
                                 r.Activate()
                                 Return r
                             End Function)
        App.Run(Sub()
                    FormatTests.Toggle("tsbFormatWordWrap", False)
                    FormatTests.Toggle("tsbFormatBold")
                    Assert.False(report.Report.WordWrap)
                    Assert.True(report.Report.SelectionFont.Bold)
                End Sub)
        App.Run(Sub()
                    ' Each window is disposed after its checks, before the next is created and
                    ' activated. The tools then meet one window of the kind under test.
                    report.Dispose()
                    Dim s = CType(App.Main.Create(New frmScript, VST.DocumentClass.Script, True, ""), frmScript)
                    s.Activate()
                    FormatTests.Toggle("tsbScriptShowLineNumbers", False)
                    FormatTests.Toggle("tsbScriptAutoIndentModeSmart")
                    Assert.False(s.Script.ShowLineNumbers)
                    Assert.Equal(Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode.Smart, s.Script.AutoIndentMode)
                    s.Dispose()
                    Dim c As New frmChart
                    ' A series is added before Create, so the chart holds data when it becomes the
                    ' active window.
                    c.Chart.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries()
                    App.Main.Create(c, VST.DocumentClass.Chart, True, "")
                    c.Activate()
                    App.Click("tsbChartY2Axis")
                    ' Assert.Same checks that the main property grid was handed the chart's own
                    ' AxisY2 object, not an equal one.
                    Assert.Same(c.Chart.ChartArea.AxisY2, App.Main.PropertyGrid.SelectedObject)
                    c.Dispose()
                End Sub)
    End Sub

    <Fact>
    Public Sub ScriptUseTabStopsToolTurnsTabStopsOn()
        App.Run(Sub()
                    Dim s = CType(App.Main.Create(New frmScript, VST.DocumentClass.Script, True, ""), frmScript)
                    s.Activate()
                    FormatTests.Toggle("tsbScriptUseTabStops")
                    Assert.True(s.Script.UseTabStops)
                    s.Dispose()
                End Sub)
    End Sub
End Class
