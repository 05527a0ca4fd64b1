' Runs a hierarchical cluster analysis on the observations of the selected variables and turns it
' into a text report. When the user confirms, the OK handler builds a frame from the chosen
' columns, optionally standardised. It keys the rows by the first column of the source frame,
' cleans the rows and hands the frame, with the chosen distance and linkage, to ClusterAnalysis.
' PrintCA then writes the final partition, a histogram of merge heights, the merge tree and a text
' dendrogram through a temporary file. Any results the user ticks are appended to the public
' Vectors and Matrices lists. The power and root boxes edit the selected Distance item directly,
' but only after the first Activated event clears the loading flag.
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports C1.Win.C1FlexGrid
Imports VST
Imports C1.Win.C1Input
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO
Imports FarPoint.Win.Spread
Imports System.Diagnostics
Imports System.Text
Imports Infragistics.Win.UltraWinListView
Imports System.Math

Public Class frmMultivariateHCA

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Destination window passed to SetOutput together with the output kind chosen in cboReport.
    ''' </summary>
    Public ReportWindow As frmReport
    ''' <summary>
    ''' Set to True by PrintCA when it catches an exception; nothing in this form resets it.
    ''' </summary>
    Public ShowErrorList As Boolean

    ''' <summary>
    ''' PrintCA appends one entry per ticked save box here, under fixed keys such as "similarity",
    ''' "dist", "copdist", "cluster" and "linkage".
    ''' </summary>
    Public Vectors As New List(Of KeyValuePair(Of String, DoubleVector))
    Public Matrices As New List(Of KeyValuePair(Of String, DoubleMatrix))

    ''' <summary>
    ''' Source frame; only its first column is read here, as the row keys of the analysed frame.
    ''' </summary>
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Stays True until the form is first activated, so the power and root ValueChanged handlers
    ''' ignore values set while the controls are being filled.
    ''' </summary>
    Private m_loading As Boolean = True
    ''' <summary>
    ''' Format used for the similarity and height columns of the report; replaced whenever the
    ''' numeric-format box changes.
    ''' </summary>
    Private m_NumericFormat As String = "F2"

    Private m_Columns As Columns

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles OK_Button.Click

        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), _
                        MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return
        End If

        ' An empty similarity level is rejected, since the tree is always cut at it.
        If rdbSimilarityLevel.Checked AndAlso IsDBNull(txtSimilarityLevel.Value) Then
            tabOptions.SelectedTab = tbpStatistic
            MsgBox(txtSimilarityLevel.ErrorInfo.ErrorMessage, _
                        MsgBoxStyle.Information)
            txtSimilarityLevel.Focus()
            Return
        End If

        Try

            Cursor = Cursors.WaitCursor

            Dim report As String = vbCrLf & vbCrLf

            ' When standardising, each selected column is replaced by an unnamed numeric copy
            ' before it is added.
            Dim df As New DataFrame()
            Dim col As DFColumn
            For Each item As UltraListViewItem In lvwVariables.SelectedItems

                col = CType(item.Tag, DFColumn)

                If chkStandardize.Checked Then
                    ' Standardised as (x - mean) / unbiased SD of the values present: 2, 4, 6 becomes -1, 0, 1.
                    col = New DFNumericColumn("", (col.ToDoubleVector - StatsFunctions.NaNMean(col)) / StatsFunctions.NaNStandardDeviation(col, BiasType.Unbiased))
                End If

                df.AddColumn(col)
            Next

            ' Keys are taken from the whole source frame and attached before cleaning, so each key
            ' stays with its row when rows are removed. The selected columns must therefore have
            ' as many rows as that frame.
            df = df.SetRowKeys(m_DataFrame(0).ToStringArray())
            df = df.CleanAndRemoveRows()

            ' The combo items carry the measure and method objects, and their display Text is
            ' reused in the report header below.
            Dim ca As New ClusterAnalysis(df, _
                                          CType(cboDistance.SelectedItem, Distance).Measure, _
                                          CType(cboLinkage.SelectedItem, Linkage).Method)


            ' The header reads "<std label>, <distance text>, <linkage text>", with the
            ' standardised prefix only when the box is ticked.
            report &= IIf(chkStandardize.Checked, mainres.GetString("ca.variable.std") & ", ", "").ToString() & _
                   CType(cboDistance.SelectedItem, Distance).Text & ", " & CType(cboLinkage.SelectedItem, Linkage).Text & vbCrLf & vbCrLf

            report &= PrintCA(ca, df)

            SetOutput(CType(cboReport.SelectedItem, Output), _
                          ReportWindow, _
                          report, _
                          Me.Text)

            Me.DialogResult = DialogResult.OK


        Catch ex As Exception

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror)
            Return

        Finally
            ' This runs both after success and after the Return in the Catch, so the form always
            ' closes. DialogResult is OK only when SetOutput was reached.
            Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Marks loading as finished. Later activations set it to False again, with no further effect.
    ''' </summary>
    Private Sub frmMultivariateHCA_Activated(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles Me.Activated

        m_loading = False

    End Sub

    ''' <summary>
    ''' Both the title-bar help button and F1 cancel the default handling. They open the page named
    ''' by the form's Name without "frm", plus ".htm".
    ''' </summary>
    Private Sub frmMultivariateHCA_HelpButtonClicked(ByVal sender As Object, _
                                                  ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        e.Cancel = True
        ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmMultivariateHCA_HelpRequested(ByVal sender As Object, _
                                              ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        hlpevent.Handled = True
        ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")

    End Sub

    ''' <summary>
    ''' Node numbering is 1-based throughout: observations are 1..n, and the merge in linkage row r
    ''' (0-based) is node n+r+1, so the last merge is node 2n-1. On an exception the error is
    ''' logged, ShowErrorList is set and Report is returned. Report is still empty unless the
    ''' failure came after the temporary file was read back.
    ''' </summary>
    Private Function PrintCA(ByVal ca As ClusterAnalysis, _
                              ByVal df As DataFrame) As String


        Dim ColumnWidth As Integer

        Dim g_Cumulat, g, gpct, dmin, dmax, dlast, c1, k As Double
        Dim ndabi, niv, nv, ns, nx2, lidi As Integer
        Dim nclust As ClusterSet

        Dim br(), ini() As Double
        Dim nt(), nat(), ki2() As Integer
        Dim nin, j1, j2, npara, ncl2, cdhp As Integer
        Dim i1, iv, ip, izoom, nuo1, nuo2, nfe, iseuil, ix As Integer
        Dim nivo(), ns2(), seuil() As String
        Dim text1 As String = ""
        Dim output As String

        Dim link As ClusterAnalysis

        Dim Report As String = ""


        output = ""

        ' Sections are written line by line to this temporary file, then read back whole and the
        ' file is deleted, giving the returned string.
        Dim fileName = My.Computer.FileSystem.GetTempFileName()
        Dim v As ArrayList = New ArrayList

        ' These are the dendrogram width in characters, the number of labels per tree row and the
        ' label width. Each label column is one character wider than the label.
        nv = CInt(txtDendoLength.Value)
        niv = CInt(txtTreeLength.Value)
        lidi = CInt(txtIdenLength.Value)

        ColumnWidth = lidi + 1

        Try

            ' The linkage matrix saved at the end is taken from this clone.
            link = ca.Clone


            Dim sw As StreamWriter = New StreamWriter(fileName)
            nin = ca.N
            ' A tree with n leaves has n-1 merges, so 2n-1 nodes in all.
            nx2 = 2 * nin - 1

            ' g, the sum of all merge heights, is the base for the histogram percentages. dmax,
            ' the largest pairwise distance, turns a height h into a similarity of 100*(1-h/dmax).
            g = NMathFunctions.Sum(ca.Linkages.Col(2))
            dmax = NMathFunctions.MaxValue(ca.Distances)

            ' Each child vector starts with one zero pad, then holds 1-based child node numbers.
            ' So nx0(r) and nx1Vector(r) are the children of merge r counted from 1, which is node
            ' n+r.
            Dim nx0 As New DoubleVector(1)
            nx0.Append(DoubleVector.Increment(link.Linkages.Col(0)))
            Dim nx1Vector As New DoubleVector(1)
            nx1Vector.Append(DoubleVector.Increment(link.Linkages.Col(1)))
            ' d0 starts with n+1 zeros, so d0(node) is the height of merge node n+1..2n-1, and
            ' d0(2n-1) is the final merge height.
            Dim d0 As New DoubleVector(nin + 1)
            d0.Append(ca.Linkages.Col(2))

            ' m(node) counts the observations under a node, with 1 for leaves. With n=3, a first
            ' merge of leaves 0 and 1 gives m(4)=2. A second merge of node 3 (0-based) and leaf 2
            ' gives m(5)=m(4)+m(3)=3. Each merge refers only to earlier nodes, so one forward pass
            ' suffices.
            Dim m As New DoubleVector(nx2 + 1, 1)

            Dim lnk As DoubleMatrix = ca.Linkages

            For i1 = 0 To nin - 2
                m(i1 + nin + 1) = m(CInt(lnk(i1, 0)) + 1) + m(CInt(lnk(i1, 1)) + 1)
            Next

            ' Labels are the row keys of the cleaned frame, so they follow the rows kept. They are
            ' shifted right one slot so that they are 1-based like the node numbers.
            Dim ARBRE0() As String = df.RowKeys.Select(Function(key) Convert.ToString(key)).ToArray

            ReDim Preserve ARBRE0(nin)

            Array.Copy(ARBRE0, 0, ARBRE0, 1, nin)


            ' Every label, including the leftover slot 0, is forced to exactly ColumnWidth-1
            ' characters by padding or cutting. Empty keys become their slot number.
            For i1 = 0 To ARBRE0.Length - 1
                If ARBRE0(i1) = "" Then
                    ARBRE0(i1) = i1.ToString
                End If
                ARBRE0(i1) = Strings.Left(ARBRE0(i1).PadRight(ColumnWidth - 1), ColumnWidth - 1)
            Next

            ' All work arrays are 1-based with slot 0 spare. ki2 holds each node's parent and nat
            ' is the traversal stack. nivo and nt hold the labels and leaf numbers in walk order,
            ' and ns2 the dendrogram row labels. br and ini hold the heights that place each
            ' dendrogram row, and seuil holds one row of dendrogram characters.
            ReDim ki2(nx2)
            ReDim nat(nin)
            ReDim nivo(nin)
            ReDim nt(nin)
            ReDim ns2(nin)
            ReDim br(nin)
            ReDim ini(nin)
            ReDim seuil(nv)


            '---- Cluster Agglomeration Level ----

            If rdbNbCluster.Checked Then
                nclust = ca.CutTree(CInt(txtNbCluster.Value))
            Else
                ' The similarity level is read on a 0-10 scale against the final merge height.
                ' With a final height of 8 and a level of 5, the tree is cut at 4 plus a tiny
                ' constant.
                nclust = ca.CutTree((d0(nx2) * CDbl(txtSimilarityLevel.Value) / 10) + 0.0000000004656612875245797)
            End If

            'Write report
            sw.WriteLine(mainres.GetString("ca.partition.final"))
            sw.WriteLine(mainres.GetString("ca.partition.cluster") & nclust.NumberOfClusters & vbCrLf)

            ' Cluster numbers are shifted to start at 1. px(0) is blank and px(i) holds the
            ' cluster of observation i, so px lines up with the 1-based leaf numbers. All entries
            ' are padded to the digit count of the cluster total plus one, so with 12 clusters
            ' each is 3 wide.
            Dim t As DoubleVector = DoubleVector.Increment(CType(New DFIntColumn("x", nclust.Clusters), DFColumn).ToDoubleVector)
            Dim px = New List(Of String)

            px.Add(New String(Chr(32), nclust.NumberOfClusters.ToString.Length + 1))

            For Each x As Double In t
                px.Add(x.ToString.PadLeft(nclust.NumberOfClusters.ToString.Length + 1))
            Next

            '-----------------Summary-------------------
            If chkPrintHistogram.Checked Then
                output &= vbCrLf
                output &= mainres.GetString("out.120") & dmax & vbCrLf
                output &= "*—————*————————*————————*—————*—————*—————*——————*" & _
                                            New String("—"c, 85) & vbCrLf
                output &= mainres.GetString("out.121") & vbCrLf
                output &= "*—————*————————*————————*—————*—————*—————*——————*" & _
                                            New String("—"c, 85) & vbCrLf

                ' Rows run from the last merge down to the first. A merge of height k takes
                ' k*100/g percent of the total, and its bar is that share of 85 stars, so 20
                ' percent gives 17 stars, with a bar after every 16. The header built above is
                ' written together with the first row.
                For i1 = nx2 To nin + 1 Step -1

                    k = d0(i1)
                    gpct = k * 100 / g
                    g_Cumulat += gpct
                    npara = CInt(gpct * 85 / 100)
                    output &= "|"

                    'PRINT TREE HISTOGRAM

                    output &= i1.ToString.PadLeft(5) & "|" & _
                        Format(100 * (1 - k / dmax), m_NumericFormat).ToString.PadLeft(8) & "|" & _
                        Format(k, m_NumericFormat).ToString.PadLeft(8) & "|" & _
                        nx0(i1 - nin).ToString.PadLeft(5) & "|" & _
                        nx1Vector(i1 - nin).ToString.PadLeft(5) & "|" & _
                        Format(gpct, "##0.00").PadLeft(5) & "|" & _
                        Format(g_Cumulat, "##0.00").PadLeft(6) & "|"

                    j1 = 0

                    For j2 = 1 To npara

                        output &= "*"
                        j1 = j1 + 1

                        If j1 = 16 Then output &= "|" : j1 = 0
                    Next

                    sw.WriteLine(output)
                    output = ""
                Next
            End If
            '------------------------------------------

            'Extremities of branches
            ncl2 = 0
            ' This turns ki2 into a parent table: both children of each merge point to that merge,
            ' and the root points to itself.
            For i1 = nin + 1 To nx2

                nuo1 = CInt(nx0(i1 - nin))
                nuo2 = CInt(nx1Vector(i1 - nin))

                ki2(nuo1) = i1
                ki2(nuo2) = i1

            Next
            ki2(nx2) = nx2    'init node

            If chkPrintLinkageTree.Checked Then
                output &= vbCrLf
                output &= "*—————*————————*————————*—————*—————*—————*" & New String("—"c, ColumnWidth * niv) & vbCrLf
                output &= mainres.GetString("out.122") & vbCrLf
                output &= "*—————*————————*————————*—————*—————*—————*" & New String("—"c, ColumnWidth * niv) & vbCrLf
            End If

            For i1 = nin + 1 To nx2

                k = d0(i1)
                cdhp = CInt(m(i1))

                ' This is a depth-first walk of the node's subtree, using nat as a stack with nuo1
                ' as its top index. A leaf on top is recorded and popped. An inner node on top is
                ' replaced by its second child, with its first child pushed above, so first
                ' children are visited first. Stack entries are disjoint subtrees that each hold a
                ' leaf, so at most n slots are used.
                nat(1) = i1
                ndabi = 0
                nuo1 = 1
                Do

                    If nat(nuo1) <= nin Then
                        izoom = nat(nuo1)
                        ' ndabi counts the leaves found so far, and ns2 is filled from its end.
                        ' After the final merge, which reaches all n leaves, nt lists the leaves
                        ' in walk order and ns2(1..n) lists their row labels in reverse order.
                        ndabi = ndabi + 1
                        nivo(ndabi) = ARBRE0(izoom)
                        nt(ndabi) = izoom
                        'ns2 contient les indices du data set et les valeurs
                        ns2(nin - ndabi + 1) = px(izoom) & Trim(ARBRE0(izoom)).PadLeft(ColumnWidth)
                        nuo1 -= 1
                    Else
                        iv = nuo1 + 1
                        ip = nat(nuo1) - nin
                        nat(iv) = CInt(nx0(ip))
                        nat(nuo1) = CInt(nx1Vector(ip))
                        nuo1 += 1
                    End If

                Loop While nuo1 <> 0

                If chkPrintLinkageTree.Checked Then
                    output &= "|" & i1.ToString.PadLeft(5) & "|" & _
                        Format(100 * (1 - k / dmax), m_NumericFormat).ToString.PadLeft(8) & "|" & _
                        Format(k, m_NumericFormat).ToString.PadLeft(8) & "|" & _
                        nx0(i1 - nin).ToString.PadLeft(5) & "|" & _
                        nx1Vector(i1 - nin).ToString.PadLeft(5) & "|" & _
                        cdhp.ToString.PadLeft(5) & "| "

                    'PRINT CLUSTERS MEMBER
                    ncl2 = 0
                    ' Member labels are printed niv per line. The check against cdhp, which equals
                    ' the number of leaves found, avoids an empty continuation line after the last
                    ' label.
                    For iv = 1 To ndabi
                        output &= nivo(iv) & " "
                        ncl2 = ncl2 + 1
                        If ncl2 = niv And iv <> cdhp Then
                            output &= vbCrLf & "|     |        |        |     |     |     | "
                            ncl2 = 0
                        End If
                    Next

                    output &= vbCrLf
                    output &= "*—————*————————*————————*—————*—————*—————*" & New String("—"c, ColumnWidth * niv)

                    sw.WriteLine(output)
                    output = ""
                End If

                'Set picture to clusters membership
                br(nt(1)) = ki2(i1) + 0.0001
                ' br records a node number, plus a small offset, for the first and last leaf
                ' reached. Later merges overwrite earlier values, and the dendrogram step turns
                ' these numbers into heights.
                br(nt(ndabi)) = ki2(nt(ndabi)) + 0.0001
            Next

            '-----------------Dendogram-------------------
            If chkPrintDendrogram.Checked Then

                text1 &= vbCrLf
                text1 = text1 & mainres.GetString("out.123") & vbCrLf
                text1 = text1 & New String(Chr(32), ColumnWidth + nclust.NumberOfClusters.ToString.Length + 1)
                ' The scale header has labels 2 to 10 and ten axis segments of nv\10-1 dashes plus
                ' a "+", so with nv=50 each segment is 5 characters wide.
                For ix = 2 To 10 Step 2
                    text1 = text1 & " " & New String(" "c, ((nv \ 10) - 1) * 2) & ix.ToString
                Next
                text1 &= vbCrLf
                text1 = text1 & New String(Chr(32), ColumnWidth + nclust.NumberOfClusters.ToString.Length + 1)
                For ix = 1 To 10
                    text1 = text1 & New String("—"c, (nv \ 10) - 1) & "+"
                Next
                text1 = text1 & vbCrLf & vbCrLf

                ' CInt drops the offset and turns each stored node number into that node's height.
                ' ini then takes these heights in reverse walk order, so ini(iv) belongs to the
                ' same leaf as ns2(iv).
                For ix = 1 To nin
                    izoom = CInt(br(ix))
                    br(ix) = d0(izoom)
                Next

                For ix = 1 To nin
                    ini(nin - ix + 1) = br(nt(ix))
                Next

                dmin = d0(nin + 1)
                dlast = d0(nx2)
                ' Heights map linearly onto columns 1..nv, from the first merge height to the
                ' final one. With nv=50, dmin=1 and dlast=6, c1 is 10, so a height of 3.5 lands in
                ' column CInt(2.5*10+1)=26.
                c1 = nv / (dlast - dmin)

                For iv = 1 To nin - 1

                    nfe = CInt((ini(iv) - dmin) * c1 + 1)
                    If nfe <= 1 Then nfe = 1
                    If nfe > nv Then nfe = nv
                    ' ns is the widest column reached so far and starts at 0. Each row prints that
                    ' many characters, so columns set by earlier rows stay visible.
                    ns = CInt(IIf(nfe > ns, nfe, ns))

                    ' A leaf row is dashes up to its height column, with a star there. The line
                    ' below blanks everything left of that column and turns dashes and stars into
                    ' bars, leaving vertical lines where later leaves join.
                    For iseuil = 1 To nfe
                        seuil(iseuil) = "-"
                    Next
                    seuil(nfe) = "*"
                    text1 &= ns2(iv)

                    For iseuil = 1 To ns
                        text1 &= seuil(iseuil)
                    Next

                    text1 = text1 & vbCrLf & New String(Chr(32), ColumnWidth + nclust.NumberOfClusters.ToString.Length + 1)

                    If nfe <> 1 Then
                        nfe = nfe - 1
                        For iseuil = 1 To nfe
                            seuil(iseuil) = " "
                        Next
                    End If
                    For iseuil = 1 To ns
                        If seuil(iseuil) = "-" Or seuil(iseuil) = "*" Then seuil(iseuil) = "|"
                        text1 &= seuil(iseuil)
                    Next
                    sw.WriteLine(text1)
                    text1 = ""
                Next
                ' The last leaf has no connector line after it and is drawn with a full run of nv
                ' dashes.
                text1 = text1 & ns2(nin) & New String("-"c, nv)
                sw.WriteLine(text1)
                text1 = ""
            End If

            sw.Close()


            Dim sr As StreamReader = New StreamReader(fileName)
            Report = sr.ReadToEnd()
            sr.Close()
            File.Delete(fileName)


            ' Similarity uses the same 100*(1-d/dmax) scale as the report, and cluster membership
            ' is 1-based as in the partition column.
            If chkSaveSimilarity.Checked Then Vectors.Add(New KeyValuePair(Of String, DoubleVector)("similarity", 100 * (1 - ca.Distances / dmax)))
            If chkSaveDistances.Checked Then Vectors.Add(New KeyValuePair(Of String, DoubleVector)("dist", ca.Distances))
            If chkSaveCopheneticDistances.Checked Then Vectors.Add(New KeyValuePair(Of String, DoubleVector)("copdist", ca.CopheneticDistances))
            If chkSaveLinkageMatrix.Checked Then Matrices.Add(New KeyValuePair(Of String, DoubleMatrix)("linkage", link.Linkages))
            If chkSaveClusterMembership.Checked Then Vectors.Add(New KeyValuePair(Of String, DoubleVector)("cluster", DoubleVector.Increment(CType(New DFIntColumn("x", nclust.Clusters), DFColumn).ToDoubleVector)))

            Erase ki2, nat, nivo, nt, ns2, br, ini, seuil

        Catch ex As Exception

            WriteLogMessages(ex, TraceEventType.Error, , False, CommonSound.newerror)
            ShowErrorList = True

        End Try

        Return Report
    End Function

    Private Sub cboDistance_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDistance.SelectedIndexChanged

        ' Power and root apply only to the power distance, so their boxes are enabled only when
        ' that measure is selected.
        txtPower.Enabled = CType(cboDistance.SelectedItem, Distance).Key = DistanceFunction.Power
        txtRoot.Enabled = txtPower.Enabled

    End Sub

    ''' <summary>
    ''' When the drop-down of either box closes, its typed text is committed as the value.
    ''' </summary>
    Private Sub txtNbCluster_DropDownClosed(sender As Object, e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtNbCluster.DropDownClosed, txtSimilarityLevel.DropDownClosed
        'Pour gerer la rentree!
        DirectCast(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

    ''' <summary>
    ''' Focusing either input box selects its radio button, so the cut criterion follows the box the
    ''' user last entered.
    ''' </summary>
    Private Sub txtNbCluster_GotFocus(sender As Object, e As EventArgs) Handles txtNbCluster.GotFocus
        rdbNbCluster.Checked = True
    End Sub

    Private Sub txtDistLevel_GotFocus(sender As Object, e As EventArgs) Handles txtSimilarityLevel.GotFocus
        rdbSimilarityLevel.Checked = True
    End Sub


    ''' <summary>
    ''' The value is written straight into the selected Distance item, which later supplies the
    ''' measure to ClusterAnalysis; root is handled the same way below.
    ''' </summary>
    Private Sub txtPower_ValueChanged(sender As Object, e As EventArgs) Handles txtPower.ValueChanged

        If m_loading Then Return

        txtPower.UpdateValueWithCurrentText()
        CType(cboDistance.SelectedItem, Distance).Power = CDbl(txtPower.Value)

    End Sub

    Private Sub txtRoot_ValueChanged(sender As Object, e As EventArgs) Handles txtRoot.ValueChanged

        If m_loading Then Return

        txtRoot.UpdateValueWithCurrentText()
        CType(cboDistance.SelectedItem, Distance).Root = CDbl(txtRoot.Value)

    End Sub

    Private Sub txtNumericFormat_TextChanged(sender As Object, e As EventArgs) _
                                        Handles txtNumericFormat.TextChanged

        Dim rr = txtNumericFormat.Text.Trim

        ' The format is tried on a sample number. A string that ToString rejects falls back to
        ' "F4", leaving the preview label unchanged. In both cases the result goes to the field
        ' and to StatsSettings.NumericFormat.
        Try
            lblNumericFormat.Text = 123.456789.ToString(rr)
        Catch ex As Exception
            rr = "F4"
        Finally
            m_NumericFormat = rr
            StatsSettings.NumericFormat = m_NumericFormat
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the source frame and the columns, then wires the Load handler after
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New(ByVal _df As DataFrame, _
                   ByVal _columns As Columns)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        Me.m_DataFrame = _df
        Me.m_Columns = _columns

        AddHandler Me.Load, AddressOf frmMultivariateHCA_Load

    End Sub

End Class
