' Shows a dialog for building a formula: buttons, a function list and a variable list insert text
' at the caret of the formula box. The Load handler fills those lists from the data frame and
' columns passed to the constructor, so the constructor must run with both before the form is
' shown. On OK, the trimmed text is always returned through Formula. In formula-editor mode, the
' text is also parsed against the active sheet and written as a column formula. The cell-type
' combo, the target-column combo and the property grid together decide m_CellType, which OK then
' applies to that column.
Imports CenterSpace.NMath.Stats
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinListView
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Public Class frmFormula
    ''' <summary>
    ''' Result read by the caller once the dialog closes; it holds the trimmed formula text even
    ''' when editor mode is off.
    ''' </summary>
    Public Formula As String
    Public ColFnt As New ArrayList

    Private m_Columns As Columns
    Private m_FormulaEditor As Boolean
    Private m_DataFrame As DataFrame
    Private m_loading As Boolean = True

    ''' <summary>
    ''' Cell type that OK assigns to the target column; it stays Nothing when "None" is chosen, so
    ''' OK then sets the column's cell type to Nothing.
    ''' </summary>
    Private m_CellType As ICellType = Nothing
    ''' <summary>
    ''' Each combo entry is one shared instance, so cboColumn_SelectionChanged can select an entry
    ''' by reference instead of searching the list.
    ''' </summary>
    Private m_CellTypeCurrency As New XValueItem(ColumnType.Currency)
    Private m_CellTypeDateTime As New XValueItem(ColumnType.DateTime)
    Private m_CellTypeFactor As New XValueItem(ColumnType.Factor)
    Private m_CellTypeGeneral As New XValueItem(ColumnType.General)
    Private m_CellTypeEmpty As New XValueItem(ColumnType.Empty)
    Private m_CellTypeNone As New XValueItem(ColumnType.None)
    Private m_CellTypeNumber As New XValueItem(ColumnType.Number)
    Private m_CellTypePercent As New XValueItem(ColumnType.Percentage)
    Private m_CellTypeText As New XValueItem(ColumnType.Text)
    Private m_CellTypeMask As New XValueItem(ColumnType.Mask)
    Private m_CellTypeCheckBox As New XValueItem(ColumnType.CheckBox)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The text is stored before parsing, so Formula is filled even if parsing later fails and
        ' the dialog stays open.
        Formula = (txtFormula.Text.Trim)
        If m_FormulaEditor Then
            Dim _formula As String
            Dim sheet As FarPoint.Win.Spread.SheetView
            sheet = (frmMain.ActiveData.Book.ActiveSheet)
            _formula = ParseFormula(sheet, txtFormula.Text)
            ' A Nothing result from ParseFormula means the text could not be parsed, so the dialog
            ' stays open with focus back on the formula box.
            If _formula Is Nothing Then
                MsgBox(XVST.mainres.GetString("formula.error"), MsgBoxStyle.Exclamation)
                txtFormula.Focus()
                Exit Sub
            End If
            Try
                Dim iColumn As Integer
                Dim col As FarPoint.Win.Spread.Column
                Dim nLastRow As Integer
                Me.Cursor = Cursors.WaitCursor
                With sheet
                    nLastRow = .NonEmptyRowCount
                    ' With no existing column picked, the formula goes into the first column after
                    ' the used ones. For example, 5 used columns with ColumnCount 5 give iColumn
                    ' 5, and ColumnCount grows to 6 so that index exists.
                    If cboColumn.SelectedItem Is Nothing Then
                        iColumn = .NonEmptyColumnCount
                        If iColumn >= .ColumnCount Then
                            .ColumnCount += 1
                        End If
                    Else
                        iColumn = CType(cboColumn.SelectedItem.DataValue, Spread.Column).Index
                    End If
                    col = .Columns(iColumn)
                    col.Formula = _formula
                    ' Setting the formula and then clearing it leaves the column with no stored
                    ' formula when this box is checked.
                    If chkDeleteFormula.Checked Then
                        col.Formula = ""
                    End If
                    ' Clears only the target column, from the first row after the used rows to the
                    ' end. For example, NonEmptyRowCount 100 and RowCount 500 clear rows 100 to
                    ' 499.
                    .ClearRange(nLastRow, iColumn, .RowCount - nLastRow, 1, False)
                    ' The combo text becomes the label only for a new column; an existing column
                    ' keeps its label.
                    If cboColumn.SelectedItem Is Nothing Then col.Label = cboColumn.Text
                    col.CellType = m_CellType
                End With
            Catch ex As Exception
                ' The error is logged, but the dialog still closes with OK below, so the caller
                ' cannot tell a failed write from a successful one.
                VST.WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            End Try
            Me.Cursor = Cursors.Default
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmFormula_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' m_loading starts True, so the formula box takes focus only on the first activation and
        ' not each time the form is reactivated.
        If m_loading Then txtFormula.Focus()
        m_loading = False
    End Sub

    Private Sub frmFormula_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The topic name comes from the form name. For "frmFormula" it becomes "Formula.htm"; the
        ' event is cancelled so the default help behaviour does not run.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmFormula_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmFormula_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim lvwItem As UltraListViewItem
        Dim j As Integer
        ' Data-frame column j is paired with m_Columns(j - 1), so frame column 0 is never listed.
        ' Each item's Value is the label that the insert handlers quote.
        For j = 1 To m_DataFrame.Cols - 1
            lvwItem = lvwVariables.Items.Add("")
            lvwItem.Appearance.Image = ColumnGetImage(m_Columns(j - 1))
            lvwItem.Value = m_DataFrame(j).Label
            lvwItem.Tag = m_DataFrame(j)
            lvwItem = Nothing
            cboColumn.Items.Add(m_Columns(j - 1), m_Columns(j - 1).Label).Appearance.Image = ColumnGetImage(m_Columns(j - 1))
        Next

        With cboColumnType.Items
            .Add(m_CellTypeCurrency)
            .Add(m_CellTypeDateTime)
            .Add(m_CellTypeFactor)
            .Add(m_CellTypeGeneral)
            .Add(m_CellTypeNone)
            .Add(m_CellTypeEmpty)
            .Add(m_CellTypeNumber)
            .Add(m_CellTypePercent)
            .Add(m_CellTypeText)
            .Add(m_CellTypeMask)
            .Add(m_CellTypeCheckBox)
        End With
        ' Starts on "None", which leaves m_CellType as Nothing unless a column or type is chosen
        ' later.
        cboColumnType.SelectedItem = m_CellTypeNone

        ' Combo entries store the Column object as their DataValue, which OK and
        ' cboColumn_SelectionChanged cast back to get the index and cell type.
        cboColumn.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete

        cboFunction.DisplayMember = "Text"
        lstFunction.DisplayMember = "Text"
        InitializeFormulaFunction(cboFunction)

        ' The target-column group and the options button are shown only in editor mode, since only
        ' OK in that mode writes to the sheet.
        grpTargetColumn.Visible = m_FormulaEditor
        lblEqual.Visible = m_FormulaEditor
        cmdOption.Visible = m_FormulaEditor

        lvwVariables.MainColumn.Text = lvwVariables.Text
    End Sub

    Private Sub cmdOperatorAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOperatorNot.Click, cmdOperatorOr.Click, cmdOperatorAnd.Click, cmdOperatorLessThan.Click, cmdOperatorGreatThan.Click, cmdOperatorExponent.Click, cmdOperatorEqual.Click, cmdOperatorDivise.Click, cmdOperatorBracket.Click, cmdOperatorSubstract.Click, cmdOperatorMultiply.Click, cmdOperatorAdd.Click
        ' Focus is set first so SelectedText replaces the caret selection in the formula box; most
        ' operators are padded with spaces, while "^" is not.
        txtFormula.Focus()
        If sender Is cmdOperatorAdd Then
            txtFormula.SelectedText = " + "
        ElseIf sender Is cmdOperatorAnd Then
            txtFormula.SelectedText = " AND "
        ElseIf sender Is cmdOperatorBracket Then
            txtFormula.SelectedText = " () "
            ' " () " is four characters, and the caret ends after them; stepping back two places
            ' it between the brackets.
            txtFormula.SelectionStart -= 2
        ElseIf sender Is cmdOperatorDivise Then
            txtFormula.SelectedText = " / "
        ElseIf sender Is cmdOperatorEqual Then
            txtFormula.SelectedText = " = "
        ElseIf sender Is cmdOperatorExponent Then
            txtFormula.SelectedText = "^"
        ElseIf sender Is cmdOperatorGreatThan Then
            txtFormula.SelectedText = " > "
        ElseIf sender Is cmdOperatorLessThan Then
            txtFormula.SelectedText = " < "
        ElseIf sender Is cmdOperatorMultiply Then
            txtFormula.SelectedText = " * "
        ElseIf sender Is cmdOperatorNot Then
            txtFormula.SelectedText = " NOT "
        ElseIf sender Is cmdOperatorOr Then
            txtFormula.SelectedText = " OR "
        ElseIf sender Is cmdOperatorSubstract Then
            txtFormula.SelectedText = " - "
        End If
    End Sub

    Private Sub cmdOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOption.Click
        Dim tabSelection As Infragistics.Win.UltraWinTabControl.UltraTab = tabOption.SelectedTab
        ' Toggles between the first and last tabs, and the button text shows which way the next
        ' click goes.
        If tabSelection.TabPage Is tbpFunction Then
            tabSelection.TabControl.PerformAction(Infragistics.Win.UltraWinTabControl.UltraTabControlAction.ShowLastTab)
            cmdOption.Text = "Options <<"
        Else
            tabSelection.TabControl.PerformAction(Infragistics.Win.UltraWinTabControl.UltraTabControlAction.ShowFirstTab)
            cmdOption.Text = "Options >>"
        End If
        tabSelection = Nothing
    End Sub
    Private Sub cboColumnType_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboColumnType.SelectionChanged
        ' Each selection builds a fresh cell-type object and shows it in the property grid, so
        ' edits made there change the object that OK applies.
        Dim _ColType = CType(cboColumnType.SelectedItem, XValueItem).ColumnType
        If _ColType = ColumnType.Currency Then
            m_CellType = New CurrencyCellType
        ElseIf _ColType = ColumnType.DateTime Then
            m_CellType = New DateTimeCellType
        ElseIf _ColType = ColumnType.Factor Then
            ' Factor columns become editable combo cells whose suggestion list fills from entered
            ' values; Text columns get the same auto-complete below.
            m_CellType = New ComboBoxCellType
            With CType(m_CellType, ComboBoxCellType)
                .Editable = True
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoFillAutoCompleteCustomSource = True
            End With
        ElseIf _ColType = ColumnType.General Then
            m_CellType = New GeneralCellType
        ElseIf _ColType = ColumnType.Empty Then
            m_CellType = New EmptyCellType
        ElseIf _ColType = ColumnType.None Then
            m_CellType = Nothing
        ElseIf _ColType = ColumnType.Number Then
            m_CellType = New NumberCellType
        ElseIf _ColType = ColumnType.Percentage Then
            m_CellType = New PercentCellType
        ElseIf _ColType = ColumnType.Text Then
            m_CellType = New TextCellType
            With CType(m_CellType, TextCellType)
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoFillAutoCompleteCustomSource = True
            End With
        ElseIf _ColType = ColumnType.CheckBox Then
            m_CellType = New CheckBoxCellType
        ElseIf _ColType = ColumnType.Mask Then
            m_CellType = New MaskCellType
        End If
        Me.PropertyGridCellType.SelectedObject = m_CellType
    End Sub
    Private Sub cboColumn_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboColumn.SelectionChanged
        ' With no existing column picked, the type falls back to "None" and no cell type is
        ' applied.
        If cboColumn.SelectedItem Is Nothing Then
            m_CellType = Nothing
            cboColumnType.SelectedItem = m_CellTypeNone
        Else
            Dim _Column As Column = CType(cboColumn.SelectedItem.DataValue, Column)
            ' Maps the column's current type to the matching shared combo entry so the type combo
            ' reflects the column.
            Dim _ColType = Column2Type(_Column)
            If _ColType = ColumnType.Currency Then
                cboColumnType.SelectedItem = m_CellTypeCurrency
            ElseIf _ColType = ColumnType.DateTime Then
                cboColumnType.SelectedItem = m_CellTypeDateTime
            ElseIf _ColType = ColumnType.Factor Then
                cboColumnType.SelectedItem = m_CellTypeFactor
            ElseIf _ColType = ColumnType.General Then
                cboColumnType.SelectedItem = m_CellTypeGeneral
            ElseIf _ColType = ColumnType.Empty Then
                cboColumnType.SelectedItem = m_CellTypeEmpty
            ElseIf _ColType = ColumnType.None Then
                cboColumnType.SelectedItem = m_CellTypeNone
            ElseIf _ColType = ColumnType.Number Then
                cboColumnType.SelectedItem = m_CellTypeNumber
            ElseIf _ColType = ColumnType.Percentage Then
                cboColumnType.SelectedItem = m_CellTypePercent
            ElseIf _ColType = ColumnType.Text Then
                cboColumnType.SelectedItem = m_CellTypeText
            ElseIf _ColType = ColumnType.CheckBox Then
                cboColumnType.SelectedItem = m_CellTypeCheckBox
            ElseIf _ColType = ColumnType.Mask Then
                cboColumnType.SelectedItem = m_CellTypeMask
            End If
            ' Assigned after the combo is set, so m_CellType ends as the column's own cell-type
            ' object rather than one built by the type handler; grid edits then act on that
            ' object.
            m_CellType = _Column.CellType
        End If
        Me.PropertyGridCellType.SelectedObject = m_CellType
    End Sub
    Private Sub cboFunction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFunction.SelectedIndexChanged
        ' Index -1 means nothing is selected, so the lists are left unchanged.
        If cboFunction.SelectedIndex = -1 Then Exit Sub
        txtFunctionSyntax.Text = ""
        txtFunctionSummary.Text = ""
        With lstFunction.Items
            .Clear()
            ' Replaces the list with the chosen group's functions; syntax and summary are cleared
            ' first because no function is selected yet.
            .AddRange(CType(cboFunction.SelectedItem, FunctionGroup).FunctionList)
        End With
    End Sub
    Private Sub lstFunction_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFunction.DoubleClick, cmdInsertFunction.Click
        If lstFunction.SelectedIndex = -1 Then Exit Sub
        txtFormula.Focus()
        ' Inserts the function name with empty brackets, for example "SUM()", then steps the caret
        ' back one so arguments go between them; the insert button shares this handler.
        txtFormula.SelectedText = CType(lstFunction.SelectedItem, FormulaFunction).Text & "()"
        txtFormula.SelectionStart -= 1
    End Sub
    Private Sub lstFunction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFunction.SelectedIndexChanged
        If lstFunction.SelectedIndex = -1 Then Exit Sub
        ' Shows the selected function's syntax and summary.
        txtFunctionSyntax.Text = CType(lstFunction.SelectedItem, FormulaFunction).Syntax
        txtFunctionSummary.Text = CType(lstFunction.SelectedItem, FormulaFunction).Summary
    End Sub
    Private Sub lvwVariables_ItemDoubleClick(ByVal sender As System.Object, ByVal e As ItemDoubleClickEventArgs) Handles lvwVariables.ItemDoubleClick
        txtFormula.Focus()
        ' Column labels are wrapped in single quotes, so a label Height is inserted as 'Height'.
        txtFormula.SelectedText = "'" & e.Item.Value.ToString & "'"
    End Sub
    Private Sub cmdInsertColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsertColumn.Click
        If lvwVariables.SelectedItems.Count = 0 Then Exit Sub
        txtFormula.Focus()
        ' Uses only the first selected variable when several are selected.
        txtFormula.SelectedText = "'" & lvwVariables.SelectedItems(0).Value.ToString & "'"
    End Sub

    ''' <summary>
    ''' Editor mode is on by default; passing False makes the dialog only return text through
    ''' Formula without touching the sheet.
    ''' </summary>
    Public Sub New(ByVal _df As DataFrame, ByVal _columns As Columns, Optional ByVal _FormulaEditor As Boolean = True)
        InitializeComponent()
        m_DataFrame = _df
        m_FormulaEditor = _FormulaEditor
        m_Columns = _columns
    End Sub
End Class
