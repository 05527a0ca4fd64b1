' A dialog that applies one chosen operation to a vector picked from a caller-supplied dictionary
' of named vectors. The operations are reversing it or taking one of its norms. The constructor
' stores the dictionary and proposes a default name. Load fills both combo boxes from that
' dictionary. The OK handler builds the result, stores it in Vector and closes with DialogResult
' OK, so the caller reads Vector only after an OK result.
Imports CenterSpace.NMath.Core
Imports Infragistics.Win.UltraWinEditors
Public Class frmVectorCompute
    ''' <summary>
    ''' Set in this class only by a successful OK click.
    ''' </summary>
    Public Vector As DataVector
    Dim m_Vectors As Dictionary(Of String, DataVector)
    Private m_Loading As Boolean
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Try
            Try

                Dim vtA As New DoubleVector
                ' A source vector is required. Returning here still runs the outer Finally, which
                ' resets the cursor.
                If cboVectorA.SelectedItem Is Nothing Then
                    MsgBox(mainres.GetString("variable.is.empty"), MsgBoxStyle.Exclamation)
                    cboVectorA.Focus()
                    Exit Sub
                End If
                ' Each combo item's DataValue holds the DataVector added in Load, so its Table is
                ' copied into an NMath vector.
                vtA = New DoubleVector(CType(cboVectorA.SelectedItem.DataValue, DataVector).Table)
                Me.Cursor = Cursors.WaitCursor
                Dim rdb = New DoubleVector
                Dim nm = cboVector.Text.Trim
                If nm = "" Then
                    ' This fallback is the same name the constructor proposes, e.g. with 3 vectors
                    ' it gives "vector_3".
                    nm = "vector_" & m_Vectors.Count.ToString
                End If
                ' A new vector gets a tick-based key. Picking an existing entry in cboVector
                ' instead reuses that entry's key and name, so the result can replace it.
                Dim id As String = DateTime.Now.Ticks.ToString
                If cboVector.SelectedItem IsNot Nothing Then
                    id = CType(cboVector.SelectedItem.DataValue, DataVector).Key
                    nm = CType(cboVector.SelectedItem.DataValue, DataVector).Text
                End If
                ' Norms are wrapped as one-element vectors so every case yields a DoubleVector. If
                ' no option matches 0 to 4, rdb stays the empty vector created above.
                Select Case rdbCompute.CheckedIndex
                    Case 0
                        rdb = vtA.Reverse()
                    Case 1
                        rdb = New DoubleVector({vtA.OneNorm})
                    Case 2
                        rdb = New DoubleVector({vtA.TwoNorm})
                    Case 3
                        rdb = New DoubleVector({vtA.TwoNormSquared})
                    Case 4
                        rdb = New DoubleVector({vtA.InfinityNorm})
                End Select
                Vector = New DataVector(id, nm, rdb)
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            Catch ex As InvalidArgumentException
                WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                MsgBox(ex.Message & vbCrLf & "Possible cause: Data was not in a numeric format", MsgBoxStyle.Exclamation)
            Catch ex As MismatchedSizeException
                WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
                MsgBox(ex.Message & vbCrLf & "Possible cause: The matrices do not have compatible sizes", MsgBoxStyle.Exclamation)
            Catch ex As Exception
                ' Unlike the two specific NMath exceptions above, this case passes True as the
                ' fourth logging argument.
                WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmVectorCompute_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_Loading = False
    End Sub
    Private Sub frmVectorCompute_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-mode cursor. The topic name comes from the form name,
        ' so "frmVectorCompute" gives "VectorCompute.htm".
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmVectorCompute_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmVectorCompute_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim vts = m_Vectors.Values
        ' Each vector is added to both combos, so the source list and the target list hold the
        ' same entries in dictionary order.
        For Each vt As DataVector In vts
            With cboVector.Items.Add(vt)
                .DisplayText = vt.Text
                .Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            End With
            With cboVectorA.Items.Add(vt)
                .DisplayText = vt.Text
                .Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            End With

        Next
        cboVector.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
        cboVectorA.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete

    End Sub

    Public Sub New(vt As Dictionary(Of String, DataVector))
        m_Loading = True
        InitializeComponent()
        m_Vectors = vt
        cboVector.Text = "vector_" & m_Vectors.Count.ToString
        cboVector.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        cboVectorA.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
    End Sub
End Class
