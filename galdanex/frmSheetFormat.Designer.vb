<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSheetFormat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSheetFormat))
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tabFormat = New System.Windows.Forms.TabControl()
        Me.tbpGeneral = New System.Windows.Forms.TabPage()
        Me.chkGroupBar = New System.Windows.Forms.CheckBox()
        Me.chkSubtitle = New System.Windows.Forms.CheckBox()
        Me.chkTitle = New System.Windows.Forms.CheckBox()
        Me.chkProtect = New System.Windows.Forms.CheckBox()
        Me.chkRestrictRows = New System.Windows.Forms.CheckBox()
        Me.chkRestrictColumns = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFrozenTrailingRowCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtFrozenTrailingColumnCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtFrozenRowCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtFrozenColumnCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtRowCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtColumnCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.tbpColors = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboSelectionForeColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.cboNullForeColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.cboSelectionBackColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.cboNullBackColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.cboLockForeColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.cboLockBackColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboGrayAreaBackColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.tbpHeaders = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tbpHeaderColumn = New System.Windows.Forms.TabPage()
        Me.chkColumnHeaderVisible = New System.Windows.Forms.CheckBox()
        Me.rdbColumnHeaderAutoTextLetters = New System.Windows.Forms.RadioButton()
        Me.rdbColumnHeaderAutoTextNumbers = New System.Windows.Forms.RadioButton()
        Me.rdbColumnHeaderAutoTextBlank = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtAutoFilterIndex = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtAutoSortIndex = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtStartingColumnNumber = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtColumnHeaderAutoTextIndex = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtColumnHeaderRowCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.tbpHeaderRow = New System.Windows.Forms.TabPage()
        Me.chkRowHeaderVisible = New System.Windows.Forms.CheckBox()
        Me.rdbRowHeaderAutoTextLetters = New System.Windows.Forms.RadioButton()
        Me.rdbRowHeaderAutoTextNumbers = New System.Windows.Forms.RadioButton()
        Me.rdbRowHeaderAutoTextBlank = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtStartingRowNumber = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtRowHeaderAutoTextIndex = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtRowHeaderColumnCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.tbpFooterColumn = New System.Windows.Forms.TabPage()
        Me.chkColumnFooterVisible = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtColumnFooterRowCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.tbpHeaderCorner = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtSheetCornerRowCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtSheetCornerColumnCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.chkAllowTableCorner = New System.Windows.Forms.CheckBox()
        Me.tbpGridLines = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.tbpHorizontal = New System.Windows.Forms.TabPage()
        Me.cboHorizontalGridLineType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtHorizontalGridLineWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboHorizontalGridLineShadowColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.cboHorizontalGridLineHighlightColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboHorizontalGridLineColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.tbpVertical = New System.Windows.Forms.TabPage()
        Me.cboVerticalGridLineType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtVerticalGridLineWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboVerticalGridLineShadowColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.cboVerticalGridLineHighlightColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboVerticalGridLineColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.tbpCalculation = New System.Windows.Forms.TabPage()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtMaximumIterations = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtMaximumChange = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.chkIteration = New System.Windows.Forms.CheckBox()
        Me.chkAutoCalculation = New System.Windows.Forms.CheckBox()
        Me.tbpFont = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboSelectionFont = New Infragistics.Win.UltraWinEditors.UltraFontNameEditor()
        Me.cboLockFont = New Infragistics.Win.UltraWinEditors.UltraFontNameEditor()
        Me.cboNullFont = New Infragistics.Win.UltraWinEditors.UltraFontNameEditor()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabFormat.SuspendLayout()
        Me.tbpGeneral.SuspendLayout()
        CType(Me.txtFrozenTrailingRowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFrozenTrailingColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFrozenRowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFrozenColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpColors.SuspendLayout()
        CType(Me.cboSelectionForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboNullForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSelectionBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboNullBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLockForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLockBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboGrayAreaBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpHeaders.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tbpHeaderColumn.SuspendLayout()
        CType(Me.txtAutoFilterIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAutoSortIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStartingColumnNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumnHeaderAutoTextIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumnHeaderRowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpHeaderRow.SuspendLayout()
        CType(Me.txtStartingRowNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowHeaderAutoTextIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowHeaderColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpFooterColumn.SuspendLayout()
        CType(Me.txtColumnFooterRowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpHeaderCorner.SuspendLayout()
        CType(Me.txtSheetCornerRowCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSheetCornerColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpGridLines.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.tbpHorizontal.SuspendLayout()
        CType(Me.cboHorizontalGridLineType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHorizontalGridLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHorizontalGridLineShadowColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHorizontalGridLineHighlightColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHorizontalGridLineColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpVertical.SuspendLayout()
        CType(Me.cboVerticalGridLineType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVerticalGridLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboVerticalGridLineShadowColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboVerticalGridLineHighlightColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboVerticalGridLineColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpCalculation.SuspendLayout()
        CType(Me.txtMaximumIterations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaximumChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpFont.SuspendLayout()
        CType(Me.cboSelectionFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLockFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboNullFont, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tabFormat
        '
        Me.tabFormat.Controls.Add(Me.tbpGeneral)
        Me.tabFormat.Controls.Add(Me.tbpColors)
        Me.tabFormat.Controls.Add(Me.tbpHeaders)
        Me.tabFormat.Controls.Add(Me.tbpGridLines)
        Me.tabFormat.Controls.Add(Me.tbpCalculation)
        Me.tabFormat.Controls.Add(Me.tbpFont)
        resources.ApplyResources(Me.tabFormat, "tabFormat")
        Me.tabFormat.Name = "tabFormat"
        Me.tabFormat.SelectedIndex = 0
        Me.tabFormat.TabStop = False
        '
        'tbpGeneral
        '
        Me.tbpGeneral.Controls.Add(Me.chkGroupBar)
        Me.tbpGeneral.Controls.Add(Me.chkSubtitle)
        Me.tbpGeneral.Controls.Add(Me.chkTitle)
        Me.tbpGeneral.Controls.Add(Me.chkProtect)
        Me.tbpGeneral.Controls.Add(Me.chkRestrictRows)
        Me.tbpGeneral.Controls.Add(Me.chkRestrictColumns)
        Me.tbpGeneral.Controls.Add(Me.Label7)
        Me.tbpGeneral.Controls.Add(Me.Label6)
        Me.tbpGeneral.Controls.Add(Me.Label4)
        Me.tbpGeneral.Controls.Add(Me.Label3)
        Me.tbpGeneral.Controls.Add(Me.Label2)
        Me.tbpGeneral.Controls.Add(Me.Label1)
        Me.tbpGeneral.Controls.Add(Me.txtFrozenTrailingRowCount)
        Me.tbpGeneral.Controls.Add(Me.txtFrozenTrailingColumnCount)
        Me.tbpGeneral.Controls.Add(Me.txtFrozenRowCount)
        Me.tbpGeneral.Controls.Add(Me.txtFrozenColumnCount)
        Me.tbpGeneral.Controls.Add(Me.txtRowCount)
        Me.tbpGeneral.Controls.Add(Me.txtColumnCount)
        resources.ApplyResources(Me.tbpGeneral, "tbpGeneral")
        Me.tbpGeneral.Name = "tbpGeneral"
        Me.tbpGeneral.UseVisualStyleBackColor = True
        '
        'chkGroupBar
        '
        resources.ApplyResources(Me.chkGroupBar, "chkGroupBar")
        Me.chkGroupBar.Name = "chkGroupBar"
        Me.chkGroupBar.UseVisualStyleBackColor = True
        '
        'chkSubtitle
        '
        resources.ApplyResources(Me.chkSubtitle, "chkSubtitle")
        Me.chkSubtitle.Name = "chkSubtitle"
        Me.chkSubtitle.UseVisualStyleBackColor = True
        '
        'chkTitle
        '
        resources.ApplyResources(Me.chkTitle, "chkTitle")
        Me.chkTitle.Name = "chkTitle"
        Me.chkTitle.UseVisualStyleBackColor = True
        '
        'chkProtect
        '
        resources.ApplyResources(Me.chkProtect, "chkProtect")
        Me.chkProtect.Name = "chkProtect"
        Me.chkProtect.UseVisualStyleBackColor = True
        '
        'chkRestrictRows
        '
        resources.ApplyResources(Me.chkRestrictRows, "chkRestrictRows")
        Me.chkRestrictRows.Name = "chkRestrictRows"
        Me.chkRestrictRows.UseVisualStyleBackColor = True
        '
        'chkRestrictColumns
        '
        resources.ApplyResources(Me.chkRestrictColumns, "chkRestrictColumns")
        Me.chkRestrictColumns.Name = "chkRestrictColumns"
        Me.chkRestrictColumns.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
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
        'txtFrozenTrailingRowCount
        '
        resources.ApplyResources(Me.txtFrozenTrailingRowCount, "txtFrozenTrailingRowCount")
        Me.txtFrozenTrailingRowCount.MinValue = 0
        Me.txtFrozenTrailingRowCount.Name = "txtFrozenTrailingRowCount"
        Me.txtFrozenTrailingRowCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtFrozenTrailingRowCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtFrozenTrailingColumnCount
        '
        resources.ApplyResources(Me.txtFrozenTrailingColumnCount, "txtFrozenTrailingColumnCount")
        Me.txtFrozenTrailingColumnCount.MinValue = 0
        Me.txtFrozenTrailingColumnCount.Name = "txtFrozenTrailingColumnCount"
        Me.txtFrozenTrailingColumnCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtFrozenTrailingColumnCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtFrozenRowCount
        '
        resources.ApplyResources(Me.txtFrozenRowCount, "txtFrozenRowCount")
        Me.txtFrozenRowCount.MinValue = 0
        Me.txtFrozenRowCount.Name = "txtFrozenRowCount"
        Me.txtFrozenRowCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtFrozenRowCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtFrozenColumnCount
        '
        resources.ApplyResources(Me.txtFrozenColumnCount, "txtFrozenColumnCount")
        Me.txtFrozenColumnCount.MinValue = 0
        Me.txtFrozenColumnCount.Name = "txtFrozenColumnCount"
        Me.txtFrozenColumnCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtFrozenColumnCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtRowCount
        '
        resources.ApplyResources(Me.txtRowCount, "txtRowCount")
        Me.txtRowCount.MinValue = 0
        Me.txtRowCount.Name = "txtRowCount"
        Me.txtRowCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtRowCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtColumnCount
        '
        resources.ApplyResources(Me.txtColumnCount, "txtColumnCount")
        Me.txtColumnCount.MinValue = 0
        Me.txtColumnCount.Name = "txtColumnCount"
        Me.txtColumnCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtColumnCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'tbpColors
        '
        Me.tbpColors.Controls.Add(Me.Label9)
        Me.tbpColors.Controls.Add(Me.Label10)
        Me.tbpColors.Controls.Add(Me.Label13)
        Me.tbpColors.Controls.Add(Me.Label11)
        Me.tbpColors.Controls.Add(Me.Label12)
        Me.tbpColors.Controls.Add(Me.cboSelectionForeColor)
        Me.tbpColors.Controls.Add(Me.cboNullForeColor)
        Me.tbpColors.Controls.Add(Me.cboSelectionBackColor)
        Me.tbpColors.Controls.Add(Me.cboNullBackColor)
        Me.tbpColors.Controls.Add(Me.cboLockForeColor)
        Me.tbpColors.Controls.Add(Me.cboLockBackColor)
        Me.tbpColors.Controls.Add(Me.Label8)
        Me.tbpColors.Controls.Add(Me.Label5)
        Me.tbpColors.Controls.Add(Me.cboGrayAreaBackColor)
        resources.ApplyResources(Me.tbpColors, "tbpColors")
        Me.tbpColors.Name = "tbpColors"
        Me.tbpColors.UseVisualStyleBackColor = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cboSelectionForeColor
        '
        resources.ApplyResources(Me.cboSelectionForeColor, "cboSelectionForeColor")
        Me.cboSelectionForeColor.Name = "cboSelectionForeColor"
        '
        'cboNullForeColor
        '
        resources.ApplyResources(Me.cboNullForeColor, "cboNullForeColor")
        Me.cboNullForeColor.Name = "cboNullForeColor"
        '
        'cboSelectionBackColor
        '
        resources.ApplyResources(Me.cboSelectionBackColor, "cboSelectionBackColor")
        Me.cboSelectionBackColor.Name = "cboSelectionBackColor"
        '
        'cboNullBackColor
        '
        resources.ApplyResources(Me.cboNullBackColor, "cboNullBackColor")
        Me.cboNullBackColor.Name = "cboNullBackColor"
        '
        'cboLockForeColor
        '
        resources.ApplyResources(Me.cboLockForeColor, "cboLockForeColor")
        Me.cboLockForeColor.Name = "cboLockForeColor"
        '
        'cboLockBackColor
        '
        resources.ApplyResources(Me.cboLockBackColor, "cboLockBackColor")
        Me.cboLockBackColor.Name = "cboLockBackColor"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cboGrayAreaBackColor
        '
        resources.ApplyResources(Me.cboGrayAreaBackColor, "cboGrayAreaBackColor")
        Me.cboGrayAreaBackColor.Name = "cboGrayAreaBackColor"
        '
        'tbpHeaders
        '
        Me.tbpHeaders.Controls.Add(Me.TabControl2)
        resources.ApplyResources(Me.tbpHeaders, "tbpHeaders")
        Me.tbpHeaders.Name = "tbpHeaders"
        Me.tbpHeaders.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tbpHeaderColumn)
        Me.TabControl2.Controls.Add(Me.tbpHeaderRow)
        Me.TabControl2.Controls.Add(Me.tbpFooterColumn)
        Me.TabControl2.Controls.Add(Me.tbpHeaderCorner)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.TabStop = False
        '
        'tbpHeaderColumn
        '
        Me.tbpHeaderColumn.Controls.Add(Me.chkColumnHeaderVisible)
        Me.tbpHeaderColumn.Controls.Add(Me.rdbColumnHeaderAutoTextLetters)
        Me.tbpHeaderColumn.Controls.Add(Me.rdbColumnHeaderAutoTextNumbers)
        Me.tbpHeaderColumn.Controls.Add(Me.rdbColumnHeaderAutoTextBlank)
        Me.tbpHeaderColumn.Controls.Add(Me.Label15)
        Me.tbpHeaderColumn.Controls.Add(Me.Label19)
        Me.tbpHeaderColumn.Controls.Add(Me.Label18)
        Me.tbpHeaderColumn.Controls.Add(Me.Label17)
        Me.tbpHeaderColumn.Controls.Add(Me.Label16)
        Me.tbpHeaderColumn.Controls.Add(Me.Label14)
        Me.tbpHeaderColumn.Controls.Add(Me.txtAutoFilterIndex)
        Me.tbpHeaderColumn.Controls.Add(Me.txtAutoSortIndex)
        Me.tbpHeaderColumn.Controls.Add(Me.txtStartingColumnNumber)
        Me.tbpHeaderColumn.Controls.Add(Me.txtColumnHeaderAutoTextIndex)
        Me.tbpHeaderColumn.Controls.Add(Me.txtColumnHeaderRowCount)
        resources.ApplyResources(Me.tbpHeaderColumn, "tbpHeaderColumn")
        Me.tbpHeaderColumn.Name = "tbpHeaderColumn"
        Me.tbpHeaderColumn.UseVisualStyleBackColor = True
        '
        'chkColumnHeaderVisible
        '
        resources.ApplyResources(Me.chkColumnHeaderVisible, "chkColumnHeaderVisible")
        Me.chkColumnHeaderVisible.Name = "chkColumnHeaderVisible"
        Me.chkColumnHeaderVisible.UseVisualStyleBackColor = True
        '
        'rdbColumnHeaderAutoTextLetters
        '
        resources.ApplyResources(Me.rdbColumnHeaderAutoTextLetters, "rdbColumnHeaderAutoTextLetters")
        Me.rdbColumnHeaderAutoTextLetters.Checked = True
        Me.rdbColumnHeaderAutoTextLetters.Name = "rdbColumnHeaderAutoTextLetters"
        Me.rdbColumnHeaderAutoTextLetters.TabStop = True
        Me.rdbColumnHeaderAutoTextLetters.UseVisualStyleBackColor = True
        '
        'rdbColumnHeaderAutoTextNumbers
        '
        resources.ApplyResources(Me.rdbColumnHeaderAutoTextNumbers, "rdbColumnHeaderAutoTextNumbers")
        Me.rdbColumnHeaderAutoTextNumbers.Name = "rdbColumnHeaderAutoTextNumbers"
        Me.rdbColumnHeaderAutoTextNumbers.TabStop = True
        Me.rdbColumnHeaderAutoTextNumbers.UseVisualStyleBackColor = True
        '
        'rdbColumnHeaderAutoTextBlank
        '
        resources.ApplyResources(Me.rdbColumnHeaderAutoTextBlank, "rdbColumnHeaderAutoTextBlank")
        Me.rdbColumnHeaderAutoTextBlank.Name = "rdbColumnHeaderAutoTextBlank"
        Me.rdbColumnHeaderAutoTextBlank.TabStop = True
        Me.rdbColumnHeaderAutoTextBlank.UseVisualStyleBackColor = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtAutoFilterIndex
        '
        resources.ApplyResources(Me.txtAutoFilterIndex, "txtAutoFilterIndex")
        Me.txtAutoFilterIndex.MinValue = -1
        Me.txtAutoFilterIndex.Name = "txtAutoFilterIndex"
        Me.txtAutoFilterIndex.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtAutoFilterIndex.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtAutoSortIndex
        '
        resources.ApplyResources(Me.txtAutoSortIndex, "txtAutoSortIndex")
        Me.txtAutoSortIndex.MinValue = -1
        Me.txtAutoSortIndex.Name = "txtAutoSortIndex"
        Me.txtAutoSortIndex.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtAutoSortIndex.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtStartingColumnNumber
        '
        resources.ApplyResources(Me.txtStartingColumnNumber, "txtStartingColumnNumber")
        Me.txtStartingColumnNumber.MinValue = -2147483647
        Me.txtStartingColumnNumber.Name = "txtStartingColumnNumber"
        Me.txtStartingColumnNumber.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtStartingColumnNumber.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtColumnHeaderAutoTextIndex
        '
        resources.ApplyResources(Me.txtColumnHeaderAutoTextIndex, "txtColumnHeaderAutoTextIndex")
        Me.txtColumnHeaderAutoTextIndex.MinValue = -1
        Me.txtColumnHeaderAutoTextIndex.Name = "txtColumnHeaderAutoTextIndex"
        Me.txtColumnHeaderAutoTextIndex.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtColumnHeaderAutoTextIndex.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtColumnHeaderRowCount
        '
        resources.ApplyResources(Me.txtColumnHeaderRowCount, "txtColumnHeaderRowCount")
        Me.txtColumnHeaderRowCount.MaxValue = 256
        Me.txtColumnHeaderRowCount.MinValue = 0
        Me.txtColumnHeaderRowCount.Name = "txtColumnHeaderRowCount"
        Me.txtColumnHeaderRowCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtColumnHeaderRowCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'tbpHeaderRow
        '
        Me.tbpHeaderRow.Controls.Add(Me.chkRowHeaderVisible)
        Me.tbpHeaderRow.Controls.Add(Me.rdbRowHeaderAutoTextLetters)
        Me.tbpHeaderRow.Controls.Add(Me.rdbRowHeaderAutoTextNumbers)
        Me.tbpHeaderRow.Controls.Add(Me.rdbRowHeaderAutoTextBlank)
        Me.tbpHeaderRow.Controls.Add(Me.Label20)
        Me.tbpHeaderRow.Controls.Add(Me.Label23)
        Me.tbpHeaderRow.Controls.Add(Me.Label24)
        Me.tbpHeaderRow.Controls.Add(Me.Label25)
        Me.tbpHeaderRow.Controls.Add(Me.txtStartingRowNumber)
        Me.tbpHeaderRow.Controls.Add(Me.txtRowHeaderAutoTextIndex)
        Me.tbpHeaderRow.Controls.Add(Me.txtRowHeaderColumnCount)
        resources.ApplyResources(Me.tbpHeaderRow, "tbpHeaderRow")
        Me.tbpHeaderRow.Name = "tbpHeaderRow"
        Me.tbpHeaderRow.UseVisualStyleBackColor = True
        '
        'chkRowHeaderVisible
        '
        resources.ApplyResources(Me.chkRowHeaderVisible, "chkRowHeaderVisible")
        Me.chkRowHeaderVisible.Name = "chkRowHeaderVisible"
        Me.chkRowHeaderVisible.UseVisualStyleBackColor = True
        '
        'rdbRowHeaderAutoTextLetters
        '
        resources.ApplyResources(Me.rdbRowHeaderAutoTextLetters, "rdbRowHeaderAutoTextLetters")
        Me.rdbRowHeaderAutoTextLetters.Name = "rdbRowHeaderAutoTextLetters"
        Me.rdbRowHeaderAutoTextLetters.TabStop = True
        Me.rdbRowHeaderAutoTextLetters.UseVisualStyleBackColor = True
        '
        'rdbRowHeaderAutoTextNumbers
        '
        resources.ApplyResources(Me.rdbRowHeaderAutoTextNumbers, "rdbRowHeaderAutoTextNumbers")
        Me.rdbRowHeaderAutoTextNumbers.Checked = True
        Me.rdbRowHeaderAutoTextNumbers.Name = "rdbRowHeaderAutoTextNumbers"
        Me.rdbRowHeaderAutoTextNumbers.TabStop = True
        Me.rdbRowHeaderAutoTextNumbers.UseVisualStyleBackColor = True
        '
        'rdbRowHeaderAutoTextBlank
        '
        resources.ApplyResources(Me.rdbRowHeaderAutoTextBlank, "rdbRowHeaderAutoTextBlank")
        Me.rdbRowHeaderAutoTextBlank.Name = "rdbRowHeaderAutoTextBlank"
        Me.rdbRowHeaderAutoTextBlank.TabStop = True
        Me.rdbRowHeaderAutoTextBlank.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'txtStartingRowNumber
        '
        resources.ApplyResources(Me.txtStartingRowNumber, "txtStartingRowNumber")
        Me.txtStartingRowNumber.MinValue = -2147483647
        Me.txtStartingRowNumber.Name = "txtStartingRowNumber"
        Me.txtStartingRowNumber.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtStartingRowNumber.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtRowHeaderAutoTextIndex
        '
        resources.ApplyResources(Me.txtRowHeaderAutoTextIndex, "txtRowHeaderAutoTextIndex")
        Me.txtRowHeaderAutoTextIndex.MinValue = -1
        Me.txtRowHeaderAutoTextIndex.Name = "txtRowHeaderAutoTextIndex"
        Me.txtRowHeaderAutoTextIndex.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtRowHeaderAutoTextIndex.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtRowHeaderColumnCount
        '
        resources.ApplyResources(Me.txtRowHeaderColumnCount, "txtRowHeaderColumnCount")
        Me.txtRowHeaderColumnCount.MaxValue = 256
        Me.txtRowHeaderColumnCount.MinValue = 0
        Me.txtRowHeaderColumnCount.Name = "txtRowHeaderColumnCount"
        Me.txtRowHeaderColumnCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtRowHeaderColumnCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'tbpFooterColumn
        '
        Me.tbpFooterColumn.Controls.Add(Me.chkColumnFooterVisible)
        Me.tbpFooterColumn.Controls.Add(Me.Label42)
        Me.tbpFooterColumn.Controls.Add(Me.txtColumnFooterRowCount)
        resources.ApplyResources(Me.tbpFooterColumn, "tbpFooterColumn")
        Me.tbpFooterColumn.Name = "tbpFooterColumn"
        Me.tbpFooterColumn.UseVisualStyleBackColor = True
        '
        'chkColumnFooterVisible
        '
        resources.ApplyResources(Me.chkColumnFooterVisible, "chkColumnFooterVisible")
        Me.chkColumnFooterVisible.Name = "chkColumnFooterVisible"
        Me.chkColumnFooterVisible.UseVisualStyleBackColor = True
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'txtColumnFooterRowCount
        '
        resources.ApplyResources(Me.txtColumnFooterRowCount, "txtColumnFooterRowCount")
        Me.txtColumnFooterRowCount.MaxValue = 256
        Me.txtColumnFooterRowCount.MinValue = 0
        Me.txtColumnFooterRowCount.Name = "txtColumnFooterRowCount"
        Me.txtColumnFooterRowCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtColumnFooterRowCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'tbpHeaderCorner
        '
        Me.tbpHeaderCorner.Controls.Add(Me.Label21)
        Me.tbpHeaderCorner.Controls.Add(Me.Label22)
        Me.tbpHeaderCorner.Controls.Add(Me.txtSheetCornerRowCount)
        Me.tbpHeaderCorner.Controls.Add(Me.txtSheetCornerColumnCount)
        Me.tbpHeaderCorner.Controls.Add(Me.chkAllowTableCorner)
        resources.ApplyResources(Me.tbpHeaderCorner, "tbpHeaderCorner")
        Me.tbpHeaderCorner.Name = "tbpHeaderCorner"
        Me.tbpHeaderCorner.UseVisualStyleBackColor = True
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtSheetCornerRowCount
        '
        resources.ApplyResources(Me.txtSheetCornerRowCount, "txtSheetCornerRowCount")
        Me.txtSheetCornerRowCount.MinValue = -1
        Me.txtSheetCornerRowCount.Name = "txtSheetCornerRowCount"
        Me.txtSheetCornerRowCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSheetCornerRowCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'txtSheetCornerColumnCount
        '
        resources.ApplyResources(Me.txtSheetCornerColumnCount, "txtSheetCornerColumnCount")
        Me.txtSheetCornerColumnCount.MaxValue = 256
        Me.txtSheetCornerColumnCount.MinValue = 0
        Me.txtSheetCornerColumnCount.Name = "txtSheetCornerColumnCount"
        Me.txtSheetCornerColumnCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSheetCornerColumnCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'chkAllowTableCorner
        '
        resources.ApplyResources(Me.chkAllowTableCorner, "chkAllowTableCorner")
        Me.chkAllowTableCorner.Name = "chkAllowTableCorner"
        Me.chkAllowTableCorner.UseVisualStyleBackColor = True
        '
        'tbpGridLines
        '
        Me.tbpGridLines.Controls.Add(Me.TabControl3)
        resources.ApplyResources(Me.tbpGridLines, "tbpGridLines")
        Me.tbpGridLines.Name = "tbpGridLines"
        Me.tbpGridLines.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.tbpHorizontal)
        Me.TabControl3.Controls.Add(Me.tbpVertical)
        resources.ApplyResources(Me.TabControl3, "TabControl3")
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.TabStop = False
        '
        'tbpHorizontal
        '
        Me.tbpHorizontal.Controls.Add(Me.cboHorizontalGridLineType)
        Me.tbpHorizontal.Controls.Add(Me.Label30)
        Me.tbpHorizontal.Controls.Add(Me.Label29)
        Me.tbpHorizontal.Controls.Add(Me.txtHorizontalGridLineWidth)
        Me.tbpHorizontal.Controls.Add(Me.Label26)
        Me.tbpHorizontal.Controls.Add(Me.cboHorizontalGridLineShadowColor)
        Me.tbpHorizontal.Controls.Add(Me.cboHorizontalGridLineHighlightColor)
        Me.tbpHorizontal.Controls.Add(Me.Label27)
        Me.tbpHorizontal.Controls.Add(Me.Label28)
        Me.tbpHorizontal.Controls.Add(Me.cboHorizontalGridLineColor)
        resources.ApplyResources(Me.tbpHorizontal, "tbpHorizontal")
        Me.tbpHorizontal.Name = "tbpHorizontal"
        Me.tbpHorizontal.UseVisualStyleBackColor = True
        '
        'cboHorizontalGridLineType
        '
        Me.cboHorizontalGridLineType.DropDownListWidth = -1
        Me.cboHorizontalGridLineType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        ValueListItem1.DataValue = 0
        resources.ApplyResources(ValueListItem1, "ValueListItem1")
        ValueListItem1.ForceApplyResources = ""
        ValueListItem2.DataValue = 1
        resources.ApplyResources(ValueListItem2, "ValueListItem2")
        ValueListItem2.ForceApplyResources = ""
        ValueListItem3.DataValue = 2
        resources.ApplyResources(ValueListItem3, "ValueListItem3")
        ValueListItem3.ForceApplyResources = ""
        ValueListItem4.DataValue = 3
        resources.ApplyResources(ValueListItem4, "ValueListItem4")
        ValueListItem4.ForceApplyResources = ""
        Me.cboHorizontalGridLineType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        resources.ApplyResources(Me.cboHorizontalGridLineType, "cboHorizontalGridLineType")
        Me.cboHorizontalGridLineType.Name = "cboHorizontalGridLineType"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'txtHorizontalGridLineWidth
        '
        resources.ApplyResources(Me.txtHorizontalGridLineWidth, "txtHorizontalGridLineWidth")
        Me.txtHorizontalGridLineWidth.MinValue = -1
        Me.txtHorizontalGridLineWidth.Name = "txtHorizontalGridLineWidth"
        Me.txtHorizontalGridLineWidth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtHorizontalGridLineWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'cboHorizontalGridLineShadowColor
        '
        resources.ApplyResources(Me.cboHorizontalGridLineShadowColor, "cboHorizontalGridLineShadowColor")
        Me.cboHorizontalGridLineShadowColor.Name = "cboHorizontalGridLineShadowColor"
        '
        'cboHorizontalGridLineHighlightColor
        '
        resources.ApplyResources(Me.cboHorizontalGridLineHighlightColor, "cboHorizontalGridLineHighlightColor")
        Me.cboHorizontalGridLineHighlightColor.Name = "cboHorizontalGridLineHighlightColor"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'cboHorizontalGridLineColor
        '
        resources.ApplyResources(Me.cboHorizontalGridLineColor, "cboHorizontalGridLineColor")
        Me.cboHorizontalGridLineColor.Name = "cboHorizontalGridLineColor"
        '
        'tbpVertical
        '
        Me.tbpVertical.Controls.Add(Me.cboVerticalGridLineType)
        Me.tbpVertical.Controls.Add(Me.Label31)
        Me.tbpVertical.Controls.Add(Me.Label32)
        Me.tbpVertical.Controls.Add(Me.txtVerticalGridLineWidth)
        Me.tbpVertical.Controls.Add(Me.Label33)
        Me.tbpVertical.Controls.Add(Me.cboVerticalGridLineShadowColor)
        Me.tbpVertical.Controls.Add(Me.cboVerticalGridLineHighlightColor)
        Me.tbpVertical.Controls.Add(Me.Label34)
        Me.tbpVertical.Controls.Add(Me.Label35)
        Me.tbpVertical.Controls.Add(Me.cboVerticalGridLineColor)
        resources.ApplyResources(Me.tbpVertical, "tbpVertical")
        Me.tbpVertical.Name = "tbpVertical"
        Me.tbpVertical.UseVisualStyleBackColor = True
        '
        'cboVerticalGridLineType
        '
        Me.cboVerticalGridLineType.DropDownListWidth = -1
        Me.cboVerticalGridLineType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        ValueListItem24.DataValue = 0
        resources.ApplyResources(ValueListItem24, "ValueListItem24")
        ValueListItem24.ForceApplyResources = ""
        ValueListItem25.DataValue = 1
        resources.ApplyResources(ValueListItem25, "ValueListItem25")
        ValueListItem25.ForceApplyResources = ""
        ValueListItem26.DataValue = 2
        resources.ApplyResources(ValueListItem26, "ValueListItem26")
        ValueListItem26.ForceApplyResources = ""
        ValueListItem27.DataValue = 3
        resources.ApplyResources(ValueListItem27, "ValueListItem27")
        ValueListItem27.ForceApplyResources = ""
        Me.cboVerticalGridLineType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem24, ValueListItem25, ValueListItem26, ValueListItem27})
        resources.ApplyResources(Me.cboVerticalGridLineType, "cboVerticalGridLineType")
        Me.cboVerticalGridLineType.Name = "cboVerticalGridLineType"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'txtVerticalGridLineWidth
        '
        resources.ApplyResources(Me.txtVerticalGridLineWidth, "txtVerticalGridLineWidth")
        Me.txtVerticalGridLineWidth.MinValue = -1
        Me.txtVerticalGridLineWidth.Name = "txtVerticalGridLineWidth"
        Me.txtVerticalGridLineWidth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtVerticalGridLineWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'cboVerticalGridLineShadowColor
        '
        resources.ApplyResources(Me.cboVerticalGridLineShadowColor, "cboVerticalGridLineShadowColor")
        Me.cboVerticalGridLineShadowColor.Name = "cboVerticalGridLineShadowColor"
        '
        'cboVerticalGridLineHighlightColor
        '
        resources.ApplyResources(Me.cboVerticalGridLineHighlightColor, "cboVerticalGridLineHighlightColor")
        Me.cboVerticalGridLineHighlightColor.Name = "cboVerticalGridLineHighlightColor"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'cboVerticalGridLineColor
        '
        resources.ApplyResources(Me.cboVerticalGridLineColor, "cboVerticalGridLineColor")
        Me.cboVerticalGridLineColor.Name = "cboVerticalGridLineColor"
        '
        'tbpCalculation
        '
        Me.tbpCalculation.Controls.Add(Me.Label36)
        Me.tbpCalculation.Controls.Add(Me.Label37)
        Me.tbpCalculation.Controls.Add(Me.txtMaximumIterations)
        Me.tbpCalculation.Controls.Add(Me.txtMaximumChange)
        Me.tbpCalculation.Controls.Add(Me.chkIteration)
        Me.tbpCalculation.Controls.Add(Me.chkAutoCalculation)
        resources.ApplyResources(Me.tbpCalculation, "tbpCalculation")
        Me.tbpCalculation.Name = "tbpCalculation"
        Me.tbpCalculation.UseVisualStyleBackColor = True
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'txtMaximumIterations
        '
        resources.ApplyResources(Me.txtMaximumIterations, "txtMaximumIterations")
        Me.txtMaximumIterations.MinValue = 0
        Me.txtMaximumIterations.Name = "txtMaximumIterations"
        Me.txtMaximumIterations.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtMaximumIterations.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtMaximumIterations.Value = 1
        '
        'txtMaximumChange
        '
        resources.ApplyResources(Me.txtMaximumChange, "txtMaximumChange")
        Me.txtMaximumChange.MinValue = 0
        Me.txtMaximumChange.Name = "txtMaximumChange"
        Me.txtMaximumChange.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.txtMaximumChange.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtMaximumChange.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtMaximumChange.Value = 0.001R
        '
        'chkIteration
        '
        resources.ApplyResources(Me.chkIteration, "chkIteration")
        Me.chkIteration.Name = "chkIteration"
        Me.chkIteration.UseVisualStyleBackColor = True
        '
        'chkAutoCalculation
        '
        resources.ApplyResources(Me.chkAutoCalculation, "chkAutoCalculation")
        Me.chkAutoCalculation.Name = "chkAutoCalculation"
        Me.chkAutoCalculation.UseVisualStyleBackColor = True
        '
        'tbpFont
        '
        Me.tbpFont.Controls.Add(Me.Label40)
        Me.tbpFont.Controls.Add(Me.Label39)
        Me.tbpFont.Controls.Add(Me.Label38)
        Me.tbpFont.Controls.Add(Me.cboSelectionFont)
        Me.tbpFont.Controls.Add(Me.cboLockFont)
        Me.tbpFont.Controls.Add(Me.cboNullFont)
        resources.ApplyResources(Me.tbpFont, "tbpFont")
        Me.tbpFont.Name = "tbpFont"
        Me.tbpFont.UseVisualStyleBackColor = True
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'cboSelectionFont
        '
        resources.ApplyResources(Me.cboSelectionFont, "cboSelectionFont")
        Me.cboSelectionFont.Name = "cboSelectionFont"
        '
        'cboLockFont
        '
        resources.ApplyResources(Me.cboLockFont, "cboLockFont")
        Me.cboLockFont.Name = "cboLockFont"
        '
        'cboNullFont
        '
        resources.ApplyResources(Me.cboNullFont, "cboNullFont")
        Me.cboNullFont.Name = "cboNullFont"
        '
        'frmSheetFormat
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.tabFormat)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSheetFormat"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabFormat.ResumeLayout(False)
        Me.tbpGeneral.ResumeLayout(False)
        Me.tbpGeneral.PerformLayout()
        CType(Me.txtFrozenTrailingRowCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFrozenTrailingColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFrozenRowCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFrozenColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpColors.ResumeLayout(False)
        Me.tbpColors.PerformLayout()
        CType(Me.cboSelectionForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboNullForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSelectionBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboNullBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLockForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLockBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboGrayAreaBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpHeaders.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tbpHeaderColumn.ResumeLayout(False)
        Me.tbpHeaderColumn.PerformLayout()
        CType(Me.txtAutoFilterIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAutoSortIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStartingColumnNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumnHeaderAutoTextIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumnHeaderRowCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpHeaderRow.ResumeLayout(False)
        Me.tbpHeaderRow.PerformLayout()
        CType(Me.txtStartingRowNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowHeaderAutoTextIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowHeaderColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpFooterColumn.ResumeLayout(False)
        Me.tbpFooterColumn.PerformLayout()
        CType(Me.txtColumnFooterRowCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpHeaderCorner.ResumeLayout(False)
        Me.tbpHeaderCorner.PerformLayout()
        CType(Me.txtSheetCornerRowCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSheetCornerColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpGridLines.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.tbpHorizontal.ResumeLayout(False)
        Me.tbpHorizontal.PerformLayout()
        CType(Me.cboHorizontalGridLineType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHorizontalGridLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHorizontalGridLineShadowColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHorizontalGridLineHighlightColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHorizontalGridLineColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpVertical.ResumeLayout(False)
        Me.tbpVertical.PerformLayout()
        CType(Me.cboVerticalGridLineType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVerticalGridLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboVerticalGridLineShadowColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboVerticalGridLineHighlightColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboVerticalGridLineColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpCalculation.ResumeLayout(False)
        Me.tbpCalculation.PerformLayout()
        CType(Me.txtMaximumIterations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaximumChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpFont.ResumeLayout(False)
        Me.tbpFont.PerformLayout()
        CType(Me.cboSelectionFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLockFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboNullFont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tabFormat As System.Windows.Forms.TabControl
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tbpColors As System.Windows.Forms.TabPage
    Friend WithEvents tbpHeaders As System.Windows.Forms.TabPage
    Friend WithEvents tbpGridLines As System.Windows.Forms.TabPage
    Friend WithEvents tbpCalculation As System.Windows.Forms.TabPage
    Friend WithEvents tbpFont As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFrozenTrailingRowCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtFrozenTrailingColumnCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtFrozenRowCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtFrozenColumnCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtRowCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtColumnCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkProtect As System.Windows.Forms.CheckBox
    Friend WithEvents chkRestrictRows As System.Windows.Forms.CheckBox
    Friend WithEvents chkRestrictColumns As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboGrayAreaBackColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboSelectionForeColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboNullForeColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboSelectionBackColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboNullBackColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboLockForeColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboLockBackColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tbpHeaderColumn As System.Windows.Forms.TabPage
    Friend WithEvents tbpHeaderRow As System.Windows.Forms.TabPage
    Friend WithEvents tbpHeaderCorner As System.Windows.Forms.TabPage
    Friend WithEvents chkColumnHeaderVisible As System.Windows.Forms.CheckBox
    Friend WithEvents rdbColumnHeaderAutoTextLetters As System.Windows.Forms.RadioButton
    Friend WithEvents rdbColumnHeaderAutoTextNumbers As System.Windows.Forms.RadioButton
    Friend WithEvents rdbColumnHeaderAutoTextBlank As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtAutoFilterIndex As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtAutoSortIndex As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtStartingColumnNumber As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtColumnHeaderAutoTextIndex As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtColumnHeaderRowCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkRowHeaderVisible As System.Windows.Forms.CheckBox
    Friend WithEvents rdbRowHeaderAutoTextLetters As System.Windows.Forms.RadioButton
    Friend WithEvents rdbRowHeaderAutoTextNumbers As System.Windows.Forms.RadioButton
    Friend WithEvents rdbRowHeaderAutoTextBlank As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtStartingRowNumber As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtRowHeaderAutoTextIndex As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtRowHeaderColumnCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtSheetCornerRowCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtSheetCornerColumnCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkAllowTableCorner As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents tbpHorizontal As System.Windows.Forms.TabPage
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtHorizontalGridLineWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboHorizontalGridLineShadowColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboHorizontalGridLineHighlightColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cboHorizontalGridLineColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents tbpVertical As System.Windows.Forms.TabPage
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cboHorizontalGridLineType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboVerticalGridLineType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtVerticalGridLineWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboVerticalGridLineShadowColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboVerticalGridLineHighlightColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cboVerticalGridLineColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtMaximumIterations As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtMaximumChange As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkIteration As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboNullFont As Infragistics.Win.UltraWinEditors.UltraFontNameEditor
    Friend WithEvents cboSelectionFont As Infragistics.Win.UltraWinEditors.UltraFontNameEditor
    Friend WithEvents cboLockFont As Infragistics.Win.UltraWinEditors.UltraFontNameEditor
    Friend WithEvents tbpFooterColumn As System.Windows.Forms.TabPage
    Friend WithEvents chkColumnFooterVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtColumnFooterRowCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkGroupBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubtitle As System.Windows.Forms.CheckBox
    Friend WithEvents chkTitle As System.Windows.Forms.CheckBox

End Class
