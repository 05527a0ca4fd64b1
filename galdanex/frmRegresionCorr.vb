' Builds a square correlation or covariance table from the data-frame columns the user selects and
' sends it to the chosen report and grid outputs. The constructor stores the source frame and
' whether correlation starts selected. Load fills the variable list and sets defaults. OK computes
' every selected pair with the current numeric format, which the format box keeps valid.
Imports Infragistics.Win.UltraWinListView
Imports CenterSpace.NMath.Core
Imports VB = Microsoft.VisualBasic
Imports CenterSpace.NMath.Stats

Public Class frmRegresionCorr
    Public ReportWindow As frmReport
    Public GridWindow As frmGrid
    Public ShowErrorList As Boolean
    ''' <summary>
    ''' Filled only when chkSaveMatrix is checked during OK; otherwise it keeps its earlier value.
    ''' </summary>
    Public Matrix As DoubleMatrix

    Dim m_DataFrame As DataFrame
    Dim m_loading As Boolean = True
    Dim m_NumericFormat As String = OptionData.NumericFormat
    Dim m_Corr As Boolean
#Region "Buttons"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwVariables.Focus()
            Exit Sub
        End If
        ' When neither output combo has a destination, a warning is logged and the dialog cancels
        ' without computing anything.
        If CType(cboGrid.SelectedItem, Output).Statut = OutputStatut.IsNothing AndAlso CType(cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") & Me.Text & mainres.GetString("REPORT.ATTEMPT")), System.Diagnostics.TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim _title As String
        Dim _biasedunbiased As BiasType
        Dim df As New DataFrame()
        Dim varij As Double

        Dim colj, coli As DFColumn
        Dim dlist As List(Of String) = New List(Of String)
        ' Unbiased is the default; clearing the checkbox switches to biased. Only the covariance
        ' branch uses this setting.
        _biasedunbiased = BiasType.Unbiased
        If chkUnbiased.Checked = False Then
            _biasedunbiased = BiasType.Biased

        End If

        ' First pass creates one string column per selected variable, in selection order, so the
        ' table has as many columns as rows.
        For Each lvi As UltraListViewItem In lvwVariables.SelectedItems
            coli = lvi.Tag
            df.AddColumn(New DataColumn(coli.Name, GetType(String)))
        Next
        ' Second pass adds one row per variable, pairing it with every selected variable including
        ' itself; three selections give a 3x3 table with the self-pairs on the diagonal.
        For Each lvi As UltraListViewItem In lvwVariables.SelectedItems
            coli = lvi.Tag
            For Each lvj As UltraListViewItem In lvwVariables.SelectedItems
                colj = lvj.Tag

                ' Index 0 is correlation and any other index is covariance.
                If optType.CheckedIndex = 0 Then
                    varij = StatsFunctions.NaNCorrelation(coli, colj)
                    dlist.Add(Format(varij, m_NumericFormat))
                Else
                    varij = StatsFunctions.NaNCovariance(coli, colj, _biasedunbiased)
                    dlist.Add(Format(varij, m_NumericFormat))
                End If
            Next
            ' The row is labelled with the variable name. The buffer is then cleared so the next
            ' row starts empty.
            df.AddRow(coli.Name, dlist.ToArray)
            dlist.Clear()
        Next
        If chkSaveMatrix.Checked Then
            ' Converted only after all rows are added, so the matrix matches the finished table.
            Matrix = df.ToDoubleMatrix
        End If

        _title = optType.CheckedItem.DisplayText
        ' The bias suffix is added only for covariance computed with the biased estimator.
        If optType.CheckedIndex = 1 AndAlso chkUnbiased.Checked = False Then
            _title = _title & mainres.GetString("reg.bias")
        End If

        SetOutput(cboReport.SelectedItem, cboGrid.SelectedItem, ReportWindow, GridWindow, df, "", _title, Nothing, Nothing, False)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmRegresionCorr_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.m_loading = False
    End Sub
#End Region
    Private Sub frmRegresionCorr_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmRegresionCorr_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub
    Private Sub frmRegresionCorr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim lvi As UltraListViewItem

        Dim cols As FarPoint.Win.Spread.Columns = frmMain.ActiveData.Book.ActiveSheet.Columns

        ' Starts at frame column 1, skipping column 0. The icon comes from sheet column i-1, one
        ' position lower than the frame index.
        For i = 1 To m_DataFrame.Cols - 1
            lvi = lvwVariables.Items.Add("")
            lvi.Appearance.Image = ColumnGetImage(cols(i - 1))
            lvi.Value = m_DataFrame(i).Label
            lvi.Tag = m_DataFrame(i)
            lvi = Nothing
        Next
        ' Preselects the first variable so OK can run without extra clicks.
        If lvwVariables.Items.Count > 0 Then
            lvwVariables.SelectedItems.Add(lvwVariables.Items(0))
        End If
        If Not InitializeOutputCombo(cboReport, cboGrid) Then
            Me.Close()
        End If
        ' Covariance is the default unless the constructor asked for correlation.
        optType.CheckedIndex = 1
        If m_Corr Then
            optType.CheckedIndex = 0
        End If
        txtNumericFormat.Text = m_NumericFormat
        lvwVariables.MainColumn.Text = lvwVariables.Text
    End Sub
    Private Sub txtNumericFormat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericFormat.TextChanged
        Dim temp As String = txtNumericFormat.Text.Trim
        Try
            ' Tests the format by applying it to a sample number and showing the result. An
            ' invalid format throws, and the code falls back to F4. Finally stores whichever
            ' format survived, both locally and in StatsSettings.
            Me.lblNumericFormat.Text = 123.456789.ToString(temp)
        Catch ex As Exception
            temp = "F4"
        Finally
            m_NumericFormat = temp
            StatsSettings.NumericFormat = m_NumericFormat
        End Try
    End Sub

    ''' <summary>
    ''' The df argument supplies the variable list. A true _corr makes correlation the initial
    ''' choice in Load.
    ''' </summary>
    Public Sub New(ByVal df As DataFrame, ByVal _corr As Boolean)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        Me.m_DataFrame = df
        m_Corr = _corr
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub
End Class
