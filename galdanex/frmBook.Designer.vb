Imports FarPoint.Win
Imports FarPoint.Win.Spread
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBook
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBook))
        Me.Book = New FarPoint.Win.Spread.FpSpread()
        Me.Book_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Book_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.Book_Sheet3 = New FarPoint.Win.Spread.SheetView()
        CType(Me.Book, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Book_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Book_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Book_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Book
        '
        resources.ApplyResources(Me.Book, "Book")
        Me.Book.AllowDragDrop = True
        Me.Book.AllowDragFill = True
        Me.Book.AllowDrop = True
        Me.Book.AllowSheetMove = True
        Me.Book.AllowUserFormulas = True
        Me.Book.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.Book.EditModeReplace = True
        Me.Book.Name = "Book"
        Me.Book.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.Book.ScrollTipPolicy = FarPoint.Win.Spread.ScrollTipPolicy.Both
        Me.Book.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Book_Sheet1, Me.Book_Sheet2, Me.Book_Sheet3})
        Me.Book.TabStrip.Editable = True
        Me.Book.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
        '
        'Book_Sheet1
        '
        Me.Book_Sheet1.Reset()
        Me.Book_Sheet1.SheetName = "Sheet1"
        Me.Book_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Book_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.WhiteSmoke
        CType(Me.Book_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.Book_Sheet1.ShowRowSelector = True
        Me.Book_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Book_Sheet2
        '
        Me.Book_Sheet2.Reset()
        Me.Book_Sheet2.SheetName = "Sheet2"
        Me.Book_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Book_Sheet2.AlternatingRows.Get(1).BackColor = System.Drawing.Color.WhiteSmoke
        CType(Me.Book_Sheet2.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.Book_Sheet2.ShowRowSelector = True
        Me.Book_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Book_Sheet3
        '
        Me.Book_Sheet3.Reset()
        Me.Book_Sheet3.SheetName = "Sheet3"
        Me.Book_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Book_Sheet3.AlternatingRows.Get(1).BackColor = System.Drawing.Color.WhiteSmoke
        CType(Me.Book_Sheet3.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.Book_Sheet3.ShowRowSelector = True
        Me.Book_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmBook
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Book)
        Me.Name = "frmBook"
        CType(Me.Book, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Book_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Book_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Book_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Book As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Book_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Book_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Book_Sheet3 As FarPoint.Win.Spread.SheetView
End Class
