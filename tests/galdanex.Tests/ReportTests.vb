Imports System.Drawing
Imports System.Reflection

''' <summary>Report windows: an empty Find, a click below the text, and spelling marks.</summary>
Public Class ReportTests
    ''' <summary>
    ''' Reflection flags for the protected and private members these tests call.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    <Fact>
    Public Sub EmptyFindIsDisabledAndTheReportStays()
        Dim r = OutputTests.NewReport("alpha beta")
        Dim boxes As List(Of String) = Nothing
        App.Dialog(Of FindReport)(Sub() App.Click("tsbEditFind"),
                                  Sub(d)
                                      d.txtFind.Text = ""
                                      ' An empty search text must disable OK.
                                      Assert.False(d.OK_Button.Enabled)
                                      ' OK is clicked anyway; Answer collects any message boxes,
                                      ' and none may appear.
                                      boxes = OutputTests.Answer(Sub() d.OK_Button.PerformClick())
                                  End Sub)
        Assert.Empty(boxes)
        Assert.Equal("alpha beta", App.Run(Function() r.Report.Text))
        ' Each test disposes its report on the UI thread.
        App.Run(Sub() r.Dispose())
    End Sub

    <Fact>
    Public Sub ClickBelowTheTextAfterAFindKeepsTheReport()
        Dim r = OutputTests.NewReport("alpha beta" & vbLf & "gamma" & vbLf)
        App.Dialog(Of FindReport)(Sub() App.Click("tsbEditFind"),
                                  Sub(d)
                                      d.txtFind.Text = "beta"
                                      Assert.Empty(OutputTests.Answer(Sub() d.OK_Button.PerformClick()))
                                  End Sub)
        App.Run(Sub()
                    ' Character 12 lies on the second line, gamma; three font heights lower, at x
                    ' = 40, is well below the end of the text.
                    Dim below As New MouseEventArgs(MouseButtons.Left, 1, 40, r.Report.GetPositionFromCharIndex(12).Y + 3 * r.Report.Font.Height, 0)
                    ' Down and up go through the protected handlers, as a real click would,
                    ' without moving the screen cursor.
                    GetType(Control).GetMethod("OnMouseDown", Hidden).Invoke(r.Report, {below})
                    GetType(Control).GetMethod("OnMouseUp", Hidden).Invoke(r.Report, {below})
                End Sub)
        ' The click must clear the selection that Find left on beta rather than select text.
        Assert.Equal(0, App.Run(Function() r.Report.SelectionLength))
        App.Run(Sub() r.Dispose())
    End Sub

    <Fact>
    Public Sub MisspelledWordTypedIntoAReportIsUnderlinedUntilCorrected()
        Dim r = OutputTests.NewReport("")
        ' SelectedText inserts at the caret of the empty report, as typing would.
        App.Run(Sub() r.Report.SelectedText = "We recieve data")
        ' The span from character 3 to the start of character 10 is exactly recieve, which must be
        ' marked; the span from 11 to 14 covers most of data, which must not be.
        Assert.True(RedUnder(r, 3, 10) > 0, "recieve is not marked")
        Assert.Equal(0, RedUnder(r, 11, 14))
        App.Run(Sub()
                    ' Replacing those seven letters in place must remove the mark.
                    r.Report.Select(3, 7)
                    r.Report.SelectedText = "receive"
                End Sub)
        Assert.Equal(0, RedUnder(r, 3, 10))
        App.Run(Sub() r.Dispose())
    End Sub

    ''' <summary>
    ''' The red pixels on the screen in the line of the report's characters from..to, once the report has painted
    ''' with the program's other top windows (the tip of the day) put aside for the look.
    ''' </summary>
    Private Shared Function RedUnder(r As frmReport, from As Integer, [to] As Integer) As Integer
        ' Visible top-level forms other than the main window and MDI children are hidden so that
        ' none covers the report during the screen copy; the Finally shows them again even if an
        ' assert fails.
        Dim aside = App.Run(Function() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f IsNot App.Main AndAlso Not f.IsMdiChild).ToList())
        App.Run(Sub() aside.ForEach(Sub(f) f.Hide()))
        ' Gives the report time to repaint, marks included, before the copy.
        Threading.Thread.Sleep(1000)
        Try
            Return App.Run(Function()
                               Dim a = r.Report.PointToScreen(r.Report.GetPositionFromCharIndex(from))
                               Dim b = r.Report.PointToScreen(r.Report.GetPositionFromCharIndex([to]))
                               ' The width runs from character from to character to, so both must
                               ' lie on one line with to to the right, or the width is not
                               ' positive; the height is one font height plus 4 so that an
                               ' underline below the glyphs is included.
                               Using shot As New Bitmap(b.X - a.X, r.Report.Font.Height + 4)
                                   Using g = Graphics.FromImage(shot)
                                       g.CopyFromScreen(a, Point.Empty, shot.Size)
                                   End Using
                                   Dim n = 0
                                   For x = 0 To shot.Width - 1
                                       For y = 0 To shot.Height - 1
                                           Dim c = shot.GetPixel(x, y)
                                           ' Counts strongly red pixels only: red above 200 with
                                           ' green and blue below 80.
                                           If c.R > 200 AndAlso c.G < 80 AndAlso c.B < 80 Then n += 1
                                       Next
                                   Next
                                   Return n
                               End Using
                           End Function)
        Finally
            App.Run(Sub() aside.ForEach(Sub(f) f.Show()))
        End Try
    End Function

    <Fact>
    Public Sub FindAgainOfOneCharacterMovesToTheNextMatch()
        Dim r = OutputTests.NewReport("a b a")
        App.Dialog(Of FindReport)(Sub() App.Click("tsbEditFind"),
                                  Sub(d)
                                      ' Two finds of a in a b a: the first selects index 0, and
                                      ' the second must move on to index 4 rather than stay on the
                                      ' same one-character match.
                                      d.txtFind.Text = "a"
                                      Assert.Empty(OutputTests.Answer(Sub() d.OK_Button.PerformClick()))
                                      Assert.Empty(OutputTests.Answer(Sub() d.OK_Button.PerformClick()))
                                  End Sub)
        Assert.Equal({4, 1}, App.Run(Function() {r.Report.SelectionStart, r.Report.SelectionLength}))
        App.Run(Sub() r.Dispose())
    End Sub

    <Fact>
    Public Sub ReplaceAfterTheSearchTextWasChangedFirstSelectsTheMatch()
        Dim r = OutputTests.NewReport("alpha beta")
        ' The selection on alpha differs from the search text set later.
        App.Run(Sub() r.Report.Select(0, 5))
        App.Dialog(Of FindReplaceReport)(Sub() App.Click("tsbEditReplace"),
                                         Sub(d)
                                             d.txtFind.Text = "beta"
                                             d.txtReplace.Text = "gamma"
                                             ' Replace must first select the beta match rather
                                             ' than replace the old selection; the unchanged text
                                             ' and the selection at 6 with length 4 show that.
                                             Assert.Empty(OutputTests.Answer(Sub() d.cmdReplace.PerformClick()))
                                         End Sub)
        Assert.Equal("alpha beta", App.Run(Function() r.Report.Text))
        Assert.Equal({6, 4}, App.Run(Function() {r.Report.SelectionStart, r.Report.SelectionLength}))
        App.Run(Sub() r.Dispose())
    End Sub

    <Fact>
    Public Sub ReportSaveIntoAMissingFolderFailsAndStaysUnsaved()
        Dim r = OutputTests.NewReport("alpha beta")
        ' The folder gone is never created, so saving into it must fail.
        Dim file As String = Path.Combine(NewFolder(), "gone", "r.vsrz")
        ' Starts as True, so a False afterwards can only come from Save.
        Dim saved As Boolean = True
        ' Save is private and is invoked by reflection inside Answer, which handles any message
        ' box the failure shows.
        OutputTests.Answer(Sub() saved = CBool(GetType(frmReport).GetMethod("Save", Hidden).Invoke(r, {file})))
        Assert.False(saved)
        App.Run(Sub() r.Dispose())
    End Sub
End Class
