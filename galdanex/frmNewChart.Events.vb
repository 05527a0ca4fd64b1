' Runs a chart-type picker dialog. A tree of chart families (exbChartTree) drives a grouped view
' of chart buttons (exbChartListView), and focusing a button records the chosen family and
' variant. Control passes from the tree item to the list group with the same key, then to that
' group's leading button, and then to cmdArea_GotFocus, which splits the button's Tag into mGroup
' and mItem. While m_Loading is True the explorer bars can be populated; it is cleared on the
' first Activated, after which the cancelable handlers refuse structural changes. Double-clicking
' any chart button, or pressing OK, closes with DialogResult.OK and leaves the last focused choice
' in mGroup and mItem.
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class frmNewChart
    Inherits System.Windows.Forms.Form

#Region " Events "

    ''' <summary>
    ''' Only on the first activation does focus go to the Column button, so a choice exists before
    ''' the user acts. Clearing m_Loading here switches the cancel handlers below from allowing
    ''' changes to refusing them.
    ''' </summary>
    Private Sub frmNewChart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_Loading Then cmdBarColumn.Select()
        m_Loading = False
    End Sub
    Private Sub frmNewChart_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the standard "?" help-cursor mode. The topic is the active tree item's
        ' key plus "Charts.htm", so key "Pie" gives "PieCharts.htm". This needs an active item,
        ' which Load sets.
        e.Cancel = True
        ShowHelpTopic(Me, exbChartTree.ActiveItem.Key & "Charts.htm")
    End Sub
    Private Sub frmNewChart_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled keeps F1 from travelling further up the parent chain. The
        ' topic name follows the same rule as the help button.
        hlpevent.Handled = True
        ShowHelpTopic(Me, exbChartTree.ActiveItem.Key & "Charts.htm")
    End Sub
    Private Sub frmNewChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Activating the first item raises ActiveItemChanged, which brings the matching list group
        ' into view and activates it.
        exbChartTree.ActiveItem = exbChartTree.Groups(0).Items(0)
    End Sub

    Private Sub exbChartTree_ActiveItemChanged(ByVal sender As Object, ByVal e As ItemEventArgs) Handles exbChartTree.ActiveItemChanged
        Try
            ' Tree item keys must equal list view group keys. The group is scrolled into view and
            ' its header shown before it is made active, which raises ActiveGroupChanged. Any
            ' exception is logged through WriteLogMessages instead of being thrown.
            exbChartListView.Groups.Item(e.Item.Key).EnsureGroupInView()
            exbChartListView.Groups.Item(e.Item.Key).EnsureGroupHeaderInView()
            exbChartListView.Groups.Item(e.Item.Key).Active = True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        End Try
    End Sub

    Private Sub exbChartListView_ActiveGroupChanged(ByVal sender As Object, ByVal e As GroupEventArgs) Handles exbChartListView.ActiveGroupChanged
        Try
            ' Each family key selects its leading button, so "Stock" selects
            ' cmdStockBoxAndWhisker. A key not listed here selects nothing and leaves mGroup and
            ' mItem unchanged.
            Select Case e.Group.Key
                Case "Column"
                    cmdBarColumn.Select()
                Case "Line"
                    cmdLine.Select()
                Case "Pie"
                    cmdPie.Select()
                Case "Bar"
                    cmdBar.Select()
                Case "Area"
                    cmdArea.Select()
                Case "Doughnut"
                    cmdDoughnut.Select()
                Case "Step"
                    cmdStep.Select()
                Case "Scatter"
                    cmdScatterSymbols.Select()
                Case "Stock"
                    cmdStockBoxAndWhisker.Select()
                Case "Polar"
                    cmdPolarLines.Select()
                Case "Radar"
                    cmdRadarLines.Select()
                Case "Histogram"
                    cmdHistogram.Select()
            End Select
        Catch ex As Exception
            ' Errors here are logged with the same settings as in exbChartTree_ActiveItemChanged,
            ' so a failed selection does not break the dialog.
            WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        End Try
    End Sub
    Private Sub exbChartListView_GroupAdding(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableGroupEventArgs) Handles exbChartListView.GroupAdding
        ' During loading the change goes through; afterwards it beeps and is cancelled, so the
        ' list layout stays fixed. The three handlers below apply the same rule to collapsing
        ' groups, removing groups and removing tree items.
        If m_Loading Then Exit Sub
        Beep()
        e.Cancel = True
    End Sub
    Private Sub exbChartListView_GroupCollapsing(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableGroupEventArgs) Handles exbChartListView.GroupCollapsing
        If m_Loading Then Exit Sub
        Beep()
        e.Cancel = True
    End Sub
    Private Sub exbChartListView_GroupRemoving(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableGroupEventArgs) Handles exbChartListView.GroupRemoving
        If m_Loading Then Exit Sub
        Beep()
        e.Cancel = True
    End Sub
    Private Sub exbChartTree_ItemRemoving(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableItemEventArgs) Handles exbChartTree.ItemRemoving
        If m_Loading Then Exit Sub
        Beep()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' One handler serves every chart button. A double-click accepts the dialog with whatever
    ''' mGroup and mItem were last set to by cmdArea_GotFocus.
    ''' </summary>
    Private Sub cmdArea_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdBarColumn.DoubleClick, cmdBarColumnStacked100.DoubleClick, cmdBarColumnStacked.DoubleClick, _
    cmdLine.DoubleClick, cmdBarPyramidColumnStacked3D100.DoubleClick, cmdBarPyramidColumnStacked.DoubleClick, _
    cmdBarPyramidColumn.DoubleClick, cmdBarConeColumnStacked3D100.DoubleClick, cmdBarConeColumnStacked.DoubleClick, _
    cmdBarConeColumn.DoubleClick, cmdBarCylinderColumnStacked3D100.DoubleClick, cmdBarCylinderColumnStacked.DoubleClick, _
    cmdBarCylinderColumn.DoubleClick, cmdBarColumnStacked3D100.DoubleClick, cmdBarColumnStacked3D.DoubleClick, _
    cmdBarColumn3D.DoubleClick, cmdLineStacked3D.DoubleClick, cmdLine3D.DoubleClick, _
    cmdLineSymbolsStacked.DoubleClick, cmdLineSymbols.DoubleClick, cmdLineStacked.DoubleClick, _
    cmdPieStacked3D.DoubleClick, cmdPieExploded3D.DoubleClick, cmdPie3D.DoubleClick, _
    cmdPieStacked.DoubleClick, cmdPieExploded.DoubleClick, cmdPie.DoubleClick, _
    cmdBarPyramidStacked3D100.DoubleClick, cmdBarPyramidStacked.DoubleClick, cmdBarPyramid.DoubleClick, _
    cmdBarConeStacked3D100.DoubleClick, cmdBarConeStacked.DoubleClick, cmdBarCone.DoubleClick, _
    cmdBarCylinderStacked3D100.DoubleClick, cmdBarCylinderStacked.DoubleClick, cmdBarCylinder.DoubleClick, _
    cmdBarStacked3D100.DoubleClick, cmdBarStacked3D.DoubleClick, cmdBar3D.DoubleClick, _
    cmdBarStacked100.DoubleClick, cmdBarStacked.DoubleClick, cmdBar.DoubleClick, _
    cmdAreaStacked3D100.DoubleClick, cmdAreaStacked3D.DoubleClick, cmdArea3D.DoubleClick, _
    cmdAreaStacked100.DoubleClick, cmdAreaStacked.DoubleClick, cmdArea.DoubleClick, cmdStep3D.DoubleClick, _
    cmdStepSymbols.DoubleClick, cmdStep.DoubleClick, cmdDoughnut3DExploded.DoubleClick, _
    cmdDoughnut3D.DoubleClick, cmdDoughnutExploded.DoubleClick, cmdDoughnut.DoubleClick, _
    cmdStockHilo.DoubleClick, cmdStockErrorBars.DoubleClick, cmdStockBoxAndWhisker.DoubleClick, _
    cmdPolarSymbol.DoubleClick, cmdPolarLinesSymbol.DoubleClick, cmdPolarLines.DoubleClick, _
    cmdRadarFilled.DoubleClick, cmdRadarLinesSymbols.DoubleClick, cmdRadarLines.DoubleClick, _
    cmdHistogramFit.DoubleClick, cmdHistogram.DoubleClick, cmdDoughnutStacked.DoubleClick, _
    cmdScatterSymbols.DoubleClick, cmdScatterLinesSymbols.DoubleClick, cmdScatterLines.DoubleClick, _
    cmdScatterSmoothLines.DoubleClick, cmdScatterSmoothLinesSymbols.DoubleClick, _
    cmdScatterBubble.DoubleClick, cmdScatterBubbleLines.DoubleClick

        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()

    End Sub
    ''' <summary>
    ''' One handler records the selection for every chart button, so each button in this list needs
    ''' a Tag in the format described below.
    ''' </summary>
    Private Sub cmdArea_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdBarColumn.GotFocus, cmdBarColumnStacked100.GotFocus, cmdBarColumnStacked.GotFocus, _
    cmdLine.GotFocus, cmdBarPyramidColumnStacked3D100.GotFocus, cmdBarPyramidColumnStacked.GotFocus, _
    cmdBarPyramidColumn.GotFocus, cmdBarConeColumnStacked3D100.GotFocus, cmdBarConeColumnStacked.GotFocus, _
    cmdBarConeColumn.GotFocus, cmdBarCylinderColumnStacked3D100.GotFocus, cmdBarCylinderColumnStacked.GotFocus, _
    cmdBarCylinderColumn.GotFocus, cmdBarColumnStacked3D100.GotFocus, cmdBarColumnStacked3D.GotFocus, _
    cmdBarColumn3D.GotFocus, cmdLineStacked3D.GotFocus, cmdLine3D.GotFocus, _
    cmdLineSymbolsStacked.GotFocus, cmdLineSymbols.GotFocus, cmdLineStacked.GotFocus, _
    cmdPieStacked3D.GotFocus, cmdPieExploded3D.GotFocus, cmdPie3D.GotFocus, _
    cmdPieStacked.GotFocus, cmdPieExploded.GotFocus, cmdPie.GotFocus, _
    cmdBarPyramidStacked3D100.GotFocus, cmdBarPyramidStacked.GotFocus, cmdBarPyramid.GotFocus, _
    cmdBarConeStacked3D100.GotFocus, cmdBarConeStacked.GotFocus, cmdBarCone.GotFocus, _
    cmdBarCylinderStacked3D100.GotFocus, cmdBarCylinderStacked.GotFocus, cmdBarCylinder.GotFocus, _
    cmdBarStacked3D100.GotFocus, cmdBarStacked3D.GotFocus, cmdBar3D.GotFocus, _
    cmdBarStacked100.GotFocus, cmdBarStacked.GotFocus, cmdBar.GotFocus, _
    cmdAreaStacked3D100.GotFocus, cmdAreaStacked3D.GotFocus, cmdArea3D.GotFocus, _
    cmdAreaStacked100.GotFocus, cmdAreaStacked.GotFocus, cmdArea.GotFocus, cmdStep3D.GotFocus, _
    cmdStepSymbols.GotFocus, cmdStep.GotFocus, cmdDoughnut3DExploded.GotFocus, _
    cmdDoughnut3D.GotFocus, cmdDoughnutExploded.GotFocus, cmdDoughnut.GotFocus, _
    cmdStockHilo.GotFocus, cmdStockErrorBars.GotFocus, cmdStockBoxAndWhisker.GotFocus, _
    cmdPolarSymbol.GotFocus, cmdPolarLinesSymbol.GotFocus, cmdPolarLines.GotFocus, _
    cmdRadarFilled.GotFocus, cmdRadarLinesSymbols.GotFocus, cmdRadarLines.GotFocus, _
    cmdHistogramFit.GotFocus, cmdHistogram.GotFocus, cmdDoughnutStacked.GotFocus, _
    cmdScatterSymbols.GotFocus, cmdScatterLinesSymbols.GotFocus, cmdScatterLines.GotFocus, _
    cmdScatterSmoothLines.GotFocus, cmdScatterSmoothLinesSymbols.GotFocus, _
    cmdScatterBubble.GotFocus, cmdScatterBubbleLines.GotFocus

        ' Tag must be a "family;variant" string with at least one ";". For example, "Bar;Stacked"
        ' gives sParts0 "Bar" and sParts1 "Stacked", and text after a second ";" is ignored. Every
        ' sender must be a C1Button, or the CType fails.
        Dim sParts0 As String = Split(CType(sender, C1.Win.C1Input.C1Button).Tag.ToString, ";")(0)
        Dim sParts1 As String = Split(CType(sender, C1.Win.C1Input.C1Button).Tag.ToString, ";")(1)
        ' sParts0 must be the key of an item in the tree's first group. Checking that item marks
        ' the family of the focused button.
        exbChartTree.Groups(0).Items(sParts0).Checked = True
        ' Each focus change replaces both mGroup and mItem, so they describe the most recently
        ' focused button.
        mGroup = New GalleryToolItemGroup(sParts0)
        mItem = New GalleryToolItem(sParts1)
        ' The button's tooltip text is copied onto the new gallery item, so it shows the same
        ' description.
        mItem.ToolTipText = ttpChart.GetToolTip(CType(sender, C1.Win.C1Input.C1Button))

    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult is set before Close so the caller of the modal dialog sees OK.
        ' Cancel_Button_Click does the same with Cancel.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
