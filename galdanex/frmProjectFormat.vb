' Lets the user change how the main form's project list view looks: which detail columns show,
' their order and width, the view style, the sort mode and whether the right pane is visible. On
' load, PopulateDetails fills lstDetails with the main view's sub-item columns in detail-view
' order and builds a matching m_Details list of Detail snapshots. InitializeOptions and the load
' handler then set the option controls from frmMain's current state. Width edits change only the
' snapshots. OK writes visibility, width and position onto the real column objects and replays
' toolbar clicks on frmMain to apply the view and sort.
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars

Public Class frmProjectFormat

    ''' <summary>
    ''' Stays True until the first Activated event, so the first item is auto-selected only once,
    ''' not each time the dialog regains focus.
    ''' </summary>
    Private m_IsLoading As Boolean = True
    ''' <summary>
    ''' Set while SelectedIndexChanged loads a width into txtColumnWidth, so that assignment is not
    ''' handled as a user edit.
    ''' </summary>
    Private m_Exit As Boolean

    ''' <summary>
    ''' One snapshot per detail column, added in the same order the columns go into lstDetails;
    ''' Column2Integer finds entries by column reference, not by list index.
    ''' </summary>
    Private m_Details As New List(Of Detail)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Positions start at 1, the same base PopulateDetails reads, and follow the current list
        ' order, so Move Up and Move Down become the new column positions.
        Dim Position As Integer = 1

        For Each _column As UltraListViewSubItemColumn In lstDetails.Items
            ' Checked items get Default, which this form treats as visible both on load and in
            ' Detail; unchecked items are hidden with False.
            If lstDetails.CheckedItems.Contains(_column) Then
                _column.VisibleInDetailsView = DefaultableBoolean.Default
            Else
                _column.VisibleInDetailsView = DefaultableBoolean.False
            End If
            ' Width comes from the snapshot because txtColumnWidth edits only m_Details, not the
            ' column itself.
            _column.Width = m_Details(Column2Integer(_column)).Width
            _column.VisiblePositionInDetailsView = Position
            Position += 1
        Next


        ApplyOptions()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmProjectFormat_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If m_IsLoading Then
            ' Setting index 0 raises SelectedIndexChanged, which loads the first column's width
            ' into the width box.
            lstDetails.SelectedIndex = 0
        End If
        m_IsLoading = False
    End Sub

    Private Sub frmProjectFormat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstDetails.DisplayMember = "Text"

        ' PopulateDetails runs first so m_Details is filled before any selection event looks up a
        ' width.
        PopulateDetails()
        InitializeOptions()

        'populate view type
        With frmMain.lvwProject
            ' Each button is set from a comparison, so a button is True only when View equals its
            ' style, which repeats what InitializeOptions set.
            rdbViewIconDetails.Checked = .View = UltraListViewStyle.Details
            rdbViewIconLarge.Checked = .View = UltraListViewStyle.Icons
            rdbViewIconList.Checked = .View = UltraListViewStyle.List
            rdbViewIconThumbnails.Checked = .View = UltraListViewStyle.Thumbnails
            rdbViewIconTiles.Checked = .View = UltraListViewStyle.Tiles

            'sort type
            If .MainColumn.Sorting <> Sorting.None Then
                rdbSortByName.Checked = True
            ElseIf .SubItemColumns("clhType").Sorting <> Sorting.None Then
                rdbSortByType.Checked = True
            ElseIf .SubItemColumns("clhSize").Sorting <> Sorting.None Then
                rdbSortBySize.Checked = True
            ElseIf .SubItemColumns("clhModified").Sorting <> Sorting.None Then
                rdbSortByDate.Checked = True
            ElseIf .SubItemColumns("clhTitle").Sorting <> Sorting.None Then
                rdbSortByTitle.Checked = True
            Else
                ' Fallback when none of the named columns sorts: any other sorted column unchecks
                ' Original Order; if none is sorted, the toolbar state from InitializeOptions
                ' stays.
                For Each _column As UltraListViewSubItemColumn In .SubItemColumns
                    If _column.Sorting <> Sorting.None Then
                        rdbSortByOriginalOrder.Checked = False
                        Exit For
                    End If
                Next
            End If
        End With
    End Sub

    Private Sub lstDetails_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDetails.SelectedIndexChanged
        If lstDetails.SelectedItem Is Nothing Then
            Exit Sub
        End If

        m_Exit = True
        ' m_Exit stays True across this assignment; for example, a column snapshot with Width 120
        ' puts 120 in the box without writing back.
        txtColumnWidth.Value = m_Details(Column2Integer(CType(lstDetails.SelectedItem, UltraListViewSubItemColumn))).Width
        m_Exit = False
    End Sub

    Private Sub txtColumnWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColumnWidth.ValueChanged
        If m_Exit Then Exit Sub
        If lstDetails.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim _Item As Detail = m_Details(Column2Integer(CType(lstDetails.SelectedItem, UltraListViewSubItemColumn)))
        ' CInt rounds the box value; the real column changes only when OK copies this snapshot
        ' width onto it.
        _Item.Width = CInt(txtColumnWidth.Value)
    End Sub

    Private Sub cmdMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoveUp.Click
        ' The Boolean gives the direction: False moves the selected item up, True moves it down.
        Call VST.ListBoxMoveItem(False, lstDetails)
    End Sub

    Private Sub cmdMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoveDown.Click
        Call VST.ListBoxMoveItem(True, lstDetails)
    End Sub

    ''' <summary>
    ''' Applies the radio choices by checking the matching StateButtonTool and calling
    ''' frmMain.tlbManager_ToolClick directly with a Nothing sender, so the main form runs its own
    ''' handler as if the user had clicked. Always returns True.
    ''' </summary>
    Private Function ApplyOptions() As Boolean
        With frmMain
            ' When showing, the pane is made visible before it is expanded; when hiding, it is
            ' collapsed before it is hidden.
            If chkiewRightPane.Checked = True Then
                .sptProject.Visible = True
                .sptProject.Collapsed = False
            Else
                .sptProject.Collapsed = True
                .sptProject.Visible = False
            End If

            .lvwProject.Refresh()
            ' Saved in the option data, which InitializeOptions reads back the next time the
            ' dialog opens.
            VST.OptionData.ViewRightPane = chkiewRightPane.Checked

            ' Only the first checked view button in this If/ElseIf chain is applied; if none is
            ' checked, the view is left unchanged.
            If rdbViewIconDetails.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewIconDetails"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewIconDetails"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbViewIconLarge.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewIconLarge"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewIconLarge"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbViewIconList.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewIconList"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewIconList"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbViewIconThumbnails.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewIconThumbnails"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewIconThumbnails"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbViewIconTiles.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewIconTiles"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewIconTiles"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            End If

            ' The sort chain works the same way: one tool click for the first checked sort button,
            ' or none if none is checked.
            If rdbSortByName.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewSortByName"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewSortByName"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbSortBySize.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewSortBySize"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewSortBySize"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbSortByType.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewSortByType"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewSortByType"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbSortByDate.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewSortByDate"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewSortByDate"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbSortByTitle.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewSortByTitle"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewSortByTitle"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            ElseIf rdbSortByOriginalOrder.Checked = True Then
                CType(.tlbManager.Tools("tsbProjectViewSortByOriginalOrder"), StateButtonTool).Checked = True
                Dim _args As New ToolClickEventArgs(.tlbManager.Tools("tsbProjectViewSortByOriginalOrder"), Nothing)
                .tlbManager_ToolClick(Nothing, _args)
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Sets the pane checkbox from saved options, the view buttons from the list view's style, and
    ''' the sort buttons from the toolbar state. Always returns True.
    ''' </summary>
    Private Function InitializeOptions() As Boolean
        chkiewRightPane.Checked = VST.OptionData.ViewRightPane

        With frmMain
            'view type
            Select Case .lvwProject.View
                Case UltraListViewStyle.Details
                    rdbViewIconDetails.Checked = True
                Case UltraListViewStyle.Icons
                    rdbViewIconLarge.Checked = True
                Case UltraListViewStyle.List
                    rdbViewIconList.Checked = True
                Case UltraListViewStyle.Thumbnails
                    rdbViewIconThumbnails.Checked = True
                Case UltraListViewStyle.Tiles
                    rdbViewIconTiles.Checked = True
            End Select

            ' Each sort button copies its toolbar button's checked state, so the dialog starts
            ' with the sort that is active on the main form.
            rdbSortByName.Checked = CType(.tlbManager.Tools("tsbProjectViewSortByName"), StateButtonTool).Checked
            rdbSortBySize.Checked = CType(.tlbManager.Tools("tsbProjectViewSortBySize"), StateButtonTool).Checked
            rdbSortByType.Checked = CType(.tlbManager.Tools("tsbProjectViewSortByType"), StateButtonTool).Checked
            rdbSortByDate.Checked = CType(.tlbManager.Tools("tsbProjectViewSortByDate"), StateButtonTool).Checked
            rdbSortByTitle.Checked = CType(.tlbManager.Tools("tsbProjectViewSortByTitle"), StateButtonTool).Checked
            rdbSortByOriginalOrder.Checked = CType(.tlbManager.Tools("tsbProjectViewSortByOriginalOrder"), StateButtonTool).Checked
        End With

        Return True
    End Function


    ''' <summary>
    ''' The outer loop walks positions 1 to Count and the inner loop scans every column, so columns
    ''' are added in ascending VisiblePositionInDetailsView. For example, columns at positions 2, 1
    ''' and 3 are added as 1, 2, 3. A column whose position falls outside 1..Count is never listed,
    ''' and columns that share a position are all added. Always returns True.
    ''' </summary>
    Private Function PopulateDetails() As Boolean
        Dim StartCat As Integer = 1
        Dim i As Integer
        Dim NumCats As Integer = frmMain.lvwProject.SubItemColumns.Count

        For i = StartCat To NumCats
            For Each _column As UltraListViewSubItemColumn In frmMain.lvwProject.SubItemColumns
                If _column.VisiblePositionInDetailsView = i Then
                    ' The column object itself is the list item, and it starts checked when its
                    ' detail-view visibility is Default.
                    lstDetails.Items.Add(_column, _column.VisibleInDetailsView = DefaultableBoolean.Default)
                    ' Added right after the list item, so m_Details holds the columns in the same
                    ' order lstDetails had at load.
                    m_Details.Add(New Detail(_column))
                End If
            Next
        Next

        Return True
    End Function


    ''' <summary>
    ''' Linear search by reference identity; the result is the column's index in m_Details, or -1 if
    ''' it is not there.
    ''' </summary>
    Private Function Column2Integer(ByVal _col As UltraListViewSubItemColumn) As Integer
        Dim index As Integer = 0

        For Each _item As Detail In m_Details
            If _item.Column Is _col Then Return index
            index += 1
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Snapshot of one column's width, position and visibility taken when the dialog loads; this
    ''' form edits and reads back only Width.
    ''' </summary>
    Private Class Detail
        Private m_Column As UltraListViewSubItemColumn

        Private m_Width As Integer
        Public Property Width() As Integer
            Get
                Return m_Width
            End Get
            Set(ByVal value As Integer)
                m_Width = value
            End Set
        End Property

        Private m_Position As Integer
        Public Property Position() As Integer
            Get
                Return m_Position
            End Get
            Set(ByVal value As Integer)
                m_Position = value
            End Set
        End Property

        Private m_Visible As Boolean
        Public Property Visible() As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                m_Visible = value
            End Set
        End Property

        Public ReadOnly Property Column() As UltraListViewSubItemColumn
            Get
                Return m_Column
            End Get
        End Property

        Public Sub New(ByVal _item As UltraListViewSubItemColumn)
            m_Column = _item
            m_Width = _item.Width
            m_Position = _item.VisiblePositionInDetailsView
            ' Visible is True only for Default, the same rule the OK handler uses when it writes
            ' checked items back.
            m_Visible = (_item.VisibleInDetailsView = DefaultableBoolean.Default)
        End Sub

    End Class
End Class
