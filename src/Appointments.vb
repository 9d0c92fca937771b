' Maps one stored appointment: its key, times, practitioner, status, label and type numbers,
' cancellation data, notes, recurrence and reminder text, and links to a client, a referral, an
' item and its reminder records. Setters go through XPO's SetPropertyValue, which raises the
' object's Changed event, and the handler for that event recomputes AppointmentDate from the start
' time's short date, so the date column follows the start time after any change. Several read-only
' members are worked out in memory and cached per object: edit permission from the client's GUID,
' a subject from the client's preferred name, and display strings from the start time. The nested
' FieldsClass turns property names into criteria operands and chains into the FieldsClass of
' Items, Client and Referral for reference properties.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering

''' <summary>
''' XPO creates a separate non-unique index for each listed member plus one composite index over
''' AppointmentDate then TypeID, which serves queries filtering on a date together with a type.
''' </summary>
<Indices("AppointmentDate", "AppointmentStartTime", "Client", "PractitionerID", "AppointmentItemGUID", "AppointmentDate;TypeID", "LabelID", "AppointmentLastUpdated")>
Public Class Appointments
    Inherits MPBaseObject

    Private fAppointmentGUID As System.Guid
    ''' <summary>
    ''' Key(True) has XPO generate the GUID when a new appointment is saved; AppointmentReminder
    ''' stores this value as both its own key and its link back.
    ''' </summary>
    <Key(True)>
    Public Property AppointmentGUID() As System.Guid
        Get
            Return fAppointmentGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("AppointmentGUID", fAppointmentGUID, value)
        End Set
    End Property

    Private _isSelected As Boolean
    ''' <summary>
    ''' Held only in memory: NonPersistent keeps it out of the table, so it starts False on every
    ''' load and is lost when the object is reloaded.
    ''' </summary>
    <NonPersistent>
    Public Property IsSelected() As Boolean
        Get
            Return _isSelected
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsSelected", _isSelected, value)
        End Set
    End Property

    ''' <summary>
    ''' -1 means the permission has not been looked up yet; after the first read it holds the lookup
    ''' result, and only the value 1 counts as editable.
    ''' </summary>
    Private _canEditAppt As Integer = -1
    <NonPersistent>
    Public ReadOnly Property CanEditAppt() As Boolean
        Get
            ' The lookup runs once per object and is cached, so a permission change or a Client
            ' assigned later is not seen until the object is loaded again; Client must be set
            ' before the first read because its ClientGUID is read directly. Example: a lookup
            ' result of 0 is stored, and every later read returns False without asking again.
            If (_canEditAppt = -1) Then
                _canEditAppt = PermissionsManager.CanEditAppointmentForClient(Me.Client.ClientGUID)
            End If
            Return (_canEditAppt = 1)
        End Get
    End Property

    Private _appointmentLastUpdated As DateTime
    ''' <summary>
    ''' An ordinary settable value; nothing in this class stamps it when the object changes, though
    ''' the class-level Indices index it for queries.
    ''' </summary>
    Public Property AppointmentLastUpdated() As DateTime
        Get
            Return _appointmentLastUpdated
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("AppointmentLastUpdated", _appointmentLastUpdated, value)
        End Set
    End Property

    Private fAppointmentCreated As System.DateTime
    Public Property AppointmentCreated() As System.DateTime
        Get
            Return fAppointmentCreated
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue("AppointmentCreated", fAppointmentCreated, value)
        End Set
    End Property

    Private fAppointmentCreatedBy As Integer
    Public Property AppointmentCreatedBy() As Integer
        Get
            Return fAppointmentCreatedBy
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("AppointmentCreatedBy", fAppointmentCreatedBy, value)
        End Set
    End Property

    Private fReminderSent As Boolean
    ''' <summary>
    ''' A single appointment-level flag, kept apart from the per-channel Sent flags on
    ''' AppointmentReminder; nothing in this class keeps the two in step.
    ''' </summary>
    Public Property ReminderSent() As Boolean
        Get
            Return fReminderSent
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ReminderSent", fReminderSent, value)
        End Set
    End Property

    Private fClientHasArrived As Boolean
    Public Property ClientHasArrived() As Boolean
        Get
            Return fClientHasArrived
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ClientHasArrived", fClientHasArrived, value)
        End Set
    End Property

    Private fAppointmentNotes As String
    ''' <summary>
    ''' Size(-1) asks XPO for an unlimited-length text column instead of the default string length.
    ''' </summary>
    <Size(-1)>
    Public Property AppointmentNotes() As String
        Get
            Return fAppointmentNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AppointmentNotes", fAppointmentNotes, value)
        End Set
    End Property

    Private fAppointmentConfirmationLetter As Boolean
    Public Property AppointmentConfirmationLetter() As Boolean
        Get
            Return fAppointmentConfirmationLetter
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentConfirmationLetter", fAppointmentConfirmationLetter, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting this also moves AppointmentDate, because the Changed handler overwrites
    ''' AppointmentDate with this value's date part after any property change.
    ''' </summary>
    Private fAppointmentStartTime As System.DateTime
    Public Property AppointmentStartTime() As System.DateTime
        Get
            Return fAppointmentStartTime
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue("AppointmentStartTime", fAppointmentStartTime, value)
        End Set
    End Property

    ''' <summary>
    ''' Any value assigned here is replaced by the start time's date on the next Changed event,
    ''' including the one raised by this assignment itself.
    ''' </summary>
    Private fAppointmentDate As System.DateTime
    Public Property AppointmentDate() As System.DateTime
        Get
            Return fAppointmentDate
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue("AppointmentDate", fAppointmentDate, value)
        End Set
    End Property

    Private fAppointmentEndTime As System.DateTime
    Public Property AppointmentEndTime() As System.DateTime
        Get
            Return fAppointmentEndTime
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue("AppointmentEndTime", fAppointmentEndTime, value)
        End Set
    End Property

    ''' <summary>
    ''' A plain integer rather than an XPO reference, so no related object is linked or loaded
    ''' through it; it is indexed through the class-level Indices.
    ''' </summary>
    Private fPractitionerID As Integer
    Public Property PractitionerID() As Integer
        Get
            Return fPractitionerID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("PractitionerID", fPractitionerID, value)
        End Set
    End Property

    Private fRecurrenceInfo As String
    ''' <summary>
    ''' Also unlimited length; the text is stored and returned unchanged, with no parsing in this
    ''' class.
    ''' </summary>
    <Size(-1)>
    Public Property RecurrenceInfo() As String
        Get
            Return fRecurrenceInfo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("RecurrenceInfo", fRecurrenceInfo, value)
        End Set
    End Property

    Private fReminderInfo As String
    <Size(-1)>
    Public Property ReminderInfo() As String
        Get
            Return fReminderInfo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReminderInfo", fReminderInfo, value)
        End Set
    End Property

    Private fAppointmentConfirmationLetterDate As System.DateTime
    ''' <summary>
    ''' The confirmation letter is described by three members, a requested flag, this date and a
    ''' Sent flag, and each is set independently.
    ''' </summary>
    Public Property AppointmentConfirmationLetterDate() As System.DateTime
        Get
            Return fAppointmentConfirmationLetterDate
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue("AppointmentConfirmationLetterDate", fAppointmentConfirmationLetterDate, value)
        End Set
    End Property

    Private fAppointmentConfirmationLetterSent As Boolean
    Public Property AppointmentConfirmationLetterSent() As Boolean
        Get
            Return fAppointmentConfirmationLetterSent
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentConfirmationLetterSent", fAppointmentConfirmationLetterSent, value)
        End Set
    End Property

    Private fAllDay As Boolean
    Public Property AllDay() As Boolean
        Get
            Return fAllDay
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AllDay", fAllDay, value)
        End Set
    End Property

    ''' <summary>
    ''' StatusID, LabelID and TypeID are plain integers, and nothing in this class checks them
    ''' against any stored row.
    ''' </summary>
    Private fStatusID As Integer
    Public Property StatusID() As Integer
        Get
            Return fStatusID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("StatusID", fStatusID, value)
        End Set
    End Property

    Private fLabelID As Integer
    Public Property LabelID() As Integer
        Get
            Return fLabelID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("LabelID", fLabelID, value)
        End Set
    End Property

    Private fTypeID As Integer
    Public Property TypeID() As Integer
        Get
            Return fTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("TypeID", fTypeID, value)
        End Set
    End Property

    Private fAppointmentCancelled As Boolean
    ''' <summary>
    ''' Cancellation is a flag rather than a deletion: the row stays, and CancellationReasonGUID is
    ''' held separately.
    ''' </summary>
    Public Property AppointmentCancelled() As Boolean
        Get
            Return fAppointmentCancelled
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentCancelled", fAppointmentCancelled, value)
        End Set
    End Property

    Private fAppointmentTypeID As Integer
    Public Property AppointmentTypeID() As Integer
        Get
            Return fAppointmentTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("AppointmentTypeID", fAppointmentTypeID, value)
        End Set
    End Property

    ''' <summary>
    ''' A plain Guid, not an XPO reference, so no related object is loaded with it.
    ''' </summary>
    Private fCancellationReasonGUID As System.Guid
    Public Property CancellationReasonGUID() As System.Guid
        Get
            Return fCancellationReasonGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("CancellationReasonGUID", fCancellationReasonGUID, value)
        End Set
    End Property

    Private fAppointmentItemGUID As Items
    ''' <summary>
    ''' Pairs with the Items side of the Appointments-Items association; ExplicitLoading asks XPO to
    ''' fetch the item together with the appointment.
    ''' </summary>
    <Association("Appointments-Items"), ExplicitLoadingAttribute>
    Public Property AppointmentItemGUID() As Items
        Get
            Return fAppointmentItemGUID
        End Get
        Set(ByVal value As Items)
            SetPropertyValue("AppointmentItemGUID", fAppointmentItemGUID, value)
        End Set
    End Property

    <NonPersistent()>
    Public ReadOnly Property ConsultationType() As String
        Get
            ' Tests the backing field for Nothing; with no item linked it returns an empty string
            ' instead of failing.
            If IsNothing(fAppointmentItemGUID) Then
                Return ""
            Else
                Return AppointmentItemGUID.ItemDescription
            End If
        End Get
    End Property

    Public ReadOnly Property DateFormat As String
        Get
            ' Formats with the current culture's short date pattern, so the text differs between
            ' cultures; the Changed handler parses this same text back.
            Return fAppointmentStartTime.ToString("d")
        End Get
    End Property

    Public ReadOnly Property TimeFormat As String
        Get
            ' Uses the current culture's short time pattern for the start time.
            Return fAppointmentStartTime.ToString("t")
        End Get
    End Property

    Private _client As Client
    ''' <summary>
    ''' Stored in the ClientGUID column and paired with the client's appointments through the
    ''' association; CanEditAppt and Subject both read from it.
    ''' </summary>
    <Association("Client-Appointments"), Persistent("ClientGUID"), ExplicitLoadingAttribute>
    Public Property Client() As Client
        Get
            Return _client
        End Get
        Set(ByVal value As Client)
            SetPropertyValue(Of Client)("Client", _client, value)
        End Set
    End Property

    Private fAppointmentReferralGUID As Referral
    <Association("Referral-Appointments"), ExplicitLoadingAttribute>
    Public Property AppointmentReferralGUID() As Referral
        Get
            Return fAppointmentReferralGUID
        End Get
        Set(ByVal value As Referral)
            SetPropertyValue("AppointmentReferralGUID", fAppointmentReferralGUID, value)
        End Set
    End Property

    Private fOutlookEntryID As String

    <Size(255)>
    Public Property OutlookEntryID() As String
        Get
            Return fOutlookEntryID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("OutlookEntryID", fOutlookEntryID, value)
        End Set
    End Property

    ''' <summary>
    ''' Ties the appointment to the given session, through which it is tracked and saved.
    ''' </summary>
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Private, so only code inside this class can use it; it falls back to XPO's static
    ''' Session.DefaultSession.
    ''' </summary>
    Private Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' Only passes through to the base, so unlike AppointmentReminder no defaults are set for new
    ''' appointments.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' An empty string doubles as the not-computed-yet marker.
    ''' </summary>
    Private _subject As String = ""
    <NonPersistent()>
    Public ReadOnly Property Subject() As String
        Get
            ' Computes once and then caches; while Client is Nothing the getter returns an empty
            ' string and tries again on the next read, and once a name is cached later changes to
            ' Client or its name are not reflected.
            If (_subject = "") Then
                If Not (IsNothing(Me.Client)) Then
                    _subject = Me.Client.ClientFirstPreferredLastName
                End If
            End If

            Return _subject
        End Get
    End Property

    ''' <summary>
    ''' Aggregated makes the reminders part of the appointment, so XPO saves and deletes them along
    ''' with it; the string given to GetCollection must equal this property's name.
    ''' </summary>
    <Association("Appointments-AppointmentReminder"), Aggregated(), ExplicitLoading()>
    Public ReadOnly Property AppointmentReminder() As XPCollection(Of AppointmentReminder)
        Get
            Return GetCollection(Of AppointmentReminder)("AppointmentReminder")
        End Get
    End Property

    ''' <summary>
    ''' Handles every Changed event this object raises, so it runs after any SetPropertyValue that
    ''' changes a value. It strips the time by formatting the start time as a short date and parsing
    ''' that text back with CDate, both under the current culture; for example a start time of 14:30
    ''' on some day becomes that day at 00:00. Setting AppointmentDate raises Changed once more, but
    ''' that second pass assigns the same value, SetPropertyValue sees no change and raises nothing,
    ''' so the recursion ends.
    ''' </summary>
    Private Sub Appointments_Changed(ByVal sender As Object, ByVal e As ObjectChangeEventArgs) Handles Me.Changed
        Me.AppointmentDate = CDate(Me.DateFormat)
    End Sub

#Region "Static Fields class for generation of field names to be used by XPO queries"
    ''' <summary>
    ''' Lazily creates one shared FieldsClass on first read and returns that same instance
    ''' afterwards.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property
    ''' <summary>
    ''' Each operand property passes its constant through the base class's GetNestedName, so operand
    ''' names stay in step with the constants listed below.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Sub New()
        End Sub

        Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property AppointmentGUID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' IsSelected, CanEditAppt, ConsultationType, DateFormat, TimeFormat and Subject are
        ''' NonPersistent or read-only without a setter, so their operands name members that no
        ''' database column stores.
        ''' </summary>
        Public ReadOnly Property IsSelected() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(IsSelectedFieldName))
            End Get
        End Property

        Public ReadOnly Property CanEditAppt() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(CanEditApptFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentCreated() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentCreatedFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentCreatedBy() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentCreatedByFieldName))
            End Get
        End Property

        Public ReadOnly Property ReminderSent() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(ReminderSentFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientHasArrived() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(ClientHasArrivedFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentNotes() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentNotesFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentConfirmationLetter() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentConfirmationLetterFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentStartTime() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentStartTimeFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentDateFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentEndTime() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentEndTimeFieldName))
            End Get
        End Property

        Public ReadOnly Property PractitionerID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(PractitionerIDFieldName))
            End Get
        End Property

        Public ReadOnly Property RecurrenceInfo() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(RecurrenceInfoFieldName))
            End Get
        End Property

        Public ReadOnly Property ReminderInfo() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(ReminderInfoFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentConfirmationLetterDate() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentConfirmationLetterDateFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentConfirmationLetterSent() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentConfirmationLetterSentFieldName))
            End Get
        End Property

        Public ReadOnly Property AllDay() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AllDayFieldName))
            End Get
        End Property

        Public ReadOnly Property StatusID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(StatusIDFieldName))
            End Get
        End Property

        Public ReadOnly Property LabelID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(LabelIDFieldName))
            End Get
        End Property

        Public ReadOnly Property TypeID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(TypeIDFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentCancelled() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentCancelledFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentTypeID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentTypeIDFieldName))
            End Get
        End Property

        Public ReadOnly Property CancellationReasonGUID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(CancellationReasonGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Reference properties return the related class's FieldsClass built from the nested name,
        ''' so criteria can walk into Items, Client or Referral members.
        ''' </summary>
        Public ReadOnly Property AppointmentItemGUID() As Items.FieldsClass
            Get
                Return New Items.FieldsClass(MyBase.GetNestedName(AppointmentItemGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ConsultationType() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(ConsultationTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property DateFormat() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(DateFormatFieldName))
            End Get
        End Property

        Public ReadOnly Property TimeFormat() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(TimeFormatFieldName))
            End Get
        End Property


        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(MyBase.GetNestedName(ClientFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentReferralGUID() As Referral.FieldsClass
            Get
                Return New Referral.FieldsClass(MyBase.GetNestedName(AppointmentReferralGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property OutlookEntryID() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(OutlookEntryIDFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentLastUpdated() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentLastUpdatedFieldName))
            End Get
        End Property

        Public ReadOnly Property Subject() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(SubjectFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Returns a plain operand for the reminder collection rather than AppointmentReminder's
        ''' FieldsClass, so reminder members cannot be reached through it.
        ''' </summary>
        Public ReadOnly Property AppointmentReminder() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentReminderFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Each constant must equal its property's name exactly, because criteria and
        ''' SetPropertyValue resolve members by that string.
        ''' </summary>
        Public Const AppointmentGUIDFieldName As String = "AppointmentGUID"
        Public Const IsSelectedFieldName As String = "IsSelected"
        Public Const CanEditApptFieldName As String = "CanEditAppt"
        Public Const AppointmentCreatedFieldName As String = "AppointmentCreated"
        Public Const AppointmentCreatedByFieldName As String = "AppointmentCreatedBy"
        Public Const ReminderSentFieldName As String = "ReminderSent"
        Public Const ClientHasArrivedFieldName As String = "ClientHasArrived"
        Public Const AppointmentNotesFieldName As String = "AppointmentNotes"
        Public Const AppointmentConfirmationLetterFieldName As String = "AppointmentConfirmationLetter"
        Public Const AppointmentStartTimeFieldName As String = "AppointmentStartTime"
        Public Const AppointmentDateFieldName As String = "AppointmentDate"
        Public Const AppointmentEndTimeFieldName As String = "AppointmentEndTime"
        Public Const PractitionerIDFieldName As String = "PractitionerID"
        Public Const RecurrenceInfoFieldName As String = "RecurrenceInfo"
        Public Const ReminderInfoFieldName As String = "ReminderInfo"
        Public Const AppointmentConfirmationLetterDateFieldName As String = "AppointmentConfirmationLetterDate"
        Public Const AppointmentConfirmationLetterSentFieldName As String = "AppointmentConfirmationLetterSent"
        Public Const AllDayFieldName As String = "AllDay"
        Public Const StatusIDFieldName As String = "StatusID"
        Public Const LabelIDFieldName As String = "LabelID"
        Public Const TypeIDFieldName As String = "TypeID"
        Public Const AppointmentCancelledFieldName As String = "AppointmentCancelled"
        Public Const AppointmentTypeIDFieldName As String = "AppointmentTypeID"
        Public Const CancellationReasonGUIDFieldName As String = "CancellationReasonGUID"
        Public Const AppointmentItemGUIDFieldName As String = "AppointmentItemGUID"
        Public Const ConsultationTypeFieldName As String = "ConsultationType"
        Public Const DateFormatFieldName As String = "DateFormat"
        Public Const TimeFormatFieldName As String = "TimeFormat"
        Public Const ClientFieldName As String = "Client"
        Public Const AppointmentReferralGUIDFieldName As String = "AppointmentReferralGUID"
        Public Const OutlookEntryIDFieldName As String = "OutlookEntryID"
        Public Const AppointmentLastUpdatedFieldName As String = "AppointmentLastUpdated"
        Public Const SubjectFieldName As String = "Subject"
        Public Const AppointmentReminderFieldName As String = "AppointmentReminder"
        Public Const AppointmentInvoicedFieldName As String = "AppointmentInvoiced"

        ''' <summary>
        ''' Kept for criteria naming the retired AppointmentInvoiced member; Obsolete without an
        ''' error flag lets uses compile with only a warning.
        ''' </summary>
        <Obsolete()>
        Public ReadOnly Property AppointmentInvoiced() As OperandProperty
            Get
                Return New OperandProperty(MyBase.GetNestedName(AppointmentInvoicedFieldName))
            End Get
        End Property


    End Class
    Private Shared _fields As FieldsClass
#End Region

#Region "Obsolete"
    ''' <summary>
    ''' The True argument of Obsolete turns any compiled reference to this property into an error;
    ''' the field still starts False.
    ''' </summary>
    Private _appointmentInvoiced As Boolean = False
    <Obsolete("Not in use. Appointment Invoiced status now determined on the fly in the Appointment Book", True)>
    Public Property AppointmentInvoiced() As Boolean
        Get
            Return _appointmentInvoiced
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AppointmentInvoiced", _appointmentInvoiced, value)
        End Set
    End Property
#End Region

End Class
