<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScript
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
        Dim config1 As Syncfusion.Windows.Forms.Edit.Implementation.Config.Config = New Syncfusion.Windows.Forms.Edit.Implementation.Config.Config()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScript))
        Me.Script = New Syncfusion.Windows.Forms.Edit.EditControl()
        Me.PageSetupDlg = New System.Windows.Forms.PageSetupDialog()
        Me.sptScript = New Infragistics.Win.Misc.UltraSplitter()
        Me.Output = New System.Windows.Forms.RichTextBox()
        CType(Me.Script, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Script
        '
        Me.Script.AllowDrop = True
        Me.Script.Configurator = config1
        Me.Script.ContextMenuEnabled = False
        resources.ApplyResources(Me.Script, "Script")
        Me.Script.LineNumbersFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Script.Name = "Script"
        Me.Script.RenderRightToLeft = False
        Me.Script.SaveOnClose = False
        Me.Script.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Script.ScrollVisualStyle = Syncfusion.Windows.Forms.ScrollBarCustomDrawStyles.Default
        Me.Script.StatusBarSettings.StatusPanel.MinWidth = 70
        Me.Script.StatusBarSettings.TextPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.Script.VisualColumn = 1
        '
        'sptScript
        '
        Me.sptScript.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.sptScript, "sptScript")
        Me.sptScript.Name = "sptScript"
        Me.sptScript.RestoreExtent = 96
        '
        'Output
        '
        Me.Output.AutoWordSelection = True
        resources.ApplyResources(Me.Output, "Output")
        Me.Output.EnableAutoDragDrop = True
        Me.Output.Name = "Output"
        '
        'frmScript
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Script)
        Me.Controls.Add(Me.sptScript)
        Me.Controls.Add(Me.Output)
        Me.Name = "frmScript"
        CType(Me.Script, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Script As Syncfusion.Windows.Forms.Edit.EditControl
    Friend WithEvents PageSetupDlg As System.Windows.Forms.PageSetupDialog
    Friend WithEvents sptScript As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents Output As RichTextBox
End Class
