' Lets the user pick one or more data-frame columns and give each a new cell type. The constructor
' stores the active column index, the data frame and the spread columns, and Load reads all three.
' Load fills the list with one item per data-frame column, each tagged with a DataValuePair that
' links the spread column to its data-frame column. It also preselects the active column and fills
' the type combo. Activating an item shows that column's current type, and OK applies the chosen
' type to every selected item before closing.
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports CenterSpace.NMath.Stats
Imports FarPoint.Win.Spread

Public Class frmDataType


#Region "Declaration"

    Private Structure vType
        Dim Name As String
        Dim Code As Integer
    End Structure

    ''' <summary>
    ''' Zero-based list position to preselect; item k of the list stands for data-frame column k+1
    ''' and m_Columns(k).
    ''' </summary>
    Private m_ActiveColIndex As Integer
    Private m_DataFrame As DataFrame
    Private m_Columns As Columns

#End Region
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Both checks return before any column is touched, leaving the form open for another try.
        If lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Return
        End If

        If cboNewType.SelectedIndex = -1 Then
            MsgBox(mainres.GetString("stat.select.item"), MsgBoxStyle.Information)
            cboNewType.Focus()
            cboNewType.DropDown()
            Return
        End If



        Try
            Me.Cursor = Cursors.WaitCursor

            ' The combo's DataValue is the ColumnType member added in Load, so CInt yields that
            ' enum's integer.
            For Each lvwItem As UltraListViewItem In lvwColumns.SelectedItems
                Dim thisColumn As Column = CType(lvwItem.Tag, DataValuePair).Column
                ColumnChangeType(thisColumn, CInt(cboNewType.SelectedItem.DataValue), True)
            Next
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' An exception ends the loop early, so columns already changed stay changed while the
            ' dialog reports Cancel.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' Runs on success and failure alike, so the form closes either way once validation has
            ' passed.
            Me.Close()
        End Try

    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmDataType_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Setting Cancel stops the default help handling; both help routes open the topic named
        ' from the form name without "frm", giving "DataType.htm".
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmDataType_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmDataType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Data-frame column 0 gets no item. For example, Cols = 4 yields three items for
        ' data-frame columns 1 to 3, paired with m_Columns(0) to m_Columns(2).
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim ThisItem2 As UltraListViewItem = lvwColumns.Items.Add("")
            ThisItem2.Appearance.Image = ColumnGetImage(m_Columns(i - 1))
            ThisItem2.Value = (m_DataFrame.Item(i).Label)
            ThisItem2.Tag = New DataValuePair(m_Columns(i - 1), m_DataFrame.Item(i))
            ThisItem2 = Nothing
        Next


        ' Set the selected item
        If m_ActiveColIndex < lvwColumns.Items.Count Then
            ' Runs SelectFirstItem once per position before the active index; the selection is
            ' then replaced explicitly below.
            For j As Integer = 0 To m_ActiveColIndex - 1
                lvwColumns.PerformAction(UltraListViewAction.SelectFirstItem)
            Next

            ' Clearing first leaves the active column as the only selected item, so OK changes
            ' just that column unless the user adds more.
            lvwColumns.SelectedItems.Clear()
            lvwColumns.SelectedItems.Add(lvwColumns.Items(m_ActiveColIndex))
            lvwColumns.Items(m_ActiveColIndex).Activate()
        End If

        ' New type list
        With cboNewType.Items
            ' Each entry's DataValue is its ColumnType member, which OK_Button_Click reads back.
            .Add(ColumnType.None, mainres.GetString("variable.celltype.none")).Appearance.Image = My.Resources.celltype_none_16.ToBitmap
            .Add(ColumnType.Text, mainres.GetString("variable.celltype.text")).Appearance.Image = My.Resources.celltype_text_16.ToBitmap
            .Add(ColumnType.Number, mainres.GetString("variable.celltype.number")).Appearance.Image = My.Resources.celltype_number_16.ToBitmap
            .Add(ColumnType.Factor, mainres.GetString("variable.celltype.factor")).Appearance.Image = My.Resources.celltype_factor_16.ToBitmap
            .Add(ColumnType.General, mainres.GetString("variable.celltype.general")).Appearance.Image = My.Resources.celltype_general_16.ToBitmap

            .Add(ColumnType.Currency, mainres.GetString("variable.celltype.currency")).Appearance.Image = My.Resources.celltype_currency_16.ToBitmap
            .Add(ColumnType.DateTime, mainres.GetString("variable.celltype.datetime")).Appearance.Image = My.Resources.celltype_datetime_16.ToBitmap
            .Add(ColumnType.Percentage, mainres.GetString("variable.celltype.percent")).Appearance.Image = My.Resources.celltype_percentage_16.ToBitmap
            .Add(ColumnType.Mask, mainres.GetString("variable.celltype.mask")).Appearance.Image = My.Resources.celltype_mask_16.ToBitmap
            .Add(ColumnType.CheckBox, mainres.GetString("variable.celltype.checkbox")).Appearance.Image = My.Resources.celltype_checkbox_16.ToBitmap
            .Add(ColumnType.Empty, mainres.GetString("variable.celltype.empty")).Appearance.Image = My.Resources.celltype_empty_16.ToBitmap
        End With

        ' The header takes its caption from the list control's own Text.
        lvwColumns.MainColumn.Text = lvwColumns.Text
    End Sub


    Private Sub lvwColumns_ItemActivated(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinListView.ItemActivatedEventArgs) Handles lvwColumns.ItemActivated
        ' The tag was set in Load; the Column is also kept on txtCurrentType.Tag, and the shown
        ' text starts with a line break.
        Dim c As Column = CType(e.Item.Tag, DataValuePair).Column
        With txtCurrentType
            .Appearance.Image = ColumnGetImage(c)
            .Text = vbCrLf & Column2Text(c)
            .Tag = c
        End With
    End Sub

    ''' <summary>
    ''' The values are only stored here; Load reads them when the form is first shown.
    ''' </summary>
    Public Sub New(_ActiveColIndex As Integer, _df As DataFrame, _columns As Columns)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_ActiveColIndex = _ActiveColIndex
        m_DataFrame = _df
        m_Columns = _columns
    End Sub
End Class
