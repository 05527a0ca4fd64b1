Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Dim ListViewSubItemColumn1 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Date")
        Dim ListViewSubItemColumn2 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Time")
        Dim ListViewSubItemColumn3 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Message")
        Dim ListViewSubItemColumn4 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Event")
        Dim ListViewSubItemColumn5 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Source")
        Dim ListViewSubItemColumn6 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Description")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lvwLog = New Infragistics.Win.UltraWinListView.UltraListView
        Me.txfDetail = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.exbContainerGeneral = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkSoftwareChecking = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.rdbStartingRestore = New System.Windows.Forms.RadioButton
        Me.rdbStartingNew = New System.Windows.Forms.RadioButton
        Me.rdbStartingEmpty = New System.Windows.Forms.RadioButton
        Me.UltraGroupBox20 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdMRUListClear = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMRUListMenu = New C1.Win.C1Input.C1NumericEdit
        Me.txtMRUListRecord = New C1.Win.C1Input.C1NumericEdit
        Me.exbContainerFormula = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.exbContainerSpelling = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox25 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cboSpellSuggestionMethod = New System.Windows.Forms.ComboBox
        Me.txtSpellSplitWordThreshold = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.chkSpellSuggestSplitWords = New System.Windows.Forms.CheckBox
        Me.txtSpellConsiderationRange = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.chkSpellSeparateHyphenWords = New System.Windows.Forms.CheckBox
        Me.chkSpellIncludeUserDictionaryInSuggestions = New System.Windows.Forms.CheckBox
        Me.chkSpellCheckCompoundWords = New System.Windows.Forms.CheckBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.chkSpellAllowXml = New System.Windows.Forms.CheckBox
        Me.chkSpellCheckHyphenatedText = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.chkSpellAllowMixedCase = New System.Windows.Forms.CheckBox
        Me.chkSpellAllowWordsWithDigits = New System.Windows.Forms.CheckBox
        Me.chkSpellAllowCaseInsensitiveSuggestions = New System.Windows.Forms.CheckBox
        Me.chkSpellAllowCapitalizedWords = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdOptions = New System.Windows.Forms.Button
        Me.cboDictionaryCulture = New System.Windows.Forms.ComboBox
        Me.exbContainerLanguage = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.lstInstalledCulture = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboInputCulture = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.exbContainerAdvanced = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox24 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtRStringMissingValue = New System.Windows.Forms.TextBox
        Me.txtRMaxDeparseLength = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label33 = New System.Windows.Forms.Label
        Me.chkREcho = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox23 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtCMDPromptString = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboCMDForeColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.cboCMDBackColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.txtCMDFontSize = New C1.Win.C1Input.C1NumericEdit
        Me.chkCMDFontUnderline = New System.Windows.Forms.CheckBox
        Me.chkCMDFontItalics = New System.Windows.Forms.CheckBox
        Me.chkCMDFontBold = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboCMDFontName = New Infragistics.Win.UltraWinEditors.UltraFontNameEditor
        Me.UltraGroupBox9 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtMaxLineCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.chkInsertPageBreak = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkReportHeaderShow = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtNumericFormat = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtStringMissingValue = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.UltraGroupBox17 = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkPinFormattedData = New System.Windows.Forms.CheckBox
        Me.chkAdvancedIndexFactor = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox19 = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkShowChartMousePointerCross = New System.Windows.Forms.CheckBox
        Me.chkTrackChartMouse = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox16 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtDecimalPlaces = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtMaxUniqueValues = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtMaxGroupVariables = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboAdvancedColumnAutoComplete = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.exbContainerDataBook = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox18 = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkShowRowSelector = New System.Windows.Forms.CheckBox
        Me.chkShowAlternatingRow = New System.Windows.Forms.CheckBox
        Me.chkShowVerticalGridLine = New System.Windows.Forms.CheckBox
        Me.chkShowHorizontalGridLine = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkAutoAdvance = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboEnterAction = New System.Windows.Forms.ComboBox
        Me.chkAutoAddRow = New System.Windows.Forms.CheckBox
        Me.chkAutoAddColumn = New System.Windows.Forms.CheckBox
        Me.chkFormattedData = New System.Windows.Forms.CheckBox
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox22 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtExportDelimiterVariableOthers = New System.Windows.Forms.TextBox
        Me.rdbExportDelimiterVariableSemicolon = New System.Windows.Forms.RadioButton
        Me.rdbExportDelimiterVariableOthers = New System.Windows.Forms.RadioButton
        Me.rdbExportDelimiterVariableComma = New System.Windows.Forms.RadioButton
        Me.rdbExportDelimiterVariableSpace = New System.Windows.Forms.RadioButton
        Me.rdbExportDelimiterVariableTabulation = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkExportFilterCases = New System.Windows.Forms.CheckBox
        Me.chkExportFooter = New System.Windows.Forms.CheckBox
        Me.chkExportSaveFormulas = New System.Windows.Forms.CheckBox
        Me.chkExportUnformatted = New System.Windows.Forms.CheckBox
        Me.chkExportHeadersCase = New System.Windows.Forms.CheckBox
        Me.chkExportHeadersVariable = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtExportDelimiterCaseOthers = New System.Windows.Forms.TextBox
        Me.rdbExportDelimiterCaseCRLF = New System.Windows.Forms.RadioButton
        Me.rdbExportDelimiterCaseCR = New System.Windows.Forms.RadioButton
        Me.rdbExportDelimiterCaseOthers = New System.Windows.Forms.RadioButton
        Me.rdbExportDelimiterCaseLF = New System.Windows.Forms.RadioButton
        Me.UltraGroupBox21 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rdbImportEncodingUTF32 = New System.Windows.Forms.RadioButton
        Me.rdbImportEncodingDefault = New System.Windows.Forms.RadioButton
        Me.rdbImportEncodingASCII = New System.Windows.Forms.RadioButton
        Me.rdbImportEncodingUnicode = New System.Windows.Forms.RadioButton
        Me.rdbImportEncodingUTF7 = New System.Windows.Forms.RadioButton
        Me.rdbImportEncodingUTF8 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkImportHeadersCase = New System.Windows.Forms.CheckBox
        Me.chkImportHeadersVariable = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtImportDelimiterCaseOthers = New System.Windows.Forms.TextBox
        Me.rdbImportDelimiterCaseCRLF = New System.Windows.Forms.RadioButton
        Me.rdbImportDelimiterCaseCR = New System.Windows.Forms.RadioButton
        Me.rdbImportDelimiterCaseOthers = New System.Windows.Forms.RadioButton
        Me.rdbImportDelimiterCaseLF = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtImportDelimiterVariableOthers = New System.Windows.Forms.TextBox
        Me.rdbImportDelimiterVariableSemicolon = New System.Windows.Forms.RadioButton
        Me.rdbImportDelimiterVariableOthers = New System.Windows.Forms.RadioButton
        Me.rdbImportDelimiterVariableComma = New System.Windows.Forms.RadioButton
        Me.rdbImportDelimiterVariableSpace = New System.Windows.Forms.RadioButton
        Me.rdbImportDelimiterVariableTabulation = New System.Windows.Forms.RadioButton
        Me.exbContainerSounds = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdBrowseSound = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtSoundPath = New System.Windows.Forms.TextBox
        Me.cmdPlaySound = New System.Windows.Forms.Button
        Me.lstEvent = New System.Windows.Forms.CheckedListBox
        Me.exbContainerEvents = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox15 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.updLogMaxSize = New System.Windows.Forms.NumericUpDown
        Me.chkLogAutoFlush = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.rdbLogScheduleWeekly = New System.Windows.Forms.RadioButton
        Me.rdbLogScheduleNone = New System.Windows.Forms.RadioButton
        Me.rdbLogScheduleDaily = New System.Windows.Forms.RadioButton
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.cboLogLocationR = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.updLogMaxSizeR = New System.Windows.Forms.NumericUpDown
        Me.txtLogBaseFileNameR = New System.Windows.Forms.TextBox
        Me.chkLogAutoFlushR = New System.Windows.Forms.CheckBox
        Me.cmdLogLocationR = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.rdbLogScheduleWeeklyR = New System.Windows.Forms.RadioButton
        Me.txtLogLocationR = New System.Windows.Forms.TextBox
        Me.rdbLogScheduleNoneR = New System.Windows.Forms.RadioButton
        Me.rdbLogScheduleDailyR = New System.Windows.Forms.RadioButton
        Me.UltraGroupBox14 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cboLogLocation = New System.Windows.Forms.ComboBox
        Me.txtLogBaseFileName = New System.Windows.Forms.TextBox
        Me.cmdLogLocation = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblLogAccessed = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblLogModified = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblLogCreated = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblLogSize = New System.Windows.Forms.Label
        Me.txtLogLocation = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.UltraGroupBox11 = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkErrorShowDetail = New System.Windows.Forms.CheckBox
        Me.chkErrorListShow = New System.Windows.Forms.CheckBox
        Me.UltraGroupBox10 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlEvents = New System.Windows.Forms.Panel
        Me.exbContainerCustomize = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.lvwRibbonQuickAccessTools = New Infragistics.Win.UltraWinListView.UltraListView
        Me.Label3 = New System.Windows.Forms.Label
        Me.lvwRibbonTools = New Infragistics.Win.UltraWinListView.UltraListView
        Me.cmdRibbonToolDownd = New System.Windows.Forms.Button
        Me.cmdRibbonToolUp = New System.Windows.Forms.Button
        Me.cmdRibbonRemoveTool = New System.Windows.Forms.Button
        Me.cmdRibbonAddTool = New System.Windows.Forms.Button
        Me.cboRibbonGroup = New System.Windows.Forms.ComboBox
        Me.exbContainerResources = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.UltraGroupBox13 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdHelpAbout = New System.Windows.Forms.Button
        Me.cmdHelpHomePage = New System.Windows.Forms.Button
        Me.cmdHelpOrder = New System.Windows.Forms.Button
        Me.cmdHelpSupport = New System.Windows.Forms.Button
        Me.cmdHelpUpdates = New System.Windows.Forms.Button
        Me.UltraGroupBox12 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdHelpSearch = New System.Windows.Forms.Button
        Me.cmdHelpIndex = New System.Windows.Forms.Button
        Me.cmdHelpContent = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.exbOptionsTree = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.exbOptionsListView = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.DialogFolder = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.lvwLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbContainerGeneral.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox20.SuspendLayout()
        CType(Me.txtMRUListMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRUListRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbContainerSpelling.SuspendLayout()
        CType(Me.UltraGroupBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox25.SuspendLayout()
        CType(Me.txtSpellSplitWordThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpellConsiderationRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        Me.exbContainerLanguage.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.exbContainerAdvanced.SuspendLayout()
        CType(Me.UltraGroupBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox24.SuspendLayout()
        CType(Me.txtRMaxDeparseLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox23.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.cboCMDForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCMDBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.txtCMDFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCMDFontName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox9.SuspendLayout()
        CType(Me.txtMaxLineCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.UltraGroupBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox17.SuspendLayout()
        CType(Me.UltraGroupBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox19.SuspendLayout()
        CType(Me.UltraGroupBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox16.SuspendLayout()
        CType(Me.txtDecimalPlaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaxUniqueValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaxGroupVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbContainerDataBook.SuspendLayout()
        CType(Me.UltraGroupBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox18.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.UltraGroupBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox22.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.UltraGroupBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox21.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.exbContainerSounds.SuspendLayout()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        Me.exbContainerEvents.SuspendLayout()
        CType(Me.UltraGroupBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox15.SuspendLayout()
        CType(Me.updLogMaxSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.updLogMaxSizeR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox14.SuspendLayout()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox11.SuspendLayout()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox10.SuspendLayout()
        Me.pnlEvents.SuspendLayout()
        Me.exbContainerCustomize.SuspendLayout()
        CType(Me.lvwRibbonQuickAccessTools, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwRibbonTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbContainerResources.SuspendLayout()
        CType(Me.UltraGroupBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox13.SuspendLayout()
        CType(Me.UltraGroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox12.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.exbOptionsTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.exbOptionsListView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbOptionsListView.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvwLog)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.txfDetail)
        '
        'lvwLog
        '
        resources.ApplyResources(Me.lvwLog, "lvwLog")
        Me.lvwLog.ItemSettings.HideSelection = False
        Me.lvwLog.MainColumn.Key = "Type"
        Me.lvwLog.MainColumn.Text = resources.GetString("lvwLog.MainColumn.Text")
        Me.lvwLog.MainColumn.Width = 90
        Me.lvwLog.Name = "lvwLog"
        ListViewSubItemColumn1.DataType = GetType(Date)
        ListViewSubItemColumn1.Key = "Date"
        resources.ApplyResources(ListViewSubItemColumn1, "UltraListViewSubItemColumn1")
        ListViewSubItemColumn1.Width = 90
        ListViewSubItemColumn2.DataType = GetType(Date)
        ListViewSubItemColumn2.Key = "Time"
        resources.ApplyResources(ListViewSubItemColumn2, "UltraListViewSubItemColumn2")
        ListViewSubItemColumn2.Width = 60
        ListViewSubItemColumn3.DataType = GetType(String)
        ListViewSubItemColumn3.Key = "Message"
        resources.ApplyResources(ListViewSubItemColumn3, "UltraListViewSubItemColumn3")
        ListViewSubItemColumn4.DataType = GetType(Short)
        ListViewSubItemColumn4.Key = "Event"
        resources.ApplyResources(ListViewSubItemColumn4, "UltraListViewSubItemColumn4")
        ListViewSubItemColumn4.Width = 40
        ListViewSubItemColumn5.DataType = GetType(String)
        ListViewSubItemColumn5.Key = "Source"
        resources.ApplyResources(ListViewSubItemColumn5, "UltraListViewSubItemColumn5")
        ListViewSubItemColumn5.Width = 60
        ListViewSubItemColumn6.DataType = GetType(String)
        ListViewSubItemColumn6.Key = "Description"
        resources.ApplyResources(ListViewSubItemColumn6, "UltraListViewSubItemColumn6")
        ListViewSubItemColumn6.VisibleInDetailsView = Infragistics.Win.DefaultableBoolean.[False]
        Me.lvwLog.SubItemColumns.AddRange(New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn() {ListViewSubItemColumn1, ListViewSubItemColumn2, ListViewSubItemColumn3, ListViewSubItemColumn4, ListViewSubItemColumn5, ListViewSubItemColumn6})
        Me.lvwLog.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwLog.ViewSettingsDetails.FullRowSelect = True
        '
        'txfDetail
        '
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Me.txfDetail.Appearance = Appearance39
        resources.ApplyResources(Me.txfDetail, "txfDetail")
        Me.txfDetail.Name = "txfDetail"
        Me.txfDetail.ReadOnly = True
        Me.txfDetail.WrapText = False
        '
        'exbContainerGeneral
        '
        Me.exbContainerGeneral.Controls.Add(Me.UltraGroupBox4)
        Me.exbContainerGeneral.Controls.Add(Me.UltraGroupBox1)
        Me.exbContainerGeneral.Controls.Add(Me.UltraGroupBox20)
        resources.ApplyResources(Me.exbContainerGeneral, "exbContainerGeneral")
        Me.exbContainerGeneral.Name = "exbContainerGeneral"
        '
        'UltraGroupBox4
        '
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox4.Appearance = Appearance10
        Me.UltraGroupBox4.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox4.Controls.Add(Me.chkSoftwareChecking)
        resources.ApplyResources(Me.UltraGroupBox4, "UltraGroupBox4")
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkSoftwareChecking
        '
        resources.ApplyResources(Me.chkSoftwareChecking, "chkSoftwareChecking")
        Me.chkSoftwareChecking.BackColor = System.Drawing.Color.Transparent
        Me.chkSoftwareChecking.Name = "chkSoftwareChecking"
        Me.chkSoftwareChecking.UseVisualStyleBackColor = False
        '
        'UltraGroupBox1
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.Appearance = Appearance3
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox1.Controls.Add(Me.rdbStartingRestore)
        Me.UltraGroupBox1.Controls.Add(Me.rdbStartingNew)
        Me.UltraGroupBox1.Controls.Add(Me.rdbStartingEmpty)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'rdbStartingRestore
        '
        resources.ApplyResources(Me.rdbStartingRestore, "rdbStartingRestore")
        Me.rdbStartingRestore.Name = "rdbStartingRestore"
        Me.rdbStartingRestore.TabStop = True
        Me.rdbStartingRestore.UseVisualStyleBackColor = True
        '
        'rdbStartingNew
        '
        resources.ApplyResources(Me.rdbStartingNew, "rdbStartingNew")
        Me.rdbStartingNew.Name = "rdbStartingNew"
        Me.rdbStartingNew.TabStop = True
        Me.rdbStartingNew.UseVisualStyleBackColor = True
        '
        'rdbStartingEmpty
        '
        resources.ApplyResources(Me.rdbStartingEmpty, "rdbStartingEmpty")
        Me.rdbStartingEmpty.Name = "rdbStartingEmpty"
        Me.rdbStartingEmpty.TabStop = True
        Me.rdbStartingEmpty.UseVisualStyleBackColor = True
        '
        'UltraGroupBox20
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox20.Appearance = Appearance4
        Me.UltraGroupBox20.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox20.Controls.Add(Me.cmdMRUListClear)
        Me.UltraGroupBox20.Controls.Add(Me.Label5)
        Me.UltraGroupBox20.Controls.Add(Me.Label4)
        Me.UltraGroupBox20.Controls.Add(Me.txtMRUListMenu)
        Me.UltraGroupBox20.Controls.Add(Me.txtMRUListRecord)
        resources.ApplyResources(Me.UltraGroupBox20, "UltraGroupBox20")
        Me.UltraGroupBox20.Name = "UltraGroupBox20"
        Me.UltraGroupBox20.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cmdMRUListClear
        '
        resources.ApplyResources(Me.cmdMRUListClear, "cmdMRUListClear")
        Me.cmdMRUListClear.Name = "cmdMRUListClear"
        Me.cmdMRUListClear.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtMRUListMenu
        '
        Me.txtMRUListMenu.AutoOpen = False
        resources.ApplyResources(Me.txtMRUListMenu, "txtMRUListMenu")
        Me.txtMRUListMenu.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.NoDisplayControlValueRestored
        Me.txtMRUListMenu.ErrorInfo.ErrorMessageCaption = resources.GetString("txtMRUListMenu.ErrorInfo.ErrorMessageCaption")
        Me.txtMRUListMenu.ErrorInfo.ValueOnError = resources.GetObject("txtMRUListMenu.ErrorInfo.ValueOnError")
        Me.txtMRUListMenu.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtMRUListMenu.Name = "txtMRUListMenu"
        '
        'txtMRUListRecord
        '
        Me.txtMRUListRecord.AutoOpen = False
        resources.ApplyResources(Me.txtMRUListRecord, "txtMRUListRecord")
        Me.txtMRUListRecord.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.NoDisplayControlValueRestored
        Me.txtMRUListRecord.ErrorInfo.ErrorMessageCaption = resources.GetString("txtMRUListRecord.ErrorInfo.ErrorMessageCaption")
        Me.txtMRUListRecord.ErrorInfo.ValueOnError = resources.GetObject("txtMRUListRecord.ErrorInfo.ValueOnError")
        Me.txtMRUListRecord.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtMRUListRecord.Name = "txtMRUListRecord"
        '
        'exbContainerFormula
        '
        resources.ApplyResources(Me.exbContainerFormula, "exbContainerFormula")
        Me.exbContainerFormula.Name = "exbContainerFormula"
        '
        'exbContainerSpelling
        '
        Me.exbContainerSpelling.Controls.Add(Me.UltraGroupBox25)
        Me.exbContainerSpelling.Controls.Add(Me.UltraGroupBox6)
        resources.ApplyResources(Me.exbContainerSpelling, "exbContainerSpelling")
        Me.exbContainerSpelling.Name = "exbContainerSpelling"
        '
        'UltraGroupBox25
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox25.Appearance = Appearance7
        Me.UltraGroupBox25.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox25.Controls.Add(Me.cboSpellSuggestionMethod)
        Me.UltraGroupBox25.Controls.Add(Me.txtSpellSplitWordThreshold)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellSuggestSplitWords)
        Me.UltraGroupBox25.Controls.Add(Me.txtSpellConsiderationRange)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellSeparateHyphenWords)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellIncludeUserDictionaryInSuggestions)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellCheckCompoundWords)
        Me.UltraGroupBox25.Controls.Add(Me.Label38)
        Me.UltraGroupBox25.Controls.Add(Me.Label37)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellAllowXml)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellCheckHyphenatedText)
        Me.UltraGroupBox25.Controls.Add(Me.Label36)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellAllowMixedCase)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellAllowWordsWithDigits)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellAllowCaseInsensitiveSuggestions)
        Me.UltraGroupBox25.Controls.Add(Me.chkSpellAllowCapitalizedWords)
        resources.ApplyResources(Me.UltraGroupBox25, "UltraGroupBox25")
        Me.UltraGroupBox25.Name = "UltraGroupBox25"
        Me.UltraGroupBox25.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cboSpellSuggestionMethod
        '
        Me.cboSpellSuggestionMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpellSuggestionMethod.FormattingEnabled = True
        Me.cboSpellSuggestionMethod.Items.AddRange(New Object() {resources.GetString("cboSpellSuggestionMethod.Items"), resources.GetString("cboSpellSuggestionMethod.Items1")})
        resources.ApplyResources(Me.cboSpellSuggestionMethod, "cboSpellSuggestionMethod")
        Me.cboSpellSuggestionMethod.Name = "cboSpellSuggestionMethod"
        '
        'txtSpellSplitWordThreshold
        '
        resources.ApplyResources(Me.txtSpellSplitWordThreshold, "txtSpellSplitWordThreshold")
        Me.txtSpellSplitWordThreshold.MaxValue = 32768
        Me.txtSpellSplitWordThreshold.MinValue = 0
        Me.txtSpellSplitWordThreshold.Name = "txtSpellSplitWordThreshold"
        Me.txtSpellSplitWordThreshold.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSpellSplitWordThreshold.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtSpellSplitWordThreshold.Value = 32
        '
        'chkSpellSuggestSplitWords
        '
        resources.ApplyResources(Me.chkSpellSuggestSplitWords, "chkSpellSuggestSplitWords")
        Me.chkSpellSuggestSplitWords.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellSuggestSplitWords.Name = "chkSpellSuggestSplitWords"
        Me.chkSpellSuggestSplitWords.UseVisualStyleBackColor = False
        '
        'txtSpellConsiderationRange
        '
        resources.ApplyResources(Me.txtSpellConsiderationRange, "txtSpellConsiderationRange")
        Me.txtSpellConsiderationRange.MaxValue = 32768
        Me.txtSpellConsiderationRange.MinValue = 0
        Me.txtSpellConsiderationRange.Name = "txtSpellConsiderationRange"
        Me.txtSpellConsiderationRange.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSpellConsiderationRange.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtSpellConsiderationRange.Value = 80
        '
        'chkSpellSeparateHyphenWords
        '
        resources.ApplyResources(Me.chkSpellSeparateHyphenWords, "chkSpellSeparateHyphenWords")
        Me.chkSpellSeparateHyphenWords.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellSeparateHyphenWords.Name = "chkSpellSeparateHyphenWords"
        Me.chkSpellSeparateHyphenWords.UseVisualStyleBackColor = False
        '
        'chkSpellIncludeUserDictionaryInSuggestions
        '
        resources.ApplyResources(Me.chkSpellIncludeUserDictionaryInSuggestions, "chkSpellIncludeUserDictionaryInSuggestions")
        Me.chkSpellIncludeUserDictionaryInSuggestions.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellIncludeUserDictionaryInSuggestions.Name = "chkSpellIncludeUserDictionaryInSuggestions"
        Me.chkSpellIncludeUserDictionaryInSuggestions.UseVisualStyleBackColor = False
        '
        'chkSpellCheckCompoundWords
        '
        resources.ApplyResources(Me.chkSpellCheckCompoundWords, "chkSpellCheckCompoundWords")
        Me.chkSpellCheckCompoundWords.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellCheckCompoundWords.Name = "chkSpellCheckCompoundWords"
        Me.chkSpellCheckCompoundWords.UseVisualStyleBackColor = False
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'chkSpellAllowXml
        '
        resources.ApplyResources(Me.chkSpellAllowXml, "chkSpellAllowXml")
        Me.chkSpellAllowXml.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellAllowXml.Name = "chkSpellAllowXml"
        Me.chkSpellAllowXml.UseVisualStyleBackColor = False
        '
        'chkSpellCheckHyphenatedText
        '
        resources.ApplyResources(Me.chkSpellCheckHyphenatedText, "chkSpellCheckHyphenatedText")
        Me.chkSpellCheckHyphenatedText.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellCheckHyphenatedText.Name = "chkSpellCheckHyphenatedText"
        Me.chkSpellCheckHyphenatedText.UseVisualStyleBackColor = False
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'chkSpellAllowMixedCase
        '
        resources.ApplyResources(Me.chkSpellAllowMixedCase, "chkSpellAllowMixedCase")
        Me.chkSpellAllowMixedCase.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellAllowMixedCase.Name = "chkSpellAllowMixedCase"
        Me.chkSpellAllowMixedCase.UseVisualStyleBackColor = False
        '
        'chkSpellAllowWordsWithDigits
        '
        resources.ApplyResources(Me.chkSpellAllowWordsWithDigits, "chkSpellAllowWordsWithDigits")
        Me.chkSpellAllowWordsWithDigits.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellAllowWordsWithDigits.Name = "chkSpellAllowWordsWithDigits"
        Me.chkSpellAllowWordsWithDigits.UseVisualStyleBackColor = False
        '
        'chkSpellAllowCaseInsensitiveSuggestions
        '
        resources.ApplyResources(Me.chkSpellAllowCaseInsensitiveSuggestions, "chkSpellAllowCaseInsensitiveSuggestions")
        Me.chkSpellAllowCaseInsensitiveSuggestions.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellAllowCaseInsensitiveSuggestions.Name = "chkSpellAllowCaseInsensitiveSuggestions"
        Me.chkSpellAllowCaseInsensitiveSuggestions.UseVisualStyleBackColor = False
        '
        'chkSpellAllowCapitalizedWords
        '
        resources.ApplyResources(Me.chkSpellAllowCapitalizedWords, "chkSpellAllowCapitalizedWords")
        Me.chkSpellAllowCapitalizedWords.BackColor = System.Drawing.Color.Transparent
        Me.chkSpellAllowCapitalizedWords.Name = "chkSpellAllowCapitalizedWords"
        Me.chkSpellAllowCapitalizedWords.UseVisualStyleBackColor = False
        '
        'UltraGroupBox6
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox6.Appearance = Appearance6
        Me.UltraGroupBox6.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox6.Controls.Add(Me.Label9)
        Me.UltraGroupBox6.Controls.Add(Me.cmdOptions)
        Me.UltraGroupBox6.Controls.Add(Me.cboDictionaryCulture)
        resources.ApplyResources(Me.UltraGroupBox6, "UltraGroupBox6")
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.UltraGroupBox6.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmdOptions
        '
        resources.ApplyResources(Me.cmdOptions, "cmdOptions")
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.UseVisualStyleBackColor = True
        '
        'cboDictionaryCulture
        '
        Me.cboDictionaryCulture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDictionaryCulture.FormattingEnabled = True
        resources.ApplyResources(Me.cboDictionaryCulture, "cboDictionaryCulture")
        Me.cboDictionaryCulture.Name = "cboDictionaryCulture"
        '
        'exbContainerLanguage
        '
        Me.exbContainerLanguage.Controls.Add(Me.UltraGroupBox2)
        resources.ApplyResources(Me.exbContainerLanguage, "exbContainerLanguage")
        Me.exbContainerLanguage.Name = "exbContainerLanguage"
        '
        'UltraGroupBox2
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.Appearance = Appearance9
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox2.Controls.Add(Me.lstInstalledCulture)
        Me.UltraGroupBox2.Controls.Add(Me.Label2)
        Me.UltraGroupBox2.Controls.Add(Me.cboInputCulture)
        Me.UltraGroupBox2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'lstInstalledCulture
        '
        Me.lstInstalledCulture.FormattingEnabled = True
        resources.ApplyResources(Me.lstInstalledCulture, "lstInstalledCulture")
        Me.lstInstalledCulture.Name = "lstInstalledCulture"
        Me.lstInstalledCulture.Sorted = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'cboInputCulture
        '
        Me.cboInputCulture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputCulture.FormattingEnabled = True
        resources.ApplyResources(Me.cboInputCulture, "cboInputCulture")
        Me.cboInputCulture.Name = "cboInputCulture"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'exbContainerAdvanced
        '
        Me.exbContainerAdvanced.Controls.Add(Me.UltraGroupBox24)
        Me.exbContainerAdvanced.Controls.Add(Me.UltraGroupBox23)
        Me.exbContainerAdvanced.Controls.Add(Me.UltraGroupBox9)
        Me.exbContainerAdvanced.Controls.Add(Me.UltraGroupBox8)
        Me.exbContainerAdvanced.Controls.Add(Me.UltraGroupBox17)
        Me.exbContainerAdvanced.Controls.Add(Me.UltraGroupBox19)
        Me.exbContainerAdvanced.Controls.Add(Me.UltraGroupBox16)
        resources.ApplyResources(Me.exbContainerAdvanced, "exbContainerAdvanced")
        Me.exbContainerAdvanced.Name = "exbContainerAdvanced"
        '
        'UltraGroupBox24
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox24.Appearance = Appearance17
        Me.UltraGroupBox24.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox24.Controls.Add(Me.Label34)
        Me.UltraGroupBox24.Controls.Add(Me.txtRStringMissingValue)
        Me.UltraGroupBox24.Controls.Add(Me.txtRMaxDeparseLength)
        Me.UltraGroupBox24.Controls.Add(Me.Label33)
        Me.UltraGroupBox24.Controls.Add(Me.chkREcho)
        resources.ApplyResources(Me.UltraGroupBox24, "UltraGroupBox24")
        Me.UltraGroupBox24.Name = "UltraGroupBox24"
        Me.UltraGroupBox24.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'txtRStringMissingValue
        '
        resources.ApplyResources(Me.txtRStringMissingValue, "txtRStringMissingValue")
        Me.txtRStringMissingValue.Name = "txtRStringMissingValue"
        '
        'txtRMaxDeparseLength
        '
        resources.ApplyResources(Me.txtRMaxDeparseLength, "txtRMaxDeparseLength")
        Me.txtRMaxDeparseLength.MaxValue = 32768
        Me.txtRMaxDeparseLength.MinValue = 0
        Me.txtRMaxDeparseLength.Name = "txtRMaxDeparseLength"
        Me.txtRMaxDeparseLength.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtRMaxDeparseLength.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtRMaxDeparseLength.Value = 132
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'chkREcho
        '
        resources.ApplyResources(Me.chkREcho, "chkREcho")
        Me.chkREcho.BackColor = System.Drawing.Color.Transparent
        Me.chkREcho.Name = "chkREcho"
        Me.chkREcho.UseVisualStyleBackColor = False
        '
        'UltraGroupBox23
        '
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox23.Appearance = Appearance16
        Me.UltraGroupBox23.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox23.Controls.Add(Me.GroupBox8)
        Me.UltraGroupBox23.Controls.Add(Me.GroupBox9)
        resources.ApplyResources(Me.UltraGroupBox23, "UltraGroupBox23")
        Me.UltraGroupBox23.Name = "UltraGroupBox23"
        Me.UltraGroupBox23.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label14)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.txtCMDPromptString)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.cboCMDForeColor)
        Me.GroupBox8.Controls.Add(Me.cboCMDBackColor)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtCMDPromptString
        '
        resources.ApplyResources(Me.txtCMDPromptString, "txtCMDPromptString")
        Me.txtCMDPromptString.Name = "txtCMDPromptString"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'cboCMDForeColor
        '
        resources.ApplyResources(Me.cboCMDForeColor, "cboCMDForeColor")
        Me.cboCMDForeColor.Name = "cboCMDForeColor"
        '
        'cboCMDBackColor
        '
        resources.ApplyResources(Me.cboCMDBackColor, "cboCMDBackColor")
        Me.cboCMDBackColor.Name = "cboCMDBackColor"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtCMDFontSize)
        Me.GroupBox9.Controls.Add(Me.chkCMDFontUnderline)
        Me.GroupBox9.Controls.Add(Me.chkCMDFontItalics)
        Me.GroupBox9.Controls.Add(Me.chkCMDFontBold)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.cboCMDFontName)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'txtCMDFontSize
        '
        Me.txtCMDFontSize.AutoOpen = False
        Me.txtCMDFontSize.ErrorInfo.ErrorMessageCaption = resources.GetString("txtCMDFontSize.ErrorInfo.ErrorMessageCaption")
        resources.ApplyResources(Me.txtCMDFontSize, "txtCMDFontSize")
        Me.txtCMDFontSize.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtCMDFontSize.Name = "txtCMDFontSize"
        Me.txtCMDFontSize.PostValidation.Intervals.AddRange(New C1.Win.C1Input.ValueInterval() {CType(resources.GetObject("txtCMDFontSize.PostValidation.Intervals"), C1.Win.C1Input.ValueInterval)})
        '
        'chkCMDFontUnderline
        '
        resources.ApplyResources(Me.chkCMDFontUnderline, "chkCMDFontUnderline")
        Me.chkCMDFontUnderline.Name = "chkCMDFontUnderline"
        Me.chkCMDFontUnderline.UseVisualStyleBackColor = True
        '
        'chkCMDFontItalics
        '
        resources.ApplyResources(Me.chkCMDFontItalics, "chkCMDFontItalics")
        Me.chkCMDFontItalics.Name = "chkCMDFontItalics"
        Me.chkCMDFontItalics.UseVisualStyleBackColor = True
        '
        'chkCMDFontBold
        '
        resources.ApplyResources(Me.chkCMDFontBold, "chkCMDFontBold")
        Me.chkCMDFontBold.Name = "chkCMDFontBold"
        Me.chkCMDFontBold.UseVisualStyleBackColor = True
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'cboCMDFontName
        '
        resources.ApplyResources(Me.cboCMDFontName, "cboCMDFontName")
        Me.cboCMDFontName.Name = "cboCMDFontName"
        '
        'UltraGroupBox9
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox9.Appearance = Appearance1
        Me.UltraGroupBox9.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox9.Controls.Add(Me.txtMaxLineCount)
        Me.UltraGroupBox9.Controls.Add(Me.chkInsertPageBreak)
        Me.UltraGroupBox9.Controls.Add(Me.Label8)
        Me.UltraGroupBox9.Controls.Add(Me.chkReportHeaderShow)
        resources.ApplyResources(Me.UltraGroupBox9, "UltraGroupBox9")
        Me.UltraGroupBox9.Name = "UltraGroupBox9"
        Me.UltraGroupBox9.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'txtMaxLineCount
        '
        resources.ApplyResources(Me.txtMaxLineCount, "txtMaxLineCount")
        Me.txtMaxLineCount.MaxValue = 32768
        Me.txtMaxLineCount.MinValue = 0
        Me.txtMaxLineCount.Name = "txtMaxLineCount"
        Me.txtMaxLineCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtMaxLineCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtMaxLineCount.Value = 64
        '
        'chkInsertPageBreak
        '
        resources.ApplyResources(Me.chkInsertPageBreak, "chkInsertPageBreak")
        Me.chkInsertPageBreak.BackColor = System.Drawing.Color.Transparent
        Me.chkInsertPageBreak.Name = "chkInsertPageBreak"
        Me.chkInsertPageBreak.UseVisualStyleBackColor = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'chkReportHeaderShow
        '
        resources.ApplyResources(Me.chkReportHeaderShow, "chkReportHeaderShow")
        Me.chkReportHeaderShow.BackColor = System.Drawing.Color.Transparent
        Me.chkReportHeaderShow.Name = "chkReportHeaderShow"
        Me.chkReportHeaderShow.UseVisualStyleBackColor = False
        '
        'UltraGroupBox8
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox8.Appearance = Appearance2
        Me.UltraGroupBox8.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox8.Controls.Add(Me.txtNumericFormat)
        Me.UltraGroupBox8.Controls.Add(Me.Label26)
        Me.UltraGroupBox8.Controls.Add(Me.txtStringMissingValue)
        Me.UltraGroupBox8.Controls.Add(Me.Label25)
        resources.ApplyResources(Me.UltraGroupBox8, "UltraGroupBox8")
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.UltraGroupBox8.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'txtNumericFormat
        '
        resources.ApplyResources(Me.txtNumericFormat, "txtNumericFormat")
        Me.txtNumericFormat.Name = "txtNumericFormat"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'txtStringMissingValue
        '
        resources.ApplyResources(Me.txtStringMissingValue, "txtStringMissingValue")
        Me.txtStringMissingValue.Name = "txtStringMissingValue"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'UltraGroupBox17
        '
        Appearance28.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox17.Appearance = Appearance28
        Me.UltraGroupBox17.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox17.Controls.Add(Me.chkPinFormattedData)
        Me.UltraGroupBox17.Controls.Add(Me.chkAdvancedIndexFactor)
        resources.ApplyResources(Me.UltraGroupBox17, "UltraGroupBox17")
        Me.UltraGroupBox17.Name = "UltraGroupBox17"
        Me.UltraGroupBox17.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkPinFormattedData
        '
        resources.ApplyResources(Me.chkPinFormattedData, "chkPinFormattedData")
        Me.chkPinFormattedData.BackColor = System.Drawing.Color.Transparent
        Me.chkPinFormattedData.Name = "chkPinFormattedData"
        Me.chkPinFormattedData.UseVisualStyleBackColor = False
        '
        'chkAdvancedIndexFactor
        '
        resources.ApplyResources(Me.chkAdvancedIndexFactor, "chkAdvancedIndexFactor")
        Me.chkAdvancedIndexFactor.BackColor = System.Drawing.Color.Transparent
        Me.chkAdvancedIndexFactor.Name = "chkAdvancedIndexFactor"
        Me.chkAdvancedIndexFactor.UseVisualStyleBackColor = False
        '
        'UltraGroupBox19
        '
        Appearance29.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox19.Appearance = Appearance29
        Me.UltraGroupBox19.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox19.Controls.Add(Me.chkShowChartMousePointerCross)
        Me.UltraGroupBox19.Controls.Add(Me.chkTrackChartMouse)
        resources.ApplyResources(Me.UltraGroupBox19, "UltraGroupBox19")
        Me.UltraGroupBox19.Name = "UltraGroupBox19"
        Me.UltraGroupBox19.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkShowChartMousePointerCross
        '
        resources.ApplyResources(Me.chkShowChartMousePointerCross, "chkShowChartMousePointerCross")
        Me.chkShowChartMousePointerCross.BackColor = System.Drawing.Color.Transparent
        Me.chkShowChartMousePointerCross.Name = "chkShowChartMousePointerCross"
        Me.chkShowChartMousePointerCross.UseVisualStyleBackColor = False
        '
        'chkTrackChartMouse
        '
        resources.ApplyResources(Me.chkTrackChartMouse, "chkTrackChartMouse")
        Me.chkTrackChartMouse.BackColor = System.Drawing.Color.Transparent
        Me.chkTrackChartMouse.Name = "chkTrackChartMouse"
        Me.chkTrackChartMouse.UseVisualStyleBackColor = False
        '
        'UltraGroupBox16
        '
        Appearance30.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox16.Appearance = Appearance30
        Me.UltraGroupBox16.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox16.Controls.Add(Me.txtDecimalPlaces)
        Me.UltraGroupBox16.Controls.Add(Me.txtMaxUniqueValues)
        Me.UltraGroupBox16.Controls.Add(Me.txtMaxGroupVariables)
        Me.UltraGroupBox16.Controls.Add(Me.Label11)
        Me.UltraGroupBox16.Controls.Add(Me.cboAdvancedColumnAutoComplete)
        Me.UltraGroupBox16.Controls.Add(Me.Label7)
        Me.UltraGroupBox16.Controls.Add(Me.Label35)
        Me.UltraGroupBox16.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.UltraGroupBox16, "UltraGroupBox16")
        Me.UltraGroupBox16.Name = "UltraGroupBox16"
        Me.UltraGroupBox16.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'txtDecimalPlaces
        '
        resources.ApplyResources(Me.txtDecimalPlaces, "txtDecimalPlaces")
        Me.txtDecimalPlaces.MaxValue = 16
        Me.txtDecimalPlaces.MinValue = 0
        Me.txtDecimalPlaces.Name = "txtDecimalPlaces"
        Me.txtDecimalPlaces.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDecimalPlaces.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtDecimalPlaces.Value = 2
        '
        'txtMaxUniqueValues
        '
        resources.ApplyResources(Me.txtMaxUniqueValues, "txtMaxUniqueValues")
        Me.txtMaxUniqueValues.MaxValue = 32768
        Me.txtMaxUniqueValues.MinValue = 0
        Me.txtMaxUniqueValues.Name = "txtMaxUniqueValues"
        Me.txtMaxUniqueValues.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtMaxUniqueValues.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtMaxUniqueValues.Value = 32
        '
        'txtMaxGroupVariables
        '
        resources.ApplyResources(Me.txtMaxGroupVariables, "txtMaxGroupVariables")
        Me.txtMaxGroupVariables.MaxValue = 32768
        Me.txtMaxGroupVariables.MinValue = 0
        Me.txtMaxGroupVariables.Name = "txtMaxGroupVariables"
        Me.txtMaxGroupVariables.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtMaxGroupVariables.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtMaxGroupVariables.Value = 4
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'cboAdvancedColumnAutoComplete
        '
        Me.cboAdvancedColumnAutoComplete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdvancedColumnAutoComplete.FormattingEnabled = True
        resources.ApplyResources(Me.cboAdvancedColumnAutoComplete, "cboAdvancedColumnAutoComplete")
        Me.cboAdvancedColumnAutoComplete.Name = "cboAdvancedColumnAutoComplete"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'exbContainerDataBook
        '
        Me.exbContainerDataBook.Controls.Add(Me.UltraGroupBox18)
        Me.exbContainerDataBook.Controls.Add(Me.UltraGroupBox3)
        resources.ApplyResources(Me.exbContainerDataBook, "exbContainerDataBook")
        Me.exbContainerDataBook.Name = "exbContainerDataBook"
        '
        'UltraGroupBox18
        '
        Appearance31.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox18.Appearance = Appearance31
        Me.UltraGroupBox18.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox18.Controls.Add(Me.chkShowRowSelector)
        Me.UltraGroupBox18.Controls.Add(Me.chkShowAlternatingRow)
        Me.UltraGroupBox18.Controls.Add(Me.chkShowVerticalGridLine)
        Me.UltraGroupBox18.Controls.Add(Me.chkShowHorizontalGridLine)
        resources.ApplyResources(Me.UltraGroupBox18, "UltraGroupBox18")
        Me.UltraGroupBox18.Name = "UltraGroupBox18"
        Me.UltraGroupBox18.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkShowRowSelector
        '
        resources.ApplyResources(Me.chkShowRowSelector, "chkShowRowSelector")
        Me.chkShowRowSelector.BackColor = System.Drawing.Color.Transparent
        Me.chkShowRowSelector.Name = "chkShowRowSelector"
        Me.chkShowRowSelector.UseVisualStyleBackColor = False
        '
        'chkShowAlternatingRow
        '
        resources.ApplyResources(Me.chkShowAlternatingRow, "chkShowAlternatingRow")
        Me.chkShowAlternatingRow.BackColor = System.Drawing.Color.Transparent
        Me.chkShowAlternatingRow.Name = "chkShowAlternatingRow"
        Me.chkShowAlternatingRow.UseVisualStyleBackColor = False
        '
        'chkShowVerticalGridLine
        '
        resources.ApplyResources(Me.chkShowVerticalGridLine, "chkShowVerticalGridLine")
        Me.chkShowVerticalGridLine.BackColor = System.Drawing.Color.Transparent
        Me.chkShowVerticalGridLine.Name = "chkShowVerticalGridLine"
        Me.chkShowVerticalGridLine.UseVisualStyleBackColor = False
        '
        'chkShowHorizontalGridLine
        '
        resources.ApplyResources(Me.chkShowHorizontalGridLine, "chkShowHorizontalGridLine")
        Me.chkShowHorizontalGridLine.BackColor = System.Drawing.Color.Transparent
        Me.chkShowHorizontalGridLine.Name = "chkShowHorizontalGridLine"
        Me.chkShowHorizontalGridLine.UseVisualStyleBackColor = False
        '
        'UltraGroupBox3
        '
        Appearance33.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox3.Appearance = Appearance33
        Me.UltraGroupBox3.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox3.Controls.Add(Me.chkAutoAdvance)
        Me.UltraGroupBox3.Controls.Add(Me.Label10)
        Me.UltraGroupBox3.Controls.Add(Me.cboEnterAction)
        Me.UltraGroupBox3.Controls.Add(Me.chkAutoAddRow)
        Me.UltraGroupBox3.Controls.Add(Me.chkAutoAddColumn)
        Me.UltraGroupBox3.Controls.Add(Me.chkFormattedData)
        resources.ApplyResources(Me.UltraGroupBox3, "UltraGroupBox3")
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkAutoAdvance
        '
        resources.ApplyResources(Me.chkAutoAdvance, "chkAutoAdvance")
        Me.chkAutoAdvance.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoAdvance.Name = "chkAutoAdvance"
        Me.chkAutoAdvance.UseVisualStyleBackColor = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'cboEnterAction
        '
        Me.cboEnterAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnterAction.FormattingEnabled = True
        resources.ApplyResources(Me.cboEnterAction, "cboEnterAction")
        Me.cboEnterAction.Name = "cboEnterAction"
        '
        'chkAutoAddRow
        '
        resources.ApplyResources(Me.chkAutoAddRow, "chkAutoAddRow")
        Me.chkAutoAddRow.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoAddRow.Name = "chkAutoAddRow"
        Me.chkAutoAddRow.UseVisualStyleBackColor = False
        '
        'chkAutoAddColumn
        '
        resources.ApplyResources(Me.chkAutoAddColumn, "chkAutoAddColumn")
        Me.chkAutoAddColumn.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoAddColumn.Name = "chkAutoAddColumn"
        Me.chkAutoAddColumn.UseVisualStyleBackColor = False
        '
        'chkFormattedData
        '
        resources.ApplyResources(Me.chkFormattedData, "chkFormattedData")
        Me.chkFormattedData.BackColor = System.Drawing.Color.Transparent
        Me.chkFormattedData.Name = "chkFormattedData"
        Me.chkFormattedData.UseVisualStyleBackColor = False
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.UltraGroupBox22)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.UltraGroupBox21)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'UltraGroupBox22
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox22.Appearance = Appearance8
        Me.UltraGroupBox22.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox22.Controls.Add(Me.GroupBox5)
        Me.UltraGroupBox22.Controls.Add(Me.GroupBox7)
        Me.UltraGroupBox22.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.UltraGroupBox22, "UltraGroupBox22")
        Me.UltraGroupBox22.Name = "UltraGroupBox22"
        Me.UltraGroupBox22.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtExportDelimiterVariableOthers)
        Me.GroupBox5.Controls.Add(Me.rdbExportDelimiterVariableSemicolon)
        Me.GroupBox5.Controls.Add(Me.rdbExportDelimiterVariableOthers)
        Me.GroupBox5.Controls.Add(Me.rdbExportDelimiterVariableComma)
        Me.GroupBox5.Controls.Add(Me.rdbExportDelimiterVariableSpace)
        Me.GroupBox5.Controls.Add(Me.rdbExportDelimiterVariableTabulation)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'txtExportDelimiterVariableOthers
        '
        resources.ApplyResources(Me.txtExportDelimiterVariableOthers, "txtExportDelimiterVariableOthers")
        Me.txtExportDelimiterVariableOthers.Name = "txtExportDelimiterVariableOthers"
        '
        'rdbExportDelimiterVariableSemicolon
        '
        resources.ApplyResources(Me.rdbExportDelimiterVariableSemicolon, "rdbExportDelimiterVariableSemicolon")
        Me.rdbExportDelimiterVariableSemicolon.Name = "rdbExportDelimiterVariableSemicolon"
        Me.rdbExportDelimiterVariableSemicolon.UseVisualStyleBackColor = True
        '
        'rdbExportDelimiterVariableOthers
        '
        resources.ApplyResources(Me.rdbExportDelimiterVariableOthers, "rdbExportDelimiterVariableOthers")
        Me.rdbExportDelimiterVariableOthers.Name = "rdbExportDelimiterVariableOthers"
        Me.rdbExportDelimiterVariableOthers.UseVisualStyleBackColor = True
        '
        'rdbExportDelimiterVariableComma
        '
        resources.ApplyResources(Me.rdbExportDelimiterVariableComma, "rdbExportDelimiterVariableComma")
        Me.rdbExportDelimiterVariableComma.Name = "rdbExportDelimiterVariableComma"
        Me.rdbExportDelimiterVariableComma.UseVisualStyleBackColor = True
        '
        'rdbExportDelimiterVariableSpace
        '
        resources.ApplyResources(Me.rdbExportDelimiterVariableSpace, "rdbExportDelimiterVariableSpace")
        Me.rdbExportDelimiterVariableSpace.Name = "rdbExportDelimiterVariableSpace"
        Me.rdbExportDelimiterVariableSpace.UseVisualStyleBackColor = True
        '
        'rdbExportDelimiterVariableTabulation
        '
        resources.ApplyResources(Me.rdbExportDelimiterVariableTabulation, "rdbExportDelimiterVariableTabulation")
        Me.rdbExportDelimiterVariableTabulation.Checked = True
        Me.rdbExportDelimiterVariableTabulation.Name = "rdbExportDelimiterVariableTabulation"
        Me.rdbExportDelimiterVariableTabulation.TabStop = True
        Me.rdbExportDelimiterVariableTabulation.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkExportFilterCases)
        Me.GroupBox7.Controls.Add(Me.chkExportFooter)
        Me.GroupBox7.Controls.Add(Me.chkExportSaveFormulas)
        Me.GroupBox7.Controls.Add(Me.chkExportUnformatted)
        Me.GroupBox7.Controls.Add(Me.chkExportHeadersCase)
        Me.GroupBox7.Controls.Add(Me.chkExportHeadersVariable)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'chkExportFilterCases
        '
        resources.ApplyResources(Me.chkExportFilterCases, "chkExportFilterCases")
        Me.chkExportFilterCases.Name = "chkExportFilterCases"
        Me.chkExportFilterCases.UseVisualStyleBackColor = True
        '
        'chkExportFooter
        '
        resources.ApplyResources(Me.chkExportFooter, "chkExportFooter")
        Me.chkExportFooter.Name = "chkExportFooter"
        Me.chkExportFooter.UseVisualStyleBackColor = True
        '
        'chkExportSaveFormulas
        '
        resources.ApplyResources(Me.chkExportSaveFormulas, "chkExportSaveFormulas")
        Me.chkExportSaveFormulas.Name = "chkExportSaveFormulas"
        Me.chkExportSaveFormulas.UseVisualStyleBackColor = True
        '
        'chkExportUnformatted
        '
        resources.ApplyResources(Me.chkExportUnformatted, "chkExportUnformatted")
        Me.chkExportUnformatted.Name = "chkExportUnformatted"
        Me.chkExportUnformatted.UseVisualStyleBackColor = True
        '
        'chkExportHeadersCase
        '
        resources.ApplyResources(Me.chkExportHeadersCase, "chkExportHeadersCase")
        Me.chkExportHeadersCase.Name = "chkExportHeadersCase"
        Me.chkExportHeadersCase.UseVisualStyleBackColor = True
        '
        'chkExportHeadersVariable
        '
        resources.ApplyResources(Me.chkExportHeadersVariable, "chkExportHeadersVariable")
        Me.chkExportHeadersVariable.Name = "chkExportHeadersVariable"
        Me.chkExportHeadersVariable.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtExportDelimiterCaseOthers)
        Me.GroupBox6.Controls.Add(Me.rdbExportDelimiterCaseCRLF)
        Me.GroupBox6.Controls.Add(Me.rdbExportDelimiterCaseCR)
        Me.GroupBox6.Controls.Add(Me.rdbExportDelimiterCaseOthers)
        Me.GroupBox6.Controls.Add(Me.rdbExportDelimiterCaseLF)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'txtExportDelimiterCaseOthers
        '
        resources.ApplyResources(Me.txtExportDelimiterCaseOthers, "txtExportDelimiterCaseOthers")
        Me.txtExportDelimiterCaseOthers.Name = "txtExportDelimiterCaseOthers"
        '
        'rdbExportDelimiterCaseCRLF
        '
        resources.ApplyResources(Me.rdbExportDelimiterCaseCRLF, "rdbExportDelimiterCaseCRLF")
        Me.rdbExportDelimiterCaseCRLF.Checked = True
        Me.rdbExportDelimiterCaseCRLF.Name = "rdbExportDelimiterCaseCRLF"
        Me.rdbExportDelimiterCaseCRLF.TabStop = True
        Me.rdbExportDelimiterCaseCRLF.UseVisualStyleBackColor = True
        '
        'rdbExportDelimiterCaseCR
        '
        resources.ApplyResources(Me.rdbExportDelimiterCaseCR, "rdbExportDelimiterCaseCR")
        Me.rdbExportDelimiterCaseCR.Name = "rdbExportDelimiterCaseCR"
        Me.rdbExportDelimiterCaseCR.UseVisualStyleBackColor = True
        '
        'rdbExportDelimiterCaseOthers
        '
        resources.ApplyResources(Me.rdbExportDelimiterCaseOthers, "rdbExportDelimiterCaseOthers")
        Me.rdbExportDelimiterCaseOthers.Name = "rdbExportDelimiterCaseOthers"
        Me.rdbExportDelimiterCaseOthers.UseVisualStyleBackColor = True
        '
        'rdbExportDelimiterCaseLF
        '
        resources.ApplyResources(Me.rdbExportDelimiterCaseLF, "rdbExportDelimiterCaseLF")
        Me.rdbExportDelimiterCaseLF.Name = "rdbExportDelimiterCaseLF"
        Me.rdbExportDelimiterCaseLF.UseVisualStyleBackColor = True
        '
        'UltraGroupBox21
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox21.Appearance = Appearance5
        Me.UltraGroupBox21.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox21.Controls.Add(Me.GroupBox4)
        Me.UltraGroupBox21.Controls.Add(Me.GroupBox3)
        Me.UltraGroupBox21.Controls.Add(Me.GroupBox2)
        Me.UltraGroupBox21.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.UltraGroupBox21, "UltraGroupBox21")
        Me.UltraGroupBox21.Name = "UltraGroupBox21"
        Me.UltraGroupBox21.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rdbImportEncodingUTF32)
        Me.GroupBox4.Controls.Add(Me.rdbImportEncodingDefault)
        Me.GroupBox4.Controls.Add(Me.rdbImportEncodingASCII)
        Me.GroupBox4.Controls.Add(Me.rdbImportEncodingUnicode)
        Me.GroupBox4.Controls.Add(Me.rdbImportEncodingUTF7)
        Me.GroupBox4.Controls.Add(Me.rdbImportEncodingUTF8)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'rdbImportEncodingUTF32
        '
        resources.ApplyResources(Me.rdbImportEncodingUTF32, "rdbImportEncodingUTF32")
        Me.rdbImportEncodingUTF32.Name = "rdbImportEncodingUTF32"
        Me.rdbImportEncodingUTF32.UseVisualStyleBackColor = True
        '
        'rdbImportEncodingDefault
        '
        resources.ApplyResources(Me.rdbImportEncodingDefault, "rdbImportEncodingDefault")
        Me.rdbImportEncodingDefault.Checked = True
        Me.rdbImportEncodingDefault.Name = "rdbImportEncodingDefault"
        Me.rdbImportEncodingDefault.TabStop = True
        Me.rdbImportEncodingDefault.UseVisualStyleBackColor = True
        '
        'rdbImportEncodingASCII
        '
        resources.ApplyResources(Me.rdbImportEncodingASCII, "rdbImportEncodingASCII")
        Me.rdbImportEncodingASCII.Name = "rdbImportEncodingASCII"
        Me.rdbImportEncodingASCII.UseVisualStyleBackColor = True
        '
        'rdbImportEncodingUnicode
        '
        resources.ApplyResources(Me.rdbImportEncodingUnicode, "rdbImportEncodingUnicode")
        Me.rdbImportEncodingUnicode.Name = "rdbImportEncodingUnicode"
        Me.rdbImportEncodingUnicode.UseVisualStyleBackColor = True
        '
        'rdbImportEncodingUTF7
        '
        resources.ApplyResources(Me.rdbImportEncodingUTF7, "rdbImportEncodingUTF7")
        Me.rdbImportEncodingUTF7.Name = "rdbImportEncodingUTF7"
        Me.rdbImportEncodingUTF7.UseVisualStyleBackColor = True
        '
        'rdbImportEncodingUTF8
        '
        resources.ApplyResources(Me.rdbImportEncodingUTF8, "rdbImportEncodingUTF8")
        Me.rdbImportEncodingUTF8.Name = "rdbImportEncodingUTF8"
        Me.rdbImportEncodingUTF8.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkImportHeadersCase)
        Me.GroupBox3.Controls.Add(Me.chkImportHeadersVariable)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtImportDelimiterCaseOthers)
        Me.GroupBox2.Controls.Add(Me.rdbImportDelimiterCaseCRLF)
        Me.GroupBox2.Controls.Add(Me.rdbImportDelimiterCaseCR)
        Me.GroupBox2.Controls.Add(Me.rdbImportDelimiterCaseOthers)
        Me.GroupBox2.Controls.Add(Me.rdbImportDelimiterCaseLF)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtImportDelimiterCaseOthers
        '
        resources.ApplyResources(Me.txtImportDelimiterCaseOthers, "txtImportDelimiterCaseOthers")
        Me.txtImportDelimiterCaseOthers.Name = "txtImportDelimiterCaseOthers"
        '
        'rdbImportDelimiterCaseCRLF
        '
        resources.ApplyResources(Me.rdbImportDelimiterCaseCRLF, "rdbImportDelimiterCaseCRLF")
        Me.rdbImportDelimiterCaseCRLF.Checked = True
        Me.rdbImportDelimiterCaseCRLF.Name = "rdbImportDelimiterCaseCRLF"
        Me.rdbImportDelimiterCaseCRLF.TabStop = True
        Me.rdbImportDelimiterCaseCRLF.UseVisualStyleBackColor = True
        '
        'rdbImportDelimiterCaseCR
        '
        resources.ApplyResources(Me.rdbImportDelimiterCaseCR, "rdbImportDelimiterCaseCR")
        Me.rdbImportDelimiterCaseCR.Name = "rdbImportDelimiterCaseCR"
        Me.rdbImportDelimiterCaseCR.UseVisualStyleBackColor = True
        '
        'rdbImportDelimiterCaseOthers
        '
        resources.ApplyResources(Me.rdbImportDelimiterCaseOthers, "rdbImportDelimiterCaseOthers")
        Me.rdbImportDelimiterCaseOthers.Name = "rdbImportDelimiterCaseOthers"
        Me.rdbImportDelimiterCaseOthers.UseVisualStyleBackColor = True
        '
        'rdbImportDelimiterCaseLF
        '
        resources.ApplyResources(Me.rdbImportDelimiterCaseLF, "rdbImportDelimiterCaseLF")
        Me.rdbImportDelimiterCaseLF.Name = "rdbImportDelimiterCaseLF"
        Me.rdbImportDelimiterCaseLF.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtImportDelimiterVariableOthers)
        Me.GroupBox1.Controls.Add(Me.rdbImportDelimiterVariableSemicolon)
        Me.GroupBox1.Controls.Add(Me.rdbImportDelimiterVariableOthers)
        Me.GroupBox1.Controls.Add(Me.rdbImportDelimiterVariableComma)
        Me.GroupBox1.Controls.Add(Me.rdbImportDelimiterVariableSpace)
        Me.GroupBox1.Controls.Add(Me.rdbImportDelimiterVariableTabulation)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtImportDelimiterVariableOthers
        '
        resources.ApplyResources(Me.txtImportDelimiterVariableOthers, "txtImportDelimiterVariableOthers")
        Me.txtImportDelimiterVariableOthers.Name = "txtImportDelimiterVariableOthers"
        '
        'rdbImportDelimiterVariableSemicolon
        '
        resources.ApplyResources(Me.rdbImportDelimiterVariableSemicolon, "rdbImportDelimiterVariableSemicolon")
        Me.rdbImportDelimiterVariableSemicolon.Name = "rdbImportDelimiterVariableSemicolon"
        Me.rdbImportDelimiterVariableSemicolon.UseVisualStyleBackColor = True
        '
        'rdbImportDelimiterVariableOthers
        '
        resources.ApplyResources(Me.rdbImportDelimiterVariableOthers, "rdbImportDelimiterVariableOthers")
        Me.rdbImportDelimiterVariableOthers.Name = "rdbImportDelimiterVariableOthers"
        Me.rdbImportDelimiterVariableOthers.UseVisualStyleBackColor = True
        '
        'rdbImportDelimiterVariableComma
        '
        resources.ApplyResources(Me.rdbImportDelimiterVariableComma, "rdbImportDelimiterVariableComma")
        Me.rdbImportDelimiterVariableComma.Name = "rdbImportDelimiterVariableComma"
        Me.rdbImportDelimiterVariableComma.UseVisualStyleBackColor = True
        '
        'rdbImportDelimiterVariableSpace
        '
        resources.ApplyResources(Me.rdbImportDelimiterVariableSpace, "rdbImportDelimiterVariableSpace")
        Me.rdbImportDelimiterVariableSpace.Name = "rdbImportDelimiterVariableSpace"
        Me.rdbImportDelimiterVariableSpace.UseVisualStyleBackColor = True
        '
        'rdbImportDelimiterVariableTabulation
        '
        resources.ApplyResources(Me.rdbImportDelimiterVariableTabulation, "rdbImportDelimiterVariableTabulation")
        Me.rdbImportDelimiterVariableTabulation.Checked = True
        Me.rdbImportDelimiterVariableTabulation.Name = "rdbImportDelimiterVariableTabulation"
        Me.rdbImportDelimiterVariableTabulation.TabStop = True
        Me.rdbImportDelimiterVariableTabulation.UseVisualStyleBackColor = True
        '
        'exbContainerSounds
        '
        Me.exbContainerSounds.Controls.Add(Me.UltraGroupBox7)
        resources.ApplyResources(Me.exbContainerSounds, "exbContainerSounds")
        Me.exbContainerSounds.Name = "exbContainerSounds"
        '
        'UltraGroupBox7
        '
        Appearance34.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox7.Appearance = Appearance34
        Me.UltraGroupBox7.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox7.Controls.Add(Me.cmdBrowseSound)
        Me.UltraGroupBox7.Controls.Add(Me.Label28)
        Me.UltraGroupBox7.Controls.Add(Me.Label27)
        Me.UltraGroupBox7.Controls.Add(Me.txtSoundPath)
        Me.UltraGroupBox7.Controls.Add(Me.cmdPlaySound)
        Me.UltraGroupBox7.Controls.Add(Me.lstEvent)
        resources.ApplyResources(Me.UltraGroupBox7, "UltraGroupBox7")
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.UltraGroupBox7.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cmdBrowseSound
        '
        resources.ApplyResources(Me.cmdBrowseSound, "cmdBrowseSound")
        Me.cmdBrowseSound.Name = "cmdBrowseSound"
        Me.cmdBrowseSound.UseVisualStyleBackColor = True
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
        '
        'txtSoundPath
        '
        resources.ApplyResources(Me.txtSoundPath, "txtSoundPath")
        Me.txtSoundPath.Name = "txtSoundPath"
        '
        'cmdPlaySound
        '
        resources.ApplyResources(Me.cmdPlaySound, "cmdPlaySound")
        Me.cmdPlaySound.Name = "cmdPlaySound"
        Me.cmdPlaySound.UseVisualStyleBackColor = True
        '
        'lstEvent
        '
        Me.lstEvent.CheckOnClick = True
        Me.lstEvent.FormattingEnabled = True
        resources.ApplyResources(Me.lstEvent, "lstEvent")
        Me.lstEvent.Name = "lstEvent"
        '
        'exbContainerEvents
        '
        Me.exbContainerEvents.Controls.Add(Me.UltraGroupBox15)
        Me.exbContainerEvents.Controls.Add(Me.UltraGroupBox5)
        Me.exbContainerEvents.Controls.Add(Me.UltraGroupBox14)
        Me.exbContainerEvents.Controls.Add(Me.UltraGroupBox11)
        Me.exbContainerEvents.Controls.Add(Me.UltraGroupBox10)
        resources.ApplyResources(Me.exbContainerEvents, "exbContainerEvents")
        Me.exbContainerEvents.Name = "exbContainerEvents"
        '
        'UltraGroupBox15
        '
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox15.Appearance = Appearance11
        Me.UltraGroupBox15.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox15.Controls.Add(Me.Label23)
        Me.UltraGroupBox15.Controls.Add(Me.Label22)
        Me.UltraGroupBox15.Controls.Add(Me.updLogMaxSize)
        Me.UltraGroupBox15.Controls.Add(Me.chkLogAutoFlush)
        Me.UltraGroupBox15.Controls.Add(Me.Label20)
        Me.UltraGroupBox15.Controls.Add(Me.rdbLogScheduleWeekly)
        Me.UltraGroupBox15.Controls.Add(Me.rdbLogScheduleNone)
        Me.UltraGroupBox15.Controls.Add(Me.rdbLogScheduleDaily)
        resources.ApplyResources(Me.UltraGroupBox15, "UltraGroupBox15")
        Me.UltraGroupBox15.Name = "UltraGroupBox15"
        Me.UltraGroupBox15.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Name = "Label23"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Name = "Label22"
        '
        'updLogMaxSize
        '
        Me.updLogMaxSize.Increment = New Decimal(New Integer() {16, 0, 0, 0})
        resources.ApplyResources(Me.updLogMaxSize, "updLogMaxSize")
        Me.updLogMaxSize.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.updLogMaxSize.Name = "updLogMaxSize"
        Me.updLogMaxSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkLogAutoFlush
        '
        resources.ApplyResources(Me.chkLogAutoFlush, "chkLogAutoFlush")
        Me.chkLogAutoFlush.BackColor = System.Drawing.Color.Transparent
        Me.chkLogAutoFlush.Name = "chkLogAutoFlush"
        Me.chkLogAutoFlush.UseVisualStyleBackColor = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'rdbLogScheduleWeekly
        '
        resources.ApplyResources(Me.rdbLogScheduleWeekly, "rdbLogScheduleWeekly")
        Me.rdbLogScheduleWeekly.BackColor = System.Drawing.Color.Transparent
        Me.rdbLogScheduleWeekly.Name = "rdbLogScheduleWeekly"
        Me.rdbLogScheduleWeekly.TabStop = True
        Me.rdbLogScheduleWeekly.UseVisualStyleBackColor = False
        '
        'rdbLogScheduleNone
        '
        resources.ApplyResources(Me.rdbLogScheduleNone, "rdbLogScheduleNone")
        Me.rdbLogScheduleNone.BackColor = System.Drawing.Color.Transparent
        Me.rdbLogScheduleNone.Name = "rdbLogScheduleNone"
        Me.rdbLogScheduleNone.TabStop = True
        Me.rdbLogScheduleNone.UseVisualStyleBackColor = False
        '
        'rdbLogScheduleDaily
        '
        resources.ApplyResources(Me.rdbLogScheduleDaily, "rdbLogScheduleDaily")
        Me.rdbLogScheduleDaily.BackColor = System.Drawing.Color.Transparent
        Me.rdbLogScheduleDaily.Name = "rdbLogScheduleDaily"
        Me.rdbLogScheduleDaily.TabStop = True
        Me.rdbLogScheduleDaily.UseVisualStyleBackColor = False
        '
        'UltraGroupBox5
        '
        Appearance19.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox5.Appearance = Appearance19
        Me.UltraGroupBox5.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox5.Controls.Add(Me.Label32)
        Me.UltraGroupBox5.Controls.Add(Me.cboLogLocationR)
        Me.UltraGroupBox5.Controls.Add(Me.Label31)
        Me.UltraGroupBox5.Controls.Add(Me.updLogMaxSizeR)
        Me.UltraGroupBox5.Controls.Add(Me.txtLogBaseFileNameR)
        Me.UltraGroupBox5.Controls.Add(Me.chkLogAutoFlushR)
        Me.UltraGroupBox5.Controls.Add(Me.cmdLogLocationR)
        Me.UltraGroupBox5.Controls.Add(Me.Label30)
        Me.UltraGroupBox5.Controls.Add(Me.Label15)
        Me.UltraGroupBox5.Controls.Add(Me.rdbLogScheduleWeeklyR)
        Me.UltraGroupBox5.Controls.Add(Me.txtLogLocationR)
        Me.UltraGroupBox5.Controls.Add(Me.rdbLogScheduleNoneR)
        Me.UltraGroupBox5.Controls.Add(Me.rdbLogScheduleDailyR)
        resources.ApplyResources(Me.UltraGroupBox5, "UltraGroupBox5")
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'cboLogLocationR
        '
        Me.cboLogLocationR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogLocationR.FormattingEnabled = True
        Me.cboLogLocationR.Items.AddRange(New Object() {resources.GetString("cboLogLocationR.Items"), resources.GetString("cboLogLocationR.Items1"), resources.GetString("cboLogLocationR.Items2"), resources.GetString("cboLogLocationR.Items3"), resources.GetString("cboLogLocationR.Items4")})
        resources.ApplyResources(Me.cboLogLocationR, "cboLogLocationR")
        Me.cboLogLocationR.Name = "cboLogLocationR"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Name = "Label31"
        '
        'updLogMaxSizeR
        '
        Me.updLogMaxSizeR.Increment = New Decimal(New Integer() {16, 0, 0, 0})
        resources.ApplyResources(Me.updLogMaxSizeR, "updLogMaxSizeR")
        Me.updLogMaxSizeR.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.updLogMaxSizeR.Name = "updLogMaxSizeR"
        Me.updLogMaxSizeR.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'txtLogBaseFileNameR
        '
        resources.ApplyResources(Me.txtLogBaseFileNameR, "txtLogBaseFileNameR")
        Me.txtLogBaseFileNameR.Name = "txtLogBaseFileNameR"
        '
        'chkLogAutoFlushR
        '
        resources.ApplyResources(Me.chkLogAutoFlushR, "chkLogAutoFlushR")
        Me.chkLogAutoFlushR.BackColor = System.Drawing.Color.Transparent
        Me.chkLogAutoFlushR.Name = "chkLogAutoFlushR"
        Me.chkLogAutoFlushR.UseVisualStyleBackColor = False
        '
        'cmdLogLocationR
        '
        resources.ApplyResources(Me.cmdLogLocationR, "cmdLogLocationR")
        Me.cmdLogLocationR.Name = "cmdLogLocationR"
        Me.cmdLogLocationR.UseVisualStyleBackColor = True
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Name = "Label30"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'rdbLogScheduleWeeklyR
        '
        resources.ApplyResources(Me.rdbLogScheduleWeeklyR, "rdbLogScheduleWeeklyR")
        Me.rdbLogScheduleWeeklyR.BackColor = System.Drawing.Color.Transparent
        Me.rdbLogScheduleWeeklyR.Name = "rdbLogScheduleWeeklyR"
        Me.rdbLogScheduleWeeklyR.TabStop = True
        Me.rdbLogScheduleWeeklyR.UseVisualStyleBackColor = False
        '
        'txtLogLocationR
        '
        resources.ApplyResources(Me.txtLogLocationR, "txtLogLocationR")
        Me.txtLogLocationR.Name = "txtLogLocationR"
        '
        'rdbLogScheduleNoneR
        '
        resources.ApplyResources(Me.rdbLogScheduleNoneR, "rdbLogScheduleNoneR")
        Me.rdbLogScheduleNoneR.BackColor = System.Drawing.Color.Transparent
        Me.rdbLogScheduleNoneR.Name = "rdbLogScheduleNoneR"
        Me.rdbLogScheduleNoneR.TabStop = True
        Me.rdbLogScheduleNoneR.UseVisualStyleBackColor = False
        '
        'rdbLogScheduleDailyR
        '
        resources.ApplyResources(Me.rdbLogScheduleDailyR, "rdbLogScheduleDailyR")
        Me.rdbLogScheduleDailyR.BackColor = System.Drawing.Color.Transparent
        Me.rdbLogScheduleDailyR.Name = "rdbLogScheduleDailyR"
        Me.rdbLogScheduleDailyR.TabStop = True
        Me.rdbLogScheduleDailyR.UseVisualStyleBackColor = False
        '
        'UltraGroupBox14
        '
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox14.Appearance = Appearance20
        Me.UltraGroupBox14.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox14.Controls.Add(Me.cboLogLocation)
        Me.UltraGroupBox14.Controls.Add(Me.txtLogBaseFileName)
        Me.UltraGroupBox14.Controls.Add(Me.cmdLogLocation)
        Me.UltraGroupBox14.Controls.Add(Me.Label16)
        Me.UltraGroupBox14.Controls.Add(Me.lblLogAccessed)
        Me.UltraGroupBox14.Controls.Add(Me.Label17)
        Me.UltraGroupBox14.Controls.Add(Me.lblLogModified)
        Me.UltraGroupBox14.Controls.Add(Me.Label21)
        Me.UltraGroupBox14.Controls.Add(Me.lblLogCreated)
        Me.UltraGroupBox14.Controls.Add(Me.Label18)
        Me.UltraGroupBox14.Controls.Add(Me.lblLogSize)
        Me.UltraGroupBox14.Controls.Add(Me.txtLogLocation)
        Me.UltraGroupBox14.Controls.Add(Me.Label19)
        resources.ApplyResources(Me.UltraGroupBox14, "UltraGroupBox14")
        Me.UltraGroupBox14.Name = "UltraGroupBox14"
        Me.UltraGroupBox14.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cboLogLocation
        '
        Me.cboLogLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogLocation.FormattingEnabled = True
        Me.cboLogLocation.Items.AddRange(New Object() {resources.GetString("cboLogLocation.Items"), resources.GetString("cboLogLocation.Items1"), resources.GetString("cboLogLocation.Items2"), resources.GetString("cboLogLocation.Items3"), resources.GetString("cboLogLocation.Items4")})
        resources.ApplyResources(Me.cboLogLocation, "cboLogLocation")
        Me.cboLogLocation.Name = "cboLogLocation"
        '
        'txtLogBaseFileName
        '
        resources.ApplyResources(Me.txtLogBaseFileName, "txtLogBaseFileName")
        Me.txtLogBaseFileName.Name = "txtLogBaseFileName"
        '
        'cmdLogLocation
        '
        resources.ApplyResources(Me.cmdLogLocation, "cmdLogLocation")
        Me.cmdLogLocation.Name = "cmdLogLocation"
        Me.cmdLogLocation.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'lblLogAccessed
        '
        resources.ApplyResources(Me.lblLogAccessed, "lblLogAccessed")
        Me.lblLogAccessed.BackColor = System.Drawing.Color.White
        Me.lblLogAccessed.Name = "lblLogAccessed"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'lblLogModified
        '
        resources.ApplyResources(Me.lblLogModified, "lblLogModified")
        Me.lblLogModified.BackColor = System.Drawing.Color.White
        Me.lblLogModified.Name = "lblLogModified"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'lblLogCreated
        '
        resources.ApplyResources(Me.lblLogCreated, "lblLogCreated")
        Me.lblLogCreated.BackColor = System.Drawing.Color.White
        Me.lblLogCreated.Name = "lblLogCreated"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'lblLogSize
        '
        resources.ApplyResources(Me.lblLogSize, "lblLogSize")
        Me.lblLogSize.BackColor = System.Drawing.Color.White
        Me.lblLogSize.Name = "lblLogSize"
        '
        'txtLogLocation
        '
        resources.ApplyResources(Me.txtLogLocation, "txtLogLocation")
        Me.txtLogLocation.Name = "txtLogLocation"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'UltraGroupBox11
        '
        Appearance21.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox11.Appearance = Appearance21
        Me.UltraGroupBox11.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox11.Controls.Add(Me.chkErrorShowDetail)
        Me.UltraGroupBox11.Controls.Add(Me.chkErrorListShow)
        resources.ApplyResources(Me.UltraGroupBox11, "UltraGroupBox11")
        Me.UltraGroupBox11.Name = "UltraGroupBox11"
        Me.UltraGroupBox11.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkErrorShowDetail
        '
        resources.ApplyResources(Me.chkErrorShowDetail, "chkErrorShowDetail")
        Me.chkErrorShowDetail.BackColor = System.Drawing.Color.Transparent
        Me.chkErrorShowDetail.Name = "chkErrorShowDetail"
        Me.chkErrorShowDetail.UseVisualStyleBackColor = False
        '
        'chkErrorListShow
        '
        resources.ApplyResources(Me.chkErrorListShow, "chkErrorListShow")
        Me.chkErrorListShow.BackColor = System.Drawing.Color.Transparent
        Me.chkErrorListShow.Name = "chkErrorListShow"
        Me.chkErrorListShow.UseVisualStyleBackColor = False
        '
        'UltraGroupBox10
        '
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox10.Appearance = Appearance18
        Me.UltraGroupBox10.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox10.Controls.Add(Me.pnlEvents)
        resources.ApplyResources(Me.UltraGroupBox10, "UltraGroupBox10")
        Me.UltraGroupBox10.Name = "UltraGroupBox10"
        Me.UltraGroupBox10.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlEvents
        '
        Me.pnlEvents.BackColor = System.Drawing.Color.White
        Me.pnlEvents.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.pnlEvents, "pnlEvents")
        Me.pnlEvents.Name = "pnlEvents"
        '
        'exbContainerCustomize
        '
        Me.exbContainerCustomize.Controls.Add(Me.lvwRibbonQuickAccessTools)
        Me.exbContainerCustomize.Controls.Add(Me.Label3)
        Me.exbContainerCustomize.Controls.Add(Me.lvwRibbonTools)
        Me.exbContainerCustomize.Controls.Add(Me.cmdRibbonToolDownd)
        Me.exbContainerCustomize.Controls.Add(Me.cmdRibbonToolUp)
        Me.exbContainerCustomize.Controls.Add(Me.cmdRibbonRemoveTool)
        Me.exbContainerCustomize.Controls.Add(Me.cmdRibbonAddTool)
        Me.exbContainerCustomize.Controls.Add(Me.cboRibbonGroup)
        resources.ApplyResources(Me.exbContainerCustomize, "exbContainerCustomize")
        Me.exbContainerCustomize.Name = "exbContainerCustomize"
        '
        'lvwRibbonQuickAccessTools
        '
        Appearance23.Image = resources.GetObject("Appearance25.Image")
        Me.lvwRibbonQuickAccessTools.ItemSettings.Appearance = Appearance23
        Me.lvwRibbonQuickAccessTools.ItemSettings.HideSelection = False
        Me.lvwRibbonQuickAccessTools.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Extended
        resources.ApplyResources(Me.lvwRibbonQuickAccessTools, "lvwRibbonQuickAccessTools")
        Me.lvwRibbonQuickAccessTools.MainColumn.ShowSortIndicators = Infragistics.Win.DefaultableBoolean.[False]
        Me.lvwRibbonQuickAccessTools.Name = "lvwRibbonQuickAccessTools"
        Me.lvwRibbonQuickAccessTools.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwRibbonQuickAccessTools.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwRibbonQuickAccessTools.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwRibbonQuickAccessTools.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.HeaderText
        Me.lvwRibbonQuickAccessTools.ViewSettingsDetails.ColumnsShowSortIndicators = False
        Me.lvwRibbonQuickAccessTools.ViewSettingsDetails.FullRowSelect = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'lvwRibbonTools
        '
        Appearance24.Image = resources.GetObject("Appearance26.Image")
        Me.lvwRibbonTools.ItemSettings.Appearance = Appearance24
        Me.lvwRibbonTools.ItemSettings.HideSelection = False
        Me.lvwRibbonTools.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Extended
        resources.ApplyResources(Me.lvwRibbonTools, "lvwRibbonTools")
        Me.lvwRibbonTools.Name = "lvwRibbonTools"
        Me.lvwRibbonTools.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwRibbonTools.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwRibbonTools.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.HeaderText
        Me.lvwRibbonTools.ViewSettingsDetails.FullRowSelect = True
        '
        'cmdRibbonToolDownd
        '
        resources.ApplyResources(Me.cmdRibbonToolDownd, "cmdRibbonToolDownd")
        Me.cmdRibbonToolDownd.Name = "cmdRibbonToolDownd"
        Me.cmdRibbonToolDownd.UseVisualStyleBackColor = True
        '
        'cmdRibbonToolUp
        '
        resources.ApplyResources(Me.cmdRibbonToolUp, "cmdRibbonToolUp")
        Me.cmdRibbonToolUp.Name = "cmdRibbonToolUp"
        Me.cmdRibbonToolUp.UseVisualStyleBackColor = True
        '
        'cmdRibbonRemoveTool
        '
        resources.ApplyResources(Me.cmdRibbonRemoveTool, "cmdRibbonRemoveTool")
        Me.cmdRibbonRemoveTool.Name = "cmdRibbonRemoveTool"
        Me.cmdRibbonRemoveTool.UseVisualStyleBackColor = True
        '
        'cmdRibbonAddTool
        '
        resources.ApplyResources(Me.cmdRibbonAddTool, "cmdRibbonAddTool")
        Me.cmdRibbonAddTool.Name = "cmdRibbonAddTool"
        Me.cmdRibbonAddTool.UseVisualStyleBackColor = True
        '
        'cboRibbonGroup
        '
        Me.cboRibbonGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRibbonGroup.FormattingEnabled = True
        resources.ApplyResources(Me.cboRibbonGroup, "cboRibbonGroup")
        Me.cboRibbonGroup.Name = "cboRibbonGroup"
        '
        'exbContainerResources
        '
        Me.exbContainerResources.Controls.Add(Me.UltraGroupBox13)
        Me.exbContainerResources.Controls.Add(Me.UltraGroupBox12)
        resources.ApplyResources(Me.exbContainerResources, "exbContainerResources")
        Me.exbContainerResources.Name = "exbContainerResources"
        '
        'UltraGroupBox13
        '
        Appearance35.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox13.Appearance = Appearance35
        Me.UltraGroupBox13.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox13.Controls.Add(Me.cmdHelpAbout)
        Me.UltraGroupBox13.Controls.Add(Me.cmdHelpHomePage)
        Me.UltraGroupBox13.Controls.Add(Me.cmdHelpOrder)
        Me.UltraGroupBox13.Controls.Add(Me.cmdHelpSupport)
        Me.UltraGroupBox13.Controls.Add(Me.cmdHelpUpdates)
        resources.ApplyResources(Me.UltraGroupBox13, "UltraGroupBox13")
        Me.UltraGroupBox13.Name = "UltraGroupBox13"
        Me.UltraGroupBox13.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cmdHelpAbout
        '
        resources.ApplyResources(Me.cmdHelpAbout, "cmdHelpAbout")
        Me.cmdHelpAbout.Name = "cmdHelpAbout"
        Me.cmdHelpAbout.UseVisualStyleBackColor = True
        '
        'cmdHelpHomePage
        '
        resources.ApplyResources(Me.cmdHelpHomePage, "cmdHelpHomePage")
        Me.cmdHelpHomePage.Name = "cmdHelpHomePage"
        Me.cmdHelpHomePage.UseVisualStyleBackColor = True
        '
        'cmdHelpOrder
        '
        resources.ApplyResources(Me.cmdHelpOrder, "cmdHelpOrder")
        Me.cmdHelpOrder.Name = "cmdHelpOrder"
        Me.cmdHelpOrder.UseVisualStyleBackColor = True
        '
        'cmdHelpSupport
        '
        resources.ApplyResources(Me.cmdHelpSupport, "cmdHelpSupport")
        Me.cmdHelpSupport.Name = "cmdHelpSupport"
        Me.cmdHelpSupport.UseVisualStyleBackColor = True
        '
        'cmdHelpUpdates
        '
        resources.ApplyResources(Me.cmdHelpUpdates, "cmdHelpUpdates")
        Me.cmdHelpUpdates.Name = "cmdHelpUpdates"
        Me.cmdHelpUpdates.UseVisualStyleBackColor = True
        '
        'UltraGroupBox12
        '
        Appearance36.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox12.Appearance = Appearance36
        Me.UltraGroupBox12.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Soft
        Me.UltraGroupBox12.Controls.Add(Me.cmdHelpSearch)
        Me.UltraGroupBox12.Controls.Add(Me.cmdHelpIndex)
        Me.UltraGroupBox12.Controls.Add(Me.cmdHelpContent)
        resources.ApplyResources(Me.UltraGroupBox12, "UltraGroupBox12")
        Me.UltraGroupBox12.Name = "UltraGroupBox12"
        Me.UltraGroupBox12.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'cmdHelpSearch
        '
        resources.ApplyResources(Me.cmdHelpSearch, "cmdHelpSearch")
        Me.cmdHelpSearch.Name = "cmdHelpSearch"
        Me.cmdHelpSearch.UseVisualStyleBackColor = True
        '
        'cmdHelpIndex
        '
        resources.ApplyResources(Me.cmdHelpIndex, "cmdHelpIndex")
        Me.cmdHelpIndex.Name = "cmdHelpIndex"
        Me.cmdHelpIndex.UseVisualStyleBackColor = True
        '
        'cmdHelpContent
        '
        resources.ApplyResources(Me.cmdHelpContent, "cmdHelpContent")
        Me.cmdHelpContent.Name = "cmdHelpContent"
        Me.cmdHelpContent.UseVisualStyleBackColor = True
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
        'exbOptionsTree
        '
        resources.ApplyResources(Me.exbOptionsTree, "exbOptionsTree")
        UltraExplorerBarItem2.Checked = True
        UltraExplorerBarItem2.Key = "General"
        resources.ApplyResources(UltraExplorerBarItem2, "UltraExplorerBarItem2")
        UltraExplorerBarItem2.ForceApplyResources = ""
        UltraExplorerBarItem5.Key = "Formulas"
        resources.ApplyResources(UltraExplorerBarItem5, "UltraExplorerBarItem5")
        UltraExplorerBarItem5.Visible = False
        UltraExplorerBarItem5.ForceApplyResources = ""
        UltraExplorerBarItem4.Key = "Spelling"
        resources.ApplyResources(UltraExplorerBarItem4, "UltraExplorerBarItem4")
        UltraExplorerBarItem4.ForceApplyResources = ""
        UltraExplorerBarItem3.Key = "Language"
        resources.ApplyResources(UltraExplorerBarItem3, "UltraExplorerBarItem3")
        UltraExplorerBarItem3.ForceApplyResources = ""
        UltraExplorerBarItem6.Key = "Advanced"
        resources.ApplyResources(UltraExplorerBarItem6, "UltraExplorerBarItem6")
        UltraExplorerBarItem6.ForceApplyResources = ""
        UltraExplorerBarItem1.Key = "DataBook"
        resources.ApplyResources(UltraExplorerBarItem1, "UltraExplorerBarItem1")
        UltraExplorerBarItem1.ForceApplyResources = ""
        UltraExplorerBarItem11.Key = "TextFiles"
        resources.ApplyResources(UltraExplorerBarItem11, "UltraExplorerBarItem11")
        UltraExplorerBarItem11.ForceApplyResources = ""
        UltraExplorerBarItem8.Key = "Sounds"
        resources.ApplyResources(UltraExplorerBarItem8, "UltraExplorerBarItem8")
        UltraExplorerBarItem8.ForceApplyResources = ""
        UltraExplorerBarItem9.Key = "Events"
        resources.ApplyResources(UltraExplorerBarItem9, "UltraExplorerBarItem9")
        UltraExplorerBarItem9.ForceApplyResources = ""
        UltraExplorerBarItem7.Key = "Customize"
        resources.ApplyResources(UltraExplorerBarItem7, "UltraExplorerBarItem7")
        UltraExplorerBarItem7.Visible = False
        UltraExplorerBarItem7.ForceApplyResources = ""
        UltraExplorerBarItem10.Key = "Resources"
        resources.ApplyResources(UltraExplorerBarItem10, "UltraExplorerBarItem10")
        UltraExplorerBarItem10.ForceApplyResources = ""
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem2, UltraExplorerBarItem5, UltraExplorerBarItem4, UltraExplorerBarItem3, UltraExplorerBarItem6, UltraExplorerBarItem1, UltraExplorerBarItem11, UltraExplorerBarItem8, UltraExplorerBarItem9, UltraExplorerBarItem7, UltraExplorerBarItem10})
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        Me.exbOptionsTree.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.exbOptionsTree.GroupSettings.HeaderVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbOptionsTree.ItemSettings.AllowDragCopy = Infragistics.Win.UltraWinExplorerBar.ItemDragStyle.WithinGroup
        Me.exbOptionsTree.ItemSettings.AllowDragMove = Infragistics.Win.UltraWinExplorerBar.ItemDragStyle.WithinGroup
        Me.exbOptionsTree.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbOptionsTree.ItemSettings.Indent = 5
        Me.exbOptionsTree.ItemSettings.ReserveImageSpace = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbOptionsTree.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbOptionsTree.Name = "exbOptionsTree"
        Me.exbOptionsTree.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.OutlookNavigationPane
        Me.exbOptionsTree.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.exbOptionsListView, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.exbOptionsTree, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'exbOptionsListView
        '
        Appearance22.BackColor = System.Drawing.Color.White
        Me.exbOptionsListView.Appearance = Appearance22
        Me.exbOptionsListView.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.exbOptionsListView.Controls.Add(Me.exbContainerSpelling)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerGeneral)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerDataBook)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerFormula)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerAdvanced)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerEvents)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerResources)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerCustomize)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerSounds)
        Me.exbOptionsListView.Controls.Add(Me.exbContainerLanguage)
        Me.exbOptionsListView.Controls.Add(Me.UltraExplorerBarContainerControl1)
        resources.ApplyResources(Me.exbOptionsListView, "exbOptionsListView")
        UltraExplorerBarGroup3.Container = Me.exbContainerGeneral
        UltraExplorerBarGroup3.Key = "General"
        UltraExplorerBarGroup3.Settings.ContainerHeight = 408
        resources.ApplyResources(UltraExplorerBarGroup3, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup3.ForceApplyResources = ""
        UltraExplorerBarGroup6.Container = Me.exbContainerFormula
        UltraExplorerBarGroup6.Expanded = False
        UltraExplorerBarGroup6.Key = "Formulas"
        resources.ApplyResources(UltraExplorerBarGroup6, "UltraExplorerBarGroup6")
        UltraExplorerBarGroup6.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.exbContainerSpelling
        UltraExplorerBarGroup2.Expanded = False
        UltraExplorerBarGroup2.Key = "Spelling"
        UltraExplorerBarGroup2.Settings.ContainerHeight = 399
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        UltraExplorerBarGroup11.Container = Me.exbContainerLanguage
        UltraExplorerBarGroup11.Expanded = False
        UltraExplorerBarGroup11.Key = "Language"
        UltraExplorerBarGroup11.Settings.ContainerHeight = 298
        resources.ApplyResources(UltraExplorerBarGroup11, "UltraExplorerBarGroup11")
        UltraExplorerBarGroup11.ForceApplyResources = ""
        UltraExplorerBarGroup7.Container = Me.exbContainerAdvanced
        UltraExplorerBarGroup7.Expanded = False
        UltraExplorerBarGroup7.Key = "Advanced"
        UltraExplorerBarGroup7.Settings.ContainerHeight = 777
        resources.ApplyResources(UltraExplorerBarGroup7, "UltraExplorerBarGroup7")
        UltraExplorerBarGroup7.ForceApplyResources = ""
        UltraExplorerBarGroup5.Container = Me.exbContainerDataBook
        UltraExplorerBarGroup5.Expanded = False
        UltraExplorerBarGroup5.Key = "DataBook"
        UltraExplorerBarGroup5.Settings.ContainerHeight = 297
        resources.ApplyResources(UltraExplorerBarGroup5, "UltraExplorerBarGroup5")
        UltraExplorerBarGroup5.ForceApplyResources = ""
        UltraExplorerBarGroup12.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup12.Expanded = False
        UltraExplorerBarGroup12.Key = "TextFiles"
        UltraExplorerBarGroup12.Settings.ContainerHeight = 585
        resources.ApplyResources(UltraExplorerBarGroup12, "UltraExplorerBarGroup12")
        UltraExplorerBarGroup12.ForceApplyResources = ""
        UltraExplorerBarGroup4.Container = Me.exbContainerSounds
        UltraExplorerBarGroup4.Expanded = False
        UltraExplorerBarGroup4.Key = "Sounds"
        UltraExplorerBarGroup4.Settings.ContainerHeight = 313
        resources.ApplyResources(UltraExplorerBarGroup4, "UltraExplorerBarGroup4")
        UltraExplorerBarGroup4.ForceApplyResources = ""
        UltraExplorerBarGroup9.Container = Me.exbContainerEvents
        UltraExplorerBarGroup9.Expanded = False
        UltraExplorerBarGroup9.Key = "Events"
        UltraExplorerBarGroup9.Settings.ContainerHeight = 1024
        resources.ApplyResources(UltraExplorerBarGroup9, "UltraExplorerBarGroup9")
        UltraExplorerBarGroup9.ForceApplyResources = ""
        UltraExplorerBarGroup8.Container = Me.exbContainerCustomize
        UltraExplorerBarGroup8.Expanded = False
        UltraExplorerBarGroup8.Key = "Customize"
        UltraExplorerBarGroup8.Settings.ContainerHeight = 386
        resources.ApplyResources(UltraExplorerBarGroup8, "UltraExplorerBarGroup8")
        UltraExplorerBarGroup8.ForceApplyResources = ""
        UltraExplorerBarGroup10.Container = Me.exbContainerResources
        UltraExplorerBarGroup10.Expanded = False
        UltraExplorerBarGroup10.Key = "Resources"
        UltraExplorerBarGroup10.Settings.ContainerHeight = 318
        resources.ApplyResources(UltraExplorerBarGroup10, "UltraExplorerBarGroup10")
        UltraExplorerBarGroup10.ForceApplyResources = ""
        Me.exbOptionsListView.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup3, UltraExplorerBarGroup6, UltraExplorerBarGroup2, UltraExplorerBarGroup11, UltraExplorerBarGroup7, UltraExplorerBarGroup5, UltraExplorerBarGroup12, UltraExplorerBarGroup4, UltraExplorerBarGroup9, UltraExplorerBarGroup8, UltraExplorerBarGroup10})
        Me.exbOptionsListView.GroupSettings.HeaderVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbOptionsListView.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbOptionsListView.Name = "exbOptionsListView"
        Me.exbOptionsListView.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbOptionsListView.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.XPExplorerBar
        '
        'DialogFolder
        '
        Me.DialogFolder.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'frmOptions
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.lvwLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbContainerGeneral.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.UltraGroupBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox20.ResumeLayout(False)
        Me.UltraGroupBox20.PerformLayout()
        CType(Me.txtMRUListMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRUListRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbContainerSpelling.ResumeLayout(False)
        CType(Me.UltraGroupBox25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox25.ResumeLayout(False)
        Me.UltraGroupBox25.PerformLayout()
        CType(Me.txtSpellSplitWordThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpellConsiderationRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.exbContainerLanguage.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        Me.exbContainerAdvanced.ResumeLayout(False)
        CType(Me.UltraGroupBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox24.ResumeLayout(False)
        Me.UltraGroupBox24.PerformLayout()
        CType(Me.txtRMaxDeparseLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox23.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.cboCMDForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCMDBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.txtCMDFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCMDFontName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox9.ResumeLayout(False)
        Me.UltraGroupBox9.PerformLayout()
        CType(Me.txtMaxLineCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.UltraGroupBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox17.ResumeLayout(False)
        Me.UltraGroupBox17.PerformLayout()
        CType(Me.UltraGroupBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox19.ResumeLayout(False)
        Me.UltraGroupBox19.PerformLayout()
        CType(Me.UltraGroupBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox16.ResumeLayout(False)
        Me.UltraGroupBox16.PerformLayout()
        CType(Me.txtDecimalPlaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaxUniqueValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaxGroupVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbContainerDataBook.ResumeLayout(False)
        CType(Me.UltraGroupBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox18.ResumeLayout(False)
        Me.UltraGroupBox18.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox22.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.UltraGroupBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox21.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.exbContainerSounds.ResumeLayout(False)
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        Me.exbContainerEvents.ResumeLayout(False)
        CType(Me.UltraGroupBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox15.ResumeLayout(False)
        Me.UltraGroupBox15.PerformLayout()
        CType(Me.updLogMaxSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.updLogMaxSizeR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox14.ResumeLayout(False)
        Me.UltraGroupBox14.PerformLayout()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox11.ResumeLayout(False)
        Me.UltraGroupBox11.PerformLayout()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox10.ResumeLayout(False)
        Me.pnlEvents.ResumeLayout(False)
        Me.exbContainerCustomize.ResumeLayout(False)
        Me.exbContainerCustomize.PerformLayout()
        CType(Me.lvwRibbonQuickAccessTools, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwRibbonTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbContainerResources.ResumeLayout(False)
        CType(Me.UltraGroupBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox13.ResumeLayout(False)
        CType(Me.UltraGroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox12.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.exbOptionsTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.exbOptionsListView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbOptionsListView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
