' Edits the list of permitted items for a spreadsheet column and copies it onto every column from
' that column's Index through Index2. Load shows the list stored in the column's VSTValidation
' tag, or the levels VST.ColumnLevels reports when that list is empty. OK rebuilds the list from
' the text box lines and writes it into each column's VSTValidation tag. When the check box is
' ticked, OK also feeds the list to each column's auto-complete source.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Public Class frmColumnList

    ''' <summary>
    ''' Shared by Load, OK and AutoComplete; AutoComplete reads it, so OK must rebuild it before
    ''' calling AutoComplete.
    ''' </summary>
    Private m_list As New List(Of String)
    Private m_Column As Column

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' A fresh list is needed because Load may have pointed m_list at a column's own ItemList,
        ' and clearing that ItemList below would otherwise empty m_list too. Lines " a", "b", ""
        ' and "a " yield a, b: each line is trimmed, blanks are dropped and duplicates, compared
        ' case-sensitively, are kept once.
        m_list = New List(Of String)
        For Each item As String In txtItemList.Lines
            item = item.Trim()
            If item = "" Then Continue For
            If m_list.Contains(item) Then Continue For
            m_list.Add(item)
        Next

        For index As Integer = m_Column.Index To m_Column.Index2
            ' A tag of any other type is replaced, so that object is no longer on the column.
            If m_Column.Parent(index).Tag Is Nothing OrElse _
                Not TypeOf m_Column.Parent(index).Tag Is VSTValidation Then
                m_Column.Parent(index).Tag = New VSTValidation(False)
            End If
            CType(m_Column.Parent(index).Tag, VSTValidation).ItemList.Clear()
            CType(m_Column.Parent(index).Tag, VSTValidation).ItemList.AddRange(m_list.ToArray)


            ' Uses the m_list just built, so every column in the range gets the same suggestions.
            If chkAutoComplete.Checked Then AutoComplete(m_Column.Parent(index))

        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub


    ''' <summary>
    ''' Runs on each activation, not only the first, so focus returns to the list whenever the
    ''' dialog is reactivated.
    ''' </summary>
    Private Sub frmColumnList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        txtItemList.Focus()

    End Sub

    Private Sub frmColumnList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        If m_Column.Tag IsNot Nothing AndAlso TypeOf (m_Column.Tag) Is VSTValidation Then
            ' m_list now refers to the tag's own list instance rather than a copy, which is why OK
            ' replaces m_list before clearing tags.
            m_list = CType(m_Column.Tag, VSTValidation).ItemList
        End If


        ' Falls back to the column's levels both when there is no tag and when the stored list is
        ' empty.
        If (m_list.Count = 0) Then
            m_list = New List(Of String)(VST.ColumnLevels(m_Column))
        End If
        txtItemList.Lines = m_list.ToArray
    End Sub


    Private Function AutoComplete(ByVal _column As Column) As Boolean

        Try

            ' A column without a cell type gets a plain text cell type before the checks below.
            If _column.CellType Is Nothing Then _column.CellType = New FarPoint.Win.Spread.CellType.TextCellType

            ' Combo cells are checked first and suggest from their list items, while other edit
            ' cells suggest from the custom source filled from m_list.
            If TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.ComboBoxCellType Then
                CType(_column.CellType, ComboBoxCellType).AutoCompleteCustomSource.Clear()
                CType(_column.CellType, ComboBoxCellType).AutoCompleteCustomSource.AddRange(m_list.ToArray)
                CType(_column.CellType, ComboBoxCellType).AutoCompleteMode = AutoCompleteMode.SuggestAppend
                CType(_column.CellType, ComboBoxCellType).AutoFillAutoCompleteCustomSource = False
                CType(_column.CellType, ComboBoxCellType).AutoCompleteSource = AutoCompleteSource.ListItems
                CType(_column.CellType, ComboBoxCellType).AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.All


            ElseIf TypeOf _column.CellType Is FarPoint.Win.Spread.CellType.EditBaseCellType Then
                CType(_column.CellType, EditBaseCellType).AutoCompleteCustomSource.Clear()
                CType(_column.CellType, EditBaseCellType).AutoCompleteCustomSource.AddRange(m_list.ToArray)
                CType(_column.CellType, EditBaseCellType).AutoCompleteMode = AutoCompleteMode.SuggestAppend
                CType(_column.CellType, EditBaseCellType).AutoFillAutoCompleteCustomSource = False
                CType(_column.CellType, EditBaseCellType).AutoCompleteSource = AutoCompleteSource.CustomSource
                CType(_column.CellType, EditBaseCellType).AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.All

            End If


            Return True
        Catch ex As Exception
            ' Any failure while configuring the cell type is reported only as False.
            Return False
        End Try


    End Function

    Private Sub txtItemList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemList.GotFocus
        ' Clearing AcceptButton while the list has focus lets Enter add a new line instead of
        ' pressing OK; LostFocus restores it.
        AcceptButton = Nothing
    End Sub

    Private Sub txtItemList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemList.LostFocus
        AcceptButton = OK_Button
    End Sub

    Public Sub New(ByVal _column As Column)

        InitializeComponent()

        ' Stored before Load runs, which later reads this column's tag and its Index range.
        m_Column = _column
    End Sub




End Class
