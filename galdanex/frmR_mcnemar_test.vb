' Dialog that runs R's McNemar test between variables of the active sheet. Load fills two
' identical lists with the sheet's non-numeric columns and sets up the output combo. OK first
' checks that the R connector is installed, then calls ComputeR. ComputeR validates the
' selections, pushes the sheet to R as a data frame, and builds one test command per pair of
' selected items. It hands the commands to the output routine and stores the resulting report in
' Tag for the caller.
Imports Infragistics.Win.UltraWinListView
Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic
Imports System.Collections.Generic
Public Class frmR_mcnemar_test
    Private m_Report As frmReport
    Private m_Sheet As SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles OK_Button.Click
        ' ComputeR is only reached when the R connector check passes; the form stays open whenever
        ' either step returns False.
        If Not VST.RStatconnInstalled() Then Exit Sub
        If Not ComputeR() Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_mcnemar_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.RHelpRequest("mcnemar.test", "")
    End Sub

    Private Sub frmR_mcnemar_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("mcnemar.test", "")
    End Sub

    Private Sub frmR_mcnemar_test_Load(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles MyBase.Load

        ' The sheet is captured here because ComputeR later exports it and reads its row header.
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each col As Column In m_Sheet.Columns
            ' Columns past the last one holding data end the scan, so trailing empty columns never
            ' appear.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            If VST.ColumnIsNumeric(col) Then Continue For
            ' The key is the column index as text; ComputeR converts it back to look up the R
            ' column name.
            Dim item As UltraListViewItem = lvwVariables.Items.Add(CStr(col.Index))
            item.Appearance.Image = VST.ColumnGetImage(col)
            item.Value = col.Label
            item.Tag = col
            item = Nothing
            item = lvwVariables2.Items.Add(CStr(col.Index))
            item.Appearance.Image = VST.ColumnGetImage(col)
            item.Value = col.Label
            item.Tag = col
            item = Nothing
        Next col
        'Output report
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Me.Close()

    End Sub

    Private Function ComputeR() As Boolean
        'Verify selection
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        If lvwVariables2.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables2.Focus()
            Return False
        End If
        ' The double negative means the warning and cancel happen when the chosen output's status
        ' equals IsNothing.
        If Not DirectCast(cboReport.SelectedItem, VST.Output).Statut <> VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & _
                                               Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), _
                                 TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If
        Try
            'Starting computing
            Me.Cursor = Cursors.WaitCursor
            'Initializing 
            Dim stats As Object = CreateObject("StatConnTools.StringLogDevice", "")
            Dim sBefore As New List(Of String)
            'Preparing dialog for several variables
            If Not VST.RActivated(stats) Then Return False
            Dim Rd As String = frmMain.ActiveData.RActiveData()
            VST.RScriptDataFrame(m_Sheet, Rd, VST.VSTRConnector)
            ' The flag passed to RNames is True when the row header's first column, with tabs and
            ' line breaks stripped, still has text.
            Dim headers As New List(Of String)(VST.RNames _
                                        (Rd, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1) _
                                        .Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            Dim ListCmd As New List(Of String)
            'Computing
            For Each item As UltraListViewItem In lvwVariables.SelectedItems
                For Each item2 As UltraListViewItem In lvwVariables2.SelectedItems
                    ' Every pairing is tested: selecting 2 items and 3 items gives 6 commands,
                    ' such as mcnemar.test(Rd$A, Rd$B, correct =TRUE). The uppercased Boolean
                    ' yields R's TRUE or FALSE literal.
                    ListCmd.Add("mcnemar.test(" & Rd & "$" & headers(CInt(item.Key)) & _
                                ", " & Rd & "$" & headers(CInt(item2.Key)) & _
                                ", correct =" & chkCorrection.Checked.ToString.ToUpper & ")")
                Next
            Next
            'Preparing output
            VST.ROutput(stats, ListCmd, DirectCast(cboReport.SelectedItem, VST.Output), m_Report)
            ' The caller reads the produced report from Tag.
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            ' Finally also restores the cursor when RActivated fails and the method returns early.
            Me.Cursor = Cursors.Default
        End Try
    End Function
End Class
