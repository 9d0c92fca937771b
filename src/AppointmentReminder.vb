' Stores, for one appointment, which reminder channels (phone, SMS, email) are wanted and whether
' each has been sent, as an XPO object keyed by the owning appointment. The Appointment reference
' is both the primary key and a unique index, so an appointment owns at most one reminder row,
' reached from Appointments through its aggregated AppointmentReminder collection. Every setter
' goes through SetPropertyValue so XPO tracks the change, and new objects start with all six flags
' False. The nested FieldsClass, shared through the lazily created Fields property, supplies
' criteria operands by property name.
Imports DevExpress.Xpo

Public Class AppointmentReminder
    Inherits MPBaseObject

    ''' <summary>
    ''' Binds the reminder to the XPO session through which it is loaded, tracked and saved.
    ''' </summary>
    Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' XPO calls this only for objects created in code, not for ones loaded from the database, so
    ''' these False defaults never overwrite stored flags; each assignment goes through
    ''' SetPropertyValue, so a new reminder starts with every channel neither requested nor sent.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.AppointmentEmailReminder = False
        Me.AppointmentEmailReminderSent = False
        Me.AppointmentPhoneReminder = False
        Me.AppointmentPhoneReminderSent = False
        Me.AppointmentSMSReminder = False
        Me.AppointmentSMSReminderSent = False
    End Sub

    Private _appointment As Appointments
    ''' <summary>
    ''' Stored in the AppointmentGUID column and used as the primary key with Key(False), so no
    ''' value is generated and the owning appointment must be assigned before saving; the unique
    ''' index together with the association limits each appointment to one reminder.
    ''' </summary>
    <Persistent("AppointmentGUID"), Association("Appointments-AppointmentReminder"), Indexed(Unique:=True), Key(False)>
    <ExplicitLoading>
    Public Property Appointment() As Appointments
        Get
            Return _appointment
        End Get
        Set(ByVal value As Appointments)
            SetPropertyValue("Appointment", _appointment, value)
        End Set
    End Property

    Private _appointmentPhoneReminder As Boolean
    ''' <summary>
    ''' Each channel has a pair of flags, one for whether the reminder is wanted and a Sent flag for
    ''' whether it has gone out; the pairs are set independently and nothing in this class ties a
    ''' Sent flag to its request flag.
    ''' </summary>
    Public Property AppointmentPhoneReminder() As Boolean
        Get
            Return _appointmentPhoneReminder
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentPhoneReminder", _appointmentPhoneReminder, value)
        End Set
    End Property

    Private _appointmentPhoneReminderSent As Boolean
    Public Property AppointmentPhoneReminderSent() As Boolean
        Get
            Return _appointmentPhoneReminderSent
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentPhoneReminderSent", _appointmentPhoneReminderSent, value)
        End Set
    End Property

    Private _appointmentSMSReminder As Boolean
    Public Property AppointmentSMSReminder() As Boolean
        Get
            Return _appointmentSMSReminder
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentSMSReminder", _appointmentSMSReminder, value)
        End Set
    End Property

    Private _appointmentSMSReminderSent As Boolean
    Public Property AppointmentSMSReminderSent() As Boolean
        Get
            Return _appointmentSMSReminderSent
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentSMSReminderSent", _appointmentSMSReminderSent, value)
        End Set
    End Property

    Private _appointmentEmailReminder As Boolean
    Public Property AppointmentEmailReminder() As Boolean
        Get
            Return _appointmentEmailReminder
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentEmailReminder", _appointmentEmailReminder, value)
        End Set
    End Property

    Private _appointmentEmailReminderSent As Boolean
    Public Property AppointmentEmailReminderSent() As Boolean
        Get
            Return _appointmentEmailReminderSent
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentEmailReminderSent", _appointmentEmailReminderSent, value)
        End Set
    End Property

#Region "Static Fields class for generation of field names to be used by XPO queries"
    ''' <summary>
    ''' Creates the shared FieldsClass on first read and returns that same instance afterwards.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' The parameterless form backs the shared Fields instance, the string form lets another
    ''' FieldsClass reach this one through a reference, and every operand name goes through the base
    ''' class's GetNestedName.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Sub New()
        End Sub

        Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Returns the appointment's own FieldsClass rather than a plain operand, so criteria can
        ''' continue into the owning appointment's members through this reference.
        ''' </summary>
        Public ReadOnly Property Appointment() As Appointments.FieldsClass
            Get
                Return New Appointments.FieldsClass(MyBase.GetNestedName(AppointmentFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentPhoneReminder() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName(AppointmentPhoneReminderFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentPhoneReminderSent() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName(AppointmentPhoneReminderSentFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentSMSReminder() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName(AppointmentSMSReminderFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentSMSReminderSent() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName(AppointmentSMSReminderSentFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentEmailReminder() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName(AppointmentEmailReminderFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentEmailReminderSent() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(MyBase.GetNestedName(AppointmentEmailReminderSentFieldName))
            End Get
        End Property


        ''' <summary>
        ''' These constants must stay equal to the property names and the names passed to
        ''' SetPropertyValue, because criteria built from them resolve members by that string.
        ''' </summary>
        Public Const AppointmentFieldName As String = "Appointment"
        Public Const AppointmentPhoneReminderFieldName As String = "AppointmentPhoneReminder"
        Public Const AppointmentPhoneReminderSentFieldName As String = "AppointmentPhoneReminderSent"
        Public Const AppointmentSMSReminderFieldName As String = "AppointmentSMSReminder"
        Public Const AppointmentSMSReminderSentFieldName As String = "AppointmentSMSReminderSent"
        Public Const AppointmentEmailReminderFieldName As String = "AppointmentEmailReminder"
        Public Const AppointmentEmailReminderSentFieldName As String = "AppointmentEmailReminderSent"
    End Class
    Private Shared _Fields As FieldsClass
#End Region

End Class
