' Stands in for the FarPoint spreadsheet library: event argument classes and the undo manager.
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Class SpreadViewEventArgs
        Inherits EventArgs
        Public Property View As SheetView
        Public Property Cancel As Boolean
    End Class

    Public Class CellClickEventArgs
        Inherits SpreadViewEventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
        Public ReadOnly Property ColumnFooter As Boolean
        Sub New(view As SheetView, row As Integer, column As Integer, x As Integer, y As Integer, button As MouseButtons, columnHeader As Boolean, rowHeader As Boolean, Optional columnFooter As Boolean = False)
            Me.View = view : Me.Row = row : Me.Column = column : Me.X = x : Me.Y = y : Me.Button = button
            Me.ColumnHeader = columnHeader : Me.RowHeader = rowHeader : Me.ColumnFooter = columnFooter
        End Sub
    End Class

    Public Class ChangeEventArgs
        Inherits SpreadViewEventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Sub New(view As SheetView, row As Integer, column As Integer)
            Me.View = view : Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class EnterCellEventArgs
        Inherits ChangeEventArgs
        Sub New(view As SheetView, row As Integer, column As Integer)
            MyBase.New(view, row, column)
        End Sub
    End Class

    Public Class LeaveCellEventArgs
        Inherits ChangeEventArgs
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Sub New(view As SheetView, row As Integer, column As Integer, newRow As Integer, newColumn As Integer)
            MyBase.New(view, row, column)
            Me.NewRow = newRow : Me.NewColumn = newColumn
        End Sub
    End Class

    Public Class EditErrorEventArgs
        Inherits ChangeEventArgs
        Public ReadOnly Property EditError As EditError
        Sub New(view As SheetView, row As Integer, column As Integer, err As EditError)
            MyBase.New(view, row, column)
            EditError = err
        End Sub
    End Class

    Public Class ErrorEventArgs
        Inherits EventArgs
        Public ReadOnly Property Exception As Exception
        Sub New(ex As Exception)
            Exception = ex
        End Sub
    End Class

    Public Class AdvanceEventArgs
        Inherits EventArgs
        Public ReadOnly Property AdvanceNext As Boolean
        Public Property Cancel As Boolean
        Sub New(advanceNext As Boolean)
            Me.AdvanceNext = advanceNext
        End Sub
    End Class

    Public Class SelectionChangedEventArgs
        Inherits SpreadViewEventArgs
        Public ReadOnly Property Range As CellRange
        Sub New(view As SheetView, range As CellRange)
            Me.View = view : Me.Range = range
        End Sub
    End Class

    Public Class ClipboardPastingEventArgs
        Inherits SpreadViewEventArgs
        Public ReadOnly Property CellRange As CellRange
        Public Property Handled As Boolean
        Sub New(view As SheetView, range As CellRange)
            Me.View = view : CellRange = range
        End Sub
    End Class

    Public Class ClipboardPastedEventArgs
        Inherits SpreadViewEventArgs
        Public ReadOnly Property CellRange As CellRange
        Sub New(view As SheetView, range As CellRange)
            Me.View = view : CellRange = range
        End Sub
    End Class

    Public Class DragDropBlockEventArgs
        Inherits SpreadViewEventArgs
        Public Property Overwrite As Boolean = True
    End Class

    Public Class DragFillBlockEventArgs
        Inherits SpreadViewEventArgs
    End Class

    Public Class DragMoveCompletedEventArgs
        Inherits SpreadViewEventArgs
    End Class

    Public Class ColumnWidthChangedEventArgs
        Inherits SpreadViewEventArgs
        Public Property Header As Boolean = True
        Public Property Footer As Boolean
    End Class

    Public Class RowHeightChangedEventArgs
        Inherits SpreadViewEventArgs
        Public Property Header As Boolean
        Public Property Footer As Boolean
    End Class

    Public Class SheetTabClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property SheetTabIndex As Integer
        Public Property Cancel As Boolean
        Sub New(index As Integer)
            SheetTabIndex = index
        End Sub
    End Class

    Public Class PrintPreviewShowingEventArgs
        Inherits EventArgs
        Public ReadOnly Property PreviewDialog As Form
        Public ReadOnly Property PreviewControl As PrintPreviewControl
        Public Property Cancel As Boolean
        Sub New(dlg As Form, ctl As PrintPreviewControl)
            PreviewDialog = dlg : PreviewControl = ctl
        End Sub
    End Class

    Public Class SheetViewEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Sub New(row As Integer, column As Integer)
            Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class SheetViewPropertyChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property PropertyName As String
        Sub New(name As String)
            PropertyName = name
        End Sub
    End Class

    ''' <summary>One undoable action: the cells it changed, with their contents before and after.</summary>
    Friend Class UndoAction
        Public ReadOnly Name As String
        Friend ReadOnly Before As New Dictionary(Of Tuple(Of SheetView, Integer, Integer), CellData)
        Friend After As Dictionary(Of Tuple(Of SheetView, Integer, Integer), CellData)
        Sub New(name As String)
            Me.Name = name
        End Sub
        Public Overrides Function ToString() As String
            Return Name
        End Function
        Friend Sub Capture()
            After = Before.Keys.ToDictionary(Function(k) k, Function(k)
                                                                 Dim d = k.Item1.Data.GetCell(k.Item2, k.Item3, False)
                                                                 Return If(d Is Nothing, Nothing, d.Copy())
                                                             End Function)
        End Sub
        Friend Sub Restore(state As Dictionary(Of Tuple(Of SheetView, Integer, Integer), CellData))
            For Each kv In state
                kv.Key.Item1.Data.SetCell(kv.Key.Item2, kv.Key.Item3, If(kv.Value Is Nothing, Nothing, kv.Value.Copy()))
            Next
            ' Each sheet redraws and tells of the change once (its first cell), as an edit does.
            For Each g In state.Keys.GroupBy(Function(k) k.Item1)
                g.Key.OnDataChanged() : g.Key.RaiseCellChanged(g.First().Item2, g.First().Item3)
            Next
        End Sub
    End Class

    Public Class UndoManager
        Private ReadOnly undos As New List(Of UndoAction), redos As New List(Of UndoAction)
        Private current As UndoAction
        Private depth As Integer
        Public ReadOnly Property CanUndo As Boolean
            Get
                Return undos.Count > 0
            End Get
        End Property
        Public ReadOnly Property CanRedo As Boolean
            Get
                Return redos.Count > 0
            End Get
        End Property
        ''' <summary>Actions in order, the most recent last.</summary>
        Public ReadOnly Property UndoList As IList
            Get
                Return undos.ToArray()
            End Get
        End Property
        Public ReadOnly Property RedoList As IList
            Get
                Return redos.ToArray()
            End Get
        End Property
        Friend Sub Begin(name As String)
            If depth = 0 Then current = New UndoAction(name)
            depth += 1
        End Sub
        Friend Sub Record(sheet As SheetView, r As Integer, c As Integer)
            If current Is Nothing Then Return
            Dim k = Tuple.Create(sheet, r, c)
            If current.Before.ContainsKey(k) Then Return
            Dim d = sheet.Data.GetCell(r, c, False)
            current.Before(k) = If(d Is Nothing, Nothing, d.Copy())
        End Sub
        Friend Sub Commit()
            depth -= 1
            If depth > 0 Then Return
            depth = 0
            If current IsNot Nothing AndAlso current.Before.Count > 0 Then
                current.Capture() : undos.Add(current) : redos.Clear()
            End If
            current = Nothing
        End Sub
        Public Sub Undo()
            Undo(1)
        End Sub
        Public Sub Undo(count As Integer)
            For i = 1 To count
                If undos.Count = 0 Then Return
                Dim a = undos(undos.Count - 1) : undos.RemoveAt(undos.Count - 1)
                redos.Add(a) : a.Restore(a.Before)
            Next
        End Sub
        Public Sub Redo()
            Redo(1)
        End Sub
        Public Sub Redo(count As Integer)
            For i = 1 To count
                If redos.Count = 0 Then Return
                Dim a = redos(redos.Count - 1) : redos.RemoveAt(redos.Count - 1)
                undos.Add(a) : a.Restore(a.After)
            Next
        End Sub
        Public Sub Clear()
            undos.Clear() : redos.Clear()
        End Sub
    End Class
End Namespace
