<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewItem
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewItem))
        Dim UltraListViewSubItem1 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(New Date(2011, 10, 1, 0, 0, 0, 0), Nothing)
        Dim UltraListViewSubItem2 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewItem1 As Infragistics.Win.UltraWinListView.UltraListViewItem = New Infragistics.Win.UltraWinListView.UltraListViewItem("DataBook", New Infragistics.Win.UltraWinListView.UltraListViewSubItem() {UltraListViewSubItem1, UltraListViewSubItem2}, Nothing)
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItem3 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewSubItem4 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewItem2 As Infragistics.Win.UltraWinListView.UltraListViewItem = New Infragistics.Win.UltraWinListView.UltraListViewItem("Graphique", New Infragistics.Win.UltraWinListView.UltraListViewSubItem() {UltraListViewSubItem3, UltraListViewSubItem4}, Nothing)
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItem5 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewSubItem6 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewItem3 As Infragistics.Win.UltraWinListView.UltraListViewItem = New Infragistics.Win.UltraWinListView.UltraListViewItem("Grille", New Infragistics.Win.UltraWinListView.UltraListViewSubItem() {UltraListViewSubItem5, UltraListViewSubItem6}, Nothing)
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItem7 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewSubItem8 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewItem4 As Infragistics.Win.UltraWinListView.UltraListViewItem = New Infragistics.Win.UltraWinListView.UltraListViewItem("Rapport", New Infragistics.Win.UltraWinListView.UltraListViewSubItem() {UltraListViewSubItem7, UltraListViewSubItem8}, Nothing)
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItem9 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewSubItem10 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewItem5 As Infragistics.Win.UltraWinListView.UltraListViewItem = New Infragistics.Win.UltraWinListView.UltraListViewItem("Script", New Infragistics.Win.UltraWinListView.UltraListViewSubItem() {UltraListViewSubItem9, UltraListViewSubItem10}, Nothing)
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItem11 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewSubItem12 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewItem6 As Infragistics.Win.UltraWinListView.UltraListViewItem = New Infragistics.Win.UltraWinListView.UltraListViewItem("Commandes", New Infragistics.Win.UltraWinListView.UltraListViewSubItem() {UltraListViewSubItem11, UltraListViewSubItem12}, Nothing)
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItem13 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewSubItem14 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewItem7 As Infragistics.Win.UltraWinListView.UltraListViewItem = New Infragistics.Win.UltraWinListView.UltraListViewItem("Historique", New Infragistics.Win.UltraWinListView.UltraListViewSubItem() {UltraListViewSubItem13, UltraListViewSubItem14}, Nothing)
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItem15 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewSubItem16 As Infragistics.Win.UltraWinListView.UltraListViewSubItem = New Infragistics.Win.UltraWinListView.UltraListViewSubItem(Nothing, Nothing)
        Dim UltraListViewItem8 As Infragistics.Win.UltraWinListView.UltraListViewItem = New Infragistics.Win.UltraWinListView.UltraListViewItem("Navigateur", New Infragistics.Win.UltraWinListView.UltraListViewSubItem() {UltraListViewSubItem15, UltraListViewSubItem16}, Nothing)
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItemColumn1 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("LastModified")
        Dim UltraListViewSubItemColumn2 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Size")
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.optItemTiles = New System.Windows.Forms.RadioButton()
        Me.optItemIcons = New System.Windows.Forms.RadioButton()
        Me.optItemDetails = New System.Windows.Forms.RadioButton()
        Me.optItemList = New System.Windows.Forms.RadioButton()
        Me.optItemThumbnails = New System.Windows.Forms.RadioButton()
        Me.lvwItem = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.lvwItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.optItemTiles, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.optItemIcons, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.optItemDetails, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.optItemList, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.optItemThumbnails, 3, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'optItemTiles
        '
        resources.ApplyResources(Me.optItemTiles, "optItemTiles")
        Me.optItemTiles.Image = My.Resources.Resources.view_list_tree
        Me.optItemTiles.Name = "optItemTiles"
        Me.ToolTip.SetToolTip(Me.optItemTiles, resources.GetString("optItemTiles.ToolTip"))
        Me.optItemTiles.UseVisualStyleBackColor = True
        '
        'optItemIcons
        '
        resources.ApplyResources(Me.optItemIcons, "optItemIcons")
        Me.optItemIcons.Checked = True
        Me.optItemIcons.Image = My.Resources.Resources.view_list_largeicon
        Me.optItemIcons.Name = "optItemIcons"
        Me.optItemIcons.TabStop = True
        Me.ToolTip.SetToolTip(Me.optItemIcons, resources.GetString("optItemIcons.ToolTip"))
        Me.optItemIcons.UseVisualStyleBackColor = True
        '
        'optItemDetails
        '
        resources.ApplyResources(Me.optItemDetails, "optItemDetails")
        Me.optItemDetails.Image = My.Resources.Resources.view_list_detail
        Me.optItemDetails.Name = "optItemDetails"
        Me.ToolTip.SetToolTip(Me.optItemDetails, resources.GetString("optItemDetails.ToolTip"))
        Me.optItemDetails.UseVisualStyleBackColor = True
        '
        'optItemList
        '
        resources.ApplyResources(Me.optItemList, "optItemList")
        Me.optItemList.Image = My.Resources.Resources.view_list_icon
        Me.optItemList.Name = "optItemList"
        Me.ToolTip.SetToolTip(Me.optItemList, resources.GetString("optItemList.ToolTip"))
        Me.optItemList.UseVisualStyleBackColor = True
        '
        'optItemThumbnails
        '
        resources.ApplyResources(Me.optItemThumbnails, "optItemThumbnails")
        Me.optItemThumbnails.Name = "optItemThumbnails"
        Me.ToolTip.SetToolTip(Me.optItemThumbnails, resources.GetString("optItemThumbnails.ToolTip"))
        Me.optItemThumbnails.UseVisualStyleBackColor = True
        '
        'lvwItem
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        UltraListViewItem1.Appearance = Appearance1
        UltraListViewItem1.Key = "DataBook"
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        UltraListViewItem2.Appearance = Appearance2
        UltraListViewItem2.Key = "DataChart"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        UltraListViewItem3.Appearance = Appearance3
        UltraListViewItem3.Key = "DataGrid"
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        UltraListViewItem4.Appearance = Appearance4
        UltraListViewItem4.Key = "DataReport"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        UltraListViewItem5.Appearance = Appearance5
        UltraListViewItem5.Key = "DataScript"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        UltraListViewItem6.Appearance = Appearance6
        UltraListViewItem6.Key = "CommandWindow"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        UltraListViewItem7.Appearance = Appearance7
        UltraListViewItem7.Key = "CommandHistory"
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        UltraListViewItem8.Appearance = Appearance8
        UltraListViewItem8.Key = "BrowserWindow"
        Me.lvwItem.Items.AddRange(New Infragistics.Win.UltraWinListView.UltraListViewItem() {UltraListViewItem1, UltraListViewItem2, UltraListViewItem3, UltraListViewItem4, UltraListViewItem5, UltraListViewItem6, UltraListViewItem7, UltraListViewItem8})
        Me.lvwItem.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.lvwItem.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Single
        resources.ApplyResources(Me.lvwItem, "lvwItem")
        Me.lvwItem.MainColumn.Key = "Item"
        Me.lvwItem.MainColumn.Text = resources.GetString("lvwItem.MainColumn.Text")
        Me.lvwItem.MainColumn.Width = 120
        Me.lvwItem.Name = "lvwItem"
        UltraListViewSubItemColumn1.DataType = GetType(Date)
        resources.ApplyResources(UltraListViewSubItemColumn1, "UltraListViewSubItemColumn1")
        UltraListViewSubItemColumn1.Key = "LastModified"
        UltraListViewSubItemColumn1.Width = 180
        UltraListViewSubItemColumn2.DataType = GetType(Short)
        UltraListViewSubItemColumn2.Key = "Size"
        resources.ApplyResources(UltraListViewSubItemColumn2, "UltraListViewSubItemColumn2")
        Me.lvwItem.SubItemColumns.AddRange(New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn() {UltraListViewSubItemColumn1, UltraListViewSubItemColumn2})
        Me.lvwItem.ViewSettingsIcons.ImageSize = New System.Drawing.Size(64, 64)
        Me.lvwItem.ViewSettingsIcons.Spacing = New System.Drawing.Size(-20, 0)
        Me.lvwItem.ViewSettingsThumbnails.ImageSize = New System.Drawing.Size(96, 96)
        Me.lvwItem.ViewSettingsThumbnails.ItemSize = New System.Drawing.Size(172, 0)
        Me.lvwItem.ViewSettingsTiles.ImageSize = New System.Drawing.Size(96, 96)
        Me.lvwItem.ViewSettingsTiles.ItemSize = New System.Drawing.Size(176, 90)
        '
        'frmNewItem
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.lvwItem)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewItem"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.lvwItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents optItemIcons As System.Windows.Forms.RadioButton
    Friend WithEvents optItemDetails As System.Windows.Forms.RadioButton
    Friend WithEvents optItemThumbnails As System.Windows.Forms.RadioButton
    Friend WithEvents optItemList As System.Windows.Forms.RadioButton
    Friend WithEvents optItemTiles As System.Windows.Forms.RadioButton
    Friend WithEvents lvwItem As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
