' Sorts the rows of the active sheet by one or more columns that the user checks. On load, the
' list gets one item per column up to the last column holding data, with a parallel m_lsAscending
' flag that defaults to ascending. Selecting an item loads its flag into the sort-order radio
' group, and changing the radio writes the flag back. OK turns the checked items into sort keys
' and sorts the data rows.
Imports System.Data.OleDb
Imports System.ComponentModel

Imports CenterSpace.NMath.Stats
Imports FarPoint.Win.Spread
Imports Infragistics.Win

Public Class frmSheetSort
  Dim m_DataFrame As DataFrame
  Dim m_Book As FpSpread
  Dim m_ActiveColIndex As Integer

  ''' <summary>
  ''' One sort direction per listed column, in item order, so index 0 of the radio group means True.
  ''' </summary>
  Dim m_lsAscending As New List(Of Boolean)

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    ' At least one column must be checked before sorting.
    If lvwColumns.CheckedItems.Count < 1 Then
      MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
      lvwColumns.Focus()
      Exit Sub
    End If

    Cursor = Cursors.WaitCursor

    Dim ColSortInfo As New List(Of SortInfo)
    Dim x As UltraWinListView.UltraListViewItem
    For Each x In lvwColumns.CheckedItems
      ' Each key pairs the sheet column stored in the item's Tag with that item's direction flag.
      ColSortInfo.Add(New SortInfo(CType(x.Tag, FarPoint.Win.Spread.Column).Index, m_lsAscending(x.Index)))
    Next

    ' The last data row index plus one gives the row count, so a last data row of 9 sorts rows 0
    ' through 9.
    m_Book.ActiveSheet.SortRows(0, 1 + m_Book.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data), ColSortInfo.ToArray)

    DialogResult = Windows.Forms.DialogResult.OK
    Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
  End Sub

  Private Sub frmSheetSort_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
    e.Cancel = True
    ' Shows the topic named after the form without "frm", giving "SheetSort.htm".
    ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
  End Sub

  Private Sub frmSheetSort_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
    hlpevent.Handled = True
    ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
  End Sub

  Private Sub frmColumnCopyToColumn_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    m_Book = My.Forms.frmMain.ActiveData.Book
    m_ActiveColIndex = m_Book.ActiveSheet.ActiveColumnIndex
    m_DataFrame = My.Forms.frmMain.ActiveData.ActiveDataFrame(Nothing)

    Dim oCol As FarPoint.Win.Spread.Column
    For Each oCol In m_Book.ActiveSheet.Columns
      ' Columns past the last one holding data are not listed and get no flag.
      If oCol.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
      With lvwColumns.Items.Add("")
        .Appearance.Image = ColumnGetImage(oCol)
        .Value = oCol.Label
        .Tag = oCol
      End With
      m_lsAscending.Add(True)
    Next

    ' The active column is checked and selected only if it is among the listed columns.
    If m_ActiveColIndex < lvwColumns.Items.Count Then
      lvwColumns.Items.Item(m_ActiveColIndex).CheckState = CheckState.Checked

      lvwColumns.SelectedItems.Add(lvwColumns.Items(m_ActiveColIndex), True)
      Dim i As Integer
      For i = 0 To (m_ActiveColIndex - 1)
        lvwColumns.PerformAction(UltraWinListView.UltraListViewAction.MultiSelectToStartItem)
      Next
    End If

    lvwColumns.MainColumn.Text = lvwColumns.Text

    rdbSortOrder.CheckedIndex = 0
  End Sub

  Private Sub lvwColumns_ItemCheckStateChanging(sender As Object, e As Infragistics.Win.UltraWinListView.ItemCheckStateChangingEventArgs) Handles lvwColumns.ItemCheckStateChanging
    ' Checking an item also selects it, so the radio group shows that column's direction.
    lvwColumns.SelectedItems.Add(e.Item, True)
    e.Item.Activate()
  End Sub

  Private Sub lvwColumns_ItemSelectionChanged(sender As Object, e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles lvwColumns.ItemSelectionChanged
    If lvwColumns.SelectedItems.Count = 0 Then Exit Sub
    Dim oCol As FarPoint.Win.Spread.Column = CType(lvwColumns.SelectedItems(0).Tag, FarPoint.Win.Spread.Column)

    rdbSortOrder.CheckedIndex = CInt(IIf(m_lsAscending(oCol.Index), 0, 1))
  End Sub

  Private Sub rdbSortOrder_ValueChanged(sender As Object, e As EventArgs) Handles rdbSortOrder.ValueChanged
    If lvwColumns.SelectedItems.Count = 0 Then Exit Sub
    Dim oCol As FarPoint.Win.Spread.Column = CType(lvwColumns.SelectedItems(0).Tag, FarPoint.Win.Spread.Column)

    ' Stores True when the first (ascending) option is chosen.
    m_lsAscending(oCol.Index) = rdbSortOrder.CheckedIndex = 0
  End Sub
End Class
