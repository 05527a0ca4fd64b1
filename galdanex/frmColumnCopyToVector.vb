' A dialog that copies one column of the active book's data frame into a numeric vector, either a
' new one or an existing one that the user picks. The constructor captures the book's vector
' dictionary, its active data frame and its active column index. Load uses these to fill the
' column list and the vector combo. OK then reads the chosen column, optionally cleans its rows,
' and builds or updates the vector. It exposes the result through Vector and closes with OK, or
' with Cancel on error.
Option Strict On
Option Explicit On
Imports System.ComponentModel
Public Class frmColumnCopyToVector
    ''' <summary>
    ''' Assigned only in the OK path, so callers should read it after the dialog returns OK.
    ''' </summary>
    Public Vector As VST.DataVector
    ''' <summary>
    ''' Set before InitializeComponent runs and cleared on the first Activated event.
    ''' </summary>
    Private m_loading As Boolean
    Private m_Vectors As Dictionary(Of String, VST.DataVector)
    Private m_DataFrame As CenterSpace.NMath.Stats.DataFrame
    Private m_ActiveColIndex As Integer
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Only the first selected item is used; its Tag holds the data-frame column stored
            ' during Load.
            Dim col As CenterSpace.NMath.Stats.DFColumn = DirectCast(lvwColumns.SelectedItems(0).Tag, CenterSpace.NMath.Stats.DFColumn)
            Dim vec As VST.DataVector
            ' Rows are cleaned when the clean-rows option is checked, for a new vector and an
            ' existing one alike.
            If chkCleanRows.Checked = True Then col = New CenterSpace.NMath.Stats.DFNumericColumn("xx", col).Clean()
            ' With no selected item, a new vector is made from the typed name; a blank name
            ' becomes "vector_" plus the current count, e.g. "vector_3" when three vectors exist.
            If cboVector.SelectedItem Is Nothing Then
                Dim sdname As String = cboVector.Text.Trim
                If sdname = "" Then sdname = "vector_" & m_Vectors.Count.ToString
                Dim skey As String = Date.Now.Ticks.ToString
                vec = New VST.DataVector(skey, sdname, col.ToDoubleVector)
            Else
                ' An existing vector keeps its key and name; only its Table is replaced.
                vec = DirectCast(cboVector.SelectedItem.DataValue, VST.DataVector)
                vec.Table = col.ToDoubleVector.ToDataTable
            End If
            Me.Vector = vec
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' The error is logged and reported, and Finally still closes the form, so the caller
            ' sees Cancel.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            Me.Close()
        End Try
    End Sub


    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmColumnCopyToVector_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub


    Private Sub frmColumnCopyToVector_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The topic name comes from the form name, giving "ColumnCopyToVector.htm"; cancelling
        ' stops the default help-cursor handling.
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnCopyToVector_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmColumnCopyToVector_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The DirectCast throws if the active MDI child is not a frmBook.
        Dim cols As FarPoint.Win.Spread.Columns = DirectCast(frmMain.ActiveMdiChild, frmBook).Book.ActiveSheet.Columns


        Dim lvitem As Infragistics.Win.UltraWinListView.UltraListViewItem
        ' Frame column 0 is skipped, and frame column i takes its image from sheet column i-1; a
        ' four-column frame lists three items.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            lvitem = lvwColumns.Items.Add("")
            lvitem.Appearance.Image = VST.ColumnGetImage(cols(i - 1))
            lvitem.Value = m_DataFrame(i).Label
            lvitem.Tag = m_DataFrame(i)
            lvitem = Nothing
        Next

        'selected column
        If m_ActiveColIndex < lvwColumns.Items.Count Then
            lvwColumns.SelectedItems.Add(lvwColumns.Items(m_ActiveColIndex))
        End If

        'vector
        For Each sdv As VST.DataVector In m_Vectors.Values
            Dim vitem As Infragistics.Win.ValueListItem = cboVector.Items.Add(sdv)
            vitem.DisplayText = sdv.Text
            vitem.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            vitem = Nothing
        Next
        cboVector.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete

    End Sub

    Private Sub cboVector_Leave(sender As Object, e As EventArgs) Handles cboVector.Leave
        ' Trimming on Leave means a name typed with stray spaces is stored without them.
        cboVector.Text = cboVector.Text.Trim
    End Sub

    Public Sub New(_ActiveData As frmBook)
        m_loading = True
        InitializeComponent()
        Me.m_Vectors = _ActiveData.XData.Vectors
        Me.m_DataFrame = _ActiveData.ActiveDataFrame(Nothing)
        Me.m_ActiveColIndex = _ActiveData.Book.ActiveSheet.ActiveColumnIndex

        cboVector.Appearance.Image = My.Resources.VariableNumber2.ToBitmap

    End Sub


End Class
