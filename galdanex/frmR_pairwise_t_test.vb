Imports CenterSpace.NMath.Stats
''' <summary>
''' Dialog that turns the chosen numeric response columns and grouping columns of the active sheet
''' into R pairwise.t.test calls and sends them to the chosen report output.
''' </summary>
Public Class frmR_pairwise_t_test
    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Name of the R data frame, used as the prefix of every column reference in the script.
    ''' </summary>
    Private m_Data As String
    Private m_RFunction As VST.RFunction

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Without the R connector, or when validation or the run fails, the dialog stays open.
        If Not VST.RStatconnInstalled() Then Exit Sub
        If Not ComputeR() Then Exit Sub
        ' Set before Close so the caller of ShowDialog reads OK; only this button makes the dialog
        ' return OK.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The designer also gives Cancel_Button a DialogResult of Cancel.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Keeps the data frame name and the R function, whose title becomes the caption and whose key
    ''' feeds the help handlers.
    ''' </summary>
    Public Sub New(ByVal _df As DataFrame, ByVal _data As String, ByVal _func As VST.RFunction)

        ' This call is required by the designer.
        InitializeComponent()
        m_Data = _data
        m_RFunction = _func
        Me.Text = _func.Title
    End Sub

    Private Sub frmR_pairwise_t_test_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help pop-up so that only the R help for this function
        ' opens.
        e.Cancel = True
        VST.RHelpRequest(m_RFunction.Key, "")
    End Sub

    Private Sub frmR_pairwise_t_test_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest(m_RFunction.Key, "")
    End Sub

    Private Sub frmR_pairwise_t_test_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Numeric columns are the responses (lvwVariables), the others the grouping factors
        ' (UltraListView1); the key is the sheet column index.
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each col As FarPoint.Win.Spread.Column In m_Sheet.Columns
            ' Columns after the last one holding data are skipped, so empty trailing columns never
            ' appear in either list.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            ' The item key is the column index as text; ComputeR turns it back with CInt to look
            ' up the R name.
            With If(VST.ColumnIsNumeric(col), lvwVariables, UltraListView1).Items.Add(CStr(col.Index))
                .Appearance.Image = VST.ColumnGetImage(col)
                .Value = col.Label
                .Tag = col
            End With
        Next
        ' If the output combo cannot be filled, the dialog closes before use.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Me.Close()

        With cboAlternative.Items
            ' Each item pairs the enum with the literal R string; ComputeR sends only the string
            ' half.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0
        ' One entry per enum member, and its name is sent as the p.adjust.method string, so member
        ' names must match R's method names.
        For Each method As VST.RPAdjustMethod In [Enum].GetValues(GetType(VST.RPAdjustMethod))
            cboPAdjustMethod.Items.Add(method, method.ToString)
        Next
        cboPAdjustMethod.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns True only after validation passes and the script has been sent; every failure path
    ''' returns False.
    ''' </summary>
    Private Function ComputeR() As Boolean
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        ElseIf UltraListView1.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            UltraListView1.Focus()
            Return False
        End If

        If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            ' With no usable output, the dialog closes as if Cancel were pressed.
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim StringLogStat As Object = CreateObject("StatConnTools.StringLogDevice", "")
            Dim RScript As New List(Of String)

            ' If R cannot be activated, the function leaves here and Finally still restores the
            ' cursor.
            If Not VST.RActivated(StringLogStat) Then Return False
            ' Pushes the sheet to R under m_Data, which must happen before RNames is asked for the
            ' column names.
            VST.RScriptDataFrame(m_Sheet, m_Data, VST.VSTRConnector)
            ' The flag is True when the row-header clip still has text once tabs and line breaks
            ' are removed; Names is indexed by sheet column index.
            Dim Names As New List(Of String)(VST.RNames(m_Data, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))
            Dim alternative As String = DirectCast(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Value

            ' One test per selected response and grouping factor.
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                For Each itemGroup As Infragistics.Win.UltraWinListView.UltraListViewItem In UltraListView1.SelectedItems
                    ' With m_Data "df", response "y", group "g", pooled SD ticked and pairing off,
                    ' the checkbox values become "TRUE" and "FALSE", giving pairwise.t.test(df$y,
                    ' df$g, p.adjust.method = '...', pool.sd = TRUE, paired = FALSE, alternative =
                    ' 'two.sided').
                    RScript.Add("pairwise.t.test(" & m_Data & "$" & Names(CInt(item.Key)) & ", " & m_Data & "$" & Names(CInt(itemGroup.Key)) & ", p.adjust.method = '" & cboPAdjustMethod.SelectedItem.DataValue.ToString & "', pool.sd = " & chkPooledSD.Checked.ToString.ToUpper & ", paired = " & chkPaired.Checked.ToString.ToUpper & ", alternative = '" & alternative & "')")
                Next
            Next

            ' All the collected calls go out in one ROutput call, in response-then-group order.
            VST.ROutput(StringLogStat, RScript, DirectCast(cboReport.SelectedItem, VST.Output), m_Report)
            ' The caller reads the report from Tag.
            Me.Tag = m_Report
            Return True
        Catch ex As Exception
            ' Reports Cancel to the caller, and the error is logged with a sound.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub chkPaired_CheckedChanged(sender As Object, e As EventArgs) Handles chkPaired.CheckedChanged
        ' R pools no standard deviation for paired tests.
        chkPooledSD.Enabled = Not chkPaired.Checked
        ' Clearing the box keeps pool.sd = FALSE in the script whenever paired is TRUE.
        If chkPaired.Checked Then chkPooledSD.Checked = False
    End Sub
End Class
