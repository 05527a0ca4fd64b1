' Partial main MDI form logic that adapts the shared ribbon, toolbars and status bar to the type
' of the active MDI child (report, script, book, chart or grid) and drives the docked web browser
' pane. Before a tool activates, tlbManager_BeforeToolActivate rewrites undo/redo tooltips from
' the child's own undo state and cancels header, footer or row-header formatting tools the active
' sheet cannot use. Clicks from the project and command-history toolbars are routed into
' tlbManager_ToolClick so they behave like main-toolbar clicks. UpdateStatusBar shows the
' contextual ribbon tab and status panels that match the current child, and dock pane activation
' loads the browser home page while m_WebIsLoading is set.
#Region "Imports"

Imports System.ComponentModel

Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinDock

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Processing Toolbars and Menus Event"

#Region "Processing Managers Event"

    ''' <summary>
    ''' Calls the toolbar manager's RefreshMerge after the user changes the Quick Access Toolbar, so
    ''' the merged toolbar layout is refreshed.
    ''' </summary>
    Private Sub tlbManager_QuickAccessToolbarModified(ByVal sender As Object, ByVal e As QuickAccessToolbarModifiedEventArgs) Handles tlbManager.QuickAccessToolbarModified
        tlbManager.RefreshMerge()
    End Sub

    ''' <summary>
    ''' Runs just before a tool activates, so tooltips reflect the current undo/redo state.
    ''' bUnhandle is set only by a Case Else inside the report, script and book branches. For a
    ''' chart or grid child, or with no child, it stays False, so the window-list and MRU status
    ''' texts at the end are set only when one of those three child types is active and the key
    ''' matched none of its cases.
    ''' </summary>
    Private Sub tlbManager_BeforeToolActivate(ByVal sender As Object, ByVal e As CancelableToolEventArgs) Handles tlbManager.BeforeToolActivate
        Dim bUnhandle As Boolean = False
        If TypeOf Me.ActiveMdiChild Is frmChart Then
        ElseIf TypeOf Me.ActiveMdiChild Is frmReport Then
            ' Each undo/redo tooltip first gets the "no action" text and is replaced by the action
            ' text plus the report's action name only when CanUndo or CanRedo is True.
            Select Case e.Tool.Key
                Case "tsbEditUndo"
                    e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.undo.no")
                    If CType(Me.ActiveMdiChild, frmReport).Report.CanUndo = True Then
                        e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.undo.text") & CType(Me.ActiveMdiChild, frmReport).Report.UndoActionName
                    End If
                Case "tsbEditRedo"
                    e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.redo.no")
                    If CType(Me.ActiveMdiChild, frmReport).Report.CanRedo = True Then
                        e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.redo.text") & CType(Me.ActiveMdiChild, frmReport).Report.RedoActionName
                    End If
                Case Else
                    bUnhandle = True
            End Select
        ElseIf TypeOf Me.ActiveMdiChild Is frmGrid Then
        ElseIf TypeOf Me.ActiveMdiChild Is frmScript Then
            With CType(Me.ActiveMdiChild, frmScript)
                Select Case e.Tool.Key
                    Case "tsbEditUndo"
                        e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.undo.no")
                        ' The script form has two editors, and the tooltip follows whichever one
                        ' holds focus. Script gets the bare undo text, while Output also appends
                        ' its action name. If neither is focused, the "no action" text stays.
                        If .ActiveControl Is .Script Then
                            If .Script.CanUndo = True Then
                                e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.undo.text")
                            End If
                        ElseIf .ActiveControl Is .Output Then
                            If .Output.CanUndo = True Then
                                e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.undo.text") & .Output.UndoActionName
                            End If
                        End If
                    Case "tsbEditRedo"
                        e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.redo.no")
                        If .ActiveControl Is .Script Then
                            If .Script.CanRedo = True Then
                                e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.redo.text")
                            End If
                        ElseIf .ActiveControl Is .Output Then
                            If .Output.CanRedo = True Then
                                e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.redo.text") & .Output.RedoActionName
                            End If
                        End If
                    Case Else
                        bUnhandle = True
                End Select
            End With
        ElseIf TypeOf Me.ActiveMdiChild Is frmBook Then
            With CType(Me.ActiveMdiChild, frmBook)
                Select Case e.Tool.Key
                    Case "tsbEditUndo"
                        e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.undo.no")
                        ' The most recent action is the last UndoList entry, at index Count - 1;
                        ' with three entries, Item(2) is shown.
                        If .Book.UndoManager.CanUndo = True Then
                            e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.undo.text") & .Book.UndoManager.UndoList.Item(.Book.UndoManager.UndoList.Count - 1).ToString
                        End If
                    Case "tsbEditRedo"
                        e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.redo.no")
                        If .Book.UndoManager.CanRedo = True Then
                            ' RedoList is read the same way, taking its last entry as the action
                            ' that Redo would apply.
                            e.Tool.SharedProps.ToolTipText = mainres.GetString("undomanager.redo.text") & .Book.UndoManager.RedoList.Item(.Book.UndoManager.RedoList.Count - 1).ToString
                        End If
                    Case "tsbVariableInsert"
                        ' The For Each casts every item of the popup to StateButtonTool. The first
                        ' checked item supplies the caption that replaces "\x" in the tooltip, and
                        ' its key is copied into the popup's Tag. If no item is checked, the
                        ' previous tooltip and Tag stay.
                        Dim tsbItem As StateButtonTool
                        For Each tsbItem In CType(e.Tool, PopupMenuTool).Tools
                            If tsbItem.Checked = True Then
                                e.Tool.SharedProps.ToolTipText = mainres.GetString("column.insert").Replace("\x", tsbItem.SharedProps.Caption)
                                e.Tool.SharedProps.Tag = tsbItem.Key
                                Exit For
                            End If
                        Next
                    Case "tsbVariableHeaderRowVerticalTop", "tsbVariableHeaderRowVerticalCenter", "tsbVariableHeaderRowVerticalBottom", "tsbVariableHeaderRowVerticalJustify", "tsbVariableHeaderRowVerticalDistributed", _
                         "tsbVariableHeaderRowHorizontalLeft", "tsbVariableHeaderRowHorizontalCenter", "tsbVariableHeaderRowHorizontalRight", "tsbVariableHeaderRowHorizontalJustify", "tsbVariableHeaderRowHorizontalDistributed", _
                         "tsbVariableHeaderRowHeight", "tsbVariableHeaderRowIndent", "tsbVariableHeaderRowVerticalGeneral", "tsbVariableHeaderRowHorizontalGeneral"
                        ' Cancelling activation blocks header-row alignment, height and indent
                        ' tools while the active sheet has zero column-header rows to apply them
                        ' to.
                        e.Cancel = (.Book.ActiveSheet.ColumnHeader.RowCount = 0)
                    Case "tsbVariableFooterRowVerticalTop", "tsbVariableFooterRowVerticalCenter", "tsbVariableFooterRowVerticalBottom", "tsbVariableFooterRowVerticalJustify", "tsbVariableFooterRowVerticalDistributed", _
                         "tsbVariableFooterRowHorizontalLeft", "tsbVariableFooterRowHorizontalCenter", "tsbVariableFooterRowHorizontalRight", "tsbVariableFooterRowHorizontalJustify", "tsbVariableFooterRowHorizontalDistributed", _
                         "tsbVariableFooterRowHeight", "tsbVariableFooterRowIndent", "tsbVariableFooterRowHorizontalGeneral", "tsbVariableFooterRowVerticalGeneral"
                        ' The same guard is applied to footer-row tools, based on
                        ' ColumnFooter.RowCount.
                        e.Cancel = (.Book.ActiveSheet.ColumnFooter.RowCount = 0)
                    Case "tsbCaseHeaderColumnVerticalTop", "tsbCaseHeaderColumnVerticalCenter", "tsbCaseHeaderColumnVerticalBottom", "tsbCaseHeaderColumnVerticalJustify", "tsbCaseHeaderColumnVerticalDistributed", _
                         "tsbCaseHeaderColumnHorizontalLeft", "tsbCaseHeaderColumnHorizontalCenter", "tsbCaseHeaderColumnHorizontalRight", "tsbCaseHeaderColumnHorizontalJustify", "tsbCaseHeaderColumnHorizontalDistributed", _
                         "tsbCaseHeaderColumnHeight", "tsbCaseHeaderColumnIndent", "tsbCaseHeaderColumnHorizontalGeneral", "tsbCaseHeaderColumnVerticalGeneral"
                        ' Row-header column tools are blocked when the active sheet's row header
                        ' has no columns.
                        e.Cancel = (.Book.ActiveSheet.RowHeader.ColumnCount = 0)
                    Case Else
                        bUnhandle = True
                End Select
            End With
        End If
        ' Fallback for keys the active child's branch did not claim; only the window list and MRU
        ' list get a status text here.
        If bUnhandle = True Then
            If e.Tool.Key = "tsbWindowMDIWindowListTool" Then
                CType(e.Tool, MdiWindowListTool).SharedProps.StatusText = mainres.GetString("window.activate.selected")
            ElseIf e.Tool.Key = "tsbFileMRUList" Then
                CType(e.Tool, ListTool).SharedProps.StatusText = mainres.GetString("mrulist.open")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-evaluated every time the application menu drops down. Document commands are enabled only
    ''' while an MDI child is open, and all are disabled together when none is.
    ''' </summary>
    Private Sub tlbManager_BeforeApplicationMenuDropDown(ByVal sender As Object, ByVal e As CancelEventArgs) Handles tlbManager.BeforeApplicationMenuDropDown
        tlbManager.Tools("tsbFileSave").SharedProps.Enabled = Not (ActiveMdiChild Is Nothing)
        tlbManager.Tools("tsbFileSaveAs").SharedProps.Enabled = Not (ActiveMdiChild Is Nothing)
        tlbManager.Tools("tsbFileSaveAll").SharedProps.Enabled = Not (ActiveMdiChild Is Nothing)
        tlbManager.Tools("tsbPrint").SharedProps.Enabled = Not (ActiveMdiChild Is Nothing)
        tlbManager.Tools("tsbFileOptions").SharedProps.Enabled = Not (ActiveMdiChild Is Nothing)
        tlbManager.Tools("tsbFileProperty").SharedProps.Enabled = Not (ActiveMdiChild Is Nothing)
        tlbManager.Tools("tsbFileClose").SharedProps.Enabled = Not (ActiveMdiChild Is Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' Handles the property panel toolbar. Sort and description buttons act on PropertyGrid, while
    ''' the column and row navigation buttons are delegated to VST with the active child.
    ''' </summary>
    Private Sub tlbProperty_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles tlbProperty.ToolClick
        Select Case e.Tool.Key
            Case "tsbCategorized"
                PropertyGrid.PropertySort = PropertySort.Categorized
                If CType(e.Tool, StateButtonTool).Checked = True Then PropertyGrid.PropertySort = PropertySort.Categorized
            Case "tsbAlphabetical"
                ' Alphabetical sort is applied only when the button ends up checked; unchecking it
                ' leaves the current sort in place.
                If CType(e.Tool, StateButtonTool).Checked = True Then PropertyGrid.PropertySort = PropertySort.Alphabetical
            Case "tsbShowDescription"
                ' The description area simply mirrors the button's checked state.
                PropertyGrid.HelpVisible = CType(e.Tool, StateButtonTool).Checked
            Case "tsbColumnNext"
                ' The Boolean chooses direction: True moves to the next column or row, False to
                ' the previous one. ActiveMdiChild is passed as is and can be Nothing.
                VST.ColumnNext(True, Me.ActiveMdiChild)
            Case "tsbColumnPreview"
                VST.ColumnNext(False, Me.ActiveMdiChild)
            Case "tsbRowNext"
                VST.RowNext(True, Me.ActiveMdiChild)
            Case "tsbRowPreview"
                VST.RowNext(False, Me.ActiveMdiChild)
        End Select
    End Sub
    ''' <summary>
    ''' Project toolbar clicks run through the main manager's click handler first. The checked state
    ''' of a state button is then copied to the tool with the same key in tlbManager, keeping both
    ''' toolbars in step.
    ''' </summary>
    Private Sub tlbProject_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles tlbProject.ToolClick
        tlbManager_ToolClick(Me, e)
        Try
            If TypeOf e.Tool Is StateButtonTool Then
                CType(tlbManager.Tools.Item(e.Tool.Key), StateButtonTool).Checked = CType(e.Tool, StateButtonTool).Checked
            End If
        Catch Ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Every tool on this toolbar has the same effect, since the key is not inspected and the error
    ''' list is shown with Nothing.
    ''' </summary>
    Private Sub tlbErrorList_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles tlbErrorList.ToolClick
        VST.ShowErrorList(Nothing)
    End Sub
    ''' <summary>
    ''' Command-history clicks are processed exactly like main-toolbar clicks.
    ''' </summary>
    Private Sub tlbCommandHistory_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles tlbCommandHistory.ToolClick
        tlbManager_ToolClick(Me, e)
    End Sub

#Region "Processing Web View Event"

    ''' <summary>
    ''' Maps each web toolbar key to a WebBrowser call. History and Favorites navigate to the
    ''' current user's special folders for those locations, resolved through
    ''' Environment.GetFolderPath.
    ''' </summary>
    Private Sub tlbWeb_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles tlbWeb.ToolClick
        Select Case e.Tool.Key
            Case "tsbWebBack"
                brwWebBrowser.GoBack()
            Case "tsbWebForward"
                brwWebBrowser.GoForward()
            Case "tsbWebStop"
                brwWebBrowser.Stop()
            Case "tsbWebRefresh"
                brwWebBrowser.Refresh()
            Case "tsbWebHome"
                brwWebBrowser.GoHome()
            Case "tsbWebSearch"
                brwWebBrowser.GoSearch()
            Case "tsbWebHistory"
                brwWebBrowser.Navigate(Environment.GetFolderPath(Environment.SpecialFolder.History))
            Case "tsbWebFavorites"
                brwWebBrowser.Navigate(Environment.GetFolderPath(Environment.SpecialFolder.Favorites))
            Case "tsbWebFilePageSetup"
                brwWebBrowser.ShowPageSetupDialog()
            Case "tsbWebFilePrint"
                brwWebBrowser.ShowPrintDialog()
            Case "tsbWebFilePrintPreview"
                brwWebBrowser.ShowPrintPreviewDialog()
            Case "tsbWebFileProperty"
                brwWebBrowser.ShowPropertiesDialog()
        End Select
    End Sub

    Private Sub tlbWeb_ToolValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles tlbWeb.ToolValueChanged
        ' Value changes are ignored while the form is loading or exiting.
        If m_Loading Or m_Exit Then Exit Sub
        If e.Tool.Key = "tsbWebAddressBar" Then
        End If
    End Sub

    ''' <summary>
    ''' Enter in the address bar is marked handled, so the combo box does no further default key
    ''' processing. The trimmed text is navigated, while blank or whitespace-only input does
    ''' nothing.
    ''' </summary>
    Private Sub tlbWeb_ToolKeyPress(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolKeyPressEventArgs) Handles tlbWeb.ToolKeyPress
        If e.KeyChar = ControlChars.Cr AndAlso e.Tool.Key = "tsbWebAddressBar" Then
            e.Handled = True
            Dim strAddress As String = CType(e.Tool, ComboBoxTool).Text.Trim()
            If strAddress <> "" Then
                brwWebBrowser.Navigate(strAddress)
            End If
        End If
    End Sub

#End Region

#End Region

#Region "Loading Environments/Status Bar Text/Preferences"

    ''' <summary>
    ''' Called to resync the UI with ActiveMdiChild. Each contextual format tab is visible only for
    ''' its child type, so at most one is shown, and none for a book or generic child. Status panels
    ''' are then toggled per type.
    ''' </summary>
    Private Sub UpdateStatusBar()
        Try
            Me.tlbManager.Ribbon.Tabs("ChartFormat").Visible = TypeOf ActiveMdiChild Is frmChart
            Me.tlbManager.Ribbon.Tabs("ReportFormat").Visible = TypeOf ActiveMdiChild Is frmReport
            Me.tlbManager.Ribbon.Tabs("GridFormat").Visible = TypeOf ActiveMdiChild Is frmGrid
            Me.tlbManager.Ribbon.Tabs("ScriptFormat").Visible = TypeOf ActiveMdiChild Is frmScript

            With stbMain
                .Panels("tsbStatusAuto").Text = ""
                Dim grdMain As VSTGrid

                If TypeOf ActiveMdiChild Is frmBook Then
                    .Panels("tsbStatusCellPosition").Visible = True
                    .Panels("tsbStatusRowCount").Visible = True
                    .Panels("tsbStatusCharPosition").Visible = False
                    .Panels("tsbStatusCursorPosition").Visible = False
                    ' Indices are zero-based, so one is added before display; ActiveRowIndex 0 and
                    ' ActiveColumnIndex 2 show as row 1, column 3 after the localized labels.
                    .Panels("tsbStatusCellPosition").Text = mainres.GetString("cellpos.row") & CType(ActiveMdiChild, frmBook).Book.ActiveSheet.ActiveRowIndex + 1 & " " & mainres.GetString("cellpos.column") & CType(ActiveMdiChild, frmBook).Book.ActiveSheet.ActiveColumnIndex + 1
                    .Panels("tsbStatusRowCount").Text = CType(ActiveMdiChild, frmBook).Book.ActiveSheet.RowCount
                    With CType(ActiveMdiChild, frmBook)
                        ' Besides the status text, the book branch refreshes the contextual tab
                        ' for the active sheet, reports the current selection through NewSelection
                        ' and copies the active cell's text into the formula box.
                        .ResolveContextualTab(.Book.ActiveSheet)
                        Me.NewSelection(.Book.ActiveSheet, Nothing, Nothing, True, False, False, False, False, False)
                        txtFormula.Text = .Book.ActiveSheet.ActiveCell.Text
                    End With
                ElseIf TypeOf ActiveMdiChild Is frmChart Then
                    .Panels("tsbStatusAuto").Text = mainres.GetString("chart.action")
                    ' The cursor-position panel is given the chart control itself as its content.
                    .Panels("tsbStatusCursorPosition").Control = CType(ActiveMdiChild, frmChart).Chart
                    .Panels("tsbStatusCursorPosition").Visible = True
                    .Panels("tsbStatusCharPosition").Visible = False
                    .Panels("tsbStatusCellPosition").Visible = False
                    .Panels("tsbStatusRowCount").Visible = False
                ElseIf TypeOf ActiveMdiChild Is frmReport Then
                    ' The character-position panel is given the report control as its content.
                    .Panels("tsbStatusCharPosition").Control = CType(ActiveMdiChild, frmReport).Report
                    .Panels("tsbStatusCharPosition").Visible = True
                    .Panels("tsbStatusCursorPosition").Visible = False
                    .Panels("tsbStatusCellPosition").Visible = False
                    .Panels("tsbStatusRowCount").Visible = False
                ElseIf TypeOf ActiveMdiChild Is frmScript Then
                    .Panels("tsbStatusCellPosition").Visible = True
                    .Panels("tsbStatusRowCount").Visible = True
                    .Panels("tsbStatusCharPosition").Visible = False
                    .Panels("tsbStatusCursorPosition").Visible = False
                ElseIf TypeOf ActiveMdiChild Is frmGrid Then
                    .Panels("tsbStatusCellPosition").Visible = True
                    .Panels("tsbStatusRowCount").Visible = True
                    .Panels("tsbStatusCharPosition").Visible = False
                    .Panels("tsbStatusCursorPosition").Visible = False
                    ' The grid formula box shows the cursor cell's display text.
                    txtFormulaGrid.Text = CType(ActiveMdiChild, frmGrid).Grid.CursorCell.DataDisplay

                Else
                    ' For any other MdiChildForm, a VSTGrid is looked for only as the first child
                    ' of the form's first control. If it is found, cell position and row count are
                    ' shown with the same one-based conversion, and a DBNull value is not copied
                    ' into the formula box.
                    If TypeOf ActiveMdiChild Is MdiChildForm Then
                        .Panels("tsbStatusCharPosition").Visible = False
                        .Panels("tsbStatusCursorPosition").Visible = False
                        .Panels("tsbStatusCellPosition").Visible = False
                        .Panels("tsbStatusRowCount").Visible = False
                        If ActiveMdiChild.Controls.Count > 0 Then
                            If ActiveMdiChild.Controls.Item(0).Controls.Count > 0 Then
                                If TypeOf ActiveMdiChild.Controls.Item(0).Controls.Item(0) Is VSTGrid Then
                                    grdMain = CType(ActiveMdiChild.Controls.Item(0).Controls.Item(0), VSTGrid)
                                    .Panels("tsbStatusCellPosition").Visible = True
                                    .Panels("tsbStatusRowCount").Visible = True

                                    .Panels("tsbStatusCellPosition").Text = mainres.GetString("cellpos.row") & grdMain.CurrentCell.RowIndex + 1 & " " & mainres.GetString("cellpos.column") & grdMain.CurrentCell.ColumnIndex + 1
                                    .Panels("tsbStatusRowCount").Text = grdMain.RowCount
                                    If Not IsDBNull(grdMain.CurrentCell.Value) Then
                                        txtFormulaGrid.Text = grdMain.CurrentCell.Value
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' With no MdiChildForm active, only the cell-position and row-count panels
                        ' are hidden; the character and cursor panels keep their previous
                        ' visibility.
                        .Panels("tsbStatusCellPosition").Visible = False
                        .Panels("tsbStatusRowCount").Visible = False
                    End If
                End If
            End With
        Catch ex As Exception
            ' Any failure in the update, such as a missing ribbon tab or panel key, is logged as
            ' an error rather than propagated.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

#End Region

#Region "Processing Windows Docks"

    ''' <summary>
    ''' While m_WebIsLoading is set, activating the web pane navigates the browser home. The flag is
    ''' cleared on every activation of this pane, so later activations keep whatever page is
    ''' showing.
    ''' </summary>
    Private Sub dockManager_PaneActivate(ByVal sender As Object, ByVal e As ControlPaneEventArgs) Handles dockManager.PaneActivate
        If e.Pane.Control Is pnlWeb Then
            If m_WebIsLoading Then
                brwWebBrowser.GoHome()
            End If
            m_WebIsLoading = False
        End If
    End Sub

#End Region
End Class
