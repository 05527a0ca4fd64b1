<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBookFormat
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBookFormat))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tblGeneral = New System.Windows.Forms.TabPage()
        Me.tblEdit = New System.Windows.Forms.TabPage()
        Me.tblScrollBars = New System.Windows.Forms.TabPage()
        Me.tblSplitBox = New System.Windows.Forms.TabPage()
        Me.tblView = New System.Windows.Forms.TabPage()
        Me.tblTitle = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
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
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tblGeneral)
        Me.TabControl1.Controls.Add(Me.tblEdit)
        Me.TabControl1.Controls.Add(Me.tblScrollBars)
        Me.TabControl1.Controls.Add(Me.tblSplitBox)
        Me.TabControl1.Controls.Add(Me.tblView)
        Me.TabControl1.Controls.Add(Me.tblTitle)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tblGeneral
        '
        resources.ApplyResources(Me.tblGeneral, "tblGeneral")
        Me.tblGeneral.Name = "tblGeneral"
        Me.tblGeneral.UseVisualStyleBackColor = True
        '
        'tblEdit
        '
        resources.ApplyResources(Me.tblEdit, "tblEdit")
        Me.tblEdit.Name = "tblEdit"
        Me.tblEdit.UseVisualStyleBackColor = True
        '
        'tblScrollBars
        '
        resources.ApplyResources(Me.tblScrollBars, "tblScrollBars")
        Me.tblScrollBars.Name = "tblScrollBars"
        Me.tblScrollBars.UseVisualStyleBackColor = True
        '
        'tblSplitBox
        '
        resources.ApplyResources(Me.tblSplitBox, "tblSplitBox")
        Me.tblSplitBox.Name = "tblSplitBox"
        Me.tblSplitBox.UseVisualStyleBackColor = True
        '
        'tblView
        '
        resources.ApplyResources(Me.tblView, "tblView")
        Me.tblView.Name = "tblView"
        Me.tblView.UseVisualStyleBackColor = True
        '
        'tblTitle
        '
        resources.ApplyResources(Me.tblTitle, "tblTitle")
        Me.tblTitle.Name = "tblTitle"
        Me.tblTitle.UseVisualStyleBackColor = True
        '
        'frmBookFormat
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBookFormat"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tblGeneral As TabPage
    Friend WithEvents tblEdit As TabPage
    Friend WithEvents tblScrollBars As TabPage
    Friend WithEvents tblSplitBox As TabPage
    Friend WithEvents tblView As TabPage
    Friend WithEvents tblTitle As TabPage
End Class
