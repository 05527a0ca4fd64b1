' Stands in for ComponentOne's C1.Win.C1FlexGrid (C1FlexGrid, Row, Column, CellRange, CellStyle, event arguments, enums),
' written from the galdanex callers. C1FlexGrid is a DataGridView whose cell (r, c) is the grid's cell (r, c): the first
' Rows.Fixed rows and Cols.Fixed columns are frozen, grey header cells, as the callers count them.
Namespace C1.Win.C1FlexGrid
    ''' <summary>
    ''' Imitates the grid on a DataGridView. RowCollection and ColumnCollection resize the view's
    ''' rows and columns, and Sync keeps one Row or Column object per index. Resizes through Count
    ''' and changes of the fixed counts call StyleFixed, which freezes the fixed cells and makes
    ''' them read-only. Select sets the selection in m_Sel, and OnSelectionChanged rebuilds it from
    ''' the view's selected cells; m_Selecting stops the view's own cursor moves from raising
    ''' EnterCell or overwriting it. Clip text, text, Excel and XML files, and printed pages are all
    ''' built from cell values through GetDataDisplay, and printing draws CreateImage bitmaps page
    ''' by page.
    ''' </summary>
    Public Enum AllowDraggingEnum : None : Columns : Rows : Both : End Enum
    Public Enum AllowResizingEnum : None : Columns : Rows : Both : ColumnsUniform : RowsUniform : BothUniform : End Enum
    Public Enum AllowSortingEnum : None : SingleColumn : MultiColumn : [Default] : End Enum
    Public Enum DragModeEnum : Manual : Automatic : AutomaticCopy : AutomaticMove : End Enum
    Public Enum DropModeEnum : None : Manual : Automatic : End Enum
    Public Enum FocusRectEnum : None : Light : Heavy : Solid : Raised : Inset : End Enum
    Public Enum SelectionModeEnum : [Default] : Cell : CellRange : Row : Column : ListBox : RowRange : ColumnRange : MultiRange : End Enum
    Public Enum VisualStyle : Custom : System : Office2007Blue : Office2007Silver : Office2007Black : Office2010Blue : Office2010Silver : Office2010Black : End Enum
    Public Enum FileFormatEnum : TextComma : TextTab : TextCustom : Excel : Binary : Xml : End Enum
    <Flags> Public Enum FileFlags : None = 0 : IncludeFixedCells = 1 : ExcludeEmptyRows = 2 : AsDisplayed = 4 : VisibleOnly = 8 : SelectedRowsOnly = 16 : SaveMergedRanges = 32 : NoFreezing = 64 : IncludeMergedRanges = 128 : OpenXml = 256 : End Enum
    ' VST.Print asks with 8 for the print dialog (the preview has its own name).
    <Flags> Public Enum PrintGridFlags : None = 0 : ActualSize = 0 : FitToPageWidth = 1 : FitToPage = 2 : ShowPageSetupDialog = 4 : ShowPrintDialog = 8 : ShowPreviewDialog = 16 : ExtendLastCol = 32 : End Enum
    Public Enum TextAlignEnum : LeftTop : LeftCenter : LeftBottom : CenterTop : CenterCenter : CenterBottom : RightTop : RightCenter : RightBottom : GeneralTop : GeneralCenter : GeneralBottom : End Enum

    ''' <summary>Look of a cell range: setting a property applies it to every cell of the range.</summary>
    Public Class CellStyle
        Private ReadOnly m_Apply As Action(Of CellStyle)
        Private m_Font As Font, m_Back As Color, m_Fore As Color, m_Align As TextAlignEnum = TextAlignEnum.GeneralCenter, m_Wrap As Boolean
        Friend Sub New(apply As Action(Of CellStyle), font As Font)
            m_Apply = apply : m_Font = font
        End Sub
        Private Sub Changed()
            If m_Apply IsNot Nothing Then m_Apply(Me)
        End Sub
        Public Property Font As Font
            Get
                Return m_Font
            End Get
            Set(v As Font)
                m_Font = v : Changed()
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return m_Back
            End Get
            Set(v As Color)
                m_Back = v : Changed()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return m_Fore
            End Get
            Set(v As Color)
                m_Fore = v : Changed()
            End Set
        End Property
        Public Property TextAlign As TextAlignEnum
            Get
                Return m_Align
            End Get
            Set(v As TextAlignEnum)
                m_Align = v : Changed()
            End Set
        End Property
        Public Property WordWrap As Boolean
            Get
                Return m_Wrap
            End Get
            Set(v As Boolean)
                m_Wrap = v : Changed()
            End Set
        End Property
        Friend Sub ApplyTo(c As DataGridViewCell)
            Dim s = c.Style
            If m_Font IsNot Nothing Then s.Font = m_Font
            If Not m_Back.IsEmpty Then s.BackColor = m_Back
            If Not m_Fore.IsEmpty Then s.ForeColor = m_Fore
            s.WrapMode = If(m_Wrap, DataGridViewTriState.True, DataGridViewTriState.NotSet)
            Dim h = CInt(m_Align) \ 3, v = CInt(m_Align) Mod 3
            Dim a = {DataGridViewContentAlignment.TopLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.BottomLeft,
                     DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter,
                     DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight}
            ' The General alignments become NotSet in this stub, so numbers keep the view's
            ' default left alignment, whereas C1FlexGrid's General alignments right-align numbers
            ' and left-align text.
            s.Alignment = If(h = 3, DataGridViewContentAlignment.NotSet, a(h * 3 + v))
            c.Tag = Me
        End Sub
    End Class

    ''' <summary>A block of cells from (r1, c1) to (r2, c2).</summary>
    Public Structure CellRange
        Friend Grid As C1FlexGrid
        Public r1, c1, r2, c2 As Integer
        Public ReadOnly Property TopRow As Integer
            Get
                Return Math.Min(r1, r2)
            End Get
        End Property
        Public ReadOnly Property BottomRow As Integer
            Get
                Return Math.Max(r1, r2)
            End Get
        End Property
        Public ReadOnly Property LeftCol As Integer
            Get
                Return Math.Min(c1, c2)
            End Get
        End Property
        Public ReadOnly Property RightCol As Integer
            Get
                Return Math.Max(c1, c2)
            End Get
        End Property
        Private Iterator Function Cells() As IEnumerable(Of DataGridViewCell)
            For r = Math.Max(0, TopRow) To Math.Min(BottomRow, Grid.RowCount - 1)
                For c = Math.Max(0, LeftCol) To Math.Min(RightCol, Grid.ColumnCount - 1)
                    Yield Grid.Rows2(r).Cells(c)
                Next
            Next
        End Function
        ''' <summary>The style set on the range's first cell, or Nothing when it has none.</summary>
        Public Property Style As CellStyle
            Get
                If Grid Is Nothing OrElse TopRow < 0 OrElse LeftCol < 0 OrElse TopRow >= Grid.RowCount OrElse LeftCol >= Grid.ColumnCount Then Return Nothing
                Return TryCast(Grid.Rows2(TopRow).Cells(LeftCol).Tag, CellStyle)
            End Get
            Set(v As CellStyle)
                If v IsNot Nothing Then
                    For Each c In Cells() : v.ApplyTo(c) : Next
                End If
            End Set
        End Property
        ''' <summary>A style for this range, starting from the current one; its changes apply to all the range's cells.</summary>
        Public ReadOnly Property StyleNew As CellStyle
            Get
                Dim me2 = Me
                Dim old = Style
                Dim s As New CellStyle(Sub(st) me2.Style = st, If(old?.Font, Grid.Font))
                If old IsNot Nothing Then
                    s.BackColor = old.BackColor : s.ForeColor = old.ForeColor : s.TextAlign = old.TextAlign : s.WordWrap = old.WordWrap
                End If
                Return s
            End Get
        End Property
        Public Property Data As Object
            Get
                Return Grid(TopRow, LeftCol)
            End Get
            Set(v As Object)
                For Each c In Cells() : c.Value = v : Next
            End Set
        End Property
        Public ReadOnly Property DataDisplay As String
            Get
                Return Grid.GetDataDisplay(TopRow, LeftCol)
            End Get
        End Property
        Public Property Clip As String
            Get
                Return Grid.GetClip(Me)
            End Get
            Set(v As String)
                Grid.SetClip(Me, v)
            End Set
        End Property
    End Structure

    ''' <summary>Row and Column sit in a module so that files importing this namespace and another with its own
    ''' Row or Column type still find that one; C1.Win.C1FlexGrid.Row names this one.</summary>
    Public Module RowsAndColumns
        ''' <summary>What rows and columns have in common.</summary>
        Public MustInherit Class RowCol
            Friend Grid As C1FlexGrid
            Public Property Index As Integer
            Public Property UserData As Object
        End Class
        Public Class Row
            Inherits RowCol
            Default Public Property Item(col As Integer) As Object
                Get
                    Return Grid(Index, col)
                End Get
                Set(v As Object)
                    Grid(Index, col) = v
                End Set
            End Property
            Public Property Height As Integer
                Get
                    Return Grid.Rows2(Index).Height
                End Get
                Set(v As Integer)
                    ' A height of 2 or less is ignored in this stub, whereas C1FlexGrid takes -1
                    ' to mean the default row height.
                    If v > 2 Then Grid.Rows2(Index).Height = v
                End Set
            End Property
            ''' <summary>The text of the row's fixed (header) cell.</summary>
            Public Property Caption As String
                Get
                    Return If(Grid.Cols.Fixed > 0, Grid.GetDataDisplay(Index, 0), "")
                End Get
                Set(v As String)
                    If Grid.Cols.Fixed > 0 Then Grid(Index, 0) = v
                End Set
            End Property
        End Class
        Public Class Column
            Inherits RowCol
            Default Public Property Item(row As Integer) As Object
                Get
                    Return Grid(row, Index)
                End Get
                Set(v As Object)
                    Grid(row, Index) = v
                End Set
            End Property
            Public Property Width As Integer
                Get
                    Return Grid.Columns(Index).Width
                End Get
                Set(v As Integer)
                    ' A width of 2 or less is ignored in this stub, whereas C1FlexGrid takes -1 to
                    ' mean the default column width.
                    If v > 2 Then Grid.Columns(Index).Width = v
                End Set
            End Property
        End Class
    End Module

    ''' <summary>Rows or columns of the grid, counted with the fixed ones.</summary>
    Public MustInherit Class RowColCollection(Of T As {RowCol, New})
        Implements IEnumerable(Of T)
        Friend Grid As C1FlexGrid
        Friend ReadOnly Items As New List(Of T)
        Private m_Fixed As Integer = 1
        Protected MustOverride Sub Resize(n As Integer)
        Public Property DefaultSize As Integer = 19
        Public Property Count As Integer
            Get
                Return Items.Count
            End Get
            Set(v As Integer)
                Resize(Math.Max(0, v))
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return m_Fixed
            End Get
            Set(v As Integer)
                m_Fixed = Math.Max(0, v) : Grid.StyleFixed()
            End Set
        End Property
        Default Public ReadOnly Property Item(i As Integer) As T
            Get
                Return Items(i)
            End Get
        End Property
        Friend Sub Sync(n As Integer)
            While Items.Count > n : Items.RemoveAt(Items.Count - 1) : End While
            While Items.Count < n : Items.Add(New T With {.Grid = Grid}) : End While
            For i = 0 To n - 1 : Items(i).Index = i : Next
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.GetEnumerator
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator
        End Function
    End Class
    Public Class RowCollection
        Inherits RowColCollection(Of Row)
        Protected Overrides Sub Resize(n As Integer)
            If n > 0 AndAlso Grid.ColumnCount = 0 Then Grid.Cols.Count = 1
            Grid.RowCount = n : Sync(n) : Grid.StyleFixed()
        End Sub
        Public Function Add() As Row
            Insert(Count) : Return Items(Count - 1)
        End Function
        Public Function Insert(index As Integer) As Row
            Grid.Rows2.Insert(index, 1) : Items.Insert(index, New Row With {.Grid = Grid})
            Sync(Grid.RowCount) : Grid.StyleFixed()
            Return Items(index)
        End Function
        Public Sub Remove(index As Integer)
            RemoveRange(index, 1)
        End Sub
        Public Sub RemoveRange(index As Integer, count As Integer)
            For i = 1 To count : Grid.Rows2.RemoveAt(index) : Items.RemoveAt(index) : Next
            Sync(Grid.RowCount)
        End Sub
    End Class
    Public Class ColumnCollection
        Inherits RowColCollection(Of Column)
        Protected Overrides Sub Resize(n As Integer)
            While Grid.ColumnCount < n
                Grid.Columns.Add(New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable, .Width = 75})
            End While
            While Grid.ColumnCount > n : Grid.Columns.RemoveAt(Grid.ColumnCount - 1) : End While
            Sync(n) : Grid.StyleFixed()
        End Sub
    End Class

    Public Class GridPrinter
        Public Property PrintDocument As New PrintDocument
        Public Property PrintPreviewDialog As New PrintPreviewDialog
    End Class

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Sub New(row As Integer, col As Integer)
            Me.Row = row : Me.Col = col
        End Sub
    End Class
    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)
    Public Class RangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property OldRange As CellRange
        Public ReadOnly Property NewRange As CellRange
        Public Sub New(oldRange As CellRange, newRange As CellRange)
            Me.OldRange = oldRange : Me.NewRange = newRange
        End Sub
    End Class
    Public Delegate Sub RangeEventHandler(sender As Object, e As RangeEventArgs)
    Public Class KeyEditEventArgs
        Inherits KeyEventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Sub New(row As Integer, col As Integer, key As KeyEventArgs)
            MyBase.New(key.KeyData)
            Me.Row = row : Me.Col = col
        End Sub
    End Class
    Public Delegate Sub KeyEditEventHandler(sender As Object, e As KeyEditEventArgs)

    Public Class C1FlexGrid
        Inherits DataGridView
        Implements ISupportInitialize
        Public Shadows ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public Property PrintParameters As New GridPrinter
        Public Property ClipSeparators As String = vbTab & vbCr
        Public Property AutoClipboard As Boolean
        ''' <summary>
        ''' Only column dragging is imitated. Rows gives no dragging, and Both gives column dragging
        ''' only and reads back as Columns, unlike C1FlexGrid, which also lets users drag rows.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum
            Get
                Return If(AllowUserToOrderColumns, AllowDraggingEnum.Columns, AllowDraggingEnum.None)
            End Get
            Set(v As AllowDraggingEnum)
                AllowUserToOrderColumns = v = AllowDraggingEnum.Columns OrElse v = AllowDraggingEnum.Both
            End Set
        End Property
        ''' <summary>
        ''' The uniform modes act like their plain ones in this stub and read back as them. In
        ''' C1FlexGrid, those modes resize all rows or columns together.
        ''' </summary>
        Public Property AllowResizing As AllowResizingEnum
            Get
                Return If(AllowUserToResizeRows, If(AllowUserToResizeColumns, AllowResizingEnum.Both, AllowResizingEnum.Rows), If(AllowUserToResizeColumns, AllowResizingEnum.Columns, AllowResizingEnum.None))
            End Get
            Set(v As AllowResizingEnum)
                AllowUserToResizeColumns = v <> AllowResizingEnum.None AndAlso v <> AllowResizingEnum.Rows AndAlso v <> AllowResizingEnum.RowsUniform
                AllowUserToResizeRows = v = AllowResizingEnum.Rows OrElse v = AllowResizingEnum.RowsUniform OrElse v = AllowResizingEnum.Both OrElse v = AllowResizingEnum.BothUniform
            End Set
        End Property
        ''' <summary>
        ''' This property, DragMode, DropMode, FocusRect and VisualStyle are only stored in this
        ''' stub and change nothing, whereas C1FlexGrid sorts, drags and drops, draws the focus
        ''' rectangle and applies the visual style by them.
        ''' </summary>
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        Public Property DragMode As DragModeEnum
        Public Property DropMode As DropModeEnum
        Public Property FocusRect As FocusRectEnum = FocusRectEnum.Light
        Public Property VisualStyle As VisualStyle
        Private m_Extend As Boolean, m_SelMode As SelectionModeEnum
        ''' <summary>True stretches the last column over the rest of the width.</summary>
        Public Property ExtendLastCol As Boolean
            Get
                Return m_Extend
            End Get
            Set(v As Boolean)
                m_Extend = v : StyleFixed()
            End Set
        End Property
        ''' <summary>Row modes select whole rows, Column selects whole columns, the others single cells or blocks.</summary>
        Public Shadows Property SelectionMode As SelectionModeEnum
            Get
                Return m_SelMode
            End Get
            Set(v As SelectionModeEnum)
                m_SelMode = v
                MyBase.SelectionMode = If(v = SelectionModeEnum.Row OrElse v = SelectionModeEnum.RowRange OrElse v = SelectionModeEnum.ListBox, DataGridViewSelectionMode.FullRowSelect,
                                       If(v = SelectionModeEnum.Column OrElse v = SelectionModeEnum.ColumnRange, DataGridViewSelectionMode.FullColumnSelect, DataGridViewSelectionMode.CellSelect))
                MultiSelect = v <> SelectionModeEnum.Cell AndAlso v <> SelectionModeEnum.Row AndAlso v <> SelectionModeEnum.Column
            End Set
        End Property
        Private m_Border As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.Fixed3D
        Public Shadows Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Get
                Return m_Border
            End Get
            Set(v As Util.BaseControls.BorderStyleEnum)
                m_Border = v
                MyBase.BorderStyle = If(v = Util.BaseControls.BorderStyleEnum.None, Windows.Forms.BorderStyle.None,
                                        If(v = Util.BaseControls.BorderStyleEnum.FixedSingle, Windows.Forms.BorderStyle.FixedSingle, Windows.Forms.BorderStyle.Fixed3D))
            End Set
        End Property
        Public Event CellChanged As RowColEventHandler
        Public Event EnterCell As EventHandler
        Public Event AfterSelChange As RangeEventHandler
        Public Event KeyUpEdit As KeyEditEventHandler
        Private m_Sel As CellRange
        Private m_Source As Object

        Public Sub New()
            Rows = New RowCollection With {.Grid = Me}
            Cols = New ColumnCollection With {.Grid = Me}
            AllowUserToAddRows = False : AllowUserToDeleteRows = False : AllowUserToResizeRows = False
            RowHeadersVisible = False : ColumnHeadersVisible = False
            Cols.Count = 10 : Rows.Count = 50
            m_Sel = GetCellRange(1, 1)
        End Sub
        Friend ReadOnly Property Rows2 As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property
        ''' <summary>Draws the fixed rows and columns as frozen header cells.</summary>
        Friend Sub StyleFixed()
            If Rows Is Nothing OrElse Cols Is Nothing Then Return
            Dim h = Math.Max(3, Rows.DefaultSize), newSize = h <> RowTemplate.Height
            RowTemplate.Height = h
            For r = 0 To RowCount - 1
                Dim fr = r < Rows.Fixed
                If Rows2(r).Frozen <> fr Then Rows2(r).Frozen = fr
                If newSize Then Rows2(r).Height = h
                For c = 0 To ColumnCount - 1
                    If fr OrElse c < Cols.Fixed Then
                        Rows2(r).Cells(c).Style.BackColor = SystemColors.Control : Rows2(r).Cells(c).ReadOnly = True
                    End If
                Next
            Next
            For c = 0 To ColumnCount - 1
                Columns(c).Frozen = c < Cols.Fixed
                Columns(c).AutoSizeMode = If(m_Extend AndAlso c = ColumnCount - 1, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
            Next
        End Sub
        Public Property AllowEditing As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(v As Boolean)
                [ReadOnly] = Not v
            End Set
        End Property
        Default Public Shadows Property Item(row As Integer, col As Integer) As Object
            Get
                If row < 0 OrElse col < 0 OrElse row >= RowCount OrElse col >= ColumnCount Then Return Nothing
                Return Rows2(row).Cells(col).Value
            End Get
            Set(v As Object)
                Rows2(row).Cells(col).Value = v
            End Set
        End Property
        Public Function SetData(row As Integer, col As Integer, v As Object) As Boolean
            Item(row, col) = v : Return True
        End Function
        Public Function SetData(rg As CellRange, v As Object) As Boolean
            rg.Grid = Me : rg.Data = v : Return True
        End Function
        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v = Item(row, col)
            Return If(v Is Nothing OrElse IsDBNull(v), "", v.ToString)
        End Function
        Public Property Row As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            End Get
            Set(v As Integer)
                [Select](v, Col)
            End Set
        End Property
        Public Property Col As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.ColumnIndex)
            End Get
            Set(v As Integer)
                [Select](Row, v)
            End Set
        End Property
        Public ReadOnly Property RowSel As Integer
            Get
                Return m_Sel.r2
            End Get
        End Property
        Public ReadOnly Property ColSel As Integer
            Get
                Return m_Sel.c2
            End Get
        End Property
        Public ReadOnly Property Selection As CellRange
            Get
                Return m_Sel
            End Get
        End Property
        Public ReadOnly Property CursorCell As CellRange
            Get
                Return GetCellRange(Row, Col)
            End Get
        End Property
        Public ReadOnly Property Editor As Control
            Get
                Return If(EditingControl, CType(Me, Control))
            End Get
        End Property
        Public Function GetCellRange(row As Integer, col As Integer) As CellRange
            Return GetCellRange(row, col, row, col)
        End Function
        Public Function GetCellRange(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As CellRange
            Return New CellRange With {.Grid = Me, .r1 = r1, .c1 = c1, .r2 = r2, .c2 = c2}
        End Function
        Public Overloads Sub [Select](row As Integer, col As Integer)
            [Select](row, col, row, col, True)
        End Sub
        Public Overloads Sub [Select](row As Integer, col As Integer, show As Boolean)
            [Select](row, col, row, col, show)
        End Sub
        Public Overloads Sub [Select](r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            [Select](r1, c1, r2, c2, True)
        End Sub
        ''' <summary>Moves the cursor to (r1, c1) and selects the range up to (r2, c2).</summary>
        Public Overloads Sub [Select](r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, show As Boolean)
            Dim old = m_Sel
            m_Sel = GetCellRange(r1, c1, r2, c2)
            If r1 >= 0 AndAlso c1 >= 0 AndAlso r1 < RowCount AndAlso c1 < ColumnCount AndAlso Rows2(r1).Cells(c1).Visible Then
                m_Selecting = True
                Try
                    CurrentCell = Rows2(r1).Cells(c1)
                    ClearSelection()
                    For r = m_Sel.TopRow To Math.Min(m_Sel.BottomRow, RowCount - 1)
                        For c = m_Sel.LeftCol To Math.Min(m_Sel.RightCol, ColumnCount - 1)
                            Rows2(r).Cells(c).Selected = True
                        Next
                    Next
                Finally
                    m_Selecting = False
                End Try
            End If
            RaiseEvent AfterSelChange(Me, New RangeEventArgs(old, m_Sel))
            RaiseEvent EnterCell(Me, EventArgs.Empty)
        End Sub
        Private m_Selecting As Boolean
        ''' <summary>The grid view picks its first current cell when its window is made or bound; the grid's selection is set already.</summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            m_Selecting = True
            Try
                MyBase.OnHandleCreated(e)
            Finally
                m_Selecting = False
            End Try
        End Sub
        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            m_Selecting = True
            Try
                MyBase.OnBindingContextChanged(e)
            Finally
                m_Selecting = False
            End Try
        End Sub
        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If m_Selecting OrElse CurrentCell Is Nothing Then Return
            Dim cells = SelectedCells.Cast(Of DataGridViewCell).ToList
            Dim old = m_Sel
            If cells.Count = 0 Then
                m_Sel = GetCellRange(Row, Col)
            Else
                Dim rs = cells.Select(Function(x) x.RowIndex), cs = cells.Select(Function(x) x.ColumnIndex)
                Dim r1 = Row, c1 = Col
                m_Sel = GetCellRange(r1, c1, If(rs.Min = r1, rs.Max, rs.Min), If(cs.Min = c1, cs.Max, cs.Min))
            End If
            RaiseEvent AfterSelChange(Me, New RangeEventArgs(old, m_Sel))
        End Sub
        Protected Overrides Sub OnCellEnter(e As DataGridViewCellEventArgs)
            MyBase.OnCellEnter(e)
            If Not m_Selecting Then RaiseEvent EnterCell(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then RaiseEvent CellChanged(Me, New RowColEventArgs(e.RowIndex, e.ColumnIndex))
        End Sub
        Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            RemoveHandler e.Control.KeyUp, AddressOf EditorKeyUp
            AddHandler e.Control.KeyUp, AddressOf EditorKeyUp
        End Sub
        Private Sub EditorKeyUp(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyUpEdit(Me, New KeyEditEventArgs(Row, Col, e))
        End Sub
        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If AutoClipboard AndAlso e.Control Then
                Select Case e.KeyCode
                    Case Keys.C, Keys.Insert
                        Clipboard.SetText(Selection.Clip.Replace(vbCr, vbCrLf)) : Return True
                    Case Keys.V
                        If Clipboard.ContainsText AndAlso AllowEditing Then SetClip(Selection, Clipboard.GetText) : Return True
                End Select
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        ''' <summary>The selection's text, cells split by the separators (tab, then carriage return).</summary>
        Public Property Clip As String
            Get
                Return GetClip(m_Sel)
            End Get
            Set(v As String)
                SetClip(m_Sel, v)
            End Set
        End Property
        Private Function ColSep() As Char
            Return If(ClipSeparators.Length > 0, ClipSeparators(0), ControlChars.Tab)
        End Function
        Private Function RowSep() As Char
            Return If(ClipSeparators.Length > 1, ClipSeparators(1), ControlChars.Cr)
        End Function
        Friend Function GetClip(rg As CellRange) As String
            Dim sb As New StringBuilder
            For r = rg.TopRow To rg.BottomRow
                If r > rg.TopRow Then sb.Append(RowSep)
                For c = rg.LeftCol To rg.RightCol
                    If c > rg.LeftCol Then sb.Append(ColSep)
                    sb.Append(GetDataDisplay(r, c))
                Next
            Next
            Return sb.ToString
        End Function
        ''' <summary>Pastes the text into the range, from its top-left cell, as far as the range reaches.</summary>
        Friend Sub SetClip(rg As CellRange, text As String)
            Dim lines = text.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr).Split(RowSep)
            Dim single1 = rg.TopRow = rg.BottomRow AndAlso rg.LeftCol = rg.RightCol
            For i = 0 To lines.Length - 1
                Dim r = rg.TopRow + i
                If r >= RowCount OrElse (Not single1 AndAlso r > rg.BottomRow) Then Exit For
                Dim parts = lines(i).Split(ColSep)
                For j = 0 To parts.Length - 1
                    Dim c = rg.LeftCol + j
                    If c >= ColumnCount OrElse (Not single1 AndAlso c > rg.RightCol) Then Exit For
                    Item(r, c) = parts(j)
                Next
            Next
        End Sub

        ''' <summary>A table or view is copied in: column names in the fixed row, values below.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return m_Source
            End Get
            Set(v As Object)
                m_Source = v
                Dim t As DataTable = If(TryCast(v, DataTable), TryCast(v, DataView)?.ToTable)
                If t Is Nothing Then Return
                Dim fr = Rows.Fixed, fc = Cols.Fixed
                Cols.Count = fc + t.Columns.Count
                Rows.Count = fr + t.Rows.Count
                For c = 0 To t.Columns.Count - 1
                    If fr > 0 Then Item(0, fc + c) = t.Columns(c).ColumnName
                    For r = 0 To t.Rows.Count - 1 : Item(fr + r, fc + c) = t.Rows(r)(c) : Next
                Next
                AutoResizeColumns()
            End Set
        End Property

        ''' <summary>Draws the cells (r1, c1)-(r2, c2) into a bitmap, as a plain table.</summary>
        Public Function CreateImage(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Image
            Dim rows0 = Enumerable.Range(0, Rows.Fixed).Concat(Enumerable.Range(r1, Math.Max(0, r2 - r1 + 1))).Where(Function(r) r < RowCount).Distinct.ToList
            Dim cols0 = Enumerable.Range(0, Cols.Fixed).Concat(Enumerable.Range(c1, Math.Max(0, c2 - c1 + 1))).Where(Function(c) c < ColumnCount).Distinct.ToList
            Dim w = Math.Max(1, cols0.Sum(Function(c) Columns(c).Width)), h = Math.Max(1, rows0.Sum(Function(r) Rows2(r).Height))
            Dim bmp As New Bitmap(w + 1, h + 1)
            Using g = Graphics.FromImage(bmp), sf As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .LineAlignment = StringAlignment.Center}
                g.Clear(Color.White)
                Dim y = 0
                For Each r In rows0
                    Dim x = 0, hh = Rows2(r).Height
                    For Each c In cols0
                        Dim ww = Columns(c).Width, cell = Rows2(r).Cells(c)
                        Dim rc As New Rectangle(x, y, ww, hh)
                        If r < Rows.Fixed OrElse c < Cols.Fixed Then g.FillRectangle(SystemBrushes.Control, rc)
                        g.DrawRectangle(Pens.Gray, rc)
                        Using b As New SolidBrush(If(cell.Style.ForeColor.IsEmpty, Color.Black, cell.Style.ForeColor))
                            g.DrawString(GetDataDisplay(r, c), If(cell.Style.Font, Font), b, New RectangleF(x + 2, y, ww - 4, hh), sf)
                        End Using
                        x += ww
                    Next
                    y += hh
                Next
            End Using
            Return bmp
        End Function

        Private Function Lines(flags As FileFlags, sep As String) As IEnumerable(Of String)
            Dim r0 = If((flags And FileFlags.IncludeFixedCells) <> 0, 0, Rows.Fixed)
            Dim c0 = If((flags And FileFlags.IncludeFixedCells) <> 0, 0, Cols.Fixed)
            Return Enumerable.Range(r0, Math.Max(0, RowCount - r0)).Select(
                Function(r) String.Join(sep, Enumerable.Range(c0, Math.Max(0, ColumnCount - c0)).Select(Function(c) GetDataDisplay(r, c))))
        End Function
        ''' <summary>
        ''' The Excel and Binary formats are written here as tab-separated text, and of the flags
        ''' only IncludeFixedCells is read. C1FlexGrid writes those formats as such and honours
        ''' flags such as VisibleOnly and SelectedRowsOnly.
        ''' </summary>
        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            Dim sep = If(format = FileFormatEnum.TextComma, ",", If(format = FileFormatEnum.TextCustom, CStr(ColSep()), vbTab))
            If format = FileFormatEnum.Xml Then WriteXml(fileName) : Return
            File.WriteAllLines(fileName, Lines(flags, sep), New UTF8Encoding(False))
        End Sub
        ''' <summary>Writes the cells to an Excel workbook through NPOI: .xlsx (or the OpenXml flag) as Open XML, else .xls.</summary>
        Public Sub SaveExcel(fileName As String, sheetName As String, flags As FileFlags)
            ' Of the flags, only IncludeFixedCells and OpenXml are read in this stub, while
            ' C1FlexGrid also honours flags such as VisibleOnly.
            Dim r0 = If((flags And FileFlags.IncludeFixedCells) <> 0, 0, Rows.Fixed)
            Dim c0 = If((flags And FileFlags.IncludeFixedCells) <> 0, 0, Cols.Fixed)
            Dim xlsx = (flags And FileFlags.OpenXml) <> 0 OrElse Path.GetExtension(fileName).ToLowerInvariant = ".xlsx"
            Dim wb As NPOI.SS.UserModel.IWorkbook = If(xlsx, CType(New NPOI.XSSF.UserModel.XSSFWorkbook, NPOI.SS.UserModel.IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook)
            Dim sh = wb.CreateSheet(NPOI.SS.Util.WorkbookUtil.CreateSafeSheetName(If(String.IsNullOrEmpty(sheetName), "Sheet1", sheetName)))
            For r = r0 To RowCount - 1
                Dim row = sh.CreateRow(r - r0)
                For c = c0 To ColumnCount - 1
                    Dim v = Item(r, c)
                    If v Is Nothing OrElse IsDBNull(v) Then Continue For
                    Dim cell = row.CreateCell(c - c0)
                    If TypeOf v Is String OrElse TypeOf v Is Boolean OrElse TypeOf v Is Date OrElse TypeOf v Is Char Then
                        cell.SetCellValue(GetDataDisplay(r, c))
                    Else
                        Try
                            cell.SetCellValue(Convert.ToDouble(v))
                        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException
                            cell.SetCellValue(GetDataDisplay(r, c))
                        End Try
                    End If
                Next
            Next
            Using fs = File.Create(fileName)
                wb.Write(fs)
            End Using
        End Sub
        ''' <summary>Writes the grid's size, fixed counts and cell texts as XML.</summary>
        Public Sub WriteXml(fileName As String)
            Dim x As New XElement("C1FlexGrid", New XAttribute("Rows", RowCount), New XAttribute("Cols", ColumnCount),
                                  New XAttribute("FixedRows", Rows.Fixed), New XAttribute("FixedCols", Cols.Fixed))
            For r = 0 To RowCount - 1
                For c = 0 To ColumnCount - 1
                    Dim v = Item(r, c)
                    If v IsNot Nothing AndAlso Not IsDBNull(v) Then x.Add(New XElement("Cell", New XAttribute("Row", r), New XAttribute("Col", c), v.ToString))
                Next
            Next
            x.Save(fileName)
        End Sub
        Public Sub ReadXml(fileName As String)
            Dim x = XElement.Load(fileName)
            Rows.Count = 0
            Rows.Fixed = CInt(x.@FixedRows) : Cols.Fixed = CInt(x.@FixedCols)
            Cols.Count = CInt(x.@Cols) : Rows.Count = CInt(x.@Rows)
            For Each e In x.<Cell>
                Item(CInt(e.@Row), CInt(e.@Col)) = e.Value
            Next
        End Sub

        Public Sub PrintGrid(docName As String)
            PrintGrid(docName, PrintGridFlags.None)
        End Sub
        ''' <summary>Prints the cells page after page, as CreateImage draws them (fixed rows on every page), or shows them
        ''' in the preview dialog.</summary>
        Public Sub PrintGrid(docName As String, flags As PrintGridFlags)
            ' Only ShowPrintDialog and ShowPreviewDialog are read. FitToPage, FitToPageWidth,
            ' ShowPageSetupDialog and ExtendLastCol change nothing, and a grid wider than the
            ' margins is always shrunk to their width rather than spread over pages, unlike
            ' C1FlexGrid, which acts on those flags.
            Dim doc = PrintParameters.PrintDocument
            doc.DocumentName = docName
            Dim nextRow = Rows.Fixed
            Dim begin As PrintEventHandler = Sub(s, e) nextRow = Rows.Fixed
            Dim page As PrintPageEventHandler =
                Sub(s, e)
                    Dim avail = e.MarginBounds.Height - Enumerable.Range(0, Math.Min(Rows.Fixed, RowCount)).Sum(Function(r) Rows2(r).Height)
                    Dim last = nextRow, h = 0
                    While last < RowCount AndAlso h + Rows2(last).Height <= avail
                        h += Rows2(last).Height : last += 1
                    End While
                    If last = nextRow Then last = nextRow + 1
                    Using img = CreateImage(nextRow, Cols.Fixed, last - 1, ColumnCount - 1)
                        Dim z = Math.Min(1.0F, e.MarginBounds.Width / CSng(img.Width))
                        e.Graphics.DrawImage(img, e.MarginBounds.Left, e.MarginBounds.Top, img.Width * z, img.Height * z)
                    End Using
                    nextRow = last
                    e.HasMorePages = nextRow < RowCount
                End Sub
            AddHandler doc.BeginPrint, begin
            AddHandler doc.PrintPage, page
            Try
                If (flags And PrintGridFlags.ShowPreviewDialog) <> 0 Then
                    PrintParameters.PrintPreviewDialog.Document = doc
                    PrintParameters.PrintPreviewDialog.ShowDialog()
                    ' Mono's preview leaves its preview controller on the document; printing goes to the printer again.
                    doc.PrintController = New StandardPrintController
                Else
                    If (flags And PrintGridFlags.ShowPrintDialog) <> 0 Then
                        Using d As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                            If d.ShowDialog <> DialogResult.OK Then Return
                        End Using
                    End If
                    doc.Print()
                End If
            Finally
                RemoveHandler doc.BeginPrint, begin
                RemoveHandler doc.PrintPage, page
            End Try
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            StyleFixed()
        End Sub
    End Class
End Namespace
Namespace C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum : None : FixedSingle : Fixed3D : Light3D : XpThemes : End Enum
End Namespace
