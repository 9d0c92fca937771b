' Holds an online booking request: the appointment's Guid, start and end times, integer location,
' practitioner and status codes, a description and an integer hash. Its integer key is generated
' on save, and every setter uses SetPropertyValue so the session records changes. The only
' constructor takes a session, so every instance belongs to a session from creation, and
' AfterConstruction sets no defaults.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports Microsoft.VisualBasic

Public Class OnlineBooking
    Inherits MPBaseObject
    Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Private _onlineBookingID As Integer
    <Key(True)> Public Property OnlineBookingID As Integer
        Get
            Return _onlineBookingID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("OnlineBookingID", _onlineBookingID, value)
        End Set
    End Property
    Private _appointmentGUID As Guid
    Public Property AppointmentGUID As Guid
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("AppointmentGUID", _appointmentGUID, value)
        End Set
    End Property
    Private _appointmentTime As Date
    ''' <summary>
    ''' Start and end are stored independently; nothing here checks that AppointmentEndTime falls
    ''' after AppointmentTime.
    ''' </summary>
    Public Property AppointmentTime As Date
        Get
            Return _appointmentTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AppointmentTime", _appointmentTime, value)
        End Set
    End Property
    Private _appointmentEndTime As Date
    Public Property AppointmentEndTime As Date
        Get
            Return _appointmentEndTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AppointmentEndTime", _appointmentEndTime, value)
        End Set
    End Property
    Private _locationID As Integer
    ''' <summary>
    ''' LocationID and PractitionerID are plain integers, not object references, so XPO keeps no
    ''' association for them.
    ''' </summary>
    Public Property LocationID As Integer
        Get
            Return _locationID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("LocationID", _locationID, value)
        End Set
    End Property
    Private _practitionerID As Integer
    Public Property PractitionerID As Integer
        Get
            Return _practitionerID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("PractitionerID", _practitionerID, value)
        End Set
    End Property
    Private _description As String
    <Size(255)> Public Property Description As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    Private _onlineBookingStatusID As Integer
    Public Property OnlineBookingStatusID As Integer
        Get
            Return _onlineBookingStatusID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("OnlineBookingStatusID", _onlineBookingStatusID, value)
        End Set
    End Property
    Private _hash As Integer
    ''' <summary>
    ''' Stored as given; this class never computes it from the other fields.
    ''' </summary>
    Public Property Hash As Integer
        Get
            Return _hash
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("Hash", _hash, value)
        End Set
    End Property
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
End Class
