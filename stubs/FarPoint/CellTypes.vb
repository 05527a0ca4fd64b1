' Stands in for the FarPoint spreadsheet library: cell types (how a cell's value is shown and parsed).
Imports System.Globalization

Namespace FarPoint.Win.Spread.CellType

    Public Interface ICellType
        Function Format(value As Object) As String
        Function Parse(text As String) As Object
    End Interface

    Public Class BaseCellType
        Implements ICellType, ICloneable
        Public Property Name As String
        Public Property Tag As Object
        Public Overridable Function Format(value As Object) As String Implements ICellType.Format
            Return GeneralCellType.FormatGeneral(value)
        End Function
        Public Overridable Function Parse(text As String) As Object Implements ICellType.Parse
            Return GeneralCellType.ParseGeneral(text)
        End Function
        Public Overridable Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function
    End Class

    Public Class GeneralCellType
        Inherits BaseCellType
        Friend Shared Function FormatGeneral(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Decimal Then
                Return CDbl(value).ToString("G15", CultureInfo.CurrentCulture)
            End If
            If TypeOf value Is Date Then Return CDate(value).ToString(If(CDate(value).TimeOfDay.Ticks = 0, "d", "g"), CultureInfo.CurrentCulture)
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function
        Friend Shared Function ParseGeneral(text As String) As Object
            If text Is Nothing Then Return Nothing
            Dim d As Double
            If Double.TryParse(text, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) Then Return d
            Return text
        End Function
    End Class

    Public Class EditBaseCellType
        Inherits BaseCellType
        Public Property MaxLength As Integer = 255
        Public Property PasswordChar As Char
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
        Public Property ScrollBars As ScrollBars
        Public Property [ReadOnly] As Boolean
        Public Property SpinButton As Boolean
        Public Property AcceptsArrowKeys As FarPoint.Win.SuperEdit.AcceptsArrowKeys
        Public Property CharacterCasing As CharacterCasing
        Public Property NullDisplay As String = ""
    End Class

    Public Class TextCellType
        Inherits EditBaseCellType
        ''' <summary>
        ''' Format here returns the value's plain text and ignores PasswordChar, unlike the
        ''' library's text cell, which shows each character as the PasswordChar when one is set.
        ''' </summary>
        Public Overrides Function Format(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function
        Public Overrides Function Parse(text As String) As Object
            Return text
        End Function
    End Class

    Public Class NumberCellType
        Inherits EditBaseCellType
        Public Property DecimalPlaces As Integer = -1
        Public Property MinimumValue As Double = -99999999999999.0
        Public Property MaximumValue As Double = 99999999999999.0
        Public Property ShowSeparator As Boolean
        Public Property LeadingZero As LeadingZero
        Public Property DecimalSeparator As String
        Public Property Separator As String
        Public Property NegativeRed As Boolean
        Public Property FixedPoint As Boolean = True
        Protected Overridable ReadOnly Property Suffix As String
            Get
                Return ""
            End Get
        End Property
        Protected Overridable ReadOnly Property Scale As Double
            Get
                Return 1
            End Get
        End Property
        Public Overrides Function Format(value As Object) As String
            Dim d As Double
            If Not Calc.TryNum(value, d) Then Return GeneralCellType.FormatGeneral(value)
            d *= Scale
            Dim sep = If(ShowSeparator, "#,##0", "0")
            Dim f = If(DecimalPlaces < 0, If(ShowSeparator, "#,##0.##########", "G15"), sep & If(DecimalPlaces > 0, "." & New String("0"c, DecimalPlaces), ""))
            Return d.ToString(f, CultureInfo.CurrentCulture) & Suffix
        End Function
        Public Overrides Function Parse(text As String) As Object
            Dim t = text.Trim()
            Dim cs = CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
            If Suffix <> "" Then t = t.Replace(Suffix.Trim(), "").Trim()
            If cs <> "" Then t = t.Replace(cs, "").Trim()
            Dim d As Double
            If Double.TryParse(t, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d / Scale
            Return If(text = "", Nothing, CObj(text))
        End Function
        ''' <summary>A typed number outside MinimumValue..MaximumValue is not taken.</summary>
        Friend Function InRange(text As String) As Boolean
            Dim v = Parse(text)
            Return Not TypeOf v Is Double OrElse (CDbl(v) >= MinimumValue AndAlso CDbl(v) <= MaximumValue)
        End Function
    End Class

    Public Class CurrencyCellType
        Inherits NumberCellType
        Public Property CurrencySymbol As String
        Public Property ShowCurrencySymbol As Boolean = True
        Public Overrides Function Format(value As Object) As String
            Dim d As Double
            If Not Calc.TryNum(value, d) Then Return GeneralCellType.FormatGeneral(value)
            Dim nf = CType(CultureInfo.CurrentCulture.NumberFormat.Clone(), NumberFormatInfo)
            If CurrencySymbol IsNot Nothing Then nf.CurrencySymbol = CurrencySymbol
            If Not ShowCurrencySymbol Then nf.CurrencySymbol = ""
            Return d.ToString("C" & If(DecimalPlaces < 0, nf.CurrencyDecimalDigits, DecimalPlaces), nf)
        End Function
    End Class

    Public Class PercentCellType
        Inherits NumberCellType
        Public Property PercentSign As String = "%"
        Protected Overrides ReadOnly Property Suffix As String
            Get
                Return " " & PercentSign
            End Get
        End Property
        Protected Overrides ReadOnly Property Scale As Double
            Get
                Return 100
            End Get
        End Property
    End Class

    Public Class DateTimeCellType
        Inherits EditBaseCellType
        Public Property DateTimeFormat As DateTimeFormat = DateTimeFormat.ShortDate
        Public Property Calendar As Calendar
        Public Property CalendarSurroundingDaysColor As Color
        Public Property DateDefault As Date
        Public Property TimeDefault As Date
        Public Property MaximumTime As TimeSpan
        Public Property MinimumTime As TimeSpan
        Public Property MaximumDate As Date = Date.MaxValue
        Public Property MinimumDate As Date = Date.MinValue
        Public Property DropDownButton As Boolean
        Private Function Pattern() As String
            Select Case DateTimeFormat
                Case DateTimeFormat.LongDate : Return "D"
                Case DateTimeFormat.TimeOnly, DateTimeFormat.LongTimePattern : Return "T"
                Case DateTimeFormat.ShortDateWithTime : Return "g"
            End Select
            Return "d"
        End Function
        Public Overrides Function Format(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Dim dt As Date
            If TypeOf value Is Date Then
                dt = CDate(value)
            ElseIf TypeOf value Is Double Then
                dt = Date.FromOADate(CDbl(value))
            ElseIf Not Date.TryParse(value.ToString, dt) Then
                Return value.ToString
            End If
            Return dt.ToString(Pattern(), CultureInfo.CurrentCulture)
        End Function
        Public Overrides Function Parse(text As String) As Object
            Dim dt As Date
            If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, dt) Then Return dt
            Return If(text = "", Nothing, CObj(text))
        End Function
    End Class

    Public Class MaskCellType
        Inherits EditBaseCellType
        ''' <summary>
        ''' Mask is only stored in this stub and neither Format nor Parse uses it, so input and
        ''' display fall back to the general text handling, unlike the library's MaskCellType, which
        ''' holds typed text to the mask.
        ''' </summary>
        Public Property Mask As String
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Property ThreeState As Boolean
        Public Property Caption As String
        Public Property TextTrue As String
        Public Property TextFalse As String
        Public Property TextIndeterminate As String
        Public Overrides Function Format(value As Object) As String
            Dim b = AsBool(value)
            If Caption <> "" Then Return Caption
            Return If(b, If(TextTrue, "True"), If(TextFalse, ""))
        End Function
        Public Overrides Function Parse(text As String) As Object
            Return AsBool(text)
        End Function
        Friend Shared Function AsBool(value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim s = value.ToString.Trim().ToLowerInvariant()
            Return s = "true" OrElse s = "1" OrElse s = "-1" OrElse s = "yes" OrElse s = "oui" OrElse s = "x"
        End Function
    End Class

    ''' <summary>Common part of the list cell types: Items shown, ItemData kept, EditorValue choosing what the cell's value is.</summary>
    Public Class ListCellTypeBase
        Inherits BaseCellType
        Public Property Items As String() = New String() {}
        Public Property ItemData As String() = New String() {}
        Public Property EditorValue As EditorValue = EditorValue.String
        Friend Function IndexOfValue(value As Object) As Integer
            If value Is Nothing Then Return -1
            Dim s = Convert.ToString(value, CultureInfo.InvariantCulture)
            Select Case EditorValue
                Case EditorValue.Index
                    Dim d As Double
                    If Calc.TryNum(value, d) Then Return CInt(d)
                Case EditorValue.ItemData
                    If ItemData IsNot Nothing Then
                        Dim i = Array.IndexOf(ItemData, s)
                        If i >= 0 Then Return i
                    End If
            End Select
            Return If(Items Is Nothing, -1, Array.IndexOf(Items, s))
        End Function
        Friend Function ValueOfIndex(i As Integer) As Object
            If i < 0 OrElse Items Is Nothing OrElse i >= Items.Length Then Return Nothing
            Select Case EditorValue
                Case EditorValue.Index : Return i
                Case EditorValue.ItemData : Return If(ItemData IsNot Nothing AndAlso i < ItemData.Length, ItemData(i), Items(i))
            End Select
            Return Items(i)
        End Function
        Public Overrides Function Format(value As Object) As String
            Dim i = IndexOfValue(value)
            If i >= 0 AndAlso Items IsNot Nothing AndAlso i < Items.Length Then Return Items(i)
            Return GeneralCellType.FormatGeneral(value)
        End Function
        Public Overrides Function Parse(text As String) As Object
            Dim i = If(Items Is Nothing, -1, Array.IndexOf(Items, text))
            Return If(i >= 0, ValueOfIndex(i), If(EditorValue = EditorValue.String, CObj(text), Nothing))
        End Function
    End Class

    Public Class ComboBoxCellType
        Inherits ListCellTypeBase
        Public Property Editable As Boolean
        Public Property ButtonAlign As FarPoint.Win.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Public Property ListAlignment As FarPoint.Win.ListAlignment
        Public Property MaxLength As Integer
        Public Property ListWidth As Integer
        Public Property AcceptsArrowKeys As FarPoint.Win.SuperEdit.AcceptsArrowKeys
    End Class

    Public Class MultiOptionCellType
        Inherits ListCellTypeBase
        Public Property Orientation As FarPoint.Win.RadioOrientation
        Sub New()
            EditorValue = EditorValue.Index
        End Sub
    End Class

    Public Class ListBoxCellType
        Inherits ListCellTypeBase
        Public Property SelectionMode As SelectionMode = SelectionMode.One
        ''' <summary>A multiple choice, an array of item indexes, shows the texts of the chosen items.</summary>
        Public Overrides Function Format(value As Object) As String
            If TypeOf value Is Array Then Return String.Join(", ", CType(value, Array).Cast(Of Object).Select(Function(i) Items.ElementAtOrDefault(Convert.ToInt32(i))))
            Return MyBase.Format(value)
        End Function
    End Class

    Public Class EmptyCellType
        Inherits BaseCellType
        Public Overrides Function Format(value As Object) As String
            Return ""
        End Function
    End Class

End Namespace
