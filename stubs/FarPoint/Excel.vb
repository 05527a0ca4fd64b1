' Stands in for the FarPoint spreadsheet library: Excel import and export (FarPoint.Excel), done with NPOI.
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports NPOI.SS.UserModel

Namespace FarPoint.Excel
    Friend Module ExcelIO
        Private Function OpenBook(fileName As String) As IWorkbook
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Return WorkbookFactory.Create(fs)
            End Using
        End Function
        Function IsExcel(fileName As String) As Boolean
            Try
                OpenBook(fileName).Close() : Return True
            Catch
                Return False
            End Try
        End Function
        Function SheetNames(fileName As String) As String()
            Dim wb = OpenBook(fileName)
            Return Enumerable.Range(0, wb.NumberOfSheets).Select(Function(i) wb.GetSheetName(i)).ToArray()
        End Function
        ''' <summary>
        ''' Only cell values, formulas and column widths are brought over from the workbook. Styles,
        ''' fonts and merged cells are dropped, unlike FarPoint's own Excel import, which brings
        ''' cell formatting and spans in unless told to load data only.
        ''' </summary>
        Function ReadSheet(sh As SheetView, fileName As String, index As Integer) As Boolean
            Dim wb = OpenBook(fileName)
            If index < 0 OrElse index >= wb.NumberOfSheets Then Return False
            Dim xs = wb.GetSheetAt(index)
            Dim ev = wb.GetCreationHelper().CreateFormulaEvaluator()
            Dim nr = xs.LastRowNum + 1, nc = 0
            For r = 0 To xs.LastRowNum
                Dim xr = xs.GetRow(r)
                If xr IsNot Nothing Then nc = Math.Max(nc, CInt(xr.LastCellNum))
            Next
            sh.SheetName = wb.GetSheetName(index)
            sh.RowCount = 0 : sh.ColumnCount = 0
            sh.RowCount = Math.Max(nr, 1) : sh.ColumnCount = Math.Max(nc, 1)
            For r = 0 To xs.LastRowNum
                Dim xr = xs.GetRow(r)
                If xr Is Nothing Then Continue For
                For Each xc In xr.Cells
                    Dim v = ValueOf(xc, ev)
                    If v Is Nothing Then Continue For
                    Dim d = sh.Data.GetCell(r, xc.ColumnIndex, True)
                    d.Value = v
                    If xc.CellType = NPOI.SS.UserModel.CellType.Formula Then d.Formula = xc.CellFormula : d.FormulaRow = r : d.FormulaCol = xc.ColumnIndex
                Next
            Next
            For c = 0 To nc - 1
                sh.Data.ColInfo(c).Size = CSng(Math.Max(20, xs.GetColumnWidth(c) / 256.0 * 7))
            Next
            sh.OnDataChanged()
            Return True
        End Function
        Private Function ValueOf(xc As ICell, ev As IFormulaEvaluator) As Object
            Dim t = xc.CellType
            If t = NPOI.SS.UserModel.CellType.Formula Then
                Try
                    t = ev.Evaluate(xc).CellType
                Catch
                    t = xc.CachedFormulaResultType
                End Try
                Select Case t
                    Case NPOI.SS.UserModel.CellType.Numeric : Return xc.NumericCellValue
                    Case NPOI.SS.UserModel.CellType.Boolean : Return xc.BooleanCellValue
                    Case NPOI.SS.UserModel.CellType.String : Return xc.StringCellValue
                End Select
                Return Nothing
            End If
            Select Case t
                Case NPOI.SS.UserModel.CellType.Numeric
                    If DateUtil.IsCellDateFormatted(xc) Then Return xc.DateCellValue
                    Return xc.NumericCellValue
                Case NPOI.SS.UserModel.CellType.Boolean : Return xc.BooleanCellValue
                Case NPOI.SS.UserModel.CellType.String : Return If(xc.StringCellValue = "", Nothing, xc.StringCellValue)
            End Select
            Return Nothing
        End Function

        ''' <summary>
        ''' Cells are written with their values or formulas and a single fixed date format, and
        ''' columns with their widths. No cell style is ever written, unlike FarPoint's own Excel
        ''' save, which writes cell formatting unless DataOnly is asked for. So here DataOnly
        ''' differs from NoFormulas in nothing, and SaveAsViewed changes nothing.
        ''' </summary>
        Function Write(sheets As IEnumerable(Of SheetView), fileName As String, flags As ExcelSaveFlags, headers As IncludeHeaders) As Boolean
            Dim xlsx = (flags And ExcelSaveFlags.UseOOXMLFormat) <> 0 OrElse fileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase)
            Dim wb As IWorkbook = If(xlsx, CType(New NPOI.XSSF.UserModel.XSSFWorkbook(), IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook())
            Dim dateStyle = wb.CreateCellStyle()
            dateStyle.DataFormat = wb.CreateDataFormat().GetFormat("yyyy-mm-dd hh:mm:ss")
            Dim colHdr = (flags And ExcelSaveFlags.SaveCustomColumnHeaders) <> 0 OrElse (headers And IncludeHeaders.ColumnHeadersCustomOnly) <> 0
            Dim rowHdr = (flags And ExcelSaveFlags.SaveCustomRowHeaders) <> 0 OrElse (headers And IncludeHeaders.RowHeadersCustomOnly) <> 0
            Dim noFormulas = (flags And (ExcelSaveFlags.NoFormulas Or ExcelSaveFlags.DataOnly)) <> 0
            Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each sh In sheets
                Dim name = If(String.IsNullOrEmpty(sh.SheetName), "Sheet", sh.SheetName)
                For Each ch In "[]:*?/\".ToCharArray() : name = name.Replace(ch, "_"c) : Next
                If name.Length > 31 Then name = name.Substring(0, 31)
                Dim baseName = name, k = 1
                While used.Contains(name) : k += 1 : name = baseName & k : End While
                used.Add(name)
                Dim xs = wb.CreateSheet(name)
                Dim nr = sh.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1, nc = sh.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
                Dim r0 = If(colHdr, 1, 0), c0 = If(rowHdr, 1, 0)
                If colHdr Then
                    Dim xr = xs.CreateRow(0)
                    For c = 0 To nc - 1 : xr.CreateCell(c + c0).SetCellValue(sh.ColumnHeader.LabelOf(c)) : Next
                End If
                For r = 0 To nr - 1
                    Dim xr = xs.CreateRow(r + r0)
                    If rowHdr Then xr.CreateCell(0).SetCellValue(sh.RowHeader.LabelOf(r))
                    For c = 0 To nc - 1
                        Dim d = sh.Data.GetCell(r, c, False)
                        If d Is Nothing Then Continue For
                        Dim v = sh.Data.GetValue(r, c)
                        If v Is Nothing AndAlso d.Formula Is Nothing Then Continue For
                        Dim xc = xr.CreateCell(c + c0)
                        If Not noFormulas AndAlso Not String.IsNullOrEmpty(d.Formula) AndAlso d.FormulaRow = r AndAlso d.FormulaCol = c AndAlso r0 = 0 AndAlso c0 = 0 Then
                            Try
                                xc.SetCellFormula(d.Formula) : Continue For
                            Catch
                            End Try
                        End If
                        If TypeOf v Is Boolean Then
                            xc.SetCellValue(CBool(v))
                        ElseIf TypeOf v Is Date Then
                            xc.SetCellValue(CDate(v)) : xc.CellStyle = dateStyle
                        ElseIf TypeOf v Is String OrElse v Is Nothing Then
                            xc.SetCellValue(If(CStr(v), ""))
                        Else
                            Dim x As Double
                            If Calc.TryNum(v, x) Then xc.SetCellValue(x) Else xc.SetCellValue(v.ToString)
                        End If
                    Next
                Next
                For c = 0 To nc - 1
                    xs.SetColumnWidth(c + c0, CInt(Math.Min(255, Math.Max(2, sh.Columns(c).Width / 7)) * 256))
                Next
            Next
            If wb.NumberOfSheets = 0 Then wb.CreateSheet("Sheet1")
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                wb.Write(fs)
            End Using
            Return True
        End Function
    End Module
End Namespace
