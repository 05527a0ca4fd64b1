' A dialog that writes a chosen R data frame to a delimited text, DBF or Stata file by building
' one R command string and handing it to RSource. Load fills the data frame list and the format
' combo and proposes a path in My Documents; later selection changes keep the path's folder but
' swap its name or extension. m_Loading stays True until Load finishes, so handlers fired while
' the form fills its controls do nothing. OK checks the folder, then WriteDataset builds the
' command from m_iType, m_Separator and the option controls of the current format.
Imports System.IO
Imports System.ComponentModel

Public Class frmExportDataset
    Private dlgSaveFile As New SaveFileDialog
    Private m_Loading As Boolean = True
    ''' <summary>
    ''' Current export format; set at the end of Load and on each combo change, and read by OK, help
    ''' and WriteDataset.
    ''' </summary>
    Private m_iType As ieType
    ''' <summary>
    ''' Backslash-t is placed inside an R string literal, where R reads it as a tab.
    ''' </summary>
    Private m_Separator As String = "\t"
    ''' <summary>
    ''' Passed to RSource alongside each built command.
    ''' </summary>
    Public mCommand As New List(Of String)

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Try
            ' Keeps the typed folder and base name but forces the current format's extension, so
            ' "C:\out\cars.csv" becomes "C:\out\cars" plus m_iType.Extension.
            Dim strPath As String = Path.GetDirectoryName(txtFileName.Text.Trim) & "\" & Path.GetFileNameWithoutExtension(txtFileName.Text.Trim) & m_iType.Extension

            If Directory.Exists(Path.GetDirectoryName(strPath)) = False Then
                ' Resource text marks line breaks with a literal \n, turned into CRLF here.
                MsgBox(mainres.GetString("error.folder.bad").Replace("\n", vbCrLf), MsgBoxStyle.Exclamation)
                With txtFileName
                    .SelectionStart = 0
                    .SelectionLength = .TextLength
                    .Focus()
                End With
                Exit Sub '-----> EXIT SUB
            End If

            WriteDataset(strPath)
        Catch ex As Exception
            ' On an exception the dialog stays open, because Exit Sub skips the OK result below.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Exit Sub
        End Try

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmExportDataset_HelpButtonClicked(sender As System.Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-button handling; the R help page for the current
        ' format's writer is requested instead.
        e.Cancel = True
        If RStatconnInstalled() Then
            Select Case m_iType.Mode
                Case ieMode.SheetText
                    RHelpRequest("write.table", "")
                Case ieMode.SheetDBase
                    RHelpRequest("write.dbf", "foreign")
                Case ieMode.SheetStata
                    RHelpRequest("write.dta", "foreign")
                Case Else
                    RHelpRequest("help(, package = foreign)", "")
            End Select
        End If
    End Sub

    Private Sub frmExportDataset_HelpRequested(sender As System.Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marked handled so F1 is not passed on; the same format-to-page mapping as the help
        ' button is used.
        hlpevent.Handled = True
        If RStatconnInstalled() Then
            Select Case m_iType.Mode
                Case ieMode.SheetText
                    RHelpRequest("write.table", "")
                Case ieMode.SheetDBase
                    RHelpRequest("write.dbf", "foreign")
                Case ieMode.SheetStata
                    RHelpRequest("write.dta", "foreign")
                Case Else
                    RHelpRequest("help(, package = foreign)", "")
            End Select
        End If
    End Sub

    Private Sub frmExportDataset_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        UpdateDataFrame()

        ' Fallback file name when no data frame is selected; UpdateDataFrame selects index 0 when
        ' the list is not empty, so Items(0) is the selected entry.
        Dim _data As String = "data"
        If lstDataFrame.SelectedIndex <> -1 Then
            _data = lstDataFrame.Items(0).ToString
        End If

        'Combobox
        cboType.DisplayMember = "Text"
        With cboType.Items
            .Add(New ieType(ieMode.SheetText, ""))
            .Add(New ieType(ieMode.SheetDBase, ""))
            .Add(New ieType(ieMode.SheetStata, ""))
        End With
        ' Runs while m_Loading is True, so cboType_SelectedIndexChanged does not rewrite the
        ' still-empty file name.
        cboType.SelectedIndex = 0

        'Dlg file
        With dlgSaveFile
            .Filter = mainres.GetString("filter.txt.csv.tsv") & "|" & _
                        mainres.GetString("filter.dbf") & "|" & _
                        mainres.GetString("filter.dta") & "|" & _
                        mainres.GetString("filter.all")
        End With
        txtFileName.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & _data & DirectCast(cboType.SelectedItem, ieType).Extension

        ' Clearing m_Loading last turns on the change handlers only after every control has its
        ' first value.
        m_iType = DirectCast(cboType.SelectedItem, ieType)
        m_Loading = False
    End Sub

    Private Sub cmdBrowse_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse.Click
        With dlgSaveFile
            ' Only the base name is offered, so the dialog's filter and extension decide the rest.
            .FileName = Path.GetFileNameWithoutExtension(txtFileName.Text)
            ' Replaces the combined filter set in Load with the current format's filter alone.
            .Filter = CType(cboType.SelectedItem, ieType).Filter

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtFileName.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cboType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboType.SelectedIndexChanged
        If m_Loading Then Exit Sub
        ' Swaps only the extension, so a path the user typed or browsed keeps its folder and name.
        txtFileName.Text = Path.ChangeExtension(txtFileName.Text.Trim, CType(cboType.SelectedItem, ieType).Extension)

        m_iType = DirectCast(cboType.SelectedItem, ieType)
        Select Case m_iType.Mode
            Case ieMode.SheetText
                tabOptions.SelectedTab = tbpSheetText.Tab
            Case ieMode.SheetDBase
                tabOptions.SelectedTab = tbpSheetDBase.Tab
            Case ieMode.SheetStata
                tabOptions.SelectedTab = tbpSheetStata.Tab
        End Select
    End Sub

    Private Sub rdbDelimiterVariable_ValueChanged(sender As System.Object, e As System.EventArgs) Handles rdbDelimiterVariable.ValueChanged
        If m_Loading Then Exit Sub
        ' Indexes 0 to 3 are fixed separators; any higher index takes the custom text box value.
        Select Case rdbDelimiterVariable.CheckedIndex
            Case 0
                m_Separator = "\t"
            Case 1
                m_Separator = " "
            Case 2
                m_Separator = ","
            Case 3
                m_Separator = ";"
            Case Else
                m_Separator = txtVariableDelimiter.Text
        End Select
    End Sub

    Private Sub lstDataFrame_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstDataFrame.SelectedIndexChanged
        If m_Loading Then Exit Sub
        ' Keeps the current folder and renames the file after the chosen data frame, with the
        ' current format's extension.
        txtFileName.Text = Path.GetDirectoryName(txtFileName.Text) & "\" & lstDataFrame.SelectedItem.ToString & CType(cboType.SelectedItem, ieType).Extension
    End Sub

#Region "Functions"
    Private Function UpdateDataFrame() As Boolean
        Try
            ' A Nothing list leaves the list box empty and returns False; otherwise names are
            ' appended and the first one selected.
            Dim _list As List(Of String) = RGetDataFrameList(False)
            If _list Is Nothing Then Return False

            lstDataFrame.Items.AddRange(_list.ToArray)
            If lstDataFrame.Items.Count > 0 Then lstDataFrame.SelectedIndex = 0

            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    Private Function WriteDataset(ByVal _file As String) As Boolean
        Cursor.Current = Cursors.WaitCursor

        Try
            If lstDataFrame.SelectedItem Is Nothing Then Return False

            Dim _dataframe As String = lstDataFrame.SelectedItem.ToString
            ' R needs forward slashes and a quoted string, so "C:\out\cars.txt" becomes
            ' "C:/out/cars.txt" with surrounding double quotes.
            _file = Chr(34) & _file.Replace("\", "/") & Chr(34)

            Dim _cmd As New List(Of String)
            ' Package list handed to RSource; DBF and Stata writers need foreign, while the text
            ' branch clears it.
            Dim _p As New List(Of String)(New String() {"foreign"})

            Select Case m_iType.Mode
                Case ieMode.SheetText
                    ' Re-reads the custom separator here because the text box may have been edited
                    ' after its radio option was chosen.
                    If rdbDelimiterVariable.CheckedIndex > 3 Then m_Separator = txtVariableDelimiter.Text
                    ' Boolean.ToString gives "True"/"False", upper-cased to R's TRUE/FALSE;
                    ' embedded double quotes are backslash-escaped so a separator a"b is sent as
                    ' "a\"b".
                    _cmd.Add("write.table(" & _dataframe & "," & _
                                             _file & ", quote = " & chkQuote.Checked.ToString.ToUpper & _
                                             ", col.names = " & chkCol_Names.Checked.ToString.ToUpper & _
                                             ", row.names = " & chkRow_Names.Checked.ToString.ToUpper & _
                                             ", sep = " & Chr(34) & m_Separator.Replace(Chr(34), "\" & Chr(34)) & Chr(34) & _
                                             ", na = " & Chr(34) & txtNa_Strings.Text.Replace(Chr(34), "\" & Chr(34)) & Chr(34) & _
                                             ", dec = " & Chr(34) & txtDec.Text.Replace(Chr(34), "\" & Chr(34)) & Chr(34) & ")")
                    _p.Clear()

                Case ieMode.SheetDBase
                    _cmd.Add("write.dbf(" & _dataframe & "," & _
                                            _file & ", factor2char =" & chkFactor2Char.Checked.ToString.ToUpper & _
                                            ", max_nchar = " & txtMax_Nchar.Value.ToString & ")")

                Case ieMode.SheetStata
                    _cmd.Add("write.dta(" & _dataframe & "," & _
                                            _file & ", convert.dates = " & chkConvert_Dates.Checked.ToString.ToUpper & _
                                            ", convert.factors = " & txtConvert_Factors.Value.ToString & ")")
            End Select

            ' When RSource returns False, the dialog closes itself with an OK result before
            ' returning False.
            If RSource(_cmd, mCommand, _p, False) = False Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Return False
            End If

            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' Restores the cursor on every exit path, including the early return and exceptions.
            Cursor.Current = Cursors.Default
        End Try
    End Function
#End Region
End Class
