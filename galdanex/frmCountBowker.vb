' Runs Bowker's symmetry test on square count tables and reports it. The table is either the whole
' loaded data frame (its first column becomes the row keys) or, for every pair of columns picked
' in the two list views, a count cross-tabulation of that pair. The OK handler builds one report
' string and a list of result frames, calls Bowker once per table, and passes both to
' VST.SetOutput. Bowker reads the last row and column of each matrix as marginal totals. The
' numeric format is set from the options, can be changed in the format box, and is used for every
' number Bowker prints.
#Region "imports"

Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Analysis
Imports CenterSpace.NMath.Stats
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinListView

#End Region

Public Class frmCountBowker

#Region "Fields"

    ''' <summary>
    ''' Passed by reference to VST.SetOutput together with GridWindow when results are sent out.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean
    Private m_DataFrame As DataFrame
    Private m_loading As Boolean
    ''' <summary>
    ''' Format string applied to every statistic; txtNumericFormat_TextChanged replaces it, falling
    ''' back to "F4" when the text is not a valid format.
    ''' </summary>
    Private m_NumericFormat As String
    ''' <summary>
    ''' Spread column list offset by one from the data frame: entry i-1 supplies the icon for
    ''' data-frame column i.
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

#End Region

#Region "CTor"

    Public Sub New(ByVal _df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)
        ' Stays True from construction until the form is first activated.
        m_loading = True
        m_NumericFormat = VST.OptionData.NumericFormat
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez toute initialisation après l'appel InitializeComponent().
        m_DataFrame = _df
        m_Columns = _columns
    End Sub

#End Region

#Region "Buttons"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Column selections are needed only in pair mode; in whole-table mode the list views are
        ' disabled and ignored. lvwData2 is checked before lvwData1.
        If Not chkContingency.Checked Then
            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(XVST.mainres.GetString("stat.select") & ControlChars.NewLine & ControlChars.NewLine & lvwData2.MainColumn.Text & " = ?", MsgBoxStyle.Information, Nothing)
                lvwData2.Focus()
                Exit Sub
            End If
            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(XVST.mainres.GetString("stat.select") & ControlChars.NewLine & ControlChars.NewLine & lvwData1.MainColumn.Text & " = ?", MsgBoxStyle.Information, Nothing)
                lvwData1.Focus()
                Exit Sub
            End If
        End If

        ' If neither the report nor the grid output is enabled there is nowhere to write results,
        ' so a warning is logged and the dialog cancels.
        If CType(cboGrid.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim report As String = ""
            Dim lstR As New List(Of DataFrame)
            Dim dMatrix1 As New DoubleMatrix

            report &= IIf(chkCorrection.Checked, XVST.mainres.GetString("out.correction.continuity.yes"), XVST.mainres.GetString("out.correction.continuity.no")).ToString.ToLower & ControlChars.NewLine & ControlChars.NewLine
            report &= XVST.mainres.GetString("test.head.17") & ControlChars.NewLine

            If chkContingency.Checked Then

                ' Column 0 becomes the row keys and is dropped, and VST.GetOverAll yields the
                ' table that Bowker reads with its margins.
                report &= Bowker(lstR, VST.GetOverAll(Me.m_DataFrame.SetRowKeys(m_DataFrame.Item(0)).RemoveColumn(0)))
            Else

                Dim _df As DataFrame
                Dim x1 As DFColumn
                Dim x2 As DFColumn
                Dim lvi1 As UltraListViewItem
                Dim lvi2 As UltraListViewItem

                _df = New DataFrame

                ' Every selected column of lvwData1 is crossed with every selected column of
                ' lvwData2, so 2 and 3 selections give 6 tables, each with its own heading and
                ' test.
                For Each lvi1 In lvwData1.SelectedItems
                    x1 = CType(lvi1.Tag, DFColumn)
                    For Each lvi2 In lvwData2.SelectedItems
                        x2 = CType(lvi2.Tag, DFColumn)
                        _df = m_DataFrame.Tabulate(x1.Name, x2.Name, x2.Name, AddressOf StatsFunctions.Count)
                        ' Fills the \X, \Y and \Z placeholders with the two column names and the
                        ' active child window caption, minus any asterisk.
                        report &= XVST.mainres.GetString("test.head.18").Replace("\X", x1.Name).Replace("\Y", x2.Name).Replace("\Z", frmMain.ActiveMdiChild.Text.Replace("*", "")) & ControlChars.NewLine
                        report &= Bowker(lstR, _df)
                    Next
                Next

            End If
            VST.SetOutput(CType(cboReport.SelectedItem, VST.Output), CType(cboGrid.SelectedItem, VST.Output), ReportWindow, GridWindow, lstR, report, Me.Text, True)

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            ' Runs on success and on error, so the dialog always closes once OK gets past the
            ' checks.
            Me.Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Methods"

    Private Sub frmCountBowker_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmCountBowker_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' Suppresses the default help behaviour and opens the page named after the form without
        ' "frm", here CountBowker.htm.
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmCountBowker_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmCountBowker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim lvi As UltraListViewItem
        Dim i As Integer

        ' Starts at 1 because column 0 holds the row labels; each item's Tag keeps its DFColumn,
        ' which OK_Button_Click reads back.
        For i = 1 To m_DataFrame.Cols - 1
            lvi = lvwData2.Items.Add("")
            lvi.Appearance.Image = VST.ColumnGetImage(m_Columns(i - 1))
            lvi.Value = m_DataFrame.Item(i).Label
            lvi.Tag = m_DataFrame.Item(i)
            lvi = Nothing

            lvi = lvwData1.Items.Add("")
            lvi.Appearance.Image = VST.ColumnGetImage(m_Columns(i - 1))
            lvi.Value = m_DataFrame.Item(i).Label
            lvi.Tag = m_DataFrame.Item(i)
            lvi = Nothing
        Next


        VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        ' If the output combos cannot be initialised, the dialog closes before it is used.
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then
            Me.Close()
        End If

        txtNumericFormat.Text = m_NumericFormat


        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text

    End Sub


#End Region

#Region "Statistic"

    ''' <summary>
    ''' Returns this table's report text, or "" if the table is not square or has a zero margin.
    ''' Each frame it builds for output is appended to lsdf.
    ''' </summary>
    Private Function Bowker(ByVal lsdf As List(Of DataFrame), ByVal df As DataFrame) As String

        Dim Out As String = ""

        Dim dMatrix1 As DoubleMatrix
        Dim i1 As Integer
        Dim i2 As Integer

        Dim eval As Double
        Dim p As Double
        Dim w As Double
        Dim x2theo As Double

        Dim i As Integer
        Dim j As Integer
        Dim vecChi2Th As List(Of String)
        Dim alpha As Double
        Dim cont_corr As Integer
        Dim strKey As String
        Dim chisq As ChiSquareDistribution
        Dim pvalue As Double
        Dim test_out As Boolean

        i1 = 0I
        i2 = 0I
        x2theo = 0I
        eval = 0
        p = 0
        pvalue = 0
        w = 0
        dMatrix1 = New DoubleMatrix
        dMatrix1 = df.ToDoubleMatrix

        ' i1 and i2 are the numbers of categories; index i1 or i2 addresses the total row or
        ' column, and (i1, i2) is the grand total N.
        i1 = dMatrix1.Rows - 1
        i2 = dMatrix1.Cols - 1

        If i1 <> i2 Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("test.chi2.bowker.nxn")), TraceEventType.Warning, "", False, VST.CommonSound.newerror, True)
            Return ""
        End If

        ' Every row and column total is used as a divisor below, so a zero margin stops the test
        ' with a warning naming that level.
        For i = 0 To i1 - 1
            If dMatrix1(i, i2) = 0.0 Then
                VST.WriteLogMessages(New Exception(XVST.mainres.GetString("crosstab.nul.total")), TraceEventType.Warning, XVST.mainres.GetString("out.level") & CType(df.RowKeys, Object())(i).ToString, False, VST.CommonSound.newerror, True)
                Return ""
            End If
        Next

        For j = 0 To i2 - 1
            If dMatrix1(i1, j) = 0.0 Then
                VST.WriteLogMessages(New Exception(XVST.mainres.GetString("crosstab.nul.total")), TraceEventType.Warning, XVST.mainres.GetString("out.level") & df.ColumnNames(j), False, VST.CommonSound.newerror, True)
                Return ""
            End If
        Next


        ' Pearson chi-square against independence: the expected count is row total × column total
        ' / N. Example: totals 20 and 30 with N=100 give 6, and an observed 10 adds 16/6 ≈ 2.67.
        x2theo = 0.0
        For i = 0 To i1 - 1
            For j = 0 To i2 - 1
                eval = dMatrix1(i, j) - dMatrix1(i, i2) * dMatrix1(i1, j) / dMatrix1(i1, i2)
                x2theo = x2theo + eval * eval / (dMatrix1(i, i2) * dMatrix1(i1, j) / dMatrix1(i1, i2))
            Next
        Next

        w = 0.0
        cont_corr = 0
        strKey = XVST.mainres.GetString("test.correct.continuity.5")
        ' With the continuity correction, 1 is subtracted from each |n_ij − n_ji| before squaring.
        If chkCorrection.Checked Then
            cont_corr = 1
        End If

        If chkCorrection.Checked Then
            strKey = XVST.mainres.GetString("test.correct.continuity.4")
        End If

        ' Bowker's statistic sums over pairs above the diagonal, and pairs with no discordant
        ' counts are skipped to avoid 0/0. Example: n01=8 and n10=2 add 36/10=3.6 uncorrected, or
        ' 25/10=2.5 corrected.
        For i = 0 To i1 - 2
            For j = i + 1 To i2 - 1
                If dMatrix1(i, j) + dMatrix1(j, i) = 0.0 Then Continue For
                eval = dMatrix1(i, j) - dMatrix1(j, i)
                w = w + Math.Pow(Math.Abs(eval) - cont_corr, 2) / (dMatrix1(i, j) + dMatrix1(j, i))
            Next
        Next

        If chkCountObserved.Checked Then
            Out &= ControlChars.NewLine & XVST.mainres.GetString("crosstab.count.observed") & ControlChars.NewLine & VST.GetFormattedData(df, Nothing, Nothing, True, False, False) & ControlChars.NewLine
            ' The frame added here still holds the margin row and column.
            lsdf.Add(df)
        End If

        If chkStatContingency.Checked OrElse chkStatCramer.Checked OrElse chkStatKappa.Checked OrElse chkStatPhi.Checked Then

            df = New DataFrame
            Out &= ControlChars.NewLine & XVST.mainres.GetString("test.stat.asso") & ControlChars.NewLine

            df.AddColumn(New DataColumn(XVST.mainres.GetString("test.stat.asso.value")))
            If chkStatCramer.Checked Then
                ' A 2×2 table uses the signed phi formula (ad − bc)/√(product of margins);
                ' otherwise sqrt(χ²/N/(k−1)), where k−1 is i1−1 because the table is square.
                If i1 = 2 And i2 = 2 Then
                    eval = (dMatrix1(0, 0) * dMatrix1(1, 1) - dMatrix1(0, 1) * dMatrix1(1, 0)) / Math.Sqrt(dMatrix1(0, i2) * dMatrix1(1, i2) * dMatrix1(i1, 0) * dMatrix1(i1, 1))
                Else
                    eval = Math.Sqrt(x2theo / dMatrix1(i1, i2) / CType(IIf(i1 < i2, i1 - 1, i2 - 1), Double))
                End If
                ' With fewer than two categories the value is replaced by "****".
                df.AddRow(XVST.mainres.GetString("test.stat.asso.cramer"), If(i1 < 2 OrElse i2 < 2, "****", Format(eval, m_NumericFormat)))
            End If

            If chkStatPhi.Checked Then
                If i1 = 2 And i2 = 2 Then
                    eval = (dMatrix1(0, 0) * dMatrix1(1, 1) - dMatrix1(0, 1) * dMatrix1(1, 0)) / Math.Sqrt(dMatrix1(0, i2) * dMatrix1(1, i2) * dMatrix1(i1, 0) * dMatrix1(i1, 1))
                Else
                    eval = Math.Sqrt(x2theo / dMatrix1(i1, i2))
                End If
                df.AddRow(XVST.mainres.GetString("test.stat.asso.phi"), Format(eval, m_NumericFormat))
            End If

            If chkStatContingency.Checked Then
                ' Contingency coefficient C = √(χ²/(χ²+N)), always below 1.
                eval = Math.Sqrt(x2theo / (x2theo + dMatrix1(i1, i2)))
                df.AddRow(XVST.mainres.GetString("test.stat.asso.contingence"), Format(eval, m_NumericFormat))
            End If

            If chkStatKappa.Checked Then
                ' Cohen's kappa: observed agreement is diagonal/N, expected agreement is Σ
                ' row_j·col_j/N². Example: N=100, diagonal 70 and expected 0.5 give (0.7 −
                ' 0.5)/0.5 = 0.4.
                If i1 = i2 Then
                    eval = 0.0
                    p = 0.0
                    For j = 0 To i1 - 1
                        eval = eval + dMatrix1(j, j)
                        p = p + dMatrix1(j, i2) * dMatrix1(i1, j)
                    Next j
                    eval = eval / dMatrix1.Item(i1, i2)
                    p = p / dMatrix1.Item(i1, i2) / dMatrix1.Item(i1, i2)
                    eval = (eval - p) / (1.0 - p)
                    df.AddRow(XVST.mainres.GetString("test.stat.asso.kappa"), Format(eval, m_NumericFormat))
                Else
                    df.AddRow(XVST.mainres.GetString("test.stat.asso.kappa"), "****")
                End If
            End If
            lsdf.Add(df)
            Out &= VST.GetFormattedData(df, Nothing, Nothing, True, False, False) & ControlChars.NewLine

        End If

        ' A table with fewer than two categories has no off-diagonal pairs to test, so only the
        ' text built so far is returned, plus a notice.
        If i1 < 2 OrElse i2 < 2 Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("test.chi2.identical")), TraceEventType.Warning, "", False, VST.CommonSound.newerror, True)
            Out &= "**** " & XVST.mainres.GetString("test.chi2.identical") & " ****" & ControlChars.NewLine & ControlChars.NewLine
            Return Out
        End If

        df = New DataFrame
        df.AddColumn(New DataColumn("variable", GetType(String)))
        ' The resource text is split into row labels by line; entries 0 to 6 are used, so it must
        ' have at least seven lines.
        vecChi2Th = New List(Of String)(Split(XVST.mainres.GetString("test.chi2.bowker"), ControlChars.NewLine))
        ' The confidence level in percent becomes the significance level: 95 gives alpha = 0.05.
        alpha = 1 - CDbl(txtCI.Value) / 100.0

        ' Degrees of freedom are k(k−1)/2, one per off-diagonal pair: 3 categories give 3.
        chisq = New ChiSquareDistribution(i1 * (i1 - 1) / 2)
        df.AddRow(vecChi2Th(0), dMatrix1(i1, i2).ToString)
        eval = w
        df.AddRow(vecChi2Th(1), Format(eval, m_NumericFormat))
        df.AddRow(vecChi2Th(2), (i1 * (i1 - 1) / 2).ToString)
        ' Upper-tail p-value of w; the hypothesis is rejected when p < alpha, and the critical
        ' value shown is the (1−alpha) quantile.
        pvalue = (1.0 - chisq.CDF(w))
        test_out = (pvalue < alpha)
        df.AddRow(vecChi2Th(3), Format(pvalue, m_NumericFormat))
        df.AddRow(vecChi2Th(4), FormatNumber(alpha, 2, , , ))
        eval = chisq.InverseCDF(1.0 - alpha)
        df.AddRow(vecChi2Th(5), Format(eval, m_NumericFormat))
        If test_out Then
            df.AddRow(vecChi2Th(6), XVST.mainres.GetString("test.hypothesis.reject"))
            df.AddRow("", XVST.mainres.GetString("crosstab.conclusion") & FormatPercent(alpha, 0) & XVST.mainres.GetString("test.level"))
        Else
            df.AddRow(vecChi2Th(6), XVST.mainres.GetString("test.hypothesis.accept"))
        End If
        df.AddRow("", "")


        lsdf.Add(df)
        Out &= ControlChars.NewLine & VST.GetFormattedData(df, Nothing, Nothing, True, False, True)

        Return Out
    End Function

    Private Sub chkContingency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContingency.CheckedChanged
        ' Whole-table mode ignores the column selections, so the list views are disabled to match.
        lvwData1.Enabled = Not chkContingency.Checked
        lvwData2.Enabled = Not chkContingency.Checked
    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As System.Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the typed text so that txtCI.Value, read by Bowker, matches what is shown.
        txtCI.UpdateValueWithCurrentText()
    End Sub

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim s As String = txtNumericFormat.Text.Trim
        ' The sample value previews the format in lblNumericFormat; an invalid format throws,
        ' leaves the label unchanged and falls back to "F4".
        Dim d As Double = 123.456789
        Try
            lblNumericFormat.Text = d.ToString(s)
        Catch ex As Exception
            s = "F4"
        Finally
            m_NumericFormat = s
            ' Also stored in the shared StatsSettings, so the choice applies outside this dialog.
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

#End Region

End Class
