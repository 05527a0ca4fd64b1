<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_cor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_cor))
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.cboMissing = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdbMethod = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.rdbType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboReport = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView
        Me.exbTest = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.pnlStat = New System.Windows.Forms.Panel
        Me.exbStat = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.cboMissing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdbMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdbType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbTest.SuspendLayout()
        Me.pnlStat.SuspendLayout()
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStat.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.cboMissing)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label1)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.rdbMethod)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label4)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label3)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.rdbType)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'cboMissing
        '
        Me.cboMissing.DropDownListWidth = -1
        Me.cboMissing.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem7.DataValue = "complete.obs"
        resources.ApplyResources(ValueListItem7, "ValueListItem7")
        ValueListItem7.ForceApplyResources = ""
        ValueListItem9.DataValue = "pairwise.complete.obs"
        resources.ApplyResources(ValueListItem9, "ValueListItem9")
        ValueListItem9.ForceApplyResources = ""
        ValueListItem10.DataValue = "everything"
        resources.ApplyResources(ValueListItem10, "ValueListItem10")
        ValueListItem10.ForceApplyResources = ""
        ValueListItem3.DataValue = "all.obs"
        resources.ApplyResources(ValueListItem3, "ValueListItem3")
        ValueListItem3.ForceApplyResources = ""
        ValueListItem8.DataValue = "na.or.complete"
        resources.ApplyResources(ValueListItem8, "ValueListItem8")
        ValueListItem8.ForceApplyResources = ""
        Me.cboMissing.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem9, ValueListItem10, ValueListItem3, ValueListItem8})
        resources.ApplyResources(Me.cboMissing, "cboMissing")
        Me.cboMissing.Name = "cboMissing"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'rdbMethod
        '
        Me.rdbMethod.BackColor = System.Drawing.Color.Transparent
        Me.rdbMethod.BackColorInternal = System.Drawing.Color.Transparent
        Me.rdbMethod.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.rdbMethod.CheckedIndex = 0
        ValueListItem4.DataValue = "pearson"
        resources.ApplyResources(ValueListItem4, "ValueListItem4")
        ValueListItem4.ForceApplyResources = ""
        ValueListItem5.DataValue = "kendall"
        resources.ApplyResources(ValueListItem5, "ValueListItem5")
        ValueListItem5.ForceApplyResources = ""
        ValueListItem6.DataValue = "spearman"
        resources.ApplyResources(ValueListItem6, "ValueListItem6")
        ValueListItem6.ForceApplyResources = ""
        Me.rdbMethod.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem5, ValueListItem6})
        Me.rdbMethod.ItemSpacingVertical = 5
        resources.ApplyResources(Me.rdbMethod, "rdbMethod")
        Me.rdbMethod.Name = "rdbMethod"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'rdbType
        '
        Me.rdbType.BackColor = System.Drawing.Color.Transparent
        Me.rdbType.BackColorInternal = System.Drawing.Color.Transparent
        Me.rdbType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.rdbType.CheckedIndex = 0
        ValueListItem1.DataValue = "cor"
        resources.ApplyResources(ValueListItem1, "ValueListItem1")
        ValueListItem1.ForceApplyResources = ""
        ValueListItem2.DataValue = "cov"
        resources.ApplyResources(ValueListItem2, "ValueListItem2")
        ValueListItem2.ForceApplyResources = ""
        Me.rdbType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.rdbType.ItemSpacingVertical = 5
        resources.ApplyResources(Me.rdbType, "rdbType")
        Me.rdbType.Name = "rdbType"
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.Label2)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.cboReport)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cboReport
        '
        Me.cboReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReport.FormattingEnabled = True
        resources.ApplyResources(Me.cboReport, "cboReport")
        Me.cboReport.Name = "cboReport"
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
        'lvwVariables
        '
        Me.lvwVariables.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwVariables.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwVariables.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwVariables.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'exbTest
        '
        Me.exbTest.Controls.Add(Me.UltraExplorerBarContainerControl1)
        resources.ApplyResources(Me.exbTest, "exbTest")
        UltraExplorerBarGroup3.Container = Me.UltraExplorerBarContainerControl1
        resources.ApplyResources(UltraExplorerBarItem3, "UltraExplorerBarItem3")
        UltraExplorerBarItem3.ForceApplyResources = ""
        UltraExplorerBarGroup3.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem3})
        UltraExplorerBarGroup3.Key = "Stat"
        resources.ApplyResources(UltraExplorerBarGroup3, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup3.ForceApplyResources = ""
        Me.exbTest.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup3})
        Me.exbTest.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.False
        Me.exbTest.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False
        Me.exbTest.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.False
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbTest.GroupSettings.AppearancesSmall.Appearance = Appearance4
        Me.exbTest.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.exbTest.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.exbTest.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.False
        Me.exbTest.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbTest.Name = "exbTest"
        Me.exbTest.ShowDefaultContextMenu = False
        Me.exbTest.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.exbTest.TabStop = False
        '
        'pnlStat
        '
        Me.pnlStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStat.Controls.Add(Me.exbStat)
        Me.pnlStat.Controls.Add(Me.exbTest)
        resources.ApplyResources(Me.pnlStat, "pnlStat")
        Me.pnlStat.Name = "pnlStat"
        '
        'exbStat
        '
        Me.exbStat.Controls.Add(Me.UltraExplorerBarContainerControl3)
        resources.ApplyResources(Me.exbStat, "exbStat")
        UltraExplorerBarGroup4.Container = Me.UltraExplorerBarContainerControl3
        resources.ApplyResources(UltraExplorerBarItem4, "UltraExplorerBarItem4")
        UltraExplorerBarItem4.ForceApplyResources = ""
        UltraExplorerBarGroup4.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem4})
        UltraExplorerBarGroup4.Key = "Report"
        resources.ApplyResources(UltraExplorerBarGroup4, "UltraExplorerBarGroup4")
        UltraExplorerBarGroup4.ForceApplyResources = ""
        Me.exbStat.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup4})
        Me.exbStat.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.False
        Me.exbStat.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False
        Me.exbStat.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.False
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbStat.GroupSettings.AppearancesSmall.Appearance = Appearance5
        Me.exbStat.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.exbStat.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.exbStat.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.False
        Me.exbStat.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbStat.Name = "exbStat"
        Me.exbStat.ShowDefaultContextMenu = False
        Me.exbStat.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.exbStat.TabStop = False
        '
        'frmR_cor
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.pnlStat)
        Me.Controls.Add(Me.lvwVariables)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmR_cor"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        CType(Me.cboMissing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdbMethod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdbType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbTest.ResumeLayout(False)
        Me.pnlStat.ResumeLayout(False)
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbStat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents exbTest As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents pnlStat As System.Windows.Forms.Panel
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents exbStat As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents rdbMethod As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdbType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMissing As Infragistics.Win.UltraWinEditors.UltraComboEditor

End Class
