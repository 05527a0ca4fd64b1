Imports Infragistics.Win.UltraWinSpellChecker

''' <summary>Main window at start: dock layout, auto-correct lists, resources read back as the program reads them.</summary>
Public Class MainWindowTests
    Private Shared Function Ancestor(Of T As Control)(c As Control) As T
        Do While c IsNot Nothing AndAlso Not TypeOf c Is T
            c = c.Parent
        Loop
        Return CType(c, T)
    End Function

    <Fact>
    Public Sub DockedPanesLeaveTheMdiAreaMostOfTheWindow()
        App.Run(Sub()
                    With App.Main
                        Dim mdi = .Controls.OfType(Of MdiClient)().Single()
                        Assert.True(mdi.Height > .ClientSize.Height \ 2, "MDI area height " & mdi.Height)
                        Assert.True(mdi.Width > .ClientSize.Width \ 2, "MDI area width " & mdi.Width)
                        ' The bottom panes are tabs of one frame, project and properties one above the other.
                        Dim tabs = Ancestor(Of TabControl)(.pnlErrorList)
                        Assert.NotNull(tabs)
                        Assert.Same(tabs, Ancestor(Of TabControl)(.pnlCmdWindow))
                        Assert.Same(tabs, Ancestor(Of TabControl)(.pnlWeb))
                        Assert.True(.pnlProject.Height > 100 AndAlso .pnlProperty.Height > 100)
                        Assert.True(.pnlProject.Parent.Bottom <= .pnlProperty.Parent.Top)
                        ' Showing a pane brings its tab forward.
                        .dockManager.ControlPanes("CommandHistory").Activate()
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
                                  tip.chkShowTip.Checked = False
                                  Dim text = tip.grbTip.Text
                                  tip.OK_Button.PerformClick()
                                  Return text
                              End Function)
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
        Assert.Equal(12, headers.Count)
        Assert.Equal("Mean", headers(1))
        Assert.Equal("p-value", headers(10))
        ' A placeholder replaced as the ribbon's tooltip code does.
        Assert.Equal("Insert a column of type Text", XVST.mainres.GetString("column.insert").Replace("\x", "Text"))
        ' An R function sourced at R's start: rowPercents of [[1,2],[3,4]] (Rscript: 33.3 66.7 / 42.9 57.1).
        App.Run(Sub()
                    Assert.True(VST.RActivated())
                    Dim r = VST.VSTRConnector.Evaluate("as.vector(rowPercents(matrix(c(1,3,2,4),2))[, 1:4])")
                    Dim v = CType(r, Array).Cast(Of Object)().Select(Function(o) CDbl(o)).ToArray()
                    Dim expected = {33.3, 42.9, 66.7, 57.1, 100, 100, 3, 7}
                    Assert.Equal(expected.Length, v.Length)
                    For i = 0 To v.Length - 1
                        Assert.Equal(expected(i), v(i), 6)
                    Next
                End Sub)
    End Sub
End Class
