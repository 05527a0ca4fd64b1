' Applies one matrix operation to a stored matrix the user picks and returns the result to the
' caller through the public Matrix field. The constructor takes the shared dictionary of stored
' matrices, and Load copies it into both combo boxes. OK reads the source from cboMatrixA, takes
' the result's name and key from cboMatrix, and runs whichever radio button is checked. The caller
' should read Matrix only when DialogResult is OK; on an error the message is logged and shown,
' and the dialog stays open.
Imports System.Collections.Generic
Imports CenterSpace.NMath.Core

Public Class frmMatrixCompute

#Region "public class variables"
    ''' <summary>
    ''' Set only by a successful OK click, as a DataMatrix wrapping the computed DoubleMatrix.
    ''' </summary>
    Public Matrix As DataMatrix

#End Region

#Region "private class variables"

    Dim m_Matrices As Dictionary(Of String, DataMatrix)
    Dim m_Loading As Boolean = True

#End Region

#Region "private control events"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            Dim MatrixA As DoubleMatrix
            Dim NewMatrix As DoubleMatrix
            Dim MatrixText As String
            Dim MatrixKey As String
            Try

                MatrixA = New DoubleMatrix
                If cboMatrixA.SelectedItem Is Nothing Then

                    MsgBox(mainres.GetString("variable.is.empty"), MsgBoxStyle.Exclamation)
                    cboMatrixA.Focus()
                    Exit Sub
                End If
                ' The selected item's DataValue is the DataMatrix that Load stored, so this cast
                ' relies on Load having filled the list.
                MatrixA = New DoubleMatrix(CType(cboMatrixA.SelectedItem.DataValue, DataMatrix).Table)
                Me.Cursor = Cursors.WaitCursor

                NewMatrix = New DoubleMatrix
                MatrixText = cboMatrix.Text.Trim
                ' An empty name falls back to the dictionary count: with 3 stored matrices it
                ' becomes "matrix_3", the same default the constructor suggests.
                If MatrixText = "" Then MatrixText = "matrix_" & m_Matrices.Count.ToString

                ' A new result gets a key from the current tick count. If an existing matrix is
                ' selected in cboMatrix, the result takes that matrix's key and name instead.
                MatrixKey = DateTime.Now.Ticks.ToString
                If Not cboMatrix.SelectedItem Is Nothing Then
                    MatrixKey = CType(cboMatrix.SelectedItem.DataValue, DataMatrix).Key
                    MatrixText = CType(cboMatrix.SelectedItem.DataValue, DataMatrix).Text
                End If

                ' Determinant and both norms give one number, which is wrapped as a 1x1 matrix. If
                ' no option is checked, NewMatrix stays the empty matrix created above.
                If rdbTranspose.Checked Then
                    NewMatrix = MatrixA.Transpose
                ElseIf rdbInverse.Checked Then
                    NewMatrix = NMathFunctions.Inverse(MatrixA)
                ElseIf rdbDeterminant.Checked Then
                    NewMatrix = New DoubleMatrix(1, 1, NMathFunctions.Determinant(MatrixA))
                ElseIf rdbOneNorm.Checked Then
                    NewMatrix = New DoubleMatrix(1, 1, MatrixA.OneNorm)
                ElseIf rdbInfinityNorm.Checked Then
                    NewMatrix = New DoubleMatrix(1, 1, MatrixA.InfinityNorm)
                ElseIf rdbDiagonal.Checked Then
                    NewMatrix = New DoubleMatrix(MatrixA.Diagonal)
                End If

                Matrix = New DataMatrix(MatrixKey, MatrixText, NewMatrix)

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Catch exArgument As InvalidArgumentException
                WriteLogMessages(exArgument, TraceEventType.Error, "", False, CommonSound.newerror, True)
                MsgBox(exArgument.Message & vbCrLf & "Possible cause: Data was not in a numeric format", MsgBoxStyle.Exclamation)
                Exit Sub
            Catch exSize As MismatchedSizeException
                WriteLogMessages(exSize, TraceEventType.Error, "", False, CommonSound.newerror, True)
                MsgBox(exSize.Message & vbCrLf & "Possible cause: The matrices do not have compatible sizes", MsgBoxStyle.Exclamation)
                Exit Sub
            Catch ex As Exception
                WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
        Finally
            ' This runs even on the early Exit Sub for a missing selection, so the wait cursor is
            ' always cleared.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmMatrixCompute_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_Loading = False
    End Sub

    Private Sub frmMatrixCompute_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles Me.HelpButtonClicked

        ' Cancelling the event stops the form's default help handling, and the topic file is
        ' opened instead.
        e.Cancel = True
        ' The topic file comes from the form name: "frmMatrixCompute" becomes "MatrixCompute.htm".
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmMatrixCompute_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmMatrixCompute_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'fetch any variables
        Dim mtx As DataMatrix

        For Each mtx In m_Matrices.Values
            ' Each matrix is added to both lists as a separate item whose DataValue is the
            ' DataMatrix itself, which OK casts back.
            Dim vli As Infragistics.Win.ValueListItem = Me.cboMatrix.Items.Add(mtx)
            vli.DisplayText = mtx.Text
            vli.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            vli = Nothing
            Dim vliB As Infragistics.Win.ValueListItem = Me.cboMatrixA.Items.Add(mtx)
            vliB.DisplayText = mtx.Text
            vliB.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            vliB = Nothing
        Next mtx

        cboMatrix.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboMatrixA.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
    End Sub

#End Region

    Public Sub New(ByVal mt As Dictionary(Of String, DataMatrix))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_Matrices = mt

        ' Suggests the next default name before the form loads. OK uses the same count rule if the
        ' user clears this text.
        Me.cboMatrix.Text = "matrix_" & m_Matrices.Count.ToString
        Me.cboMatrix.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        Me.cboMatrixA.Appearance.Image = My.Resources.VariableNumber2.ToBitmap

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
