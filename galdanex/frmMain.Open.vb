' When GDIPLUS is not defined, this part of the main MDI form opens documents and reacts to ribbon
' tab changes. OpenDocument turns a request into a file name, either a path chosen in an open-file
' dialog or a completed ODBC connection string under the pseudo-name ".odbc", and hands it to
' Open. Open reuses or reloads an already open child, then picks a child form type by the file's
' extension, loads the file, attaches a VSTData as both XData and Tag, and registers the result
' with the tree, the MRU list and the tab tooltip. Status bar, cursor and the start-book flag are
' restored in a Finally block whatever the outcome. The two ribbon handlers clear and set
' AutoShowContextualTab as a whole-row or whole-column tab is left and entered.
#If Not GDIPLUS Then
Imports System.Text
''' ----------------------------------------------------------------------------
''' <description>
''' The frmMain class is the main UI class of this application. It
''' holds virtually all of the control references.
''' </description>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region
#Region " Member Variables "


#End Region
#Region " Data File Operations Methods "
    ''' <summary>
    ''' FileName is either a path or a command keyword: "" shows the full filter list, the Open*
    ''' keywords narrow the filter to one document kind, "ODBC" runs the driver connect dialog, and
    ''' anything else is treated as a path. initdir is used only in the "" case, _import only in the
    ''' ODBC case and print only for a direct path. The method returns Nothing when a dialog is
    ''' cancelled or loading fails.
    ''' </summary>
    Public Function OpenDocument(Optional ByVal FileName As String = "", Optional ByVal print As Boolean = False, Optional ByVal initdir As String = "", Optional ByVal _import As Boolean = False) As System.Windows.Forms.Form
        Select Case FileName
            Case ""
                With dlgOpenFile
                    ' OpenFileDialog.Filter needs description|pattern pairs joined by "|", so the
                    ' joined string is valid only if each resource entry holds complete pairs. The
                    ' filter index the user picks has no effect here, because Open chooses the
                    ' handler from the extension alone.
                    .Filter = XVST.mainres.GetString("filter.galdanex") & "|" & XVST.mainres.GetString("filter.databook") & "|" & XVST.mainres.GetString("filter.dat") & "|" & XVST.mainres.GetString("filter.datachart") & "|" & XVST.mainres.GetString("filter.datagrid") & "|" & XVST.mainres.GetString("filter.datareport") & "|" & XVST.mainres.GetString("filter.script") & "|" & XVST.mainres.GetString("filter.vssz") & "|" & XVST.mainres.GetString("filter.r") & "|" & XVST.mainres.GetString("filter.xls.xlsx") & "|" & XVST.mainres.GetString("filter.rtf") & "|" & XVST.mainres.GetString("filter.txt.csv.tsv") & "|" & XVST.mainres.GetString("filter.all")
                    ' InitialDirectory is set only in this case. The keyword cases below reuse
                    ' whatever dlgOpenFile still holds from an earlier call.
                    .InitialDirectory = initdir
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' PromptToReOpen is True, so choosing a file that is already open asks
                        ' whether to reload it rather than silently focusing it.
                        Return Open(.FileName, True)
                    End If
                End With
            Case "OpenDataBook"
                With dlgOpenFile
                    .Filter = XVST.mainres.GetString("filter.databook") & "|" & XVST.mainres.GetString("filter.dat") & "|" & XVST.mainres.GetString("filter.all")
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The keyword cases rely on Open's default PromptToReOpen of True and
                        ' never pass print or _import.
                        Return Open(.FileName)
                    End If
                End With
            Case "OpenDataChart"
                With dlgOpenFile
                    .Filter = XVST.mainres.GetString("filter.datachart") & "|" & XVST.mainres.GetString("filter.all")
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Return Open(.FileName)
                    End If
                End With
            Case "OpenReport"
                With dlgOpenFile
                    .Filter = XVST.mainres.GetString("filter.datareport") & "|" & XVST.mainres.GetString("filter.all")
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Return Open(.FileName)
                    End If
                End With
            Case "OpenScript"
                With dlgOpenFile
                    .Filter = XVST.mainres.GetString("filter.script") & "|" & XVST.mainres.GetString("filter.all")
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Return Open(.FileName)
                    End If
                End With
            Case "OpenDataGrid"
                With dlgOpenFile
                    .Filter = XVST.mainres.GetString("filter.datagrid") & "|" & XVST.mainres.GetString("filter.all")
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Return Open(.FileName)
                    End If
                End With
            Case "ODBC"
                Dim _henv As IntPtr
                Dim _hdbc As IntPtr
                Dim _ret As Short
                ' The 255-space buffer receives the completed connection string from
                ' SQLDriverConnect, and 255 is passed as its size. _cnstr stays empty, so the
                ' connection is built entirely in the driver's dialog.
                Dim _strconn As String = New String(Chr(32), 255)
                Dim _cnstr As String = ""
                Dim frmop As Form
                Dim _dumret As Short
                Try
                    ' unixODBC keeps what this process read of odbc.ini (20 seconds and more), also after the ODBC
                    ' administrator of Administer... saved a change there; any write through unixODBC, here to a file of
                    ' galdanex's own, makes it read odbc.ini anew.
                    VST.SQLWritePrivateProfileString("galdanex", "ODBC", "read anew", System.IO.Path.Combine(System.IO.Path.GetTempPath(), "galdanex-odbc.ini"))
                    ' Each ODBC step runs only if the previous one returned SQL_SUCCESS. A failed
                    ' environment allocation falls straight through to Return Nothing without any
                    ' message.
                    _ret = VST.SQLAllocEnv(_henv)
                    If _ret = VST.SQL_SUCCESS Then
                        _ret = VST.SQLAllocConnect(_henv, _hdbc)
                        If _ret = VST.SQL_SUCCESS Then
                            _ret = VST.SQLDriverConnect(_hdbc, IntPtr.Zero, _cnstr, Len(_cnstr), _strconn, 255, _ret, 1)
                            If _ret = VST.SQL_SUCCESS Then
                                ' The connection is closed again at once. Only the completed
                                ' string in _strconn is kept, and frmImportODBC uses it to connect
                                ' on its own.
                                _dumret = VST.SQLDisconnect(_hdbc)
                                ' GetExtension(".odbc") is ".odbc", so this pseudo-name steers
                                ' Open into its ODBC branch. The open-child lookup also runs
                                ' against this name.
                                frmop = Open(".odbc", True, _strconn, False, _import)
                                Return frmop
                            Else
                                Throw New Exception("Error while connecting to database")
                            End If
                        Else
                            ' The environment handle is freed on this path, where only the
                            ' connection allocation failed.
                            _dumret = VST.SQLFreeEnv(_henv)
                        End If
                    End If
                Catch ex As Exception
                    ' The connection error thrown above lands here, is logged as an Error with a
                    ' sound, and control falls to Return Nothing.
                    VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                End Try
            Case Else
                ' A path passed in directly opens with PromptToReOpen False, so an already open
                ' file is focused and returned instead of being reloaded.
                Return Open(FileName, False, "", print)
        End Select
        ' This is reached after a cancelled dialog, a failed ODBC setup or a logged exception.
        Return Nothing
    End Function

    ''' <summary>
    ''' For Open App
    ''' </summary>
    Private Function Open(ByVal FileName As String, Optional ByVal PromptToReOpen As Boolean = True,
                          Optional ByVal _cnstr As String = "", Optional ByVal _print As Boolean = False,
                          Optional ByVal _import As Boolean = False) As Form

        ' Open keeps one local per branch of the extension switch, and each branch returns its own
        ' form. Every branch builds the form, loads the file, sets XData and Tag, shows the form
        ' and returns it, and any exception becomes a logged message and Nothing.
        Dim lstBook As frmBook
        Dim lstBookReadText As frmBook
        Dim lstBookReadCSV As frmBook
        Dim lstBookReadTab As frmBook
        Dim lstReportRTF As frmReport
        Dim lstReport As frmReport
        Dim lstGrid As frmGrid
        Dim lstScript As frmScript
        Dim lstBookExcel As frmBook
        Dim lstImportODBC As frmImportODBC

        ' With PromptToReOpen, Yes closes the open copy and continues to load a fresh one, while
        ' No returns the open copy unchanged. Without PromptToReOpen, the open copy is focused and
        ' returned with no question.
        Dim existingForm As System.Windows.Forms.Form = VST.GetExistingChildForm(FileName)
        If Not existingForm Is Nothing Then
            If PromptToReOpen Then
                Dim result As DialogResult = MsgBox(XVST.mainres.GetString("file.exist"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                If result = DialogResult.Yes Then
                    existingForm.Close()
                Else
                    Return existingForm
                End If
            Else
                existingForm.Focus()
                Return existingForm
            End If
        End If

        ' The form repaints before the wait cursor appears, so the area behind the closed message
        ' box or dialog does not stay blank while loading blocks the UI thread.
        Me.Refresh()
        ' _dtb is declared outside the inner Try so that the OdbcException filter at the catch can
        ' inspect how much data was filled.
        Dim _dtb As New DataTable
        ' The inner Try turns failures into a logged message and Nothing. The outer Finally also
        ' runs after every Return inside the branches, so the status bar and cursor are always
        ' reset.
        Try
            Try
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ' Panel 0 is hidden and the loading panel shows the file name until the Finally
                ' block swaps them back. The explicit Refresh is needed because the thread stays
                ' busy loading.
                stbMain.Panels(0).Visible = False
                stbMain.Panels("tsbStatusLoadingFile").Visible = True
                stbMain.Panels("tsbStatusLoadingFile").Text = XVST.mainres.GetString("file.loading") & FileName
                stbMain.Refresh()
                ' The extension is lowercased, so "Data.CSV" takes the ".csv" branch. A name with
                ' no extension yields "" and falls to the bad-format message.
                Select Case System.IO.Path.GetExtension(FileName).ToLower
                    Case ".odbc"
                        Dim _OpenBook As frmBook
                        Dim ss As FarPoint.Win.Spread.SheetView
                        ' Import mode needs the active MDI child to be a frmBook. The new sheet is
                        ' inserted at that book's active sheet index.
                        If (_import) Then ' if this odbc is for import data then bring it current workbook
                            _OpenBook = CType(ActiveMdiChild, frmBook)
                            ss = _OpenBook.NewSheet(New FarPoint.Win.Spread.SheetView, _OpenBook.Book.ActiveSheetIndex)
                        Else
                            _OpenBook = New frmBook
                            ss = _OpenBook.Book.ActiveSheet
                        End If
                        ' frmImportODBC receives the completed connection string. Using disposes
                        ' the dialog at the end of the block, including on the Cancel return.
                        lstImportODBC = New frmImportODBC(_cnstr)
                        Using lstImportODBC
                            If lstImportODBC.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                                Return Nothing
                            End If
                            Me.Refresh()
                            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                            ' The adapter comes from the dialog. An OdbcException thrown here
                            ' while _dtb still has no rows or no columns is handled as a warning
                            ' by the filtered catch.
                            lstImportODBC.DataAdapter.Fill(_dtb) 'For Import ODBC
                            ' The sheet is bound directly to _dtb, with automatic cell types and
                            ' column sizing turned off. New rows are allowed on the bound sheet.
                            With ss
                                .DataSource = _dtb
                                .DataAllowAddNew = True
                                .DataAutoCellTypes = False
                                .DataAutoSizeColumns = False
                            End With
                            ' Only a newly created book gets a number, a parent, XData and a tree
                            ' node. In import mode the active book already has all of these. For
                            ' example, a counter of 3 becomes 4, and "4" is appended to the form's
                            ' current Text.
                            If Not _import Then
                                LastDocumentNumber = LastDocumentNumber + 1
                                With _OpenBook
                                    .MdiParent = Me
                                    .Text = .Text & LastDocumentNumber
                                    .XData = New VSTData(VST.DocumentClass.Book)
                                    ' The document summary is taken from what the user entered in
                                    ' the import dialog, not from any file.
                                    .XData.Summary.Source = lstImportODBC.Summary.Source
                                    .XData.Summary.Title = lstImportODBC.Summary.Title
                                    .XData.Summary.Subject = lstImportODBC.Summary.Subject
                                    .XData.Summary.Comment = lstImportODBC.Summary.Comment
                                    .XData.Summary.Category = lstImportODBC.Summary.Category
                                    .Tag = .XData
                                    .Show()
                                End With
                                TreeAddRoot(_OpenBook)
                                If Not IsNothing(tabMDIManager.ActiveTab) Then tabMDIManager.ActiveTab.ToolTip = FileName
                            End If
                        End Using
                        ' Both modes mark the book as changed, because the imported data exists in
                        ' no saved file yet.
                        _OpenBook.SetChange(True)
                        Return _OpenBook
                    Case ".vstz", ".vstx", ".vstu", ".vst"
                        lstBook = New frmBook
                        With lstBook
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            ' A False from Book.Open becomes an exception with a localized
                            ' message. The general catch logs it, and the form is never shown.
                            If Not .Book.Open(FileName) Then
                                Throw New Exception(XVST.mainres.GetString("error.file.opening") & FileName)
                            End If
                            ' A VSTData stored in the book file itself is reused, with only its
                            ' file info refreshed. Otherwise a fresh VSTData is built from the
                            ' file info.
                            If Not (IsNothing(.Book.Tag)) AndAlso (TypeOf .Book.Tag Is VSTData) Then
                                .XData = CType(.Book.Tag, VSTData)
                                .XData.Summary.UpdateFileInfo(FileName)
                            Else
                                .XData = New VSTData(VST.DocumentClass.Book, New System.IO.FileInfo(FileName))
                            End If
                            .Tag = .XData
                            ' The password prompt runs before Show. Cancelling it closes the
                            ' hidden form and returns Nothing, so neither the tree nor the MRU
                            ' list records the file.
                            If .XData.Summary.GetPassword() <> "" Then
                                Dim f As New frmPassword(.XData.Summary.GetPassword(), True)
                                Using f
                                    If (f.ShowDialog() <> Windows.Forms.DialogResult.OK) Then
                                        lstBook.Close()
                                        Return Nothing
                                    End If
                                End Using
                            End If
                            .Show()
                        End With
                        TreeAddRoot(lstBook)
                        VST.UpdateMRUList(FileName, True)
                        If Not IsNothing(tabMDIManager.ActiveTab) Then tabMDIManager.ActiveTab.ToolTip = FileName

                        ''for the case just open application not have any child yet and StartNewBook option is turn on
                        ''delete this child and show contextual tab
                        If (m_StartNewBook AndAlso LastDocumentNumber = 1) Then
                            Dim form As Form
                            For Each form In MdiChildren
                                If (TypeOf form Is frmBook) AndAlso (Microsoft.VisualBasic.Right(form.Text, 1) = "1") Then
                                    form.Close()
                                    Exit For
                                End If
                            Next
                            UpdateContextualTab()
                        End If

                        ' Printing happens only here, after Show, and covers only the book's
                        ' active sheet.
                        If _print Then lstBook.Book.PrintSheet(lstBook.Book.ActiveSheet)
                        Return lstBook

                    ' Grid, chart, report and script branches add no tree node. Only frmBook
                    ' results go through TreeAddRoot.
                    Case ".vsgz", ".vsgx"
                        lstGrid = New frmGrid
                        With lstGrid
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .Grid.ReadXml(FileName)
                            .XData = New VSTData(VST.DocumentClass.Grid, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            ' SetChange(False) keeps a freshly loaded grid from reading as
                            ' modified.
                            .SetChange(False)
                            .Show()
                        End With
                        VST.UpdateMRUList(FileName, True)
                        If Not IsNothing(tabMDIManager.ActiveTab) Then tabMDIManager.ActiveTab.ToolTip = FileName
                        Return lstGrid
                    Case ".xls", ".xlsx"
                        lstBookExcel = New frmBook
                        ' The Excel file is loaded before the form gets a parent or text, and a
                        ' False result throws before the form is shown.
                        If Not lstBookExcel.Book.OpenExcel(FileName) Then
                            Throw New Exception(XVST.mainres.GetString("error.file.opening") & FileName)
                        End If
                        With lstBookExcel
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .XData = New VSTData(VST.DocumentClass.Book, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            .SetChange(False)
                            lstBookExcel.Show()
                        End With
                        TreeAddRoot(lstBookExcel)
                        VST.UpdateMRUList(FileName, True)
                        tabMDIManager.ActiveTab.ToolTip = FileName
                        Return lstBookExcel
                    ' Only .vssz is read as XML, and every other extension here is loaded as plain
                    ' text into the script editor. ApplyLanguage runs for .vssz and .r only.
                    ' ApplySetting runs for .vssz only, after XData and Tag are set.
                    Case ".c", ".cs", ".html", ".htm", ".java", ".js", ".pas", ".sql", ".vb", ".vbs", ".xml", ".r", ".vssz"
                        lstScript = New frmScript
                        With lstScript
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)

                            If System.IO.Path.GetExtension(FileName).ToLower = ".vssz" Then
                                .ReadXML(FileName)
                            Else
                                .Script.LoadFile(FileName)
                            End If

                            If System.IO.Path.GetExtension(FileName).ToLower = ".vssz" OrElse System.IO.Path.GetExtension(FileName).ToLower = ".r" Then
                                lstScript.ApplyLanguage()
                            End If

                            .XData = New VSTData(VST.DocumentClass.Script, New System.IO.FileInfo(FileName))
                            .Tag = .XData

                            If System.IO.Path.GetExtension(FileName).ToLower = ".vssz" Then
                                lstScript.ApplySetting()
                            End If
                            .SetChange(False)
                            .Show()
                        End With
                        VST.UpdateMRUList(FileName, True)
                        If Not IsNothing(tabMDIManager.ActiveTab) Then tabMDIManager.ActiveTab.ToolTip = FileName
                        Return lstScript

                    Case ".txt"
                        lstBookReadText = New frmBook
                        ' The delimiter comes from the TextExportVariableDelimiter option, with
                        ' the two-character sequence \t turned into a real tab. For example, "\t"
                        ' becomes a tab while ";" is passed unchanged. Headers, case delimiter and
                        ' encoding come from the text-import options.
                        lstBookReadText.Book.ActiveSheet.LoadTextFile(FileName, FarPoint.Win.Spread.TextFileFlags.None, VST.OptionData.TextImportIncludeHeaders, VST.OptionData.TextImportCaseDelimiter, VST.OptionData.TextExportVariableDelimiter.Replace("\t", vbTab), "", CType(VST.OptionData.TextImportEncoding, System.Text.Encoding))
                        With lstBookReadText
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .XData = New VSTData(VST.DocumentClass.Book, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            lstBookReadText.Show()
                        End With
                        TreeAddRoot(lstBookReadText)
                        VST.UpdateMRUList(FileName, True)
                        tabMDIManager.ActiveTab.ToolTip = FileName
                        Return lstBookReadText
                    Case ".csv"
                        lstBookReadCSV = New frmBook
                        ' CSV always uses a comma, whatever the delimiter option says, and
                        ' otherwise uses the same import options as .txt.
                        lstBookReadCSV.Book.ActiveSheet.LoadTextFile(FileName, FarPoint.Win.Spread.TextFileFlags.None, VST.OptionData.TextImportIncludeHeaders, VST.OptionData.TextImportCaseDelimiter, ",", "", CType(VST.OptionData.TextImportEncoding, System.Text.Encoding))
                        With lstBookReadCSV
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .XData = New VSTData(VST.DocumentClass.Book, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            lstBookReadCSV.Show()
                        End With
                        TreeAddRoot(lstBookReadCSV)
                        VST.UpdateMRUList(FileName, True)
                        tabMDIManager.ActiveTab.ToolTip = FileName
                        Return lstBookReadCSV
                    Case ".tsv"
                        lstBookReadTab = New frmBook
                        ' TSV always uses a tab character as its delimiter.
                        lstBookReadTab.Book.ActiveSheet.LoadTextFile(FileName, FarPoint.Win.Spread.TextFileFlags.None, VST.OptionData.TextImportIncludeHeaders, VST.OptionData.TextImportCaseDelimiter, vbTab, "", CType(VST.OptionData.TextImportEncoding, System.Text.Encoding))
                        With lstBookReadTab
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .XData = New VSTData(VST.DocumentClass.Book, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            lstBookReadTab.Show()
                        End With
                        TreeAddRoot(lstBookReadTab)
                        VST.UpdateMRUList(FileName, True)
                        tabMDIManager.ActiveTab.ToolTip = FileName
                        Return lstBookReadTab
                    ' These chart extensions load a whole saved chart into a new frmChart.
                    Case ".vscz", ".vscx", ".vsc"
                        Dim _chtmdichild As New frmChart
                        With _chtmdichild
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .Chart.LoadChartFromFile(FileName)
                            .XData = New VSTData(VST.DocumentClass.Chart, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            .Show()
                        End With
                        VST.UpdateMRUList(FileName, True)
                        tabMDIManager.ActiveTab.ToolTip = FileName
                        Return _chtmdichild
                    ' .vscd loads only data, into the first chart group of a new chart, so
                    ' everything else keeps frmChart's defaults.
                    Case ".vscd"
                        Dim _chtdtlmdichild As New frmChart
                        With _chtdtlmdichild
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .Chart.ChartGroups(0).ChartData.LoadDataFromFile(FileName)
                            .XData = New VSTData(VST.DocumentClass.Chart, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            .Show()
                        End With
                        VST.UpdateMRUList(FileName, True)
                        tabMDIManager.ActiveTab.ToolTip = FileName
                        Return _chtdtlmdichild
                    ' Saved reports are read as XML, while .rtf below is loaded into the report's
                    ' rich text box as RichText.
                    Case ".vsrz", ".vsrx"
                        lstReport = New frmReport
                        With lstReport
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .ReadXML(FileName)
                            .XData = New VSTData(VST.DocumentClass.Report, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            .SetChange(False)
                            .Show()
                        End With
                        VST.UpdateMRUList(FileName, True)
                        tabMDIManager.ActiveTab.ToolTip = FileName
                        Return lstReport
                    Case ".rtf"
                        lstReportRTF = New frmReport
                        With lstReportRTF
                            .MdiParent = Me
                            .Text = System.IO.Path.GetFileName(FileName)
                            .Report.LoadFile(FileName, System.Windows.Forms.RichTextBoxStreamType.RichText)
                            .XData = New VSTData(VST.DocumentClass.Report, New System.IO.FileInfo(FileName))
                            .Tag = .XData
                            .SetChange(False)
                            .Show()
                        End With
                        VST.UpdateMRUList(FileName, True)
                        tabMDIManager.ActiveTab.ToolTip = FileName
                        Return lstReportRTF
                    ' Unknown extensions show a message and return Nothing. The Finally block
                    ' still restores the status bar and cursor.
                    Case Else
                        MsgBox(XVST.mainres.GetString("file.bad.format"))
                        Return Nothing
                End Select
            Catch ex1 As System.Data.Odbc.OdbcException When _dtb.Rows.Count = 0 Or _dtb.Columns.Count = 0
                VST.WriteLogMessages(ex1, TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
                Return Nothing
            Catch ex2 As System.IO.FileNotFoundException
                ' A missing file calls UpdateMRUList with False, the opposite flag to the one
                ' every successful branch passes, and is then logged as a warning.
                VST.UpdateMRUList(FileName, False)
                VST.WriteLogMessages(ex2, TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
                Return Nothing
            Catch ex As Exception
                VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                Return Nothing
            End Try
        Finally
            ' Clearing m_StartNewBook here, whether the open succeeded or failed, is what limits
            ' the start-book replacement to the first Open call.
            m_StartNewBook = False
            stbMain.Panels(0).Visible = True
            stbMain.Panels("tsbStatusLoadingFile").Visible = False
            VST.UpdateListView(Nothing)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Function

#End Region

#Region "Contextual Tab Handle"

    ''' <summary>
    ''' In AfterRibbonTabSelected, SelectedTab is the newly entered tab. Entering SelectedColumn or
    ''' SelectedRow while the first selection spans whole rows or columns sets
    ''' AutoShowContextualTab. The before-handler below clears it under the same test, using the tab
    ''' being left.
    ''' </summary>
    Private Sub tlbManager_AfterRibbonTabSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.RibbonTabEventArgs) Handles tlbManager.AfterRibbonTabSelected
        If m_Loading Then Exit Sub

        Dim ribbon As Infragistics.Win.UltraWinToolbars.Ribbon = Me.tlbManager.Ribbon
        If (TypeOf ActiveMdiChild Is frmBook) Then
            If (AvoidAutoContext) Then
                Exit Sub
            End If
            If ((ribbon.SelectedTab.Key = "SelectedColumn") OrElse (ribbon.SelectedTab.Key = "SelectedRow")) Then
                ' GetSelection(0) is the first selection range, and Nothing means nothing is
                ' selected.
                Dim range As FarPoint.Win.Spread.Model.CellRange = CType(ActiveMdiChild, frmBook).Book.ActiveSheet.GetSelection(0)
                If range Is Nothing Then
                    Exit Sub
                End If
                ' A Row of -1 marks whole columns and a Column of -1 marks whole rows. For
                ' example, selecting all of column B gives Row -1 and Column 1.
                If ((range.Row = -1) OrElse (range.Column = -1)) Then
                    AutoShowContextualTab = True
                End If
            End If

        ElseIf (TypeOf ActiveMdiChild Is frmScript) Then

        End If
    End Sub

    ''' <summary>
    ''' In BeforeRibbonTabSelected, SelectedTab is still the tab being left. Leaving a row or column
    ''' tab with a whole-line selection therefore clears AutoShowContextualTab.
    ''' </summary>
    Private Sub tlbManager_BeforeRibbonTabSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeRibbonTabSelectedEventArgs) Handles tlbManager.BeforeRibbonTabSelected
        If m_Loading Then Exit Sub
        Dim ribbon As Infragistics.Win.UltraWinToolbars.Ribbon = Me.tlbManager.Ribbon
        If (TypeOf ActiveMdiChild Is frmBook) Then
            If (AvoidAutoContext) Then
                Exit Sub
            End If
            If ((ribbon.SelectedTab.Key = "SelectedColumn") OrElse (ribbon.SelectedTab.Key = "SelectedRow")) Then
                Dim range As FarPoint.Win.Spread.Model.CellRange = CType(ActiveMdiChild, frmBook).Book.ActiveSheet.GetSelection(0)
                If range Is Nothing Then
                    Exit Sub
                End If
                If ((range.Row = -1) OrElse (range.Column = -1)) Then
                    AutoShowContextualTab = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws a fixed sentence into a 90 by 50 rectangle at (10, 10). EllipsisWord cuts the text at
    ''' a word boundary and ends it with an ellipsis.
    ''' </summary>
    Private Sub ShowStringTrimming(ByVal e As PaintEventArgs)
        Dim formatDrawer As New StringFormat
        Dim text As String = "Not everything that can be counted counts, and not everything that counts can be counted."

        ' Set format options to EllipsisWord.
        formatDrawer.Trimming = StringTrimming.EllipsisWord

        ' Draw string to screen.
        e.Graphics.DrawString(text, Me.Font, Brushes.Black, New RectangleF(10.0F, 10.0F, 90.0F, 50.0F), formatDrawer)
    End Sub

#End Region

End Class
#End If
