Imports System.ComponentModel

''' <summary>
''' Provides object to retrieve and set column header's properties
''' </summary>
Public Class VSTColumnHeader
    ''' <summary>
    ''' Sheet whose column header is edited. Every property passes straight through to ColumnHeader
    ''' on this live sheet.
    ''' </summary>
    Dim m_owner As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Gets or sets which column header row displays the row filter indicator when there are multiple column header rows.
    ''' </summary>
    ''' <remarks>This method has meaning only if there are multiple column header rows.</remarks>
    <Category("Header"), DefaultValue(-1), Description("Gets or sets which column header row displays the row filter indicator when there are multiple column header rows.")> _
    Public Property AutoFilterIndex() As Integer
        Get
            ' Index of the header row that shows the filter indicator. The declared default is -1.
            ' The value is passed on unchecked, so it should name an existing header row.
            Return m_owner.ColumnHeader.AutoFilterIndex
        End Get
        Set(ByVal value As Integer)
            m_owner.ColumnHeader.AutoFilterIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets which column header row displays the sort indicator when there are multiple column header rows.
    ''' </summary>
    <Category("Header"), DefaultValue(-1), Description("Gets or sets which column header row displays the sort indicator when there are multiple column header rows.")> _
    Public Property AutoSortIndex() As Integer
        Get
            ' Index of the header row that shows the sort indicator. The declared default is -1,
            ' and the value is passed on unchecked.
            Return m_owner.ColumnHeader.AutoSortIndex
        End Get
        Set(ByVal value As Integer)
            m_owner.ColumnHeader.AutoSortIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the column header displays letters or numbers or is blank.
    ''' </summary>
    <Category("Header"), DefaultValue(FarPoint.Win.Spread.HeaderAutoText.Numbers), Description("Gets or sets whether the column header displays letters or numbers or is blank.")> _
    Public Property AutoText() As FarPoint.Win.Spread.HeaderAutoText
        Get
            Return m_owner.ColumnHeader.AutoText
        End Get
        Set(ByVal value As FarPoint.Win.Spread.HeaderAutoText)
            m_owner.ColumnHeader.AutoText = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets which column header row displays the automatic text when there are multiple column header rows.
    ''' </summary>
    ''' <remarks>This method has meaning only if there are multiple column header rows.</remarks>
    <Category("Header"), DefaultValue(-1), Description("Gets or sets which column header row displays the automatic text when there are multiple column header rows.")> _
    Public Property AutoTextIndex() As Integer
        Get
            ' Index of the header row that shows the automatic letters or numbers. The declared
            ' default is -1, and the value is passed on unchecked.
            Return m_owner.ColumnHeader.AutoTextIndex
        End Get
        Set(ByVal value As Integer)
            m_owner.ColumnHeader.AutoTextIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the number of rows in the column header.
    ''' </summary>
    <Category("Header"), DefaultValue(1), Description("Gets or sets the number of rows in the column header.")> _
    Public Property RowCount() As Integer
        Get
            Return m_owner.ColumnHeader.RowCount
        End Get
        Set(ByVal value As Integer)
            ' Changing the row count changes which header rows exist for AutoFilterIndex,
            ' AutoSortIndex and AutoTextIndex to point at.
            m_owner.ColumnHeader.RowCount = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the horizontal grid line in the column header.
    ''' </summary>
    <Category("Header"), Description("Gets or sets the horizontal grid line in the column header.")> _
    Public Property HorizontalGridLine() As FarPoint.Win.Spread.GridLine
        Get
            Return m_owner.ColumnHeader.HorizontalGridLine
        End Get
        Set(ByVal value As FarPoint.Win.Spread.GridLine)
            m_owner.ColumnHeader.HorizontalGridLine = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the vertical grid line in the column header.
    ''' </summary>
    <Category("Header"), Description("Gets or sets the vertical grid line in the column header.")> _
    Public Property VerticalGridLine() As FarPoint.Win.Spread.GridLine
        Get
            Return m_owner.ColumnHeader.VerticalGridLine
        End Get
        Set(ByVal value As FarPoint.Win.Spread.GridLine)
            m_owner.ColumnHeader.VerticalGridLine = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the column header is visible.
    ''' </summary>
    <Category("Header"), DefaultValue(True), Description("Gets or sets whether the column header is visible.")> _
    Public Property Visible() As Boolean
        Get
            Return m_owner.ColumnHeader.Visible
        End Get
        Set(ByVal value As Boolean)
            m_owner.ColumnHeader.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the sheet reference as given. Header settings are read from the sheet each time, never
    ''' stored here.
    ''' </summary>
    Public Sub New(ByVal owner As FarPoint.Win.Spread.SheetView)
        m_owner = owner
    End Sub
End Class
