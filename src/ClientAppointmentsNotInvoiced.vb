Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

''' <summary>
''' One row per appointment for a client. XPO maps no table for this class, so its values are not
''' stored.
''' </summary>
<NonPersistent()> Public Class ClientAppointmentsNotInvoiced
    Inherits XPLiteObject

    Private _appointmentGUID As System.Guid
    Public Property AppointmentGUID() As System.Guid
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal value As System.Guid)
            ' SetPropertyValue writes the value into the backing field passed by reference and
            ' takes the property name as a string, so that string must stay equal to the property
            ' name if either is renamed.
            SetPropertyValue("AppointmentGUID", _appointmentGUID, value)
        End Set
    End Property

    Private _clientGUID As System.Guid
    Public Property ClientGUID() As System.Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As System.Guid)
            ' The same name rule holds for every setter in this class, and the matching constants
            ' in FieldsClass must be kept equal to these names as well.
            SetPropertyValue("ClientGUID", _clientGUID, value)
        End Set
    End Property
    Private _appointmentStartTime As Date
    Public Property AppointmentStartTime() As Date
        Get
            Return _appointmentStartTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AppointmentStartTime", _appointmentStartTime, value)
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

    Private _invoiceStatus As Integer
    Public Property InvoiceStatus() As Integer
        Get
            Return _invoiceStatus
        End Get
        Set(ByVal value As Integer)
            ' InvoiceStatus is a plain Integer, and nothing in this class limits its range or
            ' gives its values a meaning.
            SetPropertyValue("InvoiceStatus", _invoiceStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Built on first use and reused afterwards.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' The shared instance is made with the parameterless constructor, so its operands
            ' carry no path prefix and refer directly to this class's own properties.
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' All constructors are Protected, so outside code cannot create instances with New.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub
    Protected Sub New(ByVal Session As Session)
        MyBase.New(session)
    End Sub
    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' Supplies typed operands for building criteria on this class, so criteria rest on the
    ''' field-name constants below rather than on hand-typed property names.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        ''' <summary>
        ''' AppointmentCancelled has no constant or operand here; criteria on it need the literal
        ''' property name.
        ''' </summary>
        Public Const AppointmentGUIDFieldName As String = "AppointmentGUID"
        ''' <summary>
        ''' Being constants, these names can also be used where only a compile-time string fits,
        ''' such as attribute arguments or criteria written as text.
        ''' </summary>
        Public Const ClientGUIDFieldName As String = "ClientGUID"
        Public Const AppointmentStartTimeFieldName As String = "AppointmentStartTime"
        Public Const InvoiceStatusFieldName As String = "InvoiceStatus"

        Public Sub New()
        End Sub
        ''' <summary>
        ''' The name given here becomes a path prefix, so a FieldsClass built with "Client" gives an
        ''' operand named "Client.ClientGUID" from its ClientGUID property.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property AppointmentGUID() As OperandProperty
            Get
                ' A new operand is built on every read, because none of these getters keeps a
                ' cached one.
                Return New OperandProperty(MyBase.GetNestedName(AppointmentGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property ClientGUID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(ClientGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property AppointmentStartTime() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentStartTimeFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceStatus() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(InvoiceStatusFieldName))
            End Get
        End Property

    End Class
End Class
