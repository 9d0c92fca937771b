' Persists one email address of a client, marked as primary or not, and attached to its client
' through the XPO association Client-Emails. New objects get their Guid key and a false primary
' flag in AfterConstruction, while loaded ones keep their stored values. The shared Fields object
' exposes operands for the address, the flag and the key. It also exposes a nested
' Client.FieldsClass, so criteria can reach into the owning client.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports Microsoft.VisualBasic
Imports System.Guid
Public Class Email
    Inherits MPBaseObject

    Private fEmailAddress As String
    Private fPrimaryEmail As Boolean
    <Key(), Persistent("EmailGUID")>
    Private fEmailGUID As Guid

    Private m_client As Client
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' This constructor is private, so outside code has to supply a Session through the other
    ''' constructor.
    ''' </summary>
    Private Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The key has no public setter, so the Guid is written straight to the field here.
        fEmailGUID = Guid.NewGuid
        PrimaryEmail = False
    End Sub
    <Size(254)> _
    Public Property EmailAddress() As String
        Get
            Return fEmailAddress
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmailAddress", fEmailAddress, value)
        End Set
    End Property
    Public Property PrimaryEmail() As Boolean
        Get
            Return fPrimaryEmail
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PrimaryEmail", fPrimaryEmail, value)
        End Set
    End Property
    ''' <summary>
    ''' PersistentAlias lets criteria use EmailGUID as a name for the fEmailGUID member, so filters
    ''' on either name resolve to the same column.
    ''' </summary>
    <PersistentAlias("fEmailGUID")> _
    Public ReadOnly Property EmailGUID() As Guid
        Get
            Return fEmailGUID
        End Get
    End Property

    ''' <summary>
    ''' This is stored as the foreign-key column ClientGUID. The association name has to match the
    ''' one declared on Client's side for XPO to pair both ends.
    ''' </summary>
    <Association("Client-Emails"), Persistent("ClientGUID")>
    Public Property Client() As Client
        Get
            Return m_client
        End Get
        Set(value As Client)
            SetPropertyValue(Of Client)("Client", m_client, value)
        End Set
    End Property
    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Shadows hides the FieldsClass that comes from MPBaseObject while inheriting from it, so the
    ''' operands that class defines stay available alongside these.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public Const EmailAddressFieldName As String = "EmailAddress"
        Public Const PrimaryEmailFieldName As String = "PrimaryEmail"
        Public Const fEmailGUIDFieldName As String = "fEmailGUID"
        Public Const EmailGUIDFieldName As String = "EmailGUID"
        Public Const ClientFieldName As String = "Client"
        Public ReadOnly Property EmailAddress() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EmailAddressFieldName))
            End Get
        End Property
        Public ReadOnly Property PrimaryEmail() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PrimaryEmailFieldName))
            End Get
        End Property
        Public ReadOnly Property fEmailGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(fEmailGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property EmailGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EmailGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' This returns Client's FieldsClass with this path as its prefix, so its operands resolve
        ''' to paths that start with Client. On a FieldsClass built with the prefix Owner, those
        ''' paths start with Owner.Client instead.
        ''' </summary>
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName(ClientFieldName))
            End Get
        End Property

    End Class
End Class
