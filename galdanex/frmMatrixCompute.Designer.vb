<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatrixCompute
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMatrixCompute))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.rdbDiagonal = New System.Windows.Forms.RadioButton()
        Me.rdbInfinityNorm = New System.Windows.Forms.RadioButton()
        Me.rdbOneNorm = New System.Windows.Forms.RadioButton()
        Me.rdbDeterminant = New System.Windows.Forms.RadioButton()
        Me.rdbInverse = New System.Windows.Forms.RadioButton()
        Me.rdbTranspose = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMatrix = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboMatrixA = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.cboMatrix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMatrixA, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance1
        Me.UltraGroupBox1.Controls.Add(Me.UltraGroupBox2)
        Me.UltraGroupBox1.Controls.Add(Me.Label1)
        Me.UltraGroupBox1.Controls.Add(Me.cboMatrix)
        Me.UltraGroupBox1.Controls.Add(Me.cboMatrixA)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Me.UltraGroupBox2.ContentPadding.Left = 10
        Me.UltraGroupBox2.ContentPadding.Top = 5
        Me.UltraGroupBox2.Controls.Add(Me.rdbDiagonal)
        Me.UltraGroupBox2.Controls.Add(Me.rdbInfinityNorm)
        Me.UltraGroupBox2.Controls.Add(Me.rdbOneNorm)
        Me.UltraGroupBox2.Controls.Add(Me.rdbDeterminant)
        Me.UltraGroupBox2.Controls.Add(Me.rdbInverse)
        Me.UltraGroupBox2.Controls.Add(Me.rdbTranspose)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        '
        'rdbDiagonal
        '
        resources.ApplyResources(Me.rdbDiagonal, "rdbDiagonal")
        Me.rdbDiagonal.Name = "rdbDiagonal"
        Me.rdbDiagonal.TabStop = True
        Me.rdbDiagonal.UseVisualStyleBackColor = True
        '
        'rdbInfinityNorm
        '
        resources.ApplyResources(Me.rdbInfinityNorm, "rdbInfinityNorm")
        Me.rdbInfinityNorm.Name = "rdbInfinityNorm"
        Me.rdbInfinityNorm.TabStop = True
        Me.rdbInfinityNorm.UseVisualStyleBackColor = True
        '
        'rdbOneNorm
        '
        resources.ApplyResources(Me.rdbOneNorm, "rdbOneNorm")
        Me.rdbOneNorm.Name = "rdbOneNorm"
        Me.rdbOneNorm.TabStop = True
        Me.rdbOneNorm.UseVisualStyleBackColor = True
        '
        'rdbDeterminant
        '
        resources.ApplyResources(Me.rdbDeterminant, "rdbDeterminant")
        Me.rdbDeterminant.Name = "rdbDeterminant"
        Me.rdbDeterminant.TabStop = True
        Me.rdbDeterminant.UseVisualStyleBackColor = True
        '
        'rdbInverse
        '
        resources.ApplyResources(Me.rdbInverse, "rdbInverse")
        Me.rdbInverse.Name = "rdbInverse"
        Me.rdbInverse.TabStop = True
        Me.rdbInverse.UseVisualStyleBackColor = True
        '
        'rdbTranspose
        '
        Me.rdbTranspose.Checked = True
        resources.ApplyResources(Me.rdbTranspose, "rdbTranspose")
        Me.rdbTranspose.Name = "rdbTranspose"
        Me.rdbTranspose.TabStop = True
        Me.rdbTranspose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cboMatrix
        '
        resources.ApplyResources(Me.cboMatrix, "cboMatrix")
        Me.cboMatrix.Name = "cboMatrix"
        '
        'cboMatrixA
        '
        Me.cboMatrixA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboMatrixA, "cboMatrixA")
        Me.cboMatrixA.Name = "cboMatrixA"
        '
        'frmMatrixCompute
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
        Me.Name = "frmMatrixCompute"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.cboMatrix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMatrixA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboMatrix As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboMatrixA As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents rdbTranspose As System.Windows.Forms.RadioButton
    Friend WithEvents rdbInverse As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDeterminant As System.Windows.Forms.RadioButton
    Friend WithEvents rdbOneNorm As System.Windows.Forms.RadioButton
    Friend WithEvents rdbInfinityNorm As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDiagonal As System.Windows.Forms.RadioButton

End Class
