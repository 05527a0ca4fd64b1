' Stands in for ComponentOne's C1.Win.C1Chart.C1Chart control, written from the galdanex callers: a Control that keeps
' the chart model (Chart.vb) and draws it with GDI+ (XY, step, area, bubble, bar, pie, polar, radar, high-low, candle
' and histogram groups), saves it as an image or as XML text, and prints it through System.Drawing.Printing.
Namespace C1.Win.C1Chart
    Partial Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize
        Public Property Header As New Title With {.Visible = False}
        Public Property Footer As New Title With {.Visible = False}
        Public Property Legend As New Legend
        Public Property ChartArea As New ChartArea
        Public Property ChartGroups As New ChartGroups
        Public Property ChartLabels As New ChartLabels
        Public Property Style As New Style With {.BackColor = Color.White}
        Public Property ToolTip As New ChartToolTip
        Public Property Interaction As New Interaction
        Public Property UseAntiAliasedGraphics As Boolean = True
        Public Property PrintDocument As New PrintDocument
        Public Property PrintDialogUsage As Boolean
        Public Property BorderStyle As BorderStyle
        Private ReadOnly m_Tip As New ToolTip
        Private m_Points As New List(Of Tuple(Of PointF, ChartDataSeries, Integer))

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            Size = New Size(300, 200)
            AddHandler PrintDocument.PrintPage, AddressOf PrintPage
            ChartArea.AxisX.AutoLimits = Function() AutoScale().Take(2).ToArray
            ChartArea.AxisY.AutoLimits = Function() AutoScale().Skip(2).ToArray
            ChartArea.AxisY2.AutoLimits = Function() {ChartArea.AxisY.Min, ChartArea.AxisY.Max}
            AddHandler Application.Idle, AddressOf RedrawIfEdited
        End Sub
        Private m_Drawn As Integer = -1, m_DrawnSettings As String
        Private ReadOnly m_Compared As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew
        ''' <summary>Redraws once the chart's data or settings have changed since it was last drawn, as the chart redraws on its own.
        ''' The settings, a few milliseconds to read, are compared four times a second at most.</summary>
        Private Sub RedrawIfEdited(sender As Object, e As EventArgs)
            If Not IsHandleCreated OrElse Not Visible Then Return
            If m_Drawn <> ChartDataArray.Edits Then Invalidate() : Return
            If m_Compared.ElapsedMilliseconds < 250 Then Return
            m_Compared.Restart()
            If m_DrawnSettings <> Settings() Then Invalidate()
        End Sub
        ''' <summary>The settings as SaveChartToString writes them, without the data.</summary>
        Private Function Settings() As String
            Return Ser("C1Chart", Me, GetType(C1Chart), False).ToString
        End Function
        Protected Overrides Sub Dispose(disposing As Boolean)
            RemoveHandler Application.Idle, AddressOf RedrawIfEdited
            MyBase.Dispose(disposing)
        End Sub
        ''' <summary>The designer's saved settings: taken when they are in the form SaveChartToString writes.</summary>
        Public Property PropBag As String
            Get
                Return SaveChartToString()
            End Get
            Set(v As String)
                If String.IsNullOrEmpty(v) Then Return
                Try
                    LoadChartFromString(v)
                Catch
                End Try
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            m_Drawn = ChartDataArray.Edits : m_DrawnSettings = Settings()
            DrawChart(e.Graphics, ClientRectangle)
            If BorderStyle = BorderStyle.Fixed3D Then ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle)
            If BorderStyle = BorderStyle.FixedSingle Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Black, ButtonBorderStyle.Solid)
        End Sub

        ''' <summary>The chart as a bitmap of its current size.</summary>
        Public Function GetImage() As Image
            Return GetImage(ImageFormat.Png, ClientSize)
        End Function
        Public Function GetImage(fmt As ImageFormat, sz As Size) As Image
            Dim bmp As New Bitmap(Math.Max(sz.Width, 50), Math.Max(sz.Height, 50))
            Using g = Graphics.FromImage(bmp)
                DrawChart(g, New Rectangle(Point.Empty, bmp.Size))
            End Using
            Return bmp
        End Function
        ''' <summary>Saves the chart drawing; Emf and Wmf, which need Windows, are written as PNG.</summary>
        Public Sub SaveImage(fileName As String, fmt As ImageFormat)
            SaveImage(fileName, fmt, ClientSize)
        End Sub
        ''' <summary>Written through a managed file stream, whose paths MONO_IOMAP maps ("folder\name"), unlike GDI+'s own file call.</summary>
        Public Sub SaveImage(fileName As String, fmt As ImageFormat, sz As Size)
            Using img = GetImage(fmt, sz), file As New IO.FileStream(fileName, IO.FileMode.Create)
                img.Save(file, If(fmt.Equals(ImageFormat.Emf) OrElse fmt.Equals(ImageFormat.Wmf), ImageFormat.Png, fmt))
            End Using
        End Sub
        Public Sub SaveImage(stream As IO.Stream, fmt As ImageFormat)
            Using img = GetImage(fmt, ClientSize)
                img.Save(stream, If(fmt.Equals(ImageFormat.Emf) OrElse fmt.Equals(ImageFormat.Wmf), ImageFormat.Png, fmt))
            End Using
        End Sub

        ''' <summary>Prints the chart on one page, scaled into the margins, keeping its proportions.</summary>
        Public Sub PrintChart()
            PrintDocument.DocumentName = If(Header.Text <> "", Header.Text, Name)
            If PrintDialogUsage Then
                Using d As New PrintDialog With {.Document = PrintDocument, .UseEXDialog = True}
                    If d.ShowDialog <> DialogResult.OK Then Return
                End Using
            End If
            PrintDocument.Print()
        End Sub
        ''' <summary>Shows the page setup dialog for the chart's print document.</summary>
        Public Sub PageSetup()
            Using d As New PageSetupDialog With {.Document = PrintDocument}
                d.ShowDialog()
            End Using
        End Sub
        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim m = e.MarginBounds
            Dim sz = If(ClientSize.Width > 0 AndAlso ClientSize.Height > 0, ClientSize, New Size(600, 400))
            Dim z = Math.Min(m.Width / sz.Width, m.Height / sz.Height)
            Dim rc As New Rectangle(m.Left, m.Top, CInt(sz.Width * z), CInt(sz.Height * z))
            If PrintDocument.PrintController.IsPreview Then
                DrawChart(e.Graphics, rc)
            Else
                ' On a printer Mono places text in points but lines in hundredths of an inch: the chart goes as a picture.
                Using img = GetImage(ImageFormat.Png, sz) : e.Graphics.DrawImage(img, rc) : End Using
            End If
            e.HasMorePages = False
        End Sub

        ' ---------- Saving and loading the settings and data as XML (reflection over the model) ----------
        Public Function SaveChartToString() As String
            Return Ser("C1Chart", Me, GetType(C1Chart)).ToString
        End Function
        Public Sub SaveChartToFile(fileName As String)
            IO.File.WriteAllText(fileName, SaveChartToString)
        End Sub
        Public Sub LoadChartFromString(s As String)
            Deser(XElement.Parse(s), Me, GetType(C1Chart))
            Invalidate()
        End Sub
        Public Sub LoadChartFromFile(fileName As String)
            LoadChartFromString(IO.File.ReadAllText(fileName))
        End Sub
        Private Shared Function ModelProps(t As Type) As IEnumerable(Of PropertyInfo)
            Dim own = If(t Is GetType(C1Chart), t.GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly), t.GetProperties(BindingFlags.Public Or BindingFlags.Instance))
            ' Auto* flags go last so that setting Min or Max on load does not clear them; PointData, made anew (an edit) at each read, is left out.
            Return own.Where(Function(p) p.CanRead AndAlso p.GetIndexParameters.Length = 0 AndAlso p.Name <> "PropBag" AndAlso p.Name <> "PrintDocument" AndAlso (p.CanWrite OrElse p.PropertyType IsNot GetType(ChartDataArray))).OrderBy(Function(p) If(p.Name.StartsWith("Auto"), 1, 0))
        End Function
        Private Shared Function IsModel(t As Type) As Boolean
            Return t.Namespace = GetType(C1Chart).Namespace AndAlso Not t.IsEnum
        End Function
        Private Shared Function ToText(v As Object) As String
            If v Is Nothing Then Return Nothing
            If TypeOf v Is Color Then Return CType(v, Color).ToArgb.ToString
            If TypeOf v Is Font Then Dim f = CType(v, Font) : Return String.Format(CultureInfo.InvariantCulture, "{0};{1};{2}", f.Name, f.Size, CInt(f.Style))
            If TypeOf v Is Date Then Return "D" & CDate(v).ToBinary
            Return TypeDescriptor.GetConverter(v.GetType).ConvertToInvariantString(v)
        End Function
        Private Shared Function FromText(s As String, t As Type) As Object
            If t Is GetType(Color) Then Return Color.FromArgb(CInt(s))
            If t Is GetType(Font) Then Dim a = s.Split(";"c) : Return New Font(a(0), Single.Parse(a(1), CultureInfo.InvariantCulture), CType(CInt(a(2)), FontStyle))
            If t Is GetType(Date) Then Return Date.FromBinary(Long.Parse(s.Substring(1)))
            Return TypeDescriptor.GetConverter(t).ConvertFromInvariantString(s)
        End Function
        Private Shared Function Ser(name As String, o As Object, t As Type, Optional data As Boolean = True) As XElement
            Dim x As New XElement(name)
            If TypeOf o Is ChartDataArray AndAlso data Then
                For Each v In CType(o, ChartDataArray)
                    x.Add(If(v Is Nothing, New XElement("N"), New XElement("V", New XAttribute("t", v.GetType.FullName), ToText(v))))
                Next
                Return x
            End If
            If TypeOf o Is IList Then
                For Each it In CType(o, IList) : x.Add(Ser("Item", it, it.GetType, data)) : Next
            End If
            For Each p In ModelProps(t)
                If p.DeclaringType.Namespace <> GetType(C1Chart).Namespace AndAlso t IsNot GetType(C1Chart) Then Continue For
                Dim v = p.GetValue(o)
                If v Is Nothing Then Continue For
                If IsModel(p.PropertyType) Then
                    If p.CanWrite OrElse Not TypeOf v Is ChartDataArray Then x.Add(Ser(p.Name, v, p.PropertyType, data))
                ElseIf p.CanWrite AndAlso (p.PropertyType.IsValueType OrElse p.PropertyType Is GetType(String) OrElse p.PropertyType Is GetType(Font)) Then
                    x.Add(New XElement(p.Name, ToText(v)))
                End If
            Next
            Return x
        End Function
        Private Shared Sub Deser(x As XElement, o As Object, t As Type)
            If TypeOf o Is ChartDataArray Then
                CType(o, ChartDataArray).CopyDataIn(x.Elements.Select(Function(e) If(e.Name = "N", Nothing, FromText(e.Value, Type.GetType(e.@t)))).ToArray)
                Return
            End If
            If TypeOf o Is IList Then
                Dim l = CType(o, IList)
                l.Clear()
                Dim it = t.BaseType.GetGenericArguments()(0)
                For Each e In x.Elements("Item")
                    Dim n = Activator.CreateInstance(it) : Deser(e, n, it) : l.Add(n)
                Next
            End If
            For Each p In ModelProps(t)
                Dim e = x.Element(p.Name)
                If e Is Nothing Then Continue For
                If IsModel(p.PropertyType) Then
                    Dim v = p.GetValue(o)
                    If v Is Nothing AndAlso p.CanWrite Then v = Activator.CreateInstance(p.PropertyType) : p.SetValue(o, v)
                    If v IsNot Nothing Then Deser(e, v, p.PropertyType)
                ElseIf p.CanWrite Then
                    Try
                        p.SetValue(o, FromText(e.Value, p.PropertyType))
                    Catch
                    End Try
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class
End Namespace
