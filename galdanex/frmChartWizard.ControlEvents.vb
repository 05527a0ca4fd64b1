' Event handlers for the chart wizard form turn edits in the axis combos, list views, radio
' buttons, check boxes and numeric boxes into a redraw through UpdateChart, calling
' ChangeChartType first wherever the edit can change the kind of chart. Two form flags guard these
' handlers. m_Loading mutes handlers while the form is being filled. m_Exit is raised around
' programmatic changes to cboYAxis, cboFunction and the Y-axis radio buttons, so the handlers
' those changes fire neither redraw nor undo each other. InitializeBarGroup sets the visibility,
' captions and heights of option groups from m_ChartType.Key and m_ChartGroupKey, and shows and
' selects exactly one data group in exbChart.
Imports C1.Win.C1Chart
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Infragistics.Win.UltraWinToolbars
Imports C1.Win.C1FlexGrid
Imports FarPoint.Win
Imports Infragistics.Win.UltraWinEditors
Imports NMathStats
Imports Infragistics.Win.UltraWinTree

Partial Public Class frmChartWizard
    Inherits System.Windows.Forms.Form

    Private Sub cboXAxis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGroup.KeyPress, cboXAxis.KeyPress, cboYAxis.KeyPress, cboXAxisXY.KeyPress, cboYAxisXY.KeyPress, cboY1Axis.KeyPress
        ' Enter commits the typed combo text. Marking the key handled keeps it from the control,
        ' and the chart type is recomputed before the redraw.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            Me.ChangeChartType()
            Me.UpdateChart()
        End If
    End Sub

    Private Sub cboXAxis_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXAxis.ValueChanged, cboGroup.ValueChanged, cboXAxisXY.ValueChanged, cboYAxisXY.ValueChanged, cboMeanOption.ValueChanged, cboY1Axis.ValueChanged, cboXAxisHILO.ValueChanged, cboYAxisHILO.ValueChanged, cboPolarXAxis.ValueChanged, cboPolarYAxis.ValueChanged, cboPolarGroup.ValueChanged
        Me.UpdateChart()
    End Sub

    Private Sub lvwColumns_ItemSelectionChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles lvwColumns.ItemSelectionChanged
        Me.ChangeChartType()
        Me.UpdateChart()
    End Sub

    Private Sub lvwRadius_ItemSelectionChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles lvwRadius.ItemSelectionChanged
        Me.UpdateChart()
    End Sub

    Private Sub rdbDataLabelNone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDataLabelNone.CheckedChanged, rdbDataLabelRowHeader.CheckedChanged, rdbDataLabelRowIndex.CheckedChanged, rdbDataLabelXYValue.CheckedChanged, rdbDataLabelYValue.CheckedChanged, rdbDataLabelRadius.CheckedChanged
        Me.UpdateChart()
    End Sub

    Private Sub chkExcludeMissingValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExcludeMissingValue.CheckedChanged, chkNormalDisplay.CheckedChanged, chkAngleDegree.CheckedChanged, chkOrientation.CheckedChanged, chkToolTip.CheckedChanged, chkDataLabelBound.CheckedChanged, chkDataLabelMedian.CheckedChanged, chkDataLabelQuartile.CheckedChanged, chkDataLabelWhisker.CheckedChanged, chkDataLabelMean.CheckedChanged
        Me.UpdateChart()
    End Sub

    Private Sub cboFunction_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFunction.ValueChanged
        ' m_Exit is True while cboYAxis_ValueChanged or rdbYAxisCount_CheckedChanged set
        ' cboFunction from code. Returning here avoids a partial redraw, because those handlers
        ' redraw once after finishing.
        If m_Exit Then Return
        Me.UpdateChart()
    End Sub

    Private Sub txtMultiplier_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMultiplier.ValueChanged, txtCI.ValueChanged, txtInnerRadius.ValueChanged
        ' While the form is loading, the numeric boxes are set from code and must not trigger
        ' redraws.
        If m_Loading Then Return
        Me.UpdateChart()
    End Sub

    Private Sub txtMultiplier_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMultiplier.TextChanged, txtCI.TextChanged, txtInnerRadius.TextChanged
        If m_Loading Then Return
        ' The typed text is validated on each change so it reaches the control's value. The cast
        ' assumes every handled sender is a C1NumericEdit; any other sender would throw
        ' InvalidCastException.
        CType(sender, C1.Win.C1Input.C1NumericEdit).ValidateText()
    End Sub

    Private Sub cboYAxis_ValueChanged(sender As Object, e As EventArgs) Handles cboYAxis.ValueChanged
        ' This runs before the m_Exit check so that the function combo is disabled even when
        ' cboYAxis is cleared from code by the Count or Percent radio buttons.
        cboFunction.Enabled = (Not cboYAxis.SelectedIndex = -1)
        If m_Exit Then Return

        ' The flag keeps the assignments below from re-entering the handlers. Without it, checking
        ' rdbYAxisFunction would make rdbYAxisCount_CheckedChanged drop down cboYAxis again. For
        ' example, picking a variable sets the function to index 0, checks Function, and then
        ' redraws once.
        m_Exit = True
        If cboYAxis.SelectedIndex <> -1 Then
            cboFunction.SelectedIndex = 0
            rdbYAxisFunction.Checked = True
        End If
        m_Exit = False

        Me.UpdateChart()
    End Sub

    ''' <summary>
    ''' Three radio buttons share this handler: Count, Function and Percent.
    ''' </summary>
    Private Sub rdbYAxisCount_CheckedChanged(sender As Object, e As EventArgs) Handles rdbYAxisCount.CheckedChanged, rdbYAxisFunction.CheckedChanged, rdbYAxisPercent.CheckedChanged
        If m_Loading Then Return
        If m_Exit Then Return

        Dim rdb = CType(sender, RadioButton)
        ' CheckedChanged fires for the button losing its check as well as the one gaining it. Only
        ' the newly checked button proceeds, so each switch gives one redraw.
        If Not rdb.Checked Then Return

        ' Choosing Function opens the variable list. With no variable selected yet, the redraw is
        ' left to cboYAxis_ValueChanged once the user picks one.
        If rdb Is rdbYAxisFunction Then
            cboYAxis.DropDown()
            If cboYAxis.SelectedIndex = -1 Then Return
        Else
            ' Count and Percent need no variable or function. Both are cleared under m_Exit, so
            ' cboYAxis_ValueChanged only disables cboFunction and does not re-check the Function
            ' radio.
            m_Exit = True
            cboYAxis.SelectedIndex = -1
            cboFunction.SelectedIndex = -1
            m_Exit = False
        End If
        Me.UpdateChart()
    End Sub

    Private Sub exbHilo_SelectedGroupChanged(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.GroupEventArgs) Handles exbHilo.SelectedGroupChanged
        Me.ChangeChartType()
        Me.UpdateChart()
    End Sub

    Private Sub wizChart_Help(sender As Object, e As EventArgs) Handles wizChart.Help
        ' The help page name is ChartTopic's result with ".htm" appended.
        VST.ShowHelpTopic(Me, ChartTopic() + ".htm")
    End Sub

    ''' <summary>
    ''' The option panels are adapted to the current m_ChartType and m_ChartGroupKey. The function
    ''' returns True on every path.
    ''' </summary>
    Private Function InitializeBarGroup() As Boolean
        grpInnerRadius.Visible = (m_ChartType.Key.Contains("Hole"))
        grpErrorOptions.Visible = (m_ChartGroupKey = "Stock")
        grpYAxis2.Visible = (m_ChartType.Key <> "Histogram") AndAlso (m_ChartType.Key <> "HistogramFit")
        grpBubble.Visible = (m_ChartType.Key.Contains("Bubble"))
        ' Histograms rename the X group to "Variable" and force missing values to be excluded.
        ' Changing Checked here fires chkExcludeMissingValue_CheckedChanged, which redraws.
        If m_ChartType.Key = "Histogram" OrElse m_ChartType.Key = "HistogramFit" Then
            grpXAxis.Text = "Variable"
            chkExcludeMissingValue.Checked = True
        End If
        ' Normal display is checked only for HistogramFit. A change fires UpdateChart through the
        ' shared check-box handler.
        chkNormalDisplay.Checked = (m_ChartType.Key = "HistogramFit")
        chkAngleDegree.Visible = (m_ChartGroupKey = "Polar")
        chkOrientation.Visible = (m_ChartGroupKey = "Stock")
        chkNormalDisplay.Visible = (m_ChartType.Key = "Histogram") OrElse (m_ChartType.Key = "HistogramFit")
        chkDataLabelWhisker.Visible = (m_ChartType.Key = "StockBoxAndWhisker")
        chkDataLabelQuartile.Visible = (m_ChartType.Key = "StockBoxAndWhisker")
        chkDataLabelMedian.Visible = (m_ChartType.Key = "StockBoxAndWhisker")
        chkDataLabelMean.Visible = (m_ChartGroupKey = "Stock")
        chkDataLabelBound.Visible = (m_ChartGroupKey = "Stock") AndAlso (m_ChartType.Key <> "StockBoxAndWhisker")
        rdbDataLabelYValue.Visible = (m_ChartGroupKey <> "Polar") AndAlso (m_ChartGroupKey <> "Stock")
        rdbDataLabelRowHeader.Visible = (m_ChartGroupKey = "Scatter")
        rdbDataLabelRowHeader.Visible = (m_ChartGroupKey = "Scatter")
        rdbDataLabelRowIndex.Visible = (m_ChartGroupKey = "Scatter")
        rdbDataLabelXYValue.Visible = (m_ChartGroupKey = "Scatter")
        rdbDataLabelRadius.Visible = (m_ChartGroupKey = "Polar")
        rdbDataLabelNone.Visible = (m_ChartGroupKey <> "Stock")

        ' Captions come from resource strings per group. Groups not listed, such as Scatter, Stock
        ' and Polar, keep their current captions. Only Pie and Doughnut relabel the Y-value
        ' data-label option.
        Select Case m_ChartGroupKey
            Case "Column", "Bar"
                grpYAxis.Text = XVST.mainres.GetString("chart.title.yaxis.bar")
                grpGroupVariable.Text = XVST.mainres.GetString("chart.title.groupvariable.bar")
            Case "Line"
                grpYAxis.Text = XVST.mainres.GetString("chart.title.yaxis.line")
                grpGroupVariable.Text = XVST.mainres.GetString("chart.title.groupvariable.line")
            Case "Pie", "Doughnut"
                grpYAxis.Text = XVST.mainres.GetString("chart.title.yaxis.pie")
                grpGroupVariable.Text = XVST.mainres.GetString("chart.title.groupvariable.pie")
                rdbDataLabelYValue.Text = XVST.mainres.GetString("chart.datalabel.Yvalue.pie")
            Case "Area"
                grpYAxis.Text = XVST.mainres.GetString("chart.title.yaxis.area")
                grpGroupVariable.Text = XVST.mainres.GetString("chart.title.groupvariable.area")
            Case "Step"
                grpYAxis.Text = XVST.mainres.GetString("chart.title.yaxis.step")
                grpGroupVariable.Text = XVST.mainres.GetString("chart.title.groupvariable.step")
        End Select

        ' The data-label panel height fits the options shown. It is 114 for Scatter's extra
        ' row-header, row-index and XY options, 96 for box-and-whisker's median, quartile and
        ' whisker boxes, and 60 otherwise. When the group key is Histogram or HistogramFit, the
        ' panel is hidden instead.
        Select Case m_ChartGroupKey
            Case "Scatter"
                grpDataLabel.Size = New Size(grpDataLabel.Width, 114)
            Case "Stock"
                grpDataLabel.Size = New Size(grpDataLabel.Width, 60)
                If m_ChartType.Key = "StockBoxAndWhisker" Then
                    grpDataLabel.Size = New Size(grpDataLabel.Width, 96)
                End If
            Case "Histogram", "HistogramFit"
                grpDataLabel.Visible = False
            Case Else
                grpDataLabel.Size = New Size(grpDataLabel.Width, 60)
        End Select

        With exbChart
            ' Animation is off while groups are hidden and reselected, so the switch happens at
            ' once. It is turned back on below.
            .AnimationEnabled = False

            ' All five data groups are hidden first, then exactly one is shown and selected. For
            ' example, group "Polar" with a key containing "Radar" shows egpDataRadar, and any
            ' unlisted group falls back to egpData.
            .Groups("egpData").Visible = False
            .Groups("egpDataXY").Visible = False
            .Groups("egpDataPolar").Visible = False
            .Groups("egpDataRadar").Visible = False
            .Groups("egpDataHILO").Visible = False
            Select Case m_ChartGroupKey
                Case "Scatter", "Histogram", "HistogramFit"
                    .Groups("egpDataXY").Visible = True
                    .Groups("egpDataXY").Selected = True
                Case "Stock"
                    .Groups("egpDataHILO").Visible = True
                    .Groups("egpDataHILO").Selected = True
                Case "Polar"
                    If m_ChartType.Key.Contains("Radar") Then
                        .Groups("egpDataRadar").Visible = True
                        .Groups("egpDataRadar").Selected = True
                    Else
                        .Groups("egpDataPolar").Visible = True
                        .Groups("egpDataPolar").Selected = True
                    End If
                Case Else
                    .Groups("egpData").Visible = True
                    .Groups("egpData").Selected = True
            End Select

            .AnimationEnabled = True
        End With

        Return True
    End Function
End Class
