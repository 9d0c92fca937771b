' Stores one health identifier issued to a client, with the date it was assigned, integer number
' and record status codes, and a flag for the current one. The Client property is one end of a
' named association, through which XPO links each row to a Client record. The key is a plain Guid
' that the class fills in itself when a new object is constructed.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


Public Class ClientHealthIdentifier
    Inherits MPBaseObject

    Private _healthIdentifierGUID As Guid
    ''' <summary>
    ''' Key() without auto-generation means XPO will not create this value; AfterConstruction must
    ''' assign it before the object is saved.
    ''' </summary>
    <Key()> Public Property HealthIdentifierGUID As Guid
        Get
            Return _healthIdentifierGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("HealthIdentifierGUID", _healthIdentifierGUID, value)
        End Set
    End Property

    Private _client As Client
    ''' <summary>
    ''' The association name must match the name used on the Client side for XPO to pair the two
    ''' ends.
    ''' </summary>
    <Association("Client-ClientHealthIdentifier")> Public Property Client As Client
        Get
            Return _client
        End Get
        Set(ByVal value As Client)
            SetPropertyValue("Client", _client, value)
        End Set
    End Property

    Private _healthIdentifier As String
    Public Property HealthIdentifier As String
        Get
            Return _healthIdentifier
        End Get
        Set(ByVal value As String)
            SetPropertyValue("HealthIdentifier", _healthIdentifier, value)
        End Set
    End Property
    Private _assignmentDate As Date

    Public Property AssignmentDate As Date
        Get
            Return _assignmentDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AssignmentDate", _assignmentDate, value)
        End Set
    End Property
    Private _numberStatus As Integer
    Public Property NumberStatus As Integer
        Get
            Return _numberStatus
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("NumberStatus", _numberStatus, value)
        End Set
    End Property
    Private _recordStatus As Integer
    Public Property RecordStatus As Integer
        Get
            Return _recordStatus
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("RecordStatus", _recordStatus, value)
        End Set
    End Property
    Private _isCurrent As Boolean
    Public Property IsCurrent As Boolean
        Get
            Return _isCurrent
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsCurrent", _isCurrent, value)
        End Set
    End Property

    Public Overrides Sub AfterConstruction()

        MyBase.AfterConstruction()
        ' Sets the key through the property, so the change goes through SetPropertyValue; loaded
        ' objects skip this step and keep their stored key.
        Me.HealthIdentifierGUID = Guid.NewGuid()

    End Sub

    ''' <summary>
    ''' Private constructors leave the session overload as the only way for other code to create an
    ''' instance.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Private Sub New(session As Session, classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub
End Class
