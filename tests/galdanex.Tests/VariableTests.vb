Imports FarPoint.Win.Spread

''' <summary>Variables and sheets: move, auto-complete, validation, sheet move, group and ungroup.</summary>
Public Class VariableTests
    Inherits ClosesItsBooks

    <Fact>
    Public Sub VariableMoveKeepsTheMovedColumnsValuesAtItsNewPlace()
        ' The book has four columns x, y, g and z with two rows each, so each column's label and
        ' first value can be tracked through the move.
        Dim sheet As SheetView = ColumnTests.NewBook("x", New Object() {5.1, 4.9}, "y", New Object() {12.0, 15.0}, "g", New Object() {"a", "a"}, "z", New Object() {3.0, 7.0})
        App.Dialog(Of frmColumnMove)(Sub() App.Click("tsbVariableMove"),
                                     Sub(dlg)
                                         ' Picking the fourth entry in the combo box puts x
                                         ' between g and z, as the expected label order shows.
                                         dlg.cboColumn.SelectedItem = dlg.cboColumn.Items(3)
                                         dlg.OK_Button.PerformClick()
                                     End Sub)
        App.Run(Sub()
                    Assert.Equal({"y", "g", "x", "z"}, Enumerable.Range(0, 4).Select(Function(c) sheet.Columns(c).Label))
                    ' A fifth cell is also read and must be blank, which shows the move added no
                    ' extra column.
                    Assert.Equal({"12", "a", "5.1", "3", ""}, Enumerable.Range(0, 5).Select(Function(c) sheet.Cells(0, c).Text))
                End Sub)
    End Sub

    <Fact>
    Public Sub AutoCompleteListIsKeptWithoutAnError()
        Dim sheet As SheetView = ColumnTests.NewBook("g", New Object() {"apple"})
        App.Dialog(Of frmColumnAutoComplete)(Sub() App.Click("tsbVariableAutoComplete"),
                                             Sub(dlg)
                                                 ' The two entries are separated by vbCrLf, so the
                                                 ' dialog must split on line breaks to keep "apple"
                                                 ' and "pear" as two items.
                                                 dlg.txtList.Text = "apple" & vbCrLf & "pear"
                                                 dlg.OK_Button.PerformClick()
                                             End Sub)
        App.Run(Sub()
                    ' CType fails if the column's cell type is not an EditBaseCellType, so the
                    ' test also checks that the dialog set an editable cell type.
                    Dim cellType = CType(sheet.Columns(0).CellType, CellType.EditBaseCellType)
                    Assert.Equal({"apple", "pear"}, cellType.AutoCompleteCustomSource.Cast(Of String))
                End Sub)
    End Sub

    <Fact>
    Public Sub ValidationFindsTheValuesOutOfTheListAndSelectsThem()
        Dim sheet As SheetView = ColumnTests.NewBook("g", New Object() {"a", "c", "b", "d"})
        App.Run(Sub()
                    ' The VSTValidation in the column's Tag allows only "a" and "b", so rows 1
                    ' ("c") and 3 ("d") break the rule.
                    sheet.Columns(0).Tag = New VSTValidation With {.ItemList = New List(Of String) From {"a", "b"}}
                    ' The active cell starts at the top row, so the first value found out of the
                    ' list should be row 1.
                    sheet.SetActiveCell(0, 0)
                End Sub)
        Dim told As New List(Of String)
        App.Dialog(Of frmColumnValidate)(Sub() App.Click("tsbVariableValidate"),
                                         Sub(dlg)
                                             dlg.CheckBox1.Checked = True
                                             ' OutputTests.Answer collects the messages shown
                                             ' while OK runs, so the test can check their text
                                             ' after the dialog closes.
                                             told = OutputTests.Answer(Sub() dlg.OK_Button.PerformClick())
                                         End Sub)
        ' Two values break the rule, but only one message is expected.
        Assert.Equal({"The value is not in the list of column g."}, told)
        App.Run(Sub()
                    Assert.Equal(1, sheet.ActiveRowIndex)
                    ' Rows 0 to 4 are checked, one more than the data holds, so a selection beyond
                    ' the last value would also fail the test.
                    Assert.Equal({1, 3}, Enumerable.Range(0, 5).Where(Function(r) sheet.IsSelected(r, 0)))
                End Sub)
    End Sub

    <Fact>
    Public Sub SheetMoveToTheEndLeavesOneTabForTheSheet()
        ColumnTests.NewBook()
        Dim book As FpSpread = App.Run(Function()
                                           ' Sheets are inserted until there are three, whatever
                                           ' count the new book starts with.
                                           Do While App.Main.ActiveData.Book.Sheets.Count < 3
                                               App.Click("tsbSheetInsert")
                                           Loop
                                           ' The middle sheet is made active, and that is the
                                           ' sheet the move is expected to shift.
                                           App.Main.ActiveData.Book.ActiveSheetIndex = 1
                                           Return App.Main.ActiveData.Book
                                       End Function)
        ' Names are read before the move so the new order can be compared by name.
        Dim names As String() = App.Run(Function() book.Sheets.Cast(Of SheetView).Select(Function(s) s.SheetName).ToArray())
        App.Dialog(Of frmSheetMove)(Sub() App.Click("tsbSheetMove"),
                                    Sub(dlg)
                                        ' Choosing the last list entry moves the active middle
                                        ' sheet to the end, so the expected order becomes 0, 2, 1.
                                        dlg.lvwSheets.SelectedItems.Add(dlg.lvwSheets.Items(dlg.lvwSheets.Items.Count - 1), True)
                                        dlg.OK_Button.PerformClick()
                                    End Sub)
        App.Run(Sub() Assert.Equal({names(0), names(2), names(1)}, book.Sheets.Cast(Of SheetView).Select(Function(s) s.SheetName)))
    End Sub

    <Fact>
    Public Sub SheetGroupThenUngroupOfRowsTwoToFourChangesTheRowGroupsAndBack()
        Dim sheet As SheetView = ColumnTests.NewBook("x", New Object() {1.0, 2.0, 3.0, 4.0, 5.0})
        App.Run(Sub()
                    sheet.SetActiveCell(1, 0)
                    ' The -1 column arguments select whole rows 1 to 3, which the group dialog
                    ' should turn into one row group.
                    sheet.AddSelection(1, -1, 3, -1)
                End Sub)
        App.Dialog(Of frmSheetGroup)(Sub() App.Click("tsbSheetGroup"), Sub(dlg) dlg.OK_Button.PerformClick())
        App.Run(Sub()
                    Assert.Equal(1, sheet.GetRangeGroupLevels(True))
                    Assert.Equal({"1-3"}, sheet.GetRangeGroupInfo(1, True).Select(Function(g) g.Start & "-" & g.End))
                    ' Zero column levels shows that grouping rows did not add a column group too.
                    Assert.Equal(0, sheet.GetRangeGroupLevels(False))
                End Sub)
        App.Dialog(Of frmSheetUngroup)(Sub() App.Click("tsbSheetUngroup"), Sub(dlg) dlg.OK_Button.PerformClick())
        App.Run(Sub() Assert.Equal(0, sheet.GetRangeGroupLevels(True)))
    End Sub
End Class
