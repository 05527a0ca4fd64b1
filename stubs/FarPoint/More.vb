' Stands in for the FarPoint spreadsheet library: further members of the sheet, its rows and columns and the
' control that the program calls (ranges, groups, viewports, input map, files, printing).
Imports System.IO
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Enum CursorType : Normal : ColumnHeader : RowHeader : ColumnResize : RowResize : DragDrop : DragFill : End Enum
    Public Enum InputMapMode : WhenFocused : WhenAncestorOfFocused : End Enum
    Public Enum TextOrientation : TextHorizontal : TextVertical : TextTopDown : TextVerticalFlipped : TextRotation : TextRotateCustom : End Enum

    Public Class Keystroke
        Private ReadOnly KeyCode As Keys
        Private ReadOnly Modifiers As Keys
        Sub New(keyCode As Keys, modifiers As Keys)
            Me.KeyCode = keyCode : Me.Modifiers = modifiers
        End Sub
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim k = TryCast(obj, Keystroke)
            Return k IsNot Nothing AndAlso k.KeyCode = KeyCode AndAlso k.Modifiers = Modifiers
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return KeyCode Or Modifiers
        End Function
    End Class

    ''' <summary>Key to action map; the control looks up Enter here to know where the active cell goes.</summary>
    Public Class InputMap
        Private ReadOnly map As New Dictionary(Of Keystroke, Object)
        Public Sub Put(key As Keystroke, action As Object)
            map(key) = action
        End Sub
        Public Function [Get](key As Keystroke) As Object
            Dim a As Object = Nothing
            map.TryGetValue(key, a)
            Return a
        End Function
    End Class

    Partial Public Class SheetView
        Public Property SheetCornerStyle As New StyleInfo
        Public Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public Property RestrictRows As Boolean
        Public Property RestrictColumns As Boolean
        Public Property MaximumIterations As Integer = 100
        Public Property MaximumChange As Double = 0.001
        Public Property Iteration As Boolean
        Public Property FrozenTrailingRowCount As Integer
        Public Property FrozenTrailingColumnCount As Integer
        Public Property AllowTableCorner As Boolean
        Public Property SelectionFont As Font
        Public Property NullFont As Font
        Public Property LockFont As Font
        Public Property NullForeColor As Color
        Public Property NullBackColor As Color
        Public Property DataAllowAddNew As Boolean
        Public Property AllowGroup As Boolean
        Public Property StartingRowNumber As Integer = 1
        Public Property StartingColumnNumber As Integer = 1
        Public Property RangeGroupButtonStyle As RangeGroupButtonStyle
        Public Property GroupVerticalIndent As Integer
        Public Property GroupMaximumLevel As Integer = 5
        Public Property GroupInfos As New GroupInfoCollection
        Public Property GroupFooterVisible As Boolean
        Public Property GroupBarVisible As Boolean
        Public Property DisplayZero As Boolean = True
        Public Property DataAutoHeadings As Boolean = True
        Public Property AutoSortFrozenRows As Boolean
        Public Property AutoSortTrailingFrozenRows As Boolean

        Public ReadOnly Property NonEmptyColumnCount As Integer
            Get
                Return GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
            End Get
        End Property
        Public ReadOnly Property NonEmptyRowCount As Integer
            Get
                Return GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End Get
        End Property
        Public Function GetColumnAutoText(column As Integer) As String
            Return HeaderArea.Letters(column)
        End Function
        ''' <summary>First column whose Tag equals tag.</summary>
        Public Function GetColumnFromTag(startColumn As Column, tag As Object) As Column
            Dim start = If(startColumn Is Nothing, 0, startColumn.Index + 1)
            For c = start To ColumnCount - 1
                Dim t = Data.PeekCol(c)?.Tag
                If t IsNot Nothing AndAlso Object.Equals(t.ToString, tag?.ToString) Then Return Columns(c)
            Next
            Return Nothing
        End Function

        Public Property ColumnHeaderRowCount As Integer
            Get
                Return ColumnHeader.RowCount
            End Get
            Set(v As Integer)
                ColumnHeader.RowCount = v
            End Set
        End Property
        Public Property RowHeaderColumnCount As Integer
            Get
                Return RowHeader.ColumnCount
            End Get
            Set(v As Integer)
                RowHeader.ColumnCount = v
            End Set
        End Property
        Public Property ColumnFooterRowCount As Integer
            Get
                Return ColumnFooter.RowCount
            End Get
            Set(v As Integer)
                ColumnFooter.RowCount = v
            End Set
        End Property
        Public Property ColumnHeaderAutoTextIndex As Integer
            Get
                Return ColumnHeader.AutoTextIndex
            End Get
            Set(v As Integer)
                ColumnHeader.AutoTextIndex = v
            End Set
        End Property
        Public Property RowHeaderAutoTextIndex As Integer
            Get
                Return RowHeader.AutoTextIndex
            End Get
            Set(v As Integer)
                RowHeader.AutoTextIndex = v
            End Set
        End Property
        Public Property ColumnHeaderAutoSortIndex As Integer
            Get
                Return ColumnHeader.AutoSortIndex
            End Get
            Set(v As Integer)
                ColumnHeader.AutoSortIndex = v
            End Set
        End Property
        Public Property ColumnHeaderAutoFilterIndex As Integer
            Get
                Return ColumnHeader.AutoFilterIndex
            End Get
            Set(v As Integer)
                ColumnHeader.AutoFilterIndex = v
            End Set
        End Property

        Private formulaParsing As Integer
        Public Sub SuspendFormulaParsing()
            formulaParsing += 1
        End Sub
        Public Sub ResumeFormulaParsing()
            formulaParsing = Math.Max(0, formulaParsing - 1)
        End Sub

        ''' <summary>Copies or moves a block; -1 for a row (column) means whole columns (rows).</summary>
        Public Sub CopyRange(fromRow As Integer, fromColumn As Integer, toRow As Integer, toColumn As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            If fromRow < 0 OrElse toRow < 0 OrElse rowCount < 0 Then fromRow = 0 : toRow = 0 : rowCount = Me.RowCount
            If fromColumn < 0 OrElse toColumn < 0 OrElse columnCount < 0 Then fromColumn = 0 : toColumn = 0 : columnCount = Me.ColumnCount
            Copy(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount)
            If fromColumn <> toColumn AndAlso rowCount = Me.RowCount Then
                For c = 0 To columnCount - 1
                    Dim ci = Data.PeekCol(fromColumn + c)
                    If ci IsNot Nothing AndAlso Not dataOnly Then
                        While Data.ColInfos.Count <= toColumn + c : Data.ColInfos.Add(Nothing) : End While
                        Data.ColInfos(toColumn + c) = ci.Copy()
                    End If
                    Dim h = ColumnHeader.Store.GetCell(ColumnHeader.AutoTextRow, fromColumn + c, False)
                    ColumnHeader.Store.SetCell(ColumnHeader.AutoTextRow, toColumn + c, If(h Is Nothing, Nothing, h.Copy()))
                Next
            End If
        End Sub
        Public Sub MoveRange(fromRow As Integer, fromColumn As Integer, toRow As Integer, toColumn As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            If fromRow < 0 OrElse toRow < 0 OrElse rowCount < 0 Then fromRow = 0 : toRow = 0 : rowCount = Me.RowCount
            If fromColumn < 0 OrElse toColumn < 0 OrElse columnCount < 0 Then fromColumn = 0 : toColumn = 0 : columnCount = Me.ColumnCount
            Move(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount)
        End Sub

        Public Function GetRangeGroupLevels(isRowGroup As Boolean) As Integer
            Return If(GroupInfos.Count > 0, 1, 0)
        End Function
        Public Function GetRangeGroupInfo(level As Integer, isRowGroup As Boolean) As RangeGroupInfo()
            Return GroupInfos.ToArray()
        End Function

        Public Function SaveTextFile(fileName As String, flags As TextFileFlags, headers As IncludeHeaders, rowDelimiter As String, columnDelimiter As String) As Boolean
            Return SaveTextFile(fileName, flags, headers, rowDelimiter, columnDelimiter, "")
        End Function

        ' ---- files ----
        Public Function Save(fileName As String, dataOnly As Boolean) As Boolean
            XmlIO.SaveSheets({Me}, fileName) : Return True
        End Function
        Public Function Save(stream As Stream, dataOnly As Boolean) As Boolean
            XmlIO.ToXml({Me}).Save(stream) : Return True
        End Function
        Public Function Open(fileName As String) As Boolean
            Return LoadXml(fileName)
        End Function
        Public Function Open(stream As Stream) As Boolean
            Dim l = XmlIO.FromXml(Xml.Linq.XElement.Load(stream))
            If l.Count > 0 Then CopyFrom(l(0)) : SheetName = l(0).SheetName
            OnDataChanged()
            Return True
        End Function
        Public Function OpenExcel(fileName As String, sheetIndex As Integer) As Boolean
            Return FarPoint.Excel.ExcelIO.ReadSheet(Me, fileName, sheetIndex)
        End Function
        Public Function SaveHtmlRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, rowHeader As Boolean, columnHeader As Boolean, fileName As String) As Boolean
            Dim tmp = CloneRange(row, column, rowCount, columnCount)
            tmp.RowHeader.Visible = rowHeader : tmp.ColumnHeader.Visible = columnHeader
            File.WriteAllText(fileName, TextIO.ToHtml(tmp)) : Return True
        End Function
        Public Function SaveTextFileRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, fileName As String, flags As TextFileFlags, headers As IncludeHeaders, rowDelimiter As String, columnDelimiter As String, cellDelimiter As String) As Boolean
            Return CloneRange(row, column, rowCount, columnCount).SaveTextFile(fileName, flags, headers, rowDelimiter, columnDelimiter, cellDelimiter)
        End Function
        ''' <summary>A new sheet holding a copy of the block (with its column labels).</summary>
        Friend Function CloneRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer) As SheetView
            If row < 0 Then row = 0 : rowCount = Me.RowCount
            If column < 0 Then column = 0 : columnCount = Me.ColumnCount
            Dim s As New SheetView(SheetName)
            s.RowCount = rowCount : s.ColumnCount = columnCount
            For c = 0 To columnCount - 1
                s.ColumnHeader.Store.GetCell(0, c, True).Value = ColumnHeader.LabelOf(column + c)
                Dim ci = Data.PeekCol(column + c)
                If ci IsNot Nothing Then s.Data.ColInfo(c).CellType = ci.CellType
                For r = 0 To rowCount - 1
                    Dim d = Data.GetCell(row + r, column + c, False)
                    If d Is Nothing Then Continue For
                    Dim cp = d.Copy() : cp.Value = Data.GetValue(row + r, column + c) : cp.Formula = Nothing
                    s.Data.SetCell(r, c, cp)
                Next
            Next
            For r = 0 To rowCount - 1
                s.RowHeader.Store.GetCell(r, 0, True).Value = RowHeader.LabelOf(row + r)
            Next
            Return s
        End Function
    End Class

    Partial Public Class LineBase
        Public Property PageBreak As Boolean
            Get
                Return I0().PageBreak
            End Get
            Set(v As Boolean)
                Apply(Sub(x) x.PageBreak = v)
            End Set
        End Property
        Public Property TextIndent As Integer
        Public Property NoteIndicatorSize As Size
        Public Property NoteIndicatorColor As Color
        Public Property NoteIndicatorPosition As NoteIndicatorPosition
        Public Property CanFocus As Boolean = True
        Public Property TabStop As Boolean = True
        Public ReadOnly Property Index2 As Integer
            Get
                Return Last
            End Get
        End Property
    End Class

    Partial Friend Class LineInfo
        Public PageBreak As Boolean
    End Class

    Partial Public Class Column
        Public ReadOnly Property Parent As Columns
            Get
                Return New Columns(Store)
            End Get
        End Property
        Public Property ShowSortIndicator As Boolean = True
        ''' <summary>The formula of every cell of the column; relative references are written for row 1.</summary>
        Public Property Formula As String
            Get
                Return If(Store.GetCell(0, First, False)?.Formula, "")
            End Get
            Set(v As String)
                If v IsNot Nothing AndAlso v.StartsWith("=") Then v = v.Substring(1)
                Calc.Check(v)
                Dim n = Math.Max(1, If(Store.Sheet Is Nothing, Store.RowCount, Store.Sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1))
                For c = First To Last
                    For r = 0 To Math.Min(n, Store.RowCount) - 1
                        Dim d = Store.GetCell(r, c, v <> "")
                        If d Is Nothing Then Continue For
                        d.Formula = If(v = "", Nothing, v) : d.FormulaRow = 0 : d.FormulaCol = c
                        If v = "" Then d.Value = Nothing
                    Next
                Next
                Store.Sheet?.OnDataChanged()
            End Set
        End Property
        Public Sub Remove()
            Store.Sheet.RemoveColumns(First, Last - First + 1)
        End Sub
        Public Sub Add()
            Store.Sheet.AddColumns(First, Last - First + 1)
        End Sub
    End Class

    Partial Public Class Row
        Public ReadOnly Property Parent As Rows
            Get
                Return New Rows(Store)
            End Get
        End Property
        Public Sub Remove()
            Store.Sheet.RemoveRows(First, Last - First + 1)
        End Sub
        Public Sub Add()
            Store.Sheet.AddRows(First, Last - First + 1)
        End Sub
    End Class

    Partial Public Class Columns
        Public ReadOnly Property Parent As Object
            Get
                Return Store.Sheet
            End Get
        End Property
    End Class
    Partial Public Class Rows
        Public ReadOnly Property Parent As Object
            Get
                Return Store.Sheet
            End Get
        End Property
    End Class

    Partial Friend Class CellData
        Public FormulaRow As Integer, FormulaCol As Integer
    End Class

    Partial Public Class AlternatingRow
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property TextIndent As Integer
        Public Property TabStop As Boolean = True
        Public Property NoteIndicatorSize As Size
        Public Property NoteIndicatorPosition As NoteIndicatorPosition
        Public Property NoteIndicatorColor As Color
        Public Property Locked As Boolean
        Public Property CanFocus As Boolean = True
        Public Property Border As FarPoint.Win.IBorder
        Public Property Index As Integer
    End Class

    Partial Public Class TitleInfo
        Public Property CellType As ICellType
        Public Property HorizontalAlign As CellHorizontalAlignment
            Get
                Return HorizontalAlignment
            End Get
            Set(v As CellHorizontalAlignment)
                HorizontalAlignment = v
            End Set
        End Property
        Public Property VerticalAlign As CellVerticalAlignment
            Get
                Return VerticalAlignment
            End Get
            Set(v As CellVerticalAlignment)
                VerticalAlignment = v
            End Set
        End Property
    End Class

    Partial Public Class RangeGroupInfo
        Public ReadOnly Property [End] As Integer
            Get
                Return Start + Count - 1
            End Get
        End Property
    End Class

    Partial Public Class SheetViewCollection
        Public Sub Move(fromIndex As Integer, toIndex As Integer)
            If fromIndex = toIndex OrElse fromIndex < 0 Then Return
            Dim s = Me(fromIndex)
            Items.RemoveAt(fromIndex) : Items.Insert(Math.Min(toIndex, Count), s)
            owner.SheetsChanged()
        End Sub
    End Class

    Partial Public Class FpSpread
        Public Property TitleInfo As New TitleInfo
        Public Property TabStripInsertTab As Boolean
        Public Property EnableCrossSheetReference As Boolean = True
        Public Property ClipboardPasteToFill As Boolean
        Public Property CellNoteIndicatorVisible As Boolean = True
        Public Property AllowUndo As Boolean = True
        Private ReadOnly maps As New Dictionary(Of InputMapMode, InputMap)
        Public Function GetInputMap(mode As InputMapMode) As InputMap
            If Not maps.ContainsKey(mode) Then maps(mode) = New InputMap
            Return maps(mode)
        End Function
        ''' <summary>What Enter does, from the input maps (next row when nothing is set).</summary>
        Friend Function EnterAction() As Object
            For Each m In maps.Values
                Dim a = m.Get(New Keystroke(Keys.Enter, Keys.None))
                If a IsNot Nothing Then Return a
            Next
            Return SpreadActions.MoveToNextRow
        End Function
        Public Sub SetCursor(type As CursorType, cursor As Cursor)
            If type = CursorType.Normal Then Me.Cursor = cursor
        End Sub
        Public Sub SetViewportLeftColumn(viewportRow As Integer, viewportColumn As Integer, column As Integer)
            SetViewportLeftColumn(viewportColumn, column)
        End Sub
        Public Sub SetActiveViewport(viewportRow As Integer, viewportColumn As Integer, x As Integer)
        End Sub
        Public Function GetCellFromPixel(viewportRow As Integer, viewportColumn As Integer, x As Integer, y As Integer) As CellRange
            Dim r, c As Integer
            Dim a = HitTest(New Point(x, y), r, c)
            If a = Area.None OrElse a = Area.Tabs Then Return New CellRange(-1, -1, 0, 0)
            Return New CellRange(r, c, 1, 1)
        End Function

        ' ---- files: the whole book ----
        Public Function Save(fileName As String, dataOnly As Boolean) As Boolean
            ' A serializable Tag of the spread is kept in the file (binary, base64), as the book's data.
            Dim root = XmlIO.ToXml(Sheets)
            If Tag IsNot Nothing AndAlso Tag.GetType().IsSerializable Then
                Using ms As New MemoryStream
                    Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(ms, Tag)
                    root.Add(New Xml.Linq.XElement("Tag", Convert.ToBase64String(ms.ToArray())))
                End Using
            End If
            root.Save(fileName) : Return True
        End Function
        Public Function Open(fileName As String) As Boolean
            Dim xroot = Xml.Linq.XElement.Load(fileName)
            Dim l = XmlIO.FromXml(xroot)
            Tag = Nothing
            If xroot.Element("Tag") IsNot Nothing Then
                Using ms As New MemoryStream(Convert.FromBase64String(xroot.Element("Tag").Value))
                    Tag = New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(ms)
                End Using
            End If
            Sheets.Clear()
            For Each s In l : Sheets.Add(s) : Next
            ActiveSheetIndex = 0
            Return True
        End Function
        Public Function OpenExcel(fileName As String) As Boolean
            Dim names = GetExcelSheetNames(fileName)
            Sheets.Clear()
            For i = 0 To names.Length - 1
                Dim s As New SheetView(names(i))
                FarPoint.Excel.ExcelIO.ReadSheet(s, fileName, i)
                Sheets.Add(s)
            Next
            If Sheets.Count > 0 Then mActive = -1 : ActiveSheetIndex = 0
            Return True
        End Function
        Public Function SaveExcel(fileName As String) As Boolean
            Return SaveExcel(fileName, FarPoint.Excel.ExcelSaveFlags.NoFlagsSet)
        End Function
        Public Function SaveExcel(fileName As String, flags As FarPoint.Excel.ExcelSaveFlags) As Boolean
            Return FarPoint.Excel.ExcelIO.Write(Sheets, fileName, flags, IncludeHeaders.None)
        End Function
        Public Function SaveExcel(fileName As String, flags As FarPoint.Excel.ExcelSaveFlags, password As String) As Boolean
            Return SaveExcel(fileName, flags)
        End Function
        Public Function SaveExcel(fileName As String, headers As IncludeHeaders) As Boolean
            Return FarPoint.Excel.ExcelIO.Write(Sheets, fileName, FarPoint.Excel.ExcelSaveFlags.NoFlagsSet, headers)
        End Function
        Public Shared Function GetExcelSheetNames(fileName As String) As String()
            Return FarPoint.Excel.ExcelIO.SheetNames(fileName)
        End Function
        Public Function IsExcelFile(fileName As String) As Boolean
            Return FarPoint.Excel.ExcelIO.IsExcel(fileName)
        End Function

        ' ---- printing ----
        Public Sub PrintSheet(sheet As SheetView)
            SheetPrinter.Print(Me, sheet)
        End Sub
        Public Sub PrintSheet(sheetIndex As Integer)
            PrintSheet(If(sheetIndex < 0, ActiveSheet, Sheets(sheetIndex)))
        End Sub
        Public Sub ShowPageSetup(sheet As SheetView, showPrinter As Boolean, showPaper As Boolean)
            SheetPrinter.PageSetup(sheet)
        End Sub
    End Class
End Namespace

Namespace FarPoint.Win.Spread.CellType
    Public Enum DateTimeEditorValue : DateTime : [String] : End Enum
    Public Enum NegativeFormat : UseRegional : Parentheses : LeadingMinusSign : LeadingMinusSignSpace : TrailingMinusSign : TrailingMinusSignSpace : End Enum
    Public Enum CurrencyNegativeFormat : UseRegional : Parentheses : LeadingMinusSign : TrailingMinusSign : End Enum
    Public Enum CurrencyPositiveFormat : UseRegional : CurrencySymbolBefore : CurrencySymbolAfter : CurrencySymbolBeforeSpace : CurrencySymbolAfterSpace : End Enum
    Public Enum PercentNegativeFormat : UseRegional : PercentAfter : PercentBefore : PercentAfterSpace : PercentBeforeSpace : End Enum
    Public Enum PercentPositiveFormat : UseRegional : PercentAfter : PercentBefore : PercentAfterSpace : PercentBeforeSpace : End Enum
    Public Enum FractionMode : [Decimal] : Fraction : End Enum
    Public Enum FractionDenominatorPrecision : UpToOneDigit : UpToTwoDigits : UpToThreeDigits : Halves : Quarters : Eighths : Sixteenths : Tenths : Hundredths : Custom : End Enum

    Partial Public Class EditBaseCellType
        Public Property TextOrientation As FarPoint.Win.TextOrientation
        Public Property TextRotationAngle As Double
        Public Property AutoCompleteCustomSource As New AutoCompleteStringCollection
        Public Property AutoCompleteSource As AutoCompleteSource = AutoCompleteSource.None
        Public Property AutoCompleteMode As AutoCompleteMode = AutoCompleteMode.None
        Public Property AutoFillAutoCompleteCustomSource As Boolean
        Public Property StringTrim As StringTrimming
        Public Property [Static] As Boolean
        Public Property DropDownButton As Boolean
        Public Property ButtonAlign As FarPoint.Win.ButtonAlign
        Public Property CharacterSet As Integer
    End Class
    Partial Public Class BaseCellType
        Public Property AcceptsArrowKeys As FarPoint.Win.SuperEdit.AcceptsArrowKeys
    End Class
    Partial Public Class EmptyCellType
        Public Property StringTrim As StringTrimming
    End Class
    Partial Public Class ComboBoxCellType
        Public Property AutoCompleteCustomSource As New AutoCompleteStringCollection
        Public Property AutoCompleteSource As AutoCompleteSource = AutoCompleteSource.None
        Public Property AutoCompleteMode As AutoCompleteMode = AutoCompleteMode.None
        Public Property AutoFillAutoCompleteCustomSource As Boolean
        Public Property ListOffset As Integer
        Public Property CharacterSet As Integer
        Public Property CharacterCasing As CharacterCasing
    End Class
    Partial Public Class NumberCellType
        Public Property SpinWrap As Boolean
        Public Property SpinIntegerIncrement As Double = 1
        Public Property SpinDecimalIncrement As Double = 0.1
        Public Property NegativeFormat As Object
        Public Property PositiveFormat As Object
        Public Property FractionMode As FractionMode
        Public Property FractionRenderOnly As Boolean
        Public Property FractionDenominatorPrecision As FractionDenominatorPrecision
        Public Property FractionDenominatorDigits As Integer
        Public Property FractionCustomFormat As String
        Public Property FractionConvertWholeNumbers As Boolean
    End Class
    Partial Public Class GeneralCellType
        Public Property NegativeRed As Boolean
    End Class
    Partial Public Class DateTimeCellType
        Public Property EditorValue As DateTimeEditorValue
        Public Property TimeSeparator As String = ":"
        Public Property DateSeparator As String = "/"
    End Class
End Namespace
