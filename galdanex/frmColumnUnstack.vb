' Unstacks one or more columns into a target sheet, splitting each selected column's values into
' new columns by the distinct values of a grouping column. The constructor captures the workbook,
' data frame and active column index. Load fills the column list, the grouping combo and the sheet
' combo from them. OK reads the selections, builds one DFGenericColumn per group level and writes
' each into the next free column of the target sheet, while ResolveColumnlabel and IsDuplicated
' keep the new labels unique among that sheet's used columns.
Imports FarPoint.Win.Spread
Imports CenterSpace.NMath.Stats
Public Class frmColumnUnstack
    Private m_DataFrame As DataFrame
    Private m_loading As Boolean = True
    Private m_Book As FpSpread
    ''' <summary>
    ''' Captured in the constructor and used by Load to preselect the matching item in the column
    ''' list.
    ''' </summary>
    Private m_ActiveColIndex As Integer
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Both a source column and a grouping column must be chosen; otherwise the dialog stays
        ' open with focus on the missing input.
        If Me.lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            Me.lvwColumns.Focus()
            Exit Sub
        End If

        If cboColumn.SelectedItem Is Nothing Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            cboColumn.Focus()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim shNewsheet As SheetView
            ' With no existing sheet picked, a new sheet is named from the typed text or, if that
            ' is blank, from a free name; it is added to the book only after it has been filled.
            If cboSheet.SelectedItem Is Nothing Then
                shNewsheet = New SheetView
                shNewsheet.SheetName = cboSheet.Text.Trim
                If shNewsheet.SheetName = "" Then
                    shNewsheet.SheetName = VST.SheetGetFreeName(m_Book.Sheets, "")
                End If
            Else
                shNewsheet = CType(cboSheet.SelectedItem.Tag, SheetView)
            End If
            Dim col As DFColumn
            col = CType(cboColumn.SelectedItem.DataValue, DFColumn)
            For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In Me.lvwColumns.SelectedItems
                Dim site As DFColumn = CType(item.Tag, DFColumn)
                ' The keys of Counts are the distinct values of the grouping column; they become
                ' the group levels and the order of the new columns.
                Dim levels = StatsFunctions.Counts(CType(cboColumn.SelectedItem.DataValue, IDFColumn))
                Dim arrCols As ArrayList = New ArrayList(levels.Keys)
                Dim newcols As Dictionary(Of String, DFColumn) = New Dictionary(Of String, DFColumn)
                ' Widens the sheet so every level fits after the last used data column; for
                ' example, a last used column of 2 with 3 levels gives at least 6 columns.
                shNewsheet.ColumnCount = Math.Max(shNewsheet.ColumnCount, arrCols.Count + shNewsheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1)
                For Each ky In arrCols
                    newcols.Add(ky.ToString, CType(New DFGenericColumn(ky.ToString), DFColumn))
                Next

                ' Rows are scanned up to the active sheet's last data row; each source value goes
                ' to the group whose key text equals the grouping cell's text, and a row matching
                ' no key is dropped.
                For row As Integer = 0 To m_Book.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    For index As Integer = 0 To arrCols.Count - 1
                        If col(row).ToString = arrCols(index).ToString Then
                            newcols(arrCols(index).ToString).Add(site(row))
                            Exit For
                        End If
                    Next

                Next

                For Each ky As String In newcols.Keys
                    ' Row count grows to the longest group so no value is cut off.
                    shNewsheet.RowCount = Math.Max(shNewsheet.RowCount, newcols(ky).Count)
                    With shNewsheet.Columns(shNewsheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data))
                    End With
                    ' Labels take the form source name, underscore, level, such as "Weight_A",
                    ' with "_1", "_2" and so on appended if that label is already used.
                    shNewsheet.Columns(1 + shNewsheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)).Label = ResolveColumnlabel(site.Name & "_" & ky, shNewsheet)
                    ' Joining with newlines makes the clip paste put each value of the group on
                    ' its own row in the column just past the last used one.
                    shNewsheet.SetClipValue(-1, 1 + shNewsheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data), -1, 1, Join(newcols(ky).ToStringArray, vbNewLine))
                Next
            Next
            If cboSheet.SelectedItem Is Nothing Then
                m_Book.Sheets.Add(shNewsheet)
            End If
            m_Book.ActiveSheet = shNewsheet
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmColumnUnstack_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmColumnUnstack_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The help topic comes from the form name without "frm", e.g. "ColumnUnstack.htm".
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnUnstack_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnUnstack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Dim cols As FarPoint.Win.Spread.Columns = m_Book.ActiveSheet.Columns

        ' Data frame column 0 is skipped, and frame column index is paired with sheet column index
        ' - 1 for its label and icon.
        For index As Integer = 1 To m_DataFrame.Cols - 1
            With Me.lvwColumns.Items.Add("")
                .Appearance.Image = VST.ColumnGetImage(cols(index - 1))
                .Value = m_DataFrame(index).Label
                .Tag = m_DataFrame(index)
            End With

            Me.cboColumn.Items.Add(m_DataFrame(index), cols(index - 1).Label).Appearance.Image = VST.ColumnGetImage(cols(index - 1))
        Next


        For Each sh As SheetView In m_Book.Sheets
            With Me.cboSheet.Items.Add(sh.SheetName)
                .DisplayText = sh.SheetName
                .Appearance.Image = My.Resources.sheet16.ToBitmap
                .Tag = sh
            End With
        Next


        Me.cboColumn.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete
        Me.cboSheet.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete

        ' Preselects the item for the active sheet column, then advances SelectNextItem once per
        ' preceding item, e.g. twice for index 2.
        If m_ActiveColIndex < Me.lvwColumns.Items.Count Then
            Me.lvwColumns.SelectedItems.Add(Me.lvwColumns.Items(m_ActiveColIndex))
            For index As Integer = 0 To m_ActiveColIndex - 1
                Me.lvwColumns.PerformAction(Infragistics.Win.UltraWinListView.UltraListViewAction.SelectNextItem)
            Next
        End If
        lvwColumns.MainColumn.Text = Me.lvwColumns.Text

    End Sub

    ''' <summary>
    ''' Tries the key itself first, then the key with suffixes _1, _2, … until IsDuplicated finds no
    ''' clash.
    ''' </summary>
    Private Function ResolveColumnlabel(ByVal key As String, ByVal shv As SheetView) As String
        Dim iIndex As Integer = 0
        Dim newkey As String = key
        Do While IsDuplicated(newkey, shv)
            iIndex += 1
            newkey = key + "_" + iIndex.ToString()
        Loop
        Return newkey
    End Function

    ''' <summary>
    ''' Compares case-insensitively against the labels of columns 0 through the last data column, so
    ''' columns beyond that are not checked.
    ''' </summary>
    Private Function IsDuplicated(ByVal label As String, ByVal shv As SheetView) As Boolean
        For index As Integer = 0 To shv.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
            If shv.Columns(index).Label.ToLower = label.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' The book's active column is read here, before Load runs.
    ''' </summary>
    Public Sub New(ByVal _book As FpSpread, ByVal _df As DataFrame)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        Me.m_ActiveColIndex = _book.ActiveSheet.ActiveColumnIndex
        Me.m_DataFrame = _df
        m_Book = _book

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
