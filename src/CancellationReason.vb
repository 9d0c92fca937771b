' Defines a persistent lookup record for cancellation reasons: a Guid key, a reason text of up to
' 50 characters and an inactive flag, each written through SetPropertyValue so the base object
' tracks changes. The shared Fields property returns one FieldsClass, built on first use, whose
' members turn property names into OperandProperty values for building filter criteria. Its name
' constants let callers use the same strings without a FieldsClass instance.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


Public Class CancellationReason
    Inherits MPBaseObject
    Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Binds the object to the default session, so objects made this way are saved wherever that
    ''' shared session points, not through a session the caller chooses.
    ''' </summary>
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    Protected Sub New(session As Session, classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' Key(True) asks XPO to generate the Guid itself when a new record is saved, which is why
    ''' AfterConstruction sets no key.
    ''' </summary>
    <Key(True)> _
    Public Property CancellationReasonGUID() As Guid
    Get
        Return fCancellationReasonGUID
    End Get
    Set(value As Guid)
            SetPropertyValue(Of Guid)("CancellationReasonGUID", fCancellationReasonGUID, value)
    End Set
    End Property


    Private fCancellationReasonGUID As Guid

    ''' <summary>
    ''' The property name carries a trailing underscore, while Persistent maps it to a column named
    ''' CancellationReason; Size limits that column to 50 characters.
    ''' </summary>
    <Size(50), PersistentAttribute("CancellationReason")> _
     Public Property CancellationReason_() As String
    Get
        Return fCancellationReason_
    End Get
    Set(value As String)
        SetPropertyValue("CancellationReason_", fCancellationReason_, value)
    End Set
    End Property
    Private fCancellationReason_ As String
    
    Private _cancellationReasonInactive As Boolean
    Public Property CancellationReasonInactive() As Boolean
        Get
            Return _cancellationReasonInactive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CancellationReasonInactive", Me._cancellationReasonInactive, value)
        End Set
    End Property


    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Built on first use and kept in the shared field, so later calls reuse the same
            ' instance.
            If ReferenceEquals(_Fields,Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
    
        Public Sub New()
        End Sub
        
        Public Sub New( propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property CancellationReasonGUID As OperandProperty
            Get
                ' GetNestedName returns the bare name for the shared instance, but a FieldsClass
                ' made with a path such as "Reason" yields "Reason.CancellationReasonGUID" for
                ' filters that go through a reference.
                Return New OperandProperty(GetNestedName(CancellationReasonGUIDFieldName))
            End Get
        End Property

        Public Const CancellationReasonGUIDFieldName As String = "CancellationReasonGUID"

        Public ReadOnly Property CancellationReason_ As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CancellationReason_FieldName))
            End Get
        End Property

        Public Const CancellationReason_FieldName As String = "CancellationReason_"

        Public ReadOnly Property CancellationReasonInactive As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CancellationReasonInactiveFieldName))
            End Get
        End Property

        Public Const CancellationReasonInactiveFieldName As String = "CancellationReasonInactive"
        
    End Class
    
    Private Shared _Fields As FieldsClass
    
End Class
