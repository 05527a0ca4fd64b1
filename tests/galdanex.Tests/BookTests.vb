Imports FarPoint.Win.Spread

''' <summary>Books as files (new, save, open, formats, properties, password, print), import, export and editing.</summary>
Public Class BookTests
    Private Shared ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "books" & Process.GetCurrentProcess().Id)).FullName

    ''' <summary>A new book with the values 1..n in column 0 and "a","b",... in column 1.</summary>
    Private Shared Function NewBook(Optional n As Integer = 3) As frmBook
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
        App.Run(Sub() App.Click(key))
    End Sub

    Private Shared Function Sheet() As SheetView
        Return App.Run(Function() App.Main.ActiveData.Book.ActiveSheet)
    End Function

    ''' <summary>Runs click on the UI thread, closing the message box it shows; returns the box's text ("" when none).</summary>
    Private Shared Function Answer(click As Action) As String
        Dim text As String = ""
        Dim watcher = Threading.Tasks.Task.Run(Sub()
                                                   For i As Integer = 1 To 100
                                                       Threading.Thread.Sleep(100)
                                                       Dim box As Form = App.Run(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name.Contains("MessageBox")))
                                                       If box IsNot Nothing Then
                                                           App.Run(Sub()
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
        App.Run(Sub() book.XData.Summary.FileName = file)
        Click("tsbFileSave")
        Assert.True(IO.File.Exists(file))
        App.Run(Sub() Assert.Equal("kept.vstz", book.Text))
        Click("tsbFileClose")
        Dim opened As frmBook = App.Run(Function() CType(App.Main.OpenDocument(file), frmBook))
        App.Run(Sub()
                    Assert.Equal(3.0, CDbl(opened.Book.ActiveSheet.Cells(2, 0).Value))
                    Assert.Equal("c", opened.Book.ActiveSheet.Cells(2, 1).Text)
                End Sub)
        Click("tsbFileClose")
    End Sub
End Class
