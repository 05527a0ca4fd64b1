' Builds a frequency table for each variable the user picks from a data frame, and optionally one
' chart per variable. Load fills the variable list from the data frame and sets up the output
' combos. OK_Button_Click counts each selected column, appends its rows to one shared four-column
' result frame, calls ChartDraw for each column when a chart type is chosen, and passes the frame
' to SetOutput once after the loop. The numeric format box feeds m_NumericFormat, which formats
' the percentage cells.
Imports CenterSpace.NMath.Stats
Imports Infragistics.Win.UltraWinListView
Public Class frmSummaryFreq
    Public ReportWindow As frmReport
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    Private m_DataFrame As DataFrame
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Starts from the application option and is replaced whenever txtNumericFormat changes.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    ''' <summary>
    ''' One series of chart values, rebuilt on every ChartDraw call.
    ''' </summary>
    Private ChartValues As Double()() = Nothing
    Private m_Columns As FarPoint.Win.Spread.Columns

    ''' <summary>
    ''' The columns collection is indexed one lower than the data frame's items, because Load skips
    ''' data frame item 0.
    ''' </summary>
    Public Sub New(ByVal _df As DataFrame, _columns As FarPoint.Win.Spread.Columns)
        InitializeComponent()
        Me.m_DataFrame = _df
        Me.m_Columns = _columns
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Validate the data
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>commons variables are updated and the dialog is close</remarks>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' At least one variable must be selected, or focus returns to the list and nothing is
        ' computed.
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            Me.lvwVariables.Focus()
            Exit Sub
        End If

        ' With no report, no grid and no chart there is nowhere to send the result, so a warning
        ' is logged and the dialog is cancelled.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso optChartNone.Checked Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If
        Try

            Cursor = Cursors.WaitCursor

            Dim f1 As System.Collections.IDictionary, lines As Integer
            Dim Col As DFColumn
            Dim strFilter As String = ""
            Dim newdf As New DataFrame
            Dim StrList As New List(Of String)
            Dim StrChart As New List(Of String)

            ' The result frame has four unnamed string columns, one for each statistic in a data
            ' row.
            For i As Integer = 0 To 3
                newdf.AddColumn(New DataColumn("", GetType(String)))
            Next

            For Each Item As UltraListViewItem In lvwVariables.SelectedItems
                Col = Item.Tag

                Dim keys As ArrayList, values As ArrayList
                ' Counts maps each distinct value to its number of occurrences; keys and values
                ' are copied so that their positions match.
                f1 = StatsFunctions.Counts(Col)

                keys = New ArrayList(f1.Keys)
                values = New ArrayList(f1.Values)

                ' replace in the keys missing value by the string.Empty

                If keys.Contains(Col.MissingValue) Then keys(keys.IndexOf(Col.MissingValue)) = StatsSettings.StringMissingValue
                ' lines is the denominator for the second column and the total row; the third
                ' column divides by the NaNCount result instead.
                lines = StatsFunctions.Count(Col)
                Dim totalnan = StatsFunctions.NaNCount(Col)


                ' get data from the spreadsheet and calcul the result of the frequency


                Dim Total_For_Percent As Double = 0, Total As Double = 0

                ' Each variable gets two header rows; the second is keyed by the column name.
                StrList.Add("")
                StrList.Add("")
                StrList.Add(mainres.GetString("FREQ.1"))
                StrList.Add(mainres.GetString("FREQ.2"))
                newdf.AddRow("", StrList.ToArray)

                StrList.Clear()
                StrList.Add(mainres.GetString("FREQ.3"))
                StrList.Add(mainres.GetString("FREQ.4"))
                StrList.Add(mainres.GetString("FREQ.5"))
                StrList.Add(mainres.GetString("FREQ.6"))
                newdf.AddRow(Col.Name, StrList.ToArray)
                StrList.Clear()
                For i As Integer = 0 To f1.Count - 1

                    ' Adds up the percentage of lines for every key, the missing one included, so
                    ' the total row reaches 100 when the counts cover all lines.
                    Total_For_Percent += 100 * CInt(values(i)) / lines
                    ' The missing-value row is held back in StrChart and written after the loop,
                    ' so it always follows the ordinary values; its percentage uses FormatNumber,
                    ' not m_NumericFormat.
                    If keys(i).ToString = StatsSettings.StringMissingValue Then
                        StrChart.Add(values(i).ToString)
                        StrChart.Add(FormatNumber(100 * CInt(values(i)) / lines))
                        StrChart.Add(Nothing)
                        StrChart.Add(Nothing)
                    Else
                        ' The running cumulative percentage counts only the non-missing keys.
                        Total += 100 * CInt(values(i)) / totalnan
                        StrList.Add(values(i).ToString)
                        StrList.Add(Format(100 * CInt(values(i)) / lines, m_NumericFormat))
                        StrList.Add(Format(100 * CInt(values(i)) / totalnan, m_NumericFormat))
                        StrList.Add(Format(Total, m_NumericFormat))
                        newdf.AddRow(keys(i), StrList.ToArray)
                        StrList.Clear()
                    End If
                Next
                ' Added only when a missing key was found; clearing it stops the row carrying over
                ' to the next variable.
                If StrChart.Count > 0 Then
                    newdf.AddRow(StatsSettings.StringMissingValue, StrChart.ToArray)
                    StrChart.Clear()
                End If
                ' total  
                StrList.Add(lines.ToString)
                StrList.Add(Format(Total_For_Percent, m_NumericFormat))
                StrList.Add(Nothing)
                StrList.Add(Nothing)
                ' The total row fills only the count and percent-of-lines columns.
                newdf.AddRow("<total>", StrList.ToArray)
                ' Splitting ",,," on commas gives four empty strings, one blank separator row
                ' between variables.
                newdf.AddRow("", Split(",,,", ","))
                StrList.Clear()

                ' f1 still holds the original MissingValue key, because only the copied keys list
                ' was renamed, so ChartDraw can remove it.
                If Not optChartNone.Checked Then ChartDraw(f1, Col)

            Next

            ' Output happens once, after every selected variable has been added to newdf.
            newdf.RowKeyHeader = ""
            SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), Me.ReportWindow, Me.GridWindow, newdf, "", Me.Text, Nothing, Nothing, False)
            Cursor = Cursors.Default
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' The dialog closes whether output succeeded or an error was logged.
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' close the dialog
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        ' Also called by OK_Button_Click when no output target is chosen.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSummaryFreq_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' m_loading is true from construction until the first activation.
        m_loading = False
    End Sub

    ''' <summary>
    ''' Cancelling stops the form from entering its help-cursor mode and opens the topic directly.
    ''' </summary>
    Private Sub frmSummaryFreq_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The topic name is the form name with "frm" removed, e.g. "SummaryFreq.htm".
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmSummaryFreq_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    ''' <summary>
    ''' fill the combo, set the datasource
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSummaryFreq_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Starts at item 1, so data frame item 0 is never offered; each list item's Tag holds its
        ' DFColumn for OK_Button_Click.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim Item As UltraListViewItem = lvwVariables.Items.Add("")
            Item.Appearance.Image = ColumnGetImage(Me.m_Columns.Item(i - 1))
            Item.Value = m_DataFrame.Item(i).Label
            Item.Tag = m_DataFrame.Item(i)
        Next
        ' Preselects the first variable so that OK works without a click.
        If lvwVariables.Items.Count > 0 Then lvwVariables.SelectedItems.Add(lvwVariables.Items(0))


        ' The form closes at once if the output combos cannot be set up.
        If Not InitializeOutputCombo(Me.cboReport, Me.cboGrid) Then Me.Close()

        txtNumericFormat.Text = m_NumericFormat

        lvwVariables.MainColumn.Text = lvwVariables.Text

    End Sub

    ''' <summary>
    '''  return the lenght of the max length
    ''' </summary>
    ''' <param name="al"></param>
    ''' <param name="ItemName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMaxLength(al As ArrayList, ItemName As String) As Integer
        ' The minimum width is the length of "Total", 5.
        Dim maxlen As Integer = "Total".Length
        For Each str As String In al
            maxlen = Math.Max(maxlen, str.Length)
        Next
        ' Example: strings "abc" with ItemName "Weight" give max(5, 3, 6) + 1 = 7.
        Return Math.Max(maxlen, ItemName.Length) + 1
    End Function
#Region "Chart"
#End Region

    Private Function ChartDraw(dic As System.Collections.IDictionary, Item As DFColumn) As Boolean
        Dim str_item As ArrayList, val_item As ArrayList, sum1 As Integer
        Dim idx As Integer

        ' Removing the missing key here affects the chart only, since the table rows are already
        ' built.
        If chkExcludeMissingValue.Checked = True Then
            dic.Remove(Item.MissingValue)
        End If

        ' Values and Keys come from the same dictionary, so index idx pairs a count with its
        ' label.
        val_item = New ArrayList(dic.Values)
        str_item = New ArrayList(dic.Keys)

        Dim objForm As frmChart = frmMain.Create(New frmChart, DocumentClass.Chart, False, "")

        Dim plot As New ChartTools.Plot
        Dim type As C1.Win.C1Chart.Chart2DTypeEnum = C1.Win.C1Chart.Chart2DTypeEnum.Bar
        Dim nSlices As Integer = dic.Count

        ' Bar is the default; only the line option switches to an XY plot.
        If optChartLine.Checked Then
            type = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
        End If

        With plot
            .PointLabels = str_item
            .XAxisTitle = Item.Name
            If rdbCount.Checked = True Then
                .YAxisTitle = mainres.GetString("chart.count")
            End If
            If rdbPercentage.Checked = True Then
                .YAxisTitle = mainres.GetString("chart.percent")
            End If
            .PointCount = nSlices
            .SerieCount = 1
            .SerieLabels = New ArrayList(Item.Name.Split)
        End With

        ChartTools.InitializeBarChart(objForm.Chart, plot, type)

        ' One series of PointCount values, one per remaining key.
        ReDim ChartValues(plot.SerieCount - 1)
        ChartValues(0) = New Double(plot.PointCount - 1) {}

        ' The sum covers only the keys left after the optional missing-value removal, so
        ' percentages are relative to them.
        sum1 = StatsFunctions.Sum(val_item.ToArray(GetType(Integer)))

        For idx = 0 To plot.PointCount - 1

            ' Example: counts 2, 3, 5 give sum1 10 and percentages 20, 30, 50; if neither option
            ' is checked, values stay 0.
            If rdbCount.Checked = True Then
                ChartValues(0)(idx) = CDbl(val_item(idx))
            End If
            If rdbPercentage.Checked = True Then
                ChartValues(0)(idx) = CDbl(val_item(idx)) / sum1 * 100
            End If

        Next
        ChartTools.LoadBarChart(objForm.Chart, ChartValues, plot)
        Dim serie As C1.Win.C1Chart.ChartDataSeries
        ' Every series gets a centred label showing its Y value; the tooltip template is set only
        ' when chkToolTip is checked.
        For Each serie In objForm.Chart.ChartGroups.Group0.ChartData.SeriesList
            With serie
                .DataLabel.Visible = chkDataLabel.Checked
                .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.Center
                .DataLabel.Text = "{#YVAL}"
                If chkToolTip.Checked Then
                    .TooltipText = mainres.GetString("chart.datalabels.serie") & "{#TEXT}; Point = {#XVAL}" & vbCrLf & mainres.GetString("chart.datalabels.value") & "{#YVAL}"
                End If
            End With
        Next

        ' The chart form is marked changed and kept in ChartList for the caller.
        objForm.SetChange(True)
        ChartList.Add(objForm)
        Return True
    End Function

    Private Sub txtNumericFormat_TextChanged(sender As Object, e As EventArgs) Handles txtNumericFormat.TextChanged
        Dim str As String = txtNumericFormat.Text.Trim()
        Try
            ' A trial format of a sample number both previews the result and checks the format
            ' string; an invalid one throws.
            lblNumericFormat.Text = 123.456789.ToString(str)
        Catch ex As Exception
            ' On failure "F4" is used and the preview label keeps its previous text.
            str = "F4"
        Finally
            ' The chosen format is also written to StatsSettings, so it reaches beyond this
            ' dialog.
            m_NumericFormat = str
            StatsSettings.NumericFormat = m_NumericFormat
        End Try

    End Sub

    Private Sub optChartNone_CheckedChanged(sender As Object, e As EventArgs) Handles optChartNone.CheckedChanged
        ' The chart value and option groups are usable only when a chart type is selected.
        SetGroupBox(grpChartValue, Not optChartNone.Checked)
        SetGroupBox(grpOption, Not optChartNone.Checked)
    End Sub
End Class
