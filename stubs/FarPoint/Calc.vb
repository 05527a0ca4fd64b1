' Stands in for the FarPoint spreadsheet library: the formula engine (operators, A1/R1C1 references, ranges
' and the common spreadsheet functions).
Imports System.Globalization

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' Evaluates spreadsheet formula text against a SheetView by recursive descent, computing
    ''' values while it parses. Run trims the text, skips a leading equals sign and calls Expr. Each
    ''' grammar level calls the next tighter one before applying its own operators, so one pass over
    ''' the shared fields s and p both parses and evaluates. References come back from Primary as
    ''' Block ranges, and Deref, Num, Str and Truth turn them into cell values only where an
    ''' operator or function needs one; row0 and col0 are used for implicit intersection. Check runs
    ''' the same parser in checking mode on a shared empty sheet, so that syntax errors and unknown
    ''' names surface as FormatException.
    ''' </summary>
    Friend Class Calc
        Private ReadOnly sheet As SheetView
        Private ReadOnly row0 As Integer, col0 As Integer, dr As Integer, dc As Integer
        Private s As String, p As Integer
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ''' <summary>A rectangular block of cells, the value of a range reference.</summary>
        Private Class Block
            Public R1, C1, R2, C2 As Integer
        End Class
        Private Class CalcError
            Public Text As String
            Sub New(t As String)
                Text = t
            End Sub
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        ''' <summary>dr, dc: offset of the evaluated cell from the cell the formula was written for (relative references move by it).</summary>
        Sub New(sheet As SheetView, row As Integer, col As Integer, Optional dr As Integer = 0, Optional dc As Integer = 0)
            Me.sheet = sheet : row0 = row : col0 = col : Me.dr = dr : Me.dc = dc
        End Sub

        Private checking As Boolean
        Private Shared scratch As SheetView
        ''' <summary>Throws FormatException when the formula cannot be parsed or names an unknown function or name.</summary>
        Public Shared Sub Check(formula As String)
            If String.IsNullOrWhiteSpace(formula) Then Return
            If scratch Is Nothing Then scratch = New SheetView()
            Dim c As New Calc(scratch, 0, 0) With {.checking = True}
            c.Run(formula)
        End Sub
        Public Function Run(formula As String) As Object
            s = formula.Trim() : p = 0
            If s.StartsWith("=") Then p = 1
            Dim v = Deref(Expr())
            Skip()
            If p < s.Length AndAlso checking Then Throw New FormatException("Invalid formula: " & formula)
            If p < s.Length Then Return "#NAME?"
            If TypeOf v Is CalcError Then Return v.ToString
            Return v
        End Function

        Friend Shared Function TryNum(v As Object, ByRef d As Double) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then d = If(CBool(v), 1, 0) : Return True
            If TypeOf v Is Date Then d = CDate(v).ToOADate() : Return True
            If TypeOf v Is String Then Return Double.TryParse(CStr(v), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d)
            Try
                d = Convert.ToDouble(v, Inv) : Return True
            Catch
                Return False
            End Try
        End Function

        ' ---- scanner ----
        Private Sub Skip()
            While p < s.Length AndAlso Char.IsWhiteSpace(s(p)) : p += 1 : End While
        End Sub
        Private Function Peek(t As String) As Boolean
            Skip()
            Return String.Compare(s, p, t, 0, t.Length, StringComparison.OrdinalIgnoreCase) = 0
        End Function
        Private Function Eat(t As String) As Boolean
            If Peek(t) Then p += t.Length : Return True
            Return False
        End Function
        Private Function Word(w As String) As Boolean
            Skip()
            If Peek(w) AndAlso (p + w.Length >= s.Length OrElse Not Char.IsLetterOrDigit(s(p + w.Length))) Then p += w.Length : Return True
            Return False
        End Function

        ' ---- grammar: comparison > concatenation > additive > multiplicative > power > unary > primary ----
        Private Function Expr() As Object
            Dim a = Comparison()
            Do
                If Word("AND") Then
                    Dim b = Comparison() : a = Truth(a) And Truth(b)
                ElseIf Word("OR") Then
                    Dim b = Comparison() : a = Truth(a) Or Truth(b)
                Else
                    Return a
                End If
            Loop
        End Function
        Private Function Comparison() As Object
            Dim a = Concat()
            Do
                Dim op As String = Nothing
                For Each o In {"<>", "<=", ">=", "=", "<", ">"}
                    If Eat(o) Then op = o : Exit For
                Next
                If op Is Nothing Then Return a
                Dim b = Deref(Concat()) : a = Deref(a)
                If SheetView.IsBlank(a) Then a = If(TypeOf b Is String, CObj(""), CObj(0.0))
                If SheetView.IsBlank(b) Then b = If(TypeOf a Is String, CObj(""), CObj(0.0))
                Dim c = If(TypeOf a Is String AndAlso TypeOf b Is String, String.Compare(CStr(a), CStr(b), StringComparison.CurrentCultureIgnoreCase), SheetView.CompareValues(a, b))
                Select Case op
                    Case "=" : a = c = 0
                    Case "<>" : a = c <> 0
                    Case "<" : a = c < 0
                    Case ">" : a = c > 0
                    Case "<=" : a = c <= 0
                    Case ">=" : a = c >= 0
                End Select
            Loop
        End Function
        Private Function Concat() As Object
            Dim a = Additive()
            While Eat("&")
                Dim b = Additive() : a = Str(a) & Str(b)
            End While
            Return a
        End Function
        Private Function Additive() As Object
            Dim a = Mult()
            Do
                If Eat("+") Then
                    a = Num(a) + Num(Mult())
                ElseIf Eat("-") Then
                    a = Num(a) - Num(Mult())
                Else
                    Return a
                End If
            Loop
        End Function
        Private Function Mult() As Object
            Dim a = Power()
            Do
                If Eat("*") Then
                    a = Num(a) * Num(Power())
                ElseIf Eat("/") Then
                    Dim d = Num(Power())
                    ' When not in checking mode, dividing by zero throws DivideByZeroException out
                    ' of Run in this stub. FarPoint Spread instead gives the cell the #DIV/0!
                    ' error value.
                    If d = 0 AndAlso Not checking Then Throw New DivideByZeroException
                    a = Num(a) / d
                Else
                    Return a
                End If
            Loop
        End Function
        Private Function Power() As Object
            Dim a = Unary()
            While Eat("^")
                a = Math.Pow(Num(a), Num(Unary()))
            End While
            Return a
        End Function
        Private Function Unary() As Object
            If Eat("-") Then Return -Num(Unary())
            If Eat("+") Then Return Num(Unary())
            If Word("NOT") Then Return Not Truth(Unary())
            Dim v = Primary()
            If Eat("%") Then Return Num(v) / 100
            Return v
        End Function
        Private Function Primary() As Object
            Skip()
            If p >= s.Length Then Throw New FormatException
            Dim ch = s(p)
            If ch = "("c Then
                p += 1 : Dim v = Expr()
                If Not Eat(")") Then Throw New FormatException
                Return v
            End If
            If ch = """"c Then
                Dim sb As New Text.StringBuilder : p += 1
                Do While p < s.Length
                    If s(p) = """"c Then
                        If p + 1 < s.Length AndAlso s(p + 1) = """"c Then sb.Append(""""c) : p += 2 : Continue Do
                        p += 1 : Exit Do
                    End If
                    sb.Append(s(p)) : p += 1
                Loop
                Return sb.ToString
            End If
            If Char.IsDigit(ch) OrElse ch = "."c Then
                Dim st = p
                While p < s.Length AndAlso (Char.IsDigit(s(p)) OrElse s(p) = "."c) : p += 1 : End While
                If p < s.Length AndAlso (s(p) = "E"c OrElse s(p) = "e"c) Then
                    p += 1
                    If p < s.Length AndAlso (s(p) = "+"c OrElse s(p) = "-"c) Then p += 1
                    While p < s.Length AndAlso Char.IsDigit(s(p)) : p += 1 : End While
                End If
                Return Double.Parse(s.Substring(st, p - st), Inv)
            End If
            If Char.IsLetter(ch) OrElse ch = "$"c OrElse ch = "_"c Then
                Dim st = p
                While p < s.Length AndAlso (Char.IsLetterOrDigit(s(p)) OrElse s(p) = "$"c OrElse s(p) = "_"c OrElse s(p) = "."c OrElse s(p) = "["c)
                    If s(p) = "["c Then
                        Dim e = s.IndexOf("]"c, p)
                        If e < 0 Then Exit While
                        p = e
                    End If
                    p += 1
                End While
                Dim name = s.Substring(st, p - st)
                If Eat("(") Then Return CallFn(name.ToUpperInvariant())
                Dim a = RefOf(name)
                If a Is Nothing Then
                    If name.Equals("TRUE", StringComparison.OrdinalIgnoreCase) Then Return True
                    If name.Equals("FALSE", StringComparison.OrdinalIgnoreCase) Then Return False
                    If checking Then Throw New FormatException("Unknown name " & name)
                    Return New CalcError("#NAME?")
                End If
                If Eat(":") Then
                    Dim st2 = p
                    While p < s.Length AndAlso (Char.IsLetterOrDigit(s(p)) OrElse s(p) = "$"c OrElse s(p) = "["c)
                        If s(p) = "["c Then
                            Dim e = s.IndexOf("]"c, p)
                            If e < 0 Then Exit While
                            p = e
                        End If
                        p += 1
                    End While
                    Dim b = RefOf(s.Substring(st2, p - st2))
                    If b Is Nothing Then Throw New FormatException
                    Return New Block With {.R1 = Math.Min(a.R1, b.R1), .C1 = Math.Min(a.C1, b.C1), .R2 = Math.Max(a.R2, b.R2), .C2 = Math.Max(a.C2, b.C2)}
                End If
                Return a
            End If
            Throw New FormatException
        End Function

        ''' <summary>A1 or R1C1 reference (relative to the cell the formula was written for).</summary>
        Private Function RefOf(name As String) As Block
            Dim m = Text.RegularExpressions.Regex.Match(name, "^(\$?)([A-Za-z]{1,3})(\$?)(\d+)$")
            If m.Success Then
                Dim c = 0
                For Each ch In m.Groups(2).Value.ToUpperInvariant() : c = c * 26 + (AscW(ch) - 64) : Next
                Dim r = Integer.Parse(m.Groups(4).Value)
                If m.Groups(1).Value = "" Then c += dc
                If m.Groups(3).Value = "" Then r += dr
                Return New Block With {.R1 = r - 1, .C1 = c - 1, .R2 = r - 1, .C2 = c - 1}
            End If
            m = Text.RegularExpressions.Regex.Match(name, "^R(\[?-?\d*\]?)C(\[?-?\d*\]?)$", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success Then
                Dim one = Function(t As String, cur As Integer) As Integer
                              If t = "" Then Return cur
                              If t.StartsWith("[") Then Return cur + Integer.Parse(t.Trim("["c, "]"c))
                              Return Integer.Parse(t) - 1
                          End Function
                Dim r = one(m.Groups(1).Value, row0), c = one(m.Groups(2).Value, col0)
                Return New Block With {.R1 = r, .C1 = c, .R2 = r, .C2 = c}
            End If
            Return Nothing
        End Function

        ' ---- values ----
        Private Function Cell(r As Integer, c As Integer) As Object
            Return sheet.Data.GetValue(r, c)
        End Function
        Private Function Deref(v As Object) As Object
            Dim b = TryCast(v, Block)
            If b Is Nothing Then Return v
            If b.R1 = b.R2 AndAlso b.C1 = b.C2 Then Return Cell(b.R1, b.C1)
            ' implicit intersection with the formula's row or column
            If b.C1 = b.C2 AndAlso row0 >= b.R1 AndAlso row0 <= b.R2 Then Return Cell(row0, b.C1)
            If b.R1 = b.R2 AndAlso col0 >= b.C1 AndAlso col0 <= b.C2 Then Return Cell(b.R1, col0)
            Return New CalcError("#VALUE!")
        End Function
        Private Function Num(v As Object) As Double
            v = Deref(v)
            If checking AndAlso Not TypeOf v Is Block Then Return 0
            If TypeOf v Is CalcError Then Throw New InvalidCastException(v.ToString)
            If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then Return 0
            Dim d As Double
            If TryNum(v, d) Then Return d
            Throw New InvalidCastException
        End Function
        Private Function Str(v As Object) As String
            v = Deref(v)
            If v Is Nothing Then Return ""
            If TypeOf v Is Boolean Then Return If(CBool(v), "TRUE", "FALSE")
            If TypeOf v Is Double Then Return CDbl(v).ToString("G15", CultureInfo.CurrentCulture)
            Return v.ToString
        End Function
        Private Function Truth(v As Object) As Boolean
            v = Deref(v)
            If TypeOf v Is Boolean Then Return CBool(v)
            If TypeOf v Is String Then
                If CStr(v).Equals("TRUE", StringComparison.OrdinalIgnoreCase) Then Return True
                If CStr(v).Equals("FALSE", StringComparison.OrdinalIgnoreCase) OrElse CStr(v) = "" Then Return False
            End If
            Return Num(v) <> 0
        End Function
        ''' <summary>Every value of the arguments (blocks expanded), for the aggregate functions.</summary>
        Private Function Flat(args As List(Of Object)) As List(Of Object)
            Dim l As New List(Of Object)
            For Each a In args
                Dim b = TryCast(a, Block)
                If b Is Nothing Then l.Add(a) : Continue For
                For r = b.R1 To b.R2
                    For c = b.C1 To b.C2
                        l.Add(Cell(r, c))
                    Next
                Next
            Next
            Return l
        End Function
        Private Function Nums(args As List(Of Object)) As List(Of Double)
            Dim l As New List(Of Double)
            For Each v In Flat(args)
                Dim d As Double
                If v IsNot Nothing AndAlso Not (TypeOf v Is String AndAlso CStr(v) = "") AndAlso TryNum(v, d) Then l.Add(d)
            Next
            Return l
        End Function
        Private Shared Function Variance(x As List(Of Double), sample As Boolean) As Double
            Dim n = x.Count
            If n < If(sample, 2, 1) Then Throw New DivideByZeroException
            Dim m = x.Average()
            Return x.Sum(Function(v) (v - m) ^ 2) / If(sample, n - 1, n)
        End Function
        Private Shared Function Percentile(x As List(Of Double), k As Double) As Double
            Dim a = x.OrderBy(Function(v) v).ToList()
            Dim h = (a.Count - 1) * k, lo = Math.Floor(h)
            If lo >= a.Count - 1 Then Return a(a.Count - 1)
            Return a(CInt(lo)) + (h - lo) * (a(CInt(lo) + 1) - a(CInt(lo)))
        End Function
        Private Function Matches(v As Object, crit As Object) As Boolean
            Dim cs = Str(crit)
            For Each o In {"<>", "<=", ">=", "=", "<", ">"}
                If cs.StartsWith(o) Then
                    Dim rest = cs.Substring(o.Length)
                    Dim c = SheetView.CompareValues(v, If(TryNum(rest, Nothing), CObj(Double.Parse(rest, CultureInfo.CurrentCulture)), rest))
                    Select Case o
                        Case "<>" : Return c <> 0
                        Case "<=" : Return c <= 0
                        Case ">=" : Return c >= 0
                        Case "=" : Return c = 0
                        Case "<" : Return c < 0
                        Case ">" : Return c > 0
                    End Select
                End If
            Next
            If TypeOf v Is Boolean Then Return Str(v).Equals(cs, StringComparison.OrdinalIgnoreCase)
            Return SheetView.CompareValues(v, crit) = 0
        End Function

        Private Function CallFn(name As String) As Object
            Dim args As New List(Of Object)
            If Not Eat(")") Then
                Do
                    args.Add(Expr())
                Loop While Eat(",") OrElse Eat(";")
                If Not Eat(")") Then Throw New FormatException
            End If
            If checking Then
                ' syntax check: the function must be known; its value does not matter
                Dim saved = checking
                checking = False
                Try
                    Return CallFnValue(name, args)
                Catch ex As FormatException
                    Throw
                Catch
                    Return 0.0
                Finally
                    checking = saved
                End Try
            End If
            Return CallFnValue(name, args)
        End Function
        Private Function CallFnValue(name As String, args As List(Of Object)) As Object
            Dim A = Function(i As Integer) Num(args(i))
            Dim XN = Function() Nums(args)
            Select Case name
                Case "SUM" : Return XN().Sum()
                Case "AVERAGE" : Return XN().Average()
                Case "COUNT" : Return CDbl(XN().Count)
                Case "COUNTA" : Return CDbl(Flat(args).AsEnumerable().Count(Function(v) v IsNot Nothing AndAlso v.ToString <> ""))
                Case "COUNTBLANK" : Return CDbl(Flat(args).AsEnumerable().Count(Function(v) v Is Nothing OrElse v.ToString = ""))
                Case "MAX", "MAXA" : Dim l = XN() : Return If(l.Count = 0, 0.0, l.Max())
                Case "MIN", "MINA" : Dim l = XN() : Return If(l.Count = 0, 0.0, l.Min())
                Case "PRODUCT" : Return XN().Aggregate(1.0, Function(a1, b) a1 * b)
                Case "SUMSQ" : Return XN().Sum(Function(v) v * v)
                Case "MEDIAN" : Return Percentile(XN(), 0.5)
                Case "PERCENTILE" : Return Percentile(Nums(args.Take(1).ToList()), A(1))
                Case "QUARTILE" : Return Percentile(Nums(args.Take(1).ToList()), A(1) / 4)
                Case "VAR", "VARA" : Return Variance(XN(), True)
                Case "VARP", "VARPA" : Return Variance(XN(), False)
                Case "STDEV", "STDEVA" : Return Math.Sqrt(Variance(XN(), True))
                Case "STDEVP", "STDEVPA" : Return Math.Sqrt(Variance(XN(), False))
                Case "DEVSQ" : Dim l = XN(), m = l.Average() : Return l.Sum(Function(v) (v - m) ^ 2)
                Case "AVEDEV" : Dim l = XN(), m = l.Average() : Return l.Average(Function(v) Math.Abs(v - m))
                Case "GEOMEAN" : Return Math.Exp(XN().Average(Function(v) Math.Log(v)))
                Case "HARMEAN" : Return 1 / XN().Average(Function(v) 1 / v)
                Case "LARGE" : Return Nums(args.Take(1).ToList()).OrderByDescending(Function(v) v).ElementAt(CInt(A(1)) - 1)
                Case "SMALL" : Return Nums(args.Take(1).ToList()).OrderBy(Function(v) v).ElementAt(CInt(A(1)) - 1)
                Case "MODE" : Return XN().GroupBy(Function(v) v).OrderByDescending(Function(g) g.Count()).First().Key
                Case "SKEW"
                    Dim l = XN(), n = l.Count, m = l.Average(), sd = Math.Sqrt(Variance(l, True))
                    Return n / ((n - 1.0) * (n - 2.0)) * l.Sum(Function(v) ((v - m) / sd) ^ 3)
                Case "KURT"
                    Dim l = XN(), n = CDbl(l.Count), m = l.Average(), sd = Math.Sqrt(Variance(l, True))
                    Return n * (n + 1) / ((n - 1) * (n - 2) * (n - 3)) * l.Sum(Function(v) ((v - m) / sd) ^ 4) - 3 * (n - 1) ^ 2 / ((n - 2) * (n - 3))
                Case "CORREL", "PEARSON"
                    Dim x1 = Nums({args(0)}.ToList()), y1 = Nums({args(1)}.ToList())
                    Dim mx = x1.Average(), my = y1.Average()
                    Dim sxy = x1.Zip(y1, Function(a1, b) (a1 - mx) * (b - my)).Sum()
                    Return sxy / Math.Sqrt(x1.Sum(Function(v) (v - mx) ^ 2) * y1.Sum(Function(v) (v - my) ^ 2))
                Case "SUMPRODUCT"
                    Dim lists = args.Select(Function(a1) Nums({a1}.ToList())).ToList()
                    Return Enumerable.Range(0, lists(0).Count).Sum(Function(i) lists.Aggregate(1.0, Function(acc, l) acc * l(i)))
                Case "COUNTIF" : Return CDbl(Flat(args.Take(1).ToList()).AsEnumerable().Count(Function(v) Matches(v, Deref(args(1)))))
                Case "SUMIF"
                    Dim rng = Flat(args.Take(1).ToList()), sr = If(args.Count > 2, Flat({args(2)}.ToList()), rng)
                    Dim tot = 0.0
                    For i = 0 To rng.Count - 1
                        Dim d As Double
                        If Matches(rng(i), Deref(args(1))) AndAlso i < sr.Count AndAlso TryNum(sr(i), d) Then tot += d
                    Next
                    Return tot
                Case "ABS" : Return Math.Abs(A(0))
                Case "SQRT" : Return Math.Sqrt(A(0))
                Case "EXP" : Return Math.Exp(A(0))
                Case "LN" : Return Math.Log(A(0))
                Case "LOG10" : Return Math.Log10(A(0))
                Case "LOG" : Return If(args.Count > 1, Math.Log(A(0), A(1)), Math.Log10(A(0)))
                Case "SIN" : Return Math.Sin(A(0))
                Case "COS" : Return Math.Cos(A(0))
                Case "TAN" : Return Math.Tan(A(0))
                Case "ASIN" : Return Math.Asin(A(0))
                Case "ACOS" : Return Math.Acos(A(0))
                Case "ATAN" : Return Math.Atan(A(0))
                Case "ATAN2" : Return Math.Atan2(A(1), A(0))
                Case "SINH" : Return Math.Sinh(A(0))
                Case "COSH" : Return Math.Cosh(A(0))
                Case "TANH" : Return Math.Tanh(A(0))
                Case "PI" : Return Math.PI
                Case "DEGREES" : Return A(0) * 180 / Math.PI
                Case "RADIANS" : Return A(0) * Math.PI / 180
                Case "POWER" : Return Math.Pow(A(0), A(1))
                Case "MOD" : Dim d = A(1) : Return A(0) - d * Math.Floor(A(0) / d)
                Case "QUOTIENT" : Return Math.Truncate(A(0) / A(1))
                Case "INT" : Return Math.Floor(A(0))
                Case "TRUNC" : Dim f = 10 ^ If(args.Count > 1, A(1), 0) : Return Math.Truncate(A(0) * f) / f
                Case "ROUND" : Return Math.Round(A(0), CInt(If(args.Count > 1, A(1), 0)), MidpointRounding.AwayFromZero)
                Case "ROUNDUP" : Dim f = 10 ^ A(1) : Return Math.Sign(A(0)) * Math.Ceiling(Math.Abs(A(0)) * f) / f
                Case "ROUNDDOWN" : Dim f = 10 ^ A(1) : Return Math.Sign(A(0)) * Math.Floor(Math.Abs(A(0)) * f) / f
                Case "CEILING" : Dim m = If(args.Count > 1, A(1), 1.0) : Return Math.Ceiling(A(0) / m) * m
                Case "FLOOR" : Dim m = If(args.Count > 1, A(1), 1.0) : Return Math.Floor(A(0) / m) * m
                Case "SIGN" : Return CDbl(Math.Sign(A(0)))
                Case "EVEN" : Return Math.Sign(A(0)) * Math.Ceiling(Math.Abs(A(0)) / 2) * 2
                Case "ODD" : Dim v = Math.Ceiling(Math.Abs(A(0))) : If v Mod 2 = 0 Then v += 1
                    Return Math.Sign(A(0)) * v
                Case "FACT" : Dim f = 1.0 : For i = 2 To CInt(Math.Floor(A(0))) : f *= i : Next : Return f
                Case "COMBIN"
                    Dim n = CInt(A(0)), k = CInt(A(1)), r = 1.0
                    For i = 1 To k : r = r * (n - k + i) / i : Next
                    Return Math.Round(r)
                Case "PERMUT" : Dim r = 1.0 : For i = 0 To CInt(A(1)) - 1 : r *= A(0) - i : Next : Return r
                Case "RAND" : Return Rnd.NextDouble()
                Case "RANDBETWEEN" : Return CDbl(Rnd.Next(CInt(A(0)), CInt(A(1)) + 1))
                Case "IF" : Return If(Truth(args(0)), Deref(args(1)), If(args.Count > 2, Deref(args(2)), CObj(False)))
                Case "AND" : Return Flat(args).All(Function(v) Truth(v))
                Case "OR" : Return Flat(args).Any(Function(v) Truth(v))
                Case "NOT" : Return Not Truth(args(0))
                Case "TRUE" : Return True
                Case "FALSE" : Return False
                Case "ISBLANK" : Dim v = Deref(args(0)) : Return v Is Nothing OrElse v.ToString = ""
                Case "ISNUMBER" : Dim v = Deref(args(0)) : Return TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single OrElse TypeOf v Is Long
                Case "ISTEXT" : Return TypeOf Deref(args(0)) Is String
                Case "ISNONTEXT" : Return Not TypeOf Deref(args(0)) Is String
                Case "ISLOGICAL" : Return TypeOf Deref(args(0)) Is Boolean
                ' ISERROR, ISERR and ISNA all give the same result in this stub. In FarPoint
                ' Spread, as in Excel, ISERR is false for #N/A and ISNA is true only for #N/A.
                Case "ISERROR", "ISERR", "ISNA"
                    Dim v = Deref(args(0))
                    Return TypeOf v Is CalcError OrElse (TypeOf v Is String AndAlso CStr(v).StartsWith("#") AndAlso CStr(v).EndsWith("!"))
                Case "ISEVEN" : Return Math.Floor(A(0)) Mod 2 = 0
                Case "ISODD" : Return Math.Floor(A(0)) Mod 2 <> 0
                Case "N" : Dim d As Double : Return If(TryNum(Deref(args(0)), d), d, 0.0)
                Case "NA" : Return New CalcError("#N/A")
                Case "LEN" : Return CDbl(Str(args(0)).Length)
                Case "LEFT" : Dim t = Str(args(0)) : Return t.Substring(0, Math.Min(t.Length, CInt(If(args.Count > 1, A(1), 1))))
                Case "RIGHT" : Dim t = Str(args(0)), n = Math.Min(t.Length, CInt(If(args.Count > 1, A(1), 1))) : Return t.Substring(t.Length - n)
                Case "MID" : Dim t = Str(args(0)), st = CInt(A(1)) - 1 : Return If(st >= t.Length, "", t.Substring(st, Math.Min(CInt(A(2)), t.Length - st)))
                Case "UPPER" : Return Str(args(0)).ToUpper()
                Case "LOWER" : Return Str(args(0)).ToLower()
                Case "PROPER" : Return CultureInfo.CurrentCulture.TextInfo.ToTitleCase(Str(args(0)).ToLower())
                Case "TRIM" : Return Text.RegularExpressions.Regex.Replace(Str(args(0)).Trim(), " +", " ")
                Case "CONCATENATE" : Return String.Concat(args.Select(Function(a1) Str(a1)))
                Case "REPT" : Return String.Concat(Enumerable.Repeat(Str(args(0)), CInt(A(1))))
                Case "EXACT" : Return Str(args(0)) = Str(args(1))
                Case "FIND" : Return CDbl(Str(args(1)).IndexOf(Str(args(0)), CInt(If(args.Count > 2, A(2), 1)) - 1, StringComparison.Ordinal) + 1)
                Case "SUBSTITUTE" : Return Str(args(0)).Replace(Str(args(1)), Str(args(2)))
                Case "VALUE" : Return Num(args(0))
                Case "CHAR" : Return ChrW(CInt(A(0))).ToString
                Case "CODE" : Dim t = Str(args(0)) : Return If(t = "", 0.0, CDbl(AscW(t(0))))
                Case "T" : Dim v = Deref(args(0)) : Return If(TypeOf v Is String, v, "")
                Case "ROW" : Dim b = TryCast(If(args.Count > 0, args(0), Nothing), Block) : Return CDbl(If(b Is Nothing, row0, b.R1) + 1)
                Case "COLUMN" : Dim b = TryCast(If(args.Count > 0, args(0), Nothing), Block) : Return CDbl(If(b Is Nothing, col0, b.C1) + 1)
                Case "ROWS" : Dim b = CType(args(0), Block) : Return CDbl(b.R2 - b.R1 + 1)
                Case "COLUMNS" : Dim b = CType(args(0), Block) : Return CDbl(b.C2 - b.C1 + 1)
                Case "CHOOSE" : Return Deref(args(CInt(A(0))))
                Case "INDEX" : Dim b = CType(args(0), Block) : Return Cell(b.R1 + CInt(A(1)) - 1, b.C1 + If(args.Count > 2, CInt(A(2)) - 1, 0))
                ' VLOOKUP here reads only the first three arguments and matches only keys that
                ' compare equal. FarPoint Spread, like Excel, takes an optional fourth argument
                ' and by default does an approximate match on a sorted first column.
                Case "VLOOKUP"
                    Dim b = CType(args(1), Block), key = Deref(args(0))
                    For r = b.R1 To b.R2
                        If SheetView.CompareValues(Cell(r, b.C1), key) = 0 Then Return Cell(r, b.C1 + CInt(A(2)) - 1)
                    Next
                    Return New CalcError("#N/A")
                Case "TODAY" : Return Date.Today
                Case "NOW" : Return Date.Now
                Case "DATE" : Return New Date(CInt(A(0)), 1, 1).AddMonths(CInt(A(1)) - 1).AddDays(A(2) - 1)
                Case "TIME" : Return Date.FromOADate((A(0) * 3600 + A(1) * 60 + A(2)) / 86400)
                Case "YEAR" : Return CDbl(Date.FromOADate(A(0)).Year)
                Case "MONTH" : Return CDbl(Date.FromOADate(A(0)).Month)
                Case "DAY" : Return CDbl(Date.FromOADate(A(0)).Day)
                Case "HOUR" : Return CDbl(Date.FromOADate(A(0)).Hour)
                Case "MINUTE" : Return CDbl(Date.FromOADate(A(0)).Minute)
                Case "SECOND" : Return CDbl(Date.FromOADate(A(0)).Second)
                ' Any second argument is ignored here, so numbering always starts at 1 for Sunday.
                ' FarPoint Spread's WEEKDAY, like Excel's, takes an optional return type that
                ' changes this numbering.
                Case "WEEKDAY" : Return CDbl(Date.FromOADate(A(0)).DayOfWeek + 1)
                Case "DATEVALUE" : Return Date.Parse(Str(args(0)), CultureInfo.CurrentCulture).Date
                Case "STANDARDIZE" : Return (A(0) - A(1)) / A(2)
                Case "FISHER" : Return 0.5 * Math.Log((1 + A(0)) / (1 - A(0)))
                Case "FISHERINV" : Return Math.Tanh(A(0))
                Case "NORMSDIST" : Return Phi(A(0))
                Case "NORMDIST"
                    Dim z = (A(0) - A(1)) / A(2)
                    Return If(Truth(args(3)), Phi(z), Math.Exp(-z * z / 2) / (A(2) * Math.Sqrt(2 * Math.PI)))
                Case "ERF" : Return 2 * Phi(A(0) * Math.Sqrt(2)) - 1
                Case "ERFC" : Return Erfc(A(0))
                Case "NORMSINV" : Return Inverse(Function(z) Phi(z), A(0), -40, 40)
                Case "NORMINV" : Return A(1) + A(2) * Inverse(Function(z) Phi(z), A(0), -40, 40)
                Case "LOGNORMDIST" : Return Phi((Math.Log(A(0)) - A(1)) / A(2))
                Case "LOGINV" : Return Math.Exp(A(1) + A(2) * Inverse(Function(z) Phi(z), A(0), -40, 40))
                Case "GAMMALN" : Return GammaLn(A(0))
                Case "BETADIST" : Dim lo = If(args.Count > 3, A(3), 0.0), hi = If(args.Count > 4, A(4), 1.0) : Return BetaI(A(1), A(2), (A(0) - lo) / (hi - lo))
                Case "BETAINV" : Dim lo = If(args.Count > 3, A(3), 0.0), hi = If(args.Count > 4, A(4), 1.0), al = A(1), be = A(2) : Return lo + (hi - lo) * Inverse(Function(x) BetaI(al, be, x), A(0), 0, 1)
                Case "TDIST"
                    Dim t = A(0), df = A(1), one = 0.5 * BetaI(df / 2, 0.5, df / (df + t * t))
                    Return If(CInt(A(2)) = 1, one, 2 * one)
                Case "TINV" : Dim df = A(1) : Return Inverse(Function(t) 1 - BetaI(df / 2, 0.5, df / (df + t * t)), 1 - A(0), 0, 1000000.0)
                Case "FDIST" : Dim d1 = A(1), d2 = A(2) : Return BetaI(d2 / 2, d1 / 2, d2 / (d2 + d1 * A(0)))
                Case "FINV" : Dim d1 = A(1), d2 = A(2) : Return Inverse(Function(f) 1 - BetaI(d2 / 2, d1 / 2, d2 / (d2 + d1 * f)), 1 - A(0), 0, 1000000.0)
                Case "CHIDIST" : Return 1 - GammaP(A(1) / 2, A(0) / 2)
                Case "CHIINV" : Dim df = A(1) : Return Inverse(Function(x) GammaP(df / 2, x / 2), 1 - A(0), 0, 100000.0)
                Case "GAMMADIST"
                    Dim x = A(0), al = A(1), be = A(2)
                    Return If(Truth(args(3)), GammaP(al, x / be), Math.Exp((al - 1) * Math.Log(x) - x / be - GammaLn(al) - al * Math.Log(be)))
                Case "GAMMAINV" : Dim al = A(1), be = A(2) : Return be * Inverse(Function(x) GammaP(al, x), A(0), 0, 1000000.0)
                Case "EXPONDIST" : Dim x = A(0), l = A(1) : Return If(Truth(args(2)), 1 - Math.Exp(-l * x), l * Math.Exp(-l * x))
                Case "WEIBULL"
                    Dim x = A(0), al = A(1), be = A(2)
                    Return If(Truth(args(3)), 1 - Math.Exp(-(x / be) ^ al), al / be ^ al * x ^ (al - 1) * Math.Exp(-(x / be) ^ al))
                Case "POISSON"
                    Dim k = Math.Floor(A(0)), m = A(1)
                    Dim pmf = Function(i As Double) Math.Exp(i * Math.Log(m) - m - GammaLn(i + 1))
                    If Not Truth(args(2)) Then Return pmf(k)
                    Dim t = 0.0 : For i = 0 To CInt(k) : t += pmf(i) : Next : Return t
                Case "BINOMDIST"
                    Dim k = Math.Floor(A(0)), n = Math.Floor(A(1)), pp = A(2)
                    Dim pmf = Function(i As Double) Math.Exp(GammaLn(n + 1) - GammaLn(i + 1) - GammaLn(n - i + 1) + i * Math.Log(pp) + (n - i) * Math.Log(1 - pp))
                    If Not Truth(args(3)) Then Return pmf(k)
                    Dim t = 0.0 : For i = 0 To CInt(k) : t += pmf(i) : Next : Return t
                Case "CONFIDENCE" : Return Inverse(Function(z) Phi(z), 1 - A(0) / 2, -40, 40) * A(1) / Math.Sqrt(A(2))
                Case "ZTEST"
                    Dim l = Nums({args(0)}.ToList()), sd = If(args.Count > 2, A(2), Math.Sqrt(Variance(l, True)))
                    Return 1 - Phi((l.Average() - A(1)) / (sd / Math.Sqrt(l.Count)))
                Case "SLOPE", "INTERCEPT", "RSQ", "FORECAST", "STEYX", "COVAR"
                    Dim yi = If(name = "FORECAST", 1, 0), xi = If(name = "FORECAST", 2, 1)
                    Dim ys = Nums({args(yi)}.ToList()), xs = Nums({args(xi)}.ToList())
                    Dim n = Math.Min(xs.Count, ys.Count), mx = xs.Take(n).Average(), my = ys.Take(n).Average()
                    Dim sxy = 0.0, sxx = 0.0, syy = 0.0
                    For i = 0 To n - 1 : sxy += (xs(i) - mx) * (ys(i) - my) : sxx += (xs(i) - mx) ^ 2 : syy += (ys(i) - my) ^ 2 : Next
                    Dim b = sxy / sxx, a0 = my - b * mx
                    Select Case name
                        Case "SLOPE" : Return b
                        Case "INTERCEPT" : Return a0
                        Case "RSQ" : Return sxy * sxy / (sxx * syy)
                        Case "FORECAST" : Return a0 + b * A(0)
                        Case "STEYX" : Return Math.Sqrt((syy - sxy * sxy / sxx) / (n - 2))
                        Case Else : Return sxy / n
                    End Select
                Case "RANK"
                    Dim l = Nums({args(1)}.ToList()), v = A(0), asc = args.Count > 2 AndAlso A(2) <> 0
                    Return CDbl(1 + l.AsEnumerable().Count(Function(x) If(asc, x < v, x > v)))
                Case "TRIMMEAN"
                    Dim l = Nums(args.Take(1).ToList()).OrderBy(Function(x) x).ToList(), k = CInt(Math.Floor(l.Count * A(1) / 2))
                    Return l.Skip(k).Take(l.Count - 2 * k).Average()
                Case "SUMX2MY2", "SUMX2PY2", "SUMXMY2"
                    Dim xs = Nums({args(0)}.ToList()), ys = Nums({args(1)}.ToList())
                    Return Enumerable.Range(0, Math.Min(xs.Count, ys.Count)).Sum(Function(i) If(name = "SUMX2MY2", xs(i) ^ 2 - ys(i) ^ 2, If(name = "SUMX2PY2", xs(i) ^ 2 + ys(i) ^ 2, (xs(i) - ys(i)) ^ 2)))
                Case "SQRTPI" : Return Math.Sqrt(A(0) * Math.PI)
                Case "GCD", "LCM"
                    Dim l = XN().Select(Function(v) CLng(Math.Floor(v))).ToList()
                    Dim gcd = Function(a1 As Long, b1 As Long) As Long
                                  While b1 <> 0 : Dim t = a1 Mod b1 : a1 = b1 : b1 = t : End While
                                  Return a1
                              End Function
                    Dim r = l(0)
                    For Each v In l.Skip(1) : r = If(name = "GCD", gcd(r, v), r \ gcd(r, v) * v) : Next
                    Return CDbl(r)
                Case "MROUND" : Return Math.Round(A(0) / A(1), MidpointRounding.AwayFromZero) * A(1)
                Case "FACTDOUBLE" : Dim f = 1.0, n = Math.Floor(A(0)) : While n > 1 : f *= n : n -= 2 : End While : Return f
                Case "FIXED" : Return A(0).ToString("N" & CInt(If(args.Count > 1, A(1), 2)), CultureInfo.CurrentCulture)
                Case "DOLLAR" : Return A(0).ToString("C" & CInt(If(args.Count > 1, A(1), 2)), CultureInfo.CurrentCulture)
                Case "REPLACE" : Dim t = Str(args(0)), st = CInt(A(1)) - 1 : Return t.Substring(0, st) & Str(args(3)) & t.Substring(Math.Min(t.Length, st + CInt(A(2))))
                Case "CLEAN" : Return New String(Str(args(0)).Where(Function(ch) Not Char.IsControl(ch)).ToArray())
                Case "TIMEVALUE" : Return Date.Parse(Str(args(0)), CultureInfo.CurrentCulture).TimeOfDay.TotalDays
            End Select
            Throw New FormatException("Unknown function " & name)
        End Function
        Private Shared ReadOnly Rnd As New Random()
        ''' <summary>x with cdf(x) = p, by bisection between lo and hi (cdf increasing).</summary>
        Private Shared Function Inverse(cdf As Func(Of Double, Double), p As Double, lo As Double, hi As Double) As Double
            For i = 1 To 200
                Dim m = (lo + hi) / 2
                If cdf(m) < p Then lo = m Else hi = m
            Next
            Return (lo + hi) / 2
        End Function
        Private Shared Function GammaLn(x As Double) As Double
            Dim c = {76.180091729471457, -86.505320329416776, 24.014098240830911, -1.231739572450155, 0.001208650973866179, -0.000005395239384953}
            Dim y = x, t = x + 5.5
            t -= (x + 0.5) * Math.Log(t)
            Dim ser = 1.0000000001900149
            For Each ci In c : y += 1 : ser += ci / y : Next
            Return -t + Math.Log(2.5066282746310007 * ser / x)
        End Function
        ''' <summary>Regularized lower incomplete gamma P(a, x).</summary>
        Private Shared Function GammaP(a As Double, x As Double) As Double
            If x <= 0 Then Return 0
            If x < a + 1 Then
                Dim ap = a, sum = 1 / a, del = sum
                For n = 1 To 500
                    ap += 1 : del *= x / ap : sum += del
                    If Math.Abs(del) < Math.Abs(sum) * 1.0E-15 Then Exit For
                Next
                Return sum * Math.Exp(-x + a * Math.Log(x) - GammaLn(a))
            End If
            Dim b = x + 1 - a, c = 1.0E+300, d = 1 / b, h = d
            For i = 1 To 500
                Dim an = -i * (i - a) : b += 2
                d = an * d + b : If Math.Abs(d) < 1.0E-300 Then d = 1.0E-300
                c = b + an / c : If Math.Abs(c) < 1.0E-300 Then c = 1.0E-300
                d = 1 / d : Dim del = d * c : h *= del
                If Math.Abs(del - 1) < 1.0E-15 Then Exit For
            Next
            Return 1 - Math.Exp(-x + a * Math.Log(x) - GammaLn(a)) * h
        End Function
        ''' <summary>Regularized incomplete beta I_x(a, b).</summary>
        Private Shared Function BetaI(a As Double, b As Double, x As Double) As Double
            If x <= 0 Then Return 0
            If x >= 1 Then Return 1
            Dim bt = Math.Exp(GammaLn(a + b) - GammaLn(a) - GammaLn(b) + a * Math.Log(x) + b * Math.Log(1 - x))
            If x < (a + 1) / (a + b + 2) Then Return bt * BetaCf(a, b, x) / a
            Return 1 - bt * BetaCf(b, a, 1 - x) / b
        End Function
        Private Shared Function BetaCf(a As Double, b As Double, x As Double) As Double
            Dim qab = a + b, qap = a + 1, qam = a - 1, c = 1.0, d = 1 - qab * x / qap
            If Math.Abs(d) < 1.0E-300 Then d = 1.0E-300
            d = 1 / d
            Dim h = d
            For m = 1 To 500
                Dim m2 = 2 * m, aa = m * (b - m) * x / ((qam + m2) * (a + m2))
                d = 1 + aa * d : If Math.Abs(d) < 1.0E-300 Then d = 1.0E-300
                c = 1 + aa / c : If Math.Abs(c) < 1.0E-300 Then c = 1.0E-300
                d = 1 / d : h *= d * c
                aa = -(a + m) * (qab + m) * x / ((a + m2) * (qap + m2))
                d = 1 + aa * d : If Math.Abs(d) < 1.0E-300 Then d = 1.0E-300
                c = 1 + aa / c : If Math.Abs(c) < 1.0E-300 Then c = 1.0E-300
                d = 1 / d
                Dim del = d * c : h *= del
                If Math.Abs(del - 1) < 1.0E-15 Then Exit For
            Next
            Return h
        End Function
        Private Shared Function Phi(z As Double) As Double
            ' Abramowitz-Stegun 26.2.17 is too coarse: use the complementary error function by continued series.
            Return 0.5 * Erfc(-z / Math.Sqrt(2))
        End Function
        Private Shared Function Erfc(x As Double) As Double
            ' Numerical Recipes erfc (Chebyshev), relative error < 1.2e-7
            Dim z = Math.Abs(x), t = 1 / (1 + 0.5 * z)
            Dim ans = t * Math.Exp(-z * z - 1.26551223 + t * (1.00002368 + t * (0.37409196 + t * (0.09678418 + t * (-0.18628806 + t * (0.27886807 + t * (-1.13520398 + t * (1.48851587 + t * (-0.82215223 + t * 0.17087277)))))))))
            Return If(x >= 0, ans, 2 - ans)
        End Function
    End Class
End Namespace
