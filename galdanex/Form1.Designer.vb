<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._Form1_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Form1_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Form1_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Form1_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.fpsScriptHTML_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdScatterBubbleLines = New C1.Win.C1Input.C1Button()
        Me.cmdScatterBubble = New C1.Win.C1Input.C1Button()
        Me.cmdScatterSmoothLinesSymbols = New C1.Win.C1Input.C1Button()
        Me.cmdScatterSmoothLines = New C1.Win.C1Input.C1Button()
        Me.cmdScatterLines = New C1.Win.C1Input.C1Button()
        Me.cmdScatterLinesSymbols = New C1.Win.C1Input.C1Button()
        Me.cmdScatterSymbols = New C1.Win.C1Input.C1Button()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsScriptHTML_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.DesignerFlags = 1
        Me.UltraToolbarsManager1.DockWithinContainer = Me
        Me.UltraToolbarsManager1.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.UltraToolbarsManager1.Office2007UICompatibility = False
        Me.UltraToolbarsManager1.Ribbon.Visible = True
        Me.UltraToolbarsManager1.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2010
        '
        '_Form1_Toolbars_Dock_Area_Left
        '
        Me._Form1_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Form1_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me._Form1_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Form1_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Form1_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 4
        Me._Form1_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
        Me._Form1_Toolbars_Dock_Area_Left.Name = "_Form1_Toolbars_Dock_Area_Left"
        Me._Form1_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(4, 383)
        Me._Form1_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_Form1_Toolbars_Dock_Area_Right
        '
        Me._Form1_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Form1_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me._Form1_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Form1_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Form1_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._Form1_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1103, 50)
        Me._Form1_Toolbars_Dock_Area_Right.Name = "_Form1_Toolbars_Dock_Area_Right"
        Me._Form1_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(4, 383)
        Me._Form1_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_Form1_Toolbars_Dock_Area_Top
        '
        Me._Form1_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Form1_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me._Form1_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Form1_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Form1_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._Form1_Toolbars_Dock_Area_Top.Name = "_Form1_Toolbars_Dock_Area_Top"
        Me._Form1_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1107, 50)
        Me._Form1_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_Form1_Toolbars_Dock_Area_Bottom
        '
        Me._Form1_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Form1_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me._Form1_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Form1_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Form1_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 4
        Me._Form1_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 433)
        Me._Form1_Toolbars_Dock_Area_Bottom.Name = "_Form1_Toolbars_Dock_Area_Bottom"
        Me._Form1_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1107, 4)
        Me._Form1_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'fpsScriptHTML_Sheet1
        '
        Me.fpsScriptHTML_Sheet1.Reset()
        Me.fpsScriptHTML_Sheet1.SheetName = "Sheet1"
        Me.fpsScriptHTML_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsScriptHTML_Sheet1.ColumnCount = 2
        Me.fpsScriptHTML_Sheet1.RowCount = 1
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 0).Locked = True
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 0).Value = "Use Line Break Tags"
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Yes", "No"}
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 1).CellType = ComboBoxCellType1
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 1).Value = "Yes"
        Me.fpsScriptHTML_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsScriptHTML_Sheet1.ColumnHeader.Visible = False
        Me.fpsScriptHTML_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        Me.fpsScriptHTML_Sheet1.Columns.Get(0).Locked = False
        Me.fpsScriptHTML_Sheet1.Columns.Get(0).Width = 136.0!
        Me.fpsScriptHTML_Sheet1.Columns.Get(1).Width = 186.0!
        Me.fpsScriptHTML_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.fpsScriptHTML_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsScriptHTML_Sheet1.RowHeader.Visible = False
        Me.fpsScriptHTML_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 6
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterBubbleLines, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterBubble, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterSmoothLinesSymbols, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterSmoothLines, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterLines, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterLinesSymbols, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdScatterSymbols, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(4, 50)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(1099, 383)
        Me.TableLayoutPanel8.TabIndex = 180
        '
        'cmdScatterBubbleLines
        '
        Me.cmdScatterBubbleLines.FlatAppearance.BorderSize = 0
        Me.cmdScatterBubbleLines.Image = CType(resources.GetObject("cmdScatterBubbleLines.Image"), System.Drawing.Image)
        Me.cmdScatterBubbleLines.Location = New System.Drawing.Point(0, 68)
        Me.cmdScatterBubbleLines.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdScatterBubbleLines.Name = "cmdScatterBubbleLines"
        Me.cmdScatterBubbleLines.Size = New System.Drawing.Size(68, 68)
        Me.cmdScatterBubbleLines.TabIndex = 81
        Me.cmdScatterBubbleLines.Tag = "Scatter"
        Me.cmdScatterBubbleLines.UseVisualStyleBackColor = True
        Me.cmdScatterBubbleLines.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterBubbleLines.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterBubble
        '
        Me.cmdScatterBubble.FlatAppearance.BorderSize = 0
        Me.cmdScatterBubble.Image = CType(resources.GetObject("cmdScatterBubble.Image"), System.Drawing.Image)
        Me.cmdScatterBubble.Location = New System.Drawing.Point(340, 0)
        Me.cmdScatterBubble.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdScatterBubble.Name = "cmdScatterBubble"
        Me.cmdScatterBubble.Size = New System.Drawing.Size(69, 68)
        Me.cmdScatterBubble.TabIndex = 80
        Me.cmdScatterBubble.Tag = "Scatter"
        Me.cmdScatterBubble.UseVisualStyleBackColor = True
        Me.cmdScatterBubble.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterBubble.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterSmoothLinesSymbols
        '
        Me.cmdScatterSmoothLinesSymbols.FlatAppearance.BorderSize = 0
        Me.cmdScatterSmoothLinesSymbols.Image = CType(resources.GetObject("cmdScatterSmoothLinesSymbols.Image"), System.Drawing.Image)
        Me.cmdScatterSmoothLinesSymbols.Location = New System.Drawing.Point(272, 0)
        Me.cmdScatterSmoothLinesSymbols.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdScatterSmoothLinesSymbols.Name = "cmdScatterSmoothLinesSymbols"
        Me.cmdScatterSmoothLinesSymbols.Size = New System.Drawing.Size(68, 68)
        Me.cmdScatterSmoothLinesSymbols.TabIndex = 79
        Me.cmdScatterSmoothLinesSymbols.Tag = "Scatter"
        Me.cmdScatterSmoothLinesSymbols.UseVisualStyleBackColor = True
        Me.cmdScatterSmoothLinesSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterSmoothLinesSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterSmoothLines
        '
        Me.cmdScatterSmoothLines.FlatAppearance.BorderSize = 0
        Me.cmdScatterSmoothLines.Image = CType(resources.GetObject("cmdScatterSmoothLines.Image"), System.Drawing.Image)
        Me.cmdScatterSmoothLines.Location = New System.Drawing.Point(204, 0)
        Me.cmdScatterSmoothLines.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdScatterSmoothLines.Name = "cmdScatterSmoothLines"
        Me.cmdScatterSmoothLines.Size = New System.Drawing.Size(68, 68)
        Me.cmdScatterSmoothLines.TabIndex = 78
        Me.cmdScatterSmoothLines.Tag = "Scatter"
        Me.cmdScatterSmoothLines.UseVisualStyleBackColor = True
        Me.cmdScatterSmoothLines.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterSmoothLines.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterLines
        '
        Me.cmdScatterLines.FlatAppearance.BorderSize = 0
        Me.cmdScatterLines.Image = CType(resources.GetObject("cmdScatterLines.Image"), System.Drawing.Image)
        Me.cmdScatterLines.Location = New System.Drawing.Point(136, 0)
        Me.cmdScatterLines.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdScatterLines.Name = "cmdScatterLines"
        Me.cmdScatterLines.Size = New System.Drawing.Size(68, 68)
        Me.cmdScatterLines.TabIndex = 77
        Me.cmdScatterLines.Tag = "Scatter"
        Me.cmdScatterLines.UseVisualStyleBackColor = True
        Me.cmdScatterLines.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterLines.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterLinesSymbols
        '
        Me.cmdScatterLinesSymbols.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdScatterLinesSymbols.FlatAppearance.BorderSize = 0
        Me.cmdScatterLinesSymbols.Image = CType(resources.GetObject("cmdScatterLinesSymbols.Image"), System.Drawing.Image)
        Me.cmdScatterLinesSymbols.Location = New System.Drawing.Point(68, 0)
        Me.cmdScatterLinesSymbols.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdScatterLinesSymbols.Name = "cmdScatterLinesSymbols"
        Me.cmdScatterLinesSymbols.Size = New System.Drawing.Size(68, 68)
        Me.cmdScatterLinesSymbols.TabIndex = 76
        Me.cmdScatterLinesSymbols.Tag = "Scatter"
        Me.cmdScatterLinesSymbols.UseVisualStyleBackColor = True
        Me.cmdScatterLinesSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterLinesSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'cmdScatterSymbols
        '
        Me.cmdScatterSymbols.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdScatterSymbols.FlatAppearance.BorderSize = 0
        Me.cmdScatterSymbols.Image = CType(resources.GetObject("cmdScatterSymbols.Image"), System.Drawing.Image)
        Me.cmdScatterSymbols.Location = New System.Drawing.Point(0, 0)
        Me.cmdScatterSymbols.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdScatterSymbols.Name = "cmdScatterSymbols"
        Me.cmdScatterSymbols.Size = New System.Drawing.Size(68, 68)
        Me.cmdScatterSymbols.TabIndex = 75
        Me.cmdScatterSymbols.Tag = "Scatter"
        Me.cmdScatterSymbols.UseVisualStyleBackColor = True
        Me.cmdScatterSymbols.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        Me.cmdScatterSymbols.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Silver
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1107, 437)
        Me.Controls.Add(Me.TableLayoutPanel8)
        Me.Controls.Add(Me._Form1_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._Form1_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._Form1_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._Form1_Toolbars_Dock_Area_Top)
        Me.IsMdiContainer = True
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsScriptHTML_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _Form1_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Form1_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Form1_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Form1_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents fpsScriptHTML_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdScatterBubbleLines As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterBubble As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterSmoothLinesSymbols As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterSmoothLines As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterLines As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterLinesSymbols As C1.Win.C1Input.C1Button
    Friend WithEvents cmdScatterSymbols As C1.Win.C1Input.C1Button
End Class
