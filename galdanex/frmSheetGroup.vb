' Asks the user which kind of sheet grouping to apply: Load preselects the first option of
' rdbGroup, OK stores whether that first option is still chosen in IsRowGroup and closes with
' DialogResult.OK, and the help button and the F1 key both open the same help topic.
Imports System.Windows.Forms

Public Class frmSheetGroup
    ''' <summary>
    ''' Stays False unless OK is pressed with index 0 checked, so callers should read it only after
    ''' a DialogResult of OK.
    ''' </summary>
    Public IsRowGroup As Boolean = False
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        IsRowGroup = (rdbGroup.CheckedIndex = 0)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSheetGroup_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so the topic opens directly, e.g.
        ' "frmSheetGroup" yields "SheetGroup.htm".
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetGroup_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmSheetGroup_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Guarantees a selection on open.
        rdbGroup.CheckedIndex = 0
    End Sub
End Class
