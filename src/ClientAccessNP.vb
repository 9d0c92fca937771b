' Holds one user's access settings for one client: four Integer levels for documents,
' demographics, history and consultations, plus the PrimaryPractitioner and ManualUpdate flags.
' The class is NonPersistent, so XPO maps no table, and these objects exist only in memory. Every
' setter goes through SetPropertyValue for change notification.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

<NonPersistent()> Public Class ClientAccessNP
    Inherits MPBaseObject

    Private _documents As Integer
    Private _demographics As Integer
    Private _history As Integer
    Private _consultations As Integer
    Private _manualUpdate As Boolean
    Private _clientAccessGUID As Guid
    Private _clientGUID As Guid
    Private _userID As Integer
    Private _primaryPractitioner As Boolean

    ''' <summary>
    ''' Key(False) means XPO does not generate this key, and AfterConstruction does not set it
    ''' either, so a new object keeps the default Guid until a caller assigns one.
    ''' </summary>
    <Key(False)> Public Property ClientAccessGUID() As Guid
        Get
            Return _clientAccessGUID
        End Get
        Set(ByVal Value As Guid)
            SetPropertyValue("ClientAccessGUID", _clientAccessGUID, Value)
        End Set
    End Property

    Public Property ClientGUID() As Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal Value As Guid)
            SetPropertyValue("ClientGUID", _clientGUID, Value)
        End Set
    End Property

    Public Property UserID() As Integer
        Get
            Return _userID
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("UserID", _userID, Value)
        End Set
    End Property

    Public Property PrimaryPractitioner() As Boolean
        Get
            Return _primaryPractitioner
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("PrimaryPractitioner", _primaryPractitioner, Value)
        End Set
    End Property

    Public Property ManualUpdate() As Boolean
        Get
            Return _manualUpdate
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("ManualUpdate", _manualUpdate, Value)
        End Set
    End Property

    ''' <summary>
    ''' The four levels are Integers with no range check, so any value a caller sets is kept as it
    ''' is.
    ''' </summary>
    Public Property Consultations() As Integer
        Get
            Return _consultations
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("Consultations", _consultations, Value)
        End Set
    End Property

    Public Property History() As Integer
        Get
            Return _history
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("History", _history, Value)
        End Set
    End Property

    Public Property Demographics() As Integer
        Get
            Return _demographics
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("Demographics", _demographics, Value)
        End Set
    End Property

    Public Property Documents() As Integer
        Get
            Return _documents
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("Documents", _documents, Value)
        End Set
    End Property


    Protected Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Unlike the other two constructors, this one is Private, so subclasses cannot chain to it.
    ''' </summary>
    Private Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub


    ''' <summary>
    ''' Only runs the base initialisation, so every field starts at its type default: zero levels,
    ''' False flags and the default Guid.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Private Shared _Fields As MPBaseObject.FieldsClass
    ''' <summary>
    ''' Returns the base FieldsClass, so it offers only the base class's operands and none for this
    ''' class's own properties; criteria on those properties must name them as strings.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As MPBaseObject.FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New MPBaseObject.FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
End Class
