' Applies a chosen probability distribution to one data column and writes the results into a
' spreadsheet column. The constructor stores the data frame, the starting distribution and the
' spreadsheet. Load fills the input-column, output-column and distribution lists from them, and
' each change of distribution reconfigures up to three parameter editors. Editor changes are
' copied into the selected distribution object. OK evaluates the chosen function for every input
' entry and pastes the results as one column. m_dist follows the selected distribution so that
' help opens the matching topic.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports NMath.Stats
Imports System.Resources
Public Class frmProbability
    Inherits Form
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean
    Private m_DataFrame As CenterSpace.NMath.Stats.DataFrame
    Private m_NumericFormat As String = VST.OptionData.NumericFormat
    Dim m_loading As Boolean = True
    Private m_dist As VST.CommonDist.ProbaDistribution
    Private m_Book As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' Taken from the sheet's active column in the constructor; Load preselects that input entry
    ''' only when the index falls inside the list.
    ''' </summary>
    Private m_ActiveColIndex As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only the input column is required; an empty output choice is handled below by creating a
        ' new column.
        If cboColumnIn.SelectedIndex = -1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            cboColumnIn.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor


        Try
            Dim book As FarPoint.Win.Spread.FpSpread
            Dim sheet As FarPoint.Win.Spread.SheetView
            book = m_Book
            sheet = book.ActiveSheet
            Dim col As FarPoint.Win.Spread.Column

            ' A typed name rather than a picked column sends output to the first column after the
            ' last one holding data. If data already reaches the last column, the sheet grows
            ' first. Example: 10 columns with data through index 9 become 11, and output goes to
            ' index 10.
            If cboColumnOut.SelectedItem Is Nothing Then
                Dim s As String = ""
                s = cboColumnOut.Text
                If sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) = sheet.Columns.Count - 1 Then
                    sheet.Columns.Count += 1
                End If
                col = sheet.Columns(1 + sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data))
                col.Label = VST.ColumnGetFreeLabel(sheet.Columns, s)
            Else
                col = cboColumnOut.SelectedItem.DataValue
            End If

            Dim dist As CenterSpace.NMath.Stats.ProbabilityDistribution
            ' All three editor values are passed even when only one or two editors are visible, so
            ' hidden editors contribute whatever value they last held.
            dist = CType(cboDistribution.SelectedItem.DataValue, VST.CommonDist).Distribution(txtParam0.Value, txtParam1.Value, txtParam2.Value)
            Dim lst As New ArrayList
            For Each v As Object In CType(cboColumnIn.SelectedItem.DataValue, CenterSpace.NMath.Stats.IDFColumn)
                Dim x As Double
                ' A missing entry adds an empty output line, so the output holds one line per
                ' input entry.
                If v Is CenterSpace.NMath.Stats.StatsSettings.StringMissingValue Then
                    lst.Add("")
                Else
                    ' Index 0 gives the density, 1 the cumulative probability and 2 the inverse
                    ' CDF, which expects each input to be a probability.
                    Select Case rdbResultType.CheckedIndex
                        Case 0
                            x = dist.PDF(CDbl(v))
                        Case 1
                            x = dist.CDF(CDbl(v))
                        Case 2
                            x = dist.InverseCDF(CDbl(v))
                    End Select
                    ' Results are text rounded to six decimals, so 0.3989423 becomes 0.398942,
                    ' with separators following regional settings.
                    lst.Add(FormatNumber(x, 6))

                End If

            Next

            ' The lines are pasted as one clipboard block, so entry n lands in row n of the output
            ' column.
            sheet.SetClipValue(-1, col.Index, -1, 1, Join(lst.ToArray, vbCrLf))

            ' Selecting the written column and passing that selection to the main form lets the
            ' rest of the application see the new results.
            sheet.SetActiveCell(0, col.Index, True)
            sheet.AddSelection(-1, col.Index, -1, 1)
            sheet = Nothing

            frmMain.NewSelection(m_Book.ActiveSheet, m_Book.ActiveSheet.GetSelection(0), Nothing, True, False, False, False, False, False)
            m_Book.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Center)


        Catch ex As CenterSpace.NMath.Core.InvalidArgumentException
            ' Bad distribution arguments are logged as a warning and shown, and Exit Sub keeps the
            ' dialog open so the parameters can be corrected.
            WriteLogMessages(ex, TraceEventType.Warning, "", False, VST.CommonSound.newerror, True)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Catch ex As Exception
            ' Other failures are logged and flagged through ShowErrorList for the caller, and the
            ' dialog still closes with OK.
            WriteLogMessages(ex, TraceEventType.Error, "", False, VST.CommonSound.newerror, True)
            ShowErrorList = True
        End Try

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmProbability_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmProbability_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling suppresses the default help behaviour. The topic name is "Probability"
        ' followed by the current distribution's enum name and ".htm".
        e.Cancel = True
        VST.ShowHelpTopic(Me, "Probability" & m_dist.ToString & ".htm")
    End Sub

    Private Sub frmProbability_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, "Probability" & m_dist.ToString & ".htm")
    End Sub
    Private Sub frmProbability_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim col As FarPoint.Win.Spread.Columns
        col = m_Book.ActiveSheet.Columns
        ' The output list holds sheet columns up to and including the last one with data, and
        ' stops at the first column beyond it.
        For Each c As FarPoint.Win.Spread.Column In col
            If c.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then
                Exit For
            Else
                cboColumnOut.Items.Add(c, c.Label).Appearance.Image = VST.ColumnGetImage(c)
            End If
        Next
        ' Data frame column 0 is skipped, and frame column nc is labelled from sheet column nc-1.
        ' For example, frame column 1 takes the label and image of sheet column 0.
        For nc As Integer = 1 To m_DataFrame.Cols - 1
            cboColumnIn.Items.Add(m_DataFrame(nc), col(nc - 1).Label).Appearance.Image = VST.ColumnGetImage(col(nc - 1))
        Next
        If m_ActiveColIndex < cboColumnIn.Items.Count Then
            cboColumnIn.SelectedIndex = m_ActiveColIndex
        End If


        Dim i As Integer = 0
        ' One CommonDist is created per enum value, and i tracks list position so the distribution
        ' passed to the constructor starts selected.
        For Each dist As VST.CommonDist.ProbaDistribution In System.Enum.GetValues(GetType(VST.CommonDist.ProbaDistribution))
            Dim d As New VST.CommonDist(dist)
            cboDistribution.Items.Add(d, d.Text)
            If dist = Me.m_dist Then cboDistribution.SelectedIndex = i
            i = i + 1
        Next
        rdbResultType.CheckedIndex = 0
    End Sub

    Private Sub txtParam0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParam2.ValueChanged, txtParam1.ValueChanged, txtParam0.ValueChanged
        Dim t As C1.Win.C1Input.C1NumericEdit = sender
        ' The parameter index comes from the last character of the editor's name, so txtParam1
        ' maps to 1. The names must end in a digit.
        Dim nparam As Integer = CInt(Microsoft.VisualBasic.Right(t.Name, 1))

        ' The CommonDist stored in the combo item is changed in place, so values survive switching
        ' away and back.
        Dim d As VST.CommonDist = CType(cboDistribution.SelectedItem.DataValue, VST.CommonDist)

        ' A cleared editor resets the parameter to its default.
        If IsDBNull(t.Value) = True Then
            d.Params(nparam) = d.DefaultParams(nparam)
        Else
            d.Params(nparam) = t.Value
        End If
        d = Nothing

    End Sub
    Sub New(ByVal df As CenterSpace.NMath.Stats.DataFrame, _
            ByVal dist As VST.CommonDist.ProbaDistribution, _
            ByVal _book As FarPoint.Win.Spread.FpSpread)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        m_DataFrame = df
        m_dist = dist
        m_ActiveColIndex = _book.ActiveSheet.ActiveColumnIndex
        m_Book = _book
    End Sub

    Private Sub cboDistribution_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDistribution.ValueChanged
        Dim c As VST.CommonDist = CType(cboDistribution.SelectedItem.DataValue, VST.CommonDist)
        lblParam0.Text = c.Labels(0)
        txtParam0.DataType = c.DataTypes(0)
        ' ValueOnError is set to the current parameter, so a rejected entry falls back to that
        ' value.
        txtParam0.ErrorInfo.ValueOnError = c.Params(0)
        txtParam0.Value = c.Params(0)
        VST.InitializeNumericEdit(txtParam0, c.Intervals(0).MinValue, c.Intervals(0).MaxValue, c.Intervals(0).IncludeMin, c.Intervals(0).IncludeMax, c.Labels(0))

        ' Parameter 0 is always shown. Editors 1 and 2 are hidden and labels cleared, then each is
        ' restored only when the distribution has that many labels.
        txtParam1.Visible = False
        txtParam2.Visible = False

        lblParam1.Text = ""
        lblParam2.Text = ""
        If c.Labels.Count > 1 Then
            lblParam1.Text = c.Labels(1)
            txtParam1.Visible = True
            txtParam1.DataType = c.DataTypes(1)
            txtParam1.ErrorInfo.ValueOnError = c.Params(1)
            txtParam1.Value = c.Params(1)
            VST.InitializeNumericEdit(txtParam1, c.Intervals(1).MinValue, c.Intervals(1).MaxValue, c.Intervals(1).IncludeMin, c.Intervals(1).IncludeMax, c.Labels(1))

        End If
        If c.Labels.Count > 2 Then
            lblParam2.Text = c.Labels(2)
            txtParam2.Visible = True
            txtParam2.DataType = c.DataTypes(2)
            txtParam2.ErrorInfo.ValueOnError = c.Params(2)
            txtParam2.Value = c.Params(2)
            VST.InitializeNumericEdit(txtParam2, c.Intervals(2).MinValue, c.Intervals(2).MaxValue, c.Intervals(2).IncludeMin, c.Intervals(2).IncludeMax, c.Labels(2))
        End If
        ' Keeps the help topic in step with the current selection.
        m_dist = c.Key
        c = Nothing
    End Sub


End Class
