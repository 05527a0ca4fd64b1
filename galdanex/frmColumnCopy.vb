' Presents a dialog that copies the selected columns of a spreadsheet control's active sheet to a
' chosen target column. The constructor stores the control and its active column index. Load fills
' the list view and the combo with every column up to the last one holding data, and adds an end
' entry to the combo. OK either inserts empty columns at the target or overwrites columns there.
' It then copies each selected column and labels the copy, and sorting the list view applies the
' same order to the combo.
Imports Infragistics.Win.UltraWinListView
Public Class frmColumnCopy
   ''' <summary>
   ''' Spreadsheet control that every handler reads and changes; only the constructor sets it, so it
   ''' must exist before Load runs.
   ''' </summary>
   Dim m_Book As FarPoint.Win.Spread.FpSpread
   ''' <summary>
   ''' Active column at construction time; Load preselects the list item at this position when one
   ''' exists.
   ''' </summary>
   Dim m_ActiveColIndex As Integer

   Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
      ' Without a selection nothing is copied and the dialog stays open.
      If lvwColumns.SelectedItems.Count < 1 Then
         MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
         lvwColumns.Focus()
         Exit Sub
      End If
      Try
         Dim ColList As List(Of FarPoint.Win.Spread.Column)
         Dim lvwIndex As List(Of Integer)
         Dim aSheet As FarPoint.Win.Spread.SheetView
         Dim NewColIndex As Integer
         Dim TextToDisplay As String
         Dim Target As FarPoint.Win.Spread.Column
         Dim i As Integer
         Dim j As Integer
         Try
            Me.Cursor = Cursors.WaitCursor
            ColList = New List(Of FarPoint.Win.Spread.Column)
            lvwIndex = New List(Of Integer)
            aSheet = m_Book.ActiveSheet
            ' The default target is just past the last column with data, e.g. data in columns 0 to
            ' 4 gives 5; the combo's end entry has no DataValue, so it keeps this default.
            NewColIndex = aSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            If Me.cboColumn.SelectedItem IsNot Nothing AndAlso Me.cboColumn.SelectedItem.DataValue IsNot Nothing Then
               NewColIndex = DirectCast(Me.cboColumn.SelectedItem.DataValue, FarPoint.Win.Spread.Column).Index
            End If
            ' Source column indices are taken from each selected item's column before any insertion,
            ' so the list order does not matter.
            For i = 0 To Me.lvwColumns.Items.Count - 1
               If Me.lvwColumns.Items(i).IsSelected Then lvwIndex.Add(DirectCast(Me.lvwColumns.Items(i).Tag, FarPoint.Win.Spread.Column).Index)
            Next
            If Me.chkOverwrite.Checked = False Then
               ' One empty sheet column and one placeholder list item are inserted at the target
               ' for each selection, so list positions keep matching sheet column indices.
               For i = 1 To Me.lvwColumns.SelectedItems.Count
                  aSheet.Columns.Add(NewColIndex, 1)
                  Me.lvwColumns.Items.Insert(NewColIndex, New UltraListViewItem(""))
                  If NewColIndex >= aSheet.Columns.Count Then aSheet.Columns.Count += 1
               Next i
               For j = 0 To lvwIndex.Count - 1
                  ' Sources at or right of the target were pushed right by the insertions, e.g.
                  ' source 6, target 5 and 2 selections give 8.
                  If lvwIndex(j) >= NewColIndex Then lvwIndex(j) += Me.lvwColumns.SelectedItems.Count
               Next
            End If
            Target = aSheet.Columns(NewColIndex)
            TextToDisplay = ""
            ' der neue Spaltentitel
            If Me.cboColumn.SelectedItem Is Nothing Then
               TextToDisplay = Me.cboColumn.Text.Trim
            End If
            ' Source column indices were collected above and shifted past any inserted columns.
            ' Makes room for all copies, e.g. target 5 with 3 selections needs at least 8 columns.
            aSheet.ColumnCount = Math.Max(aSheet.ColumnCount, lvwIndex.Count + Target.Index)
            For j = 0 To lvwIndex.Count - 1
               aSheet.CopyRange(-1, lvwIndex(j), -1, Target.Index + j, -1, 1, False)
               ' Copy j lands at target plus j, and its label is passed through ColumnGetFreeLabel
               ' together with the sheet's columns.
               aSheet.Columns(Target.Index + j).Label = ColumnGetFreeLabel(aSheet.Columns, IIf(TextToDisplay = "", aSheet.Columns(lvwIndex(j)).Label, TextToDisplay).ToString)
            Next
            ' Row 0 of the first copy becomes the active cell and is scrolled into view.
            aSheet.SetActiveCell(0, Target.Index, True)
            aSheet = Nothing

            m_Book.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Right)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
         Catch ex As Exception
            ' A failure ends with Cancel and is logged; the Finally block below still closes the
            ' dialog.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
         End Try
      Finally
         Me.Close()
      End Try
   End Sub

   Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
      Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.Close()
   End Sub

   Private Sub frmColumnCopy_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
      ' The default help handling is cancelled, and the topic name comes from the form name
      ' without "frm", e.g. "ColumnCopy.htm".
      e.Cancel = True
      ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
   End Sub

   Private Sub frmColumnCopy_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
      hlpevent.Handled = True
      ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
   End Sub

   Private Sub frmColumnCopy_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
      For Each Col As FarPoint.Win.Spread.Column In m_Book.ActiveSheet.Columns
         ' Listing stops at the first column past the last one with data, so empty trailing
         ' columns are left out.
         If Col.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
         ' Aufzählung der vorhandenen Spalten erstellen
         Dim Item As UltraListViewItem = Me.lvwColumns.Items.Add("")
         Item.Appearance.Image = ColumnGetImage(Col)
         Item.Value = Col.Label
         ' The Tag holds the Column itself; OK reads it back to get the source index.
         Item.Tag = Col
         Item = Nothing
         ' Einfügen neuer Spalten an irgendeiner Stelle
         ' in der Spalten-Auswahlliste
         Me.cboColumn.Items.Add(Col, Col.Label).Appearance.Image = ColumnGetImage(Col)
      Next
      ' The end entry carries Nothing and is selected by default, so the default target is after
      ' the last data column.
      Me.cboColumn.SelectedItem = Me.cboColumn.Items.Add(Nothing, XVST.mainres.GetString("Column.Copy.End"))
      Me.cboColumn.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete

      ' Gibt es eine aktive Spalte in der Spalten-Listbox?
      If m_ActiveColIndex < Me.lvwColumns.Items.Count Then
         Me.lvwColumns.SelectedItems.Add(Me.lvwColumns.Items(m_ActiveColIndex))
         ' ...und für den Fokus braucht man noch den Cursor
         Me.lvwColumns.Items(m_ActiveColIndex).Activate()
      End If
   End Sub

   Private Sub lvwVariables_ColumnSorting(sender As Object, e As ColumnSortingEventArgs) Handles lvwColumns.ColumnSorting
      With cboColumn
         ' The list view's new sort direction is applied to the combo, so both lists show the
         ' columns in the same order.
         Select Case e.NewValue
            Case Sorting.Ascending
               .SortStyle = Infragistics.Win.ValueListSortStyle.Ascending
            Case Sorting.Descending
               .SortStyle = Infragistics.Win.ValueListSortStyle.Descending
            Case Sorting.None
               .SortStyle = Infragistics.Win.ValueListSortStyle.None
         End Select
      End With
   End Sub

   Public Sub New(ByVal _book As FarPoint.Win.Spread.FpSpread)
      ' Dieser Aufruf ist für den Designer erforderlich.
      InitializeComponent()
      ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
      m_ActiveColIndex = _book.ActiveSheet.ActiveColumnIndex
      m_Book = _book
   End Sub

End Class
