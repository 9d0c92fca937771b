' Describes one result row that combines an appointment, its client, an item and the practitioner.
' The class is marked NonPersistent, so XPO maps no table for it, and XPLiteObject adds no
' deferred-deletion or optimistic-locking fields. Each row is keyed by AppointmentGUID and filled
' through setters that all go through SetPropertyValue, so bound views get change notifications.
Imports DevExpress.Xpo

<NonPersistent()> Public Class AppointmentsNotInvoiced
    Inherits XPLiteObject

    Private _appointmentGUID As System.Guid
    <Key()> Public Property AppointmentGUID() As System.Guid
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("AppointmentGUID", _appointmentGUID, value)
        End Set
    End Property

    Private _clientGUID As System.Guid
    ''' <summary>
    ''' ClientGUID and ItemGUID are plain Guid values rather than object references, so no related
    ''' object is loaded through them.
    ''' </summary>
    Public Property ClientGUID() As System.Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("ClientGUID", _clientGUID, value)
        End Set
    End Property

    Private _lastName As String
    <Size(50)> Public Property LastName() As String
        Get
            Return _lastName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LastName", _lastName, value)
        End Set
    End Property

    Private _firstName As String
    <Size(50)> Public Property FirstName() As String
        Get
            Return _firstName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FirstName", _firstName, value)
        End Set
    End Property

    Private _appointmentDate As Date
    ''' <summary>
    ''' A Date value holds the time of day as well, and nothing here truncates it.
    ''' </summary>
    Public Property AppointmentDate() As Date
        Get
            Return _appointmentDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AppointmentDate", _appointmentDate, value)
        End Set
    End Property

    Private _clientHasArrived As Boolean
    ''' <summary>
    ''' ClientHasArrived and AppointmentCancelled are independent flags, and nothing in this class
    ''' stops both being True at once.
    ''' </summary>
    Public Property ClientHasArrived() As Boolean
        Get
            Return _clientHasArrived
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ClientHasArrived", _clientHasArrived, value)
        End Set
    End Property

    Private _appointmentCancelled As Boolean
    Public Property AppointmentCancelled() As Boolean
        Get
            Return _appointmentCancelled
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentCancelled", _appointmentCancelled, value)
        End Set
    End Property

    Private _itemGUID As System.Guid
    Public Property ItemGUID() As System.Guid
        Get
            Return _itemGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("ItemGUID", _itemGUID, value)
        End Set
    End Property

    Private _itemCode As String
    <Size(50)> Public Property ItemCode() As String
        Get
            Return _itemCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ItemCode", _itemCode, value)
        End Set
    End Property

    Private _itemDescription As String
    <Size(200)> Public Property ItemDescription() As String
        Get
            Return _itemDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ItemDescription", _itemDescription, value)
        End Set
    End Property

    Private _clientFirstLastName As String
    ''' <summary>
    ''' The two combined name strings sit alongside LastName and FirstName and are not computed from
    ''' them here, so setting one name field leaves the others unchanged.
    ''' </summary>
    <Size(120)> Public Property ClientFirstLastName() As String
        Get
            Return _clientFirstLastName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ClientFirstLastName", _clientFirstLastName, value)
        End Set
    End Property

    Private _clientLastFirstName As String
    <Size(120)> Public Property ClientLastFirstName() As String
        Get
            Return _clientLastFirstName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ClientLastFirstName", _clientLastFirstName, value)
        End Set
    End Property

    Private _practitionerFullName As String
    <Size(120)> Public Property PractitionerFullName() As String
        Get
            Return _practitionerFullName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PractitionerFullName", _practitionerFullName, value)
        End Set
    End Property

    Private _cancellationReason As String
    <Size(150)> Public Property CancellationReason() As String
        Get
            Return _cancellationReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CancellationReason", _cancellationReason, value)
        End Set
    End Property

    Private _selected As Boolean
    ''' <summary>
    ''' Selected is a settable flag with change notification like the data fields; because the class
    ''' is not persisted, its value lives only on the in-memory row.
    ''' </summary>
    Public Property Selected() As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Selected", _selected, value)
        End Set
    End Property

    ''' <summary>
    ''' The constructors are Protected, so code outside this class and its subclasses cannot call
    ''' New directly.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub
    Protected Sub New(ByVal Session As Session)
        MyBase.New(Session)
    End Sub
    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub
End Class
