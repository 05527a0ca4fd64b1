<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatrixCreate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMatrixCreate))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.rdbGrid = New System.Windows.Forms.RadioButton()
        Me.rdbFile = New System.Windows.Forms.RadioButton()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblColumnCount = New System.Windows.Forms.Label()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboMatrix = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.txtColumnCount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtFileName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cboMatrix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'rdbGrid
        '
        resources.ApplyResources(Me.rdbGrid, "rdbGrid")
        Me.rdbGrid.Checked = True
        Me.rdbGrid.Name = "rdbGrid"
        Me.rdbGrid.TabStop = True
        Me.rdbGrid.UseVisualStyleBackColor = True
        '
        'rdbFile
        '
        resources.ApplyResources(Me.rdbFile, "rdbFile")
        Me.rdbFile.Name = "rdbFile"
        Me.rdbFile.UseVisualStyleBackColor = True
        '
        'cmdFile
        '
        resources.ApplyResources(Me.cmdFile, "cmdFile")
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblColumnCount
        '
        resources.ApplyResources(Me.lblColumnCount, "lblColumnCount")
        Me.lblColumnCount.Name = "lblColumnCount"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance1
        Me.UltraGroupBox1.Controls.Add(Me.cboMatrix)
        Me.UltraGroupBox1.Controls.Add(Me.txtColumnCount)
        Me.UltraGroupBox1.Controls.Add(Me.txtFileName)
        Me.UltraGroupBox1.Controls.Add(Me.lblColumnCount)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.cmdFile)
        Me.UltraGroupBox1.Controls.Add(Me.rdbFile)
        Me.UltraGroupBox1.Controls.Add(Me.rdbGrid)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboMatrix
        '
        resources.ApplyResources(Me.cboMatrix, "cboMatrix")
        Me.cboMatrix.Name = "cboMatrix"
        Me.cboMatrix.ShowOverflowIndicator = True
        '
        'txtColumnCount
        '
        resources.ApplyResources(Me.txtColumnCount, "txtColumnCount")
        Me.txtColumnCount.MinValue = 1
        Me.txtColumnCount.Name = "txtColumnCount"
        Me.txtColumnCount.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtColumnCount.Value = 3
        '
        'txtFileName
        '
        resources.ApplyResources(Me.txtFileName, "txtFileName")
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ShowOverflowIndicator = True
        '
        'frmMatrixCreate
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMatrixCreate"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.cboMatrix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumnCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents rdbGrid As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFile As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblColumnCount As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtFileName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtColumnCount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents cboMatrix As Infragistics.Win.UltraWinEditors.UltraComboEditor
End Class
