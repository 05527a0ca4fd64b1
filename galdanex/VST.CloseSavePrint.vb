' Closes, saves and prints the open documents of a project, and counts clipboard lines. CloseAll,
' SaveAll and PrintAll choose a branch by comparing their argument by reference with the "Book",
' "Chart", "Report", "Script" and "Misc" nodes of the main form's project tree. Book documents
' come from that node's children, while every other category walks the main list view's items and
' casts each item's Tag to that category's form type. PrintAll shares one PrinterSettings across a
' whole batch, and Print handles one item with the caller choosing whether a dialog appears.
' Sheet-based output is printed from a cloned or newly built SheetView, through a temporary
' FpSpread or through m_book.
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text
Imports ADODB
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinListView
Imports Microsoft.Office.Interop
Imports RTF
Imports NMath
Imports NMathFunctions
Imports NMathStats
Imports NMathStats.MTRandom
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports ShellControl
Imports System.Drawing.Drawing2D
Imports Infragistics.Win.Misc
Imports FarPoint.Win.Spread
Imports C1.Win.C1Chart
Imports FarPoint.Win.Spread.CellType
Imports Infragistics.Win.UltraWinEditors
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports Syncfusion.Windows.Forms.Edit
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.SupportDialogs.FileDialog

Partial Public Module VST

    ''' <summary>
    ''' Pastes the clipboard into a throwaway multiline TextBox, trims it and returns the line count
    ''' minus one, which is the number of line breaks between the first and last non-blank text. For
    ''' example, "1 2\r\n3 4\r\n" trims to two lines, so the result is 1.
    ''' </summary>
    Public Function GetClipboardLength() As Integer
        Dim m_Temp As TextBox = New TextBox
        m_Temp.Multiline = True
        m_Temp.Paste()
        ' Trimming drops a trailing newline so it does not add an empty last line. Untrimmed,
        ' "a\r\nb\r\n" gives 3 lines and a result of 2; trimmed, it gives 2 lines and a result of
        ' 1.
        m_Temp.Text = m_Temp.Text.Trim
        Return m_Temp.Lines.Length - 1
    End Function
    ''' <summary>
    ''' The argument must be the node object itself, because Is compares references. Any other
    ''' object matches no branch, and the function still returns True, as it does in every path.
    ''' </summary>
    Public Function CloseAll(ByVal _item As Object) As Boolean

        If _item Is frmMain.tvwProject.Nodes("Book") Then
            ' Counting down keeps the remaining indexes valid if closing a form removes its entry
            ' from the collection during the loop.
            For i As Integer = frmMain.tvwProject.Nodes("Book").Nodes.Count - 1 To 0 Step -1
                CType(frmMain.tvwProject.Nodes("Book").Nodes(i).Tag, frmBook).Close()
            Next
        ElseIf _item Is frmMain.tvwProject.Nodes("Chart") Then
            ' Chart, Report, Script and Misc read lvwProject.Items rather than the node's
            ' children, so the list view must be showing the chosen category. A Tag of another
            ' form type makes CType throw InvalidCastException.
            For i As Integer = frmMain.lvwProject.Items.Count - 1 To 0 Step -1
                CType(frmMain.lvwProject.Items(i).Tag, frmChart).Close()
            Next
        ElseIf _item Is frmMain.tvwProject.Nodes("Report") Then
            For i As Integer = frmMain.lvwProject.Items.Count - 1 To 0 Step -1
                CType(frmMain.lvwProject.Items(i).Tag, frmReport).Close()
            Next
        ElseIf _item Is frmMain.tvwProject.Nodes("Script") Then
            For i As Integer = frmMain.lvwProject.Items.Count - 1 To 0 Step -1
                CType(frmMain.lvwProject.Items(i).Tag, frmScript).Close()
            Next
        ElseIf _item Is frmMain.tvwProject.Nodes("Misc") Then
            For i As Integer = frmMain.lvwProject.Items.Count - 1 To 0 Step -1
                ' Misc mixes item kinds: a frmGrid closes its form, an MdiChildForm closes its
                ' docking Pane, and any other Tag is skipped.
                If TypeOf frmMain.lvwProject.Items(i).Tag Is frmGrid Then
                    CType(frmMain.lvwProject.Items(i).Tag, frmGrid).Close()
                ElseIf TypeOf frmMain.lvwProject.Items(i).Tag Is MdiChildForm Then
                    CType(frmMain.lvwProject.Items(i).Tag, MdiChildForm).Pane.Close()
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Uses the same category dispatch as CloseAll. Every document is saved with
    ''' SaveDocument(False, SaveState.SaveAuto), and the result is True whatever each save does.
    ''' </summary>
    Public Function SaveAll(ByVal _item As Object) As Boolean
        If _item Is frmMain.tvwProject.Nodes("Book") Then
            For Each nde As UltraTreeNode In frmMain.tvwProject.Nodes("Book").Nodes
                CType(nde.Tag, frmBook).SaveDocument(False, SaveState.SaveAuto)
            Next
        ElseIf _item Is frmMain.tvwProject.Nodes("Chart") Then
            For Each lvw As UltraListViewItem In frmMain.lvwProject.Items
                CType(lvw.Tag, frmChart).SaveDocument(False, SaveState.SaveAuto)
            Next
        ElseIf _item Is frmMain.tvwProject.Nodes("Report") Then
            For Each lvw As UltraListViewItem In frmMain.lvwProject.Items
                CType(lvw.Tag, frmReport).SaveDocument(False, SaveState.SaveAuto)
            Next
        ElseIf _item Is frmMain.tvwProject.Nodes("Script") Then
            For Each lvw As UltraListViewItem In frmMain.lvwProject.Items
                CType(lvw.Tag, frmScript).SaveDocument(False, SaveState.SaveAuto)
            Next
        ElseIf _item Is frmMain.tvwProject.Nodes("Misc") Then
            For Each lvw As UltraListViewItem In frmMain.lvwProject.Items
                If TypeOf lvw.Tag Is frmGrid Then
                    CType(lvw.Tag, frmGrid).SaveDocument(False, SaveState.SaveAuto)
                ElseIf TypeOf lvw.Tag Is MdiChildForm Then
                    ' The pane key decides how a miscellaneous window is saved.
                    Dim _key As String = CType(lvw.Tag, MdiChildForm).Pane.Key
                    Select Case _key
                        Case "BrowserWindow"
                            ' The browser window opens its own interactive Save As dialog instead
                            ' of going through SaveWindowPane.
                            frmMain.brwWebBrowser.ShowSaveAsDialog()
                        Case "CommandWindow", "CommandHistory", "ErrorList"
                            ' Text-style panes are saved by their key, with no grid passed.
                            SaveWindowPane(_key, SaveState.SaveAuto, Nothing)
                        ' Property and Project panes have nothing to save.
                        Case "Property", "Project"
                        Case Else
                            ' Any other pane is saved only when its active control is a VSTGrid,
                            ' and the grid's Text is used as the pane name.
                            If TypeOf CType(lvw.Tag, MdiChildForm).ActiveControl Is VSTGrid Then
                                Dim grd As VSTGrid = CType(lvw.Tag, MdiChildForm).ActiveControl
                                SaveWindowPane(grd.Text, SaveState.SaveAuto, grd)
                            End If
                    End Select
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' _PrintDialog means "no printer chosen yet". It stays True until the shared dialog returns
    ''' OK, and later items reuse those settings. If it is still True after a loop, no non-empty
    ''' item was found, so a warning is shown and False returned. Cancelling the dialog also returns
    ''' False, and the cancel itself prints nothing.
    ''' </summary>
    Public Function PrintAll(ByVal _item As Object) As Boolean
        ' The print dialog uses its newer Windows-style layout for every dialog this method shows.
        dlgPrint.UseEXDialog = True

        Dim _PrintDialog As Boolean = True
        ' Default settings hold this value only until the first accepted dialog replaces them.
        Dim _PrinterSettings As New PrinterSettings
        ' Type tests for a single book, a matrix dictionary and a vector dictionary come before
        ' the tree-node comparisons.
        If TypeOf _item Is frmBook Then
            'Print Book
            For Each book_sheet As SheetView In CType(_item, frmBook).Book.Sheets
                ' The sheet is cloned, and the clone, not the book's own sheet, is added to the
                ' temporary FpSpread.
                Dim m_Sheet As SheetView = book_sheet.Clone
                ' A sheet counts as empty only when both its last data column and last data row
                ' are -1. A sheet with only A1 filled gives 0 and 0, so it prints.
                If m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) = -1 AndAlso m_Sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
                    '// do nothing
                Else
                    'sheet not empty
                    If _PrintDialog Then
                        ' The dialog appears once, before the first non-empty sheet. Cancelling it
                        ' returns False, though sheets already printed in other branches are not
                        ' affected.
                        If dlgPrint.ShowDialog <> DialogResult.OK Then
                            Return False
                        Else
                            _PrinterSettings = dlgPrint.PrinterSettings
                            _PrintDialog = False
                        End If
                    End If
                    Dim m_FpSpread As New FpSpread
                    ' The sheet's own dialog is suppressed, and only the printer name is copied
                    ' from the chosen settings to the sheet.
                    m_Sheet.PrintInfo.ShowPrintDialog = False
                    m_Sheet.PrintInfo.Printer = _PrinterSettings.PrinterName
                    m_FpSpread.Sheets.Add(m_Sheet)
                    m_FpSpread.PrintSheet(m_Sheet)
                    ' Each temporary FpSpread is disposed right after its sheet prints.
                    m_FpSpread.Dispose()
                End If
            Next
            'check print  is cancel
            If _PrintDialog Then
                ' The resource text stores "\n" literally, so it is replaced with a real line
                ' break before display.
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            End If

        ElseIf TypeOf _item Is Dictionary(Of String, DataMatrix) Then
            'Print Matrix
            For Each oData As DataMatrix In CType(_item, Dictionary(Of String, DataMatrix)).Values
                ' A matrix prints when either dimension is non-zero. A 0 by 0 matrix is skipped
                ' and does not count toward the empty-batch check.
                If oData.ColumnCount <> 0 OrElse oData.RowCount <> 0 Then
                    Dim m_FpSpread As New FpSpread
                    Dim m_Sheet As New SheetView
                    ' A fresh sheet is bound to the matrix's Table, so printing shows the table's
                    ' current contents.
                    m_Sheet.DataSource = oData.Table
                    If _PrintDialog Then
                        If dlgPrint.ShowDialog <> DialogResult.OK Then
                            Return False
                        Else
                            _PrinterSettings = dlgPrint.PrinterSettings
                            _PrintDialog = False
                        End If
                    End If

                    m_Sheet.PrintInfo.ShowPrintDialog = False
                    m_Sheet.PrintInfo.Printer = _PrinterSettings.PrinterName
                    m_FpSpread.Sheets.Add(m_Sheet)

                    m_FpSpread.PrintSheet(m_Sheet)
                    m_FpSpread.Dispose()
                End If
            Next
            'check print  is cancel
            If _PrintDialog Then
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            End If

        ElseIf TypeOf _item Is Dictionary(Of String, DataVector) Then
            'Print Vector
            For Each oData As DataVector In CType(_item, Dictionary(Of String, DataVector)).Values
                ' A vector prints only when its Length is non-zero.
                If oData.Length <> 0 Then
                    Dim m_FpSpread As New FpSpread
                    Dim m_Sheet As New SheetView
                    m_Sheet.DataSource = oData.Table
                    If _PrintDialog Then
                        If dlgPrint.ShowDialog <> DialogResult.OK Then
                            Return False
                        Else
                            _PrinterSettings = dlgPrint.PrinterSettings
                            _PrintDialog = False
                        End If
                    End If

                    m_Sheet.PrintInfo.ShowPrintDialog = False
                    m_Sheet.PrintInfo.Printer = _PrinterSettings.PrinterName
                    m_FpSpread.Sheets.Add(m_Sheet)

                    m_FpSpread.PrintSheet(m_Sheet)
                    m_FpSpread.Dispose()
                End If
            Next
            'check print  is cancel
            If _PrintDialog Then
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            End If

        ElseIf _item Is frmMain.tvwProject.Nodes("Book") Then
            'Print Book
            For Each nde As UltraTreeNode In frmMain.tvwProject.Nodes("Book").Nodes

                ' Every sheet of every open book is visited, and a single dialog covers the whole
                ' set.
                For Each book_sheet As SheetView In CType(nde.Tag, frmBook).Book.Sheets
                    Dim m_Sheet As SheetView = book_sheet.Clone
                    If m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) = -1 AndAlso m_Sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
                        '// do nothing
                    Else
                        'sheet not empty
                        If _PrintDialog Then
                            If dlgPrint.ShowDialog <> DialogResult.OK Then
                                Return False
                            Else
                                _PrinterSettings = dlgPrint.PrinterSettings
                                _PrintDialog = False
                            End If
                        End If
                        Dim m_FpSpread As New FpSpread
                        m_Sheet.PrintInfo.ShowPrintDialog = False
                        m_Sheet.PrintInfo.Printer = _PrinterSettings.PrinterName
                        m_FpSpread.Sheets.Add(m_Sheet)
                        m_FpSpread.PrintSheet(m_Sheet)
                        m_FpSpread.Dispose()
                    End If
                Next
            Next
            'check print  is cancel
            If _PrintDialog Then
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            End If

        ElseIf _item Is frmMain.tvwProject.Nodes("Chart") Then
            ' Charts bypass the shared dialog, so each chart shows its own dialog and _PrintDialog
            ' is left unchanged. The chart's original PrintDialogUsage is restored afterwards.
            ' There is no empty check, and this branch always ends with True.
            For Each lvw As UltraListViewItem In frmMain.lvwProject.Items
                Dim chartDoc As C1Chart = CType(lvw.Tag, frmChart).Chart
                Dim flag As Boolean = chartDoc.PrintDialogUsage
                chartDoc.PrintDialogUsage = True
                chartDoc.PrintChart()
                chartDoc.PrintDialogUsage = flag
                chartDoc = Nothing
            Next

        ElseIf _item Is frmMain.tvwProject.Nodes("Report") Then
            For Each lvw As UltraListViewItem In frmMain.lvwProject.Items
                Dim repDoc As frmReport = CType(lvw.Tag, frmReport)
                ' Reports with no text are skipped.
                If repDoc.Report.TextLength <> 0 Then
                    If _PrintDialog Then
                        If dlgPrint.ShowDialog <> DialogResult.OK Then
                            Return False
                        Else
                            _PrinterSettings = dlgPrint.PrinterSettings
                            _PrintDialog = False
                        End If
                    End If
                    ' The report receives the whole PrinterSettings object, whereas the sheet
                    ' branches copy only the printer name.
                    repDoc.PrintDoc.PrinterSettings = _PrinterSettings
                    repDoc.PrintDoc.Print()
                    repDoc = Nothing
                End If
            Next
            'check print  is cancel
            If _PrintDialog Then
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            End If

        ElseIf _item Is frmMain.tvwProject.Nodes("Script") Then
            'Print Syntax
            For Each lvw As UltraListViewItem In frmMain.lvwProject.Items
                ' A script with empty text is skipped.
                Dim _Edit As EditControl = CType(lvw.Tag, frmScript).Script
                If _Edit.Text.Length <> 0 Then
                    If _PrintDialog Then
                        If dlgPrint.ShowDialog <> DialogResult.OK Then
                            Return False
                        Else
                            _PrinterSettings = dlgPrint.PrinterSettings
                            _PrintDialog = False
                        End If
                    End If
                    _Edit.PrintDocument.PrinterSettings = _PrinterSettings
                    ' Printing without a dialog uses the PrintDocument settings assigned just
                    ' before.
                    _Edit.PrintNoDialog()
                    _PrintDialog = False
                    _Edit = Nothing
                End If
            Next
            'check print  is cancel
            If _PrintDialog Then
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            End If

        ElseIf _item Is frmMain.tvwProject.Nodes("Misc") Then

            For Each lvw As UltraListViewItem In frmMain.lvwProject.Items

                ' Grids print without any empty check, so every frmGrid item reaches the dialog.
                If TypeOf lvw.Tag Is frmGrid Then
                    Dim grid As C1FlexGrid = CType(lvw.Tag, frmGrid).Grid
                    If _PrintDialog Then
                        If dlgPrint.ShowDialog <> DialogResult.OK Then
                            Return False
                        Else
                            _PrinterSettings = dlgPrint.PrinterSettings
                            _PrintDialog = False
                        End If
                    End If
                    grid.PrintParameters.PrintDocument.PrinterSettings = _PrinterSettings
                    ' The print title is the form's Text with asterisks removed, so "Grid1*"
                    ' becomes "Grid1".
                    grid.PrintGrid(CType(lvw.Tag, frmGrid).Text.Replace("*", ""))
                    grid = Nothing
                ElseIf TypeOf lvw.Tag Is MdiChildForm Then
                    Dim _key As String = CType(lvw.Tag, MdiChildForm).Pane.Key
                    Dim m_Sheet As New SheetView
                    Select Case _key
                        Case "BrowserWindow"
                            ' The browser shows its own dialog and then clears _PrintDialog. Later
                            ' items therefore skip the shared dialog and print with
                            ' _PrinterSettings, which still holds the defaults if no dialog was
                            ' accepted yet.
                            frmMain.brwWebBrowser.ShowPrintDialog()
                            _PrintDialog = False
                        Case "CommandWindow", "CommandHistory", "ErrorList"

                            Select Case _key
                                Case "CommandWindow"
                                    ' Each text pane is converted to a SheetView by its helper.
                                    ' The command window's sheet also has its border turned off.
                                    m_Sheet = CommandToSheetView()
                                    m_Sheet.PrintInfo.ShowBorder = False

                                Case "CommandHistory"
                                    m_Sheet = HistoryToSheetView()
                                Case "ErrorList"
                                    m_Sheet = ErrorToSheetView()
                            End Select
                            If _PrintDialog Then
                                If dlgPrint.ShowDialog <> DialogResult.OK Then
                                    Return False
                                Else
                                    _PrinterSettings = dlgPrint.PrinterSettings
                                    _PrintDialog = False
                                End If
                            End If
                            m_Sheet.PrintInfo.ShowPrintDialog = False
                            m_Sheet.PrintInfo.Printer = _PrinterSettings.PrinterName
                            ' These sheets print through m_book rather than a temporary FpSpread.
                            m_book.PrintSheet(m_Sheet)
                            If _PrintDialog Then
                                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                                Return False
                            End If

                        Case "Property", "Project"

                        Case Else
                            ' Any other pane prints only when its active control is a VSTGrid,
                            ' whose Math.Table is bound to the fresh sheet.
                            If TypeOf CType(lvw.Tag, MdiChildForm).ActiveControl Is VSTGrid Then
                                Dim grd As VSTGrid = CType(lvw.Tag, MdiChildForm).ActiveControl
                                If _PrintDialog Then
                                    If dlgPrint.ShowDialog <> DialogResult.OK Then
                                        Return False
                                    Else
                                        _PrinterSettings = dlgPrint.PrinterSettings
                                        _PrintDialog = False
                                    End If
                                End If
                                m_Sheet.DataSource = grd.Math.Table
                                m_Sheet.PrintInfo.ShowPrintDialog = False
                                m_Sheet.PrintInfo.Printer = _PrinterSettings.PrinterName
                                m_book.PrintSheet(m_Sheet)
                                If _PrintDialog Then
                                    MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                                    Return False
                                End If
                            End If
                    End Select
                End If
            Next
            'check print  is cancel
            If _PrintDialog Then
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Prints one item, with _ShowDialog deciding whether the user sees a print dialog. It returns
    ''' False only for an empty sheet or an empty active book sheet; every other path returns True,
    ''' including a cancelled report dialog or an unrecognised type.
    ''' </summary>
    Public Function Print(ByVal _item As Object, Optional ByVal _ShowDialog As Boolean = True) As Boolean
        If TypeOf _item Is SheetView Then
            'Print Book
            Dim m_Sheet As SheetView = CType(_item, SheetView).Clone
            If m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) = -1 AndAlso m_Sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
                '// do nothing
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            Else
                'sheet not empty
                Dim m_FpSpread As New FpSpread
                m_Sheet.PrintInfo.ShowPrintDialog = _ShowDialog
                m_FpSpread.Sheets.Add(m_Sheet)
                m_FpSpread.PrintSheet(m_Sheet)
            End If

        ElseIf TypeOf _item Is frmBook Then
            'Print Book
            Dim m_FpSpread As FpSpread
            Dim m_SourceBook As FpSpread = CType(_item, frmBook).Book
            m_FpSpread = New FpSpread
            ' Only the book's active sheet is printed, not its other sheets.
            Dim m_Sheet As SheetView = m_SourceBook.ActiveSheet.Clone
            If m_Sheet.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) = -1 AndAlso m_Sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
                '// do nothing
                MsgBox(mainres.GetString("warning.print.nothing").Replace("\n", vbNewLine), MsgBoxStyle.Exclamation)
                Return False
            Else
                'sheet not empty
                m_Sheet.PrintInfo.ShowPrintDialog = _ShowDialog
                m_FpSpread.Sheets.Add(m_Sheet)
                m_FpSpread.PrintSheet(m_Sheet)
            End If
            m_SourceBook = Nothing
        ElseIf TypeOf _item Is frmChart Then

            Dim chartDoc As C1Chart = CType(_item, frmChart).Chart
            Dim flag As Boolean = chartDoc.PrintDialogUsage
            ' The chart's dialog setting is switched to the caller's choice and restored
            ' afterwards, so the chart keeps its own setting.
            chartDoc.PrintDialogUsage = _ShowDialog
            chartDoc.PrintChart()
            chartDoc.PrintDialogUsage = flag
            chartDoc = Nothing
        ElseIf TypeOf _item Is frmReport Then
            Dim repDoc As frmReport = CType(_item, frmReport)
            If _ShowDialog Then
                ' A cancelled report dialog skips printing without changing the return value.
                If repDoc.PrintDlg.ShowDialog = DialogResult.OK Then
                    repDoc.PrintDoc.PrinterSettings = repDoc.PrintDlg.PrinterSettings
                    repDoc.PrintDoc.Print()
                End If
            Else
                ' Without a dialog, the report prints with whatever settings its PrintDlg
                ' currently holds.
                repDoc.PrintDoc.PrinterSettings = repDoc.PrintDlg.PrinterSettings
                repDoc.PrintDoc.Print()
            End If
            repDoc = Nothing
        ElseIf TypeOf _item Is frmGrid Then
            'Print Grid
            If _ShowDialog Then
                ' When a dialog is requested, PrintGrid also receives a PrintGridFlags value.
                ' Otherwise the title-only overload is used.
                CType(_item, frmGrid).Grid.PrintGrid(CType(_item, frmGrid).Text.Replace("*", ""), CType(8, PrintGridFlags))
            Else
                CType(_item, frmGrid).Grid.PrintGrid(CType(_item, frmGrid).Text.Replace("*", ""))
            End If
        ElseIf TypeOf _item Is ItemMatrix OrElse TypeOf _item Is ItemVector Then
            'PRINT MATRIX-VECTOR
            Dim m_FpSpread As New FpSpread
            Dim m_Sheet As New SheetView
            ' The fresh sheet is bound to the matrix's or vector's Table. The two type tests are
            ' exclusive, so only one of them assigns it.
            If TypeOf _item Is ItemMatrix Then
                m_Sheet.DataSource = CType(_item, ItemMatrix).DataMatrix.Table
            End If
            If TypeOf _item Is ItemVector Then
                m_Sheet.DataSource = CType(_item, ItemVector).DataVector.Table
            End If
            m_Sheet.PrintInfo.ShowPrintDialog = _ShowDialog
            m_FpSpread.Sheets.Add(m_Sheet)
            m_FpSpread.PrintSheet(m_Sheet)
        ElseIf TypeOf _item Is frmScript Then
            ' Whether a dialog appears is chosen by calling Print or PrintNoDialog on the script
            ' editor.
            If _ShowDialog Then
                CType(_item, frmScript).Script.Print()
            Else
                CType(_item, frmScript).Script.PrintNoDialog()
            End If
        ElseIf TypeOf (_item) Is MdiChildForm Then

            ' Uses the same pane-key dispatch as PrintAll, but with no shared settings; the
            ' sheet's ShowPrintDialog takes the caller's choice.
            Dim _key As String = CType(_item, MdiChildForm).Pane.Key

            Dim m_Sheet As New SheetView
            Select Case _key
                Case "BrowserWindow"
                    ' The browser always shows its dialog, whatever _ShowDialog says.
                    frmMain.brwWebBrowser.ShowPrintDialog()
                Case "CommandWindow", "CommandHistory", "ErrorList"
                    Select Case _key
                        Case "CommandWindow"
                            m_Sheet = CommandToSheetView()
                            m_Sheet.PrintInfo.ShowBorder = False

                        Case "CommandHistory"
                            m_Sheet = HistoryToSheetView()
                        Case "ErrorList"
                            m_Sheet = ErrorToSheetView()
                    End Select
                    m_Sheet.PrintInfo.ShowPrintDialog = _ShowDialog
                    m_book.PrintSheet(m_Sheet)


                ' Property and Project panes print nothing.
                Case "Property", "Project"

                Case Else
                    ' As in PrintAll, other panes print only when their active control is a
                    ' VSTGrid, bound through its Math.Table.
                    If TypeOf CType(_item, MdiChildForm).ActiveControl Is VSTGrid Then
                        Dim grd As VSTGrid = CType(_item, MdiChildForm).ActiveControl
                        m_Sheet.DataSource = grd.Math.Table
                        m_Sheet.PrintInfo.ShowPrintDialog = _ShowDialog
                        m_book.PrintSheet(m_Sheet)
                    End If
            End Select

        End If

        Return True
    End Function
End Module
