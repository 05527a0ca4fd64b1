' A dialog that builds R tapply commands giving per-group summary statistics for numeric columns
' of the active sheet, grouped by one or more non-numeric columns. Load fills three lists: the
' statistics, the numeric columns and the grouping columns. OK checks that the R connection is
' available, then ComputeR validates the selections, sends the sheet to R as a data frame and
' emits one command per selected variable and checked statistic. The results go to the chosen
' output through VST.ROutput, and the report object is left in Tag for the caller.
Imports FarPoint.Win.Spread
Public Class frmR_table_stats
    ''' <summary>
    ''' Passed to VST.ROutput and then exposed through Me.Tag once a run succeeds.
    ''' </summary>
    Private m_Report As frmReport
    Private m_Sheet As SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' If ComputeR fails, the dialog stays open so the user can fix the selection, although
        ' ComputeR's Finally block closes the form anyway.
        If Not VST.RStatconnInstalled() Then Return
        If Not ComputeR() Then Return
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmR_table_stats_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-button cursor mode and opens R help on tapply instead.
        e.Cancel = True
        VST.RHelpRequest("tapply", "")
    End Sub
    Private Sub frmR_table_stats_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("tapply", "")
    End Sub
    Private Sub frmR_table_stats_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each list entry is shown by its Text property.
        lstStatistics.DisplayMember = "Text"
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each rfunction As VST.CommonR.RFunction In [Enum].GetValues(GetType(VST.CommonR.RFunction))
            ' Every RFunction value is offered, and only mean starts checked.
            lstStatistics.Items.Add(New VST.CommonR(rfunction), rfunction = VST.CommonR.RFunction.mean)
        Next
        For Each col As Column In m_Sheet.Columns  'On remplit la listview des variables de la feuille
            ' Columns beyond the last one holding data are never listed.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            If VST.ColumnIsNumeric(col) Then
                ' The item key is the column index as text, and ComputeR later uses it to index
                ' the R variable names. Numeric columns become analysed variables and all others
                ' become grouping factors.
                With lvwVariables.Items.Add(CStr(col.Index))
                    .Appearance.Image = VST.ColumnGetImage(col)
                    .Value = col.Label
                    .Tag = col
                End With
            Else
                With lvwGroup.Items.Add(CStr(col.Index))
                    .Appearance.Image = VST.ColumnGetImage(col)
                    .Value = col.Label
                    .Tag = col
                End With
            End If
        Next
        ' If no output target can be set up, the dialog closes at once.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Close()
    End Sub

    Private Function ComputeR() As Boolean
        If lvwVariables.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        If lvwGroup.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwGroup.Focus()
            Return False
        End If
        ' An output whose status is IsNothing is logged as a warning, and the dialog is cancelled
        ' through the Cancel handler.
        If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New System.Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If
        ' The Finally block restores the cursor and closes the form on every exit path, including
        ' the early Return False when R cannot be activated.
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim logdevice As Object = CreateObject("StatConnTools.StringLogDevice")
            If Not VST.RActivated(logdevice) Then Return False
            Dim dfname As String = frmMain.ActiveData.RActiveData()
            ' The sheet is written into R under the name dfname, so later commands can refer to
            ' dfname$column.
            VST.RScriptDataFrame(m_Sheet, dfname, VST.VSTRConnector)
            ' The flag passed to RNames is true when the row header's clip text has any characters
            ' left after tabs and line breaks are removed. The resulting list must line up with
            ' sheet column indexes, because item keys index into it.
            Dim varnames As List(Of String) = New List(Of String)(VST.RNames(dfname, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))
            Dim rcommands As List(Of String) = New List(Of String)
            Dim byvarouter As List(Of String) = New List(Of String)
            Dim stat As String
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwGroup.SelectedItems
                byvarouter.Add("'" & varnames(CInt(item.Key)) & "'")
            Next
            ' For example, grouping columns named site and sex give c('site', 'sex'). Selecting
            ' several grouping columns makes tapply cross-classify the data by all of them.
            stat = "c(" & Join(byvarouter.ToArray, ", ") & ")"
            For Each UltraListViewItem As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                ' Commands are ordered first by selected variable, then by checked statistic. With
                ' a data frame df, a variable age and mean, the result is tapply(df$age, df[,
                ' c('site', 'sex')], mean, na.rm = TRUE).
                For Each statistic As VST.CommonR In lstStatistics.CheckedItems
                    Select Case statistic.Key
                        Case VST.CommonR.RFunction.max
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], max, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.mean
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], mean, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.median
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], median, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.min
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], min, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.na
                            ' Counts missing values per group. For x = c(1, NA, 3), this gives 3 -
                            ' 2 = 1.
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], function(x){zz <- length(x) - length(na.omit(x)); return (zz)})  # NA counts")
                        Case VST.CommonR.RFunction.nrow
                            ' length counts NA entries too, so this is the full group size rather
                            ' than the number of non-missing values.
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], length)")
                        Case VST.CommonR.RFunction.q1
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], quantile, prob = 0.25, na.rm = TRUE)   # First quartile (Q1)")
                        Case VST.CommonR.RFunction.q3
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], quantile, prob = 0.75, na.rm = TRUE)   # Third quartile (Q3)")
                        Case VST.CommonR.RFunction.sd
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], sd, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.skewness
                            ' require(e1071) runs inside the function, so it is evaluated once for
                            ' each group.
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], function(x) {require(e1071); return(e1071::skewness(x, type = 2, na.rm = TRUE))})   # Skewness")
                        Case VST.CommonR.RFunction.kurtosis
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], function(x) {require(e1071); return(e1071::kurtosis(x, type = 2, na.rm = TRUE))})   # Kurtosis")
                        Case VST.CommonR.RFunction.var
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], var, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.sum
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], sum, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.semean
                            ' sd divided by the square root of the non-missing count.
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], function(x) {zz <- sd(x, na.rm = TRUE)/sqrt(length(na.omit(x))); return (zz) })   # Standard error of the mean (SE Mean)")
                        Case VST.CommonR.RFunction.range
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], function(x) {zz <- max(x, na.rm = TRUE) - min(x, na.rm = TRUE); return (zz) })   # Range")
                        Case VST.CommonR.RFunction.IQR
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], IQR, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.tmean
                            ' Drops 5% of observations from each end before averaging.
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], mean, trim = 0.05, na.rm = TRUE)")
                        Case VST.CommonR.RFunction.cvar
                            ' The result is undefined or infinite when a group mean is zero.
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], function(x){zz <- sd(x, na.rm = TRUE) / mean(x, na.rm = TRUE); return (zz)})   # Coefficient of variation")
                        Case VST.CommonR.RFunction.ss
                            ' (n-1)·var + n·mean² equals the sum of x². For x = c(1,2,3), this is
                            ' 2·1 + 3·4 = 14, which equals 1 + 4 + 9.
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], function(x){zz <- (length(na.omit(x)) - 1) * var(x, na.rm = TRUE) + length(na.omit(x)) * mean(x, na.rm = TRUE)**2; return (zz)})   # Sum of squares (uncorrected)")
                        Case VST.CommonR.RFunction.mad
                            rcommands.Add("tapply(" & dfname & "$" & varnames(CInt(UltraListViewItem.Key)) & ", " & dfname & "[,  " & stat & "], mad, na.rm = TRUE)")
                    End Select
                Next
            Next
            VST.ROutput(logdevice, rcommands, CType(cboReport.SelectedItem, VST.Output), m_Report)
            ' Callers read the report from Tag after an OK result.
            Me.Tag = m_Report
            DialogResult = DialogResult.OK
            Return True
        Catch ex As System.Runtime.InteropServices.COMException
            DialogResult = DialogResult.Cancel
            ' For COM failures, the connector's own error text is logged instead of the exception
            ' message.
            VST.WriteLogMessages(New System.Exception(VST.VSTRConnector.GetErrorText()), TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Catch ex As Exception
            DialogResult = DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            Me.Close()
        End Try
    End Function

End Class
