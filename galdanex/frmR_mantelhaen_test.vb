' This dialog runs R's mantelhaen.test on columns of the active sheet and sends the results to a
' chosen report. On load it fills three list views with the same non-numeric columns, keyed by
' column index. It also fills the alternative-hypothesis combo and the confidence-level box. OK
' checks the R connector, then ComputeR checks for a selection in each list and an active report,
' exports the sheet as an R data frame, and runs one command per combination of selected items. On
' success the report object is left in the form's Tag.
Imports FarPoint.Win.Spread
Imports System.Globalization

Public Class frmR_mantelhaen_test
    ''' <summary>
    ''' Passed to VST.ROutput and then stored in Me.Tag, so callers can reach the report after the
    ''' dialog closes.
    ''' </summary>
    Dim m_Report As frmReport
    ''' <summary>
    ''' The sheet captured on load; ComputeR exports this same sheet, so the list keys must match
    ''' its column indices.
    ''' </summary>
    Dim m_Sheet As SheetView


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Stops before any validation when the R connector is not installed.
        If Not (VST.RStatconnInstalled()) Then Exit Sub
        If Not (ComputeR()) Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_mantelhaen_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancels the default help behaviour and opens R help for mantelhaen.test instead; F1 does
        ' the same below.
        e.Cancel = True
        VST.RHelpRequest("mantelhaen.test", "")
    End Sub

    Private Sub frmR_mantelhaen_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("mantelhaen.test", "")
    End Sub

    Private Sub frmR_mantelhaen_test_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        For Each col As Column In m_Sheet.Columns
            ' Columns past the last one holding data end the loop, so trailing empty columns never
            ' appear.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then
                Exit For

            ElseIf VST.ColumnIsNumeric(col) Then


            Else
                ' The key is the column index as text; ComputeR turns it back into an index into
                ' the variable names returned by R, so both must follow the same column order.
                With lvwVariables.Items.Add(CStr(col.Index))
                    .Appearance.Image = VST.ColumnGetImage(col)
                    .Value = col.Label
                    .Tag = col
                End With
                With lvwVariables2.Items.Add(CStr(col.Index))
                    .Appearance.Image = VST.ColumnGetImage(col)
                    .Value = col.Label
                    .Tag = col
                End With
                With lvwVariables3.Items.Add(CStr(col.Index))
                    .Appearance.Image = VST.ColumnGetImage(col)
                    .Value = col.Label
                    .Tag = col
                End With
            End If
        Next
        ' Closes the dialog at once if no output target can be prepared.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        ' Initialize alternative 
        With cboAlternative.Items
            ' The pair carries R's spelling of the alternative, while the resource string is only
            ' shown; ComputeR reads the pair's Value.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), XVST.mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), XVST.mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), XVST.mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0

        'Initialize confidence level
        VST.InitializeDoubleText(txtCI, "0.95")

    End Sub


    Private Function ComputeR() As Boolean
        Dim Malternative As String
        Dim McIlvl As String

        'Check selected variables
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

        If lvwVariables3.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables3.Focus()
            Return False
        End If

        'Check if custom report is active
        If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            ' When no report is active, logs a warning and cancels the dialog instead of
            ' computing.
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If


        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim lStringLogDevice = CreateObject("StatConnTools.StringLogDevice")
            Dim lListCommand As New List(Of String)

            'Activate connector
            If Not VST.RActivated(lStringLogDevice) Then Return False

            Dim RES_OBJ_STR As String = frmMain.ActiveData.RActiveData()
            VST.RScriptDataFrame(m_Sheet, RES_OBJ_STR, VST.VSTRConnector)

            ' The second argument is True only when the row header has text: its clip, stripped of
            ' tabs and line breaks, is non-empty.
            Dim lListVarName As New List(Of String)(VST.RNames(RES_OBJ_STR, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            Malternative = DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Value
            ' Parses with the current culture but writes with en-US, so "0,95" typed under a
            ' comma-decimal culture reaches R as 0.95.
            McIlvl = CDbl(txtCI.Text).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))

            ' Computation
            Dim lListCmd As New List(Of String)

            ' Builds the product of the three selections: with 2, 1 and 3 items selected, six
            ' commands are made, taking x, y and z from the first, second and third lists.
            For Each it1 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                For Each it2 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems
                    For Each it3 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables3.SelectedItems

                        ' ToUpper turns the check box states into R's TRUE and FALSE literals.
                        lListCmd.Add("mantelhaen.test(" & RES_OBJ_STR & "$" & lListVarName(CInt(it1.Key)) & "," & RES_OBJ_STR & "$" & lListVarName(CInt(it2.Key)) & "," & RES_OBJ_STR & "$" & lListVarName(CInt(it3.Key)) & ", alternative='" & Malternative & "', conf.level=" & McIlvl & ", correct=" & chkcorrection.Checked.ToString.ToUpper & ", exact =" & chkExact.Checked.ToString.ToUpper & ")")


                    Next
                Next

            Next

            ' Fill custom report

            VST.ROutput(lStringLogDevice,
                        lListCmd, CType(cboReport.SelectedItem, VST.Output), m_Report)
            Me.Tag = m_Report

            DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            ' Any failure in export or output cancels, is logged, and returns False, so the OK
            ' handler skips its own Close.
            DialogResult = Windows.Forms.DialogResult.Cancel
            ' Log exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            ' Restores the cursor on every exit from the Try, including the early return when the
            ' connector fails to activate.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Function

End Class
