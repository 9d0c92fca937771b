' Holds a notification history row keyed by an Integer ARNHID: a send time, a one-character type,
' a recipient, unbounded detail text and an internal session Guid. Keys are numbered in
' AfterConstruction the same way as in AutoReminderHistory. A throwaway session reads the top
' stored key, one is added, and AbovePendingKeys adjusts the result. The shared Fields object
' gives criteria operands for each property.
Imports DevExpress.Xpo

Public Class AutoReminderNotificationHistory
    Inherits MPBaseObject

    ''' <summary>
    ''' Dim at class level makes these fields Private. They are written through the setters, except
    ''' fARNHID, which AfterConstruction sets directly.
    ''' </summary>
    Dim fARNHID As Integer
    Dim fSendDateTime As Date
    Dim fNotificationType As String
    Dim fSentTo As String
    Dim fNotificationDetail As String
    Dim fInternalSessionID As Guid

    <DevExpress.Xpo.Key()>
    Public Property ARNHID As Integer
        Get
            Return fARNHID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ARNHID", fARNHID, value)
        End Set
    End Property

    Public Property SendDateTime As Date
        Get
            Return fSendDateTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("SendDateTime", fSendDateTime, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property NotificationType As String
        Get
            Return fNotificationType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NotificationType", fNotificationType, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(50)>
    Public Property SentTo As String
        Get
            Return fSentTo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SentTo", fSentTo, value)
        End Set
    End Property

    ''' <summary>
    ''' Unlimited length, so detail text of any size is kept whole.
    ''' </summary>
    <DevExpress.Xpo.Size(DevExpress.Xpo.SizeAttribute.Unlimited)>
    Public Property NotificationDetail As String
        Get
            Return fNotificationDetail
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NotificationDetail", fNotificationDetail, value)
        End Set
    End Property

    Public Property InternalSessionID As Guid
        Get
            Return fInternalSessionID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("InternalSessionID", fInternalSessionID, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        Me.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' The next ARNHID is the stored maximum plus one. For example, a maximum of 7 gives 8, and an
    ''' empty table gives 1. Records not yet saved in the same session are counted too.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' This session never creates or saves objects. It serves only the key lookup and is
        ' disposed at the end.
        Dim uow As New DevExpress.Xpo.Session(XpoDefault.DataLayer)
        Dim sorting As New SortProperty("ARNHID", DevExpress.Xpo.DB.SortingDirection.Descending)
        ' No criteria, sorted descending by ARNHID and capped at one row, so the result is either
        ' the largest stored key or nothing.
        Dim xpc As New XPCollection(Of AutoReminderNotificationHistory)(uow, Nothing, sorting)
        xpc.TopReturnedObjects = 1

        If xpc.Count > 0 Then
            fARNHID = xpc(0).ARNHID + 1
        Else
            fARNHID = 1
        End If
        ' For example, a stored maximum of 20 gives 21 as the candidate, which is passed in with
        ' the ARNHID selector. Whatever AbovePendingKeys returns is stored as the key.
        fARNHID = AbovePendingKeys(Of AutoReminderNotificationHistory)(fARNHID, Function(o) o.ARNHID)
        uow.Dispose()
    End Sub

    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If fields_ Is Nothing Then
                fields_ = New FieldsClass()
            End If
            Return fields_
        End Get
    End Property
    Private Shared fields_ As FieldsClass

    ''' <summary>
    ''' Operands here are built from literal names rather than constants. A renamed property
    ''' therefore needs its string changed in both its setter and its getter.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property ARNHID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("ARNHID"))
            End Get
        End Property

        Public ReadOnly Property SendDateTime As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("SendDateTime"))
            End Get
        End Property

        Public ReadOnly Property NotificationType As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("NotificationType"))
            End Get
        End Property

        Public ReadOnly Property SentTo As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("SentTo"))
            End Get
        End Property

        Public ReadOnly Property NotificationDetail As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("NotificationDetail"))
            End Get
        End Property

        Public ReadOnly Property InternalSessionID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("InternalSessionID"))
            End Get
        End Property
    End Class
End Class
