Partial Class frmColumnFormat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColumnFormat))
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem28 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem30 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem31 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem32 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem33 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem34 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem35 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem36 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem37 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem38 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem39 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem40 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem41 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab33 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab34 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.tbpGeneral = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.cboScrollBars = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtSpinIntegerIncrement = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.cboStringTrim = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboSortIndicator = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label23 = New System.Windows.Forms.Label
        Me.cboLeadingZero = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtDecimalPlaces = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label50 = New System.Windows.Forms.Label
        Me.chkStatic = New System.Windows.Forms.CheckBox
        Me.txtFormula = New System.Windows.Forms.TextBox
        Me.chkLocked = New System.Windows.Forms.CheckBox
        Me.chkPageBreak = New System.Windows.Forms.CheckBox
        Me.chkVisible = New System.Windows.Forms.CheckBox
        Me.chkAutoFilter = New System.Windows.Forms.CheckBox
        Me.chkResizable = New System.Windows.Forms.CheckBox
        Me.chkSortIndicator = New System.Windows.Forms.CheckBox
        Me.chkAutoSorting = New System.Windows.Forms.CheckBox
        Me.txtSpinDecimalIncrement = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtTextIndent = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtWidth = New C1.Win.C1Input.C1NumericEdit
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.txtNullDisplay = New System.Windows.Forms.TextBox
        Me.cboPositiveFormat = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label16 = New System.Windows.Forms.Label
        Me.cboNegativeFormat = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtFractionDenominatorDigits = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.cboFractionDenominatorPrecision = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtMaxLength = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.cboCharacterSet = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboCharacterCase = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkNegativeRed = New System.Windows.Forms.CheckBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtFractionCustomFormat = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.chkFractionConvertWholeNumbers = New System.Windows.Forms.CheckBox
        Me.chkReadOnly = New System.Windows.Forms.CheckBox
        Me.chkFractionMode = New System.Windows.Forms.CheckBox
        Me.chkFixedPoint = New System.Windows.Forms.CheckBox
        Me.chkMultiline = New System.Windows.Forms.CheckBox
        Me.chkFractionRenderOnly = New System.Windows.Forms.CheckBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.txtTextRotationAngle = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.cboTextOrientation = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboVerticalAlignment = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboHorizontalAlignment = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.chkWordWrap = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.cboButtonAlign = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label20 = New System.Windows.Forms.Label
        Me.chkSpinButton = New System.Windows.Forms.CheckBox
        Me.chkSpinWrap = New System.Windows.Forms.CheckBox
        Me.chkDropDownButton = New System.Windows.Forms.CheckBox
        Me.chkThreeState = New System.Windows.Forms.CheckBox
        Me.chkShowCurrencySymbol = New System.Windows.Forms.CheckBox
        Me.chkShowSeparator = New System.Windows.Forms.CheckBox
        Me.txtPercentSign = New System.Windows.Forms.TextBox
        Me.txtCurrencySymbol = New System.Windows.Forms.TextBox
        Me.txtDecimalSeparator = New System.Windows.Forms.TextBox
        Me.txtTextTrue = New System.Windows.Forms.TextBox
        Me.txtTextFalse = New System.Windows.Forms.TextBox
        Me.txtTextIndeterminate = New System.Windows.Forms.TextBox
        Me.txtSeparator = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.txtMessage = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.cboMisplacedItem = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.chkValidationAutoLevel = New System.Windows.Forms.CheckBox
        Me.chkValidationUnique = New System.Windows.Forms.CheckBox
        Me.chkValidationRequired = New System.Windows.Forms.CheckBox
        Me.txtListCheck = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtMaximumValue = New C1.Win.C1Input.C1NumericEdit
        Me.txtMinimumValue = New C1.Win.C1Input.C1NumericEdit
        Me.UltraTabPageControl32 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.cboAutoCompleteSource = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboAutoCompleteMode = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboAcceptsArrowKeys = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtAutoCompleteCustomSource = New System.Windows.Forms.TextBox
        Me.chkAutoFillAutoCompleteCustomSource = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.UltraTabPageControl33 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.cboFactorEditorValue = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtListWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtListOffset = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.cboListAlignment = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.chkEditable = New System.Windows.Forms.CheckBox
        Me.txtItemdata = New System.Windows.Forms.TextBox
        Me.txtItems = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.UltraTabPageControl34 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.cboDateEditorValue = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.dteTimeDefault = New C1.Win.C1Input.C1DateEdit
        Me.Label58 = New System.Windows.Forms.Label
        Me.dteMinimumTime = New C1.Win.C1Input.C1DateEdit
        Me.dteMaximumTime = New C1.Win.C1Input.C1DateEdit
        Me.dteDateDefault = New C1.Win.C1Input.C1DateEdit
        Me.dteMinimumDate = New C1.Win.C1Input.C1DateEdit
        Me.dteMaximumDate = New C1.Win.C1Input.C1DateEdit
        Me.cboDateTimeFormat = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtTimeSeparator = New System.Windows.Forms.TextBox
        Me.txtDateSeparator = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboVariableType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.tabVariableType = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboVariableName = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cmdAllSpecifications = New System.Windows.Forms.Button
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbpGeneral.SuspendLayout()
        CType(Me.cboScrollBars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpinIntegerIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStringTrim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSortIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLeadingZero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDecimalPlaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpinDecimalIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTextIndent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.cboPositiveFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboNegativeFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFractionDenominatorDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFractionDenominatorPrecision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaxLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCharacterSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCharacterCase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.txtTextRotationAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTextOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboVerticalAlignment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHorizontalAlignment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.cboButtonAlign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.txtMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMisplacedItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl32.SuspendLayout()
        CType(Me.cboAutoCompleteSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAutoCompleteMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAcceptsArrowKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl33.SuspendLayout()
        CType(Me.cboFactorEditorValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtListWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtListOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboListAlignment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl34.SuspendLayout()
        CType(Me.cboDateEditorValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTimeDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteMinimumTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteMaximumTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteMinimumDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteMaximumDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDateTimeFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.cboVariableType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabVariableType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVariableType.SuspendLayout()
        CType(Me.cboVariableName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbpGeneral
        '
        Me.tbpGeneral.Controls.Add(Me.cboScrollBars)
        Me.tbpGeneral.Controls.Add(Me.Label37)
        Me.tbpGeneral.Controls.Add(Me.txtSpinIntegerIncrement)
        Me.tbpGeneral.Controls.Add(Me.cboStringTrim)
        Me.tbpGeneral.Controls.Add(Me.cboSortIndicator)
        Me.tbpGeneral.Controls.Add(Me.Label23)
        Me.tbpGeneral.Controls.Add(Me.cboLeadingZero)
        Me.tbpGeneral.Controls.Add(Me.txtDecimalPlaces)
        Me.tbpGeneral.Controls.Add(Me.Label50)
        Me.tbpGeneral.Controls.Add(Me.chkStatic)
        Me.tbpGeneral.Controls.Add(Me.txtFormula)
        Me.tbpGeneral.Controls.Add(Me.chkLocked)
        Me.tbpGeneral.Controls.Add(Me.chkPageBreak)
        Me.tbpGeneral.Controls.Add(Me.chkVisible)
        Me.tbpGeneral.Controls.Add(Me.chkAutoFilter)
        Me.tbpGeneral.Controls.Add(Me.chkResizable)
        Me.tbpGeneral.Controls.Add(Me.chkSortIndicator)
        Me.tbpGeneral.Controls.Add(Me.chkAutoSorting)
        Me.tbpGeneral.Controls.Add(Me.txtSpinDecimalIncrement)
        Me.tbpGeneral.Controls.Add(Me.txtTextIndent)
        Me.tbpGeneral.Controls.Add(Me.txtWidth)
        Me.tbpGeneral.Controls.Add(Me.Label15)
        Me.tbpGeneral.Controls.Add(Me.Label31)
        Me.tbpGeneral.Controls.Add(Me.Label12)
        Me.tbpGeneral.Controls.Add(Me.Label49)
        Me.tbpGeneral.Controls.Add(Me.Label48)
        Me.tbpGeneral.Controls.Add(Me.Label6)
        Me.tbpGeneral.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.tbpGeneral, "tbpGeneral")
        Me.tbpGeneral.Name = "tbpGeneral"
        '
        'cboScrollBars
        '
        Me.cboScrollBars.DropDownListWidth = -1
        Me.cboScrollBars.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem15.DataValue = 0
        resources.ApplyResources(ValueListItem15, "ValueListItem21")
        ValueListItem15.ForceApplyResources = ""
        ValueListItem16.DataValue = 1
        resources.ApplyResources(ValueListItem16, "ValueListItem22")
        ValueListItem16.ForceApplyResources = ""
        ValueListItem17.DataValue = 2
        resources.ApplyResources(ValueListItem17, "ValueListItem23")
        ValueListItem17.ForceApplyResources = ""
        ValueListItem18.DataValue = 3
        resources.ApplyResources(ValueListItem18, "ValueListItem46")
        ValueListItem18.ForceApplyResources = ""
        Me.cboScrollBars.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18})
        resources.ApplyResources(Me.cboScrollBars, "cboScrollBars")
        Me.cboScrollBars.Name = "cboScrollBars"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Name = "Label37"
        '
        'txtSpinIntegerIncrement
        '
        resources.ApplyResources(Me.txtSpinIntegerIncrement, "txtSpinIntegerIncrement")
        Me.txtSpinIntegerIncrement.MaxValue = 3.4028235E+38
        Me.txtSpinIntegerIncrement.MinValue = -3.4028235E+38
        Me.txtSpinIntegerIncrement.Name = "txtSpinIntegerIncrement"
        Me.txtSpinIntegerIncrement.Nullable = True
        Me.txtSpinIntegerIncrement.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.txtSpinIntegerIncrement.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSpinIntegerIncrement.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtSpinIntegerIncrement.Value = 1.0R
        '
        'cboStringTrim
        '
        Me.cboStringTrim.DropDownListWidth = -1
        Me.cboStringTrim.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem19.DataValue = 0
        resources.ApplyResources(ValueListItem19, "ValueListItem24")
        ValueListItem19.ForceApplyResources = ""
        ValueListItem20.DataValue = 1
        resources.ApplyResources(ValueListItem20, "ValueListItem25")
        ValueListItem20.ForceApplyResources = ""
        ValueListItem21.DataValue = 2
        resources.ApplyResources(ValueListItem21, "ValueListItem26")
        ValueListItem21.ForceApplyResources = ""
        ValueListItem22.DataValue = 3
        resources.ApplyResources(ValueListItem22, "ValueListItem27")
        ValueListItem22.ForceApplyResources = ""
        ValueListItem23.DataValue = 4
        resources.ApplyResources(ValueListItem23, "ValueListItem28")
        ValueListItem23.ForceApplyResources = ""
        ValueListItem24.DataValue = 5
        resources.ApplyResources(ValueListItem24, "ValueListItem29")
        ValueListItem24.ForceApplyResources = ""
        Me.cboStringTrim.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem19, ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23, ValueListItem24})
        resources.ApplyResources(Me.cboStringTrim, "cboStringTrim")
        Me.cboStringTrim.Name = "cboStringTrim"
        '
        'cboSortIndicator
        '
        Me.cboSortIndicator.DropDownListWidth = -1
        Me.cboSortIndicator.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem25.DataValue = 0
        resources.ApplyResources(ValueListItem25, "ValueListItem30")
        ValueListItem25.ForceApplyResources = ""
        ValueListItem26.DataValue = 1
        resources.ApplyResources(ValueListItem26, "ValueListItem31")
        ValueListItem26.ForceApplyResources = ""
        ValueListItem27.DataValue = 2
        resources.ApplyResources(ValueListItem27, "ValueListItem47")
        ValueListItem27.ForceApplyResources = ""
        Me.cboSortIndicator.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem25, ValueListItem26, ValueListItem27})
        resources.ApplyResources(Me.cboSortIndicator, "cboSortIndicator")
        Me.cboSortIndicator.Name = "cboSortIndicator"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Name = "Label23"
        '
        'cboLeadingZero
        '
        Me.cboLeadingZero.DropDownListWidth = -1
        Me.cboLeadingZero.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem2.DataValue = 0
        resources.ApplyResources(ValueListItem2, "ValueListItem11")
        ValueListItem2.ForceApplyResources = ""
        ValueListItem3.DataValue = 1
        resources.ApplyResources(ValueListItem3, "ValueListItem9")
        ValueListItem3.ForceApplyResources = ""
        ValueListItem4.DataValue = 2
        resources.ApplyResources(ValueListItem4, "ValueListItem10")
        ValueListItem4.ForceApplyResources = ""
        Me.cboLeadingZero.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem2, ValueListItem3, ValueListItem4})
        resources.ApplyResources(Me.cboLeadingZero, "cboLeadingZero")
        Me.cboLeadingZero.Name = "cboLeadingZero"
        '
        'txtDecimalPlaces
        '
        resources.ApplyResources(Me.txtDecimalPlaces, "txtDecimalPlaces")
        Me.txtDecimalPlaces.MaxValue = 16
        Me.txtDecimalPlaces.MinValue = -1
        Me.txtDecimalPlaces.Name = "txtDecimalPlaces"
        Me.txtDecimalPlaces.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDecimalPlaces.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtDecimalPlaces.Value = -1
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Name = "Label50"
        '
        'chkStatic
        '
        resources.ApplyResources(Me.chkStatic, "chkStatic")
        Me.chkStatic.BackColor = System.Drawing.Color.Transparent
        Me.chkStatic.Name = "chkStatic"
        Me.chkStatic.UseVisualStyleBackColor = False
        '
        'txtFormula
        '
        resources.ApplyResources(Me.txtFormula, "txtFormula")
        Me.txtFormula.Name = "txtFormula"
        '
        'chkLocked
        '
        resources.ApplyResources(Me.chkLocked, "chkLocked")
        Me.chkLocked.BackColor = System.Drawing.Color.Transparent
        Me.chkLocked.Name = "chkLocked"
        Me.chkLocked.UseVisualStyleBackColor = False
        '
        'chkPageBreak
        '
        resources.ApplyResources(Me.chkPageBreak, "chkPageBreak")
        Me.chkPageBreak.BackColor = System.Drawing.Color.Transparent
        Me.chkPageBreak.Name = "chkPageBreak"
        Me.chkPageBreak.UseVisualStyleBackColor = False
        '
        'chkVisible
        '
        resources.ApplyResources(Me.chkVisible, "chkVisible")
        Me.chkVisible.BackColor = System.Drawing.Color.Transparent
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.UseVisualStyleBackColor = False
        '
        'chkAutoFilter
        '
        resources.ApplyResources(Me.chkAutoFilter, "chkAutoFilter")
        Me.chkAutoFilter.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoFilter.Name = "chkAutoFilter"
        Me.chkAutoFilter.UseVisualStyleBackColor = False
        '
        'chkResizable
        '
        resources.ApplyResources(Me.chkResizable, "chkResizable")
        Me.chkResizable.BackColor = System.Drawing.Color.Transparent
        Me.chkResizable.Name = "chkResizable"
        Me.chkResizable.UseVisualStyleBackColor = False
        '
        'chkSortIndicator
        '
        resources.ApplyResources(Me.chkSortIndicator, "chkSortIndicator")
        Me.chkSortIndicator.BackColor = System.Drawing.Color.Transparent
        Me.chkSortIndicator.Name = "chkSortIndicator"
        Me.chkSortIndicator.UseVisualStyleBackColor = False
        '
        'chkAutoSorting
        '
        resources.ApplyResources(Me.chkAutoSorting, "chkAutoSorting")
        Me.chkAutoSorting.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoSorting.Name = "chkAutoSorting"
        Me.chkAutoSorting.UseVisualStyleBackColor = False
        '
        'txtSpinDecimalIncrement
        '
        resources.ApplyResources(Me.txtSpinDecimalIncrement, "txtSpinDecimalIncrement")
        Me.txtSpinDecimalIncrement.MaxValue = 3.4028235E+38
        Me.txtSpinDecimalIncrement.MinValue = -3.4028235E+38
        Me.txtSpinDecimalIncrement.Name = "txtSpinDecimalIncrement"
        Me.txtSpinDecimalIncrement.Nullable = True
        Me.txtSpinDecimalIncrement.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.txtSpinDecimalIncrement.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSpinDecimalIncrement.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtSpinDecimalIncrement.Value = 0.1
        '
        'txtTextIndent
        '
        resources.ApplyResources(Me.txtTextIndent, "txtTextIndent")
        Me.txtTextIndent.MinValue = 0
        Me.txtTextIndent.Name = "txtTextIndent"
        Me.txtTextIndent.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtTextIndent.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtWidth
        '
        Me.txtWidth.AutoOpen = False
        Me.txtWidth.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.txtWidth.ErrorInfo.ErrorMessageCaption = resources.GetString("txtWidth.ErrorInfo.ErrorMessageCaption")
        Me.txtWidth.ImagePadding = New System.Windows.Forms.Padding(0)
        resources.ApplyResources(Me.txtWidth, "txtWidth")
        Me.txtWidth.Name = "txtWidth"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Name = "Label15"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Name = "Label31"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Name = "Label49"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Name = "Label48"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.txtNullDisplay)
        Me.UltraTabPageControl3.Controls.Add(Me.cboPositiveFormat)
        Me.UltraTabPageControl3.Controls.Add(Me.Label16)
        Me.UltraTabPageControl3.Controls.Add(Me.cboNegativeFormat)
        Me.UltraTabPageControl3.Controls.Add(Me.txtFractionDenominatorDigits)
        Me.UltraTabPageControl3.Controls.Add(Me.cboFractionDenominatorPrecision)
        Me.UltraTabPageControl3.Controls.Add(Me.txtMaxLength)
        Me.UltraTabPageControl3.Controls.Add(Me.cboCharacterSet)
        Me.UltraTabPageControl3.Controls.Add(Me.cboCharacterCase)
        Me.UltraTabPageControl3.Controls.Add(Me.Label40)
        Me.UltraTabPageControl3.Controls.Add(Me.Label7)
        Me.UltraTabPageControl3.Controls.Add(Me.chkNegativeRed)
        Me.UltraTabPageControl3.Controls.Add(Me.Label55)
        Me.UltraTabPageControl3.Controls.Add(Me.Label53)
        Me.UltraTabPageControl3.Controls.Add(Me.txtFractionCustomFormat)
        Me.UltraTabPageControl3.Controls.Add(Me.Label54)
        Me.UltraTabPageControl3.Controls.Add(Me.chkFractionConvertWholeNumbers)
        Me.UltraTabPageControl3.Controls.Add(Me.chkReadOnly)
        Me.UltraTabPageControl3.Controls.Add(Me.chkFractionMode)
        Me.UltraTabPageControl3.Controls.Add(Me.chkFixedPoint)
        Me.UltraTabPageControl3.Controls.Add(Me.chkMultiline)
        Me.UltraTabPageControl3.Controls.Add(Me.chkFractionRenderOnly)
        Me.UltraTabPageControl3.Controls.Add(Me.Label52)
        Me.UltraTabPageControl3.Controls.Add(Me.Label11)
        Me.UltraTabPageControl3.Controls.Add(Me.Label14)
        resources.ApplyResources(Me.UltraTabPageControl3, "UltraTabPageControl3")
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        '
        'txtNullDisplay
        '
        resources.ApplyResources(Me.txtNullDisplay, "txtNullDisplay")
        Me.txtNullDisplay.Name = "txtNullDisplay"
        '
        'cboPositiveFormat
        '
        Me.cboPositiveFormat.DropDownListWidth = -1
        Me.cboPositiveFormat.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboPositiveFormat, "cboPositiveFormat")
        Me.cboPositiveFormat.Name = "cboPositiveFormat"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Name = "Label16"
        '
        'cboNegativeFormat
        '
        Me.cboNegativeFormat.DropDownListWidth = -1
        Me.cboNegativeFormat.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboNegativeFormat, "cboNegativeFormat")
        Me.cboNegativeFormat.Name = "cboNegativeFormat"
        '
        'txtFractionDenominatorDigits
        '
        resources.ApplyResources(Me.txtFractionDenominatorDigits, "txtFractionDenominatorDigits")
        Me.txtFractionDenominatorDigits.MinValue = 0
        Me.txtFractionDenominatorDigits.Name = "txtFractionDenominatorDigits"
        Me.txtFractionDenominatorDigits.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtFractionDenominatorDigits.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtFractionDenominatorDigits.Value = 3
        '
        'cboFractionDenominatorPrecision
        '
        Me.cboFractionDenominatorPrecision.DropDownListWidth = -1
        Me.cboFractionDenominatorPrecision.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem5.DataValue = 0
        resources.ApplyResources(ValueListItem5, "ValueListItem12")
        ValueListItem5.ForceApplyResources = ""
        ValueListItem6.DataValue = 1
        resources.ApplyResources(ValueListItem6, "ValueListItem13")
        ValueListItem6.ForceApplyResources = ""
        ValueListItem7.DataValue = 2
        resources.ApplyResources(ValueListItem7, "ValueListItem37")
        ValueListItem7.ForceApplyResources = ""
        ValueListItem8.DataValue = 3
        resources.ApplyResources(ValueListItem8, "ValueListItem38")
        ValueListItem8.ForceApplyResources = ""
        ValueListItem9.DataValue = 4
        resources.ApplyResources(ValueListItem9, "ValueListItem39")
        ValueListItem9.ForceApplyResources = ""
        ValueListItem10.DataValue = 5
        resources.ApplyResources(ValueListItem10, "ValueListItem40")
        ValueListItem10.ForceApplyResources = ""
        ValueListItem11.DataValue = 6
        resources.ApplyResources(ValueListItem11, "ValueListItem43")
        ValueListItem11.ForceApplyResources = ""
        ValueListItem12.DataValue = 7
        resources.ApplyResources(ValueListItem12, "ValueListItem44")
        ValueListItem12.ForceApplyResources = ""
        ValueListItem13.DataValue = 8
        resources.ApplyResources(ValueListItem13, "ValueListItem45")
        ValueListItem13.ForceApplyResources = ""
        ValueListItem14.DataValue = 9
        resources.ApplyResources(ValueListItem14, "ValueListItem49")
        ValueListItem14.ForceApplyResources = ""
        ValueListItem38.DataValue = 10
        resources.ApplyResources(ValueListItem38, "ValueListItem50")
        ValueListItem38.ForceApplyResources = ""
        Me.cboFractionDenominatorPrecision.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12, ValueListItem13, ValueListItem14, ValueListItem38})
        resources.ApplyResources(Me.cboFractionDenominatorPrecision, "cboFractionDenominatorPrecision")
        Me.cboFractionDenominatorPrecision.Name = "cboFractionDenominatorPrecision"
        '
        'txtMaxLength
        '
        resources.ApplyResources(Me.txtMaxLength, "txtMaxLength")
        Me.txtMaxLength.MinValue = 0
        Me.txtMaxLength.Name = "txtMaxLength"
        Me.txtMaxLength.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtMaxLength.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtMaxLength.Value = 255
        '
        'cboCharacterSet
        '
        Me.cboCharacterSet.DropDownListWidth = -1
        Me.cboCharacterSet.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem29.DataValue = 0
        resources.ApplyResources(ValueListItem29, "ValueListItem51")
        ValueListItem29.ForceApplyResources = ""
        ValueListItem30.DataValue = 1
        resources.ApplyResources(ValueListItem30, "ValueListItem52")
        ValueListItem30.ForceApplyResources = ""
        ValueListItem31.DataValue = 2
        resources.ApplyResources(ValueListItem31, "ValueListItem53")
        ValueListItem31.ForceApplyResources = ""
        ValueListItem32.DataValue = 3
        resources.ApplyResources(ValueListItem32, "ValueListItem20")
        ValueListItem32.ForceApplyResources = ""
        Me.cboCharacterSet.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem29, ValueListItem30, ValueListItem31, ValueListItem32})
        resources.ApplyResources(Me.cboCharacterSet, "cboCharacterSet")
        Me.cboCharacterSet.Name = "cboCharacterSet"
        '
        'cboCharacterCase
        '
        Me.cboCharacterCase.DropDownListWidth = -1
        Me.cboCharacterCase.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem28.DataValue = 0
        resources.ApplyResources(ValueListItem28, "ValueListItem32")
        ValueListItem28.ForceApplyResources = ""
        ValueListItem37.DataValue = 1
        resources.ApplyResources(ValueListItem37, "ValueListItem33")
        ValueListItem37.ForceApplyResources = ""
        ValueListItem39.DataValue = 2
        resources.ApplyResources(ValueListItem39, "ValueListItem34")
        ValueListItem39.ForceApplyResources = ""
        Me.cboCharacterCase.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem28, ValueListItem37, ValueListItem39})
        resources.ApplyResources(Me.cboCharacterCase, "cboCharacterCase")
        Me.cboCharacterCase.Name = "cboCharacterCase"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Name = "Label40"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'chkNegativeRed
        '
        resources.ApplyResources(Me.chkNegativeRed, "chkNegativeRed")
        Me.chkNegativeRed.BackColor = System.Drawing.Color.Transparent
        Me.chkNegativeRed.Name = "chkNegativeRed"
        Me.chkNegativeRed.UseVisualStyleBackColor = False
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Name = "Label55"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Name = "Label53"
        '
        'txtFractionCustomFormat
        '
        resources.ApplyResources(Me.txtFractionCustomFormat, "txtFractionCustomFormat")
        Me.txtFractionCustomFormat.Name = "txtFractionCustomFormat"
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'chkFractionConvertWholeNumbers
        '
        resources.ApplyResources(Me.chkFractionConvertWholeNumbers, "chkFractionConvertWholeNumbers")
        Me.chkFractionConvertWholeNumbers.BackColor = System.Drawing.Color.Transparent
        Me.chkFractionConvertWholeNumbers.Name = "chkFractionConvertWholeNumbers"
        Me.chkFractionConvertWholeNumbers.UseVisualStyleBackColor = False
        '
        'chkReadOnly
        '
        resources.ApplyResources(Me.chkReadOnly, "chkReadOnly")
        Me.chkReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.chkReadOnly.Name = "chkReadOnly"
        Me.chkReadOnly.UseVisualStyleBackColor = False
        '
        'chkFractionMode
        '
        resources.ApplyResources(Me.chkFractionMode, "chkFractionMode")
        Me.chkFractionMode.BackColor = System.Drawing.Color.Transparent
        Me.chkFractionMode.Name = "chkFractionMode"
        Me.chkFractionMode.UseVisualStyleBackColor = False
        '
        'chkFixedPoint
        '
        resources.ApplyResources(Me.chkFixedPoint, "chkFixedPoint")
        Me.chkFixedPoint.BackColor = System.Drawing.Color.Transparent
        Me.chkFixedPoint.Name = "chkFixedPoint"
        Me.chkFixedPoint.UseVisualStyleBackColor = False
        '
        'chkMultiline
        '
        resources.ApplyResources(Me.chkMultiline, "chkMultiline")
        Me.chkMultiline.BackColor = System.Drawing.Color.Transparent
        Me.chkMultiline.Name = "chkMultiline"
        Me.chkMultiline.UseVisualStyleBackColor = False
        '
        'chkFractionRenderOnly
        '
        resources.ApplyResources(Me.chkFractionRenderOnly, "chkFractionRenderOnly")
        Me.chkFractionRenderOnly.BackColor = System.Drawing.Color.Transparent
        Me.chkFractionRenderOnly.Name = "chkFractionRenderOnly"
        Me.chkFractionRenderOnly.UseVisualStyleBackColor = False
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Name = "Label52"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Name = "Label14"
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.txtTextRotationAngle)
        Me.UltraTabPageControl1.Controls.Add(Me.cboTextOrientation)
        Me.UltraTabPageControl1.Controls.Add(Me.cboVerticalAlignment)
        Me.UltraTabPageControl1.Controls.Add(Me.cboHorizontalAlignment)
        Me.UltraTabPageControl1.Controls.Add(Me.chkWordWrap)
        Me.UltraTabPageControl1.Controls.Add(Me.Label26)
        Me.UltraTabPageControl1.Controls.Add(Me.Label25)
        Me.UltraTabPageControl1.Controls.Add(Me.Label3)
        Me.UltraTabPageControl1.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.UltraTabPageControl1, "UltraTabPageControl1")
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        '
        'txtTextRotationAngle
        '
        Me.txtTextRotationAngle.FormatString = "##0"
        resources.ApplyResources(Me.txtTextRotationAngle, "txtTextRotationAngle")
        Me.txtTextRotationAngle.MaxValue = 90
        Me.txtTextRotationAngle.MinValue = -90
        Me.txtTextRotationAngle.Name = "txtTextRotationAngle"
        Me.txtTextRotationAngle.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtTextRotationAngle.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'cboTextOrientation
        '
        Me.cboTextOrientation.DropDownListWidth = -1
        Me.cboTextOrientation.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboTextOrientation, "cboTextOrientation")
        Me.cboTextOrientation.Name = "cboTextOrientation"
        '
        'cboVerticalAlignment
        '
        Me.cboVerticalAlignment.DropDownListWidth = -1
        Me.cboVerticalAlignment.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboVerticalAlignment, "cboVerticalAlignment")
        Me.cboVerticalAlignment.Name = "cboVerticalAlignment"
        '
        'cboHorizontalAlignment
        '
        Me.cboHorizontalAlignment.DropDownListWidth = -1
        Me.cboHorizontalAlignment.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboHorizontalAlignment, "cboHorizontalAlignment")
        Me.cboHorizontalAlignment.Name = "cboHorizontalAlignment"
        '
        'chkWordWrap
        '
        resources.ApplyResources(Me.chkWordWrap, "chkWordWrap")
        Me.chkWordWrap.BackColor = System.Drawing.Color.Transparent
        Me.chkWordWrap.Name = "chkWordWrap"
        Me.chkWordWrap.UseVisualStyleBackColor = False
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Name = "Label26"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Name = "Label25"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.cboButtonAlign)
        Me.UltraTabPageControl5.Controls.Add(Me.Label20)
        Me.UltraTabPageControl5.Controls.Add(Me.chkSpinButton)
        Me.UltraTabPageControl5.Controls.Add(Me.chkSpinWrap)
        Me.UltraTabPageControl5.Controls.Add(Me.chkDropDownButton)
        Me.UltraTabPageControl5.Controls.Add(Me.chkThreeState)
        Me.UltraTabPageControl5.Controls.Add(Me.chkShowCurrencySymbol)
        Me.UltraTabPageControl5.Controls.Add(Me.chkShowSeparator)
        Me.UltraTabPageControl5.Controls.Add(Me.txtPercentSign)
        Me.UltraTabPageControl5.Controls.Add(Me.txtCurrencySymbol)
        Me.UltraTabPageControl5.Controls.Add(Me.txtDecimalSeparator)
        Me.UltraTabPageControl5.Controls.Add(Me.txtTextTrue)
        Me.UltraTabPageControl5.Controls.Add(Me.txtTextFalse)
        Me.UltraTabPageControl5.Controls.Add(Me.txtTextIndeterminate)
        Me.UltraTabPageControl5.Controls.Add(Me.txtSeparator)
        Me.UltraTabPageControl5.Controls.Add(Me.Label42)
        Me.UltraTabPageControl5.Controls.Add(Me.Label47)
        Me.UltraTabPageControl5.Controls.Add(Me.Label43)
        Me.UltraTabPageControl5.Controls.Add(Me.Label41)
        Me.UltraTabPageControl5.Controls.Add(Me.Label39)
        Me.UltraTabPageControl5.Controls.Add(Me.Label38)
        Me.UltraTabPageControl5.Controls.Add(Me.Label44)
        resources.ApplyResources(Me.UltraTabPageControl5, "UltraTabPageControl5")
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        '
        'cboButtonAlign
        '
        Me.cboButtonAlign.DropDownListWidth = -1
        Me.cboButtonAlign.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem33.DataValue = 0
        resources.ApplyResources(ValueListItem33, "ValueListItem35")
        ValueListItem33.ForceApplyResources = ""
        ValueListItem34.DataValue = 1
        resources.ApplyResources(ValueListItem34, "ValueListItem36")
        ValueListItem34.ForceApplyResources = ""
        Me.cboButtonAlign.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem33, ValueListItem34})
        resources.ApplyResources(Me.cboButtonAlign, "cboButtonAlign")
        Me.cboButtonAlign.Name = "cboButtonAlign"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Name = "Label20"
        '
        'chkSpinButton
        '
        resources.ApplyResources(Me.chkSpinButton, "chkSpinButton")
        Me.chkSpinButton.BackColor = System.Drawing.Color.Transparent
        Me.chkSpinButton.Name = "chkSpinButton"
        Me.chkSpinButton.UseVisualStyleBackColor = False
        '
        'chkSpinWrap
        '
        resources.ApplyResources(Me.chkSpinWrap, "chkSpinWrap")
        Me.chkSpinWrap.BackColor = System.Drawing.Color.Transparent
        Me.chkSpinWrap.Name = "chkSpinWrap"
        Me.chkSpinWrap.UseVisualStyleBackColor = False
        '
        'chkDropDownButton
        '
        resources.ApplyResources(Me.chkDropDownButton, "chkDropDownButton")
        Me.chkDropDownButton.BackColor = System.Drawing.Color.Transparent
        Me.chkDropDownButton.Name = "chkDropDownButton"
        Me.chkDropDownButton.UseVisualStyleBackColor = False
        '
        'chkThreeState
        '
        resources.ApplyResources(Me.chkThreeState, "chkThreeState")
        Me.chkThreeState.BackColor = System.Drawing.Color.Transparent
        Me.chkThreeState.Name = "chkThreeState"
        Me.chkThreeState.UseVisualStyleBackColor = False
        '
        'chkShowCurrencySymbol
        '
        resources.ApplyResources(Me.chkShowCurrencySymbol, "chkShowCurrencySymbol")
        Me.chkShowCurrencySymbol.BackColor = System.Drawing.Color.Transparent
        Me.chkShowCurrencySymbol.Name = "chkShowCurrencySymbol"
        Me.chkShowCurrencySymbol.UseVisualStyleBackColor = False
        '
        'chkShowSeparator
        '
        resources.ApplyResources(Me.chkShowSeparator, "chkShowSeparator")
        Me.chkShowSeparator.BackColor = System.Drawing.Color.Transparent
        Me.chkShowSeparator.Name = "chkShowSeparator"
        Me.chkShowSeparator.UseVisualStyleBackColor = False
        '
        'txtPercentSign
        '
        resources.ApplyResources(Me.txtPercentSign, "txtPercentSign")
        Me.txtPercentSign.Name = "txtPercentSign"
        '
        'txtCurrencySymbol
        '
        resources.ApplyResources(Me.txtCurrencySymbol, "txtCurrencySymbol")
        Me.txtCurrencySymbol.Name = "txtCurrencySymbol"
        '
        'txtDecimalSeparator
        '
        resources.ApplyResources(Me.txtDecimalSeparator, "txtDecimalSeparator")
        Me.txtDecimalSeparator.Name = "txtDecimalSeparator"
        '
        'txtTextTrue
        '
        resources.ApplyResources(Me.txtTextTrue, "txtTextTrue")
        Me.txtTextTrue.Name = "txtTextTrue"
        '
        'txtTextFalse
        '
        resources.ApplyResources(Me.txtTextFalse, "txtTextFalse")
        Me.txtTextFalse.Name = "txtTextFalse"
        '
        'txtTextIndeterminate
        '
        resources.ApplyResources(Me.txtTextIndeterminate, "txtTextIndeterminate")
        Me.txtTextIndeterminate.Name = "txtTextIndeterminate"
        '
        'txtSeparator
        '
        resources.ApplyResources(Me.txtSeparator, "txtSeparator")
        Me.txtSeparator.Name = "txtSeparator"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Name = "Label42"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Name = "Label47"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Name = "Label43"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Name = "Label41"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Name = "Label39"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Name = "Label38"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Name = "Label44"
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.txtMessage)
        Me.UltraTabPageControl4.Controls.Add(Me.cboMisplacedItem)
        Me.UltraTabPageControl4.Controls.Add(Me.chkValidationAutoLevel)
        Me.UltraTabPageControl4.Controls.Add(Me.chkValidationUnique)
        Me.UltraTabPageControl4.Controls.Add(Me.chkValidationRequired)
        Me.UltraTabPageControl4.Controls.Add(Me.txtListCheck)
        Me.UltraTabPageControl4.Controls.Add(Me.Label27)
        Me.UltraTabPageControl4.Controls.Add(Me.Label22)
        Me.UltraTabPageControl4.Controls.Add(Me.Label18)
        Me.UltraTabPageControl4.Controls.Add(Me.Label21)
        Me.UltraTabPageControl4.Controls.Add(Me.Label17)
        Me.UltraTabPageControl4.Controls.Add(Me.txtMaximumValue)
        Me.UltraTabPageControl4.Controls.Add(Me.txtMinimumValue)
        resources.ApplyResources(Me.UltraTabPageControl4, "UltraTabPageControl4")
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        '
        'txtMessage
        '
        resources.ApplyResources(Me.txtMessage, "txtMessage")
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ShowOverflowIndicator = True
        '
        'cboMisplacedItem
        '
        Me.cboMisplacedItem.DropDownListWidth = -1
        Me.cboMisplacedItem.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem40.DataValue = 0
        resources.ApplyResources(ValueListItem40, "ValueListItem41")
        ValueListItem40.ForceApplyResources = ""
        ValueListItem35.DataValue = 1
        resources.ApplyResources(ValueListItem35, "ValueListItem42")
        ValueListItem35.ForceApplyResources = ""
        ValueListItem36.DataValue = 2
        resources.ApplyResources(ValueListItem36, "ValueListItem48")
        ValueListItem36.ForceApplyResources = ""
        Me.cboMisplacedItem.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem40, ValueListItem35, ValueListItem36})
        resources.ApplyResources(Me.cboMisplacedItem, "cboMisplacedItem")
        Me.cboMisplacedItem.Name = "cboMisplacedItem"
        '
        'chkValidationAutoLevel
        '
        resources.ApplyResources(Me.chkValidationAutoLevel, "chkValidationAutoLevel")
        Me.chkValidationAutoLevel.BackColor = System.Drawing.Color.Transparent
        Me.chkValidationAutoLevel.Name = "chkValidationAutoLevel"
        Me.chkValidationAutoLevel.UseVisualStyleBackColor = False
        '
        'chkValidationUnique
        '
        resources.ApplyResources(Me.chkValidationUnique, "chkValidationUnique")
        Me.chkValidationUnique.BackColor = System.Drawing.Color.Transparent
        Me.chkValidationUnique.Name = "chkValidationUnique"
        Me.chkValidationUnique.UseVisualStyleBackColor = False
        '
        'chkValidationRequired
        '
        resources.ApplyResources(Me.chkValidationRequired, "chkValidationRequired")
        Me.chkValidationRequired.BackColor = System.Drawing.Color.Transparent
        Me.chkValidationRequired.Name = "chkValidationRequired"
        Me.chkValidationRequired.UseVisualStyleBackColor = False
        '
        'txtListCheck
        '
        resources.ApplyResources(Me.txtListCheck, "txtListCheck")
        Me.txtListCheck.Name = "txtListCheck"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Name = "Label27"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Name = "Label22"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Name = "Label18"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Name = "Label17"
        '
        'txtMaximumValue
        '
        Me.txtMaximumValue.AutoOpen = False
        Me.txtMaximumValue.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.txtMaximumValue.ErrorInfo.ErrorMessageCaption = resources.GetString("txtMaximumValue.ErrorInfo.ErrorMessageCaption")
        Me.txtMaximumValue.ImagePadding = New System.Windows.Forms.Padding(0)
        resources.ApplyResources(Me.txtMaximumValue, "txtMaximumValue")
        Me.txtMaximumValue.Name = "txtMaximumValue"
        '
        'txtMinimumValue
        '
        Me.txtMinimumValue.AutoOpen = False
        Me.txtMinimumValue.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.txtMinimumValue.ErrorInfo.ErrorMessageCaption = resources.GetString("txtMinimumValue.ErrorInfo.ErrorMessageCaption")
        Me.txtMinimumValue.ImagePadding = New System.Windows.Forms.Padding(0)
        resources.ApplyResources(Me.txtMinimumValue, "txtMinimumValue")
        Me.txtMinimumValue.Name = "txtMinimumValue"
        '
        'UltraTabPageControl32
        '
        Me.UltraTabPageControl32.Controls.Add(Me.cboAutoCompleteSource)
        Me.UltraTabPageControl32.Controls.Add(Me.cboAutoCompleteMode)
        Me.UltraTabPageControl32.Controls.Add(Me.cboAcceptsArrowKeys)
        Me.UltraTabPageControl32.Controls.Add(Me.txtAutoCompleteCustomSource)
        Me.UltraTabPageControl32.Controls.Add(Me.chkAutoFillAutoCompleteCustomSource)
        Me.UltraTabPageControl32.Controls.Add(Me.Label10)
        Me.UltraTabPageControl32.Controls.Add(Me.Label9)
        Me.UltraTabPageControl32.Controls.Add(Me.Label8)
        Me.UltraTabPageControl32.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.UltraTabPageControl32, "UltraTabPageControl32")
        Me.UltraTabPageControl32.Name = "UltraTabPageControl32"
        '
        'cboAutoCompleteSource
        '
        Me.cboAutoCompleteSource.DropDownListWidth = -1
        Me.cboAutoCompleteSource.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboAutoCompleteSource, "cboAutoCompleteSource")
        Me.cboAutoCompleteSource.Name = "cboAutoCompleteSource"
        '
        'cboAutoCompleteMode
        '
        Me.cboAutoCompleteMode.DropDownListWidth = -1
        Me.cboAutoCompleteMode.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboAutoCompleteMode, "cboAutoCompleteMode")
        Me.cboAutoCompleteMode.Name = "cboAutoCompleteMode"
        '
        'cboAcceptsArrowKeys
        '
        Me.cboAcceptsArrowKeys.DropDownListWidth = -1
        Me.cboAcceptsArrowKeys.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboAcceptsArrowKeys, "cboAcceptsArrowKeys")
        Me.cboAcceptsArrowKeys.Name = "cboAcceptsArrowKeys"
        '
        'txtAutoCompleteCustomSource
        '
        resources.ApplyResources(Me.txtAutoCompleteCustomSource, "txtAutoCompleteCustomSource")
        Me.txtAutoCompleteCustomSource.Name = "txtAutoCompleteCustomSource"
        '
        'chkAutoFillAutoCompleteCustomSource
        '
        resources.ApplyResources(Me.chkAutoFillAutoCompleteCustomSource, "chkAutoFillAutoCompleteCustomSource")
        Me.chkAutoFillAutoCompleteCustomSource.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoFillAutoCompleteCustomSource.Name = "chkAutoFillAutoCompleteCustomSource"
        Me.chkAutoFillAutoCompleteCustomSource.UseVisualStyleBackColor = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'UltraTabPageControl33
        '
        Me.UltraTabPageControl33.Controls.Add(Me.cboFactorEditorValue)
        Me.UltraTabPageControl33.Controls.Add(Me.Label45)
        Me.UltraTabPageControl33.Controls.Add(Me.Label59)
        Me.UltraTabPageControl33.Controls.Add(Me.txtListWidth)
        Me.UltraTabPageControl33.Controls.Add(Me.txtListOffset)
        Me.UltraTabPageControl33.Controls.Add(Me.cboListAlignment)
        Me.UltraTabPageControl33.Controls.Add(Me.chkEditable)
        Me.UltraTabPageControl33.Controls.Add(Me.txtItemdata)
        Me.UltraTabPageControl33.Controls.Add(Me.txtItems)
        Me.UltraTabPageControl33.Controls.Add(Me.Label28)
        Me.UltraTabPageControl33.Controls.Add(Me.Label29)
        Me.UltraTabPageControl33.Controls.Add(Me.Label30)
        Me.UltraTabPageControl33.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.UltraTabPageControl33, "UltraTabPageControl33")
        Me.UltraTabPageControl33.Name = "UltraTabPageControl33"
        '
        'cboFactorEditorValue
        '
        Me.cboFactorEditorValue.DropDownListWidth = -1
        Me.cboFactorEditorValue.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboFactorEditorValue, "cboFactorEditorValue")
        Me.cboFactorEditorValue.Name = "cboFactorEditorValue"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Name = "Label45"
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'txtListWidth
        '
        resources.ApplyResources(Me.txtListWidth, "txtListWidth")
        Me.txtListWidth.MinValue = -1
        Me.txtListWidth.Name = "txtListWidth"
        Me.txtListWidth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtListWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtListOffset
        '
        resources.ApplyResources(Me.txtListOffset, "txtListOffset")
        Me.txtListOffset.MinValue = -2147483647
        Me.txtListOffset.Name = "txtListOffset"
        Me.txtListOffset.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtListOffset.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'cboListAlignment
        '
        Me.cboListAlignment.DropDownListWidth = -1
        Me.cboListAlignment.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem1.DataValue = 0
        resources.ApplyResources(ValueListItem1, "ValueListItem3")
        ValueListItem1.ForceApplyResources = ""
        ValueListItem41.DataValue = 1
        resources.ApplyResources(ValueListItem41, "ValueListItem4")
        ValueListItem41.ForceApplyResources = ""
        Me.cboListAlignment.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem41})
        resources.ApplyResources(Me.cboListAlignment, "cboListAlignment")
        Me.cboListAlignment.Name = "cboListAlignment"
        '
        'chkEditable
        '
        resources.ApplyResources(Me.chkEditable, "chkEditable")
        Me.chkEditable.BackColor = System.Drawing.Color.Transparent
        Me.chkEditable.Name = "chkEditable"
        Me.chkEditable.UseVisualStyleBackColor = False
        '
        'txtItemdata
        '
        resources.ApplyResources(Me.txtItemdata, "txtItemdata")
        Me.txtItemdata.Name = "txtItemdata"
        '
        'txtItems
        '
        resources.ApplyResources(Me.txtItems, "txtItems")
        Me.txtItems.Name = "txtItems"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Name = "Label28"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Name = "Label30"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'UltraTabPageControl34
        '
        Me.UltraTabPageControl34.Controls.Add(Me.cboDateEditorValue)
        Me.UltraTabPageControl34.Controls.Add(Me.dteTimeDefault)
        Me.UltraTabPageControl34.Controls.Add(Me.Label58)
        Me.UltraTabPageControl34.Controls.Add(Me.dteMinimumTime)
        Me.UltraTabPageControl34.Controls.Add(Me.dteMaximumTime)
        Me.UltraTabPageControl34.Controls.Add(Me.dteDateDefault)
        Me.UltraTabPageControl34.Controls.Add(Me.dteMinimumDate)
        Me.UltraTabPageControl34.Controls.Add(Me.dteMaximumDate)
        Me.UltraTabPageControl34.Controls.Add(Me.cboDateTimeFormat)
        Me.UltraTabPageControl34.Controls.Add(Me.txtTimeSeparator)
        Me.UltraTabPageControl34.Controls.Add(Me.txtDateSeparator)
        Me.UltraTabPageControl34.Controls.Add(Me.Label51)
        Me.UltraTabPageControl34.Controls.Add(Me.Label19)
        Me.UltraTabPageControl34.Controls.Add(Me.Label57)
        Me.UltraTabPageControl34.Controls.Add(Me.Label36)
        Me.UltraTabPageControl34.Controls.Add(Me.Label56)
        Me.UltraTabPageControl34.Controls.Add(Me.Label34)
        Me.UltraTabPageControl34.Controls.Add(Me.Label35)
        Me.UltraTabPageControl34.Controls.Add(Me.Label33)
        Me.UltraTabPageControl34.Controls.Add(Me.Label32)
        resources.ApplyResources(Me.UltraTabPageControl34, "UltraTabPageControl34")
        Me.UltraTabPageControl34.Name = "UltraTabPageControl34"
        '
        'cboDateEditorValue
        '
        Me.cboDateEditorValue.DropDownListWidth = -1
        Me.cboDateEditorValue.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboDateEditorValue, "cboDateEditorValue")
        Me.cboDateEditorValue.Name = "cboDateEditorValue"
        '
        'dteTimeDefault
        '
        Me.dteTimeDefault.AutoOpen = False
        Me.dteTimeDefault.Calendar.DayNameLength = 1
        Me.dteTimeDefault.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.dteTimeDefault.ErrorInfo.ErrorMessageCaption = resources.GetString("dteTimeDefault.ErrorInfo.ErrorMessageCaption")
        resources.ApplyResources(Me.dteTimeDefault, "dteTimeDefault")
        Me.dteTimeDefault.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dteTimeDefault.Name = "dteTimeDefault"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Name = "Label58"
        '
        'dteMinimumTime
        '
        Me.dteMinimumTime.AutoOpen = False
        Me.dteMinimumTime.Calendar.DayNameLength = 1
        Me.dteMinimumTime.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.dteMinimumTime.ErrorInfo.ErrorMessageCaption = resources.GetString("dteMinimumTime.ErrorInfo.ErrorMessageCaption")
        resources.ApplyResources(Me.dteMinimumTime, "dteMinimumTime")
        Me.dteMinimumTime.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dteMinimumTime.Name = "dteMinimumTime"
        '
        'dteMaximumTime
        '
        Me.dteMaximumTime.AutoOpen = False
        Me.dteMaximumTime.Calendar.DayNameLength = 1
        Me.dteMaximumTime.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.dteMaximumTime.ErrorInfo.ErrorMessageCaption = resources.GetString("dteMaximumTime.ErrorInfo.ErrorMessageCaption")
        resources.ApplyResources(Me.dteMaximumTime, "dteMaximumTime")
        Me.dteMaximumTime.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dteMaximumTime.Name = "dteMaximumTime"
        '
        'dteDateDefault
        '
        Me.dteDateDefault.AutoOpen = False
        Me.dteDateDefault.Calendar.DayNameLength = 1
        Me.dteDateDefault.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.dteDateDefault.ErrorInfo.ErrorMessageCaption = resources.GetString("dteDateDefault.ErrorInfo.ErrorMessageCaption")
        resources.ApplyResources(Me.dteDateDefault, "dteDateDefault")
        Me.dteDateDefault.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dteDateDefault.Name = "dteDateDefault"
        '
        'dteMinimumDate
        '
        Me.dteMinimumDate.AutoOpen = False
        Me.dteMinimumDate.Calendar.DayNameLength = 1
        Me.dteMinimumDate.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.dteMinimumDate.ErrorInfo.ErrorMessageCaption = resources.GetString("dteMinimumDate.ErrorInfo.ErrorMessageCaption")
        resources.ApplyResources(Me.dteMinimumDate, "dteMinimumDate")
        Me.dteMinimumDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dteMinimumDate.Name = "dteMinimumDate"
        '
        'dteMaximumDate
        '
        Me.dteMaximumDate.AutoOpen = False
        Me.dteMaximumDate.Calendar.DayNameLength = 1
        Me.dteMaximumDate.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RestoreText
        Me.dteMaximumDate.ErrorInfo.ErrorMessageCaption = resources.GetString("dteMaximumDate.ErrorInfo.ErrorMessageCaption")
        resources.ApplyResources(Me.dteMaximumDate, "dteMaximumDate")
        Me.dteMaximumDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dteMaximumDate.Name = "dteMaximumDate"
        '
        'cboDateTimeFormat
        '
        Me.cboDateTimeFormat.DropDownListWidth = -1
        Me.cboDateTimeFormat.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboDateTimeFormat, "cboDateTimeFormat")
        Me.cboDateTimeFormat.Name = "cboDateTimeFormat"
        '
        'txtTimeSeparator
        '
        resources.ApplyResources(Me.txtTimeSeparator, "txtTimeSeparator")
        Me.txtTimeSeparator.Name = "txtTimeSeparator"
        '
        'txtDateSeparator
        '
        resources.ApplyResources(Me.txtDateSeparator, "txtDateSeparator")
        Me.txtDateSeparator.Name = "txtDateSeparator"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Name = "Label51"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Name = "Label19"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Name = "Label57"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Name = "Label36"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Name = "Label56"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Name = "Label34"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Name = "Label35"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Name = "Label32"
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
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cboVariableType
        '
        Me.cboVariableType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboVariableType, "cboVariableType")
        Me.cboVariableType.Name = "cboVariableType"
        '
        'tabVariableType
        '
        Me.tabVariableType.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabVariableType.Controls.Add(Me.UltraTabPageControl1)
        Me.tabVariableType.Controls.Add(Me.tbpGeneral)
        Me.tabVariableType.Controls.Add(Me.UltraTabPageControl3)
        Me.tabVariableType.Controls.Add(Me.UltraTabPageControl4)
        Me.tabVariableType.Controls.Add(Me.UltraTabPageControl32)
        Me.tabVariableType.Controls.Add(Me.UltraTabPageControl33)
        Me.tabVariableType.Controls.Add(Me.UltraTabPageControl34)
        Me.tabVariableType.Controls.Add(Me.UltraTabPageControl5)
        resources.ApplyResources(Me.tabVariableType, "tabVariableType")
        Me.tabVariableType.Name = "tabVariableType"
        Me.tabVariableType.SharedControlsPage = Me.UltraTabSharedControlsPage1
        UltraTab2.Key = "General"
        UltraTab2.TabPage = Me.tbpGeneral
        resources.ApplyResources(UltraTab2, "UltraTab2")
        UltraTab2.ForceApplyResources = ""
        UltraTab4.Key = "Format"
        UltraTab4.TabPage = Me.UltraTabPageControl3
        resources.ApplyResources(UltraTab4, "UltraTab4")
        UltraTab4.ForceApplyResources = ""
        UltraTab1.Key = "Alignment"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.ForceApplyResources = ""
        UltraTab6.Key = "Symbols"
        UltraTab6.TabPage = Me.UltraTabPageControl5
        resources.ApplyResources(UltraTab6, "UltraTab6")
        UltraTab6.ForceApplyResources = ""
        UltraTab5.Key = "Validation"
        UltraTab5.TabPage = Me.UltraTabPageControl4
        resources.ApplyResources(UltraTab5, "UltraTab5")
        UltraTab5.ForceApplyResources = ""
        UltraTab3.Key = "AutoComplete"
        UltraTab3.TabPage = Me.UltraTabPageControl32
        resources.ApplyResources(UltraTab3, "UltraTab3")
        UltraTab3.ForceApplyResources = ""
        UltraTab33.Key = "Factor"
        UltraTab33.TabPage = Me.UltraTabPageControl33
        resources.ApplyResources(UltraTab33, "UltraTab33")
        UltraTab33.ForceApplyResources = ""
        UltraTab34.Key = "DateTime"
        UltraTab34.TabPage = Me.UltraTabPageControl34
        resources.ApplyResources(UltraTab34, "UltraTab34")
        UltraTab34.ForceApplyResources = ""
        Me.tabVariableType.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab2, UltraTab4, UltraTab1, UltraTab6, UltraTab5, UltraTab3, UltraTab33, UltraTab34})
        Me.tabVariableType.TabStop = False
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'cboVariableName
        '
        Me.cboVariableName.DropDownListWidth = -1
        resources.ApplyResources(Me.cboVariableName, "cboVariableName")
        Me.cboVariableName.Name = "cboVariableName"
        '
        'cmdAllSpecifications
        '
        resources.ApplyResources(Me.cmdAllSpecifications, "cmdAllSpecifications")
        Me.cmdAllSpecifications.Name = "cmdAllSpecifications"
        Me.ToolTip1.SetToolTip(Me.cmdAllSpecifications, resources.GetString("cmdAllSpecifications.ToolTip"))
        '
        'cmdPrevious
        '
        resources.ApplyResources(Me.cmdPrevious, "cmdPrevious")
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.ToolTip1.SetToolTip(Me.cmdPrevious, resources.GetString("cmdPrevious.ToolTip"))
        '
        'cmdNext
        '
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.Name = "cmdNext"
        Me.ToolTip1.SetToolTip(Me.cmdNext, resources.GetString("cmdNext.ToolTip"))
        '
        'frmColumnFormat
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.cmdAllSpecifications)
        Me.Controls.Add(Me.cmdPrevious)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.tabVariableType)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.cboVariableName)
        Me.Controls.Add(Me.cboVariableType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColumnFormat"
        Me.ShowInTaskbar = False
        Me.tbpGeneral.ResumeLayout(False)
        Me.tbpGeneral.PerformLayout()
        CType(Me.cboScrollBars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpinIntegerIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStringTrim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSortIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLeadingZero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDecimalPlaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpinDecimalIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTextIndent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl3.PerformLayout()
        CType(Me.cboPositiveFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboNegativeFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFractionDenominatorDigits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFractionDenominatorPrecision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaxLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCharacterSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCharacterCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(Me.txtTextRotationAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTextOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboVerticalAlignment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHorizontalAlignment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.UltraTabPageControl5.PerformLayout()
        CType(Me.cboButtonAlign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl4.PerformLayout()
        CType(Me.txtMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMisplacedItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl32.ResumeLayout(False)
        Me.UltraTabPageControl32.PerformLayout()
        CType(Me.cboAutoCompleteSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAutoCompleteMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAcceptsArrowKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl33.ResumeLayout(False)
        Me.UltraTabPageControl33.PerformLayout()
        CType(Me.cboFactorEditorValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtListWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtListOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboListAlignment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl34.ResumeLayout(False)
        Me.UltraTabPageControl34.PerformLayout()
        CType(Me.cboDateEditorValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTimeDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteMinimumTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteMaximumTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteMinimumDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteMaximumDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDateTimeFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.cboVariableType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabVariableType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVariableType.ResumeLayout(False)
        CType(Me.cboVariableName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
