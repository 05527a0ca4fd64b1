<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_chisq_test
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_chisq_test))
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkCorrection = New System.Windows.Forms.CheckBox()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.exbTest = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.pnlStat = New System.Windows.Forms.Panel()
        Me.exbStat = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.tlpVariable = New System.Windows.Forms.TableLayoutPanel()
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.lvwVariables2 = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbTest.SuspendLayout()
        Me.pnlStat.SuspendLayout()
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStat.SuspendLayout()
        Me.tlpVariable.SuspendLayout()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwVariables2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkCorrection)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'chkCorrection
        '
        resources.ApplyResources(Me.chkCorrection, "chkCorrection")
        Me.chkCorrection.BackColor = System.Drawing.Color.Transparent
        Me.chkCorrection.Checked = True
        Me.chkCorrection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCorrection.Name = "chkCorrection"
        Me.chkCorrection.UseVisualStyleBackColor = False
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
        'exbTest
        '
        Me.exbTest.Controls.Add(Me.UltraExplorerBarContainerControl1)
        resources.ApplyResources(Me.exbTest, "exbTest")
        UltraExplorerBarGroup3.Container = Me.UltraExplorerBarContainerControl1
        resources.ApplyResources(UltraExplorerBarItem3, "UltraExplorerBarItem3")
        UltraExplorerBarItem3.ForceApplyResources = ""
        UltraExplorerBarGroup3.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem3})
        UltraExplorerBarGroup3.Key = "Test"
        resources.ApplyResources(UltraExplorerBarGroup3, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup3.ForceApplyResources = ""
        Me.exbTest.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup3})
        Me.exbTest.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbTest.GroupSettings.AppearancesSmall.Appearance = Appearance13
        Me.exbTest.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbTest.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.exbTest.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbTest.Name = "exbTest"
        Me.exbTest.ShowDefaultContextMenu = False
        Me.exbTest.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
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
        Me.exbStat.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbStat.GroupSettings.AppearancesSmall.Appearance = Appearance14
        Me.exbStat.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbStat.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.exbStat.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbStat.Name = "exbStat"
        Me.exbStat.ShowDefaultContextMenu = False
        Me.exbStat.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.exbStat.TabStop = False
        '
        'tlpVariable
        '
        resources.ApplyResources(Me.tlpVariable, "tlpVariable")
        Me.tlpVariable.Controls.Add(Me.lvwVariables, 0, 0)
        Me.tlpVariable.Controls.Add(Me.lvwVariables2, 0, 1)
        Me.tlpVariable.Name = "tlpVariable"
        '
        'lvwVariables
        '
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.ItemSettings.HideSelection = False
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.SingleColumn
        Me.lvwVariables.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwVariables.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwVariables.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'lvwVariables2
        '
        resources.ApplyResources(Me.lvwVariables2, "lvwVariables2")
        Me.lvwVariables2.ItemSettings.HideSelection = False
        Me.lvwVariables2.MainColumn.Text = resources.GetString("lvwVariables2.MainColumn.Text")
        Me.lvwVariables2.Name = "lvwVariables2"
        Me.lvwVariables2.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.SingleColumn
        Me.lvwVariables2.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwVariables2.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwVariables2.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwVariables2.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables2.ViewSettingsDetails.FullRowSelect = True
        '
        'frmR_chisq_test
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
        Me.Name = "frmR_chisq_test"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbTest.ResumeLayout(False)
        Me.pnlStat.ResumeLayout(False)
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbStat.ResumeLayout(False)
        Me.tlpVariable.ResumeLayout(False)
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwVariables2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents exbTest As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents pnlStat As System.Windows.Forms.Panel
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents exbStat As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tlpVariable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents lvwVariables2 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents chkCorrection As System.Windows.Forms.CheckBox
End Class
