' Runs a Kruskal-Wallis rank test on numeric data, chosen either as two or more separate columns
' or as response columns split into groups by a factor column. The constructor stores the data
' frame and spreadsheet columns, Load fills the lists and factor combo from them, and OK checks
' the choices, builds the group columns and calls KruskalWallis once per test. KruskalWallis ranks
' the pooled numeric values and computes H, optionally corrected for ties. It compares H with a
' chi-square distribution and appends summary and result tables to a shared list, plus report
' text. The numeric format chosen here is copied to StatsSettings and used for every formatted
' number.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports XVST

Imports Infragistics.Win.UltraWinListView
Imports System.Data

Public Class frmNonParametricKW
    ''' <summary>
    ''' Passed to SetOutput with GridWindow so the results go to the report and grid windows chosen
    ''' in the output combos.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True when sorting or ranking fails inside KruskalWallis; the test then returns empty
    ''' text for that group set.
    ''' </summary>
    Public ShowErrorList As Boolean
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Starts from the global option and is replaced whenever the format text box changes.
    ''' </summary>
    Private m_NumericFormat As String = VST.OptionData.NumericFormat
    Private m_loading As Boolean = True
    Private m_Columns As FarPoint.Win.Spread.Columns

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Test if information are field
        If exbData.SelectedGroup.Key = "Column" Then

            ' Column mode compares the selected columns with each other, so at least two are
            ' needed to form two groups.
            If lvwData.SelectedItems.Count < 2 Then
                MsgBox(mainres.GetString("stat.selec.two"), MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If
        ElseIf exbData.SelectedGroup.Key = "Factor" Then

            ' Factor mode needs a response column and a factor; each selected response gets its
            ' own test.
            If lvwResponse.SelectedItems.Count < 1 Then
                MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
                lvwResponse.Focus()
                Exit Sub
            End If

            If cboFactor.SelectedIndex = -1 Then
                MsgBox(mainres.GetString("stat.select") & vbNewLine & vbNewLine & grpFactor.Text & " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Exit Sub
            End If
        End If

        'Test if output is correctly field and report start typing
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            ' With neither a report nor a grid destination there is nowhere to write results, so
            ' the dialog logs a warning and cancels instead of computing.
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, , True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        'Ouput definition heading definition
        Try
            Cursor = Cursors.WaitCursor


            'capacity define for string that we are going to create
            Dim rpttxt As String = ""
            ' Collects every table built by KruskalWallis across all tests so SetOutput can send
            ' them to the grid together.
            Dim rptlsdat As List(Of DataFrame) = New List(Of DataFrame)

            rpttxt &= mainres.GetString("test.head.13")
            Dim lscol As List(Of IDFColumn) = New List(Of IDFColumn)
            If exbData.SelectedGroup.Key = "Column" Then
                For Each item As UltraListViewItem In lvwData.SelectedItems
                    Dim col As DFColumn = item.Tag
                    ' Each selected column becomes one group; Clean is applied before it is
                    ' counted and ranked.
                    lscol.Add(col.Clean())
                Next
                rpttxt += KruskalWallis(rptlsdat, lscol)
            ElseIf exbData.SelectedGroup.Key = "Factor" Then
                ' The selected factor column is turned into a factor, and GetGroupings gives one
                ' subset of row positions per level.
                Dim factor As Factor = DirectCast(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor()
                Dim grps As Subset() = Subset.GetGroupings(factor)

                For Each item As UltraListViewItem In lvwResponse.SelectedItems
                    ' The list is reused, so it is emptied to keep groups from a previous response
                    ' out of this test.
                    lscol.Clear()
                    Dim colResp As DFColumn = CType(item.Tag, DFColumn)
                    For Each gp As Subset In grps
                        ' Each subset of the response becomes a group column labelled with the
                        ' factor level at the same index in grps, e.g. levels A and B give two
                        ' columns named A and B.
                        lscol.Add(New DFGenericColumn(factor.Levels(Array.IndexOf(grps, gp)).ToString(), colResp.SubColumn(gp)).Clean)
                    Next
                    rpttxt &= KruskalWallis(rptlsdat, lscol)
                Next
            End If

            'Fill report
            SetOutput(cboReport.SelectedItem, cboGrid.SelectedItem, ReportWindow, GridWindow, rptlsdat, rpttxt, Me.Text & vbNewLine, True)

            'Set the value not specific for processing
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
        Finally
            ' Runs on success and on error alike, so the dialog always closes after one OK press.
            Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmNonParametricKW_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmNonParametricKW_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' Default help is cancelled and the page is named after the form without its prefix,
        ' giving NonParametricKW.htm.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmNonParametricKW_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmNonParametricKW_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        'Add item to list
        Dim i As Integer
        ' Data frame column i is paired with spreadsheet column i - 1, and the loop starts at 1,
        ' so data frame column 0 never appears in the lists.
        For i = 1 To m_DataFrame.Cols - 1
            'Add column
            With lvwData.Items.Add("")
                .Appearance.Image = ColumnGetImage(m_Columns(i - 1))
                .Value = m_DataFrame(i).Label
                ' The column object is kept in Tag so OK_Button_Click can read it back from the
                ' selected items.
                .Tag = m_DataFrame(i)
            End With
            'Add response column
            With lvwResponse.Items.Add("")
                .Appearance.Image = ColumnGetImage(m_Columns(i - 1))
                .Value = m_DataFrame(i).Label
                .Tag = m_DataFrame(i)
            End With
            'enabled values on factor list
            Dim item As Infragistics.Win.ValueListItem = cboFactor.Items.Add(m_DataFrame(i), m_Columns(i - 1).Label)
            item.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
        Next

        'set value with options
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        'Load combo
        If Not InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()

        'format
        txtNumericFormat.Text = m_NumericFormat
        exbData.ShowDefaultContextMenu = False
        lvwData.MainColumn.Text = lvwData.Text
        lvwResponse.MainColumn.Text = lvwResponse.Text
    End Sub

    ''' <summary>
    ''' Takes the group columns, appends its statistic tables to lsdf and returns the report text,
    ''' or empty text when the groups are unusable.
    ''' </summary>
    Private Function KruskalWallis(ByVal lsdf As List(Of DataFrame), ByVal lscol As List(Of IDFColumn)) As String
        Dim df_stat As DataFrame
        'Variable definition for test
        Dim SM As ChiSquareDistribution
        Dim alpha As Double
        Dim pvalue As Double
        Dim numberNaN As Integer = 0
        Dim ListEntry As List(Of String)
        Dim tab()() As Double
        Dim tablen As Integer = 0
        Dim NbNoDataGroup As Integer = 0
        Dim grpcount() As Integer
        Dim T As Double = 0.0
        Dim Hc As Double = 0.0
        Dim report As String = ""
        Dim grpRank() As Double
        Dim reject As Boolean

        'starting test
        For Each col As DFColumn In lscol
            tablen += col.Count
        Next
        ' Three parallel rows: 0 holds the pooled values, 1 the group index of each value, 2 the
        ' rank filled in after sorting.
        ReDim tab(2)
        For i As Integer = 0 To 2
            ReDim tab(i)(tablen - 1)
        Next i

        ' One extra slot at index lscol.Count accumulates the total count of numeric values over
        ' all groups.
        ReDim grpcount(lscol.Count)
        ReDim grpRank(lscol.Count - 1)

        'Fill table
        numberNaN = 0
        For Each coldf As DFColumn In lscol
            Dim no As Integer = lscol.IndexOf(coldf)
            For Each v In coldf
                ' Non-numeric entries are skipped, so numberNaN ends up as the count of values
                ' kept and the next free slot in tab.
                If IsNumeric(v) Then
                    tab(0)(numberNaN) = CDbl(v)
                    tab(1)(numberNaN) = no
                    grpcount(no) += 1
                    grpcount(lscol.Count) += 1
                    numberNaN += 1
                End If
            Next
        Next
        tablen = numberNaN

        'calculate empty group
        For i = 0 To lscol.Count - 1
            If grpcount(i) = 0 Then
                NbNoDataGroup += 1
            End If
        Next
        ' At least two groups with numeric data are needed; empty groups are counted so the
        ' degrees of freedom can drop them later.
        If lscol.Count - NbNoDataGroup < 2 Then
            WriteLogMessages(New Exception(mainres.GetString("error.group.empty.toomany")), TraceEventType.Warning, , False, CommonSound.newerror, True)
            Return ""
        End If

        'TEST if df cannot be calculate because virtual specified
        If tablen < 2 Then
            WriteLogMessages(New Exception(mainres.GetString("out.sample.empty")), TraceEventType.Warning, , False, CommonSound.newerror, True)
            Return ""
        End If

        'work only with rank
        Dim tabTies As Integer() = New Integer(tablen - 1) {}
        ' Rows are trimmed to the numeric values kept, so sorting and ranking ignore the unused
        ' tail.
        ReDim Preserve tab(0)(tablen - 1)
        ReDim Preserve tab(1)(tablen - 1)
        ReDim Preserve tab(2)(tablen - 1)
        ' Row 0 is sorted with its group index carried along, which ranking and tie detection both
        ' rely on.
        If Not SortMatrix(tab, 0) Then
            ShowErrorList = True
            Return ""
        End If

        'calculate rank if necessary
        If Not SortMatrixRank(tab, 0, 2) Then
            ShowErrorList = True
            Return ""
        End If

        'calculate mean rank by group
        For i As Integer = 0 To tablen - 1
            For j As Integer = 0 To lscol.Count - 1
                If tab(1)(i) = j Then
                    grpRank(j) += tab(2)(i)
                End If
            Next
        Next
        Hc = 0.0
        For j As Integer = 0 To lscol.Count - 1
            If grpcount(j) > 0 Then
                Hc += grpRank(j) * grpRank(j) / grpcount(j)
            End If
        Next

        ' H = 12/(N(N+1)) * sum(R^2/n) - 3(N+1); for the example above N=4: 0.6 * (9/2 + 49/2) -
        ' 15 = 2.4.
        Hc = 12 / (tablen * (tablen + 1)) * Hc - 3 * (tablen + 1)

        'calculation correct ties if checked
        If chkTies.Checked Then
            Dim j As Integer = 0
            Dim ng As Integer = 0
            ' Walks the sorted values and stores the length of each run of equal values in
            ' tabTies, one entry per run.
            Do
                j = j + 1
                If tab(0)(j) = tab(0)(j - 1) Then
                    ng = ng + 1
                    tabTies(ng - 1) += 1
                    Do Until tab(0)(j) <> tab(0)(j - 1)
                        tabTies(ng - 1) += 1
                        j = j + 1
                        If j > tablen - 1 Then Exit Do
                    Loop
                End If
            Loop Until j >= tablen - 1

            ReDim Preserve tabTies(0 To ng - 1)

            T = 0.0
            For j = 0 To ng - 1
                ' Sums t(t^2 - 1) over the tie runs; e.g. values 1,2,2,3 have one run of 2, giving
                ' 6, divided by N^3 - N = 60, so H is divided by 0.9.
                T += CDbl(tabTies(j)) * (CDbl(tabTies(j)) * tabTies(j) - 1)
            Next j
            T /= CDbl(tablen) * tablen * tablen - tablen
            T = 1 - T
            Hc = Hc / T
        End If

        'report results if necessary
        If chkSummaryStat.Checked Then
            ' Column headings come from a tab-separated resource string, one column per heading.
            Dim reporthead As List(Of String) = New List(Of String)(Split(mainres.GetString("test.kw.stat"), vbTab))
            df_stat = New DataFrame
            For Each h As String In reporthead
                df_stat.AddColumn(New DataColumn(h, GetType(String)))
            Next
            Dim content As List(Of String) = New List(Of String)
            For i As Integer = 0 To lscol.Count - 1
                ' Groups with no numeric data are left out of the summary table.
                If grpcount(i) <> 0 Then
                    content.Add(grpcount(i).ToString())
                    content.Add(Format(StatsFunctions.NaNMean(lscol(i)), m_NumericFormat))
                    content.Add(Format(CenterSpace.NMath.Core.NMathFunctions.NaNMedian(lscol(i).ToDoubleVector), m_NumericFormat))
                    content.Add(Format(StatsFunctions.NaNStandardDeviation(lscol(i)), m_NumericFormat))
                    content.Add(Format(grpRank(i) / grpcount(i), m_NumericFormat))
                    content.Add(Format(grpRank(i), m_NumericFormat))
                    df_stat.AddRow(lscol(i).Label.Trim(), content.ToArray())
                    content.Clear()
                End If
            Next
            'add table report
            lsdf.Add(df_stat)

            If CType(cboReport.SelectedItem, Output).Statut <> OutputStatut.IsNothing Then
                report &= vbNewLine & vbNewLine & mainres.GetString("test.head.14") & vbNewLine & GetFormattedData(df_stat, , , True, False, False)
            End If
        End If

        'Report results
        df_stat = New DataFrame
        df_stat.AddColumn(New DataColumn("variable", GetType(String)))
        ListEntry = New List(Of String)(Split(mainres.GetString("test.kw"), vbNewLine))

        'distribution definition
        SM = New ChiSquareDistribution(lscol.Count - 1 - NbNoDataGroup)
        ' The confidence level is a percent, e.g. 95 gives alpha 0.05.
        alpha = 1.0 - CDbl(txtCI.Value) / 100.0

        df_stat.AddRow(ListEntry(0), tablen.ToString())
        df_stat.AddRow(ListEntry(1), mainres.GetString("test.hypothesis.two.sided"))
        df_stat.AddRow(ListEntry(2), mainres.GetString("test.approx.chi2"))
        df_stat.AddRow(ListEntry(3), Format(Hc, m_NumericFormat))
        df_stat.AddRow(ListEntry(4), (lscol.Count - 1 - NbNoDataGroup).ToString())

        ' Upper-tail p-value; for H=2.4 with one degree of freedom it is about 0.12.
        pvalue = SM.CDF(Hc)
        pvalue = 1.0 - pvalue

        ' When the p-value exceeds alpha, the row below uses the alternative-reject text and adds
        ' a comment with the level.
        reject = pvalue > alpha

        df_stat.AddRow(ListEntry(5), Format(pvalue, m_NumericFormat))
        df_stat.AddRow(ListEntry(6), FormatNumber(alpha, 2))
        ' Critical value of H at this level, e.g. about 5.99 for two degrees of freedom at alpha
        ' 0.05.
        df_stat.AddRow(ListEntry(7), Format(SM.InverseCDF(1 - alpha), m_NumericFormat))

        If reject Then
            df_stat.AddRow(ListEntry(8), mainres.GetString("test.hypothesis.alternative.reject"))
            df_stat.AddRow("", mainres.GetString("test.comment.6").Replace("\n", vbNewLine) & FormatPercent(alpha, 0) & mainres.GetString("test.level"))
        Else
            df_stat.AddRow(ListEntry(8), mainres.GetString("test.hypothesis.alternative.accept"))
        End If
        df_stat.AddRow("", "")
        'add table report
        lsdf.Add(df_stat)

        If CType(cboReport.SelectedItem, Output).Statut <> OutputStatut.IsNothing Then
            ' Report text is only built when a report destination is selected; the table is added
            ' to lsdf either way.
            report &= vbNewLine & mainres.GetString("test.head.15") & IIf(chkTies.Checked, " (" & mainres.GetString("out.correction.ties.yes") & ")", "").ToString().ToLower & vbNewLine & GetFormattedData(df_stat, , , True, False, True)
        End If

        Return report
    End Function

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim numericFormat = txtNumericFormat.Text.Trim()
        Try
            ' Formatting a sample number checks the format; an invalid one throws and falls back
            ' to F4.
            lblNumericFormat.Text = 123.456789.ToString(numericFormat)
        Catch ex As Exception
            numericFormat = "F4"
        Finally
            ' Runs in both cases so the format used by the statistics always matches the last
            ' valid, or fallback, value.
            m_NumericFormat = numericFormat
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As System.Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the typed text on closing the drop-down so KruskalWallis reads the current
        ' confidence level from Value.
        Me.txtCI.UpdateValueWithCurrentText()
    End Sub

    Public Sub New(ByVal _df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Load reads these two fields, so they must be set before the form is shown.
        m_DataFrame = _df
        m_Columns = _columns

    End Sub
End Class
