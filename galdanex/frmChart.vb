' Hosts one C1 chart as a document window and handles saving it, warning about unsaved changes and
' setting up printing. A trailing asterisk on the window title marks unsaved changes: SetChange
' adds or removes it, and FormClosing checks it before closing. SaveDocument either reuses the
' stored .vscz path or asks for a file name, then hands off to Save, which picks the output format
' from the file extension. Load must create the two per-group caches before UpdateSeriesList fills
' them from chart groups 0 and 1.
Imports C1.Win.C1Chart
Imports System.IO
Imports System.Drawing.Imaging

Public Class frmChart


    ''' <summary>
    ''' Summary.FileName stays Nothing until the chart is saved as .vscz, and SaveDocument uses that
    ''' to decide whether to show the dialog.
    ''' </summary>
    Public XData As VSTData = New VSTData(VST.DocumentClass.Chart)

    Public IsLoading As Boolean = True

    Private WithEvents dlgSaveFile As New SaveFileDialog

    Private m_IsXYPlot As Boolean

    Private WithEvents ppd As New PrintPreviewDialog
    Private WithEvents pdoc As New Printing.PrintDocument
    Private m_ppdText As String
    Private m_PageSettings As New Printing.PageSettings

    Private WithEvents PageSetupDlg As New PageSetupDialog
    Private WithEvents pdlg As New PrintDialog

    Public Sub New()
        InitializeComponent()
        Me.Text = mainres.GetString("new.chart")
    End Sub


    Private Sub frmChart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        With frmMain.tlbManager.Tools
            ' Pie charts have no axes, so the axis toolbar buttons are disabled whenever a pie
            ' chart window becomes active and enabled again for other chart types.
            .Item("tsbChartXAxis").SharedProps.Enabled = Not (Me.Chart.ChartGroups.Group0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie)
            .Item("tsbChartYAxis").SharedProps.Enabled = Not (Me.Chart.ChartGroups.Group0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie)
            .Item("tsbChartY2Axis").SharedProps.Enabled = Not (Me.Chart.ChartGroups.Group0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie)
        End With
    End Sub

    Private Sub frmChart_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        VST.UpdateListView(Nothing)
    End Sub


    Private Sub frmChart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim FileName As String = Me.Text.Replace("*", "")
        ' The summary data is left on the form's Tag when the form closes.
        Me.Tag = XData

        If Not IsNothing(XData.Summary.FileName) Then FileName = XData.Summary.FileName

    End Sub

    Private Sub frmChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Yes saves, and the close is cancelled if the save fails or its dialog is dismissed. No
        ' closes without saving, and Cancel keeps the form open.
        If Me.Text.EndsWith("*") Then
            Select Case MsgBox(mainres.GetString("save.modified") & Me.Text.Replace("*", ""), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation)
                Case MsgBoxResult.Yes
                    If Not Me.SaveDocument() Then
                        e.Cancel = True
                    End If
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frmChart_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, "ChartWizard.htm")
    End Sub

    Private Sub frmChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ReDim(1) creates slots 0 and 1, one per chart group. UpdateSeriesList clears these
        ' lists, so they must exist before it runs.
        ReDim m_ds(1)
        ReDim m_ptCnt(1)
        m_ptCnt(0) = New List(Of Integer)
        m_ptCnt(1) = New List(Of Integer)

        m_ds(0) = New List(Of ChartDataSeries)
        m_ds(1) = New List(Of ChartDataSeries)

        ' The dialog and the print document share one PageSettings object, so changes made in page
        ' setup reach the printed document. Landscape is the starting orientation.
        Me.m_PageSettings.Landscape = True
        Me.PageSetupDlg.PageSettings = Me.m_PageSettings
        Me.pdoc.DefaultPageSettings = Me.m_PageSettings
        Me.pdlg.ShowHelp = True

        UpdateSeriesList()

    End Sub

    Public Function SetChange(ByVal Changed As Boolean) As Boolean
        If Changed Then
            ' Stripping every asterisk before appending one keeps a single marker, so "Sales*"
            ' stays "Sales*" instead of becoming "Sales**".
            Me.Text = Me.Text.Replace("*", "") & "*"
            frmMain.PropertyGrid.Refresh()
        Else
            Me.Text = Me.Text.Replace("*", "")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Index is the dialog's 1-based FilterIndex, so 1 preselects the first filter. The output
    ''' format still comes from the chosen name's extension, not from the filter. Returns False if
    ''' the dialog is cancelled.
    ''' </summary>
    Public Function SaveDocument(Optional ByVal SaveAs As Boolean = False, Optional ByVal Index As Integer = 1) As Boolean
        If Not IsNothing(XData.Summary.FileName) And Not SaveAs Then
            Return Save(XData.Summary.FileName)
        Else
            With Me.dlgSaveFile
                ' The suggested name is the title without its marker or extension, replaced by the
                ' saved file's name when there is one.
                .FileName = Path.GetFileNameWithoutExtension(Me.Text.Replace("*", ""))
                If Not IsNothing(XData.Summary.FileName) Then .FileName = Path.GetFileNameWithoutExtension(XData.Summary.FileName)
                .Filter = mainres.GetString("filter.vscz") & "|" & mainres.GetString("filter.vscd") & "|" & mainres.GetString("filter.txt") & "|" & mainres.GetString("filter.bmp") & "|" & mainres.GetString("filter.emf") & _
                "|" & mainres.GetString("filter.gif") & "|" & mainres.GetString("filter.jpeg") & "|" & mainres.GetString("filter.png") & "|" & mainres.GetString("filter.tiff") & "|" & mainres.GetString("filter.wmf")
                .FilterIndex = Index
                If .ShowDialog() = DialogResult.OK Then
                    Return Save(.FileName)
                End If
            End With
        End If
        Return False
    End Function


    Private Function Save(ByVal FileName As String) As Boolean
        Try
            ' Only the .vscz format becomes the document's own file. Exports leave
            ' Summary.FileName unchanged, so a later plain save still goes to the last .vscz path.
            If Path.GetExtension(FileName).ToLower = ".vscz" Then
                XData.Summary.FileName = FileName
                Me.Chart.Tag = XData
            End If

            Select Case Path.GetExtension(FileName).ToLower
                Case ".vscz"
                    Chart.SaveChartToFile(FileName)
                    ' A failed summary write is turned into an exception so that the Catch block
                    ' logs it and returns False.
                    If Not XData.Summary.SaveFile(FileName) Then Throw New VST.VSTException
                Case ".vscd"
                    Chart.ChartGroups.Group0.ChartData.SaveDataToFile(FileName)
                Case ".txt"
                    Dim sw As StreamWriter = New System.IO.StreamWriter(FileName)
                    sw.Write(ChartTools.GetChartData(Chart))
                    sw.Close()
                Case ".bmp"
                    Chart.SaveImage(FileName, ImageFormat.Bmp)
                Case ".emf"
                    Chart.SaveImage(FileName, ImageFormat.Emf)
                Case ".gif"
                    Chart.SaveImage(FileName, ImageFormat.Gif)
                Case ".jpg", ".jpeg", ".jpe", ".jfif"
                    Chart.SaveImage(FileName, ImageFormat.Jpeg)
                Case ".png"
                    Chart.SaveImage(FileName, ImageFormat.Png)
                Case ".tif", ".tiff"
                    Chart.SaveImage(FileName, ImageFormat.Tiff)
                Case ".wmf"
                    Chart.SaveImage(FileName, ImageFormat.Wmf)
            End Select

            ' Bookkeeping happens only for .vscz: the title becomes the file name and the file is
            ' added to the recent-files list and the tab tooltip. The unsaved marker is cleared
            ' here, so exports leave the document marked as modified.
            If Path.GetExtension(FileName).ToLower = ".vscz" Then
                XData.Summary.UpdateFileInfo(FileName)
                Me.Chart.Tag = XData
                Me.Tag = XData
                Me.Text = Path.GetFileName(FileName)
                VST.UpdateListView(Nothing)
                VST.UpdateMRUList(FileName, True)
                frmMain.tabMDIManager.ActiveTab.ToolTip = FileName
                Me.SetChange(False)
            End If
            Return True
        Catch ex As Exception
            ' Every failure is logged and reported as False, which lets FormClosing cancel the
            ' close instead of discarding changes.
            VST.WriteLogMessages(ex, Diagnostics.TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function


    Private Function InitializePrintPreviwDialog() As Boolean
        ' Each call builds a new preview dialog and keeps its default caption in m_ppdText.
        ppd = New PrintPreviewDialog
        ppd.Icon = My.Resources.Resources.vst
        ppd.ShowInTaskbar = True
        m_ppdText = ppd.Text
        Return True
    End Function

    Private m_dsCnt0 As Integer

    ''' <summary>
    ''' Indexed by chart group (0 or 1). Each entry lists that group's series, or their point counts
    ''' in the same order.
    ''' </summary>
    Private m_ds() As List(Of ChartDataSeries)
    Private m_ptCnt() As List(Of Integer)
    Private m_ptCnt0 As Integer


    Private m_Exit As Boolean
    Private m_ChartSizeChanged As Boolean

    Private m_si0 As Integer = 0
    Private m_pti0 As Integer = 0
    Private m_onPoint As Boolean
    Private m_X As Integer
    Private m_Y As Integer


    ''' <summary>
    ''' Rebuilds both group caches from the chart and then recomputes m_IsXYPlot. A group with no
    ''' series is left empty. In that case m_dsCnt0 and m_ptCnt0 keep their earlier values for group
    ''' 0, and m_ptCnt0 counts only the first series' points.
    ''' </summary>
    Public Function UpdateSeriesList() As Boolean
        For gi As Integer = 0 To 1
            m_ds(gi).Clear()
            m_ptCnt(gi).Clear()
            With Chart.ChartGroups(gi).ChartData
                If .SeriesList.Count = 0 Then Continue For
                If gi = 0 Then m_dsCnt0 = .SeriesList.Count
                If gi = 0 Then m_ptCnt0 = .SeriesList(0).PointData.Length
                For Each ds As ChartDataSeries In .SeriesList
                    m_ds(gi).Add(ds)
                    m_ptCnt(gi).Add(ds.PointData.Length)
                Next
            End With
        Next

        With Chart.ChartGroups.Group0.ChartData
        End With

        m_IsXYPlot = IsXYPlot()

        Return True
    End Function

    Private Function IsXYPlot() As Boolean
        ' Checks the X values of group 0's first series. Steps of exactly 1 are treated as a plain
        ' index axis; any other step means an XY plot. For example, X = 1,2,3 gives False, while X
        ' = 1,2,4 gives True at i = 2 because 4 is not 2 + 1. An empty chart or a single point
        ' gives False.
        If Chart.ChartGroups.Group0.ChartData.SeriesList.Count = 0 Then Return False
        Dim cda As ChartDataArray = Chart.ChartGroups.Group0.ChartData.SeriesList(0).X
        For i As Integer = 1 To cda.Length - 1
            If Val(cda(i)) <> Val(cda(i - 1)) + 1 Then
                Return True
            End If
        Next
        Return False
    End Function

End Class
