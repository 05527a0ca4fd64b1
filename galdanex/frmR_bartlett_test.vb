' Runs R's Bartlett test of equal variances for each chosen numeric column against each chosen
' grouping column of the active sheet. On load, numeric columns fill the variables list and every
' other column fills the group list. Both lists stop at the last non-empty data column, and each
' item is keyed by its column index. OK first checks that the R connector is installed. ComputeR
' then validates the selections and output target, sends the sheet to R as a data frame, and runs
' one command per variable–group pair. On success the report is handed back through Tag with
' DialogResult OK.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports FarPoint.Win.Spread

Public Class frmR_bartlett_test

    ''' <summary>
    ''' Passed to VST.ROutput and then stored in Me.Tag, so the caller can reach the produced
    ''' report.
    ''' </summary>
    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Without the R connector nothing can run, so the click does nothing and the dialog stays
        ' open.
        If Not VST.RStatconnInstalled Then
            Exit Sub
        End If

        ' The dialog closes only on success; after a validation message it stays open for
        ' correction.
        If ComputeR() Then
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmR_bartlett_test_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event suppresses the default help-button behaviour, so only R's own page
        ' for bartlett.test is shown.
        e.Cancel = True
        VST.RHelpRequest("bartlett.test", "")
    End Sub

    Private Sub frmR_bartlett_test_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("bartlett.test", "")
    End Sub

    Private Sub frmR_bartlett_test_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each ColumnData As Column In m_Sheet.Columns
            ' The loop stops once the index passes the last column holding data, since later
            ' columns are empty.
            If (ColumnData.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)) Then Exit For
            If VST.ColumnIsNumeric(ColumnData) Then
                ' The key holds the column index, which ComputeR later uses to look up the R
                ' column name in Varname.
                With lvwVariables.Items.Add(ColumnData.Index)
                    .Appearance.Image = VST.ColumnGetImage(ColumnData)
                    .Value = ColumnData.Label
                    .Tag = ColumnData
                End With
            Else
                With lvwGroup.Items.Add(ColumnData.Index)
                    .Appearance.Image = VST.ColumnGetImage(ColumnData)
                    .Value = ColumnData.Label
                    .Tag = ColumnData
                End With
            End If
        Next


        ' If no output target can be offered, the form closes right after loading.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Function ComputeR() As Boolean

        Dim commande As List(Of String)
        Dim DF As String
        Dim Varname As List(Of String)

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

        If (CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing) Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim StringLog = CreateObject("StatConnTools.StringLogDevice", "")
            commande = New List(Of String)

            'test R is started correctly
            If Not VST.RActivated(StringLog) Then
                Return False
            End If

            DF = frmMain.ActiveData.RActiveData

            ' Build the R data frame from the sheet and put it into R memory
            VST.RScriptDataFrame(m_Sheet, DF, VST.VSTRConnector)
            ' The flag is true when the first row-header column has any text once tabs and line
            ' breaks are stripped. Varname is indexed by sheet column index through the item keys.
            Varname = New List(Of String)(VST.RNames(DF, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            commande = New List(Of String)

            Dim VarItem As Infragistics.Win.UltraWinListView.UltraListViewItem
            Dim GroupItem As Infragistics.Win.UltraWinListView.UltraListViewItem
            For Each VarItem In lvwVariables.SelectedItems ' Treat every selected variable
                For Each GroupItem In lvwGroup.SelectedItems ' Treat every selected Group
                    ' Every pair becomes its own command, so two variables and three groups give
                    ' six tests.
                    commande.Add("bartlett.test(" & DF & "$" & Varname(VarItem.Key) & " ~ " & DF & "$" & Varname(GroupItem.Key) & ", data = " & DF & ")")
                Next
            Next

            VST.ROutput(StringLog, commande, CType(cboReport.SelectedItem, VST.Output), m_Report)
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            ' Any failure cancels the dialog result and is logged, and Finally restores the cursor
            ' even after the early Return False.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

End Class
