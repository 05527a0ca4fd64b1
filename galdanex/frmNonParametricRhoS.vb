' Runs Spearman rank-correlation tests on pairs of data-frame columns and sends the results to
' report and grid outputs. Pairs come either from two column lists, each column in one list tested
' against each in the other, or from the selected columns split by two levels of a chosen factor
' column. OK_Button_Click checks the selections, calls SpearmanRho once per pair, and each call
' appends a block of label/value rows to one shared result frame, which VST.SetOutput then
' receives. m_NumericFormat, txtCI and the hypothesis combo are read by SpearmanRho at run time.
' m_dic1 and m_dic2 cache each factor's level items after first use.
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports C1.Win.C1Input
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinListView

Public Class frmNonParametricRhoS

    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set by any failing test or sort so the caller can show the logged error list; it is never
    ''' reset here.
    ''' </summary>
    Public ShowErrorList As Boolean
    Dim m_DataFrame As DataFrame
    ''' <summary>
    ''' Keyed by every listed column, seeded with Nothing on load, and filled lazily with level
    ''' items for cboLevel1; m_dic2 does the same for cboLevel2.
    ''' </summary>
    Dim m_dic1 As New Dictionary(Of DFColumn, ValueListItem())
    Dim m_dic2 As New Dictionary(Of DFColumn, ValueListItem())
    ''' <summary>
    ''' True until the form is first activated; while it is true the explorer bar may add or remove
    ''' groups, and after that such changes are cancelled.
    ''' </summary>
    Dim m_loading As Boolean = True
    Dim m_NumericFormat As String = VST.OptionData.NumericFormat
    ''' <summary>
    ''' Spread columns paired by offset: data-frame column i matches m_Columns(i - 1).
    ''' </summary>
    Dim m_Columns As FarPoint.Win.Spread.Columns

#Region " frmNonParametricRhoS_.Designer "

    ''' <summary>
    ''' Checks the inputs of the active group, runs one test per pair, and closes the form in every
    ''' path, returning OK only if output was produced.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If exbData.SelectedGroup.Key = "Column" Then
            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(XVST.mainres.GetString("stat.select") & vbCrLf & vbCrLf & lvwData2.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If
            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(XVST.mainres.GetString("stat.select") & vbCrLf & vbCrLf & lvwData1.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If
        ElseIf exbData.SelectedGroup.Key = "Factor" Then
            If lvwData.SelectedItems.Count = 0 Then
                MsgBox(XVST.mainres.GetString("stat.select") & vbCrLf & vbCrLf & lvwData.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If
            If cboFactor.SelectedIndex = -1 Then
                MsgBox(XVST.mainres.GetString("stat.select") & vbCrLf & vbCrLf & grpFactor.Text & " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Exit Sub
            End If
            ' Both level combos are filled from the same level list in the same order, so equal
            ' indexes mean the same level.
            If cboLevel1.SelectedIndex = cboLevel2.SelectedIndex Then
                MsgBox(XVST.mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                cboLevel1.Focus()
                Exit Sub
            End If
        End If
        ' If neither grid nor report output is enabled there is nothing to produce, so a warning
        ' is logged and the dialog is cancelled.
        If CType(cboGrid.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            Dim report As String = vbCrLf & vbCrLf
            Dim Results As New DataFrame
            Results.AddColumn(New DataColumn("variable", GetType(String)))
            report &= XVST.mainres.GetString("test.head.09")
            ' A failure here is logged, but the rows already added still reach SetOutput below.
            Try
                If exbData.SelectedGroup.Key = "Column" Then
                    ' Cross product: 2 columns selected in lvwData1 and 3 in lvwData2 give 6
                    ' tests; a column selected in both lists is tested against itself.
                    For Each Item1 As UltraListViewItem In lvwData1.SelectedItems
                        For Each item2 As UltraListViewItem In lvwData2.SelectedItems
                            SpearmanRho(Results, Item1.Tag, item2.Tag)
                        Next
                    Next
                ElseIf exbData.SelectedGroup.Key = "Factor" Then
                    Dim selFactor As Factor = CType(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor
                    Dim grps() = Subset.GetGroupings(selFactor)
                    ' Each chosen level's position in selFactor.Levels is used as the index into
                    ' the groupings array.
                    Dim sbe1 As Subset = grps(Array.IndexOf(selFactor.Levels, cboLevel1.SelectedItem.DisplayText))
                    Dim sbe2 As Subset = grps(Array.IndexOf(selFactor.Levels, cboLevel2.SelectedItem.DisplayText))
                    Dim dc, col1, col2 As DFColumn
                    For Each Item As UltraListViewItem In lvwData.SelectedItems
                        dc = Item.Tag
                        col1 = dc.SubColumn(sbe1)
                        col2 = dc.SubColumn(sbe2)
                        ' Labels become name-level, e.g. "Weight-A", and appear in the pair header
                        ' and in count warnings.
                        col1.Label = dc.Name & "-" & cboLevel1.SelectedItem.DisplayText
                        col2.Label = dc.Name & "-" & cboLevel2.SelectedItem.DisplayText
                        SpearmanRho(Results, col1, col2)
                    Next
                End If
                Results.RowKeyHeader = ""
            Catch ex As Exception
                VST.WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
                ShowErrorList = True
            End Try
            VST.SetOutput(cboReport.SelectedItem, cboGrid.SelectedItem, ReportWindow, GridWindow, Results, report, Me.Text, Nothing, Nothing, True)
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            ' Runs after success, failure or the inner error path alike, so the dialog never stays
            ' open.
            Me.Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

    Public Sub New(ByVal _df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_DataFrame = _df
        m_Columns = _columns
        ' French hypothesis labels need a wider drop-down.
        If VST.CurrentLanguage = VST.Language.French Then
            cboAlternativeHypothesis.DropDownListWidth = 104
        End If
    End Sub

    Private Sub frmNonParametricRhoS_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    ''' <summary>
    ''' Help button and F1 both open the topic named after the form without "frm", i.e.
    ''' "NonParametricRhoS.htm"; cancelling suppresses the default help behaviour.
    ''' </summary>
    Private Sub frmNonParametricRhoS_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmNonParametricRhoS_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Fills the three column lists and the factor combo with the same columns, then sets up the
    ''' hypothesis, confidence and output controls.
    ''' </summary>
    Private Sub frmNonParametricRhoS_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lvi, lvi2, lvi1 As UltraListViewItem
        Dim hType As HypothesisType
        ' Starts at 1, so data-frame column 0 is never offered.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            lvi = lvwData.Items.Add("")
            lvi.Appearance.Image = VST.ColumnGetImage(m_Columns(i - 1))
            lvi.Value = m_DataFrame(i).Label
            lvi.Tag = m_DataFrame(i)
            lvi = Nothing
            lvi2 = lvwData2.Items.Add("")
            lvi2.Appearance.Image = VST.ColumnGetImage(m_Columns(i - 1))
            lvi2.Value = m_DataFrame(i).Label
            lvi2.Tag = m_DataFrame(i)
            lvi2 = Nothing
            lvi1 = lvwData1.Items.Add("")
            lvi1.Appearance.Image = VST.ColumnGetImage(m_Columns(i - 1))
            lvi1.Value = m_DataFrame(i).Label
            lvi1.Tag = m_DataFrame(i)
            lvi1 = Nothing
            cboFactor.Items.Add(m_DataFrame(i), m_Columns(i - 1).Label).Appearance.Image = VST.ColumnGetImage(m_Columns(i - 1))
            ' Seeding with Nothing lets cboFactor_ValueChanged read m_dic1(dc) without a
            ' missing-key error.
            m_dic1.Add(m_DataFrame(i), Nothing)
            m_dic2.Add(m_DataFrame(i), Nothing)
        Next
        Dim item As ValueListItem
        For Each hType In [Enum].GetValues(GetType(HypothesisType))
            item = cboAlternativeHypothesis.Items.Add(hType, VST.Hypothesis(hType))
            ' Two-sided is the default alternative.
            If hType = HypothesisType.TwoSided Then cboAlternativeHypothesis.SelectedItem = item
        Next
        VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        ' Closes the form when the output combos cannot be set up.
        If VST.InitializeOutputCombo(cboReport, cboGrid) = False Then Me.Close()
        txtNumericFormat.Text = m_NumericFormat
        exbData.ShowDefaultContextMenu = False
        lvwData.MainColumn.Text = lvwData.Text
        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text
    End Sub

    ''' <summary>
    ''' Appends one result block for a pair of columns to df and returns False, after logging, if
    ''' the pair cannot be tested.
    ''' </summary>
    Private Function SpearmanRho(ByVal df As DataFrame, ByVal item1 As DFColumn, ByVal item2 As DFColumn) As Boolean
        Try
            If item1.Count <> item2.Count Then
                VST.WriteLogMessages(New Exception(XVST.mainres.GetString("error.sample1.sample2")), TraceEventType.Warning, item1.Label.Trim & " = " & item1.Count & " ; " & item2.Label.Trim & " = " & item2.Count, False, VST.CommonSound.newerror, True)
                Return False
            End If
            ' Three rows per matrix: row 0 holds values, row 1 the original row index, and row 2
            ' is read as ranks after SortMatrixRankOnePass.
            Dim Row_Sign_Rank(2)(), Column_Sign_Rank(2)() As Double
            For i As Integer = 0 To 2
                ReDim Row_Sign_Rank(i)(item1.Count - 1)
                ReDim Column_Sign_Rank(i)(item1.Count - 1)
            Next
            Dim index As Integer = 0
            Dim X As Double
            Dim SumRC, SumSr, SumSc, esp, Rho As Double
            For i As Integer = 0 To item1.Count - 1
                ' Only rows where both values are numeric are kept, packed from position 0; index
                ' ends as n, the number of kept pairs.
                If IsNumeric(item1(i)) And IsNumeric(item2(i)) Then
                    X = item1(i) : Row_Sign_Rank(0)(index) = X : Row_Sign_Rank(1)(index) = i
                    X = item2(i) : Column_Sign_Rank(0)(index) = X : Column_Sign_Rank(1)(index) = i
                    index += 1
                End If
            Next
            ' Fewer than two complete pairs leaves no degrees of freedom, so the pair is skipped.
            If index < 2 Then
                VST.WriteLogMessages(New Exception(XVST.mainres.GetString("out.sample.empty")), TraceEventType.Warning, "", False, VST.CommonSound.newerror, True)
                Return False
            End If
            ' Trims every row to n so the sort and sums see no unused zero slots.
            ReDim Preserve Row_Sign_Rank(0)(index - 1)
            ReDim Preserve Row_Sign_Rank(1)(index - 1)
            ReDim Preserve Row_Sign_Rank(2)(index - 1)
            ReDim Preserve Column_Sign_Rank(0)(index - 1)
            ReDim Preserve Column_Sign_Rank(1)(index - 1)
            ReDim Preserve Column_Sign_Rank(2)(index - 1)
            If VST.SortMatrixRankOnePass(Row_Sign_Rank, 0, 2) = False Then
                ShowErrorList = True
                Return False
            End If
            If VST.SortMatrixRankOnePass(Column_Sign_Rank, 0, 2) = False Then
                ShowErrorList = True
                Return False
            End If
            ' Sums of rank products and squared ranks over the n pairs.
            SumRC = 0 : SumSr = 0 : SumSc = 0
            For i As Integer = 0 To index - 1
                SumRC += Row_Sign_Rank(2)(i) * Column_Sign_Rank(2)(i)
                SumSr += Row_Sign_Rank(2)(i) * Row_Sign_Rank(2)(i)
                SumSc += Column_Sign_Rank(2)(i) * Column_Sign_Rank(2)(i)
            Next
            ' n times the square of (n+1)/2, the mean of ranks 1..n; for n = 3 this is 3 × 2 × 2 =
            ' 12.
            esp = index * ((index + 1) / 2) * ((index + 1) / 2)
            ' Pearson correlation of the ranks: with ranks 1,2,3 against 1,2,3, SumRC = SumSr =
            ' SumSc = 14, so Rho = (14 - 12) / √(2 × 2) = 1; against 3,2,1 SumRC = 10 and Rho =
            ' -1.
            Rho = (SumRC - esp) / Math.Sqrt((SumSr - esp) * (SumSc - esp))
            ' Student t approximation with n - 2 degrees of freedom: n = 10 and Rho = 0.6 give t =
            ' 0.6 × √(8 / 0.64) ≈ 2.121.
            X = Rho * Math.Sqrt((index - 2) / (1 - Rho * Rho))
            ' The resource text is split into lines and indexes 0 to 7 are used, so it must hold
            ' at least eight lines.
            Dim Labels As List(Of String) = New List(Of String)(Split(XVST.mainres.GetString("test.rhos"), vbCrLf))
            Dim tDist As TDistribution = New TDistribution(index - 2)
            Dim Alpha_CI, pvalue As Double, Reject As Boolean
            ' Confidence level in percent becomes alpha: 95 gives 0.05.
            Alpha_CI = 1 - (txtCI.Value / 100)
            df.AddRow("", item1.Label.Trim & " x " & item2.Label.Trim)
            df.AddRow(Labels(0), index.ToString)
            Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType)
                Case HypothesisType.Left
                    df.AddRow(Labels(1), XVST.mainres.GetString("test.hypothesis.left.sided"))
                Case HypothesisType.Right
                    df.AddRow(Labels(1), XVST.mainres.GetString("test.hypothesis.right.sided"))
                Case HypothesisType.TwoSided
                    df.AddRow(Labels(1), XVST.mainres.GetString("test.hypothesis.two.sided"))
            End Select
            df.AddRow(Labels(2), Format(Rho, m_NumericFormat))
            df.AddRow(Labels(3), XVST.mainres.GetString("test.approx.student"))
            df.AddRow(Labels(4), Format(X, m_NumericFormat))
            Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType)
                Case HypothesisType.TwoSided
                    ' Two-sided p-value is twice the lower tail at -|t|; the right tail uses
                    ' CDF(-t), the left tail CDF(t). H0 is rejected when p ≤ alpha.
                    pvalue = tDist.CDF(-Math.Abs(X))
                    pvalue *= 2
                    Reject = (pvalue > Alpha_CI) = False
                Case HypothesisType.Right
                    pvalue = tDist.CDF(-X)
                    Reject = (pvalue > Alpha_CI) = False
                Case HypothesisType.Left
                    pvalue = tDist.CDF(X)
                    Reject = (pvalue > Alpha_CI) = False
            End Select
            df.AddRow(Labels(5), Format(pvalue, m_NumericFormat))
            df.AddRow(Labels(6), FormatNumber(Alpha_CI, 2))
            If Reject Then
                df.AddRow(Labels(7), XVST.mainres.GetString("test.hypothesis.reject"))
            Else
                df.AddRow(Labels(7), XVST.mainres.GetString("test.hypothesis.accept"))
                ' The conclusion row is added only when H0 is kept.
                df.AddRow("", XVST.mainres.GetString("test.rhos.conclusion") & FormatPercent(Alpha_CI, 0) & XVST.mainres.GetString("test.level"))
            End If
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
            ShowErrorList = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks the typed format by formatting a sample number and stores the result for the form and
    ''' for StatsSettings.
    ''' </summary>
    Private Sub txtNumericFormat_TextChanged(sender As Object, e As EventArgs) Handles txtNumericFormat.TextChanged
        Dim format As String = txtNumericFormat.Text.Trim
        Try
            lblNumericFormat.Text = 123.456789.ToString(format)
        Catch ex As Exception
            ' A format that throws is replaced by four fixed decimals; Finally stores whichever
            ' format remains.
            format = "F4"
        Finally
            m_NumericFormat = format
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub cboFactor_ValueChanged(sender As Object, e As EventArgs) Handles cboFactor.ValueChanged
        Try
            Dim dc As DFColumn = CType(cboFactor.SelectedItem.DataValue, DFColumn)
            cboLevel1.Items.Clear()
            cboLevel2.Items.Clear()
            ' Level items are built only on the first selection of a column and reused afterwards;
            ' each combo gets its own array.
            If m_dic1(dc) Is Nothing Then
                Cursor = Cursors.WaitCursor
                Dim list1 As New List(Of ValueListItem), list2 As New List(Of ValueListItem)
                For Each item In dc.GetFactor.Levels
                    list1.Add(New ValueListItem(dc, item.ToString))
                    list2.Add(New ValueListItem(dc, item.ToString))
                Next
                m_dic1(dc) = list1.ToArray
                m_dic2(dc) = list2.ToArray
                Cursor = Cursors.Default
                ' A factor without levels leaves both level combos empty.
                If m_dic1(dc).Length = 0 Then Exit Sub
            End If
            cboLevel1.Items.AddRange(m_dic1(dc))
            cboLevel2.Items.AddRange(m_dic2(dc))
            If cboLevel1.Items.Count > 0 Then
                cboLevel1.SelectedIndex = 0
                cboLevel2.SelectedIndex = 0
            End If
            ' With two or more levels the combos start on different levels; with one level both
            ' sit at index 0 and OK rejects them.
            If cboLevel2.Items.Count > 1 Then
                cboLevel2.SelectedIndex = 1
            End If
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' The group set of the explorer bar is fixed once the form has been shown.
    ''' </summary>
    Private Sub exbData_GroupAdding(sender As Object, e As CancelableGroupEventArgs) Handles exbData.GroupAdding
        If m_loading Then Exit Sub
        e.Cancel = True
        Beep()
    End Sub

    Private Sub exbData_GroupRemoving(sender As Object, e As CancelableGroupEventArgs) Handles exbData.GroupRemoving
        If m_loading Then Exit Sub
        e.Cancel = True
        Beep()
    End Sub

    ''' <summary>
    ''' Pushes the text picked from the drop-down into Value, which SpearmanRho reads to compute
    ''' alpha.
    ''' </summary>
    Private Sub txtAlpha_DropDownClosed(sender As Object, e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        txtCI.UpdateValueWithCurrentText()
    End Sub

End Class
