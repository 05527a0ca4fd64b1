' Writes the document held in m_Item to the file named in txtFileName, in the format chosen by
' m_Mode, when OK is pressed. Each export mode reads its options from its own option sheet
' (fpsC1PDF, fpsGridText, fpsSheetExcel and so on). In each sheet, column 1 holds the values and
' each row is one option. Report, grid, chart and script items are saved through their own
' controls. Book, sheet, matrix, vector, command, history and error-list items are first turned
' into a SheetView. The dialog closes with OK only when the save raised no exception; Cancel and
' the two help handlers are independent of that path.
Imports FarPoint.Win
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Edit
Imports Infragistics.Win
Imports NMathStats
Imports System.Text
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel
Imports System.IO
Imports System.ComponentModel

Partial Public Class frmExport
    Inherits System.Windows.Forms.Form

#Region "Private properties"
#End Region
#Region "Buttons Click"
    ''' <summary>
    ''' Builds the target path, checks its folder, then dispatches on m_Mode. Every save error ends
    ''' in the single Catch, which logs the error and leaves the dialog open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Dim strFileName As String
        Try
            With txtFileName
                ' The typed extension is always replaced by the one from the selected type. For
                ' example, "C:\out\data.txt" with an extension of ".pdf" becomes
                ' "C:\out\data.pdf". Extension is concatenated directly, so it must carry its own
                ' dot.
                strFileName = Path.GetDirectoryName(.Text.Trim) & "\" & _
                Path.GetFileNameWithoutExtension(.Text.Trim) & CType(cboType.SelectedItem, ieType).Extension

                ' A missing folder aborts before anything is written and selects the whole path so
                ' the user can retype it. The resource text stores line breaks as a literal "\n",
                ' which is expanded here.
                If Not Directory.Exists(Path.GetDirectoryName(strFileName)) Then
                    MsgBox(mainres.GetString("error.folder.bad").Replace("\n", vbCrLf), MsgBoxStyle.Exclamation)
                    .SelectionStart = 0
                    .SelectionLength = .TextLength
                    .Focus()
                    Return
                End If
            End With
            Select Case m_Mode
                Case ieMode.C1PDF
                    With fpsC1PDF.ActiveSheet
                        ' Row 4 holds the PDF password. When it is non-empty, the export stops and
                        ' this dialog stays open unless the password dialog returns OK.
                        If .Cells(4, 1).Text <> "" Then
                            Using fPass As New frmPassword(.Cells(4, 1).Value.ToString(), False)
                                If fPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
                            End Using
                        End If
                        Dim PDFex As New PdfCreator(m_Item)
                        ' Options are read by row. Row 0 is the column count and must parse as an
                        ' integer, or CInt throws into the Catch. Row 1 gives landscape only when
                        ' its value is exactly 1.
                        PDFex.Columns = CInt(.Cells(0, 1).Text)
                        PDFex.Landscape = (.Cells(1, 1).Value = 1)
                        PDFex.Selected = rdbObjectSelected.Checked
                        If .Cells(4, 1).Value IsNot Nothing Then PDFex.Password = .Cells(4, 1).Value.ToString
                        ' Document properties are copied from the summary of m_XData only when the
                        ' first item of the row-2 combo is selected (index 0).
                        If Array.IndexOf(CType(.Cells(2, 1).CellType, ComboBoxCellType).Items, .Cells(2, 1).Text) = 0 Then
                            With PDFex.DocInformation
                                .Author = m_XData.Summary.Author
                                .Title = m_XData.Summary.Title
                                .Subject = m_XData.Summary.Subject
                                .Keywords = m_XData.Summary.Keyword
                                .Creator = My.Application.Info.Title
                                .Producer = My.Application.Info.ProductName
                                .CreationDate = m_XData.Summary.Created
                            End With
                        End If
                        ' The position of the paper name in the combo list is cast straight to
                        ' PaperKind. The list order must therefore match the enum values: index 0
                        ' maps to PaperKind value 0, index 1 to value 1, and so on.
                        PDFex.PaperKind = CType(Array.IndexOf(CType(.Cells(3, 1).CellType, ComboBoxCellType).Items, .Cells(3, 1).Text), System.Drawing.Printing.PaperKind)
                        PDFex.Save(strFileName)
                    End With
                Case ieMode.ReportRTF
                    With fpsReportRTF.ActiveSheet
                        ' For RTF, option value 0 keeps embedded objects and any other value saves
                        ' without OLE objects.
                        If .Cells(0, 1).Value = 0 Then
                            CType(m_Item, frmReport).Report.SaveFile(strFileName, RichTextBoxStreamType.RichText)
                        Else
                            CType(m_Item, frmReport).Report.SaveFile(strFileName, RichTextBoxStreamType.RichNoOleObjs)
                        End If
                    End With
                Case ieMode.ReportText
                    With fpsReportText.ActiveSheet
                        ' For text, option value 0 writes text with OLE object placeholders and
                        ' any other value writes plain text.
                        If .Cells(0, 1).Value = 0 Then
                            CType(m_Item, frmReport).Report.SaveFile(strFileName, RichTextBoxStreamType.TextTextOleObjs)
                        Else
                            CType(m_Item, frmReport).Report.SaveFile(strFileName, RichTextBoxStreamType.PlainText)
                        End If
                    End With
                Case ieMode.ReportUnicode
                    CType(m_Item, frmReport).Report.SaveFile(strFileName, RichTextBoxStreamType.UnicodePlainText)
                Case ieMode.GridExcel
                    ' Flags start empty and bits are OR-ed in, so every option is independent of
                    ' the others.
                    Dim FileFlag As FileFlags = 0
                    Dim strSheet As String
                    With fpsGridExcel.ActiveSheet
                        strSheet = .Cells(0, 1).Text
                        ' The "selected object" radio button limits the grid export to visible
                        ' cells. Row 1 with value 0 adds the fixed rows and columns.
                        If rdbObjectSelected.Checked Then FileFlag = FileFlag Or FileFlags.VisibleOnly
                        If .Cells(1, 1).Value = 0 Then FileFlag = FileFlag Or FileFlags.IncludeFixedCells
                    End With
                    CType(m_Item, frmGrid).Grid.SaveExcel(strFileName, strSheet, FileFlag)
                Case ieMode.GridText
                    Dim ffFlag As FileFlags = 0
                    ' Tab-separated is the default. Combo index 0 and any text not found in the
                    ' list (IndexOf returns -1) both keep it.
                    Dim iFormat As C1.Win.C1FlexGrid.FileFormatEnum = FileFormatEnum.TextTab
                    Dim strDel As String = ""
                    Dim strOldDel As String
                    With fpsGridText.ActiveSheet
                        If rdbObjectSelected.Checked Then ffFlag = ffFlag Or FileFlags.VisibleOnly
                        If .Cells(2, 1).Value = 0 Then ffFlag = ffFlag Or FileFlags.IncludeFixedCells
                        Select Case Array.IndexOf(CType(.Cells(0, 1).CellType, ComboBoxCellType).Items, .Cells(0, 1).Text)
                            Case 1
                                iFormat = FileFormatEnum.TextComma
                            Case 2
                                iFormat = FileFormatEnum.TextCustom
                                strDel = ";"
                            Case 3
                                iFormat = FileFormatEnum.TextCustom
                                strDel = " "
                            Case 4
                                iFormat = FileFormatEnum.TextCustom
                                ' The custom delimiter is the first character of row 1. An empty
                                ' cell gives an empty delimiter.
                                strDel = Strings.Left(.Cells(1, 1).Text, 1)
                        End Select
                    End With
                    ' The grid's ClipSeparators string is borrowed to carry the custom delimiter:
                    ' the first character separates columns and vbCr separates rows. The old value
                    ' is saved here and restored in the Finally, so the grid's clipboard
                    ' separators survive even a failed save.
                    strOldDel = CType(m_Item, frmGrid).Grid.ClipSeparators
                    If iFormat = FileFormatEnum.TextCustom Then CType(m_Item, frmGrid).Grid.ClipSeparators = strDel & vbCr
                    Try
                        CType(m_Item, frmGrid).Grid.SaveGrid(strFileName, iFormat, ffFlag)
                    Finally
                        If iFormat = FileFormatEnum.TextCustom Then CType(m_Item, frmGrid).Grid.ClipSeparators = strOldDel
                    End Try
                Case ieMode.GridXML
                    CType(m_Item, frmGrid).Grid.WriteXml(strFileName)
                ' All sheet-based modes first build one SheetView from m_Item according to
                ' m_Category, then branch again on m_Mode. For a category not listed, the empty
                ' sheet created here is exported.
                Case ieMode.SheetExcel, ieMode.SheetHTML, ieMode.SheetPDF, ieMode.SheetText, ieMode.SheetXML
                    Dim Sheet As New SheetView
                    Select Case m_Category
                        Case DocumentClass.Book
                            ' Book and sheet items are exported from Clone results, so later
                            ' settings such as Protect and PrintInfo are made on the copy. Matrix
                            ' and vector items are bound as DataSource of a fresh sheet instead.
                            Sheet = CType(m_Item, frmBook).Book.ActiveSheet.Clone
                        Case DocumentClass.Sheet
                            Sheet = CType(m_Item, SheetView).Clone
                        Case DocumentClass.Matrix
                            Sheet.DataSource = CType(m_Item, DataMatrix).Table
                        Case DocumentClass.Vector
                            Sheet.DataSource = CType(m_Item, DataVector).Table
                        Case DocumentClass.Command
                            ' Command, history and error-list contents come from the conversion
                            ' helpers. The command sheet additionally has its print border turned
                            ' off.
                            Sheet = CommandToSheetView()
                            Sheet.PrintInfo.ShowBorder = False
                        Case DocumentClass.History
                            Sheet = HistoryToSheetView()
                        Case DocumentClass.ErrorList
                            Sheet = ErrorToSheetView()
                    End Select
                    Select Case m_Mode
                        Case ieMode.SheetExcel
                            Dim flag As ExcelSaveFlags
                            Dim Spread As New FpSpread, strPassword As String = ""
                            ' Protection is cleared on the exported sheet before saving, and the
                            ' sheet is placed in a new FpSpread. When m_Item is a book form, that
                            ' spread is swapped for the form's own workbook, so the whole book is
                            ' saved.
                            Sheet.Protect = False
                            Spread.Sheets.Add(Sheet)
                            If TypeOf m_Item Is frmBook Then Spread = CType(m_Item, frmBook).Book
                            With fpsSheetExcel.ActiveSheet
                                ' Rows 0, 1 and 3 add their flag when the value is 0, while row 2
                                ' adds its flag when the value is 1. SaveAsViewed is always added
                                ' in the SaveExcel call, and an empty password cell leaves
                                ' strPassword as "".
                                If .Cells(0, 1).Value = 0 Then flag = flag Or ExcelSaveFlags.NoFormulas
                                If .Cells(1, 1).Value = 0 Then flag = flag Or ExcelSaveFlags.SaveCustomColumnHeaders
                                If .Cells(2, 1).Value = 1 Then flag = flag Or ExcelSaveFlags.SaveCustomRowHeaders
                                If .Cells(3, 1).Value = 0 Then flag = flag Or ExcelSaveFlags.DataOnly
                                If .Cells(4, 1).Value IsNot Nothing Then strPassword = .Cells(4, 1).Value.ToString
                            End With
                            Spread.SaveExcel(strFileName, flag Or ExcelSaveFlags.SaveAsViewed, strPassword)
                        Case ieMode.SheetHTML
                            Dim bolC1 As Boolean, bolR1 As Boolean
                            With fpsSheetHTML.ActiveSheet
                                bolC1 = (.Cells(0, 1).Value = 0)
                                bolR1 = (.Cells(1, 1).Value = 0)
                            End With
                            If rdbObjectSelected.Checked Then
                                ' With "selected object" checked, only the first selection range
                                ' is written. With no selection, the whole sheet is written.
                                If Sheet.GetSelections().Length = 0 OrElse Sheet.GetSelections()(0) Is Nothing Then
                                    Sheet.SaveHtml(strFileName)
                                Else
                                    With Sheet.GetSelection(0)
                                        Sheet.SaveHtmlRange(.Row, .Column, .RowCount, .ColumnCount, bolR1, bolC1, strFileName)
                                    End With
                                End If
                            Else
                                ' Otherwise the range runs from cell (0, 0) through the sheet's
                                ' non-empty row and column counts. The two Boolean options come
                                ' from rows 1 and 0 and are true when the value is 0.
                                Sheet.SaveHtmlRange(0, 0, Sheet.NonEmptyRowCount, Sheet.NonEmptyColumnCount, bolR1, bolC1, strFileName)
                            End If
                        Case ieMode.SheetPDF
                            With fpsSheetPDF.ActiveSheet
                                ' PDF output works by printing: PrintToPdf with PdfFileName set
                                ' makes PrintSheet below write the file instead of sending it to a
                                ' printer.
                                Sheet.PrintInfo.PdfFileName = strFileName
                                Sheet.PrintInfo.PrintToPdf = True
                                Sheet.PrintInfo.Header = .Cells(0, 1).Text
                                Sheet.PrintInfo.Footer = .Cells(1, 1).Text
                                ' Each option cell holds an enum name as text and is compared
                                ' against that name. A value matching no case leaves the PrintInfo
                                ' default unchanged.
                                Select Case .Cells(2, 1).Value.ToString
                                    Case PrintOrientation.Auto.ToString
                                        Sheet.PrintInfo.Orientation = PrintOrientation.Auto
                                    Case PrintOrientation.Landscape.ToString
                                        Sheet.PrintInfo.Orientation = PrintOrientation.Landscape
                                    Case PrintOrientation.Portrait.ToString
                                        Sheet.PrintInfo.Orientation = PrintOrientation.Portrait
                                End Select
                                Select Case .Cells(3, 1).Value.ToString
                                    Case PrintHeader.None.ToString
                                        Sheet.PrintInfo.ShowColumnHeader = PrintHeader.None
                                    Case PrintHeader.Show.ToString
                                        Sheet.PrintInfo.ShowColumnHeader = PrintHeader.Show
                                    Case PrintHeader.Hide_Empty.ToString
                                        Sheet.PrintInfo.ShowColumnHeader = PrintHeader.Hide_Empty
                                End Select
                                Select Case .Cells(4, 1).Value.ToString
                                    Case PrintHeader.None.ToString
                                        Sheet.PrintInfo.ShowRowHeader = PrintHeader.None
                                    Case PrintHeader.Show.ToString
                                        Sheet.PrintInfo.ShowRowHeader = PrintHeader.Show
                                    Case PrintHeader.Hide_Empty.ToString
                                        Sheet.PrintInfo.ShowRowHeader = PrintHeader.Hide_Empty
                                End Select
                                Select Case .Cells(5, 1).Value.ToString
                                    Case PrintTitle.Hide_First_Page.ToString
                                        Sheet.PrintInfo.ShowTitle = PrintTitle.Hide_First_Page
                                    Case PrintTitle.Hide_With_Empty_Header.ToString
                                        Sheet.PrintInfo.ShowTitle = PrintTitle.Hide_With_Empty_Header
                                    Case PrintTitle.Show.ToString
                                        Sheet.PrintInfo.ShowTitle = PrintTitle.Show
                                End Select
                                Select Case .Cells(6, 1).Value.ToString
                                    Case PrintTitle.Hide_First_Page.ToString
                                        Sheet.PrintInfo.ShowSubtitle = PrintTitle.Hide_First_Page
                                    Case PrintTitle.Hide_With_Empty_Header.ToString
                                        Sheet.PrintInfo.ShowSubtitle = PrintTitle.Hide_With_Empty_Header
                                    Case PrintTitle.Show.ToString
                                        Sheet.PrintInfo.ShowSubtitle = PrintTitle.Show
                                End Select
                                ' Row 7 holds an array of checked option indices. Each index
                                ' switches one print feature on, and nothing here switches a
                                ' feature off, so unchecked features keep their defaults.
                                Dim PList As New ArrayList(CType(.Cells(7, 1).Value, Array))
                                For Each strT In PList
                                    Select Case CInt(strT)
                                        Case 0
                                            Sheet.PrintInfo.ShowGrid = True
                                        Case 1
                                            Sheet.PrintInfo.ShowBorder = True
                                        Case 2
                                            Sheet.PrintInfo.UseMax = True
                                        Case 3
                                            Sheet.PrintInfo.ShowColor = True
                                        Case 4
                                            Sheet.PrintInfo.ShowShadows = True
                                    End Select
                                Next
                            End With
                            ' The sheet needs a host spread to be printed, so a new FpSpread is
                            ' created and the sheet is added to it before PrintSheet.
                            Dim fpSheet As New FpSpread
                            fpSheet.Sheets.Add(Sheet)
                            fpSheet.PrintSheet(Sheet)
                        Case ieMode.SheetText
                            Dim TextFileFlag As TextFileFlags = 0
                            Dim includeHeader As IncludeHeaders = 0
                            Dim strDelimiter As String = vbTab
                            With fpsSheetText.ActiveSheet
                                ' Row 0 picks which headers are written by index 0 to 3. Any other
                                ' value leaves the header setting at 0.
                                Select Case CInt(.Cells(0, 1).Value)
                                    Case 0
                                        includeHeader = IncludeHeaders.None
                                    Case 1
                                        includeHeader = IncludeHeaders.ColumnHeadersCustomOnly
                                    Case 2
                                        includeHeader = IncludeHeaders.RowHeadersCustomOnly
                                    Case 3
                                        includeHeader = IncludeHeaders.BothCustomOnly
                                End Select

                                ' Row 1 picks the delimiter by index. Index 4 uses the whole text
                                ' of row 2, so multi-character delimiters are allowed here, unlike
                                ' the grid export.
                                Select Case CInt(.Cells(1, 1).Value)
                                    Case 0
                                        strDelimiter = vbTab
                                    Case 1
                                        strDelimiter = ","
                                    Case 2
                                        strDelimiter = ";"
                                    Case 3
                                        strDelimiter = " "
                                    Case 4
                                        strDelimiter = .Cells(2, 1).Text
                                End Select

                                ' Row 3 holds an array of checked indices, and each index maps to
                                ' one TextFileFlags value that is OR-ed in. Index 3 ORs None, so
                                ' it adds no bit.
                                Dim Flags As New ArrayList(CType(.Cells(3, 1).Value, Array))
                                For Each obj In Flags
                                    Select Case CInt(obj)
                                        Case 0
                                            TextFileFlag = TextFileFlag Or CType(8, TextFileFlags)
                                        Case 1
                                            TextFileFlag = TextFileFlag Or CType(16, TextFileFlags)
                                        Case 2
                                            TextFileFlag = TextFileFlag Or CType(4, TextFileFlags)
                                        Case 3
                                            TextFileFlag = TextFileFlag Or TextFileFlags.None
                                        Case 4
                                            TextFileFlag = TextFileFlag Or CType(2, TextFileFlags)
                                        Case 5
                                            TextFileFlag = TextFileFlag Or CType(1, TextFileFlags)
                                    End Select
                                Next
                            End With
                            ' Selection handling mirrors the HTML case: the first selection range,
                            ' or the whole sheet when nothing is selected. Lines always end with
                            ' vbCrLf.
                            If rdbObjectSelected.Checked Then
                                If Sheet.GetSelections().Length = 0 OrElse Sheet.GetSelections()(0) Is Nothing Then
                                    Sheet.SaveTextFile(strFileName, TextFileFlag, includeHeader, vbCrLf, strDelimiter, "")
                                Else
                                    With Sheet.GetSelection(0)
                                        Sheet.SaveTextFileRange(.Row, .Column, .RowCount, .ColumnCount, strFileName, TextFileFlag, includeHeader, vbCrLf, strDelimiter, "")
                                    End With
                                End If
                            Else
                                Sheet.SaveTextFile(strFileName, TextFileFlag, includeHeader, vbCrLf, strDelimiter, "")
                            End If
                        Case ieMode.SheetXML
                            ' The sheet is converted to a data table and written as XML with its
                            ' schema inline, so column types travel with the data.
                            GetDataFrame(Sheet).ToDataTable().WriteXml(strFileName, XmlWriteMode.WriteSchema)
                    End Select
                ' The chart image modes differ only in the ImageFormat passed to SaveImage.
                Case ieMode.ChartBMP
                    CType(m_Item, frmChart).Chart.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Bmp)
                Case ieMode.ChartEMF
                    CType(m_Item, frmChart).Chart.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Emf)
                Case ieMode.ChartGIF
                    CType(m_Item, frmChart).Chart.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Gif)
                Case ieMode.ChartJPEG
                    CType(m_Item, frmChart).Chart.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case ieMode.ChartPNG
                    CType(m_Item, frmChart).Chart.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Png)
                Case ieMode.ChartTIFF
                    CType(m_Item, frmChart).Chart.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Tiff)
                Case ieMode.ChartWMF
                    CType(m_Item, frmChart).Chart.SaveImage(strFileName, System.Drawing.Imaging.ImageFormat.Wmf)
                Case ieMode.ChartText
                    ' The text returned by ChartTools.GetChartData for the chart is written to the
                    ' file as is.
                    Dim tr As New StreamWriter(strFileName)
                    tr.Write(ChartTools.GetChartData(CType(m_Item, frmChart).Chart))
                    tr.Close()
                Case ieMode.ScriptRTF, ieMode.ScriptText, ieMode.ScriptXML, ieMode.ScriptHTML
                    ' The editor that is saved depends on the item. A script form supplies its own
                    ' editor. A shell control fills a new editor with the command output, and a
                    ' ListView fills one with the command history. In both of those cases the line
                    ' numbers, indicator margin and outlining collapsers are switched off. Any
                    ' other item leaves the new editor empty.
                    Dim Editor As New EditControl
                    If TypeOf m_Item Is frmScript Then
                        Editor = CType(m_Item, frmScript).Script
                    ElseIf TypeOf m_Item Is UILibrary.ShellControl Then
                        With Editor
                            .Text = frmMain.txtCommand.GetOutputText
                            .ShowLineNumbers = False
                            .ShowIndicatorMargin = False
                            .ShowOutliningCollapsers = False
                        End With
                    ElseIf TypeOf m_Item Is ListView Then
                        With Editor
                            .Lines = frmMain.txtCommand.GetCommandHistory
                            .ShowLineNumbers = False
                            .ShowIndicatorMargin = False
                            .ShowOutliningCollapsers = False
                        End With
                    End If
                    Select Case m_Mode
                        Case ieMode.ScriptHTML
                            Dim s As New List(Of String)(CType(fpsScriptHTML.ActiveSheet.Cells(0, 1).CellType, ComboBoxCellType).Items)
                            ' The Boolean passed to SaveAsHTML is true only when the first combo
                            ' item is selected.
                            Editor.SaveAsHTML(strFileName, s.IndexOf(fpsScriptHTML.ActiveSheet.Cells(0, 1).Text) = 0)
                        Case ieMode.ScriptRTF
                            Editor.SaveAsRTF(strFileName)
                        Case ieMode.ScriptText
                            Dim str As String, txtEncoding As System.Text.Encoding
                            str = Editor.Text
                            ' ASCII is the default and stays in use when the chosen text is not in
                            ' the list. Indices 0 to 4 select ASCII, UTF-7, UTF-8, UTF-16
                            ' (Unicode) and UTF-32.
                            txtEncoding = System.Text.Encoding.ASCII
                            Dim lstEncoding As New List(Of String)(CType(fpsScriptText.ActiveSheet.Cells(0, 1).CellType, ComboBoxCellType).Items)
                            Select Case lstEncoding.IndexOf(fpsScriptText.ActiveSheet.Cells(0, 1).Text)
                                Case 0
                                    txtEncoding = System.Text.Encoding.ASCII
                                Case 1
                                    txtEncoding = System.Text.Encoding.UTF7
                                Case 2
                                    txtEncoding = System.Text.Encoding.UTF8
                                Case 3
                                    txtEncoding = System.Text.Encoding.Unicode
                                Case 4
                                    txtEncoding = System.Text.Encoding.UTF32
                            End Select
                            File.WriteAllText(strFileName, str, txtEncoding)
                        Case ieMode.ScriptXML
                            Editor.SaveAsXML(strFileName)
                    End Select
            End Select
        Catch ex As Exception
            ' Any failure in any mode is logged with sound. Return skips the OK result, so the
            ' dialog stays open and the user can change options and try again.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return
        End Try
        ' This point is reached only after the save finished without an exception, so the caller
        ' sees OK only for a written file.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        ' Cancel closes the dialog without writing anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub frmExport_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Setting Cancel stops Windows Forms from entering its question-mark cursor mode, so the
        ' caption help button opens the topic directly. The topic name is the form name without
        ' "frm", followed by a section anchor chosen by document class. For a form named frmExport
        ' and a matrix item, this gives Export.htm#DataBook.
        e.Cancel = True
        Select Case m_Category
            Case DocumentClass.Book, DocumentClass.Sheet, DocumentClass.Matrix, DocumentClass.Vector, DocumentClass.Command, DocumentClass.ErrorList, DocumentClass.History
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#DataBook")
            Case DocumentClass.Grid
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#DataGrid")
            Case DocumentClass.Chart
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#DataChart")
            Case DocumentClass.Report
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#DataReport")
            Case DocumentClass.Script
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#Script")
            Case Else
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm")
        End Select
    End Sub

    Private Sub frmExport_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Handled stops F1 help from bubbling to parent controls. The category-to-anchor mapping
        ' below must be kept the same as in the caption help handler above.
        hlpevent.Handled = True
        Select Case m_Category
            Case DocumentClass.Book, DocumentClass.Sheet, DocumentClass.Matrix, DocumentClass.Vector, DocumentClass.Command, DocumentClass.ErrorList, DocumentClass.History
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#DataBook")
            Case DocumentClass.Grid
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#DataGrid")
            Case DocumentClass.Chart
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#DataChart")
            Case DocumentClass.Report
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#DataReport")
            Case DocumentClass.Script
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm#Script")
            Case Else
                ShowHelpTopic(Me, Name.Replace("frm", "") + ".htm")
        End Select
    End Sub
#End Region

End Class
