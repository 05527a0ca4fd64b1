' A dialog that applies an arithmetic operation to matrices chosen from the dictionary given to
' the constructor and returns the result. On OK, the chosen matrices' tables become NMath
' DoubleMatrix values. The checked radio button selects the operation, and the result is wrapped
' in a new DataMatrix in the public Matrix field, with DialogResult set to OK. The caller builds
' the form with the dictionary, shows it, then reads Matrix. The m_Loading flag is set in the
' constructor and cleared on activation, and it keeps the radio-button handler idle until then.
Imports Infragistics.Win

Public Class frmMatrixArithmetic

    ''' <summary>
    ''' Holds the result. It is assigned only on a successful OK, so after Cancel or an error it
    ''' keeps whatever it held before.
    ''' </summary>
    Public Matrix As VST.DataMatrix
    ''' <summary>
    ''' Matrices supplied by the caller. They fill all three combo boxes on load, and their Count
    ''' seeds the default result name.
    ''' </summary>
    Private m_Matrices As Dictionary(Of String, VST.DataMatrix)
    ''' <summary>
    ''' True from construction until the form is first activated. While it is true, the radio
    ''' handler returns at once, so check changes made during construction do not touch the labels.
    ''' </summary>
    Private m_Loading As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The outer Finally restores the cursor on every path, including each Exit Sub inside the
        ' inner Try.
        Try

            Dim X, Y, Z As CenterSpace.NMath.Core.DoubleMatrix
            Dim Key, Text As String

            Try

                ' Y and Z start as empty matrices, so unary operations, which never read Z, still
                ' have a value for it.
                Y = New CenterSpace.NMath.Core.DoubleMatrix
                Z = New CenterSpace.NMath.Core.DoubleMatrix

                If (cboMatrixA.SelectedItem Is Nothing) Then
                    MsgBox(XVST.mainres.GetString("variable.is.empty"), MsgBoxStyle.Exclamation)
                    cboMatrixA.Focus()
                    Exit Sub
                Else
                    Y = New CenterSpace.NMath.Core.DoubleMatrix(DirectCast(cboMatrixA.SelectedItem.DataValue, VST.DataMatrix).Table)
                End If

                ' Only the four binary operations need a second operand. The unary ones skip the
                ' check on cboMatrixB.
                If rdbMatrixAdd.Checked OrElse _
                    rdbMatrixSubtract.Checked OrElse _
                    rdbMatrixMultiply.Checked OrElse _
                    rdbMatrixDivide.Checked Then
                    If (cboMatrixB.SelectedItem Is Nothing) Then
                        MsgBox(XVST.mainres.GetString("variable.is.empty"), MsgBoxStyle.Exclamation)
                        cboMatrixB.Focus()
                        Exit Sub
                    Else
                        Z = New CenterSpace.NMath.Core.DoubleMatrix(DirectCast(cboMatrixB.SelectedItem.DataValue, VST.DataMatrix).Table)
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor

                X = New CenterSpace.NMath.Core.DoubleMatrix

                ' The result name is the typed text, or else "matrix_" plus the count, so with 3
                ' existing matrices it becomes "matrix_3". The key comes from the current tick
                ' count.
                Text = cboMatrix.Text.Trim
                If Text = "" Then Text = "matrix_" & m_Matrices.Count.ToString
                Key = Date.Now.Ticks.ToString
                ' Picking an existing matrix in cboMatrix reuses its Key and Text, so the result
                ' carries the same identity as that entry.
                If Not (cboMatrix.SelectedItem Is Nothing) Then
                    Key = DirectCast(cboMatrix.SelectedItem.DataValue, VST.DataMatrix).Key
                    Text = DirectCast(cboMatrix.SelectedItem.DataValue, VST.DataMatrix).Text
                End If

                ' If no radio button is checked, X stays the empty matrix created above.
                If rdbMatrixAdd.Checked Then
                    X = CenterSpace.NMath.Core.DoubleMatrix.Add(Y, Z)
                ElseIf rdbMatrixSubtract.Checked Then
                    X = CenterSpace.NMath.Core.DoubleMatrix.Subtract(Y, Z)
                ElseIf rdbMatrixMultiply.Checked Then
                    ' Product is matrix multiplication, so A's column count must equal B's row
                    ' count. Other size mismatches surface as MismatchedSizeException below.
                    X = CenterSpace.NMath.Core.NMathFunctions.Product(Y, Z)
                ElseIf rdbMatrixDivide.Checked Then
                    X = CenterSpace.NMath.Core.DoubleMatrix.Divide(Y, Z)
                ElseIf rdbMatrixIncrement.Checked Then
                    X = CenterSpace.NMath.Core.DoubleMatrix.Increment(Y)
                ElseIf rdbMatrixDecrement.Checked Then
                    X = CenterSpace.NMath.Core.DoubleMatrix.Decrement(Y)
                ElseIf rdbMatrixNegate.Checked Then
                    X = CenterSpace.NMath.Core.DoubleMatrix.Negate(Y)
                End If

                Matrix = New VST.DataMatrix(Key, Text, X)

                Me.DialogResult = Windows.Forms.DialogResult.OK

                Me.Close()

            Catch ex As CenterSpace.NMath.Core.InvalidArgumentException

                ' NMath argument and size errors get a log entry plus a hint about the likely
                ' cause. Any other exception shows only its message.
                VST.WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)

                MsgBox(ex.Message & vbCrLf & "Possible cause: Data was not in a numeric format", MsgBoxStyle.Exclamation)
                Exit Sub

            Catch ex As CenterSpace.NMath.Core.MismatchedSizeException

                VST.WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)

                MsgBox(ex.Message & vbCrLf & "Possible cause: The matrices do not have compatible sizes", MsgBoxStyle.Exclamation)
                Exit Sub

            Catch ex As Exception

                VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)

                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub

            End Try

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Leaves Matrix untouched, so the caller must check DialogResult before reading it.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmMatrixArithmetic_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_Loading = False
    End Sub

    Private Sub frmMatrixArithmetic_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The topic name comes from the form Name without "frm", so frmMatrixArithmetic opens
        ' "MatrixArithmetic.htm". Setting e.Cancel to True suppresses the default help-cursor
        ' mode.
        VST.ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmMatrixArithmetic_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Each matrix is added to all three combo boxes as the item's DataValue, which OK_Button_Click
    ''' casts back to DataMatrix. Its Text is shown as the display text.
    ''' </summary>
    Private Sub frmMatrixCreate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim VL As ValueListItem, Mt As VST.DataMatrix
        For Each Mt In m_Matrices.Values
            VL = cboMatrix.Items.Add(Mt)
            VL.DisplayText = Mt.Text
            VL.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            VL = Nothing
            VL = cboMatrixA.Items.Add(Mt)
            VL.DisplayText = Mt.Text
            VL.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            VL = Nothing
            VL = cboMatrixB.Items.Add(Mt)
            VL.DisplayText = Mt.Text
            VL.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            VL = Nothing
        Next

        cboMatrix.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete
        cboMatrixA.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete
        cboMatrixB.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete

    End Sub

    ''' <summary>
    ''' One handler serves every operation button. It shows "+", "-", "*" or "/" in lblOperator for
    ''' binary operations, or "++", "--" or "-" in lblUnaryOp for unary ones, and clears the other
    ''' label.
    ''' </summary>
    Private Sub rdbMatrixAdd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbMatrixAdd.CheckedChanged, _
        rdbMatrixSubtract.CheckedChanged, rdbMatrixMultiply.CheckedChanged, rdbMatrixDivide.CheckedChanged, rdbMatrixNegate.CheckedChanged, _
        rdbMatrixIncrement.CheckedChanged, rdbMatrixDecrement.CheckedChanged, rdbMatrixDivide.CheckedChanged
        If m_Loading Then Exit Sub
        lblUnaryOp.Text = ""
        lblOperator.Text = ""
        If CType(sender, RadioButton) Is rdbMatrixAdd Then lblOperator.Text = "+"
        If CType(sender, RadioButton) Is rdbMatrixSubtract Then lblOperator.Text = "-"
        If CType(sender, RadioButton) Is rdbMatrixMultiply Then lblOperator.Text = "*"
        If CType(sender, RadioButton) Is rdbMatrixDivide Then lblOperator.Text = "/"
        If CType(sender, RadioButton) Is rdbMatrixIncrement Then lblUnaryOp.Text = "++"
        If CType(sender, RadioButton) Is rdbMatrixDecrement Then lblUnaryOp.Text = "--"
        If CType(sender, RadioButton) Is rdbMatrixNegate Then lblUnaryOp.Text = "-"
        ' The second operand box is enabled only when a binary operator symbol is shown.
        cboMatrixB.Enabled = Not (lblOperator.Text = "")
    End Sub

    Public Sub New(mt As Dictionary(Of String, VST.DataMatrix))

        ' m_Loading is set before InitializeComponent, so CheckedChanged events raised while the
        ' designer sets up the controls are ignored.
        m_Loading = True

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Matrices = mt

        ' This default name matches the fallback OK_Button_Click uses when the box is left blank.
        cboMatrix.Text = "matrix_" & m_Matrices.Count.ToString
        cboMatrix.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        cboMatrixA.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        cboMatrixB.Appearance.Image = My.Resources.VariableNumber2.ToBitmap

    End Sub

End Class
