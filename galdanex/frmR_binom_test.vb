' Runs R's binom.test on text-valued worksheet columns through an R COM connection and sends the
' output to a chosen report. Load lists each non-numeric column of the active sheet with its
' column index as the item key. It also fills the output, alternative and default-value controls.
' On OK, ComputeR copies the sheet into an R data frame. It then builds an R script for each
' selected column and passes the script to VST.ROutput. The form closes only after ComputeR
' succeeds.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinExplorerBar


Public Class frmR_binom_test
    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Without the R connector the click does nothing and the dialog stays open.
        If Not VST.RStatconnInstalled Then
            Exit Sub
        End If
        ' A failed computation leaves the form open so the user can change the inputs.
        If Not ComputeR() Then
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_binom_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help cursor mode; F1 and the caption help button both open
        ' R's binom.test help.
        e.Cancel = True
        VST.RHelpRequest("binom.test", "")
    End Sub

    Private Sub frmR_binom_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("binom.test", "")
    End Sub

    Private Sub frmR_binom_test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        Dim c As FarPoint.Win.Spread.Column
        Dim lsi As UltraListViewItem

        For Each c In m_Sheet.Columns
            ' Columns beyond the last one holding data are skipped, because the loop stops there.
            If c.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            If VST.ColumnIsNumeric(c) Then Continue For

            ' The key is the column index; ComputeR uses it to pick the matching R variable name.
            lsi = lvwVariables.Items.Add(c.Index)
            lsi.Appearance.Image = VST.ColumnGetImage(c)
            lsi.Value = c.Label
            lsi.Tag = c
            lsi = Nothing
        Next

        If lvwVariables.Items.Count > 0 Then
            lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        End If

        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        With cboAlternative.Items
            ' Each item pairs the enum value with the literal string R expects for alternative=,
            ' while the display text comes from resources.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), XVST.mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), XVST.mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), XVST.mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0
        VST.InitializeDoubleText(txtCI, "0.95")
        VST.InitializeDoubleText(txtNullHyp, "0.5")
    End Sub

    Private Function ComputeR() As Boolean
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        ElseIf DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Dim strStatConn As Object
        Try
            Me.Cursor = Cursors.WaitCursor

            strStatConn = CreateObject("StatConnTools.StringLogDevice")
            Dim strScript As New List(Of String)

            ' This early return still runs the Finally block, so the cursor is restored.
            If Not VST.RActivated(strStatConn) Then
                Return False
            End If

            Dim ActiveData As String = frmMain.ActiveData.RActiveData
            VST.RScriptDataFrame(m_Sheet, ActiveData, VST.VSTRConnector)
            ' The boolean is true when the row-header clip text contains anything besides tabs and
            ' line breaks.
            Dim DFRName As List(Of String) = New List(Of String)(VST.RNames(ActiveData, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))

            Dim strAlternative As String = DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Value

            ' CDbl reads the current culture, and en-US output gives R a dot decimal, e.g. "0,95"
            ' typed under a French culture becomes "0.95".
            Dim strCI As String = CDbl(txtCI.Text).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            Dim strNullHypothesis As String = CDbl(txtNullHyp.Text).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))

            Dim RLocalScripts As List(Of String) = New List(Of String)
            Dim lvi As UltraListViewItem
            For Each lvi In lvwVariables.SelectedItems
                ' With column x and data frame d, this gives ".Table <- xtabs(~ x , data= d)". For
                ' a two-level column the table holds two counts, which binom.test reads as
                ' successes and failures.
                RLocalScripts.Add(".Table <- xtabs(~ " & DFRName.Item(CInt(lvi.Key)) & " , data= " & ActiveData & ")")
                RLocalScripts.Add(".Table")
                RLocalScripts.Add("binom.test(rbind(.Table), alternative='" & strAlternative & "', p=" & strNullHypothesis & ", conf.level=" & strCI & ")")
                ' Removing .Table keeps the temporary object out of the R workspace between
                ' columns.
                RLocalScripts.Add("remove(.Table)")
            Next

            VST.ROutput(strStatConn, RLocalScripts, DirectCast(cboReport.SelectedItem, VST.Output), m_Report)
            ' The caller reads the produced report from Tag.
            Me.Tag = m_Report
            Me.DialogResult = DialogResult.OK
            Return True
        Catch ex As Exception
            Me.DialogResult = DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function


End Class
