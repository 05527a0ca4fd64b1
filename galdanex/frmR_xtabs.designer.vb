<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_xtabs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_xtabs))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tabOptions = New System.Windows.Forms.TabControl()
        Me.tbpReport = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkChi2ResidualStd = New System.Windows.Forms.CheckBox()
        Me.chkChi2 = New System.Windows.Forms.CheckBox()
        Me.chkFisher = New System.Windows.Forms.CheckBox()
        Me.chkChi2Residual = New System.Windows.Forms.CheckBox()
        Me.chkChi2Component = New System.Windows.Forms.CheckBox()
        Me.chkChi2ExpectedCount = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkTotalPercents = New System.Windows.Forms.CheckBox()
        Me.chkColumnPercents = New System.Windows.Forms.CheckBox()
        Me.chkRowPercents = New System.Windows.Forms.CheckBox()
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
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
        Me.tabOptions.Controls.Add(Me.TabPage1)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.TabStop = False
        '
        'tbpReport
        '
        Me.tbpReport.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tbpReport, "tbpReport")
        Me.tbpReport.Name = "tbpReport"
        Me.tbpReport.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboReport)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkChi2ResidualStd)
        Me.GroupBox6.Controls.Add(Me.chkChi2)
        Me.GroupBox6.Controls.Add(Me.chkFisher)
        Me.GroupBox6.Controls.Add(Me.chkChi2Residual)
        Me.GroupBox6.Controls.Add(Me.chkChi2Component)
        Me.GroupBox6.Controls.Add(Me.chkChi2ExpectedCount)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'chkChi2ResidualStd
        '
        resources.ApplyResources(Me.chkChi2ResidualStd, "chkChi2ResidualStd")
        Me.chkChi2ResidualStd.Name = "chkChi2ResidualStd"
        Me.chkChi2ResidualStd.UseVisualStyleBackColor = True
        '
        'chkChi2
        '
        resources.ApplyResources(Me.chkChi2, "chkChi2")
        Me.chkChi2.Name = "chkChi2"
        Me.chkChi2.UseVisualStyleBackColor = True
        '
        'chkFisher
        '
        resources.ApplyResources(Me.chkFisher, "chkFisher")
        Me.chkFisher.Name = "chkFisher"
        Me.chkFisher.UseVisualStyleBackColor = True
        '
        'chkChi2Residual
        '
        resources.ApplyResources(Me.chkChi2Residual, "chkChi2Residual")
        Me.chkChi2Residual.Name = "chkChi2Residual"
        Me.chkChi2Residual.UseVisualStyleBackColor = True
        '
        'chkChi2Component
        '
        resources.ApplyResources(Me.chkChi2Component, "chkChi2Component")
        Me.chkChi2Component.Name = "chkChi2Component"
        Me.chkChi2Component.UseVisualStyleBackColor = True
        '
        'chkChi2ExpectedCount
        '
        resources.ApplyResources(Me.chkChi2ExpectedCount, "chkChi2ExpectedCount")
        Me.chkChi2ExpectedCount.Name = "chkChi2ExpectedCount"
        Me.chkChi2ExpectedCount.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkTotalPercents)
        Me.GroupBox5.Controls.Add(Me.chkColumnPercents)
        Me.GroupBox5.Controls.Add(Me.chkRowPercents)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'chkTotalPercents
        '
        resources.ApplyResources(Me.chkTotalPercents, "chkTotalPercents")
        Me.chkTotalPercents.Name = "chkTotalPercents"
        Me.chkTotalPercents.UseVisualStyleBackColor = True
        '
        'chkColumnPercents
        '
        resources.ApplyResources(Me.chkColumnPercents, "chkColumnPercents")
        Me.chkColumnPercents.Name = "chkColumnPercents"
        Me.chkColumnPercents.UseVisualStyleBackColor = True
        '
        'chkRowPercents
        '
        resources.ApplyResources(Me.chkRowPercents, "chkRowPercents")
        Me.chkRowPercents.Name = "chkRowPercents"
        Me.chkRowPercents.UseVisualStyleBackColor = True
        '
        'lvwVariables
        '
        Me.lvwVariables.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwVariables, "lvwVariables")
        Me.lvwVariables.MainColumn.Text = resources.GetString("lvwVariables.MainColumn.Text")
        Me.lvwVariables.Name = "lvwVariables"
        Me.lvwVariables.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwVariables.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwVariables.ViewSettingsDetails.AllowColumnSizing = False
        Me.lvwVariables.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwVariables.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwVariables.ViewSettingsDetails.FullRowSelect = True
        '
        'frmR_xtabs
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
        Me.Name = "frmR_xtabs"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tbpReport.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tbpReport As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTotalPercents As System.Windows.Forms.CheckBox
    Friend WithEvents chkColumnPercents As System.Windows.Forms.CheckBox
    Friend WithEvents chkRowPercents As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFisher As System.Windows.Forms.CheckBox
    Friend WithEvents chkChi2ExpectedCount As System.Windows.Forms.CheckBox
    Friend WithEvents chkChi2Component As System.Windows.Forms.CheckBox
    Friend WithEvents chkChi2 As System.Windows.Forms.CheckBox
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents chkChi2Residual As System.Windows.Forms.CheckBox
    Friend WithEvents chkChi2ResidualStd As System.Windows.Forms.CheckBox

End Class
