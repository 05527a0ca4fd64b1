' Dialog that shows and edits the width of one spreadsheet column. The constructor keeps the
' Column, Load copies its Width into the input, and OK writes the input back to it.
Imports FarPoint.Win.Spread


Public Class frmColumnWidth

#Region "Local Variable"
    Private m_Column As Column
#End Region

#Region "Form Event"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The width changes only on OK, converted to Single; Cancel closes without touching the
        ' column.
        m_Column.Width = CSng(txtColumnWith.Value)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColumnWidth_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Same help lookup as the other dialogs: the topic is the form name without frm, plus
        ' .htm.
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub


    Private Sub frmColumnWidth_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnWidth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtColumnWith.Value = m_Column.Width
    End Sub

    Sub New(ByVal _column As Column)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Column = _column
    End Sub

#End Region

End Class
