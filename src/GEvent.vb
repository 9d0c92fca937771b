Imports MPLicense.Config
Imports DevExpress.Xpo
Imports System.ComponentModel
''' <summary>
''' Links one appointment, by its AppointmentGUID, to a GEventID string. The GUID is the key, so
''' each appointment can have only one row.
''' </summary>
Public Class GEvent

    Inherits MPBaseObject

    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property AppointmentGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentGUID"))
            End Get
        End Property
        Public ReadOnly Property GEventID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GEventID"))
            End Get
        End Property
    End Class

    Private _gEventID As String
    ''' <summary>
    ''' KeyAttribute(False) means the key is not generated and AfterConstruction leaves it
    ''' empty. Callers must set AppointmentGUID before saving, and a second row for the same
    ''' appointment collides on the key.
    ''' </summary>
    <KeyAttribute(False)> _
    Public Property AppointmentGUID() As Guid
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("AppointmentGUID", _appointmentGUID, value)
        End Set
    End Property
    Private _appointmentGUID As Guid

    ''' <summary>
    ''' Only 200 characters of the event ID fit the column.
    ''' </summary>
    <Size(200)> _
    Public Property GEventID() As String
        Get
            Return _gEventID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("GEventID", _gEventID, value)
        End Set
    End Property

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

#Region "base"

    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
    End Sub

    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:

    End Sub

#End Region

End Class
