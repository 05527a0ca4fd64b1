' Drives the chart wizard form. Loading fills every column choice from the data frame, and each
' page change retitles the window and rebuilds that page's list of chart objects. Choosing an
' object from a list shows it in the matching property grid. Load must run before any page is
' shown, because it saves m_names, the default chart string and the column combos that later pages
' rely on. Finish and Cancel set the dialog result before closing, so the caller can read OK or
' Cancel.
Option Strict On
Option Explicit On

Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinListView
Imports Syncfusion.Windows.Forms.Tools
Imports System.ComponentModel

Partial Public Class frmChartWizard
    Inherits System.Windows.Forms.Form

    Private Sub frmChartWizard_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' m_Loading is cleared on every activation, so focus moves to Finish only on the first
        ' activation after it was set. Later activations leave focus where it was.
        If m_Loading Then
            wizChart.FinishButton.Focus()
        End If
        m_Loading = False
    End Sub

    Private Sub frmChartWizard_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event keeps the form out of its built-in help mode. The topic page is
        ' opened directly instead, named by ChartTopic plus ".htm".
        e.Cancel = True
        ShowHelpTopic(Me, ChartTopic() + ".htm")
    End Sub

    Private Sub frmChartWizard_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the request handled stops it from passing to parent controls. F1 opens the same
        ' topic as the help button.
        hlpevent.Handled = True
        ShowHelpTopic(Me, ChartTopic() + ".htm")
    End Sub


    Private Sub frmChartWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stat As CommonStat
        Dim funct As CommonStat.StatFunction
        Dim col As UltraListViewItem
        Dim i As Integer

        ' The step number is the page's TabIndex plus one, and the total is the number of wizard
        ' pages. For example, TabIndex 0 with 5 pages gives step 1 of 5, followed by the page
        ' title.
        Me.Text = m_Text + " - " + mainres.GetString("wizard.step") + (wcpSourceData.TabIndex + 1).ToString _
                 + mainres.GetString("wizard.of") + wizChart.WizardPages.Length.ToString _
                 + " - " + wcpSourceData.Title

        ' Column 0 of the data frame supplies the names. The loop below starts at column 1, so
        ' column 0 is never offered as an axis, group or radius choice.
        m_names = m_DataFrame(0).ToStringArray

        InitializeBarGroup()

        ' The chart is saved here, before ChangeChartType alters it, so this string holds the
        ' chart as it was before any wizard setting.
        m_DefaultChartString = chtChart.SaveChartToString

        With cboMeanOption
            ' Each item's DataValue holds an AutoError value, and that value decides which edit
            ' box below is enabled.
            .Items.Add(ChartTools.AutoError.ci, mainres.GetString("mean.option.ci"))
            .Items.Add(ChartTools.AutoError.stderr, mainres.GetString("mean.option.stderr"))
            .Items.Add(ChartTools.AutoError.stdev, mainres.GetString("mean.option.stddev"))
            .SelectedIndex = 0
        End With

        ' Exactly one of the two edits is enabled: the CI edit when the selected value is 0,
        ' otherwise the multiplier.
        txtMultiplier.Enabled = CInt(cboMeanOption.SelectedItem.DataValue) <> 0
        txtCI.Enabled = CInt(cboMeanOption.SelectedItem.DataValue) = 0

        ' Every StatFunction except N becomes a CommonStat item. The item holds the stat itself
        ' and shows its Text.
        For Each funct In System.Enum.GetValues(GetType(CommonStat.StatFunction))
            If funct <> CommonStat.StatFunction.N Then
                stat = New CommonStat(funct)
                cboFunction.Items.Add(stat, stat.Text)
            End If
        Next

        ' Data frame column i pairs with m_Columns(i - 1) for its image, because column 0 is
        ' skipped. For example, Cols = 4 adds columns 1 to 3 using images 0 to 2, so m_Columns
        ' needs at least Cols - 1 entries.
        For i = 1 To m_DataFrame.Cols - 1
            cboXAxis.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboYAxis.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboY1Axis.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboXAxisXY.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboYAxisXY.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboXAxisHILO.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboYAxisHILO.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboGroup.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboPolarGroup.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            cboPolarXAxis.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))

            'Set/Get Column to Polar YAxis Combo Box
            cboPolarYAxis.Items.Add(m_DataFrame(i), m_DataFrame(i).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))

            'Set/Get Column to lvwColumns
            col = lvwColumns.Items.Add("")
            ' The item keeps the column object in Tag and its label in Value, so code reading the
            ' selection gets the column itself rather than matching labels.
            col.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            col.Value = m_DataFrame(i).Label
            col.Tag = m_DataFrame(i)

            'Set/Get Column to lvwRadius
            col = lvwRadius.Items.Add("")
            col.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            col.Value = m_DataFrame(i).Label
            col.Tag = m_DataFrame(i)

        Next

        ' Auto-complete is set on eight combos; the three polar combos keep their default mode.
        cboXAxis.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboYAxis.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboY1Axis.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboXAxisXY.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboYAxisXY.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboXAxisHILO.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboYAxisHILO.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboGroup.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete

        ' ChangeChartType is called only after all column lists are filled and the default chart
        ' string is saved.
        ChangeChartType()
        exbChart.ShowDefaultContextMenu = False
        exbHilo.ShowDefaultContextMenu = False

        lvwColumns.MainColumn.Text = lvwColumns.Text
        lvwRadius.MainColumn.Text = lvwRadius.Text
        InitializeNumericEdit(txtInnerRadius, 0, 100, True, True, lblInnerRadius.Text)
        ' The multiplier accepts 2 up to Integer.MaxValue, while inner radius and CI are limited
        ' to 0 to 100.
        InitializeNumericEdit(txtMultiplier, 2, Integer.MaxValue, True, False, lblMultiplier.Text)
        InitializeNumericEdit(txtCI, 0, 100, True, True, lblCI.Text)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub wizChart_AfterPageSelect(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.WizardPageSelectEventArgs) Handles wizChart.AfterPageSelect
        Dim s As ChartDataSeries

        ' With no page there is no TabIndex or Title to read, so nothing is done.
        If e.Page Is Nothing Then
            Return
        End If

        Me.Text = m_Text + " - " + mainres.GetString("wizard.step") + (e.Page.TabIndex + 1).ToString _
                    + mainres.GetString("wizard.of") + wizChart.WizardPages.Length.ToString _
                    + " - " + e.Page.Title


        ' The source data page redraws the chart. The other pages clear and refill their combo on
        ' every visit, so the items point at the chart's current objects.
        If e.Page Is wcpSourceData Then
            UpdateChart()
        ElseIf e.Page Is wcpArea Then
            cboArea.Items.Clear()
            cboArea.Items.Add(chtChart.ChartArea, mainres.GetString("property.area"))
            cboArea.Items.Add(chtChart.ChartArea.Style, mainres.GetString("property.area.style"))
            cboArea.Items.Add(chtChart.ChartArea.AxisX, mainres.GetString("property.area.axisx"))
            cboArea.Items.Add(chtChart.ChartArea.AxisY, mainres.GetString("property.area.axisy"))
            cboArea.Items.Add(chtChart.ChartArea.AxisY2, mainres.GetString("property.area.axisy2"))
            cboArea.Items.Add(chtChart.ChartArea.PlotArea.View3D, mainres.GetString("property.area.plot.3dview"))
            ' Selecting index 0 raises ValueChanged, which loads the first object into the page's
            ' property grid.
            cboArea.SelectedIndex = 0
        ElseIf e.Page Is wcpDataSeries Then
            cboDataSeries.Items.Clear()
            ' Only series in Group0 are listed. Each item holds the live series object and shows
            ' it as the resource text, the label and a closing quote.
            For Each s In chtChart.ChartGroups.Group0.ChartData.SeriesList
                cboDataSeries.Items.Add(s, mainres.GetString("property.serie") + s.Label + """")
            Next
            cboDataSeries.SelectedIndex = 0
        ElseIf e.Page Is wcpHeader Then
            cboHeader.Items.Clear()
            cboHeader.Items.Add(chtChart.Header, mainres.GetString("property.header"))
            cboHeader.SelectedIndex = 0
        ElseIf e.Page Is wcpFooter Then
            cboFooter.Items.Clear()
            cboFooter.Items.Add(chtChart.Footer, mainres.GetString("property.footer"))
            cboFooter.SelectedIndex = 0
        ElseIf e.Page Is wcpLegend Then
            cboLegend.Items.Clear()
            cboLegend.Items.Add(chtChart.Legend, mainres.GetString("property.legend"))
            cboLegend.SelectedIndex = 0
        End If
    End Sub

    Private Sub wizChart_Cancel(ByVal sender As Object, ByVal e As System.EventArgs) Handles wizChart.Cancel
        ' DialogResult is set before Close so the caller sees Cancel; Finish below does the same
        ' with OK.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub wizChart_Finish(ByVal sender As Object, ByVal e As System.EventArgs) Handles wizChart.Finish
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cboArea_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboArea.ValueChanged, cboDataSeries.ValueChanged, cboHeader.ValueChanged, cboFooter.ValueChanged, cboLegend.ValueChanged
        Dim cbo As Infragistics.Win.UltraWinEditors.UltraComboEditor
        ' One handler serves five combos, so the sender is cast to the common combo type.
        cbo = DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraComboEditor)

        ' With no selection there is nothing to show, and the grid keeps its previous object.
        If cbo.SelectedItem Is Nothing Then
            Return
        End If

        ' Each combo feeds only its own property grid, matched by identity of the sender.
        If sender Is cboArea Then
            ppgArea.SelectedObject = cbo.SelectedItem.DataValue
        ElseIf sender Is cboDataSeries Then
            ppgDataSeries.SelectedObject = cbo.SelectedItem.DataValue
        ElseIf sender Is cboHeader Then
            ppgHeader.SelectedObject = cbo.SelectedItem.DataValue
        ElseIf sender Is cboFooter Then
            ppgFooter.SelectedObject = cbo.SelectedItem.DataValue
        ElseIf sender Is cboLegend Then
            ppgLegend.SelectedObject = cbo.SelectedItem.DataValue
        End If

        cbo = Nothing
    End Sub

End Class
