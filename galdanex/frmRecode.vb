' Builds new spreadsheet columns from existing ones: numeric columns become interval or category
' columns, factor columns become indicator, fuzzy or index numbers, and any column can be remapped
' value by value. On load, each used sheet column gets one list item, and that item's Tag holds a
' CodeData with the column's chosen method and settings. Selection, tab and group events show and
' edit the selected item's CodeData. OK validates every checked item, then runs the matching fnt
' routine, and each routine appends columns after the last non-empty one. The column range written
' by the last routine is then selected in the sheet before the dialog closes.
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.ComponentModel
Imports CenterSpace.NMath.Stats
Imports FarPoint.Win.Spread

Public Class frmRecode

    ' Property variables
    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Workbook of the active data, taken from frmMain on load. Its active sheet is the one read
    ''' and written.
    ''' </summary>
    Private m_Book As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' The sheet's active column when the dialog loaded. It is used only to pre-check that column's
    ''' list item.
    ''' </summary>
    Private m_ActiveColIndex As Integer
    ''' <summary>
    ''' Stays True until the form is first activated, so tab, group and rule-list handlers fired
    ''' while the controls are set up change nothing.
    ''' </summary>
    Private m_Loading As Boolean = True
    ''' <summary>
    ''' Raised while ItemSelectionChanged redraws the panels. The tab, group and scroll handlers
    ''' then return early, so tabs switched in code do not rewrite the column's RecodeType.
    ''' </summary>
    Private m_Exit As Boolean

    ''' <summary>
    ''' First and last sheet columns written by the most recent recode routine; OK selects this
    ''' span. The two are equal except for indicator coding, which writes one column per level.
    ''' </summary>
    Private m_ActiveColumnIndex As Integer
    Private m_ActiveColumnIndex2 As Integer

    Private m_SheetView As SheetView


    ''' <summary>
    ''' Set by the caller before showing. When True the dialog opens on the binning tab with nothing
    ''' pre-checked.
    ''' </summary>
    Public CreateCategoies As Boolean

    ''' <summary>
    ''' Per-column recode settings stored on each list item's Tag. It holds every method's lists at
    ''' once, so switching method keeps the edits made for the others. The inherited RecodeType
    ''' picks which one OK applies.
    ''' </summary>
    Private Class CodeData
        Inherits XDataCoding

        ''' <summary>
        ''' Labels for the new columns. Every method uses one entry except indicator coding, for
        ''' which UpdateTargetNames fills one entry per level.
        ''' </summary>
        Private m_TargetNames As New ArrayList

        ''' <summary>
        ''' The Cat2Num lists are read by level position, so entry k belongs to the k-th level
        ''' returned by ColumnLevels.
        ''' </summary>
        Private m_Cat2NumBooleanValues As New ArrayList
        Private m_Cat2NumFuzzyValues As New ArrayList
        Private m_Cat2NumIndexValues As New ArrayList
        Private m_Num2CatCutPoints As New ArrayList
        Private m_Num2CatUniqueValues As New ArrayList
        Private m_Old2NewValues As New ArrayList

        ''' <summary>
        ''' Set once a method's list has been seeded from the column. The Fill routines seed only
        ''' while the flag is False, so user edits survive reselecting the column.
        ''' </summary>
        Private m_Cat2NumBooleActivated As Boolean = False
        Private m_Cat2NumIndexActivated As Boolean = False
        Private m_Cat2NumFuzzyActivated As Boolean = False
        Private m_Num2CatPointsActivated As Boolean = False

        Private m_Column As FarPoint.Win.Spread.Column

        ''' <summary>
        ''' Returns the instance itself, so callers inside a With block on this object can pass it
        ''' on.
        ''' </summary>
        Public ReadOnly Property Data() As CodeData
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Column() As FarPoint.Win.Spread.Column
            Get
                Return m_Column
            End Get
        End Property

        Public Property Num2CatPointsActivated() As Boolean
            Get
                Return m_Num2CatPointsActivated
            End Get
            Set(ByVal Value As Boolean)
                m_Num2CatPointsActivated = Value
            End Set
        End Property

        Public Property Cat2NumBooleActivated() As Boolean
            Get
                Return m_Cat2NumBooleActivated
            End Get
            Set(ByVal Value As Boolean)
                m_Cat2NumBooleActivated = Value
            End Set
        End Property

        Public Property Cat2NumIndexActivated() As Boolean
            Get
                Return m_Cat2NumIndexActivated
            End Get
            Set(ByVal Value As Boolean)
                m_Cat2NumIndexActivated = Value
            End Set
        End Property

        Public Property Cat2NumFuzzyActivated() As Boolean
            Get
                Return m_Cat2NumFuzzyActivated
            End Get
            Set(ByVal Value As Boolean)
                m_Cat2NumFuzzyActivated = Value
            End Set
        End Property

        Public Property Cat2NumBooleanValues() As ArrayList
            Get
                Return m_Cat2NumBooleanValues
            End Get
            Set(ByVal Value As ArrayList)
                m_Cat2NumBooleanValues = Value
            End Set
        End Property

        Public Property Cat2NumIndexValues() As ArrayList
            Get
                Return m_Cat2NumIndexValues
            End Get
            Set(ByVal Value As ArrayList)
                m_Cat2NumIndexValues = Value
            End Set
        End Property

        Public Property Cat2NumFuzzyValues() As ArrayList
            Get
                Return m_Cat2NumFuzzyValues
            End Get
            Set(ByVal Value As ArrayList)
                m_Cat2NumFuzzyValues = Value
            End Set
        End Property

        Public Property Old2NewValues() As ArrayList
            Get
                Return m_Old2NewValues
            End Get
            Set(ByVal Value As ArrayList)
                m_Old2NewValues = Value
            End Set
        End Property

        Public Property Num2CatCutPoints() As ArrayList
            Get
                Return m_Num2CatCutPoints
            End Get
            Set(ByVal Value As ArrayList)
                m_Num2CatCutPoints = Value
            End Set
        End Property

        Public Property Num2CatUniqueValues() As ArrayList
            Get
                Return m_Num2CatUniqueValues
            End Get
            Set(ByVal Value As ArrayList)
                m_Num2CatUniqueValues = Value
            End Set
        End Property

        Public Property TargetNames() As ArrayList
            Get
                Return m_TargetNames
            End Get
            Set(ByVal Value As ArrayList)
                m_TargetNames = Value
            End Set
        End Property

        Sub New(ByVal _Column As FarPoint.Win.Spread.Column)
            m_Column = _Column

            ' The default method follows the column's type. Factors get indicator coding;
            ' currency, number and percentage columns get cut points; anything else gets value
            ' remapping. A number column labelled Age starts with the target name C_Age.
            Select Case Column2Type(_Column)
                Case ColumnType.Factor
                    ' No target name is added here; UpdateTargetNames builds one per level once
                    ' the column is selected.
                    RecodeType = CodingMethod.Cat2NumBoole
                Case ColumnType.Currency, ColumnType.Number, ColumnType.Percentage
                    RecodeType = CodingMethod.Num2CatCutPoint
                    m_TargetNames.Add("C_" & _Column.Label)
                Case Else
                    RecodeType = CodingMethod.Old2New
                    m_TargetNames.Add("C_" & _Column.Label)
            End Select

        End Sub

    End Class

    Private m_HelpTopic As String = "Recode.html"
    Private m_HelpTopicSelectVariable As String = "SelectingVariables.html"

    ''' <summary>
    ''' Keeps the data frame used for the statistics. The sheet itself is fetched on Load.
    ''' </summary>
    Public Sub New(ByVal df As DataFrame)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_DataFrame = df

    End Sub

    ''' <summary>
    ''' Validates all checked columns, then recodes each one in list order. If a routine returns
    ''' False or throws, the loop stops, the columns already written stay in place and the dialog
    ''' stays open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwColumns.CheckedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Return
        End If

        If Not ValidSetting() Then Return

        Try

            Dim cd As CodeData

            Cursor.Current = Cursors.WaitCursor

            For Each Item As UltraListViewItem In lvwColumns.CheckedItems

                ' The Tag holds the CodeData made on Load for this column.
                cd = DirectCast(Item.Tag, CodeData)

                Select Case cd.RecodeType

                    Case XDataCoding.CodingMethod.Num2CatCutPoint
                        ' Cut-point coding passes the user's list straight to SplitVariable, while
                        ' binning first derives its own cut points.
                        If Not SplitVariable(cd.Column, cd.Num2CatCutPoints, cd.TargetNames(0).ToString) Then Return

                    Case XDataCoding.CodingMethod.Num2CatBinning
                        If Not fntNum2CatBinning(cd.Column, cd) Then Return

                    Case XDataCoding.CodingMethod.Num2CatUniqueValues
                        If Not fntNum2CatUniqueValues(cd.Column, cd) Then Return

                    Case XDataCoding.CodingMethod.Cat2NumBoole
                        If Not fntCat2NumBoolean(cd.Column, cd) Then Return

                    Case XDataCoding.CodingMethod.Cat2NumFuzzy
                        If Not fntCat2NumFuzzy(cd.Column, cd) Then Return

                    Case XDataCoding.CodingMethod.Cat2NumIndex
                        If Not fntCat2NumIndex(cd.Column, cd) Then Return

                    Case XDataCoding.CodingMethod.Old2New
                        If Not fntOldToNewValues(cd.Column, cd) Then Return

                End Select

            Next

        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return
        Finally
            ' Restores the cursor on success, on failure and on the early Returns inside the loop.
            Cursor.Current = Cursors.Default
        End Try

        ' The span is the one set by the last routine run, so only the last checked column's
        ' output is selected.
        m_SheetView.ActiveColumnIndex = m_ActiveColumnIndex2
        ' Row arguments of -1 select whole columns. The count is inclusive, so columns 7 to 9 give
        ' 9 - 7 + 1 = 3.
        m_SheetView.AddSelection(-1, m_ActiveColumnIndex, -1, m_ActiveColumnIndex2 - m_ActiveColumnIndex + 1)

        ' Scrolls so the active cell, now in the new column, is visible.
        m_Book.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Left)
        DialogResult = DialogResult.OK
        Me.Close()

    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Activation ends the loading phase. From then on, tab and group changes update the selected
    ''' column's method.
    ''' </summary>
    Private Sub frmRecode_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        m_Loading = False
    End Sub
    ''' <summary>
    ''' Suppresses the default help behaviour and opens the page named after the form without its
    ''' frm prefix, so a form named frmRecode opens Recode.htm.
    ''' </summary>
    Private Sub frmRecode_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmRecode_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmRecode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Binds to whichever workbook and sheet are active when the dialog opens; all writes go to
        ' this sheet.
        m_Book = frmMain.ActiveData.Book
        m_SheetView = m_Book.ActiveSheet
        m_ActiveColIndex = m_SheetView.ActiveColumnIndex

        ' The rule lists hold objects, so each list shows its objects' Text property.
        lstCat2NumFuzzy.DisplayMember = "Text"
        lstCat2NumIndex.DisplayMember = "Text"
        lstOld2New.DisplayMember = "Text"

        Try

            ' Items are added in column order from index 0, so an item's position equals its sheet
            ' column index. The pre-check below relies on this.
            For Each Column As FarPoint.Win.Spread.Column In m_Book.ActiveSheet.Columns

                ' Stops past the last column holding data, so columns beyond it get no list item.
                If Column.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For

                Dim item As UltraListViewItem
                item = lvwColumns.Items.Add("")
                item.Appearance.Image = ColumnGetImage(Column)
                item.Value = Column.Label
                ' Each item owns a fresh CodeData, so settings are kept per column for as long as
                ' the dialog is open.
                item.Tag = New CodeData(Column)

            Next

        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try

        exbData.ShowDefaultContextMenu = False
        lvwColumns.MainColumn.Text = lvwColumns.Text

        ' Animation is off while groups are switched in code, so the panel jumps straight to the
        ' chosen group.
        exbData.AnimationEnabled = False

        InitializeNumericEdit(txtNum2CatCutPoint, Double.NegativeInfinity, Double.PositiveInfinity, False, False, lblCutPoint.Text)
        ' The bin count may range from 2 up to the index of the last non-empty data row.
        InitializeNumericEdit(txtNum2CatNumberOfBins, 2, m_SheetView.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data), True, True, lblNumberOfBins.Text)

        ' Fuzzy values are limited to 0 through 1, and index values to the Short range.
        InitializeNumericEdit(txtCat2NumFuzzy, 0, 1, True, True, lblCat2NumChangeFuzzy.Text)
        InitializeNumericEdit(txtCat2NumIndex, Short.MinValue, Short.MaxValue, True, True, lblCat2NumChangeIndex.Text)

        With Me.lvwColumns

            If CreateCategoies Then
                exbData.Groups("Numeric2Factor").Selected = True
                tabNum2Cat.SelectedTab = tbpNum2CatBinning
            Else
                ' Pre-checks the column that was active in the sheet if it has an item, otherwise
                ' the first item. Selecting the item fills the panels for it.
                If m_ActiveColIndex < .Items.Count Then
                    .Items(m_ActiveColIndex).CheckState = CheckState.Checked
                    .SelectedItems.Add(.Items(m_ActiveColIndex), True)
                ElseIf .Items.Count > 0 Then
                    .Items(0).CheckState = CheckState.Checked
                    .SelectedItems.Add(.Items(0), True)
                End If
            End If


        End With

        exbData.AnimationEnabled = True

    End Sub


    ''' <summary>
    ''' Appends a copy of the source column, then overwrites each row that matches a rule with the
    ''' rule's new value. Rules run in list order without stopping, so when two rules match a row
    ''' the later one wins. Rows that no rule matches keep the copied value.
    ''' </summary>
    Private Function fntOldToNewValues(ByVal Column As FarPoint.Win.Spread.Column, ByVal CD As CodeData) As Boolean

        Dim Clip As Object
        Dim ColIndex As Integer = Column.Index, Row As Integer
        Dim NewColIndex As Integer
        Dim Values As XDataCoding.Old2NewValue

        With m_SheetView

            ' Grows the sheet by one column when every column is in use, so the new column index
            ' below exists.
            If .ColumnCount = .NonEmptyColumnCount Then .ColumnCount += 1
            ' The new column goes right after the non-empty columns. With five used columns at
            ' indexes 0 to 4, the new one is index 5.
            NewColIndex = .NonEmptyColumnCount
            ' ColumnGetFreeLabel gets the wanted name, C_ plus the source label, and the sheet to
            ' check it against.
            .Columns(NewColIndex).Label = ColumnGetFreeLabel(CD.Column.Parent, CD.TargetNames(0).ToString)
            ' Copies the whole source column first, which is why unmatched rows keep their old
            ' values.
            .SetClip(-1, NewColIndex, -1, 1, .GetClipValue(-1, ColIndex, -1, 1))

            For Row = 0 To .NonEmptyRowCount - 1

                Clip = .GetValue(Row, ColIndex)

                ' Empty cells are treated as an empty string so a single-value rule can still be
                ' compared against them.
                If Clip Is Nothing Then
                    Clip = ""
                End If

                For Each Values In CD.Old2NewValues

                    ' Range rules compare only numeric cells, inclusive at both ends, so 10
                    ' matches 0 to 10. A numeric new value is stored as a number and anything else
                    ' as text.
                    If Values.TwoValued Then
                        If IsNumeric(Clip) Then
                            If Val(Clip) >= Val(Values.LowerValue) AndAlso Val(Clip) <= Val(Values.UpperValue) Then
                                .SetValue(Row, NewColIndex, IIf(IsNumeric(Values.NewValue), Val(Values.NewValue), Values.NewValue))
                            End If
                        End If
                    Else
                        ' Single-value rules compare text forms, so a cell holding 3 matches an
                        ' old value of 3 but not 3.0.
                        If Clip.ToString = Values.LowerValue.ToString Then
                            .SetValue(Row, NewColIndex, Values.NewValue)
                        End If
                    End If

                Next

            Next

        End With

        m_ActiveColumnIndex = NewColIndex
        m_ActiveColumnIndex2 = NewColIndex

        Return True

    End Function

    ''' <summary>
    ''' Adds a copy of the source column whose cells use a combo box listing the categories; the
    ''' cell values are copied as they are. Automatic mode takes the column's distinct values from
    ''' the data frame, and manual mode takes the user's list.
    ''' </summary>
    Private Function fntNum2CatUniqueValues(ByVal Column As FarPoint.Win.Spread.Column, ByVal CD As CodeData) As Boolean

        Dim column_labels As New ArrayList
        Dim i, Index As Integer
        Dim anything As System.Collections.IDictionary

        If CD.UniqueValueType = XDataCoding.UniqueValueMethod.Automatic Then
            ' Counts returns a dictionary keyed by each distinct value, so its keys are the
            ' categories. The column's missing-value marker is then dropped from them.
            anything = CenterSpace.NMath.Stats.StatsFunctions.Counts(m_DataFrame(Column.Index + 1))
            column_labels = New ArrayList(anything.Keys)
            column_labels.Remove(m_DataFrame(Column.Index + 1).MissingValue)
        Else
            For i = 0 To CD.Num2CatUniqueValues.Count - 1
                column_labels.Add(CD.Num2CatUniqueValues(i).ToString)
            Next

        End If

        With m_SheetView

            If .ColumnCount = .NonEmptyColumnCount Then .ColumnCount += 1
            Index = .NonEmptyColumnCount
            .Columns(Index).Label = ColumnGetFreeLabel(CD.Column.Parent, CD.TargetNames(0).ToString)

            .Columns(Index).CellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
            With DirectCast(.Columns(Index).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType)
                .Editable = True
                ' The labels go through DFGenericColumn to become the string array the combo box
                ' needs.
                .Items = New DFGenericColumn("", column_labels.ToArray).ToStringArray
                .AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
                .AutoFillAutoCompleteCustomSource = True
            End With

            .SetClipValue(-1, Index, -1, 1, .GetClipValue(-1, Column.Index, -1, 1))

        End With

        m_ActiveColumnIndex = Index
        m_ActiveColumnIndex2 = Index

        Return True

    End Function

    ''' <summary>
    ''' Turns the bin count into cut points running from the column's minimum to its maximum and
    ''' hands them to SplitVariable, so n bins give n + 1 cut points.
    ''' </summary>
    Private Function fntNum2CatBinning(ByVal Column As FarPoint.Win.Spread.Column, ByVal CD As CodeData) As Boolean

        Dim i, nan As Integer
        Dim CutPoints As New ArrayList
        Dim max_number, min_number As Double
        Dim ColumnSorted As IDFColumn

        ColumnSorted = m_DataFrame(Column.Index + 1)
        ColumnSorted.Clean()

        ' Sorted ascending so equal-count cut points can be read straight from positions in the
        ' column.
        ColumnSorted = StatsFunctions.Sort(ColumnSorted, SortingType.Ascending)
        nan = StatsFunctions.NaNCount(ColumnSorted)

        min_number = StatsFunctions.NaNMinValue(ColumnSorted)
        max_number = StatsFunctions.NaNMaxValue(ColumnSorted)

        CutPoints.Add(min_number)
        If CD.BinningType = XDataCoding.BinningMethod.EqualOnCount Then

            ' Equal-count binning takes each inner cut point from the sorted column, at a position
            ' computed from i, the bin count and the NaN count.
            For i = 2 To CD.Num2CatNumberofBins
                CutPoints.Add(ColumnSorted.Item(1 + CInt(((i - 1) * nan) / CD.Num2CatNumberofBins)))
            Next

        Else

            ' Equal-range binning uses evenly spaced inner points. Minimum 0, maximum 10 and 4
            ' bins give 0, 2.5, 5, 7.5 and 10.
            For i = 1 To CD.Num2CatNumberofBins - 1
                CutPoints.Add(min_number + (i / CD.Num2CatNumberofBins) * (max_number - min_number))
            Next

        End If

        CutPoints.Add(max_number)

        Return SplitVariable(Column, CutPoints, CD.TargetNames(0).ToString)

    End Function
    ''' <summary>
    ''' Indicator coding writes one new column per level, with 1 in the column of the row's level.
    ''' The other cells in that row stay empty rather than 0, and a row with an empty source cell
    ''' has all its new cells cleared.
    ''' </summary>
    Private Function fntCat2NumBoolean(ByVal Column As FarPoint.Win.Spread.Column, ByVal CD As CodeData) As Boolean

        Dim i, j As Integer
        Dim Levels() As String = ColumnLevels(Column)
        Dim NewColIndex As Integer

        With m_SheetView

            ' Widens the sheet just enough. With 5 used columns, 3 levels and 6 columns in all, 6
            ' < 8, so 2 more are added.
            If .ColumnCount < .NonEmptyColumnCount + CD.Cat2NumBooleanValues.Count Then
                .ColumnCount += .NonEmptyColumnCount + CD.Cat2NumBooleanValues.Count - .ColumnCount
            End If

            NewColIndex = .NonEmptyColumnCount

            For i = 0 To CD.Cat2NumBooleanValues.Count - 1
                ' UpdateTargetNames set the target names from the level list, one per new column
                ' and in the same order.
                .Columns(i + NewColIndex).Label = ColumnGetFreeLabel(Column.Parent, CD.TargetNames(i).ToString)
            Next

            For j = 0 To .NonEmptyRowCount - 1

                If .GetValue(j, Column.Index) Is Nothing Then
                    .Cells(j, NewColIndex, j, NewColIndex + CD.Cat2NumBooleanValues.Count - 1).Value = Nothing
                Else
                    ' The level's position picks the column. With levels a, b, c, a row holding b
                    ' gets 1 at NewColIndex + 1.
                    .SetValue(j, Array.IndexOf(Levels, .GetValue(j, Column.Index)) + NewColIndex, 1)
                End If

            Next

            m_ActiveColumnIndex = NewColIndex
            ' Records the last column written, so OK selects all the indicator columns.
            m_ActiveColumnIndex2 = m_ActiveColumnIndex + CD.Cat2NumBooleanValues.Count - 1

        End With

        Return True

    End Function
    ''' <summary>
    ''' Writes one number column holding the fuzzy value of each row's level; rows with an empty
    ''' source cell stay empty.
    ''' </summary>
    Private Function fntCat2NumFuzzy(ByVal Column As FarPoint.Win.Spread.Column, ByVal CD As CodeData) As Boolean

        Dim j, NewColIndex As Integer
        Dim Levels() As String = ColumnLevels(Column)

        With m_SheetView
            If .ColumnCount = .NonEmptyColumnCount Then .ColumnCount += 1
            NewColIndex = .NonEmptyColumnCount
            .Columns(NewColIndex).Label = ColumnGetFreeLabel(Column.Parent, CD.TargetNames(0).ToString)
            .Columns(NewColIndex).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

            For j = 0 To .NonEmptyRowCount - 1
                If Not .GetValue(j, Column.Index) Is Nothing Then
                    ' Cat2NumFuzzyValues is indexed by level position, so its order must match
                    ' ColumnLevels, as seeded by InitializeCat2NumFuzzyValues.
                    .SetValue(j, NewColIndex, DirectCast(CD.Cat2NumFuzzyValues(Array.IndexOf(Levels, .GetValue(j, Column.Index))), XDataCoding.FuzzyValue).Number)
                End If
            Next

        End With

        m_ActiveColumnIndex = NewColIndex
        m_ActiveColumnIndex2 = NewColIndex

        Return True

    End Function
    ''' <summary>
    ''' Works like fuzzy coding but writes the integer index of each level, shown with no decimals.
    ''' </summary>
    Private Function fntCat2NumIndex(ByVal Column As FarPoint.Win.Spread.Column, ByVal CD As CodeData) As Boolean

        Dim j, NewColIndex As Integer
        Dim Levels() As String = ColumnLevels(Column)

        With m_SheetView
            If .ColumnCount = .NonEmptyColumnCount Then .ColumnCount += 1
            NewColIndex = .NonEmptyColumnCount
            .Columns(NewColIndex).Label = ColumnGetFreeLabel(Column.Parent, CD.TargetNames(0).ToString)
            .Columns(NewColIndex).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            DirectCast(.Columns(NewColIndex).CellType, FarPoint.Win.Spread.CellType.NumberCellType).DecimalPlaces = 0

            For j = 0 To .NonEmptyRowCount - 1
                If Not .GetValue(j, Column.Index) Is Nothing Then
                    .SetValue(j, NewColIndex, DirectCast(CD.Cat2NumIndexValues(Array.IndexOf(Levels, .GetValue(j, Column.Index))), XDataCoding.IndexValue).Index)
                End If
            Next

        End With

        m_ActiveColumnIndex = NewColIndex
        m_ActiveColumnIndex2 = NewColIndex

        Return True

    End Function

    ''' <summary>
    ''' Builds one interval label per pair of neighbouring cut points and writes each row's label
    ''' into a new combo-box column. Each interval includes its lower bound and excludes its upper
    ''' one, except the last, which includes both. The search needs at least two cut points in
    ''' ascending order, and ValidSetting rejects fewer than two for cut-point coding.
    ''' </summary>
    Private Function SplitVariable(ByVal Column As FarPoint.Win.Spread.Column, ByVal CutPoints As ArrayList, ByVal TargetName As String) As Boolean

        Dim i, j As Integer
        Dim Clip As Object
        Dim NewColIndex As Integer

        With m_SheetView

            ' n cut points give n - 1 intervals.
            Dim IntervalNames(0 To CutPoints.Count - 2) As String

            ' After this loop j is n - 2, the last interval, which gets a closing ] instead of [.
            ' With 0, 5, 10 the labels are [0 ; 5[ and [5 ; 10]. With only two cut points the loop
            ' does not run and j stays 0.
            For j = 0 To CutPoints.Count - 3
                IntervalNames(j) = "[" & CutPoints.Item(j).ToString & " ; " & CutPoints.Item(j + 1).ToString & "["
            Next

            IntervalNames(j) = "[" & CutPoints.Item(j).ToString & " ; " & CutPoints.Item(j + 1).ToString & "]"

            If .ColumnCount = .NonEmptyColumnCount Then .ColumnCount += 1
            NewColIndex = .NonEmptyColumnCount
            .Columns(NewColIndex).Label = ColumnGetFreeLabel(Column.Parent, TargetName)

            .Columns(NewColIndex).CellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
            With DirectCast(.Columns(NewColIndex).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType)
                .Editable = True
                .Items = IntervalNames
                .AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
                .AutoFillAutoCompleteCustomSource = True
            End With

            For i = 0 To .NonEmptyRowCount - 1

                Clip = .GetValue(i, Column.Index)

                ' Empty cells are left empty in the new column.
                If Not Clip Is Nothing AndAlso Clip.ToString <> "" Then

                    ' A value equal to the top cut point belongs to the closed last interval. The
                    ' search below would miss it because it uses a strict less-than.
                    If Val(Clip) = Val(CutPoints(CutPoints.Count - 1)) Then
                        .SetValue(i, NewColIndex, IntervalNames(CutPoints.Count - 2))
                    Else
                        ' Finds the first interval with lower <= value < upper, so with 0, 5, 10 a
                        ' value of 3 goes to [0 ; 5[ and 5 goes to [5 ; 10]. Values below the
                        ' first cut point or above the last match nothing and stay empty.
                        For j = 1 To CutPoints.Count - 1
                            If Val(Clip) < Val(CutPoints(j)) And Val(Clip) >= Val(CutPoints(j - 1)) Then
                                .SetValue(i, NewColIndex, IntervalNames(j - 1))
                                Exit For
                            End If
                        Next
                    End If

                End If

            Next

        End With

        m_ActiveColumnIndex = NewColIndex
        m_ActiveColumnIndex2 = NewColIndex

        Return True

    End Function

    ''' <summary>
    ''' Shows the column's indicator names, seeding them from the column's levels the first time.
    ''' Later calls show the edited list as kept.
    ''' </summary>
    Private Function FillCat2NumBoolean(ByRef Data As CodeData) As Boolean

        Dim CommandValue As String

        With Data

            If Not .Cat2NumBooleActivated Then
                InitializeCat2NumBooleanNames(Data)
            End If
            .Cat2NumBooleActivated = True

            lstCat2NumBoolean.Items.Clear()
            txtCat2NumBoolean.Text = ""

            For Each CommandValue In .Cat2NumBooleanValues
                lstCat2NumBoolean.Items.Add(CommandValue)
            Next

        End With

        Return True

    End Function
    ''' <summary>
    ''' Shows the fuzzy values, spreading the levels over 0 to 1 only on the first call. Later calls
    ''' keep the user's numbers.
    ''' </summary>
    Private Function FillCat2NumFuzzy(ByRef CD As CodeData) As Boolean

        Dim k As XDataCoding.FuzzyValue

        With CD

            If Not .Cat2NumFuzzyActivated Then
                InitializeCat2NumFuzzyValues(CD)
            End If
            .Cat2NumFuzzyActivated = True

            lstCat2NumFuzzy.Items.Clear()
            txtCat2NumFuzzy.Value = Nothing

            For Each k In .Cat2NumFuzzyValues
                lstCat2NumFuzzy.Items.Add(k)
            Next

        End With

        Return True

    End Function
    ''' <summary>
    ''' Shows the index values, numbering the levels only on the first call.
    ''' </summary>
    Private Function FillCat2NumIndex(ByRef CD As CodeData) As Boolean

        Dim k As XDataCoding.IndexValue

        With CD

            If Not .Cat2NumIndexActivated Then
                InitializeCat2NumIndexValues(CD)
            End If
            .Cat2NumIndexActivated = True

            lstCat2NumIndex.Items.Clear()
            txtCat2NumIndex.Value = Nothing

            For Each k In .Cat2NumIndexValues
                lstCat2NumIndex.Items.Add(k)
            Next

        End With

        Return True

    End Function
    ''' <summary>
    ''' Shows the cut points, seeding them with the minimum, midpoint and maximum the first time.
    ''' </summary>
    Private Function FillNum2CatCutPoint(ByRef CD As CodeData) As Boolean

        Dim CommandValue As String

        With CD

            If Not .Num2CatPointsActivated Then
                InitializeNum2CatCutPoints(CD)
            End If
            .Num2CatPointsActivated = True

            lstNum2CatCutPoint.Items.Clear()
            txtNum2CatCutPoint.Value = Nothing

            For Each CommandValue In .Num2CatCutPoints
                lstNum2CatCutPoint.Items.Add(CommandValue)
            Next

        End With

        Return True

    End Function
    ''' <summary>
    ''' The unique-value list is never seeded, so it stays empty until the user adds values in
    ''' manual mode.
    ''' </summary>
    Private Function FillNum2CatUniqueValues(ByRef CD As CodeData) As Boolean

        Dim CommandValue As String

        With CD

            lstNum2CatUniqueValues.Items.Clear()
            txtNum2CatUniqueValues.Text = ""

            For Each CommandValue In .Num2CatUniqueValues
                lstNum2CatUniqueValues.Items.Add(CommandValue)
            Next

        End With

        Return True

    End Function
    ''' <summary>
    ''' With no rules yet, also clears the rule editor and switches it back to single-value mode.
    ''' </summary>
    Private Function FillOld2NewValue(ByRef CD As CodeData) As Boolean

        Dim Value As XDataCoding.Old2NewValue

        lstOld2New.Items.Clear()

        With CD

            For Each Value In .Old2NewValues
                lstOld2New.Items.Add(Value)
            Next

            If .Old2NewValues.Count = 0 Then
                CleanOld2New()
            End If

        End With

        Return True

    End Function

    ''' <summary>
    ''' Keeps TargetNames in step with the method. For indicator coding it becomes a copy of the
    ''' level names, one per new column; for every other method it is cut back to a single
    ''' C_-prefixed name. It is called after each panel change so the routines run by OK find the
    ''' names they expect.
    ''' </summary>
    Private Function UpdateTargetNames(ByRef CD As CodeData, Optional ByVal Index As Integer = 0) As Boolean

        Dim CommandValue As String

        Try

            With CD

                If .RecodeType = XDataCoding.CodingMethod.Cat2NumBoole Then

                    .TargetNames.Clear()

                    For Each CommandValue In .Cat2NumBooleanValues
                        .TargetNames.Add(CommandValue)
                    Next

                    Return True

                End If

                With .TargetNames

                    ' When leaving indicator coding, the per-level names are dropped and replaced
                    ' below; a single existing name is kept.
                    If .Count > 1 Then
                        .Clear()
                    End If

                    If .Count = 0 Then
                        ' Uses the column's current sheet label, capped at 32767 characters.
                        .Add(Strings.Left("C_" & m_SheetView.Columns(CD.Column.Index).Label, 32767))
                        Return True
                    End If

                End With

            End With

        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Seeds three cut points from the data: minimum, midpoint and maximum. A column ranging from 2
    ''' to 10 gets 2, 6 and 10, which makes two intervals. Non-numeric columns and an empty
    ''' selection are left unseeded.
    ''' </summary>
    Private Function InitializeNum2CatCutPoints(ByVal CD As CodeData) As Boolean

        If lvwColumns.SelectedItems.Count = 0 Then Return False
        If Not ColumnIsNumeric(CD.Column) Then Return False

        Try

            Dim max_number, min_number As Double

            min_number = StatsFunctions.NaNMinValue(m_DataFrame(CD.Column.Index + 1))
            max_number = StatsFunctions.NaNMaxValue(m_DataFrame(CD.Column.Index + 1))

            ' Writes into the selected item's data; every caller passes that same item, so this is
            ' CD's list.
            With DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatCutPoints
                .Clear()
                .Add(min_number.ToString)
                .Add(((max_number + min_number) / 2).ToString)
                .Add(max_number.ToString)
            End With

        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Spreads the levels evenly over 0 to 1 in level order, so three levels give 0, 0.5 and 1.
    ''' </summary>
    Private Function InitializeCat2NumFuzzyValues(ByVal CD As CodeData) As Boolean

        If lvwColumns.SelectedItems.Count = 0 Then Return False

        Dim l As Integer, k As Integer
        Dim level_names() As String = ColumnLevels(CD.Column)

        l = level_names.Length

        Try

            With CD.Cat2NumFuzzyValues

                .Clear()

                ' A single level gets 0, which avoids a division by zero in k / (l - 1).
                If l = 1 Then
                    .Add(New XDataCoding.FuzzyValue(0.0, level_names(0)))
                Else
                    For k = 0 To l - 1
                        .Add(New XDataCoding.FuzzyValue(k / (l - 1), level_names(k)))
                    Next
                End If

            End With

        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Numbers the levels 0, 1, 2 and so on in level order.
    ''' </summary>
    Private Function InitializeCat2NumIndexValues(ByVal CD As CodeData) As Boolean

        If lvwColumns.SelectedItems.Count = 0 Then Return False

        Dim l As Integer, k As Integer
        Dim level_names() As String = ColumnLevels(CD.Column)

        l = level_names.Length

        Try

            With CD.Cat2NumIndexValues

                .Clear()

                For k = 0 To l - 1
                    .Add(New XDataCoding.IndexValue(k, level_names(k)))
                Next

            End With

        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Indicator names start as the level names themselves, one per new column.
    ''' </summary>
    Private Function InitializeCat2NumBooleanNames(ByVal CD As CodeData) As Boolean

        If lvwColumns.SelectedItems.Count = 0 Then Return False

        Dim level_names() As String = ColumnLevels(CD.Column)

        Try

            With CD

                .Cat2NumBooleanValues.Clear()
                .Cat2NumBooleanValues.AddRange(level_names)

            End With

        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Resets the rule editor to single-value mode with empty boxes. The button shows &gt;&gt;
    ''' while the upper bound is hidden.
    ''' </summary>
    Private Function CleanOld2New() As Boolean

        txtOld2NewNewValue.Text = ""
        txtOld2NewOldValueLower.Text = ""
        txtOld2NewOldValueUpper.Text = ""
        txtOld2NewOldValueUpper.Visible = False

        cmdTo.Text = "&>>"

        Return True

    End Function
    ''' <summary>
    ''' Clears every panel's editor when another column is selected, so values typed for one column
    ''' do not show for the next.
    ''' </summary>
    Private Function CleanTextBox() As Boolean

        txtCat2NumBoolean.Text = ""

        txtCat2NumFuzzy.Value = Nothing
        txtNum2CatCutPoint.Value = Nothing
        txtNum2CatNumberOfBins.Value = Nothing
        txtNum2CatUniqueValues.Text = ""

        CleanOld2New()

        Return True

    End Function

    ''' <summary>
    ''' Checks each checked column's settings for its chosen method and stops at the first problem,
    ''' selecting that column and focusing the control to fix. Indicator and fuzzy coding are
    ''' checked through the list box, which shows the selected column's entries, rather than through
    ''' the item's own list. Index coding has no case here.
    ''' </summary>
    Private Function ValidSetting() As Boolean
        Try
            With lvwColumns

                If .CheckedItems.Count = 0 Then
                    MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
                    .Focus()
                    Return False
                End If

                Dim rows As Integer
                Dim i As UltraListViewItem

                For Each i In .CheckedItems

                    ' The frame's row count caps the number of cut points, bins and manual unique
                    ' values, so a 5-row frame rejects 6 bins.
                    rows = m_DataFrame.Rows

                    With DirectCast(i.Tag, CodeData)

                        Select Case .RecodeType

                            Case XDataCoding.CodingMethod.Cat2NumBoole
                                If lstCat2NumBoolean.Items.Count = 0 Then
                                    MsgBox(mainres.GetString("list.empty"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    lstCat2NumBoolean.Focus()
                                    Return False
                                End If

                            Case XDataCoding.CodingMethod.Cat2NumFuzzy
                                If lstCat2NumFuzzy.Items.Count = 0 Then
                                    MsgBox(mainres.GetString("list.empty"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    lstCat2NumFuzzy.Focus()
                                    Return False
                                End If

                            Case XDataCoding.CodingMethod.Num2CatCutPoint
                                If .Num2CatCutPoints.Count < 2 Then
                                    MsgBox(mainres.GetString("list.count.2"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    lstNum2CatCutPoint.Focus()
                                    Return False
                                ElseIf .Num2CatCutPoints.Count > rows Then
                                    MsgBox(mainres.GetString("list.overflow"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    lstNum2CatCutPoint.Focus()
                                    Return False
                                End If

                            Case XDataCoding.CodingMethod.Num2CatBinning
                                If .Num2CatNumberofBins < 2 Then
                                    MsgBox(mainres.GetString("list.count.2"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    txtNum2CatNumberOfBins.Focus()
                                    Return False
                                ElseIf .Num2CatNumberofBins > rows Then
                                    MsgBox(mainres.GetString("list.overflow"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    txtNum2CatNumberOfBins.Focus()
                                    Return False
                                End If

                            Case XDataCoding.CodingMethod.Num2CatUniqueValues
                                ' Automatic unique values need no list, so only manual mode is
                                ' checked.
                                If .UniqueValueType = XDataCoding.UniqueValueMethod.Manual AndAlso .Num2CatUniqueValues.Count < 2 Then
                                    MsgBox(mainres.GetString("list.count.2"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    ' Processes pending messages so the new selection is handled
                                    ' before focus moves to the list.
                                    Application.DoEvents()
                                    lstNum2CatUniqueValues.Focus()
                                    Return False
                                ElseIf .UniqueValueType = XDataCoding.UniqueValueMethod.Manual AndAlso .Num2CatUniqueValues.Count > rows Then
                                    MsgBox(mainres.GetString("list.overflow"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    lstNum2CatUniqueValues.Focus()
                                    Return False
                                End If

                            Case XDataCoding.CodingMethod.Old2New
                                If .Old2NewValues.Count = 0 Then
                                    MsgBox(mainres.GetString("list.empty"), MsgBoxStyle.Critical)
                                    lvwColumns.SelectedItems.Add(i)
                                    txtOld2NewOldValueLower.Focus()
                                    Return False
                                End If

                        End Select

                    End With

                Next

            End With
        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Checking or unchecking a column also selects and activates it, so its settings are shown
    ''' while it is ticked.
    ''' </summary>
    Private Sub lvwColumns_ItemCheckStateChanging(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemCheckStateChangingEventArgs) Handles lvwColumns.ItemCheckStateChanging

        lvwColumns.SelectedItems.Add(e.Item, True)
        e.Item.Activate()
    End Sub
    ''' <summary>
    ''' Shows the selected column's method: it picks the group and tab for the column's RecodeType
    ''' and fills the panel from its CodeData. m_Exit is raised meanwhile so the tab and group
    ''' events this fires do not reset the method.
    ''' </summary>
    Private Sub lvwColumns_ItemSelectionChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles lvwColumns.ItemSelectionChanged
        Dim Data As CodeData

        If lvwColumns.SelectedItems.Count = 0 Then Return

        m_Exit = True
        CleanTextBox()

        ' Only the first selected item is shown and edited.
        Data = CType(lvwColumns.SelectedItems(0).Tag, CodeData)

        With Data

            Select Case .RecodeType
                Case XDataCoding.CodingMethod.Cat2NumBoole

                    exbData.Groups("Factor2Numeric").Selected = True
                    tabCat2Num.SelectedTab = tbpCat2NumBoole
                    FillCat2NumBoolean(.Data)

                Case XDataCoding.CodingMethod.Cat2NumFuzzy

                    exbData.Groups("Factor2Numeric").Selected = True
                    tabCat2Num.SelectedTab = tbpCat2NumFuzzy
                    FillCat2NumFuzzy(.Data)

                Case XDataCoding.CodingMethod.Cat2NumIndex

                    exbData.Groups("Factor2Numeric").Selected = True
                    tabCat2Num.SelectedTab = tbpCat2NumIndex
                    FillCat2NumIndex(.Data)

                Case XDataCoding.CodingMethod.Num2CatCutPoint

                    exbData.Groups("Numeric2Factor").Selected = True
                    tabNum2Cat.SelectedTab = tbpNum2CatCutPoint
                    FillNum2CatCutPoint(.Data)
                    txtNum2CatCutPoint.Focus()

                Case XDataCoding.CodingMethod.Num2CatBinning

                    exbData.Groups("Numeric2Factor").Selected = True
                    tabNum2Cat.SelectedTab = tbpNum2CatBinning
                    ' Binning and automatic unique values have no list, so their editors are set
                    ' straight from the stored fields.
                    txtNum2CatNumberOfBins.Value = .Num2CatNumberofBins
                    rdbNum2CatEqualOnCount.Checked = .BinningType = XDataCoding.BinningMethod.EqualOnCount
                    rdbNum2CatEqualOnRange.Checked = .BinningType = XDataCoding.BinningMethod.EqualOnRange

                Case XDataCoding.CodingMethod.Num2CatUniqueValues

                    exbData.Groups("Numeric2Factor").Selected = True
                    tabNum2Cat.SelectedTab = tbpNum2CatUniqueValues
                    FillNum2CatUniqueValues(.Data)
                    rdbNum2CatAutomatic.Checked = .UniqueValueType = XDataCoding.UniqueValueMethod.Automatic
                    rdbNum2CatManual.Checked = .UniqueValueType = XDataCoding.UniqueValueMethod.Manual
                    If rdbNum2CatManual.Checked Then txtNum2CatUniqueValues.Focus()

                Case XDataCoding.CodingMethod.Old2New

                    exbData.Groups("Old2New").Selected = True
                    FillOld2NewValue(.Data)

            End Select

            ' Brings the target names in line with the method shown.
            UpdateTargetNames(.Data)

        End With
        Data = Nothing
        m_Exit = False


    End Sub

    ''' <summary>
    ''' When the user switches between indicator, fuzzy and index coding, fills that panel and
    ''' records the new method on the selected column.
    ''' </summary>
    Private Sub tabCat2Num_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCat2Num.SelectedIndexChanged

        If m_Loading Then Return
        If m_Exit Then Return

        If lvwColumns.SelectedItems.Count = 0 Then Return

        Dim Data As CodeData

        Data = DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData)

        If tabCat2Num.SelectedTab Is tbpCat2NumBoole Then
            FillCat2NumBoolean(Data.Data)
            Data.RecodeType = XDataCoding.CodingMethod.Cat2NumBoole
        ElseIf tabCat2Num.SelectedTab Is tbpCat2NumFuzzy Then
            FillCat2NumFuzzy(Data.Data)
            Data.RecodeType = XDataCoding.CodingMethod.Cat2NumFuzzy
        ElseIf tabCat2Num.SelectedTab Is tbpCat2NumIndex Then
            FillCat2NumIndex(Data.Data)
            Data.RecodeType = XDataCoding.CodingMethod.Cat2NumIndex
        End If

        UpdateTargetNames(Data.Data)
        Data = Nothing

    End Sub

    ''' <summary>
    ''' Handles the numeric-to-category tabs. It fills no list; it records the method and loads the
    ''' binning and unique-value options.
    ''' </summary>
    Private Sub tabNum2Cat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabNum2Cat.SelectedIndexChanged

        If m_Loading Then Return
        If m_Exit Then Return

        If lvwColumns.SelectedItems.Count = 0 Then Return

        Dim Data As CodeData

        Data = DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData)

        If tabNum2Cat.SelectedTab Is tbpNum2CatCutPoint Then
            Data.RecodeType = XDataCoding.CodingMethod.Num2CatCutPoint
            txtNum2CatCutPoint.Focus()
        ElseIf tabNum2Cat.SelectedTab Is tbpNum2CatBinning Then
            Data.RecodeType = XDataCoding.CodingMethod.Num2CatBinning
            txtNum2CatNumberOfBins.Value = Data.Num2CatNumberofBins
            rdbNum2CatEqualOnCount.Checked = Data.BinningType = XDataCoding.BinningMethod.EqualOnCount
            rdbNum2CatEqualOnRange.Checked = Data.BinningType = XDataCoding.BinningMethod.EqualOnRange
            txtNum2CatNumberOfBins.Focus()
        ElseIf tabNum2Cat.SelectedTab Is tbpNum2CatUniqueValues Then
            Data.RecodeType = XDataCoding.CodingMethod.Num2CatUniqueValues
            rdbNum2CatAutomatic.Checked = Data.UniqueValueType = XDataCoding.UniqueValueMethod.Automatic
            rdbNum2CatManual.Checked = Data.UniqueValueType = XDataCoding.UniqueValueMethod.Manual
        End If

        UpdateTargetNames(Data.Data)
        Data = Nothing

    End Sub

    ''' <summary>
    ''' When the user switches group, for example from factor-to-number to old-to-new, sets the
    ''' method from the group and from the tab already open in it.
    ''' </summary>
    Private Sub exbData_SelectedGroupChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.GroupEventArgs) Handles exbData.SelectedGroupChanged

        ' Activated before the guards, so the chosen group opens even during loading or while the
        ' panels are being redrawn.
        e.Group.Active = True
        If m_Loading Then Return
        If m_Exit Then Return

        If lvwColumns.SelectedItems.Count = 0 Then Return

        Dim Data As CodeData

        Data = DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData)

        Select Case e.Group.Key
            Case "Factor2Numeric"
                If tabCat2Num.SelectedTab Is tbpCat2NumBoole Then
                    Data.RecodeType = XDataCoding.CodingMethod.Cat2NumBoole
                    FillCat2NumBoolean(Data.Data)
                ElseIf tabCat2Num.SelectedTab Is tbpCat2NumFuzzy Then
                    Data.RecodeType = XDataCoding.CodingMethod.Cat2NumFuzzy
                    FillCat2NumFuzzy(Data.Data)
                ElseIf tabCat2Num.SelectedTab Is tbpCat2NumIndex Then
                    Data.RecodeType = XDataCoding.CodingMethod.Cat2NumIndex
                    FillCat2NumIndex(Data.Data)
                End If
            Case "Numeric2Factor"
                If tabNum2Cat.SelectedTab Is tbpNum2CatCutPoint Then
                    Data.RecodeType = XDataCoding.CodingMethod.Num2CatCutPoint
                    FillNum2CatCutPoint(Data.Data)
                ElseIf tabNum2Cat.SelectedTab Is tbpNum2CatBinning Then
                    Data.RecodeType = XDataCoding.CodingMethod.Num2CatBinning
                    txtNum2CatNumberOfBins.Value = Data.Num2CatNumberofBins
                    rdbNum2CatEqualOnCount.Checked = Data.BinningType = XDataCoding.BinningMethod.EqualOnCount
                    rdbNum2CatEqualOnRange.Checked = Data.BinningType = XDataCoding.BinningMethod.EqualOnRange
                ElseIf tabNum2Cat.SelectedTab Is tbpNum2CatUniqueValues Then
                    Data.RecodeType = XDataCoding.CodingMethod.Num2CatUniqueValues
                    FillNum2CatUniqueValues(Data.Data)
                End If
            Case "Old2New"
                Data.RecodeType = XDataCoding.CodingMethod.Old2New
                FillOld2NewValue(Data.Data)
        End Select

        UpdateTargetNames(Data.Data)
        Data = Nothing

    End Sub

    Private Sub lstCat2NumBoolean_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCat2NumBoolean.SelectedIndexChanged

        With lstCat2NumBoolean
            If .SelectedIndex = -1 Then Exit Sub
            ' Copies the chosen name into the editor so it can be changed.
            txtCat2NumBoolean.Text = .SelectedItem.ToString
        End With

        txtCat2NumBoolean.Focus()

    End Sub

    Private Sub lstCat2NumFuzzy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCat2NumFuzzy.SelectedIndexChanged

        With lstCat2NumFuzzy
            If .SelectedIndex = -1 Then Exit Sub
            ' Shown with two decimals, so 0.5 appears as 0.50.
            txtCat2NumFuzzy.Value = Format(DirectCast(.SelectedItem, XDataCoding.FuzzyValue).Number, "0.00")
        End With

        txtCat2NumFuzzy.Focus()

    End Sub

    Private Sub lstCat2NumIndex_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCat2NumIndex.SelectedIndexChanged

        With lstCat2NumIndex
            If .SelectedIndex = -1 Then Exit Sub
            txtCat2NumIndex.Value = DirectCast(.SelectedItem, XDataCoding.IndexValue).Index
        End With

        txtCat2NumIndex.Focus()

    End Sub

    ''' <summary>
    ''' Points the Enter key at the add button matching the box being entered. For the new-value box
    ''' this happens only when no rule is selected in the list. Leaving the box hands Enter back to
    ''' OK.
    ''' </summary>
    Private Sub txtCat2NumBoolean_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOld2NewNewValue.Enter, txtOld2NewOldValueLower.Enter, txtOld2NewOldValueUpper.Enter, txtNum2CatUniqueValues.Enter, txtNum2CatCutPoint.Enter, txtCat2NumBoolean.Enter
        If sender Is txtOld2NewNewValue Then
            If lstOld2New.SelectedIndex = -1 Then
                AcceptButton = cmdOld2NewAddValue
            End If
        ElseIf sender Is txtNum2CatUniqueValues Then
            AcceptButton = cmdNum2CatAddUniqueValues
        ElseIf sender Is txtNum2CatCutPoint Then
            AcceptButton = cmdNum2CatAddCutPoint
        ElseIf sender Is txtCat2NumBoolean Then
        End If
    End Sub

    Private Sub lstNum2CatCutPoint_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNum2CatCutPoint.SelectedIndexChanged

        With lstNum2CatCutPoint
            If .SelectedIndex = -1 Then Exit Sub
            ' Copies the chosen cut point into the numeric editor for changing.
            txtNum2CatCutPoint.Value = .SelectedItem
        End With

        txtNum2CatCutPoint.Focus()

    End Sub

    ''' <summary>
    ''' Toggles range mode: a visible upper box makes the next rule a range. The caption shows
    ''' &lt;&lt; in range mode and &gt;&gt; otherwise.
    ''' </summary>
    Private Sub cmdTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTo.Click

        With txtOld2NewOldValueUpper
            .Visible = Not .Visible
            cmdTo.Text = IIf(.Visible, "&<<", "&>>").ToString
            If .Visible Then .Focus() Else txtOld2NewOldValueLower.Focus()
        End With

    End Sub

    ''' <summary>
    ''' Shared by the cut-point and unique-value change buttons. The sender decides which list box
    ''' and which CodeData list ListBoxChangeItem updates.
    ''' </summary>
    Private Sub cmdNum2CatChangeCutPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNum2CatChangeCutPoint.Click, cmdNum2CatChangeUniqueValues.Click

        Dim s As Object
        Dim UniqueValue As String

        If lvwColumns.SelectedItems.Count = 0 Then Return

        If sender Is cmdNum2CatChangeCutPoint Then
            With lstNum2CatCutPoint
                If .SelectedIndex = -1 Then Exit Sub
                s = txtNum2CatCutPoint.Value
                ListBoxChangeItem(s, lstNum2CatCutPoint, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatCutPoints, True)
            End With
        Else
            With lstNum2CatUniqueValues
                If .SelectedIndex = -1 Then Exit Sub
                UniqueValue = txtNum2CatUniqueValues.Text.Trim
                ListBoxChangeItem(UniqueValue, lstNum2CatUniqueValues, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatUniqueValues, True)
            End With
        End If

    End Sub
    ''' <summary>
    ''' Shared add handler that ignores empty cut points and blank unique values. The clicked button
    ''' becomes the Enter target, so further values can be added by pressing Enter.
    ''' </summary>
    Private Sub cmdNum2CatAddCutPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNum2CatAddCutPoint.Click, cmdNum2CatAddUniqueValues.Click

        Dim UniqueValue As String

        If lvwColumns.SelectedItems.Count = 0 Then Return

        If sender Is cmdNum2CatAddCutPoint Then
            If IsDBNull(txtNum2CatCutPoint.Value) Then
                Exit Sub
            ElseIf txtNum2CatCutPoint.Value Is Nothing Then
                Exit Sub
            End If
            ListBoxAddItem(txtNum2CatCutPoint.Value, lstNum2CatCutPoint, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatCutPoints, False, True, False)
            txtNum2CatCutPoint.Value = Nothing
            txtNum2CatCutPoint.Focus()
        Else
            If txtNum2CatUniqueValues.Text.Trim = "" Then Exit Sub
            UniqueValue = txtNum2CatUniqueValues.Text.Trim
            ListBoxAddItem(UniqueValue, lstNum2CatUniqueValues, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatUniqueValues, False, False, False)
            txtNum2CatUniqueValues.Text = ""
            txtNum2CatUniqueValues.Focus()
        End If

        AcceptButton = CType(sender, Button)

    End Sub
    ''' <summary>
    ''' Replaces the selected entry of the indicator, fuzzy or index list with the editor's value.
    ''' Fuzzy and index entries keep their level label and take only the new number, so the level
    ''' order the coding routines rely on is unchanged.
    ''' </summary>
    Private Sub cmdCat2NumChangeBoolean_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCat2NumChangeBoolean.Click, cmdCat2NumChangeFuzzy.Click, cmdCat2NumChangeIndex.Click

        If lvwColumns.SelectedItems.Count = 0 Then Return

        Dim Idx As Integer
        Try
            If sender Is cmdCat2NumChangeBoolean Then
                With lstCat2NumBoolean
                    If .SelectedIndex = -1 Then Exit Sub
                    Idx = lstCat2NumBoolean.SelectedIndex
                    txtCat2NumBoolean.Text = txtCat2NumBoolean.Text.Trim
                    ListBoxChangeItem(txtCat2NumBoolean.Text, lstCat2NumBoolean, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Cat2NumBooleanValues, True)
                End With
            ElseIf sender Is cmdCat2NumChangeFuzzy Then
                With lstCat2NumFuzzy
                    If .SelectedIndex = -1 Then Exit Sub
                    Dim Value As New XDataCoding.FuzzyValue(txtCat2NumFuzzy.Value, DirectCast(.SelectedItem, XDataCoding.FuzzyValue).Label)
                    ListBoxChangeItem(Value, lstCat2NumFuzzy, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Cat2NumFuzzyValues, True)
                End With
            ElseIf sender Is cmdCat2NumChangeIndex Then
                With lstCat2NumIndex
                    If .SelectedIndex = -1 Then Exit Sub
                    Dim Value As New XDataCoding.IndexValue(txtCat2NumIndex.Value, DirectCast(.SelectedItem, XDataCoding.IndexValue).Label)
                    ListBoxChangeItem(Value, lstCat2NumIndex, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Cat2NumIndexValues, True)
                End With
            End If

            ' Renamed indicator entries become the new column names through UpdateTargetNames.
            UpdateTargetNames(DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData), Idx)
        Catch exp As Exception
            WriteLogMessages(exp, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the selected cut point or unique value and clears the editor when nothing is left
    ''' selected.
    ''' </summary>
    Private Sub cmdNum2CatRemoveCutPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNum2CatRemoveCutPoint.Click, cmdNum2CatRemoveUniqueValues.Click

        If lvwColumns.SelectedItems.Count = 0 Then Return

        If sender Is cmdNum2CatRemoveCutPoint Then
            With lstNum2CatCutPoint
                If .SelectedIndex = -1 Then Return
                ListBoxRemoveItem(lstNum2CatCutPoint, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatCutPoints, True)
                If lstNum2CatCutPoint.SelectedIndex = -1 Then txtNum2CatCutPoint.Value = Nothing
            End With
        Else
            With lstNum2CatUniqueValues
                If .SelectedIndex = -1 Then Return
                ListBoxRemoveItem(lstNum2CatUniqueValues, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatUniqueValues, True)
                If lstNum2CatUniqueValues.SelectedIndex = -1 Then txtNum2CatUniqueValues.Text = ""
            End With
        End If

    End Sub

    ''' <summary>
    ''' Loads the selected rule into the editor, showing the upper box only for range rules, and
    ''' clears the editor when nothing is selected. It is also called directly with Nothing
    ''' arguments to refresh after an add, change or remove.
    ''' </summary>
    Private Sub lstOld2New_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstOld2New.SelectedIndexChanged

        If m_Loading Then Exit Sub

        With lstOld2New
            If .SelectedIndex = -1 Then
                CleanOld2New()
            Else
                With DirectCast(.SelectedItem, XDataCoding.Old2NewValue)
                    txtOld2NewNewValue.Text = .NewValue.ToString()
                    txtOld2NewOldValueUpper.Text = .UpperValue.ToString()
                    txtOld2NewOldValueLower.Text = .LowerValue.ToString()
                    txtOld2NewOldValueUpper.Visible = .TwoValued
                    cmdTo.Text = IIf(.TwoValued, "&<<", "&>>").ToString()
                End With
            End If
        End With

    End Sub

    Private Sub cmdOld2NewAddValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOld2NewAddValue.Click

        If lvwColumns.SelectedItems.Count = 0 Then Return

        ' Blank boxes become Nothing. In range mode RangeBoundsValid then turns a blank bound into
        ' an infinity, so a blank lower bound with an upper bound of 10 means any number up to 10.
        Dim NewValue As Object = IIf(txtOld2NewNewValue.Text.Trim = "", Nothing, txtOld2NewNewValue.Text.Trim)
        Dim LowerValue As Object = IIf(txtOld2NewOldValueLower.Text.Trim = "", Nothing, txtOld2NewOldValueLower.Text.Trim)
        Dim UpperValue As Object = IIf(txtOld2NewOldValueUpper.Text.Trim = "", Nothing, txtOld2NewOldValueUpper.Text.Trim)
        Dim TwoValued As Boolean = txtOld2NewOldValueUpper.Visible
        Dim CD As CodeData
        Dim Value As XDataCoding.Old2NewValue

        If TwoValued AndAlso Not RangeBoundsValid(LowerValue, UpperValue) Then Exit Sub

        CD = CType(lvwColumns.SelectedItems(0).Tag, CodeData)

        ' The rule keeps the source column's cell type along with its bounds, new value and mode.
        Value = New XDataCoding.Old2NewValue(LowerValue, UpperValue, NewValue, CD.Column.CellType, TwoValued)
        ListBoxAddItem(Value, lstOld2New, CD.Old2NewValues, False, False, False)

        CD = Nothing

        lstOld2New_SelectedIndexChanged(Nothing, Nothing)
        txtOld2NewOldValueLower.Focus()

    End Sub
    ''' <summary>
    ''' Reads the bounds of a range rule: an empty bound means the range is open on that side. Tells
    ''' the user and returns False when a bound isn't numeric or the lower is above the upper.
    ''' </summary>
    Private Function RangeBoundsValid(ByRef LowerValue As Object, ByRef UpperValue As Object) As Boolean
        If LowerValue Is Nothing OrElse LowerValue.ToString.Trim = "" Then LowerValue = Double.NegativeInfinity Else LowerValue = LowerValue.ToString.Trim
        If UpperValue Is Nothing OrElse UpperValue.ToString.Trim = "" Then UpperValue = Double.PositiveInfinity Else UpperValue = UpperValue.ToString.Trim
        If Not IsNumeric(LowerValue) Then
            MsgBox(mainres.GetString("value.numeric"), MsgBoxStyle.Exclamation)
            txtOld2NewOldValueLower.Focus()
            Return False
        ElseIf Not IsNumeric(UpperValue) Then
            MsgBox(mainres.GetString("value.numeric"), MsgBoxStyle.Exclamation)
            txtOld2NewOldValueUpper.Focus()
            Return False
        ElseIf Val(LowerValue) > Val(UpperValue) Then
            MsgBox(mainres.GetString("coding.singlevalue.lower.upper"), MsgBoxStyle.Exclamation)
            txtOld2NewOldValueLower.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Works like adding, but the boxes are passed as text, so a blank single value stays an empty
    ''' string rather than Nothing. The new rule replaces the selected one.
    ''' </summary>
    Private Sub cmdOld2NewChangeValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOld2NewChangeValue.Click

        If lvwColumns.SelectedItems.Count = 0 Then Return

        If lstOld2New.SelectedIndex = -1 Then Exit Sub

        Dim CD As CodeData
        Dim Value As XDataCoding.Old2NewValue

        Dim LowerValue As Object = txtOld2NewOldValueLower.Text
        Dim UpperValue As Object = txtOld2NewOldValueUpper.Text

        If txtOld2NewOldValueUpper.Visible AndAlso Not RangeBoundsValid(LowerValue, UpperValue) Then Exit Sub

        CD = CType(lvwColumns.SelectedItems(0).Tag, CodeData)
        Value = New XDataCoding.Old2NewValue(LowerValue, UpperValue, txtOld2NewNewValue.Text, CD.Column.CellType, txtOld2NewOldValueUpper.Visible)
        ListBoxChangeItem(Value, lstOld2New, CD.Old2NewValues, False)

        CD = Nothing

        lstOld2New_SelectedIndexChanged(Nothing, Nothing)
        txtOld2NewOldValueLower.Focus()

    End Sub
    ''' <summary>
    ''' Removes the selected rule, then refreshes the editor from whatever is selected next.
    ''' </summary>
    Private Sub cmdOld2NewRemoveValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOld2NewRemoveValue.Click

        If lvwColumns.SelectedItems.Count = 0 Then Return

        If lstOld2New.SelectedIndex = -1 Then Exit Sub

        ListBoxRemoveItem(lstOld2New, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Old2NewValues, False)

        lstOld2New_SelectedIndexChanged(Nothing, Nothing)
        txtOld2NewOldValueLower.Focus()

    End Sub

    Private Sub lstNum2CatSingleValue_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNum2CatUniqueValues.SelectedIndexChanged

        With lstNum2CatUniqueValues
            If .SelectedIndex = -1 Then Exit Sub
            txtNum2CatUniqueValues.Text = .SelectedItem.ToString
        End With

        txtNum2CatUniqueValues.Focus()

    End Sub

    ''' <summary>
    ''' The scroll bar moves the selected unique value up or down. Scrolling to a higher value than
    ''' the current one moves it one way and a lower value the other; a scroll that keeps the same
    ''' value does nothing.
    ''' </summary>
    Private Sub vsbNum2CatSingleValue_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbNum2CatUniqueValues.Scroll

        If lvwColumns.SelectedItems.Count = 0 Then Return
        If m_Exit Then Return

        With lstNum2CatUniqueValues
            If .SelectedIndex = -1 Then Exit Sub
        End With

        If e.NewValue = vsbNum2CatUniqueValues.Value Then Exit Sub

        ListBoxMoveItem(e.NewValue > vsbNum2CatUniqueValues.Value, lstNum2CatUniqueValues, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatUniqueValues)

    End Sub

    ''' <summary>
    ''' Moves the selected rule the same way. Order matters here because later rules override
    ''' earlier ones in fntOldToNewValues.
    ''' </summary>
    Private Sub vsbOld2New_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbOld2New.Scroll

        If lvwColumns.SelectedItems.Count = 0 Then Return
        If m_Exit Then Return

        With lstOld2New
            If .SelectedIndex = -1 Then Exit Sub
        End With

        If e.NewValue = vsbOld2New.Value Then Exit Sub

        ListBoxMoveItem(e.NewValue > vsbOld2New.Value, lstOld2New, DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Old2NewValues)

    End Sub

    ''' <summary>
    ''' Only the button turning on records the binning type; the one turning off is ignored.
    ''' </summary>
    Private Sub rdbNum2CatEqualOnCount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbNum2CatEqualOnCount.CheckedChanged

        If lvwColumns.SelectedItems.Count = 0 Then Return

        If rdbNum2CatEqualOnCount.Checked Then
            DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).BinningType = XDataCoding.BinningMethod.EqualOnCount
        End If

    End Sub
    Private Sub rdbNum2CatEqualOnRange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbNum2CatEqualOnRange.CheckedChanged

        If lvwColumns.SelectedItems.Count = 0 Then Return

        If rdbNum2CatEqualOnRange.Checked Then
            DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).BinningType = XDataCoding.BinningMethod.EqualOnRange
        End If

    End Sub

    ''' <summary>
    ''' Both radio buttons fire on a switch, and only the one that became checked acts. Manual mode
    ''' enables the unique-value editor and automatic mode disables it.
    ''' </summary>
    Private Sub rdbNum2CatAutomatic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbNum2CatAutomatic.CheckedChanged, rdbNum2CatManual.CheckedChanged

        If lvwColumns.SelectedItems.Count = 0 Then Return

        If Not ((sender Is rdbNum2CatManual AndAlso rdbNum2CatManual.Checked) OrElse (sender Is rdbNum2CatAutomatic AndAlso rdbNum2CatAutomatic.Checked)) Then Return

        Dim Flag As Boolean = sender Is rdbNum2CatManual

        If sender Is rdbNum2CatAutomatic Then
            DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).UniqueValueType = XDataCoding.UniqueValueMethod.Automatic
        Else
            DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).UniqueValueType = XDataCoding.UniqueValueMethod.Manual
        End If

        lblNum2CatSingleValue.Enabled = Flag
        txtNum2CatUniqueValues.Enabled = Flag
        lstNum2CatUniqueValues.Enabled = Flag
        cmdNum2CatAddUniqueValues.Enabled = Flag
        cmdNum2CatChangeUniqueValues.Enabled = Flag
        cmdNum2CatRemoveUniqueValues.Enabled = Flag
        vsbNum2CatUniqueValues.Enabled = Flag

    End Sub

    ''' <summary>
    ''' Commits the text typed into the numeric editor to its Value when the drop-down closes, so
    ''' later reads see it.
    ''' </summary>
    Private Sub txtNum2CatCutPoint_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles txtNum2CatCutPoint.DropDownClosed, txtCat2NumFuzzy.DropDownClosed
        CType(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

    ''' <summary>
    ''' Leaving an editor hands the Enter key back to OK.
    ''' </summary>
    Private Sub txtCat2NumBoolean_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCat2NumBoolean.Leave, txtNum2CatCutPoint.Leave, txtNum2CatUniqueValues.Leave, txtOld2NewNewValue.Leave, txtCat2NumFuzzy.Leave
        AcceptButton = OK_Button
    End Sub

    ''' <summary>
    ''' Stores the bin count on the selected column and skips a DBNull value.
    ''' </summary>
    Private Sub txtNum2CatNumberOfBins_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNum2CatNumberOfBins.ValueChanged
        If lvwColumns.SelectedItems.Count = 0 Then Return
        If IsDBNull(txtNum2CatNumberOfBins.Value) Then Exit Sub
        DirectCast(lvwColumns.SelectedItems(0).Tag, CodeData).Num2CatNumberofBins = CInt(txtNum2CatNumberOfBins.Value)
    End Sub

    ''' <summary>
    ''' Commits the typed text to Value when a spin button is clicked.
    ''' </summary>
    Private Sub txtNum2CatNumberOfBins_UpDownButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1Input.UpDownButtonClickEventArgs) Handles txtNum2CatNumberOfBins.UpDownButtonClick, txtCat2NumIndex.UpDownButtonClick
        CType(sender, C1.Win.C1Input.C1NumericEdit).UpdateValueWithCurrentText()
    End Sub

End Class
