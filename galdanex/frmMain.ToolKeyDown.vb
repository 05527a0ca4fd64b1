' Handles key presses typed into toolbar tools and routes them by the type of the active MDI child
' window. For report, grid and book windows, Escape in a text or font box raises that window's
' mKeyEscapePress flag, and Enter hands focus back to the window's main control. For a script
' window, a key in the auto-indent tool re-checks the state button matching the editor's current
' mode. A chart window, or any tool key not listed, gets no handling.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing.Printing

Imports Infragistics.Win.UltraWinToolbars

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Toolbars "
#Region " Bookmarks "
#End Region

#Region " General "
    ''' <summary>
    ''' Only one branch runs, picked by the first type test that matches ActiveMdiChild. With no
    ''' active child, or a child of another type, the press is ignored.
    ''' </summary>
    Private Sub tlbManager_ToolKeyDown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolKeyEventArgs) Handles tlbManager.ToolKeyDown
        If TypeOf ActiveMdiChild Is frmChart Then

        ElseIf TypeOf ActiveMdiChild Is frmReport Then
            With CType(ActiveMdiChild, frmReport)

                ' The tool keys are compared as exact strings. A key in neither list falls through
                ' with no effect.
                Select Case e.Tool.Key
                    Case "tsbFormatFontSize", _
                        "tsbFormatFontName"
                        ' Escape only sets the child's flag and leaves focus in the box. Enter
                        ' moves focus to the report control, leaving the toolbar box.
                        Select Case e.KeyCode
                            Case Keys.Escape
                                .mKeyEscapePress = True
                            Case Keys.Enter
                                .Report.Focus()
                        End Select
                End Select

            End With
        ElseIf TypeOf ActiveMdiChild Is frmGrid Then
            With CType(ActiveMdiChild, frmGrid)

                Select Case e.Tool.Key
                    Case "tsbFormatFontSize", _
                        "tsbFormatFontName"
                        Select Case e.KeyCode
                            Case Keys.Escape
                                .mKeyEscapePress = True
                            Case Keys.Enter
                                .Grid.Focus()
                        End Select
                End Select

            End With
        ElseIf TypeOf ActiveMdiChild Is frmScript Then
            ' Unlike the other branches, this one reacts to every key pressed in the tool, not
            ' just Escape or Enter.
            With CType(ActiveMdiChild, frmScript)
                Select Case e.Tool.Key
                    Case "tsbScriptAutoIndentMode"
                        ' mExit stays True while the state buttons are set and is cleared right
                        ' after. Code that reads it during the Checked changes sees True.
                        .mExit = True
                        ' Maps each of the three editor modes to its own state button, so the
                        ' checked button matches the editor's actual mode. For example, Smart
                        ' checks tsbScriptAutoIndentModeSmart.
                        Select Case CType(ActiveMdiChild, frmScript).Script.AutoIndentMode
                            Case Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode.Block
                                CType(tlbManager.Tools("tsbScriptAutoIndentModeBlock"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = True
                            Case Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode.None
                                CType(tlbManager.Tools("tsbScriptAutoIndentModeNone"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = True
                            Case Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode.Smart
                                CType(tlbManager.Tools("tsbScriptAutoIndentModeSmart"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = True
                        End Select
                        .mExit = False
                End Select
            End With
        ElseIf TypeOf ActiveMdiChild Is frmBook Then
            Select Case e.Tool.Key

                Case "tsbVariableType"
                    ' Only arrow Up or Down marks the combo change through mFmtChangedCBO. Typing
                    ' or other keys leave it unset.
                    If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
                        CType(ActiveMdiChild, frmBook).mFmtChangedCBO = True
                    End If

                ' This empty case keeps these three index tools out of the Escape and Enter
                ' handling below, so keys pressed in them do nothing here.
                Case "tsbVariableHeaderRowIndex",
                    "tsbVariableFooterRowIndex",
                    "tsbCaseHeaderColumnIndex"

                Case "tsbVariableName",
                    "tsbVariableSize",
                    "tsbVariableIndent",
                    "tsbCaseName",
                    "tsbCaseSize",
                    "tsbCaseIndent",
                    "tsbSheetName",
                    "tsbVariableHeaderRowCount",
                    "tsbVariableHeaderRowHeight",
                    "tsbVariableHeaderRowIndent",
                    "tsbVariableHeaderCellText",
                    "tsbVariableHeaderCellColumnSpan",
                    "tsbVariableHeaderCellRowSpan",
                    "tsbVariableHeaderCellIndent",
                    "tsbVariableFooterRowCount",
                    "tsbVariableFooterRowHeight",
                    "tsbVariableFooterRowIndent",
                    "tsbVariableFooterCellText",
                    "tsbVariableFooterCellColumnSpan",
                    "tsbVariableFooterCellRowSpan",
                    "tsbVariableFooterCellIndent",
                    "tsbCaseHeaderColumnCount",
                    "tsbCaseHeaderColumnWidth",
                    "tsbCaseHeaderColumnIndent",
                    "tsbCaseHeaderCellText",
                    "tsbCaseHeaderCellColumnSpan",
                    "tsbCaseHeaderCellRowSpan",
                    "tsbCaseHeaderCellIndent",
                    "tsbFormatFontSize",
                    "tsbFormatFontName",
                    "tsbVariableHeaderFontSize",
                    "tsbVariableHeaderFontName",
                    "tsbVariableFooterFontName",
                    "tsbVariableFooterFontSize",
                    "tsbCaseHeaderFontName",
                    "tsbCaseHeaderFontSize"
                    Select Case e.KeyCode
                        Case Keys.Escape
                            ' The flag is set before focus moves to the Book control. Anything
                            ' that runs when the tool loses focus can therefore already see that
                            ' Escape was pressed.
                            CType(ActiveMdiChild, frmBook).mKeyEscapePress = True
                            Dim mFrmBook As frmBook = CType(ActiveMdiChild, frmBook)
                            mFrmBook.Book.Focus()
                        ' Enter moves focus the same way but leaves mKeyEscapePress untouched.
                        Case Keys.Enter
                            Dim mFrmBook As frmBook = CType(ActiveMdiChild, frmBook)
                            mFrmBook.Book.Focus()
                    End Select
            End Select

        End If
    End Sub
#End Region
#End Region


 
End Class
