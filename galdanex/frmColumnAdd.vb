' A dialog that inserts one or more new columns into the active sheet of a spreadsheet control.
' They go either before a chosen existing column or after the last column holding data. On load,
' the list is filled with one entry per column up to the last data column, followed by an end
' entry whose Tag is Nothing. The column that was active when the dialog was built is preselected,
' and the cell type combo is filled. On OK, the chosen entry, count, type and name are applied.
' The form then closes with OK, or with Cancel after logging any exception.
Imports FarPoint.Win.Spread
Imports Translations = galdanex.XVST.mainres
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win

Partial Public Class frmColumnAdd


    Private m_Book As FarPoint.Win.Spread.FpSpread
    Private m_Column As Column

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Nothing is inserted until an entry is selected. Focus goes back to the list so the user
        ' can pick one.
        If lvwColumns.SelectedItems.Count < 1 Then
            MsgBox(Translations.GetString("stat.select"), MsgBoxStyle.Information)
            lvwColumns.Focus()
            Return
        End If

        Try
            Dim col As Column
            Dim start, iLabel As Integer

            Me.Cursor = Cursors.WaitCursor

            txtName.Text = txtName.Text.Trim

            With m_Book.ActiveSheet

                ' The branch depends on the active item's Tag. A Column means insert before it.
                ' The end entry, whose Tag is Nothing, means append.
                If TypeOf lvwColumns.ActiveItem.Tag Is Column Then

                    '''' Get Left and Right X
                    start = CType(lvwColumns.ActiveItem.Tag, Column).Index
                    ' The range spans count columns starting at the chosen one. For example, start
                    ' 3 and count 2 give columns 3 and 4. Add inserts new columns there, pushing
                    ' the existing ones to the right.
                    col = .Columns(start, start + CInt(txtCount.Value) - 1)

                    '''' Insert Column
                    col.Add()
                Else

                    ' If the last data column is 4, appending starts at column 5.
                    start = .GetLastNonEmptyColumn(NonEmptyItemFlag.Data) + 1

                    ' The sheet only grows when needed. Starting at 5 with a count of 3 requires
                    ' at least 8 columns.
                    .ColumnCount = Math.Max(.ColumnCount, start + CInt(txtCount.Value))
                    col = .Columns(start, start + CInt(txtCount.Value) - 1)

                End If
                col.CellType = VST.ColumnCellType(cboVariableType.SelectedItem.DataValue)

                ' Labels are assigned one column at a time. Each call to ColumnGetFreeLabel
                ' therefore runs after the earlier new columns already carry their labels.
                For iLabel = col.Index To col.Index2 Step 1
                    .Columns(iLabel).Label = VST.ColumnGetFreeLabel(.Columns, txtName.Text)
                Next iLabel

                ' Row 0 of the first new column becomes the active cell, and the view then scrolls
                ' to it.
                .SetActiveCell(0, col.Index, True)


            End With

            m_Book.ShowActiveCell(VerticalPosition.Top, HorizontalPosition.Right)
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Any failure during the insert leaves the dialog result as Cancel and logs the
            ' exception.
            DialogResult = Windows.Forms.DialogResult.Cancel
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            Me.Close()

        End Try

        If DialogResult <> Windows.Forms.DialogResult.Cancel Then DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmColumnAdd_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' The default help behaviour is suppressed. The topic file comes from the form name
        ' without "frm", so "frmColumnAdd" opens "ColumnAdd.htm".
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnAdd_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmColumnAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim col As Column, i As Integer

        For Each col In m_Book.ActiveSheet.Columns
            ' Listing stops after the last data column, so each list index equals its column's
            ' index.
            If col.Index > m_Book.ActiveSheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then Exit For
            With lvwColumns.Items.Add("")
                .Appearance.Image = VST.ColumnGetImage(col)
                .Value = col.Label
                .Tag = col
            End With
        Next col
        ' Choosing this end entry, whose Tag is Nothing, makes OK take the append path.
        With lvwColumns.Items.Add("")
            .Appearance.Image = VST.ColumnGetImage(Nothing)
            .Value = Translations.GetString("Column.Copy.End")
            .Tag = Nothing
        End With
        ' The active column is only preselected when its index falls within the list, which
        ' includes the end entry.
        If m_Column.Index < lvwColumns.Items.Count Then
            For i = 0 To m_Column.Index - 1
                lvwColumns.PerformAction(UltraListViewAction.ActiveItemLast)

            Next i
            lvwColumns.SelectedItems.Add(lvwColumns.Items(m_Column.Index), True)
            lvwColumns.ActiveItem = lvwColumns.Items(m_Column.Index)
        End If
        ''
        With cboVariableType.Items
            .Add(VST.ColumnType.None, Translations.GetString("variable.celltype.none")).Appearance.Image = My.Resources.celltype_none_16.ToBitmap
            .Add(VST.ColumnType.Text, Translations.GetString("variable.celltype.text")).Appearance.Image = My.Resources.celltype_text_16.ToBitmap
            .Add(VST.ColumnType.Number, Translations.GetString("variable.celltype.number")).Appearance.Image = My.Resources.celltype_number_16.ToBitmap
            .Add(VST.ColumnType.Factor, Translations.GetString("variable.celltype.factor")).Appearance.Image = My.Resources.celltype_factor_16.ToBitmap
            .Add(VST.ColumnType.General, Translations.GetString("variable.celltype.general")).Appearance.Image = My.Resources.celltype_general_16.ToBitmap
            .Add(VST.ColumnType.Currency, Translations.GetString("variable.celltype.currency")).Appearance.Image = My.Resources.celltype_currency_16.ToBitmap
            .Add(VST.ColumnType.DateTime, Translations.GetString("variable.celltype.datetime")).Appearance.Image = My.Resources.celltype_datetime_16.ToBitmap
            .Add(VST.ColumnType.Percentage, Translations.GetString("variable.celltype.percent")).Appearance.Image = My.Resources.celltype_percentage_16.ToBitmap
            .Add(VST.ColumnType.Mask, Translations.GetString("variable.celltype.mask")).Appearance.Image = My.Resources.celltype_mask_16.ToBitmap
            .Add(VST.ColumnType.CheckBox, Translations.GetString("variable.celltype.checkbox")).Appearance.Image = My.Resources.celltype_checkbox_16.ToBitmap
            .Add(VST.ColumnType.Empty, Translations.GetString("variable.celltype.empty")).Appearance.Image = My.Resources.celltype_empty_16.ToBitmap
        End With
        ' Index 0 is the first item added, so the type defaults to None.
        cboVariableType.SelectedIndex = 0
        txtCount.MaxValue = Int32.MaxValue
        lvwColumns.MainColumn.Text = lvwColumns.Text
    End Sub

    Public Sub New(ByVal _book As FpSpread)
        MyBase.New()
        InitializeComponent()
        ' The active column is captured here, before Load runs, so Load can preselect it.
        Me.m_Column = _book.ActiveSheet.ActiveColumn
        Me.m_Book = _book
    End Sub
End Class
