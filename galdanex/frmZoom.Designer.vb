<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZoom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZoom))
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtZoom = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optZoomFactor = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optZoomFactor, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtZoom
        '
        resources.ApplyResources(Me.txtZoom, "txtZoom")
        Me.txtZoom.MaxValue = 400
        Me.txtZoom.MinValue = 10
        Me.txtZoom.Name = "txtZoom"
        Me.txtZoom.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtZoom.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtZoom.Value = 100
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'optZoomFactor
        '
        Me.optZoomFactor.ItemOrigin = New System.Drawing.Point(5, 5)
        ValueListItem1.DataValue = "v0"
        resources.ApplyResources(ValueListItem1, "ValueListItem9")
        ValueListItem1.ForceApplyResources = ""
        ValueListItem2.DataValue = "v1"
        resources.ApplyResources(ValueListItem2, "ValueListItem10")
        ValueListItem2.ForceApplyResources = ""
        ValueListItem3.DataValue = "v2"
        resources.ApplyResources(ValueListItem3, "ValueListItem11")
        ValueListItem3.ForceApplyResources = ""
        ValueListItem4.DataValue = "v3"
        resources.ApplyResources(ValueListItem4, "ValueListItem12")
        ValueListItem4.ForceApplyResources = ""
        ValueListItem5.DataValue = "v4"
        resources.ApplyResources(ValueListItem5, "ValueListItem13")
        ValueListItem5.ForceApplyResources = ""
        ValueListItem6.DataValue = "v5"
        resources.ApplyResources(ValueListItem6, "ValueListItem14")
        ValueListItem6.ForceApplyResources = ""
        ValueListItem7.DataValue = "v6"
        resources.ApplyResources(ValueListItem7, "ValueListItem15")
        ValueListItem7.ForceApplyResources = ""
        ValueListItem8.DataValue = "v7"
        resources.ApplyResources(ValueListItem8, "ValueListItem16")
        ValueListItem8.ForceApplyResources = ""
        Me.optZoomFactor.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8})
        Me.optZoomFactor.ItemSpacingVertical = 6
        resources.ApplyResources(Me.optZoomFactor, "optZoomFactor")
        Me.optZoomFactor.Name = "optZoomFactor"
        '
        'frmZoom
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtZoom)
        Me.Controls.Add(Me.optZoomFactor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZoom"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.txtZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optZoomFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtZoom As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optZoomFactor As Infragistics.Win.UltraWinEditors.UltraOptionSet
End Class
