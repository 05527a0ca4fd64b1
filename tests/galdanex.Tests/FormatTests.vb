Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinToolbars

''' <summary>Formatting of the active sheet from the ribbon's state buttons.</summary>
Public Class FormatTests
    Inherits ClosesItsBooks
    ''' <summary>Sets a state button as the user's click leaves it, then runs its command.</summary>
    Friend Shared Sub Toggle(key As String, Optional checked As Boolean = True)
        ' The command reads Checked, so the state is set before Click runs it. Toggle does not
        ' wrap itself in App.Run, so callers here call it inside one.
        CType(App.Main.tlbManager.Tools(key), StateButtonTool).Checked = checked
        App.Click(key)
    End Sub

    <Fact>
    Public Sub FontStyleAlignmentAndMergeApplyToTheSelectedBlock()
        App.Run(Sub() App.Click("tsbFileNew"))
        App.Run(Sub()
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    sheet.ClearSelection()
                    ' AddSelection takes row, column, row count and column count, so the block is
                    ' cells (1,1) to (2,2).
                    sheet.AddSelection(1, 1, 2, 2)
                    Toggle("tsbFormatBold")
                    Toggle("tsbFormatItalic")
                    ' Italic is turned on and then off, so the check below is on the off state.
                    Toggle("tsbFormatItalic", False)
                    Toggle("tsbFormatHorizontalCenter")
                    Toggle("tsbFormatVerticalTop")
                    Toggle("tsbFormatMerge")
                    ' Cell (2,2) is the lower-right corner of the block.
                    With sheet.Cells(2, 2)
                        Assert.True(.Font.Bold)
                        Assert.False(.Font.Italic)
                        Assert.Equal(CellHorizontalAlignment.Center, .HorizontalAlignment)
                        Assert.Equal(CellVerticalAlignment.Top, .VerticalAlignment)
                    End With
                    ' Cell (0,0), outside the block, is left with no font of its own.
                    Assert.Null(sheet.Cells(0, 0).Font)
                    ' After the merge, the top-left cell spans 2 rows and 2 columns.
                    Assert.Equal(2, sheet.Cells(1, 1).RowSpan)
                    Assert.Equal(2, sheet.Cells(1, 1).ColumnSpan)
                End Sub)
    End Sub

    <Fact>
    Public Sub HeaderRowAndCaseHeaderColumnTakeTheirOwnAlignment()
        App.Run(Sub() App.Click("tsbFileNew"))
        App.Run(Sub()
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    ' The combo texts pick which header row and header column the next buttons
                    ' format; "0" is the first of each.
                    CType(App.Main.tlbManager.Tools("tsbVariableHeaderRowIndex"), ComboBoxTool).Text = "0"
                    CType(App.Main.tlbManager.Tools("tsbCaseHeaderColumnIndex"), ComboBoxTool).Text = "0"
                    Toggle("tsbVariableHeaderRowHorizontalRight")
                    Toggle("tsbCaseHeaderColumnVerticalBottom")
                    Assert.Equal(CellHorizontalAlignment.Right, sheet.ColumnHeader.Rows(0).HorizontalAlignment)
                    Assert.Equal(CellVerticalAlignment.Bottom, sheet.RowHeader.Columns(0).VerticalAlignment)
                    ' The alignment of the header row does not spread to the data cells.
                    Assert.NotEqual(CellHorizontalAlignment.Right, sheet.Cells(0, 0).HorizontalAlignment)
                End Sub)
    End Sub

    <Fact>
    Public Sub PageGridAndFreezeSettingsApplyToTheSheet()
        App.Run(Sub() App.Click("tsbFileNew"))
        App.Run(Sub()
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    Toggle("tsbSheetMarginsWide")
                    Toggle("tsbSheetOrientationLandscape")
                    Toggle("tsbFormatGridlinesVertical")
                    ' With the active cell at (3,2), the freeze covers the 3 rows above it and the
                    ' 2 columns to its left.
                    sheet.SetActiveCell(3, 2)
                    App.Click("tsbWindowFreezeCaseVariable")
                    Assert.Equal(100, sheet.PrintInfo.Margin.Left)
                    Assert.Equal(50, sheet.PrintInfo.Margin.Header)
                    ' The wide margins give left 100 and header 50, as checked above, and the
                    ' orientation toggle gives landscape.
                    Assert.Equal(PrintOrientation.Landscape, sheet.PrintInfo.Orientation)
                    ' Turning on vertical grid lines leaves the horizontal ones off.
                    Assert.Equal(GridLineType.None, sheet.HorizontalGridLine.Type)
                    Assert.NotEqual(GridLineType.None, sheet.VerticalGridLine.Type)
                    Assert.Equal({3, 2}, {sheet.FrozenRowCount, sheet.FrozenColumnCount})
                    App.Click("tsbWindowUnFreeze")
                    Assert.Equal({0, 0}, {sheet.FrozenRowCount, sheet.FrozenColumnCount})
                End Sub)
    End Sub
End Class
