' Stands in for the FarPoint spreadsheet library: the sheet (SheetView), its headers, styles and collections.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Class StyleInfo
        Public Property Name As String
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property CellType As ICellType
        Public Property Locked As Boolean
        Public Property Border As FarPoint.Win.IBorder
        Public Property Parent As String
        Public Property TextIndent As Integer
        Public Property NoteIndicatorColor As Color
        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    Public Class GridLine
        Public Property Type As GridLineType = GridLineType.Flat
        Public Property Color As Color = Color.LightGray
        Public Property HighlightColor As Color = Color.White
        Public Property ShadowColor As Color = Color.Gray
        Public Property Width As Integer = 1
        Sub New()
        End Sub
        Sub New(type As GridLineType)
            Me.Type = type
        End Sub
        Sub New(type As GridLineType, color As Color)
            Me.Type = type : Me.Color = color
        End Sub
        Sub New(type As GridLineType, color As Color, highlightColor As Color, shadowColor As Color, width As Integer)
            Me.Type = type : Me.Color = color : Me.HighlightColor = highlightColor : Me.ShadowColor = shadowColor : Me.Width = width
        End Sub
    End Class

    ''' <summary>Common part of the header and footer areas.</summary>
    Public MustInherit Class HeaderArea
        Friend ReadOnly Property Store As CellStore
        Protected ReadOnly Sheet As SheetView
        Friend Sub New(sheet As SheetView, store As CellStore)
            Me.Sheet = sheet : Me.Store = store
        End Sub
        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Store)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Store)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Store)
            End Get
        End Property
        Public Property Visible As Boolean = True
        Public Property DefaultStyle As New StyleInfo
        Public Property HorizontalGridLine As New GridLine(GridLineType.Flat, Color.Gray)
        Public Property VerticalGridLine As New GridLine(GridLineType.Flat, Color.Gray)
        Public Property AutoText As HeaderAutoText
        Public Property AutoTextIndex As Integer = -1
        Public Property AutoSortIndex As Integer = -1
        Public Property AutoFilterIndex As Integer = -1
        Public Property ColumnCount As Integer
            Get
                Return Store.ColumnCount
            End Get
            Set(v As Integer)
                Store.SetColCount(v) : Sheet?.OnDataChanged()
            End Set
        End Property
        Public Property RowCount As Integer
            Get
                Return Store.RowCount
            End Get
            Set(v As Integer)
                Store.SetRowCount(v) : Sheet?.OnDataChanged()
            End Set
        End Property
        Public Function GetClip(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer) As String
            Return Store.GetClip(row, column, rowCount, columnCount, True)
        End Function
        Public Function GetClipValue(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer) As String
            Return Store.GetClip(row, column, rowCount, columnCount, False)
        End Function
        Public Sub SetClip(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, value As String)
            Store.SetClip(row, column, rowCount, columnCount, value, True) : Sheet?.OnDataChanged()
        End Sub
        Public Sub SetClipValue(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, value As String)
            Store.SetClip(row, column, rowCount, columnCount, value, False) : Sheet?.OnDataChanged()
        End Sub
        Friend Shared Function Letters(i As Integer) As String
            Dim s = ""
            i += 1
            While i > 0
                Dim m = (i - 1) Mod 26
                s = ChrW(65 + m) & s
                i = (i - 1) \ 26
            End While
            Return s
        End Function
    End Class

    Public Class ColumnHeader
        Inherits HeaderArea
        Friend Sub New(sheet As SheetView, store As CellStore)
            MyBase.New(sheet, store)
            AutoText = HeaderAutoText.Letters
        End Sub
        Friend ReadOnly Property AutoTextRow As Integer
            Get
                Return If(AutoTextIndex >= 0 AndAlso AutoTextIndex < RowCount, AutoTextIndex, Math.Max(0, RowCount - 1))
            End Get
        End Property
        Friend Function LabelOf(c As Integer) As String
            Return TextAt(AutoTextRow, c)
        End Function
        Friend Function TextAt(r As Integer, c As Integer) As String
            Dim d = Store.GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.Value IsNot Nothing Then Return Store.GetText(r, c)
            If r <> AutoTextRow Then Return ""
            Select Case AutoText
                Case HeaderAutoText.Letters : Return If(Sheet.ReferenceStyle = ReferenceStyle.R1C1, (c + 1).ToString, Letters(c))
                Case HeaderAutoText.Numbers : Return (c + 1).ToString
            End Select
            Return ""
        End Function
    End Class

    Public Class RowHeader
        Inherits HeaderArea
        Friend Sub New(sheet As SheetView, store As CellStore)
            MyBase.New(sheet, store)
            AutoText = HeaderAutoText.Numbers
        End Sub
        Friend ReadOnly Property AutoTextColumn As Integer
            Get
                Return If(AutoTextIndex >= 0 AndAlso AutoTextIndex < ColumnCount, AutoTextIndex, Math.Max(0, ColumnCount - 1))
            End Get
        End Property
        Friend Function LabelOf(r As Integer) As String
            Return TextAt(r, AutoTextColumn)
        End Function
        Friend Function TextAt(r As Integer, c As Integer) As String
            Dim d = Store.GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.Value IsNot Nothing Then Return Store.GetText(r, c)
            If c <> AutoTextColumn Then Return ""
            Select Case AutoText
                Case HeaderAutoText.Letters : Return Letters(r)
                Case HeaderAutoText.Numbers : Return (r + 1).ToString
            End Select
            Return ""
        End Function
    End Class

    Public Class ColumnFooter
        Inherits HeaderArea
        Friend Sub New(sheet As SheetView, store As CellStore)
            MyBase.New(sheet, store)
            Visible = False
        End Sub
    End Class

    Public Class SheetCorner
        Inherits HeaderArea
        Friend Sub New(sheet As SheetView, store As CellStore)
            MyBase.New(sheet, store)
        End Sub
    End Class

    Public Class CellPadding
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
        Sub New()
        End Sub
        Sub New(all As Integer)
            Left = all : Top = all : Right = all : Bottom = all
        End Sub
        Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
    End Class

    Public Class AlternatingRow
        Public Property CellPadding As New CellPadding
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
    End Class

    Public Class AlternatingRows
        Implements IEnumerable
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.GetEnumerator()
        End Function
        Private ReadOnly list As New List(Of AlternatingRow) From {New AlternatingRow, New AlternatingRow}
        Public Function [Get](i As Integer) As AlternatingRow
            While list.Count <= i : list.Add(New AlternatingRow) : End While
            Return list(i)
        End Function
        Default Public ReadOnly Property Item(i As Integer) As AlternatingRow
            Get
                Return [Get](i)
            End Get
        End Property
        Public Property Count As Integer
            Get
                Return list.Count
            End Get
            Set(v As Integer)
                While list.Count < v : list.Add(New AlternatingRow) : End While
                If list.Count > v Then list.RemoveRange(v, list.Count - v)
            End Set
        End Property
    End Class

    Public Class TitleInfo
        Public Property Visible As Boolean
        Public Property Text As String = ""
        Public Property Height As Integer = 20
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Empty
        Public Property HorizontalAlignment As CellHorizontalAlignment = CellHorizontalAlignment.Center
        Public Property VerticalAlignment As CellVerticalAlignment = CellVerticalAlignment.Center
        Public Property Border As FarPoint.Win.IBorder
    End Class

    Public Class GroupBarInfo
        Public Property Visible As Boolean
        Public Property Text As String = ""
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class RangeGroupInfo
        Public Property Start As Integer
        Public Property Count As Integer
        Public Property Collapsed As Boolean
    End Class

    Public Class GroupInfoCollection
        Inherits List(Of RangeGroupInfo)
    End Class
End Namespace
