' Declares the controls of a dialog form: OK and Cancel buttons in a table layout, an Infragistics
' toolbars manager with four dock areas, and a FarPoint spreadsheet with two sheets. Dispose frees
' the designer's component container before the base form, and private fields hold a Column, two
' SheetViews and a flag.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Infragistics.Win.UltraWinToolbars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmColumnSpecifications
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on an explicit dispose, not during finalization, and only
            ' if a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if freeing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents tlbVariables As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _Dialog2_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Dialog2_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Dialog2_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Dialog2_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tlpVariables As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents fpsVariables As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsVariables_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsVariables_Sheet2 As FarPoint.Win.Spread.SheetView

    Private m_Column As Column
    Private m_Sheet As SheetView
    Private m_ActiveSheet As SheetView
    ''' <summary>
    ''' Starts False, like any Boolean field.
    ''' </summary>
    Private m_Activated As Boolean

End Class
