' Lets the user pick numeric sheet columns, R statistics and optional grouping columns, then runs
' an R summary on the active sheet and sends the output to the chosen report target. Load fills
' the lists from the active sheet and the output combo. OK first checks the R connector, then
' ComputeR pushes the sheet to R as a data frame, builds one summary.vst call per grouping column
' (or a single ungrouped call), and stores the resulting report in Tag for the caller. Once
' ComputeR enters its Try block, it always closes the form.
Imports Infragistics.Win.UltraWinListView
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports galdanex.VST.CommonR
Imports System.ComponentModel
Public Class frmR_summary

#Region "Variables declaration"
    Dim m_Report As frmReport
#End Region

#Region "Variables instanciation"
    Dim m_Sheet As SheetView
#End Region

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not RStatconnInstalled() Then Exit Sub
        ' When no variable is selected, ComputeR returns False before its Try block, so the dialog
        ' stays open for another choice.
        If Not ComputeR() Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_summary_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-button handling so that only the R help topic for
        ' summary is shown.
        e.Cancel = True
        RHelpRequest("summary")
    End Sub


    Private Sub frmR_summary_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        RHelpRequest("summary")
    End Sub

    Private Sub frmR_summary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myColumn As Column
        lstStatistics.DisplayMember = "Text"
        'reference sheet View
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        'add various statistics
        For Each rfunc As CommonR.RFunction In [Enum].GetValues(GetType(CommonR.RFunction))
            ' The second argument sets the checked state, so min, q1, median, mean, q3, max, sd,
            ' nrow and na start checked and other functions start unchecked.
            lstStatistics.Items.Add(New CommonR(rfunc), rfunc = CommonR.RFunction.min Or rfunc = CommonR.RFunction.q1 Or rfunc = CommonR.RFunction.median Or rfunc = CommonR.RFunction.mean Or rfunc = CommonR.RFunction.q3 Or rfunc = CommonR.RFunction.max Or rfunc = CommonR.RFunction.mean Or rfunc = CommonR.RFunction.sd Or rfunc = CommonR.RFunction.nrow Or rfunc = CommonR.RFunction.na)
        Next
        'Get numeric columns
        For Each myColumn In m_Sheet.Columns
            ' Columns after the last one holding data are skipped.
            If myColumn.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            ' Only numeric columns can be summarised, but every column up to the last one with
            ' data is offered for grouping below.
            If ColumnIsNumeric(myColumn) Then
                'Create variable names
                With lvwVariables.Items.Add(myColumn.Index)
                    .Appearance.Image = ColumnGetImage(myColumn)
                    .Value = myColumn.Label
                    .Tag = myColumn
                End With
            End If
            'Create group variables 
            With lvwGroup.Items.Add(myColumn.Index)
                .Appearance.Image = ColumnGetImage(myColumn)
                .Value = myColumn.Label
                .Tag = myColumn
            End With
        Next
        'Fill the output combo
        If InitializeOutputCombo(cboReport) = False Then
            ' The form closes when no output target can be offered.
            Me.Close()
        End If
        'First item is always selected by default
        If lvwVariables.Items.Count > 0 Then lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
    End Sub

    Private Function ComputeR() As Boolean
        If lvwVariables.SelectedItems.Count = 0 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        ' Without a usable output target, a warning is logged and the dialog is cancelled.
        If CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Exit Function
        End If
        Try
            'Open the loading form
            Cursor = Cursors.WaitCursor
            Dim mylog = CreateObject("StatConnTools.StringLogDevice")
            If RActivated(mylog) = False Then Exit Function
            Dim myRdatasetName As String = frmMain.ActiveData.RActiveData
            RScriptDataFrame(m_Sheet, myRdatasetName, VSTRConnector)
            ' The flag passed to RNames is true when the row-header clip text is not empty after
            ' tabs and newlines are removed.
            Dim myVariables As List(Of String) = New List(Of String)(RNames(myRdatasetName, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbNewLine, "").Length > 0))
            'Call stat procedures
            Dim myScripts As List(Of String) = New List(Of String)
            Dim myColumn As Infragistics.Win.UltraWinListView.UltraListViewItem
            Dim myVariablesR As List(Of String) = New List(Of String)
            For Each myColumn In lvwVariables.SelectedItems
                ' The key converts back to the column index, so column 2 picks the third R name,
                ' quoted as a string literal.
                myVariablesR.Add("'" & myVariables(myColumn.Key) & "'")
            Next
            Dim myStatisticsR As List(Of String) = New List(Of String)
            Dim myRFunction As CommonR
            For Each myRFunction In lstStatistics.CheckedItems
                myStatisticsR.Add("'" & myRFunction.Key.ToString & "'")
            Next
            ' With no grouping column there is one script; two selected grouping columns give two
            ' scripts, each passing dataset$name as groups.
            Select Case lvwGroup.SelectedItems.Count
                Case 0
                    myScripts.Add("summary.vst(" & myRdatasetName & "[,c(" & Join(myVariablesR.ToArray, ",") & ")], statistics = c(" & Join(myStatisticsR.ToArray, ",") & "))")
                Case Is > 0
                    For Each myColumn In lvwGroup.SelectedItems
                        myScripts.Add("summary.vst(" & myRdatasetName & " [,c(" & Join(myVariablesR.ToArray, ",") & ")], statistics = c(" & Join(myStatisticsR.ToArray, ",") & "), groups = " & myRdatasetName & "$" & myVariables(myColumn.Key) & ")")
                    Next
            End Select
            'Print the R Output
            ROutput(mylog, myScripts, cboReport.SelectedItem, m_Report)
            'Set the Tag to report, used by .ShowDialog
            Tag = m_Report
            ' OK is set only after the report has been stored in Tag, so a caller that sees OK can
            ' read it.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Return True
        Catch myComException As System.Runtime.InteropServices.COMException
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            ' For COM failures, the message comes from the R connector's error text rather than
            ' from the exception.
            WriteLogMessages(New Exception(VSTRConnector.GetErrorText()), TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Catch ex As Exception
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            ' Every path through the Try block closes the form, including the failed R activation,
            ' which returns False without setting DialogResult.
            Me.Close()
        End Try
    End Function
End Class
