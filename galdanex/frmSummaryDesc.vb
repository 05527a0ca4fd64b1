' A dialog that computes the checked descriptive statistics for each selected variable and sends
' them to a report or grid output, and optionally draws charts. With no grouping variable there is
' one report row per variable. With grouping variables, the rows are split by the combined factor
' levels. The constructor must supply the DataFrame and spreadsheet columns before Load fills the
' lists. The numeric-format box sets the format used for every non-integer result.
Imports CenterSpace.NMath.Stats
Public Class frmSummaryDesc

  Dim m_DataFrame As DataFrame
  Dim m_loading As Boolean = True
  ''' <summary>
  ''' Starts from the global option. txtNumericFormat_TextChanged replaces it, falling back to "F4"
  ''' when the typed format fails.
  ''' </summary>
  Dim m_NumericFormat As String = OptionData.NumericFormat
  ''' <summary>
  ''' Offset by one from m_DataFrame: spreadsheet column i-1 gives the icon for data column i.
  ''' </summary>
  Dim m_Columns As FarPoint.Win.Spread.Columns

  Public ReportWindow As frmReport
  Public ChartList As New List(Of frmChart)
  Public GridWindow As frmGrid

  Public ShowErrorList As Boolean

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    If lvwVariables.SelectedItems.Count = 0 Then
      MsgBox(mainres.GetString("stat.select"), vbInformation)
      lvwVariables.Focus()
      Exit Sub
    End If
    If lvwGroup.SelectedItems.Count > OptionData.MaxGroupVariables Then
      MsgBox(mainres.GetString("variable.grouping.over").Replace("\x", OptionData.MaxGroupVariables.ToString), MsgBoxStyle.Exclamation)
      lvwGroup.Focus()
      Exit Sub
    End If
    Dim chart As Boolean = chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked
    ' With no grid or report output chosen and no chart requested there is nothing to produce, so
    ' a warning is logged and the dialog is cancelled.
    If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso Not chart Then
      WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
      Cancel_Button_Click(sender, e)
      Exit Sub
    End If
    ' Set only when a grouping factor has too many levels, so that the Finally block leaves the
    ' form open for reselection.
    Dim keepOpen As Boolean = False
    Try
      Me.Cursor = Cursors.WaitCursor
      Dim maintitle As String = Me.Text & vbCrLf
      Dim col As New List(Of String)
      Dim vars As New List(Of String)
      Dim dfReport As New DataFrame
      Dim hashchart As New Dictionary(Of IDFColumn, List(Of IDFColumn))
      Dim gn As String = ""
      Dim rot As Integer = 0
      Dim ht As New Dictionary(Of Integer, String)
      Select Case lvwGroup.SelectedItems.Count
        Case 0
          ' One string column per checked statistic, in checked order. The value loops below use
          ' the same order, so each row lines up with these columns.
          For Each stat As CommonStat In lstStatistics.CheckedItems
            dfReport.AddColumn(New System.Data.DataColumn(stat.Name, GetType(System.String)))
          Next
          For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
            Dim DFc As DFColumn = item.Tag
            If chart Then
              Dim lsDFC As New List(Of IDFColumn)
              lsDFC.Add(DFc)
              hashchart.Add(DFc, lsDFC)
            End If
            For Each stat As CommonStat In Me.lstStatistics.CheckedItems
              ' Integer statistics use plain ToString. Others go through m_NumericFormat, so with
              ' "F4" a mean of 2.5 becomes "2.5000".
              If stat.IsInteger Then
                col.Add(stat.Compute(DFc).ToString)
              Else
                col.Add(Format(stat.Compute(DFc), m_NumericFormat))
              End If
            Next
            ' A row is added only when it has exactly one value per column. Otherwise the values
            ' are discarded by the Clear below.
            If dfReport.Cols = col.Count Then dfReport.AddRow(DFc.Name, col.ToArray)
            col.Clear()
          Next
        Case Is > 0
          Dim lsF As New List(Of Factor)
          For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwGroup.SelectedItems
            Dim DFC As DFColumn = item.Tag
            Dim f As Factor = DFC.GetFactor
            ' Exit Sub still runs the Finally block, but keepOpen stops it from closing the form,
            ' and only the offending grouping item stays selected.
            If f.NumberOfLevels > OptionData.MaxUniqueValues Then
              MsgBox(""""c & DFC.Label & """" & mainres.GetString("variable.grouping.level.over").Replace("\x", OptionData.MaxUniqueValues.ToString), MsgBoxStyle.Exclamation)
              lvwGroup.SelectedItems.Clear()
              lvwGroup.SelectedItems.Add(item, True)
              lvwGroup.Focus()
              Me.Cursor = Cursors.Default
              keepOpen = True
              Exit Sub
            Else
              lsF.Add(f)
              vars.Add(DFC.Name)
            End If
          Next
          ' The group name for charts is given only for a single grouping variable. With several,
          ' -20 is passed to ChartDraw as its rotation argument.
          If lvwGroup.SelectedItems.Count = 1 Then gn = CType(lvwGroup.SelectedItems(0).Tag, DFColumn).Name
          If lvwGroup.SelectedItems.Count > 1 Then rot = -20
          ' Starts as Nothing and is merged one factor at a time by JoinDescribe. Its keys are
          ' split on tabs by GetLabel, one part per grouping variable.
          Dim DictionaryFacteur As Dictionary(Of String, Subset) = Nothing
          For Each oneF As Factor In lsF
            DictionaryFacteur = JoinDescribe(DictionaryFacteur, Factor2Dic(oneF, True))
          Next

          For Each stat As CommonStat In lstStatistics.CheckedItems
            dfReport.AddColumn(New System.Data.DataColumn(stat.Name, GetType(System.String)))
          Next

          For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
            Dim DFC As DFColumn = item.Tag
            ' Maps the row index where this variable's block begins to a heading. SetOutput
            ' receives this map.
            ht.Add(dfReport.Rows, mainres.GetString("DESC.analysis") & DFC.Name)

            Dim lsdf As New List(Of IDFColumn)
            For Each key As String In DictionaryFacteur.Keys
              ' Empty subsets produce neither a report row nor a chart series.
              If DictionaryFacteur(key).Length <> 0 Then
                Try
                  If chart Then lsdf.Add(GetLabel(DFC.SubColumn(DictionaryFacteur(key)), key, vars))
                  For Each stat As CommonStat In lstStatistics.CheckedItems
                    If stat.IsInteger Then
                      col.Add(stat.Compute(DFC.SubColumn(DictionaryFacteur(key))).ToString)
                    Else
                      col.Add(Format(stat.Compute(DFC.SubColumn(DictionaryFacteur(key))), m_NumericFormat))
                    End If
                  Next
                  If dfReport.Cols = col.Count Then dfReport.AddRow(key, col.ToArray)
                  col.Clear()
                Catch ex As Exception
                  col.Clear()
                End Try
              End If
            Next
            If chart Then
              hashchart.Add(DFC, lsdf)
            End If
          Next
      End Select
      ' Cleared before output so the row-key column has no header text.
      dfReport.RowKeyHeader = ""
      If chart Then
        ' Each hashchart entry maps a variable to its series: itself when ungrouped, or one
        ' labelled subset per group.
        ChartTools.ChartDraw(hashchart, ChartList, chkBoxPlot.Checked, False, chkHistogram.Checked,
                        chkHistogramCurve.Checked, chkOrientation.Checked, chkExcludeMissingValue.Checked,
                        ChartTools.AutoError.ci, 2, 95, Nothing, gn, rot)
      End If
      SetOutput(CType(cboReport.SelectedItem, Output), CType(cboGrid.SelectedItem, Output), ReportWindow, GridWindow, dfReport, vbCrLf, Me.Text, vars, ht, False)
      Me.Cursor = Cursors.Default
      Me.DialogResult = Windows.Forms.DialogResult.OK
    Catch ex As Exception
      ' Any failure cancels the dialog. The Finally block closes the form unless a grouping column must be reselected.
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
      WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
    Finally
      ' Runs after success, failure and the level-limit exit, and closes the form in every case
      ' except the last.
      If Not keepOpen Then Me.Close()
    End Try
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub frmSummaryDesc_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    m_loading = False
  End Sub

  Private Sub frmSummaryDesc_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
    e.Cancel = True
    ' Cancelling the event stops the default help behaviour. The topic file is named after the
    ' form, minus "frm".
    ShowHelpTopic(CType(Me, Form), Me.Name.Replace("frm", "") & ".htm")
  End Sub

  Private Sub frmSummaryDesc_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
    hlpevent.Handled = True
    ShowHelpTopic(CType(Me, Form), Me.Name.Replace("frm", "") & ".htm")
  End Sub

  Private Sub frmSummaryDesc_Load(sender As Object, e As EventArgs) Handles Me.Load
    lstStatistics.DisplayMember = "Text"
    For Each statname As CommonStat.StatFunction In [Enum].GetValues(GetType(CommonStat.StatFunction))
      ' Every StatFunction value is listed, with N, Mean and StdDev checked by default.
      lstStatistics.Items.Add(New CommonStat(statname), statname = CommonStat.StatFunction.N Or statname = CommonStat.StatFunction.Mean Or statname = CommonStat.StatFunction.StdDev)
    Next
    ' Column 0 of the DataFrame is skipped. Every other column is offered both as an analysis
    ' variable and as a grouping variable, with the column itself kept in Tag.
    For i As Integer = 1 To m_DataFrame.Cols - 1
      With lvwVariables.Items.Add("")
        .Appearance.Image = ColumnGetImage(m_Columns(i - 1))
        .Value = m_DataFrame(i).Label
        .Tag = m_DataFrame(i)
      End With
      With lvwGroup.Items.Add("")
        .Appearance.Image = ColumnGetImage(m_Columns(i - 1))
        .Value = m_DataFrame(i).Label
        .Tag = m_DataFrame(i)
      End With
    Next
    ' If the output combos cannot be initialised, the dialog closes straight away.
    If InitializeOutputCombo(cboReport, cboGrid) = False Then
      Me.Close()
    End If
    txtNumericFormat.Text = m_NumericFormat
    ' Preselects the first variable so OK works without an explicit choice.
    If lvwVariables.Items.Count > 0 Then lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
    lvwGroup.MainColumn.Text = lvwGroup.Text
    lvwVariables.MainColumn.Text = lvwVariables.Text

  End Sub

  ''' <summary>
  ''' Builds a series label from a tab-separated group key and sets it as the Label of the passed
  ''' column, which is then returned. For key "M\t30" with names ["Sex","Age"], the label is "Sex =
  ''' M; Age = 30". A key with one part is used unchanged.
  ''' </summary>
  Private Function GetLabel(dfc As IDFColumn, key As String, lsname As List(Of String)) As IDFColumn
    Dim nDFC As IDFColumn = dfc
    Dim labell() As String = Split(key, vbTab)
    Dim lab As String = ""
    Dim i As Integer
    If labell.Length = 1 Then
      lab = labell(0)
    Else
      Dim name As String
      For Each name In lsname
        lab &= name & " = " & labell(i)
        i += 1
        If i < lsname.Count Then lab &= "; "
      Next
    End If
    nDFC.Label = lab
    Return nDFC
  End Function

  Private Sub txtNumericFormat_TextChanged(sender As Object, e As EventArgs) Handles txtNumericFormat.TextChanged
    Dim fd As String = txtNumericFormat.Text.Trim
    Try
      ' Formats a sample number as a live preview, so "F2" shows "123.46". An invalid format
      ' throws, and the code then falls back to "F4".
      lblNumericFormat.Text = 123.456789.ToString(fd)
    Catch ex As Exception
      fd = "F4"
    Finally
      ' Either the typed or the fallback format is stored, both for this dialog and in the shared
      ' StatsSettings.
      m_NumericFormat = fd
      StatsSettings.NumericFormat = m_NumericFormat
    End Try
  End Sub

  Private Sub chkHistogram_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxPlot.CheckedChanged, chkHistogram.CheckedChanged, chkHistogramCurve.CheckedChanged
    ' The chart options group is enabled only while at least one chart type is checked.
    SetGroupBox(grpOption, chkBoxPlot.Checked OrElse chkHistogram.Checked OrElse chkHistogramCurve.Checked)
  End Sub

  Public Sub New(df As DataFrame, _columns As FarPoint.Win.Spread.Columns)
    InitializeComponent()
    m_DataFrame = df
    m_Columns = _columns
  End Sub

End Class
