<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultivariateHCA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultivariateHCA))
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tabOptions = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblNumericFormat = New System.Windows.Forms.Label()
        Me.txtNumericFormat = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.tbpStatistic = New System.Windows.Forms.TabPage()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblRoot = New System.Windows.Forms.Label()
        Me.txtRoot = New C1.Win.C1Input.C1NumericEdit()
        Me.txtPower = New C1.Win.C1Input.C1NumericEdit()
        Me.lblPower = New System.Windows.Forms.Label()
        Me.chkStandardize = New System.Windows.Forms.CheckBox()
        Me.cboLinkage = New System.Windows.Forms.ComboBox()
        Me.cboDistance = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtSimilarityLevel = New C1.Win.C1Input.C1NumericEdit()
        Me.txtNbCluster = New C1.Win.C1Input.C1NumericEdit()
        Me.rdbSimilarityLevel = New System.Windows.Forms.RadioButton()
        Me.rdbNbCluster = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkSaveClusterMembership = New System.Windows.Forms.CheckBox()
        Me.chkSaveLinkageMatrix = New System.Windows.Forms.CheckBox()
        Me.chkSaveCopheneticDistances = New System.Windows.Forms.CheckBox()
        Me.chkSaveSimilarity = New System.Windows.Forms.CheckBox()
        Me.chkSaveDistances = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPrintLinkageTree = New System.Windows.Forms.CheckBox()
        Me.chkPrintDendrogram = New System.Windows.Forms.CheckBox()
        Me.chkPrintHistogram = New System.Windows.Forms.CheckBox()
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtDendoLength = New C1.Win.C1Input.C1NumericEdit()
        Me.lblDendoLength = New System.Windows.Forms.Label()
        Me.txtTreeLength = New C1.Win.C1Input.C1NumericEdit()
        Me.lblTreeLength = New System.Windows.Forms.Label()
        Me.lblIdenLength = New System.Windows.Forms.Label()
        Me.txtIdenLength = New C1.Win.C1Input.C1NumericEdit()
        Me.lvwVariables = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.tbpStatistic.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.txtRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.txtSimilarityLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNbCluster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.txtDendoLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTreeLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIdenLength, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tabOptions.Controls.Add(Me.TabPage3)
        Me.tabOptions.Controls.Add(Me.tbpStatistic)
        Me.tabOptions.Controls.Add(Me.TabPage5)
        Me.tabOptions.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.tabOptions, "tabOptions")
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.UltraGroupBox7)
        Me.TabPage3.Controls.Add(Me.UltraGroupBox3)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'UltraGroupBox7
        '
        Appearance11.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.UltraGroupBox7.ContentAreaAppearance = Appearance11
        Me.UltraGroupBox7.Controls.Add(Me.lblNumericFormat)
        Me.UltraGroupBox7.Controls.Add(Me.txtNumericFormat)
        resources.ApplyResources(Me.UltraGroupBox7, "UltraGroupBox7")
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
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
        'UltraGroupBox3
        '
        Appearance12.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.UltraGroupBox3.ContentAreaAppearance = Appearance12
        Me.UltraGroupBox3.Controls.Add(Me.Label4)
        Me.UltraGroupBox3.Controls.Add(Me.cboReport)
        resources.ApplyResources(Me.UltraGroupBox3, "UltraGroupBox3")
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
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
        'tbpStatistic
        '
        Me.tbpStatistic.Controls.Add(Me.UltraGroupBox4)
        Me.tbpStatistic.Controls.Add(Me.UltraGroupBox1)
        resources.ApplyResources(Me.tbpStatistic, "tbpStatistic")
        Me.tbpStatistic.Name = "tbpStatistic"
        Me.tbpStatistic.UseVisualStyleBackColor = True
        '
        'UltraGroupBox4
        '
        Appearance13.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.UltraGroupBox4.ContentAreaAppearance = Appearance13
        Me.UltraGroupBox4.Controls.Add(Me.lblRoot)
        Me.UltraGroupBox4.Controls.Add(Me.txtRoot)
        Me.UltraGroupBox4.Controls.Add(Me.txtPower)
        Me.UltraGroupBox4.Controls.Add(Me.lblPower)
        Me.UltraGroupBox4.Controls.Add(Me.chkStandardize)
        Me.UltraGroupBox4.Controls.Add(Me.cboLinkage)
        Me.UltraGroupBox4.Controls.Add(Me.cboDistance)
        Me.UltraGroupBox4.Controls.Add(Me.Label3)
        Me.UltraGroupBox4.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.UltraGroupBox4, "UltraGroupBox4")
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        '
        'lblRoot
        '
        resources.ApplyResources(Me.lblRoot, "lblRoot")
        Me.lblRoot.Name = "lblRoot"
        '
        'txtRoot
        '
        Me.txtRoot.AutoOpen = False
        resources.ApplyResources(Me.txtRoot, "txtRoot")
        Me.txtRoot.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtRoot.ErrorInfo.ErrorMessageCaption = resources.GetString("txtRoot.ErrorInfo.ErrorMessageCaption")
        Me.txtRoot.ErrorInfo.ValueOnError = resources.GetObject("txtRoot.ErrorInfo.ValueOnError")
        Me.txtRoot.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtRoot.Name = "txtRoot"
        '
        'txtPower
        '
        Me.txtPower.AutoOpen = False
        resources.ApplyResources(Me.txtPower, "txtPower")
        Me.txtPower.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtPower.ErrorInfo.ErrorMessageCaption = resources.GetString("txtPower.ErrorInfo.ErrorMessageCaption")
        Me.txtPower.ErrorInfo.ValueOnError = resources.GetObject("txtPower.ErrorInfo.ValueOnError")
        Me.txtPower.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtPower.Name = "txtPower"
        '
        'lblPower
        '
        resources.ApplyResources(Me.lblPower, "lblPower")
        Me.lblPower.Name = "lblPower"
        '
        'chkStandardize
        '
        resources.ApplyResources(Me.chkStandardize, "chkStandardize")
        Me.chkStandardize.Name = "chkStandardize"
        Me.chkStandardize.UseVisualStyleBackColor = True
        '
        'cboLinkage
        '
        Me.cboLinkage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLinkage.FormattingEnabled = True
        resources.ApplyResources(Me.cboLinkage, "cboLinkage")
        Me.cboLinkage.Name = "cboLinkage"
        '
        'cboDistance
        '
        Me.cboDistance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistance.FormattingEnabled = True
        resources.ApplyResources(Me.cboDistance, "cboDistance")
        Me.cboDistance.Name = "cboDistance"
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
        'UltraGroupBox1
        '
        Appearance14.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance14
        Me.UltraGroupBox1.Controls.Add(Me.txtSimilarityLevel)
        Me.UltraGroupBox1.Controls.Add(Me.txtNbCluster)
        Me.UltraGroupBox1.Controls.Add(Me.rdbSimilarityLevel)
        Me.UltraGroupBox1.Controls.Add(Me.rdbNbCluster)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        '
        'txtSimilarityLevel
        '
        Me.txtSimilarityLevel.AutoOpen = False
        Me.txtSimilarityLevel.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtSimilarityLevel.ErrorInfo.ErrorMessageCaption = resources.GetString("txtSimilarityLevel.ErrorInfo.ErrorMessageCaption")
        Me.txtSimilarityLevel.ErrorInfo.ValueOnError = resources.GetObject("txtSimilarityLevel.ErrorInfo.ValueOnError")
        Me.txtSimilarityLevel.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtSimilarityLevel, "txtSimilarityLevel")
        Me.txtSimilarityLevel.Name = "txtSimilarityLevel"
        '
        'txtNbCluster
        '
        Me.txtNbCluster.AutoOpen = False
        Me.txtNbCluster.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtNbCluster.ErrorInfo.ErrorMessageCaption = resources.GetString("txtNbCluster.ErrorInfo.ErrorMessageCaption")
        Me.txtNbCluster.ErrorInfo.ValueOnError = resources.GetObject("txtNbCluster.ErrorInfo.ValueOnError")
        Me.txtNbCluster.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtNbCluster, "txtNbCluster")
        Me.txtNbCluster.Name = "txtNbCluster"
        '
        'rdbSimilarityLevel
        '
        resources.ApplyResources(Me.rdbSimilarityLevel, "rdbSimilarityLevel")
        Me.rdbSimilarityLevel.Name = "rdbSimilarityLevel"
        Me.rdbSimilarityLevel.UseVisualStyleBackColor = True
        '
        'rdbNbCluster
        '
        resources.ApplyResources(Me.rdbNbCluster, "rdbNbCluster")
        Me.rdbNbCluster.Checked = True
        Me.rdbNbCluster.Name = "rdbNbCluster"
        Me.rdbNbCluster.TabStop = True
        Me.rdbNbCluster.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkSaveClusterMembership)
        Me.GroupBox2.Controls.Add(Me.chkSaveLinkageMatrix)
        Me.GroupBox2.Controls.Add(Me.chkSaveCopheneticDistances)
        Me.GroupBox2.Controls.Add(Me.chkSaveSimilarity)
        Me.GroupBox2.Controls.Add(Me.chkSaveDistances)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkSaveClusterMembership
        '
        resources.ApplyResources(Me.chkSaveClusterMembership, "chkSaveClusterMembership")
        Me.chkSaveClusterMembership.Name = "chkSaveClusterMembership"
        Me.chkSaveClusterMembership.UseVisualStyleBackColor = True
        '
        'chkSaveLinkageMatrix
        '
        resources.ApplyResources(Me.chkSaveLinkageMatrix, "chkSaveLinkageMatrix")
        Me.chkSaveLinkageMatrix.Name = "chkSaveLinkageMatrix"
        Me.chkSaveLinkageMatrix.UseVisualStyleBackColor = True
        '
        'chkSaveCopheneticDistances
        '
        resources.ApplyResources(Me.chkSaveCopheneticDistances, "chkSaveCopheneticDistances")
        Me.chkSaveCopheneticDistances.Name = "chkSaveCopheneticDistances"
        Me.chkSaveCopheneticDistances.UseVisualStyleBackColor = True
        '
        'chkSaveSimilarity
        '
        resources.ApplyResources(Me.chkSaveSimilarity, "chkSaveSimilarity")
        Me.chkSaveSimilarity.Name = "chkSaveSimilarity"
        Me.chkSaveSimilarity.UseVisualStyleBackColor = True
        '
        'chkSaveDistances
        '
        resources.ApplyResources(Me.chkSaveDistances, "chkSaveDistances")
        Me.chkSaveDistances.Name = "chkSaveDistances"
        Me.chkSaveDistances.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.UltraGroupBox6)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPrintLinkageTree)
        Me.GroupBox1.Controls.Add(Me.chkPrintDendrogram)
        Me.GroupBox1.Controls.Add(Me.chkPrintHistogram)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkPrintLinkageTree
        '
        Me.chkPrintLinkageTree.Checked = True
        Me.chkPrintLinkageTree.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkPrintLinkageTree, "chkPrintLinkageTree")
        Me.chkPrintLinkageTree.Name = "chkPrintLinkageTree"
        Me.chkPrintLinkageTree.UseVisualStyleBackColor = True
        '
        'chkPrintDendrogram
        '
        resources.ApplyResources(Me.chkPrintDendrogram, "chkPrintDendrogram")
        Me.chkPrintDendrogram.Name = "chkPrintDendrogram"
        Me.chkPrintDendrogram.UseVisualStyleBackColor = True
        '
        'chkPrintHistogram
        '
        resources.ApplyResources(Me.chkPrintHistogram, "chkPrintHistogram")
        Me.chkPrintHistogram.Name = "chkPrintHistogram"
        Me.chkPrintHistogram.UseVisualStyleBackColor = True
        '
        'UltraGroupBox6
        '
        Appearance15.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.UltraGroupBox6.ContentAreaAppearance = Appearance15
        Me.UltraGroupBox6.Controls.Add(Me.txtDendoLength)
        Me.UltraGroupBox6.Controls.Add(Me.lblDendoLength)
        Me.UltraGroupBox6.Controls.Add(Me.txtTreeLength)
        Me.UltraGroupBox6.Controls.Add(Me.lblTreeLength)
        Me.UltraGroupBox6.Controls.Add(Me.lblIdenLength)
        Me.UltraGroupBox6.Controls.Add(Me.txtIdenLength)
        resources.ApplyResources(Me.UltraGroupBox6, "UltraGroupBox6")
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        '
        'txtDendoLength
        '
        Me.txtDendoLength.AutoOpen = False
        Me.txtDendoLength.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtDendoLength.ErrorInfo.ErrorMessageCaption = resources.GetString("txtDendoLength.ErrorInfo.ErrorMessageCaption")
        Me.txtDendoLength.ErrorInfo.ValueOnError = resources.GetObject("txtDendoLength.ErrorInfo.ValueOnError")
        Me.txtDendoLength.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtDendoLength, "txtDendoLength")
        Me.txtDendoLength.Name = "txtDendoLength"
        '
        'lblDendoLength
        '
        resources.ApplyResources(Me.lblDendoLength, "lblDendoLength")
        Me.lblDendoLength.Name = "lblDendoLength"
        '
        'txtTreeLength
        '
        Me.txtTreeLength.AutoOpen = False
        Me.txtTreeLength.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtTreeLength.ErrorInfo.ErrorMessageCaption = resources.GetString("txtTreeLength.ErrorInfo.ErrorMessageCaption")
        Me.txtTreeLength.ErrorInfo.ValueOnError = resources.GetObject("txtTreeLength.ErrorInfo.ValueOnError")
        Me.txtTreeLength.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtTreeLength, "txtTreeLength")
        Me.txtTreeLength.Name = "txtTreeLength"
        '
        'lblTreeLength
        '
        resources.ApplyResources(Me.lblTreeLength, "lblTreeLength")
        Me.lblTreeLength.Name = "lblTreeLength"
        '
        'lblIdenLength
        '
        resources.ApplyResources(Me.lblIdenLength, "lblIdenLength")
        Me.lblIdenLength.Name = "lblIdenLength"
        '
        'txtIdenLength
        '
        Me.txtIdenLength.AutoOpen = False
        Me.txtIdenLength.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtIdenLength.ErrorInfo.ErrorMessageCaption = resources.GetString("txtIdenLength.ErrorInfo.ErrorMessageCaption")
        Me.txtIdenLength.ErrorInfo.ValueOnError = resources.GetObject("txtIdenLength.ErrorInfo.ValueOnError")
        Me.txtIdenLength.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtIdenLength, "txtIdenLength")
        Me.txtIdenLength.Name = "txtIdenLength"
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
        'frmMultivariateHCA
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
        Me.Name = "frmMultivariateHCA"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        Me.tbpStatistic.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.txtRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.txtSimilarityLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNbCluster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
        CType(Me.txtDendoLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTreeLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIdenLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents tabOptions As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents cboReport As ComboBox
    Friend WithEvents tbpStatistic As TabPage
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cboDistance As ComboBox
    Friend WithEvents cboLinkage As ComboBox
    Friend WithEvents chkStandardize As CheckBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents rdbSimilarityLevel As RadioButton
    Friend WithEvents rdbNbCluster As RadioButton
    Friend WithEvents chkPrintLinkageTree As CheckBox
    Friend WithEvents chkPrintDendrogram As CheckBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents chkPrintHistogram As CheckBox
    Friend WithEvents chkSaveDistances As CheckBox
    Friend WithEvents txtNbCluster As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtSimilarityLevel As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblPower As Label
    Friend WithEvents lblRoot As Label
    Friend WithEvents txtPower As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtRoot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents UltraGroupBox6 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtIdenLength As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblIdenLength As Label
    Friend WithEvents txtTreeLength As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblTreeLength As Label
    Friend WithEvents txtDendoLength As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblDendoLength As Label
    Friend WithEvents lblNumericFormat As Label
    Friend WithEvents txtNumericFormat As TextBox
    Friend WithEvents UltraGroupBox7 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lvwVariables As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents Label4 As Label
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents chkSaveSimilarity As CheckBox
    Friend WithEvents chkSaveClusterMembership As CheckBox
    Friend WithEvents chkSaveLinkageMatrix As CheckBox
    Friend WithEvents chkSaveCopheneticDistances As CheckBox
End Class
