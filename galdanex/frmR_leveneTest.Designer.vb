<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_leveneTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_leveneTest))
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbCenterMean = New System.Windows.Forms.RadioButton()
        Me.rdbCenterMedian = New System.Windows.Forms.RadioButton()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.pnlStat = New System.Windows.Forms.Panel()
        Me.exbTest = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbStat = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.tlpVariable = New System.Windows.Forms.TableLayoutPanel()
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.lvwGroup = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlStat.SuspendLayout()
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbTest.SuspendLayout()
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStat.SuspendLayout()
        Me.tlpVariable.SuspendLayout()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rdbCenterMean)
        Me.GroupBox1.Controls.Add(Me.rdbCenterMedian)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rdbCenterMean
        '
        resources.ApplyResources(Me.rdbCenterMean, "rdbCenterMean")
        Me.rdbCenterMean.Name = "rdbCenterMean"
        Me.rdbCenterMean.TabStop = True
        Me.rdbCenterMean.UseVisualStyleBackColor = True
        '
        'rdbCenterMedian
        '
        resources.ApplyResources(Me.rdbCenterMedian, "rdbCenterMedian")
        Me.rdbCenterMedian.Checked = True
        Me.rdbCenterMedian.Name = "rdbCenterMedian"
        Me.rdbCenterMedian.TabStop = True
        Me.rdbCenterMedian.UseVisualStyleBackColor = True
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
        'pnlStat
        '
        Me.pnlStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStat.Controls.Add(Me.exbTest)
        Me.pnlStat.Controls.Add(Me.exbStat)
        resources.ApplyResources(Me.pnlStat, "pnlStat")
        Me.pnlStat.Name = "pnlStat"
        '
        'exbTest
        '
        Me.exbTest.Controls.Add(Me.UltraExplorerBarContainerControl1)
        resources.ApplyResources(Me.exbTest, "exbTest")
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl1
        resources.ApplyResources(UltraExplorerBarItem1, "UltraExplorerBarItem3")
        UltraExplorerBarItem1.ForceApplyResources = ""
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1})
        UltraExplorerBarGroup1.Key = "Stat"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        Me.exbTest.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.exbTest.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.exbTest.GroupSettings.AppearancesSmall.Appearance = Appearance4
        Me.exbTest.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.Rectangle
        Me.exbTest.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolWindowCaptionButton
        Me.exbTest.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Outlook
        Me.exbTest.Name = "exbTest"
        Me.exbTest.ShowDefaultContextMenu = False
        Me.exbTest.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.exbTest.TabStop = False
        '
        'exbStat
        '
        Me.exbStat.Controls.Add(Me.UltraExplorerBarContainerControl3)
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl3
        resources.ApplyResources(UltraExplorerBarItem2, "UltraExplorerBarItem4")
        UltraExplorerBarItem2.ForceApplyResources = ""
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem2})
        UltraExplorerBarGroup2.Key = "Report"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup4")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbStat.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup2})
        Me.exbStat.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.exbStat.GroupSettings.AppearancesSmall.Appearance = Appearance5
        Me.exbStat.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.Rectangle
        Me.exbStat.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ToolWindowCaptionButton
        Me.exbStat.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Outlook
        resources.ApplyResources(Me.exbStat, "exbStat")
        Me.exbStat.Name = "exbStat"
        Me.exbStat.ShowDefaultContextMenu = False
        Me.exbStat.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.exbStat.TabStop = False
        '
        'tlpVariable
        '
        resources.ApplyResources(Me.tlpVariable, "tlpVariable")
        Me.tlpVariable.Controls.Add(Me.lvwVariables, 0, 0)
        Me.tlpVariable.Controls.Add(Me.lvwGroup, 0, 1)
        Me.tlpVariable.Name = "tlpVariable"
        '
        'lvwVariables
        '
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.ItemSettings.HideSelection = False
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
        Me.lvwVariables.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwVariables.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwVariables.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'lvwGroup
        '
        resources.ApplyResources(Me.lvwGroup, "lvwGroup")
        Me.lvwGroup.ItemSettings.HideSelection = False
        Me.lvwGroup.MainColumn.Text = resources.GetString("lvwGroup.MainColumn.Text")
        Me.lvwGroup.Name = "lvwGroup"
        Me.lvwGroup.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
        Me.lvwGroup.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwGroup.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwGroup.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwGroup.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwGroup.ViewSettingsDetails.FullRowSelect = True
        '
        'frmR_leveneTest
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.tlpVariable)
        Me.Controls.Add(Me.pnlStat)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmR_leveneTest"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlStat.ResumeLayout(False)
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbTest.ResumeLayout(False)
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbStat.ResumeLayout(False)
        Me.tlpVariable.ResumeLayout(False)
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents pnlStat As System.Windows.Forms.Panel
    Friend WithEvents exbStat As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tlpVariable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents lvwGroup As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents exbTest As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbCenterMean As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCenterMedian As System.Windows.Forms.RadioButton

End Class
