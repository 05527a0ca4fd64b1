' Applies one formatting setting, chosen by a ColumnFormat value, to the cell type of a FarPoint
' Spread column, after converting the loosely typed value with Visual Basic conversion functions
' to the type the property takes. Some cases cast straight to one cell type. Others test the cell
' type with TypeOf against a fixed list and throw InvalidCastException when nothing matches. Null
' references, cast failures and unsupported formats are all logged with one localized message
' naming the format and the column, while any other exception is logged as it stands. The function
' returns True after the assignment and False after any logged failure, so a caller can apply
' settings one by one and check each.
Imports C1.Win.C1Chart
Imports NMathStats
Imports System.ComponentModel
Imports System.Math
Imports System.Resources
Imports System.Text
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports Infragistics.Win
Imports Infragistics.Win.AppStyling
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports NMath
Imports System.Windows
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Module VST

    ''' <summary>
    ''' Takes the target column, which setting to change and the new value as Object. The value must
    ''' be convertible to the property's type, for example "True" for a flag or 2 or "2" for an
    ''' integer. It changes exactly one property of _column.CellType, or in the MisplacedItem case
    ''' one property of the object returned by ColumnGetValidation, and reports success as a Boolean
    ''' instead of throwing.
    ''' </summary>
    Public Function ColumnSetFormat(ByVal _column As Column, ByVal _fmt As ColumnFormat, ByVal _value As Object) As Boolean
        ' Every failure path below ends in one of the Catch blocks, so no exception escapes to the
        ' caller. Both deliberate throws and conversion errors become a logged message and a False
        ' result.
        Try
            ' Each case performs a single assignment. Setting several formats means calling this
            ' function once per format.
            Select Case _fmt
                ' Cases without a TypeOf test rely on DirectCast. A column whose cell type is the
                ' wrong class raises InvalidCastException, and one with no cell type raises
                ' NullReferenceException on the property set. Both go to the same type error
                ' message as the explicit throws.
                Case ColumnFormat.NullDisplay
                    DirectCast(_column.CellType, EditBaseCellType).NullDisplay = CStr(_value)
                Case ColumnFormat.WordWrap
                    DirectCast(_column.CellType, EditBaseCellType).WordWrap = CBool(_value)
                Case ColumnFormat.DropDownButton
                    DirectCast(_column.CellType, EditBaseCellType).DropDownButton = CBool(_value)
                Case ColumnFormat.ButtonAlign
                    ' CInt produces an Integer that is then narrowed implicitly to the property's
                    ' type. A value such as 2.5 is rounded by CInt to the even integer 2 before
                    ' that assignment.
                    DirectCast(_column.CellType, EditBaseCellType).ButtonAlign = CInt(_value)
                Case ColumnFormat.ReadOnly_
                    DirectCast(_column.CellType, EditBaseCellType).ReadOnly = CBool(_value)
                Case ColumnFormat.Static_
                    DirectCast(_column.CellType, EditBaseCellType).Static = CBool(_value)
                Case ColumnFormat.StringTrim
                    DirectCast(_column.CellType, EditBaseCellType).StringTrim = CInt(_value)
                ' TextRotationAngle and TextOrientation accept two cell type families, edit based
                ' types and date time types. Every other cell type is rejected.
                Case ColumnFormat.TextRotationAngle
                    ' The TypeOf tests run in order and the first match wins. If a cell type
                    ' satisfies an earlier test, the later branches are never reached for it. Keep
                    ' this in mind when reordering or adding branches.
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                        DirectCast(_column.CellType, EditBaseCellType).TextRotationAngle = CDbl(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType Then
                        DirectCast(_column.CellType, DateTimeCellType).TextRotationAngle = CDbl(_value)
                    Else
                        ' A cell type outside the tested list is deliberately reported as a cast
                        ' failure, so it gets the same "format not valid for this column" log
                        ' message as a failed DirectCast.
                        Throw New InvalidCastException
                    End If
                ' NegativeRed is the only negative number option that also accepts
                ' GeneralCellType. NegativeFormat below takes only currency, number and percent
                ' cells.
                Case ColumnFormat.NegativeRed
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).NegativeRed = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.GeneralCellType Then
                        DirectCast(_column.CellType, GeneralCellType).NegativeRed = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).NegativeRed = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).NegativeRed = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' CInt of Nothing gives 0, so passing no value selects the property's zero setting
                ' instead of failing. The same holds for CBool, which gives False.
                Case ColumnFormat.NegativeFormat
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).NegativeFormat = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).NegativeFormat = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).NegativeFormat = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.ShowSeparator
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).ShowSeparator = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).ShowSeparator = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).ShowSeparator = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' PositiveFormat is limited to currency and percent cells. A NumberCellType column
                ' falls to the Else branch and logs the type error.
                Case ColumnFormat.PositiveFormat
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).PositiveFormat = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).PositiveFormat = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' The following settings each belong to a single cell type, so each case has one
                ' TypeOf test and one throw for everything else: the percent sign, the currency
                ' symbol options, the check box texts and ThreeState.
                Case ColumnFormat.PercentSign
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).PercentSign = CStr(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' Spin increments are converted with CSng, so a value such as 0.1 is stored with
                ' single precision. Text like "0.5" is parsed using the current culture's number
                ' rules.
                Case ColumnFormat.SpinDecimalIncrement
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).SpinDecimalIncrement = CSng(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).SpinDecimalIncrement = CSng(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).SpinDecimalIncrement = CSng(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.DecimalSeparator
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).DecimalSeparator = CStr(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).DecimalSeparator = CStr(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).DecimalSeparator = CStr(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.CurrencySymbol
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).CurrencySymbol = CStr(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.ShowCurrencySymbol
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).ShowCurrencySymbol = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.TextFalse
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CheckBoxCellType Then
                        DirectCast(_column.CellType, CheckBoxCellType).TextFalse = CStr(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.TextIndeterminate
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CheckBoxCellType Then
                        DirectCast(_column.CellType, CheckBoxCellType).TextIndeterminate = CStr(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.TextTrue
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CheckBoxCellType Then
                        DirectCast(_column.CellType, CheckBoxCellType).TextTrue = CStr(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.ThreeState
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CheckBoxCellType Then
                        DirectCast(_column.CellType, CheckBoxCellType).ThreeState = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' This case has the same three numeric cell types and the same Single conversion
                ' as SpinDecimalIncrement, but it sets the integer step.
                Case ColumnFormat.SpinIntegerIncrement
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).SpinIntegerIncrement = CSng(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).SpinIntegerIncrement = CSng(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).SpinIntegerIncrement = CSng(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' ScrollBars and Multiline apply only to TextCellType. Other edit based cells are
                ' rejected even though they pass the DirectCast cases at the top.
                Case ColumnFormat.ScrollBars
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.TextCellType Then
                        DirectCast(_column.CellType, TextCellType).ScrollBars = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.FractionCustomFormat
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).FractionCustomFormat = CStr(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' The branch order here is number, percent, currency, unlike the currency-first
                ' order used elsewhere. Each type still matches exactly one TypeOf test.
                Case ColumnFormat.Separator
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).Separator = CStr(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).Separator = CStr(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).Separator = CStr(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.FractionDenominatorDigits
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).FractionDenominatorDigits = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.Multiline
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.TextCellType Then
                        DirectCast(_column.CellType, TextCellType).Multiline = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.FractionMode
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).FractionMode = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.FractionRenderOnly
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).FractionRenderOnly = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.FractionConvertWholeNumbers
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).FractionConvertWholeNumbers = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' The value is narrowed to Short first and then cast to the enum. A number outside
                ' the Short range, such as 40000, raises OverflowException, which goes to the
                ' general catch and is logged as it stands.
                Case ColumnFormat.TextOrientation
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                        DirectCast(_column.CellType, EditBaseCellType).TextOrientation = CType(CShort(_value), FarPoint.Win.TextOrientation)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType Then
                        DirectCast(_column.CellType, DateTimeCellType).TextOrientation = CType(CShort(_value), FarPoint.Win.TextOrientation)
                    Else
                        Throw New InvalidCastException
                    End If
                    'TEXT ROTATION ANGLE DONE ABOVE
                Case ColumnFormat.FractionDenominatorPrecision
                    ' The integer value is cast to the FractionDenominatorPrecision enum without
                    ' checking that it names a defined member.
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).FractionDenominatorPrecision = CType(CInt(_value), FractionDenominatorPrecision)
                    Else
                        Throw New InvalidCastException
                    End If
                ' The same Integer-to-enum conversion is used for all three numeric cell types, so
                ' one stored value works for whichever of them the column has.
                Case ColumnFormat.LeadingZero
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).LeadingZero = CType(CInt(_value), FarPoint.Win.Spread.CellType.LeadingZero)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).LeadingZero = CType(CInt(_value), FarPoint.Win.Spread.CellType.LeadingZero)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).LeadingZero = CType(CInt(_value), FarPoint.Win.Spread.CellType.LeadingZero)
                    Else
                        Throw New InvalidCastException
                    End If
                ' SpinButton is the only spin option that also accepts DateTimeCellType. SpinWrap
                ' and the spin increments take only currency, number and percent cells.
                Case ColumnFormat.SpinButton
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).SpinButton = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType Then
                        DirectCast(_column.CellType, DateTimeCellType).SpinButton = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).SpinButton = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).SpinButton = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.SpinWrap
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).SpinWrap = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).SpinWrap = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        ' CType to Boolean performs the same conversion as the CBool used in the
                        ' sibling branches, so all three cell types treat the input alike.
                        DirectCast(_column.CellType, PercentCellType).SpinWrap = CType(_value, Boolean)
                    Else
                        Throw New InvalidCastException
                    End If
                ' For the DecimalPlaces and FixedPoint cases, text that does not parse, such as
                ' "two", makes CInt or CBool throw InvalidCastException. It is then logged with
                ' the same type error as an unsupported cell type.
                Case ColumnFormat.DecimalPlaces
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).DecimalPlaces = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).DecimalPlaces = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).DecimalPlaces = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.FixedPoint
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).FixedPoint = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).FixedPoint = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).FixedPoint = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' CharacterCasing and CharacterSet are shared by text and combo box cells, and
                ' each receives the Integer implicitly narrowed to its property type.
                Case ColumnFormat.CharacterCasing
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.TextCellType Then
                        DirectCast(_column.CellType, TextCellType).CharacterCasing = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then
                        DirectCast(_column.CellType, ComboBoxCellType).CharacterCasing = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.CharacterSet
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.TextCellType Then
                        DirectCast(_column.CellType, TextCellType).CharacterSet = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then
                        DirectCast(_column.CellType, ComboBoxCellType).CharacterSet = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' The currency bound is converted with CDec while number and percent bounds use
                ' CDbl. A value such as 0.1 is kept exactly for currency cells but becomes the
                ' nearest Double for the others.
                Case ColumnFormat.MaximumValue
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).MaximumValue = CDec(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).MaximumValue = CDbl(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).MaximumValue = CDbl(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' The minimum is converted the same way as the maximum. The two are set in
                ' separate calls, and no ordering check between them is made here.
                Case ColumnFormat.MinimumValue
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                        DirectCast(_column.CellType, CurrencyCellType).MinimumValue = CDec(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.NumberCellType Then
                        DirectCast(_column.CellType, NumberCellType).MinimumValue = CDbl(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.PercentCellType Then
                        DirectCast(_column.CellType, PercentCellType).MinimumValue = CDbl(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' Combo box cells are tested before the edit base test, and EmptyCellType is
                ' accepted as a third option for arrow key handling.
                Case ColumnFormat.AcceptsArrowKeys
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then
                        DirectCast(_column.CellType, ComboBoxCellType).AcceptsArrowKeys = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                        DirectCast(_column.CellType, EditBaseCellType).AcceptsArrowKeys = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EmptyCellType Then
                        DirectCast(_column.CellType, EmptyCellType).AcceptsArrowKeys = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.AutoCompleteMode
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then
                        DirectCast(_column.CellType, ComboBoxCellType).AutoCompleteMode = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                        DirectCast(_column.CellType, EditBaseCellType).AutoCompleteMode = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                Case ColumnFormat.AutoCompleteSource
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then
                        DirectCast(_column.CellType, ComboBoxCellType).AutoCompleteSource = CInt(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                        DirectCast(_column.CellType, EditBaseCellType).AutoCompleteSource = CInt(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' The value is passed to String2StringCollection and its result is cast to
                ' AutoCompleteStringCollection. A result of any other type raises
                ' InvalidCastException and is logged as a type error.
                Case ColumnFormat.AutoCompleteCustomSource
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then
                        DirectCast(_column.CellType, ComboBoxCellType).AutoCompleteCustomSource = CType(String2StringCollection(_value), Global.System.Windows.Forms.AutoCompleteStringCollection)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                        DirectCast(_column.CellType, EditBaseCellType).AutoCompleteCustomSource = CType(String2StringCollection(_value), Global.System.Windows.Forms.AutoCompleteStringCollection)
                    Else
                        Throw New InvalidCastException
                    End If
                ' This case has the same two accepted cell types and the same order as the other
                ' auto complete settings. Only the Boolean conversion differs.
                Case ColumnFormat.AutoFillAutoCompleteCustomSource
                    If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then
                        DirectCast(_column.CellType, ComboBoxCellType).AutoFillAutoCompleteCustomSource = CBool(_value)
                    ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                        DirectCast(_column.CellType, EditBaseCellType).AutoFillAutoCompleteCustomSource = CBool(_value)
                    Else
                        Throw New InvalidCastException
                    End If
                ' Items and ItemData are built by splitting the value's text on carriage return
                ' plus line feed, so "A" CrLf "B" gives two entries, "A" and "B". Text that uses
                ' only line feeds stays a single entry. A Nothing value fails on ToString with
                ' NullReferenceException and is logged as a type error.
                Case ColumnFormat.Items
                    DirectCast(_column.CellType, ComboBoxCellType).Items = Split(_value.ToString, vbCrLf)
                Case ColumnFormat.ItemData
                    ' ItemData is split the same way as Items. The two arrays stay aligned only if
                    ' the caller supplies one line per item in each.
                    DirectCast(_column.CellType, ComboBoxCellType).ItemData = Split(_value.ToString, vbCrLf)
                Case ColumnFormat.Editable
                    DirectCast(_column.CellType, ComboBoxCellType).Editable = CBool(_value)
                Case ColumnFormat.ListAlignment
                    ' ListAlignment is narrowed to Short before the enum cast, the same as
                    ' TextOrientation, so overflow behaves the same way.
                    DirectCast(_column.CellType, ComboBoxCellType).ListAlignment = CType(CShort(_value), FarPoint.Win.ListAlignment)
                Case ColumnFormat.ListOffset
                    DirectCast(_column.CellType, ComboBoxCellType).ListOffset = CInt(_value)
                Case ColumnFormat.ListWidth
                    DirectCast(_column.CellType, ComboBoxCellType).ListWidth = CInt(_value)
                Case ColumnFormat.MaxLength
                    DirectCast(_column.CellType, ComboBoxCellType).MaxLength = CInt(_value)
                ' The date and time cases below cast straight to DateTimeCellType, so any other
                ' cell type fails in DirectCast and is logged as a type error.
                Case ColumnFormat.DateSeparator
                    DirectCast(_column.CellType, DateTimeCellType).DateSeparator = CStr(_value)
                Case ColumnFormat.TimeSeparator
                    DirectCast(_column.CellType, DateTimeCellType).TimeSeparator = CStr(_value)
                Case ColumnFormat.DateTimeFormat
                    ' The Integer is cast to the DateTimeFormat enum, so the stored value must be
                    ' the enum's numeric value and not its name.
                    DirectCast(_column.CellType, DateTimeCellType).DateTimeFormat = CType(CInt(_value), DateTimeFormat)
                Case ColumnFormat.MaximumDate
                    DirectCast(_column.CellType, DateTimeCellType).MaximumDate = CDate(_value)
                Case ColumnFormat.MaximumTime
                    ' Only the time of day is kept. For example, a value of "14:30" becomes a
                    ' TimeSpan of 14 hours 30 minutes, and any date part is dropped. MinimumTime
                    ' below is handled the same way.
                    DirectCast(_column.CellType, DateTimeCellType).MaximumTime = CDate(_value).TimeOfDay
                Case ColumnFormat.MinimumDate
                    DirectCast(_column.CellType, DateTimeCellType).MinimumDate = CDate(_value)
                Case ColumnFormat.MinimumTime
                    DirectCast(_column.CellType, DateTimeCellType).MinimumTime = CDate(_value).TimeOfDay
                Case ColumnFormat.DateDefault
                    ' DateDefault and TimeDefault both receive the full converted Date. Unlike the
                    ' time limits above, the time-of-day part is not extracted.
                    DirectCast(_column.CellType, DateTimeCellType).DateDefault = CDate(_value)
                Case ColumnFormat.TimeDefault
                    DirectCast(_column.CellType, DateTimeCellType).TimeDefault = CDate(_value)
                Case ColumnFormat.MisplacedItem
                    ' This is the only case that does not write to the cell type. It sets
                    ' MisplacedItem on the object returned by ColumnGetValidation for this column,
                    ' using a CType conversion of the value.
                    ColumnGetValidation(_column).MisplacedItem = CType(_value, MisplacedItem)
                Case ColumnFormat.DateEditorValue
                    ' The editor value cases cast the value with CType to the cell type's own
                    ' enum. DateTimeCellType and ComboBoxCellType each use a different enum.
                    DirectCast(_column.CellType, DateTimeCellType).EditorValue = CType(_value, FarPoint.Win.Spread.CellType.DateTimeEditorValue)
                Case ColumnFormat.FactorEditorValue
                    DirectCast(_column.CellType, ComboBoxCellType).EditorValue = CType(_value, FarPoint.Win.Spread.CellType.EditorValue)
                ' Any ColumnFormat value not listed above is treated as a cast failure. Adding a
                ' new format therefore requires a new Case here, or it will always return False
                ' after logging.
                Case Else
                    Throw New InvalidCastException
            End Select
            ' True is reached only after the selected assignment completed without an exception.
            Return True
        Catch ex As NullReferenceException
            ' A null cell type, or a Nothing value used with ToString, produces the localized
            ' "error.spec.type" text. In that text \x is replaced by the format name and \y by
            ' Column2Text of the column, so the log says which setting failed on which column.
            WriteLogMessages(New Exception(mainres.GetString("error.spec.type").Replace("\x", _fmt.ToString).Replace("\y", Column2Text(_column))), TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Catch ex As InvalidCastException
            ' Explicit throws, failed DirectCast calls and unparsable conversions all land here
            ' and produce the same message as the null case, which makes them indistinguishable in
            ' the log.
            WriteLogMessages(New Exception(mainres.GetString("error.spec.type").Replace("\x", _fmt.ToString).Replace("\y", Column2Text(_column))), TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Catch ex As Exception
            ' Any other exception, for example an OverflowException from CInt("99999999999") or an
            ' error raised inside a property setter, is logged with its own message instead of the
            ' type error text.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

    End Function

End Module
