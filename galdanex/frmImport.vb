''' <summary>
''' An import dialog that previews a text or Excel file in the DataView grid and, on OK, hands the
''' caller a clone of the previewed sheet and a name through mSheet and mName. The constructor sets
''' the starting file and mode, and Load copies the stored import options into the controls, fills
''' the Excel sheet list if needed and draws the first preview. The delimiter, encoding, header and
''' sheet-list handlers store the user's choice in a field and call UpdateSheetView, which reloads
''' the file from m_iType with the current settings. m_Exit stays True until Load finishes, so those
''' handlers do nothing while Load is still setting the controls.
''' </summary>
Public Class frmImport
  Private m_Item As Object
  ''' <summary>
  ''' Starts True so the handlers fired by Load's CheckedIndex and Checked assignments return early.
  ''' Load sets it False as its last step.
  ''' </summary>
  Private m_Exit As Boolean = True
  Private dlgOpenFile As New OpenFileDialog
  Private m_Xml As New ieType(ieMode.SheetXML, "")
  Private m_Text As New ieType(ieMode.SheetText, "")
  ''' <summary>
  ''' A tab is stored as the two-character escape "\t", not a real tab character. UpdateSheetView
  ''' converts it just before loading.
  ''' </summary>
  Private m_VariableDelimiter As String = OptionData.TextImportVariableDelimiter
  Private m_CaseDelimiter As String = OptionData.TextImportCaseDelimiter
  Private m_encoding As System.Text.Encoding = OptionData.TextImportEncoding
  Private m_IncludeHeaders As FarPoint.Win.Spread.Model.IncludeHeaders = OptionData.TextImportIncludeHeaders
  ''' <summary>
  ''' Holds the mode and file name that UpdateSheetView loads from. It is set by the constructor and
  ''' replaced by txtFileName_ValueChanged.
  ''' </summary>
  Private m_iType As ieType
  Private m_Dataset As Boolean
  ''' <summary>
  ''' Public result, meaningful only after the dialog closes with OK.
  ''' </summary>
  Public mSheet As New FarPoint.Win.Spread.SheetView
  Public mName As String
  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    ' The clone is taken at OK time, so it carries the preview as it stands, including any Excel
    ' header moves.
    mSheet = DataView.ActiveSheet.Clone
    mName = RMakeName(txtName.Text.Trim)
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub
  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub
  Private Sub frmImort_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
    e.Cancel = True
    ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
  End Sub
  Private Sub frmImort_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
    hlpevent.Handled = True
    ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
  End Sub

  Private Sub frmImort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    'File name
    txtFileName.Text = m_iType.FileName
    With Me.dlgOpenFile
      .FileName = m_iType.FileName
      ' The text filter comes first, then Excel. Dataset mode appends SPSS, SAS, Minitab and
      ' all-files.
      .Filter = mainres.GetString("filter.txt") & "|" & mainres.GetString("filter.xls.xlsx")
      If m_Dataset Then
        .Filter = .Filter & "|" & mainres.GetString("filter.sav") & "|" & mainres.GetString("filter.xpt") & "|" & mainres.GetString("filter.mtw") & "|" & mainres.GetString("filter.all")
      End If
    End With
    'Variable delimiter
    Select Case m_VariableDelimiter
      ' This matches the literal escape "\t". Any other string, including a real tab, falls to
      ' custom option 4 and is shown in the text box.
      Case "\t"
        rdbDelimiterVariable.CheckedIndex = 0
      Case " "
        rdbDelimiterVariable.CheckedIndex = 1
      Case ","
        rdbDelimiterVariable.CheckedIndex = 2
      Case ";"
        rdbDelimiterVariable.CheckedIndex = 3
      Case Else
        rdbDelimiterVariable.CheckedIndex = 4
        txtVariableDelimiter.Text = m_VariableDelimiter
    End Select
    'Case delimiter
    Select Case m_CaseDelimiter
      ' An unrecognised case delimiter selects custom option 3 and goes into its text box.
      Case vbCrLf
        rdbDelimiterCase.CheckedIndex = 0
      Case vbCr
        rdbDelimiterCase.CheckedIndex = 1
      Case vbLf
        rdbDelimiterCase.CheckedIndex = 2
      Case Else
        rdbDelimiterCase.CheckedIndex = 3
        txtCaseDelimiter.Text = m_CaseDelimiter
    End Select
    'Encoding
    If m_encoding Is System.Text.Encoding.ASCII Then
      rdbEncoding.CheckedIndex = 0
    ElseIf m_encoding Is System.Text.Encoding.UTF7 Then
      rdbEncoding.CheckedIndex = 1
    ElseIf m_encoding Is System.Text.Encoding.UTF8 Then
      rdbEncoding.CheckedIndex = 2
    ElseIf m_encoding Is System.Text.Encoding.Unicode Then
      rdbEncoding.CheckedIndex = 3
    ElseIf m_encoding Is System.Text.Encoding.UTF32 Then
      rdbEncoding.CheckedIndex = 4
    End If
    'Import headers
    chkImportHeadersVariable.Checked = m_IncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly OrElse m_IncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly
    chkImportHeadersCase.Checked = m_IncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.RowHeadersCustomOnly OrElse m_IncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly
    'Update sheet view
    If m_iType.Mode = ieMode.SheetExcel Then UpdateSheetNames()
    UpdateSheetView()

    If m_Dataset Then Me.Text = Me.Text & " " & mainres.GetString("r.dataset")
    ' Outside dataset mode the first column of the layout collapses to zero width.
    If Not m_Dataset Then tlpImport.ColumnStyles.Item(0).Width = 0
    m_Exit = False
  End Sub
  Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
    With Me.dlgOpenFile
      ' The dialog opens pre-filled with the current name, without its extension.
      .FileName = System.IO.Path.GetFileNameWithoutExtension(txtFileName.Text)
      If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
        txtFileName.Text = .FileName
        Dim mType As New ieType(ieMode.SheetExcel, .FileName)
        Select Case System.IO.Path.GetExtension(.FileName).ToLower
          Case ".txt", ".csv", ".tsv"
            mType.Mode = ieMode.SheetText
          Case ".xls", ".xlsx"
            mType.Mode = ieMode.SheetExcel
          Case ".sav"
            mType.Mode = ieMode.SheetSPSS
          Case ".xpt"
            mType.Mode = ieMode.SheetSAS
          Case ".mtw"
            mType.Mode = ieMode.SheetMinitab
        End Select
        ' Setting txtFileName.Text above raises txtFileName_ValueChanged. That handler replaces
        ' m_iType only for .xls, .xlsx, .txt, .csv and .tsv, so for any other extension the
        ' previous m_iType is used here.
        If m_iType.Mode = ieMode.SheetExcel Then UpdateSheetNames()
        UpdateSheetView()
      End If
    End With
  End Sub
  ''' <summary>
  ''' Handles the custom text box as well, so typing a delimiter reloads the preview at once. The
  ''' box text is ignored unless option 4 is checked.
  ''' </summary>
  Private Sub rdbDelimiterVariable_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDelimiterVariable.ValueChanged, txtVariableDelimiter.TextChanged
    If m_Exit Then Exit Sub
    Select Case rdbDelimiterVariable.CheckedIndex
      Case 0
        m_VariableDelimiter = "\t"
      Case 1
        m_VariableDelimiter = " "
      Case 2
        m_VariableDelimiter = ","
      Case 3
        m_VariableDelimiter = ";"
      Case Else
        m_VariableDelimiter = txtVariableDelimiter.Text
    End Select
    UpdateSheetView()
  End Sub
  Private Sub txtVariableDelimiter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVariableDelimiter.GotFocus
    ' Focusing the custom box checks option 4, and the ValueChanged that follows makes the box
    ' text the delimiter.
    rdbDelimiterVariable.CheckedIndex = 4
  End Sub
  Private Sub rdbDelimiterCase_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDelimiterCase.ValueChanged, txtCaseDelimiter.TextChanged
    If m_Exit Then Exit Sub
    Select Case rdbDelimiterCase.CheckedIndex
      Case 0
        m_CaseDelimiter = vbCrLf
      Case 1
        m_CaseDelimiter = vbCr
      Case 2
        m_CaseDelimiter = vbLf
      Case Else
        m_CaseDelimiter = txtCaseDelimiter.Text
    End Select
    UpdateSheetView()
  End Sub
  ''' <summary>
  ''' Same role as txtVariableDelimiter_GotFocus: focusing the case text box checks custom option 3.
  ''' </summary>
  Private Sub txtCaseDelimiter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaseDelimiter.GotFocus
    rdbDelimiterCase.CheckedIndex = 3
  End Sub
  Private Sub rdbEncoding_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbEncoding.ValueChanged
    If m_Exit Then Exit Sub
    Select Case rdbEncoding.CheckedIndex
      Case 0
        m_encoding = System.Text.Encoding.ASCII
      Case 1
        m_encoding = System.Text.Encoding.UTF7
      Case 2
        m_encoding = System.Text.Encoding.UTF8
      Case 3
        m_encoding = System.Text.Encoding.Unicode
      Case 4
        m_encoding = System.Text.Encoding.UTF32
    End Select
    UpdateSheetView()
  End Sub
  ''' <summary>
  ''' Both boxes share this handler. For example, only the case box checked gives
  ''' RowHeadersCustomOnly, and neither box checked gives None.
  ''' </summary>
  Private Sub chkImportHeadersVariable_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkImportHeadersCase.CheckedChanged, chkImportHeadersVariable.CheckedChanged
    If m_Exit Then Exit Sub

    If chkImportHeadersVariable.Checked And chkImportHeadersCase.Checked Then
      m_IncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly
    ElseIf chkImportHeadersVariable.Checked Then
      m_IncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly
    ElseIf chkImportHeadersCase.Checked Then
      m_IncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.RowHeadersCustomOnly
    Else
      m_IncludeHeaders = FarPoint.Win.Spread.Model.IncludeHeaders.None
    End If
    If chkImportHeadersCase.Checked Then
      ' Lets the row header column be widened to show imported case names.
      DataView.ActiveSheet.RowHeader.Columns(0).Resizable = True
    End If
    UpdateSheetView()
  End Sub
  Private Sub lstSheetNames_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstSheetNames.SelectedIndexChanged
    If m_Exit Then Exit Sub
    UpdateSheetView()
  End Sub
  ''' <summary>
  ''' Checked moves the first data row into the column header and deletes that row. Unchecked puts
  ''' the header text back into a newly inserted row 0. UpdateSheetView also calls this directly
  ''' after OpenExcel reloads raw rows.
  ''' </summary>
  Private Sub chkExcelColumnHeaders_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExcelColumnHeaders.CheckedChanged
    Dim mSheet As FarPoint.Win.Spread.SheetView = DataView.ActiveSheet
    Dim ch As String
    If chkExcelColumnHeaders.Checked Then
      'Move column values to column header
      ch = mSheet.GetClipValue(0, 0, 1, mSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1)
      mSheet.ColumnHeader.SetClipValue(0, 0, 1, mSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, ch)
      ' The row is removed only after its values have been copied into the header.
      mSheet.Rows.Remove(0, 1)
    Else
      Dim c As String

      c = mSheet.ColumnHeader.GetClipValue(0, 0, 1, mSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1)
      ' The inserted row is blank, so ch reads blank values and the header ends up cleared.
      mSheet.Rows.Add(0, 1)
      ch = mSheet.GetClipValue(0, 0, 1, mSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1)
      mSheet.SetClipValue(0, 0, 1, mSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, c)
      mSheet.ColumnHeader.SetClipValue(0, 0, 1, mSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, ch)
    End If
    mSheet = Nothing
  End Sub
  ''' <summary>
  ''' Mirrors chkExcelColumnHeaders_CheckedChanged for rows: checked moves column 0 into the row
  ''' header, and unchecked inserts a new column 0 to restore it.
  ''' </summary>
  Private Sub chkExcelRowHeaders_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExcelRowHeaders.CheckedChanged
    Dim mSheet As FarPoint.Win.Spread.SheetView = DataView.ActiveSheet
    Dim ch As String
    If chkExcelRowHeaders.Checked Then
      'Move row values to row header
      ch = mSheet.GetClipValue(0, 0, mSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, 1)
      mSheet.RowHeader.SetClipValue(0, 0, mSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, 1, ch)
      mSheet.RowHeader.Columns(0).Resizable = True
      mSheet.Columns.Remove(0, 1)
    Else
      Dim c As String

      c = mSheet.RowHeader.GetClipValue(0, 0, mSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, 1)
      mSheet.Columns.Add(0, 1)
      ch = mSheet.GetClipValue(0, 0, mSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, 1)
      mSheet.SetClipValue(0, 0, mSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, 1, c)
      mSheet.RowHeader.SetClipValue(0, 0, mSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1, 1, ch)
    End If
    mSheet = Nothing
  End Sub
  Private Sub txtFileName_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileName.ValueChanged
    ' Only these extensions replace m_iType and switch the options tab. Any other extension keeps
    ' the previous m_iType.
    Select Case System.IO.Path.GetExtension(txtFileName.Text).ToLower
      Case ".xls", ".xlsx"
        m_iType = New ieType(ieMode.SheetExcel, txtFileName.Text)
        tabOptions.SelectedTab = tbpExcel.Tab
      Case ".txt", ".csv", ".tsv"
        m_iType = New ieType(ieMode.SheetText, txtFileName.Text)
        tabOptions.SelectedTab = tbpText.Tab
    End Select
  End Sub
  ''' <summary>
  ''' Reloads the whole preview on every call and returns True on success. It returns False when
  ''' loading fails or the R connector is missing. Errors are logged, not rethrown, and the Finally
  ''' restores the cursor.
  ''' </summary>
  Private Function UpdateSheetView() As Boolean
    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
    Try
      Dim mSheet As FarPoint.Win.Spread.SheetView = DataView.ActiveSheet

      Select Case m_iType.Mode
        Case ieMode.SheetExcel
          ' OpenExcel replaces the sheet contents, so the header moves chosen with the Excel
          ' checkboxes are reapplied afterwards.
          If mSheet.OpenExcel(m_iType.FileName, Me.lstSheetNames.SelectedIndex) = False Then Throw New Exception(mainres.GetString("error.file.opening") & m_iType.FileName)
          If chkExcelColumnHeaders.Checked Then chkExcelColumnHeaders_CheckedChanged(Nothing, Nothing)
          If chkExcelRowHeaders.Checked Then chkExcelRowHeaders_CheckedChanged(Nothing, Nothing)
        Case ieMode.SheetText
          ' The stored "\t" escape is turned into a real tab here, as Save As and Open of a .txt file do.
          DataView.ActiveSheet.LoadTextFile(m_iType.FileName, FarPoint.Win.Spread.TextFileFlags.None, m_IncludeHeaders, m_CaseDelimiter, m_VariableDelimiter.Replace("\t", vbTab), "", m_encoding)
        Case ieMode.SheetSPSS
          ' When the connector is missing, the function returns before the row and column trimming
          ' below.
          If RStatconnInstalled() = False Then Return False
          LoadSPSS()
        Case ieMode.SheetSAS
          If RStatconnInstalled() = False Then Return False
        Case ieMode.SheetMinitab
          If RStatconnInstalled() = False Then Return False
      End Select
      ' Trims the grid to the used area. For example, a last data row at index 9 gives RowCount
      ' 10.
      mSheet.RowCount = mSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
      mSheet.ColumnCount = mSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
      mSheet = Nothing
      Return True

    Catch ex As Exception
      WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
      Return False
    Finally
      System.Windows.Forms.Cursor.Current = Cursors.Default
    End Try
  End Function

  ''' <summary>
  ''' Creates the StatConnTools log device, then returns False unless R activates and the foreign
  ''' package loads. Errors are logged and return False.
  ''' </summary>
  Private Function LoadSPSS() As Boolean
    Try
      Dim cmd As String
      Dim wConsole As Object = CreateObject("StatConnTools.StringLogDevice")
      If Not RActivated(wConsole) Then Return False
      If Not RLoadPackages(VSTRConnector, "foreign") Then Return False
      cmd = m_iType.FileName

      Return True
    Catch ex As Exception
      WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
      Return False
    End Try
  End Function
  ''' <summary>
  ''' Clears the list first, so any failure leaves it empty. It then lists the workbook's sheet
  ''' names and selects the first one. Once m_Exit is False, that selection also raises
  ''' SelectedIndexChanged and a preview.
  ''' </summary>
  Private Function UpdateSheetNames() As Boolean
    Try
      Me.lstSheetNames.Items.Clear()
      If Not DataView.IsExcelFile(m_iType.FileName) Then Throw New Exception(mainres.GetString("error.file.opening") & m_iType.FileName)
      Dim nms() As String = FarPoint.Win.Spread.FpSpread.GetExcelSheetNames(m_iType.FileName)

      For Each nm As String In nms
        lstSheetNames.Items.Add(nm)
      Next
      If lstSheetNames.Items.Count > 0 Then
        lstSheetNames.SelectedIndex = 0
      End If
      Return True
    Catch ex As Exception
      WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
      Return False
    Finally
      System.Windows.Forms.Cursor.Current = Cursors.Default
    End Try
  End Function
  ''' <summary>
  ''' _type sets the initial file and mode that Load shows. _dataset adds the extra file filters,
  ''' appends a suffix to the title and keeps the first layout column visible.
  ''' </summary>
  Public Sub New(ByVal _item As Object, _
                  ByVal _type As ieType, _
                  Optional ByVal _dataset As Boolean = False)

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

    m_Item = _item
    m_iType = _type
    m_Dataset = _dataset
  End Sub
End Class
