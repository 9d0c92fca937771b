' Defines customer fields on an XPO lite object marked non-persistent, so XPO maps no table to
' this class itself. Its constructors are protected, so only derived classes can create instances.
' Each property keeps a private backing field and writes through SetPropertyValue, and the Size
' attributes set the string lengths a derived persistent class would map.
Imports DevExpress.Xpo

<NonPersistent()>
Public Class Customer
    Inherits DevExpress.Xpo.XPLiteObject

    Protected Sub New()
    End Sub

    Protected Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Protected Sub New(ByVal session As DevExpress.Xpo.Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    Private _UID As System.Guid
    Public Property UID() As System.Guid
        Get
            Return _UID
        End Get
        Set(ByVal value As System.Guid)
            ' SetPropertyValue takes the property name and the field by reference, assigns the new
            ' value and raises OnChanged with the old and new values, so the name string must
            ' match the property.
            SetPropertyValue("UID", _UID, value)
        End Set
    End Property

    Private _CompanyName As String
    <Size(50)>
    Public Property CompanyName() As String
        Get
            Return _CompanyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CompanyName", _CompanyName, value)
        End Set
    End Property

    Private _LastName As String
    <Size(50)>
    Public Property LastName() As String
        Get
            Return _LastName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LastName", _LastName, value)
        End Set
    End Property

    Private _FirstName As String
    <Size(20)>
    Public Property FirstName() As String
        Get
            Return _FirstName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FirstName", _FirstName, value)
        End Set
    End Property

    Private _isIndividual As Boolean
    Public Property IsIndividual() As Boolean
        Get
            Return _isIndividual
        End Get
        Set(ByVal value As Boolean)
            ' The name passed is the property's name, not the lower-case field's.
            SetPropertyValue("IsIndividual", _isIndividual, value)
        End Set
    End Property

    Private _DisplayID As String
    <Size(15)>
    Public Property DisplayID() As String
        Get
            Return _DisplayID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DisplayID", _DisplayID, value)
        End Set
    End Property

End Class
