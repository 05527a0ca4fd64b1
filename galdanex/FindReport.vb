' Find dialog for a rich text print control. Load takes the control's selected text, or else the
' last search text, as the search text. Each OK click selects the next occurrence after the
' current selection. The options used are kept in mOption, and the search text is saved to mFind
' on closing.
Imports VSTPrintRTF.VSTRichTextBoxPrintCtrl

Public Class FindReport
    Dim m_Report As VSTRichTextBoxPrintCtrl
    Public mFind As String
    Public mOption As System.Windows.Forms.RichTextBoxFinds
    Public Sub New(ByVal _rtf As VSTRichTextBoxPrintCtrl, ByVal _last As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Report = _rtf
        mFind = _last
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim option1 As System.Windows.Forms.RichTextBoxFinds
        option1 = RichTextBoxFinds.None
        If chkMatchCase.Checked Then option1 += RichTextBoxFinds.MatchCase
        If chkWholeWord.Checked Then option1 += RichTextBoxFinds.WholeWord
        ' Starts one character inside the current selection (just past a one-character selection)
        ' to skip the match already shown; e.g. start 10, length 5 searches from 14.
        Dim index As Integer = m_Report.SelectionStart + Math.Max(m_Report.SelectionLength - 1, Math.Min(m_Report.SelectionLength, 1))
        If m_Report.Find(txtFind.Text, index, option1) < 0 Then
           MsgBox(mainres.GetString("find.end"), MsgBoxStyle.Information)
        End If
        ' Set only when OK is clicked, so closing without a search leaves mOption as it was.
        mOption = option1
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FindReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A non-empty selection takes priority over the remembered search text.
        If m_Report.SelectedText = "" Then
            txtFind.Text = mFind
        Else
            txtFind.Text = m_Report.SelectedText
        End If
        ' Set here as well as in the TextChanged handler, because assigning text equal to the
        ' current value may raise no change event.
        OK_Button.Enabled = txtFind.TextLength > 0
    End Sub

    Private Sub FindReport_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mFind = txtFind.Text
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        OK_Button.Enabled = txtFind.TextLength > 0
    End Sub

End Class
