' Stands in for the FarPoint spreadsheet library: borders, the formula bar text box and the search dialog.
Namespace FarPoint.Win
    Public Interface IBorder
    End Interface
End Namespace

Namespace FarPoint.Win.Spread
    ''' <summary>Formula bar: shows the active cell's formula or text and writes what is typed back into it.</summary>
    Public Class FormulaTextBox
        Inherits TextBox
        Private spread As FpSpread
        Public Sub Attach(spread As FpSpread)
            Detach()
            Me.spread = spread
            AddHandler spread.EnterCell, AddressOf Refresh2
            AddHandler spread.Change, AddressOf Refresh2
            Refresh2(Nothing, Nothing)
        End Sub
        Public Sub Detach()
            If spread Is Nothing Then Return
            RemoveHandler spread.EnterCell, AddressOf Refresh2
            RemoveHandler spread.Change, AddressOf Refresh2
            spread = Nothing
        End Sub
        Private Sub Refresh2(sender As Object, e As EventArgs)
            Dim sh = spread?.ActiveSheet
            If sh Is Nothing Then Return
            Dim c = sh.ActiveCell
            Text = If(c.Formula = "", c.Text, "=" & c.Formula)
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sh = spread?.ActiveSheet
            If e.KeyCode = Keys.Enter AndAlso sh IsNot Nothing Then
                spread.UndoManager.Begin("Edit")
                sh.RecordUndo(sh.ActiveRowIndex, sh.ActiveColumnIndex)
                sh.Data.SetText(sh.ActiveRowIndex, sh.ActiveColumnIndex, Text)
                spread.UndoManager.Commit()
                sh.OnDataChanged() : sh.RaiseCellChanged(sh.ActiveRowIndex, sh.ActiveColumnIndex)
                e.Handled = True : e.SuppressKeyPress = True : spread.Focus()
            End If
        End Sub
    End Class

    ''' <summary>Find dialog over a spreadsheet control: finds the next cell whose text contains the search string.</summary>
    Public Class SearchDialog
        Inherits Form
        Private ReadOnly spread As FpSpread
        Private ReadOnly txt As New TextBox With {.Left = 10, .Top = 12, .Width = 220}
        Private ReadOnly chkCase As New CheckBox With {.Left = 10, .Top = 40, .Width = 220, .Text = "Match case"}
        Private ReadOnly btn As New Button With {.Left = 240, .Top = 10, .Width = 80, .Text = "Find next"}
        Public Property SearchStrings As String() = New String() {}
        Sub New(spread As FpSpread)
            Me.spread = spread
            Text = "Find" : FormBorderStyle = FormBorderStyle.FixedToolWindow : ClientSize = New Size(330, 70)
            Controls.AddRange({txt, chkCase, btn})
            AcceptButton = btn
            AddHandler btn.Click, Sub()
                                      If txt.Text <> "" Then SearchStrings = {txt.Text}.Concat(SearchStrings.Where(Function(x) x <> txt.Text)).ToArray()
                                      SearchNext()
                                  End Sub
        End Sub
        Public Function SearchNext() As Boolean
            Dim sh = spread.ActiveSheet
            If sh Is Nothing OrElse SearchStrings.Length = 0 Then Return False
            Dim what = SearchStrings(0)
            Dim cmp = If(chkCase.Checked, StringComparison.CurrentCulture, StringComparison.CurrentCultureIgnoreCase)
            Dim nr = Math.Min(sh.RowCount, sh.Data.Grid.Count), nc = sh.ColumnCount
            Dim start = sh.ActiveRowIndex * nc + sh.ActiveColumnIndex
            For k = 1 To nr * nc
                Dim i = (start + k) Mod Math.Max(1, nr * nc)
                Dim r = i \ nc, c = i Mod nc
                If sh.Data.GetText(r, c).IndexOf(what, cmp) >= 0 Then
                    sh.SetActiveCell(r, c)
                    spread.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
                    Return True
                End If
            Next
            Return False
        End Function
    End Class
End Namespace
