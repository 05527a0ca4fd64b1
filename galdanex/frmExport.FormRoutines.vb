' The constructor identifies what is being exported: a book, grid, chart, script, report, matrix,
' vector, sheet view or docked pane. From it, it records the title text, the data object, the
' document category, a base file name and whether exporting only the selection is possible. On
' Load, the form does several things in order. It shows the language-matching sheet of every
' option spreadsheet, fills the format combobox with the modes allowed for the category and builds
' the save-dialog filter. It then proposes a file path and finally runs the combobox handler by
' hand. m_Exit is True during loading so that the handler ignores the selection changes caused by
' filling the list. The handler then fixes the file extension, stores m_Mode and picks the options
' tab.
Imports System.IO

Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinDock

Partial Public Class frmExport
    Inherits System.Windows.Forms.Form

#Region " Variables Declaration "

    ''' <summary>
    ''' Load gives this dialog the filter of every listed format, but cmdBrowse_Click replaces it
    ''' with the selected format's filter before showing it.
    ''' </summary>
    Private dlgSaveFile As New SaveFileDialog

#End Region

#Region " Form Routines "

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cancel the combobox event.

        m_Exit = True
        ' Synchronize the languages of items.

        For Each tp As UltraTab In tabOptions.Tabs
            ' Sheet 0 of each option spreadsheet holds the English text and sheet 1 the French
            ' text, so each spread needs at least two sheets. Any other language leaves sheet
            ' visibility as designed.
            For Each ctrl As Control In tp.TabPage.Controls
                If TypeOf ctrl Is FpSpread Then
                    Select Case CurrentLanguage
                        Case Language.English
                            CType(ctrl, FpSpread).Sheets(0).Visible = True
                            CType(ctrl, FpSpread).Sheets(1).Visible = False
                        Case Language.French
                            CType(ctrl, FpSpread).Sheets(0).Visible = False
                            CType(ctrl, FpSpread).Sheets(1).Visible = True
                    End Select
                End If
            Next ctrl
        Next tp

        InitializeSheetViewOptions()

        ' Load the combobox.

        Dim coll As ComboBox.ObjectCollection

        ' The list shows each ieType's Text property rather than its ToString.
        cboType.DisplayMember = "Text"

        coll = cboType.Items

        ' The order of the Add calls sets the index that m_Index refers to; for a sheet, m_Index 1
        ' selects SheetExcel. A category not listed adds no items, and the filter block below is
        ' skipped.
        Select Case m_Category
            Case DocumentClass.Book, DocumentClass.Sheet, _
                  DocumentClass.Matrix, DocumentClass.Vector, _
                  DocumentClass.Command, DocumentClass.ErrorList, _
                  DocumentClass.History
                coll.Add(New ieType(ieMode.SheetText, ""))
                coll.Add(New ieType(ieMode.SheetExcel, ""))
                coll.Add(New ieType(ieMode.SheetXML, ""))
                coll.Add(New ieType(ieMode.SheetPDF, ""))
                coll.Add(New ieType(ieMode.SheetHTML, ""))

            Case DocumentClass.Chart
                coll.Add(New ieType(ieMode.ChartBMP, ""))
                coll.Add(New ieType(ieMode.ChartEMF, ""))
                coll.Add(New ieType(ieMode.ChartGIF, ""))
                coll.Add(New ieType(ieMode.ChartJPEG, ""))
                coll.Add(New ieType(ieMode.ChartPNG, ""))
                coll.Add(New ieType(ieMode.ChartTIFF, ""))
                coll.Add(New ieType(ieMode.ChartWMF, ""))
                coll.Add(New ieType(ieMode.ChartText, ""))

            Case DocumentClass.Grid
                coll.Add(New ieType(ieMode.GridExcel, ""))
                coll.Add(New ieType(ieMode.GridText, ""))
                coll.Add(New ieType(ieMode.GridXML, ""))
                ' Grids and reports share the C1PDF mode, which the handler maps to the tbpC1PDF
                ' tab.
                coll.Add(New ieType(ieMode.C1PDF, ""))

            Case DocumentClass.Report
                coll.Add(New ieType(ieMode.ReportRTF, ""))
                coll.Add(New ieType(ieMode.ReportText, ""))
                coll.Add(New ieType(ieMode.ReportUnicode, ""))
                coll.Add(New ieType(ieMode.C1PDF, ""))

            Case DocumentClass.Script
                coll.Add(New ieType(ieMode.ScriptHTML, ""))
                coll.Add(New ieType(ieMode.ScriptRTF, ""))
                coll.Add(New ieType(ieMode.ScriptText, ""))
                coll.Add(New ieType(ieMode.ScriptXML, ""))

        End Select
        ' Set the combobox options.

        If coll.Count > 0 Then

            ' The requested index is capped at the last item; for example, m_Index 6 with the four
            ' grid formats selects index 3, C1PDF.
            cboType.SelectedIndex = Math.Min(m_Index, coll.Count - 1)

            Dim s As String = ""
            ' The loop joins every format's Filter with "|" between entries and none after the
            ' last, for example "A|B|C" for three formats.
            For i As Integer = 1 To cboType.Items.Count
                s += CType(cboType.Items.Item(i - 1), ieType).Filter
                If i < cboType.Items.Count Then
                    s += "|"
                End If
            Next i
            ' Set the filters for export.

            dlgSaveFile.Filter = s
        End If
        ' Only the local reference is dropped; the items stay in cboType.
        coll = Nothing
        ' Set the directory relative to the book.

        txtFileName.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments _
             + "\" + m_Name + CType(cboType.SelectedItem, ieType).Extension
        ' The default path is My Documents plus the base name and the selected extension. When the
        ' document already has a file name, that file's directory is used instead.
        If Not IsNothing(m_XData.Summary.FileName) Then

            txtFileName.Text = System.IO.Path.GetDirectoryName( _
                           m_XData.Summary.FileName) + "\" _
                          + m_Name + CType(cboType.SelectedItem, ieType).Extension
        End If
        ' Set the title.

        Me.Text += " " + m_Text
        ' Validate object selection.

        m_Mode = CType(cboType.SelectedItem, ieType).Mode

        ' The "selected object" option is available only when the constructor found a selection to
        ' export.
        rdbObjectSelected.Enabled = m_Selected
        ' Enable the combobox event.

        m_Exit = False
        ' Update the form layout.

        Me.cboType_SelectedIndexChanged(Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' The dialog starts from the current name without its directory or extension and offers only
    ''' the selected format. Only OK copies the chosen full path back; Cancel keeps the typed text.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        With dlgSaveFile

            .FileName = Path.GetFileNameWithoutExtension(txtFileName.Text)
            .Filter = CType(cboType.SelectedItem, ieType).Filter

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                txtFileName.Text = .FileName
            End If
        End With
    End Sub
    ''' <summary>
    ''' Load calls this handler directly with Nothing arguments, which are not used. While m_Exit is
    ''' True it returns at once, so adding items and setting SelectedIndex during Load do not touch
    ''' the path before it is built.
    ''' </summary>
    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboType.SelectedIndexChanged
        ' Exclusive executions.

        If m_Exit Then

            Exit Sub
        Else
            ' Update the type text.

            txtFileName.Text = Path.ChangeExtension(txtFileName.Text.Trim, _
             CType(cboType.SelectedItem, ieType).Extension)
            ' Set the tab.

            m_Mode = CType(cboType.SelectedItem, ieType).Mode

            ' Each mode opens its own options tab, and modes without options show tbpBlank. A mode
            ' missing from this list leaves the current tab unchanged.
            Select Case m_Mode
                Case ieMode.C1PDF
                    tabOptions.SelectedTab = tbpC1PDF.Tab
                Case ieMode.ReportRTF
                    tabOptions.SelectedTab = tbpReportRTF.Tab
                Case ieMode.ReportText
                    tabOptions.SelectedTab = tbpReportText.Tab
                Case ieMode.ReportUnicode
                    tabOptions.SelectedTab = tbpBlank.Tab
                Case ieMode.GridExcel
                    tabOptions.SelectedTab = tbpGridExcel.Tab
                Case ieMode.GridText
                    tabOptions.SelectedTab = tbpGridText.Tab
                Case ieMode.GridXML
                    tabOptions.SelectedTab = tbpBlank.Tab
                Case ieMode.SheetExcel
                    tabOptions.SelectedTab = tbpSheetExcel.Tab
                Case ieMode.SheetHTML
                    tabOptions.SelectedTab = tbpSheetHTML.Tab
                Case ieMode.SheetPDF
                    tabOptions.SelectedTab = tbpSheetPDF.Tab
                Case ieMode.SheetText
                    tabOptions.SelectedTab = tbpSheetText.Tab
                Case ieMode.SheetXML
                    tabOptions.SelectedTab = tbpBlank.Tab
                Case ieMode.ChartBMP, ieMode.ChartEMF, ieMode.ChartGIF, ieMode.ChartJPEG, _
                     ieMode.ChartPNG, ieMode.ChartTIFF, ieMode.ChartWMF, ieMode.ChartText
                    tabOptions.SelectedTab = tbpBlank.Tab
                Case ieMode.ScriptHTML
                    tabOptions.SelectedTab = tbpScriptHTML.Tab
                Case ieMode.ScriptRTF
                    tabOptions.SelectedTab = tbpBlank.Tab
                Case ieMode.ScriptText
                    tabOptions.SelectedTab = tbpScriptText.Tab
                Case ieMode.ScriptXML
                    tabOptions.SelectedTab = tbpBlank.Tab
            End Select
            ' Check: Selected object.

            rdbObjectSelected.Enabled = m_Selected
        End If
    End Sub
    ''' <summary>
    ''' _item is the object to export and _index the initially selected format. The exportable
    ''' selection starts as True and is cleared for charts, scripts, matrices, vectors and panes.
    ''' For reports it depends on the selected text.
    ''' </summary>
    Public Sub New(ByVal _item As Object, Optional ByVal _index As Integer = 0)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set the item.

        m_Item = _item
        m_Index = _index
        m_Selected = True
        If TypeOf _item Is frmBook Then
            With CType(_item, frmBook)
                m_Text = XVST.mainres.GetString("new.book")
                m_XData = .XData
                m_Category = .XData.DocumentClass

                ' The base name comes from the form caption with "*" removed and the extension
                ' stripped; for example, "Book1.vst*" gives "Book1".
                m_Name = Path.GetFileNameWithoutExtension(.Text.Replace("*", ""))
            End With

        ElseIf TypeOf _item Is frmGrid Then
            With CType(_item, frmGrid)
                m_Text = XVST.mainres.GetString("new.grid")
                m_XData = .XData
                m_Category = .XData.DocumentClass

                m_Name = Path.GetFileNameWithoutExtension(.Text.Replace("*", ""))
            End With

        ElseIf TypeOf _item Is frmChart Then
            m_Selected = False
            With CType(_item, frmChart)
                m_Text = XVST.mainres.GetString("new.chart")
                m_XData = .XData
                m_Category = .XData.DocumentClass

                m_Name = Path.GetFileNameWithoutExtension(.Text.Replace("*", ""))
            End With

        ElseIf TypeOf _item Is frmScript Then
            m_Selected = False
            With CType(_item, frmScript)
                m_Text = "Script"
                m_XData = .XData
                m_Category = .XData.DocumentClass

                m_Name = Path.GetFileNameWithoutExtension(.Text.Replace("*", ""))
            End With

        ElseIf TypeOf _item Is frmReport Then
            With CType(_item, frmReport)
                ' A report allows exporting the selection only when its SelectedText is not empty.
                m_Selected = .Report.SelectedText <> ""
                m_Text = XVST.mainres.GetString("new.report")
                m_XData = .XData
                m_Category = .XData.DocumentClass

                m_Name = Path.GetFileNameWithoutExtension(.Text.Replace("*", ""))
            End With

        ElseIf TypeOf _item Is ItemMatrix Then
            m_Selected = False
            With CType(_item, ItemMatrix)
                ' The export target becomes the wrapped DataMatrix itself, and the category and
                ' name are also read from it.
                m_Item = .DataMatrix
                m_Text = XVST.mainres.GetString("new.matrix")
                m_XData = .XData
                m_Category = .DataMatrix.DocumentClass

                m_Name = .DataMatrix.Text
            End With

        ElseIf TypeOf _item Is ItemVector Then
            m_Selected = False
            With CType(_item, ItemVector)
                m_Item = .DataVector
                m_Text = XVST.mainres.GetString("new.vector")
                m_XData = .XData
                m_Category = .DataVector.DocumentClass

                m_Name = .DataVector.Text
            End With

        ElseIf TypeOf _item Is SheetView Then

            m_Text = DocumentClass.Sheet.ToString
            ' A standalone sheet view has no document data of its own, so a new VSTData of the
            ' Sheet class is created. The base name is the sheet name.
            m_XData = New VSTData(DocumentClass.Sheet)
            m_Text = XVST.mainres.GetString("new.sheet")
            m_Category = DocumentClass.Sheet
            m_Name = CType(_item, SheetView).SheetName

        ElseIf TypeOf _item Is MdiChildForm Then
            m_Selected = False
            With CType(_item, MdiChildForm)
                ' Panes are chosen by key. "BrowserWindow", "Property" and "Project" set no
                ' target, data, category or name here.
                Select Case .Pane.Key
                    Case "BrowserWindow"
                    Case "CommandWindow"
                        ' Exporting the command window targets the main form's command text box,
                        ' with the pane key as the base name.
                        m_Item = My.Forms.frmMain.txtCommand

                        m_XData = New VSTData(DocumentClass.Command)
                        m_Text = .Pane.Text
                        m_Category = DocumentClass.Command

                        m_Name = .Pane.Key
                    Case "CommandHistory"
                        m_Item = My.Forms.frmMain.lvwCommandHistory

                        m_XData = New VSTData(DocumentClass.History)
                        m_Text = .Pane.Text
                        m_Category = DocumentClass.History

                        m_Name = .Pane.Key
                    Case "ErrorList"
                        m_Item = My.Forms.frmMain.lvwErrorList

                        m_XData = New VSTData(DocumentClass.ErrorList)
                        m_Text = .Pane.Text
                        m_Category = DocumentClass.ErrorList

                        m_Name = .Pane.Key
                    Case "Property"
                    Case "Project"
                    Case Else
                        ' Any other pane is exported only when its active control is a VSTGrid.
                        ' The target is then the grid's Math object: a DataMatrix gives the Matrix
                        ' category, and anything else is treated as a Vector.
                        If TypeOf .ActiveControl Is VSTGrid Then
                            With CType(.ActiveControl, VSTGrid)
                                m_Item = .Math
                                m_XData = .Book.XData
                                If TypeOf .Math Is DataMatrix Then
                                    m_Text = XVST.mainres.GetString("new.matrix")
                                    m_Category = DocumentClass.Matrix
                                Else
                                    m_Text = XVST.mainres.GetString("new.vector")
                                    m_Category = DocumentClass.Vector
                                End If
                                m_Name = .Text
                            End With
                        End If
                End Select
            End With
        End If
    End Sub

#End Region

End Class
