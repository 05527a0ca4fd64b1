<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRandom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRandom))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblParam1 = New System.Windows.Forms.Label()
        Me.lblParam0 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboDistribution = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.txtSeed = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSampleSize = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboColumnOut = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtParam2 = New C1.Win.C1Input.C1NumericEdit()
        Me.txtParam1 = New C1.Win.C1Input.C1NumericEdit()
        Me.txtParam0 = New C1.Win.C1Input.C1NumericEdit()
        Me.lblParam2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.cboDistribution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSampleSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cboColumnOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.txtParam2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParam1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParam0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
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
        'lblParam1
        '
        resources.ApplyResources(Me.lblParam1, "lblParam1")
        Me.lblParam1.Name = "lblParam1"
        '
        'lblParam0
        '
        resources.ApplyResources(Me.lblParam0, "lblParam0")
        Me.lblParam0.Name = "lblParam0"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UltraGroupBox4)
        Me.Panel1.Controls.Add(Me.UltraGroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox4.ContentAreaAppearance = Appearance1
        Me.UltraGroupBox4.Controls.Add(Me.cboDistribution)
        Me.UltraGroupBox4.Controls.Add(Me.txtSeed)
        Me.UltraGroupBox4.Controls.Add(Me.Label2)
        Me.UltraGroupBox4.Controls.Add(Me.Label3)
        Me.UltraGroupBox4.Controls.Add(Me.Label1)
        Me.UltraGroupBox4.Controls.Add(Me.txtSampleSize)
        resources.ApplyResources(Me.UltraGroupBox4, "UltraGroupBox4")
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboDistribution
        '
        Me.cboDistribution.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboDistribution, "cboDistribution")
        Me.cboDistribution.Name = "cboDistribution"
        '
        'txtSeed
        '
        Me.txtSeed.AutoOpen = False
        Me.txtSeed.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtSeed.ErrorInfo.ErrorMessageCaption = resources.GetString("txtSeed.ErrorInfo.ErrorMessageCaption")
        Me.txtSeed.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        resources.ApplyResources(Me.txtSeed, "txtSeed")
        Me.txtSeed.Name = "txtSeed"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSampleSize
        '
        resources.ApplyResources(Me.txtSampleSize, "txtSampleSize")
        Me.txtSampleSize.MinValue = 1
        Me.txtSampleSize.Name = "txtSampleSize"
        Me.txtSampleSize.Nullable = True
        Me.txtSampleSize.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtSampleSize.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtSampleSize.Value = Nothing
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance2.BackColor = System.Drawing.SystemColors.Control
        Appearance2.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance2
        Me.UltraGroupBox1.Controls.Add(Me.cboColumnOut)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'cboColumnOut
        '
        resources.ApplyResources(Me.cboColumnOut, "cboColumnOut")
        Me.cboColumnOut.Name = "cboColumnOut"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance3.BackColor = System.Drawing.SystemColors.Control
        Appearance3.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance3
        Me.UltraGroupBox2.Controls.Add(Me.txtParam2)
        Me.UltraGroupBox2.Controls.Add(Me.txtParam1)
        Me.UltraGroupBox2.Controls.Add(Me.txtParam0)
        Me.UltraGroupBox2.Controls.Add(Me.lblParam2)
        Me.UltraGroupBox2.Controls.Add(Me.lblParam1)
        Me.UltraGroupBox2.Controls.Add(Me.lblParam0)
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'txtParam2
        '
        Me.txtParam2.AutoOpen = False
        resources.ApplyResources(Me.txtParam2, "txtParam2")
        Me.txtParam2.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtParam2.ErrorInfo.ErrorMessageCaption = resources.GetString("txtParam2.ErrorInfo.ErrorMessageCaption")
        Me.txtParam2.ErrorInfo.ValueOnError = resources.GetObject("txtParam2.ErrorInfo.ValueOnError")
        Me.txtParam2.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtParam2.Name = "txtParam2"
        '
        'txtParam1
        '
        Me.txtParam1.AutoOpen = False
        resources.ApplyResources(Me.txtParam1, "txtParam1")
        Me.txtParam1.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtParam1.ErrorInfo.ErrorMessageCaption = resources.GetString("txtParam1.ErrorInfo.ErrorMessageCaption")
        Me.txtParam1.ErrorInfo.ValueOnError = resources.GetObject("txtParam1.ErrorInfo.ValueOnError")
        Me.txtParam1.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtParam1.Name = "txtParam1"
        '
        'txtParam0
        '
        Me.txtParam0.AutoOpen = False
        resources.ApplyResources(Me.txtParam0, "txtParam0")
        Me.txtParam0.ErrorInfo.ErrorAction = C1.Win.C1Input.ErrorActionEnum.ResetValue
        Me.txtParam0.ErrorInfo.ErrorMessageCaption = resources.GetString("txtParam0.ErrorInfo.ErrorMessageCaption")
        Me.txtParam0.ErrorInfo.ValueOnError = resources.GetObject("txtParam0.ErrorInfo.ValueOnError")
        Me.txtParam0.ImagePadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.txtParam0.Name = "txtParam0"
        '
        'lblParam2
        '
        resources.ApplyResources(Me.lblParam2, "lblParam2")
        Me.lblParam2.Name = "lblParam2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UltraGroupBox2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'frmRandom
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRandom"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.cboDistribution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSampleSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.cboColumnOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.txtParam2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParam1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParam0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblParam1 As System.Windows.Forms.Label
    Friend WithEvents lblParam0 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboColumnOut As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSampleSize As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblParam2 As System.Windows.Forms.Label
    Friend WithEvents txtParam2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtParam1 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtParam0 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents txtSeed As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents cboDistribution As Infragistics.Win.UltraWinEditors.UltraComboEditor
End Class
