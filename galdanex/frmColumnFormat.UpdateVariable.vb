' Loads the stored formatting of one spreadsheet column into the column-format dialog's controls:
' layout, editor, format, validation and the settings of each editor kind. The constructor keeps
' the caller's sheet and its active column and works on a clone of the sheet. UpdateVariable then
' reads either the column it is given or the clone's active column. For most settings it asks
' ColumnHasFormat whether the column stores a value and reads it through ColumnGetFormat or
' GetItem; otherwise it puts the control back to an empty or default state, so a previously shown
' column's values do not linger. The m_Exit flag is raised for the whole fill and lowered only
' after every control has been set.
Imports FarPoint.Win.Spread

Partial Public Class frmColumnFormat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the sheet whose active column is to be edited. The caller's sheet is kept as
    ''' m_ActiveSheet, while the dialog reads from m_Sheet, the object returned by Clone.
    ''' </summary>
    Public Sub New(ByVal _sheet As FarPoint.Win.Spread.SheetView)
        ' m_loading is raised before InitializeComponent, so it already reads True while the
        ' designer code creates the controls and sets their starting values; nothing in this file
        ' lowers it again.
        m_loading = True
        InitializeComponent()
        ' The active column is captured from the caller's sheet before the clone is made, so
        ' m_Column refers to a column of the original sheet, not of m_Sheet.
        m_Column = _sheet.ActiveColumn
        m_ActiveSheet = _sheet
        ' UpdateVariable falls back to m_Sheet when it gets no column, so a call without an
        ' argument shows the clone's active column.
        m_Sheet = _sheet.Clone()
    End Sub

#Region " Procedures "

    ''' <summary>
    ''' Fills every control from _column and returns True, or logs the exception and returns False.
    ''' There is no rollback: when a step throws, controls set before it hold the new column's
    ''' values and the rest keep what they showed before. Passing Nothing, or no argument, uses the
    ''' active column of m_Sheet.
    ''' </summary>
    Private Function UpdateVariable(Optional ByVal _column As Column = Nothing) As Boolean
        Try
            If _column Is Nothing Then
                ' Only a null argument is replaced. The rest of the method reads the column's
                ' members directly, so if this still yields Nothing the first member access throws
                ' and ends in the Catch.
                _column = m_Sheet.ActiveColumn
            End If

            ' m_Exit is raised before any control is changed, since setting SelectedIndex or
            ' Checked raises the WinForms change events while the fill is under way; it is lowered
            ' only after the last control is set.
            m_Exit = True
            ' The cell-type combo is set first. Type2Index's result must be -1 or a valid position
            ' in the list, because an index outside that range makes SelectedIndex throw, which
            ' stops the fill in the Catch.
            cboVariableType.SelectedIndex = Type2Index(_column)

            'Layout
            txtWidth.Value = _column.Width
            txtTextIndent.Value = _column.TextIndent

            ' The stored LeadingZero value goes straight into SelectedIndex, so it must equal the
            ' position of the wanted item in cboLeadingZero. With no stored value the combo is
            ' cleared to -1 rather than left on the previous column's choice.
            If ColumnHasFormat(_column, VST.ColumnFormat.LeadingZero) Then
                cboLeadingZero.SelectedIndex = ColumnGetFormat(_column, VST.ColumnFormat.LeadingZero)
            Else
                cboLeadingZero.SelectedIndex = -1
            End If

            ' Numeric boxes get Nothing when the setting is absent, not 0; the rotation angle
            ' further down is the only numeric setting that falls back to 0.
            If ColumnHasFormat(_column, VST.ColumnFormat.SpinDecimalIncrement) Then
                txtSpinDecimalIncrement.Value = ColumnGetFormat(_column, VST.ColumnFormat.SpinDecimalIncrement)
            Else
                txtSpinDecimalIncrement.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.SpinIntegerIncrement) Then
                txtSpinIntegerIncrement.Value = ColumnGetFormat(_column, VST.ColumnFormat.SpinIntegerIncrement)
            Else
                txtSpinIntegerIncrement.Value = Nothing
            End If

            ' SortIndicator is an enumeration used by its integer value, so the combo's items must
            ' follow the enumeration's order. For example, a value of 1 selects the second item.
            cboSortIndicator.SelectedIndex = _column.SortIndicator

            If ColumnHasFormat(_column, VST.ColumnFormat.StringTrim) Then
                cboStringTrim.SelectedIndex = ColumnGetFormat(_column, VST.ColumnFormat.StringTrim)
            Else
                cboStringTrim.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.DecimalPlaces) Then
                txtDecimalPlaces.Value = ColumnGetFormat(_column, VST.ColumnFormat.DecimalPlaces)
            Else
                txtDecimalPlaces.Value = Nothing
            End If

            ' These are properties of Column itself, so they are copied without a ColumnHasFormat
            ' check.
            chkAutoFilter.Checked = _column.AllowAutoFilter
            chkVisible.Checked = _column.Visible
            chkAutoSorting.Checked = _column.AllowAutoSort

            ' An absent NegativeRed is shown unchecked. The same absent-means-unchecked rule holds
            ' for every other format check box except FixedPoint.
            If ColumnHasFormat(_column, VST.ColumnFormat.NegativeRed) Then
                chkNegativeRed.Checked = ColumnGetFormat(_column, VST.ColumnFormat.NegativeRed)
            Else
                chkNegativeRed.Checked = False
            End If

            chkPageBreak.Checked = _column.PageBreak
            chkResizable.Checked = _column.Resizable
            chkSortIndicator.Checked = _column.ShowSortIndicator
            txtFormula.Text = _column.Formula

            If ColumnHasFormat(_column, VST.ColumnFormat.Static_) Then
                chkStatic.Checked = ColumnGetFormat(_column, VST.ColumnFormat.Static_)
            Else
                chkStatic.Checked = False
            End If

            'Behaviour
            'Editor
            If ColumnHasFormat(_column, VST.ColumnFormat.CharacterCasing) Then
                ' CharacterCasing, CharacterSet and ScrollBars are also applied as raw indexes, so
                ' each stored number must lie inside its combo's item range.
                cboCharacterCase.SelectedIndex = ColumnGetFormat(_column, VST.ColumnFormat.CharacterCasing)
            Else
                cboCharacterCase.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.CharacterSet) Then
                cboCharacterSet.SelectedIndex = ColumnGetFormat(_column, VST.ColumnFormat.CharacterSet)
            Else
                cboCharacterSet.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ScrollBars) Then
                cboScrollBars.SelectedIndex = ColumnGetFormat(_column, VST.ColumnFormat.ScrollBars)
            Else
                cboScrollBars.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.MaxLength) Then
                txtMaxLength.Value = ColumnGetFormat(_column, VST.ColumnFormat.MaxLength)
            Else
                txtMaxLength.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.FractionDenominatorPrecision) Then
                cboFractionDenominatorPrecision.SelectedIndex = ColumnGetFormat(_column, VST.ColumnFormat.FractionDenominatorPrecision)
            Else
                cboFractionDenominatorPrecision.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.FractionCustomFormat) Then
                txtFractionCustomFormat.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.FractionCustomFormat))
            Else
                txtFractionCustomFormat.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.FractionDenominatorDigits) Then
                txtFractionDenominatorDigits.Value = ColumnGetFormat(_column, VST.ColumnFormat.FractionDenominatorDigits)
            Else
                txtFractionDenominatorDigits.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.NegativeFormat) Then
                ' For combos whose items carry values, GetItem receives the combo's own Items and
                ' the setting key, and its result is assigned to SelectedItem. The selection is
                ' therefore made by item, not by position.
                cboNegativeFormat.SelectedItem = GetItem(_column, cboNegativeFormat.Items, VST.ColumnFormat.NegativeFormat)
            Else
                cboNegativeFormat.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.PositiveFormat) Then
                cboPositiveFormat.SelectedItem = GetItem(_column, cboPositiveFormat.Items, VST.ColumnFormat.PositiveFormat)
            Else
                cboPositiveFormat.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ReadOnly_) Then
                chkReadOnly.Checked = ColumnGetFormat(_column, VST.ColumnFormat.ReadOnly_)
            Else
                chkReadOnly.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.FixedPoint) Then
                chkFixedPoint.Checked = ColumnGetFormat(_column, VST.ColumnFormat.FixedPoint)
            Else
                ' FixedPoint is the one check box that is shown checked when the column stores no
                ' value for it.
                chkFixedPoint.Checked = True
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.Multiline) Then
                chkMultiline.Checked = ColumnGetFormat(_column, VST.ColumnFormat.Multiline)
            Else
                chkMultiline.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.FractionMode) Then
                chkFractionMode.Checked = ColumnGetFormat(_column, VST.ColumnFormat.FractionMode)
            Else
                chkFractionMode.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.FractionRenderOnly) Then
                chkFractionRenderOnly.Checked = ColumnGetFormat(_column, VST.ColumnFormat.FractionRenderOnly)
            Else
                chkFractionRenderOnly.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.FractionConvertWholeNumbers) Then
                chkFractionConvertWholeNumbers.Checked = ColumnGetFormat(_column, VST.ColumnFormat.FractionConvertWholeNumbers)
            Else
                chkFractionConvertWholeNumbers.Checked = False
            End If

            'Format
            cboHorizontalAlignment.SelectedItem = GetItem(_column, cboHorizontalAlignment.Items, VST.ColumnFormat.HorizontalAlignment)
            ' Horizontal and vertical alignment are the only GetItem lookups not guarded by
            ' ColumnHasFormat, so these two combos are passed to GetItem whatever the column
            ' stores.
            cboVerticalAlignment.SelectedItem = GetItem(_column, cboVerticalAlignment.Items, VST.ColumnFormat.VerticalAlignment)

            If ColumnHasFormat(_column, VST.ColumnFormat.TextOrientation) Then
                cboTextOrientation.SelectedItem = GetItem(_column, cboTextOrientation.Items, VST.ColumnFormat.TextOrientation)
            Else
                cboTextOrientation.SelectedItem = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.TextRotationAngle) Then
                txtTextRotationAngle.Value = ColumnGetFormat(_column, VST.ColumnFormat.TextRotationAngle)
            Else
                ' With no stored angle the box shows 0 rather than Nothing.
                txtTextRotationAngle.Value = 0
            End If

            ' This has to follow the assignment of cboTextOrientation, because it reads the
            ' combo's current item. The angle box is enabled only when that item's DataValue,
            ' converted to Short, equals TextOrientation.TextRotation. It is disabled when no
            ' orientation is stored, since that branch set SelectedItem to Nothing.
            If cboTextOrientation.SelectedItem Is Nothing Then
                txtTextRotationAngle.Enabled = False
            Else
                txtTextRotationAngle.Enabled = (CShort(cboTextOrientation.SelectedItem.DataValue) = TextOrientation.TextRotation)
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.Separator) Then
                ' Text settings are converted with CStr, and an absent one leaves an empty box, so
                ' the previous column's text is overwritten either way.
                txtSeparator.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.Separator))
            Else
                txtSeparator.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.PercentSign) Then
                txtPercentSign.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.PercentSign))
            Else
                txtPercentSign.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.DecimalSeparator) Then
                txtDecimalSeparator.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.DecimalSeparator))
            Else
                txtDecimalSeparator.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.CurrencySymbol) Then
                txtCurrencySymbol.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.CurrencySymbol))
            Else
                txtCurrencySymbol.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.TextFalse) Then
                txtTextFalse.Text = ColumnGetFormat(_column, VST.ColumnFormat.TextFalse)
            Else
                txtTextFalse.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.TextIndeterminate) Then
                txtTextIndeterminate.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.TextIndeterminate))
            Else
                txtTextIndeterminate.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.TextTrue) Then
                txtTextTrue.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.TextTrue))
            Else
                txtTextTrue.Text = ""
            End If

            'Miscellaneous

            If ColumnHasFormat(_column, VST.ColumnFormat.NullDisplay) Then
                txtNullDisplay.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.NullDisplay))
            Else
                txtNullDisplay.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ButtonAlign) Then
                cboButtonAlign.SelectedIndex = ColumnGetFormat(_column, VST.ColumnFormat.ButtonAlign)
            Else
                cboButtonAlign.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ShowSeparator) Then
                chkShowSeparator.Checked = ColumnGetFormat(_column, VST.ColumnFormat.ShowSeparator)
            Else
                chkShowSeparator.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.SpinButton) Then
                chkSpinButton.Checked = ColumnGetFormat(_column, VST.ColumnFormat.SpinButton)
            Else
                chkSpinButton.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ShowCurrencySymbol) Then
                chkShowCurrencySymbol.Checked = ColumnGetFormat(_column, VST.ColumnFormat.ShowCurrencySymbol)
            Else
                chkShowCurrencySymbol.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ThreeState) Then
                chkThreeState.Checked = ColumnGetFormat(_column, VST.ColumnFormat.ThreeState)
            Else
                chkThreeState.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.SpinWrap) Then
                chkSpinWrap.Checked = ColumnGetFormat(_column, VST.ColumnFormat.SpinWrap)
            Else
                chkSpinWrap.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.DropDownButton) Then
                chkDropDownButton.Checked = ColumnGetFormat(_column, VST.ColumnFormat.DropDownButton)
            Else
                chkDropDownButton.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.WordWrap) Then
                chkWordWrap.Checked = ColumnGetFormat(_column, VST.ColumnFormat.WordWrap)
            Else
                chkWordWrap.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.MaximumValue) Then
                txtMaximumValue.Value = ColumnGetFormat(_column, VST.ColumnFormat.MaximumValue)
            Else
                txtMaximumValue.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.MinimumValue) Then
                txtMinimumValue.Value = ColumnGetFormat(_column, VST.ColumnFormat.MinimumValue)
            Else
                txtMinimumValue.Value = Nothing
            End If

            'Data Validation

            If ColumnHasValidation(_column) Then
                ' Each validation field checks ColumnHasValidation again and calls
                ' ColumnGetValidation once for itself. With no validation, all six controls are
                ' emptied or unchecked. MisplacedItem is used as an index, so it must fall inside
                ' cboMisplacedItem's list.
                cboMisplacedItem.SelectedIndex = ColumnGetValidation(_column).MisplacedItem
            Else
                cboMisplacedItem.SelectedIndex = -1
            End If


            If ColumnHasValidation(_column) Then
                txtMessage.Text = ColumnGetValidation(_column).Message
            Else
                txtMessage.Text = ""
            End If

            If ColumnHasValidation(_column) Then
                chkValidationRequired.Checked = ColumnGetValidation(_column).Required
            Else
                chkValidationRequired.Checked = False
            End If

            If ColumnHasValidation(_column) Then
                chkValidationUnique.Checked = ColumnGetValidation(_column).Unique
            Else
                chkValidationUnique.Checked = False
            End If

            If ColumnHasValidation(_column) Then
                ' The check box named AutoLevel shows the validation's IndexedItems flag.
                chkValidationAutoLevel.Checked = ColumnGetValidation(_column).IndexedItems
            Else
                chkValidationAutoLevel.Checked = False
            End If

            If ColumnHasValidation(_column) Then
                ' Each entry of ItemList becomes one line of txtListCheck.
                txtListCheck.Lines = ColumnGetValidation(_column).ItemList.ToArray
            Else
                txtListCheck.Text = ""
            End If

            'EditField
            If ColumnHasFormat(_column, VST.ColumnFormat.AcceptsArrowKeys) Then
                ' Like the other value-carrying combos, the EditField settings are selected
                ' through GetItem and cleared to -1 when absent.
                cboAcceptsArrowKeys.SelectedItem = GetItem(_column, cboAcceptsArrowKeys.Items, VST.ColumnFormat.AcceptsArrowKeys)
            Else
                cboAcceptsArrowKeys.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.AutoCompleteMode) Then
                cboAutoCompleteMode.SelectedItem = GetItem(_column, cboAutoCompleteMode.Items, VST.ColumnFormat.AutoCompleteMode)
            Else
                cboAutoCompleteMode.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.AutoCompleteSource) Then
                cboAutoCompleteSource.SelectedItem = GetItem(_column, cboAutoCompleteSource.Items, VST.ColumnFormat.AutoCompleteSource)
            Else
                cboAutoCompleteSource.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.AutoCompleteCustomSource) Then
                ' The stored value must be an AutoCompleteStringCollection. Anything else makes
                ' CType throw, and the fill stops in the Catch. An empty one gives Nothing, that
                ' Mono's TextBox takes for no lines only as an empty array.
                txtAutoCompleteCustomSource.Lines = If(StringCollection2String(CType(ColumnGetFormat(_column, VST.ColumnFormat.AutoCompleteCustomSource), AutoCompleteStringCollection)), New String() {})
            Else
                ' An absent custom source clears the box through Text, while a stored one is
                ' written through Lines.
                txtAutoCompleteCustomSource.Text = ""
            End If

            'DropDownList
            If ColumnHasFormat(_column, VST.ColumnFormat.ListAlignment) Then
                ' ListAlignment is applied as a raw index, as LeadingZero is, so its stored number
                ' must be a valid position in cboListAlignment.
                cboListAlignment.SelectedIndex = ColumnGetFormat(_column, VST.ColumnFormat.ListAlignment)
            Else
                cboListAlignment.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ListOffset) Then
                txtListOffset.Value = ColumnGetFormat(_column, VST.ColumnFormat.ListOffset)
            Else
                txtListOffset.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ListWidth) Then
                txtListWidth.Value = ColumnGetFormat(_column, VST.ColumnFormat.ListWidth)
            Else
                txtListWidth.Value = Nothing
            End If

            'Date Editor
            If ColumnHasFormat(_column, VST.ColumnFormat.DateEditorValue) Then
                cboDateEditorValue.SelectedItem = GetItem(_column, cboDateEditorValue.Items, VST.ColumnFormat.DateEditorValue)
            Else
                cboDateEditorValue.SelectedIndex = -1
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.Editable) Then
                chkEditable.Checked = ColumnGetFormat(_column, VST.ColumnFormat.Editable)
            Else
                chkEditable.Checked = False
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.MaximumDate) Then
                ' Date and time pickers get Nothing when the setting is absent. A stored value is
                ' assigned as it is, with no conversion in this method.
                dteMaximumDate.Value = ColumnGetFormat(_column, VST.ColumnFormat.MaximumDate)
            Else
                dteMaximumDate.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.MinimumDate) Then
                dteMinimumDate.Value = ColumnGetFormat(_column, VST.ColumnFormat.MinimumDate)
            Else
                dteMinimumDate.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.DateDefault) Then
                dteDateDefault.Value = ColumnGetFormat(_column, VST.ColumnFormat.DateDefault)
            Else
                dteDateDefault.Value = Nothing
            End If

            'Time Editor
            If ColumnHasFormat(_column, VST.ColumnFormat.MinimumTime) Then
                dteMinimumTime.Value = ColumnGetFormat(_column, VST.ColumnFormat.MinimumTime)
            Else
                dteMinimumTime.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.MaximumTime) Then
                dteMaximumTime.Value = ColumnGetFormat(_column, VST.ColumnFormat.MaximumTime)
            Else
                dteMaximumTime.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.TimeDefault) Then
                dteTimeDefault.Value = ColumnGetFormat(_column, VST.ColumnFormat.TimeDefault)
            Else
                dteTimeDefault.Value = Nothing
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.DateSeparator) Then
                txtDateSeparator.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.DateSeparator))
            Else
                txtDateSeparator.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.TimeSeparator) Then
                txtTimeSeparator.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.TimeSeparator))
            Else
                txtTimeSeparator.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.DateTimeFormat) Then
                cboDateTimeFormat.SelectedItem = GetItem(_column, cboDateTimeFormat.Items, VST.ColumnFormat.DateTimeFormat)
            Else
                cboDateTimeFormat.SelectedIndex = -1
            End If

            'ItemEditor
            If ColumnHasFormat(_column, VST.ColumnFormat.Items) Then
                ' Items and ItemData are shown as single strings through CStr. They are not split
                ' into lines as the validation list and the autocomplete source are.
                txtItems.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.Items))
            Else
                txtItems.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.ItemData) Then
                txtItemdata.Text = CStr(ColumnGetFormat(_column, VST.ColumnFormat.ItemData))
            Else
                txtItemdata.Text = ""
            End If

            If ColumnHasFormat(_column, VST.ColumnFormat.FactorEditorValue) Then
                cboFactorEditorValue.SelectedItem = GetItem(_column, cboFactorEditorValue.Items, VST.ColumnFormat.FactorEditorValue)
            Else
                cboFactorEditorValue.SelectedIndex = -1
            End If

            ' m_Exit is lowered only here, after the last control is set, and True is returned. An
            ' exception at any earlier step skips both, so the flag stays True after a failed
            ' fill.
            m_Exit = False
            Return True
        Catch err As Exception
            ' Any exception from a lookup or an assignment is logged through WriteLogMessages at
            ' Error level. The method then reports failure with False instead of rethrowing, so
            ' callers must check the result to know whether the controls show the column
            ' completely.
            WriteLogMessages(err, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

#End Region

End Class
