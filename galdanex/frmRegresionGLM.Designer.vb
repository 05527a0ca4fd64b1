<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegresionGLM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegresionGLM))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.tabOptions = New System.Windows.Forms.TabControl
        Me.tbpReport = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblNumericFormat = New System.Windows.Forms.Label
        Me.txtNumericFormat = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboGrid = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboReport = New System.Windows.Forms.ComboBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkSaveDFITS = New System.Windows.Forms.CheckBox
        Me.chkSaveCook = New System.Windows.Forms.CheckBox
        Me.chkSaveLev = New System.Windows.Forms.CheckBox
        Me.chkSaveCov = New System.Windows.Forms.CheckBox
        Me.chkSaveXX = New System.Windows.Forms.CheckBox
        Me.chkSaveFit = New System.Windows.Forms.CheckBox
        Me.chkSaveRes = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkCoeff = New System.Windows.Forms.CheckBox
        Me.chkANOVA = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkPlotResidualFit = New System.Windows.Forms.CheckBox
        Me.chkPlotHistogram = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtTestValue = New C1.Win.C1Input.C1NumericEdit
        Me.lblTestValue = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtCI = New C1.Win.C1Input.C1NumericEdit
        Me.lblCL = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkIntercept = New System.Windows.Forms.CheckBox
        Me.grpFactor = New Infragistics.Win.Misc.UltraGroupBox
        Me.cboResponse = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lvwPredictors = New Infragistics.Win.UltraWinListView.UltraListView
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.txtTestValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.grpFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFactor.SuspendLayout()
        CType(Me.cboResponse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwPredictors, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tabOptions.Controls.Add(Me.TabPage1)
        Me.tabOptions.Controls.Add(Me.TabPage2)
        Me.tabOptions.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.TabStop = False
        '
        'tbpReport
        '
        Me.tbpReport.Controls.Add(Me.GroupBox5)
        Me.tbpReport.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tbpReport, "tbpReport")
        Me.tbpReport.Name = "tbpReport"
        Me.tbpReport.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblNumericFormat)
        Me.GroupBox5.Controls.Add(Me.txtNumericFormat)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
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
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkSaveDFITS)
        Me.GroupBox7.Controls.Add(Me.chkSaveCook)
        Me.GroupBox7.Controls.Add(Me.chkSaveLev)
        Me.GroupBox7.Controls.Add(Me.chkSaveCov)
        Me.GroupBox7.Controls.Add(Me.chkSaveXX)
        Me.GroupBox7.Controls.Add(Me.chkSaveFit)
        Me.GroupBox7.Controls.Add(Me.chkSaveRes)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'chkSaveDFITS
        '
        resources.ApplyResources(Me.chkSaveDFITS, "chkSaveDFITS")
        Me.chkSaveDFITS.Name = "chkSaveDFITS"
        Me.chkSaveDFITS.UseVisualStyleBackColor = True
        '
        'chkSaveCook
        '
        resources.ApplyResources(Me.chkSaveCook, "chkSaveCook")
        Me.chkSaveCook.Name = "chkSaveCook"
        Me.chkSaveCook.UseVisualStyleBackColor = True
        '
        'chkSaveLev
        '
        resources.ApplyResources(Me.chkSaveLev, "chkSaveLev")
        Me.chkSaveLev.Name = "chkSaveLev"
        Me.chkSaveLev.UseVisualStyleBackColor = True
        '
        'chkSaveCov
        '
        resources.ApplyResources(Me.chkSaveCov, "chkSaveCov")
        Me.chkSaveCov.Name = "chkSaveCov"
        Me.chkSaveCov.UseVisualStyleBackColor = True
        '
        'chkSaveXX
        '
        resources.ApplyResources(Me.chkSaveXX, "chkSaveXX")
        Me.chkSaveXX.Name = "chkSaveXX"
        Me.chkSaveXX.UseVisualStyleBackColor = True
        '
        'chkSaveFit
        '
        resources.ApplyResources(Me.chkSaveFit, "chkSaveFit")
        Me.chkSaveFit.Name = "chkSaveFit"
        Me.chkSaveFit.UseVisualStyleBackColor = True
        '
        'chkSaveRes
        '
        resources.ApplyResources(Me.chkSaveRes, "chkSaveRes")
        Me.chkSaveRes.Name = "chkSaveRes"
        Me.chkSaveRes.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCoeff)
        Me.GroupBox2.Controls.Add(Me.chkANOVA)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkCoeff
        '
        Me.chkCoeff.Checked = True
        Me.chkCoeff.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCoeff, "chkCoeff")
        Me.chkCoeff.Name = "chkCoeff"
        Me.chkCoeff.UseVisualStyleBackColor = True
        '
        'chkANOVA
        '
        Me.chkANOVA.Checked = True
        Me.chkANOVA.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkANOVA, "chkANOVA")
        Me.chkANOVA.Name = "chkANOVA"
        Me.chkANOVA.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkPlotResidualFit)
        Me.GroupBox3.Controls.Add(Me.chkPlotHistogram)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chkPlotResidualFit
        '
        resources.ApplyResources(Me.chkPlotResidualFit, "chkPlotResidualFit")
        Me.chkPlotResidualFit.Name = "chkPlotResidualFit"
        Me.chkPlotResidualFit.UseVisualStyleBackColor = True
        '
        'chkPlotHistogram
        '
        resources.ApplyResources(Me.chkPlotHistogram, "chkPlotHistogram")
        Me.chkPlotHistogram.Name = "chkPlotHistogram"
        Me.chkPlotHistogram.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtTestValue)
        Me.GroupBox8.Controls.Add(Me.lblTestValue)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'txtTestValue
        '
        Me.txtTestValue.AutoOpen = False
        resources.ApplyResources(Me.txtTestValue, "txtTestValue")
        Me.txtTestValue.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtTestValue.ErrorInfo.ErrorMessageCaption = resources.GetString("txtTestValue.ErrorInfo.ErrorMessageCaption")
        Me.txtTestValue.ErrorInfo.ValueOnError = resources.GetObject("txtTestValue.ErrorInfo.ValueOnError")
        Me.txtTestValue.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtTestValue.Name = "txtTestValue"
        '
        'lblTestValue
        '
        resources.ApplyResources(Me.lblTestValue, "lblTestValue")
        Me.lblTestValue.Name = "lblTestValue"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtCI)
        Me.GroupBox6.Controls.Add(Me.lblCL)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'txtCI
        '
        Me.txtCI.AutoOpen = False
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkIntercept)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'chkIntercept
        '
        Me.chkIntercept.Checked = True
        Me.chkIntercept.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkIntercept, "chkIntercept")
        Me.chkIntercept.Name = "chkIntercept"
        Me.chkIntercept.UseVisualStyleBackColor = True
        '
        'grpFactor
        '
        Me.grpFactor.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.grpFactor.ContentAreaAppearance = Appearance1
        Me.grpFactor.Controls.Add(Me.cboResponse)
        resources.ApplyResources(Me.grpFactor, "grpFactor")
        Me.grpFactor.Name = "grpFactor"
        Me.grpFactor.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboResponse
        '
        resources.ApplyResources(Me.cboResponse, "cboResponse")
        Me.cboResponse.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboResponse.Name = "cboResponse"
        Me.cboResponse.ShowOverflowIndicator = True
        '
        'lvwPredictors
        '
        Me.lvwPredictors.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwPredictors, "lvwPredictors")
        Me.lvwPredictors.MainColumn.Text = resources.GetString("lvwPredictors.MainColumn.Text")
        Me.lvwPredictors.Name = "lvwPredictors"
        Me.lvwPredictors.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwPredictors.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.HeaderTextSized
        Me.lvwPredictors.ViewSettingsDetails.FullRowSelect = True
        '
        'frmRegresionGLM
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.grpFactor)
        Me.Controls.Add(Me.lvwPredictors)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegresionGLM"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tbpReport.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.txtTestValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.grpFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFactor.ResumeLayout(False)
        Me.grpFactor.PerformLayout()
        CType(Me.cboResponse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwPredictors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tbpReport As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkANOVA As System.Windows.Forms.CheckBox
    Friend WithEvents chkCoeff As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIntercept As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCI As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblCL As System.Windows.Forms.Label
    Friend WithEvents txtTestValue As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblTestValue As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaveRes As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveFit As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveCov As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveXX As System.Windows.Forms.CheckBox
    Friend WithEvents grpFactor As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboResponse As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lvwPredictors As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlotResidualFit As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotHistogram As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveLev As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaveCook As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveDFITS As System.Windows.Forms.CheckBox
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
