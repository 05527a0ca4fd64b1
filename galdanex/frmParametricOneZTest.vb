' Runs a one-sample Z test against a hypothesized mean and standard deviation. The data can be
' each selected data-frame column, or a sample mean and size typed into the form. The constructor
' stores the frame and spread columns, and Load reads them to fill the variable list and set input
' ranges. The OK handler builds a string-only output frame, with one row per tested column or one
' row for typed data. It can also draw charts for the chosen columns, then passes the frame and a
' text description to SetOutput. Editing the numeric format box changes how every number in that
' output is formatted.
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports ChartTools
Imports galdanex.XVST

Public Class frmParametricOneZTest
    Public ReportWindow As frmReport
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True when a per-column test throws in the OK handler. Nothing in this class resets
    ''' it.
    ''' </summary>
    Public ShowErrorList As Boolean

    ''' <summary>
    ''' Load skips column 0 of this frame, so only columns 1 onward are offered as variables.
    ''' </summary>
    Dim m_DataFrame As DataFrame
    Dim m_loading As Boolean = True
    ''' <summary>
    ''' Starts from the global option and is replaced whenever the format text box changes.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    Private m_Columns As FarPoint.Win.Spread.Columns

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim b As Boolean
        Dim description As String
        Dim outputFrame As DataFrame

        ' At least one variable must be selected, even when the typed-data group is active.
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Exit Sub
        End If
        b = chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked
        ' With no grid output, no report output and no chart, nothing would be produced, so this
        ' logs a warning and closes as Cancel.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso Not b Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Call Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            description = vbCrLf & vbCrLf
            outputFrame = New DataFrame
            ' Headers come from a tab-separated resource. Index 4 is the confidence-interval
            ' header, and indexes 5 to 8 are the four long-output columns.
            Dim ColumnNames = New List(Of String)(Split(mainres.GetString("zt.one"), vbTab))


            Select Case CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType)
                Case HypothesisType.Left
                    description = description & mainres.GetString("test.head.20.ls")
                Case HypothesisType.Right
                    description = description & mainres.GetString("test.head.20.rs")
                Case HypothesisType.TwoSided
                    description = description & mainres.GetString("test.head.20.ts")
            End Select

            ' The X and Y placeholders in the hypothesis text become the hypothesized mean and
            ' standard deviation.
            description = description.Replace("X", txtHypMean.Value.ToString).Replace("Y", txtHypStdDeviation.Value.ToString) & vbCrLf
            ' For a confidence level of 95, FormatPercent(0.95, 0) gives "95%", which replaces X
            ' in the interval header.
            ColumnNames(4) = ColumnNames(4).Replace("X", FormatPercent(CDbl(txtCI.Value) / 100, 0))

            ' Drops the four headers at indexes 5 to 8, so the header count matches the rows,
            ' which skip the critical values and probabilities in short output.
            If Not chkLongOutput.Checked Then ColumnNames.RemoveRange(5, 4)

            For Each Label In ColumnNames
                outputFrame.AddColumn(New DataColumn(Label, GetType(System.String)))
            Next

            Dim columns As New List(Of IDFColumn)
            Dim Rows As New List(Of String)
            If exbData.SelectedGroup.Key = "Column" Then

                For Each item In lvwVariables.SelectedItems
                    Dim col As DFColumn = item.Tag
                    Dim oneZContinuous As OneSampleZTest
                    ' A column is queued for charting before its test runs, so it is still charted
                    ' if the test throws.
                    If b Then columns.Add(col)

                    Try

                        Rows.Clear()
                        ' The significance level is 1 minus confidence/100. For example, a
                        ' confidence of 95 gives 0.05.
                        oneZContinuous = New OneSampleZTest(col, txtHypMean.Value, txtHypStdDeviation.Value, 1 - (txtCI.Value) / 100, cboHypothesisType.SelectedItem.DataValue)
                        Rows.Add(NaNCount(col).ToString)
                        Rows.Add(Format(oneZContinuous.Xbar, m_NumericFormat))
                        ' This cell is the unbiased sample standard deviation of the data, while
                        ' the test itself uses the hypothesized one.
                        Rows.Add(Format(NaNStandardDeviation(col, BiasType.Unbiased), m_NumericFormat))
                        Rows.Add(Format(oneZContinuous.SEM, m_NumericFormat))
                        Rows.Add("[" & Format(oneZContinuous.LowerConfidenceLimit, m_NumericFormat) & "; " & Format(oneZContinuous.UpperConfidenceLimit, m_NumericFormat) & "]")
                        If chkLongOutput.Checked Then
                            Rows.Add(Format(oneZContinuous.LeftCriticalValue, m_NumericFormat))
                            Rows.Add(Format(oneZContinuous.RightCriticalValue, m_NumericFormat))
                            Rows.Add(Format(oneZContinuous.LeftProbability, m_NumericFormat))
                            Rows.Add(Format(oneZContinuous.RightProbability, m_NumericFormat))
                        End If
                        Rows.Add(Format(oneZContinuous.Statistic, m_NumericFormat))
                        Rows.Add(Format(oneZContinuous.P, m_NumericFormat))
                        Rows.Add(NullHypothesis(oneZContinuous.Reject))

                        ' The row key is the column name, and cells follow the header order built
                        ' above.
                        outputFrame.AddRow(col.Name, Rows.ToArray)
                        Rows.Clear()

                    Catch ex As InvalidArgumentException
                        WriteLogMessages(ex, TraceEventType.Warning, col.Name, False, CommonSound.newerror, True)
                        ShowErrorList = True
                    Catch ex As Exception
                        WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                        ShowErrorList = True
                    End Try
                Next


            ElseIf exbData.SelectedGroup.Key = "Data" Then

                ' Typed-data mode has no raw sample, so the standard deviation cell shows the
                ' hypothesized value. The sample size is used as typed.
                Dim oneZContinuous As New OneSampleZTest(txtSampleMean.Value, txtSampleSize.Value, txtHypMean.Value, txtHypStdDeviation.Value, 1 - (txtCI.Value) / 100, cboHypothesisType.SelectedItem.DataValue)
                Rows.Add(txtSampleSize.Value.ToString)
                Rows.Add(Format(oneZContinuous.Xbar, m_NumericFormat))
                Rows.Add(Format(txtHypStdDeviation.Value, m_NumericFormat))
                Rows.Add(Format(oneZContinuous.SEM, m_NumericFormat))
                Rows.Add("[" & Format(oneZContinuous.LowerConfidenceLimit, m_NumericFormat) & "; " & Format(oneZContinuous.UpperConfidenceLimit, m_NumericFormat) & "]")
                If chkLongOutput.Checked Then
                    Rows.Add(Format(oneZContinuous.LeftCriticalValue, m_NumericFormat))
                    Rows.Add(Format(oneZContinuous.RightCriticalValue, m_NumericFormat))
                    Rows.Add(Format(oneZContinuous.LeftProbability, m_NumericFormat))
                    Rows.Add(Format(oneZContinuous.RightProbability, m_NumericFormat))
                End If
                Rows.Add(Format(oneZContinuous.Statistic, m_NumericFormat))
                Rows.Add(Format(oneZContinuous.P, m_NumericFormat))
                Rows.Add(NullHypothesis(oneZContinuous.Reject))

                ' Typed-data mode yields a single row whose key is a blank space.
                outputFrame.AddRow(" ", Rows.ToArray)
                Rows.Clear()
            End If

            outputFrame.RowKeyHeader = ""

            ' Charts use only columns gathered in column mode; in typed-data mode the list is
            ' empty.
            If b Then ChartDraw(columns, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, AutoError.ci, 2, 95)

            SetOutput(cboReport.SelectedItem, cboGrid.SelectedItem, ReportWindow, GridWindow, outputFrame, description, Me.Text, Nothing, Nothing, False)

            Me.Cursor = Cursors.Default
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            ' Any failure outside the per-column handlers ends the dialog as Cancel. The Finally
            ' block closes the form in both outcomes.
            DialogResult = DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmParametricOneZTest_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    ''' <summary>
    ''' Suppresses the default help handling and opens the topic named after the form without its
    ''' "frm" prefix, giving "ParametricOneZTest.htm".
    ''' </summary>
    Private Sub frmParametricOneZTest_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmParametricOneZTest_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmParametricOneZTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim item As Infragistics.Win.ValueListItem
        Dim listItem As Infragistics.Win.UltraWinListView.UltraListViewItem

        ' Frame column i pairs with spread column i - 1, because the frame has one more leading
        ' column than the spread.
        For i = 1 To m_DataFrame.Cols - 1
            listItem = lvwVariables.Items.Add("")
            listItem.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            listItem.Value = m_DataFrame.Item(i).Label
            listItem.Tag = m_DataFrame.Item(i)
            listItem = Nothing
        Next

        ' Preselects the first variable so OK works without a manual pick.
        If lvwVariables.Items.Count > 0 Then lvwVariables.SelectedItems.Add(lvwVariables.Items(0))

        ' Adds one entry per HypothesisType value, with TwoSided selected as the default.
        For Each ht As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            item = cboHypothesisType.Items.Add(ht, Hypothesis(ht))
            If ht = HypothesisType.TwoSided Then cboHypothesisType.SelectedItem = item
        Next
        ' Sample size must be at least 2. The hypothesized standard deviation below must be
        ' non-negative, and the confidence level stays within 0 to 100.
        InitializeNumericEdit(txtSampleSize, 2, Integer.MaxValue, True, False, lblSampleSize.Text)
        InitializeNumericEdit(txtSampleMean, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblMean.Text)
        InitializeNumericEdit(txtHypStdDeviation, 0, Double.PositiveInfinity, False, False, lblStdDeviation.Text)
        InitializeNumericEdit(txtHypMean, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblHypMean.Text)
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        ' If the output combos cannot be initialized, the dialog closes at once.
        If Not InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()
        txtNumericFormat.Text = m_NumericFormat
        lvwVariables.MainColumn.Text = lvwVariables.Text
        ' Chart options stay disabled until a chart box is checked.
        SetGroupBox(grpOption, False)
    End Sub

    Private Sub txtNumericFormat_TextChanged(sender As Object, e As EventArgs) Handles txtNumericFormat.TextChanged
        Dim NumericFormat As String = txtNumericFormat.Text.Trim
        Try
            ' The preview shows a fixed sample value in the chosen format. For example, "F2"
            ' displays 123.46.
            lblNumericFormat.Text = (123.456789).ToString(NumericFormat)
        Catch ex As Exception
            ' Any format string that makes ToString throw falls back to "F4". The Finally block
            ' then stores the format both locally and in the shared statistics settings.
            NumericFormat = "F4"
        Finally
            m_NumericFormat = NumericFormat
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub chkHistogram_CheckedChanged(sender As Object, e As EventArgs) Handles chkHistogram.CheckedChanged, chkBoxPlot.CheckedChanged, chkHistogramCurve.CheckedChanged
        ' Shared by all three chart check boxes, so the option group is enabled while any of them
        ' is checked.
        SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub

    Sub New(ByVal df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        m_DataFrame = df
        m_Columns = _columns

        ' Widens the hypothesis drop-down for the French interface.
        If CurrentLanguage = Language.French Then cboHypothesisType.DropDownListWidth = 104

    End Sub

End Class
