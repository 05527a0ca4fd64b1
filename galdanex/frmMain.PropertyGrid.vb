Partial Public Class frmMain

    ''' <summary>
    ''' Fills the property pane's list with the parts of the active document that the property grid
    ''' edits, and shows the first one. For a book the items follow PropertyBookPaneIndex (cell type
    ''' and format of the active variable, variable header, active case, case header, sheet, print
    ''' settings, sheet tabs), then the variable footer; for a chart its area, axes, series, header,
    ''' footer and legend; for a report, grid or script its editor. Callers that keep the selection
    ''' save SelectedIndex before and set it again after.
    ''' </summary>
    Public Sub UpdatePropertyGrid(ByVal sender As Object, ByVal e As EventArgs)
        cboProperty.Items.Clear()
        Dim child As Form = Me.ActiveMdiChild
        If TypeOf child Is frmBook Then
            Dim book As FarPoint.Win.Spread.FpSpread = CType(child, frmBook).Book
            Dim sheet As FarPoint.Win.Spread.SheetView = book.ActiveSheet
            Dim column As FarPoint.Win.Spread.Column = sheet.Columns(Math.Max(sheet.ActiveColumnIndex, 0))
            Dim row As FarPoint.Win.Spread.Row = sheet.Rows(Math.Max(sheet.ActiveRowIndex, 0))
            cboProperty.Items.Add(column.CellType, "Cell type: " & column.Label)
            cboProperty.Items.Add(New VSTColumn(column, sheet), "Variable: " & column.Label)
            cboProperty.Items.Add(New VSTColumnHeader(sheet), "Variable header")
            cboProperty.Items.Add(New VSTRow(row), "Case: " & row.Label)
            cboProperty.Items.Add(New VSTRowHeader(sheet), "Case header")
            cboProperty.Items.Add(New VSTSheet(sheet), "Sheet: " & sheet.SheetName)
            cboProperty.Items.Add(sheet.PrintInfo, "Print settings")
            cboProperty.Items.Add(New VSTBook(book), "Sheet tabs")
            cboProperty.Items.Add(New VSTColumnFooter(sheet), "Variable footer")
        ElseIf TypeOf child Is frmChart Then
            Dim chart As C1.Win.C1Chart.C1Chart = CType(child, frmChart).Chart
            cboProperty.Items.Add(chart.ChartArea, XVST.mainres.GetString("property.area"))
            cboProperty.Items.Add(chart.ChartArea.Style, XVST.mainres.GetString("property.area.style"))
            cboProperty.Items.Add(chart.ChartArea.AxisX, XVST.mainres.GetString("property.area.axisx"))
            cboProperty.Items.Add(chart.ChartArea.AxisY, XVST.mainres.GetString("property.area.axisy"))
            cboProperty.Items.Add(chart.ChartArea.AxisY2, XVST.mainres.GetString("property.area.axisy2"))
            cboProperty.Items.Add(chart.ChartArea.PlotArea.View3D, XVST.mainres.GetString("property.area.plot.3dview"))
            For Each s As C1.Win.C1Chart.ChartDataSeries In chart.ChartGroups.Group0.ChartData.SeriesList
                cboProperty.Items.Add(s, XVST.mainres.GetString("property.serie") & s.Label & """")
            Next
            cboProperty.Items.Add(chart.Header, XVST.mainres.GetString("property.header"))
            cboProperty.Items.Add(chart.Footer, XVST.mainres.GetString("property.footer"))
            cboProperty.Items.Add(chart.Legend, XVST.mainres.GetString("property.legend"))
        ElseIf TypeOf child Is frmReport Then
            cboProperty.Items.Add(CType(child, frmReport).Report, child.Text)
        ElseIf TypeOf child Is frmGrid Then
            cboProperty.Items.Add(CType(child, frmGrid).Grid, child.Text)
        ElseIf TypeOf child Is frmScript Then
            cboProperty.Items.Add(CType(child, frmScript).Script, child.Text)
        End If
        If cboProperty.Items.Count > 0 Then
            cboProperty.SelectedIndex = 0
        Else
            PropertyGrid.SelectedObject = Nothing
        End If
    End Sub

End Class
