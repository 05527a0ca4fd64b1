<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_glm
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_glm))
    Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
    Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
    Me.cboVariance = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
    Me.cboLink = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
    Me.cboFamily = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtModel = New System.Windows.Forms.TextBox()
    Me.UltraExplorerBarContainerControl4 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
    Me.chkPlot = New System.Windows.Forms.CheckBox()
    Me.chkPrintIteration = New System.Windows.Forms.CheckBox()
    Me.chkOmitNA = New System.Windows.Forms.CheckBox()
    Me.txtTolerance = New Syncfusion.Windows.Forms.Tools.DoubleTextBox()
    Me.txtMaxIteration = New Syncfusion.Windows.Forms.Tools.DoubleTextBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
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
    CType(Me.cboVariance, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.cboLink, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.cboFamily, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UltraExplorerBarContainerControl4.SuspendLayout()
    CType(Me.txtTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtMaxIteration, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.UltraExplorerBarContainerControl1.Controls.Add(Me.cboVariance)
    Me.UltraExplorerBarContainerControl1.Controls.Add(Me.cboLink)
    Me.UltraExplorerBarContainerControl1.Controls.Add(Me.cboFamily)
    Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label5)
    Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label4)
    Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label3)
    Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label1)
    Me.UltraExplorerBarContainerControl1.Controls.Add(Me.txtModel)
    resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
    Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
    '
    'cboVariance
    '
    Me.cboVariance.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
    resources.ApplyResources(Me.cboVariance, "cboVariance")
    Me.cboVariance.Name = "cboVariance"
    '
    'cboLink
    '
    Me.cboLink.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
    resources.ApplyResources(Me.cboLink, "cboLink")
    Me.cboLink.Name = "cboLink"
    '
    'cboFamily
    '
    Me.cboFamily.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
    resources.ApplyResources(Me.cboFamily, "cboFamily")
    Me.cboFamily.Name = "cboFamily"
    '
    'Label5
    '
    resources.ApplyResources(Me.Label5, "Label5")
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.Name = "Label5"
    '
    'Label4
    '
    resources.ApplyResources(Me.Label4, "Label4")
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Name = "Label4"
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
    'UltraExplorerBarContainerControl4
    '
    Me.UltraExplorerBarContainerControl4.Controls.Add(Me.chkPlot)
    Me.UltraExplorerBarContainerControl4.Controls.Add(Me.chkPrintIteration)
    Me.UltraExplorerBarContainerControl4.Controls.Add(Me.chkOmitNA)
    Me.UltraExplorerBarContainerControl4.Controls.Add(Me.txtTolerance)
    Me.UltraExplorerBarContainerControl4.Controls.Add(Me.txtMaxIteration)
    Me.UltraExplorerBarContainerControl4.Controls.Add(Me.Label7)
    Me.UltraExplorerBarContainerControl4.Controls.Add(Me.Label6)
    resources.ApplyResources(Me.UltraExplorerBarContainerControl4, "UltraExplorerBarContainerControl4")
    Me.UltraExplorerBarContainerControl4.Name = "UltraExplorerBarContainerControl4"
    '
    'chkPlot
    '
    resources.ApplyResources(Me.chkPlot, "chkPlot")
    Me.chkPlot.BackColor = System.Drawing.Color.Transparent
    Me.chkPlot.Name = "chkPlot"
    Me.chkPlot.UseVisualStyleBackColor = False
    '
    'chkPrintIteration
    '
    resources.ApplyResources(Me.chkPrintIteration, "chkPrintIteration")
    Me.chkPrintIteration.BackColor = System.Drawing.Color.Transparent
    Me.chkPrintIteration.Name = "chkPrintIteration"
    Me.chkPrintIteration.UseVisualStyleBackColor = False
    '
    'chkOmitNA
    '
    resources.ApplyResources(Me.chkOmitNA, "chkOmitNA")
    Me.chkOmitNA.BackColor = System.Drawing.Color.Transparent
    Me.chkOmitNA.Checked = True
    Me.chkOmitNA.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkOmitNA.Name = "chkOmitNA"
    Me.chkOmitNA.UseVisualStyleBackColor = False
    '
    'txtTolerance
    '
    Me.txtTolerance.AllowNull = True
    Me.txtTolerance.BackGroundColor = System.Drawing.SystemColors.Window
    Me.txtTolerance.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtTolerance.DoubleValue = 0.0001R
    resources.ApplyResources(Me.txtTolerance, "txtTolerance")
    Me.txtTolerance.MaxValue = 1.0R
    Me.txtTolerance.MinValue = 0.0R
    Me.txtTolerance.Name = "txtTolerance"
    Me.txtTolerance.NullString = ""
    Me.txtTolerance.NumberDecimalDigits = 4
    '
    'txtMaxIteration
    '
    Me.txtMaxIteration.BackGroundColor = System.Drawing.SystemColors.Window
    Me.txtMaxIteration.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtMaxIteration.DoubleValue = 50.0R
    resources.ApplyResources(Me.txtMaxIteration, "txtMaxIteration")
    Me.txtMaxIteration.MinValue = 1.0R
    Me.txtMaxIteration.Name = "txtMaxIteration"
    Me.txtMaxIteration.NullString = ""
    Me.txtMaxIteration.NumberDecimalDigits = 0
    '
    'Label7
    '
    resources.ApplyResources(Me.Label7, "Label7")
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Name = "Label7"
    '
    'Label6
    '
    resources.ApplyResources(Me.Label6, "Label6")
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Name = "Label6"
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
    Me.cboDependent.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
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
    Me.exbTest.Controls.Add(Me.UltraExplorerBarContainerControl4)
    resources.ApplyResources(Me.exbTest, "exbTest")
    UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl1
    resources.ApplyResources(UltraExplorerBarItem1, "UltraExplorerBarItem1")
    UltraExplorerBarItem1.ForceApplyResources = ""
    UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1})
    UltraExplorerBarGroup1.Key = "Model"
    resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
    UltraExplorerBarGroup1.ForceApplyResources = ""
    UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl4
    UltraExplorerBarGroup2.Key = "Options"
    resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
    UltraExplorerBarGroup2.ForceApplyResources = ""
    Me.exbTest.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
    Me.exbTest.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
    Me.exbTest.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
    Me.exbTest.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
    Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Me.exbTest.GroupSettings.AppearancesSmall.Appearance = Appearance1
    Me.exbTest.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
    Me.exbTest.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
    Me.exbTest.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
    Me.exbTest.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Office2010
    Me.exbTest.Name = "exbTest"
    Me.exbTest.ShowDefaultContextMenu = False
    Me.exbTest.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Office2007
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
    Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Me.exbStat.GroupSettings.AppearancesSmall.Appearance = Appearance2
    Me.exbStat.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
    Me.exbStat.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
    Me.exbStat.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
    Me.exbStat.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Office2010
    Me.exbStat.Name = "exbStat"
    Me.exbStat.ShowDefaultContextMenu = False
    Me.exbStat.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Office2007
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
    UltraExplorerBarGroup3.Container = Me.UltraExplorerBarContainerControl2
    UltraExplorerBarGroup3.Key = "Dependent"
    UltraExplorerBarGroup3.Settings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
    UltraExplorerBarGroup3.Settings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
    UltraExplorerBarGroup3.Settings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
    UltraExplorerBarGroup3.Settings.AllowItemUncheck = Infragistics.Win.DefaultableBoolean.[False]
    resources.ApplyResources(UltraExplorerBarGroup3, "UltraExplorerBarGroup3")
    UltraExplorerBarGroup3.ForceApplyResources = ""
    Me.exbDependent.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup3})
    Me.exbDependent.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
    Me.exbDependent.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
    Me.exbDependent.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
    Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Me.exbDependent.GroupSettings.AppearancesSmall.Appearance = Appearance4
    Me.exbDependent.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
    Me.exbDependent.GroupSettings.HeaderButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
    Me.exbDependent.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
    Me.exbDependent.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Office2010
    Me.exbDependent.Name = "exbDependent"
    Me.exbDependent.ShowDefaultContextMenu = False
    Me.exbDependent.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Office2007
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
    Me.lvwIndependent.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
    Me.lvwIndependent.ViewSettingsDetails.FullRowSelect = True
    '
    'frmR_glm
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
    Me.Name = "frmR_glm"
    Me.ShowInTaskbar = False
    Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
    Me.UltraExplorerBarContainerControl1.PerformLayout()
    CType(Me.cboVariance, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cboLink, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cboFamily, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UltraExplorerBarContainerControl4.ResumeLayout(False)
    Me.UltraExplorerBarContainerControl4.PerformLayout()
    CType(Me.txtTolerance, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtMaxIteration, System.ComponentModel.ISupportInitialize).EndInit()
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
  Friend WithEvents UltraExplorerBarContainerControl4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
  Friend WithEvents cboVariance As Infragistics.Win.UltraWinEditors.UltraComboEditor
  Friend WithEvents cboLink As Infragistics.Win.UltraWinEditors.UltraComboEditor
  Friend WithEvents cboFamily As Infragistics.Win.UltraWinEditors.UltraComboEditor
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents chkOmitNA As System.Windows.Forms.CheckBox
  Friend WithEvents txtTolerance As Syncfusion.Windows.Forms.Tools.DoubleTextBox
  Friend WithEvents txtMaxIteration As Syncfusion.Windows.Forms.Tools.DoubleTextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents chkPrintIteration As System.Windows.Forms.CheckBox
  Friend WithEvents chkPlot As System.Windows.Forms.CheckBox

End Class
