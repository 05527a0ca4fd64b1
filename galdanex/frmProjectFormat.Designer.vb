<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjectFormat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjectFormat))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.chkiewRightPane = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbpView = New System.Windows.Forms.TabPage()
        Me.rdbViewIconTiles = New System.Windows.Forms.RadioButton()
        Me.rdbViewIconThumbnails = New System.Windows.Forms.RadioButton()
        Me.rdbViewIconDetails = New System.Windows.Forms.RadioButton()
        Me.rdbViewIconLarge = New System.Windows.Forms.RadioButton()
        Me.rdbViewIconList = New System.Windows.Forms.RadioButton()
        Me.tbpSort = New System.Windows.Forms.TabPage()
        Me.rdbSortByOriginalOrder = New System.Windows.Forms.RadioButton()
        Me.rdbSortByTitle = New System.Windows.Forms.RadioButton()
        Me.rdbSortByDate = New System.Windows.Forms.RadioButton()
        Me.rdbSortByType = New System.Windows.Forms.RadioButton()
        Me.rdbSortBySize = New System.Windows.Forms.RadioButton()
        Me.rdbSortByName = New System.Windows.Forms.RadioButton()
        Me.tbpObject = New System.Windows.Forms.TabPage()
        Me.txtColumnWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdMoveDown = New System.Windows.Forms.Button()
        Me.cmdMoveUp = New System.Windows.Forms.Button()
        Me.lstDetails = New System.Windows.Forms.CheckedListBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpView.SuspendLayout()
        Me.tbpSort.SuspendLayout()
        Me.tbpObject.SuspendLayout()
        CType(Me.txtColumnWidth, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'chkiewRightPane
        '
        resources.ApplyResources(Me.chkiewRightPane, "chkiewRightPane")
        Me.chkiewRightPane.Name = "chkiewRightPane"
        Me.chkiewRightPane.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpView)
        Me.TabControl1.Controls.Add(Me.tbpSort)
        Me.TabControl1.Controls.Add(Me.tbpObject)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'tbpView
        '
        Me.tbpView.Controls.Add(Me.rdbViewIconTiles)
        Me.tbpView.Controls.Add(Me.rdbViewIconThumbnails)
        Me.tbpView.Controls.Add(Me.rdbViewIconDetails)
        Me.tbpView.Controls.Add(Me.rdbViewIconLarge)
        Me.tbpView.Controls.Add(Me.rdbViewIconList)
        resources.ApplyResources(Me.tbpView, "tbpView")
        Me.tbpView.Name = "tbpView"
        Me.tbpView.UseVisualStyleBackColor = True
        '
        'rdbViewIconTiles
        '
        resources.ApplyResources(Me.rdbViewIconTiles, "rdbViewIconTiles")
        Me.rdbViewIconTiles.Name = "rdbViewIconTiles"
        Me.rdbViewIconTiles.UseVisualStyleBackColor = True
        '
        'rdbViewIconThumbnails
        '
        resources.ApplyResources(Me.rdbViewIconThumbnails, "rdbViewIconThumbnails")
        Me.rdbViewIconThumbnails.Checked = True
        Me.rdbViewIconThumbnails.Name = "rdbViewIconThumbnails"
        Me.rdbViewIconThumbnails.TabStop = True
        Me.rdbViewIconThumbnails.UseVisualStyleBackColor = True
        '
        'rdbViewIconDetails
        '
        resources.ApplyResources(Me.rdbViewIconDetails, "rdbViewIconDetails")
        Me.rdbViewIconDetails.Name = "rdbViewIconDetails"
        Me.rdbViewIconDetails.UseVisualStyleBackColor = True
        '
        'rdbViewIconLarge
        '
        resources.ApplyResources(Me.rdbViewIconLarge, "rdbViewIconLarge")
        Me.rdbViewIconLarge.Name = "rdbViewIconLarge"
        Me.rdbViewIconLarge.UseVisualStyleBackColor = True
        '
        'rdbViewIconList
        '
        resources.ApplyResources(Me.rdbViewIconList, "rdbViewIconList")
        Me.rdbViewIconList.Name = "rdbViewIconList"
        Me.rdbViewIconList.UseVisualStyleBackColor = True
        '
        'tbpSort
        '
        Me.tbpSort.Controls.Add(Me.rdbSortByOriginalOrder)
        Me.tbpSort.Controls.Add(Me.rdbSortByTitle)
        Me.tbpSort.Controls.Add(Me.rdbSortByDate)
        Me.tbpSort.Controls.Add(Me.rdbSortByType)
        Me.tbpSort.Controls.Add(Me.rdbSortBySize)
        Me.tbpSort.Controls.Add(Me.rdbSortByName)
        resources.ApplyResources(Me.tbpSort, "tbpSort")
        Me.tbpSort.Name = "tbpSort"
        Me.tbpSort.UseVisualStyleBackColor = True
        '
        'rdbSortByOriginalOrder
        '
        resources.ApplyResources(Me.rdbSortByOriginalOrder, "rdbSortByOriginalOrder")
        Me.rdbSortByOriginalOrder.Checked = True
        Me.rdbSortByOriginalOrder.Name = "rdbSortByOriginalOrder"
        Me.rdbSortByOriginalOrder.TabStop = True
        Me.rdbSortByOriginalOrder.UseVisualStyleBackColor = True
        '
        'rdbSortByTitle
        '
        resources.ApplyResources(Me.rdbSortByTitle, "rdbSortByTitle")
        Me.rdbSortByTitle.Name = "rdbSortByTitle"
        Me.rdbSortByTitle.UseVisualStyleBackColor = True
        '
        'rdbSortByDate
        '
        resources.ApplyResources(Me.rdbSortByDate, "rdbSortByDate")
        Me.rdbSortByDate.Name = "rdbSortByDate"
        Me.rdbSortByDate.UseVisualStyleBackColor = True
        '
        'rdbSortByType
        '
        resources.ApplyResources(Me.rdbSortByType, "rdbSortByType")
        Me.rdbSortByType.Name = "rdbSortByType"
        Me.rdbSortByType.UseVisualStyleBackColor = True
        '
        'rdbSortBySize
        '
        resources.ApplyResources(Me.rdbSortBySize, "rdbSortBySize")
        Me.rdbSortBySize.Name = "rdbSortBySize"
        Me.rdbSortBySize.UseVisualStyleBackColor = True
        '
        'rdbSortByName
        '
        resources.ApplyResources(Me.rdbSortByName, "rdbSortByName")
        Me.rdbSortByName.Name = "rdbSortByName"
        Me.rdbSortByName.UseVisualStyleBackColor = True
        '
        'tbpObject
        '
        Me.tbpObject.Controls.Add(Me.txtColumnWidth)
        Me.tbpObject.Controls.Add(Me.Label1)
        Me.tbpObject.Controls.Add(Me.cmdMoveDown)
        Me.tbpObject.Controls.Add(Me.cmdMoveUp)
        Me.tbpObject.Controls.Add(Me.lstDetails)
        resources.ApplyResources(Me.tbpObject, "tbpObject")
        Me.tbpObject.Name = "tbpObject"
        Me.tbpObject.UseVisualStyleBackColor = True
        '
        'txtColumnWidth
        '
        Me.txtColumnWidth.FormatString = ""
        resources.ApplyResources(Me.txtColumnWidth, "txtColumnWidth")
        Me.txtColumnWidth.MinValue = -1
        Me.txtColumnWidth.Name = "txtColumnWidth"
        Me.txtColumnWidth.Nullable = True
        Me.txtColumnWidth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtColumnWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtColumnWidth.Value = -1
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmdMoveDown
        '
        resources.ApplyResources(Me.cmdMoveDown, "cmdMoveDown")
        Me.cmdMoveDown.Name = "cmdMoveDown"
        Me.cmdMoveDown.UseVisualStyleBackColor = True
        '
        'cmdMoveUp
        '
        resources.ApplyResources(Me.cmdMoveUp, "cmdMoveUp")
        Me.cmdMoveUp.Name = "cmdMoveUp"
        Me.cmdMoveUp.UseVisualStyleBackColor = True
        '
        'lstDetails
        '
        Me.lstDetails.FormattingEnabled = True
        resources.ApplyResources(Me.lstDetails, "lstDetails")
        Me.lstDetails.Name = "lstDetails"
        '
        'frmProjectFormat
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.chkiewRightPane)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProjectFormat"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbpView.ResumeLayout(False)
        Me.tbpView.PerformLayout()
        Me.tbpSort.ResumeLayout(False)
        Me.tbpSort.PerformLayout()
        Me.tbpObject.ResumeLayout(False)
        Me.tbpObject.PerformLayout()
        CType(Me.txtColumnWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkiewRightPane As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpView As System.Windows.Forms.TabPage
    Friend WithEvents rdbViewIconTiles As System.Windows.Forms.RadioButton
    Friend WithEvents rdbViewIconThumbnails As System.Windows.Forms.RadioButton
    Friend WithEvents rdbViewIconDetails As System.Windows.Forms.RadioButton
    Friend WithEvents rdbViewIconLarge As System.Windows.Forms.RadioButton
    Friend WithEvents rdbViewIconList As System.Windows.Forms.RadioButton
    Friend WithEvents tbpSort As System.Windows.Forms.TabPage
    Friend WithEvents rdbSortByName As System.Windows.Forms.RadioButton
    Friend WithEvents tbpObject As System.Windows.Forms.TabPage
    Friend WithEvents rdbSortByTitle As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSortByDate As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSortByType As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSortBySize As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSortByOriginalOrder As System.Windows.Forms.RadioButton
    Friend WithEvents lstDetails As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents txtColumnWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor

End Class
