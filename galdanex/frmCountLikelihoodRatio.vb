' Runs a likelihood-ratio (G) test of independence on count cross-tables, with optional observed
' and expected tables and association measures, and sends the text and result tables to the report
' and grid outputs. The constructor receives the data frame and spread columns, and Load fills
' both variable lists from every frame column after the first, storing each DFColumn in the item's
' Tag. On OK there are two modes: the whole frame is read as one table with its first column as
' row keys, or every pair taken from the two lists is tabulated by count. Each table goes through
' LikelihoodRatio, which appends text and adds DataFrames to a shared list that SetOutput receives
' at the end. Every table is read with its last row and last column as totals.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports C1.Win.C1Input
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports CenterSpace.NMath.Stats.StatsFunctions
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView

''' <summary>
''' Cette classe effectue les contingences s'il nécéssaire le test 
''' d'indépendance du Chi-2
''' </summary>
''' <remarks></remarks>
Public Class frmCountLikelihoodRatio

    Public ReportWindow As frmReport
    Public ChartWindow As frmChart
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean
    ''' <summary>
    ''' Source data; column 0 serves as row keys in whole-table mode and is left out of both
    ''' variable lists.
    ''' </summary>
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Starts True and is cleared on the first activation of the form.
    ''' </summary>
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Format string used for every computed value; starts from the application option and is
    ''' replaced whenever txtNumericFormat changes.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat

    ''' <summary>
    ''' Spread columns matching the frame's columns shifted by one: frame column i takes its icon
    ''' from m_Columns(i - 1).
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' Variable selection is only required when pairs of selected columns are cross-tabulated;
        ' in whole-table mode the lists are disabled and ignored.
        If Not chkContingency.Checked Then
            If lvwData2.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + lvwData2.MainColumn.Text + " = ?",
                       MsgBoxStyle.Information)
                lvwData2.Focus()
                Exit Sub
            End If

            If lvwData1.SelectedItems.Count = 0 Then
                MsgBox(mainres.GetString("stat.select") + vbCrLf + vbCrLf + lvwData1.MainColumn.Text + " = ?",
                       MsgBoxStyle.Information)
                lvwData1.Focus()
                Exit Sub
            End If
        End If

        ' With neither a grid nor a report destination there is nowhere to put results, so a
        ' warning is logged and the dialog is cancelled before any computation.
        If DirectCast(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso
           DirectCast(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(
                New Exception(mainres.GetString("REPORT.ERROR.IN") + Me.Text + mainres.GetString("REPORT.ATTEMPT")),
                TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        ' The Finally block closes the form on success and on failure alike; DialogResult tells
        ' the caller which happened.
        Try
            Cursor = Cursors.WaitCursor
            Dim tmp As String = ""

            'Initialisation de la liste de DataFrames de résultats
            Dim lsdf As New List(Of DataFrame)

            Dim Z As New DoubleMatrix

            tmp &= vbCrLf
            tmp &= mainres.GetString("test.head.17") + vbCrLf

            If chkContingency.Checked Then
                ' The first column becomes the row keys and is then dropped, so GetOverAll works
                ' only on the count columns; the result is one table tested once.
                tmp &= LikelihoodRatio(lsdf, GetOverAll(m_DataFrame.SetRowKeys(m_DataFrame(0)).RemoveColumn(0)))
            Else

                Dim dftb As New DataFrame

                ' Every pair is tested, so choosing 2 variables in one list and 3 in the other
                ' gives 6 tables, each appending its own heading and results to the same text and
                ' list.
                For Each itmA As UltraListViewItem In lvwData1.SelectedItems
                    Dim COLA As DFColumn = DirectCast(itmA.Tag, CenterSpace.NMath.Stats.DFColumn)

                    For Each itmB As UltraListViewItem In lvwData2.SelectedItems
                        Dim COLB As DFColumn = DirectCast(itmB.Tag, CenterSpace.NMath.Stats.DFColumn)

                        ' Rows are keyed by the first list's variable and columns by the second's,
                        ' with cells holding counts.
                        dftb = m_DataFrame.Tabulate(COLA.Name, COLB.Name, COLB.Name, AddressOf Count)
                        ' The heading template has \X, \Y and \Z replaced by the two variable
                        ' names and the active child window title with any asterisks removed.
                        tmp &=
                            mainres.GetString("test.head.18").Replace("\X", COLA.Name).Replace("\Y", COLB.Name).Replace(
                                "\Z", frmMain.ActiveMdiChild.Text.Replace("*", "")) +
                            vbCrLf + vbCrLf
                        tmp &= LikelihoodRatio(lsdf, dftb)
                    Next
                Next
            End If

            ' The result tables collected in lsdf across all pairs are handed over together with
            ' the accumulated text.
            SetOutput(DirectCast(cboReport.SelectedItem, Output), DirectCast(cboGrid.SelectedItem, Output),
                      ReportWindow, GridWindow, lsdf, tmp, Me.Text, True)
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try
    End Sub
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmCountLikelihoodRatio_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub
    Private Sub frmCountLikelihoodRatio_HelpButtonClicked(sender As Object, e As CancelEventArgs) _
        Handles Me.HelpButtonClicked
        ' Marks the event handled so the default help behaviour does not run, then opens the page
        ' named after the form, here CountLikelihoodRatio.htm.
        e.Cancel = True
        ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm")
    End Sub
    Private Sub frmCountLikelihoodRatio_HelpRequested(sender As Object, hlpevent As HelpEventArgs) _
        Handles Me.HelpRequested
        ' Same help page as the title-bar button, reached through F1.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm")
    End Sub
    Private Sub frmCountLikelihoodRatio_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Remplissage des listes de variables
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim itm As UltraListViewItem
            ' Both lists get an identical item per column; the Tag holds the DFColumn that
            ' OK_Button_Click reads back for tabulation.
            itm = lvwData2.Items.Add("")
            itm.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            itm.Value = m_DataFrame.Item(i).Label
            itm.Tag = m_DataFrame.Item(i)
            itm = Nothing

            itm = lvwData1.Items.Add("")
            itm.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            itm.Value = m_DataFrame.Item(i).Label
            itm.Tag = m_DataFrame.Item(i)
            itm = Nothing
        Next
        ' The confidence level is limited to 0 to 100 percent; LikelihoodRatio turns it into the
        ' significance level.
        InitializeNumericEdit(txtCI, 0, 100, False, False, lblCL.Text)

        ' If the output combos cannot be set up, the form closes at once.
        If Not InitializeOutputCombo(cboReport, cboGrid) Then Me.Close()

        txtNumericFormat.Text = m_NumericFormat

        lvwData1.MainColumn.Text = lvwData1.Text
        lvwData2.MainColumn.Text = lvwData2.Text

    End Sub
    ''' <summary>
    ''' Builds one table's full result. It checks the totals, computes the G statistic and the
    ''' Pearson chi-square in one pass, then appends the optional observed, expected and association
    ''' sections and the test section, adding each result table to lsdf in that order. It returns an
    ''' empty string and adds nothing when any row or column total is zero.
    ''' </summary>
    Private Function LikelihoodRatio(lsdf As List(Of DataFrame), df As DataFrame) As String

        Dim tmp As String = "", nrow As Integer = 0, ncol As Integer = 0, esperance As Double = 0, diff As Double = 0,
            sum As Double = 0, khi2 As Double = 0, valeur As Double = 0
        Dim A As New DoubleMatrix

        A = df.ToDoubleMatrix  'Convertir les données en DoubleMatrix
        ' The last row and last column hold the totals, so nrow and ncol count only the data
        ' cells, and A(i, ncol), A(nrow, j) and A(nrow, ncol) are the row, column and grand
        ' totals.
        nrow = A.Rows - 1  'Recuperer le nombre de ligne
        ncol = A.Cols - 1  'Recuperer le nombre de colonne

        'Verification de la présence de données, un total=0 pour une ligne n'est pas possible
        '-----------------------------------------------------------------------------------
        For i As Integer = 0 To nrow - 1
            ' A zero total would make every expected count in that row zero and then be divided by
            ' below, so the table is rejected with a warning naming the level.
            If A(i, ncol) = 0 Then
                WriteLogMessages(New Exception(mainres.GetString("crosstab.nul.total")),
                                 TraceEventType.Warning,
                                 mainres.GetString("out.level") + df.RowKeys(i).ToString, False, CommonSound.newerror, True)
                Return ""
            End If
        Next

        'Verification de la présence de données, un total=0 pour une column n'est pas possible
        '-----------------------------------------------------------------------------------
        For j As Integer = 0 To ncol - 1
            If A(nrow, j) = 0 Then
                WriteLogMessages(New Exception(mainres.GetString("crosstab.nul.total")),
                                 TraceEventType.Warning,
                                 mainres.GetString("out.level") + df.ColumnNames(j), False, CommonSound.newerror, True)
                Return ""
            End If
        Next


        sum = 0
        khi2 = 0
        For i As Integer = 0 To nrow - 1
            For j As Integer = 0 To ncol - 1
                ' Empty cells are skipped because O·ln(O/E) tends to 0 as O tends to 0, and Log(0)
                ' is minus infinity. Example with counts 10, 20 / 30, 40: E(0,0) = 30 × 40 / 100 =
                ' 12 and the cell adds 10 × ln(10/12) ≈ −1.82; the four cells sum to about 0.402,
                ' so G ≈ 0.804.
                If A(i, j) > 0 Then
                    sum += A(i, j)*Math.Log(A(i, j)/(A(i, ncol)*A(nrow, j)/A(nrow, ncol)))
                End If
                ' The Pearson chi-square uses every cell, zeros included. For the same table the
                ' differences ±2 give about 0.794, and this value is used only by the association
                ' measures.
                esperance = A(i, ncol)*A(nrow, j)/A(nrow, ncol)
                diff = A(i, j) - esperance
                khi2 += diff*diff/esperance
            Next
        Next
        sum = 2*sum

        If chkCountObserved.Checked Then
            tmp &= vbCrLf + mainres.GetString("crosstab.count.observed") + vbCrLf
            tmp &= GetFormattedData(df, Nothing, Nothing, True, False, False)
            tmp &= vbCrLf
            ' The observed table joins lsdf only when it is shown.
            lsdf.Add(df)
        End If

        If chkCountExpected.Checked Then
            tmp &= vbCrLf + mainres.GetString("crosstab.count.expected") + vbCrLf
            tmp &= GetCountExpected(lsdf, df)
            tmp &= vbCrLf
        End If

        If chkStatContingency.Checked OrElse chkStatCramer.Checked OrElse
           chkStatKappa.Checked OrElse chkStatPhi.Checked Then

            ' df is reused for the association table, while the counts still come from A.
            df = New DataFrame
            tmp &= vbCrLf + mainres.GetString("test.stat.asso") + vbCrLf

            df.AddColumn(New DataColumn(mainres.GetString("test.stat.asso.value")))

            If chkStatCramer.Checked Then
                ' For a 2×2 table both Cramer and Phi are the signed phi coefficient: (10×40 −
                ' 20×30) / √(30×70×40×60) ≈ −0.089 in the example.
                If nrow = 2 And ncol = 2 Then
                    valeur = (A(0, 0)*A(1, 1) - A(0, 1)*A(1, 0))/
                             Math.Sqrt(A(0, ncol)*A(1, ncol)*A(nrow, 0)*A(nrow, 1))
                Else
                    ' Otherwise the value is √(chi² / N / (min(rows, columns) − 1)); with a single
                    ' row or column that divisor is zero, and the displayed value becomes **** in
                    ' that case.
                    valeur = Math.Sqrt(khi2/A(nrow, ncol)/CDbl(IIf(nrow < ncol, nrow - 1, ncol - 1)))
                End If
                df.AddRow(mainres.GetString("test.stat.asso.cramer"), If(nrow < 2 OrElse ncol < 2, "****", Format(valeur, m_NumericFormat)))
            End If

            If chkStatPhi.Checked Then
                If nrow = 2 And ncol = 2 Then
                    valeur = (A(0, 0)*A(1, 1) - A(0, 1)*A(1, 0))/
                             Math.Sqrt(A(0, ncol)*A(1, ncol)*A(nrow, 0)*A(nrow, 1))
                Else
                    valeur = Math.Sqrt(khi2/A(nrow, ncol))
                End If
                df.AddRow(mainres.GetString("test.stat.asso.phi"), Format(valeur, m_NumericFormat))
            End If

            If chkStatContingency.Checked Then
                ' Contingency coefficient √(chi²/(chi²+N)); the example gives √(0.794/100.794) ≈
                ' 0.089.
                valeur = Math.Sqrt(khi2/(khi2 + A(nrow, ncol)))
                df.AddRow(mainres.GetString("test.stat.asso.contingence"), Format(valeur, m_NumericFormat))
            End If

            If chkStatKappa.Checked Then
                ' Kappa needs a square table because it compares row i with column i. Observed
                ' agreement is (10+40)/100 = 0.5 and chance agreement is (30×40 + 70×60)/100² =
                ' 0.54, so kappa = (0.5 − 0.54)/(1 − 0.54) ≈ −0.087.
                If nrow = ncol Then
                    valeur = 0 : diff = 0
                    For i As Integer = 0 To nrow - 1
                        valeur += A(i, i)
                        diff += A(i, ncol)*A(nrow, i)
                    Next
                    valeur = valeur/A(nrow, ncol)
                    diff = diff/A(nrow, ncol)/A(nrow, ncol)
                    valeur = (valeur - diff)/(1 - diff)
                    df.AddRow(mainres.GetString("test.stat.asso.kappa"), Format(valeur, m_NumericFormat))
                Else
                    df.AddRow(mainres.GetString("test.stat.asso.kappa"), "****")
                End If
            End If

            'Ajout d'un DataFrame
            lsdf.Add(df)

            tmp &= GetFormattedData(df, Nothing, Nothing, True, False, False) + vbCrLf
        End If


        ' The test needs at least two levels on each side; otherwise no degrees of freedom remain
        ' and only a warning line is written.
        If nrow >= 2 AndAlso ncol >= 2 Then

            Dim alpha As Double = 1 - CDbl(txtCI.Value)/100  'Calcul du risque de première espèce
            ' Degrees of freedom are (rows − 1)(columns − 1), which is 1 for a 2×2 table; a
            ' confidence level of 95 gives alpha = 0.05.
            Dim tstk As ChiSquareDistribution = New ChiSquareDistribution((nrow - 1)*(ncol - 1))

            df = New DataFrame
            ' The resource text is split into lines and used by position, so it must hold at least
            ' seven. Row 0 holds the grand total, followed by G, the degrees of freedom, the
            ' p-value, alpha, the critical value and the decision.
            df.AddColumn(New DataColumn("variable", GetType(String)))

            'Initialisation du tableau de résultat
            Dim lstres As New List(Of String)(Split(mainres.GetString("test.chi2.likelihoodratio"), vbCrLf))

            ' On remplit, la statistique du test, son risque de première espèce et la région critique
            '---------------------------------------------------------------------------------------
            df.AddRow(lstres(0), A(nrow, ncol).ToString)
            valeur = sum
            df.AddRow(lstres(1), Format(valeur, m_NumericFormat))

            df.AddRow(lstres(2), ((nrow - 1)*(ncol - 1)).ToString)

            ' The p-value is the upper tail beyond G: for G ≈ 0.804 with 1 degree of freedom it is
            ' about 0.37, above 0.05, so independence is kept.
            sum = 1 - tstk.CDF(sum)
            Dim ishow As Boolean = sum < alpha
            df.AddRow(lstres(3), Format(sum, m_NumericFormat))
            df.AddRow(lstres(4), FormatNumber(alpha, 2))

            ' The critical value is the chi-square quantile at 1 − alpha, about 3.84 for alpha
            ' 0.05 and 1 degree of freedom; rejecting when p < alpha is equivalent to G exceeding
            ' it.
            valeur = tstk.InverseCDF(1 - alpha)
            df.AddRow(lstres(5), Format(valeur, m_NumericFormat))

            'On ajoute la conclusion
            '--------------------------------------------------------------------
            If ishow Then
                df.AddRow(lstres(6), mainres.GetString("test.hypothesis.reject"))
                df.AddRow("",
                          mainres.GetString("crosstab.conclusion") + FormatPercent(alpha, 0) +
                          mainres.GetString("test.level"))
            Else
                df.AddRow(lstres(6), mainres.GetString("test.hypothesis.accept"))
            End If

            df.AddRow("", "")  'Traitement pour la ligne vide

            'Ajout d'un DataFrame
            lsdf.Add(df)

            tmp &= GetFormattedData(df, Nothing, Nothing, True, False, True)
        Else
            'Lorsqu'il s'agit de la même variable
            WriteLogMessages(New Exception(mainres.GetString("test.chi2.identical")), TraceEventType.Warning, "", False,
                             CommonSound.newerror, True)
            tmp &= "**** " + mainres.GetString("test.chi2.identical") + " ****" + vbCrLf + vbCrLf
        End If

        Return tmp
    End Function
    ''' <summary>
    ''' Builds the expected-count table, with each cell equal to row total × column total / grand
    ''' total. It is keyed like the observed table but has no total row or column; the table is
    ''' added to lsdf and its formatted text is returned.
    ''' </summary>
    Private Function GetCountExpected(lsdf As List(Of DataFrame), df As DataFrame) As String
        Dim dfout As New DataFrame, A As New DoubleMatrix, lstres As New List(Of String), nrow As Integer = 0,
            ncol As Integer = 0

        A = df.ToDoubleMatrix  
        lstres = New List(Of String)

        nrow = A.Rows - 1
        ncol = A.Cols - 1


        'On ajoute les labels sur chaque colonne
        '---------------------------------------
        For i As Integer = 0 To ncol - 1
            dfout.AddColumn(New DataColumn(df.ColumnNames(i)))
        Next

        'On met à jour les valeurs
        '-------------------------
        For i As Integer = 0 To nrow - 1
            For j As Integer = 0 To ncol - 1
                lstres.Add(Format(A(i, ncol)*A(nrow, j)/A(nrow, ncol), m_NumericFormat))
            Next
            dfout.AddRow(df.RowKeys(i), lstres)
            ' The list is cleared after each row so the next row starts empty.
            lstres.Clear()
        Next

        'Ajout d'un DataFrame
        lsdf.Add(dfout)

        Return GetFormattedData(dfout, Nothing, Nothing, True, False, False)
    End Function
    Private Sub chkContingency_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkContingency.CheckedChanged
        ' In whole-table mode the pair lists play no part, so they are disabled.
        lvwData1.Enabled = Not chkContingency.Checked
        lvwData2.Enabled = Not chkContingency.Checked
    End Sub
    Private Sub txtAlpha_DropDownClosed(sender As Object, e As DropDownClosedEventArgs) _
        Handles txtCI.DropDownClosed
        ' Commits the value picked from the drop-down so that txtCI.Value is current when OK reads
        ' it.
        txtCI.UpdateValueWithCurrentText()
    End Sub
    Private Sub txtNumericFormat_TextChanged(sender As Object, e As EventArgs) Handles txtNumericFormat.TextChanged
        Dim ErrorFormat As String = txtNumericFormat.Text.Trim
        Try
            ' Formatting a sample number both previews the format and tests it; an invalid format
            ' throws, and the code falls back to F4.
            lblNumericFormat.Text = 123.456789.ToString(ErrorFormat)
        Catch ex As Exception
            ErrorFormat = "F4"
        Finally
            m_NumericFormat = ErrorFormat
            ' The chosen format is also written to the shared StatsSettings.NumericFormat, not
            ' only to this form's field.
            CenterSpace.NMath.Stats.StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    ''' <summary>
    ''' Donner à la classe un jeu de données
    ''' </summary>
    ''' <param name="_df">the DataFrame</param>
    ''' <remarks></remarks>
    Public Sub New(_df As DataFrame, _columns As FarPoint.Win.Spread.Columns)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        'Récupérer le jeu de données
        m_DataFrame = _df
        ' Only stores the inputs; the lists are filled later in Load.
        m_Columns = _columns


    End Sub
End Class
