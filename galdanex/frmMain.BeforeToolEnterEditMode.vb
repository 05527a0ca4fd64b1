' Reacts to a toolbar tool entering edit mode by setting mExit to True on the active MDI child
' when it is a report, grid, script or book form, leaving chart forms and other windows untouched.
#Region " Imports "

Imports VB = Microsoft.VisualBasic
Imports Excel = FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports C1.C1FlexGrid
Imports C1.Win.C1Chart
Imports C1.Win.C1Input
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinListView

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each CType runs only after its TypeOf test passes, so the casts cannot fail; with no active
    ''' child, every test is False and nothing changes.
    ''' </summary>
    Private Sub tlbManager_BeforeToolEnterEditMode(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolEnterEditModeEventArgs) Handles tlbManager.BeforeToolEnterEditMode
        If TypeOf Me.ActiveMdiChild Is frmChart Then
            ' Chart windows get no flag set.
            Return
        ElseIf TypeOf Me.ActiveMdiChild Is frmReport Then
            CType(Me.ActiveMdiChild, frmReport).mExit = True
        ElseIf TypeOf Me.ActiveMdiChild Is frmGrid Then
            CType(Me.ActiveMdiChild, frmGrid).mExit = True
        ElseIf TypeOf Me.ActiveMdiChild Is frmScript Then
            CType(Me.ActiveMdiChild, frmScript).mExit = True
        ElseIf TypeOf Me.ActiveMdiChild Is frmBook Then
            CType(Me.ActiveMdiChild, frmBook).mExit = True
        End If
    End Sub

End Class
