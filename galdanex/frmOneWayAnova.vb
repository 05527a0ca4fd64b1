' Runs a one-way analysis of variance on a DataFrame given to the constructor, and sends the text
' report, result tables and optional charts to the outputs the user picks. Load fills the column
' lists and the factor combo from the frame, and each item keeps its DFColumn in Tag or DataValue
' for the OK handler to read back. In factor mode, each selected response is tested against one
' factor column. In groups mode, two or more selected columns are treated as the groups of a
' single test. Both modes collect report text and tables in step and hand them to VST.SetOutput
' once at the end.
Imports C1.Win.C1Input
Imports System.ComponentModel
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports CenterSpace.NMath.Stats
Imports CenterSpace.NMath.Core
Imports Infragistics.Win

Public Class frmOneWayAnova


#Region "Variables"

    ''' <summary>
    ''' ReportWindow and GridWindow are passed to VST.SetOutput, and ChartList is passed to
    ''' ChartTools.ChartDraw when charts are drawn.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set True when a factor-mode response fails and its exception is logged. No code here resets
    ''' it to False.
    ''' </summary>
    Public ShowErrorList As Boolean

    ''' <summary>
    ''' Assigned in the constructor, before Load reads it. Column 0 is never offered in the lists,
    ''' because Load starts at column 1.
    ''' </summary>
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Starts from the global option, is replaced by txtNumericFormat_TextChanged, and is passed to
    ''' the estimation table.
    ''' </summary>
    Private m_NumericFormat As String = VST.OptionData.NumericFormat
    Private m_loading As Boolean = True

    Private m_Columns As Columns

#End Region

#Region "Button Control"

    ''' <summary>
    ''' Validates the selection first. Factor mode needs at least one response and a factor, and
    ''' groups mode needs at least two columns. If neither output combo is set and no chart is
    ''' checked, there is nothing to produce, so it logs a warning and closes through the cancel
    ''' path.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim report As String

        If exbData.Groups.Item("Factor").Selected Then
            If lvwResponse.SelectedItems.Count < 1 Then
                MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
                lvwResponse.Focus()
                Exit Sub
            End If

            If cboFactor.SelectedIndex = -1 Then
                MsgBox(XVST.mainres.GetString("stat.select") & vbNewLine & vbNewLine & grpFactor.Text & " = ?", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                cboFactor.Focus()
                Exit Sub
            End If
        Else
            If lvwData.SelectedItems.Count < 2 Then
                MsgBox(XVST.mainres.GetString("stat.selec.two"), MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If
        End If

        Dim VerifyChart As Boolean = chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked

        If CType(cboGrid.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso _
           CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso _
           VerifyChart = False Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        ' The Finally block closes the form on every path, and DialogResult is OK only when
        ' SetOutput returned without throwing.
        Try

            Cursor = Cursors.WaitCursor

            ' report and groups grow in parallel, one text section and one table per result, so
            ' SetOutput receives matching pieces.
            report = ""

            Dim tbl As DataFrame
            Dim groups As New List(Of DataFrame)
            Dim subsetCols As Subset

            tbl = New DataFrame

            If exbData.Groups.Item("Factor").Selected Then

                ' Anova by factor
                '----------------

                Dim chartGroups As Dictionary(Of IDFColumn, List(Of IDFColumn)) = New Dictionary(Of IDFColumn, List(Of IDFColumn))
                ' DataValue is the DataFrame column that Load stored when it filled the combo.
                Dim factor As IDFColumn = CType(cboFactor.SelectedItem.DataValue, DFColumn)
                Dim response As DFColumn

                For Each item As UltraWinListView.UltraListViewItem In lvwResponse.SelectedItems

                    response = item.Tag

                    ' A per-response Try means a failing response is logged and flagged while the
                    ' loop continues with the others. NMath argument errors are logged as warnings
                    ' under the response name, and anything else is logged as an error.
                    Try
                        ' Remove column's missing values
                        subsetCols = New Subset(New Integer() {m_DataFrame.IndexOfColumn(factor.Name), _
                                                            m_DataFrame.IndexOfColumn(response.Name)})

                        tbl = m_DataFrame.GetColumns(subsetCols).CleanAndRemoveRows

                        report &= "-=-=-=-= " & response.Label.Trim & " / " & _
                                  factor.Label.Trim & " =-=-=-=-" & vbNewLine & vbNewLine

                        report &= XVST.mainres.GetString("test.owa.table") & vbNewLine

                        ' Report Table
                        Dim test As New OneWayAnova(tbl, 0, 1)
                        Dim dfTbl As DataFrame
                        Dim anovaTable As OneWayAnovaTable = test.AnovaTable

                        ' The residual standard deviation is the square root of the within-groups
                        ' mean square. For example, SS within 18 and df within 6 give sqrt(3) =
                        ' 1.732051E+000 in "E" format. Each statistic becomes one tab-delimited
                        ' line, and the text is parsed into a DataFrame.
                        dfTbl = New DataFrame(XVST.mainres.GetString("test.owa.res.std") & ControlChars.Tab & Math.Sqrt(anovaTable.SumOfSquaresWithin / _
                                                        anovaTable.DegreesOfFreedomWithin).ToString("E") & ControlChars.NewLine & _
                                                        XVST.mainres.GetString("test.owa.res.df") & ControlChars.Tab & anovaTable.DegreesOfFreedomTotal & ControlChars.NewLine & _
                                                        XVST.mainres.GetString("test.owa.mean") & ControlChars.Tab & test.GrandMean.ToString("E") & ControlChars.NewLine _
                                                        , False, True, ControlChars.Tab, False)

                        ' dfTbl has already been built from the unlabelled table, and only the
                        ' report and grid copies use the relabelled one.
                        anovaTable = VST.ANOVASetLabel(test.AnovaTable)

                        ' Cells that print as the missing-value string are blanked in the text
                        ' report.
                        report &= VST.GetFormattedData(New DataFrame(anovaTable.ToString), , , True).Replace(VST.OptionData.StringMissingValue, "") & vbNewLine
                        groups.Add(New DataFrame(anovaTable.ToDataTable))

                        report &= VST.GetFormattedData(dfTbl) & vbNewLine
                        groups.Add(dfTbl)

                        'Estimation
                        '----------
                        If chkEstimation.Checked Then

                            report &= vbNewLine & "ESTIMATION" & vbNewLine

                            ' Alpha is derived from the confidence percentage, so 95 gives 1 -
                            ' 95/100 = 0.05. The result overwrites tbl, which is free to reuse at
                            ' this point.
                            tbl = VST.GetAnovaEstimation(m_DataFrame.GetColumns(subsetCols).CleanAndRemoveRows, 0, 1, test.GrandMean, 1 - CDbl(txtCI.Value) / 100, cboHypothesisType.SelectedItem.DataValue, m_NumericFormat)

                            report &= VST.GetFormattedData(tbl, , , True) & vbNewLine
                            groups.Add(tbl)
                        End If

                        If VerifyChart = True Then
                            Dim selectedCol As IDFColumn = factor
                            Dim responseCol As IDFColumn = response
                            ' With exclusion on, both chart columns come from the same cleaned
                            ' subset, which keeps factor rows and response rows aligned. Otherwise
                            ' the full columns are used.
                            If chkExcludeMissingValue.Checked Then
                                Dim cleanTbl As DataFrame = m_DataFrame.GetColumns(subsetCols).CleanAndRemoveRows
                                selectedCol = cleanTbl(0)
                                responseCol = cleanTbl(1)
                            End If

                            Dim lstLevel As ArrayList = New ArrayList(selectedCol.GetFactor.Levels)
                            Dim i As Integer = 0
                            Dim aa As List(Of IDFColumn) = New List(Of IDFColumn)

                            ' i advances for every grouping, as there is one grouping per level,
                            ' in level order; only the groupings that have rows add a column.
                            For Each sb As Subset In Subset.GetGroupings(selectedCol.GetFactor)
                                If sb.Length <> 0 Then
                                    ' Each group column holds the response values of one level and
                                    ' is labelled with that level's name. With levels A, B and C
                                    ' where B has no rows, the chart gets columns labelled A and
                                    ' C.
                                    Dim bb As IDFColumn = responseCol.SubColumn(sb)
                                    bb.Label = lstLevel(i).ToString
                                    aa.Add(bb)
                                End If

                                i += 1
                            Next sb

                            ' Keyed by response, so a response whose test threw above is never
                            ' added and gets no chart.
                            chartGroups.Add(response, aa)
                        End If

                    Catch ex1 As CenterSpace.NMath.Core.InvalidArgumentException
                        VST.WriteLogMessages(ex1, TraceEventType.Warning, response.Name, False)
                        ShowErrorList = True

                    Catch ex2 As Exception
                        VST.WriteLogMessages(ex2, TraceEventType.Error, "", False)
                        ShowErrorList = True
                    End Try
                Next

                ' Draws once, after the loop, with every response that reached the chart step,
                ' passing the factor label through.
                If VerifyChart = True Then
                    ChartTools.ChartDraw(chartGroups, ChartList, _
                                         chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, , 2, 95, Nothing, factor.Label)
                End If

            Else

                ' Anova by groups
                '----------------

                Dim cols As New List(Of Integer)
                ' In groups mode, each selected column is one group, and all of them go into a
                ' single chart group.
                Dim chartGroup As List(Of List(Of IDFColumn)) = New List(Of List(Of IDFColumn))
                Dim chartList1 As List(Of IDFColumn) = New List(Of IDFColumn)
                For Each item As UltraWinListView.UltraListViewItem In lvwData.SelectedItems
                    Dim column As DFColumn = item.Tag

                    If VerifyChart = True Then
                        chartList1.Add(column)
                    End If
                    cols.Add(m_DataFrame.IndexOfColumn(column.Name))
                Next

                If VerifyChart = True Then
                    chartGroup.Add(chartList1)
                End If

                ' VST.Column2Factor turns the selected columns into a frame whose columns 0 and 1
                ' are then used as the group and data columns. This branch has no inner Try, so a
                ' failure reaches the outer Catch and cancels the whole run.
                Dim gp As DataFrame = VST.Column2Factor(m_DataFrame, cols.ToArray)

                ' Report Table
                Dim test As New OneWayAnova(gp, 0, 1)
                Dim dfTbl As DataFrame
                Dim anovaTable As OneWayAnovaTable = test.AnovaTable

                dfTbl = New DataFrame(XVST.mainres.GetString("test.owa.res.std") & ControlChars.Tab & Math.Sqrt(anovaTable.SumOfSquaresWithin / _
                                                anovaTable.DegreesOfFreedomWithin).ToString("E") & ControlChars.NewLine & _
                                                XVST.mainres.GetString("test.owa.res.df") & ControlChars.Tab & anovaTable.DegreesOfFreedomTotal & ControlChars.NewLine & _
                                                XVST.mainres.GetString("test.owa.mean") & ControlChars.Tab & test.GrandMean.ToString("E") & ControlChars.NewLine _
                                                , False, True, ControlChars.Tab, False)

                anovaTable = VST.ANOVASetLabel(test.AnovaTable)

                report &= VST.GetFormattedData(New DataFrame(anovaTable.ToString), , , True).Replace(VST.OptionData.StringMissingValue, "") & vbNewLine
                groups.Add(New DataFrame(anovaTable.ToDataTable))

                report &= VST.GetFormattedData(dfTbl) & vbNewLine
                groups.Add(dfTbl)

                'Estimation
                '----------
                If chkEstimation.Checked Then

                    report &= vbNewLine & "ESTIMATION" & vbNewLine

                    ' Unlike factor mode, the estimation works on gp, which is the same frame the
                    ' test used.
                    tbl = VST.GetAnovaEstimation(gp, 0, 1, test.GrandMean, 1 - CDbl(txtCI.Value) / 100, cboHypothesisType.SelectedItem.DataValue, m_NumericFormat)

                    report &= VST.GetFormattedData(tbl, , , True) & vbNewLine
                    groups.Add(tbl)
                End If

                If VerifyChart = True Then
                    ChartTools.ChartDraw(chartGroup, ChartList, _
                                         chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, , 2, 95, Nothing)
                End If


            End If

            ' The form's title followed by a newline is passed as the heading for the output.
            VST.SetOutput(CType(cboReport.SelectedItem, VST.Output), CType(cboGrid.SelectedItem, VST.Output), ReportWindow, GridWindow, groups, report, (Me.Text & vbNewLine), True)

            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception

            ' Any failure not caught inside the factor loop ends here. The dialog returns Cancel
            ' and the error is logged.
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error)

        Finally
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Also called from OK_Button_Click when no output or chart is selected.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Form Control"

    Private Sub frmOneWayAnova_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    ''' <summary>
    ''' Cancelling the event suppresses the default help-cursor mode. The topic name is derived from
    ''' the form name, so "frmOneWayAnova" becomes "OneWayAnova.htm".
    ''' </summary>
    Private Sub frmOneWayAnova_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Marking the event handled stops F1 from bubbling further, and it opens the same topic as the
    ''' help button.
    ''' </summary>
    Private Sub frmOneWayAnova_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmOneWayAnova_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim i As Integer

        ' DataFrame column i pairs with m_Columns item i - 1 for its image, so m_Columns is
        ' expected to be offset by one from the frame. Each column is added to both list views and
        ' the factor combo, with the DFColumn stored for OK_Button_Click.
        For i = 1 To m_DataFrame.Cols - 1

            Dim lvi As UltraWinListView.UltraListViewItem
            lvi = lvwData.Items.Add("")
            lvi.Appearance.Image = VST.ColumnGetImage(m_Columns.Item(i - 1))
            lvi.Value = m_DataFrame(i).Label
            lvi.Tag = m_DataFrame(i)
            lvi = Nothing

            Dim lvistat As UltraWinListView.UltraListViewItem
            lvistat = lvwResponse.Items.Add("")
            lvistat.Appearance.Image = VST.ColumnGetImage(m_Columns.Item(i - 1))
            lvistat.Value = m_DataFrame(i).Label
            lvistat.Tag = m_DataFrame(i)
            lvistat = Nothing

            Dim cboval As Infragistics.Win.ValueListItem

            cboval = cboFactor.Items.Add(m_DataFrame.Item(i), m_Columns.Item(i - 1).Label)
            cboval.Appearance.Image = VST.ColumnGetImage(m_Columns.Item(i - 1))

        Next

        ' Lists every HypothesisType value and preselects TwoSided.
        For Each item As HypothesisType In System.Enum.GetValues(GetType(HypothesisType))
            Dim cboval As Infragistics.Win.ValueListItem
            cboval = cboHypothesisType.Items.Add(item, VST.Hypothesis(item))
            If item = CenterSpace.NMath.Stats.HypothesisType.TwoSided Then
                cboHypothesisType.SelectedItem = cboval
            End If
        Next

        ' The confidence value is limited to 0 to 100, and OK divides it by 100.
        VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' If the output combos cannot be initialised, the dialog closes while still loading.
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then
            Me.Close()
        End If

        txtNumericFormat.Text = m_NumericFormat

        exbData.ShowDefaultContextMenu = False

        lvwData.MainColumn.Text = lvwData.Text
        lvwResponse.MainColumn.Text = lvwResponse.Text

    End Sub

    ''' <summary>
    ''' Validates the format by formatting a sample number. An invalid standard format such as "Z9"
    ''' throws, and "F4" is then used instead, while the label keeps its previous text. The chosen
    ''' format is also written to the shared StatsSettings.
    ''' </summary>
    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim strFormat As String = txtNumericFormat.Text.Trim

        Try
            lblNumericFormat.Text = 123.456789.ToString(strFormat)
        Catch ex As Exception
            strFormat = "F4"
        Finally
            m_NumericFormat = strFormat
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    ''' <summary>
    ''' Commits the text picked in the drop-down, so txtCI.Value is current when OK reads it.
    ''' </summary>
    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        txtCI.UpdateValueWithCurrentText()
    End Sub

    Private Sub chkHistogram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHistogram.CheckedChanged, chkHistogramCurve.CheckedChanged, chkBoxPlot.CheckedChanged
        ' The chart options group is enabled while any of the three chart boxes is checked.
        VST.SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub

#End Region

#Region " New "

    ''' <summary>
    ''' Only stores its arguments, because Load reads them to build the lists. The French labels get
    ''' a wider hypothesis drop-down.
    ''' </summary>
    Public Sub New(ByVal df As CenterSpace.NMath.Stats.DataFrame, ByVal _columns As Columns)
        InitializeComponent()

        m_DataFrame = df

        m_Columns = _columns

        If VST.CurrentLanguage = VST.Language.French Then
            cboHypothesisType.DropDownListWidth = 104
        End If
    End Sub

#End Region

End Class
