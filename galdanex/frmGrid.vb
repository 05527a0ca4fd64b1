''' <summary>
''' A child window that edits one grid document and saves or exports it. SaveDocument works out a
''' target file, asking with a save dialog when needed, and passes it to Save, which writes by
''' extension and then updates the window title, list view, MRU list and tab tooltip. A trailing "*"
''' in the form's title is the unsaved-changes flag: SetChange adds or removes it, CellChanged sets
''' it, and FormClosing reads it to decide whether to ask about saving. Grid cell events keep the
''' main form's status panels, formula box and format toolbar in step with the current cell, and
''' m_Loading holds back the status update until the first activation.
''' </summary>
Public Class frmGrid

    ' Grid class support
    Public XData As New VSTData(VST.DocumentClass.Grid)
    ' File Saving dialog and file type 
    Private WithEvents dlgSaveFile As New System.Windows.Forms.SaveFileDialog
    ' Save/Restore grid print parameters check loading completion
    Private m_Loading As Boolean = True
    ''' <summary>
    ''' Keeps the print preview dialog's caption as it was when the form loaded, before anything
    ''' here alters that dialog.
    ''' </summary>
    Public m_ppdText As String
    ''' <summary>
    ''' Only its HelpRequest event is handled in this class.
    ''' </summary>
    Public WithEvents dlgFont As New System.Windows.Forms.FontDialog
    ' Keys
    Public mKeyEscapePress As Boolean
    Public mExit As Boolean

#Region " Save/Load users data "
    ''' <summary>
    ''' Returns True only when a file was written. With a stored file name and SaveAs False it saves
    ''' straight to that name with no dialog; otherwise it asks for a name, preselecting the
    ''' Index-th filter entry.
    ''' </summary>
    Public Function SaveDocument(Optional ByVal SaveAs As Boolean = False, Optional ByVal Index As Integer = 1) As Boolean
        ' `And` does not short-circuit, so both sides are evaluated; this is harmless because
        ' neither has side effects.
        If Not IsNothing(XData.Summary.FileName) And Not SaveAs Then
            Return Save(XData.Summary.FileName)
        Else
            With dlgSaveFile
                ' The suggested name comes from the window title with the unsaved "*" removed. The
                ' next line replaces it with the stored file name when one exists, so a saved
                ' document keeps its own name.
                .FileName = System.IO.Path.GetFileNameWithoutExtension(Me.Text.Replace("*", ""))
                If Not IsNothing(XData.Summary.FileName) Then .FileName = System.IO.Path.GetFileNameWithoutExtension(XData.Summary.FileName)
                ' Concatenates four resource filters in the order vsgz, xls, pdf, txt; FilterIndex
                ' is 1-based against this order.
                .Filter = XVST.mainres.GetString("filter.vsgz") & "|" & XVST.mainres.GetString("filter.xls") & _
                    "|" & XVST.mainres.GetString("filter.pdf") & "|" & XVST.mainres.GetString("filter.txt")
                .FilterIndex = Index
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Return Save(.FileName)
                End If
            End With
        End If
        ' Reached when the user cancels the dialog, so the caller sees the save as not done.
        Return False
    End Function

    ''' <summary>
    ''' Dispatches on the lowercased extension, so "Data.VSGZ" is treated as ".vsgz". Any exception,
    ''' including the one thrown on a failed SaveFile, is logged and turned into a False result.
    ''' </summary>
    Private Function Save(ByVal FileName As String) As Boolean
        Try
            ' For the native format, the file name is recorded in the summary and attached to the
            ' grid before WriteXml, so the written document carries its own path.
            If System.IO.Path.GetExtension(FileName).ToLower = ".vsgz" Then
                XData.Summary.FileName = FileName
                Grid.Tag = XData
            End If
            Select Case System.IO.Path.GetExtension(FileName).ToLower
                Case ".vsgz" ' Save SVT, XML, Compressed file
                    Grid.WriteXml(FileName)
                    ' A False result from SaveFile is turned into an exception so that it reaches
                    ' the shared error logging in the Catch block below.
                    If Not (XData.Summary.SaveFile(FileName)) Then
                        Throw New VST.VSTException
                    End If
                Case ".xls" ' Save XLS, Microsoft Excel file
                    Grid.SaveExcel(FileName, Me.Text.Replace("*", ""), C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                Case ".pdf" ' Save PDF, Portable Document File
                    Dim p As VST.FlexPdfCreator = New VST.FlexPdfCreator(Grid)
                    p.Save(FileName)
                Case ".txt" ' Save TXT, Ansii Text File
                    Grid.SaveGrid(FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                ' An unsupported extension writes nothing and returns False without touching the
                ' title or change flag.
                Case Else
                    Return False
            End Select
            ' PDF is absent from this list, so after a PDF export the title, MRU list and tooltip
            ' stay as they were, and any "*" remains.
            Select Case System.IO.Path.GetExtension(FileName).ToLower
                Case ".vsgz", _
                    ".xls", _
                    ".txt"
                    XData.Summary.UpdateFileInfo(FileName)
                    Grid.Tag = XData
                    Me.Tag = XData
                    Me.Text = System.IO.Path.GetFileName(FileName)
                    ' Refreshes the shared list view and MRU list, and sets the active MDI tab's
                    ' tooltip to the full path while the title shows only the file name.
                    VST.UpdateListView(Nothing)
                    VST.UpdateMRUList(FileName, True)
                    frmMain.tabMDIManager.ActiveTab.ToolTip = FileName
                    ' Update document change detection
                    SetChange(False)
            End Select
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' The title suffix is the change flag. Stripping every "*" before appending one keeps exactly
    ''' one, so calling this twice with True gives "Sheet*", not "Sheet**". Note that any "*"
    ''' elsewhere in the title is removed too. It always returns True.
    ''' </summary>
    Public Function SetChange(ByVal Changed As Boolean) As Boolean
        If Changed Then
            Me.Text = Me.Text.Replace("*", "") & "*"
            ' Refreshes the main property grid only when a change is marked, not when the flag is
            ' cleared.
            frmMain.PropertyGrid.Refresh()
        Else
            Me.Text = Me.Text.Replace("*", "")
        End If
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Returns False and leaves the status bar alone while m_Loading is set. Otherwise it shows the
    ''' cursor row and column, for example "Row 3  Col 2" with the resource prefix, and copies the
    ''' current cell's display text into the formula box.
    ''' </summary>
    Private Function UpdateCellPosition() As Boolean
        If m_Loading Then Return False
        With Grid
            frmMain.stbMain.Panels("tsbStatusCellPosition").Text = XVST.mainres.GetString("cellpos.row") & .Row.ToString & "  Col " & .Col.ToString
            frmMain.stbMain.Panels("tsbStatusRowCount").Text = .Rows.Count.ToString
            frmMain.txtFormulaCellRef.Text = ""
            frmMain.txtFormulaGrid.Text = .CursorCell.DataDisplay
        End With
        Return True
    End Function

#Region " Page Setup "
    ''' <summary>
    ''' On the first activation m_Loading is still True when Grid_EnterCell runs, so only the
    ''' toolbar format state is refreshed then. Later activations also update the status bar.
    ''' </summary>
    Private Sub frmGrid_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Grid_EnterCell(Nothing, Nothing)
        If frmMain.tlbManager.Tools.Exists("tsbEditPaste2") Then
            ' The paste tool is enabled only while the clipboard holds text, and only if that tool
            ' exists.
            frmMain.tlbManager.Tools.Item("tsbEditPaste2").SharedProps.Enabled = My.Computer.Clipboard.ContainsText
        End If
        ' Cleared last, so every later EnterCell reaches UpdateCellPosition.
        m_Loading = False
    End Sub

    ''' <summary>
    ''' Refreshes the shared list view once the form is disposed.
    ''' </summary>
    Private Sub frmGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        VST.UpdateListView(Nothing)
    End Sub

    Private Sub frmGrid_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim file As String = Me.Text.Replace("*", "")
        ' Leaves the document data on the closed form's Tag.
        Me.Tag = XData
        If Not IsNothing(XData.Summary.FileName) Then file = XData.Summary.FileName
    End Sub

    ''' <summary>
    ''' A "*" in the title triggers a Yes/No/Cancel prompt. Yes saves through SaveDocument, and a
    ''' failed or cancelled save keeps the form open; No closes without saving. Without a "*", a
    ''' document last saved to an existing non-.vsgz file gets a Yes/No confirmation, and No cancels
    ''' the close.
    ''' </summary>
    Private Sub frmGrid_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.Text.EndsWith("*") Then
            Select Case MsgBox(XVST.mainres.GetString("save.modified") & Me.Text.Replace("*", ""), _
                MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    If Not SaveDocument() Then e.Cancel = True
                Case MsgBoxResult.No
                    ' Do nothing
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        ElseIf Not (XData.Summary.FileName Is Nothing) Then
            Dim fi As New System.IO.FileInfo(XData.Summary.FileName)
            If fi.Exists AndAlso (fi.Extension.ToLower <> ".vsgz") Then
                ' The resource text carries literal "\n" sequences, which are turned into real
                ' line breaks for the message box.
                If MsgBox(fi.Name & XVST.mainres.GetString("save.export").Replace("\n", vbCrLf), _
                    MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub


    Private Sub frmGrid_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled stops it going on to parent controls, so only the grid help
        ' topic opens.
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, "index.htm")
    End Sub

    Private Sub frmGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Add PrintPreviewDialog icon
        m_ppdText = Grid.PrintParameters.PrintPreviewDialog.Text
        ' Sets the preview dialog's icon and attaches the toolbar manager's "tsbContextGrid"
        ' context menu to the grid.
        Grid.PrintParameters.PrintPreviewDialog.Icon = My.Resources.print_preview
        frmMain.tlbManager.SetContextMenuUltra(Grid, "tsbContextGrid")
    End Sub
#End Region

#Region " Grid events "
    ''' <summary>
    ''' Any cell edit mirrors the cell's display text into the formula box and marks the document
    ''' changed.
    ''' </summary>
    Private Sub Grid_CellChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Grid.CellChanged
        frmMain.txtFormulaGrid.Text = Grid.CursorCell.DataDisplay
        SetChange(True)
    End Sub

    Private Sub Grid_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.EnterCell
        UpdateCellPosition()
        Dim tsb As Infragistics.Win.UltraWinToolbars.StateButtonTool = Nothing
        ' Tool click and value-changed events are switched off while the buttons and boxes below
        ' are set from the cell style, so these programmatic changes are not handled as user
        ' actions. They are switched back on at the end.
        frmMain.tlbManager.EventManager.SetEnabled(Infragistics.Win.UltraWinToolbars.ToolbarEventIds.ToolClick, False)
        frmMain.tlbManager.EventManager.SetEnabled(Infragistics.Win.UltraWinToolbars.ToolbarEventIds.ToolValueChanged, False)
        With Grid.Selection.StyleNew
            ' With no selection style, the bold, italic, underline and strikeout buttons are
            ' cleared and the font name and size boxes are emptied.
            If Grid.Selection.Style Is Nothing Then
                DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatBold"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
                DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatItalic"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
                DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatUnderline"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
                DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatStrikeout"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
                Dim fonts As Infragistics.Win.UltraWinToolbars.FontListTool = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatFontName"), Infragistics.Win.UltraWinToolbars.FontListTool)
                fonts.Text = ""
                Dim fontsize As Infragistics.Win.UltraWinToolbars.ComboBoxTool = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatFontSize"), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
                fontsize.Text = ""
            Else
                tsb = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatBold"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                tsb.Checked = .Font.Bold
                tsb = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatItalic"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                tsb.Checked = .Font.Italic
                tsb = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatUnderline"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                tsb.Checked = .Font.Underline
                tsb = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatStrikeout"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                tsb.Checked = .Font.Strikeout
                Dim fonts As Infragistics.Win.UltraWinToolbars.FontListTool = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatFontName"), Infragistics.Win.UltraWinToolbars.FontListTool)
                fonts.Text = .Font.Name
                Dim fontsize As Infragistics.Win.UltraWinToolbars.ComboBoxTool = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatFontSize"), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
                fontsize.Text = .Font.Size.ToString
            End If
            Dim h As Infragistics.Win.UltraWinToolbars.StateButtonTool = Nothing
            Dim v As Infragistics.Win.UltraWinToolbars.StateButtonTool = Nothing
            ' Each of the twelve combined alignments maps to one horizontal button and one
            ' vertical button; for example RightCenter checks HorizontalRight and VerticalCenter.
            ' Any other TextAlign value leaves both Nothing, and no alignment button is changed.
            Select Case .TextAlign
                Case C1.Win.C1FlexGrid.TextAlignEnum.CenterBottom
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalBottom"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.CenterTop
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalTop"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.GeneralBottom
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalGeneral"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalBottom"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.GeneralCenter
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalGeneral"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.GeneralTop
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalGeneral"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalTop"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.LeftBottom
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalLeft"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalBottom"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalLeft"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalLeft"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalTop"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.RightBottom
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalRight"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalBottom"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalRight"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                Case C1.Win.C1FlexGrid.TextAlignEnum.RightTop
                    h = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatHorizontalRight"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
                    v = DirectCast(frmMain.tlbManager.Tools.Item("tsbFormatVerticalTop"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
            End Select
            ' Only Checked = True is set here; nothing in this method unchecks the other alignment
            ' buttons.
            If Not h Is Nothing Then h.Checked = True
            If Not v Is Nothing Then v.Checked = True
        End With
        frmMain.tlbManager.EventManager.SetEnabled(Infragistics.Win.UltraWinToolbars.ToolbarEventIds.ToolClick, True)
        frmMain.tlbManager.EventManager.SetEnabled(Infragistics.Win.UltraWinToolbars.ToolbarEventIds.ToolValueChanged, True)
    End Sub

    Private Sub Grid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.GotFocus
        With frmMain
            ' Swaps the main form's general formula box for the grid formula box. Tag points that
            ' box at this form, so it knows which grid window it belongs to.
            .txtFormula.Visible = False
            .txtFormula.Enabled = False
            .txtFormulaGrid.Visible = True
            .txtFormulaGrid.Enabled = True
            .txtFormulaGrid.Tag = Me
            .txtFormulaGrid.Text = Grid.CursorCell.DataDisplay
        End With
    End Sub
    Private Sub Grid_KeyUpEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles Grid.KeyUpEdit
        ' Mirrors the in-cell editor text on each key release, so the formula box follows typing
        ' before the edit is committed.
        frmMain.txtFormulaGrid.Text = Grid.Editor.Text()
    End Sub

    ''' <summary>
    ''' Refuses a file name that another open child window already uses. Cancelling keeps the save
    ''' dialog open so the user can pick a different name.
    ''' </summary>
    Private Sub dlgSaveFile_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dlgSaveFile.FileOk
        If VST.GetExistingChildForm(dlgSaveFile.FileName) IsNot Nothing Then
            MsgBox(XVST.mainres.GetString("file.save.exist"), MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the save help topic from the dialog's Help button.
    ''' </summary>
    Private Sub dlgSaveFile_HelpRequest(ByVal sender As Object, ByVal e As EventArgs) Handles dlgSaveFile.HelpRequest
        VST.ShowHelpTopic(Me, "Save.htm")
    End Sub

    ''' <summary>
    ''' Opens the font help topic from the font dialog's Help button.
    ''' </summary>
    Private Sub dlgFont_HelpRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlgFont.HelpRequest
        VST.ShowHelpTopic(Me, "Font.htm")
    End Sub
#End Region
End Class
