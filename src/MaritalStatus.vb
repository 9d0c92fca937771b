' Stores marital status values, each made of a GUID key and a text of up to 50 characters. The key
' lives in a private field mapped to the MaritalStatusGUID column and is exposed through a
' read-only property, so it is set only once, in AfterConstruction. FieldsClass, reached through
' the shared Fields property, supplies criteria operands for both members.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class MaritalStatus : Inherits MPBaseObject

    Private Shared _Fields As FieldsClass

#Region "Persistent Properties"

    <Key, Persistent("MaritalStatusGUID")> Private fMaritalStatusGUID As Guid
    ''' <summary>
    ''' PersistentAlias points the public read-only property at the private key field, so criteria
    ''' on MaritalStatusGUID resolve to the stored key.
    ''' </summary>
    <PersistentAlias("fMaritalStatusGUID")>
    Public ReadOnly Property MaritalStatusGUID() As Guid
        Get
            Return fMaritalStatusGUID
        End Get
    End Property

    Private fMaritalStatus_ As String
    ''' <summary>
    ''' The column is named MaritalStatus, while the property carries a trailing underscore.
    ''' Criteria and SetPropertyValue both use the property name MaritalStatus_.
    ''' </summary>
    <Size(50), Persistent("MaritalStatus")>
    Public Property MaritalStatus_() As String
        Get
            Return fMaritalStatus_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("MaritalStatus_", fMaritalStatus_, value)
        End Set
    End Property
#End Region

#Region "Collections"
#End Region

#Region "Non Persistent Properties"
#End Region

#Region "Constructor"
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
#End Region

#Region "Events"
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Assigns the field directly because the property has no setter. This skips
        ' SetPropertyValue, so no change notification is raised for the key.
        fMaritalStatusGUID = Guid.NewGuid
    End Sub
#End Region

#Region "Methods"
#End Region

#Region "Helpers"
#End Region

#Region "Static Functions"

    Public Overloads Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property MaritalStatusGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MaritalStatusGUID"))
            End Get
        End Property
        Public ReadOnly Property MaritalStatus_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MaritalStatus_"))
            End Get

        End Property

    End Class

#End Region

End Class
