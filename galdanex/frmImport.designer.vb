<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim UltraExplorerBar_Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim UltraExplorerBar_Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab12 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.tbpExcel = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbExcel = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl5 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkExcelRowHeaders = New System.Windows.Forms.CheckBox()
        Me.chkExcelColumnHeaders = New System.Windows.Forms.CheckBox()
        Me.UltraExplorerBarContainerControl6 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lstSheetNames = New System.Windows.Forms.ListBox()
        Me.tbpText = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbText = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkImportHeadersCase = New System.Windows.Forms.CheckBox()
        Me.chkImportHeadersVariable = New System.Windows.Forms.CheckBox()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtVariableDelimiter = New System.Windows.Forms.TextBox()
        Me.rdbDelimiterVariable = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtCaseDelimiter = New System.Windows.Forms.TextBox()
        Me.rdbDelimiterCase = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.UltraExplorerBarContainerControl4 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.rdbEncoding = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.tabOptions = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.DataView = New FarPoint.Win.Spread.FpSpread()
        Me.DataView_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.txtFileName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpImport = New System.Windows.Forms.TableLayoutPanel()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tbpExcel.SuspendLayout()
        CType(Me.exbExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbExcel.SuspendLayout()
        Me.UltraExplorerBarContainerControl5.SuspendLayout()
        Me.UltraExplorerBarContainerControl6.SuspendLayout()
        Me.tbpText.SuspendLayout()
        CType(Me.exbText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbText.SuspendLayout()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.rdbDelimiterVariable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        CType(Me.rdbDelimiterCase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl4.SuspendLayout()
        CType(Me.rdbEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOptions.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.DataView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataView_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tlpImport.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbpExcel
        '
        Me.tbpExcel.Controls.Add(Me.exbExcel)
        resources.ApplyResources(Me.tbpExcel, "tbpExcel")
        Me.tbpExcel.Name = "tbpExcel"
        '
        'exbExcel
        '
        Me.exbExcel.Controls.Add(Me.UltraExplorerBarContainerControl5)
        Me.exbExcel.Controls.Add(Me.UltraExplorerBarContainerControl6)
        resources.ApplyResources(Me.exbExcel, "exbExcel")
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl5
        UltraExplorerBarGroup1.Settings.ContainerHeight = 49
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl6
        UltraExplorerBarGroup2.Settings.ContainerHeight = 219
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbExcel.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Me.exbExcel.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbExcel.Name = "exbExcel"
        UltraExplorerBar_Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook1.Appearance = UltraExplorerBar_Appearance1
        Me.exbExcel.ScrollBarLook = ScrollBarLook1
        Me.exbExcel.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbExcel.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.VisualStudio2005
        '
        'UltraExplorerBarContainerControl5
        '
        Me.UltraExplorerBarContainerControl5.Controls.Add(Me.chkExcelRowHeaders)
        Me.UltraExplorerBarContainerControl5.Controls.Add(Me.chkExcelColumnHeaders)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl5, "UltraExplorerBarContainerControl5")
        Me.UltraExplorerBarContainerControl5.Name = "UltraExplorerBarContainerControl5"
        '
        'chkExcelRowHeaders
        '
        resources.ApplyResources(Me.chkExcelRowHeaders, "chkExcelRowHeaders")
        Me.chkExcelRowHeaders.Name = "chkExcelRowHeaders"
        Me.chkExcelRowHeaders.UseVisualStyleBackColor = True
        '
        'chkExcelColumnHeaders
        '
        resources.ApplyResources(Me.chkExcelColumnHeaders, "chkExcelColumnHeaders")
        Me.chkExcelColumnHeaders.Name = "chkExcelColumnHeaders"
        Me.chkExcelColumnHeaders.UseVisualStyleBackColor = True
        '
        'UltraExplorerBarContainerControl6
        '
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.lstSheetNames)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl6, "UltraExplorerBarContainerControl6")
        Me.UltraExplorerBarContainerControl6.Name = "UltraExplorerBarContainerControl6"
        '
        'lstSheetNames
        '
        resources.ApplyResources(Me.lstSheetNames, "lstSheetNames")
        Me.lstSheetNames.FormattingEnabled = True
        Me.lstSheetNames.Name = "lstSheetNames"
        '
        'tbpText
        '
        Me.tbpText.Controls.Add(Me.exbText)
        resources.ApplyResources(Me.tbpText, "tbpText")
        Me.tbpText.Name = "tbpText"
        '
        'exbText
        '
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl3)
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl4)
        resources.ApplyResources(Me.exbText, "exbText")
        UltraExplorerBarGroup5.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup5.Settings.ContainerHeight = 49
        resources.ApplyResources(UltraExplorerBarGroup5, "UltraExplorerBarGroup5")
        UltraExplorerBarGroup5.ForceApplyResources = ""
        UltraExplorerBarGroup6.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup6.Settings.ContainerHeight = 98
        resources.ApplyResources(UltraExplorerBarGroup6, "UltraExplorerBarGroup6")
        UltraExplorerBarGroup6.ForceApplyResources = ""
        UltraExplorerBarGroup7.Container = Me.UltraExplorerBarContainerControl3
        UltraExplorerBarGroup7.Expanded = False
        UltraExplorerBarGroup7.Settings.ContainerHeight = 85
        resources.ApplyResources(UltraExplorerBarGroup7, "UltraExplorerBarGroup7")
        UltraExplorerBarGroup7.ForceApplyResources = ""
        UltraExplorerBarGroup8.Container = Me.UltraExplorerBarContainerControl4
        UltraExplorerBarGroup8.Expanded = False
        UltraExplorerBarGroup8.Settings.ContainerHeight = 95
        resources.ApplyResources(UltraExplorerBarGroup8, "UltraExplorerBarGroup8")
        UltraExplorerBarGroup8.ForceApplyResources = ""
        Me.exbText.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup5, UltraExplorerBarGroup6, UltraExplorerBarGroup7, UltraExplorerBarGroup8})
        Me.exbText.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbText.Name = "exbText"
        UltraExplorerBar_Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook2.Appearance = UltraExplorerBar_Appearance2
        Me.exbText.ScrollBarLook = ScrollBarLook2
        Me.exbText.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbText.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.VisualStudio2005
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkImportHeadersCase)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkImportHeadersVariable)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'chkImportHeadersCase
        '
        resources.ApplyResources(Me.chkImportHeadersCase, "chkImportHeadersCase")
        Me.chkImportHeadersCase.Name = "chkImportHeadersCase"
        Me.chkImportHeadersCase.UseVisualStyleBackColor = True
        '
        'chkImportHeadersVariable
        '
        resources.ApplyResources(Me.chkImportHeadersVariable, "chkImportHeadersVariable")
        Me.chkImportHeadersVariable.Name = "chkImportHeadersVariable"
        Me.chkImportHeadersVariable.UseVisualStyleBackColor = True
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
        Me.rdbDelimiterVariable.CheckedIndex = 0
        resources.ApplyResources(Me.rdbDelimiterVariable, "rdbDelimiterVariable")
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
        Me.rdbDelimiterVariable.ItemSpacingVertical = 2
        Me.rdbDelimiterVariable.Name = "rdbDelimiterVariable"
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.txtCaseDelimiter)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.rdbDelimiterCase)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'txtCaseDelimiter
        '
        resources.ApplyResources(Me.txtCaseDelimiter, "txtCaseDelimiter")
        Me.txtCaseDelimiter.Name = "txtCaseDelimiter"
        '
        'rdbDelimiterCase
        '
        Me.rdbDelimiterCase.CheckedIndex = 0
        resources.ApplyResources(Me.rdbDelimiterCase, "rdbDelimiterCase")
        Me.rdbDelimiterCase.ItemOrigin = New System.Drawing.Point(5, 3)
        ValueListItem11.DataValue = "Default Item"
        resources.ApplyResources(ValueListItem11, "ValueListItem11")
        ValueListItem11.ForceApplyResources = ""
        ValueListItem12.DataValue = "ValueListItem1"
        resources.ApplyResources(ValueListItem12, "ValueListItem12")
        ValueListItem12.ForceApplyResources = ""
        ValueListItem13.DataValue = "ValueListItem2"
        resources.ApplyResources(ValueListItem13, "ValueListItem13")
        ValueListItem13.ForceApplyResources = ""
        ValueListItem14.DataValue = "ValueListItem4"
        resources.ApplyResources(ValueListItem14, "ValueListItem14")
        ValueListItem14.ForceApplyResources = ""
        Me.rdbDelimiterCase.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem11, ValueListItem12, ValueListItem13, ValueListItem14})
        Me.rdbDelimiterCase.ItemSpacingVertical = 2
        Me.rdbDelimiterCase.Name = "rdbDelimiterCase"
        '
        'UltraExplorerBarContainerControl4
        '
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.rdbEncoding)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl4, "UltraExplorerBarContainerControl4")
        Me.UltraExplorerBarContainerControl4.Name = "UltraExplorerBarContainerControl4"
        '
        'rdbEncoding
        '
        Me.rdbEncoding.CheckedIndex = 0
        resources.ApplyResources(Me.rdbEncoding, "rdbEncoding")
        Me.rdbEncoding.ItemOrigin = New System.Drawing.Point(5, 3)
        ValueListItem20.DataValue = "ValueListItem1"
        resources.ApplyResources(ValueListItem20, "ValueListItem2")
        ValueListItem20.ForceApplyResources = ""
        ValueListItem21.DataValue = "ValueListItem2"
        resources.ApplyResources(ValueListItem21, "ValueListItem3")
        ValueListItem21.ForceApplyResources = ""
        ValueListItem22.DataValue = "ValueListItem3"
        resources.ApplyResources(ValueListItem22, "ValueListItem4")
        ValueListItem22.ForceApplyResources = ""
        ValueListItem23.DataValue = "ValueListItem4"
        resources.ApplyResources(ValueListItem23, "ValueListItem5")
        ValueListItem23.ForceApplyResources = ""
        ValueListItem24.DataValue = "ValueListItem5"
        resources.ApplyResources(ValueListItem24, "ValueListItem6")
        ValueListItem24.ForceApplyResources = ""
        Me.rdbEncoding.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23, ValueListItem24})
        Me.rdbEncoding.ItemSpacingVertical = 2
        Me.rdbEncoding.Name = "rdbEncoding"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraGroupBox3)
        Me.SplitContainer1.TabStop = False
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance4.BackColor = System.Drawing.SystemColors.Control
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance4
        Me.UltraGroupBox2.Controls.Add(Me.tabOptions)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabOptions.Controls.Add(Me.tbpExcel)
        Me.tabOptions.Controls.Add(Me.tbpText)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabOptions.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.VisualStudio
        UltraTab11.TabPage = Me.tbpExcel
        resources.ApplyResources(UltraTab11, "UltraTab11")
        UltraTab11.ForceApplyResources = ""
        UltraTab12.TabPage = Me.tbpText
        resources.ApplyResources(UltraTab12, "UltraTab12")
        UltraTab12.ForceApplyResources = ""
        Me.tabOptions.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab11, UltraTab12})
        Me.tabOptions.TabStop = False
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance8.BackColor = System.Drawing.SystemColors.Control
        Appearance8.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox3.ContentAreaAppearance = Appearance8
        Me.UltraGroupBox3.Controls.Add(Me.DataView)
        resources.ApplyResources(Me.UltraGroupBox3, "UltraGroupBox3")
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'DataView
        '
        resources.ApplyResources(Me.DataView, "DataView")
        Me.DataView.Name = "DataView"
        Me.DataView.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.DataView_Sheet1})
        Me.DataView_Sheet1.Reset()
        Me.DataView_Sheet1.SheetName = "Sheet1"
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
        'txtFileName
        '
        resources.ApplyResources(Me.txtFileName, "txtFileName")
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.ShowOverflowIndicator = True
        '
        'cmdBrowse
        '
        resources.ApplyResources(Me.cmdBrowse, "cmdBrowse")
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'UltraGroupBox1
        '
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance12.BackColor = System.Drawing.SystemColors.Control
        Appearance12.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance12
        Me.UltraGroupBox1.ContentPadding.Top = 3
        Me.UltraGroupBox1.Controls.Add(Me.txtFileName)
        Me.UltraGroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.cmdBrowse, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'tlpImport
        '
        resources.ApplyResources(Me.tlpImport, "tlpImport")
        Me.tlpImport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpImport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpImport.Controls.Add(Me.UltraGroupBox4, 0, 0)
        Me.tlpImport.Controls.Add(Me.UltraGroupBox1, 1, 0)
        Me.tlpImport.Name = "tlpImport"
        '
        'UltraGroupBox4
        '
        resources.ApplyResources(Me.UltraGroupBox4, "UltraGroupBox4")
        Me.UltraGroupBox4.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance5.BackColor = System.Drawing.SystemColors.Control
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox4.ContentAreaAppearance = Appearance5
        Me.UltraGroupBox4.ContentPadding.Right = 3
        Me.UltraGroupBox4.ContentPadding.Top = 6
        Me.UltraGroupBox4.Controls.Add(Me.txtName)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        Me.txtName.ShowOverflowIndicator = True
        '
        'frmImport
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.tlpImport)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.tbpExcel.ResumeLayout(False)
        CType(Me.exbExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbExcel.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl5.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl5.PerformLayout()
        Me.UltraExplorerBarContainerControl6.ResumeLayout(False)
        Me.tbpText.ResumeLayout(False)
        CType(Me.exbText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbText.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl2.PerformLayout()
        CType(Me.rdbDelimiterVariable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        CType(Me.rdbDelimiterCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl4.ResumeLayout(False)
        CType(Me.rdbEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOptions.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.DataView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataView_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.tlpImport.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtFileName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents DataView As FarPoint.Win.Spread.FpSpread
    Friend WithEvents DataView_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents tabOptions As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tbpExcel As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpText As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents chkExcelRowHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcelColumnHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportHeadersCase As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportHeadersVariable As System.Windows.Forms.CheckBox
    Friend WithEvents rdbDelimiterVariable As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents txtVariableDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents txtCaseDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents rdbDelimiterCase As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents rdbEncoding As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents lstSheetNames As System.Windows.Forms.ListBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents exbText As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents exbExcel As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpImport As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtName As Infragistics.Win.UltraWinEditors.UltraTextEditor

End Class
