Imports System.ComponentModel

''' <summary>
''' Provides object to retrieve and set column's properties
''' </summary>
Public Class VSTColumn
    Inherits Object
    ''' <summary>
    ''' Wrapped spreadsheet column. Every property reads or writes it directly, so an edit in the
    ''' property panel changes the live column at once and nothing is cached here.
    ''' </summary>
    Dim m_owner As FarPoint.Win.Spread.Column
    ''' <summary>
    ''' Sheet that owns the column. Only the Label setter uses it, to check the new label against
    ''' the other columns of that sheet.
    ''' </summary>
    Dim m_sheet As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Gets or sets the default border for cells in this column.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default border for cells in this column.")> _
    Private Property Border() As FarPoint.Win.IBorder
        Get
            ' Border is private, so property browsers that list only public members do not show
            ' it.
            Return m_owner.Border
        End Get
        Set(ByVal value As FarPoint.Win.IBorder)
            m_owner.Border = value
        End Set
    End Property
#Region "Validation Rules"
    ''' <summary>
    ''' Gets or sets whether each record has a unique value for this variable. 
    ''' </summary>
    <Category("Validation"), DefaultValue(False), Description("Gets or sets whether each record has a unique value for this variable.")> _
    Public Property Unique() As Boolean
        Get
            ' The validation rules live in the column's Tag. Reading never creates a rules object:
            ' a missing Tag or a Tag holding any other type reads as False.
            Return (Not m_owner.Tag Is Nothing) AndAlso _
                   (TypeOf m_owner.Tag Is VSTValidation) AndAlso _
                   DirectCast(m_owner.Tag, VSTValidation).Unique
        End Get
        Set(ByVal value As Boolean)
            ' Writing any rule makes sure Tag holds a VSTValidation. A Tag of another type is
            ' replaced and its old object is lost. Every validation setter follows this pattern,
            ' so setting one rule creates the object that all other rules read from afterwards.
            If m_owner.Tag Is Nothing OrElse Not TypeOf m_owner.Tag Is VSTValidation Then
                m_owner.Tag = New VSTValidation(False)
            End If
            DirectCast(m_owner.Tag, VSTValidation).Unique = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether data entry is required for this variable. 
    ''' </summary>
    <Category("Validation"), DefaultValue(False), Description("Gets or sets whether data entry is required for this variable.")> _
    Public Property Required() As Boolean
        Get
            ' Same lookup as Unique. Without a rules object this reads as False.
            Return (Not m_owner.Tag Is Nothing) AndAlso _
                   (TypeOf m_owner.Tag Is VSTValidation) AndAlso _
                   DirectCast(m_owner.Tag, VSTValidation).Required
        End Get
        Set(ByVal value As Boolean)
            If m_owner.Tag Is Nothing OrElse Not TypeOf m_owner.Tag Is VSTValidation Then
                m_owner.Tag = New VSTValidation(False)
            End If
            DirectCast(m_owner.Tag, VSTValidation).Required = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether GaldaNex auto-complete the factor item by typing an integer.
    ''' </summary>
    <Category("Validation"), DefaultValue(True), Description("Gets or sets whether GaldaNex auto-complete the factor item by typing an integer.")> _
    Public Property IndexedItems() As Boolean
        Get
            ' Without a rules object this reads as False, even though the declared default is
            ' True.
            Return (Not m_owner.Tag Is Nothing) AndAlso _
                   (TypeOf m_owner.Tag Is VSTValidation) AndAlso _
                   DirectCast(m_owner.Tag, VSTValidation).IndexedItems
        End Get
        Set(ByVal value As Boolean)
            If m_owner.Tag Is Nothing OrElse Not TypeOf m_owner.Tag Is VSTValidation Then
                m_owner.Tag = New VSTValidation(False)
            End If
            DirectCast(m_owner.Tag, VSTValidation).IndexedItems = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets how GaldaNex handles bad items
    ''' </summary>
    <Category("Validation"), DefaultValue(VST.MisplacedItem.Allow), Description("Gets or sets how GaldaNex handles bad items")> _
    Public Property MisplacedItem() As VST.MisplacedItem
        Get
            ' Falls back to Allow when the column has no rules object, which matches the declared
            ' default.
            Return If((Not m_owner.Tag Is Nothing) AndAlso _
                   (TypeOf m_owner.Tag Is VSTValidation), _
                   DirectCast(m_owner.Tag, VSTValidation).MisplacedItem, _
                   VST.MisplacedItem.Allow)
        End Get
        Set(ByVal value As VST.MisplacedItem)
            If m_owner.Tag Is Nothing OrElse Not TypeOf m_owner.Tag Is VSTValidation Then
                m_owner.Tag = New VSTValidation(False)
            End If
            DirectCast(m_owner.Tag, VSTValidation).MisplacedItem = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the list of values that can contain the variable.
    ''' </summary>
    <Category("Validation"), Description("Gets or sets the list of values that can contain the variable.")> _
    Public Property ListCheck() As String()
        Get
            ' Returns Nothing, not an empty array, when no rules object exists. Otherwise ToArray
            ' returns a new array, so editing the result does not change the stored list.
            Return If((Not m_owner.Tag Is Nothing) AndAlso _
                   (TypeOf m_owner.Tag Is VSTValidation), _
                   DirectCast(m_owner.Tag, VSTValidation).ItemList.ToArray, Nothing)
        End Get
        Set(ByVal value As String())
            If m_owner.Tag Is Nothing OrElse Not TypeOf m_owner.Tag Is VSTValidation Then
                m_owner.Tag = New VSTValidation(False)
            End If
            ' The incoming array is copied into a new list, so later changes to the caller's array
            ' do not reach the rules. The List constructor throws on a Nothing array.
            DirectCast(m_owner.Tag, VSTValidation).ItemList = New List(Of String)(value)
        End Set
    End Property

    ''' <summary>
    ''' Set the error message for the validation rules.
    ''' </summary>
    <Category("Validation"), DefaultValue(""), Description("Set the error message for the validation rules.")> _
    Public Property Message() As String
        Get
            ' Returns Nothing, not an empty string, when no rules object exists.
            Return If((Not m_owner.Tag Is Nothing) AndAlso _
                  (TypeOf m_owner.Tag Is VSTValidation), _
                   DirectCast(m_owner.Tag, VSTValidation).Message, Nothing)
        End Get
        Set(ByVal value As String)
            If m_owner.Tag Is Nothing OrElse Not TypeOf m_owner.Tag Is VSTValidation Then
                m_owner.Tag = New VSTValidation(False)
            End If
            DirectCast(m_owner.Tag, VSTValidation).Message = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the maximum value allowed for user entry.
    ''' </summary>
    <Category("Validation"), DefaultValue(9.99999999E+6), Description("Gets or sets the maximum value allowed for user entry.")> _
    Public Property MaximumValue() As Double
        Get
            ' Only Number and Currency cell types carry entry limits. Every other cell type reads
            ' as 0.
            If TypeOf (m_owner.CellType) Is FarPoint.Win.Spread.CellType.NumberCellType Then
                Return DirectCast(m_owner.CellType, FarPoint.Win.Spread.CellType.NumberCellType).MaximumValue
            ElseIf TypeOf (m_owner.CellType) Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                ' Currency cells store the limit as Decimal. Converting it to Double keeps about
                ' 15 to 17 significant digits.
                Return CType(DirectCast(m_owner.CellType, FarPoint.Win.Spread.CellType.CurrencyCellType).MaximumValue, Double)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            ' The setter never throws to the caller. A rejected value sets frmMain.IsValidProperty
            ' to False so the panel can treat the edit as failed.
            Try
                If TypeOf (m_owner.CellType) Is FarPoint.Win.Spread.CellType.NumberCellType Then
                    DirectCast(m_owner.CellType, FarPoint.Win.Spread.CellType.NumberCellType).MaximumValue = value
                ElseIf TypeOf (m_owner.CellType) Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                    ' Converting Double to Decimal throws OverflowException for NaN, infinities,
                    ' or values beyond about ±7.9E+28. The Catch below logs it and marks the
                    ' property invalid.
                    DirectCast(m_owner.CellType, FarPoint.Win.Spread.CellType.CurrencyCellType).MaximumValue = CType(value, Decimal)
                Else
                    ' Cell types without limits cannot take a maximum. The edit is flagged and
                    ' beeps instead of raising an error.
                    frmMain.IsValidProperty = False
                    Beep()
                End If
            Catch ex As Exception
                ' Exceptions from the spreadsheet library's own setter land here too and are
                ' handled the same way.
                frmMain.IsValidProperty = False
                VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the minimum value allowed for user entry.
    ''' </summary>
    <Category("Validation"), DefaultValue(-9.99999999E+6), Description("Gets or sets the minimum value allowed for user entry.")> _
    Public Property MinimumValue() As Double
        Get
            ' Mirrors MaximumValue: only Number and Currency cells have a minimum, and other types
            ' read as 0.
            If TypeOf (m_owner.CellType) Is FarPoint.Win.Spread.CellType.NumberCellType Then
                Return DirectCast(m_owner.CellType, FarPoint.Win.Spread.CellType.NumberCellType).MinimumValue
            ElseIf TypeOf (m_owner.CellType) Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                Return CType(DirectCast(m_owner.CellType, FarPoint.Win.Spread.CellType.CurrencyCellType).MinimumValue, Double)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            Try
                If TypeOf (m_owner.CellType) Is FarPoint.Win.Spread.CellType.NumberCellType Then
                    DirectCast(m_owner.CellType, FarPoint.Win.Spread.CellType.NumberCellType).MinimumValue = value
                ElseIf TypeOf (m_owner.CellType) Is FarPoint.Win.Spread.CellType.CurrencyCellType Then
                    ' Same Double-to-Decimal overflow case as MaximumValue, caught below.
                    DirectCast(m_owner.CellType, FarPoint.Win.Spread.CellType.CurrencyCellType).MinimumValue = CType(value, Decimal)
                Else
                    ' Cell types without limits cannot take a minimum. The edit is flagged and
                    ' beeps.
                    frmMain.IsValidProperty = False
                    Beep()
                End If
            Catch ex As Exception
                frmMain.IsValidProperty = False
                VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the zero-based index is used when auto-complete mode is enabled.
    ''' </summary>
    <Category("Validation"), DefaultValue(False), Description("Gets or sets whether the zero-based index is used when auto-complete mode is enabled.")> _
    Public Property ZeroBasedIndex() As Boolean
        Get
            ' Without a rules object this reads as False.
            Return (Not m_owner.Tag Is Nothing) AndAlso _
                   (TypeOf m_owner.Tag Is VSTValidation) AndAlso _
                   DirectCast(m_owner.Tag, VSTValidation).ZeroBasedIndex
        End Get
        Set(ByVal value As Boolean)
            If m_owner.Tag Is Nothing OrElse Not TypeOf m_owner.Tag Is VSTValidation Then
                m_owner.Tag = New VSTValidation(False)
            End If
            DirectCast(m_owner.Tag, VSTValidation).ZeroBasedIndex = value
        End Set
    End Property
#End Region
    <Category("Misc"), Description("Gets or sets the type of cell for this variable.")> _
    Public Property CellType() As VST.ColumnType
        Get
            ' The panel shows VST.ColumnType rather than the spreadsheet library's cell type
            ' object. Reading maps the current cell type through VST.Column2Type.
            Return VST.Column2Type(m_owner)
        End Get
        Set(ByVal value As VST.ColumnType)
            ' Changing the type goes through VST.ColumnChangeType, which replaces the column's
            ' cell type. That type decides whether MaximumValue and MinimumValue apply.
            VST.ColumnChangeType(m_owner, value, True)
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the formula for cells in this variable.
    ''' </summary>
    <Category("Misc"), DefaultValue(""), Description("Gets or sets the formula for cells in this variable.")> _
    Public Property Formula() As String
        Get
            Return m_owner.Formula
        End Get
        Set(ByVal value As String)
            m_owner.Formula = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether this variable allows automatic filtering.
    ''' </summary>
    <Category("Misc"), DefaultValue(False), Description("Gets or sets whether this variable allows automatic filtering.")> _
    Public Property AllowAutoFilter() As Boolean
        Get
            Return m_owner.AllowAutoFilter
        End Get
        Set(ByVal value As Boolean)
            m_owner.AllowAutoFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether this variable allows automatic sorting.
    ''' </summary>
    <Category("Misc"), DefaultValue(False), Description("Gets or sets whether this variable allows automatic sorting.")> _
    Public Property AllowAutoSort() As Boolean
        Get
            Return m_owner.AllowAutoSort
        End Get
        Set(ByVal value As Boolean)
            m_owner.AllowAutoSort = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the default background color for cells in this variable.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default background color for cells in this variable.")> _
    Public Property BackColor() As Color
        Get
            Return m_owner.BackColor
        End Get
        Set(ByVal value As Color)
            m_owner.BackColor = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the default font for cells in this variable.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default font for cells in this variable.")> _
    Public Property Font() As Font
        Get
            Return m_owner.Font
        End Get
        Set(ByVal value As Font)
            m_owner.Font = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the default text color for cells in this variable.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default text color for cells in this variable.")> _
    Public Property ForeColor() As Color
        Get
            Return m_owner.ForeColor
        End Get
        Set(ByVal value As Color)
            m_owner.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the default horizontal alignment for cells in this variable.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default horizontal alignment for cells in this variable.")> _
    Public Property HorizontalAlignment() As FarPoint.Win.Spread.CellHorizontalAlignment
        Get
            Return m_owner.HorizontalAlignment
        End Get
        Set(ByVal value As FarPoint.Win.Spread.CellHorizontalAlignment)
            m_owner.HorizontalAlignment = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the header label for this variable.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the header label for this variable.")> _
    Public Property Label() As String
        Get
            Return m_owner.Label
        End Get
        Set(ByVal value As String)
            ' Labels longer than 32767 characters are rejected. The column keeps its old label,
            ' the property is marked invalid, and the error is logged.
            If value.Length > 32767 Then
                frmMain.IsValidProperty = False
                VST.WriteLogMessages(New Exception(XVST.mainres.GetString("error.field.long")), TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
                Return
            End If
            ' The stored label is whatever VST.ColumnSetUnique returns for this sheet, so reading
            ' Label back may not equal the text entered.
            m_owner.Label = VST.ColumnSetUnique(m_sheet, value)
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether cells in this variable are marked as locked.
    ''' </summary>
    <Category("Misc"), DefaultValue(False), Description("Gets or sets whether cells in this variable are marked as locked.")> _
    Public Property Locked() As Boolean
        Get
            Return m_owner.Locked
        End Get
        Set(ByVal value As Boolean)
            m_owner.Locked = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the whether to automatically merge adjacent identical cells in this variable.
    ''' </summary>
    <Category("Misc"), DefaultValue(FarPoint.Win.Spread.Model.MergePolicy.None), Description("Gets or sets the whether to automatically merge adjacent identical cells in this variable.")> _
    Public Property MergePolicy() As FarPoint.Win.Spread.Model.MergePolicy
        Get
            Return m_owner.MergePolicy
        End Get
        Set(ByVal value As FarPoint.Win.Spread.Model.MergePolicy)
            m_owner.MergePolicy = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the default note indicator color for cells in this variable.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default note indicator color for cells in this variable.")> _
    Public Property NoteIndicatorColor() As Color
        Get
            Return m_owner.NoteIndicatorColor
        End Get
        Set(ByVal value As Color)
            m_owner.NoteIndicatorColor = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the default note indicator size for cells in this variable. 
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default note indicator size for cells in this variable.")> _
    Public Property NoteIndicatorSize() As Size
        Get
            Return m_owner.NoteIndicatorSize
        End Get
        Set(ByVal value As Size)
            m_owner.NoteIndicatorSize = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether a page break is inserted before this variable when printing.
    ''' </summary>
    <Category("Misc"), DefaultValue(False), _
        Description("Gets or sets whether a page break is inserted before this variable when printing.")> _
    Public Property PageBreak() As Boolean
        Get
            Return m_owner.PageBreak
        End Get
        Set(ByVal value As Boolean)
            m_owner.PageBreak = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether this variable can be resized. 
    ''' </summary>
    <Category("Misc"), DefaultValue(True), Description("Gets or sets whether this variable can be resized.")> _
    Public Property Resizable() As Boolean
        Get
            Return m_owner.Resizable
        End Get
        Set(ByVal value As Boolean)
            m_owner.Resizable = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the variable shows a sort indicator when automatically sorted.
    ''' </summary>
    <Category("Misc"), DefaultValue(True), Description("Gets or sets whether the variable shows a sort indicator when automatically sorted.")> _
    Public Property ShowSortIndicator() As Boolean
        Get
            Return m_owner.ShowSortIndicator
        End Get
        Set(ByVal value As Boolean)
            m_owner.ShowSortIndicator = value
        End Set
    End Property

    <Category("Misc"), DefaultValue(FarPoint.Win.Spread.Model.SortIndicator.None), Description("Gets or sets the sort indicator for this variable.")> _
    Public Property SortIndicator() As FarPoint.Win.Spread.Model.SortIndicator
        Get
            Return m_owner.SortIndicator
        End Get
        Set(ByVal value As FarPoint.Win.Spread.Model.SortIndicator)
            m_owner.SortIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the amount of space, in pixels, to indent text in cells of the variable. 
    ''' </summary>
    <Category("Misc"), DefaultValue(0), Description("Gets or sets the amount of space, in pixels, to indent text in cells of the variable.")> _
    Public Property TextIndent() As Integer
        Get
            Return m_owner.TextIndent
        End Get
        Set(ByVal value As Integer)
            m_owner.TextIndent = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the default vertical alignment for cells in this variable.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default vertical alignment for cells in this variable.")> _
    Public Property VerticalAlignment() As FarPoint.Win.Spread.CellVerticalAlignment
        Get
            Return m_owner.VerticalAlignment
        End Get
        Set(ByVal value As FarPoint.Win.Spread.CellVerticalAlignment)
            m_owner.VerticalAlignment = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether this variable is visible. 
    ''' </summary>
    <Category("Misc"), DefaultValue(True), Description("Gets or sets whether this variable is visible.")> _
    Public Property Visible() As Boolean
        Get
            Return m_owner.Visible
        End Get
        Set(ByVal value As Boolean)
            m_owner.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the width of cells in this variable. 
    ''' </summary>
    <Category("Misc"), DefaultValue(60.0!), Description("Gets or sets the width of cells in this variable.")> _
    Public Property Width() As Single
        Get
            Return m_owner.Width
        End Get
        Set(ByVal value As Single)
            m_owner.Width = value
        End Set
    End Property

    ''' <summary>
    ''' Both references are kept as given, not copied. One instance edits exactly one live column of
    ''' one sheet.
    ''' </summary>
    Public Sub New(ByVal _owner As FarPoint.Win.Spread.Column, ByVal _sheet As FarPoint.Win.Spread.SheetView)
        m_owner = _owner
        m_sheet = _sheet
    End Sub
End Class
