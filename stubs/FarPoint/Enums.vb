' Stands in for the FarPoint spreadsheet library: its enumerations.
Namespace FarPoint.Win
    Public Enum ButtonAlign : Left : Right : End Enum
    Public Enum RadioOrientation : Horizontal : Vertical : End Enum
    Public Enum ListAlignment : Left : Right : End Enum
    Public Enum VisualStyles : Auto : [On] : [Off] : VisualStyleElement : End Enum
    Public Enum TextOrientation : TextHorizontal : TextVertical : TextTopDown : TextVerticalFlipped : TextRotation : TextRotateCustom : End Enum
End Namespace

Namespace FarPoint.Win.SuperEdit
    Public Enum AcceptsArrowKeys : None : Arrows : CtrlArrows : AllArrows : AllArrowsIgnoringMultiline : Caret : All : End Enum
End Namespace

Namespace FarPoint.Win.Spread
    Public Enum CellHorizontalAlignment : General : Left : Center : Right : Justify : Distributed : End Enum
    Public Enum CellVerticalAlignment : General : Top : Center : Bottom : Justify : Distributed : End Enum
    Public Enum OperationMode : Normal : [ReadOnly] : RowMode : SingleSelect : MultiSelect : ExtendedSelect : End Enum
    Public Enum ScrollBarPolicy : AsNeeded : Always : Never : End Enum
    Public Enum TabStripPolicy : AsNeeded : Always : Never : End Enum
    Public Enum TabStripPlacement : Bottom : Top : WithScrollBar : End Enum
    Public Enum GridLineType : None : Flat : Raised : Lowered : End Enum
    Public Enum HeaderAutoText : Blank : Numbers : Letters : End Enum
    <Flags> Public Enum ClipboardOptions : NoHeaders = 0 : OnlyColumnHeaders = 1 : OnlyRowHeaders = 2 : AllHeaders = 3 : End Enum
    <Flags> Public Enum NonEmptyItemFlag : Data = 1 : Style = 2 : Tag = 4 : Sparkline = 8 : End Enum
    <Flags> Public Enum TextFileFlags : None = 0 : ForceCellDelimiter = 1 : IncludeHeaders = 2 : Unformatted = 4 : SaveFormulas = 8 : Footer = 16 : IgnoreHidden = 32 : End Enum
    Public Enum SpreadActions : None : MoveToNextColumn : MoveToNextColumnFirstRow : MoveToNextColumnVisual : MoveToNextColumnWrap : MoveToNextRow : MoveToNextRowFirstColumn : MoveToNextRowWrap : MoveToPreviousColumn : MoveToPreviousColumnFirstRow : MoveToPreviousColumnVisual : MoveToPreviousColumnWrap : MoveToPreviousRow : MoveToPreviousRowFirstColumn : MoveToPreviousRowWrap : End Enum
    Public Enum ButtonDrawModes : Always = 0 : CurrentCell = 1 : CurrentRow = 2 : CurrentColumn = 4 : End Enum
    Public Enum NoteStyle : Hidden : PopupNote : StickyNote : End Enum
    Public Enum NoteIndicatorPosition : TopRight : TopLeft : BottomRight : BottomLeft : End Enum
    Public Enum RangeGroupButtonStyle : Normal : Enhanced : End Enum
    Public Enum ScrollTipPolicy : Off : Vertical : Horizontal : Both : End Enum
    Public Enum ScrollBarTrackPolicy : Off : Vertical : Horizontal : Both : End Enum
    Public Enum EditError : InvalidCell : CellLocked : CellValidationError : ValueOverflow : End Enum
    <Flags> Public Enum SelectionBlockOptions : None = 0 : Cells = 1 : Rows = 2 : Columns = 4 : Sheet = 8 : End Enum
    Public Enum HorizontalPosition : Nearest : Left : Center : Right : End Enum
    Public Enum VerticalPosition : Nearest : Top : Center : Bottom : End Enum
    Public Enum PrintOrientation : Auto : Portrait : Landscape : End Enum
    Public Enum PrintHeader : Inherit : Show : Hide : None : Hide_Empty : End Enum
    Public Enum ZoomFactor : Normal : End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle : A1 : R1C1 : End Enum
    Public Enum MergePolicy : None : Always : Restricted : End Enum
    Public Enum SortIndicator : None : Ascending : Descending : End Enum
    <Flags> Public Enum IncludeHeaders : None = 0 : ColumnHeadersCustomOnly = 1 : RowHeadersCustomOnly = 2 : BothCustomOnly = 3 : End Enum
End Namespace

Namespace FarPoint.Win.Spread.CellType
    Public Enum DateTimeFormat : ShortDate : LongDate : TimeOnly : ShortDateWithTime : UserDefined : ShortDatePattern : LongTimePattern : End Enum
    Public Enum EditorValue : [String] : Index : ItemData : End Enum
    Public Enum LeadingZero : UseRegional : No : Yes : End Enum
End Namespace

Namespace FarPoint.Excel
    <Flags> Public Enum ExcelSaveFlags : NoFlagsSet = 0 : SaveCustomRowHeaders = 1 : SaveCustomColumnHeaders = 2 : NoFormulas = 4 : SaveAsViewed = 8 : DataOnly = 16 : UseOOXMLFormat = 32 : End Enum
End Namespace
