' Merges two sheets of the active workbook side by side into a new sheet or an existing one. The
' load handler fills two list views and a combo box with every sheet of the book, tagging each
' item with its SheetView. The OK handler reads those tags back. The first source's used columns
' fill the left part of the target, and the second source's columns follow right after them, with
' cell values copied for both. The outcome is reported through DialogResult, and the form closes
' after OK whether or not the merge succeeds.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.ComponentModel


Public Class frmSheetMerge
    ''' <summary>
    ''' Starts True and is cleared on the first activation, marking the end of form setup.
    ''' </summary>
    Dim m_loading As Boolean = True
    Dim m_ActiveSheetIndex As Integer
    ''' <summary>
    ''' Workbook of the active document, captured at load; the merged sheet is added to it and made
    ''' active there.
    ''' </summary>
    Dim m_Book As FarPoint.Win.Spread.FpSpread

#Region "Ok Cancel"

    ''' <summary>
    ''' Both list views need a selection; otherwise the user is prompted, focus moves to the list
    ''' lacking one, and the form stays open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwSheet1.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwSheet1.Focus()
            Exit Sub
        End If
        If lvwSheet2.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwSheet2.Focus()
            Exit Sub
        End If
        Try
            Dim v As SheetView, t As SheetView
            Try
                Cursor = Cursors.WaitCursor
                ' Sources are taken as clones of the tagged sheets, because the target chosen
                ' below may itself be one of those original sheets.
                t = CType(lvwSheet1.SelectedItems(0).Tag, SheetView).Clone
                Dim t2 As SheetView = CType(lvwSheet2.SelectedItems(0).Tag, SheetView).Clone

                ' This sheet can be an existing sheet.
                If cboSheet.SelectedItem Is Nothing Then
                    'New Sheet
                    v = New SheetView
                    v.SheetName = cboSheet.Text
                    ' A blank typed name is replaced by a free name generated from the book's
                    ' sheets.
                    If v.SheetName = "" Then
                        v.SheetName = SheetGetFreeName(m_Book.Sheets, "")
                    End If
                Else
                    ' Picking an existing sheet makes it the target, so its size, columns and
                    ' cells are overwritten in place.
                    v = CType(cboSheet.SelectedItem.Tag, SheetView)
                End If
                With v
                    ' Width covers the used columns of both sources: last used columns 2 and 1
                    ' give 1+2+1+1 = 5 columns, with the second source landing at indices 3 and 4.
                    .ColumnCount = 1 + t.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1 + t2.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
                    ' Height follows whichever source has more used rows.
                    .RowCount = 1 + Math.Max(t.GetLastNonEmptyRow(NonEmptyItemFlag.Data), t2.GetLastNonEmptyRow(NonEmptyItemFlag.Data))
                    ' When the target has the first source's name, its left part is taken to hold
                    ' that data already, so only the second source is appended.
                    If v.SheetName <> t.SheetName Then
                        For Each c As Column In t.Columns
                            If c.Index > t.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
                            .Columns(c.Index).CellType = c.CellType
                            .Columns(c.Index).Width = c.Width
                            .Columns(c.Index).Label = c.Label
                        Next
                        ' Row -1 with row count -1 selects whole columns, copying all rows from
                        ' column 0 across the first source's used width.
                        .SetClipValue(-1, 0, -1, 1 + t.GetLastNonEmptyColumn(NonEmptyItemFlag.Data), t.GetClipValue(-1, 0, -1, 1 + t.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)))
                    End If
                    For Each c As Column In t2.Columns
                        If c.Index > t2.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
                        .Columns(c.Index + 1 + t.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)).CellType = c.CellType
                        .Columns(c.Index + 1 + t.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)).Width = c.Width
                        ' Labels of appended columns are resolved through ColumnGetFreeLabel
                        ' against the target's existing columns.
                        .Columns(c.Index + 1 + t.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)).Label = ColumnGetFreeLabel(.Columns, c.Label)
                    Next
                    .SetClipValue(-1, 1 + t.GetLastNonEmptyColumn(NonEmptyItemFlag.Data), -1, 1 + t2.GetLastNonEmptyColumn(NonEmptyItemFlag.Data), t2.GetClipValue(-1, 0, -1, 1 + t2.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)))
                    .SetActiveCell(0, 1 + t2.GetLastNonEmptyColumn(NonEmptyItemFlag.Data))
                End With
                ' Only a newly created sheet is added; an existing target is already in the book.
                If cboSheet.SelectedItem Is Nothing Then m_Book.Sheets.Add(v)
                m_Book.ActiveSheet = v
                m_Book.ShowActiveCell(VerticalPosition.Top, HorizontalPosition.Left)
                DialogResult = System.Windows.Forms.DialogResult.OK
            Catch ex As Exception
                DialogResult = System.Windows.Forms.DialogResult.Cancel
                WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        Finally
            Me.Close()
        End Try
   End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

    Private Sub frmSheetMerge_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmSheetMerge_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        e.Cancel = True
        ' Cancelling suppresses the default help. The topic file is the form name with "frm"
        ' removed, so frmSheetMerge gives SheetMerge.htm.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetMerge_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetMerge_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        m_Book = frmMain.ActiveData.Book
        m_ActiveSheetIndex = m_Book.ActiveSheetIndex
        ' Each sheet is listed three times, in both source lists and in the target combo, with its
        ' SheetView as the tag that the OK handler reads.
        For Each v As SheetView In m_Book.Sheets
            Dim lvi As Infragistics.Win.UltraWinListView.UltraListViewItem
            lvi = lvwSheet1.Items.Add("")
            lvi.Appearance.Image = My.Resources.sheet16.ToBitmap
            lvi.Value = v.SheetName
            lvi.Tag = v
            lvi = Nothing
            lvi = lvwSheet2.Items.Add("")
            lvi.Appearance.Image = My.Resources.sheet16.ToBitmap
            lvi.Value = v.SheetName
            lvi.Tag = v
            lvi = Nothing
            Dim vi As Infragistics.Win.ValueListItem
            vi = cboSheet.Items.Add(v.SheetName)
            vi.DisplayText = v.SheetName
            vi.Appearance.Image = My.Resources.sheet16.ToBitmap
            vi.Tag = v
            vi = Nothing
        Next

        cboSheet.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        lvwSheet1.MainColumn.Text = lvwSheet1.Text
        lvwSheet2.MainColumn.Text = lvwSheet2.Text

    End Sub

End Class
