' Builds one new DataVector for the caller, either empty or filled with numbers read from a
' tab-separated file, and hands it back through the public Vector field. The constructor must
' receive the existing vectors and the book first, because Load fills the combo from that
' dictionary and OK uses its count and the book to choose a name. OK_Button_Click sets Vector and
' DialogResult.OK only when nothing throws. On an error the dialog stays open so the user can
' correct the input.
Imports System.ComponentModel
Imports NMathCore = CenterSpace.NMath.Core
Imports NMathStats = CenterSpace.NMath.Stats

Partial Public Class frmVectorCreate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only assigned on a successful OK, so callers should read it only after DialogResult.OK.
    ''' </summary>
    Public Vector As DataVector
    Private WithEvents dlgOpenFile As New OpenFileDialog
    ''' <summary>
    ''' The caller's dictionary of existing vectors, used for the default name count and for the
    ''' combo items.
    ''' </summary>
    Private m_Vectors As Dictionary(Of String, DataVector)
    Private m_lsVectors As New List(Of DataVector)
    Private m_Book As frmBook

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Cursor = Cursors.WaitCursor

        Dim curVector As NMathCore.DoubleVector
        Try

            Dim _Text As String, _Key As String


            curVector = New NMathCore.DoubleVector

            _Text = Me.cboVector.Text.Trim
            ' The file is read only when the file option is checked and a path is given. Otherwise
            ' curVector stays the empty vector created just above.
            If (rdbFile.Checked AndAlso txtFileName.Text.Trim <> "") Then
                curVector = New NMathCore.DoubleVector(NMathStats.DataFrame.Load(txtFileName.Text, False, False, vbTab, False).GetColumns(New NMathStats.Subset(1)).ToDataTable)

            End If

            ' Default name, for example the resource text followed by "4" when three vectors
            ' already exist, matching the text the constructor put in the combo.
            If _Text = "" Then _Text = XVST.mainres.GetString("new.vector") & (m_Vectors.Count + 1).ToString


            ' A new vector gets the current tick count as its key. If an existing vector is picked
            ' in the combo, its key and text are used instead, so the result carries that vector's
            ' identity.
            _Key = Convert.ToString(DateTime.Now.Ticks)
            If Me.cboVector.SelectedItem IsNot Nothing Then
                _Key = CType(Me.cboVector.SelectedItem.DataValue, DataVector).Key
                _Text = CType(Me.cboVector.SelectedItem.DataValue, DataVector).Text
            End If

            ' The name passed in is first run through m_Book.GetFreeVectorText.
            Vector = New DataVector(_Key, m_Book.GetFreeVectorText(_Text), curVector)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As NMathCore.InvalidArgumentException
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            MsgBox(ex.Message & vbNewLine & "Possible cause: Data was not in a numeric format", MsgBoxStyle.Exclamation)
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on every path, so the wait cursor never sticks after an error.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmVectorCreate_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-button behaviour. The topic file is derived from the
        ' form name, for example "frmVectorCreate" becomes "VectorCreate.htm".
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmVectorCreate_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub


    Public Sub New(ByVal vt As Dictionary(Of String, DataVector), ByVal _book As frmBook)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Vectors = vt

        Me.cboVector.Text = XVST.mainres.GetString("new.vector") & (m_Vectors.Count + 1).ToString
        Me.cboVector.Appearance.Image = My.Resources.VariableNumber2.ToBitmap
        m_Book = _book
    End Sub

    Private Sub frmVectorCreate_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        For Each v In m_Vectors.Values
            ' Each item keeps the DataVector as its DataValue, which OK_Button_Click reads back
            ' for the key and text.
            With Me.cboVector.Items.Add(v)
                .DisplayText = v.Text
                .Appearance.Image = My.Resources.VariableNumber2.ToBitmap
            End With
        Next

        Me.cboVector.AutoCompleteMode = OptionData.AdvancedColumnAutoComplete
    End Sub

    Private Sub rdbGrid_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbGrid.CheckedChanged
        ' Clearing the path keeps OK from loading a file once the grid option is chosen.
        If Me.rdbGrid.Checked = True Then Me.txtFileName.Text = ""
    End Sub

    Private Sub cboVector_Leave(sender As System.Object, e As System.EventArgs) Handles cboVector.Leave
        Me.cboVector.Text = Me.cboVector.Text.Trim
    End Sub

    Private Sub cmdFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdFile.Click
        ' The file option is checked even if the open dialog is then cancelled.
        Me.rdbFile.Checked = True
        With dlgOpenFile
            .Filter = mainres.GetString("filter.dat") & "|" & mainres.GetString("filter.txt") & "|" & mainres.GetString("filter.all")
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtFileName.Text = .FileName
            End If
        End With
    End Sub
End Class
