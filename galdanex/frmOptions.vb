#Region " Imports "

' system
Imports VST.GlobalConstants

Imports Infragistics.Win

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These UltraColorPicker fields are declared WithEvents, so handlers can attach to their
    ''' events through Handles clauses. As Friend members, other code in the same assembly can read
    ''' the chosen colours directly.
    ''' </summary>
    Friend WithEvents cboCMDBackColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboCMDForeColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each CheckBox is an independent flag, so bold, italic and underline can be set in any
    ''' combination. This differs from the schedule radio buttons further down.
    ''' </summary>
    Friend WithEvents chkCMDFontUnderline As System.Windows.Forms.CheckBox
    Friend WithEvents chkCMDFontItalics As System.Windows.Forms.CheckBox
    Friend WithEvents chkCMDFontBold As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' The font family is picked in the UltraFontNameEditor, while the size is held separately in
    ''' the C1NumericEdit below. A complete font needs both values together with the three style
    ''' flags.
    ''' </summary>
    Friend WithEvents cboCMDFontName As Infragistics.Win.UltraWinEditors.UltraFontNameEditor
    Friend WithEvents txtCMDFontSize As C1.Win.C1Input.C1NumericEdit
    ''' <summary>
    ''' The three grid-line and row CheckBoxes are separate Boolean switches, and none of them
    ''' depends on another.
    ''' </summary>
    Friend WithEvents chkShowAlternatingRow As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowVerticalGridLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowHorizontalGridLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkREcho As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cboLogLocationR As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown keeps its value within its Minimum and Maximum and exposes it as a Decimal.
    ''' Code that needs an Integer size must convert it.
    ''' </summary>
    Friend WithEvents updLogMaxSizeR As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLogBaseFileNameR As System.Windows.Forms.TextBox
    Friend WithEvents chkLogAutoFlushR As System.Windows.Forms.CheckBox
    Friend WithEvents cmdLogLocationR As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Only one RadioButton that shares a parent container with others can be checked at a time, so
    ''' the weekly, none and daily buttons normally give exactly one schedule choice.
    ''' </summary>
    Friend WithEvents rdbLogScheduleWeeklyR As System.Windows.Forms.RadioButton
    Friend WithEvents txtLogLocationR As System.Windows.Forms.TextBox
    Friend WithEvents rdbLogScheduleNoneR As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLogScheduleDailyR As System.Windows.Forms.RadioButton
    Friend WithEvents UltraGroupBox24 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' The UltraNumericEditor fields hold numeric limits and counts. Their values come back through
    ''' the editor's Value property rather than as raw text.
    ''' </summary>
    Friend WithEvents txtRMaxDeparseLength As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtMaxGroupVariables As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtMaxLineCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtMaxUniqueValues As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtRStringMissingValue As System.Windows.Forms.TextBox
    Friend WithEvents txtDecimalPlaces As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox25 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkSpellCheckCompoundWords As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpellAllowXml As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpellAllowMixedCase As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpellAllowWordsWithDigits As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpellAllowCaseInsensitiveSuggestions As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpellAllowCapitalizedWords As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpellSeparateHyphenWords As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpellIncludeUserDictionaryInSuggestions As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpellCheckHyphenatedText As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The suggestion method is a plain ComboBox, so the items it lists are the only choices a user
    ''' can pick without typing.
    ''' </summary>
    Friend WithEvents cboSpellSuggestionMethod As System.Windows.Forms.ComboBox
    Friend WithEvents txtSpellSplitWordThreshold As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkSpellSuggestSplitWords As System.Windows.Forms.CheckBox
    Friend WithEvents txtSpellConsiderationRange As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label

#Region " Members Location "

    ''' <summary>
    ''' This Integer defaults to 0 until it is assigned, and 0 is also a valid first position, so
    ''' the default cannot be told apart from a real index.
    ''' </summary>
    Private m_ErrorListIndex As Integer                 ' 错误日志在Listview中的位置
    ''' <summary>
    ''' This reference is Nothing until it is assigned, so any code that reads it must allow for the
    ''' case where no item is active yet.
    ''' </summary>
    Private m_ActiveItem As VST.OptionItem              ' 目前激活的项目
    ''' <summary>
    ''' This Boolean starts as False, so spell options count as unchanged until code explicitly sets
    ''' the flag.
    ''' </summary>
    Private m_SpellOptionChanged As Boolean             ' 拼写检查选项是否改变

#End Region


End Class
