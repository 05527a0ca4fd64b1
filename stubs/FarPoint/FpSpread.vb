' Stands in for the FarPoint spreadsheet library: FpSpread, the spreadsheet control. It draws the active
' sheet's headers, cells and sheet tabs itself, and takes selection, typing and clipboard keys.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Class TabStrip
        Public Property Editable As Boolean
    End Class

    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Names As String
        Sub New(names As String)
            Me.Names = names
        End Sub
    End Class

    Public Class DefaultScrollBarRenderer
    End Class

    Public Class SpreadScrollBar
        Public Property Name As String
        Public Property TabIndex As Integer
        Public Property Renderer As Object
        Public Property Buttons As FpScrollBarButtonCollection
    End Class
    Public Class SpreadHScrollBar
        Inherits SpreadScrollBar
    End Class
    Public Class SpreadVScrollBar
        Inherits SpreadScrollBar
    End Class

    Public Class DefaultFocusIndicatorRenderer
        Public Property Thickness As Integer = 1
        Sub New()
        End Sub
        Sub New(thickness As Integer)
            Me.Thickness = thickness
        End Sub
    End Class
    Public Class EnhancedFocusIndicatorRenderer
        Inherits DefaultFocusIndicatorRenderer
        Sub New()
        End Sub
        Sub New(thickness As Integer)
            MyBase.New(thickness)
        End Sub
    End Class

    Public Class DefaultSpreadSkins
        Public Shared ReadOnly Property Classic As Object = New Object
        Public Shared ReadOnly Property [Default] As Object = New Object
    End Class

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mSheets As SheetViewCollection
        Private mActive As Integer = -1
        ''' <summary>
        ''' The control scrolls and lays itself out with these two private Windows Forms scroll
        ''' bars. The HorizontalScrollBar and VerticalScrollBar objects below are separate plain
        ''' holders, so their Renderer and Buttons settings never reach the screen. In the library
        ''' those objects configure the scroll bars that are actually shown.
        ''' </summary>
        Private ReadOnly vs As New VScrollBar, hs As New HScrollBar
        Private ReadOnly editor As New TextBox With {.Visible = False, .BorderStyle = BorderStyle.None}
        Private ReadOnly combo As New ComboBox With {.Visible = False, .DropDownStyle = ComboBoxStyle.DropDownList}
        Private editRow, editCol As Integer
        Private editing As Boolean
        Private ReadOnly top As New Dictionary(Of SheetView, Point)
        Private Const TabH As Integer = 20
        Public ReadOnly Property UndoManager As New UndoManager

        Sub New()
            mSheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.Selectable Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            Controls.Add(vs) : Controls.Add(hs) : Controls.Add(editor) : Controls.Add(combo)
            AddHandler vs.Scroll, Sub() SetTop(New Point(TopLeft.X, vs.Value))
            AddHandler hs.Scroll, Sub() SetTop(New Point(hs.Value, TopLeft.Y))
            AddHandler editor.KeyDown, AddressOf Editor_KeyDown
            AddHandler editor.LostFocus, Sub() If editing AndAlso Not combo.Focused Then EndEdit(True)
            AddHandler combo.SelectionChangeCommitted, Sub() EndEdit(True)
            AddHandler combo.KeyDown, AddressOf Editor_KeyDown
            Size = New Size(300, 200)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- plain settings ----
        Public Property AllowDragDrop As Boolean
        ''' <summary>
        ''' This control has no drag-drop, drag-fill or column, row or sheet moving in its mouse
        ''' handling, and its wheel never zooms. So AllowDragDrop, AllowDragFill, AllowColumnMove,
        ''' AllowRowMove, AllowSheetMove and AllowUserZoom change nothing it does here. In the
        ''' library each of them enables the matching user action.
        ''' </summary>
        Public Property AllowDragFill As Boolean
        Public Property AllowSheetMove As Boolean
        Public Property AllowUserFormulas As Boolean
        Public Property AllowColumnMove As Boolean
        Public Property AllowRowMove As Boolean
        Public Property AllowCellOverflow As Boolean
        Public Property AllowUserZoom As Boolean = True
        Public Property AllowEditOverflow As Boolean
        Public Property AutoClipboard As Boolean = True
        Public Property ButtonDrawMode As ButtonDrawModes
        Public Property EditModeReplace As Boolean
        Public Property EditModePermanent As Boolean
        Public Property MoveActiveOnFocus As Boolean = True
        Public Property RetainSelectionBlock As Boolean = True
        Public Property ScrollBarTrackPolicy As ScrollBarTrackPolicy
        Public Property ScrollTipPolicy As ScrollTipPolicy
        Public Property TabStripPolicy As TabStripPolicy = TabStripPolicy.AsNeeded
        Public Property TabStripPlacement As TabStripPlacement
        Public Property TabStripRatio As Double = 0.5
        Public Property TabStrip As New TabStrip
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Public Property HorizontalScrollBar As New SpreadHScrollBar
        Public Property VerticalScrollBar As New SpreadVScrollBar
        ''' <summary>
        ''' Nothing here reads FocusRenderer: OnPaint always outlines the active cell with a 2-pixel
        ''' black rectangle. The library draws its focus indicator with the renderer set here.
        ''' </summary>
        Public Property FocusRenderer As DefaultFocusIndicatorRenderer
        ''' <summary>
        ''' OnPaint draws no border at all, whatever this is set to. The library draws the control's
        ''' frame in the chosen style.
        ''' </summary>
        Public Property BorderStyle As BorderStyle = BorderStyle.Fixed3D
        Public Property VisualStyles As FarPoint.Win.VisualStyles
        Public Property SelectionBlockOptions As SelectionBlockOptions = SelectionBlockOptions.Cells Or SelectionBlockOptions.Rows Or SelectionBlockOptions.Columns Or SelectionBlockOptions.Sheet
        Public Property ClipboardOptions As ClipboardOptions
        Public Property ScrollBarMaxAlign As Boolean
        Public Property ScrollBarShowMax As Boolean
        ''' <summary>
        ''' Skin is only stored and never applied, and the DefaultSpreadSkins values are plain
        ''' objects. In the library, setting a skin restyles the sheets.
        ''' </summary>
        Public Property Skin As Object
        Public Property AutoCalculation As Boolean = True
        Public Property SearchDialog As SearchDialog

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return mSheets
            End Get
        End Property
        Public Property ActiveSheetIndex As Integer
            Get
                Return mActive
            End Get
            Set(v As Integer)
                If v < 0 OrElse v >= mSheets.Count OrElse v = mActive Then Return
                EndEdit(True)
                mActive = v
                UpdateScroll() : Invalidate()
                RaiseEvent ActiveSheetChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property ActiveSheet As SheetView
            Get
                Return If(mActive >= 0 AndAlso mActive < mSheets.Count, mSheets(mActive), Nothing)
            End Get
            Set(v As SheetView)
                ActiveSheetIndex = mSheets.IndexOf(v)
            End Set
        End Property

        ' ---- events ----
        Public Event ActiveSheetChanged As EventHandler
        Public Event Advance As EventHandler(Of AdvanceEventArgs)
        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event Change As EventHandler(Of ChangeEventArgs)
        Public Event ClipboardPasting As EventHandler(Of ClipboardPastingEventArgs)
        Public Event ClipboardPasted As EventHandler(Of ClipboardPastedEventArgs)
        ''' <summary>
        ''' This class never raises ColumnDragMoveCompleted, RowDragMoveCompleted, RowHeightChanged,
        ''' DragDropBlock or DragFillBlock, because it has no column or row dragging, no row
        ''' resizing and no block drag or fill. The library raises each of them after the matching
        ''' user action.
        ''' </summary>
        Public Event ColumnDragMoveCompleted As EventHandler(Of DragMoveCompletedEventArgs)
        Public Event RowDragMoveCompleted As EventHandler(Of DragMoveCompletedEventArgs)
        Public Event ColumnWidthChanged As EventHandler(Of ColumnWidthChangedEventArgs)
        Public Event RowHeightChanged As EventHandler(Of RowHeightChangedEventArgs)
        Public Event DragDropBlock As EventHandler(Of DragDropBlockEventArgs)
        Public Event DragFillBlock As EventHandler(Of DragFillBlockEventArgs)
        Public Event EditError As EventHandler(Of EditErrorEventArgs)
        Public Event EnterCell As EventHandler(Of EnterCellEventArgs)
        Public Event LeaveCell As EventHandler(Of LeaveCellEventArgs)
        Public Event [Error] As EventHandler(Of ErrorEventArgs)
        Public Event PrintPreviewShowing As EventHandler(Of PrintPreviewShowingEventArgs)
        Public Event SelectionChanged As EventHandler(Of SelectionChangedEventArgs)
        Public Event SheetTabClick As EventHandler(Of SheetTabClickEventArgs)

        Friend Sub RaiseSelectionChanged(sheet As SheetView, r As CellRange)
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(sheet, r))
        End Sub
        Friend Sub RaisePasting(e As ClipboardPastingEventArgs)
            RaiseEvent ClipboardPasting(Me, e)
        End Sub
        Friend Sub RaisePasted(e As ClipboardPastedEventArgs)
            RaiseEvent ClipboardPasted(Me, e)
        End Sub
        Friend Sub RaisePreview(e As PrintPreviewShowingEventArgs)
            RaiseEvent PrintPreviewShowing(Me, e)
        End Sub
        Friend Sub SheetsChanged()
            If mSheets.Count = 0 Then
                mActive = -1
            ElseIf mActive < 0 Then
                mActive = 0
            ElseIf mActive >= mSheets.Count Then
                mActive = mSheets.Count - 1
                RaiseEvent ActiveSheetChanged(Me, EventArgs.Empty)
            End If
            UpdateScroll() : Invalidate()
        End Sub
        Friend Sub SheetChanged(sheet As SheetView)
            If sheet Is ActiveSheet Then scrollDirty = True : Invalidate()
        End Sub

        ' ---- the sheet's geometry ----
        Private Function TopLeft() As Point
            Dim sh = ActiveSheet
            If sh Is Nothing Then Return Point.Empty
            Dim p As Point
            top.TryGetValue(sh, p)
            Return p
        End Function
        Private Sub SetTop(p As Point)
            Dim sh = ActiveSheet
            If sh Is Nothing Then Return
            top(sh) = New Point(Math.Max(0, Math.Min(p.X, sh.ColumnCount - 1)), Math.Max(0, Math.Min(p.Y, sh.RowCount - 1)))
            Invalidate()
        End Sub
        Private Function Zoom() As Single
            Dim sh = ActiveSheet
            Return If(sh Is Nothing OrElse sh.ZoomFactor <= 0, 1.0F, sh.ZoomFactor)
        End Function
        ''' <summary>Visible title bands above the headers: the control's title, then the sheet's title and subtitle.</summary>
        Private Function Titles() As List(Of TitleInfo)
            Dim l As New List(Of TitleInfo)
            If TitleInfo.Visible Then l.Add(TitleInfo)
            Dim sh = ActiveSheet
            If sh IsNot Nothing AndAlso sh.TitleInfo.Visible Then l.Add(sh.TitleInfo)
            Return l
        End Function
        Private Function TitleHeight() As Integer
            Return Titles().Sum(Function(t) t.Height)
        End Function
        Private Function HeaderHeight() As Integer
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse Not sh.ColumnHeader.Visible Then Return 0
            Dim h = 0
            For r = 0 To sh.ColumnHeader.RowCount - 1
                Dim ri = sh.ColumnHeader.Store.PeekRow(r)
                If ri IsNot Nothing AndAlso Not ri.Visible Then Continue For
                h += RowH(sh.ColumnHeader.Store, r)
            Next
            Return h
        End Function
        Private Function FooterHeight() As Integer
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse Not sh.ColumnFooter.Visible Then Return 0
            Dim h = 0
            For r = 0 To sh.ColumnFooter.RowCount - 1 : h += RowH(sh.ColumnFooter.Store, r) : Next
            Return h
        End Function
        Private Function HeaderWidth() As Integer
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse Not sh.RowHeader.Visible Then Return 0
            Dim w = 0
            For c = 0 To sh.RowHeader.ColumnCount - 1
                w += ColW(sh.RowHeader.Store, c)
            Next
            Return w
        End Function
        Private Function RowH(st As CellStore, r As Integer) As Integer
            Dim ri = st.PeekRow(r)
            If ri IsNot Nothing AndAlso Not ri.Visible Then Return 0
            Dim h = If(ri Is Nothing OrElse ri.Size < 0, st.DefaultRow.Size, ri.Size)
            Return CInt(h * Zoom())
        End Function
        Private Function ColW(st As CellStore, c As Integer) As Integer
            Dim ci = st.PeekCol(c)
            If ci IsNot Nothing AndAlso Not ci.Visible Then Return 0
            Dim w = If(ci Is Nothing OrElse ci.Size < 0, st.DefaultCol.Size, ci.Size)
            Return CInt(w * Zoom())
        End Function
        Private Function ShowTabs() As Boolean
            Return TabStripPolicy = TabStripPolicy.Always OrElse (TabStripPolicy = TabStripPolicy.AsNeeded AndAlso mSheets.Count > 1)
        End Function
        Private Function DataRect() As Rectangle
            Dim x = HeaderWidth(), y = TitleHeight() + HeaderHeight()
            Dim w = ClientSize.Width - x - If(vs.Visible, vs.Width, 0)
            Dim h = ClientSize.Height - y - If(hs.Visible OrElse ShowTabs(), hs.Height, 0) - FooterHeight()
            Return New Rectangle(x, y, Math.Max(0, w), Math.Max(0, h))
        End Function
        Private Sub UpdateScroll()
            Dim sh = ActiveSheet
            If sh Is Nothing Then vs.Visible = False : hs.Visible = False : Return
            Dim tl = TopLeft()
            vs.Visible = VerticalScrollBarPolicy <> ScrollBarPolicy.Never AndAlso sh.RowCount > 0
            hs.Visible = HorizontalScrollBarPolicy <> ScrollBarPolicy.Never AndAlso sh.ColumnCount > 0
            vs.Minimum = 0 : vs.Maximum = Math.Max(0, sh.RowCount - 1) : vs.LargeChange = 10 : vs.Value = Math.Min(tl.Y, vs.Maximum)
            hs.Minimum = 0 : hs.Maximum = Math.Max(0, sh.ColumnCount - 1) : hs.LargeChange = 3 : hs.Value = Math.Min(tl.X, hs.Maximum)
            Dim tabW = If(ShowTabs(), CInt(ClientSize.Width * TabStripRatio), 0)
            vs.SetBounds(ClientSize.Width - vs.Width, 0, vs.Width, ClientSize.Height - hs.Height)
            hs.SetBounds(tabW, ClientSize.Height - hs.Height, ClientSize.Width - tabW - If(vs.Visible, vs.Width, 0), hs.Height)
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e) : UpdateScroll()
        End Sub

        ''' <summary>Left edges of visible columns from the first scrolled one, within the data area.</summary>
        Private Function VisibleCols(sh As SheetView, rc As Rectangle) As List(Of Tuple(Of Integer, Integer, Integer))
            Dim l As New List(Of Tuple(Of Integer, Integer, Integer))
            Dim x = rc.Left
            For c = TopLeft().X To sh.ColumnCount - 1
                Dim w = ColW(sh.Data, c)
                If w <= 0 Then Continue For
                l.Add(Tuple.Create(c, x, w)) : x += w
                If x > rc.Right Then Exit For
            Next
            Return l
        End Function
        Private Function VisibleRows(sh As SheetView, rc As Rectangle) As List(Of Tuple(Of Integer, Integer, Integer))
            Dim l As New List(Of Tuple(Of Integer, Integer, Integer))
            Dim y = rc.Top
            For r = TopLeft().Y To sh.RowCount - 1
                Dim h = RowH(sh.Data, r)
                If h <= 0 Then Continue For
                l.Add(Tuple.Create(r, y, h)) : y += h
                If y > rc.Bottom Then Exit For
            Next
            Return l
        End Function

        ' ---- painting ----
        Private scrollDirty As Boolean
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If scrollDirty Then scrollDirty = False : UpdateScroll()
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim sh = ActiveSheet
            If sh Is Nothing Then Return
            Dim rc = DataRect()
            Dim cols = VisibleCols(sh, rc), rows = VisibleRows(sh, rc)
            Dim fnt = If(sh.DefaultStyle.Font, Font)
            Dim hdrBack = SystemColors.Control
            Using gridPen As New Pen(sh.HorizontalGridLine.Color), hdrPen As New Pen(SystemColors.ControlDark), selBrush As New SolidBrush(Color.FromArgb(60, 51, 153, 255))
                ' cells
                g.SetClip(rc)
                ' merged cells: the anchor cell covers its span, covered cells are not drawn
                Dim covered As New HashSet(Of Long), spanRect As New Dictionary(Of Long, Rectangle)
                For Each rw In rows
                    For Each cl In cols
                        Dim d = sh.Data.GetCell(rw.Item1, cl.Item1, False)
                        If d Is Nothing OrElse (d.RowSpan <= 1 AndAlso d.ColumnSpan <= 1) OrElse covered.Contains(CLng(rw.Item1) << 20 Or cl.Item1) Then Continue For
                        Dim w = cols.Where(Function(x) x.Item1 >= cl.Item1 AndAlso x.Item1 < cl.Item1 + d.ColumnSpan).Sum(Function(x) x.Item3)
                        Dim h = rows.Where(Function(x) x.Item1 >= rw.Item1 AndAlso x.Item1 < rw.Item1 + d.RowSpan).Sum(Function(x) x.Item3)
                        spanRect(CLng(rw.Item1) << 20 Or cl.Item1) = New Rectangle(cl.Item2, rw.Item2, w, h)
                        For rr = rw.Item1 To rw.Item1 + d.RowSpan - 1
                            For cc = cl.Item1 To cl.Item1 + d.ColumnSpan - 1
                                If rr <> rw.Item1 OrElse cc <> cl.Item1 Then covered.Add(CLng(rr) << 20 Or cc)
                            Next
                        Next
                    Next
                Next
                For Each rw In rows
                    Dim alt = sh.AlternatingRows(rw.Item1 Mod Math.Max(1, sh.AlternatingRows.Count))
                    For Each cl In cols
                        Dim key = CLng(rw.Item1) << 20 Or cl.Item1
                        If covered.Contains(key) Then Continue For
                        Dim cell As New Rectangle(cl.Item2, rw.Item2, cl.Item3, rw.Item3)
                        If spanRect.ContainsKey(key) Then cell = spanRect(key)
                        Dim back = sh.Data.EffBack(rw.Item1, cl.Item1)
                        If back.IsEmpty Then back = If(alt.BackColor.IsEmpty, If(sh.DefaultStyle.BackColor.IsEmpty, BackColor, sh.DefaultStyle.BackColor), alt.BackColor)
                        Using b As New SolidBrush(back) : g.FillRectangle(b, cell) : End Using
                        DrawCellText(g, sh.Data, rw.Item1, cl.Item1, cell, fnt, sh.DefaultStyle.ForeColor)
                        If sh.IsSelected(rw.Item1, cl.Item1) AndAlso (rw.Item1 <> sh.ActiveRowIndex OrElse cl.Item1 <> sh.ActiveColumnIndex) Then g.FillRectangle(selBrush, cell)
                        If sh.HorizontalGridLine.Type <> GridLineType.None Then g.DrawLine(gridPen, cell.Left, cell.Bottom - 1, cell.Right, cell.Bottom - 1)
                        If sh.VerticalGridLine.Type <> GridLineType.None Then g.DrawLine(gridPen, cell.Right - 1, cell.Top, cell.Right - 1, cell.Bottom)
                        If Not String.IsNullOrEmpty(sh.Data.GetCell(rw.Item1, cl.Item1, False)?.Note) Then
                            g.FillPolygon(Brushes.Red, {New Point(cell.Right - 5, cell.Top), New Point(cell.Right, cell.Top), New Point(cell.Right, cell.Top + 5)})
                        End If
                        If rw.Item1 = sh.ActiveRowIndex AndAlso cl.Item1 = sh.ActiveColumnIndex Then
                            Using p As New Pen(Color.Black, 2) : g.DrawRectangle(p, cell.X + 1, cell.Y + 1, cell.Width - 2, cell.Height - 2) : End Using
                        End If
                    Next
                Next
                g.ResetClip()
                ' column headers
                If sh.ColumnHeader.Visible Then
                    Dim y = TitleHeight()
                    For hr = 0 To sh.ColumnHeader.RowCount - 1
                        Dim h = RowH(sh.ColumnHeader.Store, hr)
                        If h <= 0 Then Continue For
                        g.SetClip(New Rectangle(rc.Left, TitleHeight(), rc.Width, rc.Top - TitleHeight()))
                        For Each cl In cols
                            Dim cell As New Rectangle(cl.Item2, y, cl.Item3, h)
                            Using b As New SolidBrush(If(sh.ColumnHeader.DefaultStyle.BackColor.IsEmpty, hdrBack, sh.ColumnHeader.DefaultStyle.BackColor)) : g.FillRectangle(b, cell) : End Using
                            g.DrawRectangle(hdrPen, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                            TextRenderer.DrawText(g, sh.ColumnHeader.TextAt(hr, cl.Item1), If(sh.ColumnHeader.DefaultStyle.Font, fnt), cell, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                        Next
                        g.ResetClip()
                        y += h
                    Next
                End If
                ' column footer, under the data area
                If sh.ColumnFooter.Visible Then
                    Dim y = rc.Bottom
                    g.SetClip(New Rectangle(rc.Left, rc.Bottom, rc.Width, FooterHeight()))
                    For fr = 0 To sh.ColumnFooter.RowCount - 1
                        Dim h = RowH(sh.ColumnFooter.Store, fr)
                        For Each cl In cols
                            Dim cell As New Rectangle(cl.Item2, y, cl.Item3, h)
                            Using b As New SolidBrush(If(sh.ColumnFooter.DefaultStyle.BackColor.IsEmpty, hdrBack, sh.ColumnFooter.DefaultStyle.BackColor)) : g.FillRectangle(b, cell) : End Using
                            g.DrawRectangle(hdrPen, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                            DrawCellText(g, sh.ColumnFooter.Store, fr, cl.Item1, cell, If(sh.ColumnFooter.DefaultStyle.Font, fnt), Color.Empty)
                        Next
                        y += h
                    Next
                    g.ResetClip()
                End If
                ' row headers
                If sh.RowHeader.Visible Then
                    g.SetClip(New Rectangle(0, rc.Top, rc.Left, rc.Height))
                    For Each rw In rows
                        Dim x = 0
                        For hc = 0 To sh.RowHeader.ColumnCount - 1
                            Dim w = ColW(sh.RowHeader.Store, hc)
                            Dim cell As New Rectangle(x, rw.Item2, w, rw.Item3)
                            Using b As New SolidBrush(If(sh.RowHeader.DefaultStyle.BackColor.IsEmpty, hdrBack, sh.RowHeader.DefaultStyle.BackColor)) : g.FillRectangle(b, cell) : End Using
                            g.DrawRectangle(hdrPen, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                            TextRenderer.DrawText(g, sh.RowHeader.TextAt(rw.Item1, hc), If(sh.RowHeader.DefaultStyle.Font, fnt), cell, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                            x += w
                        Next
                    Next
                    g.ResetClip()
                End If
                DrawRangeGroups(g, sh, rc, rows, cols)
                Dim th = TitleHeight()
                If rc.Left > 0 AndAlso rc.Top > th Then
                    g.FillRectangle(SystemColors.Control.ToBrush(), 0, th, rc.Left, rc.Top - th)
                    g.DrawRectangle(hdrPen, 0, th, rc.Left - 1, rc.Top - th - 1)
                End If
                Dim ty = 0
                For Each t In Titles()
                    Dim r As New Rectangle(0, ty, ClientSize.Width - If(vs.Visible, vs.Width, 0), t.Height)
                    If Not t.BackColor.IsEmpty Then Using b As New SolidBrush(t.BackColor) : g.FillRectangle(b, r) : End Using
                    Dim fl = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or If(t.HorizontalAlignment = CellHorizontalAlignment.Left, TextFormatFlags.Left, If(t.HorizontalAlignment = CellHorizontalAlignment.Right, TextFormatFlags.Right, TextFormatFlags.HorizontalCenter))
                    TextRenderer.DrawText(g, t.Text, If(t.Font, Font), r, t.ForeColor, fl)
                    ty += t.Height
                Next
            End Using
            ' sheet tabs
            If ShowTabs() Then
                Dim x = 2, y = ClientSize.Height - hs.Height
                For i = 0 To mSheets.Count - 1
                    If Not mSheets(i).Visible Then Continue For
                    Dim w = TextRenderer.MeasureText(mSheets(i).SheetName, Font).Width + 12
                    Dim r As New Rectangle(x, y, w, hs.Height - 1)
                    g.FillRectangle(If(i = mActive, Brushes.White, SystemColors.Control.ToBrush()), r)
                    g.DrawRectangle(Pens.Gray, r)
                    TextRenderer.DrawText(g, mSheets(i).SheetName, Font, r, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    x += w
                Next
            End If
        End Sub
        Private Sub DrawCellText(g As Graphics, st As CellStore, r As Integer, c As Integer, rect As Rectangle, fnt As Font, defFore As Color)
            Dim ct = st.EffCellType(r, c)
            Dim fore = st.EffFore(r, c)
            If fore.IsEmpty Then fore = If(defFore.IsEmpty, ForeColor, defFore)
            Dim f = If(st.EffFont(r, c), fnt)
            If TypeOf ct Is CheckBoxCellType Then
                Dim sz = Math.Min(13, rect.Height - 2)
                ControlPaint.DrawCheckBox(g, rect.X + (rect.Width - sz) \ 2, rect.Y + (rect.Height - sz) \ 2, sz, sz, If(CheckBoxCellType.AsBool(st.GetValue(r, c)), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                Return
            End If
            Dim t = st.GetText(r, c)
            If t = "" Then Return
            Dim fl = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine
            Select Case st.EffHAlign(r, c)
                Case CellHorizontalAlignment.Center : fl = fl Or TextFormatFlags.HorizontalCenter
                Case CellHorizontalAlignment.Right : fl = fl Or TextFormatFlags.Right
                Case CellHorizontalAlignment.General
                    Dim v = st.GetValue(r, c)
                    If TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal OrElse TypeOf v Is Date Then fl = fl Or TextFormatFlags.Right
            End Select
            Dim box = Rectangle.Inflate(rect, -2, 0)
            If TextRenderer.MeasureText(g, t, f, rect.Size, fl).Width > box.Width Then
                ' Text wider than its cell starts at the left (its sign and leading digits stay) and ends in "…".
                Dim ew = TextRenderer.MeasureText(g, "…", f, rect.Size, fl).Width
                fl = fl And Not (TextFormatFlags.Right Or TextFormatFlags.HorizontalCenter)
                TextRenderer.DrawText(g, "…", f, New Rectangle(box.Right - ew, box.Y, ew, box.Height), fore, fl)
                box.Width -= ew
            End If
            TextRenderer.DrawText(g, t, f, box, fore, fl)
        End Sub

        ' ---- hit testing and mouse ----
        Private Enum Area : None : Cell : ColHeader : RowHeader : Corner : Tabs : End Enum
        ''' <summary>Range groups in the headers: a line along the group's rows (columns), ending in a box on
        ''' the header just past the group, "-" while open and "+" when collapsed; one level deeper is 10 pixels in.</summary>
        Private Sub DrawRangeGroups(g As Graphics, sh As SheetView, rc As Rectangle, rows As List(Of Tuple(Of Integer, Integer, Integer)), cols As List(Of Tuple(Of Integer, Integer, Integer)))
            For Each isRow In {True, False}
                If Not If(isRow, sh.RowHeader.Visible, sh.ColumnHeader.Visible) Then Continue For
                Dim lines = If(isRow, rows, cols)
                g.SetClip(If(isRow, New Rectangle(0, rc.Top, rc.Left, rc.Height), New Rectangle(rc.Left, TitleHeight(), rc.Width, rc.Top - TitleHeight())))
                For Each grp In sh.RangeGroups(isRow)
                    Dim off = 6 + 10 * (sh.RangeGroupLevel(grp, isRow) - 1), box = RangeGroupBox(sh, grp, isRow, lines)
                    Dim first = lines.FirstOrDefault(Function(x) x.Item1 >= grp.Start AndAlso x.Item1 <= grp.End)
                    If first IsNot Nothing Then
                        Dim a = first.Item2, b = If(box.IsEmpty, If(isRow, rc.Bottom, rc.Right), If(isRow, box.Top, box.Left))
                        If isRow Then g.DrawLines(Pens.Black, {New Point(off + 4, a + 2), New Point(off, a + 2), New Point(off, b)}) Else g.DrawLines(Pens.Black, {New Point(a + 2, TitleHeight() + off + 4), New Point(a + 2, TitleHeight() + off), New Point(b, TitleHeight() + off)})
                    End If
                    If box.IsEmpty Then Continue For
                    g.FillRectangle(Brushes.White, box) : g.DrawRectangle(Pens.Black, box)
                    g.DrawLine(Pens.Black, box.Left + 2, box.Top + 4, box.Right - 2, box.Top + 4)
                    If grp.Collapsed Then g.DrawLine(Pens.Black, box.Left + 4, box.Top + 2, box.Left + 4, box.Bottom - 2)
                Next
                g.ResetClip()
            Next
        End Sub
        ''' <summary>The box of a range group, on the visible header just past it; empty when that header is not shown.</summary>
        Private Function RangeGroupBox(sh As SheetView, grp As RangeGroupInfo, isRow As Boolean, lines As List(Of Tuple(Of Integer, Integer, Integer))) As Rectangle
            Dim off = 2 + 10 * (sh.RangeGroupLevel(grp, isRow) - 1)
            Dim past = lines.FirstOrDefault(Function(x) x.Item1 = grp.End + 1)
            If past Is Nothing Then Return Rectangle.Empty
            Return If(isRow, New Rectangle(off, past.Item2 + (past.Item3 - 8) \ 2, 8, 8), New Rectangle(past.Item2 + 2, TitleHeight() + off, 8, 8))
        End Function
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer) As Area
            row = -1 : col = -1
            Dim sh = ActiveSheet
            If sh Is Nothing Then Return Area.None
            If ShowTabs() AndAlso pt.Y >= ClientSize.Height - hs.Height AndAlso pt.X < hs.Left Then
                Dim x = 2
                For i = 0 To mSheets.Count - 1
                    If Not mSheets(i).Visible Then Continue For
                    Dim w = TextRenderer.MeasureText(mSheets(i).SheetName, Font).Width + 12
                    If pt.X >= x AndAlso pt.X < x + w Then row = i : Return Area.Tabs
                    x += w
                Next
                Return Area.None
            End If
            Dim rc = DataRect()
            If pt.X >= rc.Left Then
                For Each cl In VisibleCols(sh, rc)
                    If pt.X >= cl.Item2 AndAlso pt.X < cl.Item2 + cl.Item3 Then col = cl.Item1
                Next
            End If
            If pt.Y >= rc.Top Then
                For Each rw In VisibleRows(sh, rc)
                    If pt.Y >= rw.Item2 AndAlso pt.Y < rw.Item2 + rw.Item3 Then row = rw.Item1
                Next
            End If
            If pt.Y < TitleHeight() Then Return Area.None
            If pt.X < rc.Left AndAlso pt.Y < rc.Top Then Return Area.Corner
            If pt.Y < rc.Top Then Return If(col >= 0, Area.ColHeader, Area.None)
            If pt.X < rc.Left Then Return If(row >= 0, Area.RowHeader, Area.None)
            Return If(row >= 0 AndAlso col >= 0, Area.Cell, Area.None)
        End Function

        Private anchor As Point = New Point(-1, -1)
        Private resizeCol As Integer = -1, resizeStartX As Integer, resizeStartW As Single
        ''' <summary>Index of the column whose right border is under x (within 3 pixels), or -1.</summary>
        Private Function ColumnEdgeAt(x As Integer) As Integer
            Dim sh = ActiveSheet
            For Each cl In VisibleCols(sh, DataRect())
                If Math.Abs(cl.Item2 + cl.Item3 - x) <= 3 Then Return cl.Item1
            Next
            Return -1
        End Function
        Private dragArea As Area
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If editing Then EndEdit(True)
            Dim r, c As Integer
            Dim a = HitTest(e.Location, r, c)
            Dim sh = ActiveSheet
            If sh Is Nothing Then Return
            If a = Area.Tabs Then
                Dim ev As New SheetTabClickEventArgs(r)
                RaiseEvent SheetTabClick(Me, ev)
                If Not ev.Cancel Then ActiveSheetIndex = r
                Return
            End If
            If a = Area.None Then Return
            If (a = Area.RowHeader OrElse a = Area.ColHeader) AndAlso e.Button = MouseButtons.Left Then
                Dim isRow = (a = Area.RowHeader), rcData = DataRect()
                For Each grp In sh.RangeGroups(isRow).ToArray()
                    If Rectangle.Inflate(RangeGroupBox(sh, grp, isRow, If(isRow, VisibleRows(sh, rcData), VisibleCols(sh, rcData))), 2, 2).Contains(e.Location) Then sh.SetRangeGroupCollapsed(grp, isRow, Not grp.Collapsed) : Return
                Next
            End If
            If a = Area.ColHeader AndAlso e.Button = MouseButtons.Left Then
                Dim edge = ColumnEdgeAt(e.X)
                If edge >= 0 Then resizeCol = edge : resizeStartX = e.X : resizeStartW = sh.Columns(edge).Width : Return
            End If
            Dim ce As New CellClickEventArgs(sh, If(a = Area.ColHeader OrElse a = Area.Corner, -1, r), If(a = Area.RowHeader OrElse a = Area.Corner, -1, c), e.X, e.Y, e.Button, a = Area.ColHeader, a = Area.RowHeader)
            RaiseEvent CellClick(Me, ce)
            If ce.Cancel Then Return
            If e.Button = MouseButtons.Right AndAlso sh.IsSelected(r, c) Then Return
            dragArea = a
            Select Case a
                Case Area.Cell
                    If (ModifierKeys And Keys.Shift) <> 0 Then
                        SelectBlock(sh, sh.ActiveRowIndex, sh.ActiveColumnIndex, r, c) : Return
                    End If
                    MoveActive(r, c, (ModifierKeys And Keys.Control) = 0)
                    anchor = New Point(c, r)
                    If TypeOf sh.Data.EffCellType(r, c) Is CheckBoxCellType AndAlso e.Button = MouseButtons.Left AndAlso Not sh.Data.EffLocked(r, c) AndAlso Not sh.Protect AndAlso (sh.OperationMode = OperationMode.Normal OrElse sh.OperationMode = OperationMode.RowMode) Then
                        CommitValue(r, c, Not CheckBoxCellType.AsBool(sh.Data.GetValue(r, c)))
                    End If
                Case Area.ColHeader
                    sh.Selections.Clear() : MoveActive(0, c, False)
                    sh.SelectRange(-1, c, -1, 1) : anchor = New Point(c, -1)
                Case Area.RowHeader
                    sh.Selections.Clear() : MoveActive(r, 0, False)
                    sh.SelectRange(r, -1, 1, -1) : anchor = New Point(-1, r)
                Case Area.Corner
                    sh.Selections.Clear() : sh.SelectRange(-1, -1, -1, -1)
            End Select
            Invalidate()
        End Sub
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim sh = ActiveSheet
            If sh Is Nothing Then Return
            If resizeCol >= 0 Then
                sh.Columns(resizeCol).Width = Math.Max(4, resizeStartW + (e.X - resizeStartX) / Zoom()) : Return
            End If
            If e.Button = MouseButtons.None Then
                Dim r0, c0 As Integer
                Cursor = If(HitTest(e.Location, r0, c0) = Area.ColHeader AndAlso ColumnEdgeAt(e.X) >= 0, Cursors.VSplit, Cursors.Default)
            End If
            If e.Button <> MouseButtons.Left OrElse anchor.X = -1 AndAlso anchor.Y = -1 Then Return
            Dim r, c As Integer
            HitTest(e.Location, r, c)
            Select Case dragArea
                Case Area.Cell
                    If r >= 0 AndAlso c >= 0 AndAlso (r <> anchor.Y OrElse c <> anchor.X) Then SelectBlock(sh, anchor.Y, anchor.X, r, c, False)
                Case Area.ColHeader
                    If c >= 0 Then sh.Selections.Clear() : sh.SelectRange(-1, Math.Min(c, anchor.X), -1, Math.Abs(c - anchor.X) + 1)
                Case Area.RowHeader
                    If r >= 0 Then sh.Selections.Clear() : sh.SelectRange(Math.Min(r, anchor.Y), -1, Math.Abs(r - anchor.Y) + 1, -1)
            End Select
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            anchor = New Point(-1, -1)
            If resizeCol >= 0 Then
                Dim ev As New ColumnWidthChangedEventArgs With {.View = ActiveSheet}
                resizeCol = -1
                RaiseEvent ColumnWidthChanged(Me, ev)
            End If
        End Sub
        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim r, c As Integer
            Dim a = HitTest(e.Location, r, c)
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse a = Area.None Then Return
            If a = Area.Tabs Then
                If TabStrip.Editable Then
                    ' Renaming an editable tab opens a modal input dialog here. The library edits
                    ' the name in place on the tab itself.
                    Dim n = Interaction.InputBox("Sheet name", "Rename", mSheets(r).SheetName)
                    Try
                        If n <> "" Then mSheets(r).SheetName = n : Invalidate()
                    Catch ex As ArgumentException
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If
                Return
            End If
            Dim ce As New CellClickEventArgs(sh, r, c, e.X, e.Y, e.Button, a = Area.ColHeader, a = Area.RowHeader)
            RaiseEvent CellDoubleClick(Me, ce)
            If Not ce.Cancel AndAlso a = Area.Cell Then StartEdit(Nothing)
        End Sub
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim tl = TopLeft()
            SetTop(New Point(tl.X, tl.Y - Math.Sign(e.Delta) * 3)) : UpdateScroll()
        End Sub
        Private Sub SelectBlock(sh As SheetView, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional clear As Boolean = True)
            sh.Selections.Clear()
            sh.SelectRange(Math.Min(r1, r2), Math.Min(c1, c2), Math.Abs(r2 - r1) + 1, Math.Abs(c2 - c1) + 1)
        End Sub

        ''' <summary>Moves the active cell, with LeaveCell and EnterCell.</summary>
        Private Sub MoveActive(r As Integer, c As Integer, clearSel As Boolean)
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse sh.RowCount = 0 OrElse sh.ColumnCount = 0 Then Return
            r = Math.Max(0, Math.Min(r, sh.RowCount - 1)) : c = Math.Max(0, Math.Min(c, sh.ColumnCount - 1))
            If r <> sh.ActiveRowIndex OrElse c <> sh.ActiveColumnIndex Then
                Dim le As New LeaveCellEventArgs(sh, sh.ActiveRowIndex, sh.ActiveColumnIndex, r, c)
                RaiseEvent LeaveCell(Me, le)
                If le.Cancel Then Return
                sh.ActiveRowIndex = r : sh.ActiveColumnIndex = c
                RaiseEvent EnterCell(Me, New EnterCellEventArgs(sh, r, c))
            End If
            If clearSel Then
                sh.Selections.Clear()
                If sh.OperationMode = OperationMode.ReadOnly Then
                    RaiseSelectionChanged(sh, New CellRange(r, c, 1, 1))
                Else
                    ' the cell (in a row mode its row) moved to becomes the selection
                    sh.Selections.Add(If(sh.OperationMode = OperationMode.Normal, New CellRange(r, c, 1, 1), New CellRange(r, -1, 1, -1)))
                    RaiseSelectionChanged(sh, sh.Selections(0))
                End If
            End If
            ShowCell(r, c)
            Invalidate()
        End Sub
        Private Sub ShowCell(r As Integer, c As Integer)
            Dim sh = ActiveSheet, rc = DataRect(), tl = TopLeft()
            If r < tl.Y Then tl.Y = r
            If c < tl.X Then tl.X = c
            ' scroll until the cell's far edge is inside the data area
            If r - tl.Y > 200 Then tl.Y = r - 200
            If c - tl.X > 100 Then tl.X = c - 100
            Do
                Dim x = rc.Left
                For i = tl.X To c : x += ColW(sh.Data, i) : Next
                If x <= rc.Right OrElse tl.X >= c Then Exit Do
                tl.X += 1
            Loop
            Do
                Dim y = rc.Top
                For i = tl.Y To r : y += RowH(sh.Data, i) : Next
                If y <= rc.Bottom OrElse tl.Y >= r Then Exit Do
                tl.Y += 1
            Loop
            SetTop(tl) : UpdateScroll()
        End Sub

        ' ---- keyboard and editing ----
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Tab, Keys.Enter, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim sh = ActiveSheet
            If sh Is Nothing Then Return
            Dim r = sh.ActiveRowIndex, c = sh.ActiveColumnIndex
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                ' Page Up and Page Down move a fixed 10 rows here, whatever the height of the data
                ' area. The library moves by the rows visible on screen.
                Case Keys.PageUp : r -= 10
                Case Keys.PageDown : r += 10
                Case Keys.Home : c = 0 : If e.Control Then r = 0
                Case Keys.End : c = Math.Max(0, sh.GetLastNonEmptyColumn(NonEmptyItemFlag.Data)) : If e.Control Then r = Math.Max(0, sh.GetLastNonEmptyRow(NonEmptyItemFlag.Data))
                Case Keys.Enter, Keys.Tab
                    Dim ev As New AdvanceEventArgs(Not e.Shift)
                    RaiseEvent Advance(Me, ev)
                    If e.KeyCode = Keys.Tab Then
                        c += If(e.Shift, -1, 1)
                    Else
                        Select Case CType(EnterAction(), SpreadActions)
                            Case SpreadActions.None
                            Case SpreadActions.MoveToNextColumn, SpreadActions.MoveToNextColumnVisual : c += 1
                            Case SpreadActions.MoveToNextColumnWrap, SpreadActions.MoveToNextColumnFirstRow
                                c += 1 : If c >= sh.ColumnCount Then c = 0 : r += 1
                            Case SpreadActions.MoveToPreviousColumn, SpreadActions.MoveToPreviousColumnVisual : c -= 1
                            Case SpreadActions.MoveToPreviousColumnWrap, SpreadActions.MoveToPreviousColumnFirstRow
                                c -= 1 : If c < 0 Then c = sh.ColumnCount - 1 : r -= 1
                            Case SpreadActions.MoveToPreviousRow, SpreadActions.MoveToPreviousRowFirstColumn, SpreadActions.MoveToPreviousRowWrap : r -= 1
                            Case Else
                                r += If(e.Shift, -1, 1)
                                If CType(EnterAction(), SpreadActions) = SpreadActions.MoveToNextRowWrap AndAlso r >= sh.RowCount Then r = 0 : c += 1
                        End Select
                    End If
                Case Keys.F2 : StartEdit(Nothing) : Return
                Case Keys.Delete
                    If sh.OperationMode = OperationMode.Normal AndAlso Not sh.Protect Then
                        Dim cr = sh.CurrentRange()
                        UndoManager.Begin("Clear") : sh.ClearRange(cr.Row, cr.Column, cr.RowCount, cr.ColumnCount, True) : UndoManager.Commit()
                        RaiseEvent Change(Me, New ChangeEventArgs(sh, cr.Row, cr.Column))
                        sh.RaiseCellChanged(cr.Row, cr.Column)
                    End If
                    Return
                Case Else
                    If e.Control AndAlso AutoClipboard Then
                        Select Case e.KeyCode
                            Case Keys.C : sh.ClipboardCopy() : e.Handled = True
                            Case Keys.X : sh.ClipboardCut() : e.Handled = True
                            Case Keys.V : sh.ClipboardPaste() : e.Handled = True
                            Case Keys.Z : UndoManager.Undo() : e.Handled = True
                            Case Keys.Y : UndoManager.Redo() : e.Handled = True
                            Case Keys.A : sh.Selections.Clear() : sh.SelectRange(-1, -1, -1, -1) : e.Handled = True
                        End Select
                    End If
                    Return
            End Select
            e.Handled = True
            If e.Shift AndAlso e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Tab Then
                Dim cr = sh.CurrentRange()
                Dim ar = sh.ActiveRowIndex, ac = sh.ActiveColumnIndex
                Dim er = If(cr.Row = ar, cr.Row + cr.RowCount - 1, cr.Row), ec = If(cr.Column = ac, cr.Column + cr.ColumnCount - 1, cr.Column)
                er += r - ar : ec += c - ac
                SelectBlock(sh, ar, ac, Math.Max(0, Math.Min(er, sh.RowCount - 1)), Math.Max(0, Math.Min(ec, sh.ColumnCount - 1)))
                Return
            End If
            MoveActive(r, c, True)
        End Sub
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            StartEdit(e.KeyChar.ToString)
            e.Handled = True
        End Sub
        ''' <summary>Puts the editor on the active cell; text is what replaces the cell's text (Nothing keeps it).</summary>
        Friend Sub StartEdit(text As String)
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse editing Then Return
            Dim r = sh.ActiveRowIndex, c = sh.ActiveColumnIndex
            If (sh.OperationMode <> OperationMode.Normal AndAlso sh.OperationMode <> OperationMode.RowMode) OrElse sh.Protect OrElse sh.Data.EffLocked(r, c) Then
                If sh.Protect OrElse sh.Data.EffLocked(r, c) Then RaiseEvent EditError(Me, New EditErrorEventArgs(sh, r, c, Spread.EditError.CellLocked))
                Return
            End If
            Dim ct = sh.Data.EffCellType(r, c)
            If TypeOf ct Is CheckBoxCellType Then
                CommitValue(r, c, Not CheckBoxCellType.AsBool(sh.Data.GetValue(r, c))) : Return
            End If
            Dim rc = CellRect(r, c)
            If rc.IsEmpty Then Return
            editRow = r : editCol = c : editing = True
            Dim lst = TryCast(ct, ListCellTypeBase)
            If lst IsNot Nothing AndAlso Not (TypeOf lst Is ComboBoxCellType AndAlso CType(lst, ComboBoxCellType).Editable) Then
                combo.Items.Clear() : If lst.Items IsNot Nothing Then combo.Items.AddRange(lst.Items)
                combo.SelectedIndex = Math.Min(lst.IndexOfValue(sh.Data.GetValue(r, c)), combo.Items.Count - 1)
                combo.SetBounds(rc.X, rc.Y, rc.Width, rc.Height) : combo.Visible = True : combo.Focus() : combo.DroppedDown = True
                Return
            End If
            Dim d = sh.Data.GetCell(r, c, False)
            editor.Font = If(sh.DefaultStyle.Font, Font)
            ' An edit cell type's auto-complete list is offered while typing.
            Dim eb = TryCast(ct, EditBaseCellType), listed = eb IsNot Nothing AndAlso eb.AutoCompleteSource = AutoCompleteSource.CustomSource
            If listed Then editor.AutoCompleteSource = AutoCompleteSource.CustomSource : editor.AutoCompleteCustomSource = eb.AutoCompleteCustomSource
            editor.AutoCompleteMode = If(listed, eb.AutoCompleteMode, AutoCompleteMode.None)
            editor.Text = If(text, If(d IsNot Nothing AndAlso Not String.IsNullOrEmpty(d.Formula), "=" & d.Formula, sh.Data.GetText(r, c)))
            editor.SetBounds(rc.X + 1, rc.Y + 2, rc.Width - 2, rc.Height - 3)
            editor.Visible = True : editor.Focus()
            editor.SelectionStart = editor.Text.Length
        End Sub
        Private Function CellRect(r As Integer, c As Integer) As Rectangle
            Dim sh = ActiveSheet, rc = DataRect()
            ShowCell(r, c)
            Dim rw = VisibleRows(sh, rc).FirstOrDefault(Function(x) x.Item1 = r)
            Dim cl = VisibleCols(sh, rc).FirstOrDefault(Function(x) x.Item1 = c)
            If rw Is Nothing OrElse cl Is Nothing Then Return Rectangle.Empty
            Return New Rectangle(cl.Item2, rw.Item2, cl.Item3, rw.Item3)
        End Function
        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Escape : EndEdit(False) : e.Handled = True : e.SuppressKeyPress = True : Focus()
                Case Keys.Enter, Keys.Tab, Keys.Up, Keys.Down
                    If sender Is combo AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then Return
                    EndEdit(True) : e.Handled = True : e.SuppressKeyPress = True : Focus()
                    OnKeyDown(New KeyEventArgs(e.KeyData))
            End Select
        End Sub
        ''' <summary>Ends editing; commit writes the edited text into the cell through its cell type.</summary>
        Friend Sub EndEdit(commit As Boolean)
            If Not editing Then Return
            editing = False
            Dim sh = ActiveSheet
            Dim wasCombo = combo.Visible
            editor.Visible = False : combo.Visible = False
            If commit AndAlso sh IsNot Nothing Then
                If wasCombo Then
                    Dim lst = TryCast(sh.Data.EffCellType(editRow, editCol), ListCellTypeBase)
                    If lst IsNot Nothing AndAlso combo.SelectedIndex >= 0 Then CommitValue(editRow, editCol, lst.ValueOfIndex(combo.SelectedIndex))
                ElseIf TypeOf sh.Data.EffCellType(editRow, editCol) Is NumberCellType AndAlso Not CType(sh.Data.EffCellType(editRow, editCol), NumberCellType).InRange(editor.Text) Then
                    RaiseEvent EditError(Me, New EditErrorEventArgs(sh, editRow, editCol, Spread.EditError.CellValidationError))
                Else
                    UndoManager.Begin("Edit " & sh.Data.GetText(editRow, editCol))
                    sh.RecordUndo(editRow, editCol)
                    If AllowUserFormulas OrElse Not editor.Text.StartsWith("=") Then
                        sh.Data.SetText(editRow, editCol, editor.Text)
                    Else
                        sh.Data.GetCell(editRow, editCol, True).Value = editor.Text
                    End If
                    UndoManager.Commit()
                    If sh.DataSource IsNot Nothing Then sh.PushToSource(editRow, editCol)
                    RaiseEvent Change(Me, New ChangeEventArgs(sh, editRow, editCol))
                    sh.RaiseCellChanged(editRow, editCol)
                End If
            End If
            Invalidate()
        End Sub
        Private Sub CommitValue(r As Integer, c As Integer, v As Object)
            Dim sh = ActiveSheet
            UndoManager.Begin("Edit")
            sh.RecordUndo(r, c)
            Dim d = sh.Data.GetCell(r, c, True) : d.Value = v : d.Formula = Nothing
            UndoManager.Commit()
            If sh.DataSource IsNot Nothing Then sh.PushToSource(r, c)
            RaiseEvent Change(Me, New ChangeEventArgs(sh, r, c))
            sh.RaiseCellChanged(r, c)
            Invalidate()
        End Sub
        Friend ReadOnly Property EditingControl As Control
            Get
                Return If(editing, If(combo.Visible, CType(combo, Control), editor), Nothing)
            End Get
        End Property

        ' ---- other members the program calls ----
        Public Sub SetViewportLeftColumn(viewport As Integer, column As Integer)
            ' The viewport argument is ignored because this control has a single view of each
            ' sheet. The library sets the left column of the given column viewport only.
            SetTop(New Point(column, TopLeft().Y)) : UpdateScroll()
        End Sub
        ''' <summary>
        ''' Both position arguments are ignored: ShowCell scrolls only as far as needed to bring the
        ''' cell into view. The library places the active cell at the requested vertical and
        ''' horizontal position, such as the top or the center.
        ''' </summary>
        Public Sub ShowActiveCell(v As VerticalPosition, h As HorizontalPosition)
            Dim sh = ActiveSheet
            If sh IsNot Nothing Then ShowCell(sh.ActiveRowIndex, sh.ActiveColumnIndex) : Invalidate()
        End Sub
        Public Sub Reset()
            ' Only the sheets and the undo history are reset; every setting property keeps its
            ' current value. The library's Reset returns the whole control to its default
            ' settings.
            mSheets.Clear() : mSheets.Add(New SheetView("Sheet1")) : UndoManager.Clear()
        End Sub
    End Class


    Friend Module BrushExt
        <Runtime.CompilerServices.Extension>
        Friend Function ToBrush(c As Color) As Brush
            Return New SolidBrush(c)
        End Function
    End Module
End Namespace
