''' <summary>
''' Asks whether rows or columns are to be ungrouped. Load checks the rows option, OK stores the
''' choice in IsRowGroup and closes with an OK result, and Cancel closes with a Cancel result. The
''' two help handlers open the help topic named after the form.
''' </summary>
Public Class frmSheetUngroup

    ''' <summary>
    ''' Cancel leaves this at its current value, so it only reflects the user's choice after an OK
    ''' result.
    ''' </summary>
    Public IsRowGroup As Boolean = False

    ''' <summary>
    ''' Index 0 means rows, and any other index, including none checked, means columns.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If rdbUngroup.CheckedIndex = 0 Then
            IsRowGroup = True
        Else
            IsRowGroup = False
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSheetUngroup_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event keeps the form out of its built-in context-help mode, so
        ' "SheetUngroup.htm" opens instead.
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmSheetUngroup_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the request handled stops it from reaching parent controls.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    ''' <summary>
    ''' Rows is preselected, so OK without a change ungroups rows.
    ''' </summary>
    Private Sub frmSheetUngroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rdbUngroup.CheckedIndex = 0
    End Sub

End Class
