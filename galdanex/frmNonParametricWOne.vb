' Runs a one-sample signed-rank test of a hypothesized median on each selected data-frame column
' and sends the results to the chosen report and/or grid. The constructor stores the data frame,
' its spreadsheet columns and the numeric format. Load fills the variable list, the
' alternative-hypothesis combo, the numeric editors and the output combos. On OK, each column's
' differences from the median are split into absolute value and sign, sorted and ranked, and
' reduced to a normal-approximation statistic with a p-value and critical value, appended as rows
' to one shared output frame. A failing column is logged and sets ShowErrorList instead of
' stopping the loop.
#Region " Imports "

Imports System.ComponentModel

Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats

Imports C1.Win.C1Input

#End Region

Public Class frmNonParametricWOne

#Region " Variables "

    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True whenever a column is skipped or throws during OK, so the caller can tell that
    ''' warnings were logged.
    ''' </summary>
    Public ShowErrorList As Boolean

    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Set True in the constructor and False on the first Activated; nothing shown reads it.
    ''' </summary>
    Private m_loading As Boolean
    ''' <summary>
    ''' Format string applied to every numeric result row; the constructor seeds it from the
    ''' options, and txtNumericFormat_TextChanged overwrites it.
    ''' </summary>
    Private m_NumericFormat As String
    ''' <summary>
    ''' Spreadsheet columns lying one position behind the data-frame columns: data column c takes
    ''' its icon from m_Columns(c - 1).
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

#End Region

#Region " Buttons "

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Exit Sub
        End If

        ' With neither a grid nor a report target there is nowhere to write results, so the dialog
        ' logs a warning and closes as cancelled.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim vst_data As DataFrame
        Dim Data As Double()()
        Dim title As String = vbCrLf & vbCrLf

        vst_data = New DataFrame
        vst_data.AddColumn(New System.Data.DataColumn("variable", GetType(String)))

        ' Values 1, 0 and 2 select the left-sided, right-sided and two-sided headings; the same
        ' mapping chooses the p-value formula further down.
        Select Case CInt(cboAlternativeHypothesis.SelectedItem.DataValue)
            Case 1 : title &= mainres.GetString("test.head.07.ls")
            Case 0 : title &= mainres.GetString("test.head.07.rs")
            Case 2 : title &= mainres.GetString("test.head.07.ts")
        End Select

        ' The heading text carries an "X" placeholder that becomes the hypothesized median typed
        ' by the user.
        title = title.Replace("X", CType(txtHypMedian, C1TextBox).Value.ToString) & vbCrLf

        ' The resource string holds one row label per line, and indexes 0 to 9 are used below, so
        ' it needs at least ten lines.
        Dim mesuresName As New List(Of String)(Split(mainres.GetString("test.wone"), vbCrLf))

        Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem
        Dim col As DFColumn
        For Each item In lvwVariables.SelectedItems
            col = CType(item.Tag, DFColumn)
            Try
                Dim k As Integer = 0
                Dim n As Double = 0, i As Double = 0, Z As Double = 0, P As Double = 0

                Dim alpha As Double
                Dim nd As CenterSpace.NMath.Stats.NormalDistribution

                Dim rejected As Boolean = False
                Dim hypothesis As String, h As String = "", testText As String = ""

                ' The confidence level is a percentage, so 95 gives alpha = 1 - 95 / 100 = 0.05.
                alpha = 1.0 - CDbl(CType(txtCI, C1TextBox).Value) / 100.0
                nd = New NormalDistribution(0, 1)

                ' Row 0 holds |value - median|, row 1 its sign (-1, 0 or +1), and row 2 receives
                ' the ranks. All three start sized from StatsFunctions.NaNCount(col) and are
                ' trimmed to the count k after the loop.
                ReDim Data(2)
                ReDim Data(0)(StatsFunctions.NaNCount(col) - 1)
                ReDim Data(1)(StatsFunctions.NaNCount(col) - 1)
                ReDim Data(2)(StatsFunctions.NaNCount(col) - 1)
                For Each value As Object In col
                    ' Non-numeric cells are skipped, so k counts only the values actually stored.
                    ' A value equal to the median keeps sign 0: it adds nothing to Z but still
                    ' adds its squared rank to i.
                    If IsNumeric(value) Then
                        n = CDbl(value)
                        n -= CDbl(CType(txtHypMedian, C1TextBox).Value)
                        Data(0)(k) = Math.Abs(n)
                        Data(1)(k) = Math.Sign(n)
                        k += 1
                    End If
                Next
                ' With fewer than two usable values the column is reported as an empty sample and
                ' skipped; its rows are never written.
                If k < 2 Then
                    WriteLogMessages(New Exception(mainres.GetString("out.sample.empty")), TraceEventType.Warning, col.Name, False, CommonSound.newerror, True)
                    Me.ShowErrorList = True
                    Continue For
                End If
                ReDim Preserve Data(0)(k - 1)
                ReDim Preserve Data(1)(k - 1)
                ReDim Preserve Data(2)(k - 1)
                ' Sorting on row 0 reorders all rows together by absolute difference so that
                ' SortMatrixRank can fill row 2 with ranks. A False result from either call skips
                ' the column.
                If Not SortMatrix(Data, 0) Then
                    ShowErrorList = True
                    Continue For
                End If
                If Not SortMatrixRank(Data, 0, 2) Then
                    ShowErrorList = True
                    Continue For
                End If

                hypothesis = "median `" & col.Name & "´ = " & CType(txtHypMedian, C1TextBox).Value.ToString

                Z = 0 : i = 0
                ' Z is the signed rank sum and i the sum of squared ranks. With ranks 1, 2, 3 and
                ' signs +1, -1, +1: Z = 1 - 2 + 3 = 2 and i = 1 + 4 + 9 = 14, so the statistic Z /
                ' Sqrt(i) is about 0.53.
                For s As Integer = 0 To k - 1
                    Z += Data(1)(s) * Data(2)(s)
                    i += Data(2)(s) * Data(2)(s)
                Next

                vst_data.AddRow("", New Object() {col.Name})
                vst_data.AddRow(mesuresName(0), New Object() {k.ToString})
                ' The median row is computed from the raw column, not from the differences.
                vst_data.AddRow(mesuresName(1), New Object() {Format(NMathFunctions.NaNMedian(col.ToDoubleVector), m_NumericFormat)})
                vst_data.AddRow(mesuresName(2), New Object() {Format(Z / k, m_NumericFormat)})

                vst_data.AddRow(mesuresName(3), New Object() {Format(Z, m_NumericFormat)})
                vst_data.AddRow(mesuresName(4), New Object() {Format(Z / Math.Sqrt(i), m_NumericFormat)})
                vst_data.AddRow(mesuresName(5), New Object() {mainres.GetString("test.approx.normal")})

                h = "median `" & col.Name & "´"
                n = Z / Math.Sqrt(i)
                ' P is taken from the standard normal CDF: CDF(n) for the left-sided case, CDF(-n)
                ' for the right-sided case, and 2 * CDF(-|n|) for the two-sided case. For n =
                ' 0.53, the two-sided P is about 0.60.
                Select Case CInt(cboAlternativeHypothesis.SelectedItem.DataValue)
                    Case 1
                        P = nd.CDF(n)
                        rejected = P > alpha
                        h &= " < "
                        testText = mainres.GetString("test.mean.less")
                    Case 0
                        P = nd.CDF(-n)
                        rejected = P > alpha
                        h &= " > "
                        testText = mainres.GetString("test.mean.greater")
                    Case 2
                        P = nd.CDF(-Math.Abs(n))
                        P = 2.0 * P
                        rejected = P > alpha
                        h &= " <> "
                        testText = mainres.GetString("test.mean.different")
                End Select
                vst_data.AddRow(mesuresName(6), New Object() {Format(P, m_NumericFormat)})
                vst_data.AddRow(mesuresName(7), New Object() {FormatNumber(alpha, 2)})
                ' The critical value splits alpha across both tails only for the two-sided case.
                ' With alpha 0.05 this gives about 1.96 two-sided and about 1.645 one-sided.
                If CInt(cboAlternativeHypothesis.SelectedItem.DataValue) = HypothesisType.TwoSided Then
                    n = nd.InverseCDF(1 - alpha / 2)
                Else
                    n = nd.InverseCDF(1 - alpha)
                End If
                vst_data.AddRow(mesuresName(8), New Object() {Format(n, m_NumericFormat)})

                h &= CType(txtHypMedian, C1TextBox).Value.ToString
                If rejected Then
                    vst_data.AddRow(mesuresName(9), New Object() {mainres.GetString("test.hypothesis.alternative.reject")})
                Else
                    vst_data.AddRow(mesuresName(9), New Object() {mainres.GetString("test.hypothesis.alternative.accept")})
                    ' In the resource text, \n becomes a line break, \h the test wording and \0
                    ' the column name; the alpha percentage and the level text are then appended.
                    vst_data.AddRow("", New Object() {mainres.GetString("test.comment.5").Replace("\n", vbCrLf).Replace("\h", testText).Replace("\0", col.Name) & FormatPercent(alpha, 0) & mainres.GetString("test.level")})
                    vst_data.AddRow("", New Object() {mainres.GetString("test.comment.another") & _
                    hypothesis & " vs " & vbCrLf & _
                    h & _
                    mainres.GetString("test.comment.another.2") & _
                    Val(alpha).ToString})
                End If

                vst_data.AddRow("", New Object() {""})
            Catch ex As CenterSpace.NMath.Core.InvalidArgumentException
                WriteLogMessages(ex, TraceEventType.Warning, col.Name, False, CommonSound.newerror, True)
                Me.ShowErrorList = True
            Catch ex As Exception
                WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                Me.ShowErrorList = True
            End Try
        Next

        ' Every column's rows go out in one call, after the loop, in the single frame vst_data.
        SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, _
                  vst_data, title, Me.Text, Nothing, Nothing, True)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region " Form "

    Public Sub New(ByVal _df As CenterSpace.NMath.Stats.DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)
        m_loading = True
        ' The format is read before InitializeComponent so that it is available when Load copies
        ' it into txtNumericFormat.
        m_NumericFormat = VST.OptionData.NumericFormat

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_DataFrame = _df
        m_Columns = _columns
        If VST.CurrentLanguage = Language.French Then
            cboAlternativeHypothesis.DropDownListWidth = 104
        End If
    End Sub

#Region " HelpKey "


    ''' <summary>
    ''' Marking the event handled stops the default help processing; the topic name is the form name
    ''' without "frm", plus ".htm".
    ''' </summary>
    Private Sub frmNonParametricWOne_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True

        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Cancelling the event suppresses the standard help-button behaviour, so only the topic page
    ''' opens.
    ''' </summary>
    Private Sub frmNonParametricWOne_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True

        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

#End Region

    Private Sub frmNonParametricWOne_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim col As Integer = 1
        Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem
        ' Column 0 of the data frame is never listed; each item keeps its DFColumn in Tag, which
        ' OK reads back.
        For col = 1 To m_DataFrame.Cols - 1
            item = lvwVariables.Items.Add("")
            item.Appearance.Image = VST.ColumnGetImage(m_Columns(col - 1))
            item.Value = m_DataFrame(col).Label
            item.Tag = m_DataFrame(col)
            item = Nothing
        Next
        If lvwVariables.Items.Count > 0 Then
            lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        End If

        ' One entry is added per HypothesisType value, and the two-sided one is preselected.
        For Each _type As HypothesisType In System.Enum.GetValues(GetType(HypothesisType))
            Dim result As Infragistics.Win.ValueListItem = cboAlternativeHypothesis.Items.Add(_type, Hypothesis(_type))
            If _type = HypothesisType.TwoSided Then
                cboAlternativeHypothesis.SelectedItem = result
            End If
        Next

        VST.InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        VST.InitializeNumericEdit(txtHypMedian, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblHypMean.Text)

        ' If the output combos cannot be initialized, the dialog closes at once.
        If VST.InitializeOutputCombo(cboReport, cboGrid) = False Then
            Me.Close()
        End If

        ' Assigning the text raises TextChanged, which validates the format and stores it.
        txtNumericFormat.Text = m_NumericFormat
        lvwVariables.MainColumn.Text = lvwVariables.Text
    End Sub

    Private Sub frmNonParametricWOne_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

#End Region

#Region " Properties "

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim format As String = txtNumericFormat.Text.Trim
        ' The sample number acts as a test: a format it rejects throws, and the fallback "F4" is
        ' stored instead. Finally saves the result both locally and in StatsSettings.
        Try
            lblNumericFormat.Text = 123.456789.ToString(format)
        Catch ex As Exception
            format = "F4"
        Finally
            m_NumericFormat = format
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As DropDownClosedEventArgs) Handles txtCI.DropDownClosed, txtHypMedian.DropDownClosed
        ' Commits the text edited in the dropdown to Value, because OK reads Value rather than the
        ' text.
        CType(sender, C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

#End Region

End Class
