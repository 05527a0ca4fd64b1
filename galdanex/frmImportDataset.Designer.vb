<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportDataset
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportDataset))
        Dim UltraExplorerBarGroup18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup19 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup20 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook11 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim UltraExplorerBarGroup21 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook12 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup22 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook13 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup23 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook14 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup24 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook15 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup25 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook16 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup26 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook17 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup27 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ScrollBarLook18 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.tbpText = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbText = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkRow_Names = New System.Windows.Forms.CheckBox()
        Me.chkHeader = New System.Windows.Forms.CheckBox()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtVariableDelimiter = New System.Windows.Forms.TextBox()
        Me.rdbDelimiterVariable = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.UltraExplorerBarContainerControl10 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtNa_Strings = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDec = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbpSPSS = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbSPSS = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkTrim_Values = New System.Windows.Forms.CheckBox()
        Me.chkTrim_Factor_Names = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtkMax_Value_Labels = New System.Windows.Forms.TextBox()
        Me.chkConvertName = New System.Windows.Forms.CheckBox()
        Me.chkUse_Value_Labels = New System.Windows.Forms.CheckBox()
        Me.tbpSAS = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbSAS = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl4 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.tbpMinitab = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbMiniTab = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl5 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.tbpDBase = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbDBase = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl6 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkNot_As_Is = New System.Windows.Forms.CheckBox()
        Me.tbpStata = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbStata = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl7 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkConvert_Underscore = New System.Windows.Forms.CheckBox()
        Me.chkConvert_Factors = New System.Windows.Forms.CheckBox()
        Me.chkConvert_Dates = New System.Windows.Forms.CheckBox()
        Me.tbpEpiInfo = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbEpiInfo = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl8 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.chkLower_Case_Names = New System.Windows.Forms.CheckBox()
        Me.chkGuess_Broken_Dates = New System.Windows.Forms.CheckBox()
        Me.chkRead_Deleted = New System.Windows.Forms.CheckBox()
        Me.tbpSystat = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.exbSystat = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraExplorerBarContainerControl9 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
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
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboDataset = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.tbpText.SuspendLayout()
        CType(Me.exbText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbText.SuspendLayout()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.rdbDelimiterVariable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl10.SuspendLayout()
        Me.tbpSPSS.SuspendLayout()
        CType(Me.exbSPSS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbSPSS.SuspendLayout()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.tbpSAS.SuspendLayout()
        CType(Me.exbSAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbSAS.SuspendLayout()
        Me.tbpMinitab.SuspendLayout()
        CType(Me.exbMiniTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbMiniTab.SuspendLayout()
        Me.tbpDBase.SuspendLayout()
        CType(Me.exbDBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbDBase.SuspendLayout()
        Me.UltraExplorerBarContainerControl6.SuspendLayout()
        Me.tbpStata.SuspendLayout()
        CType(Me.exbStata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStata.SuspendLayout()
        Me.UltraExplorerBarContainerControl7.SuspendLayout()
        Me.tbpEpiInfo.SuspendLayout()
        CType(Me.exbEpiInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbEpiInfo.SuspendLayout()
        Me.UltraExplorerBarContainerControl8.SuspendLayout()
        Me.tbpSystat.SuspendLayout()
        CType(Me.exbSystat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbSystat.SuspendLayout()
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
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.cboDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbpText
        '
        Me.tbpText.Controls.Add(Me.exbText)
        Me.tbpText.Controls.Add(Me.TextBox1)
        Me.tbpText.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.tbpText, "tbpText")
        Me.tbpText.Name = "tbpText"
        '
        'exbText
        '
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.exbText.Controls.Add(Me.UltraExplorerBarContainerControl10)
        resources.ApplyResources(Me.exbText, "exbText")
        UltraExplorerBarGroup18.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup18.Settings.ContainerHeight = 49
        resources.ApplyResources(UltraExplorerBarGroup18, "UltraExplorerBarGroup5")
        UltraExplorerBarGroup18.ForceApplyResources = ""
        UltraExplorerBarGroup19.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup19.Settings.ContainerHeight = 112
        resources.ApplyResources(UltraExplorerBarGroup19, "UltraExplorerBarGroup6")
        UltraExplorerBarGroup19.ForceApplyResources = ""
        UltraExplorerBarGroup20.Container = Me.UltraExplorerBarContainerControl10
        UltraExplorerBarGroup20.Settings.ContainerHeight = 76
        resources.ApplyResources(UltraExplorerBarGroup20, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup20.ForceApplyResources = ""
        Me.exbText.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup18, UltraExplorerBarGroup19, UltraExplorerBarGroup20})
        Me.exbText.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbText.Name = "exbText"
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook11.Appearance = Appearance5
        Me.exbText.ScrollBarLook = ScrollBarLook11
        Me.exbText.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbText.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkRow_Names)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkHeader)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'chkRow_Names
        '
        resources.ApplyResources(Me.chkRow_Names, "chkRow_Names")
        Me.chkRow_Names.Name = "chkRow_Names"
        Me.chkRow_Names.UseVisualStyleBackColor = True
        '
        'chkHeader
        '
        resources.ApplyResources(Me.chkHeader, "chkHeader")
        Me.chkHeader.Checked = True
        Me.chkHeader.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHeader.Name = "chkHeader"
        Me.chkHeader.UseVisualStyleBackColor = True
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
        Me.rdbDelimiterVariable.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.rdbDelimiterVariable.CheckedIndex = 0
        resources.ApplyResources(Me.rdbDelimiterVariable, "rdbDelimiterVariable")
        Me.rdbDelimiterVariable.ItemOrigin = New System.Drawing.Point(5, 3)
        ValueListItem11.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem11.DataValue = "Default Item"
        resources.ApplyResources(ValueListItem11, "ValueListItem15")
        ValueListItem11.ForceApplyResources = ""
        ValueListItem12.DataValue = "ValueListItem1"
        resources.ApplyResources(ValueListItem12, "ValueListItem16")
        ValueListItem12.ForceApplyResources = ""
        ValueListItem13.DataValue = "ValueListItem2"
        resources.ApplyResources(ValueListItem13, "ValueListItem17")
        ValueListItem13.ForceApplyResources = ""
        ValueListItem14.DataValue = "ValueListItem3"
        resources.ApplyResources(ValueListItem14, "ValueListItem18")
        ValueListItem14.ForceApplyResources = ""
        ValueListItem15.DataValue = "ValueListItem4"
        resources.ApplyResources(ValueListItem15, "ValueListItem19")
        ValueListItem15.ForceApplyResources = ""
        Me.rdbDelimiterVariable.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem11, ValueListItem12, ValueListItem13, ValueListItem14, ValueListItem15})
        Me.rdbDelimiterVariable.ItemSpacingVertical = 4
        Me.rdbDelimiterVariable.Name = "rdbDelimiterVariable"
        '
        'UltraExplorerBarContainerControl10
        '
        Me.UltraExplorerBarContainerControl10.Controls.Add(Me.txtNa_Strings)
        Me.UltraExplorerBarContainerControl10.Controls.Add(Me.Label4)
        Me.UltraExplorerBarContainerControl10.Controls.Add(Me.txtDec)
        Me.UltraExplorerBarContainerControl10.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl10, "UltraExplorerBarContainerControl10")
        Me.UltraExplorerBarContainerControl10.Name = "UltraExplorerBarContainerControl10"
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
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'tbpSPSS
        '
        Me.tbpSPSS.Controls.Add(Me.exbSPSS)
        resources.ApplyResources(Me.tbpSPSS, "tbpSPSS")
        Me.tbpSPSS.Name = "tbpSPSS"
        '
        'exbSPSS
        '
        Me.exbSPSS.Controls.Add(Me.UltraExplorerBarContainerControl3)
        resources.ApplyResources(Me.exbSPSS, "exbSPSS")
        UltraExplorerBarGroup21.Container = Me.UltraExplorerBarContainerControl3
        UltraExplorerBarGroup21.Settings.ContainerHeight = 251
        resources.ApplyResources(UltraExplorerBarGroup21, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup21.ForceApplyResources = ""
        Me.exbSPSS.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup21})
        Me.exbSPSS.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbSPSS.Name = "exbSPSS"
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook12.Appearance = Appearance6
        Me.exbSPSS.ScrollBarLook = ScrollBarLook12
        Me.exbSPSS.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbSPSS.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.chkTrim_Values)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.chkTrim_Factor_Names)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.Label1)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.txtkMax_Value_Labels)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.chkConvertName)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.chkUse_Value_Labels)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'chkTrim_Values
        '
        resources.ApplyResources(Me.chkTrim_Values, "chkTrim_Values")
        Me.chkTrim_Values.Checked = True
        Me.chkTrim_Values.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrim_Values.Name = "chkTrim_Values"
        Me.chkTrim_Values.UseVisualStyleBackColor = True
        '
        'chkTrim_Factor_Names
        '
        resources.ApplyResources(Me.chkTrim_Factor_Names, "chkTrim_Factor_Names")
        Me.chkTrim_Factor_Names.Name = "chkTrim_Factor_Names"
        Me.chkTrim_Factor_Names.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtkMax_Value_Labels
        '
        resources.ApplyResources(Me.txtkMax_Value_Labels, "txtkMax_Value_Labels")
        Me.txtkMax_Value_Labels.Name = "txtkMax_Value_Labels"
        '
        'chkConvertName
        '
        resources.ApplyResources(Me.chkConvertName, "chkConvertName")
        Me.chkConvertName.Checked = True
        Me.chkConvertName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConvertName.Name = "chkConvertName"
        Me.chkConvertName.UseVisualStyleBackColor = True
        '
        'chkUse_Value_Labels
        '
        resources.ApplyResources(Me.chkUse_Value_Labels, "chkUse_Value_Labels")
        Me.chkUse_Value_Labels.Checked = True
        Me.chkUse_Value_Labels.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse_Value_Labels.Name = "chkUse_Value_Labels"
        Me.chkUse_Value_Labels.UseVisualStyleBackColor = True
        '
        'tbpSAS
        '
        Me.tbpSAS.Controls.Add(Me.exbSAS)
        resources.ApplyResources(Me.tbpSAS, "tbpSAS")
        Me.tbpSAS.Name = "tbpSAS"
        '
        'exbSAS
        '
        Me.exbSAS.Controls.Add(Me.UltraExplorerBarContainerControl4)
        resources.ApplyResources(Me.exbSAS, "exbSAS")
        UltraExplorerBarGroup22.Container = Me.UltraExplorerBarContainerControl4
        resources.ApplyResources(UltraExplorerBarGroup22, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup22.ForceApplyResources = ""
        Me.exbSAS.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup22})
        Me.exbSAS.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbSAS.Name = "exbSAS"
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook13.Appearance = Appearance7
        Me.exbSAS.ScrollBarLook = ScrollBarLook13
        Me.exbSAS.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbSAS.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'UltraExplorerBarContainerControl4
        '
        resources.ApplyResources(Me.UltraExplorerBarContainerControl4, "UltraExplorerBarContainerControl4")
        Me.UltraExplorerBarContainerControl4.Name = "UltraExplorerBarContainerControl4"
        '
        'tbpMinitab
        '
        Me.tbpMinitab.Controls.Add(Me.exbMiniTab)
        resources.ApplyResources(Me.tbpMinitab, "tbpMinitab")
        Me.tbpMinitab.Name = "tbpMinitab"
        '
        'exbMiniTab
        '
        Me.exbMiniTab.Controls.Add(Me.UltraExplorerBarContainerControl5)
        resources.ApplyResources(Me.exbMiniTab, "exbMiniTab")
        UltraExplorerBarGroup23.Container = Me.UltraExplorerBarContainerControl5
        resources.ApplyResources(UltraExplorerBarGroup23, "UltraExplorerBarGroup4")
        UltraExplorerBarGroup23.ForceApplyResources = ""
        Me.exbMiniTab.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup23})
        Me.exbMiniTab.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbMiniTab.Name = "exbMiniTab"
        Appearance8.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook14.Appearance = Appearance8
        Me.exbMiniTab.ScrollBarLook = ScrollBarLook14
        Me.exbMiniTab.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbMiniTab.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'UltraExplorerBarContainerControl5
        '
        resources.ApplyResources(Me.UltraExplorerBarContainerControl5, "UltraExplorerBarContainerControl5")
        Me.UltraExplorerBarContainerControl5.Name = "UltraExplorerBarContainerControl5"
        '
        'tbpDBase
        '
        Me.tbpDBase.Controls.Add(Me.exbDBase)
        resources.ApplyResources(Me.tbpDBase, "tbpDBase")
        Me.tbpDBase.Name = "tbpDBase"
        '
        'exbDBase
        '
        Me.exbDBase.Controls.Add(Me.UltraExplorerBarContainerControl6)
        resources.ApplyResources(Me.exbDBase, "exbDBase")
        UltraExplorerBarGroup24.Container = Me.UltraExplorerBarContainerControl6
        resources.ApplyResources(UltraExplorerBarGroup24, "UltraExplorerBarGroup7")
        UltraExplorerBarGroup24.ForceApplyResources = ""
        Me.exbDBase.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup24})
        Me.exbDBase.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbDBase.Name = "exbDBase"
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook15.Appearance = Appearance9
        Me.exbDBase.ScrollBarLook = ScrollBarLook15
        Me.exbDBase.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbDBase.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'UltraExplorerBarContainerControl6
        '
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.chkNot_As_Is)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl6, "UltraExplorerBarContainerControl6")
        Me.UltraExplorerBarContainerControl6.Name = "UltraExplorerBarContainerControl6"
        '
        'chkNot_As_Is
        '
        resources.ApplyResources(Me.chkNot_As_Is, "chkNot_As_Is")
        Me.chkNot_As_Is.Checked = True
        Me.chkNot_As_Is.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNot_As_Is.Name = "chkNot_As_Is"
        Me.chkNot_As_Is.UseVisualStyleBackColor = True
        '
        'tbpStata
        '
        Me.tbpStata.Controls.Add(Me.exbStata)
        resources.ApplyResources(Me.tbpStata, "tbpStata")
        Me.tbpStata.Name = "tbpStata"
        '
        'exbStata
        '
        Me.exbStata.Controls.Add(Me.UltraExplorerBarContainerControl7)
        resources.ApplyResources(Me.exbStata, "exbStata")
        UltraExplorerBarGroup25.Container = Me.UltraExplorerBarContainerControl7
        UltraExplorerBarGroup25.Settings.ContainerHeight = 223
        resources.ApplyResources(UltraExplorerBarGroup25, "UltraExplorerBarGroup8")
        UltraExplorerBarGroup25.ForceApplyResources = ""
        Me.exbStata.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup25})
        Me.exbStata.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbStata.Name = "exbStata"
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook16.Appearance = Appearance10
        Me.exbStata.ScrollBarLook = ScrollBarLook16
        Me.exbStata.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbStata.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'UltraExplorerBarContainerControl7
        '
        Me.UltraExplorerBarContainerControl7.Controls.Add(Me.chkConvert_Underscore)
        Me.UltraExplorerBarContainerControl7.Controls.Add(Me.chkConvert_Factors)
        Me.UltraExplorerBarContainerControl7.Controls.Add(Me.chkConvert_Dates)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl7, "UltraExplorerBarContainerControl7")
        Me.UltraExplorerBarContainerControl7.Name = "UltraExplorerBarContainerControl7"
        '
        'chkConvert_Underscore
        '
        resources.ApplyResources(Me.chkConvert_Underscore, "chkConvert_Underscore")
        Me.chkConvert_Underscore.Name = "chkConvert_Underscore"
        Me.chkConvert_Underscore.UseVisualStyleBackColor = True
        '
        'chkConvert_Factors
        '
        resources.ApplyResources(Me.chkConvert_Factors, "chkConvert_Factors")
        Me.chkConvert_Factors.Checked = True
        Me.chkConvert_Factors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConvert_Factors.Name = "chkConvert_Factors"
        Me.chkConvert_Factors.UseVisualStyleBackColor = True
        '
        'chkConvert_Dates
        '
        resources.ApplyResources(Me.chkConvert_Dates, "chkConvert_Dates")
        Me.chkConvert_Dates.Checked = True
        Me.chkConvert_Dates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConvert_Dates.Name = "chkConvert_Dates"
        Me.chkConvert_Dates.UseVisualStyleBackColor = True
        '
        'tbpEpiInfo
        '
        Me.tbpEpiInfo.Controls.Add(Me.exbEpiInfo)
        resources.ApplyResources(Me.tbpEpiInfo, "tbpEpiInfo")
        Me.tbpEpiInfo.Name = "tbpEpiInfo"
        '
        'exbEpiInfo
        '
        Me.exbEpiInfo.Controls.Add(Me.UltraExplorerBarContainerControl8)
        resources.ApplyResources(Me.exbEpiInfo, "exbEpiInfo")
        UltraExplorerBarGroup26.Container = Me.UltraExplorerBarContainerControl8
        resources.ApplyResources(UltraExplorerBarGroup26, "UltraExplorerBarGroup9")
        UltraExplorerBarGroup26.ForceApplyResources = ""
        Me.exbEpiInfo.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup26})
        Me.exbEpiInfo.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbEpiInfo.Name = "exbEpiInfo"
        Appearance11.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook17.Appearance = Appearance11
        Me.exbEpiInfo.ScrollBarLook = ScrollBarLook17
        Me.exbEpiInfo.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbEpiInfo.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'UltraExplorerBarContainerControl8
        '
        Me.UltraExplorerBarContainerControl8.Controls.Add(Me.chkLower_Case_Names)
        Me.UltraExplorerBarContainerControl8.Controls.Add(Me.chkGuess_Broken_Dates)
        Me.UltraExplorerBarContainerControl8.Controls.Add(Me.chkRead_Deleted)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl8, "UltraExplorerBarContainerControl8")
        Me.UltraExplorerBarContainerControl8.Name = "UltraExplorerBarContainerControl8"
        '
        'chkLower_Case_Names
        '
        resources.ApplyResources(Me.chkLower_Case_Names, "chkLower_Case_Names")
        Me.chkLower_Case_Names.Name = "chkLower_Case_Names"
        Me.chkLower_Case_Names.UseVisualStyleBackColor = True
        '
        'chkGuess_Broken_Dates
        '
        resources.ApplyResources(Me.chkGuess_Broken_Dates, "chkGuess_Broken_Dates")
        Me.chkGuess_Broken_Dates.Name = "chkGuess_Broken_Dates"
        Me.chkGuess_Broken_Dates.UseVisualStyleBackColor = True
        '
        'chkRead_Deleted
        '
        resources.ApplyResources(Me.chkRead_Deleted, "chkRead_Deleted")
        Me.chkRead_Deleted.Name = "chkRead_Deleted"
        Me.chkRead_Deleted.UseVisualStyleBackColor = True
        '
        'tbpSystat
        '
        Me.tbpSystat.Controls.Add(Me.exbSystat)
        resources.ApplyResources(Me.tbpSystat, "tbpSystat")
        Me.tbpSystat.Name = "tbpSystat"
        '
        'exbSystat
        '
        Me.exbSystat.Controls.Add(Me.UltraExplorerBarContainerControl9)
        resources.ApplyResources(Me.exbSystat, "exbSystat")
        UltraExplorerBarGroup27.Container = Me.UltraExplorerBarContainerControl9
        resources.ApplyResources(UltraExplorerBarGroup27, "UltraExplorerBarGroup10")
        UltraExplorerBarGroup27.ForceApplyResources = ""
        Me.exbSystat.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup27})
        Me.exbSystat.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbSystat.Name = "exbSystat"
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook18.Appearance = Appearance12
        Me.exbSystat.ScrollBarLook = ScrollBarLook18
        Me.exbSystat.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbSystat.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'UltraExplorerBarContainerControl9
        '
        resources.ApplyResources(Me.UltraExplorerBarContainerControl9, "UltraExplorerBarContainerControl9")
        Me.UltraExplorerBarContainerControl9.Name = "UltraExplorerBarContainerControl9"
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
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabOptions.Controls.Add(Me.tbpSPSS)
        Me.tabOptions.Controls.Add(Me.tbpText)
        Me.tabOptions.Controls.Add(Me.tbpSAS)
        Me.tabOptions.Controls.Add(Me.tbpMinitab)
        Me.tabOptions.Controls.Add(Me.tbpDBase)
        Me.tabOptions.Controls.Add(Me.tbpStata)
        Me.tabOptions.Controls.Add(Me.tbpEpiInfo)
        Me.tabOptions.Controls.Add(Me.tbpSystat)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabOptions.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2003
        UltraTab10.Key = "SheetText"
        UltraTab10.TabPage = Me.tbpText
        resources.ApplyResources(UltraTab10, "UltraTab12")
        UltraTab10.ForceApplyResources = ""
        UltraTab9.Key = "SheetSPSS"
        UltraTab9.TabPage = Me.tbpSPSS
        resources.ApplyResources(UltraTab9, "UltraTab11")
        UltraTab9.ForceApplyResources = ""
        UltraTab1.Key = "SheetSAS"
        UltraTab1.TabPage = Me.tbpSAS
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.ForceApplyResources = ""
        UltraTab4.Key = "SheetMinitab"
        UltraTab4.TabPage = Me.tbpMinitab
        resources.ApplyResources(UltraTab4, "UltraTab4")
        UltraTab4.ForceApplyResources = ""
        UltraTab5.Key = "SheetDBase"
        UltraTab5.TabPage = Me.tbpDBase
        resources.ApplyResources(UltraTab5, "UltraTab5")
        UltraTab5.ForceApplyResources = ""
        UltraTab6.Key = "SheetStata"
        UltraTab6.TabPage = Me.tbpStata
        resources.ApplyResources(UltraTab6, "UltraTab6")
        UltraTab6.ForceApplyResources = ""
        UltraTab7.Key = "SheetEpiInfo"
        UltraTab7.TabPage = Me.tbpEpiInfo
        resources.ApplyResources(UltraTab7, "UltraTab7")
        UltraTab7.ForceApplyResources = ""
        UltraTab8.Key = "SheetSystat"
        UltraTab8.TabPage = Me.tbpSystat
        resources.ApplyResources(UltraTab8, "UltraTab8")
        UltraTab8.ForceApplyResources = ""
        Me.tabOptions.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab10, UltraTab9, UltraTab1, UltraTab4, UltraTab5, UltraTab6, UltraTab7, UltraTab8})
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
        Appearance13.BackColor = System.Drawing.SystemColors.Control
        Appearance13.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox3.ContentAreaAppearance = Appearance13
        Me.UltraGroupBox3.Controls.Add(Me.DataView)
        resources.ApplyResources(Me.UltraGroupBox3, "UltraGroupBox3")
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'DataView
        '
        resources.ApplyResources(Me.DataView, "DataView")
        Me.DataView.Name = "DataView"
        Me.DataView.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.DataView_Sheet1})
        '
        'DataView_Sheet1
        '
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
        Appearance14.BackColor = System.Drawing.SystemColors.Control
        Appearance14.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance14
        Me.UltraGroupBox1.ContentPadding.Top = 3
        Me.UltraGroupBox1.Controls.Add(Me.txtFileName)
        Me.UltraGroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.cmdBrowse, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.UltraGroupBox4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.UltraGroupBox1, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'UltraGroupBox4
        '
        resources.ApplyResources(Me.UltraGroupBox4, "UltraGroupBox4")
        Me.UltraGroupBox4.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance15.BackColor = System.Drawing.SystemColors.Control
        Appearance15.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox4.ContentAreaAppearance = Appearance15
        Me.UltraGroupBox4.ContentPadding.Right = 3
        Me.UltraGroupBox4.ContentPadding.Top = 6
        Me.UltraGroupBox4.Controls.Add(Me.cboDataset)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cboDataset
        '
        resources.ApplyResources(Me.cboDataset, "cboDataset")
        Me.cboDataset.Name = "cboDataset"
        Me.cboDataset.ShowOverflowIndicator = True
        '
        'frmImportDataset
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportDataset"
        Me.ShowInTaskbar = False
        Me.tbpText.ResumeLayout(False)
        Me.tbpText.PerformLayout()
        CType(Me.exbText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbText.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl2.PerformLayout()
        CType(Me.rdbDelimiterVariable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl10.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl10.PerformLayout()
        Me.tbpSPSS.ResumeLayout(False)
        CType(Me.exbSPSS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbSPSS.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        Me.tbpSAS.ResumeLayout(False)
        CType(Me.exbSAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbSAS.ResumeLayout(False)
        Me.tbpMinitab.ResumeLayout(False)
        CType(Me.exbMiniTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbMiniTab.ResumeLayout(False)
        Me.tbpDBase.ResumeLayout(False)
        CType(Me.exbDBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbDBase.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl6.ResumeLayout(False)
        Me.tbpStata.ResumeLayout(False)
        CType(Me.exbStata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbStata.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl7.ResumeLayout(False)
        Me.tbpEpiInfo.ResumeLayout(False)
        CType(Me.exbEpiInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbEpiInfo.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl8.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl8.PerformLayout()
        Me.tbpSystat.ResumeLayout(False)
        CType(Me.exbSystat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbSystat.ResumeLayout(False)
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
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.cboDataset, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents tbpSPSS As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpText As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents chkRow_Names As System.Windows.Forms.CheckBox
    Friend WithEvents chkHeader As System.Windows.Forms.CheckBox
    Friend WithEvents rdbDelimiterVariable As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents txtVariableDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents exbText As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents exbSPSS As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents chkUse_Value_Labels As System.Windows.Forms.CheckBox
    Friend WithEvents chkConvertName As System.Windows.Forms.CheckBox
    Friend WithEvents tbpSAS As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpMinitab As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtkMax_Value_Labels As System.Windows.Forms.TextBox
    Friend WithEvents exbSAS As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents exbMiniTab As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents tbpDBase As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpStata As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpEpiInfo As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpSystat As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents exbDBase As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbStata As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbEpiInfo As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbSystat As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents chkTrim_Values As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrim_Factor_Names As System.Windows.Forms.CheckBox
    Friend WithEvents UltraExplorerBarContainerControl6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents chkNot_As_Is As System.Windows.Forms.CheckBox
    Friend WithEvents UltraExplorerBarContainerControl7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents chkConvert_Underscore As System.Windows.Forms.CheckBox
    Friend WithEvents chkConvert_Factors As System.Windows.Forms.CheckBox
    Friend WithEvents chkConvert_Dates As System.Windows.Forms.CheckBox
    Friend WithEvents chkLower_Case_Names As System.Windows.Forms.CheckBox
    Friend WithEvents chkGuess_Broken_Dates As System.Windows.Forms.CheckBox
    Friend WithEvents chkRead_Deleted As System.Windows.Forms.CheckBox
    Friend WithEvents UltraExplorerBarContainerControl10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents txtNa_Strings As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDec As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDataset As Infragistics.Win.UltraWinEditors.UltraComboEditor

End Class
