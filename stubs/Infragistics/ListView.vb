' Stand-in for Infragistics.Win.UltraWinListView: a list view of items with sub-items, columns, views, selection, sorting and label editing, on ListView.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinListView
    Public Enum UltraListViewStyle
        Details
        List
        SingleColumn
        Icons
        SmallIcon
        Thumbnails
        Tiles
    End Enum
    Public Enum AutoFitColumns
        None
        ResizeAllColumns
        ResizeAllColumnsToFit
        ResizeOnly
        AllItemsAndHeader
        Both
        ClearSpace
        ColumnHeader
        FitToHeaderLargestItem
        HeaderAndData
        HeaderAndItems
        HeaderOnly
        HeaderText
        HeaderTextAndItems
        HeaderTextSized
        ItemWidth
        LargestVisibleItem
        LoadOnDemand
    End Enum
    Public Enum SelectionType
        [Default]
        None
        [Single]
        Extended
    End Enum
    Public Enum Sorting
        None
        Ascending
        Descending
    End Enum
    Public Enum CheckBoxStyle
        None
        CheckBox
        RadioButton
    End Enum
    Public Enum UltraListViewAction
        SelectFirstItem
        SelectLastItem
        MultiSelectToStartItem
        MultiSelectToEndItem
        SelectNextItem
        SelectPreviousItem
        SelectNextItemExtend
        SelectPreviousItemExtend
        AddSelectedItem
        ActiveItemFirst
        ActiveItemLast
        ActiveItemUp
        ActiveItemDown
        ScrollUpItem
        ScrollDownItem
        EnterEditMode
    End Enum

    ''' <summary>Cell of an item under one sub-item column.</summary>
    Public Class UltraListViewSubItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, appearance As Appearance)
            Me.Value = value
            If appearance IsNot Nothing Then Me.Appearance = appearance
        End Sub
        Friend Item As UltraListViewItem
        Private _value As Object
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                Item?.Sync()
            End Set
        End Property
        Public ReadOnly Property Text As String
            Get
                Return If(_value Is Nothing OrElse IsDBNull(_value), "", _value.ToString())
            End Get
        End Property
        Public Property Appearance As New Appearance
        Public Property Tag As Object
        Public Property Column As UltraListViewSubItemColumn
        Public ReadOnly Property Key As String
            Get
                Return Column?.Key
            End Get
        End Property
    End Class

    ''' <summary>Sub-items of an item, by column index or column key.</summary>
    Public Class UltraListViewSubItemsCollection
        Implements IEnumerable
        Private ReadOnly owner As UltraListViewItem
        Friend ReadOnly list As New List(Of UltraListViewSubItem)
        Friend Sub New(item As UltraListViewItem)
            Me.owner = item
        End Sub
        Friend Function GetAt(i As Integer) As UltraListViewSubItem
            While list.Count <= i
                list.Add(New UltraListViewSubItem With {.Item = owner})
            End While
            Return list(i)
        End Function
        Default Public ReadOnly Property Item(index As Integer) As UltraListViewSubItem
            Get
                Dim s = GetAt(index)
                If s.Column Is Nothing AndAlso owner.Owner IsNot Nothing AndAlso index < owner.Owner.SubItemColumns.Count Then s.Column = owner.Owner.SubItemColumns(index)
                Return s
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As UltraListViewSubItem
            Get
                If owner.Owner Is Nothing Then Throw New InvalidOperationException("The item belongs to no list view.")
                Dim i = owner.Owner.SubItemColumns.IndexOf(key)
                If i < 0 Then Throw New ArgumentException("No column with key " & key)
                Return Me(i)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return If(owner.Owner Is Nothing, list.Count, owner.Owner.SubItemColumns.Count)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(0, Count).Select(Function(i) Me(i)).GetEnumerator()
        End Function
    End Class

    ''' <summary>One item: a value in the main column, sub-items, an image and a tag.</summary>
    Public Class UltraListViewItem
        Public Sub New()
            Me.New(Nothing, Nothing, Nothing)
        End Sub
        Public Sub New(value As Object)
            Me.New(value, Nothing, Nothing)
        End Sub
        Public Sub New(value As Object, subItemValues As Object())
            Me.New(value, subItemValues, Nothing)
        End Sub
        Public Sub New(value As Object, subItemValues As Object(), key As String)
            SubItems = New UltraListViewSubItemsCollection(Me)
            _value = value
            Me.Key = If(key, "")
            If subItemValues IsNot Nothing Then
                For i = 0 To subItemValues.Length - 1
                    Dim s = TryCast(subItemValues(i), UltraListViewSubItem)
                    If s Is Nothing Then s = New UltraListViewSubItem(subItemValues(i), Nothing)
                    s.Item = Me
                    Me.SubItems.list.Add(s)
                Next
            End If
            lvi = New ListViewItem With {.Tag = Me}
            _appearance.Changed = AddressOf Sync
            Sync()
        End Sub
        Friend ReadOnly lvi As ListViewItem
        Friend Owner As UltraListView
        Public Property Key As String
        Public Property Tag As Object
        Public ReadOnly Property SubItems As UltraListViewSubItemsCollection
        Private _value As Object
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value : Sync()
            End Set
        End Property
        Public ReadOnly Property Text As String
            Get
                Return If(_value Is Nothing, "", _value.ToString())
            End Get
        End Property
        Private _appearance As New Appearance
        Public Property Appearance As Appearance
            Get
                Return _appearance
            End Get
            Set(value As Appearance)
                _appearance = If(value, New Appearance)
                _appearance.Changed = AddressOf Sync
                Sync()
            End Set
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Items.IndexOf(Me))
            End Get
        End Property
        Public ReadOnly Property Control As UltraListView
            Get
                Return Owner
            End Get
        End Property
        Public ReadOnly Property IsSelected As Boolean
            Get
                Return lvi.Selected
            End Get
        End Property
        Public ReadOnly Property IsActive As Boolean
            Get
                Return lvi.Focused
            End Get
        End Property
        Public Property CheckState As CheckState
            Get
                Return If(lvi.Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                lvi.Checked = (value = CheckState.Checked)
            End Set
        End Property
        ''' <summary>
        ''' Visible and Enabled are only stored here. A hidden or disabled item stays shown,
        ''' selectable and editable in this stub, whereas the Infragistics control hides an item
        ''' whose Visible is False and disables one whose Enabled is False.
        ''' </summary>
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Sub Activate()
            If Owner Is Nothing Then Return
            lvi.Focused = True
            lvi.EnsureVisible()
        End Sub
        Public Sub BringIntoView()
            If Owner IsNot Nothing Then lvi.EnsureVisible()
        End Sub
        ''' <summary>Writes the item's texts and image into the shown list item.</summary>
        Friend Sub Sync()
            If lvi Is Nothing Then Return
            lvi.Text = Text
            Dim cols = If(Owner Is Nothing, 0, Owner.SubItemColumns.Count)
            Dim texts As New List(Of String)
            If Owner IsNot Nothing Then
                For Each c In Owner.ShownColumns()
                    texts.Add(SubItems(Owner.SubItemColumns.IndexOf(c)).Text)
                Next
            End If
            While lvi.SubItems.Count > texts.Count + 1
                lvi.SubItems.RemoveAt(lvi.SubItems.Count - 1)
            End While
            For i = 0 To texts.Count - 1
                If lvi.SubItems.Count <= i + 1 Then lvi.SubItems.Add(texts(i)) Else lvi.SubItems(i + 1).Text = texts(i)
            Next
            If Owner IsNot Nothing Then
                Dim img = _appearance.GetImage()
                If img Is Nothing Then img = Owner.ItemSettings.DefaultImage
                If img Is Nothing AndAlso Owner.ItemSettings.Appearance IsNot Nothing Then img = Owner.ItemSettings.Appearance.GetImage()
                lvi.ImageIndex = Owner.ImageIndexOf(img)
            End If
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>Items of a list view, by index or key.</summary>
    Public Class UltraListViewItemsCollection
        Inherits UltraWinToolbars.KeyedList(Of UltraListViewItem)
        Private ReadOnly owner As UltraListView
        Friend Sub New(owner As UltraListView)
            MyBase.New(Function(i) i.Key, Nothing)
            Me.owner = owner
        End Sub
        Public Overloads Function Add(key As String, value As Object) As UltraListViewItem
            Return Insert(Count, key, value)
        End Function
        Public Overloads Function Add(key As String) As UltraListViewItem
            Return Add(key, key)
        End Function
        Public Overloads Function Insert(index As Integer, key As String, value As Object) As UltraListViewItem
            Dim it As New UltraListViewItem(value, Nothing, key)
            Insert(index, it)
            Return it
        End Function
        Public Overloads Function Contains(key As String) As Boolean
            Return Exists(key)
        End Function
        Public Function All() As UltraListViewItem()
            Return Me.ToArray()
        End Function
        Friend Sub Reorder(order As List(Of UltraListViewItem))
            Items.Clear() : CType(Items, List(Of UltraListViewItem)).AddRange(order)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As UltraListViewItem)
            item.Owner = owner
            MyBase.InsertItem(index, item)
            item.Sync()
            owner.BaseItems.Insert(index, item.lvi)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim it = Me(index)
            MyBase.RemoveItem(index)
            owner.BaseItems.Remove(it.lvi)
            it.Owner = Nothing
        End Sub
        Protected Overrides Sub ClearItems()
            For Each it In Items
                it.Owner = Nothing
            Next
            MyBase.ClearItems()
            owner.BaseItems.Clear()
        End Sub
        ''' <summary>Enumerates a copy, so that the items can be removed on the way.</summary>
        Public Shadows Function GetEnumerator() As IEnumerator(Of UltraListViewItem)
            Return CType(Me.ToArray(), IEnumerable(Of UltraListViewItem)).GetEnumerator()
        End Function
    End Class

    ''' <summary>Selected (or checked) items of a list view.</summary>
    Public Class UltraListViewSelectedItemsCollection
        Implements IEnumerable
        Private ReadOnly owner As UltraListView
        Private ReadOnly checked As Boolean
        Friend Sub New(owner As UltraListView, checked As Boolean)
            Me.owner = owner : Me.checked = checked
        End Sub
        Private Function Items() As List(Of UltraListViewItem)
            Return owner.Items.Cast(Of UltraListViewItem).Where(Function(i) If(checked, i.lvi.Checked, i.lvi.Selected)).ToList()
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return Items().Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As UltraListViewItem
            Get
                Return Items()(index)
            End Get
        End Property
        Public Sub Add(item As UltraListViewItem)
            If item Is Nothing Then Return
            If checked Then item.lvi.Checked = True Else item.lvi.Selected = True
        End Sub
        ''' <summary>Selects the item; with clearExisting the other items are unselected first.</summary>
        Public Sub Add(item As UltraListViewItem, clearExisting As Boolean)
            If clearExisting Then Clear()
            Add(item)
            If Not checked AndAlso item IsNot Nothing Then item.Activate()
        End Sub
        Public Sub AddRange(items As UltraListViewItem())
            For Each it In items
                Add(it)
            Next
        End Sub
        Public Sub Remove(item As UltraListViewItem)
            If checked Then item.lvi.Checked = False Else item.lvi.Selected = False
        End Sub
        Public Sub Clear()
            For Each it In Items()
                Remove(it)
            Next
        End Sub
        Public Function Contains(item As UltraListViewItem) As Boolean
            Return Items().Contains(item)
        End Function
        Public Function All() As UltraListViewItem()
            Return Items().ToArray()
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items().GetEnumerator()
        End Function
    End Class

    ''' <summary>Column settings shared by the main column and sub-item columns.</summary>
    Public MustInherit Class UltraListViewColumnBase
        Friend Owner As UltraListView
        Private _text As String = "", _width As Integer = 100
        Public Property Key As String = ""
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : Owner?.RebuildColumns()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Owner?.RebuildColumns()
            End Set
        End Property
        Public Property DataType As Type = GetType(String)
        ''' <summary>
        ''' DataType and Format are only stored. Cell texts always come from ToString of the value,
        ''' and are never formatted with Format as in the Infragistics control.
        ''' </summary>
        Public Property Format As String
        ''' <summary>
        ''' Assigning Sorting only records the value, and the items keep their order. In this stub
        ''' items are re-sorted only by a header click or by ListViewItemSorter, while the
        ''' Infragistics control sorts the items when a column's Sorting is set.
        ''' </summary>
        Public Property Sorting As Sorting
        Public Property SortComparer As IComparer
        Public Property ShowSortIndicators As DefaultableBoolean
        ''' <summary>
        ''' HeaderAppearance is only stored and has no effect on the headers drawn by ListView.
        ''' </summary>
        Public Property HeaderAppearance As New Appearance
        Public Property Tag As Object
    End Class

    Public Class UltraListViewMainColumn
        Inherits UltraListViewColumnBase
    End Class

    Public Class UltraListViewSubItemColumn
        Inherits UltraListViewColumnBase
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Private _visible As DefaultableBoolean, _pos As Integer = -1
        Public Property VisibleInDetailsView As DefaultableBoolean
            Get
                Return _visible
            End Get
            Set(value As DefaultableBoolean)
                _visible = value : Owner?.RebuildColumns()
            End Set
        End Property
        Public Property VisiblePositionInDetailsView As Integer
            Get
                Return _pos
            End Get
            Set(value As Integer)
                _pos = value : Owner?.RebuildColumns()
            End Set
        End Property
        ''' <summary>
        ''' VisibleInTilesView is only stored. ShownColumns returns no columns outside details view,
        ''' so tiles never show sub-item values here, unlike the Infragistics control.
        ''' </summary>
        Public Property VisibleInTilesView As DefaultableBoolean
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.SubItemColumns.IndexOf(Me))
            End Get
        End Property
    End Class

    Public Class UltraListViewSubItemColumnsCollection
        Inherits UltraWinToolbars.KeyedList(Of UltraListViewSubItemColumn)
        Private ReadOnly owner As UltraListView
        Friend Sub New(owner As UltraListView)
            MyBase.New(Function(c) c.Key, Sub(c)
                                             c.Owner = owner : owner.RebuildColumns()
                                         End Sub)
            Me.owner = owner
        End Sub
        Public Overloads Function Add(key As String) As UltraListViewSubItemColumn
            Dim c As New UltraListViewSubItemColumn(key)
            Add(c)
            Return c
        End Function
        Public Overloads Function Add(key As String, text As String) As UltraListViewSubItemColumn
            Dim c = Add(key)
            c.Text = text
            Return c
        End Function
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : owner.RebuildColumns()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : owner.RebuildColumns()
        End Sub
    End Class

    Public Class UltraListViewItemSettings
        Friend Owner As UltraListView
        Private _hide As Boolean = True, _sel As SelectionType = SelectionType.Extended, _edit As Boolean
        Public Property HideSelection As Boolean
            Get
                Return _hide
            End Get
            Set(value As Boolean)
                _hide = value : If Owner IsNot Nothing Then Owner.HideSelection = value
            End Set
        End Property
        Public Property SelectionType As SelectionType
            Get
                Return _sel
            End Get
            Set(value As SelectionType)
                ' None and Single both only turn MultiSelect off. With None, one item can still be
                ' selected in this stub, unlike the Infragistics control, where SelectionType.None
                ' allows no selection.
                _sel = value : If Owner IsNot Nothing Then Owner.MultiSelect = (value = SelectionType.Extended OrElse value = SelectionType.Default)
            End Set
        End Property
        Public Property AllowEdit As DefaultableBoolean
            Get
                Return If(_edit, DefaultableBoolean.True, DefaultableBoolean.False)
            End Get
            Set(value As DefaultableBoolean)
                _edit = (value = DefaultableBoolean.True) : If Owner IsNot Nothing Then Owner.LabelEdit = _edit
            End Set
        End Property
        Public Property DefaultImage As Image
        Public Property Appearance As New Appearance
        Public Property HotTracking As Boolean
        Public Property SelectedAppearance As New Appearance
        Public Property ActiveAppearance As New Appearance
    End Class

    Public Class UltraListViewDetailsSettings
        Friend Owner As UltraListView
        ''' <summary>
        ''' AllowColumnMoving and AllowColumnSizing are only stored. Header resizing stays as
        ''' ListView provides it whatever these are set to.
        ''' </summary>
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnSizing As Boolean = True
        Public Property AllowColumnSorting As Boolean = True
        Public Property ColumnsShowSortIndicators As Boolean = True
        Private _autoFit As AutoFitColumns, _full As Boolean, _check As CheckBoxStyle
        Public Property AutoFitColumns As AutoFitColumns
            Get
                Return _autoFit
            End Get
            Set(value As AutoFitColumns)
                ' The only use of this setting is in RebuildColumns and OnResize. There, every
                ' value other than None gives all columns the same width, whereas the Infragistics
                ' control sizes columns according to the chosen mode.
                _autoFit = value : Owner?.RebuildColumns()
            End Set
        End Property
        Public Property FullRowSelect As Boolean
            Get
                Return _full
            End Get
            Set(value As Boolean)
                _full = value : If Owner IsNot Nothing Then Owner.FullRowSelect = value
            End Set
        End Property
        Public Property CheckBoxStyle As CheckBoxStyle
            Get
                Return _check
            End Get
            Set(value As CheckBoxStyle)
                _check = value : If Owner IsNot Nothing Then Owner.CheckBoxes = (value <> CheckBoxStyle.None)
            End Set
        End Property
        Public Property ColumnHeaderStyle As Integer
        ''' <summary>
        ''' ImageSize here and in the other view settings is ignored. The image lists keep fixed
        ''' sizes of 16 and 32 pixels, set in the constructor.
        ''' </summary>
        Public Property ImageSize As Size
    End Class

    Public Class UltraListViewViewSettings
        Public Property ImageSize As Size
        Public Property ItemSize As Size
        Public Property Spacing As Size
        Public Property MultiColumn As Boolean = True
        Public Property TextAreaAlignment As Integer
    End Class

    Public Class ListViewItemEventArgs
        Inherits EventArgs
        Public Sub New(item As UltraListViewItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As UltraListViewItem
    End Class
    Public Class CancelableListViewItemEventArgs
        Inherits CancelEventArgs
        Public Sub New(item As UltraListViewItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As UltraListViewItem
    End Class
    Public Class ItemActivatedEventArgs
        Inherits ListViewItemEventArgs
        Public Sub New(item As UltraListViewItem)
            MyBase.New(item)
        End Sub
    End Class
    Public Class ItemDoubleClickEventArgs
        Inherits ListViewItemEventArgs
        Public Sub New(item As UltraListViewItem)
            MyBase.New(item)
        End Sub
    End Class
    Public Class ItemSelectionChangedEventArgs
        Inherits EventArgs
        Public Sub New(selected As UltraListViewSelectedItemsCollection)
            SelectedItems = selected
        End Sub
        Public ReadOnly Property SelectedItems As UltraListViewSelectedItemsCollection
    End Class
    Public Class ItemEnteringEditModeEventArgs
        Inherits CancelableListViewItemEventArgs
        Public Sub New(item As UltraListViewItem)
            MyBase.New(item)
        End Sub
    End Class
    ''' <summary>The editor of a label edit: its Value is the new text.</summary>
    Public Class ListViewEditor
        Public Property Value As Object
    End Class
    Public Class ItemExitingEditModeEventArgs
        Inherits CancelableListViewItemEventArgs
        Public Sub New(item As UltraListViewItem, newText As String)
            MyBase.New(item)
            Editor = New ListViewEditor With {.Value = newText}
        End Sub
        Public ReadOnly Property Editor As ListViewEditor
        Public ReadOnly Property Column As UltraListViewColumnBase
            Get
                Return Item.Owner?.MainColumn
            End Get
        End Property
        Public Property ApplyChanges As Boolean = True
    End Class
    Public Class ColumnSortingEventArgs
        Inherits CancelEventArgs
        Public Sub New(column As UltraListViewColumnBase, newValue As Sorting)
            Me.Column = column : Me.NewValue = newValue
        End Sub
        Public ReadOnly Property Column As UltraListViewColumnBase
        Public ReadOnly Property NewValue As Sorting
    End Class
    Public Class ItemCheckStateChangingEventArgs
        Inherits CancelableListViewItemEventArgs
        Public Sub New(item As UltraListViewItem, newValue As CheckState)
            MyBase.New(item)
            Me.NewValue = newValue
        End Sub
        Public ReadOnly Property NewValue As CheckState
    End Class

    ''' <summary>List view on ListView: Items, SubItemColumns, MainColumn, View, selection, sorting and label editing.</summary>
    Public Class UltraListView
        Inherits ListView
        Implements ISupportInitialize
        Public Sub New()
            Items = New UltraListViewItemsCollection(Me)
            SelectedItems = New UltraListViewSelectedItemsCollection(Me, False)
            CheckedItems = New UltraListViewSelectedItemsCollection(Me, True)
            SubItemColumns = New UltraListViewSubItemColumnsCollection(Me)
            MainColumn = New UltraListViewMainColumn With {.Owner = Me, .Key = "MainColumn"}
            ItemSettings = New UltraListViewItemSettings With {.Owner = Me}
            ViewSettingsDetails = New UltraListViewDetailsSettings With {.Owner = Me}
            MyBase.View = Windows.Forms.View.Details
            MyBase.HideSelection = True
            ' The default selection type (Default) is extended selection.
            MyBase.MultiSelect = True
            ' Both lists get the same images in the same order through ImageIndexOf, so one index
            ' serves both the small and the large views.
            SmallImageList = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
            LargeImageList = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(32, 32)}
            RebuildColumns()
        End Sub
        Public Shadows ReadOnly Property Items As UltraListViewItemsCollection
        Friend ReadOnly Property BaseItems As ListView.ListViewItemCollection
            Get
                Return MyBase.Items
            End Get
        End Property
        Public Shadows ReadOnly Property SelectedItems As UltraListViewSelectedItemsCollection
        Public Shadows ReadOnly Property CheckedItems As UltraListViewSelectedItemsCollection
        Public ReadOnly Property SubItemColumns As UltraListViewSubItemColumnsCollection
        Public ReadOnly Property MainColumn As UltraListViewMainColumn
        Public ReadOnly Property ItemSettings As UltraListViewItemSettings
        Public ReadOnly Property ViewSettingsDetails As UltraListViewDetailsSettings
        Public ReadOnly Property ViewSettingsList As New UltraListViewViewSettings
        Public ReadOnly Property ViewSettingsIcons As New UltraListViewViewSettings
        Public ReadOnly Property ViewSettingsTiles As New UltraListViewViewSettings
        Public ReadOnly Property ViewSettingsThumbnails As New UltraListViewViewSettings
        Public Property Appearance As New Appearance
        Public Property UseAppStyling As Boolean = True
        Public Property ScrollBarLook As New UltraWinScrollBar.ScrollBarLook
        Private _view As UltraListViewStyle = UltraListViewStyle.Details
        Public Shadows Property View As UltraListViewStyle
            Get
                Return _view
            End Get
            Set(value As UltraListViewStyle)
                _view = value
                Select Case value
                    Case UltraListViewStyle.List : MyBase.View = Windows.Forms.View.List
                    Case UltraListViewStyle.Icons, UltraListViewStyle.Thumbnails : MyBase.View = Windows.Forms.View.LargeIcon
                    Case UltraListViewStyle.SmallIcon : MyBase.View = Windows.Forms.View.SmallIcon
                    Case UltraListViewStyle.Tiles : MyBase.View = Windows.Forms.View.Tile
                    Case Else : MyBase.View = Windows.Forms.View.Details
                End Select
                HeaderStyle = If(value = UltraListViewStyle.SingleColumn, ColumnHeaderStyle.None, ColumnHeaderStyle.Clickable)
                RebuildColumns()
            End Set
        End Property
        Public Property ActiveItem As UltraListViewItem
            Get
                Return TryCast(FocusedItem?.Tag, UltraListViewItem)
            End Get
            Set(value As UltraListViewItem)
                If value IsNot Nothing Then value.Activate()
            End Set
        End Property
        Private _sorter As IComparer
        ''' <summary>Comparer of UltraListViewItems used to sort the list.</summary>
        Public Shadows Property ListViewItemSorter As IComparer
            Get
                Return _sorter
            End Get
            Set(value As IComparer)
                _sorter = value
                SortBy(value, False)
            End Set
        End Property

        ''' <summary>Sub-item columns shown in details view, in their visible order.</summary>
        Friend Function ShownColumns() As List(Of UltraListViewSubItemColumn)
            If _view <> UltraListViewStyle.Details Then Return New List(Of UltraListViewSubItemColumn)
            Dim cols = SubItemColumns.Cast(Of UltraListViewSubItemColumn).Where(Function(c) c.VisibleInDetailsView <> DefaultableBoolean.False).ToList()
            Return cols.Select(Function(c, i) New With {c, .p = If(c.VisiblePositionInDetailsView >= 0, c.VisiblePositionInDetailsView, 1000 + i)}).OrderBy(Function(x) x.p).Select(Function(x) x.c).ToList()
        End Function
        Private initializing As Boolean
        Friend Sub RebuildColumns()
            If initializing OrElse SubItemColumns Is Nothing OrElse MainColumn Is Nothing Then Return
            BeginUpdate()
            Columns.Clear()
            Dim shown = ShownColumns()
            Dim fit = ViewSettingsDetails IsNot Nothing AndAlso ViewSettingsDetails.AutoFitColumns <> AutoFitColumns.None
            Columns.Add(MainColumn.Text, MainColumn.Width)
            For Each c In shown
                Columns.Add(c.Text, c.Width)
            Next
            If fit OrElse _view = UltraListViewStyle.SingleColumn Then FitColumns()
            For Each it In Items
                CType(it, UltraListViewItem).Sync()
            Next
            EndUpdate()
        End Sub
        Private Sub FitColumns()
            If Columns.Count = 0 OrElse ClientSize.Width <= 0 Then Return
            If Columns.Count = 1 Then
                Columns(0).Width = ClientSize.Width - 4
            Else
                Dim w = Math.Max(40, (ClientSize.Width - 4) \ Columns.Count)
                For Each c As ColumnHeader In Columns
                    c.Width = w
                Next
            End If
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If MyBase.View = Windows.Forms.View.Details AndAlso ViewSettingsDetails IsNot Nothing AndAlso (ViewSettingsDetails.AutoFitColumns <> AutoFitColumns.None OrElse _view = UltraListViewStyle.SingleColumn) Then FitColumns()
        End Sub

        Private ReadOnly imageIndex As New Dictionary(Of Image, Integer)
        Friend Function ImageIndexOf(img As Image) As Integer
            If img Is Nothing Then Return -1
            Dim i As Integer
            If imageIndex.TryGetValue(img, i) Then Return i
            SmallImageList.Images.Add(img)
            LargeImageList.Images.Add(img)
            i = SmallImageList.Images.Count - 1
            imageIndex(img) = i
            Return i
        End Function

        Public Function ItemFromPoint(x As Integer, y As Integer, Optional ignoreCoordinates As Boolean = False) As UltraListViewItem
            Dim lvi = GetItemAt(x, y)
            If lvi Is Nothing AndAlso ignoreCoordinates AndAlso MyBase.View = Windows.Forms.View.Details Then
                For Each it As ListViewItem In MyBase.Items
                    If y >= it.Bounds.Top AndAlso y < it.Bounds.Bottom Then lvi = it : Exit For
                Next
            End If
            Return TryCast(lvi?.Tag, UltraListViewItem)
        End Function
        Public Function ItemFromPoint(pt As Point) As UltraListViewItem
            Return ItemFromPoint(pt.X, pt.Y)
        End Function

        Public Function PerformAction(action As UltraListViewAction) As Boolean
            If Items.Count = 0 Then Return False
            Dim cur = If(ActiveItem IsNot Nothing, ActiveItem.Index, -1)
            Dim target = cur
            Select Case action
                Case UltraListViewAction.SelectFirstItem, UltraListViewAction.ActiveItemFirst : target = 0
                Case UltraListViewAction.SelectLastItem, UltraListViewAction.ActiveItemLast : target = Items.Count - 1
                Case UltraListViewAction.MultiSelectToStartItem
                    For i = 0 To Math.Max(0, cur)
                        Items(i).lvi.Selected = True
                    Next
                    Items(0).Activate()
                    Return True
                Case UltraListViewAction.MultiSelectToEndItem
                    For i = Math.Max(0, cur) To Items.Count - 1
                        Items(i).lvi.Selected = True
                    Next
                    Items(Items.Count - 1).Activate()
                    Return True
                Case UltraListViewAction.SelectNextItem, UltraListViewAction.SelectNextItemExtend, UltraListViewAction.ActiveItemDown, UltraListViewAction.ScrollDownItem : target = Math.Min(Items.Count - 1, cur + 1)
                Case UltraListViewAction.SelectPreviousItem, UltraListViewAction.SelectPreviousItemExtend, UltraListViewAction.ActiveItemUp, UltraListViewAction.ScrollUpItem : target = Math.Max(0, cur - 1)
                Case UltraListViewAction.AddSelectedItem
                    If cur >= 0 Then Items(cur).lvi.Selected = True
                    Return True
                Case UltraListViewAction.EnterEditMode
                    If cur >= 0 AndAlso LabelEdit Then Items(cur).lvi.BeginEdit()
                    Return True
            End Select
            If target < 0 Then Return False
            Select Case action
                Case UltraListViewAction.SelectFirstItem, UltraListViewAction.SelectLastItem, UltraListViewAction.SelectNextItem, UltraListViewAction.SelectPreviousItem
                    SelectedItems.Clear() : Items(target).lvi.Selected = True
                Case UltraListViewAction.SelectNextItemExtend, UltraListViewAction.SelectPreviousItemExtend
                    Items(target).lvi.Selected = True
            End Select
            Items(target).Activate()
            Return True
        End Function

        Public Shadows Event ItemSelectionChanged As EventHandler(Of ItemSelectionChangedEventArgs)
        Public Event ItemActivated As EventHandler(Of ItemActivatedEventArgs)
        Public Event ItemDoubleClick As EventHandler(Of ItemDoubleClickEventArgs)
        Public Event ItemEnteringEditMode As EventHandler(Of ItemEnteringEditModeEventArgs)
        Public Event ItemExitingEditMode As EventHandler(Of ItemExitingEditModeEventArgs)
        Public Event ItemExitedEditMode As EventHandler(Of ListViewItemEventArgs)
        Public Event ColumnSorting As EventHandler(Of ColumnSortingEventArgs)
        Public Event ColumnSorted As EventHandler
        Public Event ItemCheckStateChanging As EventHandler(Of ItemCheckStateChangingEventArgs)
        Public Event ItemCheckStateChanged As EventHandler(Of ListViewItemEventArgs)
        Public Event ItemActivating As EventHandler(Of CancelableListViewItemEventArgs)

        Private selPending As Boolean
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If selPending OrElse Not IsHandleCreated Then
                If Not IsHandleCreated Then RaiseEvent ItemSelectionChanged(Me, New ItemSelectionChangedEventArgs(SelectedItems))
                Return
            End If
            selPending = True
            ' The event is posted with BeginInvoke and raised once per batch of changes, so
            ' handlers see the final selection after the current message.
            BeginInvoke(New Action(Sub()
                                       selPending = False
                                       RaiseEvent ItemSelectionChanged(Me, New ItemSelectionChangedEventArgs(SelectedItems))
                                   End Sub))
        End Sub
        Protected Overrides Sub OnItemActivate(e As EventArgs)
            MyBase.OnItemActivate(e)
            Dim it = ActiveItem
            If it Is Nothing AndAlso SelectedItems.Count > 0 Then it = SelectedItems(0)
            If it IsNot Nothing Then RaiseEvent ItemActivated(Me, New ItemActivatedEventArgs(it))
        End Sub
        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim it = ItemFromPoint(e.X, e.Y)
            If it IsNot Nothing Then RaiseEvent ItemDoubleClick(Me, New ItemDoubleClickEventArgs(it))
        End Sub
        Protected Overrides Sub OnBeforeLabelEdit(e As LabelEditEventArgs)
            MyBase.OnBeforeLabelEdit(e)
            Dim a As New ItemEnteringEditModeEventArgs(Items(e.Item))
            RaiseEvent ItemEnteringEditMode(Me, a)
            e.CancelEdit = e.CancelEdit OrElse a.Cancel
        End Sub
        Protected Overrides Sub OnAfterLabelEdit(e As LabelEditEventArgs)
            MyBase.OnAfterLabelEdit(e)
            If e.Label Is Nothing Then Return
            Dim it = Items(e.Item)
            Dim a As New ItemExitingEditModeEventArgs(it, e.Label)
            RaiseEvent ItemExitingEditMode(Me, a)
            ' Cancelling the base edit stops ListView from writing the typed label itself. The
            ' text shown afterwards comes only from Value through Sync, or stays unchanged when
            ' the edit is cancelled.
            e.CancelEdit = True
            If Not a.Cancel AndAlso a.ApplyChanges Then it.Value = a.Editor.Value
            RaiseEvent ItemExitedEditMode(Me, New ListViewItemEventArgs(it))
        End Sub
        Protected Overrides Sub OnItemCheck(e As ItemCheckEventArgs)
            MyBase.OnItemCheck(e)
            Dim a As New ItemCheckStateChangingEventArgs(Items(e.Index), e.NewValue)
            RaiseEvent ItemCheckStateChanging(Me, a)
            If a.Cancel Then e.NewValue = e.CurrentValue
        End Sub
        Protected Overrides Sub OnItemChecked(e As ItemCheckedEventArgs)
            MyBase.OnItemChecked(e)
            RaiseEvent ItemCheckStateChanged(Me, New ListViewItemEventArgs(TryCast(e.Item.Tag, UltraListViewItem)))
        End Sub
        Private lastSortColumn As Integer = -1, lastSort As Sorting
        Protected Overrides Sub OnColumnClick(e As ColumnClickEventArgs)
            MyBase.OnColumnClick(e)
            If Not ViewSettingsDetails.AllowColumnSorting Then Return
            Dim shown = ShownColumns()
            Dim col As UltraListViewColumnBase = If(e.Column = 0, CType(MainColumn, UltraListViewColumnBase), shown(e.Column - 1))
            Dim newSort = If(lastSortColumn = e.Column AndAlso lastSort = Sorting.Ascending, Sorting.Descending, Sorting.Ascending)
            Dim a As New ColumnSortingEventArgs(col, newSort)
            RaiseEvent ColumnSorting(Me, a)
            If a.Cancel Then Return
            lastSortColumn = e.Column : lastSort = newSort
            col.Sorting = newSort
            Dim cmp = col.SortComparer
            If cmp Is Nothing Then
                Dim subIndex = If(e.Column = 0, -1, SubItemColumns.IndexOf(CType(col, UltraListViewSubItemColumn)))
                cmp = New TextComparer(subIndex)
            End If
            SortBy(cmp, newSort = Sorting.Descending)
            RaiseEvent ColumnSorted(Me, EventArgs.Empty)
        End Sub
        Private Class TextComparer
            Implements IComparer
            Private ReadOnly index As Integer
            Public Sub New(index As Integer)
                Me.index = index
            End Sub
            Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
                Dim a = CType(x, UltraListViewItem), b = CType(y, UltraListViewItem)
                Dim va = If(index < 0, a.Value, a.SubItems(index).Value), vb = If(index < 0, b.Value, b.SubItems(index).Value)
                If TypeOf va Is IComparable AndAlso va IsNot Nothing AndAlso vb IsNot Nothing AndAlso va.GetType() Is vb.GetType() Then Return CType(va, IComparable).CompareTo(vb)
                Return String.Compare(If(va, "").ToString(), If(vb, "").ToString(), StringComparison.CurrentCultureIgnoreCase)
            End Function
        End Class
        ''' <summary>Sorts the items with a comparer of UltraListViewItems and shows them in that order.</summary>
        Private Sub SortBy(cmp As IComparer, descending As Boolean)
            If cmp Is Nothing Then Return
            Dim order = Items.All().ToList()
            order.Sort(Function(a, b) If(descending, -cmp.Compare(a, b), cmp.Compare(a, b)))
            BeginUpdate()
            MyBase.Items.Clear()
            Items.Reorder(order)
            For Each it In order
                MyBase.Items.Add(it.lvi)
            Next
            EndUpdate()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            RebuildColumns()
        End Sub
    End Class
End Namespace
