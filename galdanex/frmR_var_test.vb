''' <summary>
''' A dialog that runs R's F test for equality of two variances on columns of the active spreadsheet
''' and sends the output to a chosen report. Load fills the left list with numeric columns and the
''' right list with every column up to the last one holding data, then sets up the output combo, the
''' alternative-hypothesis choices and the default confidence level and ratio. OK checks that the R
''' connector is installed and calls ComputeR. ComputeR exports m_Sheet to R as a data frame, writes
''' one script block for each selected left/right pair, and passes the script to the selected
''' output. The report ends up in Me.Tag for the caller. The grouping checkbox chooses between the
''' formula form, where the right column groups the left one, and the plain two-sample form.
''' </summary>
Public Class frmR_var_test

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Once ComputeR gets past its input checks, its Finally block closes the form even when it
        ' returns False, so only the selection and output checks leave the dialog open.
        If Not VST.RStatconnInstalled() Then Exit Sub
        If Not ComputeR() Then Exit Sub
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_var_test_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form's normal help-cursor mode, so the title-bar help button opens
        ' R's var.test help straight away.
        e.Cancel = True
        VST.RHelpRequest("var.test", "")
    End Sub

    Private Sub frmR_var_test_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled keeps an F1 request from also reaching parent controls.
        hlpevent.Handled = True
        VST.RHelpRequest("var.test", "")
    End Sub

    ''' <summary>
    ''' Captured once at load, so the column indexes kept as list keys always refer to this sheet,
    ''' even if the active sheet changes later.
    ''' </summary>
    Private m_Sheet As FarPoint.Win.Spread.SheetView
    Private m_Report As frmReport
    Private Sub frmR_var_test_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        Dim col As FarPoint.Win.Spread.Column, lvi As Infragistics.Win.UltraWinListView.UltraListViewItem
        For Each col In m_Sheet.Columns
            ' Columns past the last one holding data are never listed; if that column is index 4,
            ' the loop stops on reaching index 5.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            If VST.ColumnIsNumeric(col) Then
                ' The key is the sheet column index as text; ComputeR turns it back with CInt to
                ' index ColNamesR, which therefore has to follow sheet column order.
                lvi = lvwVariables.Items.Add(CStr(col.Index))
                lvi.Appearance.Image = VST.ColumnGetImage(col)
                lvi.Value = col.Label
                lvi.Tag = col
                lvi = Nothing
            End If
            ' The right list takes every column, numeric or not, because in grouping mode it
            ' supplies the grouping factor.
            lvi = lvwVariables2.Items.Add(CStr(col.Index))
            lvi.Appearance.Image = VST.ColumnGetImage(col)
            lvi.Value = col.Label
            lvi.Tag = col
            lvi = Nothing

        Next col

        ' If no output target can be set up, the dialog closes before any further setup.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If
        With cboAlternative.Items
            'The dataValue of Infragistics item list mustn't be a double
            'because infragistics is checking the value by instantiating data type double. hance, it crashes in date or string columns
            'The valueListTextList is OK because the datatype is object
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), XVST.mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), XVST.mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), XVST.mainres.GetString("test.hypothesis.Less"))
        End With
        ' Two-sided is the default, with a 0.95 confidence level and a hypothesised ratio of 1.
        cboAlternative.SelectedIndex = 0
        VST.InitializeDoubleText(txtCI, "0.95")
        VST.InitializeDoubleText(txtHypRatio, "1")

    End Sub

    Private Function ComputeR() As Boolean
        ' Both lists need at least one selection; focus goes to the empty list and the form stays
        ' open.
        If lvwVariables.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        If lvwVariables2.SelectedItems.Count = 0 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables2.Focus()
            Return False
        End If

        ' An output whose status is IsNothing is logged as a warning, and the dialog is cancelled.
        If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") + Me.Text + XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Me.Cursor = Cursors.WaitCursor


            ' The string log device collects connector messages; it is passed to both RActivated
            ' and ROutput.
            Dim LogDevice = CreateObject("StatConnTools.StringLogDevice", "")
            Dim RScripts As New List(Of String)

            If Not VST.RActivated(LogDevice) Then
                Return False
            End If
            'First create a data.frame and import in R
            Dim DataframeName As String = frmMain.ActiveData.RActiveData()
            ' The sheet is pushed into R before the names are read, so RNames can see the new data
            ' frame.
            VST.RScriptDataFrame(m_Sheet, DataframeName, VST.VSTRConnector)

            'Get the name of the variables to be used on R
            Dim ColNamesR As New List(Of String)(VST.RNames(DataframeName, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))

            Dim Alternative As String = CType(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Value
            ' Formatting with en-US always gives a dot as the decimal separator, which R needs;
            ' 0,95 typed under a comma culture becomes "0.95".
            Dim ConfIntervaleStr As String = CDbl(txtCI.Text).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            Dim hypRatioStr As String = CDbl(txtHypRatio.Text).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))

            Dim RScript As New List(Of String)

            If chkGrouping.Checked Then
                ' Each selected left column is paired with each selected right column, so 2 left
                ' and 3 right selections give 6 test blocks.
                For Each leftItem1 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                    For Each rightitem1 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems
                        RScript.Add("## Summary Statistics:")
                        RScript.Add("summary.vst(" + DataframeName + "[,c('" + ColNamesR(CInt(leftItem1.Key)) + "')], statistics = c('mean','semean','sd','nobs'), groups = " + DataframeName + "$" + ColNamesR(CInt(rightitem1.Key)) + ")")
                        RScript.Add("## F-Test for Equality of Two Variances:")
                        ' The formula form splits the left column into samples by the values of
                        ' the right column.
                        RScript.Add(".res <- var.test(formula = " + ColNamesR(CInt(leftItem1.Key)) + " ~ " + ColNamesR(CInt(rightitem1.Key)) + ", data = " + DataframeName + ", alternative = '" + Alternative + "', ratio = " + hypRatioStr + ", conf.level = " + ConfIntervaleStr + ")")
                        RScript.Add(".res")
                        RScript.Add("## Find critical values for the F test:")
                        ' Probabilities for the critical values: with a 0.95 level these are 0.5 -
                        ' 0.475 = 0.025 here and 0.975 below, each with the test's numerator and
                        ' denominator degrees of freedom.
                        RScript.Add("qf(" + (0.5 - Double.Parse(ConfIntervaleStr, Globalization.CultureInfo.InvariantCulture) / 2.0).ToString(Globalization.CultureInfo.InvariantCulture) + ",.res$parameter[1],.res$parameter[2])")
                        RScript.Add("qf(" + (Double.Parse(ConfIntervaleStr, Globalization.CultureInfo.InvariantCulture) / 2.0 + 0.5).ToString(Globalization.CultureInfo.InvariantCulture) + ",.res$parameter[1],.res$parameter[2])")
                    Next rightitem1
                Next leftItem1

            Else
                For Each leftItem1 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                    For Each rightitem1 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables2.SelectedItems

                        RScript.Add("## Summary Statistics:")
                        RScript.Add("summary.vst(" + DataframeName + "[,c('" + ColNamesR(CInt(leftItem1.Key)) + "','" + ColNamesR(CInt(rightitem1.Key)) + "')], statistics = c('mean','semean','sd','nobs'))")
                        RScript.Add("## F-Test for Equality of Two Variances:")
                        ' Without grouping, the two columns are compared as separate samples.
                        RScript.Add(".res <- var.test(" + DataframeName + "$" + ColNamesR(CInt(leftItem1.Key)) + ", " + DataframeName + "$" + ColNamesR(CInt(rightitem1.Key)) + ", alternative = '" + Alternative + "', ratio = " + hypRatioStr + ", conf.level = " + ConfIntervaleStr + ")")
                        RScript.Add(".res")
                        RScript.Add("## Find critical values for the F test:")
                        RScript.Add("qf(" + (0.5 - Double.Parse(ConfIntervaleStr, Globalization.CultureInfo.InvariantCulture) / 2.0).ToString(Globalization.CultureInfo.InvariantCulture) + ",.res$parameter[1],.res$parameter[2])")
                        RScript.Add("qf(" + (Double.Parse(ConfIntervaleStr, Globalization.CultureInfo.InvariantCulture) / 2.0 + 0.5).ToString(Globalization.CultureInfo.InvariantCulture) + ",.res$parameter[1],.res$parameter[2])")
                    Next rightitem1
                Next leftItem1
            End If

            ' m_Report goes to ROutput and is then handed to the caller through Me.Tag.
            VST.ROutput(LogDevice, RScript, CType(cboReport.SelectedItem, VST.Output), m_Report)

            Me.Tag = m_Report
            DialogResult = DialogResult.OK
            Return True

        Catch ex As System.Runtime.InteropServices.COMException
            ' For connector COM errors, the logged text comes from the connector's own error text
            ' rather than from the exception.
            DialogResult = DialogResult.Cancel
            VST.WriteLogMessages(New Exception(VST.VSTRConnector.GetErrorText()), TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Catch ex As Exception
            DialogResult = DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            ' This runs on every path past the validation checks, including the early return when
            ' R cannot be activated.
            Me.Cursor = Cursors.Default
            Me.Close()
        End Try
    End Function

End Class
