' Builds a numeric matrix from chosen columns of the active workbook's data frame, either as a new
' matrix or by replacing the table of an existing one, and hands it back through the public Matrix
' field. The constructor captures the workbook's matrix collection, data frame and active column,
' and Load lists the frame's columns and the existing matrices. OK assembles the selected columns
' into a fresh data frame, optionally drops incomplete rows, and closes the form with OK, or with
' Cancel after logging an error.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices

Public Class frmColumnCopyToMatrix
    ''' <summary>
    ''' Result read by the caller after OK; it is not set when the dialog is cancelled or fails.
    ''' </summary>
    Public Matrix As DataMatrix
    Private m_loading As Boolean
    ''' <summary>
    ''' Workbook's existing matrices, listed in the combo and counted to build default names.
    ''' </summary>
    Dim m_Matrices As Dictionary(Of String, DataMatrix)

    Dim m_DataFrame As CenterSpace.NMath.Stats.DataFrame
    Private m_ActiveColIndex As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor


            ' The new frame holds only the selected columns, taken from the item tags.
            Dim _frm As New CenterSpace.NMath.Stats.DataFrame
            For Each it As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwColumns.SelectedItems
                _frm.AddColumn(CType(it.Tag, CenterSpace.NMath.Stats.DFColumn))
            Next
            ' Incomplete rows are dropped when the clean-rows option is checked, for a new matrix
            ' and an existing one alike.
            If chkCleanRows.Checked Then _frm.CleanAndRemoveRows()
            Dim _m As DataMatrix
            Dim id As String
            Dim _text As String
            ' No combo item picked means a new matrix: the typed text is its name, or matrix_ plus
            ' the current matrix count, e.g. matrix_3 when three exist; the id comes from the
            ' current clock ticks.
            If cboMatrix.SelectedItem Is Nothing Then
                _text = cboMatrix.Text.Trim
                If _text = "" Then _text = "matrix_" + m_Matrices.Count.ToString

                id = Now.Ticks.ToString

                _m = New DataMatrix(id, _text, _frm.ToDoubleMatrix)
            Else
                ' For an existing matrix its id and name stay as they are and only its table is
                ' replaced by the new frame's data.
                _m = cboMatrix.SelectedItem.DataValue
                _m.Table = _frm.ToDataTable
            End If

            Matrix = _m
            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            ' The form closes in every case; DialogResult tells the caller whether Matrix was set.
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Public Sub New(ByVal _ActiveData As frmBook)

        ' This call is required by the designer.
        m_loading = True
        InitializeComponent()
        m_Matrices = _ActiveData.XData.Matrices
        m_DataFrame = _ActiveData.ActiveDataFrame(Nothing)
        m_ActiveColIndex = _ActiveData.Book.ActiveSheet.ActiveColumnIndex

        cboMatrix.Appearance.Image = My.Resources.VariableNumber2.ToBitmap

    End Sub

    Private Sub frmColumnCopyToMatrix_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmColumnCopyToMatrix_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        GaldaNex.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnCopyToMatrix_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        GaldaNex.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnCopyToMatrix_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Sheet columns of the active MDI child, used only for the list icons.
        Dim m_spreadcolumns = CType(frmMain.ActiveMdiChild, frmBook).Book.ActiveSheet.Columns

        Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem

        ' Frame column 0 is skipped, and frame column i gets the icon of sheet column i-1, so list
        ' item k matches sheet column k.
        For i As Integer = 1 To m_DataFrame.Cols - 1
            item = lvwColumns.Items.Add("")
            item.Appearance.Image = GaldaNex.ColumnGetImage(m_spreadcolumns(i - 1))

            item.Value = m_DataFrame(i).Label
            item.Tag = m_DataFrame(i)
        Next
        ' Preselect the active sheet column when it has a list entry; the bound check avoids
        ' indexing past the end of the list.
        If m_ActiveColIndex < lvwColumns.Items.Count Then lvwColumns.SelectedItems.Add(lvwColumns.Items(m_ActiveColIndex))

        For Each _matrix As DataMatrix In m_Matrices.Values
            cboMatrix.Items.Add(_matrix, _matrix.Text).Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        Next

        cboMatrix.AutoCompleteMode = GaldaNex.OptionData.AdvancedColumnAutoComplete

    End Sub

    
End Class
