Partial Class frmChartWizard
    Inherits System.Windows.Forms.Form


    '''<summary>
    '''Required by the Windows Form Designer
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChartWizard))
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBarContainerControl4 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpXAxisCategory = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboXAxisHILO = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.grpYAxisMeasure = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboYAxisHILO = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraExplorerBarContainerControl5 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwColumns = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.exbChartPlot = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpYAxis = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboFunction = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.rdbYAxisCount = New System.Windows.Forms.RadioButton()
        Me.cboYAxis = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.rdbYAxisFunction = New System.Windows.Forms.RadioButton()
        Me.rdbYAxisPercent = New System.Windows.Forms.RadioButton()
        Me.grpGroupVariable = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboGroup = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.grpCategoryVariable = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboXAxis = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpYAxis2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboYAxisXY = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.grpBubble = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboY1Axis = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.grpXAxis = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboXAxisXY = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpPolarYAxis = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboPolarYAxis = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.grpPolarGroup = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboPolarGroup = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.grpPolarXAxis = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboPolarXAxis = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraExplorerBarContainerControl6 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lvwRadius = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.exbHilo = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbChartOptions = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.grpDataOption = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkNormalDisplay = New System.Windows.Forms.CheckBox()
        Me.chkAngleDegree = New System.Windows.Forms.CheckBox()
        Me.chkOrientation = New System.Windows.Forms.CheckBox()
        Me.chkToolTip = New System.Windows.Forms.CheckBox()
        Me.chkExcludeMissingValue = New System.Windows.Forms.CheckBox()
        Me.grpDataLabel = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkDataLabelMean = New System.Windows.Forms.CheckBox()
        Me.chkDataLabelBound = New System.Windows.Forms.CheckBox()
        Me.chkDataLabelMedian = New System.Windows.Forms.CheckBox()
        Me.chkDataLabelQuartile = New System.Windows.Forms.CheckBox()
        Me.chkDataLabelWhisker = New System.Windows.Forms.CheckBox()
        Me.rdbDataLabelRadius = New System.Windows.Forms.RadioButton()
        Me.rdbDataLabelRowHeader = New System.Windows.Forms.RadioButton()
        Me.rdbDataLabelRowIndex = New System.Windows.Forms.RadioButton()
        Me.rdbDataLabelXYValue = New System.Windows.Forms.RadioButton()
        Me.rdbDataLabelYValue = New System.Windows.Forms.RadioButton()
        Me.rdbDataLabelNone = New System.Windows.Forms.RadioButton()
        Me.grpInnerRadius = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtInnerRadius = New C1.Win.C1Input.C1NumericEdit()
        Me.lblInnerRadius = New System.Windows.Forms.Label()
        Me.grpErrorOptions = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtCI = New C1.Win.C1Input.C1NumericEdit()
        Me.cboMeanOption = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.txtMultiplier = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCI = New System.Windows.Forms.Label()
        Me.lblMultiplier = New System.Windows.Forms.Label()
        Me.wizChart = New Syncfusion.Windows.Forms.Tools.WizardControl()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GradientPanel1 = New Syncfusion.Windows.Forms.Tools.GradientPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WizardContainer1 = New Syncfusion.Windows.Forms.Tools.WizardContainer()
        Me.wcpSourceData = New Syncfusion.Windows.Forms.Tools.WizardControlPage(Me.components)
        Me.exbChart = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.wcpArea = New Syncfusion.Windows.Forms.Tools.WizardControlPage(Me.components)
        Me.pnlArea = New System.Windows.Forms.Panel()
        Me.cboArea = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.ppgArea = New System.Windows.Forms.PropertyGrid()
        Me.wcpDataSeries = New Syncfusion.Windows.Forms.Tools.WizardControlPage(Me.components)
        Me.pnlDataSeries = New System.Windows.Forms.Panel()
        Me.cboDataSeries = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.ppgDataSeries = New System.Windows.Forms.PropertyGrid()
        Me.wcpHeader = New Syncfusion.Windows.Forms.Tools.WizardControlPage(Me.components)
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.cboHeader = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.ppgHeader = New System.Windows.Forms.PropertyGrid()
        Me.wcpFooter = New Syncfusion.Windows.Forms.Tools.WizardControlPage(Me.components)
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.cboFooter = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.ppgFooter = New System.Windows.Forms.PropertyGrid()
        Me.wcpLegend = New Syncfusion.Windows.Forms.Tools.WizardControlPage(Me.components)
        Me.pnlLegend = New System.Windows.Forms.Panel()
        Me.cboLegend = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.ppgLegend = New System.Windows.Forms.PropertyGrid()
        Me.chtChart = New C1.Win.C1Chart.C1Chart()
        Me.UltraExplorerBarContainerControl4.SuspendLayout()
        CType(Me.grpXAxisCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpXAxisCategory.SuspendLayout()
        CType(Me.cboXAxisHILO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpYAxisMeasure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpYAxisMeasure.SuspendLayout()
        CType(Me.cboYAxisHILO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl5.SuspendLayout()
        CType(Me.lvwColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbChartPlot.SuspendLayout()
        CType(Me.grpYAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpYAxis.SuspendLayout()
        CType(Me.cboFunction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboYAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpGroupVariable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGroupVariable.SuspendLayout()
        CType(Me.cboGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCategoryVariable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCategoryVariable.SuspendLayout()
        CType(Me.cboXAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.grpYAxis2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpYAxis2.SuspendLayout()
        CType(Me.cboYAxisXY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpBubble, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBubble.SuspendLayout()
        CType(Me.cboY1Axis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpXAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpXAxis.SuspendLayout()
        CType(Me.cboXAxisXY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        CType(Me.grpPolarYAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPolarYAxis.SuspendLayout()
        CType(Me.cboPolarYAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPolarGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPolarGroup.SuspendLayout()
        CType(Me.cboPolarGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPolarXAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPolarXAxis.SuspendLayout()
        CType(Me.cboPolarXAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl6.SuspendLayout()
        CType(Me.lvwRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.exbHilo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbHilo.SuspendLayout()
        Me.exbChartOptions.SuspendLayout()
        CType(Me.grpDataOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDataOption.SuspendLayout()
        CType(Me.grpDataLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDataLabel.SuspendLayout()
        CType(Me.grpInnerRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInnerRadius.SuspendLayout()
        CType(Me.txtInnerRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpErrorOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpErrorOptions.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMeanOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMultiplier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wizChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wizChart.GridBagLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wizChart.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanel1.SuspendLayout()
        Me.WizardContainer1.SuspendLayout()
        CType(Me.wcpSourceData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wcpSourceData.SuspendLayout()
        CType(Me.exbChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbChart.SuspendLayout()
        CType(Me.wcpArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wcpArea.SuspendLayout()
        Me.pnlArea.SuspendLayout()
        CType(Me.cboArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wcpDataSeries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wcpDataSeries.SuspendLayout()
        Me.pnlDataSeries.SuspendLayout()
        CType(Me.cboDataSeries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wcpHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wcpHeader.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.cboHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wcpFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wcpFooter.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        CType(Me.cboFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wcpLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wcpLegend.SuspendLayout()
        Me.pnlLegend.SuspendLayout()
        CType(Me.cboLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl4
        '
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.grpXAxisCategory)
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.grpYAxisMeasure)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl4, "UltraExplorerBarContainerControl4")
        Me.UltraExplorerBarContainerControl4.Name = "UltraExplorerBarContainerControl4"
        '
        'grpXAxisCategory
        '
        Me.grpXAxisCategory.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.grpXAxisCategory.ContentAreaAppearance = Appearance1
        Me.grpXAxisCategory.Controls.Add(Me.cboXAxisHILO)
        resources.ApplyResources(Me.grpXAxisCategory, "grpXAxisCategory")
        Me.grpXAxisCategory.Name = "grpXAxisCategory"
        Me.grpXAxisCategory.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboXAxisHILO
        '
        resources.ApplyResources(Me.cboXAxisHILO, "cboXAxisHILO")
        Me.cboXAxisHILO.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboXAxisHILO.Name = "cboXAxisHILO"
        Me.cboXAxisHILO.ShowOverflowIndicator = True
        '
        'grpYAxisMeasure
        '
        Me.grpYAxisMeasure.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance16.BackColor = System.Drawing.SystemColors.Control
        Me.grpYAxisMeasure.ContentAreaAppearance = Appearance16
        Me.grpYAxisMeasure.Controls.Add(Me.cboYAxisHILO)
        resources.ApplyResources(Me.grpYAxisMeasure, "grpYAxisMeasure")
        Me.grpYAxisMeasure.Name = "grpYAxisMeasure"
        Me.grpYAxisMeasure.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboYAxisHILO
        '
        resources.ApplyResources(Me.cboYAxisHILO, "cboYAxisHILO")
        Me.cboYAxisHILO.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboYAxisHILO.Name = "cboYAxisHILO"
        Me.cboYAxisHILO.ShowOverflowIndicator = True
        '
        'UltraExplorerBarContainerControl5
        '
        Me.UltraExplorerBarContainerControl5.Controls.Add(Me.lvwColumns)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl5, "UltraExplorerBarContainerControl5")
        Me.UltraExplorerBarContainerControl5.Name = "UltraExplorerBarContainerControl5"
        '
        'lvwColumns
        '
        resources.ApplyResources(Me.lvwColumns, "lvwColumns")
        Me.lvwColumns.ItemSettings.HideSelection = False
        Me.lvwColumns.MainColumn.Text = resources.GetString("lvwColumns.MainColumn.Text")
        Me.lvwColumns.Name = "lvwColumns"
        Me.lvwColumns.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwColumns.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwColumns.ViewSettingsDetails.FullRowSelect = True
        '
        'exbChartPlot
        '
        Me.exbChartPlot.Controls.Add(Me.grpYAxis)
        Me.exbChartPlot.Controls.Add(Me.grpGroupVariable)
        Me.exbChartPlot.Controls.Add(Me.grpCategoryVariable)
        resources.ApplyResources(Me.exbChartPlot, "exbChartPlot")
        Me.exbChartPlot.Name = "exbChartPlot"
        '
        'grpYAxis
        '
        Me.grpYAxis.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance17.BackColor = System.Drawing.SystemColors.Control
        Appearance17.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpYAxis.ContentAreaAppearance = Appearance17
        Me.grpYAxis.Controls.Add(Me.cboFunction)
        Me.grpYAxis.Controls.Add(Me.rdbYAxisCount)
        Me.grpYAxis.Controls.Add(Me.cboYAxis)
        Me.grpYAxis.Controls.Add(Me.rdbYAxisFunction)
        Me.grpYAxis.Controls.Add(Me.rdbYAxisPercent)
        resources.ApplyResources(Me.grpYAxis, "grpYAxis")
        Me.grpYAxis.Name = "grpYAxis"
        Me.grpYAxis.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboFunction
        '
        Me.cboFunction.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboFunction, "cboFunction")
        Me.cboFunction.Name = "cboFunction"
        Me.cboFunction.ShowOverflowIndicator = True
        '
        'rdbYAxisCount
        '
        Me.rdbYAxisCount.Checked = True
        resources.ApplyResources(Me.rdbYAxisCount, "rdbYAxisCount")
        Me.rdbYAxisCount.Name = "rdbYAxisCount"
        Me.rdbYAxisCount.TabStop = True
        '
        'cboYAxis
        '
        Me.cboYAxis.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboYAxis, "cboYAxis")
        Me.cboYAxis.Name = "cboYAxis"
        Me.cboYAxis.ShowOverflowIndicator = True
        '
        'rdbYAxisFunction
        '
        resources.ApplyResources(Me.rdbYAxisFunction, "rdbYAxisFunction")
        Me.rdbYAxisFunction.Name = "rdbYAxisFunction"
        '
        'rdbYAxisPercent
        '
        resources.ApplyResources(Me.rdbYAxisPercent, "rdbYAxisPercent")
        Me.rdbYAxisPercent.Name = "rdbYAxisPercent"
        '
        'grpGroupVariable
        '
        Me.grpGroupVariable.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance18.BackColor = System.Drawing.SystemColors.Control
        Appearance18.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpGroupVariable.ContentAreaAppearance = Appearance18
        Me.grpGroupVariable.Controls.Add(Me.cboGroup)
        resources.ApplyResources(Me.grpGroupVariable, "grpGroupVariable")
        Me.grpGroupVariable.Name = "grpGroupVariable"
        Me.grpGroupVariable.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboGroup
        '
        resources.ApplyResources(Me.cboGroup, "cboGroup")
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.ShowOverflowIndicator = True
        '
        'grpCategoryVariable
        '
        Me.grpCategoryVariable.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance19.BackColor = System.Drawing.SystemColors.Control
        Appearance19.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpCategoryVariable.ContentAreaAppearance = Appearance19
        Me.grpCategoryVariable.Controls.Add(Me.cboXAxis)
        resources.ApplyResources(Me.grpCategoryVariable, "grpCategoryVariable")
        Me.grpCategoryVariable.Name = "grpCategoryVariable"
        Me.grpCategoryVariable.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboXAxis
        '
        resources.ApplyResources(Me.cboXAxis, "cboXAxis")
        Me.cboXAxis.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboXAxis.Name = "cboXAxis"
        Me.cboXAxis.ShowOverflowIndicator = True
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.grpYAxis2)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.grpBubble)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.grpXAxis)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'grpYAxis2
        '
        Me.grpYAxis2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance20.BackColor = System.Drawing.SystemColors.Control
        Me.grpYAxis2.ContentAreaAppearance = Appearance20
        Me.grpYAxis2.Controls.Add(Me.cboYAxisXY)
        resources.ApplyResources(Me.grpYAxis2, "grpYAxis2")
        Me.grpYAxis2.Name = "grpYAxis2"
        Me.grpYAxis2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboYAxisXY
        '
        resources.ApplyResources(Me.cboYAxisXY, "cboYAxisXY")
        Me.cboYAxisXY.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboYAxisXY.Name = "cboYAxisXY"
        Me.cboYAxisXY.ShowOverflowIndicator = True
        '
        'grpBubble
        '
        Me.grpBubble.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance21.BackColor = System.Drawing.SystemColors.Control
        Me.grpBubble.ContentAreaAppearance = Appearance21
        Me.grpBubble.Controls.Add(Me.cboY1Axis)
        resources.ApplyResources(Me.grpBubble, "grpBubble")
        Me.grpBubble.Name = "grpBubble"
        Me.grpBubble.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboY1Axis
        '
        resources.ApplyResources(Me.cboY1Axis, "cboY1Axis")
        Me.cboY1Axis.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboY1Axis.Name = "cboY1Axis"
        Me.cboY1Axis.ShowOverflowIndicator = True
        '
        'grpXAxis
        '
        Me.grpXAxis.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance22.BackColor = System.Drawing.SystemColors.Control
        Me.grpXAxis.ContentAreaAppearance = Appearance22
        Me.grpXAxis.Controls.Add(Me.cboXAxisXY)
        resources.ApplyResources(Me.grpXAxis, "grpXAxis")
        Me.grpXAxis.Name = "grpXAxis"
        Me.grpXAxis.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboXAxisXY
        '
        resources.ApplyResources(Me.cboXAxisXY, "cboXAxisXY")
        Me.cboXAxisXY.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboXAxisXY.Name = "cboXAxisXY"
        Me.cboXAxisXY.ShowOverflowIndicator = True
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.grpPolarYAxis)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.grpPolarGroup)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.grpPolarXAxis)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'grpPolarYAxis
        '
        Me.grpPolarYAxis.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance23.BackColor = System.Drawing.SystemColors.Control
        Me.grpPolarYAxis.ContentAreaAppearance = Appearance23
        Me.grpPolarYAxis.Controls.Add(Me.cboPolarYAxis)
        resources.ApplyResources(Me.grpPolarYAxis, "grpPolarYAxis")
        Me.grpPolarYAxis.Name = "grpPolarYAxis"
        Me.grpPolarYAxis.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboPolarYAxis
        '
        resources.ApplyResources(Me.cboPolarYAxis, "cboPolarYAxis")
        Me.cboPolarYAxis.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboPolarYAxis.Name = "cboPolarYAxis"
        Me.cboPolarYAxis.ShowOverflowIndicator = True
        '
        'grpPolarGroup
        '
        Me.grpPolarGroup.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance24.BackColor = System.Drawing.SystemColors.Control
        Me.grpPolarGroup.ContentAreaAppearance = Appearance24
        Me.grpPolarGroup.Controls.Add(Me.cboPolarGroup)
        resources.ApplyResources(Me.grpPolarGroup, "grpPolarGroup")
        Me.grpPolarGroup.Name = "grpPolarGroup"
        Me.grpPolarGroup.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboPolarGroup
        '
        resources.ApplyResources(Me.cboPolarGroup, "cboPolarGroup")
        Me.cboPolarGroup.Name = "cboPolarGroup"
        Me.cboPolarGroup.ShowOverflowIndicator = True
        '
        'grpPolarXAxis
        '
        Me.grpPolarXAxis.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance25.BackColor = System.Drawing.SystemColors.Control
        Me.grpPolarXAxis.ContentAreaAppearance = Appearance25
        Me.grpPolarXAxis.Controls.Add(Me.cboPolarXAxis)
        resources.ApplyResources(Me.grpPolarXAxis, "grpPolarXAxis")
        Me.grpPolarXAxis.Name = "grpPolarXAxis"
        Me.grpPolarXAxis.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboPolarXAxis
        '
        resources.ApplyResources(Me.cboPolarXAxis, "cboPolarXAxis")
        Me.cboPolarXAxis.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboPolarXAxis.Name = "cboPolarXAxis"
        Me.cboPolarXAxis.ShowOverflowIndicator = True
        '
        'UltraExplorerBarContainerControl6
        '
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.lvwRadius)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl6, "UltraExplorerBarContainerControl6")
        Me.UltraExplorerBarContainerControl6.Name = "UltraExplorerBarContainerControl6"
        '
        'lvwRadius
        '
        resources.ApplyResources(Me.lvwRadius, "lvwRadius")
        Me.lvwRadius.ItemSettings.HideSelection = False
        Me.lvwRadius.MainColumn.Text = resources.GetString("lvwRadius.MainColumn.Text")
        Me.lvwRadius.Name = "lvwRadius"
        Me.lvwRadius.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwRadius.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwRadius.ViewSettingsDetails.FullRowSelect = True
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.exbHilo)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'exbHilo
        '
        Me.exbHilo.Controls.Add(Me.UltraExplorerBarContainerControl4)
        Me.exbHilo.Controls.Add(Me.UltraExplorerBarContainerControl5)
        resources.ApplyResources(Me.exbHilo, "exbHilo")
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl4
        UltraExplorerBarGroup1.Key = "egpHILOFactor"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl5
        UltraExplorerBarGroup2.Key = "egpHILOColumn"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbHilo.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Appearance2.BackColor = System.Drawing.SystemColors.Control
        Me.exbHilo.GroupSettings.AppearancesSmall.Appearance = Appearance2
        Me.exbHilo.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.exbHilo.Name = "exbHilo"
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        ScrollBarLook1.Appearance = Appearance3
        Me.exbHilo.ScrollBarLook = ScrollBarLook1
        Me.exbHilo.ShowDefaultContextMenu = False
        Me.exbHilo.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.exbHilo.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'exbChartOptions
        '
        Me.exbChartOptions.Controls.Add(Me.grpDataOption)
        Me.exbChartOptions.Controls.Add(Me.grpDataLabel)
        Me.exbChartOptions.Controls.Add(Me.grpInnerRadius)
        Me.exbChartOptions.Controls.Add(Me.grpErrorOptions)
        resources.ApplyResources(Me.exbChartOptions, "exbChartOptions")
        Me.exbChartOptions.Name = "exbChartOptions"
        '
        'grpDataOption
        '
        Me.grpDataOption.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance4.BackColor = System.Drawing.SystemColors.Control
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpDataOption.ContentAreaAppearance = Appearance4
        Me.grpDataOption.ContentPadding.Left = 8
        Me.grpDataOption.ContentPadding.Top = 3
        Me.grpDataOption.Controls.Add(Me.chkNormalDisplay)
        Me.grpDataOption.Controls.Add(Me.chkAngleDegree)
        Me.grpDataOption.Controls.Add(Me.chkOrientation)
        Me.grpDataOption.Controls.Add(Me.chkToolTip)
        Me.grpDataOption.Controls.Add(Me.chkExcludeMissingValue)
        resources.ApplyResources(Me.grpDataOption, "grpDataOption")
        Me.grpDataOption.Name = "grpDataOption"
        Me.grpDataOption.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkNormalDisplay
        '
        Me.chkNormalDisplay.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkNormalDisplay, "chkNormalDisplay")
        Me.chkNormalDisplay.Name = "chkNormalDisplay"
        Me.chkNormalDisplay.UseVisualStyleBackColor = False
        '
        'chkAngleDegree
        '
        Me.chkAngleDegree.BackColor = System.Drawing.Color.Transparent
        Me.chkAngleDegree.Checked = True
        Me.chkAngleDegree.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkAngleDegree, "chkAngleDegree")
        Me.chkAngleDegree.Name = "chkAngleDegree"
        Me.chkAngleDegree.UseVisualStyleBackColor = False
        '
        'chkOrientation
        '
        Me.chkOrientation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkOrientation, "chkOrientation")
        Me.chkOrientation.Name = "chkOrientation"
        Me.chkOrientation.UseVisualStyleBackColor = False
        '
        'chkToolTip
        '
        Me.chkToolTip.BackColor = System.Drawing.Color.Transparent
        Me.chkToolTip.Checked = True
        Me.chkToolTip.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkToolTip, "chkToolTip")
        Me.chkToolTip.Name = "chkToolTip"
        Me.chkToolTip.UseVisualStyleBackColor = False
        '
        'chkExcludeMissingValue
        '
        Me.chkExcludeMissingValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkExcludeMissingValue, "chkExcludeMissingValue")
        Me.chkExcludeMissingValue.Name = "chkExcludeMissingValue"
        Me.chkExcludeMissingValue.UseVisualStyleBackColor = False
        '
        'grpDataLabel
        '
        Me.grpDataLabel.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance5.BackColor = System.Drawing.SystemColors.Control
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpDataLabel.ContentAreaAppearance = Appearance5
        Me.grpDataLabel.ContentPadding.Left = 8
        Me.grpDataLabel.ContentPadding.Top = 3
        Me.grpDataLabel.Controls.Add(Me.chkDataLabelMean)
        Me.grpDataLabel.Controls.Add(Me.chkDataLabelBound)
        Me.grpDataLabel.Controls.Add(Me.chkDataLabelMedian)
        Me.grpDataLabel.Controls.Add(Me.chkDataLabelQuartile)
        Me.grpDataLabel.Controls.Add(Me.chkDataLabelWhisker)
        Me.grpDataLabel.Controls.Add(Me.rdbDataLabelRadius)
        Me.grpDataLabel.Controls.Add(Me.rdbDataLabelRowHeader)
        Me.grpDataLabel.Controls.Add(Me.rdbDataLabelRowIndex)
        Me.grpDataLabel.Controls.Add(Me.rdbDataLabelXYValue)
        Me.grpDataLabel.Controls.Add(Me.rdbDataLabelYValue)
        Me.grpDataLabel.Controls.Add(Me.rdbDataLabelNone)
        resources.ApplyResources(Me.grpDataLabel, "grpDataLabel")
        Me.grpDataLabel.Name = "grpDataLabel"
        Me.grpDataLabel.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkDataLabelMean
        '
        Me.chkDataLabelMean.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkDataLabelMean, "chkDataLabelMean")
        Me.chkDataLabelMean.Name = "chkDataLabelMean"
        Me.chkDataLabelMean.UseVisualStyleBackColor = False
        '
        'chkDataLabelBound
        '
        Me.chkDataLabelBound.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkDataLabelBound, "chkDataLabelBound")
        Me.chkDataLabelBound.Name = "chkDataLabelBound"
        Me.chkDataLabelBound.UseVisualStyleBackColor = False
        '
        'chkDataLabelMedian
        '
        Me.chkDataLabelMedian.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkDataLabelMedian, "chkDataLabelMedian")
        Me.chkDataLabelMedian.Name = "chkDataLabelMedian"
        Me.chkDataLabelMedian.UseVisualStyleBackColor = False
        '
        'chkDataLabelQuartile
        '
        Me.chkDataLabelQuartile.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkDataLabelQuartile, "chkDataLabelQuartile")
        Me.chkDataLabelQuartile.Name = "chkDataLabelQuartile"
        Me.chkDataLabelQuartile.UseVisualStyleBackColor = False
        '
        'chkDataLabelWhisker
        '
        Me.chkDataLabelWhisker.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkDataLabelWhisker, "chkDataLabelWhisker")
        Me.chkDataLabelWhisker.Name = "chkDataLabelWhisker"
        Me.chkDataLabelWhisker.UseVisualStyleBackColor = False
        '
        'rdbDataLabelRadius
        '
        Me.rdbDataLabelRadius.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.rdbDataLabelRadius, "rdbDataLabelRadius")
        Me.rdbDataLabelRadius.Name = "rdbDataLabelRadius"
        Me.rdbDataLabelRadius.UseVisualStyleBackColor = False
        '
        'rdbDataLabelRowHeader
        '
        Me.rdbDataLabelRowHeader.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.rdbDataLabelRowHeader, "rdbDataLabelRowHeader")
        Me.rdbDataLabelRowHeader.Name = "rdbDataLabelRowHeader"
        Me.rdbDataLabelRowHeader.UseVisualStyleBackColor = False
        '
        'rdbDataLabelRowIndex
        '
        Me.rdbDataLabelRowIndex.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.rdbDataLabelRowIndex, "rdbDataLabelRowIndex")
        Me.rdbDataLabelRowIndex.Name = "rdbDataLabelRowIndex"
        Me.rdbDataLabelRowIndex.UseVisualStyleBackColor = False
        '
        'rdbDataLabelXYValue
        '
        Me.rdbDataLabelXYValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.rdbDataLabelXYValue, "rdbDataLabelXYValue")
        Me.rdbDataLabelXYValue.Name = "rdbDataLabelXYValue"
        Me.rdbDataLabelXYValue.UseVisualStyleBackColor = False
        '
        'rdbDataLabelYValue
        '
        Me.rdbDataLabelYValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.rdbDataLabelYValue, "rdbDataLabelYValue")
        Me.rdbDataLabelYValue.Name = "rdbDataLabelYValue"
        Me.rdbDataLabelYValue.UseVisualStyleBackColor = False
        '
        'rdbDataLabelNone
        '
        Me.rdbDataLabelNone.BackColor = System.Drawing.Color.Transparent
        Me.rdbDataLabelNone.Checked = True
        resources.ApplyResources(Me.rdbDataLabelNone, "rdbDataLabelNone")
        Me.rdbDataLabelNone.Name = "rdbDataLabelNone"
        Me.rdbDataLabelNone.TabStop = True
        Me.rdbDataLabelNone.UseVisualStyleBackColor = False
        '
        'grpInnerRadius
        '
        Me.grpInnerRadius.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance6.BackColor = System.Drawing.SystemColors.Control
        Appearance6.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpInnerRadius.ContentAreaAppearance = Appearance6
        Me.grpInnerRadius.Controls.Add(Me.txtInnerRadius)
        Me.grpInnerRadius.Controls.Add(Me.lblInnerRadius)
        resources.ApplyResources(Me.grpInnerRadius, "grpInnerRadius")
        Me.grpInnerRadius.Name = "grpInnerRadius"
        Me.grpInnerRadius.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'txtInnerRadius
        '
        Me.txtInnerRadius.AutoOpen = False
        resources.ApplyResources(Me.txtInnerRadius, "txtInnerRadius")
        Me.txtInnerRadius.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.SetValueOnError
        Me.txtInnerRadius.ErrorInfo.ErrorMessageCaption = resources.GetString("txtInnerRadius.ErrorInfo.ErrorMessageCaption")
        Me.txtInnerRadius.ErrorInfo.ValueOnError = resources.GetObject("txtInnerRadius.ErrorInfo.ValueOnError")
        Me.txtInnerRadius.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.txtInnerRadius.Name = "txtInnerRadius"
        '
        'lblInnerRadius
        '
        resources.ApplyResources(Me.lblInnerRadius, "lblInnerRadius")
        Me.lblInnerRadius.BackColor = System.Drawing.Color.Transparent
        Me.lblInnerRadius.Name = "lblInnerRadius"
        '
        'grpErrorOptions
        '
        Me.grpErrorOptions.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance7.BackColor = System.Drawing.SystemColors.Control
        Appearance7.BackColor2 = System.Drawing.SystemColors.Control
        Me.grpErrorOptions.ContentAreaAppearance = Appearance7
        Me.grpErrorOptions.Controls.Add(Me.txtCI)
        Me.grpErrorOptions.Controls.Add(Me.cboMeanOption)
        Me.grpErrorOptions.Controls.Add(Me.txtMultiplier)
        Me.grpErrorOptions.Controls.Add(Me.lblCI)
        Me.grpErrorOptions.Controls.Add(Me.lblMultiplier)
        resources.ApplyResources(Me.grpErrorOptions, "grpErrorOptions")
        Me.grpErrorOptions.Name = "grpErrorOptions"
        Me.grpErrorOptions.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'txtCI
        '
        Me.txtCI.AutoOpen = False
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtCI.ErrorInfo.ErrorMessageCaption = resources.GetString("txtCI.ErrorInfo.ErrorMessageCaption")
        Me.txtCI.ErrorInfo.ValueOnError = resources.GetObject("txtCI.ErrorInfo.ValueOnError")
        Me.txtCI.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.txtCI.Name = "txtCI"
        '
        'cboMeanOption
        '
        resources.ApplyResources(Me.cboMeanOption, "cboMeanOption")
        Me.cboMeanOption.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboMeanOption.Name = "cboMeanOption"
        Me.cboMeanOption.ShowOverflowIndicator = True
        '
        'txtMultiplier
        '
        Me.txtMultiplier.AutoOpen = False
        resources.ApplyResources(Me.txtMultiplier, "txtMultiplier")
        Me.txtMultiplier.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtMultiplier.ErrorInfo.ErrorMessageCaption = resources.GetString("txtMultiplier.ErrorInfo.ErrorMessageCaption")
        Me.txtMultiplier.ErrorInfo.ValueOnError = resources.GetObject("txtMultiplier.ErrorInfo.ValueOnError")
        Me.txtMultiplier.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.txtMultiplier.Name = "txtMultiplier"
        '
        'lblCI
        '
        resources.ApplyResources(Me.lblCI, "lblCI")
        Me.lblCI.BackColor = System.Drawing.Color.Transparent
        Me.lblCI.Name = "lblCI"
        '
        'lblMultiplier
        '
        resources.ApplyResources(Me.lblMultiplier, "lblMultiplier")
        Me.lblMultiplier.BackColor = System.Drawing.Color.Transparent
        Me.lblMultiplier.Name = "lblMultiplier"
        '
        'wizChart
        '
        Me.wizChart.BackButton.Anchor = CType(resources.GetObject("wizChart.BackButton.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.wizChart.BackButton.Enabled = CType(resources.GetObject("wizChart.BackButton.Enabled"), Boolean)
        Me.wizChart.BackButton.ImeMode = CType(resources.GetObject("wizChart.BackButton.ImeMode"), System.Windows.Forms.ImeMode)
        Me.wizChart.BackButton.Location = CType(resources.GetObject("wizChart.BackButton.Location"), System.Drawing.Point)
        Me.wizChart.BackButton.Name = "backButton"
        Me.wizChart.BackButton.Text = resources.GetString("wizChart.BackButton.Text")
        Me.wizChart.Banner = Me.PictureBox1
        Me.wizChart.BannerPanel = Me.GradientPanel1
        Me.wizChart.CancelButton.Anchor = CType(resources.GetObject("wizChart.CancelButton.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.wizChart.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.wizChart.CancelButton.ImeMode = CType(resources.GetObject("wizChart.CancelButton.ImeMode"), System.Windows.Forms.ImeMode)
        Me.wizChart.CancelButton.Location = CType(resources.GetObject("wizChart.CancelButton.Location"), System.Drawing.Point)
        Me.wizChart.CancelButton.Name = "cancelButton"
        Me.wizChart.CancelButton.Text = resources.GetString("wizChart.CancelButton.Text")
        Me.wizChart.Controls.Add(Me.WizardContainer1)
        Me.wizChart.Controls.Add(Me.GradientPanel1)
        Me.wizChart.Description = Me.Label2
        Me.wizChart.FinishButton.Anchor = CType(resources.GetObject("wizChart.FinishButton.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.wizChart.FinishButton.ImeMode = CType(resources.GetObject("wizChart.FinishButton.ImeMode"), System.Windows.Forms.ImeMode)
        Me.wizChart.FinishButton.Location = CType(resources.GetObject("wizChart.FinishButton.Location"), System.Drawing.Point)
        Me.wizChart.FinishButton.Name = "finishButton"
        Me.wizChart.FinishButton.Text = resources.GetString("wizChart.FinishButton.Text")
        Me.wizChart.GridBagLayout.ContainerControl = Me.wizChart
        Me.wizChart.HelpButton.ImeMode = CType(resources.GetObject("wizChart.HelpButton.ImeMode"), System.Windows.Forms.ImeMode)
        Me.wizChart.HelpButton.Location = CType(resources.GetObject("wizChart.HelpButton.Location"), System.Drawing.Point)
        Me.wizChart.HelpButton.Name = "helpButton"
        Me.wizChart.HelpButton.Text = resources.GetString("wizChart.HelpButton.Text")
        resources.ApplyResources(Me.wizChart, "wizChart")
        Me.wizChart.Name = "wizChart"
        Me.wizChart.NextButton.Anchor = CType(resources.GetObject("wizChart.NextButton.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.wizChart.NextButton.ImeMode = CType(resources.GetObject("wizChart.NextButton.ImeMode"), System.Windows.Forms.ImeMode)
        Me.wizChart.NextButton.Location = CType(resources.GetObject("wizChart.NextButton.Location"), System.Drawing.Point)
        Me.wizChart.NextButton.Name = "nextButton"
        Me.wizChart.NextButton.Text = resources.GetString("wizChart.NextButton.Text")
        Me.wizChart.SelectedWizardPage = Me.wcpSourceData
        Me.wizChart.Title = Me.Label1
        Me.wizChart.WizardPageContainer = Me.WizardContainer1
        Me.wizChart.WizardPages = New Syncfusion.Windows.Forms.Tools.WizardControlPage() {Me.wcpSourceData, Me.wcpArea, Me.wcpDataSeries, Me.wcpHeader, Me.wcpFooter, Me.wcpLegend}
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'GradientPanel1
        '
        Me.GradientPanel1.Controls.Add(Me.PictureBox1)
        Me.GradientPanel1.Controls.Add(Me.Label1)
        Me.GradientPanel1.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GradientPanel1, "GradientPanel1")
        Me.GradientPanel1.Name = "GradientPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'WizardContainer1
        '
        Me.WizardContainer1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.WizardContainer1.Controls.Add(Me.wcpSourceData)
        Me.WizardContainer1.Controls.Add(Me.wcpArea)
        Me.WizardContainer1.Controls.Add(Me.wcpDataSeries)
        Me.WizardContainer1.Controls.Add(Me.wcpHeader)
        Me.WizardContainer1.Controls.Add(Me.wcpFooter)
        Me.WizardContainer1.Controls.Add(Me.wcpLegend)
        resources.ApplyResources(Me.WizardContainer1, "WizardContainer1")
        Me.WizardContainer1.Name = "WizardContainer1"
        '
        'wcpSourceData
        '
        Me.wcpSourceData.BackEnabled = False
        Me.wcpSourceData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.wcpSourceData.CancelOverFinish = False
        Me.wcpSourceData.Controls.Add(Me.exbChart)
        resources.ApplyResources(Me.wcpSourceData, "wcpSourceData")
        Me.wcpSourceData.FullPage = True
        Me.wcpSourceData.LayoutName = "Card1"
        Me.wcpSourceData.Name = "wcpSourceData"
        Me.wcpSourceData.NextPage = Nothing
        Me.wcpSourceData.PreviousPage = Nothing
        '
        'exbChart
        '
        Me.exbChart.Controls.Add(Me.exbChartOptions)
        Me.exbChart.Controls.Add(Me.exbChartPlot)
        Me.exbChart.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbChart.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.exbChart.Controls.Add(Me.UltraExplorerBarContainerControl3)
        Me.exbChart.Controls.Add(Me.UltraExplorerBarContainerControl6)
        UltraExplorerBarGroup3.Container = Me.exbChartPlot
        UltraExplorerBarGroup3.Key = "egpData"
        resources.ApplyResources(UltraExplorerBarGroup3, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup3.ForceApplyResources = ""
        UltraExplorerBarGroup4.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup4.Key = "egpDataXY"
        resources.ApplyResources(UltraExplorerBarGroup4, "UltraExplorerBarGroup4")
        UltraExplorerBarGroup4.ForceApplyResources = ""
        UltraExplorerBarGroup5.Container = Me.UltraExplorerBarContainerControl3
        UltraExplorerBarGroup5.Key = "egpDataPolar"
        resources.ApplyResources(UltraExplorerBarGroup5, "UltraExplorerBarGroup5")
        UltraExplorerBarGroup5.ForceApplyResources = ""
        UltraExplorerBarGroup6.Container = Me.UltraExplorerBarContainerControl6
        UltraExplorerBarGroup6.Key = "egpDataRadar"
        resources.ApplyResources(UltraExplorerBarGroup6, "UltraExplorerBarGroup6")
        UltraExplorerBarGroup6.ForceApplyResources = ""
        UltraExplorerBarGroup7.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup7.Key = "egpDataHILO"
        resources.ApplyResources(UltraExplorerBarGroup7, "UltraExplorerBarGroup7")
        UltraExplorerBarGroup7.ForceApplyResources = ""
        UltraExplorerBarGroup8.Container = Me.exbChartOptions
        UltraExplorerBarGroup8.Key = "egpOption"
        resources.ApplyResources(UltraExplorerBarGroup8, "UltraExplorerBarGroup8")
        UltraExplorerBarGroup8.ForceApplyResources = ""
        Me.exbChart.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup3, UltraExplorerBarGroup4, UltraExplorerBarGroup5, UltraExplorerBarGroup6, UltraExplorerBarGroup7, UltraExplorerBarGroup8})
        Appearance40.BackColor = System.Drawing.SystemColors.Control
        Me.exbChart.GroupSettings.AppearancesSmall.Appearance = Appearance40
        Me.exbChart.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        resources.ApplyResources(Me.exbChart, "exbChart")
        Me.exbChart.Name = "exbChart"
        Me.exbChart.ShowDefaultContextMenu = False
        Me.exbChart.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.exbChart.TabStop = False
        Me.exbChart.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'wcpArea
        '
        Me.wcpArea.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.wcpArea.CancelOverFinish = False
        Me.wcpArea.Controls.Add(Me.pnlArea)
        resources.ApplyResources(Me.wcpArea, "wcpArea")
        Me.wcpArea.FullPage = True
        Me.wcpArea.LayoutName = "Card2"
        Me.wcpArea.Name = "wcpArea"
        Me.wcpArea.NextPage = Nothing
        Me.wcpArea.PreviousPage = Nothing
        '
        'pnlArea
        '
        Me.pnlArea.Controls.Add(Me.cboArea)
        Me.pnlArea.Controls.Add(Me.ppgArea)
        resources.ApplyResources(Me.pnlArea, "pnlArea")
        Me.pnlArea.Name = "pnlArea"
        '
        'cboArea
        '
        resources.ApplyResources(Me.cboArea, "cboArea")
        Me.cboArea.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboArea.Name = "cboArea"
        Me.cboArea.ShowOverflowIndicator = True
        '
        'ppgArea
        '
        resources.ApplyResources(Me.ppgArea, "ppgArea")
        Me.ppgArea.Name = "ppgArea"
        '
        'wcpDataSeries
        '
        Me.wcpDataSeries.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.wcpDataSeries.CancelOverFinish = False
        Me.wcpDataSeries.Controls.Add(Me.pnlDataSeries)
        resources.ApplyResources(Me.wcpDataSeries, "wcpDataSeries")
        Me.wcpDataSeries.FullPage = True
        Me.wcpDataSeries.LayoutName = "Card3"
        Me.wcpDataSeries.Name = "wcpDataSeries"
        Me.wcpDataSeries.NextPage = Nothing
        Me.wcpDataSeries.PreviousPage = Nothing
        '
        'pnlDataSeries
        '
        Me.pnlDataSeries.Controls.Add(Me.cboDataSeries)
        Me.pnlDataSeries.Controls.Add(Me.ppgDataSeries)
        resources.ApplyResources(Me.pnlDataSeries, "pnlDataSeries")
        Me.pnlDataSeries.Name = "pnlDataSeries"
        '
        'cboDataSeries
        '
        resources.ApplyResources(Me.cboDataSeries, "cboDataSeries")
        Me.cboDataSeries.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboDataSeries.Name = "cboDataSeries"
        Me.cboDataSeries.ShowOverflowIndicator = True
        '
        'ppgDataSeries
        '
        resources.ApplyResources(Me.ppgDataSeries, "ppgDataSeries")
        Me.ppgDataSeries.Name = "ppgDataSeries"
        '
        'wcpHeader
        '
        Me.wcpHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.wcpHeader.CancelOverFinish = False
        Me.wcpHeader.Controls.Add(Me.pnlHeader)
        resources.ApplyResources(Me.wcpHeader, "wcpHeader")
        Me.wcpHeader.FullPage = True
        Me.wcpHeader.LayoutName = "Card4"
        Me.wcpHeader.Name = "wcpHeader"
        Me.wcpHeader.NextPage = Nothing
        Me.wcpHeader.PreviousPage = Nothing
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.cboHeader)
        Me.pnlHeader.Controls.Add(Me.ppgHeader)
        resources.ApplyResources(Me.pnlHeader, "pnlHeader")
        Me.pnlHeader.Name = "pnlHeader"
        '
        'cboHeader
        '
        resources.ApplyResources(Me.cboHeader, "cboHeader")
        Me.cboHeader.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboHeader.Name = "cboHeader"
        Me.cboHeader.ShowOverflowIndicator = True
        '
        'ppgHeader
        '
        resources.ApplyResources(Me.ppgHeader, "ppgHeader")
        Me.ppgHeader.Name = "ppgHeader"
        '
        'wcpFooter
        '
        Me.wcpFooter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.wcpFooter.CancelOverFinish = False
        Me.wcpFooter.Controls.Add(Me.pnlFooter)
        resources.ApplyResources(Me.wcpFooter, "wcpFooter")
        Me.wcpFooter.FullPage = True
        Me.wcpFooter.LayoutName = "Card5"
        Me.wcpFooter.Name = "wcpFooter"
        Me.wcpFooter.NextPage = Nothing
        Me.wcpFooter.PreviousPage = Nothing
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.cboFooter)
        Me.pnlFooter.Controls.Add(Me.ppgFooter)
        resources.ApplyResources(Me.pnlFooter, "pnlFooter")
        Me.pnlFooter.Name = "pnlFooter"
        '
        'cboFooter
        '
        resources.ApplyResources(Me.cboFooter, "cboFooter")
        Me.cboFooter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboFooter.Name = "cboFooter"
        Me.cboFooter.ShowOverflowIndicator = True
        '
        'ppgFooter
        '
        resources.ApplyResources(Me.ppgFooter, "ppgFooter")
        Me.ppgFooter.Name = "ppgFooter"
        '
        'wcpLegend
        '
        Me.wcpLegend.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.wcpLegend.CancelOverFinish = False
        Me.wcpLegend.Controls.Add(Me.pnlLegend)
        resources.ApplyResources(Me.wcpLegend, "wcpLegend")
        Me.wcpLegend.FullPage = True
        Me.wcpLegend.LayoutName = "Card6"
        Me.wcpLegend.Name = "wcpLegend"
        Me.wcpLegend.NextEnabled = False
        Me.wcpLegend.NextPage = Nothing
        Me.wcpLegend.PreviousPage = Nothing
        '
        'pnlLegend
        '
        Me.pnlLegend.Controls.Add(Me.cboLegend)
        Me.pnlLegend.Controls.Add(Me.ppgLegend)
        resources.ApplyResources(Me.pnlLegend, "pnlLegend")
        Me.pnlLegend.Name = "pnlLegend"
        '
        'cboLegend
        '
        resources.ApplyResources(Me.cboLegend, "cboLegend")
        Me.cboLegend.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboLegend.Name = "cboLegend"
        Me.cboLegend.ShowOverflowIndicator = True
        '
        'ppgLegend
        '
        resources.ApplyResources(Me.ppgLegend, "ppgLegend")
        Me.ppgLegend.Name = "ppgLegend"
        '
        'chtChart
        '
        Me.chtChart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.chtChart, "chtChart")
        Me.chtChart.Name = "chtChart"
        Me.chtChart.PropBag = resources.GetString("chtChart.PropBag")
        Me.chtChart.TabStop = False
        Me.chtChart.ToolTip.Enabled = True
        '
        'frmChartWizard
        '
        Me.AcceptButton = Me.wizChart.FinishButton
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.wizChart.CancelButton
        Me.Controls.Add(Me.chtChart)
        Me.Controls.Add(Me.wizChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChartWizard"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl4.ResumeLayout(False)
        CType(Me.grpXAxisCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpXAxisCategory.ResumeLayout(False)
        Me.grpXAxisCategory.PerformLayout()
        CType(Me.cboXAxisHILO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpYAxisMeasure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpYAxisMeasure.ResumeLayout(False)
        Me.grpYAxisMeasure.PerformLayout()
        CType(Me.cboYAxisHILO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl5.ResumeLayout(False)
        CType(Me.lvwColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbChartPlot.ResumeLayout(False)
        CType(Me.grpYAxis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpYAxis.ResumeLayout(False)
        Me.grpYAxis.PerformLayout()
        CType(Me.cboFunction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboYAxis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpGroupVariable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGroupVariable.ResumeLayout(False)
        Me.grpGroupVariable.PerformLayout()
        CType(Me.cboGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCategoryVariable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCategoryVariable.ResumeLayout(False)
        Me.grpCategoryVariable.PerformLayout()
        CType(Me.cboXAxis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        CType(Me.grpYAxis2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpYAxis2.ResumeLayout(False)
        Me.grpYAxis2.PerformLayout()
        CType(Me.cboYAxisXY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpBubble, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBubble.ResumeLayout(False)
        Me.grpBubble.PerformLayout()
        CType(Me.cboY1Axis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpXAxis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpXAxis.ResumeLayout(False)
        Me.grpXAxis.PerformLayout()
        CType(Me.cboXAxisXY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        CType(Me.grpPolarYAxis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPolarYAxis.ResumeLayout(False)
        Me.grpPolarYAxis.PerformLayout()
        CType(Me.cboPolarYAxis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpPolarGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPolarGroup.ResumeLayout(False)
        Me.grpPolarGroup.PerformLayout()
        CType(Me.cboPolarGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpPolarXAxis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPolarXAxis.ResumeLayout(False)
        Me.grpPolarXAxis.PerformLayout()
        CType(Me.cboPolarXAxis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl6.ResumeLayout(False)
        CType(Me.lvwRadius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        CType(Me.exbHilo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbHilo.ResumeLayout(False)
        Me.exbChartOptions.ResumeLayout(False)
        CType(Me.grpDataOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDataOption.ResumeLayout(False)
        CType(Me.grpDataLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDataLabel.ResumeLayout(False)
        CType(Me.grpInnerRadius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInnerRadius.ResumeLayout(False)
        Me.grpInnerRadius.PerformLayout()
        CType(Me.txtInnerRadius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpErrorOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpErrorOptions.ResumeLayout(False)
        Me.grpErrorOptions.PerformLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMeanOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMultiplier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wizChart.GridBagLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wizChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wizChart.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanel1.ResumeLayout(False)
        Me.WizardContainer1.ResumeLayout(False)
        CType(Me.wcpSourceData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wcpSourceData.ResumeLayout(False)
        CType(Me.exbChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbChart.ResumeLayout(False)
        CType(Me.wcpArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wcpArea.ResumeLayout(False)
        Me.pnlArea.ResumeLayout(False)
        Me.pnlArea.PerformLayout()
        CType(Me.cboArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wcpDataSeries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wcpDataSeries.ResumeLayout(False)
        Me.pnlDataSeries.ResumeLayout(False)
        Me.pnlDataSeries.PerformLayout()
        CType(Me.cboDataSeries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wcpHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wcpHeader.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.cboHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wcpFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wcpFooter.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlFooter.PerformLayout()
        CType(Me.cboFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wcpLegend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wcpLegend.ResumeLayout(False)
        Me.pnlLegend.ResumeLayout(False)
        Me.pnlLegend.PerformLayout()
        CType(Me.cboLegend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
