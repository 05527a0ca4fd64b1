' Stands in for the FarPoint spreadsheet library: print settings and printing of a sheet through System.Drawing.Printing.
Imports System.Drawing.Printing

Namespace FarPoint.Win.Spread
    Public Class PrintMargin
        Public Property Top As Integer = 50
        Public Property Bottom As Integer = 50
        Public Property Left As Integer = 50
        Public Property Right As Integer = 50
        Public Property Header As Integer
        Public Property Footer As Integer
        Sub New()
        End Sub
        Sub New(top As Integer, bottom As Integer, left As Integer, right As Integer, header As Integer, footer As Integer)
            Me.Top = top : Me.Bottom = bottom : Me.Left = left : Me.Right = right : Me.Header = header : Me.Footer = footer
        End Sub
    End Class

    Public Class PrintInfo
        Public Property Header As String = ""
        Public Property Footer As String = ""
        Public Property Printer As String
        Public Property Orientation As PrintOrientation
        Public Property Margin As New PrintMargin
        Public Property ShowColumnHeader As PrintHeader = PrintHeader.Show
        Public Property ShowRowHeader As PrintHeader = PrintHeader.Show
        Public Property ShowBorder As Boolean = True
        Public Property ShowGrid As Boolean = True
        Public Property ShowColor As Boolean = True
        Public Property ShowShadows As Boolean
        Public Property ShowTitle As PrintTitle
        Public Property ShowSubtitle As PrintTitle
        Public Property ShowPrintDialog As Boolean
        Public Property UseMax As Boolean = True
        Public Property Preview As Boolean
        Public Property PrintToPdf As Boolean
        Public Property PdfFileName As String
        Public Property RowStart As Integer
        Public Property RowEnd As Integer
        Public Property ColStart As Integer
        Public Property ColEnd As Integer
        Public Property ZoomFactor As Single = 1
        Public Property Colors As Color()
        Public Property Images As Image()
    End Class
    Public Enum PrintTitle : Hide : Show : Hide_First_Page : Hide_With_Empty_Header : End Enum
End Namespace

Namespace FarPoint.Win.Spread
    ''' <summary>Prints a sheet's used block with System.Drawing.Printing, page after page, honouring the print settings.</summary>
    Friend Module SheetPrinter
        Private ReadOnly pageSettings As New Dictionary(Of SheetView, PageSettings)
        Sub PageSetup(sheet As SheetView)
            Using dlg As New PageSetupDialog
                dlg.PageSettings = If(pageSettings.ContainsKey(sheet), pageSettings(sheet), New PageSettings())
                If dlg.ShowDialog() = DialogResult.OK Then pageSettings(sheet) = dlg.PageSettings
            End Using
        End Sub
        Sub Print(spread As FpSpread, sheet As SheetView)
            If sheet Is Nothing Then Return
            Dim pi = sheet.PrintInfo
            Dim doc As New PrintDocument With {.DocumentName = sheet.SheetName}
            If pageSettings.ContainsKey(sheet) Then doc.DefaultPageSettings = pageSettings(sheet)
            If Not String.IsNullOrEmpty(pi.Printer) Then doc.PrinterSettings.PrinterName = pi.Printer
            If pi.Orientation <> PrintOrientation.Auto Then doc.DefaultPageSettings.Landscape = pi.Orientation = PrintOrientation.Landscape
            ' Only the text of the used block is printed, in a fixed font with a fixed 40-unit row
            ' header. Cell fonts, colours, borders, images, PrintInfo.Margin and ZoomFactor are
            ' not applied, as they are in Spread.
            Dim nr = Math.Max(1, sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1), nc = Math.Max(1, sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1)
            Dim nextRow = 0, page = 0
            AddHandler doc.BeginPrint, Sub()
                                           nextRow = 0 : page = 0
                                       End Sub
            Dim printPage As PrintPageEventHandler =
                Sub(s, e)
                    page += 1
                    Dim g = e.Graphics, m = e.MarginBounds, k = If(pi.PrintToPdf OrElse doc.PrintController.IsPreview, 1.0F, 0.72F)
                    ' On a printer Mono places text in points whatever the page unit (and keeps the graphics from page
                    ' to page): there each page is drawn in points scaled to its hundredths of an inch, heights converted.
                    If k < 1 Then g.PageUnit = GraphicsUnit.Point : g.Transform = New Drawing2D.Matrix(k, 0, 0, k, 0, 0)
                    Using f As New Font("Microsoft Sans Serif", 8.0F), bold As New Font("Microsoft Sans Serif", 10.0F, FontStyle.Bold)
                        Dim y As Single = m.Top
                        If page = 1 AndAlso sheet.TitleInfo.Visible AndAlso sheet.TitleInfo.Text <> "" Then
                            g.DrawString(sheet.TitleInfo.Text, bold, Brushes.Black, m.Left, y) : y += bold.GetHeight(g) / k + 4
                        End If
                        ' Only the /p page-number code is replaced. Spread's other header and
                        ' footer codes, such as /c, /l and /r for alignment, come out as literal
                        ' text here.
                        If pi.Header <> "" Then g.DrawString(pi.Header.Replace("/p", page.ToString), f, Brushes.Black, m.Left, m.Top - f.GetHeight(g) / k - 4)
                        Dim lh = f.GetHeight(g) / k + 4
                        Dim rh = If(pi.ShowRowHeader <> PrintHeader.Hide AndAlso pi.ShowRowHeader <> PrintHeader.None AndAlso sheet.RowHeader.Visible, 40.0F, 0.0F)
                        Dim widths = Enumerable.Range(0, nc).Select(Function(c) If(sheet.Columns(c).Visible, sheet.Columns(c).Width, 0.0F)).ToArray()
                        Dim drawRow = Sub(cells As Func(Of Integer, String), head As String, isHeader As Boolean)
                                          Dim x As Single = m.Left
                                          If rh > 0 Then g.DrawString(head, f, Brushes.Black, New RectangleF(x, y, rh, lh)) : x += rh
                                          For c = 0 To nc - 1
                                              If widths(c) <= 0 Then Continue For
                                              ' Columns that do not fit the page width are cut
                                              ' off. Spread instead carries them on to further
                                              ' pages.
                                              If x + widths(c) > m.Right Then Exit For
                                              Dim rc As New RectangleF(x, y, widths(c), lh)
                                              If isHeader Then g.FillRectangle(Brushes.Gainsboro, rc)
                                              g.DrawString(cells(c), f, Brushes.Black, rc)
                                              If pi.ShowGrid Then g.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width, rc.Height)
                                              x += widths(c)
                                          Next
                                          y += lh
                                      End Sub
                        If pi.ShowColumnHeader <> PrintHeader.Hide AndAlso pi.ShowColumnHeader <> PrintHeader.None AndAlso sheet.ColumnHeader.Visible Then
                            drawRow(Function(c) sheet.ColumnHeader.LabelOf(c), "", True)
                        End If
                        While nextRow < nr AndAlso y + lh <= m.Bottom
                            Dim r = nextRow
                            If sheet.Rows(r).Visible Then drawRow(Function(c) sheet.GetText(r, c), sheet.RowHeader.LabelOf(r), False)
                            nextRow += 1
                        End While
                        If pi.Footer <> "" Then g.DrawString(pi.Footer.Replace("/p", page.ToString), f, Brushes.Black, m.Left, m.Bottom + 4)
                    End Using
                    e.HasMorePages = nextRow < nr
                End Sub
            AddHandler doc.PrintPage, printPage
            If pi.PrintToPdf Then
                ' Letter pages at 100 dpi drawn as images, one per PDF page (PDFsharp); needs no printer.
                Dim pdf As New PdfSharp.Pdf.PdfDocument
                Dim more As Boolean = True
                While more
                    Using bmp As New Bitmap(850, 1100), g = Graphics.FromImage(bmp), ms As New IO.MemoryStream
                        g.Clear(Color.White)
                        Dim e As New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                        printPage(doc, e)
                        more = e.HasMorePages
                        bmp.Save(ms, Imaging.ImageFormat.Png)
                        ms.Position = 0
                        Dim pg = pdf.AddPage()
                        Using gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(pg)
                            gfx.DrawImage(PdfSharp.Drawing.XImage.FromStream(ms), 0, 0, pg.Width.Point, pg.Height.Point)
                        End Using
                    End Using
                End While
                pdf.Save(pi.PdfFileName)
                Return
            End If
            If pi.Preview Then
                Using dlg As New PrintPreviewDialog With {.Document = doc}
                    Dim ctl = dlg.Controls.OfType(Of PrintPreviewControl)().FirstOrDefault()
                    Dim ev As New PrintPreviewShowingEventArgs(dlg, ctl)
                    spread?.RaisePreview(ev)
                    If Not ev.Cancel Then dlg.ShowDialog()
                End Using
                Return
            End If
            If pi.ShowPrintDialog Then
                Using dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                    If dlg.ShowDialog() <> DialogResult.OK Then Return
                End Using
            End If
            doc.Print()
        End Sub
    End Module
End Namespace
