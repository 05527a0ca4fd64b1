' Lets the user pick columns of the active sheet and check their first rows against each column's
' validation, reporting the first failure found. The constructor keeps the spreadsheet and its
' active column. Load lists the sheet's data columns, with each list item carrying its Column in
' Tag, and proposes a row count. The OK click walks the selected items and hands each cell test to
' CheckCell on the frmBook that owns the spreadsheet.
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinListView

Public Class frmColumnValidate

#Region "Local Variable"
    Dim m_loading As Boolean = True
    ''' <summary>
    ''' Spreadsheet whose active sheet is listed and checked; OK casts its owning form to frmBook,
    ''' and a failed cast ends in the Catch branch.
    ''' </summary>
    Private m_Book As FpSpread
    ''' <summary>
    ''' Active column captured at construction, which Load compares with list positions to preselect
    ''' the matching item.
    ''' </summary>
    Private m_ActiveColIndex As Integer
#End Region

#Region "Form Event"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' At least one column must be chosen; otherwise the dialog stays open with focus back on
        ' the list.
        If lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor
            ' Layout is suspended while cells are made active and selected, and it resumes in
            ' Finally even after an error.
            m_Book.SuspendLayout()

            With m_Book.ActiveSheet
                .SuspendFormulaParsing()
                Dim itm As UltraListViewItem
                Dim oColumn As Column
                ' The first rows (Row count) of each chosen column that holds a validation are
                ' checked as a cell is checked when it is left; the first invalid cell becomes the
                ' active one and is told, and with the check box every invalid cell is selected.
                Dim book As frmBook = CType(m_Book.FindForm(), frmBook)
                Dim message As String = "", sound As VST.CommonSound
                For Each itm In lvwColumns.SelectedItems
                    oColumn = itm.Tag
                    ' Columns whose Tag holds no VSTValidation have nothing to check, so a
                    ' selection made only of such columns ends in the no-errors message.
                    If Not TypeOf oColumn.Tag Is VSTValidation Then Continue For
                    ' Rows count from zero, so a row count of 10 checks rows 0 to 9 of each
                    ' column.
                    For row As Integer = 0 To CInt(txtRowCount.Value) - 1
                        Dim event_name As VST.CommonSound
                        ' An empty result means the cell passed; otherwise the text is the message
                        ' to show and event_name picks the sound for it.
                        Dim msg As String = book.CheckCell(row, oColumn.Index, event_name)
                        If msg = "" Then Continue For
                        If message = "" Then message = msg : sound = event_name : .SetActiveCell(row, oColumn.Index, True)
                        If CheckBox1.Checked Then .AddSelection(row, oColumn.Index, 1, 1)
                    Next
                Next
                .ResumeFormulaParsing()
                If message <> "" Then
                    m_Book.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
                    ' The sound plays only when that event is enabled in the options.
                    If VST.OptionData.Events(sound).Selected Then VST.OptionData.Events(sound).Sound.Play()
                    MsgBox(message, MsgBoxStyle.Information, XVST.mainres.GetString("error.validation.caption"))
                Else
                    MsgBox(XVST.mainres.GetString("error.validation.none"), MsgBoxStyle.Information, XVST.mainres.GetString("error.validation.caption"))
                End If
            End With
            ' OK is returned even when invalid cells were found; Cancel marks only an exception,
            ' which is logged through VST.WriteLogMessages.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            m_Book.ResumeLayout()
            Cursor = Cursors.Default
            ' The dialog closes whatever the outcome, including after an exception.
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColumnValidate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmColumnValidate_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the form's own help mode; the topic name is the form name
        ' without frm, so a form named frmColumnValidate opens ColumnValidate.htm.
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub


    Private Sub frmColumnTranspose_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnValidate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oColumn As Column
        For Each oColumn In m_Book.ActiveSheet.Columns
            ' Listing stops at the first column beyond the last one that holds data.
            If oColumn.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For

            With lvwColumns.Items.Add("")
                .Appearance.Image = VST.ColumnGetImage(oColumn)
                .Value = oColumn.Label
                .Tag = oColumn
            End With
        Next
        lvwColumns.PerformAction(UltraListViewAction.SelectFirstItem)
        txtRowCount.MaxValue = Integer.MaxValue
        ' The default count covers every row up to the last one holding data, so a last data row
        ' at index 9 gives 10.
        txtRowCount.Value = m_Book.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

        ' The active column is preselected only if its index falls within the listed items, and it
        ' is added to the selection made above.
        If m_ActiveColIndex < lvwColumns.Items.Count Then
            lvwColumns.SelectedItems.Add(lvwColumns.Items(m_ActiveColIndex))
            For intIndex As Integer = 0 To m_ActiveColIndex - 1
                lvwColumns.PerformAction(UltraListViewAction.ScrollUpItem)
            Next
        End If
        lvwColumns.MainColumn.Text = lvwColumns.Text
    End Sub

    Sub New(ByVal _book As FpSpread)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_Book = _book
        m_ActiveColIndex = _book.ActiveSheet.ActiveColumnIndex
    End Sub

#End Region

End Class
