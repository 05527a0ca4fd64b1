' Runs a paired Wilcoxon signed-rank test, using a normal approximation, on pairs of data-frame
' columns and sends the results to a report and/or grid output. The load handler fills three
' column lists and a factor combo from the data frame passed to the constructor. Picking a factor
' builds that column's level items on first use and caches them in two dictionaries. On OK the
' form checks the selection, builds a header from the chosen alternative hypothesis, and calls
' PairedWilcoxon once per column pair; each call appends rows to one shared result frame, which
' SetOutput then renders. The hypothesized median, confidence level, hypothesis type and numeric
' format are read from the controls during each test.
Imports CenterSpace.NMath.Stats

Public Class frmNonParametricWPair

#Region " Public variables "

    ''' <summary>
    ''' Windows passed to SetOutput when OK is pressed.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    ''' <summary>
    ''' Set to True whenever an exception is logged during the tests or a sort or rank step in
    ''' PairedWilcoxon fails.
    ''' </summary>
    Public ShowErrorList As Boolean

#End Region

#Region " Private variables "

    ''' <summary>
    ''' Only columns from index 1 upward are offered to the user; column 0 is skipped in the load
    ''' loop.
    ''' </summary>
    Private m_DataFrame As CenterSpace.NMath.Stats.DataFrame
    ''' <summary>
    ''' Level-item cache keyed by factor column, with m_dic2 holding a second set of items. Load
    ''' seeds a Nothing entry for every listed column, so the lookup in cboFactor_ValueChanged
    ''' always finds a key and Nothing means "not built yet".
    ''' </summary>
    Private m_dic1 As New Dictionary(Of DFColumn, Infragistics.Win.ValueListItem())
    Private m_dic2 As New Dictionary(Of DFColumn, Infragistics.Win.ValueListItem())
    Private m_loading As Boolean = True

    ''' <summary>
    ''' Starts from the global option and is replaced by txtNumericFormat_TextChanged; every number
    ''' in the result rows is formatted with it.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    ''' <summary>
    ''' Offset by one from the data frame: m_Columns(i - 1) supplies the icon and label for
    ''' m_DataFrame(i).
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

#End Region 'Variables

#Region " Methods "

#Region " Constructor "
    Public Sub New(ByVal _df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        m_DataFrame = _df
        m_Columns = _columns

        ' Sets a fixed dropdown list width only when the UI language is French.
        If CurrentLanguage = Language.French Then
            cboAlternativeHypothesis.DropDownListWidth = 104
        End If
    End Sub
#End Region

#Region " Control button "

#Region " OK "
    ''' <summary>
    ''' Checks the selection for the active page and refuses to run when no output is chosen. It
    ''' then runs one test per column pair into a shared result frame and hands that frame, with the
    ''' header text, to SetOutput.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'Sample 1 - Sample 2 
        If exbData.SelectedGroup.Key = "Column" Then 'Column
            ' Column mode needs at least one item in each list. Every item of lvwData1 is paired
            ' with every item of lvwData2, so 2 and 3 selections give 6 tests.
            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & lvwData2.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If
            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & lvwData1.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If
        ElseIf exbData.SelectedGroup.Key = "Factor" Then 'Factor
            If lvwData.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & lvwData.MainColumn.Text & " = ?", MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If
            If Me.cboFactor.SelectedIndex = -1 Then
                MsgBox(mainres.GetString("stat.select") & vbCrLf & vbCrLf & Me.grpFactor.Text & " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Exit Sub
            End If
            ' Equal indices mean both samples would be the same subset. This also rejects the case
            ' where neither level is selected (both -1).
            If Me.cboLevel1.SelectedIndex = Me.cboLevel2.SelectedIndex Then
                MsgBox(mainres.GetString("stat.sample2.is.sample1"), MsgBoxStyle.Information)
                cboLevel1.Focus()
                Exit Sub
            End If
        End If

        'Check output
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            ' With neither a report nor a grid target there is nothing to show, so a warning is
            ' logged and the dialog closes as cancelled.
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        'Report
        Cursor = Cursors.WaitCursor
        ' The header starts with two blank lines, followed by the resource text for the chosen
        ' alternative.
        Dim reportstring As String = vbCrLf & vbCrLf
        Dim res As New DataFrame
        res.AddColumn(New System.Data.DataColumn("variable", GetType(System.String)))

        'Hypothesis
        Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType)
            Case HypothesisType.Left
                reportstring &= mainres.GetString("test.head.08.ls")
            Case HypothesisType.Right
                reportstring &= mainres.GetString("test.head.08.rs")
            Case HypothesisType.TwoSided
                reportstring &= mainres.GetString("test.head.08.ts")
        End Select
        ' "X" in the resource text is the placeholder for the hypothesized median.
        reportstring = reportstring.Replace("X", txtHypMedian.Value.ToString) & vbCrLf

        ' An exception here is logged, but the output is still applied with whatever rows were
        ' added before it.
        Try
            If exbData.SelectedGroup.Key = "Column" Then
                For Each y As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData1.SelectedItems
                    For Each I As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData2.SelectedItems
                        PairedWilcoxon(res, CType(y.Tag, DFColumn), CType(I.Tag, DFColumn))
                    Next
                Next

            ElseIf exbData.SelectedGroup.Key = "Factor" Then
                'Get factor and its levels
                Dim myFactor As Factor = CType(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor()
                ' Subsets are looked up by the position of the level's display text in Levels. The
                ' grouping order is therefore taken to follow the level order.
                Dim subsets() As Subset = Subset.GetGroupings(myFactor)
                Dim mysubset1 As Subset = subsets(Array.IndexOf(myFactor.Levels, cboLevel1.SelectedItem.DisplayText))
                Dim mysubset2 As Subset = subsets(Array.IndexOf(myFactor.Levels, cboLevel2.SelectedItem.DisplayText))

                For Each y As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwData.SelectedItems
                    Dim mydf As DFColumn = CType(y.Tag, DFColumn)
                    Dim x1 As DFColumn = CType(mydf.SubColumn(mysubset1), DFColumn)
                    Dim x2 As DFColumn = CType(mydf.SubColumn(mysubset2), DFColumn)
                    ' The labels name each sub-column by source column and level. PairedWilcoxon
                    ' uses them in its row titles and messages.
                    x1.Label = mydf.Name & "-" + cboLevel1.SelectedItem.DisplayText
                    x2.Label = mydf.Name & "-" + cboLevel2.SelectedItem.DisplayText
                    PairedWilcoxon(res, x1, x2)
                Next
            End If
            res.RowKeyHeader = ""
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
        End Try

        'Get output and Apply output
        SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, res, reportstring, Me.Text, Nothing, Nothing, True)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
#End Region

#Region " Cancel  "
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#End Region

#Region " Form "
    Private Sub frmNonParametricWPair_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Cleared every time the form is activated.
        m_loading = False
    End Sub
    Private Sub frmNonParametricWPair_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops WinForms from entering its help-cursor mode; the topic file is the form
        ' name without "frm" plus ".htm".
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmNonParametricWPair_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled keeps F1 from bubbling up to the parent.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
#End Region

#Region " Load "

    ''' <summary>
    ''' Fills the column lists, the factor combo and the hypothesis combo, and sets up the numeric
    ''' edits and output combos. The form closes at once if the output combos cannot be initialized.
    ''' </summary>
    Private Sub frmNonParametricWPair_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Initialize list on factor page
        For i As Integer = 1 To m_DataFrame.Cols - 1
            ' The same DFColumn object is stored as the Tag of an item in each of the three lists
            ' and as the DataValue in cboFactor. Later handlers cast these back, and the
            ' dictionaries use the same objects as keys.
            Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwData.Items.Add("")
            item.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item.Value = m_DataFrame(i).Label
            item.Tag = m_DataFrame(i)
            item = Nothing
            item = lvwData2.Items.Add("")
            item.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item.Value = m_DataFrame(i).Label
            item.Tag = m_DataFrame(i)
            item = Nothing
            item = lvwData1.Items.Add("")
            item.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            item.Value = m_DataFrame(i).Label
            item.Tag = m_DataFrame(i)
            item = Nothing
            cboFactor.Items.Add(m_DataFrame(i), m_Columns(i - 1).Label).Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            m_dic1.Add(CType(m_DataFrame(i), CenterSpace.NMath.Stats.DFColumn), Nothing)
            m_dic2.Add(CType(m_DataFrame(i), CenterSpace.NMath.Stats.DFColumn), Nothing)
        Next
        Dim tmp As Infragistics.Win.ValueListItem
        ' Every HypothesisType value gets an item, and the two-sided one is preselected.
        For Each H As HypothesisType In [Enum].GetValues(GetType(HypothesisType))
            tmp = cboAlternativeHypothesis.Items.Add(H, Hypothesis(H))
            If CType(H, HypothesisType) = HypothesisType.TwoSided Then cboAlternativeHypothesis.SelectedItem = tmp
        Next

        'Intialize numeric edit txtCL
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        'Initialize numeric edit txtHypMedian
        InitializeNumericEdit(txtHypMedian, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblHypMean.Text)

        'Initialize output combo  
        If False = InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()

        'txtNumericFormat
        txtNumericFormat.Text = m_NumericFormat

        'Resize column
        exbData.ShowDefaultContextMenu = False
        ' The list captions become column headers, and the OK validation messages quote them.
        lvwData.MainColumn.Text = lvwData.Text
        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text

    End Sub
#End Region

#Region " Analysis "

    '--------------
    'Paired Wilcoxon
    '--------------
    Private Function PairedWilcoxon(ByVal df As DataFrame, ByVal item1 As DFColumn, ByVal item2 As DFColumn) As Boolean
        ' Tests H0 "median of item1 - item2 = hypothesized median" and appends a block of rows to
        ' df. It returns False, after logging, on unequal lengths, fewer than two usable pairs, a
        ' failed sort or rank, or any exception.
        Try

            ' Pairs are matched by row position, so both columns must have the same count; the
            ' warning lists both counts.
            If item1.Count <> item2.Count Then
                WriteLogMessages(New Exception(mainres.GetString("error.sample1.sample2")), TraceEventType.Warning, item1.Label.Trim & " = " & item1.Count & " ; " & item2.Label.Trim & " = " & item2.Count, False, CommonSound.newerror, True)
                Return False
            End If

            'Statistical analysis
            'Déclaration des variables
            Dim T(2)() As Double
            ' T is a three-row table with one slot per input row: row 0 holds the absolute shifted
            ' difference, row 1 its sign and row 2 its rank.
            For i As Integer = 0 To 2
                ReDim T(i)(item1.Count - 1)
            Next
            Dim Index As Integer
            Dim Value1 As Double
            Dim Value3 As Double

            'Déclarations 
            Dim C As Double
            Dim Titre As String
            Dim TitreH0 As String
            Dim seuil As Double
            Dim TestValStatM0, MAX, Somme1 As Double
            Dim Resultat As Boolean
            Dim Ecart As String
            Dim Dist As NormalDistribution

            'Mean Hypothesis
            Value1 = CType(txtHypMedian.Value, Double)

            'Defintion des tableaux
            Index = 0
            Value3 = 0
            For i As Integer = 0 To item1.Count - 1
                ' A row is used only when both values are numeric. A difference equal to the
                ' median gets sign 0, which adds nothing to Somme1 but still adds to C.
                If IsNumeric(item1(i)) And IsNumeric(item2(i)) Then
                    Value3 = CType(item1(i), Double) - CType(item2(i), Double) - Value1
                    T(0)(Index) = Math.Abs(Value3)
                    T(1)(Index) = CType(Math.Sign(Value3), Double)
                    Index += 1
                End If
            Next

            'Contrôle que l'échantillon n'est pas vide
            If Index < 2 Then
                ' Fewer than two usable pairs ends the test for this pair.
                WriteLogMessages(New Exception(mainres.GetString("out.sample.empty")), TraceEventType.Warning, "", False, CommonSound.newerror, True)
                Return False
            End If

            'Titre
            TitreH0 = "median of `" & item1.Label.Trim & "´ - `" & item2.Label.Trim & "´ = " & Value1.ToString
            ' Each row is shrunk to the number of usable pairs so the sort and rank only see
            ' filled slots.
            ReDim Preserve T(0)(Index - 1)
            ReDim Preserve T(1)(Index - 1)
            ReDim Preserve T(2)(Index - 1)
            ' SortMatrix is called with row 0 as the key and SortMatrixRank with rows 0 and 2, so
            ' the ranks in row 2 follow the absolute differences.
            If Not SortMatrix(T, 0) Then
                ShowErrorList = True
                Return False
            End If
            If Not SortMatrixRank(T, 0, 2) Then
                ShowErrorList = True
                Return False
            End If

            Somme1 = 0
            C = 0
            MAX = 0

            ' Somme1 is the signed-rank sum and C the sum of squared ranks. For differences 3, -1,
            ' 2 with ranks 3, 1, 2: Somme1 = 3 - 1 + 2 = 4, C = 9 + 1 + 4 = 14, and the statistic
            ' is 4 / sqrt(14) ≈ 1.069.
            For i As Integer = 0 To Index - 1
                Somme1 += T(1)(i) * T(2)(i)
                C += T(2)(i) * T(2)(i)
            Next i

            'Sort output
            Dim mysortedtable As New List(Of String)(Split(mainres.GetString("test.wpair"), vbCrLf))

            'report
            df.AddRow("", item1.Label.Trim & " - " & item2.Label.Trim)
            df.AddRow(mysortedtable.Item(0), Index.ToString)                                            'count
            df.AddRow(mysortedtable.Item(1), Format(txtHypMedian.Value, Me.m_NumericFormat))            'mean
            ' Mean signed rank: the signed-rank sum divided by the number of usable pairs.
            df.AddRow(mysortedtable.Item(2), Format(Somme1 / Index, Me.m_NumericFormat))                'mean
            df.AddRow(mysortedtable.Item(3), Format(Somme1, Me.m_NumericFormat))                        'Sum of ranks
            df.AddRow(mysortedtable.Item(4), Format(Somme1 / Math.Sqrt(C), Me.m_NumericFormat))         'TestValStat
            df.AddRow(mysortedtable.Item(5), mainres.GetString("test.approx.normal"))                   'Méthode

            Titre = "median of `" & item1.Label.Trim & "´ - `" & item2.Label.Trim & "´"
            Dist = New NormalDistribution(0, 1)
            ' A confidence of 95 gives seuil = 0.05.
            seuil = (1 - CType(txtCI.Value, Double) / 100)
            Ecart = ""
            TestValStatM0 = Somme1 / Math.Sqrt(C)

            ' The p-value comes from the standard normal CDF: two-sided 2·Φ(-|z|), right Φ(-z),
            ' left Φ(z). For z ≈ 1.069, two-sided gives about 2 × 0.1425 = 0.285.
            Select Case CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType)
                Case HypothesisType.TwoSided
                    MAX = Dist.CDF(-Math.Abs(TestValStatM0))
                    MAX = 2 * MAX
                    ' Resultat is True when the p-value exceeds seuil; 0.285 > 0.05 gives True,
                    ' which leads to the "reject" row below.
                    Resultat = (MAX > seuil)
                    Titre &= " <> "
                    Ecart = mainres.GetString("test.mean.different")
                Case HypothesisType.Right
                    MAX = Dist.CDF(-TestValStatM0)
                    Resultat = (MAX > seuil)
                    Titre &= " > "
                    Ecart = mainres.GetString("test.mean.greater")
                Case HypothesisType.Left
                    MAX = Dist.CDF(TestValStatM0)
                    Resultat = (MAX > seuil)
                    Titre &= " < "
                    Ecart = mainres.GetString("test.mean.less")
            End Select
            Titre &= txtHypMedian.Value.ToString

            df.AddRow(mysortedtable.Item(6), Format(MAX, Me.m_NumericFormat))        'Max
            df.AddRow(mysortedtable.Item(7), FormatNumber(seuil, 2))                 'Level

            'Critical value
            If CType(cboAlternativeHypothesis.SelectedItem.DataValue, HypothesisType) = HypothesisType.TwoSided Then
                ' TestValStatM0 is reused for the critical value. With seuil 0.05 this gives about
                ' 1.96 for two-sided and 1.645 for one-sided.
                TestValStatM0 = Dist.InverseCDF(1 - (seuil / 2))
            Else
                TestValStatM0 = Dist.InverseCDF(1 - (seuil))
            End If
            df.AddRow(mysortedtable.Item(8), Format(TestValStatM0, Me.m_NumericFormat))   'Critical value
            'Commentaire
            If Resultat = True Then
                ' When Resultat is True only this row is added. Otherwise four explanatory rows
                ' follow, quoting both labels, the level and the two hypotheses.
                df.AddRow(mysortedtable.Item(9), mainres.GetString("test.hypothesis.alternative.reject"))    'Hypothesis
            Else
                df.AddRow(mysortedtable.Item(9), mainres.GetString("test.hypothesis.alternative.accept"))    'Hypothesis
                df.AddRow("", mainres.GetString("test.comment.31").Replace("\0", item1.Label.Trim).Replace("\1", item2.Label.Trim))
                df.AddRow("", mainres.GetString("test.comment.32").Replace("\h", Ecart) & FormatPercent(seuil, 0) & mainres.GetString("test.level"))
                df.AddRow("", mainres.GetString("test.comment.another") & TitreH0 & " vs ")
                df.AddRow("", Titre & mainres.GetString("test.comment.another.2") & Val(seuil).ToString)
            End If
            ' A blank row separates the blocks written for successive pairs.
            df.AddRow("", "")

            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
            Return False
        End Try
    End Function
#End Region

#Region " NumericEdit event "

    ''' <summary>
    ''' The typed format is tried on a sample number to preview it. If formatting throws, "F4" is
    ''' used instead; Finally stores the chosen format both here and in StatsSettings either way.
    ''' </summary>
    Private Sub txtNumericFormat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim str As String = txtNumericFormat.Text.Trim

        Try
            'Display value
            lblNumericFormat.Text = (123.456789).ToString(str)
        Catch ex As Exception
            str = "F4"
        Finally
            m_NumericFormat = str
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    Private Sub txtAlpha_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtCI.DropDownClosed, txtHypMedian.DropDownClosed
        ' Commits the typed text so that reads of Value (confidence level, hypothesized median)
        ' see what the user entered.
        CType(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

#End Region

#Region " Factor event "
    ''' <summary>
    ''' Rebuilds both level combos for the chosen factor column. The level items are created only
    ''' the first time a column is chosen and reused afterwards from m_dic1 and m_dic2.
    ''' </summary>
    Private Sub cboFactor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFactor.ValueChanged
        Try
            Dim mydf As DFColumn = CType(cboFactor.SelectedItem.DataValue, DFColumn)
            cboLevel1.Items.Clear()
            cboLevel2.Items.Clear()
            ' Separate item instances are made for each combo rather than sharing one array. If a
            ' factor has no levels, the combos are left empty.
            If m_dic1(mydf) Is Nothing Then
                Cursor = Cursors.WaitCursor
                Dim list1 As New List(Of Infragistics.Win.ValueListItem)
                Dim list2 As New List(Of Infragistics.Win.ValueListItem)
                Dim obj As Object
                For Each f As Object In mydf.GetFactor.Levels
                    obj = f
                    list1.Add(New Infragistics.Win.ValueListItem(mydf, obj.ToString))
                    list2.Add(New Infragistics.Win.ValueListItem(mydf, obj.ToString))
                Next
                m_dic1(mydf) = list1.ToArray
                m_dic2(mydf) = list2.ToArray
                Cursor = Cursors.Default
                If m_dic1(mydf).Length = 0 Then Exit Sub
            End If

            cboLevel1.Items.AddRange(m_dic1(mydf))
            cboLevel2.Items.AddRange(m_dic2(mydf))
            ' Defaults to the first two levels so the samples differ. With only one level both
            ' combos point at index 0, which the OK handler rejects.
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
#End Region

#End Region 'Methods

End Class
