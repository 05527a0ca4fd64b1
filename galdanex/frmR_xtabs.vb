' Builds and runs an R cross-tabulation of non-numeric sheet columns that the user picks, with
' optional percentage tables and Fisher and chi-square tests, and sends the output to a chosen
' report. Load fills the list view with qualifying columns and prepares the output combo. OK first
' checks that the R connector is installed, then calls ComputeR. ComputeR validates the choices,
' exports the active sheet as an R data frame, turns the selected items into R variable names and
' writes one script line per checked option. The chi-square checkboxes are kept consistent by two
' handlers that share the m_Exit flag.
Imports System.ComponentModel
Imports FarPoint.Win.Spread

Imports Infragistics.Win.UltraWinListView

Public Class frmR_xtabs
    ''' <summary>
    ''' Passed to VST.ROutput with the script, then stored in the form's Tag once output succeeds.
    ''' </summary>
    Dim m_Report As frmReport
    Dim m_Sheet As SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If Not VST.RStatconnInstalled() Then
            Exit Sub
        End If
        If Not ComputeR() Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_xtabs_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-button mode, so the click only opens the R help page
        ' for xtabs.
        e.Cancel = True
        VST.RHelpRequest("xtabs", "")
    End Sub

    Private Sub frmR_xtabs_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("xtabs", "")

    End Sub

    Private Sub frmR_xtabs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        'Add variables name in the listview
        For Each c As Column In m_Sheet.Columns
            ' Columns come in index order, so the first one past the last data column ends the
            ' loop.
            If c.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            If VST.ColumnIsNumeric(c) Then Continue For
            ' The key is the column index as text; ComputeR converts it back with CInt to look up
            ' the R name at that position in the names list.
            With lvwVariables.Items.Add(CStr(c.Index))
                .Appearance.Image = VST.ColumnGetImage(c)
                .Value = c.Label
                .Tag = c
            End With
        Next
        lvwVariables.MainColumn.Text = lvwVariables.Text

        ' If no output target can be prepared, the dialog closes before it is used.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

    End Sub

    Private Function ComputeR() As Boolean

        ' A cross table needs at least two factors.
        If lvwVariables.SelectedItems.Count < 2 Then
            MsgBox(XVST.mainres.GetString("stat.selec.two"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim R As Object = CreateObject("StatConnTools.StringLogDevice")
            ' Returning here still runs the Finally block below, so the form closes.
            If Not VST.RActivated(R) Then Return False

            Dim Data As String = frmMain.ActiveData.RActiveData()
            VST.RScriptDataFrame(m_Sheet, Data, VST.VSTRConnector)

            ' The second argument is True when the row header's first column holds any text
            ' besides tabs and line breaks.
            Dim RowNames As New List(Of String)(VST.RNames(Data, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))

            Dim Script As New List(Of String)
            Dim lstStr As New List(Of String)
            For Each i As UltraListViewItem In lvwVariables.SelectedItems
                lstStr.Add(RowNames(CInt(i.Key)))
            Next

            ' For example, selected variables named A and B give "A+B", so the script line becomes
            ' xtabs(formula = ~A+B, data = ...).
            Dim formula As String = Join(lstStr.ToArray(), "+")
            Script.Add(".Table <- xtabs(formula = ~" & formula & ", data = " & Data & ")")
            Script.Add(".Table")

            If chkColumnPercents.Checked Then
                Script.Add("colPercents(.Table)    # Column Percentages")
            End If

            If chkRowPercents.Checked Then
                Script.Add("rowPercents(.Table)    # Row Percentages")
            End If

            If chkTotalPercents.Checked Then
                Script.Add("totPercents(.Table)    # Total Percentages")
            End If

            If chkFisher.Checked Then
                Script.Add("fisher.test(.Table)")
            End If

            If chkChi2.Checked Then
                Script.Add(".Test <- chisq.test(.Table, correct=FALSE)")
                Script.Add(".Test")
            End If
            ' These lines read .Test, which exists only when chkChi2 is on. The checkbox handlers
            ' below force chkChi2 on whenever one of these boxes is checked.
            If chkChi2Component.Checked Then
                Script.Add("round(.Test$residuals^2, 2)    # Chi-square Components")
            End If
            If chkChi2ExpectedCount.Checked Then
                Script.Add(".Test$expected    # Expected Counts")
            End If
            If chkChi2Residual.Checked Then
                Script.Add(".Test$residuals    # Pearson Residuals")
            End If
            If chkChi2ResidualStd.Checked Then
                Script.Add(".Test$stdres    # Standardized Residuals")
            End If
            ' Temporary objects are removed so they do not stay in the R workspace.
            If chkChi2.Checked Then
                Script.Add("remove(.Test)")
            End If
            Script.Add("remove(.Table)")

            VST.ROutput(R, Script, cboReport.SelectedItem, m_Report)
            Me.Tag = m_Report

            Me.DialogResult = Windows.Forms.DialogResult.OK

            Return True

        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            Me.Close()
        End Try

    End Function

    ''' <summary>
    ''' While True, the component handler ignores changes, so clearing those boxes does not check
    ''' chkChi2 again.
    ''' </summary>
    Dim m_Exit As Boolean

    Private Sub chkChi2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkChi2.CheckedChanged
        If Not chkChi2.Checked Then
            ' Set around the clearing so the four component boxes can be unchecked without
            ' re-checking chkChi2.
            m_Exit = True
            chkChi2Component.Checked = False
            chkChi2ExpectedCount.Checked = False
            chkChi2Residual.Checked = False
            chkChi2ResidualStd.Checked = False
            chkChi2Component.Checked = False
            m_Exit = False
        End If
    End Sub

    ''' <summary>
    ''' Checking any chi-square detail turns the test itself on, because the detail script lines
    ''' need .Test.
    ''' </summary>
    Private Sub chkChi2Component_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkChi2Component.CheckedChanged, chkChi2ExpectedCount.CheckedChanged, chkChi2Residual.CheckedChanged, chkChi2ResidualStd.CheckedChanged
        If m_Exit Then Exit Sub
        If chkChi2.Checked = False Then
            chkChi2.Checked = True
        End If
    End Sub

End Class
