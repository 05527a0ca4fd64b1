' Edits the allowed value range of one spreadsheet column, which is passed to the constructor and
' kept in m_Column. On load, the column's cell type decides which tab is shown, and that cell
' type's current limits are copied into the tab's editors. OK copies the editors back into the
' same cell type object. Number and percent cells share one pair of editors, currency cells have
' their own pair, and date-time cells split each editor value into a date and a time of day. Any
' other cell type shows a message and closes the dialog with Cancel.
Imports FarPoint.Win.Spread.CellType

Public Class frmColumnRange
    ''' <summary>
    ''' Set only by the constructor. Load and OK both read its CellType, so the column must be
    ''' assigned before the form is shown.
    ''' </summary>
    Private m_Column As FarPoint.Win.Spread.Column

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' The branch order matches Load, so each cell type writes back from the same editors
            ' it was filled from. A cell type that matches no branch is left unchanged, but the
            ' dialog still returns OK.
            If TypeOf m_Column.CellType Is NumberCellType Then
                CType(m_Column.CellType, NumberCellType).MaximumValue = txtMaximumValue.Value
                CType(m_Column.CellType, NumberCellType).MinimumValue = txtMinimumValue.Value
            ElseIf TypeOf m_Column.CellType Is PercentCellType Then
                CType(m_Column.CellType, PercentCellType).MaximumValue = txtMaximumValue.Value
                CType(m_Column.CellType, PercentCellType).MinimumValue = txtMinimumValue.Value
            ElseIf TypeOf m_Column.CellType Is CurrencyCellType Then
                CType(m_Column.CellType, CurrencyCellType).MaximumValue = txtMaximumCurrency.Value
                CType(m_Column.CellType, CurrencyCellType).MinimumValue = txtMinimumCurrency.Value
            ElseIf TypeOf m_Column.CellType Is DateTimeCellType Then
                ' Date and TimeOfDay split one editor value: a day at 17:30 sets the date part to
                ' that day at midnight and the time part to 17:30:00.
                CType(m_Column.CellType, DateTimeCellType).MaximumDate = txtMaximumDate.DateTime.Date
                CType(m_Column.CellType, DateTimeCellType).MinimumDate = txtMinimumDate.DateTime.Date
                CType(m_Column.CellType, DateTimeCellType).MaximumTime = txtMaximumDate.DateTime.TimeOfDay
                CType(m_Column.CellType, DateTimeCellType).MinimumTime = txtMinimumDate.DateTime.TimeOfDay
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Any failure while assigning is logged and reported as Cancel. Limits assigned before
            ' the failure stay on the column.
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
        ' Close runs on both the success and the failure path, after DialogResult has been set.
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColumnRange_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtMinimumValue.Focus()
    End Sub

    Private Sub frmColumnRange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If TypeOf m_Column.CellType Is NumberCellType OrElse TypeOf m_Column.CellType Is PercentCellType Then
            Me.tbpNumber.Tab.Visible = True

            ' The editors' own bounds are widened to plus or minus 99999999999999, so values
            ' within that span can be loaded and entered.
            txtMaximumValue.MinValue = -99999999999999
            txtMinimumValue.MinValue = -99999999999999
            txtMaximumValue.MaxValue = 99999999999999
            txtMinimumValue.MaxValue = 99999999999999

            If TypeOf m_Column.CellType Is NumberCellType Then
                txtMaximumValue.Value = CType(m_Column.CellType, NumberCellType).MaximumValue
                txtMinimumValue.Value = CType(m_Column.CellType, NumberCellType).MinimumValue
            Else
                txtMaximumValue.Value = CType(m_Column.CellType, PercentCellType).MaximumValue
                txtMinimumValue.Value = CType(m_Column.CellType, PercentCellType).MinimumValue
            End If
        ElseIf TypeOf m_Column.CellType Is CurrencyCellType Then
            Me.tbpCurrency.Tab.Visible = True

            txtMaximumCurrency.MinValue = -99999999999999
            txtMinimumCurrency.MinValue = -99999999999999
            txtMaximumCurrency.MaxValue = 99999999999999
            txtMinimumCurrency.MaxValue = 99999999999999


            txtMaximumCurrency.Value = CType(m_Column.CellType, CurrencyCellType).MaximumValue
            txtMinimumCurrency.Value = CType(m_Column.CellType, CurrencyCellType).MinimumValue
        ElseIf TypeOf m_Column.CellType Is DateTimeCellType Then
            Me.tbpDate.Tab.Visible = True

            txtMinimumDate.MinDate = "0001-01-01 00:00:00"
            txtMaximumDate.MinDate = "0001-01-01 00:00:00"
            txtMinimumDate.MaxDate = "9999-12-31 23:59:59.9999999"
            txtMaximumDate.MaxDate = "9999-12-31 23:59:59.9999999"

            ' The date and time parts are joined into one string for the single editor, and OK
            ' splits them again.
            txtMinimumDate.Value = CType(m_Column.CellType, DateTimeCellType).MinimumDate.ToShortDateString & " " & _
                        CType(m_Column.CellType, DateTimeCellType).MinimumTime.ToString

            txtMaximumDate.Value = CType(m_Column.CellType, DateTimeCellType).MaximumDate.ToShortDateString & " " & _
                        CType(m_Column.CellType, DateTimeCellType).MaximumTime.ToString

        Else
            ' Cell types without range editors end here. DialogResult is set to Cancel before
            ' Close, so the caller sees the dialog as cancelled.
            MsgBox(XVST.mainres.GetString("error.validation.range"), MsgBoxStyle.Information, Nothing)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent runs before the column is stored. The Load handler reads m_Column later,
    ''' when the form is shown.
    ''' </summary>
    Public Sub New(ByVal _column As FarPoint.Win.Spread.Column)
        InitializeComponent()
        m_Column = _column
    End Sub
End Class
