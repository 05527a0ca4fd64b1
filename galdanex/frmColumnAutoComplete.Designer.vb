<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColumnAutoComplete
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColumnAutoComplete))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtList = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboAutoCompleteSource = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.chkFill = New System.Windows.Forms.CheckBox()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.rdbModeSuggestAppend = New System.Windows.Forms.RadioButton()
        Me.rdbModeAppend = New System.Windows.Forms.RadioButton()
        Me.rdbModeSuggest = New System.Windows.Forms.RadioButton()
        Me.rdbModeNone = New System.Windows.Forms.RadioButton()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.rdbKeysAllArrowsIgnoringMultiline = New System.Windows.Forms.RadioButton()
        Me.rdbKeysAllArrows = New System.Windows.Forms.RadioButton()
        Me.rdbKeysCtrlArrows = New System.Windows.Forms.RadioButton()
        Me.rdbKeysArrows = New System.Windows.Forms.RadioButton()
        Me.rdbKeysNone = New System.Windows.Forms.RadioButton()
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.cboAutoCompleteSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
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
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance1
        Me.UltraGroupBox1.Controls.Add(Me.txtList)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2010
        '
        'txtList
        '
        resources.ApplyResources(Me.txtList, "txtList")
        Me.txtList.Name = "txtList"
        '
        'UltraGroupBox2
        '
        Appearance2.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance2
        Me.UltraGroupBox2.Controls.Add(Me.cboAutoCompleteSource)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2010
        '
        'cboAutoCompleteSource
        '
        resources.ApplyResources(Me.cboAutoCompleteSource, "cboAutoCompleteSource")
        Me.cboAutoCompleteSource.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboAutoCompleteSource.Name = "cboAutoCompleteSource"
        Me.cboAutoCompleteSource.ShowOverflowIndicator = True
        '
        'chkFill
        '
        resources.ApplyResources(Me.chkFill, "chkFill")
        Me.chkFill.Checked = True
        Me.chkFill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFill.Name = "chkFill"
        Me.chkFill.UseVisualStyleBackColor = True
        '
        'UltraGroupBox3
        '
        Appearance3.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox3.ContentAreaAppearance = Appearance3
        Me.UltraGroupBox3.ContentPadding.Left = 8
        Me.UltraGroupBox3.ContentPadding.Top = 3
        Me.UltraGroupBox3.Controls.Add(Me.rdbModeSuggestAppend)
        Me.UltraGroupBox3.Controls.Add(Me.rdbModeAppend)
        Me.UltraGroupBox3.Controls.Add(Me.rdbModeSuggest)
        Me.UltraGroupBox3.Controls.Add(Me.rdbModeNone)
        resources.ApplyResources(Me.UltraGroupBox3, "UltraGroupBox3")
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2010
        '
        'rdbModeSuggestAppend
        '
        resources.ApplyResources(Me.rdbModeSuggestAppend, "rdbModeSuggestAppend")
        Me.rdbModeSuggestAppend.Checked = True
        Me.rdbModeSuggestAppend.Name = "rdbModeSuggestAppend"
        Me.rdbModeSuggestAppend.TabStop = True
        Me.rdbModeSuggestAppend.UseVisualStyleBackColor = True
        '
        'rdbModeAppend
        '
        resources.ApplyResources(Me.rdbModeAppend, "rdbModeAppend")
        Me.rdbModeAppend.Name = "rdbModeAppend"
        Me.rdbModeAppend.UseVisualStyleBackColor = True
        '
        'rdbModeSuggest
        '
        resources.ApplyResources(Me.rdbModeSuggest, "rdbModeSuggest")
        Me.rdbModeSuggest.Name = "rdbModeSuggest"
        Me.rdbModeSuggest.UseVisualStyleBackColor = True
        '
        'rdbModeNone
        '
        resources.ApplyResources(Me.rdbModeNone, "rdbModeNone")
        Me.rdbModeNone.Name = "rdbModeNone"
        Me.rdbModeNone.UseVisualStyleBackColor = True
        '
        'UltraGroupBox4
        '
        Appearance4.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox4.ContentAreaAppearance = Appearance4
        Me.UltraGroupBox4.ContentPadding.Left = 8
        Me.UltraGroupBox4.ContentPadding.Top = 3
        Me.UltraGroupBox4.Controls.Add(Me.rdbKeysAllArrowsIgnoringMultiline)
        Me.UltraGroupBox4.Controls.Add(Me.rdbKeysAllArrows)
        Me.UltraGroupBox4.Controls.Add(Me.rdbKeysCtrlArrows)
        Me.UltraGroupBox4.Controls.Add(Me.rdbKeysArrows)
        Me.UltraGroupBox4.Controls.Add(Me.rdbKeysNone)
        resources.ApplyResources(Me.UltraGroupBox4, "UltraGroupBox4")
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2010
        '
        'rdbKeysAllArrowsIgnoringMultiline
        '
        resources.ApplyResources(Me.rdbKeysAllArrowsIgnoringMultiline, "rdbKeysAllArrowsIgnoringMultiline")
        Me.rdbKeysAllArrowsIgnoringMultiline.Checked = True
        Me.rdbKeysAllArrowsIgnoringMultiline.Name = "rdbKeysAllArrowsIgnoringMultiline"
        Me.rdbKeysAllArrowsIgnoringMultiline.TabStop = True
        Me.rdbKeysAllArrowsIgnoringMultiline.UseVisualStyleBackColor = True
        '
        'rdbKeysAllArrows
        '
        resources.ApplyResources(Me.rdbKeysAllArrows, "rdbKeysAllArrows")
        Me.rdbKeysAllArrows.Name = "rdbKeysAllArrows"
        Me.rdbKeysAllArrows.UseVisualStyleBackColor = True
        '
        'rdbKeysCtrlArrows
        '
        resources.ApplyResources(Me.rdbKeysCtrlArrows, "rdbKeysCtrlArrows")
        Me.rdbKeysCtrlArrows.Name = "rdbKeysCtrlArrows"
        Me.rdbKeysCtrlArrows.UseVisualStyleBackColor = True
        '
        'rdbKeysArrows
        '
        resources.ApplyResources(Me.rdbKeysArrows, "rdbKeysArrows")
        Me.rdbKeysArrows.Name = "rdbKeysArrows"
        Me.rdbKeysArrows.UseVisualStyleBackColor = True
        '
        'rdbKeysNone
        '
        resources.ApplyResources(Me.rdbKeysNone, "rdbKeysNone")
        Me.rdbKeysNone.Name = "rdbKeysNone"
        Me.rdbKeysNone.UseVisualStyleBackColor = True
        '
        'UltraGroupBox5
        '
        Appearance5.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox5.ContentAreaAppearance = Appearance5
        Me.UltraGroupBox5.ContentPadding.Left = 8
        Me.UltraGroupBox5.ContentPadding.Top = 5
        Me.UltraGroupBox5.Controls.Add(Me.chkFill)
        resources.ApplyResources(Me.UltraGroupBox5, "UltraGroupBox5")
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2010
        '
        'frmColumnAutoComplete
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.UltraGroupBox5)
        Me.Controls.Add(Me.UltraGroupBox4)
        Me.Controls.Add(Me.UltraGroupBox3)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColumnAutoComplete"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.cboAutoCompleteSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        Me.ResumeLayout(False)

  End Sub
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents OK_Button As System.Windows.Forms.Button
  Friend WithEvents Cancel_Button As System.Windows.Forms.Button
  Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
  Friend WithEvents txtList As System.Windows.Forms.TextBox
  Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
  Friend WithEvents chkFill As System.Windows.Forms.CheckBox
  Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
  Friend WithEvents rdbModeAppend As System.Windows.Forms.RadioButton
  Friend WithEvents rdbModeSuggest As System.Windows.Forms.RadioButton
  Friend WithEvents rdbModeNone As System.Windows.Forms.RadioButton
  Friend WithEvents rdbModeSuggestAppend As System.Windows.Forms.RadioButton
  Friend WithEvents cboAutoCompleteSource As Infragistics.Win.UltraWinEditors.UltraComboEditor
  Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
  Friend WithEvents rdbKeysAllArrowsIgnoringMultiline As System.Windows.Forms.RadioButton
  Friend WithEvents rdbKeysAllArrows As System.Windows.Forms.RadioButton
  Friend WithEvents rdbKeysCtrlArrows As System.Windows.Forms.RadioButton
  Friend WithEvents rdbKeysArrows As System.Windows.Forms.RadioButton
  Friend WithEvents rdbKeysNone As System.Windows.Forms.RadioButton
  Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox

End Class
