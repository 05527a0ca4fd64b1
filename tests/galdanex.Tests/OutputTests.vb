Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>Reports (find, replace, go to line, save as RTF/PDF), grids and charts.</summary>
Public Class OutputTests
    ''' <summary>
    ''' Binding flags for the private instance members reached by reflection: the message box's text
    ''' field, OnMouseDown and the script's Save method.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Runs action on the window's thread while closing every message box it shows (as OK would),
    ''' and while answering a file dialog with file (when given). Returns the boxes' texts.
    ''' </summary>
    Friend Shared Function Answer(action As Action, Optional file As String = Nothing) As List(Of String)
        ' The closer fills this list on the window's thread. The caller reads it only after action
        ' has returned.
        Dim texts As New List(Of String)
        Dim finished As Boolean = False
        Dim closer As New MethodInvoker(Sub()
                                            ' Calls that were posted after action ended find
                                            ' finished set and do nothing, so they leave a later
                                            ' test's boxes alone.
                                            If finished Then Return
                                            For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).ToList()
                                                ' Message boxes are recognised by the toolkit's
                                                ' internal form type name. Their text is read from a
                                                ' private field before the box is closed.
                                                If f.GetType().Name = "MessageBoxForm" Then
                                                    texts.Add(CStr(f.GetType().GetField("msgbox_text", Hidden).GetValue(f)))
                                                    f.Close()
                                                ElseIf file IsNot Nothing AndAlso f.AcceptButton IsNot Nothing AndAlso f.GetType().Name = "DialogForm" Then
                                                    ' The file name box is the first plain ComboBox (not
                                                    ' a subclass) with an editable drop-down, found by a
                                                    ' depth-first search through the dialog.
                                                    Dim name As ComboBox = Controls(f).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                                    name.Text = file
                                                    ' Cleared so the file is given only once; a second
                                                    ' file dialog during the same action is not
                                                    ' answered.
                                                    file = Nothing
                                                    CType(f.AcceptButton, Button).PerformClick()
                                                End If
                                            Next
                                        End Sub)
        ' Posted, never waited for: the window's thread may be the one running action.
        Dim watcher As New Thread(Sub()
                                      Do Until finished
                                          Thread.Sleep(200)
                                          ' Every 200 ms the closer is queued on the window's
                                          ' thread. It runs whenever that thread pumps messages,
                                          ' for example while a modal dialog waits for input.
                                          App.Main.BeginInvoke(closer)
                                      Loop
                                  End Sub)
        ' As a background thread, the watcher does not keep the test process alive if it is still
        ' sleeping when the tests end.
        watcher.IsBackground = True
        watcher.Start()
        Try
            App.Run(action)
        Finally
            ' Set in Finally so the watcher loop ends even when action throws.
            finished = True
        End Try
        Return texts
    End Function

    Private Shared Iterator Function Controls(parent As Control) As IEnumerable(Of Control)
        ' Depth first: each control is yielded before its own children, recursing through nested
        ' containers.
        For Each c As Control In parent.Controls
            Yield c
            For Each d In Controls(c)
                Yield d
            Next
        Next
    End Function

    ''' <summary>A new report window holding text, the caret at its start.</summary>
    Friend Shared Function NewReport(text As String) As frmReport
        Return App.Run(Function()
                           ' The report is created through the main window as a report document
                           ' and then made active, so the toolbar commands the tests click act on
                           ' it.
                           Dim r = CType(App.Main.Create(New frmReport, VST.DocumentClass.Report, True, ""), frmReport)
                           r.Report.Text = text
                           r.Report.Select(0, 0)
                           r.Activate()
                           Return r
                       End Function)
    End Function

    Private Shared Function TempFile(ext As String) As String
        ' The "N" format gives 32 hex digits with no hyphens, so each call names a distinct file
        ' in the temp folder.
        Return Path.Combine(Path.GetTempPath(), "galdanex-output-" & Guid.NewGuid().ToString("N") & ext)
    End Function

    ' --- job 24: reports ---

    <Fact>
    Public Sub ReportGotoLineMovesTheCaretToThatLine()
        Dim r = NewReport("first" & vbLf & "second" & vbLf & "third")
        Assert.True(App.Run(Function() App.Main.tlbManager.Tools("tsbEditGoto").SharedProps.Enabled))
        App.Dialog(Of frmGotoReport)(Sub() App.Click("tsbEditGoto"),
                                     Sub(d)
                                         Assert.EndsWith("(1-3):", d.lblLineNumber.Text)
                                         d.txtLineNumber.Value = 3
                                         ' Wrapped in Answer so any message box is closed and
                                         ' recorded; the assertion requires that none appears.
                                         Assert.Empty(Answer(Sub() d.OK_Button.PerformClick()))
                                     End Sub)
        Assert.Equal(13, App.Run(Function() r.Report.SelectionStart))
        App.Run(Sub() r.Dispose())
    End Sub

    <Fact>
    Public Sub ReportFindSelectsTheMatch()
        ' The first "beta" starts at index 6, after "alpha ", and has length 4. Only that first
        ' match is selected.
        Dim r = NewReport("alpha beta alpha beta")
        App.Dialog(Of FindReport)(Sub() App.Click("tsbEditFind"),
                                  Sub(d)
                                      d.txtFind.Text = "beta"
                                      Assert.Empty(Answer(Sub() d.OK_Button.PerformClick()))
                                  End Sub)
        Assert.Equal({6, 4}, App.Run(Function() {r.Report.SelectionStart, r.Report.SelectionLength}))
        App.Run(Sub() r.Dispose())
    End Sub

    <Fact>
    Public Sub ReportReplaceAllReplacesEveryMatchAndReturns()
        ' Three occurrences of "cat" across two lines. The single message box must mention the
        ' count 3.
        Dim r = NewReport("a cat, a cat" & vbLf & "and a cat")
        Dim boxes As List(Of String) = Nothing
        App.Dialog(Of FindReplaceReport)(Sub() App.Click("tsbEditReplace"),
                                         Sub(d)
                                             d.txtFind.Text = "cat"
                                             d.txtReplace.Text = "cats"
                                             boxes = Answer(Sub() d.cmdreplaceAll.PerformClick())
                                         End Sub)
        Assert.Equal("a cats, a cats" & vbLf & "and a cats", App.Run(Function() r.Report.Text))
        Assert.Contains("3", Assert.Single(boxes))
        App.Run(Sub() r.Dispose())
    End Sub

    <Fact>
    Public Sub ReportSavedAsPdfIsAPdfHoldingTheReportText()
        Dim r = NewReport("Mean of weight 72.5" & vbLf & "Variance 3.25")
        Dim file = TempFile(".pdf")
        App.Dialog(Of frmExport)(Sub() App.Click("tsbFileSaveAsPDF"),
                                 Sub(d)
                                     d.cboType.SelectedIndex = 3
                                     d.txtFileName.Text = file
                                     d.OK_Button.PerformClick()
                                 End Sub)
        ' The file must begin with the PDF header bytes. PdfText then reads its text out of the
        ' compressed streams.
        Dim bytes = System.IO.File.ReadAllBytes(file)
        Assert.Equal("%PDF-", Text.Encoding.ASCII.GetString(bytes, 0, 5))
        Dim shown = PdfText(file)
        Assert.Contains("Mean of weight 72.5", shown)
        Assert.Contains("Variance 3.25", shown)
        App.Run(Sub() r.Dispose())
    End Sub

    <Fact>
    Public Sub ReportSavedAsRtfKeepsItsTextAndTakesTheFileName()
        Dim r = NewReport("Median 12")
        Dim file = TempFile(".rtf")
        ' The save dialog is answered with file, and no message box may appear.
        Assert.Empty(Answer(Sub() App.Click("tsbFileSaveAsRTF"), file))
        Assert.StartsWith("{\rtf", System.IO.File.ReadAllText(file))
        Using box As New RichTextBox
            ' The file is read back through a RichTextBox so its plain text can be compared.
            ' TrimEnd drops any trailing line break.
            box.LoadFile(file, RichTextBoxStreamType.RichText)
            Assert.Equal("Median 12", box.Text.TrimEnd())
        End Using
        ' After saving, the window's caption is the file name without its folder.
        Assert.Equal(Path.GetFileName(file), App.Run(Function() r.Text))
        App.Run(Sub() r.Dispose())
    End Sub

    ' --- job 24: a report's preview and print ---
    <Fact>
    Public Sub ReportPrintPreviewShowsPagesAndPrintWritesTheText()
        Dim words = String.Join(" ", Enumerable.Range(1, 60).Select(Function(i) "w" & i))
        ' One long line of 60 words, then 80 numbered lines: 82 lines in all, which the preview
        ' must lay out on exactly two pages.
        Dim r = NewReport("Mean of weight 72.5" & vbLf & words & vbLf & String.Join(vbLf, Enumerable.Range(1, 80)))
        App.Dialog(Of PrintPreviewDialog)(Sub() App.Click("tsbFilePrintPreview"),
            Sub(dlg)
                ' A PreviewPrintController makes Print render the pages into memory instead of
                ' sending them to a printer, so the pages can be counted.
                Dim preview As New Drawing.Printing.PreviewPrintController
                dlg.Document.PrintController = preview
                dlg.Document.Print()
                Assert.Equal(2, preview.GetPreviewPageInfo().Length)
            End Sub)
        ' Lines cut at the paper's edge would lose words.
        Assert.Contains(words, Printed("pdftotext", "Mean of weight 72.5").Replace(vbLf, " "))
        App.Run(Sub() r.Dispose())
    End Sub

    ' --- job 23: the script, printed after its preview ---
    <Fact>
    Public Sub ScriptPrintedAfterItsPreviewWritesItsText()
        Dim s = App.Run(Function()
                            ' A script document is made active with CRLF line breaks. The text
                            ' that pdftotext returns is compared using LF breaks.
                            Dim f = CType(App.Main.Create(New frmScript, VST.DocumentClass.Script, True, ""), frmScript)
                            f.Script.Text = "x <- c(1, 2, 3)" & vbCrLf & "summary(x)"
                            f.Activate()
                            Return f
                        End Function)
        ' The preview is shown with an in-memory controller and closed before Printed clicks
        ' Print.
        App.Dialog(Of PrintPreviewDialog)(Sub() App.Click("tsbFilePrintPreview"), Sub(dlg) dlg.Document.PrintController = New Drawing.Printing.PreviewPrintController)
        Assert.Contains("x <- c(1, 2, 3)" & vbLf & "summary(x)", Printed("pdftotext", "summary(x)"))
        App.Run(Sub() s.Dispose())
    End Sub

    ' --- job 25: a grid (from its print dialog) and a chart print as pictures ---
    <Fact>
    Public Sub GridAndChartPrintAsPictures()
        Dim g = App.Run(Function()
                            Dim f = CType(App.Main.Create(New frmGrid, VST.DocumentClass.Grid, True, ""), frmGrid)
                            f.Grid.Rows.Count = 3 : f.Grid.Cols.Count = 3 : f.Grid(1, 1) = "12.5"
                            f.Activate()
                            Return f
                        End Function)
        ' pdfimages -list prints one row per image with the type "image", so finding " image "
        ' means the printed page holds a picture.
        Assert.Contains(" image ", Printed("pdfimages", " image "))
        Dim c = App.Run(Function()
                            Dim f As New frmChart
                            ' One series of three points is added before the form is registered
                            ' with the main window.
                            Dim series = f.Chart.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries()
                            series.X.CopyDataIn(New Double() {1, 2, 3}) : series.Y.CopyDataIn(New Double() {2, 5, 3})
                            App.Main.Create(f, VST.DocumentClass.Chart, True, "")
                            f.Activate()
                            Return f
                        End Function)
        Assert.Contains(" image ", Printed("pdfimages", " image "))
        App.Run(Sub()
                    g.Dispose()
                    c.Dispose()
                End Sub)
    End Sub

    ''' <summary>
    ''' Clicks Print and accepts the print dialog: install.sh's default PDF printer writes the job to the user's ~/PDF.
    ''' Returns what tool (pdftotext, or pdfimages' list) reads in the new PDF that holds mark.
    ''' </summary>
    Private Shared Function Printed(tool As String, mark As String) As String
        ' The home folder is the sixth colon-separated field of the current user's line in
        ' /etc/passwd.
        Dim home As String = IO.File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(u) u(0) = Environment.UserName)(5)
        Dim out As String = Directory.CreateDirectory(Path.Combine(home, "PDF")).FullName
        ' Files already in the folder are remembered, so only a PDF written by this print job is
        ' read.
        Dim before = Directory.GetFiles(out)
        ' Posted rather than run: Print opens a modal dialog, which would block App.Run. EndInvoke
        ' below waits for the click to finish once the dialog has been accepted.
        Dim clicked = App.Main.BeginInvoke(New MethodInvoker(Sub() App.Click("tsbPrint")))
        Dim dialog As Form = Nothing
        ' Waits up to 150 × 200 ms = 30 s for a visible modal form, which is the print dialog.
        For i As Integer = 1 To 150
            Thread.Sleep(200)
            dialog = App.Run(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal))
            If dialog IsNot Nothing Then Exit For
        Next
        Thread.Sleep(500)
        App.Run(Sub() dialog.AcceptButton.PerformClick())
        App.Main.EndInvoke(clicked)
        ' Polls for up to 60 × 500 ms = 30 s. A new file that does not yet hold mark is read again
        ' in the next round.
        For i As Integer = 1 To 60
            Thread.Sleep(500)
            For Each pdf In Directory.GetFiles(out).Except(before)
                ' pdftotext given "-" writes the text to standard output. pdfimages -list lists
                ' the images instead of extracting them.
                Using p = Process.Start(New ProcessStartInfo(tool, If(tool = "pdfimages", "-list ", "") & """" & pdf & """" & If(tool = "pdfimages", "", " -")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Dim text = p.StandardOutput.ReadToEnd()
                    If text.Contains(mark) Then Return text
                End Using
            Next
        Next
        ' If nothing is found in time, the empty string makes the callers' Contains assertion
        ' fail.
        Return ""
    End Function


    <Fact>
    Public Sub ReportContextMenuSuggestionReplacesTheMisspelledWord()
        ' "We " is 3 characters long, so index 5 falls inside "recieve".
        Dim r = NewReport("We recieve data")
        Dim first = App.Run(Function()
                                ' A right click on the word records the error; its context menu lists the suggestions.
                                Dim pt = r.Report.GetPositionFromCharIndex(5)
                                ' OnMouseDown is invoked directly with a right-button press one
                                ' pixel inside that character, the same event a real right click
                                ' raises.
                                GetType(Control).GetMethod("OnMouseDown", Hidden).Invoke(r.Report, {New MouseEventArgs(MouseButtons.Right, 1, pt.X + 1, pt.Y + 1, 0)})
                                Assert.Equal("recieve", r.lastClickedError.CheckedWord)
                                Dim menu = r.Report.ContextMenuStrip
                                menu.Show(r.Report, pt)
                                Dim suggestions = menu.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Suggestion")
                                ' Only Available items are counted; the menu shows at most five of
                                ' the word's suggestions.
                                suggestions.ShowDropDown()
                                Dim shown = suggestions.DropDownItems.Cast(Of ToolStripItem).Where(Function(i) i.Available).ToList()
                                Assert.Equal(Math.Min(5, r.lastClickedError.Suggestions.Count), shown.Count)
                                menu.Close()
                                ' The item is returned from the window's thread so the click below
                                ' can run inside Answer.
                                Return shown(0)
                            End Function)
        Assert.Equal("receive", first.Text)
        Assert.Empty(Answer(Sub() first.PerformClick()))
        Assert.Equal("We receive data", App.Run(Function() r.Report.Text))
        App.Run(Sub() r.Dispose())
    End Sub

    ''' <summary>The text shown by a PDF: the strings of the text operators in its compressed content streams.</summary>
    Private Shared Function PdfText(file As String) As String
        ' Code page 28591 (ISO-8859-1) maps each byte to one character and back, so offsets in raw
        ' are byte offsets in the file.
        Dim latin = Text.Encoding.GetEncoding(28591)
        Dim raw = latin.GetString(System.IO.File.ReadAllBytes(file))
        Dim shown As New Text.StringBuilder
        ' Matches the end of each Flate-compressed stream's dictionary; the captured group is the
        ' stream's length in bytes.
        For Each s As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(raw, "/Length (\d+)/Filter/FlateDecode>>\nstream\n")
            ' FlateDecode data is in zlib format. Skipping its 2-byte header leaves raw deflate
            ' data for DeflateStream, hence +2 on the start and -2 on the length.
            Dim data = latin.GetBytes(raw.Substring(s.Index + s.Length + 2, CInt(s.Groups(1).Value) - 2))
            Using z As New Compression.DeflateStream(New MemoryStream(data), Compression.CompressionMode.Decompress), rd As New StreamReader(z, latin)
                ' Only literal strings drawn with the Tj operator are collected, in stream order,
                ' and joined without separators.
                For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(rd.ReadToEnd(), "\((.*?)\) Tj")
                    shown.Append(m.Groups(1).Value)
                Next
            End Using
        Next
        Return shown.ToString()
    End Function

    <Fact>
    Public Sub GridSavedAsAnUnknownTypeIsNotTakenAsSaved()
        Dim file As String = Path.Combine(Run.NewFolder(), "table.dat")
        Dim g = App.Run(Function() CType(App.Main.Create(New frmGrid, VST.DocumentClass.Grid, True, ""), frmGrid))
        ' Starts as True, so the test passes only if SaveDocument returns False.
        Dim saved As Boolean = True
        ' The save-as dialog is answered with file, and any message box is closed.
        Answer(Sub() App.Run(Sub() saved = g.SaveDocument(True)), file)
        App.Run(Sub() g.Dispose())
        Assert.False(saved)
    End Sub

    <Fact>
    Public Sub ScriptSavedAsVsszKeepsAccentedLetters()
        Dim file As String = Path.Combine(NewFolder(), "s.vssz")
        Dim text = App.Run(Function()
                               Dim f = CType(App.Main.Create(New frmScript, VST.DocumentClass.Script, True, ""), frmScript)
                               ' Both the accented letters and the CRLF line break must survive
                               ' writing the file and reading it back.
                               f.Script.Text = "# moyenne des élèves" & vbCrLf & "mean(c(1, 2))"
                               ' The private Save method is called by reflection with the path, so
                               ' no file dialog is involved.
                               GetType(frmScript).GetMethod("Save", Hidden).Invoke(f, {file})
                               f.Dispose()
                               Dim g = CType(App.Main.Create(New frmScript, VST.DocumentClass.Script, True, ""), frmScript)
                               ' The file is read back into a second script window, so none of the
                               ' first window's state carries over.
                               g.ReadXML(file)
                               Dim read = g.Script.Text
                               g.Dispose()
                               Return read
                           End Function)
        Assert.Equal("# moyenne des élèves" & vbCrLf & "mean(c(1, 2))", text)
    End Sub
End Class
