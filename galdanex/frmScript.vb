''' <summary>
''' Hosts a script editor (Script) and an Output control, and marks unsaved changes by ending the
''' window title with "*". SetChange keeps that marker and the main toolbar's undo/redo buttons up
''' to date, and FormClosing reads the marker back to decide whether to offer a save. Load copies
''' the editor's display options onto the main toolbar's buttons, while ApplySetting pushes the
''' values in XData.Setting onto the editor. Saving to ".vssz" writes an XML container holding the
''' script's UTF-8 bytes as BinHex plus the summary and setting XML, which ReadXML reverses; any
''' other extension exports the text through the editor control. XData is the shared document state,
''' and its Summary.FileName decides whether a plain save needs a dialog.
''' </summary>
Public Class frmScript

#Region "Options - Log - Setting - Script - Output"

    ''' <summary>
    ''' Shared document state: Summary.FileName chooses between a direct save and a dialog, and the
    ''' whole object is copied into Script.Tag and Me.Tag after a save or close.
    ''' </summary>
    Public XData As VSTData = New VSTData(VST.DocumentClass.Script)

    Public mKeyEscapePress As Boolean
    ''' <summary>
    ''' When True, SetChange returns False at once and leaves the title and toolbar untouched.
    ''' </summary>
    Public mExit As Boolean
    ''' <summary>
    ''' Both list views are attached as the popup controls of the undo and redo toolbar tools in
    ''' frmScript_Load.
    ''' </summary>
    Private WithEvents m_lvwUndoList As ListView = New ListView
    Private WithEvents m_lvwRedoList As ListView = New ListView

    Private WithEvents dlgOpenFile As OpenFileDialog = New OpenFileDialog
    Private WithEvents dlgSaveFile As SaveFileDialog = New SaveFileDialog
    Private WithEvents dlgFont As FontDialog = New FontDialog
#End Region

    ''' <summary>
    ''' Stays True until the first Activated event, so SetChange skips the toolbar undo/redo refresh
    ''' for changes made while the form is still being filled.
    ''' </summary>
    Private m_IsLoading As Boolean = True

    Private m_ppdText As String

    Private Sub frmScript_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        UpdateCellPosition()
        m_IsLoading = False
        ' IIf evaluates both arguments, so CanUndo is read on both controls, but only the one for
        ' whichever of Script or Output has focus is used; any other focused control counts as
        ' Output.
        frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = IIf(Me.ActiveControl Is Script, Script.CanUndo, Output.CanUndo)
        frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = IIf(Me.ActiveControl Is Script, Script.CanRedo, Output.CanRedo)
    End Sub

    Private Sub frmScript_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        ' Remembers which ribbon tab was selected so the main form can return to it for this
        ' script.
        frmMain.mScriptTab = frmMain.tlbManager.Ribbon.SelectedTab.Key
    End Sub

    Private Sub frmScript_Disposed(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Disposed
        VST.UpdateListView(Nothing)
    End Sub

    Private Sub frmScript_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim FileName As String = Me.Text.Replace("*", "")
        ' Leaves XData in the form's Tag after the form has closed.
        Tag = XData
        If Not IsNothing(XData.Summary.FileName) Then FileName = XData.Summary.FileName
    End Sub

    Private Sub frmScript_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A trailing "*" is the unsaved-changes marker set by SetChange.
        If Text.EndsWith("*") Then
            Select Case MsgBox(mainres.GetString("save.modified") & Text.Replace("*", ""), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
                Case MsgBoxResult.Yes
                    ' A failed or cancelled save keeps the form open, so edits are not lost.
                    If Not SaveDocument(False) Then

                        e.Cancel = True

                    End If
                ' No closes the form without saving; results with no Case, as for Yes after a
                ' failed save, also let the close go ahead.
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        Else
            ' An unmodified document that was never saved closes without any prompt.
            If XData.Summary.FileName Is Nothing Then Exit Sub
            Dim f As New System.IO.FileInfo(XData.Summary.FileName)
            ' The document was last written to an export format rather than a ".vssz" container,
            ' so the user must confirm; answering No keeps the form open. The resource text stores
            ' line breaks as a literal "\n", which is turned into CRLF.
            If f.Exists AndAlso f.Extension.ToLower() <> ".vssz" Then
                If MsgBox(f.Name & mainres.GetString("save.export").Replace("\n", vbCrLf), MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub frmScript_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled stops it from being passed on before the help index topic is
        ' shown.
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, "index.htm")
    End Sub

    ''' <summary>
    ''' Wires the undo/redo popups and disables both buttons until Activated works out their real
    ''' state. Then each toolbar state button, color picker and text box is set from the editor's
    ''' current value. The three auto-indent buttons are each checked only when AutoIndentMode
    ''' equals their mode, so exactly one of them shows as checked.
    ''' </summary>
    Private Sub frmScript_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        With frmMain.tlbManager
            CType(.Tools("tsbEditUndo"), PopupControlContainerTool).Control = m_lvwUndoList
            CType(.Tools("tsbEditRedo"), PopupControlContainerTool).Control = m_lvwRedoList
            .Tools("tsbEditUndo").SharedProps.Enabled = False
            .Tools("tsbEditRedo").SharedProps.Enabled = False

            CType(.Tools("tsbEditShowCollapser"), StateButtonTool).Checked = Script.ShowOutliningCollapsers
            CType(.Tools("tsbScriptShowIndicatorMargin"), StateButtonTool).Checked = Script.ShowIndicatorMargin
            CType(.Tools("tsbScriptWordWrapMarginVisible"), StateButtonTool).Checked = Script.WordWrapMarginVisible
            CType(.Tools("tsbScriptShowUserMargin"), StateButtonTool).Checked = Script.ShowUserMargin
            CType(.Tools("tsbScriptShowLineNumbers"), StateButtonTool).Checked = Script.ShowLineNumbers
            CType(.Tools("tsbScriptShowIndentationGuidelines"), StateButtonTool).Checked = Script.ShowIndentationGuidelines
            CType(.Tools("tsbbScriptExtendSelectionToFarRight"), StateButtonTool).Checked = Script.ExtendSelectionToFarRight
            CType(.Tools("tsbScriptTransparentSelection"), StateButtonTool).Checked = Script.TransparentSelection
            CType(.Tools("tsbScriptShowIndentationBlockBorders"), StateButtonTool).Checked = Script.ShowIndentationBlockBorders
            CType(.Tools("tsbScriptVirtualSpaceMode"), StateButtonTool).Checked = Script.VirtualSpaceMode
            CType(.Tools("tsbScriptShowWhitespaces"), StateButtonTool).Checked = Script.ShowWhitespaces
            CType(.Tools("tsbScriptWordWrap"), StateButtonTool).Checked = Script.WordWrap
            CType(.Tools("tsbScriptUseTabs"), StateButtonTool).Checked = Script.UseTabs
            CType(.Tools("tsbScriptUseTabStops"), StateButtonTool).Checked = Script.UseTabStops
            CType(.Tools("tsbScriptShowSelectionMargin"), StateButtonTool).Checked = Script.ShowSelectionMargin
            CType(.Tools("tsbScriptAutoIndentModeBlock"), StateButtonTool).Checked = (Script.AutoIndentMode = Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode.Block)
            CType(.Tools("tsbScriptAutoIndentModeNone"), StateButtonTool).Checked = (Script.AutoIndentMode = Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode.None)
            CType(.Tools("tsbScriptAutoIndentModeSmart"), StateButtonTool).Checked = (Script.AutoIndentMode = Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode.Smart)
            CType(.Tools("tsbScriptSelectionMarginBackgroundColor"), PopupColorPickerTool).SelectedColor = Script.SelectionMarginBackgroundColor
            CType(.Tools("tsbScriptSelectionMarginForegroundColor"), PopupColorPickerTool).SelectedColor = Script.SelectionMarginForegroundColor
            ' The numeric width and tab size become text through implicit conversion.
            CType(.Tools("tsbScriptSelectionMarginWidth"), TextBoxTool).Text = Script.SelectionMarginWidth
            CType(.Tools("tsbScriptTabSize"), TextBoxTool).Text = Script.TabSize
        End With
        frmMain.tlbManager.SetContextMenuUltra(Script, "tsbContextScript")
        frmMain.tlbManager.SetContextMenuUltra(Output, "tsbContextOutput")
    End Sub

#Region "Script"

    Private Sub Script_CursorPositionChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles Script.CursorPositionChanged
        UpdateCellPosition()
    End Sub

    Private Sub Script_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Script.TextChanged
        ' Every edit marks the document modified and refreshes the length and line counts in the
        ' status bar.
        SetChange(True)
        UpdateCellPosition()
    End Sub

#End Region

#Region "frmScript"

    Private Sub frmScript_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.TextChanged
        If m_IsLoading Then Exit Sub
    End Sub

    ''' <summary>
    ''' There is no Handles clause here, so this handler runs only if it is attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub Output_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        SetChange(True)
    End Sub

#End Region

#Region "Function"

    ''' <summary>
    ''' Returns False only when mExit is set. Removing every "*" before adding one keeps a single
    ''' marker, so "a.vssz*" stays "a.vssz*" instead of becoming "a.vssz**".
    ''' </summary>
    Public Function SetChange(ByVal Changed As Boolean) As Boolean
        If mExit Then Return False
        If Changed Then
            Me.Text = Text.Replace("*", "") & "*"
            frmMain.PropertyGrid.Refresh()
        Else
            Me.Text = Text.Replace("*", "")
        End If
        If Not m_IsLoading Then
            frmMain.tlbManager.Tools("tsbEditUndo").SharedProps.Enabled = IIf(Me.ActiveControl Is Script, Script.CanUndo, Output.CanUndo)
            frmMain.tlbManager.Tools("tsbEditRedo").SharedProps.Enabled = IIf(Me.ActiveControl Is Script, Script.CanRedo, Output.CanRedo)
        End If
        Return True
    End Function

    ''' <summary>
    ''' With a known file name and SaveAs False, the save goes straight to that file. Otherwise a
    ''' dialog opens, and a cancelled dialog returns False.
    ''' </summary>
    Public Function SaveDocument(Optional ByVal SaveAs As Boolean = False, Optional ByVal Index As Integer = 1) As Boolean
        If Not IsNothing(XData.Summary.FileName) And Not SaveAs Then Return Save(XData.Summary.FileName)
        With dlgSaveFile
            ' The suggested name comes from the title without "*", or from the stored file name
            ' when there is one, always without its extension.
            .FileName = System.IO.Path.GetFileNameWithoutExtension(Me.Text.Replace("*", ""))
            If Not IsNothing(XData.Summary.FileName) Then .FileName = System.IO.Path.GetFileNameWithoutExtension(XData.Summary.FileName)
            .Filter = mainres.GetString("filter.vssz") & "|" & mainres.GetString("filter.htm") & "|" & mainres.GetString("filter.rtf") & "|" & mainres.GetString("filter.txt") & "|" & mainres.GetString("filter.c") & "|" & mainres.GetString("filter.cs") & "|" & mainres.GetString("filter.vb.vbs") & "|" & mainres.GetString("filter.r") & "|" & mainres.GetString("filter.pas") & "|" & mainres.GetString("filter.java") & "|" & mainres.GetString("filter.js") & "|" & mainres.GetString("filter.xml") & "|" & mainres.GetString("filter.sql") & "|" & mainres.GetString("filter.all")
            ' FilterIndex is 1-based and counts the entries in the order built above, so the
            ' default of 1 picks the vssz filter and 3 picks the rtf filter.
            .FilterIndex = Index
            If .ShowDialog = DialogResult.OK Then Return Save(.FileName)
        End With
        Return False
    End Function

    Private Function Save(ByVal FileName As String) As Boolean
        Try
            ' The file name is stored before SaveXML runs, so the summary written into the
            ' container already holds the new path. Exports leave Summary.FileName unchanged at
            ' this step.
            If System.IO.Path.GetExtension(FileName).ToLower = ".vssz" Then
                XData.Summary.FileName = FileName
                Script.Tag = XData
            End If
            ' The extension is lower-cased, so "notes.TXT" falls to Case Else and is written by
            ' SaveFile as plain text.
            Select Case System.IO.Path.GetExtension(FileName).ToLower
                ' A failed container write returns False before any bookkeeping, so the title
                ' keeps its "*".
                Case ".vssz" : If Not SaveXML(FileName) Then Return False
                Case ".htm", ".html" : Script.SaveAsHTML(FileName)
                Case ".rtf" : Script.SaveAsRTF(FileName)
                Case Else : Script.SaveFile(FileName)
            End Select
            ' The bookkeeping runs only for these extensions: summary update, tags, title, MRU
            ' list, tab tooltip and clearing the "*". A file saved as, say, ".log" is written, but
            ' the document stays marked modified.
            Select Case System.IO.Path.GetExtension(FileName).ToLower
                Case ".vssz", ".c", ".cs", ".html", ".htm", ".java", ".js", ".pas", ".sql", ".vb", ".vbs", ".xml", ".r", ".rtf", ".txt"
                    XData.Summary.UpdateFileInfo(FileName)
                    Script.Tag = XData
                    Me.Tag = XData
                    Me.Text = System.IO.Path.GetFileName(FileName)
                    VST.UpdateListView(Nothing)
                    VST.UpdateMRUList(FileName, True)
                    frmMain.tabMDIManager.ActiveTab.ToolTip = FileName
                    SetChange(False)
            End Select
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes a VSTScript root whose Bytes attribute holds the script's byte count and whose text
    ''' is those bytes in BinHex, followed by the summary and setting fragments.
    ''' </summary>
    Private Function SaveXML(ByVal FileName As String) As Boolean
        Try
            ' Both readers parse their ToXML output as an element fragment so WriteNode can copy
            ' it into the container unchanged.
            Dim XMLSummary = New Xml.XmlTextReader(XData.Summary.ToXML(True), Xml.XmlNodeType.Element, Nothing)
            Dim XMLSetting As New Xml.XmlTextReader(XData.Setting.ToXML(True), Xml.XmlNodeType.Element, Nothing)

            Using writer As New Xml.XmlTextWriter(FileName, System.Text.Encoding.UTF8)
            writer.Formatting = Xml.Formatting.Indented
            writer.WriteStartDocument()

            Dim stream As New System.IO.MemoryStream()
            ' The script is stored as UTF-8 bytes, and ReadXML passes those same bytes back to
            ' LoadStream without re-encoding.
            Script.SaveStream(stream, System.Text.Encoding.UTF8)
            Dim data(0 To stream.Length - 1) As Byte
            data = stream.ToArray()

            writer.WriteStartElement("VSTScript")
            ' ReadXML sizes its buffer from this attribute, so it must match the BinHex payload: 3
            ' bytes give Bytes="3" and six hex digits.
            writer.WriteAttributeString("Bytes", data.Length.ToString)
            writer.WriteBinHex(data, 0, data.Length)
            writer.WriteNode(XMLSummary, True)
            writer.WriteNode(XMLSetting, True)
            writer.WriteEndElement()

            writer.WriteEndDocument()
            writer.Close()
            End Using
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Scans for the first VSTScript element and loads its bytes into Script; the summary and
    ''' setting nodes are not read here. A file without that element still returns True and leaves
    ''' Script unchanged.
    ''' </summary>
    Public Function ReadXML(ByVal FileName As String) As Boolean
        Try
            Using reader As Xml.XmlTextReader = New Xml.XmlTextReader(FileName)
            ' A document that contains a DTD raises an exception, which is logged and gives False.
            reader.DtdProcessing = Xml.DtdProcessing.Prohibit
            While (reader.Read())
                Select Case reader.Name.ToString
                    Case "VSTScript"
                        ' A Bytes value that is not a number throws here and ends the load with
                        ' False.
                        Dim BytesCount As Int32 = CType(reader.GetAttribute("Bytes"), Int32)
                        Dim data(0 To BytesCount - 1) As Byte
                        ' ReadBinHex decodes the hex text into exactly the number of bytes stated
                        ' in the attribute.
                        reader.ReadBinHex(data, 0, BytesCount)
                        Dim ms As New System.IO.MemoryStream()
                        Dim BWriter As New System.IO.BinaryWriter(ms)
                        BWriter.Write(data, 0, BytesCount)
                        BWriter.Flush()
                        ' The stream must be rewound after writing, or LoadStream would start
                        ' reading at the end and load nothing.
                        ms.Position = 0
                        Script.LoadStream(ms)
                        reader.Close()
                        Return True
                End Select
            End While
            End Using
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Copies the editor's own fifth status panel (index 4) into the main window's cursor-position
    ''' panel, and shows the text length and line count in the row-count panel.
    ''' </summary>
    Private Function UpdateCellPosition() As Boolean
        Try
            With Script
                frmMain.stbMain.Panels("tsbStatusCellPosition").Text = .StatusBarSettings.Panels(4).Text
                frmMain.stbMain.Panels("tsbStatusRowCount").Text = mainres.GetString("cellpos.length") & .Text.Length.ToString & "    " & mainres.GetString("cellpos.lines") & .Lines.Length.ToString
            End With
            Return True
        Catch ex As ArgumentException
            Return False
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Applies the language for the script control
    ''' </summary>
    Public Function ApplyLanguage() As Boolean
        ' A "vst-model.xml" file in the Resources folder under the startup path takes precedence.
        ' Without it, the copy embedded in the resource strings is parsed and opened instead.
        ' Either way, the "VSTScript" configuration is then applied to the editor.
        Try
            'Load the configuration file. 
            With Script
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Resources\vst-model.xml") Then
                    .Configurator.Open(Application.StartupPath & "\Resources\vst-model.xml")
                Else
                    Dim xmlFile As New System.Xml.XmlDocument
                    xmlFile.LoadXml(mainres.GetString("vst-model.xml"))
                    .Configurator.Open(xmlFile)
                End If
                .ApplyConfiguration("VSTScript")
            End With
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Applies setting for script control 
    ''' </summary>
    Public Function ApplySetting() As Boolean
        ' Copies each stored setting onto the editor, the reverse of what frmScript_Load mirrors
        ' onto the toolbar. If one assignment throws, the ones after it are skipped and keep their
        ' old values, and the error is logged.
        Try
            With Script
                .ShowOutliningCollapsers = XData.Setting.ShowOutliningCollapsers
                .ShowIndicatorMargin = XData.Setting.ShowIndicatorMargin
                .WordWrapMarginVisible = XData.Setting.WordWrapMarginVisible
                .ShowUserMargin = XData.Setting.ShowUserMargin
                .ShowLineNumbers = XData.Setting.ShowLineNumbers
                .ShowIndentationGuidelines = XData.Setting.ShowIndentationGuidelines
                .ExtendSelectionToFarRight = XData.Setting.ExtendSelectionToFarRight
                .TransparentSelection = XData.Setting.TransparentSelection
                .ShowIndentationBlockBorders = XData.Setting.ShowIndentationBlockBorders
                .VirtualSpaceMode = XData.Setting.VirtualSpaceMode
                .ShowWhitespaces = XData.Setting.ShowWhitespaces
                .WordWrap = XData.Setting.WordWrap
                .UseTabs = XData.Setting.UseTabs
                .UseTabStops = XData.Setting.UseTabStops
                .ShowSelectionMargin = XData.Setting.ShowSelectionMargin
                .AutoIndentMode = XData.Setting.AutoIndentMode
                .SelectionMarginBackgroundColor = XData.Setting.SelectionMarginBackgroundColor
                .SelectionMarginForegroundColor = XData.Setting.SelectionMarginForegroundColor
                .SelectionMarginWidth = XData.Setting.SelectionMarginWidth
                .TabSize = XData.Setting.TabSize

            End With
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

#End Region

End Class
