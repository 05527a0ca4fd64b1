' Fills the main window's right-hand list view with one row for each child of the node chosen in
' the project tree. The node's Tag decides what a row is. A sheet lists its used columns, and a
' dictionary of vectors or of matrices lists its entries. A book form lists its child nodes. The
' Book root lists the book forms under it, and the Chart, Report and Script roots list the
' matching open MDI child windows; any other node lists grid forms and docked panes. Each row
' keeps the object it describes in its Tag, and its sub-items are filled by column key. Layout of
' both controls is resumed in Finally on every exit, and any exception is logged and turned into a
' False return.
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinListView

Partial Public Module VST


    ''' <summary>
    ''' Updates the listview with the information of the current selected node in the Project Explorer
    ''' </summary>
    Public Function UpdateListView(Optional ByVal Node As UltraTreeNode = Nothing) As Boolean
        ' All the work sits in one Try block, so the Finally block resumes layout on every way
        ' out, including the early Return False exits.
        Try
            ' When the right pane option is off, the list is neither cleared nor refilled, so it
            ' keeps whatever rows it showed before, and the caller gets False.
            If OptionData.ViewRightPane = False Then
                Return False
            End If

            ' Suspending layout on the tree and the list batches the many Add and sub-item writes
            ' that follow into one relayout when the Finally block resumes them.
            frmMain.tvwProject.SuspendLayout()
            frmMain.lvwProject.SuspendLayout()

            ' The list is cleared before the node is resolved, so with no argument and no
            ' selection the pane ends up empty and False is returned.
            frmMain.lvwProject.Items.Clear()

            ' Index is the running one-based row number for the dictionary branches; it starts at
            ' its default of zero and is raised before each row is added.
            Dim Index As Integer
            Dim Size As Integer

            ' An explicit Node argument takes priority; otherwise only the first selected tree
            ' node is used, even when several are selected.
            If Node Is Nothing Then
                If frmMain.tvwProject.SelectedNodes.Count = 0 Then
                    Return False
                Else
                    Node = frmMain.tvwProject.SelectedNodes(0)
                End If
            End If

            'Sheet
            If TypeOf Node.Tag Is SheetView Then
                Dim Sheet As SheetView
                Dim Column As Column
                Dim Item As UltraListViewItem
                Sheet = Node.Tag
                ' GetLastNonEmptyRow gives the zero-based index of the last row holding data, so
                ' adding one gives the used row count. For example, data ending at row index 9
                ' gives Size 10, and that same value is shown for every column row.
                Size = Sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

                ' Columns are visited in order, and the loop exits at the first column past the
                ' last one holding data, so trailing empty columns get no row. For example, if
                ' data ends at column index 3, only columns 0 to 3 are listed.
                For Each Column In Sheet.Columns
                    If Column.Index > Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
                    ' The item key joins the label and the zero-based index, so a column labelled
                    ' Age at index 2 gets the key Age_2, and two columns with the same label still
                    ' get distinct keys. The visible Value is the label alone.
                    Item = frmMain.lvwProject.Items.Add(Column.Label & "_" & Column.Index.ToString)
                    Item.Tag = Column
                    Item.Value = Column.Label
                    ' The icon follows the type that Column2Type derives for the column; a type
                    ' not named in this Select leaves the item without an image.
                    Select Case Column2Type(Column)
                        Case ColumnType.Empty
                            Item.Appearance.Image = My.Resources.celltype_empty_64.ToBitmap
                        Case ColumnType.None
                            Item.Appearance.Image = My.Resources.celltype_none_64.ToBitmap
                        Case ColumnType.General
                            Item.Appearance.Image = My.Resources.celltype_general_64.ToBitmap
                        Case ColumnType.Number
                            Item.Appearance.Image = My.Resources.celltype_number_64.ToBitmap
                        Case ColumnType.Currency
                            Item.Appearance.Image = My.Resources.celltype_currency_64.ToBitmap
                        Case ColumnType.DateTime
                            Item.Appearance.Image = My.Resources.celltype_datetime_64.ToBitmap
                        Case ColumnType.Percentage
                            Item.Appearance.Image = My.Resources.celltype_percentage_64.ToBitmap
                        Case ColumnType.Text
                            Item.Appearance.Image = My.Resources.celltype_text_64.ToBitmap
                        Case ColumnType.Factor
                            Item.Appearance.Image = My.Resources.celltype_factor_64.ToBitmap
                        Case ColumnType.CheckBox
                            Item.Appearance.Image = My.Resources.celltype_checkbox_64.ToBitmap
                        Case ColumnType.Mask
                            Item.Appearance.Image = My.Resources.celltype_mask_64.ToBitmap
                    End Select
                    ' The Index column is shown one-based, so column index 0 appears as 1.
                    Item.SubItems("clhIndex").Value = Column.Index + 1
                    ' Column2Type is evaluated a second time here to fill the Type column with the
                    ' same value that chose the icon.
                    Item.SubItems("clhType").Value = Column2Type(Column)
                    Item.SubItems("clhSize").Value = Size
                    Item.SubItems("clhWidth").Value = Column.Width
                    Item.SubItems("clhPageBreak").Value = Column.PageBreak
                    Item.SubItems("clhVisible").Value = Column.Visible
                    Item.SubItems("clhLocked").Value = Column.Locked
                    Item.SubItems("clhResizable").Value = Column.Resizable
                    Item.SubItems("clhAllowAutoSort").Value = Column.AllowAutoSort
                    ' Clearing the local variable only drops this reference; the item stays in the
                    ' list because the Items collection holds it.
                    Item = Nothing
                Next
                Sheet = Nothing
                'DataVectors
            ElseIf TypeOf Node.Tag Is Dictionary(Of String, DataVector) Then
                Dim DataVectors As Dictionary(Of String, DataVector)
                Dim Key As String
                ' Rows follow the dictionary's enumeration order and are numbered from 1 through
                ' Index.
                DataVectors = Node.Tag
                For Each Key In DataVectors.Keys
                    Index += 1
                    Dim Item As UltraListViewItem
                    ' Both the item key and the displayed text are taken from the vector's Text
                    ' property, not from the dictionary key.
                    Item = frmMain.lvwProject.Items.Add(DataVectors(Key).Text, DataVectors(Key).Text)
                    Item.Appearance.Image = My.Resources.DataBase_128.ToBitmap
                    ' The ItemVector pairs the vector with the XData of the book form held in the
                    ' parent node's Tag. The cast therefore requires this node to sit directly
                    ' under a node tagged with a frmBook.
                    Item.Tag = New ItemVector(DataVectors(Key), CType(Node.Parent.Tag, frmBook).XData)
                    Item.SubItems("clhIndex").Value = CInt(Index)
                    Item.SubItems("clhType").Value = "Vector"
                    ' For a vector, Size is the number of rows in its table.
                    Item.SubItems("clhSize").Value = DataVectors(Key).Table.Rows.Count
                    Item = Nothing
                Next
            ElseIf TypeOf Node.Tag Is Dictionary(Of String, DataMatrix) Then
                Dim DataMatrix As Dictionary(Of String, DataMatrix)
                Dim Key As String
                DataMatrix = Node.Tag
                For Each Key In DataMatrix.Keys
                    Index += 1
                    Dim Item As UltraListViewItem
                    Item = frmMain.lvwProject.Items.Add(DataMatrix(Key).Text, DataMatrix(Key).Text)
                    Item.Appearance.Image = My.Resources.DataBase_128.ToBitmap
                    ' As with vectors, the parent node's Tag must be a frmBook so that its XData
                    ' can go into the ItemMatrix.
                    Item.Tag = New ItemMatrix(DataMatrix(Key), CType(Node.Parent.Tag, frmBook).XData)
                    Item.SubItems("clhIndex").Value = CInt(Index)
                    Item.SubItems("clhType").Value = "Matrix"
                    ' Size is written as rows x columns, so a table with 20 rows and 3 columns
                    ' shows 20 x 3.
                    Item.SubItems("clhSize").Value = DataMatrix(Key).Table.Rows.Count.ToString + " x " + DataMatrix(Key).Table.Columns.Count.ToString
                    Item = Nothing
                Next
                'Matrices, Vectors
            ElseIf TypeOf Node.Tag Is frmBook Then
                Dim Child As UltraTreeNode
                ' Each child tree node of the book becomes one row, and its Index column is the
                ' child's position among its siblings plus one.
                For Each Child In CType(Node, UltraTreeNode).Nodes
                    If TypeOf Child.Tag Is SheetView Then
                        Dim Sheet As SheetView = Child.Tag
                        ' The tree node's text is reset from the sheet's current name, so a
                        ' renamed sheet is corrected in the tree each time its book is listed.
                        Child.Text = Sheet.SheetName
                        Dim Item As UltraListViewItem = frmMain.lvwProject.Items.Add(Sheet.SheetName)
                        Item.Tag = Sheet
                        Item.Value = Sheet.SheetName
                        Item.Appearance.Image = My.Resources.DataBook2_128.ToBitmap
                        Item.SubItems("clhIndex").Value = Child.Index + 1
                        Item.SubItems("clhType").Value = "DataSheet"
                        ' Size, column count and row count all come from the last non-empty cell
                        ' plus one. For example, data through row index 49 and column index 4
                        ' gives 50 x 5, a column count of 5 and a row count of 5.
                        Item.SubItems("clhSize").Value = Sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1 & " x " & Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
                        Item.SubItems("clhColumnCount").Value = Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
                        Item.SubItems("clhRowCount").Value = Sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                        Item.SubItems("clhVisible").Value = Sheet.Visible
                        ' The Locked column reports the sheet's Protect flag.
                        Item.SubItems("clhLocked").Value = Sheet.Protect
                        Item = Nothing
                    Else
                        ' Children not tagged with a sheet are keyed by the tree node's Key and
                        ' keep its Tag, which the Select below casts to the matching dictionary
                        ' type.
                        Dim Item As UltraListViewItem = frmMain.lvwProject.Items.Add(Child.Key)
                        Item.Tag = Child.Tag
                        Item.Value = Child.Text
                        Item.Appearance.Image = My.Resources.DataBase_128.ToBitmap
                        Item.SubItems("clhIndex").Value = Child.Index + 1
                        ' The type and size are chosen by matching the item's Text against exactly
                        ' Matrices or Vectors. Size is then the number of entries in that
                        ' dictionary; any other text leaves both columns unset.
                        Select Case Item.Text
                            Case "Matrices"
                                Item.SubItems("clhType").Value = "Matrix"
                                Item.SubItems("clhSize").Value = CType(Child.Tag, Dictionary(Of String, DataMatrix)).Count
                            Case "Vectors"
                                Item.SubItems("clhType").Value = "Vector"
                                Item.SubItems("clhSize").Value = CType(Child.Tag, Dictionary(Of String, DataVector)).Count
                        End Select
                        Item = Nothing
                    End If
                Next
            ElseIf Node Is frmMain.tvwProject.Nodes(DocumentClass.Book.ToString) Then
                Dim Child As UltraTreeNode
                Dim XData As VSTData = Nothing
                ' Every child of the Book root has its Tag cast to frmBook, so each must carry a
                ' book form; the row is keyed by the child node's Key.
                For Each Child In Node.Nodes
                    Dim Item As UltraListViewItem = frmMain.lvwProject.Items.Add(Child.Key)
                    XData = Nothing
                    Item.Tag = Child.Tag
                    Item.Value = Child.Text
                    Item.SubItems("clhIndex").Value = Child.Index + 1
                    Item.Appearance.Image = My.Resources.DataBook2_128.ToBitmap
                    ' The book's XData summary fills the metadata columns. Created and Modified
                    ' are stored as they are here, while Report and Grid rows store them as long
                    ' date strings.
                    XData = CType(Child.Tag, frmBook).XData
                    Item.SubItems("clhType").Value = "DataBook"
                    Item.SubItems("clhSize").Value = XData.Summary.Size
                    Item.SubItems("clhCreated").Value = XData.Summary.Created
                    Item.SubItems("clhModified").Value = XData.Summary.Modified
                    Item.SubItems("clhTitle").Value = XData.Summary.Title
                    Item.SubItems("clhSubject").Value = XData.Summary.Subject
                    Item.SubItems("clhAuthor").Value = XData.Summary.Author
                    Item.SubItems("clhCategory").Value = XData.Summary.Category
                    Item.SubItems("clhKeyword").Value = XData.Summary.Keyword
                    Item.SubItems("clhComment").Value = XData.Summary.Comment
                    Item.SubItems("clhLocation").Value = XData.Summary.Location
                    Item.SubItems("clhAccessed").Value = XData.Summary.Accessed
                    ' Changed is true when the book form's caption contains an asterisk.
                    Item.SubItems("clhChanged").Value = CType(Child.Tag, frmBook).Text.Contains("*")
                    Item = Nothing
                Next
            ElseIf Node Is frmMain.tvwProject.Nodes(DocumentClass.Chart.ToString) Then
                Dim XData As VSTData
                Dim i As Integer
                XData = Nothing
                Dim Chart As C1.Win.C1Chart.C1Chart
                For Each ufChild As Form In frmMain.MdiChildren
                    If TypeOf ufChild Is frmChart Then
                        i += 1
                        XData = CType(ufChild, frmChart).XData
                        Chart = CType(ufChild, frmChart).Chart
                        Dim Item As UltraListViewItem
                        ' The key is the chart's XData name, and the displayed Value is the
                        ' caption with every asterisk removed, so a caption of Sales* shows Sales.
                        Item = frmMain.lvwProject.Items.Add(XData.Name)
                        Item.Tag = ufChild
                        Item.Value = ufChild.Text.Replace("*", "")
                        Item.Appearance.Image = My.Resources.DataChart2_128.ToBitmap
                        Item.SubItems("clhIndex").Value = CInt(i)
                        Item.SubItems("clhType").Value = "DataChart"
                        Item.SubItems("clhSize").Value = XData.Summary.Size
                        Item.SubItems("clhCreated").Value = XData.Summary.Created
                        Item.SubItems("clhModified").Value = XData.Summary.Modified
                        Item.SubItems("clhTitle").Value = XData.Summary.Title
                        Item.SubItems("clhSubject").Value = XData.Summary.Subject
                        Item.SubItems("clhAuthor").Value = XData.Summary.Author
                        Item.SubItems("clhCategory").Value = XData.Summary.Category
                        Item.SubItems("clhKeyword").Value = XData.Summary.Keyword
                        Item.SubItems("clhComment").Value = XData.Summary.Comment
                        Item.SubItems("clhLocation").Value = XData.Summary.Location
                        Item.SubItems("clhAccessed").Value = XData.Summary.Accessed
                        Item.SubItems("clhChanged").Value = CType(ufChild, frmChart).Text.Contains("*")
                        ' Chart type and series count come from the first chart group only, and
                        ' the point count from its first series. If that group has no series, the
                        ' point count shows 0.
                        Item.SubItems("clhChartType").Value = Chart.ChartGroups(0).ChartType.ToString
                        Item.SubItems("clhSeries").Value = Chart.ChartGroups(0).ChartData.SeriesList.Count
                        Item.SubItems("clhPoints").Value = If(Chart.ChartGroups(0).ChartData.SeriesList.Count > 0, Chart.ChartGroups(0).ChartData.SeriesList(0).PointData.Length, 0)
                        Item = Nothing
                    End If
                Next
            ElseIf Node Is frmMain.tvwProject.Nodes(DocumentClass.Report.ToString) Then
                Dim XData As VSTData
                Dim i As Integer
                XData = Nothing
                For Each ufChild As Form In frmMain.MdiChildren
                    If TypeOf ufChild Is frmReport Then
                        i += 1
                        XData = CType(ufChild, frmReport).XData
                        Dim Item As UltraListViewItem
                        Item = frmMain.lvwProject.Items.Add(XData.Name)
                        Item.Tag = ufChild
                        Item.Value = ufChild.Text.Replace("*", "")
                        Item.Appearance.Image = My.Resources.DataReport_128.ToBitmap
                        Item.SubItems("clhIndex").Value = CInt(i)
                        Item.SubItems("clhType").Value = "Report"
                        Item.SubItems("clhSize").Value = XData.Summary.Size
                        ' For reports, Created and Modified are turned into long date strings
                        ' rather than stored as date values.
                        Item.SubItems("clhCreated").Value = XData.Summary.Created.ToLongDateString
                        Item.SubItems("clhModified").Value = XData.Summary.Modified.ToLongDateString
                        Item.SubItems("clhTitle").Value = XData.Summary.Title
                        Item.SubItems("clhSubject").Value = XData.Summary.Subject
                        Item.SubItems("clhAuthor").Value = XData.Summary.Author
                        Item.SubItems("clhCategory").Value = XData.Summary.Category
                        Item.SubItems("clhKeyword").Value = XData.Summary.Keyword
                        Item.SubItems("clhComment").Value = XData.Summary.Comment
                        Item.SubItems("clhLocation").Value = XData.Summary.Location
                        Item.SubItems("clhAccessed").Value = XData.Summary.Accessed
                        Item.SubItems("clhChanged").Value = CType(ufChild, frmReport).Text.Contains("*")
                        ' Lines is the number of entries in the report control's Lines array, and
                        ' TextLength is its character count.
                        Item.SubItems("clhLines").Value = CType(ufChild, frmReport).Report.Lines.Length
                        Item.SubItems("clhTextLength").Value = CType(ufChild, frmReport).Report.TextLength
                        Item = Nothing
                    End If
                Next
            ElseIf Node Is frmMain.tvwProject.Nodes(DocumentClass.Script.ToString) Then
                Dim XData As VSTData
                Dim i As Integer
                XData = Nothing
                For Each ufChild As Form In frmMain.MdiChildren
                    If TypeOf ufChild Is frmScript Then
                        i += 1
                        XData = CType(ufChild, frmScript).XData
                        Dim Item As UltraListViewItem
                        Dim FileExtension As String
                        Item = frmMain.lvwProject.Items.Add(XData.Name)
                        Item.Tag = ufChild
                        Item.Value = ufChild.Text.Replace("*", "")
                        Item.Appearance.Image = My.Resources.DataScript_128.ToBitmap
                        ' When the summary has a file name, the icon is refined by its lower-cased
                        ' extension, so .SQL and .sql both pick the SQL icon. A missing file name
                        ' or an unmatched extension keeps the generic icon.
                        If XData.Summary.FileName IsNot Nothing Then
                            FileExtension = System.IO.Path.GetExtension(XData.Summary.FileName).ToLower
                            If FileExtension = ".c" Then
                                Item.Appearance.Image = My.Resources.script_c_128.ToBitmap
                            ElseIf FileExtension = ".cs" Then
                                Item.Appearance.Image = My.Resources.script_cs_128.ToBitmap
                            ElseIf FileExtension = ".html" OrElse FileExtension = ".htm" Then
                                Item.Appearance.Image = My.Resources.script_html_128.ToBitmap
                            ElseIf FileExtension = ".java" OrElse FileExtension = ".js" Then
                                Item.Appearance.Image = My.Resources.script_java_128.ToBitmap
                            ElseIf FileExtension = ".pas" Then
                                Item.Appearance.Image = My.Resources.script_pascal_128.ToBitmap
                            ElseIf FileExtension = ".sql" Then
                                Item.Appearance.Image = My.Resources.script_sql_128.ToBitmap
                            ElseIf FileExtension = ".vb" OrElse FileExtension = ".vbs" Then
                                Item.Appearance.Image = My.Resources.script_vb_128.ToBitmap
                            ElseIf FileExtension = ".xml" Then
                                Item.Appearance.Image = My.Resources.script_xml_128.ToBitmap
                            ElseIf FileExtension = ".r" Then
                                Item.Appearance.Image = My.Resources.script_R_128.ToBitmap
                            End If
                        End If
                        Item.SubItems("clhIndex").Value = CInt(i)
                        Item.SubItems("clhType").Value = "Script"
                        Item.SubItems("clhSize").Value = XData.Summary.Size
                        Item.SubItems("clhCreated").Value = XData.Summary.Created
                        Item.SubItems("clhModified").Value = XData.Summary.Modified
                        Item.SubItems("clhTitle").Value = XData.Summary.Title
                        Item.SubItems("clhSubject").Value = XData.Summary.Subject
                        Item.SubItems("clhAuthor").Value = XData.Summary.Author
                        Item.SubItems("clhCategory").Value = XData.Summary.Category
                        Item.SubItems("clhKeyword").Value = XData.Summary.Keyword
                        Item.SubItems("clhComment").Value = XData.Summary.Comment
                        ' Lines counts the editor's line entries and TextLength counts the
                        ' characters of its full text.
                        Item.SubItems("clhLines").Value = CType(ufChild, frmScript).Script.Lines.Length
                        Item.SubItems("clhTextLength").Value = CType(ufChild, frmScript).Script.Text.Length
                        Item.SubItems("clhChanged").Value = CType(ufChild, frmScript).Text.Contains("*")
                        Item.SubItems("clhLocation").Value = XData.Summary.Location
                        Item.SubItems("clhAccessed").Value = XData.Summary.Accessed
                        Item = Nothing
                    End If
                Next
            Else
                ' Any other node ends up here, and the MDI children are listed as grids and docked
                ' panes.
                Dim XData As VSTData
                Dim i As Integer
                XData = Nothing
                Dim strKey As String
                For Each ufChild As Form In frmMain.MdiChildren
                    ' Books, charts, reports and scripts are skipped because their roots list
                    ' them. Forms that match none of the checks get no row and do not advance i,
                    ' so the numbering stays contiguous.
                    If TypeOf ufChild Is frmBook Then
                        Continue For
                    ElseIf TypeOf ufChild Is frmChart Then
                        Continue For
                    ElseIf TypeOf ufChild Is frmReport Then
                        Continue For
                    ElseIf TypeOf ufChild Is frmScript Then
                        Continue For
                    ElseIf TypeOf ufChild Is frmGrid Then
                        i += 1
                        ' A grid row uses the same summary fields as the other documents, with
                        ' long date strings for Created and Modified.
                        XData = CType(ufChild, frmGrid).XData
                        Dim Item As UltraListViewItem
                        Item = frmMain.lvwProject.Items.Add(XData.Name)
                        Item.Tag = ufChild
                        Item.Value = ufChild.Text.Replace("*", "")
                        Item.Appearance.Image = My.Resources.DataGrid2_128.ToBitmap
                        Item.SubItems("clhIndex").Value = CInt(i)
                        Item.SubItems("clhType").Value = "DataGrid"
                        Item.SubItems("clhSize").Value = XData.Summary.Size
                        Item.SubItems("clhCreated").Value = XData.Summary.Created.ToLongDateString
                        Item.SubItems("clhModified").Value = XData.Summary.Modified.ToLongDateString
                        Item.SubItems("clhTitle").Value = XData.Summary.Title
                        Item.SubItems("clhSubject").Value = XData.Summary.Subject
                        Item.SubItems("clhAuthor").Value = XData.Summary.Author
                        Item.SubItems("clhCategory").Value = XData.Summary.Category
                        Item.SubItems("clhKeyword").Value = XData.Summary.Keyword
                        Item.SubItems("clhComment").Value = XData.Summary.Comment
                        Item.SubItems("clhLocation").Value = XData.Summary.Location
                        Item.SubItems("clhAccessed").Value = XData.Summary.Accessed
                        Item.SubItems("clhChanged").Value = CType(ufChild, frmGrid).Text.Contains("*")
                        ' The column and row counts are the counts of the grid's Cols and Rows
                        ' collections.
                        Item.SubItems("clhColumnCount").Value = CType(ufChild, frmGrid).Grid.Cols.Count
                        Item.SubItems("clhRowCount").Value = CType(ufChild, frmGrid).Grid.Rows.Count
                        Item = Nothing
                    ElseIf TypeOf ufChild Is Infragistics.Win.UltraWinDock.MdiChildForm Then
                        i += 1
                        strKey = CType(ufChild, Infragistics.Win.UltraWinDock.MdiChildForm).Pane.Key
                        Dim Item As UltraListViewItem
                        Item = frmMain.lvwProject.Items.Add(strKey)
                        Item.Tag = ufChild
                        Item.Value = ufChild.Text
                        Item.SubItems("clhIndex").Value = CInt(i)
                        Item.SubItems("clhType").Value = strKey
                        ' Known pane keys get their own icons, and any other key falls back to the
                        ' generic panel icon.
                        Select Case strKey
                            Case "BrowserWindow"
                                Item.Appearance.Image = My.Resources.InternetWebBrowser_128.ToBitmap
                            Case "CommandWindow"
                                Item.Appearance.Image = My.Resources.CommandWindow_128.ToBitmap
                            Case "CommandHistory"
                                Item.Appearance.Image = My.Resources.command_history_128.ToBitmap
                            Case "ErrorList"
                                Item.Appearance.Image = My.Resources.ErrorList2_128.ToBitmap
                            Case "Property"
                                Item.Appearance.Image = My.Resources.properties_128.ToBitmap
                            Case "Project"
                                Item.Appearance.Image = My.Resources.project_128.ToBitmap
                            Case Else
                                Item.Appearance.Image = My.Resources.panel_128.ToBitmap
                        End Select
                        Item = Nothing
                    End If
                Next
            End If
            ' True is returned once a branch completes, even if it added no rows.
            Return True
        Catch ex As Exception
            ' An exception is logged as an error before False is returned; rows added before the
            ' failure stay in the list.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' Layout is resumed on both controls on every path, including the early returns and
            ' the exception path.
            frmMain.tvwProject.ResumeLayout()
            frmMain.lvwProject.ResumeLayout()
        End Try
    End Function

End Module
