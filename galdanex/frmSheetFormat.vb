' Runs a modal dialog that edits the layout, colors, headers, grid lines, calculation settings and
' fonts of one spreadsheet sheet. The constructor keeps the caller's sheet and works on the object
' returned by its Clone. Load copies the clone's settings into the controls. Each control's event
' handler then writes its value back into the clone. OK saves the clone to a temporary XML file
' and opens that file into the caller's sheet; Cancel only closes the form. The shared m_Exit flag
' stops handlers from writing while the controls are being filled, and while another handler is
' already writing.
Imports FarPoint.Win.Spread

Public Class frmSheetFormat
    ''' <summary>
    ''' Active column of the caller's sheet, captured in the constructor.
    ''' </summary>
    Private m_Column As Column
    ''' <summary>
    ''' Working object returned by the caller's sheet's Clone; every handler writes here except the
    ''' title checkbox, and OK copies it back.
    ''' </summary>
    Private m_Sheet As SheetView
    ''' <summary>
    ''' Book that owns the sheet; the title checkbox reads and writes its TitleInfo directly.
    ''' </summary>
    Private m_Book As FpSpread
    ''' <summary>
    ''' Caller's own sheet, left untouched until OK reopens the working sheet's saved XML into it.
    ''' </summary>
    Private m_ActiveSheet As SheetView
    ''' <summary>
    ''' Suppression flag checked at the top of every handler. It is True from construction through
    ''' the end of InitializeFormat, so that filling the controls does not write back. It is also
    ''' True while the checkbox, grid-line-type and font handlers run, so any events they raise are
    ''' ignored.
    ''' </summary>
    Private m_Exit As Boolean
    Private m_loading As Boolean

#Region "Event"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Taking focus raises Leave on whichever color picker or numeric editor was still being
        ' edited. Its value therefore reaches m_Sheet before the save below; without this, the
        ' last typed value would be lost.
        OK_Button.Focus()
        ' GetTempFileName creates an empty temporary file and returns its path, which is then used
        ' to carry the sheet as XML.
        Dim _XmlFile As String = My.Computer.FileSystem.GetTempFileName
        m_Sheet.Save(_XmlFile, False)
        ' Opening the saved file into the caller's sheet transfers the edited settings into that
        ' same sheet object, rather than replacing the reference the caller holds.
        m_ActiveSheet.Open(_XmlFile)
        My.Computer.FileSystem.DeleteFile(_XmlFile)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel only closes, so the working sheet is dropped and the caller's sheet keeps its
    ''' settings. A title visibility change made in this dialog stays, because that handler wrote to
    ''' m_Book directly.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaving the form clears the suppression flag, so handlers act again even if it was left set.
    ''' </summary>
    Private Sub frmSheetFormat_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        m_Exit = False
    End Sub

    ''' <summary>
    ''' Cancelling the event stops the form from entering its help-cursor mode. The topic name is
    ''' the form name without "frm" plus ".htm", for example "SheetFormat.htm".
    ''' </summary>
    Private Sub frmSheetFormat_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Marking the event handled keeps the help request from passing on to parent controls; it
    ''' opens the same topic as the help button.
    ''' </summary>
    Private Sub frmSheetFormat_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Filling runs at Load, after the constructor has set m_Sheet, because InitializeFormat reads
    ''' from it. Its True/False result is not checked here.
    ''' </summary>
    Private Sub frmSheetFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        InitializeFormat()
    End Sub

    ''' <summary>
    ''' One handler serves all twelve checkboxes and tells them apart by reference. The flag is set
    ''' around the assignment so that events raised by the sheet change are ignored. chkTitle alone
    ''' targets the book, not the working sheet.
    ''' </summary>
    Private Sub chkRestrictColumns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRestrictColumns.CheckedChanged, chkRestrictRows.CheckedChanged, chkProtect.CheckedChanged, chkColumnHeaderVisible.CheckedChanged, chkRowHeaderVisible.CheckedChanged, chkAllowTableCorner.CheckedChanged, chkColumnFooterVisible.CheckedChanged, chkAutoCalculation.CheckedChanged, chkIteration.CheckedChanged, chkTitle.CheckedChanged, chkSubtitle.CheckedChanged, chkGroupBar.CheckedChanged
        If m_Exit Then Exit Sub
        m_Exit = True
        Dim _checkBox As CheckBox = sender
        If sender Is chkRestrictColumns Then
            m_Sheet.RestrictColumns = _checkBox.Checked
        ElseIf sender Is chkRestrictRows Then
            m_Sheet.RestrictRows = _checkBox.Checked
        ElseIf sender Is chkProtect Then
            m_Sheet.Protect = _checkBox.Checked
        ElseIf sender Is chkColumnHeaderVisible Then
            m_Sheet.ColumnHeader.Visible = _checkBox.Checked
        ElseIf sender Is chkColumnFooterVisible Then
            m_Sheet.ColumnFooter.Visible = _checkBox.Checked
        ElseIf sender Is chkRowHeaderVisible Then
            m_Sheet.RowHeader.Visible = _checkBox.Checked
        ElseIf sender Is chkAllowTableCorner Then
            m_Sheet.AllowTableCorner = _checkBox.Checked
        ElseIf sender Is chkAutoCalculation Then
            m_Sheet.AutoCalculation = _checkBox.Checked
        ElseIf sender Is chkIteration Then
            m_Sheet.Iteration = _checkBox.Checked
        ElseIf sender Is chkTitle Then
            m_Book.TitleInfo.Visible = _checkBox.Checked
        ElseIf sender Is chkSubtitle Then
            m_Sheet.TitleInfo.Visible = _checkBox.Checked
        ElseIf sender Is chkGroupBar Then
            m_Sheet.GroupBarInfo.Visible = _checkBox.Checked
        End If
        m_Exit = False
    End Sub

    ''' <summary>
    ''' Colors are applied when the picker loses focus, not as the value changes. OK_Button.Focus
    ''' relies on this to flush the last edit.
    ''' </summary>
    Private Sub cboGrayAreaBackColor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGrayAreaBackColor.Leave _
                                                                                                  , cboLockForeColor.Leave, cboLockBackColor.Leave _
                                                                                                  , cboSelectionForeColor.Leave, cboSelectionBackColor.Leave _
                                                                                                  , cboNullForeColor.Leave, cboNullBackColor.Leave _
                                                                                                  , cboHorizontalGridLineColor.Leave, cboHorizontalGridLineHighlightColor.Leave, cboHorizontalGridLineShadowColor.Leave _
                                                                                                  , cboVerticalGridLineColor.Leave, cboVerticalGridLineHighlightColor.Leave, cboVerticalGridLineShadowColor.Leave
        If m_Exit Then Exit Sub
        Dim _colorPicker As Infragistics.Win.UltraWinEditors.UltraColorPicker = DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraColorPicker)
        If sender Is cboGrayAreaBackColor Then
            m_Sheet.GrayAreaBackColor = _colorPicker.Color
        ElseIf sender Is cboLockBackColor Then
            m_Sheet.LockBackColor = _colorPicker.Color
        ElseIf sender Is cboLockForeColor Then
            m_Sheet.LockForeColor = _colorPicker.Color
        ElseIf sender Is cboSelectionBackColor Then
            m_Sheet.SelectionBackColor = _colorPicker.Color
        ElseIf sender Is cboSelectionForeColor Then
            m_Sheet.SelectionForeColor = _colorPicker.Color
        ElseIf sender Is cboNullBackColor Then
            m_Sheet.NullBackColor = _colorPicker.Color
        ElseIf sender Is cboNullForeColor Then
            m_Sheet.NullForeColor = _colorPicker.Color
        ElseIf sender Is cboHorizontalGridLineColor Then
            ' A grid line is replaced whole with a new GridLine built from the current one. Only
            ' the argument for the edited color changes; type, the other two colors and width are
            ' copied. The With expression is read once, so the old line's values are read while
            ' the new one is being built.
            With m_Sheet.HorizontalGridLine
                m_Sheet.HorizontalGridLine = New GridLine(.Type, _colorPicker.Color, .HighlightColor, .ShadowColor, .Width)
            End With
        ElseIf sender Is cboHorizontalGridLineHighlightColor Then
            With m_Sheet.HorizontalGridLine
                m_Sheet.HorizontalGridLine = New GridLine(.Type, .Color, _colorPicker.Color, .ShadowColor, .Width)
            End With
        ElseIf sender Is cboHorizontalGridLineShadowColor Then
            With m_Sheet.HorizontalGridLine
                m_Sheet.HorizontalGridLine = New GridLine(.Type, .Color, .HighlightColor, _colorPicker.Color, .Width)
            End With
        ElseIf sender Is cboVerticalGridLineColor Then
            With m_Sheet.VerticalGridLine
                m_Sheet.VerticalGridLine = New GridLine(.Type, _colorPicker.Color, .HighlightColor, .ShadowColor, .Width)
            End With
        ElseIf sender Is cboVerticalGridLineHighlightColor Then
            With m_Sheet.VerticalGridLine
                m_Sheet.VerticalGridLine = New GridLine(.Type, .Color, _colorPicker.Color, .ShadowColor, .Width)
            End With
        ElseIf sender Is cboVerticalGridLineShadowColor Then
            With m_Sheet.VerticalGridLine
                m_Sheet.VerticalGridLine = New GridLine(.Type, .Color, .HighlightColor, _colorPicker.Color, .Width)
            End With
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared and for the one being set. Only the newly
    ''' checked button acts, so each click writes AutoText once.
    ''' </summary>
    Private Sub rdbColumnHeaderAutoTextBlank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbColumnHeaderAutoTextLetters.CheckedChanged, rdbColumnHeaderAutoTextNumbers.CheckedChanged, rdbColumnHeaderAutoTextBlank.CheckedChanged, rdbRowHeaderAutoTextBlank.CheckedChanged, rdbRowHeaderAutoTextLetters.CheckedChanged, rdbRowHeaderAutoTextNumbers.CheckedChanged
        If m_Exit Then Exit Sub
        Dim rdbA As RadioButton = sender
        ' Skipping the unchecked button prevents a second write that would apply the wrong option.
        If Not rdbA.Checked Then Exit Sub
        If rdbA Is rdbColumnHeaderAutoTextBlank Then
            m_Sheet.ColumnHeader.AutoText = HeaderAutoText.Blank
        ElseIf rdbA Is rdbColumnHeaderAutoTextNumbers Then
            m_Sheet.ColumnHeader.AutoText = HeaderAutoText.Numbers
        ElseIf rdbA Is rdbColumnHeaderAutoTextLetters Then
            m_Sheet.ColumnHeader.AutoText = HeaderAutoText.Letters
        ElseIf rdbA Is rdbRowHeaderAutoTextBlank Then
            m_Sheet.RowHeader.AutoText = HeaderAutoText.Blank
        ElseIf rdbA Is rdbRowHeaderAutoTextNumbers Then
            m_Sheet.RowHeader.AutoText = HeaderAutoText.Numbers
        ElseIf rdbA Is rdbRowHeaderAutoTextLetters Then
            m_Sheet.RowHeader.AutoText = HeaderAutoText.Letters
        End If

    End Sub

    ''' <summary>
    ''' Applies a numeric editor's value on Leave, like the color pickers. An empty editor has a
    ''' Value of Nothing and changes nothing. If the sheet or the conversion rejects a value, the
    ''' exception is logged and the editor is cleared.
    ''' </summary>
    Private Sub txtColumnHeaderRowCount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColumnFooterRowCount.Leave, txtColumnCount.Leave, txtColumnFooterRowCount.Leave, txtColumnHeaderAutoTextIndex.Leave, txtColumnHeaderRowCount.Leave, txtRowCount.Leave, txtFrozenColumnCount.Leave, txtFrozenRowCount.Leave, txtFrozenTrailingColumnCount.Leave, txtFrozenTrailingRowCount.Leave, txtMaximumChange.Leave, txtMaximumIterations.Leave, txtHorizontalGridLineWidth.Leave, txtVerticalGridLineWidth.Leave, txtRowHeaderAutoTextIndex.Leave, txtRowHeaderColumnCount.Leave, txtSheetCornerColumnCount.Leave, txtSheetCornerRowCount.Leave, txtStartingColumnNumber.Leave, txtAutoFilterIndex.Leave, txtStartingRowNumber.Leave, txtAutoSortIndex.Leave
        Dim _nume As Infragistics.Win.UltraWinEditors.UltraNumericEditor = sender
        If m_Exit Then Exit Sub
        If _nume.Value Is Nothing Then Exit Sub
        Try
            ' The Integer conversion runs before the sender is checked, so it applies to every
            ' editor. A value outside Integer range throws here and is handled by the Catch, even
            ' for txtMaximumChange.
            Dim _i As Integer = _nume.Value
            If sender Is txtColumnHeaderRowCount Then
                m_Sheet.ColumnHeaderRowCount = _i
            ElseIf sender Is txtColumnFooterRowCount Then
                m_Sheet.ColumnFooterRowCount = _i
            ElseIf sender Is txtColumnHeaderAutoTextIndex Then
                m_Sheet.ColumnHeaderAutoTextIndex = _i
            ElseIf sender Is txtAutoFilterIndex Then
                m_Sheet.ColumnHeaderAutoFilterIndex = _i
            ElseIf sender Is txtAutoSortIndex Then
                m_Sheet.ColumnHeaderAutoSortIndex = _i
            ElseIf sender Is txtStartingColumnNumber Then
                m_Sheet.StartingColumnNumber = _i
            ElseIf sender Is txtColumnCount Then
                m_Sheet.ColumnCount = _i
            ElseIf sender Is txtRowCount Then
                m_Sheet.RowCount = _i
            ElseIf sender Is txtFrozenColumnCount Then
                m_Sheet.FrozenColumnCount = _i
            ElseIf sender Is txtFrozenRowCount Then
                m_Sheet.FrozenRowCount = _i
            ElseIf sender Is txtFrozenTrailingColumnCount Then
                m_Sheet.FrozenTrailingColumnCount = _i
            ElseIf sender Is txtFrozenTrailingRowCount Then
                m_Sheet.FrozenTrailingRowCount = _i
            ElseIf sender Is txtRowHeaderColumnCount Then
                m_Sheet.RowHeaderColumnCount = _i
            ElseIf sender Is txtRowHeaderAutoTextIndex Then
                m_Sheet.RowHeaderAutoTextIndex = _i
            ElseIf sender Is txtStartingRowNumber Then
                m_Sheet.StartingRowNumber = _i
            ElseIf sender Is txtColumnFooterRowCount Then
                m_Sheet.ColumnFooterRowCount = _i
            ElseIf sender Is txtSheetCornerColumnCount Then
                m_Sheet.SheetCorner.ColumnCount = _i
            ElseIf sender Is txtSheetCornerRowCount Then
                m_Sheet.SheetCorner.RowCount = _i
            ElseIf sender Is txtHorizontalGridLineWidth Then
                ' Same whole-line rebuild as the color handler; only the width argument changes.
                With m_Sheet.HorizontalGridLine
                    m_Sheet.HorizontalGridLine = New GridLine(.Type, .Color, .HighlightColor, .ShadowColor, _i)
                End With
            ElseIf sender Is txtVerticalGridLineWidth Then
                With m_Sheet.VerticalGridLine
                    m_Sheet.VerticalGridLine = New GridLine(.Type, .Color, .HighlightColor, .ShadowColor, _i)
                End With
            ElseIf sender Is txtMaximumChange Then
                ' MaximumChange takes the editor value as a Double instead of _i, so a fraction
                ' survives. For example, 0.001 gives _i = 0, but 0.001 is stored.
                m_Sheet.MaximumChange = CDbl(_nume.Value)
            ElseIf sender Is txtMaximumIterations Then
                m_Sheet.MaximumIterations = _i
            End If
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            ' Clearing the editor leaves it empty. The next Leave then skips the write, until a
            ' new value is entered.
            _nume.Value = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the horizontal grid line with only its type changed. The combo item's DataValue
    ''' goes through Integer to GridLineType. InitializeFormat picks the item by setting
    ''' SelectedIndex to the numeric type, so list positions must match the enum values for the two
    ''' directions to agree.
    ''' </summary>
    Private Sub cboHorizontalGridLineType_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHorizontalGridLineType.ValueChanged
        If m_Exit Then Exit Sub
        m_Exit = True
        With m_Sheet.HorizontalGridLine
            m_Sheet.HorizontalGridLine = New GridLine(CType(CType(cboHorizontalGridLineType.SelectedItem.DataValue, Integer), GridLineType), .Color, .HighlightColor, .ShadowColor, .Width)
        End With
        m_Exit = False
    End Sub
    ''' <summary>
    ''' Vertical counterpart of the horizontal type handler, with the same rule on item order.
    ''' </summary>
    Private Sub cboVerticalGridLineType_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVerticalGridLineType.ValueChanged
        If m_Exit Then Exit Sub
        m_Exit = True
        With m_Sheet.VerticalGridLine
            m_Sheet.VerticalGridLine = New GridLine(CType(CType(cboVerticalGridLineType.SelectedItem.DataValue, Integer), GridLineType), .Color, .HighlightColor, .ShadowColor, .Width)
        End With
        m_Exit = False
    End Sub
    ''' <summary>
    ''' Builds a font from the family name typed in the editor, with the size and style of the
    ''' editor control's own Font. The sheet's previous font size and style are not carried over.
    ''' The sender decides which of the three sheet fonts receives it.
    ''' </summary>
    Private Sub cboNullFont_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelectionFont.ValueChanged, cboLockFont.ValueChanged, cboNullFont.ValueChanged
        If m_Exit Then Exit Sub
        m_Exit = True
        Dim _editor As Infragistics.Win.UltraWinEditors.UltraFontNameEditor = DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraFontNameEditor)
        Dim _f As Drawing.Font = New Drawing.Font(_editor.Text, _editor.Font.Size, _editor.Font.Style)
        If sender Is cboNullFont Then m_Sheet.NullFont = _f
        If sender Is cboLockFont Then m_Sheet.LockFont = _f
        If sender Is cboSelectionFont Then m_Sheet.SelectionFont = _f
        m_Exit = False
    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' Copies each setting of the working sheet into its control, with m_Exit held True so that no
    ''' handler writes back meanwhile. On success it clears the flag and returns True. On an
    ''' exception it logs and returns False with the flag still set, until Deactivate clears it.
    ''' </summary>
    Private Function InitializeFormat() As Boolean
        Try
            With m_Sheet
                m_Exit = True

                txtColumnCount.Value = .ColumnCount
                txtRowCount.Value = .RowCount
                txtFrozenColumnCount.Value = .FrozenColumnCount
                txtFrozenRowCount.Value = .FrozenRowCount
                txtFrozenTrailingColumnCount.Value = .FrozenTrailingColumnCount
                txtFrozenTrailingRowCount.Value = .FrozenTrailingRowCount

                chkRestrictColumns.Checked = .RestrictColumns
                chkRestrictRows.Checked = .RestrictRows
                chkProtect.Checked = .Protect
                ' The title checkbox reflects the book's TitleInfo; the subtitle checkbox reflects
                ' the sheet's TitleInfo.
                chkTitle.Checked = m_Book.TitleInfo.Visible
                chkSubtitle.Checked = .TitleInfo.Visible
                chkGroupBar.Checked = .GroupBarInfo.Visible

                cboGrayAreaBackColor.Color = .GrayAreaBackColor
                cboLockBackColor.Color = .LockBackColor
                cboLockForeColor.Color = .LockForeColor
                cboSelectionBackColor.Color = .SelectionBackColor
                cboSelectionForeColor.Color = .SelectionForeColor
                cboNullBackColor.Color = .NullBackColor
                cboNullForeColor.Color = .NullForeColor

                With .ColumnHeader
                    chkColumnHeaderVisible.Checked = .Visible
                    ' Each radio button is set from a comparison, so only the one matching the
                    ' current AutoText ends up checked.
                    rdbColumnHeaderAutoTextBlank.Checked = (.AutoText = HeaderAutoText.Blank)
                    rdbColumnHeaderAutoTextNumbers.Checked = (.AutoText = HeaderAutoText.Numbers)
                    rdbColumnHeaderAutoTextLetters.Checked = (.AutoText = HeaderAutoText.Letters)
                    txtColumnHeaderRowCount.Value = .RowCount
                    txtColumnHeaderAutoTextIndex.Value = .AutoTextIndex
                    txtAutoSortIndex.Value = .AutoSortIndex
                    txtAutoFilterIndex.Value = .AutoFilterIndex
                End With
                txtStartingColumnNumber.Value = .StartingColumnNumber

                With .RowHeader
                    chkRowHeaderVisible.Checked = .Visible
                    rdbRowHeaderAutoTextBlank.Checked = (.AutoText = HeaderAutoText.Blank)
                    rdbRowHeaderAutoTextNumbers.Checked = (.AutoText = HeaderAutoText.Numbers)
                    rdbRowHeaderAutoTextLetters.Checked = (.AutoText = HeaderAutoText.Letters)
                    txtRowHeaderColumnCount.Value = .ColumnCount
                    txtRowHeaderAutoTextIndex.Value = .AutoTextIndex
                End With
                txtStartingRowNumber.Value = .StartingRowNumber

                With .ColumnFooter
                    txtColumnFooterRowCount.Value = .RowCount
                    chkColumnFooterVisible.Checked = .Visible
                End With

                chkAllowTableCorner.Checked = .AllowTableCorner
                txtSheetCornerColumnCount.Value = .SheetCorner.ColumnCount
                txtSheetCornerRowCount.Value = .SheetCorner.RowCount

                With .HorizontalGridLine
                    cboHorizontalGridLineColor.Color = .Color
                    cboHorizontalGridLineHighlightColor.Color = .HighlightColor
                    cboHorizontalGridLineShadowColor.Color = .ShadowColor
                    txtHorizontalGridLineWidth.Value = .Width
                    ' Selects the combo item by position equal to the GridLineType numeric value;
                    ' the ValueChanged handlers read the type back from the item's DataValue.
                    cboHorizontalGridLineType.SelectedIndex = .Type
                End With
                With .VerticalGridLine
                    cboVerticalGridLineColor.Color = .Color
                    cboVerticalGridLineHighlightColor.Color = .HighlightColor
                    cboVerticalGridLineShadowColor.Color = .ShadowColor
                    txtVerticalGridLineWidth.Value = .Width
                    cboVerticalGridLineType.SelectedIndex = .Type
                End With

                chkAutoCalculation.Checked = .AutoCalculation
                chkIteration.Checked = .Iteration
                txtMaximumChange.Value = .MaximumChange
                txtMaximumIterations.Value = .MaximumIterations

                ' Font editors are filled only when the sheet has that font. Otherwise the editor
                ' keeps its designer text.
                If .NullFont IsNot Nothing Then cboNullFont.Text = .NullFont.Name
                If .LockFont IsNot Nothing Then cboLockFont.Text = .LockFont.Name
                If .SelectionFont IsNot Nothing Then cboSelectionFont.Text = .SelectionFont.Name
            End With
            m_Exit = False
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

#End Region

#Region "Public"

    ''' <summary>
    ''' Sets m_Exit before InitializeComponent so that designer-time value changes cannot reach
    ''' handlers while m_Sheet is still Nothing. _index picks the opening tab: 0 General, 1 Colors,
    ''' 2 Headers, 3 Grid Lines, 4 Calculation, 5 Font. Any other value falls back to General.
    ''' </summary>
    Public Sub New(ByVal _book As FpSpread, ByVal _sheet As SheetView, Optional ByVal _index As Integer = 0)
        m_Exit = True
        m_loading = True
        InitializeComponent()

        Select Case _index
            Case Is = 0 : tabFormat.SelectedTab = tbpGeneral
            Case Is = 1 : tabFormat.SelectedTab = tbpColors
            Case Is = 2 : tabFormat.SelectedTab = tbpHeaders
            Case Is = 3 : tabFormat.SelectedTab = tbpGridLines
            Case Is = 4 : tabFormat.SelectedTab = tbpCalculation
            Case Is = 5 : tabFormat.SelectedTab = tbpFont
            Case Else : tabFormat.SelectedTab = tbpGeneral
        End Select

        m_Column = _sheet.ActiveColumn
        m_ActiveSheet = _sheet
        ' All edits go to this object returned by Clone. The caller's sheet in m_ActiveSheet
        ' changes only through the XML round trip in OK.
        m_Sheet = _sheet.Clone
        m_Book = _book
    End Sub

#End Region

End Class
