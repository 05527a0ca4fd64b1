' Moves the columns selected in a list so they sit just before a chosen target column, or after
' the last data column, in the active Spread sheet. Load fills the list and the target combo from
' the columns up to the last one holding data and clears every VSTValidation Indexed flag. OK
' marks the target's tag as Indexed and pushes each selected column to the end of the data. It
' then has GetIndex locate the marked column so the gathered block can be moved in front of it.
' The Indexed flag is the only link between the target chosen in OK and the position GetIndex
' finds.
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win


Public Class frmColumnMove

    Dim m_Book As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' Active column at construction time; Load uses it to preselect that column's list item.
    ''' </summary>
    Dim m_ActiveColIndex As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Exit Sub
        End If

        Dim firstColIndex As Integer
        Dim numCols As Integer
        Dim varLabel As FarPoint.Win.Spread.Column

        Try

            Cursor = Cursors.WaitCursor

            ' Layout and formula parsing stay suspended across all the moves; the end of the With
            ' block and the Finally resume them.
            m_Book.SuspendLayout()

            With m_Book.ActiveSheet

                .SuspendFormulaParsing()

                varLabel = Nothing
                ' The end entry added in Load has a Nothing DataValue, so it leaves varLabel
                ' Nothing and no column is flagged.
                If Not cboColumn.SelectedItem Is Nothing AndAlso cboColumn.SelectedItem.DataValue IsNot Nothing Then
                    varLabel = CType(cboColumn.SelectedItem.DataValue, FarPoint.Win.Spread.Column)
                End If

                If Not varLabel Is Nothing Then
                    If TypeOf varLabel.Tag Is VSTValidation Then
                        CType(varLabel.Tag, VSTValidation).Indexed = True
                    Else
                        varLabel.Tag = New VSTValidation(True)
                    End If
                End If

                ' Walking from the last item down keeps unprocessed indexes valid, because moving
                ' column i later never shifts columns before i. Example: A B C D E with B and D
                ' selected and E as target. D goes to index 4 (A B C E D), then B goes to 4 - 1 =
                ' 3 (A C E B D), so the moved columns keep their order at the end. Items were
                ' added in sheet order, so i doubles as the column index.
                For i As Integer = lvwColumns.Items.Count - 1 To 0 Step -1
                    If lvwColumns.Items(i).IsSelected Then
                        ' A selected column that is itself the target stays where it is and is not
                        ' counted.
                        If TypeOf (CType(lvwColumns.Items(i).Tag, FarPoint.Win.Spread.Column).Tag) Is VSTValidation AndAlso _
                            CType(CType(lvwColumns.Items(i).Tag, FarPoint.Win.Spread.Column).Tag, VSTValidation).Indexed Then
                            Continue For
                        End If
                        ' numCols columns already sit at the end, so the next one goes just before
                        ' them.
                        .MoveColumn(i, .GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) - numCols, True)
                        numCols += 1
                    End If
                Next

                ' Every selected column was the target. Formula parsing resumes here; Finally
                ' resumes layout and closes the dialog.
                If numCols = 0 Then .ResumeFormulaParsing() : Me.DialogResult = System.Windows.Forms.DialogResult.Cancel : Exit Sub

                ' In the example above with E as the target, this returns 2, and the block, which
                ' ends at the last data column, lands before E: A C B D E.
                firstColIndex = GetIndex()
                Dim lastCol As Integer = .GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                ' The moved block ends at lastCol. With the end target, GetIndex returns lastCol +
                ' 1, this test fails, and the block stays where the loop put it.
                If firstColIndex <= lastCol Then
                    .MoveColumn(lastCol - numCols + 1, firstColIndex, numCols, True)
                End If

                ' Activates row 0 at the index GetIndex returned, which ShowActiveCell then
                ' scrolls to the left edge.
                .SetActiveCell(0, firstColIndex, True)

                .ResumeFormulaParsing()

            End With

            m_Book.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Left)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ' Any error while moving is logged and reported as Cancel; Finally still resumes
            ' layout and closes the dialog.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)

        Finally

            m_Book.ResumeLayout()
            Cursor = Cursors.Default
            Me.Close()

        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Public Sub New(ByVal _book As FarPoint.Win.Spread.FpSpread)

        ' This call is required by the designer.
        InitializeComponent()

        ' Read before the dialog can change the sheet; Load uses it to choose the initially
        ' selected item.
        m_ActiveColIndex = _book.ActiveSheet.ActiveColumnIndex
        m_Book = _book

    End Sub

    Private Sub frmColumnMove_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        e.Cancel = True
        ' Cancelling stops the default help handling; the topic is the form name without its
        ' prefix, e.g. ColumnMove.htm.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmColumnMove_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        ' Marked handled so the help request does not propagate further, and then the same topic
        ' is shown as for the help button.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmColumnMove_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        For Each col As FarPoint.Win.Spread.Column In m_Book.ActiveSheet.Columns
            ' Stops at the first column past the last data column. Each column kept has its
            ' Indexed flag reset so that a stale mark cannot mislead GetIndex.
            If (col.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data)) Then Exit For
            If TypeOf col.Tag Is VSTValidation Then
                CType(col.Tag, VSTValidation).Indexed = False
            End If

            With lvwColumns.Items.Add("")
                .Appearance.Image = ColumnGetImage(col)
                .Value = col.Label
                .Tag = col
            End With
            ' Add to combo.
            cboColumn.Items.Add(col, col.Label).Appearance.Image = VST.ColumnGetImage(col)
        Next

        ' The end entry is added last and selected by default; its Nothing value means the columns
        ' go after the last data column.
        cboColumn.SelectedItem = cboColumn.Items.Add(Nothing, XVST.mainres.GetString("Column.Copy.End"))

        cboColumn.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete

        ' Preselects only when the active column has a list item, that is, when it is not past the
        ' last data column.
        If m_ActiveColIndex < lvwColumns.Items.Count Then
            lvwColumns.SelectedItems.Add(lvwColumns.Items(m_ActiveColIndex))
            ' Advances the list's active item one step for each column before the active one.
            For i As Integer = 0 To m_ActiveColIndex - 1
                lvwColumns.PerformAction(UltraListViewAction.SelectNextItem)
            Next
        End If

        lvwColumns.MainColumn.Text = lvwColumns.Text

    End Sub

    Private Sub lvwVariables_ColumnSorting(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinListView.ColumnSortingEventArgs) Handles lvwColumns.ColumnSorting

        ' Mirrors the list's column sorting in the combo's sort order.
        With cboColumn
            Select Case e.NewValue
                Case Infragistics.Win.UltraWinListView.Sorting.None
                    .SortStyle = Infragistics.Win.ValueListSortStyle.None
                Case Infragistics.Win.UltraWinListView.Sorting.Ascending
                    .SortStyle = Infragistics.Win.ValueListSortStyle.Ascending
                Case Infragistics.Win.UltraWinListView.Sorting.Descending
                    .SortStyle = Infragistics.Win.ValueListSortStyle.Descending
            End Select
        End With

    End Sub


    ''' <summary>
    ''' Scans columns from the left, and the first Indexed one wins. Its flag is cleared so it is
    ''' not found again by a later move. Reaching a column past the last data column, or running out
    ''' of columns, yields lastCol + 1. In A C E B D, E at index 2 is found and 2 is returned.
    ''' </summary>
    Private Function GetIndex() As Integer
        With m_Book.ActiveSheet
            ' Returns the column index that is suitable for moving a column into
            ' keeping the current positions of index columns.
            For Each col As FarPoint.Win.Spread.Column In .Columns
                If col.Index > .GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then
                    Return .GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
                End If
                If TypeOf col.Tag Is VSTValidation AndAlso CType(col.Tag, VSTValidation).Indexed Then
                    CType(col.Tag, VSTValidation).Indexed = False
                    Return col.Index
                End If
            Next
            Return .GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With

    End Function

End Class
