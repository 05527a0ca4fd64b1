' Stands in for ComponentOne's C1.C1Pdf (C1PdfDocument, PdfDocumentInfo, security settings), written from the
' galdanex callers (PdfCreator, RichTextPdfCreator, FlexPdfCreator): pages of images and of rich text laid out in
' columns, saved as a PDF file through PDFsharp.
Namespace C1.C1Pdf
    Public Class PdfDocumentInfo
        Public Property Author As String = ""
        Public Property Title As String = ""
        Public Property Subject As String = ""
        Public Property Keywords As String = ""
        Public Property Creator As String = ""
        Public Property Producer As String = ""
        Public Property CreationDate As Date = Date.Now
    End Class
    Public Class PdfSecurity
        ''' <summary>
        ''' Only a user password is kept. The library's security settings also take an owner
        ''' password and permissions.
        ''' </summary>
        Public Property UserPassword As String = ""
    End Class

    Public Class C1PdfDocument
        Private m_Pages As New List(Of List(Of Action(Of XGraphics)))
        Public Property DocumentInfo As New PdfDocumentInfo
        Public Property Security As New PdfSecurity
        Public Property PaperKind As PaperKind = PaperKind.Letter
        Public Property Landscape As Boolean

        Shared Sub New()
            Try
                If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New FileFontResolver
            Catch ex As InvalidOperationException
            End Try
        End Sub
        Public Sub New()
            Clear()
        End Sub
        ''' <summary>Starts again with one empty page.</summary>
        Public Sub Clear()
            m_Pages.Clear() : m_Pages.Add(New List(Of Action(Of XGraphics)))
        End Sub
        Public Sub NewPage()
            m_Pages.Add(New List(Of Action(Of XGraphics)))
        End Sub
        ''' <summary>The page in points (1/72 inch), from PaperKind and Landscape.</summary>
        Public ReadOnly Property PageRectangle As RectangleF
            Get
                Dim s As SizeF
                Select Case PaperKind
                    Case PaperKind.A4 : s = New SizeF(595, 842)
                    Case PaperKind.A3 : s = New SizeF(842, 1191)
                    Case PaperKind.A5 : s = New SizeF(420, 595)
                    Case PaperKind.B4 : s = New SizeF(729, 1032)
                    Case PaperKind.B5 : s = New SizeF(516, 729)
                    Case PaperKind.Legal : s = New SizeF(612, 1008)
                    Case PaperKind.Executive : s = New SizeF(522, 756)
                    Case PaperKind.Tabloid : s = New SizeF(792, 1224)
                    Case Else : s = New SizeF(612, 792)
                End Select
                Return If(Landscape, New RectangleF(0, 0, s.Height, s.Width), New RectangleF(PointF.Empty, s))
            End Get
        End Property
        Private ReadOnly Property CurrentPage As List(Of Action(Of XGraphics))
            Get
                Return m_Pages(m_Pages.Count - 1)
            End Get
        End Property

        Public Sub DrawImage(img As Image, rc As RectangleF)
            Dim ms As New MemoryStream
            img.Save(ms, Imaging.ImageFormat.Png)
            CurrentPage.Add(Sub(g)
                                ms.Position = 0
                                Using x = XImage.FromStream(ms)
                                    g.DrawImage(x, rc.X, rc.Y, rc.Width, rc.Height)
                                End Using
                            End Sub)
        End Sub

        ''' <summary>Lays out the rich text from character firstChar (of its plain text) into rc, line by line with
        ''' word wrap. Returns the character where the next rectangle must go on, or Integer.MaxValue when all is drawn.</summary>
        Public Function DrawStringRtf(rtf As String, font As Font, brush As Brush, rc As RectangleF, firstChar As Integer) As Integer
            Dim runs = RtfText.Parse(If(rtf, ""), font, If(TryCast(brush, SolidBrush)?.Color, Color.Black))
            Dim tokens = RtfText.Tokens(runs).Where(Function(t) t.Start >= firstChar).ToList
            If tokens.Count = 0 Then Return Integer.MaxValue
            Dim mg = XGraphics.CreateMeasureContext(New XSize(rc.Width, rc.Height), XGraphicsUnit.Point, XPageDirection.Downwards)
            Dim y = rc.Top, i = 0
            Dim page = CurrentPage
            While i < tokens.Count
                ' one line: tokens up to the width or to a line break
                Dim line As New List(Of Tuple(Of RtfText.Token, XFont, Double))
                Dim x = 0.0, h = 0.0, j = i
                While j < tokens.Count
                    Dim t = tokens(j)
                    If t.Text = vbLf Then
                        If h = 0 Then h = RtfText.XFontOf(t).GetHeight
                        j += 1 : Exit While
                    End If
                    Dim f = RtfText.XFontOf(t)
                    Dim w = If(t.Text = vbTab, 36 - (x Mod 36), mg.MeasureString(t.Text, f).Width)
                    If x + w > rc.Width AndAlso line.Count > 0 AndAlso t.Text.Trim <> "" Then Exit While
                    line.Add(Tuple.Create(t, f, x)) : x += w : h = Math.Max(h, f.GetHeight) : j += 1
                End While
                If y + h > rc.Bottom AndAlso y > rc.Top Then Return tokens(i).Start
                Dim baseY = y
                For Each it In line
                    Dim tk = it.Item1, f = it.Item2, px = rc.Left + it.Item3
                    If tk.Text.Trim = "" Then Continue For
                    Dim col = tk.Color
                    page.Add(Sub(g) g.DrawString(tk.Text, f, New XSolidBrush(XColor.FromArgb(col.ToArgb)), New XRect(px, baseY, rc.Width, h), XStringFormats.TopLeft))
                Next
                y += h : i = j
            End While
            Return Integer.MaxValue
        End Function

        Public Sub Save(fileName As String)
            Using d As New PdfDocument
                ' Producer is the one DocumentInfo field that is not copied, so a value set in
                ' DocumentInfo.Producer never reaches the saved file, unlike in the library.
                d.Info.Author = DocumentInfo.Author : d.Info.Title = DocumentInfo.Title : d.Info.Subject = DocumentInfo.Subject
                d.Info.Keywords = DocumentInfo.Keywords : d.Info.Creator = DocumentInfo.Creator : d.Info.CreationDate = DocumentInfo.CreationDate
                Dim rc = PageRectangle
                For Each ops In m_Pages
                    Dim p = d.AddPage()
                    p.Width = XUnit.FromPoint(rc.Width) : p.Height = XUnit.FromPoint(rc.Height)
                    Using g = XGraphics.FromPdfPage(p)
                        For Each op In ops : op(g) : Next
                    End Using
                Next
                If Security.UserPassword <> "" Then d.SecuritySettings.UserPassword = Security.UserPassword
                d.Save(fileName)
            End Using
        End Sub
    End Class

    ''' <summary>Finds TrueType files for PDFsharp: DejaVu (Debian) or the Windows fonts, by sans, serif or mono family.</summary>
    Friend Class FileFontResolver
        Implements IFontResolver
        Private Shared ReadOnly Dirs As String() = {"/usr/share/fonts/truetype/dejavu", "/usr/share/fonts/dejavu", "/usr/share/fonts/TTF",
                                                    Path.Combine(If(Environment.GetEnvironmentVariable("WINDIR"), "C:\Windows"), "Fonts")}
        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim n = familyName.ToLowerInvariant
            Dim kind = If(n.Contains("courier") OrElse n.Contains("mono") OrElse n.Contains("consol"), "Mono",
                          If(Not n.Contains("sans") AndAlso (n.Contains("times") OrElse n.Contains("serif") OrElse n.Contains("georgia") OrElse n.Contains("cambria") OrElse n.Contains("garamond")), "Serif", "Sans"))
            Return New FontResolverInfo(kind & If(bold, "B", "") & If(italic, "I", ""))
        End Function
        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Dim kind = faceName.TrimEnd("B"c, "I"c), b = faceName.Substring(kind.Length).Contains("B"), it = faceName.Substring(kind.Length).Contains("I")
            Dim dv = If(kind = "Mono", "DejaVuSansMono", If(kind = "Serif", "DejaVuSerif", "DejaVuSans"))
            Dim sfx = If(b AndAlso it, If(kind = "Serif", "-BoldItalic", "-BoldOblique"), If(b, "-Bold", If(it, If(kind = "Serif", "-Italic", "-Oblique"), "")))
            Dim win = If(kind = "Mono", "cour", If(kind = "Serif", "times", "arial")) & If(b AndAlso it, "bi", If(b, "bd", If(it, "i", "")))
            For Each name In {dv & sfx & ".ttf", dv & ".ttf", win & ".ttf", "DejaVuSans.ttf", "arial.ttf"}
                For Each d In Dirs
                    Dim p = Path.Combine(d, name)
                    If File.Exists(p) Then Return File.ReadAllBytes(p)
                Next
            Next
            For Each f In Directory.GetFiles("/usr/share/fonts", "*.ttf", SearchOption.AllDirectories)
                Return File.ReadAllBytes(f)
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>A small reader of RTF: plain text with bold, italic, underline, size, colour and font of each piece.</summary>
    Friend Class RtfText
        Friend Class Run
            Public Text As New StringBuilder
            Public Bold, Italic, Underline As Boolean
            Public Size As Single
            Public Color As Color
            Public FontName As String
            Public Function Same(o As Run) As Boolean
                Return Bold = o.Bold AndAlso Italic = o.Italic AndAlso Underline = o.Underline AndAlso Size = o.Size AndAlso Color = o.Color AndAlso FontName = o.FontName
            End Function
        End Class
        Friend Class Token
            Public Text As String, Start As Integer, Style As Run
            Public ReadOnly Property Color As Color
                Get
                    Return Style.Color
                End Get
            End Property
        End Class
        Private Class State
            Public Bold, Italic, Underline As Boolean, Size As Single, ColorIx, FontIx As Integer, Dest As String = "", Skip As Boolean
            Public Function Copy() As State
                Return DirectCast(MemberwiseClone(), State)
            End Function
        End Class
        Friend Shared Function XFontOf(t As Token) As XFont
            Dim st = If(t.Style.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(t.Style.Italic, XFontStyleEx.Italic, XFontStyleEx.Regular) Or If(t.Style.Underline, XFontStyleEx.Underline, XFontStyleEx.Regular)
            Return New XFont(t.Style.FontName, Math.Max(1, t.Style.Size), st)
        End Function
        ''' <summary>Words, spaces, tabs and line breaks, each with its start in the plain text.</summary>
        Friend Shared Function Tokens(runs As List(Of Run)) As List(Of Token)
            Dim res As New List(Of Token), pos = 0
            For Each r In runs
                Dim s = r.Text.ToString, i = 0
                While i < s.Length
                    Dim j = i
                    If s(i) = vbLf OrElse s(i) = vbTab Then
                        j = i + 1
                    Else
                        While j < s.Length AndAlso s(j) <> " "c AndAlso s(j) <> vbLf AndAlso s(j) <> vbTab : j += 1 : End While
                        While j < s.Length AndAlso s(j) = " "c : j += 1 : End While
                    End If
                    res.Add(New Token With {.Text = s.Substring(i, j - i), .Start = pos + i, .Style = r})
                    i = j
                End While
                pos += s.Length
            Next
            Return res
        End Function
        Friend Shared Function Parse(rtf As String, font As Font, color As Color) As List(Of Run)
            Dim runs As New List(Of Run)
            If Not rtf.TrimStart.StartsWith("{\rtf") Then
                Dim r As New Run With {.Size = font.SizeInPoints, .Color = color, .FontName = font.Name, .Bold = font.Bold, .Italic = font.Italic}
                r.Text.Append(rtf.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(ChrW(12), vbLf))
                runs.Add(r) : Return runs
            End If
            Dim fonts As New Dictionary(Of Integer, String), colors As New List(Of Color) From {color}
            Dim st As New State With {.Size = font.SizeInPoints}, stack As New Stack(Of State)
            Dim fontName As New StringBuilder, curFont = 0, rgb = {0, 0, 0}, ucSkip = 0
            Dim emit = Sub(s As String)
                           If st.Skip Then Return
                           If st.Dest = "fonttbl" Then fontName.Append(s) : Return
                           If st.Dest <> "" Then Return
                           Dim r As New Run With {.Bold = st.Bold, .Italic = st.Italic, .Underline = st.Underline, .Size = st.Size,
                               .Color = If(st.ColorIx > 0 AndAlso st.ColorIx < colors.Count, colors(st.ColorIx), color),
                               .FontName = If(fonts.ContainsKey(st.FontIx), fonts(st.FontIx), font.Name)}
                           If runs.Count > 0 AndAlso runs(runs.Count - 1).Same(r) Then runs(runs.Count - 1).Text.Append(s) Else r.Text.Append(s) : runs.Add(r)
                       End Sub
            Dim i = 0
            While i < rtf.Length
                Dim c = rtf(i)
                If c = "{"c Then
                    stack.Push(st.Copy) : i += 1
                ElseIf c = "}"c Then
                    If st.Dest = "fonttbl" AndAlso fontName.Length > 0 Then fonts(curFont) = fontName.ToString.TrimEnd(";"c).Trim : fontName.Clear()
                    If stack.Count > 0 Then st = stack.Pop
                    i += 1
                ElseIf c = "\"c AndAlso i + 1 < rtf.Length Then
                    Dim n = rtf(i + 1)
                    If n = "\"c OrElse n = "{"c OrElse n = "}"c Then
                        emit(n) : i += 2
                    ElseIf n = "'"c Then
                        If ucSkip > 0 Then
                            ucSkip -= 1
                        Else
                            emit(Encoding.GetEncoding(1252).GetString({Convert.ToByte(rtf.Substring(i + 2, 2), 16)}))
                        End If
                        i += 4
                    ElseIf n = "*"c Then
                        st.Skip = True : i += 2
                    ElseIf Char.IsLetter(n) Then
                        Dim j = i + 1
                        While j < rtf.Length AndAlso Char.IsLetter(rtf(j)) : j += 1 : End While
                        Dim word = rtf.Substring(i + 1, j - i - 1), k = j
                        If k < rtf.Length AndAlso (rtf(k) = "-"c OrElse Char.IsDigit(rtf(k))) Then
                            k += 1
                            While k < rtf.Length AndAlso Char.IsDigit(rtf(k)) : k += 1 : End While
                        End If
                        Dim hasNum = k > j, num = If(hasNum, Integer.Parse(rtf.Substring(j, k - j)), 1)
                        If k < rtf.Length AndAlso rtf(k) = " "c Then k += 1
                        i = k
                        Select Case word
                            Case "par", "line", "page", "sect" : emit(vbLf)
                            Case "tab" : emit(vbTab)
                            Case "b" : st.Bold = num <> 0
                            Case "i" : st.Italic = num <> 0
                            Case "ul" : st.Underline = num <> 0
                            Case "ulnone" : st.Underline = False
                            Case "fs" : st.Size = num / 2.0F
                            Case "cf" : st.ColorIx = num
                            Case "f" : If st.Dest = "fonttbl" Then curFont = num : fontName.Clear() Else st.FontIx = num
                            Case "plain" : st.Bold = False : st.Italic = False : st.Underline = False : st.Size = font.SizeInPoints
                            Case "red" : rgb(0) = num
                            Case "green" : rgb(1) = num
                            Case "blue" : rgb(2) = num
                            Case "u" : emit(ChrW(If(num < 0, num + 65536, num))) : ucSkip = 1
                            Case "fonttbl", "colortbl" : st.Dest = word
                            Case "stylesheet", "info", "pict", "object", "header", "footer", "listtable", "listoverridetable", "generator", "themedata", "datastore", "latentstyles", "rsidtbl", "xmlnstbl", "mmathPr", "colorschememapping", "fldinst"
                                st.Skip = True
                        End Select
                    Else
                        i += 2
                    End If
                Else
                    If c = ";"c AndAlso st.Dest = "colortbl" Then
                        If i > 0 AndAlso rtf.Substring(0, i).TrimEnd.EndsWith("colortbl") Then
                            ' the first (empty) entry stands for the default colour
                        Else
                            colors.Add(Color.FromArgb(rgb(0), rgb(1), rgb(2)))
                        End If
                        rgb = {0, 0, 0}
                    ElseIf c = ";"c AndAlso st.Dest = "fonttbl" Then
                        fonts(curFont) = fontName.ToString.Trim : fontName.Clear()
                    ElseIf c <> vbCr AndAlso c <> vbLf Then
                        If ucSkip > 0 Then ucSkip -= 1 Else emit(If(c = ChrW(12), vbLf, CStr(c)))
                    End If
                    i += 1
                End If
            End While
            Return runs
        End Function
    End Class
End Namespace
