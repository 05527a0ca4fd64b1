' Builds R frequency tables for the non-numeric columns of the active spreadsheet. On load, the
' variable list gets every non-numeric column up to the last one holding data, and the output and
' missing-value combos are filled. OK checks the R connection, then ComputeR sends the sheet to R
' as a data frame. It builds a counts-and-percentages script for each selected variable and passes
' it to the output routine. The dialog closes only when that succeeds.
Imports FarPoint.Win.Spread

Public Class frmR_table
    ''' <summary>
    ''' Handed to VST.ROutput and then exposed to the caller through Me.Tag.
    ''' </summary>
    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        If Not VST.RStatconnInstalled() Then Exit Sub
        If ComputeR() Then
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_table_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the default help-cursor behaviour lets the R help page for table open
        ' instead.
        e.Cancel = True
        VST.RHelpRequest("table", "")
    End Sub

    Private Sub frmR_table_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("table", "")
    End Sub

    Private Sub frmR_table_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each col As Column In m_Sheet.Columns
            ' Trailing empty columns are never listed because the loop stops past the last data
            ' column.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then
                Exit For
            End If
            If (VST.ColumnIsNumeric(col)) Then
                'allow only non-numeric variables
            Else
                Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem
                ' The key is the column index as text, and ComputeR uses it as a position into the
                ' R name list.
                item = lvwVariables.Items.Add(CStr(col.Index))
                item.Appearance.Image = VST.ColumnGetImage(col)
                item.Value = col.Label
                item.Tag = col
                item = Nothing
            End If
        Next
        If (lvwVariables.Items.Count > 0) Then
            lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        End If

        ' The dialog closes if no output target can be prepared.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        ' The localized text is displayed, while each pair's Key is the literal value passed as
        ' useNA.
        Me.cboMissing.DisplayMember = "value"
        cboMissing.Items.Add(New KeyValuePair(Of String, String)("no", XVST.mainres.GetString("r.missing.no")))
        cboMissing.Items.Add(New KeyValuePair(Of String, String)("ifany", XVST.mainres.GetString("r.missing.ifany")))
        cboMissing.Items.Add(New KeyValuePair(Of String, String)("always", XVST.mainres.GetString("r.missing.always")))
        ' Index 1 makes "ifany" the default.
        cboMissing.SelectedIndex = 1
    End Sub

    Private Function ComputeR() As Boolean
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") + Me.Text + XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            ' Reusing the cancel handler sets a Cancel result and closes the dialog.
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            'create R component
            Dim stw As Object
            stw = CreateObject("StatConnTools.StringLogDevice")
            ' An early return here still restores the cursor, because Finally runs.
            If Not VST.RActivated(stw) Then Return False

            Dim activedata As String = frmMain.ActiveData.RActiveData()
            'script dataframe and get the name
            VST.RScriptDataFrame(m_Sheet, activedata, VST.VSTRConnector)
            ' The flag is True when the row header column contains any text once tabs and line
            ' breaks are stripped.
            Dim rnames As New List(Of String)(VST.RNames(activedata, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))
            Dim Script As New List(Of String)
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                ' With data frame d, variable x and "ifany", this line becomes .Table <-
                ' table(d$x, useNA = "ifany").
                Script.Add(".Table <- table(" + activedata + "$" + rnames(CInt(item.Key)) + ", useNA = """ + CType(cboMissing.SelectedItem, KeyValuePair(Of String, String)).Key + """)")
                Script.Add(".Table  # counts for " + rnames(CInt(item.Key)))
                ' Counts of 3 and 1 give 75 and 25.
                Script.Add("round(100*.Table/sum(.Table), 2)  # percentages for " + rnames(CInt(item.Key)))
            Next
            ' The shared temporary is removed once, after all variables have been tabulated.
            Script.Add("remove(.Table)")
            'execute the script commands
            VST.ROutput(stw, Script, DirectCast(cboReport.SelectedItem, VST.Output), m_Report)
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            ' On any error the failure is logged and False is returned, so OK leaves the dialog
            ' open.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

End Class
