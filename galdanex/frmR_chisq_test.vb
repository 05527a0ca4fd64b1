' Dialog that runs R's chisq.test on pairs of spreadsheet columns. On load it fills two list views
' with the non-numeric columns of the active sheet, keyed by column index. On OK, ComputeR builds
' one chisq.test command for every pairing of a column selected in the first list with a column
' selected in the second. It sends those commands to the output chosen in cboReport and keeps the
' resulting report in the form's Tag.
Imports Infragistics.Win.UltraWinListView
Imports FarPoint.Win.Spread
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Xml.Serialization

Public Class frmR_chisq_test
    Dim m_Report As frmReport
    Dim m_Sheet As SheetView

    ''' <summary>
    ''' The dialog closes only when R is available and the computation succeeds; otherwise it stays
    ''' open so the user can change the selection.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If RStatconnInstalled() = False Then Exit Sub
        If ComputeR() = False Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_chisq_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Ceci permet de supprimer le point d'interrogation dans la barre de titre d'un formulaire.
        e.Cancel = True
        ' Suppressing the title-bar button and F1 both lead to the same R help topic.
        RHelpRequest("chisq.test", "")
    End Sub

    Private Sub frmR_chisq_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Ceci permet de convertir la touche F1 en une demande d'aide via HTMLHelp.
        hlpevent.Handled = True
        RHelpRequest("chisq.test", "")
    End Sub

    Private Sub frmR_chisq_test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Active sheet
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        ' For Each column in the spreadsheet
        For Each oCol As Column In m_Sheet.Columns

            ' Ignore column beyond the last non-empty column
            If oCol.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            ' Numeric columns are skipped, so only non-numeric columns are offered in either list.
            If ColumnIsNumeric(oCol) Then Continue For

            ' Add them into the list view of the variables
            Dim vTmp As UltraListViewItem = lvwVariables.Items.Add(oCol.Index)
            ' Each item's key is the column index as text; ComputeR converts it back with CInt to
            ' find the matching R variable name.
            vTmp.Appearance.Image = ColumnGetImage(oCol)
            vTmp.Value = oCol.Label
            vTmp.Tag = oCol
            vTmp = Nothing
            Dim vTmp2 As UltraListViewItem = lvwVariables2.Items.Add(oCol.Index)
            vTmp2.Appearance.Image = ColumnGetImage(oCol)
            vTmp2.Value = oCol.Label
            vTmp2.Tag = oCol
            vTmp2 = Nothing

        Next

        ' Initialize the R output combo and set the export button
        If InitializeOutputCombo(cboReport, Nothing) = False Then Me.Close()

    End Sub

    ''' <summary>
    ''' Returns False without running anything when either list has no selection or the chosen
    ''' output has no status; in that last case it also cancels the dialog.
    ''' </summary>
    Private Function ComputeR() As Boolean

        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If

        If lvwVariables2.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables2.Focus()
            Return False
        End If
        If (CType(cboReport.SelectedItem, Output)).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New System.Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Me.Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim oLog As Object = CreateObject("StatConnTools.StringLogDevice")
            Dim listcom As New List(Of String)
            ' The Finally block restores the cursor even on this early return.
            If RActivated(oLog) = False Then Return False

            ' Script data ###################################
            Dim strData As String = frmMain.ActiveData.RActiveData
            RScriptDataFrame(m_Sheet, strData, VSTRConnector)
            ' Temporary variable name to avoid special characters
            Dim strNames As New List(Of String)(RNames(strData, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))
            Dim script As New List(Of String)
            ' This makes a cross product. For example, selecting two columns in the first list and
            ' three in the second yields six chisq.test commands.
            For Each currentUltraListViewItem As UltraListViewItem In lvwVariables.SelectedItems
                For Each currentUltraListViewItem2 As UltraListViewItem In lvwVariables2.SelectedItems
                    ' Boolean.ToString gives "True" or "False"; upper-casing turns it into the R
                    ' literals TRUE or FALSE.
                    script.Add("chisq.test(" & strData & "$" & strNames.Item(CInt(currentUltraListViewItem.Key)) & ", " & strData & "$" & strNames.Item(CInt(currentUltraListViewItem2.Key)) & ", correct=" & chkCorrection.Checked.ToString.ToUpper & ")")
                Next
            Next

            ' Save results ###################################

            ROutput(oLog, script, CType(cboReport.SelectedItem, Output), m_Report)
            ' The report is exposed through Tag so the caller can reach it after the dialog closes
            ' with OK.
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK

            Return True

        Catch ex As Exception
            ' On any exception the dialog result becomes Cancel and the error is logged, so
            ' OK_Button_Click keeps the form open.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

End Class
