' Splits one worksheet of the active book into several sheets in a new book window, one sheet per
' distinct value of a chosen column. On load the form lists the active book's sheets and
' preselects the active one. Selecting a sheet fills the column list. OK counts how many rows hold
' each value and sorts a copy of the sheet by that column. It then cuts consecutive blocks of rows
' of those sizes into new sheets, stopping at a level cap and putting any leftover rows into one
' extra sheet.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Public Class frmSheetSplit

    Public BookWindow As frmBook
    Dim m_loading As Boolean = True
    Dim m_Book As FpSpread
    Dim m_ActiveSheetIndex As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If lvwSheets.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwSheets.Focus()
            Exit Sub
        End If

        If cboColumn.SelectedItem Is Nothing Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            cboColumn.Focus()
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor
            Dim cName As Column = CType(cboColumn.SelectedItem.DataValue, Column)

            ' The counts come back as a dictionary from each distinct value to its number of rows.
            ' Its keys and values are copied into parallel lists, so index i pairs a value with
            ' its count.
            Dim s As CenterSpace.NMath.Stats.DFColumn = Column2DFColumn(cName)
            Dim dict As IDictionary = CenterSpace.NMath.Stats.StatsFunctions.Counts(s)
            Dim srows As ArrayList = New ArrayList(dict.Keys)
            Dim scnt As ArrayList = New ArrayList(dict.Values)

            ' A clone is split so the source sheet keeps its rows. Sorting ascending by the column
            ' groups equal values into contiguous blocks.
            Dim s1 As SheetView = CType(lvwSheets.SelectedItems(0).Tag, SheetView).Clone
            s1.SortRows(cName.Index, True, False)
            ' Scratch two-column sheet: values and counts are pasted as newline-joined text and
            ' sorted by value, so the counts follow their keys into the same order as the sorted
            ' rows.
            Dim s2 As SheetView = New SheetView()
            s2.ColumnCount = 2
            s2.RowCount = dict.Count
            s2.SetClip(-1, 0, -1, 1, Join(srows.ToArray, vbCrLf))
            s2.SetClipValue(-1, 1, -1, 1, Join(scnt.ToArray, vbCrLf))
            s2.SortRows(0, True, False)
            srows = New ArrayList(Split(s2.GetClipValue(-1, 0, -1, 1), vbCrLf))
            scnt = New ArrayList(Split(s2.GetClipValue(-1, 1, -1, 1), vbCrLf))
            ' The read-back text ends with a line break, so splitting yields an empty trailing
            ' entry in each list, which is dropped.
            srows.RemoveAt(srows.Count - 1)
            scnt.RemoveAt(scnt.Count - 1)

            BookWindow = CType(frmMain.Create(New frmBook(), VST.DocumentClass.Book, False, ""), frmBook)
            BookWindow.Book.Sheets.Clear()

            Dim lvMax As Integer = CInt(txtMaxLevels.Value)
            Dim mIdx As Integer
            ' Missing cells appear as the empty-string key. Value and count are removed at the
            ' same index to keep both lists aligned.
            If chkExcludeMissing.Checked Then
                If srows.Contains("") Then
                    mIdx = srows.IndexOf("")
                    srows.RemoveAt(mIdx)
                    scnt.RemoveAt(mIdx)
                End If
            End If
            With frmMain
                .stbMain.Panels(0).Visible = False
                .stbMain.Panels("tsbStatusProgress").Visible = True
            End With

            Dim i As Integer
            ' Each pass clones the remaining rows, keeps the first scnt(i) of them, then deletes
            ' those rows from s1 so the next block starts at row 0. With counts 3 and 5 on 8 rows,
            ' the first sheet keeps rows 0-2, s1 shrinks to 5 rows, and the second sheet keeps all
            ' 5.
            For i = 0 To srows.Count - 1 'row list
                frmMain.stbMain.Panels("tsbStatusProgress").ProgressBarInfo.Value = CInt(100 * (i + 1) / srows.Count)
                My.Application.DoEvents()

                If srows(i).ToString = "" Then
                    srows(i) = OptionData.StringMissingValue
                End If
                s2 = s1.Clone
                s2.SheetName = cName.Label & "=" & srows(i).ToString

                If s1.RowCount > CInt(scnt(i)) Then
                    Call s2.RemoveRows(CInt(scnt(i)), s1.RowCount - CInt(scnt(i)))
                End If
                Call s1.RemoveRows(0, CInt(scnt(i)))
                BookWindow.Book.Sheets.Insert(i, s2)

                ' Once lvMax sheets exist and values remain, all remaining rows go into one
                ' overflow sheet. With lvMax 2 and 4 values, sheets for the first two values are
                ' followed by one sheet holding the rows of the last two.
                If i < srows.Count - 1 AndAlso i >= lvMax - 1 Then
                    s1.SheetName = cName.Label & ".<over...>"
                    BookWindow.Book.Sheets.Insert(i + 1, s1)
                    frmMain.stbMain.Panels("tsbStatusProgress").ProgressBarInfo.Value = 100
                    My.Application.DoEvents()
                    Exit For
                End If

            Next

            BookWindow.Book.ActiveSheetIndex = 0
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            Me.DialogResult = DialogResult.Cancel
            WriteLogMessages(ex, Diagnostics.TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            With frmMain
                .stbMain.Panels(0).Visible = True
                .stbMain.Panels("tsbStatusProgress").Visible = False
            End With
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSheetSplit_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmSheetSplit_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The help page name is the form name without its "frm" prefix.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetSplit_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetSplit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        m_Book = frmMain.ActiveData.Book
        m_ActiveSheetIndex = m_Book.ActiveSheetIndex

        For Each s As SheetView In m_Book.Sheets
            With lvwSheets.Items.Add("")
                .Appearance.Image = My.Resources.sheet16.ToBitmap
                .Value = s.SheetName
                .Tag = s
            End With
        Next
        ' The selection is only made when the active index falls inside the listed items.
        If m_ActiveSheetIndex < lvwSheets.Items.Count Then
            lvwSheets.SelectedItems.Add(lvwSheets.Items(m_ActiveSheetIndex))
        End If

        cboColumn.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        lvwSheets.MainColumn.Text = lvwSheets.Text

    End Sub

    Private Sub lvwSheets_ItemSelectionChanged(ByVal sender As Object, _
                                                    ByVal e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) _
                                                    Handles lvwSheets.ItemSelectionChanged
        cboColumn.Items.Clear()
        cboColumn.Text = Nothing

        If lvwSheets.SelectedItems.Count < 1 Then Exit Sub

        Dim s As SheetView = CType(lvwSheets.SelectedItems(0).Tag, SheetView)
        For Each c As Column In s.Columns
            ' Only columns up to the last one holding data are offered; the loop stops at the
            ' first column past it.
            If c.Index > s.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            cboColumn.Items.Add(c, c.Label).Appearance.Image = ColumnGetImage(c)
        Next
    End Sub

End Class
