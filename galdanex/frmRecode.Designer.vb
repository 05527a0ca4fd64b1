<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class frmRecode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecode))
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.tabCat2Num = New System.Windows.Forms.TabControl()
        Me.tbpCat2NumBoole = New System.Windows.Forms.TabPage()
        Me.txtCat2NumBoolean = New System.Windows.Forms.TextBox()
        Me.lstCat2NumBoolean = New System.Windows.Forms.ListBox()
        Me.cmdCat2NumChangeBoolean = New System.Windows.Forms.Button()
        Me.lblCat2NumChangeBoolean = New System.Windows.Forms.Label()
        Me.tbpCat2NumFuzzy = New System.Windows.Forms.TabPage()
        Me.txtCat2NumFuzzy = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCat2NumChangeFuzzy = New System.Windows.Forms.Label()
        Me.lstCat2NumFuzzy = New System.Windows.Forms.ListBox()
        Me.cmdCat2NumChangeFuzzy = New System.Windows.Forms.Button()
        Me.tbpCat2NumIndex = New System.Windows.Forms.TabPage()
        Me.txtCat2NumIndex = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCat2NumChangeIndex = New System.Windows.Forms.Label()
        Me.lstCat2NumIndex = New System.Windows.Forms.ListBox()
        Me.cmdCat2NumChangeIndex = New System.Windows.Forms.Button()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.tabNum2Cat = New System.Windows.Forms.TabControl()
        Me.tbpNum2CatCutPoint = New System.Windows.Forms.TabPage()
        Me.txtNum2CatCutPoint = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCutPoint = New System.Windows.Forms.Label()
        Me.cmdNum2CatRemoveCutPoint = New System.Windows.Forms.Button()
        Me.cmdNum2CatChangeCutPoint = New System.Windows.Forms.Button()
        Me.lstNum2CatCutPoint = New System.Windows.Forms.ListBox()
        Me.cmdNum2CatAddCutPoint = New System.Windows.Forms.Button()
        Me.tbpNum2CatBinning = New System.Windows.Forms.TabPage()
        Me.txtNum2CatNumberOfBins = New C1.Win.C1Input.C1NumericEdit()
        Me.rdbNum2CatEqualOnCount = New System.Windows.Forms.RadioButton()
        Me.lblNumberOfBins = New System.Windows.Forms.Label()
        Me.rdbNum2CatEqualOnRange = New System.Windows.Forms.RadioButton()
        Me.lblNum2CatEqualOn = New System.Windows.Forms.Label()
        Me.tbpNum2CatUniqueValues = New System.Windows.Forms.TabPage()
        Me.lblNum2Cat = New System.Windows.Forms.Label()
        Me.lblNum2CatSingleValue = New System.Windows.Forms.Label()
        Me.cmdNum2CatRemoveUniqueValues = New System.Windows.Forms.Button()
        Me.cmdNum2CatChangeUniqueValues = New System.Windows.Forms.Button()
        Me.txtNum2CatUniqueValues = New System.Windows.Forms.TextBox()
        Me.lstNum2CatUniqueValues = New System.Windows.Forms.ListBox()
        Me.cmdNum2CatAddUniqueValues = New System.Windows.Forms.Button()
        Me.vsbNum2CatUniqueValues = New System.Windows.Forms.VScrollBar()
        Me.rdbNum2CatManual = New System.Windows.Forms.RadioButton()
        Me.rdbNum2CatAutomatic = New System.Windows.Forms.RadioButton()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.tabOld2New = New System.Windows.Forms.TabControl()
        Me.tbpOld2NewValue = New System.Windows.Forms.TabPage()
        Me.cmdTo = New System.Windows.Forms.Button()
        Me.txtOld2NewOldValueLower = New System.Windows.Forms.TextBox()
        Me.txtOld2NewOldValueUpper = New System.Windows.Forms.TextBox()
        Me.cmdOld2NewChangeValue = New System.Windows.Forms.Button()
        Me.cmdOld2NewRemoveValue = New System.Windows.Forms.Button()
        Me.cmdOld2NewAddValue = New System.Windows.Forms.Button()
        Me.lstOld2New = New System.Windows.Forms.ListBox()
        Me.txtOld2NewNewValue = New System.Windows.Forms.TextBox()
        Me.lblOld2NewNewValue = New System.Windows.Forms.Label()
        Me.lblOld2NewOldValue = New System.Windows.Forms.Label()
        Me.vsbOld2New = New System.Windows.Forms.VScrollBar()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.exbData = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.lvwColumns = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        Me.tabCat2Num.SuspendLayout()
        Me.tbpCat2NumBoole.SuspendLayout()
        Me.tbpCat2NumFuzzy.SuspendLayout()
        CType(Me.txtCat2NumFuzzy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpCat2NumIndex.SuspendLayout()
        CType(Me.txtCat2NumIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.tabNum2Cat.SuspendLayout()
        Me.tbpNum2CatCutPoint.SuspendLayout()
        CType(Me.txtNum2CatCutPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpNum2CatBinning.SuspendLayout()
        CType(Me.txtNum2CatNumberOfBins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpNum2CatUniqueValues.SuspendLayout()
        Me.UltraExplorerBarContainerControl3.SuspendLayout()
        Me.tabOld2New.SuspendLayout()
        Me.tbpOld2NewValue.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exbData.SuspendLayout()
        CType(Me.lvwColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.tabCat2Num)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl2, "UltraExplorerBarContainerControl2")
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        '
        'tabCat2Num
        '
        resources.ApplyResources(Me.tabCat2Num, "tabCat2Num")
        Me.tabCat2Num.Controls.Add(Me.tbpCat2NumBoole)
        Me.tabCat2Num.Controls.Add(Me.tbpCat2NumFuzzy)
        Me.tabCat2Num.Controls.Add(Me.tbpCat2NumIndex)
        Me.tabCat2Num.Name = "tabCat2Num"
        Me.tabCat2Num.SelectedIndex = 0
        Me.tabCat2Num.TabStop = False
        '
        'tbpCat2NumBoole
        '
        Me.tbpCat2NumBoole.Controls.Add(Me.txtCat2NumBoolean)
        Me.tbpCat2NumBoole.Controls.Add(Me.lstCat2NumBoolean)
        Me.tbpCat2NumBoole.Controls.Add(Me.cmdCat2NumChangeBoolean)
        Me.tbpCat2NumBoole.Controls.Add(Me.lblCat2NumChangeBoolean)
        Me.tbpCat2NumBoole.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.tbpCat2NumBoole, "tbpCat2NumBoole")
        Me.tbpCat2NumBoole.Name = "tbpCat2NumBoole"
        Me.tbpCat2NumBoole.UseVisualStyleBackColor = True
        '
        'txtCat2NumBoolean
        '
        resources.ApplyResources(Me.txtCat2NumBoolean, "txtCat2NumBoolean")
        Me.txtCat2NumBoolean.Name = "txtCat2NumBoolean"
        '
        'lstCat2NumBoolean
        '
        resources.ApplyResources(Me.lstCat2NumBoolean, "lstCat2NumBoolean")
        Me.lstCat2NumBoolean.Name = "lstCat2NumBoolean"
        '
        'cmdCat2NumChangeBoolean
        '
        resources.ApplyResources(Me.cmdCat2NumChangeBoolean, "cmdCat2NumChangeBoolean")
        Me.cmdCat2NumChangeBoolean.Name = "cmdCat2NumChangeBoolean"
        '
        'lblCat2NumChangeBoolean
        '
        resources.ApplyResources(Me.lblCat2NumChangeBoolean, "lblCat2NumChangeBoolean")
        Me.lblCat2NumChangeBoolean.Name = "lblCat2NumChangeBoolean"
        '
        'tbpCat2NumFuzzy
        '
        Me.tbpCat2NumFuzzy.Controls.Add(Me.txtCat2NumFuzzy)
        Me.tbpCat2NumFuzzy.Controls.Add(Me.lblCat2NumChangeFuzzy)
        Me.tbpCat2NumFuzzy.Controls.Add(Me.lstCat2NumFuzzy)
        Me.tbpCat2NumFuzzy.Controls.Add(Me.cmdCat2NumChangeFuzzy)
        Me.tbpCat2NumFuzzy.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.tbpCat2NumFuzzy, "tbpCat2NumFuzzy")
        Me.tbpCat2NumFuzzy.Name = "tbpCat2NumFuzzy"
        Me.tbpCat2NumFuzzy.UseVisualStyleBackColor = True
        '
        'txtCat2NumFuzzy
        '
        Me.txtCat2NumFuzzy.AutoOpen = False
        Me.txtCat2NumFuzzy.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.KeepValue
        Me.txtCat2NumFuzzy.ErrorInfo.ErrorMessageCaption = resources.GetString("txtCat2NumFuzzy.ErrorInfo.ErrorMessageCaption")
        Me.txtCat2NumFuzzy.ErrorInfo.ValueOnError = resources.GetObject("txtCat2NumFuzzy.ErrorInfo.ValueOnError")
        Me.txtCat2NumFuzzy.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtCat2NumFuzzy, "txtCat2NumFuzzy")
        Me.txtCat2NumFuzzy.Name = "txtCat2NumFuzzy"
        '
        'lblCat2NumChangeFuzzy
        '
        resources.ApplyResources(Me.lblCat2NumChangeFuzzy, "lblCat2NumChangeFuzzy")
        Me.lblCat2NumChangeFuzzy.Name = "lblCat2NumChangeFuzzy"
        '
        'lstCat2NumFuzzy
        '
        resources.ApplyResources(Me.lstCat2NumFuzzy, "lstCat2NumFuzzy")
        Me.lstCat2NumFuzzy.Name = "lstCat2NumFuzzy"
        '
        'cmdCat2NumChangeFuzzy
        '
        resources.ApplyResources(Me.cmdCat2NumChangeFuzzy, "cmdCat2NumChangeFuzzy")
        Me.cmdCat2NumChangeFuzzy.Name = "cmdCat2NumChangeFuzzy"
        '
        'tbpCat2NumIndex
        '
        Me.tbpCat2NumIndex.Controls.Add(Me.txtCat2NumIndex)
        Me.tbpCat2NumIndex.Controls.Add(Me.lblCat2NumChangeIndex)
        Me.tbpCat2NumIndex.Controls.Add(Me.lstCat2NumIndex)
        Me.tbpCat2NumIndex.Controls.Add(Me.cmdCat2NumChangeIndex)
        resources.ApplyResources(Me.tbpCat2NumIndex, "tbpCat2NumIndex")
        Me.tbpCat2NumIndex.Name = "tbpCat2NumIndex"
        Me.tbpCat2NumIndex.UseVisualStyleBackColor = True
        '
        'txtCat2NumIndex
        '
        Me.txtCat2NumIndex.AutoOpen = False
        Me.txtCat2NumIndex.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.KeepValue
        Me.txtCat2NumIndex.ErrorInfo.ErrorMessageCaption = resources.GetString("txtCat2NumIndex.ErrorInfo.ErrorMessageCaption")
        Me.txtCat2NumIndex.ErrorInfo.ValueOnError = resources.GetObject("txtCat2NumIndex.ErrorInfo.ValueOnError")
        Me.txtCat2NumIndex.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtCat2NumIndex, "txtCat2NumIndex")
        Me.txtCat2NumIndex.Name = "txtCat2NumIndex"
        '
        'lblCat2NumChangeIndex
        '
        resources.ApplyResources(Me.lblCat2NumChangeIndex, "lblCat2NumChangeIndex")
        Me.lblCat2NumChangeIndex.Name = "lblCat2NumChangeIndex"
        '
        'lstCat2NumIndex
        '
        resources.ApplyResources(Me.lstCat2NumIndex, "lstCat2NumIndex")
        Me.lstCat2NumIndex.Name = "lstCat2NumIndex"
        '
        'cmdCat2NumChangeIndex
        '
        resources.ApplyResources(Me.cmdCat2NumChangeIndex, "cmdCat2NumChangeIndex")
        Me.cmdCat2NumChangeIndex.Name = "cmdCat2NumChangeIndex"
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.tabNum2Cat)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl1, "UltraExplorerBarContainerControl1")
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        '
        'tabNum2Cat
        '
        resources.ApplyResources(Me.tabNum2Cat, "tabNum2Cat")
        Me.tabNum2Cat.Controls.Add(Me.tbpNum2CatCutPoint)
        Me.tabNum2Cat.Controls.Add(Me.tbpNum2CatBinning)
        Me.tabNum2Cat.Controls.Add(Me.tbpNum2CatUniqueValues)
        Me.tabNum2Cat.Name = "tabNum2Cat"
        Me.tabNum2Cat.SelectedIndex = 0
        '
        'tbpNum2CatCutPoint
        '
        Me.tbpNum2CatCutPoint.Controls.Add(Me.txtNum2CatCutPoint)
        Me.tbpNum2CatCutPoint.Controls.Add(Me.lblCutPoint)
        Me.tbpNum2CatCutPoint.Controls.Add(Me.cmdNum2CatRemoveCutPoint)
        Me.tbpNum2CatCutPoint.Controls.Add(Me.cmdNum2CatChangeCutPoint)
        Me.tbpNum2CatCutPoint.Controls.Add(Me.lstNum2CatCutPoint)
        Me.tbpNum2CatCutPoint.Controls.Add(Me.cmdNum2CatAddCutPoint)
        Me.tbpNum2CatCutPoint.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.tbpNum2CatCutPoint, "tbpNum2CatCutPoint")
        Me.tbpNum2CatCutPoint.Name = "tbpNum2CatCutPoint"
        Me.tbpNum2CatCutPoint.UseVisualStyleBackColor = True
        '
        'txtNum2CatCutPoint
        '
        Me.txtNum2CatCutPoint.AutoOpen = False
        Me.txtNum2CatCutPoint.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.KeepValue
        Me.txtNum2CatCutPoint.ErrorInfo.ErrorMessageCaption = resources.GetString("txtNum2CatCutPoint.ErrorInfo.ErrorMessageCaption")
        Me.txtNum2CatCutPoint.ErrorInfo.ValueOnError = resources.GetObject("txtNum2CatCutPoint.ErrorInfo.ValueOnError")
        Me.txtNum2CatCutPoint.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtNum2CatCutPoint, "txtNum2CatCutPoint")
        Me.txtNum2CatCutPoint.Name = "txtNum2CatCutPoint"
        '
        'lblCutPoint
        '
        resources.ApplyResources(Me.lblCutPoint, "lblCutPoint")
        Me.lblCutPoint.Name = "lblCutPoint"
        '
        'cmdNum2CatRemoveCutPoint
        '
        resources.ApplyResources(Me.cmdNum2CatRemoveCutPoint, "cmdNum2CatRemoveCutPoint")
        Me.cmdNum2CatRemoveCutPoint.Name = "cmdNum2CatRemoveCutPoint"
        '
        'cmdNum2CatChangeCutPoint
        '
        resources.ApplyResources(Me.cmdNum2CatChangeCutPoint, "cmdNum2CatChangeCutPoint")
        Me.cmdNum2CatChangeCutPoint.Name = "cmdNum2CatChangeCutPoint"
        '
        'lstNum2CatCutPoint
        '
        resources.ApplyResources(Me.lstNum2CatCutPoint, "lstNum2CatCutPoint")
        Me.lstNum2CatCutPoint.Name = "lstNum2CatCutPoint"
        '
        'cmdNum2CatAddCutPoint
        '
        resources.ApplyResources(Me.cmdNum2CatAddCutPoint, "cmdNum2CatAddCutPoint")
        Me.cmdNum2CatAddCutPoint.Name = "cmdNum2CatAddCutPoint"
        '
        'tbpNum2CatBinning
        '
        Me.tbpNum2CatBinning.Controls.Add(Me.txtNum2CatNumberOfBins)
        Me.tbpNum2CatBinning.Controls.Add(Me.rdbNum2CatEqualOnCount)
        Me.tbpNum2CatBinning.Controls.Add(Me.lblNumberOfBins)
        Me.tbpNum2CatBinning.Controls.Add(Me.rdbNum2CatEqualOnRange)
        Me.tbpNum2CatBinning.Controls.Add(Me.lblNum2CatEqualOn)
        Me.tbpNum2CatBinning.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.tbpNum2CatBinning, "tbpNum2CatBinning")
        Me.tbpNum2CatBinning.Name = "tbpNum2CatBinning"
        Me.tbpNum2CatBinning.UseVisualStyleBackColor = True
        '
        'txtNum2CatNumberOfBins
        '
        Me.txtNum2CatNumberOfBins.AutoOpen = False
        Me.txtNum2CatNumberOfBins.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.KeepValue
        Me.txtNum2CatNumberOfBins.ErrorInfo.ErrorMessageCaption = resources.GetString("txtNum2CatNumberOfBins.ErrorInfo.ErrorMessageCaption")
        Me.txtNum2CatNumberOfBins.ErrorInfo.ValueOnError = resources.GetObject("txtNum2CatNumberOfBins.ErrorInfo.ValueOnError")
        Me.txtNum2CatNumberOfBins.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtNum2CatNumberOfBins, "txtNum2CatNumberOfBins")
        Me.txtNum2CatNumberOfBins.Name = "txtNum2CatNumberOfBins"
        '
        'rdbNum2CatEqualOnCount
        '
        Me.rdbNum2CatEqualOnCount.Checked = True
        resources.ApplyResources(Me.rdbNum2CatEqualOnCount, "rdbNum2CatEqualOnCount")
        Me.rdbNum2CatEqualOnCount.Name = "rdbNum2CatEqualOnCount"
        Me.rdbNum2CatEqualOnCount.TabStop = True
        '
        'lblNumberOfBins
        '
        resources.ApplyResources(Me.lblNumberOfBins, "lblNumberOfBins")
        Me.lblNumberOfBins.Name = "lblNumberOfBins"
        '
        'rdbNum2CatEqualOnRange
        '
        resources.ApplyResources(Me.rdbNum2CatEqualOnRange, "rdbNum2CatEqualOnRange")
        Me.rdbNum2CatEqualOnRange.Name = "rdbNum2CatEqualOnRange"
        Me.rdbNum2CatEqualOnRange.TabStop = True
        '
        'lblNum2CatEqualOn
        '
        resources.ApplyResources(Me.lblNum2CatEqualOn, "lblNum2CatEqualOn")
        Me.lblNum2CatEqualOn.Name = "lblNum2CatEqualOn"
        '
        'tbpNum2CatUniqueValues
        '
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.lblNum2Cat)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.lblNum2CatSingleValue)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.cmdNum2CatRemoveUniqueValues)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.cmdNum2CatChangeUniqueValues)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.txtNum2CatUniqueValues)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.lstNum2CatUniqueValues)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.cmdNum2CatAddUniqueValues)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.vsbNum2CatUniqueValues)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.rdbNum2CatManual)
        Me.tbpNum2CatUniqueValues.Controls.Add(Me.rdbNum2CatAutomatic)
        Me.tbpNum2CatUniqueValues.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.tbpNum2CatUniqueValues, "tbpNum2CatUniqueValues")
        Me.tbpNum2CatUniqueValues.Name = "tbpNum2CatUniqueValues"
        Me.tbpNum2CatUniqueValues.UseVisualStyleBackColor = True
        '
        'lblNum2Cat
        '
        resources.ApplyResources(Me.lblNum2Cat, "lblNum2Cat")
        Me.lblNum2Cat.Name = "lblNum2Cat"
        '
        'lblNum2CatSingleValue
        '
        resources.ApplyResources(Me.lblNum2CatSingleValue, "lblNum2CatSingleValue")
        Me.lblNum2CatSingleValue.Name = "lblNum2CatSingleValue"
        '
        'cmdNum2CatRemoveUniqueValues
        '
        resources.ApplyResources(Me.cmdNum2CatRemoveUniqueValues, "cmdNum2CatRemoveUniqueValues")
        Me.cmdNum2CatRemoveUniqueValues.Name = "cmdNum2CatRemoveUniqueValues"
        '
        'cmdNum2CatChangeUniqueValues
        '
        resources.ApplyResources(Me.cmdNum2CatChangeUniqueValues, "cmdNum2CatChangeUniqueValues")
        Me.cmdNum2CatChangeUniqueValues.Name = "cmdNum2CatChangeUniqueValues"
        '
        'txtNum2CatUniqueValues
        '
        resources.ApplyResources(Me.txtNum2CatUniqueValues, "txtNum2CatUniqueValues")
        Me.txtNum2CatUniqueValues.Name = "txtNum2CatUniqueValues"
        '
        'lstNum2CatUniqueValues
        '
        resources.ApplyResources(Me.lstNum2CatUniqueValues, "lstNum2CatUniqueValues")
        Me.lstNum2CatUniqueValues.Name = "lstNum2CatUniqueValues"
        '
        'cmdNum2CatAddUniqueValues
        '
        resources.ApplyResources(Me.cmdNum2CatAddUniqueValues, "cmdNum2CatAddUniqueValues")
        Me.cmdNum2CatAddUniqueValues.Name = "cmdNum2CatAddUniqueValues"
        '
        'vsbNum2CatUniqueValues
        '
        resources.ApplyResources(Me.vsbNum2CatUniqueValues, "vsbNum2CatUniqueValues")
        Me.vsbNum2CatUniqueValues.Maximum = 32767
        Me.vsbNum2CatUniqueValues.Minimum = -32767
        Me.vsbNum2CatUniqueValues.Name = "vsbNum2CatUniqueValues"
        '
        'rdbNum2CatManual
        '
        resources.ApplyResources(Me.rdbNum2CatManual, "rdbNum2CatManual")
        Me.rdbNum2CatManual.Name = "rdbNum2CatManual"
        Me.rdbNum2CatManual.TabStop = True
        '
        'rdbNum2CatAutomatic
        '
        Me.rdbNum2CatAutomatic.Checked = True
        resources.ApplyResources(Me.rdbNum2CatAutomatic, "rdbNum2CatAutomatic")
        Me.rdbNum2CatAutomatic.Name = "rdbNum2CatAutomatic"
        Me.rdbNum2CatAutomatic.TabStop = True
        '
        'UltraExplorerBarContainerControl3
        '
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.tabOld2New)
        resources.ApplyResources(Me.UltraExplorerBarContainerControl3, "UltraExplorerBarContainerControl3")
        Me.UltraExplorerBarContainerControl3.Name = "UltraExplorerBarContainerControl3"
        '
        'tabOld2New
        '
        resources.ApplyResources(Me.tabOld2New, "tabOld2New")
        Me.tabOld2New.Controls.Add(Me.tbpOld2NewValue)
        Me.tabOld2New.Name = "tabOld2New"
        Me.tabOld2New.SelectedIndex = 0
        '
        'tbpOld2NewValue
        '
        Me.tbpOld2NewValue.Controls.Add(Me.cmdTo)
        Me.tbpOld2NewValue.Controls.Add(Me.txtOld2NewOldValueLower)
        Me.tbpOld2NewValue.Controls.Add(Me.txtOld2NewOldValueUpper)
        Me.tbpOld2NewValue.Controls.Add(Me.cmdOld2NewChangeValue)
        Me.tbpOld2NewValue.Controls.Add(Me.cmdOld2NewRemoveValue)
        Me.tbpOld2NewValue.Controls.Add(Me.cmdOld2NewAddValue)
        Me.tbpOld2NewValue.Controls.Add(Me.lstOld2New)
        Me.tbpOld2NewValue.Controls.Add(Me.txtOld2NewNewValue)
        Me.tbpOld2NewValue.Controls.Add(Me.lblOld2NewNewValue)
        Me.tbpOld2NewValue.Controls.Add(Me.lblOld2NewOldValue)
        Me.tbpOld2NewValue.Controls.Add(Me.vsbOld2New)
        Me.tbpOld2NewValue.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.tbpOld2NewValue, "tbpOld2NewValue")
        Me.tbpOld2NewValue.Name = "tbpOld2NewValue"
        Me.tbpOld2NewValue.UseVisualStyleBackColor = True
        '
        'cmdTo
        '
        resources.ApplyResources(Me.cmdTo, "cmdTo")
        Me.cmdTo.Name = "cmdTo"
        '
        'txtOld2NewOldValueLower
        '
        resources.ApplyResources(Me.txtOld2NewOldValueLower, "txtOld2NewOldValueLower")
        Me.txtOld2NewOldValueLower.Name = "txtOld2NewOldValueLower"
        '
        'txtOld2NewOldValueUpper
        '
        resources.ApplyResources(Me.txtOld2NewOldValueUpper, "txtOld2NewOldValueUpper")
        Me.txtOld2NewOldValueUpper.Name = "txtOld2NewOldValueUpper"
        '
        'cmdOld2NewChangeValue
        '
        resources.ApplyResources(Me.cmdOld2NewChangeValue, "cmdOld2NewChangeValue")
        Me.cmdOld2NewChangeValue.Name = "cmdOld2NewChangeValue"
        '
        'cmdOld2NewRemoveValue
        '
        resources.ApplyResources(Me.cmdOld2NewRemoveValue, "cmdOld2NewRemoveValue")
        Me.cmdOld2NewRemoveValue.Name = "cmdOld2NewRemoveValue"
        '
        'cmdOld2NewAddValue
        '
        resources.ApplyResources(Me.cmdOld2NewAddValue, "cmdOld2NewAddValue")
        Me.cmdOld2NewAddValue.Name = "cmdOld2NewAddValue"
        '
        'lstOld2New
        '
        resources.ApplyResources(Me.lstOld2New, "lstOld2New")
        Me.lstOld2New.Name = "lstOld2New"
        '
        'txtOld2NewNewValue
        '
        resources.ApplyResources(Me.txtOld2NewNewValue, "txtOld2NewNewValue")
        Me.txtOld2NewNewValue.Name = "txtOld2NewNewValue"
        '
        'lblOld2NewNewValue
        '
        resources.ApplyResources(Me.lblOld2NewNewValue, "lblOld2NewNewValue")
        Me.lblOld2NewNewValue.Name = "lblOld2NewNewValue"
        '
        'lblOld2NewOldValue
        '
        resources.ApplyResources(Me.lblOld2NewOldValue, "lblOld2NewOldValue")
        Me.lblOld2NewOldValue.Name = "lblOld2NewOldValue"
        '
        'vsbOld2New
        '
        resources.ApplyResources(Me.vsbOld2New, "vsbOld2New")
        Me.vsbOld2New.Maximum = 32767
        Me.vsbOld2New.Minimum = -32767
        Me.vsbOld2New.Name = "vsbOld2New"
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.exbData)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'exbData
        '
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl2)
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.exbData.Controls.Add(Me.UltraExplorerBarContainerControl3)
        resources.ApplyResources(Me.exbData, "exbData")
        UltraExplorerBarGroup1.Container = Me.UltraExplorerBarContainerControl2
        UltraExplorerBarGroup1.Key = "Factor2Numeric"
        resources.ApplyResources(UltraExplorerBarGroup1, "UltraExplorerBarGroup1")
        UltraExplorerBarGroup1.ForceApplyResources = ""
        UltraExplorerBarGroup2.Container = Me.UltraExplorerBarContainerControl1
        UltraExplorerBarGroup2.Key = "Numeric2Factor"
        resources.ApplyResources(UltraExplorerBarGroup2, "UltraExplorerBarGroup2")
        UltraExplorerBarGroup2.ForceApplyResources = ""
        UltraExplorerBarGroup3.Container = Me.UltraExplorerBarContainerControl3
        UltraExplorerBarGroup3.Key = "Old2New"
        resources.ApplyResources(UltraExplorerBarGroup3, "UltraExplorerBarGroup3")
        UltraExplorerBarGroup3.ForceApplyResources = ""
        Me.exbData.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2, UltraExplorerBarGroup3})
        Me.exbData.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Me.exbData.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ListView
        Me.exbData.Name = "exbData"
        Me.exbData.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.exbData.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'lvwColumns
        '
        Me.lvwColumns.ItemSettings.HideSelection = False
        Me.lvwColumns.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.[Single]
        resources.ApplyResources(Me.lvwColumns, "lvwColumns")
        Me.lvwColumns.MainColumn.Text = resources.GetString("lvwColumns.MainColumn.Text")
        Me.lvwColumns.Name = "lvwColumns"
        Me.lvwColumns.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwColumns.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwColumns.ViewSettingsDetails.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox
        Me.lvwColumns.ViewSettingsDetails.FullRowSelect = True
        '
        'frmRecode
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.lvwColumns)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRecode"
        Me.ShowInTaskbar = False
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        Me.tabCat2Num.ResumeLayout(False)
        Me.tbpCat2NumBoole.ResumeLayout(False)
        Me.tbpCat2NumBoole.PerformLayout()
        Me.tbpCat2NumFuzzy.ResumeLayout(False)
        CType(Me.txtCat2NumFuzzy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpCat2NumIndex.ResumeLayout(False)
        CType(Me.txtCat2NumIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.tabNum2Cat.ResumeLayout(False)
        Me.tbpNum2CatCutPoint.ResumeLayout(False)
        CType(Me.txtNum2CatCutPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpNum2CatBinning.ResumeLayout(False)
        CType(Me.txtNum2CatNumberOfBins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpNum2CatUniqueValues.ResumeLayout(False)
        Me.tbpNum2CatUniqueValues.PerformLayout()
        Me.UltraExplorerBarContainerControl3.ResumeLayout(False)
        Me.tabOld2New.ResumeLayout(False)
        Me.tbpOld2NewValue.ResumeLayout(False)
        Me.tbpOld2NewValue.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.exbData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exbData.ResumeLayout(False)
        CType(Me.lvwColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lvwColumns As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents exbData As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents tabCat2Num As System.Windows.Forms.TabControl
    Friend WithEvents tbpCat2NumBoole As System.Windows.Forms.TabPage
    Friend WithEvents txtCat2NumBoolean As System.Windows.Forms.TextBox
    Friend WithEvents lstCat2NumBoolean As System.Windows.Forms.ListBox
    Friend WithEvents cmdCat2NumChangeBoolean As System.Windows.Forms.Button
    Friend WithEvents lblCat2NumChangeBoolean As System.Windows.Forms.Label
    Friend WithEvents tbpCat2NumFuzzy As System.Windows.Forms.TabPage
    Friend WithEvents lblCat2NumChangeFuzzy As System.Windows.Forms.Label
    Friend WithEvents lstCat2NumFuzzy As System.Windows.Forms.ListBox
    Friend WithEvents cmdCat2NumChangeFuzzy As System.Windows.Forms.Button
    Friend WithEvents tbpCat2NumIndex As System.Windows.Forms.TabPage
    Friend WithEvents lblCat2NumChangeIndex As System.Windows.Forms.Label
    Friend WithEvents lstCat2NumIndex As System.Windows.Forms.ListBox
    Friend WithEvents cmdCat2NumChangeIndex As System.Windows.Forms.Button
    Friend WithEvents tabNum2Cat As System.Windows.Forms.TabControl
    Friend WithEvents tbpNum2CatCutPoint As System.Windows.Forms.TabPage
    Friend WithEvents lblCutPoint As System.Windows.Forms.Label
    Friend WithEvents cmdNum2CatRemoveCutPoint As System.Windows.Forms.Button
    Friend WithEvents cmdNum2CatChangeCutPoint As System.Windows.Forms.Button
    Friend WithEvents lstNum2CatCutPoint As System.Windows.Forms.ListBox
    Friend WithEvents cmdNum2CatAddCutPoint As System.Windows.Forms.Button
    Friend WithEvents tbpNum2CatBinning As System.Windows.Forms.TabPage
    Friend WithEvents rdbNum2CatEqualOnCount As System.Windows.Forms.RadioButton
    Friend WithEvents lblNumberOfBins As System.Windows.Forms.Label
    Friend WithEvents rdbNum2CatEqualOnRange As System.Windows.Forms.RadioButton
    Friend WithEvents lblNum2CatEqualOn As System.Windows.Forms.Label
    Friend WithEvents tbpNum2CatUniqueValues As System.Windows.Forms.TabPage
    Friend WithEvents lblNum2Cat As System.Windows.Forms.Label
    Friend WithEvents lblNum2CatSingleValue As System.Windows.Forms.Label
    Friend WithEvents cmdNum2CatRemoveUniqueValues As System.Windows.Forms.Button
    Friend WithEvents cmdNum2CatChangeUniqueValues As System.Windows.Forms.Button
    Friend WithEvents txtNum2CatUniqueValues As System.Windows.Forms.TextBox
    Friend WithEvents lstNum2CatUniqueValues As System.Windows.Forms.ListBox
    Friend WithEvents cmdNum2CatAddUniqueValues As System.Windows.Forms.Button
    Friend WithEvents vsbNum2CatUniqueValues As System.Windows.Forms.VScrollBar
    Friend WithEvents rdbNum2CatManual As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNum2CatAutomatic As System.Windows.Forms.RadioButton
    Friend WithEvents tabOld2New As System.Windows.Forms.TabControl
    Friend WithEvents tbpOld2NewValue As System.Windows.Forms.TabPage
    Friend WithEvents cmdTo As System.Windows.Forms.Button
    Friend WithEvents txtOld2NewOldValueLower As System.Windows.Forms.TextBox
    Friend WithEvents txtOld2NewOldValueUpper As System.Windows.Forms.TextBox
    Friend WithEvents cmdOld2NewChangeValue As System.Windows.Forms.Button
    Friend WithEvents cmdOld2NewRemoveValue As System.Windows.Forms.Button
    Friend WithEvents cmdOld2NewAddValue As System.Windows.Forms.Button
    Friend WithEvents lstOld2New As System.Windows.Forms.ListBox
    Friend WithEvents txtOld2NewNewValue As System.Windows.Forms.TextBox
    Friend WithEvents lblOld2NewNewValue As System.Windows.Forms.Label
    Friend WithEvents lblOld2NewOldValue As System.Windows.Forms.Label
    Friend WithEvents vsbOld2New As System.Windows.Forms.VScrollBar
    Friend WithEvents txtNum2CatCutPoint As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtNum2CatNumberOfBins As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtCat2NumFuzzy As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtCat2NumIndex As C1.Win.C1Input.C1NumericEdit
End Class
