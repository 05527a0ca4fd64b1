' Connects the application to an R engine through the StatConnector COM server and moves data
' between .NET objects and the R workspace. RStatconnInstalled checks the registry for R and
' statconn, and RActivated creates and initializes the one shared VSTRConnector. Most public entry
' points call these two first, and each passes a fresh StringLogDevice so that R console output
' can be read back. Data goes to R through temporary files that R reads with read.delim or source,
' and each file is deleted afterwards. Results come back either through GetSymbol on short-lived R
' variables such as .xx, or as captured console text that is pasted into a Spread sheet. The rest
' of the module holds helpers for R-style names, command history, spell-check languages, group
' boxes and axis pairs.
Option Explicit On

Imports System.IO

Imports FarPoint.Win.Spread

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView

Imports STATCONNECTORSRVLib

Partial Public Module VST

    ''' <summary>
    ''' The one connector used by every R helper here; only RActivated creates it, so code that uses
    ''' it directly must run after a successful RActivated call.
    ''' </summary>
    Public VSTRConnector As StatConnector
    ''' <summary>
    ''' Becomes True once the connector has been created and initialized; RClosing closes the
    ''' connector only while this is True.
    ''' </summary>
    Private m_RActivated As Boolean
    ''' <summary>
    ''' Caches a passed install check, so the registry probes and install prompts run only until the
    ''' first success in the process.
    ''' </summary>
    Private m_RStatconnInstalled As Boolean

    ''' <summary>
    ''' Supplies the missing-value marker for R imports and the command window's prompt, font and
    ''' colours.
    ''' </summary>
    Public OptionData As Preferences

    ''' <summary>
    ''' Setup runs only on the first call: it creates the connector, initializes it for R and
    ''' sources four function definitions from resources. The output binding runs on every call, so
    ''' each caller's new log device receives the console output of its own later commands. On
    ''' failure it logs the error and returns False; for COM errors the connector's error text is
    ''' included.
    ''' </summary>
    Public Function RActivated(Optional _out As Object = Nothing) As Boolean
        Try
            If (Not m_RActivated) Then
                ' An instance is created late-bound from the ProgID only to obtain its runtime
                ' type, and Activator then builds the instance that is kept as the typed
                ' interface.
                Dim rType As Type = CreateObject("STATCONNECTORSRVLib.StatConnector").GetType()
                VSTRConnector = CType(Activator.CreateInstance(rType), StatConnector)
                VSTRConnector.Init("R")
                RSource(XVST.mainres.GetString("r.function.code.COLPERCENT"))
                RSource(XVST.mainres.GetString("r.function.code.ROWPERCENT"))
                RSource(XVST.mainres.GetString("r.function.code.TOTPERCENT"))
                RSource(XVST.mainres.GetString("r.function.code.summary.vst"))
                ' If creation or Init throws, the flag stays False and the next call starts the
                ' whole setup again.
                m_RActivated = True
            End If
            If (_out IsNot Nothing) Then _out.BindToServerOutput(VSTRConnector)
            RActivated = True
        Catch ex As Runtime.InteropServices.COMException
            WriteLogMessages(ex, TraceEventType.Error, If(VSTRConnector IsNot Nothing, VSTRConnector.GetErrorText, Nothing), True, CommonSound.newerror)
            RActivated = False
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            RActivated = False
        End Try
    End Function

    ''' <summary>
    ''' Loads an NMath DataFrame into the R variable named by _data through a temporary
    ''' tab-delimited file. If list views are given, their item keys are then set to the new R
    ''' column names. There is no activation check here; the connector must already be live.
    ''' </summary>
    Public Function RDataFrame(ByVal _df As CenterSpace.NMath.Stats.DataFrame, _
                               ByVal _data As String, _
                               Optional ByRef _lvw As Infragistics.Win.UltraWinListView.UltraListView = Nothing, _
                               Optional ByRef _lvw2 As Infragistics.Win.UltraWinListView.UltraListView = Nothing) As Boolean
        Try

            Dim stemp As String = My.Computer.FileSystem.GetTempFileName
            ' Written tab-separated so that it matches sep = "\t" in the read.delim command built
            ' below.
            _df.Save(stemp, True, True, vbTab)
            Dim sfile As String = stemp

            ' R string literals treat a backslash as an escape, so each one is doubled;
            ' C:\Temp\a.tmp becomes "C:\\Temp\\a.tmp" with the quotes included.
            stemp = """" & stemp.Replace("\", "\\") & """"
            ' Cells equal to the configured missing-value marker become NA, and dec follows the
            ' application culture, so under a culture that writes 1,5 the decimal separator passed
            ' is ",".
            Dim cmd As String = _data & " <- read.delim(" & _
                                stemp & _
                                ", sep = ""\t""" & _
                                ", na.strings = """ & OptionData.RStringMissingValue & """" & _
                                ", dec = """ & My.Application.Culture.NumberFormat.NumberDecimalSeparator & """" & _
                                ")"
            ' The Finally deletes the temp file even when evaluation throws; the exception still
            ' reaches the outer handlers.
            Try
                VSTRConnector.EvaluateNoReturn(cmd)
            Finally
                File.Delete(sfile)
            End Try


            If (_lvw IsNot Nothing Or _lvw2 IsNot Nothing) Then
                Dim _nms As New List(Of String)
                With VSTRConnector
                    ' The names pass through the scratch variable .xx, which is removed straight
                    ' after reading so it does not stay in the workspace.
                    .EvaluateNoReturn(".xx <- colnames(" & _data & ")")
                    _nms.AddRange(CType(.GetSymbol(".xx"), String()))
                    .EvaluateNoReturn("remove(.xx)")
                End With
                ' The first two R column names are dropped, so the first list item gets the
                ' frame's third column name, the second item the fourth, and so on.
                _nms.RemoveAt(0)
                _nms.RemoveAt(0)

                If (_lvw IsNot Nothing) Then RSetColNames(_lvw, _nms)
                If (_lvw2 IsNot Nothing) Then RSetColNames(_lvw2, _nms)
            End If

            Return True

        Catch ex As Runtime.InteropServices.COMException
            WriteLogMessages(ex, TraceEventType.Error, VSTRConnector.GetErrorText, True, CommonSound.newerror)
            Return False

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Runs a block of R code by writing it to a temp file and sourcing it. RActivated uses it
    ''' right after Init, so it depends only on the connector existing.
    ''' </summary>
    Public Function RSource(ByVal _str As String, Optional ByVal _echo As Boolean = False) As Boolean
        Try
            Dim stemp As String = My.Computer.FileSystem.GetTempFileName
            Using stest As New IO.StreamWriter(stemp)
                stest.WriteLine(_str)
            End Using
            Dim sfile As String = stemp

            stemp = """" & stemp.Replace("\", "\\") & """"
            ' ToUpper turns the Boolean into an R literal; with _echo False the command is
            ' source("C:\\...\\x.tmp", echo = FALSE).
            Dim cmd As String = "source(" & _
                                stemp & _
                                ", echo = " & _
                                _echo.ToString.ToUpper & ")"
            Try
                VSTRConnector.EvaluateNoReturn(cmd)
            Finally
                File.Delete(sfile)
            End Try
            Return True

        Catch ex As Runtime.InteropServices.COMException
            WriteLogMessages(ex, TraceEventType.Error, VSTRConnector.GetErrorText, True, CommonSound.newerror)
            Return False

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Runs each string as its own sourced script, in order, and stops at the first one that fails.
    ''' _LogDevice receives every command text before it runs, plus R's captured output when a run
    ''' fails. Required packages are loaded first, and _AddCommand also records each command in the
    ''' command history.
    ''' </summary>
    Public Function RSource(ByVal _line As List(Of String), _
                             ByVal _LogDevice As List(Of String), _
                             Optional ByVal _packages As List(Of String) = Nothing, _
                             Optional ByVal _AddCommand As Boolean = False) As Boolean
        Try
            ' These early returns happen before _LogDevice is cleared, so the list keeps its
            ' previous contents when R is unavailable.
            If (Not RStatconnInstalled) Then Return False
            Dim lLog As Object = CreateObject("StatConnTools.StringLogDevice")
            If (Not RActivated(lLog)) Then Return False

            If (_packages IsNot Nothing) Then
                If (Not RLoadPackages(VSTRConnector, _packages)) Then Return False
            End If

            _LogDevice.Clear()
            For Each lsource As String In _line

                Dim stemp, stemp2 As String
                stemp = My.Computer.FileSystem.GetTempFileName
                Using stest As New IO.StreamWriter(stemp)
                    ' Forward slashes are used here instead of doubled backslashes; R accepts them
                    ' as path separators on Windows.
                    stemp2 = """" & stemp.Replace("\", "/") & """"
                    _LogDevice.Add(lsource)
                    If (_AddCommand) Then RAddCommand(lsource)
                    ' The writer is closed before sourcing so that R reads the complete file; the
                    ' later dispose at End Using has no further effect.
                    stest.WriteLine(lsource) : stest.Close()

                    Dim cmd As String
                    ' print.eval = TRUE prints each top-level value as the console would, which is
                    ' what the bound log device captures.
                    cmd = "source(" & stemp2 & ", echo = FALSE, print.eval = TRUE, encoding = ""UTF-8"")"
                    Try
                        VSTRConnector.EvaluateNoReturn(cmd)
                    Catch ex As Exception
                        ' CRLF pairs are removed and bare LF breaks become CRLF, so an R output of
                        ' "x" LF "y" becomes two Windows lines.
                        If (lLog.Text IsNot Nothing) Then _LogDevice.Add(lLog.Text.Replace(vbCrLf, "").Replace(vbLf, vbCrLf))
                        ' Deleted here because the Return skips the delete that follows the inner
                        ' Try.
                        File.Delete(stemp)
                        Return False
                    End Try
                    File.Delete(stemp)
                End Using
            Next
            Return True
        Catch ex As Runtime.InteropServices.COMException
            WriteLogMessages(ex, TraceEventType.Error, VSTRConnector.GetErrorText, True, CommonSound.newerror)
            Return False
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows an R object in a Spread sheet by capturing its printed text and pasting it in as
    ''' clipboard text. Row one becomes the column header, and when _RowName is set, R's row names
    ''' fill the row header.
    ''' </summary>
    Public Function RDataFrame2Sheet(ByVal _Dataset As String, _
                                     ByRef _sheet As FarPoint.Win.Spread.SheetView, _
                                     Optional ByVal _RowName As Boolean = False) As Boolean
        Try
            If (Not RStatconnInstalled) Then Return False
            Dim lLog As Object = CreateObject("StatConnTools.StringLogDevice")
            If (Not RActivated(lLog)) Then Return False

            ' write.table with file = "" writes to the console, so the table text lands in the log
            ' device; column names are written and row names are not.
            VSTRConnector.EvaluateNoReturn(".xx <- write.table(" & _Dataset & ", sep = " & """\t""" & ", row.names=FALSE, quote = FALSE, file = """")")
            ' write.table returns NULL, so this adds a final NULL line after the table; the
            ' RemoveRows call below drops that last non-empty row.
            VSTRConnector.EvaluateNoReturn("print(.xx)")

            ' Same line-break normalization as in RSource, which gives tab-separated cells on
            ' CRLF-separated lines, the form the paste below splits on.
            Dim _cell As String = lLog.Text.Replace(vbCrLf, "").Replace(vbLf, vbCrLf)
            Dim _rownames As New List(Of String)

            If (_RowName) Then
                VSTRConnector.EvaluateNoReturn(".xx <- row.names(" & _Dataset & ")")
                ' GetSymbol returns a single String when there is one row and a String array
                ' otherwise, so both shapes are handled.
                Dim _rn As Object = VSTRConnector.GetSymbol(".xx")
                If (TypeOf _rn Is String) Then
                    _rownames.Add(CStr(_rn))
                Else
                    _rownames.AddRange(CType(_rn, String()))
                End If
            End If

            With _sheet
                .Reset()

                ' Pastes the text from the top-left cell, with tabs starting new columns and line
                ' breaks starting new rows.
                .SetClipValue(0, 0, -1, -1, _cell)
                .RemoveRows(.GetLastNonEmptyRow(NonEmptyItemFlag.Data), 1)

                ' The first row holds the column names from write.table; it is copied into the
                ' header and then removed so the data starts at row 0.
                Dim _column As String = .GetClip(0, -1, 1, -1)
                .ColumnHeader.SetClip(0, -1, 1, -1, _column)
                .RemoveRows(0, 1)

                If (_RowName) Then
                    ' Pasted after the header row is removed, so row name i lines up with data row
                    ' i.
                    .RowHeader.SetClipValue(-1, 0, -1, 1, Join(_rownames.ToArray, vbCrLf))
                    .RowHeader.Columns(0).Resizable = True
                End If
                ' Trims the row and column counts to the pasted area, using its last non-empty
                ' cells.
                .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                .ColumnCount = .GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
            End With

            VSTRConnector.EvaluateNoReturn("remove(.xx)")

            Return True

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Returns the names of workspace objects whose class is exactly "data.frame". It returns
    ''' Nothing when R is unavailable, when ls fails, or when ls returns neither a string nor a
    ''' string array.
    ''' </summary>
    Public Function RGetDataFrameList(Optional ByVal _AllNames As Boolean = False) As List(Of String)
        Try
            If (Not RStatconnInstalled) Then Return Nothing
            Dim lLog As Object = CreateObject("StatConnTools.StringLogDevice")
            If (Not RActivated(lLog)) Then Return Nothing

            Dim _data As New List(Of String)
            Dim _data_frame As New List(Of String)
            Dim _ls As Object = Nothing
            Try
                _ls = VSTRConnector.Evaluate("ls(all.names = " & _AllNames.ToString.ToUpper & ")")
            Catch ex As Exception : End Try
            If (_ls Is Nothing) Then Return Nothing
            If (TypeOf _ls Is String) Then
                _data.Add(CStr(_ls))
            ElseIf (TypeOf _ls Is String()) Then
                _data.AddRange(CType(_ls, String()))
            Else
                Return Nothing
            End If

            For Each _item As String In _data
                ' An object whose class has several entries comes back as an array, whose ToString
                ' is not "data.frame", so it is left out.
                If (VSTRConnector.Evaluate("class(" & _item & ")").ToString = "data.frame") Then
                    _data_frame.Add(_item)
                End If
            Next
            Return _data_frame

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Closes the connector only if it was activated; any error is logged and the activation flag
    ''' is cleared.
    ''' </summary>
    Public Sub RClosing()
        Try
            If (m_RActivated) Then VSTRConnector.Close()

        Catch ex As Exception
            m_RActivated = False
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)

        End Try
    End Sub

    ''' <summary>
    ''' Returns True at once when cached. Otherwise it requires an R registry key under either R or
    ''' R32, offering to open the R download page in the default browser when both are missing, and
    ''' then checks statconn. Only a full pass is cached, so after a failure the prompts can appear
    ''' again on the next call.
    ''' </summary>
    Public Function RStatconnInstalled() As Boolean
        Try
            If (m_RStatconnInstalled) Then Return True
            If (My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\R-core\R") Is Nothing _
                AndAlso My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\R-core\R32") Is Nothing) Then
                If (MsgBox(XVST.mainres.GetString("r.software.install"), MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then Return False
                Process.Start("http://cran.rstudio.com/bin/windows/base/release.htm")
                Return False
            End If
            If (Not RConnector) Then Return False
            m_RStatconnInstalled = True
            RStatconnInstalled = True

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            RStatconnInstalled = False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the statconn DCOM registry key exists. Otherwise, if the user confirms, it
    ''' docks the web pane at the top and shows the local setup page from the support folder, and
    ''' returns False in either case.
    ''' </summary>
    Private Function RConnector() As Boolean
        Try
            If (My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\statconn\DCOM") Is Nothing) Then
                If (MsgBox(XVST.mainres.GetString("r.statconn.install"), MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then Return False
                With frmMain
                    .ShowPanes(.pnlWeb, True, True, Infragistics.Win.UltraWinDock.DockedSide.Top)
                    .brwWebBrowser.Navigate(.msSupportDir & "\Documentation\RDComServer.html")
                End With
                Return False
            End If
            Return True

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads one package, installing it first if needed. The name is first matched exactly against
    ''' column one of installed.packages. library with logical.return = TRUE gives True or False
    ''' instead of raising an R error. If the package is missing or fails to load, the user is asked
    ''' and, on OK, it is installed with its dependencies into .Library and loaded again; the result
    ''' of that last load is returned.
    ''' </summary>
    Public Function RLoadPackages(ByVal _rconn As StatConnector, ByVal _package As String) As Boolean
        Try
            _rconn.EvaluateNoReturn(".pck <- installed.packages()")
            ' For the name MASS this evaluates .xx <- any( .pck[ , 1 ] == "MASS").
            _rconn.EvaluateNoReturn(".xx <- any( .pck[ , 1 ] == """ & _package & """)")
            _rconn.EvaluateNoReturn("remove(.pck)")

            If (CBool(_rconn.GetSymbol(".xx"))) Then
                _rconn.EvaluateNoReturn(".xx <- library(" & _package & ", logical.return = TRUE)")
                Dim _loaded As Boolean = CBool(_rconn.GetSymbol(".xx"))
                _rconn.EvaluateNoReturn("remove(.xx)")
                If (_loaded) Then Return True
            End If

            ' The placeholder \x in the resource text is replaced with the package name.
            If (MsgBox(XVST.mainres.GetString("r.package.install").Replace("\x", _package), MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Cancel) Then Return False

            _rconn.EvaluateNoReturn("install.packages(""" & _package & """, lib = .Library, dependencies = TRUE, repos = ""http://lib.stat.cmu.edu/R/CRAN"")")
            _rconn.EvaluateNoReturn(".xx <- library(" & _package & ", logical.return = TRUE)")
            Dim _ok As Boolean = CBool(_rconn.GetSymbol(".xx"))
            _rconn.EvaluateNoReturn("remove(.xx)")
            Return _ok

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads packages in list order and stops at the first failure, leaving the earlier packages
    ''' loaded; an empty list returns True.
    ''' </summary>
    Public Function RLoadPackages(ByVal _rconn As StatConnector, ByVal _packages As List(Of String)) As Boolean
        For Each _package As String In _packages
            If (Not RLoadPackages(_rconn, _package)) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Makes a name R can use. Leading and trailing blanks are trimmed, and an empty result returns
    ''' "". A first character that is not an ASCII letter is replaced by X, so 1abc becomes Xabc.
    ''' Every other character that is not a letter, digit or period becomes a period. Each
    ''' replacement keeps the length, so positions stay aligned with the char array taken at the
    ''' start of the loop.
    ''' </summary>
    Public Function RMakeName(ByVal _name As String) As String
        _name = _name.Trim() : If (_name = "") Then Return ""
        Dim _first As Char = CChar(Left(_name, 1))
        If (Not RIsChar(_first)) Then
            _name = "X" & Mid(_name, 2)
        End If
        Dim _pos As Integer = 0
        For Each _c As Char In _name.ToCharArray()
            _pos += 1
            If (Not RIsValidChar(_c)) Then
                ' Mid-style Replace with a start returns text from _pos onward, so the untouched
                ' prefix is joined back on; for x-y z the results are x.y z and then x.y.z.
                _name = Left(_name, _pos - 1) & Replace(_name, CStr(_c), ".", _pos, 1)
            End If
        Next
        Return _name
    End Function

    ''' <summary>
    ''' Accepts only ASCII A-Z and a-z; accented letters and underscore count as invalid.
    ''' </summary>
    Private Function RIsChar(ByVal _char As Char) As Boolean
        If (_char < "A"c OrElse _char > "Z"c) Then
            If (_char < "a"c OrElse _char > "z"c) Then
                Return False
            End If
        End If
        Return True
    End Function

    Private Function RIsNumber(ByVal _char As Char) As Boolean
        If (_char < "0"c OrElse _char > "9"c) Then Return False
        Return True
    End Function

    Private Function RIsPeriod(ByVal _char As Char) As Boolean
        If (_char <> "."c) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' A valid character is an ASCII letter, a digit or a period.
    ''' </summary>
    Private Function RIsValidChar(ByVal _char As Char) As Boolean
        If (Not RIsChar(_char)) Then
            If (Not RIsNumber(_char)) Then
                If (Not RIsPeriod(_char)) Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sets item keys in view order from the name list, so the list must have at least as many
    ''' entries as the view has items.
    ''' </summary>
    Private Function RSetColNames(ByRef _lvw As Infragistics.Win.UltraWinListView.UltraListView, _
                                  ByVal _names As List(Of String)) As Boolean
        Dim _i As Integer = 0
        Dim _item As UltraListViewItem
        For Each _item In _lvw.Items
            _item.Key = _names(_i)
            _i += 1
        Next
        Return True
    End Function

    Public Function RUpdateCommandWindows() As Boolean
        With frmMain.txtCommand
            .Prompt = OptionData.CMDPromptString
            .Font = OptionData.CMDFont
            .ShellTextBackColor = OptionData.CMDBackColor
            .ShellTextForeColor = OptionData.CMDForeColor
        End With
        Return True
    End Function

    ''' <summary>
    ''' An empty command is ignored and returns False; otherwise it goes both to the command box
    ''' history and to WriteRHistory.
    ''' </summary>
    Public Function RAddCommand(ByVal _cmd As String) As Boolean
        With frmMain.txtCommand
            If (_cmd = "") Then Return False
            .AddCommandHistory(_cmd)
            WriteRHistory(_cmd)
        End With
        Return True
    End Function

    ''' <summary>
    ''' Same as the single form, but skips empty entries and always returns True.
    ''' </summary>
    Public Function RAddCommand(ByVal _cmds() As String) As Boolean
        With frmMain.txtCommand
            For Each _cmd As String In _cmds
                If (_cmd = "") Then Continue For
                .AddCommandHistory(_cmd)
                WriteRHistory(_cmd)
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Writes the command to the command log and appends it to the history list, scrolling it into
    ''' view.
    ''' </summary>
    Public Function WriteRHistory(ByVal _command As String) As Boolean
        Try
            VSTRLogCommand.WriteEntry(_command)
            frmMain.lvwCommandHistory.Items.Add(_command).EnsureVisible()
            WriteRHistory = True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, , True, CommonSound.newerror, True)
            WriteRHistory = False
        End Try
    End Function

    ''' <summary>
    ''' The match is exact and case-sensitive, so fr-fr falls to Case Else and gives EnglishUS. All
    ''' English variants map to EnglishUS, and both Portuguese cultures map to Brazilian.
    ''' </summary>
    Public Function NativeName2LanguageType(ByVal Name As String) As UltraWinSpellChecker.LanguageType
        Select Case Name
            Case "en-US"
                Return UltraWinSpellChecker.LanguageType.EnglishUS
            Case "fr-FR"
                Return UltraWinSpellChecker.LanguageType.French
            Case "nl-NL"
                Return UltraWinSpellChecker.LanguageType.Dutch
            Case "en-AU"
                Return UltraWinSpellChecker.LanguageType.EnglishUS
            Case "en-CA"
                Return UltraWinSpellChecker.LanguageType.EnglishUS
            Case "en-GB"
                Return UltraWinSpellChecker.LanguageType.EnglishUS
            Case "de-DE"
                Return UltraWinSpellChecker.LanguageType.German
            Case "pt-PT"
                Return UltraWinSpellChecker.LanguageType.Brazilian
            Case "pt-BR"
                Return UltraWinSpellChecker.LanguageType.Brazilian
            Case "es-ES"
                Return UltraWinSpellChecker.LanguageType.Spanish
            Case "it-IT"
                Return UltraWinSpellChecker.LanguageType.Italian
            Case Else
                Return UltraWinSpellChecker.LanguageType.EnglishUS
        End Select
    End Function

    ''' <summary>
    ''' Changes only the direct child controls; the group box's own Enabled value is left as it is.
    ''' </summary>
    Public Function SetGroupBox(ByVal grp As GroupBox, ByVal Enabled As Boolean) As Boolean
        Dim ctl As Control
        For Each ctl In grp.Controls
            ctl.Enabled = Enabled
        Next
        Return True
    End Function

    ''' <summary>
    ''' Parses text such as c(1,2); c(2,3) into axis pairs. Spaces, c( and ) are stripped, and each
    ''' entry must split into exactly two parts, with both between 1 and nAxis. With nAxis 3,
    ''' c(1,2);c(2,4);3 gives only (1,2). A part that is not a number makes CInt throw to the
    ''' caller.
    ''' </summary>
    Public Function ResolveAxis(ByVal nAxis As Integer, ByVal Biplot As TextBox) As List(Of AxisPlot)
        Dim _bi As New List(Of AxisPlot)
        Dim _a As AxisPlot, _v() As String
        For Each _i As String In Biplot.Text.Split(";"c)
            _v = _i.Replace(" ", "").Replace("c(", "").Replace(")", "").Split(","c)
            If (_v.Length <> 2) Then Continue For
            _a.X = CInt(_v(0))
            _a.Y = CInt(_v(1))
            If (_a.X >= 1 And _a.X <= nAxis And _a.Y >= 1 And _a.Y <= nAxis) Then
                _bi.Add(_a)
                ' The count is checked after the add, so the loop stops once 33 pairs have been
                ' added.
                If (_bi.Count > 32) Then Exit For
            End If
        Next
        Return _bi
    End Function

End Module
