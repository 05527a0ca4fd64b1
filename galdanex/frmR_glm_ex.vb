''' <summary>
''' Dialog that builds an R glm script from the active spreadsheet and runs it. Load lists the
''' sheet's data columns as dependent and independent choices and fills the family combo. It also
''' picks a default family and title from the test kind given to the constructor. Changing the
''' family refills the link combo, and during loading it also picks a default link. OK checks for
''' the R connector, then ComputeR validates the choices, writes the sheet into R, builds the glm,
''' summary and optional plot commands and sends them to the chosen output.
''' </summary>
Public Class frmR_glm_ex

    Dim m_Report As frmReport
    Dim m_Sheet As FarPoint.Win.Spread.SheetView
    Dim m_Test As RTest
    ''' <summary>
    ''' Stays True until the first Activated event, so cboFamily_ValueChanged presets a link only
    ''' for the family chosen during Load, not when the user later changes family.
    ''' </summary>
    Dim m_Loading As Boolean = True

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The dialog stays open when the connector is missing or ComputeR returns False, so the
        ' user can correct the choices.
        If Not RStatconnInstalled() Then Return
        If Not ComputeR() Then Return
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_glm_ex_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_Loading = False
    End Sub

    Private Sub frmR_glm_ex_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode and opens R help on the glm topic instead.
        e.Cancel = True
        RHelpRequest("glm", "")
    End Sub

    Private Sub frmR_glm_ex_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        RHelpRequest("glm", "")
    End Sub

    Private Sub frmR_glm_ex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet

        For Each column As FarPoint.Win.Spread.Column In m_Sheet.Columns
            ' Columns after the last one holding data are not offered.
            If column.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For

            ' The key is the column index as text; ComputeR turns it back with CInt to index the R
            ' column-name list, so keys must follow the sheet's column order.
            Dim i As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwIndependent.Items.Add(CStr(column.Index))
            i.Appearance.Image = ColumnGetImage(column)
            i.Value = column.Label
            i.Tag = column
            i = Nothing

            ' The dependent item's DataValue is the column index, used directly as an index into
            ' the R column names.
            cboDependent.Items.Add(column.Index, column.Label).Appearance.Image = ColumnGetImage(column)
        Next


        If InitializeOutputCombo(cboReport, Nothing) = False Then
            Me.Close()
        End If

        ' Setting SelectedIndex below fires cboFamily_ValueChanged while m_Loading is still True,
        ' so the matching link is preset: binomial with logit or probit, poisson with log.
        For Each GLM_Item As GLM_Family In [Enum].GetValues(GetType(GLM_Family))
            Dim Glm_item_R As New RGLM(GLM_Item)
            cboFamily.Items.Add(Glm_item_R, Glm_item_R.Text)
            Select Case m_Test
                Case RTest.Logistic
                    If GLM_Item = GLM_Family.binomial Then cboFamily.SelectedIndex = cboFamily.Items.Count - 1
                Case RTest.Probit
                    If GLM_Item = GLM_Family.binomial Then cboFamily.SelectedIndex = cboFamily.Items.Count - 1
                Case RTest.LogLinear
                    If GLM_Item = GLM_Family.poisson Then cboFamily.SelectedIndex = cboFamily.Items.Count - 1
            End Select
        Next

        Select Case m_Test
            Case RTest.Logistic
                Me.Text = mainres.GetString("r.glm.Logistic")
            Case RTest.Probit
                Me.Text = mainres.GetString("r.glm.Probit")
            Case RTest.LogLinear
                Me.Text = mainres.GetString("r.glm.LogLinear")
        End Select

        With txtTolerance
            .Culture = My.Application.Culture
            .NumberDecimalDigits = 9
            ' Default tolerance 0.0001, shown in the application culture, e.g. "0,0001" under a
            ' comma-decimal culture.
            .NullString = Val("0.0001").ToString("G", My.Application.Culture)
            .Text = .NullString
        End With

    End Sub

    ''' <summary>
    ''' Construire les scripts R
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ComputeR() As Boolean
        ' Each missing choice shows the same message, focuses the control and returns False.
        If cboDependent.SelectedItem Is Nothing Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            cboDependent.Focus()
            Return False
        End If
        If lvwIndependent.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwIndependent.Focus()
            Return False
        End If
        If cboLink.SelectedItem Is Nothing Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            cboLink.Focus()
            Return False
        End If

        ' An output with status IsNothing is logged as a warning and the dialog is cancelled.
        If DirectCast(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Text & mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Cursor = Cursors.WaitCursor
            Dim LogDevice As Object = CreateObject("StatConnTools.StringLogDevice")
            Dim Script As New List(Of String)

            ' Returning here still passes through Finally, which restores the cursor.
            If RActivated(LogDevice) = False Then Return False

            Dim data_name As String = frmMain.ActiveData.RActiveData()

            RScriptDataFrame(m_Sheet, data_name, VSTRConnector)

            ' The second argument is True when the row header's first column has any text once
            ' tabs and line breaks are removed.
            Dim RColumn As New List(Of String)(RNames(data_name, CBool(m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length)))


            Dim arr As New List(Of String)
            Dim model_name As String = RMakeName(txtModel.Text.Trim())

            If model_name = "" Then model_name = "GLMModel"

            Dim ListIndependent As New List(Of String)

            Dim na_flag As String = "na.fail"
            ' na.fail makes R's glm stop on missing values; na.exclude drops those rows and pads
            ' residuals back to full length.
            If chkOmitNA.Checked = True Then na_flag = "na.exclude"

            ' Reformatted with en-US so R receives a dot decimal, e.g. "0,0001" becomes 0.0001 and
            ' then "0.0001".
            Dim rigueur As String = CDbl(txtTolerance.Text).ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            Dim pasversbose As String = "F"
            If chkPrintIteration.Checked = True Then pasversbose = "T"

            For Each D As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwIndependent.SelectedItems
                ListIndependent.Add(RColumn(CInt(D.Key)))
            Next


            'Ecriture des scripts R

            arr.Add(model_name & " <- glm(formula = " & RColumn(cboDependent.SelectedItem.DataValue) & " ~ " & Strings.Join(ListIndependent.ToArray, " + ") & _
                     ", family = " & cboFamily.SelectedItem.DisplayText & "(link = " & cboLink.SelectedItem.DisplayText & "), data = " & data_name & _
                     ", na.action = " & na_flag & ", control = list(epsilon = " & rigueur & ", maxit = " & txtMaxIteration.DoubleValue.ToString & _
                     ", trace = " & pasversbose & "))")

            arr.Add("summary(" & model_name & ")")

            If chkPlot.Checked Then
                ' A 2 by 2 layout holds the four diagnostic plots of a glm, and the old settings
                ' are restored afterwards.
                arr.Add("oldpar <- par(oma=c(0,0,3,0), mfrow=c(2,2))")
                arr.Add("plot(" & model_name & ")")
                arr.Add("par(oldpar)")
            End If


            ROutput(LogDevice, arr, DirectCast(cboReport.SelectedItem, Output), m_Report)

            ' Success is reported through DialogResult OK, with m_Report carried in Tag.
            Me.Tag = m_Report
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True
        Catch ex As Exception
            ' Any failure while scripting or running R cancels the dialog and is logged as an
            ' error.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub cboFamily_ValueChanged(sender As Object, e As EventArgs) Handles cboFamily.ValueChanged
        If cboFamily.SelectedItem Is Nothing Then Return
        ' The links are rebuilt from the selected family, with the link name as display text and
        ' the GLM_Link value as data.
        cboLink.Items.Clear()
        Dim Item As RGLM = CType(cboFamily.SelectedItem.DataValue, RGLM)

        For Each GLM_Item As KeyValuePair(Of String, GLM_Link) In Item.Links
            cboLink.Items.Add(GLM_Item.Value, GLM_Item.Key)

            If m_Loading = True Then
                Select Case m_Test
                    Case RTest.Logistic
                        If GLM_Item.Value = GLM_Link.logit Then cboLink.SelectedIndex = cboLink.Items.Count - 1
                    Case RTest.Probit
                        If GLM_Item.Value = GLM_Link.probit Then cboLink.SelectedIndex = cboLink.Items.Count - 1
                    Case RTest.LogLinear
                        If GLM_Item.Value = GLM_Link.log Then cboLink.SelectedIndex = cboLink.Items.Count - 1

                End Select
            End If

        Next
        Item = Nothing
    End Sub

    ''' <summary>
    ''' The test kind sets the title, the default family and, during loading, the default link.
    ''' </summary>
    Public Sub New(ByVal _test As RTest)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_Test = _test

    End Sub

End Class
