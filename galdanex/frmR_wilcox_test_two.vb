' Builds R commands for a two-sample Wilcoxon test from columns of the active sheet and sends them
' to the chosen report output. Load fills the two variable lists, the alternative choices and the
' default values. OK checks RStatconnInstalled first and then runs ComputeR. ComputeR validates
' the selections, then pairs every item selected in the first list with every item selected in the
' second, emitting a median command and a wilcox.test command for each pair. The resulting report
' form is returned to the caller through Tag.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Public Class frmR_wilcox_test_two


   ''' <summary>
   ''' The dialog result is set to OK here only when ComputeR succeeds; a validation failure returns
   ''' before ComputeR's Try block, so the form stays open for the user to correct the selection.
   ''' </summary>
   Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
      If Not RStatconnInstalled() Then
         Return
      End If

      If Not Me.ComputeR() Then Return
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
   End Sub
   Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
      Me.Close()
   End Sub

   ''' <summary>
   ''' Setting Cancel suppresses the default help-cursor mode, so R's own help page for wilcox.test
   ''' opens instead.
   ''' </summary>
   Private Sub frmR_wilcox_test_two_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
      e.Cancel = True
      RHelpRequest("wilcox.test", "")
   End Sub

   Private Sub frmR_wilcox_test_two_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
      hlpevent.Handled = True
      RHelpRequest("wilcox.test", "")
   End Sub

   Private m_Report As frmReport
   Private m_Sheet As SheetView
   ''' <summary>
   ''' The loop exits at the first column past the last column with data; if data ends at index 3,
   ''' it leaves at index 4. Every earlier column goes into lvwVariables2, but only numeric ones go
   ''' into lvwVariables. Each item key is the column index as text, which ComputeR later uses to
   ''' look up the R column name.
   ''' </summary>
   Private Sub frmR_wilcox_test_two_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
      m_Sheet = frmMain.ActiveData.Book.ActiveSheet
      Dim col As Column
      For Each col In m_Sheet.Columns
         If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then GoTo GetOut
         Dim lvi As Infragistics.Win.UltraWinListView.UltraListViewItem
         If ColumnIsNumeric(col) Then
            lvi = lvwVariables.Items.Add(CStr(col.Index))
            lvi.Appearance.Image = ColumnGetImage(col)
            lvi.Value = col.Label
            lvi.Tag = col
            lvi = Nothing
         End If
         lvi = lvwVariables2.Items.Add(CStr(col.Index))
         lvi.Appearance.Image = ColumnGetImage(col)
         lvi.Value = col.Label
         lvi.Tag = col
         lvi = Nothing
      Next
GetOut:

      ' If no output target can be set up, the dialog closes at once.
      If Not InitializeOutputCombo(cboReport, Nothing) Then
         Me.Close()
      End If

      ' Each item's data value pairs the enum with the literal string that ComputeR inserts as
      ' wilcox.test's alternative argument, while the displayed text comes from the resources.
      With cboAlternative.Items
         .Add(New KeyValuePair(Of RAlternative, String)(RAlternative.TwoSided, "two.sided"), mainres.GetString("test.hypothesis.TwoSided"))
         .Add(New KeyValuePair(Of RAlternative, String)(RAlternative.Greater, "greater"), mainres.GetString("test.hypothesis.Greater"))
         .Add(New KeyValuePair(Of RAlternative, String)(RAlternative.Less, "less"), mainres.GetString("test.hypothesis.Less"))
      End With

      cboAlternative.SelectedIndex = 0
      rdbRankSum.Checked = True
      InitializeDoubleText(txtCI, "0.95")
      InitializeDoubleText(txtHypMean, "0")
   End Sub


   ''' <summary>
   ''' Returns True only after the commands reach ROutput. The selection checks run before the Try
   ''' block and leave the form open, while a missing report output logs a warning and cancels the
   ''' dialog.
   ''' </summary>
   Private Function ComputeR() As Boolean
      If lvwVariables.SelectedItems.Count = 0 Then
         MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
         lvwVariables.Focus()
         Return False
      End If

      If lvwVariables2.SelectedItems.Count = 0 Then
         MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
         lvwVariables2.Focus()
         Return False
      End If

      If DirectCast(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
         WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
         Cancel_Button_Click(Nothing, Nothing)
         Return False
      End If
      Try
         Cursor = Cursors.WaitCursor

         Dim oLogDevice As Object = CreateObject("StatConnTools.StringLogDevice")
         Dim mycmds As New List(Of String)

         If Not RActivated(oLogDevice) Then Return False

         Dim sDataFrame As String = frmMain.ActiveData.RActiveData
         RScriptDataFrame(m_Sheet, sDataFrame, VSTRConnector)

         ' vars maps an item key (a column index) to its R name. The flag passed to RNames is True
         ' when the row-header clip, with its tabs and line breaks removed, still contains text.
         Dim vars As New List(Of String)(RNames(sDataFrame, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))
         Dim sAlternative As String = CType(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of RAlternative, String)).Value
         ' CDbl parses using the current culture, but the value is written with en-US formatting
         ' so that R always receives a period as the decimal separator, e.g. an input of "0,9"
         ' under a comma culture becomes "0.9".
         Dim sconfInt As String = CDbl(txtCI.Text).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))
         Dim smu As String = CDbl(Me.txtHypMean.Text).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))
         Dim cmds As New List(Of String)

         ' Selecting 2 items in the first list and 3 in the second gives 6 pairs and therefore 12
         ' commands. In grouping mode the second variable acts as the grouping factor: tapply
         ' gives the median of each group, and the formula form of wilcox.test compares the
         ' groups.
         If chkGrouping.Checked Then
            For Each ilvi As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
               For Each io As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems
                  cmds.Add("tapply(" & sDataFrame & "$" & vars(CInt(ilvi.Key)) & ", " & sDataFrame & "$" & vars(CInt(io.Key)) & ", median, na.rm = TRUE)")
                  cmds.Add("wilcox.test(formula = " & vars(CInt(ilvi.Key)) & " ~ " & vars(CInt(io.Key)) & ", data = " & sDataFrame & ", alternative = '" & sAlternative & "', mu = " & smu & ", conf.level = " & sconfInt & ", exact = " & chkExact.Checked.ToString.ToUpper & ", correct = " & chkcorrection.Checked.ToString.ToUpper & ", conf.int = TRUE)")
               Next
            Next
         Else
            ' Booleans are upper-cased to produce R's TRUE and FALSE literals, and paired becomes
            ' TRUE only when the signed-rank option is chosen.
            For Each ilvi As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
               For Each io As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems
                  cmds.Add("median(" & sDataFrame & "$" & vars(CInt(ilvi.Key)) & " - " & sDataFrame & "$" & vars(CInt(io.Key)) & ", na.rm = TRUE) # median difference")
                  cmds.Add("wilcox.test(" & sDataFrame & "$" & vars(CInt(ilvi.Key)) & ", " & sDataFrame & "$" & vars(CInt(io.Key)) & ", alternative = '" & sAlternative & "', mu = " & smu & ", conf.level = " & sconfInt & ", exact = " & chkExact.Checked.ToString.ToUpper & ", correct = " & chkcorrection.Checked.ToString.ToUpper & ", conf.int = TRUE, , paired = " & rdbSignedRank.Checked.ToString.ToUpper & ")")
               Next
            Next
         End If


         ' ROutput fills m_Report, and Tag then hands that report to whoever opened the dialog.
         ROutput(oLogDevice, cmds, DirectCast(cboReport.SelectedItem, Output), m_Report)

         Tag = m_Report
         Me.DialogResult = Windows.Forms.DialogResult.OK
         Return True
      Catch ex As COMException
         DialogResult = Windows.Forms.DialogResult.Cancel
         WriteLogMessages(New Exception(VSTRConnector.GetErrorText), TraceEventType.Error, "", True, CommonSound.newerror, True)
         Return False
      Catch ex As Exception
         DialogResult = Windows.Forms.DialogResult.Cancel
         WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
         Return False
      Finally
         Me.Cursor = Cursors.Default
         Me.Close()
      End Try
   End Function

    ''' <summary>
    ''' The grouping formula compares independent groups, so rank-sum is forced and both options are
    ''' locked; unchecking grouping re-enables the choice but keeps the current selection.
    ''' </summary>
    Private Sub chkGrouping_CheckedChanged(sender As Object, e As EventArgs) Handles chkGrouping.CheckedChanged
       If chkGrouping.Checked Then
          rdbRankSum.Checked = True
          rdbRankSum.Enabled = False
          rdbSignedRank.Enabled = False
       Else
          rdbRankSum.Enabled = True
          rdbSignedRank.Enabled = True
       End If
    End Sub
End Class
