' Dialog that fits an R linear regression on numeric columns of the active sheet. Load fills the
' dependent combo and the independent list with each numeric column up to the last data column,
' keyed by column index. OK first checks the R connector, then ComputeR validates the choices,
' exports the sheet as an R data frame, builds lm and summary commands plus optional diagnostic
' plots, and sends them to the chosen report output. On success the report is placed in Tag with
' DialogResult OK.
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class frmR_lm
    ''' <summary>
    ''' Passed to ROutput, then exposed to the caller through Tag.
    ''' </summary>
    Private m_Report As frmReport
    ''' <summary>
    ''' Set during Load and read again in ComputeR, so ComputeR depends on Load having run.
    ''' </summary>
    Private m_Sheet As SheetView

    ''' <summary>
    ''' Closes only when both steps succeed; otherwise the dialog stays open so the user can correct
    ''' the input.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not RStatconnInstalled() Then Exit Sub
        If Not ComputeR() Then Exit Sub
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmR_lm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling suppresses the default help handling; both help paths open R help for lm.
        e.Cancel = True
        Call RHelpRequest("lm", "")
    End Sub
    Private Sub frmR_lm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        Call RHelpRequest("lm", "")
    End Sub

    Private Sub frmR_lm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each Column As Column In m_Sheet.Columns
            ' Columns after the last one holding data are skipped entirely.
            If Column.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            If Not ColumnIsNumeric(Column) Then Continue For

            ' The column index is stored as a string key and converted back with CInt in ComputeR
            ' to index VariableNames, so the name list must follow column order; column 3 gives
            ' key "3" and then VariableNames(3).
            With lvwIndependent.Items.Add(CStr(Column.Index))
                .Appearance.Image = ColumnGetImage(Column)
                .Value = Column.Label
                .Tag = Column
            End With
            ' The combo's DataValue holds the same index.
            cboDependent.Items.Add(Column.Index, Column.Label).Appearance.Image = ColumnGetImage(Column)
        Next

        'If not outputs then close
        If Not InitializeOutputCombo(cboReport, Nothing) Then Me.Close()
    End Sub

    Private Function ComputeR() As Boolean
        If cboDependent.SelectedItem Is Nothing Then
            MsgBox(mainres.GetString("stat.select"), vbInformation)
            cboDependent.Focus()
            Return False
        End If

        If lvwIndependent.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), vbInformation)
            lvwIndependent.Focus()
            Return False
        End If

        ' An output with IsNothing status cannot receive the report, so a warning is logged and
        ' the whole dialog is cancelled instead of being left open.
        If CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            Call WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Call Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        'Creation of R Object used to compute statistics
        Try
            Cursor = Cursors.WaitCursor
            Dim R As Object = CreateObject("StatConnTools.StringLogDevice")
            Dim MyRCommand As New List(Of String)
            Dim MyRCommands As List(Of String)
            If Not RActivated(R) Then Return False

            Dim DataFrameName As String = frmMain.ActiveData.RActiveData()
            Dim VariableNames As List(Of String)

            RScriptDataFrame(m_Sheet, DataFrameName, VSTRConnector)
            ' The flag is True when the row header's first column holds any text other than tabs
            ' and line breaks.
            VariableNames = New List(Of String)(RNames(DataFrameName, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(ControlChars.Tab, "").Replace(vbCrLf, "").Length > 0))

            'Start of the R script
            MyRCommands = New List(Of String)

            Dim Model As String = RMakeName(txtModel.Text.Trim)
            ' An empty or blank model name falls back to "RegModel".
            If Model = "" Then Model = "RegModel"

            Dim Independent As New List(Of String)
            For Each additem As UltraListViewItem In lvwIndependent.SelectedItems
                Independent.Add(VariableNames(CInt(additem.Key)))
            Next
            ' With dependent y and independents a and b, this gives "RegModel <- (lm(y ~ a + b,
            ' data=df))".
            MyRCommands.Add(Model & " <- (lm(" & VariableNames(CInt(cboDependent.SelectedItem.DataValue)) & " ~ " & Join(Independent.ToArray, " + ") & ", data=" & DataFrameName & "))")
            MyRCommands.Add("summary(" & Model & ")")
            If chkPlot.Checked Then
                ' The 2x2 grid with a top outer margin lets the diagnostic plots share one page;
                ' oldpar holds the previous settings for restoring.
                MyRCommands.Add("oldpar <- par(oma=c(0,0,3,0), mfrow=c(2,2))")
                MyRCommands.Add("plot(" & Model & ")")
                MyRCommands.Add("par(oldpar)")
            End If

            'creating report
            Call ROutput(R, MyRCommands, CType(cboReport.SelectedItem, Output), m_Report)
            Me.Tag = m_Report
            Me.DialogResult = DialogResult.OK
            Return True
        Catch ex As Exception
            ' An exception sets Cancel but leaves the form open.
            Me.DialogResult = DialogResult.Cancel
            Call WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' Runs on every exit, including the early return when R is not activated.
            Cursor = Cursors.Default 'Retablir le curseur
        End Try
    End Function
End Class
