' Stands in for the FarPoint spreadsheet library: text, HTML and XML files of sheets.
Imports System.Xml.Linq
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    Friend Module TextIO
        Function ToText(sh As SheetView, flags As TextFileFlags, headers As IncludeHeaders, rowDelim As String, colDelim As String, cellDelim As String) As String
            Dim sb As New System.Text.StringBuilder
            If rowDelim = "" Then rowDelim = vbCrLf   ' an empty row delimiter means a line break
            Dim nr = sh.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1, nc = sh.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
            Dim rowHdr = (headers And IncludeHeaders.RowHeadersCustomOnly) <> 0, colHdr = (headers And IncludeHeaders.ColumnHeadersCustomOnly) <> 0
            ' Every cell is wrapped in the cell delimiter whether or not
            ' TextFileFlags.ForceCellDelimiter is set. In FarPoint it is that flag which puts the
            ' delimiter around all cells.
            Dim q = Function(t As String) cellDelim & t & cellDelim
            Dim skipHidden = (flags And TextFileFlags.IgnoreHidden) <> 0
            Dim cols = Enumerable.Range(0, nc).Where(Function(c) Not skipHidden OrElse sh.Columns(c).Visible).ToList()
            If colHdr Then
                For hr = 0 To sh.ColumnHeader.RowCount - 1
                    Dim cells As New List(Of String)
                    If rowHdr Then cells.Add(q(""))
                    For Each c In cols : cells.Add(q(sh.ColumnHeader.TextAt(hr, c))) : Next
                    sb.Append(String.Join(colDelim, cells)).Append(rowDelim)
                Next
            End If
            For r = 0 To nr - 1
                If skipHidden AndAlso Not sh.Rows(r).Visible Then Continue For
                Dim cells As New List(Of String)
                If rowHdr Then cells.Add(q(sh.RowHeader.LabelOf(r)))
                For Each c In cols
                    Dim t As String
                    Dim f = sh.Data.GetCell(r, c, False)?.Formula
                    If (flags And TextFileFlags.SaveFormulas) <> 0 AndAlso Not String.IsNullOrEmpty(f) Then
                        t = "=" & f
                    ElseIf (flags And TextFileFlags.Unformatted) <> 0 Then
                        Dim v = sh.Data.GetValue(r, c)
                        t = If(v Is Nothing, "", Convert.ToString(v, Globalization.CultureInfo.CurrentCulture))
                    Else
                        t = sh.Data.GetText(r, c)
                    End If
                    cells.Add(q(t))
                Next
                sb.Append(String.Join(colDelim, cells)).Append(rowDelim)
            Next
            If (flags And TextFileFlags.Footer) <> 0 AndAlso sh.ColumnFooter.Visible Then
                For fr = 0 To sh.ColumnFooter.RowCount - 1
                    sb.Append(String.Join(colDelim, cols.Select(Function(c) q(sh.ColumnFooter.Store.GetText(fr, c))))).Append(rowDelim)
                Next
            End If
            Return sb.ToString
        End Function

        Sub FromText(sh As SheetView, text As String, flags As TextFileFlags, headers As IncludeHeaders, rowDelim As String, colDelim As String, cellDelim As String)
            If String.IsNullOrEmpty(rowDelim) Then rowDelim = vbCrLf
            If rowDelim = vbCrLf OrElse rowDelim = vbLf Then text = text.Replace(vbCrLf, vbLf) : rowDelim = vbLf
            Dim lines = text.Split({rowDelim}, StringSplitOptions.None).ToList()
            If lines.Count > 0 AndAlso lines(lines.Count - 1) = "" Then lines.RemoveAt(lines.Count - 1)
            Dim rows = lines.Select(Function(l) SplitLine(l, colDelim, cellDelim)).ToList()
            Dim rowHdr = (headers And IncludeHeaders.RowHeadersCustomOnly) <> 0, colHdr = (headers And IncludeHeaders.ColumnHeadersCustomOnly) <> 0
            Dim first = 0
            Dim nc = If(rows.Count = 0, 0, rows.Max(Function(x) x.Count)) - If(rowHdr, 1, 0)
            sh.RowCount = 0 : sh.ColumnCount = 0
            sh.ColumnCount = Math.Max(nc, 0)
            If colHdr AndAlso rows.Count > 0 Then
                For c = 0 To nc - 1
                    Dim k = c + If(rowHdr, 1, 0)
                    If k < rows(0).Count Then sh.ColumnHeader.Store.GetCell(sh.ColumnHeader.AutoTextRow, c, True).Value = rows(0)(k)
                Next
                first = 1
            End If
            sh.RowCount = rows.Count - first
            For r = first To rows.Count - 1
                Dim cells = rows(r)
                For k = 0 To cells.Count - 1
                    If rowHdr AndAlso k = 0 Then
                        If cells(0) <> "" Then sh.RowHeader.Store.GetCell(r - first, sh.RowHeader.AutoTextColumn, True).Value = cells(0)
                        Continue For
                    End If
                    Dim c = k - If(rowHdr, 1, 0)
                    If cells(k) = "" Then Continue For
                    If (flags And TextFileFlags.Unformatted) <> 0 Then
                        sh.Data.GetCell(r - first, c, True).Value = CellType.GeneralCellType.ParseGeneral(cells(k))
                    Else
                        sh.Data.SetText(r - first, c, cells(k))
                    End If
                Next
            Next
            sh.OnDataChanged()
        End Sub

        Function SplitLine(line As String, colDelim As String, q As String) As List(Of String)
            Dim l As New List(Of String)
            If String.IsNullOrEmpty(colDelim) Then l.Add(line) : Return l
            If String.IsNullOrEmpty(q) Then
                If line.IndexOf(ChrW(34)) < 0 Then l.AddRange(line.Split({colDelim}, StringSplitOptions.None)) : Return l
                q = ChrW(34)
            End If
            Dim i = 0, sb As New System.Text.StringBuilder, inQ = False
            While i < line.Length
                If line.Substring(i).StartsWith(q) Then
                    If inQ AndAlso line.Substring(i + q.Length).StartsWith(q) Then sb.Append(q) : i += 2 * q.Length : Continue While
                    inQ = Not inQ : i += q.Length : Continue While
                End If
                If Not inQ AndAlso line.Substring(i).StartsWith(colDelim) Then l.Add(sb.ToString) : sb.Clear() : i += colDelim.Length : Continue While
                sb.Append(line(i)) : i += 1
            End While
            l.Add(sb.ToString)
            Return l
        End Function

        Function ToHtml(sh As SheetView) As String
            Dim enc = Function(t As String) System.Net.WebUtility.HtmlEncode(t)
            Dim sb As New System.Text.StringBuilder("<html><head><meta charset=""utf-8""><title>" & enc(sh.SheetName) & "</title></head><body><table border=""1"" cellspacing=""0"">" & vbCrLf)
            Dim nr = sh.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1, nc = sh.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1
            If sh.ColumnHeader.Visible Then
                sb.Append("<tr>") : If sh.RowHeader.Visible Then sb.Append("<th></th>")
                For c = 0 To nc - 1 : sb.Append("<th>").Append(enc(sh.ColumnHeader.LabelOf(c))).Append("</th>") : Next
                sb.Append("</tr>" & vbCrLf)
            End If
            For r = 0 To nr - 1
                sb.Append("<tr>") : If sh.RowHeader.Visible Then sb.Append("<th>").Append(enc(sh.RowHeader.LabelOf(r))).Append("</th>")
                For c = 0 To nc - 1 : sb.Append("<td>").Append(enc(sh.Data.GetText(r, c))).Append("</td>") : Next
                sb.Append("</tr>" & vbCrLf)
            Next
            Return sb.Append("</table></body></html>").ToString
        End Function
    End Module

    ''' <summary>XML form of sheets: cells with value type, formula, note and the header labels.</summary>
    Friend Module XmlIO
        Private Function Stores(sh As SheetView) As IEnumerable(Of Tuple(Of String, CellStore))
            Return {Tuple.Create("Data", sh.Data), Tuple.Create("ColumnHeader", sh.ColumnHeader.Store), Tuple.Create("RowHeader", sh.RowHeader.Store), Tuple.Create("ColumnFooter", sh.ColumnFooter.Store)}
        End Function
        ''' <summary>
        ''' The XML kept here holds only cell contents and notes, header and footer sizes, header
        ''' visibility and a few column settings. FarPoint's own XML save also keeps styles, spans
        ''' and row settings in a layout of its own, so files written by one are not read by the
        ''' other.
        ''' </summary>
        Function ToXml(sheets As IEnumerable(Of SheetView)) As XElement
            Dim root As New XElement("Spread")
            For Each sh In sheets
                Dim xs As New XElement("Sheet", New XAttribute("Name", sh.SheetName), New XAttribute("RowCount", sh.RowCount), New XAttribute("ColumnCount", sh.ColumnCount),
                                       New XAttribute("HeaderRows", sh.ColumnHeader.RowCount), New XAttribute("HeaderColumns", sh.RowHeader.ColumnCount), New XAttribute("FooterRows", sh.ColumnFooter.RowCount))
                For Each st In Stores(sh)
                    For r = 0 To st.Item2.Grid.Count - 1
                        Dim row = st.Item2.Grid(r)
                        If row Is Nothing Then Continue For
                        For c = 0 To row.Count - 1
                            Dim d = row(c)
                            If d Is Nothing OrElse (d.Value Is Nothing AndAlso d.Formula Is Nothing AndAlso d.Note Is Nothing) Then Continue For
                            Dim xc As New XElement("Cell", New XAttribute("Area", st.Item1), New XAttribute("Row", r), New XAttribute("Column", c))
                            If d.Value IsNot Nothing Then
                                xc.Add(New XAttribute("Type", d.Value.GetType().FullName))
                                xc.Add(New XAttribute("Value", Convert.ToString(d.Value, Globalization.CultureInfo.InvariantCulture)))
                            End If
                            If d.Formula IsNot Nothing Then xc.Add(New XAttribute("Formula", d.Formula), New XAttribute("FormulaRow", d.FormulaRow), New XAttribute("FormulaCol", d.FormulaCol))
                            If d.Note IsNot Nothing Then xc.Add(New XAttribute("Note", d.Note))
                            xs.Add(xc)
                        Next
                    Next
                Next
                For c = 0 To sh.ColumnCount - 1
                    Dim ci = sh.Data.PeekCol(c)
                    If ci Is Nothing Then Continue For
                    Dim xcol As New XElement("Column", New XAttribute("Index", c), New XAttribute("Width", ci.Size), New XAttribute("Visible", ci.Visible))
                    If TypeOf ci.Tag Is String Then xcol.Add(New XAttribute("Tag", ci.Tag))
                    If ci.Locked.HasValue Then xcol.Add(New XAttribute("Locked", ci.Locked.Value))
                    If ci.HAlign.HasValue Then xcol.Add(New XAttribute("HAlign", ci.HAlign.Value))
                    If ci.CellType IsNot Nothing Then xcol.Add(CellTypeToXml(ci.CellType))
                    xs.Add(xcol)
                Next
                xs.Add(New XAttribute("ColumnHeaderVisible", sh.ColumnHeader.Visible), New XAttribute("RowHeaderVisible", sh.RowHeader.Visible))
                root.Add(xs)
            Next
            Return root
        End Function
        ''' <summary>A cell type and its plain settings (numbers, text, enumerations, string lists).</summary>
        Function CellTypeToXml(ct As CellType.ICellType) As XElement
            Dim x As New XElement("CellType", New XAttribute("Type", ct.GetType().FullName))
            For Each pr In ct.GetType().GetProperties()
                If Not pr.CanRead OrElse Not pr.CanWrite OrElse pr.GetIndexParameters().Length > 0 Then Continue For
                Dim t = pr.PropertyType, v = pr.GetValue(ct, Nothing)
                If v Is Nothing Then Continue For
                If t Is GetType(String()) Then
                    x.Add(New XElement(pr.Name, CType(v, String()).Select(Function(i) New XElement("Item", i))))
                ElseIf (t.IsPrimitive AndAlso t IsNot GetType(Char)) OrElse t.IsEnum OrElse t Is GetType(String) Then
                    x.Add(New XAttribute(pr.Name, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
                End If
            Next
            Return x
        End Function
        Function CellTypeFromXml(x As XElement) As CellType.ICellType
            Dim t = Type.GetType(CStr(x.@Type))
            If t Is Nothing Then Return Nothing
            Dim ct = CType(Activator.CreateInstance(t), CellType.ICellType)
            For Each pr In t.GetProperties()
                If Not pr.CanWrite OrElse pr.GetIndexParameters().Length > 0 Then Continue For
                Try
                    If pr.PropertyType Is GetType(String()) Then
                        Dim e = x.Element(pr.Name)
                        If e IsNot Nothing Then pr.SetValue(ct, e.Elements("Item").Select(Function(i) i.Value).ToArray(), Nothing)
                    Else
                        Dim a = x.Attribute(pr.Name)
                        If a Is Nothing Then Continue For
                        pr.SetValue(ct, If(pr.PropertyType.IsEnum, [Enum].Parse(pr.PropertyType, a.Value), Convert.ChangeType(a.Value, pr.PropertyType, Globalization.CultureInfo.InvariantCulture)), Nothing)
                    End If
                Catch
                End Try
            Next
            Return ct
        End Function
        Sub SaveSheets(sheets As IEnumerable(Of SheetView), fileName As String)
            ToXml(sheets).Save(fileName)
        End Sub
        Function LoadSheets(fileName As String) As List(Of SheetView)
            Return FromXml(XElement.Load(fileName))
        End Function
        Function FromXml(root As XElement) As List(Of SheetView)
            Dim l As New List(Of SheetView)
            For Each xs In root.Elements("Sheet")
                Dim sh As New SheetView(CStr(xs.@Name))
                sh.RowCount = CInt(xs.@RowCount) : sh.ColumnCount = CInt(xs.@ColumnCount)
                sh.ColumnHeader.RowCount = CInt(xs.@HeaderRows) : sh.RowHeader.ColumnCount = CInt(xs.@HeaderColumns) : sh.ColumnFooter.RowCount = CInt(xs.@FooterRows)
                Dim st = Stores(sh).ToDictionary(Function(t) t.Item1, Function(t) t.Item2)
                For Each xc In xs.Elements("Cell")
                    Dim d = st(CStr(xc.@Area)).GetCell(CInt(xc.@Row), CInt(xc.@Column), True)
                    If xc.@Type IsNot Nothing Then
                        Dim t = Type.GetType(xc.@Type)
                        d.Value = If(t Is Nothing, CObj(xc.@Value), Convert.ChangeType(xc.@Value, t, Globalization.CultureInfo.InvariantCulture))
                    End If
                    d.Formula = xc.@Formula : d.Note = xc.@Note
                    If d.Formula IsNot Nothing Then d.FormulaRow = CInt(Val(xc.@FormulaRow)) : d.FormulaCol = CInt(Val(xc.@FormulaCol))
                Next
                For Each xcol In xs.Elements("Column")
                    Dim ci = sh.Data.ColInfo(CInt(xcol.@Index))
                    ci.Size = CSng(Val(xcol.@Width))
                    If xcol.@Visible IsNot Nothing Then ci.Visible = CBool(xcol.@Visible)
                    If xcol.@Tag IsNot Nothing Then ci.Tag = xcol.@Tag
                    If xcol.@Locked IsNot Nothing Then ci.Locked = CBool(xcol.@Locked)
                    If xcol.@HAlign IsNot Nothing Then ci.HAlign = CType([Enum].Parse(GetType(CellHorizontalAlignment), xcol.@HAlign), CellHorizontalAlignment)
                    If xcol.<CellType>.Any() Then ci.CellType = CellTypeFromXml(xcol.<CellType>.First())
                Next
                If xs.@ColumnHeaderVisible IsNot Nothing Then sh.ColumnHeader.Visible = CBool(xs.@ColumnHeaderVisible)
                If xs.@RowHeaderVisible IsNot Nothing Then sh.RowHeader.Visible = CBool(xs.@RowHeaderVisible)
                l.Add(sh)
            Next
            Return l
        End Function
    End Module
End Namespace
