' Holds the registration and trial bookkeeping, the update and first-run web checks, and helpers
' that keep list boxes, toolbar lists, the project tree and spreadsheet views in step with the
' data behind them. RegistrationInitialization is the entry point: it seeds the trial values in
' the current-user registry on first run, then RegistrationCheckUser validates them and sets
' VSTLicenseFailed for the rest of the program. The ListBox helpers treat a ListBox and an
' ArrayList as parallel lists, so the same index must name the same item in both. The toolbar and
' tree helpers rebuild their UI from frmMain controls and OptionData, so those must exist before
' any of them is called.
Imports galdanex.XVST
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Net
Imports System.Reflection
Imports System.String
Imports System.Math
Imports System.Text

Partial Public Module VST
    'Registration Key
    Private m_RegistrationKey As String
    ''' <summary>
    ''' Registry subkey under the current user that holds the UserName shown in the licensed-mode
    ''' log line; m_RegistrationKey, above it, is the subkey under which the "\General" trial values
    ''' are kept.
    ''' </summary>
    Private m_LicenseKey As String

    ''' <summary>
    ''' Set to True when registration checks throw or the trial has run out, and to False after a
    ''' successful RegistrationCheckUser.
    ''' </summary>
    Public VSTLicenseFailed As Boolean

    '///////////////////////////////////////////////////////////////////////////////////
    '                           Public Functions
    '///////////////////////////////////////////////////////////////////////////////////


    Public Function CommandToSheetView() As FarPoint.Win.Spread.SheetView
        ' Builds a one-column, headerless, gridless sheet holding the command window's text, one
        ' line per row, styled with the command font and colours from OptionData.
        Dim CMD As FarPoint.Win.Spread.SheetView
        Dim CMDString As String

        CMD = New FarPoint.Win.Spread.SheetView("Command")

        CMDString = frmMain.txtCommand.GetOutputText
        With CMD
            .ColumnCount = 1
            ' The row count equals the number of lines, e.g. "a" & vbNewLine & "b" gives 2 rows,
            ' so the pasted text fits without being cut off.
            .RowCount = Microsoft.VisualBasic.Strings.Split(CMDString, vbNewLine).Count
            ' Pastes the whole text in one call starting at cell 0,0, letting the sheet split it
            ' into rows at the line breaks.
            .SetClipValue(0, 0, -1, -1, CMDString)
            ' Sized after the text is pasted so the preferred width reflects the longest line.
            .Columns(0).Width = .Columns(0).GetPreferredWidth()

            .ColumnHeaderVisible = False
            .RowHeaderVisible = False

            ' Grid lines are rebuilt with type None while keeping their existing colours and
            ' width, which hides them without touching other styling.
            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None, .HorizontalGridLine.Color, .HorizontalGridLine.HighlightColor, .HorizontalGridLine.ShadowColor, .HorizontalGridLine.Width)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None, .VerticalGridLine.Color, .VerticalGridLine.HighlightColor, .VerticalGridLine.ShadowColor, .VerticalGridLine.Width)

            .Columns(0).Font = OptionData.CMDFont
            .Columns(0).ForeColor = OptionData.CMDForeColor
            .Columns(0).BackColor = OptionData.CMDBackColor
        End With
        Return CMD
    End Function

    '///////////////////////////////////////////////////////////////////////////////////
    '                           Private Functions
    '///////////////////////////////////////////////////////////////////////////////////
    Private Function InitializeOptionData() As Boolean
        'Load application options from registry
        OptionData.NumericFormat = "F4"
        ' Text used in place of a missing string value.
        OptionData.StringMissingValue = "<missing>"

        'Initialize sound events scheme
        OptionData.Events = New Dictionary(Of CommonSound, XEvent)
        ' One entry per CommonSound key; Dictionary.Add throws on a repeated key, so each key may
        ' appear only once here.
        With OptionData.Events
            .Add(CommonSound.newerror, New XEvent("", CommonSound.newerror, True))
            .Add(CommonSound.newline, New XEvent("", CommonSound.newline, True))
            .Add(CommonSound.newpage, New XEvent("", CommonSound.newpage, False))
            .Add(CommonSound.newreport, New XEvent("", CommonSound.newreport, False))
            .Add(CommonSound.protect, New XEvent("", CommonSound.protect, False))
            .Add(CommonSound.autolevel, New XEvent("", CommonSound.autolevel, True))
            .Add(CommonSound.badlevel, New XEvent("", CommonSound.badlevel, True))
            .Add(CommonSound.required, New XEvent("", CommonSound.required, True))
            .Add(CommonSound.unlisted, New XEvent("", CommonSound.unlisted, True))
            .Add(CommonSound.duplicated, New XEvent("", CommonSound.duplicated, True))
            .Add(CommonSound.InvalidCellValue, New XEvent("", CommonSound.InvalidCellValue, True))
        End With

        'Initialize cell auto correct scheme
        OptionData.AutoCorrections = New Hashtable
        ' Maps a misspelled cell entry to its correction, keyed by the wrong spelling;
        ' Hashtable.Add also rejects a repeated key.
        With OptionData.AutoCorrections
            .Add("acheive", "achieve")
            .Add("begining", "beginning")
        End With

        ' No step can fail silently, so the result is always True unless an Add throws.
        Return True
    End Function
    ''' <summary>
    ''' First-run setup: writes the trial limits under "\General" and records whether the statconn
    ''' DCOM key exists on the machine.
    ''' </summary>
    Private Function RegistrationRunOneTime() As Boolean
        Dim RegCurrentUserKey As Microsoft.Win32.RegistryKey
        Dim Name As String
        Dim Company As String
        Dim RemainingDays As Integer
        Dim SysExpDate As Date
        'Default Value
        frmMain.dlgOpenFile.InitialDirectory = Application.StartupPath & "\Sample Data\"
        ' Expiry is today plus 30 days in OLE Automation date form, e.g. today as OADate 45000
        ' gives 45030.
        SysExpDate = DateTime.FromOADate(DateTime.Today.ToOADate() + 30)
        RemainingDays = 30   '30 days trial

        Name = ""
        Company = ""
        ' CreateSubKey opens the key if it exists and creates it otherwise, so this works on a
        ' fresh profile.
        RegCurrentUserKey = My.Computer.Registry.CurrentUser.CreateSubKey(m_RegistrationKey)
        Name = RegCurrentUserKey.GetValue("UserName", My.User.Name)
        Company = RegCurrentUserKey.GetValue("Company", My.Application.Info.CompanyName)
        RegCurrentUserKey = Nothing

        '---------------------------------------------------------------------------------------
        RegCurrentUserKey = My.Computer.Registry.CurrentUser.CreateSubKey(m_RegistrationKey & "\General")

        ' "ED", "RT" and "RTS" are stored as QWord values; RegistrationCheckUser reads them back
        ' with CDbl and CInt.
        RegCurrentUserKey.SetValue("ED", SysExpDate.ToOADate(), Microsoft.Win32.RegistryValueKind.QWord)
        RegCurrentUserKey.SetValue("RT", RemainingDays, Microsoft.Win32.RegistryValueKind.QWord)
        ' The count starts at 0, so with "RT" at 30 the checks allow 30 runs before refusing.
        RegCurrentUserKey.SetValue("RTS", 0, Microsoft.Win32.RegistryValueKind.QWord)

        RegCurrentUserKey = Nothing
        CheckRunOneTime()

        ' True when the statconn DCOM key is absent under HKLM\SOFTWARE.
        frmMain.NOstatconnDCOM = (My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\statconn\DCOM") Is Nothing)

        '------------------------------------------------------------------------------
        RegistrationRunOneTime = True
    End Function
    ''' <summary>
    ''' Downloads a text file line by line and returns True once the whole response has been read;
    ''' the lines are collected but not used further here.
    ''' </summary>
    Private Function CheckRunOneTime() As Boolean
        Try
            Dim stringURL As String
            Dim strm As Stream
            Dim locenc As Encoding
            Dim strmReader As StreamReader

            stringURL = "http://www.product-site.example/download/newuser.txt"
            Dim webReq As HttpWebRequest
            webReq = DirectCast(WebRequest.Create(stringURL), HttpWebRequest)
            ' A two-second limit keeps startup from hanging when offline; a timeout surfaces as
            ' WebException.
            webReq.Timeout = 2000
            Dim browserResponse As HttpWebResponse = DirectCast(webReq.GetResponse, HttpWebResponse)

            strm = browserResponse.GetResponseStream

            locenc = System.Text.Encoding.GetEncoding("utf-8")
            strmReader = New StreamReader(strm, locenc)

            Dim items As New ArrayList

            While strmReader.Peek >= 0
                items.Add(strmReader.ReadLine())
            End While
            strmReader.Close()

            browserResponse.Close()
            Return True

        Catch webEx As WebException
            Return False
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the first-run setup only when the "ED" value is absent, then lets RegistrationCheckUser
    ''' decide the licence state.
    ''' </summary>
    Public Function RegistrationInitialization() As Boolean
        Try
            Dim RegCurrentUserKey As Microsoft.Win32.RegistryKey

            RegCurrentUserKey = My.Computer.Registry.CurrentUser.CreateSubKey(m_RegistrationKey & "\General")
            If RegCurrentUserKey.GetValue("ED") Is Nothing Then
                Call RegistrationRunOneTime()
            End If
            ' The function's result mirrors VSTLicenseFailed: it returns True only when the check
            ' passed.
            VSTLicenseFailed = Not RegistrationCheckUser()
            Return Not VSTLicenseFailed
        Catch ex As Exception
            VSTLicenseFailed = True
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
        RegistrationInitialization = True
    End Function
    ''' <summary>
    ''' In evaluation mode, refuses to start when today is past the stored expiry date or the run
    ''' count has reached its limit, otherwise bumps the run count; in licensed mode it only logs
    ''' the registered user name.
    ''' </summary>
    Private Function RegistrationCheckUser() As Boolean
        Dim RegCurrentUserKey As Microsoft.Win32.RegistryKey
        Dim CheckPoint As DateTime
        Dim RemainingDays As Integer
        '----------------------------------------------------------

        Try
            'Start application
            WriteLogMessages(New Exception(My.Application.Info.ProductName & " " & mainres.GetString("out.started")), Diagnostics.TraceEventType.Information, "", False, CommonSound.newerror, True)

            If VSTLicenseEvaluation Then
                RegCurrentUserKey = My.Computer.Registry.CurrentUser.CreateSubKey(m_RegistrationKey & "\General")
                ' "ED" was written as an OADate double, so it is turned back into a DateTime with
                ' FromOADate.
                CheckPoint = DateTime.FromOADate(CDbl(RegCurrentUserKey.GetValue("ED")))
                'Kiem tra ngay het han
                If DateTime.Compare(CheckPoint, DateTime.Today) < 0 Then     'Kiem tra xem ngay hien tai da qua ngay het han ?
                    Throw New Exception(mainres.GetString("reg.expired"))     'Evaluation has been expired.
                    'Kiem tra so lan chay
                Else     'Ngay hien tai chua qua ngay het han
                    ' Whole days left; with the expiry 12 days ahead this is 12, and the warning
                    ' below plays its sound only once fewer than 10 days remain.
                    RemainingDays = (CheckPoint - DateTime.Today).TotalDays
                    WriteLogMessages(New Exception(mainres.GetString("reg.remain") & RemainingDays.ToString & mainres.GetString("reg.days")), Diagnostics.TraceEventType.Warning, "", RemainingDays < 10, CommonSound.newerror, True)

                    ' With "RT" = 30, runs where "RTS" is 0 to 29 pass and raise it by one; once
                    ' "RTS" reaches 30 this throws.
                    If CInt(RegCurrentUserKey.GetValue("RTS")) >= CInt(RegCurrentUserKey.GetValue("RT")) Then
                        Throw New Exception(mainres.GetString("reg.runtimes"))
                    Else
                        RegCurrentUserKey.SetValue("RTS", CInt(RegCurrentUserKey.GetValue("RTS")) + 1, Microsoft.Win32.RegistryValueKind.QWord)
                        ' Reports, for example, run 5 of 30, with the sound flag set only when
                        ' fewer than 10 runs remain.
                        WriteLogMessages(New Exception(mainres.GetString("reg.run") & CInt(RegCurrentUserKey.GetValue("RTS")).ToString & mainres.GetString("reg.of") & CInt(RegCurrentUserKey.GetValue("RT")).ToString), Diagnostics.TraceEventType.Warning, "", (CInt(RegCurrentUserKey.GetValue("RT")) - CInt(RegCurrentUserKey.GetValue("RTS"))) < 10, CommonSound.newerror, True)
                        RegCurrentUserKey = Nothing
                    End If
                End If
            Else
                ' The registered name comes from the UserName value under m_LicenseKey.
                WriteLogMessages(New Exception(mainres.GetString("reg.license") & CType(My.Computer.Registry.CurrentUser.CreateSubKey(m_LicenseKey).GetValue("UserName"), System.String)), Diagnostics.TraceEventType.Information, "", False, CommonSound.newerror, True)
            End If

            VSTLicenseFailed = False
            Return True
        Catch ex As Exception
            ' Any failure above, including the expiry and run-limit exceptions, marks the licence
            ' as failed and is logged as an error.
            VSTLicenseFailed = True
            WriteLogMessages(ex, Diagnostics.TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function
    '///////////////////////////////////////////////////////////////////////////////////
    '                         ListBox Manipulation Functions
    '///////////////////////////////////////////////////////////////////////////////////
    Public Function ListBoxChangeItem(ByVal Value As Object, ByRef lst As ListBox, ByRef al As ArrayList, Optional ByVal SelectChangedItem As Boolean = True) As Boolean
        ' Replaces the selected entry with Value in both lst and al at the same index; returns
        ' False when nothing is selected, Value is Nothing, or al already holds that exact object
        ' there.
        Dim idx As Integer
        Try
            With lst
                If .SelectedItem Is Nothing Or Value Is Nothing Then Return False
                idx = .SelectedIndex

                With al
                    ' Is compares references, so an equal but distinct object still counts as a
                    ' change.
                    If .Item(idx) Is Value Then
                        Return False
                    End If
                    .Item(idx) = Value
                End With

                ' Removing and reinserting at the same index makes the list box show Value's new
                ' text.
                .Items.RemoveAt(idx)
                .Items.Insert(idx, Value)
                If SelectChangedItem Then .SelectedIndex = idx
            End With

            Return True
        Catch ex As Exception
            ' An index that al lacks lands here, giving a beep and False.
            Beep()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds Value to lst unless lst already contains an equal item; with Sorted it inserts before
    ''' the first item whose numeric value is larger.
    ''' </summary>
    Public Function ListBoxAddItem(ByVal Value As Object, ByRef lst As ListBox, Optional ByVal SelectNewItem As Boolean = False, Optional ByVal Sorted As Boolean = False) As Boolean
        Dim idx As Integer
        Dim i As Integer
        Dim itm As Double
        Dim bAdded As Boolean
        With lst
            If .Items.Contains(Value) Then Return False

            .BeginUpdate()
            ' Clears the selection so that only the new item ends up selected.
            .SelectedIndex = -1
            If Sorted Then
                ' Val reads leading numeric text, so non-numeric entries count as 0; adding "7" to
                ' "1","5","10" inserts before "10".
                itm = Val(Value)
                bAdded = True
                For i = 0 To .Items.Count - 1
                    If itm < Val(.Items.Item(i)) Then
                        .Items.Insert(i, Value)
                        bAdded = False
                        If SelectNewItem Then .SelectedIndex = i
                        Exit For
                    End If
                Next

                ' bAdded stays True when no larger item was found, so the value goes at the end.
                If bAdded Then
                    idx = .Items.Add(Value)
                    If SelectNewItem Then .SelectedIndex = idx
                End If
            Else
                idx = .Items.Add(Value)
                If SelectNewItem Then .SelectedIndex = idx
            End If
            .EndUpdate()
            Return True
        End With
    End Function
    ''' <summary>
    ''' Same as the ListBoxAddItem above but mirrors every insert into al at the same index; the
    ''' duplicate check uses al and is skipped when Tied is True, allowing repeats.
    ''' </summary>
    Public Function ListBoxAddItem(ByVal Value As Object, ByRef lst As ListBox, ByVal al As ArrayList, Optional ByVal SelectNewItem As Boolean = False, Optional ByVal Sorted As Boolean = False, Optional ByVal Tied As Boolean = False) As Boolean
        Dim idx As Integer
        Dim i As Integer
        Dim itm As Double
        Dim bAdded As Boolean

        If Not Tied Then
            If al.Contains(Value) Then Return False
        End If

        With lst
            .BeginUpdate()
            .SelectedIndex = -1
            If Sorted Then
                itm = CVal(Value)
                bAdded = True
                For i = 0 To .Items.Count - 1
                    If itm < Val(.Items.Item(i)) Then
                        .Items.Insert(i, Value)
                        ' al is passed ByVal, but an ArrayList is a reference type, so this insert
                        ' changes the caller's list.
                        al.Insert(i, Value)
                        bAdded = False
                        If SelectNewItem Then .SelectedIndex = i
                        Exit For
                    End If
                Next

                If bAdded Then
                    idx = .Items.Add(Value)
                    al.Add(Value)
                    If SelectNewItem Then .SelectedIndex = idx
                End If
            Else
                idx = .Items.Add(Value)
                al.Add(Value)
                If SelectNewItem Then .SelectedIndex = idx
            End If
            .EndUpdate()
            Return True
        End With
    End Function
    ''' <summary>
    ''' Removes the selected item from both al and lst, then selects the item that moved into its
    ''' slot, or the new last item when the last one was removed.
    ''' </summary>
    Public Function ListBoxRemoveItem(ByRef lst As ListBox, ByRef al As ArrayList, Optional ByVal SelectNextItem As Boolean = True) As Boolean
        Dim idx As Integer
        With lst
            If .SelectedItem Is Nothing Then Return False
            idx = .SelectedIndex
            al.RemoveAt(.SelectedIndex)
            .Items.RemoveAt(idx)
            If SelectNextItem Then
                'Select next item
                If idx < .Items.Count Then
                    .SelectedIndex = idx
                Else
                    ' Removing the only item gives idx 0 and an empty list, so this sets -1 and
                    ' leaves nothing selected.
                    .SelectedIndex = idx - 1
                End If
            End If
            Return True
        End With
    End Function
    ''' <summary>
    ''' Moves the selected item one place up or down in both lst and al; beeps and returns False at
    ''' either end or with no selection.
    ''' </summary>
    Public Function ListBoxMoveItem(ByVal down As Boolean, ByRef lst As ListBox, ByRef al As ArrayList) As Boolean
        Dim idx As Integer
        Dim itm As Object
        Try
            With lst
                If down Then
                    If (.SelectedIndex < 0) Or (.SelectedIndex = .Items.Count - 1) Then
                        Beep()
                        Return False
                    End If
                    idx = .SelectedIndex
                    itm = .SelectedItem
                    ' Inserts a copy two places on, then removes the original; for A,B,C,D with C
                    ' at index 2 this yields A,B,D,C and selects index 3.
                    .Items.Insert(idx + 2, itm)
                    .Items.RemoveAt(idx)
                    .SetSelected(idx + 1, True)
                    With al
                        ' Repeats the same insert-then-remove on al so both lists keep matching
                        ' indexes.
                        .Insert(idx + 2, itm)
                        .RemoveAt(idx)
                    End With
                Else
                    If .SelectedIndex <= 0 Then
                        Beep()
                        Return False
                    End If
                    idx = .SelectedIndex
                    itm = .SelectedItem
                    ' Inserts a copy one place before, then removes the original, now shifted to
                    ' idx + 1; for A,B,C,D with C at index 2 this gives A,C,B,D.
                    .Items.Insert(idx - 1, itm)
                    .Items.RemoveAt(idx + 1)
                    .SetSelected(idx - 1, True)
                    With al
                        .Insert(idx - 1, itm)
                        .RemoveAt(idx + 1)
                    End With
                End If

            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Moves the selected item up or down by one place in lst alone, using the same
    ''' insert-then-remove steps as the overload above.
    ''' </summary>
    Public Function ListBoxMoveItem(ByVal down As Boolean, ByRef lst As ListBox) As Boolean
        Dim idx As Integer
        Dim itm As Object
        Try
            With lst
                If down Then
                    If (.SelectedIndex < 0) Or (.SelectedIndex = .Items.Count - 1) Then
                        Beep()
                        Return False
                    End If
                    idx = .SelectedIndex
                    itm = .SelectedItem
                    .Items.Insert(idx + 2, itm)
                    .Items.RemoveAt(idx)
                    .SetSelected(idx + 1, True)
                Else
                    If .SelectedIndex <= 0 Then
                        Beep()
                        Return False
                    End If
                    idx = .SelectedIndex
                    itm = .SelectedItem
                    .Items.Insert(idx - 1, itm)
                    .Items.RemoveAt(idx + 1)
                    .SetSelected(idx - 1, True)
                End If

            End With
            Return True
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Moves the selected item like the overloads above and carries its checked state to the new
    ''' position.
    ''' </summary>
    Public Function ListBoxMoveItem(ByVal down As Boolean, ByRef lst As CheckedListBox) As Boolean
        Dim bCheck As Boolean
        Dim idx As Integer
        Dim itm As Object
        Try
            With lst
                If down Then
                    If (.SelectedIndex < 0) Or (.SelectedIndex = .Items.Count - 1) Then
                        Beep()
                        Return False
                    End If
                    idx = .SelectedIndex
                    itm = .SelectedItem
                    ' The check state is read before the move because reinserting the item resets
                    ' it.
                    bCheck = .CheckedItems.Contains(itm)
                    .Items.Insert(idx + 2, itm)
                    .Items.RemoveAt(idx)
                    .SetSelected(idx + 1, True)
                    .SetItemChecked(idx + 1, bCheck)

                Else
                    If .SelectedIndex <= 0 Then
                        Beep()
                        Return False
                    End If
                    idx = .SelectedIndex
                    itm = .SelectedItem
                    bCheck = .CheckedItems.Contains(itm)
                    .Items.Insert(idx - 1, itm)
                    .Items.RemoveAt(idx + 1)
                    .SetSelected(idx - 1, True)
                    .SetItemChecked(idx - 1, bCheck)

                End If
            End With
            Return True
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Downloads the latest version string and compares it with this assembly's file version; when
    ''' out of date it logs a notice and opens the web pane on the news page.
    ''' </summary>
    Public Function CheckLatestVersion() As Boolean
        Dim stringURL As String
        Dim locenc As Encoding
        Dim attr As String
        Dim strm As Stream
        Dim instream As StreamReader
        Dim itms As ArrayList
        Dim msgDoNotRegister As String

        Try
            stringURL = "http://www.product-site.example/download/lastversion.txt"

            Dim webReq As HttpWebRequest
            webReq = DirectCast(WebRequest.Create(stringURL), HttpWebRequest)
            webReq.Timeout = 2000
            Dim browserResponse As HttpWebResponse = DirectCast(webReq.GetResponse, HttpWebResponse)

            strm = browserResponse.GetResponseStream

            locenc = System.Text.Encoding.GetEncoding("utf-8")
            instream = New StreamReader(strm, locenc)

            itms = New ArrayList

            While instream.Peek >= 0
                itms.Add(instream.ReadLine())
            End While
            instream.Close()

            browserResponse.Close()

            'Check Version of VST and lastversion.txt
            attr = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).FileVersion
            Dim currentVersion As Version = Nothing
            Dim latestVersion As Version = Nothing
            Dim isOutOfDate As Boolean
            If Version.TryParse(attr, currentVersion) AndAlso Version.TryParse(itms(0).ToString, latestVersion) Then
                isOutOfDate = currentVersion < latestVersion
            Else
                isOutOfDate = attr < itms(0).ToString
            End If
            If isOutOfDate Then
                msgDoNotRegister = XVST.mainres.GetString("out.of.date.1") & attr & vbNewLine & XVST.mainres.GetString("out.of.date.2") & itms(0).ToString
                WriteLogMessages(New Exception(msgDoNotRegister), TraceEventType.Information, "", True, CommonSound.newerror, True)

                ' DoEvents lets the message and the pane show before the browser starts
                ' navigating.
                My.Application.DoEvents()
                frmMain.ShowPanes(frmMain.pnlWeb, True, True, Infragistics.Win.UltraWinDock.DockedSide.Top)
                frmMain.brwWebBrowser.Navigate("http://www.product-site.example/news")
                My.Application.DoEvents()
            End If
            Return True

        Catch webEx As WebException
            Return False
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Searches only the top-level nodes and their direct children for the node whose Tag is this
    ''' exact form object; returns Nothing if none matches.
    ''' </summary>
    Public Function GetNodeByForm(ByVal frm As Form) As Infragistics.Win.UltraWinTree.UltraTreeNode
        For Each vstn As Infragistics.Win.UltraWinTree.UltraTreeNode In frmMain.tvwProject.Nodes
            For Each nde As Infragistics.Win.UltraWinTree.UltraTreeNode In vstn.Nodes
                If nde.Tag Is frm Then Return nde
            Next
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Moves FileName, as a full path, to the top of the recent-files list, or only removes it when
    ''' Insert is False, then renumbers every entry.
    ''' </summary>
    Public Function UpdateMRUList(ByVal FileName As String, Optional ByVal Insert As Boolean = True) As Boolean
        Dim mru As Infragistics.Win.UltraWinToolbars.ListToolItemsCollection
        mru = CType(frmMain.tlbManager.Tools("tsbFileMRUList"), Infragistics.Win.UltraWinToolbars.ListTool).ListToolItems
        ' Paths are normalised with GetFullPath so relative and absolute forms of one file share a
        ' single key.
        If mru.Exists(IO.Path.GetFullPath(FileName)) Then mru.RemoveAt(mru.IndexOf(IO.Path.GetFullPath(FileName)))
        If Insert Then mru.Insert(0, IO.Path.GetFullPath(FileName))
        With mru
            ' Drops at most one entry from the end, which is enough when each call adds at most
            ' one.
            If .Count > OptionData.MRUListRecord Then
                .RemoveAt(.Count - 1)
            End If
            For Each itm As Infragistics.Win.UltraWinToolbars.ListToolItem In mru
                ' The "&" before the number makes that digit the entry's menu access key, e.g. "&1
                ' C:\data\a.vst".
                itm.Text = "&" & (itm.Index + 1).ToString & " " & IO.Path.GetFullPath(itm.Key)
            Next
        End With
        Return True
    End Function
    ''' <summary>
    ''' Rebuilds the data-frame list tool from RGetDataFrameList, numbering entries from 1; returns
    ''' False if no list comes back.
    ''' </summary>
    Public Function RUpdateDataFrameList() As Boolean
        Dim mru As Infragistics.Win.UltraWinToolbars.ListToolItemsCollection
        Dim frames As List(Of String)
        Dim itm As String

        mru = CType(frmMain.tlbManager.Tools("tsbR.dataset.view.mru"), Infragistics.Win.UltraWinToolbars.ListTool).ListToolItems

        ' Cleared first, so a failed lookup leaves the list empty rather than stale.
        mru.Clear()

        frames = RGetDataFrameList(False)
        If frames Is Nothing Then Return False

        For Each itm In frames
            ' Count is read after the Add, so the first entry is numbered 1.
            mru.Add(itm).Text = "&" & (mru.Count).ToString & " " & itm
        Next
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the form's tree node children as one node per sheet plus Matrices and Vectors
    ''' nodes, each tagged with the object it stands for.
    ''' </summary>
    Public Function UpdateTreeBook(ByVal frm As frmBook) As Boolean
        Dim bookData As VSTData
        Dim tbk As String
        Dim shv As FarPoint.Win.Spread.SheetView
        Dim nde As Infragistics.Win.UltraWinTree.UltraTreeNode


        frmMain.tvwProject.SuspendLayout()

        bookData = frm.Tag
        tbk = bookData.Summary.FileName
        ' A book without a saved file name falls back to the form caption for its node keys.
        If tbk Is Nothing Then tbk = frm.Text

        ' The form must already have a node in the project tree; GetNodeByForm returns Nothing
        ' otherwise and the next line would throw.
        nde = GetNodeByForm(frm)

        nde.Nodes.Clear()
        For Each shv In frm.Book.Sheets
            ' Keys combine book name and sheet name so nodes stay distinct across books.
            nde.Nodes.Add(tbk & shv.SheetName, shv.SheetName).Tag = shv
        Next

        nde.Nodes.Add(tbk & "Matrix", "Matrices").Tag = frm.XData.Matrices
        nde.Nodes.Add(tbk & "Vector", "Vectors").Tag = frm.XData.Vectors
        nde = Nothing
        bookData = Nothing
        frmMain.tvwProject.ResumeLayout()
        Return True
    End Function
    ''' <summary>
    ''' Cuts the selection to the clipboard, then removes whole selected columns or rows, keeping at
    ''' least one of each.
    ''' </summary>
    Public Function SheetViewCut(ByVal shv As FarPoint.Win.Spread.SheetView) As Boolean
        Dim idx As FarPoint.Win.Spread.Model.CellRange

        My.Computer.Clipboard.Clear()
        With shv
            .ClipboardCut()
            ' A RowCount or ColumnCount of -1 is treated here as spanning every row or every
            ' column.
            idx = .GetSelection(0)
            If idx Is Nothing Then Return True
            ' Whole columns selected: those columns are removed and one is added back if none
            ' remain.
            If (idx.RowCount = -1) AndAlso (idx.ColumnCount <> -1) Then
                .Columns(idx.Column, idx.Column + idx.ColumnCount - 1).Remove()
                If .ColumnCount = 0 Then .Columns.Add(0, 1)
            ElseIf (idx.RowCount <> -1) AndAlso (idx.ColumnCount = -1) Then
                .Rows(idx.Row, idx.Row + idx.RowCount - 1).Remove()
                If .RowCount = 0 Then .Rows.Add(0, 1)
            ElseIf (idx.ColumnCount = -1) AndAlso (idx.RowCount = -1) Then
                .Columns.Remove(1, .ColumnCount - 1)
                .Rows.Remove(1, .RowCount - 1)
            End If
        End With
        Return True
    End Function

End Module
