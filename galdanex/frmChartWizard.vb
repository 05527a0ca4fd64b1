' Designer-side declarations for a chart wizard form: it holds the option controls (axis, group,
' radius, error and data-label settings), private fields for the loaded data frame, the sheet
' columns and the chosen gallery chart item, and a Dispose override that releases the designer's
' component container before the base form.
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinToolbars
Imports FarPoint.Win.Spread
Imports CenterSpace.NMath.Core
Imports CenterSpace.NMath.Stats

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChartWizard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can bind to these fields; assigning a new
    ''' instance to a field moves those handlers onto the new control.
    ''' </summary>
    Friend WithEvents cboPolarXAxis As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraExplorerBarContainerControl6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents lvwRadius As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents txtInnerRadius As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblInnerRadius As System.Windows.Forms.Label
    Friend WithEvents grpCategoryVariable As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpGroupVariable As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpYAxis As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpXAxis As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpBubble As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpYAxis2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpPolarXAxis As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpPolarGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpPolarYAxis As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpYAxisMeasure As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpXAxisCategory As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpErrorOptions As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpInnerRadius As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpDataLabel As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents grpDataOption As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' In Windows Forms, radio buttons that share a parent container are mutually exclusive, so
    ''' only one of these label choices can be checked within each container.
    ''' </summary>
    Friend WithEvents rdbDataLabelXYValue As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDataLabelYValue As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDataLabelNone As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDataLabelRowIndex As System.Windows.Forms.RadioButton
    Friend WithEvents chkNormalDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents chkAngleDegree As System.Windows.Forms.CheckBox
    Friend WithEvents chkOrientation As System.Windows.Forms.CheckBox
    Friend WithEvents chkToolTip As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeMissingValue As System.Windows.Forms.CheckBox
    Friend WithEvents rdbDataLabelRowHeader As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDataLabelRadius As System.Windows.Forms.RadioButton
    Friend WithEvents chkDataLabelBound As System.Windows.Forms.CheckBox
    Friend WithEvents chkDataLabelMedian As System.Windows.Forms.CheckBox
    Friend WithEvents chkDataLabelQuartile As System.Windows.Forms.CheckBox
    Friend WithEvents chkDataLabelWhisker As System.Windows.Forms.CheckBox
    Friend WithEvents chkDataLabelMean As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These fields start as Nothing, or False for m_Exit, until the form assigns them, so any code
    ''' that reads them before then must allow for the unset value.
    ''' </summary>
    Private m_DataFrame As CenterSpace.NMath.Stats.DataFrame
    Private m_Columns As FarPoint.Win.Spread.Columns
    Private m_ChartType As GalleryToolItem
    Private m_ChartGroup As GalleryToolItemGroup
    Private m_ChartGroupKey As String
    Private m_Text As String
    Private m_Exit As Boolean
    Private m_DefaultChartString As String
    ''' <summary>
    ''' The array stays Nothing until it is assigned, so it must be checked before its length is
    ''' read or it is indexed.
    ''' </summary>
    Private m_names As String()

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization and managed objects must
            ' not be touched; components is also Nothing if the designer never created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
