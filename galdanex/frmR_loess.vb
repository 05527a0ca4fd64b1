' Builds and runs an R loess regression on the active spreadsheet from a dialog. On load it fills
' the column lists and span choices from the active sheet. On OK, ComputeR checks the selections
' and sends the sheet to R as a data frame. It then builds a loess call with summary and optional
' plot commands, sends them to the chosen output, and puts the resulting report in the form's Tag.
' The help key and help button open R help for loess.control or loess, depending on the selected
' group.
Imports VB = Microsoft.VisualBasic
Imports System.Globalization

Public Class frmR_loess

    ''' <summary>
    ''' Passed to VST.ROutput and then exposed to the caller through Me.Tag.
    ''' </summary>
    Private m_Report As frmReport
    ''' <summary>
    ''' Captured at load and reused by ComputeR, so list indices and R column names refer to the
    ''' same sheet.
    ''' </summary>
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Returns without closing when the R connector is unavailable, leaving the dialog open.
        If Not VST.RStatconnInstalled() Then Return

        ' On a validation or run failure the form stays open so the user can correct the inputs.
        If Not ComputeR() Then Return
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmR_loess_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked

        ' Cancelling the event suppresses the default help behaviour; the R topic follows the
        ' group the user is viewing.
        e.Cancel = True
        If (exbTest.SelectedGroup.Key = "Control") Then
            VST.RHelpRequest("loess.control", "")
        Else
            VST.RHelpRequest("loess", "")
        End If

    End Sub

    Private Sub frmR_loess_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        hlpevent.Handled = True
        If (exbTest.SelectedGroup.Key = "Control") Then
            VST.RHelpRequest("loess.control", "")
        Else
            VST.RHelpRequest("loess", "")
        End If

    End Sub

    Private Sub frmR_loess_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim oCol As FarPoint.Win.Spread.Column
        Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem

        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        'list of column
        For Each oCol In m_Sheet.Columns
            ' Stops at the last column holding data, so trailing empty columns are not offered.
            If oCol.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            ' The key is the column index as text; ComputeR turns it back with CInt to index the R
            ' column names, so it must match the column position.
            item = lvwIndependent.Items.Add(CStr(oCol.Index))
            item.Appearance.Image = VST.ColumnGetImage(oCol)
            item.Value = oCol.Label()
            item.Tag = oCol
            item = Nothing
            ' Both combos store the column index as DataValue, which ComputeR uses the same way as
            ' the list keys.
            cboDependent.Items.Add(oCol.Index, oCol.Label()).Appearance.Image = VST.ColumnGetImage(oCol)
            cboDrop.Items.Add(oCol.Index, oCol.Label()).Appearance.Image = VST.ColumnGetImage(oCol)
        Next oCol

        'Initialize span combobox
        With cboSpan.Items()
            ' Values are decimals, while the text uses the current culture; Val always parses with
            ' a period, so 0.75 shows as "0,75" under a comma-decimal culture.
            Call .Add(0D, "0")
            Call .Add(0.1D, Val("0.1").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.2D, Val("0.2").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.3D, Val("0.3").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.4D, Val("0.4").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.5D, Val("0.5").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.6D, Val("0.6").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.7D, Val("0.7").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.75D, Val("0.75").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.8D, Val("0.8").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(0.9D, Val("0.9").ToString("G", CultureInfo.CurrentCulture))
            Call .Add(1D, Val("1").ToString("G", CultureInfo.CurrentCulture))
        End With
        ' Index 8 is the 0.75 entry, the same value ComputeR falls back to.
        cboSpan.SelectedIndex = 8

        'Initialize output combo
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            ' Closes the dialog when no output target can be offered.
            Me.Close()
        End If

        'Initialize parameters
        VST.InitializeDoubleText(txtCellSize, "0.2")

    End Sub
    Private Function ComputeR() As Boolean

        If cboDependent.SelectedItem Is Nothing Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            cboDependent.Focus()
            Return False
        End If

        If lvwIndependent.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwIndependent.Focus()
            Return False
        End If

        ' An output entry with status IsNothing is logged as a warning and cancels the whole
        ' dialog.
        With CType(cboReport.SelectedItem, VST.Output)
            If .Statut = VST.OutputStatut.IsNothing Then
                VST.WriteLogMessages(New System.Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & _
                                        XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, _
                                        VST.CommonSound.newerror, True)
                Cancel_Button_Click(Nothing, Nothing)
                Return False
            End If
        End With

        Try
            Dim epsilon, target, control, iterations, spano, span, normalize As String
            Dim sLoessModel As String
            Dim iStringLogDevice As Object
            Dim sDataFrame, na_action, degree As String
            Dim sLoessVector As List(Of String)
            Dim sBuilder As List(Of String)
            Dim asCols As List(Of String)
            Dim Rscript As List(Of String)
            Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem

            Cursor = Cursors.WaitCursor

            ' This COM log device collects R's text and is passed to both RActivated and ROutput.
            iStringLogDevice = CreateObject("StatConnTools.StringLogDevice", "")

            Rscript = New List(Of String)
            ' This early return still resets the cursor in the Finally block.
            If Not VST.RActivated(iStringLogDevice) Then
                Return False
            End If

            sDataFrame = frmMain.ActiveData.RActiveData()
            ' Pushes the sheet's data to R under the name in sDataFrame.
            VST.RScriptDataFrame(m_Sheet, sDataFrame, VST.VSTRConnector)

            ' The second argument is True when the row-header clip, stripped of tabs and line
            ' breaks, holds any text; the list's positions must match sheet column indices.
            asCols = New List(Of String)(VST.RNames(sDataFrame, _
                        (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))
            sLoessVector = New List(Of String)

            'A model name
            sLoessModel = VST.RMakeName(txtModel.Text.Trim)
            ' Falls back to LOESSModel when the name is blank or RMakeName returns an empty
            ' string.
            If (sLoessModel = "") Then sLoessModel = "LOESSModel"

            sBuilder = New List(Of String)()
            epsilon = "'gaussian'"
            If rdbFamilySymmetric.Checked Then epsilon = "'symmetric'"
            ' Numbers are formatted with en-US so R always gets period decimals; for example, 0.5
            ' becomes "0.5" rather than "0,5".
            degree = txtDegree.DoubleValue.ToString("G", CultureInfo.CreateSpecificCulture("en-US"))
            normalize = "F"
            If chkNormalize.Checked Then normalize = "T"
            ' CDbl parses with the current culture; non-numeric text throws and lands in the
            ' Catch.
            control = CDbl(txtCellSize.Text).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))
            iterations = txtIteration.DoubleValue.ToString("G", CultureInfo.CreateSpecificCulture("en-US"))
            spano = "0.75"
            ' A non-numeric span, or one outside 0 to 1, falls back to 0.75.
            If IsNumeric(cboSpan.Value) AndAlso CDec(cboSpan.Value) >= 0 AndAlso CDec(cboSpan.Value) <= 1 Then
                spano = CDec(cboSpan.Value).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))
            End If
            target = ""
            ' enp.target is added only when a numeric target is entered.
            If txtTarget.Text.Trim <> "" AndAlso IsNumeric(txtTarget.Text) Then target = CDbl(txtTarget.Text).ToString("G", CultureInfo.CreateSpecificCulture("en-US"))
            na_action = "na.fail"
            If chkOmitNA.Checked Then na_action = "na.exclude"

            span = ""
            ' Despite its name, span holds the optional drop.square argument; the span value
            ' itself is in spano.
            If (Not cboDrop.SelectedItem Is Nothing) Then
                span = ", drop.square = '" & asCols(CInt(cboDrop.SelectedItem.DataValue)) & "'"
            End If
            For Each item In lvwIndependent.SelectedItems
                sLoessVector.Add(asCols(CInt(item.Key)))
            Next item

            ' For example, with columns y, x1 and x2 the call reads: LOESSModel <- loess(formula =
            ' y ~ x1 + x2, data = df, family = 'gaussian', degree = 2, normalize = F, control =
            ' loess.control(surface = ..., ...), span = 0.75, na.action = na.fail). Cell and
            ' iterations are included only while their text boxes are enabled.
            sBuilder.Add(sLoessModel & " <- loess(formula = " & asCols(CInt(cboDependent.SelectedItem.DataValue)) & _
                            " ~ " & Join(sLoessVector.ToArray(), " + ") & _
                                ", data = " & sDataFrame & _
                                ", family = " & epsilon & _
                                ", degree = " & degree & span & _
                                ", normalize = " & normalize & _
                                ", control = loess.control(" & _
                                    "surface = " & optSurface.CheckedItem.DataValue.ToString & _
                                    ", statistics = " & optStatistics.CheckedItem.DataValue.ToString & _
                                    ", trace.hat = " & optTrace.CheckedItem.DataValue.ToString & VB.IIf(txtCellSize.Enabled, ", cell = " & control, "").ToString & _
                                    VB.IIf(txtIteration.Enabled, ", iterations = " & iterations, "").ToString & "), " & _
                                "span = " & spano & VB.IIf(target <> "", ", enp.target = " & target, "").ToString & _
                                ", na.action = " & na_action & ")")
            sBuilder.Add("summary(" & sLoessModel & ")")
            sBuilder.Add("summary(residuals(" & sLoessModel & "))")

            'plotted
            If chkPlot.Checked Then sBuilder.Add("oldpar <- par(oma=c(0,0,3,0), mfrow=c(2,2))")
            If chkPlot.Checked Then sBuilder.Add("plot(" & sLoessModel & ")")
            If chkPlot.Checked Then sBuilder.Add("par(oldpar)")

            'Send R command
            VST.ROutput(iStringLogDevice, sBuilder, CType(cboReport.SelectedItem, VST.Output), m_Report)
            ' Tag gives the caller access to the report after the dialog closes.
            Me.Tag = m_Report

            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Return True

        Catch ex As Exception

            ' Any failure while building or sending the script marks the dialog as cancelled and
            ' logs the exception.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False

        Finally

            Cursor = Cursors.Default

        End Try

    End Function

    Private Sub rdbFamilySymmetric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFamilySymmetric.CheckedChanged

        ' The iterations box is enabled only while the symmetric family is selected.
        txtIteration.Enabled = rdbFamilySymmetric.Checked

    End Sub

    Private Sub optSurface_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSurface.ValueChanged

        ' DataValue holds an R string literal, quotes included, so the comparison must include the
        ' quotes too.
        txtCellSize.Enabled = (optSurface.CheckedItem.DataValue = "'interpolate'")

    End Sub
End Class
