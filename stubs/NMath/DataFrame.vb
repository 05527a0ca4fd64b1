' Stands in for the statistics library's data frame types (CenterSpace.NMath.Stats): DataFrame, its columns,
' Subset, Factor and StatsSettings. A frame keeps named columns, row keys and a row key header; its text form
' is delimited lines (header line, then one line per row led by its key).

Namespace CenterSpace.NMath.Stats

    Public Class StatsSettings
        Public Shared Property NumericFormat As String = "G"
        Public Shared Property StringMissingValue As String = "?"
        Public Shared Property IntMissingValue As Integer = Integer.MinValue
    End Class

    ''' <summary>Column base: a name and a list of values, missing values marked by MissingValue.</summary>
    Public MustInherit Class IDFColumn
        Implements IEnumerable
        Protected m_Data As New List(Of Object)
        Public Property Name As String = ""
        Public Property Label As String
            Get
                Return Name
            End Get
            Set(value As String)
                Name = value
            End Set
        End Property
        Public MustOverride ReadOnly Property MissingValue As Object
        Public ReadOnly Property IsNumeric As Boolean
            Get
                Return TypeOf Me Is DFNumericColumn OrElse TypeOf Me Is DFIntColumn
            End Get
        End Property
        Protected MustOverride Function Convert(v As Object) As Object
        Protected MustOverride Function Create(name As String) As DFColumn

        Public ReadOnly Property Count As Integer
            Get
                Return m_Data.Count
            End Get
        End Property
        Public ReadOnly Property Length As Integer
            Get
                Return m_Data.Count
            End Get
        End Property
        Default Public Property Item(i As Integer) As Object
            Get
                Return m_Data(i)
            End Get
            Set(value As Object)
                m_Data(i) = Convert(value)
            End Set
        End Property
        Public Overridable Function IsMissing(i As Integer) As Boolean
            Dim v = m_Data(i)
            Return v Is Nothing OrElse Object.Equals(v, MissingValue) OrElse (TypeOf v Is Double AndAlso Double.IsNaN(CDbl(v)))
        End Function
        Public Sub Add(v As Object)
            m_Data.Add(Convert(v))
        End Sub
        Public Sub RemoveAt(i As Integer)
            m_Data.RemoveAt(i)
        End Sub
        Public Function Clone() As DFColumn
            Return SubColumn(New Subset(0, Count))
        End Function
        ''' <summary>A copy without the missing values.</summary>
        Public Function Clean() As DFColumn
            Dim c = Create(Name)
            For i = 0 To Count - 1
                If Not IsMissing(i) Then c.m_Data.Add(m_Data(i))
            Next
            Return c
        End Function
        Public Function SubColumn(s As Subset) As DFColumn
            Dim c = Create(Name)
            For Each i In s.Indices
                c.m_Data.Add(m_Data(i))
            Next
            Return c
        End Function
        Public Function SubColumn(s As Integer()) As DFColumn
            Return SubColumn(New Subset(s))
        End Function
        ''' <summary>Levels are the texts of the sorted distinct non-missing values; missing rows get level -1.</summary>
        Public Function GetFactor() As Factor
            Dim lv = Enumerable.Range(0, Count).Where(Function(i) Not IsMissing(i)).Select(Function(i) m_Data(i)).Distinct.ToList
            lv.Sort(AddressOf CompareValues)
            Dim pos As New Dictionary(Of Object, Integer)
            For k = 0 To lv.Count - 1
                pos(lv(k)) = k
            Next
            Dim idx = Enumerable.Range(0, Count).Select(Function(i) If(IsMissing(i), -1, pos(m_Data(i)))).ToArray
            Return New Factor(lv.Select(Function(v) CObj(v.ToString)).ToArray, idx) With {.Name = Name}
        End Function
        Friend Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is Nothing Then Return If(b Is Nothing, 0, -1)
            If b Is Nothing Then Return 1
            If IsNumericValue(a) AndAlso IsNumericValue(b) Then Return CDbl(a).CompareTo(CDbl(b))
            If TypeOf a Is Date AndAlso TypeOf b Is Date Then Return CDate(a).CompareTo(CDate(b))
            Return String.Compare(a.ToString, b.ToString, StringComparison.CurrentCulture)
        End Function
        Friend Shared Function IsNumericValue(v As Object) As Boolean
            Return TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Single OrElse TypeOf v Is Long OrElse TypeOf v Is Decimal OrElse TypeOf v Is Short
        End Function
        Friend Shared Function ToDbl(v As Object) As Double
            If v Is Nothing OrElse v Is DBNull.Value Then Return Double.NaN
            If IsNumericValue(v) Then Return CDbl(v)
            If TypeOf v Is Boolean Then Return If(CBool(v), 1.0, 0.0)
            If TypeOf v Is Date Then Return CDate(v).ToOADate
            Dim d As Double
            If Double.TryParse(v.ToString, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
            Return Double.NaN
        End Function
        Public Function ToDoubleArray() As Double()
            Return m_Data.Select(Function(v, i) If(IsMissing(i), Double.NaN, ToDbl(v))).ToArray
        End Function
        Public Function ToDoubleVector() As DoubleVector
            Return New DoubleVector(ToDoubleArray)
        End Function
        Public Function ToStringArray() As String()
            Return m_Data.Select(Function(v) If(v Is Nothing, "", v.ToString)).ToArray
        End Function
        Public Function ToArray() As Object()
            Return m_Data.ToArray
        End Function
        ''' <summary>Text of one cell: numbers through StatsSettings.NumericFormat, missing values as StatsSettings.StringMissingValue.</summary>
        Public Overridable Function FormatValue(i As Integer) As String
            Dim v = m_Data(i)
            If v Is Nothing Then Return ""
            If IsMissing(i) Then Return StatsSettings.StringMissingValue
            If TypeOf v Is Double Then Return CDbl(v).ToString(StatsSettings.NumericFormat)
            Return v.ToString
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Data.GetEnumerator
        End Function
        Public Overrides Function ToString() As String
            Return Name & vbCrLf & String.Join(vbCrLf, Enumerable.Range(0, Count).Select(Function(i) FormatValue(i)))
        End Function
    End Class

    Public MustInherit Class DFColumn
        Inherits IDFColumn
        Protected Sub FillFrom(values As IEnumerable)
            If values Is Nothing Then Return
            For Each v In values
                m_Data.Add(Convert(v))
            Next
        End Sub
    End Class

    Public Class DFNumericColumn
        Inherits DFColumn
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, values As IEnumerable)
            Me.Name = name : FillFrom(values)
        End Sub
        Public Overrides ReadOnly Property MissingValue As Object
            Get
                Return Double.NaN
            End Get
        End Property
        Protected Overrides Function Convert(v As Object) As Object
            Return ToDbl(v)
        End Function
        Protected Overrides Function Create(name As String) As DFColumn
            Return New DFNumericColumn(name)
        End Function
    End Class

    Public Class DFIntColumn
        Inherits DFColumn
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, values As IEnumerable)
            Me.Name = name : FillFrom(values)
        End Sub
        Public Overrides ReadOnly Property MissingValue As Object
            Get
                Return StatsSettings.IntMissingValue
            End Get
        End Property
        Protected Overrides Function Convert(v As Object) As Object
            Dim d = ToDbl(v)
            Return If(Double.IsNaN(d), StatsSettings.IntMissingValue, CInt(d))
        End Function
        Protected Overrides Function Create(name As String) As DFColumn
            Return New DFIntColumn(name)
        End Function
    End Class

    Public Class DFStringColumn
        Inherits DFColumn
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, values As IEnumerable)
            Me.Name = name : FillFrom(values)
        End Sub
        Public Overrides ReadOnly Property MissingValue As Object
            Get
                Return StatsSettings.StringMissingValue
            End Get
        End Property
        Public Overrides Function IsMissing(i As Integer) As Boolean
            Return m_Data(i) Is Nothing OrElse CStr(m_Data(i)) = StatsSettings.StringMissingValue
        End Function
        Protected Overrides Function Convert(v As Object) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return StatsSettings.StringMissingValue
            Return v.ToString
        End Function
        Protected Overrides Function Create(name As String) As DFColumn
            Return New DFStringColumn(name)
        End Function
    End Class

    Public Class DFDateTimeColumn
        Inherits DFColumn
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, values As IEnumerable)
            Me.Name = name : FillFrom(values)
        End Sub
        Public Overrides ReadOnly Property MissingValue As Object
            Get
                Return Date.MinValue
            End Get
        End Property
        Protected Overrides Function Convert(v As Object) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return Date.MinValue
            If TypeOf v Is Date Then Return v
            Dim d As Date
            Return If(Date.TryParse(v.ToString, d), d, Date.MinValue)
        End Function
        Protected Overrides Function Create(name As String) As DFColumn
            Return New DFDateTimeColumn(name)
        End Function
    End Class

    ''' <summary>A column of any objects.</summary>
    Public Class DFGenericColumn
        Inherits DFColumn
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, values As IEnumerable)
            Me.Name = name
            If TypeOf values Is String Then m_Data.Add(values) Else FillFrom(values)
        End Sub
        Public Overrides ReadOnly Property MissingValue As Object
            Get
                Return Nothing
            End Get
        End Property
        Protected Overrides Function Convert(v As Object) As Object
            Return If(v Is Nothing OrElse v Is DBNull.Value, "", v)
        End Function
        Protected Overrides Function Create(name As String) As DFColumn
            Return New DFGenericColumn(name)
        End Function
    End Class

    ''' <summary>A categorical variable: its levels and, for each row, the index of its level (-1 when missing).</summary>
    Public Class Factor
        Implements IEnumerable
        Public Property Name As String = ""
        Public ReadOnly Property Levels As Object()
        Public ReadOnly Property Data As Integer()
        Public Sub New(levels As Object(), data As Integer())
            Me.Levels = levels : Me.Data = data
        End Sub
        Public ReadOnly Property NumberOfLevels As Integer
            Get
                Return Levels.Length
            End Get
        End Property
        Public ReadOnly Property Length As Integer
            Get
                Return Data.Length
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                Return If(Data(i) < 0, Nothing, Levels(Data(i)))
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(0, Length).Select(Function(i) Item(i)).GetEnumerator
        End Function
        Public Overrides Function ToString() As String
            Return String.Join(",", Enumerable.Range(0, Length).Select(Function(i) If(Item(i) Is Nothing, "", Item(i).ToString)))
        End Function
    End Class

    ''' <summary>An ordered list of indices (rows or columns).</summary>
    Public Class Subset
        Implements IEnumerable
        Public Property Indices As Integer()
        Public Property Name As String = ""
        Public Sub New()
            Indices = {}
        End Sub
        ''' <summary>The indices 0 to length - 1.</summary>
        Public Sub New(length As Integer)
            Me.New(0, length, 1)
        End Sub
        ''' <summary>length indices from start on.</summary>
        Public Sub New(start As Integer, length As Integer)
            Me.New(start, length, 1)
        End Sub
        ''' <summary>length indices from start on, stepping by stride (0 repeats start).</summary>
        Public Sub New(start As Integer, length As Integer, stride As Integer)
            Indices = Enumerable.Range(0, Math.Max(length, 0)).Select(Function(k) start + k * stride).ToArray
        End Sub
        Public Sub New(indices As Integer())
            Me.Indices = CType(indices.Clone, Integer())
        End Sub
        Public Sub New(indices As ICollection)
            Me.Indices = indices.Cast(Of Object).Select(Function(o) CInt(o)).ToArray
        End Sub
        Public ReadOnly Property Length As Integer
            Get
                Return Indices.Length
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Integer
            Get
                Return Indices(i)
            End Get
        End Property
        Public Shared Function Union(a As Subset, b As Subset) As Subset
            Return New Subset(a.Indices.Union(b.Indices).OrderBy(Function(i) i).ToArray)
        End Function
        Public Shared Function Intersection(a As Subset, b As Subset) As Subset
            Return New Subset(a.Indices.Intersect(b.Indices).OrderBy(Function(i) i).ToArray)
        End Function
        ''' <summary>One subset per level of the factor: the rows at that level.</summary>
        Public Shared Function GetGroupings(f As Factor) As Subset()
            Return Enumerable.Range(0, f.NumberOfLevels).Select(Function(l) New Subset(Enumerable.Range(0, f.Length).Where(Function(i) f.Data(i) = l).ToArray) With {.Name = f.Levels(l).ToString}).ToArray
        End Function
        ''' <summary>One subset per pair of levels of the two factors.</summary>
        Public Shared Function GetGroupings(f1 As Factor, f2 As Factor) As Subset(,)
            Dim r(f1.NumberOfLevels - 1, f2.NumberOfLevels - 1) As Subset
            For a = 0 To f1.NumberOfLevels - 1
                For b = 0 To f2.NumberOfLevels - 1
                    Dim aa = a, bb = b
                    r(a, b) = New Subset(Enumerable.Range(0, Math.Min(f1.Length, f2.Length)).Where(Function(i) f1.Data(i) = aa AndAlso f2.Data(i) = bb).ToArray)
                Next
            Next
            Return r
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Indices.GetEnumerator
        End Function
        Public Overrides Function ToString() As String
            Return String.Join(",", Indices)
        End Function
    End Class

    ''' <summary>A table of named columns of equal length, with a key for each row.</summary>
    Public Class DataFrame
        Implements ICloneable
        Protected m_Cols As New List(Of DFColumn)
        Protected m_Keys As New List(Of Object)
        Public Property Name As String = ""
        Public Property RowKeyHeader As String = ""

        Public Sub New()
        End Sub
        Public Sub New(cols As IEnumerable(Of DFColumn), rowKeys As IEnumerable)
            For Each c In cols
                m_Cols.Add(c)
            Next
            Dim n = If(m_Cols.Count = 0, 0, m_Cols.Max(Function(c) c.Count))
            If rowKeys IsNot Nothing Then m_Keys.AddRange(rowKeys.Cast(Of Object))
            Do While m_Keys.Count < n
                m_Keys.Add(m_Keys.Count)
            Loop
            If m_Keys.Count > n AndAlso m_Cols.Count > 0 Then m_Keys.RemoveRange(n, m_Keys.Count - n)
        End Sub
        Public Sub New(cols As IEnumerable(Of IDFColumn), rowKeys As IEnumerable)
            Me.New(cols.Cast(Of DFColumn), rowKeys)
        End Sub
        ''' <summary>A numeric frame from a matrix, one column per matrix column.</summary>
        Public Sub New(m As DoubleMatrix, colNames As IEnumerable)
            Dim names = If(colNames Is Nothing, Nothing, colNames.Cast(Of Object).ToArray)
            For j = 0 To m.Cols - 1
                Dim nm = If(names IsNot Nothing AndAlso j < names.Length, names(j).ToString, "Col" & j)
                m_Cols.Add(New DFNumericColumn(nm, m.Col(j).ToArray))
            Next
            For i = 0 To m.Rows - 1
                m_Keys.Add(i)
            Next
        End Sub
        ''' <summary>From a table, one column per table column. A row key column (see KeyColumn, as ToDataTable writes
        ''' it first) stays column 0 and also gives the row keys and their header.</summary>
        Public Sub New(table As DataTable)
            Dim keyCol = KeyColumn(table)
            If keyCol IsNot Nothing Then RowKeyHeader = If(keyCol.ColumnName = " ", "", keyCol.ColumnName)
            Name = table.TableName
            For Each dc As DataColumn In table.Columns
                Dim vals = table.Rows.Cast(Of DataRow).Select(Function(r) r(dc)).ToArray
                Dim t = dc.DataType
                Dim col As DFColumn
                If t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Decimal) Then
                    col = New DFNumericColumn(dc.ColumnName, vals)
                ElseIf t Is GetType(Integer) OrElse t Is GetType(Short) OrElse t Is GetType(Long) Then
                    col = New DFIntColumn(dc.ColumnName, vals)
                ElseIf t Is GetType(Date) Then
                    col = New DFDateTimeColumn(dc.ColumnName, vals)
                ElseIf t Is GetType(String) Then
                    col = New DFStringColumn(dc.ColumnName, vals)
                Else
                    col = New DFGenericColumn(dc.ColumnName, vals)
                End If
                If dc Is keyCol Then col.Name = RowKeyHeader
                m_Cols.Add(col)
            Next
            For i = 0 To table.Rows.Count - 1
                m_Keys.Add(If(keyCol Is Nothing, CObj(i), table.Rows(i)(keyCol)))
            Next
        End Sub
        ''' <summary>The column of row keys that ToDataTable writes (marked, and the primary key when keys are unique).</summary>
        Friend Shared Function KeyColumn(table As DataTable) As DataColumn
            If table.PrimaryKey.Length = 1 Then Return table.PrimaryKey(0)
            Return table.Columns.Cast(Of DataColumn).FirstOrDefault(Function(c) c.ExtendedProperties.ContainsKey("RowKeys"))
        End Function
        ''' <summary>Reads the text form (header line and row keys, tab delimited), keeping every cell as text.</summary>
        Public Sub New(text As String)
            Me.New(text, True, True, vbTab, False)
        End Sub
        Public Sub New(text As String, hasHeader As Boolean, hasRowKeys As Boolean, delimiter As String, parse As Boolean)
            Using r As New StringReader(text)
                ReadFrom(r, hasHeader, hasRowKeys, delimiter, parse)
            End Using
        End Sub

        Private Sub ReadFrom(r As TextReader, hasHeader As Boolean, hasRowKeys As Boolean, delimiter As String, parse As Boolean)
            Dim lines As New List(Of String())
            Dim line = r.ReadLine
            Do While line IsNot Nothing
                lines.Add(line.Split({delimiter}, StringSplitOptions.None))
                line = r.ReadLine
            Loop
            Do While lines.Count > 0 AndAlso lines(lines.Count - 1).Length = 1 AndAlso lines(lines.Count - 1)(0) = ""
                lines.RemoveAt(lines.Count - 1)
            Loop
            Dim ncol = If(lines.Count = 0, 0, lines.Max(Function(l) l.Length)) - If(hasRowKeys, 1, 0)
            Dim first = 0
            Dim names(Math.Max(ncol, 0) - 1) As String
            If hasHeader AndAlso lines.Count > 0 Then
                Dim h = lines(0)
                If hasRowKeys Then RowKeyHeader = h(0)
                For j = 0 To ncol - 1
                    Dim k = j + If(hasRowKeys, 1, 0)
                    names(j) = If(k < h.Length, h(k), "")
                Next
                first = 1
            Else
                For j = 0 To ncol - 1
                    names(j) = "Col" & j
                Next
            End If
            For j = 0 To ncol - 1
                Dim k = j + If(hasRowKeys, 1, 0)
                Dim vals = lines.Skip(first).Select(Function(l) If(k < l.Length, l(k), "")).ToArray
                Dim d As Double
                Dim numeric = parse AndAlso vals.All(Function(v) v = "" OrElse v = "NaN" OrElse v = StatsSettings.StringMissingValue OrElse Double.TryParse(v, NumberStyles.Any, CultureInfo.CurrentCulture, d))
                If numeric AndAlso vals.Any(Function(v) v <> "") Then
                    m_Cols.Add(New DFNumericColumn(names(j), vals.Select(Function(v) IDFColumn.ToDbl(v))))
                Else
                    m_Cols.Add(New DFStringColumn(names(j), vals.Select(Function(v) If(v = "", Nothing, v))))
                End If
            Next
            For i = first To lines.Count - 1
                m_Keys.Add(If(hasRowKeys, CObj(lines(i)(0)), CObj(i - first)))
            Next
        End Sub

        Public Shared Function Load(fileName As String, hasHeader As Boolean, hasRowKeys As Boolean, delimiter As String, parse As Boolean) As DataFrame
            Dim df As New DataFrame
            Using r As New StreamReader(fileName)
                df.ReadFrom(r, hasHeader, hasRowKeys, delimiter, parse)
            End Using
            df.Name = Path.GetFileNameWithoutExtension(fileName)
            Return df
        End Function
        Public Sub Save(fileName As String)
            Save(fileName, True, True, vbTab)
        End Sub
        Public Sub Save(fileName As String, exportHeaders As Boolean, exportRowKeys As Boolean, delimiter As String)
            File.WriteAllText(fileName, ToString(exportHeaders, exportRowKeys, delimiter))
        End Sub
        Public Overrides Function ToString() As String
            Return ToString(True, True, vbTab)
        End Function
        Public Overloads Function ToString(headers As Boolean, rowKeys As Boolean, delimiter As String) As String
            Dim sb As New Text.StringBuilder
            If headers Then
                Dim h = m_Cols.Select(Function(c) c.Name)
                If rowKeys Then h = {RowKeyHeader}.Concat(h)
                sb.Append(String.Join(delimiter, h)).Append(vbCrLf)
            End If
            For i = 0 To Rows - 1
                Dim ii = i
                Dim cells = m_Cols.Select(Function(c) If(ii < c.Count, c.FormatValue(ii), ""))
                If rowKeys Then cells = {If(m_Keys(i) Is Nothing, "", m_Keys(i).ToString)}.Concat(cells)
                sb.Append(String.Join(delimiter, cells)).Append(vbCrLf)
            Next
            Return sb.ToString
        End Function

        Public ReadOnly Property Cols As Integer
            Get
                Return m_Cols.Count
            End Get
        End Property
        Public ReadOnly Property Rows As Integer
            Get
                Return m_Keys.Count
            End Get
        End Property
        Default Public Property Item(col As Integer) As DFColumn
            Get
                Return m_Cols(col)
            End Get
            Set(value As DFColumn)
                m_Cols(col) = value
            End Set
        End Property
        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return m_Cols(col)(row)
            End Get
            Set(value As Object)
                m_Cols(col)(row) = value
            End Set
        End Property
        ''' <summary>The rows of the subset of one column.</summary>
        Default Public ReadOnly Property Item(col As Integer, rows As Subset) As DFColumn
            Get
                Return m_Cols(col).SubColumn(rows)
            End Get
        End Property
        Public ReadOnly Property ColumnNames As String()
            Get
                Return m_Cols.Select(Function(c) c.Name).ToArray
            End Get
        End Property
        Public ReadOnly Property RowKeys As Object()
            Get
                Return m_Keys.ToArray
            End Get
        End Property
        Public Function IndexOfColumn(name As String) As Integer
            Return m_Cols.FindIndex(Function(c) c.Name = name)
        End Function
        Public Function IndexOfKey(key As Object) As Integer
            Return m_Keys.FindIndex(Function(k) Object.Equals(k, key) OrElse (k IsNot Nothing AndAlso key IsNot Nothing AndAlso k.ToString = key.ToString))
        End Function
        Public Sub SetRowKey(row As Integer, key As Object)
            m_Keys(row) = key
        End Sub
        Public Function SetRowKeys(keys As IEnumerable) As DataFrame
            Dim k = keys.Cast(Of Object).ToList
            For i = 0 To Math.Min(k.Count, m_Keys.Count) - 1
                m_Keys(i) = k(i)
            Next
            Return Me
        End Function

        ''' <summary>Adds the column (not a copy); a shorter one is padded with missing values, a longer one adds rows.</summary>
        Public Sub AddColumn(col As IDFColumn)
            Dim c = DirectCast(col, DFColumn)
            Do While m_Keys.Count < c.Count
                m_Keys.Add(m_Keys.Count)
                For Each other In m_Cols
                    other.Add(Nothing)
                Next
            Loop
            Do While c.Count < m_Keys.Count
                c.Add(Nothing)
            Loop
            m_Cols.Add(c)
        End Sub
        Public Sub AddColumn(col As DataColumn)
            Dim t = col.DataType
            If t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Decimal) Then
                AddColumn(New DFNumericColumn(col.ColumnName))
            ElseIf t Is GetType(Integer) Then
                AddColumn(New DFIntColumn(col.ColumnName))
            ElseIf t Is GetType(String) Then
                AddColumn(New DFStringColumn(col.ColumnName))
            ElseIf t Is GetType(Date) Then
                AddColumn(New DFDateTimeColumn(col.ColumnName))
            Else
                AddColumn(New DFGenericColumn(col.ColumnName))
            End If
        End Sub
        ''' <summary>Removes (in place) a column; returns this frame.</summary>
        Public Function RemoveColumn(index As Integer) As DataFrame
            m_Cols.RemoveAt(index)
            Return Me
        End Function
        Public Function RemoveColumn(name As String) As DataFrame
            Return RemoveColumn(IndexOfColumn(name))
        End Function
        ''' <summary>Appends a row; missing trailing values are left missing. With no columns yet, string columns are made.</summary>
        Public Sub AddRow(key As Object, ParamArray values As Object())
            If values Is Nothing Then values = New Object() {Nothing}
            Do While m_Cols.Count < values.Length
                Dim c As DFColumn = New DFGenericColumn("Col" & m_Cols.Count)
                For i = 0 To m_Keys.Count - 1
                    c.Add(Nothing)
                Next
                m_Cols.Add(c)
            Loop
            m_Keys.Add(key)
            For j = 0 To m_Cols.Count - 1
                m_Cols(j).Add(If(j < values.Length, values(j), Nothing))
            Next
        End Sub
        ''' <summary>Appends a row from an array of any element type (a Double() is one value per column, not one value).</summary>
        Public Sub AddRow(key As Object, values As Array)
            AddRow(key, values.Cast(Of Object).ToArray)
        End Sub
        Public Sub AddRow(key As Object, values As DoubleVector)
            AddRow(key, values.ToArray.Cast(Of Object).ToArray)
        End Sub
        Public Function GetRow(row As Integer) As Object()
            Return m_Cols.Select(Function(c) c(row)).ToArray
        End Function
        Public Function GetRows(rows As Subset) As DataFrame
            Dim df As New DataFrame(m_Cols.Select(Function(c) c.SubColumn(rows)), rows.Indices.Select(Function(i) m_Keys(i)))
            df.Name = Name : df.RowKeyHeader = RowKeyHeader
            Return df
        End Function
        ''' <summary>Removes (in place) the given rows; returns this frame.</summary>
        Public Function RemoveRows(sel As Subset) As DataFrame
            Return KeepRows(New Subset(Enumerable.Range(0, Rows).Where(Function(i) Not sel.Indices.Contains(i)).ToArray))
        End Function
        Public Function GetColumns(cols As Subset) As DataFrame
            Dim df As New DataFrame(cols.Indices.Select(Function(j) m_Cols(j)), m_Keys)
            df.Name = Name : df.RowKeyHeader = RowKeyHeader
            Return df
        End Function
        Public Function GetColumns(cols As Integer()) As DataFrame
            Return GetColumns(New Subset(cols))
        End Function
        Public Function GetFactor(col As Integer) As Factor
            Return m_Cols(col).GetFactor
        End Function
        Public Function GetFactor(name As String) As Factor
            Return m_Cols(IndexOfColumn(name)).GetFactor
        End Function
        ''' <summary>Drops (in place) the rows that have a missing value in any column; returns this frame.</summary>
        Public Function CleanAndRemoveRows() As DataFrame
            Return KeepRows(New Subset(Enumerable.Range(0, Rows).Where(Function(i) Not m_Cols.Any(Function(c) c.IsMissing(i))).ToArray))
        End Function
        ''' <summary>Keeps only the given rows, with new column objects, so frames sharing columns are not changed.</summary>
        Private Function KeepRows(sel As Subset) As DataFrame
            Dim cols = m_Cols.Select(Function(c) c.SubColumn(sel)).ToList
            Dim keys = sel.Indices.Select(Function(i) m_Keys(i)).ToList
            m_Cols = cols : m_Keys = keys
            Return Me
        End Function
        Public Function Clone() As DataFrame
            Dim df As New DataFrame(m_Cols.Select(Function(c) c.Clone), m_Keys)
            df.Name = Name : df.RowKeyHeader = RowKeyHeader
            Return df
        End Function
        Private Function CloneObject() As Object Implements ICloneable.Clone
            Return Clone()
        End Function
        Public Function ToDoubleMatrix() As DoubleMatrix
            Dim m As New DoubleMatrix(Rows, Cols)
            For j = 0 To Cols - 1
                Dim a = m_Cols(j).ToDoubleArray
                For i = 0 To Rows - 1
                    m(i, j) = If(i < a.Length, a(i), Double.NaN)
                Next
            Next
            Return m
        End Function
        ''' <summary>A table whose first column, named by RowKeyHeader, holds the row keys (marked, and the primary key when unique).</summary>
        Public Function ToDataTable() As DataTable
            Dim t As New DataTable(If(String.IsNullOrEmpty(Name), "DataFrame", Name))
            Dim kh = If(String.IsNullOrEmpty(RowKeyHeader), " ", RowKeyHeader)
            Dim kc = t.Columns.Add(kh, GetType(String))
            kc.ExtendedProperties("RowKeys") = True
            For Each c In m_Cols
                Dim tp As Type = GetType(Object)
                If TypeOf c Is DFNumericColumn Then tp = GetType(Double)
                If TypeOf c Is DFIntColumn Then tp = GetType(Integer)
                If TypeOf c Is DFStringColumn Then tp = GetType(String)
                If TypeOf c Is DFDateTimeColumn Then tp = GetType(Date)
                Dim nm = c.Name, k = 1
                Do While t.Columns.Contains(nm)
                    nm = c.Name & "_" & k : k += 1
                Loop
                t.Columns.Add(nm, tp)
            Next
            For i = 0 To Rows - 1
                Dim row = t.NewRow
                row(0) = If(m_Keys(i) Is Nothing, CObj(DBNull.Value), m_Keys(i).ToString)
                For j = 0 To Cols - 1
                    row(j + 1) = If(i < m_Cols(j).Count AndAlso m_Cols(j)(i) IsNot Nothing, m_Cols(j)(i), DBNull.Value)
                Next
                t.Rows.Add(row)
            Next
            Try
                t.PrimaryKey = {kc}
            Catch ex As Exception
            End Try
            Return t
        End Function
        ''' <summary>Cross table: rows at each level of rowCol, columns at each level of colCol, each cell f(values of dataCol there).</summary>
        Public Function Tabulate(rowCol As String, colCol As String, dataCol As String, f As StatsFunctions.IntIDFColumnFunction) As DataFrame
            Return Tabulate(rowCol, colCol, dataCol, Function(c As IDFColumn) CDbl(f(c)), True)
        End Function
        Public Function Tabulate(rowCol As String, colCol As String, dataCol As String, f As StatsFunctions.DoubleIDFColumnFunction) As DataFrame
            Return Tabulate(rowCol, colCol, dataCol, f, False)
        End Function
        Private Function Tabulate(rowCol As String, colCol As String, dataCol As String, f As StatsFunctions.DoubleIDFColumnFunction, asInt As Boolean) As DataFrame
            Dim rf = GetFactor(rowCol), cf = GetFactor(colCol)
            Dim g = Subset.GetGroupings(rf, cf)
            Dim data = m_Cols(IndexOfColumn(dataCol))
            Dim df As New DataFrame
            df.RowKeyHeader = rowCol
            ' The last row and column ("Overall") hold the function of each column's and row's level, and of all data.
            Dim rg = Subset.GetGroupings(rf), cg = Subset.GetGroupings(cf)
            For b = 0 To cf.NumberOfLevels
                Dim bb = b
                Dim vals = Enumerable.Range(0, rf.NumberOfLevels).Select(Function(a) f(data.SubColumn(If(bb < cf.NumberOfLevels, g(a, bb), rg(a))))).ToList
                vals.Add(f(If(bb < cf.NumberOfLevels, data.SubColumn(cg(bb)), data)))
                Dim name = If(b < cf.NumberOfLevels, cf.Levels(b).ToString, "Overall")
                If asInt Then df.AddColumn(New DFIntColumn(name, vals.ToArray)) Else df.AddColumn(New DFNumericColumn(name, vals.ToArray))
            Next
            df.m_Keys.Clear()
            df.m_Keys.AddRange(rf.Levels)
            df.m_Keys.Add("Overall")
            Return df
        End Function
    End Class
End Namespace
