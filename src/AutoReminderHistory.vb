' Holds a history record tied to a client and an appointment: the appointment start time, a
' recipient, a one-character notification type, a send time, an integer result code and two
' session identifiers. Unlike the Guid-keyed classes, its key ARHID is an Integer that XPO does
' not generate. AfterConstruction reads the highest stored ARHID through a separate session, adds
' one, and passes that candidate to AbovePendingKeys. The returned value becomes the new object's
' key. Records loaded from the database skip this step and keep their stored key.
Imports DevExpress.Xpo

Public Class AutoReminderHistory
    Inherits MPBaseObject

    ''' <summary>
    ''' Written directly in AfterConstruction, bypassing the ARHID setter, and through the setter
    ''' everywhere else.
    ''' </summary>
    Private fARHID As Integer
    Private fClientGUID As Guid
    Private fAppointmentGUID As Guid
    ''' <summary>
    ''' A Date copied onto this row rather than a link to the appointment, so it does not follow
    ''' later changes to that appointment.
    ''' </summary>
    Private fAppointmentStartTime As Date
    Private fSMSSessionID As String
    Private fSentTo As String
    Private fNotificationType As String
    Private fSendDateTime As Date
    Private fSMSResultCode As Integer
    Private fInternalSessionID As Guid

    ''' <summary>
    ''' Key() with no argument leaves key generation off. The value comes from AfterConstruction or
    ''' from code that sets ARHID.
    ''' </summary>
    <DevExpress.Xpo.Key()>
    Public Property ARHID As Integer
        Get
            Return fARHID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ARHID", fARHID, value)
        End Set
    End Property

    Public Property ClientGUID As Guid
        Get
            Return fClientGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ClientGUID", fClientGUID, value)
        End Set
    End Property

    Public Property AppointmentGUID As Guid
        Get
            Return fAppointmentGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("AppointmentGUID", fAppointmentGUID, value)
        End Set
    End Property

    Public Property AppointmentStartTime As Date
        Get
            Return fAppointmentStartTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("AppointmentStartTime", fAppointmentStartTime, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(50)>
    Public Property SMSSessionID() As String
        Get
            Return fSMSSessionID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SMSSessionID", fSMSSessionID, value)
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
    ''' Size(1) makes a one-character column, so NotificationType holds a single code and longer
    ''' strings do not fit.
    ''' </summary>
    <DevExpress.Xpo.Size(1)>
    Public Property NotificationType As String
        Get
            Return fNotificationType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NotificationType", fNotificationType, value)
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

    Public Property SMSResultCode As Integer
        Get
            Return fSMSResultCode
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("SMSResultCode", fSMSResultCode, value)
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

    ''' <summary>
    ''' An object built on the caller's session gets its ARHID when it is created, not when it is
    ''' saved.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Uses Session.DefaultSession, so the new row belongs to that shared session.
    ''' </summary>
    Public Sub New()
        Me.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' Example: stored ARHIDs 3, 9 and 12 give a candidate of 13. Two objects created before either
    ''' is saved would both read 12 as the maximum and both start at 13, so the stored maximum alone
    ''' cannot keep them apart.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' The lookup uses its own session on XpoDefault.DataLayer, so it reads only what the
        ' database already holds. Objects the caller's session has not yet saved are added below.
        Dim uow As New DevExpress.Xpo.Session(XpoDefault.DataLayer)
        ' A descending sort with TopReturnedObjects = 1 asks the database for just the row with
        ' the largest ARHID instead of loading the table.
        Dim sorting As New SortProperty("ARHID", DevExpress.Xpo.DB.SortingDirection.Descending)
        Dim xpc As New XPCollection(Of AutoReminderHistory)(uow, Nothing, sorting)
        xpc.TopReturnedObjects = 1

        ' Reading Count loads the collection. A count of zero means no stored rows, so numbering
        ' starts at 1.
        If xpc.Count > 0 Then
            fARHID = xpc(0).ARHID + 1
        Else
            fARHID = 1
        End If
        ' The lambda lets AbovePendingKeys read ARHID from each object it checks. Its return
        ' value, not the raw candidate, becomes the key.
        fARHID = AbovePendingKeys(Of AutoReminderHistory)(fARHID, Function(o) o.ARHID)
        ' The lookup session is disposed here. The row it loaded belonged to it, not to the
        ' session that owns the new record.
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
    ''' The operands here name top-level properties. GetNestedName adds a prefix only when
    ''' FieldsClass is built with a property path.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property ARHID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("ARHID"))
            End Get
        End Property

        Public ReadOnly Property ClientGUID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("ClientGUID"))
            End Get
        End Property

        Public ReadOnly Property AppointmentGUID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentGUID"))
            End Get
        End Property

        Public ReadOnly Property AppointmentStartTime As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentStartTime"))
            End Get
        End Property

        Public ReadOnly Property SMSSessionID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("SMSSessionID"))
            End Get
        End Property

        Public ReadOnly Property SentTo As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("SentTo"))
            End Get
        End Property

        Public ReadOnly Property NotificationType As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("NotificationType"))
            End Get
        End Property

        Public ReadOnly Property SendDateTime As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("SendDateTime"))
            End Get
        End Property

        Public ReadOnly Property SMSResultCode As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("SMSResultCode"))
            End Get
        End Property

        Public ReadOnly Property InternalSessionID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("InternalSessionID"))
            End Get
        End Property
    End Class
End Class
