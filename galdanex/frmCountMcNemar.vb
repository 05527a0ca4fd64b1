' Runs McNemar's test on 2x2 count tables taken from a data frame and sends the results to report
' and grid outputs. The constructor stores the frame and its spreadsheet columns. Load lists every
' frame column after the first in both list views. The OK handler then either treats the whole
' frame as one table or cross-tabulates each selected pair of columns. Each table passes through
' McNemar, which appends formatted text and adds result frames to one shared list; SetOutput
' receives that text and list together.
Option Explicit On
Option Infer Off

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports XSR_Library
Imports VST_Library
Imports System.ComponentModel

Public Class frmCountMcNemar
    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean

    Private m_DataFrame As DataFrame
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Starts from the application-wide option; txtNumericFormat_TextChanged replaces it whenever
    ''' the format box is edited, including when Load fills the box.
    ''' </summary>
    Private m_NumericFormat As String = VST.OptionData.NumericFormat
    ''' <summary>
    ''' Indexed one behind the frame: frame column iCol pairs with spreadsheet column iCol - 1,
    ''' because frame column 0 is never listed.
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' In whole-table mode the list views are disabled and ignored, so a selection is only
        ' demanded in per-column mode.
        If chkContingency.Checked = False Then
            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & ControlChars.CrLf & ControlChars.CrLf & lvwData2.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If
            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & ControlChars.CrLf & ControlChars.CrLf & lvwData1.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If
        End If

        ' With neither a grid nor a report destination there is nowhere to send results, so the
        ' dialog logs a warning and cancels instead of computing.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso _
            CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            Dim strTestOut As String = ""
            Dim lsdf As New List(Of DataFrame)
            Dim Mc As New DoubleMatrix
            'Correction
            strTestOut &= IIf(chkCorrection.Checked, mainres.GetString("out.correction.continuity.yes"), mainres.GetString("out.correction.continuity.no")).ToString.ToLower & vbCrLf & vbCrLf

            strTestOut &= mainres.GetString("test.head.17") & vbCrLf
            If chkContingency.Checked Then
                ' The first column becomes the row keys and is removed, so the remaining columns
                ' form the table. McNemar reads the last row and column as totals, so the frame it
                ' receives must carry them.
                strTestOut &= McNemar(lsdf, VST.GetOverAll(m_DataFrame.SetRowKeys(m_DataFrame.Item(0)).RemoveColumn(0)))
            Else
                Dim df As New DataFrame
                Dim iDFColVar As DFColumn
                Dim iUltraListViewItem1 As UltraListViewItem
                Dim iDFColCat As DFColumn
                Dim iUltraListViewItem2 As UltraListViewItem

                ' Every selected variable is tabulated against every selected category column.
                ' Three variables and two categories give six tables, each with its own heading,
                ' all appended to the same text and list.
                For Each iUltraListViewItem1 In lvwData1.SelectedItems
                    iDFColVar = iUltraListViewItem1.Tag
                    For Each iUltraListViewItem2 In lvwData2.SelectedItems
                        iDFColCat = iUltraListViewItem2.Tag

                        df = m_DataFrame.Tabulate(iDFColVar.Name, iDFColCat.Name, iDFColCat.Name, AddressOf StatsFunctions.Count)
                        ' The heading template's \X, \Y and \Z markers are filled with the two
                        ' column names and the active child window's title, with any "*" stripped
                        ' from the title.
                        strTestOut &= mainres.GetString("test.head.18").Replace("\X", iDFColVar.Name).Replace("\Y", iDFColCat.Name).Replace("\Z", frmMain.ActiveMdiChild.Text.Replace("*", "")) & vbCrLf
                        strTestOut &= McNemar(lsdf, df)
                    Next
                Next
            End If

            ' Runs only after all tables are processed, so a single output call carries every
            ' result.
            SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, lsdf, strTestOut, Me.Text, True)

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmCountMcNemar_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub
    ''' <summary>
    ''' Suppresses the default help behaviour and opens a topic named after the form.
    ''' "frmCountMcNemar" becomes "CountMcNemar.htm".
    ''' </summary>
    Private Sub frmCountMcNemar_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmCountMcNemar_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmCountMcNemar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim iCol As Integer
        Dim iUltraListViewItem As UltraListViewItem

        ' Loop starts at 1 because column 0 holds row labels, not data. Both lists get identical
        ' items whose Tag is the frame column itself, which OK_Button_Click later reads back.
        For iCol = 1 To m_DataFrame.Cols - 1
            iUltraListViewItem = lvwData2.Items.Add("")
            iUltraListViewItem.Appearance.Image = VST.ColumnGetImage(m_Columns(iCol - 1))
            iUltraListViewItem.Value = m_DataFrame.Item(iCol).Label
            iUltraListViewItem.Tag = m_DataFrame.Item(iCol)

            iUltraListViewItem = lvwData1.Items.Add("")
            iUltraListViewItem.Appearance.Image = VST.ColumnGetImage(m_Columns(iCol - 1))
            iUltraListViewItem.Value = m_DataFrame.Item(iCol).Label
            iUltraListViewItem.Tag = m_DataFrame.Item(iCol)
        Next

        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' A failed output-combo setup closes the dialog before it can be used.
        If InitializeOutputCombo(cboReport, cboGrid) = False Then
            Me.Close()
        End If

        txtNumericFormat.Text = m_NumericFormat

        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text
    End Sub

    ''' <summary>
    ''' Computes McNemar's statistic and optional association measures for one table. It appends
    ''' their formatted text to the returned string and adds each result frame to lsdf. A warning
    ''' and an empty string are returned when the table is not 2x2 or has a zero margin.
    ''' </summary>
    Private Function McNemar(ByVal lsdf As List(Of DataFrame), ByVal df As DataFrame) As String
        Dim strTestOut As String = ""
        Dim intR, intC, i, j As Integer
        Dim dblStatq, dblYeates, dblKappa, value As Double
        Dim Mc As New DoubleMatrix
        Mc = df.ToDoubleMatrix

        ' The last row and column hold totals, so intR and intC are both the count of data rows
        ' and columns and the indices of the total row and column. A 2x2 table with totals is a
        ' 3x3 matrix, giving intR = intC = 2.
        intR = Mc.Rows - 1
        intC = Mc.Cols - 1
        If intR <> 2 OrElse intC <> 2 Then
            WriteLogMessages(New Exception(mainres.GetString("test.chi2.mcnemar.2x2")), TraceEventType.Warning, "", False, CommonSound.newerror, True)
            Return ""
        End If

        ' Zero margins are rejected first because every expected count below divides by a row or
        ' column total.
        For i = 0 To intR - 1
            If Mc(i, intC) = 0.0 Then
                WriteLogMessages(New Exception(mainres.GetString("crosstab.nul.total")), TraceEventType.Warning, mainres.GetString("out.level") & CType(df.RowKeys, Object())(i).ToString, False, CommonSound.newerror, True)
                Return ""
            End If
        Next i
        For j = 0 To intC - 1
            If Mc(intR, j) = 0.0 Then
                WriteLogMessages(New Exception(mainres.GetString("crosstab.nul.total")), TraceEventType.Warning, mainres.GetString("out.level") & df.ColumnNames(j), False, CommonSound.newerror, True)
                Return ""
            End If
        Next j

        ' Pearson chi-square, summing (observed - expected)^2 / expected with expected = row total
        ' * column total / grand total. It is used here only for the contingency coefficient.
        dblStatq = 0.0
        For i = 0 To intR - 1
            For j = 0 To intC - 1
                value = Mc(i, j) - Mc(i, intC) * Mc(intR, j) / Mc(intR, intC)
                dblStatq = dblStatq + value * value / (Mc(i, intC) * Mc(intR, j) / Mc(intR, intC))
            Next j
        Next i

        Dim intCorrect As Integer = 0
        Dim strCorrec As String = mainres.GetString("test.correct.continuity.5")
        If chkCorrection.Checked = True Then intCorrect = 1
        If chkCorrection.Checked = True Then strCorrec = mainres.GetString("test.correct.continuity.4")

        ' McNemar uses only the discordant cells b = Mc(0,1) and c = Mc(1,0). For b = 10 and c = 4
        ' this gives (6 - 1)^2 / 14 = 1.786 with correction and 36 / 14 = 2.571 without.
        dblYeates = (Math.Abs(Mc(0, 1) - Mc(1, 0)) - intCorrect) ^ 2 / (Mc(0, 1) + Mc(1, 0))

        If chkCountObserved.Checked = True Then
            strTestOut &= vbCrLf & mainres.GetString("crosstab.count.observed") & vbCrLf & VST.GetFormattedData(df, Nothing, Nothing, True, False, False) & vbCrLf
            lsdf.Add(df)
        End If

        If chkStatContingency.Checked = True OrElse chkStatCramer.Checked = True OrElse _
           chkStatKappa.Checked = True OrElse chkStatPhi.Checked = True Then
            df = New DataFrame()
            strTestOut &= vbCrLf & mainres.GetString("test.stat.asso") & vbCrLf
            df.AddColumn(New DataColumn(mainres.GetString("test.stat.asso.value")))

            If chkStatCramer.Checked = True Then
                ' Signed (ad - bc) / sqrt of the four margins. The Phi row below uses the same
                ' expression, so both rows show the same value.
                value = (Mc(0, 0) * Mc(1, 1) - Mc(0, 1) * Mc(1, 0)) / Math.Sqrt(Mc(0, intC) * Mc(1, intC) * Mc(intR, 0) * Mc(intR, 1))
                df.AddRow(mainres.GetString("test.stat.asso.cramer"), CObj(Format(value, m_NumericFormat)))
            End If
            If chkStatPhi.Checked = True Then
                value = (Mc(0, 0) * Mc(1, 1) - Mc(0, 1) * Mc(1, 0)) / Math.Sqrt(Mc(0, intC) * Mc(1, intC) * Mc(intR, 0) * Mc(intR, 1))
                df.AddRow(mainres.GetString("test.stat.asso.phi"), CObj(Format(value, m_NumericFormat)))
            End If
            If chkStatContingency.Checked = True Then
                ' Contingency coefficient sqrt(Q / (Q + N)), with Q the Pearson sum above and N
                ' the grand total.
                value = Math.Sqrt(dblStatq / (dblStatq + Mc(intR, intC)))
                df.AddRow(mainres.GetString("test.stat.asso.contingence"), CObj(Format(value, m_NumericFormat)))
            End If
            If chkStatKappa.Checked = True Then
                ' Cohen's kappa, where observed agreement is the diagonal share. For a=20, b=10,
                ' c=4, d=16: po = 36/50 = 0.72, pe = (30*24 + 20*26)/2500 = 0.496, kappa =
                ' 0.224/0.504 = 0.444.
                value = (Mc(0, 0) + Mc(1, 1)) / Mc(intR, intC)
                dblKappa = (Mc(0, intC) * Mc(intR, 0) + Mc(1, intC) * Mc(intR, 1)) / (Mc(intR, intC) * Mc(intR, intC))
                value = (value - dblKappa) / (1 - dblKappa)
                df.AddRow(mainres.GetString("test.stat.asso.kappa"), CObj(Format(value, m_NumericFormat)))
            End If

            lsdf.Add(df)
            strTestOut &= VST.GetFormattedData(df, Nothing, Nothing, True, False, False) & vbCrLf
        End If

        If intR < 2 OrElse intC < 2 Then
            WriteLogMessages(New Exception(mainres.GetString("test.chi2.identical")), TraceEventType.Warning, "", False, CommonSound.newerror, True)
            strTestOut &= "**** " & mainres.GetString("test.chi2.identical") & " ****" & vbCrLf & vbCrLf
        Else
            df = New DataFrame()
            df.AddColumn(New DataColumn("variable", GetType(String)))
            ' The resource string holds one label per line, and rows 0 through 6 are used, so it
            ' must provide at least seven lines.
            Dim astrResult As New List(Of String)(Split(mainres.GetString("test.chi2.mcnemar"), vbCrLf))
            ' Significance level from the confidence box: 95 gives 0.05.
            Dim plevel As Double = 1.0 - CDbl(txtCI.Value) / 100
            ' Degrees of freedom intR*(intR-1)/2, which is 1 for the only size that reaches this
            ' point.
            Dim c As New ChiSquareDistribution((intR * (intR - 1)) / 2)
            Dim Pval As Double
            Dim boolSig As Boolean
            Dim YatesChi As Double

            df.AddRow(astrResult(0), CObj(Mc(intR, intC).ToString))
            YatesChi = dblYeates
            df.AddRow(astrResult(1), CObj(Format(YatesChi, m_NumericFormat)))
            df.AddRow(astrResult(2), CObj(((intR * (intR - 1)) / 2).ToString))
            ' Upper-tail p-value of the statistic. It is significant when below the level, e.g. a
            ' statistic of 2.571 on 1 degree of freedom gives about 0.109, which is above 0.05.
            Pval = 1.0 - c.CDF(dblYeates)
            boolSig = (Pval < plevel)
            df.AddRow(astrResult(3), CObj(Format(Pval, m_NumericFormat)))
            df.AddRow(astrResult(4), CObj(FormatNumber(plevel, 2)))
            ' YatesChi is reused to hold the critical value at 1 - level, about 3.841 for 1 degree
            ' of freedom at 0.05.
            YatesChi = c.InverseCDF(1.0 - plevel)
            df.AddRow(astrResult(5), CObj(Format(YatesChi, m_NumericFormat)))
            If boolSig Then
                df.AddRow(astrResult(6), CObj(mainres.GetString("test.hypothesis.reject")))
                df.AddRow("", CObj(mainres.GetString("crosstab.conclusion") & FormatPercent(plevel, 0) & mainres.GetString("test.level")))
            Else
                df.AddRow(astrResult(6), CObj(mainres.GetString("test.hypothesis.accept")))
            End If
            df.AddRow("", CObj(""))

            lsdf.Add(df)
            strTestOut &= vbCrLf & VST.GetFormattedData(df, Nothing, Nothing, True, False, True)
        End If

        Return strTestOut
    End Function

    Private Sub chkContingency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContingency.CheckedChanged
        ' A whole-table analysis uses every column, so the column pickers are disabled while it is
        ' chosen.
        lvwData1.Enabled = Not chkContingency.Checked
        lvwData2.Enabled = Not chkContingency.Checked
    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the typed text to the control's value when its dropdown closes, so the
        ' confidence read in McNemar matches what is shown.
        txtCI.UpdateValueWithCurrentText()
    End Sub

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim strNumericFormat As String = txtNumericFormat.Text.Trim
        Try
            ' Formatting a sample number both previews the format and tests it: an invalid format
            ' throws, and "F4" is used instead. The preview label keeps its previous text in that
            ' case.
            lblNumericFormat.Text = 123.456789.ToString(strNumericFormat)
        Catch ex As Exception
            strNumericFormat = "F4"
        Finally
            ' Runs whether or not the format was valid, so the form field and the shared stats
            ' setting always receive a usable format.
            m_NumericFormat = strNumericFormat
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Public Sub New(ByVal _df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)
        InitializeComponent()
        ' The frame and columns must be set here, before Load, which reads both to fill the list
        ' views.
        m_DataFrame = _df
        m_Columns = _columns
    End Sub
End Class
