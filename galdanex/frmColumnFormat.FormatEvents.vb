' Event handlers for a column-format dialog that write each control's value onto the sheet's
' active column as soon as the user edits it. One handler serves all the check boxes and picks the
' property by comparing sender. Combo boxes apply on ValueChanged, and free-text, numeric and date
' boxes apply on Leave. Most settings go through VST.ColumnSetFormat, and when it returns False
' the control is reset to an empty state. Validation settings are written to the object that
' VST.ColumnGetValidation returns for the column. Every handler first checks the shared m_Exit
' flag and does nothing while it is True.
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinListView

Partial Public Class frmColumnFormat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared CheckedChanged handler for every format and validation check box. It compares sender
    ''' against each control in turn, and only the first matching branch runs, so each event changes
    ''' exactly one column setting. A check box that is wired here but has no branch below would
    ''' change nothing except briefly toggling m_Exit.
    ''' </summary>
    Private Sub chkVisible_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkVisible.CheckedChanged, chkSortIndicator.CheckedChanged, chkStatic.CheckedChanged, chkShowSeparator.CheckedChanged, chkShowCurrencySymbol.CheckedChanged, chkSpinButton.CheckedChanged, chkThreeState.CheckedChanged, chkSpinWrap.CheckedChanged, chkDropDownButton.CheckedChanged, chkResizable.CheckedChanged, chkPageBreak.CheckedChanged, chkNegativeRed.CheckedChanged, chkMultiline.CheckedChanged, chkLocked.CheckedChanged, chkReadOnly.CheckedChanged, chkFixedPoint.CheckedChanged, chkFractionMode.CheckedChanged, chkFractionRenderOnly.CheckedChanged, chkFractionConvertWholeNumbers.CheckedChanged, _
        chkValidationUnique.CheckedChanged, chkValidationRequired.CheckedChanged, chkValidationAutoLevel.CheckedChanged, _
        chkEditable.CheckedChanged, chkWordWrap.CheckedChanged, chkAutoFillAutoCompleteCustomSource.CheckedChanged, chkAutoSorting.CheckedChanged, chkAutoFilter.CheckedChanged

        ' While m_Exit is True the whole body is skipped. The flag is the only guard against this
        ' handler running again when it sets Checked itself.
        If Not m_Exit Then

            ' Nothing is written unless cboVariableName currently holds an item whose DataValue is
            ' a spread Column. Without that, m_Sheet.ActiveColumn could be a column the dialog is
            ' not editing.
            If cboVariableName.SelectedItem Is Nothing Then Exit Sub
            If Not TypeOf cboVariableName.SelectedItem.DataValue Is FarPoint.Win.Spread.Column Then Exit Sub

            ' The flag is raised before any write. When a failed ColumnSetFormat sets Checked =
            ' False, CheckedChanged fires again, and the nested call then exits at the guard
            ' above. For example, checking chkStatic on a column that rejects it unchecks the box
            ' once, with no second ColumnSetFormat call.
            m_Exit = True

            ' The writes target the sheet's active column, not the DataValue of the selected combo
            ' item. The check above only confirms that a Column is selected.
            Dim col As FarPoint.Win.Spread.Column = m_Sheet.ActiveColumn

            '======================================================================
            ' GENERAL
            '======================================================================

            '-->general-properties
            If sender Is chkAutoFilter Then
                ' Plain Column properties such as AllowAutoFilter, Visible, AllowAutoSort, Locked,
                ' PageBreak, Resizable and ShowSortIndicator are assigned directly and cannot fail
                ' back to the UI. Only the VST.ColumnSetFormat branches can undo the user's click.
                col.AllowAutoFilter = chkAutoFilter.Checked
            ElseIf sender Is chkVisible Then
                col.Visible = chkVisible.Checked
            ElseIf sender Is chkAutoSorting Then
                col.AllowAutoSort = chkAutoSorting.Checked
            ElseIf sender Is chkLocked Then
                col.Locked = chkLocked.Checked
            ElseIf sender Is chkNegativeRed Then
                ' For ColumnSetFormat settings, a False result forces the box to unchecked,
                ' whatever the user clicked. Unchecking a box whose call then fails leaves it
                ' unchecked and changes nothing more.
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.NegativeRed, chkNegativeRed.Checked) Then chkNegativeRed.Checked = False
            ElseIf sender Is chkPageBreak Then
                col.PageBreak = chkPageBreak.Checked
            ElseIf sender Is chkResizable Then
                col.Resizable = chkResizable.Checked
            ElseIf sender Is chkSortIndicator Then
                col.ShowSortIndicator = chkSortIndicator.Checked
            ElseIf sender Is chkStatic Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.Static_, chkStatic.Checked) Then chkStatic.Checked = False
            ElseIf sender Is chkReadOnly Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ReadOnly_, chkReadOnly.Checked) Then chkReadOnly.Checked = False
            ElseIf sender Is chkFixedPoint Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.FixedPoint, chkFixedPoint.Checked) Then chkFixedPoint.Checked = False
            ElseIf sender Is chkMultiline Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.Multiline, chkMultiline.Checked) Then chkMultiline.Checked = False
            ElseIf sender Is chkFractionMode Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.FractionMode, chkFractionMode.Checked) Then chkFractionMode.Checked = False
            ElseIf sender Is chkFractionRenderOnly Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.FractionRenderOnly, chkFractionRenderOnly.Checked) Then chkFractionRenderOnly.Checked = False
            ElseIf sender Is chkFractionConvertWholeNumbers Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.FractionConvertWholeNumbers, chkFractionConvertWholeNumbers.Checked) Then chkFractionConvertWholeNumbers.Checked = False
            ElseIf sender Is chkWordWrap Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.WordWrap, chkWordWrap.Checked) Then chkWordWrap.Checked = False
            ElseIf sender Is chkShowSeparator Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ShowSeparator, chkShowSeparator.Checked) Then chkShowSeparator.Checked = False
            ElseIf sender Is chkSpinButton Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.SpinButton, chkSpinButton.Checked) Then chkSpinButton.Checked = False
            ElseIf sender Is chkShowCurrencySymbol Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ShowCurrencySymbol, chkShowCurrencySymbol.Checked) Then chkShowCurrencySymbol.Checked = False
            ElseIf sender Is chkThreeState Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ThreeState, chkThreeState.Checked) Then chkThreeState.Checked = False
            ElseIf sender Is chkSpinWrap Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.SpinWrap, chkSpinWrap.Checked) Then chkSpinWrap.Checked = False
            ElseIf sender Is chkDropDownButton Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.DropDownButton, chkDropDownButton.Checked) Then chkDropDownButton.Checked = False

                '======================================================================
                '   VALIDATION
                '======================================================================
            ElseIf sender Is chkValidationRequired Then
                ' Validation flags are set on the column's validation object with no success
                ' result. The box therefore always keeps the state the user gave it.
                VST.ColumnGetValidation(m_Sheet.ActiveColumn).Required = chkValidationRequired.Checked
            ElseIf sender Is chkValidationUnique Then
                VST.ColumnGetValidation(m_Sheet.ActiveColumn).Unique = chkValidationUnique.Checked
            ElseIf sender Is chkValidationAutoLevel Then
                ' chkValidationAutoLevel is stored in the validation object's IndexedItems
                ' property.
                VST.ColumnGetValidation(m_Sheet.ActiveColumn).IndexedItems = chkValidationAutoLevel.Checked
            ElseIf sender Is chkAutoFillAutoCompleteCustomSource Then
                ' The auto-complete custom-source flag sits among the validation branches but
                ' still goes through ColumnSetFormat, with the same uncheck-on-failure rule.
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.AutoFillAutoCompleteCustomSource, chkAutoFillAutoCompleteCustomSource.Checked) Then chkAutoFillAutoCompleteCustomSource.Checked = False
            ElseIf sender Is chkEditable Then
                If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.Editable, chkEditable.Checked) Then chkEditable.Checked = False
            End If
            ' Releasing the local reference does not affect the column, which stays owned by
            ' m_Sheet.
            col = Nothing
            ' Clearing the flag re-enables this handler and every other handler that checks
            ' m_Exit. It runs only after the If chain completes without throwing.
            m_Exit = False
        End If
    End Sub

    ''' <summary>
    ''' Template for the combo handlers. On failure SelectedIndex is set to -1, which raises
    ''' ValueChanged again; that nested call stops at the SelectedItem Is Nothing check, so the
    ''' rejected value is never retried.
    ''' </summary>
    Private Sub cboCharacterCase_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboCharacterCase.ValueChanged
        If m_Exit Then Exit Sub
        If cboCharacterCase.SelectedItem Is Nothing Then Exit Sub
        ' The combo's Value is passed rather than SelectedItem.DataValue. What ColumnSetFormat
        ' receives therefore depends on how the combo maps items to Value.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.CharacterCasing, cboCharacterCase.Value) Then cboCharacterCase.SelectedIndex = -1
    End Sub

    Private Sub cboCharacterSet_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboCharacterSet.ValueChanged
        If m_Exit Then Exit Sub
        If cboCharacterSet.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.CharacterSet, cboCharacterSet.Value) Then cboCharacterSet.SelectedIndex = -1
    End Sub

    Private Sub cboScrollBars_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboScrollBars.ValueChanged
        If m_Exit Then Exit Sub
        If cboScrollBars.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ScrollBars, cboScrollBars.Value) Then cboScrollBars.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Numeric editors are applied on Leave rather than on each keystroke. A failed call sets Value
    ''' to Nothing, and that empty value is skipped the next time focus leaves.
    ''' </summary>
    Private Sub txtMaxLength_Leave(sender As System.Object, e As System.EventArgs) Handles txtMaxLength.Leave
        If m_Exit Then Exit Sub
        If txtMaxLength.Value Is Nothing Then Exit Sub
        ' The editor's Value is passed as it is, with no range check here; any limits are up to
        ' ColumnSetFormat.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.MaxLength, txtMaxLength.Value) Then txtMaxLength.Value = Nothing
    End Sub

    ''' <summary>
    ''' Denominator precision follows the same apply-or-clear pattern as the other combo boxes.
    ''' </summary>
    Private Sub cboFractionDenominatorPrecision_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboFractionDenominatorPrecision.ValueChanged
        If m_Exit Then Exit Sub
        If cboFractionDenominatorPrecision.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.FractionDenominatorPrecision, cboFractionDenominatorPrecision.Value) Then cboFractionDenominatorPrecision.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Text settings are trimmed before use. Blank or whitespace-only text is never sent, so
    ''' clearing the box does not remove a value already stored on the column.
    ''' </summary>
    Private Sub txtFractionCustomFormat_Leave(sender As System.Object, e As System.EventArgs) Handles txtFractionCustomFormat.Leave
        If m_Exit Then Exit Sub
        If txtFractionCustomFormat.Text.Trim = "" Then Exit Sub
        ' Only the trimmed text is stored; on failure the box is emptied so the rejected text is
        ' not shown as applied.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.FractionCustomFormat, txtFractionCustomFormat.Text.Trim) Then txtFractionCustomFormat.Text = ""
    End Sub

    ''' <summary>
    ''' Negative and positive number formats are applied independently; each combo clears only
    ''' itself on failure.
    ''' </summary>
    Private Sub cboNegativeFormat_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboNegativeFormat.ValueChanged
        If m_Exit Then Exit Sub
        If cboNegativeFormat.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.NegativeFormat, cboNegativeFormat.Value) Then cboNegativeFormat.SelectedIndex = -1
    End Sub

    Private Sub cboPositiveFormat_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboPositiveFormat.ValueChanged
        If m_Exit Then Exit Sub
        If cboPositiveFormat.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.PositiveFormat, cboPositiveFormat.Value) Then cboPositiveFormat.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Alignments take SelectedItem.DataValue directly instead of Value, and there is no failure
    ''' path that resets the combo.
    ''' </summary>
    Private Sub cboHorizontalAlignment_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboHorizontalAlignment.ValueChanged
        If m_Exit Then Exit Sub
        If cboHorizontalAlignment.SelectedItem Is Nothing Then Exit Sub
        m_Sheet.ActiveColumn.HorizontalAlignment = cboHorizontalAlignment.SelectedItem.DataValue
    End Sub

    Private Sub cboVerticalAlignment_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboVerticalAlignment.ValueChanged
        If m_Exit Then Exit Sub
        If cboVerticalAlignment.SelectedItem Is Nothing Then Exit Sub
        m_Sheet.ActiveColumn.VerticalAlignment = cboVerticalAlignment.SelectedItem.DataValue
    End Sub

    ''' <summary>
    ''' Text orientation also decides whether the rotation-angle editor can be used.
    ''' </summary>
    Private Sub cboTextOrientation_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboTextOrientation.ValueChanged
        If m_Exit Then Exit Sub
        If cboTextOrientation.SelectedItem Is Nothing Then Exit Sub
        ' A failed call empties the combo, so SelectedItem is checked again before reading
        ' DataValue.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.TextOrientation, cboTextOrientation.Value) Then cboTextOrientation.SelectedIndex = -1
        If cboTextOrientation.SelectedItem Is Nothing Then Exit Sub
        ' The angle editor is enabled only when the selected DataValue converts to the Short 6.
        ' For example, DataValue 6 enables it and any other value disables it. CShort throws if
        ' DataValue cannot be converted to a number.
        txtTextRotationAngle.Enabled = (CShort(cboTextOrientation.SelectedItem.DataValue) = 6)
    End Sub

    ''' <summary>
    ''' Unlike the other numeric editors, the angle is applied on every ValueChanged, not on Leave.
    ''' </summary>
    Private Sub txtTextRotationAngle_ValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTextRotationAngle.ValueChanged
        If m_Exit Then Exit Sub
        If txtTextRotationAngle.Value Is Nothing Then Exit Sub
        ' On failure the angle is set to 0. That raises ValueChanged again and sends 0 to
        ' ColumnSetFormat, which can leave the column with an angle of 0 rather than untouched.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.TextRotationAngle, txtTextRotationAngle.Value) Then txtTextRotationAngle.Value = 0
    End Sub

    ''' <summary>
    ''' Separator, percent sign, decimal separator and currency symbol all use the trimmed,
    ''' skip-if-blank, clear-on-failure pattern.
    ''' </summary>
    Private Sub txtSeparator_Leave(sender As System.Object, e As System.EventArgs) Handles txtSeparator.Leave
        If m_Exit Then Exit Sub
        If txtSeparator.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.Separator, txtSeparator.Text.Trim) Then txtSeparator.Text = ""
    End Sub

    Private Sub txtPercentSign_Leave(sender As System.Object, e As System.EventArgs) Handles txtPercentSign.Leave
        If m_Exit Then Exit Sub
        If txtPercentSign.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.PercentSign, txtPercentSign.Text.Trim) Then txtPercentSign.Text = ""
    End Sub

    Private Sub txtDecimalSeparator_Leave(sender As System.Object, e As System.EventArgs) Handles txtDecimalSeparator.Leave
        If m_Exit Then Exit Sub
        If txtDecimalSeparator.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.DecimalSeparator, txtDecimalSeparator.Text.Trim) Then txtDecimalSeparator.Text = ""
    End Sub

    Private Sub txtCurrencySymbol_Leave(sender As System.Object, e As System.EventArgs) Handles txtCurrencySymbol.Leave
        If m_Exit Then Exit Sub
        If txtCurrencySymbol.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.CurrencySymbol, txtCurrencySymbol.Text.Trim) Then txtCurrencySymbol.Text = ""
    End Sub

    ''' <summary>
    ''' The captions for the false, indeterminate and true states are each applied separately.
    ''' Leaving any one of them blank keeps the column's existing caption for that state.
    ''' </summary>
    Private Sub txtTextFalse_Leave(sender As System.Object, e As System.EventArgs) Handles txtTextFalse.Leave
        If m_Exit Then Exit Sub
        If txtTextFalse.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.TextFalse, txtTextFalse.Text.Trim) Then txtTextFalse.Text = ""
    End Sub

    Private Sub txtTextIndeterminate_Leave(sender As System.Object, e As System.EventArgs) Handles txtTextIndeterminate.Leave
        If m_Exit Then Exit Sub
        If txtTextIndeterminate.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.TextIndeterminate, txtTextIndeterminate.Text.Trim) Then txtTextIndeterminate.Text = ""
    End Sub

    Private Sub txtTextTrue_Leave(sender As System.Object, e As System.EventArgs) Handles txtTextTrue.Leave
        If m_Exit Then Exit Sub
        If txtTextTrue.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.TextTrue, txtTextTrue.Text.Trim) Then txtTextTrue.Text = ""
    End Sub

    ''' <summary>
    ''' The null-display text also cannot be cleared from here, because blank text exits before the
    ''' call.
    ''' </summary>
    Private Sub txtNullDisplay_Leave(sender As System.Object, e As System.EventArgs) Handles txtNullDisplay.Leave
        If m_Exit Then Exit Sub
        If txtNullDisplay.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.NullDisplay, txtNullDisplay.Text.Trim) Then txtNullDisplay.Text = ""
    End Sub

    ''' <summary>
    ''' Button alignment is applied through ColumnSetFormat and cleared on failure like the other
    ''' combo boxes.
    ''' </summary>
    Private Sub cboButtonAlign_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboButtonAlign.ValueChanged
        If m_Exit Then Exit Sub
        If cboButtonAlign.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ButtonAlign, cboButtonAlign.Value) Then cboButtonAlign.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' ValidateText commits the typed text into Value before it is read. Without it, Value could
    ''' still hold what the editor had before the user typed.
    ''' </summary>
    Private Sub txtMaximumValue_Leave(sender As System.Object, e As System.EventArgs) Handles txtMaximumValue.Leave
        If m_Exit Then Exit Sub
        txtMaximumValue.ValidateText()
        ' An empty editor reports DBNull.Value, not Nothing, so this comparison is what skips an
        ' empty minimum or maximum.
        If txtMaximumValue.Value Is DBNull.Value Then Exit Sub
        ' On failure Value is set to Nothing, so the editor shows no limit instead of the rejected
        ' one.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.MaximumValue, txtMaximumValue.Value) Then txtMaximumValue.Value = Nothing
    End Sub

    Private Sub txtMinimumValue_Leave(sender As System.Object, e As System.EventArgs) Handles txtMinimumValue.Leave
        If m_Exit Then Exit Sub
        txtMinimumValue.ValidateText()
        If txtMinimumValue.Value Is DBNull.Value Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.MinimumValue, txtMinimumValue.Value) Then txtMinimumValue.Value = Nothing
    End Sub

    ''' <summary>
    ''' The misplaced-item choice is written straight to the validation object, with no result to
    ''' check.
    ''' </summary>
    Private Sub cboMisplacedItem_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboMisplacedItem.ValueChanged
        If m_Exit Then Exit Sub
        If cboMisplacedItem.SelectedItem Is Nothing Then Exit Sub
        VST.ColumnGetValidation(m_Sheet.ActiveColumn).MisplacedItem = cboMisplacedItem.Value
    End Sub

    ''' <summary>
    ''' The validation message is trimmed, and blank text leaves the stored message unchanged.
    ''' </summary>
    Private Sub txtMessage_Leave(sender As System.Object, e As System.EventArgs) Handles txtMessage.Leave
        If m_Exit Then Exit Sub
        If txtMessage.Text.Trim = "" Then Exit Sub
        VST.ColumnGetValidation(m_Sheet.ActiveColumn).Message = txtMessage.Text.Trim
    End Sub

    ''' <summary>
    ''' With AcceptButton cleared, Enter stays in this multi-line box and adds a new line instead of
    ''' triggering the form's accept button.
    ''' </summary>
    Private Sub txtListCheck_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtListCheck.GotFocus
        Me.AcceptButton = Nothing
    End Sub

    ''' <summary>
    ''' The column's validation item list is rebuilt from the text box on Leave.
    ''' </summary>
    Private Sub txtListCheck_Leave(sender As System.Object, e As System.EventArgs) Handles txtListCheck.Leave
        If m_Exit Then Exit Sub
        If txtListCheck.Text.Trim = "" Then Exit Sub
        ' The list is cleared before adding, so the result is exactly the box's lines, one item
        ' per line, including blank lines and untrimmed spaces.
        VST.ColumnGetValidation(m_Sheet.ActiveColumn).ItemList.Clear()
        VST.ColumnGetValidation(m_Sheet.ActiveColumn).ItemList.AddRange(txtListCheck.Lines)
        ' Restoring OK_Button as AcceptButton lets Enter confirm the dialog again once the list
        ' has been stored.
        Me.AcceptButton = OK_Button
    End Sub

    ''' <summary>
    ''' Arrow-key handling, auto-complete mode and auto-complete source each apply through
    ''' ColumnSetFormat and reset to no selection on failure.
    ''' </summary>
    Private Sub cboAcceptsArrowKeys_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboAcceptsArrowKeys.ValueChanged
        If m_Exit Then Exit Sub
        If cboAcceptsArrowKeys.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.AcceptsArrowKeys, cboAcceptsArrowKeys.Value) Then cboAcceptsArrowKeys.SelectedIndex = -1
    End Sub

    Private Sub cboAutoCompleteMode_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboAutoCompleteMode.ValueChanged
        If m_Exit Then Exit Sub
        If cboAutoCompleteMode.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.AutoCompleteMode, cboAutoCompleteMode.Value) Then cboAutoCompleteMode.SelectedIndex = -1
    End Sub

    Private Sub cboAutoCompleteSource_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboAutoCompleteSource.ValueChanged
        If m_Exit Then Exit Sub
        If cboAutoCompleteSource.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.AutoCompleteSource, cboAutoCompleteSource.Value) Then cboAutoCompleteSource.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' AcceptButton is cleared while the multi-line custom-source box has focus, so Enter inserts a
    ''' line break.
    ''' </summary>
    Private Sub txtAutoCompleteCustomSource_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtAutoCompleteCustomSource.GotFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtAutoCompleteCustomSource_Leave(sender As System.Object, e As System.EventArgs) Handles txtAutoCompleteCustomSource.Leave
        If m_Exit Then Exit Sub
        If txtAutoCompleteCustomSource.Text.Trim = "" Then Exit Sub
        ' The whole Lines array is passed, one entry per line and untrimmed. A failure empties the
        ' box.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.AutoCompleteCustomSource, txtAutoCompleteCustomSource.Lines) Then txtAutoCompleteCustomSource.Text = ""
        ' The accept button is restored only after the custom source has been applied or cleared.
        Me.AcceptButton = OK_Button
    End Sub

    ''' <summary>
    ''' List alignment, offset and width configure the column's drop-down list. The offset and width
    ''' use the numeric pattern: skip when Nothing, clear on failure.
    ''' </summary>
    Private Sub cboListAlignment_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboListAlignment.ValueChanged
        If m_Exit Then Exit Sub
        If cboListAlignment.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ListAlignment, cboListAlignment.Value) Then cboListAlignment.SelectedIndex = -1
    End Sub

    Private Sub txtListOffset_Leave(sender As System.Object, e As System.EventArgs) Handles txtListOffset.Leave
        If m_Exit Then Exit Sub
        If txtListOffset.Value Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ListOffset, txtListOffset.Value) Then txtListOffset.Value = Nothing
    End Sub

    Private Sub txtListWidth_Leave(sender As System.Object, e As System.EventArgs) Handles txtListWidth.Leave
        If m_Exit Then Exit Sub
        If txtListWidth.Value Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.ListWidth, txtListWidth.Value) Then txtListWidth.Value = Nothing
    End Sub

    ''' <summary>
    ''' The date editor value and factor editor value combos are applied through ColumnSetFormat,
    ''' each reset to no selection when rejected.
    ''' </summary>
    Private Sub cboDateEditorValue_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboDateEditorValue.ValueChanged
        If m_Exit Then Exit Sub
        If cboDateEditorValue.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.DateEditorValue, cboDateEditorValue.Value) Then cboDateEditorValue.SelectedIndex = -1
    End Sub

    Private Sub cboFactorEditorValue_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboFactorEditorValue.ValueChanged
        If m_Exit Then Exit Sub
        If cboFactorEditorValue.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.FactorEditorValue, cboFactorEditorValue.Value) Then cboFactorEditorValue.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Each date and time editor commits its text with ValidateText, skips an empty value (DBNull),
    ''' and clears itself when ColumnSetFormat rejects the value.
    ''' </summary>
    Private Sub dteMaximumDate_Leave(sender As System.Object, e As System.EventArgs) Handles dteMaximumDate.Leave
        If m_Exit Then Exit Sub
        dteMaximumDate.ValidateText()
        If dteMaximumDate.Value Is DBNull.Value Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.MaximumDate, dteMaximumDate.Value) Then dteMaximumDate.Value = Nothing
    End Sub

    Private Sub dteMinimumDate_Leave(sender As System.Object, e As System.EventArgs) Handles dteMinimumDate.Leave
        If m_Exit Then Exit Sub
        dteMinimumDate.ValidateText()
        If dteMinimumDate.Value Is DBNull.Value Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.MinimumDate, dteMinimumDate.Value) Then dteMinimumDate.Value = Nothing
    End Sub

    ''' <summary>
    ''' The default date is applied separately from the minimum and maximum, so this handler does
    ''' not check it against those limits.
    ''' </summary>
    Private Sub dteDateDefault_Leave(sender As System.Object, e As System.EventArgs) Handles dteDateDefault.Leave
        If m_Exit Then Exit Sub
        dteDateDefault.ValidateText()
        If dteDateDefault.Value Is DBNull.Value Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.DateDefault, dteDateDefault.Value) Then dteDateDefault.Value = Nothing
    End Sub

    ''' <summary>
    ''' The time limits and the time default follow the same Leave pattern as the date editors.
    ''' </summary>
    Private Sub dteMinimumTime_Leave(sender As System.Object, e As System.EventArgs) Handles dteMinimumTime.Leave
        If m_Exit Then Exit Sub
        dteMinimumTime.ValidateText()
        If dteMinimumTime.Value Is DBNull.Value Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.MinimumTime, dteMinimumTime.Value) Then dteMinimumTime.Value = Nothing
    End Sub

    Private Sub dteMaximumTime_Leave(sender As System.Object, e As System.EventArgs) Handles dteMaximumTime.Leave
        If m_Exit Then Exit Sub
        dteMaximumTime.ValidateText()
        If dteMaximumTime.Value Is DBNull.Value Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.MaximumTime, dteMaximumTime.Value) Then dteMaximumTime.Value = Nothing
    End Sub

    Private Sub dteTimeDefault_Leave(sender As System.Object, e As System.EventArgs) Handles dteTimeDefault.Leave
        If m_Exit Then Exit Sub
        dteTimeDefault.ValidateText()
        If dteTimeDefault.Value Is DBNull.Value Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.TimeDefault, dteTimeDefault.Value) Then dteTimeDefault.Value = Nothing
    End Sub

    ''' <summary>
    ''' Date and time separators are trimmed text, so a separator made only of spaces is treated as
    ''' blank and never sent.
    ''' </summary>
    Private Sub txtDateSeparator_Leave(sender As System.Object, e As System.EventArgs) Handles txtDateSeparator.Leave
        If m_Exit Then Exit Sub
        If txtDateSeparator.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.DateSeparator, txtDateSeparator.Text.Trim) Then txtDateSeparator.Text = ""
    End Sub

    Private Sub txtTimeSeparator_Leave(sender As System.Object, e As System.EventArgs) Handles txtTimeSeparator.Leave
        If m_Exit Then Exit Sub
        If txtTimeSeparator.Text.Trim = "" Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.TimeSeparator, txtTimeSeparator.Text.Trim) Then txtTimeSeparator.Text = ""
    End Sub

    ''' <summary>
    ''' The date-time format choice is applied like the other combo boxes, clearing the selection on
    ''' failure.
    ''' </summary>
    Private Sub cboDateTimeFormat_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboDateTimeFormat.ValueChanged
        If m_Exit Then Exit Sub
        If cboDateTimeFormat.SelectedItem Is Nothing Then Exit Sub
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.DateTimeFormat, cboDateTimeFormat.Value) Then cboDateTimeFormat.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' AcceptButton is cleared while txtItems has focus, so Enter stays inside that box instead of
    ''' accepting the dialog.
    ''' </summary>
    Private Sub txtItems_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtItems.GotFocus
        Me.AcceptButton = Nothing
    End Sub

End Class
