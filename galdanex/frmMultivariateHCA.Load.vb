Partial Public Class frmMultivariateHCA

    ''' <summary>
    ''' Attached to Load by the constructor. Lists the variables (column 0 of the data frame holds the
    ''' row keys and is not offered; all are selected), the distance and linkage choices, and the
    ''' report targets.
    ''' </summary>
    Private Sub frmMultivariateHCA_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        For i As Integer = 1 To m_DataFrame.Cols - 1
            Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem = lvwVariables.Items.Add("")
            item.Appearance.Image = ColumnGetImage(m_Columns.Item(i - 1))
            item.Value = m_DataFrame(i).Label
            item.Tag = m_DataFrame(i)
            lvwVariables.SelectedItems.Add(item)
        Next

        cboDistance.DisplayMember = "Name"
        For Each fnt As DistanceFunction In [Enum].GetValues(GetType(DistanceFunction))
            Dim index As Integer = cboDistance.Items.Add(New Distance(fnt))
            If fnt = DistanceFunction.Euclidean Then cboDistance.SelectedIndex = index
        Next
        cboLinkage.DisplayMember = "Name"
        For Each fnt As LinkageFunction In [Enum].GetValues(GetType(LinkageFunction))
            Dim index As Integer = cboLinkage.Items.Add(New Linkage(fnt))
            If fnt = LinkageFunction.Average Then cboLinkage.SelectedIndex = index
        Next
        ' The power distance starts from the item's own defaults.
        With CType(cboDistance.Items(DistanceFunction.Power), Distance)
            txtPower.Value = .Power
            txtRoot.Value = .Root
        End With

        ' If no output target can be set up, the dialog closes before it is shown.
        If Not InitializeOutputCombo(cboReport, Nothing) Then
            Me.Close()
        End If

        txtNumericFormat.Text = m_NumericFormat
    End Sub

End Class
