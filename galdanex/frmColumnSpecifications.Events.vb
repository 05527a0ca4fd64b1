' Lets the user edit the column settings of m_Sheet in the fpsVariables grid, where each grid row
' stands for one column of m_Sheet and each grid column's Tag names the VST.ColumnFormat setting
' it holds. Load fills the grid through UpdateColumn, and the first Activated sets m_Activated,
' which lets fpsVariables_Change start writing each cell edit back to the matching m_Sheet column.
' The toolbar handler prints, saves or exports the grid, and inserts, deletes or fills rows while
' keeping grid rows and m_Sheet columns aligned. OK copies m_Sheet into m_ActiveSheet through a
' temporary file; Cancel leaves m_ActiveSheet untouched.
#Region "Imports directives"
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ApplicationServices

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Infragistics.Win.UltraWinToolbars

Imports <xmlns:ns="VST.xsd">
#End Region

Partial Public Class frmColumnSpecifications
    Inherits System.Windows.Forms.Form

#Region "Form constructor"
#End Region

#Region "Public functions"
#End Region

#Region "Private functions"

#End Region

#Region "Opérations"
#End Region

#Region "Form owned"

#End Region

#Region "Control events"
    ''' <summary>
    ''' m_Sheet is written to a temporary file and read back into m_ActiveSheet. Finally removes the
    ''' file even when Save or Open throws; in that case the exception propagates and the dialog
    ''' stays open with no result set.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim File As String = My.Computer.FileSystem.GetTempFileName
        Try
            m_Sheet.Save(File, False)
            m_ActiveSheet.Open(File)
        Finally
            My.Computer.FileSystem.DeleteFile(File)
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Edits already made to m_Sheet are not copied into m_ActiveSheet here.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the flag limits the focus and toolbar
    ''' merge to the first activation. The same flag also keeps fpsVariables_Change from writing
    ''' anything until that point.
    ''' </summary>
    Private Sub frmColumnSpecifications_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_Activated Then Exit Sub
        fpsVariables.Focus()
        tlbVariables.RefreshMerge()
        m_Activated = True
    End Sub

    ''' <summary>
    ''' e.Cancel stops the default help-cursor mode. The topic name is the form name without "frm",
    ''' so frmColumnSpecifications opens "ColumnSpecifications.htm".
    ''' </summary>
    Private Sub frmColumnSpecifications_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Marking the event handled keeps F1 help from also reaching parent controls; the topic name
    ''' is built the same way as for the help button.
    ''' </summary>
    Private Sub frmColumnSpecifications_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnSpecifications_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Cancel_Button_Click does not use its arguments, so passing Nothing is enough.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Cancel_Button_Click(Nothing, Nothing)
    End Sub

    Private Sub frmColumnSpecifications_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Sheet 0 holds the English layout and sheet 1 the French one; for any other language
            ' the designer visibility is kept.
            Select Case VST.CurrentLanguage
                Case VST.Language.English
                    fpsVariables.Sheets(0).Visible = True
                    fpsVariables.Sheets(1).Visible = False
                Case VST.Language.French
                    fpsVariables.Sheets(0).Visible = False
                    fpsVariables.Sheets(1).Visible = True
            End Select

            Dim sht As SheetView = fpsVariables.ActiveSheet
            LocalizeCellType()
            MoveTo(m_Direction.Right)
            ' One grid row per m_Sheet column up to the last one holding data: if that index is 4,
            ' the grid gets 5 rows. If the call returns -1, the grid gets no rows.
            sht.RowCount = m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
            For Each ColSrc As Column In m_Sheet.Columns
                ' Columns past the last data column get no row, so the loop stops at the first of
                ' them.
                If ColSrc.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
                UpdateColumn(ColSrc)
            Next
            sht = Nothing
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        End Try
    End Sub

    Private Sub tlbVariables_AfterCustomizeDialogClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbVariables.AfterCustomizeDialogClosed
        ' Customizing can change the first toolbar's height, so the panel is moved to sit 2 pixels
        ' below it.
        tlpVariables.Location = New Point(tlpVariables.Location.X, CType(Me.tlbVariables.Toolbars(0), UltraToolbar).Height + 2)
    End Sub


    Private Sub tlbVariables_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles tlbVariables.ToolClick
        Select Case e.Tool.Key
            Case "tsbSpecPrint" ' Case pour l'impression rapide
                fpsVariables.ActiveSheet.PrintInfo.ShowPrintDialog = True
                fpsVariables.PrintSheet(fpsVariables.ActiveSheet)
            Case "tsbSpecPrintPreview" ' Case pour l'aperçu avant impression
                fpsVariables.ActiveSheet.PrintInfo.Preview = True
                fpsVariables.PrintSheet(fpsVariables.ActiveSheet)
            Case "tsbSpecPageSetup"
                fpsVariables.ShowPageSetup(fpsVariables.ActiveSheet, True, True)
            Case "tsbSpecSave"
                ' The filter is built from ten resource strings joined by "|", and the chosen path
                ' is passed to Save.
                With m_dlgSaveFile
                    .Filter = mainres.GetString("filter.vstz") & "|" & _
                    mainres.GetString("filter.vstu") & "|" & _
                    mainres.GetString("filter.xlsx") & "|" & _
                    mainres.GetString("filter.xls") & "|" & _
                    mainres.GetString("filter.xml") & "|" & _
                    mainres.GetString("filter.htm") & "|" & _
                    mainres.GetString("filter.pdf") & "|" & _
                    mainres.GetString("filter.txt") & "|" & _
                    mainres.GetString("filter.csv") & "|" & _
                    mainres.GetString("filter.tsv")
                    .FilterIndex = 0
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then Save(.FileName)
                End With
            Case "tsbSpecSaveToSheet" ' Case pour sauvegarder la feuille entière
                ' The dialog gets a clone of the grid sheet. On OK its book window is shown and
                ' marked as changed.
                Using Dlg As New frmSheetMove(fpsVariables.ActiveSheet.Clone, True, True)
                    Cursor.Current = Cursors.WaitCursor
                    With Dlg
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            .BookWindow.Show()
                            .BookWindow.SetChange(True)
                        End If
                    End With
                End Using
            Case "tsbSpecFreezeFirstColumn"
                With fpsVariables.ActiveSheet
                    ' Only the first column can be frozen from this button; every other frozen
                    ' count is reset to 0.
                    If CType(e.Tool, StateButtonTool).Checked Then
                        .FrozenColumnCount = 1
                    Else
                        .FrozenColumnCount = 0
                    End If
                    .FrozenRowCount = 0
                    .FrozenTrailingColumnCount = 0
                    .FrozenTrailingRowCount = 0
                End With
            Case "tsbSpecCut" ' Case pour couper
                fpsVariables.ActiveSheet.ClipboardCut()
            Case "tsbSpecCopy" ' Case pour copier
                fpsVariables.ActiveSheet.ClipboardCopy()
            Case "tsbSpecPaste" ' Case pour coller
                fpsVariables.ActiveSheet.ClipboardPaste(ClipboardPasteOptions.All)
            Case "tsbSpecAdd", "tsbSpecDelete", "tsbSpecFillDown"
                With fpsVariables.ActiveSheet
                    ' On an empty grid only Add can proceed. A delete that would leave no row is
                    ' refused with a message.
                    If .RowCount = 0 AndAlso e.Tool.Key <> "tsbSpecAdd" Then VB.Beep() : Exit Sub
                    If .RowCount < 2 AndAlso e.Tool.Key = "tsbSpecDelete" Then MsgBox(mainres.GetString("book.column.visible"), MsgBoxStyle.Exclamation) : Exit Sub

                    ' With no selection, the active cell becomes a 1×1 selection, so sel below is
                    ' never Nothing.
                    If .GetSelection(0) Is Nothing Then .AddSelection(.ActiveRowIndex, .ActiveColumnIndex, 1, 1)
                    Dim sel As Model.CellRange = .GetSelection(0)

                    Dim EmptySheet As Boolean
                    ' Add on an empty grid needs one row to anchor the ranges below. The
                    ' placeholder row is taken away again after the insert.
                    If .RowCount = 0 Then .RowCount += 1 : EmptySheet = True

                    ' A row index of -1 marks whole grid columns selected; it is widened to every
                    ' row.
                    If sel.Row = -1 Then
                        sel.Row = 0
                        sel.RowCount = .RowCount
                    End If

                    ' Grid rows and m_Sheet columns share indices, so selecting grid rows 2 to 4
                    ' gives m_Sheet columns 2 to 4 and grid rows 2 to 4. Both ranges must change
                    ' together to keep that mapping.
                    Dim ColSrc As Column = m_Sheet.Columns(sel.Row, sel.Row + sel.RowCount - 1)
                    Dim rowSrc As Row = .Rows(sel.Row, sel.Row + sel.RowCount - 1)

                    Select Case e.Tool.Key
                        Case "tsbSpecAdd"
                            ColSrc.Add()
                            rowSrc.Add()

                            ' Each inserted m_Sheet column gets its grid row rebuilt from the
                            ' column's current settings.
                            For i As Integer = ColSrc.Index To ColSrc.Index2
                                UpdateColumn(m_Sheet.Columns.Item(i))
                            Next i

                            If EmptySheet Then
                                .RowCount -= 1
                                .ClearSelection()
                            End If

                        Case "tsbSpecDelete"
                            ' Deleting every row is refused and logged as an error. Deleting only
                            ' part of the rows removes the same span from both m_Sheet and the
                            ' grid.
                            If sel.Row = 0 AndAlso sel.RowCount = .RowCount Then
                                VST.WriteLogMessages(New Exception(mainres.GetString("book.column.visible")), TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                            Else
                                ColSrc.Remove()
                                rowSrc.Remove()
                            End If

                        Case "tsbSpecFillDown"
                            ' Each selected grid column receives the text of its top selected
                            ' cell. For example, selecting rows 3 to 6 in column 2 copies the text
                            ' of cell (3, 2) into rows 4 to 6.
                            For iCol As Integer = sel.Column To sel.Column + sel.ColumnCount - 1
                                .Cells(sel.Row, iCol, sel.Row + sel.RowCount - 1, iCol).Text = .Cells(sel.Row, iCol).Text
                            Next
                    End Select
                End With

            Case "tsbSpecDirectionRight"  ' déplacer à droite
                MoveTo(m_Direction.Right)
            Case "tsbSpecDirectionDown" ' déplacer vers le bas
                MoveTo(m_Direction.Down)
        End Select
    End Sub

    Private Sub fpsVariables_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsVariables.Change
        If m_Activated Then
            Try
                ' The grid column's Tag picks the setting to change and the row index picks the
                ' m_Sheet column. A Nothing Tag throws on ToString, and the exception is caught
                ' and logged below.
                Dim ColFormat As ColumnFormat = Tag2Format(fpsVariables.ActiveSheet.Columns(e.Column).Tag.ToString)
                Dim ColSrc As Column = m_Sheet.Columns(e.Row)
                Dim Value As Object = fpsVariables.ActiveSheet.Cells(e.Row, e.Column).Value
                Select Case ColFormat
                    Case VST.ColumnFormat.Name
                        ColSrc.Label = Value
                    Case VST.ColumnFormat.Type
                        ' If the type change is rejected, the grid is left as it is. Otherwise the
                        ' whole row is cleared and rebuilt, because the other settings shown for
                        ' the column may depend on its type.
                        If ColumnChangeType(ColSrc, VST.Text2ColumnType(Value), False) = False Then Return
                        fpsVariables.ActiveSheet.ClearRange(e.Row, 0, 1, fpsVariables.ActiveSheet.ColumnCount, True)
                        UpdateColumn(ColSrc)
                    Case VST.ColumnFormat.Width : ColSrc.Width = Value
                    Case VST.ColumnFormat.Indent : ColSrc.TextIndent = Value
                    Case VST.ColumnFormat.Resizable : ColSrc.Resizable = Value
                    Case VST.ColumnFormat.Visible : ColSrc.Visible = Value
                    Case VST.ColumnFormat.Locked : ColSrc.Locked = Value
                    Case VST.ColumnFormat.AutoSorting : ColSrc.AllowAutoSort = Value
                    Case VST.ColumnFormat.AutoFilter : ColSrc.AllowAutoFilter = Value
                    Case VST.ColumnFormat.PageBreak : ColSrc.PageBreak = Value
                    Case VST.ColumnFormat.HorizontalAlignment : ColSrc.HorizontalAlignment = CInt(Value)
                    Case VST.ColumnFormat.VerticalAlignment : ColSrc.VerticalAlignment = CInt(Value)
                    Case VST.ColumnFormat.Formula : ColSrc.Formula = Value
                    Case VST.ColumnFormat.Required : ColumnGetValidation(ColSrc).Required = Value
                    Case VST.ColumnFormat.Unique : ColumnGetValidation(ColSrc).Unique = Value
                    Case VST.ColumnFormat.IndexedItems : ColumnGetValidation(ColSrc).IndexedItems = Value
                    Case VST.ColumnFormat.MisplacedItem : ColumnGetValidation(ColSrc).MisplacedItem = Value
                    Case VST.ColumnFormat.ListCheck
                        With ColumnGetValidation(ColSrc)
                            .ItemList.Clear()
                            ' The cell text replaces the whole list, one item per CRLF-separated
                            ' line: "A" CRLF "B" gives the items A and B.
                            .ItemList.AddRange(Split(Value.ToString, vbCrLf))
                        End With
                    Case VST.ColumnFormat.Message : ColumnGetValidation(ColSrc).Message = Value

                    Case Else
                        ' Any other format goes through ColumnSetFormat. When that returns False,
                        ' the cell is blanked so it does not show a value the column did not take.
                        If ColumnSetFormat(ColSrc, ColFormat, Value) = False Then fpsVariables.ActiveSheet.Cells(e.Row, e.Column).Value = Nothing
                End Select
            Catch ex As Exception
                VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        End If
    End Sub

    Private Sub fpsVariables_PrintPreviewShowing(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.PrintPreviewShowingEventArgs) Handles fpsVariables.PrintPreviewShowing
        ' The preview window is placed over this form with the same size and title, and it is kept
        ' in m_PrintPreviewDialog.
        With e.PreviewDialog
            .ShowInTaskbar = False
            .StartPosition = FormStartPosition.Manual
        End With
        With e.PreviewControl.Parent
            .Width = Me.Width
            .Height = Me.Height
            .Left = Me.Left
            .Top = Me.Top
            .Text = Me.Text
        End With
        m_PrintPreviewDialog = e.PreviewControl.Parent
    End Sub

    ''' <summary>
    ''' Matches the tag against the enum member names. An unknown tag falls back to Name, so an edit
    ''' in such a grid column is written to the column Label.
    ''' </summary>
    Private Function Tag2Format(ByVal _tag As String) As VST.ColumnFormat
        For Each Val As VST.ColumnFormat In System.Enum.GetValues(GetType(VST.ColumnFormat))
            If Val.ToString = _tag Then Return Val
        Next
        Return VST.ColumnFormat.Name
    End Function

    ''' <summary>
    ''' Fills the combo of the grid column tagged "Type" with one localized entry per VST.ColumnType
    ''' value, in enum order. Returns True whenever it does not throw.
    ''' </summary>
    Private Function LocalizeCellType() As Boolean
        With fpsVariables.ActiveSheet
            Dim col As List(Of String) = New List(Of String)
            Dim CBO As ComboBoxCellType = CType(.GetColumnFromTag(Nothing, ColumnFormat.Type.ToString).CellType, ComboBoxCellType)
            For Each columnType As VST.ColumnType In System.Enum.GetValues(GetType(VST.ColumnType))
                col.Add(VST.Column2Text(columnType))
            Next
            CBO.Items = col.ToArray()
        End With
        Return True
    End Function

End Class
