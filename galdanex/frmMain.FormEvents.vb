' Handles the main window's lifecycle and drag-and-drop events. At load it restores layouts and
' options, opens files named on the command line and applies the startup choice. Each activation
' opens files listed in the VSTCMD file, then clears m_Loading, which frmMain_Shown reads to time
' the tip of the day. Switching MDI child works out an MDIChild record type from the active form
' and uses it as a mask to enable ribbon tools. Closing hides grid and browser panes, then saves
' layout, corrections and options.
Imports System.Resources
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinEditors

Partial Public Class frmMain
#Region " Window Form Designer generated code "
    Inherits System.Windows.Forms.Form

#End Region

#Region "Variable declaration"


#End Region


#Region "Windows Form Events"
#Region "frmMain Events"
    ''' <summary>
    ''' Runs on every activation, but the VSTCMD file is deleted once read, so its list of documents
    ''' is processed only once.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles Me.Activated
        ' "/p" only affects the lines after it because the flag is set while reading in order: for
        ' lines "a.txt", "/p", "b.txt", a.txt opens with False and b.txt with True.
        Dim bShowProject As Boolean
        If My.Computer.FileSystem.FileExists(VSTCMD) Then
            Dim argument As String
            Dim fchoice As IO.StreamReader = IO.File.OpenText(VSTCMD)
            Do While fchoice.Peek >= 0
                argument = fchoice.ReadLine
                If argument.ToLower = "/p" Then
                    bShowProject = True
                ElseIf IO.File.Exists(argument) Then
                    ' Lines that are neither "/p" nor an existing file are skipped without any
                    ' message.
                    OpenDocument(argument, bShowProject, "", False)
                End If
            Loop
            ' The reader is closed before the delete, because the file cannot be deleted while
            ' this reader still holds it open.
            fchoice.Close()
            My.Computer.FileSystem.DeleteFile(VSTCMD)
        End If
        Me.Cursor = Cursors.Default
        ' From here on m_Loading is False, which frmMain_Shown checks to decide whether to show
        ' the tip now or wait for this event.
        m_Loading = False
    End Sub
    Private Sub frmMain_DragEnter(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file drops are accepted; any other dragged data gets no drop effect, so DragDrop is
        ' not raised for it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub frmMain_DragDrop(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Each dropped path is opened with the project flag off. Paths are passed on without
            ' checking them first, unlike command-line arguments.
            Dim docs As String() = CType(e.Data.GetData(DataFormats.FileDrop, True), String())
            For i As Integer = 0 To docs.Length - 1
                OpenDocument(docs.GetValue(i).ToString, False, "", False)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Every closing step runs inside one Try. An exception skips the steps after it and is
    ''' discarded, and e.Cancel is never set, so closing always goes ahead.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dPane As DockableControlPane
        Try
            Dim dEnum As DockableControlPaneEnumerator = dockManager.ControlPanes.GetEnumerator
            Do While dEnum.MoveNext
                dPane = dEnum.Current
                ' Grid panes and the web browser pane are closed before SaveLayout, so the saved
                ' dock layout does not record them as open.
                If TypeOf dPane.Control Is VSTGrid OrElse dPane.Key = "WebBrowser" Then
                    dPane.Closed = True
                End If
            Loop
            SaveLayout()

            SaveAutoCorrections()

            RClosing()

            'Save VST options
            SetOptions()

            'Close log file
            VSTRLogCommand.DefaultFileLogWriter.Close()

            'Delete layout if language changed
            If m_LanguageChanged = True Then
                ' These files are removed after SaveLayout has written them, so the next start
                ' finds no layout saved under the old language.
                My.Computer.FileSystem.DeleteFile(m_UserPath & "\ToolbarLayout.dat")
                My.Computer.FileSystem.DeleteFile(m_UserPath & "\ProjectLayout.dat")
                My.Computer.FileSystem.DeleteFile(m_UserPath & "\TabbedMdiLayout.dat")
                My.Computer.FileSystem.DeleteFile(m_UserPath & "\DockLayout.dat")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the UI state for the newly active child. The record type worked out below drives
    ''' which Save and ribbon tools are enabled.
    ''' </summary>
    Private Sub frmMain_MdiChildActivate(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        Dim eRecordType As MDIChild
        Try
            'Return if closing
            If m_Exit Then
                Exit Sub
            End If


            UpdateStatusBar()
            UpdatePropertyGrid(Nothing, Nothing)
            UpdateContextualTab()


            ' The book formula bar applies only to frmBook. The grid formula bar applies to
            ' frmGrid or to an MdiChildForm whose first nested control is a VSTGrid. The Count
            ' checks stop Controls(0) from being read when it does not exist.
            txtFormula.Enabled = TypeOf Me.ActiveMdiChild Is frmBook

            txtFormulaGrid.Enabled = TypeOf Me.ActiveMdiChild Is frmGrid OrElse _
            (TypeOf Me.ActiveMdiChild Is MdiChildForm AndAlso _
             ActiveMdiChild.Controls.Count > 0 AndAlso _
             ActiveMdiChild.Controls(0).Controls.Count > 0 AndAlso _
             TypeOf ActiveMdiChild.Controls(0).Controls(0) Is VSTGrid)

            ' Each formula box is shown only when it is enabled, so at most one of them is visible
            ' for a given child.
            txtFormula.Visible = txtFormula.Enabled
            txtFormulaGrid.Visible = txtFormulaGrid.Enabled

            ' The formula box is detached from the previous book and the grid tag cleared first,
            ' so neither keeps pointing at the previous child. Only the Book branch re-attaches.
            txtFormula.Detach()
            txtFormulaGrid.Tag = Nothing

            eRecordType = MDIChild.None

            If TypeOf (ActiveMdiChild) Is frmBook Then
                ActiveData = DirectCast(ActiveMdiChild, frmBook)

                'Active ribbon for Data Tab
                With tlbManager.Ribbon
                    .Tabs("Data").Visible = True
                    .Tabs("Transform").Visible = True
                    .Tabs("Statistics").Visible = True
                    .Tabs("Graph").Visible = True
                    .Tabs("RAnalyze").Visible = True
                End With

                TabSheet(True)

                With ActiveData
                    txtFormula.Attach(.Book)
                    Dim oCell As FarPoint.Win.Spread.Cell

                    ' The selection state is refreshed for the book's active sheet before its
                    ' active cell is read.
                    NewSelection(.Book.ActiveSheet, Nothing, .Book, True, True, False, False, False, False)
                    With .Book.ActiveSheet
                        oCell = .ActiveCell
                        ' Shows the formula with a leading "=" if there is one, otherwise the cell
                        ' text. A formula "SUM(A1:A3)" is shown as "=SUM(A1:A3)".
                        txtFormula.Text = IIf(oCell.Formula = "", oCell.Text, "=" & oCell.Formula)
                    End With
                    ' The Undo and Redo drop-downs are rebound to the lists owned by this book, so
                    ' they show its history and not the last book's.
                    DirectCast(tlbManager.Tools("tsbEditUndo"), PopupControlContainerTool).Control = ActiveData.mlvwUndoList
                    DirectCast(tlbManager.Tools("tsbEditRedo"), PopupControlContainerTool).Control = ActiveData.mlvwRedoList

                    eRecordType = MDIChild.Book
                End With
            ElseIf TypeOf (ActiveMdiChild) Is frmChart Then
                TabSheet(False)
                eRecordType = MDIChild.Chart

            ElseIf TypeOf (ActiveMdiChild) Is frmReport Then
                tlbManager.Tools("tsbEditFindNext").SharedProps.Visible = True

                TabSheet(False)
                ' A report's Go to is its go-to-line (frmGotoReport), not the sheet's.
                tlbManager.Tools("tsbEditGoto").SharedProps.Enabled = True
                eRecordType = MDIChild.Report
            ElseIf TypeOf (ActiveMdiChild) Is frmGrid Then
                ' The Tag holds the active frmGrid so that later edits in txtFormulaGrid can find
                ' their target.
                txtFormulaGrid.Tag = DirectCast(ActiveMdiChild, frmGrid)
                With DirectCast(ActiveMdiChild, frmGrid).Grid
                    txtFormulaGrid.Text = .CursorCell.DataDisplay
                    txtFormulaCellRef.Text = ""
                End With
                TabSheet(False)
                eRecordType = MDIChild.Grid

            ElseIf TypeOf (ActiveMdiChild) Is frmScript Then
                TabSheet(False)
                eRecordType = MDIChild.Script

            ElseIf TypeOf ActiveMdiChild Is MdiChildForm Then
                If ActiveMdiChild.Controls.Count > 0 AndAlso _
                    ActiveMdiChild.Controls(0).Controls.Count > 0 AndAlso _
                    TypeOf ActiveMdiChild.Controls(0).Controls(0) Is VSTGrid Then
                    Dim oGrid As VSTGrid = DirectCast(ActiveMdiChild.Controls(0).Controls(0), VSTGrid)
                    txtFormulaGrid.Tag = oGrid
                    txtFormulaGrid.Text = ""
                    ' A DBNull cell value leaves the box empty instead of being assigned to Text.
                    If Not IsDBNull(oGrid.CurrentCell.Value) Then
                        txtFormulaGrid.Text = oGrid.CurrentCell.Value

                    End If
                    eRecordType = MDIChild.DataMath
                End If

                ' The pane key may override the DataMath type set just above. "Property" and
                ' "Project" match but change nothing, so they keep whatever type was set before.
                Select Case DirectCast(ActiveMdiChild, MdiChildForm).Pane.Key
                    Case "BrowserWindow"
                        eRecordType = MDIChild.BrowserWindow
                    Case "CommandWindow", "CommandHistory", "ErrorList"
                        Select Case DirectCast(ActiveMdiChild, MdiChildForm).Pane.Key
                            Case "CommandWindow"
                                eRecordType = MDIChild.CommandWindow
                            Case "CommandHistory"
                                eRecordType = MDIChild.CommandHistory
                            Case "ErrorList"
                                eRecordType = MDIChild.ErrorList
                        End Select
                    Case "Property"
                    Case "Project"
                End Select

                TabSheet(False)
            ElseIf ActiveMdiChild Is Nothing Then
                TabSheet(False)
                eRecordType = MDIChild.None
            End If

            ' Save is enabled for any recognised child type and disabled when no child, or an
            ' unrecognised one, is active.
            tlbManager.Tools("tsbFileSave").SharedProps.Enabled = (eRecordType <> MDIChild.None)

            With tlbManager.Ribbon
                Dim tool As ToolBase
                For Each tool In .Tabs("Home").Groups("TextFormatting").Tools
                    'Enable disable tool
                    If tool.InstanceProps.Tag Is Nothing Then Continue For
                    ' The tool's Tag is used as a bit mask of the record types it supports. The
                    ' tool is enabled when that mask shares a bit with eRecordType; for example, a
                    ' Tag of 6 gives 2 against type 2 (enabled) and 0 against type 1 (disabled).
                    tool.SharedProps.Enabled = CBool(tool.InstanceProps.Tag And eRecordType)
                Next
                For Each tool In .Tabs("Home").Groups("Clipboard").Tools
                    'Enable disable tool
                    If tool.InstanceProps.Tag Is Nothing Then Continue For
                    tool.SharedProps.Enabled = CBool(tool.InstanceProps.Tag And eRecordType)
                Next
                For Each tool In .Tabs("Home").Groups("Edit").Tools
                    'Enable disable tool
                    If tool.InstanceProps.Tag Is Nothing Then Continue For
                    tool.SharedProps.Enabled = CBool(tool.InstanceProps.Tag And eRecordType)
                Next

                For Each tool In .Tabs("Data").Groups("Export").Tools
                    'Enable disable tool
                    If tool.InstanceProps.Tag Is Nothing Then Continue For
                    tool.SharedProps.Enabled = CBool(tool.InstanceProps.Tag And eRecordType)
                Next

                For Each tool In .Tabs("View").Groups("Zoom").Tools
                    'Enable disable tool
                    If tool.InstanceProps.Tag Is Nothing Then Continue For
                    tool.SharedProps.Enabled = CBool(tool.InstanceProps.Tag And eRecordType)
                Next
            End With
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
        End Try

    End Sub
    ''' <summary>
    ''' The steps run in order: layouts, then options, then state that reads OptionData, then
    ''' command-line files, then the startup choice.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles MyBase.Load

        LoadIconList()

        ' CommandLineArgs.Contains is an exact, case-sensitive match, unlike "/p" below, which is
        ' lowercased before comparison.
        If Not My.Application.CommandLineArgs.Contains("/NoLayout") Then
            LoadLayout(DataLayout.Toolbar)

            LoadLayout(DataLayout.Project)

        End If

        If Not My.Application.CommandLineArgs.Contains("/NoLayout") Then
            LoadLayout(DataLayout.Dock)
        End If


        LoadAutoCorrections()


        DirectCast(tlbManager.Tools("tsbWindowMDIWindowListTool"), Infragistics.Win.UltraWinToolbars.MdiWindowListTool).MoreItemsText = _
                                                                    XVST.mainres.GetString("window.more")

        DirectCast(tlbManager.Tools("tsbFileMRUList"), ListTool).MoreItemsText = XVST.mainres.GetString("mrulist.moreitem")


        tlbManager.SetContextMenuUltra(lvwProject, "msProjectContextRightPane")


        If My.Application.CommandLineArgs.Contains("/InitOption") Then
            ' With throwOnMissingSubKey False a missing key raises no error. This runs before
            ' GetOptions, so the deleted settings are not read back.
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(VSTSubKey, False)
        End If


        'Load Options
        If Not My.Application.CommandLineArgs.Contains("/NoOption") Then
            GetOptions()
        End If

        'Load shell commands
        GetCommandHistory()

        InitializeTabbedMdiState()

        ' These read OptionData, so they must stay after GetOptions.
        sptProject.Visible = OptionData.ViewRightPane
        sptProject.Collapsed = Not OptionData.ViewRightPane
        DirectCast(tlbProject.Tools("tbsProjectViewRightPane"), StateButtonTool).Checked = OptionData.ViewRightPane

        ' The View toggle buttons are synced to the pane visibility that the dock layout restored.
        DirectCast(tlbManager.Tools("tsbViewCommandWindow"), StateButtonTool).Checked = dockManager.ControlPanes(pnlCmdWindow).IsInView
        DirectCast(tlbManager.Tools("tsbViewCommandHistory"), StateButtonTool).Checked = dockManager.ControlPanes(pnlCommandHistory).IsInView
        DirectCast(tlbManager.Tools("tsbViewBrowserWindow"), StateButtonTool).Checked = dockManager.ControlPanes(pnlWeb).IsInView

        Dim oCTG As ContextualTabGroup
        ' All contextual tab groups start hidden; UpdateContextualTab reveals the ones that apply
        ' on child activation.
        For Each oCTG In tlbManager.Ribbon.ContextualTabGroups
            oCTG.Visible = False
        Next

        tlbProperty.Tools("tsbColumnNext").SharedProps.Visible = False
        tlbProperty.Tools("tsbColumnPreview").SharedProps.Visible = False
        tlbProperty.Tools("tsbRowNext").SharedProps.Visible = False
        tlbProperty.Tools("tsbRowPreview").SharedProps.Visible = False

        'Open argument Files
        Dim bShowProject As Boolean
        Dim argument As String
        Dim bAllowNewFileLayout As Boolean = True
        ' Any argument that is an existing file suppresses the startup choice below. "/p" affects
        ' only the files listed after it.
        For Each argument In My.Application.CommandLineArgs
            If argument.ToLower = "/p" Then
                bShowProject = True
            ElseIf IO.File.Exists(argument) Then
                bAllowNewFileLayout = False
                OpenDocument(argument, bShowProject, "", False)
            End If
        Next
        ' With "/p", the files are opened, pending messages are processed, and End stops the
        ' application without running the rest of Load.
        If bShowProject Then
            My.Application.DoEvents()
            End
        End If

        ' Only reached when no argument opened a file. Each OptionData.Starting value selects one
        ' startup action; EmptyEnvironment opens nothing.
        If bAllowNewFileLayout Then
            Select Case OptionData.Starting
                Case Starting.NewEmptyDataBook
                    'Open new databook
                    Create(New frmBook, DocumentClass.Book, True, "")
                    m_StartNewBook = True
                Case Starting.EmptyEnvironment
                    ' no document
                Case Starting.RestoreLatestSession
                    LoadLayout(DataLayout.TabbedMdi)
                Case Starting.HomePage
                    brwWebBrowser.GoHome()
            End Select
        End If
        RUpdateCommandWindows()

        ' With ThrowException, a write to the application log throws once its disk-space limit is
        ' reached.
        My.Application.Log.DefaultFileLogWriter.DiskSpaceExhaustedBehavior = Logging.DiskSpaceExhaustedOption.ThrowException

        ' English support files are the default; only French switches the folder.
        msSupportDir = My.Application.Info.DirectoryPath + "\Support Files English"
        If CurrentLanguage = VST.Language.French Then
            msSupportDir = My.Application.Info.DirectoryPath + "\Support Files French"
        End If


        InitializeGalleryTool()

        ' VSTLicenseFailed is the negation of RegistrationInitialization's result.
        VSTLicenseFailed = Not RegistrationInitialization()
        ' In this case the web pane is docked at the top and shows the RDComServer help page from
        ' the language's support folder. DoEvents lets the pane draw before and after navigating.
        If NOstatconnDCOM Then
            My.Application.DoEvents()

            ShowPanes(pnlWeb, True, True, DockedSide.Top)

            brwWebBrowser.Navigate(msSupportDir & "\Documentation\RDComServer.html")

            My.Application.DoEvents()
        End If

        If OptionData.SoftwareChecking Then CheckLatestVersion()
    End Sub

    ''' <summary>The tip of the day opens over the window, once shown and active, when the TipOfDay option says so.</summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A TipOfDay value of 0 turns the tip off entirely.
        If OptionData.TipOfDay = 0 Then Return
        Dim tip As EventHandler = Nothing
        ' The handler removes itself first, so the tip opens at most once. BeginInvoke defers the
        ' Show until the current event has finished.
        tip = Sub()
                  RemoveHandler Activated, tip
                  BeginInvoke(New MethodInvoker(Sub() Call New frmTipOfDay().Show(Me)))
              End Sub
        ' After the first activation (m_Loading False) the tip opens now, otherwise on that activation.
        If Not m_Loading Then tip(Me, EventArgs.Empty) Else AddHandler Activated, tip
    End Sub

    Private Sub frmMain_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering its usual help-cursor mode, and the index help
        ' topic opens instead.
        e.Cancel = True
        ShowHelpTopic(Me, "index.htm")
    End Sub
    Private Sub dlgOpenFile_HelpRequest(sender As Object, e As EventArgs) Handles dlgOpenFile.HelpRequest

    End Sub

#End Region

#End Region
End Class
