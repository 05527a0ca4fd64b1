Imports System.Reflection
Imports Infragistics.Win.UltraWinSpellChecker

''' <summary>Main window: dock layout, auto-correct lists, resources, options and panes.</summary>
Public Class MainWindowTests
    Private Shared Function Ancestor(Of T As Control)(c As Control) As T
        ' The walk starts with c itself and goes up through Parent; it gives Nothing when no
        ' ancestor has type T.
        Do While c IsNot Nothing AndAlso Not TypeOf c Is T
            c = c.Parent
        Loop
        Return CType(c, T)
    End Function

    <Fact>
    Public Sub DockedPanesLeaveTheMdiAreaMostOfTheWindow()
        App.Run(Sub()
                    With App.Main
                        ' Jobs run before may have moved a bottom pane (the program docks the web pane at the top when
                        ' R's connector is missing) or closed it: each goes back to the bottom.
                        For Each key In {"ErrorList", "CommandWindow", "CommandHistory", "BrowserWindow"}
                            .dockManager.ControlPanes(key).Dock(Infragistics.Win.UltraWinDock.DockedSide.Bottom)
                            .dockManager.ControlPanes(key).Closed = False
                        Next
                        Dim mdi = .Controls.OfType(Of MdiClient)().Single()
                        ' The MDI area must be more than half the client width and height; the
                        ' limits use integer division.
                        Assert.True(mdi.Height > .ClientSize.Height \ 2, "MDI area height " & mdi.Height)
                        Assert.True(mdi.Width > .ClientSize.Width \ 2, "MDI area width " & mdi.Width)
                        ' The bottom panes are tabs of one frame, project and properties one above the other.
                        Dim tabs = Ancestor(Of TabControl)(.pnlErrorList)
                        ' This check comes first because Assert.Same would also pass if both
                        ' ancestors were Nothing.
                        Assert.NotNull(tabs)
                        Assert.Same(tabs, Ancestor(Of TabControl)(.pnlCmdWindow))
                        Assert.Same(tabs, Ancestor(Of TabControl)(.pnlWeb))
                        Assert.True(.pnlProject.Height > 100 AndAlso .pnlProperty.Height > 100)
                        ' The project pane's container ends at or above the top of the property
                        ' pane's container, so the two are stacked.
                        Assert.True(.pnlProject.Parent.Bottom <= .pnlProperty.Parent.Top)
                        ' Showing a pane brings its tab forward.
                        .dockManager.ControlPanes("CommandHistory").Activate()
                        ' The selected tab is the page that holds the command history pane.
                        Assert.Same(Ancestor(Of TabPage)(.pnlCommandHistory), tabs.SelectedTab)
                    End With
                End Sub)
    End Sub

    <Fact>
    Public Sub TipOfDayShowsAtStartUntilTheUserUnticksIt()
        ' A new user has the TipOfDay option on: the tip opens with the main window, once that is shown and active.
        Threading.SpinWait.SpinUntil(Function() App.Run(Function() Application.OpenForms.OfType(Of frmTipOfDay)().Any(Function(f) f.Visible)), 10000)
        Dim caption = App.Run(Function()
                                  Dim tip = Application.OpenForms.OfType(Of frmTipOfDay)().Single(Function(f) f.Visible)
                                  Assert.True(tip.chkShowTip.Checked)
                                  ' The box is unticked before OK, so OK stores the choice.
                                  tip.chkShowTip.Checked = False
                                  Dim text = tip.grbTip.Text
                                  tip.OK_Button.PerformClick()
                                  Return text
                              End Function)
        ' The caption reads "Tip n of 12", with n from 1 to 12.
        Assert.Matches("^Tip ([1-9]|1[0-2]) of 12$", caption)
        Assert.Equal(0, App.Run(Function() OptionData.TipOfDay))
        ' From the ribbon the box shows the choice kept.
        Dim shown As Boolean = True
        App.Dialog(Of frmTipOfDay)(Sub() App.Click("tsbHelpTipOfDay"), Sub(d) shown = d.chkShowTip.Checked)
        Assert.False(shown)
    End Sub

    <Fact>
    Public Sub StartLoadsTheAutoCorrectListOfEachLanguage()
        App.Run(Sub()
                    With App.Main
                        ' The lists are indexed first by language and then by the misspelt word.
                        Assert.Equal("the", .AutoCorrections(LanguageType.EnglishUS)("teh"))
                        Assert.Equal("très", .AutoCorrections(LanguageType.French)("tres"))
                        Assert.Equal("für", .AutoCorrections(LanguageType.German)("fuer"))
                    End With
                End Sub)
    End Sub

    <Fact>
    Public Sub ResourcesReadBackAsTheProgramUsesThem()
        ' A tab-separated header list, split as the one-sample t dialog does.
        Dim headers = New List(Of String)(Split(XVST.mainres.GetString("tt.one"), ControlChars.Tab))
        ' The list splits into 12 fields, with "Mean" at index 1 and "p-value" at index 10.
        Assert.Equal(12, headers.Count)
        Assert.Equal("Mean", headers(1))
        Assert.Equal("p-value", headers(10))
        ' A placeholder replaced as the ribbon's tooltip code does.
        Assert.Equal("Insert a column of type Text", XVST.mainres.GetString("column.insert").Replace("\x", "Text"))
        ' An R function sourced at R's start: rowPercents of [[1,2],[3,4]] (Rscript: 33.3 66.7 / 42.9 57.1).
        App.Run(Sub()
                    Assert.True(VST.RActivated())
                    ' matrix(c(1,3,2,4),2) fills by column, giving rows 1,2 and 3,4; as.vector
                    ' flattens column by column, so the values come in pairs per column:
                    ' 33.3/42.9, 66.7/57.1, then 100/100 and the row sums 3 and 7.
                    Dim r = VST.VSTRConnector.Evaluate("as.vector(rowPercents(matrix(c(1,3,2,4),2))[, 1:4])")
                    Dim v = CType(r, Array).Cast(Of Object)().Select(Function(o) CDbl(o)).ToArray()
                    Dim expected = {33.3, 42.9, 66.7, 57.1, 100, 100, 3, 7}
                    Assert.Equal(expected.Length, v.Length)
                    For i = 0 To v.Length - 1
                        ' Six decimal places suffice because the values come back rounded to one
                        ' decimal.
                        Assert.Equal(expected(i), v(i), 6)
                    Next
                End Sub)
    End Sub
    ''' <summary>Runs a method of the main window that only the window itself calls.</summary>
    Private Shared Sub Internal(name As String)
        ' GetMethod with NonPublic and Instance finds a private instance method; if the name is
        ' wrong it returns Nothing and Invoke throws a NullReferenceException.
        App.Run(Sub() GetType(frmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App.Main, Nothing))
    End Sub

    ''' <summary>Clicks a ribbon tool and returns the modal dialog it shows, left open (its modal loop runs).</summary>
    Private Shared Function Shown(Of T As Form)(key As String) As T
        ' The click is queued with BeginInvoke rather than run through App.Run, because it does
        ' not return until the modal dialog closes.
        App.Main.BeginInvoke(New MethodInvoker(Sub() App.Click(key)))
        ' The loop polls 100 times at 100 ms, about 10 seconds, before timing out.
        For i As Integer = 1 To 100
            ' Visible and Modal skip hidden or modeless forms of the same type.
            Dim d = App.Run(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal))
            If d IsNot Nothing Then Return d
            Threading.Thread.Sleep(100)
        Next
        Throw New TimeoutException(GetType(T).Name)
    End Function

    <Fact>
    Public Sub OptionsOkAppliesTheSettingKeptInTheRegistry()
        Dim before As Boolean = App.Run(Function() OptionData.AutoAdvance)
        ' The handle is kept so the test can check later that the main window was not recreated.
        Dim handle As IntPtr = App.Run(Function() App.Main.Handle)
        ' A tip of the day closed before (its web browser gone) leaves the dialogs opening.
        Dim tip = Shown(Of frmTipOfDay)("tsbHelpTipOfDay")
        App.Run(Sub() tip.OK_Button.PerformClick())
        Dim d = Shown(Of frmOptions)("tsbFileOptions")
        App.Run(Sub() d.chkAutoAdvance.Checked = Not before)
        ' OK, closing the box that tells of a language changed (from Mono's invariant culture).
        App.Main.BeginInvoke(New MethodInvoker(Sub() d.OK_Button.PerformClick()))
        For i As Integer = 1 To 100
            Threading.Thread.Sleep(100)
            ' The loop stops once the options dialog is gone; each pass closes any open message
            ' box, found by its type name, and ToList runs before closing because closing changes
            ' OpenForms.
            If Not App.Run(Function() d.Visible) Then Exit For
            App.Run(Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList().ForEach(Sub(f) f.Close()))
        Next
        Assert.Equal(Not before, App.Run(Function() OptionData.AutoAdvance))
        ' Stored at closing, read back at the next start.
        Internal("SetOptions")
        App.Run(Sub() OptionData.AutoAdvance = before)
        Internal("GetOptions")
        Assert.Equal(Not before, App.Run(Function() OptionData.AutoAdvance))
        App.Run(Sub() OptionData.AutoAdvance = before)
        ' The main window is the same and still runs its commands.
        Assert.Equal(handle, App.Run(Function() App.Main.Handle))
        Dim books As Integer = App.Run(Function() App.Main.MdiChildren.Length)
        App.Run(Sub() App.Click("tsbFileNew"))
        ' A new book adds exactly one MDI child.
        Assert.Equal(books + 1, App.Run(Function() App.Main.MdiChildren.Length))
        App.Run(Sub() App.Main.ActiveMdiChild.Close())
    End Sub

    <Fact>
    Public Sub AutoCorrectEntryAddedInTheOptionsIsKept()
        Dim d = Shown(Of frmOptions)("tsbFileOptions")
        ' Activating the Spelling item makes cmdOptions open the auto-correct dialog.
        App.Run(Sub() d.exbOptionsTree.ActiveItem = d.exbOptionsTree.Groups(0).Items("Spelling"))
        Assert.Equal("frmAutoCorrect", App.Dialog(Of frmAutoCorrect)(Sub() d.cmdOptions.PerformClick(),
                                                                    Sub(a)
                                                                        ' Each box is focused before it is filled, as typing
                                                                        ' into it would do.
                                                                        a.txtBadWord.Focus()
                                                                        a.txtBadWord.Text = "qwhich"
                                                                        a.txtGoodWord.Focus()
                                                                        a.txtGoodWord.Text = "which"
                                                                        a.cmdAdd.PerformClick()
                                                                        a.OK_Button.PerformClick()
                                                                    End Sub))
        ' Cancel on the options dialog; the entry was already kept by the auto-correct dialog's
        ' OK.
        App.Run(Sub() d.Cancel_Button.PerformClick())
        ' Saved at closing into the user's file, loaded again at start.
        Internal("SaveAutoCorrections")
        ' Emptying the list in memory between saving and loading means the entry can only come
        ' back from the file.
        App.Run(Sub() App.Main.AutoCorrections(LanguageType.EnglishUS).Clear())
        Internal("LoadAutoCorrections")
        Assert.Equal("which", App.Run(Function() App.Main.AutoCorrections(LanguageType.EnglishUS)("qwhich")))
    End Sub

    <Fact>
    Public Sub ValidationOptionsAreReadBackEachIntoItsOwnField()
        Dim kept = App.Run(Function() OptionData)
        ' The alternating pattern makes any two fields read into each other's place show up in the
        ' result.
        Dim stored = {True, False, True, False, True, False}
        Dim setAll = Sub(v As Boolean())
                         OptionData.ValidationRequired = v(0) : OptionData.ValidationList = v(1) : OptionData.ValidationUnique = v(2)
                         OptionData.ValidationAutoComplet = v(3) : OptionData.ValidationDisallow = v(4) : OptionData.ValidationAutoAdd = v(5)
                     End Sub
        App.Run(Sub() setAll(stored))
        Internal("SetOptions")
        ' The fields are inverted in memory, so only values read back from storage can match
        ' stored.
        App.Run(Sub() setAll(stored.Select(Function(b) Not b).ToArray()))
        Internal("GetOptions")
        Dim read = App.Run(Function() {OptionData.ValidationRequired, OptionData.ValidationList, OptionData.ValidationUnique,
                                       OptionData.ValidationAutoComplet, OptionData.ValidationDisallow, OptionData.ValidationAutoAdd})
        ' Options are restored and stored again before the assertion, so a failure leaves them as
        ' they were.
        App.Run(Sub() OptionData = kept)
        Internal("SetOptions")
        Assert.Equal(stored, read)
    End Sub

    <Fact>
    Public Sub OptionsShowAnOtherImportCaseDelimiterInItsTextBox()
        Dim kept = App.Run(Function() OptionData.TextImportCaseDelimiter)
        ' "|" is none of the listed choices, so the dialog should fall back to Others and show the
        ' character in the text box.
        App.Run(Sub() OptionData.TextImportCaseDelimiter = "|")
        Dim d = Shown(Of frmOptions)("tsbFileOptions")
        Dim seen = App.Run(Function() {d.rdbImportDelimiterCaseOthers.Checked.ToString(), d.txtImportDelimiterCaseOthers.Text, d.rdbImportDelimiterCaseOthers.Text})
        ' The dialog is cancelled and the option restored before the assertion, so a failure
        ' leaves neither changed.
        App.Run(Sub() d.Cancel_Button.PerformClick())
        App.Run(Sub() OptionData.TextImportCaseDelimiter = kept)
        Assert.Equal({"True", "|", "Others"}, seen)
    End Sub

    <Fact>
    Public Sub ProjectFormatListsTheColumnsAndSetsTheView()
        Dim listed As Integer = 0
        App.Dialog(Of frmProjectFormat)(Sub() App.Click("tsbProjectFormat"),
                                        Sub(d)
                                            listed = d.lstDetails.Items.Count
                                            d.rdbViewIconList.Checked = True
                                            d.OK_Button.PerformClick()
                                        End Sub)
        ' Four entries are expected in the details list; the icon-list choice sets the project
        ' list to List style.
        Assert.Equal(4, listed)
        Assert.Equal(Infragistics.Win.UltraWinListView.UltraListViewStyle.List, App.Run(Function() App.Main.lvwProject.View))
    End Sub

    <Fact>
    Public Sub NewItemCreatesTheChosenDocumentShownInThePropertyGrid()
        App.Dialog(Of frmNewItem)(Sub() App.Click("tsbFileNewItem"),
                                  Sub(d)
                                      d.lvwItem.Items("DataReport").Activate()
                                      d.OK_Button.PerformClick()
                                  End Sub)
        App.Run(Sub()
                    ' IsType fails if the active child is not a report; the property grid must
                    ' show that report's Report object.
                    Dim report = Assert.IsType(Of frmReport)(App.Main.ActiveMdiChild)
                    Assert.Same(report.Report, App.Main.PropertyGrid.SelectedObject)
                    report.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ZoomSetsTheActiveBooksZoomWhileTheWebPaneShows()
        App.Run(Sub()
                    App.Click("tsbFileNew")
                    ' Activating the web pane creates the browser's handle, so the zoom is tested
                    ' while the pane is shown.
                    App.Main.dockManager.ControlPanes("BrowserWindow").Activate()
                    Assert.True(App.Main.brwWebBrowser.IsHandleCreated)
                End Sub)
        Dim errors As Integer = App.Run(Function() App.Main.lvwErrorList.Items.Count)
        App.Dialog(Of frmZoom)(Sub() App.Click("tsbViewZoom"),
                               Sub(d)
                                   ' Choice 1 gives a zoom factor of 1.5, as checked below.
                                   d.optZoomFactor.CheckedIndex = 1
                                   d.OK_Button.PerformClick()
                               End Sub)
        App.Run(Sub()
                    Assert.Equal(1.5F, App.Main.ActiveData.Book.ActiveSheet.ZoomFactor)
                    ' Zooming must not add entries to the error list.
                    Assert.Equal(errors, App.Main.lvwErrorList.Items.Count)
                    App.Main.ActiveMdiChild.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ProjectTreeSheetNodeListsItsColumns()
        ' Disposing the StatsTests instance closes the windows opened inside the block.
        Using New StatsTests
            StatsTests.NewBook({1, 2})
            Dim errors As Integer = App.Run(Function() App.Main.lvwErrorList.Items.Count)
            App.Run(Sub()
                        ' The first child of the last book node is selected, so the project list
                        ' shows that sheet's columns, the first being x1.
                        CType(App.Main.tvwProject.Nodes("Book").Nodes.Cast(Of Object).Last(), Infragistics.Win.UltraWinTree.UltraTreeNode).Nodes(0).Selected = True
                        Assert.Equal("x1", App.Main.lvwProject.Items(0).Value)
                        Assert.Equal(errors, App.Main.lvwErrorList.Items.Count)
                    End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ProjectListRenamesAVectorAndAMatrixTwice()
        Using New StatsTests
            StatsTests.NewBook({1, 2})
            App.Run(Sub()
                        ' The vector and the matrix are keyed kv and km in the book, with shown
                        ' texts v and m.
                        App.Main.ActiveData.XData.Vectors("kv") = New DataVector("kv", "v", New CenterSpace.NMath.Core.DoubleVector(1, 2))
                        App.Main.ActiveData.XData.Matrices("km") = New DataMatrix("km", "m", New CenterSpace.NMath.Core.DoubleMatrix(2, 2))
                        Dim book = CType(App.Main.tvwProject.Nodes("Book").Nodes.Cast(Of Object).Last(), Infragistics.Win.UltraWinTree.UltraTreeNode)
                        Dim lvw As ListView = App.Main.lvwProject
                        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                        For Each n In {"Vectors", "Matrices"}
                            ' Selecting the tree node lists its items; the one just added is at
                            ' index 0.
                            book.Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode).First(Function(x) x.Text = n).Selected = True
                            lvw.Items(0).Selected = True
                            ' Renamed twice the way the list's label edit does it: the second edit is let in and lands.
                            For Each name In {"a", "b"}
                                Dim entering As New LabelEditEventArgs(0)
                                ' OnBeforeLabelEdit and OnAfterLabelEdit are protected members of
                                ' ListView, so they are reached through reflection to raise the
                                ' events that a label edit raises.
                                GetType(ListView).GetMethod("OnBeforeLabelEdit", flags).Invoke(lvw, {entering})
                                Assert.False(entering.CancelEdit)
                                ' The new name joins the letter and the node text, so it is
                                ' "aVectors" and then "bVectors".
                                GetType(ListView).GetMethod("OnAfterLabelEdit", flags).Invoke(lvw, {New LabelEditEventArgs(0, name & n)})
                            Next
                            Assert.Equal("b" & n, App.Main.lvwProject.Items(0).Value)
                        Next
                        ' The keys stay kv and km while the shown texts change.
                        Assert.Equal("bVectors", App.Main.ActiveData.XData.Vectors("kv").Text)
                        Assert.Equal("bMatrices", App.Main.ActiveData.XData.Matrices("km").Text)
                    End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ViewButtonUncheckedClosesItsPaneAndStaysUnchecked()
        App.Run(Sub()
                    With App.Main
                        Dim tool = CType(.tlbManager.Tools("tsbViewCommandHistory"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                        ' The pane is opened first, so the button starts from a shown pane.
                        .ShowPanes(.pnlCommandHistory, True)
                        ' A click on the checked button unchecks it, then runs the tool's click.
                        tool.Checked = False
                        App.Click("tsbViewCommandHistory")
                        Assert.False(tool.Checked)
                        Assert.True(.dockManager.ControlPanes(.pnlCommandHistory).Closed)
                        ' Checking the button and clicking again reopens the pane.
                        tool.Checked = True
                        App.Click("tsbViewCommandHistory")
                        Assert.False(.dockManager.ControlPanes(.pnlCommandHistory).Closed)
                    End With
                End Sub)
    End Sub

    <Fact>
    Public Sub FormulaBarEditGoesToTheActiveDataGrid()
        Using New StatsTests
            App.Run(Sub()
                        Dim g = CType(App.Main.Create(New frmGrid, DocumentClass.Grid, True, ""), frmGrid)
                        g.Grid.Rows.Count = 2
                        g.Grid.Cols.Count = 2
                        ' The selected cell (1,1) is where the formula bar's text goes.
                        g.Grid.Select(1, 1)
                        App.Main.txtFormulaGrid.Text = "42"
                        Assert.Equal("42", g.Grid.GetDataDisplay(1, 1))
                    End Sub)
        End Using
    End Sub
End Class
