' Dialog that copies or moves a block of whole rows of a sheet to another row position. Load fills
' one-based source rows from the selection or the active row, and a zero-based destination just
' below the last data row. OK converts these values, grows the sheet if needed, copies or moves
' the rows, and deletes the rows a move leaves behind. It then activates the destination row and
' scrolls to it.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class frmRowCopy
    Dim m_SheetView As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Initial state of chkCopy, which decides between copying and moving.
    ''' </summary>
    Dim m_Copy As Boolean

#Region " Event Sub "
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim _Sheet As FarPoint.Win.Spread.SheetView
        Dim _FROM1, _FROM2, _TO As Integer

        _Sheet = Me.m_SheetView

        ' Source rows may be entered one-based in either order; rows 5 and 3 give start index 2
        ' and count 3.
        _FROM1 = Math.Min(CInt(Me.txtRow.Value), CInt(Me.txtRow2.Value)) - 1
        _FROM2 = Math.Abs(Me.txtRow2.Value - Me.txtRow.Value) + 1
        _TO = Me.txtTo.Value

        ' Grows the sheet so the block fits; destination 10 with 3 rows needs 13 rows.
        If _TO + _FROM2 > _Sheet.RowCount Then _Sheet.RowCount = _TO + _FROM2

        If Me.chkCopy.Checked = True Then
            ' Column arguments of -1 make the range span whole rows.
            _Sheet.CopyRange(_FROM1, -1, _TO, -1, _FROM2, -1, False)
        Else
            _Sheet.MoveRange(_FROM1, -1, _TO, -1, _FROM2, -1, False)
            ' The gap is how many source rows the destination does not overlap. Moving start 2,
            ' count 3 to 10 gives gap 3: rows 2 to 4 are removed, and the destination shifts up to
            ' 7 to follow the block. Moving start 5, count 3 to 4 gives gap 1 and removes row 7.
            Dim _Gap As Integer = Math.Min(_FROM2, Math.Abs(_TO - _FROM1))
            If _Gap > 0 Then
                If _TO > _FROM1 Then
                    _Sheet.Rows.Remove(_FROM1, _Gap)
                    _TO -= _Gap
                Else
                    _Sheet.Rows.Remove(_FROM1 + _FROM2 - _Gap, _Gap)
                End If
            End If
        End If

        _Sheet.SetActiveCell(_TO, 0, True)

        ' Scrolls the main form's active book so the new active row is centred vertically.
        frmMain.ActiveData.Book.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Center, FarPoint.Win.Spread.HorizontalPosition.Left)

        _Sheet = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmRowCopy_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True

        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmRowCopy_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True

        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmRowCopy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _Sheet As FarPoint.Win.Spread.SheetView
        Dim _Rng As FarPoint.Win.Spread.Model.CellRange

        _Sheet = Me.m_SheetView

        If _Sheet.GetSelection(0) Is Nothing Then
            Me.txtRow.Value = _Sheet.ActiveRowIndex + 1
            Me.txtRow2.Value = _Sheet.ActiveRowIndex + 1
        Else
            _Rng = _Sheet.GetSelection(0)

            ' A Row of -1 means the selection spans every row, so the active row is used instead.
            If _Rng.Row = -1 Then
                Me.txtRow.Value = _Sheet.ActiveRowIndex + 1
                Me.txtRow2.Value = _Sheet.ActiveRowIndex + 1
            Else
                Me.txtRow.Value = _Rng.Row + 1
                Me.txtRow2.Value = _Rng.Row + _Rng.RowCount
            End If
        End If

        ' Zero-based index just below the last row holding data, which OK uses directly as the
        ' destination index.
        Me.txtTo.Value = _Sheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        Me.txtRow.MaxValue = _Sheet.RowCount
        Me.txtRow2.MaxValue = _Sheet.RowCount
        Me.txtTo.MaxValue = _Sheet.RowCount

        _Sheet = Nothing

        Me.chkCopy.Checked = Me.m_Copy
    End Sub

#End Region
    Public Sub New(ByVal _Sheet As FarPoint.Win.Spread.SheetView, ByVal _Copy As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_SheetView = _Sheet
        Me.m_Copy = _Copy
    End Sub
End Class
