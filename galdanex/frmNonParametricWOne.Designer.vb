<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNonParametricWOne
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonParametricWOne))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.tabOptions = New System.Windows.Forms.TabControl
        Me.tbpReport = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblNumericFormat = New System.Windows.Forms.Label
        Me.txtNumericFormat = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboGrid = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboReport = New System.Windows.Forms.ComboBox
        Me.tbpOptions = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboAlternativeHypothesis = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblHypMean = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtHypMedian = New C1.Win.C1Input.C1NumericEdit
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtCI = New C1.Win.C1Input.C1NumericEdit
        Me.lblCL = New System.Windows.Forms.Label
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbpOptions.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboAlternativeHypothesis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHypMedian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tbpReport)
        Me.tabOptions.Controls.Add(Me.tbpOptions)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.TabStop = False
        '
        'tbpReport
        '
        Me.tbpReport.Controls.Add(Me.GroupBox4)
        Me.tbpReport.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tbpReport, "tbpReport")
        Me.tbpReport.Name = "tbpReport"
        Me.tbpReport.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblNumericFormat)
        Me.GroupBox4.Controls.Add(Me.txtNumericFormat)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'lblNumericFormat
        '
        resources.ApplyResources(Me.lblNumericFormat, "lblNumericFormat")
        Me.lblNumericFormat.Name = "lblNumericFormat"
        '
        'txtNumericFormat
        '
        resources.ApplyResources(Me.txtNumericFormat, "txtNumericFormat")
        Me.txtNumericFormat.Name = "txtNumericFormat"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboGrid)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboReport)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboGrid
        '
        Me.cboGrid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrid.FormattingEnabled = True
        resources.ApplyResources(Me.cboGrid, "cboGrid")
        Me.cboGrid.Name = "cboGrid"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cboReport
        '
        Me.cboReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReport.FormattingEnabled = True
        resources.ApplyResources(Me.cboReport, "cboReport")
        Me.cboReport.Name = "cboReport"
        '
        'tbpOptions
        '
        Me.tbpOptions.Controls.Add(Me.GroupBox2)
        Me.tbpOptions.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.tbpOptions, "tbpOptions")
        Me.tbpOptions.Name = "tbpOptions"
        Me.tbpOptions.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboAlternativeHypothesis)
        Me.GroupBox2.Controls.Add(Me.lblHypMean)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtHypMedian)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'cboAlternativeHypothesis
        '
        Me.cboAlternativeHypothesis.DropDownListWidth = 100
        Me.cboAlternativeHypothesis.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        resources.ApplyResources(Me.cboAlternativeHypothesis, "cboAlternativeHypothesis")
        Me.cboAlternativeHypothesis.Name = "cboAlternativeHypothesis"
        Me.cboAlternativeHypothesis.ShowOverflowIndicator = True
        '
        'lblHypMean
        '
        resources.ApplyResources(Me.lblHypMean, "lblHypMean")
        Me.lblHypMean.Name = "lblHypMean"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtHypMedian
        '
        Me.txtHypMedian.AutoOpen = False
        resources.ApplyResources(Me.txtHypMedian, "txtHypMedian")
        Me.txtHypMedian.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RevertValue
        Me.txtHypMedian.ErrorInfo.ErrorMessageCaption = resources.GetString("txtHypMedian.ErrorInfo.ErrorMessageCaption")
        Me.txtHypMedian.ErrorInfo.ValueOnError = resources.GetObject("txtHypMedian.ErrorInfo.ValueOnError")
        Me.txtHypMedian.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtHypMedian.Name = "txtHypMedian"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCI)
        Me.GroupBox3.Controls.Add(Me.lblCL)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtCI
        '
        Me.txtCI.AutoOpen = False
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.RevertValue
        Me.txtCI.ErrorInfo.ErrorMessageCaption = resources.GetString("txtCI.ErrorInfo.ErrorMessageCaption")
        Me.txtCI.ErrorInfo.ValueOnError = resources.GetObject("txtCI.ErrorInfo.ValueOnError")
        Me.txtCI.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtCI.Name = "txtCI"
        '
        'lblCL
        '
        resources.ApplyResources(Me.lblCL, "lblCL")
        Me.lblCL.Name = "lblCL"
        '
        'lvwVariables
        '
        Me.lvwVariables.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'frmNonParametricWOne
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.lvwVariables)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNonParametricWOne"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tbpReport.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbpOptions.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cboAlternativeHypothesis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHypMedian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tbpReport As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tbpOptions As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCI As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtHypMedian As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCL As System.Windows.Forms.Label
    Friend WithEvents lblHypMean As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboAlternativeHypothesis As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
