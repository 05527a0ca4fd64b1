' Runs a correspondence analysis in R on a sheet the user picks from the active workbook and sends
' the R log to a chosen output. Load lists the sheets and fills the output combo. Picking a sheet
' caps and clears the boxes for the supplementary row and column ranges. OK checks for the R
' connector and calls ComputeR, which passes the sheet to R, loads packages, then builds and runs
' the CA script. The report goes back through Tag with DialogResult OK; any failure sets Cancel.
Imports System.ComponentModel

Public Class frmR_Facto
    Private m_Report As frmReport
    Public ShowErrorList As Boolean
    Public Vectors As New List(Of KeyValuePair(Of String, CenterSpace.NMath.Core.DoubleVector))
    Public Matrices As New List(Of KeyValuePair(Of String, CenterSpace.NMath.Core.DoubleMatrix))
    Private m_DataFrame As CenterSpace.NMath.Stats.DataFrame
    Private m_NumericFormat As String = VST.OptionData.NumericFormat
    Private m_lsAxisPlot As New List(Of VST.AxisPlot)
    Private m_loading As Boolean = True
    Private m_Sheets As FarPoint.Win.Spread.SheetViewCollection
    Private m_Packages As New List(Of String)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not VST.RStatconnInstalled() Then Exit Sub

        ComputeR()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmR_Facto_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmR_Facto_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the form's own help mode, so only the R help page for the
        ' current tab opens.
        e.Cancel = True

        If tabCA.SelectedTab Is tbpGraph Then
            VST.RHelpRequest("plot.CA", "FactoMineR")
        Else
            VST.RHelpRequest("CA", "FactoMineR")
        End If
    End Sub

    Private Sub frmR_Facto_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled stops it from reaching parent controls, so only the R help
        ' page opens.
        hlpevent.Handled = True

        If tabCA.SelectedTab Is tbpGraph Then
            VST.RHelpRequest("plot.CA", "FactoMineR")
        Else
            VST.RHelpRequest("CA", "FactoMineR")
        End If
    End Sub

    Private Sub frmR_Facto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Add the sheets in the active workbook into the listview
        For Each sheet As FarPoint.Win.Spread.SheetView In My.Forms.frmMain.ActiveData.Book.Sheets
            Dim item = lvwSheets.Items.Add("")
            item.Appearance.Image = My.Resources.sheet16.ToBitmap
            item.Value = sheet.SheetName
            ' Shows "rows x columns" from the zero-based last non-empty indexes plus one, so a
            ' last row index of 9 and a last column index of 2 display "10 x 3".
            item.SubItems.Item(0).Value = sheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1 _
                                          & " x " & sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            ' The SheetView is kept in Tag so that ComputeR and the selection handler can get back
            ' to the sheet.
            item.Tag = sheet
            item = Nothing
        Next

        'Select current
        lvwSheets.SelectedItems.Add(lvwSheets.Items(My.Forms.frmMain.ActiveData.Book.ActiveSheetIndex))

        'Init Output
        If Not VST.InitializeOutputCombo(cboReport, Nothing) Then
            ' The dialog cannot run without an output target, so it closes if the combo could not
            ' be filled.
            Me.Close()
        End If

        ' ComputeR loads these packages in this order and stops at the first one that fails to
        ' load.
        m_Packages.AddRange({"car", "ellipse", "lattice", "cluster", "scatterplot3d", "leaps", "FactoMineR"})
    End Sub

    ''' <summary>
    ''' Perform the actual analysis and output result in report
    ''' </summary>
    Private Function ComputeR() As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor

            'Commands
            Dim Command As String

            'Acquire data in a dataframe object
            Dim dfname As String = ""
            With My.Forms.frmMain.ActiveData
                ' Both calls read the first selected sheet, so a sheet must be selected. With
                ' none, the exception goes to the general handler below.
                m_DataFrame = .ActiveDataFrame(lvwSheets.SelectedItems(0).Tag)
                dfname = .RActiveData(lvwSheets.SelectedItems(0).Tag)
            End With

            'Activate R connection
            Dim MessageLog As Object = CreateObject("StatConnTools.StringLogDevice")
            ' MessageLog gathers R's console text, which later becomes the body of the report.
            If Not VST.RActivated(MessageLog) Then
                Return False
            End If

            'Pass the dataframe to R
            If Not VST.RScriptDataFrame(lvwSheets.SelectedItems(0).Tag, dfname, VST.VSTRConnector) Then
                Return False
            End If
            For Each pkgisis As String In m_Packages
                If Not VST.RLoadPackages(VST.VSTRConnector, pkgisis) Then Return False
            Next

            Command = ""
            Dim coltosup As String = "NULL"
            Dim rowtosup As String = "NULL"
            ' A range is sent only when both bounds are set; a single bound leaves NULL. For
            ' example, 3 and 5 give the R range "3:5", which includes both ends.
            If txtColSup.Value IsNot Nothing AndAlso txtColSup2.Value IsNot Nothing Then
                coltosup = CStr(CInt(txtColSup.Value)) & ":" & CStr(CInt(txtColSup2.Value))
            End If
            If txtRowSup.Value IsNot Nothing AndAlso txtRowSup2.Value IsNot Nothing Then
                rowtosup = CStr(CInt(txtRowSup.Value)) & ":" & CStr(CInt(txtRowSup2.Value))
            End If

            ' The script is built so that the CA result sits in res.ca, and the summary lines
            ' below depend on that name. The checkbox Boolean is upper-cased to give R's TRUE or
            ' FALSE.
            Command &= "res.ca <- CA(" & dfname & ", ncp = " & CType(txtNCP.Value, Double).ToString &
                                  ", row.sup = " & rowtosup & ", col.sup = " & coltosup &
                                  ", quanti.sup=NULL, quali.sup = NULL, graph = " & chkPlot.Checked.ToString.ToUpper &
                                  ", axes = " & GetAxes() &
                                  ")" & vbCrLf

            'Update Log window
            If chkPrintAll.Checked Then
                ' nbelements = Inf makes the summary print every row and column, not only the
                ' first few.
                Command &= "print(summary(res.ca, nbelements = Inf))" & vbCrLf
            Else
                Command &= "print(summary(res.ca))" & vbCrLf
            End If

            'Remove Variable
            Command &= "remove(res.ca)" & vbCrLf

            VST.RSource(Command, VST.OptionData.REcho)
            VST.RAddCommand(Split(Command, vbCrLf))

            ' The log's CRLF pairs are removed first, then bare LFs become CRLF. For example
            ' "a\r\nb\nc" becomes "ab\r\nc". The header text has \x replaced by the data frame
            ' name.
            VST.SetROutput(DirectCast(cboReport.SelectedItem, VST.Output), m_Report,
                           MessageLog.Text.Replace(vbCrLf, "").Replace(vbLf, vbCrLf) & vbCrLf,
                           XVST.mainres.GetString("r.out.ca").Replace("\x", dfname) & vbCrLf & vbCrLf)

            'Return to the caller the report
            Me.Tag = m_Report
            Me.DialogResult = DialogResult.OK
            Return True
        Catch ex As System.Runtime.InteropServices.COMException
            Me.DialogResult = DialogResult.Cancel
            ' For COM failures the message comes from the R connector's error text, not from the
            ' exception.
            VST.WriteLogMessages(New Exception(VST.VSTRConnector.GetErrorText), TraceEventType.Error, "", True, VST.CommonSound.NewError, True)
            Return False
        Catch ex As Exception
            'Error occured
            Me.DialogResult = DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.NewError, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            ' Finally closes the form on every path, including success, once the cursor is
            ' restored.
            Me.Close()
        End Try
    End Function

    Private Function GetAxes() As String
        ' Without a component count there is no axes text to build, so an empty string is
        ' returned.
        If txtNCP.Value Is Nothing Then Return ""

        Dim dim1 As VST.AxisPlot
        Dim axes As String = ""
        Dim lsAxis As New List(Of VST.AxisPlot)
        lsAxis = VST.ResolveAxis(CType(txtNCP.Value, Integer), txtBiplot)

        ' Only the first resolved axis pair is used. For example X=1 and Y=2 give "c(1,2)".
        If lsAxis.Count = 0 Then Return ""
        dim1 = lsAxis(0)
        axes = "c(" & dim1.X.ToString & "," & dim1.Y.ToString & ")"

        Return axes
    End Function

    Private Sub lvwSheets_ItemSelectionChanged(sender As Object, e As Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs) Handles lvwSheets.ItemSelectionChanged
        If e.SelectedItems.Count = 0 Then Exit Sub
        Dim sheet As FarPoint.Win.Spread.SheetView = e.SelectedItems(0).Tag
        ' Both bounds of each range share the used-extent cap of the newly picked sheet.
        txtColSup2.MaxValue = sheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        txtRowSup2.MaxValue = sheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        txtColSup.MaxValue = txtColSup2.MaxValue
        txtRowSup.MaxValue = txtRowSup2.MaxValue
        ' Old values are cleared because they may exceed the new sheet's size.
        txtColSup.Value = Nothing
        txtColSup2.Value = Nothing
        txtRowSup.Value = Nothing
        txtRowSup2.Value = Nothing
        sheet = Nothing
    End Sub

    Public Sub New(ByVal _df As CenterSpace.NMath.Stats.DataFrame, ByVal _data As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
