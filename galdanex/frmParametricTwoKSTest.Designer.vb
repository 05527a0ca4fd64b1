<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParametricTwoKSTest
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametricTwoKSTest))
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpFactor = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboLevel2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboLevel1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboFactor = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lvwData = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwData2 = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.lvwData1 = New Infragistics.Win.UltraWinListView.UltraListView()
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
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpOption = New System.Windows.Forms.GroupBox()
        Me.chkOrientation = New System.Windows.Forms.CheckBox()
        Me.chkExcludeMissingValue = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkBoxPlot = New System.Windows.Forms.CheckBox()
        Me.chkHistogramCurve = New System.Windows.Forms.CheckBox()
        Me.chkHistogram = New System.Windows.Forms.CheckBox()
        Me.tbpOptions = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCI = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCL = New System.Windows.Forms.Label()
        Me.exbData = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.grpFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFactor.SuspendLayout()
        CType(Me.cboLevel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLevel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.lvwData2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwData1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpOption.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tbpOptions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbData.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.grpFactor)
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.lvwData)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'grpFactor
        '
        Me.grpFactor.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.grpFactor.ContentAreaAppearance = Appearance1
        Me.grpFactor.Controls.Add(Me.cboLevel2)
        Me.grpFactor.Controls.Add(Me.cboLevel1)
        Me.grpFactor.Controls.Add(Me.cboFactor)
        resources.ApplyResources(Me.grpFactor, "grpFactor")
        Me.grpFactor.Name = "grpFactor"
        Me.grpFactor.ViewStyle = CType(4, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'cboLevel2
        '
        Me.cboLevel2.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        resources.ApplyResources(Me.cboLevel2, "cboLevel2")
        Me.cboLevel2.Name = "cboLevel2"
        Me.cboLevel2.ShowOverflowIndicator = True
        '
        'cboLevel1
        '
        Me.cboLevel1.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        resources.ApplyResources(Me.cboLevel1, "cboLevel1")
        Me.cboLevel1.Name = "cboLevel1"
        Me.cboLevel1.ShowOverflowIndicator = True
        '
        'cboFactor
        '
        resources.ApplyResources(Me.cboFactor, "cboFactor")
        Me.cboFactor.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.cboFactor.Name = "cboFactor"
        Me.cboFactor.ShowOverflowIndicator = True
        '
        'lvwData
        '
        resources.ApplyResources(Me.lvwData, "lvwData")
        Me.lvwData.ItemSettings.HideSelection = False
        Me.lvwData.MainColumn.Text = resources.GetString("lvwData.MainColumn.Text")
        Me.lvwData.Name = "lvwData"
        Me.lvwData.View = CType(0, Infragistics.Win.UltraWinListView.UltraListViewStyle)
        Me.lvwData.ViewSettingsDetails.AutoFitColumns = CType(2, Infragistics.Win.UltraWinListView.AutoFitColumns)
        Me.lvwData.ViewSettingsDetails.FullRowSelect = True
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.lvwData2)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.lvwData1)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'lvwData2
        '
        resources.ApplyResources(Me.lvwData2, "lvwData2")
        Me.lvwData2.ItemSettings.HideSelection = False
        Me.lvwData2.MainColumn.Text = resources.GetString("lvwData2.MainColumn.Text")
        Me.lvwData2.Name = "lvwData2"
        Me.lvwData2.View = CType(0, Infragistics.Win.UltraWinListView.UltraListViewStyle)
        Me.lvwData2.ViewSettingsDetails.AutoFitColumns = CType(2, Infragistics.Win.UltraWinListView.AutoFitColumns)
        Me.lvwData2.ViewSettingsDetails.FullRowSelect = True
        '
        'lvwData1
        '
        resources.ApplyResources(Me.lvwData1, "lvwData1")
        Me.lvwData1.ItemSettings.HideSelection = False
        Me.lvwData1.MainColumn.Text = resources.GetString("lvwData1.MainColumn.Text")
        Me.lvwData1.Name = "lvwData1"
        Me.lvwData1.View = CType(0, Infragistics.Win.UltraWinListView.UltraListViewStyle)
        Me.lvwData1.ViewSettingsDetails.AutoFitColumns = CType(2, Infragistics.Win.UltraWinListView.AutoFitColumns)
        Me.lvwData1.ViewSettingsDetails.FullRowSelect = True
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
        Me.tabOptions.Controls.Add(Me.TabPage2)
        Me.tabOptions.Controls.Add(Me.tbpOptions)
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
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpOption)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpOption
        '
        Me.grpOption.Controls.Add(Me.chkOrientation)
        Me.grpOption.Controls.Add(Me.chkExcludeMissingValue)
        resources.ApplyResources(Me.grpOption, "grpOption")
        Me.grpOption.Name = "grpOption"
        Me.grpOption.TabStop = False
        '
        'chkOrientation
        '
        Me.chkOrientation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkOrientation, "chkOrientation")
        Me.chkOrientation.Name = "chkOrientation"
        Me.chkOrientation.UseVisualStyleBackColor = False
        '
        'chkExcludeMissingValue
        '
        Me.chkExcludeMissingValue.BackColor = System.Drawing.Color.Transparent
        Me.chkExcludeMissingValue.Checked = True
        Me.chkExcludeMissingValue.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkExcludeMissingValue, "chkExcludeMissingValue")
        Me.chkExcludeMissingValue.Name = "chkExcludeMissingValue"
        Me.chkExcludeMissingValue.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkBoxPlot)
        Me.GroupBox6.Controls.Add(Me.chkHistogramCurve)
        Me.GroupBox6.Controls.Add(Me.chkHistogram)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'chkBoxPlot
        '
        resources.ApplyResources(Me.chkBoxPlot, "chkBoxPlot")
        Me.chkBoxPlot.Name = "chkBoxPlot"
        Me.chkBoxPlot.UseVisualStyleBackColor = True
        '
        'chkHistogramCurve
        '
        resources.ApplyResources(Me.chkHistogramCurve, "chkHistogramCurve")
        Me.chkHistogramCurve.Name = "chkHistogramCurve"
        Me.chkHistogramCurve.UseVisualStyleBackColor = True
        '
        'chkHistogram
        '
        resources.ApplyResources(Me.chkHistogram, "chkHistogram")
        Me.chkHistogram.Name = "chkHistogram"
        Me.chkHistogram.UseVisualStyleBackColor = True
        '
        'tbpOptions
        '
        Me.tbpOptions.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.tbpOptions, "tbpOptions")
        Me.tbpOptions.Name = "tbpOptions"
        Me.tbpOptions.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCI)
        Me.GroupBox3.Controls.Add(Me.lblCL)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtCI
        '
        Me.txtCI.AutoOpen = False
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.ErrorInfo.ErrorAction = CType(1, C1.Win.C1Input.ErrorActionEnum)
        Me.txtCI.ErrorInfo.ErrorMessageCaption = resources.GetString("txtCI.ErrorInfo.ErrorMessageCaption")
        Me.txtCI.ErrorInfo.ValueOnError = resources.GetObject("txtCI.ErrorInfo.ValueOnError")
        Me.txtCI.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtCI.Name = "txtCI"
        '
        'lblCL
        '
        resources.ApplyResources(Me.lblCL, "lblCL")
        Me.lblCL.Name = "lblCL"
        '
        'exbData
        '
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl2)
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup1.Key = "Factor"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup2.Key = "Column"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbData.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Me.exbData.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        resources.ApplyResources(Me.exbData, "exbData")
        Me.exbData.Name = "exbData"
        Me.exbData.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.exbData.ViewStyle = CType(5, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle)
        '
        'frmParametricTwoKSTest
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
        Me.Name = "frmParametricTwoKSTest"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        CType(Me.grpFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFactor.ResumeLayout(False)
        Me.grpFactor.PerformLayout()
        CType(Me.cboLevel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLevel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.lvwData2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwData1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tbpReport.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.grpOption.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.tbpOptions.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tbpReport As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tbpOptions As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCI As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblCL As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents exbData As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents lvwData2 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents lvwData1 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents grpFactor As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboLevel2 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboLevel1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboFactor As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lvwData As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpOption As System.Windows.Forms.GroupBox
    Friend WithEvents chkOrientation As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeMissingValue As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBoxPlot As System.Windows.Forms.CheckBox
    Friend WithEvents chkHistogramCurve As System.Windows.Forms.CheckBox
    Friend WithEvents chkHistogram As System.Windows.Forms.CheckBox
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
