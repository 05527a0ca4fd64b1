' Builds a column of random numbers from a chosen distribution and writes it into the active sheet
' of the main window's workbook. Load fills one combo with the sheet's columns up to the last one
' holding data, and another with one CommonRandom item per Distribution value, preselecting the
' one given to the constructor. Choosing a distribution loads the parameter editors from that
' item, and editor changes are written back into the same item's Params. OK therefore reads the
' parameters from the selected item, fills a Double array and pastes it into the target column,
' then selects that column and hands the selection to the main form.
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinEditors
Imports FarPoint.Win.Spread

Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats

Public Class frmRandom
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean
    Private m_DataFrame As DataFrame
    Private m_NumericFormat As String = VST.OptionData.NumericFormat
    Private m_loading As Boolean = True
    Private m_dist As VST.CommonRandom.Distribution
    Private m_Book As FarPoint.Win.Spread.FpSpread

    ''' <summary>
    ''' out_len is the last array index, not a count: sample size 100 gives 99 and ReDim result(99)
    ''' holds 100 values. With no sample size, a first DataFrame column of 25 rows gives 24. An
    ''' empty column gives 10, which is not reduced by one, so 11 values are made.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim out_len As Integer
        If txtSampleSize.Value Is Nothing Then
            If m_DataFrame(0).Count > 0 Then
                out_len = m_DataFrame(0).Count - 1
            Else
                out_len = 10
            End If
        Else
            out_len = CInt(txtSampleSize.Value) - 1
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim result() As Double
            ReDim result(out_len)
            Dim rngz As RandomNumberGenerator = Nothing
            ' The seed is passed as entered and is DBNull when the seed box is blank (see
            ' txtSeed_TextChanged).
            Dim seed = txtSeed.Value
            Dim dist As VST.CommonRandom = CType(cboDistribution.SelectedItem.DataValue, VST.CommonRandom)
            ' The number of arguments passed follows the count of Params, and unused slots get
            ' Nothing.
            If dist.Params.Count = 1 Then
                rngz = dist(dist.Params(0), Nothing, Nothing, seed)
            End If
            If dist.Params.Count = 2 Then
                rngz = dist(dist.Params(0), dist.Params(1), Nothing, seed)
            End If
            If dist.Params.Count = 3 Then
                rngz = dist(dist.Params(0), dist.Params(1), dist.Params(2), seed)
            End If
            dist = Nothing

            rngz.Fill(result)
            Dim SheetView As FarPoint.Win.Spread.SheetView = m_Book.ActiveSheet

            ' The sheet only grows here, so rows below the new values keep their existing content.
            SheetView.RowCount = Math.Max(SheetView.RowCount, out_len + 1)
            Dim OutputColumn As Column
            If cboColumnOut.SelectedItem Is Nothing Then
                Dim label As String = ""
                label = cboColumnOut.Text
                ' If data already reaches the final column, one column is appended so that
                ' last-data-index + 1 exists. For example, with 5 columns and data in index 4, the
                ' count becomes 6 and the output goes to index 5, labelled with the typed text
                ' made unique by ColumnGetFreeLabel.
                If SheetView.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) = SheetView.Columns.Count - 1 Then
                    SheetView.Columns.Count += 1
                End If
                OutputColumn = SheetView.Columns(1 + SheetView.GetLastNonEmptyColumn(NonEmptyItemFlag.Data))
                OutputColumn.Label = VST.ColumnGetFreeLabel(SheetView.Columns, label)
            Else
                OutputColumn = CType(cboColumnOut.SelectedItem.DataValue, Column)
            End If

            ' Row and row count of -1 address the whole column, and the CRLF-joined text puts one
            ' value per row starting at the top.
            SheetView.SetClipValue(-1, OutputColumn.Index, -1, 1, Join(New System.Collections.ArrayList(result).ToArray, vbCrLf))
            SheetView.ActiveColumnIndex = OutputColumn.Index
            SheetView.AddSelection(-1, OutputColumn.Index, -1, 1)
            SheetView = Nothing

            frmMain.NewSelection(m_Book.ActiveSheet, m_Book.ActiveSheet.GetSelection(0), Nothing, True, False, False, False, False, False)
            m_Book.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Center)
        Catch ex As InvalidArgumentException
            VST.WriteLogMessages(ex, Diagnostics.TraceEventType.Warning, "", False, VST.CommonSound.newerror, True)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Catch ex As Exception
            VST.WriteLogMessages(ex, Diagnostics.TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
            ShowErrorList = True
        End Try

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' m_loading stays True until the form is first activated, and the cursor is also reset here.
    ''' </summary>
    Private Sub frmDistribution_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        Me.m_loading = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The help topic name is built from the enum name in m_dist, which
    ''' cboDistribution_ValueChanged keeps in step with the selected distribution.
    ''' </summary>
    Private Sub frmRandom_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        e.Cancel = True
        VST.ShowHelpTopic(Me, "Random" & m_dist.ToString & ".htm")
    End Sub

    Private Sub frmRandom_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, "Random" & m_dist.ToString & ".htm")
    End Sub

    Public Sub New(ByVal df As DataFrame, ByVal dist As VST.CommonRandom.Distribution)
        ' This call is required by the designer.
        InitializeComponent()
        m_DataFrame = df
        m_dist = dist
    End Sub

    Private Sub frmRandom_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim row As Integer
        m_Book = frmMain.ActiveData.Book

        'add all columns to the columns to draw combo box
        For Each col As Column In m_Book.ActiveSheet.Columns
            ' Columns past the last one holding data are not offered, so the list stops at the
            ' first empty trailing column.
            If col.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then
                Exit For
            End If
            cboColumnOut.Items.Add(col, col.Label).Appearance.Image = VST.ColumnGetImage(col)
        Next col

        'now the distributions to combo box
        For Each dist As VST.CommonRandom.Distribution In [Enum].GetValues(GetType(VST.CommonRandom.Distribution))
            Dim r As New VST.CommonRandom(dist)
            Me.cboDistribution.Items.Add(r, r.Text)
            If dist = Me.m_dist Then
                ' row counts enum values in order, which matches each item's index in the combo,
                ' so the constructor's distribution becomes the selection.
                Me.cboDistribution.SelectedIndex = row
            End If
            row += 1
        Next
    End Sub

    Private Sub cboDistribution_ValueChanged(sender As Object, e As System.EventArgs) Handles cboDistribution.ValueChanged
        Dim d As VST.CommonRandom = CType(cboDistribution.SelectedItem.DataValue, VST.CommonRandom)

        ' Parameter 0 is always shown. Editors 1 and 2 are hidden and their labels cleared, and
        ' each is shown again only if the distribution has that many labels. Because every combo
        ' item keeps its own CommonRandom, switching back to a distribution restores the values
        ' entered for it earlier.
        Me.lblParam0.Text = d.Labels(0)
        Me.txtParam0.DataType = d.DataTypes(0)
        Me.txtParam0.ErrorInfo.ValueOnError = d.Params(0)
        Me.txtParam0.Value = d.Params(0)
        VST.InitializeNumericEdit(Me.txtParam0, d.Intervals(0).MinValue, d.Intervals(0).MaxValue, d.Intervals(0).IncludeMin, d.Intervals(0).IncludeMax, d.Labels(0))

        Me.txtParam1.Visible = False
        Me.txtParam2.Visible = False
        Me.lblParam1.Text = ""
        Me.lblParam2.Text = ""
        If d.Labels.Count > 1 Then
            Me.lblParam1.Text = d.Labels(1)
            Me.txtParam1.Visible = True
            Me.txtParam1.DataType = d.DataTypes(1)
            Me.txtParam1.ErrorInfo.ValueOnError = d.Params(1)
            Me.txtParam1.Value = d.Params(1)
            VST.InitializeNumericEdit(Me.txtParam1, d.Intervals(1).MinValue, d.Intervals(1).MaxValue, d.Intervals(1).IncludeMin, d.Intervals(1).IncludeMax, d.Labels(1))
        End If

        If d.Labels.Count > 2 Then
            Me.lblParam2.Text = d.Labels(2)
            Me.txtParam2.Visible = True
            Me.txtParam2.DataType = d.DataTypes(2)
            Me.txtParam2.ErrorInfo.ValueOnError = d.Params(2)
            Me.txtParam2.Value = d.Params(2)
            VST.InitializeNumericEdit(Me.txtParam2, d.Intervals(2).MinValue, d.Intervals(2).MaxValue, d.Intervals(2).IncludeMin, d.Intervals(2).IncludeMax, d.Labels(2))
        End If

        m_dist = d.Key
        d = Nothing
    End Sub

    ''' <summary>
    ''' One handler serves all three editors. The parameter index is the last character of the
    ''' control's name, so the names must end in 0, 1 or 2. A blank editor (DBNull) puts back the
    ''' distribution's default for that parameter.
    ''' </summary>
    Private Sub txtParam0_ValueChanged(sender As Object, e As EventArgs) Handles txtParam0.ValueChanged, txtParam1.ValueChanged, txtParam2.ValueChanged
        Dim text_box As C1.Win.C1Input.C1NumericEdit = CType(sender, C1.Win.C1Input.C1NumericEdit)
        Dim param_index As Integer = CInt(Microsoft.VisualBasic.Right(text_box.Name, 1))
        Dim dist As VST.CommonRandom = CType(cboDistribution.SelectedItem.DataValue, VST.CommonRandom)
        If IsDBNull(text_box.Value) Then
            dist.Params(param_index) = dist.DefaultParams(param_index)
        Else
            dist.Params(param_index) = text_box.Value
        End If
        dist = Nothing
    End Sub

    Private Sub txtSeed_TextChanged(sender As Object, e As EventArgs) Handles txtSeed.TextChanged
        ' A blank seed is stored as DBNull rather than a number, and OK passes it through to the
        ' distribution in that form.
        If txtSeed.Text.Trim = "" Then
            txtSeed.Value = DBNull.Value
        End If
    End Sub

    Private Sub txtSeed_UpDownButtonClick(sender As Object, e As C1.Win.C1Input.UpDownButtonClickEventArgs) Handles txtSeed.UpDownButtonClick
        ' Pressing up or down on a blank seed starts it at 1 instead of stepping from DBNull.
        If IsDBNull(txtSeed.Value) Then
            txtSeed.Value = 1
        End If
    End Sub


End Class
