' Fits a linear regression of one chosen response column on one or more selected predictor columns
' of the data frame given to the constructor, then writes the results to the chosen report and
' grid outputs. Load fills the predictor list and the response combo from frame columns 1 onward,
' and each item carries its frame column for the OK handler to read back. OK checks the
' selections, builds and fits a regression frame, then adds sections in a fixed order: residual
' quartiles, equation, optional coefficients, model summary and optional ANOVA. It then stores any
' requested vectors and matrices and draws any requested charts before passing the text and tables
' to VST.SetOutput. Leverage, Cook's distance and DFITS are all built from HatMatrix, and the
' numeric format box sets the format string used by every Format call here.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports CenterSpace.NMath
Imports galdanex.VST


Public Class frmRegresionGLM
    ''' <summary>
    ''' Passed with GridWindow to VST.SetOutput at the end of a successful OK.
    ''' </summary>
    Public ReportWindow As frmReport
    ''' <summary>
    ''' Collects the residual histogram from ChartTools.ChartDraw and the fitted-versus-residual
    ''' scatter from DrawXYPlot.
    ''' </summary>
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean

    ''' <summary>
    ''' Named result vectors appended by OK under the keys "res", "fit", "lev", "cook" and "dfits";
    ''' nothing here clears the list, so the caller reads it after the dialog closes.
    ''' </summary>
    Public Vectors As New List(Of KeyValuePair(Of String, Core.DoubleVector))
    ''' <summary>
    ''' Named matrices "cov" and "xx" appended by OK when their boxes are ticked.
    ''' </summary>
    Public Matrices As New List(Of KeyValuePair(Of String, Core.DoubleMatrix))

    ''' <summary>
    ''' Set only by the constructor; Load skips its column 0 when filling the lists.
    ''' </summary>
    Private m_DataFrame As Stats.DataFrame
    ''' <summary>
    ''' Starts from the application option and is replaced whenever txtNumericFormat changes.
    ''' </summary>
    Private m_NumericFormat As String = VST.OptionData.NumericFormat
    Private m_loading As Boolean = True   ' flag that signals whether this form is loading

    ''' <summary>
    ''' Every step after validation runs inside Try. Any exception sets DialogResult to Cancel and
    ''' is logged, and Finally closes the form whether the run succeeded or failed.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Both checks leave the form open and move focus to the missing choice, so the user can
        ' correct it.
        If lvwPredictors.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwPredictors.Focus()
            Exit Sub
        End If
        If cboResponse.SelectedIndex = -1 Then
            MsgBox(XVST.mainres.GetString("stat.select") & vbCrLf & vbCrLf & grpFactor.Text & " = ?", MsgBoxStyle.Information)
            cboResponse.Focus()
            Exit Sub
        End If

        ' Saved vectors, saved matrices and plots produce output even when both output combos are
        ' set to nothing.
        Dim AreOptionAvailable As Boolean = chkSaveRes.Checked OrElse chkSaveFit.Checked OrElse chkSaveXX.Checked OrElse chkSaveCov.Checked OrElse chkSaveLev.Checked OrElse chkSaveCook.Checked OrElse chkSaveDFITS.Checked OrElse chkPlotHistogram.Checked OrElse chkPlotResidualFit.Checked
        ' With no report, no grid and no save or plot option, nothing would be produced, so a
        ' warning is logged and the form is cancelled.
        If CType(cboGrid.SelectedItem, VST.Output).Statut = OutputStatut.IsNothing AndAlso _
        CType(cboReport.SelectedItem, VST.Output).Statut = OutputStatut.IsNothing AndAlso Not AreOptionAvailable Then
            WriteLogMessages(New System.Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim Report As String = ""
            Dim Params As New List(Of String)
            Dim Tables As New List(Of Stats.DataFrame)
            '-- Creating the regression data frame
            Dim reg_df As New Stats.DataFrame
            ' Params holds labels in parameter order: the intercept label first when the intercept
            ' is on, then the predictor names in selection order. Params(I) must match regression
            ' parameter I.
            If chkIntercept.Checked Then Params.Add(XVST.mainres.GetString("regression.intercept"))
            ' The response goes in as column 0, which is the index passed to LinearRegression
            ' below as the observation column.
            reg_df.AddColumn(CType(cboResponse.SelectedItem.DataValue, Stats.DFColumn))
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwPredictors.SelectedItems
                Dim DFCol As Stats.DFColumn = item.Tag
                reg_df.AddColumn(DFCol)
                Params.Add(DFCol.Name)
            Next
            ' The regression is fitted on the frame this call returns, so observation counts come
            ' from it and not from the original data.
            reg_df = reg_df.CleanAndRemoveRows
            Dim Reg As New Stats.LinearRegression(reg_df, 0, chkIntercept.Checked)
            '-- Creating Residual Data Frame
            Dim Quartile As New List(Of String)(Split(XVST.mainres.GetString("regression.quartile"), vbCrLf))
            Dim ResiduDF As New Stats.DataFrame
            For Each k As String In Quartile
                ResiduDF.AddColumn(New System.Data.DataColumn(k, GetType(System.String)))
            Next
            Dim row As New List(Of String)
            Dim ResiduVect As New Core.DoubleVector
            ResiduVect = Reg.Residuals
            row.Add(Format(Stats.StatsFunctions.Quartile(ResiduVect, 0), m_NumericFormat))
            row.Add(Format(Stats.StatsFunctions.Quartile(ResiduVect, 1), m_NumericFormat))
            row.Add(Format(Stats.StatsFunctions.Quartile(ResiduVect, 2), m_NumericFormat))
            row.Add(Format(Stats.StatsFunctions.Quartile(ResiduVect, 3), m_NumericFormat))
            row.Add(Format(Stats.StatsFunctions.Quartile(ResiduVect, 4), m_NumericFormat))
            ' The row buffer is shared by every table, so it is cleared after each AddRow.
            ResiduDF.AddRow("", row.ToArray)
            row.Clear()
            '-- Search for the equation expression
            Report &= XVST.mainres.GetString("regression.equation") & vbCrLf & DirectCast(cboResponse.SelectedItem.DataValue, Stats.DFColumn).Name & " = "
            Dim equation As String = ""
            ' With the intercept on, parameter 0 gets only " + " and no name. Every other
            ' parameter gets "*name", followed by " + ", or by two line breaks for the last one.
            For I As Integer = 0 To Reg.NumberOfParameters - 1
                Dim param As New Stats.LinearRegressionParameter(Reg, I)
                equation &= Format(param.Value, m_NumericFormat)
                If I = 0 AndAlso chkIntercept.Checked Then
                    equation &= " + "
                Else
                    equation &= "*" & Params(I) & IIf(I = Reg.NumberOfParameters - 1, vbCrLf & vbCrLf, " + ").ToString
                End If
            Next I
            ' Turns a negative term into a subtraction: intercept 2.5 and slope -0.3 on X give
            ' "2.5 + -0.3*X", which becomes "2.5 - 0.3*X".
            equation = equation.Replace("+ -", "- ")
            Report &= equation
            Report &= XVST.mainres.GetString("out.residual") & vbCrLf & GetFormattedData(ResiduDF, Nothing, Nothing, True, False, False) & vbCrLf
            Tables.Add(ResiduDF)
            '-- Search for the coefficients of the regression
            If chkCoeff.Checked Then
                ' Every "X" in the header resource is replaced by the confidence level as a whole
                ' percent; for example, txtCI 95 gives FormatPercent(0.95, 0), that is "95%".
                Quartile = New List(Of String)(Split(XVST.mainres.GetString("regression.coeff").Replace("X", FormatPercent(CDbl(txtCI.Value) / 100, 0)), vbCrLf))
                Dim OneParameterDF As New Stats.DataFrame
                For Each k As String In Quartile
                    OneParameterDF.AddColumn(New System.Data.DataColumn(k, GetType(System.String)))
                Next
                Dim Param As Stats.LinearRegressionParameter
                For I As Integer = 0 To Reg.NumberOfParameters - 1
                    Param = New Stats.LinearRegressionParameter(Reg, I)
                    row.Add(Format(Param.Value, m_NumericFormat))
                    row.Add(Format(Param.StandardError, m_NumericFormat))
                    row.Add(Format(Param.Beta, m_NumericFormat))
                    ' The t statistic and its p-value test each coefficient against txtTestValue
                    ' as the hypothesized value.
                    row.Add(Format(Param.TStatistic(txtTestValue.Value), m_NumericFormat))
                    row.Add(Format(Param.TStatisticPValue(txtTestValue.Value), m_NumericFormat))
                    ' The level is txtCI/100, so 95 gives 0.95; the interval is computed once for
                    ' Min and again for Max.
                    row.Add(Format(Param.ConfidenceInterval(CDbl(txtCI.Value) / 100).Min, m_NumericFormat))
                    row.Add(Format(Param.ConfidenceInterval(CDbl(txtCI.Value) / 100).Max, m_NumericFormat))
                    ' The row key depends on Params keeping the same order as the regression
                    ' parameters.
                    OneParameterDF.AddRow(CStr(Params(I)), row.ToArray)
                    row.Clear()
                Next I
                OneParameterDF.RowKeyHeader = ""
                Report &= "Coefficients:" & vbCrLf & GetFormattedData(OneParameterDF, Nothing, Nothing, True, True, False) & vbCrLf
                Tables.Add(OneParameterDF)
            End If
            '-- Search for the model parameters
            Quartile = New List(Of String)(Split(XVST.mainres.GetString("regression.model"), vbCrLf))
            Dim ParametersDF As New Stats.DataFrame
            ParametersDF.AddColumn(New System.Data.DataColumn("", GetType(System.String)))
            Dim Anova As New Stats.LinearRegressionAnova(Reg)
            ' R² and adjusted R² are reported only when the intercept is on; otherwise the cell
            ' shows ".".
            ParametersDF.AddRow(Quartile(0), IIf(chkIntercept.Checked, Format(Anova.RSquared, m_NumericFormat), ".").ToString)
            ParametersDF.AddRow(Quartile(1), IIf(chkIntercept.Checked, Format(Anova.AdjustedRsquared, m_NumericFormat), ".").ToString)
            ' The square root of SS of the residuals over n minus the predictor count, minus one
            ' more with an intercept; for example, 20 rows, 2 predictors and an intercept divide
            ' by 17.
            ParametersDF.AddRow(Quartile(2), Format(Math.Sqrt(SS(Reg.Residuals) / (Reg.NumberOfObservations - Reg.NumberOfPredictors - CInt(IIf(chkIntercept.Checked, 1, 0)))), m_NumericFormat))  'NOTE: Stats Alternative: "Std. Deviation of error term"
            Report &= XVST.mainres.GetString("regression.model.summary") & vbCrLf & vbCrLf & GetFormattedData(ParametersDF, Nothing, Nothing, False, True, True) & vbCrLf
            Tables.Add(ParametersDF)

            '-- Search for ANOVA table
            If chkANOVA.Checked Then
                Quartile = New List(Of String)(Split(XVST.mainres.GetString("regression.aov"), vbCrLf))
                Dim AnovaDF As New Stats.DataFrame
                For Each k As String In Quartile
                    AnovaDF.AddColumn(New System.Data.DataColumn(k, GetType(System.String)))
                Next

                'NOTE: Other Statistic Software doesn't distinguish the intercept in DF.
                Anova = New Stats.LinearRegressionAnova(Reg)
                ' Degrees of freedom, sums of squares, mean squares and the F test for the table
                ' come from VST.RegressionAnova.
                Dim vanova As New VST.RegressionAnova(Reg)

                row.Add(vanova.ModelDegreesOfFreedom.ToString)
                row.Add(Format(vanova.RegressionSumOfSquares, m_NumericFormat))
                row.Add(Format(vanova.MeanSquaredRegression, m_NumericFormat))
                row.Add(Format(vanova.FStatistic, m_NumericFormat))
                row.Add(Format(vanova.FStatisticPValue, m_NumericFormat))
                AnovaDF.AddRow(XVST.mainres.GetString("regression.aov.reg"), row.ToArray)
                row.Clear()

                row.Add(vanova.ErrorDegreesOfFreedom.ToString)
                row.Add(Format(vanova.ResidualSumOfSquares, m_NumericFormat))
                row.Add(Format(vanova.MeanSquaredResidual, m_NumericFormat))
                ' Blank cells keep each row as wide as the five header columns.
                row.Add("")
                row.Add("")
                AnovaDF.AddRow(XVST.mainres.GetString("regression.aov.res"), row.ToArray)
                row.Clear()

                ' The Total degrees of freedom are the sum of the model and error degrees of
                ' freedom.
                row.Add((vanova.ErrorDegreesOfFreedom + vanova.ModelDegreesOfFreedom).ToString)
                row.Add(Format(vanova.TotalSumOfSquares, m_NumericFormat))
                row.Add("")
                row.Add("")
                row.Add("")
                AnovaDF.AddRow("Total", row.ToArray)
                row.Clear()

                AnovaDF.RowKeyHeader = ""
                Report &= XVST.mainres.GetString("regression.aov.txt") & vbCrLf & GetFormattedData(AnovaDF, Nothing, Nothing, True, True, False) & vbCrLf
                Tables.Add(AnovaDF)
            End If

            If chkSaveRes.Checked Then Vectors.Add(New KeyValuePair(Of String, Core.DoubleVector)("res", Reg.Residuals))
            ' Fitted values are computed as observations minus residuals, element by element.
            If chkSaveFit.Checked Then Vectors.Add(New KeyValuePair(Of String, Core.DoubleVector)("fit", Core.DoubleVector.Subtract(Reg.Observations, Reg.Residuals)))
            If chkSaveCov.Checked Then Matrices.Add(New KeyValuePair(Of String, Core.DoubleMatrix)("cov", Reg.CovarianceMatrix))
            ' Dividing the covariance matrix by the regression variance removes its variance
            ' scale, giving (X'X)⁻¹; HatMatrix uses the same scaling.
            If chkSaveXX.Checked Then Matrices.Add(New KeyValuePair(Of String, Core.DoubleMatrix)("xx", Core.DoubleMatrix.Multiply(Reg.CovarianceMatrix, 1.0 / Reg.Variance)))

            ' Leverage is the hat matrix diagonal. The leverage, Cook and DFITS options each
            ' rebuild the full hat matrix separately.
            If chkSaveLev.Checked Then Vectors.Add(New KeyValuePair(Of String, Core.DoubleVector)("lev", HatMatrix(Reg).Diagonal))
            If chkSaveCook.Checked Then Vectors.Add(New KeyValuePair(Of String, Core.DoubleVector)("cook", CookDistance(Reg)))
            If chkSaveDFITS.Checked Then Vectors.Add(New KeyValuePair(Of String, Core.DoubleVector)("dfits", DFITS(Reg)))

            If chkPlotHistogram.Checked Then
                Dim cols As New List(Of Stats.IDFColumn)
                cols.Add(New Stats.DFGenericColumn(XVST.mainres.GetString("regression.aov.res"), Reg.Residuals.ToArray))
                ChartTools.ChartDraw(cols, ChartList, False, False, True, True, False, True, ChartTools.AutoError.ci, 2, 95)
            End If

            If chkPlotResidualFit.Checked Then
                DrawXYPlot(New Stats.DFNumericColumn(XVST.mainres.GetString("regression.fitted.value"), Core.DoubleVector.Subtract(Reg.Observations, Reg.Residuals).ToArray), New Stats.DFNumericColumn(XVST.mainres.GetString("regression.aov.res"), Reg.Residuals.ToArray), ChartList)
            End If

            ' Tables holds, in order, the residual table, the optional coefficient table, the
            ' model summary and the optional ANOVA table.
            VST.SetOutput(cboReport.SelectedItem, cboGrid.SelectedItem, ReportWindow, GridWindow, Tables, Report, Me.Text & vbCrLf, True)

            ' DialogResult is set before Finally closes the form, so the caller sees OK.
            Me.DialogResult = DialogResult.OK
        Catch ex As System.Exception
            Me.DialogResult = DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Also called from OK when no output of any kind was requested.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmRegresionGLM_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        m_loading = False
    End Sub

    ''' <summary>
    ''' Cancelling the event stops the form from entering context-help mode; the topic is the form
    ''' name without "frm", which gives "RegresionGLM.htm".
    ''' </summary>
    Private Sub frmRegresionGLM_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub 'HELP
    Private Sub frmRegresionGLM_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub 'HELP
    Private Sub frmRegresionGLM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cols As FarPoint.Win.Spread.Columns = frmMain.ActiveData.Book.ActiveSheet.Columns
        For I As Integer = 1 To m_DataFrame.Cols - 1
            Dim lvwItem As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwPredictors.Items.Add("")
            lvwItem.Appearance.Image = VST.ColumnGetImage(cols(I - 1))
            lvwItem.Value = m_DataFrame(I).Label
            ' OK reads the Tag back as the DFColumn to add to the regression frame.
            lvwItem.Tag = m_DataFrame(I)
            lvwItem = Nothing
            ' The combo item's DataValue is the frame column, which OK reads through
            ' SelectedItem.DataValue.
            cboResponse.Items.Add(m_DataFrame(I), cols(I - 1).Label).Appearance.Image = VST.ColumnGetImage(cols(I - 1))
        Next I

        ' If the output combos cannot be set up, the dialog closes before showing.
        If Not VST.InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()

        ' Assigning the text raises TextChanged, which validates the format and copies it to
        ' StatsSettings.
        txtNumericFormat.Text = m_NumericFormat

        ' The confidence level is limited to 0–100; the test value has no bounds.
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)
        InitializeNumericEdit(txtTestValue, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblTestValue.Text)

        lvwPredictors.MainColumn.Text = lvwPredictors.Text
    End Sub

    Private Function CookDistance(ByVal reg As Stats.LinearRegression) As Core.DoubleVector
        ' Cook's distance per row: residual squared times h/(1-h)^2, divided by the error variance
        ' and by the number of model parameters, which counts the intercept only when it is on.
        Dim CookDist As Core.DoubleVector = HatMatrix(reg).Diagonal
        ' Element by element, 1−h is squared and divides h. For example, h=0.2 gives
        ' 0.2/0.64=0.3125; with residual 1, variance 0.5 and 3 parameters, the result is
        ' 0.3125/0.5/3 ≈ 0.208.
        Dim CookDivs As Core.DoubleVector = Core.DoubleVector.Subtract(1.0, CookDist)
        CookDivs = Core.DoubleVector.Multiply(CookDivs, CookDivs)
        CookDist = Core.DoubleVector.Divide(CookDist, CookDivs)
        CookDist = Core.DoubleVector.Multiply(Core.DoubleVector.Multiply(reg.Residuals, reg.Residuals), CookDist)
        CookDist = Core.DoubleVector.Divide(CookDist, reg.Variance)
        CookDist = Core.DoubleVector.Divide(CookDist, reg.NumberOfParameters)
        Return CookDist
    End Function
    Private Function DFITS(ByVal reg As Stats.LinearRegression) As Core.DoubleVector
        'DFITS(i) = RESID(i) SQRT( H(i,i) / (1-H(i,i)) ) / SQRT( MSE (1-H(i,i)) - RESID(i)**2 )
        Dim Diag As Core.DoubleVector = HatMatrix(reg).Diagonal
        Dim One_Diag As Core.DoubleVector = Core.DoubleVector.Subtract(1.0, Diag)
        ' The first factor is sqrt(h/(1−h)) for each row.
        Dim div As Core.DoubleVector = Core.DoubleVector.Divide(Diag, One_Diag)
        div = Core.NMathFunctions.Sqrt(div)

        Dim ANOVA As New Stats.LinearRegressionAnova(reg)
        Dim MSE As Core.DoubleVector = Core.DoubleVector.Subtract(1.0, Diag)
        ' ResidualSumOfSquares is a scalar that scales the vector 1−h.
        MSE = Core.DoubleVector.Multiply(ANOVA.ResidualSumOfSquares, MSE)
        MSE = Core.DoubleVector.Add(MSE, Core.DoubleVector.Negate(Core.DoubleVector.Multiply(reg.Residuals, reg.Residuals)))
        ' A scalar divided by a vector works element by element, so each entry becomes
        ' (n−p−1)/(RSS·(1−h) − r²).
        MSE = Core.DoubleVector.Divide(reg.NumberOfObservations - reg.NumberOfParameters - 1, MSE)
        MSE = Core.NMathFunctions.Sqrt(MSE)
        MSE = Core.DoubleVector.Multiply(reg.Residuals, MSE)
        ' Worked example: n=20, p=3, RSS=10, h=0.2 and r=1 give sqrt(16/7) ≈ 1.512; times r, times
        ' sqrt(0.25) = 0.5, gives about 0.756.
        div = Core.DoubleVector.Multiply(MSE, div)
        Return div
    End Function
    Private Function HatMatrix(ByVal reg As Stats.LinearRegression) As Core.DoubleMatrix
        ' Covariance over variance gives (X'X)⁻¹. Multiplying it on the left by RegressionMatrix
        ' and on the right by its transpose gives an n-by-n matrix, so its size grows with the
        ' square of the row count.
        Dim mat As Core.DoubleMatrix = Core.DoubleMatrix.Multiply(reg.CovarianceMatrix, 1.0 / reg.Variance)
        mat = VST.Multiply(reg.RegressionMatrix, mat)
        mat = VST.Multiply(mat, reg.RegressionMatrix.Transpose)
        Return mat
    End Function

    Private Function DrawXYPlot(ByVal XItem As Stats.DFNumericColumn, ByVal YItem As Stats.DFNumericColumn, ByVal cl As List(Of frmChart)) As Boolean
        Dim plot1 As frmChart = frmMain.Create(New frmChart, VST.DocumentClass.Chart, False, "")
        plot1.SetChange(True)
        plot1.Chart.ToolTip.Enabled = True

        Dim ChartData As Double()()
        Dim cds As C1.Win.C1Chart.ChartDataSeries

        ChartData = Nothing
        ' Three series rows are allocated; only rows 0 (X) and 1 (Y) are filled, and row 2 keeps
        ' its default zeros.
        ReDim ChartData(2)
        ReDim ChartData(0)(XItem.Count - 1)
        ReDim ChartData(1)(XItem.Count - 1)
        ReDim ChartData(2)(XItem.Count - 1)
        Array.Copy(XItem.ToArray, ChartData(0), XItem.Count)
        Array.Copy(YItem.ToArray, ChartData(1), YItem.Count)

        ' Initialize chart style for scatter plot
        Dim myplot As New ChartTools.Plot
        With myplot
            .ShowChartTitle = False
            .XAxisTitle = XItem.Label
            .YAxisTitle = YItem.Label
            ' The point count comes from X alone; the callers here pass fitted values and
            ' residuals of equal length.
            .PointCount = XItem.Count
        End With

        With plot1 : ChartTools.InitializeScatterPlot(.Chart, myplot, False) : End With
        With plot1 : ChartTools.LoadScatterPlot(.Chart, ChartData, myplot, False, False) : End With

        ' Data labels stay hidden, and the tooltip shows the point index and both values through
        ' the chart's placeholders.
        For Each cds In plot1.Chart.ChartGroups.Group0.ChartData.SeriesList
            With cds
                .DataLabel.Visible = False
                .DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.Center
                .DataLabel.Text = "({#XVAL},{#YVAL})"
                .TooltipText = XVST.mainres.GetString("chart.datalabels.row") & "{#IPOINT}" & vbCrLf & XItem.Label & " = {#XVAL}; " & YItem.Label & " = {#YVAL}"
            End With
        Next

        cl.Add(plot1)
        ' Always returns True once the chart has been added to the list.
        Return True
    End Function

    ''' <summary>
    ''' The text is checked by formatting a sample number; if it throws, the format falls back to
    ''' "F4", and the preview label keeps its last good text.
    ''' </summary>
    Private Sub txtNumericFormat_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim NF As String = txtNumericFormat.Text.Trim
        Try
            lblNumericFormat.Text = 123.456789.ToString(NF)
        Catch ex As Exception
            NF = "F4"
        Finally
            ' StatsSettings is set as well, so the chosen format also applies to formatting done
            ' inside the Stats code.
            m_NumericFormat = NF
            Stats.StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub
    Private Sub txtAlpha_DropDownClosed(sender As Object, e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed, txtTestValue.DropDownClosed
        ' Commits typed text to Value when the dropdown closes, so OK reads the current entry.
        DirectCast(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

    ''' <summary>
    ''' Load reads the frame stored here, so the form must be built with this constructor.
    ''' </summary>
    Public Sub New(ByVal df As Stats.DataFrame)
        InitializeComponent()
        m_DataFrame = df
    End Sub
End Class
