<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_anova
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_anova))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtCI = New Syncfusion.Windows.Forms.Tools.DoubleTextBox()
        Me.chkBoxPlot = New System.Windows.Forms.CheckBox()
        Me.chkPlot = New System.Windows.Forms.CheckBox()
        Me.chkDescriptives = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.excPostHoc = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkGrandMean = New System.Windows.Forms.CheckBox()
        Me.chkUmbrellaWilliams = New System.Windows.Forms.CheckBox()
        Me.chkMarcus = New System.Windows.Forms.CheckBox()
        Me.chkChangepoint = New System.Windows.Forms.CheckBox()
        Me.chkSequen = New System.Windows.Forms.CheckBox()
        Me.chkWilliams = New System.Windows.Forms.CheckBox()
        Me.chkAVE = New System.Windows.Forms.CheckBox()
        Me.chkDunnett = New System.Windows.Forms.CheckBox()
        Me.chkMcDermott = New System.Windows.Forms.CheckBox()
        Me.chkTukey = New System.Windows.Forms.CheckBox()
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
        Me.lvwGroup = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.excPostHoc.SuspendLayout()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbTest.SuspendLayout()
        Me.pnlStat.SuspendLayout()
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStat.SuspendLayout()
        Me.tlpVariable.SuspendLayout()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.txtCI)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkBoxPlot)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkPlot)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkDescriptives)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label3)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label1)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.txtModel)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'txtCI
        '
        Me.txtCI.AllowNull = True
        Me.txtCI.BackGroundColor = System.Drawing.SystemColors.Window
        Me.txtCI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCI.DoubleValue = 0.95R
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.MaxValue = 1.0R
        Me.txtCI.MinValue = 0.0R
        Me.txtCI.Name = "txtCI"
        Me.txtCI.NullString = ""
        '
        'chkBoxPlot
        '
        resources.ApplyResources(Me.chkBoxPlot, "chkBoxPlot")
        Me.chkBoxPlot.BackColor = System.Drawing.Color.Transparent
        Me.chkBoxPlot.Name = "chkBoxPlot"
        Me.chkBoxPlot.UseVisualStyleBackColor = False
        '
        'chkPlot
        '
        resources.ApplyResources(Me.chkPlot, "chkPlot")
        Me.chkPlot.BackColor = System.Drawing.Color.Transparent
        Me.chkPlot.Name = "chkPlot"
        Me.chkPlot.UseVisualStyleBackColor = False
        '
        'chkDescriptives
        '
        resources.ApplyResources(Me.chkDescriptives, "chkDescriptives")
        Me.chkDescriptives.BackColor = System.Drawing.Color.Transparent
        Me.chkDescriptives.Checked = True
        Me.chkDescriptives.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDescriptives.Name = "chkDescriptives"
        Me.chkDescriptives.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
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
        'excPostHoc
        '
        Me.excPostHoc.Controls.Add(Me.chkGrandMean)
        Me.excPostHoc.Controls.Add(Me.chkUmbrellaWilliams)
        Me.excPostHoc.Controls.Add(Me.chkMarcus)
        Me.excPostHoc.Controls.Add(Me.chkChangepoint)
        Me.excPostHoc.Controls.Add(Me.chkSequen)
        Me.excPostHoc.Controls.Add(Me.chkWilliams)
        Me.excPostHoc.Controls.Add(Me.chkAVE)
        Me.excPostHoc.Controls.Add(Me.chkDunnett)
        Me.excPostHoc.Controls.Add(Me.chkMcDermott)
        Me.excPostHoc.Controls.Add(Me.chkTukey)
        resources.ApplyResources(Me.excPostHoc, "excPostHoc")
        Me.excPostHoc.Name = "excPostHoc"
        '
        'chkGrandMean
        '
        resources.ApplyResources(Me.chkGrandMean, "chkGrandMean")
        Me.chkGrandMean.BackColor = System.Drawing.Color.Transparent
        Me.chkGrandMean.Name = "chkGrandMean"
        Me.chkGrandMean.UseVisualStyleBackColor = False
        '
        'chkUmbrellaWilliams
        '
        resources.ApplyResources(Me.chkUmbrellaWilliams, "chkUmbrellaWilliams")
        Me.chkUmbrellaWilliams.BackColor = System.Drawing.Color.Transparent
        Me.chkUmbrellaWilliams.Name = "chkUmbrellaWilliams"
        Me.chkUmbrellaWilliams.UseVisualStyleBackColor = False
        '
        'chkMarcus
        '
        resources.ApplyResources(Me.chkMarcus, "chkMarcus")
        Me.chkMarcus.BackColor = System.Drawing.Color.Transparent
        Me.chkMarcus.Name = "chkMarcus"
        Me.chkMarcus.UseVisualStyleBackColor = False
        '
        'chkChangepoint
        '
        resources.ApplyResources(Me.chkChangepoint, "chkChangepoint")
        Me.chkChangepoint.BackColor = System.Drawing.Color.Transparent
        Me.chkChangepoint.Name = "chkChangepoint"
        Me.chkChangepoint.UseVisualStyleBackColor = False
        '
        'chkSequen
        '
        resources.ApplyResources(Me.chkSequen, "chkSequen")
        Me.chkSequen.BackColor = System.Drawing.Color.Transparent
        Me.chkSequen.Name = "chkSequen"
        Me.chkSequen.UseVisualStyleBackColor = False
        '
        'chkWilliams
        '
        resources.ApplyResources(Me.chkWilliams, "chkWilliams")
        Me.chkWilliams.BackColor = System.Drawing.Color.Transparent
        Me.chkWilliams.Name = "chkWilliams"
        Me.chkWilliams.UseVisualStyleBackColor = False
        '
        'chkAVE
        '
        resources.ApplyResources(Me.chkAVE, "chkAVE")
        Me.chkAVE.BackColor = System.Drawing.Color.Transparent
        Me.chkAVE.Name = "chkAVE"
        Me.chkAVE.UseVisualStyleBackColor = False
        '
        'chkDunnett
        '
        resources.ApplyResources(Me.chkDunnett, "chkDunnett")
        Me.chkDunnett.BackColor = System.Drawing.Color.Transparent
        Me.chkDunnett.Name = "chkDunnett"
        Me.chkDunnett.UseVisualStyleBackColor = False
        '
        'chkMcDermott
        '
        resources.ApplyResources(Me.chkMcDermott, "chkMcDermott")
        Me.chkMcDermott.BackColor = System.Drawing.Color.Transparent
        Me.chkMcDermott.Name = "chkMcDermott"
        Me.chkMcDermott.UseVisualStyleBackColor = False
        '
        'chkTukey
        '
        resources.ApplyResources(Me.chkTukey, "chkTukey")
        Me.chkTukey.BackColor = System.Drawing.Color.Transparent
        Me.chkTukey.Name = "chkTukey"
        Me.chkTukey.UseVisualStyleBackColor = False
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
        Me.exbTest.Controls.Add(Me.excPostHoc)
        resources.ApplyResources(Me.exbTest, "exbTest")
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl1
        resources.ApplyResources(UltraExplorerBarItem3, "UltraExplorerBarItem3")
        UltraExplorerBarItem3.ForceApplyResources = ""
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem3})
        UltraExplorerBarGroup2.Key = "Stat"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        UltraExplorerBarGroup3.Container = Me.excPostHoc
        UltraExplorerBarGroup3.Key = "PostHoc"
        resources.ApplyResources(UltraExplorerBarGroup3, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup3.ForceApplyResources = ""
        Me.exbTest.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup2, UltraExplorerBarGroup3})
        Me.exbTest.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbTest.GroupSettings.AppearancesSmall.Appearance = Appearance2
        Me.exbTest.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.exbTest.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.exbTest.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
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
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbStat.GroupSettings.AppearancesSmall.Appearance = Appearance1
        Me.exbStat.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.exbStat.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.exbStat.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exbStat.Name = "exbStat"
        Me.exbStat.ShowDefaultContextMenu = False
        Me.exbStat.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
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
        'frmR_anova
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
        Me.Name = "frmR_anova"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.excPostHoc.ResumeLayout(False)
        Me.excPostHoc.PerformLayout()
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
        CType(Me.lvwGroup, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lvwGroup As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkMcDermott As System.Windows.Forms.CheckBox
    Friend WithEvents chkTukey As System.Windows.Forms.CheckBox
    Friend WithEvents chkDunnett As System.Windows.Forms.CheckBox
    Friend WithEvents chkAVE As System.Windows.Forms.CheckBox
    Friend WithEvents excPostHoc As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents chkGrandMean As System.Windows.Forms.CheckBox
    Friend WithEvents chkUmbrellaWilliams As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarcus As System.Windows.Forms.CheckBox
    Friend WithEvents chkChangepoint As System.Windows.Forms.CheckBox
    Friend WithEvents chkSequen As System.Windows.Forms.CheckBox
    Friend WithEvents chkWilliams As System.Windows.Forms.CheckBox
    Friend WithEvents chkDescriptives As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlot As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxPlot As System.Windows.Forms.CheckBox
    Friend WithEvents txtCI As Syncfusion.Windows.Forms.Tools.DoubleTextBox
End Class
