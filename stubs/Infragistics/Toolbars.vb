' Stand-in for Infragistics.Win.UltraWinToolbars: a toolbars manager holding tools by key (buttons, state buttons, popup menus,
' combo/text/font/list tools, gallery tools, ...), toolbars, a ribbon with tabs, groups, contextual tab groups, application menu and
' quick access toolbar, and context menus. It shows them plainly: a menu bar with the application menu and one menu per visible
' ribbon tab (groups separated by separators), one tool strip per toolbar, and a context menu strip per SetContextMenuUltra.
' Menus are built when they open, so tools added, hidden or renamed at run time show as they are.
Imports System.IO
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinToolbars
    Public Enum ToolbarStyle
        [Default]
        Office2000
        OfficeXP
        Office2003
        Office2007
        Office2010
        Office2013
        VisualStudio2005
        WindowsVista
        Office
    End Enum
    Public Enum DockedPosition
        Top
        Bottom
        Left
        Right
        Floating
    End Enum
    Public Enum ToolDisplayStyle
        [Default]
        DefaultForToolType
        ImageAndText
        ImageOnlyOnToolbars
        TextOnlyAlways
        TextOnlyInMenus
    End Enum
    Public Enum RibbonToolSize
        [Default]
        ImageOnly
        Normal
        Large
    End Enum
    Public Enum RibbonCustomizationType
        All
        QuickAccessToolbar
        Ribbon
    End Enum
    Public Enum ToolbarEventIds
        ToolClick
        ToolValueChanged
        AfterToolCheckChanged
        BeforeToolDropdown
        AfterToolCloseup
        ComboBoxValueWritten
        SelectionChanged
        BeforeToolEnterEditMode
        BeforeToolExitEditMode
        AfterToolExitEditMode
        ToolKeyDown
        ToolKeyPress
        GalleryToolItemClick
        BeforeRibbonTabSelected
        AfterRibbonTabSelected
        BeforeToolActivate
    End Enum

#Region "Event arguments"
    Public Class ToolEventArgs
        Inherits EventArgs
        Public Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class
    Public Class ToolClickEventArgs
        Inherits ToolEventArgs
        Public Sub New(tool As ToolBase, listToolItem As ListToolItem)
            MyBase.New(tool)
            Me.ListToolItem = listToolItem
        End Sub
        Public ReadOnly Property ListToolItem As ListToolItem
    End Class
    Public Class CancelableToolEventArgs
        Inherits CancelEventArgs
        Public Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class
    Public Class BeforeToolDropdownEventArgs
        Inherits CancelableToolEventArgs
        Public Sub New(tool As ToolBase, sourceControl As Control)
            MyBase.New(tool)
            Me.SourceControl = sourceControl
        End Sub
        Public ReadOnly Property SourceControl As Control
    End Class
    Public Class ToolDropdownEventArgs
        Inherits ToolEventArgs
        Public Sub New(tool As ToolBase)
            MyBase.New(tool)
        End Sub
    End Class
    Public Class BeforeToolEnterEditModeEventArgs
        Inherits CancelableToolEventArgs
        Public Sub New(tool As ToolBase)
            MyBase.New(tool)
        End Sub
    End Class
    Public Class BeforeToolExitEditModeEventArgs
        Inherits CancelableToolEventArgs
        Public Sub New(tool As ToolBase)
            MyBase.New(tool)
        End Sub
        ''' <summary>Set to put back the value the tool had when editing began.</summary>
        Public Property RestoreOriginalValue As Boolean
    End Class
    Public Class ToolKeyEventArgs
        Inherits KeyEventArgs
        Public Sub New(tool As ToolBase, keyData As Keys)
            MyBase.New(keyData)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class
    Public Class ToolKeyPressEventArgs
        Inherits KeyPressEventArgs
        Public Sub New(tool As ToolBase, keyChar As Char)
            MyBase.New(keyChar)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class
    Public Class GalleryToolItemEventArgs
        Inherits EventArgs
        Public Sub New(galleryTool As GalleryToolBase, group As GalleryToolItemGroup, item As GalleryToolItem)
            Me.GalleryTool = galleryTool : Me.Group = group : Me.Item = item
        End Sub
        Public ReadOnly Property GalleryTool As GalleryToolBase
        Public ReadOnly Property Group As GalleryToolItemGroup
        Public ReadOnly Property Item As GalleryToolItem
    End Class
    Public Class RibbonTabEventArgs
        Inherits EventArgs
        Public Sub New(tab As RibbonTab)
            Me.Tab = tab
        End Sub
        Public ReadOnly Property Tab As RibbonTab
    End Class
    Public Class BeforeRibbonTabSelectedEventArgs
        Inherits CancelEventArgs
        Public Sub New(tab As RibbonTab)
            Me.Tab = tab
        End Sub
        Public ReadOnly Property Tab As RibbonTab
    End Class
    Public Class QuickAccessToolbarModifiedEventArgs
        Inherits EventArgs
        Public Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class
#End Region

#Region "Tool properties"
    ''' <summary>Settings shared by every instance of a tool (the root tool in the manager's Tools holds them).</summary>
    Public Class SharedProps
        Friend Tool As ToolBase
        Private _caption As String = "", _enabled As Boolean = True, _visible As Boolean = True, _tip As String
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : Tool?.SyncUI()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Tool?.SyncUI()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Tool?.SyncUI()
            End Set
        End Property
        Public Property ToolTipText As String
            Get
                Return _tip
            End Get
            Set(value As String)
                _tip = value : Tool?.SyncUI()
            End Set
        End Property
        Public Property ToolTipTitle As String
        Public Property StatusText As String
        Public Property Tag As Object
        Public Property Category As String
        Public Property CustomizerCaption As String
        Public Property CustomizerDescription As String
        Public Property DescriptionOnMenu As String
        Public Property Shortcut As Shortcut
        Public Property ShowInCustomizer As Boolean = True
        Public Property DisplayStyle As ToolDisplayStyle
        Public Property Width As Integer
        Public Property MergeOrder As Integer
        Public Property AllowMultipleInstances As Boolean = True
        Public Property AppearancesSmall As New AppearanceHolder
        Public Property AppearancesLarge As New AppearanceHolder
        Public Property Appearance As New Appearance
        Public Property KeyTip As String
    End Class

    ''' <summary>Settings of one placement of a tool.</summary>
    Public Class InstanceProps
        Public Property Tag As Object
        Public Property IsFirstInGroup As Boolean
        Public Property DisplayStyle As ToolDisplayStyle
        Public Property Caption As String
        Public Property Visible As DefaultableBoolean
        Public Property Width As Integer
        Public Property PreferredSizeOnRibbon As RibbonToolSize
        Public Property MinimumSizeOnRibbon As RibbonToolSize
        Public Property MaximumSizeOnRibbon As RibbonToolSize
        Public Property ButtonStyle As Integer
        Public Property AppearancesSmall As New AppearanceHolder
        Public Property AppearancesLarge As New AppearanceHolder
    End Class

    ''' <summary>Something that holds a tools collection and knows its manager.</summary>
    Public Interface IToolsOwner
        ReadOnly Property Manager As UltraToolbarsManager
    End Interface
#End Region

#Region "Tools"
    ''' <summary>Base of every tool. A tool placed in a toolbar, ribbon group or menu is an instance; the tool with the
    ''' same key in the manager's Tools is its root, which holds the shared properties and values.</summary>
    Public Class ToolBase
        Public Sub New()
            Me.New("")
        End Sub
        Public Sub New(key As String)
            Me.Key = key
            SharedPropsInternal = New SharedProps With {.Tool = Me}
        End Sub
        Public Property Key As String
        Friend ParentCollection As ToolsCollection
        Public ReadOnly Property SharedPropsInternal As SharedProps
        Public ReadOnly Property InstanceProps As New InstanceProps
        Public Property ForceApplyResources As String
        Public Property Tag As Object
        Public ReadOnly Property ToolbarsManager As UltraToolbarsManager
            Get
                Return ParentCollection?.Owner?.Manager
            End Get
        End Property
        ''' <summary>The tool of the same key in the manager's Tools (itself when it is that tool or has no manager).</summary>
        Public ReadOnly Property Root As ToolBase
            Get
                Dim m = ToolbarsManager
                If m Is Nothing OrElse ParentCollection Is m.Tools Then Return Me
                Dim r = m.Tools.Find(Key)
                Return If(r, Me)
            End Get
        End Property
        Public ReadOnly Property SharedProps As SharedProps
            Get
                Return Root.SharedPropsInternal
            End Get
        End Property
        Public ReadOnly Property IsRootTool As Boolean
            Get
                Return Root Is Me
            End Get
        End Property
        Public Property EnabledResolved As Boolean
            Get
                Return SharedProps.Enabled
            End Get
            Set(value As Boolean)
                SharedProps.Enabled = value
            End Set
        End Property
        Public ReadOnly Property VisibleResolved As Boolean
            Get
                Return SharedProps.Visible AndAlso InstanceProps.Visible <> DefaultableBoolean.False
            End Get
        End Property
        Public ReadOnly Property CaptionResolved As String
            Get
                Return If(String.IsNullOrEmpty(InstanceProps.Caption), SharedProps.Caption, InstanceProps.Caption)
            End Get
        End Property

        ' ---- showing ----
        Friend ReadOnly uiItems As New List(Of ToolStripItem)
        Friend Overridable Sub SyncUI()
            Dim r = Root
            If r IsNot Me Then r.SyncUI() : Return
            uiItems.RemoveAll(Function(i) i.IsDisposed)
            For Each it In uiItems
                SyncItem(it)
            Next
        End Sub
        Friend Overridable Sub SyncItem(it As ToolStripItem)
            Dim sp = SharedPropsInternal
            If sp.Shortcut <> Shortcut.None AndAlso TypeOf it Is ToolStripMenuItem Then CType(it, ToolStripMenuItem).ShortcutKeyDisplayString = New KeysConverter().ConvertToString(CType(sp.Shortcut, Keys))
            it.Enabled = sp.Enabled
            ' The text is always SharedProps.Caption, so an InstanceProps.Caption set on one
            ' placement is never shown. In Infragistics, the instance caption overrides the shared
            ' one, as CaptionResolved does.
            If Not TypeOf it Is ToolStripControlHost Then it.Text = sp.Caption
            it.ToolTipText = If(sp.ToolTipText, "")
            Dim inst = TryCast(it.Tag, ToolBase)
            it.Available = sp.Visible AndAlso (inst Is Nothing OrElse inst.InstanceProps.Visible <> DefaultableBoolean.False)
        End Sub
        Friend Function SmallImage() As Image
            Dim sp = SharedProps
            Return If(InstanceProps.AppearancesSmall.Appearance.GetImage(), If(sp.AppearancesSmall.Appearance.GetImage(), If(sp.Appearance.GetImage(), sp.AppearancesLarge.Appearance.GetImage())))
        End Function
        ''' <summary>Makes the strip item showing this tool (a menu item in menus, a button on tool strips).</summary>
        Friend Overridable Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripItem), New ToolStripButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText})
            AddHandler it.Click, Sub() ToolbarsManager?.OnToolClick(Me, Nothing)
            Return it
        End Function
        Friend Function MakeItem(inMenu As Boolean) As ToolStripItem
            Dim it = CreateItem(inMenu)
            it.Tag = Me
            Dim img = SmallImage()
            If img IsNot Nothing Then
                it.Image = img
                If Not inMenu AndAlso Not TypeOf it Is ToolStripControlHost AndAlso SharedProps.DisplayStyle <> ToolDisplayStyle.TextOnlyAlways AndAlso InstanceProps.DisplayStyle <> ToolDisplayStyle.TextOnlyAlways Then it.DisplayStyle = ToolStripItemDisplayStyle.Image
            End If
            Dim r = Root
            r.uiItems.Add(it)
            r.SyncItem(it)
            AddHandler it.MouseEnter, Sub() ToolbarsManager?.OnBeforeToolActivate(Me)
            Return it
        End Function
        Public Overrides Function ToString() As String
            Return Key
        End Function
    End Class

    Public Class ButtonTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class LabelTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel
        End Function
    End Class

    ''' <summary>Button with a checked state; tools of one option set check one at a time.</summary>
    Public Class StateButtonTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Public Sub New(key As String, optionSetKey As String)
            MyBase.New(key)
            _optionSetKey = optionSetKey
        End Sub
        Private _checked As Boolean, _optionSetKey As String
        Public Property OptionSetKey As String
            Get
                Return CType(Root, StateButtonTool)._optionSetKey
            End Get
            Set(value As String)
                _optionSetKey = value
            End Set
        End Property
        Public Property MenuDisplayStyle As Integer
        ''' <summary>The option set of the tool (Nothing takes it out of its set).</summary>
        Public Property OptionSet As OptionSet
            Get
                Dim k = OptionSetKey
                Return If(String.IsNullOrEmpty(k), Nothing, If(ToolbarsManager?.OptionSets.Find(k), New OptionSet(k)))
            End Get
            Set(value As OptionSet)
                Dim r = CType(Root, StateButtonTool)
                r._optionSetKey = value?.Key
                If value IsNot Nothing AndAlso ToolbarsManager IsNot Nothing AndAlso Not ToolbarsManager.OptionSets.Exists(value.Key) Then ToolbarsManager.OptionSets.Add(value)
            End Set
        End Property
        Public Property Checked As Boolean
            Get
                Return CType(Root, StateButtonTool)._checked
            End Get
            Set(value As Boolean)
                Dim r = CType(Root, StateButtonTool)
                If r._checked = value Then Return
                r._checked = value
                Dim m = ToolbarsManager
                If value AndAlso m IsNot Nothing AndAlso Not String.IsNullOrEmpty(r._optionSetKey) Then
                    For Each t In m.Tools.OfType(Of StateButtonTool)()
                        If t IsNot r AndAlso t._optionSetKey = r._optionSetKey AndAlso t._checked Then t._checked = False : t.SyncUI()
                    Next
                End If
                r.SyncUI()
                m?.OnToolCheckChanged(Me)
            End Set
        End Property
        Friend Overrides Sub SyncItem(it As ToolStripItem)
            MyBase.SyncItem(it)
            If TypeOf it Is ToolStripMenuItem Then CType(it, ToolStripMenuItem).Checked = _checked
            If TypeOf it Is ToolStripButton Then CType(it, ToolStripButton).Checked = _checked
        End Sub
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripItem), New ToolStripButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText})
            AddHandler it.Click, Sub()
                                     Dim m = ToolbarsManager
                                     Dim os = If(m Is Nothing OrElse String.IsNullOrEmpty(OptionSetKey), Nothing, m.OptionSets.Find(OptionSetKey))
                                     If Checked AndAlso os IsNot Nothing AndAlso Not os.AllowAllUp Then
                                     Else
                                         Checked = Not Checked
                                     End If
                                     m?.OnToolClick(Me, Nothing)
                                 End Sub
            Return it
        End Function
    End Class

    ''' <summary>Popup menu: its tools show in a drop-down built when it opens.</summary>
    Public Class PopupMenuTool
        Inherits ToolBase
        Implements IToolsOwner
        Public Sub New(key As String)
            MyBase.New(key)
            _tools = New ToolsCollection(Me)
        End Sub
        Private ReadOnly _tools As ToolsCollection
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return CType(Root, PopupMenuTool)._tools
            End Get
        End Property
        Public Property DropDownArrowStyle As Integer
        Public Property ShowAsMenu As Boolean
        Public Property Settings As New PopupMenuSettings
        Public ReadOnly Property Manager As UltraToolbarsManager Implements IToolsOwner.Manager
            Get
                Return ToolbarsManager
            End Get
        End Property
        Public Sub ClosePopup()
            For Each it In Root.uiItems.OfType(Of ToolStripDropDownItem)()
                it.HideDropDown()
            Next
        End Sub
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText})
            UltraToolbarsManager.MakeLazyDropDown(it, Function() ToolbarsManager, Me, Sub(items) ToolbarsManager.FillMenu(items, Tools))
            Return it
        End Function
    End Class
    Public Class PopupMenuSettings
        Public Property Appearance As New Appearance
        Public Property SideStripText As String
    End Class

    ''' <summary>Base of tools that are edited in place (combo, text box, font list).</summary>
    Public MustInherit Class EditorToolBase
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Friend _text As String = ""
        Public Overridable Property Text As String
            Get
                Return CType(Root, EditorToolBase)._text
            End Get
            Set(value As String)
                Dim r = CType(Root, EditorToolBase)
                value = If(value, "")
                If r._text = value Then Return
                r._text = value
                r.SyncUI()
                ToolbarsManager?.OnToolValueChanged(Me)
            End Set
        End Property
        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
        Public Property IsInEditMode As Boolean
        Public Property Width As Integer
        Friend syncing As Boolean
        Friend Overrides Sub SyncItem(it As ToolStripItem)
            MyBase.SyncItem(it)
            If TypeOf it Is ToolStripControlHost AndAlso it.Text <> _text Then
                syncing = True : it.Text = _text : syncing = False
            End If
        End Sub
        ''' <summary>Wires the edit-mode, key and value events of a combo or text strip item; returns the commit action.</summary>
        Friend Function WireEditor(host As ToolStripControlHost) As Action
            Dim original As String = Nothing
            Dim beginEdit = Sub()
                                Dim m = ToolbarsManager
                                If m Is Nothing OrElse IsInEditMode Then Return
                                original = Text
                                Dim a As New BeforeToolEnterEditModeEventArgs(Me)
                                m.OnBeforeToolEnterEditMode(a)
                                IsInEditMode = Not a.Cancel
                            End Sub
            Dim commit = Sub()
                             Dim m = ToolbarsManager
                             If m Is Nothing OrElse Not IsInEditMode Then Return
                             Dim r = CType(Root, EditorToolBase)
                             Dim typed = host.Text
                             Dim a As New BeforeToolExitEditModeEventArgs(Me)
                             If typed <> r._text Then
                                 r._text = typed
                                 r.SyncUI()
                                 m.OnToolValueChanged(Me)
                             End If
                             m.OnBeforeToolExitEditMode(a)
                             If a.Cancel Then Return
                             IsInEditMode = False
                             If a.RestoreOriginalValue AndAlso original IsNot Nothing Then r._text = original : r.SyncUI()
                             m.OnAfterToolExitEditMode(Me)
                         End Sub
            Dim keyDown = Sub(s As Object, e As KeyEventArgs)
                              beginEdit()
                              ToolbarsManager?.OnToolKeyDown(New ToolKeyEventArgs(Me, e.KeyData))
                              If e.KeyCode = Keys.Enter Then
                                  commit() : e.Handled = True : e.SuppressKeyPress = True
                              ElseIf e.KeyCode = Keys.Escape AndAlso original IsNot Nothing Then
                                  ' Escape puts back the value the tool had when editing began.
                                  syncing = True : host.Text = original : syncing = False
                                  commit() : e.Handled = True : e.SuppressKeyPress = True
                              End If
                          End Sub
            AddHandler host.Enter, Sub() beginEdit()
            AddHandler host.Leave, Sub() commit()
            AddHandler host.KeyDown, keyDown
            ' In an open menu, Mono's drop-down takes Enter and Escape (and closes) before the box sees them, and a
            ' combo box raises no key events: the menu hands those two keys of its selected box on here first.
            Dim menu As ToolStrip = Nothing
            Dim menuKey As PreviewKeyDownEventHandler = Sub(s, e)
                                                            If host.Selected AndAlso (e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape) Then keyDown(s, New KeyEventArgs(e.KeyData))
                                                        End Sub
            AddHandler host.OwnerChanged, Sub()
                                              If menu IsNot Nothing Then RemoveHandler menu.PreviewKeyDown, menuKey
                                              menu = TryCast(host.Owner, ToolStripDropDown)
                                              If menu IsNot Nothing Then AddHandler menu.PreviewKeyDown, menuKey
                                          End Sub
            AddHandler host.KeyPress, Sub(s, e) ToolbarsManager?.OnToolKeyPress(New ToolKeyPressEventArgs(Me, e.KeyChar))
            Return commit
        End Function
    End Class

    ''' <summary>Text box tool.</summary>
    Public Class TextBoxTool
        Inherits EditorToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        ''' <summary>
        ''' MaxLength is never applied to the ToolStripTextBox, so typing is not limited. The
        ''' Infragistics text box tool stops input at this length.
        ''' </summary>
        Public Property MaxLength As Integer
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim tb As New ToolStripTextBox With {.Text = Text, .Width = If(SharedProps.Width > 0, SharedProps.Width, 80)}
            WireEditor(tb)
            Return tb
        End Function
    End Class

    ''' <summary>Combo box tool with a value list.</summary>
    Public Class ComboBoxTool
        Inherits EditorToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Private ReadOnly _list As New ValueList
        Public ReadOnly Property ValueList As ValueList
            Get
                Return CType(Root, ComboBoxTool)._list
            End Get
        End Property
        Public Property DropDownStyle As DropDownStyle
        Public Property AutoComplete As Boolean
        Public Property SelectedIndex As Integer
            Get
                ' The item whose value is the tool's value (its text here): "0" is not the item of value 0 (an Integer).
                Return ValueList.ValueListItems.Cast(Of ValueListItem).ToList().FindIndex(Function(i) Equals(i.DataValue, Text))
            End Get
            Set(value As Integer)
                If value = SelectedIndex Then Return
                If value >= 0 AndAlso value < ValueList.ValueListItems.Count Then Text = ValueList.ValueListItems(value).DisplayText Else Text = ""
            End Set
        End Property
        Public Property SelectedItem As ValueListItem
            Get
                Dim i = SelectedIndex
                Return If(i < 0, Nothing, ValueList.ValueListItems(i))
            End Get
            Set(value As ValueListItem)
                Text = If(value Is Nothing, "", value.DisplayText)
            End Set
        End Property
        Friend Overridable Function ListTexts() As IEnumerable(Of String)
            Return ValueList.ValueListItems.Select(Function(i) i.DisplayText)
        End Function
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim cb As New ToolStripComboBox With {.Width = If(SharedProps.Width > 0, SharedProps.Width, 100)}
            cb.ComboBox.DropDownStyle = If(DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            ' Filled now too: Mono sizes the list before DropDown refills it.
            cb.Items.AddRange(ListTexts().Cast(Of Object).ToArray())
            cb.Text = Text
            AddHandler cb.DropDown, Sub()
                                        Dim m = ToolbarsManager
                                        Dim a As New BeforeToolDropdownEventArgs(Me, Nothing)
                                        m?.OnBeforeToolDropdown(a)
                                        Dim sel = cb.Text
                                        cb.Items.Clear()
                                        cb.Items.AddRange(ListTexts().Cast(Of Object).ToArray())
                                        cb.Text = sel
                                    End Sub
            AddHandler cb.DropDownClosed, Sub() ToolbarsManager?.OnAfterToolCloseup(Me)
            Dim commit = WireEditor(cb)
            AddHandler cb.SelectedIndexChanged, Sub()
                                                    If syncing OrElse cb.SelectedIndex < 0 Then Return
                                                    ' Picking from the list commits the value (and leaves edit mode).
                                                    If IsInEditMode Then commit() : Return
                                                    Dim t = cb.Items(cb.SelectedIndex).ToString()
                                                    Dim r = CType(Root, EditorToolBase)
                                                    If t = r._text Then Return
                                                    r._text = t
                                                    ToolbarsManager?.OnToolValueChanged(Me)
                                                End Sub
            Return cb
        End Function
    End Class

    ''' <summary>Combo box tool listing the installed font families.</summary>
    Public Class FontListTool
        Inherits ComboBoxTool
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Friend Overrides Function ListTexts() As IEnumerable(Of String)
            Try
                Return FontFamily.Families.Select(Function(f) f.Name).ToArray()
            Catch
                Return New String() {}
            End Try
        End Function
    End Class

    ''' <summary>Button opening the colour dialog; the chosen colour is SelectedColor.</summary>
    Public Class PopupColorPickerTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Private _color As Color = Color.Black
        Public Property SelectedColor As Color
            Get
                Return CType(Root, PopupColorPickerTool)._color
            End Get
            Set(value As Color)
                Dim r = CType(Root, PopupColorPickerTool)
                If r._color = value Then Return
                r._color = value
                ToolbarsManager?.OnToolValueChanged(Me)
            End Set
        End Property
        Public Property Color As Color
            Get
                Return SelectedColor
            End Get
            Set(value As Color)
                SelectedColor = value
            End Set
        End Property
        Public Property DefaultColor As Color = Color.Black
        ''' <summary>
        ''' Clicking opens the standard ColorDialog, and ColorPalette and DefaultColor are never
        ''' read. The Infragistics tool drops down a colour palette instead.
        ''' </summary>
        Public Property ColorPalette As Integer
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripItem), New ToolStripButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText})
            AddHandler it.Click, Sub()
                                     Using dlg As New ColorDialog With {.Color = SelectedColor}
                                         If dlg.ShowDialog() = DialogResult.OK Then SelectedColor = dlg.Color
                                     End Using
                                 End Sub
            Return it
        End Function
    End Class

    ''' <summary>Button dropping down a control.</summary>
    Public Class PopupControlContainerTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Private _control As Control
        Public Property Control As Control
            Get
                Return CType(Root, PopupControlContainerTool)._control
            End Get
            Set(value As Control)
                CType(Root, PopupControlContainerTool)._control = value
            End Set
        End Property
        Private dropDown As ToolStripDropDown
        Public Sub ClosePopup()
            Dim r = CType(Root, PopupControlContainerTool)
            If r.dropDown IsNot Nothing Then r.dropDown.Close()
        End Sub
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripItem), New ToolStripSplitButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText})
            If TypeOf it Is ToolStripSplitButton Then
                Dim sb = CType(it, ToolStripSplitButton)
                AddHandler sb.ButtonClick, Sub() ToolbarsManager?.OnToolClick(Me, Nothing)
                AddHandler sb.DropDownOpening, Sub()
                                                   sb.HideDropDown()
                                                   Show(sb.Owner)
                                               End Sub
                sb.DropDownItems.Add("")
            Else
                AddHandler it.Click, Sub() ToolbarsManager?.OnToolClick(Me, Nothing)
            End If
            Return it
        End Function
        Private Sub Show(owner As Control)
            Dim r = CType(Root, PopupControlContainerTool)
            If r._control Is Nothing Then Return
            Dim m = ToolbarsManager
            Dim a As New BeforeToolDropdownEventArgs(Me, owner)
            m?.OnBeforeToolDropdown(a)
            If a.Cancel Then Return
            r.dropDown = Misc.UltraPopupControlContainer.ShowControl(r._control, Nothing, Sub() m?.OnAfterToolCloseup(Me))
        End Sub
    End Class

    ''' <summary>Hosts a control on a toolbar.</summary>
    Public Class ControlContainerTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Public Property Control As Control
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim c = CType(Root, ControlContainerTool).Control
            If c Is Nothing Then Return New ToolStripLabel
            Return New ToolStripControlHost(c)
        End Function
    End Class

    ''' <summary>Item of a list tool.</summary>
    Public Class ListToolItem
        Public Sub New(key As String, text As String)
            Me.Key = key : Me.Text = text
        End Sub
        Public Property Key As String
        Public Property Text As String
        Public Property Tag As Object
        Public Property Checked As Boolean
        Public Property Appearance As New Appearance
        Friend Owner As ListToolItemsCollection
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class ListToolItemsCollection
        Implements IEnumerable
        Private ReadOnly list As New List(Of ListToolItem)
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As ListToolItem
            Get
                Return list(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As ListToolItem
            Get
                Return list(IndexOf(key))
            End Get
        End Property
        Public Function Add(key As String, text As String) As ListToolItem
            Return Insert(list.Count, key, text)
        End Function
        Public Function Add(key As String) As ListToolItem
            Return Add(key, key)
        End Function
        Public Function Add(key As String, text As String, checked As Boolean) As ListToolItem
            Dim it = Add(key, text)
            it.Checked = checked
            Return it
        End Function
        Public Function Insert(index As Integer, key As String, text As String) As ListToolItem
            Dim it As New ListToolItem(key, text) With {.Owner = Me}
            list.Insert(index, it)
            Return it
        End Function
        Public Function Insert(index As Integer, key As String) As ListToolItem
            Return Insert(index, key, key)
        End Function
        Public Function IndexOf(key As String) As Integer
            Return list.FindIndex(Function(i) i.Key = key)
        End Function
        Public Function IndexOf(item As ListToolItem) As Integer
            Return list.IndexOf(item)
        End Function
        Public Function Exists(key As String) As Boolean
            Return IndexOf(key) >= 0
        End Function
        Public Sub RemoveAt(index As Integer)
            list.RemoveAt(index)
        End Sub
        Public Sub Remove(key As String)
            Dim i = IndexOf(key)
            If i >= 0 Then list.RemoveAt(i)
        End Sub
        Public Sub Clear()
            list.Clear()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

    ''' <summary>A list of items shown in place in its menu; clicking one fires ToolClick with that ListToolItem.</summary>
    Public Class ListTool
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        Private ReadOnly _items As New ListToolItemsCollection
        Public ReadOnly Property ListToolItems As ListToolItemsCollection
            Get
                Return CType(Root, ListTool)._items
            End Get
        End Property
        ''' <summary>
        ''' MoreItemsText and MaxItemsToDisplay are never read: ListItems lists every item. The
        ''' Infragistics list tool shows at most MaxItemsToDisplay items and then a "more" entry
        ''' with this text.
        ''' </summary>
        Public Property MoreItemsText As String
        Public Property MaxItemsToDisplay As Integer = 9
        Public Property DisplayCheckmarks As Boolean
        Public Property DisplayNumbers As Boolean
        Public Property SelectedItem As ListToolItem
        Public Property SelectedItemIndex As Integer = -1
        ''' <summary>Menu items for the list, in place of the tool.</summary>
        Friend Overridable Function ListItems() As IEnumerable(Of ToolStripItem)
            Dim res As New List(Of ToolStripItem)
            Dim n = 0
            For Each li As ListToolItem In ListToolItems
                n += 1
                Dim item = li
                Dim mi As New ToolStripMenuItem(If(DisplayNumbers, "&" & n & " ", "") & li.Text) With {.Checked = li.Checked AndAlso DisplayCheckmarks, .Tag = Me}
                AddHandler mi.Click, Sub()
                                         SelectedItem = item : SelectedItemIndex = item.Index
                                         ToolbarsManager?.OnToolClick(Me, item)
                                     End Sub
                res.Add(mi)
            Next
            Return res
        End Function
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton)
            UltraToolbarsManager.MakeLazyDropDown(it, Function() ToolbarsManager, Me, Sub(items) items.AddRange(ListItems().ToArray()))
            Return it
        End Function
    End Class

    ''' <summary>List of the MDI child windows of the manager's form; clicking one activates it.</summary>
    Public Class MdiWindowListTool
        Inherits ListTool
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
        ''' <summary>
        ''' These Display...Command settings are never read, so the MDI list holds only the child
        ''' windows. The Infragistics tool can also add Cascade, Tile, Arrange Icons, Minimize and
        ''' Close commands.
        ''' </summary>
        Public Property DisplayArrangeIconsCommand As Integer
        Public Property DisplayCascadeCommand As Integer
        Public Property DisplayTileHorizontalCommand As Integer
        Public Property DisplayTileVerticalCommand As Integer
        Public Property DisplayCloseWindowsCommand As Integer
        Public Property DisplayMinimizeCommand As Integer
        Friend Overrides Function ListItems() As IEnumerable(Of ToolStripItem)
            Dim res As New List(Of ToolStripItem)
            Dim f = TryCast(ToolbarsManager?.DockWithinContainer, Form)
            If f Is Nothing Then f = ToolbarsManager?.DockWithinContainer?.FindForm()
            If f Is Nothing OrElse Not f.IsMdiContainer Then Return res
            Dim n = 0
            For Each child In f.MdiChildren
                n += 1
                Dim c = child
                Dim mi As New ToolStripMenuItem("&" & n & " " & c.Text) With {.Checked = (c Is f.ActiveMdiChild), .Tag = Me}
                AddHandler mi.Click, Sub() c.Activate()
                res.Add(mi)
            Next
            Return res
        End Function
    End Class

    ''' <summary>Item of a gallery tool.</summary>
    Public Class GalleryToolItem
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Sub New(key As String, title As String)
            Me.Key = key : Me.Title = title
        End Sub
        Public Property Key As String = ""
        Public Property Title As String
        Public Property Description As String
        Public Property ToolTipText As String
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Settings As New GalleryToolItemSettings
        Public Overrides Function ToString() As String
            Return If(Title, Key)
        End Function
    End Class
    Public Class GalleryToolItemSettings
        Public Property Appearance As New Appearance
        Public Property HotTrackAppearance As New Appearance
    End Class

    ''' <summary>Items of a gallery or of one of its groups (a group holds the keys of gallery items).</summary>
    Public Class GalleryToolItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GalleryToolItem)
        Default Public Overloads ReadOnly Property Item(key As String) As GalleryToolItem
            Get
                Return Me.First(Function(i) i.Key = key)
            End Get
        End Property
        Public Overloads Function Add(key As String) As GalleryToolItem
            Dim it As New GalleryToolItem(key)
            Add(it)
            Return it
        End Function
        Public Overloads Function Add(key As String, title As String) As GalleryToolItem
            Dim it As New GalleryToolItem(key, title)
            Add(it)
            Return it
        End Function
        Public Sub AddRange(items As GalleryToolItem())
            For Each it In items
                Add(it)
            Next
        End Sub
        Public Overloads Function Contains(key As String) As Boolean
            Return Exists(key)
        End Function
        Public Function Exists(key As String) As Boolean
            Return Me.Any(Function(i) i.Key = key)
        End Function
    End Class

    Public Class GalleryToolItemGroup
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Sub New(key As String, items As String())
            Me.Key = key
            ItemKeys.AddRange(items)
        End Sub
        Public Property Key As String = ""
        Public Property Text As String
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        ''' <summary>Keys of gallery items still to be taken from the gallery's Items into this group's Items.</summary>
        Public ReadOnly Property ItemKeys As New List(Of String)
        Friend Gallery As GalleryToolBase
        Private ReadOnly _items As New GalleryToolItemCollection
        Public ReadOnly Property Items As GalleryToolItemCollection
            Get
                If Gallery IsNot Nothing Then
                    For Each k In ItemKeys.ToArray()
                        Dim it = Gallery.Items.FirstOrDefault(Function(i) i.Key = k)
                        If it IsNot Nothing Then _items.Add(it) : ItemKeys.Remove(k)
                    Next
                End If
                Return _items
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return If(Text, Key)
        End Function
    End Class

    Public Class GalleryToolItemGroupsCollection
        Inherits System.Collections.ObjectModel.Collection(Of GalleryToolItemGroup)
        Private ReadOnly gallery As GalleryToolBase
        Friend Sub New(gallery As GalleryToolBase)
            Me.gallery = gallery
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As GalleryToolItemGroup
            Get
                Return Me.First(Function(g) g.Key = key)
            End Get
        End Property
        Public Overloads Function Add(key As String) As GalleryToolItemGroup
            Dim g As New GalleryToolItemGroup(key)
            Add(g)
            Return g
        End Function
        Public Sub AddRange(groups As GalleryToolItemGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
        Public Function Exists(key As String) As Boolean
            Return Me.Any(Function(g) g.Key = key)
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As GalleryToolItemGroup)
            item.Gallery = gallery
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>Gallery: a menu with a sub-menu per group listing its items; clicking one fires GalleryToolItemClick.</summary>
    Public MustInherit Class GalleryToolBase
        Inherits ToolBase
        Public Sub New(key As String)
            MyBase.New(key)
            _groups = New GalleryToolItemGroupsCollection(Me)
        End Sub
        Private ReadOnly _items As New GalleryToolItemCollection
        Private ReadOnly _groups As GalleryToolItemGroupsCollection
        Public ReadOnly Property Items As GalleryToolItemCollection
            Get
                Return CType(Root, GalleryToolBase)._items
            End Get
        End Property
        Public ReadOnly Property Groups As GalleryToolItemGroupsCollection
            Get
                Return CType(Root, GalleryToolBase)._groups
            End Get
        End Property
        Public Property Settings As New GallerySettings
        ''' <summary>
        ''' The group filters are kept but FillGallery never reads them, so every visible group is
        ''' always listed. AllowFiltering has no effect here either, while the Infragistics gallery
        ''' offers the filters to choose from.
        ''' </summary>
        Private ReadOnly _filters As New GalleryToolItemGroupFiltersCollection
        Public ReadOnly Property GroupFilters As GalleryToolItemGroupFiltersCollection
            Get
                Return CType(Root, GalleryToolBase)._filters
            End Get
        End Property
        Public Property MaxPreviewColumns As Integer
        Public Property MaxDropDownColumns As Integer
        Public Property PreferredDropDownColumns As Integer
        Public Property SelectedItem As GalleryToolItem
        Private Function ItemEntry(g As GalleryToolItemGroup, it As GalleryToolItem) As ToolStripItem
            Dim mi As New ToolStripMenuItem(If(it.Title, If(it.ToolTipText, it.Key))) With {.ToolTipText = it.ToolTipText, .Tag = Me}
            Dim img = it.Settings.Appearance.GetImage()
            If img IsNot Nothing Then mi.Image = img
            AddHandler mi.Click, Sub()
                                     SelectedItem = it
                                     ToolbarsManager?.OnGalleryToolItemClick(New GalleryToolItemEventArgs(Me, g, it))
                                 End Sub
            Return mi
        End Function
        Friend Sub FillGallery(target As ToolStripItemCollection)
            Dim grouped As New HashSet(Of String)
            For Each g In Groups
                If Not g.Visible Then Continue For
                Dim sub_ As New ToolStripMenuItem(If(g.Text, g.Key))
                For Each it In g.Items
                    grouped.Add(it.Key)
                    If it.Visible Then sub_.DropDownItems.Add(ItemEntry(g, it))
                Next
                target.Add(sub_)
            Next
            For Each it In Items
                If Not grouped.Contains(it.Key) AndAlso it.Visible Then target.Add(ItemEntry(Nothing, it))
            Next
        End Sub
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText})
            UltraToolbarsManager.MakeLazyDropDown(it, Function() ToolbarsManager, Me, Sub(items) FillGallery(items))
            Return it
        End Function
    End Class
    ''' <summary>A named filter of a gallery: the keys of the groups it shows.</summary>
    Public Class GalleryToolItemGroupFilter
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Property Key As String = ""
        Public Property Text As String
        Public Property Tag As Object
        Public ReadOnly Property GroupKeys As New List(Of String)
        Public Overrides Function ToString() As String
            Return If(Text, Key)
        End Function
    End Class
    Public Class GalleryToolItemGroupFiltersCollection
        Inherits KeyedList(Of GalleryToolItemGroupFilter)
        Public Sub New()
            MyBase.New(Function(f) f.Key, Nothing)
        End Sub
        Public Overloads Function Add(key As String) As GalleryToolItemGroupFilter
            Dim f As New GalleryToolItemGroupFilter(key)
            Add(f)
            Return f
        End Function
    End Class

    Public Class GallerySettings
        Public Property ItemAppearance As New Appearance
        Public Property ItemDisplayStyle As Integer
        Public Property AllowFiltering As Boolean
    End Class
    Public Class PopupGalleryTool
        Inherits GalleryToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class
    Public Class GalleryTool
        Inherits GalleryToolBase
        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class

    ''' <summary>Tools by key. The manager's collection holds the root tools; others hold instances.</summary>
    Public Class ToolsCollection
        Implements IEnumerable
        Friend ReadOnly Owner As IToolsOwner
        Private ReadOnly list As New List(Of ToolBase)
        Friend Sub New(owner As IToolsOwner)
            Me.Owner = owner
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As ToolBase
            Get
                Return list(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As ToolBase
            Get
                Dim t = Find(key)
                If t Is Nothing Then Throw New ArgumentException("No tool with key " & key)
                Return t
            End Get
        End Property
        Friend Function Find(key As String) As ToolBase
            For Each t In list
                If String.Equals(t.Key, key, StringComparison.Ordinal) Then Return t
            Next
            Return Nothing
        End Function
        Public Function Exists(key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function
        Public Function Contains(tool As ToolBase) As Boolean
            Return list.Contains(tool)
        End Function
        Public Function IndexOf(key As String) As Integer
            Return list.FindIndex(Function(t) t.Key = key)
        End Function
        Public Function IndexOf(tool As ToolBase) As Integer
            Return list.IndexOf(tool)
        End Function
        Public Function Add(tool As ToolBase) As Integer
            Insert(list.Count, tool)
            Return list.Count - 1
        End Function
        Public Sub AddRange(tools As ToolBase())
            For Each t In tools
                Insert(list.Count, t)
            Next
        End Sub
        Public Sub Insert(index As Integer, tool As ToolBase)
            tool.ParentCollection = Me
            list.Insert(index, tool)
            Changed()
        End Sub
        ''' <summary>Adds an instance of the manager's tool with this key (the collection must belong to a manager).</summary>
        Public Function AddTool(key As String) As ToolBase
            Return InsertTool(list.Count, key)
        End Function
        Public Function InsertTool(index As Integer, key As String) As ToolBase
            Dim m = Owner?.Manager
            If m Is Nothing Then Throw New InvalidOperationException("AddTool needs the collection to belong to a toolbars manager; add instance tools with Add/AddRange instead.")
            Dim root = m.Tools(key)
            Dim inst = CType(Activator.CreateInstance(root.GetType(), New Object() {key}), ToolBase)
            Insert(index, inst)
            Return inst
        End Function
        Public Sub AddToolRange(keys As String())
            For Each k In keys
                AddTool(k)
            Next
        End Sub
        Public Sub Remove(tool As ToolBase)
            If list.Remove(tool) Then tool.ParentCollection = Nothing : Changed()
        End Sub
        ''' <summary>Strips shown at all times are rebuilt; menus are built when they open and need nothing.</summary>
        Private Sub Changed()
            If TypeOf Owner Is UltraToolbarsManager OrElse TypeOf Owner Is UltraToolbar OrElse TypeOf Owner Is QuickAccessToolbar Then Owner.Manager?.ToolsChanged()
        End Sub
        Public Sub RemoveAt(index As Integer)
            Remove(list(index))
        End Sub
        Public Sub Clear()
            list.Clear() : Changed()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
        Public Function OfType(Of T)() As IEnumerable(Of T)
            Return list.OfType(Of T)()
        End Function
    End Class
#End Region

#Region "Toolbars, option sets, ribbon"
    Public Class OptionSet
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Property Key As String
        Public Property AllowAllUp As Boolean = True
    End Class
    Public Class OptionSetCollection
        Inherits List(Of OptionSet)
        Public Function Find(key As String) As OptionSet
            Return Me.FirstOrDefault(Function(o) o.Key = key)
        End Function
        Public Overloads Function Exists(key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function
        Default Public Overloads ReadOnly Property Item(key As String) As OptionSet
            Get
                Return Find(key)
            End Get
        End Property
    End Class

    Public Class ToolbarSettings
        Public Property AllowCustomize As DefaultableBoolean
        Public Property AllowHiding As DefaultableBoolean
        Public Property AllowFloating As DefaultableBoolean
        Public Property AllowDockTop As DefaultableBoolean
        Public Property AllowDockBottom As DefaultableBoolean
        Public Property AllowDockLeft As DefaultableBoolean
        Public Property AllowDockRight As DefaultableBoolean
        Public Property ShowToolTips As DefaultableBoolean
        Public Property UseLargeImages As DefaultableBoolean
        Public Property FillEntireRow As DefaultableBoolean
        Public Property GrabHandleStyle As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property Appearance As New Appearance
        Public Property DockedAppearance As New Appearance
        Public Property ToolAppearance As New Appearance
        Public Property BorderStyleDocked As UIElementBorderStyle
    End Class

    ''' <summary>A toolbar, shown as a tool strip in its docked position.</summary>
    Public Class UltraToolbar
        Implements IToolsOwner
        Public Sub New()
            Me.New("")
        End Sub
        Public Sub New(key As String)
            Me.Key = key
            Tools = New ToolsCollection(Me)
        End Sub
        Public Property Key As String
        Public Property Text As String = ""
        Friend Owner As UltraToolbarsManager
        Friend strip As ToolStrip
        Public ReadOnly Property Tools As ToolsCollection
        Public ReadOnly Property NonInheritedTools As ToolsCollection
            Get
                Return Tools
            End Get
        End Property
        Public ReadOnly Property Manager As UltraToolbarsManager Implements IToolsOwner.Manager
            Get
                Return Owner
            End Get
        End Property
        Public ReadOnly Property ToolbarsManager As UltraToolbarsManager
            Get
                Return Owner
            End Get
        End Property
        Private _visible As Boolean = True
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If strip IsNot Nothing Then strip.Visible = value : Owner?.FitAreas()
            End Set
        End Property
        Public Property DockedPosition As DockedPosition = DockedPosition.Top
        Public Property DockedColumn As Integer
        Public Property DockedRow As Integer
        Public Property FloatingLocation As Point
        Public Property FloatingSize As Size
        Public Property IsMainMenuBar As Boolean
        Public Property ShowInToolbarList As Boolean = True
        Public Property Settings As New ToolbarSettings
        Public Property Tag As Object
        Public ReadOnly Property Height As Integer
            Get
                Return If(strip Is Nothing OrElse Not strip.Visible, If(strip Is Nothing, 25, 0), strip.Height)
            End Get
        End Property
        Public ReadOnly Property Width As Integer
            Get
                Return If(strip Is Nothing, 0, strip.Width)
            End Get
        End Property
    End Class

    Public Class UltraToolbarsCollection
        Inherits KeyedList(Of UltraToolbar)
        Private ReadOnly owner As UltraToolbarsManager
        Friend Sub New(owner As UltraToolbarsManager)
            MyBase.New(Function(t) t.Key, Sub(t)
                                             t.Owner = owner : owner.ToolsChanged()
                                         End Sub)
            Me.owner = owner
        End Sub
        Public Function AddToolbar(key As String) As UltraToolbar
            Dim t As New UltraToolbar(key)
            Add(t)
            Return t
        End Function
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : owner.ToolsChanged()
        End Sub
    End Class

    ''' <summary>A group of a ribbon tab: its tools show as one section of the tab's menu.</summary>
    Public Class RibbonGroup
        Implements IToolsOwner
        Public Sub New()
            Me.New("")
        End Sub
        Public Sub New(key As String)
            Me.Key = key
            Tools = New ToolsCollection(Me)
        End Sub
        Public Sub New(key As String, caption As String)
            Me.New(key)
            Me.Caption = caption
        End Sub
        Public Property Key As String
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property ForceApplyResources As String
        Public Property LayoutDirection As Integer
        Public Property PreferredToolSize As RibbonToolSize
        Public Property Settings As New RibbonGroupSettings
        Public Property KeyTip As String
        Public ReadOnly Property Tools As ToolsCollection
        Friend Tab As RibbonTab
        Public ReadOnly Property Manager As UltraToolbarsManager Implements IToolsOwner.Manager
            Get
                Return Tab?.Ribbon?.Manager
            End Get
        End Property
    End Class
    Public Class RibbonGroupSettings
        Public Property Appearance As New Appearance
        Public Property CanCollapse As DefaultableBoolean
        Public Property ShowCaption As DefaultableBoolean
    End Class

    Public Class KeyedList(Of T As Class)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Private ReadOnly keyOf As Func(Of T, String)
        Private ReadOnly added As Action(Of T)
        Friend Sub New(keyOf As Func(Of T, String), added As Action(Of T))
            Me.keyOf = keyOf : Me.added = added
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As T
            Get
                Dim x = Me.FirstOrDefault(Function(i) keyOf(i) = key)
                If x Is Nothing Then Throw New ArgumentException("No item with key " & key)
                Return x
            End Get
        End Property
        Public Function Exists(key As String) As Boolean
            Return Me.Any(Function(i) keyOf(i) = key)
        End Function
        Public Overloads Function IndexOf(key As String) As Integer
            For i = 0 To Count - 1
                If keyOf(Me(i)) = key Then Return i
            Next
            Return -1
        End Function
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            added?.Invoke(item)
        End Sub
    End Class

    Public Class RibbonGroupCollection
        Inherits KeyedList(Of RibbonGroup)
        Friend Sub New(tab As RibbonTab)
            MyBase.New(Function(g) g.Key, Sub(g) g.Tab = tab)
        End Sub
        Public Overloads Function Add(key As String) As RibbonGroup
            Dim g As New RibbonGroup(key)
            Add(g)
            Return g
        End Function
        Public Overloads Function Add(key As String, caption As String) As RibbonGroup
            Dim g As New RibbonGroup(key, caption)
            Add(g)
            Return g
        End Function
    End Class

    ''' <summary>A ribbon tab: shown as one menu of the menu bar.</summary>
    Public Class RibbonTab
        Public Sub New()
            Me.New("")
        End Sub
        Public Sub New(key As String)
            Me.Key = key
            Groups = New RibbonGroupCollection(Me)
        End Sub
        Public Sub New(key As String, caption As String)
            Me.New(key)
            Me.Caption = caption
        End Sub
        Public Property Key As String
        Private _caption As String = "", _visible As Boolean = True
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                If menu IsNot Nothing Then menu.Text = value
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Ribbon?.SyncTabs()
            End Set
        End Property
        Public Property Tag As Object
        Public Property ForceApplyResources As String
        Public Property KeyTip As String
        Public ReadOnly Property Groups As RibbonGroupCollection
        Friend Ribbon As Ribbon
        Friend menu As ToolStripMenuItem
        Private _ctg As ContextualTabGroup
        Public Property ContextualTabGroup As ContextualTabGroup
            Get
                Return _ctg
            End Get
            Set(value As ContextualTabGroup)
                _ctg = value
                If value IsNot Nothing AndAlso Not value.Tabs.Contains(Me) Then value.Tabs.Add(Me)
            End Set
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Ribbon Is Nothing, -1, Ribbon.Tabs.IndexOf(Me))
            End Get
        End Property
        ''' <summary>Shown when visible and, for a contextual tab, when its group is visible.</summary>
        Public ReadOnly Property VisibleResolved As Boolean
            Get
                Dim g = If(_ctg, Ribbon?.ContextualTabGroups.FirstOrDefault(Function(x) x.Tabs.Contains(Me)))
                Return _visible AndAlso (g Is Nothing OrElse g.Visible)
            End Get
        End Property
        ''' <summary>Key of the contextual tab group the tab belongs to.</summary>
        Public Property ContextualTabGroupKey As String
            Get
                Return If(ContextualTabGroup?.Key, "")
            End Get
            Set(value As String)
                If Ribbon IsNot Nothing AndAlso Ribbon.ContextualTabGroups.Exists(value) Then ContextualTabGroup = Ribbon.ContextualTabGroups(value)
            End Set
        End Property
    End Class

    Public Class RibbonTabCollection
        Inherits KeyedList(Of RibbonTab)
        Friend Sub New(ribbon As Ribbon)
            MyBase.New(Function(t) t.Key, Sub(t)
                                              t.Ribbon = ribbon
                                              ribbon.Manager?.ToolsChanged()
                                          End Sub)
        End Sub
        Public Overloads Function Add(key As String) As RibbonTab
            Dim t As New RibbonTab(key)
            Add(t)
            Return t
        End Function
        Public Overloads Function Add(key As String, caption As String) As RibbonTab
            Dim t As New RibbonTab(key, caption)
            Add(t)
            Return t
        End Function
    End Class

    ''' <summary>A set of tabs shown only while the group is visible.</summary>
    Public Class ContextualTabGroup
        Public Sub New()
            Me.New("")
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Sub New(key As String, caption As String)
            Me.Key = key : Me.Caption = caption
        End Sub
        Public Property Key As String
        Public Property Caption As String = ""
        Public Property Tag As Object
        Public Property ForceApplyResources As String
        Public Property BaseColor As Integer
        Friend Ribbon As Ribbon
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Private _visible As Boolean = True
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Ribbon?.SyncTabs()
            End Set
        End Property
    End Class
    Public Class ContextualTabGroupCollection
        Inherits KeyedList(Of ContextualTabGroup)
        Friend Sub New(ribbon As Ribbon)
            MyBase.New(Function(g) g.Key, Sub(g) g.Ribbon = ribbon)
        End Sub
        Public Overloads Function Add(key As String) As ContextualTabGroup
            Dim g As New ContextualTabGroup(key)
            Add(g)
            Return g
        End Function
        Public Overloads Function Add(key As String, caption As String) As ContextualTabGroup
            Dim g As New ContextualTabGroup(key, caption)
            Add(g)
            Return g
        End Function
    End Class

    ''' <summary>A plain holder of tools (application menu areas, quick access toolbar, footer toolbar).</summary>
    Public Class ToolArea
        Implements IToolsOwner
        Friend Ribbon As Ribbon
        Friend Sub New(ribbon As Ribbon)
            Me.Ribbon = ribbon
            Tools = New ToolsCollection(Me)
        End Sub
        Public ReadOnly Property Tools As ToolsCollection
        Public Property Visible As Boolean = True
        Public Property Settings As New ToolbarSettings
        Public ReadOnly Property Manager As UltraToolbarsManager Implements IToolsOwner.Manager
            Get
                Return Ribbon?.Manager
            End Get
        End Property
    End Class

    Public Class ApplicationMenu
        Friend Sub New(ribbon As Ribbon)
            ToolAreaLeft = New ToolArea(ribbon) : ToolAreaRight = New ToolArea(ribbon) : FooterToolbar = New ToolArea(ribbon)
        End Sub
        Public ReadOnly Property ToolAreaLeft As ToolArea
        Public ReadOnly Property ToolAreaRight As ToolArea
        Public ReadOnly Property FooterToolbar As ToolArea
        Public Property Caption As String = "File"
        Public Property Appearance As New Appearance
        Public Property ToolAreaRightWidth As Integer
    End Class

    Public Class QuickAccessToolbar
        Inherits ToolArea
        Friend Sub New(ribbon As Ribbon)
            MyBase.New(ribbon)
        End Sub
        Public Property Position As Integer
    End Class

    ''' <summary>The ribbon: tabs with groups, contextual tab groups, application menu and quick access toolbar.</summary>
    Public Class Ribbon
        Friend Manager As UltraToolbarsManager
        Friend Sub New(manager As UltraToolbarsManager)
            Me.Manager = manager
            Tabs = New RibbonTabCollection(Me)
            ContextualTabGroups = New ContextualTabGroupCollection(Me)
            ApplicationMenu = New ApplicationMenu(Me)
            QuickAccessToolbar = New QuickAccessToolbar(Me)
        End Sub
        Public ReadOnly Property Tabs As RibbonTabCollection
        Public ReadOnly Property ContextualTabGroups As ContextualTabGroupCollection
        Public ReadOnly Property ApplicationMenu As ApplicationMenu
        Public ReadOnly Property QuickAccessToolbar As QuickAccessToolbar
        Public ReadOnly Property NonInheritedRibbonTabs As RibbonTabCollection
            Get
                Return Tabs
            End Get
        End Property
        Private _visible As Boolean
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Manager?.ToolsChanged()
            End Set
        End Property
        Public Property Caption As String
        Public Property FileMenuStyle As Integer
        Public Property FileMenuButtonCaption As String
        ''' <summary>
        ''' IsMinimized is stored and saved by SaveAsBinary but changes nothing on screen.
        ''' Minimizing the Infragistics ribbon collapses it to its tab headers.
        ''' </summary>
        Public Property IsMinimized As Boolean
        Public Property GroupSettings As New RibbonGroupSettings
        Public Property TabSettings As New ToolbarSettings
        Public Property ApplicationMenuButtonImage As Image
        Private _selected As RibbonTab
        Public Property SelectedTab As RibbonTab
            Get
                If _selected Is Nothing OrElse Not _selected.VisibleResolved Then Return If(Tabs.FirstOrDefault(Function(t) t.VisibleResolved), _selected)
                Return _selected
            End Get
            Set(value As RibbonTab)
                If value Is _selected Then Return
                Dim a As New BeforeRibbonTabSelectedEventArgs(value)
                Manager?.OnBeforeRibbonTabSelected(a)
                If a.Cancel Then Return
                _selected = value
                Manager?.OnAfterRibbonTabSelected(New RibbonTabEventArgs(value))
            End Set
        End Property
        ''' <summary>Plain customization dialog: a check list of the tabs to show.</summary>
        Public Sub ShowRibbonCustomizationDialog(type As RibbonCustomizationType)
            Using f As New Form With {.Text = "Customize", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(280, 320), .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim list As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
                Dim shown = Tabs.Where(Function(t) t.ContextualTabGroup Is Nothing).ToList()
                For Each t In shown
                    list.Items.Add(If(String.IsNullOrEmpty(t.Caption), t.Key, t.Caption), t.Visible)
                Next
                Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                f.Controls.Add(list) : f.Controls.Add(ok) : f.AcceptButton = ok
                If f.ShowDialog() = DialogResult.OK Then
                    For i = 0 To shown.Count - 1
                        shown(i).Visible = list.GetItemChecked(i)
                    Next
                End If
            End Using
            Manager?.ShowCustomizeDialog()
        End Sub
        Friend Sub SyncTabs()
            For Each t In Tabs
                If t.menu IsNot Nothing Then t.menu.Available = t.VisibleResolved
            Next
        End Sub
    End Class
#End Region

#Region "Manager"
    ''' <summary>Switches events of the manager on and off.</summary>
    Public Class EventManager
        Private ReadOnly disabled As New HashSet(Of ToolbarEventIds)
        Public Property AllEventsEnabled As Boolean = True
        Public Sub SetEnabled(id As ToolbarEventIds, enabled As Boolean)
            If enabled Then disabled.Remove(id) Else disabled.Add(id)
        End Sub
        Public Function IsEnabled(id As ToolbarEventIds) As Boolean
            Return AllEventsEnabled AndAlso Not disabled.Contains(id)
        End Function
    End Class

    ''' <summary>Area of the form where the manager's menu bar and tool strips sit.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Panel
        Private _pos As DockedPosition, _manager As UltraToolbarsManager
        Public Property DockedPosition As DockedPosition
            Get
                Return _pos
            End Get
            Set(value As DockedPosition)
                _pos = value
                Dock = If(value = DockedPosition.Bottom, DockStyle.Bottom, If(value = DockedPosition.Left, DockStyle.Left, If(value = DockedPosition.Right, DockStyle.Right, DockStyle.Top)))
            End Set
        End Property
        Public Property ToolbarsManager As UltraToolbarsManager
            Get
                Return _manager
            End Get
            Set(value As UltraToolbarsManager)
                _manager = value
                value?.RegisterArea(Me)
            End Set
        End Property
        Public Property InitialResizeAreaExtent As Integer
        Public Sub New()
            DockedPosition = DockedPosition.Top
            ' Empty until its strips are shown (FitAreas), so that the pane's other controls keep their room meanwhile.
            Size = Size.Empty
        End Sub
    End Class

    ''' <summary>Toolbars manager: tools by key, toolbars, ribbon, context menus, events and layout persistence.</summary>
    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize, IToolsOwner
        Public Sub New()
            Tools = New ToolsCollection(Me)
            Toolbars = New UltraToolbarsCollection(Me)
            Ribbon = New Ribbon(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Tools As ToolsCollection
        Public ReadOnly Property Toolbars As UltraToolbarsCollection
        Public ReadOnly Property Ribbon As Ribbon
        Public ReadOnly Property OptionSets As New OptionSetCollection
        Public ReadOnly Property EventManager As New EventManager
        Public ReadOnly Property Manager As UltraToolbarsManager Implements IToolsOwner.Manager
            Get
                Return Me
            End Get
        End Property
        Public Property DesignerFlags As Integer
        Private _container As Control
        Public Property DockWithinContainer As Control
            Get
                Return _container
            End Get
            Set(value As Control)
                _container = value : ToolsChanged()
            End Set
        End Property
        Public Property DockWithinContainerBaseType As Type
        Public Property Office2007UICompatibility As Boolean
        Public Property ShowFullMenusDelay As Integer
        ''' <summary>
        ''' Style, the appearances, the image lists and sizes, and the toolbar and menu settings are
        ''' stored but not applied. Strips draw with the WinForms renderer, whereas the Infragistics
        ''' manager paints its tools according to them.
        ''' </summary>
        Public Property Style As ToolbarStyle
        Public Property MdiMergeable As Boolean
        Public Property ShowQuickCustomizeButton As Boolean
        Public Property ShowShortcutsInToolTips As Boolean
        Public Property ShowToolTips As Boolean = True
        Public Property AlwaysShowMenusExpanded As DefaultableBoolean
        Public Property MenuAnimationStyle As Integer
        Public Property ImageListSmall As ImageList
        Public Property ImageListLarge As ImageList
        Public Property ImageSizeSmall As Size
        Public Property ImageSizeLarge As Size
        Public Property ToolbarSettings As New ToolbarSettings
        Public Property MenuSettings As New ToolbarSettings
        Public Property Appearance As New Appearance
        Public Property UseAppStyling As Boolean = True
        Public Property IsGlassSupported As Boolean
        Public Property UseLargeImagesOnMenu As Boolean
        Public Property LockToolbars As Boolean
        Public Property RuntimeCustomizationOptions As Integer
        Public Property AllowReplacingFormTitleBar As Boolean

#Region "Events"
        Public Event ToolClick As EventHandler(Of ToolClickEventArgs)
        Public Event ToolValueChanged As EventHandler(Of ToolEventArgs)
        Public Event AfterToolCheckChanged As EventHandler(Of ToolEventArgs)
        Public Event BeforeToolDropdown As EventHandler(Of BeforeToolDropdownEventArgs)
        Public Event AfterToolCloseup As EventHandler(Of ToolDropdownEventArgs)
        Public Event BeforeToolEnterEditMode As EventHandler(Of BeforeToolEnterEditModeEventArgs)
        Public Event BeforeToolExitEditMode As EventHandler(Of BeforeToolExitEditModeEventArgs)
        Public Event AfterToolExitEditMode As EventHandler(Of ToolEventArgs)
        Public Event ToolKeyDown As EventHandler(Of ToolKeyEventArgs)
        Public Event ToolKeyPress As EventHandler(Of ToolKeyPressEventArgs)
        Public Event GalleryToolItemClick As EventHandler(Of GalleryToolItemEventArgs)
        Public Event BeforeRibbonTabSelected As EventHandler(Of BeforeRibbonTabSelectedEventArgs)
        Public Event AfterRibbonTabSelected As EventHandler(Of RibbonTabEventArgs)
        Public Event QuickAccessToolbarModified As EventHandler(Of QuickAccessToolbarModifiedEventArgs)
        Public Event BeforeToolActivate As EventHandler(Of CancelableToolEventArgs)
        Public Event BeforeApplicationMenuDropDown As CancelEventHandler
        Public Event AfterApplicationMenuCloseup As EventHandler
        Public Event AfterCustomizeDialogClosed As EventHandler

        Friend Sub OnToolClick(tool As ToolBase, item As ListToolItem)
            If Not tool.SharedProps.Enabled Then Return
            If EventManager.IsEnabled(ToolbarEventIds.ToolClick) Then RaiseEvent ToolClick(Me, New ToolClickEventArgs(tool, item))
        End Sub
        Friend Sub OnToolValueChanged(tool As ToolBase)
            If EventManager.IsEnabled(ToolbarEventIds.ToolValueChanged) Then RaiseEvent ToolValueChanged(Me, New ToolEventArgs(tool))
        End Sub
        Friend Sub OnToolCheckChanged(tool As ToolBase)
            If EventManager.IsEnabled(ToolbarEventIds.AfterToolCheckChanged) Then RaiseEvent AfterToolCheckChanged(Me, New ToolEventArgs(tool))
        End Sub
        Friend Sub OnBeforeToolDropdown(e As BeforeToolDropdownEventArgs)
            If EventManager.IsEnabled(ToolbarEventIds.BeforeToolDropdown) Then RaiseEvent BeforeToolDropdown(Me, e)
        End Sub
        Friend Sub OnAfterToolCloseup(tool As ToolBase)
            If EventManager.IsEnabled(ToolbarEventIds.AfterToolCloseup) Then RaiseEvent AfterToolCloseup(Me, New ToolDropdownEventArgs(tool))
        End Sub
        Friend Sub OnBeforeToolEnterEditMode(e As BeforeToolEnterEditModeEventArgs)
            If EventManager.IsEnabled(ToolbarEventIds.BeforeToolEnterEditMode) Then RaiseEvent BeforeToolEnterEditMode(Me, e)
        End Sub
        Friend Sub OnBeforeToolExitEditMode(e As BeforeToolExitEditModeEventArgs)
            If EventManager.IsEnabled(ToolbarEventIds.BeforeToolExitEditMode) Then RaiseEvent BeforeToolExitEditMode(Me, e)
        End Sub
        Friend Sub OnAfterToolExitEditMode(tool As ToolBase)
            If EventManager.IsEnabled(ToolbarEventIds.AfterToolExitEditMode) Then RaiseEvent AfterToolExitEditMode(Me, New ToolEventArgs(tool))
        End Sub
        Friend Sub OnToolKeyDown(e As ToolKeyEventArgs)
            If EventManager.IsEnabled(ToolbarEventIds.ToolKeyDown) Then RaiseEvent ToolKeyDown(Me, e)
        End Sub
        Friend Sub OnToolKeyPress(e As ToolKeyPressEventArgs)
            If EventManager.IsEnabled(ToolbarEventIds.ToolKeyPress) Then RaiseEvent ToolKeyPress(Me, e)
        End Sub
        Friend Sub OnGalleryToolItemClick(e As GalleryToolItemEventArgs)
            If EventManager.IsEnabled(ToolbarEventIds.GalleryToolItemClick) Then RaiseEvent GalleryToolItemClick(Me, e)
        End Sub
        Friend Sub OnBeforeRibbonTabSelected(e As BeforeRibbonTabSelectedEventArgs)
            If EventManager.IsEnabled(ToolbarEventIds.BeforeRibbonTabSelected) Then RaiseEvent BeforeRibbonTabSelected(Me, e)
        End Sub
        Friend Sub OnAfterRibbonTabSelected(e As RibbonTabEventArgs)
            If EventManager.IsEnabled(ToolbarEventIds.AfterRibbonTabSelected) Then RaiseEvent AfterRibbonTabSelected(Me, e)
        End Sub
        Friend Function OnBeforeToolActivate(tool As ToolBase) As Boolean
            Dim a As New CancelableToolEventArgs(tool)
            If EventManager.IsEnabled(ToolbarEventIds.BeforeToolActivate) Then RaiseEvent BeforeToolActivate(Me, a)
            Return Not a.Cancel
        End Function
#End Region

#Region "Showing"
        Private ReadOnly areas As New List(Of UltraToolbarsDockArea)
        Friend Sub RegisterArea(a As UltraToolbarsDockArea)
            If Not areas.Contains(a) Then areas.Add(a)
            ToolsChanged()
        End Sub
        Private initializing As Boolean
        Private menuBar As MenuStrip
        Private ownPanel As Panel
        Private renderPending As Boolean
        ''' <summary>Rebuilds the shown strips once the current changes are done.</summary>
        Friend Sub ToolsChanged()
            If initializing OrElse renderPending Then Return
            Dim host = HostFor(DockedPosition.Top)
            If host Is Nothing Then Return
            renderPending = True
            If host.IsHandleCreated Then
                host.BeginInvoke(New Action(AddressOf Render))
            Else
                AddHandler host.HandleCreated, AddressOf HostHandleCreated
            End If
        End Sub
        Private Sub HostHandleCreated(sender As Object, e As EventArgs)
            RemoveHandler CType(sender, Control).HandleCreated, AddressOf HostHandleCreated
            If renderPending Then Render()
        End Sub
        Private Function HostFor(pos As DockedPosition) As Control
            Dim a = areas.FirstOrDefault(Function(x) x.DockedPosition = pos AndAlso Not x.IsDisposed)
            If a IsNot Nothing Then Return a
            If pos <> DockedPosition.Top Then Return Nothing
            If _container Is Nothing Then Return Nothing
            If ownPanel Is Nothing OrElse ownPanel.IsDisposed Then
                ownPanel = New Panel With {.Dock = DockStyle.Top, .Height = 0}
                _container.Controls.Add(ownPanel)
            End If
            Return ownPanel
        End Function
        ''' <summary>Builds the menu bar (application menu, ribbon tabs) and the tool strips of the toolbars.</summary>
        Public Sub Render()
            renderPending = False
            For Each a In AllAreas()
                For Each c In a.Controls.OfType(Of ToolStrip)().ToArray()
                    a.Controls.Remove(c) : c.Dispose()
                Next
            Next
            menuBar = Nothing
            For Each tb In Toolbars
                CType(tb, UltraToolbar).strip = Nothing
            Next
            Dim top = HostFor(DockedPosition.Top)
            If top Is Nothing Then Return
            ' Tool strips: added first so the menu bar (added last) docks above them.
            For Each tb As UltraToolbar In Toolbars.Cast(Of UltraToolbar).OrderByDescending(Function(t) t.DockedRow)
                ' A toolbar whose DockedPosition has no matching dock area (Floating included)
                ' goes on the top host, and FloatingLocation and FloatingSize are never read. An
                ' Infragistics toolbar set to Floating shows in its own floating window.
                Dim host = If(HostFor(tb.DockedPosition), top)
                Dim strip As ToolStrip
                If tb.IsMainMenuBar Then
                    strip = New MenuStrip
                    FillMenu(strip.Items, tb.Tools)
                Else
                    ' The grip is hidden and the Allow... settings are never read, so users cannot
                    ' drag, dock elsewhere or float these strips as they can with Infragistics
                    ' toolbars.
                    strip = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
                    FillStrip(strip.Items, tb.Tools)
                End If
                strip.Visible = tb.Visible
                If host Is top OrElse tb.DockedPosition = DockedPosition.Top OrElse tb.DockedPosition = DockedPosition.Bottom Then
                    strip.Dock = If(tb.DockedPosition = DockedPosition.Bottom AndAlso host IsNot top, DockStyle.Bottom, DockStyle.Top)
                Else
                    strip.Dock = DockStyle.Fill : strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                End If
                tb.strip = strip
                strip.Tag = tb
                host.Controls.Add(strip)
            Next
            ' The menu bar is built whenever any ribbon tab or left application menu tool exists,
            ' even with Ribbon.Visible off. The Infragistics ribbon is not shown at all while
            ' Visible is False.
            If Ribbon.Visible OrElse Ribbon.Tabs.Count > 0 OrElse Ribbon.ApplicationMenu.ToolAreaLeft.Tools.Count > 0 Then
                menuBar = New MenuStrip With {.Dock = DockStyle.Top}
                Dim am = Ribbon.ApplicationMenu
                If am.ToolAreaLeft.Tools.Count + am.ToolAreaRight.Tools.Count + am.FooterToolbar.Tools.Count > 0 Then
                    Dim fileMenu As New ToolStripMenuItem(If(Ribbon.FileMenuButtonCaption, am.Caption))
                    AddHandler fileMenu.DropDownOpening, Sub()
                                                             Dim c As New CancelEventArgs
                                                             RaiseEvent BeforeApplicationMenuDropDown(Me, c)
                                                             fileMenu.DropDownItems.Clear()
                                                             If c.Cancel Then Return
                                                             FillMenu(fileMenu.DropDownItems, am.ToolAreaLeft.Tools)
                                                             If am.ToolAreaRight.Tools.Count > 0 Then fileMenu.DropDownItems.Add(New ToolStripSeparator) : FillMenu(fileMenu.DropDownItems, am.ToolAreaRight.Tools)
                                                             If am.FooterToolbar.Tools.Count > 0 Then fileMenu.DropDownItems.Add(New ToolStripSeparator) : FillMenu(fileMenu.DropDownItems, am.FooterToolbar.Tools)
                                                         End Sub
                    AddHandler fileMenu.DropDownClosed, Sub() RaiseEvent AfterApplicationMenuCloseup(Me, EventArgs.Empty)
                    fileMenu.DropDownItems.Add("")
                    menuBar.Items.Add(fileMenu)
                End If
                For Each rtab In Ribbon.Tabs
                    Dim t = rtab
                    Dim mi As New ToolStripMenuItem(If(String.IsNullOrEmpty(t.Caption), t.Key, t.Caption))
                    AddHandler mi.DropDownOpening, Sub()
                                                       Ribbon.SelectedTab = t
                                                       mi.DropDownItems.Clear()
                                                       Dim first = True
                                                       For Each g In t.Groups
                                                           If Not g.Visible OrElse g.Tools.Count = 0 Then Continue For
                                                           If Not first Then mi.DropDownItems.Add(New ToolStripSeparator)
                                                           first = False
                                                           If Not String.IsNullOrEmpty(g.Caption) Then mi.DropDownItems.Add(New ToolStripLabel(g.Caption) With {.Font = New Font(menuBar.Font, FontStyle.Bold), .ForeColor = SystemColors.GrayText})
                                                           FillMenu(mi.DropDownItems, g.Tools)
                                                       Next
                                                   End Sub
                    mi.DropDownItems.Add("")
                    t.menu = mi
                    menuBar.Items.Add(mi)
                Next
                Ribbon.SyncTabs()
                If Ribbon.QuickAccessToolbar.Tools.Count > 0 Then
                    For Each it In MakeItems(Ribbon.QuickAccessToolbar.Tools, False)
                        it.Alignment = ToolStripItemAlignment.Right
                        menuBar.Items.Add(it)
                    Next
                End If
                top.Controls.Add(menuBar)
                Dim f = TryCast(_container, Form)
                If f IsNot Nothing AndAlso f.MainMenuStrip Is Nothing Then f.MainMenuStrip = menuBar
            End If
            Dim form = If(TryCast(_container, Form), top.FindForm())
            If form IsNot Nothing AndAlso shortcutForm IsNot form Then
                shortcutForm = form
                form.KeyPreview = True
                AddHandler form.KeyDown, AddressOf FormKeyDown
            End If
            FitAreas()
        End Sub
        Private shortcutForm As Form
        ''' <summary>Keyboard shortcuts of the tools (SharedProps.Shortcut) click them.</summary>
        Private Sub FormKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyData = Keys.None OrElse (e.Modifiers = Keys.None AndAlso Not (e.KeyCode >= Keys.F1 AndAlso e.KeyCode <= Keys.F24) AndAlso e.KeyCode <> Keys.Delete AndAlso e.KeyCode <> Keys.Insert) Then Return
            For Each t As ToolBase In Tools
                Dim sp = t.SharedPropsInternal
                If sp.Shortcut <> Shortcut.None AndAlso CType(sp.Shortcut, Keys) = e.KeyData AndAlso sp.Enabled AndAlso sp.Visible Then
                    If TypeOf t Is StateButtonTool Then CType(t, StateButtonTool).Checked = Not CType(t, StateButtonTool).Checked
                    OnToolClick(t, Nothing)
                    e.Handled = True : e.SuppressKeyPress = True
                    Return
                End If
            Next
        End Sub
        Private Function AllAreas() As List(Of Control)
            Dim l = areas.Where(Function(a) Not a.IsDisposed).Cast(Of Control).ToList()
            If ownPanel IsNot Nothing AndAlso Not ownPanel.IsDisposed Then l.Add(ownPanel)
            Return l
        End Function
        ''' <summary>Sizes each area to the strips it shows.</summary>
        Friend Sub FitAreas()
            For Each a In AllAreas()
                Dim vis = a.Controls.OfType(Of ToolStrip)().Where(Function(s) TypeOf s.Tag IsNot UltraToolbar OrElse CType(s.Tag, UltraToolbar).Visible).ToList()
                If a.Dock = DockStyle.Left OrElse a.Dock = DockStyle.Right Then
                    a.Width = If(vis.Count = 0, 0, vis.Max(Function(s) s.PreferredSize.Width))
                Else
                    a.Height = vis.Sum(Function(s) s.PreferredSize.Height)
                End If
            Next
        End Sub
        Private Function MakeItems(tools As ToolsCollection, inMenu As Boolean) As List(Of ToolStripItem)
            Dim res As New List(Of ToolStripItem)
            For Each t As ToolBase In tools
                If t.InstanceProps.IsFirstInGroup AndAlso res.Count > 0 Then res.Add(New ToolStripSeparator)
                If inMenu AndAlso TypeOf t Is ListTool Then
                    ' A list tool shows its items in place.
                    Dim lt = CType(t, ListTool)
                    If lt.SharedProps.Visible Then res.AddRange(lt.ListItems())
                    Continue For
                End If
                res.Add(t.MakeItem(inMenu))
            Next
            Return res
        End Function
        Friend Sub FillMenu(items As ToolStripItemCollection, tools As ToolsCollection)
            items.AddRange(MakeItems(tools, True).ToArray())
        End Sub
        Friend Sub FillStrip(items As ToolStripItemCollection, tools As ToolsCollection)
            items.AddRange(MakeItems(tools, False).ToArray())
        End Sub
        ''' <summary>Fills a drop-down each time it opens (after BeforeToolDropdown, which may cancel it).</summary>
        Friend Shared Sub MakeLazyDropDown(it As ToolStripDropDownItem, manager As Func(Of UltraToolbarsManager), tool As ToolBase, fill As Action(Of ToolStripItemCollection))
            it.DropDownItems.Add("")
            AddHandler it.DropDownOpening, Sub()
                                               Dim m = manager()
                                               it.DropDownItems.Clear()
                                               If m IsNot Nothing Then
                                                   Dim a As New BeforeToolDropdownEventArgs(tool, it.Owner)
                                                   m.OnBeforeToolDropdown(a)
                                                   If a.Cancel Then Return
                                               End If
                                               fill(it.DropDownItems)
                                           End Sub
            AddHandler it.DropDownClosed, Sub() manager()?.OnAfterToolCloseup(tool)
        End Sub

        Private ReadOnly contextMenus As New Dictionary(Of Control, ContextMenuStrip)
        ''' <summary>Shows the popup menu tool of this key as the control's context menu (Nothing removes it).</summary>
        Public Sub SetContextMenuUltra(control As Control, key As String)
            If control Is Nothing Then Return
            Dim old As ContextMenuStrip = Nothing
            If contextMenus.TryGetValue(control, old) Then
                If control.ContextMenuStrip Is old Then control.ContextMenuStrip = Nothing
                contextMenus.Remove(control)
            End If
            If String.IsNullOrEmpty(key) Then Return
            Dim cms As New ContextMenuStrip With {.Tag = key}
            AddHandler cms.Opening, Sub(s, e)
                                        cms.Items.Clear()
                                        Dim popup = TryCast(Tools.Find(key), PopupMenuTool)
                                        If popup Is Nothing Then e.Cancel = True : Return
                                        Dim a As New BeforeToolDropdownEventArgs(popup, control)
                                        OnBeforeToolDropdown(a)
                                        If a.Cancel Then e.Cancel = True : Return
                                        FillMenu(cms.Items, popup.Tools)
                                        e.Cancel = (cms.Items.Count = 0)
                                    End Sub
            AddHandler cms.Closed, Sub() OnAfterToolCloseup(Tools.Find(key))
            contextMenus(control) = cms
            control.ContextMenuStrip = cms
        End Sub
        Public Function GetContextMenuUltra(control As Control) As String
            Dim cms As ContextMenuStrip = Nothing
            If control IsNot Nothing AndAlso contextMenus.TryGetValue(control, cms) Then Return CStr(cms.Tag)
            Return Nothing
        End Function
        ''' <summary>Shows a popup menu tool at the mouse position.</summary>
        Public Sub ShowPopup(key As String)
            ShowPopup(key, Nothing)
        End Sub
        Public Sub ShowPopup(key As String, owner As Control)
            Dim popup = TryCast(Tools.Find(key), PopupMenuTool)
            If popup Is Nothing Then Return
            Dim a As New BeforeToolDropdownEventArgs(popup, owner)
            OnBeforeToolDropdown(a)
            If a.Cancel Then Return
            Dim cms As New ContextMenuStrip
            FillMenu(cms.Items, popup.Tools)
            AddHandler cms.Closed, Sub() OnAfterToolCloseup(popup)
            cms.Show(Cursor.Position)
        End Sub
        ''' <summary>
        ''' No MDI merging happens here; MdiMergeable is never read, and this only schedules a
        ''' rebuild through ToolsChanged. The Infragistics method merges the toolbars of the active
        ''' MDI child into the parent's.
        ''' </summary>
        Public Sub RefreshMerge()
            ToolsChanged()
        End Sub
        ''' <summary>
        ''' No dialog is shown: this only raises AfterCustomizeDialogClosed at once. The
        ''' Infragistics method opens the runtime customize dialog and raises that event when it
        ''' closes.
        ''' </summary>
        Public Sub ShowCustomizeDialog()
            RaiseEvent AfterCustomizeDialogClosed(Me, EventArgs.Empty)
        End Sub
#End Region

#Region "Layout persistence"
        Private Const Magic As String = "IGTB-STANDIN-1"
        ''' <summary>Writes the layout: toolbars (visible, position, row, column), ribbon selected tab and minimized state, quick access tools.</summary>
        Public Sub SaveAsBinary(stream As Stream, saveUserCustomizations As Boolean)
            Dim w As New BinaryWriter(stream, Text.Encoding.UTF8, True)
            w.Write(Magic)
            w.Write(Toolbars.Count)
            For Each tb As UltraToolbar In Toolbars
                w.Write(tb.Key) : w.Write(tb.Visible) : w.Write(CInt(tb.DockedPosition)) : w.Write(tb.DockedRow) : w.Write(tb.DockedColumn)
            Next
            w.Write(If(Ribbon.SelectedTab?.Key, ""))
            w.Write(Ribbon.IsMinimized)
            Dim qat = Ribbon.QuickAccessToolbar.Tools.Cast(Of ToolBase).Select(Function(t) t.Key).ToList()
            w.Write(saveUserCustomizations)
            w.Write(If(saveUserCustomizations, qat.Count, 0))
            If saveUserCustomizations Then
                For Each k In qat
                    w.Write(k)
                Next
            End If
            w.Flush()
        End Sub
        Public Sub SaveAsBinary(stream As Stream)
            SaveAsBinary(stream, True)
        End Sub
        Public Sub SaveAsBinary(fileName As String, saveUserCustomizations As Boolean)
            Using fs As New FileStream(fileName, FileMode.Create)
                SaveAsBinary(fs, saveUserCustomizations)
            End Using
        End Sub
        ''' <summary>Restores a layout written by SaveAsBinary; throws on a stream that holds none.</summary>
        Public Sub LoadFromBinary(stream As Stream)
            Dim r As New BinaryReader(stream, Text.Encoding.UTF8, True)
            If r.ReadString() <> Magic Then Throw New InvalidDataException("The stream holds no toolbars layout.")
            Dim n = r.ReadInt32()
            For i = 1 To n
                Dim key = r.ReadString(), vis = r.ReadBoolean(), pos = CType(r.ReadInt32(), DockedPosition), row = r.ReadInt32(), col = r.ReadInt32()
                If Toolbars.Exists(key) Then
                    With Toolbars(key)
                        .DockedPosition = pos : .DockedRow = row : .DockedColumn = col : .Visible = vis
                    End With
                End If
            Next
            Dim sel = r.ReadString()
            Ribbon.IsMinimized = r.ReadBoolean()
            Dim custom = r.ReadBoolean()
            Dim q = r.ReadInt32()
            Dim keys As New List(Of String)
            For i = 1 To q
                keys.Add(r.ReadString())
            Next
            If custom Then
                Ribbon.QuickAccessToolbar.Tools.Clear()
                For Each k In keys
                    If Tools.Exists(k) Then Ribbon.QuickAccessToolbar.Tools.AddTool(k)
                Next
            End If
            If sel <> "" AndAlso Ribbon.Tabs.Exists(sel) Then Ribbon.SelectedTab = Ribbon.Tabs(sel)
            ToolsChanged()
        End Sub
        Public Sub LoadFromBinary(fileName As String)
            Using fs As New FileStream(fileName, FileMode.Open)
                LoadFromBinary(fs)
            End Using
        End Sub
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            ToolsChanged()
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each c In contextMenus.Values
                    c.Dispose()
                Next
                contextMenus.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
#End Region
End Namespace
