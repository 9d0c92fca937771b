' Records one audit entry for an online booking: when it happened, the caller's Guid, a
' one-character action code, notes and the booking's integer ID. The time is stamped automatically
' when a new entry is constructed, and the integer key is generated on save. Only code in the same
' assembly can create entries, through the Friend session constructor.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports Microsoft.VisualBasic

Public Class OnlineBookingAuditLog
    Inherits MPBaseObject

    Private Sub New()
    End Sub
    Friend Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Private Sub New(session As Session, classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub


    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Now is local time, so entries carry the clock of the machine that created them; loaded
        ' entries keep their stored time because this runs only for new objects.
        Me.ActionDateTime = Now
    End Sub

    Private _onlineBookingAuditLogID As Integer
    <Key(True)> Public Property OnlineBookingAuditLogID As Integer
        Get
            Return _onlineBookingAuditLogID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("OnlineBookingAuditLogID", _onlineBookingAuditLogID, value)
        End Set
    End Property
    Private _actionDateTime As Date
    Public Property ActionDateTime As Date
        Get
            Return _actionDateTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ActionDateTime", _actionDateTime, value)
        End Set
    End Property
    Private _callerGUID As Guid
    Public Property CallerGUID As Guid
        Get
            Return _callerGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("CallerGUID", _callerGUID, value)
        End Set
    End Property

    Private _action As String
    ''' <summary>
    ''' Size(1) limits the column to a single character, so action values must be one-character
    ''' codes.
    ''' </summary>
    <Size(1)> Public Property Action As String
        Get
            Return _action
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Action", _action, value)
        End Set
    End Property

    Private _notes As String
    <Size(255)> Public Property Notes As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property


    Private _onlineBookingID As Integer
    ''' <summary>
    ''' Holds the booking's ID as a plain integer rather than an association, so XPO keeps no link
    ''' to OnlineBooking through it.
    ''' </summary>
    Public Property OnlineBookingID As Integer
        Get
            Return _onlineBookingID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("OnlineBookingID", _onlineBookingID, value)
        End Set
    End Property


End Class
