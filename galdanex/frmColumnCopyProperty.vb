' Copies one spreadsheet column's cell settings onto one or more other columns while keeping each
' target's own values and header label. On load the form fills both the source combo and the
' target list with the active sheet's columns, stopping after the last column that holds data, and
' preselects the active column as the source. OK copies the whole source column over each target,
' puts back the saved values and label, and closes the form whatever the outcome.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices

Public Class frmColumnCopyProperty

    ''' <summary>
    ''' Spreadsheet control passed to the constructor; every read and edit goes through its active
    ''' sheet.
    ''' </summary>
    Private m_Book As FpSpread
    ''' <summary>
    ''' Active column captured at construction, used only to preselect the source in the combo.
    ''' </summary>
    Private m_ActiveColIndex As Integer


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Both a source and at least one target must be chosen; otherwise the user is prompted and
        ' the dialog stays open with focus on the missing choice.
        If cboColumn.SelectedItem Is Nothing Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            cboColumn.Focus()
            Exit Sub
        End If

        If lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Layout is suspended for the batch of copies and resumed in Finally, so a failure
            ' part way through does not leave the control frozen.
            m_Book.SuspendLayout()
            Dim selcols As List(Of Column)
            selcols = New List(Of Column)
            Dim _selindex As List(Of Integer)
            _selindex = New List(Of Integer)
            Dim copycolumns As Integer
            With m_Book.ActiveSheet
                .SuspendFormulaParsing()
                ' Source column index, read from the column object stored as the combo item's data
                ' value.
                copycolumns = CType(cboColumn.SelectedItem.DataValue, FarPoint.Win.Spread.Column).Index
                Dim _val As String
                Dim _lbl As String
                Dim i As Integer
                For Each it As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwColumns.SelectedItems
                    i = CType(it.Tag, FarPoint.Win.Spread.Column).Index
                    ' Save the target's whole-column contents and header text before the copy
                    ' overwrites them.
                    _val = .GetClip(-1, i, -1, 1)
                    _lbl = .Columns(i).Label

                    ' Copy every row of the source column onto the target with dataOnly False, so
                    ' formatting and cell settings come along with the data; the next two lines
                    ' restore the saved values and label, leaving only the settings changed.
                    ' Example: with source 2 and targets 4 and 5, both targets take column 2's
                    ' settings but keep their own numbers and headers.
                    .CopyRange(-1, copycolumns, -1, i, -1, 1, False)
                    .SetClip(-1, i, -1, 1, _val)
                    .Columns(i).Label = _lbl

                Next

                ' i still holds the last target handled, so the view moves to that column's first
                ' row.
                .SetActiveCell(0, i, True)
                .ResumeFormulaParsing()
            End With
            m_Book.ShowActiveCell(VerticalPosition.Top, HorizontalPosition.Right)
            ' The form is closed in every case; on error the result is Cancel and the exception is
            ' logged with an error sound.
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            m_Book.ResumeLayout()
            Me.Cursor = Cursors.Default
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColumnCopy_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help mode; the topic file is the form's Name with
        ' frm removed plus .htm, so a form named frmColumnCopyProperty opens
        ' ColumnCopyProperty.htm.
        e.Cancel = True
        GaldaNex.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnCopy_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        GaldaNex.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Public Sub New(ByVal _book As FpSpread)

        ' This call is required by the designer.
        InitializeComponent()
        m_ActiveColIndex = _book.ActiveSheet.ActiveColumnIndex
        m_Book = _book

    End Sub

    Private Sub frmColumnCopy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        For Each column As Column In m_Book.ActiveSheet.Columns
            ' Columns past the last one holding data end the loop, so the list and combo hold the
            ' same columns in sheet order and a combo index equals the column index.
            If column.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem
            item = lvwColumns.Items.Add("")
            item.Appearance.Image = GaldaNex.ColumnGetImage(column)

            item.Value = column.Label
            item.Tag = column
            cboColumn.Items.Add(column, column.Label).Appearance.Image = GaldaNex.ColumnGetImage(column)
        Next

        cboColumn.AutoCompleteMode = GaldaNex.OptionData.AdvancedColumnAutoComplete
        ' Preselect the active column as the source, relying on that index match.
        If cboColumn.Items.Count > 0 Then cboColumn.SelectedIndex = m_ActiveColIndex
        lvwColumns.MainColumn.Text = lvwColumns.Text

    End Sub

    ''' <summary>
    ''' Keeps the source combo sorted the same way as the target list whenever the user sorts the
    ''' list.
    ''' </summary>
    Private Sub lvwVariables_ColumnSorting(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ColumnSortingEventArgs) Handles lvwColumns.ColumnSorting
        With cboColumn
            Select Case e.NewValue
                Case Infragistics.Win.UltraWinListView.Sorting.Ascending
                    .SortStyle = Infragistics.Win.ValueListSortStyle.Ascending
                Case Infragistics.Win.UltraWinListView.Sorting.Descending
                    .SortStyle = Infragistics.Win.ValueListSortStyle.Descending
                Case Infragistics.Win.UltraWinListView.Sorting.None
                    .SortStyle = Infragistics.Win.ValueListSortStyle.None
            End Select

        End With

    End Sub


End Class
