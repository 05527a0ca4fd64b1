Partial Class frmNewChart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewChart))
        Dim ExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem17 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem16 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim ExplorerBarGroup8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdBarPyramidColumnStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarPyramidColumnStacked = New C1.Win.C1Input.C1Button()
        Me.cmdBarPyramidColumn = New C1.Win.C1Input.C1Button()
        Me.cmdBarConeColumnStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarConeColumnStacked = New C1.Win.C1Input.C1Button()
        Me.cmdBarConeColumn = New C1.Win.C1Input.C1Button()
        Me.cmdBarCylinderColumnStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarCylinderColumnStacked = New C1.Win.C1Input.C1Button()
        Me.cmdBarCylinderColumn = New C1.Win.C1Input.C1Button()
        Me.cmdBarColumnStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarColumnStacked3D = New C1.Win.C1Input.C1Button()
        Me.cmdBarColumn3D = New C1.Win.C1Input.C1Button()
        Me.cmdBarColumnStacked100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarColumnStacked = New C1.Win.C1Input.C1Button()
        Me.cmdBarColumn = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdLineStacked3D = New C1.Win.C1Input.C1Button()
        Me.cmdLine3D = New C1.Win.C1Input.C1Button()
        Me.cmdLineSymbolsStacked = New C1.Win.C1Input.C1Button()
        Me.cmdLineSymbols = New C1.Win.C1Input.C1Button()
        Me.cmdLineStacked = New C1.Win.C1Input.C1Button()
        Me.cmdLine = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl10 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdPieStacked3D = New C1.Win.C1Input.C1Button()
        Me.cmdPieExploded3D = New C1.Win.C1Input.C1Button()
        Me.cmdPie3D = New C1.Win.C1Input.C1Button()
        Me.cmdPieStacked = New C1.Win.C1Input.C1Button()
        Me.cmdPieExploded = New C1.Win.C1Input.C1Button()
        Me.cmdPie = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl4 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdBarPyramidStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarPyramidStacked = New C1.Win.C1Input.C1Button()
        Me.cmdBarPyramid = New C1.Win.C1Input.C1Button()
        Me.cmdBarConeStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarConeStacked = New C1.Win.C1Input.C1Button()
        Me.cmdBarCone = New C1.Win.C1Input.C1Button()
        Me.cmdBarCylinderStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarCylinderStacked = New C1.Win.C1Input.C1Button()
        Me.cmdBarCylinder = New C1.Win.C1Input.C1Button()
        Me.cmdBarStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarStacked3D = New C1.Win.C1Input.C1Button()
        Me.cmdBar3D = New C1.Win.C1Input.C1Button()
        Me.cmdBarStacked100 = New C1.Win.C1Input.C1Button()
        Me.cmdBarStacked = New C1.Win.C1Input.C1Button()
        Me.cmdBar = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdAreaStacked3D100 = New C1.Win.C1Input.C1Button()
        Me.cmdAreaStacked3D = New C1.Win.C1Input.C1Button()
        Me.cmdArea3D = New C1.Win.C1Input.C1Button()
        Me.cmdAreaStacked100 = New C1.Win.C1Input.C1Button()
        Me.cmdAreaStacked = New C1.Win.C1Input.C1Button()
        Me.cmdArea = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl9 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdDoughnutStacked = New C1.Win.C1Input.C1Button()
        Me.cmdDoughnut3DExploded = New C1.Win.C1Input.C1Button()
        Me.cmdDoughnut3D = New C1.Win.C1Input.C1Button()
        Me.cmdDoughnutExploded = New C1.Win.C1Input.C1Button()
        Me.cmdDoughnut = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl8 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdStep3D = New C1.Win.C1Input.C1Button()
        Me.cmdStepSymbols = New C1.Win.C1Input.C1Button()
        Me.cmdStep = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl6 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdScatterBubbleLines = New C1.Win.C1Input.C1Button()
        Me.cmdScatterBubble = New C1.Win.C1Input.C1Button()
        Me.cmdScatterSmoothLinesSymbols = New C1.Win.C1Input.C1Button()
        Me.cmdScatterSmoothLines = New C1.Win.C1Input.C1Button()
        Me.cmdScatterLines = New C1.Win.C1Input.C1Button()
        Me.cmdScatterLinesSymbols = New C1.Win.C1Input.C1Button()
        Me.cmdScatterSymbols = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl11 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdStockHilo = New C1.Win.C1Input.C1Button()
        Me.cmdStockErrorBars = New C1.Win.C1Input.C1Button()
        Me.cmdStockBoxAndWhisker = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl5 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdPolarSymbol = New C1.Win.C1Input.C1Button()
        Me.cmdPolarLinesSymbol = New C1.Win.C1Input.C1Button()
        Me.cmdPolarLines = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl12 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdRadarFilled = New C1.Win.C1Input.C1Button()
        Me.cmdRadarLinesSymbols = New C1.Win.C1Input.C1Button()
        Me.cmdRadarLines = New C1.Win.C1Input.C1Button()
        Me.UltraExplorerBarContainerControl7 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdHistogramFit = New C1.Win.C1Input.C1Button()
        Me.cmdHistogram = New C1.Win.C1Input.C1Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.exbChartTree = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbChartListView = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.ttpChart = New System.Windows.Forms.ToolTip(Me.components)
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.UltraExplorerBarContainerControl10.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.UltraExplorerBarContainerControl4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.UltraExplorerBarContainerControl9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.UltraExplorerBarContainerControl8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.UltraExplorerBarContainerControl6.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.UltraExplorerBarContainerControl11.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.UltraExplorerBarContainerControl5.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.UltraExplorerBarContainerControl12.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.UltraExplorerBarContainerControl7.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.exbChartTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.exbChartListView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbChartListView.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarPyramidColumnStacked3D100, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarPyramidColumnStacked, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarPyramidColumn, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarConeColumnStacked3D100, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarConeColumnStacked, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarConeColumn, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarCylinderColumnStacked3D100, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarCylinderColumnStacked, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarCylinderColumn, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarColumnStacked3D100, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarColumnStacked3D, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarColumn3D, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarColumnStacked100, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarColumnStacked, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdBarColumn, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'cmdBarPyramidColumnStacked3D100
        '
        resources.ApplyResources(Me.cmdBarPyramidColumnStacked3D100, "cmdBarPyramidColumnStacked3D100")
        Me.cmdBarPyramidColumnStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdBarPyramidColumnStacked3D100.Name = "cmdBarPyramidColumnStacked3D100"
        Me.cmdBarPyramidColumnStacked3D100.Tag = "Column;BarPyramidColumnStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdBarPyramidColumnStacked3D100, resources.GetString("cmdBarPyramidColumnStacked3D100.ToolTip"))
        Me.cmdBarPyramidColumnStacked3D100.UseVisualStyleBackColor = True
        Me.cmdBarPyramidColumnStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarPyramidColumnStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarPyramidColumnStacked
        '
        resources.ApplyResources(Me.cmdBarPyramidColumnStacked, "cmdBarPyramidColumnStacked")
        Me.cmdBarPyramidColumnStacked.FlatAppearance.BorderSize = 0
        Me.cmdBarPyramidColumnStacked.Name = "cmdBarPyramidColumnStacked"
        Me.cmdBarPyramidColumnStacked.Tag = "Column;BarPyramidColumnStacked"
        Me.ttpChart.SetToolTip(Me.cmdBarPyramidColumnStacked, resources.GetString("cmdBarPyramidColumnStacked.ToolTip"))
        Me.cmdBarPyramidColumnStacked.UseVisualStyleBackColor = True
        Me.cmdBarPyramidColumnStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarPyramidColumnStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarPyramidColumn
        '
        resources.ApplyResources(Me.cmdBarPyramidColumn, "cmdBarPyramidColumn")
        Me.cmdBarPyramidColumn.FlatAppearance.BorderSize = 0
        Me.cmdBarPyramidColumn.Name = "cmdBarPyramidColumn"
        Me.cmdBarPyramidColumn.Tag = "Column;BarPyramidColumn"
        Me.ttpChart.SetToolTip(Me.cmdBarPyramidColumn, resources.GetString("cmdBarPyramidColumn.ToolTip"))
        Me.cmdBarPyramidColumn.UseVisualStyleBackColor = True
        Me.cmdBarPyramidColumn.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarPyramidColumn.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarConeColumnStacked3D100
        '
        resources.ApplyResources(Me.cmdBarConeColumnStacked3D100, "cmdBarConeColumnStacked3D100")
        Me.cmdBarConeColumnStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdBarConeColumnStacked3D100.Name = "cmdBarConeColumnStacked3D100"
        Me.cmdBarConeColumnStacked3D100.Tag = "Column;BarConeColumnStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdBarConeColumnStacked3D100, resources.GetString("cmdBarConeColumnStacked3D100.ToolTip"))
        Me.cmdBarConeColumnStacked3D100.UseVisualStyleBackColor = True
        Me.cmdBarConeColumnStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarConeColumnStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarConeColumnStacked
        '
        resources.ApplyResources(Me.cmdBarConeColumnStacked, "cmdBarConeColumnStacked")
        Me.cmdBarConeColumnStacked.FlatAppearance.BorderSize = 0
        Me.cmdBarConeColumnStacked.Name = "cmdBarConeColumnStacked"
        Me.cmdBarConeColumnStacked.Tag = "Column;BarConeColumnStacked"
        Me.ttpChart.SetToolTip(Me.cmdBarConeColumnStacked, resources.GetString("cmdBarConeColumnStacked.ToolTip"))
        Me.cmdBarConeColumnStacked.UseVisualStyleBackColor = True
        Me.cmdBarConeColumnStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarConeColumnStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarConeColumn
        '
        resources.ApplyResources(Me.cmdBarConeColumn, "cmdBarConeColumn")
        Me.cmdBarConeColumn.FlatAppearance.BorderSize = 0
        Me.cmdBarConeColumn.Name = "cmdBarConeColumn"
        Me.cmdBarConeColumn.Tag = "Column;BarConeColumn"
        Me.ttpChart.SetToolTip(Me.cmdBarConeColumn, resources.GetString("cmdBarConeColumn.ToolTip"))
        Me.cmdBarConeColumn.UseVisualStyleBackColor = True
        Me.cmdBarConeColumn.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarConeColumn.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarCylinderColumnStacked3D100
        '
        resources.ApplyResources(Me.cmdBarCylinderColumnStacked3D100, "cmdBarCylinderColumnStacked3D100")
        Me.cmdBarCylinderColumnStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdBarCylinderColumnStacked3D100.Name = "cmdBarCylinderColumnStacked3D100"
        Me.cmdBarCylinderColumnStacked3D100.Tag = "Column;BarCylinderColumnStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdBarCylinderColumnStacked3D100, resources.GetString("cmdBarCylinderColumnStacked3D100.ToolTip"))
        Me.cmdBarCylinderColumnStacked3D100.UseVisualStyleBackColor = True
        Me.cmdBarCylinderColumnStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarCylinderColumnStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarCylinderColumnStacked
        '
        resources.ApplyResources(Me.cmdBarCylinderColumnStacked, "cmdBarCylinderColumnStacked")
        Me.cmdBarCylinderColumnStacked.FlatAppearance.BorderSize = 0
        Me.cmdBarCylinderColumnStacked.Name = "cmdBarCylinderColumnStacked"
        Me.cmdBarCylinderColumnStacked.Tag = "Column;BarCylinderColumnStacked"
        Me.ttpChart.SetToolTip(Me.cmdBarCylinderColumnStacked, resources.GetString("cmdBarCylinderColumnStacked.ToolTip"))
        Me.cmdBarCylinderColumnStacked.UseVisualStyleBackColor = True
        Me.cmdBarCylinderColumnStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarCylinderColumnStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarCylinderColumn
        '
        resources.ApplyResources(Me.cmdBarCylinderColumn, "cmdBarCylinderColumn")
        Me.cmdBarCylinderColumn.FlatAppearance.BorderSize = 0
        Me.cmdBarCylinderColumn.Name = "cmdBarCylinderColumn"
        Me.cmdBarCylinderColumn.Tag = "Column;BarCylinderColumn"
        Me.ttpChart.SetToolTip(Me.cmdBarCylinderColumn, resources.GetString("cmdBarCylinderColumn.ToolTip"))
        Me.cmdBarCylinderColumn.UseVisualStyleBackColor = True
        Me.cmdBarCylinderColumn.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarCylinderColumn.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarColumnStacked3D100
        '
        resources.ApplyResources(Me.cmdBarColumnStacked3D100, "cmdBarColumnStacked3D100")
        Me.cmdBarColumnStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdBarColumnStacked3D100.Name = "cmdBarColumnStacked3D100"
        Me.cmdBarColumnStacked3D100.Tag = "Column;BarColumnStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdBarColumnStacked3D100, resources.GetString("cmdBarColumnStacked3D100.ToolTip"))
        Me.cmdBarColumnStacked3D100.UseVisualStyleBackColor = True
        Me.cmdBarColumnStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarColumnStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarColumnStacked3D
        '
        resources.ApplyResources(Me.cmdBarColumnStacked3D, "cmdBarColumnStacked3D")
        Me.cmdBarColumnStacked3D.FlatAppearance.BorderSize = 0
        Me.cmdBarColumnStacked3D.Name = "cmdBarColumnStacked3D"
        Me.cmdBarColumnStacked3D.Tag = "Column;BarColumnStacked3D"
        Me.ttpChart.SetToolTip(Me.cmdBarColumnStacked3D, resources.GetString("cmdBarColumnStacked3D.ToolTip"))
        Me.cmdBarColumnStacked3D.UseVisualStyleBackColor = True
        Me.cmdBarColumnStacked3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarColumnStacked3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarColumn3D
        '
        resources.ApplyResources(Me.cmdBarColumn3D, "cmdBarColumn3D")
        Me.cmdBarColumn3D.FlatAppearance.BorderSize = 0
        Me.cmdBarColumn3D.Name = "cmdBarColumn3D"
        Me.cmdBarColumn3D.Tag = "Column;BarColumn3D"
        Me.ttpChart.SetToolTip(Me.cmdBarColumn3D, resources.GetString("cmdBarColumn3D.ToolTip"))
        Me.cmdBarColumn3D.UseVisualStyleBackColor = True
        Me.cmdBarColumn3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarColumn3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarColumnStacked100
        '
        resources.ApplyResources(Me.cmdBarColumnStacked100, "cmdBarColumnStacked100")
        Me.cmdBarColumnStacked100.FlatAppearance.BorderSize = 0
        Me.cmdBarColumnStacked100.Name = "cmdBarColumnStacked100"
        Me.cmdBarColumnStacked100.Tag = "Column;BarColumnStacked100"
        Me.ttpChart.SetToolTip(Me.cmdBarColumnStacked100, resources.GetString("cmdBarColumnStacked100.ToolTip"))
        Me.cmdBarColumnStacked100.UseVisualStyleBackColor = True
        Me.cmdBarColumnStacked100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarColumnStacked100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarColumnStacked
        '
        resources.ApplyResources(Me.cmdBarColumnStacked, "cmdBarColumnStacked")
        Me.cmdBarColumnStacked.FlatAppearance.BorderSize = 0
        Me.cmdBarColumnStacked.Name = "cmdBarColumnStacked"
        Me.cmdBarColumnStacked.Tag = "Column;BarColumnStacked"
        Me.ttpChart.SetToolTip(Me.cmdBarColumnStacked, resources.GetString("cmdBarColumnStacked.ToolTip"))
        Me.cmdBarColumnStacked.UseVisualStyleBackColor = True
        Me.cmdBarColumnStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarColumnStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarColumn
        '
        resources.ApplyResources(Me.cmdBarColumn, "cmdBarColumn")
        Me.cmdBarColumn.FlatAppearance.BorderSize = 0
        Me.cmdBarColumn.Name = "cmdBarColumn"
        Me.cmdBarColumn.Tag = "Column;BarColumn"
        Me.ttpChart.SetToolTip(Me.cmdBarColumn, resources.GetString("cmdBarColumn.ToolTip"))
        Me.cmdBarColumn.UseVisualStyleBackColor = True
        Me.cmdBarColumn.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarColumn.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.cmdLineStacked3D, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdLine3D, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdLineSymbolsStacked, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdLineSymbols, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdLineStacked, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cmdLine, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'cmdLineStacked3D
        '
        resources.ApplyResources(Me.cmdLineStacked3D, "cmdLineStacked3D")
        Me.cmdLineStacked3D.FlatAppearance.BorderSize = 0
        Me.cmdLineStacked3D.Name = "cmdLineStacked3D"
        Me.cmdLineStacked3D.Tag = "Line;LineStacked3D"
        Me.ttpChart.SetToolTip(Me.cmdLineStacked3D, resources.GetString("cmdLineStacked3D.ToolTip"))
        Me.cmdLineStacked3D.UseVisualStyleBackColor = True
        Me.cmdLineStacked3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdLineStacked3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdLine3D
        '
        resources.ApplyResources(Me.cmdLine3D, "cmdLine3D")
        Me.cmdLine3D.FlatAppearance.BorderSize = 0
        Me.cmdLine3D.Name = "cmdLine3D"
        Me.cmdLine3D.Tag = "Line;Line3D"
        Me.ttpChart.SetToolTip(Me.cmdLine3D, resources.GetString("cmdLine3D.ToolTip"))
        Me.cmdLine3D.UseVisualStyleBackColor = True
        Me.cmdLine3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdLine3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdLineSymbolsStacked
        '
        resources.ApplyResources(Me.cmdLineSymbolsStacked, "cmdLineSymbolsStacked")
        Me.cmdLineSymbolsStacked.FlatAppearance.BorderSize = 0
        Me.cmdLineSymbolsStacked.Name = "cmdLineSymbolsStacked"
        Me.cmdLineSymbolsStacked.Tag = "Line;LineSymbolsStacked"
        Me.ttpChart.SetToolTip(Me.cmdLineSymbolsStacked, resources.GetString("cmdLineSymbolsStacked.ToolTip"))
        Me.cmdLineSymbolsStacked.UseVisualStyleBackColor = True
        Me.cmdLineSymbolsStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdLineSymbolsStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdLineSymbols
        '
        resources.ApplyResources(Me.cmdLineSymbols, "cmdLineSymbols")
        Me.cmdLineSymbols.FlatAppearance.BorderSize = 0
        Me.cmdLineSymbols.Name = "cmdLineSymbols"
        Me.cmdLineSymbols.Tag = "Line;LineSymbols"
        Me.ttpChart.SetToolTip(Me.cmdLineSymbols, resources.GetString("cmdLineSymbols.ToolTip"))
        Me.cmdLineSymbols.UseVisualStyleBackColor = True
        Me.cmdLineSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdLineSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdLineStacked
        '
        resources.ApplyResources(Me.cmdLineStacked, "cmdLineStacked")
        Me.cmdLineStacked.FlatAppearance.BorderSize = 0
        Me.cmdLineStacked.Name = "cmdLineStacked"
        Me.cmdLineStacked.Tag = "Line;LineStacked"
        Me.ttpChart.SetToolTip(Me.cmdLineStacked, resources.GetString("cmdLineStacked.ToolTip"))
        Me.cmdLineStacked.UseVisualStyleBackColor = True
        Me.cmdLineStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdLineStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdLine
        '
        resources.ApplyResources(Me.cmdLine, "cmdLine")
        Me.cmdLine.FlatAppearance.BorderSize = 0
        Me.cmdLine.Name = "cmdLine"
        Me.cmdLine.Tag = "Line;Line"
        Me.ttpChart.SetToolTip(Me.cmdLine, resources.GetString("cmdLine.ToolTip"))
        Me.cmdLine.UseVisualStyleBackColor = True
        Me.cmdLine.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdLine.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl10
        '
        Me.UltraExplorerBarContainerControl10.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl10, "UltraExplorerBarContainerControl10")
        Me.UltraExplorerBarContainerControl10.Name = "UltraExplorerBarContainerControl10"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.cmdPieStacked3D, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmdPieExploded3D, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmdPie3D, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmdPieStacked, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmdPieExploded, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmdPie, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'cmdPieStacked3D
        '
        resources.ApplyResources(Me.cmdPieStacked3D, "cmdPieStacked3D")
        Me.cmdPieStacked3D.FlatAppearance.BorderSize = 0
        Me.cmdPieStacked3D.Name = "cmdPieStacked3D"
        Me.cmdPieStacked3D.Tag = "Pie;PieStacked3D"
        Me.ttpChart.SetToolTip(Me.cmdPieStacked3D, resources.GetString("cmdPieStacked3D.ToolTip"))
        Me.cmdPieStacked3D.UseVisualStyleBackColor = True
        Me.cmdPieStacked3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPieStacked3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdPieExploded3D
        '
        resources.ApplyResources(Me.cmdPieExploded3D, "cmdPieExploded3D")
        Me.cmdPieExploded3D.FlatAppearance.BorderSize = 0
        Me.cmdPieExploded3D.Name = "cmdPieExploded3D"
        Me.cmdPieExploded3D.Tag = "Pie;PieExploded3D"
        Me.ttpChart.SetToolTip(Me.cmdPieExploded3D, resources.GetString("cmdPieExploded3D.ToolTip"))
        Me.cmdPieExploded3D.UseVisualStyleBackColor = True
        Me.cmdPieExploded3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPieExploded3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdPie3D
        '
        resources.ApplyResources(Me.cmdPie3D, "cmdPie3D")
        Me.cmdPie3D.FlatAppearance.BorderSize = 0
        Me.cmdPie3D.Name = "cmdPie3D"
        Me.cmdPie3D.Tag = "Pie;Pie3D"
        Me.ttpChart.SetToolTip(Me.cmdPie3D, resources.GetString("cmdPie3D.ToolTip"))
        Me.cmdPie3D.UseVisualStyleBackColor = True
        Me.cmdPie3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPie3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdPieStacked
        '
        resources.ApplyResources(Me.cmdPieStacked, "cmdPieStacked")
        Me.cmdPieStacked.FlatAppearance.BorderSize = 0
        Me.cmdPieStacked.Name = "cmdPieStacked"
        Me.cmdPieStacked.Tag = "Pie;PieStacked"
        Me.ttpChart.SetToolTip(Me.cmdPieStacked, resources.GetString("cmdPieStacked.ToolTip"))
        Me.cmdPieStacked.UseVisualStyleBackColor = True
        Me.cmdPieStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPieStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdPieExploded
        '
        resources.ApplyResources(Me.cmdPieExploded, "cmdPieExploded")
        Me.cmdPieExploded.FlatAppearance.BorderSize = 0
        Me.cmdPieExploded.Name = "cmdPieExploded"
        Me.cmdPieExploded.Tag = "Pie;PieExploded"
        Me.ttpChart.SetToolTip(Me.cmdPieExploded, resources.GetString("cmdPieExploded.ToolTip"))
        Me.cmdPieExploded.UseVisualStyleBackColor = True
        Me.cmdPieExploded.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPieExploded.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdPie
        '
        resources.ApplyResources(Me.cmdPie, "cmdPie")
        Me.cmdPie.FlatAppearance.BorderSize = 0
        Me.cmdPie.Name = "cmdPie"
        Me.cmdPie.Tag = "Pie;Pie"
        Me.ttpChart.SetToolTip(Me.cmdPie, resources.GetString("cmdPie.ToolTip"))
        Me.cmdPie.UseVisualStyleBackColor = True
        Me.cmdPie.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPie.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl4
        '
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl4, "UltraExplorerBarContainerControl4")
        Me.UltraExplorerBarContainerControl4.Name = "UltraExplorerBarContainerControl4"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarPyramidStacked3D100, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarPyramidStacked, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarPyramid, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarConeStacked3D100, 5, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarConeStacked, 4, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarCone, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarCylinderStacked3D100, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarCylinderStacked, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarCylinder, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarStacked3D100, 5, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarStacked3D, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBar3D, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarStacked100, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBarStacked, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBar, 0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'cmdBarPyramidStacked3D100
        '
        resources.ApplyResources(Me.cmdBarPyramidStacked3D100, "cmdBarPyramidStacked3D100")
        Me.cmdBarPyramidStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdBarPyramidStacked3D100.Name = "cmdBarPyramidStacked3D100"
        Me.cmdBarPyramidStacked3D100.Tag = "Bar;BarPyramidStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdBarPyramidStacked3D100, resources.GetString("cmdBarPyramidStacked3D100.ToolTip"))
        Me.cmdBarPyramidStacked3D100.UseVisualStyleBackColor = True
        Me.cmdBarPyramidStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarPyramidStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarPyramidStacked
        '
        resources.ApplyResources(Me.cmdBarPyramidStacked, "cmdBarPyramidStacked")
        Me.cmdBarPyramidStacked.FlatAppearance.BorderSize = 0
        Me.cmdBarPyramidStacked.Name = "cmdBarPyramidStacked"
        Me.cmdBarPyramidStacked.Tag = "Bar;BarPyramidStacked"
        Me.ttpChart.SetToolTip(Me.cmdBarPyramidStacked, resources.GetString("cmdBarPyramidStacked.ToolTip"))
        Me.cmdBarPyramidStacked.UseVisualStyleBackColor = True
        Me.cmdBarPyramidStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarPyramidStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarPyramid
        '
        resources.ApplyResources(Me.cmdBarPyramid, "cmdBarPyramid")
        Me.cmdBarPyramid.FlatAppearance.BorderSize = 0
        Me.cmdBarPyramid.Name = "cmdBarPyramid"
        Me.cmdBarPyramid.Tag = "Bar;BarPyramid"
        Me.ttpChart.SetToolTip(Me.cmdBarPyramid, resources.GetString("cmdBarPyramid.ToolTip"))
        Me.cmdBarPyramid.UseVisualStyleBackColor = True
        Me.cmdBarPyramid.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarPyramid.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarConeStacked3D100
        '
        resources.ApplyResources(Me.cmdBarConeStacked3D100, "cmdBarConeStacked3D100")
        Me.cmdBarConeStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdBarConeStacked3D100.Name = "cmdBarConeStacked3D100"
        Me.cmdBarConeStacked3D100.Tag = "Bar;BarConeStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdBarConeStacked3D100, resources.GetString("cmdBarConeStacked3D100.ToolTip"))
        Me.cmdBarConeStacked3D100.UseVisualStyleBackColor = True
        Me.cmdBarConeStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarConeStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarConeStacked
        '
        resources.ApplyResources(Me.cmdBarConeStacked, "cmdBarConeStacked")
        Me.cmdBarConeStacked.FlatAppearance.BorderSize = 0
        Me.cmdBarConeStacked.Name = "cmdBarConeStacked"
        Me.cmdBarConeStacked.Tag = "Bar;BarConeStacked"
        Me.ttpChart.SetToolTip(Me.cmdBarConeStacked, resources.GetString("cmdBarConeStacked.ToolTip"))
        Me.cmdBarConeStacked.UseVisualStyleBackColor = True
        Me.cmdBarConeStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarConeStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarCone
        '
        resources.ApplyResources(Me.cmdBarCone, "cmdBarCone")
        Me.cmdBarCone.FlatAppearance.BorderSize = 0
        Me.cmdBarCone.Name = "cmdBarCone"
        Me.cmdBarCone.Tag = "Bar;BarCone"
        Me.ttpChart.SetToolTip(Me.cmdBarCone, resources.GetString("cmdBarCone.ToolTip"))
        Me.cmdBarCone.UseVisualStyleBackColor = True
        Me.cmdBarCone.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarCone.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarCylinderStacked3D100
        '
        resources.ApplyResources(Me.cmdBarCylinderStacked3D100, "cmdBarCylinderStacked3D100")
        Me.cmdBarCylinderStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdBarCylinderStacked3D100.Name = "cmdBarCylinderStacked3D100"
        Me.cmdBarCylinderStacked3D100.Tag = "Bar;BarCylinderStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdBarCylinderStacked3D100, resources.GetString("cmdBarCylinderStacked3D100.ToolTip"))
        Me.cmdBarCylinderStacked3D100.UseVisualStyleBackColor = True
        Me.cmdBarCylinderStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarCylinderStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarCylinderStacked
        '
        resources.ApplyResources(Me.cmdBarCylinderStacked, "cmdBarCylinderStacked")
        Me.cmdBarCylinderStacked.FlatAppearance.BorderSize = 0
        Me.cmdBarCylinderStacked.Name = "cmdBarCylinderStacked"
        Me.cmdBarCylinderStacked.Tag = "Bar;BarCylinderStacked"
        Me.ttpChart.SetToolTip(Me.cmdBarCylinderStacked, resources.GetString("cmdBarCylinderStacked.ToolTip"))
        Me.cmdBarCylinderStacked.UseVisualStyleBackColor = True
        Me.cmdBarCylinderStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarCylinderStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarCylinder
        '
        resources.ApplyResources(Me.cmdBarCylinder, "cmdBarCylinder")
        Me.cmdBarCylinder.FlatAppearance.BorderSize = 0
        Me.cmdBarCylinder.Name = "cmdBarCylinder"
        Me.cmdBarCylinder.Tag = "Bar;BarCylinder"
        Me.ttpChart.SetToolTip(Me.cmdBarCylinder, resources.GetString("cmdBarCylinder.ToolTip"))
        Me.cmdBarCylinder.UseVisualStyleBackColor = True
        Me.cmdBarCylinder.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarCylinder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarStacked3D100
        '
        resources.ApplyResources(Me.cmdBarStacked3D100, "cmdBarStacked3D100")
        Me.cmdBarStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdBarStacked3D100.Name = "cmdBarStacked3D100"
        Me.cmdBarStacked3D100.Tag = "Bar;BarStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdBarStacked3D100, resources.GetString("cmdBarStacked3D100.ToolTip"))
        Me.cmdBarStacked3D100.UseVisualStyleBackColor = True
        Me.cmdBarStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarStacked3D
        '
        resources.ApplyResources(Me.cmdBarStacked3D, "cmdBarStacked3D")
        Me.cmdBarStacked3D.FlatAppearance.BorderSize = 0
        Me.cmdBarStacked3D.Name = "cmdBarStacked3D"
        Me.cmdBarStacked3D.Tag = "Bar;BarStacked3D"
        Me.ttpChart.SetToolTip(Me.cmdBarStacked3D, resources.GetString("cmdBarStacked3D.ToolTip"))
        Me.cmdBarStacked3D.UseVisualStyleBackColor = True
        Me.cmdBarStacked3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarStacked3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBar3D
        '
        resources.ApplyResources(Me.cmdBar3D, "cmdBar3D")
        Me.cmdBar3D.FlatAppearance.BorderSize = 0
        Me.cmdBar3D.Name = "cmdBar3D"
        Me.cmdBar3D.Tag = "Bar;Bar3D"
        Me.ttpChart.SetToolTip(Me.cmdBar3D, resources.GetString("cmdBar3D.ToolTip"))
        Me.cmdBar3D.UseVisualStyleBackColor = True
        Me.cmdBar3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBar3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarStacked100
        '
        resources.ApplyResources(Me.cmdBarStacked100, "cmdBarStacked100")
        Me.cmdBarStacked100.FlatAppearance.BorderSize = 0
        Me.cmdBarStacked100.Name = "cmdBarStacked100"
        Me.cmdBarStacked100.Tag = "Bar;BarStacked100"
        Me.ttpChart.SetToolTip(Me.cmdBarStacked100, resources.GetString("cmdBarStacked100.ToolTip"))
        Me.cmdBarStacked100.UseVisualStyleBackColor = True
        Me.cmdBarStacked100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarStacked100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBarStacked
        '
        resources.ApplyResources(Me.cmdBarStacked, "cmdBarStacked")
        Me.cmdBarStacked.FlatAppearance.BorderSize = 0
        Me.cmdBarStacked.Name = "cmdBarStacked"
        Me.cmdBarStacked.Tag = "Bar;BarStacked"
        Me.ttpChart.SetToolTip(Me.cmdBarStacked, resources.GetString("cmdBarStacked.ToolTip"))
        Me.cmdBarStacked.UseVisualStyleBackColor = True
        Me.cmdBarStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBarStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdBar
        '
        resources.ApplyResources(Me.cmdBar, "cmdBar")
        Me.cmdBar.FlatAppearance.BorderSize = 0
        Me.cmdBar.Name = "cmdBar"
        Me.cmdBar.Tag = "Bar;Bar"
        Me.ttpChart.SetToolTip(Me.cmdBar, resources.GetString("cmdBar.ToolTip"))
        Me.cmdBar.UseVisualStyleBackColor = True
        Me.cmdBar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdBar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.TableLayoutPanel7)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.cmdAreaStacked3D100, 5, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmdAreaStacked3D, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmdArea3D, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmdAreaStacked100, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmdAreaStacked, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmdArea, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'cmdAreaStacked3D100
        '
        resources.ApplyResources(Me.cmdAreaStacked3D100, "cmdAreaStacked3D100")
        Me.cmdAreaStacked3D100.FlatAppearance.BorderSize = 0
        Me.cmdAreaStacked3D100.Name = "cmdAreaStacked3D100"
        Me.cmdAreaStacked3D100.Tag = "Area;AreaStacked3D100"
        Me.ttpChart.SetToolTip(Me.cmdAreaStacked3D100, resources.GetString("cmdAreaStacked3D100.ToolTip"))
        Me.cmdAreaStacked3D100.UseVisualStyleBackColor = True
        Me.cmdAreaStacked3D100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdAreaStacked3D100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdAreaStacked3D
        '
        resources.ApplyResources(Me.cmdAreaStacked3D, "cmdAreaStacked3D")
        Me.cmdAreaStacked3D.FlatAppearance.BorderSize = 0
        Me.cmdAreaStacked3D.Name = "cmdAreaStacked3D"
        Me.cmdAreaStacked3D.Tag = "Area;AreaStacked3D"
        Me.ttpChart.SetToolTip(Me.cmdAreaStacked3D, resources.GetString("cmdAreaStacked3D.ToolTip"))
        Me.cmdAreaStacked3D.UseVisualStyleBackColor = True
        Me.cmdAreaStacked3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdAreaStacked3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdArea3D
        '
        resources.ApplyResources(Me.cmdArea3D, "cmdArea3D")
        Me.cmdArea3D.FlatAppearance.BorderSize = 0
        Me.cmdArea3D.Name = "cmdArea3D"
        Me.cmdArea3D.Tag = "Area;Area3D"
        Me.ttpChart.SetToolTip(Me.cmdArea3D, resources.GetString("cmdArea3D.ToolTip"))
        Me.cmdArea3D.UseVisualStyleBackColor = True
        Me.cmdArea3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdArea3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdAreaStacked100
        '
        resources.ApplyResources(Me.cmdAreaStacked100, "cmdAreaStacked100")
        Me.cmdAreaStacked100.FlatAppearance.BorderSize = 0
        Me.cmdAreaStacked100.Name = "cmdAreaStacked100"
        Me.cmdAreaStacked100.Tag = "Area;AreaStacked100"
        Me.ttpChart.SetToolTip(Me.cmdAreaStacked100, resources.GetString("cmdAreaStacked100.ToolTip"))
        Me.cmdAreaStacked100.UseVisualStyleBackColor = True
        Me.cmdAreaStacked100.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdAreaStacked100.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdAreaStacked
        '
        resources.ApplyResources(Me.cmdAreaStacked, "cmdAreaStacked")
        Me.cmdAreaStacked.FlatAppearance.BorderSize = 0
        Me.cmdAreaStacked.Name = "cmdAreaStacked"
        Me.cmdAreaStacked.Tag = "Area;AreaStacked"
        Me.ttpChart.SetToolTip(Me.cmdAreaStacked, resources.GetString("cmdAreaStacked.ToolTip"))
        Me.cmdAreaStacked.UseVisualStyleBackColor = True
        Me.cmdAreaStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdAreaStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdArea
        '
        resources.ApplyResources(Me.cmdArea, "cmdArea")
        Me.cmdArea.FlatAppearance.BorderSize = 0
        Me.cmdArea.Name = "cmdArea"
        Me.cmdArea.Tag = "Area;Area"
        Me.ttpChart.SetToolTip(Me.cmdArea, resources.GetString("cmdArea.ToolTip"))
        Me.cmdArea.UseVisualStyleBackColor = True
        Me.cmdArea.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdArea.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl9
        '
        Me.UltraExplorerBarContainerControl9.Controls.Add(Me.TableLayoutPanel10)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl9, "UltraExplorerBarContainerControl9")
        Me.UltraExplorerBarContainerControl9.Name = "UltraExplorerBarContainerControl9"
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.cmdDoughnutStacked, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmdDoughnut3DExploded, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmdDoughnut3D, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmdDoughnutExploded, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmdDoughnut, 0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'cmdDoughnutStacked
        '
        resources.ApplyResources(Me.cmdDoughnutStacked, "cmdDoughnutStacked")
        Me.cmdDoughnutStacked.FlatAppearance.BorderSize = 0
        Me.cmdDoughnutStacked.Name = "cmdDoughnutStacked"
        Me.cmdDoughnutStacked.Tag = "Doughnut;DoughnutStacked"
        Me.ttpChart.SetToolTip(Me.cmdDoughnutStacked, resources.GetString("cmdDoughnutStacked.ToolTip"))
        Me.cmdDoughnutStacked.UseVisualStyleBackColor = True
        Me.cmdDoughnutStacked.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdDoughnutStacked.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdDoughnut3DExploded
        '
        resources.ApplyResources(Me.cmdDoughnut3DExploded, "cmdDoughnut3DExploded")
        Me.cmdDoughnut3DExploded.FlatAppearance.BorderSize = 0
        Me.cmdDoughnut3DExploded.Name = "cmdDoughnut3DExploded"
        Me.cmdDoughnut3DExploded.Tag = "Doughnut;DoughnutExploded3D"
        Me.ttpChart.SetToolTip(Me.cmdDoughnut3DExploded, resources.GetString("cmdDoughnut3DExploded.ToolTip"))
        Me.cmdDoughnut3DExploded.UseVisualStyleBackColor = True
        Me.cmdDoughnut3DExploded.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdDoughnut3DExploded.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdDoughnut3D
        '
        resources.ApplyResources(Me.cmdDoughnut3D, "cmdDoughnut3D")
        Me.cmdDoughnut3D.FlatAppearance.BorderSize = 0
        Me.cmdDoughnut3D.Name = "cmdDoughnut3D"
        Me.cmdDoughnut3D.Tag = "Doughnut;Doughnut3D"
        Me.ttpChart.SetToolTip(Me.cmdDoughnut3D, resources.GetString("cmdDoughnut3D.ToolTip"))
        Me.cmdDoughnut3D.UseVisualStyleBackColor = True
        Me.cmdDoughnut3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdDoughnut3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdDoughnutExploded
        '
        resources.ApplyResources(Me.cmdDoughnutExploded, "cmdDoughnutExploded")
        Me.cmdDoughnutExploded.FlatAppearance.BorderSize = 0
        Me.cmdDoughnutExploded.Name = "cmdDoughnutExploded"
        Me.cmdDoughnutExploded.Tag = "Doughnut;DoughnutExploded"
        Me.ttpChart.SetToolTip(Me.cmdDoughnutExploded, resources.GetString("cmdDoughnutExploded.ToolTip"))
        Me.cmdDoughnutExploded.UseVisualStyleBackColor = True
        Me.cmdDoughnutExploded.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdDoughnutExploded.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdDoughnut
        '
        resources.ApplyResources(Me.cmdDoughnut, "cmdDoughnut")
        Me.cmdDoughnut.FlatAppearance.BorderSize = 0
        Me.cmdDoughnut.Name = "cmdDoughnut"
        Me.cmdDoughnut.Tag = "Doughnut;Doughnut"
        Me.ttpChart.SetToolTip(Me.cmdDoughnut, resources.GetString("cmdDoughnut.ToolTip"))
        Me.cmdDoughnut.UseVisualStyleBackColor = True
        Me.cmdDoughnut.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdDoughnut.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl8
        '
        Me.UltraExplorerBarContainerControl8.Controls.Add(Me.TableLayoutPanel9)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl8, "UltraExplorerBarContainerControl8")
        Me.UltraExplorerBarContainerControl8.Name = "UltraExplorerBarContainerControl8"
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.cmdStep3D, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.cmdStepSymbols, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.cmdStep, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'cmdStep3D
        '
        resources.ApplyResources(Me.cmdStep3D, "cmdStep3D")
        Me.cmdStep3D.FlatAppearance.BorderSize = 0
        Me.cmdStep3D.Name = "cmdStep3D"
        Me.cmdStep3D.Tag = "Step;Step3D"
        Me.ttpChart.SetToolTip(Me.cmdStep3D, resources.GetString("cmdStep3D.ToolTip"))
        Me.cmdStep3D.UseVisualStyleBackColor = True
        Me.cmdStep3D.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdStep3D.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdStepSymbols
        '
        resources.ApplyResources(Me.cmdStepSymbols, "cmdStepSymbols")
        Me.cmdStepSymbols.FlatAppearance.BorderSize = 0
        Me.cmdStepSymbols.Name = "cmdStepSymbols"
        Me.cmdStepSymbols.Tag = "Step;StepSymbols"
        Me.ttpChart.SetToolTip(Me.cmdStepSymbols, resources.GetString("cmdStepSymbols.ToolTip"))
        Me.cmdStepSymbols.UseVisualStyleBackColor = True
        Me.cmdStepSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdStepSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdStep
        '
        resources.ApplyResources(Me.cmdStep, "cmdStep")
        Me.cmdStep.FlatAppearance.BorderSize = 0
        Me.cmdStep.Name = "cmdStep"
        Me.cmdStep.Tag = "Step;Step"
        Me.ttpChart.SetToolTip(Me.cmdStep, resources.GetString("cmdStep.ToolTip"))
        Me.cmdStep.UseVisualStyleBackColor = True
        Me.cmdStep.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdStep.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl6
        '
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.TableLayoutPanel8)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl6, "UltraExplorerBarContainerControl6")
        Me.UltraExplorerBarContainerControl6.Name = "UltraExplorerBarContainerControl6"
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterBubbleLines, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterBubble, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterSmoothLinesSymbols, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterSmoothLines, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterLines, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterLinesSymbols, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterSymbols, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'cmdScatterBubbleLines
        '
        resources.ApplyResources(Me.cmdScatterBubbleLines, "cmdScatterBubbleLines")
        Me.cmdScatterBubbleLines.FlatAppearance.BorderSize = 0
        Me.cmdScatterBubbleLines.Name = "cmdScatterBubbleLines"
        Me.cmdScatterBubbleLines.Tag = "Scatter;XYPlotBubbleLines"
        Me.cmdScatterBubbleLines.UseVisualStyleBackColor = True
        Me.cmdScatterBubbleLines.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterBubbleLines.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterBubble
        '
        resources.ApplyResources(Me.cmdScatterBubble, "cmdScatterBubble")
        Me.cmdScatterBubble.FlatAppearance.BorderSize = 0
        Me.cmdScatterBubble.Name = "cmdScatterBubble"
        Me.cmdScatterBubble.Tag = "Scatter;XYPlotBubble"
        Me.cmdScatterBubble.UseVisualStyleBackColor = True
        Me.cmdScatterBubble.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterBubble.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterSmoothLinesSymbols
        '
        resources.ApplyResources(Me.cmdScatterSmoothLinesSymbols, "cmdScatterSmoothLinesSymbols")
        Me.cmdScatterSmoothLinesSymbols.FlatAppearance.BorderSize = 0
        Me.cmdScatterSmoothLinesSymbols.Name = "cmdScatterSmoothLinesSymbols"
        Me.cmdScatterSmoothLinesSymbols.Tag = "Scatter;XYPlotSmoothLinesSymbols"
        Me.cmdScatterSmoothLinesSymbols.UseVisualStyleBackColor = True
        Me.cmdScatterSmoothLinesSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterSmoothLinesSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterSmoothLines
        '
        resources.ApplyResources(Me.cmdScatterSmoothLines, "cmdScatterSmoothLines")
        Me.cmdScatterSmoothLines.FlatAppearance.BorderSize = 0
        Me.cmdScatterSmoothLines.Name = "cmdScatterSmoothLines"
        Me.cmdScatterSmoothLines.Tag = "Scatter;XYPlotSmoothLines"
        Me.cmdScatterSmoothLines.UseVisualStyleBackColor = True
        Me.cmdScatterSmoothLines.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterSmoothLines.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterLines
        '
        resources.ApplyResources(Me.cmdScatterLines, "cmdScatterLines")
        Me.cmdScatterLines.FlatAppearance.BorderSize = 0
        Me.cmdScatterLines.Name = "cmdScatterLines"
        Me.cmdScatterLines.Tag = "Scatter;XYPlotLines"
        Me.cmdScatterLines.UseVisualStyleBackColor = True
        Me.cmdScatterLines.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterLines.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterLinesSymbols
        '
        resources.ApplyResources(Me.cmdScatterLinesSymbols, "cmdScatterLinesSymbols")
        Me.cmdScatterLinesSymbols.FlatAppearance.BorderSize = 0
        Me.cmdScatterLinesSymbols.Name = "cmdScatterLinesSymbols"
        Me.cmdScatterLinesSymbols.Tag = "Scatter;XYPlotLinesSymbols"
        Me.ttpChart.SetToolTip(Me.cmdScatterLinesSymbols, resources.GetString("cmdScatterLinesSymbols.ToolTip"))
        Me.cmdScatterLinesSymbols.UseVisualStyleBackColor = True
        Me.cmdScatterLinesSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterLinesSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterSymbols
        '
        resources.ApplyResources(Me.cmdScatterSymbols, "cmdScatterSymbols")
        Me.cmdScatterSymbols.FlatAppearance.BorderSize = 0
        Me.cmdScatterSymbols.Name = "cmdScatterSymbols"
        Me.cmdScatterSymbols.Tag = "Scatter;XYPlotSymbols"
        Me.ttpChart.SetToolTip(Me.cmdScatterSymbols, resources.GetString("cmdScatterSymbols.ToolTip"))
        Me.cmdScatterSymbols.UseVisualStyleBackColor = True
        Me.cmdScatterSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl11
        '
        Me.UltraExplorerBarContainerControl11.Controls.Add(Me.TableLayoutPanel11)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl11, "UltraExplorerBarContainerControl11")
        Me.UltraExplorerBarContainerControl11.Name = "UltraExplorerBarContainerControl11"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.cmdStockHilo, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmdStockErrorBars, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmdStockBoxAndWhisker, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'cmdStockHilo
        '
        resources.ApplyResources(Me.cmdStockHilo, "cmdStockHilo")
        Me.cmdStockHilo.FlatAppearance.BorderSize = 0
        Me.cmdStockHilo.Name = "cmdStockHilo"
        Me.cmdStockHilo.Tag = "Stock;StockHilo"
        Me.ttpChart.SetToolTip(Me.cmdStockHilo, resources.GetString("cmdStockHilo.ToolTip"))
        Me.cmdStockHilo.UseVisualStyleBackColor = True
        Me.cmdStockHilo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdStockHilo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdStockErrorBars
        '
        resources.ApplyResources(Me.cmdStockErrorBars, "cmdStockErrorBars")
        Me.cmdStockErrorBars.FlatAppearance.BorderSize = 0
        Me.cmdStockErrorBars.Name = "cmdStockErrorBars"
        Me.cmdStockErrorBars.Tag = "Stock;StockErrorBars"
        Me.ttpChart.SetToolTip(Me.cmdStockErrorBars, resources.GetString("cmdStockErrorBars.ToolTip"))
        Me.cmdStockErrorBars.UseVisualStyleBackColor = True
        Me.cmdStockErrorBars.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdStockErrorBars.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdStockBoxAndWhisker
        '
        resources.ApplyResources(Me.cmdStockBoxAndWhisker, "cmdStockBoxAndWhisker")
        Me.cmdStockBoxAndWhisker.FlatAppearance.BorderSize = 0
        Me.cmdStockBoxAndWhisker.Name = "cmdStockBoxAndWhisker"
        Me.cmdStockBoxAndWhisker.Tag = "Stock;StockBoxAndWhisker"
        Me.ttpChart.SetToolTip(Me.cmdStockBoxAndWhisker, resources.GetString("cmdStockBoxAndWhisker.ToolTip"))
        Me.cmdStockBoxAndWhisker.UseVisualStyleBackColor = True
        Me.cmdStockBoxAndWhisker.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdStockBoxAndWhisker.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl5
        '
        Me.UltraExplorerBarContainerControl5.Controls.Add(Me.TableLayoutPanel12)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl5, "UltraExplorerBarContainerControl5")
        Me.UltraExplorerBarContainerControl5.Name = "UltraExplorerBarContainerControl5"
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.cmdPolarSymbol, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.cmdPolarLinesSymbol, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.cmdPolarLines, 0, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'cmdPolarSymbol
        '
        resources.ApplyResources(Me.cmdPolarSymbol, "cmdPolarSymbol")
        Me.cmdPolarSymbol.FlatAppearance.BorderSize = 0
        Me.cmdPolarSymbol.Name = "cmdPolarSymbol"
        Me.cmdPolarSymbol.Tag = "Polar;PolarSymbol"
        Me.ttpChart.SetToolTip(Me.cmdPolarSymbol, resources.GetString("cmdPolarSymbol.ToolTip"))
        Me.cmdPolarSymbol.UseVisualStyleBackColor = True
        Me.cmdPolarSymbol.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPolarSymbol.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdPolarLinesSymbol
        '
        resources.ApplyResources(Me.cmdPolarLinesSymbol, "cmdPolarLinesSymbol")
        Me.cmdPolarLinesSymbol.FlatAppearance.BorderSize = 0
        Me.cmdPolarLinesSymbol.Name = "cmdPolarLinesSymbol"
        Me.cmdPolarLinesSymbol.Tag = "Polar;PolarLinesSymbol"
        Me.ttpChart.SetToolTip(Me.cmdPolarLinesSymbol, resources.GetString("cmdPolarLinesSymbol.ToolTip"))
        Me.cmdPolarLinesSymbol.UseVisualStyleBackColor = True
        Me.cmdPolarLinesSymbol.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPolarLinesSymbol.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdPolarLines
        '
        resources.ApplyResources(Me.cmdPolarLines, "cmdPolarLines")
        Me.cmdPolarLines.FlatAppearance.BorderSize = 0
        Me.cmdPolarLines.Name = "cmdPolarLines"
        Me.cmdPolarLines.Tag = "Polar;PolarLines"
        Me.ttpChart.SetToolTip(Me.cmdPolarLines, resources.GetString("cmdPolarLines.ToolTip"))
        Me.cmdPolarLines.UseVisualStyleBackColor = True
        Me.cmdPolarLines.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdPolarLines.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl12
        '
        Me.UltraExplorerBarContainerControl12.Controls.Add(Me.TableLayoutPanel13)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl12, "UltraExplorerBarContainerControl12")
        Me.UltraExplorerBarContainerControl12.Name = "UltraExplorerBarContainerControl12"
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.cmdRadarFilled, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.cmdRadarLinesSymbols, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.cmdRadarLines, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'cmdRadarFilled
        '
        resources.ApplyResources(Me.cmdRadarFilled, "cmdRadarFilled")
        Me.cmdRadarFilled.FlatAppearance.BorderSize = 0
        Me.cmdRadarFilled.Name = "cmdRadarFilled"
        Me.cmdRadarFilled.Tag = "Radar;RadarFilled"
        Me.ttpChart.SetToolTip(Me.cmdRadarFilled, resources.GetString("cmdRadarFilled.ToolTip"))
        Me.cmdRadarFilled.UseVisualStyleBackColor = True
        Me.cmdRadarFilled.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdRadarFilled.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdRadarLinesSymbols
        '
        resources.ApplyResources(Me.cmdRadarLinesSymbols, "cmdRadarLinesSymbols")
        Me.cmdRadarLinesSymbols.FlatAppearance.BorderSize = 0
        Me.cmdRadarLinesSymbols.Name = "cmdRadarLinesSymbols"
        Me.cmdRadarLinesSymbols.Tag = "Radar;RadarLinesSymbols"
        Me.ttpChart.SetToolTip(Me.cmdRadarLinesSymbols, resources.GetString("cmdRadarLinesSymbols.ToolTip"))
        Me.cmdRadarLinesSymbols.UseVisualStyleBackColor = True
        Me.cmdRadarLinesSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdRadarLinesSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdRadarLines
        '
        resources.ApplyResources(Me.cmdRadarLines, "cmdRadarLines")
        Me.cmdRadarLines.FlatAppearance.BorderSize = 0
        Me.cmdRadarLines.Name = "cmdRadarLines"
        Me.cmdRadarLines.Tag = "Radar;RadarLines"
        Me.ttpChart.SetToolTip(Me.cmdRadarLines, resources.GetString("cmdRadarLines.ToolTip"))
        Me.cmdRadarLines.UseVisualStyleBackColor = True
        Me.cmdRadarLines.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdRadarLines.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'UltraExplorerBarContainerControl7
        '
        Me.UltraExplorerBarContainerControl7.Controls.Add(Me.TableLayoutPanel14)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl7, "UltraExplorerBarContainerControl7")
        Me.UltraExplorerBarContainerControl7.Name = "UltraExplorerBarContainerControl7"
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.cmdHistogramFit, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.cmdHistogram, 0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'cmdHistogramFit
        '
        resources.ApplyResources(Me.cmdHistogramFit, "cmdHistogramFit")
        Me.cmdHistogramFit.FlatAppearance.BorderSize = 0
        Me.cmdHistogramFit.Name = "cmdHistogramFit"
        Me.cmdHistogramFit.Tag = "Histogram;HistogramFit"
        Me.ttpChart.SetToolTip(Me.cmdHistogramFit, resources.GetString("cmdHistogramFit.ToolTip"))
        Me.cmdHistogramFit.UseVisualStyleBackColor = True
        Me.cmdHistogramFit.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdHistogramFit.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdHistogram
        '
        resources.ApplyResources(Me.cmdHistogram, "cmdHistogram")
        Me.cmdHistogram.FlatAppearance.BorderSize = 0
        Me.cmdHistogram.Name = "cmdHistogram"
        Me.cmdHistogram.Tag = "Histogram;Histogram"
        Me.ttpChart.SetToolTip(Me.cmdHistogram, resources.GetString("cmdHistogram.ToolTip"))
        Me.cmdHistogram.UseVisualStyleBackColor = True
        Me.cmdHistogram.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdHistogram.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.exbChartTree, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.exbChartListView, 2, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'exbChartTree
        '
        resources.ApplyResources(Me.exbChartTree, "exbChartTree")
        UltraExplorerBarItem17.Checked = True
        UltraExplorerBarItem17.Key = "Column"
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        UltraExplorerBarItem17.Settings.AppearancesSmall.Appearance = Appearance1
        resources.ApplyResources(UltraExplorerBarItem17, "UltraExplorerBarItem17")
        UltraExplorerBarItem17.ForceApplyResources = ""
        UltraExplorerBarItem5.Key = "Line"
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        UltraExplorerBarItem5.Settings.AppearancesSmall.Appearance = Appearance2
        resources.ApplyResources(UltraExplorerBarItem5, "UltraExplorerBarItem5")
        UltraExplorerBarItem5.ForceApplyResources = ""
        UltraExplorerBarItem1.Key = "Pie"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        UltraExplorerBarItem1.Settings.AppearancesSmall.Appearance = Appearance3
        resources.ApplyResources(UltraExplorerBarItem1, "UltraExplorerBarItem1")
        UltraExplorerBarItem1.ForceApplyResources = ""
        UltraExplorerBarItem3.Key = "Bar"
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        UltraExplorerBarItem3.Settings.AppearancesSmall.Appearance = Appearance4
        resources.ApplyResources(UltraExplorerBarItem3, "UltraExplorerBarItem3")
        UltraExplorerBarItem3.ForceApplyResources = ""
        UltraExplorerBarItem14.Settings.Style = Infragistics.Win.UltraWinExplorerBar.ItemStyle.Separator
        resources.ApplyResources(UltraExplorerBarItem14, "UltraExplorerBarItem14")
        UltraExplorerBarItem14.ForceApplyResources = ""
        UltraExplorerBarItem4.Key = "Area"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        UltraExplorerBarItem4.Settings.AppearancesSmall.Appearance = Appearance5
        resources.ApplyResources(UltraExplorerBarItem4, "UltraExplorerBarItem4")
        UltraExplorerBarItem4.ForceApplyResources = ""
        UltraExplorerBarItem11.Key = "Doughnut"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        UltraExplorerBarItem11.Settings.AppearancesSmall.Appearance = Appearance6
        resources.ApplyResources(UltraExplorerBarItem11, "UltraExplorerBarItem11")
        UltraExplorerBarItem11.ForceApplyResources = ""
        UltraExplorerBarItem10.Key = "Step"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        UltraExplorerBarItem10.Settings.AppearancesSmall.Appearance = Appearance7
        resources.ApplyResources(UltraExplorerBarItem10, "UltraExplorerBarItem10")
        UltraExplorerBarItem10.ForceApplyResources = ""
        UltraExplorerBarItem13.Settings.Style = Infragistics.Win.UltraWinExplorerBar.ItemStyle.Separator
        resources.ApplyResources(UltraExplorerBarItem13, "UltraExplorerBarItem13")
        UltraExplorerBarItem13.ForceApplyResources = ""
        UltraExplorerBarItem8.Key = "Scatter"
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        UltraExplorerBarItem8.Settings.AppearancesSmall.Appearance = Appearance8
        resources.ApplyResources(UltraExplorerBarItem8, "UltraExplorerBarItem8")
        UltraExplorerBarItem8.ForceApplyResources = ""
        UltraExplorerBarItem12.Key = "Stock"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        UltraExplorerBarItem12.Settings.AppearancesSmall.Appearance = Appearance9
        resources.ApplyResources(UltraExplorerBarItem12, "UltraExplorerBarItem12")
        UltraExplorerBarItem12.ForceApplyResources = ""
        UltraExplorerBarItem15.Settings.Style = Infragistics.Win.UltraWinExplorerBar.ItemStyle.Separator
        resources.ApplyResources(UltraExplorerBarItem15, "UltraExplorerBarItem15")
        UltraExplorerBarItem15.ForceApplyResources = ""
        UltraExplorerBarItem6.Key = "Polar"
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        UltraExplorerBarItem6.Settings.AppearancesSmall.Appearance = Appearance10
        resources.ApplyResources(UltraExplorerBarItem6, "UltraExplorerBarItem6")
        UltraExplorerBarItem6.ForceApplyResources = ""
        UltraExplorerBarItem9.Key = "Radar"
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        UltraExplorerBarItem9.Settings.AppearancesSmall.Appearance = Appearance11
        resources.ApplyResources(UltraExplorerBarItem9, "UltraExplorerBarItem9")
        UltraExplorerBarItem9.ForceApplyResources = ""
        UltraExplorerBarItem16.Settings.Style = Infragistics.Win.UltraWinExplorerBar.ItemStyle.Separator
        resources.ApplyResources(UltraExplorerBarItem16, "UltraExplorerBarItem16")
        UltraExplorerBarItem16.ForceApplyResources = ""
        UltraExplorerBarItem7.Key = "Histogram"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        UltraExplorerBarItem7.Settings.AppearancesSmall.Appearance = Appearance12
        resources.ApplyResources(UltraExplorerBarItem7, "UltraExplorerBarItem7")
        UltraExplorerBarItem7.ForceApplyResources = ""
        ExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem17, UltraExplorerBarItem5, UltraExplorerBarItem1, UltraExplorerBarItem3, UltraExplorerBarItem14, UltraExplorerBarItem4, UltraExplorerBarItem11, UltraExplorerBarItem10, UltraExplorerBarItem13, UltraExplorerBarItem8, UltraExplorerBarItem12, UltraExplorerBarItem15, UltraExplorerBarItem6, UltraExplorerBarItem9, UltraExplorerBarItem16, UltraExplorerBarItem7})
        resources.ApplyResources(ExplorerBarGroup1, "UltraExplorerBarGroup1")
        ExplorerBarGroup1.ForceApplyResources = ""
        Me.exbChartTree.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {ExplorerBarGroup1})
        Me.exbChartTree.GroupSettings.HeaderVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbChartTree.ItemSettings.AllowDragCopy = Infragistics.Win.UltraWinExplorerBar.ItemDragStyle.None
        Me.exbChartTree.ItemSettings.AllowDragMove = Infragistics.Win.UltraWinExplorerBar.ItemDragStyle.None
        Me.exbChartTree.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbChartTree.ItemSettings.Indent = 5
        Me.exbChartTree.ItemSettings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbChartTree.Name = "exbChartTree"
        Me.exbChartTree.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.OutlookNavigationPane
        Me.exbChartTree.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.VisualStudio2005
        '
        'exbChartListView
        '
        Me.exbChartListView.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl3)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl4)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl5)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl6)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl7)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl8)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl9)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl10)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl11)
        Me.exbChartListView.Controls.Add(Me.UltraExplorerBarContainerControl12)
        resources.ApplyResources(Me.exbChartListView, "exbChartListView")
        ExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl1
        ExplorerBarGroup2.Key = "Column"
        ExplorerBarGroup2.Settings.ContainerHeight = 206
        resources.ApplyResources(ExplorerBarGroup2, "UltraExplorerBarGroup2")
        ExplorerBarGroup2.ForceApplyResources = ""
        ExplorerBarGroup3.Container = Me.UltraExplorerBarContainerControl2
        ExplorerBarGroup3.Key = "Line"
        ExplorerBarGroup3.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup3, "UltraExplorerBarGroup3")
        ExplorerBarGroup3.ForceApplyResources = ""
        ExplorerBarGroup11.Container = Me.UltraExplorerBarContainerControl10
        ExplorerBarGroup11.Key = "Pie"
        ExplorerBarGroup11.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup11, "UltraExplorerBarGroup11")
        ExplorerBarGroup11.ForceApplyResources = ""
        ExplorerBarGroup5.Container = Me.UltraExplorerBarContainerControl4
        ExplorerBarGroup5.Key = "Bar"
        ExplorerBarGroup5.Settings.ContainerHeight = 208
        resources.ApplyResources(ExplorerBarGroup5, "UltraExplorerBarGroup5")
        ExplorerBarGroup5.ForceApplyResources = ""
        ExplorerBarGroup4.Container = Me.UltraExplorerBarContainerControl3
        ExplorerBarGroup4.Key = "Area"
        ExplorerBarGroup4.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup4, "UltraExplorerBarGroup4")
        ExplorerBarGroup4.ForceApplyResources = ""
        ExplorerBarGroup10.Container = Me.UltraExplorerBarContainerControl9
        ExplorerBarGroup10.Key = "Doughnut"
        ExplorerBarGroup10.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup10, "UltraExplorerBarGroup10")
        ExplorerBarGroup10.ForceApplyResources = ""
        ExplorerBarGroup9.Container = Me.UltraExplorerBarContainerControl8
        ExplorerBarGroup9.Key = "Step"
        ExplorerBarGroup9.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup9, "UltraExplorerBarGroup9")
        ExplorerBarGroup9.ForceApplyResources = ""
        ExplorerBarGroup7.Container = Me.UltraExplorerBarContainerControl6
        ExplorerBarGroup7.Key = "Scatter"
        ExplorerBarGroup7.Settings.ContainerHeight = 140
        resources.ApplyResources(ExplorerBarGroup7, "UltraExplorerBarGroup7")
        ExplorerBarGroup7.ForceApplyResources = ""
        ExplorerBarGroup12.Container = Me.UltraExplorerBarContainerControl11
        ExplorerBarGroup12.Key = "Stock"
        ExplorerBarGroup12.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup12, "UltraExplorerBarGroup12")
        ExplorerBarGroup12.ForceApplyResources = ""
        ExplorerBarGroup6.Container = Me.UltraExplorerBarContainerControl5
        ExplorerBarGroup6.Key = "Polar"
        ExplorerBarGroup6.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup6, "UltraExplorerBarGroup6")
        ExplorerBarGroup6.ForceApplyResources = ""
        ExplorerBarGroup13.Container = Me.UltraExplorerBarContainerControl12
        ExplorerBarGroup13.Key = "Radar"
        ExplorerBarGroup13.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup13, "UltraExplorerBarGroup13")
        ExplorerBarGroup13.ForceApplyResources = ""
        ExplorerBarGroup8.Container = Me.UltraExplorerBarContainerControl7
        ExplorerBarGroup8.Key = "Histogram"
        ExplorerBarGroup8.Settings.ContainerHeight = 70
        resources.ApplyResources(ExplorerBarGroup8, "UltraExplorerBarGroup8")
        ExplorerBarGroup8.ForceApplyResources = ""
        Me.exbChartListView.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {ExplorerBarGroup2, ExplorerBarGroup3, ExplorerBarGroup11, ExplorerBarGroup5, ExplorerBarGroup4, ExplorerBarGroup10, ExplorerBarGroup9, ExplorerBarGroup7, ExplorerBarGroup12, ExplorerBarGroup6, ExplorerBarGroup13, ExplorerBarGroup8})
        Me.exbChartListView.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbChartListView.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbChartListView.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbChartListView.GroupSettings.ShowExpansionIndicator = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbChartListView.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbChartListView.Name = "exbChartListView"
        Me.exbChartListView.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox
        Me.exbChartListView.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2010
        '
        'frmNewChart
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewChart"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl10.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl9.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl8.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl6.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl11.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl5.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl12.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl7.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.exbChartTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.exbChartListView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbChartListView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
