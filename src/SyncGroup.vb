Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class SyncGroup
    Inherits MPBaseObject

    Private fSyncGroupID As Integer
    ''' <summary>
    ''' Key(True) lets the ID be generated automatically, so a new group leaves SyncGroupID unset.
    ''' </summary>
    <Key(True)>
    Public Property SyncGroupID As Integer
        Get
            Return fSyncGroupID
        End Get
        Set(value As Integer)
            SetPropertyValue("SyncGroupID", fSyncGroupID, value)
        End Set
    End Property

    Private fSyncGroup_ As String
    ''' <summary>
    ''' PersistentAttribute stores the value in the SyncGroup column, but criteria must use the
    ''' property name SyncGroup_.
    ''' </summary>
    <Size(50)> <PersistentAttribute("SyncGroup")>
    Public Property SyncGroup_ As String
        Get
            Return fSyncGroup_
        End Get
        Set(value As String)
            SetPropertyValue("SyncGroup_", fSyncGroup_, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' Binds the object to XPO's default session instead of one supplied by the caller.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    Private Shadows Shared _Fields As FieldsClass

    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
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

        Public ReadOnly Property SyncGroupID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SyncGroupID"))
            End Get
        End Property

        Public ReadOnly Property SyncGroup_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SyncGroup_"))
            End Get
        End Property

    End Class


End Class
