Imports FarPoint.Win.Spread

''' <summary>Books as files (new, save, open, formats, properties, password, print), import, export and editing.</summary>
Public Class BookTests
    ''' <summary>
    ''' The folder name carries the process id, so two test runs at once write separate files;
    ''' CreateDirectory also returns an existing folder, and FullName gives the path that every test
    ''' below combines with its file names.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "books" & Process.GetCurrentProcess().Id)).FullName

    ''' <summary>A new book with the values 1..n in column 0 and "a","b",... in column 1.</summary>
    Friend Shared Function NewBook(Optional n As Integer = 3) As frmBook
        ' The tool makes the new book the active one, so ActiveData read afterwards on the
        ' window's thread is that book. For n = 3 the rows get 1, 2, 3 and "a", "b", "c"; past 26
        ' rows ChrW(97 + i) gives the characters after "z", no longer letters.
        Click("tsbFileNew")
        Return App.Run(Function()
                           Dim sh As SheetView = App.Main.ActiveData.Book.ActiveSheet
                           For i As Integer = 0 To n - 1
                               sh.Cells(i, 0).Value = i + 1
                               sh.Cells(i, 1).Value = ChrW(97 + i)
                           Next
                           Return App.Main.ActiveData
                       End Function)
    End Function

    ''' <summary>Clicks a ribbon tool on the window's thread.</summary>
    Private Shared Sub Click(key As String)
        ' App.Click calls the ribbon's handler directly on the shared window, so it must run on
        ' the window's thread; App.Run also starts the program first, since App.Click reads the
        ' window field without doing so.
        App.Run(Sub() App.Click(key))
    End Sub

    ''' <summary>Starts action on the window's thread without waiting (it may show a modal dialog).</summary>
    Private Shared Function Start(action As Action) As IAsyncResult
        ' Used where the tool opens a modal dialog: App.Run would block until the dialog closes.
        ' The caller finds the dialog, works it, and then calls EndInvoke with this result to wait
        ' for the command to end.
        Return App.Main.BeginInvoke(action)
    End Function

    ''' <summary>Waits for a shown dialog of type T (and modal, if asked) and lets it finish loading.</summary>
    Private Shared Function Find(Of T As Form)(Optional modal As Boolean = False) As T
        ' It polls up to 150 times at 200 ms, about 30 seconds, before the timeout. With modal
        ' set, only a form shown modally counts, so Find(Of Form)(True) takes whatever modal
        ' dialog is open.
        For i As Integer = 1 To 150
            Threading.Thread.Sleep(200)
            Dim f As T = App.Run(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (x.Modal OrElse Not modal)))
            If f IsNot Nothing Then
                ' A form is visible before its Load work has finished, so the test waits a further
                ' half second before it sets the form's fields.
                Threading.Thread.Sleep(500)
                Return f
            End If
        Next
        Throw New TimeoutException(GetType(T).Name)
    End Function

    Private Shared Function Sheet() As SheetView
        ' The sheet is read through App.Run on each call. Inside an App.Run action, this Invoke
        ' comes from the window's own thread and runs in place.
        Return App.Run(Function() App.Main.ActiveData.Book.ActiveSheet)
    End Function

    ''' <summary>Runs click on the UI thread, closing the message box it shows; returns the box's text ("" when none).</summary>
    Private Shared Function Answer(click As Action) As String
        Dim text As String = ""
        ' The watcher runs on a pool thread because click blocks while the box is open. Its
        ' App.Run calls are still served, since the box's modal loop pumps the window thread's
        ' messages. It polls 100 times at 100 ms; if no form whose type name contains "MessageBox"
        ' appears in about 10 seconds, text stays "".
        Dim watcher = Threading.Tasks.Task.Run(Sub()
                                                   For i As Integer = 1 To 100
                                                       Threading.Thread.Sleep(100)
                                                       Dim box As Form = App.Run(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name.Contains("MessageBox")))
                                                       If box IsNot Nothing Then
                                                           App.Run(Sub()
                                                                       ' The text is every child control's text, joined by
                                                                       ' spaces, followed by the caption. Closing the box
                                                                       ' lets click return, and watcher.Wait then makes
                                                                       ' text safe to read.
                                                                       text = String.Join(" ", box.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & box.Text
                                                                       box.Close()
                                                                   End Sub)
                                                           Return
                                                       End If
                                                   Next
                                               End Sub)
        click()
        watcher.Wait()
        Return text
    End Function

    <Fact>
    Public Sub SavedBookReopensWithItsCellsAndCloses()
        Dim file As String = Path.Combine(Dir, "kept.vstz")
        Dim book = NewBook()
        ' Setting the file name in place of the Save As dialog lets Save write straight to this
        ' path.
        App.Run(Sub() book.XData.Summary.FileName = file)
        Click("tsbFileSave")
        Assert.True(IO.File.Exists(file))
        App.Run(Sub() Assert.Equal("kept.vstz", book.Text))
        Click("tsbFileClose")
        Dim opened As frmBook = App.Run(Function() CType(App.Main.OpenDocument(file), frmBook))
        App.Run(Sub()
                    ' Row 2 holds the third value NewBook wrote: 3 and "c".
                    Assert.Equal(3.0, CDbl(opened.Book.ActiveSheet.Cells(2, 0).Value))
                    Assert.Equal("c", opened.Book.ActiveSheet.Cells(2, 1).Text)
                End Sub)
        Click("tsbFileClose")
    End Sub

    <Fact>
    Public Sub PropertiesSetAPasswordThatAWrongEntryCannotPass()
        Dim file As String = Path.Combine(Dir, "locked.vstz")
        Dim book = NewBook()
        ' Properties: a new password is asked again to confirm, then kept with the title.
        Dim shown = Start(Sub() Click("tsbFileProperty"))
        Dim dlg = Find(Of frmFileProperty)()
        App.Run(Sub()
                    dlg.txtTitle.Text = "Trial"
                    dlg.txtPassword.Text = "secret"
                End Sub)
        Dim ok = Start(Sub() dlg.OK_Button.PerformClick())
        Dim confirm = Find(Of frmPassword)()
        App.Run(Sub()
                    confirm.txtPassword.Text = "secret"
                    confirm.OK_Button.PerformClick()
                End Sub)
        ' The confirmation's OK returns first, and the Properties command only after it, once its
        ' dialog has closed.
        App.Main.EndInvoke(ok)
        App.Main.EndInvoke(shown)
        App.Run(Sub()
                    Assert.Equal("Trial", book.XData.Summary.Title)
                    book.XData.Summary.FileName = file
                End Sub)
        Click("tsbFileSave")
        Click("tsbFileClose")
        ' Opening asks for it: a wrong one is refused and the dialog stays; cancelling opens nothing.
        Dim opened As Form = Nothing
        ' App.Dialog returns "frmPassword" only if opening the file showed that dialog. The wrong
        ' password must raise a message box (non-empty text) and leave the dialog open, and Cancel
        ' must make OpenDocument return Nothing.
        Assert.Equal("frmPassword", App.Dialog(Of frmPassword)(Sub() opened = App.Main.OpenDocument(file),
            Sub(p)
                p.txtPassword.Text = "guess"
                Assert.NotEqual("", Answer(Sub() p.OK_Button.PerformClick()))
                Assert.True(p.Visible)
                p.Cancel_Button.PerformClick()
            End Sub))
        Assert.Null(opened)
        ' The same open with the right password, which must give the saved title and the value 2
        ' in row 1.
        App.Dialog(Of frmPassword)(Sub() opened = App.Main.OpenDocument(file),
            Sub(p)
                p.txtPassword.Text = "secret"
                p.OK_Button.PerformClick()
            End Sub)
        App.Run(Sub()
                    Assert.Equal("Trial", CType(opened, frmBook).XData.Summary.Title)
                    Assert.Equal(2.0, CDbl(CType(opened, frmBook).Book.ActiveSheet.Cells(1, 0).Value))
                End Sub)
        Click("tsbFileClose")
    End Sub

    <Fact>
    Public Sub SaveAsOtherFormatsWritesTheSheet()
        Dim book = NewBook()
        ' Each pass points the book at a new extension and saves, so one book writes every format
        ' in turn.
        For Each ext As String In {"xlsx", "xls", "txt", "csv", "htm", "pdf", "xml"}
            Dim file As String = Path.Combine(Dir, "out." & ext)
            App.Run(Sub() book.XData.Summary.FileName = file)
            Click("tsbFileSave")
            Assert.True(IO.File.Exists(file), file)
        Next
        ' The book's key stays its last own-format file (set here in place of the Save As dialog).
        App.Run(Sub() book.XData.Summary.FileName = Path.Combine(Dir, "out.txt"))
        ' In the csv the third row is written as "3,c"; in the html, "c" appears as a cell's text
        ' between tags.
        Assert.Contains("3,c", IO.File.ReadAllText(Path.Combine(Dir, "out.csv")))
        Assert.Contains(">c<", IO.File.ReadAllText(Path.Combine(Dir, "out.htm")))
        ' Every PDF starts with the "%PDF" header.
        Assert.StartsWith("%PDF", IO.File.ReadAllText(Path.Combine(Dir, "out.pdf")))
        ' Excel and text files become the book's name; csv, htm, pdf and xml are exports that leave it.
        App.Run(Sub() Assert.Equal("out.txt", book.Text))
        ' This opens a second book, which becomes the active one, so the next close acts on it
        ' first.
        Dim excel As frmBook = App.Run(Function() CType(App.Main.OpenDocument(Path.Combine(Dir, "out.xlsx")), frmBook))
        App.Run(Sub() Assert.Equal("b", excel.Book.ActiveSheet.Cells(1, 1).Text))
        ' Closing a book kept in another format asks whether to keep that format.
        Assert.NotEqual("", Answer(Sub() Click("tsbFileClose")))
        ' The last close ends the first book; its message box text is not checked.
        Answer(Sub() Click("tsbFileClose"))
    End Sub

    <Fact>
    Public Sub ImportTextFileFillsAQuerySheet()
        Dim file As String = Path.Combine(Dir, "in.txt")
        ' The file holds three tab-separated lines: headers x and y, then the rows 1.5 u and 2.5
        ' v.
        IO.File.WriteAllText(file, "x" & vbTab & "y" & vbCrLf & "1.5" & vbTab & "u" & vbCrLf & "2.5" & vbTab & "v" & vbCrLf)
        NewBook()
        Dim shown = Start(Sub() Click("tsbFileImportText"))
        Dim dlg = Find(Of frmImport)()
        App.Run(Sub()
                    dlg.txtFileName.Text = file
                    ' Flipping the box and then setting it to True leaves it checked whatever its
                    ' start state, and changes it at least once, so its CheckedChanged handler
                    ' runs.
                    dlg.chkImportHeadersVariable.Checked = Not dlg.chkImportHeadersVariable.Checked
                    dlg.chkImportHeadersVariable.Checked = True
                    dlg.OK_Button.PerformClick()
                End Sub)
        App.Main.EndInvoke(shown)
        App.Run(Sub()
                    Dim sh As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    ' The first line became the column header, so data row 1 is the file's third
                    ' line.
                    Assert.Equal("x", sh.ColumnHeader.Cells(0, 0).Text)
                    Assert.Equal("2.5", sh.Cells(1, 0).Text)
                    Assert.Equal("v", sh.Cells(1, 1).Text)
                    ' The book is marked unchanged so that closing it asks nothing.
                    App.Main.ActiveData.SetChange(False)
                End Sub)
        Click("tsbFileClose")
    End Sub

    <Fact>
    Public Sub EditingUndoCopyPasteFillGotoComment()
        Dim book = NewBook()
        App.Run(Sub()
                    Dim sh As SheetView = book.Book.ActiveSheet
                    ' Rows 0 to 1 of column 0 are copied and pasted at column 3, so cell (1, 3)
                    ' gets the second value, 2.
                    sh.AddSelection(0, 0, 2, 1)
                    App.Click("tsbEditCopy")
                    sh.ClearSelection()
                    sh.SetActiveCell(0, 3)
                    App.Click("tsbEditPaste")
                    Assert.Equal("2", sh.Cells(1, 3).Text)
                    sh.ClearSelection()
                    ' Filling rows 0 to 2 of column 0 copies the top value down, so row 2 changes
                    ' from 3 to 1.
                    sh.AddSelection(0, 0, 3, 1)
                    App.Click("tsbEditFill")
                    Assert.Equal("1", sh.Cells(2, 0).Text)
                End Sub)
        App.Dialog(Of frmGoto)(Sub() Click("tsbEditGoto"),
            Sub(dlg)
                ' Case 3 is row index 2, and column item 1 is column index 1, so the active cell
                ' must end at "2 1".
                dlg.txtCaseNumber.Value = 3
                dlg.cboColumn.SelectedIndex = 1
                dlg.OK_Button.PerformClick()
            End Sub)
        App.Run(Sub() Assert.Equal("2 1", Sheet().ActiveRowIndex & " " & Sheet().ActiveColumnIndex))
        ' The comment is typed with spaces and must be kept trimmed, as "note".
        App.Dialog(Of frmComment)(Sub() Click("tsbEditComment"), Sub(dlg) dlg.txtComment.Text = " note ")
        App.Run(Sub() Assert.Equal("note", Sheet().Cells(2, 1).Note))
        App.Run(Sub() book.SetChange(False))
        Click("tsbFileClose")
    End Sub

    <Fact>
    Public Sub ExportWritesTheBookToTheChosenType()
        Dim book = NewBook()
        Dim written As String = ""
        Dim shown = Start(Sub() Click("tsbFileExport"))
        Dim dlg = Find(Of frmExport)()
        App.Run(Sub()
                    dlg.txtFileName.Text = Path.Combine(Dir, "exp.txt")
                    ' The expected file is "exp" plus the selected export type's extension, not
                    ' the ".txt" typed in the name box.
                    written = Path.Combine(Dir, "exp" & CType(dlg.cboType.SelectedItem, ieType).Extension)
                    dlg.OK_Button.PerformClick()
                End Sub)
        App.Main.EndInvoke(shown)
        Assert.True(IO.File.Exists(written), written)
        App.Run(Sub() book.SetChange(False))
        Click("tsbFileClose")
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsPagesAndPrintWritesTheCells()
        ' With 120 rows the sheet spans more than one printed page.
        Dim book = NewBook(120)
        ' The preview, titled with the sheet's name, has the sheet's pages.
        App.Dialog(Of PrintPreviewDialog)(Sub() Click("tsbFilePrintPreview"),
            Sub(dlg)
                ' The preview controller keeps the pages in memory, so printing the dialog's
                ' document counts them without a printer.
                Dim preview As New Drawing.Printing.PreviewPrintController
                Assert.Equal(Sheet().SheetName, dlg.Text)
                dlg.Document.PrintController = preview
                dlg.Document.Print()
                Assert.True(preview.GetPreviewPageInfo().Length > 1)
            End Sub)
        ' Printed from the print dialog on the default printer, install.sh's PDF printer, which writes to the user's ~/PDF.
        Dim home As String = IO.File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(u) u(0) = Environment.UserName)(5)
        Dim out As String = Directory.CreateDirectory(Path.Combine(home, "PDF")).FullName
        ' Files present before the print are left out, so only the new PDF is read.
        Dim before = Directory.GetFiles(out)
        Dim printed = Start(Sub() Click("tsbPrint"))
        Dim dialog = Find(Of Form)(True)
        App.Run(Sub() dialog.AcceptButton.PerformClick())
        App.Main.EndInvoke(printed)
        Dim text As String = ""
        ' Up to 60 tries at 500 ms, about 30 seconds, wait until the new PDF's text, written by
        ' pdftotext with word boxes, contains the last row's value, 120.
        For i As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            For Each pdf In Directory.GetFiles(out).Except(before)
                Using p = Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    text = p.StandardOutput.ReadToEnd()
                End Using
                If text.Contains(">120</word>") Then Exit For
            Next
            If text.Contains(">120</word>") Then Exit For
        Next
        ' Each page, in points, has the column header A at 1.4 inch by 1 inch (its margins and the row headers' width)
        ' in 8-point text, the same on every page; the last page holds the last case, as far left and as tall as the first's.
        Dim box = Function(page As String, word As String) As Double()
                      ' A word line reads <word xMin="…" yMin="…" xMax="…" yMax="…">; split on
                      ' quotes, items 1, 3 and 7 are xMin, yMin and yMax. It returns the rounded
                      ' left edge, top edge and height, such as 100.8 → 101, 72 and 9 for header
                      ' A.
                      Dim q = page.Split(CChar(vbLf)).First(Function(l) l.EndsWith(">" & word & "</word>")).Split(""""c)
                      Return {Math.Round(Val(q(1))), Math.Round(Val(q(3))), Math.Round(Val(q(7)) - Val(q(3)))}
                  End Function
        ' Each page starts with "<page "; the first item after the split is the text before page
        ' one, and it is skipped.
        Dim pages = text.Split({"<page "}, StringSplitOptions.None).Skip(1).ToArray()
        Assert.True(pages.Length > 1)
        Assert.Equal({101.0, 72, 9}, box(pages(0), "A"))
        Assert.All(pages, Sub(pg) Assert.Equal(box(pages(0), "A"), box(pg, "A")))
        ' The left edge and height of "1" on the first page must equal those of "120" on the last
        ' page.
        Assert.Equal({box(pages(0), "1")(0), box(pages(0), "1")(2)}, {box(pages.Last, "120")(0), box(pages.Last, "120")(2)})
        App.Run(Sub() book.SetChange(False))
        Click("tsbFileClose")
    End Sub
End Class
