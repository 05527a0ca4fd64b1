<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParametricOneZTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametricOneZTest))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpData1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblMean = New System.Windows.Forms.Label()
        Me.lblSampleSize = New System.Windows.Forms.Label()
        Me.txtSampleMean = New C1.Win.C1Input.C1NumericEdit()
        Me.txtSampleSize = New C1.Win.C1Input.C1NumericEdit()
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
        Me.chkLongOutput = New System.Windows.Forms.CheckBox()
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboHypothesisType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.txtHypStdDeviation = New C1.Win.C1Input.C1NumericEdit()
        Me.txtHypMean = New C1.Win.C1Input.C1NumericEdit()
        Me.lblStdDeviation = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblHypMean = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCI = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCL = New System.Windows.Forms.Label()
        Me.exbData = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        CType(Me.grpData1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpData1.SuspendLayout()
        CType(Me.txtSampleMean, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSampleSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpOption.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tbpOptions.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboHypothesisType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHypStdDeviation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHypMean, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbData.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.lvwVariables)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'lvwVariables
        '
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.ItemSettings.HideSelection = False
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.grpData1)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'grpData1
        '
        Me.grpData1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2007Custom
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Appearance1.BackColor2 = System.Drawing.Color.Transparent
        Me.grpData1.ContentAreaAppearance = Appearance1
        Me.grpData1.Controls.Add(Me.lblMean)
        Me.grpData1.Controls.Add(Me.lblSampleSize)
        Me.grpData1.Controls.Add(Me.txtSampleMean)
        Me.grpData1.Controls.Add(Me.txtSampleSize)
        resources.ApplyResources(Me.grpData1, "grpData1")
        Me.grpData1.Name = "grpData1"
        Me.grpData1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'lblMean
        '
        resources.ApplyResources(Me.lblMean, "lblMean")
        Me.lblMean.Name = "lblMean"
        '
        'lblSampleSize
        '
        resources.ApplyResources(Me.lblSampleSize, "lblSampleSize")
        Me.lblSampleSize.Name = "lblSampleSize"
        '
        'txtSampleMean
        '
        Me.txtSampleMean.AutoOpen = False
        resources.ApplyResources(Me.txtSampleMean, "txtSampleMean")
        Me.txtSampleMean.ErrorInfo.ErrorMessageCaption = resources.GetString("txtSampleMean.ErrorInfo.ErrorMessageCaption")
        Me.txtSampleMean.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtSampleMean.Name = "txtSampleMean"
        '
        'txtSampleSize
        '
        Me.txtSampleSize.AutoOpen = False
        resources.ApplyResources(Me.txtSampleSize, "txtSampleSize")
        Me.txtSampleSize.ErrorInfo.ErrorMessageCaption = resources.GetString("txtSampleSize.ErrorInfo.ErrorMessageCaption")
        Me.txtSampleSize.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtSampleSize.Name = "txtSampleSize"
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
        Me.GroupBox1.Controls.Add(Me.chkLongOutput)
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
        'chkLongOutput
        '
        resources.ApplyResources(Me.chkLongOutput, "chkLongOutput")
        Me.chkLongOutput.Name = "chkLongOutput"
        Me.chkLongOutput.UseVisualStyleBackColor = True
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
        Me.tbpOptions.Controls.Add(Me.GroupBox2)
        Me.tbpOptions.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.tbpOptions, "tbpOptions")
        Me.tbpOptions.Name = "tbpOptions"
        Me.tbpOptions.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboHypothesisType)
        Me.GroupBox2.Controls.Add(Me.txtHypStdDeviation)
        Me.GroupBox2.Controls.Add(Me.txtHypMean)
        Me.GroupBox2.Controls.Add(Me.lblStdDeviation)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblHypMean)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'cboHypothesisType
        '
        Me.cboHypothesisType.DropDownListWidth = 100
        Me.cboHypothesisType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboHypothesisType, "cboHypothesisType")
        Me.cboHypothesisType.Name = "cboHypothesisType"
        Me.cboHypothesisType.ShowOverflowIndicator = True
        '
        'txtHypStdDeviation
        '
        Me.txtHypStdDeviation.AutoOpen = False
        resources.ApplyResources(Me.txtHypStdDeviation, "txtHypStdDeviation")
        Me.txtHypStdDeviation.ErrorInfo.ErrorMessageCaption = resources.GetString("txtHypStdDeviation.ErrorInfo.ErrorMessageCaption")
        Me.txtHypStdDeviation.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtHypStdDeviation.Name = "txtHypStdDeviation"
        '
        'txtHypMean
        '
        Me.txtHypMean.AutoOpen = False
        resources.ApplyResources(Me.txtHypMean, "txtHypMean")
        Me.txtHypMean.ErrorInfo.ErrorMessageCaption = resources.GetString("txtHypMean.ErrorInfo.ErrorMessageCaption")
        Me.txtHypMean.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtHypMean.Name = "txtHypMean"
        '
        'lblStdDeviation
        '
        resources.ApplyResources(Me.lblStdDeviation, "lblStdDeviation")
        Me.lblStdDeviation.Name = "lblStdDeviation"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'lblHypMean
        '
        resources.ApplyResources(Me.lblHypMean, "lblHypMean")
        Me.lblHypMean.Name = "lblHypMean"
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
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl3)
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup1.Key = "Column"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl3
        UltraExplorerBarGroup2.Key = "Data"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbData.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Me.exbData.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Office2007Custom
        resources.ApplyResources(Me.exbData, "exbData")
        Me.exbData.Name = "exbData"
        Me.exbData.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.exbData.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'frmParametricOneZTest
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
        Me.Name = "frmParametricOneZTest"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        CType(Me.grpData1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpData1.ResumeLayout(False)
        Me.grpData1.PerformLayout()
        CType(Me.txtSampleMean, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSampleSize, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cboHypothesisType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHypStdDeviation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHypMean, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblMean As System.Windows.Forms.Label
    Friend WithEvents lblSampleSize As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHypMean As System.Windows.Forms.Label
    Friend WithEvents lblStdDeviation As System.Windows.Forms.Label
    Friend WithEvents lblCL As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtHypStdDeviation As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtCI As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtHypMean As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtSampleMean As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtSampleSize As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents chkLongOutput As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpOption As System.Windows.Forms.GroupBox
    Friend WithEvents chkOrientation As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeMissingValue As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBoxPlot As System.Windows.Forms.CheckBox
    Friend WithEvents chkHistogramCurve As System.Windows.Forms.CheckBox
    Friend WithEvents chkHistogram As System.Windows.Forms.CheckBox
    Friend WithEvents exbData As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents grpData1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboHypothesisType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
