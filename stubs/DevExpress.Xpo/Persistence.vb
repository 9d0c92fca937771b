' Stand-in for DevExpress XPO, written for this project: the data layer, sessions, units of work and persistent
' objects that src uses, stored for real in SQLite through Mono.Data.Sqlite. Only the members src calls (and the
' host's UpdateSchema) exist.
Imports System.Globalization
Imports System.Reflection
Imports Mono.Data.Sqlite
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo

    Public Enum AutoCreateOption
        None
        SchemaOnly
        DatabaseAndSchema
    End Enum

    Public Interface IDataLayer
    End Interface

    Public NotInheritable Class XpoDefault
        Public Shared Property DataLayer As IDataLayer

        ''' <summary>A data layer on the SQLite database named by the connection string ("Data Source=file").</summary>
        Public Shared Function GetDataLayer(connectionString As String, createOption As AutoCreateOption) As IDataLayer
            ' The createOption argument is ignored in this stub, and the connection string goes
            ' straight to SqliteConnection. In XPO the option decides whether the database and
            ' schema may be created. Here, EnsureTable creates or widens a class's table on its
            ' first load or save, whatever option was passed.
            Return New SqliteDataLayer(connectionString)
        End Function
    End Class

    Friend Class SqliteDataLayer
        Implements IDataLayer

        Private ReadOnly _tables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(connectionString As String)
            Me.ConnectionString = connectionString
            Connection = New SqliteConnection(connectionString)
            Connection.Open()
        End Sub

        Friend ReadOnly Property ConnectionString As String
        Friend ReadOnly Property Connection As SqliteConnection

        Friend Function CreateCommand(sql As String) As SqliteCommand
            Dim cmd = Connection.CreateCommand()
            cmd.CommandText = sql
            Return cmd
        End Function

        Friend Function Command(sql As String, ParamArray values As Object()) As SqliteCommand
            Dim cmd = CreateCommand(sql)
            For i = 0 To values.Length - 1
                cmd.Parameters.Add(New SqliteParameter("@v" & i, XpoValues.ToDb(values(i))))
            Next
            Return cmd
        End Function

        ''' <summary>Creates the class's table, or adds the columns it lacks, once per data layer.</summary>
        Friend Sub EnsureTable(info As XPClassInfo)
            If _tables.Contains(info.TableName) Then Return
            Dim existing As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using cmd = CreateCommand("PRAGMA table_info([" & info.TableName & "])"), rd = cmd.ExecuteReader()
                While rd.Read()
                    existing.Add(CStr(rd("name")))
                End While
            End Using
            If existing.Count = 0 Then
                Dim cols = info.Columns.Select(Function(m) "[" & m.ColumnName & "] " & m.SqlType & If(m Is info.KeyProperty, " PRIMARY KEY", ""))
                Using cmd = CreateCommand("CREATE TABLE [" & info.TableName & "] (" & String.Join(", ", cols) & ")")
                    cmd.ExecuteNonQuery()
                End Using
            Else
                For Each m In info.Columns.Where(Function(c) Not existing.Contains(c.ColumnName))
                    Using cmd = CreateCommand("ALTER TABLE [" & info.TableName & "] ADD COLUMN [" & m.ColumnName & "] " & m.SqlType)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End If
            _tables.Add(info.TableName)
        End Sub
    End Class

    Public Class Session
        Implements IDisposable

        Private Shared _defaultSession As Session
        Private ReadOnly _layer As IDataLayer
        Private ReadOnly _identity As New Dictionary(Of String, PersistentBase)
        Friend ReadOnly NewObjects As New List(Of PersistentBase)
        Friend Stamp As Integer
        Friend LoadingType As Type

        Public Shared ReadOnly Property DefaultSession As Session
            Get
                If _defaultSession Is Nothing Then _defaultSession = New Session()
                Return _defaultSession
            End Get
        End Property

        Public Sub New()
        End Sub

        Public Sub New(layer As IDataLayer)
            _layer = layer
        End Sub

        Friend ReadOnly Property Layer As SqliteDataLayer
            Get
                Dim l = If(_layer, XpoDefault.DataLayer)
                If l Is Nothing Then Throw New InvalidOperationException("XpoDefault.DataLayer is not set.")
                Return DirectCast(l, SqliteDataLayer)
            End Get
        End Property

        Friend Sub TouchStamp()
            Stamp += 1
        End Sub

        ''' <summary>Creates the tables of every persistent class in the assemblies, as XPO does when it updates the schema.</summary>
        Public Sub UpdateSchema(ParamArray assemblies As Assembly())
            For Each asm In assemblies
                For Each t In asm.GetTypes()
                    Dim info = XPClassInfo.TryGet(t)
                    If info IsNot Nothing Then Layer.EnsureTable(info)
                Next
            Next
        End Sub

        Private Shared Function IdentityKey(info As XPClassInfo, key As Object) As String
            Return info.TableName & "|" & CStr(XpoValues.ToDb(key)).ToLowerInvariant()
        End Function

        Friend Sub Register(obj As PersistentBase)
            _identity(IdentityKey(obj.ClassInfo, XpoValues.KeyOf(obj))) = obj
        End Sub

        Friend Function AllLoaded() As List(Of PersistentBase)
            Return _identity.Values.ToList()
        End Function

        Public Function GetKeyValue(theObject As Object) As Object
            Return XpoValues.KeyOf(DirectCast(theObject, PersistentBase))
        End Function

        Public Function IsNewObject(theObject As Object) As Boolean
            Return DirectCast(theObject, PersistentBase).IsNew
        End Function

        Public Function GetObjectByKey(Of T)(id As Object) As T
            Return DirectCast(GetObjectByKey(GetType(T), id), Object)
        End Function

        Friend Function GetObjectByKey(type As Type, id As Object) As PersistentBase
            If id Is Nothing OrElse TypeOf id Is DBNull Then Return Nothing
            Dim info = XPClassInfo.GetInfo(type)
            Dim found As PersistentBase = Nothing
            If _identity.TryGetValue(IdentityKey(info, id), found) AndAlso Not found.IsDeleted Then Return found
            Dim list = LoadRows(info, "[" & info.KeyProperty.ColumnName & "] = @v0", id)
            Return list.FirstOrDefault()
        End Function

        Public Function FindObject(Of T)(criteria As CriteriaOperator) As T
            Using coll As New XPCollection(Of T)(Me, criteria)
                coll.TopReturnedObjects = 1
                If coll.Count = 0 Then Return Nothing
                Return coll(0)
            End Using
        End Function

        ''' <summary>Loads the rows of the class that match the SQL condition, as objects of this session.</summary>
        Friend Function LoadRows(info As XPClassInfo, where As String, ParamArray values As Object()) As List(Of PersistentBase)
            Layer.EnsureTable(info)
            Dim rows As New List(Of Dictionary(Of String, Object))
            Using cmd = Layer.Command("SELECT * FROM [" & info.TableName & "]" & If(where Is Nothing, "", " WHERE " & where), values), rd = cmd.ExecuteReader()
                While rd.Read()
                    Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For i = 0 To rd.FieldCount - 1
                        row(rd.GetName(i)) = rd.GetValue(i)
                    Next
                    rows.Add(row)
                End While
            End Using
            Return rows.Select(Function(r) Materialize(info, r)).ToList()
        End Function

        ''' <summary>One object per key: an object already in the session is reused, and refreshed from the row unless it holds unsaved changes.</summary>
        Private Function Materialize(info As XPClassInfo, row As Dictionary(Of String, Object)) As PersistentBase
            Dim key = XpoValues.FromDb(row(info.KeyProperty.ColumnName), If(info.KeyProperty.ReferenceType Is Nothing, info.KeyProperty.MemberType,
                                                                            XPClassInfo.GetInfo(info.KeyProperty.ReferenceType).KeyProperty.MemberType))
            ' A key that is a reference (AppointmentReminder.Appointment) is the referenced object, as XPO gives it.
            If info.KeyProperty.ReferenceType IsNot Nothing Then key = GetObjectByKey(info.KeyProperty.ReferenceType, key)
            Dim obj As PersistentBase = Nothing
            If _identity.TryGetValue(IdentityKey(info, key), obj) Then
                If obj.IsDeleted OrElse obj.Modified Then Return obj
            Else
                Dim saved = LoadingType
                LoadingType = info.ClassType
                Try
                    obj = DirectCast(Activator.CreateInstance(info.ClassType, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, New Object() {Me}, Nothing), PersistentBase)
                Finally
                    LoadingType = saved
                End Try
                obj.Loading = True
                info.KeyProperty.SetValue(obj, key)
                Register(obj)
            End If
            obj.Loading = True
            Try
                For Each m In info.Columns
                    If m Is info.KeyProperty OrElse Not row.ContainsKey(m.ColumnName) Then Continue For
                    Dim v = row(m.ColumnName)
                    If m.ReferenceType IsNot Nothing Then
                        v = GetObjectByKey(m.ReferenceType, XpoValues.FromDb(v, XPClassInfo.GetInfo(m.ReferenceType).KeyProperty.MemberType))
                    Else
                        v = XpoValues.FromDb(v, m.MemberType)
                    End If
                    m.SetValue(obj, v)
                Next
            Finally
                obj.Loading = False
            End Try
            Return obj
        End Function

        ''' <summary>Objects of the class (and its persistent subclasses' table is not shared): the stored rows plus, where asked, this session's unsaved new ones.</summary>
        Friend Function LoadAll(info As XPClassInfo, includeNew As Boolean) As List(Of PersistentBase)
            Dim list = LoadRows(info, Nothing)
            If includeNew Then list.AddRange(NewObjects.Where(Function(o) info.ClassType.IsInstanceOfType(o) AndAlso Not list.Contains(o)))
            Return list
        End Function

        ''' <summary>The new and changed objects that saving or committing would write.</summary>
        Public Function GetObjectsToSave() As ICollection
            Return NewObjects.Concat(AllLoaded().Where(Function(o) o.Modified)).Distinct().ToList()
        End Function

        Friend Sub ObjectCreated(obj As PersistentBase)
            NewObjects.Add(obj)
            Stamp += 1
        End Sub

        ''' <summary>A Session writes at once; a UnitOfWork waits for CommitChanges.</summary>
        Friend Overridable Sub SaveObject(obj As PersistentBase)
            Persist(obj)
        End Sub

        Private ReadOnly _persisting As New HashSet(Of PersistentBase)

        Friend Sub Persist(obj As PersistentBase)
            If obj.IsDeleted OrElse _persisting.Contains(obj) Then Return
            _persisting.Add(obj)
            Try
                Dim info = obj.ClassInfo
                Layer.EnsureTable(info)
                Dim key = info.KeyProperty
                If info.KeyAutoGenerate AndAlso key.MemberType Is GetType(Guid) AndAlso Guid.Empty.Equals(key.GetValue(obj)) Then
                    key.SetValue(obj, Guid.NewGuid())
                End If
                ' New objects this one refers to are written first, as XPO does.
                For Each m In info.Columns.Where(Function(c) c.ReferenceType IsNot Nothing)
                    Dim target = TryCast(m.GetValue(obj), PersistentBase)
                    If target IsNot Nothing AndAlso target.IsNew AndAlso target.Session Is Me Then Persist(target)
                Next
                obj.CallOnSaving()
                Dim cols = info.Columns.Where(Function(c) Not (c Is key AndAlso obj.IsNew AndAlso info.KeyIsIdentity AndAlso CLng(XpoValues.ToDb(c.GetValue(obj))) = 0)).ToList()
                Dim values = cols.Select(Function(c) c.GetValue(obj)).ToArray()
                Dim sql As String
                If obj.IsNew Then
                    sql = "INSERT INTO [" & info.TableName & "] (" & String.Join(", ", cols.Select(Function(c) "[" & c.ColumnName & "]")) & ") VALUES (" &
                        String.Join(", ", cols.Select(Function(c, i) "@v" & i)) & ")"
                    If cols.Count = 0 Then sql = "INSERT INTO [" & info.TableName & "] DEFAULT VALUES"
                Else
                    sql = "UPDATE [" & info.TableName & "] SET " & String.Join(", ", cols.Select(Function(c, i) "[" & c.ColumnName & "] = @v" & i)) &
                        " WHERE [" & key.ColumnName & "] = @v" & cols.Count
                    values = values.Concat({key.GetValue(obj)}).ToArray()
                End If
                Using cmd = Layer.Command(sql, values)
                    cmd.ExecuteNonQuery()
                End Using
                If obj.IsNew AndAlso Not cols.Contains(key) Then
                    Using cmd = Layer.CreateCommand("SELECT last_insert_rowid()")
                        key.SetValue(obj, XpoValues.FromDb(cmd.ExecuteScalar(), key.MemberType))
                    End Using
                End If
                Register(obj)
                obj.Modified = False
                obj.CallOnSaved()
                obj.IsNew = False
                NewObjects.Remove(obj)
                Stamp += 1
            Finally
                _persisting.Remove(obj)
            End Try
        End Sub

        Friend Overridable Sub DeleteObject(obj As PersistentBase)
            If obj.IsDeleted Then Return
            obj.CallOnDeleting()
            RemoveRow(obj)
        End Sub

        ''' <summary>Deletes the row and, first, the objects of its Aggregated collections.</summary>
        Friend Sub RemoveRow(obj As PersistentBase)
            For Each m In obj.ClassInfo.AggregatedCollections
                Dim coll = DirectCast(m.GetValue(obj), XPBaseCollection)
                For Each child As PersistentBase In coll.ItemsForCriteria().Cast(Of PersistentBase)().ToList()
                    DeleteObject(child)
                Next
            Next
            obj.IsDeleted = True
            NewObjects.Remove(obj)
            If Not obj.IsNew Then
                Using cmd = Layer.Command("DELETE FROM [" & obj.ClassInfo.TableName & "] WHERE [" & obj.ClassInfo.KeyProperty.ColumnName & "] = @v0", XpoValues.KeyOf(obj))
                    cmd.ExecuteNonQuery()
                End Using
                _identity.Remove(IdentityKey(obj.ClassInfo, XpoValues.KeyOf(obj)))
            End If
            Stamp += 1
            obj.CallOnDeleted()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class UnitOfWork
        Inherits Session

        Private ReadOnly _toDelete As New List(Of PersistentBase)

        Public Sub New()
        End Sub

        Public Sub New(layer As IDataLayer)
            MyBase.New(layer)
        End Sub

        Friend Overrides Sub SaveObject(obj As PersistentBase)
            obj.Modified = True
        End Sub

        Friend Overrides Sub DeleteObject(obj As PersistentBase)
            If obj.IsDeleted OrElse _toDelete.Contains(obj) Then Return
            obj.CallOnDeleting()
            _toDelete.Add(obj)
        End Sub

        ''' <summary>Writes every new or changed object, including the ones saved while committing (audit rows), then the deletions.</summary>
        Public Sub CommitChanges()
            ' In this stub each row is written by its own command, with no transaction around the
            ' loop, so a write that fails leaves the earlier writes stored. XPO's UnitOfWork
            ' commits all its changes in one database transaction.
            Dim done As New HashSet(Of PersistentBase)
            Do
                Dim pending = NewObjects.Concat(AllLoaded().Where(Function(o) o.Modified)).Where(Function(o) Not done.Contains(o) AndAlso Not _toDelete.Contains(o)).Distinct().ToList()
                If pending.Count > 0 Then
                    For Each obj In pending
                        done.Add(obj)
                        Persist(obj)
                    Next
                    Continue Do
                End If
                If _toDelete.Count = 0 Then Exit Do
                Dim deletions = _toDelete.ToList()
                _toDelete.Clear()
                For Each obj In deletions
                    RemoveRow(obj)
                Next
            Loop
        End Sub

    End Class

    Public Class ObjectChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property OldValue As Object
        Public ReadOnly Property NewValue As Object
        Public Sub New(propertyName As String, oldValue As Object, newValue As Object)
            Me.PropertyName = propertyName
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
    End Class

    Public Delegate Sub ObjectChangeEventHandler(sender As Object, e As ObjectChangeEventArgs)

    Public MustInherit Class PersistentBase
        Private ReadOnly _session As Session
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _collections As New Dictionary(Of String, XPBaseCollection)(StringComparer.OrdinalIgnoreCase)
        Friend Loading As Boolean
        Friend Modified As Boolean
        Friend IsNew As Boolean
        Friend IsDeleted As Boolean

        Public Event Changed As ObjectChangeEventHandler

        Protected Sub New()
            Me.New(Session.DefaultSession)
        End Sub

        Protected Sub New(session As Session)
            _session = session
            If session.LoadingType IsNot Nothing AndAlso session.LoadingType Is Me.GetType() Then
                session.LoadingType = Nothing
                Return
            End If
            IsNew = True
            session.ObjectCreated(Me)
            AfterConstruction()
        End Sub

        ''' <summary>
        ''' The classInfo argument is ignored in this stub, and ClassInfo always comes from the
        ''' runtime type. XPO uses the class info it is given for the object.
        ''' </summary>
        Protected Sub New(session As Session, classInfo As XPClassInfo)
            Me.New(session)
        End Sub

        Public ReadOnly Property Session As Session
            Get
                Return _session
            End Get
        End Property

        Public ReadOnly Property ClassInfo As XPClassInfo
            Get
                Return XPClassInfo.GetInfo(Me.GetType())
            End Get
        End Property

        Public Overridable Sub AfterConstruction()
        End Sub

        Protected Overridable Sub OnSaving()
        End Sub

        Protected Overridable Sub OnSaved()
        End Sub

        Protected Overridable Sub OnDeleting()
        End Sub

        Protected Overridable Sub OnDeleted()
        End Sub

        Friend Sub CallOnSaving()
            OnSaving()
        End Sub

        Friend Sub CallOnSaved()
            OnSaved()
        End Sub

        Friend Sub CallOnDeleting()
            OnDeleting()
        End Sub

        Friend Sub CallOnDeleted()
            OnDeleted()
        End Sub

        ''' <summary>Called on every real change made outside loading; raises Changed.</summary>
        Protected Overridable Sub OnChanged(propertyName As String, oldValue As Object, newValue As Object)
            RaiseEvent Changed(Me, New ObjectChangeEventArgs(propertyName, oldValue, newValue))
        End Sub

        Private Function Change(propertyName As String, oldValue As Object, newValue As Object) As Boolean
            If Loading Then Return True
            Modified = True
            _session.TouchStamp()
            OnChanged(propertyName, oldValue, newValue)
            Return True
        End Function

        Protected Function SetPropertyValue(Of T)(propertyName As String, ByRef propertyValueHolder As T, newValue As T) As Boolean
            Dim oldValue As T = propertyValueHolder
            If Object.Equals(oldValue, newValue) Then Return False
            propertyValueHolder = newValue
            Return Change(propertyName, oldValue, newValue)
        End Function

        Protected Function SetPropertyValue(propertyName As String, newValue As Object) As Boolean
            Dim oldValue = GetPropertyValue(propertyName)
            If Object.Equals(oldValue, newValue) Then Return False
            _values(propertyName) = newValue
            Return Change(propertyName, oldValue, newValue)
        End Function

        Protected Function GetPropertyValue(propertyName As String) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(propertyName, v)
            Return v
        End Function

        Protected Function GetPropertyValue(Of T)(propertyName As String) As T
            Dim v = GetPropertyValue(propertyName)
            If v Is Nothing Then Return Nothing
            Return DirectCast(v, T)
        End Function

        ''' <summary>
        ''' Reads the value already held in memory, which Materialize set along with the rest of the
        ''' row. XPO instead fetches a delayed property's value from the database only on the first
        ''' read.
        ''' </summary>
        Protected Function GetDelayedPropertyValue(Of T)(propertyName As String) As T
            Return GetPropertyValue(Of T)(propertyName)
        End Function

        Protected Function SetDelayedPropertyValue(Of T)(propertyName As String, newValue As T) As Boolean
            Return SetPropertyValue(propertyName, CObj(newValue))
        End Function

        ''' <summary>The one-to-many side of an association: the same collection on every read.</summary>
        Protected Function GetCollection(Of T)(propertyName As String) As XPCollection(Of T)
            Dim coll As XPBaseCollection = Nothing
            If Not _collections.TryGetValue(propertyName, coll) Then
                coll = New XPCollection(Of T)(_session, Me, ClassInfo.GetMember(propertyName))
                _collections(propertyName) = coll
            End If
            Return DirectCast(coll, XPCollection(Of T))
        End Function

        Public Function Evaluate(expression As CriteriaOperator) As Object
            Return CriteriaEvaluator.Evaluate(expression, Me)
        End Function

        Public Function GetMemberValue(propertyName As String) As Object
            Return XpoValues.GetMember(Me, propertyName)
        End Function

        Public Class FieldsClass
            Private ReadOnly _prefix As String

            Public Sub New()
            End Sub

            Public Sub New(propertyName As String)
                _prefix = propertyName
            End Sub

            Protected Function GetNestedName(propertyName As String) As String
                If String.IsNullOrEmpty(_prefix) Then Return propertyName
                Return _prefix & "." & propertyName
            End Function
        End Class
    End Class

    Public Class XPBaseObject
        Inherits PersistentBase

        Public Sub New()
        End Sub

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        Public Sub New(session As Session, classInfo As XPClassInfo)
            MyBase.New(session, classInfo)
        End Sub

        Public Overridable Sub Save()
            Session.SaveObject(Me)
        End Sub

        Public Overridable Sub Delete()
            Session.DeleteObject(Me)
        End Sub
    End Class

    <NonPersistent>
    Public Class XPLiteObject
        Inherits XPBaseObject

        Public Sub New()
        End Sub

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        Public Sub New(session As Session, classInfo As XPClassInfo)
            MyBase.New(session, classInfo)
        End Sub
    End Class

    ''' <summary>Conversions between .NET values and what SQLite stores, and member access by name.</summary>
    Friend Module XpoValues
        Private ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture
        Friend Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

        Function ToDb(value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If TypeOf value Is PersistentBase Then Return ToDb(KeyOf(DirectCast(value, PersistentBase)))
            If TypeOf value Is Guid Then Return DirectCast(value, Guid).ToString("D")
            If TypeOf value Is Boolean Then Return If(DirectCast(value, Boolean), 1L, 0L)
            ' An unset date (DateTime.MinValue) is stored as NULL, as XPO does; NULL reads back as MinValue.
            If TypeOf value Is DateTime AndAlso DirectCast(value, DateTime) = DateTime.MinValue Then Return DBNull.Value
            If TypeOf value Is DateTime Then Return DirectCast(value, DateTime).ToString(DateFormat, Invariant)
            If TypeOf value Is Decimal Then Return CDbl(value)
            If TypeOf value Is [Enum] Then Return Convert.ToInt64(value)
            If TypeOf value Is Integer OrElse TypeOf value Is Short OrElse TypeOf value Is Byte OrElse TypeOf value Is Long Then Return Convert.ToInt64(value)
            If TypeOf value Is Single Then Return CDbl(value)
            If TypeOf value Is String() Then Return String.Join(vbLf, DirectCast(value, String()))
            If TypeOf value Is Char Then Return value.ToString()
            Return value
        End Function

        Function FromDb(value As Object, target As Type) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
            If target Is Nothing OrElse target Is GetType(Object) OrElse target.IsInstanceOfType(value) Then Return value
            Dim under = Nullable.GetUnderlyingType(target)
            If under IsNot Nothing Then Return FromDb(value, under)
            If target Is GetType(Guid) Then
                If TypeOf value Is Byte() Then Return New Guid(DirectCast(value, Byte()))
                Dim s = value.ToString().Trim()
                If s = "" Then Return Nothing
                Return New Guid(s)
            End If
            If target Is GetType(Boolean) Then
                If TypeOf value Is String Then
                    Dim s = DirectCast(value, String)
                    Dim b As Boolean
                    If Boolean.TryParse(s, b) Then Return b
                    Return Convert.ToDouble(s, Invariant) <> 0
                End If
                Return Convert.ToDouble(value, Invariant) <> 0
            End If
            If target Is GetType(DateTime) Then
                If TypeOf value Is String Then Return DateTime.Parse(DirectCast(value, String), Invariant)
                Return Convert.ToDateTime(value, Invariant)
            End If
            If target.IsEnum Then Return [Enum].ToObject(target, Convert.ToInt64(value, Invariant))
            If target Is GetType(String) Then
                If TypeOf value Is DateTime Then Return DirectCast(value, DateTime).ToString(DateFormat, Invariant)
                Return Convert.ToString(value, Invariant)
            End If
            If target Is GetType(String()) Then Return value.ToString().Split(ChrW(10))
            If target Is GetType(Decimal) AndAlso TypeOf value Is Double Then Return CDec(Math.Round(CDbl(value), 10))
            Return Convert.ChangeType(value, target, Invariant)
        End Function

        Private Const AnyMember As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase

        Function GetMember(target As Object, name As String) As Object
            Dim t = target.GetType()
            While t IsNot Nothing
                Dim p = t.GetProperty(name, AnyMember Or BindingFlags.DeclaredOnly)
                If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then Return p.GetValue(target, Nothing)
                Dim f = t.GetField(name, AnyMember Or BindingFlags.DeclaredOnly)
                If f IsNot Nothing Then Return f.GetValue(target)
                t = t.BaseType
            End While
            Throw New InvalidOperationException("Member '" & name & "' not found on " & target.GetType().Name & ".")
        End Function

        Function KeyOf(obj As PersistentBase) As Object
            Return obj.ClassInfo.KeyProperty.GetValue(obj)
        End Function
    End Module

End Namespace

Namespace DevExpress.Xpo.Metadata

    ''' <summary>A stored member of a persistent class: a property or field, its column and its SQL type.</summary>
    Public Class XPMemberInfo
        Private ReadOnly _property As PropertyInfo
        Private ReadOnly _field As FieldInfo

        Friend Sub New(member As MemberInfo)
            _property = TryCast(member, PropertyInfo)
            _field = TryCast(member, FieldInfo)
            Name = member.Name
            MemberType = If(_property IsNot Nothing, _property.PropertyType, _field?.FieldType)
            Dim pa = member.GetCustomAttribute(Of PersistentAttribute)()
            ColumnName = If(pa IsNot Nothing AndAlso Not String.IsNullOrEmpty(pa.MapTo), pa.MapTo, Name)
            If GetType(PersistentBase).IsAssignableFrom(MemberType) Then ReferenceType = MemberType
            Dim assoc = member.GetCustomAttribute(Of AssociationAttribute)()
            If assoc IsNot Nothing Then AssociationName = assoc.Name
            IsAggregated = member.GetCustomAttribute(Of AggregatedAttribute)() IsNot Nothing
        End Sub

        Public ReadOnly Property Name As String
        Friend ReadOnly Property ColumnName As String
        Friend ReadOnly Property MemberType As Type
        Friend ReadOnly Property ReferenceType As Type
        Friend ReadOnly Property AssociationName As String
        Friend ReadOnly Property IsAggregated As Boolean

        Friend ReadOnly Property SqlType As String
            Get
                Dim t = If(ReferenceType IsNot Nothing, XPClassInfo.GetInfo(ReferenceType).KeyProperty.MemberType, MemberType)
                t = If(Nullable.GetUnderlyingType(t), t)
                If t Is GetType(Guid) Then Return "UNIQUEIDENTIFIER COLLATE NOCASE"
                If t Is GetType(Boolean) Then Return "BIT"
                If t Is GetType(DateTime) Then Return "DATETIME"
                If t Is GetType(Decimal) Then Return "DECIMAL"
                If t Is GetType(Double) OrElse t Is GetType(Single) Then Return "REAL"
                If t.IsEnum OrElse t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) Then Return "INTEGER"
                If t Is GetType(Byte()) Then Return "BLOB"
                Return "TEXT"
            End Get
        End Property

        Friend Function GetValue(obj As Object) As Object
            If _property IsNot Nothing Then Return _property.GetValue(obj, Nothing)
            Return _field.GetValue(obj)
        End Function

        Friend Sub SetValue(obj As Object, value As Object)
            If _property IsNot Nothing AndAlso _property.CanWrite Then
                _property.SetValue(obj, value, Nothing)
            ElseIf _field IsNot Nothing Then
                _field.SetValue(obj, value)
            End If
        End Sub
    End Class

    ''' <summary>The mapping of one persistent class: table, key, stored columns and association collections.</summary>
    Public Class XPClassInfo
        Private Shared ReadOnly Cache As New Dictionary(Of Type, XPClassInfo)
        Private Shared ReadOnly Storable As Type() = {GetType(String), GetType(Guid), GetType(DateTime), GetType(Decimal), GetType(Boolean),
            GetType(Integer), GetType(Long), GetType(Short), GetType(Byte), GetType(Double), GetType(Single), GetType(Byte()), GetType(String()), GetType(Char)}
        Private ReadOnly _members As New Dictionary(Of String, XPMemberInfo)(StringComparer.OrdinalIgnoreCase)

        Friend ReadOnly Property ClassType As Type
        Public ReadOnly Property TableName As String
        Public ReadOnly Property KeyProperty As XPMemberInfo
        Friend ReadOnly Property KeyAutoGenerate As Boolean
        Friend ReadOnly Property Columns As New List(Of XPMemberInfo)
        Friend ReadOnly Property AggregatedCollections As New List(Of XPMemberInfo)

        Friend ReadOnly Property KeyIsIdentity As Boolean
            Get
                Return KeyAutoGenerate AndAlso KeyProperty.SqlType = "INTEGER"
            End Get
        End Property

        ''' <summary>The class's mapping, or Nothing for a type that is not a stored persistent class.</summary>
        Friend Shared Function TryGet(type As Type) As XPClassInfo
            If Not GetType(PersistentBase).IsAssignableFrom(type) OrElse type.IsAbstract OrElse type.IsGenericTypeDefinition Then Return Nothing
            If type.GetCustomAttributes(GetType(NonPersistentAttribute), False).Length > 0 Then Return Nothing
            SyncLock Cache
                Dim info As XPClassInfo = Nothing
                If Not Cache.TryGetValue(type, info) Then
                    info = New XPClassInfo(type)
                    If info.KeyProperty Is Nothing Then info = Nothing
                    Cache(type) = info
                End If
                Return info
            End SyncLock
        End Function

        Friend Shared Function GetInfo(type As Type) As XPClassInfo
            Dim info = TryGet(type)
            If info Is Nothing Then Throw New InvalidOperationException(type.Name & " is not a persistent class with a key.")
            Return info
        End Function

        Private Sub New(type As Type)
            ClassType = type
            Dim pa = type.GetCustomAttribute(Of PersistentAttribute)(False)
            TableName = If(pa IsNot Nothing AndAlso Not String.IsNullOrEmpty(pa.MapTo), pa.MapTo, type.Name)
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim t = type
            While t IsNot Nothing AndAlso t IsNot GetType(PersistentBase)
                Const flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly
                For Each m As MemberInfo In t.GetProperties(flags).Cast(Of MemberInfo)().Concat(t.GetFields(flags))
                    If seen.Contains(m.Name) Then Continue For
                    seen.Add(m.Name)
                    Consider(m)
                Next
                t = t.BaseType
            End While
        End Sub

        Private Sub Consider(m As MemberInfo)
            If m.IsDefined(GetType(NonPersistentAttribute), True) OrElse m.IsDefined(GetType(PersistentAliasAttribute), True) Then Return
            Dim prop = TryCast(m, PropertyInfo)
            Dim field = TryCast(m, FieldInfo)
            Dim type = If(prop IsNot Nothing, prop.PropertyType, field.FieldType)
            Dim marked = m.IsDefined(GetType(PersistentAttribute), True) OrElse m.IsDefined(GetType(KeyAttribute), True)
            If prop IsNot Nothing Then
                If prop.GetIndexParameters().Length > 0 Then Return
                If GetType(XPBaseCollection).IsAssignableFrom(type) Then
                    Dim info As New XPMemberInfo(m)
                    _members(m.Name) = info
                    If info.IsAggregated Then AggregatedCollections.Add(info)
                    Return
                End If
                Dim getter = prop.GetGetMethod(True)
                If getter Is Nothing Then Return
                If Not marked AndAlso Not (getter.IsPublic AndAlso prop.GetSetMethod(True) IsNot Nothing) Then Return
            Else
                If field.Name.EndsWith("Event") AndAlso GetType([Delegate]).IsAssignableFrom(type) Then Return
                If Not marked AndAlso Not field.IsPublic Then Return
            End If
            Dim under = If(Nullable.GetUnderlyingType(type), type)
            If Not (Storable.Contains(under) OrElse under.IsEnum OrElse GetType(PersistentBase).IsAssignableFrom(under)) Then Return
            Dim member As New XPMemberInfo(m)
            If Columns.Any(Function(c) String.Equals(c.ColumnName, member.ColumnName, StringComparison.OrdinalIgnoreCase)) Then Return
            _members(m.Name) = member
            Columns.Add(member)
            Dim key = m.GetCustomAttribute(Of KeyAttribute)(True)
            If key IsNot Nothing AndAlso KeyProperty Is Nothing Then
                _KeyProperty = member
                _KeyAutoGenerate = key.AutoGen
            End If
        End Sub

        Friend Function GetMember(name As String) As XPMemberInfo
            Dim m As XPMemberInfo = Nothing
            If _members.TryGetValue(name, m) Then Return m
            Throw New InvalidOperationException("No member '" & name & "' on " & ClassType.Name & ".")
        End Function

        ''' <summary>The member of the element class that holds the other end of the association.</summary>
        Friend Function FindAssociationEnd(associationName As String, ownerType As Type) As XPMemberInfo
            Return Columns.FirstOrDefault(Function(c) c.AssociationName = associationName AndAlso c.ReferenceType IsNot Nothing AndAlso c.ReferenceType.IsAssignableFrom(ownerType))
        End Function
    End Class

    Public MustInherit Class ValueConverter
        Public MustOverride ReadOnly Property StorageType As Type
        Public MustOverride Function ConvertToStorageType(value As Object) As Object
        Public MustOverride Function ConvertFromStorageType(value As Object) As Object
    End Class

End Namespace
