' This dialog runs a principal component analysis on the data columns the user picks and sends a
' text report to the chosen output. Loading fills the variable list from the supplied data frame
' and selects every item. OK builds a new frame from the selected columns, keys its rows by the
' first column, drops unusable rows and fits a DoublePCA with the centre and scale options.
' PrintPCA writes the chosen tables to a temporary file, saves the chosen results into the public
' Vectors and Matrices lists and calls ChartDraw for each requested axis pair. LoadPCAChart then
' fills each new chart window.
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports System.Text
Imports FarPoint.Win.Spread
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports Microsoft.VisualBasic

Public Class frmMultivariatePCA

    ''' <summary>
    ''' Report window handed to SetOutput when the report is emitted.
    ''' </summary>
    Public ReportWindow As frmReport
    ''' <summary>
    ''' Chart windows created by ChartDraw, kept so the caller can reach them after the dialog
    ''' closes.
    ''' </summary>
    Public ChartList As New List(Of frmChart)
    ''' <summary>
    ''' Set to True when PrintPCA catches an exception, so the caller can tell the report may be
    ''' incomplete.
    ''' </summary>
    Public ShowErrorList As Boolean
    ''' <summary>
    ''' Results saved on request by PrintPCA, stored as name and value pairs such as "EigenValue"
    ''' for the caller to store or show.
    ''' </summary>
    Public Vectors As New List(Of KeyValuePair(Of String, DoubleVector))
    Public Matrices As New List(Of KeyValuePair(Of String, DoubleMatrix))
    ''' <summary>
    ''' Source data; its column 0 supplies row keys and is never offered as a variable.
    ''' </summary>
    Dim m_DataFrame As DataFrame
    ''' <summary>
    ''' Format string used for the eigenvalue table, kept in step with the preview box by
    ''' txtNumericFormat_TextChanged.
    ''' </summary>
    Dim m_NumericFormat As String = OptionData.NumericFormat
    ''' <summary>
    ''' Axis pairs from the last PrintPCA run; ChartDraw is called once per pair.
    ''' </summary>
    Dim m_lsAxisPlot As New List(Of AxisPlot)
    ''' <summary>
    ''' Eigenvectors scaled by the square root of their eigenvalues, set in PrintPCA and read by
    ''' ChartDraw for the loading and biplot charts, so PrintPCA must run first.
    ''' </summary>
    Dim m_Loadings As DoubleMatrix
    ''' <summary>
    ''' Column descriptors read only for the list icons; entry i-1 matches data frame column i.
    ''' </summary>
    Dim m_Columns As Columns

    ''' <summary>
    ''' With nothing selected the dialog stays open. Otherwise any error is logged and the result
    ''' becomes Cancel, and the Finally block closes the form on either path.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            Me.lvwVariables.Focus()
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Two leading blank lines separate this report from earlier output in the same target.
            Dim printData As String = vbCrLf + vbCrLf
            Dim df As New DataFrame
            Dim pca As DoublePCA
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                Dim column As DFColumn = CType(item.Tag, DFColumn)
                df.AddColumn(column)
            Next
            ' Row keys come from column 0 of the full source frame, set before cleaning so each
            ' key stays attached to its own row once rows are dropped.
            df = df.SetRowKeys(m_DataFrame(0).ToStringArray)
            ' Rows dropped here are missing from the scores table, which numbers observations
            ' after cleaning rather than by source row.
            df = df.CleanAndRemoveRows()

            ' The two check boxes choose whether the data is centred and whether it is scaled
            ' before the components are computed.
            pca = New DoublePCA(df, chkCenter.Checked, chkScale.Checked)

            printData += PrintPCA(pca, df)

            ' The output target is whatever the report combo holds, as filled by
            ' InitializeOutputCombo at load.
            SetOutput(Me.cboReport.SelectedItem, ReportWindow, printData, Me.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Return still runs the Finally block, so the form closes with Cancel after the error
            ' is logged.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return
        Finally
            Me.Close()
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting e.Cancel stops the title bar help button from entering its usual help cursor mode
    ''' and shows the page straight away.
    ''' </summary>
    Private Sub frmMultivariatePCA_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The page name comes from the form name with "frm" removed, e.g. frmMultivariatePCA gives
        ' MultivariatePCA.htm.
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmMultivariatePCA_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    ''' <summary>
    ''' Fills the variable list, selects all of it, prepares the output combo and shows the current
    ''' numeric format.
    ''' </summary>
    Private Sub frmMultivariatePCA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Starts at 1 because column 0 holds row keys; a frame with three columns offers two
        ' variables.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwVariables.Items.Add("")
            ' The Columns collection is read one index behind the data frame, so item i takes its
            ' icon from m_Columns(i-1).
            item.Appearance.Image = ColumnGetImage(m_Columns.Item(i - 1))
            item.Value = m_DataFrame(i).Label
            item.Tag = m_DataFrame(i)
            item = Nothing
        Next
        ' Every variable starts selected, so OK works at once on all columns.
        If lvwVariables.Items.Count > 0 Then
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.Items
                lvwVariables.SelectedItems.Add(item)
            Next
        End If

        ' If the output combo cannot be filled, the dialog closes before it is shown.
        If Not InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        txtNumericFormat.Text = m_NumericFormat
    End Sub

    ''' <summary>
    ''' Only stores the data frame and column list; Load reads them later, so both must be set
    ''' before the form is shown.
    ''' </summary>
    Public Sub New(ByVal _df As DataFrame, ByVal _columns As Columns)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_DataFrame = _df
        m_Columns = _columns

    End Sub

    ''' <summary>
    ''' Each enabled section is written to a temporary file and read back as one string. Chosen
    ''' results are saved to the public lists, and charts are drawn at the end. An exception is
    ''' logged and sets ShowErrorList, and whatever printData holds at that point is returned.
    ''' </summary>
    Private Function PrintPCA(ByVal pca As DoublePCA, ByVal df As DataFrame) As String
        Dim printData As String = ""

        ' The file is read back in full and deleted once every section has been written.
        Dim fileName As String = My.Computer.FileSystem.GetTempFileName()

        Try
            Dim sw As New StreamWriter(fileName)
            Dim intPrintCount As Integer = PrintCount(grpPrint)
            ' ToArray only gives an array of the right size; every cell is overwritten below.
            Dim dLoading(,) As Double = pca.Loadings.ToArray()
            For i As Integer = 0 To pca.NumberOfVariables - 1
                For j As Integer = 0 To pca.NumberOfVariables - 1
                    ' Each eigenvector column j is multiplied by the square root of eigenvalue j,
                    ' e.g. an entry of 0.6 with eigenvalue 4 becomes 1.2. The loop expects a
                    ' square Loadings matrix of NumberOfVariables by NumberOfVariables.
                    dLoading(i, j) = pca.Loadings(i, j) * Math.Sqrt(pca.Eigenvalues(j))
                Next
            Next
            m_Loadings = New DoubleMatrix(dLoading)
            Dim num_factors As Integer = CInt(txtNFactor.Value)
            ' At most min(observations, variables) components can be shown; asking for 5 with 10
            ' observations and 3 variables gives 3 columns.
            Dim max_num_factors As Integer = Math.Min(pca.NumberOfObservations, pca.NumberOfVariables)
            num_factors = Math.Min(num_factors, max_num_factors)
            If chkPrintEigenValue.Checked Then
                intPrintCount -= 1
                Dim eigenvalues() As Double = pca.Eigenvalues.ToArray()
                Dim dVarProportions() As Double = pca.VarianceProportions.ToArray()
                Dim cumProportion As Double
                Dim numStars As Integer

                printData = ""
                printData += vbCrLf + vbCrLf
                ' \X and \Y are replaced by the centre and scale check box captions, each given a
                ' resource prefix and lowercased when its box is cleared.
                printData += mainres.GetString("out.scaling").Replace("\X", IIf(chkCenter.Checked, chkCenter.Text, mainres.GetString("out.unscaling") + chkCenter.Text.ToLower).ToString()).Replace("\Y", IIf(chkScale.Checked, chkScale.Text, mainres.GetString("out.unscaling") + chkScale.Text.ToLower).ToString()) + vbCrLf
                printData += "------*----------*--------*--------*-----------------------------------------------------" + vbCrLf
                printData += mainres.GetString("multivariate.out.110") + vbCrLf
                printData += "------*----------*--------*--------*-----------------------------------------------------" + vbCrLf

                For i As Integer = 1 To pca.NumberOfVariables
                    cumProportion += dVarProportions(i - 1)
                    ' The bar holds one star per 2 percent of variance, e.g. a proportion of 0.42
                    ' gives 21 stars.
                    numStars = CInt(dVarProportions(i - 1) * 50.0)
                    printData += i.ToString().PadLeft(6) + "|" + Format(eigenvalues(i - 1), m_NumericFormat).ToString().PadLeft(10) + "|" + Format(dVarProportions(i - 1), m_NumericFormat).PadLeft(8) + "|" + Format(cumProportion, m_NumericFormat).PadLeft(8) + "|"
                    Dim intHistPrint As Integer = 0
                    For j As Integer = 1 To numStars
                        printData += "*"
                        intHistPrint += 1
                        ' A bar is inserted after every 10 stars, so 21 stars print as ten stars,
                        ' a bar, ten stars, a bar and one star.
                        If intHistPrint = 10 Then
                            printData += "|"
                            intHistPrint = 0
                        End If
                    Next
                    sw.WriteLine(printData)
                    printData = ""
                Next
                ' intPrintCount starts from the grpPrint count and drops by one per printed
                ' section. A section ends with a form feed only if the count is still positive,
                ' e.g. starting at 2 with two sections, only the first gets one.
                sw.WriteLine(printData + IIf(intPrintCount > 0, ChrW(12), "").ToString())
            End If
            If chkPrintEigenVector.Checked Then
                intPrintCount -= 1
                Dim width As Integer = 6
                ' This table shows the raw Loadings matrix, not the scaled values in dLoading, for
                ' the first num_factors components.
                Dim dEigenVectors(,) As Double = pca.Loadings.ToArray()
                Dim newColumns() As String = df.ColumnNames
                Dim count As Integer

                Dim stars As String = ""
                For i As Integer = 1 To num_factors
                    stars += "————————————————*"
                Next

                printData = vbCrLf
                printData += mainres.GetString("multivariate.out.108") + vbCrLf
                printData += New String("—"c, width) + "---*" + stars + vbCrLf
                printData += "Variable".PadLeft(width) + " |"
                For j As Integer = 1 To num_factors
                    printData += mainres.GetString("multivariate.out.109") + j.ToString.PadRight(2) + "|"
                Next
                printData += vbCrLf
                printData += New String("—"c, width) + "---*" + stars + vbCrLf
                For i As Integer = 0 To pca.NumberOfVariables - 1
                    ' Names are trimmed, padded and cut to width+2 characters, so an 8 character
                    ' column holds any name.
                    printData += newColumns(i).Trim.PadLeft(width + 2).Substring(0, width + 2) + " |"
                    For j As Integer = 0 To num_factors - 1
                        printData += Format(dEigenVectors(i, j), "0.000000000;-0.000000000").PadLeft(15) + " |"
                    Next
                    printData += vbCrLf

                    'kiểm tra ngắt trang trong and phép in qua từng trang
                    count += 1
                    ' When page breaks are enabled, every MaxLineCount rows the header repeats and
                    ' a form feed ends the page, e.g. after rows 50 and 100 when the limit is 50.
                    If OptionData.InsertPageBreak AndAlso count = OptionData.MaxLineCount Then
                        printData += vbCrLf
                        printData += "Variable".PadLeft(width) + " |"
                        For j As Integer = 1 To num_factors
                            printData += mainres.GetString("multivariate.out.109") + j.ToString.PadRight(2) + "|"
                        Next
                        printData += vbCrLf
                        printData += New String("—"c, width) + "-*" + stars + vbCrLf
                        count = 0
                        sw.WriteLine(printData + ChrW(12))
                        printData = ""
                    End If
                Next

                sw.WriteLine(printData + IIf(intPrintCount > 0, ChrW(12), "").ToString())

            End If
            If chkPrintScore.Checked Then
                intPrintCount -= 1
                ' Score rows follow the cleaned frame, so observation i+1 takes its label from
                ' df.RowKeys(i).
                Dim dScores(,) As Double = pca.Scores.ToArray()
                Dim count As Integer = 0

                Dim line As String = "——-———*————————*"
                Dim content As String = mainres.GetString("multivariate.pca.01")
                For i As Integer = 1 To num_factors
                    line += "——————————————*"
                    content += (mainres.GetString("multivariate.pca.02") + " " + i.ToString).PadRight(14) + "|"
                Next

                printData = vbCrLf
                printData += mainres.GetString("multivariate.pca.score") + vbCrLf
                printData += line + vbCrLf
                printData += content + vbCrLf
                printData += line + vbCrLf
                For i As Integer = 0 To pca.NumberOfObservations - 1
                    ' Row keys are padded and cut to 7 characters so the label column keeps a
                    ' fixed width.
                    printData += (i + 1).ToString.PadLeft(5) + " |" + (CType(df.RowKeys, Object())(i).ToString.PadLeft(7)).Substring(0, 7) + " |"
                    For j As Integer = 0 To num_factors - 1
                        printData += Format(dScores(i, j), "0.0000000;-0.0000000").PadLeft(13) + " |"
                    Next
                    printData += vbCrLf

                    'kiểm tra ngắt trang trong and phép in qua từng trang
                    count += 1
                    ' Same paging rule as the eigenvector table, but here the header goes at the
                    ' end of the finished page, before its form feed.
                    If OptionData.InsertPageBreak AndAlso count = OptionData.MaxLineCount Then
                        printData += line + vbCrLf
                        printData += content + vbCrLf
                        printData += line + vbCrLf
                        count = 0
                        sw.WriteLine(printData + ChrW(12))
                        printData = ""
                    End If
                Next

                sw.WriteLine(printData + IIf(intPrintCount > 0, ChrW(12), "").ToString())

            End If
            If chkPrintLoading.Checked Then
                intPrintCount -= 1
                Dim dLoadings(,) As Double = pca.Loadings.ToArray()
                Dim names() As String = df.ColumnNames
                Dim eigenvalues() As Double = pca.Eigenvalues.ToArray()
                Dim count As Integer = 0

                Dim line As String = "——-———*————————*"
                ' This table prints the scaled matrix dLoading from the top of this method rather
                ' than the dLoadings array read just above.
                Dim content As String = mainres.GetString("multivariate.pca.03")
                For i As Integer = 1 To num_factors
                    line += "——————————————*"
                    content += (mainres.GetString("multivariate.pca.02") + " " + i.ToString).PadRight(14) + "|"
                Next

                printData = vbCrLf
                printData += mainres.GetString("multivariate.pca.loading") + vbCrLf
                printData += line + vbCrLf
                printData += content + vbCrLf
                printData += line + vbCrLf
                For i As Integer = 0 To pca.NumberOfVariables - 1
                    printData += (i + 1).ToString.PadLeft(5) + " |" + (names(i).PadLeft(7)).Substring(0, 7) + " |"
                    For j As Integer = 0 To num_factors - 1
                        ' Values are printed with seven fixed decimals whatever the user's numeric
                        ' format, which applies only to the eigenvalue table.
                        printData += Format(dLoading(i, j), "0.0000000;-0.0000000").PadLeft(13) + " |"
                    Next
                    printData += vbCrLf

                    'kiểm tra ngắt trang trong and phép in qua từng trang
                    count += 1
                    If OptionData.InsertPageBreak AndAlso count = OptionData.MaxLineCount Then
                        printData += line + vbCrLf
                        printData += content + vbCrLf
                        printData += line + vbCrLf
                        count = 0
                        sw.WriteLine(printData + ChrW(12))
                        printData = ""
                    End If
                Next

                sw.WriteLine(printData + IIf(intPrintCount > 0, ChrW(12), "").ToString())

            End If
            sw.Close()

            ' Reading the file back turns all sections, including their form feeds, into the
            ' single string that the method returns.
            Dim sr As New StreamReader(fileName)
            printData = sr.ReadToEnd
            sr.Close()
            File.Delete(fileName)
            If chkSaveEigenValue.Checked Then
                Vectors.Add(New KeyValuePair(Of String, DoubleVector)("EigenValue", pca.Eigenvalues))
            End If
            If chkSaveEigenVector.Checked Then
                ' Saved under "EigenVector" is the raw Loadings matrix; the scaled version is
                ' saved as "Loading" below.
                Matrices.Add(New KeyValuePair(Of String, DoubleMatrix)("EigenVector", pca.Loadings))
            End If
            If chkSaveScore.Checked Then
                Matrices.Add(New KeyValuePair(Of String, DoubleMatrix)("Score", pca.Scores))
            End If
            If chkSaveLoading.Checked Then
                ' A new matrix is built from dLoading, so it holds its own copy of the scaled
                ' values.
                Matrices.Add(New KeyValuePair(Of String, DoubleMatrix)("Loading", New DoubleMatrix(dLoading)))
            End If
            If chkPlotBiplot.Checked OrElse chkPlotLoading.Checked OrElse chkPlotScore.Checked Then
                ' ResolveAxis gets the axis pairs from txtBiplot with num_factors passed in, and
                ' each pair yields up to three charts.
                m_lsAxisPlot = ResolveAxis(num_factors, txtBiplot)
                For Each axis As AxisPlot In m_lsAxisPlot
                    ChartDraw(pca, df, axis)
                Next
            End If

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
        End Try
        Return printData
    End Function

    ''' <summary>
    ''' Makes one chart window for each plot type checked (scores, loadings, biplot) for the given
    ''' axis pair and adds each to ChartList; it always returns True.
    ''' </summary>
    Private Function ChartDraw(ByVal pca As DoublePCA, ByVal df As DataFrame, ByVal axis As AxisPlot) As Boolean

        If chkPlotScore.Checked Then
            ' axis.X and axis.Y are 1-based component numbers, so component 1 is column 0. The
            ' variable names only label these columns, and column k holds component k+1.
            Dim x() As Double = (New DataFrame(pca.Scores, df.ColumnNames)).Item(axis.X - 1).ToDoubleArray
            Dim y() As Double = (New DataFrame(pca.Scores, df.ColumnNames)).Item(axis.Y - 1).ToDoubleArray
            Dim tmp As frmChart = CType(frmMain.Create(New frmChart, DocumentClass.Chart, False, ""), frmChart)
            tmp.SetChange(True)
            ChartTools.InitializeMVAChart(tmp.Chart)
            ' Score points are labelled with the row keys of the cleaned frame, in the same order
            ' as the scores.
            Dim names(df.Rows) As String
            Array.Copy(CType(df.RowKeys, Object()), names, df.Rows)
            LoadPCAChart(tmp.Chart, df, axis, x, y, names, False)
            ChartList.Add(CType(tmp, frmChart))
        End If
        If chkPlotLoading.Checked Then
            Dim x() As Double = (New DataFrame(m_Loadings, df.ColumnNames)).Item(axis.X - 1).ToDoubleArray
            Dim y() As Double = (New DataFrame(m_Loadings, df.ColumnNames)).Item(axis.Y - 1).ToDoubleArray
            Dim tmp As frmChart = CType(frmMain.Create(New frmChart, DocumentClass.Chart, False, ""), frmChart)
            tmp.SetChange(True)
            ChartTools.InitializeMVAChart(tmp.Chart)
            ' Loading points are labelled with variable names, and is_loading makes those labels
            ' always shown.
            LoadPCAChart(tmp.Chart, df, axis, x, y, df.ColumnNames, True)
            ChartList.Add(CType(tmp, frmChart))
        End If
        If chkPlotBiplot.Checked Then
            ' A biplot draws the scaled loadings as the first series and the scores as the second,
            ' on shared axes.
            Dim x() As Double = (New DataFrame(m_Loadings, df.ColumnNames)).Item(axis.X - 1).ToDoubleArray
            Dim y() As Double = (New DataFrame(m_Loadings, df.ColumnNames)).Item(axis.Y - 1).ToDoubleArray
            Dim x2() As Double = (New DataFrame(pca.Scores, df.ColumnNames)).Item(axis.X - 1).ToDoubleArray
            Dim y2() As Double = (New DataFrame(pca.Scores, df.ColumnNames)).Item(axis.Y - 1).ToDoubleArray
            Dim tmp As frmChart = CType(frmMain.Create(New frmChart, DocumentClass.Chart, False, ""), frmChart)
            tmp.SetChange(True)
            ChartTools.InitializeMVAChart(tmp.Chart)
            ' x2 and y2 add the score series as series index 1 on top of the loading series.
            LoadPCAChart(tmp.Chart, df, axis, x, y, df.ColumnNames, True, x2, y2)
            ChartList.Add(CType(tmp, frmChart))
        End If
        Return True
    End Function
    ''' <summary>
    ''' Clears group 0, adds optional point labels, then the main series and the optional second
    ''' series. It then draws reference lines through zero in group 1 and sets the axis titles from
    ''' the component numbers.
    ''' </summary>
    Private Function LoadPCAChart(ByVal cht As C1.Win.C1Chart.C1Chart, ByVal df As DataFrame, ByVal axis As AxisPlot, ByVal x As Double(), ByVal y As Double(), ByVal names() As String, ByVal is_loading As Boolean, Optional ByVal x2() As Double = Nothing, Optional ByVal y2() As Double = Nothing) As Boolean
        Dim cs As C1.Win.C1Chart.ChartDataSeries
        Dim type As String = "scores"
        If is_loading Then
            type = "loadings"
        End If
        cht.Header.Visible = False
        cht.ChartGroups(0).ChartData.SeriesList.Clear()
        ' Labels are tied by data index to series 0 points, so names must have at least x.Length
        ' entries. Score labels appear only when the header box is checked.
        If is_loading = True Or chkScoreHeader.Checked Then
            For i As Integer = 0 To x.Length - 1
                Dim cl As C1.Win.C1Chart.Label = cht.ChartLabels.LabelsCollection.AddNewLabel()
                cl.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
                cl.AttachMethodData.GroupIndex = 0
                cl.AttachMethodData.SeriesIndex = 0
                cl.AttachMethodData.PointIndex = i
                cl.Text = names(i)
                cl.Visible = True
                cl = Nothing
            Next
        End If
        ' Markers with no connecting line make the series a scatter plot, and its legend label
        ' shows the point count, e.g. "scores - 25".
        cs = cht.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
        cs.X.CopyDataIn(x)
        cs.Y.CopyDataIn(y)
        cs.SymbolStyle.Color = Drawing.Color.Red
        cs.SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Box
        cs.SymbolStyle.Size = 6
        cs.LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
        cs.Label = String.Format(type + " - {0}", cs.Length)
        cs = Nothing
        ' The score labels point at series index 1, which exists only after the loading series has
        ' been added as index 0.
        If x2 IsNot Nothing Then
            If chkScoreHeader.Checked Then
                For i As Integer = 0 To x2.Length - 1
                    Dim cl As C1.Win.C1Chart.Label = cht.ChartLabels.LabelsCollection.AddNewLabel()
                    cl.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
                    cl.AttachMethodData.GroupIndex = 0
                    ' Series index 1 is the score series added just below; the labels are attached
                    ' before it exists, as with the loading labels.
                    cl.AttachMethodData.SeriesIndex = 1
                    cl.AttachMethodData.PointIndex = i
                    cl.Text = CType(df.RowKeys, Object())(i).ToString()
                    cl.Visible = True
                    cl = Nothing
                Next
            End If

            Dim cs2 As C1.Win.C1Chart.ChartDataSeries = cht.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
            cs2.X.CopyDataIn(x2)
            cs2.Y.CopyDataIn(y2)
            cs2.SymbolStyle.Color = Drawing.Color.Blue
            cs2.SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Tri
            cs2.SymbolStyle.Size = 6
            cs2.LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            cs2.Label = String.Format("scores - {0}", cs2.Length)
            cs2 = Nothing
        End If

        'xác định kích thước đường phân cách giữa các phần tử
        Dim xCenter(1), xLimitX(1), xLimitY(1) As Double

        xCenter(0) = 0
        xCenter(1) = 0

        ' The limits are read after every data series is added, so the reference lines span both
        ' series in a biplot.
        With cht.ChartGroups.Group0.ChartData
            xLimitX(0) = .MinX
            xLimitX(1) = .MaxX
            xLimitY(0) = .MinY
            xLimitY(1) = .MaxY
        End With

        'xác định kích thước và giá trị cá điểm trong đường phân cách
        cht.ChartGroups(1).ChartData.SeriesList.Clear()
        ' Group 1 gets a horizontal line at y = 0 from the smallest to the largest x, e.g. from
        ' -2.1 to 3.4.
        cs = cht.ChartGroups.Group1.ChartData.SeriesList.AddNewSeries()
        With cs
            .X.CopyDataIn(xLimitX)
            .Y.CopyDataIn(xCenter)
            .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
            .LineStyle.Color = Drawing.Color.Red
            .LineStyle.Thickness = 1
            .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.HorizontalLine
            .Label = mainres.GetString("multivariate.pca.04") & axis.X
        End With
        ' This series is the vertical line at x = 0, spanning the y range of the data.
        cs = cht.ChartGroups.Group1.ChartData.SeriesList.AddNewSeries()
        With cs
            .X.CopyDataIn(xCenter)
            .Y.CopyDataIn(xLimitY)
            .LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
            .LineStyle.Color = Drawing.Color.Blue
            .LineStyle.Thickness = 1
            .SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Cross
            .Label = mainres.GetString("multivariate.pca.04") & axis.Y
        End With

        ' thay đổi mỹ thuật và thông số của biểu đồ
        With cht.ChartArea.AxisX
            .GridMajor.Visible = False
            .GridMinor.Visible = False
            .Thickness = 1
            .Text = mainres.GetString("multivariate.pca.04") & axis.X
        End With

        With cht.ChartArea.AxisY
            .GridMajor.Visible = False
            .GridMinor.Visible = False
            .Thickness = 1
            .Text = mainres.GetString("multivariate.pca.04") & axis.Y
        End With

        ' The secondary Y axis is hidden, so only the primary axes carry titles.
        With cht.ChartArea.AxisY2
            .Visible = False
        End With

        Return True
    End Function

    ''' <summary>
    ''' Each edit is tested by formatting a sample number; the text is stored both here and in the
    ''' shared StatsSettings.
    ''' </summary>
    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim str_Format As String = txtNumericFormat.Text.Trim
        Try
            ' The preview label shows what the format does to 123.456789, e.g. "F2" shows 123.46.
            lblNumericFormat.Text = (123.456789).ToString(str_Format)
        Catch ex As Exception
            ' A format that throws is replaced by "F4", and the Finally block stores that fallback
            ' while the preview keeps its last valid text.
            str_Format = "F4"
        Finally
            m_NumericFormat = str_Format
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub
End Class
