<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSheetSort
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSheetSort))
    Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
    Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.OK_Button = New System.Windows.Forms.Button()
    Me.Cancel_Button = New System.Windows.Forms.Button()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage3 = New System.Windows.Forms.TabPage()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.rdbSortOrder = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
    Me.lvwColumns = New Infragistics.Win.UltraWinListView.UltraListView()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.TabControl1.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    CType(Me.rdbSortOrder, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lvwColumns, System.ComponentModel.ISupportInitialize).BeginInit()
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
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage3)
    resources.ApplyResources(Me.TabControl1, "TabControl1")
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.TabStop = False
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.GroupBox2)
    resources.ApplyResources(Me.TabPage3, "TabPage3")
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.UseVisualStyleBackColor = True
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.rdbSortOrder)
    resources.ApplyResources(Me.GroupBox2, "GroupBox2")
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.TabStop = False
    '
    'rdbSortOrder
    '
    Me.rdbSortOrder.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
    resources.ApplyResources(Me.rdbSortOrder, "rdbSortOrder")
    ValueListItem1.DataValue = "Trier par ordre croissant"
    resources.ApplyResources(ValueListItem1, "ValueListItem1")
    ValueListItem1.ForceApplyResources = ""
    ValueListItem2.DataValue = "Trier par ordre décroissant"
    resources.ApplyResources(ValueListItem2, "ValueListItem2")
    ValueListItem2.ForceApplyResources = ""
    Me.rdbSortOrder.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
    Me.rdbSortOrder.ItemSpacingVertical = 7
    Me.rdbSortOrder.Name = "rdbSortOrder"
    '
    'lvwColumns
    '
    Me.lvwColumns.ItemSettings.HideSelection = False
    Me.lvwColumns.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Single
    resources.ApplyResources(Me.lvwColumns, "lvwColumns")
    Me.lvwColumns.MainColumn.Text = resources.GetString("lvwColumns.MainColumn.Text")
    Me.lvwColumns.Name = "lvwColumns"
    Me.lvwColumns.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
    Me.lvwColumns.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
    Me.lvwColumns.ViewSettingsDetails.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox
    Me.lvwColumns.ViewSettingsDetails.FullRowSelect = True
    '
    'frmSheetSort
    '
    Me.AcceptButton = Me.OK_Button
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.Cancel_Button
    Me.Controls.Add(Me.lvwColumns)
    Me.Controls.Add(Me.TabControl1)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.HelpButton = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmSheetSort"
    Me.ShowInTaskbar = False
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage3.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    CType(Me.rdbSortOrder, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lvwColumns, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents OK_Button As System.Windows.Forms.Button
  Friend WithEvents Cancel_Button As System.Windows.Forms.Button
  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents lvwColumns As Infragistics.Win.UltraWinListView.UltraListView
  Friend WithEvents rdbSortOrder As Infragistics.Win.UltraWinEditors.UltraOptionSet
End Class
