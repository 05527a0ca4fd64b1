' A dialog that runs two-sample F tests comparing two standard deviations, from one of three
' sources: two levels of a factor applied to chosen columns, every pairing of columns from two
' lists, or typed summary values. The constructor stores the data frame and column list, and Load
' fills the three column lists and the factor combo from them. Choosing a factor fills the two
' level combos from a per-column cache. OK validates the selection, builds a string-typed result
' frame whose headers come from a tab-separated resource, and adds one row per test through
' ttReport. It can also draw charts, sends the frame to the chosen report and grid outputs, and
' then closes. The header list and the values ttReport appends must stay aligned in count and
' order, including the five optional long-output columns.
Imports System.ComponentModel
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports FarPoint.Win.Spread

Public Class frmParametricFTest

#Region "Variable"
    Public ReportWindow As frmReport
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True by ttReport whenever a test throws; nothing shown here resets it.
    ''' </summary>
    Public ShowErrorList As Boolean

    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Per-column caches of level items, one for each level combo, so the two combos never share
    ''' item instances. Load seeds every column key with Nothing, which marks levels not yet built
    ''' and lets cboFactor_ValueChanged index without a missing-key error.
    ''' </summary>
    Private m_dic1 As New Dictionary(Of DFColumn, Infragistics.Win.ValueListItem())
    Private m_dic2 As New Dictionary(Of DFColumn, Infragistics.Win.ValueListItem())

    Private m_loading As Boolean = True
    ''' <summary>
    ''' Starts from the application option and is replaced whenever txtNumericFormat changes;
    ''' ttReport formats every numeric cell with it.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat

    Private m_Columns As Columns
#End Region

#Region "Main function"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Validation depends on the active explorer group: Factor mode needs at least one column,
        ' a factor and two different level indexes. With a one-level factor, both combos sit at
        ' index 0, so the run is rejected here.
        If exbData.Groups("Factor").Selected = True Then
            If lvwData.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + ControlChars.NewLine + ControlChars.NewLine + _
                       lvwData.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            Else
                If cboFactor.SelectedIndex = -1 Then
                    MsgBox(mainres.GetString("stat.select") + ControlChars.NewLine + ControlChars.NewLine + _
                           grpFactor.Text + " = ?", MsgBoxStyle.Information)
                    cboFactor.Focus()
                    Exit Sub
                End If
                If cboLevel1.SelectedIndex = cboLevel2.SelectedIndex Then
                    MsgBox(mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                    cboLevel1.Focus()
                    Exit Sub
                End If
            End If
        ElseIf exbData.Groups("Column").Selected = True Then
            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + ControlChars.NewLine + ControlChars.NewLine + _
                       lvwData2.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If
            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + ControlChars.NewLine + ControlChars.NewLine + _
                       lvwData1.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If
        End If

        ' If neither the grid nor the report has a destination, no result could be shown, so a
        ' warning is logged and the dialog is cancelled before any test runs.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso _
           CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            ' Report heading: two blank lines, the text for the chosen hypothesis direction, then
            ' a newline; it is passed to SetOutput along with the frame.
            Dim SpecificHead As String = ControlChars.NewLine + ControlChars.NewLine
            Dim mydf As New DataFrame
            ' Index 6 is the confidence-interval header, whose "X" becomes the level, e.g. txtCI =
            ' 95 gives FormatPercent(0.95, 0) = "95%". Without long output, entries 7 to 11 are
            ' removed, matching the five values ttReport skips, so the resource must supply 15
            ' headers.
            Dim Heads As List(Of String) = Split(mainres.GetString("test.f"), ControlChars.Tab).ToList

            Select Case CInt(cboHypothesisType.SelectedItem.DataValue)
                Case HypothesisType.Left
                    SpecificHead = SpecificHead + mainres.GetString("test.head.04.ls")
                Case HypothesisType.Right
                    SpecificHead = SpecificHead + mainres.GetString("test.head.04.rs")
                Case HypothesisType.TwoSided
                    SpecificHead = SpecificHead + mainres.GetString("test.head.04.ts")
            End Select
            SpecificHead = SpecificHead + ControlChars.NewLine
            Heads(6) = Heads(6).Replace("X", FormatPercent(CDbl(txtCI.Value) / 100, 0))
            If chkLongOutput.Checked = False Then
                Heads.RemoveRange(7, 5)
            End If
            For Each mycol As String In Heads
                mydf.AddColumn(New Data.DataColumn(mycol, GetType(String)))
            Next
            Dim IncludeGraphics As Boolean
            ' Charts are drawn only when at least one chart type is ticked; otherwise the chart
            ' lists below are never filled.
            If chkBoxPlot.Checked = True OrElse chkHistogram.Checked = True OrElse chkHistogramCurve.Checked = True Then
                IncludeGraphics = True
            End If

            If exbData.Groups("Factor").Selected = True Then
                '1 ajoute un facteur
                Dim ListColumn As New Dictionary(Of IDFColumn, List(Of IDFColumn))
                Dim _ObjFactor As Factor = CType(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor()
                Dim _LevelAll() As Subset = Subset.GetGroupings(_ObjFactor)
                ' The selected level's display text is looked up in Levels, and that position
                ' indexes the groupings, so GetGroupings must return subsets in the same order as
                ' Levels.
                Dim _Level1 As Subset = _LevelAll(Array.IndexOf(_ObjFactor.Levels, cboLevel1.SelectedItem.DisplayText))
                Dim _Level2 As Subset = _LevelAll(Array.IndexOf(_ObjFactor.Levels, cboLevel2.SelectedItem.DisplayText))
                For Each myitem As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData.SelectedItems
                    Dim mycol As DFColumn = myitem.Tag
                    ' Each selected column is split into the rows belonging to each level. The
                    ' "Name-Level" labels name the report row in ttReport, and they are
                    ' overwritten with bare level text only afterwards, for the chart legends.
                    Dim mysubcol1 As DFColumn = mycol.SubColumn(_Level1)
                    Dim mysubcol2 As DFColumn = mycol.SubColumn(_Level2)
                    mysubcol1.Label = mycol.Name & "-" & cboLevel1.SelectedItem.ToString
                    mysubcol2.Label = mycol.Name & "-" & cboLevel2.SelectedItem.ToString
                    ttReport(mydf, mysubcol1, mysubcol2)

                    If IncludeGraphics = True Then
                        Dim list As New List(Of IDFColumn)
                        mysubcol1.Label = cboLevel1.SelectedItem.DisplayText
                        mysubcol2.Label = cboLevel2.SelectedItem.DisplayText
                        list.Add(mysubcol1)
                        list.Add(mysubcol2)
                        ListColumn.Add(mycol, list)
                    End If
                Next
                If IncludeGraphics = True Then
                    ' One chart set per selected column, keyed by the parent column, with the
                    ' factor's label passed for the axis or title.
                    ChartTools.ChartDraw(ListColumn, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, _
                              chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing, CType(cboFactor.SelectedItem.DataValue, DFColumn).Label, 0)
                End If
            ElseIf exbData.Groups("Column").Selected = True Then
                ' Column mode tests the full cross product: 2 columns picked in lvwData1 and 3 in
                ' lvwData2 give 6 rows. If the same column is picked on both sides, ttReport adds
                ' no row, but the pair is still queued for charting.
                Dim ListColumns As New List(Of List(Of IDFColumn))
                For Each myitem1 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData1.SelectedItems
                    Dim mycol1 As DFColumn = myitem1.Tag
                    For Each myitem2 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData2.SelectedItems
                        Dim mycol2 As DFColumn = myitem2.Tag
                        ttReport(mydf, mycol1, mycol2)
                        If IncludeGraphics = True Then
                            Dim list As New List(Of IDFColumn)
                            list.Add(mycol1)
                            list.Add(mycol2)
                            ListColumns.Add(list)
                        End If
                    Next
                Next
                If IncludeGraphics = True Then
                    ChartTools.ChartDraw(ListColumns, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, _
                              chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing)
                End If
            ElseIf exbData.Groups("Data").Selected = True Then
                ' Summary mode adds a single row, built from the typed sizes and deviations and
                ' named "Ratio".
                ttReport(mydf)
            End If
            ' Blank header for the row-name column, which holds the test names.
            mydf.RowKeyHeader = ""
            SetOutput(cboReport.SelectedItem, cboGrid.SelectedItem, _
                            ReportWindow, GridWindow, mydf, SpecificHead, Me.Text, Nothing, Nothing, False)
            Cursor = Cursors.Default
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Any failure while building or sending results cancels the dialog and is logged as an
            ' error; Finally closes the form on both paths.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try
    End Sub
#End Region

#Region "Modeless"
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'change la valeur de retour
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmParametricFTest_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub
    Private Sub frmParametricFTest_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmParametricFTest_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmParametricFTest_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Frame column 0 is skipped, and frame column i pairs with m_Columns(i - 1). For a frame
        ' with 4 columns, list items are made for frame columns 1 to 3 with images from Columns
        ' entries 0 to 2.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim myitem As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwData.Items.Add("")
            myitem.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            myitem.Value = m_DataFrame(i).Label
            myitem.Tag = m_DataFrame(i)
            myitem = Nothing

            Dim myitem2 As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwData2.Items.Add("")
            myitem2.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            myitem2.Value = m_DataFrame(i).Label
            myitem2.Tag = m_DataFrame(i)
            myitem2 = Nothing

            Dim myitem1 As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwData1.Items.Add("")
            myitem1.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            myitem1.Value = m_DataFrame(i).Label
            myitem1.Tag = m_DataFrame(i)
            myitem1 = Nothing

            ' The factor item's data value is the DFColumn itself, which OK and
            ' cboFactor_ValueChanged read back. Both level caches get an empty slot for it.
            cboFactor.Items.Add(m_DataFrame(i), m_Columns(i - 1).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            m_dic1.Add(m_DataFrame(i), Nothing)
            m_dic2.Add(m_DataFrame(i), Nothing)
        Next
        ' Every hypothesis type is offered, with two-sided preselected; OK and ttReport read the
        ' choice through DataValue.
        For Each item As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            Dim myitem As Infragistics.Win.ValueListItem = cboHypothesisType.Items.Add(item, Hypothesis(item))
            If item = HypothesisType.TwoSided Then
                cboHypothesisType.SelectedItem = myitem
            End If
        Next

        ' Sample sizes must be at least 2, so each sample keeps at least one degree of freedom.
        InitializeNumericEdit(txtSampleSize1, 2, Integer.MaxValue, True, False, grpData1.Text + " " + lblSampleSize.Text)
        InitializeNumericEdit(txtSampleSize2, 2, Integer.MaxValue, True, False, grpData2.Text + " " + lblSampleSize.Text)

        InitializeNumericEdit(txtStdDeviation1, 0, Double.PositiveInfinity, False, _
                                False, grpData1.Text + " " + lblStdDeviation.Text)
        InitializeNumericEdit(txtSampleStdDeviation2, 0, Double.PositiveInfinity, False, _
                                False, grpData2.Text + " " + lblStdDeviation.Text)

        ' Confidence level in percent from 0 to 100; ttReport turns it into alpha = 1 - CI/100.
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' If the output combos cannot be set up, the dialog closes at once.
        If InitializeOutputCombo(cboReport, cboGrid) = False Then
            Me.Close()
        End If
        txtNumericFormat.Text = m_NumericFormat
        exbData.ShowDefaultContextMenu = False
        lvwData.MainColumn.Text = lvwData.Text
        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text

        SetGroupBox(grpOption, False)
    End Sub
#End Region

#Region "Subroutine"
    ''' <summary>
    ''' Runs one F test and appends one row to df, named after the pair or "Ratio". With no columns,
    ''' the test is built from the typed summary values; otherwise from the two columns. Returns
    ''' True when a row was added and False when it was skipped or failed. For example, CI = 95
    ''' gives a significance level of 0.05.
    ''' </summary>
    Private Function ttReport(ByVal df As DataFrame,
                              Optional ByVal item1 As DFColumn = Nothing,
                              Optional ByVal item2 As DFColumn = Nothing) As Boolean
        Dim TestName As String = "Ratio"
        Try
            Dim test As New TwoSampleFTest
            Dim _newLine As New List(Of String)
            If item1 Is Nothing Then
                test = New TwoSampleFTest(CDbl(txtStdDeviation1.Value), _
                                        CInt(txtSampleSize1.Value), _
                                        CDbl(txtSampleStdDeviation2.Value), _
                                        CInt(txtSampleSize2.Value), _
                                        1 - CDbl(txtCI.Value) / 100, _
                                        CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType))
            Else
                ' Testing a column against itself is skipped quietly: no row is added and nothing
                ' is logged.
                If item1 Is item2 Then Return False
                test = New TwoSampleFTest(CType(item1, IDFColumn), _
                    CType(item2, IDFColumn), _
                    1 - CDbl(txtCI.Value) / 100, _
                    CType(cboHypothesisType.SelectedItem.DataValue, HypothesisType))
                TestName = item1.Label.Trim + " / " + item2.Label.Trim
            End If

            ' Append order must match the header order built in OK_Button_Click: sizes,
            ' deviations, degrees of freedom, interval, the optional five, then statistic, p-value
            ' and decision.
            _newLine.Add(test.N1.ToString)
            _newLine.Add(test.N2.ToString)
            _newLine.Add(Format(test.S1, m_NumericFormat))
            _newLine.Add(Format(test.S2, m_NumericFormat))
            _newLine.Add(test.DegreesOfFreedom1.ToString)
            _newLine.Add(test.DegreesOfFreedom2.ToString)
            _newLine.Add("[" & Format(test.LowerConfidenceLimit, m_NumericFormat) & "; " & Format(test.UpperConfidenceLimit, m_NumericFormat) & "]")
            If chkLongOutput.Checked = True Then
                ' Ratio of sample variances, e.g. S1 = 2 and S2 = 1 give 4.
                _newLine.Add(Format((test.S1 / test.S2) ^ 2, m_NumericFormat))
                _newLine.Add(Format(test.LeftCriticalValue, m_NumericFormat))
                _newLine.Add(Format(test.RightCriticalValue, m_NumericFormat))
                _newLine.Add(Format(test.LeftProbability, m_NumericFormat))
                _newLine.Add(Format(test.RightProbability, m_NumericFormat))
            End If
            _newLine.Add(Format(test.Statistic, m_NumericFormat))
            _newLine.Add(Format(test.P, m_NumericFormat))
            ' NullHypothesis turns the reject flag into the decision text for the last column.
            _newLine.Add(NullHypothesis(test.Reject))
            df.AddRow(TestName, _newLine.ToArray)
            _newLine.Clear()

            Return True
        Catch ex As InvalidArgumentException
            WriteLogMessages(ex, TraceEventType.Warning, TestName, False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False
        End Try
    End Function
    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        ' The format is checked by applying it to a sample number, e.g. "N2" previews 123.46. A
        ' format that throws falls back to "F4". Either way, the result is also written to the
        ' shared StatsSettings.
        Dim SchemaNFI As String = txtNumericFormat.Text.Trim
        Try
            lblNumericFormat.Text = 123.456789.ToString(SchemaNFI)
        Catch ex As Exception
            SchemaNFI = "F4"
        Finally
            m_NumericFormat = SchemaNFI
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub
    ''' <summary>
    ''' Level items are built on the first selection of a factor and cached, so later selections
    ''' reuse the same arrays. The defaults pick the first and second levels so a valid pair is
    ''' ready at once.
    ''' </summary>
    Private Sub cboFactor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFactor.ValueChanged
        Try
            Dim mydfc As DFColumn = CType(cboFactor.SelectedItem.DataValue, DFColumn)
            cboLevel1.Items.Clear()
            cboLevel2.Items.Clear()
            If m_dic1(mydfc) Is Nothing Then
                Cursor = Cursors.WaitCursor
                Dim list1 As New List(Of Infragistics.Win.ValueListItem)
                Dim list2 As New List(Of Infragistics.Win.ValueListItem)
                For Each obj As Object In mydfc.GetFactor.Levels
                    list1.Add(New Infragistics.Win.ValueListItem(mydfc, obj.ToString))
                    list2.Add(New Infragistics.Win.ValueListItem(mydfc, obj.ToString))
                Next
                m_dic1(mydfc) = list1.ToArray
                m_dic2(mydfc) = list2.ToArray
                Cursor = Cursors.Default
                ' On the first build, a factor with no levels leaves both combos empty. On later
                ' visits the cached empty arrays add nothing, and the Count guards skip selection.
                If m_dic1(mydfc).Length = 0 Then Exit Sub
            End If
            cboLevel1.Items.AddRange(m_dic1(mydfc))
            cboLevel2.Items.AddRange(m_dic2(mydfc))
            If cboLevel1.Items.Count > 0 Then
                cboLevel1.SelectedIndex = 0
                cboLevel2.SelectedIndex = 0
            End If
            If cboLevel2.Items.Count > 1 Then
                cboLevel2.SelectedIndex = 1
            End If
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub
    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed, txtSampleStdDeviation2.DropDownClosed, txtStdDeviation1.DropDownClosed, txtSampleSize2.DropDownClosed, txtSampleSize1.DropDownClosed
        ' Commits the typed text to Value when the dropdown closes, so OK and ttReport read what
        ' the user entered.
        CType(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()
    End Sub
    Private Sub exbData_SelectedGroupChanging(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.CancelableGroupEventArgs) Handles exbData.SelectedGroupChanging
        ' The typed summary inputs are enabled only when the group being switched to is "Data",
        ' since the other modes take values from columns.
        txtSampleSize1.Enabled = e.Group.Key = "Data"
        txtStdDeviation1.Enabled = e.Group.Key = "Data"
        txtSampleSize2.Enabled = e.Group.Key = "Data"
        txtSampleStdDeviation2.Enabled = e.Group.Key = "Data"
    End Sub
    Private Sub chkHistogram_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkHistogramCurve.CheckedChanged, chkHistogram.CheckedChanged, chkBoxPlot.CheckedChanged
        ' The chart options group is enabled only while at least one chart type is ticked.
        SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub
#End Region

#Region "Sub New"
    ''' <summary>
    ''' Load reads both stored arguments, so they must be set here before the form is shown.
    ''' </summary>
    Sub New(ByVal df As DataFrame, ByVal _columns As Columns)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        m_DataFrame = df
        m_Columns = _columns

        If CurrentLanguage = Language.French Then
            ' Widens the hypothesis dropdown for the French interface text.
            cboHypothesisType.DropDownListWidth = 104
        End If
    End Sub
#End Region


End Class
