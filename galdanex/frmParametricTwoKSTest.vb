' Runs a two-sample Kolmogorov–Smirnov test on columns of a data frame and sends a table of
' results to the chosen report and grid outputs, with optional box plots or histograms. The
' constructor stores the frame and its column list, and Load fills three list views and the factor
' combo from them. In "Factor" mode each selected column is split into two subsets by two levels
' of a chosen factor. In "Column" mode every column in one list is paired with every column in the
' other. OK_Button_Click checks the inputs, calls ttReport once per pair to add a row, passes the
' table to VST.SetOutput and closes the form.
Imports CenterSpace.NMath.Matrix
Imports CenterSpace.NMath.Stats
Imports CenterSpace.NMath.Core
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinListView
Imports System.ComponentModel
Imports C1.Win.C1Input
Imports FarPoint.Win.Spread

Public Class frmParametricTwoKSTest

#Region "Declaration"

    ''' <summary>
    ''' Passed together with GridWindow to VST.SetOutput when the results are written.
    ''' </summary>
    Public ReportWindow As frmReport

    ''' <summary>
    ''' Passed to ChartTools.ChartDraw on every run that draws charts.
    ''' </summary>
    Public ChartList As New List(Of frmChart)

    Public GridWindow As frmGrid

    ''' <summary>
    ''' Set to True by ttReport whenever a test fails; this form never resets it or reads it.
    ''' </summary>
    Public ShowErrorList As Boolean

    Private m_DataFrame As DataFrame

    ''' <summary>
    ''' Cache of level items for each factor column. Load seeds every column with Nothing so that
    ''' cboFactor_ValueChanged can index it without a missing key and can tell which factors still
    ''' need their items built.
    ''' </summary>
    Private m_dic1 As New Dictionary(Of DFColumn, Infragistics.Win.ValueListItem())

    ''' <summary>
    ''' A second set of items for cboLevel2, so the two level combos never share the same item
    ''' objects.
    ''' </summary>
    Private m_dic2 As New Dictionary(Of DFColumn, Infragistics.Win.ValueListItem())

    ''' <summary>
    ''' Set to False on the first Activated event; nothing else in this form reads it.
    ''' </summary>
    Private m_loading As Boolean = True

    ''' <summary>
    ''' Starts from OptionData and is replaced whenever txtNumericFormat changes.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat

    Private m_Columns As Columns

#End Region

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Which inputs are required depends on the explorer bar group that is selected.
        If exbData.SelectedGroup.Key = "Factor" Then

            If lvwData.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + lvwData.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If

            If cboFactor.SelectedIndex = -1 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + grpFactor.Text + " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Exit Sub
            End If

            ' Both level combos are filled from the same levels in the same order, so equal
            ' indexes mean the same level.
            If cboLevel1.SelectedIndex = cboLevel2.SelectedIndex Then
                MsgBox(mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                cboLevel1.Focus()
                Exit Sub
            End If

        ElseIf exbData.SelectedGroup.Key = "Column" Then

            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + lvwData2.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If

            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + lvwData1.MainColumn.Text + " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If
        End If

        Dim ChartDraw As Boolean = (chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)

        ' With no grid, no report and no chart there is nothing to produce, so a warning is logged
        ' and the dialog is cancelled.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso Not ChartDraw Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") + Me.Text + mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim strHead As String = vbCrLf & vbCrLf

            Dim ttDataFrame As New DataFrame

            ' The resource holds tab-separated column headers. Their order must match the seven
            ' values that ttReport adds to each row.
            Dim ary As New List(Of String)(Split(mainres.GetString("ks.two"), vbTab))

            strHead = strHead + mainres.GetString("test.head.06") + vbCrLf

            For Each s As String In ary
                ttDataFrame.AddColumn(New DataColumn(s, GetType(String)))
            Next

            If exbData.SelectedGroup.Key = "Factor" Then

                Dim dic As New Dictionary(Of IDFColumn, List(Of IDFColumn))

                Dim _f As Factor = CType(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor

                Dim group As Subset() = Subset.GetGroupings(_f)

                ' A subset is found by the level's position in _f.Levels. If the display text is
                ' not found, IndexOf returns -1 and the exception goes to the Catch below.
                Dim sub1 As Subset = group(Array.IndexOf(_f.Levels, cboLevel1.SelectedItem.DisplayText))

                Dim sub2 As Subset = group(Array.IndexOf(_f.Levels, cboLevel2.SelectedItem.DisplayText))

                For Each item As UltraListViewItem In lvwData.SelectedItems

                    Dim Column = CType(item.Tag, DFColumn)

                    Dim Column1 = CType(Column.SubColumn(sub1), DFColumn)

                    Dim Column2 = CType(Column.SubColumn(sub2), DFColumn)

                    ' The long labels make report rows read like "Height-A : Height-B".
                    Column1.Label = Column.Name + "-" + cboLevel1.SelectedItem.DisplayText

                    Column2.Label = Column.Name + "-" + cboLevel2.SelectedItem.DisplayText

                    ttReport(ttDataFrame, Column1, Column2)

                    If ChartDraw Then
                        Dim lstCol As New List(Of IDFColumn)
                        ' The labels are shortened to the level names only after ttReport has run,
                        ' so the chart legends show levels and the report keeps the full names.
                        Column1.Label = cboLevel1.SelectedItem.DisplayText
                        Column2.Label = cboLevel2.SelectedItem.DisplayText
                        lstCol.Add(Column1)
                        lstCol.Add(Column2)
                        dic.Add(Column, lstCol)
                    End If

                Next

                If ChartDraw Then
                    ChartTools.ChartDraw(dic, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing, CType(cboFactor.SelectedItem.DataValue, DFColumn).Label, 0)
                End If

            ElseIf exbData.SelectedGroup.Key = "Column" Then

                Dim lstDic As New List(Of List(Of IDFColumn))

                ' The lists are crossed: with 2 columns in lvwData1 and 3 in lvwData2, six tests
                ' run. A pair that holds the same column twice gets no report row but is still
                ' added to the charts.
                For Each item1 As UltraListViewItem In lvwData1.SelectedItems

                    Dim Column1 = CType(item1.Tag, DFColumn)

                    For Each item2 As UltraListViewItem In lvwData2.SelectedItems

                        Dim Column2 = CType(item2.Tag, DFColumn)

                        ttReport(ttDataFrame, Column1, Column2)

                        If ChartDraw Then
                            Dim lstCol As New List(Of IDFColumn)
                            lstCol.Add(Column1)
                            lstCol.Add(Column2)
                            lstDic.Add(lstCol)
                        End If

                    Next

                Next

                If ChartDraw Then
                    ChartTools.ChartDraw(lstDic, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing)
                End If

            End If

            ' Leaves the header of the row-key column blank.
            ttDataFrame.RowKeyHeader = ""

            VST.SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, ttDataFrame, strHead, Me.Text, Nothing, Nothing, False)

            Me.Cursor = Cursors.Default

            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            Me.DialogResult = DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' The form closes on both success and error; DialogResult tells the caller which one
            ' happened.
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmParametricTwoKSTest_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmParametricTwoKSTest_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The topic comes from the form name: "frmParametricTwoKSTest" gives
        ' "ParametricTwoKSTest.htm". Cancel and Handled stop the default help.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmParametricTwoKSTest_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmParametricTwoKSTest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Starts at 1, so frame column 0 is never listed. m_Columns is offset by one, so
        ' m_Columns(i - 1) describes Item(i), and it needs at least Cols - 1 entries.
        For i As Integer = 1 To m_DataFrame.Cols - 1

            Dim item = lvwData.Items.Add("")
            item.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item.Value = m_DataFrame.Item(i).Label
            item.Tag = m_DataFrame.Item(i)
            item = Nothing

            Dim item2 = lvwData2.Items.Add("")
            item2.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item2.Value = m_DataFrame.Item(i).Label
            item2.Tag = m_DataFrame.Item(i)
            item2 = Nothing

            Dim item1 = lvwData1.Items.Add("")
            item1.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item1.Value = m_DataFrame.Item(i).Label
            item1.Tag = m_DataFrame.Item(i)
            item1 = Nothing

            ' The item's data value is the DFColumn itself, which cboFactor_ValueChanged and
            ' OK_Button_Click cast back.
            cboFactor.Items.Add(m_DataFrame.Item(i), m_Columns(i - 1).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            m_dic1.Add(m_DataFrame.Item(i), Nothing)
            m_dic2.Add(m_DataFrame.Item(i), Nothing)

        Next

        ' The confidence level is entered as a percentage from 0 to 100.
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        If Not InitializeOutputCombo(cboReport, cboGrid) Then
            Me.Close()
        End If

        txtNumericFormat.Text = m_NumericFormat

        exbData.ShowDefaultContextMenu = False

        lvwData.MainColumn.Text = lvwData.Text
        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text
        ' The options group stays disabled until a chart type is checked.
        SetGroupBox(grpOption, False)

    End Sub

    ''' <summary>
    ''' Runs one test and appends one row to df. It returns False when the pair is skipped or the
    ''' test fails, and True otherwise.
    ''' </summary>
    Private Function ttReport(ByVal df As DataFrame, ByVal item1 As DFColumn, ByVal item2 As DFColumn) As Boolean

        Try

            Dim test1 As New TwoSampleKSTest

            Dim ttDataFrame As New List(Of String)

            ' A reference comparison, so a column paired with itself produces no row.
            If item1 Is item2 Then Return False

            ' The third argument is the significance level: a confidence of 95 gives 1 - 0.95 =
            ' 0.05.
            test1 = New TwoSampleKSTest(item1, item2, 1 - CType(txtCI.Value, Double) / 100)

            'GENERATE THE REPORT

            ttDataFrame.Add(test1.N1.ToString)
            ' The values go in this order: N1, N2, critical value, confidence as a fraction,
            ' statistic, p-value and decision.
            ttDataFrame.Add(test1.N2.ToString)
            ttDataFrame.Add(Format(test1.CriticalValue, m_NumericFormat))
            ttDataFrame.Add((CType(txtCI.Value, Double) / 100).ToString)
            ttDataFrame.Add(Format(test1.Statistic, m_NumericFormat))
            ttDataFrame.Add(Format(test1.P, m_NumericFormat))
            ttDataFrame.Add(NullHypothesis(test1.Reject))

            df.AddRow(item1.Label.Trim + " : " + item2.Label.Trim, ttDataFrame.ToArray)
            ttDataFrame.Clear()

            Return True

        Catch ex As InvalidArgumentException
            ' Both kinds of failure are logged and reported as False, so the caller goes on to the
            ' next pair. Invalid arguments are logged as warnings with the pair's names, and other
            ' errors as errors.
            WriteLogMessages(ex, TraceEventType.Warning, item1.Name + " : " + item2.Name, False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False
        End Try

    End Function

    Private Sub txtNumericFormat_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNumericFormat.TextChanged

        Dim numFormat As String = txtNumericFormat.Text.Trim

        Try
            ' Tries the pattern on a sample number. For example, "F2" shows 123.46.
            lblNumericFormat.Text = 123.456789.ToString(numFormat)
        Catch ex As Exception
            ' An invalid pattern falls back to "F4", and the label keeps its previous text.
            numFormat = "F4"
        Finally
            ' Runs in every case, so the form and the shared StatsSettings always hold the last
            ' accepted format.
            m_NumericFormat = numFormat
            StatsSettings.NumericFormat = m_NumericFormat
        End Try

    End Sub

    Private Sub txtAlpha_DropDownClosed(sender As System.Object, e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed
        ' Commits the text chosen in the drop-down so that txtCI.Value is up to date when ttReport
        ' reads it.
        txtCI.UpdateValueWithCurrentText()
    End Sub

    Private Sub cboFactor_ValueChanged(sender As System.Object, e As System.EventArgs) Handles cboFactor.ValueChanged

        Try

            Dim Column As DFColumn = CType(cboFactor.SelectedItem.DataValue, DFColumn)

            cboLevel1.Items.Clear()

            cboLevel2.Items.Clear()

            ' Builds the level items the first time a factor is chosen. Later choices reuse the
            ' cached arrays.
            If m_dic1(Column) Is Nothing Then

                Me.Cursor = Cursors.WaitCursor

                Dim lst1 As New List(Of Infragistics.Win.ValueListItem)

                Dim lst2 As New List(Of Infragistics.Win.ValueListItem)

                For Each _loc In Column.GetFactor.Levels

                    Dim item As String = _loc.ToString

                    lst1.Add(New Infragistics.Win.ValueListItem(Column, item))

                    lst2.Add(New Infragistics.Win.ValueListItem(Column, item))

                Next

                m_dic1(Column) = lst1.ToArray

                m_dic2(Column) = lst2.ToArray

                Me.Cursor = Cursors.Default

                ' A factor with no levels leaves both level combos empty. The empty arrays stay
                ' cached, so the factor is not rebuilt next time.
                If m_dic1(Column).Length = 0 Then Exit Sub

            End If

            cboLevel1.Items.AddRange(m_dic1(Column))

            cboLevel2.Items.AddRange(m_dic2(Column))

            ' Both combos start on the first level, and the second moves to the next level if
            ' there is one. With a single level both stay on index 0, and OK then reports that the
            ' samples are the same.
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

    Private Sub chkHistogram_CheckedChanged(sender As Object, e As EventArgs) Handles chkHistogram.CheckedChanged, chkHistogramCurve.CheckedChanged, chkBoxPlot.CheckedChanged
        ' The chart options are enabled only while at least one chart type is checked.
        SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub


    ''' <summary>
    ''' Load reads df and _columns, so both must be set before the form is shown.
    ''' </summary>
    Public Sub New(ByVal df As DataFrame, ByVal _columns As Columns)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_DataFrame = df

        m_Columns = _columns

    End Sub

End Class
