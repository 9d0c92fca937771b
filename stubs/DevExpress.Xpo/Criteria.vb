' Stand-in for DevExpress XPO's criteria language (DevExpress.Data.Filtering), written for this project: parser, typed operators, in-memory evaluator.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Linq
Imports System.Text
Imports DevExpress.Xpo

' Namespaces src imports but takes nothing from.
Namespace DevExpress.Data
    Friend Class DataNamespaceMarker
    End Class
End Namespace

Namespace DevExpress.Data.Utils
    Friend Class UtilsNamespaceMarker
    End Class
End Namespace

Namespace DevExpress.Data.Filtering.Helpers
    Friend Class HelpersNamespaceMarker
    End Class
End Namespace

Namespace DevExpress.Data.Filtering

    Public Class CriteriaParserException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Enum Aggregate
        Exists
        Count
        Max
        Min
        Avg
        Sum
        [Single]
    End Enum

    Public MustInherit Class CriteriaOperator

        ''' <summary>Parses criteria text; '?' marks take the values in order. Blank text gives Nothing.</summary>
        Public Shared Function Parse(criteria As String, ParamArray parameters As Object()) As CriteriaOperator
            If String.IsNullOrWhiteSpace(criteria) Then Return Nothing
            Return New CriteriaParser(criteria, parameters).ParseAll()
        End Function

        Public Shared Operator =(left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            Return New BinaryOperator(left, right, BinaryOperatorType.Equal)
        End Operator
        Public Shared Operator <>(left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            Return New BinaryOperator(left, right, BinaryOperatorType.NotEqual)
        End Operator
        Public Shared Operator <(left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            Return New BinaryOperator(left, right, BinaryOperatorType.Less)
        End Operator
        Public Shared Operator >(left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            Return New BinaryOperator(left, right, BinaryOperatorType.Greater)
        End Operator
        Public Shared Operator <=(left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            Return New BinaryOperator(left, right, BinaryOperatorType.LessOrEqual)
        End Operator
        Public Shared Operator >=(left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            Return New BinaryOperator(left, right, BinaryOperatorType.GreaterOrEqual)
        End Operator
        Public Shared Operator And(left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            Return GroupOperator.Combine(GroupOperatorType.And, left, right)
        End Operator
        Public Shared Operator Or(left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            Return GroupOperator.Combine(GroupOperatorType.Or, left, right)
        End Operator

        Public Shared Widening Operator CType(value As Integer) As CriteriaOperator
            Return New OperandValue(value)
        End Operator
        Public Shared Widening Operator CType(value As DateTime) As CriteriaOperator
            Return New OperandValue(value)
        End Operator
        Public Shared Widening Operator CType(value As Guid) As CriteriaOperator
            Return New OperandValue(value)
        End Operator

        Friend Shared Function Text(op As CriteriaOperator) As String
            Return If(op Is Nothing, "null", op.ToString())
        End Function
    End Class

    Public Class OperandProperty
        Inherits CriteriaOperator

        Public Sub New()
        End Sub
        Public Sub New(propertyName As String)
            Me.PropertyName = propertyName
        End Sub

        ''' <summary>The raw path, without brackets ("Client.ClientGUID").</summary>
        Public Property PropertyName As String

        Public Overrides Function ToString() As String
            Return "[" & PropertyName & "]"
        End Function
    End Class

    Public Class OperandValue
        Inherits CriteriaOperator

        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub

        Public Property Value As Object

        Public Shared Overloads Widening Operator CType(value As Integer) As OperandValue
            Return New OperandValue(value)
        End Operator
        Public Shared Overloads Widening Operator CType(value As String) As OperandValue
            Return New OperandValue(value)
        End Operator
        Public Shared Overloads Widening Operator CType(value As Guid) As OperandValue
            Return New OperandValue(value)
        End Operator
        Public Shared Overloads Widening Operator CType(value As DateTime) As OperandValue
            Return New OperandValue(value)
        End Operator
        Public Shared Overloads Widening Operator CType(value As Boolean) As OperandValue
            Return New OperandValue(value)
        End Operator

        ' Guids and dates are written as quoted text: the evaluator compares them with text.
        Public Overrides Function ToString() As String
            Dim v = Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return "null"
            If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
            If TypeOf v Is DateTime Then Return "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) & "'"
            If TypeOf v Is [Enum] Then Return Convert.ToInt64(v).ToString(CultureInfo.InvariantCulture)
            If TypeOf v Is IFormattable AndAlso Not TypeOf v Is Guid Then Return DirectCast(v, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
            Return "'" & v.ToString().Replace("'", "''") & "'"
        End Function
    End Class

    Public Class AggregateOperand
        Inherits CriteriaOperator

        Public Sub New(collectionProperty As String, type As Aggregate, condition As CriteriaOperator)
            Me.New(New OperandProperty(collectionProperty), Nothing, type, condition)
        End Sub
        Public Sub New(collectionProperty As String, aggregatedExpression As String, type As Aggregate)
            Me.New(collectionProperty, aggregatedExpression, type, Nothing)
        End Sub
        Public Sub New(collectionProperty As String, aggregatedExpression As String, type As Aggregate, condition As CriteriaOperator)
            Me.New(New OperandProperty(collectionProperty), CriteriaOperator.Parse(aggregatedExpression), type, condition)
        End Sub
        Friend Sub New(collectionProperty As OperandProperty, aggregatedExpression As CriteriaOperator, type As Aggregate, condition As CriteriaOperator)
            Me.CollectionProperty = collectionProperty
            Me.AggregatedExpression = aggregatedExpression
            Me.AggregateType = type
            Me.Condition = condition
        End Sub

        Friend ReadOnly Property CollectionProperty As OperandProperty
        Friend ReadOnly Property AggregatedExpression As CriteriaOperator
        Friend ReadOnly Property AggregateType As Aggregate
        Friend ReadOnly Property Condition As CriteriaOperator

        Public Overrides Function ToString() As String
            Dim s = CollectionProperty.ToString() & "[" & If(Condition Is Nothing, "", Condition.ToString()) & "]"
            If AggregateType = Aggregate.Exists Then Return s
            Return s & "." & AggregateType.ToString() & "(" & If(AggregatedExpression Is Nothing, "", AggregatedExpression.ToString()) & ")"
        End Function
    End Class

    Friend Enum BinaryOperatorType
        Equal
        NotEqual
        Greater
        Less
        LessOrEqual
        GreaterOrEqual
        Plus
    End Enum

    Friend Class BinaryOperator
        Inherits CriteriaOperator

        Friend Sub New(left As CriteriaOperator, right As CriteriaOperator, type As BinaryOperatorType)
            Me.Left = left
            Me.Right = right
            Me.OperatorType = type
        End Sub

        Friend ReadOnly Property Left As CriteriaOperator
        Friend ReadOnly Property Right As CriteriaOperator
        Friend ReadOnly Property OperatorType As BinaryOperatorType

        Public Overrides Function ToString() As String
            Dim symbols = {"=", "<>", ">", "<", "<=", ">=", "+"}
            Return Text(Left) & " " & symbols(OperatorType) & " " & Text(Right)
        End Function
    End Class

    Friend Enum GroupOperatorType
        [And]
        [Or]
    End Enum

    Friend Class GroupOperator
        Inherits CriteriaOperator

        Friend Sub New(type As GroupOperatorType, operands As List(Of CriteriaOperator))
            Me.OperatorType = type
            Me.Operands = operands
        End Sub

        Friend ReadOnly Property OperatorType As GroupOperatorType
        Friend ReadOnly Property Operands As List(Of CriteriaOperator)

        ''' <summary>left AND/OR right; a Nothing side is left out; same-type groups are flattened.</summary>
        Friend Shared Function Combine(type As GroupOperatorType, left As CriteriaOperator, right As CriteriaOperator) As CriteriaOperator
            If left Is Nothing Then Return right
            If right Is Nothing Then Return left
            Dim list As New List(Of CriteriaOperator)
            Dim g = TryCast(left, GroupOperator)
            If g IsNot Nothing AndAlso g.OperatorType = type Then list.AddRange(g.Operands) Else list.Add(left)
            list.Add(right)
            Return New GroupOperator(type, list)
        End Function

        Public Overrides Function ToString() As String
            Return "(" & String.Join(If(OperatorType = GroupOperatorType.And, " And ", " Or "), Operands.Select(Function(o) Text(o))) & ")"
        End Function
    End Class

    Friend Class NotOperator
        Inherits CriteriaOperator

        Friend Sub New(operand As CriteriaOperator)
            Me.Operand = operand
        End Sub

        Friend ReadOnly Property Operand As CriteriaOperator

        Public Overrides Function ToString() As String
            Return "Not (" & Text(Operand) & ")"
        End Function
    End Class

    ''' <summary>GetMonth(x) / GetDay(x).</summary>
    Friend Class FunctionOperator
        Inherits CriteriaOperator

        Friend Sub New(name As String, operand As CriteriaOperator)
            Me.Name = name
            Me.Operand = operand
        End Sub

        Friend ReadOnly Property Name As String
        Friend ReadOnly Property Operand As CriteriaOperator

        Public Overrides Function ToString() As String
            Return Name & "(" & Text(Operand) & ")"
        End Function
    End Class

    ''' <summary>Recursive-descent parser working on the characters (a '[' after a path opens a collection condition).</summary>
    Friend Class CriteriaParser
        Private ReadOnly s As String
        Private ReadOnly values As Object()
        Private pos As Integer
        Private nextValue As Integer

        Friend Sub New(text As String, parameters As Object())
            s = text
            values = If(parameters, New Object() {Nothing})
        End Sub

        Friend Function ParseAll() As CriteriaOperator
            Dim result = ParseOr()
            If Peek() <> ChrW(0) Then Fail("unexpected '" & s(pos) & "'")
            Return result
        End Function

        Private Sub Fail(message As String)
            Throw New CriteriaParserException(message & " at position " & pos & " in criteria: " & s)
        End Sub

        Private Function Peek() As Char
            While pos < s.Length AndAlso Char.IsWhiteSpace(s(pos))
                pos += 1
            End While
            Return If(pos < s.Length, s(pos), ChrW(0))
        End Function

        Private Function Accept(symbol As String) As Boolean
            Peek()
            If pos + symbol.Length > s.Length OrElse String.CompareOrdinal(s, pos, symbol, 0, symbol.Length) <> 0 Then Return False
            pos += symbol.Length
            Return True
        End Function

        Private Sub Expect(symbol As String)
            If Not Accept(symbol) Then Fail("expected '" & symbol & "'")
        End Sub

        Private Shared Function IsNameChar(c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c
        End Function

        ''' <summary>Takes a keyword (any case) when it stands as a whole word.</summary>
        Private Function AcceptWord(word As String) As Boolean
            Peek()
            Dim e = pos + word.Length
            If e > s.Length OrElse String.Compare(s, pos, word, 0, word.Length, StringComparison.OrdinalIgnoreCase) <> 0 Then Return False
            If e < s.Length AndAlso IsNameChar(s(e)) Then Return False
            pos = e
            Return True
        End Function

        ''' <summary>
        ''' Only the words OR, AND and NOT are logical operators in this parser, while XPO's
        ''' criteria language also takes ||, &amp;&amp; and !.
        ''' </summary>
        Private Function ParseOr() As CriteriaOperator
            Dim left = ParseAnd()
            While AcceptWord("OR")
                left = GroupOperator.Combine(GroupOperatorType.Or, left, ParseAnd())
            End While
            Return left
        End Function

        Private Function ParseAnd() As CriteriaOperator
            Dim left = ParseNot()
            While AcceptWord("AND")
                left = GroupOperator.Combine(GroupOperatorType.And, left, ParseNot())
            End While
            Return left
        End Function

        Private Function ParseNot() As CriteriaOperator
            If AcceptWord("NOT") Then Return New NotOperator(ParseNot())
            Return ParseComparison()
        End Function

        Private Shared ReadOnly Comparisons As String() = {"<=", ">=", "<>", "!=", "==", "=", "<", ">"}
        Private Shared ReadOnly ComparisonTypes As BinaryOperatorType() = {BinaryOperatorType.LessOrEqual, BinaryOperatorType.GreaterOrEqual,
            BinaryOperatorType.NotEqual, BinaryOperatorType.NotEqual, BinaryOperatorType.Equal, BinaryOperatorType.Equal,
            BinaryOperatorType.Less, BinaryOperatorType.Greater}

        ''' <summary>
        ''' Only the eight comparison symbols are read here; XPO's criteria language also has Like,
        ''' In, Between and Is Null, which fail to parse in this stub.
        ''' </summary>
        Private Function ParseComparison() As CriteriaOperator
            Dim left = ParseAdd()
            For i = 0 To Comparisons.Length - 1
                If Accept(Comparisons(i)) Then Return New BinaryOperator(left, ParseAdd(), ComparisonTypes(i))
            Next
            Return left
        End Function

        ''' <summary>
        ''' '+' is the only arithmetic operator here, while XPO's criteria language also has '-',
        ''' '*', '/' and '%'.
        ''' </summary>
        Private Function ParseAdd() As CriteriaOperator
            Dim left = ParsePrimary()
            While Accept("+")
                left = New BinaryOperator(left, ParsePrimary(), BinaryOperatorType.Plus)
            End While
            Return left
        End Function

        ''' <summary>
        ''' There is no #date# or {guid} literal here as there is in XPO's criteria language, so
        ''' dates and Guids must come as '?' values or quoted text, which Coerce converts when
        ''' comparing.
        ''' </summary>
        Private Function ParsePrimary() As CriteriaOperator
            Dim c = Peek()
            If c = "("c Then
                pos += 1
                Dim inner = ParseOr()
                Expect(")")
                Return inner
            End If
            If c = "'"c Then Return ParseString()
            If c = "?"c Then
                pos += 1
                If nextValue >= values.Length Then Fail("no value for '?'")
                Dim v = values(nextValue)
                nextValue += 1
                If TypeOf v Is OperandValue Then v = DirectCast(v, OperandValue).Value
                Return New OperandValue(v)
            End If
            If Char.IsDigit(c) OrElse (c = "-"c AndAlso pos + 1 < s.Length AndAlso Char.IsDigit(s(pos + 1))) Then Return ParseNumber()
            If c = "["c OrElse Char.IsLetter(c) OrElse c = "_"c Then Return ParseName()
            If c = ChrW(0) Then Fail("unexpected end")
            Fail("unexpected '" & c & "'")
            Return Nothing
        End Function

        Private Function ParseString() As CriteriaOperator
            pos += 1
            Dim sb As New StringBuilder()
            Do
                If pos >= s.Length Then Fail("unterminated string")
                If s(pos) = "'"c Then
                    If pos + 1 < s.Length AndAlso s(pos + 1) = "'"c Then
                        sb.Append("'"c)
                        pos += 2
                        Continue Do
                    End If
                    pos += 1
                    Exit Do
                End If
                sb.Append(s(pos))
                pos += 1
            Loop
            Return New OperandValue(sb.ToString())
        End Function

        Private Function ParseNumber() As CriteriaOperator
            Dim start = pos
            If s(pos) = "-"c Then pos += 1
            While pos < s.Length AndAlso Char.IsDigit(s(pos))
                pos += 1
            End While
            If pos + 1 < s.Length AndAlso s(pos) = "."c AndAlso Char.IsDigit(s(pos + 1)) Then
                pos += 1
                While pos < s.Length AndAlso Char.IsDigit(s(pos))
                    pos += 1
                End While
                Return New OperandValue(Decimal.Parse(s.Substring(start, pos - start), CultureInfo.InvariantCulture))
            End If
            If pos < s.Length AndAlso IsNameChar(s(pos)) Then Fail("bad number")
            Dim text = s.Substring(start, pos - start)
            Dim i As Integer
            If Integer.TryParse(text, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, i) Then Return New OperandValue(i)
            Return New OperandValue(Long.Parse(text, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture))
        End Function

        ''' <summary>A bare or [bracketed] name at pos.</summary>
        Private Function ReadName(ByRef bracketed As Boolean) As String
            Dim c = Peek()
            If c = "["c Then
                Dim e = s.IndexOf("]"c, pos + 1)
                If e < 0 Then Fail("missing ']'")
                Dim name = s.Substring(pos + 1, e - pos - 1).Trim()
                If name = "" Then Fail("empty name")
                pos = e + 1
                bracketed = True
                Return name
            End If
            If Not (Char.IsLetter(c) OrElse c = "_"c) Then Fail("expected a name")
            Dim start = pos
            While pos < s.Length AndAlso IsNameChar(s(pos))
                pos += 1
            End While
            bracketed = False
            Return s.Substring(start, pos - start)
        End Function

        Private Shared Function IsAggregateName(name As String) As Boolean
            Return [Enum].GetNames(GetType(Aggregate)).Any(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>A path, a function call, True/False/null, or a collection aggregate.</summary>
        Private Function ParseName() As CriteriaOperator
            Dim bracketed As Boolean
            Dim first = ReadName(bracketed)
            If Not bracketed Then
                If String.Equals(first, "True", StringComparison.OrdinalIgnoreCase) Then Return New OperandValue(True)
                If String.Equals(first, "False", StringComparison.OrdinalIgnoreCase) Then Return New OperandValue(False)
                If String.Equals(first, "null", StringComparison.OrdinalIgnoreCase) Then Return New OperandValue(Nothing)
                If Peek() = "("c Then
                    ' Only GetMonth and GetDay are known here; XPO's criteria language has many
                    ' more functions, such as Len, Upper or Contains, and each of them fails as
                    ' unknown in this stub.
                    Dim fn = {"GetMonth", "GetDay"}.FirstOrDefault(Function(n) String.Equals(n, first, StringComparison.OrdinalIgnoreCase))
                    If fn Is Nothing Then Fail("unknown function '" & first & "'")
                    pos += 1
                    Dim arg = ParseOr()
                    Expect(")")
                    Return New FunctionOperator(fn, arg)
                End If
            End If
            Dim parts As New List(Of String) From {first}
            Do
                If pos < s.Length AndAlso s(pos) = "."c Then
                    pos += 1
                    Dim name = ReadName(bracketed)
                    If Not bracketed AndAlso IsAggregateName(name) AndAlso
                       (String.Equals(name, "Count", StringComparison.OrdinalIgnoreCase) OrElse Peek() = "("c) Then
                        Return ParseAggregate(New OperandProperty(String.Join(".", parts)), Nothing, name)
                    End If
                    parts.Add(name)
                ElseIf Peek() = "["c Then
                    pos += 1
                    Dim condition As CriteriaOperator = Nothing
                    If Peek() <> "]"c Then condition = ParseOr()
                    Expect("]")
                    Dim collection As New OperandProperty(String.Join(".", parts))
                    If pos < s.Length AndAlso s(pos) = "."c Then
                        pos += 1
                        Dim name = ReadName(bracketed)
                        If bracketed OrElse Not IsAggregateName(name) Then Fail("expected an aggregate after '[...].'")
                        Return ParseAggregate(collection, condition, name)
                    End If
                    Return New AggregateOperand(collection, Nothing, Aggregate.Exists, condition)
                Else
                    Return New OperandProperty(String.Join(".", parts))
                End If
            Loop
        End Function

        Private Function ParseAggregate(collection As OperandProperty, condition As CriteriaOperator, name As String) As CriteriaOperator
            Dim type = CType([Enum].Parse(GetType(Aggregate), name, True), Aggregate)
            Dim expression As CriteriaOperator = Nothing
            If Accept("(") Then
                If Peek() <> ")"c Then expression = ParseOr()
                Expect(")")
            End If
            If expression Is Nothing AndAlso (type = Aggregate.Sum OrElse type = Aggregate.Avg OrElse type = Aggregate.Min OrElse type = Aggregate.Max) Then
                Fail(name & " needs an expression")
            End If
            Return New AggregateOperand(collection, expression, type, condition)
        End Function
    End Class

    ''' <summary>Evaluates criteria against objects in memory.</summary>
    Friend Module CriteriaEvaluator

        ''' <summary>Value of an expression for one object (Nothing op gives Nothing).</summary>
        Function Evaluate(op As CriteriaOperator, target As Object) As Object
            If op Is Nothing Then Return Nothing
            If TypeOf op Is OperandValue Then Return Clean(DirectCast(op, OperandValue).Value)
            If TypeOf op Is OperandProperty Then Return ReadPath(target, DirectCast(op, OperandProperty).PropertyName)
            If TypeOf op Is BinaryOperator Then
                Dim b = DirectCast(op, BinaryOperator)
                Dim l = Evaluate(b.Left, target), r = Evaluate(b.Right, target)
                Select Case b.OperatorType
                    ' Against a Nothing side, '=' gives False and '<>' gives True, and a
                    ' relational test gives False, which Not turns to True; SQL, which XPO sends
                    ' to the database, treats each of these NULL comparisons as unknown and leaves
                    ' the row out.
                    Case BinaryOperatorType.Equal : Return AreEqual(l, r)
                    Case BinaryOperatorType.NotEqual : Return Not AreEqual(l, r)
                    Case BinaryOperatorType.Plus : Return Add(l, r)
                    Case Else
                        Dim c As Integer
                        If Not Relate(l, r, c) Then Return False
                        Select Case b.OperatorType
                            Case BinaryOperatorType.Less : Return c < 0
                            Case BinaryOperatorType.LessOrEqual : Return c <= 0
                            Case BinaryOperatorType.Greater : Return c > 0
                            Case Else : Return c >= 0
                        End Select
                End Select
            End If
            If TypeOf op Is GroupOperator Then
                Dim g = DirectCast(op, GroupOperator)
                Dim isAnd = g.OperatorType = GroupOperatorType.And
                For Each o In g.Operands
                    If Fit(o, target) <> isAnd Then Return Not isAnd
                Next
                Return isAnd
            End If
            If TypeOf op Is NotOperator Then Return Not Fit(DirectCast(op, NotOperator).Operand, target)
            If TypeOf op Is FunctionOperator Then
                Dim f = DirectCast(op, FunctionOperator)
                Dim v = Evaluate(f.Operand, target)
                If v Is Nothing Then Return Nothing
                Dim d = If(TypeOf v Is String, ParseDate(CStr(v)), CDate(v))
                Return If(f.Name = "GetMonth", d.Month, d.Day)
            End If
            If TypeOf op Is AggregateOperand Then Return EvaluateAggregate(DirectCast(op, AggregateOperand), target)
            Throw New NotSupportedException("Cannot evaluate " & op.GetType().Name)
        End Function

        ''' <summary>True when the object matches (Nothing op matches everything; a Nothing value does not).</summary>
        Function Fit(op As CriteriaOperator, target As Object) As Boolean
            If op Is Nothing Then Return True
            Return ToBoolean(Evaluate(op, target))
        End Function

        ''' <summary>Ordering with the coercions of '=' and '&lt;'; Nothing sorts first.</summary>
        Function Compare(a As Object, b As Object) As Integer
            Dim c As Integer
            If Not Reduce(a, b, c) Then Return c
            If a Is Nothing Then Return If(b Is Nothing, 0, -1)
            If b Is Nothing Then Return 1
            If TryCompare(a, b, c) Then Return c
            Return String.CompareOrdinal(a.ToString(), b.ToString())
        End Function

        Private Function Clean(v As Object) As Object
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Function

        Private Function ToBoolean(v As Object) As Boolean
            If v Is Nothing Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            If IsNumber(v) Then Return Convert.ToDecimal(v) <> 0D
            Return CBool(v)
        End Function

        Private Function ReadPath(target As Object, path As String) As Object
            Dim current = target
            For Each part In path.Split("."c)
                If current Is Nothing Then Return Nothing
                current = Clean(XpoValues.GetMember(current, part.Trim()))
            Next
            Return current
        End Function

        Private Function EvaluateAggregate(a As AggregateOperand, target As Object) As Object
            Dim collection = Evaluate(a.CollectionProperty, target)
            Dim items As IEnumerable
            If collection Is Nothing Then
                items = New Object() {}
            ElseIf TypeOf collection Is XPBaseCollection Then
                items = DirectCast(collection, XPBaseCollection).ItemsForCriteria()
            ElseIf TypeOf collection Is IEnumerable AndAlso Not TypeOf collection Is String Then
                items = DirectCast(collection, IEnumerable)
            Else
                Throw New InvalidOperationException("'" & a.CollectionProperty.PropertyName & "' is not a collection")
            End If
            Dim matches As New List(Of Object)
            For Each item In items
                If Fit(a.Condition, item) Then matches.Add(item)
            Next
            Select Case a.AggregateType
                Case Aggregate.Exists : Return matches.Count > 0
                Case Aggregate.Count : Return matches.Count
                Case Aggregate.Single
                    If matches.Count = 0 Then Return Nothing
                    If matches.Count > 1 Then Throw New InvalidOperationException("Single aggregate over '" & a.CollectionProperty.PropertyName & "' found more than one element")
                    Return If(a.AggregatedExpression Is Nothing, matches(0), Evaluate(a.AggregatedExpression, matches(0)))
            End Select
            Dim list = matches.Select(Function(m) Evaluate(a.AggregatedExpression, m)).Where(Function(v) v IsNot Nothing).ToList()
            If list.Count = 0 Then Return Nothing
            Select Case a.AggregateType
                Case Aggregate.Min : Return list.Aggregate(Function(x, y) If(Compare(y, x) < 0, y, x))
                Case Aggregate.Max : Return list.Aggregate(Function(x, y) If(Compare(y, x) > 0, y, x))
            End Select
            Dim isDouble = list.Any(Function(v) TypeOf v Is Double OrElse TypeOf v Is Single)
            If a.AggregateType = Aggregate.Avg Then
                If isDouble Then Return list.Average(Function(v) Convert.ToDouble(v))
                Return list.Average(Function(v) Convert.ToDecimal(v))
            End If
            If isDouble Then Return list.Sum(Function(v) Convert.ToDouble(v))
            Dim total = list.Sum(Function(v) Convert.ToDecimal(v))
            Try
                Return Convert.ChangeType(total, list(0).GetType(), CultureInfo.InvariantCulture) ' the values' own type
            Catch ex As Exception When TypeOf ex Is OverflowException OrElse TypeOf ex Is InvalidCastException
                Return total
            End Try
        End Function

        ' '+': text when either side is a String, else a number; Nothing on either side gives Nothing (as SQL does).
        Private Function Add(a As Object, b As Object) As Object
            If a Is Nothing OrElse b Is Nothing Then Return Nothing
            If TypeOf a Is String OrElse TypeOf b Is String Then Return a.ToString() & b.ToString()
            If IsNumber(a) AndAlso IsNumber(b) Then
                If TypeOf a Is Double OrElse TypeOf a Is Single OrElse TypeOf b Is Double OrElse TypeOf b Is Single Then Return Convert.ToDouble(a) + Convert.ToDouble(b)
                If TypeOf a Is Decimal OrElse TypeOf b Is Decimal Then Return Convert.ToDecimal(a) + Convert.ToDecimal(b)
                Dim sum = Convert.ToDecimal(a) + Convert.ToDecimal(b)
                If sum >= Integer.MinValue AndAlso sum <= Integer.MaxValue AndAlso Type.GetTypeCode(a.GetType()) <= TypeCode.Int32 AndAlso Type.GetTypeCode(b.GetType()) <= TypeCode.Int32 Then Return CInt(sum)
                Return CLng(sum)
            End If
            Throw New InvalidOperationException("Cannot add " & a.GetType().Name & " and " & b.GetType().Name)
        End Function

        Private Function AreEqual(a As Object, b As Object) As Boolean
            Dim c As Integer
            If Not Reduce(a, b, c) Then Return c = 0
            If a Is Nothing OrElse b Is Nothing Then Return a Is Nothing AndAlso b Is Nothing
            If TryCompare(a, b, c) Then Return c = 0
            Return a.Equals(b)
        End Function

        ''' <summary>Relational compare; False when either side is Nothing.</summary>
        Private Function Relate(a As Object, b As Object, ByRef result As Integer) As Boolean
            If Not Reduce(a, b, result) Then Return True
            If a Is Nothing OrElse b Is Nothing Then Return False
            If TryCompare(a, b, result) Then Return True
            Throw New InvalidOperationException("Cannot compare " & a.GetType().Name & " with " & b.GetType().Name)
        End Function

        ''' <summary>
        ''' DBNull to Nothing; persistent objects: two are compared by reference, then by key (result set, returns False);
        ''' one against a plain value is replaced by its key.
        ''' </summary>
        Private Function Reduce(ByRef a As Object, ByRef b As Object, ByRef result As Integer) As Boolean
            a = Clean(a)
            b = Clean(b)
            Dim pa = TryCast(a, PersistentBase), pb = TryCast(b, PersistentBase)
            If pa IsNot Nothing AndAlso pb IsNot Nothing Then
                result = If(pa Is pb, 0, Compare(XpoValues.KeyOf(pa), XpoValues.KeyOf(pb)))
                If result = 0 AndAlso pa IsNot pb AndAlso Not pa.GetType().IsInstanceOfType(pb) AndAlso Not pb.GetType().IsInstanceOfType(pa) Then
                    result = String.CompareOrdinal(pa.GetType().FullName, pb.GetType().FullName)
                End If
                Return False
            End If
            If pa IsNot Nothing Then a = Clean(XpoValues.KeyOf(pa))
            If pb IsNot Nothing Then b = Clean(XpoValues.KeyOf(pb))
            Return True
        End Function

        Private Function IsNumber(v As Object) As Boolean
            Dim code = Type.GetTypeCode(v.GetType()) ' enums give their underlying type's code
            Return code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal
        End Function

        Private ReadOnly DateFormats As String() = {"yyyy-MM-dd", "yyyy-MM-dd HH:mm", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff",
            "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyyMMdd"}

        Private Function TryParseDate(text As String, ByRef d As DateTime) As Boolean
            Return DateTime.TryParseExact(text.Trim(), DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse
                DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse
                DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, d)
        End Function

        Private Function ParseDate(text As String) As DateTime
            Dim d As DateTime
            If TryParseDate(text, d) Then Return d
            Throw New FormatException("'" & text & "' is not a date")
        End Function

        ''' <summary>Converts y toward x's type where the criteria language allows it.</summary>
        Private Sub Coerce(x As Object, ByRef y As Object)
            If TypeOf y Is String Then
                Dim text = CStr(y)
                If TypeOf x Is Guid Then
                    Dim g As Guid
                    If Guid.TryParse(text.Trim(), g) Then y = g
                ElseIf TypeOf x Is DateTime Then
                    Dim d As DateTime
                    If TryParseDate(text, d) Then y = d
                ElseIf TypeOf x Is Boolean Then
                    Dim bv As Boolean
                    If Boolean.TryParse(text.Trim(), bv) Then y = bv
                    If text.Trim() = "0" OrElse text.Trim() = "1" Then y = (text.Trim() = "1")
                ElseIf IsNumber(x) Then
                    Dim n As Decimal
                    If Decimal.TryParse(text, NumberStyles.Number, CultureInfo.InvariantCulture, n) Then y = n
                End If
            ElseIf TypeOf x Is Boolean AndAlso IsNumber(y) Then
                y = Convert.ToDecimal(y) <> 0D
            End If
        End Sub

        Private Function TryCompare(a As Object, b As Object, ByRef result As Integer) As Boolean
            Coerce(a, b)
            Coerce(b, a)
            If IsNumber(a) AndAlso IsNumber(b) Then
                If TypeOf a Is Double OrElse TypeOf a Is Single OrElse TypeOf b Is Double OrElse TypeOf b Is Single Then
                    result = Convert.ToDouble(a).CompareTo(Convert.ToDouble(b))
                Else
                    result = Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
                End If
                Return True
            End If
            If TypeOf a Is String AndAlso TypeOf b Is String Then
                ' Text compares without regard to case here, while SQLite compares text with case
                ' by default, so 'jane' = 'Jane' matches in this stub but not in an XPO query on a
                ' SQLite file.
                result = String.Compare(CStr(a), CStr(b), StringComparison.OrdinalIgnoreCase)
                Return True
            End If
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then
                result = DirectCast(a, IComparable).CompareTo(b)
                Return True
            End If
            Return False
        End Function
    End Module

End Namespace
