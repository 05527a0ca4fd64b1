<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColumnRange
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColumnRange))
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.tbpNumber = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.txtMaximumValue = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtMinimumValue = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.tbpCurrency = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.txtMaximumCurrency = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.txtMinimumCurrency = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.tbpDate = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.txtMinimumDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.txtMaximumDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tabRange = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.tbpShared = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.tbpNumber.SuspendLayout()
        CType(Me.txtMaximumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinimumValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpCurrency.SuspendLayout()
        CType(Me.txtMaximumCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinimumCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpDate.SuspendLayout()
        CType(Me.txtMinimumDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaximumDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.tabRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRange.SuspendLayout()
        Me.tbpShared.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbpNumber
        '
        Me.tbpNumber.Controls.Add(Me.txtMaximumValue)
        Me.tbpNumber.Controls.Add(Me.txtMinimumValue)
        Me.tbpNumber.Controls.Add(Me.Label1)
        Me.tbpNumber.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.tbpNumber, "tbpNumber")
        Me.tbpNumber.Name = "tbpNumber"
        '
        'txtMaximumValue
        '
        resources.ApplyResources(Me.txtMaximumValue, "txtMaximumValue")
        Me.txtMaximumValue.Name = "txtMaximumValue"
        Me.txtMaximumValue.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double
        '
        'txtMinimumValue
        '
        resources.ApplyResources(Me.txtMinimumValue, "txtMinimumValue")
        Me.txtMinimumValue.Name = "txtMinimumValue"
        Me.txtMinimumValue.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double
        '
        'tbpCurrency
        '
        Me.tbpCurrency.Controls.Add(Me.txtMaximumCurrency)
        Me.tbpCurrency.Controls.Add(Me.txtMinimumCurrency)
        resources.ApplyResources(Me.tbpCurrency, "tbpCurrency")
        Me.tbpCurrency.Name = "tbpCurrency"
        '
        'txtMaximumCurrency
        '
        resources.ApplyResources(Me.txtMaximumCurrency, "txtMaximumCurrency")
        Me.txtMaximumCurrency.Name = "txtMaximumCurrency"
        '
        'txtMinimumCurrency
        '
        resources.ApplyResources(Me.txtMinimumCurrency, "txtMinimumCurrency")
        Me.txtMinimumCurrency.Name = "txtMinimumCurrency"
        '
        'tbpDate
        '
        Me.tbpDate.Controls.Add(Me.txtMinimumDate)
        Me.tbpDate.Controls.Add(Me.txtMaximumDate)
        resources.ApplyResources(Me.tbpDate, "tbpDate")
        Me.tbpDate.Name = "tbpDate"
        '
        'txtMinimumDate
        '
        Me.txtMinimumDate.DateTime = New Date(2012, 10, 7, 0, 0, 0, 0)
        resources.ApplyResources(Me.txtMinimumDate, "txtMinimumDate")
        Me.txtMinimumDate.MaskInput = "{date} {longtime}"
        Me.txtMinimumDate.Name = "txtMinimumDate"
        Me.txtMinimumDate.Value = New Date(2012, 10, 7, 0, 0, 0, 0)
        '
        'txtMaximumDate
        '
        Me.txtMaximumDate.DateTime = New Date(2012, 10, 7, 0, 0, 0, 0)
        resources.ApplyResources(Me.txtMaximumDate, "txtMaximumDate")
        Me.txtMaximumDate.MaskInput = "{date} {longtime}"
        Me.txtMaximumDate.Name = "txtMaximumDate"
        Me.txtMaximumDate.Value = New Date(2012, 10, 7, 0, 0, 0, 0)
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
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
        'tabRange
        '
        Me.tabRange.Controls.Add(Me.tbpShared)
        Me.tabRange.Controls.Add(Me.tbpNumber)
        Me.tabRange.Controls.Add(Me.tbpCurrency)
        Me.tabRange.Controls.Add(Me.tbpDate)
        resources.ApplyResources(Me.tabRange, "tabRange")
        Me.tabRange.Name = "tabRange"
        Me.tabRange.SharedControls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2})
        Me.tabRange.SharedControlsPage = Me.tbpShared
        UltraTab1.Key = "Number"
        UltraTab1.TabPage = Me.tbpNumber
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.Visible = False
        UltraTab1.ForceApplyResources = ""
        UltraTab2.Key = "Currency"
        UltraTab2.TabPage = Me.tbpCurrency
        resources.ApplyResources(UltraTab2, "UltraTab2")
        UltraTab2.Visible = False
        UltraTab2.ForceApplyResources = ""
        UltraTab3.Key = "Date"
        UltraTab3.TabPage = Me.tbpDate
        resources.ApplyResources(UltraTab3, "UltraTab3")
        UltraTab3.Visible = False
        UltraTab3.ForceApplyResources = ""
        Me.tabRange.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3})
        Me.tabRange.TabStop = False
        '
        'tbpShared
        '
        Me.tbpShared.Controls.Add(Me.Label1)
        Me.tbpShared.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.tbpShared, "tbpShared")
        Me.tbpShared.Name = "tbpShared"
        '
        'frmColumnRange
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.tabRange)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColumnRange"
        Me.ShowInTaskbar = False
        Me.tbpNumber.ResumeLayout(False)
        Me.tbpNumber.PerformLayout()
        CType(Me.txtMaximumValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinimumValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpCurrency.ResumeLayout(False)
        Me.tbpCurrency.PerformLayout()
        CType(Me.txtMaximumCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinimumCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpDate.ResumeLayout(False)
        Me.tbpDate.PerformLayout()
        CType(Me.txtMinimumDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaximumDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.tabRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRange.ResumeLayout(False)
        Me.tbpShared.ResumeLayout(False)
        Me.tbpShared.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabRange As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents tbpShared As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tbpNumber As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpCurrency As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbpDate As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents txtMaximumValue As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtMinimumValue As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtMaximumCurrency As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents txtMinimumCurrency As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents txtMinimumDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents txtMaximumDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
End Class
