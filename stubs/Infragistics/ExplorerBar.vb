' Stand-in for Infragistics.Win.UltraWinExplorerBar: a stack of collapsible groups holding items or a container control.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinExplorerBar
    Public Enum UltraExplorerBarStyle
        [Default]
        ExplorerBar
        Listbar
        OutlookNavigationPane
        Toolbox
        VisualStudio2005Toolbox
        Classic
        ExplorerBarXP
        ListView
        Office2003
        Office2007
        Outlook
        VisualStudio2005Outlook
        WindowsXPExplorerBar
    End Enum
    Public Enum UltraExplorerBarViewStyle
        [Default]
        ExplorerBar
        Office2000
        Office2003
        Office2007
        Office2010
        Outlook
        Outlook2000
        OutlookNavigationPane
        VisualStudio2005
        XP
        XPExplorerBar
    End Enum
    Public Enum GroupStyle
        [Default]
        ControlContainer
        LargeImages
        LargeImagesWithText
        SmallImages
        SmallImagesWithText
        ExplorerBarNavigationPane
        ListBar
        ListView
        Office
        Office2003
        Office2007
        Office2007Custom
        Office2010
        Office2010Toolbar
        Outlook
        OutlookNavigationPane
        OutlookXP
        Panel
        SmoothExplorer
        SystemOutlookCaption
        UltraOutlookBar
        UltraToolBar
    End Enum
    Public Enum ItemStyle
        [Default]
        Button
        Label
        Separator
        StateButton
        OptionButton
        Control
    End Enum
    Public Enum ItemDragStyle
        [Default]
        None
        WithinGroup
        WithinAndAcrossGroups
    End Enum

    Public Class UltraExplorerBarGroupSettings
        Public Property AllowDrag As DefaultableBoolean
        Public Property AllowEdit As DefaultableBoolean
        Public Property AllowItemDrop As DefaultableBoolean
        Public Property AllowItemUncheck As DefaultableBoolean
        Public Property AppearancesSmall As New AppearanceHolder
        Public Property AppearancesLarge As New AppearanceHolder
        Public Property BorderStyleItemArea As UIElementBorderStyle
        Public Property HeaderButtonStyle As UIElementButtonStyle
        Public Property HotTracking As DefaultableBoolean
        Public Property HeaderVisible As DefaultableBoolean
        Public Property ShowExpansionIndicator As DefaultableBoolean
        Public Property Style As GroupStyle
        Public Property ContainerHeight As Integer = -1
        Public Property ForceApplyResources As String
    End Class
    Public Class UltraExplorerBarItemSettings
        Public Property AllowDragCopy As ItemDragStyle
        Public Property AllowDragMove As ItemDragStyle
        Public Property AllowEdit As DefaultableBoolean
        Public Property Indent As Integer
        Public Property UseDefaultImage As DefaultableBoolean
        Public Property ReserveImageSpace As DefaultableBoolean
        Public Property HideSelection As Boolean
        Public Property SelectionType As Integer
        Public Property Style As ItemStyle
        Public Property Appearance As New Appearance
        Public Property AppearancesSmall As New AppearanceHolder
        Public Property AppearancesLarge As New AppearanceHolder
        Public Property HotTracking As DefaultableBoolean
    End Class

    ''' <summary>Panel holding the controls of a ControlContainer group.</summary>
    Public Class UltraExplorerBarContainerControl
        Inherits Panel
    End Class

    ''' <summary>An item of a group: shown as a flat button.</summary>
    Public Class UltraExplorerBarItem
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Property Key As String = ""
        Friend Group As UltraExplorerBarGroup
        Friend button As Button
        Private _text As String = "", _visible As Boolean = True, _checked As Boolean
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : If button IsNot Nothing Then button.Text = value
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                ' This only lays the bar out again. The button's own Visible is copied only when
                ' the group is rebuilt, so an item hidden after its button exists stays shown
                ' until then. Infragistics hides the item at once.
                _visible = value : Group?.Bar?.PerformLayout()
            End Set
        End Property
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value : Group?.Bar?.Invalidate(True)
            End Set
        End Property
        ''' <summary>
        ''' This is only stored. RebuildGroup never disables the item's button, so a disabled item
        ''' can still become active and raise ItemClick, unlike Infragistics, where a disabled item
        ''' cannot be clicked.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        Public Property ToolTipText As String
        Public Property ForceApplyResources As String
        Public Property Settings As New UltraExplorerBarItemSettings
        Public Property Appearance As New Appearance
        Public ReadOnly Property Index As Integer
            Get
                Return If(Group Is Nothing, -1, Group.Items.IndexOf(Me))
            End Get
        End Property
        Public Property Active As Boolean
            Get
                Return Group?.Bar IsNot Nothing AndAlso Group.Bar.ActiveItem Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Group?.Bar IsNot Nothing Then Group.Bar.ActiveItem = Me
            End Set
        End Property
        Public Sub Activate()
            Active = True
        End Sub
    End Class

    Public Class UltraExplorerBarItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarItem)
        Private ReadOnly group As UltraExplorerBarGroup
        Friend Sub New(group As UltraExplorerBarGroup)
            Me.group = group
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As UltraExplorerBarItem
            Get
                Return Me.First(Function(i) i.Key = key)
            End Get
        End Property
        Public Overloads Function Add(key As String, text As String) As UltraExplorerBarItem
            Dim it As New UltraExplorerBarItem(key) With {.Text = text}
            Add(it)
            Return it
        End Function
        Public Overloads Function Add(key As String) As UltraExplorerBarItem
            Return Add(key, key)
        End Function
        Public Sub AddRange(items As UltraExplorerBarItem())
            For Each it In items
                Add(it)
            Next
        End Sub
        Public Function Exists(key As String) As Boolean
            Return Me.Any(Function(i) i.Key = key)
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As UltraExplorerBarItem)
            item.Group = group
            MyBase.InsertItem(index, item)
            group.Bar?.RebuildGroup(group)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim it = Me(index)
            If group.Bar IsNot Nothing AndAlso Not group.Bar.OnItemRemoving(it) Then Return
            MyBase.RemoveItem(index)
            group.Bar?.RebuildGroup(group)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            group.Bar?.RebuildGroup(group)
        End Sub
    End Class

    ''' <summary>A group: a header button with its items or its container under it.</summary>
    Public Class UltraExplorerBarGroup
        Public Sub New()
            Items = New UltraExplorerBarItemsCollection(Me)
        End Sub
        Public Sub New(key As String)
            Me.New()
            Me.Key = key
        End Sub
        Public Property Key As String = ""
        Friend Bar As UltraExplorerBar
        Friend header As Button
        Friend itemPanel As FlowLayoutPanel
        Private _text As String = "", _expanded As Boolean = True, _visible As Boolean = True, _container As UltraExplorerBarContainerControl
        Public ReadOnly Property Items As UltraExplorerBarItemsCollection
        Public Property Settings As New UltraExplorerBarGroupSettings
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : If header IsNot Nothing Then header.Text = value
            End Set
        End Property
        Public Property Container As UltraExplorerBarContainerControl
            Get
                Return _container
            End Get
            Set(value As UltraExplorerBarContainerControl)
                _container = value : Bar?.PerformLayout()
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                If value = _expanded Then Return
                If Bar IsNot Nothing AndAlso Not Bar.OnGroupExpanding(Me, value) Then Return
                _expanded = value
                Bar?.PerformLayout()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Bar?.PerformLayout()
            End Set
        End Property
        ''' <summary>
        ''' This is only stored. The header button stays clickable and still expands, collapses or
        ''' selects the group, which Infragistics does not allow for a disabled group.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        Public Property ToolTipText As String
        Public Property ForceApplyResources As String
        Public ReadOnly Property Index As Integer
            Get
                Return If(Bar Is Nothing, -1, Bar.Groups.IndexOf(Me))
            End Get
        End Property
        Public Property Selected As Boolean
            Get
                Return Bar IsNot Nothing AndAlso Bar.SelectedGroup Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Bar IsNot Nothing Then Bar.SelectedGroup = Me
            End Set
        End Property
        Public Property Active As Boolean
            Get
                Return Bar IsNot Nothing AndAlso Bar.ActiveGroup Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Bar IsNot Nothing Then Bar.ActiveGroup = Me
            End Set
        End Property
        Public Sub EnsureGroupInView()
            If header IsNot Nothing AndAlso Bar IsNot Nothing Then Bar.ScrollControlIntoView(header)
        End Sub
        Public Sub EnsureGroupHeaderInView()
            EnsureGroupInView()
        End Sub
    End Class

    Public Class UltraExplorerBarGroupsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarGroup)
        Private ReadOnly bar As UltraExplorerBar
        Friend Sub New(bar As UltraExplorerBar)
            Me.bar = bar
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As UltraExplorerBarGroup
            Get
                Dim g = Me.FirstOrDefault(Function(x) x.Key = key)
                If g Is Nothing Then Throw New ArgumentException("No group with key " & key)
                Return g
            End Get
        End Property
        Public Overloads Function Add(key As String, text As String) As UltraExplorerBarGroup
            Dim g As New UltraExplorerBarGroup(key) With {.Text = text}
            Add(g)
            Return g
        End Function
        Public Overloads Function Add(key As String) As UltraExplorerBarGroup
            Return Add(key, key)
        End Function
        Public Sub AddRange(groups As UltraExplorerBarGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
        Public Function Exists(key As String) As Boolean
            Return Me.Any(Function(g) g.Key = key)
        End Function
        Public Sub CollapseAll()
            For Each g In Me
                g.Expanded = False
            Next
        End Sub
        Public Sub ExpandAll()
            For Each g In Me
                g.Expanded = True
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As UltraExplorerBarGroup)
            If Not bar.OnGroupAdding(item) Then Return
            item.Bar = bar
            MyBase.InsertItem(index, item)
            bar.RebuildGroup(item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim g = Me(index)
            If Not bar.OnGroupRemoving(g) Then Return
            MyBase.RemoveItem(index)
            bar.DropGroup(g)
        End Sub
        Protected Overrides Sub ClearItems()
            For Each g In Me.ToArray()
                bar.DropGroup(g)
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    Public Class GroupEventArgs
        Inherits EventArgs
        Public Sub New(group As UltraExplorerBarGroup)
            Me.Group = group
        End Sub
        Public ReadOnly Property Group As UltraExplorerBarGroup
    End Class
    Public Class CancelableGroupEventArgs
        Inherits CancelEventArgs
        Public Sub New(group As UltraExplorerBarGroup)
            Me.Group = group
        End Sub
        Public ReadOnly Property Group As UltraExplorerBarGroup
    End Class
    Public Class ItemEventArgs
        Inherits EventArgs
        Public Sub New(item As UltraExplorerBarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As UltraExplorerBarItem
    End Class
    Public Class CancelableItemEventArgs
        Inherits CancelEventArgs
        Public Sub New(item As UltraExplorerBarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As UltraExplorerBarItem
    End Class

    ''' <summary>Explorer bar: groups stacked with header buttons. In the list-bar styles only the selected group is open;
    ''' otherwise each header click expands or collapses its group.</summary>
    Public Class UltraExplorerBar
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
            Groups = New UltraExplorerBarGroupsCollection(Me)
            AutoScroll = True
        End Sub
        Public ReadOnly Property Groups As UltraExplorerBarGroupsCollection
        Public Property GroupSettings As New UltraExplorerBarGroupSettings
        Public Property ItemSettings As New UltraExplorerBarItemSettings
        ''' <summary>
        ''' ViewStyle is only stored and does not change how the bar is drawn, unlike Infragistics,
        ''' where it sets the bar's look.
        ''' </summary>
        Public Property ViewStyle As UltraExplorerBarViewStyle
        Private _style As UltraExplorerBarStyle
        Public Property Style As UltraExplorerBarStyle
            Get
                Return _style
            End Get
            Set(value As UltraExplorerBarStyle)
                _style = value : PerformLayout()
            End Set
        End Property
        Public Property Appearance As New Appearance
        Public Property ScrollBarLook As New UltraWinScrollBar.ScrollBarLook
        Public Property ShowDefaultContextMenu As Boolean = True
        Public Property AnimationEnabled As Boolean
        Public Property UseAppStyling As Boolean = True
        ''' <summary>
        ''' NavigationMaxGroupHeaders is only stored. In the list-bar styles OnLayout shows every
        ''' visible header, whereas Infragistics limits the number of headers shown in the
        ''' navigation pane to this value.
        ''' </summary>
        Public Property NavigationMaxGroupHeaders As Integer = -1
        Private _border As UIElementBorderStyle
        ''' <summary>Infragistics' border styles (not the panel's): None none, Solid a line, others a 3D edge.</summary>
        Public Shadows Property BorderStyle As UIElementBorderStyle
            Get
                Return _border
            End Get
            Set(value As UIElementBorderStyle)
                _border = value
                MyBase.BorderStyle = If(value = UIElementBorderStyle.None OrElse value = UIElementBorderStyle.Default, System.Windows.Forms.BorderStyle.None, If(value = UIElementBorderStyle.Solid, System.Windows.Forms.BorderStyle.FixedSingle, System.Windows.Forms.BorderStyle.Fixed3D))
            End Set
        End Property
        Public Event ActiveGroupChanged As EventHandler(Of GroupEventArgs)
        Public Event ActiveGroupChanging As EventHandler(Of CancelableGroupEventArgs)
        Public Event SelectedGroupChanged As EventHandler(Of GroupEventArgs)
        Public Event SelectedGroupChanging As EventHandler(Of CancelableGroupEventArgs)
        Public Event GroupAdding As EventHandler(Of CancelableGroupEventArgs)
        Public Event GroupRemoving As EventHandler(Of CancelableGroupEventArgs)
        Public Event GroupCollapsing As EventHandler(Of CancelableGroupEventArgs)
        Public Event GroupExpanding As EventHandler(Of CancelableGroupEventArgs)
        Public Event GroupClick As EventHandler(Of GroupEventArgs)
        Public Event ActiveItemChanged As EventHandler(Of ItemEventArgs)
        Public Event ActiveItemChanging As EventHandler(Of CancelableItemEventArgs)
        Public Event ItemClick As EventHandler(Of ItemEventArgs)
        Public Event ItemRemoving As EventHandler(Of CancelableItemEventArgs)

        Private ReadOnly Property IsListBar As Boolean
            Get
                Select Case _style
                    Case UltraExplorerBarStyle.Listbar, UltraExplorerBarStyle.OutlookNavigationPane, UltraExplorerBarStyle.Toolbox, UltraExplorerBarStyle.Outlook, UltraExplorerBarStyle.VisualStudio2005Outlook
                        Return True
                End Select
                Return False
            End Get
        End Property

        Friend Function OnGroupAdding(g As UltraExplorerBarGroup) As Boolean
            If initializing Then Return True
            Dim a As New CancelableGroupEventArgs(g)
            RaiseEvent GroupAdding(Me, a)
            Return Not a.Cancel
        End Function
        Friend Function OnGroupRemoving(g As UltraExplorerBarGroup) As Boolean
            Dim a As New CancelableGroupEventArgs(g)
            RaiseEvent GroupRemoving(Me, a)
            Return Not a.Cancel
        End Function
        Friend Function OnGroupExpanding(g As UltraExplorerBarGroup, expand As Boolean) As Boolean
            If initializing Then Return True
            Dim a As New CancelableGroupEventArgs(g)
            If expand Then RaiseEvent GroupExpanding(Me, a) Else RaiseEvent GroupCollapsing(Me, a)
            Return Not a.Cancel
        End Function
        Friend Function OnItemRemoving(it As UltraExplorerBarItem) As Boolean
            Dim a As New CancelableItemEventArgs(it)
            RaiseEvent ItemRemoving(Me, a)
            Return Not a.Cancel
        End Function

        Private _selected As UltraExplorerBarGroup
        Public Property SelectedGroup As UltraExplorerBarGroup
            Get
                If _selected Is Nothing AndAlso Groups.Count > 0 Then Return Groups.FirstOrDefault(Function(g) g.Visible)
                Return _selected
            End Get
            Set(value As UltraExplorerBarGroup)
                If value Is _selected Then Return
                Dim a As New CancelableGroupEventArgs(value)
                RaiseEvent SelectedGroupChanging(Me, a)
                If a.Cancel Then Return
                _selected = value
                PerformLayout()
                RaiseEvent SelectedGroupChanged(Me, New GroupEventArgs(value))
            End Set
        End Property
        Private _activeGroup As UltraExplorerBarGroup
        Public Property ActiveGroup As UltraExplorerBarGroup
            Get
                Return _activeGroup
            End Get
            Set(value As UltraExplorerBarGroup)
                If value Is _activeGroup Then Return
                Dim a As New CancelableGroupEventArgs(value)
                RaiseEvent ActiveGroupChanging(Me, a)
                If a.Cancel Then Return
                _activeGroup = value
                If value IsNot Nothing AndAlso IsListBar Then SelectedGroup = value
                RaiseEvent ActiveGroupChanged(Me, New GroupEventArgs(value))
            End Set
        End Property
        Private _activeItem As UltraExplorerBarItem
        Public Property ActiveItem As UltraExplorerBarItem
            Get
                Return _activeItem
            End Get
            Set(value As UltraExplorerBarItem)
                If value Is _activeItem Then Return
                Dim a As New CancelableItemEventArgs(value)
                RaiseEvent ActiveItemChanging(Me, a)
                If a.Cancel Then Return
                _activeItem = value
                Invalidate(True)
                For Each g In Groups
                    For Each it In g.Items
                        If it.button IsNot Nothing Then it.button.BackColor = If(it Is value, SystemColors.Highlight, SystemColors.Control) : it.button.ForeColor = If(it Is value, SystemColors.HighlightText, SystemColors.ControlText)
                    Next
                Next
                RaiseEvent ActiveItemChanged(Me, New ItemEventArgs(value))
            End Set
        End Property

        Friend Sub RebuildGroup(g As UltraExplorerBarGroup)
            If g.header Is Nothing Then
                g.header = New Button With {.Text = g.Text, .TextAlign = ContentAlignment.MiddleLeft, .FlatStyle = FlatStyle.Flat, .Height = 24, .Font = New Font(Font, FontStyle.Bold)}
                AddHandler g.header.Click, Sub() OnHeaderClick(g)
                Controls.Add(g.header)
            End If
            If g.itemPanel Is Nothing Then
                g.itemPanel = New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoSize = False}
                Controls.Add(g.itemPanel)
            End If
            g.itemPanel.Controls.Clear()
            For Each it In g.Items
                If it.Settings.Style = ItemStyle.Separator Then
                    it.button = Nothing
                    g.itemPanel.Controls.Add(New Label With {.Height = 2, .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D, .Width = 100})
                    Continue For
                End If
                ' Every item that is not a Separator becomes a plain flat button. A StateButton or
                ' OptionButton item never toggles Checked on click, and ToolTipText is not shown,
                ' as Infragistics does for those item styles.
                Dim b As New Button With {.Text = it.Text, .FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft, .Height = 22, .Visible = it.Visible, .Tag = it}
                b.FlatAppearance.BorderSize = 0
                Dim img = it.Settings.AppearancesSmall.Appearance.GetImage()
                If img IsNot Nothing Then b.Image = img : b.ImageAlign = ContentAlignment.MiddleLeft : b.TextImageRelation = TextImageRelation.ImageBeforeText
                Dim item = it
                AddHandler b.Click, Sub()
                                        ActiveItem = item
                                        If ActiveItem Is item Then RaiseEvent ItemClick(Me, New ItemEventArgs(item))
                                    End Sub
                it.button = b
                g.itemPanel.Controls.Add(b)
            Next
            PerformLayout()
        End Sub
        Friend Sub DropGroup(g As UltraExplorerBarGroup)
            If g.header IsNot Nothing Then Controls.Remove(g.header) : g.header = Nothing
            If g.itemPanel IsNot Nothing Then Controls.Remove(g.itemPanel) : g.itemPanel = Nothing
            g.Bar = Nothing
            If _selected Is g Then _selected = Nothing
            PerformLayout()
        End Sub
        Private Sub OnHeaderClick(g As UltraExplorerBarGroup)
            RaiseEvent GroupClick(Me, New GroupEventArgs(g))
            SelectedGroup = g
            If Not IsListBar Then g.Expanded = Not g.Expanded
            ActiveGroup = g
        End Sub

        Private initializing As Boolean
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If initializing OrElse Groups Is Nothing Then Return
            Dim w = ClientSize.Width - If(VerticalScroll.Visible, SystemInformation.VerticalScrollBarWidth, 0)
            Dim shown = Groups.Where(Function(g) g.Visible AndAlso g.header IsNot Nothing AndAlso g.itemPanel IsNot Nothing).ToList()
            Dim listBar = IsListBar
            Dim sel = SelectedGroup
            Dim headerTotal = shown.Sum(Function(g) g.header.Height)
            Dim y = AutoScrollPosition.Y
            For Each g In shown
                g.header.SetBounds(0, y, w, g.header.Height)
                g.header.Visible = True
                y += g.header.Height
                Dim open = If(listBar, g Is sel, g.Expanded)
                Dim content As Control = If(g.Container IsNot Nothing, CType(g.Container, Control), g.itemPanel)
                If g.Container IsNot Nothing Then g.itemPanel.Visible = False
                If g.Container IsNot Nothing AndAlso g.Container.Parent IsNot Me Then Controls.Add(g.Container)
                If open Then
                    Dim h As Integer
                    If listBar Then
                        h = Math.Max(40, ClientSize.Height - headerTotal)
                    ElseIf g.Container IsNot Nothing Then
                        h = If(g.Settings.ContainerHeight > 0, g.Settings.ContainerHeight, If(GroupSettings.ContainerHeight > 0, GroupSettings.ContainerHeight, g.Container.Height))
                    Else
                        h = g.itemPanel.Controls.Cast(Of Control).Where(Function(c) c.Visible).Sum(Function(c) c.Height + c.Margin.Vertical) + 4
                    End If
                    content.SetBounds(0, y, w, h)
                    content.Visible = True
                    For Each c As Control In g.itemPanel.Controls
                        c.Width = Math.Max(20, w - 8)
                    Next
                    y += h
                Else
                    content.Visible = False
                End If
            Next
            For Each g In Groups.Where(Function(x) Not x.Visible)
                If g.header IsNot Nothing Then g.header.Visible = False
                If g.itemPanel IsNot Nothing Then g.itemPanel.Visible = False
                If g.Container IsNot Nothing Then g.Container.Visible = False
            Next
            If listBar AndAlso sel IsNot Nothing AndAlso shown.Contains(sel) Then
                ' In list-bar style the headers after the open group sit at the bottom.
                Dim after = shown.Skip(shown.IndexOf(sel) + 1).ToList()
                Dim yb = ClientSize.Height - after.Sum(Function(g) g.header.Height)
                For Each g In after
                    g.header.Top = yb : yb += g.header.Height
                Next
            End If
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            PerformLayout()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            For Each g In Groups
                RebuildGroup(g)
            Next
            PerformLayout()
        End Sub
    End Class
End Namespace
