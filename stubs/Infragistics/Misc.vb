' Stand-in for Infragistics.Win.Misc: group box, panel, buttons, popup container and splitter.
Imports Infragistics.Win

Namespace Infragistics.Win.Misc
    Public Enum GroupBoxBorderStyle
        [Default]
        None
        Etched
        GroupBoxDefault
        HeaderLine
        Office2002Borderless
        Office2003Ribbon
        Office2003Workspace
        Office2007Custom
        Office2007Ribbon
        Rectangular
        RectangularRaised
        RectangularRaisedInset
        RectangularSliding
        RectangularSolid
        Rounded
        RoundedCorners
        RoundedSharp
        RoundedSoft
        RoundedSolid
        RoundedSquare
        Soft
        Typical
        VSNetHeader
    End Enum
    Public Enum GroupBoxViewStyle
        [Default]
        Office
        Office2003
        Office2007
        Office2010
        OfficeXP
        Style2007
        UltraFlat
        XP
        Vista
    End Enum
    Public Enum GroupBoxHeaderPosition
        [Default]
        TopInsideBorder
        TopOnBorder
        TopOutsideBorder
        TopCenter
        BottomInsideBorder
        BottomOnBorder
        LeftInsideBorder
        RightInsideBorder
    End Enum
    Public Enum SplitButtonDisplayStyle
        [Default]
        DropDownButtonOnly
        SplitButton
    End Enum

    ''' <summary>Inner padding of a group box; each side applies to the box's Padding.</summary>
    Public Class ContentPadding
        Private ReadOnly owner As Control
        Friend Sub New(owner As Control)
            Me.owner = owner
        End Sub
        Private Sub SetSide(l As Integer, t As Integer, r As Integer, b As Integer)
            owner.Padding = New Padding(l, t, r, b)
        End Sub
        Public Property Left As Integer
            Get
                Return owner.Padding.Left
            End Get
            Set(v As Integer)
                SetSide(v, Top, Right, Bottom)
            End Set
        End Property
        Public Property Top As Integer
            Get
                Return owner.Padding.Top
            End Get
            Set(v As Integer)
                SetSide(Left, v, Right, Bottom)
            End Set
        End Property
        Public Property Right As Integer
            Get
                Return owner.Padding.Right
            End Get
            Set(v As Integer)
                SetSide(Left, Top, v, Bottom)
            End Set
        End Property
        Public Property Bottom As Integer
            Get
                Return owner.Padding.Bottom
            End Get
            Set(v As Integer)
                SetSide(Left, Top, Right, v)
            End Set
        End Property
    End Class

    ''' <summary>Group box on GroupBox; BorderStyle None hides the frame.</summary>
    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public Sub New()
            ContentPadding = New ContentPadding(Me)
        End Sub
        ''' <summary>
        ''' BorderStyle, ViewStyle, HeaderPosition and the three appearances are stored only for the
        ''' designer code. Painting reacts only to BorderStyle None with empty Text, where it skips
        ''' the GroupBox frame. EndInit takes only Appearance.BackColor. Infragistics draws the box
        ''' with all of them.
        ''' </summary>
        Public Property BorderStyle As GroupBoxBorderStyle
        Public Property ViewStyle As GroupBoxViewStyle
        Public Property HeaderPosition As GroupBoxHeaderPosition
        Public Property Appearance As New Appearance
        Public Property HeaderAppearance As New Appearance
        Public Property ContentAreaAppearance As New Appearance
        Public ReadOnly Property ContentPadding As ContentPadding
        Public Property UseAppStyling As Boolean = True
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If BorderStyle = GroupBoxBorderStyle.None AndAlso Text = "" Then Return
            MyBase.OnPaint(e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Appearance.BackColor <> Color.Empty AndAlso Appearance.BackColor <> Color.Transparent Then BackColor = Appearance.BackColor
        End Sub
    End Class

    ''' <summary>Panel with its ClientArea (the panel itself).</summary>
    Public Class UltraPanel
        Inherits Panel
        Implements ISupportInitialize
        Public Property Appearance As New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        ''' <summary>
        ''' ClientArea is the panel itself, so controls added through it land directly in the panel.
        ''' Infragistics instead gives UltraPanel a separate client-area child control.
        ''' </summary>
        Public ReadOnly Property ClientArea As Control
            Get
                Return Me
            End Get
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Button on Button; shows the image of its Appearance.</summary>
    Public Class UltraButton
        Inherits Button
        ''' <summary>
        ''' ButtonStyle, ImageSize, UseHotTracking, UseOsThemes, ShowFocusRect and ShowOutline are
        ''' only stored here, and the button paints as a plain Button. Infragistics applies them
        ''' when drawing.
        ''' </summary>
        Public Property ButtonStyle As UIElementButtonStyle
        Private _app As New Appearance
        Public Property Appearance As Appearance
            Get
                Return _app
            End Get
            Set(value As Appearance)
                _app = value
                Dim img = value?.GetImage()
                If img IsNot Nothing Then Image = img : TextImageRelation = TextImageRelation.ImageBeforeText
            End Set
        End Property
        Public Property AcceptsFocus As Boolean = True
        Public Property ImageSize As Size
        Public Property UseHotTracking As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Property ShowFocusRect As Boolean = True
        Public Property ShowOutline As Boolean = True
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Not AcceptsFocus Then SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    ''' <summary>Anything that can show a popup under a button.</summary>
    Public Interface IPopupItemProvider
        Sub ShowPopup(owner As Control, key As String)
    End Interface

    ''' <summary>Button that drops down the popup of its PopupItemProvider.</summary>
    Public Class UltraDropDownButton
        Inherits UltraButton
        Public Property PopupItemKey As String
        Public Property PopupItemProvider As IPopupItemProvider
        Public Property PopupItem As Object
        Public Property Style As SplitButtonDisplayStyle
        Public Event DroppingDown As CancelEventHandler
        Public Event ClosedUp As EventHandler
        ''' <summary>
        ''' Every click of the button raises DroppingDown and opens the popup, whatever Style is. In
        ''' Infragistics, a SplitButton style drops down only from its arrow part, and a click on
        ''' the main part is an ordinary click.
        ''' </summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim c As New CancelEventArgs
            RaiseEvent DroppingDown(Me, c)
            If c.Cancel Then Return
            If PopupItemProvider IsNot Nothing Then
                PopupItemProvider.ShowPopup(Me, PopupItemKey)
            ElseIf TypeOf PopupItem Is Control Then
                UltraPopupControlContainer.ShowControl(CType(PopupItem, Control), Me, Sub() RaiseEvent ClosedUp(Me, EventArgs.Empty))
            End If
        End Sub
    End Class

    ''' <summary>Shows a control in a drop-down popup under another control.</summary>
    Public Class UltraPopupControlContainer
        Inherits Component
        Implements IPopupItemProvider
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property PopupControl As Control
        Public Event Opening As CancelEventHandler
        Public Event Closed As EventHandler
        Private dropDown As ToolStripDropDown
        Public ReadOnly Property IsDisplayed As Boolean
            Get
                Return dropDown IsNot Nothing AndAlso dropDown.Visible
            End Get
        End Property
        Friend Shared Function ShowControl(ctl As Control, owner As Control, closed As Action) As ToolStripDropDown
            Dim dd As New ToolStripDropDown With {.AutoClose = True, .Padding = Padding.Empty}
            Dim host As New ToolStripControlHost(ctl) With {.AutoSize = False, .Size = ctl.Size, .Margin = Padding.Empty}
            dd.Items.Add(host)
            AddHandler dd.Closed, Sub(s, e)
                                      dd.Items.Remove(host) : host.Control.Parent = Nothing
                                      If closed IsNot Nothing Then closed()
                                  End Sub
            If owner IsNot Nothing Then dd.Show(owner, New Point(0, owner.Height)) Else dd.Show(Cursor.Position)
            Return dd
        End Function
        Public Sub Show(owner As Control)
            If PopupControl Is Nothing Then Return
            Dim c As New CancelEventArgs
            RaiseEvent Opening(Me, c)
            If c.Cancel Then Return
            dropDown = ShowControl(PopupControl, owner, Sub() RaiseEvent Closed(Me, EventArgs.Empty))
        End Sub
        Public Sub Show()
            Show(Nothing)
        End Sub
        Public Sub Close()
            If dropDown IsNot Nothing Then dropDown.Close()
        End Sub
        Private Sub ShowPopup(owner As Control, key As String) Implements IPopupItemProvider.ShowPopup
            Show(owner)
        End Sub
    End Class

    ''' <summary>Splitter that can collapse the control it sizes.</summary>
    Public Class UltraSplitter
        Inherits Splitter
        Public Property RestoreExtent As Integer
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property CollapseUIType As Integer
        Private _collapsed As Boolean
        Public Property Collapsed As Boolean
            Get
                Return _collapsed
            End Get
            Set(value As Boolean)
                _collapsed = value
                Dim target = SizedControl()
                If target IsNot Nothing Then target.Visible = Not value
            End Set
        End Property
        Private Function SizedControl() As Control
            If Parent Is Nothing Then Return Nothing
            Dim i = Parent.Controls.IndexOf(Me)
            For j = i + 1 To Parent.Controls.Count - 1
                If Parent.Controls(j).Dock = Dock Then Return Parent.Controls(j)
            Next
            Return Nothing
        End Function
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Collapsed = Not Collapsed
        End Sub
    End Class
End Namespace
