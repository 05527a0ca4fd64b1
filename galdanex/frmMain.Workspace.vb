' Manages the main window's docked panes, R workspace files, document numbering and ribbon tool
' state. ShowPanes opens or closes a control's dock pane and keeps the matching toolbar state
' button in step with it. SaveWorkspace and LoadWorkspace do not touch files directly: they build
' an R save.image or load command from the chosen path, show the command window, type the command
' there and simulate Enter so that window runs it. GetFreeDocumentNumber and GetActiveData scan
' MdiChildren, and GetActiveData hides the data ribbon tabs when no other book is open. TabSheet
' switches the sheet-editing tools on or off as a group.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Public Function ShowPanes(ByVal _ctl As Windows.Forms.Control, ByVal _Show As Boolean, Optional ByVal _IsMdiChild As Boolean = True, Optional ByVal _Dock As Infragistics.Win.UltraWinDock.DockedSide = Infragistics.Win.UltraWinDock.DockedSide.None) As Boolean

        ' The pane is found through dockManager, so _ctl must be one of its registered controls.
        Dim _pane As Infragistics.Win.UltraWinDock.DockableControlPane = dockManager.ControlPanes(_ctl)
        _pane.Closed = Not _Show
        _pane.IsMdiChild = _IsMdiChild
        ' DockedSide.None, the default, leaves the pane where it already is rather than docking
        ' it.
        If _Dock <> Infragistics.Win.UltraWinDock.DockedSide.None Then _pane.Dock(_Dock)
        If _Show Then _pane.Activate()
        _pane = Nothing

        ' The check-changed event is muted so that setting Checked below does not raise the
        ' toolbar's handler, and it is re-enabled afterwards. Controls other than these three
        ' panels leave the toolbar untouched.
        tlbManager.EventManager.SetEnabled(Infragistics.Win.UltraWinToolbars.ToolbarEventIds.AfterToolCheckChanged, False)
        If _ctl Is Me.pnlCmdWindow Then
            CType(tlbManager.Tools("tsbViewCommandWindow"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = _Show
        ElseIf _ctl Is Me.pnlWeb Then
            CType(tlbManager.Tools("tsbViewBrowserWindow"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = _Show
        ElseIf _ctl Is Me.pnlCommandHistory Then
            CType(tlbManager.Tools("tsbViewCommandHistory"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = _Show
        End If
        tlbManager.EventManager.SetEnabled(Infragistics.Win.UltraWinToolbars.ToolbarEventIds.AfterToolCheckChanged, True)
        ' Pending window messages are processed before UpdateListView runs, and the function then
        ' always returns True.
        My.Application.DoEvents()
        UpdateListView(Nothing)
        Return True
    End Function

    Private Function SaveWorkspace() As Boolean
        Try
            With dlgSaveFile
                ' The dialog filter is built from two resource strings joined by a bar.
                .Filter = mainres.GetString("filter.r.workspace") & "|" & mainres.GetString("filter.all")
                ' Cancelling the dialog returns False without sending any command.
                If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
                Dim _file As String
                _file = .FileName
                ' The path becomes an R string literal by doubling backslashes and adding quotes,
                ' so C:\a\b.RData turns into "C:\\a\\b.RData".
                _file = """" & _file.Replace("\", "\\") & """"
                ' The command window must be shown and focused before SendKeys, because the
                ' simulated Enter goes to whichever control has focus.
                ShowPanes(pnlCmdWindow, True, True, Infragistics.Win.UltraWinDock.DockedSide.None)
                Me.txtCommand.WriteText("save.image(file = " & _file & ")")
                Me.txtCommand.Focus()
                SendKeys.Send("{ENTER}")
            End With
            Return True
        Catch ex As Exception
            ' Any exception is logged with an error sound and reported as False.
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    Private Function LoadWorkspace() As Boolean
        Try
            With dlgOpenFile
                .Filter = mainres.GetString("filter.r.workspace") & "|" & mainres.GetString("filter.all")
                If .ShowDialog <> Windows.Forms.DialogResult.OK Then Return False
                Dim _file As String
                _file = .FileName
                ' The path is quoted the same way as in SaveWorkspace before it is placed in the R
                ' load command.
                _file = """" & _file.Replace("\", "\\") & """"
                ShowPanes(pnlCmdWindow, True, True, Infragistics.Win.UltraWinDock.DockedSide.None)
                Me.txtCommand.WriteText("load(file = " & _file & ")")
                Me.txtCommand.Focus()
                SendKeys.Send("{ENTER}")
            End With
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        End Try
    End Function

    Private Function GetFreeDocumentNumber(ByVal _frm As Form) As Integer
        ' The counter is advanced before checking, so a number handed out earlier is never
        ' returned again. For example, with form text "Book", LastDocumentNumber 2 and a child
        ' titled "Book3.xls", 3 is taken and 4 is returned.
        LastDocumentNumber += 1

[lOop]:
        Dim _found As Boolean = False
        For Each _frmrslt As Form In Me.MdiChildren
            If System.IO.Path.GetFileNameWithoutExtension(_frmrslt.Text) = _frm.Text & LastDocumentNumber Then
                _found = True
                LastDocumentNumber += 1
                Exit For
            End If
        Next
        ' After each bump the whole child list is scanned again, since a child earlier in the list
        ' may already hold the new number.
        If _found = True Then GoTo [lOop]
        Return LastDocumentNumber
    End Function

    ''' <summary>
    ''' Returns the first frmBook among the MDI children, in MdiChildren order, that is not _data.
    ''' If there is none, the five data-related ribbon tabs are hidden and Nothing is returned.
    ''' </summary>
    Public Function GetActiveData(ByVal _data As frmBook) As frmBook
        Dim _frmrslt As Form
        For Each _frmrslt In Me.MdiChildren
            If _frmrslt Is _data Then Continue For
            If TypeOf _frmrslt Is frmBook Then Return _frmrslt
        Next

        With tlbManager.Ribbon
            .Tabs("Data").Visible = False
            .Tabs("Transform").Visible = False
            .Tabs("Statistics").Visible = False
            .Tabs("Graph").Visible = False
            .Tabs("RAnalyze").Visible = False
        End With
        Return Nothing
    End Function


    ''' <summary>
    ''' Enables or disables every tool in these ribbon groups and in the listed edit tools, all
    ''' together.
    ''' </summary>
    Private Function TabSheet(ByVal _show As Boolean) As Boolean
        For Each _toolbase As Infragistics.Win.UltraWinToolbars.ToolBase In tlbManager.Ribbon.Tabs("Data").Groups("Variable").Tools
            _toolbase.SharedProps.Enabled = _show
        Next

        For Each _toolbase As Infragistics.Win.UltraWinToolbars.ToolBase In tlbManager.Ribbon.Tabs("Data").Groups("Case").Tools
            _toolbase.SharedProps.Enabled = _show
        Next

        For Each _toolbase As Infragistics.Win.UltraWinToolbars.ToolBase In tlbManager.Ribbon.Tabs("Data").Groups("Sheet").Tools
            _toolbase.SharedProps.Enabled = _show
        Next

        For Each _toolbase As Infragistics.Win.UltraWinToolbars.ToolBase In tlbManager.Ribbon.Tabs("Data").Groups("Import").Tools
            _toolbase.SharedProps.Enabled = _show
        Next

        For Each _toolbase As Infragistics.Win.UltraWinToolbars.ToolBase In tlbManager.Ribbon.Tabs("Data").Groups("Sort").Tools
            _toolbase.SharedProps.Enabled = _show
        Next

        For Each _toolbase As Infragistics.Win.UltraWinToolbars.ToolBase In tlbManager.Ribbon.Tabs("Data").Groups("Outline").Tools
            _toolbase.SharedProps.Enabled = _show
        Next

        For Each _toolbase As Infragistics.Win.UltraWinToolbars.ToolBase In tlbManager.Ribbon.Tabs("Home").Groups("DataType").Tools
            _toolbase.SharedProps.Enabled = _show
        Next

        For Each _toolbase As Infragistics.Win.UltraWinToolbars.ToolBase In tlbManager.Ribbon.Tabs("Home").Groups("Cells").Tools
            _toolbase.SharedProps.Enabled = _show
        Next

        With Me.tlbManager
            .Tools("tsbEditGoto").SharedProps.Enabled = _show
            .Tools("tsbEditFill").SharedProps.Enabled = _show
            .Tools("tsbEditClear").SharedProps.Enabled = _show
            .Tools("tsbEditSortFilter").SharedProps.Enabled = _show
            .Tools("tsbWindowFreeze").SharedProps.Enabled = _show

            ' When enabling, the alignment buttons are taken out of their option sets so each one
            ' toggles on its own. When disabling, each button is put back into the horizontal or
            ' vertical set, which allows only one checked button per set.
            If _show Then
                CType(.Tools("tsbFormatHorizontalLeft"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = Nothing
                CType(.Tools("tsbFormatHorizontalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = Nothing
                CType(.Tools("tsbFormatHorizontalRight"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = Nothing

                CType(.Tools("tsbFormatVerticalTop"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = Nothing
                CType(.Tools("tsbFormatVerticalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = Nothing
                CType(.Tools("tsbFormatVerticalBottom"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = Nothing
            Else
                CType(.Tools("tsbFormatHorizontalLeft"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = .OptionSets("HoriontalAlignment")
                CType(.Tools("tsbFormatHorizontalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = .OptionSets("HoriontalAlignment")
                CType(.Tools("tsbFormatHorizontalRight"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = .OptionSets("HoriontalAlignment")

                CType(.Tools("tsbFormatVerticalTop"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = .OptionSets("VerticalAlignment")
                CType(.Tools("tsbFormatVerticalCenter"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = .OptionSets("VerticalAlignment")
                CType(.Tools("tsbFormatVerticalBottom"), Infragistics.Win.UltraWinToolbars.StateButtonTool).OptionSet = .OptionSets("VerticalAlignment")
            End If
        End With


        ' The result is always False, whichever way the tools were switched.
        Return False
    End Function
End Class
