' Declares the enums and the one structure shared across the program, then two wrapper classes
' that expose a FarPoint Spread alternating-row style and an FpSpread control through plain
' properties. Each wrapper keeps a reference to its underlying spread object, and every property
' getter and setter reads or writes that object directly. The wrapper itself stores none of the
' values, so a change made through it shows at once on the live spread, and another wrapper over
' the same object sees it too. The Category, Description and DefaultValue attributes only shape
' how a property list such as PropertyGrid groups, labels and marks these properties.
Option Strict Off
Imports System.ComponentModel
Imports System.Drawing

Imports FarPoint.Win.Spread

Partial Public Module VST

    ''' <summary>
    ''' VST is a Module, so these enums can be named without the VST prefix anywhere in the
    ''' galdanex namespace. Members are numbered from 0 in the order listed. Inserting or
    ''' reordering members renumbers the ones after them, which matters wherever the number rather
    ''' than the name is stored.
    ''' </summary>
    Public Enum RLFunction
        ''' <summary>
        ''' NA is the member with value 0, so it is what an RLFunction variable holds before
        ''' anything is assigned.
        ''' </summary>
        NA
        SEMEAN
        RANGE
        IQRANGE
        CVAR
        SS
        COLPERCENT
        ROWPERCENT
        TOTPERCENT
    End Enum
    ''' <summary>
    ''' Holds 26 members, OneTTest = 0 through PairwiseTTest = 25. For example, JarqueBera = 13 and
    ''' ShapiroWilk = 18. TowProp is the member name as declared, and any code that matches on the
    ''' name has to use it exactly as spelled.
    ''' </summary>
    Public Enum RTest
        OneTTest
        TwoTTest
        PairedTTest
        OneProp
        TowProp
        OneANOVA
        MultiANOVA
        OneWilcoxon
        TwoWilcoxon
        GLM
        Logistic
        Probit
        LogLinear
        JarqueBera
        RobustJarqueBera
        FTest
        RGOFLaplace
        AndersonDarling
        ShapiroWilk
        ShapiroFrancia
        CramerVonMises
        SJTest
        Lilliefors
        RQQPlot
        QQNorm
        PairwiseTTest
    End Enum

    ''' <summary>
    ''' Member names mix lowercase and uppercase, and ToString returns them exactly as written. For
    ''' example, RPAdjustMethod.BH.ToString() gives "BH", and fdr.ToString() gives "fdr". BH and fdr
    ''' are separate members with values 4 and 6.
    ''' </summary>
    Public Enum RPAdjustMethod
        holm
        hochberg
        hommel
        bonferroni
        BH
        BY
        fdr
        none
    End Enum



    ''' <summary>
    ''' None = 0 is the default value. All = 3 comes last.
    ''' </summary>
    Public Enum SelectPoint
        None
        Main
        Supp
        All
    End Enum

    ''' <summary>
    ''' The default value 0 is Sheet, not Null, because Null is declared last with value 4. A
    ''' Selection field that is never assigned therefore reads as Sheet.
    ''' </summary>
    Public Enum Selection
        Sheet
        Column
        Row
        Cell
        Null
    End Enum

    ''' <summary>
    ''' With All = 0, an unassigned XDefault reads as All.
    ''' </summary>
    Public Enum XDefault
        All
        None
    End Enum

    ''' <summary>
    ''' EmptyEnvironment = 0 is the default. HomePage = 3.
    ''' </summary>
    Public Enum Starting
        EmptyEnvironment
        NewEmptyDataBook
        RestoreLatestSession
        HomePage
    End Enum

    ''' <summary>
    ''' None = 0 is the default. The five encoding names follow it as 1 (ASCII) through 5 (UTF8).
    ''' </summary>
    Public Enum TextEncoding
        None
        ASCII
        Unicode
        UTF32
        UTF7
        UTF8
    End Enum

    ''' <summary>
    ''' Software is a value type, so assigning it to another variable or passing it ByVal copies all
    ''' three fields. Setting IsLicensed on the copy leaves the original unchanged. An unassigned
    ''' instance has both Boolean fields False.
    ''' </summary>
    Public Structure Software
        Public IsLicensed As Boolean
        Public Is64Bit As Boolean
        Public CurrentLanguage As Language
    End Structure

    ''' <summary>
    ''' NotStarted = 0 is the default, so a fresh Status reads as not started rather than complete.
    ''' </summary>
    Public Enum Status
        NotStarted
        InProgress
        Complete
        Cancelled
    End Enum

    ''' <summary>
    ''' None = 0 comes before OK = 1, so a VSTResult that was never set stays distinguishable from a
    ''' successful one.
    ''' </summary>
    Public Enum VSTResult
        None
        OK
        Cancel
        Abort
        NoSummary
        BadExtension
        NoPrintSetting
        DuplicatedName
    End Enum

    ''' <summary>
    ''' Holds 31 members, C1PDF = 0 through SheetSystat = 30. Prefixes do not form contiguous
    ''' ranges: SheetHTML to SheetPDF are 7–11, but SheetSPSS to SheetSystat resume at 24–30 after
    ''' the Script members. A range test such as SheetHTML &lt;= x &lt;= SheetPDF would therefore
    ''' miss SheetSPSS.
    ''' </summary>
    Public Enum ieMode
        C1PDF
        ReportRTF
        ReportText
        ReportUnicode
        GridExcel
        GridText
        GridXML
        SheetHTML
        SheetText
        SheetExcel
        SheetXML
        SheetPDF
        ChartBMP
        ChartEMF
        ChartGIF
        ChartJPEG
        ChartPNG
        ChartTIFF
        ChartWMF
        ChartText
        ScriptText
        ScriptHTML
        ScriptXML
        ScriptRTF
        SheetSPSS
        SheetSAS
        SheetMinitab
        SheetDBase
        SheetStata
        SheetEpiInfo
        SheetSystat
    End Enum


End Module

''' <summary>
''' Wraps one FarPoint AlternatingRow so that its style settings can be edited as ordinary
''' properties. Each property forwards to m_owner, which must be non-null before any property is
''' touched.
''' </summary>
Public Class VSTAlternatingRow

    ''' <summary>
    ''' The wrapped alternating row. Every property except Index reads and writes through it.
    ''' </summary>
    Private m_owner As AlternatingRow
    ''' <summary>
    ''' The New SheetView initializer runs in both constructors before the constructor body. The
    ''' first constructor then overwrites it with shv, and the second uses the fresh sheet itself.
    ''' </summary>
    Private m_sheet As New SheetView

    ''' <summary>
    ''' Stores both arguments as given, without checks. If owner is Nothing, every property access
    ''' later throws NullReferenceException.
    ''' </summary>
    Public Sub New(owner As AlternatingRow, shv As SheetView)
        MyBase.New()
        Me.m_owner = owner
        Me.m_sheet = shv
    End Sub

    ''' <summary>
    ''' Works on the SheetView created by the field initializer, not on any sheet from outside.
    ''' Raising AlternatingRows.Count adds one alternating row, and the last index is then taken as
    ''' the owner. For example, if Count was 2, it becomes 3 and the wrapper owns
    ''' AlternatingRows(2).
    ''' </summary>
    Public Sub New()
        Me.m_sheet.AlternatingRows.Count += 1
        Me.m_owner = Me.m_sheet.AlternatingRows(Me.m_sheet.AlternatingRows.Count - 1)
    End Sub

    ''' <summary>
    ''' The color is held by the owner, not by this wrapper. Two wrappers around the same
    ''' AlternatingRow show each other's changes.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the background color for cells in this alternating row.")>
    Public Property BackColor() As Color
        Get
            Return Me.m_owner.BackColor
        End Get
        Set(ByVal value As Color)
            Me.m_owner.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Being Private, this property is reachable only from inside the class. Its attributes do not
    ''' bring it into a public property list.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the border for cells in this alternating row.")>
    Private Property Border() As FarPoint.Win.IBorder
        Get
            Return Me.m_owner.Border
        End Get
        Set(ByVal value As FarPoint.Win.IBorder)
            Me.m_owner.Border = value
        End Set
    End Property


    ''' <summary>
    ''' Forwards to the owner's CanFocus flag unchanged. The wrapper adds no default and keeps no
    ''' copy.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets whether the user can set focus to the cell using the keyboard or mouse for cells in this row.")>
    Public Property CanFocus() As Boolean
        Get
            Return Me.m_owner.CanFocus
        End Get
        Set(ByVal value As Boolean)
            Me.m_owner.CanFocus = value
        End Set
    End Property


    ''' <summary>
    ''' Forwards the CellPadding value to and from the owner as is.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the amount of space, in pixels, to cell padding in cells of the alternating row(s).")>
    Public Property CellPadding() As CellPadding
        Get
            Return Me.m_owner.CellPadding
        End Get
        Set(ByVal value As CellPadding)
            Me.m_owner.CellPadding = value
        End Set
    End Property

    ''' <summary>
    ''' The Font object is handed straight to the owner. Replacing the font means assigning a new
    ''' Font here.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default font for text in cells in this alternating row.")>
    Public Property Font() As Font
        Get
            Return Me.m_owner.Font
        End Get
        Set(ByVal value As Font)
            Me.m_owner.Font = value
        End Set
    End Property

    <Category("Misc"), Description("Gets or sets the text color for cells in this alternating row.")>
    Public Property ForeColor() As Color
        Get
            Return Me.m_owner.ForeColor
        End Get
        Set(ByVal value As Color)
            Me.m_owner.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the FarPoint CellHorizontalAlignment enum directly, so the allowed values are exactly
    ''' that enum's members.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the horizontal alignment for text in the cells in this alternating row.")>
    Public Property HorizontalAlignment() As CellHorizontalAlignment
        Get
            Return Me.m_owner.HorizontalAlignment
        End Get
        Set(ByVal value As CellHorizontalAlignment)
            Me.m_owner.HorizontalAlignment = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only because the position is reported by the owner. For a wrapper built by the
    ''' parameterless constructor, it refers to the row that constructor added at Count - 1.
    ''' </summary>
    <Category("Misc"), Description("Gets the index of this alternating row.")>
    Public ReadOnly Property Index() As Integer
        Get
            Return Me.m_owner.Index
        End Get
    End Property

    ''' <summary>
    ''' Forwards the owner's Locked flag unchanged.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets whether cells in this alternating row are marked as locked.")>
    Public Property Locked() As Boolean
        Get
            Return Me.m_owner.Locked
        End Get
        Set(ByVal value As Boolean)
            Me.m_owner.Locked = value
        End Set
    End Property

    <Category("Misc"), Description("Gets or sets the default color for the note indicator for cells in this row.")>
    Public Property NoteIndicatorColor() As Color
        Get
            Return Me.m_owner.NoteIndicatorColor
        End Get
        Set(ByVal value As Color)
            Me.m_owner.NoteIndicatorColor = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the FarPoint NoteIndicatorPosition enum, so the allowed values are that enum's members.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the position of the note indicator for cells in this row.")>
    Public Property NoteIndicatorPosition() As NoteIndicatorPosition
        Get
            Return Me.m_owner.NoteIndicatorPosition
        End Get
        Set(ByVal value As NoteIndicatorPosition)
            Me.m_owner.NoteIndicatorPosition = value
        End Set
    End Property


    ''' <summary>
    ''' Size is a structure, so the getter returns a copy. To change the width or height, assign a
    ''' whole new Size, because the returned value cannot be edited in place.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the default size for the note indicator for cells in this row.")>
    Public Property NoteIndicatorSize() As Size
        Get
            Return Me.m_owner.NoteIndicatorSize
        End Get
        Set(ByVal value As Size)
            Me.m_owner.NoteIndicatorSize = value
        End Set
    End Property
    <Category("Misc"), Description("Gets or sets whether the user can set focus to cells in this row using the Tab key.")>
    Public Property TabStop() As Boolean
        Get
            Return Me.m_owner.TabStop
        End Get
        Set(ByVal value As Boolean)
            Me.m_owner.TabStop = value
        End Set
    End Property

    ''' <summary>
    ''' The value is an Integer count of pixels passed to the owner unchanged.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the amount of space, in pixels, to indent text in cells in this row.")>
    Public Property TextIndent() As Integer
        Get
            Return Me.m_owner.TextIndent
        End Get
        Set(ByVal value As Integer)
            Me.m_owner.TextIndent = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the FarPoint CellVerticalAlignment enum directly.
    ''' </summary>
    <Category("Misc"), Description("Gets or sets the vertical alignment for text in the cells in this alternating row.")>
    Public Property VerticalAlignment() As CellVerticalAlignment
        Get
            Return Me.m_owner.VerticalAlignment
        End Get
        Set(ByVal value As CellVerticalAlignment)
            Me.m_owner.VerticalAlignment = value
        End Set
    End Property
End Class

''' <summary>
''' Wraps an FpSpread control so its book-level options can be shown and edited as plain properties.
''' Every property reads and writes the control passed to the constructor.
''' </summary>
Public Class VSTBook
    ''' <summary>
    ''' The initializer runs before the constructor body, and the only constructor then assigns
    ''' owner. The field therefore always ends up holding the FpSpread that was passed in.
    ''' </summary>
    Private m_owner As FpSpread = New FpSpread()
    ''' <summary>
    ''' Takes the control without a null check. A Nothing owner makes each later property access
    ''' throw NullReferenceException.
    ''' </summary>
    Public Sub New(owner As FpSpread)
        Me.m_owner = owner
    End Sub


    <Category("Appearance"), Description("Gets or sets the default Font for sheets in the DataBook.")>
    Public Property Font As Font
        Get
            Return Me.m_owner.Font
        End Get
        Set(value As Font)
            Me.m_owner.Font = value
        End Set
    End Property


    ''' <summary>
    ''' DefaultValue(True) only marks True as the unchanged value in a property list. It does not
    ''' set the control's value.
    ''' </summary>
    <DefaultValue(True), Category("Appearance"), Description("Gets or sets whether a special tab is displayed to allow inserting new sheets.")>
    Public Property TabStripInsertTab() As Boolean
        Get
            Return Me.m_owner.TabStripInsertTab
        End Get
        Set(value As Boolean)
            Me.m_owner.TabStripInsertTab = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(False), Description("Gets or sets whether data can overflow into adjacent empty cells in the DataBook.")>
    Public Property AllowCellOverflow() As Boolean
        Get
            Return Me.m_owner.AllowCellOverflow
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowCellOverflow = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(False), Description("Gets or sets whether to allow the user to move columns.")>
    Public Property AllowColumnMove() As Boolean
        Get
            Return Me.m_owner.AllowColumnMove
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowColumnMove = value
        End Set
    End Property


    ''' <summary>
    ''' The value read and written is the owner's AllowDragDrop flag.
    ''' </summary>
    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether to allow the user to move columns.")>
    Public Property AllowDragDrop() As Boolean
        Get
            Return Me.m_owner.AllowDragDrop
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowDragDrop = value
        End Set
    End Property


    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether to allow the user to drag and fill cells in the component with the contents of a cell or cells.")>
    Public Property AllowDragFill() As Boolean
        Get
            Return Me.m_owner.AllowDragFill
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowDragFill = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(False), Description("Gets or sets whether data can overflow into adjacent empty cells in the component while that cell is in edit mode.")>
    Public Property AllowEditOverflow() As Boolean
        Get
            Return Me.m_owner.AllowEditOverflow
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowEditOverflow = value
        End Set
    End Property


    <Category("Behavior"), DefaultValue(False), Description("Gets or sets whether to allow the user to move rows.")>
    Public Property AllowRowMove() As Boolean
        Get
            Return Me.m_owner.AllowRowMove
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowRowMove = value
        End Set
    End Property


    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether sheets can be moved by drag-dropping the sheet tab.")>
    Public Property AllowSheetMove() As Boolean
        Get
            Return Me.m_owner.AllowSheetMove
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowSheetMove = value
        End Set
    End Property


    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether to allow the user to undo edit operations.")>
    Public Property AllowUndo() As Boolean
        Get
            Return Me.m_owner.AllowUndo
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowUndo = value
        End Set
    End Property


    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether to allow the user to enter formulas in a cell in the DataBook.")>
    Public Property AllowUserFormulas() As Boolean
        Get
            Return Me.m_owner.AllowUserFormulas
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowUserFormulas = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether the user can scale the display of the DataBook using the Ctrl key and the mouse wheel.")>
    Public Property AllowUserZoom() As Boolean
        Get
            Return Me.m_owner.AllowUserZoom
        End Get
        Set(value As Boolean)
            Me.m_owner.AllowUserZoom = value
        End Set
    End Property


    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether the component handles the shortcut keys for Clipboard actions.")>
    Public Property AutoClipboard() As Boolean
        Get
            Return Me.m_owner.AutoClipboard
        End Get
        Set(value As Boolean)
            Me.m_owner.AutoClipboard = value
        End Set
    End Property

    ''' <summary>
    ''' The value passed in is stored straight into the owner's ButtonDrawMode. DefaultValue(1) only
    ''' affects how a property list marks the value.
    ''' </summary>
    <Category("Behavior"), DefaultValue(1), Description("Gets or sets whether to display buttons in button and combo box cells in the component.")>
    Public Property ButtonDrawMode() As ButtonDrawModes
        Get
            Return Me.m_owner.ButtonDrawMode
        End Get
        Set(value As ButtonDrawModes)
            Me.m_owner.ButtonDrawMode = value
        End Set
    End Property


    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether the cell note indicator appears in cells in the component.")>
    Public Property CellNoteIndicatorVisible() As Boolean
        Get
            Return Me.m_owner.CellNoteIndicatorVisible
        End Get
        Set(value As Boolean)
            Me.m_owner.CellNoteIndicatorVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Forwards the ClipboardOptions value unchanged. The DefaultValue attribute only affects how a
    ''' property list marks it.
    ''' </summary>
    <Category("Behavior"), DefaultValue(3), Description("Gets or sets whether headers are included when data is copied to or pasted from the Clipboard in the DataBook.")>
    Public Property ClipboardOptions() As ClipboardOptions
        Get
            Return Me.m_owner.ClipboardOptions
        End Get
        Set(value As ClipboardOptions)
            Me.m_owner.ClipboardOptions = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether a single cell copied to the Clipboard fills the range when pasted from the Clipboard to the DataBook.")>
    Public Property ClipboardPasteToFill() As Boolean
        Get
            Return Me.m_owner.ClipboardPasteToFill
        End Get
        Set(value As Boolean)
            Me.m_owner.ClipboardPasteToFill = value
        End Set
    End Property
    <Category("Behavior"), DefaultValue(False), Description("Gets or sets whether edit mode remains on for any cell in the component when that cell becomes active.")>
    Public Property EditModePermanent() As Boolean
        Get
            Return Me.m_owner.EditModePermanent
        End Get
        Set(value As Boolean)
            Me.m_owner.EditModePermanent = value
        End Set
    End Property

    ''' <summary>
    ''' The value read and written is the owner's EditModeReplace flag.
    ''' </summary>
    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether edit mode remains on for any cell in the component when that cell becomes active.")>
    Public Property EditModeReplace() As Boolean
        Get
            Return Me.m_owner.EditModeReplace
        End Get
        Set(value As Boolean)
            Me.m_owner.EditModeReplace = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(True), Description("Enables cross-sheet referencing for this DataBook.")>
    Public Property EnableCrossSheetReference() As Boolean
        Get
            Return Me.m_owner.EnableCrossSheetReference
        End Get
        Set(value As Boolean)
            Me.m_owner.EnableCrossSheetReference = value
        End Set
    End Property

    ''' <summary>
    ''' Has a setter as well as a getter. Assigning it replaces the owner's SpreadHScrollBar with
    ''' the object given.
    ''' </summary>
    <Category("Behavior"), Description("Gets horizontal scroll bar.")>
    Public Property HorizontalScrollBar() As SpreadHScrollBar
        Get
            Return Me.m_owner.HorizontalScrollBar
        End Get
        Set(value As SpreadHScrollBar)
            Me.m_owner.HorizontalScrollBar = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether the location of the active cell moves when the user moves the focus to the view using the mouse.")>
    Public Property MoveActiveOnFocus() As Boolean
        Get
            Return Me.m_owner.MoveActiveOnFocus
        End Get
        Set(value As Boolean)
            Me.m_owner.MoveActiveOnFocus = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether the scroll bar aligns with the last row and column of the active sheet in the DataBook.")>
    Public Property ScrollBarMaxAlign() As Boolean
        Get
            Return Me.m_owner.ScrollBarMaxAlign
        End Get
        Set(value As Boolean)
            Me.m_owner.ScrollBarMaxAlign = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(True), Description("Gets or sets whether the displayed scroll bars are based on the entire number of columns and rows in the sheet.")>
    Public Property ScrollBarShowMax() As Boolean
        Get
            Return Me.m_owner.ScrollBarShowMax
        End Get
        Set(value As Boolean)
            Me.m_owner.ScrollBarShowMax = value
        End Set
    End Property

    ''' <summary>
    ''' Forwards the FarPoint ScrollBarTrackPolicy value unchanged in both directions.
    ''' </summary>
    <Category("Behavior"), DefaultValue(3), Description("Gets or sets whether the sheet in the DataBook scrolls when the user moves the scroll box.")>
    Public Property ScrollBarTrackPolicy() As ScrollBarTrackPolicy
        Get
            Return Me.m_owner.ScrollBarTrackPolicy
        End Get
        Set(value As ScrollBarTrackPolicy)
            Me.m_owner.ScrollBarTrackPolicy = value
        End Set
    End Property

    <Category("Behavior"), DefaultValue(3), Description("Gets or sets whether scroll tips appear when the user moves the scroll box in the DataBook.")>
    Public Property ScrollTipPolicy() As ScrollTipPolicy
        Get
            Return Me.m_owner.ScrollTipPolicy
        End Get
        Set(value As ScrollTipPolicy)
            Me.m_owner.ScrollTipPolicy = value
        End Set
    End Property

    ''' <summary>
    ''' Like HorizontalScrollBar, the setter swaps in the SpreadVScrollBar object given.
    ''' </summary>
    <Category("Behavior"), Description("Gets vertical scroll bar.")>
    Public Property VerticalScrollBar() As SpreadVScrollBar
        Get
            Return Me.m_owner.VerticalScrollBar
        End Get
        Set(value As SpreadVScrollBar)
            Me.m_owner.VerticalScrollBar = value
        End Set
    End Property

    ''' <summary>
    ''' No DefaultValue is declared here, unlike TabStripPolicy below. A property list therefore has
    ''' no value to treat as unchanged for this property.
    ''' </summary>
    <Category("Layout"), Description("Gets or sets the location of the tab strip.")>
    Public Property TabStripPlacement() As TabStripPlacement
        Get
            Return Me.m_owner.TabStripPlacement
        End Get
        Set(value As TabStripPlacement)
            Me.m_owner.TabStripPlacement = value
        End Set
    End Property


    <Category("Layout"), DefaultValue(2), Description("Gets or sets the display policy for the sheet tab strip for this DataBook.")>
    Public Property TabStripPolicy() As TabStripPolicy
        Get
            Return Me.m_owner.TabStripPolicy
        End Get
        Set(value As TabStripPolicy)
            Me.m_owner.TabStripPolicy = value
        End Set
    End Property
    ''' <summary>
    ''' This DefaultValue form converts the string "0.5" to the Double 0.5 through the Double type
    ''' converter. A property list then treats 0.5 as the unchanged value. Any Double set here goes
    ''' to the owner's TabStripRatio without a range check in this class.
    ''' </summary>
    <Category("Layout"), DefaultValue(GetType(Double), "0.5"), Description("Gets or sets the width of the tab strip for this DataBook expressed as a percentage of the overall horizontal scroll bar width.")>
    Public Property TabStripRatio() As Double
        Get
            Return Me.m_owner.TabStripRatio
        End Get
        Set(value As Double)
            Me.m_owner.TabStripRatio = value
        End Set
    End Property

End Class
