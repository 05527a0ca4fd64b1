' Collects two sets of non-numeric columns from the active sheet, an alternative hypothesis, a
' confidence level and a continuity-correction flag, then runs an R proportion test for each pair
' of chosen columns. Load fills both column lists and the option controls, and it must run before
' ComputeR, which reads the sheet that Load stores in m_Sheet. Pressing OK calls ComputeR, which
' exports the sheet as an R data frame, builds the script lines and hands them to the output
' routine. The resulting report is passed back to the caller through Tag, with DialogResult set to
' OK.
#Region "Imports"
Imports FarPoint.Win.Spread
Imports Infragistics.Win
#End Region
Public Class frmR_prop_test_two
#Region "Variables Locales"
    Dim m_Report As frmReport
    Dim m_Sheet As SheetView
#End Region

#Region "Events"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' When the R connector is missing, the dialog stays open and nothing is computed.
        If Not VST.RStatconnInstalled Then Exit Sub
        If Not ComputeR() Then Exit Sub
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Both help routes cancel the default help handling and open the R help page for prop.test
    ''' instead.
    ''' </summary>
    Private Sub frmR_prop_test_two_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.RHelpRequest("prop.test", "")
    End Sub

    Private Sub frmR_prop_test_two_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("prop.test", "")
    End Sub

    Private Sub frmR_prop_test_two_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        Dim _item As UltraWinListView.UltraListViewItem
        For Each _variable As Column In m_Sheet.Columns

            ' Columns past the last one holding data end the loop, so trailing empty columns are
            ' never listed.
            If _variable.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            ' Numeric columns are skipped, so only categorical columns can be cross-tabulated.
            If VST.ColumnIsNumeric(_variable) Then Continue For

            ' The item key is the column index, which ComputeR later uses to index the list of R
            ' column names.
            _item = lvwVariables.Items.Add(_variable.Index)
            _item.Appearance.Image = VST.ColumnGetImage(_variable)
            _item.Value = _variable.Label
            _item.Tag = _variable
            _item = Nothing

            _item = lvwVariables2.Items.Add(_variable.Index)
            _item.Appearance.Image = VST.ColumnGetImage(_variable)
            _item.Value = _variable.Label
            _item.Tag = _variable
            _item = Nothing
        Next

        ' If no output target can be set up, the dialog closes at once.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        With cboAlternative.Items
            ' Each entry pairs the enum with the literal R argument; only the string part is read
            ' when the script is built.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), XVST.mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), XVST.mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), XVST.mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0
        VST.InitializeDoubleText(Me.txtCI, "0.95")
    End Sub

#End Region

#Region "Private Methods"
    Private Function ComputeR() As Boolean
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        ElseIf lvwVariables2.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables2.Focus()
            Return False
        End If

        If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            ' Reuses the Cancel handler so the dialog closes with DialogResult Cancel.
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Cursor = Cursors.WaitCursor

            Dim _stringLogDevice = CreateObject("StatConnTools.StringLogDevice")
            Dim _STRINPUTOUTPUT As New List(Of String)

            ' Returning inside Try still runs Finally, so the wait cursor is always reset.
            If Not VST.RActivated(_stringLogDevice) Then Return False
            Dim _dataName As String = frmMain.ActiveData.RActiveData
            VST.RScriptDataFrame(m_Sheet, _dataName, VST.VSTRConnector)
            ' The flag passed to RNames is whether the row header's clipped text is non-empty once
            ' tabs and line breaks are stripped.
            Dim _listNames As List(Of String) = New List(Of String)(VST.RNames(_dataName, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            Dim _tdot As KeyValuePair(Of VST.RAlternative, String) = DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String))
            Dim _alternative As String = _tdot.Value
            ' Reformatting with en-US makes R receive a dot decimal, so "0,95" typed under a comma
            ' culture becomes "0.95".
            Dim _ci As String = CDbl(txtCI.Text).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            Dim _variable As UltraWinListView.UltraListViewItem
            Dim _variable2 As UltraWinListView.UltraListViewItem
            Dim _STR As New List(Of String)

            ' Every item in the first list is paired with every item in the second, so 2 and 3
            ' selections give 6 tests and 24 script lines. A column selected in both lists is
            ' paired with itself.
            For Each _variable In lvwVariables.SelectedItems
                For Each _variable2 In lvwVariables2.SelectedItems
                    _STR.Add(".Table <- xtabs(~" & _listNames(_variable.Key) & "+" & _listNames(_variable2.Key) & ", data=" & _dataName & ")")
                    _STR.Add("rowPercents(.Table)")
                    ' Upper-casing the Boolean yields the R literals TRUE or FALSE.
                    _STR.Add("prop.test(.Table, alternative='" & _alternative & "', conf.level=" & _ci & ", correct=" & chkCorrection.Checked.ToString.ToUpper & ")")
                    ' Deleting the temporary table keeps one pair's table from being reused by the
                    ' next.
                    _STR.Add("remove(.Table)")
                Next
            Next
            VST.ROutput(_stringLogDevice, _STR, CType(cboReport.SelectedItem, VST.Output), m_Report)

            ' The caller reads the produced report from Tag.
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Cursor = Windows.Forms.Cursors.Default
        End Try
    End Function

#End Region


End Class
