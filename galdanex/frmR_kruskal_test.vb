' Runs a Kruskal-Wallis test in R on the active sheet's data. On load, each sheet column up to the
' last one holding data is listed either as a numeric response or as a non-numeric grouping
' column, keyed by its column index. On OK, the R connector is checked, then ComputeR validates
' the selections and output target, exports the sheet as an R data frame and sends one
' median-by-group command plus one kruskal.test command per response/group pair to ROutput.
' m_Sheet must be set by Load before ComputeR runs, and the resulting report is handed back
' through Tag.
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView

Public Class frmR_kruskal_test


    ''' <summary>
    ''' Filled by ROutput and then exposed to the caller through the form's Tag.
    ''' </summary>
    Dim m_Report As frmReport
    Dim m_Sheet As SheetView

    ''' <summary>Validate entries and compute the test.</summary>
    ''' 
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The connector is checked before computing, and the form closes only when ComputeR
        ' succeeds, so a failed validation leaves the dialog open for correction.
        If Not RStatconnInstalled() Then Exit Sub
        If Not ComputeR() Then Exit Sub
        Me.Close()

    End Sub

    ''' <summary>Close the window.</summary>
    ''' 
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>Open help file.</summary>
    ''' 
    Private Sub frmR_kruskal_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        ' Cancelling stops the form's built-in context-help mode so only the R help for
        ' kruskal.test is shown.
        e.Cancel = True
        RHelpRequest("kruskal.test", "")

    End Sub

    ''' <summary>Open Help.</summary>
    ''' 
    Private Sub frmR_kruskal_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        hlpevent.Handled = True
        RHelpRequest("kruskal.test", "")

    End Sub

    ''' <summary>Show variables list.</summary>
    ''' 
    Private Sub frmR_kruskal_test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim col As Column
        Dim item As UltraListViewItem
        ''
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        ''
        For Each col In m_Sheet.Columns
            ''
            If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            ''
            If ColumnIsNumeric(col) Then
                ' The key is the column index as text; ComputeR converts it back with CInt to pick
                ' the matching name from the list built by RNames.
                item = lvwVariables.Items.Add(CType(col.Index, String))
                item.Appearance.Image = ColumnGetImage(col)
                item.Value = col.Label
                item.Tag = col
            Else
                item = lvwGroup.Items.Add(CType(col.Index, String))
                item.Appearance.Image = ColumnGetImage(col)
                item.Value = col.Label
                item.Tag = col
            End If
            ''
        Next
        ''
        If Not InitializeOutputCombo(cboReport, Nothing) Then Close()
        ''

    End Sub

    ''' <summary>Execute statistics.</summary>
    ''' 
    Private Function ComputeR() As Boolean

        Dim VSTRObject As Object
        Dim VSTRDataFrame As String
        Dim VSTRCommandLogs As List(Of String)
        Dim VSTRCommands As List(Of String)
        ''
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        ''
        If lvwGroup.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwGroup.Focus()
            Return False
        End If
        ''
        If CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            ' Without a usable output target, a warning is logged and the dialog closes through
            ' the Cancel handler.
            WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If
        ''
        Try
            Cursor = Cursors.WaitCursor
            ''
            VSTRObject = CreateObject("StatConnTools.StringLogDevice")
            ''
            VSTRCommands = New List(Of String)
            ''
            If Not RActivated(VSTRObject) Then Return False
            ''
            VSTRDataFrame = frmMain.ActiveData.RActiveData
            ''
            RScriptDataFrame(m_Sheet, VSTRDataFrame, VSTRConnector)
            ''
            VSTRCommandLogs = New List(Of String)(RNames(VSTRDataFrame, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(Chr(9), "").Replace(Chr(13) & Chr(10), "").Length > 0)))
            ''
            VSTRCommands = New List(Of String)
            ''
            Dim item1 As UltraListViewItem
            Dim item2 As UltraListViewItem
            ' Every selected variable is paired with every selected group, so 2 variables and 3
            ' groups yield 6 pairs and 12 commands.
            For Each item1 In lvwVariables.SelectedItems
                For Each item2 In lvwGroup.SelectedItems
                    ' With data frame df, variable x and group g this produces "tapply(df$x, df$g,
                    ' median, na.rm = TRUE)", the group medians that precede the test.
                    VSTRCommands.Add("tapply(" & VSTRDataFrame & "$" & VSTRCommandLogs(CInt(item1.Key)) & ", " & VSTRDataFrame & "$" & VSTRCommandLogs(CInt(item2.Key)) & ", median, na.rm = TRUE)")
                    VSTRCommands.Add("kruskal.test(formula = " & VSTRCommandLogs(CInt(item1.Key)) & " ~ " & VSTRCommandLogs(CInt(item2.Key)) & ", data = " & VSTRDataFrame & ")")
                Next
            Next
            ''
            ROutput(VSTRObject, VSTRCommands, CType(cboReport.SelectedItem, Output), m_Report)
            ''
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ''
            Return True
            ''
        Catch ex As Exception
            ' None keeps the dialog open after an error; the Finally block restores the cursor on
            ' every exit, including the early return when R is not activated.
            Me.DialogResult = Windows.Forms.DialogResult.None
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            Cursor = Cursors.Default

        End Try
        ''
    End Function

End Class
