''' <summary>
''' Builds and runs a one-way ANOVA script in R over columns of the active sheet. On load, numeric
''' columns fill the variables list and all other columns fill the group list, and the output target
''' and confidence level fields are initialized. OK checks the R connector, and then ComputeR
''' validates the selections, exports the sheet as an R data frame, writes one aov block per
''' variable and group pair with optional descriptives, multcomp post-hoc tests and plots, and
''' passes the whole script to ROutput. PostHoc supplies the quoted contrast names for the post-hoc
''' tests. m_Sheet is set in Load and read by ComputeR.
''' </summary>
Public Class frmR_anova

    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' The form closes only when both the connector check and ComputeR succeed, so the user can
        ' fix the selection and try again.
        If Not VST.RStatconnInstalled() Then Exit Sub
        If Not ComputeR() Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_anova_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event suppresses the default help-button behaviour, and the R help page
        ' for anova is requested instead.
        e.Cancel = True
        VST.RHelpRequest("anova", "")
    End Sub

    Private Sub frmR_anova_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("anova", "")
    End Sub

    Private Sub frmR_anova_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        For Each col As FarPoint.Win.Spread.Column In m_Sheet.Columns
            ' The scan stops after the last column holding data, so trailing empty columns are
            ' never listed.
            If col.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            If VST.ColumnIsNumeric(col) Then
                ' The column index becomes the item key, and ComputeR uses that key to index
                ' datacolumn, which assumes the R names come in sheet column order.
                With lvwVariables.Items.Add(col.Index)
                    .Appearance.Image = VST.ColumnGetImage(col)
                    .Value = col.Label
                    .Tag = col
                End With
            Else
                With lvwGroup.Items.Add(col.Index)
                    .Appearance.Image = VST.ColumnGetImage(col)
                    .Value = col.Label
                    .Tag = col
                End With
            End If
        Next col

        ' If no output target can be set up, the dialog closes straight away.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        VST.InitializeDoubleText(txtCI, "0.95")

    End Sub

    Private Function ComputeR() As Boolean
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If
        If lvwGroup.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwGroup.Focus()
            Return False
        End If
        ' An output entry whose status is IsNothing has no destination, so a warning is logged and
        ' the dialog is cancelled.
        If DirectCast(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim RLog As Object = CreateObject("StatConnTools.StringLogDevice", "")

            Dim RScriptPackages As New List(Of String)

            If Not VST.RActivated(RLog) Then Return False
            Dim dataFrame As String = frmMain.ActiveData.RActiveData

            VST.RScriptDataFrame(m_Sheet, dataFrame, VST.VSTRConnector)
            ' The flag is True when the row header's first column holds any text once tabs and
            ' line breaks are removed.
            Dim datacolumn As New List(Of String)(VST.RNames(dataFrame, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            ' CDbl parses the text with the current culture, and the en-US format always gives R a
            ' dot separator. For example, "0,95" typed under a comma-decimal culture is sent as
            ' 0.95.
            Dim CI_Val As String = CDbl(txtCI.Text).ToString("G", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            Dim ModelName As String = VST.RMakeName(txtModel.Text.Trim())
            If ModelName = "" Then ModelName = "AnovaModel"

            Dim pHocOpt As List(Of String) = PostHoc()
            Dim RScript As New List(Of String)
            Dim cptAuto As Integer = 0
            Dim Reference As String = ModelName

            ' Every selected variable is crossed with every selected group, so 2 variables and 3
            ' groups produce 6 model blocks.
            For Each varVariable As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                For Each varGroup As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwGroup.SelectedItems

                    RScript.Add("## Save variables.")
                    RScript.Add(datacolumn(varVariable.Key) & " <- " & dataFrame & "$" & datacolumn(varVariable.Key))
                    RScript.Add(datacolumn(varGroup.Key) & " <- as.factor(" & dataFrame & "$" & datacolumn(varGroup.Key) & ")")

                    RScript.Add("## Fit one-way anova model.")
                    RScript.Add("" & ModelName & " <- aov(" & datacolumn(varVariable.Key) & " ~ " & datacolumn(varGroup.Key) & ")")
                    RScript.Add(ModelName)
                    RScript.Add("summary(" & ModelName & ")")

                    If chkDescriptives.Checked Then
                        RScript.Add("summary.vst(" & dataFrame & "$" & datacolumn(varVariable.Key) & " , groups=" & dataFrame & "$" & datacolumn(varGroup.Key) & ", statistics=c('mean','sd','nrow'))")
                    End If

                    If pHocOpt.Count > 0 Then
                        ' If multcomp fails to load, the function leaves with its default False
                        ' and no output is sent.
                        If Not VST.RLoadPackages(VST.VSTRConnector, "multcomp") Then Exit Function
                        ' The contrast list comes from PostHoc. For example, boxes labelled Tukey
                        ' and Dunnett give c('Tukey','Dunnett').
                        RScript.Add(".Pairs <- glht(" & ModelName & ", linfct = mcp(" & datacolumn(varGroup.Key) & " = c(" & Strings.Join(pHocOpt.ToArray, ",") & ")))")
                        RScript.Add("summary(.Pairs) # pairwise tests")
                        RScript.Add("confint(.Pairs, level = " & CI_Val & ") # confidence intervals")
                        ' The compact letter display is added only when Tukey is the sole contrast
                        ' chosen.
                        If pHocOpt.Count = 1 AndAlso pHocOpt.Contains("'Tukey'") Then RScript.Add("cld(.Pairs) # compact letter display")
                        ' This widens the outer left margin so the comparison labels fit, and the
                        ' margin is restored after the two interval plots.
                        RScript.Add("old.oma <- par(oma=c(0,5,0,0))")
                        RScript.Add("plot(confint(.Pairs))")
                        RScript.Add("plot(confint(.Pairs, level = " & CI_Val & "))")
                        RScript.Add("par(old.oma)")
                        RScript.Add("remove(.Pairs)")
                    End If

                    If chkPlot.Checked Then
                        RScript.Add("oldpar <- par(oma=c(0,0,3,0), mfrow=c(2,2))")
                        RScript.Add("plot(" & ModelName & ")")
                        RScript.Add("par(oldpar)")
                    End If

                    If chkBoxPlot.Checked Then
                        RScript.Add("plot(" & datacolumn(varVariable.Key) & " ~ " & datacolumn(varGroup.Key) & ", data=" & dataFrame & ")")
                    End If

                    ' The first pair keeps the base name, and later pairs get numbered names, such
                    ' as AnovaModel, then AnovaModel.1 and AnovaModel.2, so earlier models are not
                    ' overwritten.
                    cptAuto += 1
                    ModelName = Reference & "." & cptAuto.ToString

                Next varGroup
            Next varVariable

            ' The script is sent once, after all pairs are built, and the report then goes into
            ' Tag for the caller.
            VST.ROutput(RLog, RScript, DirectCast(cboReport.SelectedItem, VST.Output), m_Report)
            Me.Tag = m_Report
            Me.DialogResult = DialogResult.OK
            Return True

        Catch ex As Exception
            ' Any failure marks the dialog as cancelled and logs the error, while Finally restores
            ' the cursor on every exit path, including the early Returns.
            DialogResult = DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

    Private Function PostHoc() As List(Of String)
        Dim PostHocValue As New List(Of String)
        Dim ctrlPostHoc As Windows.Forms.Control

        ' Only checkboxes directly inside excPostHoc are read, and each caption is wrapped in
        ' single quotes so it becomes an R string literal.
        For Each ctrlPostHoc In excPostHoc.Controls
            If Not TypeOf ctrlPostHoc Is CheckBox Then Continue For
            If DirectCast(ctrlPostHoc, CheckBox).Checked Then PostHocValue.Add("'" & ctrlPostHoc.Text & "'")
        Next ctrlPostHoc

        Return PostHocValue
    End Function

End Class
