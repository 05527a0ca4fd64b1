' A dialog that runs R one-way tests on columns of the active sheet. On load it puts numeric
' columns into one list and all other columns, up to the last one holding data, into a group list.
' OK calls ComputeR, which checks the selections and the chosen output. It then builds one
' oneway.test call for each selected variable and group pair and sends them to the selected
' report. Both help events open R help for oneway.test.
Imports Microsoft.VisualBasic.ControlChars
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView

Public Class frmR_oneway_test

    Private m_Report As frmReport
    ''' <summary>
    ''' Set in Load and read by ComputeR, so Load must run before OK is handled.
    ''' </summary>
    Private m_Sheet As SheetView

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        If Not VST.RStatconnInstalled() Then Exit Sub
        If ComputeR() = False Then Exit Sub
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmR_oneway_test_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help-cursor mode, so only the R help opens.
        e.Cancel = True
        VST.RHelpRequest("oneway.test", "")
    End Sub

    Private Sub frmR_oneway_test_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("oneway.test", "")
    End Sub

    Private Sub frmR_oneway_test_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        For Each mycolumn As Column In m_Sheet.Columns
            ' Columns after the last one holding data are skipped.
            If mycolumn.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            If VST.ColumnIsNumeric(mycolumn) Then
                ' The item key is the column index, which ComputeR turns back into a number to
                ' pick the column's R name.
                Dim myitem As UltraListViewItem = lvwVariables.Items.Add(mycolumn.Index)
                myitem.Appearance.Image = VST.ColumnGetImage(mycolumn)
                myitem.Value = mycolumn.Label
                myitem.Tag = mycolumn
            Else
                Dim myitem As UltraListViewItem = lvwGroup.Items.Add(mycolumn.Index)
                myitem.Appearance.Image = VST.ColumnGetImage(mycolumn)
                myitem.Value = mycolumn.Label
                myitem.Tag = mycolumn
            End If
        Next
        ' If the output combo cannot be filled, the dialog closes before anything else happens.
        If VST.InitializeOutputCombo(cboReport, Nothing) = False Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Function ComputeR() As Boolean

        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If

        If lvwGroup.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwGroup.Focus()
            Return False
        End If

        ' An output whose status is IsNothing is logged as a warning, and the dialog is cancelled.
        If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New System.Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try

            Me.Cursor = Cursors.WaitCursor
            Dim mysresult As Object = CreateObject("StatConnTools.StringLogDevice", "")
            Dim myresults As New List(Of String)

            ' This early return is inside Try, so Finally still resets the cursor.
            If VST.RActivated(mysresult) = False Then Return False
            Dim DTname As String = frmMain.ActiveData.RActiveData
            VST.RScriptDataFrame(m_Sheet, DTname, VST.VSTRConnector)

            ' The flag is true when the first row-header column still holds text after tabs and
            ' line breaks are removed.
            Dim mycolnames As New List(Of String)(VST.RNames(DTname, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(Tab, "").Replace(vbCrLf, "").Length > 0)))

            Dim myRscripts As New List(Of String)

            ' Every selected variable is paired with every selected group, so 2 variables and 3
            ' groups give 6 calls. The checkbox text, "True" or "False", is uppercased into the R
            ' logicals TRUE or FALSE.
            For Each myvariable As UltraListViewItem In lvwVariables.SelectedItems
                For Each mygroup As UltraListViewItem In lvwGroup.SelectedItems
                    myRscripts.Add("oneway.test(" & DTname & "$" & mycolnames(CInt(myvariable.Key)) & " ~ " & DTname & "$" & mycolnames(CInt(mygroup.Key)) & ", data = " & DTname & ", var.equal = " & chkVarEqual.Checked.ToString.ToUpper & ")")
                Next
            Next

            VST.ROutput(mysresult, myRscripts, DirectCast(cboReport.SelectedItem, VST.Output), m_Report)
            Me.Tag = m_Report

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True


        Catch ex As Exception
            ' On failure, returning False keeps the dialog open so the user can retry.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function


End Class
