' Stands in for the FarPoint spreadsheet library: SheetView, a sheet of cells with headers, selection,
' row/column insertion and removal, clipboard text, sorting and text/XML/HTML files.
Imports System.IO
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread.Model
    Public Class CellRange
        Public Property Row As Integer
        Public Property Column As Integer
        Public Property RowCount As Integer
        Public Property ColumnCount As Integer
        Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row : Me.Column = column : Me.RowCount = rowCount : Me.ColumnCount = columnCount
        End Sub
        Public Function Contains(r As Integer, c As Integer) As Boolean
            Return (Row < 0 OrElse (r >= Row AndAlso r < Row + RowCount)) AndAlso (Column < 0 OrElse (c >= Column AndAlso c < Column + ColumnCount))
        End Function
        Public Overrides Function ToString() As String
            Return String.Format("{0},{1},{2},{3}", Row, Column, RowCount, ColumnCount)
        End Function
    End Class
End Namespace

Namespace FarPoint.Win.Spread

    Public Class SheetView
        Inherits Component
        Implements ISupportInitialize

        Friend Data As CellStore
        Private mColumnHeader As ColumnHeader, mRowHeader As RowHeader, mFooter As ColumnFooter, mCorner As SheetCorner
        Friend Selections As New List(Of CellRange)
        Friend Owner As FpSpread

        Sub New()
            Reset()
        End Sub
        Sub New(name As String)
            Me.New()
            SheetName = name
        End Sub

        Public Sub Reset()
            Data = New CellStore(Me) With {.IsData = True, .RowCount = 500, .ColumnCount = 26}
            mColumnHeader = New ColumnHeader(Me, New CellStore(Me, Nothing, Data.ColInfos) With {.RowCount = 1, .ColumnCount = Data.ColumnCount})
            mRowHeader = New RowHeader(Me, New CellStore(Me, Data.RowInfos, Nothing) With {.RowCount = Data.RowCount, .ColumnCount = 1})
            mRowHeader.Store.DefaultCol.Size = 40
            mFooter = New ColumnFooter(Me, New CellStore(Me, Nothing, Data.ColInfos) With {.RowCount = 1, .ColumnCount = Data.ColumnCount})
            mCorner = New SheetCorner(Me, New CellStore(Me) With {.RowCount = 1, .ColumnCount = 1})
            LinkDefaults()
            Selections.Clear()
            ActiveRowIndex = 0 : ActiveColumnIndex = 0
            DefaultStyle = New StyleInfo
            AlternatingRows = New AlternatingRows
            PrintInfo = New PrintInfo
            TitleInfo = New TitleInfo
            OnDataChanged()
        End Sub

        ''' <summary>Header stores share the row or column defaults of the data area they run along.</summary>
        Private Sub LinkDefaults()
            mColumnHeader.Store.DefaultCol = Data.DefaultCol : mFooter.Store.DefaultCol = Data.DefaultCol
            mRowHeader.Store.DefaultRow = Data.DefaultRow
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- plain settings ----
        Private mName As String = "Sheet1"
        Public Property SheetName As String
            Get
                Return mName
            End Get
            Set(v As String)
                If v = mName Then Return
                ' A name that another sheet of the same book holds (in any case) is refused.
                If Owner IsNot Nothing AndAlso Owner.Sheets.Contains(Me) AndAlso Owner.Sheets.Any(Function(s) s IsNot Me AndAlso String.Equals(s.SheetName, v, StringComparison.OrdinalIgnoreCase)) Then Throw New ArgumentException("The book already holds a sheet named """ & v & """.")
                mName = v : RaiseEvent PropertyChanged(Me, New SheetViewPropertyChangeEventArgs("SheetName")) : OnDataChanged()
            End Set
        End Property
        Public Event CellChanged As EventHandler(Of SheetViewEventArgs)
        Public Event ColumnChanged As EventHandler(Of SheetViewEventArgs)
        Public Event RowChanged As EventHandler(Of SheetViewEventArgs)
        Public Event PropertyChanged As EventHandler(Of SheetViewPropertyChangeEventArgs)
        Friend Sub RaiseCellChanged(r As Integer, c As Integer)
            RaiseEvent CellChanged(Me, New SheetViewEventArgs(r, c))
        End Sub
        Friend Sub RaiseRowChanged(r As Integer)
            RaiseEvent RowChanged(Me, New SheetViewEventArgs(r, -1))
        End Sub
        Friend Sub RaiseColumnChanged(c As Integer)
            RaiseEvent ColumnChanged(Me, New SheetViewEventArgs(-1, c))
        End Sub
        Public Property ReferenceStyle As ReferenceStyle = ReferenceStyle.A1
        Public Property AlternatingRows As AlternatingRows
        Public Property ShowRowSelector As Boolean
        Public Property DefaultStyle As StyleInfo
        Public Property PrintInfo As PrintInfo
        Public Property TitleInfo As TitleInfo
        Public Property GroupBarInfo As New GroupBarInfo
        Public Property HorizontalGridLine As New GridLine(GridLineType.Flat, Color.LightGray)
        Public Property VerticalGridLine As New GridLine(GridLineType.Flat, Color.LightGray)
        Public Property ZoomFactor As Single = 1.0F
        Public Property OperationMode As OperationMode
        Public Property FrozenRowCount As Integer
        Public Property FrozenColumnCount As Integer
        Public Property Protect As Boolean
        Public Property Visible As Boolean = True
        Public Property AutoCalculation As Boolean = True
        Public Property AutoUpdateNotes As Boolean
        Public Property SelectionBackColor As Color = Color.FromArgb(80, 51, 153, 255)
        Public Property SelectionForeColor As Color = Color.Empty
        Public Property LockBackColor As Color = Color.Empty
        Public Property LockForeColor As Color = Color.Empty
        Public Property GrayAreaBackColor As Color = SystemColors.ControlDark
        Public Property DataAutoCellTypes As Boolean = True
        Public Property DataAutoSizeColumns As Boolean = True
        Private mSource As Object
        ''' <summary>A DataTable (or DataView, DataSet): its columns and rows are loaded into the sheet; edits are written back.</summary>
        Public Property DataSource As Object
            Get
                Return mSource
            End Get
            Set(v As Object)
                mSource = v
                Dim t = SourceTable()
                If t Is Nothing Then Return
                RowCount = 0 : ColumnCount = 0
                ColumnCount = t.Columns.Count : RowCount = t.Rows.Count
                For c = 0 To t.Columns.Count - 1
                    mColumnHeader.Store.GetCell(mColumnHeader.AutoTextRow, c, True).Value = t.Columns(c).ColumnName
                    For r = 0 To t.Rows.Count - 1
                        Dim x = t.Rows(r)(c)
                        If x IsNot Nothing AndAlso Not TypeOf x Is DBNull Then Data.GetCell(r, c, True).Value = x
                    Next
                Next
                OnDataChanged()
            End Set
        End Property
        Private Function SourceTable() As DataTable
            If TypeOf mSource Is DataTable Then Return CType(mSource, DataTable)
            If TypeOf mSource Is DataView Then Return CType(mSource, DataView).Table
            If TypeOf mSource Is DataSet AndAlso CType(mSource, DataSet).Tables.Count > 0 Then Return CType(mSource, DataSet).Tables(0)
            Return Nothing
        End Function
        Friend Sub PushToSource(r As Integer, c As Integer)
            Dim t = SourceTable()
            If t Is Nothing OrElse c >= t.Columns.Count Then Return
            Try
                While r >= t.Rows.Count : t.Rows.Add(t.NewRow()) : End While
                Dim v = Data.GetValue(r, c)
                t.Rows(r)(c) = If(v Is Nothing, CObj(DBNull.Value), Convert.ChangeType(v, t.Columns(c).DataType, Globalization.CultureInfo.CurrentCulture))
            Catch
            End Try
        End Sub
        Public Property Tag As Object
        Public Property AllowNoteEdit As Boolean = True
        Public Property NoteIndicatorColor As Color = Color.Red
        Public Property NoteIndicatorPosition As NoteIndicatorPosition
        Public Property RangeGroupBackgroundColor As Color

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Data)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Data)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Data)
            End Get
        End Property
        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Return mColumnHeader
            End Get
        End Property
        Public ReadOnly Property RowHeader As RowHeader
            Get
                Return mRowHeader
            End Get
        End Property
        Public ReadOnly Property ColumnFooter As ColumnFooter
            Get
                Return mFooter
            End Get
        End Property
        Public ReadOnly Property SheetCorner As SheetCorner
            Get
                Return mCorner
            End Get
        End Property
        Public Property ColumnHeaderVisible As Boolean
            Get
                Return mColumnHeader.Visible
            End Get
            Set(v As Boolean)
                mColumnHeader.Visible = v : OnDataChanged()
            End Set
        End Property
        Public Property RowHeaderVisible As Boolean
            Get
                Return mRowHeader.Visible
            End Get
            Set(v As Boolean)
                mRowHeader.Visible = v : OnDataChanged()
            End Set
        End Property
        Public Property ColumnFooterVisible As Boolean
            Get
                Return mFooter.Visible
            End Get
            Set(v As Boolean)
                mFooter.Visible = v : OnDataChanged()
            End Set
        End Property
        Public ReadOnly Property Parent As FpSpread
            Get
                Return Owner
            End Get
        End Property
        Public ReadOnly Property FpSpread As FpSpread
            Get
                Return Owner
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return Data.RowCount
            End Get
            Set(v As Integer)
                Data.SetRowCount(v) : mRowHeader.Store.SetRowCount(v)
                If ActiveRowIndex >= v Then ActiveRowIndex = Math.Max(0, v - 1)
                OnDataChanged()
            End Set
        End Property
        Public Property ColumnCount As Integer
            Get
                Return Data.ColumnCount
            End Get
            Set(v As Integer)
                Data.SetColCount(v) : mColumnHeader.Store.SetColCount(v) : mFooter.Store.SetColCount(v)
                If ActiveColumnIndex >= v Then ActiveColumnIndex = Math.Max(0, v - 1)
                OnDataChanged()
            End Set
        End Property

        ' ---- active cell and selection ----
        Public Property ActiveRowIndex As Integer
        Public Property ActiveColumnIndex As Integer
        Public ReadOnly Property ActiveCell As Cell
            Get
                Return Cells(ActiveRowIndex, ActiveColumnIndex)
            End Get
        End Property
        Public ReadOnly Property ActiveColumn As Column
            Get
                Return Columns(ActiveColumnIndex)
            End Get
        End Property
        Public ReadOnly Property ActiveRow As Row
            Get
                Return Rows(ActiveRowIndex)
            End Get
        End Property
        Public Sub SetActiveCell(row As Integer, column As Integer)
            SetActiveCell(row, column, True)
        End Sub
        Public Sub SetActiveCell(row As Integer, column As Integer, clearSelection As Boolean)
            ActiveRowIndex = Math.Max(0, Math.Min(row, RowCount - 1)) : ActiveColumnIndex = Math.Max(0, Math.Min(column, ColumnCount - 1))
            If clearSelection Then Selections.Clear()
            OnDataChanged()
        End Sub
        Public ReadOnly Property SelectionCount As Integer
            Get
                Return Selections.Count
            End Get
        End Property
        Public Function GetSelection(index As Integer) As CellRange
            If index < 0 OrElse index >= Selections.Count Then Return Nothing
            Return Selections(index)
        End Function
        Public Function GetSelections() As CellRange()
            Return Selections.ToArray()
        End Function
        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Selections.Add(New CellRange(row, column, rowCount, columnCount))
            OnDataChanged()
        End Sub
        ''' <summary>A selection made by the user: unlike one added in code, it raises the spread's SelectionChanged.</summary>
        Friend Sub SelectRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            AddSelection(row, column, rowCount, columnCount)
            Owner?.RaiseSelectionChanged(Me, Selections(Selections.Count - 1))
        End Sub
        Public Sub RemoveSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Selections.RemoveAll(Function(s) s.Row = row AndAlso s.Column = column AndAlso s.RowCount = rowCount AndAlso s.ColumnCount = columnCount)
            OnDataChanged()
        End Sub
        Public Sub ClearSelection()
            Selections.Clear() : OnDataChanged()
        End Sub
        Public Function IsSelected(row As Integer, column As Integer) As Boolean
            Return Selections.Any(Function(s) s.Contains(row, column))
        End Function
        ''' <summary>The selected range, or the active cell when nothing is selected.</summary>
        Friend Function CurrentRange() As CellRange
            If Selections.Count > 0 Then
                Dim s = Selections(Selections.Count - 1)
                Dim r = If(s.Row < 0, 0, s.Row), c = If(s.Column < 0, 0, s.Column)
                Return New CellRange(r, c, If(s.Row < 0, RowCount, s.RowCount), If(s.Column < 0, ColumnCount, s.ColumnCount))
            End If
            Return New CellRange(ActiveRowIndex, ActiveColumnIndex, 1, 1)
        End Function

        ' ---- values ----
        Public Function GetValue(row As Integer, column As Integer) As Object
            Return Data.GetValue(row, column)
        End Function
        Public Sub SetValue(row As Integer, column As Integer, value As Object)
            Cells(row, column).Value = value
        End Sub
        Public Function GetText(row As Integer, column As Integer) As String
            Return Data.GetText(row, column)
        End Function
        Public Sub SetText(row As Integer, column As Integer, value As String)
            Cells(row, column).Text = value
        End Sub
        ' Row and column -1 together name the sheet itself.
        Private sheetTag As Object
        Public Function GetTag(row As Integer, column As Integer) As Object
            If row < 0 AndAlso column < 0 Then Return sheetTag
            Return Cells(row, column).Tag
        End Function
        Public Sub SetTag(row As Integer, column As Integer, value As Object)
            If row < 0 AndAlso column < 0 Then sheetTag = value : Return
            Cells(row, column).Tag = value
        End Sub
        Public Function GetClip(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer) As String
            Return Data.GetClip(row, column, rowCount, columnCount, True)
        End Function
        Public Function GetClipValue(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer) As String
            Return Data.GetClip(row, column, rowCount, columnCount, False)
        End Function
        Public Sub SetClip(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, value As String)
            Data.SetClip(row, column, rowCount, columnCount, value, True) : OnDataChanged()
        End Sub
        Public Sub SetClipValue(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, value As String)
            Data.SetClip(row, column, rowCount, columnCount, value, False) : OnDataChanged()
        End Sub
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            If row < 0 Then row = 0 : rowCount = Me.RowCount
            If column < 0 Then column = 0 : columnCount = Me.ColumnCount
            For r = row To row + rowCount - 1
                For c = column To column + columnCount - 1
                    RecordUndo(r, c)
                    Dim d = Data.GetCell(r, c, False)
                    If d Is Nothing Then Continue For
                    If dataOnly Then d.Value = Nothing : d.Formula = Nothing Else Data.SetCell(r, c, Nothing)
                Next
            Next
            OnDataChanged()
        End Sub
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            ClearRange(row, column, rowCount, columnCount, False)
        End Sub

        Public Function GetLastNonEmptyRow(flags As NonEmptyItemFlag) As Integer
            For r = Math.Min(Data.Grid.Count, RowCount) - 1 To 0 Step -1
                Dim row = Data.Grid(r)
                If row Is Nothing Then Continue For
                For c = Math.Min(row.Count, ColumnCount) - 1 To 0 Step -1
                    If NonEmpty(r, c, flags) Then Return r
                Next
            Next
            Return -1
        End Function
        Public Function GetLastNonEmptyColumn(flags As NonEmptyItemFlag) As Integer
            Dim last = -1
            For r = 0 To Math.Min(Data.Grid.Count, RowCount) - 1
                Dim row = Data.Grid(r)
                If row Is Nothing Then Continue For
                For c = Math.Min(row.Count, ColumnCount) - 1 To last + 1 Step -1
                    If NonEmpty(r, c, flags) Then last = c : Exit For
                Next
            Next
            Return last
        End Function
        Public Function GetLastNonEmptyRow() As Integer
            Return GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        End Function
        Public Function GetLastNonEmptyColumn() As Integer
            Return GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
        End Function
        Private Function NonEmpty(r As Integer, c As Integer, flags As NonEmptyItemFlag) As Boolean
            Dim d = Data.GetCell(r, c, False)
            If d Is Nothing Then Return False
            If (flags And NonEmptyItemFlag.Data) <> 0 AndAlso Not Data.IsEmptyCell(r, c) Then Return True
            If (flags And NonEmptyItemFlag.Tag) <> 0 AndAlso d.Tag IsNot Nothing Then Return True
            If (flags And NonEmptyItemFlag.Style) <> 0 AndAlso (d.CellType IsNot Nothing OrElse Not d.BackColor.IsEmpty OrElse d.Font IsNot Nothing) Then Return True
            Return False
        End Function

        ' ---- rows and columns ----
        Friend Sub AddRows(row As Integer, count As Integer)
            If count <= 0 Then Return
            row = Math.Max(0, Math.Min(row, RowCount))
            Data.InsertRows(row, count) : mRowHeader.Store.InsertRows(row, count)
            OnDataChanged()
        End Sub
        Public Sub RemoveRows(row As Integer, count As Integer)
            If count <= 0 OrElse row < 0 OrElse row >= RowCount Then Return
            count = Math.Min(count, RowCount - row)
            Data.RemoveRows(row, count) : mRowHeader.Store.RemoveRows(row, count)
            If ActiveRowIndex >= RowCount Then ActiveRowIndex = Math.Max(0, RowCount - 1)
            Selections.Clear()
            OnDataChanged()
        End Sub
        Friend Sub AddColumns(column As Integer, count As Integer)
            If count <= 0 Then Return
            column = Math.Max(0, Math.Min(column, ColumnCount))
            Data.InsertCols(column, count) : mColumnHeader.Store.InsertCols(column, count) : mFooter.Store.InsertCols(column, count)
            OnDataChanged()
        End Sub
        Public Sub RemoveColumns(column As Integer, count As Integer)
            If count <= 0 OrElse column < 0 OrElse column >= ColumnCount Then Return
            count = Math.Min(count, ColumnCount - column)
            Data.RemoveCols(column, count) : mColumnHeader.Store.RemoveCols(column, count) : mFooter.Store.RemoveCols(column, count)
            If ActiveColumnIndex >= ColumnCount Then ActiveColumnIndex = Math.Max(0, ColumnCount - 1)
            Selections.Clear()
            OnDataChanged()
        End Sub
        Private Shared Sub MoveItem(Of T)(list As List(Of T), from As Integer, dest As Integer)
            While list.Count <= Math.Max(from, dest) : list.Add(Nothing) : End While
            Dim x = list(from) : list.RemoveAt(from) : list.Insert(dest, x)
        End Sub
        ''' <summary>
        ''' The moveFormulas argument is ignored in this stub: only cells and column settings move.
        ''' The library's MoveColumn uses this argument to decide how formulas are carried along
        ''' with the moved column.
        ''' </summary>
        Public Sub MoveColumn(fromIndex As Integer, toIndex As Integer, moveFormulas As Boolean)
            If fromIndex = toIndex Then Return
            For Each st In {Data, mColumnHeader.Store, mFooter.Store}
                For Each row In st.Grid
                    If row IsNot Nothing Then MoveItem(row, fromIndex, toIndex)
                Next
            Next
            MoveItem(Data.ColInfos, fromIndex, toIndex)
            OnDataChanged()
        End Sub
        Public Sub MoveColumn(fromIndex As Integer, toIndex As Integer, count As Integer, moveFormulas As Boolean)
            For i = 0 To count - 1
                If toIndex < fromIndex Then MoveColumn(fromIndex + i, toIndex + i, moveFormulas) Else MoveColumn(fromIndex, toIndex + count - 1, moveFormulas)
            Next
        End Sub
        ''' <summary>
        ''' The moveFormulas argument is ignored in this stub: only cells, header cells and row
        ''' settings move. The library's MoveRow uses this argument to decide how formulas are
        ''' carried along with the moved row.
        ''' </summary>
        Public Sub MoveRow(fromIndex As Integer, toIndex As Integer, moveFormulas As Boolean)
            If fromIndex = toIndex Then Return
            MoveItem(Data.Grid, fromIndex, toIndex) : MoveItem(mRowHeader.Store.Grid, fromIndex, toIndex) : MoveItem(Data.RowInfos, fromIndex, toIndex)
            OnDataChanged()
        End Sub
        Public Sub MoveRow(fromIndex As Integer, toIndex As Integer, count As Integer, moveFormulas As Boolean)
            For i = 0 To count - 1
                If toIndex < fromIndex Then MoveRow(fromIndex + i, toIndex + i, moveFormulas) Else MoveRow(fromIndex, toIndex + count - 1, moveFormulas)
            Next
        End Sub
        Public Sub Move(fromRow As Integer, fromColumn As Integer, toRow As Integer, toColumn As Integer, rowCount As Integer, columnCount As Integer)
            Copy(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, True)
        End Sub
        Public Sub Copy(fromRow As Integer, fromColumn As Integer, toRow As Integer, toColumn As Integer, rowCount As Integer, columnCount As Integer, Optional clearSource As Boolean = False)
            Dim tmp(rowCount - 1, columnCount - 1) As CellData
            For r = 0 To rowCount - 1
                For c = 0 To columnCount - 1
                    Dim d = Data.GetCell(fromRow + r, fromColumn + c, False)
                    tmp(r, c) = If(d Is Nothing, Nothing, d.Copy())
                Next
            Next
            If clearSource Then
                For r = 0 To rowCount - 1
                    For c = 0 To columnCount - 1
                        RecordUndo(fromRow + r, fromColumn + c) : Data.SetCell(fromRow + r, fromColumn + c, Nothing)
                    Next
                Next
            End If
            For r = 0 To rowCount - 1
                For c = 0 To columnCount - 1
                    RecordUndo(toRow + r, toColumn + c) : Data.SetCell(toRow + r, toColumn + c, tmp(r, c))
                Next
            Next
            OnDataChanged()
        End Sub

        ' ---- sorting ----
        Public Function SortRows(column As Integer, ascending As Boolean, showIndicator As Boolean) As Boolean
            ' In this stub, showIndicator is never used, so no sort indicator is drawn on the
            ' column header. The library shows one when this argument is True.
            Return SortRows(0, RowCount, New SortInfo() {New SortInfo(column, ascending)})
        End Function
        Public Function SortRows(row As Integer, count As Integer, sortInfo As SortInfo()) As Boolean
            Dim last = Math.Min(row + count, Math.Min(RowCount, Data.Grid.Count)) - 1
            If last <= row Then Return True
            Dim idx = Enumerable.Range(row, last - row + 1).ToList()
            Dim cmp = Function(a As Integer, b As Integer) As Integer
                          For Each si In sortInfo
                              Dim va = Data.GetValue(a, si.Index), vb = Data.GetValue(b, si.Index)
                              Dim x = CompareValues(va, vb)
                              If x <> 0 Then Return If(si.Ascending OrElse IsBlank(va) OrElse IsBlank(vb), x, -x)
                          Next
                          Return a.CompareTo(b)
                      End Function
            idx.Sort(Function(a, b) cmp(a, b))
            Dim g = idx.Select(Function(i) Data.Grid(i)).ToList()
            Dim h = idx.Select(Function(i) If(i < mRowHeader.Store.Grid.Count, mRowHeader.Store.Grid(i), Nothing)).ToList()
            Dim ri = idx.Select(Function(i) Data.PeekRow(i)).ToList()
            For k = 0 To g.Count - 1
                Data.Grid(row + k) = g(k)
                While mRowHeader.Store.Grid.Count <= row + k : mRowHeader.Store.Grid.Add(Nothing) : End While
                mRowHeader.Store.Grid(row + k) = h(k)
                While Data.RowInfos.Count <= row + k : Data.RowInfos.Add(Nothing) : End While
                Data.RowInfos(row + k) = ri(k)
            Next
            OnDataChanged()
            Return True
        End Function
        Friend Shared Function IsBlank(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "")
        End Function
        Friend Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim ea = a Is Nothing OrElse TypeOf a Is DBNull OrElse (TypeOf a Is String AndAlso CStr(a) = "")
            Dim eb = b Is Nothing OrElse TypeOf b Is DBNull OrElse (TypeOf b Is String AndAlso CStr(b) = "")
            If ea OrElse eb Then Return If(ea And eb, 0, If(ea, 1, -1))
            Dim da As Double, db As Double
            Dim na = Calc.TryNum(a, da), nb = Calc.TryNum(b, db)
            If na AndAlso nb Then Return da.CompareTo(db)
            If na Then Return -1
            If nb Then Return 1
            Return String.Compare(a.ToString, b.ToString, StringComparison.CurrentCultureIgnoreCase)
        End Function

        ' ---- spans ----

        ' ---- clipboard ----
        ''' <summary>Last copied text, used when the system clipboard gives nothing back (no clipboard owner under X).</summary>
        Friend Shared LastClip As String
        Public Sub ClipboardCopy()
            Dim cr = CurrentRange()
            LastClip = GetClip(cr.Row, cr.Column, cr.RowCount, cr.ColumnCount)
            Try
                Clipboard.SetText(LastClip)
            Catch
            End Try
        End Sub
        Public Sub ClipboardCut()
            ClipboardCopy()
            Dim cr = CurrentRange()
            Owner?.UndoManager.Begin("Cut")
            ClearRange(cr.Row, cr.Column, cr.RowCount, cr.ColumnCount, True)
            Owner?.UndoManager.Commit()
        End Sub
        Public Sub ClipboardPaste()
            ClipboardPaste(ClipboardPasteOptions.All)
        End Sub
        ''' <summary>
        ''' In this stub, options has no effect: the clipboard text is always pasted as it stands.
        ''' The library uses this argument to limit the paste to values, formatting, formulas or
        ''' plain strings.
        ''' </summary>
        Public Sub ClipboardPaste(options As ClipboardPasteOptions)
            Dim t As String = Nothing
            Try
                t = Clipboard.GetText()
            Catch
            End Try
            If String.IsNullOrEmpty(t) Then t = LastClip
            If String.IsNullOrEmpty(t) Then Return
            Dim cr = CurrentRange()
            Dim lines = t.Replace(vbCrLf, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
            Dim nc = lines.Max(Function(l) l.Split(ChrW(9)).Length)
            Dim rng As New CellRange(cr.Row, cr.Column, lines.Length, nc)
            If Owner IsNot Nothing Then
                Dim ev As New ClipboardPastingEventArgs(Me, rng)
                Owner.RaisePasting(ev)
                If ev.Cancel OrElse ev.Handled Then Return
            End If
            Owner?.UndoManager.Begin("Paste")
            If cr.Row + lines.Length > RowCount Then RowCount = cr.Row + lines.Length
            If cr.Column + nc > ColumnCount Then ColumnCount = cr.Column + nc
            For r = 0 To lines.Length - 1
                For c = 0 To nc - 1 : RecordUndo(cr.Row + r, cr.Column + c) : Next
            Next
            SetClip(cr.Row, cr.Column, lines.Length, nc, t)
            Owner?.UndoManager.Commit()
            Owner?.RaisePasted(New ClipboardPastedEventArgs(Me, rng))
        End Sub

        ' ---- formulas ----
        Friend EvalDepth As Integer
        Friend Function Evaluate(formula As String, r As Integer, c As Integer, Optional dr As Integer = 0, Optional dc As Integer = 0) As Object
            If EvalDepth > 64 Then Return "#REF!"
            EvalDepth += 1
            Try
                Return New Calc(Me, r, c, dr, dc).Run(formula)
            Catch ex As DivideByZeroException
                Return "#DIV/0!"
            Catch ex As FormatException
                Return "#NAME?"
            Catch ex As Exception
                Return "#VALUE!"
            Finally
                EvalDepth -= 1
            End Try
        End Function

        ' ---- undo and repaint ----
        Friend Sub RecordUndo(r As Integer, c As Integer)
            Owner?.UndoManager.Record(Me, r, c)
        End Sub
        Friend Sub OnDataChanged()
            Owner?.SheetChanged(Me)
        End Sub

        Public Function Clone() As SheetView
            Dim s As New SheetView(SheetName)
            s.CopyFrom(Me)
            Return s
        End Function
        Friend Sub CopyFrom(src As SheetView)
            Dim cpStore = Sub(dst As CellStore, st As CellStore)
                              dst.Grid = st.Grid.Select(Function(rw) If(rw Is Nothing, Nothing, rw.Select(Function(d) If(d Is Nothing, Nothing, d.Copy())).ToList())).ToList()
                              If dst.OwnsRows Then dst.RowInfos.Clear() : dst.RowInfos.AddRange(st.RowInfos.Select(Function(x) If(x Is Nothing, Nothing, x.Copy())))
                              If dst.OwnsCols Then dst.ColInfos.Clear() : dst.ColInfos.AddRange(st.ColInfos.Select(Function(x) If(x Is Nothing, Nothing, x.Copy())))
                              dst.RowCount = st.RowCount : dst.ColumnCount = st.ColumnCount
                              dst.DefaultRow = st.DefaultRow.Copy() : dst.DefaultCol = st.DefaultCol.Copy()
                          End Sub
            cpStore(Data, src.Data) : cpStore(mColumnHeader.Store, src.mColumnHeader.Store)
            cpStore(mRowHeader.Store, src.mRowHeader.Store) : cpStore(mFooter.Store, src.mFooter.Store)
            LinkDefaults()
            mColumnHeader.Visible = src.mColumnHeader.Visible : mRowHeader.Visible = src.mRowHeader.Visible : mFooter.Visible = src.mFooter.Visible
            mColumnHeader.AutoText = src.mColumnHeader.AutoText : mRowHeader.AutoText = src.mRowHeader.AutoText
            ReferenceStyle = src.ReferenceStyle : DefaultStyle = src.DefaultStyle
            ActiveRowIndex = src.ActiveRowIndex : ActiveColumnIndex = src.ActiveColumnIndex
            Tag = src.Tag : Protect = src.Protect : OperationMode = src.OperationMode
        End Sub

        ' ---- files ----
        Public Function SaveTextFile(fileName As String, flags As TextFileFlags, headers As IncludeHeaders, rowDelimiter As String, columnDelimiter As String, cellDelimiter As String) As Boolean
            File.WriteAllText(fileName, TextIO.ToText(Me, flags, headers, rowDelimiter, columnDelimiter, cellDelimiter), System.Text.Encoding.UTF8)
            Return True
        End Function
        Public Function SaveTextFile(fileName As String, flags As TextFileFlags, headers As IncludeHeaders, rowDelimiter As String, columnDelimiter As String, cellDelimiter As String, encoding As System.Text.Encoding) As Boolean
            File.WriteAllText(fileName, TextIO.ToText(Me, flags, headers, rowDelimiter, columnDelimiter, cellDelimiter), encoding)
            Return True
        End Function
        Public Function SaveTextFile(fileName As String, unformatted As Boolean) As Boolean
            Return SaveTextFile(fileName, If(unformatted, TextFileFlags.Unformatted, TextFileFlags.None), IncludeHeaders.None, vbCrLf, vbTab, "")
        End Function
        Public Function SaveTextFile(fileName As String) As Boolean
            Return SaveTextFile(fileName, False)
        End Function
        Public Function LoadTextFile(fileName As String, flags As TextFileFlags, headers As IncludeHeaders, rowDelimiter As String, columnDelimiter As String, cellDelimiter As String) As Boolean
            TextIO.FromText(Me, File.ReadAllText(fileName), flags, headers, rowDelimiter, columnDelimiter, cellDelimiter)
            Return True
        End Function
        Public Function LoadTextFile(fileName As String, flags As TextFileFlags, headers As IncludeHeaders, rowDelimiter As String, columnDelimiter As String, cellDelimiter As String, encoding As System.Text.Encoding) As Boolean
            If Not File.Exists(fileName) Then Return False
            TextIO.FromText(Me, File.ReadAllText(fileName, encoding), flags, headers, rowDelimiter, columnDelimiter, cellDelimiter)
            Return True
        End Function
        Public Function LoadTextFile(fileName As String) As Boolean
            Return LoadTextFile(fileName, TextFileFlags.None, IncludeHeaders.None, vbCrLf, vbTab, "")
        End Function
        Public Function SaveXml(fileName As String) As Boolean
            XmlIO.SaveSheets({Me}, fileName) : Return True
        End Function
        ''' <summary>
        ''' In this stub, dataOnly is dropped and the whole sheet is saved. The library saves only
        ''' cell data when dataOnly is True.
        ''' </summary>
        Public Function SaveXml(fileName As String, dataOnly As Boolean) As Boolean
            Return SaveXml(fileName)
        End Function
        Public Function LoadXml(fileName As String) As Boolean
            Dim l = XmlIO.LoadSheets(fileName)
            If l.Count > 0 Then CopyFrom(l(0)) : SheetName = l(0).SheetName
            OnDataChanged()
            Return True
        End Function
        Public Function SaveHtml(fileName As String) As Boolean
            File.WriteAllText(fileName, TextIO.ToHtml(Me)) : Return True
        End Function
        ''' <summary>
        ''' In this stub, cellNotes is dropped and the page is written the same either way. The
        ''' library uses this argument to decide whether cell notes go into the HTML.
        ''' </summary>
        Public Function SaveHtml(fileName As String, cellNotes As Boolean) As Boolean
            Return SaveHtml(fileName)
        End Function
    End Class

    Public Class SortInfo
        Public Property Index As Integer
        Public Property Ascending As Boolean
        Sub New(index As Integer, ascending As Boolean)
            Me.Index = index : Me.Ascending = ascending
        End Sub
        ''' <summary>
        ''' In this stub, the comparer is dropped, so sorting on this key always goes through
        ''' CompareValues. The library uses the given IComparer for this key.
        ''' </summary>
        Sub New(index As Integer, ascending As Boolean, comparer As IComparer)
            Me.New(index, ascending)
        End Sub
    End Class


    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly owner As FpSpread
        Sub New(owner As FpSpread)
            Me.owner = owner
        End Sub
        Public Overloads Function Add(sheet As SheetView) As Integer
            MyBase.Add(sheet) : Return Count - 1
        End Function
        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets : MyBase.Add(s) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            ' A sheet has one owner: adding it takes it from where it was (index counts it where it stood).
            Dim old = If(item.Owner Is Nothing, -1, item.Owner.Sheets.IndexOf(item))
            If old >= 0 Then item.Owner.Sheets.RemoveAt(old) : If item.Owner Is owner AndAlso old < index Then index -= 1
            MyBase.InsertItem(index, item) : item.Owner = owner : owner.SheetsChanged()
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Add, item))
        End Sub
        Public Event Changed As CollectionChangeEventHandler
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim it = Me(index)
            MyBase.RemoveItem(index) : owner.SheetsChanged()
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Remove, it))
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : owner.SheetsChanged()
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, Nothing))
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As SheetView)
            MyBase.SetItem(index, item) : item.Owner = owner : owner.SheetsChanged()
        End Sub
        Public Overloads ReadOnly Property Item(name As String) As SheetView
            Get
                Return Me.FirstOrDefault(Function(s) String.Equals(s.SheetName, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public Overloads Function IndexOf(name As String) As Integer
            For i = 0 To Count - 1
                If String.Equals(Me(i).SheetName, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
        Public Function Find(name As String) As SheetView
            Return Item(name)
        End Function
    End Class
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ClipboardPasteOptions : All : Values : Formatting : Formulas : AsString : End Enum
End Namespace
