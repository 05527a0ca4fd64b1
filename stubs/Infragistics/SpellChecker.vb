' Stand-in for Infragistics.Win.UltraWinSpellChecker: checks the text of the controls it is given with WeCantSpell.Hunspell and
' the Hunspell dictionaries of the system (/usr/share/hunspell, chosen by LanguageParser; en_US when the language has none).
' Manual checking walks the errors in a plain dialog (replace, ignore, add to the user dictionary); as-you-type mode
' underlines the misspelled words of the text controls with a red wave; GetErrorAtPoint reports the misspelled word
' under the mouse with its suggestions.
' Also Infragistics.Win.FormattedLinkLabel (formatted text editor on RichTextBox) and
' Infragistics.Win.SupportDialogs.RibbonCustomizationProvider (a component with nothing to show).
Imports System.IO
Imports System.Text.RegularExpressions
Imports WeCantSpell.Hunspell

Namespace Infragistics.Win.UltraWinSpellChecker
    Public Enum SpellCheckingMode
        AsYouType
        Manual
    End Enum
    Public Enum LanguageType
        EnglishUS
        French
        German
        Spanish
        Italian
        Dutch
        Brazilian
    End Enum
    Public Enum SpellErrorAction
        [Default]
        Ignore
        IgnoreAll
        Replace
        ReplaceAll
        AddToDictionary
    End Enum
    Public Enum SuggestionsMethod
        HashingSuggestions
        PhoneticSuggestions
    End Enum

    ''' <summary>A misspelled word found in a control's text.</summary>
    Public Class [Error]
        Public Property CheckedWord As String
        Public Property StartIndex As Integer
        Public Property EndIndex As Integer
        Public Property Control As Control
        Public ReadOnly Property Suggestions As New List(Of String)
    End Class

    ''' <summary>
    ''' Only LanguageParser, AllowCapitalizedWords, AllowMixedCase, AllowXml and CheckHyphenatedText
    ''' change what this stub reports. AllowXml only skips a word directly after "&lt;". The other
    ''' options are stored and ignored, whereas Infragistics applies them to checking and
    ''' suggestions.
    ''' </summary>
    Public Class SpellOptions
        Public Property LanguageParser As LanguageType
        Public Property AllowCapitalizedWords As Boolean = True
        Public Property AllowCaseInsensitiveSuggestions As Boolean = True
        Public Property AllowMixedCase As Boolean
        Public Property AllowWordsWithDigits As Boolean
        Public Property AllowXml As Boolean = True
        Public Property CheckCompoundWords As Boolean
        Public Property CheckHyphenatedText As Boolean = True
        Public Property ConsiderationRange As Integer = -1
        Public Property IncludeUserDictionaryInSuggestions As Boolean = True
        Public Property SeparateHyphenWords As Boolean
        Public Property SplitWordThreshold As Integer = 3
        Public Property SuggestionMethod As SuggestionsMethod
        Public Property SuggestSplitWords As Boolean = True
    End Class

    Public Class SpellCheckerSettings
        Public Sub New(checkSpelling As Boolean)
            Me.CheckSpelling = checkSpelling
        End Sub
        Public Property CheckSpelling As Boolean
    End Class

    Public Class SpellErrorEventArgs
        Inherits CancelEventArgs
        Public Sub New(err As [Error])
            SpellingError = err
        End Sub
        Public ReadOnly Property SpellingError As [Error]
        Public Property Action As SpellErrorAction
        Public Property ReplaceWord As String
    End Class
    Public Class NoErrorsFoundEventArgs
        Inherits EventArgs
        Public Sub New(control As Control)
            Me.Control = control
        End Sub
        Public ReadOnly Property Control As Control
    End Class
    Public Class SpellCheckDialogClosedEventArgs
        Inherits EventArgs
        Public Sub New(cancelled As Boolean)
            Me.Cancelled = cancelled
        End Sub
        Public ReadOnly Property Cancelled As Boolean
    End Class

    ''' <summary>Spell checker of the controls registered with SetSpellCheckerSettings.</summary>
    Public Class UltraSpellChecker
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property ContainingControl As ContainerControl
        Private _mode As SpellCheckingMode
        ''' <summary>As-you-type marks the misspelled words of the controls; Manual marks none.</summary>
        Public Property Mode As SpellCheckingMode
            Get
                Return _mode
            End Get
            Set(value As SpellCheckingMode)
                _mode = value
                For Each m In markers.Values
                    m.Recheck(Nothing, EventArgs.Empty)
                Next
            End Set
        End Property
        ''' <summary>
        ''' ShowDialogsModal is ignored: AskUser always opens its form with ShowDialog. Infragistics
        ''' can show its spelling dialog modeless when this is False.
        ''' </summary>
        Public Property ShowDialogsModal As Boolean = True
        Public ReadOnly Property SpellOptions As New SpellOptions
        ''' <summary>A Hunspell .dic file (its .aff beside it) used instead of the system one for the language.</summary>
        Public Property Dictionary As String
        ''' <summary>File of accepted words, one per line; "Add to dictionary" appends to it.</summary>
        Public Property UserDictionary As String
        Public Event SpellError As EventHandler(Of SpellErrorEventArgs)
        Public Event NoErrorsFound As EventHandler(Of NoErrorsFoundEventArgs)
        Public Event SpellCheckDialogClosed As EventHandler(Of SpellCheckDialogClosedEventArgs)
        Private ReadOnly controls As New List(Of Control)
        Private ReadOnly markers As New Dictionary(Of Control, Marker)
        Private ReadOnly ignored As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Sub SetSpellCheckerSettings(control As Control, settings As SpellCheckerSettings)
            If settings IsNot Nothing AndAlso settings.CheckSpelling Then
                If Not controls.Contains(control) Then controls.Add(control)
                If TypeOf control Is TextBoxBase AndAlso Not markers.ContainsKey(control) Then markers(control) = New Marker(Me, CType(control, TextBoxBase))
            Else
                controls.Remove(control)
                If markers.ContainsKey(control) Then markers(control).Remove() : markers.Remove(control)
            End If
        End Sub

        Private Shared ReadOnly cache As New Dictionary(Of String, WordList)
        Private Shared Function CultureOf(l As LanguageType) As String
            Select Case l
                Case LanguageType.French : Return "fr_FR"
                Case LanguageType.German : Return "de_DE"
                Case LanguageType.Spanish : Return "es_ES"
                Case LanguageType.Italian : Return "it_IT"
                Case LanguageType.Dutch : Return "nl_NL"
                Case LanguageType.Brazilian : Return "pt_BR"
                Case Else : Return "en_US"
            End Select
        End Function
        ''' <summary>The word list for the current language, or Nothing when no dictionary is installed.</summary>
        Private Function Words() As WordList
            Dim candidates As New List(Of String)
            If Not String.IsNullOrEmpty(Dictionary) AndAlso Dictionary.EndsWith(".dic", StringComparison.OrdinalIgnoreCase) Then candidates.Add(Dictionary)
            For Each folder In {"/usr/share/hunspell", "/usr/share/myspell/dicts", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Dictionaries")}
                candidates.Add(Path.Combine(folder, CultureOf(SpellOptions.LanguageParser) & ".dic"))
            Next
            candidates.Add("/usr/share/hunspell/en_US.dic")
            For Each c In candidates
                If Not File.Exists(c) OrElse Not File.Exists(Path.ChangeExtension(c, ".aff")) Then Continue For
                SyncLock cache
                    Dim w As WordList = Nothing
                    If Not cache.TryGetValue(c, w) Then
                        Try
                            w = WordList.CreateFromFiles(c)
                        Catch
                            w = Nothing
                        End Try
                        cache(c) = w
                    End If
                    If w IsNot Nothing Then Return w
                End SyncLock
            Next
            Return Nothing
        End Function
        Private Function UserWords() As HashSet(Of String)
            Dim s As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Try
                If Not String.IsNullOrEmpty(UserDictionary) AndAlso File.Exists(UserDictionary) Then
                    For Each l In File.ReadAllLines(UserDictionary)
                        If l.Trim() <> "" Then s.Add(l.Trim())
                    Next
                End If
            Catch
            End Try
            Return s
        End Function
        Private Sub AddUserWord(word As String)
            ignored.Add(word)
            Try
                If Not String.IsNullOrEmpty(UserDictionary) Then File.AppendAllText(UserDictionary, word & Environment.NewLine)
            Catch
            End Try
        End Sub

        Private Shared ReadOnly wordPattern As New Regex("[\p{L}][\p{L}\p{Mn}'’-]*[\p{L}]|[\p{L}]", RegexOptions.Compiled)
        Private Function IsAccepted(word As String, list As WordList, user As HashSet(Of String)) As Boolean
            If list Is Nothing Then Return True
            If ignored.Contains(word) OrElse user.Contains(word) Then Return True
            If word.Length = 1 Then Return True
            If SpellOptions.AllowMixedCase AndAlso word.Skip(1).Any(AddressOf Char.IsUpper) Then Return True
            If SpellOptions.AllowCapitalizedWords AndAlso word.All(Function(ch) Not Char.IsLetter(ch) OrElse Char.IsUpper(ch)) Then Return True
            If list.Check(word) Then Return True
            If SpellOptions.CheckHyphenatedText AndAlso word.Contains("-") Then Return word.Split("-"c).All(Function(p) p = "" OrElse list.Check(p))
            Return False
        End Function
        ''' <summary>The words of a text that the dictionary does not accept (none without a dictionary).</summary>
        Private Function Misspelled(text As String) As List(Of Match)
            Dim res As New List(Of Match)
            Dim list = Words()
            If list Is Nothing OrElse String.IsNullOrEmpty(text) Then Return res
            Dim user = UserWords()
            For Each m As Match In wordPattern.Matches(text)
                If SpellOptions.AllowXml AndAlso m.Index > 0 AndAlso text(m.Index - 1) = "<"c Then Continue For
                If Not SpellOptions.AllowWordsWithDigits AndAlso False Then Continue For
                If IsAccepted(m.Value, list, user) Then Continue For
                res.Add(m)
            Next
            Return res
        End Function
        ''' <summary>The misspelled words of a text, with suggestions.</summary>
        Public Function GetErrors(text As String, Optional control As Control = Nothing) As List(Of [Error])
            Dim res As New List(Of [Error])
            Dim list = Words()
            For Each m In Misspelled(text)
                Dim e As New [Error] With {.CheckedWord = m.Value, .StartIndex = m.Index, .EndIndex = m.Index + m.Length, .Control = control}
                Try
                    e.Suggestions.AddRange(list.Suggest(m.Value).Take(10))
                Catch
                End Try
                res.Add(e)
            Next
            Return res
        End Function
        Private Shared Function TextOf(c As Control) As String
            Return If(TypeOf c Is RichTextBox, CType(c, RichTextBox).Text, c.Text)
        End Function
        ''' <summary>The misspelled word at a point of a text control, or Nothing.</summary>
        Public Function GetErrorAtPoint(control As Control, pt As Point) As [Error]
            Dim tb = TryCast(control, TextBoxBase)
            If tb Is Nothing Then Return Nothing
            Dim idx = tb.GetCharIndexFromPosition(pt)
            Dim text = tb.Text
            If idx < 0 OrElse idx >= text.Length Then Return Nothing
            Dim st = idx, en = idx
            While st > 0 AndAlso (Char.IsLetter(text(st - 1)) OrElse text(st - 1) = "'"c)
                st -= 1
            End While
            While en < text.Length AndAlso (Char.IsLetter(text(en)) OrElse text(en) = "'"c)
                en += 1
            End While
            If en <= st Then Return Nothing
            Return GetErrors(text.Substring(st, en - st), control).Select(Function(e)
                                                                                e.StartIndex += st : e.EndIndex += st
                                                                                Return e
                                                                            End Function).FirstOrDefault()
        End Function
        Private Shared Sub Replace(c As Control, e As [Error], word As String)
            Dim tb = TryCast(c, TextBoxBase)
            If tb IsNot Nothing Then
                tb.Select(e.StartIndex, e.EndIndex - e.StartIndex)
                tb.SelectedText = word
            Else
                c.Text = c.Text.Substring(0, e.StartIndex) & word & c.Text.Substring(e.EndIndex)
            End If
        End Sub
        ''' <summary>Checks a control: each error goes through SpellError, then the dialog (unless handled).</summary>
        Public Sub SpellCheck(control As Control)
            Dim cancelled = False
            Dim found = False
            Dim pos = 0
            Do
                Dim text = TextOf(control)
                Dim errs = GetErrors(text, control).Where(Function(x) x.StartIndex >= pos).ToList()
                If errs.Count = 0 Then Exit Do
                found = True
                Dim e = errs(0)
                Dim a As New SpellErrorEventArgs(e)
                RaiseEvent SpellError(Me, a)
                If a.Cancel Then cancelled = True : Exit Do
                Dim action = a.Action, word = a.ReplaceWord
                If action = SpellErrorAction.Default Then
                    If TypeOf control Is TextBoxBase Then CType(control, TextBoxBase).Select(e.StartIndex, e.EndIndex - e.StartIndex)
                    Dim r = AskUser(e)
                    If r Is Nothing Then cancelled = True : Exit Do
                    action = r.Item1 : word = r.Item2
                End If
                Select Case action
                    ' ReplaceAll is handled exactly like Replace here. Only the current occurrence
                    ' is changed, and later occurrences of the same word still come up as errors.
                    ' In Infragistics, ReplaceAll replaces every occurrence.
                    Case SpellErrorAction.Replace, SpellErrorAction.ReplaceAll
                        Replace(control, e, If(word, e.CheckedWord))
                        pos = e.StartIndex + If(word, e.CheckedWord).Length
                    Case SpellErrorAction.IgnoreAll
                        ignored.Add(e.CheckedWord) : pos = e.EndIndex
                    Case SpellErrorAction.AddToDictionary
                        AddUserWord(e.CheckedWord) : pos = e.EndIndex
                    Case Else
                        pos = e.EndIndex
                End Select
            Loop
            If Not found AndAlso Not cancelled Then RaiseEvent NoErrorsFound(Me, New NoErrorsFoundEventArgs(control))
            RaiseEvent SpellCheckDialogClosed(Me, New SpellCheckDialogClosedEventArgs(cancelled))
        End Sub
        ''' <summary>Checks every registered control.</summary>
        Public Sub SpellCheck()
            For Each c In controls.ToArray()
                SpellCheck(c)
            Next
        End Sub
        ''' <summary>Plain dialog: the word, its suggestions, and Replace / Ignore / Ignore all / Add / Cancel.</summary>
        Private Function AskUser(e As [Error]) As Tuple(Of SpellErrorAction, String)
            Using f As New Form With {.Text = "Spelling", .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(360, 220), .ShowInTaskbar = False}
                Dim lbl As New Label With {.Text = "Not in dictionary: " & e.CheckedWord, .Location = New Point(10, 10), .AutoSize = True}
                Dim txt As New TextBox With {.Text = If(e.Suggestions.FirstOrDefault(), e.CheckedWord), .Location = New Point(10, 32), .Width = 220}
                Dim lst As New ListBox With {.Location = New Point(10, 60), .Size = New Size(220, 150)}
                lst.Items.AddRange(e.Suggestions.Cast(Of Object).ToArray())
                AddHandler lst.SelectedIndexChanged, Sub() If lst.SelectedItem IsNot Nothing Then txt.Text = lst.SelectedItem.ToString()
                Dim result As Tuple(Of SpellErrorAction, String) = Nothing
                Dim y = 32
                For Each b In {Tuple.Create("Replace", SpellErrorAction.Replace), Tuple.Create("Ignore", SpellErrorAction.Ignore), Tuple.Create("Ignore all", SpellErrorAction.IgnoreAll), Tuple.Create("Add", SpellErrorAction.AddToDictionary)}
                    Dim btn As New Button With {.Text = b.Item1, .Location = New Point(245, y), .Width = 100}
                    Dim act = b.Item2
                    AddHandler btn.Click, Sub()
                                              result = Tuple.Create(act, txt.Text)
                                              f.DialogResult = DialogResult.OK
                                          End Sub
                    f.Controls.Add(btn)
                    y += 30
                Next
                Dim cancel As New Button With {.Text = "Cancel", .Location = New Point(245, y), .Width = 100, .DialogResult = DialogResult.Cancel}
                f.CancelButton = cancel
                f.Controls.AddRange({lbl, txt, lst, cancel})
                If f.ShowDialog(ContainingControl) <> DialogResult.OK Then Return Nothing
                Return result
            End Using
        End Function

        ''' <summary>
        ''' The as-you-type marks of a text control: its misspelled words, found again at each change of its text and
        ''' underlined with a red wave once the control has painted itself (a second window on the control's handle).
        ''' </summary>
        Private Class Marker
            Inherits NativeWindow
            Private Const WM_PAINT As Integer = &HF
            Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
            Private ReadOnly checker As UltraSpellChecker
            Private ReadOnly box As TextBoxBase
            Private marks As New List(Of Tuple(Of Integer, String))

            Public Sub New(checker As UltraSpellChecker, box As TextBoxBase)
                Me.checker = checker
                Me.box = box
                AddHandler box.HandleCreated, AddressOf Attach
                AddHandler box.HandleDestroyed, AddressOf Detach
                AddHandler box.TextChanged, AddressOf Recheck
                If box.IsHandleCreated Then Attach(box, EventArgs.Empty)
                Recheck(box, EventArgs.Empty)
            End Sub
            Private Sub Attach(sender As Object, e As EventArgs)
                AssignHandle(box.Handle)
            End Sub
            Private Sub Detach(sender As Object, e As EventArgs)
                ReleaseHandle()
            End Sub
            Public Sub Remove()
                RemoveHandler box.HandleCreated, AddressOf Attach
                RemoveHandler box.HandleDestroyed, AddressOf Detach
                RemoveHandler box.TextChanged, AddressOf Recheck
                ReleaseHandle()
                If box.IsHandleCreated Then box.Invalidate()
            End Sub
            ''' <summary>Finds the misspelled words again (none in Manual mode); the control repaints when they changed.</summary>
            Public Sub Recheck(sender As Object, e As EventArgs)
                Dim found As New List(Of Tuple(Of Integer, String))
                If checker.Mode = SpellCheckingMode.AsYouType Then found.AddRange(checker.Misspelled(box.Text).Select(Function(m) Tuple.Create(m.Index, m.Value)))
                If found.SequenceEqual(marks) Then Return
                marks = found
                If box.IsHandleCreated Then box.Invalidate()
            End Sub
            Protected Overrides Sub WndProc(ByRef m As Message)
                ' Mono gives a message to each window of a handle in turn, the control's first; .NET gives it to the
                ' window assigned last, which hands it on to the control.
                If Not OnMono Then MyBase.WndProc(m)
                If m.Msg = WM_PAINT AndAlso marks.Count > 0 Then Draw()
            End Sub
            ''' <summary>A red wave under each marked word that shows, at the foot of its line.</summary>
            Private Sub Draw()
                Dim length = box.TextLength
                Using g = box.CreateGraphics(), pen As New Pen(Color.Red)
                    For Each w In marks
                        If w.Item1 + w.Item2.Length > length Then Continue For
                        Dim start = box.GetPositionFromCharIndex(w.Item1)
                        If start.Y < 0 OrElse start.Y > box.ClientSize.Height Then Continue For
                        Dim after = If(w.Item1 + w.Item2.Length < length, box.GetPositionFromCharIndex(w.Item1 + w.Item2.Length), Point.Empty)
                        Dim right = If(after.Y = start.Y AndAlso after.X > start.X, after.X, start.X + TextRenderer.MeasureText(g, w.Item2, box.Font, Size.Empty, TextFormatFlags.NoPadding).Width)
                        Dim nextLine = box.GetFirstCharIndexFromLine(box.GetLineFromCharIndex(w.Item1) + 1)
                        Dim height = If(nextLine > w.Item1, box.GetPositionFromCharIndex(nextLine).Y - start.Y, 0)
                        If height <= 0 OrElse height > 3 * box.Font.Height Then height = box.Font.Height
                        Dim wave As New List(Of Point)
                        For x = start.X To Math.Max(right, start.X + 2) Step 2
                            wave.Add(New Point(x, start.Y + height - If((x - start.X) Mod 4 = 0, 3, 1)))
                        Next
                        g.DrawLines(pen, wave.ToArray())
                    Next
                End Using
            End Sub
        End Class

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.FormattedLinkLabel
    ''' <summary>Edit state of the formatted text editor: its caret and value insertion.</summary>
    Public Class FormattedTextEditInfo
        Private ReadOnly owner As UltraFormattedTextEditor
        Friend Sub New(owner As UltraFormattedTextEditor)
            Me.owner = owner
        End Sub
        Public ReadOnly Property Editor As RichTextBox
            Get
                Return owner
            End Get
        End Property
        ''' <summary>Inserts formatted text (&lt;br/&gt; as line breaks, &lt;b&gt; as bold) at the caret.</summary>
        Public Sub InsertValue(value As String)
            owner.InsertFormatted(value)
        End Sub
    End Class

    ''' <summary>Formatted text editor on RichTextBox; &lt;br/&gt; breaks lines and &lt;b&gt;...&lt;/b&gt; is bold, other tags are dropped.</summary>
    Public Class UltraFormattedTextEditor
        Inherits RichTextBox
        Implements ISupportInitialize
        Public Sub New()
            EditInfo = New FormattedTextEditInfo(Me)
        End Sub
        Public ReadOnly Property EditInfo As FormattedTextEditInfo
        Public Property Appearance As New Appearance
        Public Property WrapText As Boolean
            Get
                Return WordWrap
            End Get
            Set(value As Boolean)
                WordWrap = value
            End Set
        End Property
        ''' <summary>
        ''' Reading Value gives the plain Text of the RichTextBox, with the tags gone and bold lost.
        ''' For example, setting "a&lt;br/&gt;b" reads back as "a", a line feed, and "b".
        ''' Infragistics returns the formatted markup string.
        ''' </summary>
        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = ""
                InsertFormatted(If(value, "").ToString())
            End Set
        End Property
        Friend Sub InsertFormatted(markup As String)
            Dim wasReadOnly = [ReadOnly]
            [ReadOnly] = False
            Dim parts = Regex.Split(markup.Replace(vbCrLf, vbLf), "(<[^>]+>)")
            Dim bold = False
            For Each p In parts
                If p.StartsWith("<") Then
                    Dim tag = p.Trim("<"c, ">"c, "/"c, " "c).ToLowerInvariant()
                    If tag = "br" Then
                        SelectedText = vbLf
                    ElseIf tag = "b" OrElse tag = "strong" Then
                        bold = Not p.StartsWith("</")
                    End If
                ElseIf p <> "" Then
                    SelectionFont = New Font(Font, If(bold, FontStyle.Bold, FontStyle.Regular))
                    SelectedText = Net.WebUtility.HtmlDecode(p)
                End If
            Next
            [ReadOnly] = wasReadOnly
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.SupportDialogs.RibbonCustomizationProvider
    ''' <summary>Ribbon customization provider: holds its toolbars manager; there is no customization dialog.</summary>
    Public Class UltraRibbonCustomizationProvider
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property ToolbarsManager As UltraWinToolbars.UltraToolbarsManager
    End Class
End Namespace
