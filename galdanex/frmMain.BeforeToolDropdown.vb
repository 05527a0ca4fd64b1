' Prepares toolbar menus just before they drop down in the main form, so that their entries match
' the clipboard, the project selection and the active MDI child window. The handler first
' re-enables the project paste entry. It then handles project context menus and a few
' window-independent tools by key. Any other key falls through to a second stage chosen by the
' type of the active child: chart, report, grid, script, book or docked pane. That stage cancels
' dropdowns a window has no entries for, fills spelling and undo/redo lists, syncs check marks
' with sheet settings and shows only the Save As formats that fit the window. Most changes go to
' shared tools of tlbManager, so a state set here persists until a later dropdown sets it again.
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinSpellChecker

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '*** context menu

    Private Sub tlbManager_BeforeToolDropdown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolDropdownEventArgs) Handles tlbManager.BeforeToolDropdown

        ' Becomes True only when the key matches none of the project and global cases below. That
        ' routes the dropdown to the second stage, keyed on the active child window's type; a key
        ' handled in the first stage is never examined again.
        Dim lblnIgnore As Boolean = False

        ' Project paste is re-enabled on every dropdown so that a False left by an earlier context
        ' menu does not carry over. The context-menu cases below narrow it to whether the
        ' clipboard holds their format, and other keys leave it enabled.
        tlbManager.Tools.Item("tsbProjectPaste").SharedProps.Enabled = True

        Select Case e.Tool.Key

            Case "tsbWindowArrange"

                Dim ltb As ToolBase
                ' Each entry of the Arrange submenu is enabled only while at least one MDI child
                ' is open; with zero children every entry is greyed out.
                For Each ltb In CType(tlbManager.Tools.Item(e.Tool.Key), PopupMenuTool).Tools
                    ltb.SharedProps.Enabled = (MdiChildren.Length > 0)
                Next

            Case "msProjectContextVariable"

                ' The insert-copied entry and project paste depend on the same clipboard format. A
                ' copied column range therefore shows the insert entry and enables paste together,
                ' and any other clipboard content hides and disables both.
                tlbManager.Tools.Item("tsbProjectVariableInsertCopied").SharedProps.Visible = My.Computer.Clipboard.ContainsData("FarPoint.Win.Spread.ColumnClipInfoRange")
                tlbManager.Tools.Item("tsbProjectPaste").SharedProps.Enabled = My.Computer.Clipboard.ContainsData("FarPoint.Win.Spread.ColumnClipInfoRange")

                ' The list view's active item is passed to ActivateListViewItem before the
                ' variable menu opens.
                ActivateListViewItem(lvwProject.ActiveItem)

            Case "msProjectContextSheet"

                ' Sheet, matrix and vector menus each gate project paste on their own clipboard
                ' format, so data copied from one kind of node cannot be pasted through another
                ' kind's menu.
                tlbManager.Tools.Item("tsbProjectPaste").SharedProps.Enabled = My.Computer.Clipboard.ContainsData("FarPoint.Win.Spread.SheetView")

            Case "msProjectContextMatrix", "msProjectContextMatrices"

                tlbManager.Tools.Item("tsbProjectPaste").SharedProps.Enabled = My.Computer.Clipboard.ContainsData("galdanex.VST.DataMatrix")

            Case "msProjectContextVector", "msProjectContextVectors"

                tlbManager.Tools.Item("tsbProjectPaste").SharedProps.Enabled = My.Computer.Clipboard.ContainsData("galdanex.VST.DataVector")

            Case "tsbR.dataset.view"

                ' The data frame list is refreshed first so the count check below reflects current
                ' state. When the resulting list is empty the dropdown is cancelled instead of
                ' opening an empty menu.
                VST.RUpdateDataFrameList()

                e.Cancel = CType(tlbManager.Tools.Item("tsbR.dataset.view.mru"), Infragistics.Win.UltraWinToolbars.ListTool).ListToolItems.Count = 0

           Case "msProjectContextManager"
                ' m_Exit is held True only while both right-pane state buttons, one on each
                ' toolbar manager, are set to mirror whether sptProject is visible, and it is
                ' cleared right after.
                m_Exit = True
                CType(tlbManager.Tools.Item("tbsProjectViewRightPane"), StateButtonTool).Checked = sptProject.Visible
                CType(tlbProject.Tools.Item("tbsProjectViewRightPane"), StateButtonTool).Checked = sptProject.Visible
                m_Exit = False
            Case Else
                lblnIgnore = True
        End Select

        ' Second stage: the active MDI child's type decides which keys are handled. If no child is
        ' active, or its type matches none of the branches, nothing further happens.
        If lblnIgnore = True Then
            If TypeOf Me.ActiveMdiChild Is frmChart Then

                Select Case e.Tool.Key

                    ' Chart windows offer no paste, undo or redo lists, so these dropdowns are
                    ' cancelled and never open.
                    Case "tsbEditPaste"
                        e.Cancel = True

                    Case "tsbEditUndo", "tsbEditRedo"
                        e.Cancel = True

                    Case "tsbFileSaveAs"
                        ' Save As visibility is set per window type; chart windows show chart,
                        ' image and data formats and hide the rest. The same tools are shared
                        ' across window types, so the chart, report, grid, script and book
                        ' branches each set their hidden entries explicitly rather than rely on an
                        ' earlier state.
                        With tlbManager
                            .Tools.Item("tsbFileSaveAsChart").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsPNG").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsJPG").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsData").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsBook").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsGrid").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsReport").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsScript").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsExcel").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsRTF").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsHTML").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsText").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsPDF").SharedProps.Visible = False
                        End With
                End Select
            ElseIf TypeOf Me.ActiveMdiChild Is frmReport Then

                Select Case e.Tool.Key

                    Case "tsbEditPaste"
                        e.Cancel = True

                    Case "tsbEditUndo", "tsbEditRedo"
                        e.Cancel = True

                    Case "tsbContextReport"

                        Dim lcmnContextReport As PopupMenuTool
                        Dim lcmnSpellingSuggestions As PopupMenuTool
                        Dim lcmnSpellingCorrections As PopupMenuTool
                        Dim lcmnContextSpellingLanguage As PopupMenuTool
                        Dim lcmnSpellingSummary As PopupMenuTool

                        Dim lcmn As ToolBase
                        Dim i As Integer

                        ' The five spelling menus are fetched by key. The suggestion and
                        ' correction menus hold a pool of entries that is reused by index on each
                        ' opening.
                        lcmnContextReport = CType(tlbManager.Tools.Item("tsbContextReport"), PopupMenuTool)
                        lcmnContextSpellingLanguage = CType(tlbManager.Tools.Item("tsbSpelling"), PopupMenuTool)
                        lcmnSpellingSuggestions = CType(tlbManager.Tools.Item("tsbSpellingSuggestion"), PopupMenuTool)
                        lcmnSpellingCorrections = CType(tlbManager.Tools.Item("tsbSpellingCorrect"), PopupMenuTool)
                        lcmnSpellingSummary = CType(tlbManager.Tools.Item("tsbSpellingSummary"), PopupMenuTool)

                        ' All language, suggestion and correction entries are hidden first. Entries
                        ' from an earlier, longer suggestion list must not stay visible.
                        For Each lcmn In lcmnContextSpellingLanguage.Tools
                            lcmn.SharedProps.Visible = False
                        Next
                        For Each lcmn In lcmnSpellingSuggestions.Tools
                            lcmn.SharedProps.Visible = False
                        Next
                        For Each lcmn In lcmnSpellingCorrections.Tools
                            lcmn.SharedProps.Visible = False
                        Next

                        ' The group separator before the language entry is cleared by default and
                        ' set again only in the no-suggestion case below.
                        lcmnContextReport.Tools.Item("tsbSpellingLanguage").InstanceProps.IsFirstInGroup = False

                        ' Without a last clicked error, the menu opens with every language,
                        ' suggestion and correction entry hidden, and the summary entries keep
                        ' whatever visibility they had.
                        If Not CType(Me.ActiveMdiChild, frmReport).lastClickedError Is Nothing Then

                            For Each lcmn In lcmnSpellingSummary.Tools
                                lcmn.SharedProps.Visible = True
                            Next

                            ' An error with zero suggestions shows the no-suggestion entry in
                            ' place of auto-correct and moves the group separator to the language
                            ' entry.
                            If CType(Me.ActiveMdiChild, frmReport).lastClickedError.Suggestions.Count = 0 Then

                                tlbManager.Tools.Item("tsbSpellingNoSuggestion").SharedProps.Visible = True
                                tlbManager.Tools.Item("tsbSpellingAutoCorrect").SharedProps.Visible = False
                                lcmnContextReport.Tools.Item("tsbSpellingLanguage").InstanceProps.IsFirstInGroup = True

                            Else

                                ' Suggestions fill the suggestion and correction menus in parallel
                                ' by index, stopping at MaxSuggestionsInContextMenu. For example,
                                ' 7 suggestions with a maximum of 5 show entries 0 to 4 in both
                                ' menus, and the rest stay hidden from the reset above. Each menu
                                ' needs at least as many pooled entries as the lower of the two
                                ' numbers.
                                For i = 0 To CType(Me.ActiveMdiChild, frmReport).lastClickedError.Suggestions.Count - 1
                                    If i >= CType(Me.ActiveMdiChild, frmReport).MaxSuggestionsInContextMenu Then
                                        Exit For
                                    Else
                                        lcmnSpellingSuggestions.Tools.Item(i).SharedProps.Visible = True
                                        lcmnSpellingSuggestions.Tools.Item(i).SharedProps.Caption = CType(Me.ActiveMdiChild, frmReport).lastClickedError.Suggestions.Item(i)

                                        lcmnSpellingCorrections.Tools.Item(i).SharedProps.Visible = True
                                        lcmnSpellingCorrections.Tools.Item(i).SharedProps.Caption = CType(Me.ActiveMdiChild, frmReport).lastClickedError.Suggestions.Item(i)
                                    End If
                                Next

                                ' With suggestions listed, the separator goes before the ignore
                                ' entry instead.
                                lcmnContextReport.Tools.Item("tsbSpellingIgnore").InstanceProps.IsFirstInGroup = True

                            End If
                        End If

                    Case "tsbFileSaveAs"
                        With tlbManager
                            .Tools.Item("tsbFileSaveAsReport").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsRTF").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsGrid").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsExcel").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsChart").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsPNG").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsJPG").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsData").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsBook").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsScript").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsHTML").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsText").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsPDF").SharedProps.Visible = False
                        End With
                End Select
            ElseIf TypeOf Me.ActiveMdiChild Is frmGrid Then

                Select Case e.Tool.Key

                    ' Grid windows also cancel column insert, along with paste, undo and redo.
                    Case "tsbEditPaste"
                        e.Cancel = True

                    Case "tsbSheetColumnInsert"
                        e.Cancel = True

                    Case "tsbEditUndo", "tsbEditRedo"
                        e.Cancel = True

                    Case "tsbFileSaveAs"
                        With tlbManager
                            .Tools.Item("tsbFileSaveAsGrid").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsExcel").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsChart").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsPNG").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsJPG").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsData").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsBook").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsReport").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsScript").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsRTF").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsHTML").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsText").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsPDF").SharedProps.Visible = False
                        End With
                End Select

            ElseIf TypeOf Me.ActiveMdiChild Is frmScript Then

                Select Case e.Tool.Key

                    Case "tsbEditPaste"
                        e.Cancel = True

                    Case "tsbEditUndo", "tsbEditRedo"
                        e.Cancel = True

                    Case "tsbFileSaveAs"
                        With tlbManager
                            .Tools.Item("tsbFileSaveAsScript").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsRTF").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsHTML").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsReport").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsGrid").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsExcel").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsChart").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsPNG").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsJPG").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsData").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsBook").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsText").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsPDF").SharedProps.Visible = False
                        End With
                End Select

            ElseIf TypeOf Me.ActiveMdiChild Is frmBook Then
                ' Book windows are the only child type that fills the paste, undo, redo and sheet
                ' menus, and every case reads the active sheet of lfrm.Book.
                Dim lfrm As frmBook
                lfrm = CType(Me.ActiveMdiChild, frmBook)

                Select Case e.Tool.Key

                    Case "tsbSheetPrintArea"

                        ' Events of toolbar id 17 are switched off while the state below is set
                        ' and switched back on afterwards, so tool changes made here do not raise
                        ' that event. The matching re-enable must follow on every path through the
                        ' case.
                        tlbManager.EventManager.SetEnabled(CType(17, ToolbarEventIds), False)
                        With lfrm.Book.ActiveSheet.PrintInfo
                            ' Clear is disabled only when all four print-area bounds are -1. A
                            ' sheet with ColStart 0 and the rest -1 still counts as having a print
                            ' area.
                            tlbManager.Tools.Item("tsbSheetPrintAreaClear").SharedProps.Enabled = Not (.ColStart = -1 AndAlso .ColEnd = -1 AndAlso .RowStart = -1 AndAlso .RowEnd = -1)
                        End With
                        tlbManager.EventManager.SetEnabled(CType(17, ToolbarEventIds), True)

                    Case "tsbSheetMargins"

                        tlbManager.EventManager.SetEnabled(CType(17, ToolbarEventIds), False)
                        With lfrm.Book.ActiveSheet.PrintInfo.Margin
                            ' Margins are matched exactly against three presets, and the first
                            ' full match is checked. Normal is 75 top and bottom, 30 header and
                            ' footer, and 70 left and right. Wide is 100 on each side with 50
                            ' header and footer. Narrow equals Normal but with 25 left and right.
                            ' One differing value, such as Left 71, falls through to Custom.
                            If .Bottom = 75 _
                                AndAlso .Footer = 30 _
                                AndAlso .Header = 30 _
                                AndAlso .Left = 70 _
                                AndAlso .Right = 70 _
                                AndAlso .Top = 75 Then
                                CType(tlbManager.Tools.Item("tsbSheetMarginsNormal"), StateButtonTool).Checked = True
                            ElseIf .Bottom = 100 _
                                AndAlso .Footer = 50 _
                                AndAlso .Header = 50 _
                                AndAlso .Left = 100 _
                                AndAlso .Right = 100 _
                                AndAlso .Top = 100 Then
                                CType(tlbManager.Tools.Item("tsbSheetMarginsWide"), StateButtonTool).Checked = True
                            ElseIf .Bottom = 75 _
                                AndAlso .Footer = 30 _
                                AndAlso .Header = 30 _
                                AndAlso .Left = 25 _
                                AndAlso .Right = 25 _
                                AndAlso .Top = 75 Then
                                CType(tlbManager.Tools.Item("tsbSheetMarginsNarrow"), StateButtonTool).Checked = True
                            Else
                                ' A custom match copies all six current margins into
                                ' lfrm.mCustomMargin, so the custom entry holds the sheet's actual
                                ' values.
                                CType(tlbManager.Tools.Item("tsbSheetMarginsCustom"), StateButtonTool).Checked = True
                                With lfrm.Book.ActiveSheet.PrintInfo.Margin
                                    lfrm.mCustomMargin.Bottom = .Bottom
                                    lfrm.mCustomMargin.Footer = .Footer
                                    lfrm.mCustomMargin.Header = .Header
                                    lfrm.mCustomMargin.Left = .Left
                                    lfrm.mCustomMargin.Right = .Right
                                    lfrm.mCustomMargin.Top = .Top
                                End With
                            End If
                        End With
                        tlbManager.EventManager.SetEnabled(CType(17, ToolbarEventIds), True)

                    Case "msContextCell"
                        With lfrm.Book.ActiveSheet
                            ' Without a first selection the case is left early, and both pin
                            ' entries keep their previous visibility.
                            If .GetSelections(0) Is Nothing Then
                                Exit Select
                            End If
                            Dim lobjSelection As FarPoint.Win.Spread.Model.CellRange
                            lobjSelection = .GetSelections(0)

                            ' Pin to variable header shows for a one-row selection spanning more
                            ' than one column, and pin to case header for a one-column selection
                            ' spanning more than one row. For example, 1 row by 4 columns shows
                            ' only the first entry, 6 rows by 1 column only the second, and a
                            ' single cell neither. Counts of -1 are excluded explicitly.
                            tlbManager.Tools.Item("tsbEditPinToVariableHeader").SharedProps.Visible = lobjSelection.ColumnCount <> -1 And lobjSelection.ColumnCount > 1 And lobjSelection.RowCount = 1
                            tlbManager.Tools.Item("tsbEditPinToCaseHeader").SharedProps.Visible = lobjSelection.ColumnCount = 1 And lobjSelection.RowCount <> -1 And lobjSelection.RowCount > 1
                        End With

                    Case "tsbVariableValidation"

                        tlbManager.EventManager.SetEnabled(CType(17, ToolbarEventIds), False)

                        ' The range entry is checked whenever the active column is numeric,
                        ' independent of any validation tag.
                        CType(tlbManager.Tools.Item("tsbVariableValidationRange"), StateButtonTool).Checked = VST.ColumnIsNumeric(lfrm.Book.ActiveSheet.ActiveColumn)

                        ' List and message checks come from a VSTValidation stored in the column's
                        ' Tag. A non-empty item list checks List and a non-empty message checks
                        ' Message; any other Tag, or none, clears both.
                        If lfrm.Book.ActiveSheet.ActiveColumn.Tag IsNot Nothing AndAlso TypeOf lfrm.Book.ActiveSheet.ActiveColumn.Tag Is VSTValidation Then
                            With CType(lfrm.Book.ActiveSheet.ActiveColumn.Tag, VSTValidation)
                                CType(tlbManager.Tools.Item("tsbVariableValidationList"), StateButtonTool).Checked = (.ItemList.Count > 0)
                                CType(tlbManager.Tools.Item("tsbVariableValidationMessage"), StateButtonTool).Checked = (.Message.Length > 0)
                            End With
                        Else
                            CType(tlbManager.Tools.Item("tsbVariableValidationList"), StateButtonTool).Checked = False
                            CType(tlbManager.Tools.Item("tsbVariableValidationMessage"), StateButtonTool).Checked = False
                        End If

                        tlbManager.EventManager.SetEnabled(CType(17, ToolbarEventIds), True)

                    Case "tsbVariableType"
                        ' lfrm.mFmtChangedCBO is set True on each opening of the type dropdown.
                        lfrm.mFmtChangedCBO = True

                    Case "tsbWindowFreeze"
                        With lfrm.Book.ActiveSheet
                            ' The frozen count sums leading and trailing rows and columns. A total
                            ' above zero shows Unfreeze and hides the freeze-case-variable entry,
                            ' and zero does the reverse, so exactly one of the two is visible.
                            tlbManager.Tools.Item("tsbWindowUnFreeze").SharedProps.Visible = (.FrozenColumnCount + .FrozenRowCount + .FrozenTrailingColumnCount + .FrozenTrailingRowCount) > 0
                            tlbManager.Tools.Item("tsbWindowFreezeCaseVariable").SharedProps.Visible = Not tlbManager.Tools.Item("tsbWindowUnFreeze").SharedProps.Visible
                        End With

                    Case "tsbEditFind"
                        ' Find Next is enabled only when a search dialog exists and holds at least
                        ' one search string. OrElse keeps SearchStrings from being read when the
                        ' dialog is Nothing.
                        tlbManager.Tools.Item("tsbEditFindNext").SharedProps.Enabled = Not (lfrm.mSearchDialog Is Nothing OrElse lfrm.mSearchDialog.SearchStrings.Length <= 0)

                    Case "tsbSheetHideShow"
                        ' Show starts disabled and is enabled at the first hidden sheet found.
                        ' Exit Select then leaves both the loop and the case, since one hidden
                        ' sheet is enough.
                        tlbManager.Tools.Item("tsbSheetShow").SharedProps.Enabled = False
                        For Each lobj As FarPoint.Win.Spread.SheetView In lfrm.Book.Sheets
                            If Not lobj.Visible Then
                                tlbManager.Tools.Item("tsbSheetShow").SharedProps.Enabled = True
                                Exit Select
                            End If
                        Next

                    Case "tsbEditUndo"
                        Dim liHeight As Integer = 0
                        Dim loo As Object
                        ' The undo list view is cleared before the CanUndo check, so a cancelled
                        ' dropdown leaves it empty rather than showing earlier entries.
                        lfrm.mlvwUndoList.Items.Clear()
                        Dim lltemp As List(Of System.Windows.Forms.ListViewItem) = New List(Of System.Windows.Forms.ListViewItem)

                        If Not lfrm.Book.UndoManager.CanUndo Then
                            e.Cancel = True
                            Exit Select
                        End If

                        ' Each undo action becomes a list item from its ToString text, and the
                        ' list is then reversed so items appear in the opposite order of UndoList.
                        ' Height grows by 19 for each of the first 12 items only. Five actions
                        ' give 5 * 19 + 4 = 99. Twenty actions cap at 12 * 19 + 4 = 232 and also
                        ' set the first column to 135.
                        For Each loo In lfrm.Book.UndoManager.UndoList
                            lltemp.Add(New ListViewItem(loo.ToString))
                            If lltemp.Count < 13 Then liHeight += 19
                        Next loo
                        lltemp.Reverse()

                        lfrm.mlvwUndoList.Items.AddRange(lltemp.ToArray())
                        lfrm.mlvwUndoList.Size = New System.Drawing.Size(lfrm.mlvwUndoList.Size.Width, liHeight + 4)
                        If lfrm.mlvwUndoList.Items.Count >= 13 Then lfrm.mlvwUndoList.Columns(0).Width = 135

                    Case "tsbEditRedo"
                        Dim liHeight As Integer = 0
                        Dim loo As Object
                        ' Redo mirrors undo step by step, using CanRedo, RedoList and the redo
                        ' list view, with the same 19-per-item height capped at 12 items.
                        lfrm.mlvwRedoList.Items.Clear()
                        Dim lltemp As List(Of System.Windows.Forms.ListViewItem) = New List(Of System.Windows.Forms.ListViewItem)

                        If Not lfrm.Book.UndoManager.CanRedo Then
                            e.Cancel = True
                            Exit Select
                        End If

                        For Each loo In lfrm.Book.UndoManager.RedoList
                            lltemp.Add(New ListViewItem(loo.ToString))
                            If lltemp.Count < 13 Then liHeight += 19
                        Next loo
                        lltemp.Reverse()

                        lfrm.mlvwRedoList.Items.AddRange(lltemp.ToArray())
                        lfrm.mlvwRedoList.Size = New System.Drawing.Size(lfrm.mlvwRedoList.Size.Width, liHeight + 4)
                        If lfrm.mlvwRedoList.Items.Count >= 13 Then lfrm.mlvwRedoList.Columns(0).Width = 135


                    Case "tsbEditDeleteClipboard"
                        ' Opening this dropdown clears the system clipboard directly.
                        My.Computer.Clipboard.Clear()

                    Case "tsbEditPaste"
                        Dim lt As ToolBase
                        ' Every paste submenu entry is enabled or disabled together, depending
                        ' only on whether the clipboard holds a spread cell range. Plain text is
                        ' covered by the Paste All check after this Select.
                        For Each lt In CType(tlbManager.Tools.Item("tsbEditPaste"), PopupMenuTool).Tools
                            lt.SharedProps.Enabled = (My.Computer.Clipboard.ContainsData("FarPoint.Win.Spread.CellInfoRange"))
                        Next

                    Case "tsbFormatGridlines"
                        With lfrm.Book.ActiveSheet
                            ' A gridline Type other than 0 counts as shown. The tests run in order
                            ' (both, horizontal only, vertical only, neither) and check one of
                            ' four state buttons.
                            If .HorizontalGridLine.Type <> 0 AndAlso .VerticalGridLine.Type <> 0 Then
                                CType(tlbManager.Tools.Item("tsbFormatGridlinesBoth"), StateButtonTool).Checked = True
                            ElseIf .HorizontalGridLine.Type <> 0 Then
                                CType(tlbManager.Tools.Item("tsbFormatGrislinesHorizontal"), StateButtonTool).Checked = True
                            ElseIf .VerticalGridLine.Type <> 0 Then
                                CType(tlbManager.Tools.Item("tsbFormatGridlinesVertical"), StateButtonTool).Checked = True
                            Else
                                CType(tlbManager.Tools.Item("tsbFormatGridlinesNone"), StateButtonTool).Checked = True
                            End If
                        End With

                    Case "tsbVariableValidationFactor"
                        ' The validation factor dropdown opens with no preparation.
                        Exit Select

                    Case "tsbFileSaveAs"
                        With tlbManager
                            ' Book windows offer book, Excel, text and PDF formats.
                            .Tools.Item("tsbFileSaveAsBook").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsExcel").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsText").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsPDF").SharedProps.Visible = True
                            .Tools.Item("tsbFileSaveAsScript").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsRTF").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsHTML").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsReport").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsGrid").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsChart").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsPNG").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsJPG").SharedProps.Visible = False
                            .Tools.Item("tsbFileSaveAsData").SharedProps.Visible = False
                        End With
                End Select

                ' This runs for every dropdown while a book is active, whatever the key, including
                ' cases left early with Exit Select. It enables Paste All whenever the clipboard
                ' holds any text.
                tlbManager.Tools.Item("tsbEditPasteAll").SharedProps.Enabled = My.Computer.Clipboard.ContainsText

            ElseIf TypeOf Me.ActiveMdiChild Is Infragistics.Win.UltraWinDock.MdiChildForm Then

                Select Case e.Tool.Key

                    Case "tsbEditPaste"
                        ' Docked panes cancel paste, column insert, undo and redo, like grid
                        ' windows.
                        e.Cancel = True

                    Case "tsbSheetColumnInsert"
                        e.Cancel = True

                    Case "tsbEditUndo", "tsbEditRedo"
                        e.Cancel = True

                    Case "tsbFileSaveAs"

                        ' Save As in a docked pane depends on the pane key. Browser, property and
                        ' project panes change nothing, so their entries keep the visibility left
                        ' by the last Save As dropdown.
                        Select Case CType(Me.ActiveMdiChild, Infragistics.Win.UltraWinDock.MdiChildForm).Pane.Key
                            Case "BrowserWindow"

                            Case "CommandWindow", "CommandHistory", "ErrorList"
                                ' Command, history and error panes show text, Excel, HTML and PDF
                                ' formats.
                                With tlbManager
                                    .Tools.Item("tsbFileSaveAsText").SharedProps.Visible = True
                                    .Tools.Item("tsbFileSaveAsExcel").SharedProps.Visible = True
                                    .Tools.Item("tsbFileSaveAsHTML").SharedProps.Visible = True
                                    .Tools.Item("tsbFileSaveAsPDF").SharedProps.Visible = True
                                    .Tools.Item("tsbFileSaveAsGrid").SharedProps.Visible = False
                                    .Tools.Item("tsbFileSaveAsChart").SharedProps.Visible = False
                                    .Tools.Item("tsbFileSaveAsPNG").SharedProps.Visible = False
                                    .Tools.Item("tsbFileSaveAsJPG").SharedProps.Visible = False
                                    .Tools.Item("tsbFileSaveAsData").SharedProps.Visible = False
                                    .Tools.Item("tsbFileSaveAsBook").SharedProps.Visible = False
                                    .Tools.Item("tsbFileSaveAsReport").SharedProps.Visible = False
                                    .Tools.Item("tsbFileSaveAsScript").SharedProps.Visible = False
                                    .Tools.Item("tsbFileSaveAsRTF").SharedProps.Visible = False
                                End With

                            Case "Property"

                            Case "Project"

                            Case Else
                                ' Any other pane shows the same four formats only when its active
                                ' control is a VSTGrid; otherwise the entries are left as they
                                ' were.
                                If TypeOf CType(Me.ActiveMdiChild, Infragistics.Win.UltraWinDock.MdiChildForm).ActiveControl Is VSTGrid Then
                                    With tlbManager
                                        .Tools.Item("tsbFileSaveAsText").SharedProps.Visible = True
                                        .Tools.Item("tsbFileSaveAsExcel").SharedProps.Visible = True
                                        .Tools.Item("tsbFileSaveAsHTML").SharedProps.Visible = True
                                        .Tools.Item("tsbFileSaveAsPDF").SharedProps.Visible = True
                                        .Tools.Item("tsbFileSaveAsGrid").SharedProps.Visible = False
                                        .Tools.Item("tsbFileSaveAsChart").SharedProps.Visible = False
                                        .Tools.Item("tsbFileSaveAsPNG").SharedProps.Visible = False
                                        .Tools.Item("tsbFileSaveAsJPG").SharedProps.Visible = False
                                        .Tools.Item("tsbFileSaveAsData").SharedProps.Visible = False
                                        .Tools.Item("tsbFileSaveAsBook").SharedProps.Visible = False
                                        .Tools.Item("tsbFileSaveAsReport").SharedProps.Visible = False
                                        .Tools.Item("tsbFileSaveAsScript").SharedProps.Visible = False
                                        .Tools.Item("tsbFileSaveAsRTF").SharedProps.Visible = False
                                    End With
                                End If
                        End Select
                End Select
            End If
        End If
    End Sub

End Class
