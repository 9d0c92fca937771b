' Stand-in for DevExpress XPO's collections, sorting and views, written for this project: only the members src
' calls. Objects come from the SQLite tables through the session; criteria and sorting are evaluated in memory.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo.DB
    Public Enum SortingDirection
        Ascending
        Descending
    End Enum
End Namespace

Namespace DevExpress.Xpo

    Public Enum SortDirection
        None
        Ascending
        Descending
    End Enum

    Public Class SortProperty
        Public Sub New(propertyName As String, sortingDirection As DB.SortingDirection)
            Me.New(CriteriaOperator.Parse(propertyName), sortingDirection)
        End Sub

        Public Sub New([property] As CriteriaOperator, sortingDirection As DB.SortingDirection)
            Me.Property = [property]
            Direction = sortingDirection
        End Sub

        Public ReadOnly Property [Property] As CriteriaOperator
        Public ReadOnly Property Direction As DB.SortingDirection

        ''' <summary>The sorted expression in criteria text, e.g. "[ReferralDate]".</summary>
        Public ReadOnly Property PropertyName As String
            Get
                Return [Property].ToString()
            End Get
        End Property
    End Class

    Public Class SortingCollection
        Inherits List(Of SortProperty)

        Public Sub New(ParamArray sortProperties As SortProperty())
            AddRange(sortProperties)
        End Sub

        ''' <summary>Orders the objects by each sort in turn; the order is stable.</summary>
        Friend Function Apply(Of T)(items As IEnumerable(Of T)) As List(Of T)
            Dim list = items.ToList()
            If Count = 0 Then Return list
            Dim keys = list.ToDictionary(Function(o) CObj(o), Function(o) Me.Select(Function(s) CriteriaEvaluator.Evaluate(s.Property, o)).ToArray())
            Dim order = list.Select(Function(o, i) New With {.Item = o, .Index = i}).ToList()
            order.Sort(Function(a, b)
                           For i = 0 To Count - 1
                               ' Text keys go through CriteriaEvaluator.Compare, which ignores
                               ' case here, whereas an ORDER BY under SQLite's default collation
                               ' puts every upper-case letter before the lower-case ones.
                               Dim c = CriteriaEvaluator.Compare(keys(a.Item)(i), keys(b.Item)(i))
                               If c <> 0 Then Return If(Me(i).Direction = DB.SortingDirection.Descending, -c, c)
                           Next
                           ' Ties keep load order here; the order of tied rows from an SQL ORDER
                           ' BY is not defined.
                           Return a.Index.CompareTo(b.Index)
                       End Function)
            Return order.Select(Function(x) x.Item).ToList()
        End Function
    End Class

    Public MustInherit Class XPBaseCollection
        Friend MustOverride Function ItemsForCriteria() As IList
    End Class

    ''' <summary>
    ''' The objects of T in the session's database that fit the criteria, sorted; or, made by GetCollection, the objects
    ''' whose association partner is the owner. The result is loaded on first use and again after the session changed.
    ''' </summary>
    Public Class XPCollection(Of T)
        Inherits XPBaseCollection
        Implements IEnumerable(Of T), IDisposable

        Private ReadOnly _session As Session
        Private ReadOnly _owner As PersistentBase
        Private ReadOnly _ownerMember As XPMemberInfo
        Private _criteria As CriteriaOperator
        Private _sorting As New SortingCollection()
        Private _top As Integer
        Private _items As List(Of T)
        Private _stamp As Integer

        Public Sub New(session As Session)
            _session = session
        End Sub

        Public Sub New(session As Session, theCriteria As CriteriaOperator)
            Me.New(session)
            _criteria = theCriteria
        End Sub

        Public Sub New(session As Session, theCriteria As CriteriaOperator, ParamArray sortProperties As SortProperty())
            Me.New(session, theCriteria)
            _sorting.AddRange(sortProperties)
        End Sub

        Friend Sub New(session As Session, owner As PersistentBase, ownerMember As XPMemberInfo)
            Me.New(session)
            _owner = owner
            _ownerMember = ownerMember
        End Sub

        Public Property Criteria As CriteriaOperator
            Get
                Return _criteria
            End Get
            Set(value As CriteriaOperator)
                _criteria = value
                _items = Nothing
            End Set
        End Property

        Public Property Sorting As SortingCollection
            Get
                _items = Nothing
                Return _sorting
            End Get
            Set(value As SortingCollection)
                _sorting = value
                _items = Nothing
            End Set
        End Property

        Public Property TopReturnedObjects As Integer
            Get
                Return _top
            End Get
            Set(value As Integer)
                _top = value
                _items = Nothing
            End Set
        End Property

        Private ReadOnly Property Info As XPClassInfo
            Get
                Return XPClassInfo.GetInfo(GetType(T))
            End Get
        End Property

        ''' <summary>The owner's children: stored rows that point at the owner, and objects of the session that do so now.</summary>
        Private Function Associated() As List(Of PersistentBase)
            Dim partner = Info.FindAssociationEnd(_ownerMember.AssociationName, _owner.GetType())
            If partner Is Nothing Then Throw New InvalidOperationException("No partner for association '" & _ownerMember.AssociationName & "' on " & GetType(T).Name & ".")
            Dim list As New List(Of PersistentBase)
            If Not _owner.IsNew Then list.AddRange(_session.LoadRows(Info, "[" & partner.ColumnName & "] = @v0", XpoValues.KeyOf(_owner)))
            list.AddRange(_session.AllLoaded().Concat(_session.NewObjects).Where(Function(o) TypeOf o Is T AndAlso Not list.Contains(o)))
            Return list.Where(Function(o) Not o.IsDeleted AndAlso partner.GetValue(o) Is _owner).Distinct().ToList()
        End Function

        Friend Overrides Function ItemsForCriteria() As IList
            If _owner IsNot Nothing Then Return Associated()
            Return Items
        End Function

        Private ReadOnly Property Items As List(Of T)
            Get
                If _items Is Nothing OrElse _stamp <> _session.Stamp Then
                    Dim source = If(_owner IsNot Nothing, Associated(), _session.LoadAll(Info, False))
                    Dim result = _sorting.Apply(source.Where(Function(o) CriteriaEvaluator.Fit(_criteria, o)).Cast(Of T)())
                    If _top > 0 AndAlso result.Count > _top Then result = result.Take(_top).ToList()
                    _items = result
                    _stamp = _session.Stamp
                End If
                Return _items
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property [Object](index As Integer) As T
            Get
                Return Items(index)
            End Get
        End Property

        ''' <summary>The element whose key equals the given key, or Nothing.</summary>
        Public Function Lookup(key As Object) As T
            Dim wanted = XpoValues.ToDb(key)
            Return Items.FirstOrDefault(Function(o) Object.Equals(XpoValues.ToDb(XpoValues.KeyOf(CType(CObj(o), PersistentBase))), wanted))
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ViewProperty
        Public Sub New(name As String, sorting As SortDirection, [property] As String, group As Boolean, fetch As Boolean)
            Me.New(name, sorting, CriteriaOperator.Parse([property]), group, fetch)
        End Sub

        Public Sub New(name As String, sorting As SortDirection, [property] As CriteriaOperator, group As Boolean, fetch As Boolean)
            Me.Name = name
            Me.Sorting = sorting
            Me.Property = [property]
            Me.Group = group
            Me.Fetch = fetch
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Sorting As SortDirection
        Public ReadOnly Property [Property] As CriteriaOperator
        Public ReadOnly Property Group As Boolean
        Public ReadOnly Property Fetch As Boolean
    End Class

    Public Class ViewPropertiesCollection
        Inherits List(Of ViewProperty)
    End Class

    ''' <summary>One row of a view, readable by column index or by property name.</summary>
    Public Class ViewRecord
        Private ReadOnly _names As List(Of String)
        Private ReadOnly _values As Object()

        Friend Sub New(names As List(Of String), values As Object())
            _names = names
            _values = values
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return _values(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Dim i = _names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New ArgumentException("No view property '" & name & "'.")
                Return _values(i)
            End Get
        End Property
    End Class

    ''' <summary>A projection over a persistent class: one row per object that fits the criteria (distinct on grouped properties), in the properties' sort order.</summary>
    Public Class XPView
        Implements IEnumerable(Of ViewRecord)

        Private _session As Session
        Private _type As Type
        Private _criteria As CriteriaOperator
        Private _rows As List(Of ViewRecord)
        Private _stamp As Integer

        Public Sub New()
        End Sub

        Public Sub New(session As Session, objType As Type)
            _session = session
            _type = objType
        End Sub

        Public ReadOnly Property Properties As New ViewPropertiesCollection()

        Public Property Criteria As CriteriaOperator
            Get
                Return _criteria
            End Get
            Set(value As CriteriaOperator)
                _criteria = value
                _rows = Nothing
            End Set
        End Property

        Public Property CriteriaString As String
            Get
                Return If(_criteria Is Nothing, "", _criteria.ToString())
            End Get
            Set(value As String)
                Criteria = CriteriaOperator.Parse(value)
            End Set
        End Property

        Private ReadOnly Property Rows As List(Of ViewRecord)
            Get
                If _rows Is Nothing OrElse _stamp <> _session.Stamp Then
                    Dim props = Properties.ToList()
                    Dim names = props.Select(Function(p) p.Name).ToList()
                    Dim objects = _session.LoadAll(XPClassInfo.GetInfo(_type), False).Where(Function(o) CriteriaEvaluator.Fit(_criteria, o))
                    Dim values = objects.Select(Function(o) props.Select(Function(p) If(p.Fetch OrElse p.Group, CriteriaEvaluator.Evaluate(p.Property, o), Nothing)).ToArray()).ToList()
                    If props.Any(Function(p) p.Group) Then
                        Dim groups = Enumerable.Range(0, props.Count).Where(Function(i) props(i).Group).ToList()
                        values = values.GroupBy(Function(v) String.Join(ChrW(1), groups.Select(Function(i) Convert.ToString(XpoValues.ToDb(v(i)))))).Select(Function(g) g.First()).ToList()
                    End If
                    Dim sorted = Enumerable.Range(0, props.Count).Where(Function(i) props(i).Sorting <> SortDirection.None).ToList()
                    Dim order = Enumerable.Range(0, values.Count).ToList()
                    order.Sort(Function(x, y)
                                   For Each i In sorted
                                       Dim c = CriteriaEvaluator.Compare(values(x)(i), values(y)(i))
                                       If c <> 0 Then Return If(props(i).Sorting = SortDirection.Descending, -c, c)
                                   Next
                                   ' Rows that tie on every sorted property keep their load order
                                   ' here, whereas a database sort leaves the order of tied rows
                                   ' undefined.
                                   Return x.CompareTo(y)
                               End Function)
                    Dim ordered = order.Select(Function(n) values(n))
                    _rows = ordered.Select(Function(v) New ViewRecord(names, v)).ToList()
                    _stamp = _session.Stamp
                End If
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ViewRecord
            Get
                Return Rows(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of ViewRecord) Implements IEnumerable(Of ViewRecord).GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
