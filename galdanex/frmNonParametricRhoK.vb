' Runs Kendall's rank correlation test (tau) on pairs of numeric columns of a data frame and
' writes one block of result rows per pair to a report and/or grid. The constructor stores the
' data frame and spreadsheet columns, and the Load handler fills the column lists and factor combo
' from them. OK_Button_Click checks the selection, builds the output data frame and calls Kendall
' once for each pair. Pairs come either from crossing two column lists or from splitting each
' chosen column by two levels of a factor; those levels are built on first use and cached per
' column in two dictionaries. Kendall reads the ties checkbox, the alternative hypothesis and the
' confidence level each time it is called.
Imports galdanex.VST
Imports galdanex.XVST
Imports Infragistics.Win
Imports C1.Win.C1FlexGrid
Imports CenterSpace.NMath.Stats
Public Class frmNonParametricRhoK
    'Test non paramétrique basé sur le rho de Kendall (Tau)
    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True whenever a computation error is logged, in Kendall or in the OK handler's inner
    ''' catch.
    ''' </summary>
    Public ShowErrorList As Boolean
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Per factor column, the level items for cboLevel1. Every column is seeded with Nothing at
    ''' load and filled on first selection in cboFactor_ValueChanged, so levels are computed once
    ''' per column. m_dic2 holds a separate item set for cboLevel2.
    ''' </summary>
    Private m_dic1 As Dictionary(Of DFColumn, ValueListItem()) = New Dictionary(Of DFColumn, ValueListItem())
    Private m_dic2 As Dictionary(Of DFColumn, ValueListItem()) = New Dictionary(Of DFColumn, ValueListItem())
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Format string applied to every statistic Kendall writes; replaced by
    ''' txtNumericFormat_TextChanged.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    ''' <summary>
    ''' Spreadsheet columns, offset by one from m_DataFrame: data-frame column C pairs with
    ''' m_Columns(C - 1).
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Column mode needs at least one column in each list. In both modes a failed check returns
        ' early with focus on the control that lacks a value, so no output is produced.
        If exbData.SelectedGroup.Key = "Column" Then
            If (lvwData2.SelectedItems.Count = 0) Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + lvwData2.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If
            If (lvwData1.SelectedItems.Count = 0) Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + lvwData1.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If
        ElseIf exbData.SelectedGroup.Key = "Factor" Then
            If (lvwData.SelectedItems.Count = 0) Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + lvwData.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If
            If (cboFactor.SelectedIndex = -1) Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + grpFactor.Text + " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Exit Sub
            End If
            ' Equal indexes mean the same level, which would compare a column with itself. This
            ' also fires when the factor has a single level, since both combos then select index
            ' 0.
            If (cboLevel1.SelectedIndex = cboLevel2.SelectedIndex) Then
                MsgBox(mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                cboLevel1.Focus()
                Exit Sub
            End If
        End If
        ' With neither a grid nor a report target there is nowhere to send results, so a warning
        ' is logged and the form is cancelled instead.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            VST.WriteLogMessages(New System.Exception(mainres.GetString("REPORT.ERROR.IN") + Text + mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Footer shown below the results: a heading plus whether the ties correction was used.
            Dim footer As String = vbCrLf + vbCrLf
            Dim dfout As DataFrame = New DataFrame()
            'add rowkeys column
            dfout.AddColumn(New System.Data.DataColumn("variable", GetType(String)))
            footer += mainres.GetString("test.head.10")
            If chkTies.Checked Then
                footer += vbCrLf + mainres.GetString("out.correction.ties.yes") + vbCrLf
            Else
                footer += vbCrLf + mainres.GetString("out.correction.ties.no") + vbCrLf
            End If
            ' Errors in this inner block are logged but do not stop output: any rows Kendall
            ' already added are still sent to SetOutput, and the dialog result stays OK.
            Try
                If exbData.SelectedGroup.Key = "Column" Then
                    ' Every selected column of the first list is crossed with every selected
                    ' column of the second, so 2 and 3 selections give 6 tests, each appended to
                    ' dfout in turn.
                    For Each item1 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData1.SelectedItems
                        For Each item2 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData2.SelectedItems
                            Kendall(dfout, CType(item1.Tag, DFColumn), CType(item2.Tag, DFColumn))
                        Next
                    Next
                ElseIf exbData.SelectedGroup.Key = "Factor" Then
                    ' The factor column is split into row subsets. For each level, the subset at
                    ' that level's position in groupFactor.Levels is used, found by the level text
                    ' shown in the combo.
                    Dim groupFactor As Factor = CType(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor
                    Dim subsets() As Subset = Subset.GetGroupings(groupFactor)
                    Dim s1 As Subset = subsets(Array.IndexOf(CType(groupFactor.Levels, Object()), cboLevel1.SelectedItem.DisplayText))
                    Dim s2 As Subset = subsets(Array.IndexOf(CType(groupFactor.Levels, Object()), cboLevel2.SelectedItem.DisplayText))
                    Dim c, c1, c2 As DFColumn
                    For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData.SelectedItems
                        c = CType(item.Tag, DFColumn)
                        c1 = c.SubColumn(s1)
                        c2 = c.SubColumn(s2)
                        ' The labels name the column and level, so each heading row reads as
                        ' column-level1 x column-level2.
                        c1.Label = c.Name + "-" + cboLevel1.SelectedItem.DisplayText
                        c2.Label = c.Name + "-" + cboLevel2.SelectedItem.DisplayText
                        Kendall(dfout, c1, c2)
                    Next
                End If
                dfout.RowKeyHeader = "" 'pass from rownumber to rowheaders

            Catch ex As System.Exception
                VST.WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
                ShowErrorList = True
            End Try
            'output
            VST.SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, dfout, footer, Me.Text, Nothing, Nothing, True)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As System.Exception
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            ' The form closes on every path through the Try, success or failure.
            Me.Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmNonParametricRhoK_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    ''' <summary>
    ''' Cancelling the event stops the form from entering its help-cursor mode. Both help handlers
    ''' open the same topic, named after the form without its "frm" prefix: NonParametricRhoK.htm.
    ''' </summary>
    Private Sub frmNonParametricRhoK_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmNonParametricRhoK_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the request handled stops it from being passed on to the parent control.
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmNonParametricRhoK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'lvwData
        Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem
        ' The loop starts at 1, so data-frame column 0 is never offered. Each data column goes
        ' into all three lists and the factor combo, and the item Tag holds the DFColumn that
        ' OK_Button_Click reads back.
        For C As Integer = 1 To m_DataFrame.Cols - 1
            item = lvwData.Items.Add("")
            item.Appearance.Image = VST.ColumnGetImage(m_Columns(C - 1))
            item.Value = m_DataFrame(C).Label
            item.Tag = m_DataFrame(C)
            item = Nothing

            item = lvwData2.Items.Add("")
            item.Appearance.Image = VST.ColumnGetImage(m_Columns(C - 1))
            item.Value = m_DataFrame(C).Label
            item.Tag = m_DataFrame(C)
            item = Nothing

            item = lvwData1.Items.Add("")
            item.Appearance.Image = VST.ColumnGetImage(m_Columns(C - 1))
            item.Value = m_DataFrame(C).Label
            item.Tag = m_DataFrame(C)
            item = Nothing

            Dim it As ValueListItem = cboFactor.Items.Add(m_DataFrame(C), m_Columns(C - 1).Label)
            it.Appearance.Image = VST.ColumnGetImage(m_Columns(C - 1))
            ' A Nothing entry marks the column's levels as not yet built.
            m_dic1.Add(m_DataFrame(C), Nothing)
            m_dic2.Add(m_DataFrame(C), Nothing)
        Next
        'cboAlternativeHypothesis
        Dim valueItem As ValueListItem
        ' Adds one entry per HypothesisType value, with TwoSided selected by default.
        For Each h As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            valueItem = cboAlternativeHypothesis.Items.Add(h, VST.Hypothesis(h))
            If h = HypothesisType.TwoSided Then
                cboAlternativeHypothesis.SelectedItem = valueItem
            End If
        Next
        ' Confidence level in percent, limited to 0 to 100; Kendall turns it into the significance
        ' level.
        VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        'Output
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then
            Me.Close()
        End If
        'numeric format
        txtNumericFormat.Text = m_NumericFormat
        exbData.ShowDefaultContextMenu = False
        lvwData.MainColumn.Text = lvwData.Text
        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text
    End Sub

    ''' <summary>
    ''' Returns True when a result block was added to df. It returns False on a length mismatch, on
    ''' fewer than two usable pairs, or on an exception, which is also logged and sets
    ''' ShowErrorList. Each block starts with a heading row "label1 x label2", followed by the
    ''' statistics rows.
    ''' </summary>
    Private Function Kendall(ByVal df As DataFrame, ByVal item1 As DFColumn, ByVal item2 As DFColumn) As Boolean
        Try
            ' Rows are paired by index, so both columns must have the same number of entries.
            If item1.Count <> item2.Count Then
                Dim Err As New System.Exception(mainres.GetString("error.sample1.sample2"))
                VST.WriteLogMessages(Err, TraceEventType.Warning, item1.Label.Trim & " = " & item1.Count & " ; " & item2.Label.Trim & " = " & item2.Count, False, VST.CommonSound.newerror, True)
                Kendall = False
                Exit Function
            End If
            Dim cur1, cur2 As Double
            Dim i, j, k As Integer
            Dim ties1, ties2 As Integer()
            Dim n As Integer = 0
            Dim n1 As Double = 0 'correction for ties
            Dim n10 As Double = 0 'correction for ties
            Dim n2 As Double = 0 'correction for ties
            Dim n20 As Double = 0 'correction for ties
            Dim ni2 As Double = 0 'correction for ties
            Dim ni3 As Double = 0 'correction for ties
            Dim nj0 As Double = 0 'correction for ties
            Dim s As Double = 0
            Dim v1 As Double = 0 'correction for ties
            Dim v2 As Double = 0 'correction for ties
            Dim tau As Double
            Dim sigma2 As Double = 0
            Dim p_value As Double = 0
            Dim uni As NormalDistribution
            Dim z, ci As Double
            Dim rejection As Boolean
            Dim sample1(item1.Count - 1), sample2(item1.Count - 1) As Double
            ' A row is kept only when both values are numeric. Kept values are packed to the
            ' front, so a non-numeric cell drops its partner too, and n counts complete pairs.
            For i = 0 To item1.Count - 1
                If IsNumeric(item1(i)) And IsNumeric(item2(i)) Then
                    cur1 = CDbl(item1(i))
                    sample1(n) = cur1
                    cur2 = CDbl(item2(i))
                    sample2(n) = cur2
                    n += 1
                End If
            Next
            If n < 2 Then
                VST.WriteLogMessages(New System.Exception(mainres.GetString("out.sample.empty")), TraceEventType.Warning, "", False, VST.CommonSound.newerror, True)
                Kendall = False
                Exit Function
            End If
            ' Trims the unused tail so that tie counting sees only the n kept values.
            ReDim Preserve sample1(n - 1)
            ReDim Preserve sample2(n - 1)
            s = 0
            ' S is the number of concordant minus discordant pairs; a pair tied in either sample
            ' adds 0 through Sign. Example: x = 1,2,3 and y = 1,3,2 give +1, +1 and -1, so S = 1.
            For i = 0 To n - 2
                For j = i + 1 To n - 1
                    s += System.Math.Sign(sample1(i) - sample1(j)) * System.Math.Sign(sample2(i) - sample2(j))
                Next
            Next
            ' n1 is the pair count n(n-1)/2, and n10 is n(n-1)(2n+5), the numerator of the untied
            ' variance; for n = 3 these are 3 and 66.
            n1 = CDbl(n) * (n - 1) / 2
            n10 = n
            n10 *= n - 1
            n10 *= 2 * n + 5
            If chkTies.Checked Then
                ' S is already computed, so any reordering of the samples by this call cannot
                ' change it.
                ties1 = VST.SortVectorGetTies(sample1)
                n2 = 0
                n20 = 0
                ' Each entry t of the tie array adds t(t-1)/2 to n2 (after the halving below),
                ' t(t-1)(2t+5) to n20 and t(t-1)(t-2) to v1. A group of 3 adds 3, 66 and 6.
                For i = 0 To ties1.Length - 1
                    n2 += CDbl(ties1(i)) * (ties1(i) - 1)
                    n20 += CDbl(ties1(i)) * (ties1(i) - 1) * (2 * ties1(i) + 5)
                    v1 += CDbl(ties1(i)) * (ties1(i) - 1) * (ties1(i) - 2)
                Next
                n2 /= 2
                ties2 = VST.SortVectorGetTies(sample2)
                ni2 = 0
                ni3 = 0
                For k = 0 To ties2.Length - 1
                    ni2 += CDbl(ties2(k)) * (ties2(k) - 1)
                    ni3 += CDbl(ties2(k)) * (ties2(k) - 1) * (2 * ties2(k) + 5)
                    v2 += CDbl(ties2(k)) * (ties2(k) - 1) * (ties2(k) - 2)
                Next
                ' nj0 is n(n-1)(n-2), the divisor of the third variance term.
                nj0 = CDbl(n) * (n - 1)
                nj0 *= n - 2
                ni2 /= 2
                ' v2 = sum t(t-1)(t-2) times sum u(u-1)(u-2), v1 = sum t(t-1) times sum u(u-1).
                v2 *= v1
                v1 = 4 * n2 * ni2
                ' With ties, the denominator removes tied pairs from each sample's pair count,
                ' which gives tau-b.
                tau = s / System.Math.Sqrt((n1 - n2) * (n1 - ni2))
                ' The tied variance is the untied numerator minus both samples' tie terms, over
                ' 18. To this are added the cross term of pair counts over 2n(n-1) and the cross
                ' term of triple products over 9n(n-1)(n-2).
                sigma2 = (n10 - n20 - ni3) / 18 + v1 / (2.0 * n * (n - 1)) + v2 / (9 * nj0)
            Else
                ' Without ties, tau is S over the pair count; the example gives 1/3 with sigma2 =
                ' 66/18, about 3.667.
                tau = s / n1
                sigma2 = n10 / 18
            End If
            ' Row labels come from one resource string split into lines. Indexes hstr(0) to
            ' hstr(9) are used, so the string must hold at least ten lines.
            Dim hstr As List(Of String) = New List(Of String)(Split(mainres.GetString("test.rhok"), vbCrLf))
            uni = New NormalDistribution(0, 1)
            'significance level
            ci = 1 - CDbl(txtCI.Value) / 100
            'result
            df.AddRow("", item1.Label.Trim + " x " + item2.Label.Trim)
            df.AddRow(hstr(0), n.ToString())
            Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, CenterSpace.NMath.Stats.HypothesisType)
                Case CenterSpace.NMath.Stats.HypothesisType.LeftSided
                    df.AddRow(hstr(1), mainres.GetString("test.hypothesis.left.sided"))
                Case CenterSpace.NMath.Stats.HypothesisType.RightSided
                    df.AddRow(hstr(1), mainres.GetString("test.hypothesis.right.sided"))
                Case CenterSpace.NMath.Stats.HypothesisType.TwoSided
                    df.AddRow(hstr(1), mainres.GetString("test.hypothesis.two.sided"))
            End Select
            df.AddRow(hstr(2), Format(s, m_NumericFormat))
            df.AddRow(hstr(3), Format(Math.Sqrt(sigma2), m_NumericFormat))
            df.AddRow(hstr(4), Format(tau, m_NumericFormat))
            df.AddRow(hstr(5), mainres.GetString("test.approx.normal"))
            ' z is S / sqrt(sigma2), with no continuity correction; the example gives 1 / 1.915,
            ' about 0.52.
            df.AddRow(hstr(6), Format(s / System.Math.Sqrt(sigma2), m_NumericFormat))
            z = s / System.Math.Sqrt(sigma2)
            Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, CenterSpace.NMath.Stats.HypothesisType)
                Case CenterSpace.NMath.Stats.HypothesisType.TwoSided
                    ' Two-sided doubles the lower tail at -|z|; right-sided uses P(Z >= z) and
                    ' left-sided uses P(Z <= z). For z of about 0.52, the two-sided p is about
                    ' 0.60, so at ci = 0.05 H0 is kept.
                    p_value = uni.CDF(-System.Math.Abs(z))
                    p_value = 2 * p_value
                    ' H0 is rejected when p is at most ci.
                    rejection = Not (p_value > ci)
                Case CenterSpace.NMath.Stats.HypothesisType.RightSided
                    p_value = uni.CDF(-z)
                    rejection = Not (p_value > ci)
                Case CenterSpace.NMath.Stats.HypothesisType.LeftSided
                    p_value = uni.CDF(z)
                    rejection = Not (p_value > ci)
            End Select
            df.AddRow(hstr(7), Format(p_value, m_NumericFormat))
            df.AddRow(hstr(8), FormatNumber(ci, 2))
            If rejection Then
                df.AddRow(hstr(9), mainres.GetString("test.hypothesis.reject"))
            Else
                df.AddRow(hstr(9), mainres.GetString("test.hypothesis.accept"))
                ' Only the non-rejection branch adds a conclusion row, with ci shown as a whole
                ' percent (0.05 becomes 5%).
                df.AddRow("", mainres.GetString("test.rhok.conclusion") + FormatPercent(ci, 0) + mainres.GetString("test.level"))
            End If
            Kendall = True
        Catch ex As System.Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
            ShowErrorList = True
            Kendall = False
        End Try
    End Function

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        ' A format string is kept only if it can format a sample number; one that throws is
        ' replaced with F4. The chosen format is stored both here and in
        ' StatsSettings.NumericFormat.
        Dim tag As String = txtNumericFormat.Text.Trim
        Try
            lblNumericFormat.Text = (123.456789).ToString(tag)
        Catch ex As Exception
            tag = "F4"
        Finally
            m_NumericFormat = tag
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the value picked from the drop-down to txtCI.Value, which Kendall reads.
        Me.txtCI.UpdateValueWithCurrentText()
    End Sub

    Private Sub cboFactor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFactor.ValueChanged
        Try
            ' Refills both level combos for the selected factor column; after the first selection,
            ' the cached item arrays are reused.
            Dim c As DFColumn = CType(cboFactor.SelectedItem.DataValue, DFColumn)
            cboLevel1.Items.Clear()
            cboLevel2.Items.Clear()
            If m_dic1.Item(c) Is Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim item1, item2 As ValueListItem
                Dim lvis1 As List(Of ValueListItem) = New List(Of ValueListItem)
                Dim lvis2 As List(Of ValueListItem) = New List(Of ValueListItem)
                For Each o As Object In c.GetFactor.Levels
                    ' Each combo gets its own ValueListItem objects. Each item has the DFColumn as
                    ' its data value and the level text as its display text, which OK_Button_Click
                    ' looks up among the factor's levels.
                    item1 = New ValueListItem(c, o.ToString)
                    item2 = New ValueListItem(c, o.ToString)
                    lvis1.Add(item1)
                    lvis2.Add(item2)
                Next
                m_dic1.Item(c) = lvis1.ToArray
                m_dic2.Item(c) = lvis2.ToArray
                Me.Cursor = Cursors.Default
                ' A factor with no levels leaves both combos empty.
                If m_dic1.Item(c).Length = 0 Then Exit Sub
            End If
            cboLevel1.Items.AddRange(m_dic1.Item(c))
            cboLevel2.Items.AddRange(m_dic2.Item(c))
            ' Level 1 defaults to the first level and level 2 to the second, when there is one, so
            ' the default pair passes the same-level check in OK_Button_Click.
            If Me.cboLevel1.Items.Count > 0 Then
                cboLevel1.SelectedIndex = 0
                cboLevel2.SelectedIndex = 0
            End If
            If Me.cboLevel2.Items.Count > 1 Then
                cboLevel2.SelectedIndex = 1
            End If
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the data frame and spreadsheet columns that the Load handler reads to fill the lists.
    ''' </summary>
    Public Sub New(ByVal _df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        m_DataFrame = _df
        m_Columns = _columns
        If VST.CurrentLanguage = VST.Language.French Then
            cboAlternativeHypothesis.DropDownListWidth = 104
        End If
    End Sub

End Class
