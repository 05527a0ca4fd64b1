''' <summary>
''' Checks the main window after startup: it is an MDI container with a Statistics ribbon tab, the
''' CommandWindow pane is in view, a data book named from Book1 is present, and there is no license
''' failure. Then it checks that the ribbon's rename command opens frmSheetName.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensWithRibbonPanesAndAnEmptyDataBook()
        App.Run(Sub()
                    With App.Main
                        Assert.True(.IsMdiContainer)
                        Assert.True(.tlbManager.Ribbon.Tabs.Exists("Statistics"))
                        Assert.True(.dockManager.ControlPanes("CommandWindow").IsInView)
                        Assert.NotNull(.ActiveData)
                        Assert.Contains(.MdiChildren.OfType(Of frmBook)(), Function(b) b.Text.StartsWith("Book1"))
                        Assert.False(VSTLicenseFailed)
                    End With
                End Sub)
    End Sub

    <Fact>
    Public Sub RibbonCommandOpensItsDialogOnTheActiveBook()
        Assert.Equal("frmSheetName", App.Dialog(Of frmSheetName)(Sub() App.Click("tsbSheetRename")))
    End Sub
End Class
