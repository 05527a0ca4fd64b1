' Runs a one-sample Kolmogorov–Smirnov goodness-of-fit test of each selected data-frame column
' against a chosen probability distribution, then sends the results to report, grid and chart
' outputs. Load fills the variable list from the data frame, fills the distribution combo with one
' CommonDist per enum value (Normal preselected), and sets up the output combos. Changing the
' distribution rebuilds the parameter editors under the m_Exit guard, and later user edits are
' written back into the selected CommonDist. OK checks the inputs, builds a string DataFrame with
' one row per column, optionally draws charts, passes the frame to SetOutput, and then closes the
' form.
Imports System.Math
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win

Imports NMathFunctions = CenterSpace.NMath.Functions


Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports CenterSpace.NMath.Matrix
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports CenterSpace.NMath.Stats.Transforms
Imports System.Collections.Generic
Imports System.ComponentModel

Public Class xfrmParametricOneKSTest

#Region " Code généré par le Concepteur Windows Form "

    ''' <summary>
    ''' Column i of df is paired with entry i - 1 of _columns when the variable list is filled in
    ''' Load.
    ''' </summary>
    Public Sub New(ByVal df As DataFrame, ByVal _columns As Columns)
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        m_DataFrame = df
        m_Columns = _columns
    End Sub

#End Region


#Region " Private members "

    ''' <summary>
    ''' ReportWindow and GridWindow are passed to SetOutput, and ChartList is passed to
    ''' ChartTools.ChartDraw; ShowErrorList becomes True when the test fails on any column and is
    ''' never reset here.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartList As List(Of frmChart) = New List(Of frmChart)
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean

    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Starts from OptionData.NumericFormat; txtNumericFormat_TextChanged replaces it, falling back
    ''' to "F4" when the typed format is rejected.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Set while cboDistribution_SelectedIndexChanged resets the parameter editors, so their
    ''' ValueChanged handler ignores those programmatic changes.
    ''' </summary>
    Private m_Exit As Boolean
    Private m_Columns As Columns

#End Region

#Region " Methods "

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' At least one variable must be selected; the dialog stays open otherwise.
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Exit Sub
        End If

        Dim ChartAllowed = chkBoxPlot.Checked OrElse _
            chkHistogram.Checked OrElse _
            chkHistogramCurve.Checked
        Dim MakeChart = ChartAllowed

        ' With no report, no grid and no chart there is nothing to produce, so a warning is logged
        ' and the dialog cancels.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso _
            CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso _
            Not MakeChart Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") + Me.Text + mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If
        ' Builds the distribution from the combo's current first two parameters; a third parameter
        ' is never passed. When the result is Nothing, the dialog stays open on the options tab.
        Dim d As CommonDist = CType(cboDistribution.SelectedItem, CommonDist)
        Dim dist As ProbabilityDistribution = d.Distribution(d.Params(0), d.Params(1), Nothing)
        If dist Is Nothing Then
            tabOptions.SelectedTab = tbpOptions
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor


            ' The title is two blank lines followed by the test.head.05 text, in which every "X"
            ' is replaced by the distribution's display text.
            Dim Title As String = vbNewLine + vbNewLine
            Dim NewFrame = New DataFrame

            ' Header cells come from the tab-separated ks.one resource. Cells 1 and 2 take the
            ' parameter labels without colons, so "Mean:" becomes "Mean". For a one-parameter
            ' distribution, cell 2 is removed so the header width matches the shorter rows built
            ' below.
            Dim head As List(Of String) = _
                New List(Of String)(Split(mainres.GetString("ks.one"), vbTab))
            Title = Title + mainres.GetString("test.head.05")
            Title = Title.Replace("X", d.Text) + vbNewLine
            head(1) = d.Labels(0).Replace(":", "")

            If d.Labels.Count = 1 Then
                head.RemoveAt(2)
            Else
                head(2) = d.Labels(1).Replace(":", "")
            End If

            ' Every column is typed String because each cell is formatted before it is stored.
            For Each col As String In head
                NewFrame.AddColumn(New DataColumn(col, GetType(System.String)))
            Next

            Dim cols As New List(Of IDFColumn)
            Dim kstest As New OneSampleKSTest
            Dim Ligne As New List(Of String)

            ' Each item's Tag holds the DFColumn stored in Load.
            For Each lvstitem As UltraListViewItem In Me.lvwVariables.SelectedItems
                Dim Col As DFColumn = CType(lvstitem.Tag, DFColumn)

                ' The column is queued for charting before the test runs, so it is charted even if
                ' its test throws.
                If MakeChart Then
                    cols.Add(Col)
                End If
                Try
                    ' Each column gets its own distribution, built from d(0, Col) and d(1, Col),
                    ' which are also the parameter values written to its row.
                    dist = d.Distribution(d(0, Col), d(1, Col), Nothing)
                    ' The significance level is 1 - CI/100, so a txtCI value of 95 gives 0.05.
                    kstest = New OneSampleKSTest(Col, dist, 1 - CDbl(txtCI.Value) / 100)
                    ' The cell order is N, the parameter(s), critical value, alpha, statistic, P
                    ' and decision; it must match the header order set above. Alpha is written
                    ' with ToString rather than the numeric format.
                    Ligne.Clear()
                    Ligne.Add(kstest.N.ToString)
                    Ligne.Add(Format(d(0, Col), m_NumericFormat))
                    If d.Labels.Count > 1 Then Ligne.Add(Format(d(1, Col), m_NumericFormat))
                    Ligne.Add(Format(kstest.CriticalValue, m_NumericFormat))
                    Ligne.Add((1 - CDbl(txtCI.Value) / 100).ToString)
                    Ligne.Add(Format(kstest.Statistic, m_NumericFormat))
                    Ligne.Add(Format(kstest.P, m_NumericFormat))
                    Ligne.Add(NullHypothesis(kstest.Reject))
                    NewFrame.AddRow(Col.Name, Ligne.ToArray)
                    Ligne.Clear()
                Catch ex As InvalidArgumentException
                    WriteLogMessages(ex, TraceEventType.Warning, Col.Name, False, CommonSound.newerror, True)
                    ShowErrorList = True
                Catch ex As Exception
                    WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                    ShowErrorList = True
                End Try
            Next

            If MakeChart Then
                ' Charts every queued column using the chart-type, orientation and missing-value
                ' checkboxes.
                Call ChartTools.ChartDraw(cols, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95)
            End If

            ' Hands the finished frame and title to whichever report and grid outputs were chosen.
            SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, NewFrame, Title, Me.Text, Nothing, Nothing, False)

            Me.Cursor = Cursors.Default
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

    Private Sub frmParametricOneKSTest_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.m_loading = False
    End Sub

    ''' <summary>
    ''' Cancelling suppresses the built-in help mode and opens a topic named after the form with
    ''' every "frm" removed, so a Name of frmAbc gives Abc.htm.
    ''' </summary>
    Private Sub frmParametricOneKSTest_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmParametricOneKSTest_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled stops the F1 request from reaching the parent control.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmParametricOneKSTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.cboDistribution.DisplayMember = "Text"

        ' Data-frame column 0 is skipped, so a frame with 4 columns lists 3 variables. The first
        ' variable is then preselected.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwVariables.Items.Add("")
            item.Appearance.Image = ColumnGetImage(Me.m_Columns(i - 1))
            item.Value = m_DataFrame(i).Label
            item.Tag = m_DataFrame(i)
        Next
        If lvwVariables.Items.Count > 0 Then lvwVariables.SelectedItems.Add(lvwVariables.Items(0))

        ' Setting SelectedIndex for Normal raises SelectedIndexChanged, which builds the parameter
        ' editors before the form is shown.
        For Each numDist As CommonDist.ProbaDistribution In System.Enum.GetValues(GetType(CommonDist.ProbaDistribution))
            Dim i As Integer = cboDistribution.Items.Add(New CommonDist(CType(numDist, CommonDist.ProbaDistribution)))
            If numDist = CommonDist.ProbaDistribution.Normal Then
                cboDistribution.SelectedIndex = i
            End If
        Next

        ' The confidence level is limited to 0–100; the two False flags sit in the include-min and
        ' include-max positions used for the parameter editors.
        Call InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' If the output combos cannot be initialised, the dialog closes immediately.
        If Not InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()

        ' Assigning the text raises TextChanged, which validates the format and previews it.
        txtNumericFormat.Text = m_NumericFormat

        ' Chart options stay disabled until a chart checkbox is ticked.
        SetGroupBox(grpOption, False)
    End Sub

    Private Sub txtNumericFormat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim format As String = txtNumericFormat.Text.Trim

        Try
            ' Formatting a sample number tests the format string; an invalid one throws, leaves
            ' the preview unchanged and falls back to "F4". Either way the result is saved to
            ' StatsSettings.
            lblNumericFormat.Text = 123.456789.ToString(format)
        Catch ex As Exception
            format = "F4"
        Finally
            Me.m_NumericFormat = format
            StatsSettings.NumericFormat = m_NumericFormat
        End Try

    End Sub

    Private Sub cboDistribution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDistribution.SelectedIndexChanged
        m_Exit = True

        Dim distribution As CommonDist = CType(cboDistribution.SelectedItem, CommonDist)

        ' Labels.Count decides how many of the three editors are shown; the first is always used.
        ' Each editor gets its type, error fallback, allowed interval and current value from the
        ' distribution.
        lblParam0.Text = distribution.Labels(0)
        txtParam0.DataType = distribution.DataTypes(0)
        txtParam0.ErrorInfo.ValueOnError = distribution.Params(0)
        InitializeNumericEdit(txtParam0, distribution.Intervals(0).MinValue, distribution.Intervals(0).MaxValue, distribution.Intervals(0).IncludeMin, distribution.Intervals(0).IncludeMax, distribution.Labels(0))
        txtParam0.Value = distribution.Params(0)

        If distribution.Labels.Count > 1 Then
            lblParam1.Text = distribution.Labels(1)
            txtParam1.Visible = True
            txtParam1.DataType = distribution.DataTypes(1)
            txtParam1.ErrorInfo.ValueOnError = distribution.Params(1)
            InitializeNumericEdit(txtParam1, distribution.Intervals(1).MinValue, distribution.Intervals(1).MaxValue, distribution.Intervals(1).IncludeMin, distribution.Intervals(1).IncludeMax, distribution.Labels(1))
            txtParam1.Value = distribution.Params(1)

            If distribution.Labels.Count > 2 Then
                lblParam2.Text = distribution.Labels(2)
                txtParam2.Visible = True
                txtParam2.DataType = distribution.DataTypes(2)
                txtParam2.ErrorInfo.ValueOnError = distribution.Params(2)
                InitializeNumericEdit(txtParam2, distribution.Intervals(2).MinValue, distribution.Intervals(2).MaxValue, distribution.Intervals(2).IncludeMin, distribution.Intervals(2).IncludeMax, distribution.Labels(2))
                txtParam2.Value = distribution.Params(2)

            Else
                lblParam2.Text = ""
                txtParam2.Visible = False

            End If
        Else
            lblParam1.Text = ""
            txtParam1.Visible = False
            lblParam2.Text = ""
            txtParam2.Visible = False

        End If

        distribution = Nothing
        m_Exit = False

    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed, _
                                                                                                                            txtParam0.DropDownClosed, _
                                                                                                                            txtParam1.DropDownClosed, _
                                                                                                                            txtParam2.DropDownClosed
        ' Commits the typed text as soon as the dropdown closes, so Value is current before OK
        ' reads it.
        With CType(sender, C1NumericEdit)
            .UpdateValueWithCurrentText()
        End With

    End Sub

    Private Sub txtParam0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParam0.ValueChanged, _
                                                                                               txtParam1.ValueChanged, _
                                                                                               txtParam2.ValueChanged
        If m_Exit Then Exit Sub
        If cboDistribution.SelectedItem Is Nothing Then Exit Sub

        Dim distribution As CommonDist = CType(cboDistribution.SelectedItem, CommonDist)

        ' The edit is stored in the CommonDist instance held by the combo, so it persists when the
        ' user switches distributions and comes back. It is also flagged as no longer the default.
        If sender Is txtParam0 Then
            distribution.Params(0) = txtParam0.Value
            distribution.IsDefaultParams(0) = False
        End If
        If sender Is txtParam1 Then
            distribution.Params(1) = txtParam1.Value
            distribution.IsDefaultParams(1) = False
        End If
        If sender Is txtParam2 Then
            distribution.Params(2) = txtParam2.Value
            distribution.IsDefaultParams(2) = False
        End If

        distribution = Nothing

    End Sub

    Private Sub chkHistogram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBoxPlot.CheckedChanged, _
                                                                                                                chkHistogramCurve.CheckedChanged, _
                                                                                                                chkHistogram.CheckedChanged
        ' The option group is enabled exactly when at least one of the three chart checkboxes is
        ' ticked.
        SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)

    End Sub

#End Region

End Class
