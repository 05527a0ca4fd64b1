' Hosts a rich-text report editor (the Report control) and handles its spell checking, saving,
' loading and printing. It also keeps the main window's shared ribbon in step with the report.
' Report_SelectionChanged pushes the selection's font and alignment onto the toolbar buttons, and
' GetCurrentFontInfo reads those buttons back into a Font. The unsaved state is a trailing "*" on
' the window title: SetChange sets and clears it, and FormClosing tests it. Saving goes from
' SaveDocument to Save and, for .vsrz files, to SaveXML, which stores the RTF bytes as BinHex
' beside the summary XML; ReadXML reads that layout back. Printing carries the checkPrint position
' from one PrintPage call to the next, and BeginPrint resets it.
Imports System.ComponentModel
Imports System.Globalization
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinSpellChecker
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinTabControl
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Syncfusion.Windows.Forms.Edit.Implementation
Imports Syncfusion.Windows.Forms.Edit.Search
Imports VSTPrintRTF.VSTRichTextBoxPrintCtrl
Imports System.Resources
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form
    'utiliser pour la correction orthographique
    Public XData    As New VSTData(VST.DocumentClass.Report)
    ''' <summary>
    ''' Set on every mouse-down in the report, to the spelling error under the pointer or Nothing;
    ''' _ResolveContextualTab shows the spelling ribbon group only while it is set.
    ''' </summary>
    Public lastClickedError As [Error] = Nothing
    Public MaxSuggestionsInContextMenu As Integer = 5
    Public mLastFindText As String = ""
    Public mLastReplaceText As String = ""
    Public mLastFindOption As New RichTextBoxFinds
    ''' <summary>
    ''' Stays en-US unless Load finds the French language active and the French dictionary file
    ''' present, in which case it becomes fr-FR.
    ''' </summary>
    Public mCulture As CultureInfo = New CultureInfo("en-US")
    Public WithEvents dlgFont As New FontDialog

    ''' <summary>
    ''' Load attaches these two lists as the popup controls of the shared undo and redo toolbar
    ''' tools.
    ''' </summary>
    Public WithEvents mlvwUndoList As New ListView
    Public WithEvents mlvwRedoList As New ListView

    Public mKeyEscapePress As Boolean
    Public mExit As Boolean

    Private WithEvents dlgSaveFile As New SaveFileDialog  'dialogue de sauvegarde
    ''' <summary>
    ''' Captured once in Load, so each preview title is rebuilt from the untouched caption instead
    ''' of piling up document-name suffixes.
    ''' </summary>
    Private m_ppdText   As String 'titre originel de la fenetre preview
    ''' <summary>
    ''' Holds the index of the next character to print between PrintPage calls, starting at 0 for
    ''' each run.
    ''' </summary>
    Private checkPrint As Integer 'number of characters that have been printed
    Private m_SpellOptionChanged As Boolean
    ''' <summary>
    ''' Cleared when the spell-check dialog closes.
    ''' </summary>
    Private isNonModalDialogShowing As Boolean = False

    ''' <summary>
    ''' Strips every "*" before appending one, so repeated calls leave exactly one marker:
    ''' "notes.vsrz*" stays "notes.vsrz*". Always returns True.
    ''' </summary>
    Public Function SetChange(ByVal Changed As Boolean) As Boolean
        If Changed Then
            Me.Text = Me.Text.Replace("*", "") & "*"
            ' The property grid is refreshed only when the document is marked as changed.
            frmMain.PropertyGrid.Refresh()
        Else
            Me.Text = Me.Text.Replace("*", "")
        End If
        ' Undo and redo availability is refreshed whichever way the flag goes.
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Report.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Report.CanRedo
        Return True
    End Function

#Region "Fonctions de sauvegarde"
    ''' <summary>
    ''' Index is the 1-based filter position in the dialog: 1 is .vsrz, 2 is .rtf, 3 is .txt,
    ''' following the order of the filter string below. Returns False when the user cancels.
    ''' </summary>
    Public Function SaveDocument(Optional ByVal SaveAs As Boolean = False, _
                          Optional ByVal Index As Integer = 1) As Boolean
        ' A known path plus SaveAs = False writes straight to that path; every other case goes
        ' through the dialog.
        If Not IsNothing(XData.Summary.FileName) And Not SaveAs Then
            'sauvegarde directe
            Return Save(XData.Summary.FileName)
        Else
            With dlgSaveFile
                ' The default name is the window title without "*" and without extension, replaced
                ' by the stored file's name when one exists.
                .FileName = System.IO.Path.GetFileNameWithoutExtension(Me.Text.Replace("*", ""))
                If Not IsNothing(XData.Summary.FileName) Then
                    'change filename
                    .FileName = System.IO.Path.GetFileNameWithoutExtension(XData.Summary.FileName)
                End If
                ' The order of these three filters fixes what each FilterIndex value selects.
                .Filter = XVST.mainres.GetString("filter.vsrz") & "|" & _
                          XVST.mainres.GetString("filter.rtf") & "|" & _
                          XVST.mainres.GetString("filter.txt")
                .FilterIndex = Index
                'affiche le dialogue
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' dlgSaveFile_FileOk keeps the dialog open when the chosen file is already
                    ' open in another window, so OK comes back only for an acceptable name.
                    Return Save(.FileName)
                End If
            End With
            Return False
        End If
    End Function

    ''' <summary>
    ''' Dispatches on the lower-cased extension. Any extension other than .vsrz, .rtf or .txt writes
    ''' nothing, skips the bookkeeping below and still returns True.
    ''' </summary>
    Private Function Save(ByVal FileName As String) As Boolean
        Try 'essai sauvegarde du document
            ' The path is stored before SaveXML serializes the summary, and only for the native
            ' format, so .rtf and .txt exports leave the stored path alone.
            If (System.IO.Path.GetExtension(FileName).ToLower = ".vsrz") Then XData.Summary.FileName = FileName
            'sauvegarde document
            Select Case System.IO.Path.GetExtension(FileName).ToLower
                Case ".vsrz"
                    ' On failure this returns before the bookkeeping, so the title keeps its "*".
                    If Not SaveXML(FileName) Then Return False
                Case ".rtf" : Report.SaveFile(FileName, RichTextBoxStreamType.RichText)
                Case ".txt" : Report.SaveFile(FileName, RichTextBoxStreamType.PlainText)
            End Select
            If System.IO.Path.GetExtension(FileName).ToLower = ".vsrz" OrElse _
                    System.IO.Path.GetExtension(FileName).ToLower = ".rtf" OrElse _
                    System.IO.Path.GetExtension(FileName).ToLower = ".txt" Then
                ' Once a file has been written, the summary, tag, title, recent-file list and tab
                ' tooltip all take the new path.
                XData.Summary.UpdateFileInfo(FileName)
                Me.Tag = XData 'update enregistrement
                Me.Text = System.IO.Path.GetFileName(FileName)
                VST.UpdateListView(Nothing)
                VST.UpdateMRUList(FileName, True)
                frmMain.tabMDIManager.ActiveTab.ToolTip = FileName
                ' Clears the "*" because the content now matches the file.
                SetChange(False) 'ok dit ne pas sauvegarder
            End If
            Return True
        Catch sver As Exception
            ' Any exception is logged and reported to the caller as False.
            VST.WriteLogMessages(sver, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes a VSTReport root element holding a Bytes attribute with the RTF byte count, the RTF
    ''' as BinHex text and then a copy of the summary XML. A 1500-byte RTF gives Bytes="1500" and
    ''' 3000 hex characters. ReadXML sizes its buffer from that attribute.
    ''' </summary>
    Private Function SaveXML(ByVal FileName As String) As Boolean
        Dim Buf() As Byte
        Dim ms As System.IO.MemoryStream
        Try
            'sauvegarde fichier VST
            Dim xtr As New System.Xml.XmlTextReader(XData.Summary.ToXML(True), XmlNodeType.Element, Nothing)
            Dim xtw As New System.Xml.XmlTextWriter(FileName, System.Text.Encoding.UTF8)
            xtw.Formatting = Xml.Formatting.Indented
            xtw.WriteStartDocument()
            'sauvegarde données binaires pour RTF
            ms = New System.IO.MemoryStream
            ' The RTF is rendered into memory first, because its length must be written as an
            ' attribute before the content.
            Report.SaveFile(ms, RichTextBoxStreamType.RichText)
            ReDim Buf(ms.Length - 1)
            Buf = ms.ToArray
            'writer
            xtw.WriteStartElement("VSTReport")
            xtw.WriteAttributeString("Bytes", Buf.Length.ToString)
            ' BinHex writes two hex characters per byte.
            xtw.WriteBinHex(Buf, 0, Buf.Length)
            xtw.WriteNode(xtr, True)
            xtw.WriteEndElement()
            xtw.WriteEndDocument()
            ' Closing the writer flushes it and completes the file.
            xtw.Close()
            Return True
        Catch enfe As Exception
            VST.WriteLogMessages(enfe, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Scans to the first element named VSTReport, decodes as many bytes as its Bytes attribute
    ''' gives and loads them into the editor as RTF; the summary part is not read here. If no such
    ''' element is found, the loop ends and True is returned with the editor untouched.
    ''' </summary>
    Public Function ReadXML(ByVal FileName As String) As Boolean
        Dim XTR As System.Xml.XmlTextReader = Nothing
        Try
            XTR = New System.Xml.XmlTextReader(FileName)
            ' With no resolver, the reader does not fetch external entities or DTDs.
            XTR.XmlResolver = Nothing
            While XTR.Read
                If XTR.Name = "VSTReport" Then
                    Dim lngth As Integer = XTR.GetAttribute("Bytes")
                    Dim Buf(lngth - 1) As Byte
                    ' Reads the element's hex content, which follows the Bytes attribute.
                    XTR.ReadBinHex(Buf, 0, lngth)
                    Dim aMemory As New MemoryStream
                    Dim writer As New BinaryWriter(aMemory)
                    writer.Write(Buf, 0, lngth)
                    writer.Flush()
                    ' Rewinds the stream, so LoadFile reads from the first byte instead of the
                    ' end.
                    aMemory.Position = 0
                    Report.LoadFile(aMemory, RichTextBoxStreamType.RichText)
                    writer.Close()
                    XTR.Close()
                    Return True
                End If
            End While
        Catch content As Exception
            VST.WriteLogMessages(content, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            ' Runs on every path, including the early return.
            If XTR IsNot Nothing Then XTR.Close()
        End Try
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Builds a Font from the toolbar state, the reverse of Report_SelectionChanged. Each checked
    ''' style button is ORed in, so Bold and Italic checked give Bold Or Italic. CSng parses the
    ''' size text with the current culture and throws when it is not a number.
    ''' </summary>
    Public Function GetCurrentFontInfo() As Font
        Dim curFontStyles As FontStyle = FontStyle.Regular
        Dim bTool As StateButtonTool = frmMain.tlbManager.Tools("tsbFormatBold")
        If bTool.Checked Then curFontStyles = curFontStyles Or FontStyle.Bold

        bTool = frmMain.tlbManager.Tools("tsbFormatItalic")
        If bTool.Checked Then curFontStyles = curFontStyles Or FontStyle.Italic

        bTool = frmMain.tlbManager.Tools("tsbFormatUnderline")
        If bTool.Checked Then curFontStyles = curFontStyles Or FontStyle.Underline

        bTool = frmMain.tlbManager.Tools("tsbFormatStrikeout")
        If bTool.Checked Then curFontStyles = curFontStyles Or FontStyle.Strikeout

        Dim fTool As FontListTool = frmMain.tlbManager.Tools("tsbFormatFontName")
        Dim comboTool As ComboBoxTool = frmMain.tlbManager.Tools("tsbFormatFontSize")
        Dim fnt As New Font(fTool.Text, CSng(comboTool.Text), curFontStyles)
        Return fnt
    End Function

    ''' <summary>
    ''' The spelling contextual group is visible only while a spelling error was last clicked, and
    ''' then its ReportSpelling tab is selected; otherwise ReportFormat is selected. Always returns
    ''' True.
    ''' </summary>
    Public Function _ResolveContextualTab() As Boolean
        With frmMain.tlbManager.Ribbon
            .ContextualTabGroups.Item("ContextSpelling").Visible = Not lastClickedError Is Nothing
            If .ContextualTabGroups.Item("ContextSpelling").Visible Then
                .SelectedTab = .Tabs("ReportSpelling")
            Else
                .SelectedTab = .Tabs("ReportFormat")
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Values flow from spellingChecker.SpellOptions into VST.OptionData, not the other way. Load
    ''' calls this before changing any checker setting.
    ''' </summary>
    Public Function ApplySpellOptions() As Boolean
        With spellingChecker.SpellOptions
            VST.OptionData.SpellAllowCapitalizedWords = .AllowCapitalizedWords
            VST.OptionData.SpellAllowCaseInsensitiveSuggestions = .AllowCaseInsensitiveSuggestions
            VST.OptionData.SpellAllowMixedCase = .AllowMixedCase
            VST.OptionData.SpellAllowWordsWithDigits = .AllowWordsWithDigits
            VST.OptionData.SpellAllowXml = .AllowXml
            VST.OptionData.SpellCheckCompoundWords = .CheckCompoundWords
            VST.OptionData.SpellCheckHyphenatedText = .CheckHyphenatedText
            VST.OptionData.SpellConsiderationRange = .ConsiderationRange
            VST.OptionData.SpellIncludeUserDictionaryInSuggestions = .IncludeUserDictionaryInSuggestions
            VST.OptionData.SpellSeparateHyphenWords = .SeparateHyphenWords
            VST.OptionData.SpellSplitWordThreshold = .SplitWordThreshold
            VST.OptionData.SpellSuggestionMethod = .SuggestionMethod
            VST.OptionData.SpellSuggestSplitWords = .SuggestSplitWords
        End With
        Return True
    End Function

#Region "evenements d'activation et fermeture"
    ''' <summary>
    ''' The ribbon is shared by every child window, so activation reloads the undo, redo and view
    ''' toggles from this report.
    ''' </summary>
    Private Sub frmReport_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Report.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Report.CanRedo
        DirectCast(frmMain.tlbManager.Tools("tsbFormatWordWrap"), StateButtonTool).Checked = Report.WordWrap
        DirectCast(frmMain.tlbManager.Tools("tsbFormatShowSelectionMargin"), StateButtonTool).Checked = Report.ShowSelectionMargin
        DirectCast(frmMain.tlbManager.Tools("tsbFormatAutoWordSelection"), StateButtonTool).Checked = Report.AutoWordSelection
        DirectCast(frmMain.tlbManager.Tools("tsbFormatHideSelection"), StateButtonTool).Checked = Report.HideSelection


        'selection changed recalibrage
        Report_SelectionChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Resets the tooltips to the "nothing to undo or redo" text while no report is active.
    ''' </summary>
    Private Sub frmReport_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.ToolTipText = XVST.mainres.GetString("undomanager.undo.no")
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.ToolTipText = XVST.mainres.GetString("undomanager.redo.no")
    End Sub

    Private Sub frmReport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        VST.UpdateListView(Nothing)
    End Sub

    Private Sub frmReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim FileName As String = Me.Text.Replace("*", "") 'titre simple
        Me.Tag = XData 'update enregistrement
        If Not IsNothing(XData.Summary.FileName) Then FileName = XData.Summary.FileName
    End Sub

    ''' <summary>
    ''' A "*" title asks Yes, No or Cancel: Cancel keeps the form open, Yes saves and keeps the form
    ''' open if the save fails or its dialog is cancelled, and No closes without saving. An
    ''' unmodified form whose stored path names an existing non-.vsrz file asks for confirmation
    ''' first.
    ''' </summary>
    Private Sub frmReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'teste si modifie
        If Me.Text.EndsWith("*") Then
            'affiche message confirmation
            Select Case MsgBox(XVST.mainres.GetString("save.modified") & Me.Text.Replace("*", ""), _
                       MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation)
                Case MsgBoxResult.Cancel : e.Cancel = True
                Case MsgBoxResult.Yes : If Not SaveDocument Then e.Cancel = True
            End Select
        Else 'teste si export
            If XData.Summary.FileName Is Nothing Then Exit Sub
            Dim fi As New IO.FileInfo(XData.Summary.FileName)
            If Not fi.Exists Then Exit Sub
            If fi.Extension.ToLower <> ".vsrz" Then
                ' The resource text contains a literal "\n", which becomes CRLF for the message
                ' box.
                If MsgBox(fi.Name & XVST.mainres.GetString("save.export").Replace("\n", Chr(13) & Chr(10)), _
                          MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: spell options are captured before the checker is configured, and the
    ''' preview caption is read before the preview dialog is ever loaded.
    ''' </summary>
    Private Sub frmReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ApplySpellOptions()
        spellingChecker.SetSpellCheckerSettings(Report, New SpellCheckerSettings(True))
        spellingChecker.UserDictionary = frmMain.UserDictionary
        If VST.CurrentLanguage = VST.Language.French Then
            spellingChecker.SpellOptions.LanguageParser = Infragistics.Win.UltraWinSpellChecker.LanguageType.French
            ' Without this file the parser is still French, but the dictionary stays unchanged and
            ' mCulture stays en-US.
            If My.Computer.FileSystem.FileExists(Application.StartupPath + "\Resources\vst-fr-FR.dict") Then
                spellingChecker.Dictionary = Application.StartupPath + "\Resources\vst-fr-FR.dict"
                mCulture = New CultureInfo("fr-FR")
            End If
        End If
        ' The main window's auto-check toggle chooses between as-you-type checking and manual
        ' checking.
        If CType(frmMain.tlbManager.Tools("tsbSpellingAutoCheck"), StateButtonTool).Checked Then
            spellingChecker.Mode = Infragistics.Win.UltraWinSpellChecker.SpellCheckingMode.AsYouType
        Else
            spellingChecker.Mode = Infragistics.Win.UltraWinSpellChecker.SpellCheckingMode.Manual
        End If

        ' A freshly loaded report has no undo history, so both buttons start disabled.
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = False
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = False
        CType(frmMain.tlbManager.Tools("tsbEditUndo"), PopupControlContainerTool).Control = mlvwUndoList
        CType(frmMain.tlbManager.Tools("tsbEditRedo"), PopupControlContainerTool).Control = mlvwRedoList
        With PrintPreviewDlg
            .Icon = My.Resources.print_preview
            .ShowInTaskbar = True
        End With
        m_ppdText = PrintPreviewDlg.Text
        frmMain.tlbManager.SetContextMenuUltra(Report, "tsbContextReport")
    End Sub

    Private Sub Report_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Report.MouseWheel
        'Sets a modified change if the user zooms the report
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            SetChange(True)
        End If
    End Sub

    ''' <summary>
    ''' The toolbar's SelectionChanged and ToolValueChanged events are switched off while values are
    ''' written, so the main window's handlers do not apply those values back to the text, and
    ''' switched on again at the end.
    ''' </summary>
    Private Sub Report_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Report.SelectionChanged
        Dim sSizeTool As ComboBoxTool
        Dim sNameTool As FontListTool
        Dim sTool As StateButtonTool = Nothing

        frmMain.tlbManager.EventManager.SetEnabled(ToolbarEventIds.SelectionChanged, False)
        frmMain.tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, False)

        ' SelectionFont is Nothing when the selection mixes fonts, and then the style and font
        ' buttons keep their previous state.
        If Not (Report.SelectionFont Is Nothing) Then
            sTool = frmMain.tlbManager.Tools("tsbFormatBold")
            sTool.Checked = Report.SelectionFont.Bold

            sTool = frmMain.tlbManager.Tools("tsbFormatItalic")
            sTool.Checked = Report.SelectionFont.Italic

            sTool = frmMain.tlbManager.Tools("tsbFormatUnderline")
            sTool.Checked = Report.SelectionFont.Underline

            sTool = frmMain.tlbManager.Tools("tsbFormatStrikeout")
            sTool.Checked = Report.SelectionFont.Strikeout

            sNameTool = frmMain.tlbManager.Tools("tsbFormatFontName")
            sNameTool.Text = Report.SelectionFont.Name

            sSizeTool = frmMain.tlbManager.Tools("tsbFormatFontSize")
            sSizeTool.Text = Report.SelectionFont.Size.ToString()
        End If

        ' update the alignment buttons
        Select Case Report.SelectionAlignment
            Case HorizontalAlignment.Left
                sTool = frmMain.tlbManager.Tools("tsbFormatHorizontalLeft")
            Case HorizontalAlignment.Right
                sTool = frmMain.tlbManager.Tools("tsbFormatHorizontalRight")
            Case HorizontalAlignment.Center
                sTool = frmMain.tlbManager.Tools("tsbFormatHorizontalCenter")
        End Select
        If Not sTool Is Nothing Then
            sTool.Checked = True
        End If

        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Report.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Report.CanRedo

        frmMain.tlbManager.EventManager.SetEnabled(ToolbarEventIds.SelectionChanged, True)
        frmMain.tlbManager.EventManager.SetEnabled(ToolbarEventIds.ToolValueChanged, True)

    End Sub

    ''' <summary>
    ''' Any text edit marks the document as changed and refreshes undo and redo.
    ''' </summary>
    Private Sub Report_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Report.TextChanged
        SetChange(True)
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = Report.CanUndo
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = Report.CanRedo
    End Sub
#End Region

#Region "preview and print functions"
    ''' <summary>
    ''' The main window is hidden while the preview is active and shown again when the preview
    ''' closes.
    ''' </summary>
    Private Sub PrintPreviewDlg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewDlg.Activated
        frmMain.Hide()
    End Sub

    Private Sub PrintPreviewDlg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles PrintPreviewDlg.FormClosing
        frmMain.Show()
        ' Mono's preview leaves its preview controller on the document; printing goes to the printer again.
        PrintDoc.PrintController = New StandardPrintController
    End Sub

    Private Sub PrintPreviewDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewDlg.Load
        With PrintPreviewDlg
            ' The preview takes the main window's size and position, and its title adds the active
            ' child's name without "*".
            .Width = frmMain.Width
            .Height = frmMain.Height
            .Left = frmMain.Left
            .Top = frmMain.Top
            .Text = m_ppdText & " - " & frmMain.ActiveMdiChild.Text.Replace("*", "")
            ' Mono shows the tool bar Close button's caption from a height of 24.
            For Each bar As Control In .Controls
                For Each b In bar.Controls.OfType(Of Button)()
                    b.Height = 24
                Next
            Next
        End With
    End Sub

    Private Sub PrintDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.BeginPrint
        ' Resetting here makes a print after a preview, or a second preview, start again at
        ' character 0.
        checkPrint = 0
    End Sub

    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        ' Print returns the index of the first character that didn't fit. For example, a
        ' 5000-character report whose first page holds 2200 characters returns 2200, which asks
        ' for another page.
        ' On a printer Mono places text in points, not in the page's hundredths of an inch (and keeps the
        ' graphics from page to page): every page is scaled to match.
        If Not PrintDoc.PrintController.IsPreview Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        checkPrint = Report.Print(checkPrint, Report.TextLength, e)
        ' Using the 5000-character example, the page that ends the text returns 5000, equal to
        ' TextLength, which ends the job.
        If checkPrint < Report.TextLength Then
            'on doit mettre a jour le previewdocument
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

#End Region

#Region "help functions"
    ''' <summary>
    ''' Cancelling keeps the save dialog open, so the user can pick a name that is not already open.
    ''' </summary>
    Private Sub dlgSaveFile_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dlgSaveFile.FileOk
        If Not VST.GetExistingChildForm(dlgSaveFile.FileName) Is Nothing Then
            'Ce fichier est deja ouvert
            MsgBox(XVST.mainres.GetString("file.save.exist"), MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub dlgSaveFile_HelpRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlgSaveFile.HelpRequest
        ' The save dialog's and font dialog's Help buttons open their matching help topics.
        VST.ShowHelpTopic(Me, "Save.htm")
    End Sub

    Private Sub dlgFont_HelpRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlgFont.HelpRequest
        VST.ShowHelpTopic(Me, "Font.htm")
    End Sub

    ''' <summary>
    ''' Records the spelling error under the pointer for any button. A right click moves the caret
    ''' to the clicked character unless that character is inside the current selection. With
    ''' SelectionStart 10 and length 5, a click on 12 keeps the selection, while a click on 15
    ''' collapses it and puts the caret at 15.
    ''' </summary>
    Private Sub Report_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Report.MouseDown
        Dim clickedPoint As New Point(e.X, e.Y)
        Dim Idx As Integer
        'Get a reference to the Error object 
        'based on the clicked point
        lastClickedError = Me.spellingChecker.GetErrorAtPoint(Report, clickedPoint)

        'Get the start index of the word 
        'at the clicked point
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Idx = Report.GetCharIndexFromPosition(clickedPoint)
            'Set the cursor position to the start 
            'index of the word at the clicked point only if there 
            'is no existing selection
            If Report.SelectionLength > 0 Then
                If Idx < Report.SelectionStart Or Idx >= Report.SelectionStart + Report.SelectionLength Then
                    Report.SelectionLength = 0
                    Report.SelectionStart = Idx
                End If
            Else
                Report.SelectionStart = Idx
            End If
        End If
    End Sub
#End Region

#Region "Spell Checker Event"
    ''' <summary>
    ''' Shown when a check finds nothing to report.
    ''' </summary>
    Private Sub spellingChecker_NoErrorsFound(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSpellChecker.NoErrorsFoundEventArgs) Handles spellingChecker.NoErrorsFound
        MessageBox.Show(XVST.mainres.GetString("spelling.noerror"))
    End Sub

    Private Sub spellingChecker_SpellCheckDialogClosed(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSpellChecker.SpellCheckDialogClosedEventArgs) Handles spellingChecker.SpellCheckDialogClosed
        isNonModalDialogShowing = False
    End Sub

    Private Sub spellingChecker_SpellError(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinSpellChecker.SpellErrorEventArgs) Handles spellingChecker.SpellError
        ' The autocorrection table is chosen by the active language parser; a checked word found
        ' in it is replaced automatically instead of being reported, and other words keep the
        ' default action.
        If frmMain.AutoCorrections(spellingChecker.SpellOptions.LanguageParser).ContainsKey(e.SpellingError.CheckedWord) Then
            e.Action = Infragistics.Win.UltraWinSpellChecker.SpellErrorAction.Replace
            e.ReplaceWord = frmMain.AutoCorrections(spellingChecker.SpellOptions.LanguageParser).Item(e.SpellingError.CheckedWord)
        End If
    End Sub
#End Region

End Class
