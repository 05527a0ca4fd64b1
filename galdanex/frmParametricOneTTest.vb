' Runs a one-sample t test, either on the data-frame columns the user picks or on a mean, standard
' deviation and size typed in by hand, and sends a table of results plus a heading text to the
' report and grid outputs, optionally drawing charts of the columns. Load fills the variable list,
' the hypothesis combo and the numeric editors. OK_Button_Click then builds a string-typed
' DataFrame whose headers come from a tab-separated resource and adds one row per test.
' m_NumericFormat controls every formatted number and can be changed while the form is open. The
' form closes itself after OK, whether the run succeeds or fails.
Option Explicit On
Option Strict On

Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports C1.Win.C1Input
Imports Infragistics
Imports FarPoint.Win.Spread

Public Class frmParametricOneTTest
    Inherits System.Windows.Forms.Form

    Public ReportWindow As frmReport

    ''' <summary>
    ''' Passed to ChartTools.ChartDraw together with the columns gathered in OK_Button_Click.
    ''' </summary>
    Public ChartList As New List(Of frmChart)

    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True whenever a single column's test throws; the loop keeps going to the next column
    ''' instead of aborting.
    ''' </summary>
    Public ShowErrorList As Boolean
    Private m_DataFrame As DataFrame
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Starts from the application-wide option and is replaced by txtNumericFormat_TextChanged,
    ''' falling back to "F4" when the text is not a valid format.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    ''' <summary>
    ''' Indexed one position lower than m_DataFrame in Load, so m_Columns(i - 1) pairs with
    ''' m_DataFrame(i).
    ''' </summary>
    Private m_Columns As Columns

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '  Parameter checking
        If lvwVariables.SelectedItems.Count < 1 AndAlso
             exbData.SelectedGroup.Key = "Column" Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Exit Sub
        End If
        Dim CHART_OUTPUT As Boolean = (chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
        ' With no report, no grid and no chart requested there is nothing to produce, so a warning
        ' is logged and the dialog is cancelled.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso Not (CHART_OUTPUT) Then
            WriteLogMessages(New Exception(String.Concat(mainres.GetString("REPORT.ERROR.IN"), Me.Text, mainres.GetString("REPORT.ATTEMPT"))), TraceEventType.Warning, "", True, CommonSound.newerror, True)

            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try

            Cursor = Cursors.WaitCursor

            Dim report As String = ControlChars.NewLine & ControlChars.NewLine

            Dim df As New DataFrame

            ' The heading text depends on the hypothesis direction, and its "X" placeholder is
            ' then replaced by the hypothesized mean.
            Select Case CInt(cboHypothesisType.SelectedItem.DataValue)
                Case HypothesisType.LessThan : report &= mainres.GetString("test.head.03.ls")
                Case HypothesisType.GreaterThan : report &= mainres.GetString("test.head.03.rs")
                Case HypothesisType.TwoSided : report &= mainres.GetString("test.head.03.ts")
            End Select
            report = report.Replace("X", txtHypMean.Value.ToString()) & ControlChars.NewLine

            Dim ColumnHeaders = New List(Of String)(Split(mainres.GetString("tt.one"), ControlChars.Tab))

            ' Header 4 is the confidence-interval column, e.g. txtCI = 95 gives
            ' FormatPercent(0.95, 0), which renders as a whole-number percentage.
            ColumnHeaders(4) = ColumnHeaders(4).Replace("X", FormatPercent((CDbl(txtCI.Value) / 100), 0))

            If Not chkLongOutput.Checked = True Then
                ' Drops headers 5 to 8, the same four slots the long-output rows fill with
                ' critical values and probabilities, so each row's cell count keeps matching the
                ' header count.
                ColumnHeaders.RemoveRange(5, 4)
            End If
            For Each item In ColumnHeaders
                df.AddColumn(New DataColumn(item, GetType(String)))
            Next

            Dim collection As New List(Of IDFColumn)
            Dim OneTTest As New OneSampleTTest
            Dim RowItems As New List(Of String)

            If exbData.SelectedGroup.Key = "Column" Then

                For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems

                    Dim col As DFColumn = DirectCast(item.Tag, DFColumn)
                    ' The column joins the chart set before its test runs, so a column whose test
                    ' fails is still charted.
                    If CHART_OUTPUT Then collection.Add(col)
                    Try
                        ' The significance level is derived from the confidence level: 95 becomes
                        ' 1 - 0.95 = 0.05.
                        OneTTest = New OneSampleTTest(col, CDbl(txtHypMean.Value), 1 - CDbl(txtCI.Value) / 100, CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType))

                        RowItems.Add(StatsFunctions.NaNCount(col).ToString())
                        RowItems.Add(Format(OneTTest.Xbar, m_NumericFormat))
                        ' Unbiased means the n - 1 divisor.
                        RowItems.Add(Format(StatsFunctions.NaNStandardDeviation(col, BiasType.Unbiased), m_NumericFormat))
                        RowItems.Add(Format(OneTTest.SEM, m_NumericFormat))
                        RowItems.Add("[" & Format(OneTTest.LowerConfidenceLimit, m_NumericFormat) & "; " & Format(OneTTest.UpperConfidenceLimit, m_NumericFormat) & "]")
                        If chkLongOutput.Checked Then RowItems.Add(Format(OneTTest.LeftCriticalValue, m_NumericFormat))
                        If chkLongOutput.Checked Then RowItems.Add(Format(OneTTest.RightCriticalValue, m_NumericFormat))
                        If chkLongOutput.Checked Then RowItems.Add(Format(OneTTest.LeftProbability, m_NumericFormat))
                        If chkLongOutput.Checked Then RowItems.Add(Format(OneTTest.RightProbability, m_NumericFormat))
                        ' Statistic, P and the verdict always come last, after the optional
                        ' long-output cells, matching the header order.
                        RowItems.Add(Format(OneTTest.Statistic, m_NumericFormat))
                        RowItems.Add(Format(OneTTest.P, m_NumericFormat))
                        RowItems.Add(NullHypothesis(OneTTest.Reject))

                        ' The row key is the column name; RowItems is cleared so it can be reused
                        ' for the next column.
                        df.AddRow(col.Name, RowItems.ToArray)
                        RowItems.Clear()

                    Catch noException As InvalidArgumentException
                        ' Argument errors are logged as warnings under the column name, while
                        ' other errors are logged as errors; neither stops the remaining columns.
                        WriteLogMessages(noException, TraceEventType.Warning, col.Name, False, CommonSound.newerror, True)
                        ShowErrorList = True
                    Catch ex As Exception
                        WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                        ShowErrorList = True
                    End Try
                Next

            ElseIf exbData.SelectedGroup.Key = "Data" Then

                ' In this mode any exception is not caught per row but falls to the outer handler,
                ' which cancels the dialog.
                OneTTest = New OneSampleTTest(CDbl(txtSampleMean.Value), CDbl(txtSampleStdDeviation.Value), CInt(txtSampleSize.Value), CDbl(txtHypMean.Value), 1 - CDbl(txtCI.Value) / 100, CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType))

                RowItems.Add(txtSampleSize.Value.ToString)
                RowItems.Add(Format(OneTTest.Xbar, m_NumericFormat))
                ' Shows the entered standard deviation, not a value recomputed by the test.
                RowItems.Add(Format(txtSampleStdDeviation.Value, m_NumericFormat))
                RowItems.Add(Format(OneTTest.SEM, m_NumericFormat))
                RowItems.Add("[" & Format(OneTTest.LowerConfidenceLimit, m_NumericFormat) & "; " & Format(OneTTest.UpperConfidenceLimit, m_NumericFormat) & "]")
                If chkLongOutput.Checked Then RowItems.Add(Format(OneTTest.LeftCriticalValue, m_NumericFormat))
                If chkLongOutput.Checked Then RowItems.Add(Format(OneTTest.RightCriticalValue, m_NumericFormat))
                If chkLongOutput.Checked Then RowItems.Add(Format(OneTTest.LeftProbability, m_NumericFormat))
                If chkLongOutput.Checked Then RowItems.Add(Format(OneTTest.RightProbability, m_NumericFormat))
                RowItems.Add(Format(OneTTest.Statistic, m_NumericFormat))
                RowItems.Add(Format(OneTTest.P, m_NumericFormat))
                RowItems.Add(NullHypothesis(OneTTest.Reject))

                ' A single row with a blank key, since there is no column name.
                df.AddRow(" ", RowItems.ToArray)
                RowItems.Clear()

            End If

            If CHART_OUTPUT Then
                ' In "Data" mode the collection stays empty, because only the column branch fills
                ' it.
                ChartTools.ChartDraw(collection, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95)
            End If
            SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, df, report, Text, Nothing, Nothing, False)
            Cursor = Cursors.Default

            DialogResult = DialogResult.OK
        Catch ex As Exception
            DialogResult = DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' Runs after both success and failure, so the dialog never stays open after OK.
            Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

#Region " frmParametricOneTTest "

    Public Sub New(ByVal df As DataFrame, ByVal _columns As Columns)
        InitializeComponent()
        Me.m_DataFrame = df
        Me.m_Columns = _columns
        ' Widens the hypothesis dropdown for French, where the option texts need more room.
        If CurrentLanguage = Language.French Then cboHypothesisType.DropDownListWidth = 104
    End Sub

    Private Sub frmParametricOneTTest_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmParametricOneTTest_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        e.Cancel = True
        ' The topic name is the form's Name without "frm", followed by ".htm".
        ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmParametricOneTTest_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmParametricOneTTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim item As Win.UltraWinListView.UltraListViewItem


        ' Starts at 1, so data-frame column 0 is never offered as a variable.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            item = lvwVariables.Items.Add("")
            item.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item.Value = m_DataFrame(i).Label
            ' OK_Button_Click casts this Tag back to DFColumn.
            item.Tag = m_DataFrame(i)
            item = Nothing
        Next
        ' selection de la premiere variable
        If lvwVariables.Items.Count > 0 Then
            ' Preselects the first variable so OK can run immediately in column mode.
            lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        End If
        ' Every HypothesisType value is listed, and TwoSided becomes the default choice.
        For Each hypType As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            Dim ItemData As Infragistics.Win.ValueListItem = cboHypothesisType.Items.Add(hypType, Hypothesis(hypType))
            If hypType = HypothesisType.TwoSided Then cboHypothesisType.SelectedItem = ItemData
        Next
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        ' A sample size below 2 is not accepted.
        InitializeNumericEdit(txtSampleSize, 2, Integer.MaxValue, True, False, lblSampleSize.Text)
        InitializeNumericEdit(txtSampleMean, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblMean.Text)
        InitializeNumericEdit(txtSampleStdDeviation, 0, Double.PositiveInfinity, False, False, lblStdDeviation.Text)
        InitializeNumericEdit(txtHypMean, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblHypMean.Text)
        lvwVariables.MainColumn.Text = lvwVariables.Text
        ' If the output combos cannot be set up, the form closes during Load.
        If (Not InitializeOutputCombo(cboReport, cboGrid)) Then Close()
        txtNumericFormat.Text = m_NumericFormat
        ' Options stay disabled until a chart checkbox is ticked; chkHistogram_CheckedChanged
        ' turns them back on.
        SetGroupBox(grpOption, False)
    End Sub
    Private Sub txtNumericFormat_TextChanged(sender As Object, e As EventArgs) Handles txtNumericFormat.TextChanged
        Dim txt = txtNumericFormat.Text.Trim
        Try
            ' Previews the format on a fixed sample number; an invalid format throws and triggers
            ' the "F4" fallback.
            lblNumericFormat.Text = (123.456789).ToString(txt)
        Catch ex As Exception
            txt = "F4"
        Finally
            m_NumericFormat = txt
            ' Also writes the format to the shared StatsSettings, so the change outlives this
            ' form.
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub
    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtSampleMean.DropDownClosed, txtSampleStdDeviation.DropDownClosed, txtSampleSize.DropDownClosed, txtCI.DropDownClosed, txtHypMean.DropDownClosed
        ' Commits the typed text when the dropdown closes, so OK reads the value the user sees.
        DirectCast(sender, C1NumericEdit).UpdateValueWithCurrentText()
    End Sub
    Private Sub chkHistogram_CheckedChanged(sender As Object, e As EventArgs) Handles chkHistogram.CheckedChanged, chkHistogramCurve.CheckedChanged, chkBoxPlot.CheckedChanged
        ' The options group is enabled while any chart checkbox is checked.
        SetGroupBox(grpOption, chkHistogram.Checked OrElse chkHistogramCurve.Checked OrElse chkBoxPlot.Checked)
    End Sub

#End Region

End Class
