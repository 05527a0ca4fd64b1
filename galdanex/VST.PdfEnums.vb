' Turns two kinds of content into PDF files with the C1Pdf library: rich text flows through
' equal-width column rectangles page after page, while a grid is cut into image tiles and each
' tile gets its own page, scaled by one shared zoom factor. PdfCreator chooses between these at
' Save by the run-time type of the object given to its constructor, and that constructor already
' builds the grid tiles, so the grid must be in its final state before construction.
' RichTextPdfCreator and FlexPdfCreator each carry one of the two paths on its own. The module
' also holds a localized name lookup for statistical function keys and many enums and structures
' used across the program.
Imports Infragistics.Win
Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports C1.C1Pdf

Partial Public Module VST
    Partial Public Class CommonR
        ''' <summary>
        ''' Members take the implicit values 0 to 20 in declaration order, and Name maps each one to
        ''' a resource string.
        ''' </summary>
        Public Enum RFunction As Integer
            mean
            semean
            var
            sd
            min
            q1
            median
            q3
            max
            skewness
            kurtosis
            nrow
            nobs
            na
            sum
            range
            IQR
            cvar
            tmean
            ss
            mad
        End Enum

        ''' <summary>
        ''' Picks a localized label for m_Key from XVST.mainres by matching the key against each
        ''' member.
        ''' </summary>
        Public ReadOnly Property Name As String
            Get
                Select Case m_Key
                    Case RFunction.kurtosis : Return XVST.mainres.GetString("R.function.name.kurtosis")
                    Case RFunction.max : Return XVST.mainres.GetString("R.function.name.max")
                    Case RFunction.mean : Return XVST.mainres.GetString("R.function.name.mean")
                    Case RFunction.min : Return XVST.mainres.GetString("R.function.name.min")
                    Case RFunction.na : Return XVST.mainres.GetString("R.function.name.na")
                    Case RFunction.nrow : Return XVST.mainres.GetString("R.function.name.nrow")
                    Case RFunction.nobs : Return XVST.mainres.GetString("R.function.name.nobs")
                    Case RFunction.q1 : Return XVST.mainres.GetString("R.function.name.q1")
                    Case RFunction.q3 : Return XVST.mainres.GetString("R.function.name.q3")
                    Case RFunction.sd : Return XVST.mainres.GetString("R.function.name.sd")
                    Case RFunction.semean : Return XVST.mainres.GetString("R.function.name.semean")
                    Case RFunction.skewness : Return XVST.mainres.GetString("R.function.name.skewness")
                    Case RFunction.var : Return XVST.mainres.GetString("R.function.name.var")
                    Case RFunction.median : Return XVST.mainres.GetString("R.function.name.median")
                    Case RFunction.sum : Return XVST.mainres.GetString("R.function.name.sum")
                    Case RFunction.range : Return XVST.mainres.GetString("R.function.name.range")
                    ' The resource key here is "iqrange", not the member name, so renaming the
                    ' member does not need a resource change but renaming the resource does.
                    Case RFunction.IQR : Return XVST.mainres.GetString("R.function.name.iqrange")
                    Case RFunction.cvar : Return XVST.mainres.GetString("R.function.name.cvar")
                    Case RFunction.tmean : Return XVST.mainres.GetString("R.function.name.tmean")
                    Case RFunction.ss : Return XVST.mainres.GetString("R.function.name.ss")
                    Case RFunction.mad : Return XVST.mainres.GetString("R.function.name.mad")
                    ' Reached only when an integer outside the declared members has been cast into
                    ' RFunction, so callers get an empty label instead of an exception.
                    Case Else : Return ""
                End Select
            End Get
        End Property
        Public ReadOnly Property Key As RFunction
            Get
                Return m_Key
            End Get
        End Property
        ''' <summary>
        ''' The key is fixed at construction and cannot be changed later; Name and Key both read it
        ''' back.
        ''' </summary>
        Public Sub New(ByVal Key As RFunction)
            m_Key = Key
        End Sub
    End Class
    ''' <summary>
    ''' Holds the output settings and the source object, then writes either the rich-text report or
    ''' the grid tiles to a PDF when Save is called.
    ''' </summary>
    Public Class PdfCreator
        ''' <summary>
        ''' Starts at 1, and the Columns setter keeps it above zero, so the ReDim in m_SaveRTF
        ''' always has a bound of at least 0.
        ''' </summary>
        Private m_Columns As Integer = 1
        ''' <summary>
        ''' Column rectangles are rebuilt on every rich-text save from the current page size and
        ''' column count.
        ''' </summary>
        Private m_RColumns() As RectangleF
        Private m_Landscape As Boolean
        Private m_CurrentColumn As Integer
        Private m_DocInformation As PdfDocumentInfo
        Private m_PaperKind As Printing.PaperKind = Printing.PaperKind.A4
        Private m_Password As String
        Private m_Selected As Boolean
        ''' <summary>
        ''' The object passed to the constructor; its run-time type decides which path Save takes.
        ''' </summary>
        Private m_Item As Object
        ''' <summary>
        ''' Filled only for grid-like items; it stays Nothing for a report item, which never reaches
        ''' the grid path.
        ''' </summary>
        Private _images As List(Of Image)
        ''' <summary>
        ''' Computed once when page 0 is drawn and reused for every later tile, so all tiles share
        ''' one scale.
        ''' </summary>
        Private _zoom As Single
        Public Property Selected() As Boolean
            Get
                Return m_Selected
            End Get
            Set(ByVal value As Boolean)
                m_Selected = value
            End Set
        End Property
        Public Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property
        Public Property PaperKind() As Printing.PaperKind
            Get
                Return m_PaperKind
            End Get
            Set(ByVal value As Printing.PaperKind)
                m_PaperKind = value
            End Set
        End Property
        Public Property Landscape() As Boolean
            Get
                Return m_Landscape
            End Get
            Set(ByVal value As Boolean)
                m_Landscape = value
            End Set
        End Property
        Public Property DocInformation() As PdfDocumentInfo
            Get
                Return m_DocInformation
            End Get
            Set(ByVal value As PdfDocumentInfo)
                m_DocInformation = value
            End Set
        End Property
        Public Property Columns() As Integer
            Get
                Return m_Columns
            End Get
            Set(ByVal value As Integer)
                ' Zero or negative values are ignored and the previous column count stays in
                ' place.
                If value > 0 Then
                    m_Columns = value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Must be called for index 0 first, because only that call computes _zoom; later calls add
        ''' a new page before drawing, so tile 0 uses the document's first page and every later tile
        ''' gets its own page.
        ''' </summary>
        Private Sub DrawPageImage(pdf As C1PdfDocument, index As Integer)
            ' the current page rectangle
            Dim rc As RectangleF = pdf.PageRectangle
            ' Shrinks the page by 72 units on every side, so width and height each lose 144.
            rc.Inflate(-72, -72)
            ' prepare to draw each page...
            If index = 0 Then
                ' calculate maximum image size
                Dim size As New SizeF
                ' Width and height are maximized separately and may come from different tiles, so
                ' one zoom fits the largest extent in both directions.
                For Each pageImage As Image In _images
                    size.Height = Math.Max(size.Height, pageImage.Height)
                    size.Width = Math.Max(size.Width, pageImage.Width)
                Next
                ' calculate zoom needed to make images fit in page
                Dim sizePage As SizeF = rc.Size
                ' Zoom only ever shrinks tiles: for a 451 by 698 area and a largest tile of 900 by
                ' 500, zx is about 0.501 and zy about 1.396, so zoom becomes 0.501; when both
                ' ratios are 1 or more, tiles keep their size.
                _zoom = 1
                Dim zx As Single = sizePage.Width / size.Width
                Dim zy As Single = sizePage.Height / size.Height
                If zx < 1 OrElse zy < 1 Then
                    _zoom = Math.Min(zx, zy)
                End If
            End If
            ' draw image
            Dim rcImg As RectangleF = rc
            ' The rectangle keeps rc's top-left corner, so every tile is anchored at the
            ' upper-left margin and only its size is scaled.
            Dim img As Image = _images(index)
            rcImg.Width = img.Width * _zoom
            rcImg.Height = img.Height * _zoom
            If index > 0 Then
                pdf.NewPage()
            End If
            pdf.DrawImage(img, rcImg)
        End Sub

        ''' <summary>
        ''' Renders the report form's RichTextBox into columns; document information, paper,
        ''' orientation and password are applied before the page rectangle is read, so the columns
        ''' match the final page shape.
        ''' </summary>
        Private Sub m_SaveRTF(ByVal fileName As String)
            Dim RTF As RichTextBox
            Dim doc As C1PdfDocument = New C1PdfDocument
            ' One rectangle per column, rebuilt each save so a changed column count takes effect.
            ReDim m_RColumns(m_Columns - 1)
            ' Four or more columns force landscape and change the stored setting itself, so the
            ' Landscape property reads True after this save.
            If m_Columns >= 4 Then m_Landscape = True
            doc.Clear()
            With doc.DocumentInfo
                ' DocInformation must already be set, which the constructor does; each field is
                ' copied into the new document's information.
                .Author = DocInformation.Author
                .CreationDate = DocInformation.CreationDate
                .Creator = DocInformation.Creator
                .Keywords = DocInformation.Keywords
                .Producer = DocInformation.Producer
                .Subject = DocInformation.Subject
                .Title = DocInformation.Title
            End With
            doc.PaperKind = PaperKind
            doc.Landscape = Landscape
            ' In Visual Basic a Nothing string also equals "", so an unset password applies no
            ' security.
            If Password <> "" Then
                doc.Security.UserPassword = Password
            End If
            ' Read only after PaperKind and Landscape are set, so the rectangle reflects the final
            ' orientation.
            Dim rc As RectangleF = doc.PageRectangle
            rc.Inflate(-64, -64)
            Dim i As Integer
            ' For a 595 by 842 page, the 64 margin leaves 467 by 714; with two columns each strip
            ' is 233.5 wide, the second is shifted by 233.5, and the extra 20 inset leaves each
            ' column 193.5 by 674.
            For i = 0 To m_Columns - 1
                Dim r As RectangleF = rc
                r.Width = r.Width / m_Columns
                r.Offset(r.Width * i, 0)
                r.Inflate(-20, -20)
                m_RColumns(i) = r
            Next
            m_CurrentColumn = 0
            Dim index As Integer = 0
            ' The cast assumes m_Item is a frmReport, which Save checks before calling this
            ' method.
            RTF = CType(m_Item, galdanex.frmReport).Report
            ' DrawStringRtf returns where the next call must continue; the loop treats
            ' Integer.MaxValue as all text drawn and any smaller value as the position to resume
            ' from.
            Do While index < Integer.MaxValue
                ' Lets the window process messages while a long report is being laid out.
                Application.DoEvents()
                Dim r As RectangleF = m_RColumns(m_CurrentColumn)
                ' Selected chooses between only the highlighted text and the whole report.
                If Selected Then
                    index = doc.DrawStringRtf(RTF.SelectedRtf, RTF.Font, Brushes.Black, r, index)
                Else
                    index = doc.DrawStringRtf(RTF.Rtf, RTF.Font, Brushes.Black, r, index)
                End If
                ' Text is left over, so the next column is used; after the last column the layout
                ' returns to column 0 on a new page.
                If index < Integer.MaxValue Then
                    m_CurrentColumn = m_CurrentColumn + 1
                    If m_CurrentColumn >= m_RColumns.Length Then
                        m_CurrentColumn = 0
                        doc.NewPage()
                    End If
                End If
            Loop

            doc.Save(fileName)
        End Sub

        ''' <summary>
        ''' Draws the tiles in ascending order, which DrawPageImage needs; with no tiles the loop is
        ''' skipped and a document with no drawn content is saved.
        ''' </summary>
        Private Sub m_SaveGrid(fileName As String)
            ' create PDF:
            Dim doc As New C1PdfDocument
            ' draw each page into the PDF:
            For index As Integer = 0 To _images.Count - 1
                DrawPageImage(doc, index)
            Next
            ' done:
            doc.Save(fileName)
        End Sub

        ''' <summary>
        ''' Items of any other type match neither branch, and no file is written.
        ''' </summary>
        Public Sub Save(ByVal filename As String)
            If TypeOf m_Item Is frmReport Then
                m_SaveRTF(filename)
            ElseIf TypeOf m_Item Is frmGrid OrElse TypeOf m_Item Is DataMatrix OrElse TypeOf m_Item Is DataVector Then
                m_SaveGrid(filename)
            End If
        End Sub

        ''' <summary>
        ''' Cuts the grid into tiles: a column band ends at each column whose UserData is "*" or at
        ''' the last column, each band is cut the same way by rows, and every band pair becomes one
        ''' image, ordered down the rows and then across the columns.
        ''' </summary>
        Private Function InitializeC1FlexGrid(ByVal flex As C1FlexGrid) As Boolean
            ' Resets zoom and the tile list so earlier tiles never leak into a new build.
            _zoom = 1
            _images = New List(Of Image)()
            ' la is the first column of the current band; the first band starts after the fixed
            ' columns, so headers are never part of a tile.
            Dim la As Integer = flex.Cols.Fixed
            Dim lb As Integer = flex.Cols.Fixed
            ' With scrollable columns 1 to 5 and "*" on column 2, and rows 1 to 10 with "*" on row
            ' 4, this gives four tiles: rows 1 to 4 by columns 1 to 2, rows 5 to 10 by columns 1
            ' to 2, then the same rows by columns 3 to 5.
            For i As Integer = flex.Cols.Fixed To flex.Cols.Count - 1
                If i = flex.Cols.Count - 1 OrElse (flex.Cols(i).UserData IsNot Nothing AndAlso flex.Cols(i).UserData.ToString = "*") Then
                    lb = i
                    Dim l As Integer = flex.Rows.Fixed
                    Dim u As Integer = flex.Rows.Fixed
                    ' If the grid has no scrollable rows, this loop does not run and that column
                    ' band yields no tiles.
                    For k As Integer = flex.Rows.Fixed To flex.Rows.Count - 1
                        If k = flex.Rows.Count - 1 OrElse (flex.Rows(k).UserData IsNot Nothing AndAlso flex.Rows(k).UserData.ToString = "*") Then
                            u = k
                            ' CreateImage takes the top row, left column, bottom row and right
                            ' column, so a marker row or column is the last one in its tile.
                            Me._images.Add(flex.CreateImage(l, la, u, lb))
                            ' The next row band starts just after the marker row.
                            l = k + 1
                        End If
                    Next
                    ' The next column band starts just after the column that closed this band.
                    la = i + 1
                End If
            Next
            ' The result is always True, so it carries no success information.
            Return True
        End Function

        ''' <summary>
        ''' Settings must be set before Save, while tiles are taken here, so later edits to the grid
        ''' do not show in the PDF.
        ''' </summary>
        Public Sub New(ByVal _item As Object)
            Dim DD As C1PdfDocument = New C1PdfDocument
            ' The document information comes from a new C1PdfDocument with Producer set to the
            ' application's product name, so m_SaveRTF always has a non-null source to copy from.
            DocInformation = DD.DocumentInfo
            DocInformation.Producer = My.Application.Info.ProductName
            m_Item = _item
            If TypeOf _item Is frmGrid Then
                InitializeC1FlexGrid(CType(_item, frmGrid).Grid)
            ElseIf TypeOf _item Is DataMatrix Then
                ' A separate C1FlexGrid is bound to the item's Table only to build tiles; the rows
                ' and columns it holds come from that binding.
                Dim C1Matrix As C1FlexGrid = New C1FlexGrid
                C1Matrix.DataSource = CType(_item, DataMatrix).Table
                InitializeC1FlexGrid(C1Matrix)
            ElseIf TypeOf _item Is DataVector Then
                Dim C1Vector As C1FlexGrid = New C1FlexGrid
                C1Vector.DataSource = CType(_item, DataVector).Table
                InitializeC1FlexGrid(C1Vector)
            End If
        End Sub

    End Class
    ''' <summary>
    ''' Renders a given RichTextBox into a PDF laid out in columns, with the same settings and
    ''' column flow as PdfCreator's report path.
    ''' </summary>
    Public Class RichTextPdfCreator
        Private m_Columns As Integer = 1
        Private m_RColumns() As RectangleF
        ''' <summary>
        ''' Kept from construction and read at Save, so text edited in the box in between is
        ''' included.
        ''' </summary>
        Private m_RTF As RichTextBox
        Private m_Landscape As Boolean
        Private m_CurrentColumn As Integer
        Private m_DocInformation As PdfDocumentInfo
        Private m_PaperKind As Printing.PaperKind = Printing.PaperKind.A4
        Private m_Password As String
        Private m_Selected As Boolean
        Public Property Selected() As Boolean
            Get
                Return m_Selected
            End Get
            Set(ByVal value As Boolean)
                m_Selected = value
            End Set
        End Property
        Public Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property
        Public Property PaperKind() As Printing.PaperKind
            Get
                Return m_PaperKind
            End Get
            Set(ByVal value As Printing.PaperKind)
                m_PaperKind = value
            End Set
        End Property
        Public Property Landscape() As Boolean
            Get
                Return m_Landscape
            End Get
            Set(ByVal value As Boolean)
                m_Landscape = value
            End Set
        End Property
        Public Property DocInformation() As PdfDocumentInfo
            Get
                Return m_DocInformation
            End Get
            Set(ByVal value As PdfDocumentInfo)
                m_DocInformation = value
            End Set
        End Property
        Public Property Columns() As Integer
            Get
                Return m_Columns
            End Get
            Set(ByVal value As Integer)
                ' Zero or negative counts are ignored, which keeps the ReDim in Save valid.
                If value > 0 Then
                    m_Columns = value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Builds a new document on each call with the current settings, lays out the column
        ''' rectangles and flows the RTF through them.
        ''' </summary>
        Public Sub Save(ByVal fileName As String)
            Dim doc As C1PdfDocument = New C1PdfDocument
            ReDim m_RColumns(m_Columns - 1)
            ' This forced landscape persists in m_Landscape after the save.
            If m_Columns >= 4 Then
                m_Landscape = True
            End If
            doc.Clear()
            With doc.DocumentInfo
                .Author = DocInformation.Author
                .CreationDate = DocInformation.CreationDate
                .Creator = DocInformation.Creator
                .Keywords = DocInformation.Keywords
                .Producer = DocInformation.Producer
                .Subject = DocInformation.Subject
                .Title = DocInformation.Title
            End With
            doc.PaperKind = PaperKind
            doc.Landscape = Landscape
            If Password <> "" Then
                doc.Security.UserPassword = Password
            End If
            ' Taken after paper and orientation are set, so column widths follow the final page
            ' shape.
            Dim rc As RectangleF = doc.PageRectangle
            rc.Inflate(-64, -64)
            Dim i As Integer
            For i = 0 To m_Columns - 1
                Dim r As RectangleF = rc
                r.Width = r.Width / m_Columns
                r.Offset(r.Width * i, 0)
                r.Inflate(-20, -20)
                m_RColumns(i) = r
            Next
            m_CurrentColumn = 0
            Dim index As Integer = 0
            ' Resumes each DrawStringRtf call at the index the previous one returned until it
            ' reports Integer.MaxValue.
            Do While index < Integer.MaxValue
                Application.DoEvents()
                Dim r As RectangleF = m_RColumns(m_CurrentColumn)
                If Selected Then
                    index = doc.DrawStringRtf(m_RTF.SelectedRtf, m_RTF.Font, Brushes.Black, r, index)
                Else
                    index = doc.DrawStringRtf(m_RTF.Rtf, m_RTF.Font, Brushes.Black, r, index)
                End If
                ' Moves to the next column, and after the last one to column 0 of a new page.
                If index < Integer.MaxValue Then
                    m_CurrentColumn = m_CurrentColumn + 1
                    If m_CurrentColumn >= m_RColumns.Length Then
                        m_CurrentColumn = 0
                        doc.NewPage()
                    End If
                End If
            Loop
            doc.Save(fileName)
        End Sub
        ''' <summary>
        ''' Seeds document information from a new C1PdfDocument so Save can copy from it even if the
        ''' caller never sets DocInformation.
        ''' </summary>
        Public Sub New(ByVal rtf As RichTextBox)
            m_RTF = rtf
            Dim DD As C1PdfDocument = New C1PdfDocument
            m_DocInformation = DD.DocumentInfo
            With m_DocInformation
                .Producer = My.Application.Info.ProductName
            End With
        End Sub
    End Class
    ''' <summary>
    ''' Exports a C1FlexGrid as one tile image per page, with all tiles scaled by a single zoom that
    ''' fits the largest tile inside the margins.
    ''' </summary>
    Public Class FlexPdfCreator
        Private _images As List(Of Image)
        Private _zoom As Single
        ''' <summary>
        ''' Cuts the grid into tiles right away, using the same "*" UserData markers on rows and
        ''' columns as PdfCreator, so the PDF shows the grid as it was at construction.
        ''' </summary>
        Public Sub New(flex As C1FlexGrid)
            Me._zoom = 1
            Me._images = New List(Of Image)()
            Dim la As Integer = flex.Cols.Fixed
            Dim lb As Integer = flex.Cols.Fixed
            For i As Integer = flex.Cols.Fixed To flex.Cols.Count - 1
                If i = flex.Cols.Count - 1 OrElse (flex.Cols(i).UserData IsNot Nothing AndAlso flex.Cols(i).UserData.ToString = "*") Then
                    lb = i
                    Dim l As Integer = flex.Rows.Fixed
                    Dim u As Integer = flex.Rows.Fixed
                    For k As Integer = flex.Rows.Fixed To flex.Rows.Count - 1
                        If k = flex.Rows.Count - 1 OrElse (flex.Rows(k).UserData IsNot Nothing AndAlso flex.Rows(k).UserData.ToString = "*") Then
                            u = k
                            Me._images.Add(flex.CreateImage(l, la, u, lb))
                            l = k + 1
                        End If
                    Next
                    la = i + 1
                End If
            Next
        End Sub

        ''' <summary>
        ''' Needs index 0 first to compute the shared zoom; later indexes start a new page, so each
        ''' tile gets its own page.
        ''' </summary>
        Private Sub DrawPageImage(pdf As C1PdfDocument, index As Integer)
            ' the current page rectangle
            Dim rc As RectangleF = pdf.PageRectangle
            rc.Inflate(-72, -72)
            ' prepare to draw each page...
            If index = 0 Then
                ' calculate maximum image size
                Dim size As New SizeF
                For Each pageImage As Image In _images
                    size.Height = Math.Max(size.Height, pageImage.Height)
                    size.Width = Math.Max(size.Width, pageImage.Width)
                Next
                ' calculate zoom needed to make images fit in page
                Dim sizePage As SizeF = rc.Size
                _zoom = 1
                ' A zoom of 1 is kept unless a tile is larger than the area inside the 72-unit
                ' margin in width or height.
                Dim zx As Single = sizePage.Width / size.Width
                Dim zy As Single = sizePage.Height / size.Height
                If zx < 1 OrElse zy < 1 Then
                    _zoom = Math.Min(zx, zy)
                End If
            End If
            ' draw image
            Dim rcImg As RectangleF = rc
            Dim img As Image = _images(index)
            rcImg.Width = img.Width * _zoom
            rcImg.Height = img.Height * _zoom
            If index > 0 Then
                pdf.NewPage()
            End If
            pdf.DrawImage(img, rcImg)
        End Sub

        ''' <summary>
        ''' Settings such as paper size or password are not offered here, so the document keeps the
        ''' library defaults.
        ''' </summary>
        Public Sub Save(fileName As String)
            ' create PDF:
            Dim doc As New C1PdfDocument
            ' draw each page into the PDF:
            For index As Integer = 0 To _images.Count - 1
                DrawPageImage(doc, index)
            Next
            ' done:
            doc.Save(fileName)
        End Sub
    End Class
    Public Structure AxisPlot
        Dim X As Integer
        Dim Y As Integer
    End Structure
    Public Enum ColumnDelimiter
        Tab
        Comma
        Semicolon
        Space
        Custom
    End Enum

    Public Enum ColumnFormat As Integer
        Name
        Type
        Width
        Indent
        Resizable
        Visible
        Locked
        NullDisplay
        NegativeRed
        NegativeFormat
        PositiveFormat
        LeadingZero
        SpinButton
        AutoSorting
        AutoFilter
        PageBreak
        HorizontalAlignment
        VerticalAlignment
        TextOrientation
        TextRotationAngle
        WordWrap
        Formula
        DecimalPlaces
        FixedPoint
        CharacterCasing
        CharacterSet
        DropDownButton
        ButtonAlign
        ReadOnly_
        [Static_]
        StringTrim
        Required
        Unique
        IndexedItems
        MisplacedItem
        MaximumValue
        MinimumValue
        ListCheck
        Message
        AcceptsArrowKeys
        AutoCompleteMode
        AutoCompleteSource
        AutoCompleteCustomSource
        AutoFillAutoCompleteCustomSource
        Items
        ItemData
        Editable
        ListAlignment
        ListOffset
        ListWidth
        MaxLength
        DateSeparator
        TimeSeparator
        DateTimeFormat
        MaximumDate
        MaximumTime
        MinimumDate
        MinimumTime
        DateDefault
        TimeDefault
        SpinDecimalIncrement
        SpinIntegerIncrement
        ScrollBars
        FractionDenominatorPrecision
        FractionCustomFormat
        FractionDenominatorDigits
        Multiline
        FractionMode
        FractionRenderOnly
        FractionConvertWholeNumbers
        Separator
        PercentSign
        DecimalSeparator
        CurrencySymbol
        TextFalse
        TextIndeterminate
        TextTrue
        ShowSeparator
        ShowCurrencySymbol
        ThreeState
        SpinWrap
        FactorEditorValue
        DateEditorValue
    End Enum

    ''' <summary>
    ''' Each value is a separate bit, so types can be combined with Or; Text Or Number gives
    ''' &amp;HC, and since None is &amp;H1, a value of 0 matches no member.
    ''' </summary>
    Public Enum ColumnType As Integer
        None = &H1
        Empty = &H2
        Text = &H4
        Number = &H8
        Factor = &H10
        DateTime = &H20
        Percentage = &H40
        Currency = &H80
        General = &H100
        CheckBox = &H200
        Mask = &H400
    End Enum
    ''' <summary>
    ''' The explicit values 0 to 11 also serve as the keys of the Events dictionary in Preferences.
    ''' </summary>
    Public Enum CommonSound
        none = 0
        newerror = 1
        autolevel = 2
        protect = 3
        badlevel = 4
        newreport = 5
        newline = 6
        newpage = 7
        required = 8
        duplicated = 9
        unlisted = 10
        InvalidCellValue = 11
    End Enum

    Public Enum DataClass As Integer
        Matrix
        Vector
        Functions
        Polynomial
    End Enum
    Public Enum DistanceFunction As Integer
        CityBlock
        Euclidean
        Maximum
        Power
        SquaredEuclidean
    End Enum
    Public Enum DocumentClass As Integer
        Book
        Chart
        Report
        Script
        Sheet
        Column
        Matrix
        Vector
        Functions
        Polynomial
        Misc
        Grid
        Web
        Command
        ErrorList
        History
    End Enum
    ''' <summary>
    ''' All is 0 even though it is declared last, so code that loops over values 1 to 9 never
    ''' includes it.
    ''' </summary>
    Public Enum FunctionType As Integer
        DateTime = 1
        Engineering = 2
        Financial = 3
        Information = 4
        Logical = 5
        Lookup = 6
        Mathematic = 7
        Statistic = 8
        Text = 9
        All = 0
    End Enum
    Public Enum GLM_Family As Integer
        gaussian
        binomial
        Gamma
        inverse_gaussian
        poisson
        quasi
        quasibinomial
        quasipoisson
    End Enum
    Public Enum GLM_Link As Integer
        inv_mu2
        cauchit
        cloglog
        identity
        inverse
        log
        logit
        probit
        sqrt
    End Enum
    Public Enum GLM_Variance As Integer
        constant
        mu1mu
        mu
        mu2
        mu3
    End Enum
    Public Enum HelpTab As Integer
        Contents
        Index
        Search
        IndexResults
        SearchResults
    End Enum

    Public Enum Language
        English
        French
    End Enum
    Public Enum LinkageFunction As Integer
        SSingle
        Complete
        Average
        WeightedAverage
        Centroid
        Median
        Ward
    End Enum
    ''' <summary>
    ''' The explicit values 0 to 2 fix the stored numbers, so reordering members does not change
    ''' saved settings.
    ''' </summary>
    Public Enum MisplacedItem As Integer
        Allow = 0
        Disallow = 1
        AutoAdd = 2
    End Enum
    Public Enum OptionItem
        General
        Formulas
        Spelling
        Language
        Advanced
        DataBook
        TextFiles
        Sound
        Events
        Customize
        Resources
    End Enum
    Public Enum OutputStatut
        IsExisting
        IsNew
        IsNothing
    End Enum
    ''' <summary>
    ''' As a structure it is copied on assignment, but its Dictionary, Hashtable, Font and Encoding
    ''' fields are references, so copies still share those objects.
    ''' </summary>
    Public Structure Preferences
        Dim ShowHorizontalGridLine As Boolean
        Dim ShowVerticalGridLine As Boolean
        Dim ShowAlternatingRow As Boolean
        Dim FormattedData As Boolean
        Dim Starting As Starting
        Dim ErrorListShow As Boolean
        Dim ErrorShowDetail As Boolean
        Dim Events As Dictionary(Of CommonSound, XEvent)
        Dim NumericFormat As String
        Dim StringMissingValue As String
        Dim ViewRightPane As Boolean
        Dim ReportHeaderShow As Boolean
        Dim AutoAddColumn As Boolean
        Dim AutoAddRow As Boolean
        Dim AdvancedColumnAutoComplete As Infragistics.Win.AutoCompleteMode
        Dim InsertPageBreak As Boolean
        Dim MaxLineCount As Integer
        Dim AdvancedPreserveUnformattedData As Boolean
        Dim PinFormattedData As Boolean
        Dim AdvancedIndexFactor As Boolean
        Dim TrackChartMouse As Boolean
        Dim ShowChartMousePointerCross As Boolean
        Dim MRUListRecord As Integer
        Dim MaxGroupVariables As Integer
        Dim DecimalPLaces As Integer
        Dim MaxUniqueValues As Integer
        Dim MoveSelectionAfterValidation As Boolean
        Dim EnterAction As CommonAction.DataBookAction
        Dim SoftwareChecking As Boolean
        Dim AutoAdvance As Boolean
        Dim ShowRowSelector As Boolean
        Dim TabbedMdi As Boolean
        Dim TipOfDay As Integer
        Dim AutoCorrections As Hashtable
        Dim TextImportVariableDelimiter As String
        Dim TextImportIncludeHeaders As FarPoint.Win.Spread.Model.IncludeHeaders
        Dim TextImportCaseDelimiter As String
        Dim TextImportEncoding As System.Text.Encoding
        Dim TextExportVariableDelimiter As String
        Dim TextExportIncludeHeaders As FarPoint.Win.Spread.Model.IncludeHeaders
        Dim TextExportCaseDelimiter As String
        Dim TextExportFileFlags As FarPoint.Win.Spread.TextFileFlags
        Dim ValidationRequired As Boolean
        Dim ValidationList As Boolean
        Dim ValidationUnique As Boolean
        Dim ValidationAutoComplet As Boolean
        Dim ValidationDisallow As Boolean
        Dim ValidationAutoAdd As Boolean
        Dim CMDForeColor As Color
        Dim CMDBackColor As Color
        Dim CMDPromptString As String
        Dim CMDFont As Font
        Dim REcho As Boolean
        Dim RMaxDeparseLength As Integer
        Dim RStringMissingValue As String
        Dim SpellAllowCapitalizedWords As Boolean
        Dim SpellAllowCaseInsensitiveSuggestions As Boolean
        Dim SpellAllowWordsWithDigits As Boolean
        Dim SpellAllowMixedCase As Boolean
        Dim SpellAllowXml As Boolean
        Dim SpellCheckCompoundWords As Boolean
        Dim SpellCheckHyphenatedText As Boolean
        Dim SpellSeparateHyphenWords As Boolean
        Dim SpellSuggestSplitWords As Boolean
        Dim SpellIncludeUserDictionaryInSuggestions As Boolean
        Dim SpellConsiderationRange As Integer
        Dim SpellSplitWordThreshold As Integer
        Dim SpellSuggestionMethod As Integer
    End Structure
    Public Enum Priority As Integer
        Low
        Medium
        High
    End Enum
    ''' <summary>
    ''' None is -1, so it lies outside the pane indexes 0 to 7.
    ''' </summary>
    Public Enum PropertyBookPaneIndex
        None = -1
        CellType = 0
        ColumnFormat = 1
        ColumnHeader = 2
        RowFormat = 3
        RowHeader = 4
        SheetFormat = 5
        PrintInfo = 6
        TabStrip = 7
    End Enum

    Public Enum RAlternative
        TwoSided
        Greater
        Less
    End Enum

End Module
