' A dialog that runs R's ansari.test on every pairing of a numeric column from one list with a
' numeric column from a second list, using the active sheet's data. Load fills both lists with the
' same numeric columns, each item keyed by column index and tagged with its column, and sets
' defaults for the alternative and the confidence level. OK checks that the R connector is
' installed, then ComputeR validates the selections and the output target. It pushes the sheet to
' R as a data frame, builds one script line per pair and hands them to VST.ROutput.
Imports FarPoint.Win.Spread
Imports System.Globalization
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports Infragistics.Win

Imports Syncfusion.Windows.Forms.Tools

Public Class frmR_ansari_test

    ''' <summary>
    ''' Filled by VST.ROutput and handed to the caller through Me.Tag after a successful run.
    ''' </summary>
    Private m_Report As frmReport
    ''' <summary>
    ''' Captured at load and reused by ComputeR both to build the R data frame and to read the row
    ''' header, so ComputeR relies on Load having run first.
    ''' </summary>
    Private m_Sheet As SheetView

    ''' <summary>
    ''' The form closes only when ComputeR returns True; otherwise it stays open so the user can
    ''' correct the input.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If Not VST.RStatconnInstalled() Then
            Exit Sub
        End If

        If Not ComputeR() Then Exit Sub

        Me.Close()

    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancelling the default help behaviour lets the R help page for ansari.test open instead.
    ''' </summary>
    Private Sub frmR_ansari_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        e.Cancel = True
        VST.RHelpRequest("ansari.test", "")

    End Sub

    Private Sub frmR_ansari_test_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        hlpevent.Handled = True
        VST.RHelpRequest("ansari.test", "")

    End Sub

    Private Sub frmR_ansari_test_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        ' Columns past the last one holding data end the loop, and non-numeric columns are
        ' skipped; for example, with data up to column 3 and text in column 2, the items get keys
        ' 0, 1 and 3.
        For Each col As Column In m_Sheet.Columns
            If col.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            If Not VST.ColumnIsNumeric(col) Then Continue For

            Dim lvwItem As UltraWinListView.UltraListViewItem
            lvwItem = lvwVariables.Items.Add(col.Index)
            lvwItem.Appearance.Image = VST.ColumnGetImage(col)
            lvwItem.Value = col.Label
            lvwItem.Tag = col
            lvwItem = Nothing

            Dim lvwItem2 As UltraWinListView.UltraListViewItem
            lvwItem2 = lvwVariables2.Items.Add(col.Index)
            lvwItem2.Appearance.Image = VST.ColumnGetImage(col)
            lvwItem2.Value = col.Label
            lvwItem2.Tag = col
            lvwItem2 = Nothing
        Next col

        ' If the output combo cannot be initialized, the dialog closes at once.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Me.Close()

        ' Alternative combo
        With cboAlternative.Items
            ' Each entry pairs the enum with the R keyword string, which ComputeR later places
            ' into the script as the alternative argument.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0

        VST.InitializeDoubleText(txtCI, "0.95")

    End Sub

    Private Function ComputeR() As Boolean

        ' Both lists need at least one selection, since each test takes one column from each list.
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
        ' An output target of IsNothing logs a warning and cancels the dialog instead of running
        ' the tests.
        If (DirectCast(cboReport.SelectedItem, VST.Output)).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Me.Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Declare R object and scripts list
            Dim RObject As Object = CreateObject("StatConnTools.StringLogDevice")
            Dim RScript As New List(Of String)

            ' R initialization
            If Not VST.RActivated(RObject) Then
                Return False
            End If

            ' Declare and initialize variables
            Dim RData As String
            Dim RNames As List(Of String)
            Dim lstVariables As List(Of String)

            ' Test
            Dim Alternative As KeyValuePair(Of VST.RAlternative, String)
            Dim strAlternative As String
            Dim Conf_level As String

            ' Put data on R
            RData = frmMain.ActiveData.RActiveData
            VST.RScriptDataFrame(m_Sheet, RData, VST.VSTRConnector)

            ' Get names and data
            RNames = New List(Of String)(VST.RNames(RData, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(Chr(9), "").Replace(vbCrLf, "").Length > 0)))

            ' Test
            Alternative = cboAlternative.SelectedItem.DataValue
            strAlternative = Alternative.Value
            ' CDbl parses with the current culture and the en-US format gives R a period decimal,
            ' so "0,9" typed under a comma-decimal culture becomes 0.9; non-numeric text throws
            ' and is handled by the Catch.
            Conf_level = CDbl(txtCI.Text).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))

            ' Generate R scripts
            lstVariables = New List(Of String)
            ' Every selection in the first list is paired with every selection in the second, so 2
            ' and 3 selections give 6 test calls.
            For Each varItem1 As UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                For Each varItem2 As UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems

                    ' Test
                    lstVariables.Add("ansari.test(" & RData & "$" & RNames.Item(CInt(varItem1.Key)) & _
                        ", " & RData & "$" & RNames.Item(CInt(varItem2.Key)) & _
                        ", alternative = '" & strAlternative & _
                        "', conf.level = " & Conf_level & _
                        ", exact = " & Me.chkExact.Checked.ToString.ToUpper & _
                        ", conf.int = TRUE)")

                Next
            Next

            ' Send data, script and receive results from R
            VST.ROutput(RObject, lstVariables, DirectCast(Me.cboReport.SelectedItem, VST.Output), m_Report)

            Me.Tag = m_Report

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Return True

        Catch ex As Exception
            ' Resetting DialogResult to None keeps the form open after the error is logged;
            ' Finally restores the cursor on every exit path.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

End Class
