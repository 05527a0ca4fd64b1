' Lets the user pick columns of a DataFrame passed in with a workbook, transposes them, and pastes
' the result to the right of the used columns of a chosen or new sheet in that workbook. The
' constructor stores the book, the frame and the active column index. Load fills the column list
' and the sheet combo from these, keeping each DFColumn and SheetView in its item's Tag.
' OK_Button_Click reads those tags back, builds and transposes a new frame, writes the data and
' any chosen headers, and then closes the form whether or not it succeeded.
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinTree
Imports FarPoint.Win.Spread 

Imports System.Drawing
Imports System.ComponentModel

Imports CenterSpace.NMath.Matrix
Imports CenterSpace.NMath.Stats
Imports CenterSpace.NMath.Core


Public Class frmColumnTranspose

    Dim m_DataFrame As DataFrame
    Private m_loading As Boolean = True
    Private m_Book As FpSpread
    Private m_ActiveColIndex As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Me.lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(XVST.mainres.GetString("stat.select"), MsgBoxStyle.Information)
            Me.lvwColumns.Focus()
            Exit Sub
        End If
        Try
            Dim _DataFrame As DataFrame
            Dim _sht As SheetView
            Dim i As Integer
            Try
                Cursor = Cursors.WaitCursor
                If Me.cboSheet.SelectedItem Is Nothing Then
                    _sht = New SheetView
                    _sht.SheetName = Me.cboSheet.Text.Trim
                    If _sht.SheetName = "" Then _sht.SheetName = VST.SheetGetFreeName(m_Book.Sheets, "")
                Else
                    _sht = CType(Me.cboSheet.SelectedItem.Tag, SheetView)
                End If

                'copy data into new sheet
                _DataFrame = New DataFrame
                For Each lvw As UltraListViewItem In Me.lvwColumns.SelectedItems()
                    _DataFrame.AddColumn(CType(lvw.Tag, CenterSpace.NMath.Stats.DFColumn))
                Next
                ' Each selected column becomes one row of the result, so 3 selected columns of 10
                ' rows give a frame of 3 rows and 10 columns; the first source column's values are
                ' passed to the constructor as strings.
                _DataFrame = New DataFrame(_DataFrame.ToDoubleMatrix().Transpose(), m_DataFrame(0).ToStringArray)

                With _sht
                    ' i keeps the last used column from before the paste, because the
                    ' column-header paste below needs the same start column after the data paste
                    ' has moved it; with data in columns 0 to 2, i is 2 and pasting starts at
                    ' column 3.
                    i = .GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
                    ' Grows the sheet so the pasted block fits; with i = 2 and 10 result columns,
                    ' the sheet gets at least 14 columns.
                    .ColumnCount = Math.Max(CInt(.ColumnCount), _DataFrame.Cols + (.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 2))
                    .RowCount = Math.Max(CInt(.RowCount), _DataFrame.Rows)

                    .SetClipValue(-1, 1 + .GetLastNonEmptyColumn(NonEmptyItemFlag.Data), -1, _DataFrame.Cols + 1, _DataFrame.ToString(False, False, vbTab))
                    If Me.chkRowHeader.Checked Then
                        ' The active sheet's row header labels come back one per line; turning
                        ' line breaks into tabs spreads them across the headers of the new
                        ' columns.
                        .ColumnHeader.SetClipValue(0, 1 + i, 1, _DataFrame.Cols + 1, m_Book.ActiveSheet.RowHeader.GetClipValue(-1, 0, -1, 1).Replace(vbCrLf, vbTab))
                    End If
                    If Me.chkColumnHeader.Checked Then
                        ' Runs after the data paste, so the row count follows the rows now filled.
                        ' The headers of the selected columns are joined into lines so each header
                        ' lands on its own row.
                        Dim _hdr As New System.Collections.Generic.List(Of String)
                        For Each lvw As UltraListViewItem In Me.lvwColumns.SelectedItems()
                            ' List item index k matches sheet column k, as Load pairs them.
                            _hdr.Add(m_Book.ActiveSheet.ColumnHeader.GetClipValue(0, lvw.Index, 1, 1).TrimEnd(ControlChars.Cr, ControlChars.Lf))
                        Next
                        .RowHeader.SetClipValue(0, 0, 1 + .GetLastNonEmptyRow(NonEmptyItemFlag.Data), 1, String.Join(vbCrLf, _hdr.ToArray()))
                    End If
                End With

                ' A new sheet joins the book only after it has been filled, so an exception above
                ' leaves no new sheet behind.
                If Me.cboSheet.SelectedItem Is Nothing Then m_Book.Sheets.Add(_sht)
                m_Book.ActiveSheet = _sht
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Catch ex As Exception
                ' Any failure is logged and reported as Cancel; the outer Finally still closes the
                ' form.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        Finally
            Me.Close()
        End Try


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColumnTranspose_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_loading = False
    End Sub

    Private Sub frmColumnTranspose_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' The default help is cancelled, and the topic is named from the form name, so
        ' frmColumnTranspose opens ColumnTranspose.htm.
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub
    Private Sub frmColumnTranspose_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmColumnTranspose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim _col As Columns = m_Book.ActiveSheet.Columns
        Dim i As Integer
        Dim _item As UltraListViewItem

        ' Frame column 0 is not listed; frame column i is shown with the image of sheet column i -
        ' 1, and its DFColumn is kept in Tag for OK to read.
        For i = 1 To m_DataFrame.Cols - 1
            _item = Me.lvwColumns.Items.Add("")
            _item.Appearance.Image = VST.ColumnGetImage(_col(i - 1))
            _item.Value = m_DataFrame.Item(i).Label
            _item.Tag = m_DataFrame.Item(i)
            _item = Nothing
        Next


        Dim _sht As SheetView
        For Each _sht In m_Book.Sheets
            With cboSheet.Items.Add(_sht.SheetName)
                .DisplayText = _sht.SheetName
                .Appearance.Image = My.Resources.sheet16.ToBitmap
                ' Tag holds the SheetView so OK can write to it directly; when nothing in the
                ' combo is selected, OK builds a new sheet.
                .Tag = _sht
            End With
        Next

        'select first column
        If m_ActiveColIndex < Me.lvwColumns.Items.Count Then
            ' This runs only when the active sheet column has a matching list item; the loop then
            ' runs AddSelectedItem once for each column before it.
            Me.lvwColumns.SelectedItems.Add(Me.lvwColumns.Items(m_ActiveColIndex))
            For i = 0 To m_ActiveColIndex - 1
                Me.lvwColumns.PerformAction(UltraListViewAction.AddSelectedItem)
            Next
        End If

        Me.lvwColumns.MainColumn.Text = lvwColumns.Text

    End Sub

    Private Sub cboSheet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSheet.Leave
        ' Trimming here keeps the typed name in line with the trimmed text OK uses to name a new
        ' sheet.
        Me.cboSheet.Text = Me.cboSheet.Text.Trim
    End Sub

    Public Sub New(ByVal _book As FpSpread, ByVal df As DataFrame)

        ' This call is required by the designer.
        InitializeComponent()

        m_DataFrame = df
        m_Book = _book
        ' Read here, before Load, which uses it to preselect the matching list item.
        m_ActiveColIndex = _book.ActiveSheet.ActiveColumnIndex
    End Sub

End Class
