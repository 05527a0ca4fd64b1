' Dialog that builds a subset of one sheet's rows in a FarPoint Spread workbook, either the rows
' currently selected or the rows where a user formula is true. The result is either a new sheet
' added to the book, or a True/False flag column written into an existing sheet. Load fills the
' sheet list and sheet combo, tagging each item with its SheetView. Choosing a sheet in the combo
' fills the column combo. The OK handler validates the input, works on a clone of the source
' sheet, and leaves the result as the book's active sheet.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.ComponentModel


Public Class frmSheetSubset

    Private m_loading As Boolean = True
    ''' <summary>
    ''' Workbook passed to the constructor; its sheets fill the pickers, and a new subset sheet is
    ''' appended to it.
    ''' </summary>
    Private m_Book As FpSpread
    ''' <summary>
    ''' Captured in the constructor so Load can preselect the book's active sheet.
    ''' </summary>
    Private m_ActiveSheetIndex As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Parsed formula text, used only in expression mode; Nothing from ParseFormula means the
        ' expression failed to parse.
        Dim SelectColumnValue = ""

        If lvwSheets.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwSheets.Focus()
            Exit Sub
        End If

        ' The Tag holds the SheetView stored by Load.
        Dim ActiveSheet As SheetView = lvwSheets.SelectedItems(0).Tag

        If rdbSubsetSelectedRows.Checked Then
            Dim cellRange As CellRange = ActiveSheet.GetSelection(0)
            ' A selection covering entire rows reports ColumnCount -1, so a cell-block selection
            ' or no selection is rejected.
            If cellRange Is Nothing OrElse cellRange.ColumnCount <> -1 Then
                MsgBox(XVST.mainres.GetString("sheet.no.selected.row") & ActiveSheet.SheetName, MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            Cursor = Cursors.WaitCursor
            SelectColumnValue = VST.ParseFormula(ActiveSheet, txtSubsetExpression.Text)
            Cursor = Cursors.Default
            If SelectColumnValue Is Nothing Then
                MsgBox(XVST.mainres.GetString("formula.error"), MsgBoxStyle.Exclamation)
                txtSubsetExpression.Focus()
                Exit Sub
            End If
        End If

        Try
            Cursor = Cursors.WaitCursor

            If cboSheet.SelectedItem Is Nothing Then
                ' No existing sheet picked means a new sheet is wanted; work on a clone so the
                ' source sheet stays unchanged.
                ActiveSheet = CType(lvwSheets.SelectedItems(0).Tag, SheetView).Clone
                With ActiveSheet
                    .SheetName = cboSheet.Text
                    If .SheetName = "" Then .SheetName = VST.SheetGetFreeName(m_Book.Sheets, "")
                    If rdbSubsetSelectedRows.Checked Then
                        'Selected Rows
                        Dim cellRange As CellRange = .GetSelection(0)
                        ' Moves the selected rows to the top, then drops everything after them;
                        ' e.g. Row 5 with RowCount 3 moves rows 5-7 to 0-2 and removes from row 3
                        ' onward.
                        .MoveRange(cellRange.Row, -1, 0, -1, cellRange.RowCount, -1, False)
                        .RemoveRows(cellRange.RowCount, .Rows.Count - cellRange.RowCount)
                        .ClearSelection()
                    Else
                        'Subset by expression to new sheet

                        .ColumnCount += 1
                        ' Temporary column whose per-row formula result decides which rows are
                        ' kept; it is removed again before the sheet is added.
                        Dim col = .Columns(.ColumnCount - 1)
                        col.Formula = SelectColumnValue

                        ' On a bad formula the temporary column is dropped and the handler exits
                        ' without a result, so the dialog stays open for editing.
                        If VST.ColumnFomulaError(ActiveSheet, col.Index) Then
                            MsgBox(XVST.mainres.GetString("formula.error"), MsgBoxStyle.Exclamation)
                            WriteLogMessages(New Exception(XVST.mainres.GetString("formula.error")), TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
                            .ColumnCount -= 1
                            Cursor = Cursors.Default

                            txtSubsetExpression.SelectAll()
                            txtSubsetExpression.Focus()
                            Exit Sub
                        End If

                        Dim dstrowIndex = 0
                        For Each srcRow As Row In .Rows
                            ' Stops at the last data row, so trailing empty rows are never tested.
                            If srcRow.Index > .GetLastNonEmptyRow(NonEmptyItemFlag.Data) Then Exit For
                            If .GetValue(srcRow.Index, col.Index) Then
                                ' Matching rows are packed upward in order; e.g. matches at rows 1
                                ' and 3 end up at rows 0 and 1, and RowCount then becomes 2.
                                .MoveRow(srcRow.Index, dstrowIndex, True)
                                dstrowIndex += 1
                            End If
                        Next

                        .ColumnCount -= 1
                        .RowCount = dstrowIndex

                    End If
                End With

                m_Book.Sheets.Add(ActiveSheet)
            Else
                ActiveSheet = cboSheet.SelectedItem.Tag
                Dim col As Column

                If cboColumn.SelectedItem Is Nothing Then
                    ' With no column picked, the first column after the last data column is used,
                    ' growing the sheet if needed; e.g. last data column 4 with ColumnCount 5
                    ' gives ColumnCount 6 and target column 5.
                    Dim lastnoncolum As Integer = ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
                    If lastnoncolum + 1 = ActiveSheet.ColumnCount Then ActiveSheet.ColumnCount += 1
                    col = ActiveSheet.Columns(lastnoncolum + 1)
                    col.Label = cboColumn.Text
                Else
                    ' Column items carry the Column object as their data value (see
                    ' cboSheet_TextChanged).
                    col = cboColumn.SelectedItem.DataValue
                End If

                Dim SubsetSheet As SheetView = CType(lvwSheets.SelectedItems(0).Tag, SheetView).Clone
                With SubsetSheet
                    If rdbSubsetSelectedRows.Checked Then
                        'Selected Rows to existing sheet
                        ActiveSheet.RowCount = Math.Max(ActiveSheet.RowCount, .RowCount)
                        .ColumnCount += 1
                        Dim colid As Integer = .ColumnCount - 1
                        Dim lastEmptyRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        Dim cellRange As CellRange = .GetSelection(0)

                        ' Fills the temporary flag column with False by setting and then clearing
                        ' a formula; the selected rows get True the same way.
                        .Columns(colid).Formula = Boolean.FalseString
                        .Columns(colid).Formula = ""

                        .Cells(cellRange.Row, colid, cellRange.Row + cellRange.RowCount - 1, colid).Formula = Boolean.TrueString
                        .Cells(cellRange.Row, colid, cellRange.Row + cellRange.RowCount - 1, colid).Formula = ""

                        ' Clears flag cells below the last data row so the flag stops at the end
                        ' of the data; e.g. last data row 9 clears from row 10 down.
                        If .RowCount > lastEmptyRow Then
                            .ClearRange(lastEmptyRow + 1, colid, .RowCount - lastEmptyRow, 1, True)
                        End If

                        ' Copies the whole flag column as clip values into the target column of
                        ' the chosen sheet; the clone itself is never added to the book.
                        ActiveSheet.SetClipValue(-1, col.Index, -1, 1, .GetClipValue(-1, colid, -1, 1))
                        .ColumnCount -= 1
                    Else
                        'Subset by expression to existing sheet

                        .ColumnCount += 1
                        Dim newcol = .Columns(.ColumnCount - 1)
                        newcol.Formula = SelectColumnValue

                        If VST.ColumnFomulaError(SubsetSheet, newcol.Index) Then
                            MsgBox(XVST.mainres.GetString("formula.error"), MsgBoxStyle.Exclamation)
                            WriteLogMessages(New Exception(XVST.mainres.GetString("formula.error")), TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
                            .ColumnCount -= 1
                            Cursor = Cursors.Default

                            txtSubsetExpression.SelectAll()
                            txtSubsetExpression.Focus()
                            Exit Sub
                        End If

                        'Create a new column for lpNonEmptyRowFlag in the sheet.
                        .ColumnCount += 1
                        newcol = .Columns(.ColumnCount - 1)
                        ' Second helper column wrapping the expression column in AND(…,1), e.g.
                        ' AND(F1,1) when that column's header text is F, so the copied values are
                        ' logical.
                        newcol.Formula = "AND(" & .GetColumnAutoText(.ColumnCount - 2) & "1,1)"
                        'Now copy same columnrange on the selected sheet
                        ActiveSheet.SetClipValue(-1, col.Index, -1, 1, .GetClipValue(-1, .ColumnCount - 1, -1, 1))
                        ' Removes both helper columns from the clone.
                        .ColumnCount -= 2
                    End If

                End With
            End If

            ActiveSheet.Tag = Nothing
            ' Whichever sheet received the result, new or existing, becomes the book's active
            ' sheet.
            m_Book.ActiveSheet = ActiveSheet
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ' Any failure cancels the dialog and is logged; the Finally block then closes it
            ' because a result is set.
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            Cursor = Cursors.Default
            ' Closes only once a result is set, so the formula-error Exit Sub paths keep the dialog open.
            If DialogResult <> Windows.Forms.DialogResult.None Then Close()
        End Try


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub frmSheetSubset_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmSheetSubset_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The topic file comes from the form name, e.g. frmSheetSubset gives SheetSubset.htm.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetSubset_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetSubset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each sheet goes into both the list and the combo, and the SheetView is kept in the Tag
        ' for the OK handler.
        For Each sheet As SheetView In m_Book.Sheets
            With lvwSheets.Items.Add("")
                .Appearance.Image = My.Resources.sheet16.ToBitmap
                .Value = sheet.SheetName
                .Tag = sheet
            End With
            Dim item = cboSheet.Items.Add(sheet.SheetName)
            item.DisplayText = sheet.SheetName
            item.Appearance.Image = My.Resources.sheet16.ToBitmap
            item.Tag = sheet
        Next

        ' Preselects the book's active sheet only when its index is within the list.
        If m_ActiveSheetIndex < lvwSheets.Items.Count Then
            lvwSheets.SelectedItems.Add(lvwSheets.Items(m_ActiveSheetIndex))
        End If

        cboSheet.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete
        cboColumn.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete
        lvwSheets.MainColumn.Text = lvwSheets.Text

    End Sub


    Private Sub txtSubsetExpression_EditorButtonClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles txtSubsetExpression.EditorButtonClick
        ' Opens the formula editor for the first selected source sheet's data and columns; an OK
        ' result replaces the expression text.
        Using frmForm = New frmFormula(My.Forms.frmMain.ActiveData.ActiveDataFrame(lvwSheets.SelectedItems(0).Tag), CType(lvwSheets.SelectedItems(0).Tag, SheetView).Columns, False)
            Cursor.Current = Cursors.WaitCursor
            With frmForm
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtSubsetExpression.Text = .Formula
                End If
            End With
        End Using
    End Sub

    Private Sub txtSubsetExpression_ValueChanged(sender As Object, e As EventArgs) Handles txtSubsetExpression.ValueChanged
        ' Typing an expression switches the dialog to expression mode.
        rdbSubsetExpression.Checked = True
    End Sub

    Private Sub cboSheet_TextChanged(sender As Object, e As EventArgs) Handles cboSheet.TextChanged

        ' Column choices depend on the sheet, so they are reset on every sheet change.
        cboColumn.Items.Clear()
        cboColumn.Text = Nothing

        ' The column picker is usable only for an existing sheet; text that matches no item names
        ' a new sheet instead.
        lblColumn.Enabled = Not cboSheet.SelectedItem Is Nothing
        cboColumn.Enabled = Not cboSheet.SelectedItem Is Nothing
        If (cboSheet.SelectedItem Is Nothing) Then Exit Sub

        Dim sheet As SheetView = cboSheet.SelectedItem.Tag


        For Each col As Column In sheet.Columns
            ' Lists columns only up to the last data column, each with its Column object as the
            ' item's data value.
            If col.Index > sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            Dim items = cboColumn.Items.Add(col, col.Label)
            items.Appearance.Image = ColumnGetImage(col)
        Next

    End Sub

    Public Sub New(ByVal _book As FpSpread)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_ActiveSheetIndex = _book.ActiveSheetIndex
        m_Book = _book

    End Sub

End Class
