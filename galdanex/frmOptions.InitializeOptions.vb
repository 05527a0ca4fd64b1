' Fills the options dialog's controls from the settings now in force. It reads the thread
' cultures, the application's default file log writer, a second log writer under
' VST.VSTRLogCommand, a toolbar MRU list and the VST.OptionData values for grids, text import and
' export, the command console, R and spelling. InitializeOptions only reads settings into controls
' and writes nothing back. The culture lists must already hold CultureInfo items, and the
' Enter-action and auto-complete combos must start empty, because their items are appended here.
' ApplySpellOptions passes the spelling settings on to every open report window of the main form.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports FarPoint.Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Globalization
Imports System.Threading
Imports FarPoint.Win
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinToolbars
Imports C1.Win.C1Input
Imports C1.Win


Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "Private Method"

#Region "Save System Option"

    ''' <summary>
    ''' Show System Option Value to Option form
    ''' </summary>
    Private Function InitializeOptions() As Boolean
        ' Cultures are matched by LCID and the loop stops at the first match; if no listed culture
        ' matches, the current selection is left as it was. This list follows CurrentCulture
        ' (formatting), while the combo below follows CurrentUICulture.
        For Each Culture As Globalization.CultureInfo In lstInstalledCulture.Items
            'Check the current Culture in the list
            If (System.Threading.Thread.CurrentThread.CurrentCulture.LCID = Culture.LCID) Then
                lstInstalledCulture.SelectedItem = Culture
                Exit For
            End If
        Next
        For Each Culture As Globalization.CultureInfo In cboInputCulture.Items
            'Check the current Culture in the list
            If (Threading.Thread.CurrentThread.CurrentUICulture.LCID = Culture.LCID) Then
                cboInputCulture.SelectedItem = Culture
                Exit For
            End If
        Next

        ' Everything in this block comes from the application's default file log writer, so the
        ' dialog shows the writer's live settings rather than stored option values.
        With My.Application.Log.DefaultFileLogWriter
            txtLogBaseFileName.Text = .BaseFileName
            ' Location is a LogFileLocation enum used directly as an index, so the combo's items
            ' must be in the same order as the enum's values.
            cboLogLocation.SelectedIndex = .Location
            ' Only the folder part of the full log path is shown, not the file name.
            txtLogLocation.Text = System.IO.Path.GetDirectoryName(.FullLogFileName)
            ' FileInfo reads the attributes once and caches them, so the size and the three times
            ' below all come from one snapshot; the labels are filled only when the log file
            ' exists.
            Dim LogInfo As New FileInfo(.FullLogFileName)
            If LogInfo.Exists Then
                ' Size is shown in both kilobytes and bytes, formatted with the current culture;
                ' for example, 15360 bytes gives "15.0 KB (15,360 bytes)" under an English
                ' culture.
                lblLogSize.Text = FormatNumber(LogInfo.Length / 1024, 1) & " KB (" & FormatNumber(LogInfo.Length, 0) & " bytes)"
                lblLogAccessed.Text = LogInfo.LastAccessTime.ToLongDateString & ", " & LogInfo.LastAccessTime.ToLongTimeString
                lblLogCreated.Text = LogInfo.CreationTime.ToLongDateString & ", " & LogInfo.CreationTime.ToLongTimeString
                lblLogModified.Text = LogInfo.LastWriteTime.ToLongDateString & ", " & LogInfo.LastWriteTime.ToLongTimeString
            End If
            LogInfo = Nothing
            chkLogAutoFlush.Checked = .AutoFlush
            ' The writer keeps its limit in bytes and the control shows kilobytes, so a limit of
            ' 5000000 bytes appears as 4882.8125.
            updLogMaxSize.Value = .MaxFileSize / 1024
            ' Each of the three schedule values sets its own radio button; these are the only
            ' three cases the enum defines.
            Select Case .LogFileCreationSchedule
                Case Logging.LogFileCreationScheduleOption.None
                    rdbLogScheduleNone.Checked = True
                Case Logging.LogFileCreationScheduleOption.Daily
                    rdbLogScheduleDaily.Checked = True
                Case Logging.LogFileCreationScheduleOption.Weekly
                    rdbLogScheduleWeekly.Checked = True
            End Select
        End With
        ' Same mapping as above, for the R command log writer; no size or file-time labels are
        ' filled for this log.
        With VST.VSTRLogCommand.DefaultFileLogWriter
            txtLogBaseFileNameR.Text = .BaseFileName
            cboLogLocationR.SelectedIndex = .Location
            txtLogLocationR.Text = System.IO.Path.GetDirectoryName(.FullLogFileName)
            chkLogAutoFlushR.Checked = .AutoFlush
            updLogMaxSizeR.Value = .MaxFileSize / 1024
            Select Case .LogFileCreationSchedule
                Case Logging.LogFileCreationScheduleOption.None
                    rdbLogScheduleNoneR.Checked = True
                Case Logging.LogFileCreationScheduleOption.Daily
                    rdbLogScheduleDailyR.Checked = True
                Case Logging.LogFileCreationScheduleOption.Weekly
                    rdbLogScheduleWeeklyR.Checked = True
            End Select
        End With

        '-------------------------------------'
        'Enter Action
        '-------------------------------------'
        cboEnterAction.DisplayMember = "Text"
        ' Every DataBookAction value is wrapped in a CommonAction, and the combo shows that
        ' object's Text property. Items.Add returns the new item's index, which is selected when
        ' the value equals the stored Enter action.
        For Each EnterAction As VST.CommonAction.DataBookAction In [Enum].GetValues(GetType(VST.CommonAction.DataBookAction))
            Dim Index As Integer = cboEnterAction.Items.Add(New VST.CommonAction(EnterAction))
            If EnterAction = VST.OptionData.EnterAction Then
                cboEnterAction.SelectedIndex = Index
            End If
        Next
        '-------------------------------------'
        'AutoCompleteMode (AdvancedColumnAutoComplete)
        '-------------------------------------'
        For Each VSTAutoCompleteMode As Infragistics.Win.AutoCompleteMode In [Enum].GetValues(GetType(Infragistics.Win.AutoCompleteMode))
            ' Here the raw AutoCompleteMode values are added, so the combo shows the enum names,
            ' and the stored mode is selected the same way as above.
            Dim Index As Integer = cboAdvancedColumnAutoComplete.Items.Add(VSTAutoCompleteMode)
            If VSTAutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete Then
                cboAdvancedColumnAutoComplete.SelectedIndex = Index
            End If
        Next

        chkShowHorizontalGridLine.Checked = VST.OptionData.ShowHorizontalGridLine
        chkShowVerticalGridLine.Checked = VST.OptionData.ShowVerticalGridLine
        chkShowAlternatingRow.Checked = VST.OptionData.ShowAlternatingRow
        chkShowRowSelector.Checked = VST.OptionData.ShowRowSelector
        chkFormattedData.Checked = VST.OptionData.FormattedData
        ' Each radio is set from its own comparison, so exactly one is checked when Starting holds
        ' one of these three values.
        rdbStartingEmpty.Checked = VST.OptionData.Starting = VST.Starting.EmptyEnvironment
        rdbStartingNew.Checked = VST.OptionData.Starting = VST.Starting.NewEmptyDataBook
        rdbStartingRestore.Checked = VST.OptionData.Starting = VST.Starting.RestoreLatestSession
        chkErrorListShow.Checked = VST.OptionData.ErrorListShow
        chkErrorShowDetail.Checked = VST.OptionData.ErrorShowDetail
        txtNumericFormat.Text = VST.OptionData.NumericFormat
        txtStringMissingValue.Text = VST.OptionData.StringMissingValue
        txtRStringMissingValue.Text = VST.OptionData.RStringMissingValue
        chkReportHeaderShow.Checked = VST.OptionData.ReportHeaderShow
        chkAutoAddColumn.Checked = VST.OptionData.AutoAddColumn
        chkAutoAddRow.Checked = VST.OptionData.AutoAddRow
        chkInsertPageBreak.Checked = VST.OptionData.InsertPageBreak
        chkPinFormattedData.Checked = VST.OptionData.PinFormattedData
        chkAdvancedIndexFactor.Checked = VST.OptionData.AdvancedIndexFactor
        chkTrackChartMouse.Checked = VST.OptionData.TrackChartMouse
        chkShowChartMousePointerCross.Checked = VST.OptionData.ShowChartMousePointerCross
        ' The MRU menu length is read straight from the main form's toolbar tool, not from
        ' OptionData. CType throws if "tsbFileMRUList" is not a ListTool.
        txtMRUListMenu.Value = CType(frmMain.tlbManager.Tools.Item("tsbFileMRUList"), ListTool).MaxItemsToDisplay
        txtMRUListRecord.Value = VST.OptionData.MRUListRecord
        txtMaxGroupVariables.Value = VST.OptionData.MaxGroupVariables
        txtDecimalPlaces.Value = VST.OptionData.DecimalPLaces
        txtMaxUniqueValues.Value = VST.OptionData.MaxUniqueValues
        ' When page breaks are off, the box gets Nothing instead of the stored count. IIf
        ' evaluates both branches either way.
        txtMaxLineCount.Value = IIf(VST.OptionData.InsertPageBreak, VST.OptionData.MaxLineCount, Nothing)
        chkSoftwareChecking.Checked = VST.OptionData.SoftwareChecking
        chkAutoAdvance.Checked = VST.OptionData.AutoAdvance
        'Import data
        rdbImportDelimiterVariableTabulation.Checked = (VST.OptionData.TextImportVariableDelimiter = "\t")
        rdbImportDelimiterVariableComma.Checked = (VST.OptionData.TextImportVariableDelimiter = ",")
        rdbImportDelimiterVariableSemicolon.Checked = (VST.OptionData.TextImportVariableDelimiter = ";")
        rdbImportDelimiterVariableSpace.Checked = (VST.OptionData.TextImportVariableDelimiter = " ")
        ' In VB "\t" is the two-character text backslash-t, not a tab, so the tabulation radio
        ' matches only that text. Others is checked when none of the four values match; a
        ' delimiter of "|", for example, checks Others and is copied into the text box on the next
        ' line.
        rdbImportDelimiterVariableOthers.Checked = Not ((VST.OptionData.TextImportVariableDelimiter = "\t") OrElse (VST.OptionData.TextImportVariableDelimiter = ",") OrElse (VST.OptionData.TextImportVariableDelimiter = ";") OrElse (VST.OptionData.TextImportVariableDelimiter = " "))
        txtImportDelimiterVariableOthers.Text = IIf(rdbImportDelimiterVariableOthers.Checked, VST.OptionData.TextImportVariableDelimiter, "")
        ' CR, CRLF and LF are compared as whole strings, so a stored CrLf checks only the CRLF
        ' radio, even though it begins with Cr.
        rdbImportDelimiterCaseCR.Checked = (VST.OptionData.TextImportCaseDelimiter = ControlChars.Cr)
        rdbImportDelimiterCaseCRLF.Checked = (VST.OptionData.TextImportCaseDelimiter = ControlChars.CrLf)
        rdbImportDelimiterCaseLF.Checked = (VST.OptionData.TextImportCaseDelimiter = ControlChars.Lf)
        rdbImportDelimiterCaseOthers.Checked = Not ((VST.OptionData.TextImportCaseDelimiter = ControlChars.Cr) OrElse (VST.OptionData.TextImportCaseDelimiter = ControlChars.CrLf) OrElse (VST.OptionData.TextImportCaseDelimiter = ControlChars.Lf))
        txtImportDelimiterCaseOthers.Text = IIf(rdbImportDelimiterCaseOthers.Checked, VST.OptionData.TextImportCaseDelimiter, "")
        ' Encodings are compared by reference with Is. A radio is checked only when OptionData
        ' holds the very instance the shared Encoding property returns; a separately constructed
        ' encoding checks none of them.
        rdbImportEncodingDefault.Checked = (VST.OptionData.TextImportEncoding Is Encoding.Default)
        rdbImportEncodingASCII.Checked = (VST.OptionData.TextImportEncoding Is Encoding.ASCII)
        rdbImportEncodingUnicode.Checked = (VST.OptionData.TextImportEncoding Is Encoding.Unicode)
        rdbImportEncodingUTF32.Checked = (VST.OptionData.TextImportEncoding Is Encoding.UTF32)
        rdbImportEncodingUTF7.Checked = (VST.OptionData.TextImportEncoding Is Encoding.UTF7)
        rdbImportEncodingUTF8.Checked = (VST.OptionData.TextImportEncoding Is Encoding.UTF8)
        ' Of the IncludeHeaders values, ColumnHeadersCustomOnly and BothCustomOnly tick the
        ' variable-header box, and RowHeadersCustomOnly and BothCustomOnly tick the case-header
        ' box on the next line. Any other value leaves both boxes clear.
        chkImportHeadersVariable.Checked = ((VST.OptionData.TextImportIncludeHeaders = IncludeHeaders.ColumnHeadersCustomOnly) OrElse (VST.OptionData.TextImportIncludeHeaders = IncludeHeaders.BothCustomOnly))
        chkImportHeadersCase.Checked = ((VST.OptionData.TextImportIncludeHeaders = IncludeHeaders.RowHeadersCustomOnly) OrElse (VST.OptionData.TextImportIncludeHeaders = IncludeHeaders.BothCustomOnly))
        'Export data
        rdbExportDelimiterVariableTabulation.Checked = (VST.OptionData.TextExportVariableDelimiter = "\t")
        rdbExportDelimiterVariableComma.Checked = (VST.OptionData.TextExportVariableDelimiter = ",")
        rdbExportDelimiterVariableSemicolon.Checked = (VST.OptionData.TextExportVariableDelimiter = ";")
        rdbExportDelimiterVariableSpace.Checked = (VST.OptionData.TextExportVariableDelimiter = " ")
        ' This uses And over inequalities where the import side used Not over OrElse; the result
        ' is the same, but every comparison is evaluated here.
        rdbExportDelimiterVariableOthers.Checked = (VST.OptionData.TextExportVariableDelimiter <> "\t") And (VST.OptionData.TextExportVariableDelimiter <> ",") And (VST.OptionData.TextExportVariableDelimiter <> ";") And (VST.OptionData.TextExportVariableDelimiter <> " ")
        txtExportDelimiterVariableOthers.Text = IIf(rdbExportDelimiterVariableOthers.Checked, VST.OptionData.TextExportVariableDelimiter, "")
        rdbExportDelimiterCaseCR.Checked = (VST.OptionData.TextExportCaseDelimiter = ControlChars.Cr)
        rdbExportDelimiterCaseCRLF.Checked = (VST.OptionData.TextExportCaseDelimiter = ControlChars.CrLf)
        rdbExportDelimiterCaseLF.Checked = (VST.OptionData.TextExportCaseDelimiter = ControlChars.Lf)
        rdbExportDelimiterCaseOthers.Checked = (VST.OptionData.TextExportCaseDelimiter <> ControlChars.Cr) And (VST.OptionData.TextExportCaseDelimiter <> ControlChars.Lf) And (VST.OptionData.TextExportCaseDelimiter <> ControlChars.CrLf)
        txtExportDelimiterCaseOthers.Text = IIf(rdbExportDelimiterCaseOthers.Checked, VST.OptionData.TextExportCaseDelimiter, "")
        chkExportHeadersVariable.Checked = ((VST.OptionData.TextExportIncludeHeaders = IncludeHeaders.ColumnHeadersCustomOnly) OrElse (VST.OptionData.TextExportIncludeHeaders = IncludeHeaders.BothCustomOnly))
        chkExportHeadersCase.Checked = ((VST.OptionData.TextExportIncludeHeaders = IncludeHeaders.RowHeadersCustomOnly) OrElse (VST.OptionData.TextExportIncludeHeaders = IncludeHeaders.BothCustomOnly))
        'Export Flag
        chkExportUnformatted.Checked = (VST.OptionData.TextExportFileFlags And 1) <> 0
        ' TextExportFileFlags is a bit mask, and bits 1, 2, 4 and 8 each drive one box. For
        ' example, a value of 5 (1 + 4) checks Unformatted and Footer and leaves the other two
        ' clear.
        chkExportSaveFormulas.Checked = (VST.OptionData.TextExportFileFlags And 2) <> 0
        chkExportFooter.Checked = (VST.OptionData.TextExportFileFlags And 4) <> 0
        chkExportFilterCases.Checked = (VST.OptionData.TextExportFileFlags And 8) <> 0
        'CMD console
        cboCMDForeColor.Color = VST.OptionData.CMDForeColor
        cboCMDBackColor.Color = VST.OptionData.CMDBackColor
        txtCMDPromptString.Text = VST.OptionData.CMDPromptString
        ' The stored console font is split into its name, its size and three style bits. A Bold or
        ' Italic style, for example, checks both the bold and italics boxes and leaves underline
        ' clear.
        cboCMDFontName.Text = VST.OptionData.CMDFont.Name
        txtCMDFontSize.Value = VST.OptionData.CMDFont.Size
        chkCMDFontBold.Checked = (VST.OptionData.CMDFont.Style And System.Drawing.FontStyle.Bold) <> 0
        chkCMDFontItalics.Checked = (VST.OptionData.CMDFont.Style And System.Drawing.FontStyle.Italic) <> 0
        chkCMDFontUnderline.Checked = (VST.OptionData.CMDFont.Style And System.Drawing.FontStyle.Underline) <> 0
        'R option
        chkREcho.Checked = VST.OptionData.REcho
        txtRMaxDeparseLength.Value = VST.OptionData.RMaxDeparseLength
        chkSpellAllowCapitalizedWords.Checked = VST.OptionData.SpellAllowCapitalizedWords
        chkSpellAllowCaseInsensitiveSuggestions.Checked = VST.OptionData.SpellAllowCaseInsensitiveSuggestions
        chkSpellAllowWordsWithDigits.Checked = VST.OptionData.SpellAllowWordsWithDigits
        chkSpellAllowMixedCase.Checked = VST.OptionData.SpellAllowMixedCase
        chkSpellAllowXml.Checked = VST.OptionData.SpellAllowXml
        chkSpellCheckCompoundWords.Checked = VST.OptionData.SpellCheckCompoundWords
        chkSpellCheckHyphenatedText.Checked = VST.OptionData.SpellCheckHyphenatedText
        chkSpellSeparateHyphenWords.Checked = VST.OptionData.SpellSeparateHyphenWords
        chkSpellSuggestSplitWords.Checked = VST.OptionData.SpellSuggestSplitWords
        chkSpellIncludeUserDictionaryInSuggestions.Checked = VST.OptionData.SpellIncludeUserDictionaryInSuggestions
        txtSpellConsiderationRange.Value = VST.OptionData.SpellConsiderationRange
        txtSpellSplitWordThreshold.Value = VST.OptionData.SpellSplitWordThreshold
        ' The suggestion method's numeric value is used as the index, so the combo's items must
        ' follow the enum's order.
        cboSpellSuggestionMethod.SelectedIndex = VST.OptionData.SpellSuggestionMethod

        ' True is returned whenever the method reaches its end; an exception raised by any
        ' assignment above propagates to the caller.
        Return True
    End Function
#End Region

#Region "SpellCheck"
    ''' <summary>
    ''' Walks the main form's MDI children and calls ApplySpellOptions on each frmReport, so open
    ''' reports pick up the new spelling settings. Each report's Boolean result is discarded, and
    ''' True is returned whether or not any reports are open.
    ''' </summary>
    Private Function ApplySpellOptions() As Boolean
        For Each ReportForm As Form In frmMain.MdiChildren
            If TypeOf ReportForm Is frmReport Then
                Dim temp As Boolean = DirectCast(ReportForm, frmReport).ApplySpellOptions()
            End If
        Next
        Return True
    End Function
#End Region

#End Region
End Class
