' A dialog that lists the numeric columns of the active sheet, lets the user pick several, and
' sends one R command built from those columns and the chosen options. On load, each listed item
' is keyed by its column index and keeps the column in its Tag. On OK, ComputeR first checks that
' at least two variables and a usable output exist. It then copies the sheet into R as a data
' frame, runs the command through ROutput, and leaves the resulting report in the form's Tag with
' DialogResult OK.
Imports System.ComponentModel.ComponentResourceManager
Imports System.ComponentModel
Imports Infragistics.Win

Public Class frmR_cor

    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The dialog closes only when both the connector check and the computation succeed;
        ' otherwise it stays open so the user can change the input.
        If Not RStatconnInstalled() Then Return

        If Not ComputeR() Then Return

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_cor_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event suppresses the default help cursor, so only the R help topic is
        ' shown.
        e.Cancel = True
        RHelpRequest("cor", "")
    End Sub

    Private Sub frmR_cor_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        RHelpRequest("cor", "")
    End Sub

    Private Sub frmR_cor_Load(sender As Object, e As EventArgs) Handles Me.Load

        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        For Each col As FarPoint.Win.Spread.Column In m_Sheet.Columns

            ' Scanning stops at the last column holding data, so trailing empty columns are never
            ' listed.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then
                Exit For
            End If

            If Not ColumnIsNumeric(col) Then
                Continue For
            End If

            ' The key is the column index; ComputeR uses it to look up the R name of the same
            ' column.
            With lvwVariables.Items.Add(col.Index)
                .Appearance.Image = ColumnGetImage(col)
                .Value = col.Label
                .Tag = col
            End With

        Next

        cboMissing.SelectedIndex = 0

        If lvwVariables.Items.Count > 0 Then
            lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        End If

        ' Without a usable output target the dialog closes straight away.
        If Not InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        lvwVariables.MainColumn.Text = lvwVariables.Text

    End Sub

    Private Function ComputeR() As Boolean

        If lvwVariables.SelectedItems.Count < 2 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If

        ' Without an output target the attempt is logged as a warning and the dialog is cancelled.
        If (CType(cboReport.SelectedItem, Output)).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), System.Diagnostics.TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try

            Cursor = Cursors.WaitCursor
            'CREATING STATCONN PACKET
            Dim logger = CreateObject("StatConnTools.StringLogDevice")
            Dim lstOutput As New List(Of String)

            If Not RActivated(logger) Then Return False


            'SEND COMMAND AND GET RESULTS
            Dim tmpActiveData = frmMain.ActiveData.RActiveData
            'SEND DATA IN R
            RScriptDataFrame(m_Sheet, tmpActiveData, VSTRConnector)
            ' The flag passed to RNames is true when the row header clip still has text after tabs
            ' and line breaks are removed.
            Dim lstRvariablesNames As New List(Of String)(RNames(tmpActiveData, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            Dim lstOutputCommands As New List(Of String)
            Dim c As String
            Dim cc As New List(Of String)


            'OPTIONS R
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                ' Backslashes are doubled before quotes are escaped, so the backslash added for a
                ' quote is not doubled; a column named it's becomes 'it\'s'.
                cc.Add("'" & lstRvariablesNames.Item(item.Key).Replace("\", "\\").Replace("'", "\'") & "'")
            Next

            c = "c(" & Join(cc.ToArray, ",") & ")"
            ' With data frame df and columns a and b, this gives type(df[,c('a','b')], method='m',
            ' use='u'), where type, m and u are the selected option values.
            lstOutputCommands.Add(rdbType.CheckedItem.DataValue.ToString & "(" & tmpActiveData & "[," & c & "]," & " method='" & rdbMethod.CheckedItem.DataValue.ToString _
                                  & "', use='" & cboMissing.SelectedItem.DataValue.ToString & "')")
            ROutput(logger, lstOutputCommands, CType(cboReport.SelectedItem, Output), m_Report)

            ' The caller reads the generated report from Tag.
            Me.Tag = m_Report
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Return True

        Catch ex As Exception

            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, System.Diagnostics.TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False

        Finally

            ' This also runs on the early Return when R cannot be activated, so the wait cursor is
            ' always reset.
            Cursor = Cursors.Default

        End Try

    End Function

End Class
