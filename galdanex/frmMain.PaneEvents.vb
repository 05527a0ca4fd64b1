' Routes mouse, selection and edit events from the project tree, the project list view, the
' property grid, the formula box and the R command pane to the rest of the main form. Tree and
' list selections store the selected node's or item's Tag in m_ProjetcTag and pick a toolbar
' context menu from the Tag's runtime type, so later menu commands can act on that object.
' Property-grid edits are applied to the active MDI child and then flag it as changed and refresh
' the list view. Commands typed or dropped into the command pane are run through the R connector,
' and R's printed output is echoed back into the pane.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text

Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.Misc

Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.CalcEngine

Imports C1.Win.C1Chart

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' m_ProjetcTag is cleared first so a failed or empty selection leaves no stale target for menu
    ''' commands, and the right-pane menu is the fallback until a type match overrides it. Tag types
    ''' with no matching branch get no context menu at all.
    ''' </summary>
    Private Sub lvwProject_ItemSelectionChanged(sender As Object, e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles lvwProject.ItemSelectionChanged
        Try
            Dim objItem As UltraListViewItem
            m_ProjetcTag = Nothing

            tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextRightPane")
            ' The count is read from the list's own selection, but the item itself comes from the
            ' event's SelectedItems.
            If Me.lvwProject.SelectedItems.Count = 0 Then Exit Sub
            objItem = e.SelectedItems.Item(0)
            m_ProjetcTag = objItem.Tag
            If TypeOf (objItem.Tag) Is frmBook Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextBook")
            ElseIf TypeOf (objItem.Tag) Is SheetView Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextSheet")
            ElseIf TypeOf (objItem.Tag) Is Column Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextVariable")
            ElseIf TypeOf (objItem.Tag) Is Dictionary(Of String, DataVector) Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextVectors")
            ElseIf TypeOf (objItem.Tag) Is ItemVector Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextVector")
            ElseIf TypeOf (objItem.Tag) Is ItemMatrix Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextMatrix")
            ElseIf TypeOf (objItem.Tag) Is Dictionary(Of String, DataMatrix) Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextMatrices")
            ElseIf TypeOf (objItem.Tag) Is frmChart Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextChart")
            ElseIf TypeOf (objItem.Tag) Is frmGrid Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextGrid")
            ElseIf TypeOf (objItem.Tag) Is frmReport Then
                tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextReport")
            ElseIf TypeOf (objItem.Tag) Is frmScript Then
                Me.tlbManager.SetContextMenuUltra(Me.lvwProject, "msProjectContextScript")
            ElseIf TypeOf (objItem.Tag) Is MdiChildForm Then
                ' Tool-window children are told apart by the Key of the dock pane that hosts them,
                ' not by their type, so a new pane key falls to the default right-pane menu.
                Select Case CType(CType(objItem.Tag, MdiChildForm).Pane, Infragistics.Shared.KeyedSubObjectBase).Key
                    Case "BrowserWindow"
                        tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextWeb")
                    Case "CommandWindow"
                        tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextCommandWindow")
                    Case "CommandHistory"
                        tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextCommandHistory")
                    Case "ErrorList"
                        tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextErrorList")
                    Case Else
                        tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextRightPane")
                End Select
            Else
                tlbManager.SetContextMenuUltra(lvwProject, Nothing)
            End If

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' Right-clicking an item selects and activates it before the menu opens, so
    ''' ItemSelectionChanged has already set the matching context menu. Clicking empty space clears
    ''' the selection and restores the default menu. A left click on an item is left to the
    ''' control's default handling.
    ''' </summary>
    Private Sub lvwProject_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwProject.MouseDown
        Try
            Dim IB As UltraListViewItem = Me.lvwProject.ItemFromPoint(e.X, e.Y, True)
            If IB Is Nothing = True Then
                Me.lvwProject.SelectedItems.Clear()
                tlbManager.SetContextMenuUltra(Me.lvwProject, "msProjectContextRightPane")
            Else
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    Me.lvwProject.SelectedItems.Add(IB)
                    IB.Activate()
                End If
            End If
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' When a collapse hides a selected direct child, the selection moves up to the collapsed node
    ''' so the selection never sits on an invisible node. Only direct children are checked, not
    ''' deeper descendants.
    ''' </summary>
    Private Sub tvwProject_AfterCollapse(sender As Object, e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles tvwProject.AfterCollapse
        If e.TreeNode.HasNodes = True Then
            Dim objChild As UltraTreeNode
            For Each objChild In e.TreeNode.Nodes
                If objChild.Selected = True Then
                    e.TreeNode.Selected = True
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Selection changes made while m_Loading is set are ignored entirely, so building the tree
    ''' doesn't activate forms or change menus.
    ''' </summary>
    Private Sub tvwProject_AfterSelect(sender As Object, e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles tvwProject.AfterSelect
        m_ProjetcTag = Nothing
        If m_Loading = True Then Exit Sub
        If e.NewSelections.Count = 0 Then Exit Sub
        Me.tlbManager.SetContextMenuUltra(Me.lvwProject, "msProjectContextManager")
        ' The list view is refilled from the new node before the tree's own context menu is
        ' chosen, and its menu is reset to the manager menu.
        UpdateListView(CType(e.NewSelections(0), Infragistics.Win.UltraWinTree.UltraTreeNode))
        Dim CurrentNode As UltraTreeNode = e.NewSelections(0)
        If CurrentNode Is Nothing Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, Nothing)
            m_ProjetcTag = Nothing
            Exit Sub
        Else
            m_ProjetcTag = CurrentNode.Tag
        End If
        If TypeOf (CurrentNode.Tag) Is frmBook Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextBook")
            CType(CurrentNode.Tag, frmBook).Activate()
            ' Activating the book moves focus to it, so focus is handed back to the tree so the
            ' user can keep navigating.
            Me.tvwProject.Focus()
        ElseIf TypeOf (CurrentNode.Tag) Is SheetView Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextSheet")
            ' A sheet node's parent is expected to be its book node, whose Tag is the frmBook; the
            ' book is brought forward and its active sheet switched to this one.
            CType(CurrentNode.Parent.Tag, frmBook).Activate()
            CType(CurrentNode.Parent.Tag, frmBook).Book.ActiveSheet = CType(CurrentNode.Tag, SheetView)
            ' The MDI-activate handler is called by hand because the book may already be the
            ' active child, in which case switching sheets alone would not refresh the state that
            ' handler updates.
            frmMain_MdiChildActivate(Nothing, Nothing)
            Me.tvwProject.Focus()
        ElseIf TypeOf (CurrentNode.Tag) Is Column Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextVariable")
        ElseIf TypeOf (CurrentNode.Tag) Is Dictionary(Of String, DataVector) Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextVectors")
        ElseIf TypeOf (CurrentNode.Tag) Is ItemVector Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextVector")
        ElseIf TypeOf (CurrentNode.Tag) Is Dictionary(Of String, DataMatrix) Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextMatrices")
        ElseIf TypeOf (CurrentNode.Tag) Is ItemMatrix Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextMatrix")
        ElseIf TypeOf (CurrentNode.Tag) Is frmChart Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextChart")
        ElseIf TypeOf (CurrentNode.Tag) Is frmGrid Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextGrid")
        ElseIf TypeOf (CurrentNode.Tag) Is frmReport Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextReport")
        ElseIf CurrentNode Is Me.tvwProject.Nodes(DocumentClass.Book.ToString) Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextFolderBook")
        ElseIf CurrentNode Is Me.tvwProject.Nodes(DocumentClass.Chart.ToString) Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextFolderChart")
        ElseIf CurrentNode Is Me.tvwProject.Nodes(DocumentClass.Report.ToString) Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextFolderReport")
        ElseIf CurrentNode Is Me.tvwProject.Nodes(DocumentClass.Script.ToString) Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextFolderScript")
        ElseIf CurrentNode Is Me.tvwProject.Nodes(DocumentClass.Misc.ToString) Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextFolderMisc")
        ElseIf CurrentNode.Text = "Matrices" OrElse CurrentNode.Text = "Vectors" Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextManager")
            CType(CurrentNode.Parent.Tag, frmBook).Activate()
            Me.tvwProject.Focus()
        Else
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a form node focuses that form. A sheet node focuses the active control of
    ''' the active MDI child, which AfterSelect has already set to the sheet's book.
    ''' </summary>
    Private Sub tvwProject_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tvwProject.MouseDoubleClick
        Try
            Dim CurrentNode As Infragistics.Win.UltraWinTree.UltraTreeNode = tvwProject.GetNodeFromPoint(e.Location)
            If CurrentNode Is Nothing Then Exit Sub
            If CurrentNode.Tag Is Nothing = True Then Exit Sub
            If TypeOf (CurrentNode.Tag) Is System.Windows.Forms.Form Then
                CType(CurrentNode.Tag, System.Windows.Forms.Form).Focus()
            ElseIf TypeOf (CurrentNode.Tag) Is SheetView Then
                ActiveMdiChild.ActiveControl.Focus()
            End If
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click adds the node under the pointer to the selection and selects it, so
    ''' AfterSelect has picked the node's context menu before the menu opens. A click on empty space
    ''' restores the manager menu.
    ''' </summary>
    Private Sub tvwProject_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tvwProject.MouseDown
        Dim CurrentNode As Infragistics.Win.UltraWinTree.UltraTreeNode = Me.tvwProject.GetNodeFromPoint(e.X, e.Y)
        If CurrentNode Is Nothing Then
            Me.tlbManager.SetContextMenuUltra(Me.tvwProject, "msProjectContextManager")
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Dim VTtmp As New List(Of Infragistics.Win.UltraWinTree.UltraTreeNode)
            VTtmp.Add(CurrentNode)
            Me.tvwProject.SelectedNodes.AddRange(VTtmp, True)
            CurrentNode.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' The index passed to the options dialog counts from the end of the list: with 5 entries, the
    ''' item at index 0 gives 4 and the item at index 4 gives 0.
    ''' </summary>
    Private Sub lvwErrorList_DoubleClick(sender As Object, e As System.EventArgs) Handles lvwErrorList.DoubleClick
        If lvwErrorList.SelectedItems.Count = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim nch As New frmOptions(lvwErrorList.Items.Count - 1 - lvwErrorList.SelectedItems(0).Index, OptionItem.General)
        nch.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For books, the handler checks or applies the edit, reselects the active sheet and, only if
    ''' IsValidProperty is still True, marks the book changed. Other document forms are simply
    ''' marked changed. The Finally resets IsValidProperty to True, so a branch that doesn't assign
    ''' it sees the True left by the earlier call.
    ''' </summary>
    Private Sub PropertyGrid_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid.PropertyValueChanged
        Try
            If TypeOf Me.ActiveMdiChild Is frmBook Then
                Dim VSTMdiChild As frmBook = CType(Me.ActiveMdiChild, frmBook)
                ' Choosing CustomSource on a combo-box column asks for confirmation. Answering No
                ' writes the old value back to the selected cell type and blocks the change flag.
                If e.ChangedItem.Label = "AutoCompleteSource" AndAlso e.ChangedItem.Value.ToString = "CustomSource" AndAlso TypeOf VSTMdiChild.Book.ActiveSheet.ActiveColumn.CellType Is CellType.ComboBoxCellType Then
                    If MsgBox(mainres.GetString("error.propertygrid.customsource") + ControlChars.NewLine + mainres.GetString("continue.anyway"), CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle)) = MsgBoxResult.No Then
                        IsValidProperty = False
                        CType(PropertyGrid.SelectedObject, CellType.ComboBoxCellType).AutoCompleteSource = CType(e.OldValue, AutoCompleteSource)
                        Me.PropertyGrid.Refresh()
                    End If
                Else
                    ' Header and footer row counts and the row-header column count are applied
                    ' through the Set helpers. Their return value decides whether the edit counts
                    ' as a valid change.
                    If e.ChangedItem.Label = "RowCount" AndAlso (e.ChangedItem.Parent.Label = "VariableHeader" OrElse e.ChangedItem.Parent.Label = "Header") Then
                        IsValidProperty = SetColumnHeaderCount(e.ChangedItem.Value, False)
                    ElseIf e.ChangedItem.Label = "RowCount" AndAlso (e.ChangedItem.Parent.Label = "VariableFooter" OrElse e.ChangedItem.Parent.Label = "Footer") Then
                        IsValidProperty = SetColumnFooterCount(e.ChangedItem.Value, False)
                    ElseIf e.ChangedItem.Label = "ColumnCount" AndAlso (e.ChangedItem.Parent.Label = "CaseHeader" OrElse e.ChangedItem.Parent.Label = "Header") Then
                        IsValidProperty = SetRowHeaderCount(e.ChangedItem.Value, False)
                    End If
                End If

                ' The sheet is reselected after every book edit, reverted or not, so the grid and
                ' panes show the current values.
                NewSelection(VSTMdiChild.Book.ActiveSheet, Nothing, Nothing, False, False, False, False, False, False)

                If IsValidProperty Then
                    VSTMdiChild.SetChange(True)
                    UpdateListView(Nothing)
                    VSTMdiChild.Book.Refresh()
                End If
                VSTMdiChild = Nothing
            ElseIf TypeOf Me.ActiveMdiChild Is frmChart Then
                CType(Me.ActiveMdiChild, frmChart).SetChange(True)
                UpdateListView(Nothing)
            ElseIf TypeOf Me.ActiveMdiChild Is frmReport Then
                CType(Me.ActiveMdiChild, frmReport).SetChange(True)
                UpdateListView(Nothing)
            ElseIf TypeOf Me.ActiveMdiChild Is frmGrid Then
                CType(Me.ActiveMdiChild, frmGrid).SetChange(True)
                UpdateListView(Nothing)
            ElseIf TypeOf Me.ActiveMdiChild Is frmScript Then
                CType(Me.ActiveMdiChild, frmScript).SetChange(True)
                UpdateListView(Nothing)
            End If
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            IsValidProperty = True
        End Try
    End Sub

    ''' <summary>
    ''' All four navigation tools are hidden first, then only the pair that matches the selected
    ''' object is shown: column tools for column, column header and column footer objects, row tools
    ''' for row and row header objects. Any other selection leaves all four hidden.
    ''' </summary>
    Private Sub PropertyGrid_SelectedObjectsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PropertyGrid.SelectedObjectsChanged
        Me.tlbProperty.Tools("tsbColumnNext").SharedProps.Visible = False
        Me.tlbProperty.Tools("tsbColumnPreview").SharedProps.Visible = False
        Me.tlbProperty.Tools("tsbRowNext").SharedProps.Visible = False
        Me.tlbProperty.Tools("tsbRowPreview").SharedProps.Visible = False

        If TypeOf Me.PropertyGrid.SelectedObject Is VSTColumn OrElse TypeOf Me.PropertyGrid.SelectedObject Is VSTColumnHeader OrElse TypeOf Me.PropertyGrid.SelectedObject Is VSTColumnFooter Then
            Me.tlbProperty.Tools("tsbColumnNext").SharedProps.Visible = True
            Me.tlbProperty.Tools("tsbColumnPreview").SharedProps.Visible = True
        ElseIf TypeOf Me.PropertyGrid.SelectedObject Is VSTRow OrElse TypeOf Me.PropertyGrid.SelectedObject Is VSTRowHeader Then
            Me.tlbProperty.Tools("tsbRowNext").SharedProps.Visible = True
            Me.tlbProperty.Tools("tsbRowPreview").SharedProps.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Enter returns focus to the grid stored in the formula box's Tag, which can be a bare VSTGrid
    ''' or a frmGrid that wraps one.
    ''' </summary>
    Private Sub txtFormulaGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFormulaGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TypeOf Me.txtFormulaGrid.Tag Is VSTGrid Then
                CType(Me.txtFormulaGrid.Tag, VSTGrid).Focus()
            ElseIf TypeOf Me.txtFormulaGrid.Tag Is frmGrid Then
                CType(Me.txtFormulaGrid.Tag, frmGrid).Grid.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each value change is written straight into the grid's current cell (the cursor cell for a
    ''' frmGrid). A Nothing value is skipped so clearing the box doesn't overwrite the cell.
    ''' </summary>
    Private Sub txtFormulaGrid_ValueChanged(sender As System.Object, e As System.EventArgs) Handles txtFormulaGrid.ValueChanged
        If txtFormulaGrid.Value Is Nothing Then Exit Sub
        If TypeOf Me.txtFormulaGrid.Tag Is VSTGrid Then
            CType(txtFormulaGrid.Tag, VSTGrid).CurrentCell.Value = txtFormulaGrid.Value
        ElseIf TypeOf Me.txtFormulaGrid.Tag Is frmGrid Then
            With CType(txtFormulaGrid.Tag, frmGrid).Grid
                .SetData(.CursorCell, txtFormulaGrid.Value)
            End With
        End If
    End Sub

    Private Sub txtCommand_CommandEntered(sender As Object, e As UILibrary.CommandEnteredEventArgs) Handles txtCommand.CommandEntered
        Try
            ' m_AvoidCommand is a one-shot flag: it suppresses the next command only and is
            ' cleared at once.
            If m_AvoidCommand Then
                m_AvoidCommand = False
                Exit Sub
            End If

            ' The command goes into the history before the R checks, so it is recorded even when R
            ' is not installed or fails to start.
            WriteRHistory(e.Command)

            If RStatconnInstalled() = False Then Exit Sub
            ' StringLogDevice is late-bound and captures R's printed output. RActivated receives
            ' it, and its Text is read after evaluation.
            Dim StringLogDevice As Object = CreateObject("StatConnTools.StringLogDevice")
            If RActivated(StringLogDevice) = False Then Exit Sub

            ' Help requests are found on the trimmed text, e.g. " ?mean" becomes "?mean" and
            ' starts with "?". If RHelp reports it handled the request, nothing is evaluated.
            If Microsoft.VisualBasic.Left(e.Command.Trim, 5) = "help(" OrElse Microsoft.VisualBasic.Left(e.Command.Trim, 1) = "?" Then
                If RHelp(e.Command) Then
                    Me.txtCommand.Focus()
                    Exit Sub
                End If
            End If

            RDataSheetRef(e.Command, VSTRConnector)

            ' The command is written to a temporary file and run with source() instead of being
            ' evaluated directly. With print.eval = TRUE, results print as they would at an R
            ' prompt.
            Dim FileName As String = My.Computer.FileSystem.GetTempFileName
            Using SW As StreamWriter = New StreamWriter(FileName)
                Dim Str As String
                ' R string literals take forward slashes, so a temp path such as C:\Temp\a.tmp is
                ' quoted as "C:/Temp/a.tmp".
                Str = """" + FileName.Replace("\", "/") + """"
                SW.WriteLine(e.Command)
                SW.Close()
                Dim Cmd As String = "source(" + Str + ", echo = FALSE, print.eval = TRUE, encoding = ""UTF-8"")"
                With VSTRConnector
                    ' Evaluation errors are swallowed here so whatever R printed before the error
                    ' is still shown in the pane.
                    Try
                        .EvaluateNoReturn(Cmd)
                    Catch ex As Exception
                    End Try
                    If Not StringLogDevice.Text Is Nothing Then
                        ' CRLF pairs are removed first, then bare LFs become CRLF, e.g. "a" CRLF
                        ' "b" LF "c" becomes "ab" CRLF "c".
                        Dim txt As String = CStr(StringLogDevice.Text.Replace(ControlChars.NewLine, "").Replace(ControlChars.Lf, ControlChars.NewLine))
                        Me.txtCommand.WriteText(txt)
                    End If
                End With
                File.Delete(FileName)
            End Using
        Catch ex As COMException
            ' COM failures from the connector are logged with the connector's own error text in
            ' place of the blank message used for other exceptions.
            WriteLogMessages(ex, TraceEventType.Error, VSTRConnector.GetErrorText, True, CommonSound.newerror, False)
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    Private Sub txtCommand_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtCommand.DragDrop
        If e.Data.GetDataPresent(DataFormats.Text) Then
            Try
                ' The form is activated and the pane focused before any keys are sent, because
                ' SendKeys goes to whatever control has focus.
                Me.Activate()
                txtCommand.Focus()
                Dim Str As String = CStr(e.Data.GetData(DataFormats.Text))
                ' Only CRLF splits the text, so text with bare LF line breaks is written as one
                ' block. Every line but the last is written and followed by Enter.
                If Str.Contains(ControlChars.CrLf) Then
                    Dim T As List(Of String) = Split(Str, ControlChars.CrLf).ToList
                    For I As Integer = 0 To T.Count - 2
                        Me.txtCommand.WriteText(T.Item(I))
                        SendKeys.Send("{ENTER}")
                        ' DoEvents lets each Enter be processed, running that line, before the
                        ' next line is written.
                        My.Application.DoEvents()
                    Next
                    ' The last piece is written without Enter so it stays in the pane unrun. For
                    ' "a" CRLF "b" CRLF, "a" and "b" run and an empty string is written last.
                    Me.txtCommand.WriteText(T.Item(T.Count - 1))
                Else
                    Me.txtCommand.WriteText(Str)
                End If
            Catch ex As Exception
                WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only text drops are accepted, as copies.
    ''' </summary>
    Private Sub txtCommand_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtCommand.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' The list view is refilled on resize only while the "Misc" folder node is selected, and not
    ''' during loading.
    ''' </summary>
    Private Sub txtCommand_Resize(sender As Object, e As System.EventArgs) Handles txtCommand.Resize
        If m_Loading = True Then Exit Sub
        If Me.tvwProject.Nodes.Item("Misc").Selected Then UpdateListView(Nothing)
    End Sub

    Private Sub pnlCommandHistory_Resize(sender As Object, e As System.EventArgs) Handles pnlCommandHistory.Resize
        Try
            ' The single column is kept 22 pixels narrower than the panel. Any exception, such as
            ' when the list has no column yet, is ignored.
            Me.lvwCommandHistory.Columns(0).Width = Me.pnlCommandHistory.Width - 22
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lvwCommandHistory_DoubleClick(sender As Object, e As System.EventArgs) Handles lvwCommandHistory.DoubleClick
        ' A double-click reuses the history toolbar's execute tool by calling its click handler
        ' with that tool and no sender.
        Dim E1 As New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(tlbCommandHistory.Tools("tsbR.history.execute"), Nothing)
        tlbCommandHistory_ToolClick(Nothing, E1)
    End Sub
End Class
