Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlbManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tlpFormulaBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtFormula As FarPoint.Win.Spread.FormulaTextBox
    Friend WithEvents txtFormulaCellRef As FarPoint.Win.Spread.FormulaTextBox
    Friend WithEvents tabMDIManager As Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager
    Friend WithEvents _frmMainAutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
    Friend WithEvents dockManager As Infragistics.Win.UltraWinDock.UltraDockManager
    Friend WithEvents _frmMainUnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmMainUnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmMainUnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmMainUnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents pnlProperty As System.Windows.Forms.Panel
    Friend WithEvents pnlPropertyToolBar As System.Windows.Forms.Panel
    Friend WithEvents PropertyGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents cboProperty As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents pnlErrorList As System.Windows.Forms.Panel
    Friend WithEvents lvwErrorList As System.Windows.Forms.ListView
    Friend WithEvents clhFlag As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlCmdWindow As System.Windows.Forms.Panel
    Friend WithEvents pnlWeb As System.Windows.Forms.Panel
    Friend WithEvents brwWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents tlbProject As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlPropertyToolBar_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tlbProperty As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlPropertyToolBar_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlPropertyToolBar_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlPropertyToolBar_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlErrorList_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tlbErrorList As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlErrorList_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlErrorList_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlErrorList_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlCmdWindow_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tlbCmdWindow As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlCmdWindow_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlCmdWindow_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlCmdWindow_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlWeb_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tlbWeb As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlWeb_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlWeb_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlWeb_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents DockableWindow2 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents WindowDockingArea2 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents WindowDockingArea3 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow3 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow4 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow5 As Infragistics.Win.UltraWinDock.DockableWindow

    ''' <summary>
    ''' Creates the main window: its tool bar managers and the ribbon's tools, the dock panes, the project
    ''' tree and list, the formula bar and the status bars.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlbManager = New UltraToolbarsManager(Me.components)
        Me.tlbProject = New UltraToolbarsManager(Me.components)
        Me.tlbProperty = New UltraToolbarsManager(Me.components)
        Me.tlbErrorList = New UltraToolbarsManager(Me.components)
        Me.tlbCmdWindow = New UltraToolbarsManager(Me.components)
        Me.tlbCommandHistory = New UltraToolbarsManager(Me.components)
        Me.tlbWeb = New UltraToolbarsManager(Me.components)
        Me._frmMain_Toolbars_Dock_Area_Left = New UltraToolbarsDockArea()
        Me._frmMain_Toolbars_Dock_Area_Right = New UltraToolbarsDockArea()
        Me._frmMain_Toolbars_Dock_Area_Bottom = New UltraToolbarsDockArea()
        Me._frmMain_Toolbars_Dock_Area_Top = New UltraToolbarsDockArea()
        Me._pnlProject_Toolbars_Dock_Area_Left = New UltraToolbarsDockArea()
        Me._pnlProject_Toolbars_Dock_Area_Right = New UltraToolbarsDockArea()
        Me._pnlProject_Toolbars_Dock_Area_Bottom = New UltraToolbarsDockArea()
        Me._pnlProject_Toolbars_Dock_Area_Top = New UltraToolbarsDockArea()
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Left = New UltraToolbarsDockArea()
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Right = New UltraToolbarsDockArea()
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Bottom = New UltraToolbarsDockArea()
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Top = New UltraToolbarsDockArea()
        Me._pnlErrorList_Toolbars_Dock_Area_Left = New UltraToolbarsDockArea()
        Me._pnlErrorList_Toolbars_Dock_Area_Right = New UltraToolbarsDockArea()
        Me._pnlErrorList_Toolbars_Dock_Area_Bottom = New UltraToolbarsDockArea()
        Me._pnlErrorList_Toolbars_Dock_Area_Top = New UltraToolbarsDockArea()
        Me._pnlCmdWindow_Toolbars_Dock_Area_Left = New UltraToolbarsDockArea()
        Me._pnlCmdWindow_Toolbars_Dock_Area_Right = New UltraToolbarsDockArea()
        Me._pnlCmdWindow_Toolbars_Dock_Area_Bottom = New UltraToolbarsDockArea()
        Me._pnlCmdWindow_Toolbars_Dock_Area_Top = New UltraToolbarsDockArea()
        Me._pnlCommandHistory_Toolbars_Dock_Area_Left = New UltraToolbarsDockArea()
        Me._pnlCommandHistory_Toolbars_Dock_Area_Right = New UltraToolbarsDockArea()
        Me._pnlCommandHistory_Toolbars_Dock_Area_Bottom = New UltraToolbarsDockArea()
        Me._pnlCommandHistory_Toolbars_Dock_Area_Top = New UltraToolbarsDockArea()
        Me._pnlWeb_Toolbars_Dock_Area_Left = New UltraToolbarsDockArea()
        Me._pnlWeb_Toolbars_Dock_Area_Right = New UltraToolbarsDockArea()
        Me._pnlWeb_Toolbars_Dock_Area_Bottom = New UltraToolbarsDockArea()
        Me._pnlWeb_Toolbars_Dock_Area_Top = New UltraToolbarsDockArea()
        Me.dockManager = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me.tabMDIManager = New Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager(Me.components)
        Me.ribCustomize = New Infragistics.Win.SupportDialogs.RibbonCustomizationProvider.UltraRibbonCustomizationProvider(Me.components)
        Me._frmMainAutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl()
        Me._frmMainUnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmMainUnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmMainUnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmMainUnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me.WindowDockingArea1 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea2 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea3 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea4 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea5 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.DockableWindow1 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow2 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow3 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow4 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow5 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow6 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.stbMain = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
        Me.stbMDIList = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
        Me.pnlFormula = New System.Windows.Forms.Panel()
        Me.tlpFormulaBar = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFormulaCellRef = New FarPoint.Win.Spread.FormulaTextBox()
        Me.txtFormula = New FarPoint.Win.Spread.FormulaTextBox()
        Me.txtFormulaGrid = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.pnlProject = New System.Windows.Forms.Panel()
        Me.tvwProject = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.sptProject = New Infragistics.Win.Misc.UltraSplitter()
        Me.lvwProject = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.pnlProperty = New System.Windows.Forms.Panel()
        Me.pnlPropertyToolBar = New System.Windows.Forms.Panel()
        Me.cboProperty = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.PropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.pnlErrorList = New System.Windows.Forms.Panel()
        Me.lvwErrorList = New System.Windows.Forms.ListView()
        Me.clhFlag = New System.Windows.Forms.ColumnHeader()
        Me.clhCount = New System.Windows.Forms.ColumnHeader()
        Me.clhDescription = New System.Windows.Forms.ColumnHeader()
        Me.clhDate = New System.Windows.Forms.ColumnHeader()
        Me.clhTime = New System.Windows.Forms.ColumnHeader()
        Me.pnlCmdWindow = New System.Windows.Forms.Panel()
        Me.txtCommand = New UILibrary.ShellControl()
        Me.pnlCommandHistory = New System.Windows.Forms.Panel()
        Me.pnlCommandHistory_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
        Me.lvwCommandHistory = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.pnlWeb = New System.Windows.Forms.Panel()
        Me.brwWebBrowser = New System.Windows.Forms.WebBrowser()
        Dim ButtonTool1 As New ButtonTool("tsbFileNew")
        Dim ButtonTool2 As New ButtonTool("tsbFileNewItem")
        Dim ButtonTool3 As New ButtonTool("tsbFileOpen")
        Dim ButtonTool4 As New ButtonTool("tsbFileOpenODBC")
        Dim ButtonTool5 As New ButtonTool("tsbFileSave")
        Dim PopupMenuTool1 As New PopupMenuTool("tsbFileSaveAs")
        Dim ButtonTool6 As New ButtonTool("tsbFileSaveAsBook")
        Dim ButtonTool7 As New ButtonTool("tsbFileSaveAsExcel")
        Dim ButtonTool8 As New ButtonTool("tsbFileSaveAsText")
        Dim ButtonTool9 As New ButtonTool("tsbFileSaveAsHTML")
        Dim ButtonTool10 As New ButtonTool("tsbFileSaveAsPDF")
        Dim ButtonTool11 As New ButtonTool("tsbFileSaveAsChart")
        Dim ButtonTool12 As New ButtonTool("tsbFileSaveAsPNG")
        Dim ButtonTool13 As New ButtonTool("tsbFileSaveAsJPG")
        Dim ButtonTool14 As New ButtonTool("tsbFileSaveAsData")
        Dim ButtonTool15 As New ButtonTool("tsbFileSaveAsGrid")
        Dim ButtonTool16 As New ButtonTool("tsbFileSaveAsReport")
        Dim ButtonTool17 As New ButtonTool("tsbFileSaveAsRTF")
        Dim ButtonTool18 As New ButtonTool("tsbFileSaveAsScript")
        Dim ButtonTool19 As New ButtonTool("tsbFileSaveAll")
        Dim ButtonTool20 As New ButtonTool("tsbFileClose")
        Dim ButtonTool21 As New ButtonTool("tsbFileCloseAll")
        Dim ButtonTool22 As New ButtonTool("tsbFileProperty")
        Dim ButtonTool23 As New ButtonTool("tsbPrint")
        Dim ButtonTool24 As New ButtonTool("tsbFilePrintPreview")
        Dim ButtonTool25 As New ButtonTool("tsbFilePageSetup")
        Dim ButtonTool26 As New ButtonTool("tsbFileExport")
        Dim ButtonTool27 As New ButtonTool("tsbFileOptions")
        Dim ButtonTool28 As New ButtonTool("tsbFileExit")
        Dim ListTool1 As New ListTool("tsbFileMRUList")
        Dim PopupControlContainerTool1 As New PopupControlContainerTool("tsbEditUndo")
        Dim PopupControlContainerTool2 As New PopupControlContainerTool("tsbEditRedo")
        Dim PopupMenuTool2 As New PopupMenuTool("tsbEditPaste")
        Dim ButtonTool29 As New ButtonTool("tsbEditPasteAll")
        Dim ButtonTool30 As New ButtonTool("tsbEditPaste2")
        Dim ButtonTool31 As New ButtonTool("tsbEditCut")
        Dim ButtonTool32 As New ButtonTool("tsbEditCopy")
        Dim ButtonTool33 As New ButtonTool("tsbEditDeleteClipboard")
        Dim FontListTool1 As New FontListTool("tsbFormatFontName")
        Dim ComboBoxTool1 As New ComboBoxTool("tsbFormatFontSize")
        Dim StateButtonTool1 As New StateButtonTool("tsbFormatBold")
        Dim StateButtonTool2 As New StateButtonTool("tsbFormatItalic")
        Dim StateButtonTool3 As New StateButtonTool("tsbFormatUnderline")
        Dim StateButtonTool4 As New StateButtonTool("tsbFormatStrikeout")
        Dim PopupColorPickerTool1 As New PopupColorPickerTool("tsbFormatFontColor")
        Dim PopupColorPickerTool2 As New PopupColorPickerTool("tsbFormatFillColor")
        Dim ButtonTool34 As New ButtonTool("tsbFormatResetFont")
        Dim StateButtonTool5 As New StateButtonTool("tsbFormatHorizontalGeneral")
        Dim StateButtonTool6 As New StateButtonTool("tsbFormatHorizontalLeft")
        Dim StateButtonTool7 As New StateButtonTool("tsbFormatHorizontalCenter")
        Dim StateButtonTool8 As New StateButtonTool("tsbFormatHorizontalRight")
        Dim StateButtonTool9 As New StateButtonTool("tsbFormatHorizontalJustify")
        Dim StateButtonTool10 As New StateButtonTool("tsbFormatHorizontalDistributed")
        Dim StateButtonTool11 As New StateButtonTool("tsbFormatVerticalGeneral")
        Dim StateButtonTool12 As New StateButtonTool("tsbFormatVerticalTop")
        Dim StateButtonTool13 As New StateButtonTool("tsbFormatVerticalCenter")
        Dim StateButtonTool14 As New StateButtonTool("tsbFormatVerticalBottom")
        Dim StateButtonTool15 As New StateButtonTool("tsbFormatVerticalJustify")
        Dim StateButtonTool16 As New StateButtonTool("tsbFormatVerticalDistributed")
        Dim StateButtonTool17 As New StateButtonTool("tsbFormatMerge")
        Dim StateButtonTool18 As New StateButtonTool("tsbFormatWordWrap")
        Dim PopupMenuTool3 As New PopupMenuTool("tsbFormatOrientation")
        Dim StateButtonTool19 As New StateButtonTool("tsbFormatOrientationClockWise")
        Dim StateButtonTool20 As New StateButtonTool("tsbFormatOrientationCounterClockWise")
        Dim StateButtonTool21 As New StateButtonTool("tsbFormatOrientationTextUp")
        Dim StateButtonTool22 As New StateButtonTool("tsbFormatOrientationTextDown")
        Dim StateButtonTool23 As New StateButtonTool("tsbFormatOrientationVerticalText")
        Dim PopupMenuTool4 As New PopupMenuTool("tsbSheetColumnInsert")
        Dim ButtonTool35 As New ButtonTool("tsbVariableAdd")
        Dim ButtonTool36 As New ButtonTool("tsbCaseAdd")
        Dim ButtonTool37 As New ButtonTool("tsbCellInsert")
        Dim ButtonTool38 As New ButtonTool("tsbCellDelete")
        Dim ButtonTool39 As New ButtonTool("tsbInsertPageBreak")
        Dim ButtonTool40 As New ButtonTool("tsbCellInsert")
        Dim ButtonTool41 As New ButtonTool("tsbCellDelete")
        Dim ButtonTool42 As New ButtonTool("tsbVariableFormat")
        Dim ButtonTool43 As New ButtonTool("tsbVariableDataType")
        Dim ButtonTool44 As New ButtonTool("tsbEditFill")
        Dim ButtonTool45 As New ButtonTool("tsbEditClear")
        Dim ButtonTool46 As New ButtonTool("tsbEditFind")
        Dim ButtonTool47 As New ButtonTool("tsbEditFindNext")
        Dim ButtonTool48 As New ButtonTool("tsbEditGoto")
        Dim ButtonTool49 As New ButtonTool("tsbEditGotoVariable")
        Dim ButtonTool50 As New ButtonTool("tsbEditComment")
        Dim ButtonTool51 As New ButtonTool("tsbFormula")
        Dim PopupMenuTool5 As New PopupMenuTool("tsbEditSortFilter")
        Dim StateButtonTool24 As New StateButtonTool("tsbVariableAutoSort")
        Dim StateButtonTool25 As New StateButtonTool("tsbVariableAutoFilter")
        Dim StateButtonTool26 As New StateButtonTool("tsbDataFilter")
        Dim ButtonTool52 As New ButtonTool("tsbFileImportText")
        Dim ButtonTool53 As New ButtonTool("tsbFileImportExcel")
        Dim ButtonTool54 As New ButtonTool("tsbR.dataset.import")
        Dim PopupMenuTool6 As New PopupMenuTool("tsbR.dataset.view")
        Dim ListTool2 As New ListTool("tsbR.dataset.view.mru")
        Dim ButtonTool55 As New ButtonTool("tsbSheetExport")
        Dim ButtonTool56 As New ButtonTool("tsbR.dataset.export")
        Dim PopupMenuTool7 As New PopupMenuTool("tsbVariableInsert")
        Dim StateButtonTool27 As New StateButtonTool("tsbVariableInsertLeft")
        Dim StateButtonTool28 As New StateButtonTool("tsbVariableInsertRight")
        Dim ButtonTool57 As New ButtonTool("tsbVariableCopy")
        Dim ButtonTool58 As New ButtonTool("tsbVariableCopyProperty")
        Dim ButtonTool59 As New ButtonTool("tsbVariableMove")
        Dim ButtonTool60 As New ButtonTool("tsbVariableList")
        Dim ButtonTool61 As New ButtonTool("tsbVariableWidth")
        Dim ButtonTool62 As New ButtonTool("tsbVariableRange")
        Dim ButtonTool63 As New ButtonTool("tsbVariableAutoComplete")
        Dim PopupMenuTool8 As New PopupMenuTool("tsbVariableValidation")
        Dim StateButtonTool29 As New StateButtonTool("tsbVariableValidationRequired")
        Dim StateButtonTool30 As New StateButtonTool("tsbVariableValidationUnique")
        Dim StateButtonTool31 As New StateButtonTool("tsbVariableValidationRange")
        Dim StateButtonTool32 As New StateButtonTool("tsbVariableValidationList")
        Dim StateButtonTool33 As New StateButtonTool("tsbVariableValidationMessage")
        Dim PopupMenuTool9 As New PopupMenuTool("tsbVariableValidationFactor")
        Dim ButtonTool64 As New ButtonTool("tsbVariableValidate")
        Dim ButtonTool65 As New ButtonTool("tsbVariableSpecifications")
        Dim ButtonTool66 As New ButtonTool("tsbCaseCopy")
        Dim ButtonTool67 As New ButtonTool("tsbCaseMove")
        Dim ButtonTool68 As New ButtonTool("tsbCaseHeight")
        Dim TextBoxTool1 As New TextBoxTool("tsbCaseName")
        Dim ButtonTool69 As New ButtonTool("tsbSheetInsert")
        Dim ButtonTool70 As New ButtonTool("tsbSheetCopy")
        Dim ButtonTool71 As New ButtonTool("tsbSheetMove")
        Dim TextBoxTool2 As New TextBoxTool("tsbSheetName")
        Dim ButtonTool630 As New ButtonTool("tsbSheetRename")
        Dim ButtonTool72 As New ButtonTool("tsbSheetSplit")
        Dim ButtonTool73 As New ButtonTool("tsbSheetSubset")
        Dim ButtonTool74 As New ButtonTool("tsbSheetMerge")
        Dim ButtonTool75 As New ButtonTool("tsbSheetTranspose")
        Dim PopupMenuTool10 As New PopupMenuTool("tsbSheetHideShow")
        Dim ButtonTool76 As New ButtonTool("tsbSheetHide")
        Dim ButtonTool77 As New ButtonTool("tsbSheetShow")
        Dim ButtonTool78 As New ButtonTool("tsbBookFormat")
        Dim ButtonTool79 As New ButtonTool("tsbSheetSort")
        Dim StateButtonTool34 As New StateButtonTool("tsbVariableAutoSort")
        Dim StateButtonTool35 As New StateButtonTool("tsbVariableAutoFilter")
        Dim StateButtonTool36 As New StateButtonTool("tsbDataFilter")
        Dim ButtonTool80 As New ButtonTool("tsbSheetGroup")
        Dim ButtonTool81 As New ButtonTool("tsbSheetUngroup")
        Dim StateButtonTool37 As New StateButtonTool("tsbEditShowCollapser")
        Dim ButtonTool82 As New ButtonTool("tsbVariableRecode")
        Dim ButtonTool83 As New ButtonTool("tsbVariableStack")
        Dim ButtonTool84 As New ButtonTool("tsbVariableUnstack")
        Dim ButtonTool85 As New ButtonTool("tsbVariableTranspose")
        Dim ButtonTool86 As New ButtonTool("tsbVectorCreate")
        Dim ButtonTool87 As New ButtonTool("tsbVectorDelete")
        Dim ButtonTool88 As New ButtonTool("tsbVectorCompute")
        Dim ButtonTool89 As New ButtonTool("tsbVectorArithmetic")
        Dim ButtonTool90 As New ButtonTool("tsbVectorCopyToColumn")
        Dim ButtonTool91 As New ButtonTool("tsbVariableCopyToVector")
        Dim ButtonTool92 As New ButtonTool("tsbMatrixCreate")
        Dim ButtonTool93 As New ButtonTool("tsbMatrixDelete")
        Dim ButtonTool94 As New ButtonTool("tsbMatrixCompute")
        Dim ButtonTool95 As New ButtonTool("tsbMatrixArithmetic")
        Dim ButtonTool96 As New ButtonTool("tsbMatrixCopyToColumn")
        Dim ButtonTool97 As New ButtonTool("tsbVariableCopyToMatrix")
        Dim ButtonTool98 As New ButtonTool("tsbStatSummaryDesc")
        Dim ButtonTool99 As New ButtonTool("tsbStatSummaryFreq")
        Dim ButtonTool100 As New ButtonTool("tsbStatSummaryTable")
        Dim ButtonTool101 As New ButtonTool("tsbStatOneTTest")
        Dim ButtonTool102 As New ButtonTool("tsbStatOneZTest")
        Dim ButtonTool103 As New ButtonTool("tsbStatPairedTTest")
        Dim ButtonTool104 As New ButtonTool("tsbStatUnpairedTTest")
        Dim ButtonTool105 As New ButtonTool("tsbStatFTest")
        Dim ButtonTool106 As New ButtonTool("tsbStatTwoKSTest")
        Dim ButtonTool107 As New ButtonTool("tsbStatOneKSTest")
        Dim ButtonTool108 As New ButtonTool("tsbStatKW")
        Dim ButtonTool109 As New ButtonTool("tsbStatMW")
        Dim ButtonTool110 As New ButtonTool("tsbStatRhoK")
        Dim ButtonTool111 As New ButtonTool("tsbStatRhoS")
        Dim ButtonTool112 As New ButtonTool("tsbStatSign")
        Dim ButtonTool113 As New ButtonTool("tsbStatWOne")
        Dim ButtonTool114 As New ButtonTool("tsbStatWPair")
        Dim ButtonTool115 As New ButtonTool("tsbStatBowker")
        Dim ButtonTool116 As New ButtonTool("tsbStatLikelihoodRatio")
        Dim ButtonTool117 As New ButtonTool("tsbStatMcNemar")
        Dim ButtonTool118 As New ButtonTool("tsbStatPearson")
        Dim ButtonTool119 As New ButtonTool("tsbStatOneWayAnova")
        Dim ButtonTool120 As New ButtonTool("tsbStatOneWayRanova")
        Dim ButtonTool121 As New ButtonTool("tsbStatTwoWayAnova")
        Dim ButtonTool122 As New ButtonTool("tsbStatTwoWayRanova")
        Dim ButtonTool123 As New ButtonTool("tsbStatTwoWayRanovaTwo")
        Dim ButtonTool124 As New ButtonTool("tsbStatCorrelation")
        Dim ButtonTool125 As New ButtonTool("tsbStatRegression")
        Dim ButtonTool126 As New ButtonTool("tsbStatGLM")
        Dim ButtonTool127 As New ButtonTool("tsbStatCA")
        Dim ButtonTool128 As New ButtonTool("tsbStatHCA")
        Dim ButtonTool129 As New ButtonTool("tsbStatPCA")
        Dim PopupMenuTool11 As New PopupMenuTool("tsbProbability")
        Dim ButtonTool130 As New ButtonTool("tsbProbability.Beta")
        Dim ButtonTool131 As New ButtonTool("tsbProbability.Binomial")
        Dim ButtonTool132 As New ButtonTool("tsbProbability.ChiSquare")
        Dim ButtonTool133 As New ButtonTool("tsbProbability.Exponential")
        Dim ButtonTool134 As New ButtonTool("tsbProbability.F")
        Dim ButtonTool135 As New ButtonTool("tsbProbability.Gamma")
        Dim ButtonTool136 As New ButtonTool("tsbProbability.Geometric")
        Dim ButtonTool137 As New ButtonTool("tsbProbability.Logistic")
        Dim ButtonTool138 As New ButtonTool("tsbProbability.LogNormal")
        Dim ButtonTool139 As New ButtonTool("tsbProbability.NegativeBinomial")
        Dim ButtonTool140 As New ButtonTool("tsbProbability.Normal")
        Dim ButtonTool141 As New ButtonTool("tsbProbability.Poisson")
        Dim ButtonTool142 As New ButtonTool("tsbProbability.T")
        Dim ButtonTool143 As New ButtonTool("tsbProbability.Triangular")
        Dim ButtonTool144 As New ButtonTool("tsbProbability.Uniform")
        Dim ButtonTool145 As New ButtonTool("tsbProbability.Weibull")
        Dim PopupMenuTool12 As New PopupMenuTool("tsbRandom")
        Dim ButtonTool146 As New ButtonTool("tsbRandom.Binomial")
        Dim ButtonTool147 As New ButtonTool("tsbRandom.Exponential")
        Dim ButtonTool148 As New ButtonTool("tsbRandom.Gamma")
        Dim ButtonTool149 As New ButtonTool("tsbRandom.LogNormal")
        Dim ButtonTool150 As New ButtonTool("tsbRandom.Normal")
        Dim ButtonTool151 As New ButtonTool("tsbRandom.Pareto")
        Dim ButtonTool152 As New ButtonTool("tsbRandom.Poisson")
        Dim ButtonTool153 As New ButtonTool("tsbRandom.Triangular")
        Dim ButtonTool154 As New ButtonTool("tsbRandom.Uniform")
        Dim ButtonTool155 As New ButtonTool("tsbRandom.Beta")
        Dim ButtonTool156 As New ButtonTool("tsbRandom.Geometric")
        Dim ButtonTool157 As New ButtonTool("tsbRandom.Weibull")
        Dim ButtonTool158 As New ButtonTool("tsbChartNew")
        Dim ButtonTool159 As New ButtonTool("tsbFileNewChart")
        Dim ButtonTool160 As New ButtonTool("tsbR.t.test.one")
        Dim ButtonTool161 As New ButtonTool("tsbR.t.test.two")
        Dim ButtonTool162 As New ButtonTool("tsbR.t.test.paired")
        Dim ButtonTool163 As New ButtonTool("tsbR.wilcox.test.one")
        Dim ButtonTool164 As New ButtonTool("tsbR.wilcox.test.two")
        Dim ButtonTool165 As New ButtonTool("tsbR.pairwise.t.test")
        Dim ButtonTool166 As New ButtonTool("tsbR.var.test")
        Dim ButtonTool167 As New ButtonTool("tsbR.ansari.test")
        Dim ButtonTool168 As New ButtonTool("tsbR.mood.test")
        Dim ButtonTool169 As New ButtonTool("tsbR.bartlett.test")
        Dim ButtonTool170 As New ButtonTool("tsbR.fligner.test")
        Dim ButtonTool171 As New ButtonTool("tsbR.leveneTest")
        Dim ButtonTool172 As New ButtonTool("tsbR.kruskal.test")
        Dim ButtonTool173 As New ButtonTool("tsbR.friedman.test")
        Dim ButtonTool174 As New ButtonTool("tsbR.oneway.test")
        Dim ButtonTool175 As New ButtonTool("tsbR.anova")
        Dim ButtonTool176 As New ButtonTool("tsbR.manova")
        Dim ButtonTool177 As New ButtonTool("tsbR.lm")
        Dim ButtonTool178 As New ButtonTool("tsbR.glm")
        Dim ButtonTool179 As New ButtonTool("tsbR.glm.logistic")
        Dim ButtonTool180 As New ButtonTool("tsbR.glm.probit")
        Dim ButtonTool181 As New ButtonTool("tsbR.glm.loglinear")
        Dim ButtonTool182 As New ButtonTool("tsbR.loess")
        Dim ButtonTool183 As New ButtonTool("tsbR.cor")
        Dim ButtonTool184 As New ButtonTool("tsbR.cor.test")
        Dim ButtonTool185 As New ButtonTool("tsbR.chisq.test")
        Dim ButtonTool186 As New ButtonTool("tsbR.fisher.test")
        Dim ButtonTool187 As New ButtonTool("tsbR.mcnemar.test")
        Dim ButtonTool188 As New ButtonTool("tsbR.mantelhaen.test")
        Dim ButtonTool189 As New ButtonTool("tsbR.binom.test")
        Dim ButtonTool190 As New ButtonTool("tsbR.prop.test.one")
        Dim ButtonTool191 As New ButtonTool("tsbR.prop.test.two")
        Dim ButtonTool192 As New ButtonTool("tsbR.shapiro.test")
        Dim PopupMenuTool13 As New PopupMenuTool("tsbR.normality")
        Dim ButtonTool193 As New ButtonTool("tsbR.test.ShapiroWilk")
        Dim ButtonTool194 As New ButtonTool("tsbR.test.ShapiroFrancia")
        Dim ButtonTool195 As New ButtonTool("tsbR.test.AndersonDarling")
        Dim ButtonTool196 As New ButtonTool("tsbR.test.CramerVonMises")
        Dim ButtonTool197 As New ButtonTool("tsbR.test.Lilliefors")
        Dim ButtonTool198 As New ButtonTool("tsbR.test.JarqueBera")
        Dim ButtonTool199 As New ButtonTool("tsbR.test.RobustJarqueBera")
        Dim ButtonTool200 As New ButtonTool("tsbR.test.SJTest")
        Dim ButtonTool201 As New ButtonTool("tsbR.test.RGOFLaplace")
        Dim ButtonTool202 As New ButtonTool("tsbR.qplot.RQQPlot")
        Dim ButtonTool203 As New ButtonTool("tsbR.qplot.QQNorm")
        Dim ButtonTool204 As New ButtonTool("tsbR.table")
        Dim ButtonTool205 As New ButtonTool("tsbR.table.stats")
        Dim ButtonTool206 As New ButtonTool("tsbR.xtabs")
        Dim ButtonTool207 As New ButtonTool("tsbR.summary")
        Dim ButtonTool208 As New ButtonTool("tsbR.Facto")
        Dim ButtonTool209 As New ButtonTool("tsbFileNewScript")
        Dim ButtonTool210 As New ButtonTool("tsbR.script.run")
        Dim ButtonTool211 As New ButtonTool("tsbR.history.execute")
        Dim ButtonTool212 As New ButtonTool("tsbR.help")
        Dim StateButtonTool38 As New StateButtonTool("tsbViewProject")
        Dim StateButtonTool39 As New StateButtonTool("tsbViewProperty")
        Dim StateButtonTool40 As New StateButtonTool("tsbViewErrorList")
        Dim StateButtonTool41 As New StateButtonTool("tsbViewCommandWindow")
        Dim StateButtonTool42 As New StateButtonTool("tsbViewCommandHistory")
        Dim StateButtonTool43 As New StateButtonTool("tsbViewBrowserWindow")
        Dim StateButtonTool44 As New StateButtonTool("tsbViewTitle")
        Dim StateButtonTool45 As New StateButtonTool("tsbViewSubtitle")
        Dim StateButtonTool46 As New StateButtonTool("tsbViewVariableHeader")
        Dim StateButtonTool47 As New StateButtonTool("tsbViewVariableFooter")
        Dim StateButtonTool48 As New StateButtonTool("tsbViewCaseHeader")
        Dim StateButtonTool49 As New StateButtonTool("tsbViewGroupBar")
        Dim StateButtonTool50 As New StateButtonTool("tsbViewHorizontalGridlines")
        Dim StateButtonTool51 As New StateButtonTool("tsbViewVerticalGridlines")
        Dim PopupMenuTool14 As New PopupMenuTool("tsbFormatGridlines")
        Dim StateButtonTool52 As New StateButtonTool("tsbFormatGridlinesBoth")
        Dim StateButtonTool53 As New StateButtonTool("tsbFormatGrislinesHorizontal")
        Dim StateButtonTool54 As New StateButtonTool("tsbFormatGridlinesVertical")
        Dim StateButtonTool55 As New StateButtonTool("tsbFormatGridlinesNone")
        Dim PopupColorPickerTool3 As New PopupColorPickerTool("tsbFormatAlternateCaseColor")
        Dim ButtonTool213 As New ButtonTool("tsbViewZoom")
        Dim PopupMenuTool15 As New PopupMenuTool("tsbWindowFreeze")
        Dim ButtonTool214 As New ButtonTool("tsbWindowFreezeCaseVariable")
        Dim ButtonTool215 As New ButtonTool("tsbWindowUnFreeze")
        Dim PopupMenuTool16 As New PopupMenuTool("tsbWindowArrange")
        Dim ButtonTool216 As New ButtonTool("tsbWindowCascade")
        Dim ButtonTool217 As New ButtonTool("tsbWindowTileHorizontal")
        Dim ButtonTool218 As New ButtonTool("tsbWindowTileVertical")
        Dim ButtonTool219 As New ButtonTool("tsbWindowArrangeIcons")
        Dim StateButtonTool56 As New StateButtonTool("tsbWindowTabbedMdi")
        Dim MdiWindowListTool1 As New MdiWindowListTool("tsbWindowMDIWindowListTool")
        Dim ButtonTool220 As New ButtonTool("tsbHelpContents")
        Dim ButtonTool221 As New ButtonTool("tsbHelpIndex")
        Dim ButtonTool222 As New ButtonTool("tsbHelpTipOfDay")
        Dim ButtonTool223 As New ButtonTool("tsbHelpAbout")
        Dim PopupMenuTool17 As New PopupMenuTool("tsbSheetMargins")
        Dim StateButtonTool57 As New StateButtonTool("tsbSheetMarginsNormal")
        Dim StateButtonTool58 As New StateButtonTool("tsbSheetMarginsWide")
        Dim StateButtonTool59 As New StateButtonTool("tsbSheetMarginsNarrow")
        Dim StateButtonTool60 As New StateButtonTool("tsbSheetMarginsCustom")
        Dim PopupMenuTool18 As New PopupMenuTool("tsbSheetOrientation")
        Dim StateButtonTool61 As New StateButtonTool("tsbSheetOrientationAuto")
        Dim StateButtonTool62 As New StateButtonTool("tsbSheetOrientationPortrait")
        Dim StateButtonTool63 As New StateButtonTool("tsbSheetOrientationLandscape")
        Dim PopupMenuTool19 As New PopupMenuTool("tsbSheetPrintAreaMenu")
        Dim ButtonTool224 As New ButtonTool("tsbSheetPrintArea")
        Dim ButtonTool225 As New ButtonTool("tsbSheetPrintAreaClear")
        Dim StateButtonTool64 As New StateButtonTool("tsbSheetGridLinesView")
        Dim StateButtonTool65 As New StateButtonTool("tsbSheetGridLinesPrint")
        Dim StateButtonTool66 As New StateButtonTool("tsbSheetHeaderView")
        Dim StateButtonTool67 As New StateButtonTool("tsbSheetHeaderPrint")
        Dim StateButtonTool68 As New StateButtonTool("tsbSheetTitleView")
        Dim StateButtonTool69 As New StateButtonTool("tsbSheetTitlePrint")
        Dim StateButtonTool70 As New StateButtonTool("tsbSheetSubTitleView")
        Dim StateButtonTool71 As New StateButtonTool("tsbSheetSubTitlePrint")
        Dim StateButtonTool72 As New StateButtonTool("tsbSheetLock")
        Dim ButtonTool226 As New ButtonTool("tsbSheetFormat")
        Dim TextBoxTool3 As New TextBoxTool("tsbVariableName")
        Dim ComboBoxTool2 As New ComboBoxTool("tsbVariableType")
        Dim TextBoxTool4 As New TextBoxTool("tsbVariableSize")
        Dim TextBoxTool5 As New TextBoxTool("tsbVariableIndent")
        Dim StateButtonTool73 As New StateButtonTool("tsbVariableVisible")
        Dim StateButtonTool74 As New StateButtonTool("tsbVariableResizable")
        Dim StateButtonTool75 As New StateButtonTool("tsbVariableLock")
        Dim StateButtonTool76 As New StateButtonTool("tsbVariablePageBreak")
        Dim TextBoxTool6 As New TextBoxTool("tsbVariableHeaderRowCount")
        Dim ComboBoxTool3 As New ComboBoxTool("tsbVariableHeaderRowIndex")
        Dim TextBoxTool7 As New TextBoxTool("tsbVariableHeaderRowHeight")
        Dim TextBoxTool8 As New TextBoxTool("tsbVariableHeaderRowIndent")
        Dim StateButtonTool77 As New StateButtonTool("tsbVariableHeaderRowVisible")
        Dim StateButtonTool78 As New StateButtonTool("tsbVariableHeaderRowResizable")
        Dim StateButtonTool79 As New StateButtonTool("tsbVariableHeaderRowHorizontalGeneral")
        Dim StateButtonTool80 As New StateButtonTool("tsbVariableHeaderRowHorizontalLeft")
        Dim StateButtonTool81 As New StateButtonTool("tsbVariableHeaderRowHorizontalCenter")
        Dim StateButtonTool82 As New StateButtonTool("tsbVariableHeaderRowHorizontalRight")
        Dim StateButtonTool83 As New StateButtonTool("tsbVariableHeaderRowHorizontalJustify")
        Dim StateButtonTool84 As New StateButtonTool("tsbVariableHeaderRowHorizontalDistributed")
        Dim StateButtonTool85 As New StateButtonTool("tsbVariableHeaderRowVerticalGeneral")
        Dim StateButtonTool86 As New StateButtonTool("tsbVariableHeaderRowVerticalTop")
        Dim StateButtonTool87 As New StateButtonTool("tsbVariableHeaderRowVerticalCenter")
        Dim StateButtonTool88 As New StateButtonTool("tsbVariableHeaderRowVerticalBottom")
        Dim StateButtonTool89 As New StateButtonTool("tsbVariableHeaderRowVerticalJustify")
        Dim StateButtonTool90 As New StateButtonTool("tsbVariableHeaderRowVerticalDistributed")
        Dim FontListTool2 As New FontListTool("tsbVariableHeaderFontName")
        Dim ComboBoxTool4 As New ComboBoxTool("tsbVariableHeaderFontSize")
        Dim StateButtonTool91 As New StateButtonTool("tsbVariableHeaderBold")
        Dim StateButtonTool92 As New StateButtonTool("tsbVariableHeaderItalic")
        Dim StateButtonTool93 As New StateButtonTool("tsbVariableHeaderUnderline")
        Dim StateButtonTool94 As New StateButtonTool("tsbVariableHeaderStrikeout")
        Dim ButtonTool227 As New ButtonTool("tsbVariableHeaderResetFont")
        Dim TextBoxTool9 As New TextBoxTool("tsbVariableHeaderCellText")
        Dim TextBoxTool10 As New TextBoxTool("tsbVariableHeaderCellColumnSpan")
        Dim TextBoxTool11 As New TextBoxTool("tsbVariableHeaderCellRowSpan")
        Dim TextBoxTool12 As New TextBoxTool("tsbVariableHeaderCellIndent")
        Dim StateButtonTool95 As New StateButtonTool("tsbVariableHeaderCellHorizontalLeft")
        Dim StateButtonTool96 As New StateButtonTool("tsbVariableHeaderCellHorizontalCenter")
        Dim StateButtonTool97 As New StateButtonTool("tsbVariableHeaderCellHorizontalRight")
        Dim StateButtonTool98 As New StateButtonTool("tsbVariableHeaderCellHorizontalJustify")
        Dim StateButtonTool99 As New StateButtonTool("tsbVariableHeaderCellHorizontalDistributed")
        Dim StateButtonTool100 As New StateButtonTool("tsbVariableHeaderCellVerticalTop")
        Dim StateButtonTool101 As New StateButtonTool("tsbVariableHeaderCellVerticalCenter")
        Dim StateButtonTool102 As New StateButtonTool("tsbVariableHeaderCellVerticalBottom")
        Dim StateButtonTool103 As New StateButtonTool("tsbVariableHeaderCellVerticalJustify")
        Dim StateButtonTool104 As New StateButtonTool("tsbVariableHeaderCellVerticalDistributed")
        Dim TextBoxTool13 As New TextBoxTool("tsbVariableFooterRowCount")
        Dim ComboBoxTool5 As New ComboBoxTool("tsbVariableFooterRowIndex")
        Dim TextBoxTool14 As New TextBoxTool("tsbVariableFooterRowHeight")
        Dim TextBoxTool15 As New TextBoxTool("tsbVariableFooterRowIndent")
        Dim StateButtonTool105 As New StateButtonTool("tsbVariableFooterRowVisible")
        Dim StateButtonTool106 As New StateButtonTool("tsbVariableFooterRowResizable")
        Dim StateButtonTool107 As New StateButtonTool("tsbVariableFooterRowHorizontalGeneral")
        Dim StateButtonTool108 As New StateButtonTool("tsbVariableFooterRowHorizontalLeft")
        Dim StateButtonTool109 As New StateButtonTool("tsbVariableFooterRowHorizontalCenter")
        Dim StateButtonTool110 As New StateButtonTool("tsbVariableFooterRowHorizontalRight")
        Dim StateButtonTool111 As New StateButtonTool("tsbVariableFooterRowHorizontalJustify")
        Dim StateButtonTool112 As New StateButtonTool("tsbVariableFooterRowHorizontalDistributed")
        Dim StateButtonTool113 As New StateButtonTool("tsbVariableFooterRowVerticalGeneral")
        Dim StateButtonTool114 As New StateButtonTool("tsbVariableFooterRowVerticalTop")
        Dim StateButtonTool115 As New StateButtonTool("tsbVariableFooterRowVerticalCenter")
        Dim StateButtonTool116 As New StateButtonTool("tsbVariableFooterRowVerticalBottom")
        Dim StateButtonTool117 As New StateButtonTool("tsbVariableFooterRowVerticalJustify")
        Dim StateButtonTool118 As New StateButtonTool("tsbVariableFooterRowVerticalDistributed")
        Dim FontListTool3 As New FontListTool("tsbVariableFooterFontName")
        Dim ComboBoxTool6 As New ComboBoxTool("tsbVariableFooterFontSize")
        Dim StateButtonTool119 As New StateButtonTool("tsbVariableFooterBold")
        Dim StateButtonTool120 As New StateButtonTool("tsbVariableFooterItalic")
        Dim StateButtonTool121 As New StateButtonTool("tsbVariableFooterUnderline")
        Dim ButtonTool228 As New ButtonTool("tsbVariableFooterResetFont")
        Dim TextBoxTool16 As New TextBoxTool("tsbVariableFooterCellText")
        Dim TextBoxTool17 As New TextBoxTool("tsbVariableFooterCellColumnSpan")
        Dim TextBoxTool18 As New TextBoxTool("tsbVariableFooterCellRowSpan")
        Dim TextBoxTool19 As New TextBoxTool("tsbVariableFooterCellIndent")
        Dim StateButtonTool122 As New StateButtonTool("tsbVariableFooterCellHorizontalLeft")
        Dim StateButtonTool123 As New StateButtonTool("tsbVariableFooterCellHorizontalCenter")
        Dim StateButtonTool124 As New StateButtonTool("tsbVariableFooterCellHorizontalRight")
        Dim StateButtonTool125 As New StateButtonTool("tsbVariableFooterCellHorizontalJustify")
        Dim StateButtonTool126 As New StateButtonTool("tsbVariableFooterCellHorizontalDistributed")
        Dim StateButtonTool127 As New StateButtonTool("tsbVariableFooterCellVerticalTop")
        Dim StateButtonTool128 As New StateButtonTool("tsbVariableFooterCellVerticalCenter")
        Dim StateButtonTool129 As New StateButtonTool("tsbVariableFooterCellVerticalBottom")
        Dim StateButtonTool130 As New StateButtonTool("tsbVariableFooterCellVerticalJustify")
        Dim StateButtonTool131 As New StateButtonTool("tsbVariableFooterCellVerticalDistributed")
        Dim TextBoxTool20 As New TextBoxTool("tsbCaseSize")
        Dim TextBoxTool21 As New TextBoxTool("tsbCaseIndent")
        Dim StateButtonTool132 As New StateButtonTool("tsbCaseVisible")
        Dim StateButtonTool133 As New StateButtonTool("tsbCaseResizable")
        Dim StateButtonTool134 As New StateButtonTool("tsbCaseLock")
        Dim StateButtonTool135 As New StateButtonTool("tsbCasePageBreak")
        Dim TextBoxTool22 As New TextBoxTool("tsbCaseHeaderColumnCount")
        Dim ComboBoxTool7 As New ComboBoxTool("tsbCaseHeaderColumnIndex")
        Dim TextBoxTool23 As New TextBoxTool("tsbCaseHeaderColumnWidth")
        Dim TextBoxTool24 As New TextBoxTool("tsbCaseHeaderColumnHeight")
        Dim TextBoxTool25 As New TextBoxTool("tsbCaseHeaderColumnIndent")
        Dim StateButtonTool136 As New StateButtonTool("tsbCaseHeaderColumnVisible")
        Dim StateButtonTool137 As New StateButtonTool("tsbCaseHeaderColumnResizable")
        Dim StateButtonTool138 As New StateButtonTool("tsbCaseHeaderColumnHorizontalGeneral")
        Dim StateButtonTool139 As New StateButtonTool("tsbCaseHeaderColumnHorizontalLeft")
        Dim StateButtonTool140 As New StateButtonTool("tsbCaseHeaderColumnHorizontalCenter")
        Dim StateButtonTool141 As New StateButtonTool("tsbCaseHeaderColumnHorizontalRight")
        Dim StateButtonTool142 As New StateButtonTool("tsbCaseHeaderColumnHorizontalJustify")
        Dim StateButtonTool143 As New StateButtonTool("tsbCaseHeaderColumnHorizontalDistributed")
        Dim StateButtonTool144 As New StateButtonTool("tsbCaseHeaderColumnVerticalGeneral")
        Dim StateButtonTool145 As New StateButtonTool("tsbCaseHeaderColumnVerticalTop")
        Dim StateButtonTool146 As New StateButtonTool("tsbCaseHeaderColumnVerticalCenter")
        Dim StateButtonTool147 As New StateButtonTool("tsbCaseHeaderColumnVerticalBottom")
        Dim StateButtonTool148 As New StateButtonTool("tsbCaseHeaderColumnVerticalJustify")
        Dim StateButtonTool149 As New StateButtonTool("tsbCaseHeaderColumnVerticalDistributed")
        Dim FontListTool4 As New FontListTool("tsbCaseHeaderFontName")
        Dim ComboBoxTool8 As New ComboBoxTool("tsbCaseHeaderFontSize")
        Dim StateButtonTool150 As New StateButtonTool("tsbCaseHeaderBold")
        Dim StateButtonTool151 As New StateButtonTool("tsbCaseHeaderItalic")
        Dim StateButtonTool152 As New StateButtonTool("tsbCaseHeaderUnderline")
        Dim ButtonTool229 As New ButtonTool("tsbCaseHeaderResetFont")
        Dim TextBoxTool26 As New TextBoxTool("tsbCaseHeaderCellText")
        Dim TextBoxTool27 As New TextBoxTool("tsbCaseHeaderCellColumnSpan")
        Dim TextBoxTool28 As New TextBoxTool("tsbCaseHeaderCellRowSpan")
        Dim TextBoxTool29 As New TextBoxTool("tsbCaseHeaderCellIndent")
        Dim StateButtonTool153 As New StateButtonTool("tsbCaseHeaderCellHorizontalLeft")
        Dim StateButtonTool154 As New StateButtonTool("tsbCaseHeaderCellHorizontalCenter")
        Dim StateButtonTool155 As New StateButtonTool("tsbCaseHeaderCellHorizontalRight")
        Dim StateButtonTool156 As New StateButtonTool("tsbCaseHeaderCellHorizontalJustify")
        Dim StateButtonTool157 As New StateButtonTool("tsbCaseHeaderCellHorizontalDistributed")
        Dim StateButtonTool158 As New StateButtonTool("tsbCaseHeaderCellVerticalTop")
        Dim StateButtonTool159 As New StateButtonTool("tsbCaseHeaderCellVerticalCenter")
        Dim StateButtonTool160 As New StateButtonTool("tsbCaseHeaderCellVerticalBottom")
        Dim StateButtonTool161 As New StateButtonTool("tsbCaseHeaderCellVerticalJustify")
        Dim StateButtonTool162 As New StateButtonTool("tsbCaseHeaderCellVerticalDistributed")
        Dim ButtonTool230 As New ButtonTool("tsbChartXAxis")
        Dim ButtonTool231 As New ButtonTool("tsbChartYAxis")
        Dim ButtonTool232 As New ButtonTool("tsbChartY2Axis")
        Dim StateButtonTool163 As New StateButtonTool("tsbFormatAutoWordSelection")
        Dim StateButtonTool164 As New StateButtonTool("tsbFormatHideSelection")
        Dim StateButtonTool165 As New StateButtonTool("tsbFormatShowSelectionMargin")
        Dim ButtonTool233 As New ButtonTool("tsbEditReplace")
        Dim StateButtonTool166 As New StateButtonTool("tsbSpellingAutoCheck")
        Dim PopupMenuTool20 As New PopupMenuTool("tsbSpelling")
        Dim ButtonTool234 As New ButtonTool("tsbSpellingLanguage")
        Dim StateButtonTool167 As New StateButtonTool("tsbScriptShowLineNumbers")
        Dim StateButtonTool168 As New StateButtonTool("tsbScriptShowWhitespaces")
        Dim StateButtonTool169 As New StateButtonTool("tsbScriptShowIndentationGuidelines")
        Dim StateButtonTool170 As New StateButtonTool("tsbScriptShowIndentationBlockBorders")
        Dim StateButtonTool171 As New StateButtonTool("tsbScriptShowIndicatorMargin")
        Dim StateButtonTool172 As New StateButtonTool("tsbScriptShowSelectionMargin")
        Dim StateButtonTool173 As New StateButtonTool("tsbScriptShowUserMargin")
        Dim StateButtonTool174 As New StateButtonTool("tsbScriptWordWrap")
        Dim StateButtonTool175 As New StateButtonTool("tsbScriptWordWrapMarginVisible")
        Dim PopupMenuTool21 As New PopupMenuTool("tsbScriptAutoIndentMode")
        Dim StateButtonTool176 As New StateButtonTool("tsbScriptAutoIndentModeNone")
        Dim StateButtonTool177 As New StateButtonTool("tsbScriptAutoIndentModeBlock")
        Dim StateButtonTool178 As New StateButtonTool("tsbScriptAutoIndentModeSmart")
        Dim StateButtonTool179 As New StateButtonTool("tsbScriptUseTabs")
        Dim StateButtonTool180 As New StateButtonTool("tsbScriptUseTabStops")
        Dim TextBoxTool30 As New TextBoxTool("tsbScriptTabSize")
        Dim StateButtonTool181 As New StateButtonTool("tsbScriptVirtualSpaceMode")
        Dim StateButtonTool182 As New StateButtonTool("tsbScriptTransparentSelection")
        Dim StateButtonTool183 As New StateButtonTool("tsbbScriptExtendSelectionToFarRight")
        Dim TextBoxTool31 As New TextBoxTool("tsbScriptSelectionMarginWidth")
        Dim PopupColorPickerTool4 As New PopupColorPickerTool("tsbScriptSelectionMarginForegroundColor")
        Dim PopupColorPickerTool5 As New PopupColorPickerTool("tsbScriptSelectionMarginBackgroundColor")
        Dim ButtonTool235 As New ButtonTool("tsbFileSaveAsBook")
        Dim ButtonTool236 As New ButtonTool("tsbFileSaveAsExcel")
        Dim ButtonTool237 As New ButtonTool("tsbFileSaveAsText")
        Dim ButtonTool238 As New ButtonTool("tsbFileSaveAsHTML")
        Dim ButtonTool239 As New ButtonTool("tsbFileSaveAsPDF")
        Dim ButtonTool240 As New ButtonTool("tsbFileSaveAsChart")
        Dim ButtonTool241 As New ButtonTool("tsbFileSaveAsPNG")
        Dim ButtonTool242 As New ButtonTool("tsbFileSaveAsJPG")
        Dim ButtonTool243 As New ButtonTool("tsbFileSaveAsData")
        Dim ButtonTool244 As New ButtonTool("tsbFileSaveAsGrid")
        Dim ButtonTool245 As New ButtonTool("tsbFileSaveAsReport")
        Dim ButtonTool246 As New ButtonTool("tsbFileSaveAsRTF")
        Dim ButtonTool247 As New ButtonTool("tsbFileSaveAsScript")
        Dim ButtonTool248 As New ButtonTool("tsbEditPasteAll")
        Dim ButtonTool249 As New ButtonTool("tsbEditPaste2")
        Dim StateButtonTool184 As New StateButtonTool("tsbFormatOrientationClockWise")
        Dim StateButtonTool185 As New StateButtonTool("tsbFormatOrientationCounterClockWise")
        Dim StateButtonTool186 As New StateButtonTool("tsbFormatOrientationTextUp")
        Dim StateButtonTool187 As New StateButtonTool("tsbFormatOrientationTextDown")
        Dim StateButtonTool188 As New StateButtonTool("tsbFormatOrientationVerticalText")
        Dim StateButtonTool189 As New StateButtonTool("tsbFormatGridlinesBoth")
        Dim StateButtonTool190 As New StateButtonTool("tsbFormatGrislinesHorizontal")
        Dim StateButtonTool191 As New StateButtonTool("tsbFormatGridlinesVertical")
        Dim StateButtonTool192 As New StateButtonTool("tsbFormatGridlinesNone")
        Dim StateButtonTool193 As New StateButtonTool("tsbSheetMarginsNormal")
        Dim StateButtonTool194 As New StateButtonTool("tsbSheetMarginsWide")
        Dim StateButtonTool195 As New StateButtonTool("tsbSheetMarginsNarrow")
        Dim StateButtonTool196 As New StateButtonTool("tsbSheetMarginsCustom")
        Dim StateButtonTool197 As New StateButtonTool("tsbSheetOrientationAuto")
        Dim StateButtonTool198 As New StateButtonTool("tsbSheetOrientationPortrait")
        Dim StateButtonTool199 As New StateButtonTool("tsbSheetOrientationLandscape")
        Dim ButtonTool250 As New ButtonTool("tsbSheetPrintArea")
        Dim ButtonTool251 As New ButtonTool("tsbSheetPrintAreaClear")
        Dim ButtonTool252 As New ButtonTool("tsbSheetHide")
        Dim ButtonTool253 As New ButtonTool("tsbSheetShow")
        Dim ButtonTool254 As New ButtonTool("tsbVariableAdd")
        Dim ButtonTool255 As New ButtonTool("tsbCaseAdd")
        Dim ButtonTool256 As New ButtonTool("tsbInsertPageBreak")
        Dim StateButtonTool200 As New StateButtonTool("tsbVariableInsertLeft")
        Dim StateButtonTool201 As New StateButtonTool("tsbVariableInsertRight")
        Dim StateButtonTool202 As New StateButtonTool("tsbVariableValidationRequired")
        Dim StateButtonTool203 As New StateButtonTool("tsbVariableValidationUnique")
        Dim StateButtonTool204 As New StateButtonTool("tsbVariableValidationRange")
        Dim StateButtonTool205 As New StateButtonTool("tsbVariableValidationList")
        Dim StateButtonTool206 As New StateButtonTool("tsbVariableValidationMessage")
        Dim PopupMenuTool22 As New PopupMenuTool("tsbVariableValidationFactor")
        Dim StateButtonTool207 As New StateButtonTool("tsbVariableValidationFactorAllow")
        Dim StateButtonTool208 As New StateButtonTool("tsbVariableValidationFactorDisallow")
        Dim StateButtonTool209 As New StateButtonTool("tsbVariableValidationFactorAutoAdd")
        Dim StateButtonTool210 As New StateButtonTool("tsbVariableValidationFactorIndexedItems")
        Dim StateButtonTool211 As New StateButtonTool("tsbVariableValidationFactorAllow")
        Dim StateButtonTool212 As New StateButtonTool("tsbVariableValidationFactorDisallow")
        Dim StateButtonTool213 As New StateButtonTool("tsbVariableValidationFactorAutoAdd")
        Dim StateButtonTool214 As New StateButtonTool("tsbVariableValidationFactorIndexedItems")
        Dim ButtonTool257 As New ButtonTool("tsbVariableValidate")
        Dim ButtonTool258 As New ButtonTool("tsbWindowFreezeCaseVariable")
        Dim ButtonTool259 As New ButtonTool("tsbWindowUnFreeze")
        Dim ButtonTool260 As New ButtonTool("tsbWindowCascade")
        Dim ButtonTool261 As New ButtonTool("tsbWindowTileHorizontal")
        Dim ButtonTool262 As New ButtonTool("tsbWindowTileVertical")
        Dim ButtonTool263 As New ButtonTool("tsbWindowArrangeIcons")
        Dim ListTool3 As New ListTool("tsbR.dataset.view.mru")
        Dim StateButtonTool215 As New StateButtonTool("tsbScriptAutoIndentModeNone")
        Dim StateButtonTool216 As New StateButtonTool("tsbScriptAutoIndentModeBlock")
        Dim StateButtonTool217 As New StateButtonTool("tsbScriptAutoIndentModeSmart")
        Dim ButtonTool264 As New ButtonTool("tsbProbability.Beta")
        Dim ButtonTool265 As New ButtonTool("tsbProbability.Binomial")
        Dim ButtonTool266 As New ButtonTool("tsbProbability.ChiSquare")
        Dim ButtonTool267 As New ButtonTool("tsbProbability.Exponential")
        Dim ButtonTool268 As New ButtonTool("tsbProbability.F")
        Dim ButtonTool269 As New ButtonTool("tsbProbability.Gamma")
        Dim ButtonTool270 As New ButtonTool("tsbProbability.Geometric")
        Dim ButtonTool271 As New ButtonTool("tsbProbability.Logistic")
        Dim ButtonTool272 As New ButtonTool("tsbProbability.LogNormal")
        Dim ButtonTool273 As New ButtonTool("tsbProbability.NegativeBinomial")
        Dim ButtonTool274 As New ButtonTool("tsbProbability.Normal")
        Dim ButtonTool275 As New ButtonTool("tsbProbability.Poisson")
        Dim ButtonTool276 As New ButtonTool("tsbProbability.T")
        Dim ButtonTool277 As New ButtonTool("tsbProbability.Triangular")
        Dim ButtonTool278 As New ButtonTool("tsbProbability.Uniform")
        Dim ButtonTool279 As New ButtonTool("tsbProbability.Weibull")
        Dim ButtonTool280 As New ButtonTool("tsbRandom.Binomial")
        Dim ButtonTool281 As New ButtonTool("tsbRandom.Exponential")
        Dim ButtonTool282 As New ButtonTool("tsbRandom.Gamma")
        Dim ButtonTool283 As New ButtonTool("tsbRandom.LogNormal")
        Dim ButtonTool284 As New ButtonTool("tsbRandom.Normal")
        Dim ButtonTool285 As New ButtonTool("tsbRandom.Pareto")
        Dim ButtonTool286 As New ButtonTool("tsbRandom.Poisson")
        Dim ButtonTool287 As New ButtonTool("tsbRandom.Triangular")
        Dim ButtonTool288 As New ButtonTool("tsbRandom.Uniform")
        Dim ButtonTool289 As New ButtonTool("tsbRandom.Beta")
        Dim ButtonTool290 As New ButtonTool("tsbRandom.Geometric")
        Dim ButtonTool291 As New ButtonTool("tsbRandom.Weibull")
        Dim ButtonTool292 As New ButtonTool("tsbR.test.ShapiroWilk")
        Dim ButtonTool293 As New ButtonTool("tsbR.test.ShapiroFrancia")
        Dim ButtonTool294 As New ButtonTool("tsbR.test.AndersonDarling")
        Dim ButtonTool295 As New ButtonTool("tsbR.test.CramerVonMises")
        Dim ButtonTool296 As New ButtonTool("tsbR.test.Lilliefors")
        Dim ButtonTool297 As New ButtonTool("tsbR.test.JarqueBera")
        Dim ButtonTool298 As New ButtonTool("tsbR.test.RobustJarqueBera")
        Dim ButtonTool299 As New ButtonTool("tsbR.test.SJTest")
        Dim ButtonTool300 As New ButtonTool("tsbR.test.RGOFLaplace")
        Dim ButtonTool301 As New ButtonTool("tsbSpellingLanguage")
        Dim PopupMenuTool23 As New PopupMenuTool("tsbSpellingSuggestion")
        Dim ButtonTool607 As New ButtonTool("tsbSpellingSuggestion1")
        Dim ButtonTool608 As New ButtonTool("tsbSpellingSuggestion2")
        Dim ButtonTool609 As New ButtonTool("tsbSpellingSuggestion3")
        Dim ButtonTool610 As New ButtonTool("tsbSpellingSuggestion4")
        Dim ButtonTool611 As New ButtonTool("tsbSpellingSuggestion5")
        Dim PopupMenuTool24 As New PopupMenuTool("tsbSpellingCorrect")
        Dim ButtonTool612 As New ButtonTool("tsbSpellingCorrect1")
        Dim ButtonTool613 As New ButtonTool("tsbSpellingCorrect2")
        Dim ButtonTool614 As New ButtonTool("tsbSpellingCorrect3")
        Dim ButtonTool615 As New ButtonTool("tsbSpellingCorrect4")
        Dim ButtonTool616 As New ButtonTool("tsbSpellingCorrect5")
        Dim PopupMenuTool25 As New PopupMenuTool("tsbSpellingSummary")
        Dim ButtonTool302 As New ButtonTool("tsbSpellingIgnore")
        Dim ButtonTool303 As New ButtonTool("tsbSpellingAutoCorrect")
        Dim ButtonTool304 As New ButtonTool("tsbSpellingNoSuggestion")
        Dim ButtonTool305 As New ButtonTool("tsbSpellingIgnore")
        Dim ButtonTool306 As New ButtonTool("tsbSpellingAutoCorrect")
        Dim ButtonTool307 As New ButtonTool("tsbSpellingNoSuggestion")
        Dim ButtonTool617 As New ButtonTool("tsbSpellingSuggestion1")
        Dim ButtonTool618 As New ButtonTool("tsbSpellingSuggestion2")
        Dim ButtonTool619 As New ButtonTool("tsbSpellingSuggestion3")
        Dim ButtonTool620 As New ButtonTool("tsbSpellingSuggestion4")
        Dim ButtonTool621 As New ButtonTool("tsbSpellingSuggestion5")
        Dim ButtonTool622 As New ButtonTool("tsbSpellingCorrect1")
        Dim ButtonTool623 As New ButtonTool("tsbSpellingCorrect2")
        Dim ButtonTool624 As New ButtonTool("tsbSpellingCorrect3")
        Dim ButtonTool625 As New ButtonTool("tsbSpellingCorrect4")
        Dim ButtonTool626 As New ButtonTool("tsbSpellingCorrect5")
        Dim PopupMenuTool26 As New PopupMenuTool("tsbContextReport")
        Dim PopupMenuTool28 As New PopupMenuTool("tsbSpellingSuggestion")
        Dim PopupMenuTool29 As New PopupMenuTool("tsbSpellingCorrect")
        Dim ButtonTool627 As New ButtonTool("tsbSpellingIgnore")
        Dim ButtonTool628 As New ButtonTool("tsbSpellingAutoCorrect")
        Dim ButtonTool629 As New ButtonTool("tsbSpellingNoSuggestion")
        Dim ButtonTool308 As New ButtonTool("tsbSpellingLanguage")
        Dim ButtonTool309 As New ButtonTool("tsbEditCut")
        Dim ButtonTool310 As New ButtonTool("tsbEditCopy")
        Dim ButtonTool311 As New ButtonTool("tsbEditPaste2")
        Dim PopupMenuTool30 As New PopupMenuTool("tsbContextScript")
        Dim ButtonTool312 As New ButtonTool("tsbEditCut")
        Dim ButtonTool313 As New ButtonTool("tsbEditCopy")
        Dim ButtonTool314 As New ButtonTool("tsbEditPaste2")
        Dim ButtonTool315 As New ButtonTool("tsbR.script.run")
        Dim PopupMenuTool31 As New PopupMenuTool("tsbContextOutput")
        Dim ButtonTool316 As New ButtonTool("tsbEditCopy")
        Dim ButtonTool317 As New ButtonTool("tsbEditClear")
        Dim PopupMenuTool32 As New PopupMenuTool("tsbContextGrid")
        Dim ButtonTool318 As New ButtonTool("tsbEditCopy")
        Dim ButtonTool319 As New ButtonTool("tsbFileSaveAsExcel")
        Dim PopupMenuTool33 As New PopupMenuTool("msContextCell")
        Dim ButtonTool320 As New ButtonTool("tsbEditCut")
        Dim ButtonTool321 As New ButtonTool("tsbEditCopy")
        Dim PopupMenuTool34 As New PopupMenuTool("tsbEditPaste")
        Dim ButtonTool322 As New ButtonTool("tsbEditClear")
        Dim ButtonTool323 As New ButtonTool("tsbEditPinToVariableHeader")
        Dim ButtonTool324 As New ButtonTool("tsbEditPinToCaseHeader")
        Dim ButtonTool325 As New ButtonTool("tsbEditComment")
        Dim ButtonTool326 As New ButtonTool("tsbCellInsert")
        Dim ButtonTool327 As New ButtonTool("tsbCellDelete")
        Dim ButtonTool328 As New ButtonTool("tsbEditPinToVariableHeader")
        Dim ButtonTool329 As New ButtonTool("tsbEditPinToCaseHeader")
        Dim PopupMenuTool35 As New PopupMenuTool("msContextVariable")
        Dim ButtonTool330 As New ButtonTool("tsbEditCut")
        Dim ButtonTool331 As New ButtonTool("tsbEditCopy")
        Dim PopupMenuTool36 As New PopupMenuTool("tsbEditPaste")
        Dim ButtonTool332 As New ButtonTool("tsbVariableAdd")
        Dim ButtonTool333 As New ButtonTool("tsbVariableFormat")
        Dim ButtonTool334 As New ButtonTool("tsbVariableSpecifications")
        Dim ButtonTool335 As New ButtonTool("tsbVariableWidth")
        Dim ButtonTool336 As New ButtonTool("tsbVariableRecode")
        Dim PopupMenuTool37 As New PopupMenuTool("msContextCase")
        Dim ButtonTool337 As New ButtonTool("tsbEditCut")
        Dim ButtonTool338 As New ButtonTool("tsbEditCopy")
        Dim PopupMenuTool38 As New PopupMenuTool("tsbEditPaste")
        Dim ButtonTool339 As New ButtonTool("tsbCaseAdd")
        Dim ButtonTool340 As New ButtonTool("tsbCaseHeight")
        Dim TextBoxTool32 As New TextBoxTool("tsbCaseName")
        Dim PopupMenuTool39 As New PopupMenuTool("msContextSheet")
        Dim ButtonTool341 As New ButtonTool("tsbEditCopy")
        Dim PopupMenuTool40 As New PopupMenuTool("tsbEditPaste")
        Dim ButtonTool342 As New ButtonTool("tsbSheetFormat")
        Dim ButtonTool343 As New ButtonTool("tsbSheetSort")
        Dim PopupMenuTool41 As New PopupMenuTool("msContextSheetTab")
        Dim ButtonTool344 As New ButtonTool("tsbSheetInsert")
        Dim TextBoxTool33 As New TextBoxTool("tsbSheetName")
        Dim ButtonTool345 As New ButtonTool("tsbSheetCopy")
        Dim ButtonTool346 As New ButtonTool("tsbSheetMove")
        Dim PopupMenuTool42 As New PopupMenuTool("tsbSheetHideShow")
        Dim PopupMenuTool43 As New PopupMenuTool("msProjectContextManager")
        Dim StateButtonTool218 As New StateButtonTool("tbsProjectViewRightPane")
        Dim ButtonTool347 As New ButtonTool("tsbProjectFormat")
        Dim StateButtonTool219 As New StateButtonTool("tbsProjectViewRightPane")
        Dim ButtonTool348 As New ButtonTool("tsbProjectFormat")
        Dim PopupMenuTool44 As New PopupMenuTool("msProjectContextRightPane")
        Dim StateButtonTool220 As New StateButtonTool("tsbProjectViewIconDetails")
        Dim StateButtonTool221 As New StateButtonTool("tsbProjectViewIconLarge")
        Dim StateButtonTool222 As New StateButtonTool("tsbProjectViewIconList")
        Dim StateButtonTool223 As New StateButtonTool("tsbProjectViewIconThumbnails")
        Dim StateButtonTool224 As New StateButtonTool("tsbProjectViewIconTiles")
        Dim StateButtonTool225 As New StateButtonTool("tsbProjectViewSortByName")
        Dim StateButtonTool226 As New StateButtonTool("tsbProjectViewSortByTitle")
        Dim StateButtonTool227 As New StateButtonTool("tsbProjectViewSortBySize")
        Dim StateButtonTool228 As New StateButtonTool("tsbProjectViewSortByType")
        Dim StateButtonTool229 As New StateButtonTool("tsbProjectViewSortByDate")
        Dim StateButtonTool230 As New StateButtonTool("tsbProjectViewSortByOriginalOrder")
        Dim ButtonTool349 As New ButtonTool("tsbProjectFormat")
        Dim StateButtonTool231 As New StateButtonTool("tsbProjectViewIconDetails")
        Dim StateButtonTool232 As New StateButtonTool("tsbProjectViewIconLarge")
        Dim StateButtonTool233 As New StateButtonTool("tsbProjectViewIconList")
        Dim StateButtonTool234 As New StateButtonTool("tsbProjectViewIconThumbnails")
        Dim StateButtonTool235 As New StateButtonTool("tsbProjectViewIconTiles")
        Dim StateButtonTool236 As New StateButtonTool("tsbProjectViewSortByName")
        Dim StateButtonTool237 As New StateButtonTool("tsbProjectViewSortByTitle")
        Dim StateButtonTool238 As New StateButtonTool("tsbProjectViewSortBySize")
        Dim StateButtonTool239 As New StateButtonTool("tsbProjectViewSortByType")
        Dim StateButtonTool240 As New StateButtonTool("tsbProjectViewSortByDate")
        Dim StateButtonTool241 As New StateButtonTool("tsbProjectViewSortByOriginalOrder")
        Dim PopupMenuTool45 As New PopupMenuTool("msProjectContextFolderBook")
        Dim ButtonTool350 As New ButtonTool("tsbFileNew")
        Dim ButtonTool351 As New ButtonTool("tsbFileOpen")
        Dim ButtonTool352 As New ButtonTool("tsbFileSaveAll")
        Dim ButtonTool353 As New ButtonTool("tsbFileCloseAll")
        Dim PopupMenuTool46 As New PopupMenuTool("msProjectContextFolderChart")
        Dim ButtonTool354 As New ButtonTool("tsbFileNewChart")
        Dim ButtonTool355 As New ButtonTool("tsbFileSaveAll")
        Dim ButtonTool356 As New ButtonTool("tsbFileCloseAll")
        Dim PopupMenuTool47 As New PopupMenuTool("msProjectContextFolderReport")
        Dim ButtonTool357 As New ButtonTool("tsbFileSaveAll")
        Dim ButtonTool358 As New ButtonTool("tsbFileCloseAll")
        Dim PopupMenuTool48 As New PopupMenuTool("msProjectContextFolderScript")
        Dim ButtonTool359 As New ButtonTool("tsbFileNewScript")
        Dim ButtonTool360 As New ButtonTool("tsbFileSaveAll")
        Dim ButtonTool361 As New ButtonTool("tsbFileCloseAll")
        Dim PopupMenuTool49 As New PopupMenuTool("msProjectContextFolderMisc")
        Dim ButtonTool362 As New ButtonTool("tsbFileSaveAll")
        Dim ButtonTool363 As New ButtonTool("tsbFileCloseAll")
        Dim PopupMenuTool50 As New PopupMenuTool("msProjectContextBook")
        Dim ButtonTool364 As New ButtonTool("tsbFileSave")
        Dim ButtonTool365 As New ButtonTool("tsbFileClose")
        Dim ButtonTool366 As New ButtonTool("tsbFileProperty")
        Dim ButtonTool367 As New ButtonTool("tsbPrint")
        Dim PopupMenuTool51 As New PopupMenuTool("msProjectContextSheet")
        Dim ButtonTool368 As New ButtonTool("tsbProjectPaste")
        Dim ButtonTool369 As New ButtonTool("tsbSheetFormat")
        Dim TextBoxTool34 As New TextBoxTool("tsbSheetName")
        Dim ButtonTool370 As New ButtonTool("tsbProjectPaste")
        Dim PopupMenuTool52 As New PopupMenuTool("msProjectContextVariable")
        Dim ButtonTool371 As New ButtonTool("tsbProjectPaste")
        Dim ButtonTool372 As New ButtonTool("tsbProjectVariableInsertCopied")
        Dim ButtonTool373 As New ButtonTool("tsbVariableFormat")
        Dim ButtonTool374 As New ButtonTool("tsbProjectVariableInsertCopied")
        Dim PopupMenuTool53 As New PopupMenuTool("msProjectContextMatrices")
        Dim ButtonTool375 As New ButtonTool("tsbMatrixCreate")
        Dim ButtonTool376 As New ButtonTool("tsbProjectPaste")
        Dim PopupMenuTool54 As New PopupMenuTool("msProjectContextMatrix")
        Dim ButtonTool377 As New ButtonTool("tsbMatrixDelete")
        Dim ButtonTool378 As New ButtonTool("tsbProjectPaste")
        Dim PopupMenuTool55 As New PopupMenuTool("msProjectContextVectors")
        Dim ButtonTool379 As New ButtonTool("tsbVectorCreate")
        Dim ButtonTool380 As New ButtonTool("tsbProjectPaste")
        Dim PopupMenuTool56 As New PopupMenuTool("msProjectContextVector")
        Dim ButtonTool381 As New ButtonTool("tsbVectorDelete")
        Dim ButtonTool382 As New ButtonTool("tsbProjectPaste")
        Dim PopupMenuTool57 As New PopupMenuTool("msProjectContextChart")
        Dim ButtonTool383 As New ButtonTool("tsbFileSave")
        Dim ButtonTool384 As New ButtonTool("tsbFileClose")
        Dim ButtonTool385 As New ButtonTool("tsbPrint")
        Dim PopupMenuTool58 As New PopupMenuTool("msProjectContextReport")
        Dim ButtonTool386 As New ButtonTool("tsbFileSave")
        Dim ButtonTool387 As New ButtonTool("tsbFileClose")
        Dim ButtonTool388 As New ButtonTool("tsbPrint")
        Dim PopupMenuTool59 As New PopupMenuTool("msProjectContextScript")
        Dim ButtonTool389 As New ButtonTool("tsbFileSave")
        Dim ButtonTool390 As New ButtonTool("tsbFileClose")
        Dim PopupMenuTool60 As New PopupMenuTool("msProjectContextGrid")
        Dim ButtonTool391 As New ButtonTool("tsbFileSave")
        Dim ButtonTool392 As New ButtonTool("tsbFileClose")
        Dim ButtonTool393 As New ButtonTool("tsbPrint")
        Dim PopupMenuTool61 As New PopupMenuTool("msProjectContextCommandWindow")
        Dim StateButtonTool242 As New StateButtonTool("tsbViewCommandWindow")
        Dim PopupMenuTool62 As New PopupMenuTool("msProjectContextCommandHistory")
        Dim StateButtonTool243 As New StateButtonTool("tsbViewCommandHistory")
        Dim ButtonTool394 As New ButtonTool("tsbR.history.execute")
        Dim PopupMenuTool63 As New PopupMenuTool("msProjectContextErrorList")
        Dim StateButtonTool244 As New StateButtonTool("tsbViewErrorList")
        Dim PopupMenuTool64 As New PopupMenuTool("msProjectContextWeb")
        Dim StateButtonTool245 As New StateButtonTool("tsbViewBrowserWindow")
        Dim ButtonTool395 As New ButtonTool("tsbFileNew")
        Dim ButtonTool396 As New ButtonTool("tsbFileNewItem")
        Dim ButtonTool397 As New ButtonTool("tsbFileOpen")
        Dim ButtonTool398 As New ButtonTool("tsbFileOpenODBC")
        Dim ButtonTool399 As New ButtonTool("tsbFileSave")
        Dim PopupMenuTool65 As New PopupMenuTool("tsbFileSaveAs")
        Dim ButtonTool400 As New ButtonTool("tsbFileSaveAll")
        Dim ButtonTool401 As New ButtonTool("tsbFileClose")
        Dim ButtonTool402 As New ButtonTool("tsbFileCloseAll")
        Dim ButtonTool403 As New ButtonTool("tsbFileProperty")
        Dim ButtonTool404 As New ButtonTool("tsbPrint")
        Dim ButtonTool405 As New ButtonTool("tsbFilePrintPreview")
        Dim ButtonTool406 As New ButtonTool("tsbFilePageSetup")
        Dim ButtonTool407 As New ButtonTool("tsbFileExport")
        Dim ButtonTool408 As New ButtonTool("tsbFileOptions")
        Dim ButtonTool409 As New ButtonTool("tsbFileExit")
        Dim ListTool4 As New ListTool("tsbFileMRUList")
        Dim ButtonTool410 As New ButtonTool("tsbFileSave")
        Dim PopupControlContainerTool3 As New PopupControlContainerTool("tsbEditUndo")
        Dim PopupControlContainerTool4 As New PopupControlContainerTool("tsbEditRedo")
        Dim ContextualTabGroup1 As New ContextualTabGroup("ContextSheet")
        Dim ContextualTabGroup2 As New ContextualTabGroup("ContextVariable")
        Dim ContextualTabGroup3 As New ContextualTabGroup("ContextCase")
        Dim ContextualTabGroup4 As New ContextualTabGroup("ContextR2")
        Dim ContextualTabGroup5 As New ContextualTabGroup("ContextChart")
        Dim ContextualTabGroup6 As New ContextualTabGroup("ContextGrid")
        Dim ContextualTabGroup7 As New ContextualTabGroup("ContextReport")
        Dim ContextualTabGroup8 As New ContextualTabGroup("ContextScript")
        Dim ContextualTabGroup9 As New ContextualTabGroup("ContextSpelling")
        Dim RibbonTab1 As New RibbonTab("Home")
        Dim RibbonGroup1 As New RibbonGroup("Clipboard")
        Dim PopupMenuTool66 As New PopupMenuTool("tsbEditPaste")
        Dim ButtonTool411 As New ButtonTool("tsbEditCut")
        Dim ButtonTool412 As New ButtonTool("tsbEditCopy")
        Dim ButtonTool413 As New ButtonTool("tsbEditDeleteClipboard")
        Dim PopupControlContainerTool5 As New PopupControlContainerTool("tsbEditUndo")
        Dim PopupControlContainerTool6 As New PopupControlContainerTool("tsbEditRedo")
        Dim RibbonGroup2 As New RibbonGroup("TextFormatting")
        Dim FontListTool5 As New FontListTool("tsbFormatFontName")
        Dim ComboBoxTool9 As New ComboBoxTool("tsbFormatFontSize")
        Dim StateButtonTool246 As New StateButtonTool("tsbFormatBold")
        Dim StateButtonTool247 As New StateButtonTool("tsbFormatItalic")
        Dim StateButtonTool248 As New StateButtonTool("tsbFormatUnderline")
        Dim StateButtonTool249 As New StateButtonTool("tsbFormatStrikeout")
        Dim PopupColorPickerTool6 As New PopupColorPickerTool("tsbFormatFontColor")
        Dim PopupColorPickerTool7 As New PopupColorPickerTool("tsbFormatFillColor")
        Dim ButtonTool414 As New ButtonTool("tsbFormatResetFont")
        Dim RibbonGroup3 As New RibbonGroup("Alignment")
        Dim StateButtonTool250 As New StateButtonTool("tsbFormatHorizontalGeneral")
        Dim StateButtonTool251 As New StateButtonTool("tsbFormatHorizontalLeft")
        Dim StateButtonTool252 As New StateButtonTool("tsbFormatHorizontalCenter")
        Dim StateButtonTool253 As New StateButtonTool("tsbFormatHorizontalRight")
        Dim StateButtonTool254 As New StateButtonTool("tsbFormatHorizontalJustify")
        Dim StateButtonTool255 As New StateButtonTool("tsbFormatHorizontalDistributed")
        Dim StateButtonTool256 As New StateButtonTool("tsbFormatVerticalGeneral")
        Dim StateButtonTool257 As New StateButtonTool("tsbFormatVerticalTop")
        Dim StateButtonTool258 As New StateButtonTool("tsbFormatVerticalCenter")
        Dim StateButtonTool259 As New StateButtonTool("tsbFormatVerticalBottom")
        Dim StateButtonTool260 As New StateButtonTool("tsbFormatVerticalJustify")
        Dim StateButtonTool261 As New StateButtonTool("tsbFormatVerticalDistributed")
        Dim StateButtonTool262 As New StateButtonTool("tsbFormatMerge")
        Dim StateButtonTool263 As New StateButtonTool("tsbFormatWordWrap")
        Dim PopupMenuTool67 As New PopupMenuTool("tsbFormatOrientation")
        Dim RibbonGroup4 As New RibbonGroup("Cells")
        Dim PopupMenuTool68 As New PopupMenuTool("tsbSheetColumnInsert")
        Dim ButtonTool415 As New ButtonTool("tsbCellInsert")
        Dim ButtonTool416 As New ButtonTool("tsbCellDelete")
        Dim ButtonTool417 As New ButtonTool("tsbVariableFormat")
        Dim RibbonGroup5 As New RibbonGroup("DataType")
        Dim ButtonTool418 As New ButtonTool("tsbVariableDataType")
        Dim RibbonGroup6 As New RibbonGroup("Edit")
        Dim ButtonTool419 As New ButtonTool("tsbEditFill")
        Dim ButtonTool420 As New ButtonTool("tsbEditClear")
        Dim ButtonTool421 As New ButtonTool("tsbEditFind")
        Dim ButtonTool422 As New ButtonTool("tsbEditFindNext")
        Dim ButtonTool423 As New ButtonTool("tsbEditGoto")
        Dim ButtonTool424 As New ButtonTool("tsbEditGotoVariable")
        Dim ButtonTool425 As New ButtonTool("tsbEditComment")
        Dim ButtonTool426 As New ButtonTool("tsbFormula")
        Dim PopupMenuTool69 As New PopupMenuTool("tsbEditSortFilter")
        Dim RibbonTab2 As New RibbonTab("Data")
        Dim RibbonGroup7 As New RibbonGroup("Import")
        Dim ButtonTool427 As New ButtonTool("tsbFileImportText")
        Dim ButtonTool428 As New ButtonTool("tsbFileImportExcel")
        Dim ButtonTool429 As New ButtonTool("tsbFileOpenODBC")
        Dim ButtonTool430 As New ButtonTool("tsbR.dataset.import")
        Dim PopupMenuTool70 As New PopupMenuTool("tsbR.dataset.view")
        Dim RibbonGroup8 As New RibbonGroup("Export")
        Dim ButtonTool431 As New ButtonTool("tsbFileExport")
        Dim ButtonTool432 As New ButtonTool("tsbSheetExport")
        Dim ButtonTool433 As New ButtonTool("tsbR.dataset.export")
        Dim RibbonGroup9 As New RibbonGroup("Variable")
        Dim PopupMenuTool71 As New PopupMenuTool("tsbVariableInsert")
        Dim ButtonTool434 As New ButtonTool("tsbVariableCopy")
        Dim ButtonTool435 As New ButtonTool("tsbVariableCopyProperty")
        Dim ButtonTool436 As New ButtonTool("tsbVariableMove")
        Dim ButtonTool437 As New ButtonTool("tsbVariableList")
        Dim ButtonTool438 As New ButtonTool("tsbVariableWidth")
        Dim ButtonTool439 As New ButtonTool("tsbVariableRange")
        Dim ButtonTool440 As New ButtonTool("tsbVariableAutoComplete")
        Dim PopupMenuTool72 As New PopupMenuTool("tsbVariableValidation")
        Dim ButtonTool441 As New ButtonTool("tsbVariableFormat")
        Dim ButtonTool442 As New ButtonTool("tsbVariableSpecifications")
        Dim RibbonGroup10 As New RibbonGroup("Case")
        Dim ButtonTool443 As New ButtonTool("tsbCaseCopy")
        Dim ButtonTool444 As New ButtonTool("tsbCaseMove")
        Dim ButtonTool445 As New ButtonTool("tsbCaseHeight")
        Dim TextBoxTool35 As New TextBoxTool("tsbCaseName")
        Dim RibbonGroup11 As New RibbonGroup("Sheet")
        Dim ButtonTool446 As New ButtonTool("tsbSheetInsert")
        Dim ButtonTool447 As New ButtonTool("tsbSheetCopy")
        Dim ButtonTool448 As New ButtonTool("tsbSheetMove")
        Dim TextBoxTool36 As New TextBoxTool("tsbSheetName")
        Dim ButtonTool631 As New ButtonTool("tsbSheetRename")
        Dim ButtonTool449 As New ButtonTool("tsbSheetSplit")
        Dim ButtonTool450 As New ButtonTool("tsbSheetSubset")
        Dim ButtonTool451 As New ButtonTool("tsbSheetMerge")
        Dim ButtonTool452 As New ButtonTool("tsbSheetTranspose")
        Dim PopupMenuTool73 As New PopupMenuTool("tsbSheetHideShow")
        Dim ButtonTool453 As New ButtonTool("tsbBookFormat")
        Dim RibbonGroup12 As New RibbonGroup("Sort")
        Dim ButtonTool454 As New ButtonTool("tsbSheetSort")
        Dim StateButtonTool264 As New StateButtonTool("tsbVariableAutoSort")
        Dim StateButtonTool265 As New StateButtonTool("tsbVariableAutoFilter")
        Dim StateButtonTool266 As New StateButtonTool("tsbDataFilter")
        Dim RibbonGroup13 As New RibbonGroup("Outline")
        Dim ButtonTool455 As New ButtonTool("tsbSheetGroup")
        Dim ButtonTool456 As New ButtonTool("tsbSheetUngroup")
        Dim StateButtonTool267 As New StateButtonTool("tsbEditShowCollapser")
        Dim RibbonTab3 As New RibbonTab("Transform")
        Dim RibbonGroup14 As New RibbonGroup("Compute")
        Dim ButtonTool457 As New ButtonTool("tsbFormula")
        Dim ButtonTool458 As New ButtonTool("tsbVariableRecode")
        Dim ButtonTool459 As New ButtonTool("tsbVariableStack")
        Dim ButtonTool460 As New ButtonTool("tsbVariableUnstack")
        Dim ButtonTool461 As New ButtonTool("tsbVariableTranspose")
        Dim RibbonGroup15 As New RibbonGroup("Vectors")
        Dim ButtonTool462 As New ButtonTool("tsbVectorCreate")
        Dim ButtonTool463 As New ButtonTool("tsbVectorDelete")
        Dim ButtonTool464 As New ButtonTool("tsbVectorCompute")
        Dim ButtonTool465 As New ButtonTool("tsbVectorArithmetic")
        Dim ButtonTool466 As New ButtonTool("tsbVectorCopyToColumn")
        Dim ButtonTool467 As New ButtonTool("tsbVariableCopyToVector")
        Dim RibbonGroup16 As New RibbonGroup("Matrices")
        Dim ButtonTool468 As New ButtonTool("tsbMatrixCreate")
        Dim ButtonTool469 As New ButtonTool("tsbMatrixDelete")
        Dim ButtonTool470 As New ButtonTool("tsbMatrixCompute")
        Dim ButtonTool471 As New ButtonTool("tsbMatrixArithmetic")
        Dim ButtonTool472 As New ButtonTool("tsbMatrixCopyToColumn")
        Dim ButtonTool473 As New ButtonTool("tsbVariableCopyToMatrix")
        Dim RibbonTab4 As New RibbonTab("Statistics")
        Dim RibbonGroup17 As New RibbonGroup("Summary")
        Dim ButtonTool474 As New ButtonTool("tsbStatSummaryDesc")
        Dim ButtonTool475 As New ButtonTool("tsbStatSummaryFreq")
        Dim ButtonTool476 As New ButtonTool("tsbStatSummaryTable")
        Dim RibbonGroup18 As New RibbonGroup("Parametric")
        Dim ButtonTool477 As New ButtonTool("tsbStatOneTTest")
        Dim ButtonTool478 As New ButtonTool("tsbStatOneZTest")
        Dim ButtonTool479 As New ButtonTool("tsbStatPairedTTest")
        Dim ButtonTool480 As New ButtonTool("tsbStatUnpairedTTest")
        Dim ButtonTool481 As New ButtonTool("tsbStatFTest")
        Dim ButtonTool482 As New ButtonTool("tsbStatTwoKSTest")
        Dim ButtonTool483 As New ButtonTool("tsbStatOneKSTest")
        Dim RibbonGroup19 As New RibbonGroup("NonParametric")
        Dim ButtonTool484 As New ButtonTool("tsbStatKW")
        Dim ButtonTool485 As New ButtonTool("tsbStatMW")
        Dim ButtonTool486 As New ButtonTool("tsbStatRhoK")
        Dim ButtonTool487 As New ButtonTool("tsbStatRhoS")
        Dim ButtonTool488 As New ButtonTool("tsbStatSign")
        Dim ButtonTool489 As New ButtonTool("tsbStatWOne")
        Dim ButtonTool490 As New ButtonTool("tsbStatWPair")
        Dim RibbonGroup20 As New RibbonGroup("Count")
        Dim ButtonTool491 As New ButtonTool("tsbStatBowker")
        Dim ButtonTool492 As New ButtonTool("tsbStatLikelihoodRatio")
        Dim ButtonTool493 As New ButtonTool("tsbStatMcNemar")
        Dim ButtonTool494 As New ButtonTool("tsbStatPearson")
        Dim RibbonGroup21 As New RibbonGroup("Anova")
        Dim ButtonTool495 As New ButtonTool("tsbStatOneWayAnova")
        Dim ButtonTool496 As New ButtonTool("tsbStatOneWayRanova")
        Dim ButtonTool497 As New ButtonTool("tsbStatTwoWayAnova")
        Dim ButtonTool498 As New ButtonTool("tsbStatTwoWayRanova")
        Dim ButtonTool499 As New ButtonTool("tsbStatTwoWayRanovaTwo")
        Dim RibbonGroup22 As New RibbonGroup("Regression")
        Dim ButtonTool500 As New ButtonTool("tsbStatCorrelation")
        Dim ButtonTool501 As New ButtonTool("tsbStatRegression")
        Dim ButtonTool502 As New ButtonTool("tsbStatGLM")
        Dim RibbonGroup23 As New RibbonGroup("Multivariate")
        Dim ButtonTool503 As New ButtonTool("tsbStatCA")
        Dim ButtonTool504 As New ButtonTool("tsbStatHCA")
        Dim ButtonTool505 As New ButtonTool("tsbStatPCA")
        Dim RibbonGroup24 As New RibbonGroup("Distributions")
        Dim PopupMenuTool74 As New PopupMenuTool("tsbProbability")
        Dim PopupMenuTool75 As New PopupMenuTool("tsbRandom")
        Dim RibbonTab5 As New RibbonTab("Graph")
        Dim RibbonGroup25 As New RibbonGroup("Chart")
        Dim ButtonTool506 As New ButtonTool("tsbChartNew")
        Dim ButtonTool507 As New ButtonTool("tsbFileNewChart")
        Dim PopupGalleryTool1 As New PopupGalleryTool("tsbChartGallery")
        Dim PopupGalleryTool2 As New PopupGalleryTool("tsbChartGallery")
        Dim RibbonTab6 As New RibbonTab("RAnalyze")
        Dim RibbonGroup26 As New RibbonGroup("RMeans")
        Dim ButtonTool508 As New ButtonTool("tsbR.t.test.one")
        Dim ButtonTool509 As New ButtonTool("tsbR.t.test.two")
        Dim ButtonTool510 As New ButtonTool("tsbR.t.test.paired")
        Dim ButtonTool511 As New ButtonTool("tsbR.wilcox.test.one")
        Dim ButtonTool512 As New ButtonTool("tsbR.wilcox.test.two")
        Dim ButtonTool513 As New ButtonTool("tsbR.pairwise.t.test")
        Dim RibbonGroup27 As New RibbonGroup("RVariances")
        Dim ButtonTool514 As New ButtonTool("tsbR.var.test")
        Dim ButtonTool515 As New ButtonTool("tsbR.ansari.test")
        Dim ButtonTool516 As New ButtonTool("tsbR.mood.test")
        Dim ButtonTool517 As New ButtonTool("tsbR.bartlett.test")
        Dim ButtonTool518 As New ButtonTool("tsbR.fligner.test")
        Dim ButtonTool519 As New ButtonTool("tsbR.leveneTest")
        Dim RibbonGroup28 As New RibbonGroup("RAnova")
        Dim ButtonTool520 As New ButtonTool("tsbR.kruskal.test")
        Dim ButtonTool521 As New ButtonTool("tsbR.friedman.test")
        Dim ButtonTool522 As New ButtonTool("tsbR.oneway.test")
        Dim ButtonTool523 As New ButtonTool("tsbR.anova")
        Dim ButtonTool524 As New ButtonTool("tsbR.manova")
        Dim RibbonGroup29 As New RibbonGroup("RModels")
        Dim ButtonTool525 As New ButtonTool("tsbR.lm")
        Dim ButtonTool526 As New ButtonTool("tsbR.glm")
        Dim ButtonTool527 As New ButtonTool("tsbR.glm.logistic")
        Dim ButtonTool528 As New ButtonTool("tsbR.glm.probit")
        Dim ButtonTool529 As New ButtonTool("tsbR.glm.loglinear")
        Dim ButtonTool530 As New ButtonTool("tsbR.loess")
        Dim ButtonTool531 As New ButtonTool("tsbR.cor")
        Dim ButtonTool532 As New ButtonTool("tsbR.cor.test")
        Dim RibbonGroup30 As New RibbonGroup("RCounts")
        Dim ButtonTool533 As New ButtonTool("tsbR.chisq.test")
        Dim ButtonTool534 As New ButtonTool("tsbR.fisher.test")
        Dim ButtonTool535 As New ButtonTool("tsbR.mcnemar.test")
        Dim ButtonTool536 As New ButtonTool("tsbR.mantelhaen.test")
        Dim ButtonTool537 As New ButtonTool("tsbR.binom.test")
        Dim ButtonTool538 As New ButtonTool("tsbR.prop.test.one")
        Dim ButtonTool539 As New ButtonTool("tsbR.prop.test.two")
        Dim RibbonGroup31 As New RibbonGroup("RNormality")
        Dim ButtonTool540 As New ButtonTool("tsbR.shapiro.test")
        Dim PopupMenuTool76 As New PopupMenuTool("tsbR.normality")
        Dim ButtonTool541 As New ButtonTool("tsbR.qplot.RQQPlot")
        Dim ButtonTool542 As New ButtonTool("tsbR.qplot.QQNorm")
        Dim RibbonGroup32 As New RibbonGroup("RTables")
        Dim ButtonTool543 As New ButtonTool("tsbR.table")
        Dim ButtonTool544 As New ButtonTool("tsbR.table.stats")
        Dim ButtonTool545 As New ButtonTool("tsbR.xtabs")
        Dim ButtonTool546 As New ButtonTool("tsbR.summary")
        Dim ButtonTool547 As New ButtonTool("tsbR.Facto")
        Dim RibbonTab7 As New RibbonTab("RManage")
        Dim RibbonGroup33 As New RibbonGroup("RScript")
        Dim ButtonTool548 As New ButtonTool("tsbFileNewScript")
        Dim ButtonTool549 As New ButtonTool("tsbR.script.run")
        Dim ButtonTool550 As New ButtonTool("tsbR.history.execute")
        Dim ButtonTool551 As New ButtonTool("tsbR.help")
        Dim RibbonTab8 As New RibbonTab("View")
        Dim RibbonGroup34 As New RibbonGroup("Panes")
        Dim StateButtonTool268 As New StateButtonTool("tsbViewProject")
        Dim StateButtonTool269 As New StateButtonTool("tsbViewProperty")
        Dim StateButtonTool270 As New StateButtonTool("tsbViewErrorList")
        Dim StateButtonTool271 As New StateButtonTool("tsbViewCommandWindow")
        Dim StateButtonTool272 As New StateButtonTool("tsbViewCommandHistory")
        Dim StateButtonTool273 As New StateButtonTool("tsbViewBrowserWindow")
        Dim RibbonGroup35 As New RibbonGroup("Show")
        Dim StateButtonTool274 As New StateButtonTool("tsbViewTitle")
        Dim StateButtonTool275 As New StateButtonTool("tsbViewSubtitle")
        Dim StateButtonTool276 As New StateButtonTool("tsbViewVariableHeader")
        Dim StateButtonTool277 As New StateButtonTool("tsbViewVariableFooter")
        Dim StateButtonTool278 As New StateButtonTool("tsbViewCaseHeader")
        Dim StateButtonTool279 As New StateButtonTool("tsbViewGroupBar")
        Dim StateButtonTool280 As New StateButtonTool("tsbViewHorizontalGridlines")
        Dim StateButtonTool281 As New StateButtonTool("tsbViewVerticalGridlines")
        Dim PopupMenuTool77 As New PopupMenuTool("tsbFormatGridlines")
        Dim PopupColorPickerTool8 As New PopupColorPickerTool("tsbFormatAlternateCaseColor")
        Dim RibbonGroup36 As New RibbonGroup("Zoom")
        Dim ButtonTool552 As New ButtonTool("tsbViewZoom")
        Dim RibbonGroup37 As New RibbonGroup("Window")
        Dim PopupMenuTool78 As New PopupMenuTool("tsbWindowFreeze")
        Dim PopupMenuTool79 As New PopupMenuTool("tsbWindowArrange")
        Dim StateButtonTool282 As New StateButtonTool("tsbWindowTabbedMdi")
        Dim MdiWindowListTool2 As New MdiWindowListTool("tsbWindowMDIWindowListTool")
        Dim RibbonGroup38 As New RibbonGroup("Help")
        Dim ButtonTool553 As New ButtonTool("tsbHelpContents")
        Dim ButtonTool554 As New ButtonTool("tsbHelpIndex")
        Dim ButtonTool555 As New ButtonTool("tsbHelpTipOfDay")
        Dim ButtonTool556 As New ButtonTool("tsbHelpAbout")
        Dim RibbonTab9 As New RibbonTab("SheetLayout")
        Dim RibbonGroup39 As New RibbonGroup("PageSetup")
        Dim PopupMenuTool80 As New PopupMenuTool("tsbSheetMargins")
        Dim PopupMenuTool81 As New PopupMenuTool("tsbSheetOrientation")
        Dim PopupMenuTool82 As New PopupMenuTool("tsbSheetPrintAreaMenu")
        Dim ButtonTool557 As New ButtonTool("tsbFilePageSetup")
        Dim RibbonGroup40 As New RibbonGroup("SheetOptions")
        Dim StateButtonTool283 As New StateButtonTool("tsbSheetGridLinesView")
        Dim StateButtonTool284 As New StateButtonTool("tsbSheetGridLinesPrint")
        Dim StateButtonTool285 As New StateButtonTool("tsbSheetHeaderView")
        Dim StateButtonTool286 As New StateButtonTool("tsbSheetHeaderPrint")
        Dim StateButtonTool287 As New StateButtonTool("tsbSheetTitleView")
        Dim StateButtonTool288 As New StateButtonTool("tsbSheetTitlePrint")
        Dim StateButtonTool289 As New StateButtonTool("tsbSheetSubTitleView")
        Dim StateButtonTool290 As New StateButtonTool("tsbSheetSubTitlePrint")
        Dim StateButtonTool291 As New StateButtonTool("tsbSheetLock")
        Dim ButtonTool558 As New ButtonTool("tsbSheetFormat")
        Dim RibbonTab10 As New RibbonTab("SelectedVariable")
        Dim RibbonGroup41 As New RibbonGroup("VariableProperties")
        Dim TextBoxTool37 As New TextBoxTool("tsbVariableName")
        Dim ComboBoxTool10 As New ComboBoxTool("tsbVariableType")
        Dim TextBoxTool38 As New TextBoxTool("tsbVariableSize")
        Dim TextBoxTool39 As New TextBoxTool("tsbVariableIndent")
        Dim StateButtonTool292 As New StateButtonTool("tsbVariableVisible")
        Dim StateButtonTool293 As New StateButtonTool("tsbVariableResizable")
        Dim StateButtonTool294 As New StateButtonTool("tsbVariableLock")
        Dim StateButtonTool295 As New StateButtonTool("tsbVariablePageBreak")
        Dim RibbonGroup42 As New RibbonGroup("VariableHeader")
        Dim TextBoxTool40 As New TextBoxTool("tsbVariableHeaderRowCount")
        Dim ComboBoxTool11 As New ComboBoxTool("tsbVariableHeaderRowIndex")
        Dim TextBoxTool41 As New TextBoxTool("tsbVariableHeaderRowHeight")
        Dim TextBoxTool42 As New TextBoxTool("tsbVariableHeaderRowIndent")
        Dim StateButtonTool296 As New StateButtonTool("tsbVariableHeaderRowVisible")
        Dim StateButtonTool297 As New StateButtonTool("tsbVariableHeaderRowResizable")
        Dim StateButtonTool298 As New StateButtonTool("tsbVariableHeaderRowHorizontalGeneral")
        Dim StateButtonTool299 As New StateButtonTool("tsbVariableHeaderRowHorizontalLeft")
        Dim StateButtonTool300 As New StateButtonTool("tsbVariableHeaderRowHorizontalCenter")
        Dim StateButtonTool301 As New StateButtonTool("tsbVariableHeaderRowHorizontalRight")
        Dim StateButtonTool302 As New StateButtonTool("tsbVariableHeaderRowHorizontalJustify")
        Dim StateButtonTool303 As New StateButtonTool("tsbVariableHeaderRowHorizontalDistributed")
        Dim StateButtonTool304 As New StateButtonTool("tsbVariableHeaderRowVerticalGeneral")
        Dim StateButtonTool305 As New StateButtonTool("tsbVariableHeaderRowVerticalTop")
        Dim StateButtonTool306 As New StateButtonTool("tsbVariableHeaderRowVerticalCenter")
        Dim StateButtonTool307 As New StateButtonTool("tsbVariableHeaderRowVerticalBottom")
        Dim StateButtonTool308 As New StateButtonTool("tsbVariableHeaderRowVerticalJustify")
        Dim StateButtonTool309 As New StateButtonTool("tsbVariableHeaderRowVerticalDistributed")
        Dim FontListTool6 As New FontListTool("tsbVariableHeaderFontName")
        Dim ComboBoxTool12 As New ComboBoxTool("tsbVariableHeaderFontSize")
        Dim StateButtonTool310 As New StateButtonTool("tsbVariableHeaderBold")
        Dim StateButtonTool311 As New StateButtonTool("tsbVariableHeaderItalic")
        Dim StateButtonTool312 As New StateButtonTool("tsbVariableHeaderUnderline")
        Dim StateButtonTool313 As New StateButtonTool("tsbVariableHeaderStrikeout")
        Dim ButtonTool559 As New ButtonTool("tsbVariableHeaderResetFont")
        Dim TextBoxTool43 As New TextBoxTool("tsbVariableHeaderCellText")
        Dim TextBoxTool44 As New TextBoxTool("tsbVariableHeaderCellColumnSpan")
        Dim TextBoxTool45 As New TextBoxTool("tsbVariableHeaderCellRowSpan")
        Dim TextBoxTool46 As New TextBoxTool("tsbVariableHeaderCellIndent")
        Dim StateButtonTool314 As New StateButtonTool("tsbVariableHeaderCellHorizontalLeft")
        Dim StateButtonTool315 As New StateButtonTool("tsbVariableHeaderCellHorizontalCenter")
        Dim StateButtonTool316 As New StateButtonTool("tsbVariableHeaderCellHorizontalRight")
        Dim StateButtonTool317 As New StateButtonTool("tsbVariableHeaderCellHorizontalJustify")
        Dim StateButtonTool318 As New StateButtonTool("tsbVariableHeaderCellHorizontalDistributed")
        Dim StateButtonTool319 As New StateButtonTool("tsbVariableHeaderCellVerticalTop")
        Dim StateButtonTool320 As New StateButtonTool("tsbVariableHeaderCellVerticalCenter")
        Dim StateButtonTool321 As New StateButtonTool("tsbVariableHeaderCellVerticalBottom")
        Dim StateButtonTool322 As New StateButtonTool("tsbVariableHeaderCellVerticalJustify")
        Dim StateButtonTool323 As New StateButtonTool("tsbVariableHeaderCellVerticalDistributed")
        Dim RibbonGroup43 As New RibbonGroup("VariableFooter")
        Dim TextBoxTool47 As New TextBoxTool("tsbVariableFooterRowCount")
        Dim ComboBoxTool13 As New ComboBoxTool("tsbVariableFooterRowIndex")
        Dim TextBoxTool48 As New TextBoxTool("tsbVariableFooterRowHeight")
        Dim TextBoxTool49 As New TextBoxTool("tsbVariableFooterRowIndent")
        Dim StateButtonTool324 As New StateButtonTool("tsbVariableFooterRowVisible")
        Dim StateButtonTool325 As New StateButtonTool("tsbVariableFooterRowResizable")
        Dim StateButtonTool326 As New StateButtonTool("tsbVariableFooterRowHorizontalGeneral")
        Dim StateButtonTool327 As New StateButtonTool("tsbVariableFooterRowHorizontalLeft")
        Dim StateButtonTool328 As New StateButtonTool("tsbVariableFooterRowHorizontalCenter")
        Dim StateButtonTool329 As New StateButtonTool("tsbVariableFooterRowHorizontalRight")
        Dim StateButtonTool330 As New StateButtonTool("tsbVariableFooterRowHorizontalJustify")
        Dim StateButtonTool331 As New StateButtonTool("tsbVariableFooterRowHorizontalDistributed")
        Dim StateButtonTool332 As New StateButtonTool("tsbVariableFooterRowVerticalGeneral")
        Dim StateButtonTool333 As New StateButtonTool("tsbVariableFooterRowVerticalTop")
        Dim StateButtonTool334 As New StateButtonTool("tsbVariableFooterRowVerticalCenter")
        Dim StateButtonTool335 As New StateButtonTool("tsbVariableFooterRowVerticalBottom")
        Dim StateButtonTool336 As New StateButtonTool("tsbVariableFooterRowVerticalJustify")
        Dim StateButtonTool337 As New StateButtonTool("tsbVariableFooterRowVerticalDistributed")
        Dim FontListTool7 As New FontListTool("tsbVariableFooterFontName")
        Dim ComboBoxTool14 As New ComboBoxTool("tsbVariableFooterFontSize")
        Dim StateButtonTool338 As New StateButtonTool("tsbVariableFooterBold")
        Dim StateButtonTool339 As New StateButtonTool("tsbVariableFooterItalic")
        Dim StateButtonTool340 As New StateButtonTool("tsbVariableFooterUnderline")
        Dim ButtonTool560 As New ButtonTool("tsbVariableFooterResetFont")
        Dim TextBoxTool50 As New TextBoxTool("tsbVariableFooterCellText")
        Dim TextBoxTool51 As New TextBoxTool("tsbVariableFooterCellColumnSpan")
        Dim TextBoxTool52 As New TextBoxTool("tsbVariableFooterCellRowSpan")
        Dim TextBoxTool53 As New TextBoxTool("tsbVariableFooterCellIndent")
        Dim StateButtonTool341 As New StateButtonTool("tsbVariableFooterCellHorizontalLeft")
        Dim StateButtonTool342 As New StateButtonTool("tsbVariableFooterCellHorizontalCenter")
        Dim StateButtonTool343 As New StateButtonTool("tsbVariableFooterCellHorizontalRight")
        Dim StateButtonTool344 As New StateButtonTool("tsbVariableFooterCellHorizontalJustify")
        Dim StateButtonTool345 As New StateButtonTool("tsbVariableFooterCellHorizontalDistributed")
        Dim StateButtonTool346 As New StateButtonTool("tsbVariableFooterCellVerticalTop")
        Dim StateButtonTool347 As New StateButtonTool("tsbVariableFooterCellVerticalCenter")
        Dim StateButtonTool348 As New StateButtonTool("tsbVariableFooterCellVerticalBottom")
        Dim StateButtonTool349 As New StateButtonTool("tsbVariableFooterCellVerticalJustify")
        Dim StateButtonTool350 As New StateButtonTool("tsbVariableFooterCellVerticalDistributed")
        Dim RibbonTab11 As New RibbonTab("SelectedCase")
        Dim RibbonGroup44 As New RibbonGroup("CaseProperties")
        Dim TextBoxTool54 As New TextBoxTool("tsbCaseName")
        Dim TextBoxTool55 As New TextBoxTool("tsbCaseSize")
        Dim TextBoxTool56 As New TextBoxTool("tsbCaseIndent")
        Dim StateButtonTool351 As New StateButtonTool("tsbCaseVisible")
        Dim StateButtonTool352 As New StateButtonTool("tsbCaseResizable")
        Dim StateButtonTool353 As New StateButtonTool("tsbCaseLock")
        Dim StateButtonTool354 As New StateButtonTool("tsbCasePageBreak")
        Dim RibbonGroup45 As New RibbonGroup("CaseHeader")
        Dim TextBoxTool57 As New TextBoxTool("tsbCaseHeaderColumnCount")
        Dim ComboBoxTool15 As New ComboBoxTool("tsbCaseHeaderColumnIndex")
        Dim TextBoxTool58 As New TextBoxTool("tsbCaseHeaderColumnWidth")
        Dim TextBoxTool59 As New TextBoxTool("tsbCaseHeaderColumnHeight")
        Dim TextBoxTool60 As New TextBoxTool("tsbCaseHeaderColumnIndent")
        Dim StateButtonTool355 As New StateButtonTool("tsbCaseHeaderColumnVisible")
        Dim StateButtonTool356 As New StateButtonTool("tsbCaseHeaderColumnResizable")
        Dim StateButtonTool357 As New StateButtonTool("tsbCaseHeaderColumnHorizontalGeneral")
        Dim StateButtonTool358 As New StateButtonTool("tsbCaseHeaderColumnHorizontalLeft")
        Dim StateButtonTool359 As New StateButtonTool("tsbCaseHeaderColumnHorizontalCenter")
        Dim StateButtonTool360 As New StateButtonTool("tsbCaseHeaderColumnHorizontalRight")
        Dim StateButtonTool361 As New StateButtonTool("tsbCaseHeaderColumnHorizontalJustify")
        Dim StateButtonTool362 As New StateButtonTool("tsbCaseHeaderColumnHorizontalDistributed")
        Dim StateButtonTool363 As New StateButtonTool("tsbCaseHeaderColumnVerticalGeneral")
        Dim StateButtonTool364 As New StateButtonTool("tsbCaseHeaderColumnVerticalTop")
        Dim StateButtonTool365 As New StateButtonTool("tsbCaseHeaderColumnVerticalCenter")
        Dim StateButtonTool366 As New StateButtonTool("tsbCaseHeaderColumnVerticalBottom")
        Dim StateButtonTool367 As New StateButtonTool("tsbCaseHeaderColumnVerticalJustify")
        Dim StateButtonTool368 As New StateButtonTool("tsbCaseHeaderColumnVerticalDistributed")
        Dim FontListTool8 As New FontListTool("tsbCaseHeaderFontName")
        Dim ComboBoxTool16 As New ComboBoxTool("tsbCaseHeaderFontSize")
        Dim StateButtonTool369 As New StateButtonTool("tsbCaseHeaderBold")
        Dim StateButtonTool370 As New StateButtonTool("tsbCaseHeaderItalic")
        Dim StateButtonTool371 As New StateButtonTool("tsbCaseHeaderUnderline")
        Dim ButtonTool561 As New ButtonTool("tsbCaseHeaderResetFont")
        Dim TextBoxTool61 As New TextBoxTool("tsbCaseHeaderCellText")
        Dim TextBoxTool62 As New TextBoxTool("tsbCaseHeaderCellColumnSpan")
        Dim TextBoxTool63 As New TextBoxTool("tsbCaseHeaderCellRowSpan")
        Dim TextBoxTool64 As New TextBoxTool("tsbCaseHeaderCellIndent")
        Dim StateButtonTool372 As New StateButtonTool("tsbCaseHeaderCellHorizontalLeft")
        Dim StateButtonTool373 As New StateButtonTool("tsbCaseHeaderCellHorizontalCenter")
        Dim StateButtonTool374 As New StateButtonTool("tsbCaseHeaderCellHorizontalRight")
        Dim StateButtonTool375 As New StateButtonTool("tsbCaseHeaderCellHorizontalJustify")
        Dim StateButtonTool376 As New StateButtonTool("tsbCaseHeaderCellHorizontalDistributed")
        Dim StateButtonTool377 As New StateButtonTool("tsbCaseHeaderCellVerticalTop")
        Dim StateButtonTool378 As New StateButtonTool("tsbCaseHeaderCellVerticalCenter")
        Dim StateButtonTool379 As New StateButtonTool("tsbCaseHeaderCellVerticalBottom")
        Dim StateButtonTool380 As New StateButtonTool("tsbCaseHeaderCellVerticalJustify")
        Dim StateButtonTool381 As New StateButtonTool("tsbCaseHeaderCellVerticalDistributed")
        Dim RibbonTab12 As New RibbonTab("RDatasets")
        Dim RibbonGroup46 As New RibbonGroup("RData")
        Dim ButtonTool562 As New ButtonTool("tsbR.dataset.import")
        Dim ButtonTool563 As New ButtonTool("tsbR.dataset.export")
        Dim PopupMenuTool83 As New PopupMenuTool("tsbR.dataset.view")
        Dim RibbonTab13 As New RibbonTab("ChartFormat")
        Dim RibbonGroup47 As New RibbonGroup("ChartAxes")
        Dim ButtonTool564 As New ButtonTool("tsbChartXAxis")
        Dim ButtonTool565 As New ButtonTool("tsbChartYAxis")
        Dim ButtonTool566 As New ButtonTool("tsbChartY2Axis")
        Dim RibbonTab14 As New RibbonTab("GridFormat")
        Dim RibbonGroup48 As New RibbonGroup("GridFont")
        Dim FontListTool9 As New FontListTool("tsbFormatFontName")
        Dim ComboBoxTool17 As New ComboBoxTool("tsbFormatFontSize")
        Dim StateButtonTool382 As New StateButtonTool("tsbFormatBold")
        Dim StateButtonTool383 As New StateButtonTool("tsbFormatItalic")
        Dim StateButtonTool384 As New StateButtonTool("tsbFormatUnderline")
        Dim RibbonTab15 As New RibbonTab("ReportFormat")
        Dim RibbonGroup49 As New RibbonGroup("ReportFont")
        Dim FontListTool10 As New FontListTool("tsbFormatFontName")
        Dim ComboBoxTool18 As New ComboBoxTool("tsbFormatFontSize")
        Dim StateButtonTool385 As New StateButtonTool("tsbFormatBold")
        Dim StateButtonTool386 As New StateButtonTool("tsbFormatItalic")
        Dim StateButtonTool387 As New StateButtonTool("tsbFormatUnderline")
        Dim StateButtonTool388 As New StateButtonTool("tsbFormatStrikeout")
        Dim PopupColorPickerTool9 As New PopupColorPickerTool("tsbFormatFontColor")
        Dim PopupColorPickerTool10 As New PopupColorPickerTool("tsbFormatFillColor")
        Dim RibbonGroup50 As New RibbonGroup("ReportParagraph")
        Dim StateButtonTool389 As New StateButtonTool("tsbFormatHorizontalLeft")
        Dim StateButtonTool390 As New StateButtonTool("tsbFormatHorizontalCenter")
        Dim StateButtonTool391 As New StateButtonTool("tsbFormatHorizontalRight")
        Dim StateButtonTool392 As New StateButtonTool("tsbFormatWordWrap")
        Dim StateButtonTool393 As New StateButtonTool("tsbFormatAutoWordSelection")
        Dim StateButtonTool394 As New StateButtonTool("tsbFormatHideSelection")
        Dim StateButtonTool395 As New StateButtonTool("tsbFormatShowSelectionMargin")
        Dim RibbonGroup51 As New RibbonGroup("ReportEdit")
        Dim ButtonTool567 As New ButtonTool("tsbEditFind")
        Dim ButtonTool568 As New ButtonTool("tsbEditReplace")
        Dim ButtonTool569 As New ButtonTool("tsbEditGoto")
        Dim RibbonTab16 As New RibbonTab("ReportSpelling")
        Dim RibbonGroup52 As New RibbonGroup("Spelling")
        Dim StateButtonTool396 As New StateButtonTool("tsbSpellingAutoCheck")
        Dim PopupMenuTool84 As New PopupMenuTool("tsbSpelling")
        Dim RibbonTab17 As New RibbonTab("ScriptFormat")
        Dim RibbonGroup53 As New RibbonGroup("ScriptRun")
        Dim ButtonTool570 As New ButtonTool("tsbR.script.run")
        Dim RibbonGroup54 As New RibbonGroup("ScriptView")
        Dim StateButtonTool397 As New StateButtonTool("tsbScriptShowLineNumbers")
        Dim StateButtonTool398 As New StateButtonTool("tsbScriptShowWhitespaces")
        Dim StateButtonTool399 As New StateButtonTool("tsbScriptShowIndentationGuidelines")
        Dim StateButtonTool400 As New StateButtonTool("tsbScriptShowIndentationBlockBorders")
        Dim StateButtonTool401 As New StateButtonTool("tsbScriptShowIndicatorMargin")
        Dim StateButtonTool402 As New StateButtonTool("tsbScriptShowSelectionMargin")
        Dim StateButtonTool403 As New StateButtonTool("tsbScriptShowUserMargin")
        Dim StateButtonTool404 As New StateButtonTool("tsbScriptWordWrap")
        Dim StateButtonTool405 As New StateButtonTool("tsbScriptWordWrapMarginVisible")
        Dim RibbonTab18 As New RibbonTab("ScriptLayout")
        Dim RibbonGroup55 As New RibbonGroup("ScriptEditing")
        Dim PopupMenuTool85 As New PopupMenuTool("tsbScriptAutoIndentMode")
        Dim StateButtonTool406 As New StateButtonTool("tsbScriptUseTabs")
        Dim StateButtonTool407 As New StateButtonTool("tsbScriptUseTabStops")
        Dim TextBoxTool65 As New TextBoxTool("tsbScriptTabSize")
        Dim StateButtonTool408 As New StateButtonTool("tsbScriptVirtualSpaceMode")
        Dim StateButtonTool409 As New StateButtonTool("tsbScriptTransparentSelection")
        Dim StateButtonTool410 As New StateButtonTool("tsbbScriptExtendSelectionToFarRight")
        Dim TextBoxTool66 As New TextBoxTool("tsbScriptSelectionMarginWidth")
        Dim PopupColorPickerTool11 As New PopupColorPickerTool("tsbScriptSelectionMarginForegroundColor")
        Dim PopupColorPickerTool12 As New PopupColorPickerTool("tsbScriptSelectionMarginBackgroundColor")
        Dim UltraToolbar1 As New UltraToolbar("tlbProject")
        Dim StateButtonTool411 As New StateButtonTool("tbsProjectViewRightPane")
        Dim StateButtonTool412 As New StateButtonTool("tsbProjectViewIconDetails")
        Dim StateButtonTool413 As New StateButtonTool("tsbProjectViewIconLarge")
        Dim StateButtonTool414 As New StateButtonTool("tsbProjectViewIconList")
        Dim StateButtonTool415 As New StateButtonTool("tsbProjectViewIconThumbnails")
        Dim StateButtonTool416 As New StateButtonTool("tsbProjectViewIconTiles")
        Dim StateButtonTool417 As New StateButtonTool("tbsProjectViewRightPane")
        Dim StateButtonTool418 As New StateButtonTool("tsbProjectViewIconDetails")
        Dim StateButtonTool419 As New StateButtonTool("tsbProjectViewIconLarge")
        Dim StateButtonTool420 As New StateButtonTool("tsbProjectViewIconList")
        Dim StateButtonTool421 As New StateButtonTool("tsbProjectViewIconThumbnails")
        Dim StateButtonTool422 As New StateButtonTool("tsbProjectViewIconTiles")
        Dim UltraToolbar2 As New UltraToolbar("tlbProperty")
        Dim StateButtonTool423 As New StateButtonTool("tsbCategorized")
        Dim StateButtonTool424 As New StateButtonTool("tsbAlphabetical")
        Dim StateButtonTool425 As New StateButtonTool("tsbShowDescription")
        Dim ButtonTool571 As New ButtonTool("tsbColumnPreview")
        Dim ButtonTool572 As New ButtonTool("tsbColumnNext")
        Dim ButtonTool573 As New ButtonTool("tsbRowPreview")
        Dim ButtonTool574 As New ButtonTool("tsbRowNext")
        Dim StateButtonTool426 As New StateButtonTool("tsbCategorized")
        Dim StateButtonTool427 As New StateButtonTool("tsbAlphabetical")
        Dim StateButtonTool428 As New StateButtonTool("tsbShowDescription")
        Dim ButtonTool575 As New ButtonTool("tsbColumnPreview")
        Dim ButtonTool576 As New ButtonTool("tsbColumnNext")
        Dim ButtonTool577 As New ButtonTool("tsbRowPreview")
        Dim ButtonTool578 As New ButtonTool("tsbRowNext")
        Dim UltraToolbar3 As New UltraToolbar("tlbErrorList")
        Dim StateButtonTool429 As New StateButtonTool("tsbError")
        Dim StateButtonTool430 As New StateButtonTool("tsbWarning")
        Dim StateButtonTool431 As New StateButtonTool("tsbInformation")
        Dim StateButtonTool432 As New StateButtonTool("tsbError")
        Dim StateButtonTool433 As New StateButtonTool("tsbWarning")
        Dim StateButtonTool434 As New StateButtonTool("tsbInformation")
        Dim UltraToolbar4 As New UltraToolbar("tlbCmdWindow")
        Dim ButtonTool579 As New ButtonTool("tsbR.help")
        Dim ButtonTool580 As New ButtonTool("tsbR.help")
        Dim UltraToolbar5 As New UltraToolbar("tlbCommandHistory")
        Dim ButtonTool581 As New ButtonTool("tsbR.history.execute")
        Dim ButtonTool582 As New ButtonTool("tsbR.history.execute")
        Dim UltraToolbar6 As New UltraToolbar("tlbWeb")
        Dim ButtonTool583 As New ButtonTool("tsbWebBack")
        Dim ButtonTool584 As New ButtonTool("tsbWebForward")
        Dim ButtonTool585 As New ButtonTool("tsbWebStop")
        Dim ButtonTool586 As New ButtonTool("tsbWebRefresh")
        Dim ButtonTool587 As New ButtonTool("tsbWebHome")
        Dim ButtonTool588 As New ButtonTool("tsbWebSearch")
        Dim ButtonTool589 As New ButtonTool("tsbWebHistory")
        Dim ButtonTool590 As New ButtonTool("tsbWebFavorites")
        Dim ComboBoxTool19 As New ComboBoxTool("tsbWebAddressBar")
        Dim ButtonTool591 As New ButtonTool("tsbWebFilePageSetup")
        Dim ButtonTool592 As New ButtonTool("tsbWebFilePrint")
        Dim ButtonTool593 As New ButtonTool("tsbWebFilePrintPreview")
        Dim ButtonTool594 As New ButtonTool("tsbWebFileProperty")
        Dim ButtonTool595 As New ButtonTool("tsbWebBack")
        Dim ButtonTool596 As New ButtonTool("tsbWebForward")
        Dim ButtonTool597 As New ButtonTool("tsbWebStop")
        Dim ButtonTool598 As New ButtonTool("tsbWebRefresh")
        Dim ButtonTool599 As New ButtonTool("tsbWebHome")
        Dim ButtonTool600 As New ButtonTool("tsbWebSearch")
        Dim ButtonTool601 As New ButtonTool("tsbWebHistory")
        Dim ButtonTool602 As New ButtonTool("tsbWebFavorites")
        Dim ComboBoxTool20 As New ComboBoxTool("tsbWebAddressBar")
        Dim ButtonTool603 As New ButtonTool("tsbWebFilePageSetup")
        Dim ButtonTool604 As New ButtonTool("tsbWebFilePrint")
        Dim ButtonTool605 As New ButtonTool("tsbWebFilePrintPreview")
        Dim ButtonTool606 As New ButtonTool("tsbWebFileProperty")
        CType(Me.tlbManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlbProject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlbProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlbErrorList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlbCmdWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlbCommandHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlbWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMDIManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlbManager
        '
        Me.tlbManager.DockWithinContainer = Me
        Me.tlbManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        ButtonTool1.SharedPropsInternal.Caption = "New Data Book"
        ButtonTool2.SharedPropsInternal.Caption = "New Item..."
        ButtonTool3.SharedPropsInternal.Caption = "Open..."
        ButtonTool4.SharedPropsInternal.Caption = "ODBC Data Source..."
        ButtonTool5.SharedPropsInternal.Caption = "Save"
        PopupMenuTool1.SharedPropsInternal.Caption = "Save As"
        PopupMenuTool1.Tools.AddRange(New ToolBase() {ButtonTool6, ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10, ButtonTool11, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16, ButtonTool17, ButtonTool18})
        ButtonTool19.SharedPropsInternal.Caption = "Save All"
        ButtonTool20.SharedPropsInternal.Caption = "Close"
        ButtonTool21.SharedPropsInternal.Caption = "Close All"
        ButtonTool22.SharedPropsInternal.Caption = "Properties..."
        ButtonTool23.SharedPropsInternal.Caption = "Print..."
        ButtonTool24.SharedPropsInternal.Caption = "Print Preview"
        ButtonTool25.SharedPropsInternal.Caption = "Page Setup..."
        ButtonTool26.SharedPropsInternal.Caption = "Export..."
        ButtonTool27.SharedPropsInternal.Caption = "Options..."
        ButtonTool28.SharedPropsInternal.Caption = "Exit"
        ListTool1.SharedPropsInternal.Caption = "Recent Documents"
        PopupControlContainerTool1.SharedPropsInternal.Caption = "Undo"
        PopupControlContainerTool2.SharedPropsInternal.Caption = "Redo"
        PopupMenuTool2.SharedPropsInternal.Caption = "Paste"
        PopupMenuTool2.Tools.AddRange(New ToolBase() {ButtonTool29, ButtonTool30})
        ButtonTool31.SharedPropsInternal.Caption = "Cut"
        ButtonTool32.SharedPropsInternal.Caption = "Copy"
        ButtonTool33.SharedPropsInternal.Caption = "Delete Clipboard"
        FontListTool1.SharedPropsInternal.Caption = "Font Name"
        ComboBoxTool1.SharedPropsInternal.Caption = "Font Size"
        ComboBoxTool1.ValueList.ValueListItems.AddRange(Split("8 9 10 11 12 14 16 18 20 22 24 26 28 36 48 72"))
        StateButtonTool1.SharedPropsInternal.Caption = "Bold"
        StateButtonTool2.SharedPropsInternal.Caption = "Italic"
        StateButtonTool3.SharedPropsInternal.Caption = "Underline"
        StateButtonTool4.SharedPropsInternal.Caption = "Strikeout"
        PopupColorPickerTool1.SharedPropsInternal.Caption = "Font Color"
        PopupColorPickerTool2.SharedPropsInternal.Caption = "Fill Color"
        ButtonTool34.SharedPropsInternal.Caption = "Reset Font"
        StateButtonTool5.SharedPropsInternal.Caption = "Horizontal General"
        StateButtonTool6.SharedPropsInternal.Caption = "Horizontal Left"
        StateButtonTool7.SharedPropsInternal.Caption = "Horizontal Center"
        StateButtonTool8.SharedPropsInternal.Caption = "Horizontal Right"
        StateButtonTool9.SharedPropsInternal.Caption = "Horizontal Justify"
        StateButtonTool10.SharedPropsInternal.Caption = "Horizontal Distributed"
        StateButtonTool11.SharedPropsInternal.Caption = "Vertical General"
        StateButtonTool12.SharedPropsInternal.Caption = "Vertical Top"
        StateButtonTool13.SharedPropsInternal.Caption = "Vertical Center"
        StateButtonTool14.SharedPropsInternal.Caption = "Vertical Bottom"
        StateButtonTool15.SharedPropsInternal.Caption = "Vertical Justify"
        StateButtonTool16.SharedPropsInternal.Caption = "Vertical Distributed"
        StateButtonTool17.SharedPropsInternal.Caption = "Merge"
        StateButtonTool18.SharedPropsInternal.Caption = "Word Wrap"
        PopupMenuTool3.SharedPropsInternal.Caption = "Orientation"
        PopupMenuTool3.Tools.AddRange(New ToolBase() {StateButtonTool19, StateButtonTool20, StateButtonTool21, StateButtonTool22, StateButtonTool23})
        PopupMenuTool4.SharedPropsInternal.Caption = "Sheet Column Insert"
        PopupMenuTool4.Tools.AddRange(New ToolBase() {ButtonTool35, ButtonTool36, ButtonTool37, ButtonTool38, ButtonTool39})
        ButtonTool40.SharedPropsInternal.Caption = "Cell Insert"
        ButtonTool41.SharedPropsInternal.Caption = "Cell Delete"
        ButtonTool42.SharedPropsInternal.Caption = "Variable Format"
        ButtonTool43.SharedPropsInternal.Caption = "Variable Data Type"
        ButtonTool44.SharedPropsInternal.Caption = "Fill"
        ButtonTool45.SharedPropsInternal.Caption = "Clear"
        ButtonTool46.SharedPropsInternal.Caption = "Find"
        ButtonTool47.SharedPropsInternal.Caption = "Find Next"
        ButtonTool48.SharedPropsInternal.Caption = "Goto"
        ButtonTool49.SharedPropsInternal.Caption = "Go to Variable..."
        ButtonTool50.SharedPropsInternal.Caption = "Comment..."
        ButtonTool51.SharedPropsInternal.Caption = "Formula..."
        PopupMenuTool5.SharedPropsInternal.Caption = "Sort Filter"
        PopupMenuTool5.Tools.AddRange(New ToolBase() {StateButtonTool24, StateButtonTool25, StateButtonTool26})
        ButtonTool52.SharedPropsInternal.Caption = "Text File..."
        ButtonTool53.SharedPropsInternal.Caption = "Excel File..."
        ButtonTool54.SharedPropsInternal.Caption = "R Data Set..."
        PopupMenuTool6.SharedPropsInternal.Caption = "R Data Sets"
        PopupMenuTool6.Tools.AddRange(New ToolBase() {ListTool2})
        ButtonTool55.SharedPropsInternal.Caption = "To Sheet..."
        ButtonTool56.SharedPropsInternal.Caption = "Export to R..."
        PopupMenuTool7.SharedPropsInternal.Caption = "Variable Insert"
        PopupMenuTool7.Tools.AddRange(New ToolBase() {StateButtonTool27, StateButtonTool28})
        ButtonTool57.SharedPropsInternal.Caption = "Variable Copy"
        ButtonTool58.SharedPropsInternal.Caption = "Variable Copy Property"
        ButtonTool59.SharedPropsInternal.Caption = "Variable Move"
        ButtonTool60.SharedPropsInternal.Caption = "Variable List"
        ButtonTool61.SharedPropsInternal.Caption = "Variable Width"
        ButtonTool62.SharedPropsInternal.Caption = "Variable Range"
        ButtonTool63.SharedPropsInternal.Caption = "Variable Auto Complete"
        PopupMenuTool8.SharedPropsInternal.Caption = "Variable Validation"
        PopupMenuTool8.Tools.AddRange(New ToolBase() {StateButtonTool29, StateButtonTool30, StateButtonTool31, StateButtonTool32, StateButtonTool33, PopupMenuTool9, ButtonTool64})
        ButtonTool65.SharedPropsInternal.Caption = "Variable Specifications"
        ButtonTool66.SharedPropsInternal.Caption = "Case Copy"
        ButtonTool67.SharedPropsInternal.Caption = "Case Move"
        ButtonTool68.SharedPropsInternal.Caption = "Case Height"
        TextBoxTool1.SharedPropsInternal.Caption = "Case Name"
        ButtonTool69.SharedPropsInternal.Caption = "Sheet Insert"
        ButtonTool70.SharedPropsInternal.Caption = "Sheet Copy"
        ButtonTool71.SharedPropsInternal.Caption = "Sheet Move"
        TextBoxTool2.SharedPropsInternal.Caption = "Sheet Name"
        ButtonTool630.SharedPropsInternal.Caption = "Sheet Rename..."
        ButtonTool72.SharedPropsInternal.Caption = "Sheet Split"
        ButtonTool73.SharedPropsInternal.Caption = "Sheet Subset"
        ButtonTool74.SharedPropsInternal.Caption = "Sheet Merge"
        ButtonTool75.SharedPropsInternal.Caption = "Sheet Transpose"
        PopupMenuTool10.SharedPropsInternal.Caption = "Sheet Hide Show"
        PopupMenuTool10.Tools.AddRange(New ToolBase() {ButtonTool76, ButtonTool77})
        ButtonTool78.SharedPropsInternal.Caption = "Book Format..."
        ButtonTool79.SharedPropsInternal.Caption = "Sheet Sort"
        StateButtonTool34.SharedPropsInternal.Caption = "Variable Auto Sort"
        StateButtonTool35.SharedPropsInternal.Caption = "Variable Auto Filter"
        StateButtonTool36.SharedPropsInternal.Caption = "Data Filter"
        ButtonTool80.SharedPropsInternal.Caption = "Sheet Group"
        ButtonTool81.SharedPropsInternal.Caption = "Sheet Ungroup"
        StateButtonTool37.SharedPropsInternal.Caption = "Show Collapser"
        ButtonTool82.SharedPropsInternal.Caption = "Variable Recode"
        ButtonTool83.SharedPropsInternal.Caption = "Variable Stack"
        ButtonTool84.SharedPropsInternal.Caption = "Variable Unstack"
        ButtonTool85.SharedPropsInternal.Caption = "Variable Transpose"
        ButtonTool86.SharedPropsInternal.Caption = "Vector Create"
        ButtonTool87.SharedPropsInternal.Caption = "Vector Delete"
        ButtonTool88.SharedPropsInternal.Caption = "Vector Compute"
        ButtonTool89.SharedPropsInternal.Caption = "Vector Arithmetic"
        ButtonTool90.SharedPropsInternal.Caption = "Vector Copy To Column"
        ButtonTool91.SharedPropsInternal.Caption = "Variable Copy To Vector"
        ButtonTool92.SharedPropsInternal.Caption = "Matrix Create"
        ButtonTool93.SharedPropsInternal.Caption = "Matrix Delete"
        ButtonTool94.SharedPropsInternal.Caption = "Matrix Compute"
        ButtonTool95.SharedPropsInternal.Caption = "Matrix Arithmetic"
        ButtonTool96.SharedPropsInternal.Caption = "Matrix Copy To Column"
        ButtonTool97.SharedPropsInternal.Caption = "Variable Copy To Matrix"
        ButtonTool98.SharedPropsInternal.Caption = "Descriptive..."
        ButtonTool99.SharedPropsInternal.Caption = "Frequencies..."
        ButtonTool100.SharedPropsInternal.Caption = "Summary Table..."
        ButtonTool101.SharedPropsInternal.Caption = "One-Sample t..."
        ButtonTool102.SharedPropsInternal.Caption = "One-Sample z..."
        ButtonTool103.SharedPropsInternal.Caption = "Paired t..."
        ButtonTool104.SharedPropsInternal.Caption = "Unpaired t..."
        ButtonTool105.SharedPropsInternal.Caption = "F Test..."
        ButtonTool106.SharedPropsInternal.Caption = "Two-Sample KS..."
        ButtonTool107.SharedPropsInternal.Caption = "One-Sample KS..."
        ButtonTool108.SharedPropsInternal.Caption = "Kruskal-Wallis..."
        ButtonTool109.SharedPropsInternal.Caption = "Mann-Whitney..."
        ButtonTool110.SharedPropsInternal.Caption = "Kendall Tau..."
        ButtonTool111.SharedPropsInternal.Caption = "Spearman Rho..."
        ButtonTool112.SharedPropsInternal.Caption = "Sign Test..."
        ButtonTool113.SharedPropsInternal.Caption = "Wilcoxon One-Sample..."
        ButtonTool114.SharedPropsInternal.Caption = "Wilcoxon Paired..."
        ButtonTool115.SharedPropsInternal.Caption = "Bowker..."
        ButtonTool116.SharedPropsInternal.Caption = "Likelihood Ratio..."
        ButtonTool117.SharedPropsInternal.Caption = "McNemar..."
        ButtonTool118.SharedPropsInternal.Caption = "Pearson Chi-Square..."
        ButtonTool119.SharedPropsInternal.Caption = "One-Way ANOVA..."
        ButtonTool120.SharedPropsInternal.Caption = "One-Way Repeated..."
        ButtonTool121.SharedPropsInternal.Caption = "Two-Way ANOVA..."
        ButtonTool122.SharedPropsInternal.Caption = "Two-Way Repeated (One Factor)..."
        ButtonTool123.SharedPropsInternal.Caption = "Two-Way Repeated (Two Factors)..."
        ButtonTool124.SharedPropsInternal.Caption = "Correlation..."
        ButtonTool125.SharedPropsInternal.Caption = "Covariance..."
        ButtonTool126.SharedPropsInternal.Caption = "General Linear Model..."
        ButtonTool127.SharedPropsInternal.Caption = "Correspondence Analysis..."
        ButtonTool128.SharedPropsInternal.Caption = "Hierarchical Clustering..."
        ButtonTool129.SharedPropsInternal.Caption = "Principal Components..."
        PopupMenuTool11.SharedPropsInternal.Caption = "Probability"
        PopupMenuTool11.Tools.AddRange(New ToolBase() {ButtonTool130, ButtonTool131, ButtonTool132, ButtonTool133, ButtonTool134, ButtonTool135, ButtonTool136, ButtonTool137, ButtonTool138, ButtonTool139, ButtonTool140, ButtonTool141, ButtonTool142, ButtonTool143, ButtonTool144, ButtonTool145})
        PopupMenuTool12.SharedPropsInternal.Caption = "Random Numbers"
        PopupMenuTool12.Tools.AddRange(New ToolBase() {ButtonTool146, ButtonTool147, ButtonTool148, ButtonTool149, ButtonTool150, ButtonTool151, ButtonTool152, ButtonTool153, ButtonTool154, ButtonTool155, ButtonTool156, ButtonTool157})
        ButtonTool158.SharedPropsInternal.Caption = "Chart Wizard..."
        ButtonTool159.SharedPropsInternal.Caption = "New Chart..."
        ButtonTool160.SharedPropsInternal.Caption = "t one test..."
        ButtonTool161.SharedPropsInternal.Caption = "t two test..."
        ButtonTool162.SharedPropsInternal.Caption = "t paired test..."
        ButtonTool163.SharedPropsInternal.Caption = "wilcox one test..."
        ButtonTool164.SharedPropsInternal.Caption = "wilcox two test..."
        ButtonTool165.SharedPropsInternal.Caption = "pairwise t test..."
        ButtonTool166.SharedPropsInternal.Caption = "var test..."
        ButtonTool167.SharedPropsInternal.Caption = "ansari test..."
        ButtonTool168.SharedPropsInternal.Caption = "mood test..."
        ButtonTool169.SharedPropsInternal.Caption = "bartlett test..."
        ButtonTool170.SharedPropsInternal.Caption = "fligner test..."
        ButtonTool171.SharedPropsInternal.Caption = "Levene Test..."
        ButtonTool172.SharedPropsInternal.Caption = "kruskal test..."
        ButtonTool173.SharedPropsInternal.Caption = "friedman test..."
        ButtonTool174.SharedPropsInternal.Caption = "oneway test..."
        ButtonTool175.SharedPropsInternal.Caption = "ANOVA..."
        ButtonTool176.SharedPropsInternal.Caption = "MANOVA..."
        ButtonTool177.SharedPropsInternal.Caption = "Linear Model..."
        ButtonTool178.SharedPropsInternal.Caption = "GLM..."
        ButtonTool179.SharedPropsInternal.Caption = "Logistic..."
        ButtonTool180.SharedPropsInternal.Caption = "Probit..."
        ButtonTool181.SharedPropsInternal.Caption = "Log-Linear..."
        ButtonTool182.SharedPropsInternal.Caption = "Loess..."
        ButtonTool183.SharedPropsInternal.Caption = "Correlation Matrix..."
        ButtonTool184.SharedPropsInternal.Caption = "Correlation Test..."
        ButtonTool185.SharedPropsInternal.Caption = "chisq test..."
        ButtonTool186.SharedPropsInternal.Caption = "fisher test..."
        ButtonTool187.SharedPropsInternal.Caption = "mcnemar test..."
        ButtonTool188.SharedPropsInternal.Caption = "mantelhaen test..."
        ButtonTool189.SharedPropsInternal.Caption = "binom test..."
        ButtonTool190.SharedPropsInternal.Caption = "prop one test..."
        ButtonTool191.SharedPropsInternal.Caption = "prop two test..."
        ButtonTool192.SharedPropsInternal.Caption = "shapiro test..."
        PopupMenuTool13.SharedPropsInternal.Caption = "Normality Tests"
        PopupMenuTool13.Tools.AddRange(New ToolBase() {ButtonTool193, ButtonTool194, ButtonTool195, ButtonTool196, ButtonTool197, ButtonTool198, ButtonTool199, ButtonTool200, ButtonTool201})
        ButtonTool202.SharedPropsInternal.Caption = "Q-Q Plot..."
        ButtonTool203.SharedPropsInternal.Caption = "Normal Q-Q Plot..."
        ButtonTool204.SharedPropsInternal.Caption = "Table..."
        ButtonTool205.SharedPropsInternal.Caption = "Table Statistics..."
        ButtonTool206.SharedPropsInternal.Caption = "Cross Tables..."
        ButtonTool207.SharedPropsInternal.Caption = "Summary..."
        ButtonTool208.SharedPropsInternal.Caption = "Factor Analysis..."
        ButtonTool209.SharedPropsInternal.Caption = "New Script"
        ButtonTool210.SharedPropsInternal.Caption = "Run Script"
        ButtonTool211.SharedPropsInternal.Caption = "Execute"
        ButtonTool212.SharedPropsInternal.Caption = "R Help"
        StateButtonTool38.SharedPropsInternal.Caption = "Project"
        StateButtonTool39.SharedPropsInternal.Caption = "Property"
        StateButtonTool40.SharedPropsInternal.Caption = "Error List"
        StateButtonTool41.SharedPropsInternal.Caption = "Command Window"
        StateButtonTool42.SharedPropsInternal.Caption = "Command History"
        StateButtonTool43.SharedPropsInternal.Caption = "Browser Window"
        StateButtonTool44.SharedPropsInternal.Caption = "Title"
        StateButtonTool45.SharedPropsInternal.Caption = "Subtitle"
        StateButtonTool46.SharedPropsInternal.Caption = "Variable Header"
        StateButtonTool47.SharedPropsInternal.Caption = "Variable Footer"
        StateButtonTool48.SharedPropsInternal.Caption = "Case Header"
        StateButtonTool49.SharedPropsInternal.Caption = "Group Bar"
        StateButtonTool50.SharedPropsInternal.Caption = "Horizontal Gridlines"
        StateButtonTool51.SharedPropsInternal.Caption = "Vertical Gridlines"
        PopupMenuTool14.SharedPropsInternal.Caption = "Gridlines"
        PopupMenuTool14.Tools.AddRange(New ToolBase() {StateButtonTool52, StateButtonTool53, StateButtonTool54, StateButtonTool55})
        PopupColorPickerTool3.SharedPropsInternal.Caption = "Alternate Case Color"
        ButtonTool213.SharedPropsInternal.Caption = "Zoom..."
        PopupMenuTool15.SharedPropsInternal.Caption = "Freeze"
        PopupMenuTool15.Tools.AddRange(New ToolBase() {ButtonTool214, ButtonTool215})
        PopupMenuTool16.SharedPropsInternal.Caption = "Arrange"
        PopupMenuTool16.Tools.AddRange(New ToolBase() {ButtonTool216, ButtonTool217, ButtonTool218, ButtonTool219})
        StateButtonTool56.SharedPropsInternal.Caption = "Tabbed Mdi"
        MdiWindowListTool1.SharedPropsInternal.Caption = "Windows"
        ButtonTool220.SharedPropsInternal.Caption = "Contents"
        ButtonTool221.SharedPropsInternal.Caption = "Index"
        ButtonTool222.SharedPropsInternal.Caption = "Tip of the Day"
        ButtonTool223.SharedPropsInternal.Caption = "About..."
        PopupMenuTool17.SharedPropsInternal.Caption = "Sheet Margins"
        PopupMenuTool17.Tools.AddRange(New ToolBase() {StateButtonTool57, StateButtonTool58, StateButtonTool59, StateButtonTool60})
        PopupMenuTool18.SharedPropsInternal.Caption = "Sheet Orientation"
        PopupMenuTool18.Tools.AddRange(New ToolBase() {StateButtonTool61, StateButtonTool62, StateButtonTool63})
        PopupMenuTool19.SharedPropsInternal.Caption = "Sheet Print Area Menu"
        PopupMenuTool19.Tools.AddRange(New ToolBase() {ButtonTool224, ButtonTool225})
        StateButtonTool64.SharedPropsInternal.Caption = "Sheet Grid Lines View"
        StateButtonTool65.SharedPropsInternal.Caption = "Sheet Grid Lines Print"
        StateButtonTool66.SharedPropsInternal.Caption = "Sheet Header View"
        StateButtonTool67.SharedPropsInternal.Caption = "Sheet Header Print"
        StateButtonTool68.SharedPropsInternal.Caption = "Sheet Title View"
        StateButtonTool69.SharedPropsInternal.Caption = "Sheet Title Print"
        StateButtonTool70.SharedPropsInternal.Caption = "Sheet Sub Title View"
        StateButtonTool71.SharedPropsInternal.Caption = "Sheet Sub Title Print"
        StateButtonTool72.SharedPropsInternal.Caption = "Sheet Lock"
        ButtonTool226.SharedPropsInternal.Caption = "Sheet Format"
        TextBoxTool3.SharedPropsInternal.Caption = "Variable Name"
        ComboBoxTool2.SharedPropsInternal.Caption = "Variable Type"
        TextBoxTool4.SharedPropsInternal.Caption = "Variable Size"
        TextBoxTool5.SharedPropsInternal.Caption = "Variable Indent"
        StateButtonTool73.SharedPropsInternal.Caption = "Variable Visible"
        StateButtonTool74.SharedPropsInternal.Caption = "Variable Resizable"
        StateButtonTool75.SharedPropsInternal.Caption = "Variable Lock"
        StateButtonTool76.SharedPropsInternal.Caption = "Variable Page Break"
        TextBoxTool6.SharedPropsInternal.Caption = "Variable Header Row Count"
        ComboBoxTool3.SharedPropsInternal.Caption = "Variable Header Row Index"
        TextBoxTool7.SharedPropsInternal.Caption = "Variable Header Row Height"
        TextBoxTool8.SharedPropsInternal.Caption = "Variable Header Row Indent"
        StateButtonTool77.SharedPropsInternal.Caption = "Variable Header Row Visible"
        StateButtonTool78.SharedPropsInternal.Caption = "Variable Header Row Resizable"
        StateButtonTool79.SharedPropsInternal.Caption = "Variable Header Row Horizontal General"
        StateButtonTool80.SharedPropsInternal.Caption = "Variable Header Row Horizontal Left"
        StateButtonTool81.SharedPropsInternal.Caption = "Variable Header Row Horizontal Center"
        StateButtonTool82.SharedPropsInternal.Caption = "Variable Header Row Horizontal Right"
        StateButtonTool83.SharedPropsInternal.Caption = "Variable Header Row Horizontal Justify"
        StateButtonTool84.SharedPropsInternal.Caption = "Variable Header Row Horizontal Distributed"
        StateButtonTool85.SharedPropsInternal.Caption = "Variable Header Row Vertical General"
        StateButtonTool86.SharedPropsInternal.Caption = "Variable Header Row Vertical Top"
        StateButtonTool87.SharedPropsInternal.Caption = "Variable Header Row Vertical Center"
        StateButtonTool88.SharedPropsInternal.Caption = "Variable Header Row Vertical Bottom"
        StateButtonTool89.SharedPropsInternal.Caption = "Variable Header Row Vertical Justify"
        StateButtonTool90.SharedPropsInternal.Caption = "Variable Header Row Vertical Distributed"
        FontListTool2.SharedPropsInternal.Caption = "Variable Header Font Name"
        ComboBoxTool4.SharedPropsInternal.Caption = "Variable Header Font Size"
        ComboBoxTool4.ValueList.ValueListItems.AddRange(Split("8 9 10 11 12 14 16 18 20 22 24 26 28 36 48 72"))
        StateButtonTool91.SharedPropsInternal.Caption = "Variable Header Bold"
        StateButtonTool92.SharedPropsInternal.Caption = "Variable Header Italic"
        StateButtonTool93.SharedPropsInternal.Caption = "Variable Header Underline"
        StateButtonTool94.SharedPropsInternal.Caption = "Variable Header Strikeout"
        ButtonTool227.SharedPropsInternal.Caption = "Variable Header Reset Font"
        TextBoxTool9.SharedPropsInternal.Caption = "Variable Header Cell Text"
        TextBoxTool10.SharedPropsInternal.Caption = "Variable Header Cell Column Span"
        TextBoxTool11.SharedPropsInternal.Caption = "Variable Header Cell Row Span"
        TextBoxTool12.SharedPropsInternal.Caption = "Variable Header Cell Indent"
        StateButtonTool95.SharedPropsInternal.Caption = "Variable Header Cell Horizontal Left"
        StateButtonTool96.SharedPropsInternal.Caption = "Variable Header Cell Horizontal Center"
        StateButtonTool97.SharedPropsInternal.Caption = "Variable Header Cell Horizontal Right"
        StateButtonTool98.SharedPropsInternal.Caption = "Variable Header Cell Horizontal Justify"
        StateButtonTool99.SharedPropsInternal.Caption = "Variable Header Cell Horizontal Distributed"
        StateButtonTool100.SharedPropsInternal.Caption = "Variable Header Cell Vertical Top"
        StateButtonTool101.SharedPropsInternal.Caption = "Variable Header Cell Vertical Center"
        StateButtonTool102.SharedPropsInternal.Caption = "Variable Header Cell Vertical Bottom"
        StateButtonTool103.SharedPropsInternal.Caption = "Variable Header Cell Vertical Justify"
        StateButtonTool104.SharedPropsInternal.Caption = "Variable Header Cell Vertical Distributed"
        TextBoxTool13.SharedPropsInternal.Caption = "Variable Footer Row Count"
        ComboBoxTool5.SharedPropsInternal.Caption = "Variable Footer Row Index"
        TextBoxTool14.SharedPropsInternal.Caption = "Variable Footer Row Height"
        TextBoxTool15.SharedPropsInternal.Caption = "Variable Footer Row Indent"
        StateButtonTool105.SharedPropsInternal.Caption = "Variable Footer Row Visible"
        StateButtonTool106.SharedPropsInternal.Caption = "Variable Footer Row Resizable"
        StateButtonTool107.SharedPropsInternal.Caption = "Variable Footer Row Horizontal General"
        StateButtonTool108.SharedPropsInternal.Caption = "Variable Footer Row Horizontal Left"
        StateButtonTool109.SharedPropsInternal.Caption = "Variable Footer Row Horizontal Center"
        StateButtonTool110.SharedPropsInternal.Caption = "Variable Footer Row Horizontal Right"
        StateButtonTool111.SharedPropsInternal.Caption = "Variable Footer Row Horizontal Justify"
        StateButtonTool112.SharedPropsInternal.Caption = "Variable Footer Row Horizontal Distributed"
        StateButtonTool113.SharedPropsInternal.Caption = "Variable Footer Row Vertical General"
        StateButtonTool114.SharedPropsInternal.Caption = "Variable Footer Row Vertical Top"
        StateButtonTool115.SharedPropsInternal.Caption = "Variable Footer Row Vertical Center"
        StateButtonTool116.SharedPropsInternal.Caption = "Variable Footer Row Vertical Bottom"
        StateButtonTool117.SharedPropsInternal.Caption = "Variable Footer Row Vertical Justify"
        StateButtonTool118.SharedPropsInternal.Caption = "Variable Footer Row Vertical Distributed"
        FontListTool3.SharedPropsInternal.Caption = "Variable Footer Font Name"
        ComboBoxTool6.SharedPropsInternal.Caption = "Variable Footer Font Size"
        ComboBoxTool6.ValueList.ValueListItems.AddRange(Split("8 9 10 11 12 14 16 18 20 22 24 26 28 36 48 72"))
        StateButtonTool119.SharedPropsInternal.Caption = "Variable Footer Bold"
        StateButtonTool120.SharedPropsInternal.Caption = "Variable Footer Italic"
        StateButtonTool121.SharedPropsInternal.Caption = "Variable Footer Underline"
        ButtonTool228.SharedPropsInternal.Caption = "Variable Footer Reset Font"
        TextBoxTool16.SharedPropsInternal.Caption = "Variable Footer Cell Text"
        TextBoxTool17.SharedPropsInternal.Caption = "Variable Footer Cell Column Span"
        TextBoxTool18.SharedPropsInternal.Caption = "Variable Footer Cell Row Span"
        TextBoxTool19.SharedPropsInternal.Caption = "Variable Footer Cell Indent"
        StateButtonTool122.SharedPropsInternal.Caption = "Variable Footer Cell Horizontal Left"
        StateButtonTool123.SharedPropsInternal.Caption = "Variable Footer Cell Horizontal Center"
        StateButtonTool124.SharedPropsInternal.Caption = "Variable Footer Cell Horizontal Right"
        StateButtonTool125.SharedPropsInternal.Caption = "Variable Footer Cell Horizontal Justify"
        StateButtonTool126.SharedPropsInternal.Caption = "Variable Footer Cell Horizontal Distributed"
        StateButtonTool127.SharedPropsInternal.Caption = "Variable Footer Cell Vertical Top"
        StateButtonTool128.SharedPropsInternal.Caption = "Variable Footer Cell Vertical Center"
        StateButtonTool129.SharedPropsInternal.Caption = "Variable Footer Cell Vertical Bottom"
        StateButtonTool130.SharedPropsInternal.Caption = "Variable Footer Cell Vertical Justify"
        StateButtonTool131.SharedPropsInternal.Caption = "Variable Footer Cell Vertical Distributed"
        TextBoxTool20.SharedPropsInternal.Caption = "Case Size"
        TextBoxTool21.SharedPropsInternal.Caption = "Case Indent"
        StateButtonTool132.SharedPropsInternal.Caption = "Case Visible"
        StateButtonTool133.SharedPropsInternal.Caption = "Case Resizable"
        StateButtonTool134.SharedPropsInternal.Caption = "Case Lock"
        StateButtonTool135.SharedPropsInternal.Caption = "Case Page Break"
        TextBoxTool22.SharedPropsInternal.Caption = "Case Header Column Count"
        ComboBoxTool7.SharedPropsInternal.Caption = "Case Header Column Index"
        TextBoxTool23.SharedPropsInternal.Caption = "Case Header Column Width"
        TextBoxTool24.SharedPropsInternal.Caption = "Case Header Column Height"
        TextBoxTool25.SharedPropsInternal.Caption = "Case Header Column Indent"
        StateButtonTool136.SharedPropsInternal.Caption = "Case Header Column Visible"
        StateButtonTool137.SharedPropsInternal.Caption = "Case Header Column Resizable"
        StateButtonTool138.SharedPropsInternal.Caption = "Case Header Column Horizontal General"
        StateButtonTool139.SharedPropsInternal.Caption = "Case Header Column Horizontal Left"
        StateButtonTool140.SharedPropsInternal.Caption = "Case Header Column Horizontal Center"
        StateButtonTool141.SharedPropsInternal.Caption = "Case Header Column Horizontal Right"
        StateButtonTool142.SharedPropsInternal.Caption = "Case Header Column Horizontal Justify"
        StateButtonTool143.SharedPropsInternal.Caption = "Case Header Column Horizontal Distributed"
        StateButtonTool144.SharedPropsInternal.Caption = "Case Header Column Vertical General"
        StateButtonTool145.SharedPropsInternal.Caption = "Case Header Column Vertical Top"
        StateButtonTool146.SharedPropsInternal.Caption = "Case Header Column Vertical Center"
        StateButtonTool147.SharedPropsInternal.Caption = "Case Header Column Vertical Bottom"
        StateButtonTool148.SharedPropsInternal.Caption = "Case Header Column Vertical Justify"
        StateButtonTool149.SharedPropsInternal.Caption = "Case Header Column Vertical Distributed"
        FontListTool4.SharedPropsInternal.Caption = "Case Header Font Name"
        ComboBoxTool8.SharedPropsInternal.Caption = "Case Header Font Size"
        ComboBoxTool8.ValueList.ValueListItems.AddRange(Split("8 9 10 11 12 14 16 18 20 22 24 26 28 36 48 72"))
        StateButtonTool150.SharedPropsInternal.Caption = "Case Header Bold"
        StateButtonTool151.SharedPropsInternal.Caption = "Case Header Italic"
        StateButtonTool152.SharedPropsInternal.Caption = "Case Header Underline"
        ButtonTool229.SharedPropsInternal.Caption = "Case Header Reset Font"
        TextBoxTool26.SharedPropsInternal.Caption = "Case Header Cell Text"
        TextBoxTool27.SharedPropsInternal.Caption = "Case Header Cell Column Span"
        TextBoxTool28.SharedPropsInternal.Caption = "Case Header Cell Row Span"
        TextBoxTool29.SharedPropsInternal.Caption = "Case Header Cell Indent"
        StateButtonTool153.SharedPropsInternal.Caption = "Case Header Cell Horizontal Left"
        StateButtonTool154.SharedPropsInternal.Caption = "Case Header Cell Horizontal Center"
        StateButtonTool155.SharedPropsInternal.Caption = "Case Header Cell Horizontal Right"
        StateButtonTool156.SharedPropsInternal.Caption = "Case Header Cell Horizontal Justify"
        StateButtonTool157.SharedPropsInternal.Caption = "Case Header Cell Horizontal Distributed"
        StateButtonTool158.SharedPropsInternal.Caption = "Case Header Cell Vertical Top"
        StateButtonTool159.SharedPropsInternal.Caption = "Case Header Cell Vertical Center"
        StateButtonTool160.SharedPropsInternal.Caption = "Case Header Cell Vertical Bottom"
        StateButtonTool161.SharedPropsInternal.Caption = "Case Header Cell Vertical Justify"
        StateButtonTool162.SharedPropsInternal.Caption = "Case Header Cell Vertical Distributed"
        ButtonTool230.SharedPropsInternal.Caption = "Chart X Axis"
        ButtonTool231.SharedPropsInternal.Caption = "Chart Y Axis"
        ButtonTool232.SharedPropsInternal.Caption = "Chart Y 2 Axis"
        StateButtonTool163.SharedPropsInternal.Caption = "Auto Word Selection"
        StateButtonTool164.SharedPropsInternal.Caption = "Hide Selection"
        StateButtonTool165.SharedPropsInternal.Caption = "Show Selection Margin"
        ButtonTool233.SharedPropsInternal.Caption = "Replace..."
        StateButtonTool166.SharedPropsInternal.Caption = "Auto Check"
        StateButtonTool166.Checked = True
        PopupMenuTool20.SharedPropsInternal.Caption = "Spelling"
        PopupMenuTool20.Tools.AddRange(New ToolBase() {ButtonTool234})
        StateButtonTool167.SharedPropsInternal.Caption = "Show Line Numbers"
        StateButtonTool168.SharedPropsInternal.Caption = "Show Whitespaces"
        StateButtonTool169.SharedPropsInternal.Caption = "Show Indentation Guidelines"
        StateButtonTool170.SharedPropsInternal.Caption = "Show Indentation Block Borders"
        StateButtonTool171.SharedPropsInternal.Caption = "Show Indicator Margin"
        StateButtonTool172.SharedPropsInternal.Caption = "Show Selection Margin"
        StateButtonTool173.SharedPropsInternal.Caption = "Show User Margin"
        StateButtonTool174.SharedPropsInternal.Caption = "Word Wrap"
        StateButtonTool175.SharedPropsInternal.Caption = "Word Wrap Margin Visible"
        PopupMenuTool21.SharedPropsInternal.Caption = "Auto Indent Mode"
        PopupMenuTool21.Tools.AddRange(New ToolBase() {StateButtonTool176, StateButtonTool177, StateButtonTool178})
        StateButtonTool179.SharedPropsInternal.Caption = "Use Tabs"
        StateButtonTool180.SharedPropsInternal.Caption = "Use Tab Stops"
        TextBoxTool30.SharedPropsInternal.Caption = "Tab Size"
        StateButtonTool181.SharedPropsInternal.Caption = "Virtual Space Mode"
        StateButtonTool182.SharedPropsInternal.Caption = "Transparent Selection"
        StateButtonTool183.SharedPropsInternal.Caption = "Extend Selection To Far Right"
        TextBoxTool31.SharedPropsInternal.Caption = "Selection Margin Width"
        PopupColorPickerTool4.SharedPropsInternal.Caption = "Selection Margin Foreground Color"
        PopupColorPickerTool5.SharedPropsInternal.Caption = "Selection Margin Background Color"
        ButtonTool235.SharedPropsInternal.Caption = "Data Book"
        ButtonTool236.SharedPropsInternal.Caption = "Excel Workbook"
        ButtonTool237.SharedPropsInternal.Caption = "Text File"
        ButtonTool238.SharedPropsInternal.Caption = "HTML Page"
        ButtonTool239.SharedPropsInternal.Caption = "PDF Document"
        ButtonTool240.SharedPropsInternal.Caption = "Chart"
        ButtonTool241.SharedPropsInternal.Caption = "PNG Image"
        ButtonTool242.SharedPropsInternal.Caption = "JPEG Image"
        ButtonTool243.SharedPropsInternal.Caption = "Chart Data"
        ButtonTool244.SharedPropsInternal.Caption = "Grid"
        ButtonTool245.SharedPropsInternal.Caption = "Report"
        ButtonTool246.SharedPropsInternal.Caption = "Rich Text"
        ButtonTool247.SharedPropsInternal.Caption = "Script"
        ButtonTool248.SharedPropsInternal.Caption = "Paste All"
        ButtonTool249.SharedPropsInternal.Caption = "Paste Values"
        StateButtonTool184.SharedPropsInternal.Caption = "Orientation Clock Wise"
        StateButtonTool185.SharedPropsInternal.Caption = "Orientation Counter Clock Wise"
        StateButtonTool186.SharedPropsInternal.Caption = "Orientation Text Up"
        StateButtonTool187.SharedPropsInternal.Caption = "Orientation Text Down"
        StateButtonTool188.SharedPropsInternal.Caption = "Orientation Vertical Text"
        StateButtonTool189.SharedPropsInternal.Caption = "Gridlines Both"
        StateButtonTool190.SharedPropsInternal.Caption = "Grislines Horizontal"
        StateButtonTool191.SharedPropsInternal.Caption = "Gridlines Vertical"
        StateButtonTool192.SharedPropsInternal.Caption = "Gridlines None"
        StateButtonTool193.SharedPropsInternal.Caption = "Sheet Margins Normal"
        StateButtonTool194.SharedPropsInternal.Caption = "Sheet Margins Wide"
        StateButtonTool195.SharedPropsInternal.Caption = "Sheet Margins Narrow"
        StateButtonTool196.SharedPropsInternal.Caption = "Sheet Margins Custom"
        StateButtonTool197.SharedPropsInternal.Caption = "Sheet Orientation Auto"
        StateButtonTool198.SharedPropsInternal.Caption = "Sheet Orientation Portrait"
        StateButtonTool199.SharedPropsInternal.Caption = "Sheet Orientation Landscape"
        ButtonTool250.SharedPropsInternal.Caption = "Sheet Print Area"
        ButtonTool251.SharedPropsInternal.Caption = "Sheet Print Area Clear"
        ButtonTool252.SharedPropsInternal.Caption = "Sheet Hide"
        ButtonTool253.SharedPropsInternal.Caption = "Sheet Show"
        ButtonTool254.SharedPropsInternal.Caption = "Variable Add"
        ButtonTool255.SharedPropsInternal.Caption = "Case Add"
        ButtonTool256.SharedPropsInternal.Caption = "Insert Page Break"
        StateButtonTool200.SharedPropsInternal.Caption = "Variable Insert Left"
        StateButtonTool201.SharedPropsInternal.Caption = "Variable Insert Right"
        StateButtonTool202.SharedPropsInternal.Caption = "Variable Validation Required"
        StateButtonTool203.SharedPropsInternal.Caption = "Variable Validation Unique"
        StateButtonTool204.SharedPropsInternal.Caption = "Variable Validation Range"
        StateButtonTool205.SharedPropsInternal.Caption = "Variable Validation List"
        StateButtonTool206.SharedPropsInternal.Caption = "Variable Validation Message"
        PopupMenuTool22.SharedPropsInternal.Caption = "Variable Validation Factor"
        PopupMenuTool22.Tools.AddRange(New ToolBase() {StateButtonTool207, StateButtonTool208, StateButtonTool209, StateButtonTool210})
        StateButtonTool211.SharedPropsInternal.Caption = "Variable Validation Factor Allow"
        StateButtonTool212.SharedPropsInternal.Caption = "Variable Validation Factor Disallow"
        StateButtonTool213.SharedPropsInternal.Caption = "Variable Validation Factor Auto Add"
        StateButtonTool214.SharedPropsInternal.Caption = "Variable Validation Factor Indexed Items"
        ButtonTool257.SharedPropsInternal.Caption = "Variable Validate"
        ButtonTool258.SharedPropsInternal.Caption = "Freeze Case Variable"
        ButtonTool259.SharedPropsInternal.Caption = "Un Freeze"
        ButtonTool260.SharedPropsInternal.Caption = "Cascade"
        ButtonTool261.SharedPropsInternal.Caption = "Tile Horizontal"
        ButtonTool262.SharedPropsInternal.Caption = "Tile Vertical"
        ButtonTool263.SharedPropsInternal.Caption = "Arrange Icons"
        ListTool3.SharedPropsInternal.Caption = "Data Sets"
        StateButtonTool215.SharedPropsInternal.Caption = "Auto Indent Mode None"
        StateButtonTool216.SharedPropsInternal.Caption = "Auto Indent Mode Block"
        StateButtonTool217.SharedPropsInternal.Caption = "Auto Indent Mode Smart"
        ButtonTool264.SharedPropsInternal.Caption = "Beta"
        ButtonTool265.SharedPropsInternal.Caption = "Binomial"
        ButtonTool266.SharedPropsInternal.Caption = "Chi Square"
        ButtonTool267.SharedPropsInternal.Caption = "Exponential"
        ButtonTool268.SharedPropsInternal.Caption = "F"
        ButtonTool269.SharedPropsInternal.Caption = "Gamma"
        ButtonTool270.SharedPropsInternal.Caption = "Geometric"
        ButtonTool271.SharedPropsInternal.Caption = "Logistic"
        ButtonTool272.SharedPropsInternal.Caption = "Log Normal"
        ButtonTool273.SharedPropsInternal.Caption = "Negative Binomial"
        ButtonTool274.SharedPropsInternal.Caption = "Normal"
        ButtonTool275.SharedPropsInternal.Caption = "Poisson"
        ButtonTool276.SharedPropsInternal.Caption = "Student t"
        ButtonTool277.SharedPropsInternal.Caption = "Triangular"
        ButtonTool278.SharedPropsInternal.Caption = "Uniform"
        ButtonTool279.SharedPropsInternal.Caption = "Weibull"
        ButtonTool280.SharedPropsInternal.Caption = "Binomial"
        ButtonTool281.SharedPropsInternal.Caption = "Exponential"
        ButtonTool282.SharedPropsInternal.Caption = "Gamma"
        ButtonTool283.SharedPropsInternal.Caption = "Log Normal"
        ButtonTool284.SharedPropsInternal.Caption = "Normal"
        ButtonTool285.SharedPropsInternal.Caption = "Pareto"
        ButtonTool286.SharedPropsInternal.Caption = "Poisson"
        ButtonTool287.SharedPropsInternal.Caption = "Triangular"
        ButtonTool288.SharedPropsInternal.Caption = "Uniform"
        ButtonTool289.SharedPropsInternal.Caption = "Beta"
        ButtonTool290.SharedPropsInternal.Caption = "Geometric"
        ButtonTool291.SharedPropsInternal.Caption = "Weibull"
        ButtonTool292.SharedPropsInternal.Caption = "test ShapiroWilk test..."
        ButtonTool293.SharedPropsInternal.Caption = "test ShapiroFrancia test..."
        ButtonTool294.SharedPropsInternal.Caption = "test AndersonDarling test..."
        ButtonTool295.SharedPropsInternal.Caption = "test CramerVonMises test..."
        ButtonTool296.SharedPropsInternal.Caption = "test Lilliefors test..."
        ButtonTool297.SharedPropsInternal.Caption = "test JarqueBera test..."
        ButtonTool298.SharedPropsInternal.Caption = "test RobustJarqueBera test..."
        ButtonTool299.SharedPropsInternal.Caption = "test SJTest test..."
        ButtonTool300.SharedPropsInternal.Caption = "test RGOFLaplace test..."
        ButtonTool301.SharedPropsInternal.Caption = "Language"
        PopupMenuTool23.SharedPropsInternal.Caption = "Suggestion"
        PopupMenuTool23.Tools.AddRange(New ToolBase() {ButtonTool607, ButtonTool608, ButtonTool609, ButtonTool610, ButtonTool611})
        PopupMenuTool24.SharedPropsInternal.Caption = "Correct"
        PopupMenuTool24.Tools.AddRange(New ToolBase() {ButtonTool612, ButtonTool613, ButtonTool614, ButtonTool615, ButtonTool616})
        PopupMenuTool25.SharedPropsInternal.Caption = "Summary"
        PopupMenuTool25.Tools.AddRange(New ToolBase() {ButtonTool302, ButtonTool303, ButtonTool304})
        ButtonTool305.SharedPropsInternal.Caption = "Ignore"
        ButtonTool306.SharedPropsInternal.Caption = "Auto Correct"
        ButtonTool307.SharedPropsInternal.Caption = "No Suggestion"
        ButtonTool617.SharedPropsInternal.Caption = "Suggestion 1"
        ButtonTool618.SharedPropsInternal.Caption = "Suggestion 2"
        ButtonTool619.SharedPropsInternal.Caption = "Suggestion 3"
        ButtonTool620.SharedPropsInternal.Caption = "Suggestion 4"
        ButtonTool621.SharedPropsInternal.Caption = "Suggestion 5"
        ButtonTool622.SharedPropsInternal.Caption = "Correct 1"
        ButtonTool623.SharedPropsInternal.Caption = "Correct 2"
        ButtonTool624.SharedPropsInternal.Caption = "Correct 3"
        ButtonTool625.SharedPropsInternal.Caption = "Correct 4"
        ButtonTool626.SharedPropsInternal.Caption = "Correct 5"
        PopupMenuTool26.SharedPropsInternal.Caption = "Report"
        PopupMenuTool26.Tools.AddRange(New ToolBase() {PopupMenuTool28, PopupMenuTool29, ButtonTool627, ButtonTool628, ButtonTool629, ButtonTool308, ButtonTool309, ButtonTool310, ButtonTool311})
        PopupMenuTool30.SharedPropsInternal.Caption = "Script"
        PopupMenuTool30.Tools.AddRange(New ToolBase() {ButtonTool312, ButtonTool313, ButtonTool314, ButtonTool315})
        PopupMenuTool31.SharedPropsInternal.Caption = "Output"
        PopupMenuTool31.Tools.AddRange(New ToolBase() {ButtonTool316, ButtonTool317})
        PopupMenuTool32.SharedPropsInternal.Caption = "Grid"
        PopupMenuTool32.Tools.AddRange(New ToolBase() {ButtonTool318, ButtonTool319})
        PopupMenuTool33.SharedPropsInternal.Caption = "Cell"
        PopupMenuTool33.Tools.AddRange(New ToolBase() {ButtonTool320, ButtonTool321, PopupMenuTool34, ButtonTool322, ButtonTool323, ButtonTool324, ButtonTool325, ButtonTool326, ButtonTool327})
        ButtonTool328.SharedPropsInternal.Caption = "Pin To Variable Header"
        ButtonTool329.SharedPropsInternal.Caption = "Pin To Case Header"
        PopupMenuTool35.SharedPropsInternal.Caption = "Variable"
        PopupMenuTool35.Tools.AddRange(New ToolBase() {ButtonTool330, ButtonTool331, PopupMenuTool36, ButtonTool332, ButtonTool333, ButtonTool334, ButtonTool335, ButtonTool336})
        PopupMenuTool37.SharedPropsInternal.Caption = "Case"
        PopupMenuTool37.Tools.AddRange(New ToolBase() {ButtonTool337, ButtonTool338, PopupMenuTool38, ButtonTool339, ButtonTool340, TextBoxTool32})
        PopupMenuTool39.SharedPropsInternal.Caption = "Sheet"
        PopupMenuTool39.Tools.AddRange(New ToolBase() {ButtonTool341, PopupMenuTool40, ButtonTool342, ButtonTool343})
        PopupMenuTool41.SharedPropsInternal.Caption = "Sheet Tab"
        PopupMenuTool41.Tools.AddRange(New ToolBase() {ButtonTool344, TextBoxTool33, ButtonTool345, ButtonTool346, PopupMenuTool42})
        PopupMenuTool43.SharedPropsInternal.Caption = "Manager"
        PopupMenuTool43.Tools.AddRange(New ToolBase() {StateButtonTool218, ButtonTool347})
        StateButtonTool219.SharedPropsInternal.Caption = "Right Pane"
        ButtonTool348.SharedPropsInternal.Caption = "Project Format..."
        PopupMenuTool44.SharedPropsInternal.Caption = "Right Pane"
        PopupMenuTool44.Tools.AddRange(New ToolBase() {StateButtonTool220, StateButtonTool221, StateButtonTool222, StateButtonTool223, StateButtonTool224, StateButtonTool225, StateButtonTool226, StateButtonTool227, StateButtonTool228, StateButtonTool229, StateButtonTool230, ButtonTool349})
        StateButtonTool231.SharedPropsInternal.Caption = "Project View Icon Details"
        StateButtonTool232.SharedPropsInternal.Caption = "Project View Icon Large"
        StateButtonTool233.SharedPropsInternal.Caption = "Project View Icon List"
        StateButtonTool234.SharedPropsInternal.Caption = "Project View Icon Thumbnails"
        StateButtonTool235.SharedPropsInternal.Caption = "Project View Icon Tiles"
        StateButtonTool236.SharedPropsInternal.Caption = "Project View Sort By Name"
        StateButtonTool237.SharedPropsInternal.Caption = "Project View Sort By Title"
        StateButtonTool238.SharedPropsInternal.Caption = "Project View Sort By Size"
        StateButtonTool239.SharedPropsInternal.Caption = "Project View Sort By Type"
        StateButtonTool240.SharedPropsInternal.Caption = "Project View Sort By Date"
        StateButtonTool241.SharedPropsInternal.Caption = "Project View Sort By Original Order"
        PopupMenuTool45.SharedPropsInternal.Caption = "Folder Book"
        PopupMenuTool45.Tools.AddRange(New ToolBase() {ButtonTool350, ButtonTool351, ButtonTool352, ButtonTool353})
        PopupMenuTool46.SharedPropsInternal.Caption = "Folder Chart"
        PopupMenuTool46.Tools.AddRange(New ToolBase() {ButtonTool354, ButtonTool355, ButtonTool356})
        PopupMenuTool47.SharedPropsInternal.Caption = "Folder Report"
        PopupMenuTool47.Tools.AddRange(New ToolBase() {ButtonTool357, ButtonTool358})
        PopupMenuTool48.SharedPropsInternal.Caption = "Folder Script"
        PopupMenuTool48.Tools.AddRange(New ToolBase() {ButtonTool359, ButtonTool360, ButtonTool361})
        PopupMenuTool49.SharedPropsInternal.Caption = "Folder Misc"
        PopupMenuTool49.Tools.AddRange(New ToolBase() {ButtonTool362, ButtonTool363})
        PopupMenuTool50.SharedPropsInternal.Caption = "Book"
        PopupMenuTool50.Tools.AddRange(New ToolBase() {ButtonTool364, ButtonTool365, ButtonTool366, ButtonTool367})
        PopupMenuTool51.SharedPropsInternal.Caption = "Sheet"
        PopupMenuTool51.Tools.AddRange(New ToolBase() {ButtonTool368, ButtonTool369, TextBoxTool34})
        ButtonTool370.SharedPropsInternal.Caption = "Project Paste"
        PopupMenuTool52.SharedPropsInternal.Caption = "Variable"
        PopupMenuTool52.Tools.AddRange(New ToolBase() {ButtonTool371, ButtonTool372, ButtonTool373})
        ButtonTool374.SharedPropsInternal.Caption = "Project Variable Insert Copied"
        PopupMenuTool53.SharedPropsInternal.Caption = "Matrices"
        PopupMenuTool53.Tools.AddRange(New ToolBase() {ButtonTool375, ButtonTool376})
        PopupMenuTool54.SharedPropsInternal.Caption = "Matrix"
        PopupMenuTool54.Tools.AddRange(New ToolBase() {ButtonTool377, ButtonTool378})
        PopupMenuTool55.SharedPropsInternal.Caption = "Vectors"
        PopupMenuTool55.Tools.AddRange(New ToolBase() {ButtonTool379, ButtonTool380})
        PopupMenuTool56.SharedPropsInternal.Caption = "Vector"
        PopupMenuTool56.Tools.AddRange(New ToolBase() {ButtonTool381, ButtonTool382})
        PopupMenuTool57.SharedPropsInternal.Caption = "Chart"
        PopupMenuTool57.Tools.AddRange(New ToolBase() {ButtonTool383, ButtonTool384, ButtonTool385})
        PopupMenuTool58.SharedPropsInternal.Caption = "Report"
        PopupMenuTool58.Tools.AddRange(New ToolBase() {ButtonTool386, ButtonTool387, ButtonTool388})
        PopupMenuTool59.SharedPropsInternal.Caption = "Script"
        PopupMenuTool59.Tools.AddRange(New ToolBase() {ButtonTool389, ButtonTool390})
        PopupMenuTool60.SharedPropsInternal.Caption = "Grid"
        PopupMenuTool60.Tools.AddRange(New ToolBase() {ButtonTool391, ButtonTool392, ButtonTool393})
        PopupMenuTool61.SharedPropsInternal.Caption = "Command Window"
        PopupMenuTool61.Tools.AddRange(New ToolBase() {StateButtonTool242})
        PopupMenuTool62.SharedPropsInternal.Caption = "Command History"
        PopupMenuTool62.Tools.AddRange(New ToolBase() {StateButtonTool243, ButtonTool394})
        PopupMenuTool63.SharedPropsInternal.Caption = "Error List"
        PopupMenuTool63.Tools.AddRange(New ToolBase() {StateButtonTool244})
        PopupMenuTool64.SharedPropsInternal.Caption = "Web"
        PopupMenuTool64.Tools.AddRange(New ToolBase() {StateButtonTool245})
        Me.tlbManager.Tools.AddRange(New ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, PopupMenuTool1, ButtonTool19, ButtonTool20, ButtonTool21, ButtonTool22, ButtonTool23, ButtonTool24, ButtonTool25, ButtonTool26, ButtonTool27, ButtonTool28, ListTool1, PopupControlContainerTool1, PopupControlContainerTool2, PopupMenuTool2, ButtonTool31, ButtonTool32, ButtonTool33, FontListTool1, ComboBoxTool1, StateButtonTool1, StateButtonTool2, StateButtonTool3, StateButtonTool4, PopupColorPickerTool1, PopupColorPickerTool2, ButtonTool34, StateButtonTool5, StateButtonTool6, StateButtonTool7, StateButtonTool8, StateButtonTool9, StateButtonTool10, StateButtonTool11, StateButtonTool12, StateButtonTool13, StateButtonTool14, StateButtonTool15, StateButtonTool16, StateButtonTool17, StateButtonTool18, PopupMenuTool3, PopupMenuTool4, ButtonTool40, ButtonTool41, ButtonTool42, ButtonTool43, ButtonTool44, ButtonTool45, ButtonTool46, ButtonTool47, ButtonTool48, ButtonTool49, ButtonTool50, ButtonTool51, PopupMenuTool5, ButtonTool52, ButtonTool53, ButtonTool54, PopupMenuTool6, ButtonTool55, ButtonTool56, PopupMenuTool7, ButtonTool57, ButtonTool58, ButtonTool59, ButtonTool60, ButtonTool61, ButtonTool62, ButtonTool63, PopupMenuTool8, ButtonTool65, ButtonTool66, ButtonTool67, ButtonTool68, TextBoxTool1, ButtonTool69, ButtonTool70, ButtonTool71, TextBoxTool2, ButtonTool630, ButtonTool72, ButtonTool73, ButtonTool74, ButtonTool75, PopupMenuTool10, ButtonTool78, ButtonTool79, StateButtonTool34, StateButtonTool35, StateButtonTool36, ButtonTool80, ButtonTool81, StateButtonTool37, ButtonTool82, ButtonTool83, ButtonTool84, ButtonTool85, ButtonTool86, ButtonTool87, ButtonTool88, ButtonTool89, ButtonTool90, ButtonTool91, ButtonTool92, ButtonTool93, ButtonTool94, ButtonTool95, ButtonTool96, ButtonTool97, ButtonTool98, ButtonTool99, ButtonTool100, ButtonTool101, ButtonTool102, ButtonTool103, ButtonTool104, ButtonTool105, ButtonTool106, ButtonTool107, ButtonTool108, ButtonTool109, ButtonTool110, ButtonTool111, ButtonTool112, ButtonTool113, ButtonTool114, ButtonTool115, ButtonTool116, ButtonTool117, ButtonTool118, ButtonTool119, ButtonTool120, ButtonTool121, ButtonTool122, ButtonTool123, ButtonTool124, ButtonTool125, ButtonTool126, ButtonTool127, ButtonTool128, ButtonTool129, PopupMenuTool11, PopupMenuTool12, ButtonTool158, ButtonTool159, ButtonTool160, ButtonTool161, ButtonTool162, ButtonTool163, ButtonTool164, ButtonTool165, ButtonTool166, ButtonTool167, ButtonTool168, ButtonTool169, ButtonTool170, ButtonTool171, ButtonTool172, ButtonTool173, ButtonTool174, ButtonTool175, ButtonTool176, ButtonTool177, ButtonTool178, ButtonTool179, ButtonTool180, ButtonTool181, ButtonTool182, ButtonTool183, ButtonTool184, ButtonTool185, ButtonTool186, ButtonTool187, ButtonTool188, ButtonTool189, ButtonTool190, ButtonTool191, ButtonTool192, PopupMenuTool13, ButtonTool202, ButtonTool203, ButtonTool204, ButtonTool205, ButtonTool206, ButtonTool207, ButtonTool208, ButtonTool209, ButtonTool210, ButtonTool211, ButtonTool212, StateButtonTool38, StateButtonTool39, StateButtonTool40, StateButtonTool41, StateButtonTool42, StateButtonTool43, StateButtonTool44, StateButtonTool45, StateButtonTool46, StateButtonTool47, StateButtonTool48, StateButtonTool49, StateButtonTool50, StateButtonTool51, PopupMenuTool14, PopupColorPickerTool3, ButtonTool213, PopupMenuTool15, PopupMenuTool16, StateButtonTool56, MdiWindowListTool1, ButtonTool220, ButtonTool221, ButtonTool222, ButtonTool223, PopupMenuTool17, PopupMenuTool18, PopupMenuTool19, StateButtonTool64, StateButtonTool65, StateButtonTool66, StateButtonTool67, StateButtonTool68, StateButtonTool69, StateButtonTool70, StateButtonTool71, StateButtonTool72, ButtonTool226, TextBoxTool3, ComboBoxTool2, TextBoxTool4, TextBoxTool5, StateButtonTool73, StateButtonTool74, StateButtonTool75, StateButtonTool76, TextBoxTool6, ComboBoxTool3, TextBoxTool7, TextBoxTool8, StateButtonTool77, StateButtonTool78, StateButtonTool79, StateButtonTool80, StateButtonTool81, StateButtonTool82, StateButtonTool83, StateButtonTool84, StateButtonTool85, StateButtonTool86, StateButtonTool87, StateButtonTool88, StateButtonTool89, StateButtonTool90, FontListTool2, ComboBoxTool4, StateButtonTool91, StateButtonTool92, StateButtonTool93, StateButtonTool94, ButtonTool227, TextBoxTool9, TextBoxTool10, TextBoxTool11, TextBoxTool12, StateButtonTool95, StateButtonTool96, StateButtonTool97, StateButtonTool98, StateButtonTool99, StateButtonTool100, StateButtonTool101, StateButtonTool102, StateButtonTool103, StateButtonTool104, TextBoxTool13, ComboBoxTool5, TextBoxTool14, TextBoxTool15, StateButtonTool105, StateButtonTool106, StateButtonTool107, StateButtonTool108, StateButtonTool109, StateButtonTool110, StateButtonTool111, StateButtonTool112, StateButtonTool113, StateButtonTool114, StateButtonTool115, StateButtonTool116, StateButtonTool117, StateButtonTool118, FontListTool3, ComboBoxTool6, StateButtonTool119, StateButtonTool120, StateButtonTool121, ButtonTool228, TextBoxTool16, TextBoxTool17, TextBoxTool18, TextBoxTool19, StateButtonTool122, StateButtonTool123, StateButtonTool124, StateButtonTool125, StateButtonTool126, StateButtonTool127, StateButtonTool128, StateButtonTool129, StateButtonTool130, StateButtonTool131, TextBoxTool20, TextBoxTool21, StateButtonTool132, StateButtonTool133, StateButtonTool134, StateButtonTool135, TextBoxTool22, ComboBoxTool7, TextBoxTool23, TextBoxTool24, TextBoxTool25, StateButtonTool136, StateButtonTool137, StateButtonTool138, StateButtonTool139, StateButtonTool140, StateButtonTool141, StateButtonTool142, StateButtonTool143, StateButtonTool144, StateButtonTool145, StateButtonTool146, StateButtonTool147, StateButtonTool148, StateButtonTool149, FontListTool4, ComboBoxTool8, StateButtonTool150, StateButtonTool151, StateButtonTool152, ButtonTool229, TextBoxTool26, TextBoxTool27, TextBoxTool28, TextBoxTool29, StateButtonTool153, StateButtonTool154, StateButtonTool155, StateButtonTool156, StateButtonTool157, StateButtonTool158, StateButtonTool159, StateButtonTool160, StateButtonTool161, StateButtonTool162, ButtonTool230, ButtonTool231, ButtonTool232, StateButtonTool163, StateButtonTool164, StateButtonTool165, ButtonTool233, StateButtonTool166, PopupMenuTool20, StateButtonTool167, StateButtonTool168, StateButtonTool169, StateButtonTool170, StateButtonTool171, StateButtonTool172, StateButtonTool173, StateButtonTool174, StateButtonTool175, PopupMenuTool21, StateButtonTool179, StateButtonTool180, TextBoxTool30, StateButtonTool181, StateButtonTool182, StateButtonTool183, TextBoxTool31, PopupColorPickerTool4, PopupColorPickerTool5, ButtonTool235, ButtonTool236, ButtonTool237, ButtonTool238, ButtonTool239, ButtonTool240, ButtonTool241, ButtonTool242, ButtonTool243, ButtonTool244, ButtonTool245, ButtonTool246, ButtonTool247, ButtonTool248, ButtonTool249, StateButtonTool184, StateButtonTool185, StateButtonTool186, StateButtonTool187, StateButtonTool188, StateButtonTool189, StateButtonTool190, StateButtonTool191, StateButtonTool192, StateButtonTool193, StateButtonTool194, StateButtonTool195, StateButtonTool196, StateButtonTool197, StateButtonTool198, StateButtonTool199, ButtonTool250, ButtonTool251, ButtonTool252, ButtonTool253, ButtonTool254, ButtonTool255, ButtonTool256, StateButtonTool200, StateButtonTool201, StateButtonTool202, StateButtonTool203, StateButtonTool204, StateButtonTool205, StateButtonTool206, PopupMenuTool22, StateButtonTool211, StateButtonTool212, StateButtonTool213, StateButtonTool214, ButtonTool257, ButtonTool258, ButtonTool259, ButtonTool260, ButtonTool261, ButtonTool262, ButtonTool263, ListTool3, StateButtonTool215, StateButtonTool216, StateButtonTool217, ButtonTool264, ButtonTool265, ButtonTool266, ButtonTool267, ButtonTool268, ButtonTool269, ButtonTool270, ButtonTool271, ButtonTool272, ButtonTool273, ButtonTool274, ButtonTool275, ButtonTool276, ButtonTool277, ButtonTool278, ButtonTool279, ButtonTool280, ButtonTool281, ButtonTool282, ButtonTool283, ButtonTool284, ButtonTool285, ButtonTool286, ButtonTool287, ButtonTool288, ButtonTool289, ButtonTool290, ButtonTool291, ButtonTool292, ButtonTool293, ButtonTool294, ButtonTool295, ButtonTool296, ButtonTool297, ButtonTool298, ButtonTool299, ButtonTool300, ButtonTool301, PopupMenuTool23, PopupMenuTool24, PopupMenuTool25, ButtonTool305, ButtonTool306, ButtonTool307, ButtonTool617, ButtonTool618, ButtonTool619, ButtonTool620, ButtonTool621, ButtonTool622, ButtonTool623, ButtonTool624, ButtonTool625, ButtonTool626, PopupMenuTool26, PopupMenuTool30, PopupMenuTool31, PopupMenuTool32, PopupMenuTool33, ButtonTool328, ButtonTool329, PopupMenuTool35, PopupMenuTool37, PopupMenuTool39, PopupMenuTool41, PopupMenuTool43, StateButtonTool219, ButtonTool348, PopupMenuTool44, StateButtonTool231, StateButtonTool232, StateButtonTool233, StateButtonTool234, StateButtonTool235, StateButtonTool236, StateButtonTool237, StateButtonTool238, StateButtonTool239, StateButtonTool240, StateButtonTool241, PopupMenuTool45, PopupMenuTool46, PopupMenuTool47, PopupMenuTool48, PopupMenuTool49, PopupMenuTool50, PopupMenuTool51, ButtonTool370, PopupMenuTool52, ButtonTool374, PopupMenuTool53, PopupMenuTool54, PopupMenuTool55, PopupMenuTool56, PopupMenuTool57, PopupMenuTool58, PopupMenuTool59, PopupMenuTool60, PopupMenuTool61, PopupMenuTool62, PopupMenuTool63, PopupMenuTool64})
        Me.tlbManager.Ribbon.ApplicationMenu.ToolAreaLeft.Tools.AddRange(New ToolBase() {ButtonTool395, ButtonTool396, ButtonTool397, ButtonTool398, ButtonTool399, PopupMenuTool65, ButtonTool400, ButtonTool401, ButtonTool402, ButtonTool403, ButtonTool404, ButtonTool405, ButtonTool406, ButtonTool407, ButtonTool408, ButtonTool409})
        Me.tlbManager.Ribbon.ApplicationMenu.ToolAreaRight.Tools.AddRange(New ToolBase() {ListTool4})
        Me.tlbManager.Ribbon.QuickAccessToolbar.Tools.AddRange(New ToolBase() {ButtonTool410, PopupControlContainerTool3, PopupControlContainerTool4})
        ContextualTabGroup1.Caption = "Data Book"
        ContextualTabGroup2.Caption = "Variable Tools"
        ContextualTabGroup3.Caption = "Case Tools"
        ContextualTabGroup4.Caption = "R"
        ContextualTabGroup5.Caption = "Chart Tools"
        ContextualTabGroup6.Caption = "Grid Tools"
        ContextualTabGroup7.Caption = "Report Tools"
        ContextualTabGroup8.Caption = "Script Tools"
        ContextualTabGroup9.Caption = "Spelling"
        RibbonTab1.Caption = "Home"
        RibbonGroup1.Caption = "Clipboard"
        RibbonGroup1.Tools.AddRange(New ToolBase() {PopupMenuTool66, ButtonTool411, ButtonTool412, ButtonTool413, PopupControlContainerTool5, PopupControlContainerTool6})
        RibbonGroup2.Caption = "Font"
        RibbonGroup2.Tools.AddRange(New ToolBase() {FontListTool5, ComboBoxTool9, StateButtonTool246, StateButtonTool247, StateButtonTool248, StateButtonTool249, PopupColorPickerTool6, PopupColorPickerTool7, ButtonTool414})
        RibbonGroup3.Caption = "Alignment"
        RibbonGroup3.Tools.AddRange(New ToolBase() {StateButtonTool250, StateButtonTool251, StateButtonTool252, StateButtonTool253, StateButtonTool254, StateButtonTool255, StateButtonTool256, StateButtonTool257, StateButtonTool258, StateButtonTool259, StateButtonTool260, StateButtonTool261, StateButtonTool262, StateButtonTool263, PopupMenuTool67})
        RibbonGroup4.Caption = "Cells"
        RibbonGroup4.Tools.AddRange(New ToolBase() {PopupMenuTool68, ButtonTool415, ButtonTool416, ButtonTool417})
        RibbonGroup5.Caption = "Data Type"
        RibbonGroup5.Tools.AddRange(New ToolBase() {ButtonTool418})
        RibbonGroup6.Caption = "Editing"
        RibbonGroup6.Tools.AddRange(New ToolBase() {ButtonTool419, ButtonTool420, ButtonTool421, ButtonTool422, ButtonTool423, ButtonTool424, ButtonTool425, ButtonTool426, PopupMenuTool69})
        RibbonTab1.Groups.AddRange(New RibbonGroup() {RibbonGroup1, RibbonGroup2, RibbonGroup3, RibbonGroup4, RibbonGroup5, RibbonGroup6})
        RibbonTab2.Caption = "Data"
        RibbonGroup7.Caption = "Import"
        RibbonGroup7.Tools.AddRange(New ToolBase() {ButtonTool427, ButtonTool428, ButtonTool429, ButtonTool430, PopupMenuTool70})
        RibbonGroup8.Caption = "Export"
        RibbonGroup8.Tools.AddRange(New ToolBase() {ButtonTool431, ButtonTool432, ButtonTool433})
        RibbonGroup9.Caption = "Variables"
        RibbonGroup9.Tools.AddRange(New ToolBase() {PopupMenuTool71, ButtonTool434, ButtonTool435, ButtonTool436, ButtonTool437, ButtonTool438, ButtonTool439, ButtonTool440, PopupMenuTool72, ButtonTool441, ButtonTool442})
        RibbonGroup10.Caption = "Cases"
        RibbonGroup10.Tools.AddRange(New ToolBase() {ButtonTool443, ButtonTool444, ButtonTool445, TextBoxTool35})
        RibbonGroup11.Caption = "Sheets"
        RibbonGroup11.Tools.AddRange(New ToolBase() {ButtonTool446, ButtonTool447, ButtonTool448, TextBoxTool36, ButtonTool631, ButtonTool449, ButtonTool450, ButtonTool451, ButtonTool452, PopupMenuTool73, ButtonTool453})
        RibbonGroup12.Caption = "Sort and Filter"
        RibbonGroup12.Tools.AddRange(New ToolBase() {ButtonTool454, StateButtonTool264, StateButtonTool265, StateButtonTool266})
        RibbonGroup13.Caption = "Outline"
        RibbonGroup13.Tools.AddRange(New ToolBase() {ButtonTool455, ButtonTool456, StateButtonTool267})
        RibbonTab2.Groups.AddRange(New RibbonGroup() {RibbonGroup7, RibbonGroup8, RibbonGroup9, RibbonGroup10, RibbonGroup11, RibbonGroup12, RibbonGroup13})
        RibbonTab3.Caption = "Transform"
        RibbonGroup14.Caption = "Compute"
        RibbonGroup14.Tools.AddRange(New ToolBase() {ButtonTool457, ButtonTool458, ButtonTool459, ButtonTool460, ButtonTool461})
        RibbonGroup15.Caption = "Vectors"
        RibbonGroup15.Tools.AddRange(New ToolBase() {ButtonTool462, ButtonTool463, ButtonTool464, ButtonTool465, ButtonTool466, ButtonTool467})
        RibbonGroup16.Caption = "Matrices"
        RibbonGroup16.Tools.AddRange(New ToolBase() {ButtonTool468, ButtonTool469, ButtonTool470, ButtonTool471, ButtonTool472, ButtonTool473})
        RibbonTab3.Groups.AddRange(New RibbonGroup() {RibbonGroup14, RibbonGroup15, RibbonGroup16})
        RibbonTab4.Caption = "Statistics"
        RibbonGroup17.Caption = "Summary"
        RibbonGroup17.Tools.AddRange(New ToolBase() {ButtonTool474, ButtonTool475, ButtonTool476})
        RibbonGroup18.Caption = "Parametric"
        RibbonGroup18.Tools.AddRange(New ToolBase() {ButtonTool477, ButtonTool478, ButtonTool479, ButtonTool480, ButtonTool481, ButtonTool482, ButtonTool483})
        RibbonGroup19.Caption = "Non-parametric"
        RibbonGroup19.Tools.AddRange(New ToolBase() {ButtonTool484, ButtonTool485, ButtonTool486, ButtonTool487, ButtonTool488, ButtonTool489, ButtonTool490})
        RibbonGroup20.Caption = "Counts"
        RibbonGroup20.Tools.AddRange(New ToolBase() {ButtonTool491, ButtonTool492, ButtonTool493, ButtonTool494})
        RibbonGroup21.Caption = "ANOVA"
        RibbonGroup21.Tools.AddRange(New ToolBase() {ButtonTool495, ButtonTool496, ButtonTool497, ButtonTool498, ButtonTool499})
        RibbonGroup22.Caption = "Regression"
        RibbonGroup22.Tools.AddRange(New ToolBase() {ButtonTool500, ButtonTool501, ButtonTool502})
        RibbonGroup23.Caption = "Multivariate"
        RibbonGroup23.Tools.AddRange(New ToolBase() {ButtonTool503, ButtonTool504, ButtonTool505})
        RibbonGroup24.Caption = "Distributions"
        RibbonGroup24.Tools.AddRange(New ToolBase() {PopupMenuTool74, PopupMenuTool75})
        RibbonTab4.Groups.AddRange(New RibbonGroup() {RibbonGroup17, RibbonGroup18, RibbonGroup19, RibbonGroup20, RibbonGroup21, RibbonGroup22, RibbonGroup23, RibbonGroup24})
        RibbonTab5.Caption = "Graph"
        RibbonGroup25.Caption = "Charts"
        PopupGalleryTool1.SharedPropsInternal.Caption = "Chart Gallery"
        PopupGalleryTool1.Items.AddRange(New GalleryToolItem() {New GalleryToolItem("BarColumn"), New GalleryToolItem("BarColumnStacked"), New GalleryToolItem("BarColumnStacked100"), New GalleryToolItem("BarColumn3D"), New GalleryToolItem("BarColumnStacked3D"), New GalleryToolItem("BarColumnStacked3D100"), New GalleryToolItem("BarCylinderColumn"), New GalleryToolItem("BarCylinderColumnStacked"), New GalleryToolItem("BarCylinderColumnStacked3D100"), New GalleryToolItem("BarConeColumn"), New GalleryToolItem("BarConeColumnStacked"), New GalleryToolItem("BarConeColumnStacked3D100"), New GalleryToolItem("BarPyramidColumn"), New GalleryToolItem("BarPyramidColumnStacked"), New GalleryToolItem("BarPyramidColumnStacked3D100"), New GalleryToolItem("Line"), New GalleryToolItem("LineStacked"), New GalleryToolItem("LineSymbols"), New GalleryToolItem("LineSymbolsStacked"), New GalleryToolItem("Line3D"), New GalleryToolItem("LineStacked3D"), New GalleryToolItem("Pie"), New GalleryToolItem("PieExploded"), New GalleryToolItem("PieStacked"), New GalleryToolItem("PieHole"), New GalleryToolItem("PieHoleExploded"), New GalleryToolItem("Pie3D"), New GalleryToolItem("PieExploded3D"), New GalleryToolItem("PieStacked3D"), New GalleryToolItem("PieHole3D"), New GalleryToolItem("PieHoleExploded3D"), New GalleryToolItem("Bar"), New GalleryToolItem("BarStacked"), New GalleryToolItem("BarStacked100"), New GalleryToolItem("Bar3D"), New GalleryToolItem("BarStacked3D"), New GalleryToolItem("BarStacked3D100"), New GalleryToolItem("BarCylinder"), New GalleryToolItem("BarCylinderStacked"), New GalleryToolItem("BarCylinderStacked3D100"), New GalleryToolItem("BarCone"), New GalleryToolItem("BarConeStacked"), New GalleryToolItem("BarConeStacked3D100"), New GalleryToolItem("BarPyramid"), New GalleryToolItem("BarPyramidStacked"), New GalleryToolItem("BarPyramidStacked3D100"), New GalleryToolItem("Area"), New GalleryToolItem("AreaStacked"), New GalleryToolItem("AreaStacked100"), New GalleryToolItem("Area3D"), New GalleryToolItem("AreaStacked3D"), New GalleryToolItem("AreaStacked3D100"), New GalleryToolItem("Doughnut"), New GalleryToolItem("DoughnutExploded"), New GalleryToolItem("Doughnut3D"), New GalleryToolItem("DoughnutExploded3D"), New GalleryToolItem("DoughnutStacked"), New GalleryToolItem("Step"), New GalleryToolItem("Step3D"), New GalleryToolItem("StepSymbols"), New GalleryToolItem("XYPlotSymbols"), New GalleryToolItem("XYPlotLines"), New GalleryToolItem("XYPlotLinesSymbols"), New GalleryToolItem("XYPlotSmoothLines"), New GalleryToolItem("XYPlotSmoothLinesSymbols"), New GalleryToolItem("XYPlotBubble"), New GalleryToolItem("XYPlotBubbleLines"), New GalleryToolItem("StockHilo"), New GalleryToolItem("StockErrorBars"), New GalleryToolItem("StockBoxAndWhisker"), New GalleryToolItem("PolarLines"), New GalleryToolItem("PolarLinesSymbol"), New GalleryToolItem("PolarSymbol"), New GalleryToolItem("RadarLines"), New GalleryToolItem("RadarLinesSymbols"), New GalleryToolItem("RadarFilled"), New GalleryToolItem("Histogram"), New GalleryToolItem("HistogramFit")})
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Column\2D", New String() {"BarColumn", "BarColumnStacked", "BarColumnStacked100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Column\3D", New String() {"BarColumn3D", "BarColumnStacked3D", "BarColumnStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Column\Cylinder", New String() {"BarCylinderColumn", "BarCylinderColumnStacked", "BarCylinderColumnStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Column\Cone", New String() {"BarConeColumn", "BarConeColumnStacked", "BarConeColumnStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Column\Pyramid", New String() {"BarPyramidColumn", "BarPyramidColumnStacked", "BarPyramidColumnStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Line\2D", New String() {"Line", "LineStacked", "LineSymbols", "LineSymbolsStacked"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Line\3D", New String() {"Line3D", "LineStacked3D"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Pie\2D", New String() {"Pie", "PieExploded", "PieStacked", "PieHole", "PieHoleExploded"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Pie\3D", New String() {"Pie3D", "PieExploded3D", "PieStacked3D", "PieHole3D", "PieHoleExploded3D"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Bar\2D", New String() {"Bar", "BarStacked", "BarStacked100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Bar\3D", New String() {"Bar3D", "BarStacked3D", "BarStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Bar\Cylinder", New String() {"BarCylinder", "BarCylinderStacked", "BarCylinderStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Bar\Cone", New String() {"BarCone", "BarConeStacked", "BarConeStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Bar\Pyramid", New String() {"BarPyramid", "BarPyramidStacked", "BarPyramidStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Area\2D", New String() {"Area", "AreaStacked", "AreaStacked100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Area\3D", New String() {"Area3D", "AreaStacked3D", "AreaStacked3D100"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Doughnut", New String() {"Doughnut", "DoughnutExploded", "Doughnut3D", "DoughnutExploded3D", "DoughnutStacked"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Step", New String() {"Step", "Step3D", "StepSymbols"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Scatter", New String() {"XYPlotSymbols", "XYPlotLines", "XYPlotLinesSymbols", "XYPlotSmoothLines", "XYPlotSmoothLinesSymbols", "XYPlotBubble", "XYPlotBubbleLines"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Stock", New String() {"StockHilo", "StockErrorBars", "StockBoxAndWhisker"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Polar", New String() {"PolarLines", "PolarLinesSymbol", "PolarSymbol"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Radar", New String() {"RadarLines", "RadarLinesSymbols", "RadarFilled"}))
        PopupGalleryTool1.Groups.Add(New GalleryToolItemGroup("Histogram", New String() {"Histogram", "HistogramFit"}))
        PopupGalleryTool1.GroupFilters.Add("Common").GroupKeys.AddRange(New String() {"Column\2D", "Line\2D", "Pie\2D", "Bar\2D", "Area\2D", "Scatter"})
        PopupGalleryTool1.GroupFilters.Add("Column").GroupKeys.AddRange(New String() {"Column\2D", "Column\3D", "Column\Cylinder", "Column\Cone", "Column\Pyramid"})
        PopupGalleryTool1.GroupFilters.Add("Line").GroupKeys.AddRange(New String() {"Line\2D", "Line\3D"})
        PopupGalleryTool1.GroupFilters.Add("Pie").GroupKeys.AddRange(New String() {"Pie\2D", "Pie\3D"})
        PopupGalleryTool1.GroupFilters.Add("Bar").GroupKeys.AddRange(New String() {"Bar\2D", "Bar\3D", "Bar\Cylinder", "Bar\Cone", "Bar\Pyramid"})
        PopupGalleryTool1.GroupFilters.Add("Area").GroupKeys.AddRange(New String() {"Area\2D", "Area\3D"})
        PopupGalleryTool1.GroupFilters.Add("XYPlot").GroupKeys.AddRange(New String() {"Scatter"})
        PopupGalleryTool1.GroupFilters.Add("Stock").GroupKeys.AddRange(New String() {"Stock"})
        PopupGalleryTool1.GroupFilters.Add("Polar").GroupKeys.AddRange(New String() {"Polar", "Radar"})
        PopupGalleryTool1.GroupFilters.Add("Histogram").GroupKeys.AddRange(New String() {"Histogram"})
        PopupGalleryTool1.GroupFilters.Add("Step").GroupKeys.AddRange(New String() {"Step"})
        PopupGalleryTool1.GroupFilters.Add("Doughnut").GroupKeys.AddRange(New String() {"Doughnut"})
        PopupGalleryTool1.GroupFilters.Add("All").GroupKeys.AddRange(New String() {"Column\2D", "Column\3D", "Column\Cylinder", "Column\Cone", "Column\Pyramid", "Line\2D", "Line\3D", "Pie\2D", "Pie\3D", "Bar\2D", "Bar\3D", "Bar\Cylinder", "Bar\Cone", "Bar\Pyramid", "Area\2D", "Area\3D", "Doughnut", "Step", "Scatter", "Stock", "Polar", "Radar", "Histogram"})
        Me.tlbManager.Tools.Add(PopupGalleryTool1)
        RibbonGroup25.Tools.AddRange(New ToolBase() {ButtonTool506, ButtonTool507, PopupGalleryTool2})
        RibbonTab5.Groups.AddRange(New RibbonGroup() {RibbonGroup25})
        RibbonTab6.Caption = "R Analyze"
        RibbonGroup26.Caption = "Means"
        RibbonGroup26.Tools.AddRange(New ToolBase() {ButtonTool508, ButtonTool509, ButtonTool510, ButtonTool511, ButtonTool512, ButtonTool513})
        RibbonGroup27.Caption = "Variances"
        RibbonGroup27.Tools.AddRange(New ToolBase() {ButtonTool514, ButtonTool515, ButtonTool516, ButtonTool517, ButtonTool518, ButtonTool519})
        RibbonGroup28.Caption = "ANOVA"
        RibbonGroup28.Tools.AddRange(New ToolBase() {ButtonTool520, ButtonTool521, ButtonTool522, ButtonTool523, ButtonTool524})
        RibbonGroup29.Caption = "Models"
        RibbonGroup29.Tools.AddRange(New ToolBase() {ButtonTool525, ButtonTool526, ButtonTool527, ButtonTool528, ButtonTool529, ButtonTool530, ButtonTool531, ButtonTool532})
        RibbonGroup30.Caption = "Counts"
        RibbonGroup30.Tools.AddRange(New ToolBase() {ButtonTool533, ButtonTool534, ButtonTool535, ButtonTool536, ButtonTool537, ButtonTool538, ButtonTool539})
        RibbonGroup31.Caption = "Normality"
        RibbonGroup31.Tools.AddRange(New ToolBase() {ButtonTool540, PopupMenuTool76, ButtonTool541, ButtonTool542})
        RibbonGroup32.Caption = "Tables"
        RibbonGroup32.Tools.AddRange(New ToolBase() {ButtonTool543, ButtonTool544, ButtonTool545, ButtonTool546, ButtonTool547})
        RibbonTab6.Groups.AddRange(New RibbonGroup() {RibbonGroup26, RibbonGroup27, RibbonGroup28, RibbonGroup29, RibbonGroup30, RibbonGroup31, RibbonGroup32})
        RibbonTab7.Caption = "R"
        RibbonGroup33.Caption = "Script"
        RibbonGroup33.Tools.AddRange(New ToolBase() {ButtonTool548, ButtonTool549, ButtonTool550, ButtonTool551})
        RibbonTab7.Groups.AddRange(New RibbonGroup() {RibbonGroup33})
        RibbonTab8.Caption = "View"
        RibbonGroup34.Caption = "Panes"
        RibbonGroup34.Tools.AddRange(New ToolBase() {StateButtonTool268, StateButtonTool269, StateButtonTool270, StateButtonTool271, StateButtonTool272, StateButtonTool273})
        RibbonGroup35.Caption = "Show"
        RibbonGroup35.Tools.AddRange(New ToolBase() {StateButtonTool274, StateButtonTool275, StateButtonTool276, StateButtonTool277, StateButtonTool278, StateButtonTool279, StateButtonTool280, StateButtonTool281, PopupMenuTool77, PopupColorPickerTool8})
        RibbonGroup36.Caption = "Zoom"
        RibbonGroup36.Tools.AddRange(New ToolBase() {ButtonTool552})
        RibbonGroup37.Caption = "Window"
        RibbonGroup37.Tools.AddRange(New ToolBase() {PopupMenuTool78, PopupMenuTool79, StateButtonTool282, MdiWindowListTool2})
        RibbonGroup38.Caption = "Help"
        RibbonGroup38.Tools.AddRange(New ToolBase() {ButtonTool553, ButtonTool554, ButtonTool555, ButtonTool556})
        RibbonTab8.Groups.AddRange(New RibbonGroup() {RibbonGroup34, RibbonGroup35, RibbonGroup36, RibbonGroup37, RibbonGroup38})
        RibbonTab9.Caption = "Page Layout"
        RibbonGroup39.Caption = "Page Setup"
        RibbonGroup39.Tools.AddRange(New ToolBase() {PopupMenuTool80, PopupMenuTool81, PopupMenuTool82, ButtonTool557})
        RibbonGroup40.Caption = "Sheet Options"
        RibbonGroup40.Tools.AddRange(New ToolBase() {StateButtonTool283, StateButtonTool284, StateButtonTool285, StateButtonTool286, StateButtonTool287, StateButtonTool288, StateButtonTool289, StateButtonTool290, StateButtonTool291, ButtonTool558})
        RibbonTab9.Groups.AddRange(New RibbonGroup() {RibbonGroup39, RibbonGroup40})
        RibbonTab10.Caption = "Variable"
        RibbonGroup41.Caption = "Properties"
        RibbonGroup41.Tools.AddRange(New ToolBase() {TextBoxTool37, ComboBoxTool10, TextBoxTool38, TextBoxTool39, StateButtonTool292, StateButtonTool293, StateButtonTool294, StateButtonTool295})
        RibbonGroup42.Caption = "Header"
        RibbonGroup42.Tools.AddRange(New ToolBase() {TextBoxTool40, ComboBoxTool11, TextBoxTool41, TextBoxTool42, StateButtonTool296, StateButtonTool297, StateButtonTool298, StateButtonTool299, StateButtonTool300, StateButtonTool301, StateButtonTool302, StateButtonTool303, StateButtonTool304, StateButtonTool305, StateButtonTool306, StateButtonTool307, StateButtonTool308, StateButtonTool309, FontListTool6, ComboBoxTool12, StateButtonTool310, StateButtonTool311, StateButtonTool312, StateButtonTool313, ButtonTool559, TextBoxTool43, TextBoxTool44, TextBoxTool45, TextBoxTool46, StateButtonTool314, StateButtonTool315, StateButtonTool316, StateButtonTool317, StateButtonTool318, StateButtonTool319, StateButtonTool320, StateButtonTool321, StateButtonTool322, StateButtonTool323})
        RibbonGroup43.Caption = "Footer"
        RibbonGroup43.Tools.AddRange(New ToolBase() {TextBoxTool47, ComboBoxTool13, TextBoxTool48, TextBoxTool49, StateButtonTool324, StateButtonTool325, StateButtonTool326, StateButtonTool327, StateButtonTool328, StateButtonTool329, StateButtonTool330, StateButtonTool331, StateButtonTool332, StateButtonTool333, StateButtonTool334, StateButtonTool335, StateButtonTool336, StateButtonTool337, FontListTool7, ComboBoxTool14, StateButtonTool338, StateButtonTool339, StateButtonTool340, ButtonTool560, TextBoxTool50, TextBoxTool51, TextBoxTool52, TextBoxTool53, StateButtonTool341, StateButtonTool342, StateButtonTool343, StateButtonTool344, StateButtonTool345, StateButtonTool346, StateButtonTool347, StateButtonTool348, StateButtonTool349, StateButtonTool350})
        RibbonTab10.Groups.AddRange(New RibbonGroup() {RibbonGroup41, RibbonGroup42, RibbonGroup43})
        RibbonTab11.Caption = "Case"
        RibbonGroup44.Caption = "Properties"
        RibbonGroup44.Tools.AddRange(New ToolBase() {TextBoxTool54, TextBoxTool55, TextBoxTool56, StateButtonTool351, StateButtonTool352, StateButtonTool353, StateButtonTool354})
        RibbonGroup45.Caption = "Header"
        RibbonGroup45.Tools.AddRange(New ToolBase() {TextBoxTool57, ComboBoxTool15, TextBoxTool58, TextBoxTool59, TextBoxTool60, StateButtonTool355, StateButtonTool356, StateButtonTool357, StateButtonTool358, StateButtonTool359, StateButtonTool360, StateButtonTool361, StateButtonTool362, StateButtonTool363, StateButtonTool364, StateButtonTool365, StateButtonTool366, StateButtonTool367, StateButtonTool368, FontListTool8, ComboBoxTool16, StateButtonTool369, StateButtonTool370, StateButtonTool371, ButtonTool561, TextBoxTool61, TextBoxTool62, TextBoxTool63, TextBoxTool64, StateButtonTool372, StateButtonTool373, StateButtonTool374, StateButtonTool375, StateButtonTool376, StateButtonTool377, StateButtonTool378, StateButtonTool379, StateButtonTool380, StateButtonTool381})
        RibbonTab11.Groups.AddRange(New RibbonGroup() {RibbonGroup44, RibbonGroup45})
        RibbonTab12.Caption = "R Data"
        RibbonGroup46.Caption = "Data Sets"
        RibbonGroup46.Tools.AddRange(New ToolBase() {ButtonTool562, ButtonTool563, PopupMenuTool83})
        RibbonTab12.Groups.AddRange(New RibbonGroup() {RibbonGroup46})
        RibbonTab13.Caption = "Chart"
        RibbonGroup47.Caption = "Axes"
        RibbonGroup47.Tools.AddRange(New ToolBase() {ButtonTool564, ButtonTool565, ButtonTool566})
        RibbonTab13.Groups.AddRange(New RibbonGroup() {RibbonGroup47})
        RibbonTab14.Caption = "Grid"
        RibbonGroup48.Caption = "Font"
        RibbonGroup48.Tools.AddRange(New ToolBase() {FontListTool9, ComboBoxTool17, StateButtonTool382, StateButtonTool383, StateButtonTool384})
        RibbonTab14.Groups.AddRange(New RibbonGroup() {RibbonGroup48})
        RibbonTab15.Caption = "Report"
        RibbonGroup49.Caption = "Font"
        RibbonGroup49.Tools.AddRange(New ToolBase() {FontListTool10, ComboBoxTool18, StateButtonTool385, StateButtonTool386, StateButtonTool387, StateButtonTool388, PopupColorPickerTool9, PopupColorPickerTool10})
        RibbonGroup50.Caption = "Paragraph"
        RibbonGroup50.Tools.AddRange(New ToolBase() {StateButtonTool389, StateButtonTool390, StateButtonTool391, StateButtonTool392, StateButtonTool393, StateButtonTool394, StateButtonTool395})
        RibbonGroup51.Caption = "Editing"
        RibbonGroup51.Tools.AddRange(New ToolBase() {ButtonTool567, ButtonTool568, ButtonTool569})
        RibbonTab15.Groups.AddRange(New RibbonGroup() {RibbonGroup49, RibbonGroup50, RibbonGroup51})
        RibbonTab16.Caption = "Spelling"
        RibbonGroup52.Caption = "Spelling"
        RibbonGroup52.Tools.AddRange(New ToolBase() {StateButtonTool396, PopupMenuTool84})
        RibbonTab16.Groups.AddRange(New RibbonGroup() {RibbonGroup52})
        RibbonTab17.Caption = "Script"
        RibbonGroup53.Caption = "Run"
        RibbonGroup53.Tools.AddRange(New ToolBase() {ButtonTool570})
        RibbonGroup54.Caption = "View"
        RibbonGroup54.Tools.AddRange(New ToolBase() {StateButtonTool397, StateButtonTool398, StateButtonTool399, StateButtonTool400, StateButtonTool401, StateButtonTool402, StateButtonTool403, StateButtonTool404, StateButtonTool405})
        RibbonTab17.Groups.AddRange(New RibbonGroup() {RibbonGroup53, RibbonGroup54})
        RibbonTab18.Caption = "Script Layout"
        RibbonGroup55.Caption = "Editing"
        RibbonGroup55.Tools.AddRange(New ToolBase() {PopupMenuTool85, StateButtonTool406, StateButtonTool407, TextBoxTool65, StateButtonTool408, StateButtonTool409, StateButtonTool410, TextBoxTool66, PopupColorPickerTool11, PopupColorPickerTool12})
        RibbonTab18.Groups.AddRange(New RibbonGroup() {RibbonGroup55})
        Me.tlbManager.Ribbon.ContextualTabGroups.AddRange(New ContextualTabGroup() {ContextualTabGroup1, ContextualTabGroup2, ContextualTabGroup3, ContextualTabGroup4, ContextualTabGroup5, ContextualTabGroup6, ContextualTabGroup7, ContextualTabGroup8, ContextualTabGroup9})
        Me.tlbManager.Ribbon.NonInheritedRibbonTabs.AddRange(New RibbonTab() {RibbonTab1, RibbonTab2, RibbonTab3, RibbonTab4, RibbonTab5, RibbonTab6, RibbonTab7, RibbonTab8, RibbonTab9, RibbonTab10, RibbonTab11, RibbonTab12, RibbonTab13, RibbonTab14, RibbonTab15, RibbonTab16, RibbonTab17, RibbonTab18})
        RibbonTab9.ContextualTabGroupKey = "ContextSheet"
        RibbonTab10.ContextualTabGroupKey = "ContextVariable"
        RibbonTab11.ContextualTabGroupKey = "ContextCase"
        RibbonTab12.ContextualTabGroupKey = "ContextR2"
        RibbonTab13.ContextualTabGroupKey = "ContextChart"
        RibbonTab14.ContextualTabGroupKey = "ContextGrid"
        RibbonTab15.ContextualTabGroupKey = "ContextReport"
        RibbonTab16.ContextualTabGroupKey = "ContextSpelling"
        RibbonTab17.ContextualTabGroupKey = "ContextScript"
        RibbonTab18.ContextualTabGroupKey = "ContextScript"
        Me.tlbManager.OptionSets.Add(New OptionSet("HoriontalAlignment"))
        Me.tlbManager.OptionSets.Add(New OptionSet("VerticalAlignment"))
        Me.tlbManager.Ribbon.Visible = True
        '
        'formula bar: cell reference, formula of a book, value of a grid
        '
        Me.txtFormulaCellRef.Dock = DockStyle.Fill
        Me.txtFormulaCellRef.Name = "txtFormulaCellRef"
        Me.txtFormula.Dock = DockStyle.Fill
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormulaGrid.Dock = DockStyle.Fill
        Me.txtFormulaGrid.Name = "txtFormulaGrid"
        Me.txtFormulaGrid.Visible = False
        Me.tlpFormulaBar.ColumnCount = 3
        Me.tlpFormulaBar.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 120.0!))
        Me.tlpFormulaBar.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.tlpFormulaBar.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.tlpFormulaBar.RowCount = 1
        Me.tlpFormulaBar.Controls.Add(Me.txtFormulaCellRef, 0, 0)
        Me.tlpFormulaBar.Controls.Add(Me.txtFormula, 1, 0)
        Me.tlpFormulaBar.Controls.Add(Me.txtFormulaGrid, 2, 0)
        Me.tlpFormulaBar.Dock = DockStyle.Fill
        Me.tlpFormulaBar.Name = "tlpFormulaBar"
        Me.pnlFormula.Controls.Add(Me.tlpFormulaBar)
        Me.pnlFormula.Dock = DockStyle.Top
        Me.pnlFormula.Height = 26
        Me.pnlFormula.Name = "pnlFormula"
        '
        'project pane: tree, splitter and list
        '
        Me.tvwProject.Dock = DockStyle.Fill
        Me.tvwProject.Name = "tvwProject"
        Me.tvwProject.Nodes.Add("Book", "Data Books")
        Me.tvwProject.Nodes.Add("Chart", "Charts")
        Me.tvwProject.Nodes.Add("Report", "Reports")
        Me.tvwProject.Nodes.Add("Script", "Scripts")
        Me.tvwProject.Nodes.Add("Misc", "Miscellaneous")
        Me.sptProject.Dock = DockStyle.Right
        Me.sptProject.Name = "sptProject"
        Me.lvwProject.Dock = DockStyle.Right
        Me.lvwProject.Width = 125
        Me.lvwProject.Name = "lvwProject"
        Me.lvwProject.MainColumn.Key = "clhName"
        Me.lvwProject.MainColumn.Text = "Name"
        Me.lvwProject.SubItemColumns.Add("clhTitle").Text = "Title"
        Me.lvwProject.SubItemColumns.Add("clhSize").DataType = GetType(Integer)
        Me.lvwProject.SubItemColumns("clhSize").Text = "Size"
        Me.lvwProject.SubItemColumns.Add("clhType").Text = "Type"
        Me.lvwProject.SubItemColumns.Add("clhModified").DataType = GetType(Date)
        Me.lvwProject.SubItemColumns("clhModified").Text = "Modified"
        Me.lvwProject.SubItemColumns("clhTitle").VisiblePositionInDetailsView = 1
        Me.lvwProject.SubItemColumns("clhSize").VisiblePositionInDetailsView = 2
        Me.lvwProject.SubItemColumns("clhType").VisiblePositionInDetailsView = 3
        Me.lvwProject.SubItemColumns("clhModified").VisiblePositionInDetailsView = 4
        ' The other columns that the project list fills (UpdateListView), hidden until the project format shows them.
        For Each key In {"Index", "Width", "PageBreak", "Visible", "Locked", "Resizable", "AllowAutoSort", "RowCount", "ColumnCount", "Lines", "TextLength", "ChartType", "Series", "Points", "Author", "Subject", "Category", "Keyword", "Comment", "Location", "Created", "Changed", "Accessed"}
            Me.lvwProject.SubItemColumns.Add("clh" & key, key).VisibleInDetailsView = Infragistics.Win.DefaultableBoolean.False
        Next
        Me.pnlProject.Controls.Add(Me.tvwProject)
        Me.pnlProject.Controls.Add(Me.sptProject)
        Me.pnlProject.Controls.Add(Me.lvwProject)
        Me.pnlProject.Name = "pnlProject"
        Me.pnlProject.Text = "Project"
        '
        'property pane
        '
        Me.cboProperty.Dock = DockStyle.Fill
        Me.cboProperty.Name = "cboProperty"
        Me.pnlPropertyToolBar.Controls.Add(Me.cboProperty)
        Me.pnlPropertyToolBar.Dock = DockStyle.Top
        Me.pnlPropertyToolBar.Height = 52
        Me.pnlPropertyToolBar.Name = "pnlPropertyToolBar"
        Me.PropertyGrid.Dock = DockStyle.Fill
        Me.PropertyGrid.Name = "PropertyGrid"
        Me.PropertyGrid.ToolbarVisible = False
        Me.pnlProperty.Controls.Add(Me.PropertyGrid)
        Me.pnlProperty.Controls.Add(Me.pnlPropertyToolBar)
        Me.pnlProperty.Name = "pnlProperty"
        Me.pnlProperty.Text = "Properties"
        '
        'error list pane
        '
        Me.clhFlag.Width = 24
        Me.clhCount.Text = "#"
        Me.clhCount.Width = 40
        Me.clhDescription.Text = "Description"
        Me.clhDescription.Width = 420
        Me.clhDate.Text = "Date"
        Me.clhDate.Width = 140
        Me.clhTime.Text = "Time"
        Me.clhTime.Width = 80
        Me.lvwErrorList.Columns.AddRange(New ColumnHeader() {Me.clhFlag, Me.clhCount, Me.clhDescription, Me.clhDate, Me.clhTime})
        Me.lvwErrorList.Dock = DockStyle.Fill
        Me.lvwErrorList.FullRowSelect = True
        Me.lvwErrorList.View = View.Details
        Me.lvwErrorList.Name = "lvwErrorList"
        Me.pnlErrorList.Controls.Add(Me.lvwErrorList)
        Me.pnlErrorList.Name = "pnlErrorList"
        Me.pnlErrorList.Text = "Error List"
        '
        'command window pane
        '
        Me.txtCommand.Dock = DockStyle.Fill
        Me.txtCommand.Name = "txtCommand"
        Me.pnlCmdWindow.Controls.Add(Me.txtCommand)
        Me.pnlCmdWindow.Name = "pnlCmdWindow"
        Me.pnlCmdWindow.Text = "Command Window"
        '
        'command history pane
        '
        Me.ColumnHeader1.Text = "Command"
        Me.ColumnHeader1.Width = 400
        Me.lvwCommandHistory.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader1})
        Me.lvwCommandHistory.Dock = DockStyle.Fill
        Me.lvwCommandHistory.FullRowSelect = True
        Me.lvwCommandHistory.HeaderStyle = ColumnHeaderStyle.None
        Me.lvwCommandHistory.View = View.Details
        Me.lvwCommandHistory.Name = "lvwCommandHistory"
        Me.pnlCommandHistory_Fill_Panel.ClientArea.Controls.Add(Me.lvwCommandHistory)
        Me.pnlCommandHistory_Fill_Panel.Dock = DockStyle.Fill
        Me.pnlCommandHistory_Fill_Panel.Name = "pnlCommandHistory_Fill_Panel"
        Me.pnlCommandHistory.Controls.Add(Me.pnlCommandHistory_Fill_Panel)
        Me.pnlCommandHistory.Name = "pnlCommandHistory"
        Me.pnlCommandHistory.Text = "Command History"
        '
        'web pane
        '
        Me.brwWebBrowser.Dock = DockStyle.Fill
        Me.brwWebBrowser.Name = "brwWebBrowser"
        Me.pnlWeb.Controls.Add(Me.brwWebBrowser)
        Me.pnlWeb.Name = "pnlWeb"
        Me.pnlWeb.Text = "Web Browser"
        '
        'tlbProject
        '
        Me.tlbProject.DockWithinContainer = Me.pnlProject
        StateButtonTool411.SharedPropsInternal.Caption = "Right Pane"
        StateButtonTool412.SharedPropsInternal.Caption = "Project View Icon Details"
        StateButtonTool413.SharedPropsInternal.Caption = "Project View Icon Large"
        StateButtonTool414.SharedPropsInternal.Caption = "Project View Icon List"
        StateButtonTool415.SharedPropsInternal.Caption = "Project View Icon Thumbnails"
        StateButtonTool416.SharedPropsInternal.Caption = "Project View Icon Tiles"
        Me.tlbProject.Tools.AddRange(New ToolBase() {StateButtonTool411, StateButtonTool412, StateButtonTool413, StateButtonTool414, StateButtonTool415, StateButtonTool416})
        UltraToolbar1.NonInheritedTools.AddRange(New ToolBase() {StateButtonTool417, StateButtonTool418, StateButtonTool419, StateButtonTool420, StateButtonTool421, StateButtonTool422})
        Me.tlbProject.Toolbars.AddRange(New UltraToolbar() {UltraToolbar1})
        '
        'tlbProperty
        '
        Me.tlbProperty.DockWithinContainer = Me.pnlPropertyToolBar
        StateButtonTool423.SharedPropsInternal.Caption = "Categorized"
        StateButtonTool424.SharedPropsInternal.Caption = "Alphabetical"
        StateButtonTool425.SharedPropsInternal.Caption = "Show Description"
        ButtonTool571.SharedPropsInternal.Caption = "Column Preview"
        ButtonTool572.SharedPropsInternal.Caption = "Column Next"
        ButtonTool573.SharedPropsInternal.Caption = "Row Preview"
        ButtonTool574.SharedPropsInternal.Caption = "Row Next"
        Me.tlbProperty.Tools.AddRange(New ToolBase() {StateButtonTool423, StateButtonTool424, StateButtonTool425, ButtonTool571, ButtonTool572, ButtonTool573, ButtonTool574})
        UltraToolbar2.NonInheritedTools.AddRange(New ToolBase() {StateButtonTool426, StateButtonTool427, StateButtonTool428, ButtonTool575, ButtonTool576, ButtonTool577, ButtonTool578})
        Me.tlbProperty.Toolbars.AddRange(New UltraToolbar() {UltraToolbar2})
        '
        'tlbErrorList
        '
        Me.tlbErrorList.DockWithinContainer = Me.pnlErrorList
        StateButtonTool429.SharedPropsInternal.Caption = "Error"
        StateButtonTool429.SharedPropsInternal.Tag = "Error"
        StateButtonTool430.SharedPropsInternal.Caption = "Warning"
        StateButtonTool430.SharedPropsInternal.Tag = "Warning"
        StateButtonTool431.SharedPropsInternal.Caption = "Information"
        StateButtonTool431.SharedPropsInternal.Tag = "Information"
        Me.tlbErrorList.Tools.AddRange(New ToolBase() {StateButtonTool429, StateButtonTool430, StateButtonTool431})
        UltraToolbar3.NonInheritedTools.AddRange(New ToolBase() {StateButtonTool432, StateButtonTool433, StateButtonTool434})
        Me.tlbErrorList.Toolbars.AddRange(New UltraToolbar() {UltraToolbar3})
        '
        'tlbCmdWindow
        '
        Me.tlbCmdWindow.DockWithinContainer = Me.pnlCmdWindow
        ButtonTool579.SharedPropsInternal.Caption = "R Help"
        Me.tlbCmdWindow.Tools.AddRange(New ToolBase() {ButtonTool579})
        UltraToolbar4.NonInheritedTools.AddRange(New ToolBase() {ButtonTool580})
        Me.tlbCmdWindow.Toolbars.AddRange(New UltraToolbar() {UltraToolbar4})
        '
        'tlbCommandHistory
        '
        Me.tlbCommandHistory.DockWithinContainer = Me.pnlCommandHistory
        ButtonTool581.SharedPropsInternal.Caption = "Execute"
        Me.tlbCommandHistory.Tools.AddRange(New ToolBase() {ButtonTool581})
        UltraToolbar5.NonInheritedTools.AddRange(New ToolBase() {ButtonTool582})
        Me.tlbCommandHistory.Toolbars.AddRange(New UltraToolbar() {UltraToolbar5})
        '
        'tlbWeb
        '
        Me.tlbWeb.DockWithinContainer = Me.pnlWeb
        ButtonTool583.SharedPropsInternal.Caption = "Back"
        ButtonTool584.SharedPropsInternal.Caption = "Forward"
        ButtonTool585.SharedPropsInternal.Caption = "Stop"
        ButtonTool586.SharedPropsInternal.Caption = "Refresh"
        ButtonTool587.SharedPropsInternal.Caption = "Home"
        ButtonTool588.SharedPropsInternal.Caption = "Search"
        ButtonTool589.SharedPropsInternal.Caption = "History"
        ButtonTool590.SharedPropsInternal.Caption = "Favorites"
        ComboBoxTool19.SharedPropsInternal.Caption = "Address Bar"
        ButtonTool591.SharedPropsInternal.Caption = "File Page Setup"
        ButtonTool592.SharedPropsInternal.Caption = "File Print"
        ButtonTool593.SharedPropsInternal.Caption = "File Print Preview"
        ButtonTool594.SharedPropsInternal.Caption = "File Property"
        Me.tlbWeb.Tools.AddRange(New ToolBase() {ButtonTool583, ButtonTool584, ButtonTool585, ButtonTool586, ButtonTool587, ButtonTool588, ButtonTool589, ButtonTool590, ComboBoxTool19, ButtonTool591, ButtonTool592, ButtonTool593, ButtonTool594})
        UltraToolbar6.NonInheritedTools.AddRange(New ToolBase() {ButtonTool595, ButtonTool596, ButtonTool597, ButtonTool598, ButtonTool599, ButtonTool600, ButtonTool601, ButtonTool602, ComboBoxTool20, ButtonTool603, ButtonTool604, ButtonTool605, ButtonTool606})
        Me.tlbWeb.Toolbars.AddRange(New UltraToolbar() {UltraToolbar6})
        Me._frmMain_Toolbars_Dock_Area_Left.DockedPosition = DockedPosition.Left
        Me._frmMain_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbManager
        Me._frmMain_Toolbars_Dock_Area_Left.Name = "_frmMain_Toolbars_Dock_Area_Left"
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Left)
        Me._frmMain_Toolbars_Dock_Area_Right.DockedPosition = DockedPosition.Right
        Me._frmMain_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbManager
        Me._frmMain_Toolbars_Dock_Area_Right.Name = "_frmMain_Toolbars_Dock_Area_Right"
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Right)
        Me._frmMain_Toolbars_Dock_Area_Bottom.DockedPosition = DockedPosition.Bottom
        Me._frmMain_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbManager
        Me._frmMain_Toolbars_Dock_Area_Bottom.Name = "_frmMain_Toolbars_Dock_Area_Bottom"
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Bottom)
        Me._frmMain_Toolbars_Dock_Area_Top.DockedPosition = DockedPosition.Top
        Me._frmMain_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbManager
        Me._frmMain_Toolbars_Dock_Area_Top.Name = "_frmMain_Toolbars_Dock_Area_Top"
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Top)
        Me._pnlProject_Toolbars_Dock_Area_Left.DockedPosition = DockedPosition.Left
        Me._pnlProject_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbProject
        Me._pnlProject_Toolbars_Dock_Area_Left.Name = "_pnlProject_Toolbars_Dock_Area_Left"
        Me.pnlProject.Controls.Add(Me._pnlProject_Toolbars_Dock_Area_Left)
        Me._pnlProject_Toolbars_Dock_Area_Right.DockedPosition = DockedPosition.Right
        Me._pnlProject_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbProject
        Me._pnlProject_Toolbars_Dock_Area_Right.Name = "_pnlProject_Toolbars_Dock_Area_Right"
        Me.pnlProject.Controls.Add(Me._pnlProject_Toolbars_Dock_Area_Right)
        Me._pnlProject_Toolbars_Dock_Area_Bottom.DockedPosition = DockedPosition.Bottom
        Me._pnlProject_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbProject
        Me._pnlProject_Toolbars_Dock_Area_Bottom.Name = "_pnlProject_Toolbars_Dock_Area_Bottom"
        Me.pnlProject.Controls.Add(Me._pnlProject_Toolbars_Dock_Area_Bottom)
        Me._pnlProject_Toolbars_Dock_Area_Top.DockedPosition = DockedPosition.Top
        Me._pnlProject_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbProject
        Me._pnlProject_Toolbars_Dock_Area_Top.Name = "_pnlProject_Toolbars_Dock_Area_Top"
        Me.pnlProject.Controls.Add(Me._pnlProject_Toolbars_Dock_Area_Top)
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Left.DockedPosition = DockedPosition.Left
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbProperty
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Left.Name = "_pnlPropertyToolBar_Toolbars_Dock_Area_Left"
        Me.pnlPropertyToolBar.Controls.Add(Me._pnlPropertyToolBar_Toolbars_Dock_Area_Left)
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Right.DockedPosition = DockedPosition.Right
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbProperty
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Right.Name = "_pnlPropertyToolBar_Toolbars_Dock_Area_Right"
        Me.pnlPropertyToolBar.Controls.Add(Me._pnlPropertyToolBar_Toolbars_Dock_Area_Right)
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Bottom.DockedPosition = DockedPosition.Bottom
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbProperty
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Bottom.Name = "_pnlPropertyToolBar_Toolbars_Dock_Area_Bottom"
        Me.pnlPropertyToolBar.Controls.Add(Me._pnlPropertyToolBar_Toolbars_Dock_Area_Bottom)
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Top.DockedPosition = DockedPosition.Top
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbProperty
        Me._pnlPropertyToolBar_Toolbars_Dock_Area_Top.Name = "_pnlPropertyToolBar_Toolbars_Dock_Area_Top"
        Me.pnlPropertyToolBar.Controls.Add(Me._pnlPropertyToolBar_Toolbars_Dock_Area_Top)
        Me._pnlErrorList_Toolbars_Dock_Area_Left.DockedPosition = DockedPosition.Left
        Me._pnlErrorList_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbErrorList
        Me._pnlErrorList_Toolbars_Dock_Area_Left.Name = "_pnlErrorList_Toolbars_Dock_Area_Left"
        Me.pnlErrorList.Controls.Add(Me._pnlErrorList_Toolbars_Dock_Area_Left)
        Me._pnlErrorList_Toolbars_Dock_Area_Right.DockedPosition = DockedPosition.Right
        Me._pnlErrorList_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbErrorList
        Me._pnlErrorList_Toolbars_Dock_Area_Right.Name = "_pnlErrorList_Toolbars_Dock_Area_Right"
        Me.pnlErrorList.Controls.Add(Me._pnlErrorList_Toolbars_Dock_Area_Right)
        Me._pnlErrorList_Toolbars_Dock_Area_Bottom.DockedPosition = DockedPosition.Bottom
        Me._pnlErrorList_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbErrorList
        Me._pnlErrorList_Toolbars_Dock_Area_Bottom.Name = "_pnlErrorList_Toolbars_Dock_Area_Bottom"
        Me.pnlErrorList.Controls.Add(Me._pnlErrorList_Toolbars_Dock_Area_Bottom)
        Me._pnlErrorList_Toolbars_Dock_Area_Top.DockedPosition = DockedPosition.Top
        Me._pnlErrorList_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbErrorList
        Me._pnlErrorList_Toolbars_Dock_Area_Top.Name = "_pnlErrorList_Toolbars_Dock_Area_Top"
        Me.pnlErrorList.Controls.Add(Me._pnlErrorList_Toolbars_Dock_Area_Top)
        Me._pnlCmdWindow_Toolbars_Dock_Area_Left.DockedPosition = DockedPosition.Left
        Me._pnlCmdWindow_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbCmdWindow
        Me._pnlCmdWindow_Toolbars_Dock_Area_Left.Name = "_pnlCmdWindow_Toolbars_Dock_Area_Left"
        Me.pnlCmdWindow.Controls.Add(Me._pnlCmdWindow_Toolbars_Dock_Area_Left)
        Me._pnlCmdWindow_Toolbars_Dock_Area_Right.DockedPosition = DockedPosition.Right
        Me._pnlCmdWindow_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbCmdWindow
        Me._pnlCmdWindow_Toolbars_Dock_Area_Right.Name = "_pnlCmdWindow_Toolbars_Dock_Area_Right"
        Me.pnlCmdWindow.Controls.Add(Me._pnlCmdWindow_Toolbars_Dock_Area_Right)
        Me._pnlCmdWindow_Toolbars_Dock_Area_Bottom.DockedPosition = DockedPosition.Bottom
        Me._pnlCmdWindow_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbCmdWindow
        Me._pnlCmdWindow_Toolbars_Dock_Area_Bottom.Name = "_pnlCmdWindow_Toolbars_Dock_Area_Bottom"
        Me.pnlCmdWindow.Controls.Add(Me._pnlCmdWindow_Toolbars_Dock_Area_Bottom)
        Me._pnlCmdWindow_Toolbars_Dock_Area_Top.DockedPosition = DockedPosition.Top
        Me._pnlCmdWindow_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbCmdWindow
        Me._pnlCmdWindow_Toolbars_Dock_Area_Top.Name = "_pnlCmdWindow_Toolbars_Dock_Area_Top"
        Me.pnlCmdWindow.Controls.Add(Me._pnlCmdWindow_Toolbars_Dock_Area_Top)
        Me._pnlCommandHistory_Toolbars_Dock_Area_Left.DockedPosition = DockedPosition.Left
        Me._pnlCommandHistory_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbCommandHistory
        Me._pnlCommandHistory_Toolbars_Dock_Area_Left.Name = "_pnlCommandHistory_Toolbars_Dock_Area_Left"
        Me.pnlCommandHistory.Controls.Add(Me._pnlCommandHistory_Toolbars_Dock_Area_Left)
        Me._pnlCommandHistory_Toolbars_Dock_Area_Right.DockedPosition = DockedPosition.Right
        Me._pnlCommandHistory_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbCommandHistory
        Me._pnlCommandHistory_Toolbars_Dock_Area_Right.Name = "_pnlCommandHistory_Toolbars_Dock_Area_Right"
        Me.pnlCommandHistory.Controls.Add(Me._pnlCommandHistory_Toolbars_Dock_Area_Right)
        Me._pnlCommandHistory_Toolbars_Dock_Area_Bottom.DockedPosition = DockedPosition.Bottom
        Me._pnlCommandHistory_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbCommandHistory
        Me._pnlCommandHistory_Toolbars_Dock_Area_Bottom.Name = "_pnlCommandHistory_Toolbars_Dock_Area_Bottom"
        Me.pnlCommandHistory.Controls.Add(Me._pnlCommandHistory_Toolbars_Dock_Area_Bottom)
        Me._pnlCommandHistory_Toolbars_Dock_Area_Top.DockedPosition = DockedPosition.Top
        Me._pnlCommandHistory_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbCommandHistory
        Me._pnlCommandHistory_Toolbars_Dock_Area_Top.Name = "_pnlCommandHistory_Toolbars_Dock_Area_Top"
        Me.pnlCommandHistory.Controls.Add(Me._pnlCommandHistory_Toolbars_Dock_Area_Top)
        Me._pnlWeb_Toolbars_Dock_Area_Left.DockedPosition = DockedPosition.Left
        Me._pnlWeb_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbWeb
        Me._pnlWeb_Toolbars_Dock_Area_Left.Name = "_pnlWeb_Toolbars_Dock_Area_Left"
        Me.pnlWeb.Controls.Add(Me._pnlWeb_Toolbars_Dock_Area_Left)
        Me._pnlWeb_Toolbars_Dock_Area_Right.DockedPosition = DockedPosition.Right
        Me._pnlWeb_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbWeb
        Me._pnlWeb_Toolbars_Dock_Area_Right.Name = "_pnlWeb_Toolbars_Dock_Area_Right"
        Me.pnlWeb.Controls.Add(Me._pnlWeb_Toolbars_Dock_Area_Right)
        Me._pnlWeb_Toolbars_Dock_Area_Bottom.DockedPosition = DockedPosition.Bottom
        Me._pnlWeb_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbWeb
        Me._pnlWeb_Toolbars_Dock_Area_Bottom.Name = "_pnlWeb_Toolbars_Dock_Area_Bottom"
        Me.pnlWeb.Controls.Add(Me._pnlWeb_Toolbars_Dock_Area_Bottom)
        Me._pnlWeb_Toolbars_Dock_Area_Top.DockedPosition = DockedPosition.Top
        Me._pnlWeb_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbWeb
        Me._pnlWeb_Toolbars_Dock_Area_Top.Name = "_pnlWeb_Toolbars_Dock_Area_Top"
        Me.pnlWeb.Controls.Add(Me._pnlWeb_Toolbars_Dock_Area_Top)
        '
        'status bars
        '
        Me.stbMain.Dock = DockStyle.Bottom
        Me.stbMain.Name = "stbMain"
        Me.stbMain.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel("tsbStatusAuto"), New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel("tsbStatusLoadingFile"), New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel("tsbStatusProgress"), New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel("tsbStatusCellPosition"), New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel("tsbStatusRowCount"), New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel("tsbStatusCharPosition"), New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel("tsbStatusCursorPosition")})
        Me.stbMain.Panels("tsbStatusProgress").Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Progress
        Me.stbMain.Panels("tsbStatusLoadingFile").Visible = False
        Me.stbMain.Panels("tsbStatusProgress").Visible = False
        Me.stbMDIList.Dock = DockStyle.Bottom
        Me.stbMDIList.Name = "stbMDIList"
        '
        'dock manager: project and properties on the right, the other panes at the bottom
        '
        Me.dockManager.HostControl = Me
        Dim DockAreaPane1 As New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedRight, "RightPanes")
        DockAreaPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {New Infragistics.Win.UltraWinDock.DockableControlPane("Project", Me.pnlProject) With {.Text = "Project"}, New Infragistics.Win.UltraWinDock.DockableControlPane("Property", Me.pnlProperty) With {.Text = "Properties"}})
        Dim DockAreaPane2 As New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedBottom, "BottomPanes")
        DockAreaPane2.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {New Infragistics.Win.UltraWinDock.DockableControlPane("ErrorList", Me.pnlErrorList) With {.Text = "Error List"}, New Infragistics.Win.UltraWinDock.DockableControlPane("CommandWindow", Me.pnlCmdWindow) With {.Text = "Command Window"}, New Infragistics.Win.UltraWinDock.DockableControlPane("CommandHistory", Me.pnlCommandHistory) With {.Text = "Command History"}, New Infragistics.Win.UltraWinDock.DockableControlPane("BrowserWindow", Me.pnlWeb) With {.Text = "Web Browser"}})
        DockAreaPane1.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.HorizontalSplit
        DockAreaPane1.Size = New System.Drawing.Size(280, 0)
        DockAreaPane2.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockAreaPane2.Size = New System.Drawing.Size(0, 190)
        Me.dockManager.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane1, DockAreaPane2})
        '
        'tabMDIManager
        '
        Me.tabMDIManager.MdiParent = Me
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(1024, 720)
        Me.Controls.Add(Me.pnlFormula)
        Me.Controls.Add(Me.stbMDIList)
        Me.Controls.Add(Me.stbMain)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.Text = "galdanex"
        Me.WindowState = FormWindowState.Maximized

        CType(Me.tlbManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlbProject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlbProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlbErrorList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlbCmdWindow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlbCommandHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tlbWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dockManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMDIManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
