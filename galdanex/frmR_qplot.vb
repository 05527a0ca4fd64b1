' A dialog that draws normal quantile plots in R for the numeric columns the user selects. Load
' fills the variable list from the data frame, and OK checks the R connector before calling
' ComputeR. ComputeR validates the selection and output target, sends the frame to R, loads the
' function's packages, builds one command block per selected variable, runs it and records it.
' m_loading stays True until the form is first activated.
Imports Microsoft.VisualBasic.CompilerServices
Imports Infragistics.Win.UltraWinListView

Public Class frmR_qplot
#Region "Variables privées.."
    Dim m_DataFrame As CenterSpace.NMath.Stats.DataFrame
    Dim m_loading As Boolean = True
    ''' <summary>
    ''' R object name of the data frame, used as the prefix of every generated expression such as
    ''' "df$x".
    ''' </summary>
    Dim m_Data As String
    ''' <summary>
    ''' Supplies the dialog title, the packages to load and the RTest value that chooses which
    ''' commands ComputeR writes.
    ''' </summary>
    Dim m_RFunction As RFunction
#End Region

#Region "Constructeur, Dispose"
    Public Sub New(ByVal _df As CenterSpace.NMath.Stats.DataFrame, _data As String, ByVal _func As RFunction)
        ' Cet appel est requis par le concepteur.
        Me.InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_DataFrame = _df
        m_Data = _data
        m_RFunction = _func
        Me.Text = _func.Title
    End Sub
#End Region

#Region "Activation et chargement de la feuille"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If RStatconnInstalled() = False Then Exit Sub

        If ComputeR() Then
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_qplot_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmR_qplot_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so the title-bar button and F1 both open
        ' the qqnorm help page.
        e.Cancel = True
        RHelpRequest("qqnorm", "")
    End Sub

    Private Sub frmR_qplot_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        RHelpRequest("qqnorm", "")
    End Sub

    Private Sub frmR_qplot_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim l_item As UltraListViewItem
        Dim l_Column As FarPoint.Win.Spread.Columns
        Dim i As Integer

        l_Column = frmMain.ActiveData.Book.ActiveSheet.Columns

        ' Data frame column 0 is skipped, and frame column i takes its icon from sheet column i-1;
        ' for example, frame column 3 uses sheet column 2. Tag keeps the frame index.
        For i = 1 To m_DataFrame.Cols - 1
            l_item = Me.lvwVariables.Items.Add("")
            l_item.Appearance.Image = ColumnGetImage(l_Column(i - 1))
            l_item.Value = m_DataFrame.Item(i).Label
            l_item.Tag = i
            ' Non-numeric columns are still added but hidden, so the list stays aligned with the
            ' frame.
            l_item.Visible = m_DataFrame.Item(i).IsNumeric
            l_item = Nothing
        Next

        ' Preselects the first visible, numeric item so OK works without a manual choice.
        If Me.lvwVariables.Items.Count > 0 Then
            For Each l_item In Me.lvwVariables.Items
                If l_item.Visible Then
                    Me.lvwVariables.SelectedItems.Add(l_item)
                    Exit For
                End If
            Next
        End If

        'initialise le combobox
        If InitializeOutputCombo(Me.cboReport, Nothing) = False Then
            ' No usable output target means the dialog cannot report, so it closes during load.
            Me.Close()
        End If
    End Sub
#End Region

#Region "Fonctions diverses.."
    Private Function ComputeR() As Boolean
        If Me.lvwVariables.SelectedItems.Count < 1 Then
            MsgBox(mainres.GetString("stat.select"), MsgBoxStyle.Information)
            Me.lvwVariables.Focus()
            Return False
        End If

        ' An output whose status is IsNothing is logged as a warning and treated like Cancel.
        If CType(Me.cboReport.SelectedItem, Output).Statut = OutputStatut.IsNothing Then
            WriteLogMessages(New Exception(mainres.GetString("REPORT.ERROR.IN") + Me.Text + mainres.GetString("REPORT.ATTEMPT")), System.Diagnostics.TraceEventType.Warning, "", True, CommonSound.newerror, True)
            Cancel_Button_Click(Nothing, Nothing)
            Return False
        End If

        Try
            Dim StrLogger
            Dim Command As String
            Dim Item As UltraListViewItem

            Cursor = Cursors.WaitCursor
            StrLogger = CreateObject("StatConnTools.StringLogDevice")
            If Not RActivated(StrLogger) Then Return False

            If Not RDataFrame(m_DataFrame, m_Data, Me.lvwVariables, Nothing) Then
                Return False
            End If

            Command = ""


            'Charge les lib dans StatConnectorSrv
            If Not RLoadPackages(VSTRConnector, m_RFunction.Packages) Then
                Return False
            End If

            For Each Item In Me.lvwVariables.SelectedItems
                Select Case m_RFunction.RTest
                    Case RTest.RQQPlot
                        ' With m_Data "df", Item.Key "x" and QQNorm, the loop adds "qqnorm(df$x)"
                        ' and "qqline(df$x)", each ending in CR LF. RTest values other than the
                        ' two cases add nothing.
                        Command = Command & "rqq(" & m_Data & "$" & Item.Key & ")" & Chr(13) & Chr(10)
                    Case RTest.QQNorm
                        Command = Command & "qqnorm(" & m_Data & "$" & Item.Key & ")" & Chr(13) & Chr(10)
                        Command = Command & "qqline(" & m_Data & "$" & Item.Key & ")" & Chr(13) & Chr(10)
                End Select
            Next

            RSource(Command, False)

            ' The trailing CR LF leaves an empty last element in the split array.
            RAddCommand(Split(Command, Chr(13) & Chr(10)))

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return True

        Catch ex As Exception
            ' Only exceptions set Cancel here. An early False return inside the Try leaves
            ' DialogResult unchanged.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            ' Finally runs on every exit from the Try, including the early False returns, so a
            ' failed R step still closes the dialog.
            Me.Close()
        End Try

    End Function
#End Region
End Class
