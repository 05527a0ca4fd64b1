' Puts a book's matrices and vectors on screen as editable grids and exposes spreadsheet row and
' row-header settings through property wrappers. VSTGrid is a DataGridView bound straight to the
' DataTable of a DataMatrix or DataVector. Its constructor registers that data in the owning
' book's XData, then docks the grid into the main form's dock manager. Each later cell exit writes
' a fresh wrapper back under the same key, and cell entry or focus drives the status bar and the
' grid formula box. VSTRow and VSTRowHeader hold a FarPoint Row or SheetView and forward every
' property to it, with attributes that group and describe them in a property grid.
Option Explicit On
Imports NMathStats, FarPoint.Win.Spread
Imports C1.Win.C1FlexGrid, C1.Win.C1Chart, C1.Win.C1Input
Imports System.Xml.XPath
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinDock

#Region "Grid, Matrix, Vector"

''' <summary>
''' One grid per data key; m_Class is fixed by the constructor used and decides whether the grid
''' reads and writes the book's Matrices or Vectors collection.
''' </summary>
Public Class VSTGrid
  Inherits Windows.Forms.DataGridView

  Private m_Book As frmBook
  Private m_Key As String
  Private m_Text As String
  ''' <summary>
  ''' The same DataTable the grid is bound to, so cell edits land in it directly; each DataMatrix or
  ''' DataVector built from it wraps this table.
  ''' </summary>
  Private m_Table As DataTable
  Private m_Class As DataClass

  ''' <summary>
  ''' Text is kept in m_Text rather than the control's own text, because m_Text becomes the dock
  ''' pane caption and the name stored with the data.
  ''' </summary>
  Public Overrides Property [Text]() As String
    Get
      Return m_Text
    End Get
    Set(Value As String)
      m_Text = Value
    End Set
  End Property

  Public ReadOnly Property Book() As frmBook
    Get
      Return m_Book
    End Get
  End Property

  Public ReadOnly Property Key() As String
    Get
      Return m_Key
    End Get
  End Property

  ''' <summary>
  ''' Builds a new wrapper on every read from the current key, text and table; any class other than
  ''' Matrix yields a DataVector.
  ''' </summary>
  Public ReadOnly Property Math() As DataMath
    Get
      If m_Class = DataClass.Matrix Then
        Return New DataMatrix(m_Key, m_Text, m_Table)
      Else
        Return New DataVector(m_Key, m_Text, m_Table)
      End If
    End Get
  End Property

  ''' <summary>
  ''' Row and column indexes are zero-based, so the status bar adds one: a current cell at row index
  ''' 0, column index 2 is shown as row 1, column 3.
  ''' </summary>
  Private Sub VSTGrid_CellEnter(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellEnter
    With frmMain.stbMain
      .Panels("tsbStatusCellPosition").Text = mainres.GetString("cellpos.row") & (Me.CurrentCell.RowIndex + 1).ToString & " " & mainres.GetString("cellpos.column") & (Me.CurrentCell.ColumnIndex + 1).ToString
      .Panels("tsbStatusRowCount").Text = Me.RowCount.ToString
    End With
    InitializeFormulaTextBox()
  End Sub

  ''' <summary>
  ''' Each exit from a cell replaces the book's entry for m_Key with a new wrapper over the live
  ''' table, keeping XData in step with the grid; the list view is refreshed only when NeedUpdate
  ''' reports it for this book.
  ''' </summary>
  Private Sub VSTGrid_CellLeave(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellLeave
    If m_Class = DataClass.Matrix Then
      m_Book.XData.Matrices(m_Key) = New DataMatrix(m_Key, m_Text, m_Table)
    End If
    If m_Class = DataClass.Vector Then
      m_Book.XData.Vectors(m_Key) = New DataVector(m_Key, m_Text, m_Table)
    End If
    If NeedUpdate(m_Book) Then UpdateListView(Nothing)
  End Sub

  ''' <summary>
  ''' Any edit flags the owning book as changed.
  ''' </summary>
  Private Sub VSTGrid_CellValueChanged(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellValueChanged
    m_Book.SetChange(True)
  End Sub

  ''' <summary>
  ''' Handling DataError replaces the DataGridView's default error dialog: the exception is logged
  ''' as a warning and its message is shown instead.
  ''' </summary>
  Private Sub VSTGrid_DataError(sender As Object, e As Windows.Forms.DataGridViewDataErrorEventArgs) Handles Me.DataError
    WriteLogMessages(e.Exception, TraceEventType.Warning, "", False, CommonSound.newerror, True)
    MsgBox(e.Exception.Message, MsgBoxStyle.Information)
  End Sub

  Private Sub VSTGrid_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
    With frmMain.stbMain
    End With
    ' Focus rebinds the shared formula box to this grid, just as cell entry does.
    InitializeFormulaTextBox()
  End Sub

  ''' <summary>
  ''' Reuses an existing dock pane with this key, or otherwise docks this grid in a new pane. On
  ''' reuse, the table and text go to the control already in that pane, which may be another
  ''' VSTGrid, and the pane is reopened and activated. It always returns True.
  ''' </summary>
  Private Function InitializeGrid() As Boolean
    Me.ColumnHeadersVisible = False
    If frmMain.dockManager.ControlPanes.Exists(m_Key) Then
      With frmMain.dockManager.ControlPanes(m_Key)
        .Text = m_Text
        .Key = m_Key
        CType(.Control, VSTGrid).m_Table = m_Table
        CType(.Control, VSTGrid).m_Text = m_Text
        CType(.Control, VSTGrid).DataSource = m_Table
        ' Tooltips strip the asterisk from the book title: a book "Data1*" and pane "M1" give
        ' "[Data1] M1".
        .ToolTipCaption = "[" & m_Book.Text.Replace("*", "") & "] " & .Text
        .ToolTipTab = "[" & m_Book.Text.Replace("*", "") & "] " & .Text
        .Closed = False
        .Activate()
      End With
    Else
      ' The grid is added to the main form before DockControls, which takes it into a new
      ' left-docked, vertically split pane.
      frmMain.Controls.Add(Me)
      With frmMain.dockManager.DockControls(New Windows.Forms.Control() {Me}, DockedLocation.DockedLeft, ChildPaneStyle.VerticalSplit)
        With .Panes(0)
          .Text = m_Text
          .Key = m_Key
          .ToolTipCaption = "[" & m_Book.Text.Replace("*", "") & "] " & .Text
          .ToolTipTab = "[" & m_Book.Text.Replace("*", "") & "] " & .Text
          .Activate()
        End With
      End With
    End If
    If NeedUpdate(m_Book) Then UpdateListView(Nothing)
    Return True
  End Function

  ''' <summary>
  ''' Hides the plain formula box and shows the grid formula box, tagged with this grid, filled with
  ''' the current cell's value, or empty when there is no current cell or its value is Nothing. It
  ''' always returns True.
  ''' </summary>
  Private Function InitializeFormulaTextBox() As Boolean
    With frmMain
      .txtFormula.Visible = False : .txtFormula.Enabled = False
      .txtFormulaGrid.Visible = True : .txtFormulaGrid.Enabled = True
      .txtFormulaGrid.Tag = Me
      If Me.CurrentCell IsNot Nothing AndAlso Me.CurrentCell.Value IsNot Nothing Then
        .txtFormulaGrid.Text = Me.CurrentCell.Value.ToString
      Else
        .txtFormulaGrid.Text = ""
      End If
    End With
    Return True
  End Function

  ''' <summary>
  ''' Order matters: bind the table, mark the book changed unless change is False, register the
  ''' matrix in XData, and only then dock the grid.
  ''' </summary>
  Public Sub New(frm As frmBook, dm As DataMatrix, Optional change As Boolean = True)
    m_Class = DataClass.Matrix

    m_Table = dm.Table
    m_Book = frm
    m_Key = dm.Key
    m_Text = dm.Text

    Me.DataSource = m_Table
    If change Then frm.SetChange(True)

    ' Checking the key first means reopening an existing key overwrites its entry; Add is used
    ' only for a key not yet present.
    If m_Book.XData.Matrices.ContainsKey(m_Key) Then
      m_Book.XData.Matrices(m_Key) = New DataMatrix(m_Key, m_Text, m_Table)
    Else
      m_Book.XData.Matrices.Add(m_Key, New DataMatrix(m_Key, m_Text, m_Table))
    End If

    InitializeGrid()
  End Sub

  ''' <summary>
  ''' Same steps as the matrix constructor, against the book's Vectors collection.
  ''' </summary>
  Public Sub New(frm As frmBook, dv As DataVector, Optional change As Boolean = True)
    m_Class = DataClass.Vector

    m_Table = dv.Table
    m_Book = frm
    m_Key = dv.Key
    m_Text = dv.Text

    Me.DataSource = m_Table
    If change Then frm.SetChange(True)

    If m_Book.XData.Vectors.ContainsKey(m_Key) Then
      m_Book.XData.Vectors(m_Key) = New DataVector(m_Key, m_Text, m_Table)
    Else
      m_Book.XData.Vectors.Add(m_Key, New DataVector(m_Key, m_Text, m_Table))
    End If

    InitializeGrid()
  End Sub

End Class

#End Region

#Region "Spreadsheet"

''' <summary>
''' Thin view over a spreadsheet Row: every property reads or writes the owner row at once, so
''' changes show on the sheet and nothing is cached here.
''' </summary>
Public Class VSTRow

  Private m_owner As Row

  <Category("Misc"), Description("Gets or sets the default border for cells in this row.")>
  Private Property Border As FarPoint.Win.IBorder
    Get
      Return m_owner.Border
    End Get
    Set(value As FarPoint.Win.IBorder)
      m_owner.Border = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the default background color for cells in this case.")>
  Public Property BackColor As Color
    Get
      Return m_owner.BackColor
    End Get
    Set(value As Color)
      m_owner.BackColor = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the default font for cells in this case.")>
  Public Property Font As Font
    Get
      Return m_owner.Font
    End Get
    Set(value As Font)
      m_owner.Font = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the default text color for cells in this case.")>
  Public Property ForeColor As System.Drawing.Color
    Get
      Return m_owner.ForeColor
    End Get
    Set(value As System.Drawing.Color)
      m_owner.ForeColor = value
    End Set
  End Property
  ''' <summary>
  ''' DefaultValue only tells a property grid which value counts as default; it does not set the
  ''' row's height.
  ''' </summary>
  <Category("Misc"), Description("Gets or sets the height of this case in pixels."), DefaultValue(20.0F)>
  Public Property Height As Single
    Get
      Return m_owner.Height
    End Get
    Set(value As Single)
      m_owner.Height = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the default horizontal alignment for cells in this case.")>
  Public Property HorizontalAlignment As FarPoint.Win.Spread.CellHorizontalAlignment
    Get
      Return m_owner.HorizontalAlignment
    End Get
    Set(value As FarPoint.Win.Spread.CellHorizontalAlignment)
      m_owner.HorizontalAlignment = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the header label for this case.")>
  Public Property Label As String
    Get
      Return m_owner.Label
    End Get
    Set(value As String)
      m_owner.Label = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets whether cells in this case are marked as locked."), DefaultValue(False)>
  Public Property Locked As Boolean
    Get
      Return m_owner.Locked
    End Get
    Set(value As Boolean)
      m_owner.Locked = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the whether to automatically merge adjacent identical cells in this case.")>
  Public Property MergePolicy As FarPoint.Win.Spread.Model.MergePolicy
    Get
      Return m_owner.MergePolicy
    End Get
    Set(value As FarPoint.Win.Spread.Model.MergePolicy)
      m_owner.MergePolicy = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the default note indicator color for cells in this case.")>
  Public Property NoteIndicatorColor As System.Drawing.Color
    Get
      Return m_owner.NoteIndicatorColor
    End Get
    Set(value As System.Drawing.Color)
      m_owner.NoteIndicatorColor = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the default note indicator size for cells in this case.")>
  Public Property NoteIndicatorSize As Size
    Get
      Return m_owner.NoteIndicatorSize
    End Get
    Set(value As Size)
      m_owner.NoteIndicatorSize = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets whether a page break is inserted before this case when printing."), DefaultValue(False)>
  Public Property PageBreak As Boolean
    Get
      Return m_owner.PageBreak
    End Get
    Set(value As Boolean)
      m_owner.PageBreak = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets whether this case can be resized."), DefaultValue(True)>
  Public Property Resizable As Boolean
    Get
      Return m_owner.Resizable
    End Get
    Set(value As Boolean)
      m_owner.Resizable = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the default vertical alignment for cells in this case.")>
  Public Property VerticalAlignment As FarPoint.Win.Spread.CellVerticalAlignment
    Get
      Return m_owner.VerticalAlignment
    End Get
    Set(value As FarPoint.Win.Spread.CellVerticalAlignment)
      m_owner.VerticalAlignment = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets the amount of spaces to indent text in cells of the case in pixels"), DefaultValue(0)>
  Public Property TextIndent As Integer
    Get
      Return m_owner.TextIndent
    End Get
    Set(value As Integer)
      m_owner.TextIndent = value
    End Set
  End Property
  <Category("Misc"), Description("Gets or sets whether this case is visible."), DefaultValue(True)>
  Public Property Visible As Boolean
    Get
      Return m_owner.Visible
    End Get
    Set(value As Boolean)
      m_owner.Visible = value
    End Set
  End Property

  ''' <summary>
  ''' Copies the owner's settings onto the active row of a new, separate SheetView and wraps that
  ''' row, so edits to the clone do not reach the original sheet. CellType and Tag are copied
  ''' although they are not exposed here; NoteIndicatorColor, NoteIndicatorSize and TextIndent are
  ''' not copied.
  ''' </summary>
  Public Function Clone() As VSTRow
    Dim sv As New SheetView
    With sv.ActiveRow
      .BackColor = m_owner.BackColor
      .Border = m_owner.Border
      .CellType = m_owner.CellType
      .Font = m_owner.Font
      .ForeColor = m_owner.ForeColor
      .Height = m_owner.Height
      .HorizontalAlignment = m_owner.HorizontalAlignment
      .Label = m_owner.Label
      .Locked = m_owner.Locked
      .MergePolicy = m_owner.MergePolicy
      .PageBreak = m_owner.PageBreak
      .Resizable = m_owner.Resizable
      .Tag = m_owner.Tag
      .VerticalAlignment = m_owner.VerticalAlignment
      .Visible = m_owner.Visible
    End With

    Return New VSTRow(sv.ActiveRow)
  End Function

  ''' <summary>
  ''' The owner must not be Nothing, since every property dereferences it.
  ''' </summary>
  Public Sub New(owner As Row)
    m_owner = owner
  End Sub
End Class

''' <summary>
''' Wraps the row header of a SheetView; each access goes through owner.RowHeader, so it always
''' reflects the sheet's current header.
''' </summary>
Public Class VSTRowHeader

  Private m_owner As SheetView

  <Category("Header"), Description("Gets or sets whether the row header displays letters or numbers or is blank."), DefaultValue(1)>
  Public Property AutoText As HeaderAutoText
    Get
      Return m_owner.RowHeader.AutoText
    End Get
    Set(value As HeaderAutoText)
      m_owner.RowHeader.AutoText = value
    End Set
  End Property
  <Category("Header"), Description("Gets or sets which row header column displays the automatic text when there are multiple row header columns."), DefaultValue(-1)>
  Public Property AutoTextIndex As Integer
    Get
      Return m_owner.RowHeader.AutoTextIndex
    End Get
    Set(value As Integer)
      m_owner.RowHeader.AutoTextIndex = value
    End Set
  End Property
  <Category("Header"), Description("Gets or sets the number of columns in the row header."), DefaultValue(1)>
  Public Property ColumnCount As Integer
    Get
      Return m_owner.RowHeader.ColumnCount
    End Get
    Set(value As Integer)
      m_owner.RowHeader.ColumnCount = value
    End Set
  End Property
  <Category("Header"), Description("Gets or sets the horizontal grid line in the row header.")>
  Public Property HorizontalGridLine As GridLine
    Get
      Return m_owner.RowHeader.HorizontalGridLine
    End Get
    Set(value As GridLine)
      m_owner.RowHeader.HorizontalGridLine = value
    End Set
  End Property
  <Category("Header"), Description("Gets or sets the vertical grid line in the row header.")>
  Public Property VerticalGridLine As GridLine
    Get
      Return m_owner.RowHeader.VerticalGridLine
    End Get
    Set(value As GridLine)
      m_owner.RowHeader.VerticalGridLine = value
    End Set
  End Property
  <Category("Header"), Description("Gets or sets whether the row header is visible."), DefaultValue(True)>
  Public Property Visible As Boolean
    Get
      Return m_owner.RowHeader.Visible
    End Get
    Set(value As Boolean)
      m_owner.RowHeader.Visible = value
    End Set
  End Property

  Public Sub New(owner As SheetView)
    m_owner = owner
  End Sub

End Class

#End Region
