' The report window's rich text box (frmReport.Report, FindReport, FindReplaceReport): a RichTextBox
' (CanUndo/CanRedo and UndoActionName/RedoActionName come from it) whose Print draws the text from
' one character index onto a printed page and returns where the page stopped, so that the PrintPage
' handler prints and previews the report page by page.
Namespace Global.VSTPrintRTF.VSTRichTextBoxPrintCtrl

    Public Class VSTRichTextBoxPrintCtrl
        Inherits RichTextBox

        ''' <summary>
        ''' Mono's RichTextBox throws NullReferenceException from SelectionAlignment right after text
        ''' is replaced (its paragraph lookup finds no line yet); the alignment then reads as Left.
        ''' </summary>
        Public Shadows Property SelectionAlignment As HorizontalAlignment
            Get
                Try
                    Return MyBase.SelectionAlignment
                Catch ex As NullReferenceException
                    Return HorizontalAlignment.Left
                End Try
            End Get
            Set(value As HorizontalAlignment)
                MyBase.SelectionAlignment = value
            End Set
        End Property

        ''' <summary>
        ''' Mono's RichTextBox throws NullReferenceException from SelectionFont where the caret has no
        ''' line under it (a click below the text after a selection); the font then reads as mixed (Nothing).
        ''' </summary>
        Public Shadows Property SelectionFont As Font
            Get
                Try
                    Return MyBase.SelectionFont
                Catch ex As NullReferenceException
                    Return Nothing
                End Try
            End Get
            Set(value As Font)
                MyBase.SelectionFont = value
            End Set
        End Property

        ''' <summary>
        ''' Mono's Find returns where the match starts but leaves the selection as it was; the match
        ''' becomes the selection, as FindReport and FindReplaceReport expect. An empty text finds
        ''' nothing (Mono's Find throws on it).
        ''' </summary>
        Public Shadows Function Find(ByVal str As String, ByVal start As Integer, ByVal options As RichTextBoxFinds) As Integer
            If String.IsNullOrEmpty(str) Then Return -1
            Dim index As Integer = MyBase.Find(str, start, options)
            If index >= 0 Then Me.Select(index, str.Length)
            Return index
        End Function

        ''' <summary>
        ''' Draws the characters from charFrom up to charTo into the margin bounds of the page, line by
        ''' line with word wrap, and returns the index of the first character that did not fit
        ''' (charTo when all of them were drawn).
        ''' </summary>
        Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As Printing.PrintPageEventArgs) As Integer
            Dim txt As String = Me.Text
            Dim last As Integer = Math.Min(charTo, txt.Length)
            If charFrom < 0 Then charFrom = 0
            If charFrom >= last Then Return charTo
            Dim area As RectangleF = e.MarginBounds
            Dim g As Graphics = e.Graphics
            Dim fnt As Font = Me.Font
            Dim lineHeight As Single = fnt.GetHeight(g)
            Dim y As Single = area.Top
            Dim pos As Integer = charFrom
            Using fmt As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat), brush As New SolidBrush(If(Me.ForeColor.IsEmpty, Color.Black, Me.ForeColor))
                fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoWrap
                ' At least one line goes on every page, so a page smaller than a line still advances.
                Do While pos < last AndAlso (pos = charFrom OrElse y + lineHeight <= area.Bottom)
                    Dim count As Integer = FitLine(g, fnt, fmt, txt, pos, last, area.Width)
                    Dim line As String = txt.Substring(pos, count).TrimEnd(ControlChars.Cr, ControlChars.Lf)
                    If line.Length > 0 Then g.DrawString(line, fnt, brush, area.Left, y, fmt)
                    pos += count
                    y += lineHeight
                Loop
            End Using
            ' All of the text drawn: the caller's end index tells it that no page is left.
            If pos >= last Then Return charTo
            Return pos
        End Function

        ''' <summary>
        ''' Number of characters from start that make one printed line: up to and including the next
        ''' line feed when that fits the width, else up to the last space that fits (a whole word), else
        ''' as many characters as fit (at least one).
        ''' </summary>
        Private Shared Function FitLine(ByVal g As Graphics, ByVal fnt As Font, ByVal fmt As StringFormat, ByVal txt As String, ByVal start As Integer, ByVal stopAt As Integer, ByVal width As Single) As Integer
            Dim lf As Integer = txt.IndexOf(ControlChars.Lf, start, stopAt - start)
            Dim lineEnd As Integer = If(lf < 0, stopAt, lf)
            If g.MeasureString(txt.Substring(start, lineEnd - start).TrimEnd(ControlChars.Cr), fnt, New PointF(0, 0), fmt).Width <= width Then
                Return If(lf < 0, lineEnd - start, lineEnd - start + 1)
            End If
            ' Longest prefix that fits, found by halving.
            Dim lo As Integer = 1, hi As Integer = lineEnd - start
            Do While lo < hi
                Dim mid As Integer = (lo + hi + 1) \ 2
                If g.MeasureString(txt.Substring(start, mid), fnt, New PointF(0, 0), fmt).Width <= width Then lo = mid Else hi = mid - 1
            Loop
            Dim sp As Integer = txt.LastIndexOf(" "c, start + lo - 1, lo)
            If sp > start Then Return sp - start + 1
            Return lo
        End Function

    End Class

End Namespace
