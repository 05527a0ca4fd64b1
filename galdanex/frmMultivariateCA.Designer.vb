<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultivariateCA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultivariateCA))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpSuppColumn = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtSuppColumn = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpSuppRow = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtSuppRow = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lblNumericFormat = New System.Windows.Forms.Label()
        Me.txtNumericFormat = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.UltraDropDownButton2 = New Infragistics.Win.Misc.UltraDropDownButton()
        Me.pccShowColumnName = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.lstShowColumnName = New System.Windows.Forms.CheckedListBox()
        Me.UltraDropDownButton1 = New Infragistics.Win.Misc.UltraDropDownButton()
        Me.pccShowRowName = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.lstShowRowName = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtBiplot = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkPlotColSupp = New System.Windows.Forms.CheckBox()
        Me.chkPlotColPpal = New System.Windows.Forms.CheckBox()
        Me.chkPlotRowSupp = New System.Windows.Forms.CheckBox()
        Me.chkPlotRowPpal = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkSaveColumnCoordinate = New System.Windows.Forms.CheckBox()
        Me.chkSaveRowCoordinate = New System.Windows.Forms.CheckBox()
        Me.chkSaveEigenVector = New System.Windows.Forms.CheckBox()
        Me.chkSaveEigenValue = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtNFactor = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.lblNFactor = New System.Windows.Forms.Label()
        Me.grpPrint = New System.Windows.Forms.GroupBox()
        Me.chkPrintColumnSupp = New System.Windows.Forms.CheckBox()
        Me.chkPrintRowSupp = New System.Windows.Forms.CheckBox()
        Me.chkPrintColumnProfiles = New System.Windows.Forms.CheckBox()
        Me.chkPrintRowProfiles = New System.Windows.Forms.CheckBox()
        Me.chkPrintEigenVector = New System.Windows.Forms.CheckBox()
        Me.chkPrintEigenValue = New System.Windows.Forms.CheckBox()
        Me.exbData = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.grpSuppColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSuppColumn.SuspendLayout()
        CType(Me.txtSuppColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSuppRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSuppRow.SuspendLayout()
        CType(Me.txtSuppRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.txtNFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPrint.SuspendLayout()
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbData.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.lvwVariables)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'lvwVariables
        '
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.ItemSettings.HideSelection = False
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ClearSpace
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.grpSuppColumn)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.grpSuppRow)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'grpSuppColumn
        '
        Me.grpSuppColumn.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.grpSuppColumn.ContentAreaAppearance = Appearance1
        Me.grpSuppColumn.Controls.Add(Me.txtSuppColumn)
        Me.grpSuppColumn.Controls.Add(Me.Label3)
        Me.grpSuppColumn.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.grpSuppColumn, "grpSuppColumn")
        Me.grpSuppColumn.Name = "grpSuppColumn"
        Me.grpSuppColumn.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2010
        '
        'txtSuppColumn
        '
        Me.txtSuppColumn.FormatString = ""
        resources.ApplyResources(Me.txtSuppColumn, "txtSuppColumn")
        Me.txtSuppColumn.MinValue = 0
        Me.txtSuppColumn.Name = "txtSuppColumn"
        Me.txtSuppColumn.Nullable = True
        Me.txtSuppColumn.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSuppColumn.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.txtSuppColumn.Value = Nothing
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'grpSuppRow
        '
        Me.grpSuppRow.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Appearance2.BackColor = System.Drawing.SystemColors.Control
        Me.grpSuppRow.ContentAreaAppearance = Appearance2
        Me.grpSuppRow.Controls.Add(Me.txtSuppRow)
        Me.grpSuppRow.Controls.Add(Me.Label5)
        Me.grpSuppRow.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.grpSuppRow, "grpSuppRow")
        Me.grpSuppRow.Name = "grpSuppRow"
        Me.grpSuppRow.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2010
        '
        'txtSuppRow
        '
        Me.txtSuppRow.FormatString = ""
        resources.ApplyResources(Me.txtSuppRow, "txtSuppRow")
        Me.txtSuppRow.MinValue = 0
        Me.txtSuppRow.Name = "txtSuppRow"
        Me.txtSuppRow.Nullable = True
        Me.txtSuppRow.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSuppRow.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.txtSuppRow.Value = Nothing
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblNumericFormat)
        Me.GroupBox8.Controls.Add(Me.txtNumericFormat)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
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
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboReport)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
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
        Me.TabPage2.Controls.Add(Me.UltraDropDownButton2)
        Me.TabPage2.Controls.Add(Me.UltraDropDownButton1)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'UltraDropDownButton2
        '
        Me.UltraDropDownButton2.AcceptsFocus = False
        resources.ApplyResources(Appearance3, "Appearance3")
        Me.UltraDropDownButton2.Appearance = Appearance3
        resources.ApplyResources(Me.UltraDropDownButton2, "UltraDropDownButton2")
        Me.UltraDropDownButton2.Name = "UltraDropDownButton2"
        Me.UltraDropDownButton2.PopupItemKey = "lstShowColumnName"
        Me.UltraDropDownButton2.PopupItemProvider = Me.pccShowColumnName
        Me.UltraDropDownButton2.Style = Infragistics.Win.Misc.SplitButtonDisplayStyle.DropDownButtonOnly
        '
        'pccShowColumnName
        '
        Me.pccShowColumnName.PopupControl = Me.lstShowColumnName
        '
        'lstShowColumnName
        '
        Me.lstShowColumnName.CheckOnClick = True
        Me.lstShowColumnName.FormattingEnabled = True
        Me.lstShowColumnName.Items.AddRange(New Object() {resources.GetString("lstShowColumnName.Items"), resources.GetString("lstShowColumnName.Items1")})
        resources.ApplyResources(Me.lstShowColumnName, "lstShowColumnName")
        Me.lstShowColumnName.Name = "lstShowColumnName"
        '
        'UltraDropDownButton1
        '
        Me.UltraDropDownButton1.AcceptsFocus = False
        resources.ApplyResources(Appearance4, "Appearance4")
        Me.UltraDropDownButton1.Appearance = Appearance4
        resources.ApplyResources(Me.UltraDropDownButton1, "UltraDropDownButton1")
        Me.UltraDropDownButton1.Name = "UltraDropDownButton1"
        Me.UltraDropDownButton1.PopupItemKey = "lstShowRowName"
        Me.UltraDropDownButton1.PopupItemProvider = Me.pccShowRowName
        Me.UltraDropDownButton1.Style = Infragistics.Win.Misc.SplitButtonDisplayStyle.DropDownButtonOnly
        '
        'pccShowRowName
        '
        Me.pccShowRowName.PopupControl = Me.lstShowRowName
        '
        'lstShowRowName
        '
        Me.lstShowRowName.CheckOnClick = True
        Me.lstShowRowName.FormattingEnabled = True
        Me.lstShowRowName.Items.AddRange(New Object() {resources.GetString("lstShowRowName.Items"), resources.GetString("lstShowRowName.Items1")})
        resources.ApplyResources(Me.lstShowRowName, "lstShowRowName")
        Me.lstShowRowName.Name = "lstShowRowName"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtBiplot)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'txtBiplot
        '
        resources.ApplyResources(Me.txtBiplot, "txtBiplot")
        Me.txtBiplot.Name = "txtBiplot"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkPlotColSupp)
        Me.GroupBox4.Controls.Add(Me.chkPlotColPpal)
        Me.GroupBox4.Controls.Add(Me.chkPlotRowSupp)
        Me.GroupBox4.Controls.Add(Me.chkPlotRowPpal)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'chkPlotColSupp
        '
        resources.ApplyResources(Me.chkPlotColSupp, "chkPlotColSupp")
        Me.chkPlotColSupp.Name = "chkPlotColSupp"
        Me.chkPlotColSupp.UseVisualStyleBackColor = True
        '
        'chkPlotColPpal
        '
        Me.chkPlotColPpal.Checked = True
        Me.chkPlotColPpal.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPlotColPpal, "chkPlotColPpal")
        Me.chkPlotColPpal.Name = "chkPlotColPpal"
        Me.chkPlotColPpal.UseVisualStyleBackColor = True
        '
        'chkPlotRowSupp
        '
        resources.ApplyResources(Me.chkPlotRowSupp, "chkPlotRowSupp")
        Me.chkPlotRowSupp.Name = "chkPlotRowSupp"
        Me.chkPlotRowSupp.UseVisualStyleBackColor = True
        '
        'chkPlotRowPpal
        '
        Me.chkPlotRowPpal.Checked = True
        Me.chkPlotRowPpal.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPlotRowPpal, "chkPlotRowPpal")
        Me.chkPlotRowPpal.Name = "chkPlotRowPpal"
        Me.chkPlotRowPpal.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkSaveColumnCoordinate)
        Me.GroupBox7.Controls.Add(Me.chkSaveRowCoordinate)
        Me.GroupBox7.Controls.Add(Me.chkSaveEigenVector)
        Me.GroupBox7.Controls.Add(Me.chkSaveEigenValue)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'chkSaveColumnCoordinate
        '
        resources.ApplyResources(Me.chkSaveColumnCoordinate, "chkSaveColumnCoordinate")
        Me.chkSaveColumnCoordinate.Name = "chkSaveColumnCoordinate"
        Me.chkSaveColumnCoordinate.UseVisualStyleBackColor = True
        '
        'chkSaveRowCoordinate
        '
        resources.ApplyResources(Me.chkSaveRowCoordinate, "chkSaveRowCoordinate")
        Me.chkSaveRowCoordinate.Name = "chkSaveRowCoordinate"
        Me.chkSaveRowCoordinate.UseVisualStyleBackColor = True
        '
        'chkSaveEigenVector
        '
        resources.ApplyResources(Me.chkSaveEigenVector, "chkSaveEigenVector")
        Me.chkSaveEigenVector.Name = "chkSaveEigenVector"
        Me.chkSaveEigenVector.UseVisualStyleBackColor = True
        '
        'chkSaveEigenValue
        '
        resources.ApplyResources(Me.chkSaveEigenValue, "chkSaveEigenValue")
        Me.chkSaveEigenValue.Name = "chkSaveEigenValue"
        Me.chkSaveEigenValue.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtNFactor)
        Me.TabPage4.Controls.Add(Me.lblNFactor)
        Me.TabPage4.Controls.Add(Me.grpPrint)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtNFactor
        '
        Me.txtNFactor.FormatString = ""
        resources.ApplyResources(Me.txtNFactor, "txtNFactor")
        Me.txtNFactor.MinValue = 1
        Me.txtNFactor.Name = "txtNFactor"
        Me.txtNFactor.Nullable = True
        Me.txtNFactor.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtNFactor.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.txtNFactor.Value = 5
        '
        'lblNFactor
        '
        resources.ApplyResources(Me.lblNFactor, "lblNFactor")
        Me.lblNFactor.Name = "lblNFactor"
        '
        'grpPrint
        '
        Me.grpPrint.Controls.Add(Me.chkPrintColumnSupp)
        Me.grpPrint.Controls.Add(Me.chkPrintRowSupp)
        Me.grpPrint.Controls.Add(Me.chkPrintColumnProfiles)
        Me.grpPrint.Controls.Add(Me.chkPrintRowProfiles)
        Me.grpPrint.Controls.Add(Me.chkPrintEigenVector)
        Me.grpPrint.Controls.Add(Me.chkPrintEigenValue)
        resources.ApplyResources(Me.grpPrint, "grpPrint")
        Me.grpPrint.Name = "grpPrint"
        Me.grpPrint.TabStop = False
        '
        'chkPrintColumnSupp
        '
        resources.ApplyResources(Me.chkPrintColumnSupp, "chkPrintColumnSupp")
        Me.chkPrintColumnSupp.Name = "chkPrintColumnSupp"
        Me.chkPrintColumnSupp.UseVisualStyleBackColor = True
        '
        'chkPrintRowSupp
        '
        resources.ApplyResources(Me.chkPrintRowSupp, "chkPrintRowSupp")
        Me.chkPrintRowSupp.Name = "chkPrintRowSupp"
        Me.chkPrintRowSupp.UseVisualStyleBackColor = True
        '
        'chkPrintColumnProfiles
        '
        Me.chkPrintColumnProfiles.Checked = True
        Me.chkPrintColumnProfiles.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPrintColumnProfiles, "chkPrintColumnProfiles")
        Me.chkPrintColumnProfiles.Name = "chkPrintColumnProfiles"
        Me.chkPrintColumnProfiles.UseVisualStyleBackColor = True
        '
        'chkPrintRowProfiles
        '
        Me.chkPrintRowProfiles.Checked = True
        Me.chkPrintRowProfiles.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPrintRowProfiles, "chkPrintRowProfiles")
        Me.chkPrintRowProfiles.Name = "chkPrintRowProfiles"
        Me.chkPrintRowProfiles.UseVisualStyleBackColor = True
        '
        'chkPrintEigenVector
        '
        resources.ApplyResources(Me.chkPrintEigenVector, "chkPrintEigenVector")
        Me.chkPrintEigenVector.Name = "chkPrintEigenVector"
        Me.chkPrintEigenVector.UseVisualStyleBackColor = True
        '
        'chkPrintEigenValue
        '
        Me.chkPrintEigenValue.Checked = True
        Me.chkPrintEigenValue.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPrintEigenValue, "chkPrintEigenValue")
        Me.chkPrintEigenValue.Name = "chkPrintEigenValue"
        Me.chkPrintEigenValue.UseVisualStyleBackColor = True
        '
        'exbData
        '
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl1)
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup1.Key = "Main"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup2.Key = "Supp"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbData.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Me.exbData.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Office2010Toolbar
        resources.ApplyResources(Me.exbData, "exbData")
        Me.exbData.Name = "exbData"
        Me.exbData.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ListView
        Me.exbData.TabStop = False
        Me.exbData.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2010
        '
        'frmMultivariateCA
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.lstShowColumnName)
        Me.Controls.Add(Me.lstShowRowName)
        Me.Controls.Add(Me.exbData)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMultivariateCA"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.grpSuppColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSuppColumn.ResumeLayout(False)
        Me.grpSuppColumn.PerformLayout()
        CType(Me.txtSuppColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSuppRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSuppRow.ResumeLayout(False)
        Me.grpSuppRow.PerformLayout()
        CType(Me.txtSuppRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.txtNFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPrint.ResumeLayout(False)
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlotRowSupp As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotRowPpal As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents grpPrint As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrintColumnProfiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintRowProfiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintEigenVector As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintEigenValue As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaveEigenVector As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveEigenValue As System.Windows.Forms.CheckBox
    Friend WithEvents lblNFactor As System.Windows.Forms.Label
    Friend WithEvents exbData As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents grpSuppRow As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkPrintColumnSupp As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintRowSupp As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveColumnCoordinate As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveRowCoordinate As System.Windows.Forms.CheckBox
    Friend WithEvents grpSuppColumn As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkPlotColPpal As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotColSupp As System.Windows.Forms.CheckBox
    Friend WithEvents txtBiplot As System.Windows.Forms.TextBox
    Friend WithEvents UltraDropDownButton1 As Infragistics.Win.Misc.UltraDropDownButton
    Friend WithEvents UltraDropDownButton2 As Infragistics.Win.Misc.UltraDropDownButton
    Friend WithEvents pccShowRowName As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents pccShowColumnName As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents lstShowRowName As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstShowColumnName As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtNFactor As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtSuppColumn As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtSuppRow As Infragistics.Win.UltraWinEditors.UltraNumericEditor

End Class
