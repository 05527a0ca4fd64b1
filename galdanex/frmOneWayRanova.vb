' Runs a OneWayRanova analysis on columns of a DataFrame and sends the result tables to report or
' grid outputs, with optional charts. There are two modes. In the first, a factor column splits
' each selected response column into groups. In the second, several selected columns are compared
' with each other. Load fills both list views and the factor combo from the DataFrame passed to
' the constructor. OK checks the selection for the active mode, runs one analysis per response (or
' one in total), builds the chart data if any chart is requested, hands everything to SetOutput,
' and always closes the form.
Imports C1.Win.C1Chart
Imports CenterSpace.NMath.Stats
Imports CenterSpace.NMath.Stats.Graphics
Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports FarPoint.Win.Spread

Public Class frmOneWayRanova
    ''' <summary>
    ''' ReportWindow and GridWindow are passed to SetOutput, and ChartList is passed to ChartDraw.
    ''' </summary>
    Public ReportWindow As frmReport
    Public ChartList As New List(Of frmChart)
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean

#Region " Variables "

    Private m_DataFrame As DataFrame
    ''' <summary>
    ''' Starts from the global option, and txtNumericFormat_TextChanged replaces it with each edit.
    ''' </summary>
    Private m_NumericFormat As String = OptionData.NumericFormat

    Private m_loading As Boolean = True
    ''' <summary>
    ''' Shifted one position from m_DataFrame: DataFrame column j pairs with m_Columns(j - 1).
    ''' </summary>
    Private m_Columns As Columns

#End Region

#Region " Buttons "

    ''' <summary>
    ''' The mode is chosen by whether the Factor group is selected. Factor mode needs at least one
    ''' response and a factor; the other mode needs at least two columns.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If exbData.Groups("Factor").Selected Then

            If lvwResponse.SelectedItems.Count < 1 Then
                VB.MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
                lvwResponse.Focus()
                Exit Sub
            End If

            If cboFactor.SelectedIndex = -1 Then
                VB.MsgBox(mainres.GetString("stat.select") + ControlChars.CrLf + ControlChars.CrLf + grpFactor.Text + " = ?", MsgBoxStyle.Information)
                cboFactor.Focus()
                Exit Sub
            End If


        Else

            If lvwData.SelectedItems.Count < 2 Then
                VB.MsgBox(mainres.GetString("stat.selec.two"), MsgBoxStyle.Information)
                lvwData.Focus()
                Exit Sub
            End If

        End If

        Dim _grahics As Boolean = (chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)

        'Test if we need to do something!
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso _grahics = False Then
            ' When neither report nor grid is requested and no chart is checked, nothing is
            ' computed: a warning is logged and the dialog cancels.
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If

        ' On any exception the result is Cancel and the error is logged. Finally closes the form
        ' whether or not the analysis succeeded.
        Try
            Cursor = Cursors.WaitCursor

            Dim Message As String = ""
            Dim ResultList As New List(Of DataFrame)

            If exbData.Groups("Factor").Selected Then

                Dim FactorResponseList As New Dictionary(Of IDFColumn, List(Of IDFColumn))
                Dim Factor As IDFColumn = DirectCast(cboFactor.SelectedItem.DataValue, DFColumn)
                Dim fact As Factor = DirectCast(cboFactor.SelectedItem.DataValue, DFColumn).GetFactor
                ' One Subset per factor level, reused for every selected response.
                Dim sbs() As Subset = Subset.GetGroupings(fact)

                For Each _Item As UltraWinListView.UltraListViewItem In lvwResponse.SelectedItems

                    Dim _column As DFColumn = _Item.Tag

                    ' The last flag is true when the first factor level prints as the
                    ' missing-value marker.
                    Dim d As DataFrame = GaldaNex.DFColumns2DataFrame(sbs, _column, fact.Levels(0).ToString = OptionData.StringMissingValue)
                    Dim Res As New OneWayRanova(d.CleanAndRemoveRows)
                    Dim _table As OneWayRanovaTable = ANOVASetLabel(Res.RanovaTable)

                    ' Each response appends its table as text, with the missing marker blanked, so
                    ' the report holds one table per response in selection order.
                    Message += GetFormattedData(New DataFrame(_table.ToString), Nothing, Nothing, True, False, False).Replace(OptionData.StringMissingValue, "") + ControlChars.NewLine
                    ResultList.Add(New DataFrame(_table.ToDataTable))

                    If _grahics Then

                        Dim c As IDFColumn = Factor
                        Dim r As IDFColumn = _column
                        ' The exclude-missing option affects only the charts. The analysis above
                        ' always works on CleanAndRemoveRows data. Factor and response are cleaned
                        ' together, so their rows stay aligned.
                        If chkExcludeMissingValue.Checked Then
                            ' Picks only the factor and this response by name, so a row is dropped
                            ' only when one of these two columns has a missing value.
                            Dim cleanTbl As DataFrame = m_DataFrame.GetColumns(New Subset(New Integer() {m_DataFrame.IndexOfColumn(Factor.Name), m_DataFrame.IndexOfColumn(_column.Name)})).CleanAndRemoveRows
                            c = cleanTbl(0)
                            r = cleanTbl(1)
                        End If

                        Dim lst2 As New ArrayList(DirectCast(c.GetFactor.Levels, Array))
                        Dim i As Integer = 0
                        Dim mylist As New List(Of IDFColumn)

                        ' Empty groupings add no column. The label index advances for every
                        ' grouping, since there is one grouping per level, in level order.
                        For Each ss As Subset In Subset.GetGroupings(c.GetFactor)
                            If ss.Length <> 0 Then
                                ' For example, with levels A, B and C where B has no rows, i still
                                ' steps through 0, 1 and 2. Only two columns are added, labelled A
                                ' and C.
                                Dim column As IDFColumn = r.SubColumn(ss)
                                column.Label = lst2(i).ToString
                                mylist.Add(column)
                            End If
                            i += 1
                        Next

                        ' Keyed by the original response column, so charts group by response even
                        ' when the cleaned copies were used.
                        FactorResponseList.Add(_column, mylist)
                    End If

                Next

                ' Drawn once after the loop with every response, and the factor's label names the
                ' grouping.
                If _grahics Then ChartDraw(FactorResponseList, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing, Factor.Label, 0)

            Else

                Dim FactorResponseList As New List(Of List(Of IDFColumn))
                Dim mylist As New List(Of IDFColumn)
                ' Seeded with the first selected column because Union needs a starting subset.
                ' Adding that column again in the loop leaves the set unchanged. For example,
                ' columns at indexes 3 and 5 give {3, 5}.
                Dim subs As New Subset(m_DataFrame.IndexOfColumn(DirectCast(lvwData.SelectedItems(0).Tag, IDFColumn).Name), 1)

                For Each _Item As UltraWinListView.UltraListViewItem In lvwData.SelectedItems

                    Dim _column As DFColumn = _Item.Tag

                    If _grahics Then mylist.Add(_column)
                    subs = Subset.Union(subs, New Subset(m_DataFrame.IndexOfColumn(_column.Name), 1))

                Next

                If _grahics Then FactorResponseList.Add(mylist)

                ' All selected columns are cleaned as one frame, so only one table and one Message
                ' entry are produced.
                Dim Res As New OneWayRanova(m_DataFrame.GetColumns(subs).CleanAndRemoveRows)
                Dim _table As OneWayRanovaTable = ANOVASetLabel(Res.RanovaTable)

                Message += GetFormattedData(New DataFrame(_table.ToString), Nothing, Nothing, True, False, False).Replace(OptionData.StringMissingValue, "") + ControlChars.NewLine
                ResultList.Add(New DataFrame(_table.ToDataTable))

                ' A single list holding every selected column, with no factor label.
                If _grahics Then ChartDraw(FactorResponseList, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked, chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked, ChartTools.AutoError.ci, 2, 95, Nothing)

            End If

            ' The form title is prefixed to Message so the report shows which analysis produced
            ' it.
            SetOutput(cboReport.SelectedItem, cboGrid.SelectedItem, ReportWindow, GridWindow, ResultList, Message, Me.Text + ControlChars.CrLf, True)

            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        Finally
            Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

#End Region

#Region " Control "

    ''' <summary>
    ''' Load and OK read both arguments, so they must be set before the form is shown.
    ''' </summary>
    Public Sub New(ByVal df As DataFrame, ByVal _columns As Columns)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        m_DataFrame = df
        m_Columns = _columns

    End Sub

    Private Sub frmOneWayRanova_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        m_loading = False
    End Sub

    ''' <summary>
    ''' Both help paths cancel the default behaviour and open a topic named from the form name, here
    ''' OneWayRanova.htm.
    ''' </summary>
    Private Sub frmOneWayRanova_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmOneWayRanova_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

#End Region

    Private Sub frmOneWayRanova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Starts at 1, so DataFrame column 0 is never offered. Each column is added to the data
        ' list, the response list and the factor combo with the same tag.
        For j As Integer = 1 To m_DataFrame.Cols - 1
            Dim lst As UltraWinListView.UltraListViewItem = lvwData.Items.Add("")
            lst.Appearance.Image = ColumnGetImage(m_Columns(j - 1))
            lst.Value = m_DataFrame(j).Label
            lst.Tag = m_DataFrame(j)
            lst = Nothing

            Dim lst2 As UltraWinListView.UltraListViewItem = lvwResponse.Items.Add("")
            lst2.Appearance.Image = ColumnGetImage(m_Columns(j - 1))
            lst2.Value = m_DataFrame(j).Label
            lst2.Tag = m_DataFrame(j)
            lst2 = Nothing

            ' The combo value is the DFColumn itself, which OK casts back to get its Factor.
            With cboFactor.Items.Add(m_DataFrame(j), m_Columns(j - 1).Label)
                .Appearance.Image = ColumnGetImage(m_Columns(j - 1))
            End With

        Next j

        ' If the output combos cannot be filled, the dialog closes at once.
        If InitializeOutputCombo(cboReport, cboGrid) = False Then Close()
        txtNumericFormat.Text = m_NumericFormat

        lvwData.MainColumn.Text = lvwData.Text
        lvwResponse.MainColumn.Text = lvwResponse.Text

    End Sub

    Private Sub txtNumericFormat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim _format As String = txtNumericFormat.Text.Trim

        ' The format is tested by formatting 123.456789. For example, "F2" shows 123.46, while an
        ' invalid format falls back to "F4" and leaves the label unchanged.
        Try
            lblNumericFormat.Text = 123.456789.ToString(_format)
        Catch ex As Exception
            _format = "F4"
        Finally
            m_NumericFormat = _format
            ' Also written to StatsSettings, so the chosen format applies beyond this form.
            StatsSettings.NumericFormat = m_NumericFormat
        End Try

    End Sub

    Private Sub chkHistogram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBoxPlot.CheckedChanged, chkHistogramCurve.CheckedChanged, chkHistogram.CheckedChanged
        ' The chart option group is enabled only while at least one of the three chart boxes is
        ' checked.
        SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
    End Sub

End Class
