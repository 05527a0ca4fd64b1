' Holds module-wide constants, ODBC entry points, shared print dialogs and the routines that
' connect open spreadsheet books to an R session through a StatConnector. Sheet data reaches R by
' export: RDataSheetRef searches every open book for sheets whose R name appears in a script and
' hands each match to RScriptDataFrame. That routine writes the sheet to a temporary tab-delimited
' file and has R read it back into a data frame. ROutput runs a list of command lines through R's
' source, copies the captured text into a report window and records the commands. RHelp starts R's
' dynamic help server on its first call, caches the server port in m_RhttpdPort, and navigates the
' embedded browser to pages on that server.
Imports System.Text

Imports FarPoint.Win.Spread
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.Misc
Imports C1.Win.C1Chart
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.Printing
Imports System.Runtime.InteropServices
Imports VSTPrintRTF


Partial Public Module VST


    Public Const PREFIX_TEXT As Char = "§"
    Public Const PREFIX_NUMBER As Char = "#"
    Public Const PREFIX_FACTOR As Char = "¤"
    Public Const PREFIX_DATETIME As Char = "~"
    Public Const PREFIX_PERCENT As Char = "%"
    Public Const PREFIX_CURRENCY As Char = "$"
    Public Const PREFIX_NOTHING As Char = " "
    Public Const PREFIX_GENERAL As Char = "‡"

    Public Const LEFT_CHAR As Char = "`"
    Public Const RIGHT_CHAR As Char = "´"

    Public Const VST_COLHEADERWIDTH As Short = Short.MaxValue
    Public Const VST_ROWHEADERWIDTH As Short = 255S

    ''' <summary>
    ''' These return codes follow the ODBC API values that the declarations below return; for
    ''' example, SQL_NO_DATA is 100 and SQL_ERROR is -1.
    ''' </summary>
    Public Const SQL_SUCCESS As Short = 0S
    Public Const SQL_SUCCESS_WITH_INFO As Short = 1
    Public Const SQL_STILL_EXECUTING As Integer = 2
    Public Const SQL_ERROR As Integer = -1
    Public Const SQL_INVALID_HANDLE As Integer = -2
    Public Const SQL_NEED_DATA As Integer = 99
    Public Const SQL_NO_DATA As Integer = 100
    Public Const SQL_PARAM_DATA_AVAILABLE As Integer = 101
    Public Const SQL_DRIVER_PROMPT As Short = 2S

    Public Const MAXBUFLEN As Short = 255S
    Public Const SQL_UNUSED As Integer = 0

    ''' <summary>
    ''' With no Ansi, Unicode or Auto keyword, Declare marshals these String parameters as ANSI.
    ''' Environment and connection handles come back through ByRef IntPtr arguments.
    ''' </summary>
    Public Declare Function SQLAllocEnv Lib "odbc32.dll" (ByRef env As IntPtr) As Short
    Public Declare Function SQLAllocConnect Lib "odbc32.dll" (ByVal env As IntPtr, ByRef lHdbc As IntPtr) As Short
    ''' <summary>
    ''' buf receives the completed connection string and buflen is its capacity. outlen returns the
    ''' actual length, and prompt takes a value such as SQL_DRIVER_PROMPT.
    ''' </summary>
    Public Declare Function SQLDriverConnect Lib "odbc32.dll" (ByVal hDBC As IntPtr, ByVal hWnd As IntPtr, ByVal constr As String, ByVal constrlen As Short, ByVal buf As String, ByVal buflen As Short, ByRef outlen As Short, ByVal prompt As Short) As Short
    Public Declare Function SQLFreeConnect Lib "odbc32.dll" (ByVal lHdbc As IntPtr) As Short
    Public Declare Function SQLFreeEnv Lib "odbc32.dll" (ByVal env As IntPtr) As Short
    Public Declare Function SQLDisconnect Lib "odbc32.dll" (ByVal lHdbc As IntPtr) As Short
    Public Declare Function SQLWritePrivateProfileString Lib "odbccp32.dll" (ByVal section As String, ByVal entry As String, ByVal value As String, ByVal file As String) As Boolean
    Public Declare Function SQLGetDiagRec Lib "odbc32.dll" (ByVal HandleType As Integer, ByVal Handle As Long, ByVal RecNumber As Integer, ByVal Sqlstate As String, ByVal NativeErrorPtr As Long, ByVal MessageText As String, ByVal BufferLength As Integer, ByVal TextLengthPtr As Integer) As Long

    ''' <summary>
    ''' These handle-type codes select which kind of handle SQLGetDiagRec reads diagnostics from.
    ''' </summary>
    Public Const SQL_HANDLE_ENV As Integer = 1
    Public Const SQL_HANDLE_DBC As Integer = 2
    Public Const SQL_HANDLE_STMT As Integer = 3
    Public Const SQL_HANDLE_DESC As Integer = 4
    Public Const SQL_NULL_HANDLE As Integer = 0

    Public Const SQL_NO_NULLS As Integer = 0
    Public Const SQL_NULLABLE As Integer = 1
    Public Const SQL_NULLABLE_UNKNOWN As Integer = 2

    Public CultureInfos As New ArrayList

    ''' <summary>
    ''' This list is filled on the first read of ColFntList. That read sees the list is empty and
    ''' calls InitializeFormulaFunction with a throwaway ComboBox.
    ''' </summary>
    Private m_ColFntList As New List(Of String)
    Dim dlgSaveFile As New SaveFileDialog

#Region "Printing"
    Dim dlgPrint As New PrintDialog
    Dim dlgCommandPageSetup As New PageSetupDialog
    ''' <summary>
    ''' WithEvents lets Handles clauses in this module attach to these objects;
    ''' m_book_PrintPreviewShowing below is one such handler.
    ''' </summary>
    Dim WithEvents docCommandPrint As New PrintDocument
    Dim WithEvents dlgCommandPrintPreview As New PrintPreviewDialog
    Dim dlgHistorydPageSetup As New PageSetupDialog
    Dim WithEvents docHistoryPrint As New PrintDocument
    Dim WithEvents dlgHistoryPrintPreview As New PrintPreviewDialog

    Dim WithEvents m_book As New FarPoint.Win.Spread.FpSpread
#End Region

#Region "R License"
    ''' <summary>
    ''' Zero means the R help server has not been started yet. RHelp stores the real port here once
    ''' and reuses it afterwards.
    ''' </summary>
    Private m_RhttpdPort As Integer = 0
#End Region

    Public VSTApplication As Software
    Public CurrentHelpFile As String = "\Support Files English"
    Public VSTLicenseEvaluation As Boolean = True
    Public LogErrorCount As Integer
    Public LogWarningCount As Integer
    ''' <summary>
    ''' The path is built once, when the module initializes, from the user's temp directory.
    ''' </summary>
    Public VSTCMD As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vstcmd.tmp"
    Public ErrorList As New List(Of ErrorLog)
    Public RibbonGroup As New Dictionary(Of Integer, List(Of Infragistics.Win.UltraWinToolbars.ToolBase))
    Public VSTRLogCommand As New Logging.Log("CommandHistory")

    ' Liste prédéfinie
    Public ReadOnly Property LIST(_default As VST.XDefault) As Infragistics.Win.UltraWinListView.UltraListViewItem
        Get
            ' A new item is built on every read. Its Value shows the "list.none" text when
            ' _default is None and the "list.all" text otherwise; the image is the same in both
            ' cases.
            Dim item As New Infragistics.Win.UltraWinListView.UltraListViewItem
            item.Value = mainres.GetString("list.all")
            If _default = VST.XDefault.None Then item.Value = mainres.GetString("list.none")
            item.Appearance.Image = My.Resources.celltype_blank_48
            Return item
        End Get
    End Property

    Public ReadOnly Property CurrentLanguage As Language
        Get
            ' Any UI culture whose two-letter language is "fr" maps to French, so fr-FR and fr-CA
            ' both do. Every other culture falls back to English.
            If (Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "fr") Then
                Return Language.French
            End If
            Return Language.English
        End Get
    End Property

    Public ReadOnly Property ISOLanguage As String
        Get
            Return Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName
        End Get
    End Property

    Public ReadOnly Property ColFntList As List(Of String)
        Get
            ' An empty list is the only marker that the list has not been loaded. If
            ' initialization adds no entries, it runs again on every read.
            If m_ColFntList.Count = 0 Then InitializeFormulaFunction(New ComboBox)
            Return m_ColFntList
        End Get
    End Property

    Public ReadOnly Property FormulaFunctionActivated As Boolean
        Get
            Return m_FormulaFunctionActivated
        End Get
    End Property

    Public ReadOnly Property CultureInfoActivated As Boolean
        Get
            Return m_CultureInfoActivated
        End Get
    End Property

    Private Sub m_book_PrintPreviewShowing(sender As Object, e As FarPoint.Win.Spread.PrintPreviewShowingEventArgs) Handles m_book.PrintPreviewShowing
        ' A manual start position makes the Left and Top values below take effect, so the preview
        ' exactly covers the main form. Its caption is the current sheet name.
        e.PreviewDialog.ShowInTaskbar = False
        e.PreviewDialog.StartPosition = FormStartPosition.Manual
        With e.PreviewControl.Parent
            .Width = frmMain.Width
            .Height = frmMain.Height
            .Left = frmMain.Left
            .Top = frmMain.Top
            .Text = m_SheetName
        End With
    End Sub

#Region "R"
    Public Function RDataSheetRef(_script As String(), _rconn As STATCONNECTORSRVLib.StatConnector) As Boolean
        ' The script lines are joined with CRLF so the same substring search as the String
        ' overload can run over the whole script.
        Dim xline As String = String.Join(vbCrLf, _script)
        For Each _ChildForm As Form In frmMain.MdiChildren
            If TypeOf (_ChildForm) Is frmBook Then
                Dim _BookContainer As frmBook = DirectCast(_ChildForm, frmBook)
                ' An unsaved book has no FileName, so it uses its window caption with "*" removed.
                ' A saved book uses its file name without extension; for example,
                ' C:\data\Sales.vst gives "Sales". IIf evaluates both branches, and
                ' GetFileNameWithoutExtension returns Nothing for Nothing rather than throwing.
                Dim bookName As String = IIf(_BookContainer.XData.Summary.FileName Is Nothing, _BookContainer.Text.Replace("*", ""), System.IO.Path.GetFileNameWithoutExtension(_BookContainer.XData.Summary.FileName))
                For Each sheet As FarPoint.Win.Spread.SheetView In _BookContainer.Book.Sheets

                    ' The name is built from "book.sheet" and must match the way the script refers
                    ' to the data frame.
                    Dim sheetName As String = VST.RMakeName(bookName + "." + sheet.SheetName)
                    ' The test is a plain substring match, so a name contained inside a longer
                    ' name also triggers an export. Each match sends the sheet's current contents
                    ' to R again.
                    If xline.Contains(sheetName) Then Call RScriptDataFrame(sheet, sheetName, _rconn)
                Next
            End If
        Next
        Return True
    End Function

    Public Function RDataSheetRef(_lines As String, _rconn As STATCONNECTORSRVLib.StatConnector) As Boolean
        For Each _ChildForm As Form In frmMain.MdiChildren
            If TypeOf (_ChildForm) Is frmBook Then
                Dim _BookContainer As frmBook = DirectCast(_ChildForm, frmBook)
                Dim bookName As String = IIf(_BookContainer.XData.Summary.FileName Is Nothing, _BookContainer.Text.Replace("*", ""), System.IO.Path.GetFileNameWithoutExtension(_BookContainer.XData.Summary.FileName))
                For Each sheet As FarPoint.Win.Spread.SheetView In _BookContainer.Book.Sheets

                    Dim sheetName As String = VST.RMakeName(bookName + "." + sheet.SheetName)
                    ' Same search as the array overload, applied to text that is already a single
                    ' string. Both overloads return True whatever happens.
                    If _lines.Contains(sheetName) Then Call RScriptDataFrame(sheet, sheetName, _rconn)
                Next
            End If
        Next
        Return True
    End Function


    Public Function RScriptDataFrame(_sheet As FarPoint.Win.Spread.SheetView, _xdt As String, _rconn As STATCONNECTORSRVLib.StatConnector) As Boolean
        Dim tempfile As String = My.Computer.FileSystem.GetTempFileName
        Dim script As String
        Dim hasColHeader As Boolean
        Dim hasRowHedaer As Boolean

        ' GetClip with -1 takes every column of the first header row. After tabs and line breaks
        ' are removed, any remaining character means at least one header holds text.
        hasColHeader = _sheet.ColumnHeader.GetClip(0, -1, 1, -1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0
        hasRowHedaer = _sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0

        ' The four branches choose which custom headers go into the text file, so the file layout
        ' matches the header flag passed to read.delim.
        If hasColHeader AndAlso hasRowHedaer = True Then
            _sheet.SaveTextFile(tempfile, TextFileFlags.IncludeHeaders, Model.IncludeHeaders.BothCustomOnly, "", vbTab, "")
        ElseIf hasColHeader Then
            _sheet.SaveTextFile(tempfile, TextFileFlags.IncludeHeaders, Model.IncludeHeaders.ColumnHeadersCustomOnly, "", vbTab, "")
        ElseIf hasRowHedaer Then
            _sheet.SaveTextFile(tempfile, TextFileFlags.IncludeHeaders, Model.IncludeHeaders.RowHeadersCustomOnly, "", vbTab, "")
        Else
            _sheet.SaveTextFile(tempfile, TextFileFlags.IncludeHeaders, Model.IncludeHeaders.None, "", vbTab, "")
        End If

        Dim datafile As String = tempfile
        ' Backslashes are doubled and the path is wrapped in quotes to form an R string literal;
        ' for example, C:\Temp\a.tmp becomes "C:\\Temp\\a.tmp".
        tempfile = """" + tempfile.Replace("\", "\\") + """"


        ' Boolean.ToString gives "True", which ToUpper turns into R's TRUE. dec uses the
        ' application culture's decimal separator, so a sheet exported under a comma-decimal
        ' culture reads back as numbers. na.strings maps the configured missing-value text to NA.
        script = _xdt & " <- read.delim(" & tempfile & ", header = " & hasColHeader.ToString.ToUpper & ", sep = ""\t"", na.strings = """ & OptionData.RStringMissingValue & """, dec = """ & My.Application.Culture.NumberFormat.NumberDecimalSeparator & """)"
        Try
            ' The data file is deleted in Finally even if R raises an error; the exception itself
            ' still reaches the caller.
            _rconn.EvaluateNoReturn(script)
        Finally
            IO.File.Delete(datafile)
        End Try

        Return True
    End Function

    ' Variable name from R dataframe
    Public Function RNames(_data As String, Optional _header As Boolean = True) As String()
        Dim _rconn As STATCONNECTORSRVLib.StatConnector = VSTRConnector

        ' The column names are stored in the R variable .xx so they can be fetched with GetSymbol.
        _rconn.EvaluateNoReturn(".xx <- colnames(" & _data & ")")

        Dim list As New List(Of String)
        Dim lst As Object = _rconn.GetSymbol(".xx")
        ' GetSymbol returns a lone String for a one-element vector and a String array otherwise,
        ' so both shapes are handled.
        If TypeOf lst Is String Then
            list.Add(lst.ToString)
        Else
            list.AddRange(DirectCast(_rconn.GetSymbol(".xx"), String()))
        End If
        ' With _header True, the first name is dropped; for a one-column frame this leaves an
        ' empty array.
        If _header Then list.RemoveAt(0)
        Return list.ToArray
    End Function

    ' R script on file -> <source>
    Public Function ROutput(_out As Object, _ls As List(Of String), _Report As Output, ByRef _frm As frmReport) As Boolean
        ' Each command becomes one line of a temporary script. _out is late-bound and must expose
        ' a Text property holding the captured console output.
        Dim scriptFile As String = My.Computer.FileSystem.GetTempFileName
        ' Creation du fichier script
        Using sw As New IO.StreamWriter(scriptFile)
            For Each linecmd As String In _ls
                sw.WriteLine(linecmd)
            Next
        End Using
        Dim scriptPath As String = scriptFile
        scriptFile = """" + scriptFile.Replace("\", "\\") + """"
        Dim scriptline As String
        ' print.eval = TRUE makes sourced expressions print their values as they would at the
        ' console. echo and the deparse length come from the user options.
        scriptline = "source(" + scriptFile + ", echo = " + VST.OptionData.REcho.ToString.ToUpper + ", max.deparse.length = " & VST.OptionData.RMaxDeparseLength & ", print.eval = TRUE, encoding = ""UTF-8"")"

        Try
            ' Errors raised during evaluation are swallowed here, so the script file is always
            ' deleted and any captured text can still be shown.
            VSTRConnector.EvaluateNoReturn(scriptline)
        Catch ex As Exception
        End Try
        IO.File.Delete(scriptPath)

        ' When no output was captured, the routine stops here and writes neither the report nor
        ' the command history.
        If (_out.Text Is Nothing) Then Return False


        ' Output
        Try
            ' When Statut is IsNothing, the report step is skipped but the commands are still
            ' recorded. IsExisting reuses the report form already attached; any other status
            ' creates a new report. _frm is ByRef so the caller receives whichever form was used.
            If _Report.Statut <> VST.OutputStatut.IsNothing Then
                If _Report.Statut = VST.OutputStatut.IsExisting Then
                    _frm = DirectCast(_Report.Form, frmReport)
                Else
                    _frm = DirectCast(frmMain.Create(New frmReport, DocumentClass.Report, False, ""), frmReport)
                End If
                With _frm.Report
                    ' Moving the selection to the end makes each SelectedText assignment append
                    ' rather than overwrite.
                    .SelectionStart = .TextLength
                    .SelectionFont = New Font("Courier New", 10)

                    Dim list As New List(Of String)
                    ' CRLF pairs are removed first, so only bare LF characters count as line
                    ' breaks. For example, "a" LF "b" becomes two lines, while "a" CRLF "b"
                    ' becomes "ab".
                    list.AddRange(Split(_out.Text.Replace(vbCrLf, "").Replace(vbLf, vbCrLf), vbCrLf))
                    For Each line As String In list
                        ' A line starting with the configured prompt string (for example "> ") is
                        ' shown in dark red; all other lines are navy.
                        If Left(line, VST.OptionData.CMDPromptString.Length) = VST.OptionData.CMDPromptString Then
                            .SelectionColor = Color.DarkRed
                        Else
                            .SelectionColor = Color.Navy
                        End If
                        .SelectedText = line & Chr(13) & Chr(10)
                    Next
                    .SelectionColor = Color.Black
                End With
                ' The report is flagged as changed after text is appended.
                _frm.SetChange(True)
            End If

            ' Commands are passed to RAddCommand only after the output step has succeeded.
            RAddCommand(_ls.ToArray)
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

    End Function

    Public Function RHelp(Optional _topic As String = Nothing) As Boolean
        Try
            ' The first call starts the help server and reads its port through the temporary .xx
            ' variable, which is then removed from R.
            If m_RhttpdPort = 0 Then
                VSTRConnector.EvaluateNoReturn("tools::startDynamicHelp()")
                VSTRConnector.EvaluateNoReturn(".xx <- tools:::httpdPort")
                m_RhttpdPort = CInt(VSTRConnector.GetSymbol(".xx"))
                VSTRConnector.EvaluateNoReturn("remove(.xx)")
            End If
            If _topic Is Nothing Then
                _topic = "/doc/html/index.html"
            ElseIf Left(_topic, 2) = "??" Then
                _topic = "/doc/html/Search?pattern=" & _topic.Replace("??", "")
            Else
                ' The topic is evaluated in R and its result is read as a path split on "/". After
                ' the split is reversed, an R help path ending in library/stats/help/lm gives info
                ' = lm, help, stats, library, and therefore /library/stats/html/lm.html. A path
                ' with fewer than four parts throws, and the Catch returns False.
                Dim _res As Object = VSTRConnector.Evaluate(_topic)
                Dim info As New List(Of String)
                info.AddRange(Split(_res.ToString, "/"))
                info.Reverse()
                _topic = "/" & info(3) & "/" & info(2) & "/html/" & info(0) & ".html"
            End If
            _topic = "http://127.0.0.1:" + m_RhttpdPort.ToString + _topic
            With frmMain
                ' If the web pane is already visible it only gets focus. If the command window is
                ' showing, the web pane docks on the right; otherwise it docks at the top.
                If .dockManager.ControlPanes(.pnlWeb).IsInView Then
                    .brwWebBrowser.Focus()
                ElseIf .dockManager.ControlPanes(.pnlCmdWindow).IsInView Then
                    .ShowPanes(.pnlWeb, True, False, Infragistics.Win.UltraWinDock.DockedSide.Right)
                Else
                    .ShowPanes(.pnlWeb, True, True, Infragistics.Win.UltraWinDock.DockedSide.Top)
                End If
                .brwWebBrowser.Navigate(_topic)
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function RHelpRequest(_topic As String, Optional _package As String = "") As Boolean
        Try
            ' Help runs only if the connector is installed, R is active and any named package
            ' loads; a failed check returns False.
            If Not RStatconnInstalled() Then Return False
            If Not RActivated(Nothing) Then Return False
            If _package <> "" AndAlso Not RLoadPackages(VSTRConnector, _package) Then Return False

            Dim tempfile As String = My.Computer.FileSystem.GetTempFileName
            Dim script As String
            Using _sw As New IO.StreamWriter(tempfile)
                Dim _output As Object
                Dim quotedfile As String = """" + tempfile.Replace("\", "\\") + """"
                _sw.WriteLine("help(" & _topic & ")")
                ' The writer is closed before R reads the file so the help line is flushed to
                ' disk; the later Dispose from Using is harmless on a closed writer.
                _sw.Close()
                script = "source(" & quotedfile & ", echo = TRUE)"
                ' The late-bound StringLogDevice becomes R's character output device, so text
                ' produced by the sourced help call is captured in its Text property.
                _output = CreateObject("StatConnTools.StringLogDevice")
                VSTRConnector.SetCharacterOutputDevice(_output.CharDev)
                Try
                    VSTRConnector.EvaluateNoReturn(script)
                Catch Ex As COMException
                    WriteLogMessages(Ex, TraceEventType.Error, VSTRConnector.GetErrorText, True, CommonSound.newerror, False)
                    ' After the error is logged, the captured console text is logged as
                    ' information, with line breaks normalized the same way ROutput does.
                    If _output IsNot Nothing Then WriteLogMessages(New Exception(_output.Text.Replace(vbCrLf, "").Replace(vbLf, vbCrLf)), TraceEventType.Information, "", True, CommonSound.none, True)
                Catch ex As Exception
                End Try


                IO.File.Delete(tempfile)
            End Using

            Return True
        Catch ex As COMException
            WriteLogMessages(ex, TraceEventType.Error, VSTRConnector.GetErrorText, True, CommonSound.newerror, False)
            Return False
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

#End Region

End Module
