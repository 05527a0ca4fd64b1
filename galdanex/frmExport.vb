' Declares the designer half of an export dialog form. It holds OK and Cancel buttons in a table
' layout, radio buttons named for selected and all objects, a type combo box, a file name editor
' with a browse button, and a tab control. Every tab page but the blank one hosts a FarPoint
' spread, and each spread has two sheet views. Dispose frees the designer component container
' before the base form disposes itself. The closing private fields hold dialog state next to the
' controls.
Imports Infragistics.Win.UltraWinToolbars
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.Design
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws,
        ' so the form's own cleanup is never skipped.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched. The components container is Nothing if the designer
            ' never created it, so both checks guard the call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the child controls and the window handle, so it must
            ' run last, after the container is freed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' Friend exposes them to the whole assembly.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents rdbObjectSelected As System.Windows.Forms.RadioButton
    Friend WithEvents rdbObjectAll As System.Windows.Forms.RadioButton
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    ''' <summary>
    ''' The tab control switches among the option pages declared below, one page per export target
    ''' and format pairing.
    ''' </summary>
    Friend WithEvents tabOptions As Infragistics.Win.UltraWinTabControl.UltraTabControl
    ''' <summary>
    ''' The shared controls page carries controls that appear on every tab rather than on a single
    ''' page.
    ''' </summary>
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tbpC1PDF As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpReportRTF As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpReportText As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' Each spread declared here is paired with a Sheet1 view next to it and a Sheet2 view in the
    ''' block further down.
    ''' </summary>
    Friend WithEvents fpsC1PDF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsC1PDF_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtFileName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents fpsReportRTF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsReportRTF_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsReportText As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsReportText_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tbpGridExcel As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpGridText As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents fpsGridExcel As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsGridExcel_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsGridText As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsGridText_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' The blank page is the only tab page with no spread or sheet declared for it.
    ''' </summary>
    Friend WithEvents tbpBlank As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpSheetExcel As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents fpsSheetExcel As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsSheetExcel_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tbpSheetPDF As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents fpsSheetPDF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsSheetPDF_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tbpSheetText As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents fpsSheetText As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsSheetText_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tbpSheetHTML As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents fpsSheetHTML As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsSheetHTML_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tbpScriptText As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents fpsScriptText As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsScriptText_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tbpScriptHTML As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents fpsScriptHTML As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsScriptHTML_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' These second sheet views complete the pairs. Each spread owns a Sheet1 and a Sheet2 view.
    ''' </summary>
    Friend WithEvents fpsC1PDF_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsReportRTF_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsReportText_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsGridExcel_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsGridText_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsSheetExcel_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsSheetPDF_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsSheetText_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsSheetHTML_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsScriptText_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsScriptHTML_Sheet2 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' These fields start at their type defaults: 0 for Integer, False for Boolean, and Nothing for
    ''' the object and String fields until assigned.
    ''' </summary>
    Private m_Index As Integer
    Private m_XData As VSTData
    Private m_Mode As VST.ieMode
    Private m_Selected As Boolean
    ''' <summary>
    ''' Declared As Object, so member access through this field is late-bound and checked only at
    ''' run time.
    ''' </summary>
    Private m_Item As Object
    Private m_Text As String
    Private m_Category As VST.DocumentClass
    Private m_Name As String
    ''' <summary>
    ''' A Boolean flag that starts False when the form is created.
    ''' </summary>
    Private m_Exit As Boolean
End Class
