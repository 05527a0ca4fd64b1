Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinSpellChecker
Imports C1.C1Pdf
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports NMathStats
Imports NMath


Partial Public Class frmMain

#Region " Toolbar events "
    ''' <summary>
    ''' Runs before a toolbar text or combo tool leaves edit mode, and commits the typed value to
    ''' the active MDI child. Setting RestoreOriginalValue makes the toolbar put back the value the
    ''' tool had before editing. The keys handled depend on the child type: reports and grids take
    ''' only font name and size, scripts take margin width and tab size, and books take fonts,
    ''' labels, sizes, indents and header or footer settings.
    ''' </summary>
    Private Sub tlbManager_BeforeToolExitEditMode(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolExitEditModeEventArgs) Handles tlbManager.BeforeToolExitEditMode
        ' Starts False. Only the Case Else branches of the script and book selections set it to
        ' True; every other branch leaves it as it is.
        Dim lvChanged As Boolean = False
        ' The tool is looked up by key in the manager's Tools collection and wrapped as click
        ' arguments. This lets tlbManager_ToolValueChanged apply font edits through its usual
        ' path. No list item is passed.
        Dim lvMyTool As New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(tlbManager.Tools(e.Tool.Key), Nothing)

        ' Nothing is committed while a chart window is active.
        If TypeOf (Me.ActiveMdiChild) Is frmChart Then
        ElseIf TypeOf (Me.ActiveMdiChild) Is frmReport Then
            ' The Try covers the cast, the key test and the direct call into
            ' tlbManager_ToolValueChanged. An exception raised while that handler applies the font
            ' therefore also ends in the Catch below instead of leaving this event handler.
            Try
                Dim FrmReportXX As frmReport
                ' The TypeOf test that chose this branch makes the cast succeed. The typed
                ' reference then reads and clears the report's own mExit and mKeyEscapePress
                ' flags.
                FrmReportXX = CType(Me.ActiveMdiChild, frmReport)
                ' mExit is cleared on every exit from edit mode, whatever the key.
                FrmReportXX.mExit = False
                ' The event arguments are read through their CancelableToolEventArgs base to get
                ' the key. It is the same e.Tool whose key looked up lvMyTool, so the key tested
                ' here always matches the tool handed on.
                Select Case CType(e, CancelableToolEventArgs).Tool.Key
                    Case "tsbFormatFontSize", "tsbFormatFontName"
                        ' mKeyEscapePress is set elsewhere when Escape is pressed. It is reset
                        ' here before leaving, so the next exit from edit mode is not also treated
                        ' as a cancel. Nothing is committed, and the tool shows its prior value
                        ' again.
                        If FrmReportXX.mKeyEscapePress Then
                            FrmReportXX.mKeyEscapePress = False
                            e.RestoreOriginalValue = True
                            ' The beep is the only sign to the user that the typed value was
                            ' dropped. The tool text itself is put back through
                            ' RestoreOriginalValue.
                            Beep()
                            ' Exit Select leaves the Select Case on the tool key, so the call to
                            ' tlbManager_ToolValueChanged below is skipped and control goes
                            ' straight to the end of the Try.
                            Exit Select
                        End If
                        ' Font name and size are not checked here; the value-changed handler
                        ' applies them.
                        tlbManager_ToolValueChanged(Nothing, lvMyTool)
                    ' Any other key commits nothing while a report is active, for example a script
                    ' or book setting; only mExit has been cleared.
                    Case Else
                End Select
            Catch ex As System.Exception
                ' Failures outside the inner handlers are only logged. RestoreOriginalValue is not
                ' set, so the typed text stays in the tool.
                WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        ElseIf TypeOf (Me.ActiveMdiChild) Is frmGrid Then
            ' The grid branch repeats the report branch step for step. mExit is cleared, Escape on
            ' a font tool reverts it with a beep, and otherwise the font edit goes to
            ' tlbManager_ToolValueChanged.
            Try
                Dim FrmGridXX As frmGrid
                FrmGridXX = CType(Me.ActiveMdiChild, frmGrid)
                FrmGridXX.mExit = False
                Select Case CType(e, CancelableToolEventArgs).Tool.Key
                    Case "tsbFormatFontSize", "tsbFormatFontName"
                        If FrmGridXX.mKeyEscapePress Then
                            FrmGridXX.mKeyEscapePress = False
                            e.RestoreOriginalValue = True
                            Beep()
                            Exit Select
                        End If
                        ' Called directly with a Nothing sender, so grids, reports and books all
                        ' apply font name and size through the same handler.
                        tlbManager_ToolValueChanged(Nothing, lvMyTool)
                    ' Other keys commit nothing while a grid is active.
                    Case Else
                End Select
            Catch ex As System.Exception
                ' As for reports, an exception from the value-changed handler is logged here, and
                ' the tool keeps the typed text because RestoreOriginalValue is not set.
                WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        ElseIf TypeOf (Me.ActiveMdiChild) Is frmScript Then
            ' For a script, the toolbar supplies only the selection margin width and the tab size.
            ' Both are whole numbers, written first to the editor and then to the script's stored
            ' settings.
            Try
                Dim FrmScriptXX As frmScript
                FrmScriptXX = CType(Me.ActiveMdiChild, frmScript)
                FrmScriptXX.mExit = False
                Select Case CType(e, CancelableToolEventArgs).Tool.Key
                    ' Both keys pass the same Escape test before any text is read, so a cancelled
                    ' edit never reaches the conversion below.
                    Case "tsbScriptSelectionMarginWidth", "tsbScriptTabSize"
                        If FrmScriptXX.mKeyEscapePress Then
                            FrmScriptXX.mKeyEscapePress = False
                            e.RestoreOriginalValue = True
                            Beep()
                            Exit Select
                        End If
                        ' Text is trimmed before conversion. Empty or non-numeric text makes CType
                        ' throw, and the Catch below logs it and restores the original value.
                        ' CType rounds text with a fraction, so "2.5" becomes 2 and "3.5" becomes
                        ' 4.
                        Dim lvText As String = CType(CType(e, CancelableToolEventArgs).Tool, TextBoxTool).Text.Trim
                        ' The key is tested a second time to pick which editor property receives
                        ' the number.
                        Select Case CType(e, CancelableToolEventArgs).Tool.Key
                            Case "tsbScriptSelectionMarginWidth"
                                Try
                                    ' The current value is compared first, so retyping the same
                                    ' number leaves the document unmarked. Exit Select leaves
                                    ' before SetChange.
                                    If FrmScriptXX.Script.SelectionMarginWidth = CType(lvText, Integer) Then
                                        ' Exit Select leaves the inner Select Case from inside the
                                        ' Try, so no exception is raised, RestoreOriginalValue
                                        ' stays False and SetChange is not called. With a width of
                                        ' 4, typing " 4 " ends here, since the text is trimmed and
                                        ' converted before the compare.
                                        Exit Select
                                    Else
                                        ' The text is converted twice, but the conversion in the
                                        ' comparison above already throws on bad text. A value
                                        ' such as "abc" therefore fails before anything is
                                        ' assigned, and the editor is left unchanged.
                                        FrmScriptXX.Script.SelectionMarginWidth = CType(lvText, Integer)
                                    End If
                                    ' The setting is read back from the editor rather than taken
                                    ' from lvText, so the stored value is whatever the editor
                                    ' kept.
                                    FrmScriptXX.XData.Setting.SelectionMarginWidth = FrmScriptXX.Script.SelectionMarginWidth
                                    ' SetChange(True) is reached only after a new value was
                                    ' assigned; the early exit above skips it.
                                    FrmScriptXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    ' A rejected value is reverted in the tool, and the stored
                                    ' setting is not touched.
                                    e.RestoreOriginalValue = True
                                End Try
                            ' Tab size takes the same steps as the margin width: compare, assign,
                            ' copy the editor's value into XData.Setting, then mark the script
                            ' changed.
                            Case "tsbScriptTabSize"
                                Try
                                    If FrmScriptXX.Script.TabSize = CType(lvText, Integer) Then
                                        Exit Select
                                    Else
                                        FrmScriptXX.Script.TabSize = CType(lvText, Integer)
                                    End If
                                    ' As with the margin width, the stored tab size is read back
                                    ' from the editor and not taken from the typed text.
                                    FrmScriptXX.XData.Setting.TabSize = FrmScriptXX.Script.TabSize
                                    FrmScriptXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    ' The copy into XData.Setting comes after the assignment. An
                                    ' exception from the conversion or the assignment therefore
                                    ' leaves the stored tab size at its earlier value.
                                    e.RestoreOriginalValue = True
                                End Try
                            Case Else
                                lvChanged = True
                        End Select
                    ' Other keys, such as the font tools, commit nothing while a script is active.
                    Case Else
                End Select
            Catch ex As System.Exception
                ' Failures outside the two inner Try blocks, such as the cast of the tool to
                ' TextBoxTool, are only logged here, and the typed text is not reverted.
                WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        ElseIf TypeOf (Me.ActiveMdiChild) Is frmBook Then
            ' The book branch has two groups of keys. Font tools go to
            ' tlbManager_ToolValueChanged. Text-box tools have their value parsed here and written
            ' to the active sheet, a column or row, or a header or footer cell.
            Try
                Dim FrmBookXX As frmBook
                FrmBookXX = CType(Me.ActiveMdiChild, frmBook)
                ' As in the other branches, mExit is cleared before the key is known, so even a
                ' key that falls into Case Else clears it.
                FrmBookXX.mExit = False
                Select Case CType(e, CancelableToolEventArgs).Tool.Key
                    Case "tsbFormatFontSize", "tsbFormatFontName" _
                        , "tsbVariableHeaderFontName", "tsbVariableHeaderFontSize" _
                        , "tsbVariableFooterFontName", "tsbVariableFooterFontSize" _
                        , "tsbCaseHeaderFontName", "tsbCaseHeaderFontSize"
                        ' Fonts for the book's grid and for its headers and footers all go to the
                        ' value-changed handler, as for reports and grids.
                        If FrmBookXX.mKeyEscapePress Then
                            FrmBookXX.mKeyEscapePress = False
                            e.RestoreOriginalValue = True
                            Beep()
                            Exit Select
                        End If
                        tlbManager_ToolValueChanged(Nothing, lvMyTool)
                    ' Each key in this list is read by casting its tool to TextBoxTool. A tool of
                    ' another type makes that cast throw, and only the outer Catch logs it,
                    ' without reverting the value.
                    Case "tsbVariableName", "tsbVariableSize", "tsbVariableIndent" _
                        , "tsbCaseName", "tsbCaseSize", "tsbCaseIndent" _
                        , "tsbSheetName", "tsbVariableHeaderRowCount", "tsbVariableHeaderRowHeight", "tsbVariableHeaderRowIndent", "tsbVariableHeaderCellText", "tsbVariableHeaderCellColumnSpan", "tsbVariableHeaderCellRowSpan", "tsbVariableHeaderCellIndent" _
                        , "tsbVariableFooterRowCount", "tsbVariableFooterRowHeight", "tsbVariableFooterRowIndent", "tsbVariableFooterCellText", "tsbVariableFooterCellColumnSpan", "tsbVariableFooterCellRowSpan", "tsbVariableFooterCellIndent" _
                        , "tsbCaseHeaderColumnCount", "tsbCaseHeaderColumnIndent", "tsbCaseHeaderColumnWidth", "tsbCaseHeaderCellText", "tsbCaseHeaderCellColumnSpan", "tsbCaseHeaderCellRowSpan", "tsbCaseHeaderCellIndent"
                        If FrmBookXX.mKeyEscapePress Then
                            FrmBookXX.mKeyEscapePress = False
                            e.RestoreOriginalValue = True
                            Beep()
                            Exit Select
                        End If
                        ' Trimming means leading and trailing spaces never reach a sheet name,
                        ' label or cell: "  Age " is compared and stored as "Age".
                        Dim lvText As String = CType(CType(e, CancelableToolEventArgs).Tool, TextBoxTool).Text.Trim
                        ' lvSheet is the active sheet taken once, and only the sheet name case
                        ' uses it. The With block and the branches below read Book.ActiveSheet
                        ' again.
                        Dim lvSheet As FarPoint.Win.Spread.SheetView = FrmBookXX.Book.ActiveSheet
                        Dim lvColumn As FarPoint.Win.Spread.Column
                        Dim lvRow As FarPoint.Win.Spread.Row
                        With FrmBookXX.Book.ActiveSheet
                            lvColumn = .ActiveColumn
                            ' The active column and row are the defaults. They are kept when the
                            ' first selection is a block of cells rather than whole columns or
                            ' rows.
                            lvRow = .ActiveRow
                            ' A selection whose Row is -1 spans whole columns, so lvColumn becomes
                            ' a Column range over every selected column, and width, indent and
                            ' label then apply to all of them. For example, selecting columns 2 to
                            ' 4 gives Columns(2, 4). Otherwise only the active column is used.
                            If .GetSelection(0).Row = -1 Then lvColumn = .Columns(.GetSelection(0).Column, .GetSelection(0).Column + .GetSelection(0).ColumnCount - 1)
                            ' A selection whose Column is -1 spans whole rows, so lvRow covers all
                            ' of them. A cell-block selection keeps the single active row and
                            ' column.
                            If .GetSelection(0).Column = -1 Then lvRow = .Rows(.GetSelection(0).Row, .GetSelection(0).Row + .GetSelection(0).RowCount - 1)
                        End With
                        ' The inner Select Case picks the target. Each Exit Select below leaves
                        ' only this inner selection, so SetChange is skipped while the outer Try
                        ' still ends normally.
                        Select Case CType(e, CancelableToolEventArgs).Tool.Key
                            Case "tsbSheetName"
                                If lvSheet.SheetName = lvText Then
                                    Exit Select
                                End If
                                Try
                                    ' The name stored is RMakeName of the text, while the skip
                                    ' test above compares the raw text. Only text equal to the
                                    ' current name avoids the call.
                                    lvSheet.SheetName = RMakeName(lvText)
                                    ' The book is marked changed only when RMakeName and the
                                    ' assignment both succeed. An exception from either one
                                    ' reverts the tool instead.
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            ' The name and label cases have no Try of their own. An exception from
                            ' ColumnSetUnique or from the label assignment therefore reaches the
                            ' outer Catch, which logs it and leaves the typed text in the tool.
                            Case "tsbVariableName"
                                If lvColumn.Label = lvText Then
                                    Exit Select
                                ElseIf lvText.Length > 32767 Then
                                    ' The message text comes from mainres under the key
                                    ' error.field.long. The same message serves every length check
                                    ' in this handler.
                                    MsgBox(mainres.GetString("error.field.long"), MsgBoxStyle.Information)
                                    e.RestoreOriginalValue = True
                                    Exit Select
                                End If
                                ' The test above compares the typed text. The label written,
                                ' however, is the result of ColumnSetUnique for the active sheet,
                                ' so it can differ from what was typed.
                                lvColumn.Label = ColumnSetUnique(FrmBookXX.Book.ActiveSheet, lvText)
                                FrmBookXX.SetChange(True)
                            Case "tsbCaseName"
                                ' Case labels have a shorter limit: 255 characters pass, and 256
                                ' are refused with the same message and a reverted tool.
                                If lvRow.Label = lvText Then
                                    Exit Select
                                ElseIf lvText.Length > 255 Then
                                    MsgBox(mainres.GetString("error.field.long"), MsgBoxStyle.Information)
                                    e.RestoreOriginalValue = True
                                    Exit Select
                                End If
                                ' Case labels are stored as typed, with no pass through
                                ' ColumnSetUnique.
                                lvRow.Label = lvText
                                FrmBookXX.SetChange(True)
                            ' Width is parsed as a Single, so fractional text such as "12.5" keeps
                            ' its fraction, unlike the indent cases, which convert to Integer.
                            Case "tsbVariableSize"
                                Try
                                    ' Width is compared as a Single, so only an exact match counts
                                    ' as unchanged.
                                    If lvColumn.Width = CType(lvText, Single) Then
                                        Exit Select
                                    Else
                                        lvColumn.Width = CType(lvText, Single)
                                    End If
                                    ' Reached only when the width actually changed; an equal width
                                    ' leaves through the Exit Select above without marking the
                                    ' book.
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            ' Row height follows the width case but acts on lvRow, which is a
                            ' range of rows when whole rows are selected.
                            Case "tsbCaseSize"
                                Try
                                    ' With text like "abc", the conversion in this comparison
                                    ' throws before anything is assigned. The Catch then logs it
                                    ' and the old height is shown again.
                                    If lvRow.Height = CType(lvText, Single) Then
                                        Exit Select
                                    Else
                                        lvRow.Height = CType(lvText, Single)
                                    End If
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            ' Indents convert to Integer, so fractional text is rounded before the
                            ' compare. With an indent of 2, typing "2.4" rounds to 2, counts as
                            ' unchanged and exits without marking the book.
                            Case "tsbVariableIndent"
                                Try
                                    If lvColumn.TextIndent = CType(lvText, Integer) Then
                                        Exit Select
                                    Else
                                        lvColumn.TextIndent = CType(lvText, Integer)
                                    End If
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            ' The case indent applies to lvRow in the same way, across every row
                            ' of a whole-row selection.
                            Case "tsbCaseIndent"
                                Try
                                    If lvRow.TextIndent = CType(lvText, Integer) Then
                                        Exit Select
                                    Else
                                        lvRow.TextIndent = CType(lvText, Integer)
                                    End If
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case "tsbVariableHeaderRowCount"
                                ' SetColumnHeaderCount reports success as a Boolean, and a False
                                ' result reverts the tool to its previous count. The footer and
                                ' case header counts below follow the same pattern.
                                e.RestoreOriginalValue = Not SetColumnHeaderCount(lvText, True)
                            Case "tsbVariableFooterRowCount"
                                e.RestoreOriginalValue = Not SetColumnFooterCount(lvText, True)
                            Case "tsbCaseHeaderColumnCount"
                                e.RestoreOriginalValue = Not SetRowHeaderCount(lvText, True)
                            Case "tsbVariableHeaderRowHeight", "tsbVariableHeaderRowIndent"
                                Try
                                    ' The header row to change is the one chosen in the
                                    ' tsbVariableHeaderRowIndex combo, not the active row.
                                    ' Non-numeric combo text throws, and the edit is reverted.
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbVariableHeaderRowIndex"), ComboBoxTool).Text, Integer)
                                    ' lvRow is reassigned here. The combo-selected column header
                                    ' row replaces the active row or row range picked from the
                                    ' selection, which has no effect on this case.
                                    lvRow = FrmBookXX.Book.ActiveSheet.ColumnHeader.Rows.Item(lvNo)
                                    ' Two keys share this branch, so the key is tested again to
                                    ' pick height or indent.
                                    If CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableHeaderRowHeight" Then
                                        ' For the height key, the text is compared as a Single
                                        ' with the header row's height. An equal value leaves the
                                        ' inner Select Case and skips SetChange.
                                        If lvRow.Height = CType(lvText, Single) Then
                                            Exit Select
                                        Else
                                            lvRow.Height = CType(lvText, Single)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableHeaderRowIndent" Then
                                        If lvRow.TextIndent = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvRow.TextIndent = CType(lvText, Integer)
                                        End If
                                    End If
                                    ' The book is marked changed only when one of the two branches
                                    ' above assigned a new value.
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case "tsbVariableFooterRowHeight", "tsbVariableFooterRowIndent"
                                Try
                                    ' Footer rows are picked by the tsbVariableFooterRowIndex
                                    ' combo in the same way.
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbVariableFooterRowIndex"), ComboBoxTool).Text, Integer)
                                    ' The row comes from ColumnFooter, so height and indent change
                                    ' a footer row and never a header or data row.
                                    lvRow = FrmBookXX.Book.ActiveSheet.ColumnFooter.Rows.Item(lvNo)
                                    If CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableFooterRowHeight" Then
                                        If lvRow.Height = CType(lvText, Single) Then
                                            Exit Select
                                        Else
                                            lvRow.Height = CType(lvText, Single)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableFooterRowIndent" Then
                                        If lvRow.TextIndent = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvRow.TextIndent = CType(lvText, Integer)
                                        End If
                                    End If
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case "tsbCaseHeaderColumnWidth", "tsbCaseHeaderColumnIndent"
                                Try
                                    ' For the case header, the combo picks a column of the row
                                    ' header area, so width and indent apply to that header
                                    ' column.
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbCaseHeaderColumnIndex"), ComboBoxTool).Text, Integer)
                                    ' lvColumn is reassigned to a row header column, so a
                                    ' whole-column selection made earlier does not apply to this
                                    ' width or indent.
                                    lvColumn = FrmBookXX.Book.ActiveSheet.RowHeader.Columns.Item(lvNo)
                                    If CType(e, CancelableToolEventArgs).Tool.Key = "tsbCaseHeaderColumnWidth" Then
                                        If lvColumn.Width = CType(lvText, Single) Then
                                            Exit Select
                                        Else
                                            lvColumn.Width = CType(lvText, Single)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbCaseHeaderColumnIndent" Then
                                        If lvColumn.TextIndent = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvColumn.TextIndent = CType(lvText, Integer)
                                        End If
                                    End If
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case "tsbVariableHeaderCellText"
                                Try
                                    ' The same tsbVariableHeaderRowIndex combo picks the header
                                    ' row for row height, row indent, cell text and cell spans
                                    ' alike.
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbVariableHeaderRowIndex"), ComboBoxTool).Text, Integer)
                                    ' The header cell is the one in the combo-selected header row
                                    ' under the active column.
                                    Dim lvCell As FarPoint.Win.Spread.Cell = FrmBookXX.Book.ActiveSheet.ColumnHeader.Cells(lvNo, lvColumn.Index)
                                    ' Cell text is compared as text, so with "1" in the cell,
                                    ' typing "1.0" counts as a change and is written.
                                    If lvCell.Text = lvText Then
                                        Exit Select
                                    ElseIf lvText.Length > 32767 Then
                                        MsgBox(mainres.GetString("error.field.long"), MsgBoxStyle.Information)
                                        e.RestoreOriginalValue = True
                                        Exit Select
                                    End If
                                    ' Header cell text is written as typed, with no pass through
                                    ' ColumnSetUnique.
                                    lvCell.Text = lvText
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case "tsbVariableFooterCellText"
                                Try
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbVariableFooterRowIndex"), ComboBoxTool).Text, Integer)
                                    ' The footer cell is addressed like the header cell: the
                                    ' combo-selected footer row comes first, then the active
                                    ' column's index.
                                    Dim lvCell As FarPoint.Win.Spread.Cell = FrmBookXX.Book.ActiveSheet.ColumnFooter.Cells(lvNo, lvColumn.Index)
                                    If lvCell.Text = lvText Then
                                        Exit Select
                                    ElseIf lvText.Length > 32767 Then
                                        MsgBox(mainres.GetString("error.field.long"), MsgBoxStyle.Information)
                                        e.RestoreOriginalValue = True
                                        Exit Select
                                    End If
                                    lvCell.Text = lvText
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case "tsbCaseHeaderCellText"
                                Try
                                    ' The row header column comes from the
                                    ' tsbCaseHeaderColumnIndex combo, the same one used for the
                                    ' case header column width and indent.
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbCaseHeaderColumnIndex"), ComboBoxTool).Text, Integer)
                                    ' In the row header, the cell is addressed by the active row
                                    ' and then the combo-selected header column. This is the
                                    ' reverse of the column header case.
                                    Dim lvCell As FarPoint.Win.Spread.Cell = FrmBookXX.Book.ActiveSheet.RowHeader.Cells(lvRow.Index, lvNo)
                                    If lvCell.Text = lvText Then
                                        Exit Select
                                    ElseIf lvText.Length > 32767 Then
                                        MsgBox(mainres.GetString("error.field.long"), MsgBoxStyle.Information)
                                        e.RestoreOriginalValue = True
                                        Exit Select
                                    End If
                                    ' Row header cell text is stored as typed, and the book is
                                    ' marked changed only after the text differed and passed the
                                    ' length check.
                                    lvCell.Text = lvText
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case "tsbVariableHeaderCellColumnSpan", "tsbVariableHeaderCellRowSpan", "tsbVariableHeaderCellIndent"
                                Try
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbVariableHeaderRowIndex"), ComboBoxTool).Text, Integer)
                                    Dim lvCell As FarPoint.Win.Spread.Cell = FrmBookXX.Book.ActiveSheet.ColumnHeader.Cells(lvNo, lvColumn.Index)
                                    ' Three keys share this branch, so the key is tested again to
                                    ' pick column span, row span or indent.
                                    If CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableHeaderCellColumnSpan" Then
                                        ' Spans are compared and set as Integers, so "2.5" rounds
                                        ' to 2 before being compared with the current span.
                                        If lvCell.ColumnSpan = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.ColumnSpan = CType(lvText, Integer)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableHeaderCellRowSpan" Then
                                        If lvCell.RowSpan = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.RowSpan = CType(lvText, Integer)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableHeaderCellIndent" Then
                                        If lvCell.TextIndent = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.TextIndent = CType(lvText, Integer)
                                        End If
                                    End If
                                    ' Reached only after one of the three properties got a new
                                    ' value; each unchanged value leaves through Exit Select
                                    ' first.
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            ' Footer cell spans and indent follow the header case. The cell is
                            ' taken from ColumnFooter through the tsbVariableFooterRowIndex combo.
                            Case "tsbVariableFooterCellColumnSpan", "tsbVariableFooterCellRowSpan", "tsbVariableFooterCellIndent"
                                Try
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbVariableFooterRowIndex"), ComboBoxTool).Text, Integer)
                                    Dim lvCell As FarPoint.Win.Spread.Cell = FrmBookXX.Book.ActiveSheet.ColumnFooter.Cells(lvNo, lvColumn.Index)
                                    If CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableFooterCellColumnSpan" Then
                                        If lvCell.ColumnSpan = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.ColumnSpan = CType(lvText, Integer)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableFooterCellRowSpan" Then
                                        If lvCell.RowSpan = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.RowSpan = CType(lvText, Integer)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbVariableFooterCellIndent" Then
                                        If lvCell.TextIndent = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.TextIndent = CType(lvText, Integer)
                                        End If
                                    End If
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case "tsbCaseHeaderCellColumnSpan", "tsbCaseHeaderCellRowSpan", "tsbCaseHeaderCellIndent"
                                Try
                                    Dim lvNo As Integer = CType(CType(tlbManager.Tools("tsbCaseHeaderColumnIndex"), ComboBoxTool).Text, Integer)
                                    ' The case header cell is addressed as for its text: the
                                    ' active row's index first, then the combo's row header
                                    ' column.
                                    Dim lvCell As FarPoint.Win.Spread.Cell = FrmBookXX.Book.ActiveSheet.RowHeader.Cells(lvRow.Index, lvNo)
                                    If CType(e, CancelableToolEventArgs).Tool.Key = "tsbCaseHeaderCellColumnSpan" Then
                                        If lvCell.ColumnSpan = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.ColumnSpan = CType(lvText, Integer)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbCaseHeaderCellRowSpan" Then
                                        If lvCell.RowSpan = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.RowSpan = CType(lvText, Integer)
                                        End If
                                    ElseIf CType(e, CancelableToolEventArgs).Tool.Key = "tsbCaseHeaderCellIndent" Then
                                        If lvCell.TextIndent = CType(lvText, Integer) Then
                                            Exit Select
                                        Else
                                            lvCell.TextIndent = CType(lvText, Integer)
                                        End If
                                    End If
                                    ' Marking happens once per edit, after whichever of span, row
                                    ' span or indent was changed.
                                    FrmBookXX.SetChange(True)
                                Catch ex As System.Exception
                                    WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                                    e.RestoreOriginalValue = True
                                End Try
                            Case Else
                        End Select
                    ' Keys outside both lists commit nothing for a book. lvChanged is set to True,
                    ' and mExit has already been cleared.
                    Case Else
                        lvChanged = True
                End Select
            Catch ex As System.Exception
                ' This Catch also receives failures from steps with no inner Try: the TextBoxTool
                ' cast, the selection lookup, the label assignments and the three header count
                ' calls. It logs them without setting RestoreOriginalValue.
                WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        End If
    End Sub
#End Region

End Class
