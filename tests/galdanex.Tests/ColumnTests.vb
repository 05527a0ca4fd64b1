Imports FarPoint.Win.Spread

''' <summary>Closes, without the save prompt, the books that a test opened, so the window is left as found.</summary>
Public MustInherit Class ClosesItsBooks
    Implements IDisposable
    ''' <summary>
    ''' Taken in the constructor, before the test body runs, so it holds exactly the windows that
    ''' were open beforehand; Dispose closes only those opened since.
    ''' </summary>
    Private ReadOnly before As Form() = App.Run(Function() App.Main.MdiChildren)

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Run(Sub()
                    ' Except drops the windows already open in before, and OfType keeps only
                    ' books, so reports, charts or other windows a test opened are left open here.
                    For Each book In App.Main.MdiChildren.Except(before).OfType(Of frmBook)()
                        ' The flag has to be set before Close, because any save question would
                        ' come up during Close itself.
                        book.mForceClosing = True
                        book.Close()
                    Next
                End Sub)
    End Sub
End Class

''' <summary>Variables, cases, sheets, vectors and matrices from the ribbon of a data book.</summary>
Public Class ColumnTests
    Inherits ClosesItsBooks
    ''' <summary>A new book whose first sheet holds the columns given (label, values).</summary>
    Friend Shared Function NewBook(ParamArray columns() As Object) As SheetView
        ' The click runs in its own App.Run, so the new book is the active data by the time the
        ' sheet is read below.
        App.Run(Sub() App.Click("tsbFileNew"))
        Return App.Run(Function()
                           Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                           ' The arguments alternate label and values; the integer division
                           ' ignores an odd trailing label. For example ("a", {1,2}, "b", {3,4,5})
                           ' gives c = 0 and 1: column 0 is labelled "a" with rows 0–1, and column
                           ' 1 is labelled "b" with rows 0–2.
                           For c As Integer = 0 To columns.Length \ 2 - 1
                               sheet.Columns(c).Label = CStr(columns(2 * c))
                               ' Any array converts to IList, so Double() works as given; a value
                               ' that is not a list throws InvalidCastException. Shorter lists
                               ' leave their lower cells empty.
                               Dim values As IList = CType(columns(2 * c + 1), IList)
                               For r As Integer = 0 To values.Count - 1
                                   sheet.Cells(r, c).Value = values(r)
                               Next
                           Next
                           ' The sheet object itself is returned so that tests can read it again
                           ' after later dialogs, which change it in place.
                           Return sheet
                       End Function)
    End Function

    <Fact>
    Public Sub StackThenUnstackGivesBackTheColumnsUnderTheirNames()
        ' The columns have unequal lengths, 2 and 3, so stacking gives 5 rows and unstacking
        ' leaves one cell empty.
        NewBook("a", New Double() {1, 2}, "b", New Double() {3, 4, 5})
        App.Dialog(Of frmColumnStack)(Sub() App.Click("tsbVariableStack"),
                                      Sub(dlg)
                                          ' Every listed column is selected, so both a and b are
                                          ' stacked.
                                          For Each item In dlg.lvwColumns.Items
                                              dlg.lvwColumns.SelectedItems.Add(item)
                                          Next
                                          dlg.cboSheet.Text = "stacked"
                                          dlg.cboStack.Text = "value"
                                          dlg.cboLevel.Text = "group"
                                          dlg.OK_Button.PerformClick()
                                      End Sub)
        ' The stacked result is read from the active sheet, which is the new sheet named
        ' "stacked".
        Dim stacked As SheetView = App.Run(Function() App.Main.ActiveData.Book.ActiveSheet)
        App.Run(Sub()
                    Assert.Equal({"stacked", "value", "group"}, {stacked.SheetName, stacked.Columns(0).Label, stacked.Columns(1).Label})
                    ' The values come column after column (a's 1 and 2, then b's 3, 4 and 5), and
                    ' the second column repeats each source label once per value.
                    Assert.Equal({"1", "2", "3", "4", "5"}, Enumerable.Range(0, 5).Select(Function(r) stacked.Cells(r, 0).Text))
                    Assert.Equal({"a", "a", "b", "b", "b"}, Enumerable.Range(0, 5).Select(Function(r) stacked.Cells(r, 1).Text))
                End Sub)
        ' Unstacking works on the active sheet, which is the stacked one.
        App.Dialog(Of frmColumnUnstack)(Sub() App.Click("tsbVariableUnstack"),
                                        Sub(dlg)
                                            dlg.cboColumn.SelectedIndex = 1
                                            dlg.cboSheet.Text = "unstacked"
                                            dlg.OK_Button.PerformClick()
                                        End Sub)
        App.Run(Sub()
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    Assert.Equal("unstacked", sheet.SheetName)
                    ' Keying by label makes the check independent of column order; ToDictionary
                    ' throws if two labels are equal. Each entry joins three rows with commas, so
                    ' an empty cell shows as an empty field.
                    Dim columns = Enumerable.Range(0, 2).ToDictionary(Function(c) sheet.Columns(c).Label, Function(c) String.Join(",", Enumerable.Range(0, 3).Select(Function(r) sheet.Cells(r, c).Text)))
                    ' "1,2," means group a fills two rows and its third row stays empty, while
                    ' group b fills all three; each new label joins the value column's name and
                    ' the level with "_".
                    Assert.Equal("1,2,", columns("value_a"))
                    Assert.Equal("3,4,5", columns("value_b"))
                End Sub)
    End Sub

    <Fact>
    Public Sub FormulaComputesANewColumnFromOthersByName()
        ' With x*2+y, row 0 gives 1*2+10 = 12, row 1 gives 2*2+20 = 24 and row 2 gives 3*2+30 =
        ' 36.
        Dim sheet As SheetView = NewBook("x", New Double() {1, 2, 3}, "y", New Double() {10, 20, 30})
        App.Dialog(Of frmFormula)(Sub() App.Click("tsbFormula"),
                                  Sub(dlg)
                                      dlg.txtFormula.Text = "x*2+y"
                                      dlg.cboColumn.Text = "z"
                                      dlg.OK_Button.PerformClick()
                                  End Sub)
        App.Run(Sub()
                    ' The new column z lands at index 2, the first one after x and y.
                    Assert.Equal("z", sheet.Columns(2).Label)
                    Assert.Equal({12.0, 24.0, 36.0}, Enumerable.Range(0, 3).Select(Function(r) CDbl(sheet.Cells(r, 2).Value)))
                End Sub)
    End Sub
    <Fact>
    Public Sub RecodeByCutPointsNamesHalfOpenIntervalsClosingTheLastAndLeavesValuesOutsideEmpty()
        ' The values sit below, on and above the cuts: 0.5 lies under the first cut, 1 is a lower
        ' bound, 2.9 is just under 3, 3 is a cut, 6 is the last cut and 7 lies beyond it.
        Dim sheet As SheetView = NewBook("x", New Double() {0.5, 1, 2.9, 3, 6, 7})
        App.Run(Sub() sheet.Columns(0).CellType = New CellType.NumberCellType)
        App.Dialog(Of frmRecode)(Sub() App.Click("tsbVariableRecode"),
                                 Sub(dlg)
                                     ' Any cut points the dialog opens with are removed one at a
                                     ' time from the top; the bound of 20 keeps the loop finite if
                                     ' a removal does not shrink the list.
                                     For i As Integer = 1 To 20
                                         If dlg.lstNum2CatCutPoint.Items.Count = 0 Then Exit For
                                         dlg.lstNum2CatCutPoint.SelectedIndex = 0
                                         dlg.cmdNum2CatRemoveCutPoint.PerformClick()
                                     Next
                                     ' Cuts at 1, 3 and 6 give two intervals, [1 ; 3[ and [3 ; 6].
                                     For Each cut As Double In {1, 3, 6}
                                         dlg.txtNum2CatCutPoint.Value = cut
                                         dlg.cmdNum2CatAddCutPoint.PerformClick()
                                     Next
                                     dlg.OK_Button.PerformClick()
                                 End Sub)
        App.Run(Sub()
                    Assert.Equal("C_x", sheet.Columns(1).Label)
                    ' 0.5 and 7 fall outside and stay empty; 1 and 2.9 go to [1 ; 3[; 3 goes to [3
                    ' ; 6], and so does 6, because the last interval is closed.
                    Assert.Equal({"", "[1 ; 3[", "[1 ; 3[", "[3 ; 6]", "[3 ; 6]", ""}, Enumerable.Range(0, 6).Select(Function(r) sheet.Cells(r, 1).Text))
                End Sub)
    End Sub
    <Fact>
    Public Sub AddCasesInsertsEmptyRowsBeforeTheGivenRow()
        Dim sheet As SheetView = NewBook("x", New Double() {1, 2, 3})
        ' The row count is taken before the dialog, because the sheet holds more rows than the
        ' three values; the check is that it grows by exactly the count given.
        Dim rows As Integer = App.Run(Function() sheet.RowCount)
        App.Dialog(Of frmRowAdd)(Sub() App.Click("tsbCaseAdd"),
                                 Sub(dlg)
                                     ' With 1 and 2, the two empty rows appear at indexes 1 and 2,
                                     ' and the values 2 and 3 move down to rows 3 and 4.
                                     dlg.txtAfter.Value = 1
                                     dlg.txtCount.Value = 2
                                     dlg.OK_Button.PerformClick()
                                 End Sub)
        App.Run(Sub()
                    Assert.Equal(rows + 2, sheet.RowCount)
                    Assert.Equal({"1", "", "", "2", "3"}, Enumerable.Range(0, 5).Select(Function(r) sheet.Cells(r, 0).Text))
                End Sub)
    End Sub

    <Fact>
    Public Sub ColumnCopiedToAVectorIsKeptInTheBookAndComputesItsNorm()
        NewBook("x", New Double() {1, 2, 3})
        App.Dialog(Of frmColumnCopyToVector)(Sub() App.Click("tsbVariableCopyToVector"),
                                             Sub(dlg)
                                                 dlg.cboVector.Text = "v"
                                                 dlg.OK_Button.PerformClick()
                                             End Sub)
        App.Dialog(Of frmVectorCompute)(Sub() App.Click("tsbVectorCompute"),
                                        Sub(dlg)
                                            ' Index 0 is the first vector listed; the vector v is
                                            ' the one made just before.
                                            dlg.cboVectorA.SelectedIndex = 0
                                            dlg.cboVector.Text = "norm"
                                            ' The choice at index 2 is checked below against the
                                            ' Euclidean norm, sqrt(14).
                                            dlg.rdbCompute.CheckedIndex = 2
                                            dlg.OK_Button.PerformClick()
                                        End Sub)
        App.Run(Sub()
                    ' Vectors are keyed by their shown text, each mapped to its table; the norm is
                    ' stored as a one-row table and read at Rows(0)(0).
                    Dim vectors = App.Main.ActiveData.XData.Vectors.Values.ToDictionary(Function(v) v.Text, Function(v) v.Table)
                    Assert.Equal({1.0, 2.0, 3.0}, vectors("v").Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))))
                    ' sqrt(1 + 4 + 9), from R: sqrt(sum((1:3)^2))
                    Assert.Equal(3.7416573867739413, CDbl(vectors("norm").Rows(0)(0)), 12)
                End Sub)
    End Sub
    <Fact>
    Public Sub SortSheetOrdersWholeRowsByTheCheckedColumnDescending()
        ' g has ties (2, 1, 2, 1) and y is all distinct, so the test can see whether whole rows
        ' move together.
        Dim sheet As SheetView = NewBook("g", New Double() {2, 1, 2, 1}, "y", New Double() {10, 20, 30, 40})
        App.Dialog(Of frmSheetSort)(Sub() App.Click("tsbSheetSort"),
                                    Sub(dlg)
                                        ' No column is ticked here, so the sort key is whatever
                                        ' the dialog starts with; the assertions show it is g, and
                                        ' index 1 gives descending order.
                                        dlg.rdbSortOrder.CheckedIndex = 1
                                        dlg.OK_Button.PerformClick()
                                    End Sub)
        App.Run(Sub()
                    Assert.Equal({"2", "2", "1", "1"}, Enumerable.Range(0, 4).Select(Function(r) sheet.Cells(r, 0).Text))
                    ' The rows with g = 2 carry y values 10 and 30; the order among tied rows is
                    ' not fixed, so both are sorted before the comparison.
                    Assert.Equal({"10", "30"}, Enumerable.Range(0, 2).Select(Function(r) sheet.Cells(r, 1).Text).OrderBy(Function(t) t))
                End Sub)
    End Sub
    <Fact>
    Public Sub FormulaKeepsAFunctionNameThatHoldsTheColumnsLetters()
        Dim sheet As SheetView = NewBook("x", New Double() {1, 2, 3})
        ' ParseFormula turns the column name x into the reference A1, while "exp", which also
        ' contains the letter x, has to stay as written.
        Assert.Equal("exp(A1)", App.Run(Function() VST.ParseFormula(sheet, "exp(x)")))
    End Sub

    <Fact>
    Public Sub AddVariableInsertsAtTheActiveColumnWhenTheListIsLeftAsOpened()
        Dim sheet As SheetView = NewBook("a", New Double() {1}, "b", New Double() {2}, "c", New Double() {3})
        ' The active cell is in column 1 (b), and the dialog is confirmed without touching its
        ' list.
        App.Run(Sub() sheet.SetActiveCell(0, 1))
        App.Dialog(Of frmColumnAdd)(Sub() App.Click("tsbVariableAdd"), Sub(dlg) dlg.OK_Button.PerformClick())
        ' An empty column is inserted at index 1, moving b and c one place right: 1, "", 2, 3.
        App.Run(Sub() Assert.Equal({"1", "", "2", "3"}, Enumerable.Range(0, 4).Select(Function(c) sheet.Cells(0, c).Text)))
    End Sub

    <Fact>
    Public Sub ColumnCopiedIntoAnExistingMatrixDropsIncompleteRowsWhenAsked()
        Dim sheet As SheetView = NewBook("x", New Double() {1, 2, 3})
        App.Dialog(Of frmColumnCopyToMatrix)(Sub() App.Click("tsbVariableCopyToMatrix"),
                                             Sub(dlg)
                                                 dlg.cboMatrix.Text = "m"
                                                 dlg.OK_Button.PerformClick()
                                             End Sub)
        ' Row 1 of x is emptied after the first copy made matrix m with three rows.
        App.Run(Sub() sheet.Cells(1, 0).Value = Nothing)
        App.Dialog(Of frmColumnCopyToMatrix)(Sub() App.Click("tsbVariableCopyToMatrix"),
                                             Sub(dlg)
                                                 ' Index 0 picks the matrix that already exists;
                                                 ' ticking chkCleanRows drops rows with an empty
                                                 ' cell, so 3 rows become 2.
                                                 dlg.cboMatrix.SelectedIndex = 0
                                                 dlg.chkCleanRows.Checked = True
                                                 dlg.OK_Button.PerformClick()
                                             End Sub)
        ' Single also checks that the second copy added no matrix beside m.
        App.Run(Sub() Assert.Equal(2, App.Main.ActiveData.XData.Matrices.Values.Single.Table.Rows.Count))
    End Sub

    <Fact>
    Public Sub TransposeNamesTheRowsAfterTheChosenColumns()
        NewBook("a", New Double() {1, 2}, "b", New Double() {3, 4}, "c", New Double() {5, 6})
        App.Dialog(Of frmColumnTranspose)(Sub() App.Click("tsbVariableTranspose"),
                                          Sub(dlg)
                                              ' The list may open with columns already chosen, so
                                              ' the selection is cleared before only c (item 2) is
                                              ' chosen.
                                              dlg.lvwColumns.SelectedItems.Clear()
                                              dlg.lvwColumns.SelectedItems.Add(dlg.lvwColumns.Items(2))
                                              dlg.chkColumnHeader.Checked = True
                                              dlg.cboSheet.Text = "t"
                                              dlg.OK_Button.PerformClick()
                                          End Sub)
        App.Run(Sub()
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    ' With the header option ticked, c's label becomes the first row header and
                    ' its values 5 and 6 run across the row.
                    Assert.Equal({"t", "c", "5", "6"}, {sheet.SheetName, sheet.RowHeader.Cells(0, 0).Text, sheet.Cells(0, 0).Text, sheet.Cells(0, 1).Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub DataTypeOpensWithTheActiveColumnChosen()
        Dim sheet As SheetView = NewBook("a", New Double() {1}, "b", New Double() {2}, "c", New Double() {3})
        ' The active cell is in column 2, which is c.
        App.Run(Sub() sheet.SetActiveCell(0, 2))
        Dim chosen As String() = Nothing
        ' The dialog is only read, never confirmed; chosen is filled through the closure.
        App.Dialog(Of frmDataType)(Sub() App.Click("tsbVariableDataType"),
                                   Sub(dlg) chosen = dlg.lvwColumns.SelectedItems.Cast(Of Infragistics.Win.UltraWinListView.UltraListViewItem).Select(Function(i) CStr(i.Value)).ToArray)
        Assert.Equal({"c"}, chosen)
    End Sub
End Class
