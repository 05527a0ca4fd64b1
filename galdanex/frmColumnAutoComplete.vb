' Dialog that edits the autocomplete settings of one spreadsheet column's cell type. The
' constructor stores the column. Load fills the source combo with every AutoCompleteSource value
' and copies the cell type's current settings into the controls and into the mode and arrow-key
' fields. The radio handler keeps those two fields in step with the user's choice. OK writes
' everything back to the column; Cancel closes without touching it. Settings are only read or
' written for ComboBoxCellType and EditBaseCellType cells.
Imports System.ComponentModel
Imports System.Collections
Imports Infragistics.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class frmColumnAutoComplete

  ''' <summary>
  ''' Defaults for columns whose cell type is neither combo nor edit-based; Load overwrites them for
  ''' those types and OK writes whatever they hold when the dialog closes.
  ''' </summary>
  Private m_Mode As Windows.Forms.AutoCompleteMode = AutoCompleteMode.SuggestAppend
  Private m_Keys As FarPoint.Win.SuperEdit.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.AllArrowsIgnoringMultiline
  Private m_Column As FarPoint.Win.Spread.Column

  ''' <summary>
  ''' A column with no cell type first gets a TextCellType so the edit-based branch below can
  ''' receive the settings. The combo test comes first, so a combo cell type always takes the first
  ''' branch.
  ''' </summary>
  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    If m_Column.CellType Is Nothing Then
      m_Column.CellType = New TextCellType
    End If
    If TypeOf m_Column.CellType Is ComboBoxCellType Then
      ' The custom source is cleared and refilled from the text box, so each line becomes one
      ' entry; a blank line becomes an empty entry.
      CType(m_Column.CellType, ComboBoxCellType).AutoCompleteCustomSource.Clear()
      CType(m_Column.CellType, ComboBoxCellType).AutoCompleteCustomSource.AddRange(Me.txtList.Lines)
      CType(m_Column.CellType, ComboBoxCellType).AutoCompleteMode = m_Mode
      CType(m_Column.CellType, ComboBoxCellType).AutoFillAutoCompleteCustomSource = chkFill.Checked
      ' Load always preselects an item, so SelectedItem is normally set by the time OK is pressed.
      CType(m_Column.CellType, ComboBoxCellType).AutoCompleteSource = cboAutoCompleteSource.SelectedItem.DataValue
      CType(m_Column.CellType, ComboBoxCellType).AcceptsArrowKeys = m_Keys
    ElseIf TypeOf m_Column.CellType Is EditBaseCellType Then
      CType(m_Column.CellType, EditBaseCellType).AutoCompleteCustomSource.Clear()
      CType(m_Column.CellType, EditBaseCellType).AutoCompleteCustomSource.AddRange(Me.txtList.Lines)
      CType(m_Column.CellType, EditBaseCellType).AutoCompleteMode = m_Mode
      CType(m_Column.CellType, EditBaseCellType).AutoFillAutoCompleteCustomSource = chkFill.Checked
      CType(m_Column.CellType, EditBaseCellType).AutoCompleteSource = cboAutoCompleteSource.SelectedItem.DataValue
      CType(m_Column.CellType, EditBaseCellType).AcceptsArrowKeys = m_Keys
    End If
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub frmColumnAutoComplete_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
    ' Cancelling stops the form's built-in help mode so that only the help topic below is shown.
    e.Cancel = True
    ShowHelpTopic(Me, "ColumnFormat.htm#AutoComplete")
  End Sub

  Private Sub frmColumnAutoComplete_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
    ' Marking the event handled keeps F1 from bubbling further once the topic is shown.
    hlpevent.Handled = True
    ShowHelpTopic(Me, "ColumnFormat.htm#AutoComplete")
  End Sub

  Private Sub frmColumnAutoComplete_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Dim AutoCompleteSource As Windows.Forms.AutoCompleteSource
    ' Each enum value is stored as the item's DataValue with its name as display text; OK reads
    ' DataValue back.
    For Each AutoCompleteSource In System.Enum.GetValues(GetType(Windows.Forms.AutoCompleteSource))
      cboAutoCompleteSource.Items.Add(AutoCompleteSource, CType(AutoCompleteSource, System.Enum).ToString)
    Next AutoCompleteSource

    ' For cell types not handled below, this empty collection stays in place and the list box
    ' starts empty.
    Dim lst As New Windows.Forms.AutoCompleteStringCollection
    If TypeOf m_Column.CellType Is ComboBoxCellType Then
      lst = CType(m_Column.CellType, ComboBoxCellType).AutoCompleteCustomSource
      m_Mode = CType(m_Column.CellType, ComboBoxCellType).AutoCompleteMode
      m_Keys = CType(m_Column.CellType, ComboBoxCellType).AcceptsArrowKeys
      chkFill.Checked = CType(m_Column.CellType, ComboBoxCellType).AutoFillAutoCompleteCustomSource
      ' ListItems is the fallback when no item matches: it is selected as the loop passes it, and
      ' a later exact match replaces it and stops the loop.
      For Each x As ValueListItem In cboAutoCompleteSource.Items
        If CType(x.DataValue, Windows.Forms.AutoCompleteSource) = CType(m_Column.CellType, ComboBoxCellType).AutoCompleteSource Then
          cboAutoCompleteSource.SelectedItem = x
          Exit For
        ElseIf CType(x.DataValue, Windows.Forms.AutoCompleteSource) = Windows.Forms.AutoCompleteSource.ListItems Then
          cboAutoCompleteSource.SelectedItem = x
        End If
      Next x
    ElseIf TypeOf m_Column.CellType Is EditBaseCellType Then
      lst = CType(m_Column.CellType, EditBaseCellType).AutoCompleteCustomSource
      m_Mode = CType(m_Column.CellType, EditBaseCellType).AutoCompleteMode
      m_Keys = CType(m_Column.CellType, EditBaseCellType).AcceptsArrowKeys
      chkFill.Checked = CType(m_Column.CellType, EditBaseCellType).AutoFillAutoCompleteCustomSource
      ' Same search as the combo branch, but with CustomSource as the fallback.
      For Each x As ValueListItem In cboAutoCompleteSource.Items
        If CType(x.DataValue, Windows.Forms.AutoCompleteSource) = CType(m_Column.CellType, EditBaseCellType).AutoCompleteSource Then
          cboAutoCompleteSource.SelectedItem = x
          Exit For
        ElseIf CType(x.DataValue, Windows.Forms.AutoCompleteSource) = Windows.Forms.AutoCompleteSource.CustomSource Then
          cboAutoCompleteSource.SelectedItem = x
        End If
      Next x
    Else  'text cell is the default, and it is the one with the custom autocomplete source
      ' No Exit For is needed because only one enum value equals CustomSource.
      For Each x As ValueListItem In cboAutoCompleteSource.Items
        If CType(x.DataValue, Windows.Forms.AutoCompleteSource) = Windows.Forms.AutoCompleteSource.CustomSource Then
          cboAutoCompleteSource.SelectedItem = x
        End If
      Next
    End If
    ' The collection is copied into an ArrayList and joined with newlines, giving one entry per
    ' line; OK splits it back through Lines.
    txtList.Text = Join(New ArrayList(lst).ToArray, ControlChars.NewLine)

    ' Each button's state comes from comparing it with the stored field, so the button matching
    ' the cell's current mode is the one left checked.
    rdbModeNone.Checked = m_Mode = Windows.Forms.AutoCompleteMode.None
    rdbModeSuggest.Checked = m_Mode = Windows.Forms.AutoCompleteMode.Suggest
    rdbModeAppend.Checked = m_Mode = Windows.Forms.AutoCompleteMode.Append
    rdbModeSuggestAppend.Checked = m_Mode = Windows.Forms.AutoCompleteMode.SuggestAppend

    rdbKeysNone.Checked = m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
    rdbKeysArrows.Checked = m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.Arrows
    rdbKeysCtrlArrows.Checked = m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.CtrlArrows
    rdbKeysAllArrows.Checked = m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.AllArrows
    rdbKeysAllArrowsIgnoringMultiline.Checked = m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.AllArrowsIgnoringMultiline

  End Sub

  ''' <summary>
  ''' One handler serves all nine radio buttons: the sender identifies the button, mode buttons set
  ''' m_Mode and key buttons set m_Keys.
  ''' </summary>
  Private Sub rdbModeNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbModeNone.CheckedChanged, rdbModeAppend.CheckedChanged, _
      rdbModeSuggest.CheckedChanged, rdbModeSuggestAppend.CheckedChanged, _
      rdbKeysAllArrows.CheckedChanged, rdbKeysAllArrowsIgnoringMultiline.CheckedChanged, _
      rdbKeysArrows.CheckedChanged, rdbKeysCtrlArrows.CheckedChanged, rdbKeysNone.CheckedChanged
    If sender Is rdbModeAppend Then
      m_Mode = Windows.Forms.AutoCompleteMode.Append
    ElseIf sender Is rdbModeNone Then
      m_Mode = Windows.Forms.AutoCompleteMode.None
    ElseIf sender Is rdbModeSuggest Then
      m_Mode = Windows.Forms.AutoCompleteMode.Suggest
    ElseIf sender Is rdbModeSuggestAppend Then
      m_Mode = Windows.Forms.AutoCompleteMode.SuggestAppend

    ElseIf sender Is rdbKeysAllArrows Then
      m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.AllArrows
    ElseIf sender Is rdbKeysAllArrowsIgnoringMultiline Then
      m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.AllArrowsIgnoringMultiline
    ElseIf sender Is rdbKeysArrows Then
      m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.Arrows
    ElseIf sender Is rdbKeysCtrlArrows Then
      m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.CtrlArrows
    ElseIf sender Is rdbKeysNone Then
      m_Keys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None

    End If

  End Sub

  Private Sub txtList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtList.GotFocus
    ' With no accept button while the list has focus, Enter is not taken as a click on OK.
    Me.AcceptButton = Nothing
  End Sub

  Private Sub txtList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtList.LostFocus
    ' Restores OK as the accept button once the list loses focus.
    Me.AcceptButton = OK_Button
  End Sub

  ''' <summary>
  ''' The column must not be Nothing, because Load and OK read its CellType without a check. Nothing
  ''' is written to it until OK is pressed.
  ''' </summary>
  Public Sub New(ByVal _column As FarPoint.Win.Spread.Column)

    InitializeComponent()
    m_Column = _column
  End Sub

End Class
