' Stand-in for Infragistics.Win (appearances, value lists, shared enums) and Infragistics.Win.UltraWinScrollBar.
Imports System.Collections.ObjectModel

Namespace Infragistics.Win
    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum
    Public Enum Alpha
        [Default]
        Opaque
        Transparent
        UseAlphaLevel
    End Enum
    Public Enum GradientStyle
        [Default]
        None
        Vertical
        Horizontal
        BackwardDiagonal
        ForwardDiagonal
        Elliptical
        Rectangular
        Circular
        VerticalBump
        HorizontalBump
        GlassTop20
        GlassTop37
        GlassTop50
    End Enum
    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum
    Public Enum VAlign
        [Default]
        Top
        Middle
        Bottom
    End Enum
    Public Enum ButtonDisplayStyle
        Always
        OnMouseEnter
        OnMouseEnterOrFocus
        Never
        OnFocus
    End Enum
    Public Enum UIElementBorderStyle
        [Default]
        None
        Solid
        Dotted
        Dashed
        Inset
        Raised
        InsetSoft
        RaisedSoft
        Etched
        Rounded1
        Rounded1Etched
        Rounded3
        Rounded4
        TwoColor
        WindowsVista
        Rectangle
    End Enum
    Public Enum UIElementButtonStyle
        [Default]
        Standard
        Flat
        Borderless
        Button3D
        ButtonSoft
        ButtonSoftFlat
        ButtonClickOnly
        FlatBorderless
        Office2003FolderBarButton
        OfficeXPToolbarButton
        PopupBorderless
        PopupSoft
        ScenicRibbonButton
        VisualStudio2005Button
        VisualStudio2005CaptionBar
        VisualStudio2005Dock
        VisualStudio2005ExplorerBarShowOptionsButton
        VisualStudio2005ToolWindowCaptionButton
        WindowsVista
        WindowsVistaButton
        WindowsVistaCommandLink
        WindowsVistaExplorerBar
        WindowsXPButton
        WindowsXPCommandButton
        Office2007RibbonButton
        Office2010Button
    End Enum
    Public Enum DropDownStyle
        [Default]
        DropDown
        DropDownList
    End Enum
    Public Enum AutoCompleteMode
        [Default]
        None
        Append
        Suggest
        SuggestAppend
    End Enum
    Public Enum ValueListSortStyle
        None
        Ascending
        Descending
        AscendingByValue
        DescendingByValue
    End Enum
    Public Enum TextTrimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum
    Public Enum EmbeddableElementDisplayStyle
        [Default]
        Standard
        Office2007
        Office2010
        ScenicRibbon
        WindowsVista
    End Enum

    ''' <summary>Font settings of an appearance.</summary>
    Public Class FontData
        Public Property Name As String
        Public Property SizeInPoints As Single
        Public Property Bold As DefaultableBoolean
        Public Property Italic As DefaultableBoolean
        Public Property Underline As DefaultableBoolean
    End Class

    ''' <summary>Colours, image and text settings that controls draw with (plain settings; controls apply what they can).</summary>
    Public Class Appearance
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Property Key As String
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorDisabled As Color = Color.Empty
        Public Property BackColorAlpha As Alpha
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderAlpha As Alpha
        Public Property ForeColor As Color = Color.Empty
        Public Property ForeColorDisabled As Color = Color.Empty
        Private _image As Object
        ''' <summary>
        ''' Setting Image is the only change in this stub that calls Changed. The Infragistics
        ''' Appearance reports changes to its other properties as well, so here a new colour,
        ''' alignment or font setting reaches no listener.
        ''' </summary>
        Public Property Image As Object
            Get
                Return _image
            End Get
            Set(value As Object)
                _image = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
        Friend Changed As Action
        Public Property ImageBackground As Image
        Public Property ImageHAlign As HAlign
        Public Property ImageVAlign As VAlign
        Public Property TextHAlign As HAlign
        Public Property TextVAlign As VAlign
        Public Property TextTrimming As TextTrimming
        Public Property ThemedElementAlpha As Alpha
        Public Property AlphaLevel As Short
        Public Property Cursor As Cursor
        Public ReadOnly Property FontData As New FontData
        ''' <summary>The image as a Drawing.Image (Image may also hold an index into an image list).</summary>
        Friend Function GetImage(Optional list As ImageList = Nothing) As Image
            If TypeOf Image Is Image Then Return CType(Image, Image)
            If list IsNot Nothing AndAlso TypeOf Image Is Integer AndAlso CInt(Image) >= 0 AndAlso CInt(Image) < list.Images.Count Then Return list.Images(CInt(Image))
            Return Nothing
        End Function
    End Class

    ''' <summary>Appearance holder used by settings objects (AppearancesSmall.Appearance, ...).</summary>
    Public Class AppearanceHolder
        Public Property Appearance As New Appearance
        Public Property HotTrackAppearance As New Appearance
        Public Property PressedAppearance As New Appearance
    End Class

    ''' <summary>One entry of a value list: a data value and its display text.</summary>
    Public Class ValueListItem
        Public Sub New()
        End Sub
        Public Sub New(dataValue As Object)
            Me.DataValue = dataValue
        End Sub
        Public Sub New(dataValue As Object, displayText As String)
            Me.DataValue = dataValue : Me.DisplayText = displayText
        End Sub
        Public Property DataValue As Object
        Private _text As String
        Public Property DisplayText As String
            Get
                If _text IsNot Nothing Then Return _text
                Return If(DataValue Is Nothing, "", DataValue.ToString())
            End Get
            Set(value As String)
                _text = value
                If Owner IsNot Nothing Then Owner.OnChanged()
            End Set
        End Property
        Public Property Tag As Object
        Public Property CheckState As CheckState
        Public Property ForceApplyResources As String
        Public ReadOnly Property Appearance As New Appearance
        Friend Owner As ValueListItemsCollection
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return DisplayText
        End Function
    End Class

    ''' <summary>Items of a value list; reports each change to its owner control.</summary>
    Public Class ValueListItemsCollection
        Inherits Collection(Of ValueListItem)
        Friend Changed As Action
        Friend Sub OnChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub
        Public Overloads Function Add(dataValue As Object, Optional displayText As String = Nothing) As ValueListItem
            Dim it = TryCast(dataValue, ValueListItem)
            If it Is Nothing Then it = New ValueListItem(dataValue, displayText)
            MyBase.Add(it)
            Return it
        End Function
        Public Sub AddRange(items As IEnumerable)
            For Each o In items
                Add(o)
            Next
        End Sub
        Public Overloads Function IndexOf(dataValueOrItem As Object) As Integer
            For i = 0 To Count - 1
                If Me(i) Is dataValueOrItem OrElse Object.Equals(Me(i).DataValue, dataValueOrItem) Then Return i
            Next
            Return -1
        End Function
        Public Function ValueItemFromDataValue(dataValue As Object) As ValueListItem
            Dim i = IndexOf(dataValue)
            Return If(i < 0, Nothing, Me(i))
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As ValueListItem)
            item.Owner = Me : MyBase.InsertItem(index, item) : OnChanged()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As ValueListItem)
            item.Owner = Me : MyBase.SetItem(index, item) : OnChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : OnChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : OnChanged()
        End Sub
    End Class

    ''' <summary>A list of value items (used by editors as their drop-down list).</summary>
    Public Class ValueList
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection
        ''' <summary>
        ''' SortStyle is only stored in this stub, and the items keep the order they were added in.
        ''' Infragistics sorts the value list's items by this setting.
        ''' </summary>
        Public Property SortStyle As ValueListSortStyle
        Public Property Key As String
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinScrollBar
    Public Enum ScrollBarViewStyle
        [Default]
        Standard
        Office2007
        Office2010
        Office2013
        WindowsVista
        XP
    End Enum
    ''' <summary>Look of scroll bars (plain settings).</summary>
    Public Class ScrollBarLook
        Public Property Appearance As New Infragistics.Win.Appearance
        Public Property ViewStyle As ScrollBarViewStyle
    End Class
End Namespace
