<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultivariatePCA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultivariatePCA))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lblNumericFormat = New System.Windows.Forms.Label()
        Me.txtNumericFormat = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkScoreHeader = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtBiplot = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkPlotBiplot = New System.Windows.Forms.CheckBox()
        Me.chkPlotLoading = New System.Windows.Forms.CheckBox()
        Me.chkPlotScore = New System.Windows.Forms.CheckBox()
        Me.tbpStorage = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkSaveLoading = New System.Windows.Forms.CheckBox()
        Me.chkSaveScore = New System.Windows.Forms.CheckBox()
        Me.chkSaveEigenVector = New System.Windows.Forms.CheckBox()
        Me.chkSaveEigenValue = New System.Windows.Forms.CheckBox()
        Me.tbpOptions = New System.Windows.Forms.TabPage()
        Me.txtNFactor = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpPrint = New System.Windows.Forms.GroupBox()
        Me.chkPrintLoading = New System.Windows.Forms.CheckBox()
        Me.chkPrintScore = New System.Windows.Forms.CheckBox()
        Me.chkPrintEigenVector = New System.Windows.Forms.CheckBox()
        Me.chkPrintEigenValue = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkScale = New System.Windows.Forms.CheckBox()
        Me.chkCenter = New System.Windows.Forms.CheckBox()
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tbpStorage.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tbpOptions.SuspendLayout()
        CType(Me.txtNFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPrint.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tbpStorage)
        Me.TabControl1.Controls.Add(Me.tbpOptions)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblNumericFormat)
        Me.GroupBox8.Controls.Add(Me.txtNumericFormat)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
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
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboReport)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cboReport
        '
        Me.cboReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReport.FormattingEnabled = True
        resources.ApplyResources(Me.cboReport, "cboReport")
        Me.cboReport.Name = "cboReport"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkScoreHeader)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkScoreHeader
        '
        Me.chkScoreHeader.Checked = True
        Me.chkScoreHeader.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkScoreHeader, "chkScoreHeader")
        Me.chkScoreHeader.Name = "chkScoreHeader"
        Me.chkScoreHeader.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtBiplot)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'txtBiplot
        '
        resources.ApplyResources(Me.txtBiplot, "txtBiplot")
        Me.txtBiplot.Name = "txtBiplot"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkPlotBiplot)
        Me.GroupBox4.Controls.Add(Me.chkPlotLoading)
        Me.GroupBox4.Controls.Add(Me.chkPlotScore)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'chkPlotBiplot
        '
        resources.ApplyResources(Me.chkPlotBiplot, "chkPlotBiplot")
        Me.chkPlotBiplot.Name = "chkPlotBiplot"
        Me.chkPlotBiplot.UseVisualStyleBackColor = True
        '
        'chkPlotLoading
        '
        Me.chkPlotLoading.Checked = True
        Me.chkPlotLoading.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPlotLoading, "chkPlotLoading")
        Me.chkPlotLoading.Name = "chkPlotLoading"
        Me.chkPlotLoading.UseVisualStyleBackColor = True
        '
        'chkPlotScore
        '
        Me.chkPlotScore.Checked = True
        Me.chkPlotScore.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPlotScore, "chkPlotScore")
        Me.chkPlotScore.Name = "chkPlotScore"
        Me.chkPlotScore.UseVisualStyleBackColor = True
        '
        'tbpStorage
        '
        Me.tbpStorage.Controls.Add(Me.GroupBox7)
        resources.ApplyResources(Me.tbpStorage, "tbpStorage")
        Me.tbpStorage.Name = "tbpStorage"
        Me.tbpStorage.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkSaveLoading)
        Me.GroupBox7.Controls.Add(Me.chkSaveScore)
        Me.GroupBox7.Controls.Add(Me.chkSaveEigenVector)
        Me.GroupBox7.Controls.Add(Me.chkSaveEigenValue)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'chkSaveLoading
        '
        resources.ApplyResources(Me.chkSaveLoading, "chkSaveLoading")
        Me.chkSaveLoading.Name = "chkSaveLoading"
        Me.chkSaveLoading.UseVisualStyleBackColor = True
        '
        'chkSaveScore
        '
        resources.ApplyResources(Me.chkSaveScore, "chkSaveScore")
        Me.chkSaveScore.Name = "chkSaveScore"
        Me.chkSaveScore.UseVisualStyleBackColor = True
        '
        'chkSaveEigenVector
        '
        resources.ApplyResources(Me.chkSaveEigenVector, "chkSaveEigenVector")
        Me.chkSaveEigenVector.Name = "chkSaveEigenVector"
        Me.chkSaveEigenVector.UseVisualStyleBackColor = True
        '
        'chkSaveEigenValue
        '
        resources.ApplyResources(Me.chkSaveEigenValue, "chkSaveEigenValue")
        Me.chkSaveEigenValue.Name = "chkSaveEigenValue"
        Me.chkSaveEigenValue.UseVisualStyleBackColor = True
        '
        'tbpOptions
        '
        Me.tbpOptions.Controls.Add(Me.txtNFactor)
        Me.tbpOptions.Controls.Add(Me.Label1)
        Me.tbpOptions.Controls.Add(Me.grpPrint)
        Me.tbpOptions.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.tbpOptions, "tbpOptions")
        Me.tbpOptions.Name = "tbpOptions"
        Me.tbpOptions.UseVisualStyleBackColor = True
        '
        'txtNFactor
        '
        Me.txtNFactor.FormatString = ""
        resources.ApplyResources(Me.txtNFactor, "txtNFactor")
        Me.txtNFactor.MinValue = 1
        Me.txtNFactor.Name = "txtNFactor"
        Me.txtNFactor.Nullable = True
        Me.txtNFactor.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtNFactor.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.txtNFactor.Value = 5
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grpPrint
        '
        Me.grpPrint.Controls.Add(Me.chkPrintLoading)
        Me.grpPrint.Controls.Add(Me.chkPrintScore)
        Me.grpPrint.Controls.Add(Me.chkPrintEigenVector)
        Me.grpPrint.Controls.Add(Me.chkPrintEigenValue)
        resources.ApplyResources(Me.grpPrint, "grpPrint")
        Me.grpPrint.Name = "grpPrint"
        Me.grpPrint.TabStop = False
        '
        'chkPrintLoading
        '
        Me.chkPrintLoading.Checked = True
        Me.chkPrintLoading.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPrintLoading, "chkPrintLoading")
        Me.chkPrintLoading.Name = "chkPrintLoading"
        Me.chkPrintLoading.UseVisualStyleBackColor = True
        '
        'chkPrintScore
        '
        Me.chkPrintScore.Checked = True
        Me.chkPrintScore.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPrintScore, "chkPrintScore")
        Me.chkPrintScore.Name = "chkPrintScore"
        Me.chkPrintScore.UseVisualStyleBackColor = True
        '
        'chkPrintEigenVector
        '
        Me.chkPrintEigenVector.Checked = True
        Me.chkPrintEigenVector.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPrintEigenVector, "chkPrintEigenVector")
        Me.chkPrintEigenVector.Name = "chkPrintEigenVector"
        Me.chkPrintEigenVector.UseVisualStyleBackColor = True
        '
        'chkPrintEigenValue
        '
        Me.chkPrintEigenValue.Checked = True
        Me.chkPrintEigenValue.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPrintEigenValue, "chkPrintEigenValue")
        Me.chkPrintEigenValue.Name = "chkPrintEigenValue"
        Me.chkPrintEigenValue.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkScale)
        Me.GroupBox2.Controls.Add(Me.chkCenter)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkScale
        '
        Me.chkScale.Checked = True
        Me.chkScale.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkScale, "chkScale")
        Me.chkScale.Name = "chkScale"
        Me.chkScale.UseVisualStyleBackColor = True
        '
        'chkCenter
        '
        Me.chkCenter.Checked = True
        Me.chkCenter.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCenter, "chkCenter")
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.UseVisualStyleBackColor = True
        '
        'lvwVariables
        '
        Me.lvwVariables.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'frmMultivariatePCA
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.lvwVariables)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMultivariatePCA"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.tbpStorage.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.tbpOptions.ResumeLayout(False)
        Me.tbpOptions.PerformLayout()
        CType(Me.txtNFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPrint.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tbpOptions As System.Windows.Forms.TabPage
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpPrint As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlotBiplot As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotLoading As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotScore As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintEigenValue As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkPrintEigenVector As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintScore As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveScore As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveEigenVector As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveEigenValue As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintLoading As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveLoading As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBiplot As System.Windows.Forms.TextBox
    Friend WithEvents tbpStorage As System.Windows.Forms.TabPage
    Friend WithEvents chkCenter As System.Windows.Forms.CheckBox
    Friend WithEvents chkScale As System.Windows.Forms.CheckBox
    Friend WithEvents chkScoreHeader As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNFactor As Infragistics.Win.UltraWinEditors.UltraNumericEditor
End Class
