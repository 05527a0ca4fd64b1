Option Strict On
Option Explicit On

Imports FarPoint.Win.Spread
Imports System.Collections.Generic
''' <summary>
''' Thin wrapper over a FarPoint SheetView: every property reads and writes straight through to
''' m_owner. The attributes only drive the property grid. DefaultValue marks the value that grid
''' shows as unchanged, and does not set anything on the sheet.
''' </summary>
Public Class VSTSheet
#Region "members"
    ''' <summary>
    ''' The constructor replaces this instance with the sheet it is given, so all properties act on
    ''' that caller's sheet.
    ''' </summary>
    Private m_owner As New FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Holds one wrapper per alternating row of m_owner, in the sheet's order. The list is cleared
    ''' and refilled when the count changes, so wrappers fetched earlier are no longer in it
    ''' afterwards.
    ''' </summary>
    Private m_AltRows As New List(Of VSTAlternatingRow)
    ''' <summary>
    ''' Rebuilds the wrapper list so it matches exactly _cnt alternating rows on the sheet. It
    ''' always returns True, and no caller here reads the result.
    ''' </summary>
    Private Function UpdateAlternatingRows(ByVal _cnt As Integer) As Boolean
        ' The argument _cnt is evaluated before this call, so clearing the list here does not lose
        ' the target count even when the caller passed m_AltRows.Count. For example,
        ' AlternatingRowsCount passes 2 for a two-item list, the list is emptied, and 2 is still
        ' applied to the sheet.
        m_AltRows.Clear()
        ' The sheet's count must be set before the loop so the enumeration yields the new rows.
        ' For example, going from 2 to 3 yields three wrappers, the third one new.
        m_owner.AlternatingRows.Count = _cnt
        ' One variable is reused across iterations, but each pass assigns a newly constructed
        ' wrapper, so no two rows share a wrapper.
        Dim _newAltRow As VSTAlternatingRow
        ' The loop walks the sheet's own collection rather than counting up to _cnt, so the list's
        ' length follows what the sheet holds after the assignment above. That is the count the
        ' getter compares against.
        For Each row As FarPoint.Win.Spread.AlternatingRow In m_owner.AlternatingRows
            ' Each wrapper gets both the library row and m_owner, the same sheet that every
            ' property of this class acts on.
            _newAltRow = New VSTAlternatingRow(row, m_owner)
            m_AltRows.Add(_newAltRow)
        Next
        Return True
    End Function
#End Region
#Region "methods"
#End Region
#Region "properties"
    ''' <summary>
    ''' The four Calculation properties forward straight to the sheet's formula settings. None of
    ''' them checks its value, so whatever the sheet accepts is stored as given.
    ''' </summary>
    <ComponentModel.Description("Gets or sets whether the control recalculates each formula when the contents of dependent cells change."), _
   ComponentModel.Category("Calculation"), ComponentModel.DefaultValue(True)> _
   Public Property AutoCalculation() As Boolean
        Get
            Return m_owner.AutoCalculation
        End Get
        Set(ByVal value As Boolean)
            m_owner.AutoCalculation = value
        End Set
    End Property
    ''' <summary>
    ''' Per the descriptions, MaximumChange and MaximumIterations below govern evaluation of
    ''' circular references, which this flag switches on.
    ''' </summary>
    <ComponentModel.DefaultValue(False), ComponentModel.Category("Calculation"), _
    ComponentModel.Description("Gets or sets whether circular references are evaluated.")> _
    Public Property Iteration() As Boolean
        Get
            Return m_owner.Iteration
        End Get
        Set(ByVal value As Boolean)
            m_owner.Iteration = value
        End Set
    End Property
    ''' <summary>
    ''' The DefaultValue literal 0.001 is a Double, matching the property type, so the grid can
    ''' compare it with the current value.
    ''' </summary>
    <ComponentModel.Category("Calculation"), ComponentModel.DefaultValue(0.001), _
    ComponentModel.Description("Gets or sets the maximum amount of change below which iterations stop when circular references are evaluated.")> _
    Public Property MaximumChange() As Double
        Get
            Return m_owner.MaximumChange
        End Get
        Set(ByVal value As Double)
            m_owner.MaximumChange = value
        End Set
    End Property
    <ComponentModel.Category("Calculation"), _
    ComponentModel.Description("Gets or sets the maximum number of iterations for calculating circular references."), ComponentModel.DefaultValue(1)> _
    Public Property MaximumIterations() As Integer
        Get
            Return m_owner.MaximumIterations
        End Get
        Set(ByVal value As Integer)
            m_owner.MaximumIterations = value
        End Set
    End Property
    ''' <summary>
    ''' Per their descriptions, the four Data properties affect a bound sheet. This wrapper stores
    ''' them on the sheet whether or not any data source is set.
    ''' </summary>
    <ComponentModel.Category("Data"), ComponentModel.Description("Gets or sets whether to allow the user to add a new row when the sheet is bound."), _
    ComponentModel.DefaultValue(False)> _
    Public Property DataAllowAddNew() As Boolean
        Get
            Return m_owner.DataAllowAddNew
        End Get
        Set(ByVal value As Boolean)
            m_owner.DataAllowAddNew = value
        End Set
    End Property
    <ComponentModel.Category("Data"), ComponentModel.DefaultValue(True), _
    ComponentModel.Description("Gets or sets whether a bound sheet automatically sets the cell type for the cells in a column.")> _
    Public Property DataAutoCellTypes() As Boolean
        Get
            Return m_owner.DataAutoCellTypes
        End Get
        Set(ByVal value As Boolean)
            m_owner.DataAutoCellTypes = value
        End Set
    End Property
    <ComponentModel.DefaultValue(True), ComponentModel.Category("Data"), _
    ComponentModel.Description("Gets or sets whether a bound sheet automatically assigns the data field names to be the text in the column headers.")> _
    Public Property DataAutoHeadings() As Boolean
        Get
            Return m_owner.DataAutoHeadings
        End Get
        Set(ByVal value As Boolean)
            m_owner.DataAutoHeadings = value

        End Set
    End Property
    ''' <summary>
    ''' Like the other Data flags, this is a plain pass-through with no check of its own.
    ''' </summary>
    <ComponentModel.Description("Gets or sets whether a bound sheet automatically sizes its columns based on the data in the associated database fields."), _
     ComponentModel.DefaultValue(True), ComponentModel.Category("Data")> _
    Public Property DataAutoSizeColumns() As Boolean
        Get
            Return m_owner.DataAutoSizeColumns
        End Get
        Set(ByVal value As Boolean)
            m_owner.DataAutoSizeColumns = value
        End Set
    End Property
    ''' <summary>
    ''' The frozen leading and trailing counts are forwarded without the lower-bound check that
    ''' ColumnCount and RowCount apply, so any rejection of a value is left to the sheet.
    ''' </summary>
    <ComponentModel.Description("Gets or sets the number of non-scrolling columns on the leading edge of this sheet."), _
    ComponentModel.DefaultValue(0), ComponentModel.Category("Appearance")> _
    Public Property FrozenColumnCount() As Integer
        Get
            Return m_owner.FrozenColumnCount
        End Get
        Set(ByVal value As Integer)
            m_owner.FrozenColumnCount = value
        End Set
    End Property
    <ComponentModel.Category("Appearance"), ComponentModel.DefaultValue(0), _
    ComponentModel.Description("Gets or sets the number of non-scrolling columns on the trailing edge of this sheet.")> _
    Public Property FrozenTrailingColumnCount() As Integer
        Get
            Return m_owner.FrozenTrailingColumnCount
        End Get
        Set(ByVal value As Integer)
            m_owner.FrozenTrailingColumnCount = value
        End Set
    End Property
    ''' <summary>
    ''' Only the display of zero values is affected, according to the description; the wrapper does
    ''' not read or change cell contents.
    ''' </summary>
    <ComponentModel.Description("Gets or sets whether zero values are displayed in cells."), _
    ComponentModel.Category("Appearance"), ComponentModel.DefaultValue(True)> _
    Public Property DisplayZero() As Boolean
        Get
            Return m_owner.DisplayZero
        End Get
        Set(ByVal value As Boolean)
            m_owner.DisplayZero = value
        End Set
    End Property
    ''' <summary>
    ''' The case header is the sheet's RowHeader, the same object that the CaseHeader property below
    ''' returns.
    ''' </summary>
    <ComponentModel.Description("Gets or sets whether the case header can be resized."), _
    ComponentModel.Category("Appearance"), ComponentModel.DefaultValue(False)> _
    Public Property CaseHeaderResizeable() As Boolean
        Get
            ' Reports only the first row-header column, while the setter applies the value to
            ' every row-header column.
            Return m_owner.RowHeader.Columns(0).Resizable
        End Get
        Set(ByVal value As Boolean)
            ' If RowHeader.ColumnCount is 0, the range 0 To -1 is empty and the setter changes
            ' nothing.
            Dim idx As Integer = 0
            For idx = 0 To m_owner.RowHeader.ColumnCount - 1
                ' Writing every column keeps the getter, which reads only column 0, consistent
                ' with the value just set. With three header columns, all three are updated and
                ' the getter then reports the new value.
                m_owner.RowHeader.Columns(idx).Resizable = value
            Next

        End Set
    End Property
    ''' <summary>
    ''' The variable header is the sheet's ColumnHeader. It uses the same read-first-column,
    ''' write-every-column pattern as CaseHeaderResizeable.
    ''' </summary>
    <ComponentModel.Description("Gets or sets whether the variable header can be resized."), _
  ComponentModel.Category("Appearance"), ComponentModel.DefaultValue(False)> _
  Public Property VariableHeaderResizeable() As Boolean
        Get
            ' Reports only the first column-header column's setting.
            Return m_owner.ColumnHeader.Columns(0).Resizable
        End Get
        Set(ByVal value As Boolean)
            Dim idx As Integer = 0
            For idx = 0 To m_owner.ColumnHeader.ColumnCount - 1
                ' With a ColumnHeader.ColumnCount of 2, the loop visits indexes 0 and 1; a count
                ' of 0 sets nothing.
                m_owner.ColumnHeader.Columns(idx).Resizable = value
            Next

        End Set
    End Property
    ''' <summary>
    ''' There is no setter, so the wrapper never replaces the sheet's header object. The grid can
    ''' still expand the returned object and edit its own members.
    ''' </summary>
    <ComponentModel.Description("Represents the variable header portion of the DataSheet."), ComponentModel.Category("Appearance"), ComponentModel.DefaultValue(False)> _
    Public ReadOnly Property VariableHeader() As FarPoint.Win.Spread.ColumnHeader
        Get
            Return m_owner.ColumnHeader
        End Get
    End Property
    <ComponentModel.Category("Appearance"), ComponentModel.Description("Represents the variable header portion of the DataSheet."), ComponentModel.DefaultValue(False)> _
    Public ReadOnly Property VariableFooter() As FarPoint.Win.Spread.ColumnFooter
        Get
            Return m_owner.ColumnFooter
        End Get
    End Property
    ''' <summary>
    ''' This is the RowHeader that CaseHeaderResizeable loops over.
    ''' </summary>
    <ComponentModel.Category("Appearance"), ComponentModel.Description("Represents the case header portion of the DataSheet."), ComponentModel.DefaultValue(False)> _
    Public ReadOnly Property CaseHeader() As FarPoint.Win.Spread.RowHeader
        Get
            Return m_owner.RowHeader
        End Get
    End Property
    ''' <summary>
    ''' The frozen row counts follow the same unchecked pass-through as the frozen column counts
    ''' above.
    ''' </summary>
    <ComponentModel.Description("Gets or sets the number of non-scrolling rows on the leading edge of this sheet."), ComponentModel.DefaultValue(0), ComponentModel.Category("Appearance")> _
    Public Property FrozenRowCount() As Integer
        Get
            Return m_owner.FrozenRowCount
        End Get
        Set(ByVal value As Integer)
            m_owner.FrozenRowCount = value
        End Set
    End Property
    <ComponentModel.Category("Appearance"), ComponentModel.DefaultValue(0), _
       ComponentModel.Description("Gets or sets the number of non-scrolling rows on the trailing edge of this sheet.")>
    Public Property FrozenTrailingRowCount() As Integer
        Get
            Return m_owner.FrozenTrailingRowCount
        End Get
        Set(ByVal value As Integer)
            m_owner.FrozenTrailingRowCount = value
        End Set
    End Property
    ''' <summary>
    ''' The wrapper holds no copy of this value, so reading it back always returns whatever the
    ''' sheet currently has, including changes made to the sheet elsewhere.
    ''' </summary>
    <ComponentModel.Category("Appearance"), ComponentModel.Description("Gets or sets the horizontal grid line for this sheet.")> _
    Public Property HorizontalGridLine() As GridLine
        Get
            Return m_owner.HorizontalGridLine
        End Get
        Set(ByVal value As GridLine)
            m_owner.HorizontalGridLine = value
        End Set
    End Property
    <ComponentModel.Category("Appearance"), ComponentModel.Description("Gets or sets the vertical grid line for this sheet.")>
    Public Property VerticalGridLine() As GridLine
        Get
            Return m_owner.VerticalGridLine
        End Get
        Set(ByVal value As GridLine)
            m_owner.VerticalGridLine = value
        End Set
    End Property
    ''' <summary>
    ''' The colour properties below are forwarded unchanged, with no validation in the wrapper.
    ''' </summary>
    <ComponentModel.Category("Appearance"), ComponentModel.Description("Gets or sets the color in the area between the sheet and the edge of the control.")>
    Public Property GrayAreaBackColor() As Color
        Get
            Return m_owner.GrayAreaBackColor
        End Get
        Set(ByVal value As Color)
            m_owner.GrayAreaBackColor = value
        End Set
    End Property
    <ComponentModel.Category("Appearance"), _
        ComponentModel.Description("Gets or sets the background color of the outline (range group) region.")> _
Public Property RangeGroupBackgroundColor() As Color
        Get
            Return m_owner.RangeGroupBackgroundColor
        End Get
        Set(ByVal value As Color)
            m_owner.RangeGroupBackgroundColor = value
        End Set
    End Property
    <ComponentModel.Category("Appearance"), ComponentModel.Description("Gets or sets the style of the outline (range group) button.")> _
Public Property RangeGroupButtonStyle() As RangeGroupButtonStyle
        Get
            Return m_owner.RangeGroupButtonStyle
        End Get
        Set(ByVal value As RangeGroupButtonStyle)
            m_owner.RangeGroupButtonStyle = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the live list, not a copy. Adding or removing items here makes the count getter push
    ''' the list's count onto the sheet on the next read.
    ''' </summary>
    <ComponentModel.Description("Gets an AlternatingRows object for the alternating rows in the data area of the sheet."), ComponentModel.Category("Appearance")>
    Public ReadOnly Property AlternatingRows() As List(Of VSTAlternatingRow)
        Get
            ' m_AltRows is only ever cleared and refilled, never reassigned. A reference obtained
            ' here therefore stays the same list object across rebuilds and sees the new wrappers.
            Return m_AltRows
        End Get
    End Property
    ''' <summary>
    ''' Both accessors go through UpdateAlternatingRows. The getter rebuilds only when the list and
    ''' sheet counts disagree, but the setter always rebuilds, even when value equals the current
    ''' count, so wrappers held by callers are replaced on every set.
    ''' </summary>
    <ComponentModel.Description("Gets or sets the number of alternating row styles in this collection."), _
     ComponentModel.Category("Appearance"), ComponentModel.DefaultValue(2)> _
    Public Property AlternatingRowsCount() As Integer
        Get
            ' While a rebuild is running, return the sheet's own count so a read during the
            ' rebuild does not start another one.
            If m_Exit Then Return m_owner.AlternatingRows.Count

            ' When the two counts differ, the wrapper list wins. With 2 wrappers and a sheet count
            ' of 3, the sheet is set back to 2 and 2 is returned.
            If m_AltRows.Count <> m_owner.AlternatingRows.Count Then
                ' The Try/Finally lowers the guard even when UpdateAlternatingRows throws, so a
                ' failed rebuild does not leave every later read stuck on the short path.
                m_Exit = True
                Try
                    ' Only the count carries over, because the list is cleared and refilled from
                    ' the sheet. For example, if a caller removed one of three wrappers, the
                    ' argument is 2, the sheet drops to 2 rows, and the list receives two new
                    ' wrappers.
                    UpdateAlternatingRows(m_AltRows.Count)
                Finally
                    m_Exit = False
                End Try
            End If
            ' When the counts already match, no rebuild happens and the existing wrappers,
            ' including any a caller is holding, are kept.
            Return m_AltRows.Count
        End Get
        Set(ByVal value As Integer)
            ' Raise the guard before rebuilding so reads during the rebuild take the short path in
            ' the getter.
            m_Exit = True
            Try
                ' There is no range check here; a value of 0 empties both the sheet's collection
                ' and the list if the sheet accepts it. If the sheet's Count setter throws, the
                ' list has already been cleared at that point, and Finally still lowers the guard.
                UpdateAlternatingRows(value)
            Finally
                m_Exit = False
            End Try
        End Set
    End Property
    <ComponentModel.DefaultValue(False), ComponentModel.Description("Gets or sets whether the sheet corner can have a grid structure (table)."), _
    ComponentModel.Category("Appearance")> _
    Public Property AllowTableCorner() As Boolean
        Get
            Return m_owner.AllowTableCorner
        End Get
        Set(ByVal value As Boolean)
            m_owner.AllowTableCorner = value
        End Set
    End Property
    <ComponentModel.Category("Appearance"), ComponentModel.Description("Gets or sets the background color of locked cells.")>
    Public Property LockBackColor() As Color
        Get
            Return m_owner.LockBackColor
        End Get
        Set(ByVal value As Color)
            m_owner.LockBackColor = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the foreground color of locked cells on this sheet."), _
    ComponentModel.Category("Appearance")> _
    Public Property LockForeColor() As Color
        Get
            Return m_owner.LockForeColor
        End Get
        Set(ByVal value As Color)
            m_owner.LockForeColor = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the background color of selections."), ComponentModel.Category("Appearance")> _
    Public Property SelectionBackColor() As Color
        Get
            Return m_owner.SelectionBackColor
        End Get
        Set(ByVal value As Color)
            m_owner.SelectionBackColor = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the foreground color of selections."), _
ComponentModel.Category("Appearance")> _
    Public Property SelectionForeColor() As Color
        Get
            Return m_owner.SelectionForeColor
        End Get
        Set(ByVal value As Color)
            m_owner.SelectionForeColor = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the name of the sheet."), ComponentModel.Category("Appearance")>
    Public Property SheetName() As String
        Get
            Return m_owner.SheetName
        End Get
        Set(ByVal value As String)
            ' The name is passed through VST.RMakeName before it is stored. If that or the
            ' assignment throws, the sheet keeps its old name, IsValidProperty is cleared and the
            ' error is logged with a sound.
            Try
                ' The result of RMakeName is what gets stored, so reading SheetName right after
                ' setting it can return a different string from the one assigned.
                m_owner.SheetName = VST.RMakeName(value)
            Catch ex As Exception
                ' IsValidProperty is a shared flag on frmMain. Every failure path in this class
                ' sets it to False, and nothing in this class sets it back to True.
                frmMain.IsValidProperty = False
                ' The exception is logged and swallowed, so the setter returns normally. Callers
                ' learn of the failure only through IsValidProperty.
                VST.WriteLogMessages(ex, Diagnostics.TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' ZoomFactor is forwarded without bounds. The DefaultValue uses the Single literal 1.0F, so it
    ''' matches the property type.
    ''' </summary>
    <ComponentModel.Description("Gets or sets the current zoom level for viewing the sheet."), ComponentModel.DefaultValue(1.0F), ComponentModel.Category("Appearance")>
    Public Property ZoomFactor() As Single
        Get
            Return m_owner.ZoomFactor
        End Get
        Set(ByVal value As Single)
            m_owner.ZoomFactor = value
        End Set
    End Property
    <ComponentModel.Description("Gets the sheet corner of the sheet."), ComponentModel.Category("Appearance")>
    Public ReadOnly Property SheetCorner() As FarPoint.Win.Spread.SheetCorner
        Get
            Return m_owner.SheetCorner
        End Get
    End Property
    ''' <summary>
    ''' The Misc properties below are plain pass-throughs; none of them validates its value.
    ''' </summary>
    <ComponentModel.Description("Gets or sets a value indicating whether display a row selector in the row header of the selected row for the sheet."), _
    ComponentModel.Category("Misc"), ComponentModel.DefaultValue(True)> _
    Public Property ShowRowSelector() As Boolean
        Get
            Return m_owner.ShowRowSelector
        End Get
        Set(ByVal value As Boolean)
            m_owner.ShowRowSelector = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets whether cell notes are automatically updated when changes are made to the note style or to the text, or notes are added, removed, or moved."), _
         ComponentModel.Category("Misc"), ComponentModel.DefaultValue(True)> _
      Public Property AutoUpdateNotes() As Boolean
        Get
            Return m_owner.AutoUpdateNotes
        End Get
        Set(ByVal value As Boolean)
            m_owner.AutoUpdateNotes = value
        End Set
    End Property
    ''' <summary>
    ''' The setter assigns the caller's object to the sheet property as a whole. No Nothing check is
    ''' made here, so whatever is passed goes straight to the sheet, as with GroupInfos and
    ''' PrintInfo.
    ''' </summary>
    <ComponentModel.Description("Gets or sets the info of the grouping bar for the sheet."), _
    ComponentModel.Category("Misc")> _
      Public Property GroupBarInfo() As GroupBarInfo
        Get
            Return m_owner.GroupBarInfo
        End Get
        Set(ByVal value As GroupBarInfo)
            m_owner.GroupBarInfo = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets whether the group footer is displayed."), _
    ComponentModel.Category("Misc"), ComponentModel.DefaultValue(False)> _
      Public Property GroupFooterVisible() As Boolean
        Get
            Return m_owner.GroupFooterVisible
        End Get
        Set(ByVal value As Boolean)
            m_owner.GroupFooterVisible = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the maximum number of levels of grouping for the sheet."), _
    ComponentModel.Category("Misc"), ComponentModel.DefaultValue(4)> _
      Public Property GroupMaximumLevel() As Integer
        Get
            Return m_owner.GroupMaximumLevel
        End Get
        Set(ByVal value As Integer)
            m_owner.GroupMaximumLevel = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the separation of grouping levels for the sheett."), _
    ComponentModel.Category("Misc"), ComponentModel.DefaultValue(10)> _
      Public Property GroupVerticalIndent() As Integer
        Get
            Return m_owner.GroupVerticalIndent
        End Get
        Set(ByVal value As Integer)
            m_owner.GroupVerticalIndent = value
        End Set
    End Property
    ''' <summary>
    ''' Reading returns what the sheet's GroupInfos property gives. Setting hands over a whole
    ''' collection rather than editing the existing one.
    ''' </summary>
    <ComponentModel.Description("Gets or sets the collection of grouping information objects for the sheet."), _
    ComponentModel.Category("Misc")> _
      Public Property GroupInfos() As GroupInfoCollection
        Get
            Return m_owner.GroupInfos
        End Get
        Set(ByVal value As GroupInfoCollection)
            m_owner.GroupInfos = value
        End Set
    End Property
    ''' <summary>
    ''' Both Restrict flags are forwarded unchanged. The wrapper adds no rule of its own about where
    ''' users may type.
    ''' </summary>
    <ComponentModel.Description("Gets or sets whether users are restricted from typing data in a column on this sheet that is more than one column beyond the last column that contains data."), _
    ComponentModel.DefaultValue(False), ComponentModel.Category("Behavior")>
    Public Property RestrictColumns() As Boolean
        Get
            Return m_owner.RestrictColumns
        End Get
        Set(ByVal value As Boolean)
            m_owner.RestrictColumns = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets whether users are restricted from typing data in a row on this sheet that is more than one row beyond the last row that contains data."), _
    ComponentModel.Category("Behavior"), ComponentModel.DefaultValue(False)> _
    Public Property RestrictRows() As Boolean
        Get
            Return m_owner.RestrictRows
        End Get
        Set(ByVal value As Boolean)
            m_owner.RestrictRows = value
        End Set
    End Property
    <ComponentModel.DefaultValue(True), ComponentModel.Category("Behavior"), _
ComponentModel.Description("Gets or sets a value indicates whether trailing frozen rows are sorted.")> _
    Public Property AutoSortTrailingFrozenRows() As Boolean
        Get
            Return m_owner.AutoSortTrailingFrozenRows
        End Get
        Set(ByVal value As Boolean)
            m_owner.AutoSortTrailingFrozenRows = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets a value indicates whether frozen rows are sorted." _
        ), ComponentModel.DefaultValue(True), ComponentModel.Category("Behavior")> _
    Public Property AutoSortFrozenRows() As Boolean
        Get
            Return m_owner.AutoSortFrozenRows
        End Get
        Set(ByVal value As Boolean)
            m_owner.AutoSortFrozenRows = value
        End Set
    End Property
    <ComponentModel.Category("Behavior"), ComponentModel.Description("Gets or sets whether notes on this sheet are editable."), _
      ComponentModel.DefaultValue(True)> _
      Public Property AllowNoteEdit() As Boolean
        Get
            Return m_owner.AllowNoteEdit
        End Get
        Set(ByVal value As Boolean)
            m_owner.AllowNoteEdit = value
        End Set
    End Property
    <ComponentModel.DefaultValue(False), ComponentModel.Description("Gets or sets whether to allow the user to group rows on the sheet."), _
    ComponentModel.Category("Behavior")> _
    Public Property AllowGroup() As Boolean
        Get
            Return m_owner.AllowGroup
        End Get
        Set(ByVal value As Boolean)
            m_owner.AllowGroup = value
        End Set
    End Property
    ''' <summary>
    ''' A VB class property declared without an access modifier defaults to Public, so PrintInfo is
    ''' exposed like the others.
    ''' </summary>
    <ComponentModel.Description("Represents the information to use when printing."), _
    ComponentModel.Category("Behavior")> _
    Property PrintInfo() As FarPoint.Win.Spread.PrintInfo
        Get
            Return m_owner.PrintInfo
        End Get
        Set(ByVal value As FarPoint.Win.Spread.PrintInfo)
            m_owner.PrintInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Protect is a plain pass-through. Per its description, it decides whether cells marked as
    ''' locked can be edited.
    ''' </summary>
    <ComponentModel.DefaultValue(True), ComponentModel.Description("Gets or sets whether cells that are marked as locked are uneditable."), ComponentModel.Category("Behavior")> _
    Public Property Protect() As Boolean
        Get
            Return m_owner.Protect
        End Get
        Set(ByVal value As Boolean)
            m_owner.Protect = value
        End Set
    End Property
    ''' <summary>
    ''' ColumnCount and RowCount are the only setters in this class that check their value before
    ''' writing to the sheet.
    ''' </summary>
    <ComponentModel.DefaultValue(500), ComponentModel.Description("Gets or sets the number of columns in the sheet."), ComponentModel.Category("Layout")> _
    Public Property ColumnCount() As Integer
        Get
            Return m_owner.ColumnCount
        End Get
        Set(ByVal value As Integer)
            ' Zero and negative counts are rejected. The sheet keeps its current column count,
            ' IsValidProperty is cleared, and the "book.column.visible" resource text is logged as
            ' an error. No upper bound is checked here.
            If value < 1 Then
                frmMain.IsValidProperty = False
                ' The Exception is created only to carry the text of the XVST.mainres entry to the
                ' logger. It is never thrown, so no caller can catch it.
                VST.WriteLogMessages(New System.Exception(XVST.mainres.GetString("book.column.visible")), Diagnostics.TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                ' Exit Property returns before the assignment, so the sheet's column count stays
                ' as it was. For example, a value of 0 with a current count of 500 leaves 500.
                Exit Property
            End If
            ' Any value of 1 or more reaches the sheet unchanged.
            m_owner.ColumnCount = value
        End Set
    End Property
    <ComponentModel.DefaultValue(500), ComponentModel.Description("Gets or sets the number of rows in the sheet."), ComponentModel.Category("Layout")>
    Public Property RowCount() As Integer
        Get
            Return m_owner.RowCount
        End Get
        Set(ByVal value As Integer)
            ' Same rule as ColumnCount: counts below 1 leave the row count unchanged, clear
            ' IsValidProperty and log the "book.row.visible" resource text.
            If value < 1 Then
                ' The flag and the log call mirror the ColumnCount branch; only the resource key
                ' differs.
                frmMain.IsValidProperty = False
                VST.WriteLogMessages(New System.Exception(XVST.mainres.GetString("book.row.visible")), Diagnostics.TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                ' For example, a value of -3 with a current row count of 200 leaves 200.
                Exit Property
            End If
            m_owner.RowCount = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Wraps the given sheet and snapshots its current alternating rows, so AlternatingRowsCount
    ''' starts in sync with the sheet.
    ''' </summary>
    Sub New(owner As SheetView)
        ' Field initializers run before this body, so the SheetView created at the m_owner
        ' declaration is discarded here. owner must not be Nothing, because the loop below reads
        ' owner.AlternatingRows and would throw NullReferenceException.
        m_owner = owner
        ' The list is filled directly here rather than through UpdateAlternatingRows, so
        ' construction reads the sheet's alternating row count but never writes it.
        For Each row As FarPoint.Win.Spread.AlternatingRow In owner.AlternatingRows
            ' Each wrapper receives owner, which by now is the same object as m_owner.
            m_AltRows.Add(New VSTAlternatingRow(row, owner))
        Next
    End Sub
    ''' <summary>
    ''' Re-entry guard for AlternatingRowsCount. It is True only while the wrapper list is being
    ''' rebuilt.
    ''' </summary>
    Private m_Exit As Boolean
End Class
