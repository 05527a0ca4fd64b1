<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCountPearson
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCountPearson))
        Me.chkContingency = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tabOptions = New System.Windows.Forms.TabControl()
        Me.tbpReport = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblNumericFormat = New System.Windows.Forms.Label()
        Me.txtNumericFormat = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboGrid = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.tbpStatistic = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkCellChi2Percent = New System.Windows.Forms.CheckBox()
        Me.chkCellChi2 = New System.Windows.Forms.CheckBox()
        Me.chkCountExpected = New System.Windows.Forms.CheckBox()
        Me.chkCountObserved = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkStatKappa = New System.Windows.Forms.CheckBox()
        Me.chkStatContingency = New System.Windows.Forms.CheckBox()
        Me.chkStatPhi = New System.Windows.Forms.CheckBox()
        Me.chkStatCramer = New System.Windows.Forms.CheckBox()
        Me.tbpOptions = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkCorrection = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCI = New C1.Win.C1Input.C1NumericEdit()
        Me.lblCL = New System.Windows.Forms.Label()
        Me.lvwData2 = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.lvwData1 = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbpStatistic.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tbpOptions.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwData2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwData1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkContingency
        '
        resources.ApplyResources(Me.chkContingency, "chkContingency")
        Me.chkContingency.Name = "chkContingency"
        Me.chkContingency.UseVisualStyleBackColor = True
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
        Me.tabOptions.Controls.Add(Me.tbpStatistic)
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
        'tbpStatistic
        '
        Me.tbpStatistic.Controls.Add(Me.GroupBox6)
        Me.tbpStatistic.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.tbpStatistic, "tbpStatistic")
        Me.tbpStatistic.Name = "tbpStatistic"
        Me.tbpStatistic.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkCellChi2Percent)
        Me.GroupBox6.Controls.Add(Me.chkCellChi2)
        Me.GroupBox6.Controls.Add(Me.chkCountExpected)
        Me.GroupBox6.Controls.Add(Me.chkCountObserved)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'chkCellChi2Percent
        '
        resources.ApplyResources(Me.chkCellChi2Percent, "chkCellChi2Percent")
        Me.chkCellChi2Percent.Name = "chkCellChi2Percent"
        Me.chkCellChi2Percent.UseVisualStyleBackColor = True
        '
        'chkCellChi2
        '
        resources.ApplyResources(Me.chkCellChi2, "chkCellChi2")
        Me.chkCellChi2.Name = "chkCellChi2"
        Me.chkCellChi2.UseVisualStyleBackColor = True
        '
        'chkCountExpected
        '
        resources.ApplyResources(Me.chkCountExpected, "chkCountExpected")
        Me.chkCountExpected.Name = "chkCountExpected"
        Me.chkCountExpected.UseVisualStyleBackColor = True
        '
        'chkCountObserved
        '
        resources.ApplyResources(Me.chkCountObserved, "chkCountObserved")
        Me.chkCountObserved.Name = "chkCountObserved"
        Me.chkCountObserved.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkStatKappa)
        Me.GroupBox2.Controls.Add(Me.chkStatContingency)
        Me.GroupBox2.Controls.Add(Me.chkStatPhi)
        Me.GroupBox2.Controls.Add(Me.chkStatCramer)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkStatKappa
        '
        resources.ApplyResources(Me.chkStatKappa, "chkStatKappa")
        Me.chkStatKappa.Name = "chkStatKappa"
        Me.chkStatKappa.UseVisualStyleBackColor = True
        '
        'chkStatContingency
        '
        resources.ApplyResources(Me.chkStatContingency, "chkStatContingency")
        Me.chkStatContingency.Name = "chkStatContingency"
        Me.chkStatContingency.UseVisualStyleBackColor = True
        '
        'chkStatPhi
        '
        resources.ApplyResources(Me.chkStatPhi, "chkStatPhi")
        Me.chkStatPhi.Name = "chkStatPhi"
        Me.chkStatPhi.UseVisualStyleBackColor = True
        '
        'chkStatCramer
        '
        resources.ApplyResources(Me.chkStatCramer, "chkStatCramer")
        Me.chkStatCramer.Name = "chkStatCramer"
        Me.chkStatCramer.UseVisualStyleBackColor = True
        '
        'tbpOptions
        '
        Me.tbpOptions.Controls.Add(Me.GroupBox5)
        Me.tbpOptions.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.tbpOptions, "tbpOptions")
        Me.tbpOptions.Name = "tbpOptions"
        Me.tbpOptions.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkCorrection)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'chkCorrection
        '
        resources.ApplyResources(Me.chkCorrection, "chkCorrection")
        Me.chkCorrection.Name = "chkCorrection"
        Me.chkCorrection.UseVisualStyleBackColor = True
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
        Me.txtCI.ErrorInfo.ErrorAction = CType(1, C1.Win.C1Input.ErrorActionEnum)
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
        'lvwData2
        '
        Me.lvwData2.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwData2, "lvwData2")
        Me.lvwData2.MainColumn.Text = resources.GetString("lvwData2.MainColumn.Text")
        Me.lvwData2.Name = "lvwData2"
        Me.lvwData2.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwData2.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwData2.ViewSettingsDetails.FullRowSelect = True
        '
        'lvwData1
        '
        Me.lvwData1.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwData1, "lvwData1")
        Me.lvwData1.MainColumn.Text = resources.GetString("lvwData1.MainColumn.Text")
        Me.lvwData1.Name = "lvwData1"
        Me.lvwData1.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwData1.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwData1.ViewSettingsDetails.FullRowSelect = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lvwData1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lvwData2, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'frmCountPearson
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.chkContingency)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCountPearson"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tbpReport.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbpStatistic.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tbpOptions.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtCI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwData2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwData1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tbpReport As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tbpStatistic As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumericFormat As System.Windows.Forms.Label
    Friend WithEvents txtNumericFormat As System.Windows.Forms.TextBox
    Friend WithEvents chkContingency As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCI As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblCL As System.Windows.Forms.Label
    Friend WithEvents chkStatKappa As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatContingency As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatPhi As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatCramer As System.Windows.Forms.CheckBox
    Friend WithEvents tbpOptions As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCorrection As System.Windows.Forms.CheckBox
    Friend WithEvents chkCellChi2Percent As System.Windows.Forms.CheckBox
    Friend WithEvents chkCellChi2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCountExpected As System.Windows.Forms.CheckBox
    Friend WithEvents chkCountObserved As System.Windows.Forms.CheckBox
    Friend WithEvents lvwData2 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents lvwData1 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboGrid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
