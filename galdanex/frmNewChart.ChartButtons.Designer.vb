Partial Class frmNewChart
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdLineSymbols As C1.Win.C1Input.C1Button
    Friend WithEvents cmdLineStacked As C1.Win.C1Input.C1Button
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents cmdPieStacked3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdPieExploded3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdPie3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdPieStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdPieExploded As C1.Win.C1Input.C1Button
    Friend WithEvents cmdPie As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarPyramidStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarPyramidStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarPyramid As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarConeStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarConeStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarCone As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarCylinderStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarCylinderStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarCylinder As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarStacked3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBar3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarStacked100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBarStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBar As C1.Win.C1Input.C1Button
    Friend WithEvents cmdAreaStacked3D100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdAreaStacked3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdArea3D As C1.Win.C1Input.C1Button
    Friend WithEvents cmdAreaStacked100 As C1.Win.C1Input.C1Button
    Friend WithEvents cmdAreaStacked As C1.Win.C1Input.C1Button
    Friend WithEvents cmdArea As C1.Win.C1Input.C1Button
    Friend WithEvents cmdStep3D As C1.Win.C1Input.C1Button
End Class
