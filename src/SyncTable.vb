Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class SyncTable
    Inherits MPBaseObject

    Private fSyncTableID As Integer
    ''' <summary>
    ''' Key(True) lets the ID be generated automatically, so a new row leaves SyncTableID unset.
    ''' </summary>
    <Key(True)>
    Public Property SyncTableID As Integer
        Get
            Return fSyncTableID
        End Get
        Set(value As Integer)
            SetPropertyValue("SyncTableID", fSyncTableID, value)
        End Set
    End Property

    Private fSyncGroupID As Integer
    ''' <summary>
    ''' Indexed adds a database index on this column. The value is a plain integer, and nothing in
    ''' this class checks it against an existing SyncGroup.
    ''' </summary>
    <Indexed>
    Public Property SyncGroupID As Integer
        Get
            Return fSyncGroupID
        End Get
        Set(value As Integer)
            SetPropertyValue("SyncGroupID", fSyncGroupID, value)
        End Set
    End Property

    Private fSyncTable_ As String
    ''' <summary>
    ''' The value is stored in the SyncTable column, but criteria must use SyncTable_, the property
    ''' name held in SyncTable_FieldName.
    ''' </summary>
    <Size(50)> <PersistentAttribute("SyncTable")>
    Public Property SyncTable_ As String
        Get
            Return fSyncTable_
        End Get
        Set(value As String)
            SetPropertyValue("SyncTable_", fSyncTable_, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    Private Shadows Shared _Fields As FieldsClass

    ''' <summary>
    ''' Creates one FieldsClass on first access and hands the same instance to every later caller.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If

            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Const SyncTableIDFieldName As String = "SyncTableID"
        Public Const SyncGroupIDFieldName As String = "SyncGroupID"
        Public Const SyncTable_FieldName As String = "SyncTable_"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property SyncTableID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SyncTableIDFieldName))
            End Get
        End Property

        Public ReadOnly Property SyncGroupID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SyncGroupIDFieldName))
            End Get
        End Property

        Public ReadOnly Property SyncTable_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SyncTable_FieldName))
            End Get
        End Property

    End Class


End Class
