<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_fligner_test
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_fligner_test))
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.pnlStat = New System.Windows.Forms.Panel()
        Me.exbStat = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.tlpVariable = New System.Windows.Forms.TableLayoutPanel()
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.lvwGroup = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlStat.SuspendLayout()
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStat.SuspendLayout()
        Me.tlpVariable.SuspendLayout()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.pnlStat.Controls.Add(Me.exbStat)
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
        Me.exbStat.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbStat.GroupSettings.AppearancesSmall.Appearance = Appearance1
        Me.exbStat.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.Etched
        Me.exbStat.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ExplorerBarShowOptionsButton
        Me.exbStat.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Office2007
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
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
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
        Me.lvwGroup.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwGroup.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwGroup.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwGroup.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwGroup.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwGroup.ViewSettingsDetails.FullRowSelect = True
        '
        'frmR_fligner_test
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
        Me.Name = "frmR_fligner_test"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlStat.ResumeLayout(False)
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
End Class
