' Copies one sheet of the active spreadsheet book into a target book and returns that book window
' to the caller through BookWindow. Load fills the sheet list from the active book and the book
' combo from the open book windows. Choosing a book refills the sheet combo with that book's
' sheets. OK clones the selected sheet, works out its name and position, inserts it and makes it
' active, then closes the dialog.
Imports Infragistics.Win.UltraWinListView
Imports FarPoint.Win.Spread
Public Class frmSheetCopy
    ''' <summary>
    ''' Set by OK either to the chosen open book window or to a newly created one, so the caller can
    ''' reach the book that received the copy.
    ''' </summary>
    Public BookWindow As frmBook                             'new or selected book


#Region " Variable Declaration "
    Private m_loading As Boolean = True                      'loading complete
    Private m_Book As FarPoint.Win.Spread.FpSpread           'active book
    Private m_ActiveSheetIndex As Integer                   'active sheet index

#End Region

#Region " Button  "

    '2006-11-07 revised 2007_09_18
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Without a selected source sheet the dialog shows a message and stays open.
        If lvwSheets.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwSheets.Focus()
        Else
            Try
                Me.Cursor = Cursors.WaitCursor
                My.Application.DoEvents()

                Dim SaveSheet As New SheetView
                Dim SaveBook As New FarPoint.Win.Spread.FpSpread
                Dim SheetIndex As Integer
                Dim isNewSheet As Boolean
                ' If no listed book is picked, a new book window is created. Typed text becomes
                ' its title only when it is a valid file name and no book already uses it.
                If cboBook.SelectedItem Is Nothing Then
                    BookWindow = CType(frmMain.Create(New frmBook, VST.DocumentClass.Book, False, ""), frmBook)
                    If VST.IsValidFilename(cboBook.Text) AndAlso VST.BookIsNewName(cboBook.Text) Then
                        BookWindow.Text = cboBook.Text.Trim
                    End If
                Else
                    BookWindow = CType(cboBook.SelectedItem.Tag, frmBook)
                End If

                SaveBook = BookWindow.Book
                ' The default insert position is after the last sheet, so a book with 3 sheets
                ' gives index 3.
                SheetIndex = SaveBook.Sheets.Count
                'copy selected sheet
                SaveSheet = CType(lvwSheets.SelectedItems(0).Tag, SheetView).Clone

                ' With no existing sheet picked, a typed name is used only if it is non-blank and
                ' unused in the target. Otherwise the clone keeps its cloned name.
                If cboSheet.SelectedItem Is Nothing Then
                    'new sheet
                    If cboSheet.Text.Trim <> "" Then
                        If VST.SheetIsNewName(SaveBook.Sheets, cboSheet.Text) Then
                            SaveSheet.SheetName = cboSheet.Text.Trim
                            isNewSheet = True
                        End If
                    End If
                Else
                    'selected sheet --> replace
                    Dim refSheet As SheetView = CType(cboSheet.SelectedItem.Tag, SheetView)
                    SaveSheet.SheetName = refSheet.SheetName
                    ' The replaced sheet's index is read before it is removed, so the copy takes
                    ' the same slot and name.
                    SheetIndex = SaveBook.Sheets.IndexOf(refSheet)
                    SaveBook.Sheets.Remove(refSheet)
                End If

                'move cloned sheet to chosen position
                With SaveBook.Sheets
                    ' In a new book, the name of the sheet at index 0 is read before that sheet is
                    ' removed. The clone then takes its place at position 0.
                    If cboBook.SelectedItem Is Nothing Then
                        'added
                        If SaveSheet.SheetName = "" Then SaveSheet.SheetName = .Item(0).SheetName

                        .RemoveAt(0)
                        .Add(SaveSheet)
                        .Move(.IndexOf(SaveSheet), 0)
                    Else
                        'added to selected book
                        If SaveSheet.SheetName = "" Or Not VST.SheetIsNewName(SaveBook.Sheets, SaveSheet.SheetName) Then SaveSheet.SheetName = VST.SheetGetFreeName(SaveBook.Sheets, "")

                        ' A blank or clashing name was swapped for a free one above. Add appends
                        ' at the end and Move shifts the copy. Replacing index 1 of 3 leaves 2
                        ' sheets, Add puts the clone at 2, and Move returns it to 1.
                        .Add(SaveSheet)
                        .Move(.IndexOf(SaveSheet), SheetIndex)
                    End If
                End With

                SaveBook.ActiveSheet = SaveSheet
                Me.Cursor = Cursors.Default

                Me.DialogResult = Windows.Forms.DialogResult.OK

            Catch EX As Exception
                ' Any failure cancels the dialog and is logged. Finally closes the form on both
                ' paths.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                VST.WriteLogMessages(EX, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Finally
                Me.Close()
            End Try
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region " Form "

    '2009-03-04
    Private Sub frmSheetCopy_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmSheetCopy_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help handling. The topic file is built from the form name
        ' minus "frm", giving "SheetCopy.htm".
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetCopy_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetCopy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_Book = CType(frmMain.ActiveData.Book, FarPoint.Win.Spread.FpSpread)
        ' The index is checked against the list count before the matching item is preselected.
        m_ActiveSheetIndex = m_Book.ActiveSheetIndex

        'listview
        Dim SV As SheetView
        For Each SV In m_Book.Sheets
            ' Each item's Tag holds its SheetView, so OK clones the sheet object directly.
            With lvwSheets.Items.Add("")
                .Appearance.Image = My.Resources.sheet16.ToBitmap
                .Value = SV.SheetName
                .Tag = SV
            End With
        Next

        'combo
        For Each frm As Form In frmMain.MdiChildren
            If TypeOf (frm) Is frmBook Then
                ' Asterisks are stripped from window titles for display. The Tag keeps the form so
                ' OK can reach its Book.
                With cboBook.Items.Add(frm.Text.Replace("*", ""))
                    .DisplayText = frm.Text.Replace("*", "")
                    .Appearance.Image = My.Resources.book16
                    .Tag = frm
                End With
            End If
        Next

        'active sheet
        If m_ActiveSheetIndex < lvwSheets.Items.Count Then lvwSheets.SelectedItems.Add(lvwSheets.Items(m_ActiveSheetIndex))
        cboSheet.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete
        cboBook.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete
        lvwSheets.MainColumn.Text = lvwSheets.Text
    End Sub


#End Region

#Region " Combo Book/Sheet "
    Private Sub cboBook_ValueChanged(sender As Object, e As EventArgs) Handles cboBook.ValueChanged
        ' Clearing the list and the text drops any earlier sheet choice, so after switching books
        ' OK adds a sheet rather than replacing one.
        cboSheet.Items.Clear()
        cboSheet.Text = "" 'force empty

        ' Typed text that matches no listed book leaves the sheet combo empty.
        If Not cboBook.SelectedItem Is Nothing Then
            Dim sh As SheetView
            With CType(cboBook.SelectedItem.Tag, frmBook).Book
                For Each sh In .Sheets
                    With cboSheet.Items.Add(sh.SheetName)
                        .DisplayText = sh.SheetName
                        .Appearance.Image = My.Resources.sheet16.ToBitmap
                        .Tag = sh
                    End With
                Next
            End With
        End If
    End Sub
#End Region

End Class
