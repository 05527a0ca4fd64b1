<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNonParametricRhoS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonParametricRhoS))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwData2 = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.lvwData1 = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpFactor = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboLevel2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboLevel1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboFactor = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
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
        Me.tbpOptions = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboAlternativeHypothesis = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCI = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCL = New System.Windows.Forms.Label()
        Me.exbData = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.lvwData2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwData1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.grpFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFactor.SuspendLayout()
        CType(Me.cboLevel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLevel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbpOptions.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboAlternativeHypothesis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbData.SuspendLayout()
        Me.SuspendLayout()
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
        Me.lvwData2.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
        Me.lvwData2.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwData2.ViewSettingsDetails.FullRowSelect = True
        '
        'lvwData1
        '
        resources.ApplyResources(Me.lvwData1, "lvwData1")
        Me.lvwData1.ItemSettings.HideSelection = False
        Me.lvwData1.MainColumn.Text = resources.GetString("lvwData1.MainColumn.Text")
        Me.lvwData1.Name = "lvwData1"
        Me.lvwData1.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
        Me.lvwData1.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwData1.ViewSettingsDetails.FullRowSelect = True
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
        Me.grpFactor.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.grpFactor.ContentAreaAppearance = Appearance1
        Me.grpFactor.Controls.Add(Me.cboLevel2)
        Me.grpFactor.Controls.Add(Me.cboLevel1)
        Me.grpFactor.Controls.Add(Me.cboFactor)
        resources.ApplyResources(Me.grpFactor, "grpFactor")
        Me.grpFactor.Name = "grpFactor"
        Me.grpFactor.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cboLevel2
        '
        Me.cboLevel2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboLevel2, "cboLevel2")
        Me.cboLevel2.Name = "cboLevel2"
        '
        'cboLevel1
        '
        Me.cboLevel1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboLevel1, "cboLevel1")
        Me.cboLevel1.Name = "cboLevel1"
        '
        'cboFactor
        '
        resources.ApplyResources(Me.cboFactor, "cboFactor")
        Me.cboFactor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboFactor.Name = "cboFactor"
        '
        'lvwData
        '
        resources.ApplyResources(Me.lvwData, "lvwData")
        Me.lvwData.ItemSettings.HideSelection = False
        Me.lvwData.MainColumn.Text = resources.GetString("lvwData.MainColumn.Text")
        Me.lvwData.Name = "lvwData"
        Me.lvwData.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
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
        Me.GroupBox2.Controls.Add(Me.cboAlternativeHypothesis)
        Me.GroupBox2.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'cboAlternativeHypothesis
        '
        Me.cboAlternativeHypothesis.DropDownListWidth = 100
        Me.cboAlternativeHypothesis.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboAlternativeHypothesis, "cboAlternativeHypothesis")
        Me.cboAlternativeHypothesis.Name = "cboAlternativeHypothesis"
        Me.cboAlternativeHypothesis.ShowOverflowIndicator = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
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
        Me.txtCI.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ShowMessageBox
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
        Me.exbData.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ListView
        resources.ApplyResources(Me.exbData, "exbData")
        Me.exbData.Name = "exbData"
        Me.exbData.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.exbData.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'frmNonParametricRhoS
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
        Me.Name = "frmNonParametricRhoS"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.lvwData2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwData1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        CType(Me.grpFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFactor.ResumeLayout(False)
        Me.grpFactor.PerformLayout()
        CType(Me.cboLevel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLevel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tbpReport.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbpOptions.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cboAlternativeHypothesis, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents exbData As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCI As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCL As System.Windows.Forms.Label
    Friend WithEvents lvwData2 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents lvwData1 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents lvwData As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents grpFactor As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboLevel2 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboLevel1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboFactor As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboAlternativeHypothesis As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
