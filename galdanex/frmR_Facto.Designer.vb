<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmR_Facto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmR_Facto))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItemColumn1 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("dim")
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tabCA = New System.Windows.Forms.TabControl()
        Me.tbpReport = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.tbpOption = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkPrintAll = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkSaveColSup = New System.Windows.Forms.CheckBox()
        Me.chkSaveRowSup = New System.Windows.Forms.CheckBox()
        Me.chkSaveCol = New System.Windows.Forms.CheckBox()
        Me.chkSaveRow = New System.Windows.Forms.CheckBox()
        Me.chkSaveEig = New System.Windows.Forms.CheckBox()
        Me.txtNCP = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.lblNFactor = New System.Windows.Forms.Label()
        Me.tbpGraph = New System.Windows.Forms.TabPage()
        Me.txtBiplot = New System.Windows.Forms.TextBox()
        Me.colRowSup = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.colColSup = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.colRow = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.colCol = New Infragistics.Win.UltraWinEditors.UltraColorPicker()
        Me.chkLabelRowSup = New System.Windows.Forms.CheckBox()
        Me.chkLabelColSup = New System.Windows.Forms.CheckBox()
        Me.chkLabelRow = New System.Windows.Forms.CheckBox()
        Me.chkLabelCol = New System.Windows.Forms.CheckBox()
        Me.chkPlotRowSup = New System.Windows.Forms.CheckBox()
        Me.chkPlotColSup = New System.Windows.Forms.CheckBox()
        Me.chkPlotRow = New System.Windows.Forms.CheckBox()
        Me.chkPlotCol = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.chkPlot = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtColSup = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRowSup2 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtColSup2 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtRowSup = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.lvwSheets = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabCA.SuspendLayout()
        Me.tbpReport.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbpOption.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.txtNCP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpGraph.SuspendLayout()
        CType(Me.colRowSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colColSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colCol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.txtColSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowSup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColSup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwSheets, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tabCA
        '
        Me.tabCA.Controls.Add(Me.tbpReport)
        Me.tabCA.Controls.Add(Me.tbpOption)
        Me.tabCA.Controls.Add(Me.tbpGraph)
        resources.ApplyResources(Me.tabCA, "tabCA")
        Me.tabCA.Name = "tabCA"
        Me.tabCA.SelectedIndex = 0
        Me.tabCA.TabStop = False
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
        'tbpOption
        '
        Me.tbpOption.Controls.Add(Me.GroupBox2)
        Me.tbpOption.Controls.Add(Me.GroupBox7)
        Me.tbpOption.Controls.Add(Me.txtNCP)
        Me.tbpOption.Controls.Add(Me.lblNFactor)
        resources.ApplyResources(Me.tbpOption, "tbpOption")
        Me.tbpOption.Name = "tbpOption"
        Me.tbpOption.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkPrintAll)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkPrintAll
        '
        resources.ApplyResources(Me.chkPrintAll, "chkPrintAll")
        Me.chkPrintAll.Checked = True
        Me.chkPrintAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintAll.Name = "chkPrintAll"
        Me.chkPrintAll.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkSaveColSup)
        Me.GroupBox7.Controls.Add(Me.chkSaveRowSup)
        Me.GroupBox7.Controls.Add(Me.chkSaveCol)
        Me.GroupBox7.Controls.Add(Me.chkSaveRow)
        Me.GroupBox7.Controls.Add(Me.chkSaveEig)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'chkSaveColSup
        '
        resources.ApplyResources(Me.chkSaveColSup, "chkSaveColSup")
        Me.chkSaveColSup.Name = "chkSaveColSup"
        Me.chkSaveColSup.UseVisualStyleBackColor = True
        '
        'chkSaveRowSup
        '
        resources.ApplyResources(Me.chkSaveRowSup, "chkSaveRowSup")
        Me.chkSaveRowSup.Name = "chkSaveRowSup"
        Me.chkSaveRowSup.UseVisualStyleBackColor = True
        '
        'chkSaveCol
        '
        resources.ApplyResources(Me.chkSaveCol, "chkSaveCol")
        Me.chkSaveCol.Name = "chkSaveCol"
        Me.chkSaveCol.UseVisualStyleBackColor = True
        '
        'chkSaveRow
        '
        resources.ApplyResources(Me.chkSaveRow, "chkSaveRow")
        Me.chkSaveRow.Name = "chkSaveRow"
        Me.chkSaveRow.UseVisualStyleBackColor = True
        '
        'chkSaveEig
        '
        resources.ApplyResources(Me.chkSaveEig, "chkSaveEig")
        Me.chkSaveEig.Name = "chkSaveEig"
        Me.chkSaveEig.UseVisualStyleBackColor = True
        '
        'txtNCP
        '
        Me.txtNCP.FormatString = ""
        resources.ApplyResources(Me.txtNCP, "txtNCP")
        Me.txtNCP.MaxValue = 127
        Me.txtNCP.MinValue = 2
        Me.txtNCP.Name = "txtNCP"
        Me.txtNCP.Nullable = True
        Me.txtNCP.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtNCP.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtNCP.Value = 5
        '
        'lblNFactor
        '
        resources.ApplyResources(Me.lblNFactor, "lblNFactor")
        Me.lblNFactor.Name = "lblNFactor"
        '
        'tbpGraph
        '
        Me.tbpGraph.Controls.Add(Me.txtBiplot)
        Me.tbpGraph.Controls.Add(Me.colRowSup)
        Me.tbpGraph.Controls.Add(Me.colColSup)
        Me.tbpGraph.Controls.Add(Me.colRow)
        Me.tbpGraph.Controls.Add(Me.colCol)
        Me.tbpGraph.Controls.Add(Me.chkLabelRowSup)
        Me.tbpGraph.Controls.Add(Me.chkLabelColSup)
        Me.tbpGraph.Controls.Add(Me.chkLabelRow)
        Me.tbpGraph.Controls.Add(Me.chkLabelCol)
        Me.tbpGraph.Controls.Add(Me.chkPlotRowSup)
        Me.tbpGraph.Controls.Add(Me.chkPlotColSup)
        Me.tbpGraph.Controls.Add(Me.chkPlotRow)
        Me.tbpGraph.Controls.Add(Me.chkPlotCol)
        Me.tbpGraph.Controls.Add(Me.Label1)
        Me.tbpGraph.Controls.Add(Me.txtTitle)
        Me.tbpGraph.Controls.Add(Me.chkPlot)
        Me.tbpGraph.Controls.Add(Me.Label14)
        Me.tbpGraph.Controls.Add(Me.Label9)
        Me.tbpGraph.Controls.Add(Me.Label8)
        Me.tbpGraph.Controls.Add(Me.Label13)
        Me.tbpGraph.Controls.Add(Me.Label12)
        Me.tbpGraph.Controls.Add(Me.Label10)
        Me.tbpGraph.Controls.Add(Me.Label11)
        Me.tbpGraph.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.tbpGraph, "tbpGraph")
        Me.tbpGraph.Name = "tbpGraph"
        Me.tbpGraph.UseVisualStyleBackColor = True
        '
        'txtBiplot
        '
        resources.ApplyResources(Me.txtBiplot, "txtBiplot")
        Me.txtBiplot.Name = "txtBiplot"
        '
        'colRowSup
        '
        Me.colRowSup.Color = System.Drawing.Color.DarkRed
        resources.ApplyResources(Me.colRowSup, "colRowSup")
        Me.colRowSup.Name = "colRowSup"
        '
        'colColSup
        '
        Me.colColSup.Color = System.Drawing.Color.DarkBlue
        resources.ApplyResources(Me.colColSup, "colColSup")
        Me.colColSup.Name = "colColSup"
        '
        'colRow
        '
        Me.colRow.Color = System.Drawing.Color.Red
        resources.ApplyResources(Me.colRow, "colRow")
        Me.colRow.Name = "colRow"
        '
        'colCol
        '
        Me.colCol.Color = System.Drawing.Color.Blue
        resources.ApplyResources(Me.colCol, "colCol")
        Me.colCol.Name = "colCol"
        '
        'chkLabelRowSup
        '
        resources.ApplyResources(Me.chkLabelRowSup, "chkLabelRowSup")
        Me.chkLabelRowSup.Name = "chkLabelRowSup"
        Me.chkLabelRowSup.UseVisualStyleBackColor = True
        '
        'chkLabelColSup
        '
        resources.ApplyResources(Me.chkLabelColSup, "chkLabelColSup")
        Me.chkLabelColSup.Name = "chkLabelColSup"
        Me.chkLabelColSup.UseVisualStyleBackColor = True
        '
        'chkLabelRow
        '
        resources.ApplyResources(Me.chkLabelRow, "chkLabelRow")
        Me.chkLabelRow.Name = "chkLabelRow"
        Me.chkLabelRow.UseVisualStyleBackColor = True
        '
        'chkLabelCol
        '
        resources.ApplyResources(Me.chkLabelCol, "chkLabelCol")
        Me.chkLabelCol.Name = "chkLabelCol"
        Me.chkLabelCol.UseVisualStyleBackColor = True
        '
        'chkPlotRowSup
        '
        resources.ApplyResources(Me.chkPlotRowSup, "chkPlotRowSup")
        Me.chkPlotRowSup.Name = "chkPlotRowSup"
        Me.chkPlotRowSup.UseVisualStyleBackColor = True
        '
        'chkPlotColSup
        '
        resources.ApplyResources(Me.chkPlotColSup, "chkPlotColSup")
        Me.chkPlotColSup.Name = "chkPlotColSup"
        Me.chkPlotColSup.UseVisualStyleBackColor = True
        '
        'chkPlotRow
        '
        resources.ApplyResources(Me.chkPlotRow, "chkPlotRow")
        Me.chkPlotRow.Name = "chkPlotRow"
        Me.chkPlotRow.UseVisualStyleBackColor = True
        '
        'chkPlotCol
        '
        resources.ApplyResources(Me.chkPlotCol, "chkPlotCol")
        Me.chkPlotCol.Name = "chkPlotCol"
        Me.chkPlotCol.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtTitle
        '
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.Name = "txtTitle"
        '
        'chkPlot
        '
        resources.ApplyResources(Me.chkPlot, "chkPlot")
        Me.chkPlot.Name = "chkPlot"
        Me.chkPlot.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UltraGroupBox2)
        Me.Panel1.Controls.Add(Me.lvwSheets)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSharp
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance1
        Me.UltraGroupBox2.Controls.Add(Me.txtColSup)
        Me.UltraGroupBox2.Controls.Add(Me.Label6)
        Me.UltraGroupBox2.Controls.Add(Me.Label5)
        Me.UltraGroupBox2.Controls.Add(Me.Label3)
        Me.UltraGroupBox2.Controls.Add(Me.Label2)
        Me.UltraGroupBox2.Controls.Add(Me.txtRowSup2)
        Me.UltraGroupBox2.Controls.Add(Me.txtColSup2)
        Me.UltraGroupBox2.Controls.Add(Me.txtRowSup)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office
        '
        'txtColSup
        '
        Me.txtColSup.FormatString = "##########"
        resources.ApplyResources(Me.txtColSup, "txtColSup")
        Me.txtColSup.MinValue = 1
        Me.txtColSup.Name = "txtColSup"
        Me.txtColSup.Nullable = True
        Me.txtColSup.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtColSup.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtColSup.Value = Nothing
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtRowSup2
        '
        Me.txtRowSup2.FormatString = "##########"
        resources.ApplyResources(Me.txtRowSup2, "txtRowSup2")
        Me.txtRowSup2.MinValue = 1
        Me.txtRowSup2.Name = "txtRowSup2"
        Me.txtRowSup2.Nullable = True
        Me.txtRowSup2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtRowSup2.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtRowSup2.Value = Nothing
        '
        'txtColSup2
        '
        Me.txtColSup2.FormatString = "##########"
        resources.ApplyResources(Me.txtColSup2, "txtColSup2")
        Me.txtColSup2.MinValue = 1
        Me.txtColSup2.Name = "txtColSup2"
        Me.txtColSup2.Nullable = True
        Me.txtColSup2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtColSup2.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtColSup2.Value = Nothing
        '
        'txtRowSup
        '
        Me.txtRowSup.FormatString = "##########"
        resources.ApplyResources(Me.txtRowSup, "txtRowSup")
        Me.txtRowSup.MinValue = 1
        Me.txtRowSup.Name = "txtRowSup"
        Me.txtRowSup.Nullable = True
        Me.txtRowSup.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtRowSup.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtRowSup.Value = Nothing
        '
        'lvwSheets
        '
        resources.ApplyResources(Me.lvwSheets, "lvwSheets")
        Me.lvwSheets.ItemSettings.DefaultImage = CType(resources.GetObject("lvwSheets.ItemSettings.DefaultImage"), System.Drawing.Image)
        Me.lvwSheets.ItemSettings.HideSelection = False
        Me.lvwSheets.MainColumn.Key = "sheet"
        Me.lvwSheets.MainColumn.Text = resources.GetString("lvwSheets.MainColumn.Text")
        Me.lvwSheets.Name = "lvwSheets"
        UltraListViewSubItemColumn1.Key = "dim"
        resources.ApplyResources(UltraListViewSubItemColumn1, "UltraListViewSubItemColumn1")
        Me.lvwSheets.SubItemColumns.AddRange(New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn() {UltraListViewSubItemColumn1})
        Me.lvwSheets.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwSheets.ViewSettingsDetails.AllowColumnMoving = False
        Me.lvwSheets.ViewSettingsDetails.AllowColumnSorting = False
        Me.lvwSheets.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwSheets.ViewSettingsDetails.FullRowSelect = True
        Me.lvwSheets.ViewSettingsList.MultiColumn = False
        '
        'frmR_Facto
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tabCA)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmR_Facto"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabCA.ResumeLayout(False)
        Me.tbpReport.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbpOption.ResumeLayout(False)
        Me.tbpOption.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.txtNCP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpGraph.ResumeLayout(False)
        Me.tbpGraph.PerformLayout()
        CType(Me.colRowSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colColSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colCol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.txtColSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowSup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColSup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwSheets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tabCA As System.Windows.Forms.TabControl
    Friend WithEvents tbpReport As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents tbpGraph As System.Windows.Forms.TabPage
    Friend WithEvents tbpOption As System.Windows.Forms.TabPage
    Friend WithEvents lblNFactor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents chkPlot As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lvwSheets As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents chkLabelCol As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotCol As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNCP As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents colRowSup As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents colColSup As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents colRow As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents colCol As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents chkLabelRowSup As System.Windows.Forms.CheckBox
    Friend WithEvents chkLabelColSup As System.Windows.Forms.CheckBox
    Friend WithEvents chkLabelRow As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotRowSup As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotColSup As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotRow As System.Windows.Forms.CheckBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtColSup As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRowSup2 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtColSup2 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtRowSup As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtBiplot As System.Windows.Forms.TextBox
    Friend WithEvents chkPrintAll As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaveColSup As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveRowSup As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveCol As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveRow As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveEig As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

End Class
