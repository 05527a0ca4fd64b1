<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatrixArithmetic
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMatrixArithmetic))
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.rdbMatrixNegate = New System.Windows.Forms.RadioButton()
        Me.rdbMatrixDecrement = New System.Windows.Forms.RadioButton()
        Me.rdbMatrixIncrement = New System.Windows.Forms.RadioButton()
        Me.rdbMatrixDivide = New System.Windows.Forms.RadioButton()
        Me.rdbMatrixMultiply = New System.Windows.Forms.RadioButton()
        Me.rdbMatrixSubtract = New System.Windows.Forms.RadioButton()
        Me.rdbMatrixAdd = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblUnaryOp = New System.Windows.Forms.Label()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.cboMatrix = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboMatrixB = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboMatrixA = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.cboMatrix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMatrixB, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2007Ribbon
        Appearance14.BackColor = System.Drawing.SystemColors.Control
        Appearance14.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance14
        Me.UltraGroupBox1.Controls.Add(Me.UltraGroupBox2)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.lblUnaryOp)
        Me.UltraGroupBox1.Controls.Add(Me.lblOperator)
        Me.UltraGroupBox1.Controls.Add(Me.cboMatrix)
        Me.UltraGroupBox1.Controls.Add(Me.cboMatrixB)
        Me.UltraGroupBox1.Controls.Add(Me.cboMatrixA)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2007Ribbon
        Me.UltraGroupBox2.ContentPadding.Left = 10
        Me.UltraGroupBox2.ContentPadding.Top = 5
        Me.UltraGroupBox2.Controls.Add(Me.rdbMatrixNegate)
        Me.UltraGroupBox2.Controls.Add(Me.rdbMatrixDecrement)
        Me.UltraGroupBox2.Controls.Add(Me.rdbMatrixIncrement)
        Me.UltraGroupBox2.Controls.Add(Me.rdbMatrixDivide)
        Me.UltraGroupBox2.Controls.Add(Me.rdbMatrixMultiply)
        Me.UltraGroupBox2.Controls.Add(Me.rdbMatrixSubtract)
        Me.UltraGroupBox2.Controls.Add(Me.rdbMatrixAdd)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        '
        'rdbMatrixNegate
        '
        resources.ApplyResources(Me.rdbMatrixNegate, "rdbMatrixNegate")
        Me.rdbMatrixNegate.Name = "rdbMatrixNegate"
        Me.rdbMatrixNegate.TabStop = True
        Me.rdbMatrixNegate.UseVisualStyleBackColor = True
        '
        'rdbMatrixDecrement
        '
        resources.ApplyResources(Me.rdbMatrixDecrement, "rdbMatrixDecrement")
        Me.rdbMatrixDecrement.Name = "rdbMatrixDecrement"
        Me.rdbMatrixDecrement.TabStop = True
        Me.rdbMatrixDecrement.UseVisualStyleBackColor = True
        '
        'rdbMatrixIncrement
        '
        resources.ApplyResources(Me.rdbMatrixIncrement, "rdbMatrixIncrement")
        Me.rdbMatrixIncrement.Name = "rdbMatrixIncrement"
        Me.rdbMatrixIncrement.TabStop = True
        Me.rdbMatrixIncrement.UseVisualStyleBackColor = True
        '
        'rdbMatrixDivide
        '
        resources.ApplyResources(Me.rdbMatrixDivide, "rdbMatrixDivide")
        Me.rdbMatrixDivide.Name = "rdbMatrixDivide"
        Me.rdbMatrixDivide.TabStop = True
        Me.rdbMatrixDivide.UseVisualStyleBackColor = True
        '
        'rdbMatrixMultiply
        '
        resources.ApplyResources(Me.rdbMatrixMultiply, "rdbMatrixMultiply")
        Me.rdbMatrixMultiply.Name = "rdbMatrixMultiply"
        Me.rdbMatrixMultiply.TabStop = True
        Me.rdbMatrixMultiply.UseVisualStyleBackColor = True
        '
        'rdbMatrixSubtract
        '
        resources.ApplyResources(Me.rdbMatrixSubtract, "rdbMatrixSubtract")
        Me.rdbMatrixSubtract.Name = "rdbMatrixSubtract"
        Me.rdbMatrixSubtract.TabStop = True
        Me.rdbMatrixSubtract.UseVisualStyleBackColor = True
        '
        'rdbMatrixAdd
        '
        Me.rdbMatrixAdd.Checked = True
        resources.ApplyResources(Me.rdbMatrixAdd, "rdbMatrixAdd")
        Me.rdbMatrixAdd.Name = "rdbMatrixAdd"
        Me.rdbMatrixAdd.TabStop = True
        Me.rdbMatrixAdd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblUnaryOp
        '
        resources.ApplyResources(Me.lblUnaryOp, "lblUnaryOp")
        Me.lblUnaryOp.Name = "lblUnaryOp"
        '
        'lblOperator
        '
        resources.ApplyResources(Me.lblOperator, "lblOperator")
        Me.lblOperator.Name = "lblOperator"
        '
        'cboMatrix
        '
        resources.ApplyResources(Me.cboMatrix, "cboMatrix")
        Me.cboMatrix.Name = "cboMatrix"
        '
        'cboMatrixB
        '
        Me.cboMatrixB.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboMatrixB, "cboMatrixB")
        Me.cboMatrixB.Name = "cboMatrixB"
        '
        'cboMatrixA
        '
        Me.cboMatrixA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboMatrixA, "cboMatrixA")
        Me.cboMatrixA.Name = "cboMatrixA"
        '
        'frmMatrixArithmetic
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
        Me.Name = "frmMatrixArithmetic"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.cboMatrix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMatrixB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMatrixA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblUnaryOp As System.Windows.Forms.Label
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents cboMatrix As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboMatrixB As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboMatrixA As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents rdbMatrixAdd As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMatrixSubtract As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMatrixMultiply As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMatrixDivide As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMatrixIncrement As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMatrixDecrement As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMatrixNegate As System.Windows.Forms.RadioButton

End Class
