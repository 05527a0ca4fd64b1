' Runs a two-way repeated-measures ANOVA for each selected data column against two chosen factor
' columns and sends the results to report, grid and chart outputs. The constructor stores the
' source DataFrame, and Load fills the column list and both factor combos from its columns. OK
' validates the selections and then handles each selected column separately, building a
' three-column subset of repeated factor, nonrepeated factor and data in that order. Report text,
' result DataFrames and chart groupings build up across the columns and are handed over once at
' the end. m_NumericFormat is shared between the format box handler and the mean estimations.
Imports System.ComponentModel
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats

Imports C1.Win.C1Input
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinListView

Public Class frmTwoWayRanova
    Public ReportWindow As frmReport
    Public ChartList As List(Of frmChart) = New List(Of frmChart)
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True whenever a column's analysis throws inside the per-column loop; the shown code
    ''' never sets it back to False.
    ''' </summary>
    Public ShowErrorList As Boolean
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Starts from the application options and is replaced by txtNumericFormat_TextChanged, which
    ''' Load triggers by setting the box text.
    ''' </summary>
    Private m_NumericFormat As String = VST.OptionData.NumericFormat
    ''' <summary>
    ''' Starts True and becomes False on the first Activated event.
    ''' </summary>
    Private m_loading As Boolean = True

    ''' <summary>
    ''' Each check shows a message naming the missing choice, focuses that control and returns
    ''' without closing the form.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwData.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select") + ControlChars.NewLine + ControlChars.NewLine + lvwData.MainColumn.Text + " = ?", MsgBoxStyle.Information)
            lvwData.Focus() : Exit Sub
        End If

        If cboFactorRepeated.SelectedIndex = -1 Then
            MsgBox(XVST.mainres.GetString("stat.select") + ControlChars.NewLine + ControlChars.NewLine + grpFactorA.Text + " = ?", MsgBoxStyle.Information)
            cboFactorRepeated.Focus() : Exit Sub
        End If

        If cboFactorNonrepeated.SelectedIndex = -1 Then
            MsgBox(XVST.mainres.GetString("stat.select") + ControlChars.NewLine + ControlChars.NewLine + grpFactorB.Text + " = ?", MsgBoxStyle.Information)
            cboFactorNonrepeated.Focus() : Exit Sub
        End If

        ' Same condition that enables the chart option group in chkHistogram_CheckedChanged.
        Dim graph As Boolean = chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked
        ' With no grid, no report and no chart there is nothing to produce, so a warning is logged
        ' and the dialog is cancelled.
        If DirectCast(cboGrid.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso _
            DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso _
          Not graph Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") + Me.Text + XVST.mainres.GetString("REPORT.ATTEMPT")), Diagnostics.TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Return
        End If

        ' Any failure outside the per-column handler cancels the dialog; Finally closes the form
        ' whether it succeeded or failed.
        Try
            Cursor = Cursors.WaitCursor

            Dim Report As String = ""
            Dim DataFrameList As List(Of DataFrame) = New List(Of DataFrame)
            Dim FactorRepeated As IDFColumn = cboFactorRepeated.SelectedItem.DataValue
            Dim FactorB As IDFColumn = cboFactorNonrepeated.SelectedItem.DataValue
            Dim dfSub As DataFrame = New DataFrame
            Dim dicGroupings As Dictionary(Of IDFColumn, List(Of IDFColumn)) = New Dictionary(Of IDFColumn, List(Of IDFColumn))


            ' A failing column is logged and skipped, so the columns that succeed still reach the
            ' output.
            For Each athis As UltraListViewItem In lvwData.SelectedItems
                Dim X As DFColumn = athis.Tag
                Try


                    ' Positions are fixed: 0 is the repeated factor, 1 the nonrepeated factor and
                    ' 2 the data. TwoWayRanova and GetAnovaEstimation below depend on this order.
                    Dim selection As Subset = New Subset(New Integer() {m_DataFrame.IndexOfColumn(FactorRepeated.Name), m_DataFrame.IndexOfColumn(FactorB.Name), m_DataFrame.IndexOfColumn(X.Name)})
                    dfSub = m_DataFrame.GetColumns(selection).CleanAndRemoveRows

                    Report = Report + "-=-=-=-= " + X.Label.Trim + " / " + FactorRepeated.Label.Trim + " / " + FactorB.Label.Trim + " =-=-=-=-" + ControlChars.NewLine + ControlChars.NewLine
                    Report += XVST.mainres.GetString("test.owa.table") + ControlChars.NewLine

                    Dim Ranova As TwoWayRanova = New TwoWayRanova(dfSub, 0, 1, 2)
                    Dim RanovaTable As TwoWayRanovaTable = VST.ANOVASetLabel(Ranova.RanovaTable)
                    ' The table is formatted by rebuilding a DataFrame from its text form, and
                    ' missing-value markers are blanked out.
                    Report += VST.GetFormattedData(New DataFrame(RanovaTable.ToString), Nothing, Nothing, True, False, False).Replace(VST.OptionData.StringMissingValue, "") + ControlChars.NewLine
                    ' For each column, DataFrameList gets the ANOVA table, then the factor A
                    ' means, then the factor B means, in that order.
                    DataFrameList.Add(New DataFrame(RanovaTable.ToDataTable))

                    If chkMeanA.Checked Then
                        ' Estimates means for factor column 0 on data column 2. The alpha is
                        ' derived from the confidence level, so 95 gives 1 - 95/100 = 0.05.
                        dfSub = VST.GetAnovaEstimation(m_DataFrame.GetColumns(selection).CleanAndRemoveRows, 0, 2, Ranova.GrandMean, 1 - CDbl(txtCI.Value) / 100, cboHypothesisType.SelectedItem.DataValue, m_NumericFormat)
                        dfSub.RowKeyHeader = FactorRepeated.Label.Trim
                        Report += ControlChars.NewLine + VST.GetFormattedData(dfSub, Nothing, Nothing, True, True, False) + ControlChars.NewLine
                        DataFrameList.Add(dfSub)
                    End If

                    If chkMeanB.Checked Then
                        ' The subset is rebuilt from m_DataFrame because dfSub now holds the
                        ' factor A means table.
                        dfSub = VST.GetAnovaEstimation(m_DataFrame.GetColumns(selection).CleanAndRemoveRows, 1, 2, Ranova.GrandMean, 1 - CDbl(txtCI.Value) / 100, cboHypothesisType.SelectedItem.DataValue, m_NumericFormat)
                        dfSub.RowKeyHeader = FactorB.Label.Trim
                        Report += ControlChars.NewLine + VST.GetFormattedData(dfSub, Nothing, Nothing, True, True, False) + ControlChars.NewLine
                        DataFrameList.Add(dfSub)
                    End If

                    If graph Then
                        Dim X1 As IDFColumn = FactorRepeated
                        Dim X2 As IDFColumn = FactorB
                        ' Chart groups come from the full columns, not the subset cleaned for the
                        ' analysis; rows with missing values are removed from the factor and data
                        ' columns together here, and only when missing values are excluded.
                        Dim XData As DFColumn = X
                        If chkExcludeMissingValue.Checked Then
                            Dim dfClean As DataFrame = m_DataFrame.GetColumns(selection).CleanAndRemoveRows
                            X1 = dfClean.Item(0)
                            X2 = dfClean.Item(1)
                            XData = DirectCast(dfClean.Item(2), DFColumn)
                        End If
                        ' The levels are copied into lists so they can be indexed by the same p
                        ' and b used for the grouping matrix.
                        Dim plevels As ArrayList = New ArrayList(X1.GetFactor.Levels)
                        Dim blevels As ArrayList = New ArrayList(X2.GetFactor.Levels)
                        Dim dfcol_gpe As List(Of IDFColumn) = New List(Of IDFColumn)
                        ' The matrix holds one row subset per pair of levels. With 3 repeated
                        ' levels and 2 nonrepeated levels there are up to 6 cells. Empty cells are
                        ' skipped, so only combinations that occur become chart columns, each
                        ' labelled "p; b".
                        Dim groupings As Subset(,) = Subset.GetGroupings(X1.GetFactor, X2.GetFactor)
                        For p As Integer = 0 To plevels.Count - 1
                            For b As Integer = 0 To blevels.Count - 1
                                If groupings(p, b).Length <> 0 Then
                                    Dim col_gpe As IDFColumn = XData.SubColumn(groupings(p, b))
                                    col_gpe.Label = plevels(p).ToString + "; " + blevels(b).ToString
                                    dfcol_gpe.Add(col_gpe)
                                End If
                            Next
                        Next
                        ' The key is the original selected column, even when XData comes from the
                        ' cleaned subset.
                        dicGroupings.Add(X, dfcol_gpe)
                    End If

                Catch Err As InvalidArgumentException
                    ' Argument errors are logged as warnings tagged with the column name; other
                    ' exceptions are logged as errors.
                    VST.WriteLogMessages(Err, Diagnostics.TraceEventType.Warning, X.Name, False, VST.CommonSound.newerror, True)
                    ShowErrorList = True
                Catch ex As Exception
                    VST.WriteLogMessages(ex, Diagnostics.TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
                    ShowErrorList = True
                End Try
            Next

            ' Charts
            If graph Then ChartTools.ChartDraw(dicGroupings, ChartList, chkBoxPlot.Checked, False, _
                 chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing, FactorRepeated.Label & "; " & FactorB.Label, 0)

            ' Output
            VST.SetOutput(DirectCast(cboReport.SelectedItem, VST.Output), DirectCast(cboGrid.SelectedItem, VST.Output), ReportWindow, GridWindow, DataFrameList, Report, Me.Text & ControlChars.NewLine, False)
            ' Reached only after every column has been processed and the output has been sent.
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch Ex As Exception
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(Ex, Diagnostics.TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Also called by OK when no output or chart is requested.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmTwoWayRanova_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    ''' <summary>
    ''' The topic name is the form name without "frm", so frmTwoWayRanova opens "TwoWayRanova.htm".
    ''' </summary>
    Private Sub frmTwoWayRanova_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help behaviour.
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmTwoWayRanova_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled stops it from being passed on.
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    ''' <summary>
    ''' Column 0 of the DataFrame is skipped. Sheet header index i - 1 pairs with DataFrame column
    ''' i, so header(0) supplies the image for column 1.
    ''' </summary>
    Private Sub frmTwoWayRanova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Create Column List
        Dim header As FarPoint.Win.Spread.Columns = frmMain.ActiveData.Book.ActiveSheet.Columns
        Dim tmp As Integer = 1
        For i As Integer = tmp To m_DataFrame.Cols - 1
            Dim lvi As UltraListViewItem = lvwData.Items.Add("")
            lvi.Appearance.Image = VST.ColumnGetImage(header(i - 1))
            lvi.Value = m_DataFrame.Item(i).Label
            lvi.Tag = m_DataFrame.Item(i)
            lvi = Nothing

            ' Every listed column is offered both as data and as either factor, so nothing stops
            ' the same column being chosen for more than one role.
            cboFactorNonrepeated.Items.Add(m_DataFrame.Item(i), header(i - 1).Label).Appearance.Image = VST.ColumnGetImage(header(i - 1))
            cboFactorRepeated.Items.Add(m_DataFrame.Item(i), header(i - 1).Label).Appearance.Image = VST.ColumnGetImage(header(i - 1))
        Next

        ' Hypothesis 
        For Each Hypo As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            ' Every HypothesisType value is listed, and TwoSided is preselected.
            Dim item = cboHypothesisType.Items.Add(Hypo, VST.Hypothesis(Hypo))
            If Hypo = HypothesisType.TwoSided Then
                cboHypothesisType.SelectedItem = item
            End If
        Next
        
        ' output report
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()

        ' confidence level
        VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' Setting the text fires txtNumericFormat_TextChanged, which checks the format and shows
        ' its preview.
        txtNumericFormat.Text = m_NumericFormat

        ' The list header takes the list view's own text, which the OK messages also use.
        lvwData.MainColumn.Text = lvwData.Text

    End Sub

    ''' <summary>
    ''' Previews the format on 123.456789, so "F2" shows 123.46. If the format throws, "F4" is used
    ''' instead and the label keeps its previous text. Either way, the result is also copied to
    ''' StatsSettings.NumericFormat.
    ''' </summary>
    Private Sub txtNumericFormat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim formatstring As String = txtNumericFormat.Text.Trim
        Try
            lblNumericFormat.Text = (123.456789).ToString(formatstring)
        Catch ex As Exception
            formatstring = "F4"
        Finally
            m_NumericFormat = formatstring
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    ''' <summary>
    ''' Commits the typed text so that txtCI.Value is current when OK reads it.
    ''' </summary>
    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        DirectCast(sender, C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

    ''' <summary>
    ''' Enables the option group only while a chart type is checked.
    ''' </summary>
    Private Sub chkHistogram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHistogramCurve.CheckedChanged, chkBoxPlot.CheckedChanged, chkHistogram.CheckedChanged
        VST.SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub

    Public Sub New(ByVal df As DataFrame)
        InitializeComponent()
        m_DataFrame = df
        ' In French the hypothesis drop-down is widened to 104.
        If VST.CurrentLanguage = VST.Language.French Then cboHypothesisType.DropDownListWidth = 104
    End Sub

End Class
