' Persists whether a user holds a permission, linking a Users object and a Permissions object
' under an integer key that the object picks when it is created. AfterConstruction reads the
' highest stored key in a separate session and adds one, or starts at 1 on an empty table. It then
' passes that candidate through AbovePendingKeys.
Option Explicit On
Option Strict On

Imports MPLicense
Imports DevExpress.Xpo

Public Class UserPermissions
  Inherits MPBaseObject

#Region " Properties "


  <Key(False), Persistent> _
  Private UserPermissionID As Integer
  ''' <summary>
  ''' Stored in the UserID column; as a plain field it is assigned directly, without going through
  ''' SetPropertyValue.
  ''' </summary>
  <Persistent("UserID"), Association("Users-UserPermissions")> _
  Public Users As Users
  <Persistent("PermissionID"), Association("Permissions-UserPermissions")> _
  Public Property Permissions As Permissions
    Get
      Return fPermissions
    End Get
    Set(value As Permissions)
      SetPropertyValue(Of Permissions)("Permissions", fPermissions, value)
    End Set
  End Property
  Private fPermissions As Permissions
  Public Property Permitted As Boolean
    Get
      Return _permitted
    End Get
    Set(value As Boolean)
      SetPropertyValue(Of Boolean)("Permitted", _permitted, value)
    End Set
  End Property
  Private _permitted As Boolean
  <PersistentAlias("UserPermissionID")> _
  Public ReadOnly Property ID() As Integer
    Get
      Return UserPermissionID
    End Get
  End Property

#End Region

#Region " Constructors "

  Public Sub New()
    MyBase.New()
  End Sub

  Public Sub New(ByVal session As Session)
    MyBase.New(session)
  End Sub

  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()

    ' Set the primary key
    Using Session As New Session(XpoDefault.DataLayer)
    ' Descending order with a one-row limit fetches just the highest key, so a stored maximum of 7
    ' gives a candidate of 8.
    Dim Sort As New SortProperty("UserPermissionID", DevExpress.Xpo.DB.SortingDirection.Descending)
    Dim UserPermissions As New DevExpress.Xpo.XPCollection(Of UserPermissions)(Session, Nothing, Sort)

    UserPermissions.TopReturnedObjects = 1

    If UserPermissions.Count > 0 Then
      UserPermissionID = UserPermissions(0).UserPermissionID + 1
    Else
      UserPermissionID = 1
    End If
    UserPermissionID = AbovePendingKeys(Of UserPermissions)(UserPermissionID, Function(o) o.UserPermissionID)
    End Using

  End Sub
#End Region

End Class
