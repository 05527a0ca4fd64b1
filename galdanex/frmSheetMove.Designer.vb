<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSheetMove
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSheetMove))
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.OK_Button = New System.Windows.Forms.Button()
		Me.Cancel_Button = New System.Windows.Forms.Button()
		Me.lblMove = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cboBook = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
		Me.lvwSheets = New Infragistics.Win.UltraWinListView.UltraListView()
		Me.chkCopy = New System.Windows.Forms.CheckBox()
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.cboBook, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lvwSheets, System.ComponentModel.ISupportInitialize).BeginInit()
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
		'lblMove
		'
		resources.ApplyResources(Me.lblMove, "lblMove")
		Me.lblMove.Name = "lblMove"
		'
		'Label2
		'
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.Name = "Label2"
		'
		'cboBook
		'
		Me.cboBook.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
		resources.ApplyResources(Me.cboBook, "cboBook")
		Me.cboBook.Name = "cboBook"
		Me.cboBook.ShowOverflowIndicator = True
		'
		'lvwSheets
		'
		Me.lvwSheets.ItemSettings.HideSelection = False
		Me.lvwSheets.ItemSettings.SelectionType = CType(2, Infragistics.Win.UltraWinListView.SelectionType)
		resources.ApplyResources(Me.lvwSheets, "lvwSheets")
		Me.lvwSheets.MainColumn.Text = resources.GetString("lvwSheets.MainColumn.Text")
		Me.lvwSheets.Name = "lvwSheets"
		Me.lvwSheets.View = CType(0, Infragistics.Win.UltraWinListView.UltraListViewStyle)
		Me.lvwSheets.ViewSettingsDetails.AllowColumnMoving = False
		Me.lvwSheets.ViewSettingsDetails.AllowColumnSizing = False
		Me.lvwSheets.ViewSettingsDetails.AllowColumnSorting = False
		Me.lvwSheets.ViewSettingsDetails.AutoFitColumns = CType(2, Infragistics.Win.UltraWinListView.AutoFitColumns)
		Me.lvwSheets.ViewSettingsDetails.FullRowSelect = True
		'
		'chkCopy
		'
		resources.ApplyResources(Me.chkCopy, "chkCopy")
		Me.chkCopy.Name = "chkCopy"
		Me.chkCopy.UseVisualStyleBackColor = True
		'
		'frmSheetMove
		'
		Me.AcceptButton = Me.OK_Button
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Cancel_Button
		Me.Controls.Add(Me.chkCopy)
		Me.Controls.Add(Me.lvwSheets)
		Me.Controls.Add(Me.cboBook)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblMove)
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSheetMove"
		Me.ShowInTaskbar = False
		Me.TableLayoutPanel1.ResumeLayout(False)
		CType(Me.cboBook, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lvwSheets, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents OK_Button As System.Windows.Forms.Button
	Friend WithEvents Cancel_Button As System.Windows.Forms.Button
	Friend WithEvents lblMove As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cboBook As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents lvwSheets As Infragistics.Win.UltraWinListView.UltraListView
	Friend WithEvents chkCopy As System.Windows.Forms.CheckBox
End Class
