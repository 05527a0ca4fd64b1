Partial Public Class frmColumnSpecifications
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColumnSpecifications))
        Dim OptionSet1 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Direction")
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tlbVariable")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecPrint")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecPrintPreview")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecPageSetup")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecSave")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecSaveToSheet")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecCut")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecCopy")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecPaste")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecAdd")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecDelete")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecFillDown")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("tsbSpecDirection")
        Dim StateButtonTool2 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("tsbSpecFreezeFirstColumn", "")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecPrint")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecSave")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecSaveToSheet")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim StateButtonTool1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("tsbSpecFreezeFirstColumn", "")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecCut")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecCopy")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecPaste")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecAdd")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecDelete")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecFillDown")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("tsbSpecDirection")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim StateButtonTool3 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("tsbSpecDirectionRight", "Direction")
        Dim StateButtonTool4 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("tsbSpecDirectionDown", "Direction")
        Dim StateButtonTool6 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("tsbSpecDirectionRight", "Direction")
        Dim StateButtonTool7 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("tsbSpecDirectionDown", "Direction")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecPrintPreview")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("tsbSpecPageSetup")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tlbVariables = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._Dialog2_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Dialog2_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Dialog2_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Dialog2_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.tlpVariables = New System.Windows.Forms.TableLayoutPanel()
        Me.fpsVariables = New FarPoint.Win.Spread.FpSpread()
        Me.fpsVariables_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsVariables_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.tlbVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpVariables.SuspendLayout()
        CType(Me.fpsVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsVariables_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsVariables_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'tlbVariables
        '
        Me.tlbVariables.DesignerFlags = 1
        Me.tlbVariables.DockWithinContainer = Me
        Me.tlbVariables.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.tlbVariables.Office2007UICompatibility = False
        OptionSet1.AllowAllUp = False
        Me.tlbVariables.OptionSets.Add(OptionSet1)
        Me.tlbVariables.ShowFullMenusDelay = 500
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ButtonTool5.InstanceProps.IsFirstInGroup = True
        ButtonTool12.InstanceProps.IsFirstInGroup = True
        ButtonTool15.InstanceProps.IsFirstInGroup = True
        PopupMenuTool2.InstanceProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        PopupMenuTool2.InstanceProps.IsFirstInGroup = True
        StateButtonTool2.Checked = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool18, ButtonTool20, ButtonTool5, ButtonTool6, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16, ButtonTool22, PopupMenuTool2, StateButtonTool2})
        resources.ApplyResources(UltraToolbar1, "UltraToolbar1")
        Me.tlbVariables.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        ButtonTool1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance1
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        ButtonTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        resources.ApplyResources(ButtonTool1.SharedPropsInternal, "ButtonTool1.SharedPropsInternal")
        ButtonTool1.ForceApplyResources = "SharedPropsInternal"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        ButtonTool2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        resources.ApplyResources(ButtonTool2.SharedPropsInternal, "ButtonTool2.SharedPropsInternal")
        ButtonTool2.ForceApplyResources = "SharedPropsInternal"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        ButtonTool3.SharedPropsInternal.AppearancesLarge.Appearance = Appearance5
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        resources.ApplyResources(ButtonTool3.SharedPropsInternal, "ButtonTool3.SharedPropsInternal")
        ButtonTool3.ForceApplyResources = "SharedPropsInternal"
        StateButtonTool1.Checked = True
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        StateButtonTool1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance7
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        StateButtonTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        resources.ApplyResources(StateButtonTool1.SharedPropsInternal, "StateButtonTool1.SharedPropsInternal")
        StateButtonTool1.ForceApplyResources = "SharedPropsInternal"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        ButtonTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10
        resources.ApplyResources(ButtonTool7.SharedPropsInternal, "ButtonTool7.SharedPropsInternal")
        ButtonTool7.ForceApplyResources = "SharedPropsInternal"
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        ButtonTool8.SharedPropsInternal.AppearancesLarge.Appearance = Appearance11
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        resources.ApplyResources(ButtonTool8.SharedPropsInternal, "ButtonTool8.SharedPropsInternal")
        ButtonTool8.ForceApplyResources = "SharedPropsInternal"
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        ButtonTool9.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        resources.ApplyResources(ButtonTool9.SharedPropsInternal, "ButtonTool9.SharedPropsInternal")
        ButtonTool9.ForceApplyResources = "SharedPropsInternal"
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        ButtonTool10.SharedPropsInternal.AppearancesLarge.Appearance = Appearance15
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        resources.ApplyResources(ButtonTool10.SharedPropsInternal, "ButtonTool10.SharedPropsInternal")
        ButtonTool10.ForceApplyResources = "SharedPropsInternal"
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        ButtonTool11.SharedPropsInternal.AppearancesLarge.Appearance = Appearance17
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        resources.ApplyResources(ButtonTool11.SharedPropsInternal, "ButtonTool11.SharedPropsInternal")
        ButtonTool11.ForceApplyResources = "SharedPropsInternal"
        Appearance19.Image = CType(resources.GetObject("Appearance19.Image"), Object)
        ButtonTool17.SharedPropsInternal.AppearancesLarge.Appearance = Appearance19
        Appearance20.Image = CType(resources.GetObject("Appearance20.Image"), Object)
        ButtonTool17.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        resources.ApplyResources(ButtonTool17.SharedPropsInternal, "ButtonTool17.SharedPropsInternal")
        ButtonTool17.ForceApplyResources = "SharedPropsInternal"
        Appearance21.Image = CType(resources.GetObject("Appearance21.Image"), Object)
        PopupMenuTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance21
        resources.ApplyResources(PopupMenuTool1.SharedPropsInternal, "PopupMenuTool1.SharedPropsInternal")
        StateButtonTool3.Checked = True
        PopupMenuTool1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool3, StateButtonTool4})
        PopupMenuTool1.ForceApplyResources = "SharedPropsInternal"
        StateButtonTool6.Checked = True
        StateButtonTool6.OptionSetKey = "Direction"
        resources.ApplyResources(StateButtonTool6.SharedPropsInternal, "StateButtonTool6.SharedPropsInternal")
        StateButtonTool6.ForceApplyResources = "SharedPropsInternal"
        StateButtonTool7.OptionSetKey = "Direction"
        resources.ApplyResources(StateButtonTool7.SharedPropsInternal, "StateButtonTool7.SharedPropsInternal")
        StateButtonTool7.ForceApplyResources = "SharedPropsInternal"
        Appearance22.Image = CType(resources.GetObject("Appearance22.Image"), Object)
        ButtonTool19.SharedPropsInternal.AppearancesLarge.Appearance = Appearance22
        Appearance23.Image = CType(resources.GetObject("Appearance23.Image"), Object)
        ButtonTool19.SharedPropsInternal.AppearancesSmall.Appearance = Appearance23
        resources.ApplyResources(ButtonTool19.SharedPropsInternal, "ButtonTool19.SharedPropsInternal")
        ButtonTool19.ForceApplyResources = "SharedPropsInternal"
        Appearance24.Image = CType(resources.GetObject("Appearance24.Image"), Object)
        ButtonTool21.SharedPropsInternal.AppearancesLarge.Appearance = Appearance24
        Appearance25.Image = CType(resources.GetObject("Appearance25.Image"), Object)
        ButtonTool21.SharedPropsInternal.AppearancesSmall.Appearance = Appearance25
        resources.ApplyResources(ButtonTool21.SharedPropsInternal, "ButtonTool21.SharedPropsInternal")
        ButtonTool21.ForceApplyResources = "SharedPropsInternal"
        Me.tlbVariables.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, StateButtonTool1, ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10, ButtonTool11, ButtonTool17, PopupMenuTool1, StateButtonTool6, StateButtonTool7, ButtonTool19, ButtonTool21})
        '
        '_Dialog2_Toolbars_Dock_Area_Left
        '
        Me._Dialog2_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Dialog2_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._Dialog2_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Dialog2_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._Dialog2_Toolbars_Dock_Area_Left, "_Dialog2_Toolbars_Dock_Area_Left")
        Me._Dialog2_Toolbars_Dock_Area_Left.Name = "_Dialog2_Toolbars_Dock_Area_Left"
        Me._Dialog2_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbVariables
        '
        '_Dialog2_Toolbars_Dock_Area_Right
        '
        Me._Dialog2_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Dialog2_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._Dialog2_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Dialog2_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._Dialog2_Toolbars_Dock_Area_Right, "_Dialog2_Toolbars_Dock_Area_Right")
        Me._Dialog2_Toolbars_Dock_Area_Right.Name = "_Dialog2_Toolbars_Dock_Area_Right"
        Me._Dialog2_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbVariables
        '
        '_Dialog2_Toolbars_Dock_Area_Top
        '
        Me._Dialog2_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Dialog2_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._Dialog2_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Dialog2_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._Dialog2_Toolbars_Dock_Area_Top, "_Dialog2_Toolbars_Dock_Area_Top")
        Me._Dialog2_Toolbars_Dock_Area_Top.Name = "_Dialog2_Toolbars_Dock_Area_Top"
        Me._Dialog2_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbVariables
        '
        '_Dialog2_Toolbars_Dock_Area_Bottom
        '
        Me._Dialog2_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Dialog2_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._Dialog2_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Dialog2_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._Dialog2_Toolbars_Dock_Area_Bottom, "_Dialog2_Toolbars_Dock_Area_Bottom")
        Me._Dialog2_Toolbars_Dock_Area_Bottom.Name = "_Dialog2_Toolbars_Dock_Area_Bottom"
        Me._Dialog2_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbVariables
        '
        'tlpVariables
        '
        resources.ApplyResources(Me.tlpVariables, "tlpVariables")
        Me.tlpVariables.Controls.Add(Me.fpsVariables, 0, 0)
        Me.tlpVariables.Name = "tlpVariables"
        '
        'fpsVariables
        '
        resources.ApplyResources(Me.fpsVariables, "fpsVariables")
        Me.fpsVariables.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.fpsVariables.EditModeReplace = True
        Me.fpsVariables.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsVariables.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsVariables.HorizontalScrollBar.Name = ""
        Me.fpsVariables.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpsVariables.HorizontalScrollBar.TabIndex = CType(resources.GetObject("resource.TabIndex"), Integer)
        Me.fpsVariables.Name = "fpsVariables"
        Me.fpsVariables.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsVariables_Sheet1, Me.fpsVariables_Sheet2})
        Me.fpsVariables.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsVariables.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.fpsVariables.TabStripRatio = 0.39549180327868851R
        Me.fpsVariables.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsVariables.VerticalScrollBar.Name = ""
        Me.fpsVariables.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpsVariables.VerticalScrollBar.TabIndex = CType(resources.GetObject("resource.TabIndex1"), Integer)
        Me.fpsVariables.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.fpsVariables.SetViewportLeftColumn(0, 0, 1)
        Me.fpsVariables.SetActiveViewport(0, 0, -1)
        Me.fpsVariables.SetViewportLeftColumn(1, 0, 1)
        Me.fpsVariables.SetActiveViewport(1, 0, -1)
        '
        'fpsVariables_Sheet1
        '
        Me.fpsVariables_Sheet1.Reset()
        Me.fpsVariables_Sheet1.SheetName = "Sheet1"
        Me.fpsVariables_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.fpsVariables_Sheet1.ColumnCount = 58
        Me.fpsVariables_Sheet1.ColumnHeader.RowCount = 2
        Me.fpsVariables_Sheet1.RowCount = 30
        Me.fpsVariables_Sheet1.Cells.Get(0, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(0, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(0, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(0, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(0, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(0, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(0, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(0, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(0, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(0, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(0, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(0, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(0, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(0, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(0, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(0, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(0, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(0, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(0, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(0, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(0, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(1, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(1, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(1, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(1, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(1, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(1, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(1, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(1, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(1, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(1, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(1, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(1, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(1, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(1, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(1, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(1, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(1, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(1, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(1, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(1, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(1, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(2, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(2, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(2, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(2, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(2, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(2, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(2, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(2, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(2, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(2, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(2, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(2, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(2, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(2, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(2, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(2, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(2, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(2, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(2, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(2, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(2, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(3, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(3, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(3, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(3, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(3, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(3, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(3, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(3, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(3, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(3, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(3, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(3, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(3, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(3, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(3, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(3, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(3, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(3, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(3, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(3, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(3, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(4, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(4, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(4, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(4, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(4, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(4, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(4, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(4, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(4, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(4, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(4, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(4, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(4, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(4, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(4, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(4, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(4, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(4, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(4, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(4, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(4, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(5, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(5, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(5, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(5, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(5, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(5, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(5, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(5, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(5, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(5, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(5, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(5, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(5, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(5, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(5, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(5, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(5, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(5, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(5, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(5, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(5, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(6, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(6, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(6, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(6, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(6, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(6, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(6, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(6, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(6, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(6, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(6, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(6, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(6, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(6, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(6, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(6, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(6, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(6, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(6, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(6, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(6, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(7, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(7, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(7, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(7, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(7, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(7, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(7, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(7, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(7, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(7, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(7, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(7, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(7, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(7, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(7, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(7, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(7, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(7, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(7, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(7, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(7, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(8, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(8, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(8, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(8, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(8, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(8, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(8, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(8, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(8, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(8, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(8, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(8, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(8, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(8, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(8, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(8, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(8, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(8, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(8, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(8, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(8, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(9, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(9, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(9, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(9, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(9, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(9, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(9, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(9, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(9, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(9, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(9, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(9, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(9, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(9, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(9, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(9, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(9, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(9, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(9, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(9, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(9, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(10, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(10, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(10, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(10, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(10, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(10, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(10, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(10, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(10, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(10, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(10, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(10, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(10, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(10, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(10, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(10, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(10, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(10, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(10, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(10, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(10, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(11, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(11, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(11, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(11, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(11, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(11, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(11, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(11, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(11, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(11, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(11, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(11, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(11, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(11, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(11, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(11, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(11, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(11, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(11, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(11, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(11, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(12, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(12, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(12, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(12, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(12, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(12, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(12, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(12, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(12, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(12, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(12, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(12, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(12, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(12, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(12, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(12, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(12, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(12, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(12, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(12, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(12, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(13, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(13, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(13, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(13, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(13, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(13, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(13, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(13, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(13, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(13, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(13, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(13, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(13, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(13, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(13, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(13, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(13, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(13, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(13, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(13, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(13, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(14, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(14, 11).Tag = "Items"
        Me.fpsVariables_Sheet1.Cells.Get(14, 12).Tag = "ItemData"
        Me.fpsVariables_Sheet1.Cells.Get(14, 13).Tag = "FactorEditorValue"
        Me.fpsVariables_Sheet1.Cells.Get(14, 14).Tag = "Editable"
        Me.fpsVariables_Sheet1.Cells.Get(14, 15).Tag = "ListAlignment"
        Me.fpsVariables_Sheet1.Cells.Get(14, 16).Tag = "ListOffset"
        Me.fpsVariables_Sheet1.Cells.Get(14, 17).Tag = "ListWidth"
        Me.fpsVariables_Sheet1.Cells.Get(14, 18).Tag = "MaxLength"
        Me.fpsVariables_Sheet1.Cells.Get(14, 21).Tag = "Orientation"
        Me.fpsVariables_Sheet1.Cells.Get(14, 22).Tag = "RotationAngle"
        Me.fpsVariables_Sheet1.Cells.Get(14, 23).Tag = "WordWrap"
        Me.fpsVariables_Sheet1.Cells.Get(14, 24).Tag = "NullDisplay"
        Me.fpsVariables_Sheet1.Cells.Get(14, 27).Tag = "NegativeRed"
        Me.fpsVariables_Sheet1.Cells.Get(14, 28).Tag = "LeadingZero"
        Me.fpsVariables_Sheet1.Cells.Get(14, 29).Tag = "SpinButton"
        Me.fpsVariables_Sheet1.Cells.Get(14, 32).Tag = "DropDownButton"
        Me.fpsVariables_Sheet1.Cells.Get(14, 33).Tag = "ButtonAlign"
        Me.fpsVariables_Sheet1.Cells.Get(14, 34).Tag = "ReadOnly_"
        Me.fpsVariables_Sheet1.Cells.Get(14, 35).Tag = "Static_"
        Me.fpsVariables_Sheet1.Cells.Get(14, 36).Tag = "StringTrim"
        Me.fpsVariables_Sheet1.Cells.Get(15, 7).Tag = "Formula"
        Me.fpsVariables_Sheet1.Cells.Get(15, 11).Tag = "Items"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
