<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOneWayRanova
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
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOneWayRanova))
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpFactor = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboFactor = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lvwResponse = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwData = New Infragistics.Win.UltraWinListView.UltraListView()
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
        Me.exbData = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.grpFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFactor.SuspendLayout()
        CType(Me.cboFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwResponse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.lvwData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpOption.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbData.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.grpFactor)
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.lvwResponse)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'grpFactor
        '
        Me.grpFactor.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSliding
        Appearance6.BackColor = System.Drawing.SystemColors.Control
        Me.grpFactor.ContentAreaAppearance = Appearance6
        Me.grpFactor.Controls.Add(Me.cboFactor)
        resources.ApplyResources(Me.grpFactor, "grpFactor")
        Me.grpFactor.Name = "grpFactor"
        Me.grpFactor.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboFactor
        '
        resources.ApplyResources(Me.cboFactor, "cboFactor")
        Me.cboFactor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboFactor.Name = "cboFactor"
        Me.cboFactor.ShowOverflowIndicator = True
        '
        'lvwResponse
        '
        resources.ApplyResources(Me.lvwResponse, "lvwResponse")
        Me.lvwResponse.ItemSettings.HideSelection = False
        Me.lvwResponse.MainColumn.Text = resources.GetString("lvwResponse.MainColumn.Text")
        Me.lvwResponse.Name = "lvwResponse"
        Me.lvwResponse.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwResponse.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwResponse.ViewSettingsDetails.FullRowSelect = True
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.lvwData)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'lvwData
        '
        resources.ApplyResources(Me.lvwData, "lvwData")
        Me.lvwData.ItemSettings.HideSelection = False
        Me.lvwData.MainColumn.Text = resources.GetString("lvwData.MainColumn.Text")
        Me.lvwData.Name = "lvwData"
        Me.lvwData.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwData.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwData.ViewSettingsDetails.FullRowSelect = True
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
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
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
        'exbData
        '
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl1)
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
        Me.exbData.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        resources.ApplyResources(Me.exbData, "exbData")
        Me.exbData.Name = "exbData"
        Me.exbData.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.exbData.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Outlook2000
        '
        'frmOneWayRanova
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
        Me.Name = "frmOneWayRanova"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        CType(Me.grpFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFactor.ResumeLayout(False)
        Me.grpFactor.PerformLayout()
        CType(Me.cboFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwResponse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.lvwData, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpOption As System.Windows.Forms.GroupBox
    Friend WithEvents chkOrientation As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeMissingValue As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBoxPlot As System.Windows.Forms.CheckBox
    Friend WithEvents chkHistogramCurve As System.Windows.Forms.CheckBox
    Friend WithEvents chkHistogram As System.Windows.Forms.CheckBox
    Friend WithEvents exbData As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents grpFactor As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboFactor As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lvwResponse As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents lvwData As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
