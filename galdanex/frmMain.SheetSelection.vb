' Keeps the main window's formatting toolbar in step with the active spreadsheet and applies
' sheet-wide settings to it. The Resolve functions copy font, alignment, merge and rotation state
' into toolbar state buttons. While they do, they switch off the toolbar's dropdown and closeup
' events so that the AfterToolCloseup handler at the end of this file does not react to those
' changes made in code. InitializeSheet applies the row selector, alternating-row colour and
' grid-line options from OptionData. The Set…Count functions resize the header, footer and
' row-header areas of the active sheet, refresh the matching index combo and flag the document as
' changed.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports Infragistics.Win.UltraWinToolbars
Imports galdanex.XVST
Imports galdanex.VST

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Types"

#End Region

#Region "UI Functions"

    ''' <summary>
    ''' A Nothing font blanks every font tool. Each alignment group ends with at most one button
    ''' checked, the one whose value matches. Any other alignment value leaves the whole group
    ''' unchecked. Always returns True.
    ''' </summary>
    Private Function ResolveSelection(ByVal fnt As System.Drawing.Font, _
                                      ByVal HorizontalAlignment As CellHorizontalAlignment, _
                                      ByVal VerticalAlignment As CellVerticalAlignment) As Boolean

        With tlbManager
            ' Tool states are set in code below, so these two events are turned off until the
            ' matching SetEnabled(True) calls at the end.
            .EventManager.SetEnabled(ToolbarEventIds.BeforeToolDropdown, False)
            .EventManager.SetEnabled(ToolbarEventIds.AfterToolCloseup, False)

            ' With no single font, bold, italic, underline and strikeout are unchecked and the
            ' font name and size boxes are cleared to empty text.
            If fnt Is Nothing Then
                CType(.Tools("tsbFormatBold"), StateButtonTool).Checked = False
                CType(.Tools("tsbFormatItalic"), StateButtonTool).Checked = False
                CType(.Tools("tsbFormatUnderline"), StateButtonTool).Checked = False
                CType(.Tools("tsbFormatStrikeout"), StateButtonTool).Checked = False
                CType(.Tools("tsbFormatFontName"), FontListTool).Text = ""
                CType(.Tools("tsbFormatFontSize"), ComboBoxTool).Text = ""
            Else
                CType(.Tools("tsbFormatBold"), StateButtonTool).Checked = fnt.Bold
                CType(.Tools("tsbFormatItalic"), StateButtonTool).Checked = fnt.Italic
                CType(.Tools("tsbFormatUnderline"), StateButtonTool).Checked = fnt.Underline
                CType(.Tools("tsbFormatStrikeout"), StateButtonTool).Checked = fnt.Strikeout
                CType(.Tools("tsbFormatFontName"), FontListTool).Text = fnt.Name
                ' Size is a Single formatted with the current culture, so 9.75 shows as "9.75" or
                ' "9,75" depending on locale.
                CType(.Tools("tsbFormatFontSize"), ComboBoxTool).Text = fnt.Size.ToString
            End If

            ' Each button gets the result of one equality test, so these six lines never check two
            ' horizontal buttons at once.
            CType(.Tools("tsbFormatHorizontalLeft"), StateButtonTool).Checked = (HorizontalAlignment = CellHorizontalAlignment.Left)
            CType(.Tools("tsbFormatHorizontalCenter"), StateButtonTool).Checked = (HorizontalAlignment = CellHorizontalAlignment.Center)
            CType(.Tools("tsbFormatHorizontalRight"), StateButtonTool).Checked = (HorizontalAlignment = CellHorizontalAlignment.Right)
            CType(.Tools("tsbFormatHorizontalJustify"), StateButtonTool).Checked = (HorizontalAlignment = CellHorizontalAlignment.Justify)
            CType(.Tools("tsbFormatHorizontalDistributed"), StateButtonTool).Checked = (HorizontalAlignment = CellHorizontalAlignment.Distributed)
            CType(.Tools("tsbFormatHorizontalGeneral"), StateButtonTool).Checked = (HorizontalAlignment = CellHorizontalAlignment.General)

            CType(.Tools("tsbFormatVerticalTop"), StateButtonTool).Checked = (VerticalAlignment = CellVerticalAlignment.Top)
            CType(.Tools("tsbFormatVerticalCenter"), StateButtonTool).Checked = (VerticalAlignment = CellVerticalAlignment.Center)
            CType(.Tools("tsbFormatVerticalBottom"), StateButtonTool).Checked = (VerticalAlignment = CellVerticalAlignment.Bottom)
            CType(.Tools("tsbFormatVerticalJustify"), StateButtonTool).Checked = (VerticalAlignment = CellVerticalAlignment.Justify)
            CType(.Tools("tsbFormatVerticalDistributed"), StateButtonTool).Checked = (VerticalAlignment = CellVerticalAlignment.Distributed)
            CType(.Tools("tsbFormatVerticalGeneral"), StateButtonTool).Checked = (VerticalAlignment = CellVerticalAlignment.General)

            ' Events are switched back on only after every tool has been updated.
            .EventManager.SetEnabled(ToolbarEventIds.BeforeToolDropdown, True)
            .EventManager.SetEnabled(ToolbarEventIds.AfterToolCloseup, True)
        End With

        Return True
    End Function

    ''' <summary>
    ''' The merge button is checked when the cell spans more than one row or column. For example,
    ''' RowSpan 2 and ColumnSpan 1 gives checked, while 1 and 1 gives unchecked. _cell must not be
    ''' Nothing.
    ''' </summary>
    Private Function ResolveMerge(ByVal _cell As Cell) As Boolean
        With tlbManager
            .EventManager.SetEnabled(ToolbarEventIds.BeforeToolDropdown, False)
            .EventManager.SetEnabled(ToolbarEventIds.AfterToolCloseup, False)

            With CType(.Tools("tsbFormatMerge"), StateButtonTool)
                .Checked = If(_cell.RowSpan = 1 AndAlso _cell.ColumnSpan = 1, False, True)
            End With

            .EventManager.SetEnabled(ToolbarEventIds.BeforeToolDropdown, True)
            .EventManager.SetEnabled(ToolbarEventIds.AfterToolCloseup, True)
        End With
        Return True
    End Function

    ''' <summary>
    ''' Text orientation lives on the column's cell type, and only EditBaseCellType carries it. For
    ''' that type, each of the five buttons reflects one orientation. Any other cell type clears all
    ''' five buttons.
    ''' </summary>
    Private Function ResolveRotation(ByVal Column As Column) As Boolean
        With tlbManager
            .EventManager.SetEnabled(ToolbarEventIds.BeforeToolDropdown, False)
            .EventManager.SetEnabled(ToolbarEventIds.AfterToolCloseup, False)
            If TypeOf Column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                ' Custom rotation checks counter-clockwise only at exactly 45 degrees and
                ' clockwise only at exactly -45. A custom angle such as 30 leaves both unchecked.
                CType(.Tools("tsbFormatOrientationCounterClockWise"), StateButtonTool).Checked = If(CType(Column.CellType, EditBaseCellType).TextOrientation = FarPoint.Win.TextOrientation.TextRotateCustom AndAlso CType(Column.CellType, EditBaseCellType).TextRotationAngle = 45, True, False)
                CType(.Tools("tsbFormatOrientationClockWise"), StateButtonTool).Checked = If(CType(Column.CellType, EditBaseCellType).TextOrientation = FarPoint.Win.TextOrientation.TextRotateCustom AndAlso CType(Column.CellType, EditBaseCellType).TextRotationAngle = -45, True, False)
                ' TextTopDown maps to vertical text, TextVerticalFlipped to text up and
                ' TextVertical to text down.
                CType(.Tools("tsbFormatOrientationVerticalText"), StateButtonTool).Checked = (CType(Column.CellType, EditBaseCellType).TextOrientation = FarPoint.Win.TextOrientation.TextTopDown)
                CType(.Tools("tsbFormatOrientationTextUp"), StateButtonTool).Checked = (CType(Column.CellType, EditBaseCellType).TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped)
                CType(.Tools("tsbFormatOrientationTextDown"), StateButtonTool).Checked = (CType(Column.CellType, EditBaseCellType).TextOrientation = FarPoint.Win.TextOrientation.TextVertical)
            Else
                CType(.Tools("tsbFormatOrientationCounterClockWise"), StateButtonTool).Checked = False
                CType(.Tools("tsbFormatOrientationClockWise"), StateButtonTool).Checked = False
                CType(.Tools("tsbFormatOrientationVerticalText"), StateButtonTool).Checked = False
                CType(.Tools("tsbFormatOrientationTextUp"), StateButtonTool).Checked = False
                CType(.Tools("tsbFormatOrientationTextDown"), StateButtonTool).Checked = False
            End If
            .EventManager.SetEnabled(ToolbarEventIds.BeforeToolDropdown, True)
            .EventManager.SetEnabled(ToolbarEventIds.AfterToolCloseup, True)
        End With
        Return True
    End Function

    ''' <summary>
    ''' The combo index and the selected grid item are captured before UpdatePropertyGrid rebuilds
    ''' the grid, so that both can be put back afterwards. Layout of the combo is suspended during
    ''' the rebuild.
    ''' </summary>
    Public Function ResolvePropertyGrid() As Boolean
        Dim index As Integer = cboProperty.SelectedIndex
        Dim selected As GridItem = Me.PropertyGrid.SelectedGridItem

        cboProperty.SuspendLayout()
        UpdatePropertyGrid(Nothing, Nothing)
        cboProperty.SelectedIndex = index
        ' Any exception while reselecting the old grid item is swallowed, which leaves whatever
        ' selection the rebuild produced.
        Try
            If selected IsNot Nothing Then
                Me.PropertyGrid.SelectedGridItem = selected
            End If
        Catch ex As Exception

        End Try
        cboProperty.ResumeLayout()

        Return True
    End Function

    ''' <summary>
    ''' The two-entry alternating pattern gives every second row (entry 1) a WhiteSmoke background,
    ''' while entry 0 keeps its existing style.
    ''' </summary>
    Private Function InitializeAlternatingRows(ByVal _shv As SheetView) As Boolean
        With _shv
            .AlternatingRows.Count = 2
            .AlternatingRows(1).BackColor = Color.WhiteSmoke
        End With
        Return True
    End Function

    ''' <summary>
    ''' Applies the stored display options to a sheet. With alternating rows off, the pattern is
    ''' still set to two entries, but entry 1 is given Color.Empty instead of keeping an earlier
    ''' colour.
    ''' </summary>
    Public Function InitializeSheet(ByVal _shv As SheetView) As Boolean
        With _shv
            .ShowRowSelector = OptionData.ShowRowSelector
        End With
        If OptionData.ShowAlternatingRow Then InitializeAlternatingRows(_shv) _
        Else InitializeAlternatingRows(_shv, Color.Empty)
        ' Each grid-line flag turns its lines on or off independently.
        ViewGridLines(_shv, OptionData.ShowHorizontalGridLine, OptionData.ShowVerticalGridLine)
        Return True
    End Function

    ''' <summary>
    ''' Builds new GridLine objects that copy colour, highlight colour, shadow colour and width from
    ''' the current lines, so that only the type changes between None and Flat. For example,
    ''' _horizontal True and _vertical False gives flat horizontal lines and no vertical lines.
    ''' </summary>
    Private Function ViewGridLines(ByVal _shv As SheetView, _
                                   ByVal _horizontal As Boolean,
                                   ByVal _vertical As Boolean) As Boolean
        Dim HorizontalLine As GridLineType = GridLineType.None
        Dim VerticalLine As GridLineType = GridLineType.None
        If _horizontal Then HorizontalLine = GridLineType.Flat
        If _vertical Then VerticalLine = GridLineType.Flat
        Dim lnHorizontal As GridLine
        Dim lnVertical As GridLine
        With _shv
            lnHorizontal = New GridLine(HorizontalLine, .HorizontalGridLine.Color, .HorizontalGridLine.HighlightColor, .HorizontalGridLine.ShadowColor, .HorizontalGridLine.Width)
            lnVertical = New GridLine(VerticalLine, .VerticalGridLine.Color, .VerticalGridLine.HighlightColor, .VerticalGridLine.ShadowColor, .VerticalGridLine.Width)
            .HorizontalGridLine = lnHorizontal
            .VerticalGridLine = lnVertical
        End With
        Return True
    End Function

    ''' <summary>
    ''' This overload is the one used to set an explicit colour for the second alternating row,
    ''' including Color.Empty.
    ''' </summary>
    Private Function InitializeAlternatingRows(ByVal _shv As SheetView, _
                                               ByVal _color As Color) As Boolean
        With _shv
            .AlternatingRows.Count = 2
            .AlternatingRows(1).BackColor = _color
        End With
        Return True
    End Function

    ''' <summary>
    ''' Sets the number of column-header rows on the active sheet. With _check True, an unchanged
    ''' count returns False and nothing is touched. With _check False, the value is first written
    ''' into the toolbar text box and is always applied. Failures are logged and give False.
    ''' </summary>
    Private Function SetColumnHeaderCount(ByVal _value As Object, _
                                          Optional ByVal _check As Boolean = True) As Boolean
        Try
            ' IsNumeric rejects Nothing and non-numeric text, and the thrown exception goes to the
            ' Catch below.
            If Not IsNumeric(_value) Then Throw New Exception(mainres.GetString("value.numeric"))
            ' Conversion from Object rounds fractional values with banker's rounding, so "2.5"
            ' becomes 2 and "2.6" becomes 3. A value beyond the Integer range throws
            ' OverflowException, which is caught and logged.
            Dim Value As Integer = CType(_value, Integer)
            If _check Then
                If ActiveData.Book.ActiveSheet.ColumnHeader.RowCount = Value Then
                    Return False
                End If
            Else
                CType(tlbManager.Tools("tsbVariableHeaderRowCount"), TextBoxTool).Text = _value
            End If
            ActiveData.Book.ActiveSheet.ColumnHeader.RowCount = Value
            ' When the header is removed entirely, a one-cell selection is added at the active
            ' cell.
            If ActiveData.Book.ActiveSheet.ColumnHeader.RowCount = 0 Then ActiveData.Book.ActiveSheet.AddSelection(ActiveData.Book.ActiveSheet.ActiveRowIndex, ActiveData.Book.ActiveSheet.ActiveColumnIndex, 1, 1)
            ' The row-index combo is rebuilt to match the new count.
            ActiveData.UpdateHeaderIndexList(CType(tlbManager.Tools("tsbVariableHeaderRowIndex"), ComboBoxTool), Value)
            ' Among the three count setters, only this one calls NewSelection afterwards.
            NewSelection(ActiveData.Book.ActiveSheet, Nothing, Nothing, True, False, True, False, False, False)
            ActiveData.SetChange(True)
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as SetColumnHeaderCount but for footer rows and the footer toolbar tools, without
    ''' the NewSelection refresh.
    ''' </summary>
    Private Function SetColumnFooterCount(ByVal _value As Object, _
                                          Optional ByVal _check As Boolean = True) As Boolean
        Try
            If Not IsNumeric(_value) Then Throw New Exception(mainres.GetString("value.numeric"))
            Dim Value As Integer = CType(_value, Integer)
            If _check Then
                If ActiveData.Book.ActiveSheet.ColumnFooter.RowCount = Value Then
                    Return False
                End If
            Else
                CType(tlbManager.Tools("tsbVariableFooterRowCount"), TextBoxTool).Text = _value
            End If
            ActiveData.Book.ActiveSheet.ColumnFooter.RowCount = Value
            If ActiveData.Book.ActiveSheet.ColumnFooter.RowCount = 0 Then ActiveData.Book.ActiveSheet.AddSelection(ActiveData.Book.ActiveSheet.ActiveRowIndex, ActiveData.Book.ActiveSheet.ActiveColumnIndex, 1, 1)
            ActiveData.UpdateHeaderIndexList(CType(tlbManager.Tools("tsbVariableFooterRowIndex"), ComboBoxTool), Value)
            ActiveData.SetChange(True)
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow for the number of row-header columns, driven by the case header toolbar tools.
    ''' </summary>
    Private Function SetRowHeaderCount(ByVal _value As Object, _
                                       Optional ByVal _check As Boolean = True) As Boolean
        Try
            If Not IsNumeric(_value) Then Throw New Exception(mainres.GetString("value.numeric"))
            Dim Value As Integer = CType(_value, Integer)
            If _check Then
                If ActiveData.Book.ActiveSheet.RowHeader.ColumnCount = Value Then
                    Return False
                End If
            Else
                CType(tlbManager.Tools("tsbCaseHeaderColumnCount"), TextBoxTool).Text = _value
            End If

            ActiveData.Book.ActiveSheet.RowHeader.ColumnCount = Value
            If ActiveData.Book.ActiveSheet.RowHeader.ColumnCount = 0 Then ActiveData.Book.ActiveSheet.AddSelection(ActiveData.Book.ActiveSheet.ActiveRowIndex, ActiveData.Book.ActiveSheet.ActiveColumnIndex, 1, 1)
            ActiveData.UpdateHeaderIndexList(CType(tlbManager.Tools("tsbCaseHeaderColumnIndex"), ComboBoxTool), Value)
            ActiveData.SetChange(True)
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Produces a name of the form prefix_N that no existing matrix or vector text uses (chosen by
    ''' cat). Counting starts at the number of existing items. For example, with vectors "V_0",
    ''' "V_3" and "X" and prefix "V", the counter starts at 3, finds "V_3" taken and returns "V_4".
    ''' Any other DataClass gives an empty list and returns prefix_0.
    ''' </summary>
    Private Function GetFreeText(ByVal prefix As String, ByVal cat As DataClass) As String
        Dim nameList As New List(Of String)
        Dim count As Integer
        Dim free As String
        free = prefix
        Select Case cat
            Case DataClass.Matrix
                For Each key As KeyValuePair(Of String, DataMatrix) In ActiveData.XData.Matrices
                    nameList.Add(key.Value.Text)
                Next
            Case DataClass.Vector
                For Each key As KeyValuePair(Of String, DataVector) In ActiveData.XData.Vectors
                    nameList.Add(key.Value.Text)
                Next
        End Select
        count = nameList.Count
        ' List.Contains compares strings exactly, so names differing only in case count as
        ' different.
        While nameList.Contains(free & "_" & count.ToString)
            count += 1
        End While
        Return free & "_" & count.ToString
    End Function

    ''' <summary>
    ''' After a toolbar dropdown closes, returns keyboard focus to the active child's main control
    ''' for the font colour, name and size tools. For a book window, the header, footer and case
    ''' header font size tools also return focus. Closing the variable type dropdown on a book
    ''' resets its mFmtChangedCBO flag. Chart windows are ignored, and script windows take no
    ''' action.
    ''' </summary>
    Private Sub tlbManager_AfterToolCloseup(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolDropdownEventArgs) Handles tlbManager.AfterToolCloseup
        If TypeOf Me.ActiveMdiChild Is frmChart Then : Exit Sub
        ElseIf TypeOf Me.ActiveMdiChild Is frmReport Then
            Select Case e.Tool.Key
                Case "tsbFormatFontColor", "tsbFormatFontName", "tsbFormatFontSize"
                    DirectCast(Me.ActiveMdiChild, frmReport).Report.Focus()
            End Select
        ElseIf TypeOf Me.ActiveMdiChild Is frmGrid Then
            Select Case e.Tool.Key
                Case "tsbFormatFontColor", "tsbFormatFontName", "tsbFormatFontSize"
                    DirectCast(Me.ActiveMdiChild, frmGrid).Grid.Focus()
            End Select
        ElseIf TypeOf Me.ActiveMdiChild Is frmScript Then
        ElseIf TypeOf Me.ActiveMdiChild Is frmBook Then
            Select Case e.Tool.Key
                Case "tsbVariableType" : DirectCast(Me.ActiveMdiChild, frmBook).mFmtChangedCBO = False
                ' These tools hand focus back to the book, so that editing continues in the sheet
                ' instead of the toolbar.
                Case "tsbFormatFontColor", "tsbFormatFontName", "tsbFormatFontSize", _
                    "tsbVariableHeaderFontSize", "tsbVariableFooterFontSize", "tsbCaseHeaderFontSize"
                    DirectCast(Me.ActiveMdiChild, frmBook).Book.Focus()
            End Select
        End If
    End Sub

#End Region


End Class
