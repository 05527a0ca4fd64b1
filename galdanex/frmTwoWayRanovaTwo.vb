' Runs a two-way ranova on each variable picked in the list, against two factor columns picked in
' the combos. It then hands the resulting text report, the result tables and the optional chart
' groupings to the shared output and chart helpers. The constructor stores the DataFrame, and Load
' fills the list and both factor combos from it. OK_Button_Click validates the choices and builds
' a three-column subset for each variable. It runs TwoWayRanovaTwo on that subset, adds any
' checked factor estimations, and collects sub-columns per factor-level pair for charting. The
' form always closes when it finishes. The numeric format box feeds both the report format and the
' shared StatsSettings value.
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports C1.Win.C1Chart
Imports C1.Win.C1Input

Public Class frmTwoWayRanovaTwo

#Region "Variables Declaration"
    ''' <summary>
    ''' ReportWindow and GridWindow are passed to SetOutput, and ChartList is passed to
    ''' ChartTools.ChartDraw, so the output windows that the helpers use end up here.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True whenever one selected variable fails inside the loop; this form never resets it
    ''' to False.
    ''' </summary>
    Public ShowErrorList As Boolean
    ''' <summary>
    ''' Supplied by the constructor and read by Load, so it must be set before the form is shown.
    ''' </summary>
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Starts from the global option and is replaced whenever txtNumericFormat changes.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    Private m_loading As Boolean = True
#End Region

#Region "Button click events"
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' The checks run in order (variables, factor A, factor B), and each one stops at the first
        ' missing choice and focuses that control.
        If lvwData.SelectedItems.Count = 0 Then
            MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & lvwData.MainColumn.Text & " = ?", MsgBoxStyle.Information)
            lvwData.Focus()
            Exit Sub
        End If

        If cboFactorA.SelectedIndex = -1 Then
            MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & grpFactorA.Text & " = ?", MsgBoxStyle.Information)
            cboFactorA.Focus()
            Exit Sub
        End If

        If cboFactorB.SelectedIndex = -1 Then
            MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & grpFactorB.Text & " = ?", MsgBoxStyle.Information)
            cboFactorB.Focus()
            Exit Sub
        End If

        ' Any one of the three chart boxes is enough to produce charts.
        Dim ShowChart As Boolean = (chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)

        ' With no grid, no report and no chart there is nothing to output, so a warning is logged
        ' and the dialog cancels.
        If DirectCast(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso DirectCast(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso Not ShowChart Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Call Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim Report As String = ""
            Dim ReportData As New List(Of DataFrame)


            Dim f1 As IDFColumn = cboFactorA.SelectedItem.DataValue
            Dim f2 As IDFColumn = cboFactorB.SelectedItem.DataValue
            Dim ReportDF As New DataFrame()

            'BoxPlot data structure
            '------------------------
            Dim PlotData As New Dictionary(Of IDFColumn, List(Of IDFColumn))
            Dim ColList As List(Of IDFColumn)

            For Each i As UltraListViewItem In lvwData.SelectedItems

                Dim c As DFColumn = i.Tag
                Try
                    ' Column order matters: factor A sits at 0, factor B at 1 and the variable at
                    ' 2, which matches the indices passed to TwoWayRanovaTwo and
                    ' GetAnovaEstimation below.
                    Dim ss As New Subset(New Int32() _
                    {m_DataFrame.IndexOfColumn(f1.Name), _
                     m_DataFrame.IndexOfColumn(f2.Name), _
                     m_DataFrame.IndexOfColumn(c.Name)})

                    ' ReportDF is rebuilt for each variable, so nothing carries over between
                    ' iterations.
                    ReportDF = m_DataFrame.GetColumns(ss).CleanAndRemoveRows()

                    'Report
                    '-------
                    Report &= "-=-=-=-= " & c.Label.Trim & " / " & f1.Label.Trim & " / " & f2.Label.Trim & " =-=-=-=-" & vbCrLf & vbCrLf
                    Report &= mainres.GetString("test.owa.table") & vbCrLf
                    Dim Ranova As New TwoWayRanovaTwo(ReportDF, 0, 1, 2)
                    Dim TabResult As TwoWayRanovaTwoTable = ANOVASetLabel(Ranova.RanovaTable)
                    ' The table text is wrapped in a DataFrame for formatting, and the
                    ' missing-value marker is stripped so empty cells print blank.
                    Report &= GetFormattedData(New DataFrame(TabResult.ToString), Nothing, Nothing, True, False, False).Replace(OptionData.StringMissingValue, "") & vbCrLf

                    ' ReportData is filled in the same order as the report text: the table first,
                    ' then any estimation frames.
                    ReportData.Add(New DataFrame(TabResult.ToDataTable))


                    If chkMeanA.Checked Then
                        'DataFrame pour la generation de l'estimation'
                        ReportDF = GetAnovaEstimation(m_DataFrame.GetColumns(ss).CleanAndRemoveRows, 0, 2, Ranova.GrandMean, 1 - CDbl(txtCI.Value), cboHypothesisType.SelectedItem.DataValue, m_NumericFormat)
                        ReportDF.RowKeyHeader = f1.Label.Trim
                        Report &= vbCrLf & GetFormattedData(ReportDF, Nothing, Nothing, True, True, False) & vbCrLf
                        ReportData.Add(ReportDF)
                    End If

                    If chkMeanB.Checked Then
                        'DataFrame pour la generation de l'estimation
                        ReportDF = GetAnovaEstimation(m_DataFrame.GetColumns(ss).CleanAndRemoveRows, 1, 2, Ranova.GrandMean, 1 - CDbl(txtCI.Value), cboHypothesisType.SelectedItem.DataValue, m_NumericFormat)
                        ReportDF.RowKeyHeader = f2.Label.Trim
                        Report &= vbCrLf & GetFormattedData(ReportDF, Nothing, Nothing, True, True, False) & vbCrLf
                        ReportData.Add(ReportDF)
                    End If


                    If ShowChart Then
                        Dim SelectedOrIntegralFactor1 As IDFColumn = f1
                        Dim SelectedOrIntegralFactor2 As IDFColumn = f2
                        Dim SelectedOrIntegralData As IDFColumn = c

                        ' When checked, the factor and data columns are cleaned together before
                        ' their levels and groupings are taken.
                        If chkExcludeMissingValue.Checked Then
                            Dim CleanDF As DataFrame = m_DataFrame.GetColumns(ss).CleanAndRemoveRows()
                            SelectedOrIntegralFactor1 = CleanDF(0)
                            SelectedOrIntegralFactor2 = CleanDF(1)
                            SelectedOrIntegralData = CleanDF(2)
                        End If
                        'Data structure for the BoxPlot
                        Dim ColumnLevels As New ArrayList(SelectedOrIntegralFactor1.GetFactor().Levels)
                        Dim VariableLevels As New ArrayList(SelectedOrIntegralFactor2.GetFactor().Levels)
                        ColList = New List(Of IDFColumn)

                        Dim iidx(,) As Subset

                        ' The result is indexed by the level of factor A and then by the level of
                        ' factor B.
                        iidx = CenterSpace.NMath.Stats.Subset.GetGroupings(SelectedOrIntegralFactor1.GetFactor(), SelectedOrIntegralFactor2.GetFactor())

                        ' r and c1 are inclusive upper bounds. For example, 3 levels of A and 2
                        ' levels of B give at most 6 sub-columns labelled "a; b", and empty cells
                        ' are skipped.
                        Dim r As Integer = ColumnLevels.Count - 1
                        Dim c1 As Integer = VariableLevels.Count - 1
                        Dim SubCol As IDFColumn
                        For i1 As Integer = 0 To r
                            For j1 As Integer = 0 To c1
                                If iidx(i1, j1).Length <> 0 Then
                                    SubCol = SelectedOrIntegralData.SubColumn(iidx(i1, j1))
                                    SubCol.Label = ColumnLevels(i1).ToString & "; " & VariableLevels(j1).ToString
                                    ColList.Add(SubCol)
                                End If
                            Next
                        Next
                        PlotData.Add(c, ColList)
                    End If
                Catch ex As InvalidArgumentException
                    WriteLogMessages(ex, TraceEventType.Warning, c.Name, False, CommonSound.newerror, True)
                    ShowErrorList = True
                Catch ex As Exception
                    WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                    ShowErrorList = True
                End Try
            Next

            If ShowChart Then
                ' Called once after the loop so that every variable's groupings are drawn
                ' together; the title joins the two factor labels.
                ChartTools.ChartDraw(PlotData, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing, f1.Label & "; " & f2.Label, 0)
            End If

            ' The text report and the table list built up over all variables are sent to the
            ' chosen outputs.
            SetOutput(cboReport.SelectedItem, cboGrid.SelectedItem, ReportWindow, GridWindow, ReportData, Report, Me.Text & vbCrLf, False)

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ' An outer failure cancels the dialog, while errors for single variables still leave
            ' it at OK.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' Runs on every path, so the form always closes after OK.
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Form events"

    Private Sub frmTwoWayRanovaTwo_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'Window is active and load is complete
        m_loading = False
    End Sub

    Private Sub frmTwoWayRanovaTwo_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode. The topic name is the form name without
        ' "frm", which gives "TwoWayRanovaTwo.htm".
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmTwoWayRanovaTwo_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmTwoWayRanovaTwo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim xcol As FarPoint.Win.Spread.Columns
        xcol = frmMain.ActiveData.Book.ActiveSheet.Columns

        'Build available variables list
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim lvItem As UltraListViewItem = lvwData.Items.Add("")
            lvItem.Appearance.Image = ColumnGetImage(xcol.Item(i - 1))
            lvItem.Value = m_DataFrame(i).Label
            ' The Tag keeps the column so that OK_Button_Click can read it back as c.
            lvItem.Tag = m_DataFrame(i)
            lvItem = Nothing

            ' Each factor combo stores the column as its DataValue, which OK_Button_Click reads
            ' back as f1 and f2. The same column can be chosen for both factors.
            cboFactorA.Items.Add(m_DataFrame(i), xcol.Item(i - 1).Label).Appearance.Image = ColumnGetImage(xcol.Item(i - 1))

            cboFactorB.Items.Add(m_DataFrame(i), xcol.Item(i - 1).Label).Appearance.Image = ColumnGetImage(xcol.Item(i - 1))
        Next


        Dim v As ValueListItem
        ' Every HypothesisType value is offered, and TwoSided is selected by default.
        For Each h As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            v = cboHypothesisType.Items.Add(h, Hypothesis(h))
            If h = HypothesisType.TwoSided Then _
                cboHypothesisType.SelectedItem = v
        Next

        'Set the confidence interval value range
        InitializeNumericEdit(txtCI, 0, 1, False, False, lblCL.Text)

        ' If the output combos cannot be set up, the dialog closes right away.
        If Not InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()

        txtNumericFormat.Text = m_NumericFormat
        lvwData.MainColumn.Text = lvwData.Text
    End Sub
#End Region


    Private Sub txtNumericFormat_TextChanged(sender As Object, e As EventArgs) Handles txtNumericFormat.TextChanged

        Dim tempNumericFormat As String = txtNumericFormat.Text.Trim

        Try
            ' The typed format is tried on a sample number. For example, "N2" shows 123.46, and an
            ' invalid format throws and falls back to "F4".
            lblNumericFormat.Text = (123.456789).ToString(tempNumericFormat)
        Catch ex As Exception
            tempNumericFormat = "F4"
        Finally
            ' Runs even on failure, so the form value and the shared StatsSettings value always
            ' match.
            m_NumericFormat = tempNumericFormat
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub txtAlpha_DropDownClosed(sender As Object, e As DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the typed text so that txtCI.Value is current when OK reads it.
        DirectCast(sender, C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

    Private Sub chkHistogram_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxPlot.CheckedChanged, _
                                                                                      chkHistogram.CheckedChanged, _
                                                                                      chkHistogramCurve.CheckedChanged
        ' The option group is enabled while any chart type is checked.
        SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub

    Public Sub New(ByVal df As DataFrame)
        InitializeComponent()
        m_DataFrame = df
        If CurrentLanguage = Language.French Then
            ' Widens the hypothesis drop-down when the interface is in French.
            cboHypothesisType.DropDownListWidth = 104
        End If

    End Sub

End Class
