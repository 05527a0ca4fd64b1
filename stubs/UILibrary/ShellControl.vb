' Stand-in for UILibrary.ShellControl (the command window control): a console on a multiline TextBox.
' The user types after the prompt; Enter raises CommandEntered with the typed text, Up/Down recall the
' command history, WriteText appends text at the end.
Namespace UILibrary

    Public Class CommandEnteredEventArgs
        Inherits EventArgs
        Public ReadOnly Property Command As String
        Public Sub New(command As String)
            Me.Command = command
        End Sub
    End Class

    Public Class ShellControl
        Inherits TextBox

        Private ReadOnly m_History As New List(Of String)
        Private m_HistoryIndex As Integer, m_InputStart As Integer, m_Prompt As String = "> "

        Public Event CommandEntered As EventHandler(Of CommandEnteredEventArgs)

        Public Sub New()
            Multiline = True : AcceptsReturn = True : AcceptsTab = True : WordWrap = False
            ScrollBars = ScrollBars.Both : Font = New Font(FontFamily.GenericMonospace, 9)
            WritePrompt()
        End Sub

        Public Property Prompt As String
            Get
                Return m_Prompt
            End Get
            Set(value As String)
                ' A prompt with nothing typed after it yet is rewritten with the new one.
                If TextLength = m_InputStart AndAlso Text.EndsWith(m_Prompt) Then
                    Text = Text.Substring(0, TextLength - m_Prompt.Length) & If(value, "")
                    m_InputStart = TextLength : SelectionStart = TextLength
                End If
                m_Prompt = If(value, "")
            End Set
        End Property

        Public Property ShellTextForeColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property ShellTextBackColor As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        ''' <summary>Appends text at the end: written at the prompt, it is part of the command being typed.</summary>
        Public Sub WriteText(text As String)
            If text Is Nothing Then Return
            AppendText(text)
            ' Text that ends with the prompt starts a new command line, as the prompt after a command does.
            If m_Prompt <> "" AndAlso text.EndsWith(m_Prompt) Then m_InputStart = TextLength
            SelectionStart = TextLength
        End Sub

        Private Sub Submit()
            If m_InputStart > TextLength Then m_InputStart = TextLength
            Dim command As String = Text.Substring(m_InputStart)
            AppendText(vbCrLf)
            If command.Trim <> "" Then AddCommandHistory(command)
            Try
                RaiseEvent CommandEntered(Me, New CommandEnteredEventArgs(command))
            Finally
                WritePrompt()
            End Try
        End Sub

        Public Sub AddCommandHistory(command As String)
            m_History.Add(command)
            m_HistoryIndex = m_History.Count
        End Sub

        Public Function GetCommandHistory() As String()
            Return m_History.ToArray
        End Function

        Public Function GetOutputText() As String
            Return Text
        End Function

        Private Sub WritePrompt()
            If TextLength > 0 AndAlso Not Text.EndsWith(vbLf) Then AppendText(vbCrLf)
            AppendText(m_Prompt)
            m_InputStart = TextLength
            SelectionStart = TextLength
        End Sub

        Private Sub SetInput(command As String)
            Text = Text.Substring(0, m_InputStart) & command
            SelectionStart = TextLength
            ScrollToCaret()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If m_InputStart > TextLength Then m_InputStart = TextLength
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True : e.Handled = True
                    Submit()
                    Return
                Case Keys.Up, Keys.Down
                    e.Handled = True : e.SuppressKeyPress = True
                    If m_History.Count = 0 Then Return
                    m_HistoryIndex = Math.Max(0, Math.Min(m_History.Count, m_HistoryIndex + If(e.KeyCode = Keys.Up, -1, 1)))
                    SetInput(If(m_HistoryIndex < m_History.Count, m_History(m_HistoryIndex), ""))
                    Return
                Case Keys.Home
                    If Not e.Shift Then e.Handled = True : SelectionStart = m_InputStart : SelectionLength = 0 : Return
                Case Keys.Back, Keys.Left
                    If SelectionStart <= m_InputStart AndAlso SelectionLength = 0 Then e.Handled = True : e.SuppressKeyPress = True : Return
                Case Keys.Delete
                    If SelectionStart < m_InputStart Then e.Handled = True : e.SuppressKeyPress = True : Return
            End Select
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            ' Typing or pasting outside the command line goes to its end.
            If SelectionStart < m_InputStart AndAlso Not Char.IsControl(e.KeyChar) Then SelectionStart = TextLength
            MyBase.OnKeyPress(e)
        End Sub
    End Class

End Namespace
