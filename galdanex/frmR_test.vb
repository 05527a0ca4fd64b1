''' <summary>
''' Runs one R function on each numeric sheet column the user selects and sends R's printed output
''' to a chosen report output. Load fills the list with numeric columns up to the last filled one,
''' and also fills the output combo. OK checks for the R connector, then ComputeR checks the
''' selection and output, builds the data frame in R, loads the function's packages and sources one
''' command per selected column. The RFunction given to the constructor supplies the function key,
''' options, packages, NA handling and the help topic.
''' </summary>
Public Class frmR_test
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Passed to SetROutput and then put in Me.Tag so the caller can read it after the dialog
    ''' closes.
    ''' </summary>
    Private m_Report As frmReport
    ''' <summary>
    ''' True from construction until the form is first activated.
    ''' </summary>
    Private m_loading As Boolean
    Private m_RFunction As RFunction

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not RStatconnInstalled() Then Exit Sub
        ' A missing selection returns False without closing, so the user can pick again; later
        ' paths close the form inside ComputeR.
        If Not ComputeR() Then
            Exit Sub
        End If
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_test_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmR_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode; R help for the function key opens
        ' instead.
        e.Cancel = True
        RHelpRequest(m_RFunction.Key, "")

    End Sub
    Private Sub frmR_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        RHelpRequest(m_RFunction.Key, "")
    End Sub

    Private Sub frmR_test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myColumns As FarPoint.Win.Spread.Columns = frmMain.ActiveData.Book.ActiveSheet.Columns
        ' The numeric columns up to the last one holding data; the key is the column index.
        For Each col As FarPoint.Win.Spread.Column In myColumns
            If col.Index > frmMain.ActiveData.Book.ActiveSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            If Not ColumnIsNumeric(col) Then Continue For
            ' The item key is the column index as text; ComputeR turns it back with CInt to index
            ' the R names list, so both must follow sheet column order.
            With lvwVariables.Items.Add(CStr(col.Index))
                .Appearance.Image = ColumnGetImage(col)
                .Value = col.Label
                .Tag = col
            End With
        Next
        If lvwVariables.Items.Count > 0 Then
            lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        End If
        ' If no output can be offered, the dialog closes during Load.
        If Not InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        lvwVariables.MainColumn.Text = lvwVariables.Text
    End Sub
    Private Function ComputeR() As Boolean
        'Control here before compute and do not change Outputs
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        ' Warn for no output
        If (CType(cboReport.SelectedItem, VST.Output).Statut = OutputStatut.IsNothing) Then
            ' With no output, a warning is logged and the cancel path closes the form with
            ' DialogResult Cancel.
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If
        '
        Try
            '
            Cursor = Cursors.WaitCursor
            ' MySLD collects R's console text; its Text later becomes the report content.
            Dim MySLD = CreateObject("StatConnTools.StringLogDevice")
            Dim Cmd As String = ""

            If Not RActivated(MySLD) Then Return False
            ' Load packages
            If Not RLoadPackages(VSTRConnector, m_RFunction.Packages) Then Return False
            Dim sheet As FarPoint.Win.Spread.SheetView = frmMain.ActiveData.Book.ActiveSheet
            Dim data As String = frmMain.ActiveData.RActiveData
            RScriptDataFrame(sheet, data, VSTRConnector)
            ' RNames gets True when the row header, with tabs and line breaks removed, still holds
            ' text.
            Dim names As New List(Of String)(RNames(data, sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))

            ' The command for R
            For Each Item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                Dim x As String = data & "$" & names(CInt(Item.Key))
                If (m_RFunction.OmitNA) Then
                    x = "na.omit(" & x & ")"
                End If
                ' With key "t.test", OmitNA set and Options ", mu=0", column x of df gives ".Test
                ' <- t.test(na.omit(df$x), mu=0)". Options is appended directly, so it must start
                ' with its own comma.
                Cmd = Cmd & ".Test <- " & m_RFunction.Key & "(" & x & m_RFunction.Options & ")" & vbCrLf
                Cmd = Cmd & "print(.Test)" & vbCrLf
            Next
            ' .Test is overwritten for each column and removed once at the end.
            Cmd = Cmd & "remove(.Test)" & vbCrLf

            RSource(Cmd, OptionData.REcho)
            RAddCommand(Split(Cmd, vbCrLf))

            ' Send the output to the report
            SetROutput(CType(cboReport.SelectedItem, VST.Output), m_Report, MySLD.Text.Replace(vbCrLf, "").Replace(vbLf, vbCrLf) & vbCrLf, "")

            Me.Tag = m_Report
            Me.DialogResult = DialogResult.OK
            '
            Return True
        Catch Ex As Exception
            Me.DialogResult = DialogResult.Cancel
            WriteLogMessages(Ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Cursor = Cursors.Default
            ' The form closes on success and on error alike.
            Me.Close()
        End Try

    End Function

    Public Sub New(ByVal _func As RFunction)
        ' Cette méthode est appelée par le concepteur Windows Form.
        ' Placez tout le code d'initialisation dans InitializeComponent().
        m_loading = True
        InitializeComponent()
        ' Ajoutez le code d'initialisation dans la zone suivante.

        '
        m_RFunction = _func
        Me.Text = _func.Title
    End Sub
End Class
