' Stand-in for Infragistics.Win.UltraWinTabControl (tab control with keyed tabs and page controls, on TabControl)
' and Infragistics.Win.UltraWinStatusBar (status bar with keyed panels, on StatusStrip).
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTabControl
    Public Enum UltraTabControlStyle
        [Default]
        Flat
        Office2003
        Office2007Ribbon
        PropertyPage
        PropertyPageFlat
        StateButtons
        VisualStudio
        VisualStudio2005
        Wizard
        IE7
        IE8
        Visio2013
        Office2013
        Excel
        NotePage
    End Enum
    Public Enum UltraTabControlAction
        ShowFirstTab
        ShowLastTab
        ShowNextTab
        ShowPreviousTab
        SelectFirstTab
        SelectLastTab
        SelectNextTab
        SelectPreviousTab
    End Enum

    ''' <summary>Page holding the controls of one tab.</summary>
    Public Class UltraTabPageControl
        Inherits TabPage
        Public Property Tab As UltraTab
    End Class
    ''' <summary>Page whose controls show on every tab.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits TabPage
    End Class

    ''' <summary>One tab: key, text, page, visibility.</summary>
    Public Class UltraTab
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Property Key As String = ""
        Friend Owner As UltraTabControl
        Private _text As String = "", _page As UltraTabPageControl, _visible As Boolean = True
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                If _page IsNot Nothing Then _page.Text = value
            End Set
        End Property
        Public Property TabPage As UltraTabPageControl
            Get
                Return _page
            End Get
            Set(value As UltraTabPageControl)
                _page = value
                If value IsNot Nothing Then value.Text = _text : value.Tab = Me
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Owner?.ShowPages()
            End Set
        End Property
        ''' <summary>
        ''' Enabled is only stored here: OnSelecting never checks it, so a disabled tab can still be
        ''' clicked or set as SelectedTab. In Infragistics, a tab with Enabled off cannot be
        ''' selected.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        ''' <summary>
        ''' ToolTipText and Appearance are kept but nothing here shows or paints them. The
        ''' Infragistics tab shows its tool tip on hover and draws with its appearance.
        ''' </summary>
        Public Property ToolTipText As String
        Public Property Appearance As New Appearance
        Public Property ForceApplyResources As String
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Tabs.IndexOf(Me))
            End Get
        End Property
        Public ReadOnly Property TabControl As UltraTabControl
            Get
                Return Owner
            End Get
        End Property
        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
        Public Property Active As Boolean
            Get
                Return Selected
            End Get
            Set(value As Boolean)
                Selected = value
            End Set
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits UltraWinToolbars.KeyedList(Of UltraTab)
        Private ReadOnly owner As UltraTabControl
        Friend Sub New(owner As UltraTabControl)
            MyBase.New(Function(t) t.Key, Sub(t)
                                             t.Owner = owner : owner.ShowPages()
                                         End Sub)
            Me.owner = owner
        End Sub
        Public Overloads Function Add(key As String, text As String) As UltraTab
            Dim t As New UltraTab(key) With {.Text = text, .TabPage = New UltraTabPageControl}
            Add(t)
            Return t
        End Function
        Public Overloads Function Add(key As String) As UltraTab
            Return Add(key, key)
        End Function
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : owner.ShowPages()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : owner.ShowPages()
        End Sub
    End Class

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs
        Public Sub New(tab As UltraTab, previous As UltraTab)
            Me.Tab = tab : PreviousSelectedTab = previous
        End Sub
        Public ReadOnly Property Tab As UltraTab
        Public ReadOnly Property PreviousSelectedTab As UltraTab
    End Class
    Public Class SelectedTabChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(tab As UltraTab)
            Me.Tab = tab
        End Sub
        Public ReadOnly Property Tab As UltraTab
    End Class

    ''' <summary>Tab control on TabControl: Tabs hold UltraTabPageControls; shared controls follow the selected page.</summary>
    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
        End Sub
        Public ReadOnly Property Tabs As UltraTabsCollection
        ''' <summary>
        ''' Style, the appearances, ViewStyle and TabOrientation are stored, but no code here reads
        ''' them, so the tabs always have the plain TabControl look. The Infragistics control lays
        ''' out and paints its tabs according to these settings.
        ''' </summary>
        Public Property Style As UltraTabControlStyle
        Public Property Appearance As New Appearance
        Public Property ActiveTabAppearance As New Appearance
        Public Property SelectedTabAppearance As New Appearance
        Public Property ClientAreaAppearance As New Appearance
        Public Property UseAppStyling As Boolean = True
        Public Property ViewStyle As Integer
        Public Property TabOrientation As Integer
        Private _shared As UltraTabSharedControlsPage
        Public Property SharedControlsPage As UltraTabSharedControlsPage
            Get
                Return _shared
            End Get
            Set(value As UltraTabSharedControlsPage)
                _shared = value
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then TabPages.Remove(value)
                MoveShared()
            End Set
        End Property
        ''' <summary>Controls shown on every tab.</summary>
        Public ReadOnly Property SharedControls As New SharedControlsList(Me)
        Public Class SharedControlsList
            Inherits List(Of Control)
            Private ReadOnly owner As UltraTabControl
            Friend Sub New(owner As UltraTabControl)
                Me.owner = owner
            End Sub
            Public Overloads Sub AddRange(controls As Control())
                MyBase.AddRange(controls) : owner.MoveShared()
            End Sub
        End Class
        Private initializing As Boolean
        Friend Sub ShowPages()
            If initializing Then Return
            Dim sel = SelectedTab
            Dim want = Tabs.Cast(Of UltraTab).Where(Function(t) t.Visible AndAlso t.TabPage IsNot Nothing).Select(Function(t) CType(t.TabPage, TabPage)).ToList()
            If TabPages.Cast(Of TabPage).SequenceEqual(want) Then Return
            SuspendLayout()
            TabPages.Clear()
            For Each p In want
                TabPages.Add(p)
            Next
            If sel IsNot Nothing AndAlso sel.Visible Then SelectedTab = sel
            ResumeLayout()
            MoveShared()
        End Sub
        Friend Sub MoveShared()
            Dim page = MyBase.SelectedTab
            If page Is Nothing Then Return
            If _shared IsNot Nothing Then
                For Each c As Control In _shared.Controls.Cast(Of Control).ToArray()
                    page.Controls.Add(c) : SharedControls.Add(c)
                Next
            End If
            For Each c In SharedControls
                If c.Parent IsNot page Then page.Controls.Add(c) : c.BringToFront()
            Next
        End Sub
        Public Shadows Property SelectedTab As UltraTab
            Get
                Return TryCast(MyBase.SelectedTab, UltraTabPageControl)?.Tab
            End Get
            Set(value As UltraTab)
                If value?.TabPage IsNot Nothing AndAlso TabPages.Contains(value.TabPage) Then MyBase.SelectedTab = value.TabPage
            End Set
        End Property
        ''' <summary>
        ''' ActiveTab is the same as SelectedTab here, and ActiveTabChanged is raised together with
        ''' SelectedTabChanged. The Infragistics control keeps the active (focused) tab separate
        ''' from the selected one.
        ''' </summary>
        Public Property ActiveTab As UltraTab
            Get
                Return SelectedTab
            End Get
            Set(value As UltraTab)
                SelectedTab = value
            End Set
        End Property
        Public Event SelectedTabChanged As EventHandler(Of SelectedTabChangedEventArgs)
        Public Event SelectedTabChanging As EventHandler(Of SelectedTabChangingEventArgs)
        Public Event ActiveTabChanged As EventHandler(Of SelectedTabChangedEventArgs)
        Private previous As UltraTab
        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            Dim a As New SelectedTabChangingEventArgs(TryCast(e.TabPage, UltraTabPageControl)?.Tab)
            RaiseEvent SelectedTabChanging(Me, a)
            e.Cancel = e.Cancel OrElse a.Cancel
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            MoveShared()
            Dim a As New SelectedTabChangedEventArgs(SelectedTab, previous)
            previous = SelectedTab
            RaiseEvent SelectedTabChanged(Me, a)
            RaiseEvent ActiveTabChanged(Me, a)
        End Sub
        Public Sub PerformAction(action As UltraTabControlAction)
            Dim shown = Tabs.Cast(Of UltraTab).Where(Function(t) t.Visible).ToList()
            If shown.Count = 0 Then Return
            Dim i = shown.IndexOf(SelectedTab)
            Select Case action
                Case UltraTabControlAction.ShowFirstTab, UltraTabControlAction.SelectFirstTab : i = 0
                Case UltraTabControlAction.ShowLastTab, UltraTabControlAction.SelectLastTab : i = shown.Count - 1
                Case UltraTabControlAction.ShowNextTab, UltraTabControlAction.SelectNextTab : i = Math.Min(shown.Count - 1, i + 1)
                Case Else : i = Math.Max(0, i - 1)
            End Select
            SelectedTab = shown(i)
        End Sub
        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New PageCollection(Me)
        End Function
        ''' <summary>Takes the shared controls page aside instead of showing it as a tab; page controls wait for their tab.</summary>
        Private Class PageCollection
            Inherits TabControl.ControlCollection
            Private ReadOnly tc As UltraTabControl
            Public Sub New(owner As UltraTabControl)
                MyBase.New(owner)
                tc = owner
            End Sub
            Public Overrides Sub Add(value As Control)
                If TypeOf value Is UltraTabSharedControlsPage Then
                    tc._shared = CType(value, UltraTabSharedControlsPage)
                    Return
                End If
                If TypeOf value Is UltraTabPageControl AndAlso CType(value, UltraTabPageControl).Tab Is Nothing AndAlso tc.initializing Then Return
                MyBase.Add(value)
            End Sub
        End Class
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            ShowPages()
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinStatusBar
    Public Enum PanelStyle
        [Default]
        Text
        AutoStatusText
        Progress
        [Date]
        Time
        KeyState
        Button
        StateButton
        ControlContainer
        MDIList
        Marquee
        Link
    End Enum
    Public Enum PanelSizingMode
        [Default]
        Fixed
        Automatic
        Spring
        Adjustable
    End Enum

    Public Class ProgressBarInfo
        Friend Owner As UltraStatusPanel
        Private _value As Integer
        Public Property Minimum As Integer = 0
        Public Property Maximum As Integer = 100
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(v As Integer)
                _value = Math.Max(Minimum, Math.Min(Maximum, v))
                Owner?.Sync()
            End Set
        End Property
        Public Property ShowLabel As Boolean = True
    End Class

    ''' <summary>A keyed panel of the status bar: a label, or a progress bar for Progress style.</summary>
    Public Class UltraStatusPanel
        Public Sub New()
            ProgressBarInfo = New ProgressBarInfo With {.Owner = Me}
        End Sub
        Public Sub New(key As String)
            Me.New()
            Me.Key = key
        End Sub
        Public Property Key As String = ""
        Friend label As New ToolStripStatusLabel With {.TextAlign = ContentAlignment.MiddleLeft}
        Friend bar As New ToolStripProgressBar With {.Visible = False}
        Private _style As PanelStyle, _sizing As PanelSizingMode, _visible As Boolean = True, _width As Integer
        Public Property Text As String
            Get
                Return label.Text
            End Get
            Set(value As String)
                label.Text = value
            End Set
        End Property
        Public Property Style As PanelStyle
            Get
                Return _style
            End Get
            Set(value As PanelStyle)
                _style = value : Sync()
            End Set
        End Property
        Public Property SizingMode As PanelSizingMode
            Get
                Return _sizing
            End Get
            Set(value As PanelSizingMode)
                _sizing = value : Sync()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Sync()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Sync()
            End Set
        End Property
        Public Property Enabled As Boolean = True
        Public Property ToolTipText As String
        Public Property Tag As Object
        Public Property Appearance As New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public ReadOnly Property ProgressBarInfo As ProgressBarInfo
        ''' <summary>
        ''' Control is only stored: the panel never adds it to the strip, so a ControlContainer
        ''' panel shows an empty label. The Infragistics panel hosts the control inside the panel.
        ''' </summary>
        Public Property Control As Control
        Friend Sub Sync()
            ' Only Progress gets its own item; every other style (KeyState, Marquee, Link, Button
            ' and so on) is a plain label. MDIList is the exception, and the status bar handles
            ' it. The Infragistics panel gives these styles their own display and behaviour.
            Dim isBar = (_style = PanelStyle.Progress)
            label.Visible = _visible AndAlso Not isBar
            bar.Visible = _visible AndAlso isBar
            bar.Minimum = ProgressBarInfo.Minimum : bar.Maximum = ProgressBarInfo.Maximum : bar.Value = ProgressBarInfo.Value
            label.Spring = (_sizing = PanelSizingMode.Spring)
            If _width > 0 AndAlso _sizing <> PanelSizingMode.Spring Then
                label.AutoSize = False : label.Width = _width : bar.Width = _width
            End If
            ' Date and Time text is written only when Sync runs, which happens on a change of
            ' style, sizing, width, visibility or progress value. A Time panel therefore does not
            ' advance by itself, while the Infragistics panel keeps showing the current date and
            ' time.
            Select Case _style
                Case PanelStyle.Date : label.Text = Date.Today.ToShortDateString()
                Case PanelStyle.Time : label.Text = Date.Now.ToShortTimeString()
            End Select
        End Sub
    End Class

    Public Class UltraStatusPanelsCollection
        Inherits UltraWinToolbars.KeyedList(Of UltraStatusPanel)
        Private ReadOnly owner As UltraStatusBar
        Friend Sub New(owner As UltraStatusBar)
            MyBase.New(Function(p) p.Key, Sub(p)
                                              owner.Items.Add(p.label) : owner.Items.Add(p.bar)
                                              p.Sync()
                                          End Sub)
            Me.owner = owner
        End Sub
        Public Overloads Function Add(key As String) As UltraStatusPanel
            Return Add(key, PanelStyle.Text)
        End Function
        Public Overloads Function Add(key As String, style As PanelStyle) As UltraStatusPanel
            Dim p As New UltraStatusPanel(key) With {.Style = style}
            Add(p)
            Return p
        End Function
        ''' <summary>
        ''' Only ClearItems is overridden. Remove or RemoveAt leaves that panel's label and progress
        ''' bar on the strip, whereas removing a panel from the Infragistics collection takes it off
        ''' the status bar.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : owner.Items.Clear()
        End Sub
    End Class

    ''' <summary>Status bar on StatusStrip with keyed panels.</summary>
    Public Class UltraStatusBar
        Inherits StatusStrip
        Implements ISupportInitialize
        Public Sub New()
            Panels = New UltraStatusPanelsCollection(Me)
        End Sub
        Public ReadOnly Property Panels As UltraStatusPanelsCollection
        Public Property Appearance As New Appearance
        Public Property PanelAppearance As New Appearance
        Public Property ViewStyle As Integer
        Public Property UseAppStyling As Boolean = True
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Property BorderStylePanel As UIElementBorderStyle
        Public Property WrapText As Boolean
        Public Property ResizeStyle As Integer
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        ' An MDIList panel shows one button per MDI child of the form; clicking one activates it.
        Private mdiForm As Form
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            Dim f = FindForm()
            If f Is mdiForm Then Return
            If mdiForm IsNot Nothing Then RemoveHandler mdiForm.MdiChildActivate, AddressOf RebuildMdiList
            mdiForm = f
            If f IsNot Nothing Then AddHandler f.MdiChildActivate, AddressOf RebuildMdiList
        End Sub
        Private Sub RebuildMdiList(sender As Object, e As EventArgs)
            For Each it In Items.OfType(Of ToolStripButton)().Where(Function(b) TypeOf b.Tag Is Form).ToArray()
                Items.Remove(it) : it.Dispose()
            Next
            If mdiForm Is Nothing Then Return
            For Each p As UltraStatusPanel In Panels
                If p.Style <> PanelStyle.MDIList OrElse Not p.Visible Then Continue For
                Dim at = Items.IndexOf(p.label) + 1
                For Each child In mdiForm.MdiChildren
                    Dim c = child
                    Dim b As New ToolStripButton(c.Text) With {.Tag = c, .Checked = (c Is mdiForm.ActiveMdiChild)}
                    AddHandler b.Click, Sub() c.Activate()
                    Items.Insert(at, b) : at += 1
                Next
            Next
        End Sub
    End Class
End Namespace
