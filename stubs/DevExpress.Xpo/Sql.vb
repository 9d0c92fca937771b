' Stand-in for DevExpress XPO's raw-SQL members, written for this project: runs the T-SQL that src sends on SQLite.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo.DB

    ''' <summary>The result of a query: column names and rows of values (NULL read as Nothing).</summary>
    Public Class SelectedData
        ''' <summary>
        ''' XPO's own SelectedData gives its rows through a ResultSet of SelectStatementResult
        ''' objects. This stub has no ResultSet: it keeps one result as column names plus rows of
        ''' plain values, and only friend code in this assembly reads them.
        ''' </summary>
        Friend ReadOnly ColumnNames As New List(Of String)
        Friend ReadOnly Rows As New List(Of Object())
    End Class

    ''' <summary>Values bound to @p0, @p1, ... by position.</summary>
    Public Class QueryParameterCollection
        Friend ReadOnly Values As New List(Of OperandValue)
        Public Sub New(ParamArray parameters As OperandValue())
            If parameters IsNot Nothing Then Values.AddRange(parameters)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Xpo

    Partial Public Class Session

        Public Function ExecuteQuery(sql As String) As DB.SelectedData
            Return ExecuteQuery(sql, Nothing)
        End Function

        Public Function ExecuteQuery(sql As String, parameters As DB.QueryParameterCollection) As DB.SelectedData
            Return DirectCast(TSql.Run(Layer, sql, TSql.Positional(parameters), True), DB.SelectedData)
        End Function

        ''' <summary>First column of the first row, DBNull.Value where it is NULL; no row or column gives Nothing.</summary>
        Public Function ExecuteScalar(sql As String) As Object
            Dim data = ExecuteQuery(sql)
            If data.Rows.Count = 0 OrElse data.ColumnNames.Count = 0 Then Return Nothing
            Return If(data.Rows(0)(0), DBNull.Value)
        End Function

        ''' <summary>Rows affected. A script of batches separated by GO lines runs batch by batch.</summary>
        Public Function ExecuteNonQuery(sql As String) As Integer
            Try
                Return CInt(TSql.Run(Layer, sql, TSql.Positional(Nothing), False))
            Finally
                TouchStamp()
            End Try
        End Function

        ''' <summary>
        ''' Runs a stored procedure and fills one T per row: columns go to T's public writable
        ''' instance properties (then public fields) by position, in declaration order.
        ''' </summary>
        Public Function GetObjectsFromSproc(Of T)(sprocName As String, ParamArray parameters As OperandValue()) As ICollection(Of T)
            Dim args As New List(Of Object)
            If parameters IsNot Nothing Then
                For Each p In parameters
                    args.Add(XpoValues.ToDb(If(p Is Nothing, Nothing, p.Value)))
                Next
            End If
            Dim data = DirectCast(TSql.CallProcedure(Layer, TSql.ProcedureName(sprocName), args, True), DB.SelectedData)

            Dim members As New List(Of MemberInfo)
            Dim flags = BindingFlags.Public Or BindingFlags.Instance
            members.AddRange(GetType(T).GetProperties(flags).Where(Function(p) p.CanWrite AndAlso p.GetIndexParameters().Length = 0).OrderBy(Function(p) p.MetadataToken))
            members.AddRange(GetType(T).GetFields(flags).Where(Function(f) Not f.IsInitOnly).OrderBy(Function(f) f.MetadataToken))
            If members.Count <> data.ColumnNames.Count Then
                Throw New InvalidOperationException(String.Format("Procedure '{0}' returned {1} columns but {2} has {3} members.",
                                                                  sprocName, data.ColumnNames.Count, GetType(T).Name, members.Count))
            End If

            Dim result As New List(Of T)
            For Each row In data.Rows
                Dim item As T = Activator.CreateInstance(Of T)()
                For i = 0 To members.Count - 1
                    Dim prop = TryCast(members(i), PropertyInfo)
                    If prop IsNot Nothing Then
                        Dim value = XpoValues.FromDb(row(i), prop.PropertyType)
                        If value IsNot Nothing OrElse Not prop.PropertyType.IsValueType Then prop.SetValue(item, value, Nothing)
                    Else
                        Dim fld = DirectCast(members(i), FieldInfo)
                        Dim value = XpoValues.FromDb(row(i), fld.FieldType)
                        If value IsNot Nothing OrElse Not fld.FieldType.IsValueType Then fld.SetValue(item, value)
                    End If
                Next
                result.Add(item)
            Next
            Return result
        End Function

    End Class

    ''' <summary>A column of an XPDataView: a name and, optionally, the type its values are converted to.</summary>
    Public Class DataViewProperty
        Public Property Name As String
        Public Property ValueType As Type
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, valueType As Type)
            Me.Name = name
            Me.ValueType = valueType
        End Sub
    End Class

    Public Class DataViewPropertiesCollection
        Implements IEnumerable(Of DataViewProperty)
        Private ReadOnly _items As New List(Of DataViewProperty)

        Public Sub Add(prop As DataViewProperty)
            _items.Add(prop)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As DataViewProperty
            Get
                Return _items(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of DataViewProperty) Implements IEnumerable(Of DataViewProperty).GetEnumerator
            Return _items.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    ''' <summary>Rows of a SelectedData, columns mapped to Properties by position.</summary>
    Public Class XPDataView
        Implements IEnumerable(Of ViewRecord)
        Private ReadOnly _properties As New DataViewPropertiesCollection
        Private ReadOnly _rows As New List(Of ViewRecord)

        Public Sub New()
        End Sub

        Public ReadOnly Property Properties As DataViewPropertiesCollection
            Get
                Return _properties
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ViewRecord
            Get
                Return _rows(index)
            End Get
        End Property

        Public Sub LoadData(data As DB.SelectedData)
            _rows.Clear()
            If data Is Nothing Then Return
            If data.ColumnNames.Count <> _properties.Count Then
                Throw New InvalidOperationException(String.Format("The data has {0} columns but the view has {1} properties.",
                                                                  data.ColumnNames.Count, _properties.Count))
            End If
            Dim names = _properties.Select(Function(p) p.Name).ToList()
            For Each row In data.Rows
                Dim values(_properties.Count - 1) As Object
                For i = 0 To values.Length - 1
                    Dim t = _properties(i).ValueType
                    values(i) = If(t Is Nothing, row(i), XpoValues.FromDb(row(i), t))
                Next
                _rows.Add(New ViewRecord(names, values))
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ViewRecord) Implements IEnumerable(Of ViewRecord).GetEnumerator
            Return _rows.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _rows.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Runs T-SQL text on SQLite: splits GO batches, rewrites the few T-SQL constructs src uses,
    ''' and keeps stored procedures as text in the table __Procedures of the database.
    ''' </summary>
    Friend Module TSql
        Private Const Mark As Char = ChrW(1)
        Private Const Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        ' A lower-case version-4 GUID made by SQLite itself, new on every row.
        Private Const NewIdSql As String =
            "lower(hex(randomblob(4))||'-'||hex(randomblob(2))||'-4'||substr(hex(randomblob(2)),2)||'-'||" &
            "substr('89ab',1+(abs(random())%4),1)||substr(hex(randomblob(2)),2)||'-'||hex(randomblob(6)))"

        ''' <summary>@p0, @p1, ... from a QueryParameterCollection, values converted for binding.</summary>
        Friend Function Positional(parameters As DB.QueryParameterCollection) As Dictionary(Of String, Object)
            Dim result As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            If parameters IsNot Nothing Then
                For i = 0 To parameters.Values.Count - 1
                    Dim p = parameters.Values(i)
                    result("@p" & i) = XpoValues.ToDb(If(p Is Nothing, Nothing, p.Value))
                Next
            End If
            Return result
        End Function

        ''' <summary>Runs every GO batch; gives the last batch's SelectedData (rows) or the summed rows affected.</summary>
        Friend Function Run(layer As SqliteDataLayer, sql As String, parameters As Dictionary(Of String, Object), wantRows As Boolean) As Object
            Dim result As Object = If(wantRows, CObj(New DB.SelectedData()), 0)
            Dim total = 0
            ' SQL Server rejects a GO line inside command text, because GO is only a batch
            ' separator for client tools. This stub instead cuts the text at every line that holds
            ' just GO (a trailing semicolon is allowed) and runs the parts one after another.
            For Each batch In Regex.Split(If(sql, ""), "^[ \t]*GO[ \t]*;?[ \t]*\r?$", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
                If batch.Trim().Length = 0 Then Continue For
                result = RunBatch(layer, batch, parameters, wantRows)
                If Not wantRows Then total += CInt(result)
            Next
            Return If(wantRows, result, CObj(total))
        End Function

        Private Function RunBatch(layer As SqliteDataLayer, batch As String, parameters As Dictionary(Of String, Object), wantRows As Boolean) As Object
            Dim literals As New List(Of String)
            Dim code = Protect(batch, literals)
            code = Regex.Replace(code, "\[dbo\]\.|\bdbo\.", "", RegexOptions.IgnoreCase)
            ' SQL Server refuses an explicit value for an identity column unless IDENTITY_INSERT
            ' is ON for that table. This stub deletes the setting, and SQLite accepts such values
            ' whether or not it was set.
            code = Regex.Replace(code, "\bSET\s+IDENTITY_INSERT\s+[^\s;]+\s+(ON|OFF)\b\s*;?", "", RegexOptions.IgnoreCase)
            code = code.Trim()
            Do While code.EndsWith(";")
                code = code.Substring(0, code.Length - 1).TrimEnd()
            Loop
            If code.Length = 0 Then Return If(wantRows, CObj(New DB.SelectedData()), 0)

            Dim m = Regex.Match(code, "^(?:CREATE|ALTER|CREATE\s+OR\s+ALTER)\s+PROC(?:EDURE)?\s+([\w\[\]\.]+)(.*?)\bAS\b(.*)$", Opt)
            If m.Success Then
                Dim names = From pm As Match In Regex.Matches(m.Groups(2).Value, "@\w+") Select pm.Value
                ' Only the @names in the header are kept, in their order, so arguments can be
                ' bound by position. Types, default values and OUTPUT markers are dropped, unlike
                ' SQL Server, which keeps the full definition in its catalog. For example, "(@id
                ' int, @name nvarchar(50) = 'x')" is stored as "@id,@name".
                StoreProcedure(layer, ProcedureName(m.Groups(1).Value), String.Join(",", names), Restore(m.Groups(3).Value.Trim(), literals))
                Return If(wantRows, CObj(New DB.SelectedData()), 0)
            End If

            m = Regex.Match(code, "^EXEC(?:UTE)?\s+([\w\[\]\.]+)(.*)$", Opt)
            If m.Success Then
                Dim args As New List(Of Object)
                For Each a In SplitArgs(m.Groups(2).Value)
                    args.Add(ArgumentValue(a, literals, parameters))
                Next
                Return CallProcedure(layer, ProcedureName(m.Groups(1).Value), args, wantRows)
            End If

            Return Execute(layer, Restore(Rewrite(code), literals), parameters, wantRows)
        End Function

        ''' <summary>The rewrites on code text whose string literals are already replaced by markers.</summary>
        Private Function Rewrite(code As String) As String
            ' INSERT INTO t (cols) (SELECT ...) -> INSERT INTO t (cols) SELECT ...
            Dim m = Regex.Match(code, "^(INSERT\s+INTO\s+[^(]+\([^)]*\)\s*)\((\s*SELECT\b.*)\)$", Opt)
            If m.Success AndAlso Balanced(m.Groups(2).Value) Then code = m.Groups(1).Value & m.Groups(2).Value
            ' CONVERT(DATETIME, x, 102) -> x as 'yyyy-MM-dd HH:mm:ss.fff' text (dots or slashes in the date part read as dashes)
            code = Regex.Replace(code, "\bCONVERT\s*\(\s*DATETIME\s*,\s*([^,()]+?)\s*,\s*102\s*\)",
                                 Function(c) String.Format("strftime('%Y-%m-%d %H:%M:%f', replace(replace(substr({0},1,10),'.','-'),'/','-')||substr({0},11))", c.Groups(1).Value),
                                 RegexOptions.IgnoreCase)
            ' SQL Server's NEWID returns a uniqueidentifier, which it turns into upper-case text.
            ' Here each call becomes the SQLite expression above, which gives lower-case text, so
            ' GUIDs made this way differ in case from the ones SQL Server shows.
            code = Regex.Replace(code, "\bNEWID\s*\(\s*\)", NewIdSql, RegexOptions.IgnoreCase)
            ' GETDATE() -> the local time now, in the text form the stand-in stores dates in
            code = Regex.Replace(code, "\bGETDATE\s*\(\s*\)", "strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime')", RegexOptions.IgnoreCase)
            ' a uniqueidentifier column compares GUID text without regard to case, as the stand-in's own tables do
            If Regex.IsMatch(code, "^(ALTER|CREATE)\s+TABLE\b", Opt) Then code = Regex.Replace(code, "\buniqueidentifier\b", "UNIQUEIDENTIFIER COLLATE NOCASE", RegexOptions.IgnoreCase)
            ' + beside a string literal is concatenation
            code = Regex.Replace(code, "(" & Mark & "\d+" & Mark & ")\s*\+", "$1 ||")
            code = Regex.Replace(code, "\+\s*(?=" & Mark & ")", "|| ")
            Return code
        End Function

        Private Function Balanced(text As String) As Boolean
            Dim depth = 0
            For Each ch In text
                If ch = "("c Then depth += 1
                If ch = ")"c Then depth -= 1
                If depth < 0 Then Return False
            Next
            Return depth = 0
        End Function

        ''' <summary>Replaces each 'literal' by a marker (kept in literals) and drops comments; [names] stay as they are.</summary>
        Private Function Protect(sql As String, literals As List(Of String)) As String
            Dim sb As New StringBuilder
            Dim i = 0
            Do While i < sql.Length
                Dim ch = sql(i)
                If ch = "'"c Then
                    Dim j = i + 1
                    Do While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                                j += 2
                                Continue Do
                            End If
                            Exit Do
                        End If
                        j += 1
                    Loop
                    j = Math.Min(j, sql.Length - 1)
                    sb.Append(Mark).Append(literals.Count).Append(Mark)
                    literals.Add(sql.Substring(i, j - i + 1))
                    i = j + 1
                ElseIf ch = "["c Then
                    Dim j = sql.IndexOf("]"c, i)
                    If j < 0 Then j = sql.Length - 1
                    sb.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf ch = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                    Dim j = sql.IndexOf(ChrW(10), i)
                    i = If(j < 0, sql.Length, j)
                ElseIf ch = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                    Dim j = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                    i = If(j < 0, sql.Length, j + 2)
                    sb.Append(" "c)
                Else
                    sb.Append(ch)
                    i += 1
                End If
            Loop
            Return sb.ToString()
        End Function

        Private Function Restore(code As String, literals As List(Of String)) As String
            Return Regex.Replace(code, Mark & "(\d+)" & Mark, Function(m) literals(Integer.Parse(m.Groups(1).Value)))
        End Function

        Private Function SplitArgs(text As String) As List(Of String)
            Dim result As New List(Of String)
            For Each part In text.Split(","c)
                If part.Trim().Length > 0 Then result.Add(part.Trim())
            Next
            Return result
        End Function

        ''' <summary>An EXEC argument: a 'literal' (unescaped), @pN from the parameters, NULL, or a number.</summary>
        Private Function ArgumentValue(arg As String, literals As List(Of String), parameters As Dictionary(Of String, Object)) As Object
            Dim m = Regex.Match(arg, "^N?" & Mark & "(\d+)" & Mark & "$", RegexOptions.IgnoreCase)
            If m.Success Then
                Dim lit = literals(Integer.Parse(m.Groups(1).Value))
                Return lit.Substring(1, lit.Length - 2).Replace("''", "'")
            End If
            ' SQL Server's EXEC also accepts named arguments such as @id = 5, and OUTPUT
            ' arguments. Here an argument that starts with @ is looked up as a whole, so a named
            ' argument fails as having no value, and arguments always bind by position.
            If arg.StartsWith("@") Then
                If Not parameters.ContainsKey(arg) Then Throw New ArgumentException("No value was given for " & arg & ".")
                Return parameters(arg)
            End If
            If String.Equals(arg, "NULL", StringComparison.OrdinalIgnoreCase) Then Return DBNull.Value
            Dim l As Long
            If Long.TryParse(arg, l) Then Return l
            Dim d As Double
            If Double.TryParse(arg, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Throw New NotSupportedException("EXEC argument not understood: " & arg)
        End Function

        Friend Function ProcedureName(name As String) As String
            name = Regex.Replace(name, "\[dbo\]\.|^dbo\.", "", RegexOptions.IgnoreCase)
            Return name.Replace("[", "").Replace("]", "").Trim()
        End Function

        Private Sub EnsureProcedureTable(layer As SqliteDataLayer)
            Using cmd = layer.CreateCommand("CREATE TABLE IF NOT EXISTS __Procedures (Name TEXT PRIMARY KEY COLLATE NOCASE, Params TEXT, Body TEXT)")
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private Sub StoreProcedure(layer As SqliteDataLayer, name As String, params As String, body As String)
            EnsureProcedureTable(layer)
            Using cmd = layer.CreateCommand("INSERT OR REPLACE INTO __Procedures (Name, Params, Body) VALUES (@name, @params, @body)")
                cmd.Parameters.AddWithValue("@name", name)
                cmd.Parameters.AddWithValue("@params", params)
                cmd.Parameters.AddWithValue("@body", body)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Runs a stored procedure, its parameters bound by position to args.</summary>
        Friend Function CallProcedure(layer As SqliteDataLayer, name As String, args As List(Of Object), wantRows As Boolean) As Object
            EnsureProcedureTable(layer)
            Dim params As String = Nothing, body As String = Nothing
            Using cmd = layer.CreateCommand("SELECT Params, Body FROM __Procedures WHERE Name = @name")
                cmd.Parameters.AddWithValue("@name", name)
                Using r = cmd.ExecuteReader()
                    If Not r.Read() Then Throw New InvalidOperationException("Could not find stored procedure '" & name & "'.")
                    params = r.GetString(0)
                    body = r.GetString(1)
                End Using
            End Using
            Dim names = params.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            If args.Count > names.Length Then
                Throw New ArgumentException(String.Format("Procedure '{0}' takes {1} arguments, {2} were given.", name, names.Length, args.Count))
            End If
            Dim bound As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For i = 0 To names.Length - 1
                ' SQL Server raises an error when a parameter that has no default is left out.
                ' This stub binds every missing trailing parameter to DBNull, and because defaults
                ' are never stored, a declared default is never used. Example: Params "@a,@b" with
                ' one argument binds @a to that argument and @b to NULL.
                bound(names(i)) = If(i < args.Count, args(i), DBNull.Value)
            Next
            Return Run(layer, body, bound, wantRows)
        End Function

        ''' <summary>Runs rewritten SQLite text with the parameters it names.</summary>
        Private Function Execute(layer As SqliteDataLayer, sql As String, parameters As Dictionary(Of String, Object), wantRows As Boolean) As Object
            Using cmd = layer.CreateCommand(sql)
                Dim code = Protect(sql, New List(Of String))
                For Each used As Match In Regex.Matches(code, "@\w+")
                    Dim key = used.Value
                    If parameters IsNot Nothing AndAlso parameters.ContainsKey(key) AndAlso Not cmd.Parameters.Contains(used.Value) Then
                        Dim value = parameters(key)
                        cmd.Parameters.AddWithValue(used.Value, If(value, DBNull.Value))
                    End If
                Next
                If Not wantRows Then Return cmd.ExecuteNonQuery()
                Dim data As New DB.SelectedData()
                Using r = cmd.ExecuteReader()
                    For i = 0 To r.FieldCount - 1
                        data.ColumnNames.Add(r.GetName(i))
                    Next
                    Do While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        For i = 0 To row.Length - 1
                            Dim v = r.GetValue(i)
                            row(i) = If(TypeOf v Is DBNull, Nothing, v)
                        Next
                        data.Rows.Add(row)
                    Loop
                End Using
                Return data
            End Using
        End Function

    End Module

End Namespace
