' Copies every control on the options dialog into the shared OptionData store, the application
' cultures, the stats library settings and the two file log writers, and handles the dialog's
' help, sound, log folder, error list and navigation controls. ApplyOptions runs in a fixed order:
' language and spell options, cultures saved to the registry, both log writers, then the
' OptionData fields page by page. It then refreshes open book windows and command windows, and
' returns False after logging any exception. The Events page handlers keep the sound path box and
' the selected XEvent in step, and they do nothing while m_Loading is set. The log location combo
' and folder button share one index scheme from 0 to 4 that matches LogFileLocation.
#Region " Imports "

Imports NMathStats = CenterSpace.NMath.Stats
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports FarPoint.Win.Spread.Model
Imports System.Text
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinExplorerBar
Imports Syncfusion.Windows.Forms
Imports Infragistics.Win.UltraWinListView
Imports System.Media
Imports ShellControl.ShellEnum
Imports System.IO
Imports Syncfusion.Windows.Forms.Spell.Base

#End Region ' Imports

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Fields "

#End Region ' Fields

#Region " Method "

    ''' <summary>
    ''' Apply Options settings.
    ''' </summary>
    ''' <returns>True if success.</returns>
    ''' <remarks></remarks>
    Private Function ApplyOptions() As Boolean

        ' All steps share one Try, so the first exception stops the rest; settings applied before
        ' the failing step stay changed even though False is returned.
        Try

            ' General Settings
            ' ================

            ' Language
            ' Notes : test if language has really changed
            frmMain.LanguageChanged = Not (My.Application.UICulture.LCID = CType(cboInputCulture.SelectedItem, Globalization.CultureInfo).LCID)

            ' Spell Options
            ' -------------
            ' Apply spell options only if spell options has been changed.
            If m_SpellOptionChanged = True Then
                ' Spell options are re-applied only when m_SpellOptionChanged is True, so an
                ' untouched spell page costs nothing here.
                ApplySpellOptions()
            End If

            ' Application in runtime take effect after restarting.
            My.Application.ChangeCulture(CType(lstInstalledCulture.SelectedItem, Globalization.CultureInfo).Name)
            ' LanguageChanged was computed above from the UI culture before this call replaces it;
            ' swapping the order would compare the new culture with itself and always give False.
            My.Application.ChangeUICulture(CType(cboInputCulture.SelectedItem, Globalization.CultureInfo).Name)

            ' Save application culture and UI culture to registry.
            Using localizationKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\Localization")
                ' Both values come from the cultures just changed, so the registry keeps the names
                ' picked in the two lists, for example "fr-FR", and not the previous ones.
                localizationKey.SetValue("Language", My.Application.UICulture.Name)
                localizationKey.SetValue("Culture", My.Application.Culture.Name)
            End Using

            ' The notice and the help file switch happen only when the UI culture's LCID actually
            ' differs from the one in use before.
            If frmMain.LanguageChanged Then
                MsgBox(mainres.GetString("LanguageChanged"), MsgBoxStyle.Information)

                ' Choose the help file matching the new UI culture.
                CurrentHelpFile = "vstus"
                ' The thread's UI culture is the new one here, so any French culture such as fr-FR
                ' or fr-CA selects the French help file; every other language keeps the default.
                If Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "fr" Then
                    CurrentHelpFile = "vstfr"
                End If

                ' Produces a full path of the form startup folder\Help\name.chm, which the help
                ' buttons below pass to Help.ShowHelp; the file is not checked for existence.
                CurrentHelpFile = Application.StartupPath & "\Help\" & CurrentHelpFile & ".chm"

            End If


            ' Log Properties Options
            ' ----------------------

            With My.Application.Log.DefaultFileLogWriter
                ' Log Properties Options
                ' ----------------------

                ' Set log file option
                .AutoFlush = chkLogAutoFlush.Checked

                ' The spin box is in kilobytes and the writer wants bytes, so 5000 becomes
                ' 5,120,000.
                .MaxFileSize = CType(updLogMaxSize.Value * 1024, Int64)

                ' Only None and Daily are tested; whenever neither is checked the schedule falls
                ' through to Weekly.
                If rdbLogScheduleNone.Checked = True Then
                    .LogFileCreationSchedule = Logging.LogFileCreationScheduleOption.None
                ElseIf rdbLogScheduleDaily.Checked = True Then
                    .LogFileCreationSchedule = Logging.LogFileCreationScheduleOption.Daily
                Else
                    .LogFileCreationSchedule = Logging.LogFileCreationScheduleOption.Weekly
                End If

                .BaseFileName = txtLogBaseFileName.Text
                ' The combo index is cast straight to LogFileLocation, so the item order must stay
                ' TempDirectory 0, LocalUserApplicationDirectory 1, CommonApplicationDirectory 2,
                ' ExecutableDirectory 3, Custom 4, the same scheme the log location handlers below
                ' use.
                .Location = CType(cboLogLocation.SelectedIndex, Logging.LogFileLocation)

                If .Location = Logging.LogFileLocation.Custom Then
                    ' A typed folder that does not exist is replaced by the current user's
                    ' application data folder rather than handed to the writer.
                    If Directory.Exists(txtLogLocation.Text) Then
                        .CustomLocation = txtLogLocation.Text
                    Else
                        .CustomLocation = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
                    End If
                End If

            End With


            ' Log Properties Options (R)
            ' --------------------------
            With VSTRLogCommand.DefaultFileLogWriter
                ' Log Properties Options
                ' ----------------------

                ' Set log file option
                .AutoFlush = chkLogAutoFlushR.Checked

                ' The second writer is configured the same way but only from the R-suffixed
                ' controls, so the two logs keep independent sizes, schedules, names and folders.
                .MaxFileSize = CType(updLogMaxSizeR.Value * 1024, Int64)

                If rdbLogScheduleNoneR.Checked = True Then
                    .LogFileCreationSchedule = Logging.LogFileCreationScheduleOption.None
                ElseIf rdbLogScheduleDailyR.Checked = True Then
                    .LogFileCreationSchedule = Logging.LogFileCreationScheduleOption.Daily
                Else
                    .LogFileCreationSchedule = Logging.LogFileCreationScheduleOption.Weekly
                End If

                .BaseFileName = txtLogBaseFileNameR.Text
                .Location = CType(cboLogLocationR.SelectedIndex, Logging.LogFileLocation)

                If .Location = Logging.LogFileLocation.Custom Then
                    ' Same existence check as the first writer; a missing custom folder falls back
                    ' to the current user's application data folder.
                    If Directory.Exists(txtLogLocationR.Text) Then
                        .CustomLocation = txtLogLocationR.Text
                    Else
                        .CustomLocation = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
                    End If
                End If

            End With


            ' Spell Checker Options
            ' ----------------------
            OptionData.SpellAllowCapitalizedWords = chkSpellAllowCapitalizedWords.Checked
            ' These spell flags are only stored in OptionData; the spell engine itself was updated
            ' earlier by ApplySpellOptions.
            OptionData.SpellAllowCaseInsensitiveSuggestions = chkSpellAllowCaseInsensitiveSuggestions.Checked
            OptionData.SpellAllowWordsWithDigits = chkSpellAllowWordsWithDigits.Checked
            OptionData.SpellAllowMixedCase = chkSpellAllowMixedCase.Checked
            OptionData.SpellAllowXml = chkSpellAllowXml.Checked
            OptionData.SpellCheckCompoundWords = chkSpellCheckCompoundWords.Checked
            OptionData.SpellCheckHyphenatedText = chkSpellCheckHyphenatedText.Checked
            OptionData.SpellSeparateHyphenWords = chkSpellSeparateHyphenWords.Checked
            OptionData.SpellSuggestSplitWords = chkSpellSuggestSplitWords.Checked
            OptionData.SpellIncludeUserDictionaryInSuggestions = chkSpellIncludeUserDictionaryInSuggestions.Checked
            ' CInt rounds halves to the nearest even number, so a value of 2.5 is stored as 2 and
            ' 3.5 as 4.
            OptionData.SpellConsiderationRange = CInt(txtSpellConsiderationRange.Value)
            OptionData.SpellSplitWordThreshold = CInt(txtSpellSplitWordThreshold.Value)
            ' The combo index is stored as is, so the order of items in the combo defines what
            ' each saved value means.
            OptionData.SpellSuggestionMethod = cboSpellSuggestionMethod.SelectedIndex

            ' -----------------------

            ' Spreadsheet Options
            ' -------------------
            OptionData.ShowHorizontalGridLine = chkShowHorizontalGridLine.Checked
            OptionData.ShowVerticalGridLine = chkShowVerticalGridLine.Checked
            OptionData.ShowAlternatingRow = chkShowAlternatingRow.Checked
            OptionData.ShowRowSelector = chkShowRowSelector.Checked
            OptionData.AutoAddColumn = chkAutoAddColumn.Checked
            OptionData.AutoAddRow = chkAutoAddRow.Checked
            OptionData.FormattedData = chkFormattedData.Checked

            ' The nested IIf gives EmptyEnvironment when the first button is checked, otherwise
            ' NewEmptyDataBook when the second is, otherwise RestoreLatestSession; IIf evaluates
            ' all branches, which costs nothing here because they are constants.
            OptionData.Starting = CType(IIf(rdbStartingEmpty.Checked, [Starting].EmptyEnvironment, _
                IIf(rdbStartingNew.Checked, [Starting].NewEmptyDataBook, [Starting].RestoreLatestSession)), [Starting])
            ' -------------------

            ' Error List
            ' ----------
            OptionData.ErrorListShow = chkErrorListShow.Checked
            OptionData.ErrorShowDetail = chkErrorShowDetail.Checked
            ' ----------

            ' General
            ' -------

            OptionData.NumericFormat = ValidNumericFormat(txtNumericFormat.Text.Trim)

            ' Here is how we apply NumericFormat and StringMissingValue setting to application.
            NMathStats.StatsSettings.NumericFormat = OptionData.NumericFormat

            ' -------------------

            ' String Missing Value
            ' --------------------
            If txtStringMissingValue.Text.Trim = "" Then
                ' A blank entry is refilled with the localized default label, so the text box and
                ' the stored value both show it and a blank is never saved.
                txtStringMissingValue.Text = mainres.GetString("missing.label")
            End If
            OptionData.StringMissingValue = txtStringMissingValue.Text.Trim
            ' Writing into the stats library's global settings makes later computations use the
            ' new missing value label at once, with no restart.
            NMathStats.StatsSettings.StringMissingValue = OptionData.StringMissingValue

            ' Unlike the label above, the R missing value is stored trimmed with no default, so it
            ' may be empty.
            OptionData.RStringMissingValue = txtRStringMissingValue.Text.Trim
            ' --------------------

            ' Report
            ' ------
            OptionData.ReportHeaderShow = chkReportHeaderShow.Checked
            ' ------

            ' R-feedback option
            ' ----------------
            OptionData.REcho = chkREcho.Checked
            OptionData.RMaxDeparseLength = CInt(txtRMaxDeparseLength.Value)
            ' ----------------

            ' Printing
            ' --------
            OptionData.InsertPageBreak = chkInsertPageBreak.Checked
            OptionData.PinFormattedData = chkPinFormattedData.Checked
            OptionData.AdvancedIndexFactor = chkAdvancedIndexFactor.Checked
            ' --------

            ' Chart Options
            ' --------
            OptionData.TrackChartMouse = chkTrackChartMouse.Checked
            OptionData.ShowChartMousePointerCross = chkShowChartMousePointerCross.Checked
            ' --------

            ' Software Update
            ' ---------------
            OptionData.SoftwareChecking = chkSoftwareChecking.Checked
            ' ---------------

            ' Others
            ' ------
            OptionData.AutoAdvance = chkAutoAdvance.Checked
            ' The stored MRU count and the number shown in the toolbar list are separate values;
            ' the display count on the next line goes straight to the tool and not into
            ' OptionData.
            OptionData.MRUListRecord = CInt(txtMRUListRecord.Value)

            ' Update the number of most recently used files shown in the list tool.
            CType(frmMain.tlbManager.Tools("tsbFileMRUList"), ListTool).MaxItemsToDisplay = CType(txtMRUListMenu.Value, Integer)

            OptionData.MaxGroupVariables = CInt(txtMaxGroupVariables.Value)
            OptionData.DecimalPLaces = CInt(txtDecimalPlaces.Value)

            OptionData.MaxUniqueValues = CInt(txtMaxUniqueValues.Value)
            ' An empty max line count box yields DBNull, and in that case the previous
            ' MaxLineCount is kept.
            If Not IsDBNull(txtMaxLineCount.Value) Then
                OptionData.MaxLineCount = CInt(txtMaxLineCount.Value)
            End If
            ' ------

            ' DataEntry
            ' ---------

            If Not cboEnterAction.SelectedItem Is Nothing Then
                ' With no selection the old EnterAction stays, so the comparison with m_OldAction
                ' below sees no change.
                OptionData.EnterAction = CType(cboEnterAction.SelectedItem, CommonAction).Action
            End If


            If Not cboAdvancedColumnAutoComplete.SelectedItem Is Nothing Then
                ' The selected item is cast directly to the auto-complete mode, so the combo must
                ' hold values of that enum.
                OptionData.AdvancedColumnAutoComplete = CType(cboAdvancedColumnAutoComplete.SelectedItem, Infragistics.Win.AutoCompleteMode)
            End If

            ' ---------------


            ' Events
            ' ------
            For Each item As XEvent In lstEvent.Items
                ' Each listed XEvent is matched by Name, so OptionData.Events must already hold an
                ' entry for every name shown in the list.
                OptionData.Events(item.Name).Path = item.Path
                OptionData.Events(item.Name).Selected = item.Selected
            Next
            ' -----------------------------------------------

            ' Check if user has changed any default keys....
            ' If so, then force work sheets to reinitialize their options....
            If m_OldAction <> OptionData.EnterAction Then
                ' Only a changed Enter action triggers this; each open frmBook rereads its
                ' options, and other MDI children are skipped by the type test.
                For Each infrm As Form In frmMain.MdiChildren
                    If TypeOf infrm Is frmBook Then
                        CType(infrm, frmBook).InitializeOption()
                    End If
                Next
            End If


            ' Text Import Options
            ' -------------------

            If rdbImportDelimiterVariableTabulation.Checked = True Then
                ' Each radio button is tested on its own; when none is checked the earlier
                ' delimiter is kept, and the Others choice takes the text box exactly as typed,
                ' untrimmed.
                OptionData.TextImportVariableDelimiter = "\t"
            End If
            If rdbImportDelimiterVariableComma.Checked = True Then
                OptionData.TextImportVariableDelimiter = ","
            End If
            If rdbImportDelimiterVariableSemicolon.Checked = True Then
                OptionData.TextImportVariableDelimiter = ";"
            End If
            If rdbImportDelimiterVariableSpace.Checked = True Then
                OptionData.TextImportVariableDelimiter = " "
            End If
            If rdbImportDelimiterVariableOthers.Checked = True Then
                OptionData.TextImportVariableDelimiter = txtImportDelimiterVariableOthers.Text
            End If

            If rdbImportDelimiterCaseCR.Checked = True Then
                ' The case delimiter is a carriage return, CR plus LF, a line feed, or the custom
                ' text, checked in the same one-by-one way as above.
                OptionData.TextImportCaseDelimiter = ControlChars.Cr
            End If
            If rdbImportDelimiterCaseCRLF.Checked = True Then
                OptionData.TextImportCaseDelimiter = ControlChars.CrLf
            End If
            If rdbImportDelimiterCaseLF.Checked = True Then
                OptionData.TextImportCaseDelimiter = ControlChars.Lf
            End If
            If rdbImportDelimiterCaseOthers.Checked = True Then
                OptionData.TextImportCaseDelimiter = txtImportDelimiterCaseOthers.Text
            End If

            If rdbImportEncodingDefault.Checked = True Then
                ' Nothing is stored for the default choice, so whatever reads TextImportEncoding
                ' decides the encoding in that case.
                OptionData.TextImportEncoding = Nothing
            End If
            If rdbImportEncodingASCII.Checked = True Then
                OptionData.TextImportEncoding = Encoding.ASCII
            End If
            If rdbImportEncodingUnicode.Checked = True Then
                OptionData.TextImportEncoding = Encoding.Unicode
            End If
            If rdbImportEncodingUTF32.Checked = True Then
                OptionData.TextImportEncoding = Encoding.UTF32
            End If
            If rdbImportEncodingUTF7.Checked = True Then
                OptionData.TextImportEncoding = Encoding.UTF7
            End If
            If rdbImportEncodingUTF8.Checked = True Then
                OptionData.TextImportEncoding = Encoding.UTF8
            End If

            ' The two boxes map onto four header modes: both checked gives both custom headers,
            ' variables alone gives column headers, cases alone gives row headers, and neither
            ' gives None.
            If chkImportHeadersVariable.Checked And chkImportHeadersCase.Checked Then
                OptionData.TextImportIncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly
            ElseIf chkImportHeadersVariable.Checked Then
                OptionData.TextImportIncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly
            ElseIf chkImportHeadersCase.Checked Then
                OptionData.TextImportIncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.RowHeadersCustomOnly
            Else
                OptionData.TextImportIncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.None
            End If
            ' -------------------


            ' Text Export Options
            ' -------------------

            If rdbExportDelimiterVariableComma.Checked = True Then
                OptionData.TextExportVariableDelimiter = ","
            End If
            If rdbExportDelimiterVariableSemicolon.Checked = True Then
                OptionData.TextExportVariableDelimiter = ";"
            End If
            If rdbExportDelimiterVariableTabulation.Checked = True Then
                OptionData.TextExportVariableDelimiter = "\t"
            End If
            If rdbExportDelimiterVariableOthers.Checked = True Then
                OptionData.TextExportVariableDelimiter = txtExportDelimiterVariableOthers.Text()
            End If

            If rdbExportDelimiterCaseCR.Checked = True Then
                OptionData.TextExportCaseDelimiter = ControlChars.Cr
            End If
            If rdbExportDelimiterCaseCRLF.Checked = True Then
                OptionData.TextExportCaseDelimiter = ControlChars.CrLf
            End If
            If rdbExportDelimiterCaseLF.Checked = True Then
                OptionData.TextExportCaseDelimiter = ControlChars.Lf
            End If
            If rdbExportDelimiterCaseOthers.Checked = True Then
                OptionData.TextExportCaseDelimiter = txtExportDelimiterCaseOthers.Text()
            End If

            ' Resetting to None before the ORs keeps flags from an earlier apply from surviving;
            ' for example, Unformatted and Footer checked gives exactly Unformatted Or Footer.
            OptionData.TextExportFileFlags = FarPoint.Win.Spread.TextFileFlags.None
            If chkExportUnformatted.Checked = True Then
                OptionData.TextExportFileFlags = OptionData.TextExportFileFlags Or FarPoint.Win.Spread.TextFileFlags.Unformatted
            End If
            If chkExportSaveFormulas.Checked = True Then
                OptionData.TextExportFileFlags = OptionData.TextExportFileFlags Or FarPoint.Win.Spread.TextFileFlags.SaveFormulas
            End If
            If chkExportFooter.Checked = True Then
                OptionData.TextExportFileFlags = OptionData.TextExportFileFlags Or FarPoint.Win.Spread.TextFileFlags.Footer
            End If
            If chkExportFilterCases.Checked = True Then
                ' The filter cases box maps to IgnoreHidden, so hidden rows and columns are left
                ' out of the export.
                OptionData.TextExportFileFlags = OptionData.TextExportFileFlags Or FarPoint.Win.Spread.TextFileFlags.IgnoreHidden
            End If


            ' Same four-way mapping as the import headers, driven by the export check boxes.
            If chkExportHeadersVariable.Checked And chkExportHeadersCase.Checked Then
                OptionData.TextExportIncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly
            ElseIf chkExportHeadersVariable.Checked Then
                OptionData.TextExportIncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly
            ElseIf chkExportHeadersCase.Checked Then
                OptionData.TextExportIncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.RowHeadersCustomOnly
            Else
                OptionData.TextExportIncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.None
            End If
            ' -------------------

            ' Command Window
            ' --------------
            OptionData.CMDForeColor = cboCMDForeColor.Color

            OptionData.CMDBackColor = cboCMDBackColor.Color
            OptionData.CMDPromptString = txtCMDPromptString.Text

            ' Save sub option of font style.
            Dim loadFontStyle As Drawing.FontStyle = Drawing.FontStyle.Regular
            If chkCMDFontBold.Checked = True Then
                ' The style starts as Regular, which is zero, and each checked box ORs in its
                ' flag; bold and underline together give Bold Or Underline.
                loadFontStyle = loadFontStyle Or Drawing.FontStyle.Bold
            End If
            If chkCMDFontItalics.Checked = True Then
                loadFontStyle = loadFontStyle Or Drawing.FontStyle.Italic
            End If
            If chkCMDFontUnderline.Checked = True Then
                loadFontStyle = loadFontStyle Or Drawing.FontStyle.Underline
            End If
            ' A size of zero or less makes the Font constructor throw, which lands in the Catch
            ' below and returns False before the command windows are refreshed.
            OptionData.CMDFont = New Drawing.Font( _
                cboCMDFontName.Text.Trim, CType(txtCMDFontSize.Value, Single), loadFontStyle)

            ' Update all command windows in all book window.
            RUpdateCommandWindows()
            ' True is reached only after every step, including the command window refresh, has
            ' finished without an exception.
            Return True

        Catch ex As Exception
            ' A failure is logged with a localized message and the error sound, and the False
            ' result lets the caller tell that the apply failed.
            WriteLogMessages(ex, TraceEventType.Error, mainres.GetString("applyoption.failed"), True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

#End Region ' Method

#Region " Help Command "

    ''' <summary>
    ''' One handler serves all help buttons and branches on the sender's Name, so renaming a button
    ''' drops it out of its Case without any error.
    ''' </summary>
    Private Sub cmdHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdHelpContent.Click, cmdHelpIndex.Click, cmdHelpSearch.Click, _
        cmdHelpUpdates.Click, cmdHelpSupport.Click, _
        cmdHelpHomePage.Click, cmdHelpOrder.Click, cmdHelpAbout.Click

        Dim frmAbout As AboutBox

        ' The help cases use CurrentHelpFile, which ApplyOptions rewrites when the language
        ' changes.
        Select Case CType(sender, Button).Name
            Case "cmdHelpContent"
                Help.ShowHelp(Me, CurrentHelpFile, HelpNavigator.TableOfContents)
            Case "cmdHelpIndex"
                Help.ShowHelp(Me, CurrentHelpFile, HelpNavigator.Index)
            Case "cmdHelpSearch"
                Help.ShowHelp(Me, CurrentHelpFile, HelpNavigator.Find, "")
            Case "cmdHelpFavorites"
            Case "cmdHelpUpdates"
                ' Process.Start opens each web address with the shell's default handler for it.
                Process.Start("http://www.analysis-tools.example/news")
            Case "cmdHelpSupport"
                Process.Start("http://www.analysis-tools.example/support")
            Case "cmdHelpHomePage"
                Process.Start("http://www.analysis-tools.example")
            Case "cmdHelpOrder"
                Process.Start("http://www.analysis-tools.example/purchasing")

            Case "cmdHelpAbout"
                frmAbout = New AboutBox
                frmAbout.ShowDialog()
                ' After the About box closes, the Cancel handler is called with no sender or
                ' arguments.
                Cancel_Button_Click(Nothing, Nothing)
        End Select
    End Sub

#End Region ' Help Command

#Region " Event View "


    Private Sub cmdPlaySound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlaySound.Click
        Dim SoundPlay As SoundPlayer
        Try
            ' The typed path is tried first; if it is rejected with an ArgumentException, the
            ' selected event's own Sound plays instead, and any other error is logged.
            SoundPlay = New SoundPlayer(txtSoundPath.Text.Trim)
            SoundPlay.Play()
        Catch ex As ArgumentException
            CType(lstEvent.SelectedItem, XEvent).Sound.Play()
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, mainres.GetString("playsound.failed"), True, CommonSound.newerror, True)
        Finally
            ' Focus goes back to the event list whatever happened above, including after a
            ' failure.
            lstEvent.Focus()
        End Try
    End Sub

    Private Sub cmdBrowseSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSound.Click
        Using OpenFileDialog1 As New OpenFileDialog()
            With OpenFileDialog1
                .ShowHelp = True
                .Title = mainres.GetString("sound.browse")
                .CheckFileExists = True
                .CheckPathExists = True
                ' The dialog starts in the media folder under the startup path, accepts only
                ' existing files and paths, and uses the localized WAV filter.
                .InitialDirectory = Application.StartupPath & "\media\"
                .Filter = mainres.GetString("filter.wav")

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtSoundPath.Text = .FileName
                End If
            End With
        End Using
    End Sub

    Private Sub lstEvent_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) _
                Handles lstEvent.ItemCheck
        ' During population, check changes made by code are ignored so they don't overwrite the
        ' XEvent data.
        If m_Loading Then Exit Sub
        Try
            ' Selected is set from the new check state; any exception, such as no selected item,
            ' is swallowed.
            CType(lstEvent.SelectedItem, XEvent).Selected = e.NewValue = CheckState.Checked
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lstEvent_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lstEvent.SelectedIndexChanged
        If m_Loading Then Exit Sub
        Try
            ' Shows the selected event's sound path; errors are swallowed as in the check handler.
            txtSoundPath.Text = CType(lstEvent.SelectedItem, XEvent).Path
        Catch ex As Exception

        End Try
    End Sub

#Region " Log "

    Private Sub cmdLogLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogLocation.Click
        Dim frmFolder As FolderBrowserDialog

        ' DialogFolder is used through a local reference, and clearing that reference at the end
        ' doesn't dispose the dialog.
        frmFolder = DialogFolder

        ' Choose appropriate root folder.
        Select Case cboLogLocation.SelectedIndex
            ' The dialog starts at the folder for the current index, using the 0 to 4 scheme; for
            ' Custom it starts at the saved custom folder only if that folder exists.
            Case 2 ' Global Application Data Folder
                frmFolder.SelectedPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Case 3 ' Assembly Folder.
                frmFolder.SelectedPath = My.Application.Info.DirectoryPath
            Case 1 ' Local Application Data Folder.
                frmFolder.SelectedPath = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
            Case 0 ' Windows Temporary Folder.
                frmFolder.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Temp
            Case 4 ' Custom location.
                If Directory.Exists(My.Application.Log.DefaultFileLogWriter.CustomLocation) Then
                    frmFolder.SelectedPath = My.Application.Log.DefaultFileLogWriter.CustomLocation
                End If
        End Select

        If frmFolder.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' A path equal to one of three special folders selects that entry; any other path, the
            ' assembly folder included, selects Custom, index 4.
            Select Case frmFolder.SelectedPath
                Case My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
                    cboLogLocation.SelectedIndex = 2
                Case My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
                    cboLogLocation.SelectedIndex = 1
                Case My.Computer.FileSystem.SpecialDirectories.Temp
                    cboLogLocation.SelectedIndex = 0
                Case Else
                    cboLogLocation.SelectedIndex = 4
            End Select
            ' The text is written after the index because setting SelectedIndex fires the handler
            ' below, which overwrites txtLogLocation; this order keeps the chosen folder.
            txtLogLocation.Text = frmFolder.SelectedPath
        End If

        frmFolder = Nothing
    End Sub

    Private Sub cboLogLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLogLocation.SelectedIndexChanged
        ' The path box is editable only for Custom, index 4; every other entry shows a fixed
        ' folder.
        txtLogLocation.ReadOnly = Not cboLogLocation.SelectedIndex = 4
        ' Choose appropriate root folder.
        Select Case cboLogLocation.SelectedIndex
            Case 2 ' Global Application Data Folder
                txtLogLocation.Text = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Case 3 ' Assembly Folder.
                txtLogLocation.Text = My.Application.Info.DirectoryPath
            Case 1 ' Local Application Data Folder.
                txtLogLocation.Text = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
            Case 0 ' Windows Temporary Folder.
                txtLogLocation.Text = My.Computer.FileSystem.SpecialDirectories.Temp
            Case 4 ' Custom location.
                ' For Custom, the box shows the writer's current custom location, the value
                ' ApplyOptions last stored or its fallback.
                txtLogLocation.Text = My.Application.Log.DefaultFileLogWriter.CustomLocation
        End Select
    End Sub

#End Region

#End Region ' Event View

#Region " Error "

    ' Handling event list.
    Private Sub lvwLog_ItemActivated(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinListView.ItemActivatedEventArgs) Handles lvwLog.ItemActivated
        Dim i As UltraListViewItem
        i = e.Item
        ' Sub-item 2 holds the message; sub-item 5, the details, is added only when it is
        ' non-empty and ErrorShowDetail is on, with literal "\n" pairs turned into line breaks.
        txfDetail.Text = i.SubItems(2).Text

        If i.SubItems(5).Text <> "" And OptionData.ErrorShowDetail Then
            txfDetail.ReadOnly = False
            txfDetail.Text = i.SubItems(2).Text & i.SubItems(5).Text.Replace("\n", vbCrLf)
            ' The caret is placed right after the message text so the bold Details heading goes
            ' between message and details; ReadOnly is lifted only while the heading is inserted.
            txfDetail.EditInfo.Editor.SelectionStart = i.SubItems(2).Text.Length
            txfDetail.EditInfo.InsertValue("<br/><br/><b>Details:</b><br/>")
            txfDetail.ReadOnly = True
        End If

        i = Nothing
    End Sub

    Private Sub lvwLog_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwLog.MouseDown
        Dim i As UltraListViewItem
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right click activates and selects only the item under the pointer; a click on
            ' empty space changes nothing.
            i = lvwLog.ItemFromPoint(e.X, e.Y)
            If i Is Nothing Then Exit Sub
            i.Activate()
            lvwLog.SelectedItems.Clear()
            lvwLog.SelectedItems.Add(i)
        End If
    End Sub

#End Region ' Error Activating

#Region " Missing Value "

#End Region ' Missing Value

#Region " Tree View "

    Private Sub exbOptionsTree_ActiveItemChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles exbOptionsTree.ActiveItemChanged
        With exbOptionsListView
            .SuspendLayout()
            .Groups.CollapseAll()
            ' All groups collapse, then only the group whose key matches the tree item's key
            ' opens; layout is suspended so this shows as one change.
            .Groups(e.Item.Key).Expanded = True
            .ResumeLayout()
        End With
    End Sub

    Private Sub exbOptionsTree_ActiveItemChanging(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.CancelableItemEventArgs) Handles exbOptionsTree.ActiveItemChanging
        ' The log viewer is filled only when the Events page is entered while m_NeedPopulated is
        ' set, which keeps opening the dialog fast.
        If e.Item.Key = "Events" And m_NeedPopulated Then
            PopulateLogViewer()
        End If
        ' Customize opens the ribbon customization dialog, and cancelling the change keeps the
        ' previous page active in the tree.
        If e.Item.Key = "Customize" Then
            frmMain.tlbManager.Ribbon.ShowRibbonCustomizationDialog(RibbonCustomizationType.All)
            e.Cancel = True
        End If
    End Sub

#End Region 'Change Tree Node

#Region " Misc "

    Private Sub cmdMRUListClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMRUListClear.Click
        Dim mru As ListTool
        ' Clearing the list works on the toolbar tool directly, so the recent files disappear at
        ' once, without waiting for Apply.
        mru = CType(frmMain.tlbManager.Tools("tsbFileMRUList"), ListTool)
        mru.ListToolItems.Clear()
    End Sub

#End Region ' Misc


End Class
