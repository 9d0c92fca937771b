' Defines the persisted Client record kept in an XPO session. It holds plain stored fields, turns
' stored GUIDs into display text through key lookups, runs aggregate queries over the
' Appointments, GeneralLedger and ClientAccess associations, and builds display strings from
' Phones and Addresses. Setters go through SetPropertyValue or SetDelayedPropertyValue so XPO
' tracks each change. The phone strings and the Appointments collection are built once per object
' and kept in private fields, while the other NonPersistent read-only properties recompute on
' every read. A new record gets its key and creation defaults in AfterConstruction, and the nested
' FieldsClass with its shared Fields instance supplies typed criteria operands named after these
' properties.
Option Explicit On
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

''' <summary>
''' Each entry asks XPO for a database index on that column. "LastName;FirstName" is one composite
''' index over both columns, so a search or sort by last name then first name can use it, alongside
''' the single-column LastName index.
''' </summary>
<Indices("MaritalStatusGUID", "PreferredPaymentTypeGUID", "ClientTitleGUID", "BenefitTypeGUID", "HealthFundGUID", "OccupationGUID", "ClientEntryTypeID", "EthnicityGUID", "FirstName", "LastName", "LastName;FirstName", "ThirdPartyBillableGUID")>
Public Class Client
    Inherits MPBaseObject

    ''' <summary>
    ''' Backing field of NDISNumber, declared here rather than beside its property; only that
    ''' property's setter writes it, through SetPropertyValue.
    ''' </summary>
    Private _nDISNumber As String
    ''' <summary>
    ''' Backing field of the 32-character SLK property below.
    ''' </summary>
    Private _sLK As String
    ''' <summary>
    ''' Primary key, stored in the ClientGUID column. The field has no setter, so AfterConstruction
    ''' assigns it directly for a new record, and XPO fills it when a saved record is loaded.
    ''' </summary>
    <Key, Persistent("ClientGUID")> Private fClientGUID As Guid
    ''' <summary>
    ''' PersistentAlias lets criteria and sorts use ClientGUID as a name for the key field, even
    ''' though this property is read-only and not mapped itself.
    ''' </summary>
    <PersistentAlias("fClientGUID")> Public ReadOnly Property ClientGUID() As Guid
        Get
            Return fClientGUID
        End Get
    End Property

    Private fFirstName As String
    ''' <summary>
    ''' Size(50) limits the column to 50 characters.
    ''' </summary>
    <Size(50)> Property FirstName() As String
        Get
            Return fFirstName
        End Get
        Set(ByVal value As String)
            ' SetPropertyValue assigns the backing field and raises XPO's change notification,
            ' which is how the session knows the object needs saving.
            SetPropertyValue(Of String)("FirstName", fFirstName, value)
        End Set
    End Property

    Private fLastName As String
    <Size(50)> Property LastName() As String
        Get
            Return fLastName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("LastName", fLastName, value)
        End Set
    End Property

    Private fDateOfBirth As Date
    ''' <summary>
    ''' A date of birth that was never set holds Date.MinValue; the DOB part properties and
    ''' CalculateAge treat that value as no date and return 0.
    ''' </summary>
    Property DateOfBirth() As Date
        Get
            Return fDateOfBirth
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DateOfBirth", fDateOfBirth, value)
        End Set
    End Property

    ''' <summary>
    ''' Follows the same pattern as the other string properties, except that its backing field _sLK
    ''' is declared at the top of the class.
    ''' </summary>
    <Size(32)> Property SLK() As String
        Get
            Return _sLK
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SLK", _sLK, value)
        End Set
    End Property

    Private fMaritalStatusGUID As Guid
    ''' <summary>
    ''' Only the key of the marital status row is stored. MaritalStatus resolves the text on each
    ''' read, so a new GUID shows its text on the next read with no cached copy to clear.
    ''' </summary>
    Property MaritalStatusGUID() As Guid
        Get
            Return fMaritalStatusGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("MaritalStatusGUID", fMaritalStatusGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Resolves the marital status text on each read by building a new XPCollection over this
    ''' object's session and looking the key up in it. An empty GUID short-circuits to an empty
    ''' string. A non-empty key must match an existing MaritalStatus object, because the Lookup
    ''' result is dereferenced directly.
    ''' </summary>
    <NonPersistent()> ReadOnly Property MaritalStatus() As String
        Get
            Dim _MaritalStatus As String = ""
            If Not IsNothing(MaritalStatusGUID) Then
                If Not MaritalStatusGUID = Guid.Empty Then
                    ' Using disposes the lookup collection once the text has been copied out, so
                    ' nothing outlives the read.
                    Using lookupList As New XPCollection(Of MaritalStatus)(Session)
                        _MaritalStatus = lookupList.Lookup(MaritalStatusGUID).MaritalStatus_
                    End Using
                End If
            End If
            Return _MaritalStatus
        End Get
    End Property

    ''' <summary>
    ''' Counts related appointments whose AppointmentCancelled is not 1. No date bound is applied,
    ''' so past and future bookings both count. The count is evaluated fresh on every read.
    ''' </summary>
    <NonPersistent()> ReadOnly Property AppointmentsAttended() As Integer
        Get
            'seems that XPO can evaluate only with criteria an aggregate, and not a count.
            'Eg xpCollection("AppointmentGUID" is NOT NULL")
            Return Evaluate(New AggregateOperand("Appointments", Aggregate.Count, Global.vellaLix.Data.Appointments.Fields.AppointmentCancelled <> 1))
        End Get
    End Property

    ''' <summary>
    ''' Example: an AppointmentQtyOnLoad of 12 and 3 non-cancelled appointments give 15. Because
    ''' AppointmentsAttended has no date bound, future bookings are part of the sum.
    ''' </summary>
    <NonPersistent()> ReadOnly Property AppointmentQty() As Integer
        Get
            'this returns the on-load amount from Access conversion, plus, the number of appointments in the new database system
            Return AppointmentQtyOnLoad + AppointmentsAttended
        End Get
    End Property

    ''' <summary>
    ''' Earliest AppointmentStartTime among appointments not flagged cancelled. A client whose only
    ''' booking lies in the future therefore gets that future start time.
    ''' </summary>
    <NonPersistent()> ReadOnly Property FirstAppointmentDate() As Date
        Get
            'XPO does not seem to allow you to evaluate MIN or MAX without WHERE condition.
            'Eg xpCollection("AppointmentGUID" is NOT NULL")
            Return Evaluate(New AggregateOperand("Appointments", "AppointmentStartTime", Aggregate.Min, Global.vellaLix.Data.Appointments.Fields.AppointmentCancelled <> 1))
        End Get
    End Property

    ''' <summary>
    ''' Latest start time strictly before the current moment, with cancelled appointments skipped.
    ''' It returns Date.MinValue when there is none, which callers can test as meaning no previous
    ''' appointment.
    ''' </summary>
    <NonPersistent()> ReadOnly Property LastAppointmentDate() As Date
        Get
            Dim result As Object
            'XPO does not allow you to evaluate MIN or MAX without WHERE condition.
            'Eg xpCollection("AppointmentGUID" is NOT NULL")
            result = Evaluate(New AggregateOperand("Appointments", "AppointmentStartTime", Aggregate.Max,
                (Global.vellaLix.Data.Appointments.Fields.AppointmentStartTime < Now) _
                And (Global.vellaLix.Data.Appointments.Fields.AppointmentCancelled <> 1)))
            ' No matching rows yields Nothing, which is mapped explicitly to Date.MinValue before
            ' CDate converts a real result.
            If IsNothing(result) Then Return Date.MinValue

            Return CDate(result)
        End Get
    End Property

    ''' <summary>
    ''' Mirror of LastAppointmentDate: the earliest start time strictly after now, with cancelled
    ''' appointments excluded. Both comparisons are strict, so an appointment starting at exactly
    ''' the current moment falls in neither property.
    ''' </summary>
    <NonPersistent()> ReadOnly Property NextAppointmentDate() As Date
        Get
            Dim result As Object
            'XPO does not allow you to evaluate MIN or MAX without WHERE condition.
            'Eg xpCollection("AppointmentGUID" is NOT NULL")
            result = Evaluate(New AggregateOperand("Appointments", "AppointmentStartTime", Aggregate.Min,
                (Global.vellaLix.Data.Appointments.Fields.AppointmentStartTime > Now) _
                And (Global.vellaLix.Data.Appointments.Fields.AppointmentCancelled <> 1)))
            If IsNothing(result) Then Return Date.MinValue
            Return CDate(result)
        End Get
    End Property

    <NonPersistent()> ReadOnly Property AppointmentsBookedThisYear() As Integer
        Get
            ' Delegates to GetAppointmentsBookedThisYear, which returns 0 instead of throwing when
            ' its query fails.
            Return GetAppointmentsBookedThisYear()
        End Get
    End Property

    <NonPersistent()> Public ReadOnly Property ClientFirstLastName() As String
        Get
            ' Example: FirstName "First" and LastName "Last" give "First Last". String.Format
            ' renders Nothing as empty, so a missing part leaves a single leading or trailing
            ' space.
            Return String.Format("{0} {1}", FirstName, LastName)
        End Get
    End Property

    <NonPersistent()> Public ReadOnly Property ClientFirstPreferredLastName() As String
        Get
            ' Falls back to first and last name only when PreferredName is Nothing or empty.
            If String.IsNullOrEmpty(PreferredName) Then Return ClientFirstLastName
            ' The format places argument 2 between the other two, so "First", "Last" and "Pref"
            ' become "First (Pref) Last".
            Return String.Format("{0} ({2}) {1}", FirstName, LastName, PreferredName)
        End Get
    End Property

    <NonPersistent()> Public ReadOnly Property ClientLastFirstName() As String
        Get
            ' Example: "Last, First". FullName further down builds the same string.
            Return String.Format("{0}, {1}", LastName, FirstName)
        End Get
    End Property

    ''' <summary>
    ''' Counts every related appointment whose AppointmentDate falls in the current calendar year.
    ''' The criteria carry no cancellation test, so cancelled appointments are included.
    ''' </summary>
    Private Function GetAppointmentsBookedThisYear() As Integer
        Dim AppointmentsThisYear As Integer
        Dim StartOfYear, EndOfYear As Date
        Dim result As Object

        ' The range is half-open: it runs from midnight on the first of January up to, but not
        ' including, midnight on the first of January of the next year. An appointment at any time
        ' on the last day of the year is therefore still counted.
        StartOfYear = New Date(Now.Year, 1, 1)
        EndOfYear = New Date(Now.Year + 1, 1, 1)

        Try
            ' The count is taken over AppointmentGUID, of which each matching appointment has one.
            result = Evaluate(New AggregateOperand("Appointments", "AppointmentGUID", Aggregate.Count,
                (Global.vellaLix.Data.Appointments.Fields.AppointmentDate >= StartOfYear) _
                And (Global.vellaLix.Data.Appointments.Fields.AppointmentDate < EndOfYear)))
            ' The Object result is converted implicitly to Integer here; a failure in either the
            ' query or the conversion lands in the Catch.
            AppointmentsThisYear = result
        Catch
            ' Any exception becomes a count of 0, so a result of 0 covers both a client with no
            ' bookings and a failed query.
            AppointmentsThisYear = 0
        End Try
        Return AppointmentsThisYear
    End Function

    <NonPersistent()> ReadOnly Property AppointmentsAttendedThisYear() As Integer
        Get
            ' Non-cancelled appointments dated from the first of January up to the end of today;
            ' see GetAppointmentsAttendedThisYear.
            Return GetAppointmentsAttendedThisYear()
        End Get
    End Property

    ''' <summary>
    ''' Works like GetAppointmentsBookedThisYear but stops at the end of today and leaves out
    ''' appointments whose AppointmentCancelled is 1. Bookings later this year are therefore not
    ''' counted.
    ''' </summary>
    Private Function GetAppointmentsAttendedThisYear() As Integer
        Dim AppointmentsThisYear As Integer
        Dim StartOfYear, EndOfYear As Date
        Dim result As Object

        StartOfYear = New Date(Now.Year, 1, 1)
        ' This bound is midnight at the start of tomorrow. With the strict less-than below, it
        ' takes in appointments at any time today and leaves out tomorrow's. On the last day of
        ' the year it equals the first of January of the next year.
        EndOfYear = DateAdd(DateInterval.Day, 1, Today)

        Try
            'This returns a count (Aggregate.Count) from the Appointments table based on: Appointment GUID,
            'where AppointmentDate field is between Jan 1 of this year to today
            'Appointment must not be flagged as Cancelled
            result = Evaluate(New AggregateOperand("Appointments", "AppointmentGUID", Aggregate.Count,
                    (Global.vellaLix.Data.Appointments.Fields.AppointmentDate >= StartOfYear) _
                    And (Global.vellaLix.Data.Appointments.Fields.AppointmentDate < EndOfYear) _
                    And (Global.vellaLix.Data.Appointments.Fields.AppointmentCancelled <> 1)))

            ' Implicit Object-to-Integer conversion, as in the booked count; any failure falls to
            ' the Catch and yields 0.
            AppointmentsThisYear = result
        Catch
            AppointmentsThisYear = 0
        End Try
        Return AppointmentsThisYear
    End Function

    <NonPersistent()> ReadOnly Property CancellationQty() As Integer
        Get
            ' Number of related appointments with AppointmentCancelled exactly 1, across all
            ' dates; GetCancellationQty returns 0 if the query throws.
            Return GetCancellationQty()
        End Get
    End Property

    Private Function GetCancellationQty() As Integer
        Dim CancellationQty As Integer
        Dim result As Object

        Try
            ' This pairs with the <> 1 filter used by AppointmentsAttended. For an appointment
            ' with a non-null flag, exactly one of the two counts includes it.
            result = Evaluate(New AggregateOperand("Appointments", "AppointmentGUID", Aggregate.Count,
                Global.vellaLix.Data.Appointments.Fields.AppointmentCancelled = 1))
            CancellationQty = result
        Catch
            CancellationQty = 0
        End Try
        Return CancellationQty
    End Function

    <NonPersistent()> ReadOnly Property DOBYear() As Integer
        Get
            ' A never-set DateOfBirth maps to 0 here, and likewise in DOBMonth and DOBDay, instead
            ' of the year 1 and the month and day 1 that Date.MinValue holds.
            If DateOfBirth = Date.MinValue Then Return 0
            Return DateOfBirth.Year
        End Get
    End Property

    <NonPersistent()> ReadOnly Property DOBMonth() As Integer
        Get
            If DateOfBirth = Date.MinValue Then Return 0
            Return DateOfBirth.Month
        End Get
    End Property

    <NonPersistent()> ReadOnly Property DOBDay() As Integer
        Get
            If DateOfBirth = Date.MinValue Then Return 0
            Return DateOfBirth.Day
        End Get
    End Property

    ''' <summary>
    ''' Shared, so it can be used without a Client instance. It returns whole years lived as of
    ''' today, and 0 for Date.MinValue.
    ''' </summary>
    Public Shared Function CalculateAge(ByVal birth As Date) As Long
        Dim Result As Long
        If birth = Date.MinValue Then Return 0

        ' DateDiff with DateInterval.Year only subtracts the year numbers, so the result is one
        ' too high until this year's birthday has passed.
        Result = DateDiff(DateInterval.Year, birth, Date.Now)
        ' Example: a birthday in June, checked in March of a year 24 years after the birth year.
        ' DateDiff gives 24, and birth.AddYears(24) lands in June, after today, so the result
        ' drops to 23. For a 29 February birth in a non-leap year, AddYears gives 28 February, so
        ' the age goes up on that day.
        If birth.AddYears(Result) > Today Then Result -= 1

        Return Result
    End Function

    <NonPersistent()> ReadOnly Property ClientAge() As Long
        Get
            ' Recomputed from DateOfBirth on every read, and 0 when no date of birth is set.
            Return CalculateAge(DateOfBirth)
        End Get
    End Property

    ''' <summary>
    ''' Aggregated makes XPO delete these emails together with the client.
    ''' </summary>
    <Association("Client-Emails"), Aggregated()> ReadOnly Property Emails() As XPCollection(Of Email)
        Get
            Dim result As XPCollection(Of Email)
            result = GetCollection(Of Email)("Emails")
            ' Descending order on the Boolean PrimaryEmail puts True before False, so primary
            ' emails come first. The sort entry is added to the returned collection on every read.
            result.Sorting.Add(New SortProperty(Email.Fields.PrimaryEmail, DevExpress.Xpo.DB.SortingDirection.Descending))
            Return result
        End Get
    End Property

    <Association("Client-ClientMedicalConditions"), Aggregated()> ReadOnly Property ClientMedicalConditions() As XPCollection(Of ClientMedicalConditions)
        Get
            ' Aggregated child collection loaded through the Client-ClientMedicalConditions
            ' association and returned without a sort.
            Return GetCollection(Of ClientMedicalConditions)("ClientMedicalConditions")
        End Get
    End Property

    <Association("Client-ClientMedications"), Aggregated()> ReadOnly Property ClientMedications() As XPCollection(Of ClientMedications)
        Get
            Return GetCollection(Of ClientMedications)("ClientMedications")
        End Get
    End Property

    <Association("Client-ClientSupplements"), Aggregated()> ReadOnly Property ClientSupplements() As XPCollection(Of ClientSupplements)
        Get
            Return GetCollection(Of ClientSupplements)("ClientSupplements")
        End Get
    End Property

    Private _phoneNumbers As String
    Private _phoneNumbersToolTip As String
    Private _mobilePhoneNumbers As String

    ''' <summary>
    ''' Default indexed property: client(False) returns the phone summary and client(True) returns
    ''' PhoneNumbersToolTip. The summary is built only while _phoneNumbers is empty and is reused
    ''' afterwards, so phones changed after the first build are not reflected by this instance.
    ''' </summary>
    <NonPersistent(), Delayed()> Default ReadOnly Property PhoneNumbers(ByVal IsToolTip As Boolean) As String
        Get
            If IsToolTip Then
                Return PhoneNumbersToolTip
            End If
            If String.IsNullOrEmpty(_phoneNumbers) Then
                ' Phones is sorted primary first, so the starred primary number leads the string.
                For Each PhysicalPhone As Phone In Phones
                    Dim PhoneType As String = ""
                    If Not PhysicalPhone.PhoneNo Is Nothing Then
                        If Not PhysicalPhone.PhoneType Is Nothing Then PhoneType = PhysicalPhone.PhoneType.PhoneType_
                        ' Example: a primary phone of type "Mobile" with number N adds "Mobile N*
                        ' ". With no PhoneType the type part is empty and the entry starts with a
                        ' space. Trim removes padding from the stored type text.
                        _phoneNumbers += String.Format("{0} {1}", Trim(PhoneType), PhysicalPhone.PhoneNo)
                        If PhysicalPhone.PrimaryPhone = True Then _phoneNumbers += "*"
                        _phoneNumbers += " "
                    Else
                        ' A phone without a number leaves a visible warning in the summary instead
                        ' of being skipped silently.
                        _phoneNumbers += "Check Client Details - Phone number or Phone Type not entered. "
                    End If
                Next
            End If
            Return _phoneNumbers
        End Get
    End Property
    ''' <summary>
    ''' Walks Phones the same way as PhoneNumbers and adds each phone's notes after its number,
    ''' caching the result in its own field. If the client has no phones, both strings stay empty
    ''' and are rebuilt on every read.
    ''' </summary>
    <NonPersistent(), Delayed()> ReadOnly Property PhoneNumbersToolTip() As String
        Get
            If String.IsNullOrEmpty(_phoneNumbersToolTip) Then
                For Each PhysicalPhone As Phone In Phones
                    Dim PhoneType As String = ""
                    If Not PhysicalPhone.PhoneNo Is Nothing Then
                        If Not PhysicalPhone.PhoneType Is Nothing Then PhoneType = PhysicalPhone.PhoneType.PhoneType_
                        _phoneNumbersToolTip += String.Format("{0} {1}", Trim(PhoneType), PhysicalPhone.PhoneNo)
                        If PhysicalPhone.PrimaryPhone = True Then _phoneNumbersToolTip += "*"
                        _phoneNumbersToolTip += " "
                        If Not PhysicalPhone.PhoneNotes Is Nothing Then _phoneNumbersToolTip += PhysicalPhone.PhoneNotes + " "
                    Else
                        _phoneNumbersToolTip += "Check Client Details - Phone number or Phone Type not entered. "
                    End If
                Next
            End If
            Return _phoneNumbersToolTip
        End Get
    End Property
    ''' <summary>
    ''' Comma-separated numbers of the phones whose type reports IsMobilePhoneType, in the
    ''' primary-first order of Phones. It gives "(None)" when there are no phones or none is a
    ''' mobile. "(None)" is not empty, so it is cached like any other result.
    ''' </summary>
    <NonPersistent(), Delayed()> ReadOnly Property MobilePhoneNumbers() As String
        Get
            If String.IsNullOrEmpty(_mobilePhoneNumbers) Then
                If IsNothing(Phones) OrElse Phones.Count = 0 Then
                    _mobilePhoneNumbers = "(None)"
                    Return _mobilePhoneNumbers
                End If
                Dim MobileCount As Integer = 0
                For Each PhysicalPhone As Phone In Phones
                    If Not IsNothing(PhysicalPhone.PhoneType) AndAlso PhysicalPhone.PhoneType.IsMobilePhoneType Then
                        MobileCount += 1
                        If MobileCount > 1 Then
                            _mobilePhoneNumbers += ", " + PhysicalPhone.PhoneNo
                        Else
                            ' The first mobile assigns the string outright, and later ones append
                            ' with a comma, so two mobiles A and B give "A, B".
                            _mobilePhoneNumbers = PhysicalPhone.PhoneNo
                        End If
                    End If
                Next
                ' Phones exist but none has a mobile type, so the same placeholder is used as for
                ' no phones at all.
                If MobileCount = 0 Then
                    _mobilePhoneNumbers = "(None)"
                End If
            End If
            Return _mobilePhoneNumbers
        End Get
    End Property
    ''' <summary>
    ''' Returns a two-item list. Item 0 is the first address line and item 1 is suburb, state or
    ''' region and postcode joined by single spaces. Both items stay empty strings when no address
    ''' has the type "Home".
    ''' </summary>
    Public Function GetHomeAddress() As Collections.ArrayList
        Dim homeAddress As New Collections.ArrayList
        homeAddress.Add("")
        homeAddress.Add("")
        ' Only the first Home address in the collection is used. String.Equals compares ordinally
        ' and is case-sensitive, so a type stored as "home" does not match.
        For Each _address As Address In Addresses
            If _address.TypeOfAddress.Equals("Home") Then
                homeAddress(0) = _address.AddressLine1
                homeAddress(1) = _address.Suburb & " " & _address.StateRegion & " " & _address.PostalCode
                Exit For
            End If
        Next
        Return homeAddress
    End Function
    ''' <summary>
    ''' Selects the Home address the same way as GetHomeAddress, but joins the two parts with
    ''' vbNewLine into one string. The result is an empty string when no Home address exists.
    ''' </summary>
    Public Function GetHomeAddress_SingleLine() As String
        Dim homeAddress As String = ""
        For Each _address As Address In Addresses
            If _address.TypeOfAddress.Equals("Home") Then
                homeAddress = _address.AddressLine1 & vbNewLine & _address.Suburb & " " & _address.StateRegion & " " & _address.PostalCode
                Exit For
            End If
        Next
        Return homeAddress
    End Function
    <Association("Client-Addresses"), Aggregated()> ReadOnly Property Addresses() As XPCollection(Of Address)
        Get
            ' Aggregated child addresses, searched by both GetHomeAddress methods; no sort is
            ' applied here.
            Return GetCollection(Of Address)("Addresses")
        End Get
    End Property

    <Association("Client-Phones"), Aggregated()> ReadOnly Property Phones() As XPCollection(Of Phone)
        Get
            Dim result As XPCollection(Of Phone)
            result = GetCollection(Of Phone)("Phones")
            ' Descending order on the Boolean PrimaryPhone puts primary phones first. The phone
            ' strings built above rely on this order to lead with the primary number.
            result.Sorting.Add(New SortProperty(Phone.Fields.PrimaryPhone, DevExpress.Xpo.DB.SortingDirection.Descending))
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Sorted with the newest referral first.
    ''' </summary>
    <Association("Client-Referrals"), Aggregated()> ReadOnly Property Referrals() As XPCollection(Of Referral)
        Get
            Dim result As XPCollection(Of Referral)
            result = GetCollection(Of Referral)("Referrals")
            Dim found As Boolean = False
            ' Checks whether a ReferralDate sort is already present, comparing the name in its
            ' bracketed criteria form, so repeated reads of the same collection do not pile up
            ' duplicate sort entries.
            For Each sp As SortProperty In result.Sorting
                If sp.PropertyName = "[ReferralDate]" Then
                    found = True
                    Exit For
                End If
            Next
            If found = False Then
                result.Sorting.Add(New SortProperty(Referral.Fields.ReferralDate, DevExpress.Xpo.DB.SortingDirection.Descending))
            End If
            Return result
        End Get
    End Property

    <Association("Client-GeneralLedger"), Aggregated()> ReadOnly Property GeneralLedger() As XPCollection(Of GeneralLedger)
        Get
            ' Ledger rows of this client; BalanceOwing aggregates over this association by the
            ' name "GeneralLedger".
            Return GetCollection(Of GeneralLedger)("GeneralLedger")
        End Get
    End Property

    <Association("Client-Task"), Aggregated()> ReadOnly Property Task() As XPCollection(Of Task)
        Get
            Return GetCollection(Of Task)("Task")
        End Get
    End Property

    ''' <summary>
    ''' Counts tasks whose Completed flag is False by loading and iterating the whole collection in
    ''' memory rather than with a database aggregate. It returns 0 when the collection is Nothing.
    ''' </summary>
    Public Function IncompleteTaskCount() As Integer
        If IsNothing(Task) Then
            Return 0
        Else
            Dim count As Integer = 0
            For Each _task As Task In Task
                If Not _task.Completed Then
                    count += 1
                End If
            Next
            Return count
        End If
    End Function

    <Association("Segment-Clients"), Aggregated()> ReadOnly Property Segments() As XPCollection(Of ClientSegment)
        Get
            ' Membership rows linking this client to segments. The association name must match the
            ' one declared on the other end, "Segment-Clients".
            Return GetCollection(Of ClientSegment)("Segments")
        End Get
    End Property

    <ExplicitLoading(), Association("Client-ClientAccess"), Aggregated()> ReadOnly Property ClientAccess() As XPCollection(Of ClientAccess)
        Get
            ' ClientPractitionerID runs its Single aggregate over this association.
            Return GetCollection(Of ClientAccess)("ClientAccess")
        End Get
    End Property

    <Association("Client-ClientHealthIdentifier"), Aggregated()> ReadOnly Property ClientHealthIdentifier() As XPCollection(Of ClientHealthIdentifier)
        Get
            Return GetCollection(Of ClientHealthIdentifier)("ClientHealthIdentifier")
        End Get
    End Property

    <Association("Client-ClientHistory"), Aggregated()> ReadOnly Property ClientHistory() As XPCollection(Of ClientHistory)
        Get
            Return GetCollection(Of ClientHistory)("ClientHistory")
        End Get
    End Property

    ''' <summary>
    ''' Cache for the filtered, sorted view that Appointments returns; it is set on the first read
    ''' and never cleared in this class.
    ''' </summary>
    Private _appointments As XPCollection(Of Appointments)
    ''' <summary>
    ''' On the first read, the association collection gets criteria that keep only appointments with
    ''' AppointmentCancelled equal to 0, so any other flag value is hidden. Later reads return the
    ''' cached reference, so the criteria and sort are applied once.
    ''' </summary>
    <Association("Client-Appointments"), Aggregated()> ReadOnly Property Appointments() As XPCollection(Of Appointments)
        Get
            If IsNothing(_appointments) Then
                _appointments = GetCollection(Of Appointments)("Appointments")
                'remove cancelled appointments
                _appointments.Criteria = (Global.vellaLix.Data.Appointments.Fields.AppointmentCancelled = 0)
                ' Sorting by start time descending puts the furthest-future booking first.
                _appointments.Sorting.Add(New SortProperty("AppointmentStartTime", DevExpress.Xpo.DB.SortingDirection.Descending))
            End If
            Return _appointments
        End Get
    End Property

    ''' <summary>
    ''' Unlimited text loaded lazily: the value is fetched from the database on first access rather
    ''' than with the rest of the record. Delayed(True) has XPO write it back only when it was
    ''' modified.
    ''' </summary>
    <Size(SizeAttribute.Unlimited), Delayed(True)> Property Notes() As String
        Get
            Return GetDelayedPropertyValue(Of String)("Notes")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue("Notes", value)
        End Set
    End Property

    Private fOccupationGUID As Guid
    ''' <summary>
    ''' Key of the occupation lookup row; Occupation resolves its text.
    ''' </summary>
    Property OccupationGUID() As Guid
        Get
            Return fOccupationGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("OccupationGUID", fOccupationGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Uses the same lookup pattern as MaritalStatus, against Occupations. An empty GUID gives "",
    ''' and a non-empty key must exist, because the lookup result is used directly.
    ''' </summary>
    <NonPersistent()> ReadOnly Property Occupation() As String
        Get
            Dim _Occupation As String = ""
            If Not OccupationGUID = Guid.Empty Then
                Using lookupList As New XPCollection(Of Occupations)(Session)
                    _Occupation = lookupList.Lookup(OccupationGUID).Occupation
                End Using
            End If
            Return _Occupation
        End Get
    End Property

    Private fHealthFundGUID As Guid
    Property HealthFundGUID() As Guid
        Get
            Return fHealthFundGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("HealthFundGUID", fHealthFundGUID, value)
        End Set
    End Property
    ''' <summary>
    ''' Resolves the health fund name through a temporary XPCollection lookup keyed by
    ''' HealthFundGUID, and returns "" for an empty GUID.
    ''' </summary>
    Public Function GetHealthFundName() As String
        Dim HealthFundName As String = ""
        If Not (HealthFundGUID = Guid.Empty) AndAlso Not IsNothing(HealthFundGUID) Then
            Using sessionHealthfund As New XPCollection(Of HealthFund)(Session)
                HealthFundName = sessionHealthfund.Lookup(HealthFundGUID).HealthFund_
            End Using
        End If
        Return HealthFundName
    End Function
    ''' <summary>
    ''' Same lookup as GetHealthFundName, but it returns the fund's HFDigits text instead of its
    ''' name. Each call runs its own lookup.
    ''' </summary>
    Public Function GetHealthFundDigits() As String
        Dim HealthFundDigits As String = ""
        If Not (HealthFundGUID = Guid.Empty) AndAlso Not IsNothing(HealthFundGUID) Then
            Using sessionHealthfund As New XPCollection(Of HealthFund)(Session)
                HealthFundDigits = sessionHealthfund.Lookup(HealthFundGUID).HFDigits
            End Using
        End If
        Return HealthFundDigits
    End Function
    Private fHealthFundMemberID As String
    <Size(20)> Property HealthFundMemberID() As String
        Get
            Return fHealthFundMemberID
        End Get
        Set(ByVal value As String)
            ' Trimmed on set. VB's Trim returns an empty string for Nothing, so clearing the field
            ' stores "" rather than Nothing.
            SetPropertyValue(Of String)("HealthFundMemberID", fHealthFundMemberID, Trim(value))
        End Set
    End Property

    Private fHFPatientID As String
    <Size(2)> Property HFPatientID() As String
        Get
            Return fHFPatientID
        End Get
        Set(ByVal value As String)
            ' Two-character column, trimmed on set like HealthFundMemberID.
            SetPropertyValue(Of String)("HFPatientID", fHFPatientID, Trim(value))
        End Set
    End Property

    Private fMedicareNo As String
    <Size(20)> Property MedicareNo() As String
        Get
            Return fMedicareNo
        End Get
        Set(ByVal value As String)
            ' Trimmed on set, so spaces typed around the number are never stored.
            SetPropertyValue(Of String)("MedicareNo", fMedicareNo, Trim(value))
        End Set
    End Property

    Private fMedicareExpiry As String
    ''' <summary>
    ''' Stored as free text rather than a Date, and not trimmed, unlike MedicareNo.
    ''' </summary>
    Property MedicareExpiry() As String
        Get
            Return fMedicareExpiry
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("MedicareExpiry", fMedicareExpiry, value)
        End Set
    End Property
    Private fSMS_Reminder As Boolean
    ''' <summary>
    ''' The three reminder flags are independent Booleans, so a client can have any combination of
    ''' SMS, email and phone reminders.
    ''' </summary>
    Public Property SMS_Reminder As Boolean
        Get
            Return fSMS_Reminder
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("SMS_Reminder", fSMS_Reminder, value)
        End Set
    End Property
    Private fEmail_Reminder As Boolean
    Public Property Email_Reminder As Boolean
        Get
            Return fEmail_Reminder
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("Email_Reminder", fEmail_Reminder, value)
        End Set
    End Property
    Private fPhone_Reminder As Boolean
    Public Property Phone_Reminder As Boolean
        Get
            Return fPhone_Reminder
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("Phone_Reminder", fPhone_Reminder, value)
        End Set
    End Property

    Private fClientTitleGUID As Guid
    Property ClientTitleGUID() As Guid
        Get
            Return fClientTitleGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ClientTitleGUID", fClientTitleGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Title text resolved from Titles by ClientTitleGUID; empty when the GUID is empty.
    ''' </summary>
    <NonPersistent()> ReadOnly Property ClientTitle() As String
        Get
            Dim _ClientTitle As String = ""
            If Not ClientTitleGUID = Guid.Empty Then
                Using lookupList As New XPCollection(Of Titles)(Session)
                    _ClientTitle = lookupList.Lookup(ClientTitleGUID).Title
                End Using
            End If
            Return _ClientTitle
        End Get
    End Property
    Private fPreferredPaymentTypeGUID As Guid
    Property PreferredPaymentTypeGUID() As Guid
        Get
            Return fPreferredPaymentTypeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("PreferredPaymentTypeGUID", fPreferredPaymentTypeGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Payment type text from PaymentTypes. AfterConstruction sets the GUID to Guid.Empty, so a new
    ''' client reads "" here.
    ''' </summary>
    <NonPersistent()> ReadOnly Property PreferredPaymentType() As String
        Get
            Dim _PreferredPaymentType As String = ""
            If Not PreferredPaymentTypeGUID = Guid.Empty Then
                Using lookupList As New XPCollection(Of PaymentTypes)(Session)
                    _PreferredPaymentType = lookupList.Lookup(PreferredPaymentTypeGUID).PaymentType
                End Using
            End If
            Return _PreferredPaymentType
        End Get
    End Property

    Private _defaultConsultationTypeGUID As Guid
    ''' <summary>
    ''' A stored GUID with no resolving property in this class.
    ''' </summary>
    Property DefaultConsultationTypeGUID() As Guid
        Get
            Return _defaultConsultationTypeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("DefaultConsultationTypeGUID", _defaultConsultationTypeGUID, value)
        End Set
    End Property

    Private fClientLastUpdated As Date
    ''' <summary>
    ''' Audit fields. Only ClientCreated gets a value inside this class, in AfterConstruction; the
    ''' other three are set only when a caller assigns them.
    ''' </summary>
    Property ClientLastUpdated() As Date
        Get
            Return fClientLastUpdated
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("ClientLastUpdated", fClientLastUpdated, value)
        End Set
    End Property

    Private fClientLastUpdatedBy As Integer
    Property ClientLastUpdatedBy() As Integer
        Get
            Return fClientLastUpdatedBy
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ClientLastUpdatedBy", fClientLastUpdatedBy, value)
        End Set
    End Property

    Private fClientCreated As Date
    Property ClientCreated() As Date
        Get
            Return fClientCreated
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("ClientCreated", fClientCreated, value)
        End Set
    End Property

    Private fClientCreatedBy As Integer
    Property ClientCreatedBy() As Integer
        Get
            Return fClientCreatedBy
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ClientCreatedBy", fClientCreatedBy, value)
        End Set
    End Property

    Private fDeceased As Boolean
    Property Deceased() As Boolean
        Get
            Return fDeceased
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Deceased", fDeceased, value)
        End Set
    End Property

    Private fPrivacyFormSigned As Boolean
    Property PrivacyFormSigned() As Boolean
        Get
            Return fPrivacyFormSigned
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("PrivacyFormSigned", fPrivacyFormSigned, value)
        End Set
    End Property

    Private fBenefitTypeGUID As Guid
    Property BenefitTypeGUID() As Guid
        Get
            Return fBenefitTypeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("BenefitTypeGUID", fBenefitTypeGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Only the emptiness of BenefitTypeGUID is checked here. The text comes from
    ''' vwClientBenefitType.GetBT, which is called with the client's own ClientGUID rather than with
    ''' the benefit type key.
    ''' </summary>
    <NonPersistent()> ReadOnly Property BenefitType() As String
        Get
            Dim _BenefitType As String = ""
            If Not BenefitTypeGUID = Guid.Empty Then
                _BenefitType = vwClientBenefitType.GetBT(ClientGUID)
            End If
            Return _BenefitType
        End Get
    End Property

    ''' <summary>
    ''' Holds the value last computed by ClientPractitionerID. It is overwritten on every read and
    ''' is not persisted.
    ''' </summary>
    Private fClientPractitionerID As Integer
    <NonPersistent()> ReadOnly Property ClientPractitionerID() As Integer
        Get
            ' A Single aggregate over ClientAccess returns User.UserID of the entry whose
            ' PrimaryPractitioner is 1.
            Dim o As Object = Evaluate(New AggregateOperand("ClientAccess", "User.UserID", Aggregate.Single, Global.vellaLix.Data.ClientAccess.Fields.PrimaryPractitioner = 1))
            ' No matching entry gives Nothing, which is reported as 0.
            If IsNothing(o) Then
                fClientPractitionerID = 0
            Else
                fClientPractitionerID = CType(o, Integer)
            End If
            Return fClientPractitionerID
        End Get
    End Property

    Private fClientPractitionerName As String
    ''' <summary>
    ''' Looks up the primary practitioner's display name. Each read first runs the
    ''' ClientPractitionerID aggregate, then scans a session-wide Users collection in memory with
    ''' FirstOrDefault. An ID of 0, or any ID no user has, yields an empty string.
    ''' </summary>
    <NonPersistent()> ReadOnly Property ClientPractitionerName() As String
        Get
            ' The ID is copied to a local first, so the lambda compares against a fixed number
            ' instead of re-running the aggregate for each user.
            Dim practitionerID As Integer = ClientPractitionerID
            Using lookupList As New XPCollection(Of Users)(Session)
                Dim _usr As Users = lookupList.FirstOrDefault(Function(_x) _x.UserID = practitionerID)
                If Not _usr Is Nothing Then
                    fClientPractitionerName = _usr.UserFirstLastName
                Else
                    fClientPractitionerName = ""
                End If
            End Using
            Return fClientPractitionerName
        End Get
    End Property

    Private _ethnicityGUID As Guid
    Property EthnicityGUID() As Guid
        Get
            Return _ethnicityGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("EthnicityGUID", _ethnicityGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Ethnicity text from the Ethnicity lookup; empty for an empty GUID.
    ''' </summary>
    <NonPersistent()> ReadOnly Property Ethnicity() As String
        Get
            Dim _Ethnicity As String = ""
            If Not EthnicityGUID = Guid.Empty Then
                Using lookupList As New XPCollection(Of Ethnicity)(Session)
                    _Ethnicity = lookupList.Lookup(EthnicityGUID).Ethnicity_
                End Using
            End If
            Return _Ethnicity
        End Get
    End Property

    ''' <summary>
    ''' The association names Contacts as its element type explicitly. NoForeignKey stops XPO from
    ''' creating a database foreign-key constraint for it, while Aggregated still ties the contacts'
    ''' lifetime to the client.
    ''' </summary>
    <Association("Client-Contacts", GetType(Contacts)), NoForeignKey(), Aggregated()> ReadOnly Property Contacts() As XPCollection(Of Contacts)
        Get
            Return GetCollection(Of Contacts)("Contacts")
        End Get
    End Property

    ''' <summary>
    ''' Stored the same lazy, modified-only way as Notes.
    ''' </summary>
    <Size(SizeAttribute.Unlimited), Delayed(True)> Property OccupationDetails() As String
        Get
            Return GetDelayedPropertyValue(Of String)("OccupationDetails")
        End Get
        Set(ByVal value As String)
            SetDelayedPropertyValue("OccupationDetails", value)
        End Set
    End Property

    Private fAppointmentQtyOnLoad As Integer
    ''' <summary>
    ''' Base count that AppointmentQty adds to AppointmentsAttended; AfterConstruction sets it to 0
    ''' for new clients.
    ''' </summary>
    Property AppointmentQtyOnLoad() As Integer
        Get
            Return fAppointmentQtyOnLoad
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("AppointmentQtyOnLoad", fAppointmentQtyOnLoad, value)
        End Set
    End Property

    Private _referredByClient As Guid
    ''' <summary>
    ''' Holds another client's key as a plain GUID. It is not declared as an association, so no
    ''' related object is loaded from it.
    ''' </summary>
    Property ReferredByClient() As Guid
        Get
            Return _referredByClient
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ReferredByClient", _referredByClient, value)
        End Set
    End Property

    Private fGender As String
    ''' <summary>
    ''' One-character code. GenderExpanded writes "1", "2", "3" or "9", and also understands "M" and
    ''' "F" when reading.
    ''' </summary>
    <Size(1)> Property Gender() As String
        Get
            Return fGender
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Gender", fGender, value)
        End Set
    End Property

    ''' <summary>
    ''' Translates the code in both directions. Reading maps "M" or "1" to "Male" and anything
    ''' unlisted, including Nothing or a lower-case "m" under the default binary string comparison,
    ''' to "Unknown". Writing "Male" stores "1". Any unmatched text, such as "Unknown", stores
    ''' Nothing, which reads back as "Unknown", so the round trip is stable.
    ''' </summary>
    <NonPersistent()> Property GenderExpanded() As String
        Get
            Select Case Gender
                Case "M", "1"
                    Return "Male"
                Case "F", "2"
                    Return "Female"
                Case "3"
                    Return "Indeterminate"
                Case "9"
                    Return "Unknown or inadequately described"
                Case Else
                    Return "Unknown"
            End Select
        End Get
        Set(value As String)
            Select Case value
                Case "Male"
                    Gender = "1"
                Case "Female"
                    Gender = "2"
                Case "Indeterminate"
                    Gender = "3"
                Case "Unknown or inadequately described"
                    Gender = "9"
                Case Else
                    Gender = Nothing
            End Select
        End Set
    End Property

    Private fMailingList As Boolean
    Property MailingList() As Boolean
        Get
            Return fMailingList
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MailingList", fMailingList, value)
        End Set
    End Property

    Private fClientEntryTypeID As Integer
    ''' <summary>
    ''' Integer entry-type ID with its own index in the class attribute; no lookup resolves it here.
    ''' </summary>
    Property ClientEntryTypeID() As Integer
        Get
            Return fClientEntryTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ClientEntryTypeID", fClientEntryTypeID, value)
        End Set
    End Property

    Private fThirdPartyBillableGUID As Guid
    ''' <summary>
    ''' Indexed GUID stored without a resolving property.
    ''' </summary>
    Property ThirdPartyBillableGUID() As Guid
        Get
            Return fThirdPartyBillableGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ThirdPartyBillableGUID", fThirdPartyBillableGUID, value)
        End Set
    End Property

    Private _locked As Boolean
    ''' <summary>
    ''' Locked, LockedByUserID and LockedDateTime are plain persisted values. None of them sets the
    ''' others, so a caller that locks or unlocks must assign all three.
    ''' </summary>
    Property Locked() As Boolean
        Get
            Return _locked
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Locked", _locked, value)
        End Set
    End Property

    Private _lockedByUserID As Integer
    Property LockedByUserID() As Integer
        Get
            Return _lockedByUserID
        End Get
        Set(value As Integer)
            ' The type argument of SetPropertyValue is inferred from the field here, giving the
            ' same call as the explicit (Of Integer) form used elsewhere.
            SetPropertyValue("LockedByUserID", _lockedByUserID, value)
        End Set
    End Property
    Private _lockedDateTime As Date
    Property LockedDateTime() As Date
        Get
            Return _lockedDateTime
        End Get
        Set(value As Date)
            SetPropertyValue("LockedDateTime", _lockedDateTime, value)
        End Set
    End Property
    Private _clientCustomText1 As String
    ''' <summary>
    ''' Generic custom fields. The two text fields allow 8000 characters each, followed by five
    ''' Boolean and two Date fields.
    ''' </summary>
    <Size(8000)> Property ClientCustomText1() As String
        Get
            Return _clientCustomText1
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ClientCustomText1", _clientCustomText1, value)
        End Set
    End Property

    Private _clientCustomText2 As String
    <Size(8000)> Property ClientCustomText2() As String
        Get
            Return _clientCustomText2
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ClientCustomText2", _clientCustomText2, value)
        End Set
    End Property

    Private _clientCustomCheck1 As Boolean
    Property ClientCustomCheck1() As Boolean
        Get
            Return _clientCustomCheck1
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck1", _clientCustomCheck1, value)
        End Set
    End Property

    Private _clientCustomCheck2 As Boolean
    Property ClientCustomCheck2() As Boolean
        Get
            Return _clientCustomCheck2
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck2", _clientCustomCheck2, value)
        End Set
    End Property

    Private _clientCustomCheck3 As Boolean
    Property ClientCustomCheck3() As Boolean
        Get
            Return _clientCustomCheck3
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck3", _clientCustomCheck3, value)
        End Set
    End Property

    Private _clientCustomCheck4 As Boolean
    Property ClientCustomCheck4() As Boolean
        Get
            Return _clientCustomCheck4
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck4", _clientCustomCheck4, value)
        End Set
    End Property

    Private _clientCustomCheck5 As Boolean
    Property ClientCustomCheck5() As Boolean
        Get
            Return _clientCustomCheck5
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ClientCustomCheck5", _clientCustomCheck5, value)
        End Set
    End Property

    Private _clientCustomDate1 As Date
    Property ClientCustomDate1() As Date
        Get
            Return _clientCustomDate1
        End Get
        Set(value As Date)
            SetPropertyValue("ClientCustomDate1", _clientCustomDate1, value)
        End Set
    End Property

    Private _clientCustomDate2 As Date
    Property ClientCustomDate2() As Date
        Get
            Return _clientCustomDate2
        End Get
        Set(value As Date)
            SetPropertyValue("ClientCustomDate2", _clientCustomDate2, value)
        End Set
    End Property

    Private _medicareReferenceNumber As Integer
    ''' <summary>
    ''' Stored as an Integer, unlike MedicareNo, which is text.
    ''' </summary>
    Property MedicareReferenceNumber() As Integer
        Get
            Return _medicareReferenceNumber
        End Get
        Set(value As Integer)
            SetPropertyValue("MedicareReferenceNumber", _medicareReferenceNumber, value)
        End Set
    End Property

    Private _medicareDetailsLastVerifiedDate As Date
    Property MedicareDetailsLastVerifiedDate() As Date
        Get
            Return _medicareDetailsLastVerifiedDate
        End Get
        Set(value As Date)
            SetPropertyValue("MedicareDetailsLastVerifiedDate", _medicareDetailsLastVerifiedDate, value)
        End Set
    End Property
    ''' <summary>
    ''' XPO runs this when it creates a new Client, not when it loads an existing one. It assigns a
    ''' fresh random key straight to the field, because ClientGUID has no setter, and fills the
    ''' creation defaults. ClientCreated takes the local time of creation.
    ''' </summary>
    Overrides Sub AfterConstruction()
        ' The base initialisation runs first, so these defaults are applied after whatever
        ' MPBaseObject sets.
        MyBase.AfterConstruction()
        fClientGUID = Guid.NewGuid
        AppointmentQtyOnLoad = 0
        MailingList = False
        Deceased = False
        PrivacyFormSigned = False
        ClientCreated = Now()
        PreferredPaymentTypeGUID = Guid.Empty
    End Sub

    Private _friendlyClientID As String
    ''' <summary>
    ''' Trimmed both on set and on read.
    ''' </summary>
    <Size(20)> Property FriendlyClientID() As String
        Get
            If Not _friendlyClientID Is Nothing Then Return _friendlyClientID.Trim()
            Return _friendlyClientID
        End Get
        Set(value As String)
            ' String.Trim is called only when the value is not Nothing, unlike the Trim() function
            ' used in the Medicare setters. Nothing is therefore stored and returned as Nothing
            ' rather than as an empty string.
            If Not value Is Nothing Then value = value.Trim()
            SetPropertyValue("FriendlyClientID", _friendlyClientID, value)
        End Set
    End Property

    <NonPersistent()> ReadOnly Property FullName As String
        Get
            ' Gives the same output as ClientLastFirstName, for example "Last, First".
            Return String.Format("{0}, {1}", LastName, FirstName)
        End Get
    End Property
    Private _preferredName As String
    ''' <summary>
    ''' Read by ClientFirstPreferredLastName; Nothing or empty makes that property fall back to
    ''' first and last name only.
    ''' </summary>
    <Size(50)> Public Property PreferredName As String
        Get
            Return _preferredName
        End Get
        Set(value As String)
            SetPropertyValue("PreferredName", _preferredName, value)
        End Set
    End Property
    Private _redFlag As Boolean
    ''' <summary>
    ''' Flag paired with the 600-character RedFlagNote; neither property checks or clears the other.
    ''' </summary>
    Public Property RedFlag As Boolean
        Get
            Return _redFlag
        End Get
        Set(value As Boolean)
            SetPropertyValue("RedFlag", _redFlag, value)
        End Set
    End Property
    Private _redFlagNote As String
    <Size(600)> Public Property RedFlagNote As String
        Get
            Return _redFlagNote
        End Get
        Set(value As String)
            SetPropertyValue("RedFlagNote", _redFlagNote, value)
        End Set
    End Property
    Private _lang_at_home As String
    ''' <summary>
    ''' Short language and background fields, stored as free text at the sizes given, with no lookup
    ''' or validation in this class.
    ''' </summary>
    <Size(20)> Public Property lang_at_home As String
        Get
            Return _lang_at_home
        End Get
        Set(value As String)
            SetPropertyValue("lang_at_home", _lang_at_home, value)
        End Set
    End Property
    Private _lang_other As String
    <Size(100)> Public Property lang_other As String
        Get
            Return _lang_other
        End Get
        Set(value As String)
            SetPropertyValue("lang_other", _lang_other, value)
        End Set
    End Property
    Private _eng_level As String
    <Size(20)> Public Property eng_level As String
        Get
            Return _eng_level
        End Get
        Set(value As String)
            SetPropertyValue("eng_level", _eng_level, value)
        End Set
    End Property
    Private _aboriginal As String
    <Size(10)> Public Property aboriginal As String
        Get
            Return _aboriginal
        End Get
        Set(value As String)
            SetPropertyValue("aboriginal", _aboriginal, value)
        End Set
    End Property
    Private _torres_si As String
    <Size(10)> Public Property torres_si As String
        Get
            Return _torres_si
        End Get
        Set(value As String)
            SetPropertyValue("torres_si", _torres_si, value)
        End Set
    End Property
    Private _dVANumber As String
    <Size(20)> Public Property DVANumber As String
        Get
            Return _dVANumber
        End Get
        Set(value As String)
            SetPropertyValue("DVANumber", _dVANumber, value)
        End Set
    End Property
    Private fDVACardType As String
    ''' <summary>
    ''' One-letter card code, which DVACardTypeExpanded maps to and from display names.
    ''' </summary>
    <Size(1)> Public Property DVACardType As String
        Get
            Return fDVACardType
        End Get
        Set(value As String)
            SetPropertyValue("DVACardType", fDVACardType, value)
        End Set
    End Property
    ''' <summary>
    ''' Reading maps "G", "W" and "O" to their names. Anything else, including Nothing, which VB's
    ''' string equality treats as "", gives "". Writing maps the names back, and unrecognised text
    ''' stores "" rather than Nothing, unlike GenderExpanded.
    ''' </summary>
    <NonPersistent()> Public Property DVACardTypeExpanded As String
        Get
            Select Case DVACardType
                Case ""
                    Return ""
                Case "G"
                    Return "Gold Card"
                Case "W"
                    Return "White Card"
                Case "O"
                    Return "Orange Card"
                Case Else
                    Return ""
            End Select
        End Get
        Set(value As String)
            Select Case value
                Case ""
                    DVACardType = ""
                Case "Gold Card"
                    DVACardType = "G"
                Case "White Card"
                    DVACardType = "W"
                Case "Orange Card"
                    DVACardType = "O"
                Case Else
                    DVACardType = ""
            End Select
        End Set
    End Property
    Private _dVADisability As String
    <Size(100)> Public Property DVADisability As String
        Get
            Return _dVADisability
        End Get
        Set(value As String)
            SetPropertyValue("DVADisability", _dVADisability, value)
        End Set
    End Property
    ''' <summary>
    ''' Uses _nDISNumber, declared at the top of the class.
    ''' </summary>
    <Size(20)> Public Property NDISNumber As String
        Get
            Return _nDISNumber
        End Get
        Set(value As String)
            SetPropertyValue("NDISNumber", _nDISNumber, value)
        End Set
    End Property
    Private _medicareBankAccountRegistered As Boolean
    Public Property MedicareBankAccountRegistered As Boolean
        Get
            Return _medicareBankAccountRegistered
        End Get
        Set(value As Boolean)
            SetPropertyValue("MedicareBankAccountRegistered", _medicareBankAccountRegistered, value)
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read from two Sum aggregates over GeneralLedger, both skipping rows
    ''' whose InvoiceStatus is 5 or 6. Rows with GLTransactionTypeID 1 are added, rows with any type
    ''' other than 1 or 5 are subtracted, and type 5 rows count on neither side. Example: type 1
    ''' amounts of 100 and 50, a type 2 amount of 30 and a type 5 amount of 20 give 150 - 30 = 120.
    ''' </summary>
    <NonPersistent()> Public ReadOnly Property BalanceOwing As Decimal
        Get
            ' If a sum comes back as Nothing because no rows match, CDec turns it into 0, so a
            ' client with no ledger rows owes 0.
            Return CDec(Evaluate(
                New AggregateOperand("GeneralLedger", "GLAmount", Aggregate.Sum,
                    (Global.vellaLix.Data.GeneralLedger.Fields.GLTransactionTypeID = 1) _
                    And (Global.vellaLix.Data.GeneralLedger.Fields.InvoiceStatus <> 5) _
                    And (Global.vellaLix.Data.GeneralLedger.Fields.InvoiceStatus <> 6))
                )) - CDec(Evaluate(
                    New AggregateOperand("GeneralLedger", "GLAmount", Aggregate.Sum,
                        (Global.vellaLix.Data.GeneralLedger.Fields.GLTransactionTypeID <> 1) _
                        And (Global.vellaLix.Data.GeneralLedger.Fields.GLTransactionTypeID <> 5) _
                        And (Global.vellaLix.Data.GeneralLedger.Fields.InvoiceStatus <> 5) _
                        And (Global.vellaLix.Data.GeneralLedger.Fields.InvoiceStatus <> 6))
                    ))
        End Get
    End Property

    ''' <summary>
    ''' XPO needs this session constructor to create and load Client objects. The session passed in
    ''' is the one the lookups and collections above then use.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _myobGUID As Guid
    ''' <summary>
    ''' Stored GUID with no lookup or other use inside this class.
    ''' </summary>
    Public Property MYOBGUID As Guid
        Get
            Return _myobGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("MYOBGUID", _myobGUID, value)
        End Set
    End Property
    Private _xeroGUID As Guid
    Public Property XeroGUID As Guid
        Get
            Return _xeroGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("XeroGUID", _xeroGUID, value)
        End Set
    End Property
    Private _patientClientGUID As Guid
    ''' <summary>
    ''' GUID of another record, kept as a plain value rather than an association.
    ''' </summary>
    Public Property PatientClientGUID As Guid
        Get
            Return _patientClientGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("PatientClientGUID", _patientClientGUID, value)
        End Set
    End Property
    ''' <summary>
    ''' Typed field-name helper. The constants give each property's name as a string, and the
    ''' matching properties wrap those names as OperandProperty objects, so criteria like the ones
    ''' in this class can be built without string literals. Each name passes through the inherited
    ''' GetNestedName before it is wrapped.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        ''' <summary>
        ''' fClientGUIDFieldName names the private key field itself, while ClientGUIDFieldName names
        ''' its PersistentAlias property; both are offered.
        ''' </summary>
        Public Const fClientGUIDFieldName As String = "fClientGUID"
        Public Const ClientGUIDFieldName As String = "ClientGUID"
        Public Const FirstNameFieldName As String = "FirstName"
        Public Const LastNameFieldName As String = "LastName"
        Public Const DateOfBirthFieldName As String = "DateOfBirth"
        Public Const SLKFieldName As String = "SLK"
        Public Const MaritalStatusGUIDFieldName As String = "MaritalStatusGUID"
        Public Const MaritalStatusFieldName As String = "MaritalStatus"
        Public Const AppointmentsAttendedFieldName As String = "AppointmentsAttended"
        Public Const AppointmentQtyFieldName As String = "AppointmentQty"
        Public Const FirstAppointmentDateFieldName As String = "FirstAppointmentDate"
        Public Const LastAppointmentDateFieldName As String = "LastAppointmentDate"
        Public Const NextAppointmentDateFieldName As String = "NextAppointmentDate"
        Public Const AppointmentsBookedThisYearFieldName As String = "AppointmentsBookedThisYear"
        Public Const ClientFirstLastNameFieldName As String = "ClientFirstLastName"
        Public Const ClientFirstPreferredLastNameFieldName As String = "ClientFirstPreferredLastName"
        Public Const ClientLastFirstNameFieldName As String = "ClientLastFirstName"
        Public Const AppointmentsAttendedThisYearFieldName As String = "AppointmentsAttendedThisYear"
        Public Const CancellationQtyFieldName As String = "CancellationQty"
        Public Const DOBYearFieldName As String = "DOBYear"
        Public Const DOBMonthFieldName As String = "DOBMonth"
        Public Const DOBDayFieldName As String = "DOBDay"
        Public Const ClientAgeFieldName As String = "ClientAge"
        Public Const EmailsFieldName As String = "Emails"
        Public Const ClientMedicalConditionsFieldName As String = "ClientMedicalConditions"
        Public Const ClientMedicationsFieldName As String = "ClientMedications"
        Public Const ClientSupplementsFieldName As String = "ClientSupplements"
        Public Const PhoneNumbersFieldName As String = "PhoneNumbers"
        Public Const PhoneNumbersToolTipFieldName As String = "PhoneNumbersToolTip"
        Public Const MobilePhoneNumbersFieldName As String = "MobilePhoneNumbers"
        Public Const AddressesFieldName As String = "Addresses"
        Public Const PhonesFieldName As String = "Phones"
        Public Const ReferralsFieldName As String = "Referrals"
        Public Const GeneralLedgerFieldName As String = "GeneralLedger"
        Public Const TaskFieldName As String = "Task"
        Public Const SegmentsFieldName As String = "Segments"
        Public Const ClientAccessFieldName As String = "ClientAccess"
        Public Const ClientHealthIdentifierFieldName As String = "ClientHealthIdentifier"
        Public Const ClientHistoryFieldName As String = "ClientHistory"
        Public Const AppointmentsFieldName As String = "Appointments"
        Public Const NotesFieldName As String = "Notes"
        Public Const OccupationGUIDFieldName As String = "OccupationGUID"
        Public Const OccupationFieldName As String = "Occupation"
        Public Const HealthFundGUIDFieldName As String = "HealthFundGUID"
        Public Const HealthFundMemberIDFieldName As String = "HealthFundMemberID"
        Public Const MedicareNoFieldName As String = "MedicareNo"
        Public Const MedicareExpiryFieldName As String = "MedicareExpiry"
        Public Const SMS_ReminderFieldName As String = "SMS_Reminder"
        Public Const Email_ReminderFieldName As String = "Email_Reminder"
        Public Const Phone_ReminderFieldName As String = "Phone_Reminder"
        Public Const ClientTitleGUIDFieldName As String = "ClientTitleGUID"
        Public Const ClientTitleFieldName As String = "ClientTitle"
        Public Const PreferredPaymentTypeGUIDFieldName As String = "PreferredPaymentTypeGUID"
        Public Const PreferredPaymentTypeFieldName As String = "PreferredPaymentType"
        Public Const DefaultConsultationTypeGUIDFieldName As String = "DefaultConsultationTypeGUID"
        Public Const ClientLastUpdatedFieldName As String = "ClientLastUpdated"
        Public Const ClientLastUpdatedByFieldName As String = "ClientLastUpdatedBy"
        Public Const ClientCreatedFieldName As String = "ClientCreated"
        Public Const ClientCreatedByFieldName As String = "ClientCreatedBy"
        Public Const DeceasedFieldName As String = "Deceased"
        Public Const PrivacyFormSignedFieldName As String = "PrivacyFormSigned"
        Public Const BenefitTypeGUIDFieldName As String = "BenefitTypeGUID"
        Public Const BenefitTypeFieldName As String = "BenefitType"
        Public Const ClientPractitionerIDFieldName As String = "ClientPractitionerID"
        Public Const ClientPractitionerNameFieldName As String = "ClientPractitionerName"
        Public Const EthnicityGUIDFieldName As String = "EthnicityGUID"
        Public Const EthnicityFieldName As String = "Ethnicity"
        Public Const ContactsFieldName As String = "Contacts"
        Public Const OccupationDetailsFieldName As String = "OccupationDetails"
        Public Const AppointmentQtyOnLoadFieldName As String = "AppointmentQtyOnLoad"
        Public Const ReferredByClientFieldName As String = "ReferredByClient"
        Public Const GenderFieldName As String = "Gender"
        Public Const GenderExpandedFieldName As String = "GenderExpanded"
        Public Const MailingListFieldName As String = "MailingList"
        Public Const ClientEntryTypeIDFieldName As String = "ClientEntryTypeID"
        Public Const ThirdPartyBillableGUIDFieldName As String = "ThirdPartyBillableGUID"
        Public Const LockedFieldName As String = "Locked"
        Public Const LockedByUserIDFieldName As String = "LockedByUserID"
        Public Const LockedDateTimeFieldName As String = "LockedDateTime"
        Public Const ClientCustomText1FieldName As String = "ClientCustomText1"
        Public Const ClientCustomText2FieldName As String = "ClientCustomText2"
        Public Const ClientCustomCheck1FieldName As String = "ClientCustomCheck1"
        Public Const ClientCustomCheck2FieldName As String = "ClientCustomCheck2"
        Public Const ClientCustomCheck3FieldName As String = "ClientCustomCheck3"
        Public Const ClientCustomCheck4FieldName As String = "ClientCustomCheck4"
        Public Const ClientCustomCheck5FieldName As String = "ClientCustomCheck5"
        Public Const ClientCustomDate1FieldName As String = "ClientCustomDate1"
        Public Const ClientCustomDate2FieldName As String = "ClientCustomDate2"
        Public Const MedicareReferenceNumberFieldName As String = "MedicareReferenceNumber"
        Public Const MedicareDetailsLastVerifiedDateFieldName As String = "MedicareDetailsLastVerifiedDate"
        Public Const FriendlyClientIDFieldName As String = "FriendlyClientID"
        Public Const FullNameFieldName As String = "FullName"
        Public Const PreferredNameFieldName As String = "PreferredName"
        Public Const RedFlagFieldName As String = "RedFlag"
        Public Const RedFlagNoteFieldName As String = "RedFlagNote"
        Public Const lang_at_homeFieldName As String = "lang_at_home"
        Public Const lang_otherFieldName As String = "lang_other"
        Public Const eng_levelFieldName As String = "eng_level"
        Public Const aboriginalFieldName As String = "aboriginal"
        Public Const torres_siFieldName As String = "torres_si"
        Public Const DVANumberFieldName As String = "DVANumber"
        Public Const DVACardTypeFieldName As String = "DVACardType"
        Public Const DVADisabilityFieldName As String = "DVADisability"
        Public Const NDISNumberFieldName As String = "NDISNumber"
        Public Const MedicareBankAccountRegisteredFieldName As String = "MedicareBankAccountRegistered"
        Public Const BalanceOwingFieldName As String = "BalanceOwing"
        Public Const MYOBGUIDFieldName As String = "MYOBGUID"
        Public Const XeroGUIDFieldName As String = "XeroGUID"
        Public Const PatientClientGUIDFieldName As String = "PatientClientGUID"

        ''' <summary>
        ''' Each operand property builds a new OperandProperty on every read; nothing is cached per
        ''' field.
        ''' </summary>
        Public ReadOnly Property fClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(fClientGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property FirstName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FirstNameFieldName))
            End Get
        End Property


        Public ReadOnly Property LastName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LastNameFieldName))
            End Get
        End Property


        Public ReadOnly Property DateOfBirth() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DateOfBirthFieldName))
            End Get
        End Property


        Public ReadOnly Property SLK() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SLKFieldName))
            End Get
        End Property


        Public ReadOnly Property MaritalStatusGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MaritalStatusGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property MaritalStatus() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MaritalStatusFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentsAttended() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentsAttendedFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentQty() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentQtyFieldName))
            End Get
        End Property


        Public ReadOnly Property FirstAppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FirstAppointmentDateFieldName))
            End Get
        End Property


        Public ReadOnly Property LastAppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LastAppointmentDateFieldName))
            End Get
        End Property


        Public ReadOnly Property NextAppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(NextAppointmentDateFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentsBookedThisYear() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentsBookedThisYearFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientFirstLastName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientFirstLastNameFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientFirstPreferredLastName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientFirstPreferredLastNameFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientLastFirstName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientLastFirstNameFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentsAttendedThisYear() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentsAttendedThisYearFieldName))
            End Get
        End Property


        Public ReadOnly Property CancellationQty() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CancellationQtyFieldName))
            End Get
        End Property


        Public ReadOnly Property DOBYear() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DOBYearFieldName))
            End Get
        End Property


        Public ReadOnly Property DOBMonth() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DOBMonthFieldName))
            End Get
        End Property


        Public ReadOnly Property DOBDay() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DOBDayFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientAge() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientAgeFieldName))
            End Get
        End Property


        Public ReadOnly Property Emails() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EmailsFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientMedicalConditions() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientMedicalConditionsFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientMedications() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientMedicationsFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientSupplements() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientSupplementsFieldName))
            End Get
        End Property

        Public ReadOnly Property PhoneNumbers() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PhoneNumbersFieldName))
            End Get
        End Property
        Public ReadOnly Property PhoneNumbersToolTip() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PhoneNumbersToolTipFieldName))
            End Get
        End Property
        Public ReadOnly Property MobilePhoneNumbers() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MobilePhoneNumbersFieldName))
            End Get
        End Property
        Public ReadOnly Property Addresses() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AddressesFieldName))
            End Get
        End Property

        Public ReadOnly Property Phones() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PhonesFieldName))
            End Get
        End Property

        Public ReadOnly Property Referrals() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferralsFieldName))
            End Get
        End Property

        Public ReadOnly Property GeneralLedger() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(GeneralLedgerFieldName))
            End Get
        End Property

        Public ReadOnly Property Task() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(TaskFieldName))
            End Get
        End Property

        Public ReadOnly Property Segments() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SegmentsFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientAccess() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientAccessFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientHealthIdentifier() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientHealthIdentifierFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientHistory() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientHistoryFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Operand for the Appointments collection, the same name the aggregate criteria in Client
        ''' use.
        ''' </summary>
        Public ReadOnly Property Appointments() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentsFieldName))
            End Get
        End Property

        Public ReadOnly Property Notes() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(NotesFieldName))
            End Get
        End Property

        Public ReadOnly Property OccupationGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(OccupationGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property Occupation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(OccupationFieldName))
            End Get
        End Property


        Public ReadOnly Property HealthFundGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(HealthFundGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property HealthFundMemberID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(HealthFundMemberIDFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicareNo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MedicareNoFieldName))
            End Get
        End Property

        Public ReadOnly Property MedicareExpiry() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MedicareExpiryFieldName))
            End Get
        End Property

        Public ReadOnly Property SMS_Reminder() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SMS_ReminderFieldName))
            End Get
        End Property

        Public ReadOnly Property Email_Reminder() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Email_ReminderFieldName))
            End Get
        End Property

        Public ReadOnly Property Phone_Reminder() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Phone_ReminderFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientTitleGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientTitleGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientTitle() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientTitleFieldName))
            End Get
        End Property

        Public ReadOnly Property PreferredPaymentTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PreferredPaymentTypeGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property PreferredPaymentType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PreferredPaymentTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property DefaultConsultationTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DefaultConsultationTypeGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ClientLastUpdated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientLastUpdatedFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientLastUpdatedBy() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientLastUpdatedByFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCreated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCreatedFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCreatedBy() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCreatedByFieldName))
            End Get
        End Property


        Public ReadOnly Property Deceased() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DeceasedFieldName))
            End Get
        End Property


        Public ReadOnly Property PrivacyFormSigned() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PrivacyFormSignedFieldName))
            End Get
        End Property


        Public ReadOnly Property BenefitTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(BenefitTypeGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property BenefitType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(BenefitTypeFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientPractitionerID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientPractitionerIDFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientPractitionerName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientPractitionerNameFieldName))
            End Get
        End Property


        Public ReadOnly Property EthnicityGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EthnicityGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property Ethnicity() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EthnicityFieldName))
            End Get
        End Property


        Public ReadOnly Property Contacts() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ContactsFieldName))
            End Get
        End Property


        Public ReadOnly Property OccupationDetails() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(OccupationDetailsFieldName))
            End Get
        End Property


        Public ReadOnly Property AppointmentQtyOnLoad() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentQtyOnLoadFieldName))
            End Get
        End Property


        Public ReadOnly Property ReferredByClient() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferredByClientFieldName))
            End Get
        End Property


        Public ReadOnly Property Gender() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(GenderFieldName))
            End Get
        End Property


        Public ReadOnly Property GenderExpanded() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(GenderExpandedFieldName))
            End Get
        End Property


        Public ReadOnly Property MailingList() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MailingListFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientEntryTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientEntryTypeIDFieldName))
            End Get
        End Property


        Public ReadOnly Property ThirdPartyBillableGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ThirdPartyBillableGUIDFieldName))
            End Get
        End Property


        Public ReadOnly Property Locked() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LockedFieldName))
            End Get
        End Property


        Public ReadOnly Property LockedByUserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LockedByUserIDFieldName))
            End Get
        End Property


        Public ReadOnly Property LockedDateTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LockedDateTimeFieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomText1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomText1FieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomText2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomText2FieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomCheck1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomCheck1FieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomCheck2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomCheck2FieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomCheck3() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomCheck3FieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomCheck4() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomCheck4FieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomCheck5() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomCheck5FieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomDate1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomDate1FieldName))
            End Get
        End Property


        Public ReadOnly Property ClientCustomDate2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientCustomDate2FieldName))
            End Get
        End Property


        Public ReadOnly Property MedicareReferenceNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MedicareReferenceNumberFieldName))
            End Get
        End Property


        Public ReadOnly Property MedicareDetailsLastVerifiedDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MedicareDetailsLastVerifiedDateFieldName))
            End Get
        End Property


        Public ReadOnly Property FriendlyClientID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FriendlyClientIDFieldName))
            End Get
        End Property


        Public ReadOnly Property FullName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(FullNameFieldName))
            End Get
        End Property


        Public ReadOnly Property PreferredName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PreferredNameFieldName))
            End Get
        End Property


        Public ReadOnly Property RedFlag() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RedFlagFieldName))
            End Get
        End Property


        Public ReadOnly Property RedFlagNote() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RedFlagNoteFieldName))
            End Get
        End Property


        Public ReadOnly Property lang_at_home() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(lang_at_homeFieldName))
            End Get
        End Property


        Public ReadOnly Property lang_other() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(lang_otherFieldName))
            End Get
        End Property


        Public ReadOnly Property eng_level() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(eng_levelFieldName))
            End Get
        End Property


        Public ReadOnly Property aboriginal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(aboriginalFieldName))
            End Get
        End Property


        Public ReadOnly Property torres_si() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(torres_siFieldName))
            End Get
        End Property


        Public ReadOnly Property DVANumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DVANumberFieldName))
            End Get
        End Property


        Public ReadOnly Property DVACardType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DVACardTypeFieldName))
            End Get
        End Property


        Public ReadOnly Property DVADisability() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DVADisabilityFieldName))
            End Get
        End Property


        Public ReadOnly Property NDISNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(NDISNumberFieldName))
            End Get
        End Property


        Public ReadOnly Property MedicareBankAccountRegistered() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MedicareBankAccountRegisteredFieldName))
            End Get
        End Property

        ''' <summary>
        ''' BalanceOwing is NonPersistent and computed in code, so an operand built from this name
        ''' refers to that property rather than to a column.
        ''' </summary>
        Public ReadOnly Property BalanceOwing() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(BalanceOwingFieldName))
            End Get
        End Property
        Public ReadOnly Property MYOBGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MYOBGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property XeroGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(XeroGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property PatientClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PatientClientGUIDFieldName))
            End Get
        End Property

    End Class
    ''' <summary>
    ''' A single FieldsClass instance shared by all Client objects, created on first use.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Shadows hides the Fields member inherited from MPBaseObject, so Client.Fields returns this
    ''' class's FieldsClass with the Client names. The criteria above reach the Fields of
    ''' Appointments, GeneralLedger and ClientAccess in the same way.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            ' ReferenceEquals checks plain reference identity, so a new instance is created only
            ' while the shared field is still Nothing.
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
End Class
