' Dialog that runs Pearson chi-square independence tests on count data from a DataFrame and sends
' the text report and result tables to the chosen report and grid outputs. The constructor stores
' the frame and its spreadsheet columns. Load fills two column lists from frame columns 1 onward.
' The OK handler either treats the whole frame as one contingency table or tabulates counts for
' every pair of selected columns. Each table goes through Pearson, which reads its last row and
' last column as marginal totals and, depending on the check boxes, adds observed and expected
' counts, per-cell chi-square, association measures and the test itself. Every result DataFrame is
' appended to one shared list, which OK passes with the report string to VST.SetOutput.
#Region "Imports"

Imports System.ComponentModel

Imports NMathStats = CenterSpace.NMath.Stats
Imports NMathCore = CenterSpace.NMath.Core
Imports C1.Win.C1FlexGrid

#End Region

Public Class frmCountPearson

#Region " Declarations "

    ''' <summary>
    ''' Report and grid windows handed to VST.SetOutput together with the chosen output targets when
    ''' OK completes.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean

    Private m_DataFrame As NMathStats.DataFrame
    Private m_loading As Boolean
    ''' <summary>
    ''' Format string applied to every value written by Pearson and its helpers; it starts from the
    ''' option setting and is replaced whenever the format box changes.
    ''' </summary>
    Private m_NumericFormat As String
    ''' <summary>
    ''' Spreadsheet columns offset by one from the frame, so frame column i takes its list icon from
    ''' entry i - 1 in Load.
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

#End Region

#Region " Form Events "

    ''' <summary>
    ''' The frame and columns are only stored here; Load reads them to fill the lists, so both must
    ''' be supplied before the form is shown.
    ''' </summary>
    Public Sub New(ByVal _df As NMathStats.DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)

        m_loading = True
        m_NumericFormat = VST.OptionData.NumericFormat

        InitializeComponent()

        m_DataFrame = _df
        m_Columns = _columns

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Column selection is checked only in pair mode, because contingency mode disables and
        ' ignores both lists. The second list is checked first, so it gets focus when both are
        ' empty.
        If Not Me.chkContingency.Checked Then

            If Me.lvwData2.SelectedItems.Count = 0 Then

                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & Me.lvwData2.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                Me.lvwData2.Focus()
                Exit Sub

            End If

            If Me.lvwData1.SelectedItems.Count = 0 Then

                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & Me.lvwData1.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                Me.lvwData1.Focus()
                Exit Sub

            End If

        End If

        ' With neither a report nor a grid output there is nowhere to send results, so the dialog
        ' logs a warning and cancels before computing anything.
        If CType(cboGrid.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then

            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, , True, VST.CommonSound.newerror)

            Cancel_Button_Click(sender, e)
            Exit Sub

        End If

        ' Any exception during computation or output is logged and turns the result into Cancel;
        ' Finally closes the form in every case.
        Try

            Me.Cursor = Cursors.WaitCursor

            Dim strReport As String = ""
            Dim lsdf As New List(Of NMathStats.DataFrame)
            Dim dmx As New NMathCore.DoubleMatrix()

            'correction continuity

            strReport &= IIf(chkCorrection.Checked, mainres.GetString("out.correction.continuity.yes"), mainres.GetString("out.correction.continuity.no")).ToString.ToLower & vbCrLf & vbCrLf

            strReport &= mainres.GetString("test.head.17") & vbCrLf

            'auto

            If Me.chkContingency.Checked Then
                ' Contingency mode: frame column 0 becomes the row keys and is dropped, so the
                ' remaining columns are the table's categories, and the result of VST.GetOverAll
                ' goes to Pearson as a single table.
                strReport &= Pearson(lsdf, VST.GetOverAll(m_DataFrame.SetRowKeys(m_DataFrame.Item(0)).RemoveColumn(0)))

            Else

                Dim df As New NMathStats.DataFrame

                ' Pair mode runs one test per combination, so selecting 2 items in the first list
                ' and 3 in the second gives 6 tables, all appended to the same report and list.
                For Each varColumn1 As Infragistics.Win.UltraWinListView.UltraListViewItem In Me.lvwData1.SelectedItems

                    Dim c1 As NMathStats.DFColumn = CType(varColumn1.Tag, NMathStats.DFColumn)

                    For Each varColumn2 As Infragistics.Win.UltraWinListView.UltraListViewItem In Me.lvwData2.SelectedItems

                        Dim c2 As NMathStats.DFColumn = CType(varColumn2.Tag, NMathStats.DFColumn)
                        ' Counts rows for each pair of values, taking table rows from the first
                        ' column and table columns from the second.
                        df = m_DataFrame.Tabulate(c1.Name, c2.Name, c2.Name, New NMathStats.StatsFunctions.IntIDFColumnFunction(AddressOf NMathStats.StatsFunctions.Count))

                        ' The \X, \Y and \Z placeholders in the heading become the two column
                        ' names and the active child window title with any asterisk removed.
                        strReport &= mainres.GetString("test.head.18").Replace("\X", c1.Name).Replace("\Y", c2.Name).Replace("\Z", frmMain.ActiveMdiChild.Text.Replace("*", "")) & vbCrLf & vbCrLf

                        strReport &= Pearson(lsdf, df)

                    Next

                Next

            End If

            ' All collected tables and the accumulated report text are sent in one call, after
            ' every test has run.
            VST.SetOutput(CType(cboReport.SelectedItem, VST.Output), CType(cboGrid.SelectedItem, VST.Output), ReportWindow, GridWindow, lsdf, strReport, Me.Text)

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception

            Me.DialogResult = Windows.Forms.DialogResult.Cancel

            VST.WriteLogMessages(ex, TraceEventType.Error, , True, VST.CommonSound.newerror)

        Finally

            Me.Close()

        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmCountPearson_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        m_loading = False

    End Sub

    Private Sub frmCountPearson_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked

        ' Both help paths suppress the default help and open a topic named after the form without
        ' its frm prefix, CountPearson.htm.
        e.Cancel = True

        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmCountPearson_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        hlpevent.Handled = True

        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmCountPearson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Starts at 1 because column 0 holds the row labels in contingency mode. Each remaining
        ' frame column is added to both lists, with its DFColumn in Tag for the OK handler to read
        ' back.
        For i As Integer = 1 To m_DataFrame.Cols - 1

            Dim varColID As Infragistics.Win.UltraWinListView.UltraListViewItem

            varColID = Me.lvwData2.Items.Add("")

            varColID.Appearance.Image = VST.ColumnGetImage(m_Columns.Item(i - 1))

            varColID.Value = m_DataFrame.Item(i).Label
            varColID.Tag = m_DataFrame.Item(i)

            varColID = Me.lvwData1.Items.Add("")

            varColID.Appearance.Image = VST.ColumnGetImage(m_Columns.Item(i - 1))

            varColID.Value = m_DataFrame.Item(i).Label
            varColID.Tag = m_DataFrame.Item(i)
        Next

        VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' If no output targets can be set up, the dialog closes at once.
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then
            Me.Close()
        End If

        txtNumericFormat.Text = m_NumericFormat

        Me.lvwData1.MainColumn.Text = Me.lvwData1.Text
        Me.lvwData2.MainColumn.Text = Me.lvwData2.Text

    End Sub

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged

        Dim sFormat As String = txtNumericFormat.Text.Trim

        ' Previews the format on a sample number, and a format that throws falls back to F4. The
        ' result is kept for this form and also written to the library-wide StatsSettings, so it
        ' reaches other statistics output as well.
        Try

            lblNumericFormat.Text = (123.456789).ToString(sFormat)

        Catch

            sFormat = "F4"

        Finally

            m_NumericFormat = sFormat

            ' STATS Setting
            NMathStats.StatsSettings.NumericFormat = m_NumericFormat

        End Try

    End Sub

    Private Sub chkContingency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContingency.CheckedChanged

        ' Contingency mode uses the whole frame, so the per-column lists are disabled while it is
        ' checked.
        Me.lvwData1.Enabled = Not Me.chkContingency.Checked
        Me.lvwData2.Enabled = Not Me.chkContingency.Checked

    End Sub

#End Region

#Region " Alpha "

    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed

        ' Commits the typed text as the control's value, so the confidence level that Pearson
        ' reads matches what is displayed.
        Me.txtCI.UpdateValueWithCurrentText()

    End Sub

#End Region

#Region "Statistics calculations"

    ''' <summary>
    ''' Returns the report text for one count table and appends every table it builds to lsdf. The
    ''' matrix must end with a totals row and a totals column: intRows and intCols are both the
    ''' number of categories and the index of those totals, so a 2 by 2 table arrives as a 3 by 3
    ''' matrix with the grand total N at (2, 2).
    ''' </summary>
    Private Function Pearson(ByVal lsdf As List(Of NMathStats.DataFrame), ByVal df As NMathStats.DataFrame) As String
        Dim strReport As String = ""
        Dim dblChi2Partial As Double
        Dim dblChi2 As Double
        Dim dblStatAsso As Double
        Dim dblProbChi2 As Double
        Dim intRows As Integer = 0
        Dim intCols As Integer = 0

        Dim dmxData As New NMathCore.DoubleMatrix()
        dmxData = df.ToDoubleMatrix()
        intRows = dmxData.Rows - 1
        intCols = dmxData.Cols - 1

        'empty columns

        For intRow As Integer = 0 To intRows - 1

            ' A zero row or column total would make the expected counts divide by zero. The first
            ' empty level is logged by its key, and the table yields an empty report with nothing
            ' added to lsdf.
            If dmxData.Item(intRow, intCols) = 0 Then

                WriteLogMessages(New Exception(mainres.GetString("crosstab.nul.total")), TraceEventType.Warning, mainres.GetString("out.level") & df.RowKeys(intRow).ToString, , CommonSound.newerror)
                Return ""
            End If
        Next

        For intCol As Integer = 0 To intCols - 1

            If dmxData.Item(intRows, intCol) = 0 Then

                WriteLogMessages(New Exception(mainres.GetString("crosstab.nul.total")), TraceEventType.Warning, mainres.GetString("out.level") & df.ColumnNames(intCol), , CommonSound.newerror)
                Return ""
            End If
        Next

        'test calcultion

        dblChi2 = 0

        Dim intR0 As Integer
        Dim intC0 As Integer

        ' Each cell adds (O - E)^2 / E, where E = row total * column total / N. For the table 10
        ' 20 / 30 40, E is 12, 18, 28 and 42, and the sum is 4/12 + 4/18 + 4/28 + 4/42 = 0.7937.
        ' With the correction, each |O - E| = 2 becomes 1.5, giving 2.25 times the same
        ' reciprocals = 0.4464.
        If Me.chkCorrection.Checked Then
            ' correction of continuity
            For intR0 = 0 To intRows - 1

                For intC0 = 0 To intCols - 1

                    dblChi2Partial = System.Math.Abs(dmxData.Item(intR0, intC0) - dmxData.Item(intR0, intCols) * dmxData.Item(intRows, intC0) / dmxData.Item(intRows, intCols))
                    ' The absolute value is taken again after subtracting 0.5, so a deviation of
                    ' 0.2 contributes 0.3 squared over E.
                    dblChi2Partial = System.Math.Abs(dblChi2Partial - 0.5)
                    dblChi2 += dblChi2Partial * dblChi2Partial / (dmxData.Item(intR0, intCols) * dmxData.Item(intRows, intC0) / dmxData.Item(intRows, intCols))

                Next

            Next

        Else

            For intR0 = 0 To intRows - 1

                For intC0 = 0 To intCols - 1

                    dblChi2Partial = dmxData.Item(intR0, intC0) - dmxData.Item(intR0, intCols) * dmxData.Item(intRows, intC0) / dmxData.Item(intRows, intCols)
                    dblChi2 += dblChi2Partial * dblChi2Partial / (dmxData.Item(intR0, intCols) * dmxData.Item(intRows, intC0) / dmxData.Item(intRows, intCols))

                Next

            Next

        End If

        'OUT PUT

        If Me.chkCountObserved.Checked Then

            strReport &= vbCrLf & mainres.GetString("crosstab.count.observed") & vbCrLf & _
            VST.GetFormattedData(df) & vbCrLf

            ' The observed table enters lsdf only when it is shown; each block below adds its own
            ' table in the same way.
            lsdf.Add(df)

        End If

        If Me.chkCountExpected.Checked Then

            strReport &= vbCrLf & mainres.GetString("crosstab.count.expected") & vbCrLf & _
            GetCountExpected(lsdf, df) & vbCrLf

        End If

        If Me.chkCellChi2.Checked Then

            strReport &= vbCrLf & mainres.GetString("test.chi2.cell") & vbCrLf & _
            GetCellChi2(lsdf, df) & vbCrLf

        End If

        If Me.chkCellChi2Percent.Checked Then

            ' Receives the chi-square total computed above, which is corrected or not according to
            ' the check box.
            strReport &= vbCrLf & mainres.GetString("test.chi2.partial") & vbCrLf & _
            GetCellChi2Percent(lsdf, df, dblChi2) & vbCrLf

        End If


        If Me.chkStatContingency.Checked Or Me.chkStatCramer.Checked Or Me.chkStatKappa.Checked Or Me.chkStatPhi.Checked Then

            Dim dataFrame As New NMathStats.DataFrame

            strReport &= vbCrLf & mainres.GetString("test.stat.asso") & vbCrLf

            dataFrame.AddColumn(New DataColumn(mainres.GetString("test.stat.asso.value")))

            'Cramer

            If Me.chkStatCramer.Checked Then

                ' For a 2 by 2 table, Cramer and Phi both use the signed form (ad - bc) /
                ' sqrt(row1 * row2 * col1 * col2), so they can be negative: for 10 20 / 30 40 this
                ' is -200 / 2245 = -0.0891.
                If intRows = 2 And intCols = 2 Then

                    dblStatAsso = (dmxData.Item(0, 0) * dmxData.Item(1, 1) - dmxData.Item(0, 1) * dmxData.Item(1, 0)) _
                            / Math.Sqrt(dmxData.Item(0, intCols) * dmxData.Item(1, intCols) * _
                            dmxData.Item(intRows, 0) * dmxData.Item(intRows, 1))

                Else

                    ' Otherwise V = sqrt(chi2 / N / (min(rows, cols) - 1)). A single category
                    ' makes that divisor zero, which is why the row below prints **** when either
                    ' dimension is below 2.
                    dblStatAsso = Math.Sqrt(dblChi2 / dmxData.Item(intRows, intCols) / CDbl(IIf(intRows < intCols, intRows - 1, intCols - 1)))

                End If

                dataFrame.AddRow(mainres.GetString("test.stat.asso.cramer"), If(intRows < 2 OrElse intCols < 2, "****", Format(dblStatAsso, m_NumericFormat)))

            End If

            'Phi

            If Me.chkStatPhi.Checked Then

                If intRows = 2 And intCols = 2 Then

                    dblStatAsso = (dmxData.Item(0, 0) * dmxData.Item(1, 1) - dmxData.Item(0, 1) * dmxData.Item(1, 0)) _
                            / Math.Sqrt(dmxData.Item(0, intCols) * dmxData.Item(1, intCols) * _
                            dmxData.Item(intRows, 0) * dmxData.Item(intRows, 1))

                Else

                    ' Outside the 2 by 2 case this is sqrt(chi2 / N); for the example, sqrt(0.7937
                    ' / 100) gives 0.0891, the magnitude of the signed value.
                    dblStatAsso = Math.Sqrt(dblChi2 / dmxData.Item(intRows, intCols))

                End If

                dataFrame.AddRow(mainres.GetString("test.stat.asso.phi"), Format(dblStatAsso, m_NumericFormat))

            End If

            'Contingence

            If Me.chkStatContingency.Checked Then

                ' Contingency coefficient sqrt(chi2 / (chi2 + N)); for the example, 0.7937 /
                ' 100.7937 gives 0.0887.
                dblStatAsso = Math.Sqrt(dblChi2 / (dblChi2 + dmxData.Item(intRows, intCols)))

                dataFrame.AddRow(mainres.GetString("test.stat.asso.contingence"), Format(dblStatAsso, m_NumericFormat))

            End If

            'Kappa

            If Me.chkStatKappa.Checked Then

                ' Kappa needs a square table. Observed agreement is the diagonal sum over N, and
                ' chance agreement is the sum of row total times column total over N squared. For
                ' 10 20 / 30 40 these are 0.5 and 0.54, so kappa = -0.04 / 0.46 = -0.087.
                If intRows = intCols Then

                    dblStatAsso = 0
                    Dim dblStatAsso2 As Double = 0

                    For intC0 = 0 To intRows - 1

                        dblStatAsso += dmxData.Item(intC0, intC0)
                        dblStatAsso2 += dmxData.Item(intC0, intCols) * dmxData.Item(intRows, intC0)

                    Next

                    dblStatAsso /= dmxData.Item(intRows, intCols)
                    dblStatAsso2 = dblStatAsso2 / dmxData.Item(intRows, intCols) / dmxData.Item(intRows, intCols)

                    dblStatAsso = (dblStatAsso - dblStatAsso2) / (1 - dblStatAsso2)

                    dataFrame.AddRow(mainres.GetString("test.stat.asso.kappa"), Format(dblStatAsso, m_NumericFormat))

                Else

                    dataFrame.AddRow(mainres.GetString("test.stat.asso.kappa"), "****")

                End If

            End If

            ' One table holds every selected measure, in the order Cramer, Phi, contingency,
            ' kappa.
            lsdf.Add(dataFrame)

            strReport &= VST.GetFormattedData(dataFrame) & vbCrLf

        End If

        ' Khi 2 identical  

        If intRows < 2 OrElse intCols < 2 Then

            ' With one category in either dimension the degrees of freedom are zero, so no test is
            ' run and only a warning line is added.
            WriteLogMessages(New Exception(mainres.GetString("test.chi2.identical")), TraceEventType.Warning, , , CommonSound.newerror, True)
            strReport &= "**** " & mainres.GetString("test.chi2.identical") & " ****" & vbCrLf & vbCrLf

        Else

            Dim dataFrame As New NMathStats.DataFrame

            ' Report


            dataFrame.AddColumn(New DataColumn("variable", GetType(String)))

            ' The row labels come from one resource string split on line breaks, and seven of them
            ' are read, indices 0 to 6.
            Dim lsResults As New List(Of String)(Split(mainres.GetString("test.chi2.pearson"), vbCrLf))
            ' The confidence level in percent becomes the significance level, so 95 gives 0.05;
            ' degrees of freedom are (rows - 1) * (cols - 1).
            Dim sigAlpha As Double = 1 - CDbl(Me.txtCI.Value) / 100
            Dim c As New NMathStats.ChiSquareDistribution((intRows - 1) * (intCols - 1))

            dataFrame.AddRow(lsResults(0), dmxData(intRows, intCols).ToString)

            dblStatAsso = dblChi2

            dataFrame.AddRow(lsResults(1), Format(dblStatAsso, m_NumericFormat))

            dataFrame.AddRow(lsResults(2), ((intRows - 1) * (intCols - 1)).ToString)

            ' Upper-tail probability of the statistic; the hypothesis is rejected when it falls
            ' below alpha. For chi2 = 0.7937 with 1 degree of freedom, p is about 0.37, which is
            ' above 0.05, so it is accepted.
            dblProbChi2 = 1 - c.CDF(dblChi2)

            Dim boolReject As Boolean = dblProbChi2 < sigAlpha

            dataFrame.AddRow(lsResults(3), Format(dblProbChi2, m_NumericFormat))
            dataFrame.AddRow(lsResults(4), FormatNumber(sigAlpha, 2))

            ' The critical value is the chi-square quantile at 1 - alpha, about 3.841 for 1 degree
            ' of freedom at 0.05; a statistic above it goes with a p-value below alpha.
            dblStatAsso = c.InverseCDF(1 - sigAlpha)
            dataFrame.AddRow(lsResults(5), Format(dblStatAsso, m_NumericFormat))

            If boolReject Then

                dataFrame.AddRow(lsResults(6), mainres.GetString("test.hypothesis.reject"))
                dataFrame.AddRow("", mainres.GetString("crosstab.conclusion") & FormatPercent(sigAlpha, 0) & mainres.GetString("test.level"))

            Else

                dataFrame.AddRow(lsResults(6), mainres.GetString("test.hypothesis.accept"))

            End If

            dataFrame.AddRow("", "")


            lsdf.Add(dataFrame)

            strReport &= VST.GetFormattedData(dataFrame, , , , , True)

        End If

        Return strReport

    End Function

    ''' <summary>
    ''' Builds the expected-count table E = row total * column total / N. It uses the category
    ''' columns of df without the totals and takes the row keys from df, then adds the table to lsdf
    ''' and returns it formatted.
    ''' </summary>
    Private Function GetCountExpected(ByVal lsdf As List(Of NMathStats.DataFrame), ByVal df As NMathStats.DataFrame) As String

        Dim dataFrame As New NMathStats.DataFrame
        Dim _dmxResult As NMathCore.DoubleMatrix
        Dim intRows As Integer
        Dim intCols As Integer
        Dim lsResults As New List(Of String)

        _dmxResult = df.ToDoubleMatrix()

        intRows = _dmxResult.Rows - 1
        intCols = _dmxResult.Cols - 1

        Dim c As Integer
        Dim r As Integer
        Dim c0 As Integer

        For c = 0 To intCols - 1
            dataFrame.AddColumn(New DataColumn(df.ColumnNames(c)))
        Next c

        For r = 0 To intRows - 1

            For c0 = 0 To intCols - 1

                lsResults.Add(Format(_dmxResult.Item(r, intCols) * _dmxResult.Item(intRows, c0) / _dmxResult.Item(intRows, intCols), m_NumericFormat))

            Next

            dataFrame.AddRow(df.RowKeys(r), lsResults)
            lsResults.Clear()

        Next r

        lsdf.Add(dataFrame)

        Return VST.GetFormattedData(dataFrame)

    End Function

    ''' <summary>
    ''' Gives each cell's own term (O - E)^2 / E, always without the continuity correction, so these
    ''' cells add up to the uncorrected total even when the correction box is checked.
    ''' </summary>
    Private Function GetCellChi2(ByVal lsdf As List(Of NMathStats.DataFrame), ByVal df As NMathStats.DataFrame) As String

        Dim dataFrame As New NMathStats.DataFrame
        Dim _dmxResult As New NMathCore.DoubleMatrix()
        Dim intRows As Integer
        Dim intCols As Integer
        Dim lsResults As New List(Of String)

        _dmxResult = df.ToDoubleMatrix()

        intRows = _dmxResult.Rows - 1
        intCols = _dmxResult.Cols - 1

        Dim chi2 As Double = 0

        Dim c As Integer
        Dim r As Integer
        Dim c0 As Integer


        For c = 0 To intCols - 1
            dataFrame.AddColumn(New DataColumn(df.ColumnNames(c)))
        Next c


        For r = 0 To intRows - 1

            For c0 = 0 To intCols - 1

                chi2 = _dmxResult.Item(r, c0) - (_dmxResult.Item(r, intCols) * _dmxResult.Item(intRows, c0)) / _dmxResult.Item(intRows, intCols)
                chi2 = chi2 * chi2 / (_dmxResult.Item(r, intCols) * _dmxResult.Item(intRows, c0) / _dmxResult.Item(intRows, intCols))

                lsResults.Add(Format(chi2, m_NumericFormat))

            Next

            dataFrame.AddRow(df.RowKeys(r), lsResults)
            lsResults.Clear()

        Next r

        lsdf.Add(dataFrame)

        Return VST.GetFormattedData(dataFrame)

    End Function

    ''' <summary>
    ''' Signs each cell's term by O - E and expresses it as a percentage of QP, rounded to whole
    ''' numbers; for the example cell, 10 against an expected 12 gives 0.333 / 0.7937 = -42. The
    ''' absolute values add up to about 100 only when QP is the uncorrected total.
    ''' </summary>
    Private Function GetCellChi2Percent(ByVal lsdf As List(Of NMathStats.DataFrame), ByVal df As NMathStats.DataFrame, ByVal QP As Double) As String

        Dim dataFrame As New NMathStats.DataFrame
        Dim _dmxResult As New NMathCore.DoubleMatrix()
        Dim intRows As Integer
        Dim intCols As Integer
        Dim lsResults As New List(Of String)

        _dmxResult = df.ToDoubleMatrix()

        intRows = _dmxResult.Rows - 1
        intCols = _dmxResult.Cols - 1

        Dim chi2 As Double = 0

        Dim c As Integer
        Dim r As Integer
        Dim c0 As Integer


        For c = 0 To intCols - 1
            dataFrame.AddColumn(New DataColumn(df.ColumnNames(c)))
        Next c


        For r = 0 To intRows - 1

            For c0 = 0 To intCols - 1

                chi2 = _dmxResult.Item(r, c0) - (_dmxResult.Item(r, intCols) * _dmxResult.Item(intRows, c0)) / _dmxResult.Item(intRows, intCols)
                chi2 = Math.Sign(chi2) * chi2 * chi2 / (_dmxResult.Item(r, intCols) * _dmxResult.Item(intRows, c0) / _dmxResult.Item(intRows, intCols)) / QP * 100

                lsResults.Add(FormatNumber(chi2, 0))

            Next

            dataFrame.AddRow(df.RowKeys(r), lsResults)
            lsResults.Clear()

        Next r

        lsdf.Add(dataFrame)

        Return VST.GetFormattedData(dataFrame)

    End Function

#End Region

End Class
