' Shows and exports column settings of a spreadsheet in a grid named fpsVariables. The constructor
' stores the sheet it is given, that sheet's active column and a clone of the sheet. UpdateColumn
' writes one column's properties into one row of the grid, with one cell per ColumnFormat member
' that has a matching tagged grid column. MoveTo rebinds the Enter key, and Save exports the grid
' in a format picked by the file extension. A Move handler copies a control's bounds onto the
' form.
Imports FarPoint.Win.Spread
Imports Syncfusion.Tools.Windows
Partial Public Class frmColumnSpecifications
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that its Move event reaches the handler at the end of the class,
    ''' which copies this control's size and position onto the form.
    ''' </summary>
    Private WithEvents m_PrintPreviewDialog As New Control
    Private WithEvents m_dlgSaveFile As New SaveFileDialog

    Public Sub New(ByVal _sheet As FarPoint.Win.Spread.SheetView)

        ' This call is required by the designer.
        InitializeComponent()
        ' The active column is read from the live sheet before cloning, while m_ActiveSheet keeps
        ' a reference to that live sheet and m_Sheet holds the clone.
        m_Column = _sheet.ActiveColumn
        m_ActiveSheet = _sheet
        m_Sheet = _sheet.Clone

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Writes the properties of _column into the grid row whose index equals _column.Index. It
    ''' always returns True.
    ''' </summary>
    Private Function UpdateColumn(_column As Column) As Boolean
        Dim m_Cell As Cell
        ' These locals shadow the form fields of the same names, so inside this function m_Column
        ' and m_Sheet refer to the grid and not to the values the constructor stored.
        Dim m_Column As Column
        Dim m_Sheet As SheetView
        Dim m_ColumnFormat As ColumnFormat

        With fpsVariables
            m_Sheet = .ActiveSheet
            For Each m_ColumnFormat In [Enum].GetValues(GetType(ColumnFormat))
                ' Each property's grid column is found by a tag equal to the enum member's name.
                ' For example, ColumnFormat.Width looks for the tag "Width", and if no column has
                ' that tag, that property is skipped.
                m_Column = m_Sheet.GetColumnFromTag(Nothing, m_ColumnFormat.ToString)
                If m_Column Is Nothing Then Continue For
                ' Grid rows map one-to-one to the columns of the described sheet, so column 3 is
                ' written to row 3.
                m_Cell = m_Sheet.Cells(_column.Index, m_Column.Index)
                Select Case m_ColumnFormat
                    Case ColumnFormat.Name : m_Cell.Value = _column.Label
                    Case ColumnFormat.Type : m_Cell.Value = Column2Text(_column)
                    Case ColumnFormat.Width : m_Cell.Value = _column.Width
                    Case ColumnFormat.Indent : m_Cell.Value = _column.TextIndent
                    Case ColumnFormat.Resizable : m_Cell.Value = _column.Resizable
                    Case ColumnFormat.Visible : m_Cell.Value = _column.Visible
                    Case ColumnFormat.Locked : m_Cell.Value = _column.Locked
                    Case ColumnFormat.AutoSorting : m_Cell.Value = _column.AllowAutoSort
                    Case ColumnFormat.AutoFilter : m_Cell.Value = _column.AllowAutoFilter
                    Case ColumnFormat.PageBreak : m_Cell.Value = _column.PageBreak
                    ' Enum values are stored as their integer codes rather than their names.
                    Case ColumnFormat.HorizontalAlignment : m_Cell.Value = CInt(_column.HorizontalAlignment)
                    Case ColumnFormat.VerticalAlignment : m_Cell.Value = CInt(_column.VerticalAlignment)
                    Case ColumnFormat.Formula : m_Cell.Value = _column.Formula
                    ' When the column has no validation, these cases leave the cell untouched, so
                    ' any earlier value in it remains.
                    Case ColumnFormat.Required : If ColumnHasValidation(_column) Then m_Cell.Value = ColumnGetValidation(_column).Required
                    Case ColumnFormat.Unique : If ColumnHasValidation(_column) Then m_Cell.Value = ColumnGetValidation(_column).Unique
                    Case ColumnFormat.IndexedItems : If ColumnHasValidation(_column) Then m_Cell.Value = ColumnGetValidation(_column).IndexedItems
                    Case ColumnFormat.MisplacedItem : If ColumnHasValidation(_column) Then m_Cell.Value = CInt(ColumnGetValidation(_column).MisplacedItem)
                    ' All list items go into a single cell, one per line.
                    Case ColumnFormat.ListCheck : If ColumnHasValidation(_column) Then m_Cell.Value = Join(ColumnGetValidation(_column).ItemList.ToArray, vbNewLine)
                    Case ColumnFormat.Message : If ColumnHasValidation(_column) Then m_Cell.Value = ColumnGetValidation(_column).Message

                    ' These format kinds are enum-typed and are stored as integers, the same way
                    ' as the alignments.
                    Case ColumnFormat.CharacterCasing, ColumnFormat.CharacterSet,
                         ColumnFormat.ButtonAlign, ColumnFormat.AutoCompleteMode, ColumnFormat.AutoCompleteSource,
                         ColumnFormat.StringTrim, ColumnFormat.TextOrientation
                        If ColumnHasFormat(_column, m_ColumnFormat) Then m_Cell.Value = CInt(ColumnGetFormat(_column, m_ColumnFormat))
                    Case Else
                        ' Any other format value is stored exactly as ColumnGetFormat returns it.
                        If ColumnHasFormat(_column, m_ColumnFormat) Then m_Cell.Value = ColumnGetFormat(_column, m_ColumnFormat)
                End Select
            Next
            m_Sheet = Nothing
        End With
        Return True
    End Function

    Private Enum m_Direction
        Right
        Down
    End Enum

    ''' <summary>
    ''' Binds Enter in both the focused map and the ancestor-of-focused map, so the same move
    ''' applies whether the grid itself or a child of it, such as an open cell editor, has focus. It
    ''' always returns True.
    ''' </summary>
    Private Function MoveTo(_direction As m_Direction) As Boolean
        Dim m_InputMap As InputMap
        With fpsVariables
            m_InputMap = .GetInputMap(InputMapMode.WhenFocused)
            Select Case _direction
                Case m_Direction.Down
                    m_InputMap.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)
                    m_InputMap = .GetInputMap(InputMapMode.WhenAncestorOfFocused)
                    m_InputMap.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)
                Case m_Direction.Right
                    m_InputMap.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextColumn)
                    m_InputMap = .GetInputMap(InputMapMode.WhenAncestorOfFocused)
                    m_InputMap.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextColumn)
            End Select
        End With
        Return True
    End Function

    Private Function Save(ByVal FileName As String) As Boolean
        Try
            ' Lower-casing makes the extension match case-insensitive. An unlisted extension
            ' writes nothing and still returns True.
            Select Case IO.Path.GetExtension(FileName).ToLower
                Case ".vstz"
                    ' The .vstz and .vstu cases differ only in the Boolean passed to Save.
                    If Not fpsVariables.Save(FileName, False) Then Throw New VSTException
                Case ".vstu"
                    If Not fpsVariables.Save(FileName, True) Then Throw New VSTException
                Case ".xls"
                    ' A failed Excel save throws a localized message followed by the file name,
                    ' which is logged below as an error.
                    If Not fpsVariables.SaveExcel(FileName, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly) Then Throw New Exception(mainres.GetString("error.file.saving") & FileName)
                Case ".xlsx"
                    If Not fpsVariables.SaveExcel(FileName, FarPoint.Excel.ExcelSaveFlags.UseOOXMLFormat) Then Throw New Exception(mainres.GetString("error.file.saving") & FileName)
                Case ".xml"
                    If Not fpsVariables.ActiveSheet.SaveXml(FileName) Then Throw New VSTException
                Case ".html", ".htm"
                    ' The result of SaveHtml is not checked, so this branch reports success unless
                    ' an exception is thrown.
                    fpsVariables.ActiveSheet.SaveHtml(FileName)
                Case ".pdf"
                    ' Pending UI messages are processed before printing starts. The new PrintInfo
                    ' replaces any print settings the active sheet already had.
                    My.Application.DoEvents()
                    Dim m_PrintInfo As New FarPoint.Win.Spread.PrintInfo
                    m_PrintInfo.PrintToPdf = True
                    m_PrintInfo.PdfFileName = FileName
                    fpsVariables.ActiveSheet.PrintInfo = m_PrintInfo
                    fpsVariables.PrintSheet(fpsVariables.ActiveSheet)
                Case ".txt"
                    ' A literal "\t" in the configured delimiter becomes a real tab. For example,
                    ' the setting "\t" yields a tab, while "," is left unchanged.
                    If Not fpsVariables.ActiveSheet.SaveTextFile(FileName, OptionData.TextExportFileFlags, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly, OptionData.TextExportCaseDelimiter, OptionData.TextExportVariableDelimiter.Replace("\t", vbTab)) Then Throw New Exception(mainres.GetString("error.file.saving") & FileName)
                Case ".csv"
                    If Not fpsVariables.ActiveSheet.SaveTextFile(FileName, OptionData.TextExportFileFlags, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly, OptionData.TextExportCaseDelimiter, ",") Then Throw New Exception(mainres.GetString("error.file.saving") & FileName)
                Case ".tsv"
                    If Not fpsVariables.ActiveSheet.SaveTextFile(FileName, OptionData.TextExportFileFlags, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly, OptionData.TextExportCaseDelimiter, vbTab) Then Throw New Exception(mainres.GetString("error.file.saving") & FileName)
            End Select
            Return True
        Catch ex As VSTException When ex.Reason = VSTException.ExceptionReason.CancelDialog
            WriteLogMessages(ex, TraceEventType.Warning, "", False, CommonSound.newerror, True)
            Return False
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' Runs on every exit path, so the default cursor is restored after success,
            ' cancellation and failure alike.
            Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Every move of the control resizes and repositions the form to match the control's width,
    ''' height, left and top.
    ''' </summary>
    Private Sub m_PrintPreviewDialog_Move(sender As Object, e As EventArgs) Handles m_PrintPreviewDialog.Move
        With Me
            .Width = m_PrintPreviewDialog.Width
            .Height = m_PrintPreviewDialog.Height
            .Left = m_PrintPreviewDialog.Left
            .Top = m_PrintPreviewDialog.Top

        End With
    End Sub

End Class
