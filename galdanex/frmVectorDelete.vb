' Lets the user pick vectors from a list and removes them from the dictionary passed to the
' constructor, which is the caller's own instance, so the caller sees the removals. Load lists
' each vector under its dictionary key and shows its text as the item value. On OK, each selected
' key also closes the main window's dock pane with the same key, if one exists, before that entry
' is removed. Cancel leaves the dictionary untouched.
Partial Public Class frmVectorDelete
    Inherits System.Windows.Forms.Form

    Private m_Vectors As Dictionary(Of String, DataVector)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With nothing selected, the dialog shows a prompt, returns focus to the list and stays
        ' open.
        If Me.lvwVector.SelectedItems.Count = 0 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            Me.lvwVector.Focus()
            Exit Sub
        End If
        ' If an error occurs partway through, entries already removed stay removed. The result
        ' becomes Cancel, and Finally still closes the form.
        Try
            For Each _item As Infragistics.Win.UltraWinListView.UltraListViewItem In Me.lvwVector.SelectedItems
                If frmMain.dockManager.ControlPanes.Exists(_item.Key) Then frmMain.dockManager.ControlPanes(_item.Key).Closed = True
                m_Vectors.Remove(_item.Key)
            Next
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try


    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmVectorDelete_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmVectorDelete_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub


    Public Sub New(ByVal vt As Dictionary(Of String, DataVector))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Vectors = vt

    End Sub

    Private Sub frmVectorDelete_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        For Each v As String In m_Vectors.Keys
            ' The item key is the dictionary key, which OK_Button_Click uses both for the pane
            ' lookup and for Remove.
            With Me.lvwVector.Items.Add(v)
                .Appearance.Image = My.Resources.VariableNumber2.ToBitmap
                .Value = m_Vectors(v).Text
            End With
        Next
        ' The main column header takes the list view's own Text.
        Me.lvwVector.MainColumn.Text = Me.lvwVector.Text
    End Sub
End Class
