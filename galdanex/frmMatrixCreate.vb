' Builds a new DataMatrix from one of two sources: an empty matrix with a chosen column count, or
' the numeric contents of a tab-delimited file. The constructor takes the shared matrix dictionary
' and the owning book. The load handler fills the combo with the existing matrices. When an
' existing matrix is selected, the new matrix takes that matrix's key and text, but its data is
' rebuilt here. On success the result is left in the public Matrix field with DialogResult OK, so
' the caller must read it after the dialog closes.
Option Explicit On
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Public Class frmMatrixCreate
    Public Matrix As DataMatrix
    Private WithEvents dlgOpenFile As New OpenFileDialog
    Private m_Matrices As Dictionary(Of String, DataMatrix)
    Private m_Book As frmBook
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The matrix starts with zero rows and the requested column count; the file branch
            ' below replaces it entirely.
            Dim mct As New DoubleMatrix(0, CInt(txtColumnCount.Value))
            Dim strName As String
            Dim mtName As String = cboMatrix.Text.Trim
            ' The file is read with tab as the delimiter and with no header row or row keys.
            ' Non-numeric content surfaces as the InvalidArgumentException handled below.
            If rdbFile.Checked AndAlso txtFileName.Text.Trim <> "" Then mct = DataFrame.Load(txtFileName.Text, False, False, vbTab, True).ToDoubleMatrix
            ' The default name is the resource text plus one more than the current count, e.g. 3
            ' matrices give a suffix of "4".
            If mtName = "" Then mtName = XVst.MainRes.GetString("new.matrix") & (m_Matrices.Count + 1).ToString
            ' A new matrix is keyed by the current tick count.
            strName = Date.Now.Ticks.ToString
            ' A selected existing item overrides both the tick key and any typed name.
            If cboMatrix.SelectedItem IsNot Nothing Then
                strName = (CType(cboMatrix.SelectedItem.DataValue, DataMatrix)).Key
                mtName = (CType(cboMatrix.SelectedItem.DataValue, DataMatrix)).Text
            End If
            ' The display name is passed through the book's GetFreeMatrixText before the matrix is
            ' built.
            Matrix = New DataMatrix(strName, m_Book.GetFreeMatrixText(mtName), mct)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As InvalidArgumentException
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            MsgBox(ex.Message & vbCrLf & "Possible cause: Data was not in a numeric format", MsgBoxStyle.Exclamation, Nothing)
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New(ByVal mt As Dictionary(Of String, DataMatrix), ByVal _book As frmBook)

        InitializeComponent()
        m_Matrices = mt
        ' The combo is prefilled with the same default name that OK_Button_Click would generate.
        cboMatrix.Text = XVst.MainRes.GetString("new.matrix") & (m_Matrices.Count + 1).ToString
        cboMatrix.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        m_Book = _book
    End Sub

    Private Sub frmMatrixCreate_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering its default context-help mode, so the help topic
        ' opens instead.
        e.Cancel = True
        ' The topic file comes from the form name, e.g. frmMatrixCreate gives MatrixCreate.htm.
        Call ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmMatrixCreate_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        Call ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmMatrixCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each _mt As DataMatrix In m_Matrices.Values
            ' Each item's DataValue is the DataMatrix itself, which OK_Button_Click casts back to
            ' read its key and text.
            With cboMatrix.Items.Add(_mt)
                .DisplayText = _mt.Text
                .Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            End With
        Next
        cboMatrix.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete

    End Sub
    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        ' Picking a file also selects the file option, so OK loads from it.
        Me.rdbFile.Checked = True
        With dlgOpenFile
            .Filter = XVst.MainRes.GetString("filter.dat") & "|" & XVst.MainRes.GetString("filter.txt") & "|" & XVst.MainRes.GetString("filter.all")
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txtFileName.Text = .FileName
            End If
        End With
    End Sub
    Private Sub rdbGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbGrid.CheckedChanged
        If rdbGrid.Checked Then
            ' Clearing the path means OK will not load a file after the user switches back to the
            ' grid option.
            txtFileName.Text = ""
        End If

    End Sub
End Class
