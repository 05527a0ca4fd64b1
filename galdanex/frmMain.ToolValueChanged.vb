' Routes a value change on a toolbar tool to the active MDI child window and applies the tool's
' new color, font name, font size or other setting to that window's content. The tool's Key picks
' the action: a report window gets its rich-text selection restyled, a grid window gets its
' selection style changed, a script window gets its selection-margin colors changed, and a book
' window gets its selected sheet area, header or footer cells, alternating row colors, column
' types or header selection changed. The book branch suspends layout and shows a wait cursor, and
' a Finally block restores both. Reset-font actions turn the ToolValueChanged event off while they
' blank the font tools. Several branches read the window's mExit flag and leave early when it is
' set, and each branch passes exceptions to WriteLogMessages instead of letting them propagate.
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinStatusBar
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Toolbar Manager Tool Events"

    ''' <summary>
    ''' Handles value changes from the tools of tlbManager. Chart windows are ignored, and an active
    ''' window of a type with no branch below gets nothing done.
    ''' </summary>
    Private Sub tlbManager_ToolValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles tlbManager.ToolValueChanged
        ' These hold e.Tool after the key shows which kind of tool raised the event. A cast to the
        ' wrong tool kind throws, and the branch's Catch logs it.
        Dim tlbtn As PopupColorPickerTool
        Dim tlbtnSize As ComboBoxTool
        Dim tlbFont As FontListTool
        Dim mtextchange As Boolean = False

        ' Chart windows take no formatting from these tools, so the handler returns before any
        ' branch is tried.
        If TypeOf Me.ActiveMdiChild Is frmChart Then Exit Sub

        '--- current report ---
        If TypeOf Me.ActiveMdiChild Is frmReport Then
            ' Report windows expose Report, which is treated as a RichTextBox. Each case changes
            ' only the current text selection.
            Dim lFRM As frmReport = CType(Me.ActiveMdiChild, frmReport)
            Try
                Select Case e.Tool.Key
                    ' The color picker's SelectedColor becomes the color of the selected report
                    ' text.
                    Case "tsbFormatFontColor"
                        tlbtn = CType(e.Tool, PopupColorPickerTool)
                        CType(lFRM.Report, RichTextBox).SelectionColor = tlbtn.SelectedColor
                        Exit Sub

                    Case "tsbFormatFontName"
                        ' While the report window has mExit set, font name and size changes from
                        ' the toolbar are ignored and the tools are not read.
                        If lFRM.mExit Then Exit Sub
                        tlbFont = CType(e.Tool, FontListTool)
                        ' A blank or whitespace-only font name is skipped rather than used to
                        ' build a Font.
                        If tlbFont.Text.Trim = "" Then Exit Sub
                        ' A new Font is built from the chosen family with the selection's current
                        ' size and style, because a Font cannot be changed in place.
                        CType(lFRM.Report, RichTextBox).SelectionFont = New Font(tlbFont.Text, CType(lFRM.Report, RichTextBox).SelectionFont.Size, CType(lFRM.Report, RichTextBox).SelectionFont.Style)
                        Exit Sub

                    Case "tsbFormatFontSize"
                        If lFRM.mExit Then Exit Sub
                        ' The size text is read from the tool found by key in tlbManager.Tools
                        ' rather than from e.Tool.
                        tlbtnSize = tlbManager.Tools.Item("tsbFormatFontSize")
                        ' Non-numeric text such as "abc" beeps and leaves the font as it is.
                        ' Numeric text such as "10.5" passes, and Val then turns it into 10.5,
                        ' which CSng keeps as the point size.
                        If Not IsNumeric(tlbtnSize.Text) Then
                            Beep()
                            Exit Sub
                        End If
                        CType(lFRM.Report, RichTextBox).SelectionFont = New Font(CType(lFRM.Report, RichTextBox).SelectionFont.Name, CSng(Val(tlbtnSize.Text)), CType(lFRM.Report, RichTextBox).SelectionFont.Style)
                        Exit Sub

                    Case Else
                        mtextchange = True
                End Select

            Catch ex As Exception
                ' Any failure in the report branch, such as a failed cast or font creation, is
                ' handed to WriteLogMessages as an error, and the handler then ends normally.
                WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            End Try    '--- current grid ---

        ElseIf TypeOf Me.ActiveMdiChild Is frmGrid Then
            ' Grid windows apply formatting through the StyleNew object of the grid's current
            ' selection.
            Dim lFRM As frmGrid = Me.ActiveMdiChild
            Try
                Select Case e.Tool.Key

                    Case "tsbFormatFontColor"
                        tlbtn = CType(e.Tool, PopupColorPickerTool)
                        ' ForeColor here and BackColor in the next case set the text and fill
                        ' colors of the whole selected range.
                        lFRM.Grid.Selection.StyleNew.ForeColor = tlbtn.SelectedColor
                        Exit Sub

                    Case "tsbFormatFillColor"
                        tlbtn = CType(e.Tool, PopupColorPickerTool)
                        lFRM.Grid.Selection.StyleNew.BackColor = tlbtn.SelectedColor
                        Exit Sub

                    Case "tsbFormatFontName"
                        If lFRM.mExit Then Exit Sub
                        tlbFont = CType(e.Tool, FontListTool)
                        If tlbFont.Text.Trim = "" Then Exit Sub
                        ' Only the family changes; the size and style of the selection style's
                        ' current font carry over.
                        lFRM.Grid.Selection.StyleNew.Font = New Font(tlbFont.Text, lFRM.Grid.Selection.StyleNew.Font.Size, lFRM.Grid.Selection.StyleNew.Font.Style)
                        Exit Sub

                    Case "tsbFormatFontSize"
                        If lFRM.mExit Then Exit Sub
                        ' As in the report branch, the size comes from the keyed tool and must
                        ' pass IsNumeric before Val converts it.
                        tlbtnSize = tlbManager.Tools.Item("tsbFormatFontSize")
                        If Not IsNumeric(tlbtnSize.Text) Then
                            Beep()
                            Exit Sub
                        End If
                        lFRM.Grid.Selection.StyleNew.Font = New Font(lFRM.Grid.Selection.StyleNew.Font.Name, CSng(Val(tlbtnSize.Text)), lFRM.Grid.Selection.StyleNew.Font.Style)
                        Exit Sub
                    Case Else
                        mtextchange = True
                End Select

            Catch ex As Exception
                WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            End Try    '--- current script ---

        ElseIf TypeOf Me.ActiveMdiChild Is frmScript Then
            ' Script windows accept only the two selection-margin color tools; every other key
            ' falls through to Case Else.
            Try
                Select Case e.Tool.Key

                    ' The margin colors are set on the Script control of the active window, recast
                    ' from ActiveMdiChild in each case rather than held in a local.
                    Case "tsbScriptSelectionMarginForegroundColor"
                        tlbtn = CType(e.Tool, PopupColorPickerTool)
                        CType(Me.ActiveMdiChild, frmScript).Script.SelectionMarginForegroundColor = tlbtn.SelectedColor
                        Exit Sub

                    Case "tsbScriptSelectionMarginBackgroundColor"
                        tlbtn = CType(e.Tool, PopupColorPickerTool)
                        CType(Me.ActiveMdiChild, frmScript).Script.SelectionMarginBackgroundColor = tlbtn.SelectedColor
                        Exit Sub

                    Case Else
                        mtextchange = True
                End Select

            Catch ex As Exception
                WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            End Try

            '--- current spreadsheet ---
        ElseIf TypeOf Me.ActiveMdiChild Is frmBook Then
            ' Book windows hold a spreadsheet in Book. Every spreadsheet change below happens
            ' between SuspendLayout and ResumeLayout, with a wait cursor shown.
            Dim lFRM As frmBook = CType(Me.ActiveMdiChild, frmBook)
            Try
                ' The wait cursor and suspended layout are undone both after the Select and in
                ' Finally, so an Exit Sub or an exception still restores them.
                Cursor.Current = Cursors.WaitCursor
                lFRM.Book.SuspendLayout()
                Select Case e.Tool.Key
                    ' These five keys share one routine. The target is chosen from the first
                    ' selection on the active sheet, and then the key decides what to change on
                    ' it.
                    Case "tsbFormatFontColor", "tsbFormatFillColor", "tsbFormatFontName", "tsbFormatFontSize", "tsbFormatResetFont"
                        Dim mSheet As SheetView = lFRM.Book.ActiveSheet
                        ' With no selection, a 1 by 1 selection is made at the active cell, so
                        ' GetSelection(0) is not Nothing in the tests below.
                        If mSheet.GetSelection(0) Is Nothing Then
                            mSheet.AddSelection(mSheet.ActiveRowIndex, mSheet.ActiveColumnIndex, 1, 1)
                        End If
                        ' A range with both Column and Row equal to -1 covers the whole sheet, so
                        ' the sheet's DefaultStyle is changed instead of any cells.
                        If mSheet.GetSelection(0).Column = -1 And mSheet.GetSelection(0).Row = -1 Then
                            If e.Tool.Key = "tsbFormatFontColor" Then
                                tlbtn = CType(e.Tool, PopupColorPickerTool)
                                mSheet.DefaultStyle.ForeColor = tlbtn.SelectedColor
                            ElseIf e.Tool.Key = "tsbFormatFillColor" Then
                                tlbtn = CType(e.Tool, PopupColorPickerTool)
                                mSheet.DefaultStyle.BackColor = tlbtn.SelectedColor
                            ElseIf e.Tool.Key = "tsbFormatFontName" Then
                                ' Exit Select leaves the whole Select Case. When mExit is set,
                                ' neither the font change nor SetChange below happens, while
                                ' layout and cursor are still restored.
                                If lFRM.mExit Then Exit Select
                                tlbFont = CType(e.Tool, FontListTool)
                                ' Exit Sub here also skips SetChange; the Finally block still
                                ' resumes layout and resets the cursor.
                                If tlbFont.Text.Trim = "" Then Exit Sub
                                ' With no font set yet, the new font gets size 8 and Regular
                                ' style. Otherwise the existing size and style carry over, so an
                                ' existing 11 point Bold font moved to a new family stays 11 point
                                ' Bold.
                                If mSheet.DefaultStyle.Font Is Nothing Then
                                    mSheet.DefaultStyle.Font = New Font(tlbFont.Text, 8, FontStyle.Regular)
                                Else
                                    mSheet.DefaultStyle.Font = New Font(tlbFont.Text, mSheet.DefaultStyle.Font.Size, mSheet.DefaultStyle.Font.Style)
                                End If

                            ElseIf e.Tool.Key = "tsbFormatFontSize" Then
                                If lFRM.mExit Then Exit Select
                                ' Unlike the report and grid branches, the size here is read
                                ' straight from e.Tool as a ComboBoxTool.
                                tlbtnSize = CType(e.Tool, ComboBoxTool)
                                If Not IsNumeric(tlbtnSize.Text) Then
                                    Beep()
                                    Exit Sub
                                End If
                                ' With no existing font, a size change builds a Regular font in a
                                ' fixed default family. For example, text "14" on a sheet without
                                ' a default font gives that family at 14 points.
                                If mSheet.DefaultStyle.Font Is Nothing Then
                                    mSheet.DefaultStyle.Font = New Font("Microsoft Sans Serif", CSng(Val(tlbtnSize.Text)), FontStyle.Regular)
                                Else
                                    mSheet.DefaultStyle.Font = New Font(mSheet.DefaultStyle.Font.Name, CSng(Val(tlbtnSize.Text)), mSheet.DefaultStyle.Font.Style)
                                End If
                            ElseIf e.Tool.Key = "tsbFormatResetFont" Then
                                ' Setting Font to Nothing clears the style's own font, and the
                                ' name and size tools are then blanked to match.
                                mSheet.DefaultStyle.Font = Nothing
                                ' ToolValueChanged is turned off before the two tools are blanked,
                                ' so setting their texts raises no event. Had it reached this
                                ' handler, the empty size text would fail IsNumeric and beep.
                                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                                CType(tlbManager.Tools.Item("tsbFormatFontName"), FontListTool).Text = ""
                                CType(tlbManager.Tools.Item("tsbFormatFontSize"), ComboBoxTool).Text = ""
                                ' The event must be enabled again here, or later tool value
                                ' changes would not reach this handler.
                                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                            End If
                        ElseIf mSheet.GetSelection(0).Column = -1 Then
                            '--- full rows ---
                            Dim rows As FarPoint.Win.Spread.Row = mSheet.Rows(mSheet.GetSelection(0).Row, mSheet.GetSelection(0).Row + mSheet.GetSelection(0).RowCount - 1)
                            ' Column = -1 marks whole rows. The Row object spans the selection's
                            ' first row through first row plus RowCount minus 1, so Row 3 with
                            ' RowCount 2 gives rows 3 and 4, and each property set formats all of
                            ' them.
                            If e.Tool.Key = "tsbFormatFontColor" Then
                                tlbtn = CType(e.Tool, PopupColorPickerTool)
                                rows.ForeColor = tlbtn.SelectedColor
                            ElseIf e.Tool.Key = "tsbFormatFillColor" Then
                                tlbtn = CType(e.Tool, PopupColorPickerTool)
                                rows.BackColor = tlbtn.SelectedColor
                            ElseIf e.Tool.Key = "tsbFormatFontName" Then
                                ' The same mExit, blank-name and fallback-font rules as in the
                                ' whole-sheet case apply to the row range's Font.
                                If lFRM.mExit Then Exit Select
                                tlbFont = CType(e.Tool, FontListTool)
                                If tlbFont.Text.Trim = "" Then Exit Sub
                                If rows.Font Is Nothing Then
                                    rows.Font = New Font(tlbFont.Text, 8, FontStyle.Regular)
                                Else
                                    rows.Font = New Font(tlbFont.Text, rows.Font.Size, rows.Font.Style)
                                End If
                            ElseIf e.Tool.Key = "tsbFormatFontSize" Then
                                If lFRM.mExit Then Exit Select
                                tlbtnSize = CType(e.Tool, ComboBoxTool)
                                If Not IsNumeric(tlbtnSize.Text) Then
                                    Beep()
                                    Exit Sub
                                End If
                                If rows.Font Is Nothing Then
                                    rows.Font = New Font("Microsoft Sans Serif", CSng(Val(tlbtnSize.Text)), FontStyle.Regular)
                                Else
                                    rows.Font = New Font(rows.Font.Name, CSng(Val(tlbtnSize.Text)), rows.Font.Style)
                                End If
                            ElseIf e.Tool.Key = "tsbFormatResetFont" Then
                                ' Clearing the rows' font and blanking the tools uses the same
                                ' event off and on order as the whole-sheet reset.
                                rows.Font = Nothing
                                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                                CType(tlbManager.Tools.Item("tsbFormatFontName"), FontListTool).Text = ""
                                CType(tlbManager.Tools.Item("tsbFormatFontSize"), ComboBoxTool).Text = ""
                                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                            End If
                        ElseIf mSheet.GetSelection(0).Row = -1 Then
                            '--- full columns ---
                            Dim mCols As FarPoint.Win.Spread.Column = mSheet.Columns(mSheet.GetSelection(0).Column, mSheet.GetSelection(0).Column + mSheet.GetSelection(0).ColumnCount - 1)
                            ' Row = -1 marks whole columns, taken from Column through Column plus
                            ' ColumnCount minus 1. For example, Column 2 with ColumnCount 3
                            ' formats columns 2, 3 and 4.
                            If e.Tool.Key = "tsbFormatFontColor" Then
                                tlbtn = CType(e.Tool, PopupColorPickerTool)
                                mCols.ForeColor = tlbtn.SelectedColor
                            ElseIf e.Tool.Key = "tsbFormatFillColor" Then
                                tlbtn = CType(e.Tool, PopupColorPickerTool)
                                mCols.BackColor = tlbtn.SelectedColor
                            ElseIf e.Tool.Key = "tsbFormatFontName" Then
                                If lFRM.mExit Then Exit Select
                                tlbFont = CType(e.Tool, FontListTool)
                                If tlbFont.Text.Trim = "" Then Exit Sub
                                If mCols.Font Is Nothing Then
                                    mCols.Font = New Font(tlbFont.Text, 8, FontStyle.Regular)
                                Else
                                    mCols.Font = New Font(tlbFont.Text, mCols.Font.Size, mCols.Font.Style)
                                End If
                            ElseIf e.Tool.Key = "tsbFormatFontSize" Then
                                If lFRM.mExit Then Exit Select
                                tlbtnSize = CType(e.Tool, ComboBoxTool)
                                If Not IsNumeric(tlbtnSize.Text) Then
                                    Beep()
                                    Exit Sub
                                End If
                                If mCols.Font Is Nothing Then
                                    mCols.Font = New Font("Microsoft Sans Serif", CSng(Val(tlbtnSize.Text)), FontStyle.Regular)
                                Else
                                    mCols.Font = New Font(mCols.Font.Name, CSng(Val(tlbtnSize.Text)), mCols.Font.Style)
                                End If
                            ElseIf e.Tool.Key = "tsbFormatResetFont" Then
                                ' The column reset works the same way as the row and whole-sheet
                                ' resets.
                                mCols.Font = Nothing
                                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                                CType(tlbManager.Tools.Item("tsbFormatFontName"), FontListTool).Text = ""
                                CType(tlbManager.Tools.Item("tsbFormatFontSize"), ComboBoxTool).Text = ""
                                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                            End If
                        Else
                            '--- regular ranges ---
                            Dim mCell As Cell = mSheet.Cells(mSheet.GetSelection(0).Row, _
                                    mSheet.GetSelection(0).Column, _
                                    mSheet.GetSelection(0).Row + mSheet.GetSelection(0).RowCount - 1, _
                                    mSheet.GetSelection(0).Column + mSheet.GetSelection(0).ColumnCount - 1)
                            ' Any other selection is a plain block. The Cell runs from the
                            ' top-left corner to Row+RowCount-1 and Column+ColumnCount-1, so a 2
                            ' by 2 block at row 5, column 1 ends at row 6, column 2.
                            If e.Tool.Key = "tsbFormatFontColor" Then
                                tlbtn = CType(e.Tool, PopupColorPickerTool)
                                mCell.ForeColor = tlbtn.SelectedColor
                            ElseIf e.Tool.Key = "tsbFormatFillColor" Then
                                tlbtn = CType(e.Tool, PopupColorPickerTool)
                                mCell.BackColor = tlbtn.SelectedColor
                            ElseIf e.Tool.Key = "tsbFormatFontName" Then
                                ' In this block mExit leads to Exit Sub rather than Exit Select.
                                ' Both skip SetChange, and the Finally block restores layout and
                                ' cursor either way.
                                If lFRM.mExit Then Exit Sub
                                tlbFont = CType(e.Tool, FontListTool)
                                If tlbFont.Text.Trim = "" Then Exit Sub
                                If mCell.Font Is Nothing Then
                                    mCell.Font = New Font(tlbFont.Text, 8, FontStyle.Regular)
                                Else
                                    mCell.Font = New Font(tlbFont.Text, mCell.Font.Size, mCell.Font.Style)
                                End If
                            ElseIf e.Tool.Key = "tsbFormatFontSize" Then
                                If lFRM.mExit Then Exit Sub
                                tlbtnSize = CType(e.Tool, ComboBoxTool)
                                If Not IsNumeric(tlbtnSize.Text) Then
                                    Beep()
                                    Exit Sub
                                End If
                                If mCell.Font Is Nothing Then
                                    mCell.Font = New Font("Microsoft Sans Serif", CSng(Val(tlbtnSize.Text)), FontStyle.Regular)
                                Else
                                    mCell.Font = New Font(mCell.Font.Name, CSng(Val(tlbtnSize.Text)), mCell.Font.Style)
                                End If
                            ElseIf e.Tool.Key = "tsbFormatResetFont" Then
                                mCell.Font = Nothing
                                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                                CType(tlbManager.Tools.Item("tsbFormatFontName"), FontListTool).Text = ""
                                CType(tlbManager.Tools.Item("tsbFormatFontSize"), ComboBoxTool).Text = ""
                                tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                            End If
                        End If
                        ' This point is reached after any of the five formatting keys that did not
                        ' leave early, and SetChange(True) is then called on the window.
                        mSheet = Nothing
                        lFRM.SetChange(True)
                        '--- variable headers font name and size---
                    Case "tsbVariableHeaderFontName", "tsbVariableHeaderFontSize", "tsbVariableHeaderResetFont"
                        ' Header fonts need at least one column-header row; with none, the beep
                        ' shows there is nothing to format.
                        If lFRM.Book.ActiveSheet.ColumnHeader.RowCount = 0 Then
                            Beep()
                            Exit Select
                        End If
                        ' The header row to format comes from the row-index tool. CInt throws on
                        ' empty or non-numeric text, and the Catch below logs that.
                        Dim intRow As Integer = CInt(CType(tlbManager.Tools.Item("tsbVariableHeaderRowIndex"), ComboBoxTool).Text)
                        ' The target is one header cell: the chosen header row in the active
                        ' column, for example header row 1 of column 4 when column 4 is active.
                        Dim mVarCol As Cell = lFRM.Book.ActiveSheet.ColumnHeader.Cells(intRow, lFRM.Book.ActiveSheet.ActiveColumnIndex)

                        ' Font name, size and reset for the header cell follow the same rules as
                        ' the sheet area, but no SetChange call follows them.
                        If e.Tool.Key = "tsbVariableHeaderFontName" Then
                            If lFRM.mExit Then Exit Select
                            tlbFont = CType(e.Tool, FontListTool)
                            If tlbFont.Text.Trim = "" Then Exit Sub
                            If mVarCol.Font Is Nothing Then
                                mVarCol.Font = New Font(tlbFont.Text, 8, FontStyle.Regular)
                            Else
                                mVarCol.Font = New Font(tlbFont.Text, mVarCol.Font.Size, mVarCol.Font.Style)
                            End If
                        ElseIf e.Tool.Key = "tsbVariableHeaderFontSize" Then
                            If lFRM.mExit Then Exit Select
                            tlbtnSize = CType(e.Tool, ComboBoxTool)
                            If Not IsNumeric(tlbtnSize.Text) Then
                                Beep()
                                Exit Sub
                            End If
                            If mVarCol.Font Is Nothing Then
                                mVarCol.Font = New Font("Microsoft Sans Serif", CSng(Val(tlbtnSize.Text)), FontStyle.Regular)
                            Else
                                mVarCol.Font = New Font(mVarCol.Font.Name, CSng(Val(tlbtnSize.Text)), mVarCol.Font.Style)
                            End If
                        ElseIf e.Tool.Key = "tsbVariableHeaderResetFont" Then
                            ' The reset blanks the header name and size tools rather than the
                            ' general format tools.
                            mVarCol.Font = Nothing
                            tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                            CType(tlbManager.Tools.Item("tsbVariableHeaderFontName"), FontListTool).Text = ""
                            CType(tlbManager.Tools.Item("tsbVariableHeaderFontSize"), ComboBoxTool).Text = ""
                            tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                        End If
                        '--- Variable footer font name and size---
                    Case "tsbVariableFooterFontName", "tsbVariableFooterFontSize", "tsbVariableFooterResetFont"
                        ' Footer fonts work like header fonts but use ColumnFooter and the footer
                        ' row-index tool.
                        If lFRM.Book.ActiveSheet.ColumnFooter.RowCount = 0 Then
                            Beep()
                            Exit Select
                        End If
                        Dim intRow As Integer = CInt(CType(tlbManager.Tools.Item("tsbVariableFooterRowIndex"), ComboBoxTool).Text)
                        Dim mVarCol As Cell = lFRM.Book.ActiveSheet.ColumnFooter.Cells(intRow, lFRM.Book.ActiveSheet.ActiveColumnIndex)
                        If e.Tool.Key = "tsbVariableFooterFontName" Then
                            If lFRM.mExit Then Exit Select
                            tlbFont = CType(e.Tool, FontListTool)
                            If tlbFont.Text.Trim = "" Then Exit Sub
                            If mVarCol.Font Is Nothing Then
                                mVarCol.Font = New Font(tlbFont.Text, 8, FontStyle.Regular)
                            Else
                                mVarCol.Font = New Font(tlbFont.Text, mVarCol.Font.Size, mVarCol.Font.Style)
                            End If
                        ElseIf e.Tool.Key = "tsbVariableFooterFontSize" Then
                            If lFRM.mExit Then Exit Select
                            tlbtnSize = CType(e.Tool, ComboBoxTool)
                            If Not IsNumeric(tlbtnSize.Text) Then
                                Beep()
                                Exit Sub
                            End If
                            If mVarCol.Font Is Nothing Then
                                mVarCol.Font = New Font("Microsoft Sans Serif", CSng(Val(tlbtnSize.Text)), FontStyle.Regular)
                            Else
                                mVarCol.Font = New Font(mVarCol.Font.Name, CSng(Val(tlbtnSize.Text)), mVarCol.Font.Style)
                            End If
                        ElseIf e.Tool.Key = "tsbVariableFooterResetFont" Then
                            mVarCol.Font = Nothing
                            tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                            CType(tlbManager.Tools.Item("tsbVariableFooterFontName"), FontListTool).Text = ""
                            CType(tlbManager.Tools.Item("tsbVariableFooterFontSize"), ComboBoxTool).Text = ""
                            tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                        End If
                        '--- Case Header font name and size---
                    Case "tsbCaseHeaderFontName", "tsbCaseHeaderFontSize", "tsbCaseHeaderResetFont"
                        ' Case header fonts target the row header, which must have at least one
                        ' column.
                        If lFRM.Book.ActiveSheet.RowHeader.ColumnCount = 0 Then
                            Beep()
                            Exit Select
                        End If
                        ' Here the tool gives a row-header column, and the cell is that column in
                        ' the active row, so row and column swap roles compared with the header
                        ' and footer cases.
                        Dim intCol As Integer = CInt(CType(tlbManager.Tools.Item("tsbCaseHeaderColumnIndex"), ComboBoxTool).Text)
                        Dim mCaseCol As Cell = lFRM.Book.ActiveSheet.RowHeader.Cells(lFRM.Book.ActiveSheet.ActiveRowIndex, intCol)

                        If e.Tool.Key = "tsbCaseHeaderFontName" Then
                            If lFRM.mExit Then Exit Select
                            tlbFont = CType(e.Tool, FontListTool)
                            If tlbFont.Text.Trim = "" Then Exit Sub
                            If mCaseCol.Font Is Nothing Then
                                mCaseCol.Font = New Font(tlbFont.Text, 8, FontStyle.Regular)
                            Else
                                mCaseCol.Font = New Font(tlbFont.Text, mCaseCol.Font.Size, mCaseCol.Font.Style)
                            End If
                        ElseIf e.Tool.Key = "tsbCaseHeaderFontSize" Then
                            If lFRM.mExit Then Exit Select
                            tlbtnSize = CType(e.Tool, ComboBoxTool)
                            If Not IsNumeric(tlbtnSize.Text) Then
                                Beep()
                                Exit Sub
                            End If
                            If mCaseCol.Font Is Nothing Then
                                mCaseCol.Font = New Font("Microsoft Sans Serif", CSng(Val(tlbtnSize.Text)), FontStyle.Regular)
                            Else
                                mCaseCol.Font = New Font(mCaseCol.Font.Name, CSng(Val(tlbtnSize.Text)), mCaseCol.Font.Style)
                            End If
                        ElseIf e.Tool.Key = "tsbCaseHeaderResetFont" Then
                            ' The reset blanks the case header name and size tools, guarded by the
                            ' same event off and on.
                            mCaseCol.Font = Nothing
                            tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)
                            CType(tlbManager.Tools.Item("tsbCaseHeaderFontName"), FontListTool).Text = ""
                            CType(tlbManager.Tools.Item("tsbCaseHeaderFontSize"), ComboBoxTool).Text = ""
                            tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)
                        End If
                    Case "tsbFormatAlternateCaseColor"

                        ' The chosen color and the active sheet are passed to
                        ' InitializeAlternatingRows, and the window is then marked changed.
                        InitializeAlternatingRows(lFRM.Book.ActiveSheet, CType(e.Tool, PopupColorPickerTool).SelectedColor)
                        lFRM.SetChange(True)
                    Case "tsbVariableType" 'variable type change
                        ' The type change runs only while mFmtChangedCBO is set.
                        If lFRM.mFmtChangedCBO Then
                            '-----------------------------------
                            Dim mSheet As SheetView = lFRM.Book.ActiveSheet
                            Dim mSel As FarPoint.Win.Spread.Model.CellRange = mSheet.GetSelection(0)
                            ' As with the formatting tools, a missing selection becomes a 1 by 1
                            ' selection at the active cell.
                            If mSel Is Nothing Then
                                mSheet.AddSelection(mSheet.ActiveRowIndex, mSheet.ActiveColumnIndex, 1, 1)
                                mSel = mSheet.GetSelection(0)
                            End If
                            ' A whole-row selection (Column = -1) is widened to columns 0 through
                            ' the last column holding data. If that last index is 4, ColumnCount
                            ' becomes 5 and columns 0 to 4 change type.
                            If mSel.Column = -1 Then
                                mSel.Column = 0
                                mSel.ColumnCount = mSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
                            End If
                            ' Each column in the range is passed to ColumnChangeType with the type
                            ' that Text2ColumnType gives for the combo's value text.
                            For i As Integer = mSel.Column To mSel.Column + mSel.ColumnCount - 1
                                ColumnChangeType(mSheet.Columns.Item(i), Text2ColumnType(CType(e.Tool, ComboBoxTool).Value.ToString), True)
                            Next
                            mSheet = Nothing
                            '-----------------------------------
                            lFRM.SetChange(True)
                        End If
                        ' The flag is cleared on every tsbVariableType change, so a later one does
                        ' nothing until mFmtChangedCBO is set again.
                        lFRM.mFmtChangedCBO = False
                    Case "tsbVariableHeaderRowIndex"
                        ' While mExit is set the index change is ignored, and the flag stays set.
                        If lFRM.mExit Then Exit Select
                        ' NewSelection gets the active sheet with its sixth argument True. The
                        ' footer and case-header cases set the seventh and eighth argument
                        ' instead.
                        NewSelection(lFRM.Book.ActiveSheet, Nothing, Nothing, True, False, True, False, False, False)
                        ' mExit is cleared only after a refresh that ran, so a skipped one leaves
                        ' it set for later checks.
                        lFRM.mExit = False
                    Case "tsbVariableFooterRowIndex"
                        If lFRM.mExit Then Exit Select
                        NewSelection(lFRM.Book.ActiveSheet, Nothing, Nothing, True, False, False, True, False, False)
                        lFRM.mExit = False
                    Case "tsbCaseHeaderColumnIndex"
                        If lFRM.mExit Then Exit Select
                        NewSelection(lFRM.Book.ActiveSheet, Nothing, Nothing, True, False, False, False, True, False)
                        lFRM.mExit = False
                    Case Else
                        mtextchange = True
                End Select
                ' On the normal path the cursor and layout are restored here, and the Finally
                ' block does it again.
                Cursor.Current = Cursors.Default
                lFRM.Book.ResumeLayout()

            Catch ex As Exception
                ' Errors in the book branch, including CInt failures on a row or column index, are
                ' logged the same way as in the other branches.
                WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Finally
                ' Finally sets the form's Cursor and resumes layout on every exit from the Try,
                ' including Exit Sub and logged exceptions.
                Me.Cursor = Cursors.Default
                lFRM.Book.ResumeLayout()
            End Try
        End If
    End Sub

#End Region

End Class
