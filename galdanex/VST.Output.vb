' Turns analysis results into output and loads log data for display. SetOutput appends a titled
' block of text to a report form and pastes DataFrames into a grid form, reusing the form held by
' an Output or creating one through frmMain.Create. GetFormattedData lays a DataFrame out as
' padded text columns, using GetMaxLength for the widths. LogOptions and LogHistory set up the two
' file log writers from registry values. ErrorToSheetView and HistoryToSheetView then read those
' writers' tab-separated files back into spreadsheet views, newest entry first. The remaining
' functions fill a formula-group combo box, the culture list and per-tab lists of ribbon tools.
Imports System.Globalization
Imports Infragistics
Imports Infragistics.Win.UltraWinToolbars
Imports NMathStats = CenterSpace.NMath.Stats
Imports NMath = CenterSpace.NMath.Core
Partial Public Module VST

    ''' <summary>
    ''' Set to True once InitializeCultureInfo has filled CultureInfos without an exception.
    ''' </summary>
    Private m_CultureInfoActivated As Boolean
    ''' <summary>
    ''' Set to True once InitializeFormulaFunction has filled its combo box.
    ''' </summary>
    Private m_FormulaFunctionActivated As Boolean

    '###################################################
    '      Function : SetOutput
    '      Created : 02/06/2007
    '      Purpose : make the outputs reports and datagrid
    '      Arguments : list of new reports & data grid
    '###################################################
    Public Function SetOutput(ByVal OutReport As Output, ByVal OutGrid As Output, ByRef fReport As frmReport, ByRef fGrid As frmGrid, ByVal lsdf As List(Of NMathStats.DataFrame), ByVal Out As String, ByVal Title As String, Optional ByVal HideRowKeyHeader As Boolean = True) As Boolean
        Dim r, c As Integer
        Dim df As NMathStats.DataFrame
        ' For an Output, IsNothing skips that output, IsExisting reuses the form the Output
        ' carries, and any other status creates a new form.
        If OutGrid.Statut <> OutputStatut.IsNothing Then
            If OutGrid.Statut = OutputStatut.IsExisting Then
                fGrid = OutGrid.Form
            Else
                fGrid = frmMain.Create(New frmGrid, DocumentClass.Grid, False, "")
                ' A new grid starts at one row and one column, so the first frame is written from
                ' row 1, column 1, and row 0 and column 0 stay empty.
                fGrid.Grid.Rows.Count = 1
                fGrid.Grid.Cols.Count = 1
            End If
            For Each df In lsdf
                With fGrid.Grid
                    ' Each frame goes below the rows already in the grid. Blocks from several
                    ' frames, or from earlier calls on an existing grid, therefore stack downward.
                    r = .Rows.Count
                    c = .Cols.Count
                    ' Reserves df.Rows + 2 rows for the block. For example, with r = 1 and a 3-row
                    ' frame, Rows.Count becomes 6 and the selection covers rows 1 to 5.
                    .Rows.Count = r + df.Rows + 2
                    ' Columns only ever grow, so a narrower frame never truncates a wider block
                    ' already in the grid.
                    .Cols.Count = Math.Max(c, df.Cols + 2)
                    .Select(r, 1, r + df.Rows + 1, .Cols.Count - 1)
                    ' The Title line is followed by the frame's own text, and both fill the block
                    ' selected above, starting at its top-left cell.
                    .Clip = Title & vbCrLf & df.ToString
                End With
            Next
            fGrid.SetChange(True)
        End If
        If OutReport.Statut <> OutputStatut.IsNothing Then
            ' Out is passed ByVal, so adding the header here leaves the caller's string unchanged.
            Out = SetReportHeader(Out) & vbCrLf
            If OutReport.Statut = OutputStatut.IsExisting Then
                fReport = OutReport.Form
            Else
                fReport = frmMain.Create(New frmReport, DocumentClass.Report, False, "")
            End If
            With fReport.Report
                ' Moving the caret to the end makes every insertion an append. The font set before
                ' each SelectedText assignment applies only to the text inserted there.
                .SelectionStart = .TextLength
                .SelectionFont = New Font("Verdana", 8, FontStyle.Bold)
                ' A form-feed character separates this block from earlier report content, but only
                ' when the report already has text, so the first block has no leading separator.
                .SelectedText = IIf(.TextLength = 0, "", Chr(12)).ToString & Title & vbCrLf
                .SelectionFont = New Font("Courier New", 9, FontStyle.Regular)
                .SelectedText = Out
            End With
            fReport.SetChange(True)
        End If
        Return True
    End Function

    '###################################################
    '      Function : SetOutput
    '      Created : 02/06/2007
    '      Purpose : make the outputs reports
    '      Arguments : list of new reports
    '###################################################
    Public Function SetOutput(ByVal OutReport As Output, ByRef fReport As frmReport, ByVal Out As String, ByVal Title As String) As Boolean
        ' Uses the same report path as the overload above, but no line break follows Title. Out
        ' therefore continues on the title's line unless the header text starts with a line break.
        If OutReport.Statut <> OutputStatut.IsNothing Then
            Out = SetReportHeader(Out) & vbCrLf
            If OutReport.Statut = OutputStatut.IsExisting Then
                fReport = OutReport.Form
            Else
                fReport = frmMain.Create(New frmReport, DocumentClass.Report, False, "")
            End If
            With fReport.Report
                .SelectionStart = .TextLength
                .SelectionFont = New Font("Verdana", 8, FontStyle.Bold)
                .SelectedText = IIf(.TextLength = 0, "", Chr(12)).ToString & Title
                .SelectionFont = New Font("Courier New", 9)
                .SelectedText = Out
            End With
            fReport.SetChange(True)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Has three layouts. AutoSizeRowKeyOnly gives keys padded with raw values. With no ItemName,
    ''' it gives an aligned table with row keys. With a non-empty ItemName, it gives values only,
    ''' with labelled sections taken from var.
    ''' </summary>
    Public Function GetFormattedData(ByVal df As NMathStats.DataFrame, Optional ItemName As List(Of String) = Nothing, Optional ByVal var As Dictionary(Of Integer, String) = Nothing, Optional ByVal ShowColName As Boolean = True, Optional ByVal ShowRowKeyHeader As Boolean = False, Optional ByVal AutoSizeRowKeyOnly As Boolean = False) As String
        Dim Result As String = ""
        Dim c, r As Integer
        Dim iWidth As New List(Of Integer)
        Dim lsKey As ArrayList
        ' In this mode only the row-key column is aligned. It is padded to the longest key plus
        ' two, and cell values are joined with no separator or padding.
        If AutoSizeRowKeyOnly Then
            Dim iMax = GetMaxLength(df.RowKeys) + 2
            For r = 0 To df.Rows - 1
                Result &= df.RowKeys(r).ToString.PadRight(iMax)
                For c = 0 To df.Cols - 1
                    Result &= df(c)(r).ToString
                Next
                Result &= vbCrLf
            Next
        ElseIf ItemName Is Nothing OrElse ItemName.Count = 0 Then
            For c = 0 To df.Cols - 1
                ' iWidth(0..Cols-1) holds each column's widest value, including the column name
                ' when ShowColName is set. The entry added after the loop, iWidth(df.Cols), is the
                ' row-key width.
                iWidth.Add(GetMaxLength(df(c), ShowColName))
            Next
            ' Copies the keys, so adding the header for the width measurement does not change the
            ' frame.
            lsKey = New ArrayList(df.RowKeys)
            If ShowRowKeyHeader Then
                lsKey.Add(df.RowKeyHeader)
            End If
            iWidth.Add(GetMaxLength(lsKey.ToArray))

            If ShowColName Then
                ' Example: keys "A" and "BB" give a key width of 2. A column "X" with values "1"
                ' and "100" has width 3, so its cells are padded left to 5. The header line is
                ' then two spaces followed by "    X".
                Result &= IIf(ShowRowKeyHeader, df.RowKeyHeader, "").ToString.PadRight(iWidth(df.Cols))
                For c = 0 To df.Cols - 1
                    ' The +2 keeps at least two spaces between adjacent columns.
                    Result &= df(c).Name.PadLeft(iWidth(c) + 2)
                Next
                Result &= vbCrLf
            End If
            For r = 0 To df.Rows - 1
                Result &= df.RowKeys(r).ToString.PadRight(iWidth(df.Cols))
                For c = 0 To df.Cols - 1
                    Result &= df(c)(r).ToString.PadLeft(iWidth(c) + 2)
                Next
                Result &= vbCrLf
            Next
        Else
            ' print variables only
            For c = 0 To df.Cols - 1
                ' Column names are always counted in this mode, because they are reprinted above
                ' each labelled section.
                iWidth.Add(GetMaxLength(df(c), True))
            Next
            For r = 0 To df.Rows - 1
                ' var maps a row index to a section label. Before that row, the code writes a
                ' blank line, the label and the column names. Row keys are not printed in this
                ' mode.
                If var.ContainsKey(r) Then
                    Result &= vbCrLf & var(r) & vbCrLf
                    ' The dictionary is a shared object, so removing the entry also empties the
                    ' caller's dictionary.
                    var.Remove(r)
                    For c = 0 To df.Cols - 1
                        Result &= df(c).Name.PadLeft(iWidth(c) + 2)
                    Next
                    Result &= vbCrLf
                End If
                For c = 0 To df.Cols - 1
                    Result &= df(c)(r).ToString.PadLeft(iWidth(c) + 2)
                Next
                Result &= vbCrLf
            Next
        End If
        Return Result
    End Function

    '###################################################
    '      Function : SplitKey
    '      Created : 02/02/2008
    '      Purpose : Split the key on column base on the format "K:, K:1 |, K:1 ,(KEY1, KEY2)
    '      Arguments : list of KeyNames, input data frame
    '      Returns : output data frame
    '###################################################
    Private Function SplitKey(ByVal keys() As Object, ByVal lsName As List(Of String), ByVal df As NMathStats.DataFrame) As NMathStats.DataFrame
        ' Joins the keys one per line and reads them as tab-separated text, so each tab-separated
        ' part of a key becomes its own column.
        Dim dfKey As New NMathStats.DataFrame(Strings.Join(keys, vbCrLf), False, False, vbTab, True)
        Dim Result As New NMathStats.DataFrame
        For i As Integer = 0 To dfKey.Cols - 1
            ' Key columns are named from lsName in order. UniqueValue blanks repeated values so
            ' that each run of equal keys shows its value once.
            Result.AddColumn(New NMathStats.DFStringColumn(lsName(i), UniqueValue(dfKey(i).ToStringArray)))
        Next
        For i As Integer = 0 To df.Cols - 1
            ' The original data columns follow the key columns.
            Result.AddColumn(df(i))
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Blanks every value equal to the one before it and keeps the first of each run. The array is
    ''' modified in place and then returned.
    ''' </summary>
    Private Function UniqueValue(ByVal keys() As String) As String()
        ' Walking the reversed array compares keys(i-1) with keys(i). Only keys(i-1) is blanked,
        ' and it is never compared again. For example, [a,a,a,b] reverses to [b,a,a,a], becomes
        ' [b,"","",a] and reverses back to [a,"","",b].
        Array.Reverse(keys)
        For i As Integer = 1 To keys.Length - 1
            If keys(i - 1) = keys(i) Then
                keys(i - 1) = ""
            End If
        Next
        Array.Reverse(keys)
        Return keys
    End Function

    Public Function InitializeFormulaFunction(ByVal CBO As ComboBox) As Boolean
        With CBO.Items
            .Add(New FunctionGroup(FunctionType.All))
            .Add(New FunctionGroup(FunctionType.DateTime))
            .Add(New FunctionGroup(FunctionType.Engineering))
            .Add(New FunctionGroup(FunctionType.Financial))
            .Add(New FunctionGroup(FunctionType.Information))
            .Add(New FunctionGroup(FunctionType.Logical))
            .Add(New FunctionGroup(FunctionType.Lookup))
            .Add(New FunctionGroup(FunctionType.Mathematic))
            .Add(New FunctionGroup(FunctionType.Statistic))
            .Add(New FunctionGroup(FunctionType.Text))
        End With
        ' Selects the first entry, the All group.
        CBO.SelectedIndex = 0
        m_FormulaFunctionActivated = True
        Return True
    End Function

    '###################################################
    '      Function : InitializeCultureInfo
    '      Created : 27/03/2007
    '      Purpose : This function is used to load the culture informations which exist on 
    '                the user's computer.
    '      Returns : Boolean, True if succes or false if fail
    '###################################################
    Public Function InitializeCultureInfo() As Boolean
        Try

            Dim ci As CultureInfo

            ' Specific cultures are those tied to a region. Neutral cultures are not listed.
            For Each ci In CultureInfo.GetCultures(CultureTypes.SpecificCultures)
                CultureInfos.Add(ci)
            Next ci

            m_CultureInfoActivated = True
            Return True
        Catch ex As Exception
            ' Writes the message with its line breaks turned into spaces, a "|", and then the full
            ' exception text with line breaks stored as a literal "\n". ErrorToSheetView splits on
            ' that "|" and restores the line breaks.
            My.Application.Log.WriteEntry(ex.Message.Replace(vbCrLf, " ") & "|" & ex.ToString.Replace(vbCrLf, "\n"), TraceEventType.Error)
            Return False
        End Try
    End Function

    Public VSTSubKey As String

    '###################################################
    '      Function : ErrorToSheetView
    '      Created : 15/02/2012
    '      Purpose : read error in log file and load to sheetview
    '      Returns : SheetView containing errors
    '###################################################
    Public Function ErrorToSheetView() As FarPoint.Win.Spread.SheetView
        Dim Result As New FarPoint.Win.Spread.SheetView("ErrorList")
        Try
            ' read file
            Dim loc As String = My.Computer.FileSystem.GetTempFileName
            ' Works on a temporary copy rather than on the log file the writer is using.
            My.Computer.FileSystem.CopyFile(My.Application.Log.DefaultFileLogWriter.FullLogFileName, loc, True)
            Dim reader As IO.StreamReader = IO.File.OpenText(loc)
            Dim tb As New DataTable("ErrorList")
            Dim row As DataRow
            Dim vals() As String
            Dim ldt As Date

            ' init datatable
            Dim lread As New List(Of DataRow)
            tb.Columns.Add("Type", GetType(String))
            tb.Columns.Add("Date", GetType(Date))
            tb.Columns.Add("Time", GetType(Date))
            tb.Columns.Add("Message", GetType(String))
            tb.Columns.Add("Event", GetType(Int16))
            tb.Columns.Add("Source", GetType(String))
            tb.Columns.Add("Description", GetType(String))

            ' load values
            Using reader
            Do Until reader.Peek() < 0
                vals = Split(reader.ReadLine, vbTab)
                ' Only lines with exactly five tab-separated fields are used. Field 0 is the
                ' source, field 2 the event id, field 3 the message and field 4 the timestamp.
                ' Field 1 is ignored.
                If vals.Length = 5 Then
                    row = tb.NewRow()
                    ' The first 19 characters of the timestamp are parsed with CDate, which
                    ' follows the current culture. The same value fills both the Date and Time
                    ' columns, and each is formatted differently below.
                    ldt = CDate(vals(4).Substring(0, 19))
                    row(1) = ldt
                    row(2) = ldt
                    row(3) = Split(vals(3), "|")(0)
                    row(4) = vals(2)
                    row(5) = vals(0)
                    If vals(3).Contains("|") Then
                        ' Only the text between the first and second "|" is kept as the
                        ' description.
                        row(6) = Split(vals(3), "|")(1).Replace("\n", vbCrLf)
                    End If
                    ' Event ids 0, 1 and 2 get a type label. Any other id leaves Type empty.
                    Select Case CInt(vals(2))
                        Case 0 : row(0) = "Information"
                        Case 1 : row(0) = "Warning"
                        Case 2 : row(0) = "Error"
                    End Select
                    lread.Add(row)
                End If
            Loop
            End Using
            IO.File.Delete(loc)
            ' The file is read oldest first, so reversing puts the newest entry at the top.
            lread.Reverse()
            For Each row In lread
                tb.Rows.Add(row)
            Next

            Dim loc1 As String = My.Computer.FileSystem.GetTempFileName

            Dim sv As New FarPoint.Win.Spread.SheetView
            sv.DataSource = tb
            ' The table goes through a bound sheet, then a temporary text file, then Result.
            ' Result ends up holding plain cell values that are not bound to tb.
            sv.SaveTextFile(loc1, FarPoint.Win.Spread.TextFileFlags.None, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly, vbCrLf, vbTab, "")
            Result.LoadTextFile(loc1, FarPoint.Win.Spread.TextFileFlags.None, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly, vbCrLf, vbTab, "")
            IO.File.Delete(loc1)
            With Result
                ' The text load leaves plain cells, so date cell types are reapplied here: short
                ' date for Date and time only for Time.
                .Columns(1).CellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
                CType(.Columns(1).CellType, FarPoint.Win.Spread.CellType.DateTimeCellType).DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDate
                .Columns(2).CellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
                CType(.Columns(2).CellType, FarPoint.Win.Spread.CellType.DateTimeCellType).DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
                .Columns(1).Width = .Columns(1).GetPreferredWidth()
                .Columns(3).Width = .Columns(3).GetPreferredWidth()
                .Columns(5).Width = .Columns(5).GetPreferredWidth()
                .Columns(6).Width = .Columns(6).GetPreferredWidth()
                ' The range 0 to 6 covers all seven columns.
                .Columns(0, 6).Font = New Font("Courier New", 10, FontStyle.Regular)
            End With
        Catch ex As Exception
            ' On any failure, the error is logged and Result is returned as far as it was filled,
            ' which may be empty.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
        Return Result
    End Function

    '###################################################
    '      Function : HistoryToSheetView
    '      Created : 15/02/2012
    '      Purpose : read History in log file and load to sheetview
    '      Returns : SheetView containing command history
    '###################################################
    Public Function HistoryToSheetView() As FarPoint.Win.Spread.SheetView
        Dim Result As New FarPoint.Win.Spread.SheetView("CommandHistory")
        Try
            ' read file
            Dim loc As String = My.Computer.FileSystem.GetTempFileName
            ' Reads from the command-history writer that LogHistory configures, not from the
            ' application log.
            My.Computer.FileSystem.CopyFile(VSTRLogCommand.DefaultFileLogWriter.FullLogFileName, loc, True)
            Dim reader As IO.StreamReader = IO.File.OpenText(loc)
            Dim tb As New DataTable("CommandHistory")
            Dim row As DataRow
            Dim vals() As String
            Dim ldt As Date

            ' init datatable
            Dim lread As New List(Of DataRow)
            tb.Columns.Add("Date", GetType(Date))
            tb.Columns.Add("Time", GetType(Date))
            tb.Columns.Add("Command", GetType(String))

            ' load values
            Using reader
            Do Until reader.Peek() < 0
                vals = Split(reader.ReadLine, vbTab)
                If vals.Length = 5 Then
                    row = tb.NewRow()
                    ldt = CDate(vals(4).Substring(0, 19))
                    row(0) = ldt
                    row(1) = ldt
                    ' Only the timestamp and the command text, field 3, are kept. The source and
                    ' the event id are dropped.
                    row(2) = vals(3)
                    lread.Add(row)
                End If
            Loop
            End Using
            IO.File.Delete(loc)
            lread.Reverse()
            For Each row In lread
                tb.Rows.Add(row)
            Next

            Dim loc1 As String = My.Computer.FileSystem.GetTempFileName

            Dim sv As New FarPoint.Win.Spread.SheetView
            sv.DataSource = tb
            sv.SaveTextFile(loc1, FarPoint.Win.Spread.TextFileFlags.None, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly, vbCrLf, vbTab, "")
            Result.LoadTextFile(loc1, FarPoint.Win.Spread.TextFileFlags.None, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly, vbCrLf, vbTab, "")
            IO.File.Delete(loc1)
            With Result
                .Columns(0).CellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
                CType(.Columns(0).CellType, FarPoint.Win.Spread.CellType.DateTimeCellType).DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDate
                .Columns(1).CellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
                CType(.Columns(1).CellType, FarPoint.Win.Spread.CellType.DateTimeCellType).DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
            End With
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Nothing entries are skipped. An empty array gives 0.
    ''' </summary>
    Public Function GetMaxLength(ByVal ar As Object()) As Integer
        GetMaxLength = 0
        For Each i As String In ar
            If i IsNot Nothing Then GetMaxLength = Math.Max(GetMaxLength, i.ToString.Length)
        Next
    End Function

    Public Function GetMaxLength(ByVal col As NMathStats.IDFColumn, Optional ByVal ShowColName As Boolean = True) As Integer
        ' The width starts at the column name's length when ShowColName is set, and at 0
        ' otherwise.
        GetMaxLength = IIf(ShowColName, col.Name.Length, 0)
        For Each i As String In col
            GetMaxLength = Math.Max(GetMaxLength, i.ToString.Length)
        Next
    End Function

    ''' <summary>
    ''' Changes and returns the same frame, and needs numeric columns.
    ''' </summary>
    Public Function GetOverAll(ByVal df As NMathStats.DataFrame) As NMathStats.DataFrame
        Dim lsa As New List(Of Double)
        For i As Integer = 0 To df.Cols - 1
            lsa.Add(NMathStats.StatsFunctions.Sum(df(i)))
        Next
        ' The Overall row holds each column's sum.
        df.AddRow("Overall", lsa.ToArray)
        lsa.Clear()
        For i As Integer = 0 To df.Rows - 1
            ' Row sums are taken after the Overall row is added, so the last value is the grand
            ' total. For example, [[1,2],[3,4]] gains the row [4,6] and the column [3,7,10].
            lsa.Add(NMath.NMathFunctions.Sum(df.ToDoubleMatrix.Row(i)))
        Next
        df.AddColumn(New NMathStats.DFNumericColumn("Overall", lsa.ToArray))
        Return df
    End Function

    Private Function LogOptions() As Boolean
        ' CreateSubKey opens the key under the current user, or creates it if needed. Each setting
        ' falls back to the default given when its value is missing.
        Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\Logging")
        With My.Application.Log.DefaultFileLogWriter
            .BaseFileName = key.GetValue("BaseFileName", My.Application.Info.AssemblyName)
            .CustomLocation = key.GetValue("CustomLocation", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).ToString
            ' The registry value is in kilobytes, so the default of 512 becomes 524288 bytes.
            .MaxFileSize = CLng(key.GetValue("MaxFileSize", 512)) * 1024
            .AutoFlush = CBool(key.GetValue("AutoFlush", False))
            .LogFileCreationSchedule = CInt(key.GetValue("LogFileCreationSchedule", Logging.LogFileCreationScheduleOption.Weekly))
            .Location = CInt(key.GetValue("Location", Logging.LogFileLocation.LocalUserApplicationDirectory))
            ' The DateTime option adds the timestamp field that ErrorToSheetView reads as the
            ' fifth column.
            .TraceOutputOptions = TraceOptions.DateTime
        End With
        key.Close()
        Return True
    End Function

    Private Function LogHistory() As Boolean
        ' Mirrors LogOptions for the command-history writer, with "r.history" as the default file
        ' name.
        Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\History")
        With VSTRLogCommand.DefaultFileLogWriter
            .BaseFileName = key.GetValue("BaseFileName", "r.history")
            .CustomLocation = key.GetValue("CustomLocation", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).ToString
            .MaxFileSize = CLng(key.GetValue("MaxFileSize", 512)) * 1024
            .AutoFlush = CBool(key.GetValue("AutoFlush", False))
            .LogFileCreationSchedule = CInt(key.GetValue("LogFileCreationSchedule", Logging.LogFileCreationScheduleOption.Weekly))
            .Location = CInt(key.GetValue("Location", Logging.LogFileLocation.LocalUserApplicationDirectory))
            .TraceOutputOptions = TraceOptions.DateTime
        End With
        key.Close()
        Return True
    End Function

    Public Function InitializeQuickAccesMenu() As Boolean
        Dim ls As List(Of ToolBase)

        ' Builds one list per ribbon tab from that tab's captioned tools, plus the tools one level
        ' inside popup menus. A tool appears at most once in a list.
        For Each tab As RibbonTab In frmMain.tlbManager.Ribbon.Tabs
            ls = New List(Of ToolBase)
            For Each group As Infragistics.Win.UltraWinToolbars.RibbonGroup In tab.Groups
                For Each tool As ToolBase In group.Tools
                    ' A tool with an empty caption is skipped together with any popup children it
                    ' has.
                    If tool.SharedProps.Caption = "" Then Continue For
                    If Not ls.Contains(tool) Then
                        ls.Add(tool)
                    End If
                    If TypeOf tool Is PopupMenuTool Then
                        For Each butt As ToolBase In CType(tool, PopupMenuTool).Tools
                            If butt.SharedProps.Caption = "" Then Continue For
                            If Not ls.Contains(butt) Then
                                ls.Add(butt)
                            End If
                        Next
                    End If
                Next
            Next
            ' The key is the current count, so on an empty collection the tabs get keys 0 to n-1
            ' in tab order.
            RibbonGroup.Add(RibbonGroup.Count, ls)
        Next

        ' quickmenu
        ls = New List(Of ToolBase)
        For Each tool As ToolBase In frmMain.tlbManager.Ribbon.ApplicationMenu.ToolAreaLeft.Tools
            If tool.SharedProps.Caption = "" Then Continue For
            If Not ls.Contains(tool) Then
                ls.Add(tool)
            End If
            If TypeOf tool Is PopupMenuTool Then
                For Each butt As ToolBase In CType(tool, PopupMenuTool).Tools
                    If butt.SharedProps.Caption = "" Then Continue For
                    If Not ls.Contains(butt) Then
                        ls.Add(butt)
                    End If
                Next
            End If
        Next
        ' The application menu's left-area tools are added last, under the next key after the
        ' tabs.
        RibbonGroup.Add(RibbonGroup.Count, ls)

        Return True
    End Function

End Module
