<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSummaryTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSummaryTable))
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwColumn = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.lvwRow = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.lvwLayer = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwSummary = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tabOptions = New System.Windows.Forms.TabControl()
        Me.tbpReport = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblNumericFormat = New System.Windows.Forms.Label()
        Me.txtNumericFormat = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboGrid = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkTotalPercents = New System.Windows.Forms.CheckBox()
        Me.chkColumnPercents = New System.Windows.Forms.CheckBox()
        Me.chkRowPercents = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkCellContribution = New System.Windows.Forms.CheckBox()
        Me.chkStdResidual = New System.Windows.Forms.CheckBox()
        Me.chkResidual = New System.Windows.Forms.CheckBox()
        Me.chkExpectedCount = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lstStatistics = New System.Windows.Forms.CheckedListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpOption = New System.Windows.Forms.GroupBox()
        Me.chkDataLabel = New System.Windows.Forms.CheckBox()
        Me.chkToolTip = New System.Windows.Forms.CheckBox()
        Me.grpChartValue = New System.Windows.Forms.GroupBox()
        Me.optDataTotalPercent = New System.Windows.Forms.RadioButton()
        Me.optDataColPercent = New System.Windows.Forms.RadioButton()
        Me.optDataRowPercent = New System.Windows.Forms.RadioButton()
        Me.optDataCount = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optChartLine = New System.Windows.Forms.RadioButton()
        Me.optChartBar = New System.Windows.Forms.RadioButton()
        Me.optChartNone = New System.Windows.Forms.RadioButton()
        Me.exbData = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.lvwColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwLayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.lvwSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpOption.SuspendLayout()
        Me.grpChartValue.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbData.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.lvwColumn)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.lvwRow)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.lvwLayer)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'lvwColumn
        '
        resources.ApplyResources(Me.lvwColumn, "lvwColumn")
        Me.lvwColumn.ItemSettings.HideSelection = False
        Me.lvwColumn.MainColumn.Text = resources.GetString("lvwColumn.MainColumn.Text")
        Me.lvwColumn.Name = "lvwColumn"
        Me.lvwColumn.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwColumn.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwColumn.ViewSettingsDetails.FullRowSelect = True
        '
        'lvwRow
        '
        resources.ApplyResources(Me.lvwRow, "lvwRow")
        Me.lvwRow.ItemSettings.HideSelection = False
        Me.lvwRow.MainColumn.Text = resources.GetString("lvwRow.MainColumn.Text")
        Me.lvwRow.Name = "lvwRow"
        Me.lvwRow.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwRow.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwRow.ViewSettingsDetails.FullRowSelect = True
        '
        'lvwLayer
        '
        resources.ApplyResources(Me.lvwLayer, "lvwLayer")
        Me.lvwLayer.ItemSettings.HideSelection = False
        Me.lvwLayer.MainColumn.Text = resources.GetString("lvwLayer.MainColumn.Text")
        Me.lvwLayer.Name = "lvwLayer"
        Me.lvwLayer.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwLayer.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwLayer.ViewSettingsDetails.FullRowSelect = True
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.lvwSummary)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'lvwSummary
        '
        resources.ApplyResources(Me.lvwSummary, "lvwSummary")
        Me.lvwSummary.ItemSettings.HideSelection = False
        Me.lvwSummary.MainColumn.Text = resources.GetString("lvwSummary.MainColumn.Text")
        Me.lvwSummary.Name = "lvwSummary"
        Me.lvwSummary.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwSummary.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwSummary.ViewSettingsDetails.FullRowSelect = True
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
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tbpReport)
        Me.tabOptions.Controls.Add(Me.TabPage1)
        Me.tabOptions.Controls.Add(Me.TabPage5)
        Me.tabOptions.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.TabStop = False
        '
        'tbpReport
        '
        Me.tbpReport.Controls.Add(Me.GroupBox4)
        Me.tbpReport.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tbpReport, "tbpReport")
        Me.tbpReport.Name = "tbpReport"
        Me.tbpReport.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblNumericFormat)
        Me.GroupBox4.Controls.Add(Me.txtNumericFormat)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'lblNumericFormat
        '
        resources.ApplyResources(Me.lblNumericFormat, "lblNumericFormat")
        Me.lblNumericFormat.Name = "lblNumericFormat"
        '
        'txtNumericFormat
        '
        resources.ApplyResources(Me.txtNumericFormat, "txtNumericFormat")
        Me.txtNumericFormat.Name = "txtNumericFormat"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboGrid)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboReport)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboGrid
        '
        Me.cboGrid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrid.FormattingEnabled = True
        resources.ApplyResources(Me.cboGrid, "cboGrid")
        Me.cboGrid.Name = "cboGrid"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cboReport
        '
        Me.cboReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReport.FormattingEnabled = True
        resources.ApplyResources(Me.cboReport, "cboReport")
        Me.cboReport.Name = "cboReport"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkTotalPercents)
        Me.GroupBox5.Controls.Add(Me.chkColumnPercents)
        Me.GroupBox5.Controls.Add(Me.chkRowPercents)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'chkTotalPercents
        '
        resources.ApplyResources(Me.chkTotalPercents, "chkTotalPercents")
        Me.chkTotalPercents.Name = "chkTotalPercents"
        Me.chkTotalPercents.UseVisualStyleBackColor = True
        '
        'chkColumnPercents
        '
        resources.ApplyResources(Me.chkColumnPercents, "chkColumnPercents")
        Me.chkColumnPercents.Name = "chkColumnPercents"
        Me.chkColumnPercents.UseVisualStyleBackColor = True
        '
        'chkRowPercents
        '
        resources.ApplyResources(Me.chkRowPercents, "chkRowPercents")
        Me.chkRowPercents.Name = "chkRowPercents"
        Me.chkRowPercents.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkCellContribution)
        Me.GroupBox6.Controls.Add(Me.chkStdResidual)
        Me.GroupBox6.Controls.Add(Me.chkResidual)
        Me.GroupBox6.Controls.Add(Me.chkExpectedCount)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'chkCellContribution
        '
        resources.ApplyResources(Me.chkCellContribution, "chkCellContribution")
        Me.chkCellContribution.Name = "chkCellContribution"
        Me.chkCellContribution.UseVisualStyleBackColor = True
        '
        'chkStdResidual
        '
        resources.ApplyResources(Me.chkStdResidual, "chkStdResidual")
        Me.chkStdResidual.Name = "chkStdResidual"
        Me.chkStdResidual.UseVisualStyleBackColor = True
        '
        'chkResidual
        '
        resources.ApplyResources(Me.chkResidual, "chkResidual")
        Me.chkResidual.Name = "chkResidual"
        Me.chkResidual.UseVisualStyleBackColor = True
        '
        'chkExpectedCount
        '
        resources.ApplyResources(Me.chkExpectedCount, "chkExpectedCount")
        Me.chkExpectedCount.Name = "chkExpectedCount"
        Me.chkExpectedCount.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lstStatistics)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'lstStatistics
        '
        Me.lstStatistics.CheckOnClick = True
        resources.ApplyResources(Me.lstStatistics, "lstStatistics")
        Me.lstStatistics.FormattingEnabled = True
        Me.lstStatistics.Name = "lstStatistics"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpOption)
        Me.TabPage2.Controls.Add(Me.grpChartValue)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpOption
        '
        Me.grpOption.Controls.Add(Me.chkDataLabel)
        Me.grpOption.Controls.Add(Me.chkToolTip)
        resources.ApplyResources(Me.grpOption, "grpOption")
        Me.grpOption.Name = "grpOption"
        Me.grpOption.TabStop = False
        '
        'chkDataLabel
        '
        Me.chkDataLabel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkDataLabel, "chkDataLabel")
        Me.chkDataLabel.Name = "chkDataLabel"
        Me.chkDataLabel.UseVisualStyleBackColor = False
        '
        'chkToolTip
        '
        Me.chkToolTip.BackColor = System.Drawing.Color.Transparent
        Me.chkToolTip.Checked = True
        Me.chkToolTip.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkToolTip, "chkToolTip")
        Me.chkToolTip.Name = "chkToolTip"
        Me.chkToolTip.UseVisualStyleBackColor = False
        '
        'grpChartValue
        '
        Me.grpChartValue.Controls.Add(Me.optDataTotalPercent)
        Me.grpChartValue.Controls.Add(Me.optDataColPercent)
        Me.grpChartValue.Controls.Add(Me.optDataRowPercent)
        Me.grpChartValue.Controls.Add(Me.optDataCount)
        resources.ApplyResources(Me.grpChartValue, "grpChartValue")
        Me.grpChartValue.Name = "grpChartValue"
        Me.grpChartValue.TabStop = False
        '
        'optDataTotalPercent
        '
        resources.ApplyResources(Me.optDataTotalPercent, "optDataTotalPercent")
        Me.optDataTotalPercent.Name = "optDataTotalPercent"
        Me.optDataTotalPercent.TabStop = True
        Me.optDataTotalPercent.UseVisualStyleBackColor = True
        '
        'optDataColPercent
        '
        resources.ApplyResources(Me.optDataColPercent, "optDataColPercent")
        Me.optDataColPercent.Name = "optDataColPercent"
        Me.optDataColPercent.TabStop = True
        Me.optDataColPercent.UseVisualStyleBackColor = True
        '
        'optDataRowPercent
        '
        resources.ApplyResources(Me.optDataRowPercent, "optDataRowPercent")
        Me.optDataRowPercent.Name = "optDataRowPercent"
        Me.optDataRowPercent.TabStop = True
        Me.optDataRowPercent.UseVisualStyleBackColor = True
        '
        'optDataCount
        '
        Me.optDataCount.Checked = True
        resources.ApplyResources(Me.optDataCount, "optDataCount")
        Me.optDataCount.Name = "optDataCount"
        Me.optDataCount.TabStop = True
        Me.optDataCount.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optChartLine)
        Me.GroupBox2.Controls.Add(Me.optChartBar)
        Me.GroupBox2.Controls.Add(Me.optChartNone)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'optChartLine
        '
        resources.ApplyResources(Me.optChartLine, "optChartLine")
        Me.optChartLine.Name = "optChartLine"
        Me.optChartLine.TabStop = True
        Me.optChartLine.UseVisualStyleBackColor = True
        '
        'optChartBar
        '
        resources.ApplyResources(Me.optChartBar, "optChartBar")
        Me.optChartBar.Name = "optChartBar"
        Me.optChartBar.TabStop = True
        Me.optChartBar.UseVisualStyleBackColor = True
        '
        'optChartNone
        '
        Me.optChartNone.Checked = True
        resources.ApplyResources(Me.optChartNone, "optChartNone")
        Me.optChartNone.Name = "optChartNone"
        Me.optChartNone.TabStop = True
        Me.optChartNone.UseVisualStyleBackColor = True
        '
        'exbData
        '
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl2)
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup1.Key = "Column"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup2.Key = "Factor"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbData.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Me.exbData.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        resources.ApplyResources(Me.exbData, "exbData")
        Me.exbData.Name = "exbData"
        Me.exbData.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.exbData.TabStop = False
        Me.exbData.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'frmSummaryTable
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.exbData)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSummaryTable"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.lvwColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwLayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        CType(Me.lvwSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tbpReport.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.grpOption.ResumeLayout(False)
        Me.grpChartValue.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tbpReport As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTotalPercents As System.Windows.Forms.CheckBox
    Friend WithEvents chkColumnPercents As System.Windows.Forms.CheckBox
    Friend WithEvents chkRowPercents As System.Windows.Forms.CheckBox
    Friend WithEvents chkResidual As System.Windows.Forms.CheckBox
    Friend WithEvents chkExpectedCount As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents lvwRow As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents lvwLayer As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents lvwSummary As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents exbData As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents lvwColumn As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optChartLine As System.Windows.Forms.RadioButton
    Friend WithEvents optChartBar As System.Windows.Forms.RadioButton
    Friend WithEvents optChartNone As System.Windows.Forms.RadioButton
    Friend WithEvents grpOption As System.Windows.Forms.GroupBox
    Friend WithEvents chkToolTip As System.Windows.Forms.CheckBox
    Friend WithEvents chkDataLabel As System.Windows.Forms.CheckBox
    Friend WithEvents grpChartValue As System.Windows.Forms.GroupBox
    Friend WithEvents optDataColPercent As System.Windows.Forms.RadioButton
    Friend WithEvents optDataRowPercent As System.Windows.Forms.RadioButton
    Friend WithEvents optDataCount As System.Windows.Forms.RadioButton
    Friend WithEvents optDataTotalPercent As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents lstStatistics As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkCellContribution As System.Windows.Forms.CheckBox
    Friend WithEvents chkStdResidual As System.Windows.Forms.CheckBox
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
