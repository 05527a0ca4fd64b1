Public Class frmR_fisher_test
    ''' <summary>
    ''' Receives the report from ROutput in ComputeR and is then handed to the caller through
    ''' Me.Tag.
    ''' </summary>
    Private m_Report As frmReport
    ''' <summary>
    ''' Set on Load to the active sheet; ComputeR later builds the R data frame and reads the row
    ''' header from this same sheet.
    ''' </summary>
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The dialog closes only after a successful ComputeR; on any failure it stays open so the
        ' user can adjust the selection.
        If RStatconnInstalled() = False Then Exit Sub

        'Set Arguments 
        If ComputeR() = False Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmR_fisher_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form's built-in help mode, so R help for fisher.test opens instead.
        e.Cancel = True
        RHelpRequest("fisher.test", "")
    End Sub

    Private Sub frmR_fisher_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        RHelpRequest("fisher.test", "")
    End Sub

    Private Sub frmR_fisher_test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim col As FarPoint.Win.Spread.Column
        Dim lvwItem As Infragistics.Win.UltraWinListView.UltraListViewItem
        Dim lvwItem2 As Infragistics.Win.UltraWinListView.UltraListViewItem
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        ' Columns are scanned in index order and the loop stops after the last column holding
        ' data.
        For Each col In m_Sheet.Columns
            If col.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For

            ' Numeric columns are skipped, so only non-numeric columns are offered in either list.
            If ColumnIsNumeric(col) = True Then Continue For
            ' The key is the column index as text; ComputeR converts it back and uses it to pick
            ' the R column name.
            lvwItem = lvwVariables.Items.Add(CType(col.Index, String))
            lvwItem.Appearance.Image = ColumnGetImage(col)
            lvwItem.Value = col.Label
            lvwItem.Tag = col
            lvwItem = Nothing 'Free memory

            lvwItem2 = lvwVariables2.Items.Add(CType(col.Index, String))
            lvwItem2.Appearance.Image = ColumnGetImage(col)
            lvwItem2.Value = col.Label
            lvwItem2.Tag = col
            lvwItem2 = Nothing 'Free memory
        Next col

        ' With no usable output target the form closes at once.
        If InitializeOutputCombo(cboReport, Nothing) = False Then
            Me.Close()
        End If

        'Fill Hypothesis type items
        With cboAlternative.Items
            ' Each entry pairs the enum with the literal string passed to R's alternative
            ' argument, while the displayed text comes from resources.
            .Add(New KeyValuePair(Of RAlternative, String)(RAlternative.TwoSided, "two.sided"), XVST.mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of RAlternative, String)(RAlternative.Greater, "greater"), XVST.mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of RAlternative, String)(RAlternative.Less, "less"), XVST.mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0

        InitializeDoubleText(txtCI, "0.95")
    End Sub


    Private Function ComputeR() As Boolean
        Dim RCmd As System.Collections.Generic.List(Of String)
        Dim variables1 As System.Collections.Generic.List(Of String)
        Dim variables2 As System.Collections.Generic.List(Of String)
        Dim StringDev As Object
        Dim RData As String
        Dim Alternative As String
        Dim conf_level As String

        ' Both lists need at least one selection because each test takes one variable from each
        ' list.
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If

        If lvwVariables2.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            lvwVariables2.Focus()
            Return False
        End If

        ' A missing output target logs a warning and cancels the whole dialog rather than just
        ' returning.
        If CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing) 'Exit if no output is found        
            Return False
        End If

        Try
            Cursor = Cursors.WaitCursor
            ' This log device is passed to both RActivated and ROutput, which share it for the
            ' run.
            StringDev = CreateObject("StatConnTools.StringLogDevice", "")
            variables2 = New System.Collections.Generic.List(Of String)()

            ' Returning here still runs the Finally block, so the cursor is restored.
            If RActivated(StringDev) = False Then Return False


            'Send Data to R
            RData = frmMain.ActiveData.RActiveData()
            ' The next step reads the data frame's column names, telling RNames whether the first
            ' row-header column contains any text once tabs and line breaks are removed.
            RScriptDataFrame(m_Sheet, RData, VSTRConnector)

            'Prepare Variable for R output
            variables1 = New System.Collections.Generic.List(Of String)(RNames(RData, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(ControlChars.Tab, "").Replace(ControlChars.CrLf, "").Length > 0)))

            'Dialog Input
            Dim tagAlternative As KeyValuePair(Of RAlternative, String) = cboAlternative.SelectedItem.DataValue
            Alternative = tagAlternative.Value
            ' The text is parsed with the current culture and written in en-US form, so R always
            ' sees a dot decimal; for example "0,95" under a comma culture becomes "0.95". Text
            ' that does not parse throws and lands in the Catch block.
            conf_level = CType(txtCI.Text, Double).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))

            RCmd = New System.Collections.Generic.List(Of String)
            'Generate Source code for stat 
            For Each lvwItem As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                For Each lvwItem2 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems
                    ' One command is built for every pairing of the two selections, so 2 items in
                    ' the first list and 3 in the second give 6 tests, each like fisher.test(d$a,
                    ' d$b, alternative='less', conf.level=0.9).
                    RCmd.Add("fisher.test(" & RData & "$" & variables1(CInt(lvwItem.Key)) & ", " & RData & "$" & variables1(CInt(lvwItem2.Key)) & ", alternative='" & Alternative & "', conf.level=" & conf_level & ")")
                Next
            Next

            ROutput(StringDev, RCmd, CType(cboReport.SelectedItem, Output), m_Report)

            Me.Tag = m_Report
            DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            ' Any failure while talking to R or building commands is logged as an error and
            ' reported back as False.
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' Runs on every exit path, including the early return when R is not activated.
            Cursor = Cursors.Default
        End Try

    End Function


End Class
