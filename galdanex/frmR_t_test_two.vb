' Collects test settings and two lists of columns from the active sheet, then builds and runs an R
' script that performs a two-sample t-test for every selected pair. Load fills the two column
' lists, the output combo, the alternative combo and the text boxes. OK checks the R connector and
' then calls ComputeR, which validates the choices, writes the script and hands it to VST.ROutput.
' In grouping mode the second column is a grouping factor in a formula instead of a second sample.
' The grouping checkbox, the paired option and the equal-variance checkbox restrict one another.
Imports FarPoint.Win.Spread
Imports System.Globalization
Public Class frmR_t_test_two

    ''' <summary>
    ''' Report produced by VST.ROutput; ComputeR also puts it in the form's Tag for the caller.
    ''' </summary>
    Private m_Report As frmReport
    Private m_Paired As Boolean
    Private m_Sheet As SheetView

    ''' <summary>
    ''' Passing True makes Load preselect option index 0, the paired choice.
    ''' </summary>
    Public Sub New(Optional ByVal _paired As Boolean = False)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Paired = _paired
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' If the R connector is missing, the dialog simply stays open.
        If Not VST.RStatconnInstalled Then Exit Sub
        If Not ComputeR() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmR_t_test_two_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event suppresses the default help behaviour so only the R help page for
        ' t.test is shown.
        e.Cancel = True
        VST.RHelpRequest("t.test", "")
    End Sub

    Private Sub frmR_t_test_two_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("t.test", "")
    End Sub

    Private Sub frmR_t_test_two_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Fill variables treeview   
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each col As Column In m_Sheet.Columns
            ' Columns past the last one holding data are skipped.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            ' Only numeric columns can be tested, but the second list below takes every column so
            ' that a non-numeric grouping factor can be chosen.
            If VST.ColumnIsNumeric(col) Then
                ' Each item's key is the column index, which ComputeR later uses to look up the
                ' column's R name.
                With lvwVariables.Items.Add(col.Index)
                    .Appearance.Image = VST.ColumnGetImage(col)
                    .Value = col.Label
                    .Tag = col
                End With
            End If
            With lvwVariables2.Items.Add(col.Index)
                .Appearance.Image = VST.ColumnGetImage(col)
                .Value = col.Label
                .Tag = col
            End With
        Next

        'Fill Output Combo
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Me.Close()

        'Fill Combo Alternative
        With cboAlternative.Items
            ' Each entry pairs the enum value with the literal string placed in the R call; the
            ' visible text comes from resources.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0

        'Paired
        If m_Paired Then optPaired.CheckedIndex = 0

        'Initialize Text Box
        VST.InitializeDoubleText(txtCI, "0.95")
        VST.InitializeDoubleText(txtHypMean, "0")
    End Sub
    
    ''' <summary>
    ''' Returns False when a selection is missing, the output target is unusable, R cannot be
    ''' activated, or an error occurs. The Finally block closes the form on every path through the
    ''' Try, whether or not the script ran.
    ''' </summary>
    Private Function ComputeR() As Boolean
        If lvwVariables.SelectedItems.Count = 0 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        ElseIf lvwVariables2.SelectedItems.Count = 0 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables2.Focus()
            Return False
        End If

        ' An output entry with status IsNothing has no target, so a warning is logged and the
        ' dialog is cancelled.
        If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") + Text + mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

             'Create StringLogDevice
            Dim StringLogStat As Object = CreateObject("StatConnTools.StringLogDevice", "")

            Dim RScript As New List(Of String) 'R Script
            Dim RNFO As New List(Of String)  'Script information

            ' Returning here still runs the Finally block, which resets the cursor and closes the
            ' form.
            If Not VST.RActivated(StringLogStat) Then Return False
            Dim dataframe As String = frmMain.ActiveData.RActiveData
            VST.RScriptDataFrame(m_Sheet, dataframe, VST.VSTRConnector)
            ' The flag is True when the first row-header column holds any text once tabs and line
            ' breaks are removed.
            Dim Names As New List(Of String)(VST.RNames(dataframe, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))
            Dim alternative As String = DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Value
            ' CDbl reads the box in the current culture; en-US formatting guarantees a period
            ' decimal separator, as R requires, e.g. "0,95" becomes "0.95".
            Dim CI As String = CDbl(txtCI.Text).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))
            Dim Mu As String = CDbl(txtHypMean.Text).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))

            ' One block of script is emitted per selected pair, so 2 variables by 3 groups gives 6
            ' tests.
            If chkGrouping.Checked Then
                For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                    For Each itemGroup As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems
                        
                        RScript.Add("## Summary Statistics:")
                        ' The grouped summary splits the variable's statistics by the levels of
                        ' the chosen grouping column.
                        RScript.Add("summary.vst(" & dataframe & "[,c('" & Names(item.Key) & "')], statistics = c('mean','semean','sd','nobs'), groups = " & dataframe & "$" & Names(itemGroup.Key) & ")")
                       
                        RScript.Add("## Perform two sample t-test:")
                        ' Formula form tests the variable across the two levels of the group
                        ' column; var.equal is uppercased so it reads TRUE or FALSE, as R expects.
                        RScript.Add(".res <- t.test(formula = " & Names(item.Key) & " ~ " & Names(itemGroup.Key) & ", data = " & dataframe & ", alternative = '" & alternative & "', mu = " & Mu & ", conf.level = " & CI & ", paired = " & optPaired.CheckedItem.DataValue.ToString() & ", var.equal = " & chkVarEqual.Checked.ToString().ToUpper() & ")")
                        RScript.Add(".res")
                       
                        If DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Key = VST.RAlternative.TwoSided Then
                            RScript.Add("## Find two-tailed critical values:")
                            ' The two-sided critical value uses the upper quantile CI/2 + 0.5, so
                            ' 0.95 gives qt(0.975, df), where df is read from the stored test
                            ' result.
                            RScript.Add("qt(" & (Double.Parse(CI, CultureInfo.InvariantCulture) / 2 + 0.5).ToString("G", CultureInfo.InvariantCulture) & ",.res$parameter)")
                        Else
                            RScript.Add("## Find one-tailed critical values:")
                            ' One-sided tests use the confidence level directly, e.g. qt(0.95,
                            ' df).
                            RScript.Add("qt(" & CI & ",.res$parameter)")
                        End If
                        
                    Next
                Next
            Else
                For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                    For Each item2 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems
                        
                        RScript.Add("## Summary Statistics:")
                        RScript.Add("summary.vst(" & dataframe & "[,c('" & Names(item.Key) & "','" & Names(item2.Key) & "')], statistics = c('mean','semean','sd','nobs'))")
                        
                        RScript.Add("## Perform two sample t-test:")
                        ' Without grouping, the two selected columns are passed as separate
                        ' samples.
                        RScript.Add(".res <- t.test(" & dataframe & "$" & Names(item.Key) & ", " & dataframe & "$" & Names(item2.Key) & ", alternative = '" & alternative & "', mu = " & Mu & ", conf.level = " & CI & ", paired = " & optPaired.CheckedItem.DataValue.ToString() & ", var.equal = " & chkVarEqual.Checked.ToString().ToUpper() & ")")
                        RScript.Add(".res")

                        If DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Key = VST.RAlternative.TwoSided Then
                            RScript.Add("## Find two-tailed critical values:")
                            RScript.Add("qt(" & (Double.Parse(CI, CultureInfo.InvariantCulture) / 2 + 0.5).ToString("G", CultureInfo.InvariantCulture) & ",.res$parameter)")
                        Else
                            RScript.Add("## Find one-tailed critical values:")
                            RScript.Add("qt(" & CI & ",.res$parameter)")
                        End If
                        
                    Next
                Next
            End If
           
            ' The report created or reused here is stored in m_Report.
            VST.ROutput(StringLogStat, RScript, cboReport.SelectedItem, m_Report)
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK

            Return True

        Catch ex As System.Runtime.InteropServices.COMException
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            ' COM failures come from the R connector, so its own error text is logged instead of
            ' the exception message.
            VST.WriteLogMessages(New Exception(VST.VSTRConnector.GetErrorText), TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
            Me.Close()
        End Try
    End Function

    Private Sub chkGrouping_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkGrouping.CheckedChanged
        ' A formula with a grouping factor is run unpaired, so the option is locked to index 1.
        optPaired.Enabled = Not chkGrouping.Checked
        If chkGrouping.Checked Then
            optPaired.CheckedIndex = 1
        End If
    End Sub

    Private Sub optPaired_ValueChanged(sender As System.Object, e As System.EventArgs) Handles optPaired.ValueChanged
        ' Equal variances can only be chosen at index 1; at index 0, the paired choice, the box is
        ' forced to True and disabled.
        chkVarEqual.Enabled = (optPaired.CheckedIndex = 1)
        If optPaired.CheckedIndex = 0 Then
            chkVarEqual.Checked = True
        End If
    End Sub

End Class
