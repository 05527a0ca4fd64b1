' Lists the matrices of a dictionary supplied by the caller and deletes the ones the user selects.
' Deletion works directly on that dictionary, so the caller sees the removals. Before each entry
' is removed, any dock pane keyed by the same matrix key is closed.
Option Explicit On
Public Class frmMatrixDelete
    Private m_Matrices As Dictionary(Of String, DataMatrix)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With nothing selected the user is prompted and the form stays open.
        If lvwMatrix.SelectedItems.Count = 0 Then
            MsgBox(XVst.MainRes.GetString("stat.select"), MsgBoxStyle.Information, Nothing)
            lvwMatrix.Focus()
        Else
            Try
                For Each it As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwMatrix.SelectedItems
                    ' The list item key equals the dictionary key, so it identifies both the pane
                    ' and the entry.
                    If frmMain.dockManager.ControlPanes.Exists(it.Key) Then frmMain.dockManager.ControlPanes(it.Key).Closed = True
                    m_Matrices.Remove(it.Key)
                Next
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Catch ex As Exception
                ' Entries removed before the exception remain removed even though the result is
                ' Cancel.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Finally
                ' The form closes whether deletion succeeded or failed.
                Me.Close()
            End Try
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New(ByVal vt As Dictionary(Of String, DataMatrix))

        InitializeComponent()
        m_Matrices = vt
    End Sub

    Private Sub frmMatrixDelete_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        Call ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmMatrixDelete_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        Call ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmMatrixDelete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each _mtKey As String In m_Matrices.Keys
            ' Items are keyed by the dictionary key, which the OK handler relies on. Each item's
            ' value shows the matrix text.
            With lvwMatrix.Items.Add(_mtKey)
                .Appearance.Image = My.Resources.VariableNumber2.ToBitmap
                .Value = m_Matrices.Item(_mtKey).Text
            End With
        Next
        lvwMatrix.MainColumn.Text = lvwMatrix.Text
    End Sub
End Class
