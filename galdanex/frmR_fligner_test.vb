' Runs R's fligner.test from a dialog. The user picks numeric columns of the active sheet as
' variables and other columns as groups. The load handler fills the two lists, and the OK button
' checks for the R connector before calling ComputeR. ComputeR sends the sheet to R as a data
' frame and builds one command per variable and group pair. It then routes the R output to the
' chosen report and hands that report back through the form's Tag.
Imports System.ComponentModel
Imports galdanex.XVST
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView

Public Class frmR_fligner_test


    'VST component
    Private m_Report As frmReport
    ''' <summary>
    ''' Set once when the form loads, from the active sheet, and reused by ComputeR to send data and
    ''' to read the row header.
    ''' </summary>
    Private m_Sheet As SheetView

    'OK button
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'R is activated?
        If RStatconnInstalled() = False Then Exit Sub

        'Compute R
        If ComputeR() = False Then Exit Sub

        'Close
        Me.Close()

    End Sub

    'Cancel button
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' ComputeR also calls this handler, passing Nothing for both arguments, when no output
        ' target is available.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'Help
    Private Sub frmR_fligner_test_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help handling, so only the R help page for
        ' fligner.test opens.
        e.Cancel = True
        RHelpRequest("fligner.test ", "")
    End Sub
    Private Sub frmR_fligner_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event as handled keeps F1 from also going to a parent control.
        hlpevent.Handled = True
        RHelpRequest("fligner.test ", "")
    End Sub

    'Initialize
    Private Sub frmR_fligner_test_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Component
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        'Refresh column
        For Each col As Column In m_Sheet.Columns
            ' Columns past the last one holding data are never listed.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            ' Numeric columns become test variables and all other columns become grouping factors.
            ' Each item key is the column index as text, which ComputeR turns back into a number
            ' to look up the R column name.
            If ColumnIsNumeric(col) = True Then
                Dim item As UltraListViewItem = lvwVariables.Items.Add(CStr(col.Index))
                item.Appearance.Image = ColumnGetImage(col)
                item.Value = col.Label
                item.Tag = col
            Else
                Dim item As UltraListViewItem = lvwGroup.Items.Add(CStr(col.Index))
                item.Appearance.Image = ColumnGetImage(col)
                item.Value = col.Label
                item.Tag = col
            End If
        Next col

        'Output Combo
        If InitializeOutputCombo(cboReport, Nothing) = False Then
            ' If the output combo cannot be filled, the dialog closes while it is still loading.
            Me.Close()
        End If

    End Sub

    Private Function ComputeR() As Boolean

        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If

        If lvwGroup.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwGroup.Focus()
            Return False
        End If

        '0utput
        If DirectCast(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            ' An output target with status IsNothing means there is nowhere to write, so a warning
            ' is logged and the dialog is cancelled.
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        'Attempt
        Try
            Me.Cursor = Cursors.WaitCursor

            'Log
            Dim log As Object = CreateObject("StatConnTools.StringLogDevice")
            Dim warning As New List(Of String)

            'R is activated
            If RActivated(log) = False Then
                ' The Finally block still resets the cursor after this early return.
                Return False
            End If

            'Active Data Frame
            Dim FrameName As String = frmMain.ActiveData.RActiveData()

            'Send Data vers R
            RScriptDataFrame(m_Sheet, FrameName, VSTRConnector)

            'R column name
            Dim Names As New List(Of String)(RNames(FrameName, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            'R commands
            Dim cmd As New List(Of String)

            ' The command list is the cross product of the two selections, so 2 variables and 3
            ' groups give 6 fligner.test commands. Names comes from RNames; its second argument is
            ' True only when the row header's first column still has text after tabs and line
            ' breaks are removed.
            For Each itemVariable As UltraListViewItem In lvwVariables.SelectedItems

                For Each itemGroup As UltraListViewItem In lvwGroup.SelectedItems

                    cmd.Add("fligner.test(" & FrameName & "$" & Names(CInt(itemVariable.Key)) & " ~ " & FrameName & "$" & Names(CInt(itemGroup.Key)) & ", data = " & FrameName & ")")

                Next itemGroup

            Next itemVariable

            'VST deputy to R
            ROutput(log, cmd, DirectCast(cboReport.SelectedItem, Output), m_Report)
            ' The caller gets the report that ROutput filled in through Tag, with DialogResult set
            ' to OK.
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK

            'End
            Return True

        Catch ex As Exception
            ' On any failure the dialog reports Cancel and the error is logged.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

End Class
