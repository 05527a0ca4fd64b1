' Builds one R leveneTest call per chosen variable and grouping column of the active sheet and
' sends the results to a report. On load, the sheet's used columns are split into numeric
' variables and non-numeric grouping columns, and the output combo is filled. OK checks that the R
' connector is installed, then ComputeR validates the choices, copies the sheet into R as a data
' frame, loads the car package and reads the column names back. The chosen output receives every
' call, and the report form ends up in m_Report and Tag.
Imports ShellControl.ShellBrowser.Enumerations
Imports C1.Win.C1FlexGrid
Imports FarPoint.Win.Spread

Public Class frmR_leveneTest

    ' ----------------------------------------------------------------------
    ' Data between applications
    ' ----------------------------------------------------------------------
    Private m_Report As frmReport
    ''' <summary>
    ''' Set once at load from the active sheet, so ComputeR reads this sheet even if another sheet
    ''' becomes active while the dialog is open.
    ''' </summary>
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    ' ----------------------------------------------------------------------
    ' Dialog specific codes
    ' ----------------------------------------------------------------------

    '
    ' Form button actions
    '
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Without R the dialog just stays open.
        If Not VST.RStatconnInstalled() Then Exit Sub

        ' Compute and copy
        If Not ComputeR() Then Exit Sub

        ' Reached only when ComputeR succeeds, so a validation failure leaves the dialog open for
        ' correction.
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '
    ' Form help
    '
    Private Sub frmR_leveneTest_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so only the R help page for leveneTest in
        ' the car package opens.
        e.Cancel = True
        VST.RHelpRequest("leveneTest", "car")
    End Sub

    Private Sub frmR_leveneTest_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("leveneTest", "car")
    End Sub

    '
    ' Initialization
    '
    Private Sub frmR_leveneTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem

        ' 1. catch active Sheet from Active Data Sheet
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        ' 2. list the numeric variables and the grouping columns
        For Each c As FarPoint.Win.Spread.Column In m_Sheet.Columns

            ' Stop on the last non empty column
            If c.Index > (m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)) Then Exit For
            ' The item key is the column index as text, and ComputeR parses it back to pick the
            ' matching R column name. Tag keeps the column object.
            If VST.ColumnIsNumeric(c) Then
                item = lvwVariables.Items.Add(CStr(c.Index))
                item.Appearance.Image = VST.ColumnGetImage(c)
                item.Value = c.Label
                item.Tag = c
            Else
                item = lvwGroup.Items.Add(CStr(c.Index))
                item.Appearance.Image = VST.ColumnGetImage(c)
                item.Value = c.Label
                item.Tag = c
            End If
        Next

        ' add formats combo
        If Not VST.InitializeOutputCombo(Me.cboReport, Nothing) Then
            ' A combo that cannot be initialized closes the dialog while it is still loading.
            Me.Close()
            Exit Sub
        End If

    End Sub

    '
    ' Computing function
    '
    Private Function ComputeR() As Boolean

        ' Check for missing fields
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        ' Check for missing fields
        If lvwGroup.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwGroup.Focus()
            Return False
        End If

        ' find output
        If DirectCast(Me.cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            ' With no usable output, a warning is logged and the dialog is cancelled through the
            ' Cancel handler.
            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        ' The Finally block restores the cursor on every exit, including the early returns when R
        ' is not activated or car fails to load. Those returns leave DialogResult unchanged.
        Try

            ' Wait cursor
            Me.Cursor = Cursors.WaitCursor

            ' create logger
            Dim oLog As Object = CreateObject("StatConnTools.StringLogDevice")
            Dim RSource As New List(Of String)

            ' if r is activated
            If Not VST.RActivated(oLog) Then Return False

            '
            ' 3rd load data 
            ' 
            Dim sActive As String = frmMain.ActiveData.RActiveData()
            ' The sheet must reach R under the name sActive before RNames and the generated calls
            ' can refer to it.
            VST.RScriptDataFrame(m_Sheet, sActive, VST.VSTRConnector)

            ' check if package is loaded
            If Not VST.RLoadPackages(VST.VSTRConnector, "car") Then Return False

            '
            ' 2nd read the column names
            '
            Dim Names As New List(Of String)(VST.RNames(sActive, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            ' group by center
            Dim sCenter As String = "median"
            ' Median is the default center. Mean is used only when that radio button is checked.
            If rdbCenterMean.Checked Then sCenter = "mean"

            '
            ' 4th compute each test
            '
            Dim lst As New List(Of String)

            For Each itemVar As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                For Each itemGroup As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwGroup.SelectedItems
                    ' Every selected variable is paired with every selected group, so two
                    ' variables and three groups give six calls. With sActive "df", variable key
                    ' "2" and group key "0", a call reads leveneTest(df$<name 2>, df$<name 0>,
                    ' center = median).
                    lst.Add("leveneTest(" & sActive & "$" & Names(CInt(itemVar.Key)) & ", " & sActive & "$" & Names(CInt(itemGroup.Key)) & ", center = " & sCenter & ")")
                Next
            Next

            ' output 
            VST.ROutput(oLog, lst, DirectCast(Me.cboReport.SelectedItem, VST.Output), m_Report)
            ' Tag hands the report form to whoever opened the dialog.
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK

            ' ok
            Return True

        Catch ex As Exception

            ' quit
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

            ' log
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            ' An exception sets DialogResult to Cancel, but the dialog stays open because OK only
            ' closes on success.
            Return False

        Finally

            ' restore cursor
            Me.Cursor = Cursors.Default

        End Try

    End Function

End Class
