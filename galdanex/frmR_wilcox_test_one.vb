' Runs R's one-sample Wilcoxon signed-rank test on numeric columns of the active spreadsheet
' sheet. Load captures that sheet, lists its numeric columns, and fills the output and hypothesis
' controls. OK checks that the R connector is installed, then calls ComputeR. ComputeR exports the
' captured sheet to an R data frame and builds one wilcox.test call per selected column. It then
' passes the scripts to the chosen report output.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinListView
Imports System.Collections.Generic

Public Class frmR_wilcox_test_one

    ' La feuille active
    Private m_Report As frmReport
    ''' <summary>
    ''' Captured in Load and reused by ComputeR for both the data export and the row-header check.
    ''' </summary>
    Private m_Sheet As SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If Not VST.RStatconnInstalled Then Exit Sub
        ' ComputeR returns False with the dialog still open only when no column is selected. Its
        ' other failure paths close the form themselves.
        If Not Me.ComputeR Then Exit Sub

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmR_wilcox_test_one_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        ' Cancelling suppresses the default help-cursor mode, so the R help page for wilcox.test
        ' is shown instead.
        e.Cancel = True
        VST.RHelpRequest("wilcox.test", "")

    End Sub

    Private Sub frmR_wilcox_test_one_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        hlpevent.Handled = True
        VST.RHelpRequest("wilcox.test", "")

    End Sub

    Private Sub frmR_wilcox_test_one_Load(ByVal sender As Object, ByVal e As _
    System.EventArgs) Handles Me.Load

        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each col As Column In m_Sheet.Columns
            ' Columns past the last column holding data are never listed, so the loop ends there
            ' rather than skipping.
            If Not col.Index <= m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            If Not VST.ColumnIsNumeric(col) Then Continue For
            ' The item key is the column index, which ComputeR uses as a position in the R
            ' column-name list.
            Dim itm As UltraListViewItem = Me.lvwVariables.Items.Add(col.Index)
            itm.Appearance.Image = VST.ColumnGetImage(col)
            itm.Value = col.Label
            itm.Tag = col
            itm = Nothing
        Next

        ' The dialog closes when no output target can be set up.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Me.Close()
        If lvwVariables.Items.Count > 0 Then Me.lvwVariables.SelectedItems.Add(lvwVariables.Items(0))

        With cboAlternative.Items
            ' Each entry pairs the enum with the literal keyword that is inserted as R's
            ' alternative argument. The display text comes from resources.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), XVST.mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), XVST.mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), XVST.mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0

        ' Defaults are a 0.95 confidence level and a hypothesized location mu of 0.
        VST.InitializeDoubleText(txtCI, "0.95")
        VST.InitializeDoubleText(txtHypMean, "0")

    End Sub

    Private Function ComputeR() As Boolean

        If Me.lvwVariables.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            Me.lvwVariables.Focus()
            Return False
        End If

        ' An output whose status is IsNothing logs a warning and cancels the dialog.
        If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), System.Diagnostics.TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Me.Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Dim alternative As String
            Dim cimean, hypmean As String
            Dim RRetour, RDataFrame, ColNames As List(Of String)
            Dim matrix As String
            Dim io As Object
            Dim itm As UltraListViewItem

            Me.Cursor = Cursors.WaitCursor

            ' The COM string log device collects R output and is handed to both RActivated and
            ' ROutput.
            io = CreateObject("StatConnTools.StringLogDevice")
            RDataFrame = New List(Of String)

            If Not VST.RActivated(io) Then Return False

            matrix = frmMain.ActiveData.RActiveData
            Call VST.RScriptDataFrame(m_Sheet, matrix, VST.VSTRConnector)
            ' The flag tells RNames whether the row header holds any label. The header clip counts
            ' as non-empty once tabs and line breaks are stripped and text remains.
            ColNames = New List(Of String)(VST.RNames(matrix, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(Microsoft.VisualBasic.ControlChars.Tab, "").Replace(Microsoft.VisualBasic.ControlChars.CrLf, "").Length > 0))
            alternative = CType(Me.cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Value
            ' CDbl parses with the current culture, but R needs a dot decimal. For example, "0,95"
            ' typed under a comma culture becomes the double 0.95 and is written as "0.95".
            cimean = CDbl(Me.txtCI.Text).ToString("G", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            hypmean = CDbl(Me.txtHypMean.Text).ToString("G", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))

            RRetour = New List(Of String)
            For Each itm In Me.lvwVariables.SelectedItems
                ' Booleans render as "True"/"False", and ToUpper turns them into R's TRUE/FALSE.
                ' With the defaults and a column named x, this gives wilcox.test(<frame>$x,
                ' alternative = 'two.sided', mu = 0, conf.level = 0.95, exact = TRUE, correct =
                ' FALSE, conf.int = TRUE).
                RRetour.Add("wilcox.test(" & matrix & "$" & ColNames(itm.Key) & ", alternative = '" & alternative & "', mu = " & hypmean &
                            ", conf.level = " & cimean & ", exact = " & Me.chkExact.Checked.ToString.ToUpper & ", correct = " & Me.chkcorrection.Checked.ToString.ToUpper & ", conf.int = TRUE)")
            Next

            Call VST.ROutput(io, RRetour, CType(cboReport.SelectedItem, VST.Output), m_Report)
            ' Tag passes the report form back to the caller.
            Me.Tag = m_Report

            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Return True
        Catch err As System.Runtime.InteropServices.COMException
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(New Exception(VST.VSTRConnector.GetErrorText), System.Diagnostics.TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Catch ex As Exception
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, System.Diagnostics.TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            ' Closing here covers every path inside Try, including an early return when RActivated
            ' fails.
            Me.Cursor = Cursors.Default
            Me.Close()
        End Try

    End Function

End Class
