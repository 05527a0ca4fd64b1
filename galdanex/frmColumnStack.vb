' Stacks the data of several selected DataFrame columns into one spreadsheet column and writes,
' row for row, the name of each value's source column into a second "level" column. The
' constructor captures the workbook, the DataFrame and the active column index. Load then fills
' the column list and the sheet combo. Choosing a sheet refills the stack and level combos with
' that sheet's used columns. OK builds both value lists, resolves or creates the target sheet and
' columns, and pastes the lists in.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports CenterSpace.NMath.Stats
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinEditors

Public Class frmColumnStack

    ''' <summary>
    ''' Each list item's Tag holds one of this frame's columns; the values come from its Clean data.
    ''' </summary>
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Set True during construction and cleared on the first activation of the form.
    ''' </summary>
    Private m_loading As Boolean
    Private m_Book As FpSpread
    ''' <summary>
    ''' Active column of the book's active sheet when the dialog was built, used to preselect a list
    ''' item.
    ''' </summary>
    Private m_ActiveColIndex As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles OK_Button.Click
        If Me.lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Exit Sub
        ElseIf cboStack.Text.Trim.ToLower = cboLevel.Text.Trim.ToLower AndAlso cboStack.Text.Trim <> "" Then
            MsgBox(mainres.GetString("duplicate.name").Replace("\X", """" & cboStack.Text.Trim & """" & vbCrLf), MsgBoxStyle.Exclamation)
            cboStack.Focus()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim arrData As New ArrayList

            Dim arrStackData As New ArrayList

            Dim arrLevelDics As New List(Of String)

            ' Each source column's name is repeated once per clean value, so both lists stay the
            ' same length. Example: A with 3 values and B with 2 gives values a1,a2,a3,b1,b2 and
            ' levels A,A,A,B,B.
            For Each item As UltraListViewItem In lvwColumns.SelectedItems
                Dim col As DFColumn = CType(item.Tag, DFColumn)
                arrData.AddRange(col.Clean.ToStringArray)
                For i As Integer = 1 To col.Clean.Count
                    arrStackData.Add(col.Name)
                Next
                arrLevelDics.Add(col.Name)
            Next

            Dim vstSheet As SheetView
            ' Text typed in the combo with no matching item means a new sheet; it is added to the
            ' book only after both columns are filled.
            If IsNothing(cboSheet.SelectedItem) = True Then
                vstSheet = New SheetView
                vstSheet.SheetName = cboSheet.Text.Trim
                If vstSheet.SheetName = "" Then
                    vstSheet.SheetName = SheetGetFreeName(m_Book.Sheets, "")
                End If
            Else
                vstSheet = CType(cboSheet.SelectedItem.Tag, SheetView)
            End If

            Dim vstColStack As Column
            If IsNothing(cboStack.SelectedItem) = True Then
                ' A new stack column goes just past the last column holding data, widening the
                ' sheet if needed. Example: last data column 4 with ColumnCount 5 gives column 5
                ' and ColumnCount 6.
                Dim stackColumn As Integer = 1 + vstSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
                If stackColumn = vstSheet.ColumnCount Then vstSheet.ColumnCount += 1

                vstColStack = vstSheet.Columns(stackColumn)
                vstColStack.Label = cboStack.Text
            Else
                vstColStack = CType(cboStack.SelectedItem.DataValue, Column)
            End If

            Dim vstColLvl As FarPoint.Win.Spread.Column
            If IsNothing(cboLevel.SelectedItem) = True Then
                ' Nothing has been written yet, so this repeats the stack column's position; the
                ' level column takes the next one, and ColumnCount grows to at least levelColumn +
                ' 2.
                Dim levelColumn As Integer = 1 + vstSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
                If levelColumn + 1 >= vstSheet.ColumnCount Then vstSheet.ColumnCount = levelColumn + 2

                vstColLvl = vstSheet.Columns(levelColumn + 1)
                vstColLvl.Label = cboLevel.Text

                'define level dictinary
                vstColLvl.CellType = New ComboBoxCellType
                With CType(vstColLvl.CellType, ComboBoxCellType)
                    .Items = arrLevelDics.ToArray
                    .Editable = True
                    .AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend
                    .AutoCompleteSource = Windows.Forms.AutoCompleteSource.CustomSource
                    .AutoFillAutoCompleteCustomSource = True
                End With
            Else
                vstColLvl = CType(cboLevel.SelectedItem.DataValue, Column)
            End If

            ' Rows are grown first so the pasted lists have room. Each list is joined with CRLF
            ' and pasted as one column of text into the target column.
            vstSheet.RowCount = Math.Max(vstSheet.RowCount, arrData.Count)
            vstSheet.SetClipValue(-1, vstColStack.Index, -1, 1, Join(arrData.ToArray, vbCrLf))
            vstSheet.SetClipValue(-1, vstColLvl.Index, -1, 1, Join(arrStackData.ToArray, vbCrLf))
            If IsNothing(cboSheet.SelectedItem) = True Then m_Book.Sheets.Add(vstSheet)
            m_Book.ActiveSheet = vstSheet
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColumnStack_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmColumnStack_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The topic file comes from the form name with "frm" removed, giving "ColumnStack.htm".
        ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnStack_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnStack_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim psheetColumns As Columns = m_Book.ActiveSheet.Columns

        ' Frame column 0 is skipped; frame column k takes its icon from sheet column k - 1.
        For index As Integer = 1 To m_DataFrame.Cols - 1
            Dim item As UltraListViewItem = lvwColumns.Items.Add("")
            item.Appearance.Image = ColumnGetImage(psheetColumns.Item(index - 1))
            item.Value = m_DataFrame.Item(index).Label
            item.Tag = m_DataFrame.Item(index)
            item = Nothing
        Next

        For Each vstSheet As SheetView In m_Book.Sheets
            Dim sitem As ValueListItem = cboSheet.Items.Add(vstSheet.SheetName)
            sitem.DisplayText = vstSheet.SheetName
            sitem.Appearance.Image = My.Resources.sheet16.ToBitmap

            sitem.Tag = vstSheet
            sitem = Nothing
        Next

        cboLevel.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboStack.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboSheet.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete

        ' Selects the item at the active column index, then runs SelectNextItemExtend that many
        ' times; an index past the list leaves nothing selected.
        If m_ActiveColIndex < Me.lvwColumns.Items.Count Then
            lvwColumns.SelectedItems.Add(lvwColumns.Items(m_ActiveColIndex))
            For iindex As Integer = 0 To m_ActiveColIndex - 1
                lvwColumns.PerformAction(UltraListViewAction.SelectNextItemExtend)
            Next
        End If

        lvwColumns.MainColumn.Text = lvwColumns.Text
    End Sub

    ''' <summary>
    ''' Shared by both combos, so names are trimmed before OK compares them and uses them as labels.
    ''' </summary>
    Private Sub cboLevel_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cboStack.Leave, cboLevel.Leave
        Dim cboEditor As UltraComboEditor = CType(sender, UltraComboEditor)
        cboEditor.Text = cboEditor.Text.Trim
    End Sub

    Private Sub cboSheet_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSheet.ValueChanged
        ' Both combos are emptied first, so a typed sheet name with no matching item leaves them
        ' empty. OK then creates new stack and level columns.
        cboStack.Items.Clear()
        cboLevel.Items.Clear()
        cboStack.Text = ""
        cboLevel.Text = ""

        If IsNothing(Me.cboSheet.SelectedItem) = True Then Exit Sub
        If Not TypeOf Me.cboSheet.SelectedItem.Tag Is SheetView Then Exit Sub

        Dim vstSheet As SheetView = CType(cboSheet.SelectedItem.Tag, SheetView)
        For Each vstColumn As Column In vstSheet.Columns
            ' The loop stops at the first column past the last one holding data; each used column
            ' is offered in both combos with its label and icon.
            If vstColumn.Index > vstSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit Sub

            cboStack.Items.Add(vstColumn, vstColumn.Label).Appearance.Image = ColumnGetImage(vstColumn)
            cboLevel.Items.Add(vstColumn, vstColumn.Label).Appearance.Image = ColumnGetImage(vstColumn)
        Next
    End Sub

    Public Sub New(ByVal _book As FpSpread, ByVal _df As CenterSpace.NMath.Stats.DataFrame)
        m_loading = True
        Me.InitializeComponent()

        m_ActiveColIndex = _book.ActiveSheet.ActiveColumnIndex
        m_DataFrame = _df
        m_Book = _book
    End Sub

End Class
