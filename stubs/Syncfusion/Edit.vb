' Stand-in for Syncfusion.Windows.Forms.Edit (with .Enums and .Implementation.Config): EditControl,
' the R script editor, on a multiline TextBox with multi-level undo/redo, auto-indent, line and
' column in its status panels, load/save (text, stream, HTML, RTF, XML) and printing.
Imports System.Drawing.Printing
Imports System.Text

Namespace Syncfusion.Windows.Forms
    Public Enum ScrollBarCustomDrawStyles
        [Default]
    End Enum
End Namespace

Namespace Syncfusion.Windows.Forms.Edit.Enums
    Public Enum AutoIndentMode
        None
        Block
        Smart
    End Enum
End Namespace

Namespace Syncfusion.Windows.Forms.Edit.Implementation.Config
    ''' <summary>The editor's language configuration: the file or document last opened.</summary>
    Public Class Config
        Public Property FileName As String
        Public Property Document As System.Xml.XmlDocument
        Public Sub Open(fileName As String)
            Me.FileName = fileName
            Document = New System.Xml.XmlDocument
            Document.Load(fileName)
        End Sub
        Public Sub Open(document As System.Xml.XmlDocument)
            Me.Document = document
        End Sub
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms.Edit

    Public Class StatusBarSettings
        Public ReadOnly Property Panels As New List(Of StatusBarPanel) From {New StatusBarPanel, New StatusBarPanel, New StatusBarPanel, New StatusBarPanel, New StatusBarPanel}
        Public ReadOnly Property TextPanel As StatusBarPanel
            Get
                Return Panels(0)
            End Get
        End Property
        Public ReadOnly Property StatusPanel As StatusBarPanel
            Get
                Return Panels(4)
            End Get
        End Property
    End Class

    Public Class EditControl
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly m_Undo As New Stack(Of String), m_Redo As New Stack(Of String)
        Private m_Last As String = "", m_Restoring As Boolean, m_PrintLine As Integer

        Public Event CursorPositionChanged As EventHandler

        Public Property Configurator As New Implementation.Config.Config
        Public Property Language As String
        ''' <summary>
        ''' ContextMenuEnabled and SaveOnClose are only stored in this stub. The TextBox keeps its
        ''' own context menu either way, and nothing is saved when the form closes. The Syncfusion
        ''' EditControl hides its context menu when ContextMenuEnabled is False.
        ''' </summary>
        Public Property ContextMenuEnabled As Boolean = True
        Public Property LineNumbersFont As Font
        Public Property RenderRightToLeft As Boolean
        Public Property SaveOnClose As Boolean
        Public Property ScrollPosition As Point
        Public Property ScrollVisualStyle As ScrollBarCustomDrawStyles
        Public ReadOnly Property StatusBarSettings As New StatusBarSettings
        Public Property VisualColumn As Integer = 1
        Public Property AutoIndentMode As Enums.AutoIndentMode = Enums.AutoIndentMode.Block
        ''' <summary>
        ''' Several display settings are only stored here and change nothing on screen: outlining
        ''' collapsers, the indicator, selection and user margins, line numbers, indentation guides
        ''' and whitespace marks. This TextBox draws none of them, while the Syncfusion EditControl
        ''' draws each one when its setting is turned on.
        ''' </summary>
        Public Property ShowOutliningCollapsers As Boolean = True
        Public Property ShowIndicatorMargin As Boolean = True
        Public Property WordWrapMarginVisible As Boolean
        Public Property ShowUserMargin As Boolean
        Public Property ShowLineNumbers As Boolean = True
        Public Property ShowIndentationGuidelines As Boolean
        Public Property ExtendSelectionToFarRight As Boolean
        Public Property TransparentSelection As Boolean
        Public Property ShowIndentationBlockBorders As Boolean
        Public Property VirtualSpaceMode As Boolean
        Public Property ShowWhitespaces As Boolean
        Public Property UseTabs As Boolean = True
        Public Property UseTabStops As Boolean = True
        Public Property ShowSelectionMargin As Boolean
        Public Property SelectionMarginBackgroundColor As Color = SystemColors.Window
        Public Property SelectionMarginForegroundColor As Color = SystemColors.WindowText
        Public Property SelectionMarginWidth As Integer = 10
        Public Property TabSize As Integer = 4
        Public ReadOnly Property PrintDocument As New PrintDocument

        Public Sub New()
            Multiline = True : AcceptsTab = True : AcceptsReturn = True : WordWrap = False : MaxLength = Integer.MaxValue
            ScrollBars = ScrollBars.Both : Font = New Font(FontFamily.GenericMonospace, 10)
            AddHandler PrintDocument.BeginPrint, Sub() m_PrintLine = 0
            AddHandler PrintDocument.PrintPage, AddressOf PrintPage
        End Sub

        ''' <summary>Names the language of the opened configuration (the program's "VSTScript").</summary>
        Public Sub ApplyConfiguration(language As String)
            Me.Language = language
        End Sub

        Public Shadows ReadOnly Property CanUndo As Boolean
            Get
                Return m_Undo.Count > 0
            End Get
        End Property

        Public ReadOnly Property CanRedo As Boolean
            Get
                Return m_Redo.Count > 0
            End Get
        End Property

        Public Shadows Sub Undo()
            If CanUndo Then Restore(m_Undo, m_Redo)
        End Sub

        Public Sub Redo()
            If CanRedo Then Restore(m_Redo, m_Undo)
        End Sub

        Private Sub Restore(from As Stack(Of String), [to] As Stack(Of String))
            [to].Push(Text)
            m_Restoring = True
            Text = from.Pop() : m_Last = Text
            m_Restoring = False
            SelectionStart = TextLength
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not m_Restoring AndAlso Text <> m_Last Then
                m_Undo.Push(m_Last) : m_Redo.Clear()
                m_Last = Text
            End If
            MyBase.OnTextChanged(e)
            UpdatePosition()
        End Sub

        ''' <summary>1-based line and column of the caret, shown in status panel 4 ("Ln 3, Col 5").</summary>
        Private Sub UpdatePosition()
            Dim before = Text.Substring(0, Math.Min(SelectionStart, TextLength))
            StatusBarSettings.Panels(4).Text = "Ln " & (before.Count(Function(c) c = ControlChars.Lf) + 1) & ", Col " & (before.Length - before.LastIndexOf(ControlChars.Lf))
            RaiseEvent CursorPositionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            UpdatePosition()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            UpdatePosition()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Tab AndAlso Not UseTabs AndAlso Not e.Shift Then
                SelectedText = New String(" "c, Math.Max(1, TabSize)) : e.SuppressKeyPress = True : e.Handled = True
            ElseIf e.KeyCode = Keys.Enter AndAlso AutoIndentMode <> Enums.AutoIndentMode.None Then
                ' The new line starts with the indentation of the current one.
                Dim start = If(SelectionStart = 0, -1, Text.LastIndexOf(ControlChars.Lf, SelectionStart - 1))
                Dim current = Text.Substring(start + 1, SelectionStart - start - 1)
                SelectedText = vbCrLf & current.Substring(0, current.Length - current.TrimStart(" "c, ControlChars.Tab).Length)
                e.SuppressKeyPress = True : e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Private Sub Reset(text As String)
            m_Restoring = True
            Me.Text = text : m_Last = text
            m_Restoring = False
            m_Undo.Clear() : m_Redo.Clear()
        End Sub

        Public Sub LoadFile(fileName As String)
            Reset(File.ReadAllText(fileName))
        End Sub

        Public Sub LoadStream(stream As Stream)
            Using r As New StreamReader(stream, Encoding.UTF8, True)
                Reset(r.ReadToEnd())
            End Using
        End Sub

        Public Sub SaveFile(fileName As String)
            File.WriteAllText(fileName, Text)
        End Sub

        Public Sub SaveStream(stream As Stream, encoding As Encoding)
            Dim bytes = encoding.GetBytes(Text)
            stream.Write(bytes, 0, bytes.Length)
        End Sub

        ''' <summary>The text in a pre block; a whole page unless wholePage is False.</summary>
        Public Sub SaveAsHTML(fileName As String, Optional wholePage As Boolean = True)
            Dim body = "<pre>" & Net.WebUtility.HtmlEncode(Text) & "</pre>"
            File.WriteAllText(fileName, If(wholePage, "<html><head><meta charset=""utf-8""></head><body>" & body & "</body></html>", body))
        End Sub

        Public Sub SaveAsRTF(fileName As String)
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0\fmodern Courier New;}}\f0\fs20 ")
            For Each c In Text.Replace(vbCrLf, vbLf)
                Select Case c
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(c)
                    Case ControlChars.Lf : sb.Append("\par" & vbCrLf)
                    Case ControlChars.Tab : sb.Append("\tab ")
                    Case Else
                        If AscW(c) < 128 Then sb.Append(c) Else sb.Append("\u" & CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0)) & "?")
                End Select
            Next
            File.WriteAllText(fileName, sb.Append("}").ToString)
        End Sub

        Public Sub SaveAsXML(fileName As String)
            Call New XElement("Script", New XAttribute("Language", If(Language, "")), New XCData(Text)).Save(fileName)
        End Sub

        Public Sub Print()
            Using dlg As New PrintDialog With {.Document = PrintDocument, .UseEXDialog = True}
                If dlg.ShowDialog() = DialogResult.OK Then PrintDocument.Print()
            End Using
        End Sub

        Public Sub PrintNoDialog()
            PrintDocument.Print()
        End Sub

        Public Sub PrintPreview()
            Using dlg As New PrintPreviewDialog With {.Document = PrintDocument}
                dlg.ShowDialog()
            End Using
            ' Mono's preview leaves its preview controller on the document; printing goes to the printer again.
            PrintDocument.PrintController = New StandardPrintController
        End Sub

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            ' On a printer Mono places text in points, not in hundredths of an inch (and keeps the graphics
            ' from page to page): every page is scaled to match.
            If Not PrintDocument.PrintController.IsPreview Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
            Dim lines = Me.Lines, y As Single = e.MarginBounds.Top, h = Font.GetHeight(e.Graphics)
            While m_PrintLine < lines.Length AndAlso y + h <= e.MarginBounds.Bottom
                e.Graphics.DrawString(lines(m_PrintLine).Replace(vbTab, New String(" "c, TabSize)), Font, Brushes.Black, e.MarginBounds.Left, y)
                y += h : m_PrintLine += 1
            End While
            e.HasMorePages = m_PrintLine < lines.Length
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
