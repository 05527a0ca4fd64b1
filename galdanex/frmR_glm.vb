' Dialog that builds and runs an R generalized linear model on the active sheet. On load it lists
' the sheet's filled columns as the dependent and independent choices, fills the family combo with
' Gaussian preselected, and sets a default tolerance. Changing the family refills the link and
' variance combos. On OK, ComputeR checks the selections, writes the sheet to an R data frame, and
' assembles the glm, summary and optional plot commands. It then sends them to the chosen output
' and leaves the resulting report in Tag.
Imports System.ComponentModel
Imports Syncfusion.Windows.Forms.Tools
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView

Public Class frmR_glm

  Private m_Report As frmReport
  Private m_Sheet As SheetView

  Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
    If Not VST.RStatconnInstalled Then Return
    If Not ComputeR() Then Return
    Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
    DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
  End Sub

  Private Sub frmR_glm_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
    ' Cancelling stops the form's default help-cursor mode, so the R help page for glm opens
    ' instead.
    e.Cancel = True
    VST.RHelpRequest("glm", "")
  End Sub

  Private Sub frmR_glm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
    hlpevent.Handled = True
    VST.RHelpRequest("glm", "")
  End Sub

  Private Sub frmR_glm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    Dim i As VST.GLM_Family
    Dim newReg As VST.RGLM
    Dim cNum As Column
    Dim lvwitem As UltraListViewItem

    m_Sheet = frmMain.ActiveData.Book.ActiveSheet

    For Each cNum In m_Sheet.Columns
      ' Stops at the last column holding data, so trailing empty columns are not offered.
      If cNum.Index > m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
      ' The item key is the sheet column index, which ComputeR later uses to pick the R column
      ' name.
      lvwitem = lvwIndependent.Items.Add(cNum.Index)
      lvwitem.Appearance.Image = VST.ColumnGetImage(cNum)
      lvwitem.Value = cNum.Label
      lvwitem.Tag = cNum
      lvwitem = Nothing
      cboDependent.Items.Add(cNum.Index, cNum.Label).Appearance.Image = VST.ColumnGetImage(cNum)
    Next

    If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Close()


    For Each i In [Enum].GetValues(GetType(VST.GLM_Family))
      newReg = New VST.RGLM(i)
      cboFamily.Items.Add(newReg, newReg.Text)
      If i = VST.GLM_Family.gaussian Then cboFamily.SelectedIndex = cboFamily.Items.Count - 1
    Next

    With txtTolerance
      .Culture = My.Application.Culture
      .NumberDecimalDigits = 9
      ' Val parses the literal with a '.' decimal point, and it is then shown in the app culture,
      ' so a comma-decimal culture displays 0,0001.
      .NullString = Val("0.0001").ToString("G", My.Application.Culture)
      .Text = .NullString
    End With

  End Sub

  Private Function ComputeR() As Boolean
    If cboDependent.SelectedItem Is Nothing Then
      MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
      cboDependent.Focus() : Return False
    End If

    If lvwIndependent.SelectedItems.Count < 1 Then
      MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
      lvwIndependent.Focus() : Return False
    End If

    If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
      VST.WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
      ' Without a usable output target the dialog cancels and closes rather than running R.
      Call Cancel_Button_Click(Nothing, Nothing)
      Return False
    End If

    Try
      Me.Cursor = Cursors.WaitCursor

      Dim r = CreateObject("StatConnTools.StringLogDevice")

      If Not VST.RActivated(r) Then Return False

      Dim Data_perso As String
      Dim ListColumns As List(Of String)

      Data_perso = frmMain.ActiveData.RActiveData()
      VST.RScriptDataFrame(m_Sheet, Data_perso, VST.VSTRConnector)

      ' The flag is true when the row header cells hold any text once tabs and line breaks are
      ' removed.
      ListColumns = New List(Of String)(VST.RNames(Data_perso, (m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0)))

      Dim cmdR As New List(Of String)
      Dim XModel As String

      XModel = VST.RMakeName(txtModel.Text.Trim)
      If XModel = "" Then XModel = "GLMModel"

      Dim vsubset As New List(Of String)
      Dim vna As String = "na.fail" : If chkOmitNA.Checked Then vna = "na.exclude"
      Dim vvariance As String = ""
      ' Formatting in en-US gives R a '.' decimal point whatever culture the value was typed in;
      ' the default 0.0001 becomes "0.0001".
      Dim vepsilon As String = CDbl(txtTolerance.Text).ToString("G", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
      Dim vtrace As String = "F" : If chkPrintIteration.Checked Then vtrace = "T"

      ' Only families whose combo enabled variance get a variance argument inside the family call.
      If cboVariance.Enabled Then vvariance = ", variance = '" & cboVariance.SelectedItem.DisplayText & "'"

      For Each item As UltraListViewItem In lvwIndependent.SelectedItems
        ' Positions in ListColumns must follow sheet column order, because the item key indexes it
        ' directly.
        vsubset.Add(ListColumns(CType(item.Key, Integer)))
      Next

      ' With dependent y, predictors x1 and x2, family gaussian, link identity and no NA omission,
      ' this reads "GLMModel <- glm(formula = y ~ x1 + x2, family = gaussian(link = identity),
      ' data = …, na.action = na.fail, control = list(epsilon = 0.0001, maxit = …, trace = F))".
      cmdR.Add(XModel & " <- glm(formula = " & ListColumns(CType(cboDependent.SelectedItem.DataValue, Integer)) & " ~ " & Join(vsubset.ToArray, " + ") & ", " & "family = " & cboFamily.SelectedItem.DisplayText & "(link = " & cboLink.SelectedItem.DisplayText & vvariance & "), data = " & Data_perso & ", " & "na.action = " & vna & ", control = list(epsilon = " & vepsilon & ", " & "maxit = " & txtMaxIteration.DoubleValue.ToString & ", trace = " & vtrace & "))")
      cmdR.Add("summary(" & XModel & ")")
      If chkPlot.Checked Then
        ' An outer top margin and a 2×2 grid put the four glm diagnostic plots on one page;
        ' par(oldpar) then restores the previous settings.
        cmdR.Add("oldpar <- par(oma=c(0,0,3,0), mfrow=c(2,2))")
        cmdR.Add("plot(" & XModel & ")")
        cmdR.Add("par(oldpar)")
      End If

      VST.ROutput(r, cmdR, CType(cboReport.SelectedItem, VST.Output), m_Report)
      ' Callers read the produced report from Tag after the dialog closes.
      Tag = m_Report
      DialogResult = Windows.Forms.DialogResult.OK
      ComputeR = True

    Catch ex As Exception
      DialogResult = Windows.Forms.DialogResult.Cancel
      VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
      ComputeR = False
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Function

  Private Sub cboFamily_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFamily.ValueChanged
    If cboFamily.SelectedItem Is Nothing Then Exit Sub

    Dim item As KeyValuePair(Of String, VST.GLM_Link)
    Dim varItem As KeyValuePair(Of String, VST.GLM_Variance)

    ' Both combos are emptied first so entries from the previous family never remain.
    cboLink.Items.Clear() : cboVariance.Items.Clear()

    Dim Regress = CType(cboFamily.SelectedItem.DataValue, VST.RGLM)

    For Each item In Regress.Links
      cboLink.Items.Add(item.Value, item.Key)
    Next

    ' The family's first link becomes the default.
    cboLink.SelectedIndex = 0
    cboVariance.Enabled = Regress.HasVariance

    If Regress.HasVariance Then
      For Each varItem In Regress.Variances
        cboVariance.Items.Add(varItem.Value, varItem.Key)
      Next
      cboVariance.SelectedIndex = 0
    End If

    Regress = Nothing
  End Sub

End Class
