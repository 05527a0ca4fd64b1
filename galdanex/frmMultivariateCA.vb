' Runs a correspondence analysis on variables picked in a dialog, and turns the results into a
' text report, optional charts and optional saved vectors and matrices. The OK handler builds a
' sub-table from the selected list items. In that table the principal rows and columns come first,
' and the supplementary ones follow. The handler passes the counts that mark those boundaries to
' PrintCA. PrintCA computes the eigen-decomposition and the coordinates, writes each requested
' report section to a temporary file, and reads the file back whole. For each axis pair it calls
' ChartDraw. Charts and saved results build up in the public ChartList, Vectors and Matrices
' lists.
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports System.IO

''' <summary>
''' The constructor must receive the sheet's data frame, with its row-label column at index 0, and
''' the matching spreadsheet columns, because Load and OK both rely on that layout.
''' </summary>
Public Class frmMultivariateCA

#Region "Variables declaration"
    ''' <summary>
    ''' Receives the report text through SetOutput once OK succeeds.
    ''' </summary>
    Public ReportWindow As frmReport
    ''' <summary>
    ''' One chart form is appended for each axis pair that ChartDraw plots.
    ''' </summary>
    Public ChartList As New List(Of frmChart)
    ''' <summary>
    ''' Set to True when PrintCA catches an error, in which case the returned report may be partial.
    ''' </summary>
    Public ShowErrorList As Boolean
    ''' <summary>
    ''' Results are saved on request under fixed keys such as EigenValue, EigenVector, RowProfile
    ''' and ColumnProfile; entries are appended on each run.
    ''' </summary>
    Public Vectors As New List(Of KeyValuePair(Of String, DoubleVector))
    Public Matrices As New List(Of KeyValuePair(Of String, DoubleMatrix))

    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Seeded from the application option and replaced whenever the format text box changes.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat
    Private m_lsAxisPlot As New List(Of AxisPlot)
    ''' <summary>
    ''' Starts True and becomes False once the form is first activated.
    ''' </summary>
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Spreadsheet columns used only for list icons; index i-1 pairs with data frame column i.
    ''' </summary>
    Private m_Columns As FarPoint.Win.Spread.Columns

#End Region

    ''' <summary>
    ''' Validates the choices, builds the analysis table with principal rows and columns ahead of
    ''' supplementary ones, derives their counts and hands them to PrintCA.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Exit Sub
        End If

        ' Any plot or save option counts as output, so a run is allowed even when the report
        ' target is empty.
        Dim bChart As Boolean = chkPlotRowPpal.Checked OrElse chkPlotRowSupp.Checked OrElse chkPlotColPpal.Checked OrElse chkPlotColSupp.Checked OrElse chkSaveEigenValue.Checked OrElse chkSaveEigenVector.Checked OrElse chkSaveRowCoordinate.Checked OrElse chkSaveColumnCoordinate.Checked

        ' With no report target and nothing else requested, a warning is logged and the dialog
        ' cancels.
        If CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso Not bChart Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        Dim Sep As String = vbCrLf & vbCrLf
        Dim iCnt As Integer

        Dim df As DataFrame = New DataFrame()
        Dim ipColCnt As Integer
        Dim jColCnt As Integer
        Dim jpColCnt As Integer

        ' Columns arrive in the list view's selection order; each Tag holds the DFColumn stored
        ' there by Load.
        For Each it As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
            Dim col As DFColumn = CType(it.Tag, DFColumn)
            df.AddColumn(col)
        Next

        ' Row keys come from column 0 of the full sheet, the label column that the list does not
        ' offer.
        df = df.SetRowKeys(m_DataFrame(0).ToStringArray)

        For i As Integer = 0 To df.Rows - 1
            ' Empty labels become 1-based positions, e.g. a blank third row is keyed "3", so every
            ' row has a printable name.
            If DirectCast(df.RowKeys, Object())(i).ToString = "" Then df.SetRowKey(i, (i + 1).ToString)
        Next

        ' jColCnt counts all selected columns and jpColCnt only the principal ones; columns from
        ' index jpColCnt on are supplementary.
        jColCnt = df.Cols
        jpColCnt = df.Cols
        If Not (txtSuppColumn.Value Is Nothing) AndAlso Not IsDBNull(txtSuppColumn.Value) Then
            ' The box holds the 1-based position of the first supplementary column: with 5 columns
            ' and a value of 4, jpColCnt is 3 and columns 4 and 5 are supplementary. Math.Min
            ' keeps jpColCnt within the column count.
            jpColCnt = Math.Min(CInt(txtSuppColumn.Value) - 1, df.Cols)
        End If

        If Not (txtSuppRow.Value Is Nothing) AndAlso Not IsDBNull(txtSuppRow.Value) Then
            ' Likewise the 1-based position of the first supplementary row; rows before it are
            ' principal.
            Dim dSuppRow As Integer = CInt(txtSuppRow.Value) - 1

            Dim tableau(df.Rows) As Object
            Dim Lst As New ArrayList
            ' Builds a marker column, 1 for principal rows and 0 for the rest, that travels with
            ' the rows through cleaning.
            For i As Integer = 1 To dSuppRow
                Lst.Add(1)
            Next
            For i As Integer = dSuppRow + 1 To df.Rows
                Lst.Add(0)
            Next
            df.AddColumn(New DFGenericColumn("", Lst.ToArray))
            df = df.CleanAndRemoveRows()
            ' Summing the surviving markers gives the number of principal rows left after
            ' cleaning: with 10 rows and a first supplementary row of 8, markers of 1 cover 7
            ' rows, and if one of them is dropped ipColCnt becomes 6.
            ipColCnt = CInt(StatsFunctions.NaNSum(df(df.Cols - 1)))
            iCnt = df.Rows
            ' The marker is removed so it never enters the analysis.
            df.RemoveColumn(df.Cols - 1)
        Else
            df = df.CleanAndRemoveRows()
            iCnt = df.Rows
            ' Without supplementary rows, all cleaned rows are principal.
            ipColCnt = df.Rows
        End If

        ' At least two principal rows and two principal columns are needed for one non-trivial
        ' factor; the dialog stays open so the choice can be changed.
        If ipColCnt < 2 OrElse jpColCnt < 2 Then
            MsgBox(mainres.GetString("analysis.data.few"), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Close runs in Finally, so the form shuts on success and on failure alike, and
        ' DialogResult tells the two apart.
        Try
            Cursor = Cursors.WaitCursor
            ' The report text is prefixed with two blank lines before it goes to the chosen
            ' output.
            Sep &= PrintCA(df, iCnt, ipColCnt, jColCnt, jpColCnt)

            SetOutput(CType(cboReport.SelectedItem, Output), ReportWindow, Sep, Me.Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Also called by OK when nothing would be produced.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#Region "Form events"
    Public Sub New(ByVal _df As DataFrame, ByVal _columns As FarPoint.Win.Spread.Columns)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_DataFrame = _df
        m_Columns = _columns

    End Sub

    Private Sub frmMultivariateCA_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmMultivariateCA_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode; the topic name drops "frm" from the form
        ' name, giving MultivariateCA.htm.
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmMultivariateCA_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled keeps F1 from being processed further; it opens the same topic
        ' as the help button.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmMultivariateCA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' Starts at column 1 because column 0 holds the row labels that OK uses as keys.
        For i = 1 To m_DataFrame.Cols - 1
            Dim lstv As Infragistics.Win.UltraWinListView.UltraListViewItem = Me.lvwVariables.Items.Add("")
            lstv.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            lstv.Value = m_DataFrame(i).Label
            lstv.Tag = m_DataFrame(i)
            lstv = Nothing
        Next

        With txtNFactor
            .MinValue = 1
            ' The factor count cannot exceed the smaller of the data's rows and columns, minus
            ' one; PrintCA clamps it again against the principal counts.
            .MaxValue = Math.Min(m_DataFrame.Rows - 1, m_DataFrame.Cols - 1)
        End With

        ' A maximum of Cols - 1 equals the number of data columns, so at most the last column can
        ' start the supplementary block.
        With txtSuppColumn
            .MinValue = 0
            .MaxValue = m_DataFrame.Cols - 1
        End With

        ' A maximum of Rows lets the last row be, at most, the first supplementary one.
        With txtSuppRow
            .MinValue = 0
            .MaxValue = m_DataFrame.Rows
        End With

        ' All variables start selected.
        If Me.lvwVariables.Items.Count > 0 Then
            Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem
            For Each item In Me.lvwVariables.Items
                Me.lvwVariables.SelectedItems.Add(item)
            Next item
        End If

        ' If the output combo cannot be set up, the dialog closes during Load.
        If Not InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        Me.txtNumericFormat.Text = m_NumericFormat

        exbData.ShowDefaultContextMenu = False
        ' Item 0 (principal) and item 1 (supplementary) name labels start checked for both columns
        ' and rows; ChartDraw reads those indexes.
        lstShowColumnName.SetItemChecked(0, True)
        lstShowColumnName.SetItemChecked(1, True)
        lstShowRowName.SetItemChecked(0, True)
        lstShowRowName.SetItemChecked(1, True)

    End Sub
#End Region

#Region "Print CA"
    ''' <summary>
    ''' Works on value, whose first ipColCnt rows and jpColCnt columns are principal, and returns
    ''' the full text of every requested section; charts and saved results are produced as side
    ''' effects.
    ''' </summary>
    Private Function PrintCA(df As DataFrame, iCnt As Integer, ipColCnt As Integer, jColCnt As Integer, jpColCnt As Integer) As String
        Dim Sep As String = ""
        ' Sections are written to a temp file and read back whole at the end; Finally deletes the
        ' file.
        Dim temp As String = My.Computer.FileSystem.GetTempFileName
        Dim sr As StreamReader
        Dim sw As StreamWriter

        Dim ColumnLabels() As String

        Dim Dist As Double
        Dim cordiq, cordjq As DoubleMatrix

        Dim RowNames() As String

        Dim dTotal As Double
        Dim dInertie As Double

        '-- Compte le nombre d'impression --
        Dim totalprint As Integer = 0

        Try
            sw = New StreamWriter(temp)

            ' totalprint counts the requested sections; each printed section lowers it and adds a
            ' form feed only while more sections remain.
            totalprint = PrintCount(grpPrint)
            Dim I, J, K As Integer

            'Evalue le nombre de Facteur 
            Dim tcijp As DoubleMatrix
            Dim jp As DoubleVector
            tcijp = New DoubleMatrix(jpColCnt, jpColCnt)
            jp = New DoubleVector(jpColCnt)
            Dim NFac As Integer
            ' At most min(principal rows, principal columns) minus one factors carry inertia, e.g.
            ' 6 rows by 4 columns gives 3.
            NFac = Math.Min(ipColCnt - 1, jpColCnt - 1)

            Dim value As DoubleMatrix
            value = df.ToDoubleMatrix()
            Dim dMaxFac As Integer
            dMaxFac = CInt(txtNFactor.Value)

            RowNames = m_DataFrame(0).ToStringArray()
            ColumnLabels = df.ColumnNames

            Array.Copy(DirectCast(df.RowKeys, Object()), RowNames, DirectCast(df.RowKeys, Object()).Length)

            ' The requested factor count is clamped, so the coordinate matrices have dMaxFac
            ' columns.
            dMaxFac = Math.Min(dMaxFac, NFac)

            ' ip holds row sums over the principal columns for every row; jp0 holds column sums
            ' over the principal rows for every column, supplementary ones included.
            Dim ip(iCnt - 1), jp0(jColCnt - 1) As Double

            'Calculate dTotal and sums rows of tcijp
            For Index As Integer = 0 To ipColCnt - 1
                For J = 0 To jpColCnt - 1
                    ip(Index) += value(Index, J)
                Next J
                ' Only principal rows add to dTotal, the grand total of the principal block.
                dTotal += ip(Index)

                For J = 0 To jpColCnt - 1
                    ' Only the lower triangle is accumulated here; the scaling loop below mirrors
                    ' it to the upper half. A principal row whose sum is zero makes this a
                    ' division by zero.
                    For K = 0 To J
                        tcijp(J, K) += value(Index, J) * value(Index, K) / ip(Index)
                    Next
                Next J

                For J = 0 To jColCnt - 1
                    jp0(J) += value(Index, J)
                Next
            Next Index

            'Calculate sum of row supp
            For Index As Integer = ipColCnt To iCnt - 1
                ' Supplementary rows need their sums too, because the row coordinate loop below
                ' divides by ip for every row.
                For J = 0 To jpColCnt - 1
                    ip(Index) += value(Index, J)
                Next J
            Next Index

            'Calculate Chi2 COVARIANCE
            For J = 0 To jpColCnt - 1
                For K = 0 To J
                    ' Each entry becomes the sum over rows of x_ij x_ik / (r_i sqrt(c_j c_k)), a
                    ' symmetric matrix whose eigen-decomposition gives the factors.
                    tcijp(J, K) = tcijp(J, K) / Math.Sqrt(jp0(J) * jp0(K))
                    tcijp(K, J) = tcijp(J, K)
                Next
            Next

            ' Jacobi fills jp with eigenvalues and leaves the eigenvectors in the columns of
            ' tcijp, which is how the code below reads them; the first pair is then discarded as
            ' the trivial one.
            Jacobi(tcijp, jp, jpColCnt, 0.0000001)

            Dim dTrace As Double
            dTrace = jp(0)

            ' Drops jp(0) by reversing, trimming the last item and reversing back: [1, 0.4, 0.1]
            ' becomes [0.4, 0.1].
            jp = jp.Reverse.Resize(jp.Length - 1).Reverse

            'Convert matrice tcijp to dataframe
            Dim df_Jacobi As New DataFrame(tcijp.ToDataTable())
            'Delete column coord final
            tcijp = df_Jacobi.RemoveColumn(0).ToDoubleMatrix()

            Dim dSumFac As Double
            ' The sum of the NFac kept eigenvalues is the denominator for the percentages.
            For Fac As Integer = 0 To NFac - 1
                dSumFac += jp(Fac)
            Next

            Dim I2, l As Integer

            'Impression des valeurs et vecteurs propres
            If chkPrintEigenValue.Checked Then
                totalprint -= 1
                Sep = ""
                Sep &= vbCrLf
                Sep &= mainres.GetString("multivariate.out.1") & vbCrLf & vbCrLf

                Sep &= "------*----------*--------*--------*" & New String("—"c, 53) & vbCrLf
                Sep &= mainres.GetString("multivariate.out.110") & vbCrLf
                Sep &= "------*----------*--------*--------*" & New String("—"c, 53) & vbCrLf

                For LineT As Integer = 0 To NFac - 1
                    ' Avg is the factor's share of inertia and Sum the running total; a local
                    ' declared without an initializer inside a VB loop keeps its value between
                    ' iterations, so Sum accumulates.
                    Dim Avg As Double = jp(LineT) / dSumFac
                    Dim Sum As Double
                    Sum += Avg
                    ' Bar length is the share times 50, e.g. 0.3 gives 15 stars, printed as ten
                    ' stars, a bar, then five.
                    Dim Longeur As Integer = CInt(Avg * 50)
                    Sep &= (LineT + 1).ToString.PadLeft(5) & " | " & Format(jp(LineT), "0.000000 ") & "| " & Format(Avg, "##0.0000").PadLeft(6) & " | " & Format(Sum, "##0.0000").PadLeft(6) & " |"

                    Dim LongeurLine As Integer
                    LongeurLine = 0
                    For Line As Integer = 1 To Longeur
                        Sep &= "*"
                        LongeurLine += 1
                        If LongeurLine = 10 Then
                            Sep &= "|"
                            LongeurLine = 0
                        End If
                    Next
                    sw.WriteLine(Sep)
                    Sep = ""
                Next

                ' Sep is empty here, so this line only writes the form feed when later sections
                ' follow.
                sw.WriteLine(Sep & CType(IIf(totalprint > 0, ChrW(12), ""), String))
            End If

            If (chkPrintEigenVector.Checked) Then
                totalprint -= 1
                Dim strCount As String = ""
                Dim Length As Integer = 6
                ' There is one header cell per eigenvector column, jpColCnt - 1 of them after the
                ' trivial one was dropped.
                For J = 1 To jpColCnt - 1
                    strCount &= "————————————————*"
                Next

                Sep = vbCrLf
                Sep &= mainres.GetString("multivariate.out.108") & vbCrLf
                Sep &= New String("—"c, Length) & "---*" & strCount & vbCrLf
                Sep &= "Variable".PadLeft(Length) & " |"
                For J = 1 To jpColCnt - 1
                    Sep &= mainres.GetString("multivariate.out.109") & J.ToString.PadRight(2) & "|"
                Next

                Sep &= vbCrLf
                Sep &= New String("—"c, Length) & "---*" & strCount & vbCrLf

                For Ligne As Integer = 0 To jpColCnt - 1
                    ' Labels are trimmed, then left-padded and cut to eight characters so the
                    ' column stays aligned.
                    Sep &= ColumnLabels(Ligne).Trim.PadLeft(Length + 2).Substring(0, Length + 2) & " |"
                    For Col As Integer = 0 To jpColCnt - 2
                        Sep &= Format(tcijp(Ligne, Col), "0.000000000;-0.000000000").PadLeft(15) & " |"
                    Next
                    Sep &= vbCrLf
                    l = l + 1
                    ' After MaxLineCount rows the header is repeated and a form feed ends the
                    ' page; l is reset to count the next page.
                    If OptionData.InsertPageBreak Then
                        If l = OptionData.MaxLineCount Then

                            Sep &= vbCrLf & "Variable".PadLeft(Length) & " |"
                            For K = 0 To jpColCnt - 2
                                Sep &= mainres.GetString("multivariate.out.109") & (K + 1).ToString.PadRight(2) & "|"
                            Next
                            Sep &= vbCrLf
                            Sep &= New String("—"c, Length) & "-*" & strCount & vbCrLf
                            l = 0
                            sw.WriteLine(Sep & ChrW(12))
                            Sep = ""
                        End If
                    End If
                Next
                sw.WriteLine(Sep & CType(IIf(totalprint > 0, ChrW(12), ""), String))
                Sep = ""
            End If

            'Evalue ligne coord
            cordiq = New DoubleMatrix(iCnt, dMaxFac)
            cordjq = New DoubleMatrix(jColCnt, dMaxFac)

            For J = 0 To jpColCnt - 1
                For K = 0 To dMaxFac - 1
                    ' Principal column coordinates are the eigenvectors scaled by sqrt(eigenvalue
                    ' times total over column sum).
                    cordjq(J, K) = tcijp(J, K) * Math.Sqrt(jp(K) * dTotal / jp0(J))
                Next K
            Next J

            'Evalue colonne coord
            For I = 0 To iCnt - 1
                For J = 0 To jpColCnt - 1
                    For K = 0 To dMaxFac - 1
                        ' Each row coordinate is the profile-weighted sum of the principal column
                        ' coordinates divided by sqrt(eigenvalue); supplementary rows are
                        ' projected the same way because ip was filled for them.
                        cordiq(I, K) += (cordjq(J, K) * value(I, J) / ip(I) / Math.Sqrt(jp(K)))
                    Next
                Next
            Next I

            'Evalue colonne suppl coord
            For J = jpColCnt To jColCnt - 1
                For I = 0 To ipColCnt - 1
                    For K = 0 To dMaxFac - 1
                        cordjq(J, K) += (cordiq(I, K) * value(I, J) / jp0(J) / Math.Sqrt(jp(K)))
                    Next
                Next
            Next J

            If chkPrintColumnProfiles.Checked OrElse chkPrintColumnSupp.Checked OrElse chkPrintRowProfiles.Checked OrElse chkPrintRowSupp.Checked Then
                Dim Bor(3) As Integer
                Dim TitreBorder(2) As String
                Dim TitreBor(2) As String
                Dim Tp As VST.SelectPoint

                ' The flag is tested bitwise below: bit 1 selects the principal block and bit 2
                ' the supplementary block.
                Tp = GetPrintedPoint(chkPrintRowProfiles, chkPrintRowSupp)

                Dim Tp1 As VST.SelectPoint
                'get information of printing
                Tp1 = GetPrintedPoint(chkPrintColumnProfiles, chkPrintColumnSupp)

                Dim NumberSpace As Integer = 6        'Indice variable length

                Dim Dist2, Contr2, Coord2 As Double()
                ' VB array bounds are upper indexes, so these hold dMaxFac + 1 slots, and only the
                ' first dMaxFac are used.
                Dist2 = New Double(dMaxFac) {}
                Contr2 = New Double(dMaxFac) {}
                Coord2 = New Double(dMaxFac) {}

                Dim Chi2, Distmm, Contr As Double

                Dim StrLine As String = "———-——*————————*—————-——-—---------———*"
                Dim StrTitre As String = mainres.GetString("multivariate.out.106x")
                Dim StrBlank As String = New String(" "c, 39)

                ' Each factor adds a Coord/Corr/Contr group to the header lines.
                For Coord As Integer = 1 To dMaxFac
                    StrLine &= "—————--------————--————*"
                    StrTitre &= "   Coord   Corr  Contr |"
                    StrBlank &= mainres.GetString("multivariate.out.001").PadLeft(16) & Coord.ToString.PadLeft(3) & "     "
                Next Coord

                StrLine &= vbCrLf
                StrTitre &= vbCrLf

                ' Dist is the chi-square statistic of the principal block divided by the total,
                ' i.e. the total inertia; it is the denominator of each row's and column's inertia
                ' share.
                For I = 0 To ipColCnt - 1
                    For J = 0 To jpColCnt - 1
                        Dist += 1 / jp0(J) / ip(I) * (value(I, J) - jp0(J) * ip(I) / dTotal) * (value(I, J) - jp0(J) * ip(I) / dTotal)
                    Next J
                Next I

                'Fixe le bornes
                Bor(1) = 0
                Bor(2) = ipColCnt
                Bor(3) = iCnt

                TitreBorder(1) = mainres.GetString("multivariate.out.112x") & StrTitre
                TitreBorder(2) = mainres.GetString("multivariate.out.112x") & StrTitre

                TitreBor(1) = mainres.GetString("multivariate.out.31")
                TitreBor(2) = mainres.GetString("multivariate.out.32")

                For I1 As Integer = 1 To 2
                    If (I1 And Tp) <> 0 Then
                        I2 = 0
                        ' An empty block, e.g. one with no supplementary rows, is skipped without
                        ' using up a section count.
                        If (Bor(I1) = Bor(I1 + 1)) Then
                            GoTo SuivantF
                        End If
                        totalprint -= 1
                        Sep = Sep & TitreBor(I1) & vbCrLf
                        Sep = Sep & StrBlank & vbCrLf
                        Sep = Sep & StrLine & TitreBorder(I1) & StrLine

                        'Print table
                        For I = Bor(I1) To Bor(I1 + 1) - 1
                            Chi2 = 0.0
                            I2 = I2 + 1

                            For J = 0 To jpColCnt - 1
                                ' Chi2 is the squared chi-square distance from the row profile to
                                ' the average profile; multiplied by the row mass it gives the
                                ' row's inertia Distmm.
                                Chi2 += (value(I, J) / ip(I) - jp0(J) / dTotal) * (value(I, J) / ip(I) - jp0(J) / dTotal) * dTotal / jp0(J)
                            Next J
                            Distmm = Chi2 * ip(I) / dTotal
                            Contr = 0.0

                            For J = 0 To dMaxFac - 1
                                ' Contr totals the squared cosines over the kept factors, i.e. how
                                ' well the row is represented, and is printed first.
                                Contr += cordiq(I, J) * cordiq(I, J) / Chi2
                            Next

                            'Calcule contribution des Var.
                            For J = 0 To dMaxFac - 1
                                ' For each factor, Dist2 is the squared cosine and Contr2 the
                                ' row's share of that factor's eigenvalue; Coord2 sums those
                                ' shares but is not printed.
                                Dist2(J) = cordiq(I, J) * cordiq(I, J) / Chi2
                                Contr2(J) = ip(I) / dTotal * cordiq(I, J) * cordiq(I, J) / jp(J)
                                Coord2(J) += Contr2(J)
                            Next J

                            'Imprime la ligne
                            Sep = Sep & (I + 1 - Bor(I1)).ToString.PadLeft(5) & " | " & RowNames(I).PadRight(7).Substring(0, 7) & "|"
                            Sep = Sep & Format(Contr, " 0.000 ").PadLeft(8)
                            Sep = Sep & Format(ip(I) / dTotal, " 0.000 ").PadLeft(5)
                            ' Prints the share of total inertia, e.g. 0.05 out of 0.25 prints
                            ' 0.200.
                            Sep = Sep & Format(Distmm / Dist, " 0.000 ").PadLeft(4) & "|"
                            For J = 0 To dMaxFac - 1
                                Sep = Sep & Format(cordiq(I, J), " 0.000;-0.000").PadLeft(8)
                                Sep = Sep & Format(Dist2(J), "0.000").PadLeft(7)
                                Sep = Sep & Format(Contr2(J), "0.000").PadLeft(7) & " |"
                            Next
                            Sep = Sep & vbCrLf

                            dInertie += Distmm
                            If OptionData.InsertPageBreak Then
                                ' A page break is inserted only when more rows follow in the
                                ' block, so no empty page is started.
                                If I2 = OptionData.MaxLineCount AndAlso I <> Bor(I1 + 1) - 1 Then
                                    Sep = Sep & ChrW(12) & vbCrLf
                                    Sep = Sep & StrLine & TitreBorder(I1) & StrLine.Replace(vbCrLf, "")
                                    I2 = 0
                                    sw.WriteLine(Sep)
                                    Sep = ""
                                End If
                            End If
                        Next I
                        'End table
                        Sep = Sep & StrLine
                        sw.WriteLine(Sep & CType(IIf(totalprint > 0, ChrW(12), ""), String))
                        Sep = ""
                    End If

SuivantF:       Next
                'Fixe le bornes
                Bor(1) = 0
                Bor(2) = jpColCnt
                Bor(3) = jColCnt

                TitreBorder(1) = mainres.GetString("multivariate.out.112x") & StrTitre
                TitreBorder(2) = mainres.GetString("multivariate.out.112x") & StrTitre

                TitreBor(1) = mainres.GetString("multivariate.out.33")
                TitreBor(2) = mainres.GetString("multivariate.out.34")

                For I1 As Integer = 1 To 2
                    If (I1 And Tp1) <> 0 Then
                        I2 = 0
                        If (Bor(I1) = Bor(I1 + 1)) Then
                            GoTo SuivantC
                        End If
                        totalprint -= 1
                        Sep = Sep & TitreBor(I1) & vbCrLf
                        Sep = Sep & StrBlank & vbCrLf
                        Sep = Sep & StrLine & TitreBorder(I1) & StrLine

                        'Impression de la table
                        For I = Bor(I1) To Bor(I1 + 1) - 1
                            Chi2 = 0.0
                            I2 = I2 + 1
                            For J = 0 To ipColCnt - 1
                                ' The column profile distance runs over the principal rows,
                                ' reading the column's entries as value(J, I).
                                Chi2 += (value(J, I) / jp0(I) - ip(J) / dTotal) * (value(J, I) / jp0(I) - ip(J) / dTotal) * dTotal / ip(J)
                            Next J
                            Distmm = Chi2 * jp0(I) / dTotal
                            Contr = 0.0

                            For J = 0 To dMaxFac - 1
                                Contr += cordjq(I, J) * cordjq(I, J) / Chi2
                            Next

                            'Calcule contribution des Var.
                            For J = 0 To dMaxFac - 1
                                Dist2(J) = cordjq(I, J) * cordjq(I, J) / Chi2
                                Contr2(J) = jp0(I) / dTotal * cordjq(I, J) * cordjq(I, J) / jp(J)
                                Coord2(J) += Contr2(J)
                            Next J

                            'Imprime la ligne
                            Sep = Sep & (I + 1 - Bor(I1)).ToString.PadLeft(5) & " | " & ColumnLabels(I).PadRight(7).Substring(0, 7) & "|"
                            Sep = Sep & Format(Contr, " 0.000 ").PadLeft(8)
                            Sep = Sep & Format(jp0(I) / dTotal, " 0.000 ").PadLeft(5)
                            Sep = Sep & Format(Distmm / Dist, " 0.000 ").PadLeft(4) & "|"

                            For J = 0 To dMaxFac - 1
                                Sep = Sep & Format(cordjq(I, J), " 0.000;-0.000").PadLeft(8)
                                Sep = Sep & Format(Dist2(J), "0.000").PadLeft(7)
                                Sep = Sep & Format(Contr2(J), "0.000").PadLeft(7) & " |"
                            Next
                            Sep = Sep & vbCrLf

                            dInertie = dInertie + Distmm
                            If OptionData.InsertPageBreak Then
                                If I2 = OptionData.MaxLineCount AndAlso I <> Bor(I1 + 1) - 1 Then
                                    Sep = Sep & ChrW(12) & vbCrLf
                                    Sep = Sep & StrLine & TitreBorder(I1) & StrLine
                                    I2 = 0
                                    sw.WriteLine(Sep)
                                    Sep = ""
                                End If
                            End If
                        Next

                        'End table
                        Sep = Sep & StrLine

                        sw.WriteLine(Sep & CType(IIf(totalprint > 0, ChrW(12), ""), String))
                        Sep = ""
                    End If
SuivantC:       Next
            End If

            'Sauvegarde les valeurs propres
            If chkSaveEigenValue.Checked Then
                ' jp no longer holds the trivial eigenvalue; the saved eigenvectors are jpColCnt
                ' by jpColCnt - 1, and the coordinate matrices have dMaxFac columns.
                Vectors.Add(New KeyValuePair(Of String, DoubleVector)("EigenValue", jp))
            End If

            'Sauvegarde les vecteurs propres
            If chkSaveEigenVector.Checked Then
                Matrices.Add(New KeyValuePair(Of String, DoubleMatrix)("EigenVector", tcijp))
            End If

            'Sauvegarde les coord. ligne
            If chkSaveRowCoordinate.Checked Then
                Matrices.Add(New KeyValuePair(Of String, DoubleMatrix)("RowProfile", cordiq))
            End If

            'Sauvegarde les coord. colonnes
            If chkSaveColumnCoordinate.Checked Then
                Matrices.Add(New KeyValuePair(Of String, DoubleMatrix)("ColumnProfile", cordjq))
            End If

            If chkPlotRowPpal.Checked OrElse chkPlotRowSupp.Checked OrElse chkPlotColPpal.Checked OrElse chkPlotColSupp.Checked Then
                ' ResolveAxis turns the biplot text and the factor count into axis pairs, and each
                ' pair gets its own chart.
                m_lsAxisPlot = ResolveAxis(dMaxFac, txtBiplot)

                For Each axis As AxisPlot In m_lsAxisPlot
                    ChartDraw(cordiq, cordjq, RowNames, ColumnLabels, axis, iCnt, ipColCnt, jColCnt, jpColCnt)
                Next
            End If

            ' The writer must be closed before reading so that buffered text reaches the file.
            sw.Close()
            sr = New StreamReader(temp)

            Sep = sr.ReadToEnd()
            sr.Close()

        Catch ex As Exception
            ' On error, Sep holds whatever text was built in memory at that point, and that is
            ' what gets returned.
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            ShowErrorList = True
        Finally
            ' After a normal run these repeat closes that have already happened; after an error
            ' they release the file before it is deleted.
            If sr IsNot Nothing Then sr.Close()
            If sw IsNot Nothing Then sw.Close()
            If File.Exists(temp) Then File.Delete(temp)
        End Try

        Return Sep

    End Function

    ''' <summary>
    ''' Opens a new chart document and adds up to four scatter series (principal and supplementary
    ''' columns and rows) on the factor pair in axis, whose numbers are 1-based factor indexes; it
    ''' always returns True.
    ''' </summary>
    Private Function ChartDraw(iFactors As DoubleMatrix, jfactors As DoubleMatrix, RowNames() As String, ColumnNames() As String, axis As AxisPlot, iCnt As Integer, ipColCnt As Integer, jColCnt As Integer, jpColCnt As Integer) As Boolean
        Dim sp As frmChart = CType(frmMain.Create(New frmChart(), DocumentClass.Chart, False, ""), frmChart)
        sp.SetChange(True)
        Dim c1chart As C1.Win.C1Chart.C1Chart = sp.Chart

        'Init chart, title, axis, ...
        ChartTools.InitializeMVAChart(c1chart)
        Dim SerieCnt As Integer = 0
        Dim label As C1.Win.C1Chart.Label
        c1chart.Header.Visible = False
        ' Clearing the series list makes SerieCnt equal to the index of the next series added,
        ' which is the index the labels below attach to.
        c1chart.ChartGroups(0).ChartData.SeriesList.Clear()

        '--- Col Profil ---
        If chkPlotColPpal.Checked Then
            ' Keeps the first jpColCnt rows of the column coordinates by removing the
            ' supplementary range, then takes factor columns axis.X - 1 and axis.Y - 1.
            Dim Coord_x As Double() = (New DataFrame(jfactors.ToDataTable()).RemoveRows(New Subset(jpColCnt, jColCnt - jpColCnt))(axis.X - 1)).ToDoubleArray()
            Dim Coord_y As Double() = (New DataFrame(jfactors.ToDataTable()).RemoveRows(New Subset(jpColCnt, jColCnt - jpColCnt))(axis.Y - 1)).ToDoubleArray()

            'Add label
            If lstShowColumnName.GetItemChecked(0) Then
                For I As Integer = 0 To Coord_x.Length - 1
                    label = c1chart.ChartLabels.LabelsCollection.AddNewLabel()
                    label.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
                    label.AttachMethodData.GroupIndex = 0
                    ' Labels attach by series and point index, so SerieCnt must match the series
                    ' that is added right after.
                    label.AttachMethodData.SeriesIndex = SerieCnt
                    label.AttachMethodData.PointIndex = I
                    label.Text = ColumnNames(I)
                    label.Visible = True
                Next
            End If

            ''Add Serie
            Dim cs As C1.Win.C1Chart.ChartDataSeries = c1chart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
            cs.X.CopyDataIn(Coord_x)
            cs.Y.CopyDataIn(Coord_y)
            cs.SymbolStyle.Color = Color.Red
            cs.SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Box
            cs.SymbolStyle.Size = 6
            cs.LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            cs.Label = String.Format("col ppal - {0}", cs.Length)

            SerieCnt = SerieCnt + 1
        End If

        If chkPlotColSupp.Checked Then
            ' Removing the first jpColCnt rows leaves only the supplementary columns, so the label
            ' names are offset by jpColCnt.
            Dim Coord_x As Double() = (New DataFrame(jfactors.ToDataTable()).RemoveRows(New Subset(0, jpColCnt))(axis.X - 1)).ToDoubleArray()
            Dim Coord_y As Double() = (New DataFrame(jfactors.ToDataTable()).RemoveRows(New Subset(0, jpColCnt))(axis.Y - 1)).ToDoubleArray()

            'Add label
            If lstShowColumnName.GetItemChecked(1) Then
                For I As Integer = 0 To Coord_x.Length - 1
                    label = c1chart.ChartLabels.LabelsCollection.AddNewLabel()
                    label.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
                    label.AttachMethodData.GroupIndex = 0
                    label.AttachMethodData.SeriesIndex = SerieCnt
                    label.AttachMethodData.PointIndex = I
                    label.Text = ColumnNames(I + jpColCnt)
                    label.Visible = True
                Next
            End If

            ''Add Serie
            Dim cs As C1.Win.C1Chart.ChartDataSeries = c1chart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
            cs.X.CopyDataIn(Coord_x)
            cs.Y.CopyDataIn(Coord_y)
            cs.SymbolStyle.Color = Color.Blue
            cs.SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Box
            cs.SymbolStyle.Size = 6
            cs.LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            cs.Label = String.Format("col supp - {0}", cs.Length)

            SerieCnt = SerieCnt + 1
        End If

        '-- Row Profil --
        If chkPlotRowPpal.Checked Then
            Dim Coord_x As Double() = (New DataFrame(iFactors.ToDataTable()).RemoveRows(New Subset(ipColCnt, iCnt - ipColCnt))(axis.X - 1)).ToDoubleArray()
            Dim Coord_y As Double() = (New DataFrame(iFactors.ToDataTable()).RemoveRows(New Subset(ipColCnt, iCnt - ipColCnt))(axis.Y - 1)).ToDoubleArray()

            'Add label
            If lstShowRowName.GetItemChecked(0) Then
                For I As Integer = 0 To Coord_x.Length - 1
                    label = c1chart.ChartLabels.LabelsCollection.AddNewLabel()
                    label.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
                    label.AttachMethodData.GroupIndex = 0
                    label.AttachMethodData.SeriesIndex = SerieCnt
                    label.AttachMethodData.PointIndex = I
                    label.Text = RowNames(I)
                    label.Visible = True
                Next
            End If

            'Add Serie
            Dim cs As C1.Win.C1Chart.ChartDataSeries = c1chart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
            cs.X.CopyDataIn(Coord_x)
            cs.Y.CopyDataIn(Coord_y)
            cs.SymbolStyle.Color = Color.Brown
            cs.SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Diamond
            cs.SymbolStyle.Size = 8
            cs.LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            cs.Label = String.Format("row ppal - {0}", cs.Length)

            SerieCnt = SerieCnt + 1
        End If

        '-- Row Profil --
        If chkPlotRowSupp.Checked Then
            ' Removing the first ipColCnt rows leaves only the supplementary rows, so the label
            ' names are offset by ipColCnt.
            Dim Coord_x As Double() = (New DataFrame(iFactors.ToDataTable()).RemoveRows(New Subset(0, ipColCnt))(axis.X - 1)).ToDoubleArray()
            Dim Coord_y As Double() = (New DataFrame(iFactors.ToDataTable()).RemoveRows(New Subset(0, ipColCnt))(axis.Y - 1)).ToDoubleArray()

            'Add label
            If lstShowRowName.GetItemChecked(1) AndAlso lstShowRowName.GetItemChecked(1) Then
                For I As Integer = 0 To Coord_x.Length - 1
                    label = c1chart.ChartLabels.LabelsCollection.AddNewLabel()
                    label.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
                    label.AttachMethodData.GroupIndex = 0
                    label.AttachMethodData.SeriesIndex = SerieCnt
                    label.AttachMethodData.PointIndex = I
                    label.Text = RowNames(I + ipColCnt)
                    label.Visible = True
                Next
            End If

            'Add Serie
            Dim cs As C1.Win.C1Chart.ChartDataSeries = c1chart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
            cs.X.CopyDataIn(Coord_x)
            cs.Y.CopyDataIn(Coord_y)
            cs.SymbolStyle.Color = Color.Magenta
            cs.SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Diamond
            cs.SymbolStyle.Size = 8
            cs.LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.None
            cs.Label = String.Format("row supp - {0}", cs.Length)

            SerieCnt = SerieCnt + 1
        End If

        ' Axes and layout are applied after all the series exist.
        ChartTools.PlotMVAChart(c1chart, axis)

        ' Each chart drawn is collected in ChartList.
        ChartList.Add(sp)

        Return True
    End Function

    ''' <summary>
    ''' Maps the principal and supplementary checkboxes to All, Main, Supp or None.
    ''' </summary>
    Private Function GetPrintedPoint(ByVal ppal As System.Windows.Forms.CheckBox, ByVal supp As System.Windows.Forms.CheckBox) As VST.SelectPoint
        If ppal.Checked AndAlso supp.Checked Then Return VST.SelectPoint.All
        If ppal.Checked AndAlso (supp.Checked = False) Then Return VST.SelectPoint.Main
        If (ppal.Checked = False) AndAlso supp.Checked Then Return VST.SelectPoint.Supp
        Return VST.SelectPoint.None
    End Function

#End Region

#Region "Numeric format"
    Private Sub txtNumericFormat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        'verifier les input
        Dim sformat As String = Me.txtNumericFormat.Text.Trim
        Try
            ' Formatting a sample number both validates the pattern and previews it, e.g. F2 shows
            ' 123.46; an invalid pattern throws and falls back to F4, while the label keeps its
            ' previous text.
            lblNumericFormat.Text = 123.456789.ToString(sformat)
        Catch ex As Exception
            sformat = "F4"
        Finally
            m_NumericFormat = sformat
            ' The chosen format goes into the library's shared StatsSettings, a static setting
            ' rather than a per-form value.
            CenterSpace.NMath.Stats.StatsSettings.NumericFormat = Me.m_NumericFormat
        End Try

    End Sub

#End Region

End Class
