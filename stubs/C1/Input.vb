' Stands in for ComponentOne's C1.Win.C1Input (C1Button, C1NumericEdit, C1DateEdit, value intervals, error settings,
' event arguments), written from the galdanex callers: thin subclasses of Button, TextBox and DateTimePicker.
Namespace C1.Win.C1Input
    Public Enum VisualStyle : Custom : System : Office2007Blue : Office2007Black : Office2007Silver : Office2010Blue : Office2010Black : Office2010Silver : End Enum
    Public Enum ErrorActionEnum : None : ResetValue : SetValueOnError : ThrowException : UseDefault : RestoreText : KeepValue : ErrorMessage : RevertValue : NoDisplayControlValueRestored : ShowMessageBox : Retry : RejectAndSelectText : MaskedErrorRevertSelectAll : End Enum

    Public Class C1Button
        Inherits Button
        ''' <summary>
        ''' Only stored: the control still paints as a plain WinForms Button, whereas the library's
        ''' button draws itself in the chosen visual style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle = VisualStyle.System
        Public Property VisualStyleBaseStyle As VisualStyle = VisualStyle.System
    End Class

    ''' <summary>What the control does when its text does not make a valid value.</summary>
    Public Class ErrorInfo
        Public Property ErrorAction As ErrorActionEnum = ErrorActionEnum.ResetValue
        Public Property ErrorMessage As String = ""
        Public Property ErrorMessageCaption As String = ""
        Public Property ValueOnError As Object
    End Class

    ''' <summary>A range of allowed values, bounds included or not.</summary>
    <System.ComponentModel.TypeConverter(GetType(ValueIntervalConverter))>
    Public Class ValueInterval
        Public Property MinValue As Object
        Public Property MaxValue As Object
        Public Property IncludeMin As Boolean = True
        Public Property IncludeMax As Boolean = True
        Public Property UseMinValue As Boolean = True
        Public Property UseMaxValue As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(minValue As Object, maxValue As Object, includeMin As Boolean, includeMax As Boolean)
            Me.MinValue = minValue : Me.MaxValue = maxValue : Me.IncludeMin = includeMin : Me.IncludeMax = includeMax
        End Sub
        Public Function Contains(v As Double) As Boolean
            If UseMinValue AndAlso MinValue IsNot Nothing Then
                Dim m = CDbl(MinValue)
                If v < m OrElse (v = m AndAlso Not IncludeMin) Then Return False
            End If
            If UseMaxValue AndAlso MaxValue IsNot Nothing Then
                Dim m = CDbl(MaxValue)
                If v > m OrElse (v = m AndAlso Not IncludeMax) Then Return False
            End If
            Return True
        End Function
    End Class
    ''' <summary>Reads an interval of a form's resources written as "min;max" (bounds included).</summary>
    Public Class ValueIntervalConverter
        Inherits System.ComponentModel.TypeConverter
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
            If Not TypeOf value Is String Then Return MyBase.ConvertFrom(context, culture, value)
            Dim b = CStr(value).Split(";"c)
            Return New ValueInterval(Double.Parse(b(0), Globalization.CultureInfo.InvariantCulture), Double.Parse(b(1), Globalization.CultureInfo.InvariantCulture), True, True)
        End Function
    End Class
    Public Class ValueIntervalCollection
        Inherits List(Of ValueInterval)
    End Class
    Public Class PostValidation
        Public Property Intervals As New ValueIntervalCollection
        ''' <summary>True when no interval is set or the value lies in one of them.</summary>
        Public Function Accepts(v As Double) As Boolean
            Return Intervals.Count = 0 OrElse Intervals.Any(Function(i) i.Contains(v))
        End Function
    End Class
    Public Class DropDownCalculator
        Public Property BackColor As Color
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class
    Public Class DropDownCalendar
        Public Property DayNameLength As Integer
    End Class

    Public Class DropDownClosedEventArgs
        Inherits EventArgs
        Public Property Selected As Boolean = True
    End Class
    Public Delegate Sub DropDownClosedEventHandler(sender As Object, e As DropDownClosedEventArgs)
    Public Class UpDownButtonClickEventArgs
        Inherits EventArgs
        Public Property Delta As Integer
        Public Property Done As Boolean
        Public Sub New(delta As Integer)
            Me.Delta = delta
        End Sub
    End Class
    Public Delegate Sub UpDownButtonClickEventHandler(sender As Object, e As UpDownButtonClickEventArgs)
    Public Class ValidationErrorEventArgs
        Inherits EventArgs
        Public Property ErrorInfo As ErrorInfo
        Public Property Text As String
        Public Sub New(info As ErrorInfo, text As String)
            ErrorInfo = info : Me.Text = text
        End Sub
    End Class
    Public Delegate Sub ValidationErrorEventHandler(sender As Object, e As ValidationErrorEventArgs)

    ''' <summary>A text box whose Value is its text.</summary>
    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Overridable Property Value As Object
            Get
                Return Text
            End Get
            Set(v As Object)
                Text = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString)
            End Set
        End Property
        ''' <summary>Commits the typed text to Value; True when it is accepted.</summary>
        Public Overridable Function ValidateText() As Boolean
            ' Always True, with no parsing or check, because Value here is simply Text; the
            ' library's C1TextBox runs its validation before it accepts the text as Value.
            Return True
        End Function
    End Class

    ''' <summary>A text box holding a number of type DataType: Value/DoubleValue, checked against PostValidation on
    ''' leaving; Up/Down keys and the mouse wheel step it by Increment.</summary>
    Public Class C1NumericEdit
        Inherits C1TextBox
        Private m_Value As Object = 0.0
        Private m_Type As Type = GetType(Double)
        Private quiet As Boolean
        Public Event ValueChanged As EventHandler
        Public Event DropDownClosed As DropDownClosedEventHandler
        Public Event UpDownButtonClick As UpDownButtonClickEventHandler
        Public Event ValidationError As ValidationErrorEventHandler
        Public Property ErrorInfo As New ErrorInfo
        Public Property PostValidation As New PostValidation
        ''' <summary>
        ''' Calculator, VisualStyle, AutoOpen, ImagePadding and SpinButtonDisplayStyle are only
        ''' stored. This box shows no drop-down calculator and no spin buttons, which the library's
        ''' control does.
        ''' </summary>
        Public Property Calculator As New DropDownCalculator
        Public Property VisualStyle As VisualStyle = VisualStyle.System
        Public Property VisualStyleBaseStyle As VisualStyle = VisualStyle.System
        Public Property AutoOpen As Boolean = True
        Public Property ImagePadding As Padding
        Public Property AllowNull As Boolean
        Public Property Nullable As Boolean
        Public Property NullString As String = ""
        Public Property PromptChar As Char = "_"c
        Public Property BackGroundColor As Color
        Public Property NumericType As Object
        Public Property SpinButtonDisplayStyle As Object
        Public Property Increment As Double = 1
        Public Property MinValue As Double = Double.NegativeInfinity
        Public Property MaxValue As Double = Double.PositiveInfinity

        Public Sub New()
            Text = "0"
        End Sub
        ''' <summary>The numeric type of Value (Double unless set; whole-number types round).</summary>
        Public Property DataType As Type
            Get
                Return m_Type
            End Get
            Set(v As Type)
                m_Type = If(v, GetType(Double))
                ' The value is converted to the new type without a ValueChanged event.
                If m_Value IsNot Nothing AndAlso Not IsDBNull(m_Value) Then quiet = True : Value = m_Value : quiet = False
            End Set
        End Property
        Public Overrides Property Value As Object
            Get
                Return m_Value
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then
                    m_Value = v
                    MyBase.Text = NullString
                Else
                    Dim d As Double
                    If TypeOf v Is String Then
                        If Not Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Exit Property
                    Else
                        d = Convert.ToDouble(v, CultureInfo.InvariantCulture)
                    End If
                    Try
                        m_Value = Convert.ChangeType(d, m_Type, CultureInfo.InvariantCulture)
                    Catch ex As OverflowException
                        m_Value = d
                    End Try
                    MyBase.Text = Format(Convert.ToDouble(m_Value))
                End If
                If Not quiet Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property DoubleValue As Double
            Get
                If m_Value Is Nothing OrElse IsDBNull(m_Value) Then Return 0
                Return Convert.ToDouble(m_Value)
            End Get
            Set(v As Double)
                Value = v
            End Set
        End Property
        Private Shared Function Format(d As Double) As String
            Return d.ToString(CultureInfo.CurrentCulture)
        End Function
        ''' <summary>True when the text parses to a number that the intervals and Min/MaxValue allow.</summary>
        Private Function TryText(ByRef d As Double) As Boolean
            If Not Double.TryParse(MyBase.Text.Trim, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return False
            Return d >= MinValue AndAlso d <= MaxValue AndAlso PostValidation.Accepts(d)
        End Function
        Public Overrides Function ValidateText() As Boolean
            Return UpdateValueWithCurrentText()
        End Function
        ''' <summary>Commits the current text to Value, applying ErrorInfo when the text is not valid.</summary>
        Public Function UpdateValueWithCurrentText() As Boolean
            Dim d As Double
            If (AllowNull OrElse Nullable) AndAlso MyBase.Text.Trim = NullString Then
                Value = DBNull.Value : Return True
            End If
            If TryText(d) Then
                If m_Value Is Nothing OrElse IsDBNull(m_Value) OrElse Convert.ToDouble(m_Value) <> d Then Value = d Else MyBase.Text = Format(d)
                Return True
            End If
            RaiseEvent ValidationError(Me, New ValidationErrorEventArgs(ErrorInfo, MyBase.Text))
            Select Case ErrorInfo.ErrorAction
                Case ErrorActionEnum.SetValueOnError
                    If ErrorInfo.ValueOnError IsNot Nothing Then Value = ErrorInfo.ValueOnError Else Value = m_Value
                Case ErrorActionEnum.ResetValue, ErrorActionEnum.RevertValue, ErrorActionEnum.UseDefault, ErrorActionEnum.RestoreText
                    Value = m_Value
                Case ErrorActionEnum.None, ErrorActionEnum.KeepValue
                ' ThrowException ends up here and only restores Value. No exception is thrown,
                ' unlike the library, where that action throws.
                Case Else
                    Value = m_Value
            End Select
            ' Only the actions that ask for a message show one; the others act silently.
            If ErrorInfo.ErrorMessage <> "" AndAlso (ErrorInfo.ErrorAction = ErrorActionEnum.ErrorMessage OrElse ErrorInfo.ErrorAction = ErrorActionEnum.ShowMessageBox) Then MessageBox.Show(ErrorInfo.ErrorMessage, ErrorInfo.ErrorMessageCaption)
            Return False
        End Function
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            ' A box out of sight (on a hidden tab or panel), left empty with no value, or in a dialog that is
            ' closing is not validated: Mono's Form.Close validates every nested control.
            Dim f = FindForm()
            If Visible AndAlso Not (MyBase.Text.Trim = "" AndAlso (m_Value Is Nothing OrElse IsDBNull(m_Value))) AndAlso
                f IsNot Nothing AndAlso f.Visible AndAlso Not f.Disposing AndAlso f.DialogResult = DialogResult.None Then UpdateValueWithCurrentText()
            MyBase.OnValidating(e)
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
                Stepping(If(e.KeyCode = Keys.Up, 1, -1)) : e.Handled = True
            ElseIf e.KeyCode = Keys.Enter Then
                UpdateValueWithCurrentText()
            End If
            MyBase.OnKeyDown(e)
        End Sub
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            Stepping(Math.Sign(e.Delta))
            MyBase.OnMouseWheel(e)
        End Sub
        Private Sub Stepping(delta As Integer)
            Dim a As New UpDownButtonClickEventArgs(delta)
            RaiseEvent UpDownButtonClick(Me, a)
            If a.Done Then Return
            Dim d = DoubleValue + delta * Increment
            If d >= MinValue AndAlso d <= MaxValue AndAlso PostValidation.Accepts(d) Then Value = d
        End Sub
        Protected Sub OnDropDownClosed(e As DropDownClosedEventArgs)
            RaiseEvent DropDownClosed(Me, e)
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            ' Because no drop-down exists here, DropDownClosed is raised, with Selected left True,
            ' every time focus leaves the box. The library raises it when its drop-down calculator
            ' closes.
            OnDropDownClosed(New DropDownClosedEventArgs)
        End Sub
    End Class

    ''' <summary>A date picker whose Value is an Object: a date, or DBNull.Value while its check box is cleared
    ''' (setting Nothing or DBNull clears it).</summary>
    Public Class C1DateEdit
        Inherits DateTimePicker
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property ErrorInfo As New ErrorInfo
        Public Property Calendar As New DropDownCalendar
        Public Property AutoOpen As Boolean = True
        Public Property ImagePadding As Padding
        Public Property VisualStyle As VisualStyle = VisualStyle.System
        Public Property VisualStyleBaseStyle As VisualStyle = VisualStyle.System
        Public Sub New()
            ShowCheckBox = True : Checked = False
        End Sub
        Public Shadows Property Value As Object
            Get
                Return If(Checked, CObj(MyBase.Value), DBNull.Value)
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) OrElse Not IsDate(v) OrElse CDate(v) < MinDate OrElse CDate(v) > MaxDate Then
                    Checked = False
                Else
                    MyBase.Value = CDate(v) : Checked = True
                End If
            End Set
        End Property
        ''' <summary>The picker always holds a valid date, so the text is always accepted.</summary>
        Public Function ValidateText() As Boolean
            Return True
        End Function
    End Class
End Namespace
