Public Class frmTipOfDay
    Dim m_lsTips As List(Of String) = New List(Of String)
    Dim m_CurrentTip As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' "Show tip at start up" is the TipOfDay option (1 shows the tip when the main window opens).
        OptionData.TipOfDay = If(chkShowTip.Checked, 1, 0)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmTipOfDay_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Under Mono, with no browser engine, a web browser disposed stops the engine of all the others:
        ' the main window's web pane then throws on every dialog shown. The tip's browser is not disposed.
        grbTip.Controls.Remove(brwWebBrowser)
    End Sub

    Private Sub frmTipOfDay_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim lsFile As String
        chkShowTip.Checked = (OptionData.TipOfDay <> 0)
        '
        For Each lsFile In My.Computer.FileSystem.GetFiles(frmMain.msSupportDir & "\Hints And Tips")
            ' Only names ending in "htm" are kept, compared case-sensitively, so ".html" and
            ' ".HTM" files are skipped.
            If Microsoft.VisualBasic.Strings.Right(lsFile, 3) = "htm" Then
                m_lsTips.Add(lsFile)
            End If

        Next
        '
        Dim lRandom As Random = New System.Random()

        ' The upper bound of Next is exclusive, so the index stays within 0 to Count - 1; with 43
        ' tips it falls in 0..42.
        m_CurrentTip = lRandom.Next(0, m_lsTips.Count)
        ' The caption is one-based: index 15 of 43 tips reads as tip 16.
        grbTip.Text = XVST.mainres.GetString("wizard.tip") & " " & (m_CurrentTip + 1).ToString & XVST.mainres.GetString("wizard.of") & m_lsTips.Count.ToString
        brwWebBrowser.Navigate(m_lsTips(m_CurrentTip))
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' Stepping past the last tip wraps to the first.
        m_CurrentTip = m_CurrentTip + 1
        If m_CurrentTip >= m_lsTips.Count Then
            m_CurrentTip = 0
        End If
        grbTip.Text = XVST.mainres.GetString("wizard.tip") & " " & (m_CurrentTip + 1).ToString & XVST.mainres.GetString("wizard.of") & m_lsTips.Count.ToString
        brwWebBrowser.Navigate(m_lsTips(m_CurrentTip))
    End Sub

    Private Sub cmdPrevious_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrevious.Click
        ' Stepping back from the first tip wraps to the last.
        m_CurrentTip = m_CurrentTip - 1
        If m_CurrentTip < 0 Then
            m_CurrentTip = m_lsTips.Count - 1
        End If
        grbTip.Text = XVST.mainres.GetString("wizard.tip") & " " & (m_CurrentTip + 1).ToString & XVST.mainres.GetString("wizard.of") & m_lsTips.Count.ToString
        brwWebBrowser.Navigate(m_lsTips(m_CurrentTip))
    End Sub
End Class
