' Helpers for the spreadsheet child forms of the application, built on the FarPoint Spread grid
' and NMath statistics types. RowNext and ColumnNext step the active cell of a frmBook one row or
' column forward or back, grow the sheet when OptionData allows it, and report the new selection
' to frmMain. The Column2Type, Column2Text, Text2ColumnType, ColumnCellType and ColumnGetImage
' functions convert between a column's Spread cell type, the ColumnType enum, localized names from
' XVST.mainres and icons. Other functions copy a column's data into NMath data-frame columns to
' find levels, sizes or existing values, and build column labels that do not repeat within a
' sheet.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.SuperEdit
Imports CenterSpace.NMath.Stats

Partial Public Module VST

	#Region "Declaration"

#End Region

	''' <summary>
	''' Returns False without moving when the form is not a frmBook, when the first row is active
	''' and the move is backward, when the last row is active and rows may not be added, or when an
	''' exception is logged.
	''' </summary>
	Public Function RowNext(ByVal _next As Boolean, ByVal ChildForm As Form) As Boolean

		If Not TypeOf ChildForm Is frmBook Then
			Return False
		End If

		Try
			Dim _parent As frmBook = CType(ChildForm, frmBook)
			' The offset is +1 for a forward move and -1 for a backward one, and is added to the
			' active row index below.
			Dim m_Offset As Integer = CType(IIf(_next, 1, -1), Integer)
			With _parent.Book.ActiveSheet
				If Not _next And .ActiveRowIndex = 0 Then
					Beep()
					Return False
				End If
				' The row count has to grow before SetActiveCell, so the target row exists. For
				' example, with 5 rows and row 4 active, AutoAddRow raises the count to 6, the
				' form is marked changed, and row 5 becomes active.
				If _next And .ActiveRowIndex = .RowCount - 1 Then
					If OptionData.AutoAddRow Then
						.RowCount += 1
						_parent.SetChange(True)
					Else
						Beep()
						Return False
					End If
				End If
				' The column is reset to 0, so a row move always lands on the first cell of the
				' new row.
				.SetActiveCell(.ActiveRowIndex + m_Offset, 0)
				' The -1 column arguments make the selection cover the whole new row, which is
				' then passed to frmMain as the current selection.
				.AddSelection(.ActiveRowIndex, - 1, 1, - 1)
				frmMain.NewSelection(_parent.Book.ActiveSheet, .GetSelection(0), Nothing, True, False, False, False, False, False)
			End With
			_parent.Book.ShowActiveCell(VerticalPosition.Bottom, HorizontalPosition.Left)
			_parent.UpdateCellRefLabel(_parent.Book.ActiveSheet)
			Return True
		Catch ex As Exception
			WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
			Return False
		End Try
	End Function

	''' <summary>
	''' Follows the same steps as RowNext on the column axis, but returns the new active column
	''' index rather than a flag, and -1 for every refusal or error.
	''' </summary>
	Public Function ColumnNext(ByVal _next As Boolean, ByVal ChildForm As Form) As Integer

		If Not TypeOf ChildForm Is frmBook Then
			Return -1
		End If

		Try
			Dim _parent As frmBook = CType(ChildForm, frmBook)
			Dim m_Offset As Integer = CType(IIf(_next, 1, -1), Integer)
			With _parent.Book.ActiveSheet
				If Not _next And .ActiveColumnIndex = 0 Then
					Beep()
					Return -1
				End If
				' As in RowNext, the new column is added before it is activated when AutoAddColumn
				' is set. Otherwise the move stops with a beep.
				If _next And .ActiveColumnIndex = .ColumnCount - 1 Then
					If OptionData.AutoAddColumn Then
						.ColumnCount += 1
						_parent.SetChange(True)
					Else
						Beep()
						Return -1
					End If
				End If
				' The row is reset to 0, and the -1 row arguments below select the whole column.
				.SetActiveCell(0, .ActiveColumnIndex + m_Offset)
				.AddSelection(- 1, .ActiveColumnIndex, - 1, 1)
				frmMain.NewSelection(_parent.Book.ActiveSheet, .GetSelection(0), Nothing, True, False, False, False, False, False)
			End With
			_parent.Book.ShowActiveCell(VerticalPosition.Center, HorizontalPosition.Right)
			_parent.UpdateCellRefLabel(_parent.Book.ActiveSheet)
			Return _parent.Book.ActiveSheet.ActiveColumnIndex
		Catch ex As Exception
			WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
			Return -1
		End Try
	End Function

#Region  "Column"

	''' <summary>
	''' DateTime is counted as numeric along with Currency, Number and Percentage. Every other
	''' ColumnType, None included, returns False.
	''' </summary>
	Public Function ColumnIsNumeric(ByVal Column As Column) As Boolean
		Dim ct As ColumnType = Column2Type(Column)
		If ct = ColumnType.Currency OrElse ct = ColumnType.Number OrElse ct = ColumnType.Percentage OrElse ct = ColumnType.DateTime Then
			Return True
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' Checks whether another row of the column already holds the text, leaving out the row at
	''' _rowindex so that a cell is not matched against itself. Empty text returns False at once.
	''' </summary>
	Public Function ColumnTextExist(ByVal _column As Column, ByVal _rowindex As Integer, ByVal _text As String) As Boolean
		If _text = "" Then
			Return False
		End If
		Dim mysheet As SheetView = CType(_column.Parent.Parent, SheetView)
		' Reads the column as clipboard text from row 0 through the last non-empty data row of the
		' whole sheet. The rows come back separated by CRLF, so Split gives one string per row.
		Dim tmpval As String = mysheet.GetClipValue(0, _column.Index, mysheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1, 1)
		'NOTE: Conversion nearly impossible in many cases, we convert to general type only
		Dim _newcol As New CenterSpace.NMath.Stats.DFStringColumn(_column.Label, Split(tmpval, vbCrLf))
		' For example, with values "a","b","a" and _rowindex 0, removing row 0 leaves "b","a". The
		' counts then contain "a", and the function returns True for "a".
		If _rowindex < _newcol.Count Then _newcol.RemoveAt(_rowindex)
		Dim tmpcounts As System.Collections.IDictionary = CenterSpace.NMath.Stats.StatsFunctions.Counts(_newcol)
		' Empty cells appear under an empty key in the counts, and that key is dropped so blank
		' rows never count as a match.
		tmpcounts.Remove("")
		Return tmpcounts.Contains(_text)
	End Function

	''' <summary>
	''' Returns the distinct non-empty values of a sheet column as strings. The data is read the
	''' same way as in ColumnTextExist, and the order is that of the count dictionary's keys.
	''' </summary>
	Public Function ColumnLevels(ByVal Column As Column) As String()
		Dim mysheet As SheetView = CType(Column.Parent.Parent, SheetView)
		Dim tmpval As String = mysheet.GetClipValue(0, Column.Index, mysheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1, 1)
		'NOTE: Conversion nearly impossible in many cases, we convert to general type only
		Dim newcol As New CenterSpace.NMath.Stats.DFStringColumn(Column.Label, Split(tmpval, vbCrLf))
		Dim tmpcounts As System.Collections.IDictionary = CenterSpace.NMath.Stats.StatsFunctions.Counts(newcol)
		Dim tmplist As New ArrayList(tmpcounts.Keys)
		' The missing-value marker and the empty string are both removed, so blanks and missing
		' entries never appear as levels.
		tmplist.Remove(newcol.MissingValue)
		tmplist.Remove("")
		' The array is sized to the filtered list, so a column with no usable values gives an
		' empty array.
		Dim templevels(tmplist.Count - 1) As String
		Array.Copy(tmplist.ToArray, templevels, tmplist.Count)
		Return templevels
	End Function

	''' <summary>
	''' Same level extraction as the Column overload, but for an NMath column that already exists,
	''' so no sheet is read.
	''' </summary>
	Public Function ColumnLevels(ByVal Item As IDFColumn) As String()
		Dim tmpcounts As System.Collections.IDictionary = CenterSpace.NMath.Stats.StatsFunctions.Counts(Item)
		Dim tmplist As New ArrayList(tmpcounts.Keys)
		tmplist.Remove(Item.MissingValue)
		tmplist.Remove("")
		Dim templevels(tmplist.Count - 1) As String
		Array.Copy(tmplist.ToArray, templevels, tmplist.Count)
		Return templevels
	End Function

	''' <summary>
	''' Detect column type from FarPoint.Win.Spread.Column
	''' </summary>
	''' <param name="col">Which column</param>
	''' <returns>Type of column</returns>
	Public Function Column2Type(ByVal col As Column) As ColumnType
		' A column with no cell type maps to None, and so does any cell type not listed below.
		If col.CellType Is Nothing Then
			Return ColumnType.None
		ElseIf TypeOf col.CellType Is CellType.EmptyCellType Then
			Return ColumnType.Empty
		ElseIf TypeOf col.CellType Is CellType.NumberCellType Then
			Return ColumnType.Number
		ElseIf TypeOf col.CellType Is CellType.ComboBoxCellType Then
			Return ColumnType.Factor
		ElseIf TypeOf col.CellType Is CellType.DateTimeCellType Then
			Return ColumnType.DateTime
		ElseIf TypeOf col.CellType Is CellType.PercentCellType Then
			Return ColumnType.Percentage
		ElseIf TypeOf col.CellType Is CellType.CurrencyCellType Then
			Return ColumnType.Currency
		ElseIf TypeOf col.CellType Is CellType.GeneralCellType Then
			Return ColumnType.General
		ElseIf TypeOf col.CellType Is CellType.TextCellType Then
			Return ColumnType.Text
		ElseIf TypeOf col.CellType Is CellType.CheckBoxCellType Then
			Return ColumnType.CheckBox
		ElseIf TypeOf col.CellType Is CellType.MaskCellType Then
			Return ColumnType.Mask
		Else
			Return ColumnType.None
		End If

	End Function

	''' <summary>
	''' Detect column type from FarPoint.Win.Spread.TitleInfo
	''' </summary>
	''' <param name="_info">Which column</param>
	''' <returns>Type of column</returns>
	Public Function Column2Type(ByVal _info As TitleInfo) As ColumnType
		' Gives the same mapping as the Column overload, for header TitleInfo objects.
		If _info.CellType Is Nothing Then
			Return ColumnType.None
		ElseIf TypeOf _info.CellType Is CellType.EmptyCellType Then
			Return ColumnType.Empty
		ElseIf TypeOf _info.CellType Is CellType.NumberCellType Then
			Return ColumnType.Number
		ElseIf TypeOf _info.CellType Is CellType.ComboBoxCellType Then
			Return ColumnType.Factor
		ElseIf TypeOf _info.CellType Is CellType.DateTimeCellType Then
			Return ColumnType.DateTime
		ElseIf TypeOf _info.CellType Is CellType.PercentCellType Then
			Return ColumnType.Percentage
		ElseIf TypeOf _info.CellType Is CellType.CurrencyCellType Then
			Return ColumnType.Currency
		ElseIf TypeOf _info.CellType Is CellType.GeneralCellType Then
			Return ColumnType.General
		ElseIf TypeOf _info.CellType Is CellType.TextCellType Then
			Return ColumnType.Text
		ElseIf TypeOf _info.CellType Is CellType.CheckBoxCellType Then
			Return ColumnType.CheckBox
		ElseIf TypeOf _info.CellType Is CellType.MaskCellType Then
			Return ColumnType.Mask
		Else
			Return ColumnType.None
		End If

	End Function

	''' <summary>
	''' Convert ColumnType to its display text
	''' </summary>
	''' <param name="col">Convert type</param>
	Public Function Column2Text(ByVal col As ColumnType) As String
		' Any value outside the listed cases maps to the "column.Null" resource text.
		Select Case col
			Case ColumnType.None
				Return XVST.mainres.GetString("column.None")
			Case ColumnType.Empty
				Return XVST.mainres.GetString("column.Empty")
			Case ColumnType.Number
				Return XVST.mainres.GetString("column.Number")
			Case ColumnType.Factor
				Return XVST.mainres.GetString("column.Factor")
			Case ColumnType.DateTime
				Return XVST.mainres.GetString("column.DateTime")
			Case ColumnType.Percentage
				Return XVST.mainres.GetString("column.Percent")
			Case ColumnType.Currency
				Return XVST.mainres.GetString("column.Currency")
			Case ColumnType.General
				Return XVST.mainres.GetString("column.General")
			Case ColumnType.Text
				Return XVST.mainres.GetString("column.Text")
			Case ColumnType.CheckBox
				Return XVST.mainres.GetString("column.CheckBox")
			Case ColumnType.Mask
				Return XVST.mainres.GetString("column.Mask")
			Case Else
				Return XVST.mainres.GetString("column.Null")
		End Select
	End Function

	''' <summary>
	''' Yields the same text as Column2Text(Column2Type(col)) in one pass: no cell type gives the
	''' None text and an unlisted cell type gives the Null text.
	''' </summary>
	Public Function Column2Text(ByVal col As Column) As String
		If col.CellType Is Nothing Then
			Return XVST.mainres.GetString("column.None")
		ElseIf TypeOf col.CellType Is CellType.EmptyCellType Then
			Return XVST.mainres.GetString("column.Empty")
		ElseIf TypeOf col.CellType Is CellType.NumberCellType Then
			Return XVST.mainres.GetString("column.Number")
		ElseIf TypeOf col.CellType Is CellType.ComboBoxCellType Then
			Return XVST.mainres.GetString("column.Factor")
		ElseIf TypeOf col.CellType Is CellType.DateTimeCellType Then
			Return XVST.mainres.GetString("column.DateTime")
		ElseIf TypeOf col.CellType Is CellType.PercentCellType Then
			Return XVST.mainres.GetString("column.Percent")
		ElseIf TypeOf col.CellType Is CellType.CurrencyCellType Then
			Return XVST.mainres.GetString("column.Currency")
		ElseIf TypeOf col.CellType Is CellType.GeneralCellType Then
			Return XVST.mainres.GetString("column.General")
		ElseIf TypeOf col.CellType Is CellType.TextCellType Then
			Return XVST.mainres.GetString("column.Text")
		ElseIf TypeOf col.CellType Is CellType.CheckBoxCellType Then
			Return XVST.mainres.GetString("column.CheckBox")
		ElseIf TypeOf col.CellType Is CellType.MaskCellType Then
			Return XVST.mainres.GetString("column.Mask")
		Else
			Return XVST.mainres.GetString("column.Null")
		End If
	End Function

	''' <summary>
	''' Matches the string against the current localized resource names, so it reverses Column2Text
	''' only under the same resource culture. The "column.Null" text is not among the cases.
	''' </summary>
	Public Function Text2ColumnType(ByVal str As String) As ColumnType
		Select Case str
			Case XVST.mainres.GetString("column.None")
				Return ColumnType.None
			Case XVST.mainres.GetString("column.Empty")
				Return ColumnType.Empty
			Case XVST.mainres.GetString("column.Number")
				Return ColumnType.Number
			Case XVST.mainres.GetString("column.Factor")
				Return ColumnType.Factor
			Case XVST.mainres.GetString("column.DateTime")
				Return ColumnType.DateTime
			Case XVST.mainres.GetString("column.Percent")
				Return ColumnType.Percentage
			Case XVST.mainres.GetString("column.Currency")
				Return ColumnType.Currency
			Case XVST.mainres.GetString("column.General")
				Return ColumnType.General
			Case XVST.mainres.GetString("column.Text")
				Return ColumnType.Text
			Case XVST.mainres.GetString("column.CheckBox")
				Return ColumnType.CheckBox
			Case XVST.mainres.GetString("column.Mask")
				Return ColumnType.Mask
		End Select
	End Function

	''' <summary>
	''' Calculate Rows size of a column
	''' </summary>
	Public Function ColumnSize(ByVal Column As Column) As Integer
		' Works on a clone, so moving and removing columns leaves the visible sheet untouched.
		Dim _tmparr As SheetView = CType(Column.Parent.Parent, SheetView).Clone
		With _tmparr
			' After the target column is moved to index 0, every other column is removed. The last
			' non-empty data row of the clone then belongs to that column alone.
			.MoveColumn(Column.Index, 0, True)
			.RemoveColumns(1, .ColumnCount - 1)
			' The size runs up to the last filled row, so inner blanks count. Data in rows 0 and 4
			' gives 5.
			Return .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
		End With
	End Function

	Public Function ColumnCellType(ByVal _type As ColumnType) As CellType.ICellType
		' A column of a new, separate SheetView only holds the cell type while it is configured,
		' and the cell type object is what gets returned.
		Dim tmpcolumn As Column = New SheetView().Columns(0)
		Select Case _type
			Case ColumnType.CheckBox
				tmpcolumn.CellType = New CellType.CheckBoxCellType
			Case ColumnType.None
				tmpcolumn.CellType = Nothing
			' Factor columns get an editable combo box whose autocomplete draws on its own item
			' list.
			Case ColumnType.Factor
				tmpcolumn.CellType = New CellType.ComboBoxCellType
				With CType(tmpcolumn.CellType, CellType.ComboBoxCellType)
					.AutoCompleteMode = AutoCompleteMode.SuggestAppend
					.AutoCompleteSource = AutoCompleteSource.ListItems
					.AutoFillAutoCompleteCustomSource = True
					.AcceptsArrowKeys = AcceptsArrowKeys.Caret
					.Editable = True
				End With
			Case ColumnType.Currency, ColumnType.General, ColumnType.Number, ColumnType.Percentage, ColumnType.Text, ColumnType.DateTime, ColumnType.Mask, ColumnType.Empty
				Select Case _type
					Case ColumnType.Currency
						tmpcolumn.CellType = New CellType.CurrencyCellType
					Case ColumnType.General
						tmpcolumn.CellType = New CellType.GeneralCellType
					Case ColumnType.Number
						tmpcolumn.CellType = New CellType.NumberCellType
					Case ColumnType.Percentage
						tmpcolumn.CellType = New CellType.PercentCellType
					Case ColumnType.Text
						tmpcolumn.CellType = New CellType.TextCellType
					Case ColumnType.DateTime
						tmpcolumn.CellType = New CellType.DateTimeCellType
					Case ColumnType.Mask
						tmpcolumn.CellType = New CellType.MaskCellType
					Case ColumnType.Empty
						tmpcolumn.CellType = New CellType.EmptyCellType
				End Select
				' The edit-based types share one autocomplete setup drawn from a custom source,
				' which is filled automatically from entered values.
				With CType(tmpcolumn.CellType, CellType.EditBaseCellType)
					.AutoCompleteMode = AutoCompleteMode.SuggestAppend
					.AutoCompleteSource = AutoCompleteSource.CustomSource
					.AutoFillAutoCompleteCustomSource = True
					.AcceptsArrowKeys = AcceptsArrowKeys.Caret
				End With

		End Select
		' ColumnType.None returns Nothing.
		Return tmpcolumn.CellType
	End Function

	''' <summary>
	''' Copies a column's cells, as objects, into an NMath generic column named after the column
	''' label. The work is done on a clone with that column moved to index 0.
	''' </summary>
	Public Function Column2DFColumn(ByVal Column As Column) As CenterSpace.NMath.Stats.DFColumn
		Dim mysheet As SheetView = CType(Column.Parent.Parent, SheetView).Clone
		Dim result As New CenterSpace.NMath.Stats.DFGenericColumn(Column.Label)
		With mysheet
			Dim myrow As Row
			.MoveColumn(Column.Index, 0, True)
			For Each myrow In .Rows
				' The loop stops after the last non-empty data row of the clone. Rows further down
				' are never read.
				If myrow.Index > .GetLastNonEmptyRow(NonEmptyItemFlag.Data) Then Exit For
				' Empty cells are stored as "", which keeps row positions aligned with the sheet.
				If IsNothing(.GetValue(myrow.Index, 0)) Then
					result.Add("")
				Else
					result.Add(.GetValue(myrow.Index, 0))
				End If
			Next
		End With
		Return result
	End Function

	''' <summary>
	''' Stacks the chosen data-frame columns into two columns, "factor" and "data". Each source
	''' column's name becomes a factor level.
	''' </summary>
	Public Function Column2Factor(ByVal df As CenterSpace.NMath.Stats.DataFrame, ByVal cols() As Integer) As CenterSpace.NMath.Stats.DataFrame
		Dim result As New CenterSpace.NMath.Stats.DataFrame
		Dim names As New System.Collections.Generic.List(Of String)()
		Dim indices As New System.Collections.Generic.List(Of Integer)()
		Dim values As New System.Collections.Generic.List(Of Double)()
		Dim groupNum As Integer = 0
		For Each column As Integer In cols
			Dim subset As New CenterSpace.NMath.Stats.Subset(column, 1)
			' Each selected column is cleaned on its own, so rows are dropped per column and the
			' columns may contribute different numbers of values.
			result = df.GetColumns(subset).CleanAndRemoveRows
			Dim col As CenterSpace.NMath.Stats.IDFColumn = result(0)
			names.Add(col.Name)
			' Group numbers follow the order of cols, one per source column, and groupNum advances
			' after each column.
			indices.AddRange(New CenterSpace.NMath.Stats.Subset(groupNum, col.Count, 0).Indices)
			values.AddRange(col.ToDoubleArray())
			groupNum += 1
		Next column

		' The factor is built from the collected names and indices, and its comma-separated string
		' form gives the text of the "factor" column. The numeric values are all source values in
		' order: two columns with 3 and 2 clean values give 5 data values.
		Dim f As New CenterSpace.NMath.Stats.Factor(names.ToArray(), indices.ToArray())
		result = New CenterSpace.NMath.Stats.DataFrame
		result.AddColumn(New CenterSpace.NMath.Stats.DFStringColumn("factor", Split(f.ToString, ",")))
		result.AddColumn(New CenterSpace.NMath.Stats.DFNumericColumn("data", values.ToArray()))
		Return result
	End Function

	''' <summary>
	''' Picks a 64-pixel cell-type icon. A Nothing column and an unlisted cell type both get the
	''' VariableNothing2 icon, while no cell type and EmptyCellType share the empty icon.
	''' </summary>
	Public Function ColumnGetImage(ByVal _col As Column) As Image
		Dim tmpres As Image
		If _col Is Nothing Then
			Return My.Resources.VariableNothing2.ToBitmap
		End If
		With _col
			If .CellType Is Nothing Then
				tmpres = My.Resources.celltype_empty_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.CheckBoxCellType Then
				tmpres = My.Resources.celltype_checkbox_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.CurrencyCellType Then
				tmpres = My.Resources.celltype_currency_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.DateTimeCellType Then
				tmpres = My.Resources.celltype_datetime_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.ComboBoxCellType Then
				tmpres = My.Resources.celltype_factor_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.GeneralCellType Then
				tmpres = My.Resources.celltype_general_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.MaskCellType Then
				tmpres = My.Resources.celltype_mask_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.NumberCellType Then
				tmpres = My.Resources.celltype_number_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.PercentCellType Then
				tmpres = My.Resources.celltype_percentage_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.TextCellType Then
				tmpres = My.Resources.celltype_text_64.ToBitmap
			ElseIf TypeOf .CellType Is CellType.EmptyCellType Then
				tmpres = My.Resources.celltype_empty_64.ToBitmap
			Else
				tmpres = My.Resources.VariableNothing2.ToBitmap
			End If
		End With
		Return tmpres
	End Function

	''' <summary>
	''' Only combo-box (Factor) columns have levels here. Any other cell type, or none, gives an
	''' empty array.
	''' </summary>
	Public Function ColumnGetLevels(ByVal _column As Column) As String()
		Dim tmplist As New List(Of String)
		If TypeOf _column.CellType Is CellType.ComboBoxCellType Then
			tmplist.AddRange(CType(_column.CellType, CellType.ComboBoxCellType).Items)
		End If
		Return tmplist.ToArray
	End Function

	''' <summary>
	''' Kiểm tra tên cột có bị trùng không
	''' </summary>
	''' <param name="columns">Tập các cột</param>
	''' <param name="label">Nhãn của cột cần ktra</param>
	Public Function ColumnDuplicated(ByVal columns As Columns, ByVal label As String) As Boolean
		' The scan stops at the first column whose index is more than one past the last non-empty
		' column. With the last data in column 2, columns 0 to 3 are compared.
		Dim mysheet As SheetView = CType(columns.Parent, SheetView)
		For Each _col As Column In columns
			If _col.Index > mysheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1 Then Return False
			' Both sides are trimmed, so "age " duplicates "age".
			If _col.Label.Trim = label.Trim Then Return True
		Next
		Return False
	End Function

	''' <summary>
	''' Tạo ra 1 tên cột với tên cơ sở
	''' </summary>
	''' <param name="columns">Tập các cột</param>
	''' <param name="base">Nhãn cơ sở</param>
	Public Function ColumnGetFreeLabel(ByVal columns As Columns, ByVal base As String) As String
		' The base label is returned unchanged when it is free. Otherwise numbered suffixes are
		' tried.
		If Not ColumnDuplicated(columns, base) Then Return base

		Dim cnt As Boolean
		Dim cnt_next As Integer = 1
		While (True)
			cnt = False
			' Candidates are base.1, base.2 and so on. With "x" and "x.1" taken, the result is
			' "x.2".
			Dim new_name As String = base & "." & cnt_next.ToString
			For Each _col As Column In columns
				' This check compares labels exactly, without trimming, and over all columns,
				' unlike ColumnDuplicated.
				If _col.Label = new_name Then
					cnt = True
					cnt_next += 1
					Exit For
				End If
			Next
			If Not cnt Then
				Return new_name
			End If
		End While
	End Function

	''' <summary>
	''' Thay đổi tên cột để nó là duy nhất trong 1 sheet
	''' </summary>
	''' <param name="_sheet">Sheet</param>
	''' <param name="_txt">Tên cột</param>
	Public Function ColumnSetUnique(ByVal _sheet As SheetView, ByVal _txt As String) As String
		' The first header row of every column is read as tab-separated clip text and split into
		' the existing header texts.
		Dim tmpheaderval As String = _sheet.ColumnHeader.GetClip(0, -1, 1, -1)
		Dim tmparr As New List(Of String)(Split(tmpheaderval, vbTab))
		' The name is passed through RMakeName before both the first check and the numbered
		' candidates.
		_txt = RMakeName(_txt)
		If Not tmparr.Contains(_txt) Then
			Return _txt
		End If
		Dim cnt As Integer = 1
		Do While True
			' Tries _txt.1, _txt.2 and so on until a header text is free, then returns it.
			Dim newtxt As String = _txt & "." & cnt
			If Not tmparr.Contains(newtxt) Then
				Return newtxt
			End If
			cnt += 1
		Loop
	End Function

	Public Function TitleInfoChangeType(ByVal _info As TitleInfo, ByVal CellType As ColumnType) As Boolean
		Return True
	End Function

#End Region
End Module
