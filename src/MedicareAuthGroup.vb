' Holds one auth group as an XPO object. It has an integer key that code assigns, a short MinorId,
' a name, an active flag and an associated collection of ProviderDetails. New groups start active
' because AfterConstruction sets the flag. Setters route through SetPropertyValue so the session
' tracks changes. The shared Fields property supplies OperandProperty members, plus a nested
' Locations.FieldsClass, for writing criteria.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class MedicareAuthGroup
    Inherits MPBaseObject

    Private _authGroupActive As Boolean
    Private _location As Locations
    Private _authGroupName As String
    Private _minorId As String
    Private _authGroupId As Integer

    Protected Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' Key(False) means XPO does not generate the id, so the caller must assign a unique
    ''' AuthGroupId before saving, or the insert collides with an existing primary key.
    ''' </summary>
    <Key(False)>
    Public Property AuthGroupId() As Integer
        Get
            Return Me._authGroupId
        End Get
        Set(value As Integer)
            SetPropertyValue("AuthGroupId", _authGroupId, value)
        End Set
    End Property

    ''' <summary>
    ''' Size limits on MinorId and AuthGroupName set the column widths to 10 and 100 characters.
    ''' </summary>
    <Size(10)>
    Public Property MinorId() As String
        Get
            Return Me._minorId
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("MinorId", _minorId, value)
        End Set
    End Property

    <Size(100)>
    Public Property AuthGroupName() As String
        Get
            Return Me._authGroupName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuthGroupName", _authGroupName, value)
        End Set
    End Property

    Public Property AuthGroupActive() As Boolean
        Get
            Return Me._authGroupActive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("AuthGroupActive", _authGroupActive, value)
        End Set
    End Property

    ''' <summary>
    ''' XPO fills this collection from ProviderDetails objects whose reference carries the same
    ''' association name, and it loads them on first access.
    ''' </summary>
    <Association("MedicareAuthGroup-ProviderDetails")>
    Public ReadOnly Property Providers() As XPCollection(Of ProviderDetails)
        Get
            Return GetCollection(Of ProviderDetails)("Providers")
        End Get
    End Property

    ''' <summary>
    ''' This runs only for groups created in code, so loaded groups keep their stored flag while new
    ''' ones default to active.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.AuthGroupActive = True
    End Sub
#Region "FieldsClass"
    ''' <summary>
    ''' Created on first access and shared. Its operands have no prefix and name the columns
    ''' directly.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' This inherits PersistentBase.FieldsClass directly rather than MPBaseObject.FieldsClass, so
    ''' it offers only the members declared below and those of the XPO base.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public Const AuthGroupIdFieldName As String = "AuthGroupId"
        Public ReadOnly Property AuthGroupId() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.AuthGroupIdFieldName))
            End Get
        End Property

        Public Const MinorIdFieldName As String = "MinorId"
        Public ReadOnly Property MinorId() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.MinorIdFieldName))
            End Get
        End Property

        Public Const AuthGroupNameFieldName As String = "AuthGroupName"
        Public ReadOnly Property AuthGroupName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.AuthGroupNameFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Returns a nested FieldsClass instead of an operand, with "Location" as the prefix, so
        ''' each member of Locations.FieldsClass produces a path of the form Location.member.
        ''' </summary>
        Public ReadOnly Property Location() As Locations.FieldsClass
            Get
                Return New Locations.FieldsClass(GetNestedName("Location"))
            End Get
        End Property

        Public Const AuthGroupActiveFieldName As String = "AuthGroupActive"
        Public ReadOnly Property AuthGroupActive() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.AuthGroupActiveFieldName))
            End Get
        End Property

        Public Const ProvidersFieldName As String = "Providers"
        Public ReadOnly Property Providers() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ProvidersFieldName))
            End Get
        End Property
    End Class
#End Region
End Class
