' Helpers for a spreadsheet column: switching its cell type, reading the VSTValidation kept in its
' Tag, and testing which ColumnFormat options fit the column's current cell type. ColumnChangeType
' assigns a cell type built by ColumnCellType and, by default, refreshes the property grid on
' frmMain. The column's Tag is shared state: ColumnHasValidation only reads it, while
' ColumnGetValidation writes a new VSTValidation into it when none is there. So callers that must
' not attach a validation should test with ColumnHasValidation first. ColumnHasFormat only reads
' the column's CellType, so its answer changes whenever ColumnChangeType runs.
Option Strict On
Imports System.Drawing

Imports FarPoint.Win
Imports C1.Win.C1FlexGrid
Imports FarPoint.Win.Spread
Imports System.Xml

Partial Public Module VST

#Region "Spreadsheet Enums"
    Public Enum RowTypesEnum
        DataStart
        _Data
        DataEnd
    End Enum
    ''' <summary>
    ''' Members take default values from 0 in declared order, so btn0 through btn9 equal the digits
    ''' 0 through 9, and btnDecimal follows at 10.
    ''' </summary>
    Public Enum CalculatorToolStripCtrl
        btn0
        btn1
        btn2
        btn3
        btn4
        btn5
        btn6
        btn7
        btn8
        btn9
        btnDecimal
        btnComma
        btnPi
        btnI
        btnSeperator
    End Enum

    ''' <summary>
    ''' Used to identify whether values belong to data, formatting options, or variable names.
    ''' </summary>
    ''' <remarks>Data Set Points are on the cell level.
    ''' Formmatting options are on the cell level.
    ''' Names are at the column level.</remarks>
    Public Enum SpreadsheetPoint
        DataSet
        FormatOptions
        Names
    End Enum
#End Region

#Region "Spreadsheet Methods"
    ''' <summary>
    ''' Maps a ColumnType to a concrete cell type on the column and returns True, or returns False
    ''' for any type not listed, leaving the column and grid untouched. None clears the cell type to
    ''' Nothing, unlike Empty, which assigns a built cell type.
    ''' </summary>
    Public Function ColumnChangeType(ByVal _column As FarPoint.Win.Spread.Column, ByVal CellType As ColumnType, Optional ByVal _UpdateGrid As Boolean = True) As Boolean
        Dim _sheet As SheetView = CType(_column.Parent.Parent, FarPoint.Win.Spread.SheetView)
        Dim _ListSelection As Integer
        Select Case CellType
            Case ColumnType.Currency
                _column.CellType = ColumnCellType(ColumnType.Currency)
            Case ColumnType.DateTime
                _column.CellType = ColumnCellType(ColumnType.DateTime)
            Case ColumnType.Factor
                ' The cast below assumes ColumnCellType(Factor) yields a ComboBoxCellType; any
                ' other type would throw InvalidCastException. The combo items are refilled from
                ' ColumnLevels on each call, so the list matches the column's current levels.
                _column.CellType = ColumnCellType(ColumnType.Factor)
                CType(_column.CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = ColumnLevels(_column)
            Case ColumnType.General
                _column.CellType = ColumnCellType(ColumnType.General)
            Case ColumnType.Empty
                _column.CellType = ColumnCellType(ColumnType.Empty)
            Case ColumnType.None
                _column.CellType = Nothing
            Case ColumnType.Number
                _column.CellType = ColumnCellType(ColumnType.Number)
            Case ColumnType.Percentage
                _column.CellType = ColumnCellType(ColumnType.Percentage)
            Case ColumnType.Text
                _column.CellType = ColumnCellType(ColumnType.Text)
            Case ColumnType.Mask
                _column.CellType = ColumnCellType(ColumnType.Mask)
            Case ColumnType.CheckBox
                _column.CellType = ColumnCellType(ColumnType.CheckBox)
            Case Else
                Return False
        End Select
        ' Passing False skips the property grid refresh, so several columns can be changed without
        ' refreshing frmMain each time.
        If _UpdateGrid Then
            ' The combo selection index is read before the refresh and written back after it, so
            ' the same property row stays selected in cboProperty.
            _ListSelection = frmMain.cboProperty.SelectedIndex
            frmMain.UpdatePropertyGrid(Nothing, Nothing)
            frmMain.cboProperty.SelectedIndex = _ListSelection
        End If

        Return True
    End Function

    ''' <summary>
    ''' Detemines if a column has a VST Validation.
    ''' </summary>
    ''' <param name="_column">The column to test.</param>
    ''' <returns>True if column has a VST Validation.</returns>
    ''' <remarks>This method should be used before calling GetValidation to avoid the addition of a VST Validation.</remarks>
    Public Function ColumnHasValidation(ByVal _column As FarPoint.Win.Spread.Column) As Boolean
        ' A Tag holding any other object counts as no validation; this check never modifies the
        ' Tag.
        If _column.Tag Is Nothing OrElse Not TypeOf _column.Tag Is VSTValidation Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Always returns a VSTValidation. If the Tag is Nothing or holds another type, it is
    ''' overwritten with New VSTValidation(False), so a call has the side effect of attaching a
    ''' validation and discarding any other Tag value.
    ''' </summary>
    Public Function ColumnGetValidation(ByVal _column As FarPoint.Win.Spread.Column) As VSTValidation
        If _column.Tag Is Nothing OrElse Not TypeOf _column.Tag Is VSTValidation Then
            _column.Tag = New VSTValidation(False)
        End If
        Return CType(_column.Tag, VSTValidation)
    End Function

    ''' <summary>
    ''' Reports whether a format option applies to the column's current cell type. TypeOf ... Is
    ''' also matches derived types, so tests against a base type such as EditBaseCellType cover its
    ''' subclasses. A column whose CellType is Nothing gets False for every option, since TypeOf
    ''' Nothing is always False.
    ''' </summary>
    Public Function ColumnHasFormat(ByVal _column As FarPoint.Win.Spread.Column, ByVal _fmt As ColumnFormat) As Boolean
        Select Case _fmt
            Case ColumnFormat.NullDisplay,
                  ColumnFormat.WordWrap,
                  ColumnFormat.DropDownButton,
                  ColumnFormat.ButtonAlign, ColumnFormat.ReadOnly_, ColumnFormat.Static_
                Return TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType
            Case ColumnFormat.TextRotationAngle
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType)
            ' NegativeRed also accepts GeneralCellType, unlike the numeric option group below. For
            ' example, a GeneralCellType column returns True here but False for DecimalPlaces.
            Case ColumnFormat.NegativeRed
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.GeneralCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType)
            ' Numeric display and spin options apply to currency, number and percent cells only.
            ' For example, a PercentCellType column returns True for DecimalPlaces, and also True
            ' for PositiveFormat in the next case.
            Case ColumnFormat.Separator,
                ColumnFormat.DecimalPlaces, ColumnFormat.DecimalSeparator, ColumnFormat.FixedPoint, ColumnFormat.LeadingZero,
                ColumnFormat.MaximumValue, ColumnFormat.MinimumValue, ColumnFormat.NegativeFormat,
                ColumnFormat.ShowSeparator, ColumnFormat.SpinDecimalIncrement, ColumnFormat.SpinIntegerIncrement, ColumnFormat.SpinWrap
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType)
            Case ColumnFormat.PositiveFormat
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType)
            Case ColumnFormat.ScrollBars
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.TextCellType)
            Case ColumnFormat.PercentSign
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType)
            ' The Fraction options are valid only for NumberCellType. A PercentCellType column
            ' asking for FractionMode returns False, even though it passes the numeric group
            ' above.
            Case ColumnFormat.FractionCustomFormat
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType)
            Case ColumnFormat.FractionDenominatorDigits
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType)
            Case ColumnFormat.Multiline
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.TextCellType)
            Case ColumnFormat.FractionMode
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType)
            Case ColumnFormat.FractionRenderOnly
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType)
            Case ColumnFormat.FractionConvertWholeNumbers
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType)
            Case ColumnFormat.TextOrientation
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType)
            Case ColumnFormat.FractionDenominatorPrecision
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType)
            ' SpinButton adds DateTimeCellType to the numeric types, so a date column can show a
            ' spin button but gets False for SpinWrap.
            Case ColumnFormat.SpinButton
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType)
            Case ColumnFormat.CharacterCasing, ColumnFormat.CharacterSet
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.TextCellType Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType)
            Case ColumnFormat.StringTrim
                ' StringTrim is the only option besides AcceptsArrowKeys that accepts
                ' EmptyCellType.
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EmptyCellType)
            ' The list options, including Items, are valid only for ComboBoxCellType, which is the
            ' type a Factor column carries.
            Case ColumnFormat.Editable, ColumnFormat.Items, ColumnFormat.ItemData, ColumnFormat.ListAlignment,
                    ColumnFormat.ListOffset, ColumnFormat.ListWidth, ColumnFormat.MisplacedItem
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType)
            Case ColumnFormat.MaxLength
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.TextCellType)
            Case ColumnFormat.DateSeparator, ColumnFormat.DateTimeFormat, ColumnFormat.DateDefault,
                    ColumnFormat.MaximumDate,
                    ColumnFormat.MaximumTime,
                    ColumnFormat.MinimumDate,
                    ColumnFormat.MinimumTime,
                    ColumnFormat.TimeDefault,
                    ColumnFormat.TimeSeparator
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType)
            Case ColumnFormat.AcceptsArrowKeys
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EmptyCellType)
            Case ColumnFormat.AutoCompleteCustomSource, ColumnFormat.AutoCompleteMode,
                    ColumnFormat.AutoCompleteSource, ColumnFormat.AutoFillAutoCompleteCustomSource
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType _
                Or TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType)
            Case ColumnFormat.CurrencySymbol, ColumnFormat.ShowCurrencySymbol
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType)
            ' These options are valid only for CheckBoxCellType.
            Case ColumnFormat.ThreeState, ColumnFormat.TextTrue, ColumnFormat.TextFalse, ColumnFormat.TextIndeterminate
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CheckBoxCellType)
            Case ColumnFormat.DateEditorValue
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType)
            Case ColumnFormat.FactorEditorValue
                Return (TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType)
            ' Any ColumnFormat not listed returns False, so an option added to the enum is
            ' reported as unsupported until a case is added here.
            Case Else
                Return False

        End Select
    End Function

#End Region


End Module
