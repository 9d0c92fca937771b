' Persists one access grant that links a user and a contact, with a read-only flag.
' AfterConstruction gives a new object its own GUID key and clears IsReadOnly; XPO calls it for
' objects created in code, not for ones loaded from the database, so stored values are not
' overwritten. The Contact and User references store the related key under the column names
' ContactGUID and UserID and take part in named associations with the Contacts and Users types.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

Public Class DocumentAccess
    Inherits MPBaseObject

    Private _owner As Boolean
    Private _isReadOnly As Boolean
    Private _user As Users
    Private _contact As Contacts
    Private _documentAccessGUID As Guid
    Private Shared _Fields As FieldsClass

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The key is set here rather than on save, so the GUID is known straight after creation,
        ' for example to link other objects before committing.
        DocumentAccessGUID = System.Guid.NewGuid
        IsReadOnly = False
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Protected Sub New()
    End Sub

    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    <Key(True)> _
    Public Property DocumentAccessGUID() As Guid
        Get
            Return _documentAccessGUID
        End Get
        Set(ByVal Value As Guid)
            SetPropertyValue("DocumentAccessGUID", _documentAccessGUID, Value)
        End Set
    End Property

    ''' <summary>
    ''' NoForeignKey stops XPO from creating a database foreign key constraint for this reference
    ''' when it updates the schema, while the association still links the objects in memory.
    ''' </summary>
    <Persistent("ContactGUID"), Association("Contact-DocumentAccess"), NoForeignKey> _
    Public Property Contact() As Contacts
        Get
            Return _contact
        End Get
        Set(ByVal Value As Contacts)
            SetPropertyValue("Contact", _contact, Value)
        End Set
    End Property

    <Persistent("UserID"), Association("Users-DocumentAccess"), NoForeignKey> _
    Public Property User() As Users
        Get
            Return _user
        End Get
        Set(ByVal Value As Users)
            SetPropertyValue("User", _user, Value)
        End Set
    End Property

    Public Property IsReadOnly() As Boolean
        Get
            Return _isReadOnly
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("IsReadOnly", _isReadOnly, Value)
        End Set
    End Property

    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
        Public Const DocumentAccessGUIDFieldName As String = "DocumentAccessGUID"
        Public Const ContactGUIDFieldName As String = "ContactGUID"
        Public Const UserIDFieldName As String = "UserID"
        Public Const OwnerFieldName As String = "Owner"
        Public Const IsReadOnlyFieldName As String = "IsReadOnly"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property DocumentAccessGUID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(DocumentAccessGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Criteria work on property names, so this uses "Contact" and "User" rather than the
        ''' ContactGUID and UserID column names kept in the constants above.
        ''' </summary>
        Public ReadOnly Property ContactGUID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName("Contact"))
            End Get
        End Property

        Public ReadOnly Property UserID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName("User"))
            End Get
        End Property

        Public ReadOnly Property Owner() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(OwnerFieldName))
            End Get
        End Property

        Public ReadOnly Property IsReadOnly() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(IsReadOnlyFieldName))
            End Get
        End Property
    End Class
End Class
