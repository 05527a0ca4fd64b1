<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGrid))
        Me.PageSetupDlg = New System.Windows.Forms.PageSetupDialog()
        Me.Grid = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.Grid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Grid
        '
        Me.Grid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Both
        Me.Grid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.Grid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.Grid.AutoClipboard = true
        resources.ApplyResources(Me.Grid, "Grid")
        Me.Grid.DragMode = C1.Win.C1FlexGrid.DragModeEnum.Automatic
        Me.Grid.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Automatic
        Me.Grid.Name = "Grid"
        Me.Grid.Rows.DefaultSize = 19
        Me.Grid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Silver
        '
        'frmGrid
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Grid)
        Me.Name = "frmGrid"
        CType(Me.Grid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

    End Sub

    Friend WithEvents PageSetupDlg As System.Windows.Forms.PageSetupDialog
    Friend WithEvents Grid As C1.Win.C1FlexGrid.C1FlexGrid
End Class
