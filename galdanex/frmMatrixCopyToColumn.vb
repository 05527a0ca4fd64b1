''' <summary>
''' Copies one matrix from the active book's collection into columns of the book's active
''' spreadsheet. The constructor takes the matrices and the spreadsheet from the passed book. Load
''' fills the matrix list, and fills the column box with the sheet's columns up to the last one
''' holding data. On OK the matrix either goes after the last data column or is inserted at the
''' chosen column. The sheet is then grown, the new columns are labelled, and the values are pasted
''' as tab-separated text.
''' </summary>
Public Class frmMatrixCopyToColumn

    Dim m_Matrices As Dictionary(Of String, DataMatrix)
    Dim m_Book As FarPoint.Win.Spread.FpSpread

    '[Common]

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwMatrix.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwMatrix.Focus()
        Else
            Try
                Dim _MatrixName As String
                Dim _MatrixData As DataMatrix
                Dim oColumn As FarPoint.Win.Spread.Column
                Dim Sheet As FarPoint.Win.Spread.SheetView

                Cursor = Cursors.WaitCursor

                ' Only the first selected item is used, and its Tag holds the matrix object that
                ' Load stored there.
                _MatrixData = lvwMatrix.SelectedItems(0).Tag
                _MatrixName = _MatrixData.Text
                Sheet = m_Book.ActiveSheet
                If cboColumn.SelectedItem Is Nothing Then
                    ' When the last data column is already the sheet's final column, one column is
                    ' added so the index one past it exists. For example, with 10 columns and data
                    ' up to index 9, the count becomes 11 and index 10 is the target.
                    If Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) = Sheet.Columns.Count - 1 Then
                        Sheet.Columns.Count += 1
                    End If
                    oColumn = Sheet.Columns(1 + Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data))
                    ' Text typed into the box that matches no listed column becomes the label
                    ' prefix instead of the matrix's own text.
                    If cboColumn.Text.Trim <> "" Then
                        _MatrixName = cboColumn.Text.Trim
                    End If
                Else
                    oColumn = cboColumn.SelectedItem.DataValue
                    ' Inserting as many new columns as the matrix has shifts the existing data at
                    ' and after the chosen column to the right rather than overwriting it.
                    Sheet.Columns.Add(oColumn.Index, _MatrixData.ColumnCount)
                End If
                ' This makes sure the sheet is wide and tall enough for the matrix. For example, a
                ' 3-column matrix placed at index 5 needs at least 8 columns.
                Sheet.ColumnCount = Math.Max(Sheet.ColumnCount, _MatrixData.ColumnCount + oColumn.Index)
                Sheet.RowCount = Math.Max(Sheet.RowCount, _MatrixData.RowCount)
                Sheet.Columns(oColumn.Index, oColumn.Index + _MatrixData.ColumnCount - 1).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()

                For i As Integer = 0 To _MatrixData.ColumnCount - 1
                    ' The candidate labels are prefix_1, prefix_2 and so on, each passed through
                    ' ColumnGetFreeLabel against the sheet's existing columns.
                    Sheet.Columns(oColumn.Index + i).Label = ColumnGetFreeLabel(Sheet.Columns, _MatrixName & "_" & (i + 1).ToString)
                Next i

                ' The table is turned into tab-separated text without header or row labels, so
                ' each value lands in one cell of the target columns.
                Sheet.SetClipValue(-1, oColumn.Index, -1, _MatrixData.ColumnCount, New CenterSpace.NMath.Stats.DataFrame(_MatrixData.Table).ToString(False, False, vbTab))
                Sheet.SetActiveCell(0, oColumn.Index, True)
                Sheet = Nothing

                m_Book.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Right)

                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Catch ex As Exception
                ' Any failure is logged and reported as Cancel, and the Finally block closes the
                ' dialog in both outcomes.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                WriteLogMessages(ex, Diagnostics.TraceEventType.Error)
            Finally
                Me.Close()
            End Try
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmMatrixCopyToColumn_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmMatrixCopyToColumn_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmMatrixCopyToColumn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Columns As FarPoint.Win.Spread.Columns
        Dim M As DataMatrix

        For Each M In Me.m_Matrices.Values
            With Me.lvwMatrix.Items.Add("")
                .Appearance.Image = My.Resources.VariableNumber2.ToBitmap
                .Value = M.Text
                .Tag = M
            End With
        Next
        If Me.lvwMatrix.Items.Count > 0 Then
            Me.lvwMatrix.SelectedItems.Add(Me.lvwMatrix.Items(0))
        End If

        Columns = CType(My.Forms.frmMain.ActiveMdiChild, frmBook).Book.ActiveSheet.Columns

        For Each Column As FarPoint.Win.Spread.Column In Me.m_Book.ActiveSheet.Columns
            ' This stops after the last column holding data, so trailing empty columns are not
            ' offered as insertion targets.
            If Column.Index > Me.m_Book.ActiveSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            With Me.cboColumn.Items.Add(Column, Column.Label)
                .Appearance.Image = ColumnGetImage(Column)
            End With
        Next

        Me.cboColumn.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
    End Sub

    Private Sub cboColumn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboColumn.Leave
        ' Trimming on leave keeps the shown text the same as the trimmed text that OK checks.
        Me.cboColumn.Text = Me.cboColumn.Text.Trim
    End Sub

    '[Initial]

    Sub New(ByVal _ActiveData As frmBook)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_Matrices = _ActiveData.XData.Matrices
        m_Book = _ActiveData.Book
    End Sub

End Class
