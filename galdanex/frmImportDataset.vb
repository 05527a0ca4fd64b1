' Builds R commands that read a data file (delimited text or a format handled by R's foreign
' package) into a data frame, and shows the result in the spreadsheet's active sheet. Every
' handler ends in ReadDataset: it assembles the command list for the current mode, runs it through
' RSource, then copies the frame into DataView.ActiveSheet. While the dialog is open, each change
' of file or option re-reads into the temporary R variable ".vst" as a preview. OK reads once more
' under the chosen dataset name with command recording on. The m_Loading flag blocks previews
' until Load finishes, and FormClosing rewrites logged ".vst" assignments to the final name.
Option Strict On

Imports System.IO
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc
Imports System.Text
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Public Class frmImportDataset

    Private m_Item As Object
    Private dlgOpenFile As New OpenFileDialog
    ''' <summary>
    ''' Holds the file name and the mode; the mode picks the R reader function, the help topic and
    ''' the options tab, whose key must equal the mode's enum name.
    ''' </summary>
    Private m_iType As ieType
    ''' <summary>
    ''' The backslash-t text is inserted literally into an R string literal, where R reads it as a
    ''' tab escape; this default matches delimiter option 0.
    ''' </summary>
    Private m_Separator As String = "\t"
    ''' <summary>
    ''' True until Load has finished, so that option handlers fired while the controls are being
    ''' filled do not start extra previews.
    ''' </summary>
    Private m_Loading As Boolean = True

    ''' <summary>
    ''' Filled by RSource with the executed command lines and rewritten in FormClosing; it is
    ''' public, so it can be read after the dialog closes.
    ''' </summary>
    Public mLogDevice As New List(Of String)

#Region "Event Handlers"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Ignored until Load completes, because the preview state is not ready yet.
        If m_Loading Then Exit Sub

        ' Reads again into the user's dataset name, with recording on. If ReadDataset returns
        ' False the dialog is not closed here, although ReadDataset may already have closed it
        ' itself after an R or sheet failure.
        If Not ReadDataset(RMakeName(cboDataset.Text.Trim), True) Then Exit Sub

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmImportDataset_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        cboDataset.Focus()
    End Sub

    Private Sub frmImportDataset_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Integer

        ' Turns preview assignments into real ones, for example ".vst <- read.mtp(...)" becomes
        ' "mydata <- read.mtp(...)" when the combo holds mydata. This runs on every close,
        ' including Cancel.
        For i = 0 To mLogDevice.Count - 1
            If mLogDevice(i).Contains(".vst <-") Then
                mLogDevice(i) = mLogDevice(i).Replace(".vst <-", RMakeName(cboDataset.Text.Trim) & " <-")
            End If
        Next
    End Sub

    Private Sub frmImportDataset_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering its default help mode; the R help page is shown
        ' instead.
        e.Cancel = True

        ' Without the R connector no help is shown. Each mode maps to its reader's help topic in
        ' the foreign package, while text mode uses read.table with no package.
        If Not RStatconnInstalled() Then Exit Sub
        Select Case m_iType.Mode
            Case ieMode.SheetText
                RHelpRequest("read.table", "")
            Case ieMode.SheetSPSS
                RHelpRequest("read.spss", "foreign")
            Case ieMode.SheetSAS
                RHelpRequest("read.xport", "foreign")
            Case ieMode.SheetMinitab
                RHelpRequest("read.mtp", "foreign")
            Case ieMode.SheetDBase
                RHelpRequest("read.dbf", "foreign")
            Case ieMode.SheetStata
                RHelpRequest("read.dta", "foreign")
            Case ieMode.SheetEpiInfo
                RHelpRequest("read.epiinfo", "foreign")
            Case ieMode.SheetSystat
                RHelpRequest("read.systat", "foreign")
            Case Else
                RHelpRequest("foreign", "")
        End Select
    End Sub

    Private Sub frmImportDataset_HelpRequested(sender As System.Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marked handled so the request does not pass on to a parent control; the topic mapping
        ' matches the help button handler.
        hlpevent.Handled = True

        If Not RStatconnInstalled() Then Exit Sub
        Select Case m_iType.Mode
            Case ieMode.SheetText
                RHelpRequest("read.table", "")
            Case ieMode.SheetSPSS
                RHelpRequest("read.spss", "foreign")
            Case ieMode.SheetSAS
                RHelpRequest("read.xport", "foreign")
            Case ieMode.SheetMinitab
                RHelpRequest("read.mtp", "foreign")
            Case ieMode.SheetDBase
                RHelpRequest("read.dbf", "foreign")
            Case ieMode.SheetStata
                RHelpRequest("read.dta", "foreign")
            Case ieMode.SheetEpiInfo
                RHelpRequest("read.epiinfo", "foreign")
            Case ieMode.SheetSystat
                RHelpRequest("read.systat", "foreign")
            Case Else
                RHelpRequest("foreign", "")
        End Select
    End Sub

    Private Sub frmImportDataset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim item As String
        Dim list As List(Of String)

        txtFileName.Text = m_iType.FileName

        With dlgOpenFile
            ' Filter entries are joined from resource strings, one per supported format, with "all
            ' files" last.
            .FileName = m_iType.FileName
            '--- initialize the common dialogs filter
            .Filter = mainres.GetString("filter.txt.csv.tsv") _
                    & "|" & mainres.GetString("filter.sav") _
                    & "|" & mainres.GetString("filter.xpt") _
                    & "|" & mainres.GetString("filter.mtp") _
                    & "|" & mainres.GetString("filter.dbf") _
                    & "|" & mainres.GetString("filter.dta") _
                    & "|" & mainres.GetString("filter.rec") _
                    & "|" & mainres.GetString("filter.syd") _
                    & "|" & mainres.GetString("filter.all")
        End With

        ' The default dataset name comes from the bare file name run through RMakeName, so a file
        ' such as survey.sav proposes a name derived from "survey".
        cboDataset.Text = RMakeName(Path.GetFileNameWithoutExtension(m_iType.FileName))

        ' Existing R data frames are listed so the user can pick one as the target; a Nothing
        ' result simply leaves the list empty.
        list = RGetDataFrameList(False)
        If Not list Is Nothing Then
            For Each item In list
                cboDataset.Items.Add(item)
            Next item
        End If

        ' The first preview uses the default options, into .vst; it runs while m_Loading is still
        ' True.
        ReadDataset()

        ' Opens the options tab whose key equals the mode name, for example SheetSPSS.
        tabOptions.SelectedTab = tabOptions.Tabs(m_iType.Mode.ToString)

        m_Loading = False
    End Sub
#End Region 'Event Handlers

#Region "Browse"
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim extension As String

        With dlgOpenFile
            ' The dialog opens with the bare file name only.
            .FileName = Path.GetFileNameWithoutExtension(txtFileName.Text)
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtFileName.Text = .FileName
                ' Starts as text mode, then the lower-cased extension picks the format, so ".SAV"
                ' also selects SPSS. Unknown extensions such as .csv or .tsv fall back to text.
                m_iType = New ieType(ieMode.SheetText, .FileName)
                extension = Path.GetExtension(.FileName).ToLower
                If extension = ".sav" Then
                    m_iType.Mode = ieMode.SheetSPSS
                ElseIf extension = ".xpt" Then
                    m_iType.Mode = ieMode.SheetSAS
                ElseIf extension = ".mtp" Then
                    m_iType.Mode = ieMode.SheetMinitab
                ElseIf extension = ".dbf" Then
                    m_iType.Mode = ieMode.SheetDBase
                ElseIf extension = ".dta" Then
                    m_iType.Mode = ieMode.SheetStata
                ElseIf extension = ".rec" Then
                    m_iType.Mode = ieMode.SheetEpiInfo
                ElseIf extension = ".syd" Then
                    m_iType.Mode = ieMode.SheetSystat
                Else
                    m_iType.Mode = ieMode.SheetText
                End If

                tabOptions.SelectedTab = tabOptions.Tabs(m_iType.Mode.ToString)

                ' Re-previews the newly chosen file with the options now shown.
                ReadDataset()
            End If
        End With

    End Sub

    Private Sub rdbDelimiterVariable_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDelimiterVariable.ValueChanged
        If m_Loading Then Exit Sub

        ' Indexes 0 to 3 are fixed separators; any other index, in practice 4, takes the custom
        ' text box.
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

        ReadDataset()
    End Sub

    Private Sub txtVariableDelimiter_TextChanged(sender As Object, e As System.EventArgs) Handles txtVariableDelimiter.TextChanged, txtVariableDelimiter.GotFocus
        ' Typing in or focusing the custom box first selects option 4. That change fires the radio
        ' handler, which previews with the box text, so this branch only re-reads when option 4
        ' was already selected and the text actually differs.
        If rdbDelimiterVariable.CheckedIndex = 4 Then
            If m_Loading Then Exit Sub
            If m_Separator = txtVariableDelimiter.Text Then Exit Sub
            m_Separator = txtVariableDelimiter.Text
            ReadDataset()
        Else
            rdbDelimiterVariable.CheckedIndex = 4
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all reader options. Text boxes trigger on Leave rather than on every
    ''' keystroke, so a half-typed value is not sent to R.
    ''' </summary>
    Private Sub chkHeader_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHeader.CheckedChanged, chkRow_Names.CheckedChanged, txtDec.Leave, txtNa_Strings.Leave, chkTrim_Values.CheckedChanged, chkTrim_Factor_Names.CheckedChanged, chkUse_Value_Labels.CheckedChanged, chkConvertName.CheckedChanged, txtkMax_Value_Labels.Leave, chkNot_As_Is.CheckedChanged, chkConvert_Underscore.CheckedChanged, chkConvert_Factors.CheckedChanged, chkConvert_Dates.CheckedChanged, chkLower_Case_Names.CheckedChanged, chkGuess_Broken_Dates.CheckedChanged, chkRead_Deleted.CheckedChanged

        If m_Loading Then Exit Sub

        ReadDataset()
    End Sub

    ''' <summary>
    ''' With the defaults it previews into .vst without recording; OK passes the real name and True.
    ''' It returns True only when R ran and the sheet was filled; exceptions are logged and give
    ''' False.
    ''' </summary>
    Private Function ReadDataset(Optional ByVal _dataset As String = ".vst", Optional ByVal _AddCommand As Boolean = False) As Boolean
        Dim quotedFileName As String
        Dim mCommand As List(Of String)

        Cursor.Current = Cursors.WaitCursor
        Try
            ' Backslashes become forward slashes so R does not read them as escapes. For example,
            ' C:\d\a.txt becomes "C:/d/a.txt", quotes included.
            quotedFileName = """" & m_iType.FileName.Replace("\", "/") & """"
            mCommand = New List(Of String)

            ' Holds "foreign", the package of the non-text readers, and is handed to RSource. It
            ' is cleared in text mode because read.delim needs no extra package.
            Dim mDataFrameDevice As New List(Of String)({"foreign"})

            Select Case m_iType.Mode
                Case ieMode.SheetText
                    ' Checked.ToString.ToUpper gives the R literals TRUE and FALSE; the NA string
                    ' and decimal mark are inserted unquoted from their text boxes.
                    mCommand.Add(_dataset & " <- read.delim(" & quotedFileName & ", header = " & chkHeader.Checked.ToString.ToUpper & ", sep = """ & m_Separator & """, na.strings = """ & txtNa_Strings.Text & """, dec = """ & txtDec.Text & """)")
                    ' With row names on, the command is replaced by one that uses the first column
                    ' as row names (row.names = 1).
                    If chkRow_Names.Checked Then
                        mCommand.Clear()
                        mCommand.Add(_dataset & " <- read.delim(" & quotedFileName & ", header = " & chkHeader.Checked.ToString.ToUpper & ", row.names = 1, sep = """ & m_Separator & """, na.strings = """ & txtNa_Strings.Text & """, dec = """ & txtDec.Text & """)")
                    End If
                    mDataFrameDevice.Clear()
                Case ieMode.SheetSPSS
                    mCommand.Add(_dataset & " <- read.spss(" & quotedFileName & ", trim_values = " & chkTrim_Values.Checked.ToString.ToUpper _
                                 & ", trim.factor.names = " & chkTrim_Factor_Names.Checked.ToString.ToUpper _
                                 & ", use.value.labels = " & chkUse_Value_Labels.Checked.ToString.ToUpper _
                                 & ", max.value.labels = " & txtkMax_Value_Labels.Text _
                                 & ", to.data.frame = TRUE)")
                    ' Lower-cases the column names in a second command, after the frame exists.
                    If chkConvertName.Checked Then
                        mCommand.Add("colnames(" & _dataset & ") <- tolower(colnames(" & _dataset & "))")
                    End If
                Case ieMode.SheetSAS
                    mCommand.Add(_dataset & " <- read.xport(" & quotedFileName & ")")
                Case ieMode.SheetMinitab
                    mCommand.Add(_dataset & " <- read.mtp(" & quotedFileName & ")")
                Case ieMode.SheetDBase
                    ' The checkbox is inverted, so checking Not_As_Is sends as.is = FALSE.
                    mCommand.Add(_dataset & " <- read.dbf(" & quotedFileName & ", as.is = " & (Not chkNot_As_Is.Checked).ToString.ToUpper & ")")
                Case ieMode.SheetStata
                    mCommand.Add(_dataset & " <- read.dta(" & quotedFileName & ", convert.dates = " & chkConvert_Dates.Checked.ToString.ToUpper _
                                    & ", convert.factors = " & chkConvert_Factors.Checked.ToString.ToUpper _
                                    & ", convert.underscore = " & chkConvert_Underscore.Checked.ToString.ToUpper & ")")
                Case ieMode.SheetEpiInfo
                    mCommand.Add(_dataset & " <- read.epiinfo(" & quotedFileName & ", read.deleted = " & chkRead_Deleted.Checked.ToString.ToUpper _
                                & ", guess.broken.dates = " _
                                & chkGuess_Broken_Dates.Checked.ToString.ToUpper _
                                & ", lower.case.names = " & chkLower_Case_Names.Checked.ToString.ToUpper & ")")
                Case ieMode.SheetSystat
                    mCommand.Add(_dataset & " <- read.systat(" & quotedFileName & ")")
            End Select

            ' If R fails to run the commands, the dialog closes as cancelled.
            If Not RSource(mCommand, mLogDevice, mDataFrameDevice, _AddCommand) Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Return False
            End If

            ' If the frame cannot be copied to the sheet, the dialog closes with OK but the
            ' function still returns False.
            If Not RDataFrame2Sheet(_dataset, DataView.ActiveSheet, chkRow_Names.Checked) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Return False
            End If

            Return True

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' The temporary .vst is removed after every preview, whether it succeeded or failed,
            ' while a named dataset stays in R.
            If _dataset = ".vst" Then VSTRConnector.EvaluateNoReturn("remove(.vst)")
            Cursor.Current = Cursors.Default
        End Try
    End Function

#End Region

#Region "Constructor"
    Public Sub New(ByVal _item As Object,
                   ByVal _type As ieType)

        ' This call is required by the designer.
        InitializeComponent()

        ' The item and the import type are kept for Load, which opens the file and mode held in
        ' _type.
        Me.m_Item = _item
        Me.m_iType = _type
        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region 'Constructor


End Class
