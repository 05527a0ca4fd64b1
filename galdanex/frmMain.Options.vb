' Restores the user's saved settings from the current user's registry hive into OptionData, the
' main window bounds, the project list view columns and StatsSettings. It also converts between
' the TextEncoding enum and Encoding objects, adds open documents to the project tree, and shows
' or hides ribbon contextual tab groups for the active MDI child. GetOptions opens one subkey
' under VSTSubKey at a time, reads every value with a fallback default, and closes the key before
' opening the next. Its Finally block closes whichever key a failed read left open. TreeAddRoot
' expects tvwProject to already hold a root node keyed by each document class name, and expects
' each form's Tag to carry its VSTData. UpdateContextualTab reads mScriptTab but never assigns it.
Imports C1.Win.C1Chart
Imports CenterSpace.NMath.Matrix
Imports CenterSpace.NMath.Stats
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Microsoft.Win32
Imports System.IO
Imports UILibrary
Imports GaldaNex.VST

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Options "

    ''' <summary>
    ''' Returns True once every subkey has been read, or False after logging the first exception.
    ''' Values applied before a failing read stay applied, and later ones keep whatever OptionData
    ''' held before.
    ''' </summary>
    Private Function GetOptions() As Boolean
        ' Default bounds sit 5% in from the left and 10% down from the top, and cover 90% by 80%
        ' of the screen. For a 1920x1080 screen that gives location (96,108) and size 1728x864,
        ' which leaves equal margins on both sides.
        Dim VSTDefaultLocation As New Point(My.Computer.Screen.Bounds.Width * 0.05, My.Computer.Screen.Bounds.Height * 0.1)
        Dim VSTDefaultSize As New Size(My.Computer.Screen.Bounds.Width * 0.9, My.Computer.Screen.Bounds.Height * 0.8)

        ' K serves the General, Spelling, Settings and Sounds subkeys in turn, and A serves
        ' Project. Each is set to Nothing after a normal Close, so the Finally block only closes a
        ' key that an exception left open.
        Dim K As RegistryKey = Nothing
        Dim A As RegistryKey = Nothing
        Try
            'general
            K = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\General")
            Dim State As FormWindowState = CType(K.GetValue("WindowState", FormWindowState.Normal), FormWindowState)
            Dim tmpLocation As New Point(CType(K.GetValue("Location.X", VSTDefaultLocation.X), Integer), CType(K.GetValue("Location.Y", VSTDefaultLocation.Y), Integer))
            Dim tmpSize As New Size(CType(K.GetValue("Size.W", VSTDefaultSize.Width), Integer), CType(K.GetValue("Size.H", VSTDefaultSize.Height), Integer))
            K.Close()
            K = Nothing

            ' Only a saved Normal state restores the saved bounds. Maximized puts the default
            ' bounds in place before maximizing, so the restore button returns to them. Minimized
            ' opens at the default bounds in the normal state rather than minimized.
            Select Case State
                Case FormWindowState.Maximized
                    Location = VSTDefaultLocation
                    Size = VSTDefaultSize
                    WindowState = FormWindowState.Maximized
                Case FormWindowState.Minimized
                    Location = VSTDefaultLocation
                    Size = VSTDefaultSize
                Case Else
                    Location = tmpLocation
                    Size = tmpSize
            End Select

            If State = FormWindowState.Normal Then	'if min and max noting when save
            End If

            'checking spelling
            K = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\Spelling")
            OptionData.SpellAllowCapitalizedWords = CType(K.GetValue("AllowCapitalizedWords", False), Boolean)
            OptionData.SpellAllowCaseInsensitiveSuggestions = CType(K.GetValue("AllowCaseInsensitiveSuggestions", True), Boolean)
            OptionData.SpellAllowWordsWithDigits = CType(K.GetValue("AllowWordsWithDigits", False), Boolean)
            OptionData.SpellAllowMixedCase = CType(K.GetValue("AllowMixedCase", False), Boolean)
            OptionData.SpellAllowXml = CType(K.GetValue("AllowXml", True), Boolean)

            OptionData.SpellCheckCompoundWords = CType(K.GetValue("CheckCompoundWords", False), Boolean)
            OptionData.SpellCheckHyphenatedText = CType(K.GetValue("CheckHyphenatedText", True), Boolean)
            OptionData.SpellSeparateHyphenWords = CType(K.GetValue("SeparateHyphenWords", False), Boolean)

            OptionData.SpellSuggestSplitWords = CType(K.GetValue("SuggestSplitWords", True), Boolean)
            OptionData.SpellIncludeUserDictionaryInSuggestions = CType(K.GetValue("IncludeUserDictionaryInSuggestions", True), Boolean)

            OptionData.SpellConsiderationRange = CType(K.GetValue("ConsiderationRange", 80), Integer)

            OptionData.SpellSplitWordThreshold = CType(K.GetValue("SplitWordThreshold", 2), Integer)
            OptionData.SpellSuggestionMethod = CType(K.GetValue("SuggestionMethod", 0), Integer)
            K.Close()
            K = Nothing

            ' Only 0 and 1 are accepted as suggestion methods. A stored 5, for example, falls back
            ' to 0.
            If OptionData.SpellSuggestionMethod <> 0 AndAlso OptionData.SpellSuggestionMethod <> 1 Then
                OptionData.SpellSuggestionMethod = 0
            End If

            'settings
            K = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\Settings")
            OptionData.ShowHorizontalGridLine = CType(K.GetValue("ShowHorizontalGridLine", True), Boolean)
            OptionData.ShowVerticalGridLine = CType(K.GetValue("ShowVerticalGridLine", True), Boolean)
            OptionData.ShowAlternatingRow = CType(K.GetValue("ShowAlternatingRow", True), Boolean)
            OptionData.ShowRowSelector = CType(K.GetValue("ShowRowSelector", True), Boolean)

            OptionData.AutoAddColumn = CType(K.GetValue("AutoAddColumn", False), Boolean)
            OptionData.AutoAddRow = CType(K.GetValue("AutoAddRow", False), Boolean)
            OptionData.Starting = CType(K.GetValue("Starting", Starting.NewEmptyDataBook), Starting)
            OptionData.ErrorListShow = CType(K.GetValue("ErrorListShow", True), Boolean)
            OptionData.ErrorShowDetail = CType(K.GetValue("ErrorShowDetail", False), Boolean)

            OptionData.NumericFormat = ValidNumericFormat(CType(K.GetValue("NumericFormat", "F4"), String))
            ' The default text comes from the resource label. A value stored blank would bypass
            ' that default, which is why the check after the key is closed re-applies it.
            OptionData.StringMissingValue = K.GetValue("StringMissingValue", XVST.mainres.GetString("missing.label")).ToString()
            OptionData.RStringMissingValue = K.GetValue("RStringMissingValue", "").ToString

            OptionData.ViewRightPane = CType(K.GetValue("ViewRightPane", True), Boolean)

            OptionData.ReportHeaderShow = CType(K.GetValue("ReportHeaderShow", False), Boolean)

            OptionData.AdvancedColumnAutoComplete = CType(K.GetValue("AdvancedColumnAutoComplete", Infragistics.Win.AutoCompleteMode.Default), Infragistics.Win.AutoCompleteMode)

            OptionData.InsertPageBreak = CType(K.GetValue("InsertPageBreak", False), Boolean)

            OptionData.AdvancedPreserveUnformattedData = CType(K.GetValue("AdvancedPreserveUnformattedData", False), Boolean)
            OptionData.AdvancedIndexFactor = CType(K.GetValue("AdvancedIndexFactor", True), Boolean)
            OptionData.PinFormattedData = CType(K.GetValue("PinFormattedData", True), Boolean)

            OptionData.TrackChartMouse = CType(K.GetValue("TrackChartMouse", True), Boolean)
            OptionData.ShowChartMousePointerCross = CType(K.GetValue("ShowChartMousePointerCross", True), Boolean)

            OptionData.MRUListRecord = Math.Max(CType(K.GetValue("MRUListRecord", 28), Integer), 28) 'minimum for R2 functions count

            ' Math.Max enforces a floor rather than a cap. A stored 2 becomes 4, and a stored 10
            ' stays 10. The same pattern floors MRUListRecord at 28, MaxUniqueValues at 32 and
            ' MaxLineCount at 1, so a stored 0 or negative line count becomes 1. DecimalPLaces has
            ' no floor.
            OptionData.MaxGroupVariables = Math.Max(CType(K.GetValue("MaxGroupVariables", 4), Integer), 4)
            OptionData.DecimalPLaces = CType(K.GetValue("DecimalPLaces", 3), Integer)

            OptionData.MaxUniqueValues = Math.Max(CType(K.GetValue("MaxUniqueValues", 32), Integer), 32)
            OptionData.MaxLineCount = Math.Max(CType(K.GetValue("MaxLineCount", 50), Integer), 1)

            OptionData.MoveSelectionAfterValidation = CType(K.GetValue("MoveSelectionAfterValidation", True), Boolean)

            OptionData.EnterAction = CType(K.GetValue("EnterAction", CommonAction.DataBookAction.MoveToNextRowWrap), CommonAction.DataBookAction)

            OptionData.SoftwareChecking = CType(K.GetValue("SoftwareChecking", True), Boolean)
            OptionData.AutoAdvance = CType(K.GetValue("AutoAdvance", True), Boolean)
            OptionData.ValidationRequired = CType(K.GetValue("ValidationRequired", True), Boolean)
            OptionData.ValidationList = CType(K.GetValue("ValidationList", True), Boolean)
            OptionData.ValidationUnique = CType(K.GetValue("ValidationUnique", True), Boolean)
            OptionData.ValidationAutoComplet = CType(K.GetValue("ValidationAutoComplet", True), Boolean)
            OptionData.ValidationDisallow = CType(K.GetValue("ValidationDisallow", True), Boolean)
            OptionData.ValidationAutoAdd = CType(K.GetValue("ValidationAutoAdd", True), Boolean)

            OptionData.TabbedMdi = CType(K.GetValue("TabbedMdi", True), Boolean)
            OptionData.TipOfDay = CType(K.GetValue("TipOfDay", 1), Integer)

            ' VB string literals have no escape sequences, so this default is the two characters
            ' backslash and t. The case delimiter defaults below use ControlChars.NewLine, which
            ' is a carriage return followed by a line feed.
            OptionData.TextImportVariableDelimiter = CType(K.GetValue("TextImportVariableDelimiter", "\t"), String)
            OptionData.TextImportIncludeHeaders = CType(K.GetValue("TextImportIncludeHeaders", IncludeHeaders.ColumnHeadersCustomOnly), IncludeHeaders)
            OptionData.TextImportCaseDelimiter = CType(K.GetValue("TextImportCaseDelimiter", ControlChars.NewLine), String)
            ' The raw registry object goes to Text2Encoding. The default TextEncoding.None falls
            ' to its Case Else and yields Encoding.Default.
            OptionData.TextImportEncoding = Text2Encoding(K.GetValue("TextImportEncoding", TextEncoding.None))

            OptionData.TextExportVariableDelimiter = CType(K.GetValue("TextExportVariableDelimiter", "\t"), String)
            OptionData.TextExportIncludeHeaders = CType(K.GetValue("TextExportIncludeHeaders", IncludeHeaders.BothCustomOnly), IncludeHeaders)
            OptionData.TextExportCaseDelimiter = CType(K.GetValue("TextExportCaseDelimiter", ControlChars.NewLine), String)
            OptionData.TextExportFileFlags = CType(K.GetValue("TextExportFileFlags", TextFileFlags.None), TextFileFlags)

            ' Colors are stored as packed ARGB integers, so Color.FromArgb rebuilds the exact
            ' color, including alpha.
            OptionData.CMDForeColor = Color.FromArgb(CType(K.GetValue("CMDForeColor", Color.Black.ToArgb), Integer))
            OptionData.CMDBackColor = Color.FromArgb(CType(K.GetValue("CMDBackColor", Color.White.ToArgb), Integer))
            OptionData.CMDPromptString = CType(K.GetValue("CMDPromptString", "> "), String)
            ' The font is assembled from three separate values: name, size and style. The size is
            ' converted from the stored number to Single.
            OptionData.CMDFont = New Font(CType(K.GetValue("CMDFontName", "Courier New"), String), CType(K.GetValue("CMDFontSize", 10), Single), CType(K.GetValue("CMDFontStyle", FontStyle.Regular), FontStyle))

            OptionData.REcho = CType(K.GetValue("REcho", True), Boolean)
            OptionData.RMaxDeparseLength = CType(K.GetValue("RMaxDeparseLength", 192), Integer)

            K.Close()
            K = Nothing

            ' Trim catches values made only of spaces as well as empty ones, replacing them with
            ' the resource label.
            If OptionData.StringMissingValue.Trim() = "" Then
                OptionData.StringMissingValue = XVST.mainres.GetString("missing.label")
            End If

            ' StatsSettings is copied only after the blank-value correction above, so it sees the
            ' same missing-value text as OptionData.
            StatsSettings.NumericFormat = OptionData.NumericFormat			'for NMathStats
            StatsSettings.StringMissingValue = OptionData.StringMissingValue	'for NMathStats

            'sounds
            OptionData.Events.Clear()
            K = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\Sounds")
            ' Each XEvent takes the stored audio path (empty by default), its sound identifier and
            ' an enabled flag. The error and validation events default to enabled, while the
            ' level, page, report and protect events default to disabled.
            OptionData.Events.Add(CommonSound.autolevel, New XEvent(K.GetValue("AudioAutoLevel", "").ToString(), CommonSound.autolevel, CType(K.GetValue("SoundAutoLevel", False), Boolean)))
            OptionData.Events.Add(CommonSound.badlevel, New XEvent(K.GetValue("AudioBadLevel", "").ToString(), CommonSound.badlevel, CType(K.GetValue("SoundBadLevel", False), Boolean)))
            OptionData.Events.Add(CommonSound.newerror, New XEvent(K.GetValue("AudioNewError", "").ToString(), CommonSound.newerror, CType(K.GetValue("SoundNewError", True), Boolean)))
            OptionData.Events.Add(CommonSound.newline, New XEvent(K.GetValue("AudioNewLine", "").ToString(), CommonSound.newline, CType(K.GetValue("SoundNewLine", True), Boolean)))
            OptionData.Events.Add(CommonSound.newpage, New XEvent(K.GetValue("AudioNewPage", "").ToString(), CommonSound.newpage, CType(K.GetValue("SoundNewPage", False), Boolean)))
            OptionData.Events.Add(CommonSound.newreport, New XEvent(K.GetValue("AudioNewReport", "").ToString(), CommonSound.newreport, CType(K.GetValue("SoundNewReport", False), Boolean)))
            OptionData.Events.Add(CommonSound.protect, New XEvent(K.GetValue("AudioProtect", "").ToString(), CommonSound.protect, CType(K.GetValue("SoundProtect", False), Boolean)))
            OptionData.Events.Add(CommonSound.required, New XEvent(K.GetValue("AudioRequired", "").ToString(), CommonSound.required, CType(K.GetValue("SoundRequired", True), Boolean)))
            OptionData.Events.Add(CommonSound.duplicated, New XEvent(K.GetValue("AudioDuplicated", "").ToString(), CommonSound.duplicated, CType(K.GetValue("SoundDuplicated", True), Boolean)))
            OptionData.Events.Add(CommonSound.unlisted, New XEvent(K.GetValue("AudioUnlisted", "").ToString(), CommonSound.unlisted, CType(K.GetValue("SoundUnlisted", True), Boolean)))
            OptionData.Events.Add(CommonSound.InvalidCellValue, New XEvent(K.GetValue("AudioInvalidCellValue", "").ToString(), CommonSound.InvalidCellValue, CType(K.GetValue("SoundInvalidCellValue", True), Boolean)))
            K.Close()
            K = Nothing

            'AutoCorrection
            Dim L As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\AutoCorrection\" & CType(CurrentLanguage, String))
            L.Close()
            L = Nothing

            'project manager
            A = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\Project")
            ' Each column's values are stored under its Key plus a suffix, for example a column
            ' keyed Name reads Name_Width. The column's current value is the default, so a column
            ' never saved keeps its designer settings.
            For Each lvscCol As UltraListViewSubItemColumn In lvwProject.SubItemColumns
                lvscCol.Width = CType(A.GetValue(lvscCol.Key & "_Width", lvscCol.Width), Integer)
                lvscCol.VisibleInDetailsView = CType(A.GetValue(lvscCol.Key & "_VisibleInDetailsView", lvscCol.VisibleInDetailsView), DefaultableBoolean)
                lvscCol.VisiblePositionInDetailsView = CType(A.GetValue(lvscCol.Key & "_VisiblePositionInDetailsView", lvscCol.VisiblePositionInDetailsView), Integer)
                lvscCol.Sorting = CType(A.GetValue(lvscCol.Key & "_Sorting", lvscCol.Sorting), Infragistics.Win.UltraWinListView.Sorting)
            Next
            lvwProject.View = CType(A.GetValue("ViewIcon", lvwProject.View), UltraListViewStyle)
            A.Close()
            A = Nothing

            VSTApplication.IsLicensed = False
            ' IntPtr is 8 bytes in a 64-bit process and 4 in a 32-bit one, giving 64 or 32 here.
            ' The flag therefore reflects the running process, not the operating system.
            VSTApplication.Is64Bit = (System.Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8) = 64

            Return True
        Catch ex As Exception
            ' Logs the exception at error level and passes the new-error sound identifier to
            ' WriteLogMessages.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' These closes only run for a key still open because an exception interrupted the read
            ' sequence.
            If K IsNot Nothing Then K.Close()
            If A IsNot Nothing Then A.Close()
        End Try
    End Function

    ''' <summary>
    ''' Registry values arrive as Object, so the value is first cast to the enum. TextEncoding.None
    ''' and any value not listed map to Encoding.Default.
    ''' </summary>
    Private Function Text2Encoding(ByVal vte As Object) As System.Text.Encoding
        Dim vteL As TextEncoding = CType(vte, TextEncoding)

        Select Case vteL
            Case TextEncoding.ASCII
                Return System.Text.Encoding.ASCII
            Case TextEncoding.Unicode
                Return System.Text.Encoding.Unicode
            Case TextEncoding.UTF32
                Return System.Text.Encoding.UTF32
            Case TextEncoding.UTF7
                Return System.Text.Encoding.UTF7
            Case TextEncoding.UTF8
                Return System.Text.Encoding.UTF8
            Case Else
                Return System.Text.Encoding.Default
        End Select
    End Function

    ''' <summary>
    ''' The comparison uses reference identity, so only the shared static instances match. A
    ''' separately constructed UTF8Encoding, for example, returns None. Each encoding that
    ''' Text2Encoding returns maps back to its original enum value, except Encoding.Default, which
    ''' comes back as None.
    ''' </summary>
    Private Function Encoding2Text(ByVal ste As System.Text.Encoding) As TextEncoding
        If ste Is System.Text.Encoding.ASCII Then
            Return TextEncoding.ASCII
        End If
        If ste Is System.Text.Encoding.Unicode Then
            Return TextEncoding.Unicode
        End If
        If ste Is System.Text.Encoding.UTF32 Then
            Return TextEncoding.UTF32
        End If
        If ste Is System.Text.Encoding.UTF7 Then
            Return TextEncoding.UTF7
        End If
        If ste Is System.Text.Encoding.UTF8 Then
            Return TextEncoding.UTF8
        End If
        Return TextEncoding.None
    End Function

#End Region

#Region " Ribbon Tree View "


    ''' <summary>
    ''' Adds a child under the node keyed NodeKey, using ChildKey as the child's key and ChildText
    ''' as its text. It returns Nothing without adding anything when that key already exists under
    ''' the parent, so callers must handle a Nothing result.
    ''' </summary>
    Private Function TreeAddChild(ByVal NodeKey As String, ByVal ChildKey As String, ByVal ChildText As String) As UltraTreeNode
        Dim utnChild As UltraTreeNode

        If Not tvwProject.Nodes(NodeKey).Nodes.Contains(ChildKey) Then
            utnChild = tvwProject.Nodes(NodeKey).Nodes.Add(ChildKey, ChildText)
            Return utnChild
        End If

        Return Nothing
    End Function

    Private Function TreeAddRoot(ByVal frm As Form) As Boolean
        Try
            tvwProject.SuspendLayout()

            ' The form's Tag must hold its VSTData. When the document has no file name yet, the
            ' window caption stands in for it.
            Dim vstd As VSTData = CType(frm.Tag, VSTData) 'file meta
            Dim filename As String = vstd.Summary.FileName
            If filename Is Nothing Then
                filename = frm.Text
            End If
            ' The full name is the node key while only the file part is shown. Two files with the
            ' same name in different folders therefore get separate nodes. Opening the same file
            ' twice makes TreeAddChild return Nothing, and the Tag assignment then throws into the
            ' Catch, which logs the error and returns False.
            Dim utnDoc As UltraTreeNode = TreeAddChild(vstd.DocumentClass.ToString(), filename, Path.GetFileName(filename)) 'add doc

            utnDoc.Tag = frm

            If TypeOf frm Is frmBook Then
                ' Sheet node keys are the document key followed by the sheet name, for example
                ' book1 plus Sheet1 gives book1Sheet1. This keeps sheet keys from different books
                ' distinct. Two fixed children, Matrices and Vectors, follow the sheets and are
                ' tagged with the book's XData collections.
                For Each sv As SheetView In CType(frm, frmBook).Book.Sheets
                    Dim utn As UltraTreeNode = utnDoc.Nodes.Add(filename & sv.SheetName, sv.SheetName)
                    utn.Tag = sv
                Next
                Dim utn1 As UltraTreeNode = utnDoc.Nodes.Add(filename & "Matrix", "Matrices")
                utn1.Tag = CType(frm, frmBook).XData.Matrices
                Dim utn2 As UltraTreeNode = utnDoc.Nodes.Add(filename & "Vector", "Vectors")
                utn2.Tag = CType(frm, frmBook).XData.Vectors


            End If
            utnDoc = Nothing
            vstd = Nothing
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' Placed in Finally so the tree resumes layout even when adding nodes fails partway.
            tvwProject.ResumeLayout()
        End Try
    End Function

#End Region

#Region " Ribbon "

    ''' <summary>
    ''' Always returns True. The ContextR2 group is shown for every child type. The selected tab is
    ''' picked by the first matching child type below; a frmBook matches none of the branches, so it
    ''' keeps whichever tab was already selected.
    ''' </summary>
    Private Function UpdateContextualTab() As Boolean
        With tlbManager.Ribbon
            .ContextualTabGroups("ContextSheet").Visible = TypeOf Me.ActiveMdiChild Is frmBook
            .ContextualTabGroups("ContextR2").Visible = True
            .ContextualTabGroups("ContextChart").Visible = TypeOf Me.ActiveMdiChild Is frmChart
            .ContextualTabGroups("ContextGrid").Visible = TypeOf Me.ActiveMdiChild Is frmGrid
            .ContextualTabGroups("ContextReport").Visible = TypeOf Me.ActiveMdiChild Is frmReport
            .ContextualTabGroups("ContextScript").Visible = TypeOf Me.ActiveMdiChild Is frmScript

            If TypeOf ActiveMdiChild Is frmChart Then
                .SelectedTab = .Tabs("ChartFormat")
            ElseIf TypeOf ActiveMdiChild Is frmReport Then
                .SelectedTab = .Tabs("ReportFormat")
            ElseIf TypeOf ActiveMdiChild Is frmGrid Then
                .SelectedTab = .Tabs("GridFormat")
            ElseIf TypeOf ActiveMdiChild Is frmScript Then
                ' The remembered script tab is used only if it exists and is ScriptLayout or
                ' ScriptFormat. Any other name, such as RManage, falls back to ScriptFormat.
                If .Tabs.Exists(mScriptTab) Then
                    Select Case mScriptTab
                        Case "ScriptLayout", "ScriptFormat"
                            .SelectedTab = .Tabs(mScriptTab)
                        Case Else
                            .SelectedTab = .Tabs("ScriptFormat")
                    End Select
                Else
                    .SelectedTab = .Tabs("ScriptFormat")
                End If
            ElseIf TypeOf ActiveMdiChild Is MdiChildForm AndAlso TypeOf ActiveMdiChild.ActiveControl Is ShellControl Then 'R window
                .SelectedTab = .Tabs("RManage")
            End If

            ' The Variable, Case and Spelling groups are only ever hidden by this method; it never
            ' makes them visible.
            If Not TypeOf Me.ActiveMdiChild Is frmBook Then
                .ContextualTabGroups("ContextVariable").Visible = False
                .ContextualTabGroups("ContextCase").Visible = False
            End If

            If Not TypeOf Me.ActiveMdiChild Is frmReport Then
                .ContextualTabGroups("ContextSpelling").Visible = False
            End If
        End With

        Return True
    End Function

#End Region

End Class
