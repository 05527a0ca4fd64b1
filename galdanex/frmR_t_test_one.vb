' Runs a one-sample t-test in R on numeric columns of the active sheet. On load it lists the
' numeric columns up to the last one holding data and fills the output and alternative-hypothesis
' combos with defaults. On OK, ComputeR exports the sheet as an R data frame and builds a summary,
' t.test and qt command for each selected column. It sends the script to the chosen output and
' hands the report back through Tag. m_Sheet is set in Load and read by ComputeR, so Load must run
' first.
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView

Public Class frmR_t_test_one
   Private m_Report As frmReport

#Region "Handles"

   Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
      ' ComputeR closes the form in its Finally block, so only its checks before the Try leave the
      ' dialog open here.
      If Not VST.RStatconnInstalled() Then Return
      If Not ComputeR() Then Return
      Me.DialogResult = DialogResult.OK
      Me.Close()
   End Sub

   Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
      Me.DialogResult = DialogResult.Cancel
      Me.Close()
   End Sub

   Private Sub frmR_t_test_one_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
      ' Cancelling stops the standard help-cursor mode and opens the R help for t.test instead.
      e.Cancel = True
      VST.RHelpRequest("t.test", "")
   End Sub

   Private Sub frmR_t_test_one_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
      hlpevent.Handled = True
      VST.RHelpRequest("t.test", "")
   End Sub

   Private Sub frmR_t_test_one_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

      m_Sheet = frmMain.ActiveData.Book.ActiveSheet
      Dim objCol As Column
      For Each objCol In m_Sheet.Columns
         ' Columns past the last one holding data are empty, so the loop stops there.
         If objCol.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
         If Not VST.ColumnIsNumeric(objCol)  Then Continue For
         ' ComputeR converts this key back to an index into RNames, so the key must stay the sheet
         ' column index.
         With lvwVariables.Items.Add(CStr(objCol.Index))
            .Appearance.Image = VST.ColumnGetImage(objCol)
            .Value = objCol.Label
            .Tag = objCol
         End With
      Next objCol

      ' With no usable output target the dialog closes at once.
      If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Me.Close()

      If lvwVariables.Items.Count > 0 Then lvwVariables.SelectedItems.Add(lvwVariables.Items(0))

      ' The full Single range allows any hypothesised mean, negatives included.
      txtHypMean.MaxValue = Single.MaxValue
      txtHypMean.MinValue = Single.MinValue
      With cboAlternative.Items
         ' The enum key decides the tail for the critical value, and the string is passed
         ' literally as the alternative argument of t.test.
         .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), mainres.GetString("test.hypothesis.TwoSided"))
         .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), mainres.GetString("test.hypothesis.Greater"))
         .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), mainres.GetString("test.hypothesis.Less"))
      End With
      cboAlternative.SelectedIndex = 0

      VST.InitializeDoubleText(txtCI, "0.95")
      VST.InitializeDoubleText(txtHypMean, "0")

   End Sub

#End Region

   Private m_Sheet As SheetView

#Region "R/StatConnect Part"
   Private Function ComputeR() As Boolean
      If lvwVariables.SelectedItems.Count = 0 Then 'Always test   
         MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
         lvwVariables.Focus() : Return False
      End If
      ' With no output target, a warning is logged and the dialog is cancelled.
      If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
         VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
         Cancel_Button_Click(Nothing, Nothing) : Return False
      End If

      Try
         Me.Cursor = Cursors.WaitCursor
         Dim sl As Object = CreateObject("StatConnTools.StringLogDevice")
         Dim lsCom As New List(Of String)

         ' Returning here still passes through Finally, which closes the form.
         If Not VST.RActivated(sl) Then Return False
         Dim strR As String = frmMain.ActiveData.RActiveData
         Call VST.RScriptDataFrame(m_Sheet, strR, VST.VSTRConnector)
         ' The flag is true when the first row-header column holds any text once tabs and line
         ' breaks are stripped.
         Dim RNames As List(Of String) = New List(Of String)(VST.RNames(strR, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))

         Dim reportalternative As KeyValuePair(Of VST.RAlternative, String) = _
             DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String))
         Dim strAlternative As String = reportalternative.Value
         ' The en-US culture gives R a dot as the decimal separator in any user locale, so 0.95
         ' never becomes "0,95".
         Dim CI As String = CDbl(txtCI.Text).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))
         Dim HypMean As String = CDbl(txtHypMean.Text).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))

         Dim df As List(Of String) = New List(Of String)
         '----------------------------
         ' Ligne de commande R   
         For Each lvwItem As UltraListViewItem In lvwVariables.SelectedItems
            df.Add("## Summary Statistics:")
            df.Add("summary.vst(" & strR & "[,c('" & RNames.Item(lvwItem.Key) & "')], statistics = c('mean','semean','sd','nobs'))")

            df.Add("## Perform one sample t-test:")
            df.Add("t.test(" & strR & "$" & RNames.Item(lvwItem.Key) & ", alternative = '" & strAlternative & "', mu = " & HypMean & ", conf.level = " & CI & ")")
            ' The value count from R sets the degrees of freedom as nbval - 1.
            Dim nbval As Object = VST.VSTRConnector.Evaluate("length(" & strR & "$" & RNames.Item(lvwItem.Key) & ")")
            If DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Key = VST.RAlternative.TwoSided Then
               df.Add("## Find two-tailed critical values:")
               ' The two-sided quantile is CI/2 + 0.5, so 0.95 gives 0.975, and a column of 20
               ' values gives qt(0.975,19).
               df.Add("qt(" & "" & (Double.Parse(CI, Globalization.CultureInfo.InvariantCulture) / 2 + 0.5).ToString("G", Globalization.CultureInfo.InvariantCulture) & "," & (nbval - 1) & ")")
            Else
               df.Add("## Find one-tailed critical values:")
               ' The one-tailed quantile uses the level directly, for example qt(0.95,19).
               df.Add("qt(" & "" & CI & "," & (nbval - 1) & ")")
            End If

         Next lvwItem

         ' Execute le script R et retourne le résultat
         Call VST.ROutput(sl, df, DirectCast(cboReport.SelectedItem, VST.Output), m_Report)

         Me.Tag = m_Report
         Me.DialogResult = DialogResult.OK
         Return True

      Catch exCOM As System.Runtime.InteropServices.COMException
         Me.DialogResult = DialogResult.Cancel
         ' For COM failures the message comes from the R connector rather than from the exception.
         VST.WriteLogMessages(New Exception(VST.VSTRConnector.GetErrorText), TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
         Return False
      Catch ex As Exception
         Me.DialogResult = DialogResult.Cancel
         VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
         Return False
      Finally
         Me.Cursor = Cursors.Default
         ' Close runs on every path through the Try, including the early Return False.
         Me.Close()
      End Try
   End Function
#End Region

End Class
