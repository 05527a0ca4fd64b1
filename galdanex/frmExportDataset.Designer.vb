<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportDataset
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportDataset))
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook3 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab14 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab15 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab17 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lstDataFrame = New System.Windows.Forms.ListBox()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tabOptions = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFileName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkRow_Names = New System.Windows.Forms.CheckBox()
        Me.chkCol_Names = New System.Windows.Forms.CheckBox()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtVariableDelimiter = New System.Windows.Forms.TextBox()
        Me.rdbDelimiterVariable = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtNa_Strings = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDec = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkQuote = New System.Windows.Forms.CheckBox()
        Me.UltraExplorerBarContainerControl6 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtMax_Nchar = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFactor2Char = New System.Windows.Forms.CheckBox()
        Me.UltraExplorerBarContainerControl7 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtConvert_Factors = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.chkConvert_Dates = New System.Windows.Forms.CheckBox()
        Me.tbpSheetText = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbText = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.tbpSheetDBase = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbDBase = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.tbpSheetStata = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbStata = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOptions.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.rdbDelimiterVariable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.UltraExplorerBarContainerControl6.SuspendLayout()
        CType(Me.txtMax_Nchar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl7.SuspendLayout()
        CType(Me.txtConvert_Factors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSheetText.SuspendLayout()
        CType(Me.exbText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbText.SuspendLayout()
        Me.tbpSheetDBase.SuspendLayout()
        CType(Me.exbDBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbDBase.SuspendLayout()
        Me.tbpSheetStata.SuspendLayout()
        CType(Me.exbStata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStata.SuspendLayout()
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
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Typical
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance1
        Me.UltraGroupBox1.Controls.Add(Me.lstDataFrame)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'lstDataFrame
        '
        resources.ApplyResources(Me.lstDataFrame, "lstDataFrame")
        Me.lstDataFrame.FormattingEnabled = True
        Me.lstDataFrame.Name = "lstDataFrame"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Typical
        Appearance2.BackColor = System.Drawing.SystemColors.Control
        Appearance2.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance2
        Me.UltraGroupBox2.Controls.Add(Me.GroupBox1)
        Me.UltraGroupBox2.Controls.Add(Me.GroupBox3)
        Me.UltraGroupBox2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboType)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboType
        '
        resources.ApplyResources(Me.cboType, "cboType")
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Name = "cboType"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tabOptions)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tbpSheetStata)
        Me.tabOptions.Controls.Add(Me.tbpSheetDBase)
        Me.tabOptions.Controls.Add(Me.tbpSheetText)
        Me.tabOptions.Controls.Add(Me.UltraTabSharedControlsPage1)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabOptions.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Wizard
        UltraTab14.Key = "SheetText"
        UltraTab14.TabPage = Me.tbpSheetText
        resources.ApplyResources(UltraTab14, "UltraTab14")
        UltraTab14.ForceApplyResources = ""
        UltraTab15.Key = "SheetDBase"
        UltraTab15.TabPage = Me.tbpSheetDBase
        resources.ApplyResources(UltraTab15, "UltraTab15")
        UltraTab15.ForceApplyResources = ""
        UltraTab17.TabPage = Me.tbpSheetStata
        Me.tabOptions.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab14, UltraTab15, UltraTab17})
        Me.tabOptions.TabStop = False
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtFileName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdBrowse, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtFileName
        '
        resources.ApplyResources(Me.txtFileName, "txtFileName")
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ShowOverflowIndicator = True
        '
        'cmdBrowse
        '
        resources.ApplyResources(Me.cmdBrowse, "cmdBrowse")
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkRow_Names)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkCol_Names)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'chkRow_Names
        '
        resources.ApplyResources(Me.chkRow_Names, "chkRow_Names")
        Me.chkRow_Names.Name = "chkRow_Names"
        Me.chkRow_Names.UseVisualStyleBackColor = True
        '
        'chkCol_Names
        '
        resources.ApplyResources(Me.chkCol_Names, "chkCol_Names")
        Me.chkCol_Names.Checked = True
        Me.chkCol_Names.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCol_Names.Name = "chkCol_Names"
        Me.chkCol_Names.UseVisualStyleBackColor = True
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.txtVariableDelimiter)
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.rdbDelimiterVariable)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'txtVariableDelimiter
        '
        resources.ApplyResources(Me.txtVariableDelimiter, "txtVariableDelimiter")
        Me.txtVariableDelimiter.Name = "txtVariableDelimiter"
        '
        'rdbDelimiterVariable
        '
        resources.ApplyResources(Me.rdbDelimiterVariable, "rdbDelimiterVariable")
        Me.rdbDelimiterVariable.CheckedIndex = 0
        Me.rdbDelimiterVariable.ItemOrigin = New System.Drawing.Point(5, 3)
        ValueListItem15.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem15.DataValue = "Default Item"
        resources.ApplyResources(ValueListItem15, "ValueListItem15")
        ValueListItem15.ForceApplyResources = ""
        ValueListItem16.DataValue = "ValueListItem1"
        resources.ApplyResources(ValueListItem16, "ValueListItem16")
        ValueListItem16.ForceApplyResources = ""
        ValueListItem17.DataValue = "ValueListItem2"
        resources.ApplyResources(ValueListItem17, "ValueListItem17")
        ValueListItem17.ForceApplyResources = ""
        ValueListItem18.DataValue = "ValueListItem3"
        resources.ApplyResources(ValueListItem18, "ValueListItem18")
        ValueListItem18.ForceApplyResources = ""
        ValueListItem19.DataValue = "ValueListItem4"
        resources.ApplyResources(ValueListItem19, "ValueListItem19")
        ValueListItem19.ForceApplyResources = ""
        Me.rdbDelimiterVariable.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19})
        Me.rdbDelimiterVariable.ItemSpacingVertical = 4
        Me.rdbDelimiterVariable.Name = "rdbDelimiterVariable"
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.txtNa_Strings)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.Label4)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.txtDec)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.Label3)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.chkQuote)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'txtNa_Strings
        '
        resources.ApplyResources(Me.txtNa_Strings, "txtNa_Strings")
        Me.txtNa_Strings.Name = "txtNa_Strings"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtDec
        '
        resources.ApplyResources(Me.txtDec, "txtDec")
        Me.txtDec.Name = "txtDec"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'chkQuote
        '
        resources.ApplyResources(Me.chkQuote, "chkQuote")
        Me.chkQuote.Checked = True
        Me.chkQuote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQuote.Name = "chkQuote"
        Me.chkQuote.UseVisualStyleBackColor = True
        '
        'UltraExplorerBarContainerControl6
        '
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.txtMax_Nchar)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.Label1)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.chkFactor2Char)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl6, "UltraExplorerBarContainerControl6")
        Me.UltraExplorerBarContainerControl6.Name = "UltraExplorerBarContainerControl6"
        '
        'txtMax_Nchar
        '
        resources.ApplyResources(Me.txtMax_Nchar, "txtMax_Nchar")
        Me.txtMax_Nchar.MinValue = 1
        Me.txtMax_Nchar.Name = "txtMax_Nchar"
        Me.txtMax_Nchar.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtMax_Nchar.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtMax_Nchar.SpinIncrement = 1
        Me.txtMax_Nchar.Value = 254
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkFactor2Char
        '
        resources.ApplyResources(Me.chkFactor2Char, "chkFactor2Char")
        Me.chkFactor2Char.Checked = True
        Me.chkFactor2Char.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFactor2Char.Name = "chkFactor2Char"
        Me.chkFactor2Char.UseVisualStyleBackColor = True
        '
        'UltraExplorerBarContainerControl7
        '
        Me.UltraExplorerBarContainerControl7.Controls.Add(Me.Label2)
        Me.UltraExplorerBarContainerControl7.Controls.Add(Me.txtConvert_Factors)
        Me.UltraExplorerBarContainerControl7.Controls.Add(Me.chkConvert_Dates)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl7, "UltraExplorerBarContainerControl7")
        Me.UltraExplorerBarContainerControl7.Name = "UltraExplorerBarContainerControl7"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtConvert_Factors
        '
        resources.ApplyResources(Me.txtConvert_Factors, "txtConvert_Factors")
        Me.txtConvert_Factors.Name = "txtConvert_Factors"
        Me.txtConvert_Factors.ShowOverflowIndicator = True
        '
        'chkConvert_Dates
        '
        resources.ApplyResources(Me.chkConvert_Dates, "chkConvert_Dates")
        Me.chkConvert_Dates.Checked = True
        Me.chkConvert_Dates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConvert_Dates.Name = "chkConvert_Dates"
        Me.chkConvert_Dates.UseVisualStyleBackColor = True
        '
        'tbpSheetText
        '
        Me.tbpSheetText.Controls.Add(Me.exbText)
        resources.ApplyResources(Me.tbpSheetText, "tbpSheetText")
        Me.tbpSheetText.Name = "tbpSheetText"
        '
        'exbText
        '
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl3)
        resources.ApplyResources(Me.exbText, "exbText")
        UltraExplorerBarGroup5.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup5.Settings.ContainerHeight = 43
        resources.ApplyResources(UltraExplorerBarGroup5, "UltraExplorerBarGroup5")
        UltraExplorerBarGroup5.ForceApplyResources = ""
        UltraExplorerBarGroup6.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup6.Expanded = False
        UltraExplorerBarGroup6.Settings.ContainerHeight = 114
        resources.ApplyResources(UltraExplorerBarGroup6, "UltraExplorerBarGroup6")
        UltraExplorerBarGroup6.ForceApplyResources = ""
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl3
        UltraExplorerBarGroup1.Expanded = False
        UltraExplorerBarGroup1.Settings.ContainerHeight = 81
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        Me.exbText.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup5, UltraExplorerBarGroup6, UltraExplorerBarGroup1})
        Me.exbText.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Panel
        Me.exbText.Name = "exbText"
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        ScrollBarLook1.Appearance = Appearance5
        Me.exbText.ScrollBarLook = ScrollBarLook1
        Me.exbText.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbText.TabStop = False
        Me.exbText.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'tbpSheetDBase
        '
        Me.tbpSheetDBase.Controls.Add(Me.exbDBase)
        resources.ApplyResources(Me.tbpSheetDBase, "tbpSheetDBase")
        Me.tbpSheetDBase.Name = "tbpSheetDBase"
        '
        'exbDBase
        '
        Me.exbDBase.Controls.Add(Me.UltraExplorerBarContainerControl6)
        resources.ApplyResources(Me.exbDBase, "exbDBase")
        UltraExplorerBarGroup7.Container = Me.UltraExplorerBarContainerControl6
        UltraExplorerBarGroup7.Settings.ContainerHeight = 79
        resources.ApplyResources(UltraExplorerBarGroup7, "UltraExplorerBarGroup7")
        UltraExplorerBarGroup7.ForceApplyResources = ""
        Me.exbDBase.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup7})
        Me.exbDBase.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Panel
        Me.exbDBase.Name = "exbDBase"
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        ScrollBarLook2.Appearance = Appearance6
        Me.exbDBase.ScrollBarLook = ScrollBarLook2
        Me.exbDBase.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbDBase.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'tbpSheetStata
        '
        Me.tbpSheetStata.Controls.Add(Me.exbStata)
        resources.ApplyResources(Me.tbpSheetStata, "tbpSheetStata")
        Me.tbpSheetStata.Name = "tbpSheetStata"
        '
        'exbStata
        '
        Me.exbStata.Controls.Add(Me.UltraExplorerBarContainerControl7)
        resources.ApplyResources(Me.exbStata, "exbStata")
        UltraExplorerBarGroup8.Container = Me.UltraExplorerBarContainerControl7
        UltraExplorerBarGroup8.Settings.ContainerHeight = 79
        resources.ApplyResources(UltraExplorerBarGroup8, "UltraExplorerBarGroup8")
        UltraExplorerBarGroup8.ForceApplyResources = ""
        Me.exbStata.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup8})
        Me.exbStata.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.Panel
        Me.exbStata.Name = "exbStata"
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        ScrollBarLook3.Appearance = Appearance7
        Me.exbStata.ScrollBarLook = ScrollBarLook3
        Me.exbStata.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbStata.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'frmExportDataset
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportDataset"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOptions.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl2.PerformLayout()
        CType(Me.rdbDelimiterVariable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        Me.UltraExplorerBarContainerControl6.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl6.PerformLayout()
        CType(Me.txtMax_Nchar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl7.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl7.PerformLayout()
        CType(Me.txtConvert_Factors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSheetText.ResumeLayout(False)
        CType(Me.exbText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbText.ResumeLayout(False)
        Me.tbpSheetDBase.ResumeLayout(False)
        CType(Me.exbDBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbDBase.ResumeLayout(False)
        Me.tbpSheetStata.ResumeLayout(False)
        CType(Me.exbStata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbStata.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents tabOptions As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents txtFileName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lstDataFrame As System.Windows.Forms.ListBox
    Friend WithEvents tbpSheetText As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents exbText As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents txtVariableDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents rdbDelimiterVariable As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents tbpSheetDBase As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents exbDBase As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents chkFactor2Char As System.Windows.Forms.CheckBox
    Friend WithEvents tbpSheetStata As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents exbStata As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents chkConvert_Dates As System.Windows.Forms.CheckBox
    Friend WithEvents txtMax_Nchar As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkRow_Names As System.Windows.Forms.CheckBox
    Friend WithEvents chkCol_Names As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtConvert_Factors As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents chkQuote As System.Windows.Forms.CheckBox
    Friend WithEvents txtNa_Strings As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDec As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
