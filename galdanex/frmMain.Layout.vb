' Saves and restores the main window's layout, user options, command history and per-language
' auto-correct lists. SaveLayout writes the dock manager, tabbed MDI manager, main toolbar and
' project toolbar each to its own binary file under m_UserPath, and LoadLayout reads back one of
' those four files per call. SetOptions writes window bounds, log-writer settings and every
' VST.OptionData field into HKCU subkeys under VST.VSTSubKey. GetCommandHistory fills the history
' list and the command box from the command log. LoadAutoCorrections fills the shared
' AutoCorrections array from per-language XML files in m_UserPath, and SaveAutoCorrections writes
' that array back, so it expects the load to have run first.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Configuration
Imports System.Drawing.Printing
Imports System.Resources
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinSpellChecker
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Shared

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Methods"

    'Get the layout from the binary
    Private Function LoadLayout(ByVal dl As DataLayout) As Boolean
        ' Declared outside the Try so that Catch and Finally can close whatever stream was open
        ' when a failure happened.
        Dim fsLayout As System.IO.FileStream = Nothing

        Try
            ' Each call restores a single layout kind. When its file is missing, that component
            ' keeps its current settings, except the tabbed MDI case, which applies defaults.
            Select Case (dl)
                Case DataLayout.Dock
                    If My.Computer.FileSystem.FileExists(m_UserPath & "\DockLayout.dat") Then
                        fsLayout = New IO.FileStream(m_UserPath & "\DockLayout.dat", IO.FileMode.Open)
                        ' Starts reading from the first byte so LoadFromBinary receives the whole
                        ' saved layout.
                        fsLayout.Seek(0, IO.SeekOrigin.Begin)
                        dockManager.LoadFromBinary(fsLayout)
                        fsLayout.Close()
                    End If

                Case DataLayout.TabbedMdi
                    If System.IO.File.Exists(m_UserPath & "\TabbedMdiLayout.dat") Then
                        fsLayout = New IO.FileStream(m_UserPath & "\TabbedMdiLayout.dat", IO.FileMode.Open)
                        fsLayout.Seek(0, IO.SeekOrigin.Begin)
                        tabMDIManager.LoadFromBinary(fsLayout)
                        fsLayout.Close()
                    Else
                        ' There is no saved MDI layout yet, so this sets a starting look: tabs at
                        ' most 150 wide, with ellipsis trimming for longer captions, and
                        ' borderless 3-pixel splitters. Once SaveLayout has written
                        ' TabbedMdiLayout.dat, the loaded file replaces these values.
                        With tabMDIManager
                            .TabGroupSettings.MaxTabWidth = 150
                            .TabSettings.TabAppearance.TextTrimming = TextTrimming.EllipsisCharacter
                            .SplitterBorderStyle = UIElementBorderStyle.None
                            .SplitterWidth = 3
                        End With
                    End If

                Case DataLayout.Toolbar
                    If My.Computer.FileSystem.FileExists(m_UserPath & "\ToolbarLayout.dat") Then
                        fsLayout = New IO.FileStream(m_UserPath & "\ToolbarLayout.dat", IO.FileMode.Open)
                        fsLayout.Seek(0, IO.SeekOrigin.Begin)
                        tlbManager.LoadFromBinary(fsLayout)
                        fsLayout.Close()
                    End If

                Case DataLayout.Project
                    If My.Computer.FileSystem.FileExists(m_UserPath & "\ProjectLayout.dat") Then
                        fsLayout = New IO.FileStream(m_UserPath & "\ProjectLayout.dat", IO.FileMode.Open)
                        fsLayout.Seek(0, IO.SeekOrigin.Begin)
                        tlbProject.LoadFromBinary(fsLayout)
                        fsLayout.Close()
                    End If
            End Select
        Catch ex As Exception
            ' A failure while reading any one layout, such as an unreadable or incompatible
            ' binary, ends up here.
            VST.WriteLogMessages(ex, TraceEventType.Error, "GaldaNex try to reset all layout", True, VST.CommonSound.newerror, True)
            'try again to solve
            If fsLayout IsNot Nothing Then fsLayout.Close()
            ' All four layout files are deleted, not only the one that failed, so after a restart
            ' every component starts from its defaults.
            If My.Computer.FileSystem.FileExists(m_UserPath & "\DockLayout.dat") Then
                My.Computer.FileSystem.DeleteFile(m_UserPath & "\DockLayout.dat")
            End If
            If My.Computer.FileSystem.FileExists(m_UserPath & "\TabbedMdiLayout.dat") Then
                My.Computer.FileSystem.DeleteFile(m_UserPath & "\TabbedMdiLayout.dat")
            End If
            If My.Computer.FileSystem.FileExists(m_UserPath & "\ToolbarLayout.dat") Then
                My.Computer.FileSystem.DeleteFile(m_UserPath & "\ToolbarLayout.dat")
            End If
            If My.Computer.FileSystem.FileExists(m_UserPath & "\ProjectLayout.dat") Then
                My.Computer.FileSystem.DeleteFile(m_UserPath & "\ProjectLayout.dat")
            End If
            ' After the message, End stops the program, so a caller never gets a return value from
            ' this path.
            MsgBox("Fatal error! Please restart GaldaNex", MsgBoxStyle.Critical)
            End
        Finally
            ' On the success path the stream is already closed, and calling Close again on a
            ' FileStream has no effect.
            If fsLayout IsNot Nothing Then fsLayout.Close()
        End Try

        ' Every return that actually happens reports True, including when the layout file is
        ' missing.
        Return (True)
    End Function

    'Store the current options in the registry
    Private Function SetOptions() As Boolean

        'General settings
        With Registry.CurrentUser.CreateSubKey(VST.VSTSubKey & "\General")
            ' WindowState is stored as its integer value (a DWORD). Location and Size are stored
            ' whatever the state is.
            .SetValue("WindowState", CInt(Me.WindowState))
            .SetValue("Location.X", Me.Location.X)
            .SetValue("Location.Y", Me.Location.Y)
            .SetValue("Size.W", Me.Size.Width)
            .SetValue("Size.H", Me.Size.Height)
            .Close()
        End With

        'Logging
        With Registry.CurrentUser.CreateSubKey(VST.VSTSubKey & "\Logging")
            .SetValue("BaseFileName", My.Application.Log.DefaultFileLogWriter.BaseFileName)
            .SetValue("Location", CInt(My.Application.Log.DefaultFileLogWriter.Location))
            .SetValue("CustomLocation", My.Application.Log.DefaultFileLogWriter.CustomLocation)
            ' MaxFileSize is in bytes, and dividing by 1024 gives kilobytes; for example,
            ' 5,242,880 becomes 5120. The `/` operator yields a Double, and SetValue stores
            ' non-Integer values as strings, so this ends up as the text "5120".
            .SetValue("MaxFileSize", My.Application.Log.DefaultFileLogWriter.MaxFileSize / 1024)
            .SetValue("AutoFlush", My.Application.Log.DefaultFileLogWriter.AutoFlush)
            .SetValue("LogFileCreationSchedule", CInt(My.Application.Log.DefaultFileLogWriter.LogFileCreationSchedule))
            .Close()
        End With

        ' The same six fields are stored for the command-history log writer, with the same
        ' kilobyte conversion.
        With Registry.CurrentUser.CreateSubKey(VST.VSTSubKey & "\History")
            .SetValue("BaseFileName", VST.VSTRLogCommand.DefaultFileLogWriter.BaseFileName)
            .SetValue("Location", CInt(VST.VSTRLogCommand.DefaultFileLogWriter.Location))
            .SetValue("CustomLocation", VST.VSTRLogCommand.DefaultFileLogWriter.CustomLocation)
            .SetValue("MaxFileSize", VST.VSTRLogCommand.DefaultFileLogWriter.MaxFileSize / 1024)
            .SetValue("AutoFlush", VST.VSTRLogCommand.DefaultFileLogWriter.AutoFlush)
            .SetValue("LogFileCreationSchedule", CInt(VST.VSTRLogCommand.DefaultFileLogWriter.LogFileCreationSchedule))
            .Close()
        End With

        'General settings
        With Registry.CurrentUser.CreateSubKey(VST.VSTSubKey & "\Settings")
            ' Boolean options go through SetValue's type inference and are stored as the strings
            ' "True"/"False". Values passed through CInt are stored as DWORDs.
            .SetValue("ShowHorizontalGridLine", VST.OptionData.ShowHorizontalGridLine)
            .SetValue("ShowVerticalGridLine", VST.OptionData.ShowVerticalGridLine)
            .SetValue("ShowAlternatingRow", VST.OptionData.ShowAlternatingRow)
            .SetValue("ShowRowSelector", VST.OptionData.ShowRowSelector)
            .SetValue("AutoAddColumn", VST.OptionData.AutoAddColumn)
            .SetValue("AutoAddRow", VST.OptionData.AutoAddRow)
            .SetValue("Starting", CInt(VST.OptionData.Starting))
            .SetValue("ErrorListShow", VST.OptionData.ErrorListShow)
            .SetValue("ErrorShowDetail", VST.OptionData.ErrorShowDetail)
            .SetValue("NumericFormat", VST.OptionData.NumericFormat)
            .SetValue("StringMissingValue", VST.OptionData.StringMissingValue)
            .SetValue("RStringMissingValue", VST.OptionData.RStringMissingValue)
            .SetValue("ViewRightPane", VST.OptionData.ViewRightPane)
            .SetValue("ReportHeaderShow", VST.OptionData.ReportHeaderShow)

            .SetValue("AdvancedColumnAutoComplete", CInt(VST.OptionData.AdvancedColumnAutoComplete))
            .SetValue("InsertPageBreak", VST.OptionData.InsertPageBreak)
            .SetValue("AdvancedPreserveUnformattedData", VST.OptionData.AdvancedPreserveUnformattedData)
            .SetValue("AdvancedIndexFactor", VST.OptionData.AdvancedIndexFactor)
            .SetValue("PinFormattedData", VST.OptionData.PinFormattedData)

            'dialog settings
            .SetValue("TrackChartMouse", VST.OptionData.TrackChartMouse)
            .SetValue("ShowChartMousePointerCross", VST.OptionData.ShowChartMousePointerCross)
            .SetValue("MRUListRecord", VST.OptionData.MRUListRecord)
            .SetValue("MaxGroupVariables", VST.OptionData.MaxGroupVariables)
            .SetValue("DecimalPLaces", VST.OptionData.DecimalPLaces)
            .SetValue("MaxUniqueValues", VST.OptionData.MaxUniqueValues)
            .SetValue("MaxLineCount", VST.OptionData.MaxLineCount)

            ' data editor
            .SetValue("MoveSelectionAfterValidation", VST.OptionData.MoveSelectionAfterValidation)
            .SetValue("EnterAction", CInt(VST.OptionData.EnterAction))
            .SetValue("SoftwareChecking", VST.OptionData.SoftwareChecking)
            .SetValue("AutoAdvance", VST.OptionData.AutoAdvance)
            .SetValue("ValidationRequired", VST.OptionData.ValidationRequired)
            .SetValue("ValidationList", VST.OptionData.ValidationList)
            .SetValue("ValidationUnique", VST.OptionData.ValidationUnique)
            .SetValue("ValidationAutoComplet", VST.OptionData.ValidationAutoComplet)
            .SetValue("ValidationDisallow", VST.OptionData.ValidationDisallow)
            .SetValue("ValidationAutoAdd", VST.OptionData.ValidationAutoAdd)

            .SetValue("TabbedMdi", VST.OptionData.TabbedMdi)
            .SetValue("TipOfDay", VST.OptionData.TipOfDay)

            'Text Import
            .SetValue("TextImportVariableDelimiter", VST.OptionData.TextImportVariableDelimiter)
            .SetValue("TextImportIncludeHeaders", CInt(VST.OptionData.TextImportIncludeHeaders))
            .SetValue("TextImportCaseDelimiter", VST.OptionData.TextImportCaseDelimiter)
            ' With RegistryValueKind.DWord, SetValue throws unless the value converts to a 32-bit
            ' integer. SetOptions has no handler, so such an exception reaches its caller.
            .SetValue("TextImportEncoding", Encoding2Text(VST.OptionData.TextImportEncoding), RegistryValueKind.DWord)

            'Text Export
            .SetValue("TextExportVariableDelimiter", VST.OptionData.TextExportVariableDelimiter)
            .SetValue("TextExportIncludeHeaders", CInt(VST.OptionData.TextExportIncludeHeaders))
            .SetValue("TextExportCaseDelimiter", VST.OptionData.TextExportCaseDelimiter)
            .SetValue("TextExportFileFlags", CInt(VST.OptionData.TextExportFileFlags))

            ' Command issuer
            .SetValue("CMDForeColor", VST.OptionData.CMDForeColor.ToArgb)
            .SetValue("CMDBackColor", VST.OptionData.CMDBackColor.ToArgb)
            .SetValue("CMDPromptString", VST.OptionData.CMDPromptString)
            .SetValue("CMDFontName", VST.OptionData.CMDFont.Name)
            .SetValue("CMDFontSize", VST.OptionData.CMDFont.Size)
            .SetValue("CMDFontStyle", CInt(VST.OptionData.CMDFont.Style))

            'R Integration
            .SetValue("REcho", VST.OptionData.REcho)
            .SetValue("RMaxDeparseLength", VST.OptionData.RMaxDeparseLength)
            .Close()
        End With

        ' spelling and auto correct
        With Registry.CurrentUser.CreateSubKey(VST.VSTSubKey & "\Spelling")
            ' spell checking
            .SetValue("AllowCapitalizedWords", VST.OptionData.SpellAllowCapitalizedWords)
            .SetValue("AllowCaseInsensitiveSuggestions", VST.OptionData.SpellAllowCaseInsensitiveSuggestions)
            .SetValue("AllowWordsWithDigits", VST.OptionData.SpellAllowWordsWithDigits)
            .SetValue("AllowMixedCase", VST.OptionData.SpellAllowMixedCase)
            .SetValue("AllowXml", VST.OptionData.SpellAllowXml)
            .SetValue("CheckCompoundWords", VST.OptionData.SpellCheckCompoundWords)
            .SetValue("CheckHyphenatedText", VST.OptionData.SpellCheckHyphenatedText)
            .SetValue("SeparateHyphenWords", VST.OptionData.SpellSeparateHyphenWords)
            .SetValue("SuggestSplitWords", VST.OptionData.SpellSuggestSplitWords)
            .SetValue("IncludeUserDictionaryInSuggestions", VST.OptionData.SpellIncludeUserDictionaryInSuggestions)
            .SetValue("ConsiderationRange", VST.OptionData.SpellConsiderationRange)
            .SetValue("SplitWordThreshold", VST.OptionData.SpellSplitWordThreshold)
            .SetValue("SuggestionMethod", VST.OptionData.SpellSuggestionMethod)
            .Close()
        End With

        ' sounds
        With Registry.CurrentUser.CreateSubKey(VST.VSTSubKey & "\Sounds")
            'sound configuration
            .SetValue("AudioAutoLevel", VST.OptionData.Events(VST.CommonSound.autolevel).Path)
            .SetValue("SoundAutoLevel", VST.OptionData.Events(VST.CommonSound.autolevel).Selected)
            .SetValue("AudioBadLevel", VST.OptionData.Events(VST.CommonSound.badlevel).Path)
            .SetValue("SoundBadLevel", VST.OptionData.Events(VST.CommonSound.badlevel).Selected)
            .SetValue("AudioNewError", VST.OptionData.Events(VST.CommonSound.newerror).Path)
            .SetValue("SoundNewError", VST.OptionData.Events(VST.CommonSound.newerror).Selected)
            .SetValue("AudioNewLine", VST.OptionData.Events(VST.CommonSound.newline).Path)
            .SetValue("SoundNewLine", VST.OptionData.Events(VST.CommonSound.newline).Selected)
            .SetValue("AudioNewPage", VST.OptionData.Events(VST.CommonSound.newpage).Path)
            .SetValue("SoundNewPage", VST.OptionData.Events(VST.CommonSound.newpage).Selected)
            .SetValue("AudioNewReport", VST.OptionData.Events(VST.CommonSound.newreport).Path)
            .SetValue("SoundNewReport", VST.OptionData.Events(VST.CommonSound.newreport).Selected)
            .SetValue("AudioProtect", VST.OptionData.Events(VST.CommonSound.protect).Path)
            .SetValue("SoundProtect", VST.OptionData.Events(VST.CommonSound.protect).Selected)
            .SetValue("AudioRequired", VST.OptionData.Events(VST.CommonSound.required).Path)
            .SetValue("SoundRequired", VST.OptionData.Events(VST.CommonSound.required).Selected)
            .SetValue("AudioDuplicated", VST.OptionData.Events(VST.CommonSound.duplicated).Path)
            .SetValue("SoundDuplicated", VST.OptionData.Events(VST.CommonSound.duplicated).Selected)
            .SetValue("AudioUnlisted", VST.OptionData.Events(VST.CommonSound.unlisted).Path)
            .SetValue("SoundUnlisted", VST.OptionData.Events(VST.CommonSound.unlisted).Selected)
            .SetValue("AudioInvalidCellValue", VST.OptionData.Events(VST.CommonSound.InvalidCellValue).Path)
            .SetValue("SoundInvalidCellValue", VST.OptionData.Events(VST.CommonSound.InvalidCellValue).Selected)
            .Close()
        End With

        ' project
        With Registry.CurrentUser.CreateSubKey(VST.VSTSubKey & "\Project")
            ' Each list-view column writes four values named after its Key plus a suffix, for
            ' example "<Key>_Width" and "<Key>_Sorting". The enum and Boolean values are cast to
            ' integers.
            For Each column As UltraListViewSubItemColumn In lvwProject.SubItemColumns
                .SetValue(column.Key & "_Width", column.Width)
                .SetValue(column.Key & "_VisibleInDetailsView", CInt(column.VisibleInDetailsView))
                .SetValue(column.Key & "_VisiblePositionInDetailsView", column.VisiblePositionInDetailsView)
                .SetValue(column.Key & "_Sorting", CInt(column.Sorting))
            Next
            ' The list view's display mode is kept under Project alongside the column values.
            .SetValue("ViewIcon", CInt(lvwProject.View))
            .Close()
        End With

        ' This always returns True; a registry failure escapes as an exception instead of
        ' returning False.
        Return (True)

    End Function

    Private Function GetCommandHistory() As Boolean
        ' GetTempFileName creates an empty file, so if no log has been written yet the loop below
        ' reads nothing and the history stays empty.
        Dim sTmpFile As String = My.Computer.FileSystem.GetTempFileName()
        Dim sTmp() As String
        Dim logStream As System.IO.StreamReader = Nothing

        Me.Cursor = Cursors.WaitCursor

        Try
            ' Mono's FullLogFileName only names the log (.NET's opens, and so creates, it): no file yet is no history.
            If My.Computer.FileSystem.FileExists(VST.VSTRLogCommand.DefaultFileLogWriter.FullLogFileName) Then My.Computer.FileSystem.CopyFile(VST.VSTRLogCommand.DefaultFileLogWriter.FullLogFileName, sTmpFile, True)
            ' The program reads a copy of the log rather than the live file that the log writer
            ' may still hold open.
            logStream = System.IO.File.OpenText(sTmpFile)
            Dim item As ListViewItem
            Do While logStream.Peek() >= 0
                ' Log lines are tab-separated, and field index 3 is taken as the command. A line
                ' with fewer than four fields throws, and the Catch then returns False, keeping
                ' the items already added.
                sTmp = Split(logStream.ReadLine(), vbTab)
                item = lvwCommandHistory.Items.Add(sTmp(3))
                ' Calling EnsureVisible on each item leaves the list scrolled to the last command
                ' that was read.
                item.EnsureVisible()
                ' The same command text also goes into the command box's own history, so it can be
                ' recalled there.
                txtCommand.AddCommandHistory(sTmp(3))
            Loop
            logStream.Close()

            Return True
        Catch ex As Exception
            ' A read or parse failure is reported and the method returns False; the Finally block
            ' still cleans up.
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            If logStream IsNot Nothing Then logStream.Close()
            ' The temporary copy is removed whether or not parsing succeeded.
            If My.Computer.FileSystem.FileExists(sTmpFile) Then My.Computer.FileSystem.DeleteFile(sTmpFile)
        End Try
    End Function

    'Saves the current layout to the user's options
    Private Sub SaveLayout()

        Dim fsLayout As System.IO.FileStream = Nothing

        Try
            'save layout of the main form
            fsLayout = New IO.FileStream(m_UserPath & "\ToolbarLayout.dat", IO.FileMode.Create)
            fsLayout.Seek(0, IO.SeekOrigin.Begin)
            tlbManager.SaveAsBinary(fsLayout, True)
            fsLayout.Close()

            ' save layout of the project form
            fsLayout = New IO.FileStream(m_UserPath & "\ProjectLayout.dat", IO.FileMode.Create)
            fsLayout.Seek(0, IO.SeekOrigin.Begin)
            tlbProject.SaveAsBinary(fsLayout, True)
            fsLayout.Close()

            'save layout of MDI form
            fsLayout = New IO.FileStream(m_UserPath & "\TabbedMdiLayout.dat", IO.FileMode.Create)
            fsLayout.Seek(0, IO.SeekOrigin.Begin)
            tabMDIManager.SaveAsBinary(fsLayout)
            fsLayout.Close()

            ' save layout of dock manager
            fsLayout = New IO.FileStream(m_UserPath & "\DockLayout.dat", IO.FileMode.Create)
            fsLayout.Seek(0, IO.SeekOrigin.Begin)
            dockManager.SaveAsBinary(fsLayout)
            fsLayout.Close()
        Catch ex As Exception
            ' A failure stops the remaining saves, while files already written stay on disk.
            ' LoadLayout reads each file independently, so a partial set still loads.
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            If fsLayout IsNot Nothing Then fsLayout.Close()
        End Try

    End Sub

    Private Function LoadAutoCorrections() As Boolean
        Dim dtCorrect As DataTable
        Dim drNewRow As DataRow
        Dim index As Integer
        Dim LangName As String
        Dim UserFilePath As String
        Dim UserParentPath As String
        Dim xmlDoc As Xml.XmlDocument

        Try
            ' ReDim takes an upper bound, so the array gets Length+1 slots. Enum values are used
            ' directly as indices, so every LanguageType value must lie between 0 and that count.
            ReDim AutoCorrections([Enum].GetValues(GetType(LanguageType)).Length)
            ' Option Strict Off lets each enum value convert implicitly to the Integer loop
            ' variable.
            For Each index In [Enum].GetValues(GetType(LanguageType))
                AutoCorrections(index) = New SortedDictionary(Of String, String)
                LangName = [Enum].GetName(GetType(LanguageType), index)
                ' The file name is built from the member name, giving
                ' m_UserPath\AutoCorrect-<name>.xml.
                UserFilePath = m_UserPath & "\" & "AutoCorrect-" & LangName & ".xml"
                If Not My.Computer.FileSystem.FileExists(UserFilePath) Then
                    ' load resource file here
                    xmlDoc = New Xml.XmlDocument
                    Try
                        ' The program looks up a lowercased, language-specific resource first. If
                        ' GetString returns Nothing, If() falls back to the generic
                        ' auto.correct.xml, and a MissingManifestResourceException falls back to
                        ' the same generic resource.
                        xmlDoc.LoadXml(If(XVST.mainres.GetString("auto.correct." & LangName.ToLower & ".xml"), XVST.mainres.GetString("auto.correct.xml")))
                    Catch ex As MissingManifestResourceException
                        xmlDoc.LoadXml(XVST.mainres.GetString("auto.correct.xml"))
                    End Try
                    UserParentPath = My.Computer.FileSystem.GetParentPath(UserFilePath)
                    If Not My.Computer.FileSystem.DirectoryExists(UserParentPath) Then
                        ' The user folder is created if needed so that Save below does not fail on
                        ' a missing directory.
                        My.Computer.FileSystem.CreateDirectory(UserParentPath)
                    End If
                    ' The chosen resource is seeded into the user file, so from then on both
                    ' loading and SaveAutoCorrections work on that copy.
                    xmlDoc.Save(UserFilePath)
                End If
                dtCorrect = New DataTable()
                ' Every row must provide ErrorToBeCorrected and Correction. Otherwise Item()
                ' throws and the Catch skips all later languages.
                dtCorrect.ReadXml(UserFilePath)
                For Each drNewRow In dtCorrect.Rows
                    ' The first occurrence of a key wins. The SortedDictionary uses the default
                    ' string comparer, so keys differing only in case are stored as separate
                    ' entries.
                    If AutoCorrections(index).ContainsKey(drNewRow.Item("ErrorToBeCorrected").ToString) Then
                        ' duplicate keys are skipped
                    Else
                        AutoCorrections(index).Add(drNewRow.Item("ErrorToBeCorrected").ToString, drNewRow.Item("Correction").ToString)
                    End If
                Next
            Next
            Return (True)
        Catch ex As Exception
            ' After a failure the array is only partly filled: earlier languages are complete, the
            ' current one is partial, and later slots stay Nothing.
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return (False)
        End Try
    End Function

    Private Sub SaveAutoCorrections()
        Dim dtRaw As DataTable
        Dim dtRow As DataRow
        Dim dtColumn As DataColumn
        Dim index As Integer
        Dim LangName As String
        Dim key As String
        Dim UserFilePath As String

        Try
            ' The languages are walked in the same order and with the same file names as
            ' LoadAutoCorrections, so each file round-trips to its own array slot.
            For Each index In [Enum].GetValues(GetType(LanguageType))
                LangName = [Enum].GetName(GetType(LanguageType), index)
                UserFilePath = m_UserPath & "\" & "AutoCorrect-" & LangName & ".xml"

                ' The table name becomes the XML element name of each row in the written file.
                dtRaw = New DataTable("AutoCorrection")

                dtColumn = New DataColumn
                dtColumn.ColumnName = "ErrorToBeCorrected"
                dtColumn.DataType = System.Type.GetType("System.String")
                ' The unique constraint mirrors the dictionary's unique keys. ReadOnly only blocks
                ' edits after a row is attached, so the assignments before Rows.Add still succeed.
                dtColumn.Unique = True
                dtColumn.ReadOnly = True
                dtRaw.Columns.Add(dtColumn)

                dtColumn = New DataColumn
                dtColumn.ColumnName = "Correction"
                dtColumn.DataType = System.Type.GetType("System.String")
                dtColumn.Unique = False
                dtColumn.ReadOnly = True
                dtRaw.Columns.Add(dtColumn)

                ' Keys come out in SortedDictionary order, so rows are written sorted. An empty
                ' dictionary writes a file with the schema and no rows.
                For Each key In AutoCorrections(index).Keys
                    dtRow = dtRaw.NewRow()
                    dtRow.Item("ErrorToBeCorrected") = key
                    dtRow.Item("Correction") = AutoCorrections(index)(key).ToString
                    dtRaw.Rows.Add(dtRow)
                Next

                ' WriteSchema embeds the column definitions so that ReadXml in LoadAutoCorrections
                ' rebuilds the same table. This overwrites the previous user file.
                dtRaw.WriteXml(UserFilePath, System.Data.XmlWriteMode.WriteSchema)
            Next

        Catch ex As Exception
            ' An exception stops the loop, leaving files for earlier languages written and later
            ' ones unchanged.
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        End Try
    End Sub

#End Region

End Class
