''' <summary>
''' Shows the summary metadata of a VSTData for editing and writes the edits back only when OK
''' succeeds. The constructor stores the data object, Load copies its summary into the text boxes,
''' and OK copies the trimmed text back into the same summary object. If the password text differs
''' from the stored one, frmPassword must return OK first; otherwise OK exits and nothing is saved.
''' Cancel closes without touching the summary.
''' </summary>
Public Class frmFileProperty
    Dim m_XData As VSTData
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If txtPassword.Text <> m_XData.Summary.GetPassword Then
            Using pdlg As New frmPassword(txtPassword.Text, False)
                ' Any result other than OK leaves this dialog open and the summary unchanged.
                If pdlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
        End If

        With m_XData.Summary
            .Author = txtAuthor.Text.Trim
            .Category = txtCategory.Text.Trim
            .Comment = txtComment.Text.Trim
            .Keyword = txtKeyword.Text.Trim
            .Source = txtSource.Text.Trim
            .Subject = txtSubject.Text.Trim
            .Title = txtTitle.Text.Trim
            ' Unlike the other fields, the password is stored untrimmed, so leading or trailing
            ' spaces are kept.
            .SetPassword(txtPassword.Text)
        End With

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmFileProperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With m_XData.Summary
            Me.txtAuthor.Text = .Author
            Me.txtCategory.Text = .Category
            Me.txtComment.Text = .Comment
            Me.txtKeyword.Text = .Keyword
            Me.txtSource.Text = .Source
            Me.txtSubject.Text = .Subject
            Me.txtTitle.Text = .Title
            Me.txtPassword.Text = .GetPassword
            Me.txtAccessed.Text = .Accessed.ToString
            Me.txtCreated.Text = .Created.ToString
            Me.txtLocation.Text = .Location
            Me.txtModified.Text = .Modified.ToString
            Me.txtSize.Text = .Size
        End With
        ' The last tab is shown only for Book documents and hidden for every other document class.
        Me.tabProperty.Tabs.Item(Me.tabProperty.Tabs.Count - 1).Visible = (m_XData.DocumentClass = VST.DocumentClass.Book)
    End Sub

    Public Sub New(ByVal _xdata As VSTData)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Load reads m_XData, so it must be set here before the form is shown.
        m_XData = _xdata
        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
