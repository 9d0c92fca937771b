' Defines a referral record persisted through DevExpress XPO. Each writable property stores its
' value through SetPropertyValue so the owning Session can track the change. Attributes map each
' property to a column, or to an association with a client, a referrer, a referral reason and a
' collection of appointments. New records get their starting values in AfterConstruction, which
' XPO runs only for objects created in code and not for objects loaded from the database. Two
' read-only properties derive a display string or a count from other members on every read. The
' nested FieldsClass, reached through the shared Fields property, supplies typed operands so
' criteria can name these members, and paths into related objects, without raw strings.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

''' <summary>
''' SetPropertyValue, GetCollection, AfterConstruction and the session constructors are all reached
''' through MPBaseObject, so it has to derive from an XPO persistent base for this class to compile
''' and persist.
''' </summary>
Public Class Referral
    Inherits MPBaseObject
    ''' <summary>
    ''' Backing field for the key. AfterConstruction fills it with a new Guid, so a fresh record has
    ''' its key before the first commit.
    ''' </summary>
    Private fReferralGUID As Guid
    ''' <summary>
    ''' Reference fields hold whole objects in memory, while XPO stores only their keys, in the
    ''' columns named by the Persistent attributes on the matching properties.
    ''' </summary>
    Private fClient As Client
    ''' <summary>
    ''' The field name is singular but the property that wraps it is Referrers, and the name passed
    ''' to SetPropertyValue must follow the property.
    ''' </summary>
    Private fReferrer As Referrers
    Private fReferralDetails As String
    Private fReferralReason As ReferralReason
    ''' <summary>
    ''' For a new record this holds today's date at midnight, as set in AfterConstruction.
    ''' </summary>
    Private fReferralDate As DateTime
    Private fReferralDurationMonths As Integer
    ''' <summary>
    ''' Read together with fEAPReferralQtyUsed by EAPReferralQtyRemaining.
    ''' </summary>
    Private fReferralDurationNoOfVisits As Integer
    Private fInsuranceTypeID As Integer
    Private fIsCurrentReferral As Boolean
    ''' <summary>
    ''' Only this EAP string gets an explicit String.Empty at creation. The other strings here start
    ''' as Nothing.
    ''' </summary>
    Private fEAPReferralNumber As String
    Private fEAPReferralQtyUsed As Integer
    Private fReferralOrderNo As String
    Private fReferralATAPSNo As String
    ''' <summary>
    ''' The underscore-named fields back the form-style properties further down. The strings carry
    ''' free text and the Booleans carry tick-box flags, and all of them are persisted like the
    ''' fields above.
    ''' </summary>
    Private _lives_alone As String
    Private _low_income As String
    Private _education As String
    Private _additional_sessions As Boolean
    Private _conclusion As String
    Private _icd_other As String
    Private _icd_unknown As Boolean
    Private _icd_f1 As Boolean
    Private _icd_f2 As Boolean
    Private _icd_f3 As Boolean
    Private _icd_f4 As Boolean
    Private _icd_f5 As Boolean
    Private _st_diagnosis As Boolean
    Private _st_psycho_ed As Boolean
    Private _st_cbt_behaviour As Boolean
    Private _st_cbt_cognitive As Boolean
    Private _st_cbt_relaxation As Boolean
    Private _st_cbt_skills As Boolean
    Private _st_cbt_other As String
    Private _st_interpersonal As Boolean
    Private _st_other As String
    Private _st_narrative As Boolean
    Private _med_benzo As Boolean
    Private _med_antidep As Boolean
    Private _med_mood As Boolean
    Private _med_pheno As Boolean
    Private _previous_care As String
    Private _referral_type As String
    Private _icd_no_formal_diagnosis As Boolean
    Private _st_family_based As Boolean
    Private _st_parent_behaviour As Boolean
    Private _st_play_therapy As Boolean
    ''' <summary>
    ''' AfterConstruction never sets either date, so a new record holds DateTime.MinValue here until
    ''' one is assigned.
    ''' </summary>
    Private _birth_date As DateTime
    Private _due_birth_date As DateTime
    Private _referrer_type As String
    Private _st_attachment As Boolean
    Private _st_parent_interaction As Boolean
    Private _st_family_therapy As Boolean
    Private _icd_f10_f11 As Boolean
    Private _icd_f32 As Boolean
    Private _icd_f40_f41_f41_1 As Boolean
    Private _icd_f43_2 As Boolean
    Private _icd_f44 As Boolean
    Private _icd_f45 As Boolean
    Private _icd_f48 As Boolean
    Private _icd_f50 As Boolean
    Private _icd_f51 As Boolean
    Private _icd_f52 As Boolean
    Private _icd_f90 As Boolean
    Private _icd_f91 As Boolean
    Private _icd_f98 As Boolean
    ''' <summary>
    ''' Shared cache for the single FieldsClass instance handed out by Fields. It stays Nothing
    ''' until the first read of Fields.
    ''' </summary>
    Private Shared _fields As FieldsClass

    ''' <summary>
    ''' Key(True) makes ReferralGUID the primary key with auto-generation turned on, and
    ''' AfterConstruction also assigns a Guid so the value is known as soon as the object exists.
    ''' </summary>
    <Key(True)>
    Public Property ReferralGUID() As Guid
        Get
            Return fReferralGUID
        End Get
        Set(ByVal value As Guid)
            ' SetPropertyValue assigns the field and raises the change notification. The string
            ' passed must equal the property name, or change tracking and data bindings report the
            ' wrong member.
            SetPropertyValue(Of Guid)("ReferralGUID", fReferralGUID, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored in the ClientGUID column. The association name must match the one on Client, so XPO
    ''' pairs this reference with Client's collection of referrals and keeps both ends in step.
    ''' </summary>
    <Persistent("ClientGUID")>
    <Association("Client-Referrals")>
    Public Property Client() As Client
        Get
            Return fClient
        End Get
        Set(ByVal value As Client)
            ' Assigning a client here also places this referral in that client's associated
            ' collection once XPO resolves the association.
            SetPropertyValue(Of Client)("Client", fClient, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored in ReferrerGUID. NoForeignKey stops XPO from creating a database constraint for this
    ''' column, so the database itself will not reject a key that has no matching referrer row.
    ''' </summary>
    <Persistent("ReferrerGUID")>
    <Association("Referral-Referrers")>
    <NoForeignKey>
    Public Property Referrers() As Referrers
        Get
            Return fReferrer
        End Get
        Set(ByVal value As Referrers)
            ' The string stays "Referrers" to match the property, not the singular backing field.
            SetPropertyValue(Of Referrers)("Referrers", fReferrer, value)
        End Set
    End Property
    ''' <summary>
    ''' Size(-1) asks XPO for an unlimited-length text column, unlike the unsized strings below,
    ''' which get XPO's default length of 100.
    ''' </summary>
    <Size(-1)>
    Public Property ReferralDetails() As String
        Get
            Return fReferralDetails
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ReferralDetails", fReferralDetails, value)
        End Set
    End Property
    ''' <summary>
    ''' NonPersistent means no column: the value is worked out from the current referrer on each
    ''' read.
    ''' </summary>
    <NonPersistent>
    Public ReadOnly Property ReferrersReferrerFullName() As String
        Get
            ' Returns String.Empty rather than Nothing when no referrer is set, so grids and
            ' string joins that use the name need no null check.
            If IsNothing(Me.Referrers) Then
                Return String.Empty
            Else
                Return Me.Referrers.ReferrerFullName
            End If
        End Get
    End Property
    <NonPersistent>
    Public ReadOnly Property ReferrersReferrerProviderID() As String
        Get
            ' Same guard as the full name: no referrer gives an empty string, not Nothing.
            If IsNothing(Me.Referrers) Then
                Return String.Empty
            Else
                Return Me.Referrers.ReferrerProviderID
            End If
        End Get
    End Property
    ''' <summary>
    ''' Stored in ReferralReasonGUID. Unlike Referrers, this association has no NoForeignKey, so
    ''' XPO's normal foreign-key handling applies to it.
    ''' </summary>
    <Persistent("ReferralReasonGUID")>
    <Association("Referral-ReferralReason")>
    Public Property ReferralReason() As ReferralReason
        Get
            Return fReferralReason
        End Get
        Set(ByVal value As ReferralReason)
            SetPropertyValue(Of ReferralReason)("ReferralReason", fReferralReason, value)
        End Set
    End Property
    ''' <summary>
    ''' New records start at the creation date with a zero time part. Later assignments may carry
    ''' any time.
    ''' </summary>
    Public Property ReferralDate() As DateTime
        Get
            Return fReferralDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("ReferralDate", fReferralDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Not set in AfterConstruction, so a new record starts at the Integer default of 0.
    ''' </summary>
    Public Property ReferralDurationMonths() As Integer
        Get
            Return fReferralDurationMonths
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ReferralDurationMonths", fReferralDurationMonths, value)
        End Set
    End Property
    ''' <summary>
    ''' Set to 0 explicitly on creation. It is the left-hand operand of EAPReferralQtyRemaining.
    ''' </summary>
    Public Property ReferralDurationNoOfVisits() As Integer
        Get
            Return fReferralDurationNoOfVisits
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ReferralDurationNoOfVisits", fReferralDurationNoOfVisits, value)
        End Set
    End Property
    ''' <summary>
    ''' A plain integer code with no enum in this class. New records keep 0.
    ''' </summary>
    Public Property InsuranceTypeID() As Integer
        Get
            Return fInsuranceTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("InsuranceTypeID", fInsuranceTypeID, value)
        End Set
    End Property
    ''' <summary>
    ''' AfterConstruction sets this True for every new record.
    ''' </summary>
    Public Property IsCurrentReferral() As Boolean
        Get
            Return fIsCurrentReferral
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsCurrentReferral", fIsCurrentReferral, value)
        End Set
    End Property
    ''' <summary>
    ''' Size(50) limits the column to 50 characters.
    ''' </summary>
    <Size(50)>
    Public Property EAPReferralNumber() As String
        Get
            Return fEAPReferralNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("EAPReferralNumber", fEAPReferralNumber, value)
        End Set
    End Property
    ''' <summary>
    ''' Starts at 0. Nothing in this class increments it or checks it against
    ''' ReferralDurationNoOfVisits.
    ''' </summary>
    Public Property EAPReferralQtyUsed() As Integer
        Get
            Return fEAPReferralQtyUsed
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("EAPReferralQtyUsed", fEAPReferralQtyUsed, value)
        End Set
    End Property
    ''' <summary>
    ''' Size(50) column, left as Nothing for new records.
    ''' </summary>
    <Size(50)>
    Public Property ReferralOrderNo() As String
        Get
            Return fReferralOrderNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ReferralOrderNo", fReferralOrderNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Size(50) column, left as Nothing for new records.
    ''' </summary>
    <Size(50)>
    Public Property ReferralATAPSNo() As String
        Get
            Return fReferralATAPSNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ReferralATAPSNo", fReferralATAPSNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Unsized string, so XPO maps it with its default column size of 100 characters.
    ''' </summary>
    Public Property lives_alone() As String
        Get
            Return _lives_alone
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("lives_alone", _lives_alone, value)
        End Set
    End Property
    ''' <summary>
    ''' Same default-sized free-text mapping as lives_alone.
    ''' </summary>
    Public Property low_income() As String
        Get
            Return _low_income
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("low_income", _low_income, value)
        End Set
    End Property
    Public Property education() As String
        Get
            Return _education
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("education", _education, value)
        End Set
    End Property
    ''' <summary>
    ''' AfterConstruction sets this False for every new record.
    ''' </summary>
    Public Property additional_sessions() As Boolean
        Get
            Return _additional_sessions
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("additional_sessions", _additional_sessions, value)
        End Set
    End Property
    ''' <summary>
    ''' Unsized, so it gets the default column size, unlike the unlimited ReferralDetails.
    ''' </summary>
    Public Property conclusion() As String
        Get
            Return _conclusion
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("conclusion", _conclusion, value)
        End Set
    End Property
    ''' <summary>
    ''' Free-text companion to the icd_ flags. It is left as Nothing on creation.
    ''' </summary>
    Public Property icd_other() As String
        Get
            Return _icd_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("icd_other", _icd_other, value)
        End Set
    End Property
    ''' <summary>
    ''' The icd_ Booleans are independent flags. Nothing here stops several of them, or icd_unknown
    ''' together with a specific flag, from being True at the same time.
    ''' </summary>
    Public Property icd_unknown() As Boolean
        Get
            Return _icd_unknown
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_unknown", _icd_unknown, value)
        End Set
    End Property
    ''' <summary>
    ''' icd_f1 through icd_f5 all start False in AfterConstruction, next to icd_unknown.
    ''' </summary>
    Public Property icd_f1() As Boolean
        Get
            Return _icd_f1
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f1", _icd_f1, value)
        End Set
    End Property
    Public Property icd_f2() As Boolean
        Get
            Return _icd_f2
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f2", _icd_f2, value)
        End Set
    End Property
    Public Property icd_f3() As Boolean
        Get
            Return _icd_f3
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f3", _icd_f3, value)
        End Set
    End Property
    Public Property icd_f4() As Boolean
        Get
            Return _icd_f4
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f4", _icd_f4, value)
        End Set
    End Property
    Public Property icd_f5() As Boolean
        Get
            Return _icd_f5
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f5", _icd_f5, value)
        End Set
    End Property
    ''' <summary>
    ''' The st_ Booleans all start False on creation. st_cbt_other and st_other are their text
    ''' companions and start as Nothing.
    ''' </summary>
    Public Property st_diagnosis() As Boolean
        Get
            Return _st_diagnosis
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_diagnosis", _st_diagnosis, value)
        End Set
    End Property
    Public Property st_psycho_ed() As Boolean
        Get
            Return _st_psycho_ed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_psycho_ed", _st_psycho_ed, value)
        End Set
    End Property
    Public Property st_cbt_behaviour() As Boolean
        Get
            Return _st_cbt_behaviour
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_behaviour", _st_cbt_behaviour, value)
        End Set
    End Property
    Public Property st_cbt_cognitive() As Boolean
        Get
            Return _st_cbt_cognitive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_cognitive", _st_cbt_cognitive, value)
        End Set
    End Property
    Public Property st_cbt_relaxation() As Boolean
        Get
            Return _st_cbt_relaxation
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_relaxation", _st_cbt_relaxation, value)
        End Set
    End Property
    Public Property st_cbt_skills() As Boolean
        Get
            Return _st_cbt_skills
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_skills", _st_cbt_skills, value)
        End Set
    End Property
    ''' <summary>
    ''' String companion to the st_cbt_ flags. It is not touched by AfterConstruction.
    ''' </summary>
    Public Property st_cbt_other() As String
        Get
            Return _st_cbt_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("st_cbt_other", _st_cbt_other, value)
        End Set
    End Property
    Public Property st_interpersonal() As Boolean
        Get
            Return _st_interpersonal
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_interpersonal", _st_interpersonal, value)
        End Set
    End Property
    ''' <summary>
    ''' Default-sized free text, Nothing on creation.
    ''' </summary>
    Public Property st_other() As String
        Get
            Return _st_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("st_other", _st_other, value)
        End Set
    End Property
    Public Property st_narrative() As Boolean
        Get
            Return _st_narrative
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_narrative", _st_narrative, value)
        End Set
    End Property
    ''' <summary>
    ''' The four med_ flags start False on creation and can be combined freely.
    ''' </summary>
    Public Property med_benzo() As Boolean
        Get
            Return _med_benzo
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("med_benzo", _med_benzo, value)
        End Set
    End Property
    Public Property med_antidep() As Boolean
        Get
            Return _med_antidep
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("med_antidep", _med_antidep, value)
        End Set
    End Property
    Public Property med_mood() As Boolean
        Get
            Return _med_mood
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("med_mood", _med_mood, value)
        End Set
    End Property
    Public Property med_pheno() As Boolean
        Get
            Return _med_pheno
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("med_pheno", _med_pheno, value)
        End Set
    End Property
    ''' <summary>
    ''' Default-sized free text, Nothing on creation.
    ''' </summary>
    Public Property previous_care() As String
        Get
            Return _previous_care
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("previous_care", _previous_care, value)
        End Set
    End Property
    ''' <summary>
    ''' Size(50) column. New records leave it as Nothing.
    ''' </summary>
    <Size(50)>
    Public Property referral_type() As String
        Get
            Return _referral_type
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("referral_type", _referral_type, value)
        End Set
    End Property
    ''' <summary>
    ''' Read-only with no setter and no backing field, so it is recomputed on every read and never
    ''' stored. For 10 visits with 3 used it returns 7. Because no clamp is applied, 6 visits with 8
    ''' used gives -2.
    ''' </summary>
    Public ReadOnly Property EAPReferralQtyRemaining() As Integer
        Get
            Return ReferralDurationNoOfVisits - EAPReferralQtyUsed
        End Get
    End Property
    ''' <summary>
    ''' Starts False with the other diagnosis flags.
    ''' </summary>
    Public Property icd_no_formal_diagnosis() As Boolean
        Get
            Return _icd_no_formal_diagnosis
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_no_formal_diagnosis", _icd_no_formal_diagnosis, value)
        End Set
    End Property
    ''' <summary>
    ''' The family- and child-oriented st_ flags from here down are reset together in a block of
    ''' AfterConstruction.
    ''' </summary>
    Public Property st_family_based() As Boolean
        Get
            Return _st_family_based
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_family_based", _st_family_based, value)
        End Set
    End Property
    Public Property st_parent_behaviour() As Boolean
        Get
            Return _st_parent_behaviour
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_parent_behaviour", _st_parent_behaviour, value)
        End Set
    End Property
    Public Property st_play_therapy() As Boolean
        Get
            Return _st_play_therapy
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_play_therapy", _st_play_therapy, value)
        End Set
    End Property
    ''' <summary>
    ''' Uses the non-generic call form. The type argument is inferred as DateTime from the field, so
    ''' the call behaves like the generic SetPropertyValue used elsewhere.
    ''' </summary>
    Public Property birth_date() As DateTime
        Get
            Return _birth_date
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("birth_date", _birth_date, value)
        End Set
    End Property
    ''' <summary>
    ''' Same inferred SetPropertyValue form as birth_date. It also stays at DateTime.MinValue until
    ''' it is set.
    ''' </summary>
    Public Property due_birth_date() As DateTime
        Get
            Return _due_birth_date
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("due_birth_date", _due_birth_date, value)
        End Set
    End Property
    ''' <summary>
    ''' Size(50) column, Nothing on creation.
    ''' </summary>
    <Size(50)>
    Public Property referrer_type() As String
        Get
            Return _referrer_type
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("referrer_type", _referrer_type, value)
        End Set
    End Property
    ''' <summary>
    ''' st_attachment, st_parent_interaction and st_family_therapy are cleared in AfterConstruction
    ''' along with the other family-oriented flags.
    ''' </summary>
    Public Property st_attachment() As Boolean
        Get
            Return _st_attachment
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_attachment", _st_attachment, value)
        End Set
    End Property
    Public Property st_parent_interaction() As Boolean
        Get
            Return _st_parent_interaction
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_parent_interaction", _st_parent_interaction, value)
        End Set
    End Property
    Public Property st_family_therapy() As Boolean
        Get
            Return _st_family_therapy
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_family_therapy", _st_family_therapy, value)
        End Set
    End Property
    ''' <summary>
    ''' The icd_ flags from here down form the group under the ICD heading in AfterConstruction, and
    ''' each one starts False.
    ''' </summary>
    Public Property icd_f10_f11() As Boolean
        Get
            Return _icd_f10_f11
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f10_f11", _icd_f10_f11, value)
        End Set
    End Property
    Public Property icd_f32() As Boolean
        Get
            Return _icd_f32
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f32", _icd_f32, value)
        End Set
    End Property
    ''' <summary>
    ''' One Boolean covers every code named in its identifier. No separate value is kept for each
    ''' part.
    ''' </summary>
    Public Property icd_f40_f41_f41_1() As Boolean
        Get
            Return _icd_f40_f41_f41_1
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f40_f41_f41_1", _icd_f40_f41_f41_1, value)
        End Set
    End Property
    Public Property icd_f43_2() As Boolean
        Get
            Return _icd_f43_2
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f43_2", _icd_f43_2, value)
        End Set
    End Property
    Public Property icd_f44() As Boolean
        Get
            Return _icd_f44
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f44", _icd_f44, value)
        End Set
    End Property
    Public Property icd_f45() As Boolean
        Get
            Return _icd_f45
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f45", _icd_f45, value)
        End Set
    End Property
    Public Property icd_f48() As Boolean
        Get
            Return _icd_f48
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f48", _icd_f48, value)
        End Set
    End Property
    Public Property icd_f50() As Boolean
        Get
            Return _icd_f50
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f50", _icd_f50, value)
        End Set
    End Property
    Public Property icd_f51() As Boolean
        Get
            Return _icd_f51
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f51", _icd_f51, value)
        End Set
    End Property
    Public Property icd_f52() As Boolean
        Get
            Return _icd_f52
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f52", _icd_f52, value)
        End Set
    End Property
    Public Property icd_f90() As Boolean
        Get
            Return _icd_f90
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f90", _icd_f90, value)
        End Set
    End Property
    Public Property icd_f91() As Boolean
        Get
            Return _icd_f91
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f91", _icd_f91, value)
        End Set
    End Property
    Public Property icd_f98() As Boolean
        Get
            Return _icd_f98
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("icd_f98", _icd_f98, value)
        End Set
    End Property
    ''' <summary>
    ''' Collection end of the Referral-Appointments association. Appointments must declare a
    ''' reference with the same association name for XPO to link the two ends.
    ''' </summary>
    <Association("Referral-Appointments")>
    Public ReadOnly Property Appointments() As XPCollection(Of Appointments)
        Get
            ' GetCollection returns the session-managed association collection, loaded on demand.
            ' The name must equal the property name, and adding an appointment to it sets that
            ' appointment's back-reference to this referral.
            Return GetCollection(Of Appointments)("Appointments")
        End Get
    End Property

    ''' <summary>
    ''' Standard constructor. It binds the object to the given session, which loads, tracks and
    ''' commits it.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' The parameterless form binds to Session.DefaultSession, so every object built this way
    ''' shares that one static session instead of a caller-chosen one.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' XPO calls this only when a new object is created, not when one is loaded, so these starting
    ''' values never overwrite stored data.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        ' The base call runs first, so any defaults set in MPBaseObject are in place before this
        ' class sets its own.
        MyBase.AfterConstruction()
        ' Each new record gets a fresh Guid. Loaded records skip this method and keep their stored
        ' key.
        Me.ReferralGUID = Guid.NewGuid()
        ' Every new referral starts marked as the current one for its client.
        Me.IsCurrentReferral = True
        Me.ReferralDurationNoOfVisits = 0
        Me.EAPReferralQtyUsed = 0
        ' An empty string rather than Nothing, so this one text value is blank instead of NULL
        ' when a new record is saved.
        Me.EAPReferralNumber = String.Empty
        ' Now.Date keeps the local date and drops the time. A record created at 15:40 gets
        ' midnight of that same day.
        Me.ReferralDate = Now.Date
        Me.additional_sessions = False

        ' Diagnosis flags start cleared. icd_other is a string and is left as Nothing.
        Me.icd_unknown = False
        Me.icd_f1 = False
        Me.icd_f2 = False
        Me.icd_f3 = False
        Me.icd_f4 = False
        Me.icd_f5 = False
        Me.icd_no_formal_diagnosis = False

        ' Treatment flags start cleared. The string companions st_cbt_other and st_other are not
        ' set.
        Me.st_diagnosis = False
        Me.st_psycho_ed = False

        Me.st_cbt_behaviour = False
        Me.st_cbt_cognitive = False
        Me.st_cbt_relaxation = False
        Me.st_cbt_skills = False
        Me.st_interpersonal = False
        Me.st_narrative = False
        
        ' Medication flags start cleared.
        Me.med_benzo = False
        Me.med_antidep = False
        Me.med_mood = False
        Me.med_pheno = False

        ' Family- and child-oriented treatment flags start cleared.
        Me.st_family_therapy = False
        Me.st_family_based = False
        Me.st_play_therapy = False
        Me.st_parent_behaviour = False
        Me.st_attachment = False
        Me.st_parent_interaction = False

        'ICD ---------------------------------------
        Me.icd_f10_f11 = False
        Me.icd_f32 = False
        Me.icd_f40_f41_f41_1 = False
        Me.icd_f43_2 = False
        Me.icd_f44 = False
        Me.icd_f45 = False
        Me.icd_f48 = False
        Me.icd_f50 = False
        Me.icd_f51 = False
        Me.icd_f52 = False
        Me.icd_f90 = False
        Me.icd_f91 = False
        Me.icd_f98 = False

    End Sub
    ''' <summary>
    ''' Shadows hides MPBaseObject's Fields, so Referral.Fields returns this class's FieldsClass
    ''' with the referral members instead of the base set.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            ' Lazy creation: the first read builds the instance, and every later read returns that
            ' same cached object.
            If Object.ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property
    ''' <summary>
    ''' Builds criteria operands by name. Scalar members return an OperandProperty, and reference
    ''' members return the related class's FieldsClass, so paths into related objects can be chained
    ''' into CriteriaOperator expressions.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
        ''' <summary>
        ''' Root constructor, used by the shared Fields property when no parent path exists.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Used when another class's FieldsClass reaches a Referral through a reference. The member
        ''' name is handed to the base class.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        ''' <summary>
        ''' Every FieldName constant must equal its property's name. Renaming a property without its
        ''' constant makes criteria refer to a member that does not exist.
        ''' </summary>
        Public Const ReferralGUIDFieldName As String = "ReferralGUID"
        Public ReadOnly Property ReferralGUID() As OperandProperty
            Get
                ' Each read builds a new OperandProperty. The operands are not cached, so they can
                ' be used freely in separate expressions.
                Return New OperandProperty(GetNestedName(ReferralGUIDFieldName))
            End Get
        End Property
        Public Const ClientFieldName As String = "Client"
        ''' <summary>
        ''' Returns Client's own FieldsClass instead of an operand, so a criterion can continue into
        ''' the client's members.
        ''' </summary>
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName(ClientFieldName))
            End Get
        End Property
        Public Const ReferrersFieldName As String = "Referrers"
        Public ReadOnly Property Referrers() As Referrers.FieldsClass
            Get
                ' Same chaining for the referrer. The member name is Referrers, matching the
                ' property, not the backing field.
                Return New Referrers.FieldsClass(GetNestedName(ReferrersFieldName))
            End Get
        End Property
        Public Const ReferralDetailsFieldName As String = "ReferralDetails"
        Public ReadOnly Property ReferralDetails() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralDetailsFieldName))
            End Get
        End Property
        ''' <summary>
        ''' Names the NonPersistent display property, which has no column of its own.
        ''' </summary>
        Public Const ReferrersReferrerFullNameFieldName As String = "ReferrersReferrerFullName"
        Public ReadOnly Property ReferrersReferrerFullName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrersReferrerFullNameFieldName))
            End Get
        End Property
        Public Const ReferralReasonFieldName As String = "ReferralReason"
        Public ReadOnly Property ReferralReason() As ReferralReason.FieldsClass
            Get
                ' Chains into ReferralReason's FieldsClass in the same way as Client.
                Return New ReferralReason.FieldsClass(GetNestedName(ReferralReasonFieldName))
            End Get
        End Property
        Public Const ReferralDateFieldName As String = "ReferralDate"
        Public ReadOnly Property ReferralDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralDateFieldName))
            End Get
        End Property
        Public Const ReferralDurationMonthsFieldName As String = "ReferralDurationMonths"
        Public ReadOnly Property ReferralDurationMonths() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralDurationMonthsFieldName))
            End Get
        End Property
        Public Const ReferralDurationNoOfVisitsFieldName As String = "ReferralDurationNoOfVisits"
        Public ReadOnly Property ReferralDurationNoOfVisits() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralDurationNoOfVisitsFieldName))
            End Get
        End Property
        Public Const InsuranceTypeIDFieldName As String = "InsuranceTypeID"
        Public ReadOnly Property InsuranceTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InsuranceTypeIDFieldName))
            End Get
        End Property
        Public Const IsCurrentReferralFieldName As String = "IsCurrentReferral"
        Public ReadOnly Property IsCurrentReferral() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IsCurrentReferralFieldName))
            End Get
        End Property
        Public Const EAPReferralNumberFieldName As String = "EAPReferralNumber"
        Public ReadOnly Property EAPReferralNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EAPReferralNumberFieldName))
            End Get
        End Property
        Public Const EAPReferralQtyUsedFieldName As String = "EAPReferralQtyUsed"
        Public ReadOnly Property EAPReferralQtyUsed() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EAPReferralQtyUsedFieldName))
            End Get
        End Property
        Public Const ReferralOrderNoFieldName As String = "ReferralOrderNo"
        Public ReadOnly Property ReferralOrderNo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralOrderNoFieldName))
            End Get
        End Property
        Public Const ReferralATAPSNoFieldName As String = "ReferralATAPSNo"
        Public ReadOnly Property ReferralATAPSNo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralATAPSNoFieldName))
            End Get
        End Property
        ''' <summary>
        ''' The snake_case constants copy the property names exactly, underscores included.
        ''' </summary>
        Public Const lives_aloneFieldName As String = "lives_alone"
        Public ReadOnly Property lives_alone() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(lives_aloneFieldName))
            End Get
        End Property
        Public Const low_incomeFieldName As String = "low_income"
        Public ReadOnly Property low_income() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(low_incomeFieldName))
            End Get
        End Property
        Public Const educationFieldName As String = "education"
        Public ReadOnly Property education() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(educationFieldName))
            End Get
        End Property
        Public Const additional_sessionsFieldName As String = "additional_sessions"
        Public ReadOnly Property additional_sessions() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(additional_sessionsFieldName))
            End Get
        End Property
        Public Const conclusionFieldName As String = "conclusion"
        Public ReadOnly Property conclusion() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(conclusionFieldName))
            End Get
        End Property
        Public Const icd_otherFieldName As String = "icd_other"
        Public ReadOnly Property icd_other() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_otherFieldName))
            End Get
        End Property
        Public Const icd_unknownFieldName As String = "icd_unknown"
        Public ReadOnly Property icd_unknown() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_unknownFieldName))
            End Get
        End Property
        Public Const icd_f1FieldName As String = "icd_f1"
        Public ReadOnly Property icd_f1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f1FieldName))
            End Get
        End Property
        Public Const icd_f2FieldName As String = "icd_f2"
        Public ReadOnly Property icd_f2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f2FieldName))
            End Get
        End Property
        Public Const icd_f3FieldName As String = "icd_f3"
        Public ReadOnly Property icd_f3() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f3FieldName))
            End Get
        End Property
        Public Const icd_f4FieldName As String = "icd_f4"
        Public ReadOnly Property icd_f4() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f4FieldName))
            End Get
        End Property
        Public Const icd_f5FieldName As String = "icd_f5"
        Public ReadOnly Property icd_f5() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f5FieldName))
            End Get
        End Property
        Public Const st_diagnosisFieldName As String = "st_diagnosis"
        Public ReadOnly Property st_diagnosis() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_diagnosisFieldName))
            End Get
        End Property
        Public Const st_psycho_edFieldName As String = "st_psycho_ed"
        Public ReadOnly Property st_psycho_ed() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_psycho_edFieldName))
            End Get
        End Property
        Public Const st_cbt_behaviourFieldName As String = "st_cbt_behaviour"
        Public ReadOnly Property st_cbt_behaviour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_cbt_behaviourFieldName))
            End Get
        End Property
        Public Const st_cbt_cognitiveFieldName As String = "st_cbt_cognitive"
        Public ReadOnly Property st_cbt_cognitive() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_cbt_cognitiveFieldName))
            End Get
        End Property
        Public Const st_cbt_relaxationFieldName As String = "st_cbt_relaxation"
        Public ReadOnly Property st_cbt_relaxation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_cbt_relaxationFieldName))
            End Get
        End Property
        Public Const st_cbt_skillsFieldName As String = "st_cbt_skills"
        Public ReadOnly Property st_cbt_skills() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_cbt_skillsFieldName))
            End Get
        End Property
        Public Const st_cbt_otherFieldName As String = "st_cbt_other"
        Public ReadOnly Property st_cbt_other() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_cbt_otherFieldName))
            End Get
        End Property
        Public Const st_interpersonalFieldName As String = "st_interpersonal"
        Public ReadOnly Property st_interpersonal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_interpersonalFieldName))
            End Get
        End Property
        Public Const st_otherFieldName As String = "st_other"
        Public ReadOnly Property st_other() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_otherFieldName))
            End Get
        End Property
        Public Const st_narrativeFieldName As String = "st_narrative"
        Public ReadOnly Property st_narrative() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_narrativeFieldName))
            End Get
        End Property
        Public Const med_benzoFieldName As String = "med_benzo"
        Public ReadOnly Property med_benzo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(med_benzoFieldName))
            End Get
        End Property
        Public Const med_antidepFieldName As String = "med_antidep"
        Public ReadOnly Property med_antidep() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(med_antidepFieldName))
            End Get
        End Property
        Public Const med_moodFieldName As String = "med_mood"
        Public ReadOnly Property med_mood() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(med_moodFieldName))
            End Get
        End Property
        Public Const med_phenoFieldName As String = "med_pheno"
        Public ReadOnly Property med_pheno() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(med_phenoFieldName))
            End Get
        End Property
        Public Const previous_careFieldName As String = "previous_care"
        Public ReadOnly Property previous_care() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(previous_careFieldName))
            End Get
        End Property
        Public Const referral_typeFieldName As String = "referral_type"
        Public ReadOnly Property referral_type() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(referral_typeFieldName))
            End Get
        End Property
        ''' <summary>
        ''' EAPReferralQtyRemaining is computed and unstored, so this operand names a member with no
        ''' column.
        ''' </summary>
        Public Const EAPReferralQtyRemainingFieldName As String = "EAPReferralQtyRemaining"
        Public ReadOnly Property EAPReferralQtyRemaining() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EAPReferralQtyRemainingFieldName))
            End Get
        End Property
        Public Const icd_no_formal_diagnosisFieldName As String = "icd_no_formal_diagnosis"
        Public ReadOnly Property icd_no_formal_diagnosis() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_no_formal_diagnosisFieldName))
            End Get
        End Property
        Public Const st_family_basedFieldName As String = "st_family_based"
        Public ReadOnly Property st_family_based() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_family_basedFieldName))
            End Get
        End Property
        Public Const st_parent_behaviourFieldName As String = "st_parent_behaviour"
        Public ReadOnly Property st_parent_behaviour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_parent_behaviourFieldName))
            End Get
        End Property
        Public Const st_play_therapyFieldName As String = "st_play_therapy"
        Public ReadOnly Property st_play_therapy() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_play_therapyFieldName))
            End Get
        End Property
        ''' <summary>
        ''' Matches the birth_date property, whose unset value is DateTime.MinValue.
        ''' </summary>
        Public Const birth_dateFieldName As String = "birth_date"
        Public ReadOnly Property birth_date() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(birth_dateFieldName))
            End Get
        End Property
        Public Const due_birth_dateFieldName As String = "due_birth_date"
        Public ReadOnly Property due_birth_date() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(due_birth_dateFieldName))
            End Get
        End Property
        Public Const referrer_typeFieldName As String = "referrer_type"
        Public ReadOnly Property referrer_type() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(referrer_typeFieldName))
            End Get
        End Property
        Public Const st_attachmentFieldName As String = "st_attachment"
        Public ReadOnly Property st_attachment() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_attachmentFieldName))
            End Get
        End Property
        Public Const st_parent_interactionFieldName As String = "st_parent_interaction"
        Public ReadOnly Property st_parent_interaction() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_parent_interactionFieldName))
            End Get
        End Property
        Public Const st_family_therapyFieldName As String = "st_family_therapy"
        Public ReadOnly Property st_family_therapy() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(st_family_therapyFieldName))
            End Get
        End Property


        ''' <summary>
        ''' The ICD operands from here follow the same order as the ICD flags in the class.
        ''' </summary>
        Public Const icd_f10_f11FieldName As String = "icd_f10_f11"
        Public ReadOnly Property icd_f10_f11() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f10_f11FieldName))
            End Get
        End Property


        Public Const icd_f32FieldName As String = "icd_f32"
        Public ReadOnly Property icd_f32() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f32FieldName))
            End Get
        End Property


        Public Const icd_f40_f41_f41_1FieldName As String = "icd_f40_f41_f41_1"
        Public ReadOnly Property icd_f40_f41_f41_1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f40_f41_f41_1FieldName))
            End Get
        End Property


        Public Const icd_f43_2FieldName As String = "icd_f43_2"
        Public ReadOnly Property icd_f43_2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f43_2FieldName))
            End Get
        End Property


        Public Const icd_f44FieldName As String = "icd_f44"
        Public ReadOnly Property icd_f44() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f44FieldName))
            End Get
        End Property


        Public Const icd_f45FieldName As String = "icd_f45"
        Public ReadOnly Property icd_f45() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f45FieldName))
            End Get
        End Property


        Public Const icd_f48FieldName As String = "icd_f48"
        Public ReadOnly Property icd_f48() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f48FieldName))
            End Get
        End Property


        Public Const icd_f50FieldName As String = "icd_f50"
        Public ReadOnly Property icd_f50() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f50FieldName))
            End Get
        End Property


        Public Const icd_f51FieldName As String = "icd_f51"
        Public ReadOnly Property icd_f51() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f51FieldName))
            End Get
        End Property


        Public Const icd_f52FieldName As String = "icd_f52"
        Public ReadOnly Property icd_f52() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f52FieldName))
            End Get
        End Property


        Public Const icd_f90FieldName As String = "icd_f90"
        Public ReadOnly Property icd_f90() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f90FieldName))
            End Get
        End Property


        Public Const icd_f91FieldName As String = "icd_f91"
        Public ReadOnly Property icd_f91() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f91FieldName))
            End Get
        End Property


        Public Const icd_f98FieldName As String = "icd_f98"
        Public ReadOnly Property icd_f98() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(icd_f98FieldName))
            End Get
        End Property


        ''' <summary>
        ''' Appointments is a collection member, so this operand refers to the associated
        ''' appointments rather than a single column.
        ''' </summary>
        Public Const AppointmentsFieldName As String = "Appointments"
        Public ReadOnly Property Appointments() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentsFieldName))
            End Get
        End Property
    End Class
End Class
