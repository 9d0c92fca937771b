' Persists a referrer's names, organisation, phone, fax, address, email and messaging identifiers
' as an XPO object with a Guid key. New instances get a fresh key, a creation time and an inactive
' flag of False in AfterConstruction, while loaded instances keep their stored values. Title and
' referral source are held as bare Guids, and the title is looked up through the session on each
' read. Postcode details come through the Postcode association. Computed name and address
' properties are not stored. The nested FieldsClass, cached once by Fields, builds criteria
' operands by property name, including nested paths into Postcode.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

''' <summary>
''' Each string in Indices declares a separate index, so the title Guid and the referral source Guid
''' each get a single-column index rather than one composite index.
''' </summary>
<Indices("ReferrerTitleGUID", "ReferralSourceGUID")> _
Public Class Referrers
    Inherits MPBaseObject

    ''' <summary>
    ''' The key lives only in this field, and PersistentAttribute names its column ReferrerGUID.
    ''' Nothing outside the class can set it, so its value comes from AfterConstruction for new
    ''' objects and from the database for loaded ones.
    ''' </summary>
    <Key> <PersistentAttribute("ReferrerGUID")> Private fReferrerGUID As Guid
    Private fReferrerFirstName As String
    Private fReferrerLastName As String
    Private fReferrerOrganisation As String
    Private fReferrerCreated As DateTime
    Private fReferrerPhone1 As String
    Private fReferrerPhone2 As String
    Private fReferrerFax As String
    Private fReferrerAddressLine1 As String
    Private fReferrerAddressLine2 As String
    Private fReferrerProviderID As String
    Private fReferrerEmail As String
    ''' <summary>
    ''' These are raw Guid values with no XPO association. ReferrerTitleGUID is turned into a Titles
    ''' object only inside ReferrerTitleDescription.
    ''' </summary>
    Private fReferralSourceGUID As Guid
    Private fReferrerTitleGUID As Guid
    ''' <summary>
    ''' Backing field for the Postcode association, whose key is stored in the ReferrerPostcodeGUID
    ''' column named on the property.
    ''' </summary>
    Private fPostcode As Postcode
    Private fArgusEmailAddress As String
    Private fReferrerSecureMessagingProvider As String
    Private fReferralNetUserID As String
    Private fMedicalObjectsUserID As String
    Private fReferrerInactive As Boolean
    Private fReferrerATAPSCode As String

    <Association("Referral-Referrers"), Delayed> _
    Public ReadOnly Property Referral As XPCollection(Of Referral)
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' PersistentAlias makes criteria and sorting on ReferrerGUID resolve to the fReferrerGUID
    ''' field, since this read-only property has no column of its own.
    ''' </summary>
    <PersistentAlias("fReferrerGUID")> _
    Public ReadOnly Property ReferrerGUID() As Guid
        Get
            Return fReferrerGUID
        End Get
    End Property

    ''' <summary>
    ''' Size here and on the properties below sets the column length XPO uses when it builds the
    ''' schema. Strings without a Size fall back to XPO's default length.
    ''' </summary>
    <Size(50)> _
    Public Property ReferrerFirstName() As String
        Get
            Return fReferrerFirstName
        End Get
        Set(value As String)
            ' SetPropertyValue assigns the field and raises XPO's change notification, so the
            ' object is tracked as modified. Every setter in this class follows this pattern, and
            ' writing a backing field directly would bypass that tracking.
            SetPropertyValue("ReferrerFirstName", fReferrerFirstName, value)
        End Set
    End Property

    <Size(50)> _
    Public Property ReferrerLastName() As String
        Get
            Return fReferrerLastName
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerLastName", fReferrerLastName, value)
        End Set
    End Property

    <Size(100)> _
    Public Property ReferrerOrganisation() As String
        Get
            Return fReferrerOrganisation
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerOrganisation", fReferrerOrganisation, value)
        End Set
    End Property

    ''' <summary>
    ''' Has no Size because a DateTime maps to a date column. New referrers get the local clock time
    ''' from AfterConstruction.
    ''' </summary>
    Public Property ReferrerCreated As Date
    Get
        Return fReferrerCreated

    End Get
    Set(value As Date)
        SetPropertyValue("ReferrerCreated", fReferrerCreated, value)
    End Set
    End Property

    <Size(50)> _
    Public Property ReferrerPhone1() As String
        Get
            Return fReferrerPhone1
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerPhone1", fReferrerPhone1, value)
        End Set
    End Property

    <Size(50)> _
    Public Property ReferrerPhone2() As String
        Get
            Return fReferrerPhone2
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerPhone2", fReferrerPhone2, value)
        End Set
    End Property

    <Size(50)> _
    Public Property ReferrerFax() As String
        Get
            Return fReferrerFax
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerFax", fReferrerFax, value)
        End Set
    End Property

    <Size(100)> _
    Public Property ReferrerAddressLine1() As String
        Get
            Return fReferrerAddressLine1
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerAddressLine1", fReferrerAddressLine1, value)
        End Set
    End Property

    <Size(100)> _
    Public Property ReferrerAddressLine2() As String
        Get
            Return fReferrerAddressLine2
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerAddressLine2", fReferrerAddressLine2, value)
        End Set
    End Property

    <Size(50)> _
    Public Property ReferrerProviderID() As String
        Get
            Return fReferrerProviderID
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerProviderID", fReferrerProviderID, value)
        End Set
    End Property

    ''' <summary>
    ''' 254 characters wide, the same width as ArgusEmailAddress.
    ''' </summary>
    <Size(254)> _
    Public Property ReferrerEmail() As String
        Get
            Return fReferrerEmail
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerEmail", fReferrerEmail, value)
        End Set
    End Property


    ''' <summary>
    ''' The Guid setters pass the type explicitly. The value is stored as given and is not checked
    ''' here against any existing referral source or title.
    ''' </summary>
    Public Property ReferralSourceGUID() As Guid
        Get
            Return fReferralSourceGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("ReferralSourceGUID", fReferralSourceGUID, value)
        End Set
    End Property


    Public Property ReferrerTitleGUID() As Guid
        Get
            Return fReferrerTitleGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("ReferrerTitleGUID", fReferrerTitleGUID, value)
        End Set
    End Property


    ''' <summary>
    ''' The association name ties this reference to its counterpart on Postcode. PersistentAttribute
    ''' stores the linked key in the ReferrerPostcodeGUID column instead of a column named after the
    ''' property.
    ''' </summary>
    <Association("Referrers-Postcode"), PersistentAttribute("ReferrerPostcodeGUID")>
    Public Property Postcode() As Postcode
        Get
            Return fPostcode
        End Get
        Set(value As Postcode)
            SetPropertyValue(Of Postcode)("Postcode", fPostcode, value)
        End Set
    End Property

    <Size(254)>
    Public Property ArgusEmailAddress() As String
        Get
            Return fArgusEmailAddress
        End Get
        Set(value As String)
            SetPropertyValue("ArgusEmailAddress", fArgusEmailAddress, value)
        End Set
    End Property

    ''' <summary>
    ''' Size(1) limits the column to a single character, so the provider is stored as a
    ''' one-character code.
    ''' </summary>
    <Size(1)>
    Public Property ReferrerSecureMessagingProvider() As String
        Get
            Return fReferrerSecureMessagingProvider
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerSecureMessagingProvider", fReferrerSecureMessagingProvider, value)
        End Set
    End Property

    <Size(100)>
    Public Property ReferralNetUserID() As String
        Get
            Return fReferralNetUserID
        End Get
        Set(value As String)
            SetPropertyValue("ReferralNetUserID", fReferralNetUserID, value)
        End Set
    End Property

    <Size(50)>
    Public Property MedicalObjectsUserID() As String
        Get
            Return fMedicalObjectsUserID
        End Get
        Set(value As String)
            SetPropertyValue("MedicalObjectsUserID", fMedicalObjectsUserID, value)
        End Set
    End Property

    ''' <summary>
    ''' New referrers start with this flag set to False in AfterConstruction.
    ''' </summary>
    Public Property ReferrerInactive As Boolean
        Get
            Return fReferrerInactive
        End Get
        Set(value As Boolean)
            SetPropertyValue("ReferrerInactive", fReferrerInactive, value)
        End Set
    End Property

    <Size(50)>
    Public Property ReferrerATAPSCode() As String
        Get
            Return fReferrerATAPSCode
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerATAPSCode", fReferrerATAPSCode, value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike the f-prefixed fields above, its backing field _referrerATAPSType is declared after
    ''' the property. Like ReferrerATAPSCode, it is a 50-character column.
    ''' </summary>
    <Size(50)>
    Public Property ReferrerATAPSType() As String
        Get
            Return _referrerATAPSType
        End Get
        Set(value As String)
            SetPropertyValue("ReferrerATAPSType", _referrerATAPSType, value)
        End Set
    End Property
    Private _referrerATAPSType As String

    ''' <summary>
    ''' Computed on every read and never stored. With first "F" and an empty last name it gives "F".
    ''' With an empty first name and last "L" it gives "L". With both it gives "F L", and with
    ''' neither it gives an empty string.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property ReferrerFullName As String
        Get
            ' IsNullOrEmpty treats Nothing and "" alike, so an unset name behaves like an empty
            ' one. A name made only of spaces still counts as present.
            If String.IsNullOrEmpty(ReferrerFirstName) Then
                If String.IsNullOrEmpty(ReferrerLastName) Then
                    Return String.Empty
                Else
                    Return ReferrerLastName
                End If
            Else
                If String.IsNullOrEmpty(ReferrerLastName) Then
                    Return ReferrerFirstName
                Else
                    Return String.Format("{0} {1}", ReferrerFirstName, ReferrerLastName)
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Uses the same fallbacks as ReferrerFullName for missing parts. When both parts are present
    ''' the last name comes first, so "F" and "L" give "L, F".
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property ReferrerLastFirstName As String
        Get
            If String.IsNullOrEmpty(ReferrerFirstName) Then
                If String.IsNullOrEmpty(ReferrerLastName) Then
                    Return String.Empty
                Else
                    Return ReferrerLastName
                End If
            Else
                If String.IsNullOrEmpty(ReferrerLastName) Then
                    Return ReferrerFirstName
                Else
                    Return String.Format("{0}, {1}", ReferrerLastName, ReferrerFirstName)
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Uses the same fallbacks again. When both parts are present the first name comes first, and
    ''' the two are joined with a comma and a space.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property ReferrerFirstLastName As String
        Get
            If String.IsNullOrEmpty(ReferrerFirstName) Then
                If String.IsNullOrEmpty(ReferrerLastName) Then
                    Return String.Empty
                Else
                    Return ReferrerLastName
                End If
            Else
                If String.IsNullOrEmpty(ReferrerLastName) Then
                    Return ReferrerFirstName
                Else
                    Return String.Format("{0}, {1}", ReferrerFirstName, ReferrerLastName)
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Every read triggers a title lookup through ReferrerTitleDescription. A title "Dr" with full
    ''' name "F L" gives "Dr F L", and with no title the result is just the full name.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property ReferrerFullNameAndTitle As String
        Get
            If ReferrerTitleDescription.Length > 0 Then
                Return String.Format("{0} {1}", ReferrerTitleDescription, ReferrerFullName)
            Else
                Return ReferrerFullName
            End If
        End Get
    End Property
    ''' <summary>
    ''' This accessor and the suburb and state accessors return Nothing, not an empty string, when
    ''' no Postcode is linked, so callers must handle Nothing.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property ReferrerPostcode As String
        Get
            If IsNothing(Postcode) Then
                Return Nothing
            Else
                Return Postcode.Postcode_
            End If

        End Get

    End Property
    <NonPersistent()>
    Public ReadOnly Property ReferrerSuburb As String
        Get
            If IsNothing(Postcode) Then
                Return Nothing
            Else
                Return Postcode.Suburb
            End If
        End Get
    End Property
    ''' <summary>
    ''' Guards two levels: a missing Postcode and a Postcode without a StateRegion both return
    ''' Nothing before StateRegion_ is read.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property ReferrerStateRegion As String
        Get
            If IsNothing(Postcode) Then
                Return Nothing
            Else
                If IsNothing(Postcode.StateRegion) Then
                    Return Nothing
                Else
                    Return Postcode.StateRegion.StateRegion_
                End If

            End If
        End Get
    End Property

    ''' <summary>
    ''' Looks up the title by the stored Guid through the object's own session on every read, which
    ''' may reach the database. When no Titles object has that key, the result is an empty string
    ''' rather than Nothing.
    ''' </summary>
    <NonPersistent>
    Public ReadOnly Property ReferrerTitleDescription As String
        Get
            Dim Title As Titles = Session.GetObjectByKey(Of Titles)(fReferrerTitleGUID)
            If Title IsNot Nothing Then
                Return Title.Title
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' HPIO and HPII are both 16-character columns backed by underscore-prefixed fields.
    ''' </summary>
    Private _hPIO As String

    <Size(16)>
    Public Property HPIO As String
        Get
            Return _hPIO
        End Get
        Set(value As String)
            SetPropertyValue("HPIO", _hPIO, value)
        End Set
    End Property

    Private _hPII As String

    <Size(16)>
    Public Property HPII As String
        Get
            Return _hPII
        End Get
        Set(value As String)
            SetPropertyValue("HPII", _hPII, value)
        End Set
    End Property
    ''' <summary>
    ''' XPO objects are always constructed against a session. Loading, saving and the title lookup
    ''' all go through that session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' XPO calls AfterConstruction only when a new object is created in code, not when one is
    ''' loaded, so these defaults never overwrite stored data.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The key has to be assigned here because fReferrerGUID has no setter and the plain Key
        ' attribute does not ask XPO to generate it.
        fReferrerGUID = Guid.NewGuid
        ' Goes through the property setter, so the creation time is change-tracked like any other
        ' edit. Now() returns local time.
        ReferrerCreated = Now()
        ' Set explicitly through the setter, even though False is the Boolean default, so the
        ' value is change-tracked like the others.
        ReferrerInactive = False
    End Sub

    Private Shadows Shared _Fields As FieldsClass

    ''' <summary>
    ''' Shadows hides the base class's shared Fields, so Referrers.Fields returns operands for this
    ''' class's own properties.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            ' The FieldsClass instance is created on first access and reused for every later call.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If

            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Builds criteria operands by property name. The parameterless constructor gives top-level
    ''' names. The string constructor supplies a prefix, so GetNestedName produces dotted paths; for
    ''' example, the prefix "Referrer" turns "ReferrerLastName" into "Referrer.ReferrerLastName".
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        ''' <summary>
        ''' Each constant must match its property name exactly, because criteria built from it are
        ''' resolved by name at query time. Renaming a property without updating its constant leaves
        ''' criteria pointing at a name that no longer exists.
        ''' </summary>
        Public Const fReferrerGUIDFieldName As String = "fReferrerGUID"
        Public Const ReferrerGUIDFieldName As String = "ReferrerGUID"
        Public Const ReferralFieldName As String = "Referral"
        Public Const ReferrerFirstNameFieldName As String = "ReferrerFirstName"
        Public Const ReferrerLastNameFieldName As String = "ReferrerLastName"
        Public Const ReferrerOrganisationFieldName As String = "ReferrerOrganisation"
        Public Const ReferrerCreatedFieldName As String = "ReferrerCreated"
        Public Const ReferrerPhone1FieldName As String = "ReferrerPhone1"
        Public Const ReferrerPhone2FieldName As String = "ReferrerPhone2"
        Public Const ReferrerFaxFieldName As String = "ReferrerFax"
        Public Const ReferrerAddressLine1FieldName As String = "ReferrerAddressLine1"
        Public Const ReferrerAddressLine2FieldName As String = "ReferrerAddressLine2"
        Public Const ReferrerProviderIDFieldName As String = "ReferrerProviderID"
        Public Const ReferrerEmailFieldName As String = "ReferrerEmail"
        Public Const ReferralSourceGUIDFieldName As String = "ReferralSourceGUID"
        Public Const ReferrerTitleGUIDFieldName As String = "ReferrerTitleGUID"
        Public Const PostcodeFieldName As String = "Postcode"
        Public Const ArgusEmailAddressFieldName As String = "ArgusEmailAddress"
        Public Const ReferrerSecureMessagingProviderFieldName As String = "ReferrerSecureMessagingProvider"
        Public Const ReferralNetUserIDFieldName As String = "ReferralNetUserID"
        Public Const MedicalObjectsUserIDFieldName As String = "MedicalObjectsUserID"
        Public Const ReferrerInactiveFieldName As String = "ReferrerInactive"
        Public Const ReferrerATAPSCodeFieldName As String = "ReferrerATAPSCode"
        Public Const ReferrerATAPSTypeFieldName As String = "ReferrerATAPSType"
        ''' <summary>
        ''' From here to ReferrerTitleDescription the names refer to NonPersistent properties, which
        ''' have no database columns.
        ''' </summary>
        Public Const ReferrerFullNameFieldName As String = "ReferrerFullName"
        Public Const ReferrerLastFirstNameFieldName As String = "ReferrerLastFirstName"
        Public Const ReferrerFirstLastNameFieldName As String = "ReferrerFirstLastName"
        Public Const ReferrerFullNameAndTitleFieldName As String = "ReferrerFullNameAndTitle"
        Public Const ReferrerPostcodeFieldName As String = "ReferrerPostcode"
        Public Const ReferrerSuburbFieldName As String = "ReferrerSuburb"
        Public Const ReferrerStateRegionFieldName As String = "ReferrerStateRegion"
        Public Const ReferrerTitleDescriptionFieldName As String = "ReferrerTitleDescription"
        Public Const HPIOFieldName As String = "HPIO"
        Public Const HPIIFieldName As String = "HPII"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each getter builds a new OperandProperty on every call, so the returned operands are not
        ''' shared between criteria.
        ''' </summary>
        Public ReadOnly Property fReferrerGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(fReferrerGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property Referral() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerFirstName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerFirstNameFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerLastName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerLastNameFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerOrganisation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerOrganisationFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerCreated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerCreatedFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerPhone1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerPhone1FieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerPhone2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerPhone2FieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerFax() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerFaxFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerAddressLine1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerAddressLine1FieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerAddressLine2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerAddressLine2FieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerProviderID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerProviderIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerEmail() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerEmailFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferralSourceGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralSourceGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerTitleGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerTitleGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Returns Postcode's own FieldsClass seeded with the "Postcode" prefix, so operands taken
        ''' from it get dotted paths that start with Postcode.
        ''' </summary>
        Public ReadOnly Property Postcode() As Postcode.FieldsClass
            Get
                Return New Postcode.FieldsClass(GetNestedName(PostcodeFieldName))
            End Get
        End Property

        Public ReadOnly Property ArgusEmailAddress() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ArgusEmailAddressFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerSecureMessagingProvider() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerSecureMessagingProviderFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferralNetUserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralNetUserIDFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicalObjectsUserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MedicalObjectsUserIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerInactive() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerInactiveFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerATAPSCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerATAPSCodeFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerATAPSType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerATAPSTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerFullName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerFullNameFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerLastFirstName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerLastFirstNameFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerFirstLastName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerFirstLastNameFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerFullNameAndTitle() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerFullNameAndTitleFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerPostcode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerPostcodeFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerSuburb() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerSuburbFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerStateRegion() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerStateRegionFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferrerTitleDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrerTitleDescriptionFieldName))
            End Get
        End Property

        Public ReadOnly Property HPIO() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(HPIOFieldName))
            End Get
        End Property

        Public ReadOnly Property HPII() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(HPIIFieldName))
            End Get
        End Property
    End Class

End Class
