<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_loess
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_loess))
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.txtDegree = New Syncfusion.Windows.Forms.Tools.DoubleTextBox()
        Me.chkNormalize = New System.Windows.Forms.CheckBox()
        Me.rdbFamilySymmetric = New System.Windows.Forms.RadioButton()
        Me.rdbFamilyGaussian = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.UltraExplorerBarContainerControl6 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.optTrace = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.optStatistics = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.optSurface = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.txtIteration = New Syncfusion.Windows.Forms.Tools.DoubleTextBox()
        Me.txtCellSize = New Syncfusion.Windows.Forms.Tools.DoubleTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UltraExplorerBarContainerControl4 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboSpan = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTarget = New Syncfusion.Windows.Forms.Tools.DoubleTextBox()
        Me.chkPlot = New System.Windows.Forms.CheckBox()
        Me.chkOmitNA = New System.Windows.Forms.CheckBox()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.UltraExplorerBarContainerControl5 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.cboDrop = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.cboDependent = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.exbTest = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.pnlStat = New System.Windows.Forms.Panel()
        Me.exbStat = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.tlpVariable = New System.Windows.Forms.TableLayoutPanel()
        Me.exbDrop = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbDependent = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.lvwIndependent = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        CType(Me.txtDegree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl6.SuspendLayout()
        CType(Me.optTrace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optStatistics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSurface, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIteration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCellSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl4.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.cboSpan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.UltraExplorerBarContainerControl5.SuspendLayout()
        CType(Me.cboDrop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.cboDependent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbTest.SuspendLayout()
        Me.pnlStat.SuspendLayout()
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbStat.SuspendLayout()
        Me.tlpVariable.SuspendLayout()
        CType(Me.exbDrop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbDrop.SuspendLayout()
        CType(Me.exbDependent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbDependent.SuspendLayout()
        CType(Me.lvwIndependent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.txtDegree)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.chkNormalize)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.rdbFamilySymmetric)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.rdbFamilyGaussian)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label3)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label11)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.Label1)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.txtModel)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'txtDegree
        '
        Me.txtDegree.BackGroundColor = System.Drawing.SystemColors.Window
        Me.txtDegree.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDegree.DoubleValue = 2.0R
        resources.ApplyResources(Me.txtDegree, "txtDegree")
        Me.txtDegree.MaxValue = 32728.0R
        Me.txtDegree.MinValue = 0.0R
        Me.txtDegree.Name = "txtDegree"
        Me.txtDegree.NullString = ""
        Me.txtDegree.NumberDecimalDigits = 0
        '
        'chkNormalize
        '
        resources.ApplyResources(Me.chkNormalize, "chkNormalize")
        Me.chkNormalize.BackColor = System.Drawing.Color.Transparent
        Me.chkNormalize.Checked = True
        Me.chkNormalize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNormalize.Name = "chkNormalize"
        Me.chkNormalize.UseVisualStyleBackColor = False
        '
        'rdbFamilySymmetric
        '
        resources.ApplyResources(Me.rdbFamilySymmetric, "rdbFamilySymmetric")
        Me.rdbFamilySymmetric.BackColor = System.Drawing.Color.Transparent
        Me.rdbFamilySymmetric.Name = "rdbFamilySymmetric"
        Me.rdbFamilySymmetric.UseVisualStyleBackColor = False
        '
        'rdbFamilyGaussian
        '
        resources.ApplyResources(Me.rdbFamilyGaussian, "rdbFamilyGaussian")
        Me.rdbFamilyGaussian.BackColor = System.Drawing.Color.Transparent
        Me.rdbFamilyGaussian.Checked = True
        Me.rdbFamilyGaussian.Name = "rdbFamilyGaussian"
        Me.rdbFamilyGaussian.TabStop = True
        Me.rdbFamilyGaussian.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'txtModel
        '
        resources.ApplyResources(Me.txtModel, "txtModel")
        Me.txtModel.Name = "txtModel"
        '
        'UltraExplorerBarContainerControl6
        '
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.optTrace)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.optStatistics)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.optSurface)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.txtIteration)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.txtCellSize)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.Label10)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.Label9)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.Label8)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.Label7)
        Me.UltraExplorerBarContainerControl6.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl6, "UltraExplorerBarContainerControl6")
        Me.UltraExplorerBarContainerControl6.Name = "UltraExplorerBarContainerControl6"
        '
        'optTrace
        '
        Me.optTrace.BackColor = System.Drawing.Color.Transparent
        Me.optTrace.BackColorInternal = System.Drawing.Color.Transparent
        Me.optTrace.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.optTrace.CheckedIndex = 0
        ValueListItem2.DataValue = "'exact'"
        resources.ApplyResources(ValueListItem2, "ValueListItem2")
        ValueListItem2.ForceApplyResources = ""
        ValueListItem1.DataValue = "'approximate'"
        resources.ApplyResources(ValueListItem1, "ValueListItem1")
        ValueListItem1.ForceApplyResources = ""
        Me.optTrace.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem2, ValueListItem1})
        Me.optTrace.ItemSpacingVertical = 3
        resources.ApplyResources(Me.optTrace, "optTrace")
        Me.optTrace.Name = "optTrace"
        '
        'optStatistics
        '
        Me.optStatistics.BackColor = System.Drawing.Color.Transparent
        Me.optStatistics.BackColorInternal = System.Drawing.Color.Transparent
        Me.optStatistics.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.optStatistics.CheckedIndex = 1
        ValueListItem6.DataValue = "'exact'"
        resources.ApplyResources(ValueListItem6, "ValueListItem6")
        ValueListItem6.ForceApplyResources = ""
        ValueListItem5.DataValue = "'approximate'"
        resources.ApplyResources(ValueListItem5, "ValueListItem5")
        ValueListItem5.ForceApplyResources = ""
        Me.optStatistics.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem6, ValueListItem5})
        Me.optStatistics.ItemSpacingVertical = 3
        resources.ApplyResources(Me.optStatistics, "optStatistics")
        Me.optStatistics.Name = "optStatistics"
        '
        'optSurface
        '
        Me.optSurface.BackColor = System.Drawing.Color.Transparent
        Me.optSurface.BackColorInternal = System.Drawing.Color.Transparent
        Me.optSurface.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.optSurface.CheckedIndex = 1
        ValueListItem3.DataValue = "'direct'"
        resources.ApplyResources(ValueListItem3, "ValueListItem3")
        ValueListItem3.ForceApplyResources = ""
        ValueListItem4.DataValue = "'interpolate'"
        resources.ApplyResources(ValueListItem4, "ValueListItem4")
        ValueListItem4.ForceApplyResources = ""
        Me.optSurface.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4})
        Me.optSurface.ItemSpacingVertical = 3
        resources.ApplyResources(Me.optSurface, "optSurface")
        Me.optSurface.Name = "optSurface"
        '
        'txtIteration
        '
        Me.txtIteration.BackGroundColor = System.Drawing.SystemColors.Window
        Me.txtIteration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIteration.DoubleValue = 4.0R
        resources.ApplyResources(Me.txtIteration, "txtIteration")
        Me.txtIteration.MinValue = 0.0R
        Me.txtIteration.Name = "txtIteration"
        Me.txtIteration.NullString = ""
        Me.txtIteration.NumberDecimalDigits = 0
        '
        'txtCellSize
        '
        Me.txtCellSize.AllowNull = True
        Me.txtCellSize.BackGroundColor = System.Drawing.SystemColors.Window
        Me.txtCellSize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCellSize.DoubleValue = 0.2R
        resources.ApplyResources(Me.txtCellSize, "txtCellSize")
        Me.txtCellSize.MinValue = 0.0R
        Me.txtCellSize.Name = "txtCellSize"
        Me.txtCellSize.NullString = ""
        Me.txtCellSize.NumberDecimalDigits = 1
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'UltraExplorerBarContainerControl4
        '
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.UltraGroupBox2)
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.chkPlot)
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.chkOmitNA)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl4, "UltraExplorerBarContainerControl4")
        Me.UltraExplorerBarContainerControl4.Name = "UltraExplorerBarContainerControl4"
        '
        'UltraGroupBox2
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.Appearance = Appearance1
        Me.UltraGroupBox2.Controls.Add(Me.cboSpan)
        Me.UltraGroupBox2.Controls.Add(Me.Label6)
        Me.UltraGroupBox2.Controls.Add(Me.Label4)
        Me.UltraGroupBox2.Controls.Add(Me.txtTarget)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        '
        'cboSpan
        '
        resources.ApplyResources(Me.cboSpan, "cboSpan")
        Me.cboSpan.Name = "cboSpan"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'txtTarget
        '
        Me.txtTarget.AllowNull = True
        Me.txtTarget.BackGroundColor = System.Drawing.SystemColors.Window
        Me.txtTarget.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTarget.DoubleValue = 0.0R
        resources.ApplyResources(Me.txtTarget, "txtTarget")
        Me.txtTarget.Name = "txtTarget"
        Me.txtTarget.NullString = ""
        '
        'chkPlot
        '
        resources.ApplyResources(Me.chkPlot, "chkPlot")
        Me.chkPlot.BackColor = System.Drawing.Color.Transparent
        Me.chkPlot.Name = "chkPlot"
        Me.chkPlot.UseVisualStyleBackColor = False
        '
        'chkOmitNA
        '
        resources.ApplyResources(Me.chkOmitNA, "chkOmitNA")
        Me.chkOmitNA.BackColor = System.Drawing.Color.Transparent
        Me.chkOmitNA.Checked = True
        Me.chkOmitNA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOmitNA.Name = "chkOmitNA"
        Me.chkOmitNA.UseVisualStyleBackColor = False
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.Label2)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.cboReport)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cboReport
        '
        Me.cboReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReport.FormattingEnabled = True
        resources.ApplyResources(Me.cboReport, "cboReport")
        Me.cboReport.Name = "cboReport"
        '
        'UltraExplorerBarContainerControl5
        '
        Me.UltraExplorerBarContainerControl5.Controls.Add(Me.cboDrop)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl5, "UltraExplorerBarContainerControl5")
        Me.UltraExplorerBarContainerControl5.Name = "UltraExplorerBarContainerControl5"
        '
        'cboDrop
        '
        resources.ApplyResources(Me.cboDrop, "cboDrop")
        Me.cboDrop.Name = "cboDrop"
        Me.cboDrop.ShowOverflowIndicator = True
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.cboDependent)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'cboDependent
        '
        resources.ApplyResources(Me.cboDependent, "cboDependent")
        Me.cboDependent.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.cboDependent.Name = "cboDependent"
        Me.cboDependent.ShowOverflowIndicator = True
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
        'exbTest
        '
        Me.exbTest.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbTest.Controls.Add(Me.UltraExplorerBarContainerControl4)
        Me.exbTest.Controls.Add(Me.UltraExplorerBarContainerControl6)
        resources.ApplyResources(Me.exbTest, "exbTest")
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl1
        resources.ApplyResources(UltraExplorerBarItem1, "UltraExplorerBarItem1")
        UltraExplorerBarItem1.ForceApplyResources = ""
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1})
        UltraExplorerBarGroup1.Key = "Model"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        UltraExplorerBarGroup6.Container = Me.UltraExplorerBarContainerControl6
        UltraExplorerBarGroup6.Key = "Control"
        resources.ApplyResources(UltraExplorerBarGroup6, "UltraExplorerBarGroup6")
        UltraExplorerBarGroup6.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl4
        UltraExplorerBarGroup2.Key = "Options"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        Me.exbTest.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup6, UltraExplorerBarGroup2})
        Me.exbTest.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbTest.GroupSettings.AppearancesSmall.Appearance = Appearance2
        Me.exbTest.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbTest.GroupSettings.HeaderButtonStyle = CType(24, Infragistics.Win.UIElementButtonStyle)
        Me.exbTest.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbTest.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exbTest.Name = "exbTest"
        Me.exbTest.ShowDefaultContextMenu = False
        Me.exbTest.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.exbTest.TabStop = False
        '
        'pnlStat
        '
        Me.pnlStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStat.Controls.Add(Me.exbStat)
        Me.pnlStat.Controls.Add(Me.exbTest)
        resources.ApplyResources(Me.pnlStat, "pnlStat")
        Me.pnlStat.Name = "pnlStat"
        '
        'exbStat
        '
        Me.exbStat.Controls.Add(Me.UltraExplorerBarContainerControl3)
        resources.ApplyResources(Me.exbStat, "exbStat")
        UltraExplorerBarGroup4.Container = Me.UltraExplorerBarContainerControl3
        resources.ApplyResources(UltraExplorerBarItem4, "UltraExplorerBarItem4")
        UltraExplorerBarItem4.ForceApplyResources = ""
        UltraExplorerBarGroup4.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem4})
        UltraExplorerBarGroup4.Key = "Report"
        resources.ApplyResources(UltraExplorerBarGroup4, "UltraExplorerBarGroup4")
        UltraExplorerBarGroup4.ForceApplyResources = ""
        Me.exbStat.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup4})
        Me.exbStat.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbStat.GroupSettings.AppearancesSmall.Appearance = Appearance3
        Me.exbStat.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbStat.GroupSettings.HeaderButtonStyle = CType(24, Infragistics.Win.UIElementButtonStyle)
        Me.exbStat.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbStat.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exbStat.Name = "exbStat"
        Me.exbStat.ShowDefaultContextMenu = False
        Me.exbStat.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.exbStat.TabStop = False
        '
        'tlpVariable
        '
        resources.ApplyResources(Me.tlpVariable, "tlpVariable")
        Me.tlpVariable.Controls.Add(Me.exbDrop, 0, 2)
        Me.tlpVariable.Controls.Add(Me.exbDependent, 0, 0)
        Me.tlpVariable.Controls.Add(Me.lvwIndependent, 0, 1)
        Me.tlpVariable.Name = "tlpVariable"
        '
        'exbDrop
        '
        resources.ApplyResources(Appearance4, "Appearance4")
        Me.exbDrop.Appearance = Appearance4
        Me.exbDrop.Controls.Add(Me.UltraExplorerBarContainerControl5)
        resources.ApplyResources(Me.exbDrop, "exbDrop")
        UltraExplorerBarGroup3.Container = Me.UltraExplorerBarContainerControl5
        UltraExplorerBarGroup3.Key = "Drop"
        UltraExplorerBarGroup3.Settings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup3.Settings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup3.Settings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup3.Settings.AllowItemUncheck = Infragistics.Win.DefaultableBoolean.[False]
        resources.ApplyResources(UltraExplorerBarGroup3, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup3.ForceApplyResources = ""
        Me.exbDrop.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup3})
        Me.exbDrop.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDrop.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDrop.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbDrop.GroupSettings.AppearancesSmall.Appearance = Appearance5
        Me.exbDrop.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbDrop.GroupSettings.HeaderButtonStyle = CType(24, Infragistics.Win.UIElementButtonStyle)
        Me.exbDrop.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDrop.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exbDrop.Name = "exbDrop"
        Me.exbDrop.ShowDefaultContextMenu = False
        Me.exbDrop.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.exbDrop.TabStop = False
        '
        'exbDependent
        '
        resources.ApplyResources(Appearance6, "Appearance6")
        Me.exbDependent.Appearance = Appearance6
        Me.exbDependent.Controls.Add(Me.UltraExplorerBarContainerControl2)
        resources.ApplyResources(Me.exbDependent, "exbDependent")
        UltraExplorerBarGroup5.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup5.Key = "Dependent"
        UltraExplorerBarGroup5.Settings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup5.Settings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup5.Settings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        UltraExplorerBarGroup5.Settings.AllowItemUncheck = Infragistics.Win.DefaultableBoolean.[False]
        resources.ApplyResources(UltraExplorerBarGroup5, "UltraExplorerBarGroup5")
        UltraExplorerBarGroup5.ForceApplyResources = ""
        Me.exbDependent.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup5})
        Me.exbDependent.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDependent.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDependent.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.exbDependent.GroupSettings.AppearancesSmall.Appearance = Appearance7
        Me.exbDependent.GroupSettings.BorderStyleItemArea = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.exbDependent.GroupSettings.HeaderButtonStyle = CType(24, Infragistics.Win.UIElementButtonStyle)
        Me.exbDependent.GroupSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbDependent.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exbDependent.Name = "exbDependent"
        Me.exbDependent.ShowDefaultContextMenu = False
        Me.exbDependent.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.exbDependent.TabStop = False
        '
        'lvwIndependent
        '
        resources.ApplyResources(Me.lvwIndependent, "lvwIndependent")
        Me.lvwIndependent.ItemSettings.HideSelection = False
        Me.lvwIndependent.MainColumn.Text = resources.GetString("lvwIndependent.MainColumn.Text")
        Me.lvwIndependent.Name = "lvwIndependent"
        Me.lvwIndependent.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwIndependent.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwIndependent.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwIndependent.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwIndependent.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwIndependent.ViewSettingsDetails.FullRowSelect = True
        '
        'frmR_loess
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.tlpVariable)
        Me.Controls.Add(Me.pnlStat)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmR_loess"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        CType(Me.txtDegree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl6.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl6.PerformLayout()
        CType(Me.optTrace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optStatistics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optSurface, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIteration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCellSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl4.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl4.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.cboSpan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl3.PerformLayout()
        Me.UltraExplorerBarContainerControl5.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl5.PerformLayout()
        CType(Me.cboDrop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl2.PerformLayout()
        CType(Me.cboDependent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.exbTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbTest.ResumeLayout(False)
        Me.pnlStat.ResumeLayout(False)
        CType(Me.exbStat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbStat.ResumeLayout(False)
        Me.tlpVariable.ResumeLayout(False)
        CType(Me.exbDrop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbDrop.ResumeLayout(False)
        CType(Me.exbDependent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbDependent.ResumeLayout(False)
        CType(Me.lvwIndependent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents exbTest As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents pnlStat As System.Windows.Forms.Panel
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents exbStat As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tlpVariable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lvwIndependent As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents exbDependent As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents cboDependent As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents UltraExplorerBarContainerControl4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkOmitNA As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlot As System.Windows.Forms.CheckBox
    Friend WithEvents exbDrop As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents cboDrop As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents rdbFamilySymmetric As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFamilyGaussian As System.Windows.Forms.RadioButton
    Friend WithEvents chkNormalize As System.Windows.Forms.CheckBox
    Friend WithEvents cboSpan As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents txtTarget As Syncfusion.Windows.Forms.Tools.DoubleTextBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UltraExplorerBarContainerControl6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents txtIteration As Syncfusion.Windows.Forms.Tools.DoubleTextBox
    Friend WithEvents txtCellSize As Syncfusion.Windows.Forms.Tools.DoubleTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optTrace As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents optStatistics As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents optSurface As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents txtDegree As Syncfusion.Windows.Forms.Tools.DoubleTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
