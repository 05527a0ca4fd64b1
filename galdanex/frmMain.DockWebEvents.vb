' Handles the main form's events from the dock manager, the tabbed MDI manager, the embedded web
' browser, the property combo and the project list view. Dock and tab events keep toolbar state
' buttons, docked grid panes and list items in step with what is shown, and tabs are saved and
' reopened through the VSTData held in each form's Tag. Browser events copy navigation state into
' the toolbar, pane caption and status bar. List view events pick sort comparers and check
' in-place renames before writing them to spreadsheet columns, sheets, vectors or matrices and
' marking the owning book changed. Most handlers log exceptions through WriteLogMessages instead
' of letting them escape.
Imports C1.Win.C1FlexGrid
Imports FarPoint.Win.Spread
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinListView
Imports System.IO
Imports NMath
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " designner code "


#End Region

    ''' <summary>
    ''' Only the web, command window, command history and error list panels are handled, and only
    ''' when the pane is really closed rather than auto-hidden; the matching View toolbar button is
    ''' then unchecked so it matches the hidden pane. The error list passes the test but has no
    ''' button to clear.
    ''' </summary>
    Private Sub dockManager_PaneDeactivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDock.ControlPaneEventArgs) Handles dockManager.PaneDeactivate
        'Called when a pane is forced closed or is auto-hidden through the pin image
        Try
            With e.Pane
                If (.Control Is pnlWeb) OrElse (.Control Is pnlCmdWindow) OrElse (.Control Is pnlCommandHistory) OrElse (.Control Is pnlErrorList) Then
                    If .Closed Then
                        ' m_Exit is held True only while these Checked values are changed here,
                        ' then lowered again.
                        m_Exit = True
                        If .Control Is pnlCmdWindow Then CType(tlbManager.Tools("tsbViewCommandWindow"), StateButtonTool).Checked = False
                        If .Control Is pnlCommandHistory Then CType(tlbManager.Tools("tsbViewCommandHistory"), StateButtonTool).Checked = False
                        If .Control Is pnlWeb Then CType(tlbManager.Tools("tsbViewBrowserWindow"), StateButtonTool).Checked = False
                        m_Exit = False
                    End If
                End If
            End With
        Catch ex As System.Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on closed panes. A closed VSTGrid pane is dropped from the dock manager and its
    ''' control from the form. A closed MDI child pane removes its list item, but only while the
    ''' Misc node is selected.
    ''' </summary>
    Private Sub dockManager_PaneHidden(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDock.PaneHiddenEventArgs) Handles dockManager.PaneHidden
        Try
            With e.Pane()
                If .Closed Then
                    If TypeOf .Control Is VSTGrid Then
                        ' Tree and list layout are suspended around the removal and resumed in
                        ' reverse order.
                        Me.tvwProject.SuspendLayout()
                        Me.lvwProject.SuspendLayout()
                        ' The control is taken before the pane is removed, so it can still be
                        ' removed from the form afterwards.
                        Dim ctl As Control = .Control
                        dockManager.ControlPanes.Remove(e.Pane)
                        Me.Controls.Remove(ctl)
                        Me.lvwProject.ResumeLayout()
                        Me.tvwProject.ResumeLayout()
                    ElseIf .IsMdiChild Then
                        If Me.tvwProject.Nodes(DocumentClass.Misc.ToString).Selected Then
                            ' The list item is found by the pane's key, so list items for MDI
                            ' children must share their pane's key.
                            Me.lvwProject.Items.RemoveAt(Me.lvwProject.Items.IndexOf(e.Pane.Key))
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of StoreTab: only tabs whose saved info is VSTData are reopened, using the file
    ''' name from its Summary.
    ''' </summary>
    Private Sub tabMDIManager_RestoreTab(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabbedMdi.RestoreTabEventArgs) Handles tabMDIManager.RestoreTab
        If Not TypeOf e.Tab.PersistedInfo Is VSTData Then Exit Sub
        Dim Data As VSTData = CType(e.Tab.PersistedInfo, VSTData)
        Dim FileName As String = Data.Summary.FileName
        ' If the file has gone, the handler returns without setting e.Form, so the tab gets no
        ' form.
        If Not File.Exists(FileName) Then Exit Sub
        'Open the document and hand the created form to the tab
        e.Form = OpenDocument(FileName, False, "", False)
        'Set the Tooltip of the Tab
        e.Tab.ToolTip = FileName
    End Sub

    ''' <summary>
    ''' Saves the form's Tag as the tab's persisted info; RestoreTab can reopen the tab only if that
    ''' Tag is VSTData.
    ''' </summary>
    Private Sub tabMDIManager_StoreTab(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabbedMdi.StoreTabEventArgs) Handles tabMDIManager.StoreTab
        'Capture the information for this Tab in this event.
        e.Tab.PersistedInfo = e.Tab.Form.Tag
    End Sub

    ''' <summary>
    ''' Syncs the Tabbed MDI button, the MDI list status bar and the tab manager with
    ''' OptionData.TabbedMdi. The status bar list is visible only when tabbed mode is off.
    ''' </summary>
    Private Sub InitializeTabbedMdiState()
        ' ToolClick events are off while Checked is set, so setting it raises no toolbar click;
        ' Finally turns them back on even if the lookup or cast fails.
        tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolClick, False)
        Try
            Dim sbt As StateButtonTool = CType(Me.tlbManager.Tools("tsbWindowTabbedMdi"), StateButtonTool)
            sbt.Checked = OptionData.TabbedMdi
            stbMDIList.Visible = Not sbt.Checked
            tabMDIManager.Enabled = OptionData.TabbedMdi
        Finally
            tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolClick, True)
        End Try
    End Sub

#Region "WebBrowser"
    Private Sub brwWebBrowser_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles brwWebBrowser.DocumentTitleChanged
        Try
            ' An empty document title falls back to the URL as the pane caption. IIf evaluates
            ' both branches, so the URL is read even when a title exists.
            Me.dockManager.ControlPanes("BrowserWindow").Text = IIf(brwWebBrowser.DocumentTitle = "", brwWebBrowser.Url.ToString(), brwWebBrowser.DocumentTitle)
            UpdateListView(Nothing)
        Catch ex As System.Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Back and Forward are enabled from the browser's history, and the address bar shows the URL
    ''' just reached.
    ''' </summary>
    Private Sub brwWebBrowser_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles brwWebBrowser.Navigated
        Try
            Me.tlbWeb.Tools("tsbWebBack").SharedProps.Enabled = Me.brwWebBrowser.CanGoBack
            Me.tlbWeb.Tools("tsbWebForward").SharedProps.Enabled = Me.brwWebBrowser.CanGoForward
            ' m_Exit is True only while the address bar text is set; Finally lowers it again even
            ' after an error.
            m_Exit = True
            CType(Me.tlbWeb.Tools("tsbWebAddressBar"), ComboBoxTool).Text = e.Url.ToString()
        Catch ex As System.Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            m_Exit = False
        End Try
    End Sub

    Private Sub brwWebBrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles brwWebBrowser.Resize

        ' Does nothing while m_Loading is set, and refreshes the list only when the Misc node is
        ' selected.
        If m_Loading Then Exit Sub
        If Me.tvwProject.Nodes("Misc").Selected Then UpdateListView(Nothing)

    End Sub

    Private Sub brwWebBrowser_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles brwWebBrowser.StatusTextChanged
        ' Copies the browser's status text into the first status bar panel.
        Me.stbMain.Panels(0).Text = Me.brwWebBrowser.StatusText
    End Sub

#End Region

#Region "Property Grid"
    Private Sub cboProperty_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboProperty.BeforeDropDown
        ' Fills the combo on first drop-down, only while it is still empty.
        If cboProperty.Items.Count = 0 Then Call UpdatePropertyGrid(Nothing, Nothing)
    End Sub

    Private Sub cboProperty_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProperty.ValueChanged
        ' The chosen item's DataValue becomes the object shown in the property grid.
        Me.PropertyGrid.SelectedObject = Me.cboProperty.SelectedItem.DataValue
    End Sub
#End Region

#Region "ListView"
    ''' <summary>
    ''' Gives each clicked sub-item column a comparer chosen from its DataType and passes it the
    ''' column's index among SubItemColumns. It then checks the matching Sort By toolbar button.
    ''' </summary>
    Private Sub lvwProject_ColumnSorting(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ColumnSortingEventArgs) Handles lvwProject.ColumnSorting
        Try
            ' The main column gets no custom comparer and keeps the list view's own sorting.
            If Me.lvwProject.MainColumn.Key = e.Column.Key Then
            ElseIf e.Column.DataType Is GetType(Integer) Then
                Me.lvwProject.SubItemColumns(e.Column.Key).SortComparer = New ListViewItemComparer(Me.lvwProject.SubItemColumns.IndexOf(e.Column.Key), TypeCompare.IntegerSort)
            ElseIf e.Column.DataType Is GetType(Date) Then
                Me.lvwProject.SubItemColumns(e.Column.Key).SortComparer = New ListViewItemComparer(Me.lvwProject.SubItemColumns.IndexOf(e.Column.Key), TypeCompare.DateSort)
            ElseIf e.Column.DataType Is GetType(Boolean) Then
                Me.lvwProject.SubItemColumns(e.Column.Key).SortComparer = New ListViewItemComparer(Me.lvwProject.SubItemColumns.IndexOf(e.Column.Key), TypeCompare.BooleanSort)
            Else
                Me.lvwProject.SubItemColumns(e.Column.Key).SortComparer = New ListViewItemComparer(Me.lvwProject.SubItemColumns.IndexOf(e.Column.Key), TypeCompare.StringSort)
            End If
            Select Case e.Column.Key
                Case "clhName"
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByName"), StateButtonTool).Checked = True
                Case "clhSize"
                    CType(Me.tlbManager.Tools("tsbProjectViewSortBySize"), StateButtonTool).Checked = True
                Case "clhType"
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByType"), StateButtonTool).Checked = True
                Case "clhModified"
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByDate"), StateButtonTool).Checked = True
                Case "clhTitle"
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByTitle"), StateButtonTool).Checked = True
                ' An unknown column key unchecks all six sort buttons, Original Order included.
                Case Else
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByName"), StateButtonTool).Checked = False
                    CType(Me.tlbManager.Tools("tsbProjectViewSortBySize"), StateButtonTool).Checked = False
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByType"), StateButtonTool).Checked = False
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByDate"), StateButtonTool).Checked = False
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByTitle"), StateButtonTool).Checked = False
                    CType(Me.tlbManager.Tools("tsbProjectViewSortByOriginalOrder"), StateButtonTool).Checked = False
            End Select
        Catch ex As System.Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    Private Sub lvwProject_ItemActivated(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemActivatedEventArgs) Handles lvwProject.ItemActivated
        Try
            ActivateListViewItem(e.Item)
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    Private Sub lvwProject_ItemDoubleClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemDoubleClickEventArgs) Handles lvwProject.ItemDoubleClick
        Try
            EditListViewItem(e.Item)
        Catch ex As System.Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' Editing is allowed only when the first selected item's Tag is a spread Column, a SheetView,
    ''' an ItemVector or an ItemMatrix; any other item beeps and cancels. With nothing selected the
    ''' handler returns without cancelling.
    ''' </summary>
    Private Sub lvwProject_ItemEnteringEditMode(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemEnteringEditModeEventArgs) Handles lvwProject.ItemEnteringEditMode
        Try
            If Me.lvwProject.SelectedItems.Count = 0 Then Exit Sub
            Dim myItem As UltraListViewItem = Me.lvwProject.SelectedItems(0)
            If TypeOf myItem.Tag Is FarPoint.Win.Spread.Column Then Exit Sub
            If TypeOf myItem.Tag Is FarPoint.Win.Spread.SheetView Then Exit Sub
            If TypeOf myItem.Tag Is ItemVector Then Exit Sub
            If TypeOf myItem.Tag Is ItemMatrix Then Exit Sub
            Beep()
            e.Cancel = True
        Catch ex As System.Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    Private Sub lvwProject_ItemExitingEditMode(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemExitingEditModeEventArgs) Handles lvwProject.ItemExitingEditMode
        Try
            ' Blank text is refused with a beep. Text that matches the current value once trimmed
            ' is cancelled silently: editing "Sales" to " Sales " makes no change.
            If e.Editor.Value.ToString.Trim = "" Then
                Beep()
                e.Cancel = True
            ElseIf e.Editor.Value.ToString.Trim = e.Item.Value.ToString Then
                e.Cancel = True
            Else
                If TypeOf e.Item.Tag Is FarPoint.Win.Spread.Column Then
                    ' Column renames check for duplicates among the active sheet's columns of the
                    ' book held by the parent tree node. The user may keep a duplicate, and the
                    ' label is stored untrimmed.
                    If ColumnDuplicated(CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook).Book.ActiveSheet.Columns, e.Editor.Value.ToString()) Then
                        If MsgBox(mainres.GetString("duplicate.column.name") + vbCrLf + mainres.GetString("continue.anyway"), vbInformation + vbYesNo, mainres.GetString("duplicate.column.name.text")) = MsgBoxResult.No Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                    CType(e.Item.Tag, FarPoint.Win.Spread.Column).Label = e.Editor.Value.ToString
                    CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook).SetChange(True)
                ElseIf TypeOf e.Item.Tag Is FarPoint.Win.Spread.SheetView Then
                    ' A sheet rename takes the book from the selected node's own Tag rather than
                    ' its parent, then rebuilds the list to show the new name.
                    CType(e.Item.Tag, FarPoint.Win.Spread.SheetView).SheetName = e.Editor.Value.ToString
                    CType(Me.tvwProject.SelectedNodes(0).Tag, frmBook).SetChange(True)
                    UpdateListView(Nothing)
                ElseIf TypeOf e.Item.Tag Is ItemVector Then
                    ' A vector name that is already in the list is refused. The message replaces
                    ' "\X" with the quoted name and a line break, and the edit is cancelled.
                    If lvwProject.Items.Contains(e.Editor.Value.ToString.Trim()) Then
                        WriteLogMessages(New System.Exception(mainres.GetString("duplicate.name").Replace("\X", """" + (e.Editor.Value).ToString().Trim() + """" + vbCrLf)), TraceEventType.Error, "", True, CommonSound.newerror, True)
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' The item's ItemVector wraps the renamed DataVector itself, so its Tag stays as
                    ' it is; the same trimmed text is written to the book's XData.Vectors entry with
                    ' the same key.
                    Dim newData As DataVector = CType(e.Item.Tag, ItemVector).DataVector
                    newData.Text = e.Editor.Value.ToString.Trim()
                    CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook).XData.Vectors(newData.Key).Text = e.Editor.Value.ToString.Trim()
                    CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook).SetChange(True)

                    ' If a grid for this vector is docked under the data key, its pane caption and
                    ' grid text get the new name too.
                    If Me.dockManager.ControlPanes.Exists(newData.Key) Then
                        Me.dockManager.ControlPanes(newData.Key).Text = e.Editor.Value.ToString.Trim()
                        CType(Me.dockManager.ControlPanes(newData.Key).Control, VSTGrid).Text = e.Editor.Value.ToString.Trim()
                    End If
                ElseIf TypeOf e.Item.Tag Is ItemMatrix Then
                    ' Matrix names follow the same uniqueness rule and message as vectors.
                    If lvwProject.Items.Contains(e.Editor.Value.ToString.Trim()) Then
                        WriteLogMessages(New System.Exception(mainres.GetString("duplicate.name").Replace("\X", """" + (e.Editor.Value).ToString().Trim() + """" + vbCrLf)), TraceEventType.Error, "", True, CommonSound.newerror, True)
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' The item's ItemMatrix wraps the renamed DataMatrix itself, so its Tag stays as
                    ' it is; the same trimmed text is written to the book's XData.Matrices entry with
                    ' the same key.
                    Dim newData As DataMatrix = CType(e.Item.Tag, ItemMatrix).DataMatrix
                    newData.Text = e.Editor.Value.ToString.Trim()
                    CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook).XData.Matrices(newData.Key).Text = e.Editor.Value.ToString.Trim()
                    CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook).SetChange(True)

                    ' If a grid for this matrix is docked under the data key, its pane caption and
                    ' grid text get the new name too.
                    If Me.dockManager.ControlPanes.Exists(newData.Key) Then
                        Me.dockManager.ControlPanes(newData.Key).Text = e.Editor.Value.ToString.Trim()
                        CType(Me.dockManager.ControlPanes(newData.Key).Control, VSTGrid).Text = e.Editor.Value.ToString.Trim()
                    End If
                Else
                    Beep()
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ' Any exception cancels the edit before logging, so the item keeps its old text.
            e.Cancel = True
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

#End Region

End Class
