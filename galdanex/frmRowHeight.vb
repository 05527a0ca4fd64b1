' Lets the user edit the height of the active row on the main window's active sheet. Load copies
' that row's current height into the input, OK writes the entered value back and closes with
' DialogResult.OK, and Cancel closes without writing anything.
Imports System.ComponentModel

Public Class frmRowHeight

    Private m_SheetView As FarPoint.Win.Spread.SheetView
    Private m_ActiveRowIndex As Integer

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' Writes to whichever row is active when OK is clicked, using the m_SheetView reference
        ' that Load sets; the input value is narrowed to Single for the row height.
        m_SheetView.ActiveRow.Height = CSng(txtRowHeight.Value)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmRowHeight_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode so the topic opens instead; the topic file
        ' is the form's Name without "frm", so a Name of frmRowHeight gives RowHeight.htm.
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmRowHeight_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmRowHeight_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_SheetView = frmMain.ActiveData.Book.ActiveSheet
        txtRowHeight.Value = m_SheetView.ActiveRow.Height
    End Sub

    Public Sub New(_ActiveRowIndex As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_ActiveRowIndex = _ActiveRowIndex
    End Sub

End Class
