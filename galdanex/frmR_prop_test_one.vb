Imports Infragistics.Win

Public Class frmR_prop_test_one

    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'check that R installed
        If (Not VST.RStatconnInstalled) Then
            Exit Sub
        End If

        'Compute R
        If (Not ComputeR()) Then
            Exit Sub
        End If

        'ferme le formulaire
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmR_prop_test_one_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering help-cursor mode; R help opens instead.
        e.Cancel = True
        RHelpRequest("prop.test", "")
    End Sub

    Private Sub frmR_prop_test_one_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        RHelpRequest("prop.test", "")
    End Sub

    Private Sub frmR_prop_test_one_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'use the active sheet
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        Dim lvi1 As UltraWinListView.UltraListViewItem
        For Each col As FarPoint.Win.Spread.Column In m_Sheet.Columns
            ' Columns past the last one holding data are not listed.
            If (col.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data)) Then Exit For
            ' Only non-numeric columns are offered, as the test counts category levels.
            If (Not VST.ColumnIsNumeric(col)) Then
                ' The column index becomes the item key that ComputeR uses.
                lvi1 = lvwVariables.Items.Add(CStr(col.Index))
                lvi1.Appearance.Image = VST.ColumnGetImage(col)
                lvi1.Value = col.Label
                lvi1.Tag = col
                lvi1 = Nothing 'to avoid StyleUtilities ImageList to be disposed by Listview release
            End If
        Next col
        If (lvwVariables.Items.Count > 0) Then
            lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        End If

        'Initialize report combo
        If (Not VST.InitializeOutputCombo(cboReport, Nothing)) Then
            Me.Close()
        End If
        ' initialize combo box items
        With cboAlternative.Items
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0  'default is two.sided as 0

        VST.InitializeDoubleText(txtCI, "0.95")
        VST.InitializeDoubleText(txtNullHyp, "0.5")

    End Sub

    ''' <summary>
    ''' Returns False to keep the dialog open after a validation failure or an error. Returns True
    ''' once the script has been sent to the report.
    ''' </summary>
    Private Function ComputeR() As Boolean

        'first check if someone is selected
        If (lvwVariables.SelectedItems.Count < 1) Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If

        If (CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing) Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            ' This closes the dialog with a Cancel result.
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try

            Cursor = Cursors.WaitCursor
            'must declare RScriptOutputLogger as an OBJECT to ensure de release of fantom R process
            'used if using InvokeMember then the class could be instantiated only when needed
            'allow also to avoid VS to ask R (StatLib) for connection at loading of GaldaNex
            Dim RLogger As Object = CreateObject("StatConnTools.StringLogDevice")

            Dim Col_Names As List(Of String)
            Dim dfname As String, NullHyp As String, CI As String
            Dim Alter As String, list As List(Of String)
            Dim AnyRowHeaders As Integer

            list = New List(Of String)

            'First test if R is accessible
            If Not VST.RActivated(RLogger) Then
                Return False
            End If


            'get dataframename from Data class
            dfname = frmMain.ActiveData.RActiveData

            'create dataframe from active worksheet
            VST.RScriptDataFrame(m_Sheet, dfname, VST.VSTRConnector)

            'get Column Names
            'If there are RowHeaders then assume that the first column is the row names
            AnyRowHeaders = m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length
            Col_Names = New List(Of String)(VST.RNames(dfname, AnyRowHeaders > 0))

            ' The text is parsed in the current culture but written with a decimal point for R.
            ' For example, "0,95" typed under a French locale is sent as 0.95.
            CI = CDbl(txtCI.Text).ToString("G", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            NullHyp = CDbl(txtNullHyp.Text).ToString("G", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            Alter = CType(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Value

            'Script the command line
            list = New List(Of String)
            For Each lvi As UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                ' Each item key is the sheet column index stored at load time, so it picks that
                ' column's name from the R data frame names.
                list.Add(".Table <- xtabs(~ " & Col_Names(CInt(lvi.Key)) & " , data= " & dfname & " )")
                list.Add(".Table")
                ' rbind turns the one-way table into a one-row matrix. prop.test then needs
                ' exactly two levels, and the first level's count is taken as the successes.
                list.Add("prop.test(rbind(.Table)" _
                        & ", alternative='" & Alter _
                        & "', p=" & NullHyp _
                        & ", conf.level=" & CI _
                        & ", correct=" & chkCorrection.Checked.ToString.ToUpper & ")")
                ' .Table is rebuilt for every selected column, so it is dropped after each test.
                list.Add("remove(.Table)")
            Next

            VST.ROutput(RLogger, list, CType(cboReport.SelectedItem, VST.Output), m_Report)

            ' The caller reads the target report from Tag.
            Me.Tag = m_Report
            DialogResult = Windows.Forms.DialogResult.OK

            ComputeR = True

        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)

            Return False

        Finally
            ' This also runs on the early Return at 411, so the wait cursor is always restored.
            Cursor = Cursors.Default
        End Try

    End Function


End Class
