' Defines a persisted contact record tied to a ContactTypes entry and a Client, holding a date and
' time, message text, SMS identifiers, result and provider, a media ID, a document location,
' elapsed time as text, a reminder appointment date, a CRC string and audit fields for the
' creating computer, adding user and owner. Its primary key is a GUID stored in the ContactGUID
' column and exposed read-only. AfterConstruction fills that key, the computer name and the adding
' user once for each newly created record. The nested FieldsClass pairs a name constant with a
' criteria operand for each member and returns nested field classes for the two references, so
' criteria can reach into the related records.
Imports DevExpress.Xpo
Imports MPLicense.Config

''' <summary>
''' Asks XPO to create a database index on the SMSProvider column when it builds or updates the
''' schema.
''' </summary>
<Indices("SMSProvider")> _
Public Class Contacts
    Inherits MPBaseObject

    ''' <summary>
    ''' Each constant holds the member name that the matching operand below resolves, so other code
    ''' can name members by constant instead of a literal string.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
        ''' <summary>
        ''' Names the private key field itself; criteria can use either this or ContactGUID, which
        ''' reaches the same field through its PersistentAlias.
        ''' </summary>
        Public Const fContactGUIDFieldName As String = "fContactGUID"
        Public Const ContactGUIDFieldName As String = "ContactGUID"
        Public Const ContactTypesFieldName As String = "ContactTypes"
        Public Const ContactDateFieldName As String = "ContactDate"
        Public Const ContactTimeFieldName As String = "ContactTime"
        Public Const MessageDetailFieldName As String = "MessageDetail"
        Public Const SMSMsgIDFieldName As String = "SMSMsgID"
        Public Const SMSSessionIDFieldName As String = "SMSSessionID"
        Public Const SMSResultFieldName As String = "SMSResult"
        Public Const SMSProviderFieldName As String = "SMSProvider"
        Public Const MessageMediaIdFieldName As String = "MessageMediaId"
        Public Const ClientFieldName As String = "Client"
        Public Const DocumentLocationFieldName As String = "DocumentLocation"
        Public Const TimeElapsedFieldName As String = "TimeElapsed"
        Public Const ReminderAppointmentDateFieldName As String = "ReminderAppointmentDate"
        Public Const CRCFieldName As String = "CRC"
        Public Const CreatedOnComputerNameFieldName As String = "CreatedOnComputerName"
        Public Const AddedByUserIDFieldName As String = "AddedByUserID"
        Public Const OwnerIDFieldName As String = "OwnerID"

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property fContactGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.fContactGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ContactGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ContactGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Returns the ContactTypes field class rooted at this member, so
        ''' Fields.ContactTypes.ContactType builds the path ContactTypes.ContactType for filtering
        ''' contacts by type name.
        ''' </summary>
        Public ReadOnly Property ContactTypes() As ContactTypes.FieldsClass
            Get
                Return New ContactTypes.FieldsClass(GetNestedName(FieldsClass.ContactTypesFieldName))
            End Get
        End Property

        Public ReadOnly Property ContactDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ContactDateFieldName))
            End Get
        End Property

        Public ReadOnly Property ContactTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ContactTimeFieldName))
            End Get
        End Property

        Public ReadOnly Property MessageDetail() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.MessageDetailFieldName))
            End Get
        End Property

        Public ReadOnly Property SMSMsgID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.SMSMsgIDFieldName))
            End Get
        End Property

        Public ReadOnly Property SMSSessionID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.SMSSessionIDFieldName))
            End Get
        End Property

        Public ReadOnly Property SMSResult() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.SMSResultFieldName))
            End Get
        End Property

        Public ReadOnly Property SMSProvider() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.SMSProviderFieldName))
            End Get
        End Property

        Public ReadOnly Property MessageMediaId() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.MessageMediaIdFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Rooted at the Client member, so every operand of Client.FieldsClass comes out prefixed
        ''' with Client and a dot for filtering contacts by client fields.
        ''' </summary>
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName(FieldsClass.ClientFieldName))
            End Get
        End Property

        Public ReadOnly Property DocumentLocation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.DocumentLocationFieldName))
            End Get
        End Property

        Public ReadOnly Property TimeElapsed() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.TimeElapsedFieldName))
            End Get
        End Property

        Public ReadOnly Property ReminderAppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.ReminderAppointmentDateFieldName))
            End Get
        End Property

        Public ReadOnly Property CRC() As OperandProperty
            Get
                ' Each operand wraps GetNestedName, which returns the bare member name for the
                ' root Fields instance and a dotted path for an instance built with a property
                ' name.
                Return New OperandProperty(GetNestedName(FieldsClass.CRCFieldName))
            End Get
        End Property
        Public ReadOnly Property CreatedOnComputerName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.CreatedOnComputerNameFieldName))
            End Get
        End Property

        Public ReadOnly Property AddedByUserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.AddedByUserIDFieldName))
            End Get
        End Property

        Public ReadOnly Property OwnerID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FieldsClass.OwnerIDFieldName))
            End Get
        End Property

    End Class

    Private _addedByUserID As Integer
    Private _ownerID As Integer
    Private _createdOnComputerName As String

    ''' <summary>
    ''' Key(False) makes this GUID the primary key without XPO generating it, which is why
    ''' AfterConstruction assigns Guid.NewGuid; Persistent stores the private field in the
    ''' ContactGUID column.
    ''' </summary>
    <Persistent("ContactGUID"), KeyAttribute(False)> _
    Private fContactGUID As Guid
    Private fContactTypes As ContactTypes

    Private fContactDate As Date
    Private fContactTime As Date
    Private fMessageDetail As String
    Private fSMSMsgID As String
    Private fSMSSessionID As String
    Private fSMSResult As Integer
    Private fSMSProvider As String
    Private fMessageMediaId As Integer
    Private f_client As Client
    Private fDocumentLocation As String
    Private fTimeElapsed As String
    Private fReminderAppointmentDate As Date
    Private _cRC As String

    ''' <summary>
    ''' Many side of ContactTypes-Contacts; the referenced type is stored as that record's key in a
    ''' column named ContactTypeID rather than ContactTypes.
    ''' </summary>
    <Persistent("ContactTypeID"), Association("ContactTypes-Contacts")> _
    Public Property ContactTypes() As ContactTypes
        Get
            Return fContactTypes
        End Get
        Set(ByVal value As ContactTypes)
            SetPropertyValue("ContactTypes", fContactTypes, value)
        End Set
    End Property


    Public Property ContactDate() As Date
        Get
            Return fContactDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ContactDate", fContactDate, value)
        End Set
    End Property

    ''' <summary>
    ''' ContactDate and ContactTime are separate Date columns; nothing in this class keeps them
    ''' consistent with each other.
    ''' </summary>
    Public Property ContactTime() As Date
        Get
            Return fContactTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ContactTime", fContactTime, value)
        End Set
    End Property

    ''' <summary>
    ''' PersistentAlias points this read-only property at the key field, so it has no column of its
    ''' own yet can still be used in criteria and sorting; with no setter, the key changes only
    ''' through fContactGUID.
    ''' </summary>
    <PersistentAlias("fContactGUID")> _
    Public ReadOnly Property ContactGUID() As Guid
        Get
            Return fContactGUID
        End Get
    End Property

    ''' <summary>
    ''' Size(-1) asks XPO for an unlimited-length text column, unlike the fixed lengths on the other
    ''' string members.
    ''' </summary>
    <Size(-1)> _
    Public Property MessageDetail() As String
        Get
            Return fMessageDetail
        End Get
        Set(ByVal value As String)
            SetPropertyValue("MessageDetail", fMessageDetail, value)
        End Set
    End Property

    ''' <summary>
    ''' SMSMsgID and SMSSessionID are each capped at 50 characters in the database.
    ''' </summary>
    <Size(50)> _
    Public Property SMSMsgID() As String
        Get
            Return fSMSMsgID
        End Get
        Set(value As String)
            SetPropertyValue("SMSMsgID", fSMSMsgID, value)
        End Set
    End Property

    <Size(50)> _
    Public Property SMSSessionID() As String
        Get
            Return fSMSSessionID
        End Get
        Set(value As String)
            SetPropertyValue("SMSSessionID", fSMSSessionID, value)
        End Set
    End Property

    Public Property SMSResult() As Integer
        Get
            Return fSMSResult
        End Get
        Set(value As Integer)
            SetPropertyValue("SMSResult", fSMSResult, value)
        End Set
    End Property

    ''' <summary>
    ''' Carries no Size attribute, so XPO uses its default string length for this column, the one
    ''' indexed by the class-level Indices attribute.
    ''' </summary>
    Public Property SMSProvider() As String
        Get
            Return fSMSProvider
        End Get
        Set(value As String)
            SetPropertyValue("SMSProvider", fSMSProvider, value)
        End Set
    End Property

    Public Property MessageMediaId() As Integer
        Get
            Return fMessageMediaId
        End Get
        Set(value As Integer)
            SetPropertyValue("MessageMediaId", fMessageMediaId, value)
        End Set
    End Property
    ''' <summary>
    ''' Many side of Client-Contacts; the reference is stored as the client's key in the ClientGUID
    ''' column.
    ''' </summary>
    <Persistent("ClientGUID"), Association("Client-Contacts")> _
    Public Property Client() As Client
        Get
            Return f_client
        End Get
        Set(value As Client)
            SetPropertyValue("Client", f_client, value)
        End Set
    End Property

    <Size(200)> _
    Public Property DocumentLocation() As String
        Get
            Return fDocumentLocation
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DocumentLocation", fDocumentLocation, value)
        End Set
    End Property
    ''' <summary>
    ''' Elapsed time is kept as text of at most 20 characters, not as a number or time span, so any
    ''' arithmetic on it must parse it first.
    ''' </summary>
    <Size(20)> _
    Public Property TimeElapsed() As String
        Get
            Return fTimeElapsed
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TimeElapsed", fTimeElapsed, value)
        End Set
    End Property

    Public Property ReminderAppointmentDate() As Date
        Get
            Return fReminderAppointmentDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ReminderAppointmentDate", fReminderAppointmentDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Holds up to 8 characters; nothing in this class computes or checks the value.
    ''' </summary>
    <Size(8)> _
    Public Property CRC() As String
        Get
            Return _cRC
        End Get
        Set(value As String)
            SetPropertyValue("CRC", _cRC, value)
        End Set
    End Property

    ''' <summary>
    ''' Filled with the machine name by AfterConstruction for new records.
    ''' </summary>
    <Size(100)> _
    Public Property CreatedOnComputerName() As String
        Get
            Return _createdOnComputerName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CreatedOnComputerName", _createdOnComputerName, value)
        End Set
    End Property

    ''' <summary>
    ''' Set from GetUserID() in AfterConstruction when a record is created, so loaded records keep
    ''' the stored value.
    ''' </summary>
    Public Property AddedByUserID() As Integer
        Get
            Return _addedByUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("AddedByUserID", _addedByUserID, value)
        End Set
    End Property

    ''' <summary>
    ''' Gets no default here and stays 0 on a new record unless a caller sets it.
    ''' </summary>
    Public Property OwnerID() As Integer
        Get
            Return _ownerID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("OwnerID", _ownerID, value)
        End Set
    End Property

    ''' <summary>
    ''' XPO calls this both when loading and when creating records, so per-record defaults are set
    ''' in AfterConstruction instead.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
    End Sub

    ''' <summary>
    ''' Binds the record to XPO's process-wide default session rather than one supplied by the
    ''' caller.
    ''' </summary>
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:

    End Sub

    ''' <summary>
    ''' XPO runs this for newly created objects, not for ones loaded from storage, so the GUID,
    ''' computer name and adding user are assigned once per record and loaded records keep their
    ''' saved values.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Written straight to the field because ContactGUID has no setter; the key has to exist
        ' before the save, since XPO will not generate it.
        fContactGUID = Guid.NewGuid
        ' Assigned through the properties, so SetPropertyValue records the change like any other
        ' edit.
        CreatedOnComputerName = My.Computer.Name
        AddedByUserID = GetUserID()
    End Sub

    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Built on first access and reused by every caller; Shadows hides the base class's Fields so
    ''' Contacts.Fields returns this richer field class.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

End Class
