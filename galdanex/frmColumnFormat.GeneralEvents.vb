' Event handlers for a column-formatting dialog. Edits go to a working sheet, m_Sheet, and are
' copied back to m_ActiveSheet only when OK is pressed. Load fills the type combo and selects
' m_Column's type. The first Activated fills the name combo with the sheet's columns and shows
' m_Column through UpdateVariable. The navigation buttons and the name combo move m_Sheet's active
' column, and each field writes its value into that active column when it changes or loses focus.
' While m_loading is set, the combo handlers do not write; while m_Exit is set, the field handlers
' return without writing.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Partial Public Class frmColumnFormat
    Inherits System.Windows.Forms.Form

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' copy the formatted column back
        ' m_Sheet contains the edits
        ' copy it back to the base sheet
        Dim sFileName As String = My.Computer.FileSystem.GetTempFileName()

        ' The working sheet is saved to a temp file and then opened into the active sheet,
        ' replacing its contents with the edited copy. Finally deletes the temp file even if Save
        ' or Open throws; the exception still escapes, so the dialog does not close with OK.
        Try
            m_Sheet.Save(sFileName, False)
            m_ActiveSheet.Open(sFileName)
        Finally
            If My.Computer.FileSystem.FileExists(sFileName) Then My.Computer.FileSystem.DeleteFile(sFileName)
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel and the all-specifications button both close without copying m_Sheet back. The
    ''' all-specifications button sets mSheet to m_ActiveSheet and returns Abort instead of Cancel,
    ''' so the caller can tell the two apart.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click, cmdAllSpecifications.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        If sender Is cmdAllSpecifications Then
            mSheet = m_ActiveSheet ' return the change call made from the designer
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort   ' special code for all spec's choice
        End If
        Me.Close()
    End Sub

    Private Sub frmColumnFormat_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the form gains focus. m_loading limits filling to the first
        ' activation and is cleared afterwards, so the columns are not added again later.
        If m_loading Then
            Me.Refresh()

            For Each column As Column In m_Sheet.Columns
                ' Items are added in column order, so an item's index equals its column's index.
                ' The selection code here, in cmdNext_Click and in the name combo handlers relies
                ' on this.
                cboVariableName.Items.Add(column, column.Label).Appearance.Image = VST.ColumnGetImage(column)
                If (column.Index = m_Column.Index) Then
                    cboVariableName.SelectedItem = cboVariableName.Items.Item(column.Index)
                    cboVariableName.Refresh()

                    ' The column passed in is refreshed explicitly here; the other callers pass
                    ' Nothing.
                    UpdateVariable(m_Column)
                    tbpGeneral.Refresh()
                End If
            Next

            ' Autocomplete is set only after the list is filled.
            cboVariableName.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete
        End If
        m_loading = False
    End Sub

    Private Sub frmColumnFormat_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' Cancel stops the default help-button behaviour. The topic is the form name with "frm"
        ' removed, plus the selected tab key; for example, frmColumnFormat with tab key General
        ' gives ColumnFormat.htm#General.
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm#" + Me.tabVariableType.SelectedTab.Key)
    End Sub

    Private Sub frmColumnFormat_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' F1 opens the same topic as the help button, and Handled stops the request from going
        ' further.
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm#" + Me.tabVariableType.SelectedTab.Key)
    End Sub

    Private Sub frmColumnFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim valuelist As Infragistics.Win.ValueListItemsCollection = Me.cboVariableType.Items
        With valuelist
            ' Items are added in this fixed order, so an item's position is its place in this
            ' list, not the enum value. The index given at the end of Load must be a position in
            ' this list.
            .Add(VST.ColumnType.None, XVST.mainres.GetString("variable.celltype.none")).Appearance.Image = My.Resources.celltype_none_16.ToBitmap
            .Add(VST.ColumnType.Text, XVST.mainres.GetString("variable.celltype.text")).Appearance.Image = My.Resources.celltype_text_16.ToBitmap
            .Add(VST.ColumnType.Number, XVST.mainres.GetString("variable.celltype.number")).Appearance.Image = My.Resources.celltype_number_16.ToBitmap
            .Add(VST.ColumnType.Factor, XVST.mainres.GetString("variable.celltype.factor")).Appearance.Image = My.Resources.celltype_factor_16.ToBitmap
            .Add(VST.ColumnType.General, XVST.mainres.GetString("variable.celltype.general")).Appearance.Image = My.Resources.celltype_general_16.ToBitmap
            .Add(VST.ColumnType.Currency, XVST.mainres.GetString("variable.celltype.currency")).Appearance.Image = My.Resources.celltype_currency_16.ToBitmap
            .Add(VST.ColumnType.DateTime, XVST.mainres.GetString("variable.celltype.datetime")).Appearance.Image = My.Resources.celltype_datetime_16.ToBitmap
            .Add(VST.ColumnType.Percentage, XVST.mainres.GetString("variable.celltype.percent")).Appearance.Image = My.Resources.celltype_percentage_16.ToBitmap
            .Add(VST.ColumnType.Mask, XVST.mainres.GetString("variable.celltype.mask")).Appearance.Image = My.Resources.celltype_mask_16.ToBitmap
            .Add(VST.ColumnType.CheckBox, XVST.mainres.GetString("variable.celltype.checkbox")).Appearance.Image = My.Resources.celltype_checkbox_16.ToBitmap
            .Add(VST.ColumnType.Empty, XVST.mainres.GetString("variable.celltype.empty")).Appearance.Image = My.Resources.celltype_empty_16.ToBitmap
        End With

        ' Setting SelectedIndex raises cboVariableType_ValueChanged, which shows the matching tab.
        ' While m_loading is set, that handler does not change the column's type.
        cboVariableType.SelectedIndex = Type2Index(m_Column)

        InitializeEnums()

        Me.tabVariableType.SelectedTab = Me.tabVariableType.Tabs(0)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click, cmdPrevious.Click

        With m_Sheet
            ' The empty branches fall through to Beep at the ends. For example, with 5 columns and
            ' active index 4, Next only beeps and nothing moves.
            If (.ActiveColumnIndex = 0 AndAlso sender Is cmdPrevious) Then
            ElseIf (.ActiveColumnIndex = (.ColumnCount - 1) AndAlso sender Is cmdNext) Then
            Else

                If sender Is cmdNext Then
                    .ActiveColumnIndex += 1
                ElseIf sender Is cmdPrevious Then
                    .ActiveColumnIndex -= 1
                End If

                Me.cboVariableName.SelectedItem = Me.cboVariableName.Items.Item(.ActiveColumnIndex)

                UpdateVariable(.Columns(.ActiveColumnIndex))

                ' Leaving here skips the Beep, which only the boundary cases reach.
                Exit Sub
            End If
        End With
        Beep()
    End Sub

    Private Sub cboVariableName_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVariableName.SelectionChanged
        If m_loading Then
            Exit Sub
        End If

        If Me.cboVariableName.SelectedItem IsNot Nothing Then
            ' The selected index is used directly as the column index because items were added in
            ' column order.
            m_Sheet.ActiveColumnIndex = Me.cboVariableName.SelectedIndex

            UpdateVariable(Nothing)
        End If
    End Sub

    Private Sub cboVariableName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVariableName.Leave
        ' Text that matches no item renames the active column instead of selecting another one.
        ' The item at the active index is updated in place and then reselected.
        If (Me.cboVariableName.SelectedItem Is Nothing) AndAlso (Me.cboVariableName.Text.Trim <> "") Then
            m_Sheet.ActiveColumn.Label = Me.cboVariableName.Text

            Me.cboVariableName.Items.Item(m_Sheet.ActiveColumnIndex).DataValue = m_Sheet.ActiveColumn
            Me.cboVariableName.Items.Item(m_Sheet.ActiveColumnIndex).DisplayText = Me.cboVariableName.Text.Trim
            Me.cboVariableName.SelectedItem = Me.cboVariableName.Items.Item(m_Sheet.ActiveColumnIndex)
        End If
    End Sub

    Private Sub cboVariableType_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVariableType.ValueChanged
        If (Me.cboVariableType.SelectedItem Is Nothing) Then Exit Sub

        ' The tab is shown before the guards, so the visible tab follows the type combo even
        ' during loading or when m_Exit is set.
        ShowTab(CType(Me.cboVariableType.SelectedItem.DataValue, VST.ColumnType))

        If m_Exit Then Exit Sub

        If m_loading Then Exit Sub

        ' The type is changed on the working sheet only, then UpdateVariable(Nothing) refreshes
        ' the fields from it.
        VST.ColumnChangeType(m_Sheet.ActiveColumn, CType(Me.cboVariableType.SelectedItem.DataValue, VST.ColumnType), True)

        UpdateVariable(Nothing)
    End Sub

    Private Sub txtWidth_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWidth.Leave
        If m_Exit Then Exit Sub

        ' ValidateText commits the typed text to Value before it is read. An empty value gives
        ' DBNull, and the width is then left unchanged.
        txtWidth.ValidateText()

        If txtWidth.Value Is DBNull.Value Then Exit Sub
        m_Sheet.ActiveColumn.Width = CSng(txtWidth.Value)

    End Sub

    Private Sub txtTextIndent_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextIndent.Leave

        If m_Exit Then Exit Sub

        ' Unlike the other fields, there is no empty check; the value goes straight through CInt.
        m_Sheet.ActiveColumn.TextIndent = CInt(txtTextIndent.Value)

    End Sub

    Private Sub cboLeadingZero_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLeadingZero.ValueChanged
        If m_Exit Then Exit Sub

        If (Me.cboLeadingZero.SelectedItem Is Nothing) Then Exit Sub

        ' When ColumnSetFormat returns False, the combo is cleared so it does not show a value the
        ' column did not take. The spin, trim and decimal-place handlers follow the same pattern.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.LeadingZero, Me.cboLeadingZero.Value) Then
            Me.cboLeadingZero.SelectedIndex = -1
        End If
    End Sub

    Private Sub txtSpinDecimalIncrement_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpinDecimalIncrement.Leave
        If m_Exit Then Exit Sub

        If (Me.txtSpinDecimalIncrement.Value Is Nothing) Then Exit Sub

        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.SpinDecimalIncrement, (Me.txtSpinDecimalIncrement.Value)) Then
            txtSpinDecimalIncrement.Value = Nothing
        End If
    End Sub

    Private Sub cboSortIndicator_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSortIndicator.ValueChanged
        If m_Exit Then Exit Sub

        If (Me.cboSortIndicator.SelectedItem Is Nothing) Then Exit Sub

        ' The selected index itself becomes the sort indicator, so the combo's item order must
        ' match the SortIndicator values, with index 0 mapping to value 0.
        m_Sheet.ActiveColumn.SortIndicator = Me.cboSortIndicator.SelectedIndex

    End Sub

    Private Sub txtSpinIntegerIncrement_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpinIntegerIncrement.Leave
        If m_Exit Then Exit Sub

        If (Me.txtSpinIntegerIncrement.Value Is Nothing) Then Exit Sub

        ' A rejected integer increment clears the box instead of leaving the refused number on
        ' screen.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.SpinIntegerIncrement, Me.txtSpinIntegerIncrement.Value) Then
            Me.txtSpinIntegerIncrement.Value = Nothing
        End If
    End Sub

    Private Sub cboStringTrim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStringTrim.ValueChanged
        If m_Exit Then Exit Sub

        If (Me.cboStringTrim.SelectedItem Is Nothing) Then Exit Sub

        ' Here the Value is reset rather than SelectedIndex, unlike the leading-zero combo.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.StringTrim, Me.cboStringTrim.Value) Then
            Me.cboStringTrim.Value = Nothing
        End If
    End Sub

    Private Sub txtDecimalPlaces_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDecimalPlaces.Leave
        If m_Exit Then Exit Sub

        If (Me.txtDecimalPlaces.Value Is Nothing) Then Exit Sub

        ' Decimal places are applied through ColumnSetFormat, which may refuse them for the
        ' column's current type.
        If Not VST.ColumnSetFormat(m_Sheet.ActiveColumn, VST.ColumnFormat.DecimalPlaces, Me.txtDecimalPlaces.Value) Then
            Me.txtDecimalPlaces.Value = Nothing
        End If
    End Sub

    Private Sub txtFormula_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFormula.Leave
        If m_Exit Then Exit Sub

        ' The trimmed text is assigned as is, so a blank box sets an empty formula.
        m_Sheet.ActiveColumn.Formula = Me.txtFormula.Text.Trim
    End Sub

End Class
