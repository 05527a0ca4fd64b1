''' <summary>
''' A modal picker where the caller may preset NewItem and IconView before showing it. Load applies
''' that view, falls back to the first list entry when no item was given, selects and activates it,
''' and fills the display text of eight keyed entries from mainres. The option buttons change the
''' list's view style while the dialog is open. OK, or double-clicking an entry, copies the active
''' entry and current view into the two public fields and closes with an OK result; Cancel closes
''' without copying them.
''' </summary>
Public Class frmNewItem
    Public NewItem As Infragistics.Win.UltraWinListView.UltraListViewItem
    Public IconView As Infragistics.Win.UltraWinListView.UltraListViewStyle = Infragistics.Win.UltraWinListView.UltraListViewStyle.Icons

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        NewItem = Me.lvwItem.ActiveItem
        IconView = Me.lvwItem.View
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves focus to the list on each activation so arrow keys work on the entries straight away.
    ''' </summary>
    Private Sub frmNewItem_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.lvwItem.Focus()
    End Sub

    Private Sub frmNewItem_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so only the topic below is shown.
        e.Cancel = True
        ' The topic name comes from the form name with every "frm" removed, e.g. "frmNewItem"
        ' gives "NewItem.htm".
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmNewItem_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmNewItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With lvwItem
            .View = IconView
            If NewItem Is Nothing Then
                ' Assumes the list holds at least one entry; the first entry is the default
                ' choice.
                NewItem = .Items(0)
            End If
            .SelectedItems.Add(NewItem)
            ' Activating the item makes it ActiveItem, which OK_Button_Click reads back if the
            ' user confirms without picking another entry.
            NewItem.Activate()

            ' Translations
            .Items("DataBook").Value = mainres.GetString("new.item.value.DataBook")
            .Items("DataChart").Value = mainres.GetString("new.item.value.DataChart")
            .Items("DataGrid").Value = mainres.GetString("new.item.value.DataGrid")
            .Items("DataReport").Value = mainres.GetString("new.item.value.DataReport")
            .Items("DataScript").Value = mainres.GetString("new.item.value.DataScript")

            .Items("CommandWindow").Value = mainres.GetString("new.item.value.CommandWindow")
            .Items("CommandHistory").Value = mainres.GetString("new.item.value.CommandHistory")
            .Items("BrowserWindow").Value = mainres.GetString("new.item.value.BrowserWindow")
        End With
    End Sub

    Private Sub optItemDetails_CheckedChanged(sender As Object, e As EventArgs) Handles optItemDetails.CheckedChanged, optItemIcons.CheckedChanged, optItemList.CheckedChanged, optItemThumbnails.CheckedChanged, optItemTiles.CheckedChanged
        ' One handler serves all five option buttons and picks the view style by which button
        ' raised the event.
        If sender Is Me.optItemDetails Then Me.lvwItem.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        If sender Is Me.optItemIcons Then Me.lvwItem.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Icons
        If sender Is Me.optItemList Then Me.lvwItem.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
        If sender Is Me.optItemThumbnails Then Me.lvwItem.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Thumbnails
        If sender Is Me.optItemTiles Then Me.lvwItem.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Tiles
    End Sub

    Private Sub lvwItem_ItemDoubleClick(sender As Object, e As Infragistics.Win.UltraWinListView.ItemDoubleClickEventArgs) Handles lvwItem.ItemDoubleClick
        ' The OK handler never reads its arguments, so passing Nothing is enough to reuse it.
        OK_Button_Click(Nothing, Nothing)
    End Sub
End Class
