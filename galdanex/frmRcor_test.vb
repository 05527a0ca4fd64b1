''' <summary>
''' Runs R's cor.test on every pair of numeric columns picked from the active spreadsheet. On load
''' it lists the numeric columns up to the last one holding data, and fills the output combo, the
''' alternative-hypothesis combo and the confidence level. OK calls ComputeR, which checks the
''' input, copies the sheet into R as a data frame, builds one command per column pair and passes
''' them to ROutput. The report comes back through Tag with DialogResult OK. Both help events open
''' the R help page for cor.test.
''' </summary>
Public Class frmRcor_test
    Private m_Report As frmReport
    Private m_Sheet As FarPoint.Win.Spread.SheetView

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' If the R connector is not installed the click does nothing and the dialog stays open.
        If Not VST.RStatconnInstalled Then Exit Sub
        ' Validation failures return before ComputeR's Try, so the dialog stays open for
        ' correction; once the Try is entered, Finally closes the form whatever the outcome.
        If Not ComputeR() Then Exit Sub ' si le calcul R n'est pas possible
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmRcor_test_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help cursor from appearing, so only the R help is
        ' shown.
        e.Cancel = True
        VST.RHelpRequest("cor.test", "")
    End Sub

    Private Sub frmRcor_test_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.RHelpRequest("cor.test", "")
    End Sub

    Private Sub frmRcor_test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'lecture du classeur actif
        m_Sheet = frmMain.ActiveData.Book.ActiveSheet
        'créer les colonnes dans la listview si elle sont numériques
        For Each c As FarPoint.Win.Spread.Column In m_Sheet.Columns
            ' Stops at the last column holding data, so trailing empty columns are never listed.
            If c.Index > m_Sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) Then Exit For
            If VST.ColumnIsNumeric(c) Then
                ' The item key is the column index as text; ComputeR later converts it back to an
                ' integer to pick the matching R variable name, so key "3" selects the fourth
                ' name.
                Dim i As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwVariables.Items.Add(CStr(c.Index))
                i.Appearance.Image = VST.ColumnGetImage(c)
                i.Value = c.Label
                i.Tag = c
                i = Nothing
            End If
        Next

        ' If no output target can be prepared, the dialog closes at once.
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then Me.Close()

        ' remplir la combo des hypothèses alternatives
        With cboAlternative.Items
            ' Each entry pairs the enum with the literal argument R expects; ComputeR reads only
            ' the string part.
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.TwoSided, "two.sided"), XVST.mainres.GetString("test.hypothesis.TwoSided"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Greater, "greater"), XVST.mainres.GetString("test.hypothesis.Greater"))
            .Add(New KeyValuePair(Of VST.RAlternative, String)(VST.RAlternative.Less, "less"), XVST.mainres.GetString("test.hypothesis.Less"))
        End With
        cboAlternative.SelectedIndex = 0

        'interval de confiance
        VST.InitializeDoubleText(txtCI, "0.95")

    End Sub

    Private Function ComputeR() As Boolean
        ' vérifier que deux variables sont selectionnées
        If lvwVariables.SelectedItems.Count < 2 Then
            MsgBox(XVST.mainres.GetString("stat.selec.two"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Return False
        End If

        ' vérifier qu'une table de sortie est remplie
        If CType(cboReport.SelectedItem, VST.Output).Statut = VST.OutputStatut.IsNothing Then
            VST.WriteLogMessages(New Exception(XVST.mainres.GetString("REPORT.ERROR.IN") & Me.Text & XVST.mainres.GetString("REPORT.ATTEMPT")), TraceEventType.Warning, "", True, VST.CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If


        Try
            Me.Cursor = Cursors.WaitCursor

            Dim objLogDevice As Object
            objLogDevice = CreateObject("StatConnTools.StringLogDevice", "")

            ' si R est lancé ou le démarrer sinon abandonner
            If Not VST.RActivated(objLogDevice) Then Return False

            ' lire le nom du dataframe actif puis passer l'ensemble des données spread dans R
            Dim strDataset As String = frmMain.ActiveData.RActiveData
            ' The whole sheet is copied, not just the selected columns, so R column positions
            ' match sheet column indexes.
            VST.RScriptDataFrame(m_Sheet, strDataset, VST.VSTRConnector)

            ' lire les noms des variables dans R, si les noms de variables colonne sont présent ils seront utilisé sinon V1 .. Vn
            Dim lstVariable As New List(Of String)(VST.RNames(strDataset, m_Sheet.RowHeader.GetClip(-1, 0, -1, 1).Replace(vbTab, "").Replace(vbCrLf, "").Length > 0))

            Dim alt As String = CType(cboAlternative.SelectedItem.DataValue, KeyValuePair(Of VST.RAlternative, String)).Value
            ' CDbl reads the text in the current culture and en-US formatting writes it back with
            ' a dot for R, so "0,95" under a French culture becomes "0.95". Text that is not a
            ' number throws and is handled in Catch.
            Dim Level As String = CDbl(txtCI.Text).ToString("G", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))

            Dim lstValue As New List(Of String)
            For Each item1 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                ' lecture de deuxieme variable ou covariables
                For Each item2 As Infragistics.Win.UltraWinListView.UltraListViewItem In lvwVariables.SelectedItems
                    ' The index test keeps each unordered pair once and skips self-pairs, so three
                    ' selected items give three commands: 1-2, 1-3 and 2-3.
                    If item2.Index > item1.Index Then
                        ' The Boolean values are upper-cased to TRUE or FALSE so R reads them as
                        ' logicals.
                        lstValue.Add("cor.test(" & strDataset & "$" & lstVariable.Item(item1.Key) & ", " & strDataset & "$" & lstVariable.Item(item2.Key) & ", alternative = '" & alt & "', conf.level = " & Level & ", method = '" & rdbMethod.CheckedItem.DataValue.ToString & "', exact = " & chkExact.Checked.ToString.ToUpper & ", continuity = " & chkContinuity.Checked.ToString.ToUpper & ")")
                    End If
                Next
            Next

            VST.ROutput(objLogDevice, lstValue, CType(cboReport.SelectedItem, VST.Output), m_Report)

            ' The caller reads the report from Tag after a DialogResult of OK.
            Me.Tag = m_Report
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Return True ' Calculation successful

        Catch ex As Exception
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False ' Calculation failed
        Finally
            Me.Cursor = Cursors.Default
            ' The form closes here in every case once Try is entered, including the early return
            ' when R cannot be started.
            Me.Close()
        End Try

    End Function

End Class
