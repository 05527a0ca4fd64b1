' Stand-in for Infragistics.Win.UltraWinDock: a dock manager showing each control pane plainly, either in a captioned frame
' docked at a side of the host form (with a splitter and a close button) or, as an MDI child, in an MdiChildForm.
' Also Infragistics.Win.UltraWinTabbedMdi: a tab strip over the MDI area listing the MDI children while enabled.
Imports System.IO
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinDock
    Public Enum DockedSide
        None
        Top
        Bottom
        Left
        Right
    End Enum
    Public Enum DockedLocation
        DockedLeft
        DockedRight
        DockedTop
        DockedBottom
        Floating
    End Enum
    Public Enum ChildPaneStyle
        VerticalSplit
        HorizontalSplit
        TabGroup
        SlidingGroup
    End Enum
    Public Enum DockedState
        Docked
        Floating
    End Enum
    Public Enum UltraDockWindowStyle
        [Default]
        Office2003
        Office2007
        VisualStudio2005
        VisualStudio2008
        WindowsVista
        Standard
    End Enum

    ''' <summary>Placeholders the designer creates around panes; panes show in their own frames instead.</summary>
    Public Class WindowDockingArea
        Inherits Panel
        Public Property Owner As UltraDockManager
        ''' <summary>
        ''' These placeholder panels stay hidden whatever visibility is asked for, and panes are
        ''' shown in frames built by Place instead; in the library the docking areas are the visible
        ''' containers that hold the docked panes.
        ''' </summary>
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            MyBase.SetVisibleCore(False)
        End Sub
    End Class
    Public Class DockableWindow
        Inherits Panel
        Public Property Owner As UltraDockManager
        Public Property DockAreaPane As DockablePaneBase
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            MyBase.SetVisibleCore(False)
        End Sub
    End Class
    Public Class UnpinnedTabArea
        Inherits Panel
        Public Property Owner As UltraDockManager
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            MyBase.SetVisibleCore(False)
        End Sub
    End Class
    Public Class AutoHideControl
        Inherits Panel
        Public Property Owner As UltraDockManager
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            MyBase.SetVisibleCore(False)
        End Sub
    End Class

    ''' <summary>The MDI child window that shows a pane docked as an MDI child.</summary>
    Public Class MdiChildForm
        Inherits Form
        Friend Sub New(pane As DockableControlPane)
            Me.Pane = pane
            Text = pane.Text
            ShowInTaskbar = False
        End Sub
        Public ReadOnly Property Pane As DockableControlPane
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel OrElse Pane.leaving Then Return
            ' Closing the window closes the pane; the control is taken out so that it survives for a later Show.
            If Pane.Control IsNot Nothing AndAlso Pane.Control.Parent Is Me Then Controls.Remove(Pane.Control)
            Pane.mdiForm = Nothing
            Pane.Closed = True
        End Sub
        Protected Overrides Sub OnActivated(e As EventArgs)
            MyBase.OnActivated(e)
            Pane.Manager?.OnPaneActivate(Pane)
        End Sub
        Protected Overrides Sub OnDeactivate(e As EventArgs)
            MyBase.OnDeactivate(e)
            Pane.Manager?.OnPaneDeactivate(Pane)
        End Sub
    End Class

    Public Class PaneSettings
        Public Property AllowClose As DefaultableBoolean
        Public Property AllowPin As DefaultableBoolean
        Public Property AllowFloating As DefaultableBoolean
        Public Property AllowDockAsTab As DefaultableBoolean
        Public Property AllowDockTop As DefaultableBoolean
        Public Property AllowDockBottom As DefaultableBoolean
        Public Property AllowDockLeft As DefaultableBoolean
        Public Property AllowDockRight As DefaultableBoolean
        Public Property ShowCaption As DefaultableBoolean
        Public Property AllowMaximize As DefaultableBoolean
        Public Property AllowMinimize As DefaultableBoolean
        Public Property Appearance As New Appearance
        Public Property CaptionAppearance As New Appearance
        Public Property TabWidth As Integer
    End Class

    Public MustInherit Class DockablePaneBase
        Inherits Infragistics.Shared.KeyedSubObjectBase
        Public Overridable Sub Activate()
        End Sub
        Public Property Settings As New PaneSettings
        Public Property Size As Size = New Size(200, 150)
        Public Property ToolTipCaption As String
        Public Property ToolTipTab As String
        Public Property TextTab As String
        Public MustOverride Property Text As String
        Public MustOverride Property Closed As Boolean
        Friend Manager As UltraDockManager
        Friend Area As DockAreaPane
        Public ReadOnly Property DockAreaPane As DockAreaPane
            Get
                Return Area
            End Get
        End Property
    End Class

    ''' <summary>A pane showing one control.</summary>
    Public Class DockableControlPane
        Inherits DockablePaneBase
        Public Sub New()
        End Sub
        Public Sub New(control As Control)
            Me.Control = control
        End Sub
        Public Sub New(key As String, control As Control)
            Me.Key = key : Me.Control = control
        End Sub
        Public Property Control As Control
        Private _text As String = "", _closed As Boolean, _mdi As Boolean, _side As DockedSide = DockedSide.None
        Friend frame As Panel, caption As Label, splitter As Splitter, mdiForm As MdiChildForm, page As TabPage
        Friend leaving As Boolean
        Public Overrides Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If caption IsNot Nothing Then caption.Text = _text
                If page IsNot Nothing Then page.Text = _text
                If mdiForm IsNot Nothing Then mdiForm.Text = _text
            End Set
        End Property
        ''' <summary>Side the pane is docked at (from its dock area when not set).</summary>
        Public ReadOnly Property DockedSide As DockedSide
            Get
                If _side <> DockedSide.None Then Return _side
                Select Case If(Area Is Nothing, DockedLocation.DockedLeft, Area.DockedLocation)
                    Case DockedLocation.DockedRight : Return DockedSide.Right
                    Case DockedLocation.DockedTop : Return DockedSide.Top
                    Case DockedLocation.DockedBottom : Return DockedSide.Bottom
                    ' A Floating area also lands here, so its panes are docked at the left side of
                    ' the host; the library shows the panes of a floating area in a floating
                    ' window instead.
                    Case Else : Return DockedSide.Left
                End Select
            End Get
        End Property
        Public Overrides Property Closed As Boolean
            Get
                Return _closed
            End Get
            Set(value As Boolean)
                If value = _closed Then Return
                _closed = value
                Manager?.Place(Me)
                If value Then Manager?.OnPaneHidden(Me)
            End Set
        End Property
        Public Property IsMdiChild As Boolean
            Get
                Return _mdi
            End Get
            Set(value As Boolean)
                If value = _mdi Then Return
                _mdi = value
                Manager?.Place(Me)
            End Set
        End Property
        Public ReadOnly Property IsInView As Boolean
            Get
                Return Not _closed AndAlso Control IsNot Nothing AndAlso (frame IsNot Nothing OrElse mdiForm IsNot Nothing)
            End Get
        End Property
        Public ReadOnly Property IsVisible As Boolean
            Get
                Return IsInView
            End Get
        End Property
        ''' <summary>
        ''' Setting Pinned to False only stores the value in this stub, and the pane stays in its
        ''' docked frame; in the library, unpinning moves the pane to an unpinned tab that slides
        ''' out on demand.
        ''' </summary>
        Public Property Pinned As Boolean = True
        Public ReadOnly Property DockedState As DockedState
            Get
                ' A fixed value: no pane ever floats in this stub, so it never reports Floating as
                ' the library does for a floating pane.
                Return DockedState.Docked
            End Get
        End Property
        Public Sub Dock(side As DockedSide)
            _side = side
            _mdi = False
            Manager?.Place(Me)
        End Sub
        Public Sub Dock()
            Dock(DockedSide)
        End Sub
        Public Sub Show()
            Closed = False
        End Sub
        Public Sub Close()
            Closed = True
        End Sub
        Public Overrides Sub Activate()
            If _closed Then Closed = False
            If mdiForm IsNot Nothing Then
                mdiForm.Activate()
            ElseIf Control IsNot Nothing Then
                If page IsNot Nothing Then DirectCast(page.Parent, TabControl).SelectedTab = page
                Control.Focus()
                Manager?.OnPaneActivate(Me)
            End If
        End Sub
        Friend Sub SetSide(side As DockedSide)
            _side = side
        End Sub
    End Class

    Public Class DockablePanesCollection
        Inherits System.Collections.ObjectModel.Collection(Of DockablePaneBase)
        Private ReadOnly area As DockAreaPane
        Friend Sub New(area As DockAreaPane)
            Me.area = area
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As DockablePaneBase
            Get
                Return Me.First(Function(p) p.Key = key)
            End Get
        End Property
        Public Function Exists(key As String) As Boolean
            Return Me.Any(Function(p) p.Key = key)
        End Function
        Public Sub AddRange(panes As DockablePaneBase())
            For Each p In panes
                Add(p)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As DockablePaneBase)
            item.Area = area
            MyBase.InsertItem(index, item)
            If area.Manager IsNot Nothing Then area.Manager.Adopt(item)
        End Sub
    End Class

    ''' <summary>A docked area holding panes on one side.</summary>
    Public Class DockAreaPane
        Inherits DockablePaneBase
        Public Sub New()
            Me.New(DockedLocation.DockedLeft)
        End Sub
        Public Sub New(location As DockedLocation)
            DockedLocation = location
            Panes = New DockablePanesCollection(Me)
        End Sub
        Public Sub New(location As DockedLocation, key As String)
            Me.New(location)
            Me.Key = key
        End Sub
        Public Property DockedLocation As DockedLocation
        Public Property ChildPaneStyle As ChildPaneStyle
        ''' <summary>Frame holding the area's panes (as tabs or split) while more than one pane shares the area.</summary>
        Friend host As Panel, hostSplitter As Splitter
        Public ReadOnly Property Panes As DockablePanesCollection
        Public Overrides Property Text As String = ""
        Public Overrides Property Closed As Boolean
    End Class

    Public Class DockAreasCollection
        Inherits System.Collections.ObjectModel.Collection(Of DockAreaPane)
        Private ReadOnly manager As UltraDockManager
        Friend Sub New(manager As UltraDockManager)
            Me.manager = manager
        End Sub
        Public Sub AddRange(areas As DockAreaPane())
            For Each a In areas
                Add(a)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As DockAreaPane)
            MyBase.InsertItem(index, item)
            item.Manager = manager
            For Each p In item.Panes
                manager.Adopt(p)
            Next
        End Sub
    End Class

    ''' <summary>Control panes by key, by control or by index.</summary>
    Public Class DockableControlPanesCollection
        Implements IEnumerable
        Friend ReadOnly list As New List(Of DockableControlPane)
        Private ReadOnly manager As UltraDockManager
        Friend Sub New(manager As UltraDockManager)
            Me.manager = manager
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As DockableControlPane
            Get
                Return list(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As DockableControlPane
            Get
                Dim p = list.FirstOrDefault(Function(x) x.Key = key)
                If p Is Nothing Then Throw New ArgumentException("No pane with key " & key)
                Return p
            End Get
        End Property
        Default Public ReadOnly Property Item(control As Control) As DockableControlPane
            Get
                Dim p = list.FirstOrDefault(Function(x) x.Control Is control)
                If p Is Nothing Then Throw New ArgumentException("The control has no pane.")
                Return p
            End Get
        End Property
        Public Function Exists(key As String) As Boolean
            Return list.Any(Function(x) x.Key = key)
        End Function
        Public Function Exists(control As Control) As Boolean
            Return list.Any(Function(x) x.Control Is control)
        End Function
        Public Sub Remove(pane As DockableControlPane)
            manager.Drop(pane)
        End Sub
        Public Function GetEnumerator() As DockableControlPaneEnumerator
            Return New DockableControlPaneEnumerator(list.ToArray())
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class DockableControlPaneEnumerator
        Implements IEnumerator
        Private ReadOnly items As DockableControlPane()
        Private i As Integer = -1
        Friend Sub New(items As DockableControlPane())
            Me.items = items
        End Sub
        Public ReadOnly Property Current As DockableControlPane
            Get
                Return items(i)
            End Get
        End Property
        Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
            Get
                Return items(i)
            End Get
        End Property
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            i += 1
            Return i < items.Length
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            i = -1
        End Sub
    End Class

    Public Class ControlPaneEventArgs
        Inherits EventArgs
        Public Sub New(pane As DockableControlPane)
            Me.Pane = pane
        End Sub
        Public ReadOnly Property Pane As DockableControlPane
    End Class
    Public Class PaneHiddenEventArgs
        Inherits EventArgs
        Public Sub New(pane As DockableControlPane)
            Me.Pane = pane
        End Sub
        Public ReadOnly Property Pane As DockableControlPane
    End Class
    Public Class CancelablePaneEventArgs
        Inherits CancelEventArgs
        Public Sub New(pane As DockableControlPane)
            Me.Pane = pane
        End Sub
        Public ReadOnly Property Pane As DockableControlPane
    End Class

    ''' <summary>Dock manager: control panes shown docked at a side of HostControl or as MDI children.</summary>
    Public Class UltraDockManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
            ControlPanes = New DockableControlPanesCollection(Me)
            DockAreas = New DockAreasCollection(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub
        Public ReadOnly Property ControlPanes As DockableControlPanesCollection
        Public ReadOnly Property DockAreas As DockAreasCollection
        Private _host As Control
        Public Property HostControl As Control
            Get
                Return _host
            End Get
            Set(value As Control)
                _host = value
                If Not initializing Then PlaceAll()
            End Set
        End Property
        ''' <summary>
        ''' WindowStyle, the Show...Button flags, animation, the splitter bar width, the caption
        ''' style, the default settings and the appearances below only hold their values in this
        ''' stub, since the rest of this class never reads them. For example, Place adds the close
        ''' label even when ShowCloseButton or a pane's AllowClose setting is False, whereas the
        ''' library hides the close button in that case.
        ''' </summary>
        Public Property WindowStyle As UltraDockWindowStyle
        Public Property Style As Integer
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowPinButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean
        Public Property AnimationEnabled As Boolean
        Public Property DragWindowStyle As Integer
        Public Property CompressUnpinnedTabs As Boolean
        Public Property UseAppStyling As Boolean = True
        Public Property DefaultPaneSettings As New PaneSettings
        Public Property DefaultGroupSettings As New PaneSettings
        Public Property UnpinnedTabStyle As Integer
        Public Property SplitterBarWidth As Integer = 4
        Public Property CaptionStyle As Integer
        Public Property WindowAppearance As New Appearance
        Public Property PaneAppearance As New Appearance
        Public Event PaneActivate As EventHandler(Of ControlPaneEventArgs)
        Public Event PaneDeactivate As EventHandler(Of ControlPaneEventArgs)
        Public Event PaneHidden As EventHandler(Of PaneHiddenEventArgs)
        Public Event PaneDisplayed As EventHandler(Of ControlPaneEventArgs)
        Public Event BeforePaneButtonClick As EventHandler(Of CancelablePaneEventArgs)
        Public Event InitializePane As EventHandler(Of ControlPaneEventArgs)

        Friend Sub OnPaneActivate(p As DockableControlPane)
            RaiseEvent PaneActivate(Me, New ControlPaneEventArgs(p))
        End Sub
        Friend Sub OnPaneDeactivate(p As DockableControlPane)
            RaiseEvent PaneDeactivate(Me, New ControlPaneEventArgs(p))
        End Sub
        Friend Sub OnPaneHidden(p As DockableControlPane)
            RaiseEvent PaneDeactivate(Me, New ControlPaneEventArgs(p))
            RaiseEvent PaneHidden(Me, New PaneHiddenEventArgs(p))
        End Sub

        Friend Sub Adopt(p As DockablePaneBase)
            p.Manager = Me
            Dim cp = TryCast(p, DockableControlPane)
            If cp Is Nothing Then Return
            If Not ControlPanes.list.Contains(cp) Then
                ControlPanes.list.Add(cp)
                RaiseEvent InitializePane(Me, New ControlPaneEventArgs(cp))
            End If
            If Not initializing Then Place(cp)
        End Sub
        Friend Sub Drop(p As DockableControlPane)
            Unplace(p)
            ControlPanes.list.Remove(p)
            p.Area?.Panes.Remove(p)
            p.Manager = Nothing
        End Sub

        ''' <summary>Docks these controls in a new dock area and returns it.</summary>
        Public Function DockControls(controls As Control(), location As DockedLocation, style As ChildPaneStyle) As DockAreaPane
            Dim area As New DockAreaPane(location) With {.ChildPaneStyle = style}
            DockAreas.Add(area)
            For Each c In controls
                area.Panes.Add(New DockableControlPane(c.Name, c) With {.Text = c.Text})
            Next
            Return area
        End Function
        Public Function DockControls(controls As Control(), location As DockedLocation) As DockAreaPane
            Return DockControls(controls, location, ChildPaneStyle.TabGroup)
        End Function

        Private Function HostForm() As Form
            Return If(TryCast(_host, Form), _host?.FindForm())
        End Function
        Private Sub Unplace(p As DockableControlPane)
            If p.mdiForm IsNot Nothing Then
                Dim f = p.mdiForm
                p.mdiForm = Nothing
                If p.Control IsNot Nothing AndAlso p.Control.Parent Is f Then f.Controls.Remove(p.Control)
                p.leaving = True
                f.Close() : f.Dispose()
                p.leaving = False
            End If
            If p.frame IsNot Nothing Then
                If p.Control IsNot Nothing AndAlso p.Control.Parent Is p.frame Then p.frame.Controls.Remove(p.Control)
                p.frame.Parent?.Controls.Remove(p.frame)
                p.splitter?.Parent?.Controls.Remove(p.splitter)
                p.frame.Dispose() : p.splitter?.Dispose()
                p.frame = Nothing : p.splitter = Nothing : p.caption = Nothing : p.page = Nothing
                If Grouped(p) Then LayoutArea(p.Area)
            End If
        End Sub
        ''' <summary>A pane of an area with several panes, still at the area's side, shows in the area's shared frame.</summary>
        Private Shared Function Grouped(p As DockableControlPane) As Boolean
            If p.Area Is Nothing OrElse p.Area.Panes.Count < 2 Then Return False
            Dim own = DockStyleOf(If(p.Area.DockedLocation = DockedLocation.DockedRight, DockedSide.Right, If(p.Area.DockedLocation = DockedLocation.DockedTop, DockedSide.Top, If(p.Area.DockedLocation = DockedLocation.DockedBottom, DockedSide.Bottom, DockedSide.Left))))
            Return DockStyleOf(p.DockedSide) = own
        End Function
        Private Shared Function DockStyleOf(side As DockedSide) As DockStyle
            Return If(side = DockedSide.Right, DockStyle.Right, If(side = DockedSide.Top, DockStyle.Top, If(side = DockedSide.Bottom, DockStyle.Bottom, DockStyle.Left)))
        End Function
        ''' <summary>Puts the framed panes of an area into its shared frame: tabs for a tab group, else one after another
        ''' with splitters; the shared frame goes when no pane is left.</summary>
        Private Sub LayoutArea(a As DockAreaPane)
            Dim open = a.Panes.OfType(Of DockableControlPane)().Where(Function(x) x.frame IsNot Nothing AndAlso Grouped(x)).ToList()
            If a.host IsNot Nothing Then
                For Each x In open
                    x.frame.Parent?.Controls.Remove(x.frame)
                Next
                For Each c In a.host.Controls.Cast(Of Control).ToArray()
                    c.Dispose()
                Next
            End If
            If open.Count = 0 Then
                If a.host IsNot Nothing Then
                    a.host.Parent?.Controls.Remove(a.host) : a.hostSplitter.Parent?.Controls.Remove(a.hostSplitter)
                    a.host.Dispose() : a.hostSplitter.Dispose()
                    a.host = Nothing : a.hostSplitter = Nothing
                End If
                Return
            End If
            Dim dock = DockStyleOf(open(0).DockedSide)
            If a.host Is Nothing Then
                a.host = New Panel With {.Dock = dock}
                If dock = DockStyle.Left OrElse dock = DockStyle.Right Then a.host.Width = Math.Max(120, a.Size.Width) Else a.host.Height = Math.Max(80, a.Size.Height)
                a.hostSplitter = New Splitter With {.Dock = dock}
                Dim h = a.host
                AddHandler h.Resize, Sub() ShareSplit(h)
                _host.Controls.Add(a.hostSplitter)
                _host.Controls.Add(a.host)
            End If
            If a.ChildPaneStyle = ChildPaneStyle.TabGroup Then
                Dim tabs As New TabControl With {.Dock = DockStyle.Fill, .Alignment = TabAlignment.Bottom}
                For Each x In open
                    x.frame.Dock = DockStyle.Fill
                    x.page = New TabPage(x.Text)
                    x.page.Controls.Add(x.frame)
                    tabs.TabPages.Add(x.page)
                Next
                a.host.Controls.Add(tabs)
            Else
                ' The last pane fills; the others get an equal share each, the first one outermost.
                Dim across = a.ChildPaneStyle = ChildPaneStyle.VerticalSplit
                open(open.Count - 1).frame.Dock = DockStyle.Fill
                a.host.Controls.Add(open(open.Count - 1).frame)
                For i = open.Count - 2 To 0 Step -1
                    Dim f = open(i).frame
                    f.Dock = If(across, DockStyle.Left, DockStyle.Top)
                    a.host.Controls.Add(New Splitter With {.Dock = f.Dock})
                    a.host.Controls.Add(f)
                Next
                ShareSplit(a.host)
            End If
        End Sub
        ''' <summary>Gives each split pane of a shared frame an equal share of it.</summary>
        Private Shared Sub ShareSplit(h As Panel)
            Dim fs = h.Controls.OfType(Of Panel)().ToList()
            For Each f In fs
                If f.Dock = DockStyle.Top Then f.Height = h.ClientSize.Height \ fs.Count
                If f.Dock = DockStyle.Left Then f.Width = h.ClientSize.Width \ fs.Count
            Next
        End Sub
        ''' <summary>Shows the pane where it belongs (docked frame or MDI child), or hides it when closed.</summary>
        Friend Sub Place(p As DockableControlPane)
            If initializing OrElse _host Is Nothing OrElse p.Control Is Nothing Then Return
            Unplace(p)
            If p.Closed Then
                If p.Control.Parent IsNot Nothing Then p.Control.Parent.Controls.Remove(p.Control)
                Return
            End If
            Dim f = HostForm()
            If p.IsMdiChild AndAlso f IsNot Nothing AndAlso f.IsMdiContainer Then
                Dim child As New MdiChildForm(p) With {.MdiParent = f, .Size = New Size(Math.Max(300, p.Size.Width), Math.Max(200, p.Size.Height))}
                p.Control.Dock = DockStyle.Fill
                child.Controls.Add(p.Control)
                p.Control.Visible = True
                p.mdiForm = child
                child.Show()
                RaiseEvent PaneDisplayed(Me, New ControlPaneEventArgs(p))
                Return
            End If
            Dim side = p.DockedSide
            Dim dock = If(side = DockedSide.Right, DockStyle.Right, If(side = DockedSide.Top, DockStyle.Top, If(side = DockedSide.Bottom, DockStyle.Bottom, DockStyle.Left)))
            Dim frame As New Panel With {.Dock = dock, .BorderStyle = BorderStyle.FixedSingle}
            If dock = DockStyle.Left OrElse dock = DockStyle.Right Then frame.Width = Math.Max(120, If(p.Area IsNot Nothing AndAlso p.Area.Size.Width > 0, p.Area.Size.Width, p.Size.Width)) Else frame.Height = Math.Max(80, If(p.Area IsNot Nothing AndAlso p.Area.Size.Height > 0, p.Area.Size.Height, p.Size.Height))
            Dim bar As New Panel With {.Dock = DockStyle.Top, .Height = 20, .BackColor = SystemColors.ActiveCaption}
            Dim cap As New Label With {.Text = p.Text, .Dock = DockStyle.Fill, .ForeColor = SystemColors.ActiveCaptionText, .TextAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True}
            Dim close As New Label With {.Text = "X", .Dock = DockStyle.Right, .Width = 18, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = SystemColors.ActiveCaptionText, .Cursor = Cursors.Hand}
            AddHandler close.Click, Sub()
                                        Dim a As New CancelablePaneEventArgs(p)
                                        RaiseEvent BeforePaneButtonClick(Me, a)
                                        If Not a.Cancel Then p.Closed = True
                                    End Sub
            AddHandler cap.Click, Sub() p.Activate()
            bar.Controls.Add(cap) : bar.Controls.Add(close)
            p.Control.Dock = DockStyle.Fill
            p.Control.Visible = True
            frame.Controls.Add(p.Control)
            frame.Controls.Add(bar)
            AddHandler p.Control.Enter, Sub() OnPaneActivate(p)
            AddHandler p.Control.Leave, Sub() OnPaneDeactivate(p)
            If Grouped(p) Then
                p.frame = frame : p.caption = cap
                LayoutArea(p.Area)
                ArrangeHost()
                RaiseEvent PaneDisplayed(Me, New ControlPaneEventArgs(p))
                Return
            End If
            Dim sp As New Splitter With {.Dock = dock}
            ' The splitter goes in first so the frame docks outside it.
            _host.Controls.Add(sp)
            _host.Controls.Add(frame)
            p.frame = frame : p.caption = cap : p.splitter = sp
            ArrangeHost()
            RaiseEvent PaneDisplayed(Me, New ControlPaneEventArgs(p))
        End Sub
        ''' <summary>Keeps tool and status bars outside the panes and the MDI area (or fill control) inside them.</summary>
        Private Sub ArrangeHost()
            For Each c In _host.Controls.Cast(Of Control).ToArray()
                If TypeOf c Is StatusStrip OrElse TypeOf c Is UltraWinToolbars.UltraToolbarsDockArea OrElse (TypeOf c Is Panel AndAlso c.Dock = DockStyle.Top AndAlso c.Controls.OfType(Of ToolStrip).Any()) Then c.SendToBack()
            Next
            For Each c In _host.Controls.Cast(Of Control).ToArray()
                If TypeOf c Is MdiClient OrElse c.Dock = DockStyle.Fill Then c.BringToFront()
            Next
        End Sub
        Private Sub PlaceAll()
            If _host Is Nothing Then Return
            For Each p In ControlPanes.list.ToArray()
                Place(p)
            Next
        End Sub

        ''' <summary>Writes each pane's key, closed and MDI state, side and size.</summary>
        Public Sub SaveAsBinary(stream As Stream)
            ' The layout is written in this stub's own format, holding only each pane's key, its
            ' closed and MDI state, its side and its size. LoadFromBinary throws
            ' InvalidDataException unless the stream starts with this stub's marker string, so a
            ' layout file saved by the library cannot be read here.
            Dim w As New BinaryWriter(stream, Text.Encoding.UTF8, True)
            w.Write("IGDOCK-STANDIN-1")
            w.Write(ControlPanes.Count)
            For Each p In ControlPanes.list
                w.Write(p.Key) : w.Write(p.Closed) : w.Write(p.IsMdiChild) : w.Write(CInt(p.DockedSide))
                Dim s = If(p.frame IsNot Nothing, p.frame.Size, p.Size)
                w.Write(s.Width) : w.Write(s.Height)
            Next
            w.Flush()
        End Sub
        Public Sub SaveAsBinary(fileName As String)
            Using fs As New FileStream(fileName, FileMode.Create)
                SaveAsBinary(fs)
            End Using
        End Sub
        ''' <summary>Restores the pane states written by SaveAsBinary; throws on a stream that holds none.</summary>
        Public Sub LoadFromBinary(stream As Stream)
            Dim r As New BinaryReader(stream, Text.Encoding.UTF8, True)
            If r.ReadString() <> "IGDOCK-STANDIN-1" Then Throw New InvalidDataException("The stream holds no dock layout.")
            Dim n = r.ReadInt32()
            For i = 1 To n
                Dim key = r.ReadString(), closed = r.ReadBoolean(), mdi = r.ReadBoolean(), side = CType(r.ReadInt32(), DockedSide), w = r.ReadInt32(), h = r.ReadInt32()
                Dim p = ControlPanes.list.FirstOrDefault(Function(x) x.Key = key)
                If p Is Nothing Then Continue For
                p.Size = New Size(w, h)
                p.SetSide(side)
                Dim wasInit = initializing
                initializing = True
                p.IsMdiChild = mdi : p.Closed = closed
                initializing = wasInit
                Place(p)
            Next
        End Sub
        Public Sub LoadFromBinary(fileName As String)
            Using fs As New FileStream(fileName, FileMode.Open)
                LoadFromBinary(fs)
            End Using
        End Sub

        Private initializing As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            PlaceAll()
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinTabbedMdi
    Public Class MdiTabSettings
        Public Property TabAppearance As New Appearance
        Public Property SelectedTabAppearance As New Appearance
        Public Property ActiveTabAppearance As New Appearance
        Public Property AllowClose As DefaultableBoolean
        Public Property CloseButtonVisibility As Integer
        Public Property DisplayFormIcon As DefaultableBoolean
        Public Property TabWidth As Integer
    End Class
    Public Class MdiTabGroupSettings
        Public Property MaxTabWidth As Integer
        Public Property ShowCloseButton As DefaultableBoolean
        Public Property ShowTabListButton As DefaultableBoolean
        Public Property TabStyle As Integer
        Public Property TabAreaAppearance As New Appearance
        Public Property CloseButtonLocation As Integer
    End Class

    ''' <summary>Tab of one MDI child.</summary>
    Public Class MdiTab
        Public Sub New(form As Form)
            Me.Form = form
        End Sub
        Public Property Form As Form
        Public Property PersistedInfo As Object
        Public Property Key As String
        Public Property Tag As Object
        Public Property Settings As New MdiTabSettings
        Private _tip As String
        Public Property ToolTip As String
            Get
                Return _tip
            End Get
            Set(value As String)
                _tip = value
                If page IsNot Nothing Then page.ToolTipText = value
            End Set
        End Property
        Public ReadOnly Property Text As String
            Get
                Return If(Form?.Text, "")
            End Get
        End Property
        Friend page As TabPage
        Public Sub Activate()
            Form?.Activate()
        End Sub
        Public Sub Close()
            Form?.Close()
        End Sub
    End Class

    Public Class RestoreTabEventArgs
        Inherits EventArgs
        Public Sub New(tab As MdiTab)
            Me.Tab = tab
        End Sub
        Public ReadOnly Property Tab As MdiTab
        ''' <summary>The form the handler opened for the tab.</summary>
        Public Property Form As Form
    End Class
    Public Class StoreTabEventArgs
        Inherits EventArgs
        Public Sub New(tab As MdiTab)
            Me.Tab = tab
        End Sub
        Public ReadOnly Property Tab As MdiTab
    End Class
    Public Class MdiTabEventArgs
        Inherits EventArgs
        Public Sub New(tab As MdiTab)
            Me.Tab = tab
        End Sub
        Public ReadOnly Property Tab As MdiTab
    End Class
    Public Class CancelableMdiTabEventArgs
        Inherits CancelEventArgs
        Public Sub New(tab As MdiTab)
            Me.Tab = tab
        End Sub
        Public ReadOnly Property Tab As MdiTab
    End Class

    ''' <summary>Shows the MDI children of MdiParent as tabs (a tab strip over the MDI area, children maximized) while
    ''' Enabled; otherwise leaves them as windows.</summary>
    Public Class UltraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        ''' <summary>
        ''' These settings, the splitter, view style and tab group options, and the appearance only
        ''' hold their values in this stub. Sync always builds a plain TabControl docked at the top,
        ''' and tab groups are never split, unlike the library, which draws its tab area from these
        ''' settings.
        ''' </summary>
        Public Property TabSettings As New MdiTabSettings
        Public Property TabGroupSettings As New MdiTabGroupSettings
        Public Property SplitterBorderStyle As UIElementBorderStyle
        Public Property SplitterWidth As Integer
        Public Property ViewStyle As Integer
        Public Property UseAppStyling As Boolean = True
        Public Property AllowHorizontalTabGroups As Boolean
        Public Property AllowVerticalTabGroups As Boolean
        Public Property Appearance As New Appearance
        Public Event RestoreTab As EventHandler(Of RestoreTabEventArgs)
        Public Event StoreTab As EventHandler(Of StoreTabEventArgs)
        Public Event TabActivated As EventHandler(Of MdiTabEventArgs)
        Public Event InitializeTab As EventHandler(Of MdiTabEventArgs)
        Public Event TabClosing As EventHandler(Of CancelableMdiTabEventArgs)

        Private ReadOnly tabs As New List(Of MdiTab)
        Private strip As TabControl
        Private _parent As Form
        Public Property MdiParent As Form
            Get
                Return _parent
            End Get
            Set(value As Form)
                If _parent IsNot Nothing Then
                    RemoveHandler _parent.MdiChildActivate, AddressOf ChildActivated
                End If
                _parent = value
                If value IsNot Nothing Then AddHandler value.MdiChildActivate, AddressOf ChildActivated
                Sync()
            End Set
        End Property
        Private _enabled As Boolean = True
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Sync()
            End Set
        End Property
        Public ReadOnly Property TabFromForm(form As Form) As MdiTab
            Get
                Return TabOf(form, False)
            End Get
        End Property
        Public ReadOnly Property ActiveTab As MdiTab
            Get
                If _parent?.ActiveMdiChild Is Nothing Then Return Nothing
                Return TabOf(_parent.ActiveMdiChild, True)
            End Get
        End Property
        ''' <summary>
        ''' Each element is a single MdiTab, one for each form that TabOf has tracked and RemoveTab
        ''' has not yet dropped. In the library, TabGroups holds tab groups, and each group holds
        ''' its own tabs.
        ''' </summary>
        Public ReadOnly Property TabGroups As IEnumerable(Of MdiTab)
            Get
                Return tabs.ToArray()
            End Get
        End Property
        Private Function TabOf(f As Form, create As Boolean) As MdiTab
            Dim t = tabs.FirstOrDefault(Function(x) x.Form Is f)
            If t Is Nothing AndAlso create AndAlso f IsNot Nothing Then
                t = New MdiTab(f)
                tabs.Add(t)
                AddHandler f.FormClosed, Sub() RemoveTab(f)
                AddHandler f.TextChanged, Sub()
                                              If t.page IsNot Nothing Then t.page.Text = f.Text
                                          End Sub
                RaiseEvent InitializeTab(Me, New MdiTabEventArgs(t))
            End If
            Return t
        End Function
        Private Sub RemoveTab(f As Form)
            Dim t = tabs.FirstOrDefault(Function(x) x.Form Is f)
            If t Is Nothing Then Return
            tabs.Remove(t)
            If t.page IsNot Nothing AndAlso strip IsNot Nothing Then strip.TabPages.Remove(t.page)
            Sync()
        End Sub
        Private syncing As Boolean
        Private Sub ChildActivated(sender As Object, e As EventArgs)
            If syncing Then Return
            Dim f = _parent.ActiveMdiChild
            If f IsNot Nothing Then
                Dim t = TabOf(f, True)
                If _enabled AndAlso f.WindowState <> FormWindowState.Maximized Then f.WindowState = FormWindowState.Maximized
                Sync()
                RaiseEvent TabActivated(Me, New MdiTabEventArgs(t))
            Else
                Sync()
            End If
        End Sub
        ''' <summary>Shows one strip tab per MDI child while enabled.</summary>
        Private Sub Sync()
            If _parent Is Nothing OrElse initializing Then Return
            syncing = True
            Try
                If Not _enabled OrElse _parent.MdiChildren.Length = 0 Then
                    If strip IsNot Nothing Then strip.Visible = False
                    Return
                End If
                If strip Is Nothing Then
                    strip = New TabControl With {.Dock = DockStyle.Top, .Height = 22, .ShowToolTips = True}
                    AddHandler strip.SelectedIndexChanged, Sub()
                                                               If syncing OrElse strip.SelectedTab Is Nothing Then Return
                                                               Dim t = TryCast(strip.SelectedTab.Tag, MdiTab)
                                                               t?.Form?.Activate()
                                                           End Sub
                    AddHandler strip.MouseUp, Sub(s, e)
                                                  If e.Button <> MouseButtons.Middle Then Return
                                                  For i = 0 To strip.TabPages.Count - 1
                                                      If strip.GetTabRect(i).Contains(e.Location) Then
                                                          Dim t = TryCast(strip.TabPages(i).Tag, MdiTab)
                                                          Dim a As New CancelableMdiTabEventArgs(t)
                                                          RaiseEvent TabClosing(Me, a)
                                                          If Not a.Cancel Then t?.Form?.Close()
                                                          Exit For
                                                      End If
                                                  Next
                                              End Sub
                    _parent.Controls.Add(strip)
                    ' Just outside the MDI area.
                    Dim client = _parent.Controls.OfType(Of MdiClient)().FirstOrDefault()
                    If client IsNot Nothing Then strip.BringToFront() : client.BringToFront()
                End If
                For Each f In _parent.MdiChildren
                    Dim t = TabOf(f, True)
                    If t.page Is Nothing Then
                        t.page = New TabPage(f.Text) With {.Tag = t, .ToolTipText = If(t.ToolTip, "")}
                        strip.TabPages.Add(t.page)
                    End If
                Next
                strip.Visible = True
                Dim act = ActiveTab
                If act?.page IsNot Nothing Then strip.SelectedTab = act.page
            Finally
                syncing = False
            End Try
        End Sub

        ''' <summary>Stores each tab's persisted information (set in StoreTab), in tab order.</summary>
        Public Sub SaveAsBinary(stream As Stream)
            ' Each PersistedInfo is written with BinaryFormatter into this stub's own stream
            ' format. LoadFromBinary rejects a stream that lacks this stub's marker string, so
            ' files saved by the library do not load here.
            Dim infos As New List(Of Object)
            If _parent IsNot Nothing Then
                For Each f In _parent.MdiChildren
                    Dim t = TabOf(f, True)
                    RaiseEvent StoreTab(Me, New StoreTabEventArgs(t))
                    If t.PersistedInfo IsNot Nothing AndAlso t.PersistedInfo.GetType().IsSerializable Then infos.Add(t.PersistedInfo)
                Next
            End If
            Dim w As New BinaryWriter(stream, Text.Encoding.UTF8, True)
            w.Write("IGMDI-STANDIN-1")
            w.Write(_enabled)
            w.Write(infos.Count)
            w.Flush()
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            For Each o In infos
                Using ms As New MemoryStream
                    Try
                        bf.Serialize(ms, o)
                    Catch
                        ms.SetLength(0)
                    End Try
                    w.Write(CInt(ms.Length)) : w.Write(ms.ToArray())
                End Using
            Next
            w.Flush()
        End Sub
        ''' <summary>Raises RestoreTab for each stored tab; the handler opens its form.</summary>
        Public Sub LoadFromBinary(stream As Stream)
            Dim r As New BinaryReader(stream, Text.Encoding.UTF8, True)
            If r.ReadString() <> "IGMDI-STANDIN-1" Then Throw New InvalidDataException("The stream holds no tabbed MDI layout.")
            Dim enabledSaved = r.ReadBoolean()
            Dim n = r.ReadInt32()
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            For i = 1 To n
                Dim len = r.ReadInt32()
                Dim bytes = r.ReadBytes(len)
                If len = 0 Then Continue For
                Dim info As Object
                Using ms As New MemoryStream(bytes)
                    info = bf.Deserialize(ms)
                End Using
                Dim t As New MdiTab(Nothing) With {.PersistedInfo = info}
                Dim a As New RestoreTabEventArgs(t)
                RaiseEvent RestoreTab(Me, a)
                If a.Form IsNot Nothing Then
                    t.Form = a.Form
                    Dim existing = tabs.FirstOrDefault(Function(x) x.Form Is a.Form)
                    If existing IsNot Nothing Then existing.ToolTip = t.ToolTip : existing.PersistedInfo = info
                End If
            Next
            Sync()
        End Sub

        Private initializing As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            Sync()
        End Sub
    End Class
End Namespace
