<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTwoWayRanova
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTwoWayRanova))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cboHypothesisType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkMeanB = New System.Windows.Forms.CheckBox()
        Me.chkMeanA = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCI = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCL = New System.Windows.Forms.Label()
        Me.grpFactorB = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboFactorNonrepeated = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.grpFactorA = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboFactorRepeated = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lvwData = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpOption.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.cboHypothesisType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpFactorB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFactorB.SuspendLayout()
        CType(Me.cboFactorNonrepeated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpFactorA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFactorA.SuspendLayout()
        CType(Me.cboFactorRepeated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwData, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tbpReport)
        Me.tabOptions.Controls.Add(Me.TabPage2)
        Me.tabOptions.Controls.Add(Me.TabPage1)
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
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cboHypothesisType)
        Me.GroupBox7.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'cboHypothesisType
        '
        Me.cboHypothesisType.DropDownListWidth = 100
        Me.cboHypothesisType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboHypothesisType, "cboHypothesisType")
        Me.cboHypothesisType.Name = "cboHypothesisType"
        Me.cboHypothesisType.ShowOverflowIndicator = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkMeanB)
        Me.GroupBox2.Controls.Add(Me.chkMeanA)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkMeanB
        '
        resources.ApplyResources(Me.chkMeanB, "chkMeanB")
        Me.chkMeanB.Name = "chkMeanB"
        Me.chkMeanB.UseVisualStyleBackColor = True
        '
        'chkMeanA
        '
        resources.ApplyResources(Me.chkMeanA, "chkMeanA")
        Me.chkMeanA.Name = "chkMeanA"
        Me.chkMeanA.UseVisualStyleBackColor = True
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
        Me.txtCI.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.None
        Me.txtCI.ErrorInfo.ErrorMessageCaption = resources.GetString("txtCI.ErrorInfo.ErrorMessageCaption")
        Me.txtCI.ErrorInfo.ValueOnError = CType(resources.GetObject("txtCI.ErrorInfo.ValueOnError"), Object)
        Me.txtCI.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.txtCI.Name = "txtCI"
        '
        'lblCL
        '
        resources.ApplyResources(Me.lblCL, "lblCL")
        Me.lblCL.Name = "lblCL"
        '
        'grpFactorB
        '
        Me.grpFactorB.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2002Borderless
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.grpFactorB.ContentAreaAppearance = Appearance1
        Me.grpFactorB.Controls.Add(Me.cboFactorNonrepeated)
        resources.ApplyResources(Me.grpFactorB, "grpFactorB")
        Me.grpFactorB.Name = "grpFactorB"
        Me.grpFactorB.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cboFactorNonrepeated
        '
        resources.ApplyResources(Me.cboFactorNonrepeated, "cboFactorNonrepeated")
        Me.cboFactorNonrepeated.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboFactorNonrepeated.Name = "cboFactorNonrepeated"
        Me.cboFactorNonrepeated.ShowOverflowIndicator = True
        '
        'grpFactorA
        '
        Me.grpFactorA.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2002Borderless
        Appearance2.BackColor = System.Drawing.SystemColors.Control
        Me.grpFactorA.ContentAreaAppearance = Appearance2
        Me.grpFactorA.Controls.Add(Me.cboFactorRepeated)
        resources.ApplyResources(Me.grpFactorA, "grpFactorA")
        Me.grpFactorA.Name = "grpFactorA"
        Me.grpFactorA.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cboFactorRepeated
        '
        resources.ApplyResources(Me.cboFactorRepeated, "cboFactorRepeated")
        Me.cboFactorRepeated.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboFactorRepeated.Name = "cboFactorRepeated"
        Me.cboFactorRepeated.ShowOverflowIndicator = True
        '
        'lvwData
        '
        Me.lvwData.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwData, "lvwData")
        Me.lvwData.MainColumn.Text = resources.GetString("lvwData.MainColumn.Text")
        Me.lvwData.Name = "lvwData"
        Me.lvwData.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwData.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.HeaderAndItems
        Me.lvwData.ViewSettingsDetails.FullRowSelect = True
        '
        'frmTwoWayRanova
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.grpFactorB)
        Me.Controls.Add(Me.grpFactorA)
        Me.Controls.Add(Me.lvwData)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTwoWayRanova"
        Me.ShowInTaskbar = False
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
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.cboHypothesisType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpFactorB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFactorB.ResumeLayout(False)
        Me.grpFactorB.PerformLayout()
        CType(Me.cboFactorNonrepeated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpFactorA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFactorA.ResumeLayout(False)
        Me.grpFactorA.PerformLayout()
        CType(Me.cboFactorRepeated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwData, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCI As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblCL As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMeanB As System.Windows.Forms.CheckBox
    Friend WithEvents chkMeanA As System.Windows.Forms.CheckBox
    Friend WithEvents grpFactorB As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboFactorNonrepeated As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents grpFactorA As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboFactorRepeated As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lvwData As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpOption As System.Windows.Forms.GroupBox
    Friend WithEvents chkOrientation As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeMissingValue As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBoxPlot As System.Windows.Forms.CheckBox
    Friend WithEvents chkHistogramCurve As System.Windows.Forms.CheckBox
    Friend WithEvents chkHistogram As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cboHypothesisType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
