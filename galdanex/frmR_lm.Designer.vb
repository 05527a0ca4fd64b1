<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_lm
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_lm))
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkPlot = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.cboDependent = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.exbTest = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.pnlStat = New System.Windows.Forms.Panel()
        Me.exbStat = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.tlpVariable = New System.Windows.Forms.TableLayoutPanel()
        Me.exbDependent = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.lvwIndependent = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.cboDependent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbTest.SuspendLayout()
        Me.pnlStat.SuspendLayout()
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStat.SuspendLayout()
        Me.tlpVariable.SuspendLayout()
        CType(Me.exbDependent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbDependent.SuspendLayout()
        CType(Me.lvwIndependent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkPlot)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label1)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.txtModel)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'chkPlot
        '
        resources.ApplyResources(Me.chkPlot, "chkPlot")
        Me.chkPlot.BackColor = System.Drawing.Color.Transparent
        Me.chkPlot.Name = "chkPlot"
        Me.chkPlot.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'txtModel
        '
        resources.ApplyResources(Me.txtModel, "txtModel")
        Me.txtModel.Name = "txtModel"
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
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.cboDependent)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'cboDependent
        '
        resources.ApplyResources(Me.cboDependent, "cboDependent")
        Me.cboDependent.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.cboDependent.Name = "cboDependent"
        Me.cboDependent.ShowOverflowIndicator = True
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
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl1
        resources.ApplyResources(UltraExplorerBarItem1, "UltraExplorerBarItem1")
        UltraExplorerBarItem1.ForceApplyResources = ""
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1})
        UltraExplorerBarGroup1.Key = "Test"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        Me.exbTest.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.exbTest.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbTest.GroupSettings.AppearancesSmall.Appearance = Appearance1
        Me.exbTest.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbTest.GroupSettings.HeaderButtonStyle = CType(24, Infragistics.Win.UIElementButtonStyle)
        Me.exbTest.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exbTest.Name = "exbTest"
        Me.exbTest.ShowDefaultContextMenu = False
        Me.exbTest.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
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
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbStat.GroupSettings.AppearancesSmall.Appearance = Appearance2
        Me.exbStat.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbStat.GroupSettings.HeaderButtonStyle = CType(24, Infragistics.Win.UIElementButtonStyle)
        Me.exbStat.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exbStat.Name = "exbStat"
        Me.exbStat.ShowDefaultContextMenu = False
        Me.exbStat.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.exbStat.TabStop = False
        '
        'tlpVariable
        '
        resources.ApplyResources(Me.tlpVariable, "tlpVariable")
        Me.tlpVariable.Controls.Add(Me.exbDependent, 0, 0)
        Me.tlpVariable.Controls.Add(Me.lvwIndependent, 0, 1)
        Me.tlpVariable.Name = "tlpVariable"
        '
        'exbDependent
        '
        resources.ApplyResources(Appearance3, "Appearance3")
        Me.exbDependent.Appearance = Appearance3
        Me.exbDependent.Controls.Add(Me.UltraExplorerBarContainerControl2)
        resources.ApplyResources(Me.exbDependent, "exbDependent")
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup2.Key = "Dependent"
        UltraExplorerBarGroup2.Settings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup2.Settings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup2.Settings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup2.Settings.AllowItemUncheck = Infragistics.Win.DefaultableBoolean.[False]
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbDependent.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup2})
        Me.exbDependent.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDependent.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDependent.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbDependent.GroupSettings.AppearancesSmall.Appearance = Appearance5
        Me.exbDependent.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbDependent.GroupSettings.HeaderButtonStyle = CType(24, Infragistics.Win.UIElementButtonStyle)
        Me.exbDependent.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDependent.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exbDependent.Name = "exbDependent"
        Me.exbDependent.ShowDefaultContextMenu = False
        Me.exbDependent.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.exbDependent.TabStop = False
        '
        'lvwIndependent
        '
        resources.ApplyResources(Me.lvwIndependent, "lvwIndependent")
        Me.lvwIndependent.ItemSettings.HideSelection = False
        Me.lvwIndependent.MainColumn.Text = resources.GetString("lvwIndependent.MainColumn.Text")
        Me.lvwIndependent.Name = "lvwIndependent"
        Me.lvwIndependent.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwIndependent.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwIndependent.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwIndependent.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwIndependent.ViewSettingsDetails.AutoFitColumns = CType(2, Infragistics.Win.UltraWinListView.AutoFitColumns)
        Me.lvwIndependent.ViewSettingsDetails.FullRowSelect = True
        '
        'frmR_lm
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
        Me.Name = "frmR_lm"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl2.PerformLayout()
        CType(Me.cboDependent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbTest.ResumeLayout(False)
        Me.pnlStat.ResumeLayout(False)
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbStat.ResumeLayout(False)
        Me.tlpVariable.ResumeLayout(False)
        CType(Me.exbDependent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbDependent.ResumeLayout(False)
        CType(Me.lvwIndependent, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lvwIndependent As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents exbDependent As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents cboDependent As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents chkPlot As System.Windows.Forms.CheckBox

End Class
