' Runs a paired two-sample t-test and sends the results to a report, a grid and optional charts.
' The selected explorer-bar group picks the mode. "Factor" splits each chosen column by two levels
' of a factor column, "Column" tests every pairing of the two column lists, and "Data" uses
' typed-in summary values. OK_Button_Click checks the inputs and builds a text-only DataFrame
' whose headers come from a resource string. It then calls ttReport once per pair, and each call
' appends rows in the same column order. Load fills the lists from the DataFrame passed to the
' constructor, and cboFactor_ValueChanged builds and caches the level lists on demand.
Option Explicit On
Option Strict On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinEditors


Imports System
Imports System.ComponentModel
Imports System.Text

Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports FarPoint.Win.Spread

Partial Public Class frmParametricPairedTTest
    Inherits System.Windows.Forms.Form

    Public ReportWindow As frmReport
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True by ttReport whenever a test fails and is logged.
    ''' </summary>
    Public ShowErrorList As Boolean

    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Per-column caches of level items for cboLevel1 and cboLevel2, keyed by column; a value of
    ''' Nothing means the levels have not been built yet. Two separate dictionaries give each combo
    ''' its own ValueListItem instances.
    ''' </summary>
    Private m_dic1 As New Dictionary(Of DFColumn, ValueListItem())
    Private m_dic2 As New Dictionary(Of DFColumn, ValueListItem())
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Starts from the application option and is replaced by txtNumericFormat_TextChanged; every
    ''' Format call in ttReport uses it.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    Private m_Columns As Columns

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Each mode has its own checks; "Data" mode has none here and relies on the ranges set by
        ' InitializeNumericEdit in Load.
        If exbData.SelectedGroup.Key = "Factor" Then
            If lvwData.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + Me.lvwData.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData.Focus()
                Return
            End If

            If cboFactor.SelectedIndex = -1 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + grpFactor.Text + " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Return
            End If

            ' Both level combos are filled from the same level list in the same order, so equal
            ' indices mean the same level. When a factor has a single level, both combos sit at
            ' index 0 and this check stops the run.
            If cboLevel1.SelectedIndex = cboLevel2.SelectedIndex Then
                MsgBox(mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                cboLevel1.Focus()
                Return
            End If
        ElseIf exbData.SelectedGroup.Key = "Column" Then
            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + Me.lvwData2.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Return
            End If

            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + Me.lvwData1.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Return
            End If

        End If

        Dim GraphOption As Boolean = (chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)

        ' With no grid, no report and no chart there is nothing to produce, so a warning is logged
        ' and the dialog is cancelled.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso _
           CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso _
           Not GraphOption Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") + Me.Text + _
             mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Return
        End If

        Dim t As String
        Dim graph_columns As List(Of IDFColumn)
        Dim column_names As List(Of String)
        Dim df As DataFrame

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The report heading is two line breaks followed by the header text for the chosen
            ' hypothesis direction.
            t = vbCrLf + vbCrLf
            df = New DataFrame
            ' The tab-separated header list must line up with the row layout in ttReport: 0 to 3
            ' are N, mean, SD and SEM, 4 is correlation, 5 is the confidence interval, 6 to 9 are
            ' the long-output critical values and probabilities, and then come the statistic,
            ' degrees of freedom, P and the decision.
            column_names = New List(Of String)(Split(mainres.GetString("tt.two"), vbTab))

            Select Case CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType)
                Case HypothesisType.LeftSided
                    t += mainres.GetString("test.head.01.ls")
                Case HypothesisType.RightSided
                    t += mainres.GetString("test.head.01.rs")
                Case HypothesisType.TwoSided
                    t += mainres.GetString("test.head.01.ts")
            End Select

            ' The X in the confidence-interval header becomes the confidence level; for example,
            ' 95 in txtCI gives FormatPercent(0.95, 0), which is 95% in culture-dependent form.
            column_names(5) = column_names(5).Replace("X", FormatPercent(CDbl(txtCI.Value) / 100, 0))
            If Not chkLongOutput.Checked Then
                ' Removes headers 6 to 9 when short output is chosen, because ttReport then skips
                ' those four values.
                column_names.RemoveRange(6, 4)
            End If

            For Each colName As String In column_names
                df.AddColumn(New DataColumn(colName, GetType(String)))
            Next

            graph_columns = New List(Of IDFColumn)

            If Me.exbData.SelectedGroup.Key = "Factor" Then
                Dim groupingFactor As Factor = DirectCast(Me.cboFactor.SelectedItem.DataValue, DFColumn).GetFactor
                ' GetGroupings yields one subset per factor level, and each subset is found by the
                ' position of the chosen level's display text in Levels.
                Dim factor_subsets As Subset() = Subset.GetGroupings(groupingFactor)

                Dim subset1 As Subset = factor_subsets(Array.IndexOf(groupingFactor.Levels, cboLevel1.SelectedItem.DisplayText))
                Dim subset2 As Subset = factor_subsets(Array.IndexOf(groupingFactor.Levels, cboLevel2.SelectedItem.DisplayText))

                For Each lvItem As UltraListViewItem In lvwData.SelectedItems
                    Dim subset1Col As DFColumn
                    Dim subset2Col As DFColumn
                    Dim col As DFColumn = DirectCast(lvItem.Tag, DFColumn)

                    ' SubColumn keeps only the rows of one level. The labels are set to
                    ' "column-level" so the per-sample rows in long output name the level.
                    subset1Col = DirectCast(col.SubColumn(subset1), DFColumn)
                    subset2Col = DirectCast(col.SubColumn(subset2), DFColumn)

                    subset1Col.Label = col.Name + "-" + cboLevel1.SelectedItem.DisplayText
                    subset2Col.Label = col.Name + "-" + cboLevel2.SelectedItem.DisplayText

                    If GraphOption Then
                        ' The chart column holds the element-by-element differences of the two
                        ' samples; for example, values 5 and 3 give 2.
                        graph_columns.Add(New DFNumericColumn(subset1Col.Name + " - " + subset2Col.Name, _
                            DoubleVector.Subtract(subset1Col.ToDoubleVector(), subset2Col.ToDoubleVector()).ToArray()))
                    End If

                    ttReport(df, subset1Col, subset2Col)
                Next
            ElseIf Me.exbData.SelectedGroup.Key = "Column" Then
                ' Every column in the first list is paired with every column in the second, so 2
                ' and 3 selections give 6 tests. ttReport adds no row when both sides are the same
                ' column.
                For Each lvItem1 As UltraListViewItem In lvwData1.SelectedItems
                    Dim col1 As DFColumn = DirectCast(lvItem1.Tag, DFColumn)
                    For Each lvItem2 As UltraListViewItem In lvwData2.SelectedItems
                        Dim col2 As DFColumn = DirectCast(lvItem2.Tag, DFColumn)
                        If GraphOption Then
                            graph_columns.Add(New DFNumericColumn(col1.Name + " - " + col2.Name, _
                                DoubleVector.Subtract(col1.ToDoubleVector(), col2.ToDoubleVector()).ToArray()))
                        End If

                        ttReport(df, col1, col2)
                    Next
                Next
            ElseIf Me.exbData.SelectedGroup.Key = "Data" Then
                ' Typed-in summaries have no paired columns to correlate, so column 4
                ' (correlation) is dropped; ttReport also skips that value when item1 is Nothing.
                df.RemoveColumn(4)
                ttReport(df)
            End If

            df.RowKeyHeader = ""

            If GraphOption Then
                ChartDraw(graph_columns, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, _
                          chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, _
                          ChartTools.AutoError.ci, 2, 95)
            End If

            ' Sends the finished table and the heading to whichever of the report and grid outputs
            ' were chosen.
            SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), _
                        Me.ReportWindow, Me.GridWindow, df, t, Me.Text, Nothing, Nothing, False)

            Me.Cursor = Cursors.Default
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Also called by OK_Button_Click when no output is selected.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmParametricPairedTTest_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmParametricPairedTTest_HelpButtonClicked(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help-button behaviour; the topic name is the form
        ' name without "frm", which gives ParametricPairedTTest.htm.
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmParametricPairedTTest_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled stops F1 help from going up to the parent; it opens the same
        ' topic as the help button.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmParametricPairedTTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _item As UltraListViewItem
        Dim _item2 As UltraListViewItem
        Dim _item3 As UltraListViewItem
        ' Starts at column 1, so column 0 of the DataFrame is never offered, and m_Columns(j - 1)
        ' describes m_DataFrame(j). Each column's Tag is read back by DirectCast in
        ' OK_Button_Click.
        For j = 1 To m_DataFrame.Cols - 1
            _item = lvwData.Items.Add("")
            _item.Appearance.Image = ColumnGetImage(m_Columns(j - 1))
            _item.Value = m_DataFrame(j).Label
            _item.Tag = m_DataFrame(j)

            _item = Nothing

            _item2 = lvwData2.Items.Add("")
            _item2.Appearance.Image = ColumnGetImage(m_Columns(j - 1))
            _item2.Value = m_DataFrame(j).Label
            _item2.Tag = m_DataFrame(j)

            _item2 = Nothing

            _item3 = lvwData1.Items.Add("")
            _item3.Appearance.Image = ColumnGetImage(m_Columns(j - 1))
            _item3.Value = m_DataFrame(j).Label
            _item3.Tag = m_DataFrame(j)

            _item3 = Nothing

            With cboFactor.Items.Add(m_DataFrame(j), m_Columns(j - 1).Label)
                .Appearance.Image = ColumnGetImage(m_Columns(j - 1))
            End With

            ' Seeds both caches with Nothing so cboFactor_ValueChanged knows the levels are still
            ' to be built; Add would throw on a repeated column key.
            Me.m_dic1.Add(DirectCast(m_DataFrame(j), DFColumn), Nothing)
            Me.m_dic2.Add(DirectCast(m_DataFrame(j), DFColumn), Nothing)

        Next

        ' Every hypothesis type is offered, and two-sided is selected by default.
        For Each h As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            Dim _HT As ValueListItem = cboHypothesisType.Items.Add(h, Hypothesis(h))
            If h = HypothesisType.TwoSided Then
                cboHypothesisType.SelectedItem = _HT
            End If
        Next

        ' Sample size must be at least 2, the standard deviation must not be negative, and the
        ' confidence level is a percentage from 0 to 100.
        InitializeNumericEdit(txtSampleSize, 2, Integer.MaxValue, True, False, lblSampleSize.Text)
        InitializeNumericEdit(txtSampleMean, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblMean.Text)
        InitializeNumericEdit(txtSampleStdDeviation, 0, Double.PositiveInfinity, False, False, lblStdDeviation.Text)
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' If the output combos cannot be set up, the form closes right away.
        If InitializeOutputCombo(Me.cboReport, Me.cboGrid) = False Then
            Close()
        End If

        txtNumericFormat.Text = m_NumericFormat

        Me.exbData.ShowDefaultContextMenu = False

        Me.lvwData.MainColumn.Text = Me.lvwData.Text
        Me.lvwData1.MainColumn.Text = Me.lvwData1.Text
        Me.lvwData2.MainColumn.Text = Me.lvwData2.Text

        ' The chart options stay disabled until one of the chart boxes is checked; see
        ' chkHistogram_CheckedChanged.
        SetGroupBox(Me.grpOption, False)
    End Sub

    ''' <summary>
    ''' Adds one result row to df. With long output and two columns, it also adds one summary row
    ''' for each sample. It returns False, without a row, when both columns are the same object or
    ''' when the test throws.
    ''' </summary>
    Private Function ttReport(ByVal df As DataFrame, Optional ByVal item1 As DFColumn = Nothing, _
                              Optional ByVal item2 As DFColumn = Nothing) As Boolean

        Dim output_title As String = mainres.GetString("tt.two.diff")

        Try
            Dim tt As New TwoSamplePairedTTest
            Dim content As New List(Of String)

            If item1 Is Nothing Then
                ' With no columns, the test uses the typed mean, SD and size of the differences.
                ' Alpha is 1 minus CI/100, so 95 gives 0.05.
                tt = New TwoSamplePairedTTest(CDbl(txtSampleMean.Value), CDbl(txtSampleStdDeviation.Value), _
                                              CInt(txtSampleSize.Value), _
                                          1 - CDbl(txtCI.Value) / 100, _
                                          CType(Me.cboHypothesisType.SelectedItem.DataValue, HypothesisType))
            Else
                If item1 Is item2 Then Return False

                tt = New TwoSamplePairedTTest(DirectCast(item1, IDFColumn), _
                                              DirectCast(item2, IDFColumn), _
                                              1 - CDbl(txtCI.Value) / 100, _
                                              CType(Me.cboHypothesisType.SelectedItem.DataValue, HypothesisType))

                ' The row title names the pair as "label1 - label2".
                output_title = item1.Label.Trim() + " - " + item2.Label.Trim()
            End If

            content.Add(tt.N.ToString())
            content.Add(Format(tt.Xbar, m_NumericFormat))
            content.Add(Format(tt.S, m_NumericFormat))
            content.Add(Format(tt.SEM, m_NumericFormat))

            If Not IsNothing(item1) Then
                ' Correlation appears only when two columns are given, and it fills header 4.
                content.Add(Format(StatsFunctions.NaNCorrelation(item1, item2), m_NumericFormat))
            End If

            ' The confidence interval goes in one cell as "[lower; upper]" and fills header 5.
            content.Add("[" + Format(tt.LowerConfidenceLimit, m_NumericFormat) + "; " + Format(tt.UpperConfidenceLimit, m_NumericFormat) + "]")

            If chkLongOutput.Checked Then
                content.Add(Format(tt.LeftCriticalValue, m_NumericFormat))
                content.Add(Format(tt.RightCriticalValue, m_NumericFormat))
                content.Add(Format(tt.LeftProbability, m_NumericFormat))
                content.Add(Format(tt.RightProbability, m_NumericFormat))
            End If

            content.Add(Format(tt.Statistic, m_NumericFormat))
            content.Add(CStr(tt.DegreesOfFreedom))
            content.Add(Format(tt.P, m_NumericFormat))
            ' NullHypothesis turns the reject flag into the decision text for the last column.
            content.Add(NullHypothesis(tt.Reject))
            df.AddRow(output_title, CType(content.ToArray, Object()))
            content.Clear()

            If chkLongOutput.Checked AndAlso Not IsNothing(item1) Then

                ' Each summary row gives the sample's count, mean, unbiased SD and standard error,
                ' where SE = SD / sqrt(count); for example, SD 2 with count 16 gives 0.5.
                content.Add(StatsFunctions.NaNCount(item1).ToString())
                content.Add(Format(StatsFunctions.NaNMean(item1), m_NumericFormat))
                content.Add(Format(StatsFunctions.NaNStandardDeviation(item1, BiasType.Unbiased), m_NumericFormat))
                content.Add(Format(StatsFunctions.NaNStandardDeviation(item1, BiasType.Unbiased) / Math.Sqrt(StatsFunctions.NaNCount(item1)), m_NumericFormat))

                ' Four values plus ten blanks give the 14 cells of a long-output row (4 +
                ' correlation + interval + 4 + 4).
                For i = 1 To 10
                    content.Add("")
                Next

                df.AddRow(item1.Label.Trim(), CType(content.ToArray, Object()))

                content.Clear()

                content.Add(StatsFunctions.NaNCount(item2).ToString())
                content.Add(Format(StatsFunctions.NaNMean(item2), m_NumericFormat))
                content.Add(Format(StatsFunctions.NaNStandardDeviation(item2, BiasType.Unbiased), m_NumericFormat))
                content.Add(Format(StatsFunctions.NaNStandardDeviation(item2, BiasType.Unbiased) / Math.Sqrt(StatsFunctions.NaNCount(item2)), m_NumericFormat))

                For i = 1 To 10
                    content.Add("")
                Next

                df.AddRow(item2.Label.Trim(), CType(content.ToArray, Object()))

                content.Clear()
            End If

            Return True

        Catch e As InvalidArgumentException
            WriteLogMessages(e, TraceEventType.Warning, output_title, False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False
        Catch e As Exception
            WriteLogMessages(e, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False
        End Try

    End Function

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        ' Tries the format on 123.456789 to fill the preview label; an invalid format falls back
        ' to F4, and the preview label then keeps its last text.
        Dim s As String = txtNumericFormat.Text.Trim()

        Try
            lblNumericFormat.Text = 123.456789.ToString(s)
        Catch ex As Exception
            s = "F4"
        Finally
            ' Stored both here and in the global stats setting, even after a fallback.
            m_NumericFormat = s
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the text typed in txtCI when its drop-down closes, so txtCI.Value matches what
        ' is shown.
        DirectCast(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

    Private Sub cboFactor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFactor.ValueChanged
        Dim _DFColumn As DFColumn
        Try
            _DFColumn = CType(cboFactor.SelectedItem.DataValue, DFColumn)
            ' The level combos are cleared on every factor change before being refilled.
            cboLevel1.Items.Clear()
            cboLevel2.Items.Clear()

            ' Builds the level items only the first time a column is chosen. Every item carries
            ' the column as its value and the level as its display text.
            If m_dic1.Item(_DFColumn) Is Nothing Then
                Cursor = Cursors.WaitCursor
                Dim lst1 As New List(Of ValueListItem)
                Dim lst2 As New List(Of ValueListItem)
                For Each o As Object In _DFColumn.GetFactor.Levels
                    lst1.Add(New ValueListItem(_DFColumn, o.ToString()))
                    lst2.Add(New ValueListItem(_DFColumn, o.ToString()))
                Next
                m_dic1.Item(_DFColumn) = lst1.ToArray
                m_dic2.Item(_DFColumn) = lst2.ToArray
                Cursor = Cursors.Default

                ' A factor with no levels leaves both combos empty; its empty array stays cached.
                If m_dic1.Item(_DFColumn).Length = 0 Then
                    Return
                End If
            End If

            cboLevel1.Items.AddRange(m_dic1.Item(_DFColumn))
            cboLevel2.Items.AddRange(m_dic2.Item(_DFColumn))

            ' Both combos start on the first level, and cboLevel2 then moves to the second level
            ' when there is one, so the default pair differs.
            If cboLevel1.Items.Count > 0 Then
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

    ''' <summary>
    ''' Shared by all three chart check boxes: the options group is enabled while any of them is
    ''' checked.
    ''' </summary>
    Private Sub chkHistogram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHistogram.CheckedChanged, chkBoxPlot.CheckedChanged, chkHistogramCurve.CheckedChanged
        SetGroupBox(Me.grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub

    Public Sub New(ByVal df As DataFrame, ByVal _columns As Columns)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_DataFrame = df
        ' Both values must be set here, before Load reads them to fill the lists.
        m_Columns = _columns

        If CurrentLanguage = Language.French Then
            Me.cboHypothesisType.DropDownListWidth = 104
        End If

    End Sub

End Class
