' Handles the main form's chart gallery and defines a column comparer for sorting the form's list
' views. A click on a gallery item is ignored while a chart, report, grid or script window is
' active, and is also ignored when no data is active. Otherwise it opens a chart wizard on the
' active data, and when the wizard is confirmed its chart is copied into a new chart window.
' Errors in that path are logged rather than raised, and the wait cursor is reset afterwards.
#Region " frmMain "

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Fields and Properties "

#End Region


#Region " Load events and Initialization "

#End Region

#Region " Load Documents Functions "

#End Region


#Region " Import Methods "

#End Region


#Region " FONT Methods "

#Region " Menu Handlers "

#End Region


#End Region

#Region " Cell Handlers "

#End Region

#Region " Formatting Functions "

#End Region


#Region " Sheet Handlers "

#End Region

#Region " ListView Sorting Implementation "

    Private Enum TypeCompare
        StringSort
        IntegerSort
        DateSort
        BooleanSort
    End Enum

    ''' <summary>
    ''' Orders two UltraListViewItem objects by the value in one subitem column, comparing them as
    ''' text, integers, dates or booleans depending on the sort type it was built with.
    ''' </summary>
    Private Class ListViewItemComparer
        Implements IComparer

        Private col As Integer
        Private m_type As TypeCompare

        Public Sub New()
            col = 0
        End Sub
        ''' <summary>
        ''' Building a comparer for any column past the first sets the main form's SubItemSorting
        ''' flag to True, and building one for column 0 sets it to False. The parameterless
        ''' constructor leaves both fields at their defaults: column 0 and StringSort, the enum's
        ''' first member.
        ''' </summary>
        Public Sub New(ByVal column As Integer, ByVal type As TypeCompare)
            col = column
            m_type = type
            My.Forms.frmMain.SubItemSorting = (col > 0)
        End Sub

        ''' <summary>
        ''' Puts False before True, so x = False and y = True gives -1, the reverse gives 1, and
        ''' equal values give 0.
        ''' </summary>
        Private Function BooleanCompare(ByVal x As Boolean, ByVal y As Boolean) As Integer
            If x = y Then
                Return 0
            ElseIf Not x Then
                If y Then
                    Return -1
                Else
                    Return 1
                End If
            Else
                Return 1
            End If
        End Function
        ''' <summary>
        ''' If either item has no subitem at the sort column, the pair is treated as equal instead
        ''' of throwing. Such items therefore keep no fixed place relative to the others.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            'Manage index beyond list limits
            If col >= CType(x, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems.Count Then
                Return 0
            End If
            If col >= CType(y, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems.Count Then
                Return 0
            End If
            'Search for the type of comparison sort to guarantee proper sorting order
            Select Case m_type
                Case TypeCompare.IntegerSort
                    ' Returns only the sign of the difference, so values 3 and 10 give
                    ' Math.Sign(-7) = -1.
                    Return Math.Sign(CInt(CType(x, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Value) - CInt(CType(y, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Value))
                Case TypeCompare.DateSort
                    Dim returnVal As Integer
                    Try
                        ' Parse the two objects passed as a parameter as a DateTime.
                        returnVal = Date.Compare(CDate(CType(x, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Value), _
                                            CDate(CType(y, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Value))
                    Catch ex As Exception
                        ' Any value that CDate cannot convert lands here, and the pair is then
                        ' ordered by the subitems' display text instead. A column that mixes valid
                        ' and invalid dates therefore sorts partly by date and partly by text.
                        returnVal = [String].Compare( _
                            CType(x, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Text, _
                            CType(y, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Text)
                    End Try
                    Return returnVal
                Case TypeCompare.BooleanSort
                    Return BooleanCompare(CBool(CType(x, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Value), CBool(CType(y, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Value))
                Case Else
                    Return [String].Compare( _
                            CType(x, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Text, _
                            CType(y, Infragistics.Win.UltraWinListView.UltraListViewItem).SubItems(col).Text)
            End Select
        End Function
    End Class

#End Region


#Region "Menu and dock handlers"

    ''' <summary>
    ''' Each window kind has its own bit, from &amp;H2 up to &amp;H400, with None set apart at
    ''' &amp;H8000, so the values can be combined and tested as flags.
    ''' </summary>
    Private Enum MDIChild As Integer
        Book = &H2
        Chart = &H4
        Report = &H8
        Grid = &H10
        Script = &H20
        DataMath = &H40
        CommandWindow = &H80
        CommandHistory = &H100
        ErrorList = &H200
        BrowserWindow = &H400
        None = &H8000
    End Enum
    Private Enum DataLayout
        Toolbar = 0
        TabbedMdi = 1
        Dock = 2
        Project = 3
    End Enum

#Region " Data Management "


#End Region

   


#End Region

#Region " MDI Windows Functions "
    Private Sub tlbManager_GalleryToolItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.GalleryToolItemEventArgs) Handles tlbManager.GalleryToolItemClick

        If TypeOf Me.ActiveMdiChild Is frmChart Then
        ElseIf TypeOf Me.ActiveMdiChild Is frmReport Then
        ElseIf TypeOf Me.ActiveMdiChild Is frmGrid Then
        ElseIf TypeOf Me.ActiveMdiChild Is frmScript Then
        Else
            If Not ActiveData Is Nothing Then
                Try
                    Cursor.Current = Cursors.WaitCursor
                    ' A failed license check is raised as an exception with a localized message.
                    ' That exception ends up in the log call below, so no wizard is opened.
                    If VSTLicenseFailed Then
                        Throw New System.Exception(mainres.GetString("reg.lock"))
                    End If
                    ' base item
                    Dim _group As Infragistics.Win.UltraWinToolbars.GalleryToolItemGroup = Nothing
                    For Each it As Infragistics.Win.UltraWinToolbars.GalleryToolItemGroup In e.GalleryTool.Groups
                        If it.Items.Contains(e.Item) Then
                            _group = it
                            Exit For
                        End If
                    Next

                    ' The wizard receives the event's own group.
                    ChartWizard(e.Item, e.Group)

                Catch ex As Exception
                    ' The error is written to the log as an Error entry, together with the
                    ' newerror sound, instead of being thrown back to the toolbar.
                    WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
                Finally
                    Cursor.Current = Cursors.Default
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the wizard from the active data frame, the clicked gallery item and group, and the
    ''' active sheet's columns. Only an OK result creates a chart window.
    ''' </summary>
    Private Function ChartWizard(ByVal _item As Infragistics.Win.UltraWinToolbars.GalleryToolItem, ByVal _group As Infragistics.Win.UltraWinToolbars.GalleryToolItemGroup) As Boolean
        Using NewWizard As New frmChartWizard(ActiveData.ActiveDataFrame(Nothing), _item, _group, ActiveData.Book.ActiveSheet.Columns)
            With NewWizard
                If .ShowDialog = DialogResult.OK Then
                    ' The chart is saved to a string while the wizard still exists, because the
                    ' Using block disposes the wizard afterwards. The new window rebuilds its own
                    ' chart from that string.
                    Dim strFile As String = .chtChart.SaveChartToString
                    With CType(Create(New frmChart, DocumentClass.Chart, False, ""), frmChart)
                        .Chart.LoadChartFromString(strFile)
                        .Chart.ToolTip.Enabled = False
                        .Chart.ToolTip.Enabled = True
                        .SetChange(True)
                        .Show()
                    End With
                End If
            End With
        End Using
        ' Returns True whether the dialog was confirmed or cancelled.
        Return True
    End Function

#End Region


End Class

#End Region
