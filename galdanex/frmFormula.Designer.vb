<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormula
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormula))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.tbpFunction = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lstFunction = New System.Windows.Forms.ListBox()
        Me.cboFunction = New System.Windows.Forms.ComboBox()
        Me.pnlOperators = New System.Windows.Forms.Panel()
        Me.cmdOperatorAdd = New System.Windows.Forms.Button()
        Me.cmdInsertFunction = New Infragistics.Win.Misc.UltraButton()
        Me.cmdOperatorNot = New System.Windows.Forms.Button()
        Me.cmdOperatorOr = New System.Windows.Forms.Button()
        Me.cmdOperatorAnd = New System.Windows.Forms.Button()
        Me.cmdOperatorGreatThan = New System.Windows.Forms.Button()
        Me.cmdOperatorDivise = New System.Windows.Forms.Button()
        Me.cmdOperatorEqual = New System.Windows.Forms.Button()
        Me.cmdOperatorMultiply = New System.Windows.Forms.Button()
        Me.cmdOperatorExponent = New System.Windows.Forms.Button()
        Me.cmdOperatorSubstract = New System.Windows.Forms.Button()
        Me.cmdOperatorLessThan = New System.Windows.Forms.Button()
        Me.cmdOperatorBracket = New System.Windows.Forms.Button()
        Me.tbpOption = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.grpNewType = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkDeleteFormula = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PropertyGridCellType = New System.Windows.Forms.PropertyGrid()
        Me.cboColumnType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tltFormula = New System.Windows.Forms.ToolTip(Me.components)
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.cboColumn = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.grpTargetColumn = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtFormula = New System.Windows.Forms.TextBox()
        Me.lblEqual = New System.Windows.Forms.Label()
        Me.cmdInsertColumn = New Infragistics.Win.Misc.UltraButton()
        Me.cmdOption = New System.Windows.Forms.Button()
        Me.txtFunctionSyntax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tabOption = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.txtFunctionSummary = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbpFunction.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlOperators.SuspendLayout()
        Me.tbpOption.SuspendLayout()
        CType(Me.grpNewType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNewType.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.cboColumnType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpTargetColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTargetColumn.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.txtFunctionSyntax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOption.SuspendLayout()
        CType(Me.txtFunctionSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbpFunction
        '
        Me.tbpFunction.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.tbpFunction, "tbpFunction")
        Me.tbpFunction.Name = "tbpFunction"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lstFunction, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cboFunction, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.pnlOperators, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lstFunction
        '
        resources.ApplyResources(Me.lstFunction, "lstFunction")
        Me.lstFunction.Name = "lstFunction"
        '
        'cboFunction
        '
        resources.ApplyResources(Me.cboFunction, "cboFunction")
        Me.cboFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunction.Name = "cboFunction"
        '
        'pnlOperators
        '
        Me.pnlOperators.Controls.Add(Me.cmdOperatorAdd)
        Me.pnlOperators.Controls.Add(Me.cmdInsertFunction)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorNot)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorOr)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorAnd)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorGreatThan)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorDivise)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorEqual)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorMultiply)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorExponent)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorSubstract)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorLessThan)
        Me.pnlOperators.Controls.Add(Me.cmdOperatorBracket)
        resources.ApplyResources(Me.pnlOperators, "pnlOperators")
        Me.pnlOperators.Name = "pnlOperators"
        '
        'cmdOperatorAdd
        '
        resources.ApplyResources(Me.cmdOperatorAdd, "cmdOperatorAdd")
        Me.cmdOperatorAdd.Name = "cmdOperatorAdd"
        Me.tltFormula.SetToolTip(Me.cmdOperatorAdd, resources.GetString("cmdOperatorAdd.ToolTip"))
        '
        'cmdInsertFunction
        '
        Me.cmdInsertFunction.AcceptsFocus = False
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.cmdInsertFunction.Appearance = Appearance1
        Me.cmdInsertFunction.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        resources.ApplyResources(Me.cmdInsertFunction, "cmdInsertFunction")
        Me.cmdInsertFunction.Name = "cmdInsertFunction"
        Me.cmdInsertFunction.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'cmdOperatorNot
        '
        resources.ApplyResources(Me.cmdOperatorNot, "cmdOperatorNot")
        Me.cmdOperatorNot.Name = "cmdOperatorNot"
        Me.tltFormula.SetToolTip(Me.cmdOperatorNot, resources.GetString("cmdOperatorNot.ToolTip"))
        '
        'cmdOperatorOr
        '
        resources.ApplyResources(Me.cmdOperatorOr, "cmdOperatorOr")
        Me.cmdOperatorOr.Name = "cmdOperatorOr"
        Me.tltFormula.SetToolTip(Me.cmdOperatorOr, resources.GetString("cmdOperatorOr.ToolTip"))
        '
        'cmdOperatorAnd
        '
        resources.ApplyResources(Me.cmdOperatorAnd, "cmdOperatorAnd")
        Me.cmdOperatorAnd.Name = "cmdOperatorAnd"
        Me.tltFormula.SetToolTip(Me.cmdOperatorAnd, resources.GetString("cmdOperatorAnd.ToolTip"))
        '
        'cmdOperatorGreatThan
        '
        resources.ApplyResources(Me.cmdOperatorGreatThan, "cmdOperatorGreatThan")
        Me.cmdOperatorGreatThan.Name = "cmdOperatorGreatThan"
        Me.tltFormula.SetToolTip(Me.cmdOperatorGreatThan, resources.GetString("cmdOperatorGreatThan.ToolTip"))
        '
        'cmdOperatorDivise
        '
        resources.ApplyResources(Me.cmdOperatorDivise, "cmdOperatorDivise")
        Me.cmdOperatorDivise.Name = "cmdOperatorDivise"
        Me.tltFormula.SetToolTip(Me.cmdOperatorDivise, resources.GetString("cmdOperatorDivise.ToolTip"))
        '
        'cmdOperatorEqual
        '
        resources.ApplyResources(Me.cmdOperatorEqual, "cmdOperatorEqual")
        Me.cmdOperatorEqual.Name = "cmdOperatorEqual"
        Me.tltFormula.SetToolTip(Me.cmdOperatorEqual, resources.GetString("cmdOperatorEqual.ToolTip"))
        '
        'cmdOperatorMultiply
        '
        resources.ApplyResources(Me.cmdOperatorMultiply, "cmdOperatorMultiply")
        Me.cmdOperatorMultiply.Name = "cmdOperatorMultiply"
        Me.tltFormula.SetToolTip(Me.cmdOperatorMultiply, resources.GetString("cmdOperatorMultiply.ToolTip"))
        '
        'cmdOperatorExponent
        '
        resources.ApplyResources(Me.cmdOperatorExponent, "cmdOperatorExponent")
        Me.cmdOperatorExponent.Name = "cmdOperatorExponent"
        Me.tltFormula.SetToolTip(Me.cmdOperatorExponent, resources.GetString("cmdOperatorExponent.ToolTip"))
        '
        'cmdOperatorSubstract
        '
        resources.ApplyResources(Me.cmdOperatorSubstract, "cmdOperatorSubstract")
        Me.cmdOperatorSubstract.Name = "cmdOperatorSubstract"
        Me.tltFormula.SetToolTip(Me.cmdOperatorSubstract, resources.GetString("cmdOperatorSubstract.ToolTip"))
        '
        'cmdOperatorLessThan
        '
        resources.ApplyResources(Me.cmdOperatorLessThan, "cmdOperatorLessThan")
        Me.cmdOperatorLessThan.Name = "cmdOperatorLessThan"
        Me.tltFormula.SetToolTip(Me.cmdOperatorLessThan, resources.GetString("cmdOperatorLessThan.ToolTip"))
        '
        'cmdOperatorBracket
        '
        resources.ApplyResources(Me.cmdOperatorBracket, "cmdOperatorBracket")
        Me.cmdOperatorBracket.Name = "cmdOperatorBracket"
        '
        'tbpOption
        '
        Me.tbpOption.Controls.Add(Me.grpNewType)
        resources.ApplyResources(Me.tbpOption, "tbpOption")
        Me.tbpOption.Name = "tbpOption"
        '
        'grpNewType
        '
        Me.grpNewType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rectangular
        Appearance2.BackColor = System.Drawing.SystemColors.Control
        Appearance2.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpNewType.ContentAreaAppearance = Appearance2
        Me.grpNewType.Controls.Add(Me.chkDeleteFormula)
        Me.grpNewType.Controls.Add(Me.TableLayoutPanel3)
        Me.grpNewType.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.grpNewType, "grpNewType")
        Me.grpNewType.Name = "grpNewType"
        Me.grpNewType.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkDeleteFormula
        '
        resources.ApplyResources(Me.chkDeleteFormula, "chkDeleteFormula")
        Me.chkDeleteFormula.Name = "chkDeleteFormula"
        Me.chkDeleteFormula.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.PropertyGridCellType, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cboColumnType, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'PropertyGridCellType
        '
        resources.ApplyResources(Me.PropertyGridCellType, "PropertyGridCellType")
        Me.PropertyGridCellType.Name = "PropertyGridCellType"
        Me.PropertyGridCellType.ToolbarVisible = False
        '
        'cboColumnType
        '
        resources.ApplyResources(Me.cboColumnType, "cboColumnType")
        Me.cboColumnType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboColumnType.Name = "cboColumnType"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        'lvwVariables
        '
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.ItemSettings.HideSelection = False
        Me.lvwVariables.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.[Single]
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'cboColumn
        '
        resources.ApplyResources(Me.cboColumn, "cboColumn")
        Me.cboColumn.Name = "cboColumn"
        Me.cboColumn.ShowOverflowIndicator = True
        '
        'grpTargetColumn
        '
        Appearance3.BackColor = System.Drawing.SystemColors.Control
        Appearance3.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpTargetColumn.ContentAreaAppearance = Appearance3
        Me.grpTargetColumn.Controls.Add(Me.cboColumn)
        resources.ApplyResources(Me.grpTargetColumn, "grpTargetColumn")
        Me.grpTargetColumn.Name = "grpTargetColumn"
        Me.grpTargetColumn.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraGroupBox2
        '
        Appearance4.BackColor = System.Drawing.SystemColors.Control
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance4
        Me.UltraGroupBox2.Controls.Add(Me.txtFormula)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'txtFormula
        '
        resources.ApplyResources(Me.txtFormula, "txtFormula")
        Me.txtFormula.Name = "txtFormula"
        '
        'lblEqual
        '
        resources.ApplyResources(Me.lblEqual, "lblEqual")
        Me.lblEqual.Name = "lblEqual"
        '
        'cmdInsertColumn
        '
        Me.cmdInsertColumn.AcceptsFocus = False
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.cmdInsertColumn.Appearance = Appearance5
        Me.cmdInsertColumn.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        resources.ApplyResources(Me.cmdInsertColumn, "cmdInsertColumn")
        Me.cmdInsertColumn.Name = "cmdInsertColumn"
        Me.cmdInsertColumn.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'cmdOption
        '
        resources.ApplyResources(Me.cmdOption, "cmdOption")
        Me.cmdOption.Name = "cmdOption"
        Me.cmdOption.UseVisualStyleBackColor = True
        '
        'txtFunctionSyntax
        '
        resources.ApplyResources(Me.txtFunctionSyntax, "txtFunctionSyntax")
        Me.txtFunctionSyntax.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.txtFunctionSyntax.Name = "txtFunctionSyntax"
        Me.txtFunctionSyntax.ReadOnly = True
        Me.txtFunctionSyntax.ShowOverflowIndicator = True
        Me.txtFunctionSyntax.TabStop = False
        Me.txtFunctionSyntax.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'tabOption
        '
        Me.tabOption.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabOption.Controls.Add(Me.tbpFunction)
        Me.tabOption.Controls.Add(Me.tbpOption)
        resources.ApplyResources(Me.tabOption, "tabOption")
        Me.tabOption.Name = "tabOption"
        Me.tabOption.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabOption.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.IE8
        UltraTab1.Key = "Function"
        UltraTab1.TabPage = Me.tbpFunction
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.ForceApplyResources = ""
        UltraTab2.Key = "Option"
        UltraTab2.TabPage = Me.tbpOption
        resources.ApplyResources(UltraTab2, "UltraTab2")
        UltraTab2.ForceApplyResources = ""
        Me.tabOption.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.tabOption.TabStop = False
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'txtFunctionSummary
        '
        resources.ApplyResources(Me.txtFunctionSummary, "txtFunctionSummary")
        Me.txtFunctionSummary.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.txtFunctionSummary.Name = "txtFunctionSummary"
        Me.txtFunctionSummary.ReadOnly = True
        Me.txtFunctionSummary.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtFunctionSummary.ShowOverflowIndicator = True
        Me.txtFunctionSummary.TabStop = False
        Me.txtFunctionSummary.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.GroupBoxDefault
        Me.UltraGroupBox3.Controls.Add(Me.txtFunctionSyntax)
        Me.UltraGroupBox3.Controls.Add(Me.txtFunctionSummary)
        Me.UltraGroupBox3.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopCenter
        resources.ApplyResources(Me.UltraGroupBox3, "UltraGroupBox3")
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lvwVariables)
        Me.Panel1.Controls.Add(Me.grpTargetColumn)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'frmFormula
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.UltraGroupBox3)
        Me.Controls.Add(Me.tabOption)
        Me.Controls.Add(Me.cmdOption)
        Me.Controls.Add(Me.cmdInsertColumn)
        Me.Controls.Add(Me.lblEqual)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormula"
        Me.ShowInTaskbar = False
        Me.tbpFunction.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.pnlOperators.ResumeLayout(False)
        Me.tbpOption.ResumeLayout(False)
        CType(Me.grpNewType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNewType.ResumeLayout(False)
        Me.grpNewType.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.cboColumnType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpTargetColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTargetColumn.ResumeLayout(False)
        Me.grpTargetColumn.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.txtFunctionSyntax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOption.ResumeLayout(False)
        CType(Me.txtFunctionSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tltFormula As System.Windows.Forms.ToolTip
    Friend WithEvents cmdOperatorEqual As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorExponent As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorLessThan As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorSubstract As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorMultiply As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorDivise As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorGreatThan As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorAnd As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorOr As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorNot As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorAdd As System.Windows.Forms.Button
    Friend WithEvents cmdOperatorBracket As System.Windows.Forms.Button
    Friend WithEvents lstFunction As System.Windows.Forms.ListBox
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents pnlOperators As System.Windows.Forms.Panel
    Friend WithEvents cboColumn As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents grpTargetColumn As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblEqual As System.Windows.Forms.Label
    Friend WithEvents cboFunction As System.Windows.Forms.ComboBox
    Friend WithEvents cmdInsertFunction As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdInsertColumn As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdOption As System.Windows.Forms.Button
    Friend WithEvents txtFunctionSyntax As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tabOption As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tbpFunction As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpOption As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents grpNewType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboColumnType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents PropertyGridCellType As System.Windows.Forms.PropertyGrid
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkDeleteFormula As System.Windows.Forms.CheckBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtFunctionSummary As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtFormula As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
