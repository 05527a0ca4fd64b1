<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGoto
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGoto))
      Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
      Me.OK_Button = New System.Windows.Forms.Button()
      Me.Cancel_Button = New System.Windows.Forms.Button()
      Me.lblColumnNumber = New System.Windows.Forms.Label()
      Me.lblRowNumber = New System.Windows.Forms.Label()
      Me.txtCaseNumber = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
      Me.tabGoto = New System.Windows.Forms.TabControl()
      Me.tbpCase = New System.Windows.Forms.TabPage()
      Me.tbpVariable = New System.Windows.Forms.TabPage()
      Me.cboColumn = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
      Me.TableLayoutPanel1.SuspendLayout()
      CType(Me.txtCaseNumber,System.ComponentModel.ISupportInitialize).BeginInit
      Me.tabGoto.SuspendLayout
      Me.tbpCase.SuspendLayout
      Me.tbpVariable.SuspendLayout
      CType(Me.cboColumn,System.ComponentModel.ISupportInitialize).BeginInit
      Me.SuspendLayout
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
      'lblColumnNumber
      '
      resources.ApplyResources(Me.lblColumnNumber, "lblColumnNumber")
      Me.lblColumnNumber.Name = "lblColumnNumber"
      '
      'lblRowNumber
      '
      resources.ApplyResources(Me.lblRowNumber, "lblRowNumber")
      Me.lblRowNumber.Name = "lblRowNumber"
      '
      'txtCaseNumber
      '
      resources.ApplyResources(Me.txtCaseNumber, "txtCaseNumber")
      Me.txtCaseNumber.Name = "txtCaseNumber"
      Me.txtCaseNumber.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
      '
      'tabGoto
      '
      Me.tabGoto.Controls.Add(Me.tbpCase)
      Me.tabGoto.Controls.Add(Me.tbpVariable)
      resources.ApplyResources(Me.tabGoto, "tabGoto")
      Me.tabGoto.Name = "tabGoto"
      Me.tabGoto.SelectedIndex = 0
      Me.tabGoto.TabStop = false
      '
      'tbpCase
      '
      Me.tbpCase.Controls.Add(Me.lblRowNumber)
      Me.tbpCase.Controls.Add(Me.txtCaseNumber)
      resources.ApplyResources(Me.tbpCase, "tbpCase")
      Me.tbpCase.Name = "tbpCase"
      Me.tbpCase.UseVisualStyleBackColor = true
      '
      'tbpVariable
      '
      Me.tbpVariable.Controls.Add(Me.cboColumn)
      Me.tbpVariable.Controls.Add(Me.lblColumnNumber)
      resources.ApplyResources(Me.tbpVariable, "tbpVariable")
      Me.tbpVariable.Name = "tbpVariable"
      Me.tbpVariable.UseVisualStyleBackColor = true
      '
      'cboColumn
      '
      Me.cboColumn.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
      resources.ApplyResources(Me.cboColumn, "cboColumn")
      Me.cboColumn.Name = "cboColumn"
      Me.cboColumn.ShowOverflowIndicator = true
      '
      'frmGoto
      '
      Me.AcceptButton = Me.OK_Button
      resources.ApplyResources(Me, "$this")
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.CancelButton = Me.Cancel_Button
      Me.Controls.Add(Me.tabGoto)
      Me.Controls.Add(Me.TableLayoutPanel1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.HelpButton = true
      Me.MaximizeBox = false
      Me.MinimizeBox = false
      Me.Name = "frmGoto"
      Me.ShowInTaskbar = false
      Me.TableLayoutPanel1.ResumeLayout(false)
      CType(Me.txtCaseNumber,System.ComponentModel.ISupportInitialize).EndInit
      Me.tabGoto.ResumeLayout(false)
      Me.tbpCase.ResumeLayout(false)
      Me.tbpCase.PerformLayout
      Me.tbpVariable.ResumeLayout(false)
      Me.tbpVariable.PerformLayout
      CType(Me.cboColumn,System.ComponentModel.ISupportInitialize).EndInit
      Me.ResumeLayout(false)

   End Sub
   Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
   Friend WithEvents OK_Button As System.Windows.Forms.Button
   Friend WithEvents Cancel_Button As System.Windows.Forms.Button
   Friend WithEvents lblColumnNumber As System.Windows.Forms.Label
   Friend WithEvents lblRowNumber As System.Windows.Forms.Label
   Friend WithEvents txtCaseNumber As Infragistics.Win.UltraWinEditors.UltraNumericEditor
   Friend WithEvents tabGoto As System.Windows.Forms.TabControl
   Friend WithEvents tbpCase As System.Windows.Forms.TabPage
   Friend WithEvents tbpVariable As System.Windows.Forms.TabPage
   Friend WithEvents cboColumn As Infragistics.Win.UltraWinEditors.UltraComboEditor

End Class
