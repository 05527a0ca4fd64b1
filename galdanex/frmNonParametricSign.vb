' Runs a sign test on paired numeric columns and sends the result table to the report and grid
' outputs chosen in the dialog. On load, every data-frame column except the first is listed in
' three list views, the factor combo and two level caches. OK checks the current mode: "Column"
' pairs each selected column in one list with each selected column in the other, and "Factor"
' splits each selected column by two levels of a factor column. Each pair goes through Sign, which
' appends its rows to one shared result frame, and that frame is then passed to SetOutput.
#Region "Imports"
Imports System.Text
Imports FarPoint.Win.Spread
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Shared
Imports NMathStats = CenterSpace.NMath.Stats

#End Region

Public Class frmNonParametricSign

#Region "variables"
    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean
    ''' <summary>
    ''' Frame column i is shown with the icon and label of spread column i-1 in m_Columns, so the
    ''' two collections must stay aligned.
    ''' </summary>
    Dim m_DataFrame As NMathStats.DataFrame
    ''' <summary>
    ''' Level items for each factor column, filled the first time that column is picked. The value
    ''' stays Nothing until then, so later picks reuse the arrays.
    ''' </summary>
    Dim m_dic1 As New Dictionary(Of NMathStats.DFColumn, ValueListItem())
    ''' <summary>
    ''' A second set of item objects for cboLevel2, so the two level combos never share items.
    ''' </summary>
    Dim m_dic2 As New Dictionary(Of NMathStats.DFColumn, ValueListItem())
    ''' <summary>
    ''' Starts True and is cleared each time the form is activated.
    ''' </summary>
    Dim m_loading As Boolean = True
    ''' <summary>
    ''' Format used for p and statistic values. txtNumericFormat replaces it as the user types.
    ''' </summary>
    Dim m_NumericFormat As String = OptionData.NumericFormat
    Dim m_Columns As FarPoint.Win.Spread.Columns
#End Region

#Region "form"
    Public Sub New(ByVal _df As NMathStats.DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()


        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_DataFrame = _df
        m_Columns = _columns
        ' The French hypothesis labels need a wider drop-down list.
        If CurrentLanguage = Language.French Then cboAlternativeHypothesis.DropDownListWidth = 104
    End Sub

    Private Sub frmNonParametricSign_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmNonParametricSign_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering its built-in help mode. The topic file is the
        ' form name without "frm", for example "NonParametricSign.htm".
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmNonParametricSign_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmNonParametricSign_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Starts at 1, so frame column 0 is never offered. Dictionary.Add throws if the same
        ' column object appears twice.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim itemx As UltraListViewItem = lvwData.Items.Add("")
            itemx.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            itemx.Value = m_DataFrame.Item(i).Label
            itemx.Tag = m_DataFrame.Item(i)
            itemx = Nothing

            Dim item1 As UltraListViewItem = Me.lvwData2.Items.Add("")
            item1.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item1.Value = m_DataFrame.Item(i).Label
            item1.Tag = m_DataFrame.Item(i)
            item1 = Nothing

            Dim item2 As UltraListViewItem = Me.lvwData1.Items.Add("")
            item2.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item2.Value = m_DataFrame.Item(i).Label
            item2.Tag = m_DataFrame.Item(i)
            item2 = Nothing

            ' The factor combo shows the spread column label, while the list views show the frame
            ' column label.
            Me.cboFactor.Items.Add(m_DataFrame.Item(i), m_Columns(i - 1).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))

            m_dic1.Add(m_DataFrame.Item(i), Nothing)
            m_dic2.Add(m_DataFrame.Item(i), Nothing)
        Next

        Dim myItem As ValueListItem
        ' One item per hypothesis type, with the two-sided one preselected.
        For Each value As NMathStats.HypothesisType In [Enum].GetValues(GetType(NMathStats.HypothesisType))
            myItem = cboAlternativeHypothesis.Items.Add(value, Hypothesis(value))
            If value = NMathStats.HypothesisType.Two Then cboAlternativeHypothesis.SelectedItem = myItem
        Next

        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' If no output target can be set up, the dialog closes itself.
        If Not InitializeOutputCombo(cboReport, cboGrid) Then
            Me.Close()
        End If
        Me.txtNumericFormat.Text = m_NumericFormat

        exbData.ShowDefaultContextMenu = False
        lvwData.MainColumn.Text = lvwData.Text
        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If exbData.SelectedGroup.Key = "Column" Then
            If Me.lvwData2.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & Me.lvwData2.MainColumn.Text & " = ?",
                    MsgBoxStyle.Information)
                Me.lvwData2.Focus()
                Exit Sub
            End If

            If Me.lvwData1.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & Me.lvwData1.MainColumn.Text & " = ?",
                    MsgBoxStyle.Information)
                Me.lvwData1.Focus()
                Exit Sub
            End If
        ElseIf exbData.SelectedGroup.Key = "Factor" Then
            If Me.lvwData.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & Me.lvwData.MainColumn.Text & " = ?",
                    MsgBoxStyle.Information)
                Me.lvwData.Focus()
                Exit Sub
            End If

            If Me.cboFactor.SelectedIndex = -1 Then
                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & Me.grpFactor.Text & " = ?",
                    MsgBoxStyle.Information)
                Me.cboFactor.Focus()
                Exit Sub
            End If

            ' Also catches a factor with no levels, because both indexes are then -1.
            If Me.cboLevel1.SelectedIndex = Me.cboLevel2.SelectedIndex Then
                MsgBox(mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                Me.cboLevel1.Focus()
                Exit Sub
            End If
        End If


        ' With neither a grid nor a report chosen, a warning is logged and the dialog closes as if
        ' cancelled.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, , True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The title records whether the continuity correction applied. It is only "yes" when the
        ' exact test is off, because Sign uses the correction only in its normal branch.
        Dim testtitle As String = vbCrLf & vbCrLf
        Dim df As New NMathStats.DataFrame

        df.AddColumn(New System.Data.DataColumn("variable", GetType(String)))
        testtitle += mainres.GetString("test.head.11")

        If chkContinuity.Checked AndAlso Not chkExact.Checked Then
            testtitle += vbCrLf & mainres.GetString("out.correction.continuity.yes") & vbCrLf
        Else
            testtitle += vbCrLf & mainres.GetString("out.correction.continuity.no") & vbCrLf
        End If

        Try
            If exbData.SelectedGroup.Key = "Column" Then
                ' Runs every combination of the two selections; two columns in one list and three
                ' in the other give six tests.
                For Each item1 As UltraListViewItem In Me.lvwData1.SelectedItems
                    For Each item2 As UltraListViewItem In Me.lvwData2.SelectedItems
                        Sign(df, CType(item1.Tag, NMathStats.DFColumn), CType(item2.Tag, NMathStats.DFColumn))
                    Next
                Next
            ElseIf exbData.SelectedGroup.Key = "Factor" Then
                ' Groupings are indexed in the same order as factor.Levels, so each chosen level's
                ' position in Levels selects its subset.
                Dim factor As NMathStats.Factor = CType(cboFactor.SelectedItem.DataValue, NMathStats.DFColumn).GetFactor()
                Dim groupings() As NMathStats.Subset = NMathStats.Subset.GetGroupings(factor)

                Dim subset1 As NMathStats.Subset = groupings(Array.IndexOf(factor.Levels, cboLevel1.SelectedItem.DisplayText))
                Dim subset2 As NMathStats.Subset = groupings(Array.IndexOf(factor.Levels, cboLevel2.SelectedItem.DisplayText))

                Dim c1, c2, c3 As NMathStats.DFColumn
                For Each item1 As UltraListViewItem In Me.lvwData.SelectedItems
                    c1 = CType(item1.Tag, NMathStats.DFColumn)
                    c2 = c1.SubColumn(subset1)
                    c3 = c1.SubColumn(subset2)
                    ' Sub-column labels join the column name and level, for example "Weight-A",
                    ' and become the pair caption in Sign.
                    c2.Label = c1.Name & "-" & cboLevel1.SelectedItem.DisplayText
                    c3.Label = c1.Name & "-" & cboLevel2.SelectedItem.DisplayText
                    Sign(df, c2, c3)
                Next

            End If
            df.RowKeyHeader = ""

        Catch ex As Exception
            galdanex.WriteLogMessages(ex, TraceEventType.Error, , , CommonSound.newerror, True)
            Me.ShowErrorList = True
        End Try

        SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, df, testtitle, Me.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


#End Region

#Region "options"
    ''' <summary>
    ''' Appends one block of rows for the pair to df. It returns False, leaving df unchanged, when
    ''' the lengths differ; it also returns False after logging an exception, in which case rows may
    ''' already have been added.
    ''' </summary>
    Private Function Sign(ByVal df As NMathStats.DataFrame, ByVal item1 As NMathStats.DFColumn, ByVal item2 As NMathStats.DFColumn) As Boolean

        Dim erreur As Boolean
        Try

            If item1.Count <> item2.Count Then
                WriteLogMessages(New Exception(mainres.GetString("error.sample1.sample2")),
                                 TraceEventType.Warning, item1.Label.Trim & " = " & item1.Count & " ; " &
                                    item2.Label.Trim & " = " & item2.Count, , CommonSound.newerror, True)
                Return False
            End If

            Dim n_plus, n_moins, egal, n As Integer
            Dim p, vobs As Double

            For i = 0 To item1.Count - 1
                ' A row where either value is not numeric is dropped from all counts rather than
                ' treated as a tie.
                If IsNumeric(item1.Item(i)) And IsNumeric(item2.Item(i)) Then

                    ' For example, 5.2 against 3.1 gives sign 1 and counts as a plus.
                    Select Case Math.Sign(CDbl(item1.Item(i)) - CDbl(item2.Item(i)))
                        Case -1 : n_moins += 1
                        Case 0 : egal += 1
                        Case 1 : n_plus += 1
                    End Select
                End If
            Next

            ' Ties are left out of n.
            n = n_moins + n_plus

            ' After this swap n_moins is never smaller than n_plus, and the columns swap with the
            ' counts. For example, 7 plus and 3 minus for A-B becomes 3 plus and 7 minus, reported
            ' as "B - A".
            If n_moins < n_plus Then
                Dim t As NMathStats.DFColumn = item1
                item1 = item2 : item2 = t
                Dim m As Integer = n_moins
                n_moins = n_plus : n_plus = m
            End If

            ' Row captions come from the lines of the "test.sign" resource, and indexes 0 to 8 are
            ' used below.
            Dim r As New List(Of String)(Split(mainres.GetString("test.sign"), vbCrLf))

            ' The field holds a confidence percent, so 95 gives alpha 0.05.
            Dim alpha As Double = 1 - CDbl(Me.txtCI.Value) / 100

            df.AddRow("", item1.Label.Trim & " - " & item2.Label.Trim)

            Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, NMathStats.HypothesisType)
                Case NMathStats.HypothesisType.Less : df.AddRow(r.Item(0), mainres.GetString("test.hypothesis.left.sided"))
                Case NMathStats.HypothesisType.Greater : df.AddRow(r.Item(0), mainres.GetString("test.hypothesis.right.sided"))
                Case NMathStats.HypothesisType.Two : df.AddRow(r.Item(0), mainres.GetString("test.hypothesis.two.sided"))
            End Select

            df.AddRow(r.Item(1), n_plus)
            df.AddRow(r.Item(2), n_moins)
            df.AddRow(r.Item(3), egal)

            If chkExact.Checked Then
                Dim binomialDistribution As New NMathStats.BinomialDistribution(n, 0.5)
                ' n - n_moins equals n_plus, the smaller count after the swap. The p value is P(X
                ' <= n_plus) for Binomial(n, 0.5). For example, n = 10 and n_plus = 2 give 56/1024
                ' ≈ 0.0547, and the two-sided case doubles this to ≈ 0.109.
                df.AddRow(r.Item(4), n - n_moins)
                p = binomialDistribution.CDF(CDbl(n - n_moins))
                df.AddRow(r.Item(5), mainres.GetString("test.exact"))
                Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, NMathStats.HypothesisType)
                    ' A p value at or below alpha marks rejection, for every hypothesis type.
                    Case NMathStats.HypothesisType.Two : p = 2 * p : erreur = Not (p > alpha)
                    Case NMathStats.HypothesisType.Greater : erreur = Not (p > alpha)
                    Case NMathStats.HypothesisType.Less : erreur = Not (p > alpha)
                End Select
            Else
                Dim standardNormalDistribution As New CenterSpace.NMath.Stats.NormalDistribution(0.0, 1.0)
                ' This is a normal approximation with mean n/2 and variance n/4, and IIf returns
                ' Object, hence CDbl. For example, 8 minus and 2 plus with the correction give -(8
                ' - 0.5 - 5) / √2.5 ≈ -1.581.
                vobs = -(Math.Max(n_moins, n_plus) - CDbl(IIf(chkContinuity.Checked, 0.5, 0)) - 0.5 * (n_plus + n_moins)) / Math.Sqrt((n_plus + n_moins) * 0.5 * 0.5)
                Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, NMathStats.HypothesisType)
                    ' For vobs ≈ -1.581, the two-sided p ≈ 2 × 0.057 ≈ 0.114. "Less" uses the
                    ' lower tail at vobs (≈ 0.057), and "Greater" uses the upper tail (≈ 0.943).
                    Case NMathStats.HypothesisType.Two : p = standardNormalDistribution.CDF(-Math.Abs(vobs)) : p = 2 * p : erreur = Not (p > alpha)
                    Case NMathStats.HypothesisType.Greater : p = standardNormalDistribution.CDF(-vobs) : erreur = Not (p > alpha)
                    Case NMathStats.HypothesisType.Less : p = standardNormalDistribution.CDF(vobs) : erreur = Not (p > alpha)
                End Select

                df.AddRow(r.Item(4), Format(vobs, m_NumericFormat))
                df.AddRow(r.Item(5), mainres.GetString("test.approx.normal"))
            End If

            df.AddRow(r.Item(6), Format(p, m_NumericFormat))
            ' Alpha is always shown with two decimals, whatever numeric format the user chose.
            df.AddRow(r.Item(7), FormatNumber(alpha, 2))

            If erreur Then
                df.AddRow(r.Item(8), mainres.GetString("test.hypothesis.reject"))
            Else
                df.AddRow(r.Item(8), mainres.GetString("test.hypothesis.accept"))
                ' The conclusion line appears only when H0 is kept, with alpha as a whole percent
                ' such as "5%".
                df.AddRow("", mainres.GetString("test.sign.conclusion") & FormatPercent(alpha, 0) & mainres.GetString("test.level"))

            End If

            Return True

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , , CommonSound.newerror, True)
            Me.ShowErrorList = True
            Return False
        End Try

    End Function

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged

        Dim _format As String = Me.txtNumericFormat.Text.Trim

        Try
            ' The format is tested on a sample number. When ToString throws, the preview keeps its
            ' old text and F4 is stored instead.
            Me.lblNumericFormat.Text = CDbl(123.456789).ToString(_format)
        Catch ex As Exception
            _format = "F4"
        Finally
            m_NumericFormat = _format
            ' The format is also written to StatsSettings.NumericFormat, not just to this form.
            NMathStats.StatsSettings.NumericFormat = m_NumericFormat
        End Try

    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the value picked from the drop-down, so txtCI.Value is current when OK reads it.
        Me.txtCI.UpdateValueWithCurrentText()
    End Sub

    Private Sub cboFactor_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFactor.ValueChanged
        Try
            Dim dfc As NMathStats.DFColumn = CType(Me.cboFactor.SelectedItem.DataValue, NMathStats.DFColumn)

            Me.cboLevel1.Items.Clear()
            Me.cboLevel2.Items.Clear()

            If m_dic1(dfc) Is Nothing Then

                Me.Cursor = Cursors.WaitCursor

                Dim itemslvl1 As New List(Of ValueListItem)
                Dim itemslvl2 As New List(Of ValueListItem)

                For Each level In dfc.GetFactor.Levels

                    ' Each item's data value is the factor column and its display text is the
                    ' level. OK finds the subset by that text.
                    itemslvl1.Add(New ValueListItem(dfc, level.ToString))
                    itemslvl2.Add(New ValueListItem(dfc, level.ToString))

                Next

                m_dic1(dfc) = itemslvl1.ToArray
                m_dic2(dfc) = itemslvl2.ToArray

                Me.Cursor = Cursors.Default

                ' A factor with no levels leaves both level combos empty, which OK then rejects as
                ' identical levels.
                If m_dic1(dfc).Length = 0 Then Exit Sub

            End If

            Me.cboLevel1.Items.AddRange(m_dic1(dfc))
            Me.cboLevel2.Items.AddRange(m_dic2(dfc))

            ' Both assignments belong to the If. With at least two levels the default pair is the
            ' first and second level; with a single level both combos stay on it.
            If Me.cboLevel1.Items.Count > 0 Then Me.cboLevel1.SelectedIndex = 0 : Me.cboLevel2.SelectedIndex = 0
            If Me.cboLevel2.Items.Count > 1 Then Me.cboLevel2.SelectedIndex = 1

        Catch ex As Exception
            galdanex.WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
        End Try

    End Sub

#End Region

#Region "options tabPage"
    Private Sub chkExact_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExact.CheckedChanged
        ' The exact binomial branch ignores the continuity correction, so the option is greyed out
        ' while it is selected.
        chkContinuity.Enabled = Not chkExact.Checked
    End Sub

#End Region

End Class
