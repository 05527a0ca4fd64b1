' The password dialog: asked before a protected book opens, and when a password is set or a
' protected PDF is made, to confirm it. OK closes the dialog only when the typed text matches.
Public Class frmPassword
    Private ReadOnly m_Password As String
    Private ReadOnly m_Resources As New System.ComponentModel.ComponentResourceManager(GetType(frmPassword))

    ''' <summary>
    ''' password is the book's password (opening True: the user types it to open the book) or the
    ''' one just entered (opening False: the user types it again to confirm).
    ''' </summary>
    Public Sub New(ByVal password As String, ByVal opening As Boolean)
        InitializeComponent()
        m_Password = If(password, "")
        If opening Then
            lblPrompt.Text = m_Resources.GetString("prompt.open")
        Else
            Me.Text = m_Resources.GetString("title.confirm")
            lblPrompt.Text = m_Resources.GetString("prompt.confirm")
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If txtPassword.Text = m_Password Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        Else
            MsgBox(m_Resources.GetString("error.mismatch"), MsgBoxStyle.Exclamation)
            txtPassword.SelectAll()
            txtPassword.Focus()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
End Class
