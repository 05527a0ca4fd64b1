' Partial Windows Forms class that holds a set of ComponentOne buttons, one per chart style, along
' with the toolbar gallery item and group the form works with. Construction calls
' InitializeComponent, and Dispose releases the designer's component container before the base
' form cleans up. A loading flag starts True, so it is already True while the constructor runs.
Imports C1.Win.C1Chart
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinToolbars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewChart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block means the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False (the finalizer path), the managed container is left alone;
            ' it may also be Nothing if nothing was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to each button's events.
    ''' </summary>
    Friend WithEvents cmdStepSymbols As C1.Win.C1Input.C1Button
    Friend WithEvents cmdStep As C1.Win.C1Input.C1Button
    Friend WithEvents cmdDoughnut3DExploded As C1.Win.C1Input.C1Button
    Friend WithEvents cmdDoughnut3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdDoughnutExploded As C1.Win.C1Input.C1Button
    Friend WithEvents cmdDoughnut As C1.Win.C1Input.C1Button
    Friend WithEvents cmdStockHilo As C1.Win.C1Input.C1Button
    Friend WithEvents cmdStockErrorBars As C1.Win.C1Input.C1Button
    Friend WithEvents cmdStockBoxAndWhisker As C1.Win.C1Input.C1Button
    Friend WithEvents cmdPolarSymbol As C1.Win.C1Input.C1Button
    Friend WithEvents cmdPolarLinesSymbol As C1.Win.C1Input.C1Button
    Friend WithEvents cmdPolarLines As C1.Win.C1Input.C1Button
    Friend WithEvents cmdRadarFilled As C1.Win.C1Input.C1Button
    Friend WithEvents cmdRadarLinesSymbols As C1.Win.C1Input.C1Button
    Friend WithEvents cmdRadarLines As C1.Win.C1Input.C1Button
    Friend WithEvents cmdHistogramFit As C1.Win.C1Input.C1Button
    Friend WithEvents cmdHistogram As C1.Win.C1Input.C1Button
    Friend WithEvents cmdDoughnutStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterSymbols As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterLinesSymbols As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterLines As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterSmoothLines As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterSmoothLinesSymbols As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterBubble As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterBubbleLines As C1.Win.C1Input.C1Button

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is True throughout
    ''' InitializeComponent.
    ''' </summary>
    Private m_Loading As Boolean = True
    ''' <summary>
    ''' These public fields stay Nothing until a caller assigns them.
    ''' </summary>
    Public mItem As GalleryToolItem
    Public mGroup As GalleryToolItemGroup

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

End Class
