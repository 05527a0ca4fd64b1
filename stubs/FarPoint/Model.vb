' Stands in for the FarPoint spreadsheet library: the cell store of a sheet and its headers,
' and the Cell, Row and Column views over it.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>Settings that a cell, a row, a column or a style can carry (Nothing = inherit).</summary>
    Friend Class StyleProps
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property HAlign As CellHorizontalAlignment?
        Public Property VAlign As CellVerticalAlignment?
        Public Property Locked As Boolean?
        Public Property CellType As ICellType
        Public Property Border As FarPoint.Win.IBorder
        Public Property Tag As Object
        Public Property Note As String
        Public Function Clone() As StyleProps
            Return CType(MemberwiseClone(), StyleProps)
        End Function
    End Class

    Partial Friend Class CellData
        Inherits StyleProps
        Public Value As Object
        Public Formula As String
        Public ColumnSpan As Integer = 1
        Public RowSpan As Integer = 1
        Public Function Copy() As CellData
            Return CType(MemberwiseClone(), CellData)
        End Function
    End Class

    Partial Friend Class LineInfo
        Inherits StyleProps
        Public Size As Single = -1
        Public Visible As Boolean = True
        Public Resizable As Boolean = True
        Public Label As String
        Public SortIndicator As Model.SortIndicator
        Public MergePolicy As Model.MergePolicy
        Public AllowAutoSort As Boolean
        Public AllowAutoFilter As Boolean
        Public Function Copy() As LineInfo
            Return CType(MemberwiseClone(), LineInfo)
        End Function
    End Class

    ''' <summary>A rectangular store of cells, with its row and column settings (which may be shared with another store).</summary>
    Friend Class CellStore
        Public Grid As New List(Of List(Of CellData))
        Public RowInfos As List(Of LineInfo)
        Public ColInfos As List(Of LineInfo)
        Public OwnsRows As Boolean = True, OwnsCols As Boolean = True
        Public RowCount As Integer, ColumnCount As Integer
        Public DefaultRow As New LineInfo With {.Size = 20}
        Public DefaultCol As New LineInfo With {.Size = 60}
        Public Sheet As SheetView
        Public IsData As Boolean

        Sub New(sheet As SheetView, Optional rows As List(Of LineInfo) = Nothing, Optional cols As List(Of LineInfo) = Nothing)
            Me.Sheet = sheet
            RowInfos = If(rows, New List(Of LineInfo)) : OwnsRows = rows Is Nothing
            ColInfos = If(cols, New List(Of LineInfo)) : OwnsCols = cols Is Nothing
        End Sub

        Public Function RowInfo(r As Integer) As LineInfo
            If r < 0 Then Return DefaultRow
            While RowInfos.Count <= r : RowInfos.Add(Nothing) : End While
            If RowInfos(r) Is Nothing Then RowInfos(r) = New LineInfo
            Return RowInfos(r)
        End Function
        Public Function ColInfo(c As Integer) As LineInfo
            If c < 0 Then Return DefaultCol
            While ColInfos.Count <= c : ColInfos.Add(Nothing) : End While
            If ColInfos(c) Is Nothing Then ColInfos(c) = New LineInfo
            Return ColInfos(c)
        End Function
        Public Function PeekRow(r As Integer) As LineInfo
            Return If(r >= 0 AndAlso r < RowInfos.Count, RowInfos(r), Nothing)
        End Function
        Public Function PeekCol(c As Integer) As LineInfo
            Return If(c >= 0 AndAlso c < ColInfos.Count, ColInfos(c), Nothing)
        End Function

        Public Function GetCell(r As Integer, c As Integer, create As Boolean) As CellData
            If r < 0 OrElse c < 0 Then Return Nothing
            If Not create Then
                If r >= Grid.Count OrElse Grid(r) Is Nothing OrElse c >= Grid(r).Count Then Return Nothing
                Return Grid(r)(c)
            End If
            While Grid.Count <= r : Grid.Add(Nothing) : End While
            If Grid(r) Is Nothing Then Grid(r) = New List(Of CellData)
            Dim row = Grid(r)
            While row.Count <= c : row.Add(Nothing) : End While
            If row(c) Is Nothing Then row(c) = New CellData
            Return row(c)
        End Function
        Public Sub SetCell(r As Integer, c As Integer, d As CellData)
            If d Is Nothing Then
                If r < Grid.Count AndAlso Grid(r) IsNot Nothing AndAlso c < Grid(r).Count Then Grid(r)(c) = Nothing
            Else
                GetCell(r, c, True) : Grid(r)(c) = d
            End If
        End Sub

        Public Sub InsertRows(r As Integer, n As Integer)
            For i = 1 To n
                If r <= Grid.Count Then Grid.Insert(r, Nothing)
                If OwnsRows AndAlso r <= RowInfos.Count Then RowInfos.Insert(r, Nothing)
            Next
            RowCount += n
        End Sub
        Public Sub RemoveRows(r As Integer, n As Integer)
            For i = 1 To n
                If r < Grid.Count Then Grid.RemoveAt(r)
                If OwnsRows AndAlso r < RowInfos.Count Then RowInfos.RemoveAt(r)
            Next
            RowCount = Math.Max(0, RowCount - n)
        End Sub
        Public Sub InsertCols(c As Integer, n As Integer)
            For Each row In Grid
                If row Is Nothing Then Continue For
                For i = 1 To n
                    If c <= row.Count Then row.Insert(c, Nothing)
                Next
            Next
            If OwnsCols Then
                For i = 1 To n
                    If c <= ColInfos.Count Then ColInfos.Insert(c, Nothing)
                Next
            End If
            ColumnCount += n
        End Sub
        Public Sub RemoveCols(c As Integer, n As Integer)
            For Each row In Grid
                If row Is Nothing Then Continue For
                For i = 1 To n
                    If c < row.Count Then row.RemoveAt(c)
                Next
            Next
            If OwnsCols Then
                For i = 1 To n
                    If c < ColInfos.Count Then ColInfos.RemoveAt(c)
                Next
            End If
            ColumnCount = Math.Max(0, ColumnCount - n)
        End Sub
        Public Sub SetRowCount(n As Integer)
            If n < RowCount Then
                If Grid.Count > n Then Grid.RemoveRange(n, Grid.Count - n)
                If OwnsRows AndAlso RowInfos.Count > n Then RowInfos.RemoveRange(n, RowInfos.Count - n)
            End If
            RowCount = Math.Max(0, n)
        End Sub
        Public Sub SetColCount(n As Integer)
            If n < ColumnCount Then
                For Each row In Grid
                    If row IsNot Nothing AndAlso row.Count > n Then row.RemoveRange(n, row.Count - n)
                Next
                If OwnsCols AndAlso ColInfos.Count > n Then ColInfos.RemoveRange(n, ColInfos.Count - n)
            End If
            ColumnCount = Math.Max(0, n)
        End Sub
        Public Sub Clear()
            Grid.Clear()
            If OwnsRows Then RowInfos.Clear()
            If OwnsCols Then ColInfos.Clear()
        End Sub

        ' Effective settings: cell, then row, then column, then the defaults.
        Public Function EffCellType(r As Integer, c As Integer) As ICellType
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.CellType IsNot Nothing Then Return d.CellType
            Dim ri = PeekRow(r) : If ri IsNot Nothing AndAlso ri.CellType IsNot Nothing Then Return ri.CellType
            Dim ci = PeekCol(c) : If ci IsNot Nothing AndAlso ci.CellType IsNot Nothing Then Return ci.CellType
            If DefaultCol.CellType IsNot Nothing Then Return DefaultCol.CellType
            If Sheet IsNot Nothing AndAlso IsData Then Return Sheet.DefaultStyle.CellType
            Return Nothing
        End Function
        Public Function EffLocked(r As Integer, c As Integer) As Boolean
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.Locked.HasValue Then Return d.Locked.Value
            Dim ri = PeekRow(r) : If ri IsNot Nothing AndAlso ri.Locked.HasValue Then Return ri.Locked.Value
            Dim ci = PeekCol(c) : If ci IsNot Nothing AndAlso ci.Locked.HasValue Then Return ci.Locked.Value
            If Sheet IsNot Nothing AndAlso IsData Then Return Sheet.DefaultStyle.Locked
            Return False
        End Function
        Public Function EffHAlign(r As Integer, c As Integer) As CellHorizontalAlignment
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.HAlign.HasValue Then Return d.HAlign.Value
            Dim ri = PeekRow(r) : If ri IsNot Nothing AndAlso ri.HAlign.HasValue Then Return ri.HAlign.Value
            Dim ci = PeekCol(c) : If ci IsNot Nothing AndAlso ci.HAlign.HasValue Then Return ci.HAlign.Value
            Return CellHorizontalAlignment.General
        End Function
        Public Function EffBack(r As Integer, c As Integer) As Color
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso Not d.BackColor.IsEmpty Then Return d.BackColor
            Dim ri = PeekRow(r) : If ri IsNot Nothing AndAlso Not ri.BackColor.IsEmpty Then Return ri.BackColor
            Dim ci = PeekCol(c) : If ci IsNot Nothing AndAlso Not ci.BackColor.IsEmpty Then Return ci.BackColor
            Return Color.Empty
        End Function
        Public Function EffFore(r As Integer, c As Integer) As Color
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso Not d.ForeColor.IsEmpty Then Return d.ForeColor
            Dim ri = PeekRow(r) : If ri IsNot Nothing AndAlso Not ri.ForeColor.IsEmpty Then Return ri.ForeColor
            Dim ci = PeekCol(c) : If ci IsNot Nothing AndAlso Not ci.ForeColor.IsEmpty Then Return ci.ForeColor
            Return Color.Empty
        End Function
        Public Function EffFont(r As Integer, c As Integer) As Font
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.Font IsNot Nothing Then Return d.Font
            Dim ri = PeekRow(r) : If ri IsNot Nothing AndAlso ri.Font IsNot Nothing Then Return ri.Font
            Dim ci = PeekCol(c) : If ci IsNot Nothing AndAlso ci.Font IsNot Nothing Then Return ci.Font
            Return Nothing
        End Function

        Public Function GetValue(r As Integer, c As Integer) As Object
            Dim d = GetCell(r, c, False)
            If d Is Nothing Then Return Nothing
            If Not String.IsNullOrEmpty(d.Formula) AndAlso Sheet IsNot Nothing AndAlso IsData Then
                Return Sheet.Evaluate(d.Formula, r, c, r - d.FormulaRow, c - d.FormulaCol)
            End If
            Return d.Value
        End Function
        Public Function GetText(r As Integer, c As Integer) As String
            Dim v = GetValue(r, c)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Dim ct = EffCellType(r, c)
            If ct IsNot Nothing Then Return ct.Format(v)
            Return GeneralCellType.FormatGeneral(v)
        End Function
        Public Sub SetText(r As Integer, c As Integer, text As String)
            If r < 0 OrElse c < 0 Then Return
            Dim ct = EffCellType(r, c)
            Dim d = GetCell(r, c, True)
            d.Formula = Nothing
            If text Is Nothing OrElse text = "" Then d.Value = Nothing : Return
            If text.StartsWith("=") AndAlso text.Length > 1 AndAlso IsData Then d.Formula = text.Substring(1) : d.Value = Nothing : d.FormulaRow = r : d.FormulaCol = c : Return
            d.Value = If(ct IsNot Nothing, ct.Parse(text), GeneralCellType.ParseGeneral(text))
        End Sub
        Public Function IsEmptyCell(r As Integer, c As Integer) As Boolean
            Dim d = GetCell(r, c, False)
            If d Is Nothing Then Return True
            Return (d.Value Is Nothing OrElse (TypeOf d.Value Is String AndAlso CStr(d.Value) = "")) AndAlso String.IsNullOrEmpty(d.Formula)
        End Function

        ' Text with tab between cells and CRLF between rows.
        Public Function GetClip(row As Integer, col As Integer, rc As Integer, cc As Integer, formatted As Boolean) As String
            If row < 0 Then row = 0 : rc = RowCount
            If col < 0 Then col = 0 : cc = ColumnCount
            If rc < 0 Then rc = RowCount - row   ' a count of -1: up to the last row (column)
            If cc < 0 Then cc = ColumnCount - col
            Dim sb As New System.Text.StringBuilder
            For r = row To row + rc - 1
                For c = col To col + cc - 1
                    If c > col Then sb.Append(vbTab)
                    If formatted Then
                        sb.Append(GetText(r, c))
                    Else
                        Dim v = GetValue(r, c)
                        sb.Append(If(v Is Nothing, "", Convert.ToString(v, Globalization.CultureInfo.CurrentCulture)))
                    End If
                Next
                sb.Append(vbCrLf)
            Next
            Return sb.ToString()
        End Function
        Public Sub SetClip(row As Integer, col As Integer, rc As Integer, cc As Integer, text As String, formatted As Boolean)
            If row < 0 Then row = 0 : rc = RowCount
            If col < 0 Then col = 0 : cc = ColumnCount
            If rc < 0 Then rc = RowCount - row   ' a count of -1: up to the last row (column)
            If cc < 0 Then cc = ColumnCount - col
            If text Is Nothing Then text = ""
            Dim lines = text.Replace(vbCrLf, vbLf).Split(ChrW(10))
            Dim n = lines.Length
            If n > 0 AndAlso lines(n - 1) = "" Then n -= 1
            For i = 0 To Math.Min(n, rc) - 1
                Dim parts = lines(i).TrimEnd(ChrW(13)).Split(ChrW(9))
                For j = 0 To Math.Min(parts.Length, cc) - 1
                    If formatted Then
                        SetText(row + i, col + j, parts(j))
                    Else
                        Dim d = GetCell(row + i, col + j, True)
                        d.Formula = Nothing
                        d.Value = If(parts(j) = "", Nothing, GeneralCellType.ParseGeneral(parts(j)))
                    End If
                Next
            Next
        End Sub
    End Class

    ''' <summary>A cell or a range of cells of a store.</summary>
    Public Class Cell
        Friend ReadOnly Store As CellStore
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Friend ReadOnly Property Row2 As Integer
        Friend ReadOnly Property Column2 As Integer
        Friend Sub New(store As CellStore, r As Integer, c As Integer, Optional r2 As Integer = -1, Optional c2 As Integer = -1)
            Me.Store = store : Row = r : Column = c : Row2 = If(r2 < 0, r, r2) : Column2 = If(c2 < 0, c, c2)
        End Sub
        Private ReadOnly Property D As CellData
            Get
                Return If(Store.GetCell(Row, Column, False), New CellData)
            End Get
        End Property
        Private Sub Apply(a As Action(Of CellData))
            For r = Math.Max(0, Row) To Row2
                For c = Math.Max(0, Column) To Column2
                    a(Store.GetCell(r, c, True))
                Next
            Next
            Store.Sheet?.OnDataChanged()
        End Sub
        Public Property Value As Object
            Get
                Return Store.GetValue(Row, Column)
            End Get
            Set(v As Object)
                Dim sh = Store.Sheet
                For r = Math.Max(0, Row) To Row2
                    For c = Math.Max(0, Column) To Column2
                        If Store.IsData AndAlso sh IsNot Nothing Then sh.RecordUndo(r, c)
                        Dim cd = Store.GetCell(r, c, True) : cd.Value = v : cd.Formula = Nothing
                        If Store.IsData AndAlso sh IsNot Nothing AndAlso sh.DataSource IsNot Nothing Then sh.PushToSource(r, c)
                    Next
                Next
                sh?.OnDataChanged()
            End Set
        End Property
        Public Property Text As String
            Get
                Return Store.GetText(Row, Column)
            End Get
            Set(v As String)
                For r = Math.Max(0, Row) To Row2
                    For c = Math.Max(0, Column) To Column2
                        If Store.IsData AndAlso Store.Sheet IsNot Nothing Then Store.Sheet.RecordUndo(r, c)
                        Store.SetText(r, c, v)
                    Next
                Next
                Store.Sheet?.OnDataChanged()
            End Set
        End Property
        Public Property Formula As String
            Get
                Return If(D.Formula, "")
            End Get
            Set(v As String)
                If v IsNot Nothing AndAlso v.StartsWith("=") Then v = v.Substring(1)
                If Store.IsData Then Calc.Check(v)
                For r = Math.Max(0, Row) To Row2
                    For c = Math.Max(0, Column) To Column2
                        Dim x = Store.GetCell(r, c, True)
                        x.Formula = If(v = "", Nothing, v) : x.FormulaRow = Row : x.FormulaCol = Column
                    Next
                Next
                Store.Sheet?.OnDataChanged()
            End Set
        End Property
        Public Property Note As String
            Get
                Return D.Note
            End Get
            Set(v As String)
                Apply(Sub(x) x.Note = v)
            End Set
        End Property
        Public Property Tag As Object
            Get
                Return D.Tag
            End Get
            Set(v As Object)
                Apply(Sub(x) x.Tag = v)
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return D.CellType
            End Get
            Set(v As ICellType)
                Apply(Sub(x) x.CellType = v)
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return Store.EffLocked(Row, Column)
            End Get
            Set(v As Boolean)
                Apply(Sub(x) x.Locked = v)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Store.EffHAlign(Row, Column)
            End Get
            Set(v As CellHorizontalAlignment)
                Apply(Sub(x) x.HAlign = v)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return If(D.VAlign, CellVerticalAlignment.General)
            End Get
            Set(v As CellVerticalAlignment)
                Apply(Sub(x) x.VAlign = v)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return Store.EffBack(Row, Column)
            End Get
            Set(v As Color)
                Apply(Sub(x) x.BackColor = v)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return Store.EffFore(Row, Column)
            End Get
            Set(v As Color)
                Apply(Sub(x) x.ForeColor = v)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return Store.EffFont(Row, Column)
            End Get
            Set(v As Font)
                Apply(Sub(x) x.Font = v)
            End Set
        End Property
        Public Property Border As FarPoint.Win.IBorder
            Get
                Return D.Border
            End Get
            Set(v As FarPoint.Win.IBorder)
                Apply(Sub(x) x.Border = v)
            End Set
        End Property
        Public Property ColumnSpan As Integer
            Get
                Return D.ColumnSpan
            End Get
            Set(v As Integer)
                If Row < 0 OrElse Column < 0 Then Return
                Store.GetCell(Row, Column, True).ColumnSpan = Math.Max(1, v)
            End Set
        End Property
        Public Property RowSpan As Integer
            Get
                Return D.RowSpan
            End Get
            Set(v As Integer)
                If Row < 0 OrElse Column < 0 Then Return
                Store.GetCell(Row, Column, True).RowSpan = Math.Max(1, v)
            End Set
        End Property
        ''' <summary>
        ''' These five are plain properties of the Cell object and are not kept in the cell store,
        ''' and each Cells lookup builds a new Cell, so a value set through one lookup is lost by
        ''' the next (set Cells(0, 0).CanFocus = False, then Cells(0, 0).CanFocus reads True again);
        ''' in FarPoint Spread these settings belong to the cell and persist.
        ''' </summary>
        Public Property VisualStyles As FarPoint.Win.VisualStyles
        Public Property TextIndent As Integer
        Public Property NoteStyle As NoteStyle
        Public Property CanFocus As Boolean = True
        Public Property Resizable As Boolean = True
        ''' <summary>The cell's absolute reference: "$B$3" in A1 style, "R3C2" in R1C1 style.</summary>
        Public Overloads Function ToString(style As Model.ReferenceStyle) As String
            If style = Model.ReferenceStyle.R1C1 Then Return "R" & (Row + 1) & "C" & (Column + 1)
            Return "$" & HeaderArea.Letters(Column) & "$" & (Row + 1)
        End Function
    End Class

    ''' <summary>Cells of a store: Get(row, column [, row2, column2]).</summary>
    Public Class Cells
        Friend ReadOnly Store As CellStore
        Friend Sub New(store As CellStore)
            Me.Store = store
        End Sub
        Public Function [Get](row As Integer, column As Integer) As Cell
            Return New Cell(Store, row, column)
        End Function
        Public Function [Get](row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Return New Cell(Store, row, column, row2, column2)
        End Function
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(Store, row, column)
            End Get
        End Property
        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(Store, row, column, row2, column2)
            End Get
        End Property
    End Class

    ''' <summary>Row or column settings: one index, a range, or the default.</summary>
    Public MustInherit Class LineBase
        Friend ReadOnly Store As CellStore
        Friend ReadOnly First As Integer, Last As Integer
        Friend MustOverride Function Info(i As Integer) As LineInfo
        Friend Sub New(store As CellStore, first As Integer, last As Integer)
            Me.Store = store : Me.First = first : Me.Last = last
        End Sub
        Friend Function I0() As LineInfo
            Return Info(First)
        End Function
        Friend Sub Apply(a As Action(Of LineInfo))
            For i = First To Last
                a(Info(i))
            Next
            Store.Sheet?.OnDataChanged()
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return First
            End Get
        End Property
        Public Property Visible As Boolean
            Get
                Return I0().Visible
            End Get
            Set(v As Boolean)
                Apply(Sub(x) x.Visible = v)
            End Set
        End Property
        Public Property Resizable As Boolean
            Get
                Return I0().Resizable
            End Get
            Set(v As Boolean)
                Apply(Sub(x) x.Resizable = v)
            End Set
        End Property
        Public Property Tag As Object
            Get
                Return I0().Tag
            End Get
            Set(v As Object)
                Apply(Sub(x) x.Tag = v)
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return I0().CellType
            End Get
            Set(v As ICellType)
                Apply(Sub(x) x.CellType = v)
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return If(I0().Locked, False)
            End Get
            Set(v As Boolean)
                Apply(Sub(x) x.Locked = v)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return If(I0().HAlign, CellHorizontalAlignment.General)
            End Get
            Set(v As CellHorizontalAlignment)
                Apply(Sub(x) x.HAlign = v)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return If(I0().VAlign, CellVerticalAlignment.General)
            End Get
            Set(v As CellVerticalAlignment)
                Apply(Sub(x) x.VAlign = v)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return I0().BackColor
            End Get
            Set(v As Color)
                Apply(Sub(x) x.BackColor = v)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return I0().ForeColor
            End Get
            Set(v As Color)
                Apply(Sub(x) x.ForeColor = v)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return I0().Font
            End Get
            Set(v As Font)
                Apply(Sub(x) x.Font = v)
            End Set
        End Property
        Public Property Border As FarPoint.Win.IBorder
            Get
                Return I0().Border
            End Get
            Set(v As FarPoint.Win.IBorder)
                Apply(Sub(x) x.Border = v)
            End Set
        End Property
        Public Property MergePolicy As Model.MergePolicy
            Get
                Return I0().MergePolicy
            End Get
            Set(v As Model.MergePolicy)
                Apply(Sub(x) x.MergePolicy = v)
            End Set
        End Property
        Public Property Label As String
            Get
                Return GetLabel()
            End Get
            Set(v As String)
                For i = First To Last
                    SetLabel(i, v)
                Next
            End Set
        End Property
        Protected MustOverride Function GetLabel() As String
        Protected MustOverride Sub SetLabel(i As Integer, v As String)
    End Class

    Public Class Column
        Inherits LineBase
        Friend Sub New(store As CellStore, first As Integer, last As Integer)
            MyBase.New(store, first, last)
        End Sub
        Friend Overrides Function Info(i As Integer) As LineInfo
            Return Store.ColInfo(i)
        End Function
        Public Property Width As Single
            Get
                Dim w = I0().Size
                Return If(w < 0, Store.DefaultCol.Size, w)
            End Get
            Set(v As Single)
                Apply(Sub(x) x.Size = v)
            End Set
        End Property
        Public Property SortIndicator As Model.SortIndicator
            Get
                Return I0().SortIndicator
            End Get
            Set(v As Model.SortIndicator)
                Apply(Sub(x) x.SortIndicator = v)
            End Set
        End Property
        Public Property AllowAutoSort As Boolean
            Get
                Return I0().AllowAutoSort
            End Get
            Set(v As Boolean)
                Apply(Sub(x) x.AllowAutoSort = v)
            End Set
        End Property
        Public Property AllowAutoFilter As Boolean
            Get
                Return I0().AllowAutoFilter
            End Get
            Set(v As Boolean)
                Apply(Sub(x) x.AllowAutoFilter = v)
            End Set
        End Property
        ''' <summary>
        ''' This stub measures only the first 2000 rows and the label, in one fixed font with a
        ''' 6-pixel pad, and ignores the cells' own fonts and cell types; FarPoint Spread instead
        ''' measures each cell as it is rendered.
        ''' </summary>
        Public Function GetPreferredWidth() As Single
            Dim sh = Store.Sheet
            If sh Is Nothing Then Return Width
            Dim w As Single = 20
            Using f As New Font("Microsoft Sans Serif", 8.25F), bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                For r = 0 To Math.Min(Store.RowCount, 2000) - 1
                    Dim t = Store.GetText(r, First)
                    If t <> "" Then w = Math.Max(w, g.MeasureString(t, f).Width + 6)
                Next
                w = Math.Max(w, g.MeasureString(Label, f).Width + 6)
            End Using
            Return w
        End Function
        Protected Overrides Function GetLabel() As String
            Dim sh = Store.Sheet
            If sh Is Nothing OrElse Store.ColInfos IsNot sh.Data.ColInfos Then Return If(I0().Label, "")
            Return sh.ColumnHeader.LabelOf(First)
        End Function
        Protected Overrides Sub SetLabel(i As Integer, v As String)
            Dim sh = Store.Sheet
            If sh Is Nothing OrElse Store.ColInfos IsNot sh.Data.ColInfos Then Info(i).Label = v : Return
            sh.ColumnHeader.Store.GetCell(sh.ColumnHeader.AutoTextRow, i, True).Value = v
        End Sub
    End Class

    Public Class Row
        Inherits LineBase
        Friend Sub New(store As CellStore, first As Integer, last As Integer)
            MyBase.New(store, first, last)
        End Sub
        Friend Overrides Function Info(i As Integer) As LineInfo
            Return Store.RowInfo(i)
        End Function
        Public Property Height As Single
            Get
                Dim h = I0().Size
                Return If(h < 0, Store.DefaultRow.Size, h)
            End Get
            Set(v As Single)
                Apply(Sub(x) x.Size = v)
            End Set
        End Property
        Protected Overrides Function GetLabel() As String
            Dim sh = Store.Sheet
            If sh Is Nothing OrElse Store.RowInfos IsNot sh.Data.RowInfos Then Return If(I0().Label, "")
            Return sh.RowHeader.LabelOf(First)
        End Function
        Protected Overrides Sub SetLabel(i As Integer, v As String)
            Dim sh = Store.Sheet
            If sh Is Nothing OrElse Store.RowInfos IsNot sh.Data.RowInfos Then Info(i).Label = v : Return
            sh.RowHeader.Store.GetCell(i, sh.RowHeader.AutoTextColumn, True).Value = v
        End Sub
    End Class

    Public Class Columns
        Implements IEnumerable
        Friend ReadOnly Store As CellStore
        Friend Sub New(store As CellStore)
            Me.Store = store
        End Sub
        Public Function [Get](i As Integer) As Column
            Return New Column(Store, i, i)
        End Function
        Public Function [Get](i As Integer, i2 As Integer) As Column
            Return New Column(Store, i, i2)
        End Function
        Default Public ReadOnly Property Item(i As Integer) As Column
            Get
                Return New Column(Store, i, i)
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer, i2 As Integer) As Column
            Get
                Return New Column(Store, i, i2)
            End Get
        End Property
        Default Public ReadOnly Property Item(label As String) As Column
            Get
                For c = 0 To Count - 1
                    If Me(c).Label = label Then Return Me(c)
                Next
                Return Nothing
            End Get
        End Property
        Public Property Count As Integer
            Get
                Return Store.ColumnCount
            End Get
            Set(v As Integer)
                If Store.Sheet IsNot Nothing AndAlso Store.IsData Then Store.Sheet.ColumnCount = v Else Store.SetColCount(v)
            End Set
        End Property
        Public ReadOnly Property [Default] As Column
            Get
                Return New Column(Store, -1, -1)
            End Get
        End Property
        Public Sub Add(index As Integer, count As Integer)
            If Store.Sheet IsNot Nothing Then Store.Sheet.AddColumns(index, count) Else Store.InsertCols(index, count)
        End Sub
        Public Sub Remove(index As Integer, count As Integer)
            If Store.Sheet IsNot Nothing AndAlso Store.IsData Then Store.Sheet.RemoveColumns(index, count) Else Store.RemoveCols(index, count)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(0, Count).Select(Function(i) Me(i)).GetEnumerator()
        End Function
    End Class

    Public Class Rows
        Implements IEnumerable
        Friend ReadOnly Store As CellStore
        Friend Sub New(store As CellStore)
            Me.Store = store
        End Sub
        Public Function [Get](i As Integer) As Row
            Return New Row(Store, i, i)
        End Function
        Public Function [Get](i As Integer, i2 As Integer) As Row
            Return New Row(Store, i, i2)
        End Function
        Default Public ReadOnly Property Item(i As Integer) As Row
            Get
                Return New Row(Store, i, i)
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer, i2 As Integer) As Row
            Get
                Return New Row(Store, i, i2)
            End Get
        End Property
        Public Property Count As Integer
            Get
                Return Store.RowCount
            End Get
            Set(v As Integer)
                If Store.Sheet IsNot Nothing AndAlso Store.IsData Then Store.Sheet.RowCount = v Else Store.SetRowCount(v)
            End Set
        End Property
        Public ReadOnly Property [Default] As Row
            Get
                Return New Row(Store, -1, -1)
            End Get
        End Property
        Public Property DefaultSize As Single
            Get
                Return Store.DefaultRow.Size
            End Get
            Set(v As Single)
                Store.DefaultRow.Size = v
            End Set
        End Property
        Public Property Fixed As Boolean
        Public Sub Add(index As Integer, count As Integer)
            If Store.Sheet IsNot Nothing AndAlso Store.IsData Then Store.Sheet.AddRows(index, count) Else Store.InsertRows(index, count)
        End Sub
        Public Sub Insert(index As Integer, count As Integer)
            Add(index, count)
        End Sub
        Public Sub Remove(index As Integer, count As Integer)
            If Store.Sheet IsNot Nothing AndAlso Store.IsData Then Store.Sheet.RemoveRows(index, count) Else Store.RemoveRows(index, count)
        End Sub
        Public Sub RemoveRange(index As Integer, count As Integer)
            Remove(index, count)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(0, Count).Select(Function(i) Me(i)).GetEnumerator()
        End Function
    End Class
End Namespace
