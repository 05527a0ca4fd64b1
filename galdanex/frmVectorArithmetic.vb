' A modal dialog that builds a new DataVector by applying an element-wise NMath operation to one
' or two vectors picked from the dictionary passed to the constructor. The constructor stores that
' dictionary and suggests a default name, Load fills three combo boxes (operand A, operand B,
' target) with every vector, and the radio group's index drives both the operator labels and the
' operation OK runs. On success the result is exposed through the public Vector field and the
' dialog closes with DialogResult.OK.
Imports System.ComponentModel
Imports CenterSpace.NMath.Core
Imports Infragistics.Win


Public Class frmVectorArithmetic

    ''' <summary>
    ''' Assigned only on a successful OK, so it stays Nothing after Cancel or a caught error.
    ''' </summary>
    Public Vector As DataVector
    Dim m_Vectors As Dictionary(Of String, DataVector)
    Private m_lsVectors As List(Of DataVector) = New List(Of DataVector)
    ''' <summary>
    ''' True from construction until the first Activated event, so ValueChanged events raised while
    ''' the designer initializes the radio group leave the labels untouched.
    ''' </summary>
    Private m_Loading As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                     ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            Dim x As DoubleVector
            Dim y As DoubleVector
            Dim VectorName, Key As String

            y = New DoubleVector
            x = New DoubleVector
            If cboVectorA.SelectedItem Is Nothing Then
                MsgBox(XVST.mainres.GetString("variable.is.empty"), MsgBoxStyle.Exclamation)
                cboVectorA.Focus()
                Exit Sub
            End If
            ' Operand A is required for every operation and is built from the selected
            ' DataVector's Table.
            y = New DoubleVector(CType(cboVectorA.SelectedItem.DataValue, DataVector).Table)
            ' Indices 0 to 3 are binary and need operand B; for 4 to 7 x stays an empty vector.
            Select Case rdbArithmetic.CheckedIndex
                Case 0, 1, 2, 3
                    If cboVectorB.SelectedItem Is Nothing Then
                        MsgBox(XVST.mainres.GetString("variable.is.empty"), MsgBoxStyle.Exclamation)
                        cboVectorB.Focus()
                        Exit Sub
                    End If
                    x = New DoubleVector(CType(cboVectorB.SelectedItem.DataValue, DataVector).Table)
            End Select

            Cursor = Cursors.WaitCursor

            Dim RetVector As New DoubleVector
            VectorName = cboVector.Text.Trim()
            ' A blank name falls back to the dictionary count, e.g. with 3 vectors it becomes
            ' "vector_3".
            If VectorName = "" Then VectorName = "vector_" & m_Vectors.Count.ToString

            ' A tick-based key gives a new entry per call; picking an existing item in the target
            ' combo instead reuses that vector's Key and Text for the result.
            Key = System.DateTime.Now.Ticks.ToString
            If Me.cboVector.SelectedItem IsNot Nothing Then
                Key = CType(cboVector.SelectedItem.DataValue, DataVector).Key
                VectorName = CType(cboVector.SelectedItem.DataValue, DataVector).Text
            End If

            ' y is always the left operand, so case 1 yields A minus B and case 3 A divided by B;
            ' case 7 returns A itself.
            Select Case rdbArithmetic.CheckedIndex
                Case 0
                    RetVector = DoubleVector.Add(y, x)
                Case 1
                    RetVector = DoubleVector.Subtract(y, x)
                Case 2
                    RetVector = DoubleVector.Multiply(y, x)
                Case 3
                    RetVector = DoubleVector.Divide(y, x)
                Case 4
                    RetVector = DoubleVector.Increment(y)
                Case 5
                    RetVector = DoubleVector.Decrement(y)
                Case 6
                    RetVector = DoubleVector.Negate(y)
                Case 7
                    RetVector = y
            End Select
            Vector = New DataVector(Key, VectorName, RetVector)
            Me.DialogResult = DialogResult.OK

            Me.Close()

        Catch ex As InvalidArgumentException
            WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
            MsgBox(ex.Message & vbCrLf & "Possible cause: Data was not in a numeric format", MsgBoxStyle.Exclamation)
        Catch ex As MismatchedSizeException
            WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
            MsgBox(ex.Message & vbCrLf & "Possible cause: The vectors do not have compatible sizes", MsgBoxStyle.Exclamation)
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Also runs on the early Exit Sub paths, so the wait cursor is never left set.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                     ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Label updates start only after the form first becomes active.
    ''' </summary>
    Private Sub frmVectorArithmetic_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        m_Loading = False
    End Sub

    Private Sub frmVectorArithmetic_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor behaviour; the topic name is the form name
        ' without "frm", e.g. "VectorArithmetic.htm".
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmVectorArithmetic_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    ''' <summary>
    ''' Each vector is added to all three combos with the same display text and icon, so A, B and
    ''' the target choose from one list.
    ''' </summary>
    Private Sub frmVectorArithmetic_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim vi As ValueListItem
        Dim vc As DataVector
        For Each vc In m_Vectors.Values
            vi = cboVectorA.Items.Add(vc)
            vi.DisplayText = vc.Text
            vi.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            vi = Nothing
            vi = cboVectorB.Items.Add(vc)
            vi.DisplayText = vc.Text
            vi.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            vi = Nothing
            vi = cboVector.Items.Add(vc)
            vi.DisplayText = vc.Text
            vi.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            vi = Nothing
        Next

        cboVectorA.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboVectorB.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboVector.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
    End Sub

    Private Sub rdbArithmetic_ValueChanged(sender As Object, e As EventArgs) Handles rdbArithmetic.ValueChanged
        If m_Loading Then Exit Sub

        lblUnaryOp.Text = ""
        lblOperator.Text = ""
        Select Case rdbArithmetic.CheckedIndex
            Case 0
                lblOperator.Text = "+"
            Case 1
                lblOperator.Text = "-"
            Case 2
                lblOperator.Text = "*"
            Case 3
                lblOperator.Text = "/"
            Case 4
                lblUnaryOp.Text = "++"
            Case 5
                lblUnaryOp.Text = "--"
            Case 6
                lblUnaryOp.Text = "-"
            Case 7
                lblUnaryOp.Text = "+"
        End Select
        ' Unary operations leave lblOperator empty, which disables the operand B combo.
        cboVectorB.Enabled = Not (lblOperator.Text = "")
    End Sub


    Public Sub New(ByVal vt As Dictionary(Of String, DataVector))
        ' Set before InitializeComponent so events fired during designer setup are ignored.
        m_Loading = True
        InitializeComponent()
        m_Vectors = vt
        cboVector.Text = "vector_" & m_Vectors.Count.ToString
        Me.cboVector.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        Me.cboVectorA.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        Me.cboVectorB.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
    End Sub

End Class
