Partial Class frmNewChart
    Inherits System.Windows.Forms.Form

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents exbChartTree As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbChartListView As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ttpChart As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents cmdBarColumn As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarColumnStacked100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarColumnStacked As C1.Win.C1Input.C1Button

    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdLine As C1.Win.C1Input.C1Button
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents cmdBarPyramidColumnStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarPyramidColumnStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarPyramidColumn As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarConeColumnStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarConeColumnStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarConeColumn As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarCylinderColumnStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarCylinderColumnStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarCylinderColumn As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarColumnStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarColumnStacked3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarColumn3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdLineStacked3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdLine3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdLineSymbolsStacked As C1.Win.C1Input.C1Button
End Class
