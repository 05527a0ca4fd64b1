' Reads one editing or display setting from the cell type attached to a Spread column and returns
' it as an untyped Object. The ColumnFormat value picks which setting is wanted. Inside each Case
' the column's runtime CellType is tested with TypeOf, one candidate class at a time, and is cast
' to the first class that matches. When no candidate matches, control falls through to a final
' Return Nothing. Some cases cast with no TypeOf test, so the caller must make sure the column
' already has the right cell type before asking for those settings.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Module VST


#Region "Spread"

#Region "SpreadDefinitions"

    ''' <summary>
    ''' Value-type settings such as Booleans come back boxed, so the caller must convert the result
    ''' to the expected type. Nothing is returned both when the setting does not apply to the
    ''' column's cell type and when the requested ColumnFormat has no Case here, so the caller
    ''' cannot tell those two situations apart. A column whose CellType is Nothing fails every
    ''' TypeOf test and gets Nothing in the guarded cases, but it throws in the unguarded ones.
    ''' </summary>
    Public Function ColumnGetFormat(_column As Column, _fmt As ColumnFormat) As Object

        ' VB Case blocks do not fall through. Once a Case is chosen and none of its TypeOf tests
        ' passes, control leaves the Select and reaches the Return Nothing at the end.
        Select Case _fmt

            ' LeadingZero is passed through CInt, so the caller receives the enum's underlying
            ' Integer rather than the enum value. For example, a member whose underlying value is
            ' 1 comes back as the Integer 1.
            Case ColumnFormat.LeadingZero
                ' Each numeric cell type is cast to its own class because the property is read
                ' through that class. The first TypeOf test that passes decides which branch runs.
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CInt(CType(_column.CellType, CurrencyCellType).LeadingZero)
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CInt(CType(_column.CellType, NumberCellType).LeadingZero)
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CInt(CType(_column.CellType, PercentCellType).LeadingZero)
                End If

            ' Uses the same Currency, Number and Percent dispatch as LeadingZero, but the property
            ' value is returned as it is, with no CInt conversion.
            Case ColumnFormat.SpinDecimalIncrement
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).SpinDecimalIncrement
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).SpinDecimalIncrement
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).SpinDecimalIncrement
                End If

            ' Any cell type outside the three numeric ones, such as a text or date cell, yields
            ' Nothing here rather than raising an error.
            Case ColumnFormat.ShowSeparator
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).ShowSeparator
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).ShowSeparator
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).ShowSeparator
                End If

            Case ColumnFormat.SpinWrap
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).SpinWrap
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).SpinWrap
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).SpinWrap
                End If

            ' There is no TypeOf guard here. A CellType that cannot be cast to EditBaseCellType
            ' raises InvalidCastException, and a CellType of Nothing raises NullReferenceException
            ' when WordWrap is read.
            Case ColumnFormat.WordWrap
                Return CType(_column.CellType, EditBaseCellType).WordWrap

            Case ColumnFormat.SpinIntegerIncrement
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).SpinIntegerIncrement
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).SpinIntegerIncrement
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).SpinIntegerIncrement
                End If

            ' Only a TextCellType column reports ScrollBars. Every other cell type falls through
            ' to Nothing.
            Case ColumnFormat.ScrollBars
                If TypeOf _column.CellType Is TextCellType Then
                    Return CType(_column.CellType, TextCellType).ScrollBars
                End If

            ' All the Fraction settings in this Select are read only from NumberCellType. Currency
            ' and Percent columns therefore return Nothing for them.
            Case ColumnFormat.FractionCustomFormat
                If TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).FractionCustomFormat
                End If

            Case ColumnFormat.FractionDenominatorDigits
                If TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).FractionDenominatorDigits
                End If

            Case ColumnFormat.Separator
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).Separator
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).Separator
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).Separator
                End If

            Case ColumnFormat.Multiline
                If TypeOf _column.CellType Is TextCellType Then
                    Return CType(_column.CellType, TextCellType).Multiline
                End If

            Case ColumnFormat.FractionMode
                If TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).FractionMode
                End If

            Case ColumnFormat.FractionRenderOnly
                If TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).FractionRenderOnly
                End If

            Case ColumnFormat.FractionConvertWholeNumbers
                If TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).FractionConvertWholeNumbers
                End If

            ' EditBaseCellType is tested before DateTimeCellType, and the first test that passes
            ' decides. The DateTimeCellType branch also reads the property through an
            ' EditBaseCellType cast.
            Case ColumnFormat.TextOrientation
                If TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).TextOrientation
                ElseIf TypeOf _column.CellType Is DateTimeCellType Then
                    Return CType(CType(_column.CellType, DateTimeCellType), EditBaseCellType).TextOrientation
                End If

            Case ColumnFormat.FractionDenominatorPrecision
                If TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).FractionDenominatorPrecision
                End If

            ' StringTrim is also read from EmptyCellType. That test comes after EditBaseCellType,
            ' so it decides only when the first test fails.
            Case ColumnFormat.StringTrim
                If TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).StringTrim
                ElseIf TypeOf _column.CellType Is EmptyCellType Then
                    Return CType(_column.CellType, EmptyCellType).StringTrim
                End If

            ' Like WordWrap, this read is unguarded and throws for any cell type that cannot be
            ' cast to EditBaseCellType.
            Case ColumnFormat.ReadOnly_
                Return CType(_column.CellType, EditBaseCellType).ReadOnly

            Case ColumnFormat.DecimalPlaces
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).DecimalPlaces
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).DecimalPlaces
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).DecimalPlaces
                End If

            ' NegativeRed adds GeneralCellType as a fourth candidate, tested only after the three
            ' numeric classes fail.
            Case ColumnFormat.NegativeRed
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).NegativeRed
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).NegativeRed
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).NegativeRed
                ElseIf TypeOf _column.CellType Is GeneralCellType Then
                    Return CType(_column.CellType, GeneralCellType).NegativeRed
                End If

            ' SpinButton is also read from DateTimeCellType, so date columns report it as well as
            ' numeric ones.
            Case ColumnFormat.SpinButton
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).SpinButton
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).SpinButton
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).SpinButton
                ElseIf TypeOf _column.CellType Is DateTimeCellType Then
                    Return CType(_column.CellType, DateTimeCellType).SpinButton
                End If

            ' Same three-type numeric dispatch, with the value returned unconverted.
            Case ColumnFormat.FixedPoint
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).FixedPoint
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).FixedPoint
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).FixedPoint
                End If

            Case ColumnFormat.Static_
                If TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).Static
                End If

            Case ColumnFormat.DropDownButton
                If TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).DropDownButton
                End If

            ' The result is converted to System.Windows.Forms.CharacterCasing, so callers receive
            ' that WinForms enum type whichever of the two cell types supplied it.
            Case ColumnFormat.CharacterCasing
                If TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(CType(_column.CellType, ComboBoxCellType).CharacterCasing, System.Windows.Forms.CharacterCasing)
                ElseIf TypeOf _column.CellType Is TextCellType Then
                    Return CType(CType(_column.CellType, TextCellType).CharacterCasing, System.Windows.Forms.CharacterCasing)
                End If

            Case ColumnFormat.CharacterSet
                If TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(_column.CellType, ComboBoxCellType).CharacterSet
                ElseIf TypeOf _column.CellType Is TextCellType Then
                    Return CType(_column.CellType, TextCellType).CharacterSet
                End If

            ' MaximumValue and MinimumValue below use identical dispatch, so a caller reading both
            ' gets a matching pair from the same cell type class.
            Case ColumnFormat.MaximumValue
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).MaximumValue
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).MaximumValue
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).MaximumValue
                End If

            Case ColumnFormat.MinimumValue
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).MinimumValue
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).MinimumValue
                ElseIf TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).MinimumValue
                End If

            ' EditBaseCellType is tested before ComboBoxCellType. Where a cell type passes both
            ' tests, the EditBaseCellType property is the one read.
            Case ColumnFormat.ButtonAlign
                If TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).ButtonAlign
                ElseIf TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(_column.CellType, ComboBoxCellType).ButtonAlign
                End If

            ' MaxLength is read only from ComboBoxCellType and TextCellType. Numeric and date
            ' columns return Nothing.
            Case ColumnFormat.MaxLength
                If TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(_column.CellType, ComboBoxCellType).MaxLength
                ElseIf TypeOf _column.CellType Is TextCellType Then
                    Return CType(_column.CellType, TextCellType).MaxLength
                End If

            ' The numeric types are tested here in Percent, Number, Currency order, the reverse of
            ' most other cases. This changes the result only if a cell type passes more than one
            ' of these tests.
            Case ColumnFormat.NegativeFormat
                If TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).NegativeFormat
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).NegativeFormat
                ElseIf TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).NegativeFormat
                End If

            Case ColumnFormat.PercentSign
                If TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).PercentSign
                End If

            Case ColumnFormat.DecimalSeparator
                If TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).DecimalSeparator
                ElseIf TypeOf _column.CellType Is NumberCellType Then
                    Return CType(_column.CellType, NumberCellType).DecimalSeparator
                ElseIf TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).DecimalSeparator
                End If

            ' PositiveFormat checks only Percent and Currency, so a NumberCellType column returns
            ' Nothing here even though it answers NegativeFormat.
            Case ColumnFormat.PositiveFormat
                If TypeOf _column.CellType Is PercentCellType Then
                    Return CType(_column.CellType, PercentCellType).PositiveFormat
                ElseIf TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).PositiveFormat
                End If

            ' Both currency-symbol settings apply only to CurrencyCellType.
            Case ColumnFormat.CurrencySymbol
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).CurrencySymbol
                End If

            Case ColumnFormat.ShowCurrencySymbol
                If TypeOf _column.CellType Is CurrencyCellType Then
                    Return CType(_column.CellType, CurrencyCellType).ShowCurrencySymbol
                End If

            ' The three label settings and ThreeState below are read only from CheckBoxCellType.
            ' Any other cell type yields Nothing.
            Case ColumnFormat.TextFalse
                If TypeOf _column.CellType Is CheckBoxCellType Then
                    Return CType(_column.CellType, CheckBoxCellType).TextFalse
                End If

            Case ColumnFormat.TextIndeterminate
                If TypeOf _column.CellType Is CheckBoxCellType Then
                    Return CType(_column.CellType, CheckBoxCellType).TextIndeterminate
                End If

            Case ColumnFormat.TextTrue
                If TypeOf _column.CellType Is CheckBoxCellType Then
                    Return CType(_column.CellType, CheckBoxCellType).TextTrue
                End If

            Case ColumnFormat.ThreeState
                If TypeOf _column.CellType Is CheckBoxCellType Then
                    Return CType(_column.CellType, CheckBoxCellType).ThreeState
                End If

            ' Uses the same EditBase-then-DateTime order as TextOrientation, so the two
            ' rotation-related settings always come from the same branch for a given cell type.
            Case ColumnFormat.TextRotationAngle
                If TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).TextRotationAngle
                ElseIf TypeOf _column.CellType Is DateTimeCellType Then
                    Return CType(CType(_column.CellType, DateTimeCellType), EditBaseCellType).TextRotationAngle
                End If

            ' NullDisplay has a single guarded candidate, so any cell type that is not an
            ' EditBaseCellType yields Nothing.
            Case ColumnFormat.NullDisplay
                If TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).NullDisplay
                End If

            ' From here through ListWidth the casts to ComboBoxCellType are unguarded. Calling any
            ' of these cases on a non-combo column throws instead of returning Nothing.
            Case ColumnFormat.Items
                ' The item strings are flattened into one String with vbNewLine between entries.
                ' For example, Items "A" and "B" come back as "A" & vbNewLine & "B", which a
                ' caller can split on vbNewLine to recover the list.
                Return Join(CType(_column.CellType, ComboBoxCellType).Items, vbNewLine)

            Case ColumnFormat.ItemData
                ' ItemData is joined the same way, so splitting both results on vbNewLine gives
                ' two lists aligned position by position.
                Return Join(CType(_column.CellType, ComboBoxCellType).ItemData, vbNewLine)

            Case ColumnFormat.Editable
                Return CType(_column.CellType, ComboBoxCellType).Editable

            Case ColumnFormat.ListAlignment
                ' ListAlignment is returned as its underlying Integer through CInt, like
                ' LeadingZero.
                Return CInt(CType(_column.CellType, ComboBoxCellType).ListAlignment)

            Case ColumnFormat.ListOffset
                Return CType(_column.CellType, ComboBoxCellType).ListOffset

            Case ColumnFormat.ListWidth
                Return CType(_column.CellType, ComboBoxCellType).ListWidth

            ' From here through TimeDefault the casts to DateTimeCellType are unguarded. Any other
            ' cell type raises InvalidCastException.
            Case ColumnFormat.DateSeparator
                Return CType(_column.CellType, DateTimeCellType).DateSeparator

            Case ColumnFormat.TimeSeparator
                Return CType(_column.CellType, DateTimeCellType).TimeSeparator

            Case ColumnFormat.DateTimeFormat
                Return CType(_column.CellType, DateTimeCellType).DateTimeFormat

            ' The date and time limits are returned as stored, without conversion, so their boxed
            ' type is whatever the DateTimeCellType property declares.
            Case ColumnFormat.MaximumDate
                Return CType(_column.CellType, DateTimeCellType).MaximumDate

            Case ColumnFormat.MaximumTime
                Return CType(_column.CellType, DateTimeCellType).MaximumTime

            Case ColumnFormat.MinimumDate
                Return CType(_column.CellType, DateTimeCellType).MinimumDate

            Case ColumnFormat.MinimumTime
                Return CType(_column.CellType, DateTimeCellType).MinimumTime

            Case ColumnFormat.DateDefault
                Return CType(_column.CellType, DateTimeCellType).DateDefault

            Case ColumnFormat.TimeDefault
                Return CType(_column.CellType, DateTimeCellType).TimeDefault

            ' ComboBoxCellType is tested first. Where a cell type passes both the ComboBoxCellType
            ' and EditBaseCellType tests, the combo property is read. EmptyCellType is tried last.
            Case ColumnFormat.AcceptsArrowKeys
                If TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(_column.CellType, ComboBoxCellType).AcceptsArrowKeys
                ElseIf TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).AcceptsArrowKeys
                ElseIf TypeOf _column.CellType Is EmptyCellType Then
                    Return CType(_column.CellType, EmptyCellType).AcceptsArrowKeys
                End If

            ' The four AutoComplete settings share this ComboBox-then-EditBase order. An
            ' EmptyCellType column returns Nothing for them, even though it answers
            ' AcceptsArrowKeys.
            Case ColumnFormat.AutoCompleteMode
                If TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(_column.CellType, ComboBoxCellType).AutoCompleteMode
                ElseIf TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).AutoCompleteMode
                End If

            Case ColumnFormat.AutoCompleteSource
                If TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(_column.CellType, ComboBoxCellType).AutoCompleteSource
                ElseIf TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).AutoCompleteSource
                End If

            Case ColumnFormat.AutoCompleteCustomSource
                If TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(_column.CellType, ComboBoxCellType).AutoCompleteCustomSource
                ElseIf TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).AutoCompleteCustomSource
                End If

            Case ColumnFormat.AutoFillAutoCompleteCustomSource
                If TypeOf _column.CellType Is ComboBoxCellType Then
                    Return CType(_column.CellType, ComboBoxCellType).AutoFillAutoCompleteCustomSource
                ElseIf TypeOf _column.CellType Is EditBaseCellType Then
                    Return CType(_column.CellType, EditBaseCellType).AutoFillAutoCompleteCustomSource
                End If

            ' The editor-value enum is returned as an Integer through CInt. The cast to
            ' ComboBoxCellType is unguarded, so other cell types throw.
            Case ColumnFormat.FactorEditorValue
                Return CInt(CType(_column.CellType, ComboBoxCellType).EditorValue)

            ' The DateTimeCellType editor value is likewise returned as an Integer, and the
            ' unguarded cast throws for any other cell type.
            Case ColumnFormat.DateEditorValue
                Return CInt(CType(_column.CellType, DateTimeCellType).EditorValue)

        End Select

        ' Reached when a guarded Case finds no matching cell type, or when _fmt matches no Case at
        ' all. In both situations the caller receives Nothing.
        Return Nothing

    End Function

#End Region

#End Region


End Module
