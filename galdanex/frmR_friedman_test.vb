''' <summary>
''' Dialog that runs R's Friedman test on columns of the active sheet. Load lists the sheet's
''' numeric columns as response variables and the other columns as both group and block candidates.
''' OK first checks that the R connector is installed, then ComputeR validates the selections and
''' output target. It pushes the sheet to R as a data frame and sends one friedman.test command per
''' selected combination. The form closes only when that succeeds, and it hands the resulting report
''' back to the caller through Tag.
''' </summary>
Public Class frmR_friedman_test

    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' When the connector is missing the handler just returns, leaving the dialog open.
        If Not VST.RStatconnInstalled() Then
            Exit Sub
        End If

        If Not ComputeR() Then
            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_friedman_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True 'ceci evite que le point d’interrogation soit inclus dans la boite de dialogue d’aide
        VST.RHelpRequest("friedman.test", "")
    End Sub

    Private Sub frmR_friedman_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True 'ceci evite des comportements intempestif de l’aide
        VST.RHelpRequest("friedman.test", "")
    End Sub

    Private Sub frmR_friedman_test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        For Each myColumn As FarPoint.Win.Spread.Column In m_Sheet.Columns
            ' Columns past the last one holding data are skipped, so trailing empty columns never
            ' reach the lists.
            If myColumn.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then
                Exit For
            End If
            If VST.ColumnIsNumeric(myColumn) Then
                ' Each item's key is the sheet column index; ComputeR uses it to pick the matching
                ' R variable name.
                With lvwVariables.Items.Add(myColumn.Index)
                    .Appearance.Image = VST.ColumnGetImage(myColumn)
                    .Value = myColumn.Label
                    .Tag = myColumn
                End With
            Else
                With lvwGroup.Items.Add(myColumn.Index)
                    .Appearance.Image = VST.ColumnGetImage(myColumn)
                    .Value = myColumn.Label
                    .Tag = myColumn
                End With
                With lvwBlock.Items.Add(myColumn.Index)
                    .Appearance.Image = VST.ColumnGetImage(myColumn)
                    .Value = myColumn.Label
                    .Tag = myColumn
                End With
            End If
        Next

        ' Without a usable output target the dialog closes before the user can act.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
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
        If lvwBlock.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwBlock.Focus()
            Return False
        End If

        ' An output entry whose status is IsNothing has nowhere to write, so the dialog logs a
        ' warning and cancels.
        If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Cursor = Cursors.WaitCursor

            ' This late-bound COM log device is shared by the activation check and the final
            ' output call.
            Dim mySocket = CreateObject("StatConnTools.StringLogDevice")

            Dim myOptions As New List(Of String)
            If Not VST.RActivated(mySocket) Then
                Return False
            End If

            Dim myFrameName As String = frmMain.ActiveData.RActiveData
            VST.RScriptDataFrame(m_Sheet, myFrameName, VST.VSTRConnector)

            ' The flag is true when the row header has any text once tabs and line breaks are
            ' removed. The list's positions follow sheet column indices.
            Dim myVariables As New List(Of String)(VST.RNames(myFrameName, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))

            Dim myCommands As New List(Of String)
            ' Every selected variable is paired with every group and every block. For example, 2
            ' variables, 1 group and 3 blocks give 6 commands of the form friedman.test(df$y,
            ' df$g, df$b).
            For Each myRow As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                For Each myColumn As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwGroup.SelectedItems
                    For Each myPlot As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwBlock.SelectedItems
                        myCommands.Add("friedman.test(" & myFrameName & "$" & myVariables(myRow.Key) & ", " & myFrameName & "$" & myVariables(myColumn.Key) & ", " & myFrameName & "$" & myVariables(myPlot.Key) & ")")
                    Next
                Next
            Next
            VST.ROutput(mySocket, myCommands, DirectCast(cboReport.SelectedItem, VST.Output), m_Report)

            ' The caller reads the report that ROutput left in m_Report from Tag.
            Me.Tag = m_Report

            Me.DialogResult = Windows.Forms.DialogResult.OK

            Return True

        Catch ex As Exception
            ' On failure the result is reset so the caller does not treat the run as OK.
            Me.DialogResult = Windows.Forms.DialogResult.None
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            ' This also runs on the early return after a failed activation, so the wait cursor is
            ' never left on.
            Cursor = Cursors.Default
        End Try
    End Function
End Class
