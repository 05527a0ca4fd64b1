' Runs R's mood.test on every pairing of numeric columns picked in two lists from the active
' sheet, and sends the results to the chosen report output. Load fills both lists and the
' alternative-hypothesis combo. OK checks that the R connector is present, then calls ComputeR.
' ComputeR checks the choices, sends the sheet to R as a data frame, builds one command per pair
' and passes them to VST.ROutput. After a successful run the report is put in Tag and DialogResult
' is OK before the form closes.
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win
Imports System.ComponentModel

Public Class frmR_mood_test

    ''' <summary>
    ''' Passed to VST.ROutput and then placed in Me.Tag so the caller can reach it.
    ''' </summary>
    Private m_Report As galdanex.frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Without the connector the dialog stays open and nothing happens.
        If Not VST.RStatconnInstalled Then Return

        ' Closing only after success keeps the form open so the user can fix the selection.
        If Not ComputeR() Then Return

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_mood_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help mode and opens R help for mood.test instead.
        e.Cancel = True
        VST.RHelpRequest("mood.test", "")
    End Sub

    Private Sub frmR_mood_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("mood.test", "")
    End Sub

    Private Sub frmR_mood_test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        For Each c As FarPoint.Win.Spread.Column In m_Sheet.Columns
            ' Columns after the last one with data hold nothing, so the loop stops there.
            If c.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            If Not VST.ColumnIsNumeric(c) Then Continue For

            Dim lst As UltraListViewItem
            ' The item key is the column index as a string; ComputeR turns it back into an index
            ' into the R column names.
            lst = lvwVariables.Items.Add(CStr(c.Index))
            lst.Appearance.Image = VST.ColumnGetImage(c)
            lst.Value = c.Label
            lst.Tag = c
            lst = Nothing

            lst = lvwVariables2.Items.Add(CStr(c.Index))
            lst.Appearance.Image = VST.ColumnGetImage(c)
            lst.Value = c.Label
            lst.Tag = c
            lst = Nothing
        Next

        ' If no output target can be set up, the dialog cannot report and closes.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Me.Close()

        With cboAlternative.Items
            ' Each item's value pairs the enum with R's alternative keyword; the displayed text
            ' comes from resources.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0

    End Sub

#Region "Compute"

    ''' <summary>
    ''' Compute R code
    ''' </summary>
    ''' <returns>true if successful otherwise false </returns>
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

        ' With no usable output, a warning is logged and the dialog is cancelled through the
        ' Cancel handler.
        If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Me.Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim objRlog As Object = CreateObject("StatConnTools.StringLogDevice")
            Dim Arg As New List(Of String)
            If Not VST.RActivated(objRlog) Then Return False

            Dim DT As String = frmMain.ActiveData.RActiveData
            VST.RScriptDataFrame(m_Sheet, DT, VST.VSTRConnector)
            ' The flag is True when the row-header text, with tabs and line breaks removed, is not
            ' empty; a blank header gives length 0 and so False.
            Dim Cols As New List(Of String)(VST.RNames(DT, CBool(m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length)))
            Dim lstAlternative As KeyValuePair(Of VST.RAlternative, String) = CType(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String))
            Dim Alter As String = lstAlternative.Value
            Dim C As New List(Of String)

            Dim lstItem1 As UltraListViewItem
            Dim lstItem2 As UltraListViewItem

            ' Every selected item in the first list is paired with every selected item in the
            ' second, so 2 and 3 selections give 6 commands.
            For Each lstItem1 In lvwVariables.SelectedItems
                For Each lstItem2 In lvwVariables2.SelectedItems
                    ' For example, with DT "df" and keys 0 and 2 naming "a" and "c", this builds
                    ' mood.test(df$a, df$c, alternative='two.sided').
                    C.Add("mood.test(" & DT & "$" & Cols(CInt(lstItem1.Key)) & ", " & DT & "$" & Cols(CInt(lstItem2.Key)) & ", alternative='" & Alter & "')")
                Next
            Next

            VST.ROutput(objRlog, C, CType(cboReport.SelectedItem, VST.Output), m_Report)
            Me.Tag = m_Report

            Me.DialogResult = Windows.Forms.DialogResult.OK

            Return True

        Catch ex As Exception
            ' Any failure marks the dialog cancelled, logs the error and returns False; Finally
            ' restores the cursor even after the early return.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

#End Region

End Class
