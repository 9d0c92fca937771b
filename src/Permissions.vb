' Persists a permission with a description and an integer key that the object chooses itself when
' it is created, and owns its RolePermissions rows through an aggregated association. On
' construction, a separate session reads the highest stored key and adds one, or starts at 1000
' when no rows exist. That candidate then goes through AbovePendingKeys before it is stored.
' FieldsClass exposes property names and criteria operands for building queries.
Option Explicit On
Option Strict On

Imports MPLicense
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class Permissions
  Inherits MPBaseObject

#Region " Properties "


  ''' <summary>
  ''' Key(False) turns off automatic generation, so AfterConstruction is the only place this key is
  ''' assigned.
  ''' </summary>
  <Key(False), Persistent> _
  Private PermissionID As Integer
  <PersistentAlias("PermissionID")> _
  Public ReadOnly Property ID() As Integer
    Get
      Return PermissionID
    End Get
  End Property
  <Size(200)> _
  Public Property Description As String
    Get
      Return _description
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("Description", _description, value)
    End Set
  End Property
  Private _description As String
  ''' <summary>
  ''' Aggregated makes the RolePermissions part of the permission, so deleting the permission
  ''' deletes them too. Delayed loads the collection on first read.
  ''' </summary>
  <Association("Permissions-RolePermissions", GetType(RolePermissions)), Aggregated(), [Delayed]()> _
  Public ReadOnly Property RolePermissions() As XPCollection(Of RolePermissions)
    Get
      Return GetCollection(Of RolePermissions)("RolePermissions")
    End Get
  End Property

#End Region

#Region " Constructors "

  Private Sub New()
    MyBase.New()
  End Sub

  Public Sub New(ByVal session As Session)
    MyBase.New(session)
  End Sub

  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()

    ' Set the primary key
    Using Session As New Session(XpoDefault.DataLayer)
    ' The descending sort, combined with the one-row limit below, fetches only the row with the
    ' highest key; for example, a stored maximum of 1004 gives a candidate of 1005.
    Dim Sort As New SortProperty("PermissionID", DevExpress.Xpo.DB.SortingDirection.Descending)
    Dim Permissions As New DevExpress.Xpo.XPCollection(Of Permissions)(Session, Nothing, Sort)

    ' The limit must be set before Count is read, because reading Count is what loads the
    ' collection.
    Permissions.TopReturnedObjects = 1

    If Permissions.Count > 0 Then
      PermissionID = Permissions(0).PermissionID + 1

    Else
      ' An empty table starts numbering at 1000.
      PermissionID = 1000
    End If

    ' Permissions created in this session but not yet committed also hold keys.
    PermissionID = AbovePendingKeys(Of Permissions)(PermissionID, Function(o) o.PermissionID)
    End Using


  End Sub
#End Region

  Public Shared ReadOnly Property Fields() As FieldsClass
    Get
      If ReferenceEquals(_Fields, Nothing) Then
        _Fields = New FieldsClass()
      End If
      Return _Fields
    End Get
  End Property

  Private Shared _Fields As FieldsClass

  Public Class FieldsClass
    Inherits MPBaseObject.FieldsClass

    Public Const PermissionIDFieldName As String = "PermissionID"
    Public Const IDFieldName As String = "ID"
    Public Const DescriptionFieldName As String = "Description"
    Public Const RolePermissionsFieldName As String = "RolePermissions"

    Public Sub New()
    End Sub

    Public Sub New(ByVal propertyName As String)
      MyBase.New(propertyName)
    End Sub

    Public ReadOnly Property PermissionID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(PermissionIDFieldName))
      End Get
    End Property

    Public ReadOnly Property ID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(IDFieldName))
      End Get
    End Property

    Public ReadOnly Property Description() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(DescriptionFieldName))
      End Get
    End Property

    Public ReadOnly Property RolePermissions() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(RolePermissionsFieldName))
      End Get
    End Property

  End Class

End Class
