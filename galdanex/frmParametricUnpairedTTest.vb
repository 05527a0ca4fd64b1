' Dialog that runs an unpaired two-sample t-test, with pooled or with unequal variances, and
' writes the results as a report table, with optional box plots and histograms. On load it lists
' every data frame column after the first in three list views and in the factor combo. Choosing a
' factor fills the two level combos from a per-column cache. On OK the button handler builds the
' report headers from a tab-separated resource string. It then passes each comparison through
' ttReport or ttReportUnequal, chosen by the equal-variance box; comparisons come from two levels
' of a factor, from every pairing of two column selections, or from typed summary statistics, and
' SetOutput receives the finished table.
Imports CenterSpace.NMath.Core
Imports System.ComponentModel
Imports System.Math
Imports CenterSpace.NMath.Stats

Public Class frmParametricUnpairedTTest

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed with GridWindow to SetOutput when the report is produced.
    ''' </summary>
    Public ReportWindow As frmReport
    ''' <summary>
    ''' ChartTools.ChartDraw receives this list with each chart request.
    ''' </summary>
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True whenever a single t-test fails and is logged, while the other comparisons still
    ''' go on.
    ''' </summary>
    Public ShowErrorList As Boolean

    ''' <summary>
    ''' Frame whose columns, from index 1 on, fill the list views and the factor combo in
    ''' frmParametricUnpairedTTest_Load.
    ''' </summary>
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Per-column cache of the level items for cboLevel1, built the first time that column is
    ''' chosen as factor; Nothing means not yet built.
    ''' </summary>
    Private m_dic1 As New Dictionary(Of CenterSpace.NMath.Stats.DFColumn, Infragistics.Win.ValueListItem())
    ''' <summary>
    ''' Same cache for cboLevel2, kept as a separate array so each combo gets its own item objects.
    ''' </summary>
    Private m_dic2 As New Dictionary(Of CenterSpace.NMath.Stats.DFColumn, Infragistics.Win.ValueListItem())
    ''' <summary>
    ''' True until the form's first Activated event.
    ''' </summary>
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Format string applied to every number in the report; starts from the global option and then
    ''' follows txtNumericFormat.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    ''' <summary>
    ''' Spread columns paired with frame columns one position earlier: frame column i takes its
    ''' image and factor label from m_Columns(i - 1).
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

    Sub New(ByVal df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_DataFrame = df
        m_Columns = _columns
        ' The hypothesis drop-down list is widened only when the interface language is French.
        If CurrentLanguage = Language.French Then
            cboHypothesisType.DropDownListWidth = 104
        End If
    End Sub

    ''' <summary>
    ''' Validates the selection for the active data group, builds the report columns, runs one test
    ''' per comparison, draws charts if any chart box is checked, hands the table to SetOutput and
    ''' always closes the form.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim IsCI As Boolean


        'Check if data is selected
        If exbData.SelectedGroup.Key = "Factor" Then

            ' Factor mode needs at least one measured column, a factor and two different levels.
            If lvwData.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & lvwData.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If

            If cboFactor.SelectedIndex = -1 Then
                MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & grpFactor.Text & " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Exit Sub
            End If

            ' Also catches both indices at -1, which happens when the chosen factor has no levels.
            If cboLevel1.SelectedIndex = cboLevel2.SelectedIndex Then
                MsgBox(mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                cboLevel1.Focus()
                Exit Sub
            End If

        ElseIf exbData.SelectedGroup.Key = "Column" Then

            ' Column mode needs at least one column in each list; Data mode has no check here
            ' because the numeric edits carry the ranges set at load.
            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & lvwData2.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If

            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & lvwData1.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If

        End If

        ' Any chart choice counts as output and also drives the chart branches below.
        IsCI = chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked

        'Check if any output is selected
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso Not IsCI Then
            ' With no grid, no report and no chart there is nothing to produce, so a warning is
            ' logged and the dialog is cancelled.
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        ' The Finally closes the form whether the run succeeds or throws; an exception sets
        ' DialogResult to Cancel before logging.
        Try

            Cursor = Cursors.WaitCursor
            ' Two blank lines followed by the heading for the chosen hypothesis side; passed to
            ' SetOutput with the table.
            Dim separator As String = vbNewLine & vbNewLine
            Dim dfReport As New DataFrame
            ' Headers must match the values the report functions write, in this order: total N,
            ' mean difference, pooled SD, SEM, correlation, confidence interval, four long-output
            ' values, statistic, degrees of freedom, P and decision.
            Dim listReport As New List(Of String)(Split(mainres.GetString("tt.two"), vbTab))

            Select Case CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType)
                Case HypothesisType.Left
                    separator &= mainres.GetString("test.head.02.ls")

                Case HypothesisType.Right
                    separator &= mainres.GetString("test.head.02.rs")

                Case HypothesisType.TwoSided
                    separator &= mainres.GetString("test.head.02.ts")

            End Select

            ' Puts the confidence level into the interval header, e.g. txtCI = 95 gives
            ' FormatPercent(0.95, 0), which is 95% in the current culture's format.
            listReport(5) = listReport(5).Replace("X", FormatPercent(CDbl(txtCI.Value) / 100, 0))

            If Not chkLongOutput.Checked Then
                ' Drops headers 6 to 9, the critical values and tail probabilities; this runs
                ' before index 2 is removed so these positions still refer to the full list.
                listReport.RemoveRange(6, 4)
            End If

            If Not chkVarEqual.Checked Then
                ' The unequal-variance test writes no pooled SD, so its header goes and the
                ' correlation header shifts from index 4 to 3.
                listReport.RemoveAt(2)
            End If
            'Columns
            For Each item As String In listReport
                dfReport.AddColumn(New DataColumn(item, GetType(String)))
            Next

            'Factor ?
            If exbData.SelectedGroup.Key = "Factor" Then

                ' Keyed by the measured column; each value holds the two level subsets drawn for
                ' it.
                Dim dic_Chart As New Dictionary(Of IDFColumn, List(Of IDFColumn))
                Dim factor1 As Factor = CType(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor
                ' One subset per factor level; each wanted subset is taken at the position of the
                ' level's name in factor1.Levels.
                Dim subs() As Subset = Subset.GetGroupings(factor1)
                Dim subset1 As Subset = subs(Array.IndexOf(factor1.Levels, cboLevel1.SelectedItem.DisplayText))
                Dim subset2 As Subset = subs(Array.IndexOf(factor1.Levels, cboLevel2.SelectedItem.DisplayText))
                Dim firstColumn As DFColumn
                Dim col1 As DFColumn
                Dim col2 As DFColumn

                For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In Me.lvwData.SelectedItems

                    firstColumn = CType(item.Tag, DFColumn)
                    ' Splits the measured column into the rows belonging to each chosen level.
                    col1 = firstColumn.SubColumn(subset1)
                    col2 = firstColumn.SubColumn(subset2)
                    ' Report labels join column and level, e.g. Weight-Male and Weight-Female, so
                    ' the row name becomes Weight-Male - Weight-Female.
                    col1.Label = firstColumn.Name & "-" & cboLevel1.SelectedItem.DisplayText
                    col2.Label = firstColumn.Name & "-" & cboLevel2.SelectedItem.DisplayText

                    If chkVarEqual.Checked Then
                        ttReport(dfReport, col1, col2)
                    Else
                        ttReportUnequal(dfReport, col1, col2)
                    End If

                    If IsCI Then

                        Dim listCol As New List(Of IDFColumn)
                        ' Relabelled to the bare level name for the charts; this comes after the
                        ' report call, which has already read the longer labels for its row name.
                        col1.Label = cboLevel1.SelectedItem.DisplayText
                        col2.Label = cboLevel2.SelectedItem.DisplayText
                        listCol.Add(col1)
                        listCol.Add(col2)
                        dic_Chart.Add(firstColumn, listCol)

                    End If

                Next

                'Chart
                If IsCI Then

                    ' One ChartDraw call covers every selected column, with the factor column's
                    ' label passed as the last text argument.
                    ChartTools.ChartDraw(dic_Chart, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing, CType(cboFactor.SelectedItem.DataValue, DFColumn).Label, 0)

                End If

            Else

                If exbData.SelectedGroup.Key = "Column" Then

                    ' Every column in lvwData1 is tested against every column in lvwData2, e.g. 2
                    ' and 3 selections give 6 rows; a column paired with itself gets no row
                    ' because the report functions skip it.
                    Dim list_chart As New List(Of List(Of IDFColumn))

                    For Each item1 As Infragistics.Win.UltraWinListView.UltraListViewItem In Me.lvwData1.SelectedItems

                        Dim col1 As DFColumn = CType(item1.Tag, DFColumn)

                        For Each item2 As Infragistics.Win.UltraWinListView.UltraListViewItem In Me.lvwData2.SelectedItems

                            Dim col2 As DFColumn = CType(item2.Tag, DFColumn)

                            If IsCI Then

                                Dim listCol As New List(Of IDFColumn)
                                listCol.Add(col1)
                                listCol.Add(col2)
                                list_chart.Add(listCol)

                            End If

                            If chkVarEqual.Checked Then
                                ttReport(dfReport, col1, col2)
                            Else
                                ttReportUnequal(dfReport, col1, col2)
                            End If

                        Next

                    Next

                    'Chart
                    If IsCI Then

                        ChartTools.ChartDraw(list_chart, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing)

                    End If

                ElseIf exbData.SelectedGroup.Key = "Data" Then

                    ' Typed summaries have no raw data for a correlation, so that header goes; it
                    ' sits at 4 when the pooled SD is kept and at 3 when it is not.
                    dfReport.RemoveColumn(If(chkVarEqual.Checked, 4, 3))

                    If chkVarEqual.Checked Then
                        ' No columns are passed, so the test is built from the numeric edits.
                        ttReport(dfReport)
                    Else
                        ttReportUnequal(dfReport)
                    End If

                End If

            End If

            ' Blank header over the row-name column.
            dfReport.RowKeyHeader = ""
            SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, dfReport, separator, Text, Nothing, Nothing, False)
            Cursor = Cursors.Default
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)

        Finally

            Me.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Also called from OK_Button_Click when no output is selected.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmParametricUnpairedTTest_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    ''' <summary>
    ''' Cancels the default help-button mode and opens the topic named after the form,
    ''' ParametricUnpairedTTest.htm.
    ''' </summary>
    Private Sub frmParametricUnpairedTTest_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmParametricUnpairedTTest_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' F1 opens the same topic and marks the event handled.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Fills every source control from the data frame, sets up hypothesis choices and numeric
    ''' ranges, and closes the form if the output combos cannot be set up.
    ''' </summary>
    Private Sub frmParametricUnpairedTTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Starts at 1, skipping frame column 0, while m_Columns is read at i - 1.
        For i As Integer = 1 To m_DataFrame.Cols - 1

            ' The same column goes into all three list views with its label shown and the DFColumn
            ' kept in Tag, which OK_Button_Click reads back.
            Dim lvi As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwData.Items.Add("")
            lvi.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            lvi.Value = m_DataFrame(i).Label
            lvi.Tag = m_DataFrame(i)
            lvi = Nothing

            Dim lvi2 As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwData2.Items.Add("")
            lvi2.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            lvi2.Value = m_DataFrame(i).Label
            lvi2.Tag = m_DataFrame(i)
            lvi2 = Nothing

            Dim lvi1 As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwData1.Items.Add("")
            lvi1.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            lvi1.Value = m_DataFrame(i).Label
            lvi1.Tag = m_DataFrame(i)
            lvi1 = Nothing

            ' The factor combo keeps the DFColumn as its data value but shows the spread column's
            ' label.
            cboFactor.Items.Add(m_DataFrame(i), m_Columns(i - 1).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))

            ' Registers the column in both level caches as Nothing; cboFactor_ValueChanged builds
            ' the items on demand.
            m_dic1.Add(m_DataFrame(i), Nothing)
            m_dic2.Add(m_DataFrame(i), Nothing)
        Next

        Dim vitem As Infragistics.Win.ValueListItem

        ' One entry per HypothesisType value, with TwoSided preselected.
        For Each item As HypothesisType In System.Enum.GetValues(GetType(HypothesisType))

            vitem = cboHypothesisType.Items.Add(item, VST.Hypothesis(item))

            If item = HypothesisType.TwoSided Then
                cboHypothesisType.SelectedItem = vitem
            End If

        Next

        ' Confidence level in percent from 0 to 100; sample sizes start at 2 and standard
        ' deviations at 0.
        VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        VST.InitializeNumericEdit(txtSampleSize1, 2, Integer.MaxValue, True, False, lblSampleSize1.Text & " " & lblSampleSize1.Text)
        VST.InitializeNumericEdit(txtSampleSize2, 2, Integer.MaxValue, True, False, lblSampleSize2.Text & " " & lblSampleSize2.Text)
        VST.InitializeNumericEdit(txtSampleMean1, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblMean1.Text & " " & lblMean1.Text)
        VST.InitializeNumericEdit(txtSampleMean2, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblMean2.Text & " " & lblMean2.Text)
        VST.InitializeNumericEdit(txtSampleStdDeviation1, 0, Double.PositiveInfinity, False, False, lblStdDeviation1.Text & " " & lblStdDeviation1.Text)
        VST.InitializeNumericEdit(txtSampleStdDeviation2, 0, Double.PositiveInfinity, False, False, lblStdDeviation2.Text & " " & lblStdDeviation2.Text)

        ' If the output combos cannot be filled the dialog closes during load.
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then
            Close()
        End If

        ' Setting a different text fires txtNumericFormat_TextChanged, which previews and stores
        ' the format.
        txtNumericFormat.Text = m_NumericFormat
        exbData.ShowDefaultContextMenu = False
        lvwData.MainColumn.Text = lvwData.Text
        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text
        ' The chart options group starts disabled; chkHistogram_CheckedChanged enables it.
        VST.SetGroupBox(grpOption, False)

    End Sub

    ''' <summary>
    ''' Runs the pooled-variance test and appends its row to df; returns False with no row when both
    ''' columns are the same object or the test throws.
    ''' </summary>
    Private Function ttReport(ByVal df As DataFrame, Optional ByVal item1 As CenterSpace.NMath.Stats.DFColumn = Nothing, Optional ByVal item2 As CenterSpace.NMath.Stats.DFColumn = Nothing) As Boolean

        Dim testName As String = mainres.GetString("tt.two.diff")

        Try

            Dim paTT As New TwoSampleUnpairedTTest
            Dim list_stat As New List(Of String)

            If item1 Is Nothing Then
                ' Without columns the test uses the typed means, SDs and sizes; the significance
                ' level is 1 - confidence/100, e.g. 95 gives 0.05, and the hypothesis enum is
                ' passed as its integer.
                paTT = New TwoSampleUnpairedTTest(CDbl(txtSampleMean1.Value), CDbl(txtSampleStdDeviation1.Value), CInt(txtSampleSize1.Value), CDbl(txtSampleMean2.Value), CDbl(txtSampleStdDeviation2.Value), CInt(txtSampleSize2.Value), 1 - CDbl(txtCI.Value) / 100, CInt(cboHypothesisType.SelectedItem.DataValue))
            Else
                If item1 Is item2 Then
                    Return False
                End If
                paTT = New TwoSampleUnpairedTTest(item1, item2, 1 - CDbl(txtCI.Value) / 100, CInt(cboHypothesisType.SelectedItem.DataValue))
                testName = item1.Label.Trim & " - " & item2.Label.Trim
            End If

            ' Values must follow the header order built in OK_Button_Click, since AddRow fills the
            ' columns by position.
            list_stat.Add((paTT.N1 + paTT.N2).ToString)
            list_stat.Add(Format(paTT.Xbar1 - paTT.Xbar2, m_NumericFormat))
            list_stat.Add(Format(paTT.SPooled, m_NumericFormat))
            list_stat.Add(Format(paTT.SEM, m_NumericFormat))

            ' A correlation exists only for raw columns, matching the header removed in Data mode.
            If Not IsNothing(item1) Then
                list_stat.Add(Format(StatsFunctions.NaNCorrelation(item1, item2), m_NumericFormat))
            End If

            list_stat.Add("[" & Format(paTT.LowerConfidenceLimit, m_NumericFormat) & "; " & Format(paTT.UpperConfidenceLimit, m_NumericFormat) & "]")

            ' These four match headers 6 to 9, which are dropped when long output is off.
            If chkLongOutput.Checked Then
                list_stat.Add(Format(paTT.LeftCriticalValue, m_NumericFormat))
                list_stat.Add(Format(paTT.RightCriticalValue, m_NumericFormat))
                list_stat.Add(Format(paTT.LeftProbability, m_NumericFormat))
                list_stat.Add(Format(paTT.RightProbability, m_NumericFormat))
            End If

            list_stat.Add(Format(paTT.Statistic, m_NumericFormat))
            list_stat.Add(paTT.DegreesOfFreedom)
            list_stat.Add(Format(paTT.P, m_NumericFormat))
            list_stat.Add(VST.NullHypothesis(paTT.Reject))
            ' testName becomes the row key: the resource text in Data mode, otherwise the two
            ' labels joined by a dash.
            df.AddRow(testName, list_stat.ToArray)
            list_stat.Clear()

            ' With long output and raw columns, one extra row per sample follows, with its size,
            ' mean, SD and standard error in the first four columns.
            If chkLongOutput.Checked AndAlso Not IsNothing(item1) Then

                list_stat.Add(paTT.N1.ToString)
                list_stat.Add(Format(paTT.Xbar1, m_NumericFormat))
                list_stat.Add(Format(paTT.S1, m_NumericFormat))
                list_stat.Add(Format(paTT.S1 / Sqrt(paTT.N1), m_NumericFormat))

                ' Pads to the full width of 14 columns: 4 values plus 10 blanks.
                For i As Integer = 1 To 10
                    list_stat.Add("")
                Next

                df.AddRow(item1.Label.Trim, list_stat.ToArray)
                list_stat.Clear()

                list_stat.Add(paTT.N2.ToString)
                list_stat.Add(Format(paTT.Xbar2, m_NumericFormat))
                list_stat.Add(Format(paTT.S2, m_NumericFormat))
                list_stat.Add(Format(paTT.S2 / Sqrt(paTT.N2), m_NumericFormat))

                For i As Integer = 1 To 10
                    list_stat.Add("")
                Next

                df.AddRow(item2.Label.Trim, list_stat.ToArray)
                list_stat.Clear()

            End If

            Return True

        Catch ex As CenterSpace.NMath.Core.InvalidArgumentException

            ' Argument errors from NMath are logged as warnings tagged with the comparison name,
            ' and OK_Button_Click goes on with the next comparison.
            WriteLogMessages(ex, TraceEventType.Warning, testName, False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False

        Catch ex2 As Exception

            ' Any other failure is logged as an error, and ShowErrorList records that something
            ' failed.
            WriteLogMessages(ex2, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Same flow as ttReport for the unequal-variance test, which writes no pooled SD, so every row
    ''' is one value shorter.
    ''' </summary>
    Private Function ttReportUnequal(ByVal df As DataFrame, Optional ByVal item1 As CenterSpace.NMath.Stats.DFColumn = Nothing, Optional ByVal item2 As CenterSpace.NMath.Stats.DFColumn = Nothing) As Boolean

        Dim testName As String = mainres.GetString("tt.two.diff")

        Try

            Dim paTT As New TwoSampleUnpairedUnequalTTest
            Dim list_stat As New List(Of String)

            If item1 Is Nothing Then
                paTT = New TwoSampleUnpairedUnequalTTest(CDbl(txtSampleMean1.Value), CDbl(txtSampleStdDeviation1.Value), CInt(txtSampleSize1.Value), CDbl(txtSampleMean2.Value), CDbl(txtSampleStdDeviation2.Value), CInt(txtSampleSize2.Value), 1 - CDbl(txtCI.Value) / 100, CInt(cboHypothesisType.SelectedItem.DataValue))
            Else
                If item1 Is item2 Then
                    Return False
                End If
                paTT = New TwoSampleUnpairedUnequalTTest(item1, item2, 1 - CDbl(txtCI.Value) / 100, CInt(cboHypothesisType.SelectedItem.DataValue))
                testName = item1.Label.Trim & " - " & item2.Label.Trim
            End If

            list_stat.Add((paTT.N1 + paTT.N2).ToString)
            list_stat.Add(Format(paTT.Xbar1 - paTT.Xbar2, m_NumericFormat))
            list_stat.Add(Format(paTT.SEM, m_NumericFormat))

            If Not IsNothing(item1) Then
                list_stat.Add(Format(StatsFunctions.NaNCorrelation(item1, item2), m_NumericFormat))
            End If

            list_stat.Add("[" & Format(paTT.LowerConfidenceLimit, m_NumericFormat) & "; " & Format(paTT.UpperConfidenceLimit, m_NumericFormat) & "]")

            If chkLongOutput.Checked Then
                list_stat.Add(Format(paTT.LeftCriticalValue, m_NumericFormat))
                list_stat.Add(Format(paTT.RightCriticalValue, m_NumericFormat))
                list_stat.Add(Format(paTT.LeftProbability, m_NumericFormat))
                list_stat.Add(Format(paTT.RightProbability, m_NumericFormat))
            End If

            list_stat.Add(Format(paTT.Statistic, m_NumericFormat))
            list_stat.Add(paTT.DegreesOfFreedom)
            list_stat.Add(Format(paTT.P, m_NumericFormat))
            list_stat.Add(VST.NullHypothesis(paTT.Reject))
            df.AddRow(testName, list_stat.ToArray)
            list_stat.Clear()

            If chkLongOutput.Checked AndAlso Not IsNothing(item1) Then

                list_stat.Add(paTT.N1.ToString)
                list_stat.Add(Format(paTT.Xbar1, m_NumericFormat))
                list_stat.Add(Format(paTT.S1, m_NumericFormat))
                list_stat.Add(Format(paTT.S1 / Sqrt(paTT.N1), m_NumericFormat))

                ' Pads to 13 columns: 4 values plus 9 blanks, one fewer than in ttReport because
                ' the pooled SD header is gone.
                For i As Integer = 1 To 9
                    list_stat.Add("")
                Next

                df.AddRow(item1.Label.Trim, list_stat.ToArray)
                list_stat.Clear()

                list_stat.Add(paTT.N2.ToString)
                list_stat.Add(Format(paTT.Xbar2, m_NumericFormat))
                list_stat.Add(Format(paTT.S2, m_NumericFormat))
                list_stat.Add(Format(paTT.S2 / Sqrt(paTT.N2), m_NumericFormat))

                For i As Integer = 1 To 9
                    list_stat.Add("")
                Next

                df.AddRow(item2.Label.Trim, list_stat.ToArray)
                list_stat.Clear()

            End If

            Return True

        Catch ex As CenterSpace.NMath.Core.InvalidArgumentException

            WriteLogMessages(ex, TraceEventType.Warning, testName, False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False

        Catch ex2 As Exception

            WriteLogMessages(ex2, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Previews the typed format on a sample number and stores it both in this form and in NMath's
    ''' StatsSettings.
    ''' </summary>
    Private Sub txtNumericFormat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged

        Dim val As String = txtNumericFormat.Text.Trim

        Try

            ' E.g. F2 shows 123.46 with the current culture's decimal sign; an invalid format
            ' throws.
            lblNumericFormat.Text = 123.456789.ToString(val)

        Catch ex As Exception

            ' An invalid format falls back to F4 while the label keeps its last good preview.
            val = "F4"

        Finally

            m_NumericFormat = val
            ' Set on the StatsSettings type itself, so it is not limited to this form.
            CenterSpace.NMath.Stats.StatsSettings.NumericFormat = m_NumericFormat

        End Try

    End Sub

    ''' <summary>
    ''' Commits the typed text to Value when a numeric edit's drop-down closes, so that
    ''' OK_Button_Click reads the value shown.
    ''' </summary>
    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed, txtSampleSize1.DropDownClosed, txtSampleSize2.DropDownClosed, txtSampleStdDeviation1.DropDownClosed, txtSampleStdDeviation2.DropDownClosed, txtSampleMean1.DropDownClosed, txtSampleMean2.DropDownClosed

        DirectCast(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()

    End Sub

    ''' <summary>
    ''' Refills both level combos for the chosen factor column, building the items once per column
    ''' and reusing them from m_dic1 and m_dic2 afterwards.
    ''' </summary>
    Private Sub cboFactor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFactor.ValueChanged

        Try

            Dim col As CenterSpace.NMath.Stats.DFColumn = CType(Me.cboFactor.SelectedItem.DataValue, CenterSpace.NMath.Stats.DFColumn)

            cboLevel1.Items.Clear()
            cboLevel2.Items.Clear()

            ' Nothing marks a column whose levels were never built; m_dic1 and m_dic2 are filled
            ' together.
            If (Me.m_dic1(col) Is Nothing) Then

                Me.Cursor = Cursors.WaitCursor

                Dim itemList1 As New List(Of Infragistics.Win.ValueListItem)
                Dim itemList2 As New List(Of Infragistics.Win.ValueListItem)

                ' Each item keeps the column as its value and the level text for display;
                ' OK_Button_Click finds the subset by that text.
                For Each item As Object In col.GetFactor.Levels

                    itemList1.Add(New Infragistics.Win.ValueListItem(col, item.ToString))
                    itemList2.Add(New Infragistics.Win.ValueListItem(col, item.ToString))

                Next

                Me.m_dic1(col) = itemList1.ToArray
                Me.m_dic2(col) = itemList2.ToArray

                Me.Cursor = Cursors.Default

                ' A factor with no levels leaves both combos empty, and OK then rejects the two -1
                ' indices as the same level.
                If (Me.m_dic1(col).Length = 0) Then

                    Exit Sub

                End If

            End If

            Me.cboLevel1.Items.AddRange(m_dic1(col))
            Me.cboLevel2.Items.AddRange(m_dic2(col))

            If cboLevel1.Items.Count > 0 Then

                ' Sample 1 defaults to the first level and sample 2 to the second when there are
                ' at least two, so a one-level factor leaves both at 0 and OK rejects it.
                cboLevel1.SelectedIndex = 0
                cboLevel2.SelectedIndex = 0

            End If

            If cboLevel2.Items.Count > 1 Then

                cboLevel2.SelectedIndex = 1

            End If

        Catch ex As Exception

            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)

        End Try

    End Sub

    Private Sub chkHistogram_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxPlot.CheckedChanged, chkHistogram.CheckedChanged, chkHistogramCurve.CheckedChanged

        ' The chart options are editable only while some chart is requested.
        VST.SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)


    End Sub

End Class
