' Brings the ribbon managed by tlbManager into line with a selection in a FarPoint SheetView.
' NewSelection first settles which book and CellRange to use. It then classifies the range as
' whole sheet, whole rows, whole columns or plain cells, and hands that region's font and
' alignment to ResolveSelection, ResolveMerge and ResolveRotation. Next it sets contextual tab
' visibility, refreshes sheet-wide toggles and the header, footer and row-header panels when the
' caller flags them, and fills the variable and case panels from the active column and row.
' Toolbar value-change events are switched off around the writes, and ResolvePropertyGrid runs
' last when requested.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win

Partial Public Class frmMain


#Region "Methods - Sheets"
    'Updates the UI to match the current selection
    Public Function NewSelection(ByVal _sheet As SheetView, ByVal cr As CellRange, Optional ByVal _book As FarPoint.Win.Spread.FpSpread = Nothing, Optional ByVal _updatePropertyGrid As Boolean = True, Optional ByVal _newsheet As Boolean = False, Optional ByVal _NewColumnHeaderRow As Boolean = False, Optional ByVal _NewColumnFooterRow As Boolean = False, Optional ByVal _NewRowHeaderColumn As Boolean = False, Optional ByVal _Loading As Boolean = False) As Boolean
        ' Returns True only after every refresh step finishes. It returns False when loading, when
        ' no book can be found, or when any step throws; in that case the exception is logged and
        ' the ribbon may be left partly updated. The optional flags pick the extra sections:
        ' _newsheet turns on every sheet-level, header-row, footer-row and row-header-column
        ' section, while each _New... flag turns on only its own section.
        Try
            ' During a load no ribbon state is touched at all, but the Finally block still runs
            ' and re-enables ToolValueChanged.
            If _Loading = True Then Return False
            ' Without an explicit book the active document's book is used; with neither, the
            ' method returns False before reading the sheet.
            If _book Is Nothing Then
                If ActiveData Is Nothing Then Return False
                _book = ActiveData.Book
            End If
            With _sheet
                ' A Nothing range means the sheet's own first selection should be used.
                If cr Is Nothing Then
                    ' If the sheet has no selection yet, a 1 by 1 selection is added at the active
                    ' cell so that GetSelection(0) has a range to return. For an active cell at
                    ' row 4, column 2 this selects exactly that cell. This changes the sheet's
                    ' selection as a side effect.
                    If .SelectionCount = 0 Then .AddSelection(.ActiveRowIndex, .ActiveColumnIndex, 1, 1)
                    cr = .GetSelection(0)
                End If
                'update ribbon state according to selected cell(s) type
                If cr.Column = -1 And cr.Row = -1 Then 'sheet
                    ' Row and Column both -1 mean the whole sheet is selected, so the sheet's
                    ' DefaultStyle supplies the font and alignments, and merge state is read from
                    ' the top-left cell.
                    ResolveSelection(.DefaultStyle.Font, .DefaultStyle.HorizontalAlignment, .DefaultStyle.VerticalAlignment)
                    ResolveMerge(.Cells(0, 0))
                ElseIf cr.Column = -1 Then 'entire row
                    ' For whole rows the span runs from cr.Row to cr.Row + cr.RowCount - 1; with
                    ' cr.Row = 3 and RowCount = 2 that is rows 3 to 4. Merge state is read from
                    ' column 0 of the first selected row.
                    ResolveSelection(.Rows(cr.Row, cr.Row + cr.RowCount - 1).Font, .Rows(cr.Row, cr.Row + cr.RowCount - 1).HorizontalAlignment, .Rows(cr.Row, cr.Row + cr.RowCount - 1).VerticalAlignment)
                    ResolveMerge(.Cells(cr.Row, 0))
                ElseIf cr.Row = -1 Then 'entire column
                    ' Whole columns use the same span rule, so Column 5 with ColumnCount 3 gives
                    ' columns 5 to 7. Rotation is resolved from the first selected column only,
                    ' and this is the only branch that calls ResolveRotation.
                    ResolveSelection(.Columns(cr.Column, cr.Column + cr.ColumnCount - 1).Font, .Columns(cr.Column, cr.Column + cr.ColumnCount - 1).HorizontalAlignment, .Columns(cr.Column, cr.Column + cr.ColumnCount - 1).VerticalAlignment)
                    ResolveRotation(.Columns(cr.Column))
                    ResolveMerge(.Cells(0, cr.Column))
                Else 'cell(s)
                    ' For a plain cell range only the anchor cell at (cr.Row, cr.Column) feeds
                    ' font, alignment and merge state, so the other cells of a multi-cell range do
                    ' not affect the ribbon.
                    ResolveSelection(.Cells(cr.Row, cr.Column).Font, .Cells(cr.Row, cr.Column).HorizontalAlignment, .Cells(cr.Row, cr.Column).VerticalAlignment)
                    ResolveMerge(.Cells(cr.Row, cr.Column))
                End If

                'page break - entire column
                tlbManager.Tools("tsbInsertPageBreak").SharedProps.Enabled = If(.ActiveColumnIndex <= 0 And .ActiveRowIndex <= 0, False, True)


                'sheets
                'set ribbon states based on selected item type
                tlbManager.Ribbon.ContextualTabGroups("ContextVariable").Visible = If(cr.Row = -1, True, False)
                ' Like the variable group set just before, the case group is shown only when the
                ' selection spans whole rows (Column = -1). A whole-sheet selection has both
                ' values at -1 and shows both groups.
                tlbManager.Ribbon.ContextualTabGroups("ContextCase").Visible = If(cr.Column = -1, True, False)
                ' When AutoShowContextualTab is on, a whole-column selection switches to the
                ' SelectedVariable tab. The switch is skipped if the selected tab's key already
                ' contains "Variable", so a user already on a variable-related tab stays there.
                If cr.Row = -1 AndAlso AutoShowContextualTab = True AndAlso Not tlbManager.Ribbon.SelectedTab.Key.Contains("Variable") Then tlbManager.Ribbon.SelectedTab = tlbManager.Ribbon.Tabs("SelectedVariable")
                ' This is the same rule for whole-row selections and the SelectedCase tab. On a
                ' whole-sheet selection both lines can fire, and this later switch wins unless the
                ' tab key then contains "Case".
                If cr.Column = -1 AndAlso AutoShowContextualTab = True AndAlso Not tlbManager.Ribbon.SelectedTab.Key.Contains("Case") Then tlbManager.Ribbon.SelectedTab = tlbManager.Ribbon.Tabs("SelectedCase")
                ' Cell insert is disabled when the range has Row = -1 or ColumnCount = -1, and
                ' enabled for every other range; the delete tool on the next line uses the same
                ' test.
                tlbManager.Tools("tsbCellInsert").SharedProps.Enabled = If(cr.Row = -1 OrElse cr.ColumnCount = -1, False, True)
                tlbManager.Tools("tsbCellDelete").SharedProps.Enabled = If(cr.Row = -1 OrElse cr.ColumnCount = -1, False, True)
                ' From here on the toolbar's ToolValueChanged event is off, so the assignments
                ' below do not reach its handlers. The Finally block turns it back on however the
                ' method exits.
                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                ' The active column and row, not the selection range, supply the variable and case
                ' panels filled further down.
                Dim c As Column = _sheet.ActiveColumn
                Dim r As Row = _sheet.ActiveRow
                DirectCast(tlbManager.Tools("tsbSheetTitleView"), StateButtonTool).Checked = _book.TitleInfo.Visible
                ' Checked when the active sheet's ShowTitle equals either of the two PrintTitle
                ' values tested. This reads _book.ActiveSheet, which is not necessarily the _sheet
                ' passed in.
                DirectCast(tlbManager.Tools("tsbSheetTitlePrint"), StateButtonTool).Checked = (_book.ActiveSheet.PrintInfo.ShowTitle = CType(1, PrintTitle) OrElse _book.ActiveSheet.PrintInfo.ShowTitle = CType(0, PrintTitle))
                DirectCast(tlbManager.Tools("tsbViewTitle"), StateButtonTool).Checked = _book.TitleInfo.Visible
                ' Sheet-level settings are re-read only when the caller passes _newsheet;
                ' otherwise these toggles keep their previous values.
                If _newsheet = True Then
                    ' The count boxes and index lists come from ActiveData.Book.ActiveSheet rather
                    ' than from _sheet or _book, so they describe the active document's active
                    ' sheet. Each UpdateHeaderIndexList call fills the matching index combo for
                    ' the given count, and the later CInt reads of those combos depend on that
                    ' content.
                    DirectCast(tlbManager.Tools("tsbVariableHeaderRowCount"), TextBoxTool).Text = ActiveData.Book.ActiveSheet.ColumnHeader.RowCount
                    ActiveData.UpdateHeaderIndexList(DirectCast(tlbManager.Tools("tsbVariableHeaderRowIndex"), ComboBoxTool), ActiveData.Book.ActiveSheet.ColumnHeader.RowCount)
                    ' Row-header columns and footer rows get the same count-and-index treatment as
                    ' header rows.
                    DirectCast(tlbManager.Tools("tsbCaseHeaderColumnCount"), TextBoxTool).Text = ActiveData.Book.ActiveSheet.RowHeader.ColumnCount
                    ActiveData.UpdateHeaderIndexList(DirectCast(tlbManager.Tools("tsbCaseHeaderColumnIndex"), ComboBoxTool), ActiveData.Book.ActiveSheet.RowHeader.ColumnCount)
                    DirectCast(tlbManager.Tools("tsbVariableFooterRowCount"), TextBoxTool).Text = ActiveData.Book.ActiveSheet.ColumnFooter.RowCount
                    ActiveData.UpdateHeaderIndexList(DirectCast(tlbManager.Tools("tsbVariableFooterRowIndex"), ComboBoxTool), ActiveData.Book.ActiveSheet.ColumnFooter.RowCount)

                    With _sheet
                        ' Inside this With block the settings come from the passed _sheet itself.
                        DirectCast(tlbManager.Tools("tsbSheetLock"), StateButtonTool).Checked = .Protect
                        DirectCast(tlbManager.Tools("tsbSheetName"), TextBoxTool).Text = .SheetName
                        ' Each of the three orientation buttons is compared against one
                        ' PrintOrientation value, so at most one of them ends up checked.
                        DirectCast(tlbManager.Tools("tsbSheetOrientationAuto"), StateButtonTool).Checked = (.PrintInfo.Orientation = PrintOrientation.Auto)
                        DirectCast(tlbManager.Tools("tsbSheetOrientationPortrait"), StateButtonTool).Checked = (.PrintInfo.Orientation = PrintOrientation.Portrait)
                        DirectCast(tlbManager.Tools("tsbSheetOrientationLandscape"), StateButtonTool).Checked = (.PrintInfo.Orientation = PrintOrientation.Landscape)
                        ' The sheet grid-lines view toggle follows only the horizontal grid line,
                        ' so a sheet with vertical lines but no horizontal ones shows it
                        ' unchecked.
                        DirectCast(tlbManager.Tools("tsbSheetGridLinesView"), StateButtonTool).Checked = Not (.HorizontalGridLine.Type = GridLineType.None)
                        DirectCast(tlbManager.Tools("tsbSheetGridLinesPrint"), StateButtonTool).Checked = .PrintInfo.ShowGrid
                        ' Checked only when both the column header and the row header are visible.
                        DirectCast(tlbManager.Tools("tsbSheetHeaderView"), StateButtonTool).Checked = If(Not .ColumnHeaderVisible OrElse Not .RowHeaderVisible, False, True)
                        ' Checked when ShowColumnHeader equals either of the two PrintHeader
                        ' values tested; the row-header print setting is not consulted.
                        DirectCast(tlbManager.Tools("tsbSheetHeaderPrint"), StateButtonTool).Checked = If(.PrintInfo.ShowColumnHeader = CType(1, FarPoint.Win.Spread.PrintHeader) Or _
                                                                                .PrintInfo.ShowColumnHeader = CType(0, FarPoint.Win.Spread.PrintHeader) OrElse _
                                                                                .PrintInfo.ShowColumnHeader = CType(1, FarPoint.Win.Spread.PrintHeader) OrElse _
                                                                                .PrintInfo.ShowColumnHeader = CType(0, FarPoint.Win.Spread.PrintHeader), True, False)
                        DirectCast(tlbManager.Tools("tsbSheetSubTitleView"), StateButtonTool).Checked = .TitleInfo.Visible
                        DirectCast(tlbManager.Tools("tsbSheetSubTitlePrint"), StateButtonTool).Checked = (.PrintInfo.ShowSubtitle = CType(1, PrintTitle) OrElse _
                                                                             .PrintInfo.ShowSubtitle = CType(0, PrintTitle))
                        ' These view toggles track the vertical and horizontal grid lines
                        ' separately, unlike the combined sheet grid-lines toggle above.
                        DirectCast(tlbManager.Tools("tsbViewVerticalGridlines"), StateButtonTool).Checked = Not (.VerticalGridLine.Type = GridLineType.None)
                        DirectCast(tlbManager.Tools("tsbViewHorizontalGridlines"), StateButtonTool).Checked = Not (.HorizontalGridLine.Type = GridLineType.None)
                        DirectCast(tlbManager.Tools("tsbViewCaseHeader"), StateButtonTool).Checked = .RowHeaderVisible
                        DirectCast(tlbManager.Tools("tsbViewVariableHeader"), StateButtonTool).Checked = .ColumnHeaderVisible
                        DirectCast(tlbManager.Tools("tsbViewVariableFooter"), StateButtonTool).Checked = .ColumnFooterVisible
                        DirectCast(tlbManager.Tools("tsbViewSubtitle"), StateButtonTool).Checked = .TitleInfo.Visible
                        ' Checked only when the group bar is visible and grouping is allowed.
                        DirectCast(tlbManager.Tools("tsbViewGroupBar"), StateButtonTool).Checked = .GroupBarVisible And .AllowGroup

                    End With
                End If
                'rows columns and cell
                If _NewColumnHeaderRow = True OrElse _newsheet Then
                    ' Header row details are read only if the column header has at least one row;
                    ' otherwise the row panel keeps whatever it showed before.
                    If ActiveData.Book.ActiveSheet.ColumnHeader.RowCount > 0 Then
                        ' The row to show is whatever index the tsbVariableHeaderRowIndex combo
                        ' holds. CInt throws on non-numeric text, which lands in the Catch block
                        ' and makes the method return False.
                        Dim colrowindex As Integer = CInt(DirectCast(tlbManager.Tools("tsbVariableHeaderRowIndex"), ComboBoxTool).Text)
                        With ActiveData.Book.ActiveSheet.ColumnHeader.Rows(colrowindex)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowHeight"), TextBoxTool).Text = .Height
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowIndent"), TextBoxTool).Text = .TextIndent
                            ' Each alignment value has its own toggle, and the equality tests
                            ' leave only the matching button checked.
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowVerticalTop"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Top)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowVerticalCenter"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Center)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowVerticalBottom"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Bottom)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowVerticalJustify"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Justify)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowVerticalDistributed"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Distributed)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowVerticalGeneral"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.General)

                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowHorizontalLeft"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Left)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowHorizontalCenter"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Center)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowHorizontalRight"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Right)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowHorizontalJustify"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Justify)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowHorizontalDistributed"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Distributed)
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowHorizontalGeneral"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.General)

                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowVisible"), StateButtonTool).Checked = .Visible
                            DirectCast(tlbManager.Tools("tsbVariableHeaderRowResizable"), StateButtonTool).Checked = .Resizable
                        End With
                    End If
                End If
                ' The footer row panel mirrors the header row panel, using ColumnFooter and the
                ' tsbVariableFooterRowIndex combo.
                If _NewColumnFooterRow = True OrElse _newsheet Then
                    If ActiveData.Book.ActiveSheet.ColumnFooter.RowCount > 0 Then
                        Dim colfooterrowindex As Integer = CInt(DirectCast(tlbManager.Tools("tsbVariableFooterRowIndex"), ComboBoxTool).Text)
                        With ActiveData.Book.ActiveSheet.ColumnFooter.Rows(colfooterrowindex)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowHeight"), TextBoxTool).Text = .Height
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowIndent"), TextBoxTool).Text = .TextIndent
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowVerticalTop"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Top)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowVerticalCenter"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Center)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowVerticalBottom"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Bottom)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowVerticalJustify"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Justify)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowVerticalDistributed"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.Distributed)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowVerticalGeneral"), StateButtonTool).Checked = (.VerticalAlignment = CellVerticalAlignment.General)

                            DirectCast(tlbManager.Tools("tsbVariableFooterRowHorizontalLeft"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Left)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowHorizontalCenter"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Center)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowHorizontalRight"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Right)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowHorizontalJustify"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Justify)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowHorizontalDistributed"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.Distributed)
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowHorizontalGeneral"), StateButtonTool).Checked = (.HorizontalAlignment = CellHorizontalAlignment.General)

                            DirectCast(tlbManager.Tools("tsbVariableFooterRowVisible"), StateButtonTool).Checked = .Visible
                            DirectCast(tlbManager.Tools("tsbVariableFooterRowResizable"), StateButtonTool).Checked = .Resizable
                        End With
                    End If
                End If
                'Row Header Columns
                If _NewRowHeaderColumn = True OrElse _newsheet Then
                    ' Row-header columns are picked by the tsbCaseHeaderColumnIndex combo and
                    ' report width rather than height, since the item shown is a column.
                    If ActiveData.Book.ActiveSheet.RowHeader.ColumnCount > 0 Then
                        Dim colheaderindex As Integer = CInt(DirectCast(tlbManager.Tools("tsbCaseHeaderColumnIndex"), ComboBoxTool).Text)
                        Dim colheadercell As Column = ActiveData.Book.ActiveSheet.RowHeader.Columns(colheaderindex)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnWidth"), TextBoxTool).Text = colheadercell.Width
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnIndent"), TextBoxTool).Text = colheadercell.TextIndent
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnVerticalTop"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Top)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnVerticalCenter"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Center)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnVerticalBottom"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Bottom)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnVerticalJustify"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Justify)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnVerticalDistributed"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Distributed)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnVerticalGeneral"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.General)

                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnHorizontalLeft"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Left)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnHorizontalCenter"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Center)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnHorizontalRight"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Right)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnHorizontalJustify"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Justify)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnHorizontalDistributed"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Distributed)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnHorizontalGeneral"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.General)

                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnVisible"), StateButtonTool).Checked = colheadercell.Visible
                        DirectCast(tlbManager.Tools("tsbCaseHeaderColumnResizable"), StateButtonTool).Checked = colheadercell.Resizable

                    End If
                End If
                ' Name, size and lock for the active column are refreshed for every selection
                ' kind, not only for whole-column selections.
                DirectCast(tlbManager.Tools("tsbVariableName"), TextBoxTool).Text = c.Label
                DirectCast(tlbManager.Tools("tsbVariableSize"), TextBoxTool).Text = c.Width
                DirectCast(tlbManager.Tools("tsbVariableLock"), StateButtonTool).Checked = c.Locked
                With DirectCast(tlbManager.Tools("tsbVariableType"), ComboBoxTool)
                    ' The type combo is matched by text. i counts items until one whose DataValue
                    ' string equals VST.Column2Type(c) as a string, and that position becomes
                    ' SelectedIndex. With no match the loop ends and SelectedIndex keeps its
                    ' earlier value.
                    Dim i As Integer = 0
                    For Each vli As ValueListItem In .ValueList.ValueListItems
                        If vli.DataValue.ToString = VST.Column2Type(c).ToString Then .SelectedIndex = i : Exit For
                        i += 1
                    Next
                End With

                ' The remaining variable details are filled only for whole-column selections; for
                ' cell or row selections these tools keep their earlier values.
                If cr.Row = -1 Then
                    DirectCast(tlbManager.Tools("tsbVariableIndent"), TextBoxTool).Text = c.TextIndent
                    DirectCast(tlbManager.Tools("tsbVariableResizable"), StateButtonTool).Checked = c.Resizable
                    DirectCast(tlbManager.Tools("tsbVariableVisible"), StateButtonTool).Checked = c.Visible
                    DirectCast(tlbManager.Tools("tsbVariableAutoSort"), StateButtonTool).Checked = c.AllowAutoSort
                    DirectCast(tlbManager.Tools("tsbVariableAutoFilter"), StateButtonTool).Checked = c.AllowAutoFilter
                    DirectCast(tlbManager.Tools("tsbVariablePageBreak"), StateButtonTool).Checked = c.PageBreak
                    If ActiveData.Book.ActiveSheet.ColumnHeader.RowCount > 0 Then
                        ' The header cell is found by the combo's row index and the active
                        ' column's index, so combo value 1 with active column 6 reads ColumnHeader
                        ' cell (1, 6).
                        Dim colheaderindex As Integer = CInt(DirectCast(tlbManager.Tools("tsbVariableHeaderRowIndex"), ComboBoxTool).Text)
                        Dim colheadercell As Cell = ActiveData.Book.ActiveSheet.ColumnHeader.Cells(colheaderindex, c.Index)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellText"), TextBoxTool).Text = colheadercell.Text
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellColumnSpan"), TextBoxTool).Text = colheadercell.ColumnSpan
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellRowSpan"), TextBoxTool).Text = colheadercell.RowSpan
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellIndent"), TextBoxTool).Text = colheadercell.TextIndent

                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellHorizontalLeft"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Left)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellHorizontalCenter"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Center)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellHorizontalRight"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Right)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellHorizontalJustify"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Justify)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellHorizontalDistributed"), StateButtonTool).Checked = (colheadercell.HorizontalAlignment = CellHorizontalAlignment.Distributed)

                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellVerticalTop"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Top)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellVerticalCenter"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Center)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellVerticalBottom"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Bottom)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellVerticalJustify"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Justify)
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellVerticalDistributed"), StateButtonTool).Checked = (colheadercell.VerticalAlignment = CellVerticalAlignment.Distributed)
                        ' ComboBoxValueWritten is also switched off here, so writing the font name
                        ' and size does not reach its handlers either. ToolValueChanged is set off
                        ' again, although it is already off from earlier.
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ComboBoxValueWritten, False)
                        ' A header cell with no Font of its own clears the style toggles and
                        ' empties the font name and size instead of reading any default font.
                        If colheadercell.Font Is Nothing Then
                            DirectCast(tlbManager.Tools("tsbVariableHeaderBold"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbVariableHeaderItalic"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbVariableHeaderUnderline"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbVariableHeaderStrikeout"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbVariableHeaderFontName"), FontListTool).Text = ""
                            DirectCast(tlbManager.Tools("tsbVariableHeaderFontSize"), ComboBoxTool).Text = ""
                        Else
                            DirectCast(tlbManager.Tools("tsbVariableHeaderBold"), StateButtonTool).Checked = colheadercell.Font.Bold
                            DirectCast(tlbManager.Tools("tsbVariableHeaderItalic"), StateButtonTool).Checked = colheadercell.Font.Italic
                            DirectCast(tlbManager.Tools("tsbVariableHeaderUnderline"), StateButtonTool).Checked = colheadercell.Font.Underline
                            DirectCast(tlbManager.Tools("tsbVariableHeaderStrikeout"), StateButtonTool).Checked = colheadercell.Font.Strikeout
                            DirectCast(tlbManager.Tools("tsbVariableHeaderFontName"), FontListTool).Text = colheadercell.Font.Name
                            DirectCast(tlbManager.Tools("tsbVariableHeaderFontSize"), ComboBoxTool).Text = colheadercell.Font.Size.ToString
                        End If
                        ' Both events come back on here. Assignments after this point and before
                        ' the next SetEnabled(False) pair, such as the footer cell text and
                        ' alignment below, therefore run with ToolValueChanged enabled.
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ComboBoxValueWritten, True)
                    Else
                        ' With no header rows there is no cell to show, so the four text boxes are
                        ' emptied while the alignment and font toggles keep their earlier values.
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellText"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellColumnSpan"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellRowSpan"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbVariableHeaderCellIndent"), TextBoxTool).Text = ""
                    End If
                    ' Footer cell handling follows the header cell pattern, using ColumnFooter and
                    ' the footer row index combo.
                    If ActiveData.Book.ActiveSheet.ColumnFooter.RowCount > 0 Then

                        Dim colfooterrowindex As Integer = CInt(DirectCast(tlbManager.Tools("tsbVariableFooterRowIndex"), ComboBoxTool).Text)

                        ' The footer cell sits at (footer row index from the combo, active column
                        ' index).
                        Dim colfootercell As Cell = ActiveData.Book.ActiveSheet.ColumnFooter.Cells(colfooterrowindex, c.Index)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellText"), TextBoxTool).Text = colfootercell.Text
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellColumnSpan"), TextBoxTool).Text = colfootercell.ColumnSpan
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellRowSpan"), TextBoxTool).Text = colfootercell.RowSpan
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellIndent"), TextBoxTool).Text = colfootercell.TextIndent

                        DirectCast(tlbManager.Tools("tsbVariableFooterCellHorizontalLeft"), StateButtonTool).Checked = (colfootercell.HorizontalAlignment = CellHorizontalAlignment.Left)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellHorizontalCenter"), StateButtonTool).Checked = (colfootercell.HorizontalAlignment = CellHorizontalAlignment.Center)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellHorizontalRight"), StateButtonTool).Checked = (colfootercell.HorizontalAlignment = CellHorizontalAlignment.Right)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellHorizontalJustify"), StateButtonTool).Checked = (colfootercell.HorizontalAlignment = CellHorizontalAlignment.Justify)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellHorizontalDistributed"), StateButtonTool).Checked = (colfootercell.HorizontalAlignment = CellHorizontalAlignment.Distributed)

                        DirectCast(tlbManager.Tools("tsbVariableFooterCellVerticalTop"), StateButtonTool).Checked = (colfootercell.VerticalAlignment = CellVerticalAlignment.Top)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellVerticalCenter"), StateButtonTool).Checked = (colfootercell.VerticalAlignment = CellVerticalAlignment.Center)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellVerticalBottom"), StateButtonTool).Checked = (colfootercell.VerticalAlignment = CellVerticalAlignment.Bottom)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellVerticalJustify"), StateButtonTool).Checked = (colfootercell.VerticalAlignment = CellVerticalAlignment.Justify)
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellVerticalDistributed"), StateButtonTool).Checked = (colfootercell.VerticalAlignment = CellVerticalAlignment.Distributed)

                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ComboBoxValueWritten, False)
                        ' Unlike the header cell, the footer font block has no strikeout tool to
                        ' update.
                        If colfootercell.Font Is Nothing Then
                            DirectCast(tlbManager.Tools("tsbVariableFooterBold"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbVariableFooterItalic"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbVariableFooterUnderline"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbVariableFooterFontName"), FontListTool).Text = ""
                            DirectCast(tlbManager.Tools("tsbVariableFooterFontSize"), ComboBoxTool).Text = ""
                        Else
                            DirectCast(tlbManager.Tools("tsbVariableFooterBold"), StateButtonTool).Checked = colfootercell.Font.Bold
                            DirectCast(tlbManager.Tools("tsbVariableFooterItalic"), StateButtonTool).Checked = colfootercell.Font.Italic
                            DirectCast(tlbManager.Tools("tsbVariableFooterUnderline"), StateButtonTool).Checked = colfootercell.Font.Underline
                            DirectCast(tlbManager.Tools("tsbVariableFooterFontName"), FontListTool).Text = colfootercell.Font.Name
                            DirectCast(tlbManager.Tools("tsbVariableFooterFontSize"), ComboBoxTool).Text = colfootercell.Font.Size.ToString
                        End If
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ComboBoxValueWritten, True)
                    Else
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellText"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellColumnSpan"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellRowSpan"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbVariableFooterCellIndent"), TextBoxTool).Text = ""
                    End If
                    ' Events are switched off again around the validation toggles.
                    tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                    tlbManager.EventManager.SetEnabled(ToolbarEventIds.ComboBoxValueWritten, False)
                    ' Validation state is kept in the column's Tag. Only a VSTValidation object
                    ' there fills the buttons; any other Tag, or none, clears all six.
                    If c.Tag IsNot Nothing AndAlso TypeOf c.Tag Is VSTValidation Then
                        DirectCast(tlbManager.Tools("tsbVariableValidationRequired"), StateButtonTool).Checked = DirectCast(c.Tag, VSTValidation).Required
                        DirectCast(tlbManager.Tools("tsbVariableValidationUnique"), StateButtonTool).Checked = DirectCast(c.Tag, VSTValidation).Unique
                        DirectCast(tlbManager.Tools("tsbVariableValidationFactorIndexedItems"), StateButtonTool).Checked = DirectCast(c.Tag, VSTValidation).IndexedItems
                        ' Each of the three misplaced-item buttons tests one MisplacedItem value,
                        ' so at most one of them is checked.
                        DirectCast(tlbManager.Tools("tsbVariableValidationFactorAllow"), StateButtonTool).Checked = DirectCast(c.Tag, VSTValidation).MisplacedItem = VST.MisplacedItem.Allow
                        DirectCast(tlbManager.Tools("tsbVariableValidationFactorDisallow"), StateButtonTool).Checked = DirectCast(c.Tag, VSTValidation).MisplacedItem = VST.MisplacedItem.Disallow
                        DirectCast(tlbManager.Tools("tsbVariableValidationFactorAutoAdd"), StateButtonTool).Checked = DirectCast(c.Tag, VSTValidation).MisplacedItem = VST.MisplacedItem.AutoAdd
                    Else
                        DirectCast(tlbManager.Tools("tsbVariableValidationRequired"), StateButtonTool).Checked = False
                        DirectCast(tlbManager.Tools("tsbVariableValidationUnique"), StateButtonTool).Checked = False
                        DirectCast(tlbManager.Tools("tsbVariableValidationFactorIndexedItems"), StateButtonTool).Checked = False
                        DirectCast(tlbManager.Tools("tsbVariableValidationFactorAllow"), StateButtonTool).Checked = False
                        DirectCast(tlbManager.Tools("tsbVariableValidationFactorDisallow"), StateButtonTool).Checked = False
                        DirectCast(tlbManager.Tools("tsbVariableValidationFactorAutoAdd"), StateButtonTool).Checked = False
                    End If
                    tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                    tlbManager.EventManager.SetEnabled(ToolbarEventIds.ComboBoxValueWritten, True)
                    ' The data filter toggle mirrors the column's AllowAutoFilter, the same value
                    ' shown by tsbVariableAutoFilter above.
                    DirectCast(tlbManager.Tools("tsbDataFilter"), StateButtonTool).Checked = c.AllowAutoFilter
                End If
                ' Label, height and lock for the active row are refreshed for every selection
                ' kind.
                DirectCast(tlbManager.Tools("tsbCaseName"), TextBoxTool).Text = r.Label
                DirectCast(tlbManager.Tools("tsbCaseSize"), TextBoxTool).Text = r.Height
                DirectCast(tlbManager.Tools("tsbCaseLock"), StateButtonTool).Checked = r.Locked
                ' Case details are filled only for whole-row selections, mirroring the variable
                ' branch.
                If cr.Column = -1 Then
                    DirectCast(tlbManager.Tools("tsbCaseIndent"), TextBoxTool).Text = r.TextIndent
                    DirectCast(tlbManager.Tools("tsbCaseResizable"), StateButtonTool).Checked = r.Resizable
                    DirectCast(tlbManager.Tools("tsbCaseVisible"), StateButtonTool).Checked = r.Visible
                    DirectCast(tlbManager.Tools("tsbCasePageBreak"), StateButtonTool).Checked = r.PageBreak
                    If ActiveData.Book.ActiveSheet.RowHeader.ColumnCount > 0 Then
                        Dim rowheaderindex As Integer = CInt(DirectCast(tlbManager.Tools("tsbCaseHeaderColumnIndex"), ComboBoxTool).Text)

                        ' Row-header cells are addressed row first: the active row's index comes
                        ' first and the combo's column index second. Active row 10 with combo
                        ' value 0 reads RowHeader cell (10, 0), the reverse order of the
                        ' column-header lookup above.
                        Dim rowheadercell As Cell = ActiveData.Book.ActiveSheet.RowHeader.Cells(r.Index, rowheaderindex)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellText"), TextBoxTool).Text = rowheadercell.Text
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellColumnSpan"), TextBoxTool).Text = rowheadercell.ColumnSpan
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellRowSpan"), TextBoxTool).Text = rowheadercell.RowSpan
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellIndent"), TextBoxTool).Text = rowheadercell.TextIndent

                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellHorizontalLeft"), StateButtonTool).Checked = (rowheadercell.HorizontalAlignment = CellHorizontalAlignment.Left)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellHorizontalCenter"), StateButtonTool).Checked = (rowheadercell.HorizontalAlignment = CellHorizontalAlignment.Center)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellHorizontalRight"), StateButtonTool).Checked = (rowheadercell.HorizontalAlignment = CellHorizontalAlignment.Right)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellHorizontalJustify"), StateButtonTool).Checked = (rowheadercell.HorizontalAlignment = CellHorizontalAlignment.Justify)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellHorizontalDistributed"), StateButtonTool).Checked = (rowheadercell.HorizontalAlignment = CellHorizontalAlignment.Distributed)

                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellVerticalTop"), StateButtonTool).Checked = (rowheadercell.VerticalAlignment = CellVerticalAlignment.Top)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellVerticalCenter"), StateButtonTool).Checked = (rowheadercell.VerticalAlignment = CellVerticalAlignment.Center)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellVerticalBottom"), StateButtonTool).Checked = (rowheadercell.VerticalAlignment = CellVerticalAlignment.Bottom)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellVerticalJustify"), StateButtonTool).Checked = (rowheadercell.VerticalAlignment = CellVerticalAlignment.Justify)
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellVerticalDistributed"), StateButtonTool).Checked = (rowheadercell.VerticalAlignment = CellVerticalAlignment.Distributed)

                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ComboBoxValueWritten, False)
                        ' The Font Nothing handling here is the same as for the variable header,
                        ' again without a strikeout tool.
                        If rowheadercell.Font Is Nothing Then
                            DirectCast(tlbManager.Tools("tsbCaseHeaderBold"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbCaseHeaderItalic"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbCaseHeaderUnderline"), StateButtonTool).Checked = False
                            DirectCast(tlbManager.Tools("tsbCaseHeaderFontName"), FontListTool).Text = ""
                            DirectCast(tlbManager.Tools("tsbCaseHeaderFontSize"), ComboBoxTool).Text = ""
                        Else
                            DirectCast(tlbManager.Tools("tsbCaseHeaderBold"), StateButtonTool).Checked = rowheadercell.Font.Bold
                            DirectCast(tlbManager.Tools("tsbCaseHeaderItalic"), StateButtonTool).Checked = rowheadercell.Font.Italic
                            DirectCast(tlbManager.Tools("tsbCaseHeaderUnderline"), StateButtonTool).Checked = rowheadercell.Font.Underline
                            DirectCast(tlbManager.Tools("tsbCaseHeaderFontName"), FontListTool).Text = rowheadercell.Font.Name
                            DirectCast(tlbManager.Tools("tsbCaseHeaderFontSize"), ComboBoxTool).Text = rowheadercell.Font.Size.ToString
                        End If
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ComboBoxValueWritten, True)
                    Else
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellText"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellColumnSpan"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellRowSpan"), TextBoxTool).Text = ""
                        DirectCast(tlbManager.Tools("tsbCaseHeaderCellIndent"), TextBoxTool).Text = ""
                    End If
                End If

            End With
            ' The property grid is refreshed only when requested and only after all the ribbon
            ' updates above completed without an exception.
            If _updatePropertyGrid Then ResolvePropertyGrid()
            Return True
        Catch ex As Exception
            ' Any failure along the way is logged through VST.WriteLogMessages at Error level and
            ' reported to the caller as False.
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            ' Only ToolValueChanged is restored here; ComboBoxValueWritten depends on the paired
            ' SetEnabled calls inside the blocks above.
            tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
        End Try

    End Function
#End Region


End Class
