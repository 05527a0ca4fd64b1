' Copies one chosen data vector into a column of the active sheet of a book's spreadsheet. The
' constructor takes the vectors and the spread control from a book form, and Load reads them to
' list the vectors and the columns that hold data. OK writes the vector into either a new column
' after the last data column or a column added at the chosen column's index, then closes the
' dialog with OK, or with Cancel after logging an exception.
Imports System.Windows.Forms

Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView

Public Class frmVectorCopyToColumn
    Private m_Vectors As Dictionary(Of String, DataVector)
    Private m_Book As FpSpread

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Nothing is written unless a vector is selected.
        If lvwVector.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVector.Focus()
            Exit Sub
        End If

        Try
            Dim X As DataVector
            Dim newColumn As Column

            Me.Cursor = Cursors.WaitCursor
            ' Only the first selected item is used, and its Tag holds the DataVector stored by
            ' Load.
            X = lvwVector.SelectedItems.Item(0).Tag
            With m_Book
                With .ActiveSheet
                    ' Text typed in the combo that matches no item leaves SelectedItem empty,
                    ' which means a new column labelled with that text.
                    If cboColumn.SelectedItem Is Nothing Then
                        'allocate a new column
                        If .GetLastNonEmptyColumn(NonEmptyItemFlag.Data) = .Columns.Count - 1 Then
                            .Columns.Count += 1
                        End If
                        newColumn = .Columns(1 + .GetLastNonEmptyColumn(NonEmptyItemFlag.Data))
                        newColumn.Label = cboColumn.Text.Trim
                        newColumn.CellType = New CellType.NumberCellType
                    Else
                        'Existing Column
                        newColumn = cboColumn.SelectedItem.DataValue
                        .Columns.Add(newColumn.Index, 1)
                    End If

                    ' The row count only grows, so existing rows are kept when the vector is
                    ' shorter.
                    .RowCount = Math.Max(.RowCount, X.Length)
                    ' The vector's table is pasted as tab-separated text into the single target
                    ' column.
                    .SetClipValue(-1, newColumn.Index, -1, 1, New CenterSpace.NMath.Stats.DataFrame(X.Table).ToString(False, False, vbTab))
                    .SetActiveCell(0, newColumn.Index, True)
                End With
                .ShowActiveCell(VerticalPosition.Top, HorizontalPosition.Right)
            End With
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' Finally closes the form on both success and failure.
            Me.Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmVectorCopyToColumn_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The topic comes from the form name without "frm", which gives VectorCopyToColumn.htm.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmVectorCopyToColumn_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmVectorCopyToColumn_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lvwItem As UltraListViewItem
        For Each X As DataVector In m_Vectors.Values
            lvwItem = lvwVector.Items.Add("")
            lvwItem.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            lvwItem.Value = X.Text
            lvwItem.Tag = X
        Next
        If lvwVector.Items.Count > 0 Then
            ' Preselecting the first vector lets OK succeed without a click.
            lvwVector.SelectedItems.Add(lvwVector.Items(0))
        End If

        For Each cColumn As Column In m_Book.ActiveSheet.Columns
            ' The scan stops after the last data column, so only used columns are offered.
            If cColumn.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then
                Exit For
            End If
            Me.cboColumn.Items.Add(cColumn, cColumn.Label).Appearance.Image = ColumnGetImage(cColumn)
        Next
        cboColumn.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
    End Sub

    Private Sub cboColumn_Leave(sender As Object, e As EventArgs) Handles cboColumn.Leave
        cboColumn.Text = cboColumn.Text.Trim
    End Sub

    ''' <summary>
    ''' Load reads m_Vectors and m_Book, so both must be set here first.
    ''' </summary>
    Sub New(ByVal _ActiveData As frmBook)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_Vectors = _ActiveData.XData.Vectors
        m_Book = _ActiveData.Book
    End Sub
End Class
