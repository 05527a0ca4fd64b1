Imports C1.Win.C1Input

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGotoReport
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGotoReport))
      Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
      Me.OK_Button = New System.Windows.Forms.Button()
      Me.Cancel_Button = New System.Windows.Forms.Button()
      Me.lblLineNumber = New System.Windows.Forms.Label()
      Me.txtLineNumber = New C1.Win.C1Input.C1NumericEdit()
      Me.TableLayoutPanel1.SuspendLayout()
      CType(Me.txtLineNumber,System.ComponentModel.ISupportInitialize).BeginInit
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
      'lblLineNumber
      '
      resources.ApplyResources(Me.lblLineNumber, "lblLineNumber")
      Me.lblLineNumber.Name = "lblLineNumber"
      '
      'txtLineNumber
      '
      Me.txtLineNumber.AutoOpen = false
      resources.ApplyResources(Me.txtLineNumber, "txtLineNumber")
      Me.txtLineNumber.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(242,Byte),Integer))
      Me.txtLineNumber.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
      Me.txtLineNumber.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
      Me.txtLineNumber.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
      Me.txtLineNumber.Name = "txtLineNumber"
      Me.txtLineNumber.PostValidation.Intervals.AddRange(New C1.Win.C1Input.ValueInterval() {CType(resources.GetObject("txtLineNumber.PostValidation.Intervals"),C1.Win.C1Input.ValueInterval)})
      Me.txtLineNumber.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
      Me.txtLineNumber.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
      '
      'frmGotoReport
      '
      Me.AcceptButton = Me.OK_Button
      resources.ApplyResources(Me, "$this")
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.CancelButton = Me.Cancel_Button
      Me.Controls.Add(Me.txtLineNumber)
      Me.Controls.Add(Me.lblLineNumber)
      Me.Controls.Add(Me.TableLayoutPanel1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.MaximizeBox = false
      Me.MinimizeBox = false
      Me.Name = "frmGotoReport"
      Me.ShowInTaskbar = false
      Me.TableLayoutPanel1.ResumeLayout(false)
      CType(Me.txtLineNumber,System.ComponentModel.ISupportInitialize).EndInit
      Me.ResumeLayout(false)
      Me.PerformLayout

   End Sub
   Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
   Friend WithEvents OK_Button As System.Windows.Forms.Button
   Friend WithEvents Cancel_Button As System.Windows.Forms.Button
   Friend WithEvents lblLineNumber As System.Windows.Forms.Label
   Friend WithEvents txtLineNumber As C1.Win.C1Input.C1NumericEdit
End Class
