' Runs a Mann-Whitney rank test between pairs of numeric samples and sends summary and result
' tables to the report and grid outputs the user picks. Samples come either from two column lists,
' where each selected column in one list is tested against each selected column in the other, or
' from one column list split by two levels of a factor column. The load handler fills the lists
' and combos from the dataframe given to the constructor, and the factor combo handler fills the
' level combos. The OK handler validates the choices and calls MannWhitney once per pair. Every
' call appends its tables to a shared list and its text to a shared report string, and both are
' handed to SetOutput at the end.
Imports ShellControl
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinListView

Public Class frmNonParametricMW

#Region " Public field "

    ''' <summary>
    ''' Report and grid windows are passed to SetOutput, which writes the finished tables and text
    ''' into them.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid

    ''' <summary>
    ''' Set to True whenever a test or sort logs an error, so the caller can see that something
    ''' failed even though the dialog still closes with OK.
    ''' </summary>
    Public ShowErrorList As Boolean

#End Region

#Region " Private field "

    ''' <summary>Dataframe</summary>
    Private m_DataFrame As DataFrame

    ''' <summary>Combobox data</summary>
    Private m_dic1 As New Dictionary(Of DFColumn, ValueListItem())

    ''' <summary>
    ''' Cache of the level items shown in cboLevel2, keyed by the same factor columns as m_dic1.
    ''' Entries start as Nothing and are filled the first time that column is picked.
    ''' </summary>
    Private m_dic2 As New Dictionary(Of DFColumn, ValueListItem())

    ''' <summary>In change.</summary>
    Private m_loading As Boolean = True

    ''' <summary>Number format.</summary>
    Private m_NumericFormat As String = OptionData.NumericFormat

    ''' <summary>
    ''' Spread columns that match the dataframe with an offset of one: dataframe column i pairs with
    ''' spread column i - 1, which supplies its image and label.
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

#End Region

#Region " Events handles "

    ''' <summary>When user click on ok button</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub OK_Button_Click(sender As System.Object, _
                                e As System.EventArgs) Handles OK_Button.Click

        ' Each group of the explorer bar needs its own checks: two non-empty column lists for
        ' "Column", and one column list plus a factor with two different levels for "Factor".
        If exbData.SelectedGroup.Key = "Column" Then

            'test if anything the item is selected in the listviews
            If ((lvwData2.SelectedItems.Count = 0)) Then
                Call MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & _
                    lvwData2.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If
            If ((lvwData1.SelectedItems.Count = 0)) Then
                Call MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & _
                    lvwData1.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If
        ElseIf exbData.SelectedGroup.Key = "Factor" Then

            If ((lvwData.SelectedItems.Count = 0)) Then
                Call MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & _
                   lvwData.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If

            If (cboFactor.SelectedIndex = -1) Then
                Call MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & _
                    grpFactor.Text & " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Exit Sub
            End If

            ' When a factor has no levels, both combos are empty and both indexes are -1, so this
            ' check also stops that case.
            If (cboLevel1.SelectedIndex = cboLevel2.SelectedIndex) Then
                Call MsgBox(mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                cboLevel1.Focus()
                Exit Sub
            End If

        End If

        'test the output
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing _
        AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            ' If neither a grid nor a report output is chosen, nothing could be shown, so the run
            ' is logged as a warning and the dialog is cancelled instead.
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Text & _
                                           mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, _
                             CommonSound.newerror, True)
            Call Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            ' sReport and lsDataFrame collect output across all tested pairs. MannWhitney appends
            ' to both, and they are written out once after the loops.
            Dim sReport As String = ""
            Dim lsDataFrame As New List(Of DataFrame)

            'set title
            Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType)
                Case HypothesisType.LeftSided
                    sReport &= mainres.GetString("test.head.12.ls")
                Case HypothesisType.RightSided
                    sReport &= mainres.GetString("test.head.12.rs")
                Case HypothesisType.TwoSided
                    sReport &= mainres.GetString("test.head.12.ts")
            End Select

            If chkContinuity.Checked Then
                sReport &= vbNewLine & mainres.GetString("out.correction.continuity.yes") & vbNewLine
            End If

            ' This inner Try lets a failure in one group of tests be logged while the results
            ' built so far are still sent to SetOutput below.
            Try
                'test the items in the listview
                If exbData.SelectedGroup.Key = "Column" Then
                    'compute MW test for for columns
                    For Each column1 As UltraListViewItem In lvwData1.SelectedItems
                        ' Every selected column in the first list is tested against every selected
                        ' column in the second, so 2 and 3 selections give 6 tests, and picking
                        ' the same column in both lists is not prevented.
                        For Each column2 As UltraListViewItem In lvwData2.SelectedItems

                            sReport &= MannWhitney(lsDataFrame, column1.Tag, column2.Tag)
                        Next
                    Next
                    'compute MW test for factors
                ElseIf exbData.SelectedGroup.Key = "Factor" Then
                    'get working dataframe
                    Dim f As Factor = CType(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor
                    ' GetGroupings returns one subset per factor level, and the subset for a
                    ' chosen level is found at the position of that level in f.Levels, matched by
                    ' the combo's display text.
                    Dim factors() As Subset = Subset.GetGroupings(f)

                    Dim level1 As Subset = factors(Array.IndexOf(f.Levels, CType(cboLevel1.SelectedItem.DisplayText, Object)))
                    Dim level2 As Subset = factors(Array.IndexOf(f.Levels, CType(cboLevel2.SelectedItem.DisplayText, Object)))

                    For Each column As UltraListViewItem In lvwData.SelectedItems
                        'get column
                        Dim col As DFColumn = column.Tag
                        ' SubColumn keeps only the rows of the column that belong to the level,
                        ' giving the two samples to compare.
                        Dim col1 As DFColumn = CType(col.SubColumn(level1), DFColumn)
                        Dim col2 As DFColumn = CType(col.SubColumn(level2), DFColumn)

                        ' Labels become "column-level" so the report and table rows can tell the
                        ' two subsamples apart.
                        col1.Label = col.Name & "-" & cboLevel1.SelectedItem.DisplayText
                        col2.Label = col.Name & "-" & cboLevel2.SelectedItem.DisplayText

                        'add the new report for mann whitney
                        sReport &= MannWhitney(lsDataFrame, col1, col2)
                    Next
                End If
            Catch ex As Exception
                WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                ShowErrorList = True
            End Try


            ' Output is written even when some tests failed, using whatever tables and text were
            ' collected.
            SetOutput(CType(cboReport.SelectedItem, Output), _
                      CType(cboGrid.SelectedItem, Output), _
                      ReportWindow, GridWindow, _
                      lsDataFrame, _
                      sReport, _
                      Me.Text & vbNewLine, True)

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)

        Finally
            ' The dialog closes in every case, with OK on success or Cancel after an outer error.
            Me.Close()

        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmNonParametricMW_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmNonParametricMW_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The help topic file is the form name without "frm", that is "NonParametricMW.htm", and
        ' cancelling the event stops the default help behaviour.
        Call ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmNonParametricMW_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        Call ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Fills the three column lists, the factor combo and both level caches, then sets up the
    ''' hypothesis, confidence and output controls.
    ''' </summary>
    Private Sub frmNonParametricMW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'fill the columns combos and listview
        For i As Integer = 1 To m_DataFrame.Cols - 1

            'first list
            Dim item As UltraListViewItem = lvwData.Items.Add("")
            ' Dataframe columns start at index 1 here while spread columns start at 0, so
            ' dataframe column 0 never appears in any list.
            item.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item.Value = m_DataFrame(i).Label
            ' Each list item keeps its DFColumn in Tag, which OK_Button_Click reads to get the
            ' sample data.
            item.Tag = m_DataFrame(i)
            item = Nothing

            'second list
            Dim item2 As UltraListViewItem = lvwData2.Items.Add("")
            item2.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item2.Value = m_DataFrame(i).Label
            item2.Tag = m_DataFrame(i)
            item2 = Nothing

            'third list
            Dim item1 As UltraListViewItem = lvwData1.Items.Add("")
            item1.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item1.Value = m_DataFrame(i).Label
            item1.Tag = m_DataFrame(i)
            item1 = Nothing

            'cbo
            Dim val As ValueListItem = cboFactor.Items.Add(m_DataFrame(i), m_Columns(i - 1).Label)
            val.Appearance.Image = ColumnGetImage(m_Columns(i - 1))

            'add data to dictionnary
            m_dic1.Add(m_DataFrame(i), Nothing)
            m_dic2.Add(m_DataFrame(i), Nothing)

        Next

        'add hypothesis to combobox
        For Each h As Integer In [Enum].GetValues(GetType(HypothesisType))
            Dim val As ValueListItem = cboAlternativeHypothesis.Items.Add(CType(h, HypothesisType), Hypothesis(CType(h, HypothesisType)))
            ' The hypothesis whose enum value is 2 is selected by default.
            If Integer.Equals(h, 2) Then
                cboAlternativeHypothesis.SelectedItem = val
            End If
        Next

        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' If the output combos cannot be set up, the form closes right away.
        If Not InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()

        'set the numeric format
        txtNumericFormat.Text = m_NumericFormat

        'hide context menu for explorerbar
        exbData.ShowDefaultContextMenu = False

        'copy header to lvw
        lvwData.MainColumn.Text = lvwData.Text
        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text

    End Sub

#End Region

#Region " Private function "
    ''' <summary>
    ''' Make a Mann Whitney test for two variables
    ''' </summary>
    ''' <param name="lsdf"></param>
    ''' <param name="item1"></param>
    ''' <param name="item2"></param>
    ''' <returns></returns>
    Private Function MannWhitney(lsdf As List(Of DataFrame), item1 As DFColumn, item2 As DFColumn) As String

        Dim sReport As String = ""
        Dim reject As Boolean

        Try

            'make MW test
            Dim index As Integer, count1 As Integer = 0, count2 As Integer = 0, sum1 As Integer
            Dim count As Integer, index3 As Integer, i As Integer
            Dim meanRank As Double, sdRank As Double, z As Double, alpha As Double, zAlpha As Double, CF As Double, var0 As Double, pValue As Double
            Dim titreHypothese As String, titreReject As String
            Dim sortie As DataFrame
            Dim zDistrib As CenterSpace.NMath.Stats.NormalDistribution

            ' matrice has three rows: row 0 holds the pooled value, row 1 the group (0 for item1,
            ' 1 for item2), and row 2 the rank after sorting.
            Dim matrice(2)() As Double

            For index = 0 To 2
                ' Rows are sized generously here and cut to the real count once non-numeric cells
                ' have been skipped.
                ReDim matrice(index)(0 To 2 * (item1.Count + item2.Count) - 1)
            Next

            Dim RankSum(1) As Double
            ' There can be no more tie groups than values, so this size is an upper bound. It is
            ' trimmed to the real number of groups later.
            Dim tieRanks(item1.Count + item2.Count - 1) As Integer

            'store data
            'select only the common variables
            For index = 0 To item1.Count() - 1
                ' Only numeric cells are used, so missing or text values drop out of both the
                ' counts and the ranks.
                If IsNumeric(item1(index)) Then
                    matrice(0)(count) = CType(item1(index), Double)
                    matrice(1)(count) = 0
                    count1 += 1
                    count += 1
                End If
            Next

            For index = 0 To item2.Count() - 1
                If IsNumeric(item2(index)) Then
                    matrice(0)(count) = CType(item2(index), Double)
                    matrice(1)(count) = 1
                    count2 += 1
                    count += 1
                End If
            Next

            ' At least two values in total and at least one value in each group are needed.
            ' Otherwise a warning is logged and this pair adds nothing to the report.
            If count < 2 Then
                WriteLogMessages(New Exception(mainres.GetString("out.sample.empty")), TraceEventType.Warning, "", False, CommonSound.newerror, True)
                Return ""
            End If

            If count1 = 0 Then
                WriteLogMessages(New Exception(mainres.GetString("error.group.empty") & item1.Label.Trim), TraceEventType.Warning, "", False, CommonSound.newerror, True)
                Return ""
            ElseIf count2 = 0 Then
                WriteLogMessages(New Exception(mainres.GetString("error.group.empty") & item2.Label.Trim), TraceEventType.Warning, "", False, CommonSound.newerror, True)
                Return ""
            End If

            ' ReDim Preserve trims each row to exactly count entries so that sorting and ranking
            ' see no unused zeros.
            ReDim Preserve matrice(0)(0 To count - 1)
            ReDim Preserve matrice(1)(0 To count - 1)
            ReDim Preserve matrice(2)(0 To count - 1)

            'sort the values
            If Not SortMatrix(matrice, 0) Then
                ShowErrorList = True
                Return ""
            End If
            ' Row 2 is read below as the rank of each value, so both the rank sums and the tie
            ' correction depend on this step.
            If Not SortMatrixRank(matrice, 0, 2) Then
                ShowErrorList = True
                Return ""
            End If

            'compute the ranking to calculate the average
            For i = 0 To count - 1
                'for x & y in matrice
                For index3 = 0 To 1
                    If matrice(1)(i) = index3 Then
                        RankSum(index3) = RankSum(index3) + matrice(2)(i)
                    End If
                Next
            Next

            ' This holds the null variance of the rank sum, not a mean. With 3 and 4 values:
            ' 3*4*8/12 = 8. The product is formed in Double, so large samples do not overflow.
            meanRank = (CDbl(count1) * count2 * (count1 + count2 + 1)) / 12
            'compute the ties rank 
            If chkTies.Checked Then

                'look for the groups created by the unique value tied in rank
                i = 0
                sum1 = 0

                ' Walks the sorted values and counts the size of each run of equal values. A run
                ' found at i opens a new group and is counted once on entry and once for each
                ' further equal neighbour, so 1, 2, 2, 2, 3 gives one group of size 3.
                Do

                    i = i + 1
                    If matrice(0)(i) = matrice(0)(i - 1) Then
                        sum1 = sum1 + 1
                        tieRanks(sum1 - 1) += 1
                        ' The bound check stops the inner walk at the last value, so a run of ties
                        ' at the end of the data does not read past the array.
                        Do While matrice(0)(i) = matrice(0)(i - 1)
                            tieRanks(sum1 - 1) += 1
                            i = i + 1
                            If i > count - 1 Then
                                Exit Do
                            End If
                        Loop
                    End If

                Loop Until i >= count - 1

                'values were groupped that's why -1 is required.
                ReDim Preserve tieRanks(sum1 - 1)
                'computation of the tie rank
                var0 = 0
                ' Adds t(t² - 1) over all tie groups. For example, a single group of 3 adds 3 × 8
                ' = 24.
                For i = 0 To sum1 - 1
                    var0 = var0 + tieRanks(i) * (CDbl(tieRanks(i)) * tieRanks(i) - 1)
                Next
                ' Scales the tie sum by n1·n2 / (12·n·(n - 1)). For example, with 3 and 4 values
                ' and one triple tie: 24 × 12 / (12 × 7 × 6) ≈ 0.571, so the variance drops from 8
                ' to about 7.429.
                var0 = (var0 * count1 * count2) / (12.0 * count * (count - 1))
                meanRank -= var0
            End If

            ' sdRank is the standard deviation of RankSum(0) under the null hypothesis, used as
            ' the z denominator.
            sdRank = Math.Sqrt(meanRank)

            'compute continuity.correction
            If chkContinuity.Checked Then
                ' The continuity correction moves the rank sum half a unit toward its expected
                ' value. For two-sided tests the direction follows the sign of the deviation, and
                ' CF stays 0 when the box is unchecked.
                Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType)
                    Case HypothesisType.RightSided
                        CF = 0.5
                    Case HypothesisType.LeftSided
                        CF = -0.5
                    Case HypothesisType.TwoSided
                        CF = 0.5 * System.Math.Sign(RankSum(0) - ((CDbl(count1) * (count1 + count2 + 1)) / 2))
                End Select
            End If

            'compute the statistics z
            z = (RankSum(0) - (CDbl(count1) * (count1 + count2 + 1)) / 2 - CF) / sdRank

            'display summary statistics
            If chkSummaryStat.Checked Then

                ' The summary column headers come from one tab-separated resource string.
                Dim mylist As List(Of String) = New List(Of String)(Split(mainres.GetString("test.mw.stat"), ControlChars.Tab))
                sortie = New DataFrame
                For Each s As String In mylist
                    sortie.AddColumn(New System.Data.DataColumn(s, GetType(String)))
                Next

                'fill summary statistics
                Dim lsStr As List(Of String) = New List(Of String)

                lsStr.Add(count1.ToString)
                ' Mean, median and standard deviation use the NaN-ignoring library functions on
                ' the whole original column, not on the filtered pooled values.
                lsStr.Add(Format(StatsFunctions.NaNMean(item1), m_NumericFormat))
                lsStr.Add(Format(NMathFunctions.NaNMedian(item1.ToDoubleVector), m_NumericFormat))
                lsStr.Add(Format(StatsFunctions.NaNStandardDeviation(item1), m_NumericFormat))
                lsStr.Add(Format(RankSum(0) / count1, m_NumericFormat))
                lsStr.Add(Format(RankSum(0), m_NumericFormat))
                ' Mann-Whitney U of group 0 is its rank sum minus n1(n1+1)/2. For example, 15 - 6
                ' = 9.
                lsStr.Add(Format(RankSum(0) - (CDbl(count1) * (count1 + 1)) / 2, m_NumericFormat))

                sortie.AddRow(item1.Label.Trim, lsStr.ToArray)

                lsStr.Clear()
                lsStr.Add(count2.ToString)
                lsStr.Add(Format(StatsFunctions.NaNMean(item2), m_NumericFormat))
                lsStr.Add(Format(NMathFunctions.NaNMedian(item2.ToDoubleVector), m_NumericFormat))
                lsStr.Add(Format(StatsFunctions.NaNStandardDeviation(item2), m_NumericFormat))
                lsStr.Add(Format(RankSum(1) / count2, m_NumericFormat))
                lsStr.Add(Format(RankSum(1), m_NumericFormat))
                lsStr.Add(Format(RankSum(1) - (CDbl(count2) * (count2 + 1)) / 2, m_NumericFormat))

                sortie.AddRow(item2.Label.Trim, lsStr.ToArray)

                ' The table always goes to lsdf for the grid. The formatted text is added only
                ' when a report output was chosen.
                lsdf.Add(sortie)

                If CType(cboReport.SelectedItem, Output).Statut <> OutputStatut.IsNothing Then
                    'update report
                    sReport &= vbNewLine & vbNewLine & mainres.GetString("test.head.14") & vbNewLine & GetFormattedData(sortie, Nothing, Nothing, True, False, False)
                End If
            End If

            'display the statistics result of the test
            sortie = New DataFrame
            sortie.AddColumn(New System.Data.DataColumn("variable", GetType(String)))

            ' The resource text holds one row title per line, and entries 2 to 9 are used as the
            ' row labels below.
            Dim listAnalysis As List(Of String) = New List(Of String)(Split(mainres.GetString("test.mw"), vbNewLine))

            zDistrib = New CenterSpace.NMath.Stats.NormalDistribution(0, 1) 'compute distribution of z
            titreHypothese = mainres.GetString("test.hypothesis.median.of").Replace("X", item1.Label.Trim) & _
             " = " & _
             mainres.GetString("test.hypothesis.median.of").Replace("X", item2.Label.Trim)

            titreReject = mainres.GetString("test.hypothesis.median.of").Replace("X", item1.Label.Trim)
            Dim sDecision As String = ""

            'confidence level
            alpha = 1 - CType(txtCI.Value, Double) / 100

            sortie.AddRow("", New Object() {item1.Label.Trim & " ; " & item2.Label.Trim})

            sortie.AddRow(listAnalysis(2), New Object() {mainres.GetString("test.approx.normal")})
            ' Smaller of the two U values. With rank sums 15 and 13 for 3 and 4 values: U1 = 9, U2
            ' = 13 - 10 = 3, so 3 is shown, and U1 + U2 always equals n1·n2 = 12.
            sortie.AddRow(listAnalysis(3), New Object() {Format(Math.Min(RankSum(0) - CDbl(count1) * (count1 + 1) / 2, RankSum(1) - CDbl(count2) * (count2 + 1) / 2), m_NumericFormat)})
            sortie.AddRow(listAnalysis(4), New Object() {Format(Math.Min(RankSum(0), RankSum(1)), m_NumericFormat)})
            sortie.AddRow(listAnalysis(5), New Object() {Format(z, m_NumericFormat)})

            'compute p-value
            zAlpha = z

            ' Two-sided doubles the lower tail at -|z|. Right-sided takes the upper tail P(Z ≥ z)
            ' as CDF(-z), and left-sided takes CDF(z). For example, z = 0.884 two-sided gives p ≈
            ' 0.377.
            Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType)
                Case HypothesisType.TwoSided
                    pValue = zDistrib.CDF(-System.Math.Abs(zAlpha))
                    pValue = 2 * pValue
                    ' reject is True when p exceeds alpha, and this flag picks the "alternative
                    ' rejected" row below.
                    reject = (pValue > alpha)
                    titreReject &= " <> "
                    sDecision = mainres.GetString("test.mean.different")
                Case HypothesisType.RightSided
                    pValue = zDistrib.CDF(-zAlpha)
                    reject = (pValue > alpha)
                    titreReject &= " > "
                    sDecision = mainres.GetString("test.mean.greater")

                Case HypothesisType.LeftSided
                    pValue = zDistrib.CDF(zAlpha)
                    reject = (pValue > alpha)
                    titreReject &= " < "
                    sDecision = mainres.GetString("test.mean.less")
            End Select

            titreReject &= mainres.GetString("test.hypothesis.median.of").Replace("X", item2.Label.Trim)

            sortie.AddRow(listAnalysis(6), New Object() {Format(pValue, m_NumericFormat)})
            ' This row shows alpha again, rounded to two decimals.
            sortie.AddRow(listAnalysis(7), New Object() {FormatNumber(1 - CType(txtCI.Value, Double) / 100, 2)})

            'compute critical value
            If (CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType) = HypothesisType.TwoSided) Then
                ' Critical z comes from the upper quantile: 1 - 0.05/2 = 0.975 gives about 1.96
                ' for two-sided, and 0.95 gives about 1.645 for one-sided.
                zAlpha = zDistrib.InverseCDF(1 - alpha / 2)
            Else
                zAlpha = zDistrib.InverseCDF(1 - alpha)
            End If
            sortie.AddRow(listAnalysis(8), New Object() {Format(zAlpha, m_NumericFormat)})

            'display status
            If reject Then
                sortie.AddRow(listAnalysis(9), New Object() {mainres.GetString("test.hypothesis.alternative.reject")})
            Else
                sortie.AddRow(listAnalysis(9), New Object() {mainres.GetString("test.hypothesis.alternative.accept")})
                ' The comment text uses literal placeholders \0 and \1 for the two sample labels
                ' and \n for line breaks.
                sortie.AddRow("", New Object() {mainres.GetString("test.comment.4").Replace("\n", vbNewLine).Replace("\0", item1.Label.Trim).Replace("\1", item2.Label.Trim) & FormatPercent(alpha, 0) & mainres.GetString("test.level")})

                sortie.AddRow("", New Object() {mainres.GetString("test.comment.another") & titreHypothese & " vs " & vbNewLine & titreReject & mainres.GetString("test.comment.another.2") & Val(alpha).ToString})
            End If

            ' Empty row to separate the results of successive pairs in the grid.
            sortie.AddRow("", New Object() {""})

            lsdf.Add(sortie)

            If CType(cboReport.SelectedItem, Output).Statut <> OutputStatut.IsNothing Then
                ' Adds a note on the ties correction to the heading only when the ties box is
                ' checked.
                sReport &= vbNewLine & mainres.GetString("test.head.16") & _
                    CType(IIf(chkTies.Checked, " (" & mainres.GetString("out.correction.ties.yes") & ")", ""), String).ToLower & _
                    vbNewLine & GetFormattedData(sortie, Nothing, Nothing, True, False, True)
            End If

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
        End Try

        ' After a caught error this returns whatever text was built before the failure.
        Return sReport

    End Function

    ''' <summary>When numeric format change</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        ' Trial-formats a sample number to check the format. An invalid format falls back to "F4",
        ' and the format in use is always stored in both the field and the shared settings.
        Dim sformat As String = txtNumericFormat.Text.Trim
        Try
            lblNumericFormat.Text = (123.456789).ToString(sformat)
        Catch ex As Exception
            sformat = "F4"
        Finally
            m_NumericFormat = sformat
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    ''' <summary>When the confidence level change</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtAlpha_DropDownClosed(ByVal sender As System.Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the typed or picked text so that txtCI.Value, read later for alpha, matches what
        ' is shown.
        txtCI.UpdateValueWithCurrentText()
    End Sub

    ''' <summary>When factor value change</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cboFactor_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFactor.ValueChanged

        Try
            Dim column As DFColumn = CType(cboFactor.SelectedItem.DataValue, DFColumn)

            'remove levels
            Me.cboLevel1.Items.Clear()
            Me.cboLevel2.Items.Clear()

            ' Level items for each factor column are built once and then reused from the caches.
            ' Each combo gets its own array of items.
            If m_dic1.Item(column) Is Nothing Then

                Cursor = Cursors.WaitCursor

                Dim lsvalue1 As New List(Of ValueListItem), lsvalue2 As New List(Of ValueListItem)
                For Each level As Object In column.GetFactor.Levels
                    lsvalue1.Add(New ValueListItem(column, level.ToString))
                    lsvalue2.Add(New ValueListItem(column, level.ToString))
                Next

                m_dic1.Item(column) = lsvalue1.ToArray()
                m_dic2.Item(column) = lsvalue2.ToArray()

                Cursor = Cursors.Default

                ' A factor with no levels leaves both level combos empty.
                If m_dic1.Item(column).Length = 0 Then Exit Sub
            End If

            'add levels
            cboLevel1.Items.AddRange(m_dic1.Item(column))
            cboLevel2.Items.AddRange(m_dic2.Item(column))

            ' Defaults to the first and second levels, so the OK check for two different levels
            ' passes when the factor has at least two levels.
            If cboLevel1.Items.Count > 0 Then
                cboLevel1.SelectedIndex = 0
                cboLevel2.SelectedIndex = 0
            End If

            If (cboLevel2.Items.Count) > 1 Then
                cboLevel2.SelectedIndex = 1
            End If

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try

    End Sub
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Stores the dataframe and its matching spread columns, which the load handler reads to fill
    ''' the lists and combos.
    ''' </summary>
    Public Sub New(_df As DataFrame, _columns As FarPoint.Win.Spread.Columns)

        MyBase.New()
        Me.InitializeComponent()

        'copy dataframe
        m_DataFrame = _df
        m_Columns = _columns

        ' In French the hypothesis drop-down is given a fixed width of 104.
        If CurrentLanguage = galdanex.Language.French Then
            'increase with of drop down list....
            cboAlternativeHypothesis.DropDownListWidth = 104
        End If

    End Sub
#End Region

End Class
