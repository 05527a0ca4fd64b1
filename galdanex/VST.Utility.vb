' Helpers for statistics output, spreadsheet data, formulas, combo boxes, help and file names.
' NMath ANOVA tables are relabeled in place with strings from XVST.mainres, so headers and row
' names come from the resource set. A FarPoint SheetView is read column by column into a
' DataFrame, with string, numeric or date storage chosen from each column's cell type. User
' formulas that name columns by their labels are rewritten into cell references on that same sheet
' and then checked by loading them into a scratch sheet. The other helpers keep no state of their
' own and read only their arguments, resource strings and module-level values such as
' CurrentHelpFile and ColFntList.
Imports System.IO
Imports System.Text
Imports CenterSpace.NMath.Stats
Imports CenterSpace.NMath.Core

Partial Public Module VST

#Region " Global Variables "

#End Region

#Region " Labeling "
    ''' <summary>
    ''' Columns 0, 1 and 2 are relabeled by position as df, SS and MS. Row keys are replaced only
    ''' when IndexOfKey finds them, so SetRowKey is never called with -1. The table passed in is
    ''' changed and the same object is returned.
    ''' </summary>
    Function ANOVASetLabel(ByVal owat As OneWayAnovaTable) As OneWayAnovaTable
        owat(0).Label = XVST.mainres.GetString("test.owa.df")
        owat(1).Label = XVST.mainres.GetString("test.owa.ss")
        owat(2).Label = XVST.mainres.GetString("test.owa.ms")
        If owat.IndexOfKey(OneWayAnovaTable.BetweenGroupsRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(OneWayAnovaTable.BetweenGroupsRowKey), XVST.mainres.GetString("test.owa.bgroup"))
        If owat.IndexOfKey(OneWayAnovaTable.WithinGroupsRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(OneWayAnovaTable.WithinGroupsRowKey), XVST.mainres.GetString("test.owa.wgroup"))
        Return owat
    End Function
    ''' <summary>
    ''' Works like the one-way overload but renames the within-subjects, treatment and error rows.
    ''' Each rename is guarded by its own IndexOfKey check, so a table that lacks one of these rows
    ''' keeps its other labels.
    ''' </summary>
    Function ANOVASetLabel(ByVal owat As OneWayRanovaTable) As OneWayRanovaTable
        owat(0).Label = XVST.mainres.GetString("test.owa.df")
        owat(1).Label = XVST.mainres.GetString("test.owa.ss")
        owat(2).Label = XVST.mainres.GetString("test.owa.ms")
        If owat.IndexOfKey(OneWayRanovaTable.WithinSubjectsRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(OneWayRanovaTable.WithinSubjectsRowKey), XVST.mainres.GetString("test.owa.subjects"))
        If owat.IndexOfKey(OneWayRanovaTable.TreatmentRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(OneWayRanovaTable.TreatmentRowKey), XVST.mainres.GetString("test.owa.treatment"))
        If owat.IndexOfKey(OneWayRanovaTable.ErrorRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(OneWayRanovaTable.ErrorRowKey), XVST.mainres.GetString("test.owa.err"))
        Return owat
    End Function
    Function ANOVASetLabel(ByVal owat As TwoWayAnovaTable) As TwoWayAnovaTable
        owat(0).Label = XVST.mainres.GetString("test.owa.df")
        owat(1).Label = XVST.mainres.GetString("test.owa.ss")
        owat(2).Label = XVST.mainres.GetString("test.owa.ms")
        If owat.IndexOfKey(TwoWayAnovaTable.ErrorRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(TwoWayAnovaTable.ErrorRowKey), XVST.mainres.GetString("test.owa.err"))
        Return owat
    End Function
    Function ANOVASetLabel(ByVal owat As TwoWayRanovaTable) As TwoWayRanovaTable
        owat(0).Label = XVST.mainres.GetString("test.owa.df")
        owat(1).Label = XVST.mainres.GetString("test.owa.ss")
        owat(2).Label = XVST.mainres.GetString("test.owa.ms")
        If owat.IndexOfKey(TwoWayRanovaTable.SubjectsRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(TwoWayRanovaTable.SubjectsRowKey), XVST.mainres.GetString("test.owa.subjects"))
        If owat.IndexOfKey(TwoWayAnovaTable.ErrorRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(TwoWayAnovaTable.ErrorRowKey), XVST.mainres.GetString("test.owa.err"))
        Return owat
    End Function
    ''' <summary>
    ''' After the error row is renamed, rows 3 and 4 are rewritten by position. In their existing
    ''' key text, ", Subject Interaction" is replaced with the localized phrase. For example,
    ''' "Factor A, Subject Interaction" becomes "Factor A" followed by the test.owa.subinter string.
    ''' </summary>
    Function ANOVASetLabel(ByVal owat As TwoWayRanovaTwoTable) As TwoWayRanovaTwoTable
        owat(0).Label = XVST.mainres.GetString("test.owa.df")
        owat(1).Label = XVST.mainres.GetString("test.owa.ss")
        owat(2).Label = XVST.mainres.GetString("test.owa.ms")
        If owat.IndexOfKey(TwoWayAnovaTable.ErrorRowKey) >= 0 Then owat.SetRowKey(owat.IndexOfKey(TwoWayAnovaTable.ErrorRowKey), XVST.mainres.GetString("test.owa.err"))
        ' The Rows checks keep the positional rewrites from indexing past the end of a table with
        ' three or four rows.
        If owat.Rows > 3 Then
            owat.SetRowKey(3, CType(owat.RowKeys, Object())(3).ToString.Replace(", Subject Interaction", XVST.mainres.GetString("test.owa.subinter")))
        End If
        If owat.Rows > 4 Then
            owat.SetRowKey(4, CType(owat.RowKeys, Object())(4).ToString.Replace(", Subject Interaction", XVST.mainres.GetString("test.owa.subinter")))
        End If
        Return owat
    End Function

#End Region

    ''' <summary>
    ''' Splits dfc into one sub-column per subset and returns them side by side. When missing is
    ''' True, subset 0 is skipped and takes no part in the length calculation. Shorter columns are
    ''' padded up to the longest: with subset lengths 3 and 5, the first column gets two
    ''' StringMissingValue entries.
    ''' </summary>
    Function DFColumns2DataFrame(ByVal ss() As Subset, ByVal dfc As DFColumn, ByVal missing As Boolean) As DataFrame
        'break any columns that aren't missing into homogeneous subsets

        Dim output As New DataFrame
        Dim maxlength As Integer = 0

        'for each subset, create a column
        Dim initialList As New List(Of IDFColumn)
        Dim i As Integer
        For i = 0 To ss.Length - 1
            ' Only kept subsets update maxlength, so a large skipped subset 0 does not cause extra
            ' padding.
            If i = 0 AndAlso missing Then Continue For
            maxlength = Math.Max(maxlength, ss(i).Length)
            initialList.Add(dfc.SubColumn(ss(i)))
        Next i

        'add missing values to make all columns the same length
        'add the results to the datafram
        Dim updatedlist As New List(Of IDFColumn)
        For Each col As DFColumn In initialList
            While col.Count < maxlength
                col.Add(StatsSettings.StringMissingValue)
            End While
            updatedlist.Add(col)
        Next
        'add to the dataframe
        For Each col As DFColumn In updatedlist
            output.AddColumn(col)
        Next

        Return output
    End Function

    ''' <summary>
    ''' Adds the square of each element and skips NaN entries. For example, [1, NaN, 2] gives 1 + 4
    ''' = 5, and an empty or all-NaN vector gives 0.
    ''' </summary>
    Function SS(ByVal dv As DoubleVector) As Double
        Dim tot As Double = 0
        Dim v As Double
        For Each v In dv
            If Double.IsNaN(v) Then Continue For
            tot += v ^ 2
        Next v
        Return tot
    End Function

    ''' <summary>
    ''' When reject is True, the text returned is the "alternative accepted" message, not the
    ''' "alternative rejected" one. IIf evaluates both resource lookups before choosing.
    ''' </summary>
    Function NullHypothesis(ByVal reject As Boolean) As String
        Return IIf(reject, XVST.mainres.GetString("test.hypothesis.alternative.accept.2"), XVST.mainres.GetString("test.hypothesis.alternative.reject.2")).ToString
    End Function
    ''' <summary>
    ''' Maps each HypothesisType to its localized description. Any other value gives an empty string
    ''' rather than an error.
    ''' </summary>
    Function Hypothesis(ByVal type As HypothesisType) As String
        Select Case type
            Case HypothesisType.OneSidedLower
                Return XVST.mainres.GetString("HypothesisType.OneSidedLower")
            Case HypothesisType.OneSidedUpper
                Return XVST.mainres.GetString("HypothesisType.OneSidedUpper")
            Case HypothesisType.TwoSided
                Return XVST.mainres.GetString("HypothesisType.TwoSided")
            Case Else
                Return ""
        End Select
    End Function

#Region " Message Handling and Control Procedures "

    ''' <summary>
    ''' Help opens only if CurrentHelpFile exists on disk; otherwise nothing is shown. True is
    ''' returned either way, so callers cannot tell whether help appeared.
    ''' </summary>
    Public Function ShowHelpTopic(ByVal frm As Form, ByVal topic As String) As Boolean
        If My.Computer.FileSystem.FileExists(CurrentHelpFile) Then Help.ShowHelp(frm, CurrentHelpFile, topic)
        Return True
    End Function

    Public Function ShowHelp(ByVal _frm As Form, ByVal _nav As System.Windows.Forms.HelpNavigator) As Boolean
        If My.Computer.FileSystem.FileExists(CurrentHelpFile) Then Help.ShowHelp(_frm, CurrentHelpFile, _nav)
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Counts checked boxes using the implicit function variable, which starts at 0. The loop
    ''' variable is typed CheckBox, so every control in the group box must be a CheckBox or the cast
    ''' fails.
    ''' </summary>
    Function PrintCount(ByVal grp As System.Windows.Forms.GroupBox) As Integer
        Dim cbo As CheckBox
        For Each cbo In grp.Controls
            If cbo.Checked Then PrintCount += 1
        Next
    End Function

    ''' <summary>
    ''' Returns False (the default value) without changes when the value is already listed, and True
    ''' after adding it. The selection is cleared first, so it stays at -1 unless SelectNewItem is
    ''' set.
    ''' </summary>
    Public Function ComboBoxAddItem(ByVal Value As Object, _
            ByRef cbo As System.Windows.Forms.ComboBox, _
       Optional ByVal SelectNewItem As Boolean = False, _
       Optional ByVal Sorted As Boolean = False) As Boolean

        Dim nIndex, i As Integer
        With cbo
            'Exit if combo list contains the value
            If .Items.Contains(Value) Then Exit Function

            .BeginUpdate()
            .SelectedIndex = -1

            ' In sorted mode, items are compared by Val, so non-numeric text counts as 0. The
            ' value goes before the first item with a larger number. For example, 7 added to 1, 5,
            ' 10 is inserted at index 2, ahead of 10. If no larger item exists, flag stays True
            ' and the value is appended.
            If Sorted = True Then
                'Get index to insert new value into sorted combo list
                Dim nVal As Double = Val(Value)
                Dim flag = True
                For i = 0 To .Items.Count - 1
                    If nVal < Val(.Items.Item(i)) Then
                        .Items.Insert(i, Value)
                        flag = False
                        If SelectNewItem Then .SelectedIndex = i
                        Exit For
                    End If
                Next i
                If flag Then
                    nIndex = .Items.Add(Value)
                    If SelectNewItem Then .SelectedIndex = nIndex
                End If
            Else
                'Add new value to end of combo list
                nIndex = .Items.Add(Value)
                If SelectNewItem Then .SelectedIndex = nIndex
            End If
            .EndUpdate()
        End With

        Return True
    End Function

    ''' <summary>
    ''' GetProcessesByName includes the current process, so an upper bound above 0 means at least
    ''' two processes share this name. Otherwise the function falls through and returns the default
    ''' False.
    ''' </summary>
    Private Function PrevInstance() As Boolean
        'Detect whether an instance of
        ' this application is already running
        If (UBound(Diagnostics.Process.GetProcessesByName( _
               Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0) Then
            Return True
        End If
    End Function

#Region " Utility Functions "

    ''' <summary>
    ''' Converts numeric text with CDbl and turns anything non-numeric into 0. For example, "3.5"
    ''' gives 3.5 and "abc" gives 0.
    ''' </summary>
    Function CVal(ByVal str As String) As Double
        If IsNumeric(str) Then
            Return CDbl(str)
        Else
            Return 0
        End If
    End Function
    Function CVal(ByVal str As Object) As Double
        If IsNumeric(str) Then
            Return CDbl(str)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Reads the sheet into a DataFrame with one column per index up to the last non-empty data
    ''' column. Each column uses the column label as its name. Every typed branch walks rows 0 to
    ''' the last non-empty row of the whole sheet, so all columns come out the same length.
    ''' </summary>
    Function GetDataFrame(shv As FarPoint.Win.Spread.SheetView) As DataFrame
        Dim output As New DataFrame

        Dim cols As New List(Of DFColumn)

        With shv
            For j As Integer = 0 To .GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                'For now, only get values from columns if the cell type is text or numeric.
                'If there are empty spaces in the column, replace with missing value <null>
                If _
                    .Columns.Item(j).CellType Is Nothing OrElse _
                    TypeOf .Columns.Item(j).CellType Is FarPoint.Win.Spread.CellType.TextCellType OrElse _
                    TypeOf .Columns.Item(j).CellType Is FarPoint.Win.Spread.CellType.EmptyCellType OrElse _
                    TypeOf .Columns.Item(j).CellType Is FarPoint.Win.Spread.CellType.GeneralCellType OrElse _
                    TypeOf .Columns.Item(j).CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then

                    Dim sColumnVector As New List(Of String)
                    For i As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        If IsNothing(.GetValue(i, j)) Then
                            sColumnVector.Add(Nothing)
                        Else
                            ' Text-like columns store the cell's display text from GetText, not
                            ' its raw value, while truly empty cells are stored as Nothing.
                            sColumnVector.Add(.GetText(i, j).ToString)
                        End If
                    Next i
                    cols.Add(New DFStringColumn(.Columns.Item(j).Label, sColumnVector.ToArray))

                ElseIf _
                    TypeOf .Columns.Item(j).CellType Is FarPoint.Win.Spread.CellType.NumberCellType OrElse _
                    TypeOf .Columns.Item(j).CellType Is FarPoint.Win.Spread.CellType.PercentCellType OrElse _
                    TypeOf .Columns.Item(j).CellType Is FarPoint.Win.Spread.CellType.CurrencyCellType Then

                    Dim dColumnVector As New List(Of Double)
                    Dim sName As String
                    For i As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        ' Numeric, percent and currency columns store NaN for blank or non-numeric
                        ' cells, which matches how SS and other NaN-aware code skip gaps.
                        If IsNothing(.GetValue(i, j)) OrElse Not IsNumeric(.GetValue(i, j)) Then
                            dColumnVector.Add(Double.NaN)
                        Else
                            dColumnVector.Add(CDbl(.GetValue(i, j)))
                        End If
                    Next i
                    sName = .Columns.Item(j).Label
                    cols.Add(New DFNumericColumn(sName, dColumnVector.ToArray))

                ElseIf TypeOf .Columns.Item(j).CellType Is FarPoint.Win.Spread.CellType.DateTimeCellType Then
                    Dim dtColumnVector As New List(Of Date)
                    For i As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        ' Blank or non-date cells in date columns become Date.MinValue, which is
                        ' the placeholder value for a gap.
                        If IsNothing(.GetValue(i, j)) OrElse Not IsDate(.GetValue(i, j)) Then
                            dtColumnVector.Add(Date.MinValue)
                        Else
                            dtColumnVector.Add(CDate(.GetValue(i, j)))
                        End If
                    Next i
                    cols.Add(New DFDateTimeColumn(.Columns.Item(j).Label, dtColumnVector.ToArray))

                Else

                    'take the text approach
                    Dim colText As String = .GetClipValue(0, j, .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, 1)
                    ' For other cell types, the clipboard text of the column is split on CRLF
                    ' after the trailing two characters, the final line break, are removed.
                    Dim lines() As String = Split(Left(colText, Len(colText) - 2), vbCrLf)
                    cols.Add(New DFStringColumn(.Columns.Item(j).Label, lines))
                End If
            Next j
            Dim rownames As String = .RowHeader.GetClipValue(0, 0, 1 + .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data), 1).Replace(vbTab, "")
            ' Row names come from the row-header clipboard text with tabs stripped. Math.Max keeps
            ' Left from receiving a negative length when that text is empty. With no columns,
            ' output stays an empty DataFrame.
            If cols.Count > 0 Then output = New DataFrame(cols.ToArray, Split(Left(rownames, Math.Max(Len(rownames) - 2, 0)), vbCrLf))
        End With
        'add a row key header of "~" in case we need to transpose the data frame
        output.RowKeyHeader = "~"

        ' The frame is rebuilt through a DataTable after the "~" header is set, so Name must be
        ' assigned afterwards on the new object.
        output = New DataFrame(output.ToDataTable)
        output.Name = shv.SheetName
        Return output
    End Function

#End Region

#Region " Dim formula as string for sending to worksheet formula "
    ''' <summary>
    ''' Rewrites a formula that names columns by label into sheet cell references. For example, with
    ''' labels height and weight in columns A and B, "height*2" becomes "A1*2". Inside a call to a
    ''' name from ColFntList, a column becomes a range such as "A$1:A$10" when there are 10
    ''' non-empty rows. A blank formula, an unknown quoted name, any exception, or a result the
    ''' sheet rejects all return Nothing.
    ''' </summary>
    Public Function ParseFormula(shv As FarPoint.Win.Spread.SheetView, ByVal formula As String) As String
        formula = formula.Trim
        If formula = "" Then Return Nothing

        Dim i As Integer = 0
        Dim prevC As String = ""
        Dim output As String = ""
        Dim fntList As List(Of String) = ColFntList
        Try
            Dim ia As New ArrayList
            With shv
                ' Labels are collected in column order and lowercased, so a label's position in ia
                ' equals its column index and matching ignores case.
                For Each col As FarPoint.Win.Spread.Column In .Columns
                    If col.Index >= .NonEmptyColumnCount Then Exit For
                    ia.Add(col.Label.ToLower)
                Next
            End With

            Dim bAggregate As Boolean
            Dim c As Char
            While i < Len(formula)
                c = formula.Substring(i, 1)
                Select Case c
                    Case "~"
                        '~x = !x (not x)
                        output &= "Not"
                    ' A quoted name such as 'my col' may hold spaces or start with a digit. An
                    ' unterminated quote makes Substring throw, and the outer Catch then returns
                    ' Nothing.
                    Case "'"
                        'Allow for column names that start with numbers, or contain
                        'spaces by checking for apostrophe before the column name. Check to make sure the
                        'item that is surrounded in apostrophes is actually a column name

                        'find the item surrounded in apostrophes
                        Dim colText As String = ""
                        Dim j As Integer = 1
                        Do Until formula.Substring(i + j, 1) = "'" Or formula.Length < i + j
                            colText &= formula.Substring(i + j, 1)
                            j += 1
                        Loop
                        i += j

                        'make sure text in apostrophes is a column name. If not, lose this formula. If so,
                        'remove apoastrophes and substitute column names

                        If Not ia.Contains(colText.ToLower) Then Return Nothing
                        If bAggregate Then
                            output &= shv.GetColumnAutoText(ia.IndexOf(colText.ToLower)) & "$1" & ":" & shv.GetColumnAutoText(ia.IndexOf(colText.ToLower)) & "$" & shv.NonEmptyRowCount.ToString
                        Else
                            output &= shv.GetColumnAutoText(ia.IndexOf(colText.ToLower)) & "1"
                        End If
                        prevC = ""

                    Case Else
                        ' prevC holds the token built since the last operator or replacement. It
                        ' is compared against function names and column labels after every
                        ' character.
                        prevC &= c
                        output &= c
                        'PARSE

                        If fntList.Contains(prevC.ToLower) Then
                            bAggregate = True
                        End If
                        If c = ")" Then bAggregate = False

                        ' A matching label is replaced only when the next character is an operator
                        ' or the label ends the formula. This keeps a label "a" from being
                        ' substituted inside a longer word such as "ab"; GoTo skip leaves prevC
                        ' growing instead.
                        If ia.Contains(prevC.ToLower) Then
                            If i + 1 < formula.Length Then
                                'make sure next char after prevC is either last in string or not alphanumeric
                                If Not IsOperator(formula.Substring(i + 1, 1)) Then
                                    GoTo skip
                                End If
                            End If

                            ' The label text already copied into output is cut off before its cell
                            ' reference is appended.
                            output = output.Substring(0, output.Length - prevC.Length)
                            If bAggregate Then
                                output &= shv.GetColumnAutoText(ia.IndexOf(prevC.ToLower)) & "$1" & ":" & shv.GetColumnAutoText(ia.IndexOf(prevC.ToLower)) & "$" & shv.NonEmptyRowCount.ToString
                            Else
                                output &= shv.GetColumnAutoText(ia.IndexOf(prevC.ToLower)) & "1"
                            End If
                            prevC = ""
                        Else
                            If IsOperator(c) Then
                                prevC = ""
                            End If
                        End If
skip:
                End Select
                i += 1
            End While
            formula = output

            ' The rewritten formula is assigned to a cell on a throwaway SheetView, and an
            ' exception there marks it as invalid.
            Try
                Dim testSheet As New FarPoint.Win.Spread.SheetView
                testSheet.Cells(0, 0).Formula = formula
            Catch ex As Exception
                Return Nothing
            End Try

            Return output
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' These ten characters are the only token boundaries; a comma or letter does not end a column
    ''' name.
    ''' </summary>
    Private Function IsOperator(ByVal c As Char) As Boolean
        Return (c = " ") OrElse (c = "+") OrElse (c = "=") OrElse _
            (c = "<") OrElse (c = ">") OrElse (c = "-") OrElse _
            (c = "*") OrElse (c = "/") OrElse (c = "(") OrElse _
            (c = ")")
    End Function
#End Region

#Region " Function to validate file names Or determine if a file name is a GaldaNex file. "
    ''' <summary>
    ''' A blank name counts as valid. Otherwise the name is tested by creating an XML writer on it
    ''' and then deleting the file. Creating the writer truncates any existing file at that path.
    ''' Any failure is logged as a warning and gives False.
    ''' </summary>
    Function IsValidFilename(ByVal filename As String) As Boolean
        If filename.Trim = "" Then Return True
        Try
            Dim tmp As New Xml.XmlTextWriter(filename, Text.Encoding.UTF8)
            tmp.Close()
            My.Computer.FileSystem.DeleteFile(filename)
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Warning, "", False, VST.CommonSound.newerror, True)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Lowercasing the extension makes the match case-insensitive, so ".XLSX" and ".xlsx" are
    ''' treated alike. A name with no extension returns False.
    ''' </summary>
    Function IsGaldaNexFile(ByVal filename As String) As Boolean
        Select Case IO.Path.GetExtension(filename).ToLower
            Case ".vstz", ".vst", ".vstu", ".xls", ".xlsx", ".vscz", ".vscd", ".vsc", ".vsgz", ".vsrz", ".vssz", ".txt"
                Return True
        End Select
        Return False
    End Function

#End Region
End Module
