''' <summary>
''' Runs R's shapiro.test on numeric columns of the active spreadsheet. On load it lists each
''' numeric column up to the last column holding data, preselects the first one and fills the
''' report-output combo. OK checks that R is available, then validates the selection and report,
''' sends the sheet to R as a data frame and builds one shapiro.test call per selected column. The
''' result goes to the chosen output, and the report is exposed through Tag with DialogResult OK.
''' </summary>
Public Class frmR_shapiro_test

    ''' <summary>
    ''' Passed to VST.ROutput, then handed back through Tag after a successful run.
    ''' </summary>
    Dim m_Report As frmReport
    ''' <summary>
    ''' Captured on load and reused by ComputeR for the data frame and row headers.
    ''' </summary>
    Dim m_Sheet As FarPoint.Win.Spread.SheetView


    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        If Not VST.RStatconnInstalled() Then Return
        ' A failed run leaves the form open so the user can change the selection and retry.
        If Not ComputeR() Then
            Return
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_shapiro_test_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        'HELP IN R STUDIO
        e.Cancel = True
        Call VST.RHelpRequest("shapiro.test", String.Empty)
    End Sub

    Private Sub frmR_shapiro_test_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        'HELP IN R STUDIO
        hlpevent.Handled = True
        Call VST.RHelpRequest("shapiro.test", String.Empty)
    End Sub

    Private Sub frmR_shapiro_test_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each col As FarPoint.Win.Spread.Column In m_Sheet.Columns
            ' Column indexes ascend, so once past the last data column no later column can
            ' qualify.
            If (col.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data)) Then Exit For
            If Not VST.ColumnIsNumeric(col) Then Continue For
            'add new item variable
            With lvwVariables.Items.Add(CStr(col.Index))
                .Appearance.Image = VST.ColumnGetImage(col)
                .Value = col.Label
                .Tag = col
            End With
        Next
        If lvwVariables.Items.Count > 0 Then lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        'INITIALIZE THE REPORT OPTIONS
        If Not VST.InitializeOutputCombo(Me.cboReport, Nothing) Then
            Me.Close()
        End If
        'update form
        lvwVariables.MainColumn.Text = Me.lvwVariables.Text
    End Sub

    Private Function ComputeR() As Boolean

        'Get list column 
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If

        'EXIT IF THE REPORT IN ERROR
        If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            Call VST.WriteLogMessages(
             New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")),
              TraceEventType.Warning, String.Empty, True, VST.CommonSound.newerror, True)
            Call Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try

            Cursor = Cursors.WaitCursor
            'CREATE SCRIPT
            Dim objLogger = CreateObject("StatConnTools.StringLogDevice")
            If Not VST.RActivated(objLogger) Then Return False
            'SEND DATA SET TO R
            Dim strDatasetName As String = frmMain.ActiveData.RActiveData()
            VST.RScriptDataFrame(m_Sheet, strDatasetName, VSTRConnector)
            'GET NAME OF VARIABLES
            Dim headers As New List(Of String)(VST.RNames(strDatasetName, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))
            'create string for arguments
            Dim arg As New List(Of String)

            'selected cases parameters
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                ' For dataset "ds" and header "weight" this adds "shapiro.test(ds$weight)".
                arg.Add("shapiro.test(" & strDatasetName & "$" & headers(CInt(item.Key)) & ")")
            Next
            'send code to R for analyse
            VST.ROutput(objLogger, arg, CType(cboReport.SelectedItem, VST.Output), m_Report)
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Call VST.WriteLogMessages(ex, TraceEventType.Error, String.Empty, True, VST.CommonSound.newerror, True)
            Return False
        Finally
            ' Also runs on the early Return False when R is not activated.
            Cursor = Cursors.Default
        End Try
    End Function
End Class
