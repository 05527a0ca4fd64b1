Imports System.Reflection
Imports FarPoint.Win.Spread

''' <summary>Sheets as the user works them: undo and redo, go to, the cell reference box, the sheet name box.</summary>
Public Class SheetTests
    ''' <summary>
    ''' Each test ends here. The book is first marked unchanged, so the close acts on a book with no
    ''' pending changes. tsbFileClose acts on the active window, which is why the two-book test
    ''' activates each book before closing it.
    ''' </summary>
    Private Shared Sub Close(book As frmBook)
        App.Run(Sub()
                    book.SetChange(False)
                    App.Click("tsbFileClose")
                End Sub)
    End Sub

    <Fact>
    Public Sub RedoIsOfferedAfterAnUndoAndRedoesIt()
        ' The first sheet of BookTests.NewBook holds 1 a, 2 b and 3 c in rows 0 to 2, as the
        ' asserts in this class read it. Cutting cell (1, 0) empties its "2". Undo restores it and
        ' enables redo. Redo empties it again, disables redo and leaves undo on.
        Dim book = BookTests.NewBook()
        App.Run(Sub()
                    Dim sheet As SheetView = book.Book.ActiveSheet
                    sheet.SetActiveCell(1, 0)
                    App.Click("tsbEditCut")
                    App.Click("tsbEditUndo")
                    Assert.Equal("2", sheet.Cells(1, 0).Text)
                    Assert.True(App.Main.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled)
                    App.Click("tsbEditRedo")
                    Assert.Equal("", sheet.Cells(1, 0).Text)
                    Assert.False(App.Main.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled)
                    Assert.True(App.Main.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled)
                End Sub)
        Close(book)
    End Sub

    <Fact>
    Public Sub GoToTakesTheTypedRow()
        Dim book = BookTests.NewBook()
        ' The cursor starts at (5, 4), away from the target, so the jump can be seen.
        App.Run(Sub() book.Book.ActiveSheet.SetActiveCell(5, 4))
        Assert.Equal("frmGoto", App.Dialog(Of frmGoto)(Sub() App.Click("tsbEditGoto"),
            Sub(dlg)
                dlg.cboColumn.SelectedIndex = 0
                ' Case number "3" in column index 0 lands on zero-based row 2, checked as {2, 0}
                ' below. App.Dialog returns the type name of the dialog that opened.
                dlg.txtCaseNumber.Text = "3"
                dlg.OK_Button.PerformClick()
            End Sub))
        App.Run(Sub() Assert.Equal({2, 0}, {book.Book.ActiveSheet.ActiveRowIndex, book.Book.ActiveSheet.ActiveColumnIndex}))
        Close(book)
    End Sub

    <Fact>
    Public Sub CellReferenceBoxNamesTheChosenCell()
        Dim book = BookTests.NewBook()
        App.Run(Sub()
                    ' Zero-based row 2 and column 1 read as column B, row 3, so "B3". The label is
                    ' refreshed directly, not through a click.
                    book.Book.ActiveSheet.SetActiveCell(2, 1)
                    book.UpdateCellRefLabel(book.Book.ActiveSheet)
                    Assert.Equal("B3", App.Main.txtFormulaCellRef.Text)
                End Sub)
        Close(book)
    End Sub

    <Fact>
    Public Sub SheetNameTypedInTheDataTabRenamesTheSheet()
        Dim book = BookTests.NewBook()
        App.Run(Sub()
                    ' The book is marked unchanged here, so the trailing "*" checked below can
                    ' only come from the rename. OnKeyDown is protected, so it is reached through
                    ' reflection.
                    book.SetChange(False)
                    ' The user moves to a cell first, which leaves that cell as the selection the box reads.
                    GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(book.Book, {New KeyEventArgs(Keys.Down)})
                    Dim data = App.Main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = "Data")
                    data.ShowDropDown()
                    ' The Data menu's text box shows the active sheet's current name, "Sheet1",
                    ' which is how it is found.
                    Dim box = data.DropDownItems.OfType(Of ToolStripTextBox)().Single(Function(t) t.Text = "Sheet1")
                    box.Select()
                    box.Text = "Scores"
                    ' Return as the open menu gets it, before the box.
                    GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box.Owner, {New PreviewKeyDownEventArgs(Keys.Enter)})
                    data.HideDropDown()
                    Assert.Equal("Scores", book.Book.ActiveSheet.SheetName)
                    Assert.EndsWith("*", book.Text)
                End Sub)
        Close(book)
    End Sub

    <Fact>
    Public Sub SheetMoveWithCopyIntoANewBookLeavesTheSheetAndShowsItsCellsInTheNewBook()
        Dim book = BookTests.NewBook()
        ' The original sheet object is kept so the checks after the move can test identity, not
        ' only contents.
        Dim sheet As SheetView = App.Run(Function() book.Book.ActiveSheet)
        App.Dialog(Of frmSheetMove)(Sub() App.Click("tsbSheetMove"),
                                    Sub(dlg)
                                        dlg.chkCopy.Checked = True
                                        ' The last entry of the book list is chosen. The asserts
                                        ' show the copy ends up in a book other than the source.
                                        dlg.cboBook.SelectedItem = dlg.cboBook.Items(dlg.cboBook.Items.Count - 1)
                                        dlg.OK_Button.PerformClick()
                                    End Sub)
        Dim copy = App.Run(Function() App.Main.ActiveData)
        App.Run(Sub()
                    Assert.NotSame(book, copy)
                    Assert.Same(sheet, book.Book.Sheets.Cast(Of SheetView).Single(Function(s) s.SheetName = "Sheet1"))
                    ' The lambda reads rows 0 to 2 across columns 0 to 1, giving "1 a 2 b 3 c" for
                    ' the sheet.
                    Dim cells = Function(s As SheetView) String.Join(" ", From r In {0, 1, 2}, c In {0, 1} Select s.Cells(r, c).Text)
                    Dim shown As SheetView = copy.Book.Sheets.Cast(Of SheetView).Single()
                    Assert.Equal("1 a 2 b 3 c", cells(sheet))
                    Assert.Equal("1 a 2 b 3 c", cells(shown))
                    ' Writing 9 into the copy leaves the source cell at "1", so the copy does not
                    ' share cells with the original.
                    shown.Cells(0, 0).Value = 9
                    Assert.Equal("1", sheet.Cells(0, 0).Text)
                End Sub)
        ' After the move the copy is the active book, so it is closed first.
        Close(copy)
        Close(book)
    End Sub

    <Fact>
    Public Sub SheetRenameToANameOfAnotherSheetKeepsTheDialogOpenAndBothNames()
        Dim book = BookTests.NewBook()
        App.Run(Sub()
                    ' Sheet 0 becomes "Weights" and sheet 1 is made active. The rename then
                    ' targets Sheet2 with a name already taken.
                    book.Book.Sheets(0).SheetName = "Weights"
                    book.Book.ActiveSheetIndex = 1
                End Sub)
        Dim open As Boolean, selected As String = Nothing
        App.Dialog(Of frmSheetName)(Sub() App.Click("tsbSheetRename"),
            Sub(dlg)
                dlg.txtName.Text = "Weights"
                dlg.OK_Button.PerformClick()
                ' These values are read inside the callback while the dialog is still up. Cancel
                ' then closes it so App.Dialog can return.
                open = dlg.Visible
                selected = dlg.txtName.SelectedText
                dlg.Cancel_Button.PerformClick()
            End Sub)
        Assert.True(open)
        Assert.Equal("Weights", selected)
        App.Run(Sub() Assert.Equal({"Weights", "Sheet2"}, {book.Book.Sheets(0).SheetName, book.Book.Sheets(1).SheetName}))
        Close(book)
    End Sub

    <Fact>
    Public Sub SheetTransposedOntoItselfTurnsItsColumnsIntoRowsInPlace()
        Dim book = BookTests.NewBook()
        Dim sheet As SheetView = App.Run(Function() book.Book.ActiveSheet)
        App.Dialog(Of frmSheetTranspose)(Sub() App.Click("tsbSheetTranspose"),
                                         Sub(dlg)
                                             ' Item 0 is the sheet itself, so the transpose writes
                                             ' back in place. The former column 0 (1, 2, 3)
                                             ' becomes row 0.
                                             dlg.cboSheet.SelectedItem = dlg.cboSheet.Items(0)
                                             dlg.OK_Button.PerformClick()
                                         End Sub)
        App.Run(Sub()
                    Assert.Equal("1 2 3 a b c", String.Join(" ", From r In {0, 1}, c In {0, 1, 2} Select sheet.Cells(r, c).Text))
                    Assert.Same(sheet, book.Book.Sheets(0))
                End Sub)
        Close(book)
    End Sub

    <Fact>
    Public Sub CaseMoveOneRowDownKeepsTheBlockAndSelectsIt()
        Dim book = BookTests.NewBook(5)
        App.Dialog(Of frmRowCopy)(Sub() App.Click("tsbCaseMove"),
                                  Sub(dlg)
                                      dlg.txtRow.Value = 1
                                      dlg.txtRow2.Value = 2
                                      dlg.txtTo.Value = 1
                                      dlg.OK_Button.PerformClick()
                                  End Sub)
        App.Run(Sub()
                    Dim sheet As SheetView = book.Book.ActiveSheet
                    ' Rows 1-2 land on rows 2-3 (over the 3), and the emptied row 1 goes.
                    Assert.Equal({"1", "2", "4", "5"}, {0, 1, 2, 3}.Select(Function(r) sheet.Cells(r, 0).Text))
                    ' The active row 0 is the row holding "1", the moved block's first value.
                    Assert.Equal(0, sheet.ActiveRowIndex)
                End Sub)
        Close(book)
    End Sub

    <Fact>
    Public Sub SheetMergeIntoAnExistingSheetKeepsTheBooksSheets()
        Dim book = BookTests.NewBook()
        ' The sheets are kept as an array, so the merge can be checked to have kept the same sheet
        ' objects in the same order.
        Dim sheets = App.Run(Function() book.Book.Sheets.Cast(Of SheetView).ToArray())
        App.Dialog(Of frmSheetMerge)(Sub() App.Click("tsbSheetMerge"),
                                     Sub(dlg)
                                         dlg.lvwSheet1.SelectedItems.Add(dlg.lvwSheet1.Items(0))
                                         dlg.lvwSheet2.SelectedItems.Add(dlg.lvwSheet2.Items(0))
                                         dlg.cboSheet.SelectedItem = dlg.cboSheet.Items(0)
                                         dlg.OK_Button.PerformClick()
                                     End Sub)
        App.Run(Sub()
                    Assert.Equal(sheets, book.Book.Sheets.Cast(Of SheetView).ToArray())
                    ' Sheet 0 had data in columns 0 and 1, so the merged column lands in column 2.
                    ' Its row 2 holds the same "3" as column 0.
                    Assert.Equal({"3", "3"}, {sheets(0).Cells(2, 0).Text, sheets(0).Cells(2, 2).Text})
                End Sub)
        Close(book)
    End Sub

    <Fact>
    Public Sub SheetMovedToTheEndOfAnotherBookGetsAFreeName()
        Dim target = BookTests.NewBook()
        Dim book = BookTests.NewBook()
        App.Dialog(Of frmSheetMove)(Sub() App.Click("tsbSheetMove"),
                                    Sub(dlg)
                                        ' Both books are new, so the target is matched by the
                                        ' DataValue object, not by text.
                                        dlg.cboBook.SelectedItem = dlg.cboBook.Items.Cast(Of Infragistics.Win.ValueListItem).First(Function(i) i.DataValue Is target)
                                        dlg.lvwSheets.SelectedItems.Add(dlg.lvwSheets.Items(dlg.lvwSheets.Items.Count - 1), True)
                                        dlg.OK_Button.PerformClick()
                                    End Sub)
        App.Run(Sub()
                    ' The names are lowercased so that names differing only in case count as a
                    ' clash. The distinct count must equal the total.
                    Dim names = target.Book.Sheets.Cast(Of SheetView).Select(Function(s) s.SheetName.ToLower).ToArray()
                    Assert.Equal(names.Length, names.Distinct.Count)
                End Sub)
        App.Run(Sub() target.Activate())
        Close(target)
        App.Run(Sub() book.Activate())
        Close(book)
    End Sub
End Class
