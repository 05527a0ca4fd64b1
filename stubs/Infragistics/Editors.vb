' Stand-in for Infragistics.Win.UltraWinEditors: combo, font name, text, numeric, currency, date, check, option set and colour editors.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinEditors
    Public Enum NumericType
        [Integer]
        [Double]
        [Decimal]
    End Enum

    ''' <summary>Combo box whose items are ValueListItems (data value + display text).</summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize
        Public Sub New()
            Items = New ValueListItemsCollection With {.Changed = AddressOf SyncItems}
            MyBase.DropDownStyle = ComboBoxStyle.DropDown
        End Sub
        Public Shadows ReadOnly Property Items As ValueListItemsCollection
        Private syncing As Boolean
        Private Sub SyncItems()
            syncing = True
            Dim sel = SelectedItem
            MyBase.BeginUpdate()
            MyBase.Items.Clear()
            Dim list As IEnumerable(Of ValueListItem) = Items
            Select Case SortStyle
                Case ValueListSortStyle.Ascending : list = Items.OrderBy(Function(i) i.DisplayText)
                Case ValueListSortStyle.Descending : list = Items.OrderByDescending(Function(i) i.DisplayText)
            End Select
            For Each it In list
                MyBase.Items.Add(it)
            Next
            MyBase.EndUpdate()
            If sel IsNot Nothing AndAlso MyBase.Items.Contains(sel) Then MyBase.SelectedItem = sel
            syncing = False
        End Sub
        Private _sort As ValueListSortStyle
        Public Property SortStyle As ValueListSortStyle
            Get
                Return _sort
            End Get
            Set(value As ValueListSortStyle)
                _sort = value : SyncItems()
            End Set
        End Property
        Public Shadows Property DropDownStyle As DropDownStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDownList, DropDownStyle.DropDownList, DropDownStyle.DropDown)
            End Get
            Set(value As DropDownStyle)
                MyBase.DropDownStyle = If(value = DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property
        Public Shadows Property AutoCompleteMode As AutoCompleteMode
        ''' <summary>An index outside the items leaves no item selected.</summary>
        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                MyBase.SelectedIndex = If(value >= 0 AndAlso value < MyBase.Items.Count, value, -1)
            End Set
        End Property
        Public Shadows Property SelectedItem As ValueListItem
            Get
                Return TryCast(MyBase.SelectedItem, ValueListItem)
            End Get
            Set(value As ValueListItem)
                MyBase.SelectedItem = value
            End Set
        End Property
        ''' <summary>Data value of the selected item; the text when no item matches.</summary>
        Public Property Value As Object
            Get
                Dim it = SelectedItem
                If it IsNot Nothing Then Return it.DataValue
                If MyBase.DropDownStyle = ComboBoxStyle.DropDownList OrElse Text = "" Then Return Nothing
                Return Text
            End Get
            Set(value As Object)
                Dim i = Items.IndexOf(value)
                If i >= 0 Then
                    MyBase.SelectedItem = Items(i)
                ElseIf value Is Nothing OrElse IsDBNull(value) Then
                    SelectedIndex = -1
                    If MyBase.DropDownStyle <> ComboBoxStyle.DropDownList Then Text = ""
                Else
                    SelectedIndex = -1
                    If MyBase.DropDownStyle <> ComboBoxStyle.DropDownList Then Text = value.ToString()
                End If
            End Set
        End Property
        Public Property DropDownListWidth As Integer
            Get
                Return DropDownWidth
            End Get
            Set(value As Integer)
                If value > 0 Then DropDownWidth = value
            End Set
        End Property
        Public Property ShowOverflowIndicator As Boolean
        Public Property Appearance As New Appearance
        Public Property ItemAppearance As New Appearance
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        ''' <summary>
        ''' NullText is only stored and is never drawn when the combo is empty, whereas Infragistics
        ''' shows it when the value is null.
        ''' </summary>
        Public Property NullText As String
        Public Property UseOsThemes As DefaultableBoolean
        Public Property UseAppStyling As Boolean = True
        ''' <summary>
        ''' LimitToList is only stored, so typed text that matches no item still becomes Value.
        ''' Infragistics does not accept text outside the list when this is true.
        ''' </summary>
        Public Property LimitToList As Boolean
        Public Property ValueList As ValueList
        Public Event ValueChanged As EventHandler
        Public Event SelectionChanged As EventHandler
        Public Event BeforeDropDown As CancelEventHandler
        Public Event AfterDropDown As EventHandler
        Public Event AfterCloseUp As EventHandler
        Private lastValue As Object = New Object
        Private Sub CheckValue()
            If syncing Then Return
            If initializing Then lastValue = Value : Return
            Dim v = Value
            If Object.Equals(v, lastValue) Then Return
            lastValue = v
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If syncing Then Return
            If Not initializing Then RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            CheckValue()
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            CheckValue()
        End Sub
        Protected Overrides Sub OnDropDown(e As EventArgs)
            Dim c As New CancelEventArgs
            ' Handlers can set Cancel in BeforeDropDown, but the flag is never read and the list
            ' opens anyway. In Infragistics a cancelled BeforeDropDown keeps the list closed.
            RaiseEvent BeforeDropDown(Me, c)
            MyBase.OnDropDown(e)
            RaiseEvent AfterDropDown(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnDropDownClosed(e As EventArgs)
            MyBase.OnDropDownClosed(e)
            RaiseEvent AfterCloseUp(Me, EventArgs.Empty)
        End Sub
        ''' <summary>Opens the drop-down list.</summary>
        Public Shadows Sub DropDown()
            DroppedDown = True
        End Sub
        Public Sub CloseUp()
            DroppedDown = False
        End Sub
        Public Function IsItemInList() As Boolean
            Return SelectedItem IsNot Nothing
        End Function
        Private initializing As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
        End Sub
    End Class

    ''' <summary>Combo box listing the installed font families.</summary>
    Public Class UltraFontNameEditor
        Inherits UltraComboEditor
        Public Sub New()
            Try
                For Each f In FontFamily.Families
                    Items.Add(f.Name, f.Name)
                Next
            Catch
            End Try
        End Sub
    End Class

    ''' <summary>Button shown inside an editor.</summary>
    Public Class EditorButton
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Property Key As String = ""
        Public Property Text As String = "..."
        Public Property Appearance As New Appearance
        Public Property Tag As Object
        Public Property Visible As Boolean = True
    End Class

    Public Class EditorButtonEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton, context As Object)
            Me.Button = button : Me.Context = context
        End Sub
        Public ReadOnly Property Button As EditorButton
        Public ReadOnly Property Context As Object
        Public Property Cancel As Boolean
    End Class
    Public Delegate Sub EditorButtonEventHandler(sender As Object, e As EditorButtonEventArgs)

    ''' <summary>Buttons of an editor; each added one shows as a small button docked at the editor's right.</summary>
    Public Class EditorButtonsCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
        Private ReadOnly owner As UltraTextEditor
        Friend Sub New(owner As UltraTextEditor)
            Me.owner = owner
        End Sub
        Public Overloads Function Add(key As String) As EditorButton
            Dim b As New EditorButton(key)
            Add(b)
            Return b
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            ' Every button is docked on the right, including those added through ButtonsLeft,
            ' which Infragistics shows at the editor's left side. Removing an entry also leaves
            ' its button on the editor, because only insertion is overridden. The entry's Visible
            ' flag and any Text set after adding are never applied to the button.
            Dim btn As New Button With {.Text = item.Text, .Dock = DockStyle.Right, .Width = 22, .Cursor = Cursors.Default}
            Dim img = item.Appearance.GetImage()
            If img IsNot Nothing Then btn.Image = img : btn.Text = ""
            AddHandler btn.Click, Sub() owner.OnEditorButtonClick(item)
            owner.Controls.Add(btn)
        End Sub
    End Class

    ''' <summary>Text editor on TextBox.</summary>
    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize
        Public Sub New()
            ButtonsRight = New EditorButtonsCollection(Me)
            ButtonsLeft = New EditorButtonsCollection(Me)
        End Sub
        Public ReadOnly Property ButtonsRight As EditorButtonsCollection
        Public ReadOnly Property ButtonsLeft As EditorButtonsCollection
        Public Property Scrollbars As ScrollBars
            Get
                Return MyBase.ScrollBars
            End Get
            Set(value As ScrollBars)
                MyBase.ScrollBars = value
            End Set
        End Property
        Public Shadows Property BorderStyle As UIElementBorderStyle
            Get
                Return If(MyBase.BorderStyle = Windows.Forms.BorderStyle.None, UIElementBorderStyle.None, UIElementBorderStyle.Solid)
            End Get
            Set(value As UIElementBorderStyle)
                MyBase.BorderStyle = If(value = UIElementBorderStyle.None, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Public Property ShowOverflowIndicator As Boolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Property Appearance As New Appearance
        Public Property NullText As String
        Public Property AlwaysInEditMode As Boolean
        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            End Set
        End Property
        Public Event ValueChanged As EventHandler
        Public Event EditorButtonClick As EditorButtonEventHandler
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
        Friend Sub OnEditorButtonClick(b As EditorButton)
            RaiseEvent EditorButtonClick(Me, New EditorButtonEventArgs(b, Nothing))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Numeric editor on NumericUpDown; Value is an Integer or a Double after NumericType.</summary>
    Public Class UltraNumericEditor
        Inherits NumericUpDown
        Implements ISupportInitialize
        Public Sub New()
            Minimum = Integer.MinValue : Maximum = Integer.MaxValue
        End Sub
        Private _type As NumericType
        Public Property NumericType As NumericType
            Get
                Return _type
            End Get
            Set(value As NumericType)
                _type = value : UpdateDecimals()
            End Set
        End Property
        Public Property MinValue As Object
            Get
                Return Convert(Minimum)
            End Get
            Set(value As Object)
                Minimum = ToDec(value)
            End Set
        End Property
        Public Property MaxValue As Object
            Get
                Return Convert(Maximum)
            End Get
            Set(value As Object)
                Maximum = ToDec(value)
            End Set
        End Property
        Public Shadows Property Value As Object
            Get
                If Nullable AndAlso MyBase.Text.Trim() = "" Then Return Nothing
                ' Typed text counts once read, as in the editor's own control (kept within the limits).
                ValidateEditText()
                Return Convert(MyBase.Value)
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value).Trim() = "") Then
                    isNull = Nullable
                    If Nullable Then MyBase.Text = ""
                    Return
                End If
                Dim d = ToDec(value)
                isNull = False
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, d))
                UpdateEditText()
            End Set
        End Property
        ' An emptied nullable editor stays empty when the base control rewrites its text (EndInit, new limits).
        Private isNull As Boolean
        Protected Overrides Sub UpdateEditText()
            If isNull Then MyBase.Text = "" Else MyBase.UpdateEditText()
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If MyBase.Text.Trim() <> "" Then isNull = False
            MyBase.OnTextChanged(e)
        End Sub
        ''' <summary>The value as a Decimal, limited to the Decimal range.</summary>
        Friend Shared Function ToDec(value As Object) As Decimal
            Dim d = CDbl(value)
            If Double.IsNaN(d) Then Return 0D
            If d >= 7.9E+28 Then Return Decimal.MaxValue
            If d <= -7.9E+28 Then Return Decimal.MinValue
            Return CDec(value)
        End Function
        Private Function Convert(d As Decimal) As Object
            Select Case NumericType
                Case NumericType.Double : Return CDbl(d)
                Case NumericType.Decimal : Return d
                Case Else : Return CInt(Math.Round(d))
            End Select
        End Function
        Public Property Nullable As Boolean
        Public Property NullText As String
        Private _format As String, _mask As String
        Public Property FormatString As String
            Get
                Return _format
            End Get
            Set(value As String)
                _format = value : UpdateDecimals()
            End Set
        End Property
        ''' <summary>
        ''' In this stub, FormatString and MaskInput only decide DecimalPlaces, by counting the 0, #
        ''' or n signs right after the first point. The mask is not enforced on typing as it is in
        ''' Infragistics.
        ''' </summary>
        Public Property MaskInput As String
            Get
                Return _mask
            End Get
            Set(value As String)
                _mask = value : UpdateDecimals()
            End Set
        End Property
        Private Sub UpdateDecimals()
            If NumericType = NumericType.Integer Then DecimalPlaces = 0 : Return
            For Each f In {_format, _mask}
                If f IsNot Nothing AndAlso f.Contains(".") Then
                    DecimalPlaces = Math.Min(10, f.Substring(f.IndexOf(".") + 1).TakeWhile(Function(ch) ch = "0"c OrElse ch = "#"c OrElse ch = "n"c).Count())
                    Return
                End If
            Next
            DecimalPlaces = 4
        End Sub
        Public Property PromptChar As Char
        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle
        Public Property SpinIncrement As Object
            Get
                Return Convert(Increment)
            End Get
            Set(value As Object)
                Increment = CDec(value)
            End Set
        End Property
        Public Property Appearance As New Appearance
        Public Property ImagePadding As Padding
        Public Property AutoOpen As Boolean
        Public Property ShowOverflowIndicator As Boolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property NumberDecimalDigits As Integer
        Private initializing As Boolean
        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
            MyBase.BeginInit()
        End Sub
        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
            MyBase.EndInit()
            initializing = False
        End Sub
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            If Not initializing Then MyBase.OnValueChanged(e)
        End Sub
    End Class

    ''' <summary>Currency editor: a numeric editor with two decimals.</summary>
    Public Class UltraCurrencyEditor
        Inherits UltraNumericEditor
        Public Sub New()
            NumericType = NumericType.Decimal : DecimalPlaces = 2
        End Sub
    End Class

    ''' <summary>Date editor on DateTimePicker.</summary>
    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property DateTime As Date
            Get
                Return MyBase.Value
            End Get
            Set(value As Date)
                MyBase.Value = value
            End Set
        End Property
        Public Shadows Property Value As Object
            Get
                Return MyBase.Value
            End Get
            Set(value As Object)
                ' Nothing or DBNull is ignored here and the previous date stays. The getter never
                ' returns Nothing, whatever Nullable says, while the Infragistics date editor can
                ' hold and return a null value.
                If value IsNot Nothing AndAlso Not IsDBNull(value) Then MyBase.Value = CDate(value)
            End Set
        End Property
        Private _mask As String
        Public Property MaskInput As String
            Get
                Return _mask
            End Get
            Set(value As String)
                _mask = value
                If String.IsNullOrEmpty(value) Then Return
                Format = DateTimePickerFormat.Custom
                CustomFormat = value.Replace("{date}", Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern).Replace("{time}", Globalization.CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern).Replace("mm/dd/yyyy", "MM/dd/yyyy")
            End Set
        End Property
        Public Property FormatString As String
        Public Property Nullable As Boolean
        Public Property Appearance As New Appearance
        Public Property DropDownButtonDisplayStyle As ButtonDisplayStyle
    End Class

    ''' <summary>Check box.</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize
        Public Shadows Property Appearance As New Infragistics.Win.Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property GlyphInfo As Object
        Public Property Style As EmbeddableElementDisplayStyle
        Public Property Value As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = CBool(value)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A set of radio buttons, one per item, laid out from ItemOrigin downwards, in columns where the height is short.</summary>
    Public Class UltraOptionSet
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
            Items = New ValueListItemsCollection With {.Changed = AddressOf Rebuild}
        End Sub
        Public ReadOnly Property Items As ValueListItemsCollection
        Public Property Appearance As New Appearance
        Public Property ItemAppearance As New Appearance
        Public Property GlyphInfo As Object
        Public Property UseOsThemes As DefaultableBoolean
        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Private _origin As Point, _spacingV As Integer = 2, _spacingH As Integer = 0
        Public Property ItemOrigin As Point
            Get
                Return _origin
            End Get
            Set(value As Point)
                _origin = value : Rebuild()
            End Set
        End Property
        Public Property ItemSpacingVertical As Integer
            Get
                Return _spacingV
            End Get
            Set(value As Integer)
                _spacingV = value : Rebuild()
            End Set
        End Property
        Public Property ItemSpacingHorizontal As Integer
            Get
                Return _spacingH
            End Get
            Set(value As Integer)
                _spacingH = value : Rebuild()
            End Set
        End Property
        Private _checked As Integer = -1
        Private building As Boolean
        Private Sub Rebuild()
            building = True
            SuspendLayout()
            Controls.Clear()
            For i = 0 To Items.Count - 1
                Dim idx = i
                Dim rb As New RadioButton With {.Text = Items(i).DisplayText, .AutoSize = True, .Checked = (i = _checked), .Tag = Items(i), .Enabled = Enabled}
                AddHandler rb.CheckedChanged, Sub(s, e)
                                                  If Not building AndAlso rb.Checked Then CheckedIndex = idx
                                              End Sub
                Controls.Add(rb)
            Next
            Arrange()
            ResumeLayout()
            building = False
        End Sub
        ''' <summary>Places the items downwards from ItemOrigin in as few columns as the height allows, the vertical
        ''' spacing narrowed where it would push an item out.</summary>
        Private Sub Arrange()
            Dim n = Controls.Count
            If n = 0 Then Return
            Dim h = Controls(0).PreferredSize.Height, room = ClientSize.Height - _origin.Y - 2
            Dim rows = n
            Do While rows > 1 AndAlso rows * h > room
                rows -= 1
            Loop
            rows = CInt(Math.Ceiling(n / Math.Ceiling(n / rows)))
            Dim gap = If(rows > 1, Math.Max(0, Math.Min(_spacingV, (room - rows * h) \ (rows - 1))), 0)
            Dim x = _origin.X + 2, w = 0
            For i = 0 To n - 1
                If i > 0 AndAlso i Mod rows = 0 Then x += w + _spacingH : w = 0
                Controls(i).Bounds = New Rectangle(New Point(x, _origin.Y + 2 + (i Mod rows) * (h + gap)), Controls(i).PreferredSize)
                w = Math.Max(w, Controls(i).Width)
            Next
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Arrange()
        End Sub
        Public Property CheckedIndex As Integer
            Get
                Return _checked
            End Get
            Set(value As Integer)
                ' Kept even beyond the items: designers set it before adding them.
                If value = _checked Then Return
                _checked = value
                building = True
                For i = 0 To Controls.Count - 1
                    CType(Controls(i), RadioButton).Checked = (i = value)
                Next
                building = False
                If Not initializing Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property CheckedItem As ValueListItem
            Get
                Return If(_checked < 0 OrElse _checked >= Items.Count, Nothing, Items(_checked))
            End Get
            Set(value As ValueListItem)
                CheckedIndex = Items.IndexOf(value)
            End Set
        End Property
        Public Property Value As Object
            Get
                Return CheckedItem?.DataValue
            End Get
            Set(value As Object)
                CheckedIndex = Items.IndexOf(value)
            End Set
        End Property
        Public Event ValueChanged As EventHandler
        Private initializing As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
        End Sub
    End Class

    ''' <summary>Colour picker: a swatch button that opens the colour dialog.</summary>
    Public Class UltraColorPicker
        Inherits Button
        Implements ISupportInitialize
        Private _color As Color = Color.Black
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                If value = _color Then Return
                _color = value : Invalidate()
                If initializing Then Return
                RaiseEvent ColorChanged(Me, EventArgs.Empty)
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Value As Object
            Get
                Return _color
            End Get
            Set(value As Object)
                If TypeOf value Is Color Then Color = CType(value, Color)
            End Set
        End Property
        Public Property Appearance As New Appearance
        Public Property UseOsThemes As DefaultableBoolean
        Public Property AllowEmpty As Boolean
        Public Event ColorChanged As EventHandler
        Public Event ValueChanged As EventHandler
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using dlg As New ColorDialog With {.Color = _color, .FullOpen = True}
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then Color = dlg.Color
            End Using
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(4, 4, Math.Max(1, Height - 8), Math.Max(1, Height - 8))
            Using b As New SolidBrush(_color)
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawRectangle(Pens.Gray, r)
            TextRenderer.DrawText(e.Graphics, If(_color.IsNamedColor, _color.Name, "#" & _color.ToArgb().ToString("X8").Substring(2)), Font, New Point(r.Right + 4, (Height - Font.Height) \ 2), ForeColor)
        End Sub
        Private initializing As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
        End Sub
    End Class
End Namespace
