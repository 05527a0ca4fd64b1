Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinEditors
Imports C1.C1Pdf

Partial Public Class frmExport
    Inherits System.Windows.Forms.Form


#Region "Defaults and properties"

    ''' <summary>
    ''' Fills each export format's option grid with its start values and returns True. The PDF grid
    ''' of a sheet takes its values from the current sheet or book when there is one.
    ''' </summary>
    Private Function InitializeSheetViewOptions() As Boolean
        ' initialize tab control and sheet, documents wise options

        Dim ctl As Control


        For Each tb As UltraTab In tabOptions.Tabs
            For Each ctl In tb.TabPage.Controls
                ' Every control on every options tab page is cast to FpSpread, so adding any other
                ' control to a tab page will throw InvalidCastException here.
                CType(ctl, FpSpread).SetCursor(CursorType.ColumnHeader, Cursors.Arrow)
                ' A raw cursor-type value is cast here so that it also shows the arrow cursor.
                CType(ctl, FpSpread).SetCursor(CType(20, CursorType), Cursors.Arrow)
                CType(ctl, FpSpread).SetCursor(CursorType.Normal, Cursors.IBeam)
            Next
        Next

        ' initilize PDF Tab options
        ' IMPORTANT : Obviously PaperKind.A4 wont work in all situations.
        ' Its left to the user only to handle such a setting.

        CType(fpsC1PDF.ActiveSheet.Cells(3, 1).CellType, ComboBoxCellType).Items = [Enum].GetNames(GetType(System.Drawing.Printing.PaperKind))
        ' The paper names must be loaded before this line, because the text is the A4 enum name
        ' taken from the same PaperKind list.
        fpsC1PDF.ActiveSheet.Cells(3, 1).Text = System.Drawing.Printing.PaperKind.A4.ToString()

        ' DYNAMIC SETTINGS

        ' if m_Item IS frmBook Or SheetView Then init default options from that sheet
        ' it is an optional setting, It will allow to export with sheet settings. Its up to user.

        If (TypeOf m_Item Is SheetView) OrElse (TypeOf m_Item Is frmBook) OrElse (TypeOf m_Item Is VST.DataMatrix) OrElse (TypeOf m_Item Is VST.DataVector) Then
            ' For DataMatrix and DataVector items neither assignment below runs, so the PDF grid
            ' is filled from the print settings of this new, empty SheetView.
            Dim sv As New SheetView
            ' Only the book's active sheet supplies the settings, not its other sheets.
            If (TypeOf m_Item Is frmBook) Then sv = CType(m_Item, frmBook).Book.ActiveSheet
            If (TypeOf m_Item Is SheetView) Then sv = CType(m_Item, SheetView)

            With fpsSheetPDF.ActiveSheet

                ' Row order in the sheet PDF grid is fixed: header, footer, orientation, the four
                ' show flags, then the print flags in row 7.
                .Cells(0, 1).Text = sv.PrintInfo.Header
                .Cells(1, 1).Text = sv.PrintInfo.Footer
                .Cells(2, 1).Text = sv.PrintInfo.Orientation.ToString
                .Cells(3, 1).Text = sv.PrintInfo.ShowColumnHeader.ToString
                .Cells(4, 1).Text = sv.PrintInfo.ShowRowHeader.ToString
                .Cells(5, 1).Text = sv.PrintInfo.ShowTitle.ToString
                .Cells(6, 1).Text = sv.PrintInfo.ShowSubtitle.ToString

                Dim ar1 As New List(Of Object)
                If sv.PrintInfo.ShowGrid Then ar1.Add("0")
                If sv.PrintInfo.ShowBorder Then ar1.Add("1")
                If sv.PrintInfo.UseMax Then ar1.Add("2")
                If sv.PrintInfo.ShowColor Then ar1.Add("3")
                If sv.PrintInfo.ShowShadows Then ar1.Add("4")
                ' Each enabled print flag adds its fixed code, from "0" for the grid to "4" for
                ' shadows, and the array becomes the cell value. The codes must stay in step with
                ' the choices in row 7. If no flag is set, an empty array is stored.
                .Cells(7, 1).Value = ar1.ToArray
            End With
        End If

        ' This test is separate from the item type test above, so matrix and vector documents
        ' always get these Excel, text and HTML values, and they replace whatever the designer put
        ' in those cells.
        If (m_Category = VST.DocumentClass.Matrix) OrElse (m_Category = VST.DocumentClass.Vector) Then
            With fpsSheetExcel.ActiveSheet
                .Cells(0, 1).Value = 1
                .Cells(2, 1).Value = 1
                .Cells(3, 1).Value = 0
            End With
            With fpsSheetText.ActiveSheet
                .Cells(0, 1).Value = 0
            End With
            With fpsSheetHTML.ActiveSheet
                .Cells(0, 1).Value = 1
            End With

        End If

        ' No path returns False.
        Return True
    End Function
#End Region


End Class
