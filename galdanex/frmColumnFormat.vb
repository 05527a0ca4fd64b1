' Declares the controls of a Windows Forms dialog (Infragistics, ComponentOne and standard
' editors), plus fields that hold FarPoint Spread sheet and column references and two Boolean
' flags. The controls are declared WithEvents so Handles clauses can attach to their events. The
' Dispose override releases the shared components container before the base form disposes.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmColumnFormat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access exposes these controls to all code in the assembly, and WithEvents moves
    ''' handlers to a new control whenever one of these fields is reassigned.
    ''' </summary>
    Friend WithEvents txtMessage As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboAutoCompleteSource As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboAutoCompleteMode As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboAcceptsArrowKeys As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboListAlignment As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents txtListOffset As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtListWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents cboDateTimeFormat As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents txtNullDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboScrollBars As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboDateEditorValue As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents dteMaximumDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents dteMinimumDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents dteDateDefault As C1.Win.C1Input.C1DateEdit
    Friend WithEvents dteMaximumTime As C1.Win.C1Input.C1DateEdit
    Friend WithEvents dteTimeDefault As C1.Win.C1Input.C1DateEdit
    Friend WithEvents dteMinimumTime As C1.Win.C1Input.C1DateEdit
    Friend WithEvents cmdAllSpecifications As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtItemdata As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cboFactorEditorValue As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label45 As System.Windows.Forms.Label

    ''' <summary>
    ''' mSheet is Public, but m_Sheet and m_ActiveSheet are Private, so only mSheet can be assigned
    ''' from outside the class.
    ''' </summary>
    Public mSheet As SheetView
    Private m_Column As FarPoint.Win.Spread.Column
    Private m_Sheet As SheetView
    Private m_ActiveSheet As SheetView
    Private m_Exit As Boolean
    Private m_loading As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False on the finalizer path, so managed components are released only on
            ' an explicit Dispose. AndAlso short-circuits, so the Nothing check stops a form with
            ' no container from calling Dispose on Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This call sits in Finally, so the base form still disposes even if releasing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
