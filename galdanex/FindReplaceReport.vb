' Find-and-replace dialog that works on a rich text print control given to the constructor. Load
' fills the search box from the control's selection or the remembered text. Find Next, Replace and
' Replace All each search forward from the current selection with the Match Case and Whole Word
' options. m_Matched records whether the selection holds a match that Replace may overwrite, and
' m_FirstClick lets the first Replace accept text the user had already selected. On closing, the
' texts and options are copied into the public fields.
Imports VSTPrintRTF.VSTRichTextBoxPrintCtrl

Public Class FindReplaceReport
    Dim m_Report As VSTRichTextBoxPrintCtrl
    Public mFind, mReplace As String
    Public mOption As System.Windows.Forms.RichTextBoxFinds
    ''' <summary>
    ''' True only while the control's selection is a match from the last search, so Replace and
    ''' Replace All overwrite nothing else.
    ''' </summary>
    Dim m_Matched As Boolean = False
    ''' <summary>
    ''' Stays true until any Find, Replace or Replace All click, so only the first Replace checks a
    ''' selection made before the dialog opened.
    ''' </summary>
    Dim m_FirstClick As Boolean = True
    Public Sub New(ByVal _rtf As VSTRichTextBoxPrintCtrl, ByVal _find As String, ByVal _replace As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Report = _rtf
        mFind = _find
        mReplace = _replace
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim option1 As System.Windows.Forms.RichTextBoxFinds
        option1 = RichTextBoxFinds.None
        ' Each flag is added at most once to None, so the sum equals Or.
        If chkMatchCase.Checked Then option1 += RichTextBoxFinds.MatchCase
        If chkWholeWord.Checked Then option1 += RichTextBoxFinds.WholeWord
        ' Starts one character inside the current selection, or just past a one-character one, so
        ' the same match is not found again; e.g. start 10, length 5 searches from 14, and an empty
        ' selection searches from the caret.
        Dim index As Integer = m_Report.SelectionStart + Math.Max(m_Report.SelectionLength - 1, Math.Min(m_Report.SelectionLength, 1))
        If m_Report.Find(txtFind.Text, index, option1) < 0 Then
            MsgBox(mainres.GetString("find.end"), MsgBoxStyle.Information)
            m_Matched = False
        Else
            ' The found text is now selected, so the next Replace click overwrites it.
            m_Matched = True
        End If
        m_FirstClick = False
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FindReplaceReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If m_Report.SelectedText = "" Then
            txtFind.Text = mFind
        Else
            txtFind.Text = m_Report.SelectedText
        End If
        txtReplace.Text = mReplace
        ' Called directly so the button states and m_Matched are set even when assigning the text
        ' raised no change event.
        txtFind_TextChanged(txtFind, EventArgs.Empty)
    End Sub

    Private Sub FindReplaceReport_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mFind = txtFind.Text
        mReplace = txtReplace.Text
        ' The flags are added to whatever mOption already holds, so the caller reads the options
        ' in effect at closing.
        If chkMatchCase.Checked Then mOption += RichTextBoxFinds.MatchCase
        If chkWholeWord.Checked Then mOption += RichTextBoxFinds.WholeWord
    End Sub

    ''' <summary>
    ''' Confirms the selection is exactly one match of the search text under the current options.
    ''' Its length must equal the search text's, and the RichTextBox overload with an end position
    ''' searches only inside it. For example, a selection at 10 of length 3 and search text "abc"
    ''' searches positions 10 to 13 only.
    ''' </summary>
    Private Function Matched() As Boolean
        Dim option1 As System.Windows.Forms.RichTextBoxFinds
        option1 = RichTextBoxFinds.None
        If chkMatchCase.Checked Then option1 += RichTextBoxFinds.MatchCase
        If chkWholeWord.Checked Then option1 += RichTextBoxFinds.WholeWord
        Dim index As Integer = m_Report.SelectionStart
        Return m_Report.SelectionLength = txtFind.TextLength AndAlso CType(m_Report, RichTextBox).Find(txtFind.Text, index, index + m_Report.SelectionLength, option1) >= 0
    End Function

    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        OK_Button.Enabled = txtFind.TextLength > 0
        cmdReplace.Enabled = txtFind.TextLength > 0
        cmdreplaceAll.Enabled = txtFind.TextLength > 0
        ' Any earlier match was for the old search text, so it must not be replaced.
        m_Matched = False
    End Sub

    Private Sub cmdReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplace.Click
        ' Text selected before the dialog opened counts as a match only after Matched checks it.
        If m_FirstClick AndAlso Not m_Matched Then
            If m_Report.SelectedText <> "" Then
                m_Matched = Matched()
            End If
        End If
        If m_Matched Then m_Report.SelectedText = txtReplace.Text
        Dim option1 As System.Windows.Forms.RichTextBoxFinds
        option1 = RichTextBoxFinds.None
        If chkMatchCase.Checked Then option1 += RichTextBoxFinds.MatchCase
        If chkWholeWord.Checked Then option1 += RichTextBoxFinds.WholeWord
        ' Searches from the last character of the selection, or from the caret if nothing is
        ' selected; e.g. start 10, length 5 searches from 14, and an empty selection at 20
        ' searches from 20.
        Dim index As Integer = m_Report.SelectionStart + Math.Max(m_Report.SelectionLength - 1, 0)
        If m_Report.Find(txtFind.Text, index, option1) < 0 Then
            MsgBox(mainres.GetString("find.end"), MsgBoxStyle.Information)
            m_Matched = False
        Else
            m_Matched = True
        End If
        m_FirstClick = False

    End Sub

    Private Sub cmdreplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreplaceAll.Click
        ' A pending match from an earlier search is replaced first, then the loop handles the rest
        ' of the text.
        If m_Matched Then m_Report.SelectedText = txtReplace.Text
        Dim option1 As System.Windows.Forms.RichTextBoxFinds
        option1 = RichTextBoxFinds.None
        If chkMatchCase.Checked Then option1 += RichTextBoxFinds.MatchCase
        If chkWholeWord.Checked Then option1 += RichTextBoxFinds.WholeWord
        Dim index As Integer = m_Report.SelectionStart + Math.Max(m_Report.SelectionLength - 1, 0)
        Dim pos As Integer = -1
        Dim n As Integer = 0
        Do
            pos = m_Report.Find(txtFind.Text, index, option1)
            If pos >= 0 Then
                m_Report.SelectedText = txtReplace.Text
                n = n + 1
                ' The next search continues from the selection start left by the replacement; the
                ' loop ends when Find returns -1.
                index = m_Report.SelectionStart
            End If
        Loop Until pos = -1
        m_Matched = False
        If n > 0 Then
            ' VB strings have no escape sequences, so "\x" is a literal placeholder that takes the
            ' replacement count.
            MsgBox(mainres.GetString("replace.end").Replace("\x", CStr(n)), MsgBoxStyle.Information)
        Else
            MsgBox(mainres.GetString("find.end"), MsgBoxStyle.Information)
        End If
        m_FirstClick = False
    End Sub


End Class
