''' <summary>
''' Dialog that copies an R data frame into a spreadsheet sheet of an open or new book window. On
''' load it lists the frames from RGetDataFrameList and every open frmBook child of frmMain.
''' Choosing a book fills the sheet combo with that book's sheets, and choosing a frame proposes its
''' name as the sheet name. OK converts the frame with RDataFrame2Sheet, then adds it as a new sheet
''' or puts it in place of the chosen sheet. The window used is left in mBookWindow.
''' </summary>
Public Class frmExport2Sheet
    Public mBookWindow As frmBook

  
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' With no frame selected, the dialog closes with OK and nothing is created.
        If lstDataFrame.SelectedItem Is Nothing Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor show before the conversion runs.
            My.Application.DoEvents()

            Dim mSheetNewName As Boolean
            Dim mSheet As New FarPoint.Win.Spread.SheetView
            Dim mFpSpread As New FarPoint.Win.Spread.FpSpread

            'create a new book if the user dont specify any existing one
            'or if the new name is not valid
            If cboBook.SelectedItem Is Nothing Then
                ' The typed text becomes the new window's title only if it is a valid file name
                ' not used by another book; otherwise the default title stays.
                mBookWindow = frmMain.Create(New frmBook, DocumentClass.Book, False, "")
                If IsValidFilename(cboBook.Text) AndAlso BookIsNewName(cboBook.Text) Then
                    mBookWindow.Text = cboBook.Text.Trim
                End If
            Else
                mBookWindow = cboBook.SelectedItem.Tag
            End If
            mFpSpread = mBookWindow.Book
            ' countSheet is the insert position, by default the end; replacing a sheet sets it to
            ' that sheet's index. For example, replacing index 1 of 3 sheets leaves 2, the add
            ' puts the new sheet at 2, and Move(2, 1) returns it to slot 1.
            Dim countSheet As Integer = mFpSpread.Sheets.Count
            ' A failed conversion leaves by Exit Try, so nothing is inserted, but Finally still
            ' resets the cursor and the dialog closes with OK.
            If RDataFrame2Sheet(lstDataFrame.SelectedItem.ToString, mSheet, True) = False Then Exit Try

            'same as for books above...
            If cboSheet.SelectedItem Is Nothing Then
                If cboSheet.Text.Trim <> "" Then
                    If SheetIsNewName(mFpSpread.Sheets, cboSheet.Text) Then
                        mSheet.SheetName = cboSheet.Text.Trim
                        mSheetNewName = True
                    End If
                End If
            Else
                ' The old sheet is removed before the new one is added, so its name no longer
                ' clashes.
                Dim oldsheet As FarPoint.Win.Spread.SheetView = cboSheet.SelectedItem.Tag
                mSheet.SheetName = oldsheet.SheetName
                countSheet = mFpSpread.Sheets.IndexOf(oldsheet)
                mFpSpread.Sheets.Remove(oldsheet)
            End If

            'shoud we add a new sheet or replace an existing one?
            With mFpSpread.Sheets
                ' A new book's default sheet gives the fallback name before it is removed, and the
                ' frame's sheet then moves to the front.
                If cboBook.SelectedItem Is Nothing Then
                    'if all fails valid a name for the new sheet... 
                    If mSheet.SheetName = "" Then mSheet.SheetName = .Item(0).SheetName
                    'remove the default sheet in the new workbook
                    .RemoveAt(0)
                    .Add(mSheet)
                    'move the new sheet at the begining of the workbook
                    .Move(.IndexOf(mSheet), 0)
                Else
                    'if all fails valid a name for the new sheet...  
                    If mSheet.SheetName = "" Or Not SheetIsNewName(mFpSpread.Sheets, mSheet.SheetName) Then mSheet.SheetName = SheetGetFreeName(mFpSpread.Sheets, "")
                    .Add(mSheet)
                    .Move(.IndexOf(mSheet), countSheet)
                End If
            End With

            mFpSpread.ActiveSheet = mSheet
        Catch ex As Exception
            ' Errors are logged, and the dialog still closes with OK.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmExport2Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateDataFrame()
        Dim mChildForm As Form

        For Each mChildForm In frmMain.MdiChildren
            If TypeOf (mChildForm) Is frmBook Then
                ' Asterisks are stripped from the title, and Tag keeps the form for the OK
                ' handler.
                Dim item As Infragistics.Win.ValueListItem = cboBook.Items.Add(mChildForm.Text.Replace("*", ""))
                item.DisplayText = mChildForm.Text.Replace("*", "")
                item.Appearance.Image = My.Resources.book16
                item.Tag = mChildForm
                item = Nothing
            End If
        Next

        cboSheet.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboBook.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
    End Sub

    Private Sub cboBook_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBook.ValueChanged
        ' The sheet list and text are cleared on every book change, so a typed new book name lists
        ' no sheets.
        cboSheet.Items.Clear()
        cboSheet.Text = ""

        If cboBook.SelectedItem Is Nothing Then Exit Sub
        Dim mSheetView As FarPoint.Win.Spread.SheetView

        ' Tag keeps each SheetView so OK can find its index and remove it.
        For Each mSheetView In DirectCast(cboBook.SelectedItem.Tag, frmBook).Book.Sheets
            Dim item As Infragistics.Win.ValueListItem = cboSheet.Items.Add(mSheetView.SheetName)
            item.DisplayText = mSheetView.SheetName
            item.Appearance.Image = My.Resources.sheet16.ToBitmap
            item.Tag = mSheetView
            item = Nothing
        Next

    End Sub

    Private Sub lstDataFrame_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDataFrame.SelectedIndexChanged
        cboSheet.Text = lstDataFrame.SelectedItem.ToString
    End Sub

    Private Function UpdateDataFrame() As Boolean
        Try

            Dim frames As List(Of String) = RGetDataFrameList(False)
            ' If there is no list, this returns False and the frame list stays empty.
            If frames Is Nothing Then Return False

            lstDataFrame.Items.AddRange(frames.ToArray)
            ' Selecting the first frame raises SelectedIndexChanged, which fills in the sheet
            ' name.
            If lstDataFrame.Items.Count > 0 Then lstDataFrame.SelectedIndex = 0

            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

End Class
