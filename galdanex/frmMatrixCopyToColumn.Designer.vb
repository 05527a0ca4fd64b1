<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatrixCopyToColumn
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMatrixCopyToColumn))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cboColumn = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lvwMatrix = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.TableLayoutPanel1.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabPage3.SuspendLayout
        CType(Me.cboColumn,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lvwMatrix,System.ComponentModel.ISupportInitialize).BeginInit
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = false
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cboColumn)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = true
        '
        'cboColumn
        '
        resources.ApplyResources(Me.cboColumn, "cboColumn")
        Me.cboColumn.Name = "cboColumn"
        Me.cboColumn.ShowOverflowIndicator = true
        '
        'lvwMatrix
        '
        Me.lvwMatrix.ItemSettings.HideSelection = false
        Me.lvwMatrix.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Extended
        resources.ApplyResources(Me.lvwMatrix, "lvwMatrix")
        Me.lvwMatrix.MainColumn.Text = resources.GetString("lvwMatrix.MainColumn.Text")
        Me.lvwMatrix.Name = "lvwMatrix"
        Me.lvwMatrix.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwMatrix.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwMatrix.ViewSettingsDetails.FullRowSelect = true
        '
        'frmMatrixCopyToColumn
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.lvwMatrix)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmMatrixCopyToColumn"
        Me.ShowInTaskbar = false
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage3.ResumeLayout(false)
        Me.TabPage3.PerformLayout
        CType(Me.cboColumn,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lvwMatrix,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lvwMatrix As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents cboColumn As Infragistics.Win.UltraWinEditors.UltraComboEditor
End Class
