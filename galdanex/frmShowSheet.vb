Partial Public Class frmShowSheet
    Inherits System.Windows.Forms.Form

#Region "Procedures"

    ''' <summary>
    ''' Also handles a double-click in the list, so double-clicking a hidden sheet unhides it and
    ''' closes the dialog at once. With nothing selected, the dialog still returns OK and no sheet
    ''' changes.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click, lstSheetView.DoubleClick
        If lstSheetView.SelectedItem IsNot Nothing Then
            CType(lstSheetView.SelectedItem, FarPoint.Win.Spread.SheetView).Visible = True
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

#End Region

#Region "Help"

    Private Sub frmShowSheet_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help cursor, so the button opens the topic directly.
        e.Cancel = True
        VST.ShowHelpTopic(Me, "index.htm")
    End Sub

    Private Sub frmShowSheet_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, "index.htm")

    End Sub

#End Region


    ''' <summary>
    ''' Only the active book's hidden sheets are listed, and the first one is preselected so that OK
    ''' unhides it unless another is chosen.
    ''' </summary>
    Private Sub frmShowSheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The items are the SheetView objects themselves, and this shows their names. OK casts the
        ' selection back to SheetView.
        lstSheetView.DisplayMember = "SheetName"

        For Each MySheet As FarPoint.Win.Spread.SheetView In frmMain.ActiveData.Book.Sheets
            If MySheet.Visible = False Then

                lstSheetView.Items.Add(MySheet)
            End If
        Next

        If lstSheetView.Items.Count > 0 Then lstSheetView.SelectedIndex = 0

    End Sub

End Class
