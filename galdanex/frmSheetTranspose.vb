' Transposes one sheet of the active workbook into another, so that source rows become destination
' columns and source columns become destination rows. Load fills a list of source sheets and a
' combo of destination sheets, and each entry carries its SheetView in its Tag. On OK the cell
' text is moved as tab-separated clip strings, the row and column headers are swapped, and a new
' sheet is created when the combo names no existing sheet. The destination then becomes the active
' sheet, and the dialog closes on success and on failure.
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class frmSheetTranspose
    Public BookWindow As frmBook
    Private m_loading As Boolean = True
    Private m_Book As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' Captured on load so the list can preselect the sheet that was active when the dialog opened.
    ''' </summary>
    Private m_ActiveSheetIndex As Integer


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwSheets.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwSheets.Focus()
            Return
        End If

        Dim srcIndex As Integer
        Dim destIndex As Integer
        Dim destSheet As SheetView
        Dim srcSheet As SheetView

        Try
            Me.Cursor = Cursors.WaitCursor
            ' No selected item means the user typed a name or left the combo empty, so a fresh
            ' sheet is built here and added to the book only after it is filled.
            If cboSheet.SelectedItem Is Nothing Then
                destSheet = New SheetView
                destSheet.SheetName = cboSheet.Text
                If destSheet.SheetName = "" Then
                    destSheet.SheetName = SheetGetFreeName(m_Book.Sheets, "")
                End If
            Else
                destSheet = CType(cboSheet.SelectedItem.Tag, SheetView)
            End If

            srcSheet = CType(lvwSheets.SelectedItems(0).Tag, SheetView)

            Dim srcRowCount As Integer = srcSheet.RowCount
            Dim srcColCount As Integer = srcSheet.ColumnCount
            ' Each entry holds one whole source column as a single tab-separated line, so it
            ' pastes as exactly one destination row; for example, a column holding 1, 2 and 3
            ' becomes "1<tab>2<tab>3".
            Dim colTexts(srcColCount - 1) As String
            Dim col As Column
            For Each col In srcSheet.Columns
                colTexts(col.Index) = srcSheet.GetClipValue(-1, col.Index, -1, 1).Replace(vbNewLine, vbTab)
            Next
            Dim rowHeaderText As String = srcSheet.RowHeader.GetClipValue(-1, 0, -1, 1)
            Dim colHeaderText As String = srcSheet.ColumnHeader.GetClipValue(0, -1, 1, -1)
            ' The dimensions are swapped, so a source of 5 rows and 3 columns gives a destination
            ' of 3 rows and 5 columns.
            destSheet.RowCount = srcColCount
            destSheet.ColumnCount = srcRowCount
            destSheet.Columns(0, destSheet.ColumnCount - 1).CellType = Nothing
            For i As Integer = 0 To srcColCount - 1
                destSheet.SetClipValue(i, -1, 1, -1, colTexts(i))
            Next
            ' Row header text arrives one line per row, so its line breaks become tabs to fill a
            ' single header row, and doubled tabs are collapsed; the column header's tabs become
            ' line breaks to fill a single header column.
            destSheet.ColumnHeader.SetClipValue(0, 0, 1, -1, rowHeaderText.Replace(vbNewLine, vbTab).Replace(vbTab + vbTab, vbTab))
            destSheet.RowHeader.SetClipValue(0, 0, -1, 1, colHeaderText.Replace(vbTab, vbNewLine))

            srcSheet = Nothing

            ' A sheet chosen from the combo already belongs to the book and is not added twice.
            If cboSheet.SelectedItem Is Nothing Then
                m_Book.Sheets.Add(destSheet)
            End If
            m_Book.ActiveSheet = destSheet

            Me.Cursor = Cursors.Default
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Any exception gives Cancel and is logged, but a destination that was partly written
            ' keeps its changes.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSheetTranspose_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        m_loading = False
    End Sub

    Private Sub frmSheetTranspose_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help cursor, and the topic file is named from the
        ' form name, so frmSheetTranspose opens SheetTranspose.htm.
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmSheetTranspose_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub


    Private Sub frmSheetTranspose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_Book = frmMain.ActiveData.Book
        m_ActiveSheetIndex = m_Book.ActiveSheetIndex

        For Each sheet As FarPoint.Win.Spread.SheetView In m_Book.Sheets
            With lvwSheets.Items.Add("")
                .Appearance.Image = My.Resources.sheet16.ToBitmap
                .Value = sheet.SheetName
                .Tag = sheet
            End With

            With cboSheet.Items.Add(sheet.SheetName)
                .DisplayText = sheet.SheetName
                .Appearance.Image = My.Resources.sheet16.ToBitmap
                .Tag = sheet
            End With
        Next
        ' The check guards against an active index that has no matching list entry.
        If m_ActiveSheetIndex < lvwSheets.Items.Count Then
            lvwSheets.SelectedItems.Add(lvwSheets.Items(m_ActiveSheetIndex))
        End If
        cboSheet.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        lvwSheets.MainColumn.Text = lvwSheets.Text
    End Sub

End Class
