Partial Class frmExport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Dim ComboBoxCellType19 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MultiOptionCellType23 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MultiOptionCellType36 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MultiOptionCellType37 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType38 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType39 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType40 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MultiOptionCellType41 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MultiOptionCellType42 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim ComboBoxCellType12 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MultiOptionCellType43 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim ComboBoxCellType13 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MultiOptionCellType44 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType24 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType25 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType26 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType27 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MultiOptionCellType28 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType29 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType30 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType31 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType14 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MultiOptionCellType32 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType33 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType34 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType35 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim ListBoxCellType4 As FarPoint.Win.Spread.CellType.ListBoxCellType = New FarPoint.Win.Spread.CellType.ListBoxCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType15 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MultiOptionCellType45 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType46 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType47 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType48 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim ListBoxCellType5 As FarPoint.Win.Spread.CellType.ListBoxCellType = New FarPoint.Win.Spread.CellType.ListBoxCellType()
        Dim ComboBoxCellType20 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType16 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ListBoxCellType6 As FarPoint.Win.Spread.CellType.ListBoxCellType = New FarPoint.Win.Spread.CellType.ListBoxCellType()
        Dim ComboBoxCellType17 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType18 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ListBoxCellType7 As FarPoint.Win.Spread.CellType.ListBoxCellType = New FarPoint.Win.Spread.CellType.ListBoxCellType()
        Dim MultiOptionCellType49 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType50 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType51 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim MultiOptionCellType52 As FarPoint.Win.Spread.CellType.MultiOptionCellType = New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        Dim ComboBoxCellType21 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType22 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType23 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType24 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab12 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.tbpC1PDF = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsC1PDF = New FarPoint.Win.Spread.FpSpread()
        Me.fpsC1PDF_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsC1PDF_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpReportRTF = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsReportRTF = New FarPoint.Win.Spread.FpSpread()
        Me.fpsReportRTF_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsReportRTF_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpReportText = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsReportText = New FarPoint.Win.Spread.FpSpread()
        Me.fpsReportText_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsReportText_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpGridExcel = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsGridExcel = New FarPoint.Win.Spread.FpSpread()
        Me.fpsGridExcel_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsGridExcel_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpGridText = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsGridText = New FarPoint.Win.Spread.FpSpread()
        Me.fpsGridText_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsGridText_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpBlank = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tbpSheetExcel = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsSheetExcel = New FarPoint.Win.Spread.FpSpread()
        Me.fpsSheetExcel_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsSheetExcel_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpSheetPDF = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsSheetPDF = New FarPoint.Win.Spread.FpSpread()
        Me.fpsSheetPDF_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsSheetPDF_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpSheetText = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsSheetText = New FarPoint.Win.Spread.FpSpread()
        Me.fpsSheetText_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsSheetText_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpSheetHTML = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsSheetHTML = New FarPoint.Win.Spread.FpSpread()
        Me.fpsSheetHTML_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsSheetHTML_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpScriptText = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsScriptText = New FarPoint.Win.Spread.FpSpread()
        Me.fpsScriptText_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsScriptText_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.tbpScriptHTML = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.fpsScriptHTML = New FarPoint.Win.Spread.FpSpread()
        Me.fpsScriptHTML_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsScriptHTML_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.rdbObjectSelected = New System.Windows.Forms.RadioButton()
        Me.rdbObjectAll = New System.Windows.Forms.RadioButton()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tabOptions = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFileName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.tbpC1PDF.SuspendLayout()
        CType(Me.fpsC1PDF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsC1PDF_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsC1PDF_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpReportRTF.SuspendLayout()
        CType(Me.fpsReportRTF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsReportRTF_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsReportRTF_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpReportText.SuspendLayout()
        CType(Me.fpsReportText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsReportText_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsReportText_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpGridExcel.SuspendLayout()
        CType(Me.fpsGridExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsGridExcel_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsGridExcel_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpGridText.SuspendLayout()
        CType(Me.fpsGridText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsGridText_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsGridText_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSheetExcel.SuspendLayout()
        CType(Me.fpsSheetExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSheetExcel_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSheetExcel_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSheetPDF.SuspendLayout()
        CType(Me.fpsSheetPDF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSheetPDF_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSheetPDF_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSheetText.SuspendLayout()
        CType(Me.fpsSheetText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSheetText_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSheetText_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSheetHTML.SuspendLayout()
        CType(Me.fpsSheetHTML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSheetHTML_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSheetHTML_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpScriptText.SuspendLayout()
        CType(Me.fpsScriptText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsScriptText_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsScriptText_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpScriptHTML.SuspendLayout()
        CType(Me.fpsScriptHTML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsScriptHTML_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsScriptHTML_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOptions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbpC1PDF
        '
        Me.tbpC1PDF.Controls.Add(Me.fpsC1PDF)
        resources.ApplyResources(Me.tbpC1PDF, "tbpC1PDF")
        Me.tbpC1PDF.Name = "tbpC1PDF"
        '
        'fpsC1PDF
        '
        resources.ApplyResources(Me.fpsC1PDF, "fpsC1PDF")
        Me.fpsC1PDF.AutoClipboard = False
        Me.fpsC1PDF.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsC1PDF.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsC1PDF.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsC1PDF.Name = "fpsC1PDF"
        Me.fpsC1PDF.RetainSelectionBlock = False
        Me.fpsC1PDF.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsC1PDF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsC1PDF_Sheet1, Me.fpsC1PDF_Sheet2})
        Me.fpsC1PDF.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsC1PDF.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsC1PDF_Sheet1
        '
        Me.fpsC1PDF_Sheet1.Reset()
        Me.fpsC1PDF_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsC1PDF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsC1PDF_Sheet1.ColumnCount = 2
        Me.fpsC1PDF_Sheet1.RowCount = 5
        Me.fpsC1PDF_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsC1PDF_Sheet1.Cells.Get(0, 0).Value = "Number of Columns"
        Me.fpsC1PDF_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType19.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType19.Items = New String() {"1", "2", "3", "4", "5"}
        ComboBoxCellType19.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsC1PDF_Sheet1.Cells.Get(0, 1).CellType = ComboBoxCellType19
        Me.fpsC1PDF_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsC1PDF_Sheet1.Cells.Get(0, 1).Value = "1"
        Me.fpsC1PDF_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet1.Cells.Get(1, 0).Locked = True
        Me.fpsC1PDF_Sheet1.Cells.Get(1, 0).Value = "Orientation"
        Me.fpsC1PDF_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet1.Cells.Get(1, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType23.Items = New String() {"Portrait", "Landscape"}
        MultiOptionCellType23.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsC1PDF_Sheet1.Cells.Get(1, 1).CellType = MultiOptionCellType23
        Me.fpsC1PDF_Sheet1.Cells.Get(1, 1).Value = 0
        Me.fpsC1PDF_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet1.Cells.Get(2, 0).Locked = True
        Me.fpsC1PDF_Sheet1.Cells.Get(2, 0).Value = "Add Document Information"
        Me.fpsC1PDF_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.Items = New String() {"Yes", "No"}
        ComboBoxCellType7.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsC1PDF_Sheet1.Cells.Get(2, 1).CellType = ComboBoxCellType7
        Me.fpsC1PDF_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsC1PDF_Sheet1.Cells.Get(2, 1).Value = "Yes"
        Me.fpsC1PDF_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet1.Cells.Get(3, 0).Locked = True
        Me.fpsC1PDF_Sheet1.Cells.Get(3, 0).Value = "PDF Paper Size"
        Me.fpsC1PDF_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsC1PDF_Sheet1.Cells.Get(3, 1).CellType = ComboBoxCellType8
        Me.fpsC1PDF_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsC1PDF_Sheet1.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet1.Cells.Get(4, 0).Locked = True
        Me.fpsC1PDF_Sheet1.Cells.Get(4, 0).Value = "Encrypt with a Password"
        Me.fpsC1PDF_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.fpsC1PDF_Sheet1.Cells.Get(4, 1).CellType = TextCellType4
        Me.fpsC1PDF_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet1.ColumnHeader.Visible = False
        Me.fpsC1PDF_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsC1PDF_Sheet1.Columns.Get(0).Locked = False
        Me.fpsC1PDF_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsC1PDF_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsC1PDF_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsC1PDF_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsC1PDF_Sheet1.RowHeader.Visible = False
        Me.fpsC1PDF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsC1PDF_Sheet2
        '
        Me.fpsC1PDF_Sheet2.Reset()
        Me.fpsC1PDF_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsC1PDF_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsC1PDF_Sheet2.ColumnCount = 2
        Me.fpsC1PDF_Sheet2.RowCount = 5
        Me.fpsC1PDF_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsC1PDF_Sheet2.Cells.Get(0, 0).Value = "Nomdre de Colonnes"
        Me.fpsC1PDF_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.Items = New String() {"1", "2", "3", "4", "5"}
        ComboBoxCellType9.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsC1PDF_Sheet2.Cells.Get(0, 1).CellType = ComboBoxCellType9
        Me.fpsC1PDF_Sheet2.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsC1PDF_Sheet2.Cells.Get(0, 1).Value = "1"
        Me.fpsC1PDF_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet2.Cells.Get(1, 0).Locked = True
        Me.fpsC1PDF_Sheet2.Cells.Get(1, 0).Value = "Orientation"
        Me.fpsC1PDF_Sheet2.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet2.Cells.Get(1, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType36.Items = New String() {"Portrait", "Paysage"}
        MultiOptionCellType36.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsC1PDF_Sheet2.Cells.Get(1, 1).CellType = MultiOptionCellType36
        Me.fpsC1PDF_Sheet2.Cells.Get(1, 1).Value = 0
        Me.fpsC1PDF_Sheet2.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet2.Cells.Get(2, 0).Locked = True
        Me.fpsC1PDF_Sheet2.Cells.Get(2, 0).Value = "Ajouter Info de Document"
        Me.fpsC1PDF_Sheet2.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.Items = New String() {"Oui", "Non"}
        ComboBoxCellType10.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsC1PDF_Sheet2.Cells.Get(2, 1).CellType = ComboBoxCellType10
        Me.fpsC1PDF_Sheet2.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsC1PDF_Sheet2.Cells.Get(2, 1).Value = "Yes"
        Me.fpsC1PDF_Sheet2.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet2.Cells.Get(3, 0).Locked = True
        Me.fpsC1PDF_Sheet2.Cells.Get(3, 0).Value = "Taille de Papier PDF"
        Me.fpsC1PDF_Sheet2.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsC1PDF_Sheet2.Cells.Get(3, 1).CellType = ComboBoxCellType11
        Me.fpsC1PDF_Sheet2.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsC1PDF_Sheet2.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet2.Cells.Get(4, 0).Locked = True
        Me.fpsC1PDF_Sheet2.Cells.Get(4, 0).Value = "Chiffrer avec mot de passe"
        Me.fpsC1PDF_Sheet2.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType35.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.fpsC1PDF_Sheet2.Cells.Get(4, 1).CellType = TextCellType35
        Me.fpsC1PDF_Sheet2.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsC1PDF_Sheet2.ColumnHeader.Visible = False
        Me.fpsC1PDF_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsC1PDF_Sheet2.Columns.Get(0).Locked = False
        Me.fpsC1PDF_Sheet2.Columns.Get(0).Width = 136.0!
        Me.fpsC1PDF_Sheet2.Columns.Get(1).Width = 186.0!
        Me.fpsC1PDF_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsC1PDF_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsC1PDF_Sheet2.RowHeader.Visible = False
        Me.fpsC1PDF_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpReportRTF
        '
        Me.tbpReportRTF.Controls.Add(Me.fpsReportRTF)
        resources.ApplyResources(Me.tbpReportRTF, "tbpReportRTF")
        Me.tbpReportRTF.Name = "tbpReportRTF"
        '
        'fpsReportRTF
        '
        resources.ApplyResources(Me.fpsReportRTF, "fpsReportRTF")
        Me.fpsReportRTF.AutoClipboard = False
        Me.fpsReportRTF.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsReportRTF.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsReportRTF.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsReportRTF.Name = "fpsReportRTF"
        Me.fpsReportRTF.RetainSelectionBlock = False
        Me.fpsReportRTF.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsReportRTF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsReportRTF_Sheet1, Me.fpsReportRTF_Sheet2})
        Me.fpsReportRTF.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsReportRTF.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsReportRTF_Sheet1
        '
        Me.fpsReportRTF_Sheet1.Reset()
        Me.fpsReportRTF_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsReportRTF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsReportRTF_Sheet1.ColumnCount = 2
        Me.fpsReportRTF_Sheet1.RowCount = 1
        Me.fpsReportRTF_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsReportRTF_Sheet1.Cells.Get(0, 0).Value = "Include OLE Objects"
        Me.fpsReportRTF_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsReportRTF_Sheet1.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType37.Items = New String() {"Yes", "No"}
        MultiOptionCellType37.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsReportRTF_Sheet1.Cells.Get(0, 1).CellType = MultiOptionCellType37
        Me.fpsReportRTF_Sheet1.Cells.Get(0, 1).Value = 0
        Me.fpsReportRTF_Sheet1.ColumnHeader.Visible = False
        Me.fpsReportRTF_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsReportRTF_Sheet1.Columns.Get(0).Locked = False
        Me.fpsReportRTF_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsReportRTF_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsReportRTF_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsReportRTF_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsReportRTF_Sheet1.RowHeader.Visible = False
        Me.fpsReportRTF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsReportRTF_Sheet2
        '
        Me.fpsReportRTF_Sheet2.Reset()
        Me.fpsReportRTF_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsReportRTF_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsReportRTF_Sheet2.ColumnCount = 2
        Me.fpsReportRTF_Sheet2.RowCount = 1
        Me.fpsReportRTF_Sheet2.ActiveColumnIndex = 1
        Me.fpsReportRTF_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsReportRTF_Sheet2.Cells.Get(0, 0).Value = "Inclure les Objets OLE"
        Me.fpsReportRTF_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsReportRTF_Sheet2.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType38.Items = New String() {"Oui", "Non"}
        MultiOptionCellType38.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsReportRTF_Sheet2.Cells.Get(0, 1).CellType = MultiOptionCellType38
        Me.fpsReportRTF_Sheet2.Cells.Get(0, 1).Value = 0
        Me.fpsReportRTF_Sheet2.ColumnHeader.Visible = False
        Me.fpsReportRTF_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsReportRTF_Sheet2.Columns.Get(0).Locked = False
        Me.fpsReportRTF_Sheet2.Columns.Get(0).Width = 136.0!
        Me.fpsReportRTF_Sheet2.Columns.Get(1).Width = 186.0!
        Me.fpsReportRTF_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsReportRTF_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsReportRTF_Sheet2.RowHeader.Visible = False
        Me.fpsReportRTF_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpReportText
        '
        Me.tbpReportText.Controls.Add(Me.fpsReportText)
        resources.ApplyResources(Me.tbpReportText, "tbpReportText")
        Me.tbpReportText.Name = "tbpReportText"
        '
        'fpsReportText
        '
        resources.ApplyResources(Me.fpsReportText, "fpsReportText")
        Me.fpsReportText.AutoClipboard = False
        Me.fpsReportText.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsReportText.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsReportText.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsReportText.Name = "fpsReportText"
        Me.fpsReportText.RetainSelectionBlock = False
        Me.fpsReportText.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsReportText.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsReportText_Sheet1, Me.fpsReportText_Sheet2})
        Me.fpsReportText.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsReportText.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsReportText_Sheet1
        '
        Me.fpsReportText_Sheet1.Reset()
        Me.fpsReportText_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsReportText_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsReportText_Sheet1.ColumnCount = 2
        Me.fpsReportText_Sheet1.RowCount = 1
        Me.fpsReportText_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsReportText_Sheet1.Cells.Get(0, 0).Value = "Include OLE Objects"
        Me.fpsReportText_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsReportText_Sheet1.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType39.Items = New String() {"Yes", "No"}
        MultiOptionCellType39.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsReportText_Sheet1.Cells.Get(0, 1).CellType = MultiOptionCellType39
        Me.fpsReportText_Sheet1.Cells.Get(0, 1).Value = 1
        Me.fpsReportText_Sheet1.ColumnHeader.Visible = False
        Me.fpsReportText_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsReportText_Sheet1.Columns.Get(0).Locked = False
        Me.fpsReportText_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsReportText_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsReportText_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsReportText_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsReportText_Sheet1.RowHeader.Visible = False
        Me.fpsReportText_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsReportText_Sheet2
        '
        Me.fpsReportText_Sheet2.Reset()
        Me.fpsReportText_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsReportText_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsReportText_Sheet2.ColumnCount = 2
        Me.fpsReportText_Sheet2.RowCount = 1
        Me.fpsReportText_Sheet2.ActiveColumnIndex = 1
        Me.fpsReportText_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsReportText_Sheet2.Cells.Get(0, 0).Value = "Inclure les Objets OLE"
        Me.fpsReportText_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsReportText_Sheet2.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType40.Items = New String() {"Oui", "Non"}
        MultiOptionCellType40.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsReportText_Sheet2.Cells.Get(0, 1).CellType = MultiOptionCellType40
        Me.fpsReportText_Sheet2.Cells.Get(0, 1).Value = 1
        Me.fpsReportText_Sheet2.ColumnHeader.Visible = False
        Me.fpsReportText_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsReportText_Sheet2.Columns.Get(0).Locked = False
        Me.fpsReportText_Sheet2.Columns.Get(0).Width = 136.0!
        Me.fpsReportText_Sheet2.Columns.Get(1).Width = 186.0!
        Me.fpsReportText_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsReportText_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsReportText_Sheet2.RowHeader.Visible = False
        Me.fpsReportText_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpGridExcel
        '
        Me.tbpGridExcel.Controls.Add(Me.fpsGridExcel)
        resources.ApplyResources(Me.tbpGridExcel, "tbpGridExcel")
        Me.tbpGridExcel.Name = "tbpGridExcel"
        '
        'fpsGridExcel
        '
        resources.ApplyResources(Me.fpsGridExcel, "fpsGridExcel")
        Me.fpsGridExcel.AutoClipboard = False
        Me.fpsGridExcel.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsGridExcel.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsGridExcel.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsGridExcel.Name = "fpsGridExcel"
        Me.fpsGridExcel.RetainSelectionBlock = False
        Me.fpsGridExcel.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsGridExcel.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsGridExcel_Sheet1, Me.fpsGridExcel_Sheet2})
        Me.fpsGridExcel.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsGridExcel.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsGridExcel_Sheet1
        '
        Me.fpsGridExcel_Sheet1.Reset()
        Me.fpsGridExcel_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsGridExcel_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsGridExcel_Sheet1.ColumnCount = 2
        Me.fpsGridExcel_Sheet1.RowCount = 2
        Me.fpsGridExcel_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsGridExcel_Sheet1.Cells.Get(0, 0).Value = "Sheet Name"
        Me.fpsGridExcel_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridExcel_Sheet1.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.fpsGridExcel_Sheet1.Cells.Get(0, 1).CellType = TextCellType36
        Me.fpsGridExcel_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridExcel_Sheet1.Cells.Get(1, 0).Locked = True
        Me.fpsGridExcel_Sheet1.Cells.Get(1, 0).Value = "Include Headers"
        Me.fpsGridExcel_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType41.Items = New String() {"Yes", "No"}
        MultiOptionCellType41.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsGridExcel_Sheet1.Cells.Get(1, 1).CellType = MultiOptionCellType41
        Me.fpsGridExcel_Sheet1.Cells.Get(1, 1).Value = 1
        Me.fpsGridExcel_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridExcel_Sheet1.ColumnHeader.Visible = False
        Me.fpsGridExcel_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsGridExcel_Sheet1.Columns.Get(0).Locked = False
        Me.fpsGridExcel_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsGridExcel_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsGridExcel_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsGridExcel_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsGridExcel_Sheet1.RowHeader.Visible = False
        Me.fpsGridExcel_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsGridExcel_Sheet2
        '
        Me.fpsGridExcel_Sheet2.Reset()
        Me.fpsGridExcel_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsGridExcel_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsGridExcel_Sheet2.ColumnCount = 2
        Me.fpsGridExcel_Sheet2.RowCount = 2
        Me.fpsGridExcel_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsGridExcel_Sheet2.Cells.Get(0, 0).Value = "Nom de la Feuille"
        Me.fpsGridExcel_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridExcel_Sheet2.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.fpsGridExcel_Sheet2.Cells.Get(0, 1).CellType = TextCellType37
        Me.fpsGridExcel_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridExcel_Sheet2.Cells.Get(1, 0).Locked = True
        Me.fpsGridExcel_Sheet2.Cells.Get(1, 0).Value = "Inclure des En-têtes"
        Me.fpsGridExcel_Sheet2.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType42.Items = New String() {"Oui", "Non"}
        MultiOptionCellType42.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsGridExcel_Sheet2.Cells.Get(1, 1).CellType = MultiOptionCellType42
        Me.fpsGridExcel_Sheet2.Cells.Get(1, 1).Value = 1
        Me.fpsGridExcel_Sheet2.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridExcel_Sheet2.ColumnHeader.Visible = False
        Me.fpsGridExcel_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsGridExcel_Sheet2.Columns.Get(0).Locked = False
        Me.fpsGridExcel_Sheet2.Columns.Get(0).Width = 136.0!
        Me.fpsGridExcel_Sheet2.Columns.Get(1).Width = 186.0!
        Me.fpsGridExcel_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsGridExcel_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsGridExcel_Sheet2.RowHeader.Visible = False
        Me.fpsGridExcel_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpGridText
        '
        Me.tbpGridText.Controls.Add(Me.fpsGridText)
        resources.ApplyResources(Me.tbpGridText, "tbpGridText")
        Me.tbpGridText.Name = "tbpGridText"
        '
        'fpsGridText
        '
        resources.ApplyResources(Me.fpsGridText, "fpsGridText")
        Me.fpsGridText.AutoClipboard = False
        Me.fpsGridText.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsGridText.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsGridText.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsGridText.Name = "fpsGridText"
        Me.fpsGridText.RetainSelectionBlock = False
        Me.fpsGridText.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsGridText.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsGridText_Sheet1, Me.fpsGridText_Sheet2})
        Me.fpsGridText.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsGridText.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsGridText_Sheet1
        '
        Me.fpsGridText_Sheet1.Reset()
        Me.fpsGridText_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsGridText_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsGridText_Sheet1.ColumnCount = 2
        Me.fpsGridText_Sheet1.RowCount = 3
        Me.fpsGridText_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsGridText_Sheet1.Cells.Get(0, 0).Value = "Column Delimiter"
        Me.fpsGridText_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType12.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType12.Items = New String() {"Tabulation", "Comma", "Semicolon", "Space", "Custom"}
        ComboBoxCellType12.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsGridText_Sheet1.Cells.Get(0, 1).CellType = ComboBoxCellType12
        Me.fpsGridText_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsGridText_Sheet1.Cells.Get(0, 1).Value = "Tabulation"
        Me.fpsGridText_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet1.Cells.Get(1, 0).Locked = True
        Me.fpsGridText_Sheet1.Cells.Get(1, 0).Value = "Custom Separator"
        Me.fpsGridText_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsGridText_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet1.Cells.Get(2, 0).Locked = True
        Me.fpsGridText_Sheet1.Cells.Get(2, 0).Value = "Include Headers"
        Me.fpsGridText_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet1.Cells.Get(2, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType43.Items = New String() {"Yes", "No"}
        MultiOptionCellType43.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsGridText_Sheet1.Cells.Get(2, 1).CellType = MultiOptionCellType43
        Me.fpsGridText_Sheet1.Cells.Get(2, 1).Value = 1
        Me.fpsGridText_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet1.ColumnHeader.Visible = False
        Me.fpsGridText_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsGridText_Sheet1.Columns.Get(0).Locked = False
        Me.fpsGridText_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsGridText_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsGridText_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsGridText_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsGridText_Sheet1.RowHeader.Visible = False
        Me.fpsGridText_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsGridText_Sheet2
        '
        Me.fpsGridText_Sheet2.Reset()
        Me.fpsGridText_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsGridText_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsGridText_Sheet2.ColumnCount = 2
        Me.fpsGridText_Sheet2.RowCount = 3
        Me.fpsGridText_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsGridText_Sheet2.Cells.Get(0, 0).Value = "Délimiteur de Colonne"
        Me.fpsGridText_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType13.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType13.Items = New String() {"Tabulation", "Virgule", "Point-virgule", "Espace", "Personnalisé"}
        ComboBoxCellType13.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsGridText_Sheet2.Cells.Get(0, 1).CellType = ComboBoxCellType13
        Me.fpsGridText_Sheet2.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsGridText_Sheet2.Cells.Get(0, 1).Value = "Tabulation"
        Me.fpsGridText_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet2.Cells.Get(1, 0).Locked = True
        Me.fpsGridText_Sheet2.Cells.Get(1, 0).Value = "Séparateur Personnalisé"
        Me.fpsGridText_Sheet2.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet2.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsGridText_Sheet2.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet2.Cells.Get(2, 0).Locked = True
        Me.fpsGridText_Sheet2.Cells.Get(2, 0).Value = "Inclure des En-têtes"
        Me.fpsGridText_Sheet2.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet2.Cells.Get(2, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType44.Items = New String() {"Oui", "Non"}
        MultiOptionCellType44.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsGridText_Sheet2.Cells.Get(2, 1).CellType = MultiOptionCellType44
        Me.fpsGridText_Sheet2.Cells.Get(2, 1).Value = 1
        Me.fpsGridText_Sheet2.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsGridText_Sheet2.ColumnHeader.Visible = False
        Me.fpsGridText_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsGridText_Sheet2.Columns.Get(0).Locked = False
        Me.fpsGridText_Sheet2.Columns.Get(0).Width = 136.0!
        Me.fpsGridText_Sheet2.Columns.Get(1).Width = 186.0!
        Me.fpsGridText_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsGridText_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsGridText_Sheet2.RowHeader.Visible = False
        Me.fpsGridText_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpBlank
        '
        resources.ApplyResources(Me.tbpBlank, "tbpBlank")
        Me.tbpBlank.Name = "tbpBlank"
        '
        'tbpSheetExcel
        '
        Me.tbpSheetExcel.Controls.Add(Me.fpsSheetExcel)
        resources.ApplyResources(Me.tbpSheetExcel, "tbpSheetExcel")
        Me.tbpSheetExcel.Name = "tbpSheetExcel"
        '
        'fpsSheetExcel
        '
        resources.ApplyResources(Me.fpsSheetExcel, "fpsSheetExcel")
        Me.fpsSheetExcel.AutoClipboard = False
        Me.fpsSheetExcel.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsSheetExcel.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsSheetExcel.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsSheetExcel.Name = "fpsSheetExcel"
        Me.fpsSheetExcel.RetainSelectionBlock = False
        Me.fpsSheetExcel.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsSheetExcel.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsSheetExcel_Sheet1, Me.fpsSheetExcel_Sheet2})
        Me.fpsSheetExcel.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsSheetExcel.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsSheetExcel_Sheet1
        '
        Me.fpsSheetExcel_Sheet1.Reset()
        Me.fpsSheetExcel_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSheetExcel_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSheetExcel_Sheet1.ColumnCount = 2
        Me.fpsSheetExcel_Sheet1.RowCount = 5
        Me.fpsSheetExcel_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsSheetExcel_Sheet1.Cells.Get(0, 0).Value = "Include Formulas"
        Me.fpsSheetExcel_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetExcel_Sheet1.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType24.Items = New String() {"No", "Yes"}
        MultiOptionCellType24.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetExcel_Sheet1.Cells.Get(0, 1).CellType = MultiOptionCellType24
        Me.fpsSheetExcel_Sheet1.Cells.Get(0, 1).Value = 1
        Me.fpsSheetExcel_Sheet1.Cells.Get(1, 0).Value = "Include Column Headers"
        Me.fpsSheetExcel_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType25.Items = New String() {"Yes", "No"}
        MultiOptionCellType25.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetExcel_Sheet1.Cells.Get(1, 1).CellType = MultiOptionCellType25
        Me.fpsSheetExcel_Sheet1.Cells.Get(1, 1).Value = 0
        Me.fpsSheetExcel_Sheet1.Cells.Get(2, 0).Value = "Include Row Headers"
        Me.fpsSheetExcel_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType26.Items = New String() {"No", "Yes"}
        MultiOptionCellType26.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetExcel_Sheet1.Cells.Get(2, 1).CellType = MultiOptionCellType26
        Me.fpsSheetExcel_Sheet1.Cells.Get(2, 1).Value = 0
        Me.fpsSheetExcel_Sheet1.Cells.Get(3, 0).Value = "Saves Only Data"
        Me.fpsSheetExcel_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType27.Items = New String() {"Yes", "No"}
        MultiOptionCellType27.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetExcel_Sheet1.Cells.Get(3, 1).CellType = MultiOptionCellType27
        Me.fpsSheetExcel_Sheet1.Cells.Get(3, 1).Value = 1
        Me.fpsSheetExcel_Sheet1.Cells.Get(4, 0).Value = "Password"
        Me.fpsSheetExcel_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType38.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.fpsSheetExcel_Sheet1.Cells.Get(4, 1).CellType = TextCellType38
        Me.fpsSheetExcel_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetExcel_Sheet1.ColumnHeader.Visible = False
        Me.fpsSheetExcel_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsSheetExcel_Sheet1.Columns.Get(0).Locked = False
        Me.fpsSheetExcel_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsSheetExcel_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsSheetExcel_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsSheetExcel_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsSheetExcel_Sheet1.RowHeader.Visible = False
        Me.fpsSheetExcel_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsSheetExcel_Sheet2
        '
        Me.fpsSheetExcel_Sheet2.Reset()
        Me.fpsSheetExcel_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSheetExcel_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSheetExcel_Sheet2.ColumnCount = 2
        Me.fpsSheetExcel_Sheet2.RowCount = 5
        Me.fpsSheetExcel_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsSheetExcel_Sheet2.Cells.Get(0, 0).Value = "Inclure des Formules"
        Me.fpsSheetExcel_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetExcel_Sheet2.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        MultiOptionCellType28.Items = New String() {"Non", "Oui"}
        MultiOptionCellType28.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetExcel_Sheet2.Cells.Get(0, 1).CellType = MultiOptionCellType28
        Me.fpsSheetExcel_Sheet2.Cells.Get(0, 1).Value = 1
        Me.fpsSheetExcel_Sheet2.Cells.Get(1, 0).Value = "Inclure des En-têtes de Colonne"
        Me.fpsSheetExcel_Sheet2.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType29.Items = New String() {"Oui", "Non"}
        MultiOptionCellType29.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetExcel_Sheet2.Cells.Get(1, 1).CellType = MultiOptionCellType29
        Me.fpsSheetExcel_Sheet2.Cells.Get(1, 1).Value = 0
        Me.fpsSheetExcel_Sheet2.Cells.Get(2, 0).Value = "Inclure des En-têtes de Ligne"
        Me.fpsSheetExcel_Sheet2.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType30.Items = New String() {"Non", "Oui"}
        MultiOptionCellType30.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetExcel_Sheet2.Cells.Get(2, 1).CellType = MultiOptionCellType30
        Me.fpsSheetExcel_Sheet2.Cells.Get(2, 1).Value = 0
        Me.fpsSheetExcel_Sheet2.Cells.Get(3, 0).Value = "Enregistrer Données Seules"
        Me.fpsSheetExcel_Sheet2.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType31.Items = New String() {"Oui", "Non"}
        MultiOptionCellType31.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetExcel_Sheet2.Cells.Get(3, 1).CellType = MultiOptionCellType31
        Me.fpsSheetExcel_Sheet2.Cells.Get(3, 1).Value = 1
        Me.fpsSheetExcel_Sheet2.Cells.Get(4, 0).Value = "Mot de passe"
        Me.fpsSheetExcel_Sheet2.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType39.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.fpsSheetExcel_Sheet2.Cells.Get(4, 1).CellType = TextCellType39
        Me.fpsSheetExcel_Sheet2.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetExcel_Sheet2.ColumnHeader.Visible = False
        Me.fpsSheetExcel_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsSheetExcel_Sheet2.Columns.Get(0).Locked = False
        Me.fpsSheetExcel_Sheet2.Columns.Get(0).Width = 164.0!
        Me.fpsSheetExcel_Sheet2.Columns.Get(1).Width = 162.0!
        Me.fpsSheetExcel_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsSheetExcel_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsSheetExcel_Sheet2.RowHeader.Visible = False
        Me.fpsSheetExcel_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpSheetPDF
        '
        Me.tbpSheetPDF.Controls.Add(Me.fpsSheetPDF)
        resources.ApplyResources(Me.tbpSheetPDF, "tbpSheetPDF")
        Me.tbpSheetPDF.Name = "tbpSheetPDF"
        '
        'fpsSheetPDF
        '
        resources.ApplyResources(Me.fpsSheetPDF, "fpsSheetPDF")
        Me.fpsSheetPDF.AutoClipboard = False
        Me.fpsSheetPDF.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsSheetPDF.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsSheetPDF.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsSheetPDF.Name = "fpsSheetPDF"
        Me.fpsSheetPDF.RetainSelectionBlock = False
        Me.fpsSheetPDF.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsSheetPDF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsSheetPDF_Sheet1, Me.fpsSheetPDF_Sheet2})
        Me.fpsSheetPDF.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsSheetPDF.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsSheetPDF_Sheet1
        '
        Me.fpsSheetPDF_Sheet1.Reset()
        Me.fpsSheetPDF_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSheetPDF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSheetPDF_Sheet1.ColumnCount = 2
        Me.fpsSheetPDF_Sheet1.RowCount = 8
        Me.fpsSheetPDF_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsSheetPDF_Sheet1.Cells.Get(0, 0).Value = "Header"
        Me.fpsSheetPDF_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet1.Cells.Get(0, 1).CellType = TextCellType40
        Me.fpsSheetPDF_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetPDF_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet1.Cells.Get(1, 0).Value = "Footer"
        Me.fpsSheetPDF_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet1.Cells.Get(1, 1).CellType = TextCellType41
        Me.fpsSheetPDF_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetPDF_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet1.Cells.Get(2, 0).Locked = True
        Me.fpsSheetPDF_Sheet1.Cells.Get(2, 0).Value = "Orientation"
        Me.fpsSheetPDF_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet1.Cells.Get(2, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        ComboBoxCellType14.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType14.Items = New String() {"Auto", "Portrait", "Landscape"}
        ComboBoxCellType14.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsSheetPDF_Sheet1.Cells.Get(2, 1).CellType = ComboBoxCellType14
        Me.fpsSheetPDF_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetPDF_Sheet1.Cells.Get(2, 1).Value = "Auto"
        Me.fpsSheetPDF_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet1.Cells.Get(3, 0).Locked = True
        Me.fpsSheetPDF_Sheet1.Cells.Get(3, 0).Value = "Column Headers"
        Me.fpsSheetPDF_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType32.Items = New String() {"Show", "Hide", "Inherit"}
        MultiOptionCellType32.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetPDF_Sheet1.Cells.Get(3, 1).CellType = MultiOptionCellType32
        Me.fpsSheetPDF_Sheet1.Cells.Get(3, 1).Value = 2
        Me.fpsSheetPDF_Sheet1.Cells.Get(4, 0).Locked = True
        Me.fpsSheetPDF_Sheet1.Cells.Get(4, 0).Value = "Row Headers"
        Me.fpsSheetPDF_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType33.Items = New String() {"Show", "Hide", "Inherit"}
        MultiOptionCellType33.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetPDF_Sheet1.Cells.Get(4, 1).CellType = MultiOptionCellType33
        Me.fpsSheetPDF_Sheet1.Cells.Get(4, 1).Value = 2
        Me.fpsSheetPDF_Sheet1.Cells.Get(5, 0).Value = "Title"
        Me.fpsSheetPDF_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType34.Items = New String() {"Show", "Hide", "Inherit"}
        MultiOptionCellType34.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetPDF_Sheet1.Cells.Get(5, 1).CellType = MultiOptionCellType34
        Me.fpsSheetPDF_Sheet1.Cells.Get(5, 1).Value = 2
        Me.fpsSheetPDF_Sheet1.Cells.Get(6, 0).Value = "Sub Title"
        Me.fpsSheetPDF_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType35.Items = New String() {"Show", "Hide", "Inherit"}
        MultiOptionCellType35.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetPDF_Sheet1.Cells.Get(6, 1).CellType = MultiOptionCellType35
        Me.fpsSheetPDF_Sheet1.Cells.Get(6, 1).Value = 2
        Me.fpsSheetPDF_Sheet1.Cells.Get(7, 0).Value = "Settings"
        Me.fpsSheetPDF_Sheet1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ListBoxCellType4.Items = New String() {"Show Grid", "Show Border", "Limit to Data", "Show Color", "Show Shadows"}
        ListBoxCellType4.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.fpsSheetPDF_Sheet1.Cells.Get(7, 1).CellType = ListBoxCellType4
        Me.fpsSheetPDF_Sheet1.Cells.Get(7, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetPDF_Sheet1.Cells.Get(7, 1).Value = New Object(-1) {}
        Me.fpsSheetPDF_Sheet1.ColumnHeader.Visible = False
        Me.fpsSheetPDF_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsSheetPDF_Sheet1.Columns.Get(0).Locked = False
        Me.fpsSheetPDF_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsSheetPDF_Sheet1.Columns.Get(1).Width = 168.0!
        Me.fpsSheetPDF_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsSheetPDF_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsSheetPDF_Sheet1.RowHeader.Visible = False
        Me.fpsSheetPDF_Sheet1.Rows.Get(7).Height = 68.0!
        Me.fpsSheetPDF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsSheetPDF_Sheet2
        '
        Me.fpsSheetPDF_Sheet2.Reset()
        Me.fpsSheetPDF_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSheetPDF_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSheetPDF_Sheet2.ColumnCount = 2
        Me.fpsSheetPDF_Sheet2.RowCount = 8
        Me.fpsSheetPDF_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsSheetPDF_Sheet2.Cells.Get(0, 0).Value = "En-tête"
        Me.fpsSheetPDF_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet2.Cells.Get(0, 1).CellType = TextCellType5
        Me.fpsSheetPDF_Sheet2.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetPDF_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet2.Cells.Get(1, 0).Value = "Bas de page"
        Me.fpsSheetPDF_Sheet2.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet2.Cells.Get(1, 1).CellType = TextCellType6
        Me.fpsSheetPDF_Sheet2.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetPDF_Sheet2.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet2.Cells.Get(2, 0).Locked = True
        Me.fpsSheetPDF_Sheet2.Cells.Get(2, 0).Value = "Orientation"
        Me.fpsSheetPDF_Sheet2.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet2.Cells.Get(2, 0).VisualStyles = FarPoint.Win.VisualStyles.Auto
        ComboBoxCellType15.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType15.Items = New String() {"Auto", "Portrait", "Paysage"}
        ComboBoxCellType15.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsSheetPDF_Sheet2.Cells.Get(2, 1).CellType = ComboBoxCellType15
        Me.fpsSheetPDF_Sheet2.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetPDF_Sheet2.Cells.Get(2, 1).Value = "Auto"
        Me.fpsSheetPDF_Sheet2.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetPDF_Sheet2.Cells.Get(3, 0).Locked = True
        Me.fpsSheetPDF_Sheet2.Cells.Get(3, 0).Value = "En-tête Colonne"
        Me.fpsSheetPDF_Sheet2.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType45.Items = New String() {"Afficher", "Masquer", "Hériter"}
        MultiOptionCellType45.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetPDF_Sheet2.Cells.Get(3, 1).CellType = MultiOptionCellType45
        Me.fpsSheetPDF_Sheet2.Cells.Get(3, 1).Value = 2
        Me.fpsSheetPDF_Sheet2.Cells.Get(4, 0).Locked = True
        Me.fpsSheetPDF_Sheet2.Cells.Get(4, 0).Value = "En-tête Ligne"
        Me.fpsSheetPDF_Sheet2.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType46.Items = New String() {"Afficher", "Masquer", "Hériter"}
        MultiOptionCellType46.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetPDF_Sheet2.Cells.Get(4, 1).CellType = MultiOptionCellType46
        Me.fpsSheetPDF_Sheet2.Cells.Get(4, 1).Value = 2
        Me.fpsSheetPDF_Sheet2.Cells.Get(5, 0).Value = "Titre"
        Me.fpsSheetPDF_Sheet2.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType47.Items = New String() {"Afficher", "Masquer", "Hériter"}
        MultiOptionCellType47.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetPDF_Sheet2.Cells.Get(5, 1).CellType = MultiOptionCellType47
        Me.fpsSheetPDF_Sheet2.Cells.Get(5, 1).Value = 2
        Me.fpsSheetPDF_Sheet2.Cells.Get(6, 0).Value = "Sous Titre"
        Me.fpsSheetPDF_Sheet2.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType48.Items = New String() {"Afficher", "Masquer", "Hériter"}
        MultiOptionCellType48.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetPDF_Sheet2.Cells.Get(6, 1).CellType = MultiOptionCellType48
        Me.fpsSheetPDF_Sheet2.Cells.Get(6, 1).Value = 2
        Me.fpsSheetPDF_Sheet2.Cells.Get(7, 0).Value = "Paramètres"
        Me.fpsSheetPDF_Sheet2.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ListBoxCellType5.Items = New String() {"Afficher la Grille", "Afficher Bordure", "Limité aux Données", "Afficher les Couleurs", "Afficher les Ombres"}
        ListBoxCellType5.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.fpsSheetPDF_Sheet2.Cells.Get(7, 1).CellType = ListBoxCellType5
        Me.fpsSheetPDF_Sheet2.Cells.Get(7, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetPDF_Sheet2.Cells.Get(7, 1).Value = New Object(-1) {}
        Me.fpsSheetPDF_Sheet2.ColumnHeader.Visible = False
        Me.fpsSheetPDF_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsSheetPDF_Sheet2.Columns.Get(0).Locked = False
        Me.fpsSheetPDF_Sheet2.Columns.Get(0).Width = 109.0!
        Me.fpsSheetPDF_Sheet2.Columns.Get(1).Width = 195.0!
        Me.fpsSheetPDF_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsSheetPDF_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsSheetPDF_Sheet2.RowHeader.Visible = False
        Me.fpsSheetPDF_Sheet2.Rows.Get(7).Height = 68.0!
        Me.fpsSheetPDF_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpSheetText
        '
        Me.tbpSheetText.Controls.Add(Me.fpsSheetText)
        resources.ApplyResources(Me.tbpSheetText, "tbpSheetText")
        Me.tbpSheetText.Name = "tbpSheetText"
        '
        'fpsSheetText
        '
        resources.ApplyResources(Me.fpsSheetText, "fpsSheetText")
        Me.fpsSheetText.AutoClipboard = False
        Me.fpsSheetText.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsSheetText.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsSheetText.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsSheetText.Name = "fpsSheetText"
        Me.fpsSheetText.RetainSelectionBlock = False
        Me.fpsSheetText.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsSheetText.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsSheetText_Sheet1, Me.fpsSheetText_Sheet2})
        Me.fpsSheetText.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsSheetText.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsSheetText_Sheet1
        '
        Me.fpsSheetText_Sheet1.Reset()
        Me.fpsSheetText_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSheetText_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSheetText_Sheet1.ColumnCount = 2
        Me.fpsSheetText_Sheet1.RowCount = 4
        Me.fpsSheetText_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsSheetText_Sheet1.Cells.Get(0, 0).Value = "Include Headers"
        Me.fpsSheetText_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType20.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType20.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType20.Items = New String() {"None", "ColumnHeadersCustomOnly", "RowHeadersCustomOnly", "BothCustomOnly"}
        ComboBoxCellType20.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsSheetText_Sheet1.Cells.Get(0, 1).CellType = ComboBoxCellType20
        Me.fpsSheetText_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetText_Sheet1.Cells.Get(0, 1).Value = 1
        Me.fpsSheetText_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetText_Sheet1.Cells.Get(1, 0).Locked = True
        Me.fpsSheetText_Sheet1.Cells.Get(1, 0).Value = "Column Delimiter"
        Me.fpsSheetText_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType16.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType16.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType16.Items = New String() {"Tabulation", "Comma", "Semicolon", "Space", "Custom"}
        ComboBoxCellType16.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsSheetText_Sheet1.Cells.Get(1, 1).CellType = ComboBoxCellType16
        Me.fpsSheetText_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetText_Sheet1.Cells.Get(1, 1).Value = 0
        Me.fpsSheetText_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetText_Sheet1.Cells.Get(2, 0).Locked = True
        Me.fpsSheetText_Sheet1.Cells.Get(2, 0).Value = "Custom Column Delimiter"
        Me.fpsSheetText_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetText_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetText_Sheet1.Cells.Get(3, 0).Value = "Text File Flags"
        Me.fpsSheetText_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ListBoxCellType6.Items = New String() {"FilterRows", "ForceCellDelimiter", "IncludeFooter", "None", "SaveFormulas", "Unformatted"}
        ListBoxCellType6.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.fpsSheetText_Sheet1.Cells.Get(3, 1).CellType = ListBoxCellType6
        Me.fpsSheetText_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetText_Sheet1.Cells.Get(3, 1).Value = New Object() {3}
        Me.fpsSheetText_Sheet1.ColumnHeader.Visible = False
        Me.fpsSheetText_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsSheetText_Sheet1.Columns.Get(0).Locked = False
        Me.fpsSheetText_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsSheetText_Sheet1.Columns.Get(1).Width = 168.0!
        Me.fpsSheetText_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsSheetText_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsSheetText_Sheet1.RowHeader.Visible = False
        Me.fpsSheetText_Sheet1.Rows.Get(3).Height = 81.0!
        Me.fpsSheetText_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsSheetText_Sheet2
        '
        Me.fpsSheetText_Sheet2.Reset()
        Me.fpsSheetText_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSheetText_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSheetText_Sheet2.ColumnCount = 2
        Me.fpsSheetText_Sheet2.RowCount = 4
        Me.fpsSheetText_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsSheetText_Sheet2.Cells.Get(0, 0).Value = "Inclure des En-têtes"
        Me.fpsSheetText_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType17.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType17.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType17.Items = New String() {"Aucun", "En-têtes de Colonnes", "En-têtes de Lignes", "Les Deux"}
        ComboBoxCellType17.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsSheetText_Sheet2.Cells.Get(0, 1).CellType = ComboBoxCellType17
        Me.fpsSheetText_Sheet2.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetText_Sheet2.Cells.Get(0, 1).Value = 1
        Me.fpsSheetText_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetText_Sheet2.Cells.Get(1, 0).Locked = True
        Me.fpsSheetText_Sheet2.Cells.Get(1, 0).Value = "Délimiteur de Colonne"
        Me.fpsSheetText_Sheet2.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType18.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType18.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType18.Items = New String() {"Tabulation", "Virgule", "Point-virgule", "Espace", "Personnalisé"}
        ComboBoxCellType18.ListAlignment = FarPoint.Win.ListAlignment.Right
        Me.fpsSheetText_Sheet2.Cells.Get(1, 1).CellType = ComboBoxCellType18
        Me.fpsSheetText_Sheet2.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetText_Sheet2.Cells.Get(1, 1).Value = 0
        Me.fpsSheetText_Sheet2.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetText_Sheet2.Cells.Get(2, 0).Locked = True
        Me.fpsSheetText_Sheet2.Cells.Get(2, 0).Value = "Délimiteur Personnalisé"
        Me.fpsSheetText_Sheet2.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsSheetText_Sheet2.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetText_Sheet2.Cells.Get(3, 0).Value = "Indicateurs de fichier texte"
        Me.fpsSheetText_Sheet2.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ListBoxCellType7.Items = New String() {"Filtrer les Lignes", "Forcer Séparateur de Cellule", "Inclure Pieds de Page", "Aucun", "Enregistrer des Formules", "Non Formaté"}
        ListBoxCellType7.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.fpsSheetText_Sheet2.Cells.Get(3, 1).CellType = ListBoxCellType7
        Me.fpsSheetText_Sheet2.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsSheetText_Sheet2.Cells.Get(3, 1).Value = New Object() {3}
        Me.fpsSheetText_Sheet2.ColumnHeader.Visible = False
        Me.fpsSheetText_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsSheetText_Sheet2.Columns.Get(0).Locked = False
        Me.fpsSheetText_Sheet2.Columns.Get(0).Width = 136.0!
        Me.fpsSheetText_Sheet2.Columns.Get(1).Width = 168.0!
        Me.fpsSheetText_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsSheetText_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsSheetText_Sheet2.RowHeader.Visible = False
        Me.fpsSheetText_Sheet2.Rows.Get(3).Height = 81.0!
        Me.fpsSheetText_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpSheetHTML
        '
        Me.tbpSheetHTML.Controls.Add(Me.fpsSheetHTML)
        resources.ApplyResources(Me.tbpSheetHTML, "tbpSheetHTML")
        Me.tbpSheetHTML.Name = "tbpSheetHTML"
        '
        'fpsSheetHTML
        '
        resources.ApplyResources(Me.fpsSheetHTML, "fpsSheetHTML")
        Me.fpsSheetHTML.AutoClipboard = False
        Me.fpsSheetHTML.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsSheetHTML.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsSheetHTML.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsSheetHTML.Name = "fpsSheetHTML"
        Me.fpsSheetHTML.RetainSelectionBlock = False
        Me.fpsSheetHTML.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsSheetHTML.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsSheetHTML_Sheet1, Me.fpsSheetHTML_Sheet2})
        Me.fpsSheetHTML.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsSheetHTML.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsSheetHTML_Sheet1
        '
        Me.fpsSheetHTML_Sheet1.Reset()
        Me.fpsSheetHTML_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSheetHTML_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSheetHTML_Sheet1.ColumnCount = 2
        Me.fpsSheetHTML_Sheet1.RowCount = 2
        Me.fpsSheetHTML_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsSheetHTML_Sheet1.Cells.Get(0, 0).Value = "Include Column Headers"
        Me.fpsSheetHTML_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType49.Items = New String() {"Yes", "No"}
        MultiOptionCellType49.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetHTML_Sheet1.Cells.Get(0, 1).CellType = MultiOptionCellType49
        Me.fpsSheetHTML_Sheet1.Cells.Get(0, 1).Value = 0
        Me.fpsSheetHTML_Sheet1.Cells.Get(1, 0).Locked = True
        Me.fpsSheetHTML_Sheet1.Cells.Get(1, 0).Value = "Include Row Headers"
        Me.fpsSheetHTML_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType50.Items = New String() {"Yes", "No"}
        MultiOptionCellType50.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetHTML_Sheet1.Cells.Get(1, 1).CellType = MultiOptionCellType50
        Me.fpsSheetHTML_Sheet1.Cells.Get(1, 1).Value = 1
        Me.fpsSheetHTML_Sheet1.ColumnHeader.Visible = False
        Me.fpsSheetHTML_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsSheetHTML_Sheet1.Columns.Get(0).Locked = False
        Me.fpsSheetHTML_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsSheetHTML_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsSheetHTML_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsSheetHTML_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsSheetHTML_Sheet1.RowHeader.Visible = False
        Me.fpsSheetHTML_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsSheetHTML_Sheet2
        '
        Me.fpsSheetHTML_Sheet2.Reset()
        Me.fpsSheetHTML_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSheetHTML_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSheetHTML_Sheet2.ColumnCount = 2
        Me.fpsSheetHTML_Sheet2.RowCount = 2
        Me.fpsSheetHTML_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsSheetHTML_Sheet2.Cells.Get(0, 0).Value = "Inclure En-têtes de Colonne"
        Me.fpsSheetHTML_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType51.Items = New String() {"Oui", "Non"}
        MultiOptionCellType51.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetHTML_Sheet2.Cells.Get(0, 1).CellType = MultiOptionCellType51
        Me.fpsSheetHTML_Sheet2.Cells.Get(0, 1).Value = 0
        Me.fpsSheetHTML_Sheet2.Cells.Get(1, 0).Locked = True
        Me.fpsSheetHTML_Sheet2.Cells.Get(1, 0).Value = "Inclure En-têtes de Ligne"
        Me.fpsSheetHTML_Sheet2.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        MultiOptionCellType52.Items = New String() {"Oui", "Non"}
        MultiOptionCellType52.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        Me.fpsSheetHTML_Sheet2.Cells.Get(1, 1).CellType = MultiOptionCellType52
        Me.fpsSheetHTML_Sheet2.Cells.Get(1, 1).Value = 1
        Me.fpsSheetHTML_Sheet2.ColumnHeader.Visible = False
        Me.fpsSheetHTML_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsSheetHTML_Sheet2.Columns.Get(0).Locked = False
        Me.fpsSheetHTML_Sheet2.Columns.Get(0).Width = 160.0!
        Me.fpsSheetHTML_Sheet2.Columns.Get(1).Width = 186.0!
        Me.fpsSheetHTML_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsSheetHTML_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsSheetHTML_Sheet2.RowHeader.Visible = False
        Me.fpsSheetHTML_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpScriptText
        '
        Me.tbpScriptText.Controls.Add(Me.fpsScriptText)
        resources.ApplyResources(Me.tbpScriptText, "tbpScriptText")
        Me.tbpScriptText.Name = "tbpScriptText"
        '
        'fpsScriptText
        '
        resources.ApplyResources(Me.fpsScriptText, "fpsScriptText")
        Me.fpsScriptText.AutoClipboard = False
        Me.fpsScriptText.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsScriptText.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsScriptText.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsScriptText.Name = "fpsScriptText"
        Me.fpsScriptText.RetainSelectionBlock = False
        Me.fpsScriptText.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsScriptText.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsScriptText_Sheet1, Me.fpsScriptText_Sheet2})
        Me.fpsScriptText.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsScriptText.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsScriptText_Sheet1
        '
        Me.fpsScriptText_Sheet1.Reset()
        Me.fpsScriptText_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsScriptText_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsScriptText_Sheet1.ColumnCount = 2
        Me.fpsScriptText_Sheet1.RowCount = 1
        Me.fpsScriptText_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsScriptText_Sheet1.Cells.Get(0, 0).Value = "Text Encoding"
        Me.fpsScriptText_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType21.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType21.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType21.Items = New String() {"ASCII", "UTF7", "UTF8", "Unicode", "UTF32"}
        Me.fpsScriptText_Sheet1.Cells.Get(0, 1).CellType = ComboBoxCellType21
        Me.fpsScriptText_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsScriptText_Sheet1.Cells.Get(0, 1).Value = 0
        Me.fpsScriptText_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsScriptText_Sheet1.ColumnHeader.Visible = False
        Me.fpsScriptText_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsScriptText_Sheet1.Columns.Get(0).Locked = False
        Me.fpsScriptText_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsScriptText_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsScriptText_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsScriptText_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsScriptText_Sheet1.RowHeader.Visible = False
        Me.fpsScriptText_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsScriptText_Sheet2
        '
        Me.fpsScriptText_Sheet2.Reset()
        Me.fpsScriptText_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsScriptText_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsScriptText_Sheet2.ColumnCount = 2
        Me.fpsScriptText_Sheet2.RowCount = 1
        Me.fpsScriptText_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsScriptText_Sheet2.Cells.Get(0, 0).Value = "Codage de Texte"
        Me.fpsScriptText_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType22.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType22.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType22.Items = New String() {"ASCII", "UTF7", "UTF8", "Unicode", "UTF32"}
        Me.fpsScriptText_Sheet2.Cells.Get(0, 1).CellType = ComboBoxCellType22
        Me.fpsScriptText_Sheet2.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsScriptText_Sheet2.Cells.Get(0, 1).Value = 0
        Me.fpsScriptText_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsScriptText_Sheet2.ColumnHeader.Visible = False
        Me.fpsScriptText_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsScriptText_Sheet2.Columns.Get(0).Locked = False
        Me.fpsScriptText_Sheet2.Columns.Get(0).Width = 136.0!
        Me.fpsScriptText_Sheet2.Columns.Get(1).Width = 186.0!
        Me.fpsScriptText_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsScriptText_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsScriptText_Sheet2.RowHeader.Visible = False
        Me.fpsScriptText_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tbpScriptHTML
        '
        Me.tbpScriptHTML.Controls.Add(Me.fpsScriptHTML)
        resources.ApplyResources(Me.tbpScriptHTML, "tbpScriptHTML")
        Me.tbpScriptHTML.Name = "tbpScriptHTML"
        '
        'fpsScriptHTML
        '
        resources.ApplyResources(Me.fpsScriptHTML, "fpsScriptHTML")
        Me.fpsScriptHTML.AutoClipboard = False
        Me.fpsScriptHTML.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsScriptHTML.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(2)
        Me.fpsScriptHTML.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsScriptHTML.Name = "fpsScriptHTML"
        Me.fpsScriptHTML.RetainSelectionBlock = False
        Me.fpsScriptHTML.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.fpsScriptHTML.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsScriptHTML_Sheet1, Me.fpsScriptHTML_Sheet2})
        Me.fpsScriptHTML.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsScriptHTML.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'fpsScriptHTML_Sheet1
        '
        Me.fpsScriptHTML_Sheet1.Reset()
        Me.fpsScriptHTML_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsScriptHTML_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsScriptHTML_Sheet1.ColumnCount = 2
        Me.fpsScriptHTML_Sheet1.RowCount = 1
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 0).Value = "Use Line Break Tags"
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType23.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType23.Items = New String() {"Yes", "No"}
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 1).CellType = ComboBoxCellType23
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 1).Value = "Yes"
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsScriptHTML_Sheet1.ColumnHeader.Visible = False
        Me.fpsScriptHTML_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsScriptHTML_Sheet1.Columns.Get(0).Locked = False
        Me.fpsScriptHTML_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsScriptHTML_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsScriptHTML_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsScriptHTML_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsScriptHTML_Sheet1.RowHeader.Visible = False
        Me.fpsScriptHTML_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsScriptHTML_Sheet2
        '
        Me.fpsScriptHTML_Sheet2.Reset()
        Me.fpsScriptHTML_Sheet2.SheetName = "Sheet1 (2)"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsScriptHTML_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsScriptHTML_Sheet2.ColumnCount = 2
        Me.fpsScriptHTML_Sheet2.RowCount = 1
        Me.fpsScriptHTML_Sheet2.Cells.Get(0, 0).Locked = True
        Me.fpsScriptHTML_Sheet2.Cells.Get(0, 0).Value = "Utiliser les balises de saut de ligne"
        Me.fpsScriptHTML_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType24.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType24.Items = New String() {"Oui", "Non"}
        Me.fpsScriptHTML_Sheet2.Cells.Get(0, 1).CellType = ComboBoxCellType24
        Me.fpsScriptHTML_Sheet2.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsScriptHTML_Sheet2.Cells.Get(0, 1).Value = "Yes"
        Me.fpsScriptHTML_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsScriptHTML_Sheet2.ColumnHeader.Visible = False
        Me.fpsScriptHTML_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsScriptHTML_Sheet2.Columns.Get(0).Locked = False
        Me.fpsScriptHTML_Sheet2.Columns.Get(0).Width = 180.0!
        Me.fpsScriptHTML_Sheet2.Columns.Get(1).Width = 142.0!
        Me.fpsScriptHTML_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.fpsScriptHTML_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.fpsScriptHTML_Sheet2.RowHeader.Visible = False
        Me.fpsScriptHTML_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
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
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded
        Appearance5.BackColor = System.Drawing.SystemColors.Control
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance5
        Me.UltraGroupBox1.Controls.Add(Me.rdbObjectSelected)
        Me.UltraGroupBox1.Controls.Add(Me.rdbObjectAll)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'rdbObjectSelected
        '
        resources.ApplyResources(Me.rdbObjectSelected, "rdbObjectSelected")
        Me.rdbObjectSelected.Name = "rdbObjectSelected"
        Me.rdbObjectSelected.UseVisualStyleBackColor = True
        '
        'rdbObjectAll
        '
        resources.ApplyResources(Me.rdbObjectAll, "rdbObjectAll")
        Me.rdbObjectAll.Checked = True
        Me.rdbObjectAll.Name = "rdbObjectAll"
        Me.rdbObjectAll.TabStop = True
        Me.rdbObjectAll.UseVisualStyleBackColor = True
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded
        Appearance6.BackColor = System.Drawing.SystemColors.Control
        Appearance6.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance6
        Me.UltraGroupBox2.Controls.Add(Me.GroupBox3)
        Me.UltraGroupBox2.Controls.Add(Me.GroupBox1)
        Me.UltraGroupBox2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tabOptions)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabOptions.Controls.Add(Me.tbpC1PDF)
        Me.tabOptions.Controls.Add(Me.tbpReportRTF)
        Me.tabOptions.Controls.Add(Me.tbpReportText)
        Me.tabOptions.Controls.Add(Me.tbpGridExcel)
        Me.tabOptions.Controls.Add(Me.tbpGridText)
        Me.tabOptions.Controls.Add(Me.tbpBlank)
        Me.tabOptions.Controls.Add(Me.tbpSheetExcel)
        Me.tabOptions.Controls.Add(Me.tbpSheetPDF)
        Me.tabOptions.Controls.Add(Me.tbpSheetText)
        Me.tabOptions.Controls.Add(Me.tbpSheetHTML)
        Me.tabOptions.Controls.Add(Me.tbpScriptText)
        Me.tabOptions.Controls.Add(Me.tbpScriptHTML)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabOptions.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Visio2013
        UltraTab4.Key = "C1PDF"
        UltraTab4.TabPage = Me.tbpC1PDF
        resources.ApplyResources(UltraTab4, "UltraTab4")
        UltraTab4.ForceApplyResources = ""
        UltraTab5.Key = "ReportRTF"
        UltraTab5.TabPage = Me.tbpReportRTF
        resources.ApplyResources(UltraTab5, "UltraTab5")
        UltraTab5.ForceApplyResources = ""
        UltraTab6.Key = "ReportText"
        UltraTab6.TabPage = Me.tbpReportText
        resources.ApplyResources(UltraTab6, "UltraTab6")
        UltraTab6.ForceApplyResources = ""
        UltraTab2.Key = "GridExcel"
        UltraTab2.TabPage = Me.tbpGridExcel
        resources.ApplyResources(UltraTab2, "UltraTab2")
        UltraTab2.ForceApplyResources = ""
        UltraTab3.Key = "GridText"
        UltraTab3.TabPage = Me.tbpGridText
        resources.ApplyResources(UltraTab3, "UltraTab3")
        UltraTab3.ForceApplyResources = ""
        UltraTab8.Key = "Blank"
        UltraTab8.TabPage = Me.tbpBlank
        resources.ApplyResources(UltraTab8, "UltraTab8")
        UltraTab8.ForceApplyResources = ""
        UltraTab9.Key = "SheetExcel"
        UltraTab9.TabPage = Me.tbpSheetExcel
        resources.ApplyResources(UltraTab9, "UltraTab9")
        UltraTab9.ForceApplyResources = ""
        UltraTab10.Key = "SheetPDF"
        UltraTab10.TabPage = Me.tbpSheetPDF
        resources.ApplyResources(UltraTab10, "UltraTab10")
        UltraTab10.ForceApplyResources = ""
        UltraTab1.Key = "SheetText"
        UltraTab1.TabPage = Me.tbpSheetText
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.ForceApplyResources = ""
        UltraTab7.Key = "SheetHTML"
        UltraTab7.TabPage = Me.tbpSheetHTML
        resources.ApplyResources(UltraTab7, "UltraTab7")
        UltraTab7.ForceApplyResources = ""
        UltraTab11.TabPage = Me.tbpScriptText
        resources.ApplyResources(UltraTab11, "UltraTab11")
        UltraTab11.ForceApplyResources = ""
        UltraTab12.TabPage = Me.tbpScriptHTML
        resources.ApplyResources(UltraTab12, "UltraTab12")
        UltraTab12.ForceApplyResources = ""
        Me.tabOptions.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab4, UltraTab5, UltraTab6, UltraTab2, UltraTab3, UltraTab8, UltraTab9, UltraTab10, UltraTab1, UltraTab7, UltraTab11, UltraTab12})
        Me.tabOptions.TabStop = False
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboType)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboType
        '
        resources.ApplyResources(Me.cboType, "cboType")
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Name = "cboType"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtFileName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdBrowse, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtFileName
        '
        resources.ApplyResources(Me.txtFileName, "txtFileName")
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ShowOverflowIndicator = True
        '
        'cmdBrowse
        '
        resources.ApplyResources(Me.cmdBrowse, "cmdBrowse")
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'frmExport
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.ShowInTaskbar = False
        Me.tbpC1PDF.ResumeLayout(False)
        CType(Me.fpsC1PDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsC1PDF_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsC1PDF_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpReportRTF.ResumeLayout(False)
        CType(Me.fpsReportRTF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsReportRTF_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsReportRTF_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpReportText.ResumeLayout(False)
        CType(Me.fpsReportText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsReportText_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsReportText_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpGridExcel.ResumeLayout(False)
        CType(Me.fpsGridExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsGridExcel_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsGridExcel_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpGridText.ResumeLayout(False)
        CType(Me.fpsGridText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsGridText_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsGridText_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSheetExcel.ResumeLayout(False)
        CType(Me.fpsSheetExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSheetExcel_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSheetExcel_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSheetPDF.ResumeLayout(False)
        CType(Me.fpsSheetPDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSheetPDF_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSheetPDF_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSheetText.ResumeLayout(False)
        CType(Me.fpsSheetText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSheetText_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSheetText_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSheetHTML.ResumeLayout(False)
        CType(Me.fpsSheetHTML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSheetHTML_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSheetHTML_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpScriptText.ResumeLayout(False)
        CType(Me.fpsScriptText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsScriptText_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsScriptText_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpScriptHTML.ResumeLayout(False)
        CType(Me.fpsScriptHTML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsScriptHTML_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsScriptHTML_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOptions.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
