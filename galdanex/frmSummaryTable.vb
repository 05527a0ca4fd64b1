' Builds cross-tabulations (contingency tables) of count data for the active data frame and sends
' them to a grid window, a report window and optional charts. Load fills four variable pickers
' with the frame's columns. Each picker item carries its DFColumn in Tag, which the OK handler
' casts back. The OK handler tabulates counts for every selected row × column pair, once overall
' or once per combination of layer levels. FillDataFrame adds the derived tables and summary
' tabulations that are checked. JoinDFList stacks those tables row by row for the report, while
' the grid gets each table in turn as clipboard-style text.
Imports CenterSpace.NMath.Stats
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinListView
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports SelectionChangedEventArgs = Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs


Public Class frmSummaryTable

    ''' <summary>
    ''' Target report window chosen or created by the OK handler; it holds the report of the last
    ''' run.
    ''' </summary>
    Public ReportWindow As galdanex.frmReport
    ''' <summary>
    ''' Every chart created by ChartDraw is appended here; the list is never cleared in this form.
    ''' </summary>
    Public ChartList As New List(Of frmChart)
    ''' <summary>
    ''' Target grid window chosen or created by the OK handler; it holds the grid of the last run.
    ''' </summary>
    Public GridWindow As galdanex.frmGrid
    ''' <summary>
    ''' Set True by FillDataFrame whenever a summary tabulation throws; nothing in this form resets
    ''' it.
    ''' </summary>
    Public ShowErrorList As Boolean

    ''' <summary>
    ''' Source data passed to the constructor. Column 0 serves as the key column that counts are
    ''' taken over, and columns 1 onward are the variables offered in the pickers.
    ''' </summary>
    Private m_DataFrame As DataFrame

    Private m_loading As Boolean = True
    ''' <summary>
    ''' Starts from the global option and is replaced by txtNumericFormat_TextChanged. Every Format
    ''' call in the derived-table builders and in JoinDFList uses it.
    ''' </summary>
    Private m_NumericFormat As String = VST.OptionData.NumericFormat

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Validation runs in order: row variable, then column variable, then summary variable when
        ' statistics are checked. Then at least one output must be chosen. The first failure stops
        ' the handler without closing the form, except the no-output case, which cancels.
        If lvwRow.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select") + ControlChars.NewLine + lvwRow.MainColumn.Text + " = ?", MsgBoxStyle.Information)
            lvwRow.Focus()
            Exit Sub
        End If
        If lvwColumn.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select") + ControlChars.NewLine + lvwColumn.MainColumn.Text + " = ?", MsgBoxStyle.Information)
            lvwColumn.Focus()
            Exit Sub
        End If
        If lstStatistics.CheckedItems.Count > 0 AndAlso lvwSummary.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select") + ControlChars.NewLine + lvwSummary.MainColumn.Text + " = ?", MsgBoxStyle.Information)
            exbData.Groups("Factor").Expanded = True
            lvwSummary.Focus()
            Exit Sub
        ElseIf DirectCast(cboGrid.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso optChartNone.Checked Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") + Me.Text + XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor
            Refresh()

            Dim StringReport As String = ""
            Dim DFList As New Generic.List(Of DataFrame)
            ' Counting the key column in each cell gives the frequency for that
            ' row-level/column-level pair.
            Dim KeyColumn As String = m_DataFrame(0).Name

            ' With no layer variable selected, each row × column pair is tabulated once over all
            ' rows. Otherwise each pair is tabulated once per non-empty combination of layer
            ' levels.
            If lvwLayer.SelectedItems.Count = 0 Then
                Dim DF As New DataFrame()
                For Each KvP As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwRow.SelectedItems
                    For Each klvm As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwColumn.SelectedItems
                        Dim R As DFColumn = CType(KvP.Tag, DFColumn)
                        Dim C As DFColumn = CType(klvm.Tag, DFColumn)

                        Dim DFS As New Generic.List(Of DataFrame)
                        DF = m_DataFrame.Tabulate(R.Name, C.Name, KeyColumn, New StatsFunctions.IntIDFColumnFunction(AddressOf StatsFunctions.Count))
                        ' The header has two parts split on "´". The part before it is written
                        ' above the table in the grid and the part after it below. The
                        ' derived-table builders keep only the first part and attach their own
                        ' contents label.
                        DF.RowKeyHeader = XVST.mainres.GetString("out.row") + R.Name + Space(10) + _
                                            XVST.mainres.GetString("out.column") + C.Name + "´" + _
                                            XVST.mainres.GetString("TABLE.Contents") + XVST.mainres.GetString("TABLE.Contents.count")
                        If Not optChartNone.Checked Then
                            ChartDraw(DF, R, C, "")
                        End If

                        ' FillDataFrame puts the count frame and any derived or summary frames
                        ' into DFS, and returns the matching description lines, which follow the
                        ' joined table in the report.
                        Dim OutString As String = FillDataFrame(DFS, m_DataFrame, DF, R, C, "")
                        If DirectCast(cboReport.SelectedItem, VST.Output).Statut <> VST.OutputStatut.IsNothing Then
                            ' Report blocks are separated by three new lines; the first block gets
                            ' no leading separator.
                            StringReport = StringReport + IIf(StringReport = "", "", ControlChars.NewLine + _
                                            ControlChars.NewLine + ControlChars.NewLine).ToString + _
                                            XVST.mainres.GetString("out.row") + R.Name + Space(10) + _
                                            XVST.mainres.GetString("out.column") + C.Name + ControlChars.NewLine + _
                                            VST.GetFormattedData(JoinDFList(DFS), Nothing, Nothing, True, False, False) + OutString
                        End If
                        ' DFList gathers every frame from every pair (and layer) so the grid step
                        ' can write them all in one pass.
                        DFList.AddRange(DFS)
                    Next
                Next
            Else
                Dim DFF As New DataFrame()
                '-- link with factor process -------
                ' recupere a list of combination of each factors selected
                Dim ListFactor As New Generic.List(Of Factor)
                Dim ClusterFactorList As New Generic.List(Of String)
                For Each klvm As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwLayer.SelectedItems
                    Dim LayerColumn As DFColumn = DirectCast(klvm.Tag, DFColumn)
                    ' One Factor per layer variable, kept in the same order as ClusterFactorList
                    ' so GetLayers can pair level values with variable names by position.
                    ListFactor.Add(LayerColumn.GetFactor())
                    ClusterFactorList.Add(LayerColumn.Name)
                Next

                ' make a dictionnary of clustered data from each factor list 
                Dim Dic As Dictionary(Of String, Subset) = Nothing
                For Each F As Factor In ListFactor
                    ' Folds each factor's level→row-subset map into Dic. The keys are later split
                    ' on tabs, one level value per layer in selection order.
                    Dic = VST.JoinDescribe(Dic, Factor2Dic(F))
                Next

                For Each Key As String In Dic.Keys
                    ' Level combinations that match no rows are skipped, so no empty tables are
                    ' tabulated.
                    If Dic.Item(Key).Length <> 0 Then
                        ' Example: with layers {"Sex","Age"} and key "M<tab>Adult", ClusterFactor
                        ' becomes "Sex = M; Age = Adult".
                        Dim ClusterFactor As String = GetLayers(Split(Key, vbTab), ClusterFactorList.ToArray())
                        For Each KvP As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwRow.SelectedItems
                            For Each klvm As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwColumn.SelectedItems
                                Dim R As DFColumn = CType(KvP.Tag, DFColumn)
                                Dim C As DFColumn = CType(klvm.Tag, DFColumn)

                                Dim DFS As New Generic.List(Of DataFrame)
                                ' The subset of rows for this layer combination is tabulated
                                ' exactly like the unlayered case.
                                DFF = m_DataFrame.GetRows(Dic.Item(Key)).Tabulate(R.Name, C.Name, KeyColumn, New StatsFunctions.IntIDFColumnFunction(AddressOf StatsFunctions.Count))
                                DFF.RowKeyHeader = XVST.mainres.GetString("TABLE.Results.for") + ClusterFactor + ControlChars.NewLine + XVST.mainres.GetString("out.row") + R.Name + Space(10) + _
                                                    XVST.mainres.GetString("out.column") + C.Name + "´" + _
                                                    XVST.mainres.GetString("TABLE.Contents") + XVST.mainres.GetString("TABLE.Contents.count")
                                If Not optChartNone.Checked Then
                                    ChartDraw(DFF, R, C, ClusterFactor)
                                End If

                                ' The same row subset is passed on, so summary tabulations inside
                                ' FillDataFrame cover only this layer's rows. The layer text is
                                ' appended to any error log entry.
                                Dim OutString As String = FillDataFrame(DFS, m_DataFrame.GetRows(Dic.Item(Key)), DFF, R, C, _
                                " , " + ClusterFactor)

                                If DirectCast(cboReport.SelectedItem, VST.Output).Statut <> VST.OutputStatut.IsNothing Then
                                    StringReport = StringReport + IIf(StringReport = "", "", ControlChars.NewLine + _
                                                        ControlChars.NewLine + ControlChars.NewLine).ToString + XVST.mainres.GetString("TABLE.Results.for") + ClusterFactor + _
                                                        ControlChars.NewLine + ControlChars.NewLine + _
                                                        XVST.mainres.GetString("out.row") + R.Name + Space(10) + _
                                                        XVST.mainres.GetString("out.column") + C.Name + ControlChars.NewLine + _
                                                        VST.GetFormattedData(JoinDFList(DFS), Nothing, Nothing, True, False, False) + _
                                                        OutString
                                End If
                                DFList.AddRange(DFS)
                            Next
                        Next
                    End If
                Next
            End If
            '-- manage the differents grid case 
            If DirectCast(cboGrid.SelectedItem, VST.Output).Statut <> VST.OutputStatut.IsNothing Then
                ' An existing grid is appended to. A newly created grid is shrunk to one row and
                ' one column first, so the text is written right after that single row.
                If DirectCast(cboGrid.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsExisting Then
                    GridWindow = CType(DirectCast(cboGrid.SelectedItem, VST.Output).Form, galdanex.frmGrid)
                Else
                    GridWindow = CType(My.Forms.frmMain.Create(New galdanex.frmGrid(), VST.DocumentClass.Grid, False, ""), galdanex.frmGrid)
                    GridWindow.Grid.Rows.Count = 1
                    GridWindow.Grid.Cols.Count = 1
                End If
                Dim myClipString, row1, row2 As String
                Dim rowIndex, RowCount, ColCount, MaxColumns As Integer
                myClipString = ""
                With GridWindow.Grid
                    .DataSource = Nothing

                    For Each tdf As DataFrame In DFList
                        ' Appending "´" guarantees that Split yields an element 1 even when the
                        ' header had no separator. row2 is then empty instead of raising an index
                        ' error.
                        tdf.RowKeyHeader = tdf.RowKeyHeader + "´"
                        row1 = Split(tdf.RowKeyHeader, "´")(0)
                        row2 = Split(tdf.RowKeyHeader, "´")(1)
                        ' The header is blanked before ToString so its text is not written again
                        ' inside the table body; row1 and row2 carry it instead.
                        tdf.RowKeyHeader = ""
                        myClipString = myClipString + row1 + ControlChars.NewLine
                        myClipString = myClipString + tdf.ToString + ControlChars.NewLine
                        myClipString = myClipString + row2 + ControlChars.NewLine & ControlChars.NewLine
                        ' Rows needed per frame are the data rows, the header lines and three rows
                        ' of spacing. Example: 4 data rows, row1 with two lines and row2 with one
                        ' line give 4 + 3 + 3 = 10 rows.
                        RowCount = RowCount + tdf.Rows + Split(row1 + row2, ControlChars.NewLine).Length + 3
                        ' Two extra columns are reserved beyond the frame's own count; the grid is
                        ' only ever widened, never narrowed.
                        MaxColumns = Math.Max(MaxColumns, tdf.Cols + 2)
                    Next
                    RowCount = RowCount + 1

                    rowIndex = .Rows.Count
                    ColCount = .Cols.Count
                    .Cols.Count = Math.Max(MaxColumns, ColCount)
                    .Rows.Count = rowIndex + RowCount
                    ' The new rows are selected from column 1 to the last column, so the Clip
                    ' assignment pastes the whole text block into that range below the existing
                    ' content.
                    .Select(rowIndex, 1, rowIndex + RowCount - 1, .Cols.Count - 1, True)
                    .Clip = myClipString
                End With
                GridWindow.SetChange(True)
            End If

            '--- manage the differents report case 
            If DirectCast(cboReport.SelectedItem, VST.Output).Statut <> VST.OutputStatut.IsNothing Then
                ' The header from SetReportHeader goes before all blocks of this run, and two
                ' trailing new lines separate it from later runs.
                StringReport = VST.SetReportHeader("") + ControlChars.NewLine + _
                                StringReport + ControlChars.NewLine & ControlChars.NewLine

                If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsExisting Then
                    ReportWindow = CType(DirectCast(cboReport.SelectedItem, VST.Output).Form, galdanex.frmReport)
                Else
                    ReportWindow = CType(My.Forms.frmMain.Create(New galdanex.frmReport(), VST.DocumentClass.Report, False, ""), galdanex.frmReport)
                End If
                With ReportWindow.Report
                    ' Text is always appended at the end of the report. A form feed precedes the
                    ' bold title unless the report is still empty.
                    .SelectionStart = .TextLength
                    .SelectionFont = New Font("Verdana", 8, FontStyle.Bold)
                    .SelectedText = IIf(.TextLength = 0, "", ControlChars.FormFeed).ToString + Me.Text + ControlChars.NewLine
                    ' The tables are written in a fixed-width font so that their space-padded
                    ' columns line up.
                    .SelectionFont = New Font("Courier New", 9)
                    .SelectedText = StringReport
                End With
                ReportWindow.SetChange(True)
            End If

            Cursor = Cursors.Default
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ' Any failure cancels the dialog and is logged. The Finally block closes the form on
            ' every path through the Try, success included.
            Me.DialogResult = DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSummaryTable_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Marks that the first activation after Load has happened.
        m_loading = False
    End Sub

    Private Sub frmSummaryTable_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help-cursor behaviour. The help page name is the
        ' form's Name with "frm" removed, plus ".htm".
        e.Cancel = True
        VST.ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmSummaryTable_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmfrmSummaryTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column images come from the active sheet. Frame column i maps to sheet column i − 1
        ' because frame column 0 is the key column and has no picker entry.
        Dim SheetColumns As FarPoint.Win.Spread.Columns = My.Forms.frmMain.ActiveData.Book.ActiveSheet.Columns

        ' The same item list is built in all four pickers. Each item's Tag holds the DFColumn
        ' itself, which the OK handler and FillDataFrame cast back.
        For Colindex As Integer = 1 To m_DataFrame.Cols - 1

            Dim Newlvw As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwRow.Items.Add("")
            Newlvw.Appearance.Image = VST.ColumnGetImage(SheetColumns(Colindex - 1))
            Newlvw.Value = m_DataFrame(Colindex).Label
            Newlvw.Tag = m_DataFrame(Colindex)

            Newlvw = lvwColumn.Items.Add("")
            Newlvw.Appearance.Image = VST.ColumnGetImage(SheetColumns(Colindex - 1))
            Newlvw.Value = m_DataFrame(Colindex).Label
            Newlvw.Tag = m_DataFrame(Colindex)

            Newlvw = lvwLayer.Items.Add("")
            Newlvw.Appearance.Image = VST.ColumnGetImage(SheetColumns(Colindex - 1))
            Newlvw.Value = m_DataFrame(Colindex).Label
            Newlvw.Tag = m_DataFrame(Colindex)

            Newlvw = lvwSummary.Items.Add("")
            Newlvw.Appearance.Image = VST.ColumnGetImage(SheetColumns(Colindex - 1))
            Newlvw.Value = m_DataFrame(Colindex).Label
            Newlvw.Tag = m_DataFrame(Colindex)
        Next

        ' If no output targets can be set up, the form closes at once.
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then
            Me.Close()
        End If

        lstStatistics.DisplayMember = "Text"
        ' Only statistics that have a DoubleFunction are listed, because FillDataFrame passes that
        ' function to Tabulate.
        For Each Function_ As VST.CommonStat.StatFunction In [Enum].GetValues(GetType(VST.CommonStat.StatFunction))
            Dim statfunct As New VST.CommonStat(Function_)
            If statfunct.DoubleFunction Is Nothing Then
            Else
                lstStatistics.Items.Add(New VST.CommonStat(Function_))
            End If
        Next

        txtNumericFormat.Text = m_NumericFormat
        exbData.ShowDefaultContextMenu = False
        lvwColumn.MainColumn.Text = lvwColumn.Text
        lvwLayer.MainColumn.Text = lvwLayer.Text
        lvwRow.MainColumn.Text = lvwRow.Text
        lvwSummary.MainColumn.Text = lvwSummary.Text
    End Sub


    Private Sub txtNumericFormat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim NF As String = txtNumericFormat.Text.Trim
        Try
            ' The sample value shows what the format looks like. An invalid format string makes
            ' ToString throw, and the format then falls back to "F4", while the label keeps its
            ' previous text.
            lblNumericFormat.Text = 123.456789.ToString(NF)
        Catch ex As Exception
            NF = "F4"
        Finally
            ' Runs on both paths, so the form field and the shared StatsSettings always hold a
            ' usable format.
            m_NumericFormat = NF
            StatsSettings.NumericFormat = m_NumericFormat
        End Try

    End Sub

    Private Sub lvwSummary_ItemSelectionChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles lvwSummary.ItemSelectionChanged
        ' Picking a summary variable while no statistic is checked checks Mean automatically. The
        ' summary tabulation then has at least one function to apply.
        If lvwSummary.SelectedItems.Count > 0 AndAlso lstStatistics.CheckedItems.Count = 0 Then
            For Each T As VST.CommonStat In lstStatistics.Items
                If T.Key = VST.CommonStat.StatFunction.Mean Then
                    lstStatistics.SetItemChecked(lstStatistics.Items.IndexOf(T), True)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub optChartNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optChartNone.CheckedChanged
        ' Chart value and option groups are enabled only when some chart type is selected.
        VST.SetGroupBox(grpChartValue, Not optChartNone.Checked)
        VST.SetGroupBox(grpOption, Not optChartNone.Checked)
    End Sub
    ''' <summary>
    ''' Interleaves the frames row by row: for each row of ls(0), one row is written from each
    ''' frame. Only the first of these rows shows the row key, and a blank spacer row precedes each
    ''' group when there are several frames. ls must hold at least one frame, and every frame needs
    ''' at least ls(0)'s row count.
    ''' </summary>
    Private Function JoinDFList(ByVal ls As Generic.List(Of DataFrame)) As DataFrame
        Dim DF As New DataFrame()
        Dim Empty As New List(Of Object)
        Dim EmptyString As New List(Of String)
        For colIndex As Integer = 0 To ls(0).Cols - 1
            DF.AddColumn(New System.Data.DataColumn(ls(0).ColumnNames(colIndex)))
            EmptyString.Add("")
        Next

        For RowIndex As Integer = 0 To ls(0).Rows - 1
            Dim RowKey As Object = DirectCast(ls(0).RowKeys, Object())(RowIndex)
            If ls.Count > 1 Then
                DF.AddRow("", EmptyString)
            End If
            For Each F As DataFrame In ls
                ' Frames named "fmt" come from summary tabulations and hold raw numbers, so they
                ' are formatted here. The other frames are either counts or already formatted
                ' strings.
                If F.Name = "fmt" Then
                    Dim RowList As New ArrayList()
                    For Each Value As Object In F.GetRow(RowIndex)
                        RowList.Add(Format(Value, m_NumericFormat))
                    Next
                    DF.AddRow(RowKey, RowList)
                Else
                    DF.AddRow(RowKey, F.GetRow(RowIndex))
                End If


                ' Clears the key after the first frame so the stacked rows below it show an empty
                ' label.
                RowKey = ""
            Next
        Next
        Return DF
    End Function
    ''' <summary>
    ''' Charts one count table. The row variable's levels become the X points and the column
    ''' variable's levels become the series. A percent option on the chart panel first swaps the
    ''' table for the matching percent table.
    ''' </summary>
    Private Function ChartDraw(ByVal df As DataFrame, ByVal XItem As DFColumn, ByVal YItem As DFColumn, Optional ByVal layer As String = "") As Boolean
        If layer <> "" Then
            layer = XVST.mainres.GetString("title.for") + layer
        End If
        ' BarChart

        Dim XPoints As New ArrayList(CType(XItem.GetFactor.Levels, Object()))

        Dim YPoints As New ArrayList(CType(YItem.GetFactor.Levels, Object()))
        Dim Values As Double()() = Nothing

        Dim YTitle As String = XVST.mainres.GetString("title.count") + layer
        If optDataRowPercent.Checked Then
            df = GetRowPercents(df)
            YTitle = XVST.mainres.GetString("title.row.percent") + layer

        ElseIf optDataColPercent.Checked Then
            df = GetColumnPercents(df)
            YTitle = XVST.mainres.GetString("title.col.percent") + layer

        ElseIf optDataTotalPercent.Checked Then
            df = GetTotalPercents(df)
            YTitle = XVST.mainres.GetString("title.tot.percent") + layer
        End If

        ' Values is indexed [series][point]. Only the first levels × levels cells of the table are
        ' read, so the total row and total column at the end are left out of the chart.
        Values = Array.CreateInstance(GetType(Double()), YPoints.Count)
        For j As Integer = 0 To YPoints.Count - 1
            Values(j) = Array.CreateInstance(GetType(Double), XPoints.Count)
        Next

        For i As Integer = 0 To XPoints.Count - 1
            For j As Integer = 0 To YPoints.Count - 1
                Values(j)(i) = CDbl(df(i, j))
            Next
        Next

        Dim ChartForm As galdanex.frmChart = CType(My.Forms.frmMain.Create(New galdanex.frmChart(), VST.DocumentClass.Chart, False, ""), galdanex.frmChart)
        ChartForm.SetChange(True)

        Dim PlotData As New ChartTools.Plot()
        With PlotData
            .PointLabels = XPoints
            .SerieLabels = YPoints
            .XAxisTitle = XItem.Label
            .YAxisTitle = YTitle

            .PointCount = XPoints.Count
            .SerieCount = YPoints.Count
            .ShowChartTitle = False
            .LegendText = YItem.Label
        End With

        With ChartForm
            ' The line option draws an XY plot; otherwise the table is drawn as bars.
            ChartTools.InitializeBarChart(.Chart, PlotData, IIf(optChartLine.Checked, C1.Win.C1Chart.Chart2DTypeEnum.XYPlot, C1.Win.C1Chart.Chart2DTypeEnum.Bar))
            ChartTools.LoadBarChart(.Chart, Values, PlotData)

            For Each series As C1.Win.C1Chart.ChartDataSeries In ChartForm.Chart.ChartGroups.Group0.ChartData.SeriesList
                With series
                    .DataLabel.Visible = chkDataLabel.Checked
                    .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.Near
                    ' Each data label shows the point's Y value. Tooltips name the series and X
                    ' point and are set only when the tooltip option is checked.
                    .DataLabel.Text = "{#YVAL}"
                    If chkToolTip.Checked Then
                        .TooltipText = XVST.mainres.GetString("chart.datalabels.serie") + "{#TEXT}; Point = {#XVAL}" + ControlChars.NewLine + XVST.mainres.GetString("chart.datalabels.value") + "{#YVAL}"
                    End If
                End With
            Next
        End With
        ChartList.Add(ChartForm)
        ' Always returns True; every failure surfaces as an exception to the OK handler's Catch.
        Return True
    End Function

    ''' <summary>
    ''' Puts the count frame into ls first, then each checked derived table, always in the order row
    ''' %, column %, total %, expected, residual, standardized residual, cell contribution. The
    ''' returned text lists the contents in that same order.
    ''' </summary>
    Private Function FillDataFrame(ByVal ls As Generic.List(Of DataFrame), ByVal m_df As DataFrame, ByVal df As DataFrame, ByVal row As DFColumn, ByVal col As DFColumn, Optional ByVal layer As String = "") As String
        Dim description As String

        ls.Add(df)
        description = ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents") + ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents.count")
        Dim tdf As New DataFrame()
        If chkRowPercents.Checked Then
            ls.Add(GetRowPercents(df))
            description = description + ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents.row.pcent")
        End If

        If chkColumnPercents.Checked Then
            ls.Add(GetColumnPercents(df))
            description = description + ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents.column.pcent")
        End If

        If chkTotalPercents.Checked Then
            ls.Add(GetTotalPercents(df))
            description = description + ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents.total.pcent")
        End If

        If chkExpectedCount.Checked Then
            ls.Add(GetExpectedCount(df))
            description = description + ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents.expected.count")
        End If

        If chkResidual.Checked Then
            ls.Add(GetResidual(df))
            description = description + ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents.residual")
        End If

        If chkStdResidual.Checked Then
            ls.Add(GetStdResidual(df))
            description = description + ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents.std.residual")
        End If

        If chkCellContribution.Checked Then
            ls.Add(GetCellCTR(df))
            description = description + ControlChars.NewLine + XVST.mainres.GetString("TABLE.Contents.cell.ctr")
        End If

        ' Each selected summary variable is tabulated with each checked statistic over the same
        ' row × column pair, using m_df so the layer subset is honoured.
        For Each KvP As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwSummary.SelectedItems
            Dim C As DFColumn = CType(KvP.Tag, DFColumn)
            For Each SummaryFunction As VST.CommonStat In lstStatistics.CheckedItems
                Try
                    tdf = m_df.Tabulate(row.Name, col.Name, C.Name, SummaryFunction.DoubleFunction)
                    tdf.RowKeyHeader = Split(df.RowKeyHeader, "´")(0) + "´" + _
                                XVST.mainres.GetString("TABLE.Contents") + "    " + _
                                SummaryFunction.Text + XVST.mainres.GetString("TABLE.Function.Of") + C.Name
                    ' The "fmt" name tells JoinDFList to apply the numeric format to these raw
                    ' values.
                    tdf.Name = "fmt"
                    ls.Add(tdf)
                    description = description + ControlChars.NewLine + Space(9) + SummaryFunction.Text + XVST.mainres.GetString("TABLE.Function.Of") + C.Name
                Catch exa As CenterSpace.NMath.Core.InvalidArgumentException
                    VST.WriteLogMessages(exa, TraceEventType.Warning, SummaryFunction.Text + " - " + C.Name + " , " + row.Name + " x " + col.Name + layer + " -> ", False, VST.CommonSound.newerror, True)
                    ShowErrorList = True
                Catch ex As Exception
                    VST.WriteLogMessages(ex, TraceEventType.Error, SummaryFunction.Text + " - " + C.Name + " , " + row.Name + " x " + col.Name + layer + " -> ", False, VST.CommonSound.newerror, True)
                    ShowErrorList = True
                End Try
            Next
        Next

        Return description
    End Function
    ''' <summary>
    ''' Pairs keys(i) with names(i) by position and joins them with "; ". Names must hold at least
    ''' as many entries as keys.
    ''' </summary>
    Private Function GetLayers(ByVal keys As String(), ByVal names As String()) As String
        Dim i As Integer
        Dim strList As New List(Of String)
        For Each key As String In keys
            strList.Add(names(i) + " = " + key)
            i += 1
        Next
        Return Join(strList.ToArray(), "; ")
    End Function
    ''' <summary>
    ''' Cell contribution to chi-square, computed as (observed − expected)² / expected. The total
    ''' row and total column are shown as "*". Example: expected 12 and observed 15 give 3² / 12 =
    ''' 0.75.
    ''' </summary>
    Private Function GetCellCTR(ByVal df As DataFrame) As DataFrame
        Dim Numerator As Double
        Dim outdf As New DataFrame
        Dim List As New List(Of String)
        For C As Integer = 0 To df.Cols - 1
            outdf.AddColumn(New System.Data.DataColumn(df.ColumnNames(C)))
        Next
        For r As Integer = 0 To df.Rows - 1
            For c As Integer = 0 To df.Cols - 1
                If r = df.Rows - 1 OrElse c = df.Cols - 1 Then
                    List.Add("*")
                Else
                    ' Expected count is the row total (last column) times the column total (last
                    ' row), divided by the grand total (last cell).
                    Numerator = Val(df(df.Cols - 1)(r)) * Val(df(c)(df.Rows - 1)) / Val(df(df.Cols - 1)(df.Rows - 1))
                    List.Add(Format(((Val(df(c)(r)) - Numerator) / System.Math.Sqrt(Numerator)) ^ 2, m_NumericFormat))
                End If
            Next
            outdf.AddRow(CType(df.RowKeys, Object())(r), List)
            List.Clear()
        Next
        outdf.RowKeyHeader = Split(df.RowKeyHeader, "´")(0) + "´" + _
                             XVST.mainres.GetString("TABLE.Contents") + _
                             XVST.mainres.GetString("TABLE.Contents.cell.ctr")
        Return outdf
    End Function

    ''' <summary>
    ''' Standardized residual, computed as (observed − expected) / √expected. Example: observed 15
    ''' and expected 12 give 3 / √12 ≈ 0.866. The total row and total column show "*".
    ''' </summary>
    Private Function GetStdResidual(ByVal df As DataFrame) As DataFrame
        Dim Numerator As Double
        Dim outdf As New DataFrame
        Dim List As New List(Of String)
        For C As Integer = 0 To df.Cols - 1
            outdf.AddColumn(New System.Data.DataColumn(df.ColumnNames(C)))
        Next
        For r As Integer = 0 To df.Rows - 1
            For c As Integer = 0 To df.Cols - 1
                If r = df.Rows - 1 OrElse c = df.Cols - 1 Then
                    List.Add("*")
                Else
                    Numerator = Val(df(df.Cols - 1)(r)) * Val(df(c)(df.Rows - 1)) / Val(df(df.Cols - 1)(df.Rows - 1))
                    List.Add(Format((Val(df(c)(r)) - Numerator) / System.Math.Sqrt(Numerator), m_NumericFormat))
                End If
            Next
            outdf.AddRow(CType(df.RowKeys, Object())(r), List)
            List.Clear()
        Next
        outdf.RowKeyHeader = Split(df.RowKeyHeader, "´")(0) + "´" + _
                             XVST.mainres.GetString("TABLE.Contents") + _
                             XVST.mainres.GetString("TABLE.Contents.std.residual")
        Return outdf
    End Function

    ''' <summary>
    ''' Raw residual, computed as observed − row total × column total / grand total. Example: row
    ''' total 30, column total 40, grand total 100 and observed 15 give 15 − 12 = 3.
    ''' </summary>
    Private Function GetResidual(ByVal df As DataFrame) As DataFrame
        Dim outdf As New DataFrame
        Dim List As New List(Of String)
        For C As Integer = 0 To df.Cols - 1
            outdf.AddColumn(New System.Data.DataColumn(df.ColumnNames(C)))
        Next
        For r As Integer = 0 To df.Rows - 1
            For c As Integer = 0 To df.Cols - 1
                If r = df.Rows - 1 OrElse c = df.Cols - 1 Then
                    List.Add("*")
                Else
                    List.Add(Format(Val(df(c)(r)) - Val(df(df.Cols - 1)(r)) * Val(df(c)(df.Rows - 1)) / Val(df(df.Cols - 1)(df.Rows - 1)), m_NumericFormat))
                End If
            Next
            outdf.AddRow(CType(df.RowKeys, Object())(r), List)
            List.Clear()
        Next
        outdf.RowKeyHeader = Split(df.RowKeyHeader, "´")(0) + "´" + _
                             XVST.mainres.GetString("TABLE.Contents") + _
                             XVST.mainres.GetString("TABLE.Contents.residual")
        Return outdf
    End Function

    ''' <summary>
    ''' Margins are computed too. In the total column the formula reduces to the row total itself,
    ''' because the column total there equals the grand total.
    ''' </summary>
    Private Function GetExpectedCount(ByVal df As DataFrame) As DataFrame
        Dim outdf As New DataFrame
        Dim List As New List(Of String)
        For C As Integer = 0 To df.Cols - 1
            outdf.AddColumn(New System.Data.DataColumn(df.ColumnNames(C)))
        Next
        For r As Integer = 0 To df.Rows - 1
            For c As Integer = 0 To df.Cols - 1
                List.Add(Format(Val(df(df.Cols - 1)(r)) * Val(df(c)(df.Rows - 1)) / Val(df(df.Cols - 1)(df.Rows - 1)), m_NumericFormat))
            Next
            outdf.AddRow(CType(df.RowKeys, Object())(r), List)
            List.Clear()
        Next
        outdf.RowKeyHeader = Split(df.RowKeyHeader, "´")(0) + "´" + _
                             XVST.mainres.GetString("TABLE.Contents") + _
                             XVST.mainres.GetString("TABLE.Contents.expected.count")
        Return outdf
    End Function

    ''' <summary>
    ''' Each cell is divided by its row total (last column) and multiplied by 100, so the total
    ''' column reads 100. Because "/" works in Double, a zero row total gives an infinite or NaN
    ''' value instead of raising an error.
    ''' </summary>
    Private Function GetRowPercents(ByVal df As DataFrame) As DataFrame
        Dim outdf As New DataFrame
        Dim List As New List(Of String)
        For C As Integer = 0 To df.Cols - 1
            outdf.AddColumn(New System.Data.DataColumn(df.ColumnNames(C)))
        Next
        For r As Integer = 0 To df.Rows - 1
            For c As Integer = 0 To df.Cols - 1
                List.Add(Format(Val(df(c)(r)) / Val(df(df.Cols - 1)(r)) * 100, m_NumericFormat))
            Next
            outdf.AddRow(CType(df.RowKeys, Object())(r), List)
            List.Clear()
        Next
        outdf.RowKeyHeader = Split(df.RowKeyHeader, "´")(0) + "´" + _
                             XVST.mainres.GetString("TABLE.Contents") + _
                             XVST.mainres.GetString("TABLE.Contents.row.pcent")
        Return outdf
    End Function

    ''' <summary>
    ''' Each cell is divided by its column total (last row) and multiplied by 100, so the total row
    ''' reads 100.
    ''' </summary>
    Private Function GetColumnPercents(ByVal df As DataFrame) As DataFrame
        Dim outdf As New DataFrame
        Dim List As New List(Of String)
        For C As Integer = 0 To df.Cols - 1
            outdf.AddColumn(New System.Data.DataColumn(df.ColumnNames(C)))
        Next
        For r As Integer = 0 To df.Rows - 1
            For c As Integer = 0 To df.Cols - 1
                List.Add(Format(CInt(df(c)(r)) / CInt(df(c)(df.Rows - 1)) * 100, m_NumericFormat))
            Next
            outdf.AddRow(CType(df.RowKeys, Object())(r), List)
            List.Clear()
        Next
        outdf.RowKeyHeader = Split(df.RowKeyHeader, "´")(0) + "´" + _
                             XVST.mainres.GetString("TABLE.Contents") + _
                             XVST.mainres.GetString("TABLE.Contents.column.pcent")
        Return outdf
    End Function

    ''' <summary>
    ''' Each cell is divided by the grand total in the last cell and multiplied by 100; that last
    ''' cell reads 100.
    ''' </summary>
    Private Function GetTotalPercents(ByVal df As DataFrame) As DataFrame
        Dim outdf As New DataFrame
        Dim List As New List(Of String)
        For C As Integer = 0 To df.Cols - 1
            outdf.AddColumn(New System.Data.DataColumn(df.ColumnNames(C)))
        Next
        For r As Integer = 0 To df.Rows - 1
            For c As Integer = 0 To df.Cols - 1
                List.Add(Format(CInt(df(c)(r)) / CInt(df(df.Cols - 1)(df.Rows - 1)) * 100, m_NumericFormat))
            Next
            outdf.AddRow(CType(df.RowKeys, Object())(r), List)
            List.Clear()
        Next
        outdf.RowKeyHeader = Split(df.RowKeyHeader, "´")(0) + "´" + _
                             XVST.mainres.GetString("TABLE.Contents") + _
                             XVST.mainres.GetString("TABLE.Contents.total.pcent")
        Return outdf
    End Function
    ''' <summary>
    ''' Maps each level's text to the subset of rows holding that level. This relies on GetGroupings
    ''' returning one subset per level in the order of Factor.Levels.
    ''' </summary>
    Private Function Factor2Dic(ByVal Factor As Factor) As Dictionary(Of String, Subset)
        Dim Subsets As Subset() = Subset.GetGroupings(Factor)

        Factor2Dic = New Dictionary(Of String, Subset)
        Dim AllSubsets As Subset = Subsets(0)
        For i As Integer = 0 To Subsets.Length - 1
            Factor2Dic.Add(CType(Factor.Levels, Object())(i).ToString(), Subsets(i))
            AllSubsets = Subset.Union(AllSubsets, Subsets(i))
        Next
        Return Factor2Dic
    End Function


    ''' <summary>
    ''' The data frame must be supplied here, because Load reads m_DataFrame to fill the pickers.
    ''' </summary>
    Public Sub New(ByVal df As DataFrame)

        InitializeComponent()
        m_DataFrame = df

    End Sub

End Class
