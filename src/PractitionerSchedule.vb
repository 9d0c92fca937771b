' Maps one practitioner schedule entry to XPO. It holds a GUID key, an appointment type, start and
' end times, an all-day flag, subject, location, description, status, label, recurrence and
' reminder text, and a resource number. Every setter goes through SetPropertyValue so XPO records
' changes, and AfterConstruction adds nothing beyond the base call. The key is a private
' persistent field exposed only through the read-only ID alias.
Imports MPLicense
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Utils
Imports DevExpress.Xpo

Public Class PractitionerSchedule
    Inherits MPBaseObject

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' Key(True) leaves key generation to XPO; unlike Phone or Postcode, no GUID is assigned in
    ''' AfterConstruction.
    ''' </summary>
    <Key(True)>
    <Persistent>
    Private PractitionerScheduleGUID As Guid

    ''' <summary>
    ''' PersistentAlias lets criteria on ID resolve to the key field, and because ID has no setter
    ''' the key can't be changed from outside.
    ''' </summary>
    <PersistentAlias("PractitionerScheduleGUID")>
    Public ReadOnly Property ID() As Guid
        Get
            Return PractitionerScheduleGUID
        End Get
    End Property

    ''' <summary>
    ''' Each property is declared above its backing field. The order has no effect, since
    ''' SetPropertyValue receives the field by reference.
    ''' </summary>
    Public Property AppointmentType As Integer
        Get
            Return Me._appointmentType
        End Get
        Set(value As Integer)
            SetPropertyValue("AppointmentType", Me._appointmentType, value)
        End Set
    End Property

    Private _appointmentType As Integer
    Public Property StartDate() As DateTime
        Get
            Return Me._startDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("StartDate", Me._startDate, value)
        End Set
    End Property

    Private _startDate As DateTime
    Public Property EndDate() As DateTime
        Get
            Return Me._endDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("EndDate", Me._endDate, value)
        End Set
    End Property

    Private _endDate As DateTime
    Public Property AllDay() As Boolean
        Get
            Return Me._allDay
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("AllDay", Me._allDay, value)
        End Set
    End Property

    Private _allDay As Boolean
    ''' <summary>
    ''' Size(65) caps the subject column at 65 characters, while Location has no Size attribute and
    ''' gets XPO's default length.
    ''' </summary>
    <Size(65)>
    Public Property Subject() As String
        Get
            Return Me._subject
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Subject", Me._subject, value)
        End Set
    End Property

    Private _subject As String
    Public Property Location() As String
        Get
            Return Me._location
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Location", Me._location, value)
        End Set
    End Property

    Private _location As String
    ''' <summary>
    ''' Size(-1) marks an unlimited-length column, and RecurrenceInfo and ReminderInfo use it too.
    ''' </summary>
    <Size(-1)>
    Public Property Description() As String
        Get
            Return Me._description
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Description", Me._description, value)
        End Set
    End Property

    Private _description As String
    Public Property Status() As Integer
        Get
            Return Me._status
        End Get
        Set(value As Integer)
            SetPropertyValue("Status", Me._status, value)
        End Set
    End Property

    Private _status As Integer
    ''' <summary>
    ''' Label is a Long, while Status and ResourceID are Integers, so their columns differ in width.
    ''' </summary>
    Public Property Label() As Long
        Get
            Return Me._label
        End Get
        Set(value As Long)
            SetPropertyValue(Of Long)("Label", Me._label, value)
        End Set
    End Property

    Private _label As Long
    <Size(-1)>
    Public Property RecurrenceInfo() As String
        Get
            Return Me._recurrenceInfo
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("RecurrenceInfo", Me._recurrenceInfo, value)
        End Set
    End Property

    Private _recurrenceInfo As String
    <Size(-1)>
    Public Property ReminderInfo() As String
        Get
            Return Me._reminderInfo
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ReminderInfo", Me._reminderInfo, value)
        End Set
    End Property

    Private _reminderInfo As String
    Public Property ResourceID() As Integer
        Get
            Return Me._resourceID
        End Get
        Set(value As Integer)
            SetPropertyValue("ResourceID", Me._resourceID, value)
        End Set
    End Property

    Private _resourceID As Integer

End Class
