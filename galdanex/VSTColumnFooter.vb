Imports System.ComponentModel

''' <summary>
''' Provides object to retrieve and set column footer's properties
''' </summary>
Public Class VSTColumnFooter
    ''' <summary>
    ''' Sheet whose column footer is edited. Every property passes straight through to ColumnFooter
    ''' on this live sheet.
    ''' </summary>
    Dim m_owner As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Gets or sets the number of rows in the column footer.
    ''' </summary>
    <Category("Footer"), DefaultValue(1), Description("Gets or sets the number of rows in the column footer.")> _
    Public Property RowCount() As Integer
        Get
            Return m_owner.ColumnFooter.RowCount
        End Get
        Set(ByVal value As Integer)
            ' The row count is passed on unchecked. Whether a value is accepted is decided by the
            ' spreadsheet library.
            m_owner.ColumnFooter.RowCount = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the horizontal grid line in the column footer.
    ''' </summary>
    <Category("Footer"), Description("Gets or sets the horizontal grid line in the column footer.")> _
    Public Property HorizontalGridLine() As FarPoint.Win.Spread.GridLine
        Get
            Return m_owner.ColumnFooter.HorizontalGridLine
        End Get
        Set(ByVal value As FarPoint.Win.Spread.GridLine)
            m_owner.ColumnFooter.HorizontalGridLine = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the vertical grid line in the column footer.
    ''' </summary>
    <Category("Footer"), Description("Gets or sets the vertical grid line in the column footer.")> _
    Public Property VerticalGridLine() As FarPoint.Win.Spread.GridLine
        Get
            Return m_owner.ColumnFooter.VerticalGridLine
        End Get
        Set(ByVal value As FarPoint.Win.Spread.GridLine)
            m_owner.ColumnFooter.VerticalGridLine = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the column footer is visible.
    ''' </summary>
    <Category("Header"), DefaultValue(True), Description("Gets or sets whether the column footer is visible.")> _
    Public Property Visible() As Boolean
        Get
            Return m_owner.ColumnFooter.Visible
        End Get
        Set(ByVal value As Boolean)
            m_owner.ColumnFooter.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the sheet reference as given. Footer settings are read from the sheet each time, never
    ''' stored here.
    ''' </summary>
    Public Sub New(ByVal owner As FarPoint.Win.Spread.SheetView)
        m_owner = owner
    End Sub
End Class
