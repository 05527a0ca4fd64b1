''' <summary>
''' Dialog that fits, for each chosen numeric column of the active sheet, an R linear model against
''' the chosen non-numeric grouping columns, and prints its ANOVA table, estimates and group
''' summaries. Load fills two lists from the sheet's columns, and the OK handler calls ComputeR,
''' which validates the choices, sends the sheet to R, loads "car", builds one script and hands it
''' to ROutput. m_Sheet is set in Load and read by ComputeR, and m_Report is filled through ROutput
''' and then exposed via Tag.
''' </summary>
Public Class frmR_manova
    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The dialog stays open when ComputeR fails, so the user can correct the selection and
        ' retry.
        If Not RStatconnInstalled() Then Exit Sub

        If Not ComputeR() Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_anova_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event suppresses the default help behaviour so only the R help page for
        ' "Anova" in "car" is shown.
        e.Cancel = True
        Call RHelpRequest("Anova", "car")
    End Sub

    Private Sub frmR_manova_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled keeps F1 from bubbling to parent controls; it opens the same R
        ' help page as the caption button.
        hlpevent.Handled = True
        Call RHelpRequest("Anova", "car")
    End Sub

    Private Sub frmR_manova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xColumn As FarPoint.Win.Spread.Column
        Dim NewItem As Infragistics.Win.UltraWinListView.UltraListViewItem

        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        For Each xColumn In m_Sheet.Columns
            ' Listing stops at the last column holding data: if data ends at column 4, columns 0
            ' to 4 are listed and later empty columns are skipped.
            If xColumn.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            If ColumnIsNumeric(xColumn) Then
                ' The item key is the sheet column index; ComputeR converts it back with CInt to
                ' index colNames, so keys must stay equal to column indexes.
                NewItem = lvwVariables.Items.Add(xColumn.Index)
                NewItem.Appearance.Image = ColumnGetImage(xColumn)
                NewItem.Value = xColumn.Label
                NewItem.Tag = xColumn
                NewItem = Nothing
            Else
                NewItem = lvwGroup.Items.Add(xColumn.Index)
                NewItem.Appearance.Image = ColumnGetImage(xColumn)
                NewItem.Value = xColumn.Label
                NewItem.Tag = xColumn
                NewItem = Nothing
            End If
        Next

        ' Without a usable output target the dialog closes immediately.
        If Not InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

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

        ' An output whose status is IsNothing logs a warning and cancels the whole dialog instead
        ' of just returning.
        If CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, , , CommonSound.newerror)
            Call Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Dim xActiveData As String, colNames As List(Of String), Rscript As List(Of String)
            Dim CurItem As Infragistics.Win.UltraWinListView.UltraListViewItem
            Dim CurItem2 As Infragistics.Win.UltraWinListView.UltraListViewItem
            Dim CurItem3 As Infragistics.Win.UltraWinListView.UltraListViewItem
            Dim modelName As String, lhsVariables As List(Of String), Rrhso As List(Of String)
            Dim Rscript2 As String
            Dim obj As Object
            Me.Cursor = Cursors.WaitCursor

            'création d'un device R pour récupéreer les erreurs
            obj = CreateObject("StatConnTools.StringLogDevice")
            lhsVariables = New List(Of String)
            If Not RActivated(obj) Then
                Return False
            End If

            'envoi les données
            xActiveData = frmMain.ActiveData.RActiveData
            ' The sheet is sent to R as a data frame under the name held in xActiveData, which
            ' every script line below refers to.
            Call RScriptDataFrame(m_Sheet, xActiveData, VSTRConnector)

            'chargement de packages
            If Not RLoadPackages(VSTRConnector, "car") Then Return False

            ' The flag is True when the row header text, stripped of tabs and line breaks, is not
            ' empty; colNames must line up with sheet column indexes.
            colNames = New List(Of String)(RNames(xActiveData, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

            Rscript = New List(Of String)
            modelName = RMakeName(txtModel.Text.Trim)
            ' An empty or unusable model name falls back to "AnovaModel".
            If modelName = "" Then modelName = "AnovaModel"
            ' Every dependent variable reuses modelName, so with Y1 and Y2 against groups A and B
            ' the script fits Y1 ~ A + B and then Y2 ~ A + B, each overwriting the same R object
            ' after its output lines.
            For Each CurItem In lvwVariables.SelectedItems
                Rrhso = New List(Of String)
                Rscript.Add("## Save variables as factors.")
                Rscript.Add(colNames.Item(CInt(CurItem.Key)) & " <- " & xActiveData & "$" & colNames.Item(CInt(CurItem.Key)))
                For Each CurItem2 In lvwGroup.SelectedItems
                    Rrhso.Add(colNames.Item(CInt(CurItem2.Key)))
                    ' Grouping columns become factors on every pass, so lm treats them as
                    ' categorical terms.
                    Rscript.Add(colNames.Item(CInt(CurItem2.Key)) & " <- as.factor(" & xActiveData & "$" & colNames.Item(CInt(CurItem2.Key)) & ")")
                Next
                Rscript2 = Join(Rrhso.ToArray, " + ")

                'fit model
                Rscript.Add("## Fit the model and print the anova table.")
                Rscript.Add(modelName & " <- (lm(" & colNames.Item(CInt(CurItem.Key)) & " ~ " & Rscript2 & "))")
                Rscript.Add("summary.aov(" & modelName & ")")

                Rscript.Add("## Print effect estimates.")
                Rscript.Add("summary(" & modelName & ")")

                Rscript.Add("## Summary Statistics")
                For Each CurItem3 In lvwGroup.SelectedItems
                    ' One summary.vst call per grouping column gives mean, sd and count of the
                    ' variable within each level.
                    Rscript.Add("summary.vst(" & xActiveData & "[,c('" & colNames.Item(CInt(CurItem.Key)) & "')], statistics = c('mean','sd','nobs'), groups = " & xActiveData & "$" & colNames.Item(CInt(CurItem3.Key)) & ")")
                Next
            Next

            'routine de sortie R
            Call ROutput(obj, Rscript, CType(cboReport.SelectedItem, Output), m_Report)

            'Affiche les résultats
            Me.Tag = m_Report

            ' The caller reads the OK result together with the report stored in Tag.
            DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            ' Any failure while building or running the script is logged and cancels the dialog;
            ' Finally restores the cursor even on the early returns inside Try.
            DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, , , CommonSound.newerror)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
End Class
