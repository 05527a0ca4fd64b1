' Hosts one spreadsheet book (the Book spread control) as a document window: it names and prepares
' its sheets, tracks unsaved edits through SetChange and a trailing "*" on the window title, and
' checks each cell against its column's rules as the cell is left. Grid events flow into handlers
' that update the shared main form (ribbon tabs, undo/redo buttons, status bar, project tree) and
' call SetChange. SuspendUpdate and m_Loading hold that marking off during paste, note-style
' switches and setup. Save picks a writer by file extension, and only native saves rename the
' window and clear the mark. Closing prompts from the "*" state, then releases the book's data
' through VST.BookRemoveDataMath.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports CenterSpace
Imports System.Globalization.CultureInfo
Imports System.IO
Public Class frmBook

#Region "Data"
    ''' <summary>
    ''' XData travels with the document: Save puts it into Book.Tag and the form's Tag before a
    ''' native write, FormClosed leaves it in Me.Tag, and GetFreeMatrixText and GetFreeVectorText
    ''' search its Matrices and Vectors.
    ''' </summary>
    Public XData As New VSTData(VST.DocumentClass.Book)                    'Store spreadsheet info
#End Region

    ''' <summary>
    ''' While True, SetChange returns False at once, so changes made in between do not mark the
    ''' document modified. ClipboardPasting sets it and ClipboardPasted clears it, and EnterCell and
    ''' LeaveCell wrap their note-style switch in it.
    ''' </summary>
    Public SuspendUpdate As Boolean
    ''' <summary>
    ''' Popup list shown from the undo button. Choosing the item at index n undoes n+1 actions, so
    ''' the top item undoes exactly one.
    ''' </summary>
    Public WithEvents mlvwUndoList As New System.Windows.Forms.ListView 'UndoList
    ''' <summary>
    ''' Popup list for the redo button, used the same way as the undo list: the item at index n
    ''' redoes n+1 actions.
    ''' </summary>
    Public WithEvents mlvwRedoList As New System.Windows.Forms.ListView 'RedoLIst
    Public mFmtChangedCBO As Boolean
    Public mCustomMargin As New PrintMargin
    Public WithEvents mSearchDialog As FarPoint.Win.Spread.SearchDialog
    Public mKeyEscapePress As Boolean
    Public WithEvents dlgFont As New FontDialog 'Font dialog
    ''' <summary>
    ''' When True, FormClosing skips every prompt and goes straight to releasing the book's data.
    ''' </summary>
    Public mForceClosing As Boolean           'For saving data in case of crash
    Public mAllowColumnMove As Boolean
    Public mExit As Boolean
    ''' <summary>
    ''' Holds the active sheet's name; it is refreshed on load, on every sheet switch and after each
    ''' rename.
    ''' </summary>
    Private m_OldSheetName As String

#Region "User-defined Properties"
    ''' <summary>
    ''' Declared WithEvents so m_Sheets_Changed fires when sheets are added or removed. Bound to
    ''' Book.Sheets in frmBook_Load.
    ''' </summary>
    Private WithEvents m_Sheets As SheetViewCollection
    ''' <summary>
    ''' Declared WithEvents so the m_ActiveSheet_* handlers fire. It is rebound in
    ''' Book_ActiveSheetChanged, so those handlers always follow whichever sheet is active.
    ''' </summary>
    Private WithEvents m_ActiveSheet As SheetView

#End Region

#Region "Print and Save"
    Private WithEvents dlgSaveFile As New SaveFileDialog 'Save Dialog
    Private WithEvents dlgOpenFile As New OpenFileDialog 'Open Dialog
#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = XVST.mainres.GetString("new.book")

        ' Sheets get the resource prefix plus a 1-based position, so the second sheet is the
        ' prefix followed by "2", and each one is prepared by frmMain.InitializeSheet.
        Dim i As Integer = 1
        For Each sheet As SheetView In Me.Book.Sheets
            sheet.SheetName = XVST.mainres.GetString("sheet.name") + i.ToString()
            i += 1
            frmMain.InitializeSheet(sheet)
        Next
    End Sub

    ''' <summary>
    ''' Stays True until the form is first activated. Until then, CellChanged does not call
    ''' SetChange and PropertyChanged ignores renames, so setup work does not mark the document
    ''' modified.
    ''' </summary>
    Private m_Loading As Boolean = True
    ''' <summary>
    ''' The four indices below are copied from LeaveCellEventArgs in Book_LeaveCell and read by
    ''' Book_KeyUp to tell whether Enter moved to a new row or past a page break.
    ''' </summary>
    Private m_ColumnIndex As Integer
    Private m_NewColumnIndex As Integer
    Private m_RowIndex As Integer
    Private m_NewRowIndex As Integer
    ''' <summary>
    ''' Set by m_Sheets_Changed when a sheet is added, then consumed and reset by the next
    ''' Book_SheetTabClick.
    ''' </summary>
    Private m_SheetAdd As Boolean = False
    ''' <summary>
    ''' Row and column counts of the text being dragged over the grid, computed in Book_DragEnter
    ''' from its lines and tabs.
    ''' </summary>
    Private m_col As Integer
    Private m_row As Integer
    ''' <summary>
    ''' Origin block for drag sizing. It is set to a 1x1 range at load, so Book_DragOver highlights
    ''' exactly m_row by m_col cells.
    ''' </summary>
    Private m_cr As Model.CellRange
    ''' <summary>
    ''' True after Book_LeaveCell reported a validation failure; Book_KeyUp then skips its Enter
    ''' sounds.
    ''' </summary>
    Private m_ValidationError As Boolean
    ''' <summary>
    ''' Receives the print preview's parent window in Book_PrintPreviewShowing, so its Move event
    ''' can resize the main form.
    ''' </summary>
    Private WithEvents m_PrintPreviewDialog As New Control
    ''' <summary>
    ''' Raised by Book_EditError when a number column rejects input, and consumed (reset) at the
    ''' next Book_LeaveCell.
    ''' </summary>
    Private m_InvalidCellValue As Boolean

#Region "Form event"
    Private Sub frmBook_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Refreshing the undo/redo buttons here is needed because the toolbar is shared by every
        ' open book window.
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Me.Book.UndoManager.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Me.Book.UndoManager.CanRedo
        ' From here on, CellChanged and PropertyChanged treat edits as user changes.
        m_Loading = False
    End Sub

    Private Sub frmBook_Deactivate(sender As System.Object, e As System.EventArgs) Handles MyBase.Deactivate
        ' Leaving this window resets the shared undo/redo tooltips to their "nothing to undo/redo"
        ' text.
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.ToolTipText = XVST.mainres.GetString("undomanager.undo.no")
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.ToolTipText = XVST.mainres.GetString("undomanager.redo.no")
    End Sub

    Private Sub frmBook_Disposed(sender As System.Object, e As System.EventArgs) Handles MyBase.Disposed
        VST.UpdateListView(Nothing)
    End Sub

    Private Sub frmBook_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hooking the WithEvents fields here, not in the constructor, picks up the sheets that the
        ' constructor has already named.
        Me.m_Sheets = Me.Book.Sheets
        Me.m_ActiveSheet = Me.Book.ActiveSheet
        Me.m_OldSheetName = Me.Book.ActiveSheet.SheetName

        With Me.mlvwUndoList
            .FullRowSelect = True
            .View = View.Details
            .Activation = System.Windows.Forms.ItemActivation.OneClick
            ' One headerless column, 150 wide inside a 156-wide list, holds one action per row.
            .Columns.Add("xx").Width = 150
            .HeaderStyle = ColumnHeaderStyle.None
            .HideSelection = False
            .HoverSelection = True
            .HotTracking = True
            .MultiSelect = False
            .Size = New Size(156, 172)
            .ShowItemToolTips = True
        End With

        With Me.mlvwRedoList
            .FullRowSelect = True
            .View = View.Details
            .Activation = System.Windows.Forms.ItemActivation.OneClick
            .Columns.Add("xx").Width = 150
            .HeaderStyle = ColumnHeaderStyle.None
            .HideSelection = False
            .HoverSelection = True
            .HotTracking = True
            .MultiSelect = False
            .Size = New Size(156, 172)
            .ShowItemToolTips = True
        End With

        ' Both lists become the dropdown content of the shared undo/redo tools. The tools start
        ' disabled until the undo manager has something to offer.
        CType(frmMain.tlbManager.Tools.Item("tsbEditUndo"), PopupControlContainerTool).Control = Me.mlvwUndoList
        CType(frmMain.tlbManager.Tools.Item("tsbEditRedo"), PopupControlContainerTool).Control = Me.mlvwRedoList
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = False
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = False

        Call Me.InitializeOption()
        ' A 1x1 origin, so drag sizing in Book_DragOver adds nothing beyond the dropped text's own
        ' size.
        m_cr = New CellRange(0, 0, 1, 1)

    End Sub

    Private Sub frmBook_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The tree node key is the saved file name when there is one, otherwise the title without
        ' its "*". This matches the key Save gives the node.
        Dim strName As String = Me.Text.Replace("*", "")
        Me.Tag = Me.XData
        If Not IsNothing(XData.Summary.FileName) Then strName = XData.Summary.FileName
        Dim node As UltraTreeNode
        ' Clears the selection on any child node of this document before the whole node is
        ' removed.
        For Each node In frmMain.tvwProject.Nodes("Book").Nodes(strName).Nodes
            If node.Selected Then
                node.Selected = False
                Exit For
            End If
        Next
        frmMain.tvwProject.Nodes("Book").Nodes(strName).Remove()

        Dim tab As Infragistics.Win.UltraWinToolbars.ContextualTabGroup
        ' Hides every contextual ribbon group, since the variable and case tabs only apply to an
        ' active book.
        For Each tab In frmMain.tlbManager.Ribbon.ContextualTabGroups
            tab.Visible = False
        Next
        UpdateCellRefLabel(Nothing)
        ' Hands the main form's active data over to whatever GetActiveData picks now that this
        ' window is closed.
        frmMain.ActiveData = frmMain.GetActiveData(Me)
    End Sub

    Private Sub frmBook_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Forced closing bypasses both the save prompt and the export prompt.
        If Me.mForceClosing Then
            VST.BookRemoveDataMath(Me)
            Exit Sub
        End If
        If Me.Text.EndsWith("*") Then
            ' A "*" in the title means unsaved edits. Yes saves first and cancels the close if
            ' that save fails or is cancelled; No closes without saving; Cancel keeps the window
            ' open.
            Select Case MsgBox(XVST.mainres.GetString("save.modified") & Me.Text.Replace("*", ""), CType(MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle))
                Case MsgBoxResult.Yes
                    If Me.SaveDocument Then

                    Else
                        e.Cancel = True
                    End If
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    e.Cancel = True

            End Select
        Else
            ' A document that was never saved closes with no prompt.
            If XData.Summary.FileName Is Nothing Then Exit Sub
            Dim info As New FileInfo(XData.Summary.FileName)
            ' An unmodified document whose file exists in any format other than .vstz is asked
            ' about; answering No keeps the window open.
            If info.Exists AndAlso info.Extension.ToLower <> ".vstz" AndAlso MsgBox(info.Name & XVST.mainres.GetString("save.export").Replace("\n", vbNewLine), CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle)) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
        ' The book's data is released only when the close really goes ahead.
        If Not e.Cancel Then
            VST.BookRemoveDataMath(Me)
        End If
    End Sub

    Private Sub frmBook_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, "databook.htm")
    End Sub
#End Region

#Region "Book event"
    ''' <summary>
    ''' NewSheet also calls this directly with Nothing for both arguments, so the body must not use
    ''' sender or e.
    ''' </summary>
    Private Sub Book_ActiveSheetChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Book.ActiveSheetChanged
        If Book.ActiveSheet Is Nothing Then Exit Sub
        Call UpdateCellRefLabel(Me.Book.ActiveSheet)
        Call ResolveContextualTab(Me.Book.ActiveSheet)
        ' Tells the main form about the new sheet with no range given, so the property views
        ' follow the sheet switch.
        frmMain.NewSelection(Me.Book.ActiveSheet, Nothing, Nothing, True, True, False, False, False, False)
        Me.m_ActiveSheet = Me.Book.ActiveSheet
        Me.m_OldSheetName = Me.Book.ActiveSheet.SheetName
    End Sub

    Private Sub Book_Advance(ByVal sender As Object, ByVal e As AdvanceEventArgs) Handles Book.Advance
        ' Pressing Enter on the last row adds one row when the AutoAdvance option is on. For
        ' example, with 10 rows and row index 9 active, RowCount becomes 11 and the document is
        ' marked modified.
        If e.AdvanceNext AndAlso Me.Book.ActiveSheet.ActiveRowIndex = Me.Book.ActiveSheet.RowCount - 1 AndAlso VST.OptionData.AutoAdvance Then
            Book.ActiveSheet.RowCount += 1
            Me.SetChange()
        End If
    End Sub

    ''' <summary>
    ''' Only right clicks build a context menu. A left click just refreshes the cell reference
    ''' label.
    ''' </summary>
    Private Sub Book_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles Book.CellClick
        Call UpdateCellRefLabel(Me.Book.ActiveSheet)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Held True while the selection and context menu are rebuilt, and reset at the end of
            ' the handler.
            frmMain.AvoidAutoContext = True
            Dim chk_col As Boolean = e.ColumnHeader, chk_row As Boolean = e.RowHeader
            Dim chk_Set_Active As Boolean
            With Me.Book.ActiveSheet
                ' A RowCount of -1 in the selection means whole columns and a ColumnCount of -1
                ' means whole rows, so both mean the whole sheet. A click inside an existing
                ' selection keeps it and takes its kind from that selection.
                If .IsSelected(e.Row, e.Column) Then
                    If Not .GetSelection(0) Is Nothing Then
                        ' For example, with columns B:C selected (RowCount -1), a right click on a
                        ' cell in B gives chk_col, so the variable menu opens.
                        If .GetSelection(0).RowCount = -1 And .GetSelection(0).ColumnCount = -1 Then
                            chk_col = True
                            chk_row = True
                        ElseIf .GetSelection(0).RowCount = -1 And .GetSelection(0).ColumnCount <> -1 And Not chk_col And Not chk_row Then
                            chk_col = True
                        ElseIf .GetSelection(0).RowCount <> -1 And .GetSelection(0).ColumnCount = -1 And Not chk_col And Not chk_row Then
                            chk_row = True
                        ' A row-header click while the selection is not whole columns moves the
                        ' active cell and treats the click as a row pick. The next branch does the
                        ' same for a column-header click.
                        ElseIf .GetSelection(0).ColumnCount <> -1 And chk_row = True Then
                            chk_col = False
                            chk_Set_Active = True
                            .SetActiveCell(e.Row, e.Column)
                        ElseIf .GetSelection(0).RowCount <> -1 And chk_col = True Then
                            chk_row = False
                            chk_Set_Active = True
                            .SetActiveCell(e.Row, e.Column)
                        End If
                    End If
                Else
                    ' A click outside the selection drops it and makes the clicked cell active, so
                    ' the menu applies to the clicked spot.
                    .ClearSelection()
                    chk_Set_Active = True
                    .SetActiveCell(e.Row, e.Column)
                End If
                ' The menu is chosen from the flags: sheet, variable (column), case (row) or cell.
                ' When the active cell was moved, the matching whole-sheet, column or row
                ' selection is added back first.
                If chk_col And chk_row Then
                    If chk_Set_Active Then .AddSelection(-1, -1, -1, -1)
                    frmMain.tlbManager.SetContextMenuUltra(Me.Book, "msContextSheet")
                ElseIf chk_col Then
                    If chk_Set_Active Then .AddSelection(-1, e.Column, -1, 1)
                    frmMain.tlbManager.SetContextMenuUltra(Me.Book, "msContextVariable")
                ElseIf chk_row Then
                    If chk_Set_Active Then .AddSelection(e.Row, -1, 1, -1)
                    frmMain.tlbManager.SetContextMenuUltra(Me.Book, "msContextCase")
                Else
                    frmMain.tlbManager.SetContextMenuUltra(Me.Book, "msContextCell")
                End If
                frmMain.NewSelection(Me.Book.ActiveSheet, Nothing, Nothing, True, False, False, False, False, False)
            End With
            frmMain.AvoidAutoContext = False
        End If
    End Sub

    Private Sub Book_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles Book.CellDoubleClick
        ' Double clicks on headers open a dialog or panel instead of editing. e.Cancel stops the
        ' grid's own double-click handling.
        If e.ColumnHeader And e.RowHeader Then 'Double click the sheet header
            Dim e1 As New ToolClickEventArgs(frmMain.tlbManager.Tools.Item("tsbSheetFormat"), Nothing)
            frmMain.tlbManager_ToolClick(Nothing, e1)
            e.Cancel = True
        ElseIf e.ColumnHeader And Not e.RowHeader Then 'Double click the variable header
            Dim e1 As New ToolClickEventArgs(frmMain.tlbManager.Tools.Item("tsbVariableFormat"), Nothing)
            frmMain.tlbManager_ToolClick(Nothing, e1)
            e.Cancel = True
        ElseIf Not e.ColumnHeader And e.RowHeader Then 'Double click the case header
            ' Case header: shows the Property pane and selects the last combo item whose value is
            ' a VSTRow.
            frmMain.dockManager.ControlPanes("Property").Closed = False
            frmMain.dockManager.ControlPanes("Property").Activate()
            Dim item As ValueListItem
            For Each item In frmMain.cboProperty.Items
                If TypeOf item.DataValue Is VSTRow Then
                    frmMain.cboProperty.SelectedItem = item
                End If
            Next
            e.Cancel = True
        End If
    End Sub

    Private Sub Book_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles Book.Change
        ' Any edit drops the sheet-level cached DataFrame, which ActiveDataFrame stores at tag
        ' (-1, -1), so the next request rebuilds it.
        Book.ActiveSheet.SetTag(-1, -1, Nothing) 'Reset Tag
        Me.SetChange()
    End Sub

    Private Sub Book_ClipboardPasted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles Book.ClipboardPasted
        ' Ends the paste window opened in Book_ClipboardPasting. The single SetChange after it
        ' marks the whole paste as one change.
        SuspendUpdate = False
        Book.ResumeLayout()
        Me.SetChange()
    End Sub

    Private Sub Book_ClipboardPasting(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles Book.ClipboardPasting
        ' Suppresses per-cell change marking and layout during the paste.
        SuspendUpdate = True
        Book.SuspendLayout()
        ' A column block paste grows the sheet to the clipboard length first, so, for example,
        ' pasting 120 values into a 100-row sheet gives 120 rows.
        If My.Computer.Clipboard.ContainsData("FarPoint.Win.Spread.ColumnClipInfoRange") Then
            Dim len As Integer = VST.GetClipboardLength()
            Book.ActiveSheet.RowCount = Math.Max(Book.ActiveSheet.RowCount, len)
        End If
    End Sub

    Private Sub Book_ColumnDragMoveCompleted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.DragMoveCompletedEventArgs) Handles Book.ColumnDragMoveCompleted
        Me.SetChange()
    End Sub

    Private Sub Book_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles Book.ColumnWidthChanged
        frmMain.NewSelection(Me.Book.ActiveSheet, Nothing, Nothing, True, False, False, False, e.Header, False)
        Me.SetChange()
    End Sub

    ''' <summary>
    ''' Text drops are written at the current selection; file drops open each file as a document.
    ''' </summary>
    Private Sub Book_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Book.DragDrop
        ' If the data is in text format
        Dim chk As Boolean
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            Dim rowFrom As Int32 = m_cr.Row, colFrom As Int32 = m_cr.Column, rowCountFrom As Int32 = m_cr.RowCount, colCountFrom As Int32 = m_cr.ColumnCount
            Dim cr As FarPoint.Win.Spread.Model.CellRange = Me.Book.ActiveSheet.GetSelection(0)
            ' Check for overwrite
            Dim str As String = e.Data.GetData(System.Windows.Forms.DataFormats.Text, True).ToString()
            ' Drops one trailing line feed so that it does not count as an extra empty row.
            If Microsoft.VisualBasic.Right(str, 1) = Chr(10) Then str = Microsoft.VisualBasic.Left(str, str.Length - 1)
            If Not cr Is Nothing Then
                ' The target block is m_row by m_col cells from the selection's corner. Any
                ' non-blank text in it asks before overwriting, and Cancel abandons the drop.
                chk = Me.Book.ActiveSheet.GetClipValue(cr.Row, cr.Column, Me.m_row, Me.m_col).Trim <> ""
                If chk Then
                    If MsgBox(XVST.mainres.GetString("dragdrop.overwrite"), CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle)) = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
                ' Counts of -1 let the text's own lines and tabs set the block size.
                Me.Book.ActiveSheet.SetClipValue(cr.Row, cr.Column, -1, -1, str)
                Me.Book.ActiveSheet.SetActiveCell(cr.Row, cr.Column, True)

            End If

            ' If the computer is able to drop files
        ElseIf e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then
            ' Get the data
            Dim filePaths() As String = DirectCast(e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop, True), String())
            ' Open each dropped file
            For i As Integer = 0 To filePaths.Length - 1
                frmMain.OpenDocument(filePaths.GetValue(i).ToString(), False, "", False)
            Next
        End If
    End Sub

    Private Sub Book_DragDropBlock(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.DragDropBlockEventArgs) Handles Book.DragDropBlock
        ' Asks only when the moved block would overwrite cells. Cancel stops the move; otherwise
        ' the document is marked modified.
        If e.Overwrite AndAlso MsgBox(XVST.mainres.GetString("dragdrop.overwrite"), CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton1, MsgBoxStyle)) = MsgBoxResult.Cancel Then
            e.Cancel = True
        Else
            Me.SetChange()
        End If
    End Sub

    Private Sub Book_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Book.DragEnter
        ' Test if the Data's Format matched what I am expecting and if I am expecting data
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            ' Text is accepted as a copy, and its size is measured now so DragOver can outline the
            ' target.
            e.Effect = System.Windows.Forms.DragDropEffects.Copy
            ' Get the Data
            Dim str As String = e.Data.GetData(System.Windows.Forms.DataFormats.Text, True).ToString()
            If Microsoft.VisualBasic.Right(str, 1) = Chr(10) Then str = Microsoft.VisualBasic.Left(str, str.Length - 1)
            ' Rows split on CRLF and columns on tabs of the first line. For example,
            ' "a\tb\r\nc\td\n" gives 2 rows and 2 columns once the final LF is stripped.
            Me.m_row = Split(str, vbCrLf).Length
            Me.m_col = Split(Split(str, vbCrLf)(0), vbTab).Length

            ' If the computer is able to drop files
        ElseIf e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then
            ' File drops accept any effect; everything else shows the no-drop cursor.
            e.Effect = DragDropEffects.All
        Else
            ' The Data was something else, put the cursor in the No Drop
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If
    End Sub

    Private Sub Book_DragFillBlock(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.DragFillBlockEventArgs) Handles Book.DragFillBlock
        Me.SetChange()
    End Sub

    Private Sub Book_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Book.DragOver
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            Dim rowFrom As Int32 = m_cr.Row, colFrom As Int32 = m_cr.Column, rowCountFrom As Int32 = m_cr.RowCount, colCountFrom As Int32 = m_cr.ColumnCount
            'Get the current selection, cell reference
            Dim pt As Point = Me.Book.PointToClient(New Point(e.X, e.Y))
            ' Hit-tests the pointer. A range with -1 for both counts is not a cell, so the
            ' highlight is left as it was.
            Dim cr As FarPoint.Win.Spread.Model.CellRange = Me.Book.GetCellFromPixel(0, 0, pt.X, pt.Y)
            If cr.ColumnCount = -1 AndAlso cr.RowCount = -1 Then Exit Sub
            Dim selection As CellRange = Book.ActiveSheet.GetSelection(0)
            ' Replaces the first selection with a block at the pointer, sized rowCountFrom + m_row
            ' - 1 by colCountFrom + m_col - 1. With the 1x1 m_cr set at load, that is exactly the
            ' dragged text's size.
            If Not selection Is Nothing Then Book.ActiveSheet.RemoveSelection(selection.Row, selection.Column, selection.RowCount, selection.ColumnCount)
            Book.ActiveSheet.AddSelection(cr.Row, cr.Column, rowCountFrom + m_row - 1, colCountFrom + m_col - 1)
        End If

    End Sub

    Private Sub Book_EditError(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditErrorEventArgs) Handles Book.EditError
        ' Locked cells get a message. A validation error only sets a flag when the column is a
        ' number column, and Book_LeaveCell reports it.
        Select Case e.EditError
            Case FarPoint.Win.Spread.EditError.CellLocked
                MsgBox(XVST.mainres.GetString("cell.lock"), MsgBoxStyle.Information)
            Case FarPoint.Win.Spread.EditError.CellValidationError
                If TypeOf Me.Book.ActiveSheet.Columns(e.Column).CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                    Me.m_InvalidCellValue = True
                End If
        End Select
    End Sub

    Private Sub Book_EnterCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles Book.EnterCell
        ' Shows the active cell's note as a sticky note while the cell is current. LeaveCell
        ' switches it back to a popup note; SuspendUpdate keeps the switch from marking the
        ' document modified.
        SuspendUpdate = True
        Book.ActiveSheet.ActiveCell.NoteStyle = FarPoint.Win.Spread.NoteStyle.StickyNote
        SuspendUpdate = False
    End Sub

    Private Sub Book_Error(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ErrorEventArgs) Handles Book.Error
        Beep()
    End Sub

    Private Sub Book_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Book.GotFocus
        Call UpdateCellRefLabel(Me.Book.ActiveSheet)
        With frmMain
            frmMain.txtFormula.Visible = True
            frmMain.txtFormula.Enabled = True
            frmMain.txtFormulaGrid.Visible = False
            frmMain.txtFormulaGrid.Enabled = False

        End With
    End Sub

    Private Sub Book_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Book.KeyUp
        ' Enter plays the new-line sound when it moved down a row, and the new-page sound when the
        ' next column starts a page break. It stays silent after a validation failure.
        If e.KeyCode = Keys.Enter AndAlso Not Me.m_ValidationError Then 'Complete an entry to the next cell
            Try

                If Me.m_NewRowIndex > Me.m_RowIndex AndAlso VST.OptionData.Events(VST.CommonSound.newline).Selected Then 'New Row
                    VST.OptionData.Events(VST.CommonSound.newline).Sound.Play()
                End If

                ' The bounds check keeps Columns(m_ColumnIndex + 1) inside the sheet when leaving
                ' the last column.
                If VST.OptionData.Events(VST.CommonSound.newpage).Selected AndAlso Me.m_ColumnIndex + 1 < Me.Book.ActiveSheet.ColumnCount AndAlso Me.Book.ActiveSheet.Columns(Me.m_ColumnIndex + 1).PageBreak Then 'New Page
                    VST.OptionData.Events(VST.CommonSound.newpage).Sound.Play()
                End If

            Catch ex As Exception
                VST.WriteLogMessages(ex, TraceEventType.[Error], "", True, VST.CommonSound.newerror, True)
            End Try
        End If
    End Sub

    Private Sub Book_LeaveCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles Book.LeaveCell
        ' Stores where the cursor came from and where it goes, for Book_KeyUp.
        With CType(e, LeaveCellEventArgs)
            Me.m_ColumnIndex = .Column
            Me.m_NewColumnIndex = .NewColumn
            Me.m_RowIndex = .Row
            Me.m_NewRowIndex = .NewRow
        End With
        SuspendUpdate = True
        Book.ActiveSheet.ActiveCell.NoteStyle = FarPoint.Win.Spread.NoteStyle.PopupNote
        SuspendUpdate = False
        ' Cleared on every leave, then set again below only if this cell fails.
        Me.m_ValidationError = False
        Try
            Dim haserror As Boolean = False
            Dim event_name As VST.CommonSound = VST.CommonSound.newerror
            Dim event_msg As String = ""
            Dim colname As String = Me.Book.ActiveSheet.Columns(e.Column).Label
            ' A rejected number from Book_EditError takes priority over the column's VSTValidation
            ' rules.
            If Me.m_InvalidCellValue Then 'A number value is expected to fill
                Me.m_InvalidCellValue = False
                haserror = True
                event_name = VST.CommonSound.InvalidCellValue
                event_msg = XVST.mainres.GetString("error.validation.data").Replace("\x", colname)
            ElseIf Not Me.Book.ActiveSheet.ActiveColumn.Tag Is Nothing AndAlso TypeOf Me.Book.ActiveSheet.ActiveColumn.Tag Is VSTValidation Then
                event_msg = CheckCell(e.Row, e.Column, event_name)
                haserror = event_msg <> ""
            End If
            If haserror Then
                Me.m_ValidationError = True
                If VST.OptionData.Events(event_name).Selected Then VST.OptionData.Events(event_name).Sound.Play()
                ' Retry cancels the leave so the cursor stays in the bad cell; Cancel lets it move
                ' on with the value as is.
                If MsgBox(event_msg, MsgBoxStyle.RetryCancel, XVST.mainres.GetString("error.validation.caption")) <> MsgBoxResult.Cancel Then e.Cancel = True
            End If
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.[Error], "", True, VST.CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks a cell of a column whose Tag is a VSTValidation against it, as the cell is checked when
    ''' it is left: returns the message to tell, or "" when the value is valid, and sets event_name.
    ''' </summary>
    Public Function CheckCell(ByVal row As Integer, ByVal column As Integer, ByRef event_name As VST.CommonSound) As String
        Dim haserror As Boolean = False
        Dim event_msg As String
        Dim colname As String = Me.Book.ActiveSheet.Columns(column).Label
        Dim text As String = Me.Book.ActiveSheet.Cells(row, column).Text
        ' The rules are tried in order (required, unique, listed item, combo level), and only the
        ' first failure is reported. A non-empty Message on the validation overrides each rule's
        ' default resource text, where "\x" becomes the column label.
        With CType(Me.Book.ActiveSheet.Columns(column).Tag, VSTValidation)
            event_msg = .Message
            If .Required AndAlso text = "" Then
                haserror = True
                event_name = VST.CommonSound.required
                If event_msg = "" Then event_msg = XVST.mainres.GetString("error.validation.required").Replace("\x", colname)
            ' VST.ColumnTextExist is given the current row so the search can tell other rows' text
            ' from this cell's own.
            ElseIf .Unique AndAlso VST.ColumnTextExist(Me.Book.ActiveSheet.Columns(column), row, text) Then
                haserror = True
                event_name = VST.CommonSound.duplicated
                If event_msg = "" Then event_msg = XVST.mainres.GetString("error.validation.unique").Replace("\x", colname)
            ' An item list only constrains non-empty cells; an empty cell passes unless Required
            ' is set.
            ElseIf .ItemList.Count > 0 AndAlso text <> "" AndAlso Not .ItemList.Contains(text) Then
                haserror = True
                event_name = VST.CommonSound.unlisted
                If event_msg = "" Then event_msg = XVST.mainres.GetString("error.validation.list").Replace("\x", colname)
            ElseIf TypeOf Me.Book.ActiveSheet.Columns(column).CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType AndAlso CType(Me.Book.ActiveSheet.Columns(column).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index AndAlso text <> "" Then 'Level
                ' Applies to combo columns that store the item index; level holds their item
                ' texts.
                Dim level As String() = CType(Me.Book.ActiveSheet.Columns(column).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items
                If .IndexedItems AndAlso IsNumeric(text) Then
                    Dim indexerror As Integer
                    If .ZeroBasedIndex Then indexerror = 1
                    ' A typed number picks a level by position, 1-based by default and
                    ' 0-based with ZeroBasedIndex. With items {"low","mid","high"}, "2"
                    ' gives 2-1+0 = 1, so "mid", or 2-1+1 = 2, so "high" when 0-based.
                    ' Out-of-range numbers stay as typed and go on to the MisplacedItem
                    ' check. CInt rounds non-integers, and a number too large for Integer
                    ' throws to the caller.
                    Dim range As Integer = CInt(text) - 1 + indexerror
                    If range < level.Length AndAlso range >= 0 Then
                        text = level(range)
                        Me.Book.ActiveSheet.SetText(row, column, text)
                    End If
                End If
                ' Disallow rejects text that is not one of the items. AutoAdd instead appends it
                ' to the combo's items so it becomes a valid level.
                If .MisplacedItem = VST.MisplacedItem.Disallow AndAlso Not level.Contains(text) Then
                    haserror = True
                    event_name = VST.CommonSound.badlevel
                    If event_msg = "" Then event_msg = XVST.mainres.GetString("error.validation.level").Replace("\x", colname)
                ElseIf .MisplacedItem = VST.MisplacedItem.AutoAdd AndAlso Not level.Contains(text) Then
                    Dim newlevel As New List(Of String)(level)
                    newlevel.Add(text)
                    ' The column's Items get a new array one longer than before, with the typed
                    ' text last.
                    CType(Me.Book.ActiveSheet.Columns(column).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = newlevel.ToArray
                    If VST.OptionData.Events(VST.CommonSound.autolevel).Selected Then
                        VST.OptionData.Events(VST.CommonSound.autolevel).Sound.Play()
                    End If
                End If
            End If
        End With
        Return If(haserror, event_msg, "")
    End Function

    Private Sub Book_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Book.MouseDown
        ' Ctrl plus a left press starts dragging the first selection's text, as one block with the
        ' trailing LF removed.
        If e.Button = System.Windows.Forms.MouseButtons.Left AndAlso Control.ModifierKeys = Keys.Control Then
            Dim cr As FarPoint.Win.Spread.Model.CellRange = Book.ActiveSheet.GetSelection(0)
            If Not cr Is Nothing Then
                Dim str As String = Book.ActiveSheet.GetClipValue(cr.Row, cr.Column, cr.RowCount, cr.ColumnCount)
                If Microsoft.VisualBasic.Right(str, 1) = Chr(10) Then str = Microsoft.VisualBasic.Left(str, str.Length - 1)
                Book.DoDragDrop(str, System.Windows.Forms.DragDropEffects.Move Or System.Windows.Forms.DragDropEffects.Copy)
            End If
        End If
    End Sub

    Private Sub Book_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Book.MouseWheel
        ' Only wheel turns with Ctrl held mark the book modified; plain scrolling does not.
        If ((Control.ModifierKeys And System.Windows.Forms.Keys.Control) = System.Windows.Forms.Keys.Control) Then Me.SetChange()
    End Sub

    Private Sub Book_PrintPreviewShowing(ByVal sender As System.Object, ByVal e As PrintPreviewShowingEventArgs) Handles Book.PrintPreviewShowing
        ' The preview is placed exactly over the main window and titled with the sheet name.
        e.PreviewDialog.ShowInTaskbar = False
        e.PreviewDialog.StartPosition = FormStartPosition.Manual
        With e.PreviewControl.Parent
            .Width = frmMain.Width
            .Height = frmMain.Height
            .Left = frmMain.Left
            .Top = frmMain.Top
            .Text = Book.ActiveSheet.SheetName

        End With
        ' Keeping the preview's window lets m_PrintPreviewDialog_Move copy its bounds back to the
        ' main form.
        Me.m_PrintPreviewDialog = e.PreviewControl.Parent

    End Sub

    Private Sub Book_RowDragMoveCompleted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.DragMoveCompletedEventArgs) Handles Book.RowDragMoveCompleted
        Me.SetChange()
    End Sub

    Private Sub Book_RowHeightChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.RowHeightChangedEventArgs) Handles Book.RowHeightChanged
        frmMain.NewSelection(Me.Book.ActiveSheet, Nothing, Nothing, True, False, e.Header, e.Footer, False, False)
        Me.SetChange()
    End Sub

    Private Sub Book_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles Book.SelectionChanged
        Call UpdateCellRefLabel(Me.Book.ActiveSheet)
        frmMain.NewSelection(Me.Book.ActiveSheet, e.Range, Nothing, True, False, False, False, False, False)
    End Sub

    Private Sub Book_SheetTabClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles Book.SheetTabClick
        ' A sheet just added from the tabs is made active and initialized like the constructor's
        ' sheets.
        If m_SheetAdd Then
            Me.Book.ActiveSheetIndex = Me.Book.Sheets.Count - 1
            frmMain.InitializeSheet(Me.Book.ActiveSheet)
        End If
        m_SheetAdd = False

        ' A right click activates the clicked tab before showing the sheet-tab menu, so its
        ' commands act on that sheet.
        If System.Windows.Forms.Control.MouseButtons = System.Windows.Forms.MouseButtons.Right Then
            Me.Book.ActiveSheetIndex = e.SheetTabIndex
            frmMain.tlbManager.SetContextMenuUltra(Me.Book, "msContextSheetTab")
        End If
    End Sub

#End Region

#Region "Processing Data Book"
    ''' <summary>
    ''' Changed=True marks the document as modified; False clears the mark after a save. It also
    ''' refreshes the undo/redo buttons. It returns False only when SuspendUpdate blocked it.
    ''' </summary>
    Public Function SetChange(Optional ByVal Changed As Boolean = True) As Boolean
        If Me.SuspendUpdate Then Return False
        If Changed Then
            ' Removing any "*" before adding one keeps exactly one, so "Book1*" stays "Book1*".
            Me.Text = Me.Text.Replace("*", "") & "*"
            frmMain.PropertyGrid.Refresh()
            ' Drops the cached DataFrame of the active sheet, as Book_Change does.
            Book.ActiveSheet.SetTag(-1, -1, Nothing) 'Reset Tag
            ' The list view is refreshed only when the project tree's first selected node is the
            ' active sheet.
            If frmMain.tvwProject.SelectedNodes.Count > 0 AndAlso CBool(frmMain.tvwProject.SelectedNodes(0).Tag Is Book.ActiveSheet) Then VST.UpdateListView(Nothing)
        Else
            Me.Text = Me.Text.Replace("*", "")
        End If
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Me.Book.UndoManager.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Me.Book.UndoManager.CanRedo
        Return True
    End Function

    ''' <summary>
    ''' Returns the first row or column group (per IsRowGroup) whose Start &lt;= index and index
    ''' &lt;= End + 1, or Nothing. Levels are scanned from the highest-numbered one down to 1.
    ''' </summary>
    Public Function Cell2RangeInfo(ByVal index As Integer, ByVal IsRowGroup As Boolean) As Spread.RangeGroupInfo
        With Me.Book.ActiveSheet
            For i As Integer = .GetRangeGroupLevels(IsRowGroup) To 1 Step -1
                ' Iterates over a copy of the level's groups rather than the returned collection
                ' itself.
                For Each rgr As Spread.RangeGroupInfo In New List(Of Spread.RangeGroupInfo)(.GetRangeGroupInfo(i, IsRowGroup))
                    If rgr.Start <= index AndAlso index - 1 <= rgr.End Then Return rgr
                Next
            Next
        End With
        Return Nothing
    End Function

    Public Function PrintDocument() As Boolean
        ' Turning on ShowPrintDialog lets the user pick a printer before the active sheet prints.
        Book.ActiveSheet.PrintInfo.ShowPrintDialog = True
        Book.PrintSheet(Book.ActiveSheet)
        Return True
    End Function

    Public Function SaveDocument(Optional ByVal SaveAs As Boolean = False, Optional ByVal Index As Integer = 1) As Boolean
        ' Without SaveAs, a document that already has a file name is written there directly with
        ' no dialog.
        If Not IsNothing(XData.Summary.FileName) And Not SaveAs Then
            Return Save(XData.Summary.FileName)
        Else
            With dlgSaveFile
                ' The dialog proposes the saved file's name, or the title without "*" for a new
                ' book, without extension.
                .FileName = Path.GetFileNameWithoutExtension(Me.Text.Replace("*", ""))
                If Not IsNothing(XData.Summary.FileName) Then .FileName = Path.GetFileNameWithoutExtension(XData.Summary.FileName)
                .Filter = XVST.mainres.GetString("filter.vstz") & "|" & XVST.mainres.GetString("filter.vstu") & "|" & XVST.mainres.GetString("filter.xlsx") & "|" & XVST.mainres.GetString("filter.xls") & "|" & XVST.mainres.GetString("filter.xml") & "|" & XVST.mainres.GetString("filter.htm") & "|" & XVST.mainres.GetString("filter.pdf") & "|" & XVST.mainres.GetString("filter.txt") & "|" & XVST.mainres.GetString("filter.csv") & "|" & XVST.mainres.GetString("filter.tsv")
                ' Index is 1-based into the filter list built above, so the default of 1 selects
                ' its first entry.
                .FilterIndex = Index
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Return Save(.FileName)
                End If
            End With
            Return False
        End If

    End Function

    Private Function Save(ByVal FileName As String) As Boolean
        ' The file name and Book.Tag are kept so that both catch blocks can restore them if
        ' writing fails.
        Dim oldfilename As String = XData.Summary.FileName
        Dim oldtag As Object = Book.Tag
        Try
            Me.Cursor = Cursors.WaitCursor
            ' For native files, XData goes into Book.Tag so the book file carries it. Sheet tags
            ' are cleared first.
            If VST.IsGaldaNexFile(FileName) Then
                XData.Summary.FileName = FileName
                Book.Tag = XData
                For Each sht As SheetView In Book.Sheets
                    sht.Tag = Nothing 'Avoid error when writing the result in SpreadXML characteristics
                Next
            End If
            ' The writer is chosen by lower-cased extension. Native formats write every sheet; the
            ' XML, HTML, PDF and text exports write only the active sheet.
            Select Case Path.GetExtension(FileName).ToLower
                Case ".vstz"
                    If Not Book.Save(FileName, False) Then
                        Throw New VST.VSTException
                    End If
                Case ".vstu"
                    If Not Book.Save(FileName, True) Then
                        Throw New VST.VSTException
                    End If
                Case ".xls"
                    If Not Book.SaveExcel(FileName, FarPoint.Excel.ExcelSaveFlags.NoFlagsSet) Then
                        Throw New System.Exception(XVST.mainres.GetString("error.file.saving") & FileName)
                    End If
                Case ".xlsx"
                    If Not Book.SaveExcel(FileName, FarPoint.Excel.ExcelSaveFlags.UseOOXMLFormat) Then
                        Throw New System.Exception(XVST.mainres.GetString("error.file.saving") & FileName)
                    End If
                Case ".xml"
                    If Not Book.ActiveSheet.SaveXml(FileName) Then
                        Throw New VST.VSTException
                    End If
                Case ".html", ".htm"

                    Book.ActiveSheet.SaveHtml(FileName)
                Case ".pdf"
                    ' Lets pending UI messages run before printing the active sheet to PDF. Note
                    ' that this replaces the sheet's PrintInfo with the PDF settings.
                    My.Application.DoEvents()
                    Dim pi As New PrintInfo
                    pi.PrintToPdf = True
                    pi.PdfFileName = FileName
                    Book.ActiveSheet.PrintInfo = pi
                    Book.PrintSheet(Book.ActiveSheet)
                Case ".txt"
                    ' The .txt delimiter comes from options, with a literal "\t" turned into a
                    ' real tab. .csv and .tsv use a fixed comma or tab.
                    If Not Book.ActiveSheet.SaveTextFile(FileName, VST.OptionData.TextExportFileFlags, VST.OptionData.TextExportIncludeHeaders, VST.OptionData.TextExportCaseDelimiter, VST.OptionData.TextExportVariableDelimiter.Replace("\t", vbTab), "") Then
                        Throw New System.Exception(XVST.mainres.GetString("error.file.saving") & FileName)
                    End If
                Case ".csv"
                    If Not Book.ActiveSheet.SaveTextFile(FileName, VST.OptionData.TextExportFileFlags, VST.OptionData.TextExportIncludeHeaders, VST.OptionData.TextExportCaseDelimiter, ",", "") Then
                        Throw New System.Exception(XVST.mainres.GetString("error.file.saving") & FileName)
                    End If
                Case ".tsv"
                    If Not Book.ActiveSheet.SaveTextFile(FileName, VST.OptionData.TextExportFileFlags, VST.OptionData.TextExportIncludeHeaders, VST.OptionData.TextExportCaseDelimiter, ControlChars.Tab, "") Then
                        Throw New System.Exception(XVST.mainres.GetString("error.file.saving") & FileName)
                    End If
            End Select

            ' Only native saves rename the window, tree node and tab tooltip and clear the "*".
            ' Exports keep the file name and modified state.
            If VST.IsGaldaNexFile(FileName) Then
                XData.Summary.UpdateFileInfo(FileName)
                Book.Tag = XData
                Me.Tag = XData
                Me.Text = Path.GetFileName(FileName)
                Dim tn As UltraTreeNode = VST.GetNodeByForm(Me)
                tn.Key = FileName
                tn.Text = Path.GetFileName(FileName)

                VST.UpdateMRUList(FileName, True)
                frmMain.tabMDIManager.ActiveTab.ToolTip = FileName
                Me.SetChange(False)
            End If
            Return True
        Catch ex As VST.VSTException When ex.Reason = VST.VSTException.ExceptionReason.CancelDialog
            VST.WriteLogMessages(ex, TraceEventType.Warning, "", False, VST.CommonSound.newerror, True)
            Book.Tag = oldtag
            XData.Summary.FileName = oldfilename
            Return False
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.[Error], "", True, VST.CommonSound.newerror, True)
            Book.Tag = oldtag
            XData.Summary.FileName = oldfilename
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region

#Region "Option"
    Public Function InitializeOption() As Boolean
        Try
            ' The same Enter action goes into both input maps: WhenAncestorOfFocused applies while
            ' a child such as the cell editor has focus, WhenFocused while the grid itself does.
            ' Enter therefore acts the same whether or not a cell is being edited.
            Dim inputMap As InputMap = Book.GetInputMap(InputMapMode.WhenAncestorOfFocused)
            Select Case VST.OptionData.EnterAction
                Case VST.CommonAction.DataBookAction.MoveToNextColumn
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextColumn)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextColumn)
                Case VST.CommonAction.DataBookAction.MoveToNextColumnFirstRow
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextColumnFirstRow)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextColumnFirstRow)
                Case VST.CommonAction.DataBookAction.MoveToNextColumnVisual
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextColumnVisual)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextColumnVisual)
                Case VST.CommonAction.DataBookAction.MoveToNextColumnWrap
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextColumnWrap)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextColumnWrap)
                Case VST.CommonAction.DataBookAction.MoveToNextRow
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextRow)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextRow)
                Case VST.CommonAction.DataBookAction.MoveToNextRowFirstColumn
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextRowFirstColumn)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextRowFirstColumn)
                Case VST.CommonAction.DataBookAction.MoveToNextRowWrap
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextRowWrap)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToNextRowWrap)
                Case VST.CommonAction.DataBookAction.MoveToPreviousColumn
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousColumn)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousColumn)
                Case VST.CommonAction.DataBookAction.MoveToPreviousColumnFirstRow
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousColumnFirstRow)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousColumnFirstRow)
                Case VST.CommonAction.DataBookAction.MoveToPreviousColumnVisual
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousColumnVisual)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousColumnVisual)
                Case VST.CommonAction.DataBookAction.MoveToPreviousColumnWrap
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousColumnWrap)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousColumnWrap)
                Case VST.CommonAction.DataBookAction.MoveToPreviousRow
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousRow)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.MoveToPreviousRow)
                Case VST.CommonAction.DataBookAction.None
                    ' None maps Enter to no action, so the cursor stays put.
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.None)
                    inputMap = Book.GetInputMap(InputMapMode.WhenFocused)
                    inputMap.Put(New Keystroke(Keys.Enter, Keys.None), Spread.SpreadActions.None)
            End Select

            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function
#End Region

#Region "Methods and Properties"
    ''' <summary>
    ''' Builds the sheet's DataFrame once and caches it in the sheet-level tag at (-1, -1).
    ''' SetChange and Book_Change clear that tag, so the next call rebuilds it.
    ''' </summary>
    Public Function ActiveDataFrame(Optional ByVal shv As Spread.SheetView = Nothing) As NMath.Stats.DataFrame
        If shv Is Nothing Then shv = Me.Book.ActiveSheet
        With shv
            If .GetTag(-1, -1) Is Nothing OrElse Not TypeOf .GetTag(-1, -1) Is NMath.Stats.DataFrame Then .SetTag(-1, -1, VST.GetDataFrame(shv))
            ' Returns a clone, so callers may change the frame without altering the cached one.
            Return CType(.GetTag(-1, -1), NMath.Stats.DataFrame).Clone
        End With
    End Function

    Public Function RActiveData(Optional ByVal shv As Spread.SheetView = Nothing) As String
        If shv Is Nothing Then shv = Me.Book.ActiveSheet
        ' Joins the file name without extension and the sheet name with a dot, then passes it
        ' through VST.RMakeName. For example, "survey.vstz" with "Sheet1" gives "survey.Sheet1"
        ' before that step.
        Return VST.RMakeName(Path.GetFileNameWithoutExtension(Me.XData.Summary.FileName) & "." & shv.SheetName)
    End Function

    Public Function ResolveContextualTab(ByVal shv As SheetView) As Boolean
        With shv
            If IsNothing(.GetSelection(0)) Then
                frmMain.tlbManager.Ribbon.ContextualTabGroups("ContextVariable").Visible = False
                frmMain.tlbManager.Ribbon.ContextualTabGroups("ContextCase").Visible = False
            Else
                ' Row = -1 means whole columns (variables) and Column = -1 means whole rows
                ' (cases); a whole-sheet selection shows both groups.
                Dim sl As CellRange = .GetSelection(0)
                frmMain.tlbManager.Ribbon.ContextualTabGroups("ContextVariable").Visible = sl.Row = -1
                frmMain.tlbManager.Ribbon.ContextualTabGroups("ContextCase").Visible = sl.Column = -1
                ' When both apply, the case tab is selected second and so ends up shown.
                If sl.Row = -1 AndAlso frmMain.AutoShowContextualTab Then frmMain.tlbManager.Ribbon.SelectedTab = frmMain.tlbManager.Ribbon.Tabs("SelectedVariable")
                If sl.Column = -1 AndAlso frmMain.AutoShowContextualTab Then frmMain.tlbManager.Ribbon.SelectedTab = frmMain.tlbManager.Ribbon.Tabs("SelectedCase")
            End If
        End With
        Return True
    End Function

    Public Function UpdateCellRefLabel(ByVal SheetView As SheetView) As Boolean
        If Not SheetView Is Nothing AndAlso Not SheetView.ActiveCell Is Nothing Then
            ' The A1 reference loses its "$" signs, so "$B$3" shows as "B3".
            Dim text As String = SheetView.ActiveCell.ToString(Spread.Model.ReferenceStyle.A1)
            text = text.Replace("$", "")
            frmMain.txtFormulaCellRef.Text = text
            ' Row and column numbers are shown 1-based, so active indices 2 and 1 show as row 3,
            ' column 2.
            frmMain.stbMain.Panels("tsbStatusCellPosition").Text = XVST.mainres.GetString("cellpos.row") & (SheetView.ActiveRowIndex + 1).ToString & " " & XVST.mainres.GetString("cellpos.column") & (SheetView.ActiveColumnIndex + 1).ToString


            frmMain.stbMain.Panels("tsbStatusRowCount").Text = SheetView.RowCount.ToString
        Else
            frmMain.txtFormulaCellRef.Text = ""
            frmMain.txtFormula.Text = ""
            frmMain.stbMain.Panels("tsbStatusCellPosition").Text = ""
            frmMain.stbMain.Panels("tsbStatusRowCount").Text = ""
        End If

        Return True
    End Function

    ''' <summary>
    ''' Classifies the first selection and fills only the ByRef output that matches: Row, Column or
    ''' Cell. The other outputs are left untouched, and Null or Sheet fill none.
    ''' </summary>
    Public Function GetSelection(ByRef Cell As Cell, ByRef Column As Column, ByRef Row As Row) As VST.Selection
        Dim shv As SheetView = Me.Book.ActiveSheet
        If shv.GetSelection(0) Is Nothing Then Return VST.Selection.Null
        If shv.GetSelection(0).ColumnCount = -1 And shv.GetSelection(0).RowCount = -1 Then

            Return VST.Selection.Sheet
        End If
        If shv.GetSelection(0).ColumnCount = -1 Then

            ' Whole rows from Row through Row + RowCount - 1; for example, Row 2 with RowCount 3
            ' gives rows 2 to 4.
            Row = shv.Rows(shv.GetSelection(0).Row, shv.GetSelection(0).Row + shv.GetSelection(0).RowCount - 1)
            Return VST.Selection.Row
        End If
        If shv.GetSelection(0).RowCount = -1 Then
            Column = shv.Columns(shv.GetSelection(0).Column, shv.GetSelection(0).Column + shv.GetSelection(0).ColumnCount - 1)
            Return VST.Selection.Column
        End If
        Cell = shv.Cells(shv.GetSelection(0).Row, shv.GetSelection(0).Column, shv.GetSelection(0).Row + shv.GetSelection(0).RowCount - 1, shv.GetSelection(0).Column + shv.GetSelection(0).ColumnCount - 1)
        Return VST.Selection.Cell
    End Function

    ''' <summary>
    ''' Inserts a sheet, given or new, under a free name. _Index defaults to Nothing, which for an
    ''' Integer is 0, so by default the sheet goes first.
    ''' </summary>
    Public Function NewSheet(Optional ByVal _shv As SheetView = Nothing, Optional ByVal _Index As Integer = Nothing) As Spread.SheetView
        'Insert a new sheet to the Book
        If _shv Is Nothing Then
            _shv = New SheetView
        End If

        With _shv
            .SheetName = VST.SheetGetFreeName(Me.Book.Sheets, "")
            Me.Book.Sheets.Insert(_Index, _shv)
            Me.Book.ActiveSheet = _shv
            frmMain.InitializeSheet(_shv)

            ' Called directly because this refreshes the labels, tabs and main-form selection for
            ' the new sheet, whether or not ActiveSheetChanged is raised.
            Me.Book_ActiveSheetChanged(Nothing, Nothing)
        End With
        Return _shv
    End Function

#Region "Backup and Recovery"
    ''' <summary>
    ''' Returns _text unchanged if no matrix already uses it (compared trimmed and
    ''' case-insensitively). Otherwise it returns the first free "_text (n)" with n from 2. For
    ''' example, with "Data" and "Data (2)" taken, it returns "Data (3)".
    ''' </summary>
    Public Function GetFreeMatrixText(ByVal _text As String) As String
        Dim b As Boolean
        For Each Data As VST.DataMatrix In Me.XData.Matrices.Values
            If Data.Text.ToLower = _text.Trim.ToLower Then
                b = True : Exit For
            End If
        Next
        If Not b Then Return _text
        Dim i As Integer = 2
        Dim s As String
        While True
            b = False
            s = _text & " (" & i.ToString & ")"
            ' Suffixed names are compared exactly, with case kept. The loop ends only when a name
            ' is free.
            For j As Integer = 0 To XData.Matrices.Values.Count - 1
                If XData.Matrices.Values(j).Text = s Then
                    b = True : i += 1 : Exit For
                End If
            Next
            If Not b Then Return s
        End While
    End Function

    ''' <summary>
    ''' Same naming rule as GetFreeMatrixText, applied to the vectors of XData.
    ''' </summary>
    Public Function GetFreeVectorText(ByVal _text As String) As String
        Dim b As Boolean
        For Each Data As VST.DataVector In Me.XData.Vectors.Values
            If Data.Text.ToLower = _text.Trim.ToLower Then
                b = True : Exit For
            End If
        Next
        If Not b Then Return _text
        Dim i As Integer = 2, s As String
        While True
            b = False
            s = _text & " (" & i.ToString & ")"
            For j As Integer = 0 To XData.Vectors.Values.Count - 1
                If XData.Vectors.Values(j).Text = s Then
                    b = True : i += 1 : Exit For
                End If
            Next
            If Not b Then Return s
        End While
    End Function

#End Region

    ''' <summary>
    ''' Refills the combo with 0 to _cnt-1 and keeps the previous index where it still fits,
    ''' otherwise the last one. For example, index 4 with _cnt 3 selects 2. mExit is True during the
    ''' refill.
    ''' </summary>
    Public Function UpdateHeaderIndexList(ByVal _cbo As ComboBoxTool, ByVal _cnt As Integer) As Boolean
        mExit = True
        With _cbo
            Dim i As Integer = .SelectedIndex
            With .ValueList.ValueListItems
                .Clear()
                For j As Integer = 0 To _cnt - 1
                    .Add(j)
                Next
            End With
            ' The text is set to "0" before an index is chosen; an earlier index of -1 is kept as
            ' -1.
            .Text = "0"
            If i < _cnt Then
                .SelectedIndex = i
            ElseIf i >= _cnt Then
                .SelectedIndex = _cnt - 1
            End If
        End With
        mExit = False
        Return True
    End Function
#End Region

#Region "Spreadsheet Event"
    Private Sub mSearchDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles mSearchDialog.FormClosing
        ' Hides the search dialog instead of closing it, so the same instance stays usable.
        Me.mSearchDialog.Hide()
        e.Cancel = True
    End Sub

    Private Sub m_Sheets_Changed(ByVal sender As System.Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs) Handles m_Sheets.Changed
        ' Records whether this change was an add, so the next tab click can initialize the new
        ' sheet, then refreshes the tree and list view.
        Me.m_SheetAdd = (e.Action = System.ComponentModel.CollectionChangeAction.Add)
        Me.SetChange()
        VST.UpdateTreeBook(Me)
        VST.UpdateListView(Nothing)
    End Sub

    Private Sub m_ActiveSheet_CellChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles m_ActiveSheet.CellChanged
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Me.Book.UndoManager.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Me.Book.UndoManager.CanRedo
        ' Cell edits mark the document modified only after the first activation.
        If Not Me.m_Loading Then Me.SetChange()
    End Sub

    Private Sub m_ActiveSheet_ColumnChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles m_ActiveSheet.ColumnChanged
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Me.Book.UndoManager.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Me.Book.UndoManager.CanRedo
    End Sub

    ''' <summary>
    ''' Renames are normalized with VST.RMakeName, then the document is marked modified and the
    ''' stored old name updated.
    ''' </summary>
    Private Sub m_ActiveSheet_PropertyChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewPropertyChangeEventArgs) Handles m_ActiveSheet.PropertyChanged
        If m_Loading Then Exit Sub
        Select Case e.PropertyName
            Case "SheetName"
                Me.Book.ActiveSheet.SheetName = VST.RMakeName(Me.Book.ActiveSheet.SheetName)
                Me.SetChange()
                Me.m_OldSheetName = Me.Book.ActiveSheet.SheetName
                If VST.NeedUpdate(Me) Then VST.UpdateListView(Nothing)
        End Select
    End Sub

    Private Sub m_ActiveSheet_RowChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles m_ActiveSheet.RowChanged
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Me.Book.UndoManager.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Me.Book.UndoManager.CanRedo
    End Sub

    Private Sub mlvwUndoList_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mlvwUndoList.ItemActivate
        CType(frmMain.tlbManager.Tools.Item("tsbEditUndo"), PopupControlContainerTool).ClosePopup()
        ' The item at index 0 undoes one action, index 1 two, and so on.
        Me.Book.UndoManager.Undo(Me.mlvwUndoList.SelectedItems(0).Index + 1)
    End Sub

    Private Sub mlvwUndoList_ItemMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles mlvwUndoList.ItemMouseHover
        ' Tooltip from the resource text with "\x" replaced by the action count, plus "s" for more
        ' than one.
        e.Item.ToolTipText = XVST.mainres.GetString("undomanager.undo.action").Replace("\x", (e.Item.Index + 1).ToString) + IIf(e.Item.Index > 0, "s", "").ToString
    End Sub

    Private Sub mlvwRedoList_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mlvwRedoList.ItemActivate
        CType(frmMain.tlbManager.Tools.Item("tsbEditRedo"), PopupControlContainerTool).ClosePopup()
        Me.Book.UndoManager.Redo(Me.mlvwRedoList.SelectedItems(0).Index + 1)
    End Sub

    Private Sub mlvwRedoList_ItemMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles mlvwRedoList.ItemMouseHover
        e.Item.ToolTipText = XVST.mainres.GetString("undomanager.redo.action").Replace("\x", (e.Item.Index + 1).ToString) + IIf(e.Item.Index > 0, "s", "").ToString
    End Sub

    Private Sub dlgSaveFile_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dlgSaveFile.FileOk
        ' Refuses a file name that an open child window already uses and keeps the dialog open.
        If Not VST.GetExistingChildForm(dlgSaveFile.FileName) Is Nothing Then
            MsgBox(XVST.mainres.GetString("file.save.exist"), MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If

    End Sub

    Private Sub dlgSaveFile_HelpRequest(sender As System.Object, e As System.EventArgs) Handles dlgSaveFile.HelpRequest
        VST.ShowHelpTopic(Me, "Save.htm")
    End Sub

    Private Sub dlgFont_HelpRequest(sender As Object, e As EventArgs) Handles dlgFont.HelpRequest
        VST.ShowHelpTopic(Me, "Font.htm")
    End Sub

    ''' <summary>
    ''' Moving or resizing the preview copies its bounds onto the main form, so the two stay aligned
    ''' as set in Book_PrintPreviewShowing.
    ''' </summary>
    Private Sub m_PrintPreviewDialog_Move(sender As System.Object, e As System.EventArgs) Handles m_PrintPreviewDialog.Move
        With frmMain
            .Width = m_PrintPreviewDialog.Width
            .Height = m_PrintPreviewDialog.Height
            .Left = m_PrintPreviewDialog.Left
            .Top = m_PrintPreviewDialog.Top
        End With
    End Sub

#End Region

End Class
