' Defines XPO persistent classes for occupations, practitioner types, provider details, payment
' types, referral reasons and user notes. Each class derives from MPBaseObject and keeps its
' values in private fields. Every property setter goes through SetPropertyValue so that XPO sees
' the change, and new objects get defaults such as fresh Guid keys in AfterConstruction. Each
' class also exposes a shared Fields object, created on first use, whose nested FieldsClass
' returns OperandProperty instances for building criteria by property name. Reference properties
' return the target type's FieldsClass, so criteria paths can be chained across references.
' Objects are bound to a Session; the parameterless constructors fall back to
' Session.DefaultSession.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Xpo.DB
Imports System.ComponentModel

''' <summary>
''' A lookup row holding one name of up to 50 characters, keyed by a Guid. The key lives in a
''' private field and is exposed read-only, so only AfterConstruction or XPO loading the row sets
''' it.
''' </summary>
Public Class Occupations
    Inherits MPBaseObject


    Private fOccupation As String
    ''' <summary>
    ''' Key without auto-generation means XPO will not create a value, so AfterConstruction must
    ''' assign a Guid before the first save. Persistent maps this private field to the
    ''' OccupationGUID column.
    ''' </summary>
    <Key(), Persistent("OccupationGUID")>
    Private fOccupationGUID As Guid

    <Size(50)>
    Public Property Occupation() As String
        Get
            Return Me.fOccupation
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("Occupation", Me.fOccupation, Value)
        End Set
    End Property

    ''' <summary>
    ''' PersistentAlias points criteria and sorting on OccupationGUID at the private field. As a
    ''' result, Fields.OccupationGUID can be queried even though this property has no setter and is
    ''' not stored itself.
    ''' </summary>
    <PersistentAlias("fOccupationGUID")>
    Public ReadOnly Property OccupationGUID() As Guid
        Get
            Return fOccupationGUID
        End Get
    End Property

    ''' <summary>
    ''' XPO and any caller that owns a session use this constructor; the object then belongs to that
    ''' session and is saved through it.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Falls back to Session.DefaultSession, so an object made this way lives in the shared default
    ''' session rather than in a caller's session or unit of work.
    ''' </summary>
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' XPO calls AfterConstruction for objects created in code, not for rows loaded from the
    ''' database. Each new occupation therefore gets a fresh key, and loaded rows keep their stored
    ''' one. The field is written directly because the alias property has no setter.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fOccupationGUID = Guid.NewGuid
    End Sub

    ''' <summary>
    ''' Cached criteria helper. It is built on the first read of Fields and reused for every later
    ''' read.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Shadows hides the base class Fields, so Occupations.Fields returns this type's helper with
    ''' its occupation-specific operands.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Builds criteria operands by property name. The parameterless instance yields top-level
    ''' names. The string constructor is for nested use, where GetNestedName prefixes the given
    ''' path: an instance created with "Job" would make Occupation yield "Job.Occupation". It
    ''' inherits PersistentBase.FieldsClass, not MPBaseObject.FieldsClass as ProviderDetails,
    ''' PaymentTypes and Notes do.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass

        ''' <summary>
        ''' These constants must match the property names exactly. A mismatch makes criteria name a
        ''' member that does not exist.
        ''' </summary>
        Public Const OccupationFieldName As String = "Occupation"
        Public Const OccupationGUIDFieldName As String = "OccupationGUID"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property Occupation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(OccupationFieldName))
            End Get
        End Property

        Public ReadOnly Property OccupationGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(OccupationGUIDFieldName))
            End Get
        End Property

    End Class

End Class


''' <summary>
''' A lookup of practitioner type names of up to 50 characters, keyed by an integer ID rather than a
''' Guid.
''' </summary>
Public Class PractitionerTypes
    Inherits MPBaseObject

    Private fPractitionerTypeID As Integer
    <Key(True)>
    Public Property PractitionerTypeID() As Integer
        Get
            Return Me.fPractitionerTypeID
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue(Of Integer)("PractitionerTypeID", Me.fPractitionerTypeID, Value)
        End Set
    End Property

    Private fPractitionerType As String
    <Size(50)>
    Public Property PractitionerType() As String
        Get
            Return Me.fPractitionerType
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("PractitionerType", Me.fPractitionerType, Value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Parameterless constructor bound to Session.DefaultSession, like the one in Occupations.
    ''' </summary>
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' Only calls the base. The key comes from the key generation and the name starts as Nothing.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other helpers, the operand names here are inline literals rather than constants.
    ''' Each one must match its property name exactly.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property PractitionerTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PractitionerTypeID"))
            End Get
        End Property

        Public ReadOnly Property PractitionerType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PractitionerType"))
            End Get
        End Property

    End Class

End Class

''' <summary>
''' Links a user and a location to a provider number, a health fund Guid and a Medicare auth group,
''' with an Active flag and a status string that is kept only in memory. The only constructor takes
''' a session, so every instance is created inside an explicit session.
''' </summary>
Public Class ProviderDetails
    Inherits MPBaseObject

    Private _active As Boolean
    Private fProviderDetailsGUID As Guid
    Private fUser As Users
    Private fLocation As Locations
    Private fHealthFundGUID As Guid
    Private fMedicareAuthGroup As MedicareAuthGroup
    Private _errorStatus As String
    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' Key without auto-generation. AfterConstruction assigns a new Guid, but the setter is public,
    ''' so a caller can replace the key before the first save.
    ''' </summary>
    <Key()>
    Public Property ProviderDetailsGUID As Guid
        Get
            Return fProviderDetailsGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("ProviderDetailsGUID", fProviderDetailsGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in the UserID column. XPO pairs this reference with the member on Users that carries
    ''' the same association name.
    ''' </summary>
    <Persistent("UserID"), Association("Users-ProviderDetails")>
    Public Property User() As Users
        Get
            Return fUser
        End Get
        Set(value As Users)
            SetPropertyValue(Of Users)("User", fUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in the LocationID column. It has no Association, so it is a plain reference with no
    ''' paired collection declared here.
    ''' </summary>
    <Persistent("LocationID")>
    Public Property Location() As Locations
        Get
            Return fLocation
        End Get
        Set(value As Locations)
            SetPropertyValue(Of Locations)("Location", fLocation, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the value trimmed by VB's Trim: a stored " 123 " reads as "123", and
    ''' Nothing reads as an empty string. The setter stores the value unchanged, so the column may
    ''' hold padded text. Criteria built on Fields.ProviderNumber compare against that stored text,
    ''' not the trimmed one.
    ''' </summary>
    <Size(50)>
    Public Property ProviderNumber() As String
        Get
            ProviderNumber = Trim(fProviderNumber)
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ProviderNumber", fProviderNumber, value)
        End Set
    End Property
    ''' <summary>
    ''' Raw backing value. SetPropertyValue compares the new value against this field, so writing
    ''' back the trimmed text of a padded value counts as a change.
    ''' </summary>
    Private fProviderNumber As String


    ''' <summary>
    ''' A plain Guid, not an object reference. Indexed asks XPO to create a database index on this
    ''' column for lookups by health fund.
    ''' </summary>
    <Indexed()>
    Public Property HealthFundGUID As Guid
        Get
            Return fHealthFundGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("HealthFundGUID", fHealthFundGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in the AuthGroupId column. XPO pairs it with the MedicareAuthGroup member that
    ''' declares the same association name.
    ''' </summary>
    <Persistent("AuthGroupId"), Association("MedicareAuthGroup-ProviderDetails")>
    Public Property MedicareAuthGroup() As MedicareAuthGroup
        Get
            Return fMedicareAuthGroup
        End Get
        Set(value As MedicareAuthGroup)
            SetPropertyValue(Of MedicareAuthGroup)("MedicareAuthGroup", fMedicareAuthGroup, value)
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("Active", _active, value)
        End Set
    End Property

    ''' <summary>
    ''' NonPersistent keeps this value out of the database. It exists only on this in-memory object
    ''' and starts as Nothing whenever a new instance is loaded.
    ''' </summary>
    <NonPersistent(), Size(20)>
    Public Property ErrorStatus() As String
        Get
            Return _errorStatus
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ErrorStatus", _errorStatus, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' New provider rows start with a fresh key and Active = True. Loaded rows keep their stored
    ''' values, because XPO runs this only for new objects.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ProviderDetailsGUID = Guid.NewGuid
        Active = True
    End Sub

    ''' <summary>
    ''' The helper is created on the first read and cached in the shared field declared above.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Reference properties return the target type's FieldsClass built with a nested name. For
    ''' example, ProviderDetails.Fields.User returns Users.FieldsClass("User"), and its operands
    ''' come out as "User." followed by the member name, so criteria can reach across the reference.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Const ProviderDetailsGUIDFieldName As String = "ProviderDetailsGUID"
        Public Const UserFieldName As String = "User"
        Public Const LocationFieldName As String = "Location"
        Public Const ProviderNumberFieldName As String = "ProviderNumber"
        Public Const HealthFundGUIDFieldName As String = "HealthFundGUID"
        Public Const MedicareAuthGroupFieldName As String = "MedicareAuthGroup"
        Public Const ActiveFieldName As String = "Active"
        Public Const ErrorStatusFieldName As String = "ErrorStatus"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property ProviderDetailsGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ProviderDetailsGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Each read builds a new nested helper; nested helpers are not cached.
        ''' </summary>
        Public ReadOnly Property User() As Users.FieldsClass
            Get
                Return New Users.FieldsClass(GetNestedName(UserFieldName))
            End Get
        End Property

        Public ReadOnly Property Location() As Locations.FieldsClass
            Get
                Return New Locations.FieldsClass(GetNestedName(LocationFieldName))
            End Get
        End Property

        Public ReadOnly Property ProviderNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ProviderNumberFieldName))
            End Get
        End Property

        Public ReadOnly Property HealthFundGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(HealthFundGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicareAuthGroup() As MedicareAuthGroup.FieldsClass
            Get
                Return New MedicareAuthGroup.FieldsClass(GetNestedName(MedicareAuthGroupFieldName))
            End Get
        End Property

        Public ReadOnly Property Active() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ActiveFieldName))
            End Get
        End Property

        Public ReadOnly Property ErrorStatus() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ErrorStatusFieldName))
            End Get
        End Property


    End Class

End Class

''' <summary>
''' Payment methods with a name, notes of up to 1000 characters, and enabled, system and refundable
''' flags. The Guid key is a private field exposed read-only, as in Occupations.
''' </summary>
Public Class PaymentTypes
    Inherits MPBaseObject

    ''' <summary>
    ''' Key without auto-generation, mapped to the PaymentTypeGUID column. AfterConstruction
    ''' supplies the value.
    ''' </summary>
    <Key(), Persistent("PaymentTypeGUID")>
    Private fPaymentTypeGUID As Guid

    ''' <summary>
    ''' The alias lets criteria and sorting on PaymentTypeGUID resolve to the private key field.
    ''' </summary>
    <PersistentAlias("fPaymentTypeGUID")>
    Public ReadOnly Property PaymentTypeGUID() As Guid
        Get
            Return fPaymentTypeGUID
        End Get
    End Property

    Private fPaymentType As String
    <Size(50)>
    Public Property PaymentType() As String
        Get
            Return Me.fPaymentType
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("PaymentType", Me.fPaymentType, Value)
        End Set
    End Property

    <Size(1000)>
    Public Property Notes() As String
        Get
            Return Me._notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Notes", Me._notes, value)
        End Set
    End Property
    Private _notes As String

    Public Property Enabled() As Boolean
        Get
            Return Me._enabled
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Enabled", Me._enabled, value)
        End Set
    End Property
    Private _enabled As Boolean

    ''' <summary>
    ''' The property is named SystemValue, but Persistent stores it in a column named System.
    ''' </summary>
    <Persistent("System")>
    Public Property SystemValue() As Boolean
        Get
            Return Me._systemValue
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SystemValue", Me._systemValue, value)
        End Set
    End Property
    Private _systemValue As Boolean

    Private _refundable As Boolean
    Public Property Refundable() As Boolean
        Get
            Return Me._refundable
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Refundable", Me._refundable, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' New payment types are enabled, non-system and refundable. SystemValue = False equals the
    ''' Boolean default but is set explicitly. Rows loaded from the database keep their stored
    ''' flags.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fPaymentTypeGUID = Guid.NewGuid
        Me.Enabled = True
        Me.SystemValue = False
        Refundable = True
    End Sub

    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Exposes operands for both the private key field name and its public alias. Both resolve to
    ''' the same stored column.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        ''' <summary>
        ''' Names the private key field so criteria can refer to it directly, alongside the
        ''' PaymentTypeGUID alias.
        ''' </summary>
        Public Const fPaymentTypeGUIDFieldName As String = "fPaymentTypeGUID"
        Public Const PaymentTypeGUIDFieldName As String = "PaymentTypeGUID"
        Public Const PaymentTypeFieldName As String = "PaymentType"
        Public Const NotesFieldName As String = "Notes"
        Public Const EnabledFieldName As String = "Enabled"
        Public Const SystemValueFieldName As String = "SystemValue"
        Public Const RefundableFieldName As String = "Refundable"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property fPaymentTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(fPaymentTypeGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property PaymentTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PaymentTypeGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property PaymentType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PaymentTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property Notes() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(NotesFieldName))
            End Get
        End Property

        Public ReadOnly Property Enabled() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EnabledFieldName))
            End Get
        End Property

        Public ReadOnly Property SystemValue() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SystemValueFieldName))
            End Get
        End Property

        Public ReadOnly Property Refundable() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RefundableFieldName))
            End Get
        End Property

    End Class

End Class

''' <summary>
''' A referral reason with an abbreviation of up to 10 characters, a reason text and a Guid key. It
''' declares an association named Referral-ReferralReason toward Referral.
''' </summary>
Public Class ReferralReason
    Inherits MPBaseObject

    ''' <summary>
    ''' Key without auto-generation, mapped to the ReferralReasonGUID column. AfterConstruction
    ''' assigns it.
    ''' </summary>
    <Key(), Persistent("ReferralReasonGUID")>
    Private fReferralReasonGUID As Guid
    Private fReferralReasonAbbreviation As String
    Private fReferralReason_ As String

    <PersistentAlias("fReferralReasonGUID")>
    Public ReadOnly Property ReferralReasonGUID As Guid
        Get
            Return fReferralReasonGUID
        End Get
    End Property

    <Association("Referral-ReferralReason"), Delayed()>
    Public ReadOnly Property Referral As XPCollection(Of Referral)
        Get
            Return Nothing
        End Get
    End Property

    <Size(10)>
    Public Property ReferralReasonAbbreviation As String
        Get
            Return fReferralReasonAbbreviation
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ReferralReasonAbbreviation", fReferralReasonAbbreviation, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in a column named ReferralReason, while the property, SetPropertyValue and the
    ''' criteria operand all use ReferralReason_. Criteria must use the underscored name.
    ''' </summary>
    <Persistent("ReferralReason")>
    Public Property ReferralReason_ As String
        Get
            Return fReferralReason_
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ReferralReason_", fReferralReason_, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Private, so code outside this class must pass a session explicitly.
    ''' </summary>
    Private Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' XPO runs this only for new objects, so each new reason gets a fresh Guid key.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fReferralReasonGUID = Guid.NewGuid
    End Sub

    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Inherits PersistentBase.FieldsClass, as Occupations does.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits PersistentBase.FieldsClass

        ''' <summary>
        ''' Names the private key field so criteria can target it directly, alongside the
        ''' ReferralReasonGUID alias.
        ''' </summary>
        Public Const fReferralReasonGUIDFieldName As String = "fReferralReasonGUID"
        Public Const ReferralReasonGUIDFieldName As String = "ReferralReasonGUID"
        Public Const ReferralFieldName As String = "Referral"
        Public Const ReferralReasonAbbreviationFieldName As String = "ReferralReasonAbbreviation"
        Public Const ReferralReason_FieldName As String = "ReferralReason_"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property fReferralReasonGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(fReferralReasonGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferralReasonGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralReasonGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' The operand names the association property Referral, not a column.
        ''' </summary>
        Public ReadOnly Property Referral() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferralReasonAbbreviation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralReasonAbbreviationFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferralReason_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralReason_FieldName))
            End Get
        End Property

    End Class

End Class

''' <summary>
''' Indices declares two database indexes: one on UserID alone, and one composite over SendToUserID,
''' UserAcknowledged, SendAsPopup and NoteDate in that order. The composite index fits queries that
''' filter on the recipient first.
''' </summary>
<Indices("UserID", "SendToUserID;UserAcknowledged;SendAsPopup;NoteDate")>
Public Class Notes
    Inherits MPBaseObject

    ''' <summary>
    ''' A plain integer, not a reference to a Users object, so XPO maintains no association here.
    ''' </summary>
    Public Property UserID() As Integer
        Get
            Return Me.fUserID
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue(Of Integer)("UserID", Me.fUserID, Value)
        End Set
    End Property
    Private fUserID As Integer

    ''' <summary>
    ''' Unlimited size lets the note text exceed the fixed lengths used elsewhere; XPO maps it to
    ''' the database's large text type.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)>
    Public Property NoteText() As String
        Get
            Return Me.fNoteText
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("NoteText", Me.fNoteText, Value)
        End Set
    End Property
    Private fNoteText As String

    Public Property NoteCreated() As DateTime
        Get
            Return Me.fNoteCreated
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue(Of DateTime)("NoteCreated", Me.fNoteCreated, Value)
        End Set
    End Property
    Private fNoteCreated As DateTime

    Public Property IsPublic() As Boolean
        Get
            Return Me.fIsPublic
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("IsPublic", Me.fIsPublic, Value)
        End Set
    End Property
    Private fIsPublic As Boolean

    ''' <summary>
    ''' Date and DateTime are the same type in VB, so the DateTime type argument matches both the
    ''' field and the Date property.
    ''' </summary>
    Public Property NoteDate As Date
        Get
            Return Me.fNoteDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue(Of DateTime)("NoteDate", Me.fNoteDate, Value)
        End Set
    End Property
    Private fNoteDate As DateTime

    Public Property SendToUserID() As Integer
        Get
            Return Me.fSendToUserID
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue(Of Integer)("SendToUserID", Me.fSendToUserID, Value)
        End Set
    End Property
    Private fSendToUserID As Integer

    Public Property SendAsPopup() As Boolean
        Get
            Return Me.fSendAsPopup
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("SendAsPopup", Me.fSendAsPopup, Value)
        End Set
    End Property
    Private fSendAsPopup As Boolean

    Public Property UserAcknowledged() As Boolean
        Get
            Return Me.fUserAcknowledged
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("UserAcknowledged", Me.fUserAcknowledged, Value)
        End Set
    End Property
    Private fUserAcknowledged As Boolean

    ''' <summary>
    ''' Set independently of UserAcknowledged; nothing here keeps the two in step.
    ''' </summary>
    Public Property UserAcknowledgedTime() As DateTime
        Get
            Return Me.fUserAcknowledgedTime
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue(Of DateTime)("UserAcknowledgedTime", Me.fUserAcknowledgedTime, Value)
        End Set
    End Property
    Private fUserAcknowledgedTime As DateTime

    ''' <summary>
    ''' Key(True) on a Guid lets XPO generate the key. Unlike the other Guid-keyed classes in this
    ''' file, AfterConstruction assigns nothing here.
    ''' </summary>
    <Key(True)>
    Public Property NoteGUID As Guid
        Get
            Return Me.fNoteGUID
        End Get
        Set(ByVal Value As Guid)
            SetPropertyValue(Of Guid)("NoteGUID", Me.fNoteGUID, Value)
        End Set
    End Property
    Private fNoteGUID As Guid


    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Parameterless constructor bound to Session.DefaultSession.
    ''' </summary>
    Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' Only calls the base. Until set, Booleans start False, integers 0 and dates
    ''' DateTime.MinValue.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Provides one constant and one operand per stored property, and inherits
    ''' MPBaseObject.FieldsClass like ProviderDetails and PaymentTypes.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Const UserIDFieldName As String = "UserID"
        Public Const NoteTextFieldName As String = "NoteText"
        Public Const NoteCreatedFieldName As String = "NoteCreated"
        Public Const IsPublicFieldName As String = "IsPublic"
        Public Const NoteDateFieldName As String = "NoteDate"
        Public Const SendToUserIDFieldName As String = "SendToUserID"
        Public Const SendAsPopupFieldName As String = "SendAsPopup"
        Public Const UserAcknowledgedFieldName As String = "UserAcknowledged"
        Public Const UserAcknowledgedTimeFieldName As String = "UserAcknowledgedTime"
        ''' <summary>
        ''' The key operand lets criteria select a single note by its generated Guid.
        ''' </summary>
        Public Const NoteGUIDFieldName As String = "NoteGUID"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property UserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(UserIDFieldName))
            End Get
        End Property

        Public ReadOnly Property NoteText() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(NoteTextFieldName))
            End Get
        End Property

        Public ReadOnly Property NoteCreated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(NoteCreatedFieldName))
            End Get
        End Property

        Public ReadOnly Property IsPublic() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IsPublicFieldName))
            End Get
        End Property

        Public ReadOnly Property NoteDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(NoteDateFieldName))
            End Get
        End Property

        Public ReadOnly Property SendToUserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SendToUserIDFieldName))
            End Get
        End Property

        Public ReadOnly Property SendAsPopup() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SendAsPopupFieldName))
            End Get
        End Property

        Public ReadOnly Property UserAcknowledged() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(UserAcknowledgedFieldName))
            End Get
        End Property

        Public ReadOnly Property UserAcknowledgedTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(UserAcknowledgedTimeFieldName))
            End Get
        End Property

        Public ReadOnly Property NoteGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(NoteGUIDFieldName))
            End Get
        End Property

    End Class

End Class
