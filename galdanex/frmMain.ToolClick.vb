Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class frmMain

    ''' <summary>
    ''' Runs the command of a clicked tool of the main window (ribbon, application menu, context
    ''' menus), and of tlbProject and tlbCommandHistory, which hand their clicks on here. Dialogs
    ''' of the statistics, R and chart groups work on the active data book; while the licence
    ''' check has failed they refuse with the "reg.lock" message, as the chart gallery does.
    ''' </summary>
    Public Sub tlbManager_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles tlbManager.ToolClick
        ' Clicks that arrive while the form is loading or exiting are dropped before any handler
        ' runs. Note that `Or` evaluates both flags.
        If m_Loading Or m_Exit Then Exit Sub
        ' The tool's key is the only thing the handlers below switch on. Every branch in this file
        ' is chosen by string comparison or prefix tests on it.
        Dim key As String = e.Tool.Key
        Try
            ' The wait cursor is set before any command runs. The Finally block restores the
            ' default cursor on every path, including the early Exit Sub returns and exceptions.
            Cursor.Current = Cursors.WaitCursor
            ' The handlers run in a fixed order. Document commands come first because they need no
            ' data book. When RunDocumentCommand returns True the click is consumed. Edit and
            ' format keys on a book return False there, so they fall through to the book handlers
            ' below.
            If RunDocumentCommand(key, e) Then Exit Sub
            ' Format, licence-checked and data commands all work on the active data book. Without
            ' one, the click ends here silently.
            If ActiveData Is Nothing Then Exit Sub
            ' Format commands run before the licence check. Sheet formatting therefore still works
            ' while the licence check has failed.
            If RunFormatCommand(ActiveData, key, e) Then Exit Sub
            ' Only keys that IsAnalysisCommand recognises are refused. Document commands with
            ' analysis-like keys, such as "tsbR.help" or "tsbR.script.run", have already been
            ' handled above and are never blocked here.
            If VSTLicenseFailed AndAlso IsAnalysisCommand(key) Then
                ' The thrown exception is caught by the Catch below. The "reg.lock" text therefore
                ' reaches the user through WriteLogMessages, like any other failure.
                Throw New System.Exception(mainres.GetString("reg.lock"))
            End If
            ' Anything not yet handled goes to RunDataCommand. A key it does not know ends in
            ' StatisticsDialog, and when that returns Nothing, nothing is shown.
            RunDataCommand(key, e)
        Catch ex As Exception
            ' Every exception from the handlers, including the licence refusal, is logged here
            ' with the error sound.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' Runs on every path out of the Try, so the cursor never stays as the wait cursor.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prefix test on the key. For example, "tsbStatPCA", "tsbR.lm", "tsbChartNew" and
    ''' "tsbRandom.X" all return True, while "tsbSheetSort" returns False.
    ''' </summary>
    Private Function IsAnalysisCommand(ByVal key As String) As Boolean
        ' The comparison is case-sensitive on the exact prefixes. The "tsbR." prefix covers every
        ' R key, and "tsbChart" covers every chart key.
        Return key.StartsWith("tsbStat") OrElse key.StartsWith("tsbR.") OrElse key.StartsWith("tsbChart") _
            OrElse key.StartsWith("tsbProbability.") OrElse key.StartsWith("tsbRandom.")
    End Function

    ''' <summary>
    ''' Commands that need no data book: documents, windows, panes, options and help. Returns
    ''' False for a key it does not know.
    ''' </summary>
    Private Function RunDocumentCommand(ByVal key As String, ByVal e As ToolClickEventArgs) As Boolean
        ' The active MDI child may be Nothing. Several cases below guard for that, and others pass
        ' it on as is.
        Dim child As Form = Me.ActiveMdiChild
        Select Case key
            Case "tsbFileNew"
                ' A new empty data book. The same call serves "DataBook" in NewItem.
                Create(New frmBook, DocumentClass.Book, True, "")
            Case "tsbFileNewItem"
                Using dlg As New frmNewItem
                    ' NewItem runs only when the dialog closes with OK. The chosen item's Key
                    ' picks the document or pane.
                    If dlg.ShowDialog() = DialogResult.OK Then NewItem(dlg.NewItem.Key)
                End Using
            Case "tsbFileNewChart"
                NewChart()
            Case "tsbFileNewScript"
                Create(New frmScript, DocumentClass.Script, True, "")
            Case "tsbFileOpen"
                ' The open dialog is given the "Sample Data" folder under the application's
                ' directory as its third argument.
                OpenDocument("", False, My.Application.Info.DirectoryPath & "\Sample Data")
            Case "tsbFileOpenODBC"
                OpenDocument("ODBC")
            Case "tsbFileSave"
                ' False is passed for a plain Save. All the Save As keys below pass True.
                VST.SaveAs(child, False)
            Case "tsbFileSaveAs", "tsbFileSaveAsBook", "tsbFileSaveAsChart", "tsbFileSaveAsReport", "tsbFileSaveAsGrid", "tsbFileSaveAsScript"
                ' Every Save As variant of a document's own kind shares this one call. The dialog,
                ' not the key, decides the file.
                VST.SaveAs(child, True)
            Case "tsbFileSaveAsExcel", "tsbFileSaveAsHTML", "tsbFileSaveAsPDF", "tsbFileSaveAsText", "tsbFileSaveAsRTF", "tsbFileSaveAsData", "tsbFileSaveAsPNG", "tsbFileSaveAsJPG"
                ' Format-specific Save As keys go to SaveAsFormat, which maps each key to a filter
                ' index per document kind.
                SaveAsFormat(child, key)
            Case "tsbFileSaveAll"
                ' Only the top-level folder nodes of the project tree are walked here. Each one is
                ' handed to VST.SaveAll.
                For Each node As Infragistics.Win.UltraWinTree.UltraTreeNode In tvwProject.Nodes
                    VST.SaveAll(node)
                Next
            Case "tsbFileClose"
                ' With no active window the key does nothing, but it is still reported as handled.
                If child IsNot Nothing Then child.Close()
            Case "tsbFileCloseAll"
                For Each node As Infragistics.Win.UltraWinTree.UltraTreeNode In tvwProject.Nodes
                    VST.CloseAll(node)
                Next
            Case "tsbFileProperty"
                ' File properties exist only for books. For other windows the key is consumed
                ' without effect.
                If TypeOf child Is frmBook Then
                    Using dlg As New frmFileProperty(CType(child, frmBook).XData)
                        ' The book is marked changed only when the dialog closes with OK.
                        If dlg.ShowDialog() = DialogResult.OK Then CType(child, frmBook).SetChange(True)
                    End Using
                End If
            Case "tsbPrint", "tsbFilePrint"
                ' PrintItem turns a book into its active sheet. Every other window is passed as
                ' itself.
                VST.Print(PrintItem(child))
            Case "tsbFilePrintPreview"
                VST.PrintPreview(PrintItem(child))
            Case "tsbFilePageSetup"
                VST.PageSetup(PrintItem(child))
            Case "tsbFileImportText", "tsbFileImportExcel"
                ' The imported sheet goes into the active book as a new sheet.
                Using dlg As New frmImport(ActiveData, New ieType(If(key = "tsbFileImportText", ieMode.SheetText, ieMode.SheetExcel), ""))
                    ' ActiveData is checked again here, because this handler runs before
                    ' tlbManager_ToolClick's own ActiveData check. The new sheet is added only on
                    ' OK.
                    If dlg.ShowDialog() = DialogResult.OK AndAlso ActiveData IsNot Nothing Then ActiveData.NewSheet(dlg.mSheet)
                End Using
            Case "tsbR.dataset.import"
                ' The dialog reads its file through R as it loads and names the data set after it,
                ' so the file is asked for first; its extension picks the reader, as in the
                ' dialog's Browse.
                Dim kinds As String() = {"sav", "xpt", "mtp", "dbf", "dta", "rec", "syd"}
                ' kinds and modes are parallel arrays. Index i in kinds selects modes(i), so both
                ' must keep the same order and length.
                Dim modes As ieMode() = {ieMode.SheetSPSS, ieMode.SheetSAS, ieMode.SheetMinitab, ieMode.SheetDBase, ieMode.SheetStata, ieMode.SheetEpiInfo, ieMode.SheetSystat}
                ' The filter has "txt.csv.tsv" first, then one entry per kind, then "all". Each is
                ' looked up as the resource "filter." plus the name, and the nine strings are
                ' joined with "|".
                Using pick As New OpenFileDialog With {.Filter = String.Join("|", {"txt.csv.tsv"}.Concat(kinds).Concat({"all"}).Select(Function(k) mainres.GetString("filter." & k)))}
                    ' Cancelling leaves the Select. The Using block still disposes the file
                    ' dialog, and the key counts as handled.
                    If pick.ShowDialog() <> DialogResult.OK Then Exit Select
                    ' For example, "D:\x\survey.SAV" gives ".SAV", then "sav" after ToLower and
                    ' TrimStart, which is index 0 (SheetSPSS). An extension not in kinds, such as
                    ' "csv", gives -1.
                    Dim i As Integer = Array.IndexOf(kinds, IO.Path.GetExtension(pick.FileName).ToLower.TrimStart("."c))
                    ' An index of -1 falls back to SheetText. The chosen file name travels with
                    ' the mode in the ieType.
                    Using dlg As New frmImportDataset(ActiveData, New ieType(If(i < 0, ieMode.SheetText, modes(i)), pick.FileName))
                        ' The import dialog's result is not read here.
                        dlg.ShowDialog()
                    End Using
                End Using
            Case "tsbFileExport"
                If child IsNot Nothing Then
                    ' Export needs an open window. With none, the key is consumed without effect.
                    Using dlg As New frmExport(child)
                        dlg.ShowDialog()
                    End Using
                End If
            Case "tsbFileOptions"
                Using dlg As New frmOptions()
                    dlg.ShowDialog()
                End Using
            Case "tsbFileExit"
                Me.Close()
            Case "tsbViewZoom"
                If child IsNot Nothing Then
                    Using dlg As New frmZoom(child)
                        dlg.ShowDialog()
                    End Using
                End If
            Case "tsbViewCommandWindow", "tsbViewCommandHistory", "tsbViewBrowserWindow"
                ' The nested If maps the key to its pane: command window, command history, or the
                ' browser pane for the third key.
                Dim pane As Control = If(key = "tsbViewCommandWindow", CType(pnlCmdWindow, Control), If(key = "tsbViewCommandHistory", CType(pnlCommandHistory, Control), CType(pnlWeb, Control)))
                ' These three keys are expected to be StateButtonTools. Their checked state
                ' decides whether ShowPanes shows or hides the pane.
                ShowPanes(pane, CType(e.Tool, StateButtonTool).Checked)
            Case "tsbViewProject"
                ' Project, property and error-list panes are always shown, never toggled off, by
                ' these keys.
                ShowPanes(pnlProject, True)
            Case "tsbViewProperty"
                ShowPanes(pnlProperty, True)
            Case "tsbViewErrorList"
                ShowPanes(pnlErrorList, True)
            Case "tbsProjectViewRightPane"
                ' The right-hand list pane follows the button's checked state. The splitter is
                ' collapsed exactly when it is hidden.
                sptProject.Visible = CType(e.Tool, StateButtonTool).Checked
                sptProject.Collapsed = Not sptProject.Visible
                ' The choice is saved into OptionData.ViewRightPane.
                OptionData.ViewRightPane = sptProject.Visible
            Case "tsbProjectViewIconDetails", "tsbProjectViewIconLarge", "tsbProjectViewIconList", "tsbProjectViewIconThumbnails", "tsbProjectViewIconTiles"
                ' The key suffix becomes an UltraListViewStyle name. For example,
                ' "tsbProjectViewIconDetails" becomes "Details", and "tsbProjectViewIconLarge"
                ' becomes "Large", which is then replaced with "Icons".
                m_IconView = CType([Enum].Parse(GetType(Infragistics.Win.UltraWinListView.UltraListViewStyle), key.Replace("tsbProjectViewIcon", "").Replace("Large", "Icons")), Infragistics.Win.UltraWinListView.UltraListViewStyle)
                ' The parsed style is also kept in m_IconView as well as applied to the list.
                lvwProject.View = m_IconView
            Case "tsbProjectViewSortByName", "tsbProjectViewSortBySize", "tsbProjectViewSortByType", "tsbProjectViewSortByDate", "tsbProjectViewSortByTitle", "tsbProjectViewSortByOriginalOrder"
                ' The position in this array is the sort column: ByName 0, ByTitle 1, BySize 2,
                ' ByType 3, ByDate 4.
                Dim names() As String = {"ByName", "ByTitle", "BySize", "ByType", "ByDate"}
                ' "ByOriginalOrder" is not in the array, so its index is -1.
                Dim col As Integer = Array.IndexOf(names, key.Replace("tsbProjectViewSort", ""))
                If col < 0 Then
                    ' Original order turns sorting off instead of installing a comparer.
                    lvwProject.Sorting = SortOrder.None
                Else
                    ' The column index is capped at the number of sub-item columns. Index 4 sorts
                    ' as dates, 2 as integers, and the rest as strings. For example, "BySize"
                    ' gives column Min(2, count) with IntegerSort.
                    lvwProject.ListViewItemSorter = New ListViewItemComparer(Math.Min(col, lvwProject.SubItemColumns.Count), If(col = 4, TypeCompare.DateSort, If(col = 2, TypeCompare.IntegerSort, TypeCompare.StringSort)))
                End If
            Case "tsbProjectFormat"
                Using dlg As New frmProjectFormat
                    dlg.ShowDialog()
                End Using
            Case "tsbR.history.execute"
                ' Each command runs once as one entered in the command window: echoed, run, then a new prompt.
                For Each item As ListViewItem In lvwCommandHistory.SelectedItems.Cast(Of ListViewItem).ToArray
                    ' Each command is echoed into the console followed by a line break, as if it
                    ' had been typed and entered.
                    txtCommand.WriteText(item.Text & vbCrLf)
                    ' The command is added to the console's own recall history before it runs.
                    txtCommand.AddCommandHistory(item.Text)
                    ' txtCommand_CommandEntered is called directly. The command therefore goes
                    ' through the same history, R checks and evaluation as typed input, and the
                    ' one-shot m_AvoidCommand skip also applies to it.
                    txtCommand_CommandEntered(txtCommand, New UILibrary.CommandEnteredEventArgs(item.Text))
                    ' A fresh prompt is written after each command's output.
                    txtCommand.WriteText(vbCrLf & txtCommand.Prompt)
                Next
            Case "tsbR.script.run"
                ' The key only acts on a script window, and only when the R connector is
                ' installed. Otherwise it is consumed without effect.
                If TypeOf child Is frmScript AndAlso RStatconnInstalled() Then
                    ' The whole script is sourced at once, echoed into the window's output pane.
                    Dim log As Object = CreateObject("StatConnTools.StringLogDevice")
                    ' The script's whole text is passed to RSource in one call. Its lines are
                    ' passed to RAddCommand only when both activation and sourcing report success.
                    If RActivated(log) AndAlso RSource(CType(child, frmScript).Script.Text, True) Then
                        RAddCommand(CType(child, frmScript).Script.Lines)
                    End If
                    ' The captured text is appended whether or not sourcing succeeded. Bare LF
                    ' line ends from R become CRLF for the output box.
                    If log.Text IsNot Nothing Then CType(child, frmScript).Output.AppendText(log.Text.Replace(vbLf, vbCrLf))
                End If
            Case "tsbR.help"
                RHelp()
            Case "tsbR.dataset.view.mru"
                ' A data frame of R's workspace, picked in the list, is shown in a new book.
                If e.ListToolItem IsNot Nothing Then RDataFrame2Sheet(e.ListToolItem.Key, CType(Create(New frmBook, DocumentClass.Book, True, e.ListToolItem.Key), frmBook).Book.ActiveSheet, True)
            Case "tsbWindowCascade"
                ' The four window-layout keys map one-to-one onto the MdiLayout values.
                Me.LayoutMdi(MdiLayout.Cascade)
            Case "tsbWindowTileHorizontal"
                Me.LayoutMdi(MdiLayout.TileHorizontal)
            Case "tsbWindowTileVertical"
                Me.LayoutMdi(MdiLayout.TileVertical)
            Case "tsbWindowArrangeIcons"
                Me.LayoutMdi(MdiLayout.ArrangeIcons)
            Case "tsbWindowTabbedMdi"
                ' Tabbed MDI follows the button's checked state. The setting is stored in
                ' OptionData.TabbedMdi.
                tabMDIManager.Enabled = CType(e.Tool, StateButtonTool).Checked
                OptionData.TabbedMdi = tabMDIManager.Enabled
            Case "tsbHelpContents"
                ShowHelp(Me, HelpNavigator.TableOfContents)
            Case "tsbHelpIndex"
                ShowHelp(Me, HelpNavigator.Index)
            Case "tsbHelpTipOfDay"
                Using dlg As New frmTipOfDay
                    dlg.ShowDialog()
                End Using
            Case "tsbHelpAbout"
                Using dlg As New AboutBox
                    dlg.ShowDialog()
                End Using
            Case "tsbEditUndo", "tsbEditRedo", "tsbEditCut", "tsbEditCopy", "tsbEditPaste", "tsbEditPasteAll", "tsbEditClear"
                ' On a book these keys return False. They then reach RunFormatCommand, which does
                ' not match them, and RunDataCommand, which applies them to the sheet. Other
                ' windows use EditText.
                If TypeOf child Is frmBook Then Return False
                ' EditText does nothing when the window is neither a report nor a script. The key
                ' is still reported as handled.
                EditText(child, key)
            Case "tsbEditFind", "tsbEditReplace", "tsbEditGoto"
                ' Books go on to RunDataCommand's search and go-to dialogs.
                If TypeOf child Is frmBook Then Return False
                ' Only reports have find, replace and go-to here. Other non-book windows consume
                ' the key without effect.
                If TypeOf child Is frmReport Then FindInReport(CType(child, frmReport), key)
            Case "tsbEditDeleteClipboard"
                ' Clears the system clipboard for every window kind.
                My.Computer.Clipboard.Clear()
            Case "tsbChartXAxis", "tsbChartYAxis", "tsbChartY2Axis"
                ' The axis opens in the property pane, which edits the chart's parts.
                If Not TypeOf child Is frmChart Then Return False
                ShowPanes(pnlProperty, True, False)
                ' The property list is rebuilt for the chart before the index is set, so the index
                ' refers to the fresh list.
                UpdatePropertyGrid(Nothing, Nothing)
                ' The two empty entries stand for the chart area and area style at positions 0 and
                ' 1. The axis keys therefore give 2 (AxisX), 3 (AxisY) and 4 (AxisY2), which
                ' matches the order UpdatePropertyGrid adds them.
                cboProperty.SelectedIndex = Array.IndexOf({"", "", "tsbChartXAxis", "tsbChartYAxis", "tsbChartY2Axis"}, key)
            Case Else
                ' Any key not listed here is tried on the active window's own kind.
                ' RunChildCommand's result becomes this function's result.
                Return RunChildCommand(child, key, e)
        End Select
        ' Every listed case counts as handled, even when it did nothing, such as a cancelled
        ' dialog or a missing window.
        Return True
    End Function

    ''' <summary>
    ''' The state buttons of the report, grid and script tabs and the spelling commands, on the
    ''' active window of that kind. Returns False for a key it does not know or another kind of window.
    ''' </summary>
    Private Function RunChildCommand(ByVal child As Form, ByVal key As String, ByVal e As ToolClickEventArgs) As Boolean
        ' Tools that are not state buttons read as unchecked. Handlers that set a property from
        ' this value would then turn it off.
        Dim checked As Boolean = TypeOf e.Tool Is StateButtonTool AndAlso CType(e.Tool, StateButtonTool).Checked
        If TypeOf child Is frmReport Then
            Dim report As frmReport = CType(child, frmReport)
            Select Case key
                Case "tsbFormatBold", "tsbFormatItalic", "tsbFormatUnderline", "tsbFormatStrikeout"
                    ' The selection font comes from the report's GetCurrentFontInfo, not from the
                    ' clicked tool's checked state.
                    report.Report.SelectionFont = report.GetCurrentFontInfo()
                Case "tsbFormatHorizontalLeft", "tsbFormatHorizontalCenter", "tsbFormatHorizontalRight"
                    ' "tsbFormatHorizontal" is 19 characters, so "tsbFormatHorizontalCenter"
                    ' leaves "Center", which is parsed as HorizontalAlignment.Center.
                    report.Report.SelectionAlignment = CType([Enum].Parse(GetType(HorizontalAlignment), key.Substring(19)), HorizontalAlignment)
                Case "tsbFormatWordWrap", "tsbFormatAutoWordSelection", "tsbFormatHideSelection", "tsbFormatShowSelectionMargin"
                    ' Substring(9) drops "tsbFormat". The rest, for example "WordWrap" or
                    ' "ShowSelectionMargin", names the report property that is set late-bound to
                    ' the checked state.
                    CallByName(report.Report, key.Substring(9), CallType.Let, checked)
                Case "tsbSpellingAutoCheck"
                    ' A checked button turns on as-you-type spelling. Unchecked goes back to
                    ' manual checking.
                    report.spellingChecker.Mode = If(checked, Infragistics.Win.UltraWinSpellChecker.SpellCheckingMode.AsYouType, Infragistics.Win.UltraWinSpellChecker.SpellCheckingMode.Manual)
                Case "tsbSpellingAutoCorrect"
                    ' The auto-correct editor works on the report's language parser and culture.
                    Using dlg As New frmAutoCorrect(report.spellingChecker.SpellOptions.LanguageParser, report.mCulture)
                        dlg.ShowDialog()
                    End Using
                Case "tsbSpellingSuggestion1", "tsbSpellingSuggestion2", "tsbSpellingSuggestion3", "tsbSpellingSuggestion4", "tsbSpellingSuggestion5",
                     "tsbSpellingCorrect1", "tsbSpellingCorrect2", "tsbSpellingCorrect3", "tsbSpellingCorrect4", "tsbSpellingCorrect5"
                    ' The entry's caption is a suggestion for the clicked error: it replaces the word,
                    ' and a Correct entry also puts it into the auto-correct list of the language.
                    Dim err As Infragistics.Win.UltraWinSpellChecker.Error = report.lastClickedError
                    ' Only Correct entries write to AutoCorrections. The map for the report's
                    ' language parser gets the misspelled word as key and the caption as
                    ' replacement.
                    If key.StartsWith("tsbSpellingCorrect") Then AutoCorrections(report.spellingChecker.SpellOptions.LanguageParser)(err.CheckedWord) = e.Tool.SharedProps.Caption
                    ' The error's span is selected. For example, StartIndex 10 and EndIndex 15
                    ' select five characters.
                    report.Report.Select(err.StartIndex, err.EndIndex - err.StartIndex)
                    ' The selected word is replaced by the clicked entry's caption.
                    report.Report.SelectedText = e.Tool.SharedProps.Caption
                    ' The stored error is cleared, so a later suggestion click needs a new
                    ' right-clicked error.
                    report.lastClickedError = Nothing
                Case Else
                    ' Unknown keys on a report go back to the caller, which moves on to the book
                    ' handlers.
                    Return False
            End Select
        ElseIf TypeOf child Is frmScript AndAlso (key.StartsWith("tsbScript") OrElse key = "tsbbScriptExtendSelectionToFarRight" OrElse key = "tsbEditShowCollapser") Then
            ' The script's setting takes the state, then goes onto its editor.
            Dim script As frmScript = CType(child, frmScript)
            ' "tsbScriptAutoIndentMode" is 23 characters. The rest of the key must be an
            ' AutoIndentMode member name.
            If key.StartsWith("tsbScriptAutoIndentMode") Then
                script.XData.Setting.AutoIndentMode = [Enum].Parse(GetType(Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode), key.Substring(23))
            Else
                ' The setting's property name is derived from the key. "tsbEditShowCollapser" maps
                ' to "ShowOutliningCollapsers", and other keys drop their "tsbbScript" or
                ' "tsbScript" prefix, so "tsbScriptXxx" sets "Xxx" to the checked state.
                CallByName(script.XData.Setting, If(key = "tsbEditShowCollapser", "ShowOutliningCollapsers", key.Replace("tsbbScript", "").Replace("tsbScript", "")), CallType.Let, checked)
            End If
            ' The setting is changed first and then applied to the editor. Without ApplySetting
            ' the editor would keep its old behaviour.
            script.ApplySetting()
            ' Script settings are stored with the document's data, so the script is marked
            ' changed.
            script.SetChange(True)
        ElseIf TypeOf child Is frmGrid AndAlso Array.IndexOf({"tsbFormatBold", "tsbFormatItalic", "tsbFormatUnderline"}, key) >= 0 Then
            With CType(child, frmGrid).Grid.Selection.StyleNew
                ' Substring(9) drops "tsbFormat", leaving "Bold", "Italic" or "Underline" as a
                ' FontStyle name.
                Dim style As FontStyle = CType([Enum].Parse(GetType(FontStyle), key.Substring(9)), FontStyle)
                ' Checked adds the style bit with Or; unchecked removes it with And Not. For
                ' example, Bold|Italic with Italic unchecked leaves Bold.
                .Font = New Font(.Font, If(checked, .Font.Style Or style, .Font.Style And Not style))
            End With
        Else
            ' Other windows, or keys not matched above, go back to the caller.
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Commands on the active data book: editing, variables, cases, sheets, vectors, matrices,
    ''' statistics, R and charts.
    ''' </summary>
    Private Sub RunDataCommand(ByVal key As String, ByVal e As ToolClickEventArgs)
        ' The book, sheet and column are resolved once for all cases. ActiveColumnIndex can be -1,
        ' so it is clamped to column 0.
        Dim book As FpSpread = ActiveData.Book
        Dim sheet As SheetView = book.ActiveSheet
        Dim column As Column = sheet.Columns(Math.Max(sheet.ActiveColumnIndex, 0))
        ' Most cases only create a dialog here. Showing it, and what follows on OK, happens once
        ' after the Select.
        Dim dlg As Form = Nothing
        Select Case key
            ' --- editing ---
            Case "tsbEditUndo"
                ' Undo and redo are guarded so an empty stack does nothing.
                If book.UndoManager.CanUndo Then book.UndoManager.Undo()
            Case "tsbEditRedo"
                If book.UndoManager.CanRedo Then book.UndoManager.Redo()
            Case "tsbEditCut"
                VST.SheetViewCut(sheet)
            Case "tsbEditCopy"
                sheet.ClipboardCopy()
            Case "tsbEditPaste", "tsbEditPasteAll", "tsbProjectPaste"
                ' Plain paste, paste all and the project paste key all paste everything.
                ' "tsbEditPaste2" pastes values only.
                sheet.ClipboardPaste(Model.ClipboardPasteOptions.All)
            Case "tsbEditPaste2"
                sheet.ClipboardPaste(Model.ClipboardPasteOptions.Values)
            Case "tsbEditClear"
                ' With no selection, the active cell stands in as a one-by-one range.
                Dim sel As Model.CellRange = If(sheet.GetSelection(0), New Model.CellRange(sheet.ActiveRowIndex, sheet.ActiveColumnIndex, 1, 1))
                sheet.ClearRange(sel.Row, sel.Column, sel.RowCount, sel.ColumnCount, True)
            Case "tsbEditFill"
                Dim sel As Model.CellRange = sheet.GetSelection(0)
                ' Whole-row or whole-column selections have -1 as their row or column. They are
                ' skipped, as is an empty selection.
                If sel IsNot Nothing AndAlso sel.Row >= 0 AndAlso sel.Column >= 0 Then
                    For iCol As Integer = sel.Column To sel.Column + sel.ColumnCount - 1
                        ' The first selected row is copied down through the rest of the selection.
                        sheet.Cells(sel.Row, iCol, sel.Row + sel.RowCount - 1, iCol).Formula = sheet.Cells(sel.Row, iCol).Formula
                        ' Where the first cell has no formula, its value is copied down instead.
                        If sheet.Cells(sel.Row, iCol).Formula = "" Then sheet.Cells(sel.Row, iCol, sel.Row + sel.RowCount - 1, iCol).Value = sheet.Cells(sel.Row, iCol).Value
                    Next
                End If
            Case "tsbEditFind"
                ' One search dialog is created per book and kept in mSearchDialog. Later Find
                ' clicks reuse it.
                If ActiveData.mSearchDialog Is Nothing Then ActiveData.mSearchDialog = New SearchDialog(book)
                ' It is shown modeless and owned by the main form, so it stays open while the user
                ' works in the sheet.
                ActiveData.mSearchDialog.Show(Me)
            Case "tsbEditFindNext"
                ' Find Next does nothing until Find has created the dialog.
                If ActiveData.mSearchDialog IsNot Nothing Then ActiveData.mSearchDialog.SearchNext()
            Case "tsbEditGoto"
                ' The flag picks the go-to mode: False for a cell, True for a variable.
                dlg = New frmGoto(sheet, False)
            Case "tsbEditGotoVariable"
                dlg = New frmGoto(sheet, True)
            Case "tsbEditComment"
                dlg = New frmComment
            Case "tsbFormula"
                dlg = New frmFormula(ActiveData.ActiveDataFrame(Nothing), sheet.Columns)
            ' --- variables ---
            Case "tsbVariableAdd"
                dlg = New frmColumnAdd(book)
            Case "tsbVariableCopy"
                dlg = New frmColumnCopy(book)
            Case "tsbVariableCopyProperty"
                dlg = New frmColumnCopyProperty(book)
            Case "tsbVariableMove"
                dlg = New frmColumnMove(book)
            Case "tsbVariableList"
                dlg = New frmColumnList(column)
            Case "tsbVariableWidth"
                dlg = New frmColumnWidth(column)
            Case "tsbVariableRange"
                dlg = New frmColumnRange(column)
            Case "tsbVariableAutoComplete"
                dlg = New frmColumnAutoComplete(column)
            ' All four validation keys open the same dialog on the book.
            Case "tsbVariableValidate", "tsbVariableValidationRange", "tsbVariableValidationList", "tsbVariableValidationMessage"
                dlg = New frmColumnValidate(book)
            Case "tsbVariableFormat"
                dlg = New frmColumnFormat(sheet)
            Case "tsbVariableSpecifications"
                dlg = New frmColumnSpecifications(sheet)
            Case "tsbVariableDataType"
                ' The raw ActiveColumnIndex is passed here, unclamped, together with the data
                ' frame and columns.
                dlg = New frmDataType(sheet.ActiveColumnIndex, ActiveData.ActiveDataFrame(Nothing), sheet.Columns)
            Case "tsbVariableStack"
                dlg = New frmColumnStack(book, ActiveData.ActiveDataFrame(Nothing))
            Case "tsbVariableUnstack"
                dlg = New frmColumnUnstack(book, ActiveData.ActiveDataFrame(Nothing))
            Case "tsbVariableTranspose"
                dlg = New frmColumnTranspose(book, ActiveData.ActiveDataFrame(Nothing))
            Case "tsbVariableRecode"
                dlg = New frmRecode(ActiveData.ActiveDataFrame(Nothing))
            ' --- cases ---
            Case "tsbCaseAdd"
                dlg = New frmRowAdd(sheet)
            Case "tsbCaseCopy"
                dlg = New frmRowCopy(sheet, True)
            Case "tsbCaseMove"
                dlg = New frmRowCopy(sheet, False)
            Case "tsbCaseHeight"
                dlg = New frmRowHeight(sheet.ActiveRowIndex)
            Case "tsbCaseName"
                ' The active row index is clamped to 0, as the column index is above.
                dlg = New frmRowName(sheet.Rows(Math.Max(sheet.ActiveRowIndex, 0)))
            ' --- sheets ---
            Case "tsbSheetInsert"
                ' A sheet is inserted at once, with no dialog.
                ActiveData.NewSheet()
            Case "tsbSheetCopy"
                dlg = New frmSheetCopy
            Case "tsbSheetFormat"
                dlg = New frmSheetFormat(book, sheet)
            Case "tsbSheetGroup", "tsbSheetUngroup"
                ' The selected rows (columns) of the active sheet become a range group, or the group
                ' they are in is taken away.
                Using grp As Form = If(key = "tsbSheetGroup", CType(New frmSheetGroup, Form), New frmSheetUngroup)
                    ' Cancelling leaves the whole Sub. Using still disposes the dialog, and dlg is
                    ' Nothing, so nothing else runs.
                    If grp.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                    ' IsRowGroup is read late-bound, because the two dialog types share no
                    ' declared interface here. Both must expose it.
                    Dim isRow As Boolean = CBool(CallByName(grp, "IsRowGroup", CallType.Get))
                    ' Without a selection, the active cell is used as a one-by-one range.
                    Dim sel As Model.CellRange = If(sheet.GetSelection(0), New Model.CellRange(sheet.ActiveRowIndex, sheet.ActiveColumnIndex, 1, 1))
                    ' Row groups use the selection's rows and column groups its columns. For
                    ' example, rows 3 to 6 give index 3 and count 4.
                    Dim index As Integer = If(isRow, sel.Row, sel.Column), count As Integer = If(isRow, sel.RowCount, sel.ColumnCount)
                    If key = "tsbSheetGroup" Then
                        sheet.AddRangeGroup(index, count, isRow)
                    Else
                        ' The group containing the index is looked up. A selection outside any
                        ' group finds none, and nothing is removed.
                        Dim rg As RangeGroupInfo = ActiveData.Cell2RangeInfo(index, isRow)
                        If rg IsNot Nothing Then sheet.RemoveRangeGroup(rg.Start, rg.Count, isRow)
                    End If
                    ' The book is marked changed after both grouping and ungrouping.
                    ActiveData.SetChange()
                End Using
            Case "tsbSheetMerge"
                dlg = New frmSheetMerge
            Case "tsbSheetMove"
                dlg = New frmSheetMove(sheet)
            Case "tsbSheetRename"
                dlg = New frmSheetName(book)
            Case "tsbSheetSort"
                dlg = New frmSheetSort
            Case "tsbSheetSplit"
                dlg = New frmSheetSplit
            Case "tsbSheetSubset"
                dlg = New frmSheetSubset(book)
            Case "tsbSheetTranspose"
                dlg = New frmSheetTranspose
            Case "tsbSheetShow"
                dlg = New frmShowSheet
            Case "tsbBookFormat"
                dlg = New frmBookFormat
            Case "tsbSheetExport"
                dlg = New frmExport2Sheet
            Case "tsbR.dataset.export"
                dlg = New frmExportDataset
            ' --- vectors and matrices ---
            Case "tsbVectorCreate"
                dlg = New frmVectorCreate(ActiveData.XData.Vectors, ActiveData)
            Case "tsbVectorDelete"
                dlg = New frmVectorDelete(ActiveData.XData.Vectors)
            Case "tsbVectorCompute"
                dlg = New frmVectorCompute(ActiveData.XData.Vectors)
            Case "tsbVectorArithmetic"
                dlg = New frmVectorArithmetic(ActiveData.XData.Vectors)
            Case "tsbVectorCopyToColumn"
                dlg = New frmVectorCopyToColumn(ActiveData)
            Case "tsbVariableCopyToVector"
                dlg = New frmColumnCopyToVector(ActiveData)
            Case "tsbMatrixCreate"
                dlg = New frmMatrixCreate(ActiveData.XData.Matrices, ActiveData)
            Case "tsbMatrixDelete"
                dlg = New frmMatrixDelete(ActiveData.XData.Matrices)
            Case "tsbMatrixCompute"
                dlg = New frmMatrixCompute(ActiveData.XData.Matrices)
            Case "tsbMatrixArithmetic"
                dlg = New frmMatrixArithmetic(ActiveData.XData.Matrices)
            Case "tsbMatrixCopyToColumn"
                dlg = New frmMatrixCopyToColumn(ActiveData)
            Case "tsbVariableCopyToMatrix"
                dlg = New frmColumnCopyToMatrix(ActiveData)
            Case "tsbChartNew"
                NewChart()
            Case Else
                ' Any other key is looked up as an analysis dialog. A key that names none gives
                ' Nothing and nothing is shown.
                dlg = StatisticsDialog(key, ActiveData.ActiveDataFrame(Nothing), sheet.Columns, book)
        End Select
        If dlg IsNot Nothing Then
            Using dlg
                ' In a single-line If, both statements after Then run only on OK. Data results are
                ' kept first, then output windows are shown, all before Using disposes the dialog.
                If dlg.ShowDialog(Me) = DialogResult.OK Then KeepDataMath(dlg) : ShowOutputs(dlg)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The report, grid and charts that a dialog wrote into (its ReportWindow, GridWindow, ChartWindow and ChartList),
    ''' the book it made (BookWindow) and an R dialog's report (its private m_Report) are shown and come forward.
    ''' </summary>
    Private Sub ShowOutputs(ByVal dlg As Form)
        ' Each name is looked up as an instance field, public or private, on the dialog's own
        ' type. Dialogs lacking a field simply skip it.
        For Each name As String In {"ReportWindow", "GridWindow", "ChartWindow", "ChartList", "BookWindow", "m_Report"}
            ' GetField returns Nothing for a missing name, and the check on the next line turns
            ' that into an empty output.
            Dim field As Reflection.FieldInfo = dlg.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            Dim value As Object = If(field Is Nothing, Nothing, field.GetValue(dlg))
            ' A collection field is shown item by item as forms. A single form is wrapped in a
            ' one-element array, and Nothing gives none.
            For Each output As Form In If(TypeOf value Is IEnumerable, CType(value, IEnumerable).Cast(Of Form), If(value Is Nothing, New Form() {}, {CType(value, Form)}))
                output.Show()
                ' Each output is activated as it is shown, so the last one, in field order, ends
                ' up in front. For example, a report plus two charts leaves the second chart
                ' active.
                output.Activate()
            Next
        Next
    End Sub

    ''' <summary>
    ''' The vector or matrix that a vector or matrix dialog hands back (its Vector or Matrix
    ''' field) goes into the book under its key, replacing the one it was computed into. What a
    ''' statistics dialog saves (a computed Matrix, or its lists Vectors and Matrices of named
    ''' results) goes into the book as new vectors and matrices. A sheet that a probability or random
    ''' numbers dialog wrote into is marked changed.
    ''' </summary>
    Private Sub KeepDataMath(ByVal dlg As Form)
        ' These dialogs write into the sheet itself. The book is marked changed whenever they
        ' close with OK.
        If TypeOf dlg Is frmProbability OrElse TypeOf dlg Is frmRandom Then ActiveData.SetChange(True)
        ' The Vector field is preferred. Matrix is looked up only when the dialog has no public
        ' Vector field.
        Dim field As Reflection.FieldInfo = If(dlg.GetType().GetField("Vector"), dlg.GetType().GetField("Matrix"))
        Dim item As Object = If(field Is Nothing, Nothing, field.GetValue(dlg))
        Dim saved As New List(Of KeyValuePair(Of String, Object))
        ' A raw DoubleMatrix is queued for saving under the dialog's caption. item is cleared so
        ' it is not also treated as a DataVector or DataMatrix below.
        If TypeOf item Is CenterSpace.NMath.Core.DoubleMatrix Then saved.Add(New KeyValuePair(Of String, Object)(dlg.Text, item)) : item = Nothing
        For Each list As Reflection.FieldInfo In {dlg.GetType().GetField("Vectors"), dlg.GetType().GetField("Matrices")}
            ' Each entry of the Vectors and Matrices lists is read late-bound through its Key and
            ' Value properties. The elements must therefore be key-value pairs, as in a
            ' dictionary.
            If list IsNot Nothing Then saved.AddRange(From r In CType(list.GetValue(dlg), IEnumerable).Cast(Of Object) Select New KeyValuePair(Of String, Object)(r.Key, r.Value))
        Next
        For i As Integer = 0 To saved.Count - 1
            ' Keys come from the current tick count plus the loop index, so results saved in one
            ' call never collide. For example, ticks T give T, T+1, T+2 for three results.
            Dim key As String = (Date.Now.Ticks + i).ToString
            ' DoubleVector values become DataVectors and everything else is cast to DoubleMatrix.
            ' The free-name helpers turn each saved name into a display text not yet used in the
            ' book.
            If TypeOf saved(i).Value Is CenterSpace.NMath.Core.DoubleVector Then ActiveData.XData.Vectors(key) = New DataVector(key, ActiveData.GetFreeVectorText(saved(i).Key), CType(saved(i).Value, CenterSpace.NMath.Core.DoubleVector)) Else ActiveData.XData.Matrices(key) = New DataMatrix(key, ActiveData.GetFreeMatrixText(saved(i).Key), CType(saved(i).Value, CenterSpace.NMath.Core.DoubleMatrix))
        Next
        ' The book is marked changed only when at least one result was saved.
        If saved.Count > 0 Then ActiveData.SetChange(True)
        ' What remains in item is a DataVector or DataMatrix from the Vector or Matrix field.
        ' Dialogs that set neither stop here.
        If item Is Nothing Then Exit Sub
        ' Kept and shown as the book's own vectors and matrices are: in its list and in a pane of their own.
        Dim grid As VSTGrid = If(TypeOf item Is DataVector, New VSTGrid(ActiveData, CType(item, DataVector)), New VSTGrid(ActiveData, CType(item, DataMatrix)))
    End Sub

    ''' <summary>
    ''' The dialogs of the statistics, probability, R and chart groups, created on the active
    ''' sheet's data frame and columns. Nothing for a key that names none.
    ''' </summary>
    Private Function StatisticsDialog(ByVal key As String, ByVal df As CenterSpace.NMath.Stats.DataFrame, ByVal columns As Columns, ByVal book As FpSpread) As Form
        ' Prefix keys are resolved before the Select. "tsbProbability." is 15 characters, so the
        ' rest of the key must be a ProbaDistribution member name.
        If key.StartsWith("tsbProbability.") Then
            Return New frmProbability(df, CType([Enum].Parse(GetType(VST.CommonDist.ProbaDistribution), key.Substring(15)), VST.CommonDist.ProbaDistribution), book)
        ElseIf key.StartsWith("tsbRandom.") Then
            ' "tsbRandom." is 10 characters. The rest must name a CommonRandom.Distribution
            ' member.
            Return New frmRandom(df, CType([Enum].Parse(GetType(VST.CommonRandom.Distribution), key.Substring(10)), VST.CommonRandom.Distribution))
        ElseIf key.StartsWith("tsbR.test.") Then
            ' "tsbR.test." is 10 characters, and the rest names an RTest member. Keys such as
            ' "tsbR.t.test.one" do not share this prefix and are matched in the Select.
            Return New frmR_test(New RFunction(CType([Enum].Parse(GetType(RTest), key.Substring(10)), RTest)))
        End If
        ' The remaining keys map one-to-one onto dialogs. Most take the data frame and sheet
        ' columns, and many R dialogs take no arguments at all.
        Select Case key
            Case "tsbStatSummaryDesc" : Return New frmSummaryDesc(df, columns)
            Case "tsbStatSummaryFreq" : Return New frmSummaryFreq(df, columns)
            Case "tsbStatSummaryTable" : Return New frmSummaryTable(df)
            Case "tsbStatOneTTest" : Return New frmParametricOneTTest(df, columns)
            Case "tsbStatOneZTest" : Return New frmParametricOneZTest(df, columns)
            Case "tsbStatPairedTTest" : Return New frmParametricPairedTTest(df, columns)
            Case "tsbStatUnpairedTTest" : Return New frmParametricUnpairedTTest(df, columns)
            Case "tsbStatFTest" : Return New frmParametricFTest(df, columns)
            Case "tsbStatTwoKSTest" : Return New frmParametricTwoKSTest(df, columns)
            Case "tsbStatOneKSTest" : Return New xfrmParametricOneKSTest(df, columns)
            Case "tsbStatKW" : Return New frmNonParametricKW(df, columns)
            Case "tsbStatMW" : Return New frmNonParametricMW(df, columns)
            Case "tsbStatRhoK" : Return New frmNonParametricRhoK(df, columns)
            Case "tsbStatRhoS" : Return New frmNonParametricRhoS(df, columns)
            Case "tsbStatSign" : Return New frmNonParametricSign(df, columns)
            Case "tsbStatWOne" : Return New frmNonParametricWOne(df, columns)
            Case "tsbStatWPair" : Return New frmNonParametricWPair(df, columns)
            Case "tsbStatBowker" : Return New frmCountBowker(df, columns)
            Case "tsbStatLikelihoodRatio" : Return New frmCountLikelihoodRatio(df, columns)
            Case "tsbStatMcNemar" : Return New frmCountMcNemar(df, columns)
            Case "tsbStatPearson" : Return New frmCountPearson(df, columns)
            Case "tsbStatOneWayAnova" : Return New frmOneWayAnova(df, columns)
            Case "tsbStatOneWayRanova" : Return New frmOneWayRanova(df, columns)
            Case "tsbStatTwoWayAnova" : Return New frmTwoWayAnova(df)
            Case "tsbStatTwoWayRanova" : Return New frmTwoWayRanova(df)
            Case "tsbStatTwoWayRanovaTwo" : Return New frmTwoWayRanovaTwo(df)
            ' One dialog serves both keys: True opens it for correlation, False for regression.
            Case "tsbStatCorrelation" : Return New frmRegresionCorr(df, True)
            Case "tsbStatRegression" : Return New frmRegresionCorr(df, False)
            Case "tsbStatGLM" : Return New frmRegresionGLM(df)
            Case "tsbStatCA" : Return New frmMultivariateCA(df, columns)
            Case "tsbStatHCA" : Return New frmMultivariateHCA(df, columns)
            Case "tsbStatPCA" : Return New frmMultivariatePCA(df, columns)
            Case "tsbR.t.test.one" : Return New frmR_t_test_one
            ' One dialog serves both keys: False opens it for two samples, True for paired
            ' samples.
            Case "tsbR.t.test.two" : Return New frmR_t_test_two(False)
            Case "tsbR.t.test.paired" : Return New frmR_t_test_two(True)
            Case "tsbR.wilcox.test.one" : Return New frmR_wilcox_test_one
            Case "tsbR.wilcox.test.two" : Return New frmR_wilcox_test_two
            Case "tsbR.var.test" : Return New frmR_var_test
            Case "tsbR.ansari.test" : Return New frmR_ansari_test
            Case "tsbR.mood.test" : Return New frmR_mood_test
            Case "tsbR.bartlett.test" : Return New frmR_bartlett_test
            Case "tsbR.fligner.test" : Return New frmR_fligner_test
            Case "tsbR.leveneTest" : Return New frmR_leveneTest
            Case "tsbR.kruskal.test" : Return New frmR_kruskal_test
            Case "tsbR.friedman.test" : Return New frmR_friedman_test
            Case "tsbR.oneway.test" : Return New frmR_oneway_test
            ' The R-based dialogs that need data get both the data frame and the book's
            ' RActiveData.
            Case "tsbR.pairwise.t.test" : Return New frmR_pairwise_t_test(df, ActiveData.RActiveData, New RFunction(RTest.PairwiseTTest))
            Case "tsbR.anova" : Return New frmR_anova
            Case "tsbR.manova" : Return New frmR_manova
            Case "tsbR.lm" : Return New frmR_lm
            Case "tsbR.glm" : Return New frmR_glm
            ' The three GLM variants share one dialog, picked by their RTest value.
            Case "tsbR.glm.logistic" : Return New frmR_glm_ex(RTest.Logistic)
            Case "tsbR.glm.probit" : Return New frmR_glm_ex(RTest.Probit)
            Case "tsbR.glm.loglinear" : Return New frmR_glm_ex(RTest.LogLinear)
            Case "tsbR.loess" : Return New frmR_loess
            Case "tsbR.cor" : Return New frmR_cor
            Case "tsbR.cor.test" : Return New frmRcor_test
            Case "tsbR.chisq.test" : Return New frmR_chisq_test
            Case "tsbR.fisher.test" : Return New frmR_fisher_test
            Case "tsbR.mcnemar.test" : Return New frmR_mcnemar_test
            Case "tsbR.mantelhaen.test" : Return New frmR_mantelhaen_test
            Case "tsbR.binom.test" : Return New frmR_binom_test
            Case "tsbR.prop.test.one" : Return New frmR_prop_test_one
            Case "tsbR.prop.test.two" : Return New frmR_prop_test_two
            Case "tsbR.shapiro.test" : Return New frmR_shapiro_test
            Case "tsbR.table" : Return New frmR_table
            Case "tsbR.table.stats" : Return New frmR_table_stats
            Case "tsbR.xtabs" : Return New frmR_xtabs
            Case "tsbR.summary" : Return New frmR_summary
            Case "tsbR.Facto" : Return New frmR_Facto(df, ActiveData.RActiveData)
            Case "tsbR.qplot.RQQPlot" : Return New frmR_qplot(df, ActiveData.RActiveData, New RFunction(RTest.RQQPlot))
            Case "tsbR.qplot.QQNorm" : Return New frmR_qplot(df, ActiveData.RActiveData, New RFunction(RTest.QQNorm))
        End Select
        ' Unknown keys give Nothing, which RunDataCommand treats as nothing to show.
        Return Nothing
    End Function

    ''' <summary>
    ''' The state buttons of the format, sheet, window and view groups on the active book's sheet:
    ''' font styles, alignment, merge, word wrap and text orientation of the selection or of a
    ''' header, footer or case-header cell, row or column; grid lines, margins, page orientation,
    ''' frozen panes and shown parts of the sheet; print settings, print area, page breaks, lock and
    ''' hiding of the sheet; lock, visibility, page break, sorting, filter and validation of the
    ''' active case or variable, and a variable inserted beside it. Returns False for a key it does
    ''' not know.
    ''' </summary>
    Private Function RunFormatCommand(ByVal lFRM As frmBook, ByVal key As String, ByVal e As ToolClickEventArgs) As Boolean
        ' Every format change acts on the book's active sheet.
        Dim sheet As SheetView = lFRM.Book.ActiveSheet
        ' Non-state tools read as unchecked, which would clear the property they set.
        Dim checked As Boolean = TypeOf e.Tool Is StateButtonTool AndAlso CType(e.Tool, StateButtonTool).Checked
        ' The pattern splits the key into area, part, action and remainder. For example,
        ' "tsbVariableHeaderRowBold" gives (tsbVariableHeader, Row, Bold, "") and
        ' "tsbFormatHorizontalCenter" gives (tsbFormat, "", Horizontal, Center). Keys like
        ' "tsbCaseVisible" do not match.
        Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(key, "^(tsbFormat|tsbVariableHeader|tsbVariableFooter|tsbCaseHeader)(Cell|Row|Column|)(Bold|Italic|Underline|Strikeout|Horizontal|Vertical|Merge|WordWrap|Orientation|Visible|Resizable)(\w*)$")
        If m.Success Then
            ' FormatTarget returns a header or footer cell, row or column, the sheet's default
            ' style, rows, columns or a cell range. It is handled late-bound below.
            Dim target As Object = FormatTarget(sheet, m.Groups(1).Value, m.Groups(2).Value)
            Dim value As String = m.Groups(4).Value
            Select Case m.Groups(3).Value
                Case "Bold", "Italic", "Underline", "Strikeout"
                    ' A target with no font of its own starts from the book's font.
                    Dim fnt As Font = If(target.Font, lFRM.Book.Font)
                    ' The same toggle as in RunChildCommand: Or adds the style bit, And Not
                    ' removes it.
                    Dim style As FontStyle = CType([Enum].Parse(GetType(FontStyle), m.Groups(3).Value), FontStyle)
                    target.Font = New Font(fnt, If(checked, fnt.Style Or style, fnt.Style And Not style))
                Case "Horizontal"
                    ' The remainder, for example "Center", is parsed as a CellHorizontalAlignment
                    ' name.
                    target.HorizontalAlignment = [Enum].Parse(GetType(CellHorizontalAlignment), value)
                Case "Vertical"
                    ' The remainder is parsed as a CellVerticalAlignment name.
                    target.VerticalAlignment = [Enum].Parse(GetType(CellVerticalAlignment), value)
                Case "Merge"
                    ' FormatTarget has already added the active cell as a selection when there was
                    ' none, so sel is set here.
                    Dim sel As Model.CellRange = sheet.GetSelection(0)
                    ' The span is set on the selection's top-left cell, clamped to 0 for whole-row
                    ' or whole-column selections. For example, rows 2 to 4 and columns 1 to 2 give
                    ' cell (2, 1) a RowSpan of 3 and a ColumnSpan of 2. Unchecked resets both
                    ' spans to 1.
                    sheet.Cells(Math.Max(sel.Row, 0), Math.Max(sel.Column, 0)).RowSpan = If(checked, sel.RowCount, 1)
                    sheet.Cells(Math.Max(sel.Row, 0), Math.Max(sel.Column, 0)).ColumnSpan = If(checked, sel.ColumnCount, 1)
                Case "WordWrap", "Orientation"
                    ' Text settings live in the cell type; cells without an editable one get a text cell type.
                    Dim ct As CellType.EditBaseCellType = If(TryCast(target.CellType, CellType.EditBaseCellType), New CellType.TextCellType)
                    ' Only "tsbFormatWordWrap" takes the word-wrap branch. It switches Multiline
                    ' together with WordWrap.
                    If key = "tsbFormatWordWrap" Then
                        ct.WordWrap = checked
                        ct.Multiline = checked
                    Else
                        ' CounterClockWise gives 45 degrees and ClockWise gives -45. Every other
                        ' remainder gives angle 0.
                        Dim angle As Integer = If(value = "CounterClockWise", 45, If(value = "ClockWise", -45, 0))
                        ' Unchecked always gives horizontal text. A non-zero angle gives custom
                        ' rotation, "VerticalText" gives top-down, "TextUp" gives flipped
                        ' vertical, and anything else gives plain vertical text.
                        ct.TextOrientation = If(Not checked, FarPoint.Win.TextOrientation.TextHorizontal, If(angle <> 0, FarPoint.Win.TextOrientation.TextRotateCustom, If(value = "VerticalText", FarPoint.Win.TextOrientation.TextTopDown, If(value = "TextUp", FarPoint.Win.TextOrientation.TextVerticalFlipped, FarPoint.Win.TextOrientation.TextVertical))))
                        ct.TextRotationAngle = angle
                    End If
                    ' The cell type is assigned back. This is needed when a new TextCellType was
                    ' created, and it makes the target take the changed settings.
                    target.CellType = ct
                Case "Visible"
                    target.Visible = checked
                Case "Resizable"
                    target.Resizable = checked
            End Select
        Else
            Select Case key
                ' "Both" and "Horizontal" endings give flat horizontal lines, and "Both" and
                ' "Vertical" endings give flat vertical lines. "None" clears both, and the key
                ' spelled "Grislines" is matched as written.
                Case "tsbFormatGridlinesBoth", "tsbFormatGrislinesHorizontal", "tsbFormatGridlinesVertical", "tsbFormatGridlinesNone"
                    sheet.HorizontalGridLine = New GridLine(If(key.EndsWith("Both") OrElse key.EndsWith("Horizontal"), GridLineType.Flat, GridLineType.None))
                    sheet.VerticalGridLine = New GridLine(If(key.EndsWith("Both") OrElse key.EndsWith("Vertical"), GridLineType.Flat, GridLineType.None))
                Case "tsbViewHorizontalGridlines"
                    sheet.HorizontalGridLine = New GridLine(If(checked, GridLineType.Flat, GridLineType.None))
                Case "tsbViewVerticalGridlines"
                    sheet.VerticalGridLine = New GridLine(If(checked, GridLineType.Flat, GridLineType.None))
                Case "tsbViewCaseHeader" : sheet.RowHeaderVisible = checked
                Case "tsbViewVariableHeader" : sheet.ColumnHeaderVisible = checked
                Case "tsbViewVariableFooter" : sheet.ColumnFooterVisible = checked
                Case "tsbViewSubtitle", "tsbSheetSubTitleView" : sheet.TitleInfo.Visible = checked
                Case "tsbViewTitle", "tsbSheetTitleView" : lFRM.Book.TitleInfo.Visible = checked
                ' One state sets both horizontal and vertical grid lines.
                Case "tsbSheetGridLinesView" : ViewGridLines(sheet, checked, checked)
                Case "tsbSheetGridLinesPrint" : sheet.PrintInfo.ShowGrid = checked
                Case "tsbSheetHeaderView"
                    sheet.ColumnHeaderVisible = checked
                    sheet.RowHeaderVisible = checked
                Case "tsbSheetHeaderPrint"
                    sheet.PrintInfo.ShowColumnHeader = If(checked, PrintHeader.Show, PrintHeader.Hide)
                    ' Row headers are printed exactly when column headers are.
                    sheet.PrintInfo.ShowRowHeader = sheet.PrintInfo.ShowColumnHeader
                Case "tsbSheetTitlePrint" : sheet.PrintInfo.ShowTitle = If(checked, PrintTitle.Show, PrintTitle.Hide)
                Case "tsbSheetSubTitlePrint" : sheet.PrintInfo.ShowSubtitle = If(checked, PrintTitle.Show, PrintTitle.Hide)
                Case "tsbSheetLock" : sheet.Protect = checked
                ' Hiding always sets Visible to False, whatever the button state.
                Case "tsbSheetHide" : sheet.Visible = False
                Case "tsbSheetPrintArea", "tsbSheetPrintAreaClear"
                    ' The selection becomes the printed block; -1 bounds (clear) print the whole sheet.
                    Dim sel As Model.CellRange = If(key = "tsbSheetPrintArea", sheet.GetSelection(0), Nothing)
                    With sheet.PrintInfo
                        .RowStart = If(sel Is Nothing, -1, sel.Row)
                        ' For example, Row 2 with RowCount 4 gives RowStart 2 and RowEnd 5. A
                        ' whole-column selection (Row -1) leaves both row bounds at -1.
                        .RowEnd = If(sel Is Nothing OrElse sel.Row = -1, -1, sel.Row + sel.RowCount - 1)
                        .ColStart = If(sel Is Nothing, -1, sel.Column)
                        .ColEnd = If(sel Is Nothing OrElse sel.Column = -1, -1, sel.Column + sel.ColumnCount - 1)
                    End With
                Case "tsbInsertPageBreak"
                    ' Breaks go before the active case and before the active variable.
                    If sheet.ActiveRowIndex > 0 Then sheet.ActiveRow.PageBreak = True
                    ' At index 0 there is nothing before the case or variable, so no break is set
                    ' there.
                    If sheet.ActiveColumnIndex > 0 Then sheet.ActiveColumn.PageBreak = True
                Case "tsbCaseLock", "tsbCaseResizable", "tsbCaseVisible", "tsbCasePageBreak", "tsbVariableLock", "tsbVariableResizable", "tsbVariableVisible", "tsbVariablePageBreak"
                    ' The active case or variable, as the ribbon shows it.
                    Dim line As Object = If(key.StartsWith("tsbCase"), CObj(sheet.ActiveRow), CObj(sheet.ActiveColumn))
                    ' The property name is derived from the key. "tsbCaseLock" becomes "Locked",
                    ' and "tsbVariablePageBreak" becomes "PageBreak". It is set late-bound to the
                    ' checked state.
                    CallByName(line, key.Replace("tsbCase", "").Replace("tsbVariable", "").Replace("Lock", "Locked"), CallType.Let, checked)
                Case "tsbVariableAutoSort" : sheet.ActiveColumn.AllowAutoSort = checked
                Case "tsbVariableAutoFilter", "tsbDataFilter" : sheet.ActiveColumn.AllowAutoFilter = checked
                Case "tsbVariableValidationRequired" : VST.ColumnGetValidation(sheet.ActiveColumn).Required = checked
                Case "tsbVariableValidationUnique" : VST.ColumnGetValidation(sheet.ActiveColumn).Unique = checked
                Case "tsbVariableValidationFactorIndexedItems" : VST.ColumnGetValidation(sheet.ActiveColumn).IndexedItems = checked
                Case "tsbVariableValidationFactorAllow", "tsbVariableValidationFactorDisallow", "tsbVariableValidationFactorAutoAdd"
                    ' "tsbVariableValidationFactor" is 27 characters, leaving "Allow", "Disallow"
                    ' or "AutoAdd" as the MisplacedItem name.
                    VST.ColumnGetValidation(sheet.ActiveColumn).MisplacedItem = CType([Enum].Parse(GetType(VST.MisplacedItem), key.Substring(27)), VST.MisplacedItem)
                Case "tsbVariableInsertLeft", "tsbVariableInsertRight"
                    ' Right uses the index one past the active column, and Left the active index.
                    ' For example, active column 3 gives 3 or 4, and -1 is clamped to 0.
                    sheet.Columns(Math.Max(sheet.ActiveColumnIndex, 0) + If(key.EndsWith("Right"), 1, 0)).Add()
                Case "tsbViewGroupBar"
                    ' Grouping is allowed exactly when the group bar is shown.
                    sheet.AllowGroup = checked
                    sheet.GroupBarVisible = checked
                ' The presets are the ones the margins menu recognises when it drops down.
                Case "tsbSheetMarginsNormal" : sheet.PrintInfo.Margin = New PrintMargin(75, 75, 70, 70, 30, 30)
                Case "tsbSheetMarginsWide" : sheet.PrintInfo.Margin = New PrintMargin(100, 100, 100, 100, 50, 50)
                Case "tsbSheetMarginsNarrow" : sheet.PrintInfo.Margin = New PrintMargin(75, 75, 25, 25, 30, 30)
                Case "tsbSheetMarginsCustom"
                    ' Custom margins come from the values the book keeps in mCustomMargin.
                    With lFRM.mCustomMargin
                        sheet.PrintInfo.Margin = New PrintMargin(.Top, .Bottom, .Left, .Right, .Header, .Footer)
                    End With
                Case "tsbSheetOrientationAuto", "tsbSheetOrientationLandscape", "tsbSheetOrientationPortrait"
                    ' "tsbSheetOrientation" is 19 characters, leaving "Auto", "Landscape" or
                    ' "Portrait" as the PrintOrientation name.
                    sheet.PrintInfo.Orientation = CType([Enum].Parse(GetType(PrintOrientation), key.Substring(19)), PrintOrientation)
                Case "tsbWindowFreezeCaseVariable"
                    ' Rows above and columns left of the active cell are frozen. For example,
                    ' active cell (5, 2) freezes 5 rows and 2 columns. A -1 index freezes none.
                    sheet.FrozenRowCount = Math.Max(sheet.ActiveRowIndex, 0)
                    sheet.FrozenColumnCount = Math.Max(sheet.ActiveColumnIndex, 0)
                Case "tsbWindowUnFreeze"
                    ' Unfreezing clears the leading counts and also any trailing frozen rows and
                    ' columns.
                    sheet.FrozenRowCount = 0
                    sheet.FrozenColumnCount = 0
                    sheet.FrozenTrailingRowCount = 0
                    sheet.FrozenTrailingColumnCount = 0
                Case Else
                    ' Unknown keys go back so RunDataCommand can try them. The book is then not
                    ' marked changed here.
                    Return False
            End Select
        End If
        ' Every key handled here marks the book changed, including view-only ones such as grid
        ' lines or headers.
        lFRM.SetChange(True)
        Return True
    End Function

    ''' <summary>
    ''' What a format tool changes: a header, footer or case-header cell (at the index chosen in
    ''' its tool and the active column or row) or its whole row or column; else the selection as
    ''' the font tools resolve it (the whole sheet's default style, full rows, full columns or a
    ''' block of cells), with the active cell when nothing is selected.
    ''' </summary>
    Private Function FormatTarget(ByVal sheet As SheetView, ByVal area As String, ByVal part As String) As Object
        Select Case area
            Case "tsbVariableHeader", "tsbVariableFooter"
                ' Variable header and footer share this path. Only the source rows object differs.
                Dim rows As Object = If(area = "tsbVariableHeader", CObj(sheet.ColumnHeader), CObj(sheet.ColumnFooter))
                ' The header row index is read from the text of the area's "RowIndex" combo on the
                ' toolbar, so that text must be an integer.
                Dim index As Integer = CInt(CType(tlbManager.Tools.Item(area & "RowIndex"), ComboBoxTool).Text)
                ' A "Row" part formats the whole header or footer row. Any other part formats the
                ' cell at that row in the active column.
                Return If(part = "Row", rows.Rows(index), rows.Cells(index, sheet.ActiveColumnIndex))
            Case "tsbCaseHeader"
                ' The case header uses the "tsbCaseHeaderColumnIndex" combo to pick its column.
                Dim index As Integer = CInt(CType(tlbManager.Tools.Item("tsbCaseHeaderColumnIndex"), ComboBoxTool).Text)
                ' A "Column" part formats the whole row-header column. Otherwise only its cell at
                ' the active row is formatted.
                Return If(part = "Column", CObj(sheet.RowHeader.Columns(index)), CObj(sheet.RowHeader.Cells(sheet.ActiveRowIndex, index)))
        End Select
        ' The active cell is added as a real selection on the sheet, not just used here. It stays
        ' selected afterwards, and callers such as Merge rely on it.
        If sheet.GetSelection(0) Is Nothing Then sheet.AddSelection(sheet.ActiveRowIndex, sheet.ActiveColumnIndex, 1, 1)
        Dim sel As Model.CellRange = sheet.GetSelection(0)
        ' A selection with both indexes at -1 covers the whole sheet, so its default style is
        ' formatted.
        If sel.Column = -1 And sel.Row = -1 Then Return sheet.DefaultStyle
        ' A column of -1 means whole rows. For example, Row 2 with RowCount 3 gives Rows(2, 4).
        If sel.Column = -1 Then Return sheet.Rows(sel.Row, sel.Row + sel.RowCount - 1)
        ' A row of -1 means whole columns, returned as a column range.
        If sel.Row = -1 Then Return sheet.Columns(sel.Column, sel.Column + sel.ColumnCount - 1)
        ' Otherwise the selection is a block of cells, given by its first and last row and column.
        Return sheet.Cells(sel.Row, sel.Column, sel.Row + sel.RowCount - 1, sel.Column + sel.ColumnCount - 1)
    End Function

    ''' <summary>The sheet of a book, else the window itself, for the print functions of VST.</summary>
    Private Function PrintItem(ByVal child As Form) As Object
        ' Books print their active sheet. Every other window, or Nothing, is passed through
        ' unchanged.
        If TypeOf child Is frmBook Then Return CType(child, frmBook).Book.ActiveSheet
        Return child
    End Function

    ''' <summary>Save As in one format: the document's own dialog opened at that format's filter.</summary>
    Private Sub SaveAsFormat(ByVal child As Form, ByVal key As String)
        If TypeOf child Is frmBook Then
            ' 1 vstz, 2 vstu, 3 xlsx, 4 xls, 5 xml, 6 htm, 7 pdf, 8 txt
            CType(child, frmBook).SaveDocument(True, Array.IndexOf({"", "", "", "tsbFileSaveAsExcel", "", "", "tsbFileSaveAsHTML", "tsbFileSaveAsPDF", "tsbFileSaveAsText"}, key))
        ElseIf TypeOf child Is frmChart Then
            ' 2 vscd, 7 jpeg, 8 png
            CType(child, frmChart).SaveDocument(True, If(key = "tsbFileSaveAsPNG", 8, If(key = "tsbFileSaveAsJPG", 7, 2)))
        ElseIf TypeOf child Is frmReport Then
            ' Reports save to PDF through the export dialog rather than SaveDocument.
            If key = "tsbFileSaveAsPDF" Then
                Using dlg As New frmExport(child)
                    dlg.ShowDialog()
                End Using
            Else
                ' 2 rtf, 3 txt
                CType(child, frmReport).SaveDocument(True, If(key = "tsbFileSaveAsText", 3, 2))
            End If
        ElseIf TypeOf child Is frmGrid Then
            ' 2 xls, 3 pdf, 4 txt
            CType(child, frmGrid).SaveDocument(True, If(key = "tsbFileSaveAsExcel", 2, If(key = "tsbFileSaveAsPDF", 3, 4)))
        ElseIf TypeOf child Is frmScript Then
            ' 2 htm, 3 rtf, 4 txt
            CType(child, frmScript).SaveDocument(True, If(key = "tsbFileSaveAsHTML", 2, If(key = "tsbFileSaveAsRTF", 3, 4)))
        End If
    End Sub

    ''' <summary>The item chosen in frmNewItem: a new document or one of the tool panes.</summary>
    Private Sub NewItem(ByVal key As String)
        ' A key from frmNewItem that is not listed does nothing.
        Select Case key
            Case "DataBook" : Create(New frmBook, DocumentClass.Book, True, "")
            Case "DataChart" : Create(New frmChart, DocumentClass.Chart, True, "")
            Case "DataGrid" : Create(New frmGrid, DocumentClass.Grid, True, "")
            Case "DataReport" : Create(New frmReport, DocumentClass.Report, True, "")
            Case "DataScript" : Create(New frmScript, DocumentClass.Script, True, "")
            Case "CommandWindow" : ShowPanes(pnlCmdWindow, True)
            Case "CommandHistory" : ShowPanes(pnlCommandHistory, True)
            Case "BrowserWindow" : ShowPanes(pnlWeb, True)
        End Select
    End Sub

    ''' <summary>Undo, redo and the clipboard in the text of a report or a script.</summary>
    Private Sub EditText(ByVal child As Form, ByVal key As String)
        ' The target is held late-bound, so report and script editors can share the same method
        ' calls below.
        Dim box As Object = Nothing
        If TypeOf child Is frmReport Then
            box = CType(child, frmReport).Report
        ElseIf TypeOf child Is frmScript Then
            ' In a script window, the output pane is edited when it has focus. Otherwise the
            ' script editor is.
            box = If(child.ActiveControl Is CType(child, frmScript).Output, CType(CType(child, frmScript).Output, Object), CType(child, frmScript).Script)
        End If
        ' Any other window kind, or no window, leaves the command without effect.
        If box Is Nothing Then Exit Sub
        Select Case key
            Case "tsbEditUndo" : box.Undo()
            Case "tsbEditRedo" : box.Redo()
            Case "tsbEditCut" : box.Cut()
            Case "tsbEditCopy" : box.Copy()
            ' Plain paste and paste all both paste the clipboard text into the box.
            Case "tsbEditPaste", "tsbEditPasteAll" : box.Paste()
            ' Clear replaces the selected text with an empty string, so the clipboard is left
            ' untouched.
            Case "tsbEditClear" : box.SelectedText = ""
        End Select
    End Sub

    ''' <summary>New chart: the chart type chosen in frmNewChart opens the chart wizard on the active book.</summary>
    Private Sub NewChart()
        Using dlg As New frmNewChart
            ' The wizard opens only on OK, with an active book and a chart type chosen. The
            ' dialog's item and group are passed to ChartWizard.
            If dlg.ShowDialog() = DialogResult.OK AndAlso ActiveData IsNot Nothing AndAlso dlg.mItem IsNot Nothing Then ChartWizard(dlg.mItem, dlg.mGroup)
        End Using
    End Sub

    ''' <summary>Find, replace and go to line in a report.</summary>
    Private Sub FindInReport(ByVal report As frmReport, ByVal key As String)
        Select Case key
            Case "tsbEditFind"
                ' The find dialog starts from the report's last search text.
                Using dlg As New FindReport(report.Report, report.mLastFindText)
                    dlg.ShowDialog()
                    ' The dialog's text and options are stored however it was closed, so the next
                    ' search starts from them.
                    report.mLastFindText = dlg.mFind
                    report.mLastFindOption = dlg.mOption
                End Using
            Case "tsbEditReplace"
                ' Replace is seeded with both the last search text and the last replacement.
                Using dlg As New FindReplaceReport(report.Report, report.mLastFindText, report.mLastReplaceText)
                    dlg.ShowDialog()
                    report.mLastFindText = dlg.mFind
                    report.mLastReplaceText = dlg.mReplace
                    report.mLastFindOption = dlg.mOption
                End Using
            Case "tsbEditGoto"
                ' The dialog is given the report's line count, which bounds the line that can be
                ' chosen.
                Using dlg As New frmGotoReport(report.Report.Lines.Length)
                    If dlg.ShowDialog() = DialogResult.OK Then
                        ' LineIndex is 1-based: the caret goes to the start of that line.
                        report.Report.Select(report.Report.GetFirstCharIndexFromLine(dlg.LineIndex - 1), 0)
                        ' The caret is scrolled into view after the move, so the chosen line is
                        ' shown.
                        report.Report.ScrollToCaret()
                    End If
                End Using
        End Select
    End Sub

End Class
