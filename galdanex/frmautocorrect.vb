' Edits the auto-correction pairs for one language in a dialog. Load copies the shared list held
' by frmMain into a private sorted dictionary and mirrors it into a two-column grid. The add,
' replace and delete buttons change both in step, and OK writes the private copy back while Cancel
' discards it. Grid row i is kept at the position of the i-th key in sorted order, which is how
' the button handlers find the row to change. The m_Exit flag silences the grid's selection
' handler while code moves rows or the selection.
Imports Infragistics.Win.UltraWinSpellChecker
Imports System.Globalization
Imports System.Xml

Public Class frmAutoCorrect

    ''' <summary>
    ''' Working copy of the pairs, keyed by misspelling. Sorting makes a key's index in Keys equal
    ''' its grid row: for example, adding "hte" to the keys "adn" and "teh" gives index 1.
    ''' </summary>
    Private m_AutoCorrect As New SortedDictionary(Of String, String)


    ''' <summary>
    ''' Makes the first-activation setup run once; cmdReset clears it so that setup runs again.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' While True, Grid_AfterSelChange ignores selection changes, so rows being inserted, removed
    ''' or loaded don't overwrite the text boxes.
    ''' </summary>
    Private m_Exit As Boolean

    Private m_LanguageType As LanguageType
    Private m_Culture As CultureInfo

    ''' <summary>
    ''' Runs on each activation but acts only the first time, or after a reset: it selects the first
    ''' row, shows the first pair and selects all of the misspelling text.
    ''' </summary>
    Private Sub frmAutoCorrect_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        If m_IsLoaded Then Return

        If Grid.Rows.Count > 0 Then Grid.Select(0, 0)

        txtBadWord.Text = m_AutoCorrect.Keys(0)
        txtGoodWord.Text = m_AutoCorrect.Values(0)

        txtBadWord.SelectionStart = 0
        txtBadWord.SelectionLength = txtBadWord.TextLength + 1


        Grid.Focus()
        m_IsLoaded = True
    End Sub

    Private Sub frmAutoCorrect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_Exit = True

        ' Entries are added one by one into the private dictionary rather than sharing this one,
        ' so edits stay local until OK.
        Dim CurrentAutoCorrections As SortedDictionary(Of String, String) = frmMain.AutoCorrections(m_LanguageType)

        Grid.Rows.Count = CurrentAutoCorrections.Count
        For i As Integer = 0 To CurrentAutoCorrections.Count - 1
            Grid.Rows(i)(0) = CurrentAutoCorrections.Keys(i)
            Grid.Rows(i)(1) = CurrentAutoCorrections.Values(i)
            m_AutoCorrect.Add(CurrentAutoCorrections.Keys(i), CurrentAutoCorrections.Values(i))
        Next

        cmdDelete.Enabled = CurrentAutoCorrections.Count > 0

        CurrentAutoCorrections = Nothing

        ' Appends the culture's native name to the caption set in the designer.
        Text = Text + ": " + m_Culture.NativeName

        m_Exit = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A fresh dictionary replaces the shared one, so deleted pairs disappear too; every
        ' working pair is then copied in.
        frmMain.AutoCorrections(m_LanguageType) = New SortedDictionary(Of String, String)
        Dim CurrentAutoCorrections As SortedDictionary(Of String, String) = frmMain.AutoCorrections(m_LanguageType)
        For Each k As String In m_AutoCorrect.Keys
            CurrentAutoCorrections.Add(k, m_AutoCorrect(k))
        Next
        CurrentAutoCorrections = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub Grid_AfterSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles Grid.AfterSelChange
        If m_Exit Then Return
        txtBadWord.Text = Grid.Rows(e.NewRange.BottomRow)(0).ToString
        txtGoodWord.Text = Grid.Rows(e.NewRange.BottomRow)(1).ToString
        txtBadWord.SelectionStart = 0
        txtBadWord.SelectionLength = txtBadWord.TextLength + 1
    End Sub

    ''' <summary>
    ''' Typing on the grid starts a new entry: the misspelling box gets the typed character and the
    ''' caret moves to its end.
    ''' </summary>
    Private Sub Grid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Grid.KeyPress
        txtBadWord.Focus()
        txtBadWord.Text = e.KeyChar
        txtBadWord.SelectionStart = txtBadWord.TextLength + 1
        txtBadWord.SelectionLength = txtBadWord.TextLength + 1
    End Sub

    Private Sub txtBadWord_TextChanged(sender As Object, e As EventArgs) Handles txtGoodWord.TextChanged, txtBadWord.TextChanged

        ' Text set by code, such as after a grid selection, arrives while the box lacks focus. It
        ' then shows an existing pair, so only Delete is offered.
        If Not CType(sender, TextBox).Focused Then
            cmdAdd.Enabled = False
            cmdReplace.Enabled = False
            cmdDelete.Enabled = True
            Return
        End If

        cmdDelete.Enabled = m_AutoCorrect.ContainsKey(txtBadWord.Text.Trim)
        ' Replace needs an existing key and a non-blank correction that is not already the value
        ' of any pair. For example, with "teh"→"the" stored, typing "the" as the correction keeps
        ' Replace off.
        cmdReplace.Enabled = cmdDelete.Enabled AndAlso txtGoodWord.Text.Trim <> "" AndAlso Not m_AutoCorrect.ContainsValue(txtGoodWord.Text.Trim)
        ' Add needs a non-blank key that is not yet present and a non-blank correction.
        cmdAdd.Enabled = txtBadWord.Text.Trim <> "" AndAlso Not m_AutoCorrect.ContainsKey(txtBadWord.Text.Trim) AndAlso txtGoodWord.Text.Trim <> ""

    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If m_AutoCorrect.ContainsKey(txtBadWord.Text.Trim) Then
            Beep()
            Return
        End If
        m_AutoCorrect.Add(txtBadWord.Text.Trim, txtGoodWord.Text.Trim)
        ' The sorted position of the new key is the grid row to insert at.
        Dim i As Integer = Array.IndexOf(m_AutoCorrect.Keys.ToArray, txtBadWord.Text.Trim)
        m_Exit = True
        Grid.Rows.Insert(i)
        Grid.Rows(i)(0) = txtBadWord.Text.Trim
        Grid.Rows(i)(1) = txtGoodWord.Text.Trim

        cmdDelete.Enabled = m_AutoCorrect.Count > 0
        cmdAdd.Enabled = False
        m_Exit = False
        Grid.Select(i, 0, True)
        Grid.Focus()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        If Not m_AutoCorrect.ContainsKey(txtBadWord.Text.Trim) Then Return
        m_Exit = True
        ' The index is taken before removal, while the key is still in the dictionary.
        Dim i As Integer = Array.IndexOf(m_AutoCorrect.Keys.ToArray, txtBadWord.Text.Trim)
        Grid.Rows.Remove(i)
        m_AutoCorrect.Remove(txtBadWord.Text.Trim)

        ' True when rows remain. In that case, the grid's selection after the removal supplies the
        ' pair shown next.
        If i > 0 OrElse m_AutoCorrect.Count > 0 Then
            txtBadWord.Text = Grid.Rows(Grid.RowSel)(0).ToString
            txtGoodWord.Text = Grid.Rows(Grid.RowSel)(1).ToString
            txtBadWord.SelectionStart = 0
            txtBadWord.SelectionLength = txtBadWord.TextLength + 1

            Grid.Select(Grid.RowSel, 0, True)
        Else
            ' The list is now empty, so the boxes are cleared and Delete is disabled.
            txtBadWord.Text = ""
            txtGoodWord.Text = ""
            cmdDelete.Enabled = False
        End If

        Grid.Focus()
        m_Exit = False
    End Sub

    Private Sub cmdReplace_Click(sender As Object, e As EventArgs) Handles cmdReplace.Click
        If Not m_AutoCorrect.ContainsKey(txtBadWord.Text.Trim) Then
            Beep()
            Return
        End If

        m_Exit = True
        ' Only the correction changes, so the row keeps its place.
        Dim i As Integer = Array.IndexOf(m_AutoCorrect.Keys.ToArray, txtBadWord.Text.Trim)
        Grid.Rows(i)(1) = txtGoodWord.Text.Trim
        m_AutoCorrect(txtBadWord.Text.Trim) = txtGoodWord.Text.Trim
        cmdReplace.Enabled = False
        m_Exit = False
        Grid.Select(i, 0, True)
        Grid.Focus()

    End Sub

    Private Sub cmdReset_Click(sender As Object, e As EventArgs) Handles cmdReset.Click

        Try

            m_Exit = True

            ' The resource name is built from the lowercased enum name. The generic list is used
            ' when that lookup finds nothing or throws MissingManifestResourceException.
            Dim ci As String = [Enum].GetName(GetType(LanguageType), m_LanguageType)
            Dim xmlDoc As New XmlDocument
            Try
                Dim xmlText As String = mainres.GetString("auto.correct." & ci.ToLower & ".xml")
                If xmlText Is Nothing Then xmlText = mainres.GetString("auto.correct.xml")
                xmlDoc.LoadXml(xmlText)
            Catch ex As System.Resources.MissingManifestResourceException
                xmlDoc.LoadXml(mainres.GetString("auto.correct.xml"))
            End Try

            ' The loaded document is written to a temp file so DataTable.ReadXml can read it.
            ' Finally deletes the file even if reading fails.
            Dim tmpFile As String = My.Computer.FileSystem.GetTempFileName
            Dim dtt As New DataTable
            Try
                xmlDoc.Save(tmpFile)
                dtt.ReadXml(tmpFile)
            Finally
                My.Computer.FileSystem.DeleteFile(tmpFile)
            End Try

            m_AutoCorrect = New SortedDictionary(Of String, String)
            Grid.Rows.RemoveRange(0, Grid.Rows.Count)

            For Each item As DataRow In dtt.Rows

                ' Each row must have ErrorToBeCorrected and Correction columns; a repeated
                ' misspelling keeps its first correction.
                If m_AutoCorrect.ContainsKey(item("ErrorToBeCorrected").ToString) Then Continue For
                m_AutoCorrect.Add(item("ErrorToBeCorrected").ToString, item("Correction").ToString)

                With Grid.Rows.Add
                    .Item(0) = item("ErrorToBeCorrected").ToString
                    .Item(1) = item("Correction").ToString
                End With

            Next

            m_Exit = False
            ' Clearing m_IsLoaded lets the Activated handler redo its first-row selection.
            m_IsLoaded = False
            frmAutoCorrect_Activated(Nothing, Nothing)
        Catch ex As Exception
            ' Any failure is logged, and the flag is released so the grid responds to selection
            ' again.
            m_Exit = False
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try
    End Sub

    ''' <summary>
    ''' Finding the text with the Rowindex
    ''' </summary>
    Private Function GetRowIndex(ByVal Text As String) As Integer
        ' Scans column 0 for an exact match and moves the grid's current row to it. If nothing
        ' matches, it returns the selected row.
        With Grid
            Dim CurrentText As String = ""
            For i As Integer = 0 To .Rows.Count - 1
                CurrentText = .Rows(i)(0).ToString
                If .Rows(i)(0).ToString = Text Then
                    .Row = i
                    Return i
                End If
            Next
            Return .RowSel
        End With
    End Function

    ''' <summary>
    ''' Language and culture are taken here because Load reads both.
    ''' </summary>
    Sub New(LanguageType As LanguageType, Culture As CultureInfo)
        InitializeComponent()
        m_LanguageType = LanguageType
        m_Culture = Culture
    End Sub

End Class
