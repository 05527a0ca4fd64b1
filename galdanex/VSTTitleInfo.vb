''' <summary>
''' Exposes a FarPoint Spread title bar's appearance settings as designer-browsable properties by
''' forwarding each get and set straight to the TitleInfo passed to the constructor. No values are
''' copied or cached here. Reading a property returns the wrapped object's current value, and
''' setting one changes that object at once. The Description and Category attributes only shape how
''' the property grid lists these properties. DefaultValue tells the designer which value counts as
''' unchanged, so that value is neither bolded nor serialized.
''' </summary>
Public Class VSTTitleInfo
#Region "members"
    ''' <summary>
    ''' The wrapped title info that every property reads and writes. Only the constructor assigns
    ''' it, so constructing with Nothing makes any later property access throw
    ''' NullReferenceException.
    ''' </summary>
    Private m_owner As FarPoint.Win.Spread.TitleInfo
    Private m_subtitle As FarPoint.Win.Spread.TitleInfo
#End Region
#Region "methods"
#End Region
#Region "properties"
    <ComponentModel.Description("Gets or sets the back color of the title bar."), _
    ComponentModel.Category("Apparence")> _
    Public Property BackColor() As System.Drawing.Color
        Get
            Return m_owner.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_owner.BackColor = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the font settings of the title bar."), _
        ComponentModel.Category("Apparence")> _
    Public Property Font() As System.Drawing.Font
        Get
            Return m_owner.Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            m_owner.Font = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the text color of the title bar."), _
        ComponentModel.Category("Apparence")> _
    Public Property ForeColor() As System.Drawing.Color
        Get
            Return m_owner.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_owner.ForeColor = value
        End Set
    End Property
    ''' <summary>
    ''' No range check is made here; any integer is handed to the wrapped title info as is.
    ''' </summary>
    <ComponentModel.Description("Gets or sets the height of title bar."), _
        ComponentModel.Category("Apparence")> _
    Public Property Height() As Integer
        Get
            Return m_owner.Height
        End Get
        Set(ByVal value As Integer)
            m_owner.Height = value
        End Set
    End Property
    ''' <summary>
    ''' DefaultValue(0) marks the enum's zero member as the designer default. Any other alignment
    ''' shows bold in the grid and is written into designer code.
    ''' </summary>
    <ComponentModel.Description("Gets or sets the horizontal  alignment of the title bar."), _
        ComponentModel.Category("Apparence"), ComponentModel.DefaultValue(0)> _
    Public Property HorizontalAlign() As FarPoint.Win.Spread.CellHorizontalAlignment
        Get
            Return m_owner.HorizontalAlign
        End Get
        Set(ByVal value As FarPoint.Win.Spread.CellHorizontalAlignment)
            m_owner.HorizontalAlign = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the text of title bar."), _
        ComponentModel.Category("Apparence")> _
    Public Property Text() As String
        Get
            Return m_owner.Text
        End Get
        Set(ByVal value As String)
            m_owner.Text = value
        End Set
    End Property
    <ComponentModel.Description("Gets or sets the vertical alignment of the title bar."), _
        ComponentModel.Category("Apparence"), ComponentModel.DefaultValue(0)> _
    Public Property VerticalAlign() As FarPoint.Win.Spread.CellVerticalAlignment
        Get
            Return m_owner.VerticalAlign
        End Get
        Set(ByVal value As FarPoint.Win.Spread.CellVerticalAlignment)
            m_owner.VerticalAlign = value
        End Set
    End Property
    ''' <summary>
    ''' With DefaultValue(False), the designer only serializes Visible once it has been switched on.
    ''' </summary>
    <ComponentModel.Description("Gets or sets whether the titleinfo is displayed."), _
        ComponentModel.Category("Apparence"), ComponentModel.DefaultValue(False)> _
    Public Property Visible() As Boolean
        Get
            Return m_owner.Visible
        End Get
        Set(ByVal value As Boolean)
            m_owner.Visible = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Keeps a reference to the caller's TitleInfo rather than a copy, so both sides see the same
    ''' changes.
    ''' </summary>
    Sub New(_owner As FarPoint.Win.Spread.TitleInfo)
        m_owner = _owner
    End Sub
End Class
