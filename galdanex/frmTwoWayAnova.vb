' Runs a two-way analysis of variance for each selected data column against two factor columns
' chosen by the user, with NMath's TwoWayAnova doing the computation. The constructor stores the
' data frame. Load reads that frame to fill the data list and both factor combos. OK validates the
' selections and, for each column, adds report text and output frames, optional factor-mean
' estimations and optional chart groupings. It then passes everything to ChartTools.ChartDraw and
' VST.SetOutput in one call each. A failure in one column is logged and flagged in ShowErrorList,
' and the loop moves on to the next column.
Imports CenterSpace.NMath.Stats
Imports CenterSpace.NMath.Core

Public Class frmTwoWayAnova
    Public ReportWindow As frmReport
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True whenever a selected column fails in OK; nothing in this form sets it back to
    ''' False.
    ''' </summary>
    Public ShowErrorList As Boolean

    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Starts from the global option, is replaced by txtNumericFormat_TextChanged, and is passed to
    ''' the mean estimations.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    Private m_loading As Boolean = True


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim edithistogram As Boolean
        If lvwData.SelectedItems.Count = 0 Then
            MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & _
                   lvwData.MainColumn.Text & " = ?", MsgBoxStyle.Information)
            lvwData.Focus()
            Exit Sub
        End If
        If cboFactorA.SelectedIndex = -1 Then
            MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & _
                      grpFactorA.Text & " = ?", MsgBoxStyle.Information)
            cboFactorA.Focus()
            Exit Sub
        End If
        If cboFactorB.SelectedIndex = -1 Then
            MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & _
                      grpFactorB.Text & " = ?", MsgBoxStyle.Information)
            cboFactorB.Focus()
            Exit Sub
        End If
        ' A chart request on its own is enough to go on, even when both report and grid outputs
        ' are set to nothing.
        edithistogram = (chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)

        ' With no output of any kind there is nothing to produce, so a warning is logged and the
        ' dialog is cancelled.
        If DirectCast(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing _
            AndAlso _
           DirectCast(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing _
            AndAlso _
           Not (edithistogram) Then
            'Nothing to do
            WriteLogMessages( _
                New Exception(mainres.GetString("REPORT.ERROR.IN") & Text & mainres.GetString("REPORT.ATTEMPT")), _
                TraceEventType.Warning, "", _
                True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor '11/03/10
            Dim table_label As String = ""
            Dim oDataFrameList As New List(Of DataFrame)
            ' Keyed by the data column; each value holds one sub-column per non-empty cell of
            ' factor A by factor B, used as the chart series.
            Dim oChartList As New Dictionary(Of IDFColumn, List(Of IDFColumn))
            Dim ceFactorA, ceFactorB As IDFColumn
            Dim df2 As New DataFrame()
            ceFactorA = cboFactorA.SelectedItem.DataValue
            ceFactorB = cboFactorB.SelectedItem.DataValue
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData.SelectedItems
                Dim dfCe As DFColumn
                Dim oSubset As Subset
                Dim oAnova As TwoWayAnova
                Dim oTableANOVA As TwoWayAnovaTable
                Dim oDataFrame2 As DataFrame
                dfCe = item.Tag
                Try
                    ' The column order factor A, factor B, data gives the cleaned frame indexes 0,
                    ' 1 and 2, which the TwoWayAnova constructor and the estimation calls below
                    ' rely on.
                    oSubset = New Subset(New Integer() {m_DataFrame.IndexOfColumn(ceFactorA.Name), _
                                                        m_DataFrame.IndexOfColumn(ceFactorB.Name), _
                                                        m_DataFrame.IndexOfColumn(dfCe.Name)})
                    df2 = m_DataFrame.GetColumns(oSubset).CleanAndRemoveRows()

                    table_label &= "-=-=-=-= " & dfCe.Label.Trim & " / " & ceFactorA.Label.Trim & " / " & ceFactorB.Label.Trim & " =-=-=-=-" & vbCrLf & vbCrLf
                    table_label &= mainres.GetString("test.owa.table") & vbCrLf
                    oAnova = New TwoWayAnova(df2, 0, 1, 2)
                    oTableANOVA = oAnova.AnovaTable

                    ' Summary statistics come from the raw table: S = sqrt(SSE/dfE), R² = 1 -
                    ' SSE/SST, adjusted R² = 1 - (SSE/SST*dfT)/dfE. For example, SSE=20, dfE=10,
                    ' SST=100, dfT=14 gives S≈1.414, R²=80% and adjusted R²=72%. The frame is
                    ' built from tab-separated text, one statistic per line.
                    oDataFrame2 = New DataFrame("S" & vbTab & _
                                              Math.Sqrt(oTableANOVA.ErrorSumOfSquares / oTableANOVA.ErrorDegreesOfFreedom).ToString("E") & vbCrLf & _
                                                  mainres.GetString("test.owa.r2") & vbTab & (1 - (oTableANOVA.ErrorSumOfSquares / oTableANOVA.TotalSumOfSquares)).ToString("P") & vbCrLf & _
                                                  mainres.GetString("test.owa.ra") & vbTab & (1 - ((oTableANOVA.ErrorSumOfSquares / oTableANOVA.TotalSumOfSquares * oTableANOVA.TotalDegreesOfFreedom) / oTableANOVA.ErrorDegreesOfFreedom)).ToString("P") & vbCrLf, False, True, vbTab, False)
                    ' Labelling happens after the statistics above have been read, and its result
                    ' replaces the table used for text and grid output.
                    oTableANOVA = VST.ANOVASetLabel(oAnova.AnovaTable)

                    ' The missing-value marker is stripped so that empty cells of the ANOVA table
                    ' appear blank in the text report.
                    table_label &= VST.GetFormattedData(New DataFrame(oTableANOVA.ToString), Nothing, Nothing, True, False, False).Replace(OptionData.StringMissingValue, "") & vbCrLf
                    ' For each column the frames are added in this order: ANOVA table, summary,
                    ' then the factor A and factor B estimations if requested. SetOutput receives
                    ' them in that order.
                    oDataFrameList.Add(New DataFrame(oTableANOVA.ToDataTable))

                    table_label &= VST.GetFormattedData(oDataFrame2, Nothing, Nothing, False, False, False) & vbCrLf
                    oDataFrameList.Add(oDataFrame2)

                    If chkMeanA.Checked Then
                        ' The confidence percentage is turned into a significance level, so 95
                        ' gives 0.05. Column 0 (factor A) groups column 2 (data) around the ANOVA
                        ' grand mean.
                        df2 = VST.GetAnovaEstimation(m_DataFrame.GetColumns(oSubset).CleanAndRemoveRows(), 0, 2, oAnova.GrandMean, 1.0 - CDbl(txtCI.Value) / 100, CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType), m_NumericFormat)
                        df2.RowKeyHeader = ceFactorA.Label.Trim
                        table_label &= vbCrLf & VST.GetFormattedData(df2, Nothing, Nothing, True, True, False) & vbCrLf
                        oDataFrameList.Add(df2)
                    End If
                    If chkMeanB.Checked Then
                        ' Same estimation as above, grouped by factor B at index 1 of the cleaned
                        ' subset.
                        df2 = VST.GetAnovaEstimation(m_DataFrame.GetColumns(oSubset).CleanAndRemoveRows(), 1, 2, oAnova.GrandMean, 1.0 - CDbl(txtCI.Value) / 100, CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType), m_NumericFormat)
                        df2.RowKeyHeader = ceFactorB.Label.Trim
                        table_label &= vbCrLf & VST.GetFormattedData(df2, Nothing, Nothing, True, True, False) & vbCrLf
                        oDataFrameList.Add(df2)
                    End If

                    If edithistogram Then
                        Dim oFactorStruct1, oFactorStruct2 As IDFColumn
                        Dim oFactorStruct12 As IDFColumn
                        Dim oDFFact1, oDFFact2 As ArrayList
                        Dim oChartItem As List(Of IDFColumn)
                        Dim oSubsetArray(,) As Subset
                        Dim oData As IDFColumn = dfCe
                        oFactorStruct1 = ceFactorA
                        oFactorStruct2 = ceFactorB
                        ' Factors and data are cleaned together, so the groupings index the same
                        ' rows of the data column.
                        If chkExcludeMissingValue.Checked Then
                            Dim cleanTbl As DataFrame = m_DataFrame.GetColumns(oSubset).CleanAndRemoveRows()
                            oFactorStruct1 = cleanTbl(0)
                            oFactorStruct2 = cleanTbl(1)
                            oData = cleanTbl(2)
                        End If

                        oDFFact1 = New ArrayList(oFactorStruct1.GetFactor.Levels)
                        oDFFact2 = New ArrayList(oFactorStruct2.GetFactor.Levels)
                        oChartItem = New List(Of IDFColumn)
                        ' The groupings form a grid indexed by factor A level and factor B level,
                        ' and each cell holds the rows with that pair of levels.
                        oSubsetArray = Subset.GetGroupings(oFactorStruct1.GetFactor, oFactorStruct2.GetFactor)

                        For k As Integer = 0 To oDFFact1.Count - 1
                            For l As Integer = 0 To oDFFact2.Count - 1
                                ' Combinations with no rows are skipped, so no empty series
                                ' reaches the chart.
                                If oSubsetArray(k, l).Length = 0 Then Continue For
                                oFactorStruct12 = oData.SubColumn(oSubsetArray(k, l))
                                ' The series label joins the two levels, for example "Low; Male".
                                oFactorStruct12.Label = oDFFact1(k).ToString & "; " & oDFFact2(l).ToString
                                oChartItem.Add(oFactorStruct12)
                            Next
                        Next
                        oChartList.Add(dfCe, oChartItem)
                    End If
                Catch ex As InvalidArgumentException
                    WriteLogMessages(ex, TraceEventType.Warning, dfCe.Name, False, CommonSound.newerror, True)
                    ShowErrorList = True
                Catch ex As Exception
                    WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                    ShowErrorList = True
                End Try
            Next

            If edithistogram Then
                ' Drawn once, after all columns are processed, from the dictionary built in the
                ' loop. The combined factor labels are passed as one text.
                ChartTools.ChartDraw(oChartList, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing, ceFactorA.Label & "; " & ceFactorB.Label, 0)
            End If

            ' Report text and grid frames for every column are sent in a single call to the chosen
            ' output targets.
            Call VST.SetOutput( _
                  DirectCast(cboReport.SelectedItem, Output), _
                  DirectCast(cboGrid.SelectedItem, Output), _
                  ReportWindow, GridWindow, oDataFrameList, table_label, Text & vbCrLf, False)

            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Any failure outside the per-column handler cancels the dialog, and nothing is
            ' output.
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' The form closes whether the run succeeded or failed; only the validation exits above
            ' leave it open.
            Close()
        End Try
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub frmTwoWayAnova_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False ' patch for spread
    End Sub
    Private Sub frmTwoWayAnova_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default context-help mode, and the topic file name comes from the
        ' form name, giving "TwoWayAnova.htm".
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmTwoWayAnova_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmANOVATwoWay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Frame column i is paired with sheet column i-1, and frame column 0 is never offered. The
        ' frame is therefore expected to carry one leading column more than the sheet.
        Dim coltmp As FarPoint.Win.Spread.Columns = frmMain.ActiveData.Book.ActiveSheet.Columns
        ' dispo des colonnes actives

        For i As Integer = 1 To m_DataFrame.Cols - 1
            ' Each data item keeps its frame column in Tag, which OK reads back as the column to
            ' analyse.
            Dim lvwItem As Infragistics.Win.UltraWinListView.UltraListViewItem
            lvwItem = lvwData.Items.Add("")
            lvwItem.Appearance.Image = VST.ColumnGetImage(coltmp(i - 1))
            lvwItem.Value = m_DataFrame(i).Label
            lvwItem.Tag = m_DataFrame(i)
            lvwItem = Nothing
            cboFactorA.Items.Add(m_DataFrame(i), coltmp(i - 1).Label).Appearance.Image = VST.ColumnGetImage(coltmp(i - 1))
            cboFactorB.Items.Add(m_DataFrame(i), coltmp(i - 1).Label).Appearance.Image = VST.ColumnGetImage(coltmp(i - 1))
        Next
        ' Every hypothesis type is listed, and two-sided is preselected.
        For Each ho As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            Dim value As Infragistics.Win.ValueListItem = cboHypothesisType.Items.Add(ho, VST.Hypothesis(ho))
            If ho = HypothesisType.TwoSided Then cboHypothesisType.SelectedItem = value
        Next

        ' The confidence level is limited to 0 to 100, because OK divides it by 100.
        Call VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        ' If the output combos cannot be set up, the dialog closes at once.
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then Close()
        txtNumericFormat.Text = m_NumericFormat

        lvwData.MainColumn.Text = lvwData.Text

    End Sub
    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim numericformat As String = txtNumericFormat.Text.Trim
        Try
            ' The format is tried on a sample number. An invalid format throws, and "F4" is used
            ' instead, while the label keeps its previous text.
            lblNumericFormat.Text = 123.456789.ToString(numericformat)
        Catch ex As Exception
            numericformat = "F4"
        Finally
            ' The chosen format is stored both for this form and in the shared StatsSettings.
            m_NumericFormat = numericformat
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As System.Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) _
        Handles txtCI.DropDownClosed
        ' Commits typed text when the drop-down closes, so that OK reads the value the user sees.
        DirectCast(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()
    End Sub
    Private Sub chkHistogram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkHistogram.CheckedChanged, chkHistogramCurve.CheckedChanged, chkBoxPlot.CheckedChanged
        ' The option group is enabled while any of the chart boxes is checked.
        VST.SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub

    ''' <summary>
    ''' The frame must be given here, because Load reads m_DataFrame to fill the lists.
    ''' </summary>
    Public Sub New(ByVal df As DataFrame)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_DataFrame = df

        ' The hypothesis drop-down is widened for French, where its entries are presumably longer.
        If VST.CurrentLanguage = Language.French Then
            Me.cboHypothesisType.DropDownListWidth = 104
        End If
    End Sub
End Class
