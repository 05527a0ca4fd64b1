<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataType))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lvwColumns = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.grpNewType = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboNewType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtCurrentType = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.lvwColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpNewType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNewType.SuspendLayout()
        CType(Me.cboNewType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.txtCurrentType, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lvwColumns
        '
        Me.lvwColumns.ItemSettings.HideSelection = False
        resources.ApplyResources(Me.lvwColumns, "lvwColumns")
        Me.lvwColumns.MainColumn.Text = resources.GetString("lvwColumns.MainColumn.Text")
        Me.lvwColumns.Name = "lvwColumns"
        Me.lvwColumns.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwColumns.ViewSettingsDetails.AutoFitColumns = Infragistics.Win.UltraWinListView.AutoFitColumns.ResizeAllColumns
        Me.lvwColumns.ViewSettingsDetails.FullRowSelect = True
        '
        'grpNewType
        '
        Me.grpNewType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.grpNewType.ContentAreaAppearance = Appearance1
        Me.grpNewType.Controls.Add(Me.cboNewType)
        resources.ApplyResources(Me.grpNewType, "grpNewType")
        Me.grpNewType.Name = "grpNewType"
        Me.grpNewType.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.OfficeXP
        '
        'cboNewType
        '
        resources.ApplyResources(Me.cboNewType, "cboNewType")
        Me.cboNewType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboNewType.Name = "cboNewType"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSquare
        Appearance2.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance2
        Me.UltraGroupBox1.Controls.Add(Me.txtCurrentType)
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.OfficeXP
        '
        'txtCurrentType
        '
        resources.ApplyResources(Me.txtCurrentType, "txtCurrentType")
        Me.txtCurrentType.Name = "txtCurrentType"
        Me.txtCurrentType.ReadOnly = True
        '
        'frmDataType
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.grpNewType)
        Me.Controls.Add(Me.lvwColumns)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataType"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.lvwColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpNewType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNewType.ResumeLayout(False)
        Me.grpNewType.PerformLayout()
        CType(Me.cboNewType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.txtCurrentType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lvwColumns As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents grpNewType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtCurrentType As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboNewType As Infragistics.Win.UltraWinEditors.UltraComboEditor
End Class
