' Pop-up editor for the note of the active cell in frmMain.ActiveData's book: Load copies the note
' in, and FormClosed writes it back and marks the data changed. Pressing Escape or switching away
' only closes the form, so every close path saves the text.
Imports FarPoint.Win.Spread

Public Class frmComment

    Private Sub txtComment_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmComment_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

    Private Sub frmComment_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' When Load found no active data and closed at once, this check stops the write, so
        ' nothing is saved.
        If frmMain.ActiveData Is Nothing Then Exit Sub
        With frmMain.ActiveData
            ' Surrounding spaces are trimmed, and the data is flagged changed even if the note
            ' text is the same.
            .Book.ActiveSheet.ActiveCell.Note = txtComment.Text.Trim
            .SetChange(True)
        End With
    End Sub

#Region "HELP"

    Private Sub frmComment_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmComment_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

#End Region

    Private Sub frmComment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If frmMain.ActiveData Is Nothing Then
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
        With txtComment
            .Text = frmMain.ActiveData.Book.ActiveSheet.ActiveCell.Note
            ' The caret goes after the existing note, so typing appends to it.
            .SelectionStart = .TextLength
        End With
    End Sub
End Class
